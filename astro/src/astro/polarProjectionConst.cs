/*
 * Draws a polar-projection grid of right ascension and declination for one constellation chart,
 * and converts between sky coordinates and bitmap pixels in both directions.
 * calcPolarConstGridParameters must run before either conversion, because it writes gridCentreRA,
 * gridCentreDec, PolarPixelsPerMin and PolarYorigin into the currConst that both of them read.
 * drawPolarRAandDecGrid calls it first. It then projects every grid node through
 * calcPolarXYfromRADec, draws declination rings as curves and RA spokes as straight lines, and
 * labels the chart edges. calcRAandDecFromPolarXY inverts the same projection, with the same drag
 * offsets. Each method catches any exception and passes its message to AwbMsg.MsgFatal instead of
 * rethrowing.
 */
using EvroRio;
using ObneFen;
using static astro.constDataItems;
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Linq;
using System.Globalization;
using System.Reflection;

namespace astro {
    public class polarProjectionConst {
        /// <summary>
        /// Supplies Deg2Rad, Rad2Deg and DecimalToHMS to the projection and labelling code below.
        /// </summary>
        readonly Calculatiions calc = new Calculatiions();

        #region "Draw polar coords"
        public void drawPolarRAandDecGrid(bool pDrawGridLines, double pZoomAmount, ref DrawGraphics pGraphics, int pBitmapVirtualWidth, int pBitmapVirtualHeight, ref currConst pCurrConst, int pEndOfDragOffsetX, int pEndOfDragOffsetY) {
            try {
                int columnCount;
                // Below, hrs is the declination ring step in degrees and degCoarse is the RA
                // column step in minutes of time; the defaults are 10° and 60 minutes.
                int hrs = 10, degCoarse = 60;
                int RAhr = 0, RAmin = 0;
                double RAsec = 0;
                int DecDeg = 0, DecMin = 0;
                double DecSec = 0;
                int x, y;

                //Calc Const Bmp orgin and Pixels per min
                calcPolarConstGridParameters(pBitmapVirtualWidth, pBitmapVirtualHeight, ref pCurrConst);

                //Grid intervals - Hr and Deg
                degCoarse = 60;
                // The zoom checks run in order, so the last one that matches wins: zoom 4 gives
                // 5°/30 min, and zoom 12 gives 1°/5 min.
                if (pZoomAmount > 2 && globalSettings.StarChartAutoIncreaseGridOnHighZoom) {
                    hrs = 5;
                    degCoarse = 30;
                }
                if (pZoomAmount > 6 && globalSettings.StarChartAutoIncreaseGridOnHighZoom) {
                    hrs = 2;
                    degCoarse = 15;
                }
                if (pZoomAmount > 10 && globalSettings.StarChartAutoIncreaseGridOnHighZoom) {
                    hrs = 1;
                    degCoarse = 5;
                }
                // Divides the RA span in hours by the step in hours. With startRA 22, endRA 2
                // across 0h and a 60-minute step, (24−22+2)/1 = 4 columns, which gives 5 nodes.
                if (pCurrConst.span0hrs) {
                    columnCount = Convert.ToInt32((24 - pCurrConst.startRA + pCurrConst.endRA) / (degCoarse / 60d));
                } else {
                    columnCount = Convert.ToInt32((pCurrConst.endRA - pCurrConst.startRA) / (degCoarse / 60d));
                }

                x = 0;
                y = 0;
                // Alpha 128 draws the lines half transparent over the chart.
                using (Pen pen = new Pen(Color.FromArgb(128, globalSettings.ColourChartGridRADecLines), 1)) {
                    using (Pen penAxis = new Pen(Color.FromArgb(128, globalSettings.ColourChartGridAxisLines), 1)) {
                        pGraphics.GraphicsObject.SmoothingMode = SmoothingMode.HighQuality;

                        Point[] points;
                        int idx;
                        double RA;
                        int D;
                        // Declination rings step by hrs degrees from startDec. The last step is
                        // clamped to endDec, so the endDec ring is always reached.
                        for (D = pCurrConst.startDec; D <= pCurrConst.endDec; D = (D < pCurrConst.endDec && D + hrs > pCurrConst.endDec) ? pCurrConst.endDec : D + hrs) { //Hr
                            // Holds one point per RA node including both ends, so each ring
                            // reaches from startRA to endRA.
                            points = new Point[columnCount + 1];
                            idx = 0;
                            RA = pCurrConst.startRA;
                            for (int i = 0, loopTo = columnCount; i <= loopTo; i++) {
                                calcPolarXYfromRADec(RA, D, ref x, ref y, pBitmapVirtualWidth, pBitmapVirtualHeight, pCurrConst, pEndOfDragOffsetX, pEndOfDragOffsetY);
                                // With grid lines off, a 10-pixel cross marks only the nodes on
                                // the chart border. The & and | operators here do not
                                // short-circuit, and the parentheses group the border tests.
                                if (!pDrawGridLines & (RA == pCurrConst.startRA | RA == pCurrConst.endRA | D == pCurrConst.startDec | D == pCurrConst.endDec)) {
                                    pGraphics.AwbDrawLine(x - 5, y, x + 5, y, globalSettings.ColourChartGridAxisLines);
                                    pGraphics.AwbDrawLine(x, y - 5, x, y + 5, globalSettings.ColourChartGridAxisLines);
                                }

                                // The RAhr and RAmin values filled here feed the top and bottom
                                // edge labels.
                                calc.DecimalToHMS(RA, ref RAhr, ref RAmin, ref RAsec); //Text to draw on screen
                                if (D == pCurrConst.startDec) { //Top of chart
                                    pGraphics.AwbPrintText(RAhr.ToString("00", CultureInfo.InvariantCulture) + ":" + RAmin.ToString("00", CultureInfo.InvariantCulture) + " hr", x - 5, y + 15, globalSettings.ColourChartGridAxisLines, globalSettings.FontChartGridAxisLabels);
                                }
                                if (D == pCurrConst.endDec) { //Bottom of chart
                                    pGraphics.AwbPrintText(RAhr.ToString("00", CultureInfo.InvariantCulture) + ":" + RAmin.ToString("00", CultureInfo.InvariantCulture) + " hr", x - 5, y - 25, globalSettings.ColourChartGridAxisLines, globalSettings.FontChartGridAxisLabels);
                                }
                                if (RA == pCurrConst.startRA) { //Left of chart
                                    pGraphics.AwbPrintText(D.ToString("+00;-00", CultureInfo.InvariantCulture) + globalConsts.gDeg, x + 10, y - 5, globalSettings.ColourChartGridAxisLines, globalSettings.FontChartGridAxisLabels);
                                }
                                if (RA == pCurrConst.endRA) { //Right of chart
                                    pGraphics.AwbPrintText(D.ToString("+00;-00", CultureInfo.InvariantCulture) + globalConsts.gDeg, x - 35, y, globalSettings.ColourChartGridAxisLines, globalSettings.FontChartGridAxisLabels);
                                }
                                // Above zoom 1 with grid lines on, every node is also tagged with
                                // its declination and an hour value in the fainter grid colour.
                                if (pZoomAmount > 1 & pDrawGridLines) {
                                    pGraphics.AWBCurrentX = x - 35;
                                    pGraphics.AWBCurrentY = y;
                                    calc.DecimalToHMS(RA, ref DecDeg, ref DecMin, ref DecSec);
                                    var printString = D.ToString("+00;-00", CultureInfo.InvariantCulture) + globalConsts.gDeg + " / " + DecDeg.ToString("00", CultureInfo.InvariantCulture) + ":" + DecMin.ToString("00", CultureInfo.InvariantCulture) + " hr";
                                    pGraphics.AwbPrintText(printString, pGraphics.AWBCurrentX, pGraphics.AWBCurrentY, Color.FromArgb(128, globalSettings.ColourChartGridRADecLines), globalSettings.FontChartGridRADecLabels);
                                }

                                points[idx] = new Point(x, y);
                                idx += 1;
                                // RA is recomputed from startRA on each step rather than
                                // accumulated. Wrapping at 24 lets a range across 0h run 23 → 0 →
                                // 1, so the exact comparisons with endRA above still match.
                                RA = pCurrConst.startRA + (i + 1) * degCoarse / 60d;
                                if (RA >= 24d)
                                    RA -= 24d;
                            }
                            // Only the startDec and endDec rings get the axis pen; interior rings
                            // are drawn only when grid lines are on. DrawCurve fits a spline
                            // through the sampled nodes, so the rings look round between columns.
                            if (D == pCurrConst.startDec | D == pCurrConst.endDec) {
                                pGraphics.GraphicsObject.DrawCurve(penAxis, points);     // Top and bottom or chart - solid line
                            }

                            if (pDrawGridLines) {
                                if (!(D == pCurrConst.startDec) & !(D == pCurrConst.endDec)) {
                                    pGraphics.GraphicsObject.DrawCurve(pen, points);
                                }
                            }
                        }

                        double RA_1;
                        Point pStart, pEnd;
                        RA_1 = pCurrConst.startRA;
                        // For a fixed RA the projected point is the pole plus r times a fixed
                        // direction, so each spoke is exactly straight. One line from the startDec
                        // node to the endDec node is therefore enough.
                        for (int i = 0, loopTo = columnCount; i <= loopTo; i++) {
                            calcPolarXYfromRADec(RA_1, pCurrConst.startDec, ref x, ref y, pBitmapVirtualWidth, pBitmapVirtualHeight, pCurrConst, pEndOfDragOffsetX, pEndOfDragOffsetY);
                            pStart = new Point(x, y);

                            //End
                            calcPolarXYfromRADec(RA_1, pCurrConst.endDec, ref x, ref y, pBitmapVirtualWidth, pBitmapVirtualHeight, pCurrConst, pEndOfDragOffsetX, pEndOfDragOffsetY);
                            pEnd = new Point(x, y);
                            if (RA_1 == pCurrConst.startRA | RA_1 == pCurrConst.endRA) {
                                pGraphics.AwbDrawLine(pStart.X, pStart.Y, pEnd.X, pEnd.Y, Color.FromArgb(128, globalSettings.ColourChartGridAxisLines));
                            }
                            if (pDrawGridLines) {
                                if (!(RA_1 == pCurrConst.startRA) & !(RA_1 == pCurrConst.endRA)) {
                                    pGraphics.AwbDrawLine(pStart.X, pStart.Y, pEnd.X, pEnd.Y, Color.FromArgb(128, globalSettings.ColourChartGridRADecLines));
                                }
                            }

                            // Uses the same stepping and 24-hour wrap as the ring loop, so the
                            // spokes meet the ring nodes.
                            RA_1 = pCurrConst.startRA + (i + 1) * degCoarse / 60d;
                            if (RA_1 >= 24d) {
                                RA_1 -= 24d;
                            }
                        }
                    }
                }
            } catch (Exception ex) {
                // If an exception occurs, rings or spokes drawn before it stay on the graphics.
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        //Calc XY
        public void calcPolarXYfromRADec(double pRA, double pDec, ref int pX, ref int py, int pVirtualBmpWidth, int pVirtualBmpHeight, currConst pCurrConst, int pEndOfDragOffsetX, int pEndOfDragOffsetY) {
            // Uses RA in hours and Dec in degrees. The pole sits at (width/2, PolarYorigin), and
            // the radius grows with angular distance from the pole, so PolarPixelsPerMin is pixels
            // per arcminute of declination. For example, Dec 60 at 0.5 px/arcmin gives r =
            // 30·60·0.5 = 900 px.
            try {
                // Converts hours to degrees, at 15° per hour.
                pRA *= 15;

                // Measures RA from the grid centre, so gridCentreRA lands on the vertical line
                // through width/2. A larger RA gives a negative deltaRA and moves left.
                var deltaRA = pCurrConst.gridCentreRA * 15 - pRA;

                double r;
                // r is negative in the south. Together with the flipped signs below, this keeps RA
                // rising to the left in both hemispheres.
                if (pCurrConst.gridCentreDec >= 0)
                    r = (90 - pDec) * pCurrConst.PolarPixelsPerMin * 60;
                else
                    r = (-90 - pDec) * pCurrConst.PolarPixelsPerMin * 60;   //Southern Hemisphere (-90)

                double pTmpCalc;
                pTmpCalc = Math.Sin(deltaRA * calc.Deg2Rad) * r;
                if (pCurrConst.gridCentreDec >= 0) {
                    pX = (int)Math.Round(pVirtualBmpWidth / 2d + pTmpCalc);
                    // The square root equals r·|cos deltaRA|, which puts points below the pole for
                    // the north and above it for the south. A node more than 90° of RA from the
                    // centre folds back to the same side rather than crossing the pole.
                    py = (int)Math.Round(pCurrConst.PolarYorigin + Math.Sqrt(r * r - pTmpCalc * pTmpCalc));
                } else {
                    pX = (int)Math.Round(pVirtualBmpWidth / 2d - pTmpCalc);
                    py = (int)Math.Round(pCurrConst.PolarYorigin - Math.Sqrt(r * r - pTmpCalc * pTmpCalc));
                }
                // Drag offsets are added last and shift the whole chart; the inverse method
                // removes them again.
                pX += pEndOfDragOffsetX;
                py += pEndOfDragOffsetY;
            } catch (Exception ex) {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        //Calc RA and Dec
        public void calcRAandDecFromPolarXY(int pX, int pY, ref double pRA, ref double pDec, currConst pCurrConst, int pBitmapVirtualWidth, int pBitmapVirtualHeight, int pEndOfDragOffsetX, int pEndOfDragOffsetY) {
            // Undoes calcPolarXYfromRADec. x is the negated horizontal offset from the pole, y the
            // vertical distance from it, and the distance divided by PolarPixelsPerMin·60 gives
            // degrees from the pole.
            try {
                double x, y;
                if (pCurrConst.gridCentreDec >= 0) {
                    x = pBitmapVirtualWidth / 2d - pX + pEndOfDragOffsetX;
                    // Both branches give pY − PolarYorigin − the drag Y offset, because
                    // |PolarYorigin| equals −PolarYorigin when it is negative.
                    if (pCurrConst.PolarYorigin < 0) {
                        y = Math.Abs(pCurrConst.PolarYorigin) + pY - pEndOfDragOffsetY;
                    } else {
                        y = pY - pCurrConst.PolarYorigin - pEndOfDragOffsetY;
                    }
                    pDec = Math.Sqrt(x * x + y * y);
                    pDec = 90d - pDec / (pCurrConst.PolarPixelsPerMin * 60d);
                    // Atan returns ±90°, so the result lies within 6 hours of gridCentreRA. For
                    // example, x = −100 and y = 100 give −45°, which is −3 h added to the centre.
                    pRA = Math.Atan(x / y);
                    pRA = pRA * calc.Rad2Deg / 15d;
                    pRA = pRA + pCurrConst.gridCentreRA;
                } //North
                else {
                    x = pBitmapVirtualWidth / 2d - pX + pEndOfDragOffsetX;
                    // In the south the pole lies below the chart, so y measures upward from it and
                    // Dec counts up from −90.
                    y = pCurrConst.PolarYorigin - pY + pEndOfDragOffsetY;
                    pDec = Math.Sqrt(x * x + y * y);
                    pDec = -90d + pDec / (pCurrConst.PolarPixelsPerMin * 60d);
                    pRA = Math.Atan(x / y);
                    pRA = pRA * calc.Rad2Deg / 15d;
                    pRA = pRA + pCurrConst.gridCentreRA;
                } //South


                //Correct for 0Hr divide on lefthnads side when dragging loop in negative direction
                if (pRA < 0)
                    pRA = 24 - Math.Abs(pRA);
                // Together with the negative case above, this keeps RA in [0, 24). For example, a
                // centre of 23 h plus 2.5 h gives 25.5, which becomes 1.5.
                if (pRA >= 24)
                    pRA = pRA - 24;
            } catch (Exception ex) {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        //Calc centre, RADecPerPix etc
        public void calcPolarConstGridParameters(int pBitmapVirtualWidth, int pBitmapVirtualHeight, ref currConst pCurrConst) {
            // Writes the four layout fields onto pCurrConst by ref, so later projection calls see
            // them.
            try {
                // Reserves 150 px of width, and below of height, for the RA and Dec labels.
                var chartW = pBitmapVirtualWidth - 150;

                //gridCentre
                if (pCurrConst.span0hrs) {
                    // Across 0h, startRA is shifted down by 24 to take the midpoint. For start 22
                    // and end 4: (4+2)/2+22 = 25, which wraps to 1.
                    pCurrConst.gridCentreRA = ((pCurrConst.endRA - (pCurrConst.startRA - 24)) / 2d) + pCurrConst.startRA;

                    //now correct for displayed graphics for 24hrs+
                    if (pCurrConst.gridCentreRA > 24)
                        pCurrConst.gridCentreRA = pCurrConst.gridCentreRA - 24d;
                } else {
                    pCurrConst.gridCentreRA = ((pCurrConst.endRA - pCurrConst.startRA) / 2d) + pCurrConst.startRA;
                }
                // The sign of this midpoint chooses the hemisphere branch in both conversion
                // methods.
                pCurrConst.gridCentreDec = (pCurrConst.endDec - pCurrConst.startDec) / 2d + pCurrConst.startDec;

                //PolarPixelsPerMin
                chartW = pBitmapVirtualWidth - 150;

                // Gives the pixels per arcminute of declination at which the Dec span fills the
                // usable height.
                var chartH = (pBitmapVirtualHeight - 150) / (double)((pCurrConst.endDec - pCurrConst.startDec) * 60);   //-150px to allow RA&Dec text to be printed
                double pixelsPerMin;
                int noRAhours;
                if (pCurrConst.span0hrs) {
                    pixelsPerMin = chartW / ((24d - pCurrConst.startRA + pCurrConst.endRA) * 60d);
                    noRAhours = (int)Math.Round(24d - pCurrConst.startRA + pCurrConst.endRA);
                } else {
                    pixelsPerMin = chartW / ((pCurrConst.endRA - pCurrConst.startRA) * 60d);
                    noRAhours = pCurrConst.endRA - pCurrConst.startRA;
                }
                //Hack to ensure loop covers 0hr divide
                if (noRAhours > 6)
                    pixelsPerMin = pixelsPerMin * 1.5d;
                //Hack to centre OCT
                if (pCurrConst.code == "OCT")
                    pixelsPerMin = pixelsPerMin * 3d;

                // One minute of RA time is 15 arcminutes, so dividing by 15 matches units before
                // Min takes the tighter fit. For example, width 1350 and 4 h give 1200/240/15 ≈
                // 0.333; height 750 and 20° give 600/1200 = 0.5; the result is 0.333.
                pCurrConst.PolarPixelsPerMin = Math.Min(pixelsPerMin / 15d, chartH);   //Using Min ensures conat fits on screen
                // This is the pole's distance in pixels from mid-height, placed above it for the
                // north and below it for the south. For example, centreDec 50 at 0.333 px/arcmin
                // gives 800, and with height 750 the origin becomes 375 − 800 = −425, off the
                // bitmap.
                pCurrConst.PolarYorigin = (int)Math.Round((90 - Math.Abs(pCurrConst.gridCentreDec)) * 60 * pCurrConst.PolarPixelsPerMin);
                if (pCurrConst.gridCentreDec < 0) //South
                    pCurrConst.PolarYorigin = (int)Math.Round(pBitmapVirtualHeight / 2d + pCurrConst.PolarYorigin);
                else //North
                    pCurrConst.PolarYorigin = (int)Math.Round(pBitmapVirtualHeight / 2d - pCurrConst.PolarYorigin);
            } catch (Exception ex) {
                // Fields assigned before a failure keep their new values.
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }
        #endregion

    }
}
