using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.Reflection;
using System.Windows.Forms;
using AWBDALLib;
using AWBPlanetsLib;
using AWBSunLib;
using EvroRio;
using ObneFen;
using static AWBDALLib.ChartObjectsDataSets;

namespace astro
{
    /// <summary>
    /// What the pieces of the Altitude &amp; Azimuth chart (src/astro/FrmChartAltAzView*.cs) use and
    /// none of them holds: the form's state, its start, the chart's size, the view direction, the
    /// handlers of its controls and the drawing routines the pieces call (their twins are the
    /// planisphere's routines of the same names, drawn here through calcXYfromRADec).
    /// The chart is a stereographic projection centred on the horizon at the view's centre-line
    /// azimuth: the visible half of the sky is a half disc of radius 2 x gStereoSphereRadius whose
    /// straight edge is the horizon, g90DegreeYmargin above the bottom of the picture.
    /// </summary>
    public partial class FrmChartAltAzView
    {
        private const int TEXT_OFF = constDataItems.TEXT_OFF;

        private readonly DrawGraphics gGraphics = new DrawGraphics();
        private DrawConstObject gdco = new DrawConstObject();
        private Bitmap gbmp;
        private readonly List<AllChartObjects> gChartObjects = new List<AllChartObjects>();
        private AllChartObjects newObject;

        private readonly Calculatiions gCalc = new Calculatiions();
        private readonly RADecToAltAzType gradec = new RADecToAltAzType();
        private readonly Coordinates gcoord = new Coordinates();
        private readonly SiderialTime lst = new SiderialTime();
        private readonly PlanetsCalc gPlanets = new PlanetsCalc();

        // Nothing is drawn until the form has loaded its data.
        private bool gLoading = true;

        // The view: the centre-line azimuth of the direction shown and the window of gFOVdegrees
        // around it.
        private int gAzDegreesCentreLine;
        private readonly int gFOVdegrees = 180;
        private int gAzDegreesFrom;
        private int gAzDegreesTo;

        // Placing the projection on the picture.
        private double gStereoSphereRadius;
        private Point gBitmapVirtualSize;
        private int g90DegreeYmargin = 40;
        private int g90DegreeAltYPos;
        private Point gImgCurrOffset;
        private Point gEndOfDragOffset;
        private readonly double gZoomAmount = 1.0;

        private Point gLastScopePos;
        private double gCurrRA;
        private double gCurrDec;
        private readonly Point[] gSunEclipticPts = new Point[73];
        private typeConstPosition[] gConstPos = new typeConstPosition[1];

        private static double gObserversLatitude => globalSettings.UserLatitude;
        private static double gObserversLongitude => globalSettings.UserLongitude;
        private static Font gFont => globalSettings.FontChartGridAxisLabels;

        public FrmChartAltAzView()
        {
            InitializeComponent();
        }

        private void FrmChartAltAzView_Load(object sender, EventArgs e)
        {
            try
            {
                FieldValidation.UtlChangeCursor(0);
                // The mount's buttons are for a mount driven through ASCOM only.
                toolStripScope.Visible = globalSettings.ASCOMEnabled;
                dtpDateLocal.Value = DateTime.Now.Date;
                dtpTimeLocal.Value = DateTime.Now;
                dal.GetAllChartDataExceptGCVSandWDS();
                gConstPos = new typeConstPosition[ChartObjectsDataSets.totalConst + 1];
                setView();
                sizeChart();
                picAltAzChart.BackColor = globalSettings.ColourChartBackground;
                _chkSyncTimeToNow.Checked = globalSettings.SyncToSystemStarCharts;
                gLoading = false;
                drawChart(false);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
            finally
            {
                FieldValidation.UtlChangeCursor(1);
            }
        }

        /// <summary>The chart fills the picture: a new bitmap and radius when its size changes.</summary>
        private void FrmChartAltAzView_Resize(object sender, EventArgs e)
        {
            try
            {
                if (gLoading || WindowState == FormWindowState.Minimized || picAltAzChart.ClientSize == (Size)gBitmapVirtualSize)
                {
                    return;
                }
                sizeChart();
                drawChart(false);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void sizeChart()
        {
            gBitmapVirtualSize = new Point(Math.Max(picAltAzChart.ClientSize.Width, 200), Math.Max(picAltAzChart.ClientSize.Height, 150));
            // The half disc (2R wide each side of the centre, 2R high) fits the picture with a
            // small margin at the sides and the top.
            gStereoSphereRadius = Math.Min(gBitmapVirtualSize.X / 2.0 - 20.0, gBitmapVirtualSize.Y - g90DegreeYmargin - 20.0) / 2.0;
            createBitmap(gBitmapVirtualSize.X, gBitmapVirtualSize.Y);
            picAltAzChart.Image = gbmp;
        }

        /// <summary>
        /// The direction chosen (North, East, South or West) is the centre line of the chart, and
        /// objects are drawn within 90 degrees of azimuth either side of it.
        /// </summary>
        private void setView()
        {
            gAzDegreesCentreLine = Math.Max(0, nESWview.Items.IndexOf(nESWview.Text)) * 90;
            gAzDegreesFrom = (gAzDegreesCentreLine - gFOVdegrees / 2 + 360) % 360;
            gAzDegreesTo = (gAzDegreesCentreLine + gFOVdegrees / 2) % 360;
        }

        private void nESWview_SelectedItemChanged(object sender, EventArgs e)
        {
            try
            {
                setView();
                drawChart(false);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void dtpLocal_ValueChanged(object sender, EventArgs e)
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

        /// <summary>A layer toggle or a magnitude limit changed.</summary>
        private void displayOption_Changed(object sender, EventArgs e)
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

        /// <summary>
        /// Black on white is set on the symbol renderer at each drawing and has no way back: a
        /// renderer in the chart's own colours takes its place when it is turned off.
        /// </summary>
        private void chkDisplayBlackOnWhite_CheckedChanged(object sender, EventArgs e)
        {
            try
            {
                if (!chkDisplayBlackOnWhite.Checked && gbmp != null)
                {
                    gdco = new DrawConstObject();
                    gdco.SetGraphicsObject(gbmp, globalSettings.getDSOdrawingSizes());
                }
                syncDisplayMenus();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>The chart is brought into step with the display options as they now stand.</summary>
        private void syncDisplayMenus()
        {
            drawChart(false);
        }

        private void _chkSyncTimeToNow_CheckedChanged(object sender, EventArgs e)
        {
            try
            {
                // The setting is in seconds, the timer counts milliseconds.
                tmrNow.Interval = Math.Max(1, globalSettings.StarChartAutoRefreshSecs) * 1000;
                tmrNow.Enabled = _chkSyncTimeToNow.Checked;
                if (_chkSyncTimeToNow.Checked && !gLoading)
                {
                    tmrNow_Tick(sender, e);
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void tmrNow_Tick(object sender, EventArgs e)
        {
            try
            {
                dtpDateLocal.Value = DateTime.Now.Date;
                dtpTimeLocal.Value = DateTime.Now;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>The RA and Dec under the mouse, read back through the projection.</summary>
        private void picAltAzChart_MouseMove(object sender, MouseEventArgs e)
        {
            try
            {
                if (gLoading)
                {
                    return;
                }
                double x = e.X + gImgCurrOffset.X - gEndOfDragOffset.X - gBitmapVirtualSize.X / 2.0;
                double y = g90DegreeAltYPos - (e.Y + gImgCurrOffset.Y - gEndOfDragOffset.Y);
                // Below the horizon, and the centre of the projection, have no reading.
                if (y < 0.0 || (x == 0.0 && y == 0.0))
                {
                    txtRADec.Text = "";
                    return;
                }
                double alt = 0.0, az = 0.0;
                StereoXYToAltAz(x, y, gStereoSphereRadius, ref alt, ref az);
                displayRADecFromAltAz(alt, az);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// The place on the chart of pRA (hours), pDec (degrees) at the date and time of the pickers
        /// and the settings' location; pAz and pAlt receive the true azimuth and the altitude.
        /// </summary>
        private void calcXYfromRADec(double pRA, double pDec, ref int pX, ref int pY, ref double pAz, ref double pAlt)
        {
            try
            {
                DateTime date = dtpDateLocal.Value;
                DateTime time = dtpTimeLocal.Value;
                int ds = globalSettings.UserTZInfo.IsDaylightSavingTime(date.Date) ? 1 : 0;
                RADecToAltAzType.RADecResult altAz = gradec.RADecToAltAz(pRA, pDec, globalSettings.UserLongitude, gCalc.DegreesToRads(globalSettings.UserLatitude),
                    date.Day, date.Month, date.Year, gCalc.HmsToDecimal(time.Hour, time.Minute, time.Second), ds, globalSettings.UserTZ.Hours);
                pAz = altAz.Az;
                pAlt = altAz.Alt;
                int xStereo = 0, yStereo = 0;
                double xPos = 0.0, yPos = 0.0;
                AltAzToStereoXY(altAz.Alt, altAz.Az - gAzDegreesCentreLine, gStereoSphereRadius, ref xStereo, ref yStereo);
                correctXYForDragAndZoom(xStereo, yStereo, ref xPos, ref yPos);
                pX = (int)Math.Round(xPos);
                pY = (int)Math.Round(yPos);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void drawSun()
        {
            try
            {
                var sun = new Sun();
                double ra = 0.0, dec = 0.0, distance = 0.0;
                GetDateTimeLocation.CurrDateTimeLatLong now = GetDateTimeLocation.GetCurrentDateTimeLatLong(dtpDateLocal.Value, dtpTimeLocal.Value);
                sun.SunRiseSet(now.localDate, now.daylightSaving, now.timeZoneHrs, now.longitudeDegrees, now.latitudeDegrees);
                sun.SunRADec(now.localDay, now.localMonth, now.localYear, now.localHr, now.localMin, now.timeZoneHrs, now.daylightSaving, ref ra, ref dec, ref distance);
                int x = 0, y = 0;
                double az = 0.0, alt = 0.0;
                calcXYfromRADec(ra, dec, ref x, ref y, ref az, ref alt);
                if (isAltAzInProjectionView(alt, az))
                {
                    gdco.DrawSun(x, y);
                    gGraphics.AwbPrintText("Sun", x + 15, y - 10, globalSettings.ColourChartObjectText, globalSettings.FontChartConstellationObject);
                    newObject = currentDSOobject.setSunValues(CatalogueType.Sun, x, y, "Sun", HoursMinutes(ra), HoursMinutes(dec),
                        "Sun Rise: " + sun.HorizonSunRise.eventTimeStr + ", set: " + sun.HorizonSunSet.eventTimeStr, "-26.74", "31'27 - 32'32", "", ra, dec);
                    gChartObjects.Add(newObject);
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void drawMoon()
        {
            try
            {
                var moonPos = new AWBMoonLib.MoonPoistion();
                var moon = new AWBMoonLib.Moon();
                GetDateTimeLocation.CurrDateTimeLatLong now = GetDateTimeLocation.GetCurrentDateTimeLatLong(dtpDateLocal.Value, dtpTimeLocal.Value);
                double ra = 0.0, dec = 0.0, distance = 0.0, parallax = 0.0;
                moonPos.CalcMoonRADec(now.localDate, (short)now.localHr, (short)now.localMin, now.timeZoneHrs, now.daylightSaving, now.latitudeDegrees, now.longitudeDegrees, ref ra, ref dec, ref distance, ref parallax);
                AWBMoonLib.Moon.MoonData moonData = moon.CalcMoonData(now.localDay, now.localMonth, now.localYear, now.timeZoneHrs, now.daylightSaving, now.latitudeDegrees, now.longitudeDegrees, 12.0);
                int x = 0, y = 0;
                double az = 0.0, alt = 0.0;
                calcXYfromRADec(ra, dec, ref x, ref y, ref az, ref alt);
                if (isAltAzInProjectionView(alt, az))
                {
                    gdco.DrawMoon(x, y, (int)Math.Round(moonData.phasePcnt), (float)moonData.ageDays, 0.5f);
                    newObject = currentDSOobject.setMoonValues(CatalogueType.Moon, x, y, "Moon", HoursMinutes(ra), HoursMinutes(dec),
                        moonData.riseSetEvents.pMoonRiseSetMsg + "  Phase: " + Convert.ToInt32(moonData.phasePcnt).ToString(CultureInfo.InvariantCulture) + "%", "", "", "", ra, dec);
                    gChartObjects.Add(newObject);
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private string HoursMinutes(double pValue)
        {
            int whole = 0, minutes = 0;
            double seconds = 0.0;
            gCalc.DecimalToHMS(pValue, ref whole, ref minutes, ref seconds);
            return (pValue < 0 ? "-" : "") + Math.Abs(whole).ToString("00", CultureInfo.InvariantCulture) + ":" + minutes.ToString("00", CultureInfo.InvariantCulture);
        }

        /// <summary>
        /// The constellation boundaries, dashed, each side drawn when both its ends are in view.
        /// Each outline in the data ends on its first point; the point after that starts a new
        /// outline (Serpens has two).
        /// </summary>
        private void drawConstellationBorders()
        {
            try
            {
                string constCode = null;
                Point first = Point.Empty;
                bool lastInView = false, closed = false;
                int x = 0, y = 0;
                double az = 0.0, alt = 0.0;
                for (int i = 1; i <= ChartObjectsDataSets.TotalBoundaryPts; i++)
                {
                    ConstBoundaryPointsType p = ChartObjectsDataSets.ConstBoundaryPoints[i];
                    calcXYfromRADec(p.Ra, p.Dec, ref x, ref y, ref az, ref alt);
                    bool inView = isAltAzInProjectionView(alt, az);
                    if (p.const_code != constCode || closed)
                    {
                        constCode = p.const_code;
                        first = new Point(x, y);
                        closed = false;
                    }
                    else
                    {
                        if (inView && lastInView)
                        {
                            gGraphics.AwbDrawLineTo(x, y, globalSettings.ColourChartConstBorderLine, 1, System.Drawing.Drawing2D.DashStyle.Dash);
                        }
                        closed = x == first.X && y == first.Y;
                    }
                    gGraphics.AWBCurrentX = x;
                    gGraphics.AWBCurrentY = y;
                    lastInView = inView;
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>The mount's position on the chart; pX, pY stay as they are when it cannot be read.</summary>
        private void getScopeXYposition(ref int pX, ref int pY)
        {
            try
            {
                if (!ASCOMscopeCtl.isConnected())
                {
                    return;
                }
                ASCOMscopeCtl.ScopePosition scopePos = ASCOMscopeCtl.getPositionFromASCOM();
                if (scopePos.RAStr == ASCOMscopeCtl.ASCOMERR)
                {
                    return;
                }
                double az = 0.0, alt = 0.0;
                calcXYfromRADec(scopePos.RADbl, scopePos.DecDbl, ref pX, ref pY, ref az, ref alt);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Slews the mount to the object just picked (scopeTargetObject.LastObjectSelected); the
        /// chart's date and time are the ones the slew compares with the mount's clock. The chart is
        /// drawn again to show where the mount now points.
        /// </summary>
        private void SlewScopeToSelectedObject()
        {
            lastObject target = scopeTargetObject.LastObjectSelected;
            if (ASCOMscopeCtl.slewToRaDec(target.objectTitle, target.raDouble, target.decDouble,
                dtpDateLocal.Value.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), dtpTimeLocal.Value.ToString("HH:mm:ss", CultureInfo.InvariantCulture)))
            {
                scopeTargetObject.LastObjectSlewedTo.copyFromLastObject(target, target.objectTitle);
            }
            else
            {
                scopeTargetObject.LastObjectSlewedTo.objType = CatalogueType.None;
            }
            drawChart(false);
        }
    }
}
