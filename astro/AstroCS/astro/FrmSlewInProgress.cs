using System;
using System.Globalization;
using System.Reflection;
using System.Windows.Forms;

using ASCOM.Tools;

using EvroRio;

namespace astro
{
    /// <summary>
    /// Shown by ASCOMscopeCtl.slewToRaDec while the mount slews: where it started, where it is
    /// going, where it is now and how much of the way it has covered. It closes when the mount
    /// stops slewing; Abort stops the mount and sets mSlewAborted.
    /// </summary>
    public partial class FrmSlewInProgress : Form
    {
        public double mStartRA;
        public double mStartDec;
        public double mTargetRA;
        public double mTargetDec;
        public bool mSlewAborted;

        public FrmSlewInProgress()
        {
            InitializeComponent();
        }

        private void FrmSlewInProgress_Load(object sender, EventArgs e)
        {
            try
            {
                txtStartRA.Text = Utilities.HoursToHMS(mStartRA);
                txtStartDec.Text = Utilities.DegreesToDMS(mStartDec);
                txtTargetRA.Text = Utilities.HoursToHMS(mTargetRA);
                txtTargetDec.Text = Utilities.DegreesToDMS(mTargetDec);
                txtCurrentRA.Text = txtStartRA.Text;
                txtCurrentDec.Text = txtStartDec.Text;
                ActiveControl = BtnAbortSlew;
                tmrSlew.Start();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void TmrSlew_Tick(object sender, EventArgs e)
        {
            try
            {
                ShowProgress();
            }
            catch (Exception ex)
            {
                tmrSlew.Stop();
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Reads the mount and shows its position and the share of the distance covered; closes
        /// the form once the mount is no longer slewing (or can no longer be read).
        /// </summary>
        private void ShowProgress()
        {
            ASCOMscopeCtl.ScopePosition tPos = ASCOMscopeCtl.getPositionFromASCOM();
            txtCurrentRA.Text = tPos.RAStr;
            txtCurrentDec.Text = tPos.DecStr;
            double tTotal = ASCOMscopeCtl.distBetweenTwoRADec(mStartRA, mStartDec, mTargetRA, mTargetDec);
            double tLeft = ASCOMscopeCtl.distBetweenTwoRADec(tPos.RADbl, tPos.DecDbl, mTargetRA, mTargetDec);
            txtDistanceLeft.Text = tLeft.ToString("0.00", CultureInfo.InvariantCulture) + "°";
            pbSlew.Value = tTotal > 0.0 ? (int)Math.Round(Math.Max(0.0, Math.Min(100.0, 100.0 * (1.0 - tLeft / tTotal)))) : 100;
            if (!tPos.Slewing)
            {
                tmrSlew.Stop();
                Close();
            }
        }

        private void BtnAbortSlew_Click(object sender, EventArgs e)
        {
            try
            {
                tmrSlew.Stop();
                ASCOMscopeCtl.abortSlew();
                mSlewAborted = true;
                Close();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void FrmSlewInProgress_FormClosing(object sender, FormClosingEventArgs e)
        {
            tmrSlew.Stop();
        }
    }
}
