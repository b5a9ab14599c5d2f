/*
 * Lets the user pick a mount driver with the ASCOM Chooser, connect or disconnect it, and unpark
 * it or switch tracking on. The driver id sits in txtScopeName: Load fills it from the settings,
 * the chooser replaces it, and the connect handler reads it. The connection lives in the static
 * ASCOMscopeCtl, not in this form, so it can already be open when the form loads. Every handler
 * that changes or may change the mount ends by calling ShowConnectionState, which reads the live
 * state back and sets the buttons and text boxes from it.
 */
using System;
using System.Reflection;
using System.Windows.Forms;

using ASCOM.Com;
using ASCOM.Common;

using EvroRio;

namespace astro
{
    /// <summary>
    /// Chooses the mount's ASCOM driver and connects or disconnects it through ASCOMscopeCtl (the
    /// one connection the charts, the globe and spiral search use). On connection the mount is
    /// given the site from the settings; the chosen driver is remembered in the settings. A
    /// connected mount can be unparked and set tracking here, which a slew needs.
    /// </summary>
    public partial class frmScopeConnection : Form
    {
        /// <summary>The settings' value before any mount has been chosen.</summary>
        private const string NotSelected = "Not Selected";

        public frmScopeConnection()
        {
            InitializeComponent();
        }

        private void frmScopeConnection_Load(object sender, EventArgs e)
        {
            try
            {
                // The placeholder is never shown, so with no saved mount the box stays empty and
                // the connect handler's empty-name check stops the connection.
                if (globalSettings.ASCOMUserSelectedTelescope != NotSelected)
                {
                    txtScopeName.Text = globalSettings.ASCOMUserSelectedTelescope;
                }
                // Needed at load because a connection opened on an earlier visit to this form may
                // still be open.
                ShowConnectionState();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void BtnSelectScope_Click(object sender, EventArgs e)
        {
            try
            {
                using Chooser tChooser = new Chooser { DeviceType = DeviceTypes.Telescope };
                // Passing the current id lets the chooser open on the driver already chosen.
                string tScope = tChooser.Choose(txtScopeName.Text);
                // An empty id means the chooser was cancelled; the earlier choice stays.
                if (!string.IsNullOrEmpty(tScope))
                {
                    txtScopeName.Text = tScope;
                    globalSettings.SaveUserSelectedASCOMTelescope(tScope);
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void BtnConnectScope_Click(object sender, EventArgs e)
        {
            try
            {
                // One button both connects and disconnects; ShowConnectionState sets its caption
                // to match the state.
                if (ASCOMscopeCtl.isConnected())
                {
                    ASCOMscopeCtl.DisConnect();
                }
                else
                {
                    if (txtScopeName.Text.Length == 0)
                    {
                        AwbMsg.MsgOK("Select the mount's ASCOM driver before connecting.", Text);
                        // Nothing has changed, so the refresh below is skipped.
                        return;
                    }
                    Cursor = Cursors.WaitCursor;
                    // The site is sent only when Connect returns true; a false return leaves the
                    // mount without the settings' longitude and latitude.
                    if (ASCOMscopeCtl.Connect(txtScopeName.Text))
                    {
                        ASCOMscopeCtl.UpdateASCOMSite(globalSettings.UserLongitude, globalSettings.UserLatitude);
                    }
                    // The cursor is also reset in the catch, so a throw from Connect or
                    // UpdateASCOMSite does not leave the wait cursor showing.
                    Cursor = Cursors.Default;
                }
                ShowConnectionState();
            }
            catch (Exception ex)
            {
                Cursor = Cursors.Default;
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void BtnUnpark_Click(object sender, EventArgs e)
        {
            ASCOMscopeCtl.unpark();
            // The refresh makes the status box show the parked and tracking flags the mount now
            // reports.
            ShowConnectionState();
        }

        private void BtnTrackingOn_Click(object sender, EventArgs e)
        {
            ASCOMscopeCtl.TrackingON();
            ShowConnectionState();
        }

        private void BtnClose_Click(object sender, EventArgs e)
        {
            Close();
        }

        private void ShowConnectionState()
        {
            // While connected, choosing another driver is disabled; unpark and tracking are
            // enabled only then. For example, a connected mount that is parked and not tracking
            // shows "Connected, parked, not tracking".
            bool tConnected = ASCOMscopeCtl.isConnected();
            BtnConnectScope.Text = tConnected ? "Disconnect" : "Connect";
            BtnSelectScope.Enabled = !tConnected;
            BtnUnpark.Enabled = tConnected;
            BtnTrackingOn.Enabled = tConnected;
            if (tConnected)
            {
                // The position is read from the mount on each refresh, so RA and Dec show where it
                // is now.
                ASCOMscopeCtl.ScopePosition tPos = ASCOMscopeCtl.getPositionFromASCOM();
                txtScopeStatus.Text = "Connected" + (tPos.Parked ? ", parked" : "") + (tPos.Tracking ? ", tracking" : ", not tracking");
                txtScopeRA.Text = tPos.RAStr;
                txtScopeDec.Text = tPos.DecStr;
            }
            else
            {
                txtScopeStatus.Text = "Not connected";
                txtScopeRA.Clear();
                txtScopeDec.Clear();
            }
        }
    }
}
