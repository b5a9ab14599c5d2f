/*
 * Helper classes for the star chart. One holds a variable-star record with formatted and decimal
 * coordinates. One projects Milky Way outline points from RA/Dec onto a planisphere, trims and
 * rotates them around their horizon crossings, and joins the top and bottom lines into one closed
 * outline. Others look up object images, hold the last selected and slewed objects, check and
 * query a UCAC4 star catalogue, and validate codes. The catalogue and validation code read and
 * write shared static data in ChartObjectsDataSets. Errors in the methods are caught and reported
 * through AwbMsg rather than thrown to the caller.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.Reflection;
using System.Globalization;
using System.Runtime.InteropServices;
using System.Windows.Forms; 
using System.Drawing;
using System.Xml;
using System.IO;
using EvroRio;
using AWBDALLib;

namespace astro
{
    /// <summary>
    /// One row of a variable-star list: the constructor stores the catalogue fields, rounds the
    /// magnitudes, and builds both text and decimal coordinates from the sexagesimal parts.
    /// </summary>
    public class variableStarsBestList
    {
        #region properties
        string _ConstCode;
        public string ConstCode
        {
            get { return _ConstCode; }
            set { _ConstCode = value; }
        }

        string _designation;
        public string designation
        {
            get { return _designation; }
            set { _designation = value; }
        }

        string _type;
        public string type
        {
            get { return _type; }
            set { _type = value; }
        }

        double _maxMag;
        public double maxMag
        {
            get { return _maxMag; }
            set { _maxMag = value; }
        }

        double _minMag;
        public double minMag
        {
            get { return _minMag; }
            set { _minMag = value; }
        }

        double _magRange;
        public double magRange
        {
            get { return _magRange; }
            set { _magRange = value; }
        }

        string _period;
        public string period
        {
            get { return _period; }
            set { _period = value; }
        }

        string _spectralType;
        public string spectralType
        {
            get { return _spectralType; }
            set { _spectralType = value; }
        }

        string _notes;
        public string notes
        {
            get { return _notes; }
            set { _notes = value; }
        }

        string _raStr;
        public string raStr
        {
            get { return _raStr; }
            set { _raStr = value; }
        }

        string _decStr;
        public string decStr
        {
            get { return _decStr; }
            set { _decStr = value; }
        }

        double _dec;
        public double dec
        {
            get { return _dec; }
            set { _dec = value; }
        }

        double _RA;
        public double ra
        {
            get { return _RA; }
            set { _RA = value; }
        }
        #endregion

        /// <summary>
        /// Used only by the constructor to turn hour or degree, minute and second parts into one
        /// decimal value.
        /// </summary>
        readonly Calculatiions calc = new Calculatiions();

        public variableStarsBestList(string pdesignation, string pconstCode, string pVarType, double pmaxMag, double pminMag, double pmagRange, string pperiod, string pspectralType, string pnotes, int praHrs, int praMins, double praSecs, string pdecSign, int pdecDegs, int pdecMins, double pdecSecs)
        {
            ConstCode = pconstCode;
            designation = pdesignation;
            type = pVarType;
            // Magnitudes and range are kept to two decimal places; the other text fields are
            // stored as given.
            maxMag = Math.Round(pmaxMag, 2);
            minMag = Math.Round(pminMag, 2);
            magRange = Math.Round(pmagRange, 2);
            period = pperiod;
            spectralType = pspectralType;
            notes = pnotes;
            // Each part is formatted with "00" in the invariant culture, so hours 5, minutes 3 and
            // seconds 7.4 give "05:03:07"; fractional seconds are rounded away in the text but
            // kept in ra.
            raStr = praHrs.ToString("00", CultureInfo.InvariantCulture) + ":" + praMins.ToString("00", CultureInfo.InvariantCulture) + ":" + praSecs.ToString("00", CultureInfo.InvariantCulture);
            // The sign string is put in front unchanged, so "-" with 12, 5 and 30 gives
            // "-12:05:30".
            decStr = pdecSign + pdecDegs.ToString("00", CultureInfo.InvariantCulture) + ":" + pdecMins.ToString("00", CultureInfo.InvariantCulture) + ":" + pdecSecs.ToString("00", CultureInfo.InvariantCulture);
            ra = calc.HmsToDecimal(praHrs, praMins, praSecs);
            // Only the unsigned degree parts are converted here; the sign is applied afterwards.
            dec = calc.HmsToDecimal(pdecDegs, pdecMins, pdecSecs);
            // Only the exact string "-" makes the declination negative; any other sign value
            // leaves it positive.
            if (pdecSign == "-")
            {
                dec = -dec;
            }
        }
    }
    /// <summary>
    /// Turns the loaded Milky Way boundary lines into planisphere points and shapes them into a
    /// closed outline. All four methods work on arrays of MilkyWayPointsType, using the rounded Alt
    /// and Az and the projected PointXY.
    /// </summary>
    public class milyWayDrawingUtils
    {
        readonly RADecToAltAzType radec = new RADecToAltAzType();
        readonly ObneFen.DrawGraphics grphcs = new ObneFen.DrawGraphics();

        /// <summary>
        /// Picks which of the four loaded RA/Dec boundary lines getMilkyWayRegionLinePoints reads.
        /// </summary>
        public enum pointsType
        {
            InnerTopLine = 0,
            InnerBottomLine = 1,
            OuterTopLine = 2,
            OuterBottomLine = 3
        }

        /// <summary>
        /// Projects each point of the chosen line to altitude and azimuth for the given date and
        /// time, and keeps only those at or above the horizon. It writes them from index 0 upward
        /// and then shrinks pPoints to pCt. pPoints must already hold at least as many elements as
        /// the chosen line has loaded points, because writes are not bounds-checked against the
        /// count.
        /// </summary>
        public void getMilkyWayRegionLinePoints(ref ChartObjectsDataSets.MilkyWayPointsType[] pPoints, ref int  pCt, pointsType pType, DateTime pDate, DateTime pLocalTime, int pRotationDegrees, int pPlanesphereRadius, int pPlanespherecpX, int pPlanespherecpY)
        {
            
            try
            {
                // Observer longitude, latitude, local date, time, daylight saving and time zone
                // are derived once and used for every point.
                GetDateTimeLocation.CurrDateTimeLatLong results = GetDateTimeLocation.GetCurrentDateTimeLatLong(pDate, pLocalTime);
                double RA = 0;
                double Dec = 0;
                int x = 0;
                int y = 0;

                // pCt is both the next write index and, on return, the number of visible points
                // kept.
                pCt = 0;
                // The upper index comes from the loaded total for the chosen line, so a line with
                // 10 loaded points is read at indices 0 to 9.
                int toBound = 0;
                switch (pType)
                {
                    case pointsType.InnerTopLine:
                        toBound = ChartObjectsDataSets.totalMilkyWayInnerTopLoaded - 1;
                        break;
                    case pointsType.InnerBottomLine:
                        toBound = ChartObjectsDataSets.totalMilkyWayInnerBottomLoaded - 1;
                        break;
                    case pointsType.OuterTopLine:
                        toBound = ChartObjectsDataSets.totalMilkyWayOuterTopLoaded - 1;
                        break;
                    case pointsType.OuterBottomLine:
                        toBound = ChartObjectsDataSets.totalMilkyWayOuterBottomLoaded - 1;
                        break;
                    default:
                        break;
                }
                for (int i = 0; i <= toBound; i++)
                {
                    switch (pType)
                    {
                        case pointsType.InnerTopLine:
                            RA = ChartObjectsDataSets.milyWayInnerRegionTopRADec[i].X;
                            Dec = ChartObjectsDataSets.milyWayInnerRegionTopRADec[i].Y;
                            break;
                        case pointsType.InnerBottomLine:
                            RA = ChartObjectsDataSets.milyWayInnerRegionBottomRADec[i].X;
                            Dec = ChartObjectsDataSets.milyWayInnerRegionBottomRADec[i].Y;
                            break;
                        case pointsType.OuterBottomLine:
                            RA = ChartObjectsDataSets.milyWayOuterRegionBottomRADec[i].X;
                            Dec = ChartObjectsDataSets.milyWayOuterRegionBottomRADec[i].Y;
                            break;
                        case pointsType.OuterTopLine:
                            RA = ChartObjectsDataSets.milyWayOuterRegionTopRADec[i].X;
                            Dec = ChartObjectsDataSets.milyWayOuterRegionTopRADec[i].Y;
                            break;
                        default:
                            break;
                    }
                    RADecToAltAzType.RADecResult theResults = radec.RADecToAltAz(RA, Dec, results.longitudeDegrees, results.latitudeRads, results.localDay, results.localMonth, results.localYear, results.localTime, results.daylightSaving, results.timeZoneHrs);
                    // The test uses rounded altitude, so -0.4 degrees rounds to 0 and is kept as a
                    // horizon point, while -0.6 rounds to -1 and is dropped.
                    if (Convert.ToInt32(Math.Round(theResults.Alt)) >= 0)
                    {
                        calcPlanesphere.calcPlanesphereXYfromAltAZ(theResults.Alt, theResults.Az, ref x, ref y, pRotationDegrees, pPlanesphereRadius, pPlanespherecpX, pPlanespherecpY);
                        // seq is 1-based and follows the order of the kept points, not the
                        // catalogue index.
                        pPoints[pCt].seq = (pCt + 1);
                        pPoints[pCt].RA = RA;
                        pPoints[pCt].Dec = Dec;
                        // Alt and Az are stored as rounded integers; the later methods find
                        // horizon points by testing Alt == 0 exactly.
                        pPoints[pCt].Alt = Convert.ToInt32(Math.Round(theResults.Alt));
                        pPoints[pCt].Az = Convert.ToInt32(Math.Round(theResults.Az));
                        pPoints[pCt].PointXY.X = x;
                        pPoints[pCt].PointXY.Y = y;
                        pCt = pCt + 1;
                    }
                }
                //resize array
                Array.Resize(ref pPoints, pCt);
            }
            catch (Exception ex)
            {
                // On an exception the message is reported, and pPoints and pCt keep whatever had
                // been written so far.
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }


        /// <summary>
        /// Shortens a run of two or more zero-altitude points at either end of the line so that
        /// only one horizon point of each run remains. A single zero point at an end is left alone.
        /// pPtCount must be at least 2, because indices 1 and pPtCount - 2 are read.
        /// </summary>
        public void removeMultipleLeadingAndTrailingAltZero(ref ChartObjectsDataSets.MilkyWayPointsType[] pmwPoints, ref int pPtCount)
        {
            try
            {
                int firstPtrIndex;
                // The & operator evaluates both comparisons, so both end elements are always read.
                if ((pmwPoints[pPtCount - 1].Alt == 0) & (pmwPoints[(pPtCount - 2)].Alt == 0))
                {
                    firstPtrIndex = pPtCount - 1;
                    // Walks back from the last point while altitude stays 0, leaving firstPtrIndex
                    // on the first point of the trailing zero run; for altitudes [..., 3, 0, 0]
                    // that is the first of the two zeros.
                    for (int i = (pPtCount - 1); i >= 0; i += -1)
                    {
                        if (pmwPoints[i].Alt != 0)
                        {
                            break;
                        }
                        else
                        {
                            firstPtrIndex = i;
                        }
                    }
                    //resize
                    if (firstPtrIndex != (pPtCount - 1))
                    {
                        Array.Resize(ref pmwPoints, (firstPtrIndex + 1));
                        pPtCount = firstPtrIndex;
                    }
                }
                // Both the leading and trailing checks can apply in one call; the leading check
                // reads the array as the trailing step left it.
                if ((pmwPoints[0].Alt == 0) & (pmwPoints[1].Alt == 0))
                {
                    firstPtrIndex = 0;
                    // Walks forward while altitude is 0, leaving firstPtrIndex on the last point
                    // of the leading run; for altitudes [0, 0, 0, 4, ...] it stops at index 2.
                    for (int i = 0; i <= (pPtCount - 1); i++)
                    {
                        if (pmwPoints[i].Alt != 0)
                        {
                            break;
                        }
                        else
                        {
                            firstPtrIndex = i;
                        }
                    }
                    if (firstPtrIndex != 0)
                    {
                        // Shifts the points left so the last leading zero point becomes index 0;
                        // with firstPtrIndex 2, element 2 moves to 0, element 3 to 1, and so on.
                        for (int i = 0; i <= (pPtCount - firstPtrIndex - 1); i++)
                        {
                            pmwPoints[i] = pmwPoints[firstPtrIndex + i];
                        }
                        Array.Resize(ref pmwPoints, pPtCount - firstPtrIndex + 1);
                        pPtCount = pPtCount - firstPtrIndex;
                    }
                }
            }
            catch (Exception ex)
            {
                // Exceptions, such as an index error on a very short array, are reported and the
                // array is left as it was at that moment.
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }
        
        /// <summary>
        /// Reorders a line of visible points so that it begins and ends at its horizon crossings,
        /// with the gap between the crossings falling between the last and first points. It calls
        /// removeMultipleLeadingAndTrailingAltZero, which can change pPtCount. pAltAzCircleRadius
        /// sets the on-screen distance used to decide whether two points are neighbours.
        /// </summary>
        public void reorder(ref ChartObjectsDataSets.MilkyWayPointsType[] pPoints, ref int pPtCount, int pAltAzCircleRadius)
        {
            try
            {
                ChartObjectsDataSets.MilkyWayPointsType x;
                ChartObjectsDataSets.MilkyWayPointsType z;
                int startIndex = 0;
                ChartObjectsDataSets.MilkyWayPointsType[] localPoints = new ChartObjectsDataSets.MilkyWayPointsType[pPtCount];
                // The neighbour distance is half the circle radius, so a radius of 300 gives a
                // tolerance of 150 pixels.
                int tolerance = Convert.ToInt32(Math.Round(pAltAzCircleRadius / 2d));
                // If the first point is above the horizon, the line was cut in the middle. The
                // list is rotated so it starts at the last zero-altitude point: the points from
                // startIndex to the end go first, then the points before startIndex. If no point has
                // zero altitude, startIndex stays 0 and the order does not change.
                if ((pPoints[0].Alt > 0))
                {
                    // Searches from the end so that the last zero-altitude point becomes the new
                    // start.
                    for (int i = pPtCount - 1; i >= 0; i += -1)
                    {
                        if (pPoints[i].Alt == 0)
                        {
                            startIndex = i;
                            break;
                        }
                    }
                    
                    int lctr = 0;
                    for (int i = startIndex, toBound = pPtCount - 1; i <= toBound; i++)
                    {
                        localPoints[lctr] = pPoints[i];
                        lctr++;
                    }
                    for (int i = 0, toBound = startIndex - 1; i <= toBound; i++)
                    {
                        localPoints[lctr] = pPoints[i];
                        lctr++;
                    }
                    // The rotated copy overwrites the first pPtCount elements of pPoints, so
                    // pPoints must be at least that long.
                    localPoints.CopyTo(pPoints, 0);
                }
                // A horizon point at the front that is more than the tolerance away from its next
                // point is not joined to it on screen, so it is moved to the end, where it becomes
                // the other crossing. The & operator always reads pPoints[1], so at least two
                // points are needed.
                if ((pPoints[0].Alt == 0) & Math.Abs(grphcs.DistanceBetweenPoints(pPoints[0].PointXY, pPoints[1].PointXY)) > tolerance)
                {
                    x = pPoints[0];
                    for (int i = 0, toBound = pPtCount - 2; i <= toBound; i++)
                    {
                        pPoints[i] = pPoints[i + 1];
                    }
                    pPoints[pPtCount - 1] = x;
                }

                // Keeps moving the last point to the front while the two ends are closer than the
                // tolerance, so the open gap of the line falls between the last and first points.
                // A line wholly above the horizon has no gap: it stops after one full turn.
                int turns = 0;
                while (turns++ < pPtCount && Math.Abs(grphcs.DistanceBetweenPoints(pPoints[0].PointXY, pPoints[pPtCount - 1].PointXY)) < tolerance)
                {
                    z = pPoints[pPtCount - 1];
                    for (int i = pPtCount - 1; i >= 1; i += -1)
                    {
                        pPoints[i] = pPoints[i - 1];
                    }
                    pPoints[0] = z;
                    // Trimming inside the loop keeps each pass working on a list whose ends hold
                    // at most one horizon point.
                    removeMultipleLeadingAndTrailingAltZero(ref pPoints, ref pPtCount);
                }
                // Final trim for the case where the loop body never ran.
                removeMultipleLeadingAndTrailingAltZero(ref pPoints, ref pPtCount);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
         
            }
        }
        /// <summary>
        /// Builds one closed outline. It adds the top line in order, then a horizon arc from the
        /// top line's last azimuth to the bottom line's last azimuth, then the bottom line in
        /// reverse, then a horizon arc from the bottom line's first azimuth back to the top line's
        /// first azimuth. Each arc has one point per degree of azimuth, projected at altitude 0.
        /// </summary>
        public Point[] combineAndJoinTopAndBottomLines(ChartObjectsDataSets.MilkyWayPointsType[] pTopLinePts, int pTopLinePtCt, ChartObjectsDataSets.MilkyWayPointsType[] pBottomLinePts, int pBottomLineCt, int pRotationDegrees, int pPlanesphereRadius, int pPlanespherecpX, int pPlanespherecpY)
        {
            try
            {
                int startAz;
                int endAz;
                int startBottomAz;
                int endBottomAz;
                startAz = pTopLinePts[0].Az;
                endAz = pTopLinePts[pTopLinePtCt - 1].Az;
                startBottomAz = pBottomLinePts[0].Az;
                endBottomAz = pBottomLinePts[pBottomLineCt - 1].Az;
                int i, toBound, increaseDecrease;
                int x;
                int y;
                bool startCrossesNorth = false;
                bool endCrossesNorth = false;
                // Arc lengths in degrees come from degreesBewteen, which also reports through the
                // ref flag whether the shorter way between the two azimuths passes north.
                int missingCount = Math.Abs(calcPlanesphere.degreesBewteen(startAz, startBottomAz, ref startCrossesNorth));
                int missingCountEnd = Math.Abs(calcPlanesphere.degreesBewteen(endBottomAz, endAz, ref endCrossesNorth));
                // Each arc loop runs from 0 to its count inclusive and so adds count + 1 points,
                // which the two extra slots cover. For example, top 10, bottom 8 and arcs of 5 and
                // 3 degrees give 10 + 8 + 5 + 3 + 2 = 28 points, filling the array exactly.
                Point[] localPointSet = new Point[pTopLinePtCt + pBottomLineCt + missingCount + missingCountEnd + 1 + (1)];
                int currentAz;
                int localPointCtr = 0;
                for ( i = 0, toBound = pTopLinePtCt - 1; i <= toBound; i++)
                {
                    localPointSet[localPointCtr].X = pTopLinePts[i].PointXY.X;
                    localPointSet[localPointCtr].Y = pTopLinePts[i].PointXY.Y;
                    localPointCtr++;
                }
                
                //draw missing points between top line and bottom line
                if(endAz<endBottomAz)
                {
                    // The arc steps up in azimuth when the top line ends at a lower azimuth than
                    // the bottom line, and down otherwise, before any north-crossing reversal.
                    increaseDecrease = 1;
                }
                else
                {
                    increaseDecrease =- 1;
                }
                // When the path between the two azimuths crosses north (degreesBewteen reported a
                // wrap), the step is reversed so the walk goes through 0 instead of the long way
                // round.
                if (endCrossesNorth)
                {
                    increaseDecrease = -increaseDecrease;
                }
                // The first arc starts on the top line's last azimuth, so its first point lies on
                // or near the top line's end.
                currentAz = endAz;
                for ( i = 0, toBound = missingCountEnd; i <= toBound; i++)
                {
                    // x and y are read only because the projection call takes them by ref; it
                    // overwrites both.
                    x = localPointSet[localPointCtr].X;
                    y = localPointSet[localPointCtr].Y;
                    calcPlanesphere.calcPlanesphereXYfromAltAZ(0, currentAz, ref x, ref y, pRotationDegrees, pPlanesphereRadius, pPlanespherecpX, pPlanespherecpY);
                    localPointSet[localPointCtr].X = x;
                    localPointSet[localPointCtr].Y = y;
                    localPointCtr++;
                    currentAz = currentAz + increaseDecrease;
                    // When a north-crossing walk steps down to 0 it jumps to 359. With endAz 2 and
                    // step -1 the plotted azimuths run 2, 1, 359, 358 and onward.
                    if (currentAz == 0 & endCrossesNorth)
                    {
                        currentAz = 359;
                    }
                }
                // The bottom line is added from its last point to its first, so the outline
                // continues from where the first arc ended.
                for ( i = pBottomLineCt - 1; i >= 0; i += -1)
                {
                    localPointSet[localPointCtr].X = pBottomLinePts[i].PointXY.X;
                    localPointSet[localPointCtr].Y = pBottomLinePts[i].PointXY.Y;
                    localPointCtr++;
                }
                // The second arc goes from the bottom line's first azimuth toward the top line's
                // first azimuth, closing the outline. It uses the same step and north-crossing
                // rules as the first arc.
                if (startBottomAz < startAz)
                {
                    increaseDecrease = 1;
                }
                else
                {
                    increaseDecrease = -1;
                }
                if (startCrossesNorth)
                {
                    increaseDecrease = -increaseDecrease;
                }
                currentAz = startBottomAz;
                for (i = 0, toBound = missingCount; i <= toBound; i++)
                {
                    x = localPointSet[localPointCtr].X;
                    y = localPointSet[localPointCtr].Y;
                    calcPlanesphere.calcPlanesphereXYfromAltAZ(0, currentAz, ref x, ref y, pRotationDegrees, pPlanesphereRadius, pPlanespherecpX, pPlanespherecpY);
                    localPointSet[localPointCtr].X = x;
                    localPointSet[localPointCtr].Y = y;
                    localPointCtr++;
                    currentAz = currentAz + increaseDecrease;
                    if (currentAz == 0 & startCrossesNorth)
                    {
                        currentAz = 359;
                    }
                }
                // The returned array has no closing duplicate of its first point; the last arc
                // ends at the top line's starting azimuth.
                return localPointSet;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
            // null is returned only after an exception has been reported.
            return null;
        }
    }
    /// <summary>
    /// Finds an object's picture in a preloaded XML node list by a normalised ID, and decodes it
    /// from base64. A placeholder image is used when nothing matches or decoding fails.
    /// </summary>
    public sealed class objectImages
    {
        #region images
        public enum imageType
        {
            messier = 0,
            caldwell = 1,
            ngc = 2,
            planet = 3,
            ic = 4
        }
        /// <summary>
        /// Each node is read by position: child 0 holds the ID text and child 1 the base64 image.
        /// The list must be assigned before getImage is called; otherwise the loop throws and the
        /// placeholder is returned.
        /// </summary>
        public static XmlNodeList imagesElemList;
        public static bool imagesLoaded;
        /// <summary>
        /// Builds the search key from the ID and the catalogue type, then returns the first node
        /// whose ID text matches exactly, comparing case-sensitively.
        /// </summary>
        public static Image getImage(string pID, imageType pType)
        {
            try
            {
                Image im = null;
                // Spaces and any "NGC" or "IC" text are stripped before the type prefix is added,
                // so "NGC 224" as ngc becomes "NGC224" and "31" as messier becomes "M31".
                string searchFor = pID.Replace(" ", "");
                searchFor = searchFor.Replace("NGC", "");
                searchFor = searchFor.Replace("IC", "");
                switch (pType)
                {
                    case imageType.messier:
                        searchFor = "M" + searchFor;
                        break;
                    case imageType.caldwell:
                        searchFor = "C" + searchFor;
                        break;
                    case imageType.ngc:
                        searchFor = "NGC" + searchFor;
                        break;
                    case imageType.ic:
                        searchFor = "IC" + searchFor;
                        break;
                    case imageType.planet:
                        searchFor = "PLANET" + searchFor;
                        break;
                    default:
                        //do nothing
                        break;
                }
                // Nodes are checked in list order and the first match wins, so with duplicate IDs
                // the later images are never returned.
                foreach (XmlNode node in imagesElemList)
                {
                    if ((node.ChildNodes[0].InnerXml ?? "") == (searchFor ?? ""))
                    {
                        im = Base64ToImage(node.ChildNodes[1].InnerXml);
                        break;
                    }
                }
                // No match yields the NoImageAvailable resource, so callers always get an image
                // unless that resource is null.
                if (im == null)
                {
                    im = Resources.NoImageAvailable;
                }
                return im;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
                return Resources.NoImageAvailable;
            }
        }

        /// <summary>
        /// Decodes a base64 string into an Image, returning the placeholder image if decoding or
        /// image loading fails.
        /// </summary>
        public static Image Base64ToImage(string base64string)
        {
            try
            {
                MemoryStream memstr;
                memstr = new MemoryStream();
                // Spaces are read as '+', which belongs to the base64 alphabet; without this, a
                // string in which '+' had become a space would fail to decode.
                byte[] imageBytes = Convert.FromBase64String(base64string.Replace(" ", "+"));
                // The stream is not disposed here; GDI+ needs the source stream to stay open while
                // the Image is in use.
                return Image.FromStream(new MemoryStream(imageBytes));
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
                return Resources.NoImageAvailable;
            }
        }
        #endregion
    }
  
    /// <summary>
    /// Holds two application-wide static instances shared by every caller: the last object selected
    /// and the last object slewed to.
    /// </summary>
    public sealed class scopeTargetObject
    {
        public scopeTargetObject()
        {
        }
        public static lastObject LastObjectSelected = new lastObject();

        public static lastObject LastObjectSlewedTo = new lastObject();
    }
    public sealed class UCAC4Utils
    {
        public enum invokeFrom
        {
            mainMenu = 0,
            starChart = 1
        }

        /// <summary>
        /// Runs six installation checks in order and writes "Pass", "Fail" or "Not Executed" into
        /// pResults[0] to pResults[5]. pResults must have at least six elements. Each check after
        /// the first runs only while every earlier check has passed, and the return value is true
        /// only if all six pass.
        /// </summary>
        public static bool validateInstallation(ref string[] pResults)
        {
            try
            {
                bool noErrors = true;
                for (int i = 0; i <= 5; i++)
                {
                    pResults[i] = "Not Executed";
                }
                if (Directory.Exists(globalSettings.UCAC4DataPath))
                {
                    pResults[0] = "Pass";
                }
                else
                {
                    pResults[0] = "Fail";
                    noErrors = false;
                }

                if (noErrors)
                {
                    // Requires exactly 901 files in the folder. Check 2 then requires 900 of them
                    // to match "z???", and check 3 requires u4index.asc, so the index must be the
                    // single remaining file.
                    if (Directory.GetFiles(globalSettings.UCAC4DataPath).Length != 901)
                    {
                        pResults[1] = "Fail";
                        noErrors = false;
                    }
                    else
                    {
                        pResults[1] = "Pass";
                    }
                }

                if (noErrors)
                {
                    if (Directory.GetFiles(globalSettings.UCAC4DataPath, "z???").Length != 900)
                    {
                        pResults[2] = "Fail";
                        noErrors = false;
                    }
                    else
                    {
                        pResults[2] = "Pass";
                    }
                }

                if (noErrors)
                {
                    if (File.Exists(globalSettings.UCAC4DataPath + "/u4index.asc") == false)
                    {
                        pResults[3] = "Fail";
                        noErrors = false;
                    }
                    else
                    {
                        pResults[3] = "Pass";
                    }
                }

                bool CanRead = true;
                string err = "";
                // A sample of data files spread across the range, plus the index, is opened for
                // reading; any exception, such as a missing or locked file, marks the read check
                // as failed.
                string[] UCAC4files = new string[] { "z001", "z010", "z100", "z200", "z300", "z400", "z500", "z600", "z700", "z800", "z900", "u4index.asc" };
                try
                {
                    if (noErrors)
                    {
                        foreach (string fn in UCAC4files)
                        {
                            using (var fileStream = new FileStream(globalSettings.UCAC4DataPath + '/' + fn, FileMode.Open, FileAccess.Read))
                            {
                                if (fileStream.CanRead == false)
                                {
                                    CanRead = false;
                                }
                                fileStream.Close();
                            }
                        }
                    }
                }
                catch (Exception ex)
                {
                    CanRead = false;
                    err = ex.Message;
                }
                if (noErrors)
                {
                    if (CanRead)
                    {
                        pResults[4] = "Pass";
                    }
                    else
                    {
                        if (err.Length > 0)
                        {
                            pResults[4] = "Fail";
                        }
                        else
                        {
                            pResults[4] = "Fail";
                        }
                        noErrors = false;
                    }
                }
                try
                {
                    if (noErrors)
                    {
                        StringBuilder stars;
                        stars = new StringBuilder(2000000);
                        // The test query is RA 15 hours and Dec 30 degrees with a 0.5 degree
                        // radius, and it must return exactly 367 stars. Running it also replaces
                        // the shared starsUCAC4 data as a side effect.
                        float ra = 15;
                        int astars;
                        float dec = 30;
                        StringBuilder path = new StringBuilder(400);
                        path.Append(globalSettings.UCAC4DataPath);
                        astars= getUCAC4stars(ra, dec, 0.5);
                        if (astars == 367)
                        {
                            pResults[5] = "Pass";

                        }
                        else
                        {
                            // The actual count is shown in the result text; getUCAC4stars returns
                            // 0 after an internal exception, so such a failure reads "Fail (0)".
                            pResults[5] = "Fail (" + astars.ToString(CultureInfo.InvariantCulture) + ")";
                            noErrors = false;
                        }
                    }
                }
                catch (Exception ex)
                {
                    AwbMsg.MsgOK("Error invoking AWBUCAC4.dll: " + ex.Message, "");
                    pResults[5] = "Fail";
                    noErrors = false;
                }

                return noErrors;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
                return false;
            }
        }

        /// <summary>
        /// Opens the UCAC4 star view without blocking, centred on the given RA and Dec. The field
        /// of view and the CCD frame options come from global settings.
        /// </summary>
        public static void showUCAC4Form(float pRACentre, float pDecCentre, DateTime pChartLocalDate, DateTime pChartLocalTime, bool pConstSpan0Hr, invokeFrom pInvokeFrom)
        {
            try
            {
                frmChartUCAC4StarsView frm;
                frm = new frmChartUCAC4StarsView
                {
                    mInvokedFrom = pInvokeFrom,
                    mConstSpan0Hrs = pConstSpan0Hr,
                    mRACentre = pRACentre,
                    mDecCentre = pDecCentre,
                    mFOVdegrees = globalSettings.UCAC4SearchBoxSizeXDegrees,
                    mUCAC4showCCDFOV = globalSettings.UCAC4showCCDFOV,
                    mUCAC4showCCDFOVX = globalSettings.UCAC4showCCDFOVX,
                    mUCAC4showCCDFOVY = globalSettings.UCAC4showCCDFOVY
                };
                frm.Show();
            }
            catch (Exception ex)
            {
                FieldValidation.UtlChangeCursor(1);
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }
        /// <summary>
        /// Runs a cone search of the UCAC4 catalogue and fills the shared
        /// ChartObjectsDataSets.starsUCAC4 with the found stars' RA in hours, Dec and visual
        /// magnitude. It returns the number of stars, or 0 after an exception.
        /// </summary>
        public static int getUCAC4stars(double pRA, double pDec, double pRadius = 0.5)
        {
            try
            {
                StringBuilder stars;
                stars = new StringBuilder(8000000);
                double sizeYDeg = globalSettings.UCAC4SearchBoxSizeYDegrees;
                double sizeXDeg = globalSettings.UCAC4SearchBoxSizeXDegrees;
                int astars;
                var reader = new UCAC4.Ucac4Star.Ucac4Reader(globalSettings.UCAC4DataPath);
                // The query takes RA in degrees, so pRA in hours is multiplied by 15; RA 15 hours
                // becomes 225 degrees.
                var results = reader.QueryCone(pRA * 15.0, pDec, pRadius, 2025.0);
                astars = results.Count;
                // On zero results only TotalStars and StarsLoaded are reset; any earlier pos array
                // is left in place.
                if (astars <= 0)
                {
                    ChartObjectsDataSets.starsUCAC4.TotalStars = 0;
                    ChartObjectsDataSets.starsUCAC4.StarsLoaded = false;
                }
                else
                {
                    ChartObjectsDataSets.starsUCAC4.TotalStars = astars;
                }

                if (astars > 0)
                {
                    // The array has one slot more than the star count; the last slot is not
                    // written.
                    ChartObjectsDataSets.starsUCAC4.pos = new ChartObjectsDataSets.AllUCAC4StarPositions[astars + 1];

                    int i = 0;
                    foreach (var s in results)
                    {
                        string[] starRA_Dec;
                        // Parsing relies on each result's ToString giving RA in degrees, Dec and
                        // magnitude as the first three fields separated by single spaces, in
                        // invariant-culture number format.
                        starRA_Dec = s.ToString().Split(' ');

                        // RA is converted back to hours by dividing by 15, so 225 degrees becomes
                        // 15.
                        ChartObjectsDataSets.starsUCAC4.pos[i].RA = (float)(Convert.ToDouble(starRA_Dec[0].Trim(), CultureInfo.InvariantCulture) / 15.0);

                        ChartObjectsDataSets.starsUCAC4.pos[i].Dec = Convert.ToDouble(starRA_Dec[1].Trim(), CultureInfo.InvariantCulture);

                        ChartObjectsDataSets.starsUCAC4.pos[i++].MagVisual = Convert.ToDouble(starRA_Dec[2].Trim(), CultureInfo.InvariantCulture);
                    }
                    ChartObjectsDataSets.starsUCAC4.StarsLoaded = true;
                }
                return astars;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
                return 0;
            }
        }
    }
    /// <summary>
    /// Checks user-entered codes against reference tables that the data layer loads into
    /// ChartObjectsDataSets. Both methods reload their table on every call.
    /// </summary>
    public sealed class validateCodes
    {
        static readonly DataAccessLayer dal = new DataAccessLayer();
        public enum DSOtype
        {
            messier = 0,
            caldwell = 1,
            NGC = 2,
            observationList = 3
        }

        /// <summary>
        /// Compares pCode case-insensitively with each loaded constellation code; on a match it
        /// returns true and sets pConstName. pConstName is cleared first, so it is "" when there is
        /// no match or when an exception occurs.
        /// </summary>
        public static bool validateConstCode(string pCode, [Optional] [DefaultParameterValue("")] ref string pConstName)
        {
            try
            {
                int i;
                bool foundOne = false;
                pConstName = "";
                dal.getAllConstellationsAsChartData();

                // The constellation table is read from index 1 to totalConst inclusive, so it is
                // treated as 1-based.
                for (i = 1; i <= ChartObjectsDataSets.totalConst; i++)
                {
                    if ((ChartObjectsDataSets.constellations[i].code.ToUpper() ?? "") == (pCode.ToUpper() ?? ""))
                    {
                        foundOne = true;
                        pConstName = ChartObjectsDataSets.constellations[i].Name;
                        break;
                    }
                }
                return foundOne;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
            return false;
        }

        /// <summary>
        /// Returns true when a deep-sky type with the same code, compared case-insensitively, has
        /// "Y" in the flag for the requested list: Caldwell, Messier, NGC or observation list. The
        /// table is scanned from index 1 to the end without stopping, so any matching entry is
        /// enough.
        /// </summary>
        public static bool validateDSOType(string pCode, DSOtype pType)
        {
            int i;
            bool foundOne = false;
            try
            {
                dal.getAllDeepSkyObjectTypes();
                for (i = 1; i <= ChartObjectsDataSets.deepSkyObjectTypeNbr; i++)
                {
                    if ((ChartObjectsDataSets.deepSkyObjectTypes[i].code.ToUpper() ?? "") == (pCode.ToUpper() ?? ""))
                    {
                        // Only the flag belonging to pType matters: a code flagged "Y" for Messier
                        // alone fails when pType is NGC.
                        if ((ChartObjectsDataSets.deepSkyObjectTypes[i].caldwellType == "Y" & pType == DSOtype.caldwell) | (ChartObjectsDataSets.deepSkyObjectTypes[i].messierType == "Y" & pType == DSOtype.messier) | (ChartObjectsDataSets.deepSkyObjectTypes[i].ngcType == "Y" & pType == DSOtype.NGC) | (ChartObjectsDataSets.deepSkyObjectTypes[i].ObsListType == "Y" & pType == DSOtype.observationList))
                        {
                            foundOne = true;
                        }
                    }
                }
                return foundOne;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
            return false;
        }
    }
}
