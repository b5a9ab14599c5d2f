/*
 * Reads polygon outlines from text files into CountryPolygonArray, a list of ArrayLists of PointF
 * in which X is longitude and Y is latitude. ReadWorldGEOfile parses one feature per line from
 * colon-separated fields and hands each coordinate block to AddPolygon. ReadSingleCountryGEOfile
 * reads one "long,lat" pair per line and also reports the bounding box through its ref parameters.
 * Both loaders share the two lists and clear both before reading. Each loader sets only its own
 * flag, and that flag makes later calls to that loader skip reading the file.
 */
using EvroRio;
using System;
using System.Collections;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Reflection;
using System.Text.RegularExpressions;

namespace AWBCelestialSphere
{
    internal class GEO
    {
        /// <summary>
        /// Set after a successful country read; later ReadSingleCountryGEOfile calls then only
        /// measure the stored points.
        /// </summary>
        public bool CountryGEOFileLoaded;
        public bool WorldGEOFileLoaded;

        /// <summary>
        /// One ArrayList of PointF per polygon, in file order.
        /// </summary>
        public ArrayList CountryPolygonArray = new ArrayList();
        /// <summary>
        /// The polygon being built; it is replaced by a new list once stored, so stored polygons
        /// never share a list object.
        /// </summary>
        public ArrayList PolygonPointsArray = new ArrayList();

        public void ReadWorldGEOfile(string pFile)
        {
            // One-based and incremented only after a line is processed, so the catch reports the
            // line that failed.
            int lineNumber = 1;
            try
            {
                if (WorldGEOFileLoaded)
                {
                    return;
                }

                CountryPolygonArray.Clear();
                PolygonPointsArray.Clear();

                foreach (string rawLine in File.ReadAllLines(pFile))
                {
                    // All whitespace is removed, including inside numbers and keywords, so spacing
                    // in the file has no effect.
                    string line = Regex.Replace(rawLine, "\\s+", "");
                    // A line is split on its first two colons: text before the first is ignored,
                    // coordinates lie between them, and the geometry kind follows the second, up
                    // to the first ';'.
                    int firstColon = line.IndexOf(':');
                    int secondColon = line.IndexOf(':', firstColon + 1);
                    string geometryKind = line.Substring(secondColon + 1).Split(';')[0];

                    bool isMultiPolygon = false;
                    if (geometryKind == "MultiPolygon")
                    {
                        isMultiPolygon = true;
                    }
                    else if (geometryKind != "Polygon")
                    {
                        // An unknown kind only shows a message; the line is then parsed as a
                        // single Polygon.
                        AwbMsg.MsgOK("Missing 'Polygon' or 'MultiPolygon' key word in line "
                                     + lineNumber.ToString(CultureInfo.InvariantCulture), "");
                    }

                    string coordinatesText = line.Substring(firstColon + 1, secondColon - firstColon - 1);

                    if (isMultiPolygon)
                    {
                        // Splitting "[[[[1,2],[3,4]]],[[[5,6]]]]" on "[[[" gives "",
                        // "[1,2],[3,4]]]," and "5,6]]]]"; the empty first piece is skipped by
                        // starting at index 1.
                        string[] polygons = coordinatesText.Split(new[] { "[[[" }, StringSplitOptions.None);
                        for (int polygonIndex = 1; polygonIndex < polygons.Length; polygonIndex++)
                        {
                            AddPolygon(polygons[polygonIndex]);
                        }
                    }
                    else
                    {
                        string[] polygons = coordinatesText.Split(new[] { "[[" }, StringSplitOptions.None);
                        // Only the text between the first and second "[[" is kept, so any later
                        // ring of the Polygon is not added; a line without "[[" throws and ends
                        // the read through the catch.
                        AddPolygon(polygons[1]);
                    }

                    lineNumber++;
                }

                WorldGEOFileLoaded = true;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message + ". Line = " + lineNumber.ToString(CultureInfo.InvariantCulture),
                                MethodBase.GetCurrentMethod().Name);
            }
        }

        // Parses a bracketed list of "long,lat" pairs into a new polygon.
        private void AddPolygon(string pPolygonText)
        {
            PolygonPointsArray = new ArrayList();

            // Stripping brackets from "[1,2],[3,4]]]," leaves "1,2,3,4,", which splits into
            // "1","2","3","4","" and yields the points (1,2) and (3,4).
            string[] values = StripBrackets(pPolygonText).Split(',');
            // Values are taken in pairs; an odd value left at the end is ignored.
            for (int k = 0; k < values.Length - 1; k += 2)
            {
                if (values[k].Length > 0 && values[k + 1].Length > 0)
                {
                    PointF point = new PointF(float.Parse(values[k], CultureInfo.InvariantCulture),
                                              float.Parse(values[k + 1], CultureInfo.InvariantCulture));
                    PolygonPointsArray.Add(point);
                }
            }

            CountryPolygonArray.Add(PolygonPointsArray);
        }

        /// <summary>
        /// Trims outer whitespace and removes every square bracket, wherever it occurs.
        /// </summary>
        private static string StripBrackets(string pText)
        {
            return pText.Trim()
                        .Replace("[", "")
                        .Replace("]", "");
        }

        public void ReadSingleCountryGEOfile(string pFile,
                                             ref float pMaxLat,
                                             ref float pMinLat,
                                             ref float pMaxLong,
                                             ref float pMinLong)
        {
            try
            {
                // Sentinel starting values let the first point replace them; with no points at all
                // the minimums stay above the maximums.
                pMinLat = 9999f;
                pMaxLat = -99999f;
                pMinLong = 9999f;
                pMaxLong = -99999f;

                // A file already loaded keeps its lists and returns the bounds of the stored
                // points.
                if (CountryGEOFileLoaded)
                {
                    foreach (ArrayList polygon in CountryPolygonArray)
                    {
                        foreach (PointF point in polygon)
                        {
                            pMinLat = Math.Min(pMinLat, point.Y);
                            pMaxLat = Math.Max(pMaxLat, point.Y);
                            pMinLong = Math.Min(pMinLong, point.X);
                            pMaxLong = Math.Max(pMaxLong, point.X);
                        }
                    }
                    return;
                }

                // Both lists are cleared, so anything loaded by ReadWorldGEOfile is discarded.
                CountryPolygonArray.Clear();
                PolygonPointsArray.Clear();

                foreach (string line in File.ReadAllLines(pFile))
                {
                    if (line.Trim().Length > 0)
                    {
                        // Each non-blank line must hold at least two comma-separated numbers; any
                        // further values are ignored.
                        string[] values = StripBrackets(line).Split(',');
                        float longitude = float.Parse(values[0], CultureInfo.InvariantCulture);
                        float latitude = float.Parse(values[1], CultureInfo.InvariantCulture);

                        if (latitude < pMinLat)
                        {
                            pMinLat = latitude;
                        }
                        if (latitude > pMaxLat)
                        {
                            pMaxLat = latitude;
                        }
                        if (longitude < pMinLong)
                        {
                            pMinLong = longitude;
                        }
                        if (longitude > pMaxLong)
                        {
                            pMaxLong = longitude;
                        }

                        PolygonPointsArray.Add(new PointF(longitude, latitude));
                    }
                    else if (PolygonPointsArray.Count > 0)
                    {
                        // a blank line closes the current polygon
                        CountryPolygonArray.Add(PolygonPointsArray);
                        PolygonPointsArray = new ArrayList();
                    }
                }

                // Stores the last polygon when the file does not end with a blank line.
                if (PolygonPointsArray.Count > 0)
                {
                    CountryPolygonArray.Add(PolygonPointsArray);
                    PolygonPointsArray = new ArrayList();
                }

                CountryGEOFileLoaded = true;
            }
            catch (Exception ex)
            {
                // The loaded flag stays unset, and the bounds keep the values reached before the
                // failure.
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }
    }
}
