/*
 * Keeps the chart catalogues in static fields that the whole process shares. Each is an array of
 * row structs with a loaded flag and a row count beside it, either bundled in a small class
 * (StarCatalogue, NGC2021Catalogue and the like) or as three sibling static fields. The arrays
 * start with one slot, a fixed size or none, so code reading a catalogue needs its flag set and
 * its count to know how many rows are real. AllChartObjects records one drawn object, using
 * CatalogueType to say which catalogue it came from. The planets are kept as parallel arrays in
 * one struct.
 */
using System.Collections.Generic;
using System.Drawing;

namespace AWBDALLib
{
    /// <summary>
    /// The star charts' catalogues in memory, filled by astro.DataAccessLayer from the files
    /// under DAL/ and the user's folder. Every array is 1-based (slot 0 unused); each catalogue
    /// has a flag set once it is loaded and a count of the rows it holds.
    /// </summary>
    public static class ChartObjectsDataSets
    {
        /// <summary>
        /// Which catalogue an object on a chart comes from. The code's generations name the same
        /// catalogue differently, so each name of one catalogue has the same value; the names
        /// that the code tells apart in one switch stay distinct. 0 means no object.
        /// </summary>
        public enum CatalogueType
        {
            /// <summary>
            /// Five names share 0, the value for no object. Because aliases share values, two of
            /// them cannot both be case labels in one switch, and ToString on a shared value may
            /// return any of its names.
            /// </summary>
            NotSet = 0, None = 0, Unknown = 0, eUnknownCatalogue = 0, AllObjectsReset = 0,
            /// <summary>
            /// Star takes 1, one past the 0 above. Each later name without an initializer takes the
            /// value before it plus one, so DoubleStar is 2, VariableStar 3 and Variable 4, three
            /// distinct values.
            /// </summary>
            Star, StarName = Star, catStars = Star, DSstars = Star,
            DoubleStar, VariableStar, Variable,
            /// <summary>
            /// G2V follows Variable at 5, so HIP_Sun and the other G2V names all equal 5. Messier
            /// below is then 6 and Caldwell 7.
            /// </summary>
            G2V, G2VStar = G2V, catG2V = G2V, HIP_Sun = G2V,
            Messier, messier = Messier, catMessier = Messier,
            Caldwell, caldwell = Caldwell, catCaldwell = Caldwell,
            Herschel_400,
            /// <summary>
            /// NGC_IC is 9 after Herschel_400's 8, and NGC on the next line is 10, so the two NGC
            /// groups are separate values that a switch can tell apart.
            /// </summary>
            NGC_IC, NGC2021 = NGC_IC, catNGCandIC = NGC_IC, NGC1 = NGC_IC, ngc = NGC_IC,
            NGC, NGC2021Best = NGC, catNGCFinest = NGC, NGC2 = NGC,
            FavDSO, singleObject, GCclusters, GAclusters, PNGplanetary, nebulae,
            /// <summary>
            /// Quasar is 17, so BrightCatalogue has the quasar value, not a star value.
            /// </summary>
            Quasar, QSO = Quasar, Quasars = Quasar, BrightCatalogue = Quasar,
            Planet, Planets = Planet, catPlanet = Planet, SOLARsystem = Planet,
            Sun, Moon,
            Comet, COMETS = Comet,
            MeteorShower, MeetorShower = MeteorShower, MeteorShowerRadiant = MeteorShower,
            Constellation,
            ObservationList, obsList = ObservationList, catMyOwn = ObservationList, Designation = ObservationList,
            /// <summary>
            /// UserTarget, the last, is 25. Inserting a name without an initializer anywhere above
            /// shifts every value after it by one, which changes any value held as a number.
            /// </summary>
            UserTarget,
        }

        /// <summary>One object drawn on a chart, kept to find it again under the mouse.</summary>
        public struct AllChartObjects
        {
            public int Xpos;
            public int YPos;
            public double RA;
            public double Dec;
            public string RAstr;
            public string Decstr;
            public CatalogueType type;
            public string code;
            public string NGCorIC;
            public string constCode;
            public string ConstFullName;
            public string commonName;
            public string chartObjectType;
            public string fullDescription;
            public string oneLineDescription;
            public string mag;
            public string size;
            public string magAndSize;

            /// <summary>
            /// Turns the value into an empty object: numbers 0, type NotSet, strings empty rather
            /// than null. Called on an array element, it resets that element in place; on a copy,
            /// such as one read from a List or a property, only the copy changes.
            /// </summary>
            public void Initialize()
            {
                // Zeroes the whole struct first, so Xpos, YPos, RA and Dec become 0 and every
                // string is null until the two lines below.
                this = default;
                type = CatalogueType.NotSet;
                // The chained assignment gives each named field the same empty string. These two
                // lines together cover all thirteen string fields, so a string field added to the
                // struct must be added here too, or it stays null.
                RAstr = Decstr = code = NGCorIC = constCode = ConstFullName = commonName = chartObjectType = "";
                fullDescription = oneLineDescription = mag = size = magAndSize = "";
            }
        }

        /// <summary>
        /// One star row, used by the three StarCatalogue instances and by the bright-star
        /// catalogue. Some magnitudes are numbers (MagVisual, varMaxMag) and others are text
        /// (AbsMag, varMinMag), so the text ones need parsing before any arithmetic.
        /// </summary>
        public struct AllStarPositions
        {
            public string ID;
            public string Name;
            public double RA;
            public double Dec;
            public double MagVisual;
            public string AbsMag;
            public string SpectralType;
            public string constCode;
            public string Notes;
            public string skyscanAlignYN;
            public int lx200AlignNbr;
            public string varType;
            public string varPeriod;
            public double varMaxMag;
            public string varMinMag;
        }

        /// <summary>A star catalogue: its rows, whether it is loaded and how many rows it holds.</summary>
        public class StarCatalogue
        {
            /// <summary>
            /// Holds only slot 0 at first. Writing row 1 throws IndexOutOfRangeException until a
            /// loader replaces or resizes the array, after which rows 1 to TotalStars carry data.
            /// </summary>
            public AllStarPositions[] pos = new AllStarPositions[1];
            public bool StarsLoaded;
            public int TotalStars;
        }

        public class BrightStarCatalogue
        {
            public AllStarPositions[] pos = new AllStarPositions[1];
            public bool brightStarsLoaded;
            public int TotalBrightStars;
        }

        /// <summary>
        /// A reduced star row of three numbers. RA is a float, keeping about seven significant
        /// digits, while Dec and MagVisual are doubles.
        /// </summary>
        public struct AllUCAC4StarPositions
        {
            public float RA;
            public double Dec;
            public double MagVisual;
        }

        public class UCAC4Catalogue
        {
            public AllUCAC4StarPositions[] pos = new AllUCAC4StarPositions[1];
            public bool StarsLoaded;
            public int TotalStars;
        }

        /// <summary>
        /// Row type for both doubleStars and wds below. The Mag and Separation fields are numbers,
        /// while the position angles and proper motions are text.
        /// </summary>
        public struct AllDoubleStars
        {
            public string ObjectName;
            public string Name;
            public string ConstCode;
            public int SAONbr;
            public double RA;
            public double Dec;
            public double Mag1;
            public double Mag2;
            public double Separation1;
            public double Separation2;
            public string PA1;
            public string PA2;
            public string PMRA1;
            public string PMDec1;
            public string PMRA2;
            public string PMdec2;
            public string spectralType;
            public string Notes;
        }

        public struct AllG2Vstars
        {
            public string hip;
            public double RA;
            public double Dec;
            public double Mag;
            public string SpectralType;
        }

        public struct AllNGC2021Positions
        {
            public string NGCorIC;
            public string no;
            public string Extension;
            public string Components;
            public string ID;
            public string ConstCode;
            public double RA;
            public double Dec;
            public float BMAG;
            public float VMAG;
            public float BminusV;
            public float SurfaceBrightness;
            public double Xsize;
            public double Ysize;
            public double maxSizeArcMins;
            public int PA;
            public string Type;
            public string chartObjectType;
            public float redShift;
            public float DistMPC;
            public float MD;
            public string desc;
        }

        /// <summary>
        /// Besides Total, it keeps separate NGC and IC counts in totalNGC2021NGC and
        /// totalNGC2021IC. As in StarCatalogue, pos starts with only slot 0.
        /// </summary>
        public class NGC2021Catalogue
        {
            public AllNGC2021Positions[] pos = new AllNGC2021Positions[1];
            public bool NGC2021Loaded;
            public int Total;
            public int totalNGC2021NGC;
            public int totalNGC2021IC;
        }

        public struct AllNGCFinestPositions
        {
            public string ngcoric;
            public string id;
            public string name;
            public string ConstCode;
            public string chartObjectType;
            public double RA;
            public double Dec;
            public double Magnitude;
            public string size;
            public int maxSizeArcMins;
            public string CaldwellNbr;
            public string MsrNbr;
            public string remarks;
        }

        public class NGCFinestCatalogue
        {
            public AllNGCFinestPositions[] pos = new AllNGCFinestPositions[1];
            public bool NGCFinestLoaded;
            public int Total;
        }

        /// <summary>A Messier or Caldwell object.</summary>
        public struct DeepSkyCatalogueObject
        {
            public double no;
            public string name;
            public string chartObjectType;
            public string constCode;
            public double Mag;
            public double RA;
            public double Dec;
            public double distance;
            public string size;
            public int maxSizeArcMins;
            public int ngcNbr;
            public string ngcOrIC;
            public string description;
        }

        /// <summary>
        /// RA and Dec are text here, unlike the other rows, so they must be parsed before any
        /// arithmetic.
        /// </summary>
        public struct HerschelObject
        {
            public int ngcNbr;
            public string nbr;
            public string constCode;
            public string RA;
            public string Dec;
            public double Mag;
            public string size;
            public string chartObjectType;
            public string desc;
        }

        public struct ConstellationType
        {
            public string code;
            public string Name;
            public string Span0Hr;
            public double MidRA;
            public double MidDec;
            public int plotRAmin;
            public int plotRAmax;
            public int plotDecMin;
            public int plotDecMax;
        }

        public struct ConstBoundaryPointsType
        {
            public string const_code;
            public int seq;
            public double Ra;
            public double Dec;
            public string span0hrYN;
        }

        public struct ConstFigureType
        {
            public string ConstCode;
            public int seq;
            public double Ra;
            public double Dec;
        }

        public struct DeepSkyObjectType
        {
            public string code;
            public string Description;
            public string caldwellType;
            public string messierType;
            public string ngcType;
            public string ObsListType;
        }

        public struct CityType
        {
            public string country;
            public string city;
            public string latitude;
            public string longitude;
        }

        public struct MilkyWayPointsType
        {
            public int seq;
            public double RA;
            public double Dec;
            public int Alt;
            public int Az;
            public Point PointXY;
        }

        public struct TypeBrightQuasars
        {
            public string ObjectName;
            public string constCode;
            public double RA;
            public double Dec;
            public string mag;
            public string M;
            public string z;
            public string dist;
            public string Notes;
        }

        /// <summary>
        /// The numeric fields are nullable, so a missing value is null rather than 0. Arithmetic on
        /// them yields null when any operand is null, and reading .Value on null throws
        /// InvalidOperationException.
        /// </summary>
        public struct TypeHyeperLedaPGC
        {
            public int pgc;
            public string objtype;
            public double? ra;
            public double? dec;
            public string type;
            public string bar;
            public string ring;
            public string multiple;
            public string compactness;
            public string agnclass;
            public double? logd25;
            public double? logr25;
            public double? pa;
            public double? brief;
            public double? ut;
            public double? bt;
            public double? vt;
            public double? it;
            public double? modbest;
            public string chartObjectType;
        }

        public struct TypeMeteorShowers
        {
            public string name;
            public string dateOfMax;
            public string ZHR;
            public string Notes;
            public string radiantConstellation;
            public double RA;
            public double Dec;
        }

        public struct TypeObservationListObjects
        {
            public int no;
            public string designation;
            public string chartObjectType;
            public string constellation;
            public double RA;
            public double Dec;
            public double Mag;
            public string size;
            public int maxSizeArcMins;
            public string distance;
            public string notes;
        }

        /// <summary>Planets 1 (Mercury) to 8 (Pluto): name, RA (hours), Dec (degrees), magnitude, size (arc seconds).</summary>
        public struct PlanetDataType
        {
            /// <summary>
            /// These are parallel arrays: one planet's values sit at the same index in all five.
            /// Because they are arrays, a copy of this struct still points at the same data, so
            /// writes through the copy show in planetData.
            /// </summary>
            public string[] pname;
            public double[] RA;
            public double[] Dec;
            public double[] Mag;
            /// <summary>
            /// Each array gets ten slots below, indices 0 to 9, so planet numbers 1 to 8 fit, with
            /// slots 0 and 9 spare.
            /// </summary>
            public double[] Size;
        }

        // Stars
        public static StarCatalogue starsMag9 = new StarCatalogue();
        /// <summary>
        /// GCVSStars and bestVarStars are separate StarCatalogue instances, each with its own pos,
        /// flag and count.
        /// </summary>
        public static StarCatalogue GCVSStars = new StarCatalogue();
        public static StarCatalogue bestVarStars = new StarCatalogue();
        public static BrightStarCatalogue brightStars = new BrightStarCatalogue();
        public static UCAC4Catalogue starsUCAC4 = new UCAC4Catalogue();
        /// <summary>
        /// Without a wrapper class, these catalogues keep array, flag and count as three static
        /// fields. Each array holds only slot 0 until a loader replaces it.
        /// </summary>
        public static AllDoubleStars[] doubleStars = new AllDoubleStars[1];
        public static bool doubleStarsLoaded;
        public static int doubleStarsTotal;
        public static AllDoubleStars[] wds = new AllDoubleStars[1];
        public static bool WDSdoubleStarsLoaded;
        public static int WDSdoubleStarsTotal;
        public static AllG2Vstars[] G2VStars = new AllG2Vstars[1];
        public static bool G2VStarsLoaded;
        public static int G2VStarsTotal;

        // Deep sky: the loaders fill these fixed catalogues without sizing them.
        public static DeepSkyCatalogueObject[] messier = new DeepSkyCatalogueObject[112];
        public static bool messierLoaded;
        /// <summary>
        /// 111 slots, indices 0 to 110: with slot 0 unused, rows 1 to 110 fit and writing index 111
        /// throws. messier above has 112 slots, so its rows can run 1 to 111.
        /// </summary>
        public static DeepSkyCatalogueObject[] caldwell = new DeepSkyCatalogueObject[111];
        public static bool caldwellLoaded;
        public static int CaldwellNbrLoaded;
        public static HerschelObject[] herschel400 = new HerschelObject[402];
        public static bool herschel400Loaded;
        public static NGC2021Catalogue NGC2021 = new NGC2021Catalogue();
        public static NGCFinestCatalogue NGCFinest = new NGCFinestCatalogue();
        /// <summary>
        /// The PGC rows start with only slot 0, like the other unsized arrays, and
        /// hyperLedaPGCNbrLoaded is their count.
        /// </summary>
        public static TypeHyeperLedaPGC[] hyperLedaPGC = new TypeHyeperLedaPGC[1];
        public static bool hyperLedaPGCLoaded;
        public static int hyperLedaPGCNbrLoaded;
        public static TypeBrightQuasars[] brightQuasars = new TypeBrightQuasars[1];
        public static bool brightQuasarsLoaded;
        public static int brightQuasarsNbrLoaded;
        public static DeepSkyObjectType[] deepSkyObjectTypes = new DeepSkyObjectType[1];
        public static bool deepSkyObjectTypeLoaded;
        public static int deepSkyObjectTypeNbr;
        public static TypeObservationListObjects[] ObsListObjects = new TypeObservationListObjects[1];
        public static bool ObsListLoaded;
        public static int ObsListNbrLoaded;
        public static TypeMeteorShowers[] meteorShoweres = new TypeMeteorShowers[1];
        public static bool meteorShowersLoaded;
        public static int meteorShowersNbrLoaded;

        // Constellations (88 of them, filled without sizing)
        public static ConstellationType[] constellations = new ConstellationType[90];
        /// <summary>
        /// constellations above has 90 slots, indices 0 to 89. With slot 0 unused, 88 rows leave
        /// index 89 spare, and totalConst is the count.
        /// </summary>
        public static bool constLoaded;
        public static int totalConst;
        public static ConstBoundaryPointsType[] ConstBoundaryPoints = new ConstBoundaryPointsType[1];
        public static bool ConstBoundaryPointsLoaded;
        public static int TotalBoundaryPts;
        public static ConstFigureType[] constFigure = new ConstFigureType[1];
        public static bool constFigPtsLoaded;
        public static int totalConstFigPts;

        // Milky Way outline (RA hours as X, Dec degrees as Y)
        public static PointF[] milyWayInnerRegionTopRADec = new PointF[0];
        /// <summary>
        /// These four start empty (length 0), unlike the one-slot arrays, so reading even index 0
        /// throws until they are replaced. Each has its own total below, and one flag covers all
        /// four.
        /// </summary>
        public static PointF[] milyWayInnerRegionBottomRADec = new PointF[0];
        public static PointF[] milyWayOuterRegionTopRADec = new PointF[0];
        public static PointF[] milyWayOuterRegionBottomRADec = new PointF[0];
        public static bool MilkyWayLoaded;
        public static int totalMilkyWayInnerTopLoaded;
        public static int totalMilkyWayInnerBottomLoaded;
        public static int totalMilkyWayOuterTopLoaded;
        public static int totalMilkyWayOuterBottomLoaded;

        // Places and the observer's horizon
        public static CityType[] cities = new CityType[1];
        public static bool citiesLoaded;
        public static int citiesNbr;
        /// <summary>
        /// A List, so it grows with Add and is 0-based, unlike the arrays above; it starts empty.
        /// </summary>
        public static List<Point> UserHorizonPoints = new List<Point>();
        public static bool UserHorizonPointsLoaded;

        // Planets
        public static PlanetDataType planetData = new PlanetDataType
        {
            pname = new string[10],
            RA = new double[10],
            Dec = new double[10],
            Mag = new double[10],
            Size = new double[10],
        };
    }
}
