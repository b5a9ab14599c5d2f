/*
 * Event handlers that connect the Alt-Az chart form's buttons and menus to telescope control
 * through ASCOMscopeCtl. They can slew the scope to a user-chosen object or to typed RA/Dec, open
 * a plate-solve dialog at the scope's current position, and redraw the chart when display options
 * change. Most handlers catch any exception and pass its message and the handler's name to
 * AwbMsg.MsgFatal.
 */
using AWBDALLib;
using EvroRio;
using AWBMoonLib;
using AWBSunLib;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Linq;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.Versioning;
using System.Windows.Forms;

namespace astro
{
    public partial class FrmChartAltAzView : Form
    {
        /// <summary>
        /// Static, so one data access layer is shared by every instance of this form.
        /// </summary>
        private static readonly DataAccessLayer dal = new DataAccessLayer();

        public struct typeConstPosition
        {
            public int Alt;
            public int Az;
            public int X;
            public int Y;
        }

        private enum scrollType
        {
            scrolLooklLeft = 2,
            scrollLookRight = 3
        }

        private enum zoomDirection
        {
            zoomin,
            zoomout
        }

        private void btnGotoSelectedObject_Click(object sender, EventArgs e)
        {
            try
            {
                string userName = "";
                // The chosen object's name is written back through userName, and the slew only
                // happens when the call returns true.
                if (ASCOMscopeCtl.GetUserSelectedDSO(ref userName))
                {
                    lblLastObjectSelected.Text = "Last Object Selected: " + userName;
                    SlewScopeToSelectedObject();
                }
            }
            catch (Exception ex)
            {
                // If selecting or slewing fails, the last slewed object's catalogue type is reset
                // to None before the error is reported.
                scopeTargetObject.LastObjectSlewedTo.objType = ChartObjectsDataSets.CatalogueType.None;
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void btnSlewToRAdec_Click(object sender, EventArgs e)
        {
            try
            {
                ASCOMscopeCtl.GetAndSlewToUserEnteredRADec();
                // The chart is redrawn only after the slew call returns without throwing.
                drawChart(false);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void _txtDebug2_TextChanged(object sender, EventArgs e)
        {

        }

        private void _menuDisplayCelestialPoles_Click(object sender, EventArgs e)
        {
            try
            {
                syncDisplayMenus();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void _RightClickMenu_Closed(object sender, ToolStripDropDownClosedEventArgs e)
        {
            // The now-timer is re-enabled only when sync-to-now is checked; otherwise it is left
            // as it was.
            if (_chkSyncTimeToNow.Checked)
            {
                tmrNow.Enabled = true;
            }
        }

        private void BtnPlateSolveScopePos_Click(object sender, EventArgs e)
        {
            try
            {
                // Return early with a message rather than querying a disconnected scope.
                if (!ASCOMscopeCtl.isConnected())
                {
                    AwbMsg.MsgOK("Scope is not connected", "");
                    return;
                }

                var sPos = new ASCOMscopeCtl.ScopePosition();
                sPos = ASCOMscopeCtl.getPositionFromASCOM();

                // A failed ASCOM read is signalled by RAStr holding the ASCOMERR value, not by an
                // exception.
                if (sPos.RAStr == ASCOMscopeCtl.ASCOMERR)
                {
                    AwbMsg.MsgOK("Error obtaining RA and Dec from ASCOM.", "");
                    return;
                }

                // The target coordinates are set before the modal dialog opens, and the using
                // block disposes the dialog once ShowDialog returns.
                using (var ps = new PL.Utils.FrmPlateSolveTarget())
                {
                    ps.mTargetRA = sPos.RADbl;
                    ps.mTargetDec = sPos.DecDbl;
                    ps.ShowDialog();
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void _chkDisplayHorizon_CheckStateChanged(object sender, EventArgs e)
        {
            try
            {
                drawChart(false);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }
    }
}
