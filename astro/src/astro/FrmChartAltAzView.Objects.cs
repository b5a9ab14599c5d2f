/*
 * Draws each layer of the alt-az chart: stars, constellation names and figures, deep-sky
 * catalogues, planets, the celestial equator, the Sun's yearly path and the celestial poles. Every
 * catalogue method walks its 1-based table and converts RA/Dec to screen x, y plus azimuth and
 * altitude through calcXYfromRADec. It then keeps only positions that pass
 * isAltAzInProjectionView, draws a symbol and label through gdco and gGraphics, and appends a
 * record to gChartObjects. The reference lines instead test altitude alone. Each method reports
 * its exception through AwbMsg.MsgFatal and stops that layer without rethrowing.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using AWBDALLib;
using ObneFen;
using EvroRio;
using AWBPlanetsLib;
using AWBSunLib;
using System.Globalization;

namespace astro;

public partial class FrmChartAltAzView : Form
{
    /// <summary>
    /// Draws every star from the magnitude-9 table that is no fainter than the limit typed in
    /// txtDisplayStarsToMag, plus optional name and ALIGN labels, and records each drawn star.
    /// </summary>
    private void drawStars()
    {
        int i;
        var x = 0;
        var y = 0;
        double lAz = 0;
        double lAlt = 0;

        try
        {
            int totalStars = ChartObjectsDataSets.starsMag9.TotalStars;
            // The star table is 1-based, so index 0 is never read and TotalStars is the last valid
            // index.
            for (i = 1; i <= totalStars; i++)
            {
                // The limit text is parsed on every pass with the invariant culture, so a decimal
                // comma or non-numeric text throws FormatException and ends the whole star layer
                // through the catch below.
                if (ChartObjectsDataSets.starsMag9.pos[i].MagVisual <= Convert.ToSingle(txtDisplayStarsToMag.Text, CultureInfo.InvariantCulture))
                {
                    calcXYfromRADec(ChartObjectsDataSets.starsMag9.pos[i].RA, ChartObjectsDataSets.starsMag9.pos[i].Dec, ref x, ref y, ref lAz, ref lAlt);
                    // The bitwise | binds tighter than &&, so this reads as in-view AND (stars
                    // shown OR align-only mode with a "Y" align star). With showStars off and the
                    // align menu on, only align stars inside the view are drawn.
                    if (isAltAzInProjectionView(lAlt, lAz) && showStars.Checked | (!showStars.Checked && menuDisplaySkyScanAlignStars.Checked && ChartObjectsDataSets.starsMag9.pos[i].skyscanAlignYN == "Y"))
                    {
                        if (globalSettings.StarsDrawUsingSpectralColour)
                        {
                            // Math.Round uses banker's rounding, so magnitudes 2.5 and 3.5 reach
                            // DrawStar as 2 and 4.
                            gdco.DrawStar((int)Math.Round(ChartObjectsDataSets.starsMag9.pos[i].MagVisual), x, y, ChartObjectsDataSets.starsMag9.pos[i].SpectralType);
                        }
                        else
                        {
                            // An empty spectral type is passed when spectral colouring is off.
                            gdco.DrawStar((int)Math.Round(ChartObjectsDataSets.starsMag9.pos[i].MagVisual), x, y, "");
                        }

                        // newObject is a shared form field that is overwritten for each drawn
                        // object. The stored copy in gChartObjects keeps catalogue type, table
                        // index and screen position.
                        newObject = currentDSOobject.setValues(ChartObjectsDataSets.CatalogueType.catStars, i, x, y);
                        gChartObjects.Add(newObject);

                        // The & binds tighter than &&, so names need showStars checked and both
                        // the name-magnitude limit and showStarNames. A star drawn only because it
                        // is an align star gets no plain name label.
                        if (showStars.Checked && ChartObjectsDataSets.starsMag9.pos[i].MagVisual <= Convert.ToSingle(txtDisplayStarNamesToMag.Text, CultureInfo.InvariantCulture) & showStarNames.Checked)
                        {
                            gGraphics.AWBCurrentX = x + TEXT_OFF;
                            gGraphics.AWBCurrentY = y - TEXT_OFF;
                            gGraphics.AwbPrintText(ChartObjectsDataSets.starsMag9.pos[i].Name, gGraphics.AWBCurrentX, gGraphics.AWBCurrentY, globalSettings.ColourChartObjectText, globalSettings.FontChartConstellationObject);
                        }

                        // The ALIGN label is positioned from the recorded object rather than from
                        // x and y. With both options on, an align star gets two labels at the same
                        // offset.
                        if (menuDisplaySkyScanAlignStars.Checked && ChartObjectsDataSets.starsMag9.pos[i].skyscanAlignYN == "Y")
                        {
                            gGraphics.AWBCurrentX = newObject.Xpos + TEXT_OFF;
                            gGraphics.AWBCurrentY = newObject.YPos - TEXT_OFF;
                            gGraphics.AwbPrintText(ChartObjectsDataSets.starsMag9.pos[i].Name + " ALIGN", gGraphics.AWBCurrentX, gGraphics.AWBCurrentY, globalSettings.ColourChartObjectText, globalSettings.FontChartConstellationObject);
                        }
                    }
                }
            }
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
        }
    }

    /// <summary>
    /// Draws stars from the G2V table that are no fainter than globalSettings.StarsG2StarMagLimit,
    /// each with a "G2V Mag" label, and records them as catG2V objects.
    /// </summary>
    private void drawG2Vstars()
    {
        int i;
        double lRA, lDec;
        double lAlt = 0, lAz = 0;

        var lLocalX = 0;
        var lLocalY = 0;

        try
        {
            ChartObjectsDataSets.AllChartObjects o = default;
            var currLocation = GetDateTimeLocation.GetCurrentDateTimeLatLong(dtpDateLocal.Value, dtpTimeLocal.Value);

            var totalG2V = ChartObjectsDataSets.G2VStarsTotal;


            for (i = 1; i <= totalG2V; i++)
            {
                if (ChartObjectsDataSets.G2VStars[i].Mag <= globalSettings.StarsG2StarMagLimit)
                {
                    // The RA passes through a float cast before the projection.
                    lRA = (float)ChartObjectsDataSets.G2VStars[i].RA;
                    lDec = ChartObjectsDataSets.G2VStars[i].Dec;

                    calcXYfromRADec(lRA, lDec, ref lLocalX, ref lLocalY, ref lAz, ref lAlt);

                    // Alt and Az are rounded to whole degrees here, but isAltAzInProjectionView
                    // rounds azimuth again itself. The result is the same as passing the doubles.
                    if (isAltAzInProjectionView((int)Math.Round(lAlt), (int)Math.Round(lAz)))
                    {
                        // The magnitude is rounded to an int for the symbol, while the label shows
                        // the unrounded value.
                        gdco.DrawDSO(DrawConstObject.DSOCatalogue.dsoG2V, "G2V", false, lLocalX, lLocalY, (int)Math.Round(ChartObjectsDataSets.G2VStars[i].Mag), DrawConstObject.NO_MAG, "");

                        o = currentDSOobject.setValues(ChartObjectsDataSets.CatalogueType.catG2V, i, lLocalX, lLocalY);
                        gChartObjects.Add(o);


                        gGraphics.AWBCurrentX = o.Xpos + TEXT_OFF;
                        gGraphics.AWBCurrentY = o.YPos - TEXT_OFF;
                        // The label text uses the invariant culture, so the magnitude always shows
                        // a period as its decimal separator.
                        gGraphics.AwbPrintText("G2V Mag " + ChartObjectsDataSets.G2VStars[i].Mag.ToString(CultureInfo.InvariantCulture), gGraphics.AWBCurrentX, gGraphics.AWBCurrentY, globalSettings.ColourChartObjectText, globalSettings.FontChartConstellationObject);

                    }
                }
            }
        }

        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
        }
    }

    /// <summary>
    /// Decides whether an altitude/azimuth pair falls in the chart's window: above or on the
    /// horizon, and with azimuth inside gAzDegreesFrom..gAzDegreesTo. Every drawing method in this
    /// class except the equator, ecliptic and pole methods relies on it.
    /// </summary>
    private bool isAltAzInProjectionView(double pAltitude, double pAzimuth)
    {
        try
        {
            var result = false;

            // An altitude of exactly 0 passes, so objects on the horizon line are still drawn.
            if (pAltitude < 0)
            {
                return false;
            }

            // Azimuth is rounded to whole degrees before the range test, so 359.6 is tested as 360
            // and 12.4 as 12.
            if (gCalc.IsAngleBetween((int)Math.Round(pAzimuth), gAzDegreesFrom, gAzDegreesTo))
            {
                result = true;
            }


            return result;
        }
        catch (Exception ex)
        {
            // Any failure in the test is reported and treated as out of view.
            AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            return false;
        }
    }

    /// <summary>
    /// Labels each constellation whose mid-point RA/Dec is in view. It also fills gConstPos[i] with
    /// that label's screen position and a whole-degree altitude and azimuth computed for the chosen
    /// local date, time and observer location.
    /// </summary>
    private void drawConstellationNames()
    {
        int i;

        var xlocal = 0;
        var ylocal = 0;

        double lAz;
        double lAlt;
        double latRads;
        double localHours;

        int Y;
        int Mo;
        int D;
        int H;
        int Mi;
        int S;

        try
        {
            // Only the Hours component of the user's time-zone offset is used, so a +5:30 zone is
            // passed as 5.
            int tzOffSet = globalSettings.UserTZ.Hours;

            var daylightSaving = 0;
            // Daylight saving is reduced to 1 or 0, judged on the selected date.
            if (globalSettings.UserTZInfo.IsDaylightSavingTime(dtpDateLocal.Value)) daylightSaving = 1;

            var totalConst = ChartObjectsDataSets.totalConst;

            lAz = 0;
            lAlt = 0;

            for (i = 1; i <= totalConst; i++)
            {
                calcXYfromRADec(ChartObjectsDataSets.constellations[i].MidRA, ChartObjectsDataSets.constellations[i].MidDec, ref xlocal, ref ylocal, ref lAz, ref lAlt);
                // Constellations out of view leave their gConstPos entry untouched, so it keeps
                // whatever an earlier call stored.
                if (isAltAzInProjectionView(lAlt, lAz))
                {
                    gGraphics.AWBCurrentX = xlocal + TEXT_OFF;
                    gGraphics.AWBCurrentY = ylocal - TEXT_OFF;

                    gConstPos[i].X = xlocal;
                    gConstPos[i].Y = ylocal;

                    gGraphics.AwbPrintText(ChartObjectsDataSets.constellations[i].Name, gGraphics.AWBCurrentX, gGraphics.AWBCurrentY, globalSettings.ColourChartConstNames, globalSettings.FontChartConstellationName);

                    // The latitude in radians and the local date and time are read again for each
                    // visible constellation. gObserversLatitude is in degrees and RADecToAltAz
                    // takes it in radians.
                    latRads = gCalc.DegreesToRads(gObserversLatitude);
                    D = dtpDateLocal.Value.Day;
                    Mo = dtpDateLocal.Value.Month;
                    Y = dtpDateLocal.Value.Year;
                    H = dtpTimeLocal.Value.Hour;
                    Mi = dtpTimeLocal.Value.Minute;
                    S = dtpTimeLocal.Value.Second;
                    localHours = gCalc.HmsToDecimal(H, Mi, S);
                    // RADecToAltAz gets the mid-point RA/Dec with longitude, latitude, day, month,
                    // year, decimal local hours, the daylight flag and the whole-hour zone. Its
                    // result is stored separately from the lAz and lAlt filled by calcXYfromRADec.
                    RADecToAltAzType.RADecResult azAlt = gradec.RADecToAltAz(ChartObjectsDataSets.constellations[i].MidRA, ChartObjectsDataSets.constellations[i].MidDec, gObserversLongitude, latRads, D, Mo, Y, localHours, daylightSaving, tzOffSet);

                    gConstPos[i].Alt = (int)Math.Round(azAlt.Alt);
                    gConstPos[i].Az = (int)Math.Round(azAlt.Az);
                }
            }
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
        }

    }


    /// <summary>
    /// Draws constellation stick figures from the constFigure point table, joining consecutive
    /// in-view points of the same constellation with solid lines in the shape colour.
    /// </summary>
    private void drawConstellationShapes()
    {
        int i;

        var xlocal = 0;
        var ylocal = 0;

        string lastConstellation = "";

        double lAz = 0;
        double lAlt = 0;

        try
        {
            var totalConstFigPts = ChartObjectsDataSets.totalConstFigPts;

            for (i = 1; i <= totalConstFigPts; i++)
            {
                calcXYfromRADec(ChartObjectsDataSets.constFigure[i].Ra, ChartObjectsDataSets.constFigure[i].Dec, ref xlocal, ref ylocal, ref lAz, ref lAlt);
                // Out-of-view points are skipped without breaking the path, so a line runs
                // straight between the in-view points on either side of them.
                if (isAltAzInProjectionView(lAlt, lAz))
                {
                    // A new figure starts when seq is 1 or the constellation code changes. Nulls
                    // compare as empty strings, so a null code and "" count as the same
                    // constellation.
                    if (ChartObjectsDataSets.constFigure[i].seq == 1 | (lastConstellation ?? "") != (ChartObjectsDataSets.constFigure[i].ConstCode ?? ""))
                    {
                        // Starting a figure only sets gGraphics' current position and draws
                        // nothing. The following AwbDrawLineTo calls extend from there.
                        gGraphics.AWBCurrentX = xlocal;
                        gGraphics.AWBCurrentY = ylocal;
                        lastConstellation = ChartObjectsDataSets.constFigure[i].ConstCode;
                    }
                    else
                    {
                        // Each further point of the same figure adds a 1-pixel solid segment
                        // ending at this point.
                        gGraphics.AwbDrawLineTo(xlocal, ylocal, globalSettings.ColourChartConstShapes, 1, System.Drawing.Drawing2D.DashStyle.Solid);
                    }
                }
            }
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
        }
    }

    /// <summary>
    /// Draws the Messier table, labelled "M n", and records each drawn object as catMessier.
    /// </summary>
    private void drawMessier()
    {
        int i;

        var x = 0;
        var y = 0;

        double lAz = 0;
        double lAlt = 0;

        try
        {
            // The loop bound is fixed at 110 rather than read from a count, so the messier array
            // must hold indices 1..110.
            for (i = 1; i <= 110; i++)
            {
                calcXYfromRADec(ChartObjectsDataSets.messier[i].RA, ChartObjectsDataSets.messier[i].Dec, ref x, ref y, ref lAz, ref lAlt);
                if (isAltAzInProjectionView(lAlt, lAz))
                {
                    // chkDisplaySizeMagDSO decides whether the symbol reflects size and magnitude,
                    // with the catalogue's maximum size in arc minutes.
                    gdco.DrawDSO(DrawConstObject.DSOCatalogue.dsoMessier, ChartObjectsDataSets.messier[i].chartObjectType, chkDisplaySizeMagDSO.Checked, x, y, (float)ChartObjectsDataSets.messier[i].Mag, ChartObjectsDataSets.messier[i].maxSizeArcMins, "");

                    gGraphics.AWBCurrentX = x + TEXT_OFF;
                    gGraphics.AWBCurrentY = y - TEXT_OFF;
                    gGraphics.AwbPrintText("M " + ChartObjectsDataSets.messier[i].no.ToString(CultureInfo.InvariantCulture), gGraphics.AWBCurrentX, gGraphics.AWBCurrentY, globalSettings.ColourChartObjectText, globalSettings.FontChartConstellationObject);

                    newObject = currentDSOobject.setValues(ChartObjectsDataSets.CatalogueType.catMessier, i, x, y);
                    gChartObjects.Add(newObject);
                }
            }
        }

        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
        }
    }

    /// <summary>
    /// Recomputes planet positions for the selected date and location, then draws and labels each
    /// of the planets at indices 1..8 of planetData that is in view, recording them as catPlanet.
    /// </summary>
    private void drawPlanets()
    {
        double lAz = 0.0;
        double lAlt = 0.0;
        int i;

        var x = 0;
        var y = 0;

        double hroff;

        PlanetsCalc calcPlanets;
        var calc = new Calculatiions();

        // calcPlanets refers to the shared gPlanets object, so the positions computed below are
        // read back through ChartObjectsDataSets.planetData.
        calcPlanets = gPlanets;

        try
        {
            var tzOffSet = globalSettings.UserTZ.Hours;

            var daylightSaving = 0;
            if (globalSettings.UserTZInfo.IsDaylightSavingTime(dtpDateLocal.Value)) daylightSaving = 1;

            var lat = globalSettings.UserLatitude;
            var lon = globalSettings.UserLongitude;

            // The time-zone offset here is whole hours only and daylight saving is 1 or 0, as in
            // drawConstellationNames.
            calcPlanets.CalcPlanetPositions(dtpDateLocal.Value, tzOffSet, daylightSaving, lat, lon);    // compute planets positions for today date

            for (i = 1; i <= 8; i++)
            {
                _ = dtpDateLocal.Value.Day;
                _ = dtpDateLocal.Value.Month;
                _ = dtpDateLocal.Value.Year;
                var hours = dtpTimeLocal.Value.Hour;
                var minutes = dtpTimeLocal.Value.Minute;
                var seconds = dtpTimeLocal.Value.Second;
                calc.HmsToDecimal(hours, minutes, seconds);
                calc.DegreesToRads(gObserversLatitude);

                hroff = (int)Math.Round(lAlt);
                calcXYfromRADec(ChartObjectsDataSets.planetData.RA[i], ChartObjectsDataSets.planetData.Dec[i], ref x, ref y, ref lAz, ref lAlt);

                // Altitude and azimuth are rounded to whole degrees before the visibility test, so
                // an altitude of -0.3 is tested as 0 and counts as in view.
                if (isAltAzInProjectionView((int)Math.Round(lAlt), (int)Math.Round(lAz)))
                {
                    // The planet's size is rounded to whole units for the symbol, and its
                    // magnitude is passed as a float.
                    gdco.DrawDSO(DrawConstObject.DSOCatalogue.dsoPlanet, "PLT", chkDisplaySizeMagDSO.Checked, x, y, (float)ChartObjectsDataSets.planetData.Mag[i], (int)Math.Round(ChartObjectsDataSets.planetData.Size[i]), "");
                    gGraphics.AWBCurrentX = x + TEXT_OFF;
                    gGraphics.AWBCurrentY = y - TEXT_OFF;
                    gGraphics.AwbPrintText(ChartObjectsDataSets.planetData.pname[i], gGraphics.AWBCurrentX, gGraphics.AWBCurrentY, globalSettings.ColourChartObjectText, globalSettings.FontChartConstellationObject);

                    newObject = currentDSOobject.setValues(ChartObjectsDataSets.CatalogueType.catPlanet, i, x, y);
                    gChartObjects.Add(newObject);
                }
            }
        }

        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
        }
    }

    /// <summary>
    /// Draws the loaded Caldwell objects, labelled "C n", and records each as catCaldwell.
    /// </summary>
    private void drawCaldwell()
    {
        int i;

        var x = 0;
        var y = 0;

        var tempObject = new DSODataForPlotting.CurrentObject();

        double lAz = 0;
        double lAlt = 0;

        try
        {
            var CaldwellNbrLoaded = ChartObjectsDataSets.CaldwellNbrLoaded;

            // CaldwellNbrLoaded gives the last valid 1-based index, so 0 loaded objects draws
            // nothing.
            for (i = 1; i <= CaldwellNbrLoaded; i++)
            {
                calcXYfromRADec(ChartObjectsDataSets.caldwell[i].RA, ChartObjectsDataSets.caldwell[i].Dec, ref x, ref y, ref lAz, ref lAlt);
                if (isAltAzInProjectionView(lAlt, lAz))
                {
                    gdco.DrawDSO(DrawConstObject.DSOCatalogue.dsoCaldwell, ChartObjectsDataSets.caldwell[i].chartObjectType, chkDisplaySizeMagDSO.Checked, x, y, (float)ChartObjectsDataSets.caldwell[i].Mag, ChartObjectsDataSets.caldwell[i].maxSizeArcMins, "");
                    gGraphics.AWBCurrentX = x + TEXT_OFF;
                    gGraphics.AWBCurrentY = y - TEXT_OFF;
                    gGraphics.AwbPrintText("C " + ChartObjectsDataSets.caldwell[i].no.ToString(CultureInfo.InvariantCulture), gGraphics.AWBCurrentX, gGraphics.AWBCurrentY, globalSettings.ColourChartObjectText, globalSettings.FontChartConstellationObject);

                    newObject = currentDSOobject.setValues(ChartObjectsDataSets.CatalogueType.catCaldwell, i, x, y);
                    gChartObjects.Add(newObject);
                }
            }
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
        }
    }

    /// <summary>
    /// Draws the NGC "finest" list, labelled NGC or IC, and records each drawn object as
    /// catNGCFinest.
    /// </summary>
    private void drawNGCFinest()
    {
        int i;

        var x = 0;
        var y = 0;
        double lAz = 0;
        double lAlt = 0;

        try
        {
            for (i = 1; i <= ChartObjectsDataSets.NGCFinest.Total; i++)
            {
                // && binds tighter than ||. An object is kept if it has a Caldwell number and
                // Caldwell display is on, or has a Messier number and Messier display is on, or
                // has neither number. An object with both numbers shows if either setting is on.
                if (ChartObjectsDataSets.NGCFinest.pos[i].CaldwellNbr.Length > 0 && globalSettings.NGCBestDisplayCaldwell
                    || ChartObjectsDataSets.NGCFinest.pos[i].MsrNbr.Length > 0 && globalSettings.NGCBestDisplayMessier
                    || ChartObjectsDataSets.NGCFinest.pos[i].CaldwellNbr.Length == 0 && ChartObjectsDataSets.NGCFinest.pos[i].MsrNbr.Length == 0)
                {
                    calcXYfromRADec(ChartObjectsDataSets.NGCFinest.pos[i].RA, ChartObjectsDataSets.NGCFinest.pos[i].Dec, ref x, ref y, ref lAz, ref lAlt);
                    if (isAltAzInProjectionView(lAlt, lAz))
                    {
                        gdco.DrawDSO(DrawConstObject.DSOCatalogue.dsoNGCFinest, ChartObjectsDataSets.NGCFinest.pos[i].chartObjectType, chkDisplaySizeMagDSO.Checked, x, y, (float)ChartObjectsDataSets.NGCFinest.pos[i].Magnitude, ChartObjectsDataSets.NGCFinest.pos[i].maxSizeArcMins, "");
                        gGraphics.AWBCurrentX = x + TEXT_OFF;
                        gGraphics.AWBCurrentY = y - TEXT_OFF;
                        // Only the exact value "N" gives an NGC label; every other value, empty
                        // included, is labelled IC.
                        if (ChartObjectsDataSets.NGCFinest.pos[i].ngcoric == "N")
                        {
                            gGraphics.AwbPrintText("NGC " + ChartObjectsDataSets.NGCFinest.pos[i].id, gGraphics.AWBCurrentX, gGraphics.AWBCurrentY, globalSettings.ColourChartObjectText, globalSettings.FontChartConstellationObject);
                        }
                        else
                        {
                            gGraphics.AwbPrintText("IC " + ChartObjectsDataSets.NGCFinest.pos[i].id, gGraphics.AWBCurrentX, gGraphics.AWBCurrentY, globalSettings.ColourChartObjectText, globalSettings.FontChartConstellationObject);
                        }

                        newObject = currentDSOobject.setValues(ChartObjectsDataSets.CatalogueType.catNGCFinest, i, x, y);
                        gChartObjects.Add(newObject);
                    }
                }
            }
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
        }
    }

    /// <summary>
    /// Draws the user's observing-list objects with an "OBL:" designation label and records each as
    /// catMyOwn.
    /// </summary>
    private void drawMyObjects()
    {
        int i;
        var xlocal = 0;
        var ylocal = 0;

        double lAz = 0;
        double lAlt = 0;

        try
        {
            var obsList = ChartObjectsDataSets.ObsListNbrLoaded;

            for (i = 1; i <= obsList; i++)
            {
                calcXYfromRADec(ChartObjectsDataSets.ObsListObjects[i].RA, ChartObjectsDataSets.ObsListObjects[i].Dec, ref xlocal, ref ylocal, ref lAz, ref lAlt);
                if (isAltAzInProjectionView(lAlt, lAz))
                {
                    gdco.DrawDSO(DrawConstObject.DSOCatalogue.dsoMyOwnObject, ChartObjectsDataSets.ObsListObjects[i].chartObjectType, chkDisplaySizeMagDSO.Checked, xlocal, ylocal, (float)ChartObjectsDataSets.ObsListObjects[i].Mag, ChartObjectsDataSets.ObsListObjects[i].maxSizeArcMins, "");
                    gGraphics.AWBCurrentX = xlocal + TEXT_OFF;
                    // This label is not raised by TEXT_OFF, so it sits level with the object
                    // rather than above it as in the other catalogues.
                    gGraphics.AWBCurrentY = ylocal;
                    gGraphics.AwbPrintText("OBL: " + ChartObjectsDataSets.ObsListObjects[i].designation, gGraphics.AWBCurrentX, gGraphics.AWBCurrentY, globalSettings.ColourChartObjectText, globalSettings.FontChartConstellationObject);

                    newObject = currentDSOobject.setValues(ChartObjectsDataSets.CatalogueType.catMyOwn, i, xlocal, ylocal);
                    gChartObjects.Add(newObject);
                }
            }
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
        }
    }

    /// <summary>
    /// Draws the NGC/IC catalogue entries that pass the NGC2021 filter and lie in view. Each gets
    /// an NGC or IC number label and a catNGCandIC record.
    /// </summary>
    private void drawNGCandICobjects()
    {
        int i;

        var x = 0;
        var y = 0;
        var calc = new NGC2021();

        double lAz = 0;
        double lAlt = 0;
        try
        {
            for (i = 1; i <= ChartObjectsDataSets.NGC2021.Total; i++)
            {
                // ChkNGC2021Filter decides from the object's visual magnitude, both sizes and
                // type, together with the NGC filter settings: active flag, size and brightness
                // limits, unknown-value exclusions and the per-type show flags.
                if (calc.ChkNGC2021Filter(ChartObjectsDataSets.NGC2021.pos[i].VMAG, ChartObjectsDataSets.NGC2021.pos[i].Xsize, ChartObjectsDataSets.NGC2021.pos[i].Ysize, ChartObjectsDataSets.NGC2021.pos[i].chartObjectType, globalSettings.NGCFilterActive, globalSettings.NGCShowIfSmallerThan, globalSettings.NGCShowIfDimmerThan, globalSettings.NGCExcludeUnknownBrightness, globalSettings.NGCBrightThreshold, globalSettings.NGCExcludeUnknownSize, globalSettings.NGCSizeThreshold, globalSettings.NGCShowStars, globalSettings.NGCShowGC, globalSettings.NGCShowGAL, globalSettings.NGCShowNEB, globalSettings.NGCShowOC, globalSettings.NGCShowPN, globalSettings.NGCShowOther))
                {
                    calcXYfromRADec(ChartObjectsDataSets.NGC2021.pos[i].RA, ChartObjectsDataSets.NGC2021.pos[i].Dec, ref x, ref y, ref lAz, ref lAlt);
                    if (isAltAzInProjectionView(lAlt, lAz))
                    {
                        // VMAG is passed to DrawDSO as it stands, while the maximum size is
                        // rounded to whole arc minutes.
                        gdco.DrawDSO(DrawConstObject.DSOCatalogue.dsoChartNGCANDIC, ChartObjectsDataSets.NGC2021.pos[i].chartObjectType, chkDisplaySizeMagDSO.Checked, x, y, ChartObjectsDataSets.NGC2021.pos[i].VMAG, (int)Math.Round(ChartObjectsDataSets.NGC2021.pos[i].maxSizeArcMins), "");
                        gGraphics.AWBCurrentX = x + TEXT_OFF;
                        gGraphics.AWBCurrentY = y - TEXT_OFF;
                        string nbrtext;
                        // As in drawNGCFinest, any value other than "N" is labelled IC.
                        if (ChartObjectsDataSets.NGC2021.pos[i].NGCorIC == "N")
                        {
                            nbrtext = "NGC " + ChartObjectsDataSets.NGC2021.pos[i].no.ToString(CultureInfo.InvariantCulture);
                        }
                        else
                        {
                            nbrtext = "IC " + ChartObjectsDataSets.NGC2021.pos[i].no.ToString(CultureInfo.InvariantCulture);
                        }

                        gGraphics.AwbPrintText(nbrtext, gGraphics.AWBCurrentX, gGraphics.AWBCurrentY, globalSettings.ColourChartObjectText, globalSettings.FontChartConstellationObject);

                        newObject = currentDSOobject.setValues(ChartObjectsDataSets.CatalogueType.catNGCandIC, i, x, y);
                        gChartObjects.Add(newObject);
                    }
                }
            }
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
        }
    }

    /// <summary>
    /// Plots the celestial equator as dots at declination 0, stepping RA by 0.1 hours from 0 to
    /// about 23.9, which gives roughly 240 samples.
    /// </summary>
    private void drawCelestialEquator()
    {
        const double RAStepSize = 0.1;

        try
        {
            double lAz = 0;
            double lAlt = 0;
            var x = 0;
            var y = 0;
            double lRA;

            // RA is accumulated by repeated addition of 0.1, so rounding error decides whether the
            // sample near 23.9 is included.
            for (lRA = 0; lRA <= 23.9; lRA += RAStepSize)
            {
                calcXYfromRADec(lRA, 0, ref x, ref y, ref lAz, ref lAlt);
                // Only altitude is tested here, and strictly above 0, so the azimuth window is not
                // checked and points exactly on the horizon are dropped.
                if (lAlt > 0)
                {
                    gGraphics.AwbDrawPoint(x, y, globalSettings.ColourChartCelestialEquatorLine, globalSettings.chartCelestialEquatorDotSize);
                }
            }
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
        }

    }

    /// <summary>
    ///  Draw the Sun Ecliptic Path
    /// </summary>
    private void drawEcliptic()
    {
        // The Sun's RA/Dec is sampled on days 1, 6, 11, 16, 21 and 26 of each month, giving 6 × 12
        // = 72 points at indices 0..71. Each is converted with the chart's date and time, and all
        // are drawn as one dashed curve whatever their altitude.
        try
        {

            var tzOffSet = globalSettings.UserTZ.Hours;

            var daylightSaving = 0;
            if (globalSettings.UserTZInfo.IsDaylightSavingTime(dtpDateLocal.Value)) daylightSaving = 1;

            // Time zone and daylight handling match drawConstellationNames: whole hours and a
            // 1-or-0 flag.
            var latRads = gCalc.DegreesToRads(globalSettings.UserLatitude);
            var D = dtpDateLocal.Value.Day;
            var Mo = dtpDateLocal.Value.Month;
            var Y = dtpDateLocal.Value.Year;
            var H = dtpTimeLocal.Value.Hour;
            var Mi = dtpTimeLocal.Value.Minute;
            var S = dtpTimeLocal.Value.Second;
            var localHours = gCalc.HmsToDecimal(H, Mi, S);

            var x = 0;
            var y = 0;
            double k = 0;

            double sunRA = 0;
            double sunDec = 0;
            double AU = 0;

            var sun = new Sun();
            var pt = 0;

            for (int monthloop = 1; monthloop <= 12; monthloop++)
            {
                for (int dayloop = 1; dayloop <= 26; dayloop += 5)
                {
                    // The Sun position uses the loop's day and month in the selected year, with 12
                    // and 0 as the time arguments.
                    sun.SunRADec(dayloop, monthloop, Y, 12, 0, globalSettings.UserTZ.Hours, daylightSaving, ref sunRA, ref sunDec, ref AU);
                    // The alt-az conversion uses the selected date and time (D, Mo, Y, localHours)
                    // rather than the sampled day. Each point is where that day's Sun RA/Dec would
                    // appear at the displayed time.
                    RADecToAltAzType.RADecResult azAlt = gradec.RADecToAltAz(sunRA, sunDec, globalSettings.UserLongitude, latRads, D, Mo, Y, localHours, daylightSaving, tzOffSet);
                    // The azimuth is rounded into k, and k and azAlt.Alt are then handed by
                    // reference to calcXYfromRADec, which can overwrite them.
                    k = (int)Math.Round(azAlt.Az);
                    calcXYfromRADec(sunRA, sunDec, ref x, ref y, ref k, ref azAlt.Alt);
                    // gSunEclipticPts is a shared array, so it must hold at least 73 entries.
                    // January's six points fill indices 0..5 and the final month ends at index 71.
                    gSunEclipticPts[pt] = new Point(x, y);
                    pt++;
                }

                // The copy of point 0 is written at index pt without advancing it, so the next
                // month overwrites it. Only after December does it remain, at index 72.
                gSunEclipticPts[pt] = new Point((Size)gSunEclipticPts[0]); /// closes the curve
            }


            using Pen aPen = new Pen(globalSettings.ColourChartEclipticLine, 1);
            // HighQuality smoothing is set on the shared graphics object and stays set for
            // whatever is drawn after this.
            gGraphics.GraphicsObject.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality;
            aPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash;
            // A tension of 0 makes DrawCurve join the array's points with straight segments. The
            // pen from the using declaration is disposed when the try block ends.
            gGraphics.GraphicsObject.DrawCurve(aPen, gSunEclipticPts, 0f);
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);

        }
    }

    /// <summary>
    /// Marks the north and south celestial poles (RA 0, Dec ±90) with size-15 "NCP" and "SCP"
    /// markers when each lies above the horizon.
    /// </summary>
    private void drawCelestialPoles()
    {
        try
        {
            var x = 0;
            var y = 0;

            // One snapshot supplies the date, time, location and zone for both pole conversions,
            // so the two markers use the same moment.
            GetDateTimeLocation.CurrDateTimeLatLong o = GetDateTimeLocation.GetCurrentDateTimeLatLong(dtpDateLocal.Value, dtpTimeLocal.Value);
            RADecToAltAzType.RADecResult azAlt = gradec.RADecToAltAz(0, 90, o.longitudeDegrees, o.latitudeRads, o.localDay, o.localMonth, o.localYear, o.localTime, o.daylightSaving, o.timeZoneHrs);
            // The alt-az result is passed by reference to calcXYfromRADec, so the altitude tested
            // next is whatever value that call leaves there.
            calcXYfromRADec(0.0, 90.0, ref x, ref y, ref azAlt.Az, ref azAlt.Alt);
            // Only altitude is tested, strictly above 0. The azimuth window is not applied, so a
            // pole above the horizon is drawn even if it is outside the chart's azimuth range.
            if (azAlt.Alt > 0)
            {
                gdco.DrawCelestialPole(x, y, "NCP", 15);
            }

            azAlt = gradec.RADecToAltAz(0, -90, o.longitudeDegrees, o.latitudeRads, o.localDay, o.localMonth, o.localYear, o.localTime, o.daylightSaving, o.timeZoneHrs);
            calcXYfromRADec(0.0, -90.0, ref x, ref y, ref azAlt.Az, ref azAlt.Alt);
            if (azAlt.Alt > 0)
            {
                gdco.DrawCelestialPole(x, y, "SCP", 15);
            }
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);

        }
    }
}
