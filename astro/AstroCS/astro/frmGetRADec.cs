using System;
using System.Globalization;
using System.Reflection;
using System.Text.RegularExpressions;
using System.Windows.Forms;

using EvroRio;

namespace astro
{
    /// <summary>
    /// Asks for a right ascension and a declination. The caller sets Text, shows the form modally
    /// and, when mOK is true, reads mReturnRA (hours) and mReturnDec (degrees). A malformed or
    /// out-of-range entry is refused with a message and the form stays open.
    /// </summary>
    public partial class frmGetRADec : Form
    {
        public bool mOK;
        public double mReturnRA;
        public double mReturnDec;

        /// <summary>Hours or degrees, then optional minutes and seconds, apart by ':' or spaces.</summary>
        private static readonly Regex Sexagesimal = new Regex(@"^\s*([+-]?)\s*(\d{1,3})(?:[:\s]+(\d{1,2})(?:[:\s]+(\d{1,2}(?:\.\d+)?))?)?\s*$");

        public frmGetRADec()
        {
            InitializeComponent();
        }

        private void BtnOK_Click(object sender, EventArgs e)
        {
            try
            {
                if (!ReadAngle(txtRA.Text, false, out double tRA) || tRA >= 24.0)
                {
                    AwbMsg.MsgOK("Enter the RA as hours, minutes and seconds (HH:MM:SS), from 00:00:00 to 23:59:59.", Text);
                    txtRA.Focus();
                    return;
                }
                if (!ReadAngle(txtDec.Text, true, out double tDec) || Math.Abs(tDec) > 90.0)
                {
                    AwbMsg.MsgOK("Enter the Dec as degrees, minutes and seconds (+DD:MM:SS or -DD:MM:SS), from -90:00:00 to +90:00:00.", Text);
                    txtDec.Focus();
                    return;
                }
                mReturnRA = tRA;
                mReturnDec = tDec;
                mOK = true;
                Close();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void BtnCancel_Click(object sender, EventArgs e)
        {
            mOK = false;
            Close();
        }

        /// <summary>
        /// Reads "12:30:15", "12 30 15", "12:30" or "12" as a decimal value; a sign only where
        /// pSigned. Minutes and seconds must be below 60.
        /// </summary>
        private static bool ReadAngle(string pText, bool pSigned, out double pValue)
        {
            pValue = 0.0;
            Match m = Sexagesimal.Match(pText);
            if (!m.Success || (!pSigned && m.Groups[1].Value.Length > 0))
            {
                return false;
            }
            double tWhole = double.Parse(m.Groups[2].Value, CultureInfo.InvariantCulture);
            double tMinutes = m.Groups[3].Success ? double.Parse(m.Groups[3].Value, CultureInfo.InvariantCulture) : 0.0;
            double tSeconds = m.Groups[4].Success ? double.Parse(m.Groups[4].Value, CultureInfo.InvariantCulture) : 0.0;
            if (tMinutes >= 60.0 || tSeconds >= 60.0)
            {
                return false;
            }
            pValue = tWhole + tMinutes / 60.0 + tSeconds / 3600.0;
            if (m.Groups[1].Value == "-")
            {
                pValue = -pValue;
            }
            return true;
        }
    }
}
