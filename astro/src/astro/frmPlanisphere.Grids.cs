/*
 * Draws the planisphere chart and tracks the mouse over it. On each mouse move, the pointer is
 * turned into chart coordinates and then into alt/az and RA/Dec, and the nearby object is looked
 * up in gChartObjects. The drawing methods paint onto gGraphics in layers: the outer circle, the
 * RA/Dec grid, the axis ticks and compass words, the alt/az grid, the Sun and the constellation
 * figures. drawPlanesphereCircle clears the canvas and sets gPlanesphereRadius, which later layers
 * and the mouse conversion read, so it must run first. drawSun appends the Sun to gChartObjects so
 * the hover test can find it.
 */
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Text;
using System.Globalization;
using System.Reflection;
using System.Windows.Forms;
using AWBDALLib;
using EvroRio;
using AWBSunLib;
using static AWBDALLib.ChartObjectsDataSets;

namespace astro;

public partial class frmPlanisphere : Form
{
    /// <summary>
    /// Tracks the pointer over the chart. A left-button drag pans the image. The pointer is then
    /// mapped back to unpanned image coordinates, converted to alt/az and then to RA/Dec for the
    /// date, time and place in the pickers, and hit-tested against the drawn objects.
    /// </summary>
    private void picConstVis_MouseMove(object sender, MouseEventArgs e)
    {
        int lxLow = 0;
        int lxHigh = 0;
        double az1Degrees = 0.0;
        double az2Degrees = 0.0;
        double ra = 0.0;
        double dec = 0.0;
        int raHr = 0;
        int decDeg = 0;
        double sec = 0.0;
        int decMin = 0;
        int raMin = 0;
        double decSec = 0.0;
        try
        {
            // The new pan offset is the stored offset plus the distance moved since the button
            // went down. For example, if gImgMouseClickPos is (10,0), the press was at (200,150)
            // and the pointer is now at (230,140), the offset becomes (40,-10).
            if (e.Button == MouseButtons.Left)
            {
                Point location = e.Location;
                int deltaX = location.X - gLeftMouseDown.X;
                int deltaY = location.Y - gLeftMouseDown.Y;
                gImgCurrOffset.X = gImgMouseClickPos.X + deltaX;
                gImgCurrOffset.Y = gImgMouseClickPos.Y + deltaY;
                // Refresh repaints at once, so the image follows the pointer during the drag
                // rather than on the next idle paint.
                picPlanisphere.Refresh();
            }
            int xPos = e.X;
            int yPos = e.Y;
            // Both branches subtract the offset, because adding |X| for a negative X is the same
            // as subtracting X. For example, offset (-30,20) and pointer (100,100) give (130,80),
            // the point on the unpanned chart.
            if (gImgCurrOffset.X < 0)
            {
                xPos += Math.Abs(gImgCurrOffset.X);
            }
            else
            {
                xPos -= gImgCurrOffset.X;
            }

            if (gImgCurrOffset.Y < 0)
            {
                yPos += Math.Abs(gImgCurrOffset.Y);
            }
            else
            {
                yPos -= gImgCurrOffset.Y;
            }

            // The conversion needs the current centre, radius and rotation, so it must match the
            // last drawn chart. The first result is shown signed with two digits and the second
            // with three, so 35 and 7 display as "+35 / 007".
            calcPlanesphere.calcAltAzFromXY(xPos, yPos, gPlanesphereCp.X, gPlanesphereCp.Y, gPlanesphereRadius,
                gRotationDegrees, ref az1Degrees, ref az2Degrees);
            txtAltAz.Text = az1Degrees.ToString("+00;-00", CultureInfo.InvariantCulture) + " / " +
                            az2Degrees.ToString("000", CultureInfo.InvariantCulture);
            // Date, time and location are re-read from the pickers on every move, so the readout
            // follows any picker change made by tmrNow_Tick.
            GetDateTimeLocation.CurrDateTimeLatLong currentDateTimeLatLong =
                GetDateTimeLocation.GetCurrentDateTimeLatLong(dtpDateLocal.Value, dtpTimeLocal.Value);
            calcPlanesphere.calcRADecFromAltAz(az1Degrees, az2Degrees, currentDateTimeLatLong.latitudeDegrees,
                currentDateTimeLatLong.longitudeDegrees, currentDateTimeLatLong.localDate,
                currentDateTimeLatLong.localTime, currentDateTimeLatLong.daylightSaving,
                currentDateTimeLatLong.timeZoneHrs, ref ra, ref dec);
            gCurrRA = ra;
            gCurrDec = dec;
            // DecimalToHMS splits a decimal value into whole units, minutes and seconds. It is
            // used for declination degrees as well as RA hours. Seconds are not displayed.
            calc.DecimalToHMS(dec, ref decDeg, ref decMin, ref decSec);
            calc.DecimalToHMS(ra, ref raHr, ref raMin, ref sec);
            // The sign comes from dec, not decDeg, so a declination such as -0.5 still shows a
            // minus sign if its whole-degree part comes back as zero.
            txtRADec.Text = raHr.ToString("00", CultureInfo.InvariantCulture) + ":" +
                            raMin.ToString("00", CultureInfo.InvariantCulture) + " / " +
                            (dec < 0 ? "-" : "+") + Math.Abs(decDeg).ToString("00", CultureInfo.InvariantCulture) + ":" +
                            decMin.ToString("00", CultureInfo.InvariantCulture);
            // The hover state is reset before the hit test, so nothing stays selected when the
            // pointer leaves an object.
            currentDSOobject.constCode = "";
            currentDSOobject.chartCatalogueType = CatalogueType.NotSet;
            currentDSOobject.nbr = "";
            currentDSOobject.fullDescription = "";
            txtItemDescription.Text = "No object currently under mouse pointer";
            // The hit box is an inclusive 11 × 11 px square centred on the chart position. For
            // example, xPos 130 gives 125 to 135.
            lxLow = xPos - 5;
            lxHigh = xPos + 5;
            int lyLow = yPos - 5;
            int lyHigh = yPos + 5;
            // On a hit, and only while the image group box is visible, the object's picture, title
            // and magnitude/size are loaded. The "no image" label is shown when the returned image
            // is null.
            if (checkForMouseObject(lxLow, lxHigh, lyLow, lyHigh))
            {
                picPlanisphere.Cursor = Cursors.Cross;
                if (gbObjectImage.Visible)
                {
                    (Image image, string imageTitle, string imageMagSize) = ChartsCommonBAL.GetCurrentObjectImage();
                    _gbDSOImage.Text = imageTitle;
                    LblImgMagSize.Text = imageMagSize;
                    LblNoImageAvailable.Visible = image == null;
                    picObjectImage.Image = image;
                }
            }
            else
            {
                picPlanisphere.Cursor = Cursors.Arrow;
            }
        }
        catch (Exception ex)
        {
            // Each method in this file catches any exception and reports it through
            // AwbMsg.MsgFatal with the method name, so it does not propagate out of the event or
            // drawing call.
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod()!.Name);
        }
    }

    /// <summary>
    /// Scans gChartObjects in insertion order, and the first object whose stored screen position
    /// lies inside the inclusive box wins. Where objects overlap, the earlier-added one is
    /// reported. On a hit, its data is copied into currentDSOobject and the text boxes are updated,
    /// replacing the pointer-derived RA/Dec shown by the caller. Returns true only on a hit.
    /// </summary>
    private bool checkForMouseObject(int lxLow, int lxHigh, int lyLow, int lyHigh)
    {
        bool result = false;
        currentDSOobject.constCode = "";
        currentDSOobject.chartCatalogueType = CatalogueType.NotSet;
        currentDSOobject.nbr = "";
        currentDSOobject.fullDescription = "";
        currentDSOobject.magAndSize = "";
        try
        {
            foreach (AllChartObjects allChartObjects in gChartObjects)
            {
                if (allChartObjects.Xpos >= lxLow & allChartObjects.Xpos <= lxHigh &
                    allChartObjects.YPos >= lyLow & allChartObjects.YPos <= lyHigh)
                {
                    txtItemDescription.Text = allChartObjects.oneLineDescription;
                    // The catalogue strings are cut to 5 and 6 characters only when both are
                    // longer than that. If either is short, both are shown in full.
                    if (allChartObjects.RAstr.Length > 5 && allChartObjects.Decstr.Length > 6)
                    {
                        txtRADec.Text = allChartObjects.RAstr.Substring(0, 5) + " / " +
                                        allChartObjects.Decstr.Substring(0, 6);
                    }
                    else
                    {
                        txtRADec.Text = allChartObjects.RAstr + " / " + allChartObjects.Decstr;
                    }

                    currentDSOobject.NGCorIC = allChartObjects.NGCorIC;
                    currentDSOobject.constCode = allChartObjects.constCode;
                    currentDSOobject.constFullName = allChartObjects.ConstFullName;
                    currentDSOobject.commonName = allChartObjects.commonName;
                    currentDSOobject.chartCatalogueType = allChartObjects.type;
                    currentDSOobject.nbr = allChartObjects.code;
                    currentDSOobject.fullDescription = allChartObjects.fullDescription;
                    currentDSOobject.mag = allChartObjects.mag;
                    currentDSOobject.size = allChartObjects.size;
                    currentDSOobject.chartObjectType = allChartObjects.chartObjectType;
                    currentDSOobject.raStr = allChartObjects.RAstr;
                    currentDSOobject.decStr = allChartObjects.Decstr;
                    currentDSOobject.raDouble = allChartObjects.RA;
                    currentDSOobject.decDouble = allChartObjects.Dec;
                    currentDSOobject.magAndSize = allChartObjects.magAndSize;
                    txtItemDescription.Text = allChartObjects.oneLineDescription;
                    result = true;
                    break;
                }
            }

            // Without a hit, the description text is reset here too, so callers need not do it.
            if (!result)
            {
                txtItemDescription.Text = "No object currently under mouse pointer";
            }

            return result;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod()!.Name);
            return false;
        }
    }

    /// <summary>
    /// The pickers feed every GetCurrentDateTimeLatLong call in this file, so each tick moves the
    /// chart's date and time to the present. DateTime.Now is read separately for each picker.
    /// </summary>
    private void tmrNow_Tick(object sender, EventArgs e)
    {
        try
        {
            dtpDateLocal.Value = DateTime.Now;
            dtpTimeLocal.Value = DateTime.Now;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod()!.Name);
        }
    }

    /// <summary>
    /// Clears the whole canvas and then draws the horizon circle. Because of the clear, it must be
    /// the first layer of a redraw. It also recalculates gPlanesphereRadius, which drawAltAzGrid
    /// and the mouse conversion read.
    /// </summary>
    private void drawPlanesphereCircle()
    {
        try
        {
            gGraphics.AwbClear(globalSettings.ColourChartBackground);
            // The radius comes from the virtual size along the bitmap's shorter side, minus the 60
            // px gPlanesphereMargin for compass and tick labels. For example, a virtual height of
            // 1000 gives a radius of 440.
            gPlanesphereRadius = gBmp.Height < gBmp.Width
                ? (int)Math.Round(gBitmapVirtualSize.Y / 2.0 - gPlanesphereMargin)
                : (int)Math.Round(gBitmapVirtualSize.X / 2.0 - gPlanesphereMargin);
            gGraphics.AwbDrawCircle(gPlanesphereCp.X, gPlanesphereCp.Y, gPlanesphereRadius,
                globalSettings.ColourChartGridAxisLines, DashStyle.Solid);
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod()!.Name);
        }
    }

    /// <summary>
    /// Draws the equatorial grid for the current time and place. Each sampled RA/Dec pair is
    /// converted to alt/az with radec.RADecToAltAz, kept only if above the horizon, and projected
    /// with calcPlanesphereXYfromAltAZ. It draws, in order, the pole marks, the RA lines, the Dec
    /// circles, the Dec labels and the RA labels.
    /// </summary>
    private void drawRADecGrid()
    {
        try
        {
            // One 500-point buffer is shared by every line. An RA line samples at most 89
            // declinations and a Dec circle at most 49 RA values, so it never fills. pointCount is
            // reset after each line.
            Point[] points = new Point[500];
            int pointCount = 0;
            GetDateTimeLocation.CurrDateTimeLatLong currentDateTimeLatLong =
                GetDateTimeLocation.GetCurrentDateTimeLatLong(dtpDateLocal.Value, dtpTimeLocal.Value);
            // With auto-increase on, zoom above 8 gives 0.5 h and 5° steps, and zoom above 16
            // overrides that with 0.25 h and 2°. At the default 1 h step, RA runs 0 to 23, which
            // gives 24 lines.
            double raStep = 1.0;
            double decStep = 15.0;
            if (globalSettings.StarChartAutoIncreaseGridOnHighZoom & (gZoomAmount > 8.0))
            {
                raStep = 0.5;
                decStep = 5.0;
            }

            if (globalSettings.StarChartAutoIncreaseGridOnHighZoom & (gZoomAmount > 16.0))
            {
                raStep = 0.25;
                decStep = 2.0;
            }

            // The loop runs twice, for dec -90 and +90. Each celestial pole above the horizon gets
            // a 10 px cross and a "-90°" or "+90°" label placed from gGraphics.AWBCurrentX/Y.
            for (int poleDec = -90; poleDec <= 90; poleDec += 180)
            {
                RADecToAltAzType.RADecResult radecResult = radec.RADecToAltAz(0.0, poleDec,
                    currentDateTimeLatLong.longitudeDegrees, currentDateTimeLatLong.latitudeRads,
                    currentDateTimeLatLong.localDay, currentDateTimeLatLong.localMonth, currentDateTimeLatLong.localYear,
                    currentDateTimeLatLong.localTime, currentDateTimeLatLong.daylightSaving,
                    currentDateTimeLatLong.timeZoneHrs);
                (int poleX, int poleY) = calcPlanesphereXYfromAltAZ(radecResult.Alt, radecResult.Az);
                if (radecResult.Alt > 0.0)
                {
                    gGraphics.AwbDrawLine(poleX - 5, poleY, poleX + 5, poleY, globalSettings.ColourChartGridAltAzLines, 1,
                        DashStyle.Solid);
                    gGraphics.AwbDrawLine(poleX, poleY - 5, poleX, poleY + 5, globalSettings.ColourChartGridAltAzLines, 1,
                        DashStyle.Solid);
                    gGraphics.AwbPrintText(
                        poleDec.ToString("+00;-00", CultureInfo.InvariantCulture) + globalConsts.gDeg,
                        gGraphics.AWBCurrentX + 2, gGraphics.AWBCurrentY - 5,
                        Color.FromArgb(128, globalSettings.ColourChartGridAltAzLines),
                        globalSettings.FontChartGridAltAzLabels);
                }
            }

            // The step values set above are always positive, so every such conditional loop bound
            // takes its upward branch. The upper limit 23.5 stops before 24 h, which is the same
            // meridian as 0 h.
            for (double ra = 0.0; raStep >= 0.0 ? ra <= 23.5 : ra >= 23.5; ra += raStep)
            {
                // Samples at or below the horizon are skipped, and the remaining points are
                // gathered in order into one curve.
                for (double dec = -88.0; dec <= 88.0; dec += 2.0)
                {
                    RADecToAltAzType.RADecResult result = radec.RADecToAltAz(ra, dec,
                        currentDateTimeLatLong.longitudeDegrees, currentDateTimeLatLong.latitudeRads,
                        currentDateTimeLatLong.localDay, currentDateTimeLatLong.localMonth,
                        currentDateTimeLatLong.localYear, currentDateTimeLatLong.localTime,
                        currentDateTimeLatLong.daylightSaving, currentDateTimeLatLong.timeZoneHrs);
                    if (result.Alt <= 0.0)
                    {
                        continue;
                    }

                    (int x, int y) = calcPlanesphereXYfromAltAZ(result.Alt, result.Az);
                    points[pointCount].X = x;
                    points[pointCount++].Y = y;
                }

                // Only lines with more than two visible points are drawn; the points of a shorter
                // line are dropped, so they never join the next line.
                if (pointCount > 2)
                {
                    gGraphics.AwbDrawCurve(points, Color.FromArgb(128, globalSettings.ColourChartGridRADecLines),
                        pointCount - 2, 1, 0.5f);
                }
                pointCount = 0;
            }

            // The circles run from -90 + decStep to 90 - decStep, so the poles themselves are not
            // drawn. With decStep 15, that gives the 11 circles -75, -60 … +75. RA runs 0 to 24
            // inclusive, 49 samples, so each circle ends where it began.
            for (double dec = -90.0 + decStep; decStep >= 0.0 ? dec <= 90.0 - decStep : dec >= 90.0 - decStep; dec += decStep)
            {
                for (double ra = 0.0; ra <= 24.0; ra += 0.5)
                {
                    RADecToAltAzType.RADecResult result2 = radec.RADecToAltAz(ra, dec,
                        currentDateTimeLatLong.longitudeDegrees, currentDateTimeLatLong.latitudeRads,
                        currentDateTimeLatLong.localDay, currentDateTimeLatLong.localMonth,
                        currentDateTimeLatLong.localYear, currentDateTimeLatLong.localTime,
                        currentDateTimeLatLong.daylightSaving, currentDateTimeLatLong.timeZoneHrs);
                    if (result2.Alt <= 0.0)
                    {
                        continue;
                    }

                    (int x, int y) = calcPlanesphereXYfromAltAZ(result2.Alt, result2.Az);
                    points[pointCount].X = x;
                    points[pointCount++].Y = y;
                }

                if (pointCount > 2)
                {
                    gGraphics.AwbDrawCurve(points, Color.FromArgb(128, globalSettings.ColourChartGridRADecLines),
                        pointCount - 2, 1, 0.5f);
                }
                pointCount = 0;
            }

            // Dec labels sit on each Dec circle midway between RA lines. Inside ±75° every
            // position is labelled. Beyond it, the counter lets only every sixth position through:
            // counts 0 to 4 skip, and 5 resets to 0 and prints. For example, at the 0.5 h step,
            // the -85° circle gets 8 of 48 labels. The counter carries over from one circle to the
            // next.
            int labelCounter = 0;
            for (double dec = -90.0 + decStep; decStep >= 0.0 ? dec <= 90.0 - decStep : dec >= 90.0 - decStep; dec += decStep)
            {
                for (double ra = 0.0; raStep >= 0.0 ? ra <= 23.5 : ra >= 23.5; ra += raStep)
                {
                    if (dec < -75.0 || dec > 75.0)
                    {
                        if (labelCounter++ > 4)
                        {
                            labelCounter = 0;
                        }
                    }
                    else
                    {
                        labelCounter = 0;
                    }

                    if (labelCounter != 0)
                    {
                        continue;
                    }

                    RADecToAltAzType.RADecResult result3 = radec.RADecToAltAz(ra + raStep / 2.0, dec,
                        currentDateTimeLatLong.longitudeDegrees, currentDateTimeLatLong.latitudeRads,
                        currentDateTimeLatLong.localDay, currentDateTimeLatLong.localMonth,
                        currentDateTimeLatLong.localYear, currentDateTimeLatLong.localTime,
                        currentDateTimeLatLong.daylightSaving, currentDateTimeLatLong.timeZoneHrs);
                    // Unlike the grid lines, a label at exactly zero altitude is allowed here.
                    if (!(result3.Alt >= 0.0))
                    {
                        continue;
                    }

                    (int x, int y) = calcPlanesphereXYfromAltAZ(result3.Alt, result3.Az);
                    gGraphics.AWBCurrentX = x;
                    gGraphics.AWBCurrentY = y;
                    gGraphics.AwbPrintText(
                        dec.ToString("+00;-00", CultureInfo.InvariantCulture) + globalConsts.gDeg,
                        gGraphics.AWBCurrentX, gGraphics.AWBCurrentY,
                        Color.FromArgb(128, globalSettings.ColourChartGridRADecLines),
                        globalSettings.FontChartGridRADecLabels);
                }
            }

            // RA labels sit on each RA line midway between Dec steps, at dec + decStep/2. The
            // limit is tested on dec itself. With decStep 15, starts of -85 and +80 fail the 75
            // limit, leaving 10 labels per line, formatted as in "05.5 hr". Above zoom 8, the
            // limit is 80.
            int maxLabelDec = 75;
            if (globalSettings.StarChartAutoIncreaseGridOnHighZoom & (gZoomAmount > 8.0))
            {
                maxLabelDec = 80;
            }

            if (globalSettings.StarChartAutoIncreaseGridOnHighZoom & (gZoomAmount > 16.0))
            {
                maxLabelDec = 80;
            }

            for (double ra = 0.0; raStep >= 0.0 ? ra <= 23.5 : ra >= 23.5; ra += raStep)
            {
                for (double dec = -85.0; decStep >= 0.0 ? dec <= 85.0 : dec >= 85.0; dec += decStep)
                {
                    RADecToAltAzType.RADecResult result4 = radec.RADecToAltAz(ra, dec + decStep / 2.0,
                        currentDateTimeLatLong.longitudeDegrees, currentDateTimeLatLong.latitudeRads,
                        currentDateTimeLatLong.localDay, currentDateTimeLatLong.localMonth,
                        currentDateTimeLatLong.localYear, currentDateTimeLatLong.localTime,
                        currentDateTimeLatLong.daylightSaving, currentDateTimeLatLong.timeZoneHrs);
                    if (result4.Alt > 0.0 & (Math.Abs(dec) <= maxLabelDec))
                    {
                        (int x, int y) = calcPlanesphereXYfromAltAZ(result4.Alt, result4.Az);
                        gGraphics.AWBCurrentX = x;
                        gGraphics.AWBCurrentY = y;
                        gGraphics.AwbPrintText(
                            ra.ToString("00.0", CultureInfo.InvariantCulture) + " hr",
                            gGraphics.AWBCurrentX, gGraphics.AWBCurrentY,
                            Color.FromArgb(128, globalSettings.ColourChartGridRADecLines),
                            globalSettings.FontChartGridRADecLabels);
                    }
                }
            }
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod()!.Name);
        }
    }

    /// <summary>
    /// Draws the horizon-frame furniture. If the axis checkbox is ticked, it adds the N–S and E–W
    /// diameters with altitude labels. It then always draws azimuth ticks and labels around the
    /// horizon and the four compass words, nudged according to gRotationDegrees.
    /// </summary>
    private void drawAxis()
    {
        try
        {
            // Above zoom 8, the ticks are every 5° instead of 15°, and the compass words sit at
            // -4° instead of -10° altitude.
            int tickInterval = Convert.ToInt32(gZoomAmount > 8.0 ? 5 : 15);
            int labelAlt = Convert.ToInt32(gZoomAmount > 8.0 ? -4 : -10);
            if (chkDisplayAxisGrid.Checked)
            {
                (int x1, int y1) = calcPlanesphereXYfromAltAZ(-1.0, 0.0);
                (int x2, int y2) = calcPlanesphereXYfromAltAZ(-1.0, 180.0);
                gGraphics.AwbDrawLine(x1, y1, x2, y2,
                    Color.FromArgb(128, globalSettings.ColourChartGridAxisLines), 1, DashStyle.Solid);
                (int x3, int y3) = calcPlanesphereXYfromAltAZ(-1.0, 90.0);
                (int x4, int y4) = calcPlanesphereXYfromAltAZ(-1.0, 270.0);
                gGraphics.AwbDrawLine(x3, y3, x4, y4,
                    Color.FromArgb(128, globalSettings.ColourChartGridAxisLines), 1, DashStyle.Solid);
                gGraphics.AwbPrintText("90" + globalConsts.gDeg, gPlanesphereCp.X, gPlanesphereCp.Y,
                    Color.FromArgb(128, globalSettings.ColourChartGridAltAzLines),
                    globalSettings.FontChartGridAltAzLabels);
                for (int az = 0; az <= 270; az += 90)
                {
                    for (int alt = 10; alt <= 80; alt += 10)
                    {
                        (int labelX, int labelY) = calcPlanesphereXYfromAltAZ(alt, az);
                        gGraphics.AwbPrintText(alt.ToString(CultureInfo.InvariantCulture) + globalConsts.gDeg,
                            labelX, labelY, Color.FromArgb(128, globalSettings.ColourChartGridAltAzLines),
                            globalSettings.FontChartGridAltAzLabels);
                    }
                }
            }

            // The ticks run from altitude +1 to -1 (±0.5 when zoomed), across altitude 0. Stopping
            // at 345 avoids repeating 0/360, giving 24 ticks at 15° or 70 at 5°.
            for (int az = 0; tickInterval >= 0 ? az <= 345 : az >= 345; az += tickInterval)
            {
                (int tickX1, int tickY1) = !(gZoomAmount > 8.0) ? calcPlanesphereXYfromAltAZ(1.0, az) : calcPlanesphereXYfromAltAZ(0.5, az);
                (int tickX2, int tickY2) = !(gZoomAmount > 8.0) ? calcPlanesphereXYfromAltAZ(-1.0, az) : calcPlanesphereXYfromAltAZ(-0.5, az);
                gGraphics.AwbDrawLine(tickX1, tickY1, tickX2, tickY2,
                    Color.FromArgb(128, globalSettings.ColourChartGridAxisLines), 1, DashStyle.Solid);
                (int labelX, int labelY) = !(gZoomAmount > 8.0) ? calcPlanesphereXYfromAltAZ(-4.0, az) : calcPlanesphereXYfromAltAZ(-2.0, az);
                gGraphics.AWBCurrentX = labelX;
                gGraphics.AWBCurrentY = labelY;
                // Labels left of the centre are shifted 20 px further left, which moves them
                // outward from the circle.
                if (gGraphics.AWBCurrentX < gPlanesphereCp.X)
                {
                    gGraphics.AWBCurrentX -= 20;
                }

                gGraphics.AwbPrintText(az.ToString(CultureInfo.InvariantCulture) + globalConsts.gDeg,
                    gGraphics.AWBCurrentX, gGraphics.AWBCurrentY, globalSettings.ColourChartGridAxisLines,
                    globalSettings.FontChartGridAxisLabels);
            }

            (int northX, int northY) = calcPlanesphereXYfromAltAZ(labelAlt, 0.0);
            gGraphics.AWBCurrentX = northX;
            gGraphics.AWBCurrentY = northY;
            // Each compass word gets a fixed pixel nudge chosen by rotation. For example, at
            // rotation 0, NORTH and SOUTH move 30 px left, EAST moves 50 px left and WEST moves 10
            // px right. Rotations outside the listed ranges leave NORTH and SOUTH where they are.
            if (gRotationDegrees == 0)
            {
                gGraphics.AWBCurrentX -= 30;
            }

            if ((gRotationDegrees > 0) & (gRotationDegrees < 180))
            {
                gGraphics.AWBCurrentX -= 60;
            }

            gGraphics.AwbPrintText("NORTH", gGraphics.AWBCurrentX, gGraphics.AWBCurrentY,
                Color.FromArgb(128, globalSettings.ColourChartGridAxisLines), gNESWFont);
            (int eastX, int eastY) = calcPlanesphereXYfromAltAZ(labelAlt, 90.0);
            gGraphics.AWBCurrentX = eastX;
            gGraphics.AWBCurrentY = eastY;
            if (gRotationDegrees > 90 & (gRotationDegrees < 270))
            {
                gGraphics.AWBCurrentX += 10;
            }
            else
            {
                gGraphics.AWBCurrentX -= 50;
            }

            gGraphics.AwbPrintText("EAST", gGraphics.AWBCurrentX, gGraphics.AWBCurrentY,
                Color.FromArgb(128, globalSettings.ColourChartGridAxisLines), gNESWFont);
            (int southX, int southY) = calcPlanesphereXYfromAltAZ(labelAlt, 180.0);
            gGraphics.AWBCurrentX = southX;
            gGraphics.AWBCurrentY = southY;
            if (gRotationDegrees == 0)
            {
                gGraphics.AWBCurrentX -= 30;
            }

            if ((gRotationDegrees > 180) & (gRotationDegrees < 360))
            {
                gGraphics.AWBCurrentX -= 60;
            }

            gGraphics.AwbPrintText("SOUTH", gGraphics.AWBCurrentX, gGraphics.AWBCurrentY,
                Color.FromArgb(128, globalSettings.ColourChartGridAxisLines), gNESWFont);
            (int westX, int westY) = calcPlanesphereXYfromAltAZ(labelAlt, 270.0);
            gGraphics.AWBCurrentX = westX;
            gGraphics.AWBCurrentY = westY;
            if (gRotationDegrees == 0)
            {
                gGraphics.AWBCurrentX += 10;
            }

            if (gRotationDegrees > 90 & (gRotationDegrees < 270))
            {
                gGraphics.AWBCurrentX -= 50;
            }

            gGraphics.AwbPrintText("WEST", gGraphics.AWBCurrentX, gGraphics.AWBCurrentY,
                Color.FromArgb(128, globalSettings.ColourChartGridAxisLines), gNESWFont);
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod()!.Name);
        }
    }

    /// <summary>
    /// Draws the alt/az grid: a zenith cross with a "90°" label, concentric altitude circles,
    /// azimuth spokes, and thinned labels. At zoom above 8, every label is shown, plus extra ones
    /// near the zenith.
    /// </summary>
    private void drawAltAzGrid()
    {
        try
        {
            int altInterval = gAltCircleDegreesInterval;
            int azInterval = gAzLineDegreesInterval;
            // 5400 is 90 × 60, so a circle's radius is circleAlt/90 of the chart radius. For
            // example, radius 440 and circleAlt 30 give 146.67, rounded to 147. Because the
            // circles run symmetrically from altInterval to 90 − altInterval, the set is the same
            // whether counted from the centre or from the rim.
            double scale = gPlanesphereRadius / 5400.0;
            // Above zoom 8 with auto-increase, the fixed 5° rings and 10° spokes replace the
            // configured intervals.
            if (globalSettings.StarChartAutoIncreaseGridOnHighZoom && gZoomAmount > 8.0)
            {
                altInterval = 5;
                azInterval = 10;
            }

            gGraphics.AwbDrawLine(gPlanesphereCp.X - 5, gPlanesphereCp.Y, gPlanesphereCp.X + 5, gPlanesphereCp.Y,
                globalSettings.ColourChartGridAltAzLines, 1, DashStyle.Solid);
            gGraphics.AwbDrawLine(gPlanesphereCp.X, gPlanesphereCp.Y - 5, gPlanesphereCp.X, gPlanesphereCp.Y + 5,
                globalSettings.ColourChartGridAltAzLines, 1, DashStyle.Solid);
            // The label is placed from the graphics wrapper's current position rather than from
            // gPlanesphereCp.
            gGraphics.AwbPrintText("90" + globalConsts.gDeg, gGraphics.AWBCurrentX + 2, gGraphics.AWBCurrentY - 5,
                globalSettings.ColourChartGridAltAzLines, globalSettings.FontChartGridAltAzLabels);
            int maxCircleAlt = 90 - altInterval;
            for (int circleAlt = altInterval; altInterval >= 0 ? circleAlt <= maxCircleAlt : circleAlt >= maxCircleAlt; circleAlt += altInterval)
            {
                gGraphics.AwbDrawCircle(gPlanesphereCp.X, gPlanesphereCp.Y,
                    (int)Math.Round(circleAlt * 60.0 * scale),
                    Color.FromArgb(128, globalSettings.ColourChartGridAltAzLines), DashStyle.Solid);
            }

            // The spokes run from altitude 80 (85 when zoomed) down to 0. Stopping at 355 avoids a
            // duplicate 360° spoke, so a 10° interval gives 36 spokes.
            for (int az = 0; azInterval >= 0 ? az <= 355 : az >= 355; az += azInterval)
            {
                (int innerX, int innerY) = gZoomAmount > 8.0
                    ? calcPlanesphereXYfromAltAZ(85.0, az)
                    : calcPlanesphereXYfromAltAZ(80.0, az);
                (int outerX, int outerY) = calcPlanesphereXYfromAltAZ(0.0, az);
                gGraphics.AwbDrawLine(innerX, innerY, outerX, outerY,
                    Color.FromArgb(128, globalSettings.ColourChartGridAltAzLines), 1, DashStyle.Solid);
            }

            // Unzoomed, aZline flips at every spoke, so altitude labels appear in alternate
            // sectors. altLine flips per ring, so azimuth labels appear on alternate rings. Both
            // persist across loops. For example, with an even number of spokes per ring, each ring
            // starts with aZline true again. The 80° ring gets no labels because of alt < 80.
            bool aZline = true;
            bool altLine = true;
            for (int alt = altInterval; altInterval >= 0 ? alt <= 80 : alt >= 80; alt += altInterval)
            {
                for (int az = 0; azInterval >= 0 ? az <= 355 : az >= 355; az += azInterval)
                {
                    (int altLabelX, int altLabelY) = calcPlanesphereXYfromAltAZ(alt, az + azInterval / 2.0);
                    gGraphics.AWBCurrentX = altLabelX;
                    gGraphics.AWBCurrentY = altLabelY;
                    if (aZline && alt < 80)
                    {
                        gGraphics.AwbPrintText(alt.ToString("00", CultureInfo.InvariantCulture) + globalConsts.gDeg,
                            gGraphics.AWBCurrentX, gGraphics.AWBCurrentY,
                            Color.FromArgb(128, globalSettings.ColourChartGridAltAzLines),
                            globalSettings.FontChartGridAltAzLabels);
                    }

                    if (altLine && aZline && alt < 80)
                    {
                        (int azLabelX, int azLabelY) = calcPlanesphereXYfromAltAZ(alt + altInterval / 2.0, az);
                        gGraphics.AWBCurrentX = azLabelX;
                        gGraphics.AWBCurrentY = azLabelY;
                        gGraphics.AwbPrintText(
                            az.ToString("000", CultureInfo.InvariantCulture) + globalConsts.gDeg,
                            gGraphics.AWBCurrentX, gGraphics.AWBCurrentY,
                            Color.FromArgb(128, globalSettings.ColourChartGridAltAzLines),
                            globalSettings.FontChartGridAltAzLabels);
                    }

                    aZline = Convert.ToBoolean(gZoomAmount > 8.0 || !aZline);
                }

                altLine = Convert.ToBoolean(gZoomAmount > 8.0 || !altLine);
            }

            // Only when zoomed, 80° and 85° labels are added at the four compass directions. The
            // spokes then reach 85, and the main loop never labels 80.
            if (!(gZoomAmount > 8.0))
            {
                return;
            }

            for (int az = 0; az <= 270; az += 90)
            {
                for (int alt = 80; alt <= 85; alt += 5)
                {
                    (int labelX, int labelY) = calcPlanesphereXYfromAltAZ(alt, az + azInterval / 2.0);
                    gGraphics.AWBCurrentX = labelX;
                    gGraphics.AWBCurrentY = labelY;
                    gGraphics.AwbPrintText(alt.ToString("00", CultureInfo.InvariantCulture) + globalConsts.gDeg,
                        gGraphics.AWBCurrentX, gGraphics.AWBCurrentY,
                        Color.FromArgb(128, globalSettings.ColourChartGridAltAzLines),
                        globalSettings.FontChartGridAltAzLabels);
                }
            }
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod()!.Name);
        }
    }

    /// <summary>
    /// Computes the Sun's RA/Dec for the pickers' date and time, converts it to alt/az and projects
    /// it. The disc is drawn above the horizon, or below it if the setting allows, and the "Sun"
    /// text is printed whatever the altitude. Finally, a chart object carrying the same screen
    /// position, formatted coordinates and rise/set text is appended to gChartObjects for the hover
    /// test.
    /// </summary>
    private void drawSun()
    {
        try
        {
            Sun sun = new Sun();
            double RA = 0.0;
            double Dec = 0.0;
            double SunDist = 0.0;
            GetDateTimeLocation.CurrDateTimeLatLong currentDateTimeLatLong =
                GetDateTimeLocation.GetCurrentDateTimeLatLong(dtpDateLocal.Value, dtpTimeLocal.Value);
            // SunRiseSet is called first because HorizonSunRise and HorizonSunSet feed the
            // description text built below.
            sun.SunRiseSet(currentDateTimeLatLong.localDate, currentDateTimeLatLong.daylightSaving,
                currentDateTimeLatLong.timeZoneHrs, currentDateTimeLatLong.longitudeDegrees,
                currentDateTimeLatLong.latitudeDegrees);
            sun.SunRADec(currentDateTimeLatLong.localDay, currentDateTimeLatLong.localMonth,
                currentDateTimeLatLong.localYear, currentDateTimeLatLong.localHr, currentDateTimeLatLong.localMin,
                currentDateTimeLatLong.timeZoneHrs, currentDateTimeLatLong.daylightSaving, ref RA, ref Dec,
                ref SunDist);
            RADecToAltAzType.RADecResult result = radec.RADecToAltAz(RA, Dec,
                currentDateTimeLatLong.longitudeDegrees, currentDateTimeLatLong.latitudeRads,
                currentDateTimeLatLong.localDay, currentDateTimeLatLong.localMonth, currentDateTimeLatLong.localYear,
                currentDateTimeLatLong.localTime, currentDateTimeLatLong.daylightSaving,
                currentDateTimeLatLong.timeZoneHrs);
            (int sunX, int sunY) = calcPlanesphereXYfromAltAZ(result.Alt, result.Az);
            // The sun is drawn when altitude ≥ 0 or the below-horizon setting is on. For example,
            // altitude -5 with the setting off draws nothing.
            if (result.Alt >= 0.0 | (result.Alt < 0.0 & globalSettings.SolarSystemShowPlanetsAndSunBelowHorizon))
            {
                gdco.DrawSun(sunX, sunY);
            }

            gGraphics.AwbPrintText("Sun", sunX + 15, sunY - 10, globalSettings.ColourChartObjectText,
                globalSettings.FontChartConstellationObject);
            AllChartObjects allChartObjects = default(AllChartObjects);
            allChartObjects.Initialize();
            int RAhr = 0;
            int RAmin = 0;
            double RAsec = 0.0;
            int DecDeg = 0;
            int DecMin = 0;
            double DecSecs = 0.0;
            calc.DecimalToHMS(RA, ref RAhr, ref RAmin, ref RAsec);
            calc.DecimalToHMS(Dec, ref DecDeg, ref DecMin, ref DecSecs);
            // RA is formatted as HH:MM. Dec gets a "-" only when negative, with no "+", and its
            // sign comes from Dec itself for the same reason as in the mouse readout. The
            // magnitude and size are fixed strings.
            allChartObjects = currentDSOobject.setSunValues(CatalogueType.Sun, sunX, sunY, "Sun",
                RAhr.ToString("00", CultureInfo.InvariantCulture) + ":" +
                RAmin.ToString("00", CultureInfo.InvariantCulture),
                (Dec < 0 ? "-" : "") + Math.Abs(DecDeg).ToString("00", CultureInfo.InvariantCulture) + ":" +
                DecMin.ToString("00", CultureInfo.InvariantCulture),
                "Sun Rise: " + sun.HorizonSunRise.eventTimeStr + ", set: " + sun.HorizonSunSet.eventTimeStr,
                "-26.74", "31'27 - 32'32", "", RA, Dec);
            gChartObjects.Add(allChartObjects);
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod()!.Name);
        }
    }

    /// <summary>
    /// Returns before doing any work when the constellation-shapes box is unticked. Otherwise it
    /// draws each constellation's figure in turn.
    /// </summary>
    private void drawPlanesphereConstellationShapes()
    {
        if (!chkDisplayConstShapes.Checked)
        {
            return;
        }

        try
        {
            int constCount = ChartObjectsDataSets.totalConst;
            // The constellations array is walked 1-based, from 1 to totalConst inclusive, passing
            // each code and its Span0Hr value to drawConstFigure.
            for (int i = 1; i <= constCount; i++)
            {
                drawConstFigure(ChartObjectsDataSets.constellations[i].code,
                    ChartObjectsDataSets.constellations[i].Span0Hr);
            }
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod()!.Name);
        }
    }
}
