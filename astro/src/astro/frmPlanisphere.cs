/*
 * Renders the planisphere sky chart for the date, time and place in the form's pickers, and
 * handles resizing and the start of a mouse drag. drawChart is the entry point: it clears
 * gChartObjects, then calls the layer methods in a fixed order, so later layers paint over earlier
 * ones on the shared gGraphics surface. Each layer converts RA/Dec to altitude and azimuth with
 * radec.RADecToAltAz and maps that to bitmap X/Y with calcPlanesphereXYfromAltAZ. Most layers draw
 * only points above the horizon. The catalogue layers here also append an entry to gChartObjects
 * holding the catalogue type, row index and position. The resize handler rebuilds the drawing
 * bitmap at three times the picture box size.
 */
using AWBDALLib;
using EvroRio;
using AWBLibCometsMP;
using AWBMoonLib;
using AWBPlanetsLib;
using AWBPlanetsVSOP87Lib;
using AWBSunLib;
using System;
using System.Reflection;
using System.Windows.Forms;
namespace astro
{
    public partial class frmPlanisphere : global::System.Windows.Forms.Form
    {
        /// <summary>
        /// Plots each loaded bright quasar whose magnitude is at or below
        /// globalSettings.DSOQuasarsToMag and whose altitude is above zero. An exception ends the
        /// whole loop and is reported through AwbMsg.MsgFatal, including a mag string that
        /// Convert.ToSingle can't parse.
        /// </summary>
        private void drawQuasars()
        {
            try
            {
                int I;
                double RADbl;
                double DecDbl;
                AWBDALLib.ChartObjectsDataSets.AllChartObjects chartObject = default;
                // Read once before the loop, so every quasar is placed for the same instant and
                // observer position.
                var currDateTimeLatLong = GetDateTimeLocation.GetCurrentDateTimeLatLong(dtpDateLocal.Value, dtpTimeLocal.Value);
                int loopTo = ChartObjectsDataSets.brightQuasarsNbrLoaded;
                // Rows are read from index 1 up to and including the loaded count, so index 0 is
                // never read here.
                for (I = 1; I <= loopTo; I++)
                {
                    // The magnitude is held as text and parsed with the invariant culture, so a
                    // value such as "16.2" reads the same in every locale.
                    if (Convert.ToSingle(ChartObjectsDataSets.brightQuasars[I].mag, System.Globalization.CultureInfo.InvariantCulture) <= globalSettings.DSOQuasarsToMag)
                    {
                        RADbl = ChartObjectsDataSets.brightQuasars[I].RA;
                        DecDbl = ChartObjectsDataSets.brightQuasars[I].Dec;
                        var result = radec.RADecToAltAz(RADbl, DecDbl, currDateTimeLatLong.longitudeDegrees, currDateTimeLatLong.latitudeRads, currDateTimeLatLong.localDay, currDateTimeLatLong.localMonth, currDateTimeLatLong.localYear, currDateTimeLatLong.localTime, currDateTimeLatLong.daylightSaving, currDateTimeLatLong.timeZoneHrs);
                        // The position is computed before the horizon test, so objects below the
                        // horizon still cost a conversion but are never drawn.
                        var xYpos = calcPlanesphereXYfromAltAZ(result.Alt, result.Az);
                        int X = xYpos.Item1;
                        int Y = xYpos.Item2;
                        // The test is strictly greater than zero, so an object lying exactly on
                        // the horizon is skipped.
                        if (result.Alt > 0.0d)
                        {
                            // The parsed magnitude is passed as the first size value and NO_MAG as
                            // the second. Whether size and magnitude are shown follows
                            // chkDisplaySizeMagDSO.
                            gdco.DrawDSO(ObneFen.DrawConstObject.DSOCatalogue.QSO, "QSR", chkDisplaySizeMagDSO.Checked, X, Y, Convert.ToSingle(ChartObjectsDataSets.brightQuasars[I].mag, System.Globalization.CultureInfo.InvariantCulture), ObneFen.DrawConstObject.NO_MAG, "");
                            chartObject = currentDSOobject.setValues(ChartObjectsDataSets.CatalogueType.QSO, I, X, Y);
                            gChartObjects.Add(chartObject);
                            // The label starts 10 pixels right of and 10 pixels above the symbol,
                            // so a symbol at (200, 150) gets its text at (210, 140).
                            gGraphics.AWBCurrentX = chartObject.Xpos + 10;
                            gGraphics.AWBCurrentY = chartObject.YPos - 10;
                            // The label appends the mag string as stored rather than the parsed
                            // float, so its formatting follows the data.
                            gGraphics.AwbPrintText("Qsr " + ChartObjectsDataSets.brightQuasars[I].ObjectName + " m" + ChartObjectsDataSets.brightQuasars[I].mag, gGraphics.AWBCurrentX, gGraphics.AWBCurrentY, globalSettings.ColourChartObjectText, globalSettings.FontChartConstellationObject);
                        }
                    }
                }
            }
            catch (Exception exc)
            {
                // The exception is caught here with the method name rather than passed back to
                // drawChart.
                AwbMsg.MsgFatal(exc.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Draws the Milky Way as up to two closed bands, the outer region first and the inner
        /// region over it. Each band is bounded by a top edge (the A arrays) and a bottom edge (the
        /// B arrays). milyWayDrawingUtils fills each edge with projected points and returns a point
        /// count through ref parameters. The same helpers then prepare both edges, and
        /// combineAndJoinTopAndBottomLines merges them into one polygon. The region switches in
        /// globalSettings decide which bands are computed at all.
        /// </summary>
        private void drawMilkyWay()
        {
            var mwr = new milyWayDrawingUtils();

            /* milkyWayTopLine
            * 
            * Convert the Array of MilkyWayTopLine into AltAz positions
            * according to Current Date Time and Latitude Longitude position.
            * 
            */

            var milkyWayTopLineInnerRegionXYposA = new ChartObjectsDataSets.MilkyWayPointsType[ChartObjectsDataSets.totalMilkyWayInnerTopLoaded];
            // The bottom-edge array is sized from the top-line total, the same as its partner; the
            // outer pair below follows the same pattern.
            var milkyWayTopLineInnerRegionXYposB = new ChartObjectsDataSets.MilkyWayPointsType[ChartObjectsDataSets.totalMilkyWayInnerTopLoaded];
            // The counts stay 0 when a region is switched off, which on its own makes the later
            // draw test for that region fail.
            int milkyWayTopLineInnerRegionXYposANbrCoords = 0;
            int milkyWayTopLineInnerRegionXYposBNbrCoords = 0;
            var milkyWayTopLineOuterRegionXYposA = new ChartObjectsDataSets.MilkyWayPointsType[ChartObjectsDataSets.totalMilkyWayOuterTopLoaded];
            var milkyWayTopLineOuterRegionXYposB = new ChartObjectsDataSets.MilkyWayPointsType[ChartObjectsDataSets.totalMilkyWayOuterTopLoaded];
            int milkyWayTopLineOuterRegionXYposANbrCoords = 0;
            int milkyWayTopLineOuterRegionXYposBNbrCoords = 0;

            try
            {

                /* MILKY WAY OUTER REGION */
                if (globalSettings.MilkyWayShowOuterRegion)
                {
                    // Both edges use the same date, time, rotation, radius and centre, so they
                    // line up on the current view. The ref count receives how many points were
                    // written.
                    mwr.getMilkyWayRegionLinePoints(ref milkyWayTopLineOuterRegionXYposA, ref milkyWayTopLineOuterRegionXYposANbrCoords, milyWayDrawingUtils.pointsType.OuterTopLine, dtpDateLocal.Value, dtpTimeLocal.Value, gRotationDegrees, gPlanesphereRadius, gPlanesphereCp.X, gPlanesphereCp.Y);
                    mwr.getMilkyWayRegionLinePoints(ref milkyWayTopLineOuterRegionXYposB, ref milkyWayTopLineOuterRegionXYposBNbrCoords, milyWayDrawingUtils.pointsType.OuterBottomLine, dtpDateLocal.Value, dtpTimeLocal.Value, gRotationDegrees, gPlanesphereRadius, gPlanesphereCp.X, gPlanesphereCp.Y);
                }
                // An edge wholly below the horizon (a galactic pole near the zenith) leaves no ends
                // to join: the band lies along the horizon and is not drawn.
                if (globalSettings.MilkyWayShowOuterRegion && milkyWayTopLineOuterRegionXYposANbrCoords > 1 && milkyWayTopLineOuterRegionXYposBNbrCoords > 1)
                {

                    // Both edges pass through the same trimming and reordering helpers, so the
                    // ends joined next are prepared alike.
                    mwr.removeMultipleLeadingAndTrailingAltZero(ref milkyWayTopLineOuterRegionXYposA, ref milkyWayTopLineOuterRegionXYposANbrCoords);
                    mwr.removeMultipleLeadingAndTrailingAltZero(ref milkyWayTopLineOuterRegionXYposB, ref milkyWayTopLineOuterRegionXYposBNbrCoords);

                    mwr.reorder(ref milkyWayTopLineOuterRegionXYposA, ref milkyWayTopLineOuterRegionXYposANbrCoords, gPlanesphereRadius);
                    mwr.reorder(ref milkyWayTopLineOuterRegionXYposB, ref milkyWayTopLineOuterRegionXYposBNbrCoords, gPlanesphereRadius);

                    // The joined point array feeds either drawing style below: an outline with pen
                    // width 2, or a fill with width 1.
                    var point = mwr.combineAndJoinTopAndBottomLines(milkyWayTopLineOuterRegionXYposA, milkyWayTopLineOuterRegionXYposANbrCoords, milkyWayTopLineOuterRegionXYposB, milkyWayTopLineOuterRegionXYposBNbrCoords, gRotationDegrees, gPlanesphereRadius, gPlanesphereCp.X, gPlanesphereCp.Y);
                    if (globalSettings.MilkyWayDrawAsLine)
                        gGraphics.AwbDrawPolygon(point, globalSettings.MilkyWayOuterRegionColour, 2);
                    else
                        gGraphics.AwbFillPolygon(point, globalSettings.MilkyWayOuterRegionColour, 1);

                }



                /* MILKY WAY INNER REGION */
                if (globalSettings.MilkyWayShowInnerRegion)
                {
                    // These points are computed only after the outer band has been drawn, so the
                    // inner band is painted on top of it.
                    mwr.getMilkyWayRegionLinePoints(ref milkyWayTopLineInnerRegionXYposA, ref milkyWayTopLineInnerRegionXYposANbrCoords, milyWayDrawingUtils.pointsType.InnerTopLine, dtpDateLocal.Value, dtpTimeLocal.Value, gRotationDegrees, gPlanesphereRadius, gPlanesphereCp.X, gPlanesphereCp.Y);
                    mwr.getMilkyWayRegionLinePoints(ref milkyWayTopLineInnerRegionXYposB, ref milkyWayTopLineInnerRegionXYposBNbrCoords, milyWayDrawingUtils.pointsType.InnerBottomLine, dtpDateLocal.Value, dtpTimeLocal.Value, gRotationDegrees, gPlanesphereRadius, gPlanesphereCp.X, gPlanesphereCp.Y);
                }
                // An edge wholly below the horizon (a galactic pole near the zenith) leaves no ends
                // to join: the band lies along the horizon and is not drawn.
                if (globalSettings.MilkyWayShowInnerRegion && milkyWayTopLineInnerRegionXYposANbrCoords > 1 && milkyWayTopLineInnerRegionXYposBNbrCoords > 1)
                {

                    // The inner edges are prepared in the same order as the outer ones: trim
                    // first, then reorder, then join.
                    mwr.removeMultipleLeadingAndTrailingAltZero(ref milkyWayTopLineInnerRegionXYposA, ref milkyWayTopLineInnerRegionXYposANbrCoords);
                    mwr.removeMultipleLeadingAndTrailingAltZero(ref milkyWayTopLineInnerRegionXYposB, ref milkyWayTopLineInnerRegionXYposBNbrCoords);

                    mwr.reorder(ref milkyWayTopLineInnerRegionXYposA, ref milkyWayTopLineInnerRegionXYposANbrCoords, gPlanesphereRadius);
                    mwr.reorder(ref milkyWayTopLineInnerRegionXYposB, ref milkyWayTopLineInnerRegionXYposBNbrCoords, gPlanesphereRadius);

                    // The join is the same as for the outer band, but the result is drawn with the
                    // inner region colour.
                    var point = mwr.combineAndJoinTopAndBottomLines(milkyWayTopLineInnerRegionXYposA, milkyWayTopLineInnerRegionXYposANbrCoords, milkyWayTopLineInnerRegionXYposB, milkyWayTopLineInnerRegionXYposBNbrCoords, gRotationDegrees, gPlanesphereRadius, gPlanesphereCp.X, gPlanesphereCp.Y);
                    if (globalSettings.MilkyWayDrawAsLine)
                        gGraphics.AwbDrawPolygon(point, globalSettings.MilkyWayInnerRegionColour, 2);
                    else
                        gGraphics.AwbFillPolygon(point, globalSettings.MilkyWayInnerRegionColour, 1);

                }





            }
            catch (Exception exc)
            {
                // A failure in either band abandons the rest of the Milky Way for this draw.
                AwbMsg.MsgFatal(exc.Message, MethodBase.GetCurrentMethod().Name);
            }
        }


        /// <summary>
        /// Plots every loaded meteor shower radiant that is above the horizon, labelled with its
        /// name and date of maximum. Unlike the other catalogue layers in this file, it applies no
        /// magnitude filter.
        /// </summary>
        private void drawMeteorShowerRadiants()
        {
            try
            {
                // Reloads the radiants into ChartObjectsDataSets on every draw, before
                // meteorShowersNbrLoaded is read for the loop bound.
                dal.getAllMeteorShowerRadiantsAsChartData(false);
                int I;
                double RADbl, DecDbl;
                var chartObject = default(AWBDALLib.ChartObjectsDataSets.AllChartObjects);
                var currDateTimeLatLong = GetDateTimeLocation.GetCurrentDateTimeLatLong(dtpDateLocal.Value, dtpTimeLocal.Value);
                int loopTo = ChartObjectsDataSets.meteorShowersNbrLoaded;
                for (I = 1; I <= loopTo; I++)
                {
                    RADbl = ChartObjectsDataSets.meteorShoweres[I].RA;
                    DecDbl = ChartObjectsDataSets.meteorShoweres[I].Dec;
                    var result = radec.RADecToAltAz(RADbl, DecDbl, currDateTimeLatLong.longitudeDegrees, currDateTimeLatLong.latitudeRads, currDateTimeLatLong.localDay, currDateTimeLatLong.localMonth, currDateTimeLatLong.localYear, currDateTimeLatLong.localTime, currDateTimeLatLong.daylightSaving, currDateTimeLatLong.timeZoneHrs);
                    var xYpos = calcPlanesphereXYfromAltAZ(result.Alt, result.Az);
                    int X = xYpos.Item1;
                    int Y = xYpos.Item2;
                    if (result.Alt > 0.0d)
                    {
                        // A radiant has no magnitude, so NO_MAG is passed for the size values, and
                        // the size and magnitude option is off.
                        gdco.DrawDSO(ObneFen.DrawConstObject.DSOCatalogue.MTS, "MTS", false, X, Y, ObneFen.DrawConstObject.NO_MAG, ObneFen.DrawConstObject.NO_MAG, "");
                        // Registered as MeteorShower with its row index, so the chart entry points
                        // back into meteoreShoweres' row I.
                        chartObject = currentDSOobject.setValues(ChartObjectsDataSets.CatalogueType.MeteorShower, I, X, Y);
                        gChartObjects.Add(chartObject);
                        gGraphics.AWBCurrentX = chartObject.Xpos + 10;
                        gGraphics.AWBCurrentY = chartObject.YPos - 10;
                        // The label joins the name and the date of maximum with a single space.
                        gGraphics.AwbPrintText(ChartObjectsDataSets.meteorShoweres[I].name+" "+ChartObjectsDataSets.meteorShoweres[I].dateOfMax, gGraphics.AWBCurrentX, gGraphics.AWBCurrentY, globalSettings.ColourChartObjectText, globalSettings.FontChartConstellationObject);
                    }
                }
            }
            catch (Exception exc)
            {
                AwbMsg.MsgFatal(exc.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Plots G2V stars whose magnitude is within globalSettings.StarsG2StarMagLimit and which
        /// are above the horizon. Each one is labelled with its magnitude.
        /// </summary>
        private void drawG2Vstars()
        {
            try
            {
                double RADbl;
                double DecDbl;
                AWBDALLib.ChartObjectsDataSets.AllChartObjects chartObject = default;
                var currDateTimeLatLong = GetDateTimeLocation.GetCurrentDateTimeLatLong(dtpDateLocal.Value, dtpTimeLocal.Value);
                // The limit is an int compared with a double magnitude. With a limit of 7, a star
                // of 7.0 is drawn and one of 7.1 is not.
                int magLimit = globalSettings.StarsG2StarMagLimit;
                int loopTo = ChartObjectsDataSets.G2VStarsTotal;
                for (int I = 1; I <= loopTo; I++)
                {
                    if (ChartObjectsDataSets.G2VStars[I].Mag <= magLimit)
                    {
                        RADbl = ChartObjectsDataSets.G2VStars[I].RA;
                        DecDbl = ChartObjectsDataSets.G2VStars[I].Dec;
                        var result = radec.RADecToAltAz(RADbl, DecDbl, currDateTimeLatLong.longitudeDegrees, currDateTimeLatLong.latitudeRads, currDateTimeLatLong.localDay, currDateTimeLatLong.localMonth, currDateTimeLatLong.localYear, currDateTimeLatLong.localTime, currDateTimeLatLong.daylightSaving, currDateTimeLatLong.timeZoneHrs);
                        var xYpos = calcPlanesphereXYfromAltAZ(result.Alt, result.Az);
                        int X = xYpos.Item1;
                        int Y = xYpos.Item2;
                        if (result.Alt > 0.0d)
                        {
                            // The magnitude is rounded to an int for the symbol size. Math.Round
                            // sends halves to the even neighbour, so 6.5 gives 6 and 7.5 gives 8.
                            gdco.DrawDSO(ObneFen.DrawConstObject.DSOCatalogue.G2V, "G2V", false, X, Y, (int)Math.Round(ChartObjectsDataSets.G2VStars[I].Mag), ObneFen.DrawConstObject.NO_MAG, "");
                            chartObject = currentDSOobject.setValues(ChartObjectsDataSets.CatalogueType.G2V, I, X, Y);
                            gChartObjects.Add(chartObject);
                            gGraphics.AWBCurrentX = chartObject.Xpos + 10;
                            gGraphics.AWBCurrentY = chartObject.YPos - 10;
                            // The magnitude text uses the invariant culture, so its decimal point
                            // does not change with the user's locale.
                            gGraphics.AwbPrintText("G2V Mag " + ChartObjectsDataSets.G2VStars[I].Mag.ToString(System.Globalization.CultureInfo.InvariantCulture), gGraphics.AWBCurrentX, gGraphics.AWBCurrentY, globalSettings.ColourChartObjectText, globalSettings.FontChartConstellationObject);
                        }
                    }
                }
            }
            catch (Exception exc)
            {
                AwbMsg.MsgFatal(exc.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Plots stars from starsMag9 down to the magnitude typed in txtDisplayStarsToMag. When
        /// star display is on, all such stars are drawn. When only the align option is on, just the
        /// stars flagged for alignment are drawn. Name labels follow a second magnitude limit, and
        /// alignment stars get their own label.
        /// </summary>
        private void drawStars()
        {
            double RAradians = 0.0d;
            double decInRadians = 0.0d;
            try
            {
                double magLimit;
                var chartObject = default(AWBDALLib.ChartObjectsDataSets.AllChartObjects);
                var currDateTimeLatLong = GetDateTimeLocation.GetCurrentDateTimeLatLong(dtpDateLocal.Value, dtpTimeLocal.Value);

                // using magnitude limit and amount expected then will draw all
                magLimit = Convert.ToSingle(txtDisplayStarsToMag.Text, System.Globalization.CultureInfo.InvariantCulture);

                int loopTo = ChartObjectsDataSets.starsMag9.TotalStars;
                for (int I = 1; I <= loopTo; I++)
                {
                    // With a limit of 6, a star of 6.4 passes this test and one of 6.6 does not.
                    if (ChartObjectsDataSets.starsMag9.pos[I].MagVisual <= magLimit + 0.5d) // +0.5 because has been observed that app not plotting all stars specified to draw
                    {
                        RAradians = ChartObjectsDataSets.starsMag9.pos[I].RA;
                        decInRadians = ChartObjectsDataSets.starsMag9.pos[I].Dec;
                        var result = radec.RADecToAltAz(RAradians, decInRadians, currDateTimeLatLong.longitudeDegrees, currDateTimeLatLong.latitudeRads, currDateTimeLatLong.localDay, currDateTimeLatLong.localMonth, currDateTimeLatLong.localYear, currDateTimeLatLong.localTime, currDateTimeLatLong.daylightSaving, currDateTimeLatLong.timeZoneHrs);
                        var xYpos = calcPlanesphereXYfromAltAZ(result.Alt, result.Az);
                        int X = xYpos.Item1;
                        int Y = xYpos.Item2;
                        // & binds tighter than |, so this reads: above the horizon, and either
                        // stars are on, or stars are off while the align option is on and the
                        // star's flag is "Y". Unlike && and ||, the | and & operators evaluate
                        // both sides.
                        if (result.Alt > 0.0d && chkDisplayStars.Checked | !chkDisplayStars.Checked & chkDisplaySkyscanAlign.Checked & ChartObjectsDataSets.starsMag9.pos[I].skyscanAlignYN == "Y")
                        {
                            // The visual magnitude is rounded half to even, so 4.5 draws as size 4
                            // and 5.5 as size 6. An empty spectral type is passed when the
                            // spectral-colour setting is off.
                            if (globalSettings.StarsDrawUsingSpectralColour)
                                gdco.DrawStar((int)Math.Round(ChartObjectsDataSets.starsMag9.pos[I].MagVisual), X, Y, ChartObjectsDataSets.starsMag9.pos[I].SpectralType);
                            else
                                gdco.DrawStar((int)Math.Round(ChartObjectsDataSets.starsMag9.pos[I].MagVisual), X, Y, "");

                            // Every drawn star gets a chart entry with its starsMag9 index,
                            // whether it was drawn for alignment only or not.
                            chartObject = currentDSOobject.setValues(ChartObjectsDataSets.CatalogueType.Star, I, X, Y);
                            gChartObjects.Add(chartObject);
                            // The name limit is parsed from its own text box for every drawn star.
                            // Names that UtlIsNumber accepts as numbers get no label.
                            if (chkDisplayStarNames.Checked & ChartObjectsDataSets.starsMag9.pos[I].MagVisual <= Convert.ToSingle(txtDisplayStarNamesToMag.Text, System.Globalization.CultureInfo.InvariantCulture) & !FieldValidation.UtlIsNumber(ChartObjectsDataSets.starsMag9.pos[I].Name))
                            {
                                gGraphics.AWBCurrentX = chartObject.Xpos + 10;
                                gGraphics.AWBCurrentY = chartObject.YPos - 10;
                                gGraphics.AwbPrintText(ChartObjectsDataSets.starsMag9.pos[I].Name, gGraphics.AWBCurrentX, gGraphics.AWBCurrentY, globalSettings.ColourChartObjectText, globalSettings.FontChartConstellationObject);
                            }
                            // The alignment label uses the same offset as the name label, so when
                            // both apply the two texts print at the same spot.
                            if (chkDisplaySkyscanAlign.Checked & ChartObjectsDataSets.starsMag9.pos[I].skyscanAlignYN == "Y")
                            {
                                gGraphics.AWBCurrentX = chartObject.Xpos + 10;
                                gGraphics.AWBCurrentY = chartObject.YPos - 10;
                                gGraphics.AwbPrintText(ChartObjectsDataSets.starsMag9.pos[I].Name + " ALIGN", gGraphics.AWBCurrentX, gGraphics.AWBCurrentY, globalSettings.ColourChartObjectText, globalSettings.FontChartConstellationObject);
                            }
                        }
                    }
                }
            }
            catch (Exception exc)
            {
                AwbMsg.MsgFatal(exc.Message, MethodBase.GetCurrentMethod().Name);
            }
        }





        /// <summary>
        /// Redraws the whole chart. Layers are drawn in the order below, and each later layer
        /// paints over earlier ones. The planisphere circle, horizon and Milky Way go at the
        /// bottom, followed by constellation shapes, grids, stars and other catalogue objects,
        /// lines and poles, then the Sun and Moon, the CCD field of view, and finally the telescope
        /// marker. The finally block sets the cursor back on every exit, including the early
        /// returns that come before the cursor is changed.
        /// </summary>
        private void drawChart()
        {
            try
            {

                // exit if refresh chart has been set to defer
                if (gLoading | gDeferChartDraw)
                    return;
                // An empty date text leaves no date to place the sky for, so nothing is drawn.
                if (dtpDateLocal.Text.Length == 0)
                    return;

                // Both bounds are inclusive, so a year equal to MINDATE or MAXDATE is accepted.
                if (dtpDateLocal.Value.Year < globalConsts.MINDATE | dtpDateLocal.Value.Year > globalConsts.MAXDATE)
                {
                    AwbMsg.MsgOK("Date must be between years " + globalConsts.MINDATE.ToString(System.Globalization.CultureInfo.InvariantCulture) + " and " + globalConsts.MAXDATE.ToString(System.Globalization.CultureInfo.InvariantCulture), "");
                    return;
                }

                // reset the current chart objects
                gChartObjects.Clear();
                // This is set back by UtlChangeCursor(1) at the end of the try and again in
                // finally.
                FieldValidation.UtlChangeCursor(0);
                if (chkDisplayObjectImage.Checked)
                    gbObjectImage.Visible = true;
                else
                    gbObjectImage.Visible = false;
                if (chkDisplayMoonPresence.Checked)
                    gbMoonPresence.Visible = true;
                else
                    gbMoonPresence.Visible = false;
                if (chkDisplayASCOMScopeStatus.Checked)
                    UCASCOMSummary.Visible = true;
                else
                    UCASCOMSummary.Visible = false;
                // The circle is drawn first so that every layer after it sits on top.
                drawPlanesphereCircle();
                if (_chkDisplayHorizon.Checked)
                    DrawUserDefinedHorizon();
                if (chkDisplayMilkyWay.Checked)
                    drawMilkyWay();
                drawPlanesphereConstellationShapes();
                drawAxis();
                if (chkDisplayAltAzLines.Checked)
                    drawAltAzGrid();
                if (chkDisplayRADecGrid.Checked)
                    drawRADecGrid();
                drawPlanesphereConstellationObjects();
                // drawStars also runs when only the alignment option is on; in that case it draws
                // just the alignment stars.
                if (chkDisplayStars.Checked | chkDisplaySkyscanAlign.Checked)
                    drawStars();
                if (chkDisplayG2Vstars.Checked)
                    drawG2Vstars();
                if (chkDisplayBrightQuasars.Checked)
                    drawQuasars();
                if (chkDisplayMeteorShowers.Checked)
                    drawMeteorShowerRadiants();
                if (chkDisplayEcliptic.Checked)
                    drawEcliptic();
                if (_chkDisplayCelestialPoles.Checked)
                    drawCelestialPoles();
                if (chkDisplayCelestialEquator.Checked)
                    drawCelestialEquator();
                if (chkDisplaySun.Checked)
                    drawSun();
                if (chkDisplayMoon.Checked)
                    drawMoon();
                if (gDisplayCCDFOV)
                    drawCCDFOV();
                // getScopeXYposition checks the connection again. If the scope has gone, it leaves
                // X and Y unchanged, so the last known position is drawn again.
                if (globalSettings.ASCOMShowMountPosition & ASCOMscopeCtl.isConnected())
                {
                    int X = gLastScopePos.X;
                    int Y = gLastScopePos.Y;
                    getScopeXYposition(ref X, ref Y);
                    gLastScopePos.X = X;
                    gLastScopePos.Y = Y;
                    ASCOMscopeCtl.drawScopePosition(gGraphics, gLastScopePos.X, gLastScopePos.Y, globalSettings.ASCOMmountDisplayType, globalSettings.ASCOMmountDisplaySize, globalSettings.ASCOMmountDisplayLineSize, globalSettings.ASCOMmountDisplayColour);
                }
                // Pushes the finished drawing to the screen once, after all layers are done.
                picPlanisphere.Refresh();

                // set current catalogue type to none
                currentDSOobject.chartCatalogueType = ChartObjectsDataSets.CatalogueType.None;
                FieldValidation.UtlChangeCursor(1);
                return;
            }

            catch (Exception exc)
            {
                AwbMsg.MsgFatal(exc.Message, MethodBase.GetCurrentMethod().Name);
            }
            finally
            {
                FieldValidation.UtlChangeCursor(1);
            }
        }

        /// <summary>
        /// Reads the mount's current position through ASCOMscopeCtl and shows it in
        /// lblScopePosition and the ASCOM summary. The matching chart X/Y is returned through the
        /// ref parameters. If the mount isn't connected, or the connection check throws, only the
        /// label changes, and pX and pY keep the values passed in.
        /// </summary>
        private void getScopeXYposition(ref int pX, ref int pY)
        {
            try
            {
                try
                {
                    if (!ASCOMscopeCtl.isConnected())
                    {
                        lblScopePosition.Text = "Scope: No connection";
                        return;
                    }
                }
                catch (Exception)
                {
                    lblScopePosition.Text = "Scope: No connection";
                    return;
                }

                var currDateTimeLatLong = GetDateTimeLocation.GetCurrentDateTimeLatLong(dtpDateLocal.Value, dtpTimeLocal.Value);

                // get from Scope
                string scopePosString = "";
                var scopePos = ASCOMscopeCtl.getPositionFromASCOM();
                // The label shows the mount's own RA, Dec, Alt and Az strings exactly as reported.
                scopePosString = "RA " + scopePos.RAStr + " Dec " + scopePos.DecStr;
                scopePosString = scopePosString + "  Alt " + scopePos.AltStr + " Az " + scopePos.AzStr;

                lblScopePosition.Text = "Scope " + scopePosString;

                // convert to x,y position
                var result = radec.RADecToAltAz(scopePos.RADbl, scopePos.DecDbl, currDateTimeLatLong.longitudeDegrees, currDateTimeLatLong.latitudeRads, currDateTimeLatLong.localDay, currDateTimeLatLong.localMonth, currDateTimeLatLong.localYear, currDateTimeLatLong.localTime, currDateTimeLatLong.daylightSaving, currDateTimeLatLong.timeZoneHrs);
                var xYpos = calcPlanesphereXYfromAltAZ(result.Alt, result.Az);
                // No horizon test is made here, so the marker position is returned whatever its
                // altitude.
                pX = xYpos.Item1;
                pY = xYpos.Item2;

                // show scope position in display
                // display result in the scope status
                UCASCOMSummary.showASCOMSummary(scopePos.RAStr, scopePos.DecStr, scopePos.AltStr, scopePos.AzStr, scopePos.AtHome, scopePos.Parked, scopePos.Tracking, scopePos.Slewing);
            }
            catch (Exception exc)
            {
                AwbMsg.MsgFatal(exc.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Draws the celestial equator as dots. Points at declination 0 are stepped around the RA
        /// circle, and each point above the horizon gets a dot in the configured colour and size.
        /// </summary>
        private void drawCelestialEquator()
        {
            try
            {
                double RAradians;
                double decInRadians;
                var currDateTimeLatLong = GetDateTimeLocation.GetCurrentDateTimeLatLong(dtpDateLocal.Value, dtpTimeLocal.Value);
                // for RA as hour angle 0 - 23.9
                for (RAradians = 0.0d; RAradians <= 23.9d; RAradians += 0.1d)
                {
                    // Declination is zero for every point, which places them all on the equator.
                    // Stepping from 0 to 23.9 by 0.1 gives about 240 points.
                    decInRadians = 0.0d;
                    var result = radec.RADecToAltAz(RAradians, decInRadians, currDateTimeLatLong.longitudeDegrees, currDateTimeLatLong.latitudeRads, currDateTimeLatLong.localDay, currDateTimeLatLong.localMonth, currDateTimeLatLong.localYear, currDateTimeLatLong.localTime, currDateTimeLatLong.daylightSaving, currDateTimeLatLong.timeZoneHrs);

                    // if above horizon
                    if (result.Alt > 0.0d)
                    {
                        // Using separate dots means the parts below the horizon simply leave a
                        // gap, with no line to break.
                        var xYpos = calcPlanesphereXYfromAltAZ(result.Alt, result.Az);
                        int X = xYpos.Item1;
                        int Y = xYpos.Item2;
                        gGraphics.AwbDrawPoint(X, Y, globalSettings.ColourChartCelestialEquatorLine, globalSettings.chartCelestialEquatorDotSize);
                    }
                }
            }
            catch (Exception exc)
            {
                AwbMsg.MsgFatal(exc.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Approximates the ecliptic from the Sun's RA/Dec at noon on six days of each month of the
        /// chart's year. Each point is projected for the chart's date, time and place, and the
        /// points are drawn as one dashed line. Unlike the other lines here, no horizon test is
        /// made, so every point goes into the array.
        /// </summary>
        private void drawEcliptic()
        {
            try
            {
                double dec = 0.0d;
                double RADbl = 0.0d, decInRadians = 0.0d;
                var AWBsun = new Sun();
                var loc = new Sun();
                var objEph = new Sun();
                var pl = new Sun();
                // This counts the points written so far, and is also the next free index into
                // gSunEclipticPts.
                int NbrPtsEclipticCentre = 0;
                var currDateTimeLatLong = GetDateTimeLocation.GetCurrentDateTimeLatLong(dtpDateLocal.Value, dtpTimeLocal.Value);

                // step one sun's longitude by 30 to equal one month.
                // for each, step the day of the month by five, in order to plot a complete oval
                // i.e each month needs to have 360 degrees divide by 5 degrees = 72 days
                for (int M = 1; M <= 12; M++)
                {
                    // D takes the values 1, 6, 11, 16, 21 and 26, six days per month, so twelve
                    // months give 72 points at indexes 0 to 71.
                    for (int D = 1; D <= 26; D += 5)
                    {
                        // The Sun is placed at 12:00 on each sample day. Its RA and declination
                        // come back through the ref parameters and are then projected like any
                        // catalogue object.
                        AWBsun.SunRADec(D, M, currDateTimeLatLong.localYear, 12, 0, currDateTimeLatLong.timeZoneHrs, currDateTimeLatLong.daylightSaving, ref RADbl, ref decInRadians, ref dec);
                        var result = radec.RADecToAltAz(RADbl, decInRadians, currDateTimeLatLong.longitudeDegrees, currDateTimeLatLong.latitudeRads, currDateTimeLatLong.localDay, currDateTimeLatLong.localMonth, currDateTimeLatLong.localYear, currDateTimeLatLong.localTime, currDateTimeLatLong.daylightSaving, currDateTimeLatLong.timeZoneHrs);
                        var xYpos = calcPlanesphereXYfromAltAZ(result.Alt, result.Az);
                        int X = xYpos.Item1;
                        int Y = xYpos.Item2;
                        gSunEclipticPts[NbrPtsEclipticCentre] = new System.Drawing.Point(X, Y);
                        NbrPtsEclipticCentre = NbrPtsEclipticCentre + 1;
                    }

                    // repeat to draw last point
                    gSunEclipticPts[NbrPtsEclipticCentre] = new System.Drawing.Point(gSunEclipticPts[0].X, gSunEclipticPts[0].Y);
                }
                // The pen is disposed in the finally block even if drawing fails.
                var PenGray = new System.Drawing.Pen(globalSettings.ColourChartEclipticLine, 1.0f);
                try
                {
                    // The smoothing mode stays set on the shared graphics object after this method
                    // returns.
                    gGraphics.GraphicsObject.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality;
                    PenGray.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash;
                    // A tension of 0 makes DrawCurve join the points with straight segments. It
                    // draws every element of gSunEclipticPts.
                    gGraphics.GraphicsObject.DrawCurve(PenGray, gSunEclipticPts, 0.0f);
                }
                finally
                {
                    if (PenGray is object)
                        PenGray.Dispose();
                }
            }
            catch (Exception exc)
            {
                AwbMsg.MsgFatal(exc.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Marks the north and south celestial poles, at declination +90 and -90, each only when it
        /// is above the horizon. The RA passed is 0, since a pole's position does not depend on RA.
        /// </summary>
        private void drawCelestialPoles()
        {
            try
            {
                // draw Dec 90 deg = North Celestial Pole = NCP
                var currDateTimeLatLong = GetDateTimeLocation.GetCurrentDateTimeLatLong(dtpDateLocal.Value, dtpTimeLocal.Value);

                // N Pole
                var result = radec.RADecToAltAz(0.0d, 90.0d, currDateTimeLatLong.longitudeDegrees, currDateTimeLatLong.latitudeRads, currDateTimeLatLong.localDay, currDateTimeLatLong.localMonth, currDateTimeLatLong.localYear, currDateTimeLatLong.localTime, currDateTimeLatLong.daylightSaving, currDateTimeLatLong.timeZoneHrs);
                // X and Y are computed before the altitude test but are only used if the pole is
                // up.
                var xYpos = calcPlanesphereXYfromAltAZ(result.Alt, result.Az);
                int X = xYpos.Item1;
                int Y = xYpos.Item2;
                // if above horizon
                if (result.Alt > 0.0d)
                    gdco.DrawCelestialPole(X, Y, "NCP", gAzLineDegreesIntervalDefault);

                // S Pole
                result = radec.RADecToAltAz(0.0d, -90.0d, currDateTimeLatLong.longitudeDegrees, currDateTimeLatLong.latitudeRads, currDateTimeLatLong.localDay, currDateTimeLatLong.localMonth, currDateTimeLatLong.localYear, currDateTimeLatLong.localTime, currDateTimeLatLong.daylightSaving, currDateTimeLatLong.timeZoneHrs);
                var scp = calcPlanesphereXYfromAltAZ(result.Alt, result.Az);
                // if above horizon
                if (result.Alt > 0.0d)
                    gdco.DrawCelestialPole(scp.Item1, scp.Item2, "SCP", gAzLineDegreesIntervalDefault);
            }
            catch (Exception exc)
            {
                AwbMsg.MsgFatal(exc.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Draws the stick figure for the constellation whose code equals pConstCode. It walks all
        /// constFigure rows in order and joins consecutive points with gGraphics.AwbDrawLineTo. A
        /// row with seq 1, or a point below the horizon, only moves the current pen position. Any
        /// other row draws a line from the current position to its own point. A null code compares
        /// equal to an empty one.
        /// </summary>
        private void drawConstFigure(string pConstCode, string pSpan0Hr)
        {
            try
            {
                double RAradians, DecInRadians;
                var currDateTimeLatLong = GetDateTimeLocation.GetCurrentDateTimeLatLong(dtpDateLocal.Value, dtpTimeLocal.Value);
                if (ChartObjectsDataSets.totalConstFigPts > 0)
                {
                    int loopTo = ChartObjectsDataSets.totalConstFigPts;
                    for (int I = 1; I <= loopTo; I++)
                    {
                        if ((ChartObjectsDataSets.constFigure[I].ConstCode ?? "") == (pConstCode ?? ""))
                        {
                            if (pSpan0Hr == "Y")
                            {
                                // When pSpan0Hr is "Y", RA values under 12 are moved up by 24, so
                                // a figure crossing 0h keeps rising in RA: 23.8 stays 23.8 and 0.3
                                // becomes 24.3.
                                if (ChartObjectsDataSets.constFigure[I].Ra < 12.0d)
                                    RAradians = ChartObjectsDataSets.constFigure[I].Ra + 24.0d;
                                else
                                    RAradians = ChartObjectsDataSets.constFigure[I].Ra;
                            }
                            else
                                RAradians = ChartObjectsDataSets.constFigure[I].Ra;
                            DecInRadians = ChartObjectsDataSets.constFigure[I].Dec;
                            var result = radec.RADecToAltAz(RAradians, DecInRadians, currDateTimeLatLong.longitudeDegrees, currDateTimeLatLong.latitudeRads, currDateTimeLatLong.localDay, currDateTimeLatLong.localMonth, currDateTimeLatLong.localYear, currDateTimeLatLong.localTime, currDateTimeLatLong.daylightSaving, currDateTimeLatLong.timeZoneHrs);
                            var xYpos = calcPlanesphereXYfromAltAZ(result.Alt, result.Az);
                            int X = xYpos.Item1;
                            int Y = xYpos.Item2;
                            // A below-horizon point still becomes the current position, so the
                            // next point above the horizon draws a line from it. Only segments
                            // that end below the horizon are left out.
                            if (result.Alt < 0.0d | ChartObjectsDataSets.constFigure[I].seq == 1)
                            {
                                gGraphics.AWBCurrentX = X;
                                gGraphics.AWBCurrentY = Y;
                            }
                            else
                                gGraphics.AwbDrawLineTo(X, Y, globalSettings.ColourChartConstShapes, 1, System.Drawing.Drawing2D.DashStyle.Solid, null);
                        }
                    }
                }
            }

            catch (Exception exc)
            {
                AwbMsg.MsgFatal(exc.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        // create a new bitmap three times the size of the existing gBitmap as we pan around the Bitmap
        // the originial Bitmap centre position gPlanesphereCp needs to be adjusted by a value of
        // the new picPlanisphere width and height. It is wrong to just set the gPlanesphereCp to (new picPLanisphere width,height)/2
        // if this is done then user is not able to pan around and big problems ensue.
        // Instead display the original bitmap in the midle of the new bitmap to give a border outside of the original bitmap.
        // note that when the form is maximised the old size may be less than the new size thus an
        // offset will appear, so need to subtract the offset from the gPlanesphereCp
        private void frmPlanisphere_Resize(object sender, EventArgs e)
        {
            try
            {
                if (gLoading)
                    return;
                // A minimised window has no usable picture size, so nothing is rebuilt.
                if (WindowState != FormWindowState.Minimized)
                {
                    // The virtual size is the visible area. The physical bitmap is three times as
                    // wide and tall, and an offset of minus one width and one height shows its
                    // middle third.
                    gBitmapVirtualSize.X = picPlanisphere.Width;
                    gBitmapVirtualSize.Y = picPlanisphere.Height;
                    gBitmapPhysicalSize.X = picPlanisphere.Width * 3;
                    gBitmapPhysicalSize.Y = picPlanisphere.Height * 3;
                    gImgCurrOffset.X = -picPlanisphere.Width;
                    gImgCurrOffset.Y = -picPlanisphere.Height;
                    // The zoom shifts are reset because the rebuilt bitmap starts unshifted.
                    gZoomShift.X = 0;
                    gZoomShift.Y = 0;
                    gZoomShiftTotal.X = 0;
                    gZoomShiftTotal.Y = 0;
                    createBitmap(gBitmapPhysicalSize.X, gBitmapPhysicalSize.Y);
                    // The centre moves by 1.5 times the change in size, because that is how far
                    // the middle of a bitmap three times the picture size moves. Going from 800 to
                    // 1000 pixels wide shifts X by (1000 - 800) * 1.5 = 300.
                    gPlanesphereCp.X = (int)Math.Round(gPlanesphereCp.X + (picPlanisphere.Width - gfrmResizeOldpicPlanisphereWidth) * 1.5d);
                    gPlanesphereCp.Y = (int)Math.Round(gPlanesphereCp.Y + (picPlanisphere.Height - gfrmResizeOldpicPlanisphereHeight) * 1.5d);
                    // The new size is stored only after the shift above, since that shift needs
                    // the size from before this resize.
                    gfrmResizeOldpicPlanisphereWidth = picPlanisphere.Width;
                    gfrmResizeOldpicPlanisphereHeight = picPlanisphere.Height;
                    // Called after the bitmap and centre are set, so the zoom works on the rebuilt
                    // surface.
                    zoom(zoomDirection.zoomout, globalConsts.gCalledFromResize, globalConsts.gCalledFromResize);
                }
            }

            catch (Exception exc)
            {
                AwbMsg.MsgFatal(exc.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Records the start of a left-button drag: the mouse position goes in gLeftMouseDown and
        /// the image offset at that moment in gImgMouseClickPos. While gLeftMousePressed is set,
        /// further left presses leave these values alone, so a drag's starting point is not
        /// overwritten.
        /// </summary>
        private void picConstVis_MouseDown(object sender, MouseEventArgs e)
        {
            try
            {
                if (e.Button == MouseButtons.Left && !gLeftMousePressed)
                {
                    gLeftMousePressed = true;
                    gLeftMouseDown = e.Location;
                    gImgMouseClickPos.X = gImgCurrOffset.X;
                    gImgMouseClickPos.Y = gImgCurrOffset.Y;
                }
            }

            catch (Exception exc)
            {
                AwbMsg.MsgFatal(exc.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

    }
}
