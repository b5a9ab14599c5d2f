/*
 * Holds the object picked on a chart in a static CurrentObject and builds the AllChartObjects
 * records the charts keep for drawn objects. setValues reads row pIndex from the
 * ChartObjectsDataSets catalogue chosen by pCatalogue. The sun, moon and comet entry points
 * instead take their values from the caller and share Solar. Both paths end in Fill, which
 * replaces nulls with empty strings, looks up the constellation's full name, formats RA and Dec as
 * text and builds the one-line description. Messier and Caldwell rows pass through FillDeepSky,
 * which adds the catalogue prefix afterwards.
 */
using System;
using System.Globalization;
using AWBDALLib;
using static AWBDALLib.ChartObjectsDataSets;

namespace astro
{
    /// <summary>
    /// The object the user has picked on a chart (currentDSOobject), and the hover records the
    /// charts keep for every object they draw, built from the catalogues in ChartObjectsDataSets.
    /// </summary>
    public sealed class DSODataForPlotting
    {
        public class CurrentObject
        {
            /// <summary>
            /// The text fields start empty rather than null, so they can be shown or joined before
            /// anything has been picked.
            /// </summary>
            public CatalogueType chartCatalogueType;
            public string nbr = "";
            public string NGCorIC = "";
            public string chartObjectType = "";
            public string commonName = "";
            public string constCode = "";
            public string constFullName = "";
            public string fullDescription = "";
            public string mag = "";
            public string size = "";
            public string magAndSize = "";
            public string raStr = "";
            public string decStr = "";
            public double raDouble;
            public double decDouble;

            /// <summary>
            /// The hover record for row pIndex (1-based) of the catalogue pCatalogue, drawn at
            /// pX, pY.
            /// </summary>
            public AllChartObjects setValues(CatalogueType pCatalogue, int pIndex, int pX, int pY)
            {
                // The record starts from Initialize. A catalogue type not listed in the switch is
                // returned with only the type and position set here.
                AllChartObjects o = default;
                o.Initialize();
                o.type = pCatalogue;
                o.Xpos = pX;
                o.YPos = pY;
                switch (pCatalogue)
                {
                    case CatalogueType.Star:
                        // A star without a Name is coded by its ID and gets an empty common name,
                        // so its one-line text shows only the ID.
                        AllStarPositions s = starsMag9.pos[pIndex];
                        Fill(ref o, string.IsNullOrEmpty(s.Name) ? s.ID : s.Name, "", s.Name, s.constCode, "Star", s.RA, s.Dec, Mag(s.MagVisual), "", s.SpectralType + " " + s.Notes);
                        break;
                    case CatalogueType.G2V:
                        AllG2Vstars g = ChartObjectsDataSets.G2VStars[pIndex];
                        Fill(ref o, g.hip, "", "HIP " + g.hip, "", "G2V", g.RA, g.Dec, Mag(g.Mag), "", g.SpectralType);
                        break;
                    case CatalogueType.Messier:
                        FillDeepSky(ref o, messier[pIndex], "M ");
                        break;
                    case CatalogueType.Caldwell:
                        FillDeepSky(ref o, caldwell[pIndex], "C ");
                        break;
                    case CatalogueType.NGC_IC:
                        AllNGC2021Positions n = NGC2021.pos[pIndex];
                        // The common name takes its prefix from NGCorIC: "N" gives "NGC ", and any
                        // other value gives "IC ".
                        Fill(ref o, n.no, n.NGCorIC, (n.NGCorIC == "N" ? "NGC " : "IC ") + n.no, n.ConstCode, n.chartObjectType, n.RA, n.Dec, Mag(n.VMAG), Size(n.maxSizeArcMins), n.desc);
                        break;
                    case CatalogueType.NGC:
                        AllNGCFinestPositions f = NGCFinest.pos[pIndex];
                        Fill(ref o, f.id, f.ngcoric, f.name, f.ConstCode, f.chartObjectType, f.RA, f.Dec, Mag(f.Magnitude), f.size, f.remarks);
                        break;
                    case CatalogueType.Planet:
                        // Planets are read from parallel arrays at the same index. The size gets
                        // one decimal place and a double quote sign, so 17.84 gives 17.8".
                        Fill(ref o, planetData.pname[pIndex], "", planetData.pname[pIndex], "", "Planet", planetData.RA[pIndex], planetData.Dec[pIndex], Mag(planetData.Mag[pIndex]), planetData.Size[pIndex].ToString("0.0", CultureInfo.InvariantCulture) + "\"", "");
                        break;
                    case CatalogueType.Quasar:
                        TypeBrightQuasars q = brightQuasars[pIndex];
                        // The quasar's magnitude is used as given, without Mag's formatting.
                        Fill(ref o, q.ObjectName, "", q.ObjectName, q.constCode, "Quasar", q.RA, q.Dec, q.mag, "", "z " + q.z + ", " + q.dist + " " + q.Notes);
                        break;
                    case CatalogueType.MeteorShower:
                        TypeMeteorShowers m = meteorShoweres[pIndex];
                        // Meteor showers have no magnitude, so the one-line text gets no magnitude
                        // part and magAndSize shows empty values.
                        Fill(ref o, m.name, "", m.name, m.radiantConstellation, "Meteor shower", m.RA, m.Dec, "", "", "Maximum " + m.dateOfMax + ", ZHR " + m.ZHR + " " + m.Notes);
                        break;
                    case CatalogueType.ObservationList:
                        TypeObservationListObjects l = ObsListObjects[pIndex];
                        Fill(ref o, l.designation, "", l.designation, l.constellation, l.chartObjectType, l.RA, l.Dec, Mag(l.Mag), l.size, l.notes);
                        break;
                }
                return o;
            }

            public AllChartObjects setSunValues(CatalogueType pCatalogue, int pX, int pY, string pName, string pRAStr, string pDecStr, string pDescription, string pMag, string pSize, string pNotes, double pRA, double pDec)
            {
                return Solar(pCatalogue, pX, pY, pName, pRAStr, pDecStr, pDescription, pMag, pSize, pNotes, pRA, pDec);
            }

            public AllChartObjects setMoonValues(CatalogueType pCatalogue, int pX, int pY, string pName, string pRAStr, string pDecStr, string pDescription, string pMag, string pSize, string pNotes, double pRA, double pDec)
            {
                return Solar(pCatalogue, pX, pY, pName, pRAStr, pDecStr, pDescription, pMag, pSize, pNotes, pRA, pDec);
            }

            public AllChartObjects setCometValues(CatalogueType pCatalogue, int pX, int pY, string pName, string pRAStr, string pDecStr, string pDescription, string pMag, string pSize, string pNotes, double pRA, double pDec)
            {
                return Solar(pCatalogue, pX, pY, pName, pRAStr, pDecStr, pDescription, pMag, pSize, pNotes, pRA, pDec);
            }

            private static AllChartObjects Solar(CatalogueType pCatalogue, int pX, int pY, string pName, string pRAStr, string pDecStr, string pDescription, string pMag, string pSize, string pNotes, double pRA, double pDec)
            {
                AllChartObjects o = default;
                o.Initialize();
                o.type = pCatalogue;
                o.Xpos = pX;
                o.YPos = pY;
                // The name doubles as the object type. The description and notes are joined with a
                // space and trimmed, so an empty part leaves no stray space.
                Fill(ref o, pName, "", pName, "", pName, pRA, pDec, pMag, pSize, (pDescription + " " + pNotes).Trim());
                // Fill has just built RA and Dec text from pRA and pDec; the caller's strings
                // replace it.
                o.RAstr = pRAStr;
                o.Decstr = pDecStr;
                return o;
            }

            private static void FillDeepSky(ref AllChartObjects o, DeepSkyCatalogueObject d, string pPrefix)
            {
                string nbr = d.no.ToString(CultureInfo.InvariantCulture);
                Fill(ref o, nbr, d.ngcOrIC, d.name, d.constCode, d.chartObjectType, d.RA, d.Dec, Mag(d.Mag), d.size, d.description);
                // The prefix is added after Fill, so it goes on the one-line text only and not on
                // code: Messier 31 keeps code "31" and its text starts "M 31".
                o.oneLineDescription = pPrefix + o.oneLineDescription;
            }

            private static void Fill(ref AllChartObjects o, string pCode, string pNGCorIC, string pName, string pConstCode, string pObjectType, double pRA, double pDec, string pMag, string pSize, string pDescription)
            {
                // Nulls become empty strings, so the Length checks and concatenations below cannot
                // throw.
                o.code = pCode ?? "";
                o.NGCorIC = pNGCorIC ?? "";
                o.commonName = pName ?? "";
                o.constCode = pConstCode ?? "";
                o.ConstFullName = ConstellationName(o.constCode);
                o.chartObjectType = pObjectType ?? "";
                o.RA = pRA;
                o.Dec = pDec;
                o.RAstr = Sexagesimal(pRA, false);
                o.Decstr = Sexagesimal(pDec, true);
                o.mag = pMag ?? "";
                o.size = pSize ?? "";
                o.magAndSize = "Mag: " + o.mag + "  Size: " + o.size;
                o.fullDescription = (pDescription ?? "").Trim();
                // Each part is added only when present, and the common name only when it differs
                // from the code. A planet with code and name "Mars", type "Planet", no
                // constellation name and mag 1.23 gives "Mars, Planet, mag 1.2".
                o.oneLineDescription = o.code + (o.commonName.Length > 0 && o.commonName != o.code ? " " + o.commonName : "")
                    + (o.chartObjectType.Length > 0 ? ", " + o.chartObjectType : "")
                    + (o.ConstFullName.Length > 0 ? " in " + o.ConstFullName : "")
                    + (o.mag.Length > 0 ? ", mag " + o.mag : "");
            }

            /// <summary>
            /// One decimal place with a point whatever the user's culture: 3.44 gives "3.4".
            /// </summary>
            private static string Mag(double pMag) => pMag.ToString("0.0", CultureInfo.InvariantCulture);

            /// <summary>
            /// A size of zero or less gives no text; otherwise a minute sign is added, so 12.0
            /// gives "12'" and 7.5 gives "7.5'".
            /// </summary>
            private static string Size(double pArcMins) => pArcMins > 0 ? pArcMins.ToString("0.#", CultureInfo.InvariantCulture) + "'" : "";

            private static string ConstellationName(string pCode)
            {
                // The constellation table is searched from index 1 to totalConst, ignoring case.
                // The first match wins, and a code with no match gives an empty name.
                for (int i = 1; i <= totalConst; i++)
                {
                    if (string.Equals(constellations[i].code, pCode, StringComparison.OrdinalIgnoreCase))
                        return constellations[i].Name;
                }
                return "";
            }

            /// <summary>"hh:mm:ss" for hours, "+dd:mm:ss" for degrees.</summary>
            private static string Sexagesimal(double pValue, bool pSigned)
            {
                int whole = 0, minutes = 0;
                double seconds = 0;
                // Only the magnitude is converted, and the sign is taken from pValue itself. So
                // values between -1 and 0, whose whole part is zero, still show "-".
                EvroRio.Calculatiions.decimalToHMS(Math.Abs(pValue), ref whole, ref minutes, ref seconds);
                // Seconds are truncated, not rounded, so 59.9 seconds shows as "59".
                string text = whole.ToString("00", CultureInfo.InvariantCulture) + ":" + minutes.ToString("00", CultureInfo.InvariantCulture) + ":" + ((int)seconds).ToString("00", CultureInfo.InvariantCulture);
                return pSigned ? (pValue < 0 ? "-" : "+") + text : text;
            }
        }

        /// <summary>The object picked on a chart.</summary>
        public static CurrentObject currentDSOobject = new CurrentObject();
    }
}
