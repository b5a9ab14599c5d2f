/*
 * Plots everything on the planisphere apart from the star field: constellation labels, catalogue
 * deep-sky objects, planets, comets, the user horizon and the Moon. It also holds the form's
 * reset, rotation, timer and exit handlers. Each sky object's RA and Dec go through
 * radec.RADecToAltAz for the date, time and site read from the two pickers. The result then goes
 * through calcPlanesphereXYfromAltAZ, which applies the shared rotation, radius and centre to give
 * chart pixels. Catalogue objects, planets, comets and the Moon are appended to gChartObjects so
 * the chart can look them up later by pixel position. The rotation and refresh handlers change
 * shared state such as gRotationDegrees and then call drawChart to redraw.
 */
using EvroRio;
using AWBPlanetsLib;
using System;
using System.Globalization;
using ObneFen;
using AWBDALLib;
using AWBPlanetsVSOP87Lib;
using AWBLibCometsMP;

namespace astro
{
    public partial class frmPlanisphere : System.Windows.Forms.Form
    {
        /// <summary>
        /// Draws constellation names and each enabled overlay in a fixed order: constellations,
        /// Messier, Caldwell, observing list, planets, comets, NGC best, then NGC2021. Each
        /// catalogue section is gated by its checkbox. Apart from planets, a section draws only
        /// objects with altitude strictly above zero. Every drawn catalogue object is appended to
        /// gChartObjects, and this method never removes entries from it.
        /// </summary>
        private void drawPlanesphereConstellationObjects()
        {
            double ra, dec;
            // Used only by the NGC2021 section, where its filter decides which entries are drawn.
            NGC2021 ngc2021 = new NGC2021();

            try
            {
                // Shared by all sections; each one replaces it with the result of a set…Values
                // call before adding it to gChartObjects.
                ChartObjectsDataSets.AllChartObjects chartObject = new ChartObjectsDataSets.AllChartObjects();
                int xPos;
                int yPos;
                // Read once, so every object in this pass is placed for the same instant and site.
                GetDateTimeLocation.CurrDateTimeLatLong localDTLL = GetDateTimeLocation.GetCurrentDateTimeLatLong(dtpDateLocal.Value, dtpTimeLocal.Value);
                // Only the comet section uses this, to fetch the comet list.
                DataAccessLayer dataAccessLayer = new DataAccessLayer();

                // constellation names
                for (int c = 1, loopTo = ChartObjectsDataSets.totalConst; c <= loopTo; c++)
                {
                    // Constellation arrays are read from index 1 to totalConst inclusive. MidRA
                    // and MidDec give the point where the name is printed.
                    ra = ChartObjectsDataSets.constellations[c].MidRA;
                    dec = ChartObjectsDataSets.constellations[c].MidDec;
                    RADecToAltAzType.RADecResult alt_az = radec.RADecToAltAz(ra, dec, localDTLL.longitudeDegrees, localDTLL.latitudeRads, localDTLL.localDay, localDTLL.localMonth, localDTLL.localYear, localDTLL.localTime, localDTLL.daylightSaving, localDTLL.timeZoneHrs);
                    // An altitude of exactly 0 counts as below the horizon and is skipped.
                    if (alt_az.Alt > 0)
                    {
                        (xPos, yPos) = calcPlanesphereXYfromAltAZ(alt_az.Alt, alt_az.Az);
                        // The pen position is set even when names are hidden, because only the
                        // print call below checks the checkbox.
                        gGraphics.AWBCurrentX = xPos;
                        gGraphics.AWBCurrentY = yPos;
                        if (chkDisplayConstNames.Checked)
                            gGraphics.AwbPrintText(ChartObjectsDataSets.constellations[c].Name, gGraphics.AWBCurrentX, gGraphics.AWBCurrentY, globalSettings.ColourChartConstNames, globalSettings.FontChartConstellationName);
                    }
                }

                // messier objects

                if (chkDisplayMessier.Checked)
                {
                    {
                        // The Messier range is fixed at 1 to 110, so the messier array must be
                        // usable at indices 1 to 110.
                        for (var m = 1; m <= 110; m++)
                        {
                            ra = ChartObjectsDataSets.messier[m].RA;
                            dec = ChartObjectsDataSets.messier[m].Dec;
                            RADecToAltAzType.RADecResult alt_az = radec.RADecToAltAz(ra, dec, localDTLL.longitudeDegrees, localDTLL.latitudeRads, localDTLL.localDay, localDTLL.localMonth, localDTLL.localYear, localDTLL.localTime, localDTLL.daylightSaving, localDTLL.timeZoneHrs);
                            if (alt_az.Alt > 0)
                            {
                                (xPos, yPos) = calcPlanesphereXYfromAltAZ(alt_az.Alt, alt_az.Az);
                                // DrawDSO takes the catalogue, the object's type code, the
                                // size/magnitude flag, the pixel position, the magnitude as a
                                // float and the largest size in arcminutes.
                                gdco.DrawDSO(DrawConstObject.DSOCatalogue.Messier, ChartObjectsDataSets.messier[m].chartObjectType, chkDisplaySizeMagDSO.Checked, xPos, yPos, (float)ChartObjectsDataSets.messier[m].Mag, ChartObjectsDataSets.messier[m].maxSizeArcMins);
                                //this holds all objects that can be clicked on
                                chartObject = currentDSOobject.setValues(ChartObjectsDataSets.CatalogueType.Messier, m, xPos, yPos);
                                // The stored catalogue type and index m are what let a later click
                                // on this pixel position find messier[m] again.
                                gChartObjects.Add(chartObject);
                                // write messier number below the drawn galaxy
                                gGraphics.AWBCurrentX = xPos + 10;
                                // Subtracting from Y moves the label up, because screen Y grows
                                // downward, so labels sit 10 px right of and 10 px above the
                                // symbol.
                                gGraphics.AWBCurrentY = yPos - 10;
                                gGraphics.AwbPrintText("M " + ChartObjectsDataSets.messier[m].no, gGraphics.AWBCurrentX, gGraphics.AWBCurrentY, globalSettings.ColourChartObjectText, globalSettings.FontChartConstellationObject);
                            }
                        }
                    }
                }

                // caldwell Objects

                if (chkDisplayCaldwell.Checked)
                {
                    {
                        // Bounded by the count of Caldwell entries loaded, so nothing runs when
                        // none are loaded.
                        for (int c = 1, loopTo1 = ChartObjectsDataSets.CaldwellNbrLoaded; c <= loopTo1; c++)
                        {
                            ra = ChartObjectsDataSets.caldwell[c].RA;
                            dec = ChartObjectsDataSets.caldwell[c].Dec;
                            RADecToAltAzType.RADecResult alt_az = radec.RADecToAltAz(ra, dec, localDTLL.longitudeDegrees, localDTLL.latitudeRads, localDTLL.localDay, localDTLL.localMonth, localDTLL.localYear, localDTLL.localTime, localDTLL.daylightSaving, localDTLL.timeZoneHrs);
                            if (alt_az.Alt > 0)
                            {
                                (xPos, yPos) = calcPlanesphereXYfromAltAZ(alt_az.Alt, alt_az.Az);
                                gdco.DrawDSO(DrawConstObject.DSOCatalogue.Caldwell, ChartObjectsDataSets.caldwell[c].chartObjectType, chkDisplaySizeMagDSO.Checked, xPos, yPos, (float)ChartObjectsDataSets.caldwell[c].Mag, ChartObjectsDataSets.caldwell[c].maxSizeArcMins);
                                //this holds all objects that can be clicked on
                                chartObject = currentDSOobject.setValues(ChartObjectsDataSets.CatalogueType.Caldwell, c, xPos, yPos);
                                gChartObjects.Add(chartObject);
                                chartObject.Xpos = xPos;
                                chartObject.YPos = yPos;
                                // write numBer

                                gGraphics.AWBCurrentX = xPos + 10;
                                gGraphics.AWBCurrentY = yPos - 10;
                                gGraphics.AwbPrintText("C " + ChartObjectsDataSets.caldwell[c].no, gGraphics.AWBCurrentX, gGraphics.AWBCurrentY, globalSettings.ColourChartObjectText, globalSettings.FontChartConstellationObject);
                            }
                        }
                    }
                }

                // my objects
                if (chkDisplayMyObjects.Checked)
                {
                    {
                        // Observing-list entries are stored with CatalogueType.Designation and
                        // index c. Their label is "OBL " followed by the designation instead of a
                        // number.
                        for (int c = 1, loopTo2 = AWBDALLib.ChartObjectsDataSets.ObsListNbrLoaded; c <= loopTo2; c++)
                        {
                            ra = ChartObjectsDataSets.ObsListObjects[c].RA;
                            dec = ChartObjectsDataSets.ObsListObjects[c].Dec;
                            RADecToAltAzType.RADecResult alt_az = radec.RADecToAltAz(ra, dec, localDTLL.longitudeDegrees, localDTLL.latitudeRads, localDTLL.localDay, localDTLL.localMonth, localDTLL.localYear, localDTLL.localTime, localDTLL.daylightSaving, localDTLL.timeZoneHrs);
                            if (alt_az.Alt > 0)
                            {
                                (xPos, yPos) = calcPlanesphereXYfromAltAZ(alt_az.Alt, alt_az.Az);
                                gdco.DrawDSO(DrawConstObject.DSOCatalogue.OBL, ChartObjectsDataSets.ObsListObjects[c].chartObjectType, chkDisplaySizeMagDSO.Checked, xPos, yPos, (float)ChartObjectsDataSets.ObsListObjects[c].Mag, ChartObjectsDataSets.ObsListObjects[c].maxSizeArcMins);
                                //this holds all objects that can be clicked on
                                chartObject = currentDSOobject.setValues(ChartObjectsDataSets.CatalogueType.Designation, c, xPos, yPos);
                                gChartObjects.Add(chartObject);
                                chartObject.Xpos = xPos;
                                chartObject.YPos = yPos;
                                // write designation

                                gGraphics.AWBCurrentX = xPos + 10;
                                gGraphics.AWBCurrentY = yPos - 10;
                                gGraphics.AwbPrintText("OBL " + ChartObjectsDataSets.ObsListObjects[c].designation, gGraphics.AWBCurrentX, gGraphics.AWBCurrentY, globalSettings.ColourChartObjectText, globalSettings.FontChartConstellationObject);
                            }
                        }
                    }
                }

                // Planets
                if (chkDisplayPlanets.Checked)
                {
                    {
                        // Fills ChartObjectsDataSets.planetData for the current date and site. The
                        // loop below reads RA, Dec, Mag, Size and pname from it, so this call must
                        // come first.
                        planets.CalcPlanetPositions(localDTLL.localDate, localDTLL.timeZoneHrs, localDTLL.daylightSaving, localDTLL.latitudeDegrees, localDTLL.longitudeDegrees);

                        // Planet arrays are read at indices 1 to 8.
                        for (var c = 1; c <= 8; c++)
                        {
                            RADecToAltAzType.RADecResult alt_az = radec.RADecToAltAz(ChartObjectsDataSets.planetData.RA[c], ChartObjectsDataSets.planetData.Dec[c], localDTLL.longitudeDegrees, localDTLL.latitudeRads, localDTLL.localDay, localDTLL.localMonth, localDTLL.localYear, localDTLL.localTime, localDTLL.daylightSaving, localDTLL.timeZoneHrs);
                            (xPos, yPos) = calcPlanesphereXYfromAltAZ(alt_az.Alt, alt_az.Az);
                            // Unlike the other sections, an altitude of exactly 0 is drawn.
                            // Planets below the horizon are also drawn when
                            // SolarSystemShowPlanetsAndSunBelowHorizon is set, which is why the
                            // pixel position is computed before this test.
                            if (alt_az.Alt >= 0 | (alt_az.Alt < 0 & globalSettings.SolarSystemShowPlanetsAndSunBelowHorizon))
                            {
                                // Planets use the fixed type code "PLT". Their size is rounded to
                                // whole arcminutes.
                                gdco.DrawDSO(DrawConstObject.DSOCatalogue.Planet, "PLT", chkDisplaySizeMagDSO.Checked, xPos, yPos, (float)ChartObjectsDataSets.planetData.Mag[c], (int)System.Math.Round(ChartObjectsDataSets.planetData.Size[c]));
                                //this holds all objects that can be clicked on
                                chartObject = currentDSOobject.setValues(ChartObjectsDataSets.CatalogueType.Planet, c, xPos, yPos);
                                gChartObjects.Add(chartObject);
                                // write planet name

                                gGraphics.AWBCurrentX = xPos + 10;
                                gGraphics.AWBCurrentY = yPos - 10;
                                gGraphics.AwbPrintText(ChartObjectsDataSets.planetData.pname[c], gGraphics.AWBCurrentX, gGraphics.AWBCurrentY, globalSettings.ColourChartObjectText, globalSettings.FontChartConstellationObject);
                            }
                        }
                    }
                }

                // Comets
                if (chkDisplayComets.Checked)
                {
                    {
                        // Declared once and overwritten for each comet, so no value carries
                        // meaning from one comet to the next.
                        double argumentOfPerihelionJ2000Deg;
                        double dayOfPeri;
                        int monthOfPeri, yearOfPeri;
                        double periAU;
                        double eccentricity;
                        int startingequinox;
                        int endingequinox;
                        int ihr1 = 0, imn1 = 0;
                        double sec1 = 0;

                        double earthJD;
                        int earthM;
                        int earthY;

                        double secondJD;
                        int secondM;
                        int secondY;

                        // values returned by the comet calculation
                        double calcValue1 = 0;
                        double calcValue2 = 0;
                        string calcText1 = "";
                        double calcValue3 = 0;
                        double calcValue4 = 0;
                        string calcText2 = "";
                        // raHr and deg receive the comet's RA in hours and Dec in degrees. They
                        // are the only outputs used for plotting and labelling.
                        double raHr = 0;
                        double deg = 0;
                        string calcText3 = "";

                        int hr2 = 0, mn2 = 0;
                        double sec2 = 0;

                        // not really a PetitionListCount, it is a count of all comets from database can be 0 or larger

                        int recCount = 0;

                        // not really a PetitionListIndex, it is a index all comets from database can be 0 or larger
                        int recIndex = 0;

                        System.Collections.Generic.List<MPCcometList> cometList = default;
                        // The whole comet table comes back as a list. recCount and recIndex are
                        // passed by reference to the data layer.
                        cometList = dataAccessLayer.getAllCometsAsList(ref recCount, ref recIndex);
                        int cometDispX;                                           // Chart X position
                        int cometDispY;                                           // Chart Y position
                        foreach (var cometRow in cometList)
                        {
                            // Only comets flagged for charts get their elements parsed and a
                            // position computed.
                            if (cometRow.DisplayOnCharts)
                            {
                                // have to put into a format needed by the comet calculation subss
                                // inclination (degrees)
                                double inclinationDegrees = Convert.ToDouble(cometRow.InclinationJ2000Degrees, CultureInfo.InvariantCulture);

                                // long ascending node (J2000) degrees
                                double longitudeOfAscendingNodeJ2000Degrees = Convert.ToDouble(cometRow.LongitudeOfAscendingNodeJ2000Degrees, CultureInfo.InvariantCulture);

                                // ' arg of perihellio J2000 degreees
                                argumentOfPerihelionJ2000Deg = Convert.ToDouble(cometRow.ArgumentOfPerihelionJ2000Degrees, CultureInfo.InvariantCulture);

                                // day of perihellion passsage
                                dayOfPeri = Convert.ToDouble(cometRow.DayOfPerihelionPassage, CultureInfo.InvariantCulture);

                                // month of perihellion passage
                                monthOfPeri = Convert.ToInt32(cometRow.MonthOfPerihelionPassage, CultureInfo.InvariantCulture);

                                // ' year of perihellion passage
                                yearOfPeri = Convert.ToInt32(cometRow.YearOfPerihelionPassage, CultureInfo.InvariantCulture);

                                // perihelion distance in au
                                periAU = Convert.ToDouble(cometRow.PerihelionDistanceAU, CultureInfo.InvariantCulture);

                                // eccentricity
                                eccentricity = Convert.ToDouble(cometRow.Eccentricity, CultureInfo.InvariantCulture);

                                // starting equinox
                                startingequinox = Convert.ToInt32(2000);

                                //  ending equinox
                                endingequinox = Convert.ToInt32(2000);

                                // get Utc equivalent of the local time selected for conventional correct inputs
                                DateTime selectedLocalDateTime = new DateTime(localDTLL.localYear, localDTLL.localMonth, localDTLL.localDay, localDTLL.localHr, localDTLL.localMin, 0);
                                // The chosen local minute is converted to UTC with the zone offset
                                // and daylight-saving flag. Seconds are set to 0 in the local
                                // value.
                                DateTime selectedUtcDateTime = calc.LocalToUTC(selectedLocalDateTime, Convert.ToDouble(localDTLL.timeZoneHrs), localDTLL.daylightSaving);
                                // This is the day of the month plus a fraction of a day, not a
                                // full Julian date. For example, 14:30 UTC on the 5th gives 5 +
                                // 870/1440 ≈ 5.604. Dividing by 1440.0 keeps the division in
                                // floating point.
                                earthJD = selectedUtcDateTime.Day + ((selectedUtcDateTime.Hour * 60) + selectedUtcDateTime.Minute) / 1440.0;
                                earthM = selectedUtcDateTime.Month;
                                earthY = selectedUtcDateTime.Year;
                                // The second date passed to CometCalc is the same instant as the
                                // first.
                                secondJD = selectedUtcDateTime.Day + ((selectedUtcDateTime.Hour * 60) + selectedUtcDateTime.Minute) / 1440.0;
                                secondM = selectedUtcDateTime.Month;
                                secondY = selectedUtcDateTime.Year;

                                // Run comet calculation logic
                                comets.CometCalc(inclinationDegrees, longitudeOfAscendingNodeJ2000Degrees, argumentOfPerihelionJ2000Deg, dayOfPeri, monthOfPeri, yearOfPeri, periAU, eccentricity, startingequinox, endingequinox, earthJD, earthM, earthY, secondJD, secondM, secondY, ref calcValue1, ref calcValue2, ref calcText1, ref calcValue3, ref calcValue4, ref calcText2, ref raHr, ref deg, ref calcText3);

                                // Now that RA & Dec are calculated need to get Alt & Az
                                RADecToAltAzType.RADecResult alt_az = radec.RADecToAltAz(raHr, deg, localDTLL.longitudeDegrees, localDTLL.latitudeRads, localDTLL.localDay, localDTLL.localMonth, localDTLL.localYear, localDTLL.localTime, localDTLL.daylightSaving, localDTLL.timeZoneHrs);

                                // Comets at or below the horizon are neither drawn nor made
                                // clickable.
                                if (alt_az.Alt > 0)
                                {
                                    (cometDispX, cometDispY) = calcPlanesphereXYfromAltAZ(alt_az.Alt, alt_az.Az);
                                    // Comets are drawn without size or magnitude. NO_MAG values
                                    // go in those arguments and the size/mag flag is forced off.
                                    gdco.DrawDSO(DrawConstObject.DSOCatalogue.Comet, "CMT", false, cometDispX, cometDispY, DrawConstObject.NO_MAG, DrawConstObject.NO_MAG);

                                    // initialize variable new value will be reinitialized after this block
                                    // use values to draw on chart
                                    chartObject.Initialize();
                                    // RA hours are split into hours, minutes and seconds. Only
                                    // HH:MM reaches the stored text.
                                    calc.DecimalToHMS(raHr, ref ihr1, ref imn1, ref sec1);
                                    calc.DecimalToHMS(deg, ref hr2, ref mn2, ref sec2);
                                    // The sign is taken from deg rather than from hr2. This way a
                                    // declination such as -0.5 degrees, whose whole-degree part is
                                    // zero, still shows a minus sign. DesignationAndName fills
                                    // both the name and the description slots.
                                    chartObject = currentDSOobject.setCometValues(ChartObjectsDataSets.CatalogueType.Comet, cometDispX, cometDispY, cometRow.DesignationAndName, ihr1.ToString("00") + ":" + imn1.ToString("00"), (deg < 0 ? "-" : "") + Math.Abs(hr2).ToString("00") + ":" + mn2.ToString("00"), cometRow.DesignationAndName, "", "", "", raHr, deg);
                                    gChartObjects.Add(chartObject);

                                    // write name next to comet
                                    gGraphics.AWBCurrentX = cometDispX + 10;
                                    gGraphics.AWBCurrentY = cometDispY - 10;
                                    // The label is the comet's designation and name, at the same
                                    // 10-pixel offset used by the other catalogues.
                                    gGraphics.AwbPrintText(cometRow.DesignationAndName, gGraphics.AWBCurrentX, gGraphics.AWBCurrentY, globalSettings.ColourChartObjectText, globalSettings.FontChartConstellationObject);
                                }
                            }
                        }
                    }
                }  // end of comets

                // NGC_Best

                if (chkDisplayNGCBest.Checked)
                {
                    // NGC best entries are read from index 1 to NGCFinest.Total.
                    for (int c = 1, loopTo3 = ChartObjectsDataSets.NGCFinest.Total; c <= loopTo3; c++)
                    {
                        // & binds tighter than |. An entry passes if it has a Caldwell number and
                        // NGCBestDisplayCaldwell is set, or a Messier number and
                        // NGCBestDisplayMessier is set, or neither number. An entry with both
                        // numbers shows if either flag is set.
                        if (ChartObjectsDataSets.NGCFinest.pos[c].CaldwellNbr.Length > 0 & globalSettings.NGCBestDisplayCaldwell | ChartObjectsDataSets.NGCFinest.pos[c].MsrNbr.Length > 0 & globalSettings.NGCBestDisplayMessier | ChartObjectsDataSets.NGCFinest.pos[c].CaldwellNbr.Length == 0 & ChartObjectsDataSets.NGCFinest.pos[c].MsrNbr.Length == 0)
                        {
                            ra = ChartObjectsDataSets.NGCFinest.pos[c].RA;
                            dec = ChartObjectsDataSets.NGCFinest.pos[c].Dec;
                            RADecToAltAzType.RADecResult alt_az = radec.RADecToAltAz(ra, dec, localDTLL.longitudeDegrees, localDTLL.latitudeRads, localDTLL.localDay, localDTLL.localMonth, localDTLL.localYear, localDTLL.localTime, localDTLL.daylightSaving, localDTLL.timeZoneHrs);
                            if (alt_az.Alt > 0)
                            {
                                (xPos, yPos) = calcPlanesphereXYfromAltAZ(alt_az.Alt, alt_az.Az);
                                // Magnitude is cast to float for DrawDSO, and the stored index c
                                // lets a click map back to NGCFinest.pos[c].
                                gdco.DrawDSO(DrawConstObject.DSOCatalogue.NGC2021Best, ChartObjectsDataSets.NGCFinest.pos[c].chartObjectType, chkDisplaySizeMagDSO.Checked, xPos, yPos, (float)ChartObjectsDataSets.NGCFinest.pos[c].Magnitude, ChartObjectsDataSets.NGCFinest.pos[c].maxSizeArcMins);                                //this holds all objects that can be clicked on
                                chartObject = currentDSOobject.setValues(ChartObjectsDataSets.CatalogueType.NGC2021Best, c, xPos, yPos);
                                gChartObjects.Add(chartObject);
                                // write no below the drawn galaxy
                                gGraphics.AWBCurrentX = xPos + 10;
                                gGraphics.AWBCurrentY = yPos - 10;
                                // Only "N" produces an NGC label; any other value, including
                                // empty, is labelled IC.
                                if (ChartObjectsDataSets.NGCFinest.pos[c].ngcoric == "N")
                                    gGraphics.AwbPrintText("NGC " + ChartObjectsDataSets.NGCFinest.pos[c].id, gGraphics.AWBCurrentX, gGraphics.AWBCurrentY, globalSettings.ColourChartObjectText, globalSettings.FontChartConstellationObject);
                                else
                                    gGraphics.AwbPrintText("IC " + ChartObjectsDataSets.NGCFinest.pos[c].id, gGraphics.AWBCurrentX, gGraphics.AWBCurrentY, globalSettings.ColourChartObjectText, globalSettings.FontChartConstellationObject);
                            }
                        }
                    }
                }

                // NGC2021
                if (chkDisplayNGC.Checked)
                {
                    {
                        // Holds the label text; it is rebuilt for each drawn entry.
                        string drawNGC;
                        for (int c = 1, loopTo4 = ChartObjectsDataSets.NGC2021.Total; c <= loopTo4; c++)
                        {
                            // The magnitude, size, type and the NGC filter settings all go to
                            // ChkNGC2021Filter. Altitude is computed only for entries it accepts.
                            if (ngc2021.ChkNGC2021Filter(ChartObjectsDataSets.NGC2021.pos[c].VMAG, ChartObjectsDataSets.NGC2021.pos[c].Xsize, ChartObjectsDataSets.NGC2021.pos[c].Ysize, ChartObjectsDataSets.NGC2021.pos[c].chartObjectType, globalSettings.NGCFilterActive, globalSettings.NGCShowIfSmallerThan, globalSettings.NGCShowIfDimmerThan, globalSettings.NGCExcludeUnknownBrightness, globalSettings.NGCBrightThreshold, globalSettings.NGCExcludeUnknownSize, globalSettings.NGCSizeThreshold, globalSettings.NGCShowStars, globalSettings.NGCShowGC, globalSettings.NGCShowGAL, globalSettings.NGCShowNEB, globalSettings.NGCShowOC, globalSettings.NGCShowPN, globalSettings.NGCShowOther))
                            {
                                ra = ChartObjectsDataSets.NGC2021.pos[c].RA;
                                dec = ChartObjectsDataSets.NGC2021.pos[c].Dec;
                                RADecToAltAzType.RADecResult alt_az = radec.RADecToAltAz(ra, dec, localDTLL.longitudeDegrees, localDTLL.latitudeRads, localDTLL.localDay, localDTLL.localMonth, localDTLL.localYear, localDTLL.localTime, localDTLL.daylightSaving, localDTLL.timeZoneHrs);
                                if (alt_az.Alt > 0)
                                {
                                    (xPos, yPos) = calcPlanesphereXYfromAltAZ(alt_az.Alt, alt_az.Az);
                                    // VMAG is passed straight through, and the largest size is
                                    // rounded to whole arcminutes.
                                    gdco.DrawDSO(DrawConstObject.DSOCatalogue.NGC2021, ChartObjectsDataSets.NGC2021.pos[c].chartObjectType, chkDisplaySizeMagDSO.Checked, xPos, yPos, ChartObjectsDataSets.NGC2021.pos[c].VMAG, (int)System.Math.Round(ChartObjectsDataSets.NGC2021.pos[c].maxSizeArcMins));                                                               //this holds all objects that can be clicked on
                                    chartObject = currentDSOobject.setValues(ChartObjectsDataSets.CatalogueType.NGC2021, c, xPos, yPos);
                                    gChartObjects.Add(chartObject);
                                    // write no below the drawn galaxy
                                    gGraphics.AWBCurrentX = xPos + 10;
                                    gGraphics.AWBCurrentY = yPos - 10;
                                    // As in the NGC best section, "N" gives an NGC prefix and
                                    // anything else gives IC.
                                    if (ChartObjectsDataSets.NGC2021.pos[c].NGCorIC == "N")
                                        drawNGC = "NGC " + ChartObjectsDataSets.NGC2021.pos[c].no;
                                    else
                                        drawNGC = "IC " + ChartObjectsDataSets.NGC2021.pos[c].no;
                                    gGraphics.AwbPrintText(drawNGC, gGraphics.AWBCurrentX, gGraphics.AWBCurrentY, globalSettings.ColourChartObjectText, globalSettings.FontChartConstellationObject);
                                }
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                // One exception ends the whole pass, so sections after the failing one are not
                // drawn for this call.
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Draws the user's horizon profile from stored altitude/azimuth points, either as an
        /// outline or as a filled area, depending on UserHorizonFill.
        /// </summary>
        private void DrawUserDefinedHorizon()
        {
            try
            {
                // The points are reloaded from the data layer on every call into
                // ChartObjectsDataSets.UserHorizonPoints.
                dal.getAllUserHorizonPoints();
                int nbrPoints = AWBDALLib.ChartObjectsDataSets.UserHorizonPoints.Count;
                // With no stored points, nothing is drawn.
                if (nbrPoints == 0)
                    return;

                // Sized to the point count, so each stored point fills exactly one slot.
                System.Drawing.Point[] userHorizon = new System.Drawing.Point[nbrPoints];

                int i = 0;
                int xPos;
                int yPos;
                if (!globalSettings.UserHorizonFill)
                {
                    foreach (System.Drawing.Point point in ChartObjectsDataSets.UserHorizonPoints)
                    {
                        (xPos, yPos) = calcPlanesphereXYfromAltAZ(point.Y, point.X);
                        userHorizon[i].X = xPos;
                        userHorizon[i++].Y = yPos;
                    }
                    if (!globalSettings.UserHorizonFill)
                        gGraphics.AwbDrawCurve(userHorizon, globalSettings.UserHorizonLineColour, nbrPoints - 1, globalSettings.UserHorizonLineSize);
                }
                if (globalSettings.UserHorizonFill)
                {
                    // Holds the user points followed by 361 points at altitude 1 for azimuths 0 to
                    // 360 inclusive. For example, 10 user points give an array of 371.
                    System.Drawing.Point[] drawPoints = new System.Drawing.Point[nbrPoints + 361];
                    i = 0;
                    foreach (System.Drawing.Point point in AWBDALLib.ChartObjectsDataSets.UserHorizonPoints)
                    {
                        (xPos, yPos) = calcPlanesphereXYfromAltAZ(point.Y, point.X);
                        drawPoints[i].X = xPos;
                        drawPoints[i++].Y = yPos;
                    }
                    // Azimuth 360 lands on the same spot as 0, which closes the ring along the
                    // chart edge.
                    for (var az = 0; az <= 360; az++)
                    {
                        (xPos, yPos) = calcPlanesphereXYfromAltAZ(1, az);
                        drawPoints[i].X = xPos;
                        drawPoints[i++].Y = yPos;
                    }
                    // The count passed is nbrPoints + 360, while the array holds nbrPoints + 361
                    // points.
                    gGraphics.AwbFillPolygon(drawPoints, globalSettings.UserHorizonFillColour, nbrPoints + 360);
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Computes the Moon's RA/Dec and altitude for the picker time, and its phase, age and
        /// rise/set message for the picker day. It draws a small Moon on the chart when it is above
        /// the horizon and always redraws the separate Moon presence box. A clickable entry is then
        /// added, with hover text showing rise/set and phase.
        /// </summary>
        private void drawMoon()
        {
            AWBMoonLib.Moon moon;
            AWBMoonLib.Moon.MoonData moonData;
            try
            {
                AWBMoonLib.MoonPoistion moonPos = new AWBMoonLib.MoonPoistion();
                moon = new AWBMoonLib.Moon();
                GetDateTimeLocation.CurrDateTimeLatLong localDTLL = GetDateTimeLocation.GetCurrentDateTimeLatLong(dtpDateLocal.Value, dtpTimeLocal.Value);
                // get moon ra dec
                double ra;
                double dec;
                double distance;
                double parallax;
                ra = 0;
                dec = 0;
                distance = 0;
                parallax = 0;
                // Hour and minute are narrowed to short for this call. RA, Dec, distance and
                // parallax come back by reference, and only RA and Dec are used afterwards.
                moonPos.CalcMoonRADec(localDTLL.localDate, (short)localDTLL.localHr, (short)localDTLL.localMin, localDTLL.timeZoneHrs, localDTLL.daylightSaving, localDTLL.latitudeDegrees, localDTLL.longitudeDegrees, ref ra, ref dec, ref distance, ref parallax);
                // get moon alt az
                RADecToAltAzType.RADecResult alt_az = radec.RADecToAltAz(ra, dec, localDTLL.longitudeDegrees, localDTLL.latitudeRads, localDTLL.localDay, localDTLL.localMonth, localDTLL.localYear, localDTLL.localTime, localDTLL.daylightSaving, localDTLL.timeZoneHrs);
                // Phase, age and the rise/set message come from this call, with 12.0 passed as the
                // last argument.
                moonData = moon.CalcMoonData(localDTLL.localDay, localDTLL.localMonth, localDTLL.localYear, localDTLL.timeZoneHrs, localDTLL.daylightSaving, localDTLL.latitudeDegrees, localDTLL.longitudeDegrees, 12.0d);
                int xPos = 0;
                int yPos = 0;
                // When the Moon is at or below the horizon, xPos and yPos stay 0. The clickable
                // entry below is still added with those coordinates.
                if (alt_az.Alt > 0)
                {
                    (xPos, yPos) = calcPlanesphereXYfromAltAZ(System.Convert.ToSingle(alt_az.Alt), System.Convert.ToSingle(alt_az.Az));
                    // The phase is rounded to a whole percent. The last argument is 0.5 here and 1
                    // in the presence box.
                    gdco.DrawMoon(xPos, yPos, (int)System.Math.Round(moonData.phasePcnt), (float)moonData.ageDays, 0.5f);
                }

                // draw the moon in the moon presence box
                gMoonGraphics.AwbFillRectangle(0, 0, picMoonPresence.Width, picMoonPresence.Height, System.Drawing.Color.Black);
                // The box's Moon uses a fixed centre of (75, 50), and the text lines below sit 18
                // pixels apart from y = 100.
                gMoondco.DrawMoon(75, 50, (int)System.Math.Round(moonData.phasePcnt), (float)moonData.ageDays, 1);
                gMoonGraphics.AwbPrintText(moonData.riseSetEvents.pMoonRiseSetMsg, 5, 100, globalSettings.ColourChartObjectText, globalSettings.FontChartGridAxisLabels);
                // Convert.ToInt32 rounds halves to even, so a phase of 50.5 shows as 50%.
                gMoonGraphics.AwbPrintText("Phase: " + System.Convert.ToInt32(moonData.phasePcnt) + "%", 5, 118, globalSettings.ColourChartObjectText, globalSettings.FontChartGridAxisLabels);
                // Age is formatted with two integer digits and one decimal place using the
                // invariant culture, so 7.4 shows as "07.4".
                gMoonGraphics.AwbPrintText("Age: " + moonData.ageDays.ToString("00.0", CultureInfo.InvariantCulture) + " days", 5, 136, globalSettings.ColourChartObjectText, globalSettings.FontChartGridAxisLabels);
                // Sets gMoonBmp as the box image so the drawing becomes visible.
                picMoonPresence.Image = gMoonBmp;


                //Store Moon Rise and Set text to display when mouse hovers over clickable object
                //  Convert RA and Dec to time for display
                ChartObjectsDataSets.AllChartObjects chartObject = new ChartObjectsDataSets.AllChartObjects();
                chartObject.Initialize();

                int hr1 = 0, mn1 = 0;
                double sec1 = 0;

                int hr2 = 0, mn2 = 0;
                double sec2 = 0;
                // RA is split into hours and minutes, and Dec into degrees and arcminutes, for the
                // stored display strings.
                calc.DecimalToHMS(ra, ref hr1, ref mn1, ref sec1);
                calc.DecimalToHMS(dec, ref hr2, ref mn2, ref sec2);
                // As with comets, the Dec sign comes from dec itself so values between 0 and -1
                // degree keep their minus sign. The hover text joins the rise/set message with the
                // rounded phase.
                chartObject = currentDSOobject.setMoonValues(ChartObjectsDataSets.CatalogueType.Moon, xPos, yPos, "Moon", hr1.ToString("00") + ":" + mn1.ToString("00"), (dec < 0 ? "-" : "") + Math.Abs(hr2).ToString("00") + ":" + mn2.ToString("00"), moonData.riseSetEvents.pMoonRiseSetMsg + "  Phase: " + System.Convert.ToInt32(moonData.phasePcnt) + "%", "", "", "", ra, dec);
                gChartObjects.Add(chartObject);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Converts an altitude and azimuth to chart pixels using the shared rotation, planisphere
        /// radius and centre point. If the calculation throws, the error is reported and (0, 0) is
        /// returned, so the caller plots that object at the top-left corner.
        /// </summary>
        public (int x, int y) calcPlanesphereXYfromAltAZ(double pAlt, double pAz)
        {
            try
            {
                int xPos = 0;
                int yPos = 0;
                calcPlanesphere.calcPlanesphereXYfromAltAZ(pAlt, pAz, ref xPos, ref yPos, gRotationDegrees, gPlanesphereRadius, gPlanesphereCp.X, gPlanesphereCp.Y);
                return (xPos, yPos);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
                return (0, 0);
            }
        }

        /// <summary>
        /// Closes the form. Any exception raised while closing is reported instead of propagated.
        /// </summary>
        public void keyExit()
        {
            try
            {
                Close();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Any click on this control redraws the whole chart so the current star-name limit takes
        /// effect.
        /// </summary>
        private void starNameLimit_Click(object sender, EventArgs e)
        {
            try
            {
                // refresh chart
                drawChart();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Redraws the whole chart on click so the current magnitude limit takes effect.
        /// </summary>
        private void starMagLimit_Click(object sender, EventArgs e)
        {
            try
            {
                // refresh chart
                drawChart();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Returns the chart to its default view: no rotation, with the date and time pickers set
        /// to now.
        /// </summary>
        private void cmdReset_Click(object sender, EventArgs e)
        {
            try
            {
                gRotationDegrees = 0;
                // Formatting the current time to whole seconds and parsing it back with the
                // invariant culture gives a DateTime with no fraction of a second.
                DateTime dateTime = DateTime.ParseExact(DateTime.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture) + " " + DateTime.Now.ToString("HH:mm:ss", CultureInfo.InvariantCulture), "dd/MM/yyyy HH:mm:ss", CultureInfo.InvariantCulture);
                dtpDateLocal.Value = DateTime.Now.Date;
                dtpTimeLocal.Value = dateTime;
                // Updates the MDI parent's sun and moon display for the newly chosen date.
                My.MyProject.Forms.frmMDI.ShowMDITodaysSunAndMoon(dtpDateLocal.Value);
                dtpDateLocal.Focus();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        private void checkAnimateNow_CheckedChanged(object sender, EventArgs e)
        {
            try
            {
                // The setting is in seconds and the timer needs milliseconds, so for example 30
                // becomes 30000.
                tmrNow.Interval = globalSettings.StarChartAutoRefreshSecs * 1000;
                tmrNow.Enabled = chkSyncTimeToNow.Checked;
                // While gLoading is set, turning sync on only arms the timer. Otherwise one tick
                // runs at once so the chart jumps to the current time without waiting a full
                // interval.
                if (chkSyncTimeToNow.Checked & !gLoading)
                    tmrNow_Tick(sender, e);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Rotates the chart by subtracting one azimuth grid step from gRotationDegrees, then
        /// redraws.
        /// </summary>
        private void btnRotateChartClockwise_Click(object sender, EventArgs e)
        {
            try
            {
                gRotationDegrees -= gAzLineDegreesIntervalDefault;
                // A negative result is wrapped into the 0–360 range. For example, with a step of
                // 15, a rotation of 0 becomes -15 and then 345.
                if (gRotationDegrees < 0)
                    gRotationDegrees = 360 - System.Math.Abs(gRotationDegrees);
                // refresh chart
                drawChart();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Rotates the chart the other way by adding one azimuth grid step, then redraws.
        /// </summary>
        private void btnRotateChartAntiClockwise_Click(object sender, EventArgs e)
        {
            try
            {
                gRotationDegrees += gAzLineDegreesIntervalDefault;
                // Reaching 360 wraps the rotation. For example, with a step of 15, 345 + 15 gives
                // 360, and 360 - 360 is 0.
                if (gRotationDegrees >= 360)
                    gRotationDegrees = 360 - gRotationDegrees;
                // refresh chart
                drawChart();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }
    }
}
