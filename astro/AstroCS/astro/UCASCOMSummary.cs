using System;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;
using EvroRio;

namespace astro
{
    /// <summary>
    /// The mount's state on the star charts: its RA, Dec, altitude and azimuth and whether it is at
    /// home, parked, tracking or slewing, as ASCOMscopeCtl reads them.
    /// </summary>
    public class UCASCOMSummary : UserControl
    {
        private readonly Label lblSummary = new Label { Dock = DockStyle.Fill, Name = "lblSummary" };

        public UCASCOMSummary()
        {
            Size = new Size(174, 110);
            BorderStyle = BorderStyle.FixedSingle;
            Controls.Add(lblSummary);
        }

        /// <summary>Shows the mount's state now, or that no mount is connected.</summary>
        public void init()
        {
            try
            {
                if (!ASCOMscopeCtl.isConnected())
                {
                    lblSummary.Text = "Mount: No connection";
                    return;
                }
                ASCOMscopeCtl.ScopePosition p = ASCOMscopeCtl.getPositionFromASCOM();
                showASCOMSummary(p.RAStr, p.DecStr, p.AltStr, p.AzStr, p.AtHome, p.Parked, p.Tracking, p.Slewing);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        public void showASCOMSummary(string pRA, string pDec, string pAlt, string pAz, bool pAtHome, bool pParked, bool pTracking, bool pSlewing)
        {
            lblSummary.Text = "Mount\nRA " + pRA + "\nDec " + pDec + "\nAlt " + pAlt + "\nAz " + pAz
                + "\n" + (pSlewing ? "Slewing" : pTracking ? "Tracking" : "Not tracking") + (pParked ? ", parked" : "") + (pAtHome ? ", at home" : "");
        }
    }
}
