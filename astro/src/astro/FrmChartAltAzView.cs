/*
 * Renders an altitude/azimuth sky chart for the observer onto an off-screen bitmap, and converts
 * between chart positions and sky coordinates. drawChart checks the date, clears the shared
 * gChartObjects list and sets the colour scheme, then calls the layer routines in a fixed order,
 * so later layers paint over earlier ones, and refreshes picAltAzChart once at the end. A sky
 * position reaches the screen in two steps: AltAzToStereoXY projects it stereographically about
 * the point on the horizon at the view's centre line, and correctXYForDragAndZoom shifts the
 * result into bitmap pixels using g90DegreeAltYPos and the drag offsets. createBitmap must run
 * before any drawing, because it points gdco and gGraphics at the bitmap and sets
 * g90DegreeAltYPos. The reverse path runs through StereoXYToAltAz and displayRADecFromAltAz, which
 * turn a chart point into RA/Dec through local sidereal time.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.Drawing.Drawing2D;
using System.Linq;
using System.Windows.Forms;

using System.Reflection;
using System.Globalization;

using Microsoft.VisualBasic;
using ObneFen;
using EvroRio;
using AWBDALLib;
using AWBPlanetsVSOP87Lib;
using AWBSunLib;
using AWBMoonLib;
using AWBPlanetsLib;
using static AWBDALLib.ChartObjectsDataSets;

namespace astro
{
    public partial class FrmChartAltAzView : Form
    {
        /// <summary>
        /// Full redraw of every enabled layer into the shared bitmap. Each early return still
        /// passes through the finally block, so the cursor set at the start is always put back.
        /// </summary>
        private void drawChart(bool pEndOfDragOp = false)
        {
            try
            {
                // An empty date picker means there is no date to compute positions for yet, so
                // nothing is drawn.
                if (dtpDateLocal.Text.Length == 0)
                {
                    return;
                }
                // While gLoading is set, controls are still being filled and their values are not
                // yet usable, so the redraw is skipped.
                if (gLoading)
                {
                    return;
                }
                // Both bounds are inclusive: a year equal to MINDATE or MAXDATE is accepted, and
                // anything outside shows the message and draws nothing.
                if (dtpDateLocal.Value.Year < globalConsts.MINDATE | dtpDateLocal.Value.Year > globalConsts.MAXDATE)
                {
                    AwbMsg.MsgOK("Date must be between years " + globalConsts.MINDATE.ToString(CultureInfo.InvariantCulture) + " and " + globalConsts.MAXDATE.ToString(CultureInfo.InvariantCulture));
                    return;
                }
                // Busy cursor on; it is switched back both after a normal finish and in the
                // finally block.
                FieldValidation.UtlChangeCursor(0);
                

                // Each layer routine adds what it draws to gChartObjects, so clearing it first
                // keeps the list matched to this pass only.
                gChartObjects.Clear();


                if (chkDisplayObjectImage.Checked)
                {
                    gbObjectImage.Visible = true;
                }
                else
                {
                    gbObjectImage.Visible = false;
                }

                // The black-on-white palette is pushed to gdco only when the box is checked, but
                // setBWOrCurrentColours runs either way, so unchecking the box brings back the
                // user's current colours for the next pass.
                if (chkDisplayBlackOnWhite.Checked)
                {
                    gdco.SetBlackOnWhiteColours();
                }
                globalSettings.setBWOrCurrentColours(chkDisplayBlackOnWhite.Checked);
                // The background is cleared in the colours just chosen.
                gGraphics.AwbClear(globalSettings.ColourChartBackground);


                // The user horizon is drawn first so that the grid and every object are painted
                // over it.
                if (_chkDisplayHorizon.Checked)
                {
                    DrawUserDefinedHorizon();
                }

                // The alt/az grid routine always runs, because it draws the horizon line even when
                // showAltAzGrid is unchecked; the checkbox only hides the other circles, lines and
                // altitude labels.
                drawAltAzGrid();
                if (showRADecGrid.Checked)
                {
                    drawRaDecGrid();
                }
                // Stars are drawn when either the star option or the align-stars menu is on.
                if (showStars.Checked | menuDisplaySkyScanAlignStars.Checked)
                {
                    drawStars();
                }
                if (menuDisplayG2VStars.Checked)
                {
                    drawG2Vstars();
                }
                if (menuDisplayQuasars.Checked)
                {
                    drawQuasars();
                }
                if (menuDisplayConstNames.Checked)
                {
                    drawConstellationNames();
                }
                if (showConstShape.Checked)
                {
                    drawConstellationShapes();
                }
                if (btnShowMessier.Checked)
                {
                    drawMessier();
                }
                if (btnShowCaldwell.Checked)
                {
                    drawCaldwell();
                }
                if (btnShowNGC.Checked)
                {
                    drawNGCandICobjects();
                }
                if (btnShowNGCBest.Checked)
                {
                    drawNGCFinest();
                }
                if (btnShowMyObjects.Checked)
                {
                    drawMyObjects();
                }
                // Constellation borders come after the deep-sky catalogues, so they lie on top of
                // those symbols.
                if (showConstBorder.Checked)
                {
                    drawConstellationBorders();
                }
                if (showPlanets.Checked)
                {
                    drawPlanets();
                }
                if (btnShowEcliptic.Checked)
                {
                    drawEcliptic();
                }
                if (_menuDisplayCelestialPoles.Checked)
                {
                    drawCelestialPoles();
                }
                if (menuDisplayCelestialEquator.Checked)
                {
                    drawCelestialEquator();
                }
                // Sun and Moon are among the last layers, so they cover anything drawn at the same
                // place.
                if (btnShowSun.Checked)
                {
                    drawSun();
                }
                if (btnShowMoon.Checked)
                {
                    drawMoon();
                }

                // show the mount position on the chart
                if (globalSettings.ASCOMShowMountPosition & ASCOMscopeCtl.isConnected())
                {
                    // The last stored mount position is handed to getScopeXYposition by reference,
                    // and whatever it returns is stored back, so gLastScopePos keeps the most
                    // recent value between redraws.
                    int px = gLastScopePos.X;
                    int py = gLastScopePos.Y;
                    getScopeXYposition(ref px, ref py);
                    gLastScopePos.X = px;
                    gLastScopePos.Y = py;
                    ASCOMscopeCtl.drawScopePosition(gGraphics, gLastScopePos.X, gLastScopePos.Y, globalSettings.ASCOMmountDisplayType, globalSettings.ASCOMmountDisplaySize, globalSettings.ASCOMmountDisplayLineSize, globalSettings.ASCOMmountDisplayColour);
                }

                // Refresh is called once after every layer is on the bitmap, so the picture box
                // repaints a single time per redraw.
                picAltAzChart.Refresh();

                // Reset after update on previous object drawn
                currentDSOobject.chartCatalogueType = AWBDALLib.ChartObjectsDataSets.CatalogueType.AllObjectsReset;

                FieldValidation.UtlChangeCursor(1);
            }
            catch (Exception ex)
            {
                // Any exception stops the remaining layers of this pass and is reported with the
                // method name; the finally block then restores the cursor.
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
            finally
            {
                FieldValidation.UtlChangeCursor(1);
            }
        }

        /// <summary>
        /// Replaces the drawing surface. The old bitmap is disposed before the new one is made, and
        /// both gdco and gGraphics are re-pointed at it, so nothing keeps drawing on a disposed
        /// image.
        /// </summary>
        private void createBitmap(int pWidth, int pHeight)
        {
            try
            {
                if (gbmp != null) gbmp.Dispose();
                gbmp = new Bitmap(pWidth, pHeight, PixelFormat.Format32bppPArgb);

                // Graph Set up Dso class globals
                gdco.SetGraphicsObject(gbmp, globalSettings.getDSOdrawingSizes());
                gGraphics.SetGraphicsObject(gbmp);
                // This row is where stereo y equals zero, which is every altitude-0 point (y =
                // 2R·sin(alt)/(1+cos alt·cos az) is 0 at alt 0). For example, a virtual height of
                // 2000 and a margin of 100 put the horizon line on row 1900. The value comes from
                // gBitmapVirtualSize, not from pHeight.
                g90DegreeAltYPos = gBitmapVirtualSize.Y - g90DegreeYmargin;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Draws the bright quasars that pass the magnitude limit and lie above the horizon within
        /// the view, labels each one, and records each drawn quasar in gChartObjects with its
        /// catalogue index.
        /// </summary>
        private void drawQuasars()
        {
            double lRA, lDec;
            int posX = 0, posY = 0;
            double lAzimuth = 0.0, lAltitude = 0.0;
            try
            {
                AllChartObjects aCO = default;
                GetDateTimeLocation.GetCurrentDateTimeLatLong(dtpDateLocal.Value, dtpTimeLocal.Value); // ASSURE setting for other functions below

                // The catalogue is walked from index 1 up to and including brightQuasarsNbrLoaded,
                // so index 0 is never read.
                for (int quasarIndex = 1, loopTo = AWBDALLib.ChartObjectsDataSets.brightQuasarsNbrLoaded; quasarIndex <= loopTo; quasarIndex++)
                {
                    // The magnitude is converted with the invariant culture, so the same value
                    // results under any locale. An object passes when it is at or brighter
                    // (numerically lower or equal) than DSOQuasarsToMag.
                    if (System.Convert.ToSingle(brightQuasars[quasarIndex].mag, CultureInfo.InvariantCulture) <= globalSettings.DSOQuasarsToMag)
                    {
                        lRA = brightQuasars[quasarIndex].RA;
                        lDec = brightQuasars[quasarIndex].Dec;
                        calcXYfromRADec(lRA, lDec, ref posX, ref posY, ref lAzimuth, ref lAltitude);
                        // The view test receives altitude and azimuth rounded to whole degrees, in
                        // that order.
                        if (isAltAzInProjectionView((int)Math.Round(lAltitude), (int)Math.Round(lAzimuth)))
                        {
                            if (lAltitude > 0d) // Radio Sources shows many below terrain etc
                            {
                                gdco.DrawDSO(ObneFen.DrawConstObject.DSOCatalogue.dsoQuasar, "QSR", chkDisplaySizeMagDSO.Checked, posX, posY, System.Convert.ToSingle(brightQuasars[quasarIndex].mag, CultureInfo.InvariantCulture));
                                aCO = currentDSOobject.setValues(AWBDALLib.ChartObjectsDataSets.CatalogueType.BrightCatalogue, quasarIndex, posX, posY); // Index into brightQuasars
                                // The recorded entry holds the screen position and the index into
                                // brightQuasars, so a later lookup can go from a chart point back
                                // to the catalogue row.
                                gChartObjects.Add(aCO);

                                // The label starts TEXT_OFF pixels to the right of and above the
                                // symbol, since screen y grows downward.
                                gGraphics.AWBCurrentX = aCO.Xpos + TEXT_OFF;
                                gGraphics.AWBCurrentY = aCO.YPos - TEXT_OFF;
                                gGraphics.AwbPrintText("Qsr "+ brightQuasars[quasarIndex].ObjectName + " m" + AWBDALLib.ChartObjectsDataSets.brightQuasars[quasarIndex].mag, gGraphics.AWBCurrentX, gGraphics.AWBCurrentY, globalSettings.ColourChartObjectText, globalSettings.FontChartConstellationObject);
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }



        /// <summary>
        /// Draws the user's horizon profile, whose points hold azimuth in X and altitude in Y, all
        /// in degrees. Points inside the visible azimuth span are projected, shifted to bitmap
        /// pixels and sorted left to right. The result is drawn either as a curve or, when fill is
        /// on, as a polygon closed down to the true horizon at both edges of the view.
        /// </summary>
        private void DrawUserDefinedHorizon()
        {
            try
            {
                int xStereo = 0, yStereo = 0;
                double lXpos = 0.0, lYpos = 0.0;
                // The points are reloaded on each call, so edits to the stored horizon show up on
                // the next redraw.
                dal.getAllUserHorizonPoints();

                // With no stored points, neither the outline nor the fill is drawn.
                if (AWBDALLib.ChartObjectsDataSets.UserHorizonPoints.Count == 0)
                {
                    return;
                }
                
                List<Point> ptsList = new List<Point>();
                foreach (Point aPoint in AWBDALLib.ChartObjectsDataSets.UserHorizonPoints)
                {
                    // convert the Az degree to screen x/y to a stereo projection
                    // NEWS is view 0 degrees so  0 - current gFOVMinMaxAzDegrees
                    if (gCalc.IsAngleBetween(aPoint.X, gAzDegreesFrom, gAzDegreesTo))
                    {
                        // The view's centre azimuth is subtracted so the projection, which is
                        // centred on relative azimuth 0, places the view centre mid-chart. For
                        // example, in the East view azimuth 100 becomes 10. North subtracts
                        // nothing; sine and cosine repeat every 360 degrees, so 350 projects the
                        // same as -10. Any other text leaves xStereo/yStereo as the previous
                        // point's values, or 0 for the first point.
                        switch (nESWview.Text)
                        {
                            // View from North centre line = 0 degrees
                            case "North":
                                {
                                    AltAzToStereoXY(aPoint.Y, aPoint.X, gStereoSphereRadius, ref xStereo, ref yStereo);
                                    break;
                                }
                            // FOV = -90 to 0 degrees from the view of North
                            case "East":
                                {
                                    AltAzToStereoXY(aPoint.Y, aPoint.X - 90, gStereoSphereRadius, ref xStereo, ref yStereo);
                                    break;
                                }
                            // FOV = 180 to 0 degrees from the view of North
                            case "South":
                                {
                                    AltAzToStereoXY(aPoint.Y, aPoint.X - gFOVdegrees, gStereoSphereRadius, ref xStereo, ref yStereo);
                                    break;
                                }
                            // FOV = 270 to 0 degrees from the view of North
                            case "West":
                                {
                                    AltAzToStereoXY(aPoint.Y, aPoint.X - 270, gStereoSphereRadius, ref xStereo, ref yStereo);
                                    break;
                                }
                        }
                        // The pixel values are truncated by the int cast, not rounded.
                        correctXYForDragAndZoom(xStereo, yStereo, ref lXpos, ref lYpos);
                        ptsList.Add(new Point((int)lXpos, (int)lYpos));
                    }
                }

                // sort by ascending x and then y
                ptsList = ptsList.OrderBy(x => x.X).ThenBy(x => x.Y).ToList();

                // convert back to array for curve call
                Point[] pts = ptsList.ToArray();
                // After sorting, pts runs from the left edge of the view to the right, so the
                // outline is drawn across the view without jumping back.
                if (globalSettings.UserHorizonFill == false)
                {
                    gGraphics.AwbDrawCurve(pts, globalSettings.UserHorizonLineColour, pts.Length - 1, globalSettings.UserHorizonLineSize, 0.1F);
                }
                else
                {
                    // add first and last horizon points to turn pts() into polygon points
                    Point[] polyPts = new Point[ptsList.Count + 3];

                    // The start corner is altitude 0 at gAzDegreesFrom, shifted by the same amount
                    // per view as the horizon points. Altitude 0 gives stereo y 0, so the corner
                    // lies on the horizon row.
                    switch (nESWview.Text)
                    {
                        // View from North centre line = 0 degrees
                        case "North":
                            {
                                AltAzToStereoXY(0, gAzDegreesFrom, gStereoSphereRadius, ref xStereo, ref yStereo);
                                break;
                            }
                        // FOV = -90 to 0 degrees from the view of North
                        case "East":
                            {
                                AltAzToStereoXY(0, gAzDegreesFrom - 90, gStereoSphereRadius, ref xStereo, ref yStereo);
                                break;
                            }
                        // FOV = 180 to 0 degrees from the view of North
                        case "South":
                            {
                                AltAzToStereoXY(0, gAzDegreesFrom - gFOVdegrees, gStereoSphereRadius, ref xStereo, ref yStereo);
                                break;
                            }
                        // FOV = 270 to 0 degrees from the view of North
                        case "West":
                            {
                                AltAzToStereoXY(0, gAzDegreesFrom - 270, gStereoSphereRadius, ref xStereo, ref yStereo);
                                break;
                            }
                    }

                    correctXYForDragAndZoom(xStereo, yStereo, ref lXpos, ref lYpos);
                    // The start corner is kept so the same point can close the polygon after the
                    // end corner.
                    double curX = lXpos;
                    double curY = lYpos;
                    int polyPtr = 0;
                    polyPts[polyPtr].X = (int)curX;
                    polyPts[polyPtr++].Y = (int)curY;

                    foreach (Point aPoint in pts)
                    {
                        polyPts[polyPtr].X = aPoint.X;
                        polyPts[polyPtr++].Y = aPoint.Y;
                    }

                    // The end corner is altitude 0 at gAzDegreesTo, shifted the same way as the
                    // start corner.
                    switch (nESWview.Text)
                    {
                        // View from North centre line = 0 degrees
                        case "North":
                            {
                                AltAzToStereoXY(0, gAzDegreesTo, gStereoSphereRadius, ref xStereo, ref yStereo);
                                break;
                            }
                        // FOV = -90 to 0 degrees from the view of North
                        case "East":
                            {
                                AltAzToStereoXY(0, gAzDegreesTo - 90, gStereoSphereRadius, ref xStereo, ref yStereo);
                                break;
                            }
                        // FOV = 180 to 0 degrees from the view of North
                        case "South":
                            {
                                AltAzToStereoXY(0, gAzDegreesTo - gFOVdegrees, gStereoSphereRadius, ref xStereo, ref yStereo);
                                break;
                            }
                        // FOV = 270 to 0 degrees from the view of North
                        case "West":
                            {
                                AltAzToStereoXY(0, gAzDegreesTo - 270, gStereoSphereRadius, ref xStereo, ref yStereo);
                                break;
                            }
                    }

                    correctXYForDragAndZoom(xStereo, yStereo, ref lXpos, ref lYpos);
                    polyPts[polyPtr].X = (int)lXpos;
                    polyPts[polyPtr++].Y = (int)lYpos;
                    // The final slot repeats the start corner, closing the outline back along the
                    // horizon.
                    polyPts[polyPtr].X = (int)curX;
                    polyPts[polyPtr++].Y = (int)curY;
                    gGraphics.AwbFillPolygon(polyPts, globalSettings.UserHorizonFillColour, ptsList.Count + 2);
                }

            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Turns stereo coordinates (origin at the view centre on the horizon, y upward) into
        /// bitmap pixels. For example, with a virtual width of 4000, g90DegreeAltYPos 1800 and both
        /// offsets zero, (150, 300) becomes (2150, 1500). No zoom factor is applied here.
        /// </summary>
        private void correctXYForDragAndZoom(int pX, int pY, ref double lXPos, ref double lYPos)
        {
            //'  pX has centre of screen as 0
            lXPos = (double)(gBitmapVirtualSize.X / 2d + pX);
            // The y axis is flipped: stereo y grows upward, bitmap rows grow downward, measured
            // from the horizon row.
            lYPos = g90DegreeAltYPos - (double)pY;

            //'  When dragging a little bigger the section g_current Ofsfset is LESS then the start dragstart offset, an artifical increase in the image Bounds
            lXPos -= gImgCurrOffset.X;
            lYPos -= gImgCurrOffset.Y;

            //'  add in any end of drag op
            lXPos += gEndOfDragOffset.X;
            lYPos += gEndOfDragOffset.Y;
        }


        /// <summary>
        /// Makes three passes: RA meridians drawn by stepping declination, then declination circles
        /// drawn by stepping RA finely, then labels where the coarse RA and Dec steps cross above
        /// the horizon. Step sizes shrink when gZoomAmount exceeds 3 and the auto-increase setting
        /// is on.
        /// </summary>
        private void drawRaDecGrid()
        {
            // Draws vertical RA lines from 0 to 24:00 and HZ Dec lines from -75 to +75
            try
            {
                int x = 0, y = 0;
                bool raLabelDrawn;
                double lAltitude = 0.0, lAzimuth = 0.0;

                int Hours = 0, Mins = 0;
                double Secs = 0.0;
                double hincr = 1;
                int dincr = 2;
                int vincr;
                if (gZoomAmount > 3d && globalSettings.StarChartAutoIncreaseGridOnHighZoom)
                {
                    // if there is a high zoom in play then make the grid lines closer 
                    hincr = 0.5;
                    dincr = 1;
                }
                double rAscension;

                
                string ObjLabel;
                // With hincr 1 this gives 24 meridians (0 through 23 h); with 0.5 it gives 47,
                // because 23.0 is still reached. Each meridian is sampled from Dec -75 to +75
                // every dincr degrees.
                for (rAscension = 0.0; rAscension <= 23.0; rAscension += hincr)
                {
                    {
                        raLabelDrawn = false;
                        for (int Declination = -75; Declination <= 75; Declination += dincr)
                        {
                            
                            calcXYfromRADec(rAscension, Convert.ToDouble(Declination), ref x, ref y, ref lAzimuth, ref lAltitude);
                            // The pen position is seeded only at the very first sample, so the
                            // first AwbDrawLineTo has a start point. After that, every sample
                            // moves the pen, whether or not a segment is drawn.
                            if (rAscension == 0.0 & Declination == -75)
                            {
                                gGraphics.AWBCurrentX = x;
                                gGraphics.AWBCurrentY = y;
                            }

                            // A line segment is drawn only while lAltitude is positive. Otherwise
                            // the pen just moves, which leaves gaps where the line is not drawn.
                            if (lAltitude > 0)
                            {
                                gGraphics.AwbDrawLineTo(x, y, Color.FromArgb(128, globalSettings.ColourChartGridRADecLines));
                                gGraphics.AWBCurrentX = x;
                                gGraphics.AWBCurrentY = y;
                            }

                            else
                            {
                                gGraphics.AWBCurrentX = x;
                                gGraphics.AWBCurrentY = y;
                            }

                            {
                                // Each RA line is labelled once, at the first point whose altitude
                                // falls in [0, 5).
                                if ((lAltitude >= 0.0) & (lAltitude < 5.0) & (raLabelDrawn == false))
                                {
                                    gGraphics.AWBCurrentX = x;
                                    gGraphics.AWBCurrentY = y;
                                    // RA is split into hours and minutes for the label; for
                                    // example, 13.5 h prints as 13:30 Hr, placed 20 px left of the
                                    // point.
                                    gCalc.DecimalToHMS(rAscension, ref Hours, ref Mins, ref Secs);
                                    gGraphics.AwbPrintText(Hours.ToString("00", CultureInfo.InvariantCulture) + ":" + Mins.ToString("00", CultureInfo.InvariantCulture) + " Hr", gGraphics.AWBCurrentX - 20, gGraphics.AWBCurrentY, Color.FromArgb(128, globalSettings.ColourChartGridRADecLines), globalSettings.FontChartGridRADecLabels);
                                    raLabelDrawn = true;
                                }
                            }
                        }
                    }
                }
                // dec hrs per line draw
                vincr = 15;
                // Declination circles sit at -75, -60 and so on up to 75 (11 circles), or every 10
                // degrees (16 circles) when zoomed. Each is sampled every 0.2 h, which is 3
                // degrees of RA, or every 0.1 h when zoomed.
                hincr = 0.2;
                if (gZoomAmount > 3d & globalSettings.StarChartAutoIncreaseGridOnHighZoom)
                {
                    // if there is a high zoom in play then make the grid lines closer 
                    vincr = 10;
                    hincr = 0.1;
                }

                for (int Declination = -75; Declination <= 75; Declination += vincr)
                {
                    for (rAscension = 0.0; rAscension <= 24.0; rAscension += hincr)
                    {
                        if (rAscension == 0.0 & Declination == -75)
                        {
                            gGraphics.AWBCurrentX = x;
                            gGraphics.AWBCurrentY = y;
                        }

                        calcXYfromRADec(rAscension, Convert.ToDouble(Declination), ref x, ref y, ref lAzimuth, ref lAltitude);

                        if (lAltitude > 0)
                        {
                            gGraphics.AwbDrawLineTo(x, y, Color.FromArgb(128, globalSettings.ColourChartGridRADecLines));
                            gGraphics.AWBCurrentX = x;
                            gGraphics.AWBCurrentY = y;
                        }

                        else
                        {
                            gGraphics.AWBCurrentX = x;
                            gGraphics.AWBCurrentY = y;
                        }
                    }
                }

                // Label pass: one label per visible crossing of the coarse Dec and RA steps, with
                // no lines drawn.
                vincr = 15;
                hincr = 1;
                if (gZoomAmount > 3d & globalSettings.StarChartAutoIncreaseGridOnHighZoom)
                {
                    // if there is a high zoom in play then make the grid lines closer 
                    vincr = 10;
                    hincr = 0.5;
                }

                for (int Declination = -75; Declination <= 75; Declination += vincr)
                {
                    {
                        for (rAscension = 0.0; rAscension <= 23.0; rAscension += hincr)
                        {
                            calcXYfromRADec(rAscension, Convert.ToDouble(Declination), ref x, ref y, ref lAzimuth, ref lAltitude);
                            
                            // Unlike the line passes, a crossing exactly on the horizon (altitude
                            // 0) still gets a label.
                            if (lAltitude >= 0)
                            {
                                gGraphics.AWBCurrentX = x;
                                gGraphics.AWBCurrentY = y;

                                // show the hr split times if user has set the chart to zoom
                                if (gZoomAmount > 1d)
                                {
                                    gCalc.DecimalToHMS(rAscension, ref Hours, ref Mins, ref Secs);
                                    // The format +00;-00 always shows a sign: 15 gives +15, -15
                                    // gives -15, and 0 gives +00. At zoom above 1 the RA is
                                    // appended, for example "-15° / 06:30 Hr".
                                    ObjLabel = Declination.ToString("+00;-00", CultureInfo.InvariantCulture) + globalConsts.gDeg + " / " + Hours.ToString("00", CultureInfo.InvariantCulture) + ":" + Mins.ToString("00", CultureInfo.InvariantCulture) + " Hr";
                                }
                                else
                                {
                                    ObjLabel = Declination.ToString("+00;-00", CultureInfo.InvariantCulture) + globalConsts.gDeg;
                                }

                                // The label starts 25 px left of the crossing.
                                gGraphics.AwbPrintText(ObjLabel, gGraphics.AWBCurrentX - 25, gGraphics.AWBCurrentY, Color.FromArgb(128, globalSettings.ColourChartGridRADecLines), globalSettings.FontChartGridRADecLabels);
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void drawAltAzGrid()
        {
            // subroutine to draw coordinate grid in azimuthal map
            try
            { 
                double Alt, Az;
                int x = 0, y = 0;
                double xpos = 0.0, ypos = 0.0;

                // Smoothing is set on the shared graphics object and left on, so every layer drawn
                // after the grid is also anti-aliased.
                gGraphics.GraphicsObject.SmoothingMode = SmoothingMode.HighQuality;

                Point[] xycds;
                int i;

                // dega and degz are the degree separations of the drawn grids
                int dega = 10;
                int degz = 10;

                Point[] xyc;
                int j;
                using (Pen gridpen = new Pen(Color.FromArgb(128, globalSettings.ColourChartGridAltAzLines)))
                {
                    int xpo = 0, ypo = 0;
                    // The grid tightens to 5 degrees only at a zoom of 5 or more, while the RA/Dec
                    // grid tightens above 3.
                    if (globalSettings.StarChartAutoIncreaseGridOnHighZoom && gZoomAmount >= 5)
                    {
                        dega = 5;
                        degz = 5;
                    }
                    // Because -dega is negative, the ternary selects altStep >= 0, so altitude
                    // runs 90, 80 and so on down to 0 (10 circles), or in 5-degree steps (19
                    // circles).
                    for (int altStep = 90; -dega >= 0 ? altStep <= 0 : altStep >= 0; altStep += -dega)
                    {
                        // The size 180/dega + 1 (19 for 10 degrees, 37 for 5) matches the azimuth
                        // samples from -90 to +90 inclusive, so every slot is filled before the
                        // curve is drawn.
                        xycds = new Point[(int)Math.Round(180.0 / dega) + 1]; // dimension an array to use for  the circles of Az around for this Altitude
                        i = 0;
                        var startAz = -90;
                        var endAz = 90;
                        for (int azStep = startAz; dega >= 0 ? azStep <= endAz : azStep >= endAz; azStep += dega)
                        {
                            Alt = altStep;
                            Az = azStep;
                            // Azimuth here is relative to the view centre line. At altitude 90
                            // every sample projects onto the zenith, so that "circle" collapses to
                            // a point, and the cross marks it.
                            AltAzToStereoXY(Alt, Az, gStereoSphereRadius, ref x, ref y);
                            correctXYForDragAndZoom(x, y, ref xpos, ref ypos);

                            // center Az cross point
                            if (Alt == 90.0)
                            {
                                gGraphics.AwbDrawLine((int)Math.Round(xpos - 5.0), (int)Math.Round(ypos), (int)Math.Round(xpos + 5.0), (int)Math.Round(ypos), Color.FromArgb(128, globalSettings.ColourChartGridAltAzLines), 1);
                                gGraphics.AwbDrawLine((int)Math.Round(xpos), (int)Math.Round(ypos - 5.0), (int)Math.Round(xpos), (int)Math.Round(ypos + 5.0), Color.FromArgb(128, globalSettings.ColourChartGridAltAzLines), 1);
                            }
                            // LABEL prefix with azimuth , ALTITUDE then azimuth according to view
                            if ((Az == 0.0 | Az % (dega * 2) == 0.0))
                            {
                                AltAzToStereoXY(Alt, Az + dega / 2d, gStereoSphereRadius, ref xpo, ref ypo);
                                xpo = (int)Math.Round(gBitmapVirtualSize.X / 2d + xpo);
                                ypo = g90DegreeAltYPos - ypo;
                                xpo -= gImgCurrOffset.X;
                                ypo -= gImgCurrOffset.Y;

                                xpo += gEndOfDragOffset.X;
                                ypo += gEndOfDragOffset.Y;
                                if (showAltAzGrid.Checked)
                                {
                                    gGraphics.AwbPrintText(Alt.ToString("+00;-00", CultureInfo.InvariantCulture) + globalConsts.gDeg, xpo - 5, ypo - 15, Color.FromArgb(128, globalSettings.ColourChartGridAltAzLines), globalSettings.FontChartGridAltAzLabels);
                                }
                            }

                            // show azimuth degrees for 0 and gre then 10 at current chart view point
                            string direction = "";
                            // Azimuth degree labels are considered only on the 0, 20, 40 and 60
                            // degree circles. These values are reached at both 10 and 5 degree
                            // spacing.
                            if ((Alt == 0.0 | Alt == 20.0) | (Alt == 40.0 | Alt == 60.0))
                            {
                                // The relative azimuth is turned into a true bearing by adding the
                                // view's centre. For example, East view -30 becomes 60, and West
                                // view 90 becomes 360, which then wraps to 0. Any other centre
                                // value leaves Az relative and direction empty. Az is reassigned
                                // from azStep on each sample, so this change never reaches the
                                // next point.
                                switch (gAzDegreesCentreLine)
                                {
                                    case 0:
                                        {
                                            if (Az < 0)
                                            {
                                                Az = 360 - Math.Abs(Az);
                                            }

                                            direction = "NORTH";
                                            break;
                                        }
                                    case 90:
                                        {
                                            Az += 90.0;
                                            direction = "EAST";
                                            break;
                                        }
                                    case 180:
                                        {
                                            Az += 180.0;
                                            direction = "SOUTH";
                                            break;
                                        }
                                    case 270:
                                        {
                                            Az += 270.0;
                                            direction = "WEST";
                                            break;
                                        }
                                }

                                if (Az < 0.0)
                                {
                                    Az = 360.0 - Math.Abs(Az);
                                }

                                if (Az >= 360.0)
                                {
                                    Az -= 360.0;
                                }

                                // Degree numbers always appear along the horizon; on higher
                                // circles they appear only when zoomed in beyond 1.
                                if (Alt == 0.0 || gZoomAmount > 1d)
                                {
                                    gGraphics.AwbPrintText(Az.ToString("#00", CultureInfo.InvariantCulture) + globalConsts.gDeg, (int)Math.Round(xpos - 10.0), (int)Math.Round(ypos + 15.0), Color.FromArgb(128, globalSettings.ColourChartGridAltAzLines), globalSettings.FontChartGridAltAzLabels);
                                }

                                // show the compass point names on the horizon
                                if (Alt == 0.0)
                                {

                                    // Show the view direction at the centre line
                                    if (azStep == 0)
                                    {
                                        gGraphics.AwbPrintText(direction, (int)Math.Round(xpos - 20.0), (int)Math.Round(ypos + 2.0), Color.FromArgb(128, globalSettings.ColourChartGridAxisLines), gFont);
                                    }

                                    // The compass names are printed wherever the true bearing
                                    // lands exactly on 90, 180, 270 or 0, whichever view is
                                    // active.
                                    if (Az == 90.0)
                                    {
                                        gGraphics.AwbPrintText("EAST", (int)Math.Round(xpos - 20.0), (int)Math.Round(ypos + 2.0), globalSettings.ColourChartGridAxisLines, gFont);
                                    }

                                    if (Az == 180.0)
                                    {
                                        gGraphics.AwbPrintText("SOUTH", (int)Math.Round(xpos - 20.0), (int)Math.Round(ypos + 2.0), globalSettings.ColourChartGridAxisLines, gFont);
                                    }

                                    if (Az == 270.0)
                                    {
                                        gGraphics.AwbPrintText("WEST", (int)Math.Round(xpos - 20.0), (int)Math.Round(ypos + 2.0), globalSettings.ColourChartGridAxisLines, gFont);
                                    }

                                    if (Az == 360.0 | Az == 0.0)
                                    {
                                        gGraphics.AwbPrintText("NORTH", (int)Math.Round(xpos - 20.0), (int)Math.Round(ypos + 2.0), globalSettings.ColourChartGridAxisLines, gFont);
                                    }
                                }
                            }
                            // add points to draw the alt az grid smoothly
                            xycds[i] = new Point((int)Math.Round(xpos), (int)Math.Round(ypos));
                            i += 1;
                        }

                        // The altitude-0 curve is drawn even when the grid is hidden, so the
                        // horizon line always shows.
                        if (showAltAzGrid.Checked || altStep == 0)
                        {
                            gGraphics.GraphicsObject.DrawCurve(gridpen, xycds);
                        }
                    }

                    // Azimuth lines run every degz degrees across -90 to +90 relative (19 lines at
                    // 10 degrees, 37 at 5).
                    for (Az = (int)Math.Round(-90.0); degz >= 0 ? Az <= (int)Math.Round(90.0) : Az >= (int)Math.Round(90.0); Az += degz)
                    {
                        xyc = new Point[9]; // dimension an array to use for the circles of Az around for this Altitude
                        j = 0;
                        // Each azimuth line is sampled from 80 down to 0 in 10-degree steps, which
                        // is exactly the 9 slots in xyc; the lines stop short of the zenith.
                        for (Alt = 80.0; Alt >= 0.0; Alt += -10.0)
                        {
                            AltAzToStereoXY(Alt, Az, gStereoSphereRadius, ref x, ref y);
                            correctXYForDragAndZoom(x, y, ref xpos, ref ypos);
                            xyc[j] = new Point((int)Math.Round(xpos), (int)Math.Round(ypos));
                            j += 1;
                        }

                        if (showAltAzGrid.Checked)
                        {
                            gGraphics.GraphicsObject.DrawCurve(gridpen, xyc);
                        }
                    }

                    gridpen.Dispose();
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Stereographic projection centred on altitude 0 and relative azimuth 0, with x positive
        /// toward larger azimuth and y upward. Worked points: (0,0) gives (0,0); altitude 90 gives
        /// (0, 2R); (0, ±90) gives (±2R, 0). With R = 500, altitude 30 and azimuth 0 give a scale
        /// of 1000/1.866 = 535.9, so y = 268, which is 2R·tan(15°).
        /// </summary>
        private void AltAzToStereoXY(double pAlt, double pAz, double pStereoSphereRadius, ref int pX, ref int pY)
        {
            // generate Stereo Projection x and y points from Alt/Az coordinates
            try
            {
                double sin_alt0, cos_alt0;
                
                pAlt *= globalConsts.DEGTORAD;
                pAz *= globalConsts.DEGTORAD;
                // The centre is fixed at 0,0, so sin_alt0 is 0 and cos_alt0 is 1, and the general
                // formula reduces to the horizon-centred case.
                double alt0 = 0;
                double az0 = 0;
                // Mapping degrees to radians conversions
                alt0 *= globalConsts.DEGTORAD;
                az0 *= globalConsts.DEGTORAD; //  : Azimuth
                sin_alt0 = Math.Sin(alt0);
                cos_alt0 = Math.Cos(alt0);
                double lxpix = 1.0 + sin_alt0 * Math.Sin(pAlt) + cos_alt0 * Math.Cos(pAlt) * Math.Cos(pAz - az0);
                lxpix = (2 * pStereoSphereRadius) / lxpix;
                // Both outputs are rounded to whole units.
                pX = (int)Math.Round(lxpix * Math.Cos(pAlt) * Math.Sin(pAz - az0));
                pY = (int)Math.Round(lxpix * (cos_alt0 * Math.Sin(pAlt) - sin_alt0 * Math.Cos(pAlt) * Math.Cos(pAz - az0)));
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Inverse of AltAzToStereoXY. It returns altitude and an azimuth converted to a true
        /// bearing for the current view, from 0 to 360. At the origin (0,0) the radius is zero and
        /// the division yields NaN for both outputs. Intermediate values pass through float, so the
        /// results carry single precision.
        /// </summary>
        private void StereoXYToAltAz(double pX, double pY, double pStereoSphereRadius, ref double pAlt, ref double pAz)
        {
            // generate Alt/Az coordinates from Stereo Projection x and y points
            try
            {
                double lXpix, lgmap;
                double alt0 = 0;
                double az0 = 0;
                // Mapping degrees to radians conversions
                alt0 *= globalConsts.DEGTORAD;
                az0 *= globalConsts.DEGTORAD; //  : Azimuth
                lXpix = (float)Math.Sqrt(pX * pX + pY * pY);
                // Angular distance from the view centre: c = 2·atan(rho / 2R). For example, rho =
                // 2R gives c = 90 degrees.
                lgmap = (float)(2.0 * Math.Atan(lXpix / (2.0 * pStereoSphereRadius)));
                pAlt = (float)Math.Asin(Math.Cos(lgmap) * Math.Sin(alt0) + pY * Math.Sin(lgmap) * Math.Cos(alt0) / lXpix);
                pAz = (float)(az0 + Math.Atan(pX * Math.Sin(lgmap) / (lXpix * Math.Cos(alt0) * Math.Cos(lgmap) - pY * Math.Sin(alt0) * Math.Sin(lgmap))));
                pAlt *= globalConsts.RADTODEG;
                pAz *= globalConsts.RADTODEG;

                // Atan only returns -90 to +90, so points more than 90 degrees from the centre
                // come back with the wrong sign. The sign of x picks the side: x > 0 with -60
                // becomes 120.
                if (pX > 0.0 & pAz < 0.0)
                {
                    pAz = 90.0 + (90.0 + pAz);
                }

                if (pX < 0.0 & pAz > 0.0)
                {
                    pAz = -90.0 - (90.0 - pAz);
                }

                // The view's centre bearing is added. For example, the West view turns relative
                // 100 into 370, which the wrap below makes 10.
                switch (gAzDegreesCentreLine)
                {
                    case 0:
                        {
                            // NORTH
                            if (pAz < 0.0)
                            {
                                pAz = 360.0 - Math.Abs(pAz);
                            }

                            break;
                        }
                    case 90:
                        {
                            // EAST
                            pAz = pAz + 90.0;
                            break;
                        }
                    case 180:
                        {
                            // SOUTH
                            pAz = pAz + 180.0;
                            break;
                        }
                    case 270:
                        {
                            // WEST
                            pAz = pAz + 270.0;
                            break;
                        }
                }

                // Exactly 360 is left as 360; only values above it are wrapped.
                if (pAz > 360.0)
                {
                    pAz = pAz - 360.0;
                }

                if (pAz < 0.0)
                {
                    pAz = 360.0 + pAz;
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Converts a chart altitude/azimuth into RA/Dec for the date and time shown on the form,
        /// stores it in gCurrRA/gCurrDec, and shows it in txtRADec as HH:MM / ±DD:MM. For example,
        /// an RA of 5.5 h shows as 05:30.
        /// </summary>
        private void displayRADecFromAltAz(double pAltitude, double pAzimuth)
        {
            try
            {
                
                double lRA = 0.0;
                double lDec = 0.0;

                int h = 0, m = 0;
                double s = 0.0;
                int lHrs, lMins;
                double lLocaltime;
                double lTimeAdjust = 0.0;
                int lDS, lTZ;
                lHrs = dtpTimeLocal.Value.Hour;
                lMins = dtpTimeLocal.Value.Minute;
                int lSecs = dtpTimeLocal.Value.Second;
                // The local clock time becomes decimal hours; for example, 21:30:00 becomes 21.5.
                lLocaltime = (float)gCalc.HmsToDecimal(lHrs, lMins, lSecs);
                lTZ = globalSettings.UserTZ.Hours;
                lDS = 0;
                // The daylight-saving flag is 1 when the chart date falls in daylight time for the
                // user's time zone, otherwise 0.
                if (globalSettings.UserTZInfo.IsDaylightSavingTime(dtpDateLocal.Value))
                    lDS = 1;

                calcRADecFromAltAz(pAltitude, pAzimuth, (float)globalSettings.UserLatitude, (float)globalSettings.UserLongitude,
                    dtpDateLocal.Value.Date, lLocaltime, lDS, lTZ, ref lRA, ref lDec);

                gCurrRA = lRA;
                gCurrDec = lDec;

                gCalc.DecimalToHMS(lDec, ref h, ref m, ref s);
                // lHrs, lMins and lTimeAdjust are reused to receive the RA split; the seconds are
                // not shown.
                gCalc.DecimalToHMS(lRA, ref lHrs, ref lMins, ref lTimeAdjust);
                // The sign is taken from lDec itself and the degrees are printed without their
                // sign, so the text carries a single leading sign.
                txtRADec.Text = lHrs.ToString("00", CultureInfo.InvariantCulture) + ":" + lMins.ToString("00", CultureInfo.InvariantCulture) + " / " + (lDec < 0 ? "-" : "+") + Math.Abs(h).ToString("00", CultureInfo.InvariantCulture) + ":" + m.ToString("00", CultureInfo.InvariantCulture);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Converts local time to local sidereal time, then turns altitude/azimuth into RA/Dec for
        /// the given latitude. Of the three sidereal outputs, only lLstm is passed on; Gst and
        /// lLong are not used.
        /// </summary>
        private void calcRADecFromAltAz(double pAlt, double pAz, double pLatitude, double pLongitude, DateTime pDate, double pTm, int pDS, int pTZ, ref double pRA, ref double pDec)
        {
            try
            {
                int d = pDate.Day;
                int m = pDate.Month;
                int y = pDate.Year;
                double Gst = 0.0;
                double lLong = 0.0, lLstm = 0.0;

                lst.ConvertLocalTimeToLST(pDS, pTZ, pLongitude, d, m, y, pTm, ref Gst, ref lLong, ref lLstm);
                gcoord.AltAzToRaDec(pAlt, pAz, pLatitude, lLstm, ref pRA, ref pDec);


            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }
    }
}
