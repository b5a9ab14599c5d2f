/*
 * Shows a confirmation dialog for a slew: the caller sets the public target fields and header text
 * before showing the form, and the Load handler formats them into read-only boxes. Each button
 * stores its choice in mButtonClicked and closes the form for the caller to read.
 */
using System;
using System.Reflection;
using System.Windows.Forms;

using ASCOM.Tools;

using EvroRio;

namespace astro.PL.Utils
{
    public partial class FrmSlewConfirmationMsg : Form
    {
        public double mTargetRA;
        public double mTargetDec;
        public double mTargetAlt;
        public double mTargetAz;
        public string mHeaderText = "";
        public bool mCancelSlew = true;
        /// <summary>
        /// Stays 0 if the form closes without a button, such as from its title bar; 1 is Slew, 2 is
        /// Slew and Plate Solve.
        /// </summary>
        public int mButtonClicked;

        public FrmSlewConfirmationMsg()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Reads the fields at Load, so values set after construction but before showing are the
        /// ones displayed.
        /// </summary>
        private void FrmSlewConfirmationMsg_Load(object sender, EventArgs e)
        {
            try
            {
                txtTargetRA.Text = Utilities.HoursToHMS(mTargetRA);
                txtTargetDec.Text = Utilities.HoursToHMS(mTargetDec);
                txtTargetAlt.Text = Utilities.HoursToHM(mTargetAlt);
                txtTargetAz.Text = Utilities.HoursToHM(mTargetAz);
                txtSlewHeaderText.Text = mHeaderText;

            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }

        }

        private void BtnSlew_Click(object sender, EventArgs e)
        {
            try
            {
                mButtonClicked = 1;
                this.Close();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void BtnSlewAndPlateSolve_Click(object sender, EventArgs e)
        {
            try
            {
                mButtonClicked = 2;
                this.Close();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }
    }

}
