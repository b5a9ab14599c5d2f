/*
 * Handles events for the planisphere star-chart form. Most checkbox and menu handlers either
 * redraw through drawChart or pass the current object to telescope, observing-list, tracking,
 * preferences or plate-solve code, and each such call is wrapped in a try/catch that reports
 * through AwbMsg.MsgFatal with the handler's own name. The Load handler sets up the chart bitmap
 * geometry, timers, time pickers, colours and chart data, holding gLoading true until just before
 * the first drawChart. The right-click menu sets the shared CCD field-of-view fields
 * gDisplayCCDFOV, gCCDFOVRA and gCCDFOVDec, and drawCCDFOV reads them. Several handlers have empty
 * bodies.
 */
using ASCOM.Astrometry.AstroTools;
using AWBDALLib;
using ObneFen;
using EvroRio;
using Microsoft.VisualBasic;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Imaging;
using System.Drawing.Text;
using System.Globalization;
using System.Linq;
using System.Reflection;
using System.Timers;
using System.Windows.Forms;
using static ObneFen.DrawGraphics;
using static astro.ASCOMscopeCtl;
using static UCAC4;
using Size = System.Drawing.Size;
using astro.PL.Utils;

namespace astro
{
    public partial class frmPlanisphere : System.Windows.Forms.Form
    {
        /// <summary>
        /// Direction of a single zoom step, either in or out.
        /// </summary>
        private enum zoomDirection
        {
            zoomin,
            zoomout
        }

        private void RightClickMenuToStartupViewReset_Click(object sender, EventArgs e)
        {
            try
            {
                ResetViewToStartupView();
            }
            catch (Exception ex)
            {
                // MethodBase.GetCurrentMethod().Name passes this handler's name, so the fatal
                // message shows which event failed; every handler in this form reports errors the
                // same way.
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }


        private void RightClickMenuClearEverything_Click(object sender, EventArgs e)
        {
            try
            {
                ClearEverything();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }


        private void chkDisplayMeteorShowers_CheckStateChanged(object sender, EventArgs e)
        {
            try
            {
                // Turning the meteor shower layer on or off needs a full redraw, because the chart
                // is rebuilt from its settings rather than patched.
                drawChart();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void RightClickMenuSyncToCurrObject_Click(object sender, EventArgs e)
        {
            try
            {
                // Syncs the mount to the last object selected for the scope, not to the object
                // under the mouse; the true argument is passed unchanged to syncCoordinates.
                ASCOMscopeCtl.syncCoordinates(scopeTargetObject.LastObjectSelected, true);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void RightClickAddCurrObjectTargetList_Click(object sender, EventArgs e)
        {
            try
            {
                // An Unknown catalogue type on the current object makes this a no-op, so the
                // observing-list XML is only written when a real chart object is current.
                if (currentDSOobject.chartCatalogueType != ChartObjectsDataSets.CatalogueType.Unknown)
                {
                    xmlh.AddCurrentObjectToObsListXMLFile();
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void NGCBestToolStripMenuItem_Click_1(object sender, EventArgs e)
        {
            try
            {
                // The preferences dialog is modal, and the using block disposes it once ShowDialog
                // returns.
                using (var f = new frmPreferences())
                {
                    // The NGC best filter page is the one this menu item opens; reordering the tabs
                    // changes which page is shown.
                    f.tabPreferences.SelectedIndex = globalConsts.gNGCBestFilterTabIndex;
                    f.ShowDialog();
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void chkDisplayObjectImage_CheckStateChanged(object sender, EventArgs e)
        {
            try
            {
                drawChart();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void chkDisplayMoonPresence_CheckStateChanged(object sender, EventArgs e)
        {
            try
            {
                drawChart();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }


        private void btnAddMinutes_Click(object sender, EventArgs e)
        {
            try
            {
                // Date and time are kept in two separate pickers, so they are merged into one
                // DateTime first. That lets the minute step roll over midnight, for example 23:50
                // plus 15 minutes becomes 00:05 on the next day.
                var chartDateTime = new DateTime(dtpDateLocal.Value.Year, dtpDateLocal.Value.Month, dtpDateLocal.Value.Day, dtpTimeLocal.Value.Hour, dtpTimeLocal.Value.Minute, dtpTimeLocal.Value.Second);
                chartDateTime = chartDateTime.AddMinutes(globalSettings.StarChartTimeButtonMinuteIncrement);
                // The date picker receives only the date part, and the time picker receives the
                // full rebuilt date-time. Both pickers therefore agree after a rollover.
                dtpDateLocal.Value = chartDateTime.Date;
                dtpTimeLocal.Value = new DateTime(chartDateTime.Year, chartDateTime.Month, chartDateTime.Day, chartDateTime.Hour, chartDateTime.Minute, chartDateTime.Second);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void btnMinusMinutes_Click(object sender, EventArgs e)
        {
            try
            {
                var chartDateTime = new DateTime(dtpDateLocal.Value.Year, dtpDateLocal.Value.Month, dtpDateLocal.Value.Day, dtpTimeLocal.Value.Hour, dtpTimeLocal.Value.Minute, dtpTimeLocal.Value.Second);
                // The same step with a negated increment, so 00:10 minus 15 minutes gives 23:55
                // and moves the date picker back one day.
                chartDateTime = chartDateTime.AddMinutes(-globalSettings.StarChartTimeButtonMinuteIncrement);
                dtpDateLocal.Value = chartDateTime.Date;
                dtpTimeLocal.Value = new DateTime(chartDateTime.Year, chartDateTime.Month, chartDateTime.Day, chartDateTime.Hour, chartDateTime.Minute, chartDateTime.Second);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }


        private void chkDisplaySizeMagDSO_CheckStateChanged(object sender, EventArgs e)
        {
            try
            {
                drawChart();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }



        private void btnShowSun_Click(object sender, EventArgs e)
        {
        }

        private void chkDisplayObjectImage_Click(object sender, EventArgs e)
        {
        }


        private void RightClickMenuTrackCurrObjectPos_Click(object sender, EventArgs e)
        {
            try
            {
                // The tracking window only opens when a current object exists, meaning its
                // catalogue type is not Unknown.
                if (currentDSOobject.chartCatalogueType != ChartObjectsDataSets.CatalogueType.Unknown)
                {
                    var trackForm = new frmTrackCurrObjPosition();
                    {
                        // withBlock is the same form instance. The name and coordinates are set
                        // before Show, so the window starts with the selected object's RA and Dec.
                        var withBlock = trackForm;
                        withBlock.objectName = ASCOMscopeCtl.GetCurrObjectName();
                        withBlock.ObjectRA = currentDSOobject.raDouble;
                        withBlock.ObjectDec = currentDSOobject.decDouble;
                    }
                    // Shown modeless and not disposed here, so the tracking window stays open
                    // alongside the chart.
                    trackForm.Show();
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void chkDisplayCelestialEquator_CheckStateChanged(object sender, EventArgs e)
        {
            try
            {
                drawChart();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void picPlanisphere_Click(object sender, EventArgs e)
        {

        }

        private void btnTelescopeMenu_Click(object sender, EventArgs e)
        {
            try
            {
                if (currentDSOobject.chartCatalogueType != ChartObjectsDataSets.CatalogueType.Unknown)
                {
                    ASCOMscopeCtl.GetCurrObjectName();
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void btnShowCaldwell_Click(object sender, EventArgs e)
        {
        }



        private void menubutton_Paint(object sender, PaintEventArgs e)
        {
            try
            {
                // The cast assumes the sender is a ToolStripButton; any other sender throws and
                // ends up in the catch below.
                var button = (ToolStripButton)sender;
                // Draws a solid black one-pixel border around the button's whole bounds, on top of
                // the normal painting.
                ControlPaint.DrawBorder(e.Graphics, new Rectangle(0, 0, button.Width, button.Height), Color.Black, ButtonBorderStyle.Solid);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void RightClickMenu_Opening(object sender, CancelEventArgs e)
        {
        }

        private void btnShowMessier_Click(object sender, EventArgs e)
        {
        }

        private void chkDisplayMessier_Click(object sender, EventArgs e)
        {
        }

        private void chkDisplaySizeMagDSO_Click(object sender, EventArgs e)
        {
        }

        private void chkDisplayMoonPresence_Click(object sender, EventArgs e)
        {
        }

        private void chkDisplayASCOMScopeStatus_Click(object sender, EventArgs e)
        {
        }

        private void chkDisplayASCOMScopeStatus_CheckStateChanged(object sender, EventArgs e)
        {
            // Visibility of the ASCOM summary panel follows the checkbox directly, with no redraw
            // and no try/catch.
            UCASCOMSummary.Visible = chkDisplayASCOMScopeStatus.Checked;
        }

        private void frmPlanisphere_Load(object sender, EventArgs e)
        {
            try
            {
                // Held true for the whole setup and cleared just before the first drawChart below.
                gLoading = true;
                FieldValidation.UtlChangeCursor(0);

                txtItemDescription.BorderStyle = BorderStyle.None;
                gfrmResizeOldpicPlanisphereWidth = picPlanisphere.Width;
                gfrmResizeOldpicPlanisphereHeight = picPlanisphere.Height;
                // With ASCOM disabled, the connect button, status strip, scope separators and
                // mount-position timer are all switched off; otherwise only the timer is started
                // here.
                if (globalSettings.ASCOMEnabled == false)
                {
                    btnConnectScope.Visible = false;
                    btnSlewScope.Visible = false;
                    btnGotoSelectedObject.Visible = false;
                    btnSlewToRAdec.Visible = false;
                    btnSyncSlope.Visible = false;
                    statusStrip.Visible = false;
                    tmrShowScopePosition.Enabled = false;
                    toolStripSeparatorScope1.Visible = false;
                    toolStripSeparatorScope2.Visible = false;
                    toolStripSeparatorScope3.Visible = false;
                }
                else
                {
                    tmrShowScopePosition.Enabled = true;
                }
                // Whatever the ASCOM setting, the slew, goto and sync controls and both object
                // labels start hidden. Only the connect button, status strip and timer differ
                // between the two branches above.
                btnSlewScope.Enabled = false;
                btnSlewScope.Visible = false;
                btnGotoSelectedObject.Enabled = false;
                btnGotoSelectedObject.Visible = false;
                btnSlewToRAdec.Visible = false;
                btnSlewToRAdec.Enabled = false;
                btnSyncSlope.Visible = false;
                btnSyncSlope.Visible = false;
                lblLastObjectSelected.Visible = false;
                lblLastObjectSlewedTo.Visible = false;
                toolStripSeparatorScope1.Visible = false;
                toolStripSeparatorScope2.Visible = false;
                toolStripSeparatorScope3.Visible = false;
                ToolStripSeparatorSlew.Visible = false;
                // The refresh setting is in seconds and may be fractional, so it is scaled to
                // milliseconds and rounded; 1.5 s becomes an interval of 1500.
                tmrShowScopePosition.Interval = (int)System.Math.Round(globalSettings.ASCOMDisplayMountRefreshSecs * 1000.0d);
                // Integer seconds times 1000, so an auto-refresh setting of 60 gives 60000 ms.
                tmrNow.Interval = globalSettings.StarChartAutoRefreshSecs * 1000;
                dtpTimeLocal.Format = DateTimePickerFormat.Custom;
                // Shows 24-hour time with seconds, and ShowUpDown replaces the calendar drop-down
                // with a spinner.
                dtpTimeLocal.CustomFormat = "HH:mm:ss";
                dtpTimeLocal.ShowUpDown = true;
                dtpTimeLocal.Value = DateTime.Now;
                toolTip1.SetToolTip(btnAddMinutes, "Increment time by " + globalSettings.StarChartTimeButtonMinuteIncrement.ToString(CultureInfo.InvariantCulture) + " minutes");
                toolTip1.SetToolTip(btnMinusMinutes, "Decrement time by " + globalSettings.StarChartTimeButtonMinuteIncrement.ToString(CultureInfo.InvariantCulture) + " minutes");
                // The drawing bitmap is three times the picture box in each direction, while the
                // virtual size matches the box. For an 800×600 box, the bitmap is 2400×1800 and
                // the offset is (-800, -600), which is where the centre third of the bitmap
                // begins.
                gBitmapPhysicalSize.X = picPlanisphere.Width * 3;
                gBitmapPhysicalSize.Y = picPlanisphere.Height * 3;
                gBitmapVirtualSize.X = picPlanisphere.Width;
                gBitmapVirtualSize.Y = picPlanisphere.Height;
                gImgCurrOffset.X = -picPlanisphere.Width;
                gImgCurrOffset.Y = -picPlanisphere.Height;
                // Zoom shifts start at zero, so the first draw is unpanned.
                gZoomShift.X = 0;
                gZoomShift.Y = 0;
                gZoomShiftTotal.X = 0;
                gZoomShiftTotal.Y = 0;
                createBitmap(gBitmapPhysicalSize.X, gBitmapPhysicalSize.Y);
                // The planisphere centre sits at the bitmap centre, (1200, 900) for a 2400×1800
                // bitmap. An odd size such as 2401 gives 1200.5, which Math.Round's default
                // to-even rule turns into 1200.
                gPlanesphereCp.X = (int)System.Math.Round(gBmp.Width / 2.0d);
                gPlanesphereCp.Y = (int)System.Math.Round(gBmp.Height / 2.0d);

                // The moon bitmap matches its picture box and uses premultiplied ARGB, and both
                // moon drawing objects are bound to it before any moon drawing happens.
                gMoonBmp = new Bitmap(picMoonPresence.Width, picMoonPresence.Height, PixelFormat.Format32bppPArgb);
                gMoondco.SetGraphicsObject(gMoonBmp, globalSettings.getDSOdrawingSizes());
                gMoonGraphics.SetGraphicsObject(gMoonBmp);
                // Chart objects are cleared before the data load, so none are left over from an
                // earlier state.
                gChartObjects.Clear();
                txtItemDescription.Text = "No object currently under mouse pointer";
                picPlanisphere.BackColor = globalSettings.ColourChartBackground;
                FieldValidation.UtlChangeCursor(0);

                dal.GetAllChartDataExceptGCVSandWDS();
                // The black-on-white palette is applied to gdco before the global colour settings
                // are switched to match the checkbox.
                if (chkDisplayBlackOnWhite.Checked)
                {
                    gdco.SetBlackOnWhiteColours();
                }
                globalSettings.setBWOrCurrentColours(chkDisplayBlackOnWhite.Checked);
                chkSyncTimeToNow.Checked = globalSettings.SyncToSystemStarCharts;
                gLoading = false;
                // When the form starts maximised, no chart is drawn at this point.
                if (!globalSettings.StartupPlanisphereMaximised)
                {
                    drawChart();
                }

                if (globalSettings.StarChartsShowClocks == true)
                {
                    this.UCclocks.Visible = true;
                    // The clocks control is initialised before its timer is enabled, and the
                    // interval is converted from whole seconds to milliseconds.
                    this.UCclocks.init();
                    this.UCclocks.tmrClocks.Enabled = true;
                    this.UCclocks.tmrClocks.Interval = globalSettings.StarchartsShowClocksRefreshSecs * 1000;
                }
                else
                {
                    this.UCclocks.Visible = false;
                    this.UCclocks.tmrClocks.Enabled = false;
                }

                if (chkDisplayASCOMScopeStatus.Checked == true)
                {
                    this.UCASCOMSummary.Visible = true;
                    this.UCASCOMSummary.init();
                }
                else
                {
                    this.UCASCOMSummary.Visible = false;
                }

                // The zoom amount is truncated, not rounded, so 4.7 shows as "Zoom: 4 of 30".
                lblZoomFactor.Text = "Zoom: " + System.Math.Truncate(gZoomAmount).ToString(CultureInfo.InvariantCulture) + " of " + 30.ToString(CultureInfo.InvariantCulture);

                FieldValidation.UtlChangeCursor(1);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void btnGotoSelectedObject_Click(object sender, EventArgs e)
        {
            try
            {

                {

                    string objName = "";
                    // objName is filled through the ref argument, and the slew only happens when
                    // the user actually chose an object.
                    if (ASCOMscopeCtl.GetUserSelectedDSO(ref objName))
                    {
                        this.lblLastObjectSelected.Text = "Last Object Selected: " + objName;
                        this.SlewScopeToSelectedObject();
                    }
                }
            }
            catch (Exception ex)
            {
                // If selecting or slewing fails, the last-slewed-to object is marked Unknown
                // before the error is reported.
                scopeTargetObject.LastObjectSlewedTo.objType = ChartObjectsDataSets.CatalogueType.Unknown;
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Outlines the CCD field of view as four corners in RA/Dec: the anchor, the anchor plus
        /// the RA width, that point plus the Dec height, and the anchor plus the Dec height. Each
        /// corner is converted to alt/az for the pickers' date, time and site, then to chart XY,
        /// and the corners are joined by four white lines.
        /// </summary>
        private void drawCCDFOV()
        {
            try
            {
                // Drawing is off unless the right-click menu has enabled it, and in that case
                // nothing is drawn.
                if (gDisplayCCDFOV == false)
                {
                    return;
                }
                double ccdFOVRa, ccdFOVDec;
                // The X setting is used for the RA offset and the Y setting for the Dec offset.
                int ccdFOVRaArcMins = globalSettings.UCAC4showCCDFOVX;
                int ccdFOVDecArcMins = globalSettings.UCAC4showCCDFOVY;
                // Location and local time come from the two pickers, so the outline matches the
                // chart's displayed moment rather than the system clock.
                GetDateTimeLocation.CurrDateTimeLatLong localDTLL = GetDateTimeLocation.GetCurrentDateTimeLatLong(dtpDateLocal.Value, dtpTimeLocal.Value);

                var raDecResult = radec.RADecToAltAz(gCCDFOVRA, gCCDFOVDec, localDTLL.longitudeDegrees, localDTLL.latitudeRads, localDTLL.localDay, localDTLL.localMonth, localDTLL.localYear, localDTLL.localTime, localDTLL.daylightSaving, localDTLL.timeZoneHrs);
                var calcPlanesphereXYfromAltAZResult = calcPlanesphereXYfromAltAZ(raDecResult.Alt, raDecResult.Az);
                // Arcminutes are divided by 60 to get degrees, then by 15 to get hours, because RA
                // advances 15 degrees per hour. A 60-arcminute width adds 1 degree, which is about
                // 0.0667 h.
                ccdFOVRa = gCCDFOVRA + (ccdFOVRaArcMins / 60.0d / 15.0d);
                // Wraps RA past 24 h, so 23.98 + 0.0667 = 24.047 becomes 0.047. A result of
                // exactly 24.0 is left unwrapped because the test is strict.
                if (ccdFOVRa > 24.0d)
                {
                    ccdFOVRa -= 24.0d;
                }

                var raDecResult1 = radec.RADecToAltAz(ccdFOVRa, gCCDFOVDec, localDTLL.longitudeDegrees, localDTLL.latitudeRads, localDTLL.localDay, localDTLL.localMonth, localDTLL.localYear, localDTLL.localTime, localDTLL.daylightSaving, localDTLL.timeZoneHrs);
                var calcPlanesphereXYfromAltAZResult1 = calcPlanesphereXYfromAltAZ(raDecResult1.Alt, raDecResult1.Az);
                // The Dec height in arcminutes becomes degrees by dividing by 60, so 30 arcminutes
                // adds 0.5 degree.
                ccdFOVDec = gCCDFOVDec + (ccdFOVDecArcMins / 60.0d);
                if (ccdFOVDec > 90.0d)
                {
                    ccdFOVDec -= 90.0d;
                }

                var raDecResult2 = radec.RADecToAltAz(ccdFOVRa, ccdFOVDec, localDTLL.longitudeDegrees, localDTLL.latitudeRads, localDTLL.localDay, localDTLL.localMonth, localDTLL.localYear, localDTLL.localTime, localDTLL.daylightSaving, localDTLL.timeZoneHrs);
                var calcPlanesphereXYfromAltAZResult2 = calcPlanesphereXYfromAltAZ(raDecResult2.Alt, raDecResult2.Az);

                var raDecResult3 = radec.RADecToAltAz(gCCDFOVRA, ccdFOVDec, localDTLL.longitudeDegrees, localDTLL.latitudeRads, localDTLL.localDay, localDTLL.localMonth, localDTLL.localYear, localDTLL.localTime, localDTLL.daylightSaving, localDTLL.timeZoneHrs);

                var calcPlanesphereXYfromAltAZResult3 = calcPlanesphereXYfromAltAZ(raDecResult3.Alt, raDecResult3.Az);
                // The fourth corner, at the anchor RA with the offset Dec.
                int xD = calcPlanesphereXYfromAltAZResult3.x;
                int yD = calcPlanesphereXYfromAltAZResult3.y;

                // The lines run corner 0 to 1 to 2 to 3 and back to 0, which closes the outline.
                gGraphics.AwbDrawLine(calcPlanesphereXYfromAltAZResult.x, calcPlanesphereXYfromAltAZResult.y, calcPlanesphereXYfromAltAZResult1.x, calcPlanesphereXYfromAltAZResult1.y, Color.White);
                gGraphics.AwbDrawLine(calcPlanesphereXYfromAltAZResult1.x, calcPlanesphereXYfromAltAZResult1.y, calcPlanesphereXYfromAltAZResult2.x, calcPlanesphereXYfromAltAZResult2.y, Color.White);
                gGraphics.AwbDrawLine(calcPlanesphereXYfromAltAZResult2.x, calcPlanesphereXYfromAltAZResult2.y, xD, yD, Color.White);
                gGraphics.AwbDrawLine(xD, yD, calcPlanesphereXYfromAltAZResult.x, calcPlanesphereXYfromAltAZResult.y, Color.White);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void btnSlewToRAdec_Click(object sender, EventArgs e)
        {
            try
            {

                // The chart is redrawn after the user-entered RA/Dec slew so that it reflects the
                // new scope state.
                ASCOMscopeCtl.GetAndSlewToUserEnteredRADec();
                drawChart();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void textBox2_TextChanged(object sender, EventArgs e)
        {
        }



        private void _chkDisplayEcliptic_Click(object sender, EventArgs e)
        {
        }

        private void _chkDisplayCelestialPoles_Click(object sender, EventArgs e)
        {
        }

        private void _chkDisplayCelestialPoles_CheckStateChanged(object sender, EventArgs e)
        {
            try
            {
                // Showing or hiding the celestial poles only takes effect through a full redraw.
                drawChart();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void _RightClickMenuDisplayObjects_Click(object sender, EventArgs e)
        {

        }


        private void RightClickMenuShowCCDFOV_Click(object sender, EventArgs e)
        {
            try
            {
                // The outline is anchored at the current RA/Dec at the moment the menu is clicked,
                // and that anchor stays fixed until the next click.
                gDisplayCCDFOV = RightClickMenuShowCCDFOV.Checked;
                gCCDFOVRA = gCurrRA;
                gCCDFOVDec = gCurrDec;

                drawCCDFOV();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void _lblLastObjectSlewedTo_Click(object sender, EventArgs e)
        {
        }

        private void _chkDisplayBrightQuasars_Click(object sender, EventArgs e)
        {
        }

        private void _chkDisplayHorizon_Click(object sender, EventArgs e)
        {
        }

        private void _chkDisplayHorizon_CheckStateChanged(object sender, EventArgs e)
        {
            try
            {
                // Toggling the horizon changes what drawChart renders, so a full redraw is needed.
                drawChart();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void _RightClickMenu_Closed(object sender, ToolStripDropDownClosedEventArgs e)
        {
            // Only ever enables the now-timer; when sync-to-now is unchecked, the timer keeps
            // whatever state it already had.
            if (_chkSyncTimeToNow.Checked == true)
            {
                tmrNow.Enabled = true;
            }
        }

        private void BtnPlateSolveScopePos_Click(object sender, EventArgs e)
        {
            try
            {
                // Plate solving needs the mount's position, so without a connection the user is
                // told and nothing else happens.
                if (!ASCOMscopeCtl.isConnected())
                {
                    // ASCOM connected ?
                    AwbMsg.MsgOK("Scope is not connected", "");
                    return;

                }


                var ps1 = new ASCOMscopeCtl.ScopePosition();
                // The instance created on the line above is replaced by the position returned from
                // ASCOM.
                ps1 = ASCOMscopeCtl.getPositionFromASCOM();


                // An RA string equal to the ASCOMERR value is how a failed position read is
                // signalled, and in that case the plate-solve form is not opened.
                if (ps1.RAStr == ASCOMscopeCtl.ASCOMERR)
                {
                    AwbMsg.MsgOK("Error obtaining RA and Dec from ASCOM.", "");
                    return;

                }






                // The target RA and Dec are passed as doubles before the modal dialog opens, and
                // the using block disposes the form afterwards.
                using (var plateSolveForm = new FrmPlateSolveTarget())
                {
                    plateSolveForm.mTargetRA = ps1.RADbl;
                    plateSolveForm.mTargetDec = ps1.DecDbl;
                    plateSolveForm.ShowDialog();
                }
            }


            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }

        }

        private void _btnShowEcliptic_Click(object sender, EventArgs e)
        {

        }
    }

}
