/*
 * Loads astronomy catalogues, user lists and settings from XML and text files into two kinds of
 * output: chart arrays held in static members of ChartObjectsDataSets, and sorted, filtered lists
 * of display objects. A chart loader returns at once when its loaded flag is already set, unless
 * it is asked to reload. Otherwise it reads its file and fills an array, most of them 1-based, and
 * sets the count and flag only after the file has been read, so a failed load is tried again on
 * the next call. List methods read through getAllXMLDataAsDataTable, which can add computed ra and
 * dec columns via getXMLFileRAandDecValues. They then sort with a DataView or the typed sort
 * helpers, filter with a RowFilter and turn each row into a list item.
 * GetAllChartDataExceptGCVSandWDS runs most chart loaders as parallel tasks, and paired get and
 * write methods let callers edit the user files as DataSets, while errors are reported through
 * AwbMsg.MsgFatal.
 */
using EvroRio;
using AWBDALLib;
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading.Tasks;
using System.Xml;
using static AWBDALLib.ChartObjectsDataSets;

namespace astro;

/// <summary>
/// The class holds no catalogue data of its own. Loaders write into static members reached through
/// the using static import of ChartObjectsDataSets, so every instance fills and reads the same
/// arrays, counts and loaded flags. A second instance therefore finds whatever a first instance has
/// already loaded, and its loaders return at once.
/// </summary>
public class DataAccessLayer
{
    #region Local Variables
    /// <summary>
    /// A single Calculatiions instance makes every HmsToDecimal and GetFractionalAsSeconds call in
    /// the class. That includes calls from loaders that GetAllChartDataExceptGCVSandWDS runs at the
    /// same time on separate tasks, so the instance is used from several threads at once.
    /// </summary>
    private readonly Calculatiions calc = new Calculatiions();
    /// <summary>
    /// The catalogue paths under DAL are relative. They are resolved against the process's current
    /// working directory when each file is opened, not against the folder of the executable.
    /// </summary>
    private readonly string BrightestStarsXMLFile = @"DAL/brightestStars.xml";
    /// <summary>
    /// The magnitude-9 star file is read twice per load: once whole by countXMLelements to size the
    /// array, then streamed through XmlReader by getAllStarsAsChartData.
    /// </summary>
    private readonly string starsXMLFile = @"DAL/starsmag9.xml";
    private readonly string constellationBoundariesXMLFile = @"DAL/constellation_boundaries.xml";
    private readonly string constellationShapesXMLFile = @"DAL/constellation_shapes.xml";
    private readonly string constellationsXMLFile = @"DAL/constellations.xml";
    private readonly string DeepSkyObjectTypesXMLFile = @"DAL/DeepSkyObjectTypes.xml";
    private readonly string GCVS51XMLFile = @"DAL/gcvs51.xml";
    private readonly string variableStarsBestXMLFile = @"DAL/varStarBest.xml";
    private readonly string WDSXMLFile = @"DAL/WDS.xml";
    private readonly string doubleStarsBestXMLFile = @"DAL/doubleStarsBest.xml";
    private readonly string G2VStarsXMLFile = @"DAL/G2Vstars.xml";
    private readonly string worldCitiesXMLFile = @"DAL/worldcities.xml";
    private readonly string HerschelXMLFile = @"DAL/herschel400.xml";
    /// <summary>
    /// The HyperLeda data is pipe-delimited text with a header line, not XML. It is read line by
    /// line with File.ReadLines.
    /// </summary>
    private readonly string HyperLedaDataFile = @"DAL/HyperLedaPGC.dat";
    /// <summary>
    /// Each Milky Way file holds two lines of '|' separated point pairs, the first for the top edge
    /// and the second for the bottom edge. getAllMilkyWayData reads them with a StreamReader.
    /// </summary>
    private readonly string milkyWayInnerRegion = @"DAL/milkyWayInnerRegion.dat";
    private readonly string milkyWayOuterRegion = @"DAL/milkyWayOuterRegion.dat";
    /// <summary>
    /// The user-editable files live in an AstroWorkBench folder under the user's ApplicationData
    /// folder, joined with a backslash. Only the comet path is public, so it can be read from
    /// outside the class.
    /// </summary>
    public readonly string cometFilename = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + @"\AstroWorkBench\CometEls.txt";
    /// <summary>
    /// Read by getAllObservationList and getMyObjectsAsDataSet, and overwritten as a whole by
    /// writeMyObjectsDStoXML.
    /// </summary>
    private readonly string MyObjectsXMLFile = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + @"\AstroWorkBench\MyObjects.xml";
    /// <summary>
    /// Read by both meteor shower methods and getMeteorShowerAsDataSet, and overwritten as a whole
    /// by writeMeteorShowerDStoXML.
    /// </summary>
    private readonly string meteorShowerXMLFile = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + @"\AstroWorkBench\meteorShowers.xml";
    /// <summary>
    /// Read by the NGC finest loader, the NGC finest list and getNGCFinestAsDataSet, and
    /// overwritten by writeNGCFinestDStoXML. getXMLFileRAandDecValues also compares incoming paths
    /// against this exact value.
    /// </summary>
    private readonly string NGCFinestXMLFile = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + @"\AstroWorkBench\NGC_finest.xml";
    /// <summary>
    /// Read by getAllUserHorizonPoints and getChartHorizonPointsAsDataSet, and overwritten by
    /// WriteChartHorizonPointsDStoXML.
    /// </summary>
    private readonly string ChartHorizonPointsXMLFile = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + @"\AstroWorkBench\ChartHorizonPoints.xml";
    private const string MessierXMLFile = @"DAL/messier.xml";
    private const string CaldwellXMLFile = @"DAL/caldwell.xml";
    private const string NGC2021XMLFile = @"DAL/NGC2021.xml";
    private const string BrightQuasarsXMLFile = @"DAL/brightQuasars.xml";
    /// <summary>
    /// This path must stay const or static. The static GetXMLDSOImages reads it and has no instance
    /// whose fields it could read.
    /// </summary>
    private const string objectImagesXMLFile = @"DAL/objectimages.xml";
    /// <summary>
    /// These are the element names used in the XML files. ReadXml names DataTable columns after
    /// child elements, so the same constants also serve as column names in sort expressions, in
    /// RowFilter text and in row indexers. They are also the pSortByCol values that the list
    /// methods switch on, so a caller must pass exactly these strings to pick a sort column.
    /// </summary>
    public const string XMLTagNbr = "nbr";
    public const string XMLTagName = "name";
    public const string XMLTagType = "type";
    public const string XMLTagConstCode = "ConstCode";
    public const string XMLTagRAHrs = "RAhrs";
    public const string XMLTagRAMins = "RAmins";
    public const string XMLTagRASecs = "RAsecs";
    public const string XMLTagDecSign = "DecSign";
    public const string XMLTagDecDegs = "DecDegs";
    public const string XMLTagDecMins = "DecMins";
    public const string XMLTagDecSecs = "DecSecs";
    /// <summary>
    /// "ra" and "dec" are element names in some files and also the names of the float columns that
    /// getAllXMLDataAsDataTable adds. The column option therefore cannot be used with a file that
    /// already has these elements.
    /// </summary>
    public const string XMLTagRA = "ra";
    public const string XMLTagDec = "dec";
    /// <summary>
    /// raStr and decStr hold fixed-width position text. The code cuts it up by character position
    /// rather than parsing it as a number.
    /// </summary>
    public const string XMLTagRAstr = "raStr";
    public const string XMLTagDecStr = "decStr";
    public const string XMLTagMagV = "magV";
    public const string XMLTagMagAbs = "magAbs";
    public const string XMLTagSize = "size";
    public const string XMLTagDist = "dist";
    public const string XMLTagNotes = "notes";
    public const string XMLTagNGCorIC = "ngcoric";
    public const string XMLTagStarLetter = "letter";
    public const string XMLTagSpectralType = "spectralType";
    public const string XMLTagRedshift = "redshift";
    public const string XMLTagHipparcosNbr = "hip";
    public const string XMLTagMsrNbr = "MsrNbr";
    public const string XMLTagCaldwellNbr = "CaldwellNbr";
    public const string XMLTagSkyscanAlignYN = "skyscanAlignYN";
    public const string XMLTagNGCIC = "NGC_IC";
    /// <summary>
    /// XMLTagNGCNbr is "NGC". Besides naming the element, it is compared with the upper-cased
    /// NGC/IC setting in getAllNGC2021AsChartData and passed as the source label in
    /// getAllConstObjectsAsFilteredList.
    /// </summary>
    public const string XMLTagNGCNbr = "NGC";
    public const string XMLTagImagingNotes = "ImagingNotes";
    public const string XMLTagObservationNotes = "ObservationNotes";
    public const string XMLTagMag1 = "mag1";
    public const string XMLTagMag2 = "mag2";
    public const string XMLTagSeperation = "separation";
    public const string XMLTagSAOnbr = "saoNbr";
    public const string XMLTagVarStarLetter = "varStarletter";
    /// <summary>
    /// ASCsort and DESCsort are appended after a column name to build DataView sort expressions
    /// such as "magV ASC".
    /// </summary>
    public const string ASCsort = "ASC";
    public const string DESCsort = "DESC";
    #endregion
    #region get DSO images
    /// <summary>
    /// Static so it can run as a Task alongside the instance loaders. Later calls return at once
    /// once the images are loaded.
    /// </summary>
    public static void GetXMLDSOImages()
    {
        XmlDocument xmlDoc;
        try
        {
            // The flag is checked before any file access, so once a load has succeeded, later
            // calls return without touching the disk.
            if (objectImages.imagesLoaded) return;
            xmlDoc = new XmlDocument();
            xmlDoc.Load(objectImagesXMLFile);
            // GetElementsByTagName returns a live node list that keeps a reference to xmlDoc. The
            // whole document therefore stays in memory for as long as imagesElemList holds the
            // list. Matching is by tag name at any depth of the document.
            objectImages.imagesElemList = xmlDoc.GetElementsByTagName("row");
            // The flag is set only after the list is stored. A failed load leaves it false, so the
            // next call reads the file again.
            objectImages.imagesLoaded = true;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
        }
    }
    /// <summary>
    /// Each call returns a new DataSet whose columns ReadXml infers as strings. The caller owns it
    /// and must dispose it, and it has no link to the list that GetXMLDSOImages fills.
    /// </summary>
    public DataSet GetXMLDSOImagesAsDataSet()
    {
        try
        {
            DataSet pDS = new DataSet();
            pDS.ReadXml(objectImagesXMLFile);
            return pDS;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            // The exception is rethrown after the report, so the caller gets the exception rather
            // than a null DataSet.
            throw;
        }
    }
    #endregion
    #region Get Chart Static Information DSOs
    /// <summary>
    /// Deep-sky object types load first on this thread, before the parallel loaders start. Each
    /// loader catches and reports its own errors, so one failing catalogue does not stop the
    /// others.
    /// </summary>
    public void GetAllChartDataExceptGCVSandWDS()
    {
        try
        {
            // This call runs on the calling thread and catches its own errors. A failure here is
            // reported, and the parallel loaders below still start.
            getAllDeepSkyObjectTypes();
            // Task.WaitAll blocks the calling thread until every task has finished. The two
            // lambdas pass pForceReload false, so lists that are already loaded are not read
            // again. The bright-star, meteor shower, world city, horizon, HyperLeda and Herschel
            // loaders are not started here, and neither are WDS and GCVS.
            Task.WaitAll([Task.Run(getAllStarsAsChartData), Task.Run(GetXMLDSOImages), Task.Run(getAllG2VStarsAsChartData), Task.Run(getAllNGC2021AsChartData),
                Task.Run(() => getAllNGCFinestAsChartData(pForceReload: false)), Task.Run(getAllConstellationShapesAsChartData), Task.Run(getConstBoundaryPointsAsChartData),
                Task.Run(getAllConstellationsAsChartData), Task.Run(getAllMilkyWayData), Task.Run(getAllMessierAsChartData), Task.Run(getAllCaldwellAsChartData),Task.Run(() => getAllObservationList(pForceReload: false)),
                Task.Run(getAllBestDoubleStarsAsChartData), Task.Run(getAllBestVarStarsasChartData), Task.Run(getAllBrightQuasarsAsChartData)]);
        }
        catch (Exception ex)
        {
            // Task.WaitAll wraps any faulted task in an AggregateException, and that wrapper's
            // message is what gets reported here. The loaders catch their own exceptions, so their
            // tasks normally complete without faulting.
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
        }
    }
    /// <summary>
    /// The WDS and GCVS catalogues are loaded here rather than with the rest of the chart data.
    /// </summary>
    public void GetWDSandGCVSChartData()
    {
        try
        {
            // Both loaders run at the same time, and the call returns once both have finished.
            // Each loader returns at once if its catalogue is already loaded, so a repeat call
            // costs almost nothing.
            Task.WaitAll([Task.Run(getAllWDSDoubleStarsAsChartData), Task.Run(getAllGCVS51asChartData)]);
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
        }

    }
    /// <summary>
    /// Builds the bright star list. It is sorted first, then filtered by exact constellation code
    /// and name.
    /// </summary>
    public List<BrightestStarsList> getAllBrightestStarsAsFilteredList(string pFindConstCode = "", string pFindName = "", string pSortByCol = "magV", string pSortDirection = "ASC")
    {
        try
        {
            DataTable dt, drt;
            string filter = "";
            List<BrightestStarsList> brightStars = [];
            // pIncludesRADec adds the float ra and dec columns that the RA and Dec sort cases
            // need. For this file they are computed from the fractional-minute fields.
            dt = getAllXMLDataAsDataTable(BrightestStarsXMLFile, pIncludesRADec: true);
            // Numeric columns go through sortDataTableByFloatCol, because a plain view sort on
            // string columns orders "10" before "9". An unknown column sorts by name.
            switch (pSortByCol)
            {
                case XMLTagStarLetter:
                    dt.DefaultView.Sort = "letter " + pSortDirection;
                    // ToTable copies the rows, in view order, into a new table. The sort therefore
                    // survives into the filtering DataView further down, which has no sort of its
                    // own.
                    dt = dt.DefaultView.ToTable();
                    break;
                case XMLTagName:
                    dt.DefaultView.Sort = "name " + pSortDirection;
                    dt = dt.DefaultView.ToTable();
                    break;
                case XMLTagConstCode:
                    dt.DefaultView.Sort = "ConstCode " + pSortDirection;
                    dt = dt.DefaultView.ToTable();
                    break;
                case XMLTagRA:
                    dt = sortDataTableByFloatCol(dt, XMLTagRA, pSortDirection);
                    break;
                case XMLTagDec:
                    dt = sortDataTableByFloatCol(dt, XMLTagDec, pSortDirection);
                    break;
                case XMLTagMagV:
                    dt = sortDataTableByFloatCol(dt, XMLTagMagV, pSortDirection);
                    break;
                case XMLTagMagAbs:
                    dt = sortDataTableByFloatCol(dt, XMLTagMagAbs, pSortDirection);
                    break;
                default:
                    dt.DefaultView.Sort = "name " + pSortDirection;
                    dt = dt.DefaultView.ToTable();
                    break;
            }
            // Filter values are placed inside single quotes as RowFilter string literals, and must
            // match the whole cell exactly.
            if (pFindConstCode.Length > 0) filter = "ConstCode = '" + pFindConstCode + "'";
            if (pFindName.Length > 0)
            {
                // " AND " is added only when a condition already exists, so an empty filter stays
                // "" and keeps all rows.
                filter = Convert.ToString(filter.Length > 0 ? filter + " AND " : filter, CultureInfo.InvariantCulture);
                // With both arguments, for example "ORI" and "Rigel", the filter becomes ConstCode
                // = 'ORI' AND name = 'Rigel'.
                filter = filter + "name = '" + pFindName + "'";
            }
            // An empty RowFilter with an empty sort keeps the order produced by the sort above.
            using (DataView dv = new DataView(dt, filter, "", DataViewRowState.CurrentRows))
            {
                // dv.ToTable copies the matching rows into drt, so the view can be disposed while
                // drt is still being read below.
                drt = dv.ToTable();
            }
            foreach (DataRow row in drt.Rows)
            {
                // A cell with no element in the file is DBNull. The string conversions turn it
                // into "", but Convert.ToSingle and Convert.ToInt32 throw on it, so every numeric
                // column must be present in each row. RA and Dec minutes are fractional: the whole
                // part becomes the minutes argument, and GetFractionalAsSeconds of the full value,
                // made non-negative with Math.Abs, becomes the seconds argument.
                BrightestStarsList brightestStarsItems = new BrightestStarsList((row[XMLTagName].ToString() ?? ""), Convert.ToString(row[XMLTagConstCode], CultureInfo.InvariantCulture), Convert.ToSingle(row[XMLTagMagV], CultureInfo.InvariantCulture), Convert.ToSingle(row[XMLTagMagAbs], CultureInfo.InvariantCulture),
                    Convert.ToString(row[XMLTagStarLetter], CultureInfo.InvariantCulture), Convert.ToString(row[XMLTagSpectralType], CultureInfo.InvariantCulture), row[XMLTagNotes].ToString() ?? "", Convert.ToInt32(row[XMLTagRAHrs], CultureInfo.InvariantCulture),
                    (int)Math.Floor(Convert.ToDecimal(row[XMLTagRAMins], CultureInfo.InvariantCulture)), Math.Abs(calc.GetFractionalAsSeconds(Convert.ToDouble(row[XMLTagRAMins], CultureInfo.InvariantCulture))), Convert.ToString(row[XMLTagDecSign], CultureInfo.InvariantCulture),
                    Convert.ToInt32(row[XMLTagDecDegs], CultureInfo.InvariantCulture), (int)Math.Floor(Convert.ToDecimal(row[XMLTagDecMins], CultureInfo.InvariantCulture)), Math.Abs(calc.GetFractionalAsSeconds(Convert.ToDouble(row[XMLTagDecMins], CultureInfo.InvariantCulture))));
                brightStars.Add(brightestStarsItems);
            }
            return brightStars;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            // throw; rethrows the original exception with its stack trace, so the caller still
            // sees the failure after it has been reported.
            throw;
        }
    }
    /// <summary>
    /// Best variable star list, sorted, then filtered by constellation code. Period is sorted as
    /// text.
    /// </summary>
    public List<variableStarsBestList> getAllVarStarsBestAsFilteredList(string pFindConstCode = "", string pSortByCol = XMLTagConstCode, string pSortDirection = "ASC")
    {
        try
        {
            DataTable dt, drt;
            string filter = "";
            List<variableStarsBestList> varStars = [];
            // The variable star file belongs to the hours, minutes and seconds group in
            // getXMLFileRAandDecValues. Its computed ra and dec therefore come from separate
            // seconds fields.
            dt = getAllXMLDataAsDataTable(variableStarsBestXMLFile, pIncludesRADec: true);
            switch (pSortByCol)
            {
                // Columns without a constant, such as designation, minMag, maxMag, magRange and
                // period, are matched as literal strings. They must equal the element names in the
                // file exactly.
                case "designation":
                    dt.DefaultView.Sort = "designation " + pSortDirection;
                    dt = dt.DefaultView.ToTable();
                    break;
                case XMLTagConstCode:
                    dt.DefaultView.Sort = "ConstCode " + pSortDirection;
                    dt = dt.DefaultView.ToTable();
                    break;
                case XMLTagRA:
                    dt = sortDataTableByFloatCol(dt, XMLTagRA, pSortDirection);
                    break;
                case XMLTagDec:
                    dt = sortDataTableByFloatCol(dt, XMLTagDec, pSortDirection);
                    break;
                case XMLTagMagV:
                    dt = sortDataTableByFloatCol(dt, XMLTagMagV, pSortDirection);
                    break;
                case "minMag":
                    dt = sortDataTableByFloatCol(dt, "minMag", pSortDirection);
                    break;
                case "maxMag":
                    dt = sortDataTableByFloatCol(dt, "maxMag", pSortDirection);
                    break;
                case "magRange":
                    dt = sortDataTableByFloatCol(dt, "magRange", pSortDirection);
                    break;
                case "period":
                    dt.DefaultView.Sort = "period " + pSortDirection;
                    dt = dt.DefaultView.ToTable();
                    break;
                case XMLTagType:
                    dt.DefaultView.Sort = "type " + pSortDirection;
                    dt = dt.DefaultView.ToTable();
                    break;
                default:
                    dt.DefaultView.Sort = "ConstCode " + pSortDirection;
                    dt = dt.DefaultView.ToTable();
                    break;
            }
            // Only a constellation filter exists for this list. An empty code keeps every row.
            if (pFindConstCode.Length > 0) filter = "ConstCode = '" + pFindConstCode + "'";
            using (DataView dv = new DataView(dt, filter, "", DataViewRowState.CurrentRows))
            {
                drt = dv.ToTable();
            }
            foreach (DataRow row in drt.Rows)
            {
                // Unlike the bright star list, this file has seconds fields, so RA and Dec are
                // passed as whole minutes plus seconds. Convert.ToInt32 on a text cell parses it
                // as an integer, so RAmins and DecMins must hold whole numbers here.
                variableStarsBestList varStarsItems = new variableStarsBestList(row["designation"].ToString(), row[XMLTagConstCode].ToString(), row[XMLTagType].ToString(), Convert.ToSingle(row["maxMag"], CultureInfo.InvariantCulture),
                    Convert.ToSingle(row["minMag"], CultureInfo.InvariantCulture), Convert.ToSingle(row["magRange"], CultureInfo.InvariantCulture), row["period"].ToString(),
                    row[XMLTagSpectralType].ToString(), row[XMLTagNotes].ToString(), Convert.ToInt32(row[XMLTagRAHrs], CultureInfo.InvariantCulture),
                    Convert.ToInt32(row[XMLTagRAMins], CultureInfo.InvariantCulture), Convert.ToDouble(row[XMLTagRASecs], CultureInfo.InvariantCulture),
                    Convert.ToString(row[XMLTagDecSign], CultureInfo.InvariantCulture), Convert.ToInt32(row[XMLTagDecDegs], CultureInfo.InvariantCulture), Convert.ToInt32(row[XMLTagDecMins], CultureInfo.InvariantCulture),
                    Convert.ToDouble(row[XMLTagDecSecs], CultureInfo.InvariantCulture));
                varStars.Add(varStarsItems);
            }
            return varStars;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            throw;
        }
    }
    /// <summary>
    /// Best double star list, sorted, then filtered by constellation code.
    /// </summary>
    public List<doubleStarsBestList> getAllDoubleStarsBestAsFilteredList(string pFindConstCode = "", string pSortByCol = XMLTagConstCode, string pSortDirection = "ASC")
    {
        try
        {
            DataTable dt, drt;
            string filter = "";
            List<doubleStarsBestList> doubleStars = [];
            dt = getAllXMLDataAsDataTable(doubleStarsBestXMLFile, pIncludesRADec: true);
            switch (pSortByCol)
            {
                case XMLTagStarLetter:
                    dt.DefaultView.Sort = "letter " + pSortDirection;
                    dt = dt.DefaultView.ToTable();
                    break;
                case XMLTagConstCode:
                    dt.DefaultView.Sort = "ConstCode " + pSortDirection;
                    dt = dt.DefaultView.ToTable();
                    break;
                case XMLTagRA:
                    dt = sortDataTableByFloatCol(dt, XMLTagRA, pSortDirection);
                    break;
                case XMLTagDec:
                    dt = sortDataTableByFloatCol(dt, XMLTagDec, pSortDirection);
                    break;
                // Both component magnitudes sort numerically. Separation has no sort case, so
                // passing it falls through to the default ConstCode sort.
                case XMLTagMag1:
                    dt = sortDataTableByFloatCol(dt, XMLTagMag1, pSortDirection);
                    break;
                case XMLTagMag2:
                    dt = sortDataTableByFloatCol(dt, XMLTagMag2, pSortDirection);
                    break;
                default:
                    dt.DefaultView.Sort = "ConstCode " + pSortDirection;
                    dt = dt.DefaultView.ToTable();
                    break;
            }
            if (pFindConstCode.Length > 0) filter = "ConstCode = '" + pFindConstCode + "'";
            using (DataView dv = new DataView(dt, filter, "", DataViewRowState.CurrentRows))
            {
                drt = dv.ToTable();
            }
            foreach (DataRow row in drt.Rows)
            {
                // No seconds are passed for this list. Convert.ToInt32 parses text cells as
                // integers, so RAmins, DecMins, DecDegs and RAHrs must all hold whole numbers, and
                // the SAO number is passed on as text.
                doubleStarsBestList doubleStarsItems = new doubleStarsBestList(row[XMLTagStarLetter].ToString(), row[XMLTagConstCode].ToString(), row[XMLTagSAOnbr].ToString(), row[XMLTagName].ToString(),
                    Convert.ToSingle(row[XMLTagMag1], CultureInfo.InvariantCulture), Convert.ToSingle(row[XMLTagMag2], CultureInfo.InvariantCulture), Convert.ToSingle(row[XMLTagSeperation], CultureInfo.InvariantCulture),
                    row[XMLTagNotes].ToString(), Convert.ToInt32(row[XMLTagRAHrs], CultureInfo.InvariantCulture), Convert.ToInt32(row[XMLTagRAMins], CultureInfo.InvariantCulture),
                    Convert.ToString(row[XMLTagDecSign], CultureInfo.InvariantCulture), Convert.ToInt32(row[XMLTagDecDegs], CultureInfo.InvariantCulture), Convert.ToInt32(row[XMLTagDecMins], CultureInfo.InvariantCulture));
                doubleStars.Add(doubleStarsItems);
            }
            return doubleStars;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            throw;
        }
    }

    /// <summary>
    /// Loads the bright quasar catalogue into brightQuasars for the chart. It returns at once if
    /// already loaded, and on error it reports and leaves the flag false.
    /// </summary>
    public void getAllBrightQuasarsAsChartData()
    {
        int i;
        try
        {
            // Qualifying through ChartObjectsDataSets reaches the same static flag as the
            // unqualified brightQuasarsLoaded that is set at the end.
            if (ChartObjectsDataSets.brightQuasarsLoaded) return;
            i = 0;
            XmlDocument xmlDoc = new XmlDocument();
            xmlDoc.Load(BrightQuasarsXMLFile);
            // The XPath is absolute and case-sensitive. The root must be quasars_table, and each
            // entry must be an element named Row with a capital R, or no rows are found and the
            // count ends at 0.
            XmlNodeList xmlNodeList = xmlDoc.DocumentElement.SelectNodes("/quasars_table/Row");
            // The array has Count + 2 slots because filling starts at index 1. Slot 0 stays empty
            // and the last slot is spare, so valid entries are 1..brightQuasarsNbrLoaded. The
            // other chart loaders follow the same layout.
            brightQuasars = new TypeBrightQuasars[xmlNodeList.Count + 1 + 1];
            foreach (XmlNode node in xmlNodeList)
            {
                i++;
                // SelectSingleNode gives null for an absent element, so .InnerText throws on any
                // row that lacks a required element. The catch then abandons the whole load with
                // the flag still false. The same holds for every required element read this way in
                // the other loaders.
                string name = node.SelectSingleNode(XMLTagName).InnerText;
                string constCode = node.SelectSingleNode(XMLTagConstCode).InnerText;
                string magV = node.SelectSingleNode(XMLTagMagV).InnerText;
                string magA = node.SelectSingleNode(XMLTagMagAbs).InnerText;
                string dist = node.SelectSingleNode(XMLTagDist).InnerText;
                string z = node.SelectSingleNode(XMLTagRedshift).InnerText;
                // Position fields are parsed as double and rounded to whole numbers, so fractional
                // seconds in the file are dropped.
                int rahrs = Convert.ToInt32(Convert.ToDouble(node.SelectSingleNode(XMLTagRAHrs).InnerText, CultureInfo.InvariantCulture));
                int ramins = Convert.ToInt32(Convert.ToDouble(node.SelectSingleNode(XMLTagRAMins).InnerText, CultureInfo.InvariantCulture));
                int rasecs = Convert.ToInt32(Convert.ToDouble(node.SelectSingleNode(XMLTagRASecs).InnerText, CultureInfo.InvariantCulture));
                string decSign = node.SelectSingleNode(XMLTagDecSign).InnerText;
                int decDegs = Convert.ToInt32(Convert.ToDouble(node.SelectSingleNode(XMLTagDecDegs).InnerText, CultureInfo.InvariantCulture));
                int decMins = Convert.ToInt32(Convert.ToDouble(node.SelectSingleNode(XMLTagDecMins).InnerText, CultureInfo.InvariantCulture));
                int decSecs = Convert.ToInt32(Convert.ToDouble(node.SelectSingleNode(XMLTagDecSecs).InnerText, CultureInfo.InvariantCulture));
                string notes = xmlGetOptionalNodeValue(node, XMLTagNotes);
                brightQuasars[i].ObjectName = name;
                brightQuasars[i].constCode = constCode;
                // The visual magnitude, distance, redshift and the absolute-magnitude text are
                // stored as the file's text, without conversion. A blank or non-numeric value in
                // these fields therefore does not stop the load.
                brightQuasars[i].mag = magV;
                brightQuasars[i].Notes = notes;
                brightQuasars[i].M = magA;
                brightQuasars[i].dist = dist;
                brightQuasars[i].z = z;
                // HmsToDecimal gets the rounded whole hours, minutes and seconds. The declination
                // degrees go through the same call, unsigned.
                brightQuasars[i].RA = calc.HmsToDecimal(rahrs, ramins, rasecs);
                brightQuasars[i].Dec = calc.HmsToDecimal(decDegs, decMins, decSecs);
                // The sign is applied after conversion because degrees are stored without a sign.
                if (decSign == "-") brightQuasars[i].Dec = -brightQuasars[i].Dec;
            }
            // The count and flag are written only after the loop, so the new total appears only
            // after a complete load.
            brightQuasarsNbrLoaded = i;
            brightQuasarsLoaded = true;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
        }
    }

    /// <summary>
    /// Loads the user's horizon outline as points. The list is cleared first, so a reload replaces
    /// the points instead of adding to them.
    /// </summary>
    public void getAllUserHorizonPoints()
    {
        int horzX, horzY;
        XmlDocument xmlDoc;
        try
        {
            // There is no reload parameter. Once the points are loaded, the file is not read again
            // while UserHorizonPointsLoaded stays true, even after WriteChartHorizonPointsDStoXML
            // rewrites it.
            if (UserHorizonPointsLoaded) return;
            xmlDoc = new XmlDocument();
            xmlDoc.Load(ChartHorizonPointsXMLFile);
            // Rows are /table/row elements, and each must have X and Y children. Other children
            // are ignored.
            XmlNodeList xmlNodeList = xmlDoc.DocumentElement.SelectNodes("/table/row");
            UserHorizonPoints.Clear();
            foreach (XmlNode node in xmlNodeList)
            {
                // Values are parsed as double and rounded to int, so "12.6" gives 13.
                horzX = Convert.ToInt32(Convert.ToDouble(node.SelectSingleNode("X").InnerText, CultureInfo.InvariantCulture));
                horzY = Convert.ToInt32(Convert.ToDouble(node.SelectSingleNode("Y").InnerText, CultureInfo.InvariantCulture));
                // Y is held within 1..90. For example, 0 becomes 1 and 95 becomes 90, so a point
                // never sits at or below 0 or beyond 90.
                if (horzY > 90) horzY = 90;
                if (horzY < 1) horzY = 1;
                // Points are appended in file order, so UserHorizonPoints keeps the sequence in
                // which the rows were saved.
                UserHorizonPoints.Add(new Point(horzX, horzY));
            }
            UserHorizonPointsLoaded = true;
        }
        catch (Exception ex)
        {
            // If a row fails partway through, the points already added stay in UserHorizonPoints
            // and the flag stays false. The next call clears them before reading again.
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
        }
    }

    /// <summary>
    /// The name filter is applied while building the list and needs an exact, case-sensitive match.
    /// On error, it returns null.
    /// </summary>
    public List<QuasarsList> getAllBrightQuasarsAsFilteredList(string pSortByCol = "magV", string pSortDirection = "ASC", string pFindName = "")
    {
        try
        {
            DataTable dt;
            List<QuasarsList> quasarsListItems = [];
            // The computed ra and dec columns are requested so that the position sort cases have
            // numeric columns to work on.
            dt = getAllXMLDataAsDataTable(BrightQuasarsXMLFile, pIncludesRADec: true);
            switch (pSortByCol)
            {
                case XMLTagMagV:
                    dt = sortDataTableByFloatCol(dt, XMLTagMagV, pSortDirection);
                    break;
                case XMLTagMagAbs:
                    dt = sortDataTableByFloatCol(dt, XMLTagMagAbs, pSortDirection);
                    break;
                case XMLTagRA:
                    dt = sortDataTableByFloatCol(dt, XMLTagRA, pSortDirection);
                    break;
                case XMLTagDec:
                    dt = sortDataTableByFloatCol(dt, XMLTagDec, pSortDirection);
                    break;
                case XMLTagDist:
                    // Distance is sorted as an integer, so every non-empty dist value must parse
                    // as Int32.
                    dt = sortDataTableByIntCol(dt, XMLTagDist, pSortDirection);
                    break;
                case XMLTagConstCode:
                    dt.DefaultView.Sort = "ConstCode " + pSortDirection;
                    dt = dt.DefaultView.ToTable();
                    break;
                case XMLTagName:
                    dt.DefaultView.Sort = "name " + pSortDirection;
                    dt = dt.DefaultView.ToTable();
                    break;
                default:
                    // Any unrecognised column falls back to a visual magnitude sort, the same as
                    // the parameter's default.
                    dt = sortDataTableByFloatCol(dt, XMLTagMagV, pSortDirection);
                    break;
            }
            // There is no DataView filter here. Rows are read straight from the sorted table, and
            // the name test in the loop decides which ones are kept.
            foreach (DataRow row in dt.Rows)
            {
                // Every row is converted before the name test. A row that will be skipped can
                // still throw on a bad numeric cell and end the whole call.
                QuasarsList quasars = new QuasarsList((row[XMLTagName].ToString() ?? ""), Convert.ToString(row[XMLTagConstCode], CultureInfo.InvariantCulture), Convert.ToInt32(row[XMLTagRAHrs], CultureInfo.InvariantCulture), Convert.ToInt32(row[XMLTagRAMins], CultureInfo.InvariantCulture),
                                                             Convert.ToDouble(row[XMLTagRASecs], CultureInfo.InvariantCulture), Convert.ToInt32(row[XMLTagDecDegs].ToString() ?? "", CultureInfo.InvariantCulture), Convert.ToInt32(row[XMLTagDecMins], CultureInfo.InvariantCulture),
                                                             Convert.ToDouble(row[XMLTagDecSecs], CultureInfo.InvariantCulture), Convert.ToString(row[XMLTagDecSign], CultureInfo.InvariantCulture), Convert.ToString(row[XMLTagRedshift], CultureInfo.InvariantCulture),
                                                             Convert.ToSingle(row[XMLTagMagV], CultureInfo.InvariantCulture), Convert.ToSingle(row[XMLTagMagAbs], CultureInfo.InvariantCulture), row[XMLTagDist].ToString() ?? "", row[XMLTagNotes].ToString() ?? "");
                if (pFindName.Length > 0)
                {
                    if (row[XMLTagName].ToString() == pFindName) quasarsListItems.Add(quasars);
                }
                else
                {
                    quasarsListItems.Add(quasars);
                }
            }
            dt.Dispose();
            return quasarsListItems;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
        }
        // Reached only after the catch has reported an error. This method does not rethrow, so
        // callers get null and must check for it.
        return null;
    }

    /// <summary>
    /// pForceReload rebuilds the array even if loaded, for example after the user edits the meteor
    /// shower file.
    /// </summary>
    public void getAllMeteorShowerRadiantsAsChartData(bool pForceReload = false)
    {
        try
        {
            DataTable dt;
            int i = 0;
            // The bitwise | on two bools evaluates both sides and gives the same result as ||. A
            // forced reload replaces the array with a new one sized for the file's current row
            // count.
            if (!meteorShowersLoaded | pForceReload)
            {
                // No RA/Dec columns are requested, because the radiant position comes from its own
                // fields below. A file that yields no table returns null, and dt.Rows then throws
                // into the catch.
                dt = getAllXMLDataAsDataTable(meteorShowerXMLFile);
                meteorShoweres = new TypeMeteorShowers[dt.Rows.Count + 1 + 1];
                foreach (DataRow row in dt.Rows)
                {
                    i++;
                    meteorShoweres[i].name = Convert.ToString(row[XMLTagName], CultureInfo.InvariantCulture);
                    meteorShoweres[i].dateOfMax = (Convert.ToString(row["dateOfMax"], CultureInfo.InvariantCulture));
                    meteorShoweres[i].ZHR = Convert.ToString(row["ZHR"], CultureInfo.InvariantCulture);
                    meteorShoweres[i].Notes = (row[XMLTagNotes].ToString() ?? "");
                    meteorShoweres[i].radiantConstellation = Convert.ToString(row["radiantConstellation"], CultureInfo.InvariantCulture);
                    // Radiant RA is built from hours and minutes only, and Dec from whole degrees,
                    // because the file holds no finer fields.
                    meteorShoweres[i].RA = calc.HmsToDecimal(Convert.ToInt32(row["radiantRAHrs"], CultureInfo.InvariantCulture), Convert.ToInt32(row["radiantRAMins"], CultureInfo.InvariantCulture), 0);
                    meteorShoweres[i].Dec = calc.HmsToDecimal(Convert.ToInt32(row["radiantDecDegs"], CultureInfo.InvariantCulture), 0, 0);
                    // The sign field is applied after conversion, so radiantDecDegs is expected to
                    // hold an unsigned value.
                    if (Convert.ToString(row["radiantDecSign"], CultureInfo.InvariantCulture) == "-") meteorShoweres[i].Dec = -meteorShoweres[i].Dec;
                }
                // The count and flag are set only after every row has converted.
                meteorShowersNbrLoaded = i;
                meteorShowersLoaded = true;
            }
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
        }
    }
    /// <summary>
    /// The meteor shower file is read fresh on every call, independent of the chart array.
    /// </summary>
    public List<MeteorShowersList> getAllMeteorShowerRadiantsAsList()
    {
        try
        {
            // The file is parsed again on every call and nothing is cached, so edits saved through
            // writeMeteorShowerDStoXML show up in this list at once.
            DataTable dt = getAllXMLDataAsDataTable(meteorShowerXMLFile);
            List<MeteorShowersList> meteorShowers = [];
            foreach (DataRow row in dt.Rows)
            {
                // The radiant is passed as separate hour, minute, sign and degree fields. This
                // list does no decimal conversion.
                MeteorShowersList ms = new MeteorShowersList(Convert.ToString(row[XMLTagName], CultureInfo.InvariantCulture), Convert.ToString(row["dateOfMax"], CultureInfo.InvariantCulture),
                    Convert.ToString(row["ZHR"], CultureInfo.InvariantCulture), Convert.ToString(row["radiantConstellation"], CultureInfo.InvariantCulture), Convert.ToInt32(row["radiantRAHrs"], CultureInfo.InvariantCulture),
                    Convert.ToInt32(row["radiantRAMins"], CultureInfo.InvariantCulture), Convert.ToString(row["radiantDecSign"], CultureInfo.InvariantCulture), Convert.ToInt32(row["radiantDecDegs"], CultureInfo.InvariantCulture),
                    Convert.ToString(row[XMLTagNotes], CultureInfo.InvariantCulture));
                meteorShowers.Add(ms);
            }
            dt.Dispose();
            return meteorShowers;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
        }
        // Reached only after a reported error. The method returns null instead of rethrowing.
        return null;
    }

    /// <summary>
    /// Bright stars for the chart, filled in slots 1..TotalBrightStars.
    /// </summary>
    public void getAllBrightestStarsAsChartData()
    {
        try
        {
            if (brightStars.brightStarsLoaded) return;
            XmlDocument xmlDoc = new XmlDocument();
            xmlDoc.Load(BrightestStarsXMLFile);
            XmlNodeList xmlNodeList = xmlDoc.DocumentElement.SelectNodes("/brightest_stars_table/object");
            brightStars.pos = new AllStarPositions[xmlNodeList.Count + 1 + 1];
            int i = 0;
            foreach (XmlNode node in xmlNodeList)
            {
                i++;
                string starLetter = node.SelectSingleNode(XMLTagStarLetter).InnerText;
                string constel = node.SelectSingleNode(XMLTagConstCode).InnerText;
                // RA hours, Dec degrees and Dec minutes are parsed as integers, so those fields
                // must be whole numbers. Only the RA minutes may carry a fraction here.
                int raHr = Convert.ToInt32(node.SelectSingleNode(XMLTagRAHrs).InnerText, CultureInfo.InvariantCulture);
                double raMin = Convert.ToDouble(node.SelectSingleNode(XMLTagRAMins).InnerText, CultureInfo.InvariantCulture);
                double raMins = Convert.ToDouble(node.SelectSingleNode(XMLTagRAMins).InnerText, CultureInfo.InvariantCulture);
                string decSign = node.SelectSingleNode(XMLTagDecSign).InnerText;
                int decDegree = Convert.ToInt32(node.SelectSingleNode(XMLTagDecDegs).InnerText, CultureInfo.InvariantCulture);
                int decMin = Convert.ToInt32(node.SelectSingleNode(XMLTagDecMins).InnerText, CultureInfo.InvariantCulture);
                double magV = Convert.ToDouble(node.SelectSingleNode(XMLTagMagV).InnerText, CultureInfo.InvariantCulture);
                string spectralType = node.SelectSingleNode(XMLTagSpectralType).InnerText;
                string magAbsolute = node.SelectSingleNode(XMLTagMagAbs).InnerText;
                string distanceLY = node.SelectSingleNode(XMLTagDist).InnerText;
                string skyscanAlignYN = node.SelectSingleNode(XMLTagSkyscanAlignYN).InnerText;
                string notes = xmlGetOptionalNodeValue(node, XMLTagNotes);
                // Name and notes are optional and come back trimmed, or "" when absent. The
                // letter, constellation, spectral type, magnitudes, distance and Skyscan flag are
                // required elements.
                string name = xmlGetOptionalNodeValue(node, XMLTagName);
                // The star letter is stored as the ID, and the optional name is stored separately.
                brightStars.pos[i].ID = starLetter;
                // RA minutes come in fractional. The whole part is the minutes argument and the
                // fraction goes to GetFractionalAsSeconds for the seconds argument. Dec minutes
                // here are whole, so Dec seconds are 0.
                brightStars.pos[i].RA = calc.HmsToDecimal(raHr, (int)Math.Floor(Math.Truncate(raMins)), calc.GetFractionalAsSeconds(raMin));
                brightStars.pos[i].Dec = calc.HmsToDecimal(decDegree, decMin, 0);
                brightStars.pos[i].MagVisual = magV;
                brightStars.pos[i].Name = name;
                brightStars.pos[i].Notes = notes;
                brightStars.pos[i].skyscanAlignYN = skyscanAlignYN;
                brightStars.pos[i].constCode = constel;
                brightStars.pos[i].SpectralType = spectralType;
                if (decSign == "-") brightStars.pos[i].Dec = -brightStars.pos[i].Dec;
            }
            brightStars.TotalBrightStars = i;
            brightStars.brightStarsLoaded = true;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
        }
    }
    /// <summary>
    /// Fills caldwell starting at slot 1. The array is not allocated here, so it must already have
    /// room for every row in the file.
    /// </summary>
    public void getAllCaldwellAsChartData()
    {
        try
        {
            if (caldwellLoaded) return;
            XmlDocument xmlDoc = new XmlDocument();
            xmlDoc.Load(CaldwellXMLFile);
            XmlNodeList xmlNodeList = xmlDoc.DocumentElement.SelectNodes("/caldwell_table/object");
            int CaldwellNo, RAhrs, RAmins, DecDegs, DecMins, ngcNbr;
            string name, objectType, constCode, size, ngcOrIC;
            double mag, RAsecs, DecSecs;
            string decSign, descrip;
            int i = 0;
            foreach (XmlNode node in xmlNodeList)
            {
                i++;
                // The number, magnitude and all position parts are required and parsed with the
                // invariant culture. A decimal comma or a blank value aborts the whole load.
                CaldwellNo = Convert.ToInt32(node.SelectSingleNode(XMLTagNbr).InnerText, CultureInfo.InvariantCulture);
                objectType = node.SelectSingleNode(XMLTagType).InnerText;
                name = xmlGetOptionalNodeValue(node, XMLTagName);
                constCode = node.SelectSingleNode(XMLTagConstCode).InnerText;
                mag = Convert.ToDouble(node.SelectSingleNode(XMLTagMagV).InnerText, CultureInfo.InvariantCulture);
                RAhrs = Convert.ToInt32(node.SelectSingleNode(XMLTagRAHrs).InnerText, CultureInfo.InvariantCulture);
                RAmins = Convert.ToInt32(node.SelectSingleNode(XMLTagRAMins).InnerText, CultureInfo.InvariantCulture);
                RAsecs = Convert.ToDouble(node.SelectSingleNode(XMLTagRASecs).InnerText, CultureInfo.InvariantCulture);
                decSign = node.SelectSingleNode(XMLTagDecSign).InnerText;
                DecDegs = Convert.ToInt32(node.SelectSingleNode(XMLTagDecDegs).InnerText, CultureInfo.InvariantCulture);
                DecMins = Convert.ToInt32(node.SelectSingleNode(XMLTagDecMins).InnerText, CultureInfo.InvariantCulture);
                DecSecs = Convert.ToDouble(node.SelectSingleNode(XMLTagDecSecs).InnerText, CultureInfo.InvariantCulture);
                size = node.SelectSingleNode(XMLTagSize).InnerText;
                // Notes are required for every Caldwell row, while the name is optional.
                descrip = node.SelectSingleNode(XMLTagNotes).InnerText;
                // The NGC number must be an integer even for IC objects. It feeds both ngcNbr and
                // the description text built below.
                ngcNbr = Convert.ToInt32(node.SelectSingleNode(XMLTagNGCNbr).InnerText, CultureInfo.InvariantCulture);
                ngcOrIC = node.SelectSingleNode(XMLTagNGCIC).InnerText;
                caldwell[i].no = CaldwellNo;
                caldwell[i].chartObjectType = objectType;
                caldwell[i].name = name;
                caldwell[i].constCode = constCode;
                caldwell[i].Mag = mag;
                // RA and Dec both go through HmsToDecimal, and Dec stays unsigned until the sign
                // is applied further down.
                caldwell[i].RA = calc.HmsToDecimal(RAhrs, RAmins, RAsecs);
                caldwell[i].Dec = calc.HmsToDecimal(DecDegs, DecMins, DecSecs);
                // An empty size shows as "?", while maxSizeArcMins gets -99 from getDSOMaxSize.
                caldwell[i].size = Convert.ToString(size.Length == 0 ? "?" : size, CultureInfo.InvariantCulture);
                // getDSOMaxSize gets the raw size text, not the "?" stored for display, so a blank
                // size gives -99 rather than failing.
                caldwell[i].maxSizeArcMins = getDSOMaxSize(ref size);
                caldwell[i].ngcNbr = ngcNbr;
                caldwell[i].ngcOrIC = ngcOrIC;
                if (decSign == "-") caldwell[i].Dec = -caldwell[i].Dec;
                // Only "N" is treated as NGC, and any other value is labelled IC. For example, N
                // and 7000 give "... Also known as NGC 7000."
                if (ngcOrIC == "N")
                {
                    caldwell[i].description = descrip + ". Also known as NGC " + ngcNbr.ToString(CultureInfo.InvariantCulture) + ".";
                }
                else
                {
                    caldwell[i].description = descrip + ". Also known as IC " + ngcNbr.ToString(CultureInfo.InvariantCulture) + ".";
                }
            }
            CaldwellNbrLoaded = i;
            caldwellLoaded = true;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
        }
    }
    /// <summary>
    /// Loads the inner and outer Milky Way outlines, each as top and bottom point lists. The loaded
    /// flag is set only after all four lists are read.
    /// </summary>
    public void getAllMilkyWayData()
    {
        try
        {
            if (ChartObjectsDataSets.MilkyWayLoaded) return;
            string[] bits;
            int i = 0;
            int w = 0;
            // Buffers hold up to 9001 points per edge, and more points throw. They are trimmed to
            // the exact count after reading, so these arrays start at index 0, unlike the other
            // catalogues.
            ChartObjectsDataSets.milyWayInnerRegionTopRADec = new PointF[9001];
            ChartObjectsDataSets.milyWayInnerRegionBottomRADec = new PointF[9001];
            // Each file is opened in its own using block, so it is closed even when a parse error
            // jumps to the catch.
            using (StreamReader datFile = new StreamReader(milkyWayInnerRegion))
            {
                // Line 1 of each Milky Way file holds the top edge and line 2 the bottom edge.
                // Each line is a '|' list of "x,y" pairs, such as "1.5,20|2.0,21.3". A trailing
                // '|' or any pair without a comma throws.
                foreach (string str in datFile.ReadLine().Split('|'))
                {
                    bits = str.Split(',');
                    // bits[0] becomes X and bits[1] becomes Y, both parsed with the invariant
                    // culture. A pair with more than two comma parts uses only the first two.
                    ChartObjectsDataSets.milyWayInnerRegionTopRADec[i].X = Convert.ToSingle(bits[0], CultureInfo.InvariantCulture);
                    ChartObjectsDataSets.milyWayInnerRegionTopRADec[i].Y = Convert.ToSingle(bits[1], CultureInfo.InvariantCulture);
                    i++;
                }
                // Each edge's count is stored as soon as that edge is read, but the loaded flag
                // still waits for all four edges.
                ChartObjectsDataSets.totalMilkyWayInnerTopLoaded = i;
                // The second ReadLine gives the bottom edge. In a file with only one line,
                // ReadLine returns null and the Split call throws, which ends the load.
                foreach (string str in datFile.ReadLine().Split('|'))
                {
                    bits = str.Split(',');
                    ChartObjectsDataSets.milyWayInnerRegionBottomRADec[w].X = Convert.ToSingle(bits[0], CultureInfo.InvariantCulture);
                    ChartObjectsDataSets.milyWayInnerRegionBottomRADec[w].Y = Convert.ToSingle(bits[1], CultureInfo.InvariantCulture);
                    w++;
                }
                ChartObjectsDataSets.totalMilkyWayInnerBottomLoaded = w;
                datFile.Close();
            }

            // After the resize, each array's length equals its loaded count, so callers may use
            // either one.
            Array.Resize(ref ChartObjectsDataSets.milyWayInnerRegionTopRADec, i);
            Array.Resize(ref ChartObjectsDataSets.milyWayInnerRegionBottomRADec, w);

            //outer region
            i = 0;
            w = 0;
            ChartObjectsDataSets.milyWayOuterRegionTopRADec = new PointF[9001];
            ChartObjectsDataSets.milyWayOuterRegionBottomRADec = new PointF[9001];
            using (StreamReader datFile = new StreamReader(milkyWayOuterRegion))
            {
                foreach (string str in datFile.ReadLine().Split('|'))
                {
                    bits = str.Split(',');
                    ChartObjectsDataSets.milyWayOuterRegionTopRADec[i].X = Convert.ToSingle(bits[0], CultureInfo.InvariantCulture);
                    ChartObjectsDataSets.milyWayOuterRegionTopRADec[i].Y = Convert.ToSingle(bits[1], CultureInfo.InvariantCulture);
                    i++;
                }
                ChartObjectsDataSets.totalMilkyWayOuterTopLoaded = i;
                foreach (string str in datFile.ReadLine().Split('|'))
                {
                    bits = str.Split(',');
                    ChartObjectsDataSets.milyWayOuterRegionBottomRADec[w].X = Convert.ToSingle(bits[0], CultureInfo.InvariantCulture);
                    ChartObjectsDataSets.milyWayOuterRegionBottomRADec[w].Y = Convert.ToSingle(bits[1], CultureInfo.InvariantCulture);
                    w++;
                }
                ChartObjectsDataSets.totalMilkyWayOuterBottomLoaded = w;
                datFile.Close();
            }

            Array.Resize(ref ChartObjectsDataSets.milyWayOuterRegionTopRADec, i);
            Array.Resize(ref ChartObjectsDataSets.milyWayOuterRegionBottomRADec, w);
            ChartObjectsDataSets.MilkyWayLoaded = true;
        }
        catch (Exception ex)
        {
            // On failure, any arrays already replaced or resized keep their new contents, but the
            // flag stays false. The next call rebuilds all four edges from scratch.
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
        }
    }
    /// <summary>
    /// Constellation centres and plotting bounds go in slots 1..totalConst. Bound values are read
    /// as double and rounded to int.
    /// </summary>
    public void getAllConstellationsAsChartData()
    {
        try
        {
            if (constLoaded) return;
            XmlDocument xmlDoc = new XmlDocument();
            xmlDoc.Load(constellationsXMLFile);
            XmlNodeList xmlNodeList = xmlDoc.DocumentElement.SelectNodes("/constellations_table/object");
            string constCode, constName, span0hrYN;
            double MidRA, MidDec;
            int raMin, raMax, decMin, decMax;
            int i = 0;
            // constellations is not allocated in this method. It must already have at least one
            // more slot than the file has rows, because i indexes it from 1.
            foreach (XmlNode node in xmlNodeList)
            {
                i++;
                constCode = node.SelectSingleNode(XMLTagConstCode).InnerText;
                constName = node.SelectSingleNode(XMLTagName).InnerText;
                // The 0h-span flag is copied as text. getConstBoundaryPointsAsChartData later
                // copies it onto every boundary point of the constellation.
                span0hrYN = node.SelectSingleNode("span_ra_0hr_yn").InnerText;
                MidRA = Convert.ToDouble(node.SelectSingleNode("ra_mid_point").InnerText, CultureInfo.InvariantCulture);
                MidDec = Convert.ToDouble(node.SelectSingleNode("dec_mid_point").InnerText, CultureInfo.InvariantCulture);
                // Convert.ToInt32 of a double rounds to the nearest integer, with halves going to
                // the even value. So 12.5 gives 12 and 13.5 gives 14.
                raMin = Convert.ToInt32(Convert.ToDouble(node.SelectSingleNode("ra_min_boundary").InnerText, CultureInfo.InvariantCulture));
                raMax = Convert.ToInt32(Convert.ToDouble(node.SelectSingleNode("ra_max_boundary").InnerText, CultureInfo.InvariantCulture));
                decMin = Convert.ToInt32(Convert.ToDouble(node.SelectSingleNode("dec_min_boundary").InnerText, CultureInfo.InvariantCulture));
                decMax = Convert.ToInt32(Convert.ToDouble(node.SelectSingleNode("dec_max_boundary").InnerText, CultureInfo.InvariantCulture));
                constellations[i].code = constCode;
                constellations[i].Name = FieldValidation.UtlInitCap(constName);
                constellations[i].Span0Hr = span0hrYN;
                constellations[i].MidRA = MidRA;
                constellations[i].MidDec = MidDec;
                constellations[i].plotRAmin = raMin;
                constellations[i].plotRAmax = raMax;
                constellations[i].plotDecMin = decMin;
                constellations[i].plotDecMax = decMax;
            }
            // totalConst bounds the linear search in the boundary loader, so boundary points can
            // only be matched to constellations counted here.
            totalConst = i;
            constLoaded = true;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
        }
    }
    /// <summary>
    /// ReadXml is called directly, so this table has no computed ra or dec columns. area_sq_degrees
    /// is sorted as an integer.
    /// </summary>
    public List<ConstellationList> getAllConstellationsAsList(string pSortByCol = XMLTagConstCode, string pSortDirection = "ASC")
    {
        try
        {
            DataTable dt;
            using DataSet ds = new DataSet();
            List<ConstellationList> constellations = [];
            // ds is declared with using, so it is disposed when the method returns. The table
            // taken from it is read before then. ReadXml infers every column as a string, which is
            // why the area sort goes through sortDataTableByIntCol.
            ds.ReadXml(constellationsXMLFile);
            // Tables[0] throws when the file yields no table. The catch reports this, and the
            // method returns null.
            dt = ds.Tables[0];
            switch (pSortByCol)
            {
                case XMLTagConstCode:
                    dt.DefaultView.Sort = "ConstCode " + pSortDirection;
                    dt = dt.DefaultView.ToTable();
                    break;
                case XMLTagName:
                    dt.DefaultView.Sort = "name " + pSortDirection;
                    dt = dt.DefaultView.ToTable();
                    break;
                // first_mag_stars is sorted as text, so the order follows character comparison
                // rather than numeric value.
                case "first_mag_stars":
                    dt.DefaultView.Sort = "first_mag_stars " + pSortDirection;
                    dt = dt.DefaultView.ToTable();
                    break;
                case "area_sq_degrees":
                    dt = sortDataTableByIntCol(dt, "area_sq_degrees", pSortDirection);
                    break;
                default:
                    dt.DefaultView.Sort = "ConstCode " + pSortDirection;
                    dt = dt.DefaultView.ToTable();
                    break;
            }
            foreach (DataRow row in dt.Rows)
            {
                // messier_objects, caldwell_objects and first_mag_stars stay as text, while
                // area_sq_degrees must parse as an integer in every row. The midpoints are
                // converted to Single.
                ConstellationList constListItems = new ConstellationList(Convert.ToString(row[XMLTagName], CultureInfo.InvariantCulture), Convert.ToString(row[XMLTagConstCode], CultureInfo.InvariantCulture), Convert.ToString(row["span_ra_0hr_yn"], CultureInfo.InvariantCulture),
                                                                         Convert.ToSingle(row["ra_mid_point"], CultureInfo.InvariantCulture), Convert.ToSingle(row["dec_mid_point"], CultureInfo.InvariantCulture))
                {
                    messierObjects = (row["messier_objects"].ToString() ?? ""),
                    caldwellObjects = (row["caldwell_objects"].ToString() ?? ""),
                    areaSqDegrees = Convert.ToInt32(row["area_sq_degrees"], CultureInfo.InvariantCulture),
                    firstMagStars = (row["first_mag_stars"].ToString() ?? "")
                };
                constellations.Add(constListItems);
            }
            dt.Dispose();
            return constellations;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
        }
        // Reached only after a reported error. Callers receive null.
        return null;
    }
    /// <summary>
    /// Each call returns a new DataSet read from the constellation file. The caller owns it and
    /// must dispose it.
    /// </summary>
    public DataSet getConstellationsAsDataSet()
    {
        try
        {
            DataSet pDS = new DataSet();
            pDS.ReadXml(constellationsXMLFile);
            return pDS;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            throw;
        }
    }
    /// <summary>
    /// Returns the rows whose ConstCode exactly matches. An unknown code gives an empty table.
    /// </summary>
    public DataTable getConstellationAsDataTableByCode(string pConstCode)
    {
        try
        {
            // No RA/Dec columns are added, so the returned table has only the file's own columns.
            DataTable dt = getAllXMLDataAsDataTable(constellationsXMLFile);
            DataTable drt;
            // For example, "CYG" gives the filter ConstCode = 'CYG'.
            string filter = "ConstCode = '" + pConstCode + "'";
            // The sort argument is a bare column name, which sorts ascending. Every kept row has
            // the same code, so the sort does not change which rows come back.
            using (DataView dv = new DataView(dt, filter, XMLTagConstCode, DataViewRowState.CurrentRows))
            {
                drt = dv.ToTable();
            }
            return drt;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            throw;
        }
    }
    /// <summary>
    /// Deep-sky object types go in slots 1..deepSkyObjectTypeNbr. Descriptions are converted with
    /// UtlInitCap.
    /// </summary>
    public void getAllDeepSkyObjectTypes()
    {
        try
        {
            if (deepSkyObjectTypeLoaded) return;
            int i = 0;
            XmlDocument xmlDoc = new XmlDocument();
            xmlDoc.Load(DeepSkyObjectTypesXMLFile);
            XmlNodeList xmlNodeList = xmlDoc.DocumentElement.SelectNodes("/deep_sky_object_types_table/object");
            deepSkyObjectTypes = new DeepSkyObjectType[xmlNodeList.Count + 1 + 1];
            foreach (XmlNode node in xmlNodeList)
            {
                i++;
                // The type element is stored as the code. The Caldwell, Messier, NGC,
                // observation-list type and notes elements are all required in every row.
                deepSkyObjectTypes[i].code = node.SelectSingleNode(XMLTagType).InnerText;
                deepSkyObjectTypes[i].caldwellType = node.SelectSingleNode("CaldwellType").InnerText;
                deepSkyObjectTypes[i].messierType = node.SelectSingleNode("MessierType").InnerText;
                deepSkyObjectTypes[i].ngcType = node.SelectSingleNode("NGCType").InnerText;
                deepSkyObjectTypes[i].ObsListType = node.SelectSingleNode("ObsListType").InnerText;
                deepSkyObjectTypes[i].Description = FieldValidation.UtlInitCap(node.SelectSingleNode(XMLTagNotes).InnerText);
            }
            deepSkyObjectTypeNbr = i;
            deepSkyObjectTypeLoaded = true;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
        }
    }
    /// <summary>
    /// Boundary points carry the constellation's 0h-span flag, so constellations are loaded first
    /// if they are not yet loaded.
    /// </summary>
    public void getConstBoundaryPointsAsChartData()
    {
        try
        {
            if (ChartObjectsDataSets.ConstBoundaryPointsLoaded) return;
            if (!constLoaded) getAllConstellationsAsChartData();
            XmlDocument xmlDoc = new XmlDocument();
            xmlDoc.Load(constellationBoundariesXMLFile);
            XmlNodeList xmlNodeList = xmlDoc.DocumentElement.SelectNodes("/constellation_boundaries_table/object");
            int i = 0;
            int seqNo = 0;
            // Because this starts as "", the first row begins a new run unless its own code is "".
            // In that case the else branch still gives seq 1, since seqNo starts at 0.
            string previousConstCode = "";
            string constCode = "";
            double newRA, newDec;
            // This starts empty, so points before the first constellation that finds a match get
            // "".
            string span0hrYN = "";
            ConstBoundaryPoints = new ConstBoundaryPointsType[xmlNodeList.Count + 1 + 1];
            foreach (XmlNode node in xmlNodeList)
            {
                i++;
                constCode = node.SelectSingleNode(XMLTagConstCode).InnerText;
                // seq restarts at 1 whenever the constellation code changes. The file must
                // therefore list each constellation's points together and in drawing order. If one
                // code appears in two separate runs, its seq restarts.
                if ((constCode ?? "") != (previousConstCode ?? ""))
                {
                    previousConstCode = constCode;
                    seqNo = 1;
                    // Linear search of constellations 1..totalConst. With no match, the span flag
                    // from the previous constellation carries over.
                    for (int c = 1; c <= totalConst; c++)
                    {
                        // The loop does not stop at a match. If two constellations share a code,
                        // the last one's flag wins.
                        if ((constellations[c].code ?? "") == (constCode ?? "")) span0hrYN = constellations[c].Span0Hr;
                    }
                }
                else
                {
                    seqNo++;
                }
                newRA = Convert.ToDouble(node.SelectSingleNode(XMLTagRA).InnerText, CultureInfo.InvariantCulture);
                newDec = Convert.ToDouble(node.SelectSingleNode(XMLTagDec).InnerText, CultureInfo.InvariantCulture);
                ConstBoundaryPoints[i].const_code = constCode;
                ConstBoundaryPoints[i].Ra = newRA;
                ConstBoundaryPoints[i].Dec = newDec;
                // seq is 1 on the first point of each run, then 2, 3 and so on. For example, three
                // ORI points followed by two CYG points give 1, 2, 3, 1, 2.
                ConstBoundaryPoints[i].seq = seqNo;
                ConstBoundaryPoints[i].span0hrYN = span0hrYN;
            }
            // TotalBoundaryPts counts every point across all constellations, not the number of
            // constellations.
            TotalBoundaryPts = i;
            ConstBoundaryPointsLoaded = true;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
        }
    }
    /// <summary>
    /// Constellation figure points, keeping the file's own seq value rather than computing one.
    /// </summary>
    public void getAllConstellationShapesAsChartData()
    {
        try
        {
            if (ChartObjectsDataSets.constFigPtsLoaded) return;
            XmlDocument xmlDoc = new XmlDocument();
            xmlDoc.Load(constellationShapesXMLFile);
            XmlNodeList xmlNodeList = xmlDoc.DocumentElement.SelectNodes("/constellation_shapes_table/object");
            int i = 0;
            constFigure = new ConstFigureType[xmlNodeList.Count + 1 + 1];
            string constCode;
            double RA, DEC;
            int seq;
            foreach (XmlNode node in xmlNodeList)
            {
                i++;
                constCode = node.SelectSingleNode(XMLTagConstCode).InnerText;
                // The file's seq is required and must be an integer. Unlike boundary points, the
                // reading code imposes no grouping or ordering rule on shape points.
                seq = Convert.ToInt32(node.SelectSingleNode("seq").InnerText, CultureInfo.InvariantCulture);
                RA = Convert.ToDouble(node.SelectSingleNode(XMLTagRA).InnerText, CultureInfo.InvariantCulture);
                DEC = Convert.ToDouble(node.SelectSingleNode(XMLTagDec).InnerText, CultureInfo.InvariantCulture);
                constFigure[i].ConstCode = constCode;
                constFigure[i].seq = seq;
                constFigure[i].Ra = RA;
                constFigure[i].Dec = DEC;
            }
            totalConstFigPts = i;
            constFigPtsLoaded = true;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
        }
    }
    /// <summary>
    /// Loads the GCVS variable star catalogue. It is loaded separately from the main chart data
    /// through GetWDSandGCVSChartData.
    /// </summary>
    public void getAllGCVS51asChartData()
    {
        try
        {
            if (GCVSStars.StarsLoaded) return;
            int i = 0;
            XmlDocument xmlDoc = new XmlDocument();
            xmlDoc.Load(GCVS51XMLFile);
            string constCode, ID;
            int RAhrs, RAmins, DegDegs, DecMins;
            double RAsecs, DecSecs, VarMaxMag;
            string decSign, VarType, spectralType;
            string varPeriod;
            XmlNodeList xmlNodeList = xmlDoc.DocumentElement.SelectNodes("/gcvs_table/row");
            GCVSStars.pos = new AllStarPositions[xmlNodeList.Count + 1 + 1];
            foreach (XmlNode node in xmlNodeList)
            {
                i++;
                // ToUpper without a culture argument uses the current culture to upper-case the
                // constellation code.
                constCode = node.SelectSingleNode(XMLTagConstCode).InnerText.ToUpper();
                int nbr = Convert.ToInt32(node.SelectSingleNode(XMLTagNbr).InnerText, CultureInfo.InvariantCulture);
                // The star's letter element becomes both ID and Name.
                ID = node.SelectSingleNode(XMLTagStarLetter).InnerText;
                RAhrs = Convert.ToInt32(node.SelectSingleNode(XMLTagRAHrs).InnerText, CultureInfo.InvariantCulture);
                RAmins = Convert.ToInt32(node.SelectSingleNode(XMLTagRAMins).InnerText, CultureInfo.InvariantCulture);
                RAsecs = Convert.ToDouble(node.SelectSingleNode(XMLTagRASecs).InnerText, CultureInfo.InvariantCulture);
                decSign = node.SelectSingleNode(XMLTagDecSign).InnerText;
                DegDegs = Convert.ToInt32(node.SelectSingleNode(XMLTagDecDegs).InnerText, CultureInfo.InvariantCulture);
                DecMins = Convert.ToInt32(node.SelectSingleNode(XMLTagDecMins).InnerText, CultureInfo.InvariantCulture);
                DecSecs = Convert.ToDouble(node.SelectSingleNode(XMLTagDecSecs).InnerText, CultureInfo.InvariantCulture);
                VarType = node.SelectSingleNode(XMLTagType).InnerText;
                // Only maxMag is required as a number. The minimum magnitude, its qualifier and
                // the period are optional text.
                VarMaxMag = Convert.ToDouble(node.SelectSingleNode("maxMag").InnerText, CultureInfo.InvariantCulture);
                string ps = node.SelectSingleNode("ps").InnerText;
                string minMagF = xmlGetOptionalNodeValue(node, "maxMagF");
                string minMagIF = xmlGetOptionalNodeValue(node, "MinMagIF");
                string minMagI = xmlGetOptionalNodeValue(node, "minMagI");
                string minMagIIF = xmlGetOptionalNodeValue(node, "minMagIIF");
                string minMagII = xmlGetOptionalNodeValue(node, "minMagII");
                string yr = xmlGetOptionalNodeValue(node, "yr");
                // Period and spectral type are optional and come back as "" when absent.
                varPeriod = xmlGetOptionalNodeValue(node, "prd");
                spectralType = xmlGetOptionalNodeValue(node, "st");
                string pmRA = xmlGetOptionalNodeValue(node, "pmra");
                string pmDec = xmlGetOptionalNodeValue(node, "pmdec");
                GCVSStars.pos[i].ID = ID;
                GCVSStars.pos[i].Name = ID;
                GCVSStars.pos[i].constCode = constCode;
                GCVSStars.pos[i].RA = calc.HmsToDecimal(RAhrs, RAmins, RAsecs);
                GCVSStars.pos[i].Dec = calc.HmsToDecimal(DegDegs, DecMins, DecSecs);
                GCVSStars.pos[i].SpectralType = spectralType;
                GCVSStars.pos[i].varPeriod = varPeriod;
                GCVSStars.pos[i].varType = VarType;
                if (decSign == "-") GCVSStars.pos[i].Dec = -GCVSStars.pos[i].Dec;
                GCVSStars.pos[i].varMaxMag = VarMaxMag;
                // The minimum magnitude is kept as text so that qualifiers can be added. If
                // MinMagIF is "AMP", 0.8 becomes "0.8 Amplitude"; if it is "BL", 12.1 becomes "<
                // 12.1".
                GCVSStars.pos[i].varMinMag = minMagI;
                if (minMagIF == "AMP") GCVSStars.pos[i].varMinMag += " Amplitude";
                if (minMagIF == "BL") GCVSStars.pos[i].varMinMag = "< " + GCVSStars.pos[i].varMinMag;
            }
            GCVSStars.TotalStars = i;
            GCVSStars.StarsLoaded = true;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
        }
    }
    /// <summary>
    /// Curated variable stars. Fields that only apply to other star lists are set to empty or zero
    /// so that the shared struct holds no stale values.
    /// </summary>
    public void getAllBestVarStarsasChartData()
    {
        try
        {
            if (bestVarStars.StarsLoaded) return;
            int i = 0;
            XmlDocument xmlDoc = new XmlDocument();
            xmlDoc.Load(variableStarsBestXMLFile);
            string constCode, ID;
            int RAhrs, RAmins, DegDegs, DecMins;
            double RAsecs, DecSecs, VarMaxMag, VarMinMag;
            string decSign, VarType, spectralType;
            string varPeriod;
            string notes;
            XmlNodeList xmlNodeList = xmlDoc.DocumentElement.SelectNodes("/VariableStarsBest_table/row");
            bestVarStars.pos = new AllStarPositions[xmlNodeList.Count + 1 + 1];
            foreach (XmlNode node in xmlNodeList)
            {
                i++;
                constCode = node.SelectSingleNode(XMLTagConstCode).InnerText.ToUpper();
                // designation becomes both ID and Name.
                ID = node.SelectSingleNode("designation").InnerText;
                RAhrs = Convert.ToInt32(node.SelectSingleNode(XMLTagRAHrs).InnerText, CultureInfo.InvariantCulture);
                RAmins = Convert.ToInt32(node.SelectSingleNode(XMLTagRAMins).InnerText, CultureInfo.InvariantCulture);
                RAsecs = Convert.ToDouble(node.SelectSingleNode(XMLTagRASecs).InnerText, CultureInfo.InvariantCulture);
                decSign = node.SelectSingleNode(XMLTagDecSign).InnerText;
                DegDegs = Convert.ToInt32(node.SelectSingleNode(XMLTagDecDegs).InnerText, CultureInfo.InvariantCulture);
                DecMins = Convert.ToInt32(node.SelectSingleNode(XMLTagDecMins).InnerText, CultureInfo.InvariantCulture);
                DecSecs = Convert.ToDouble(node.SelectSingleNode(XMLTagDecSecs).InnerText, CultureInfo.InvariantCulture);
                VarType = node.SelectSingleNode(XMLTagType).InnerText;
                VarMaxMag = Convert.ToDouble(node.SelectSingleNode("maxMag").InnerText, CultureInfo.InvariantCulture);
                // minMag is required and numeric, then stored back as invariant text, so "12.10"
                // in the file becomes "12.1".
                VarMinMag = Convert.ToDouble(node.SelectSingleNode("minMag").InnerText, CultureInfo.InvariantCulture);
                double varRange = Convert.ToDouble(node.SelectSingleNode("magRange").InnerText, CultureInfo.InvariantCulture);
                varPeriod = xmlGetOptionalNodeValue(node, "period");
                spectralType = xmlGetOptionalNodeValue(node, XMLTagSpectralType);
                notes = xmlGetOptionalNodeValue(node, XMLTagNotes);
                bestVarStars.pos[i].ID = ID;
                bestVarStars.pos[i].Name = ID;
                bestVarStars.pos[i].constCode = constCode;
                bestVarStars.pos[i].RA = calc.HmsToDecimal(RAhrs, RAmins, RAsecs);
                bestVarStars.pos[i].Dec = calc.HmsToDecimal(DegDegs, DecMins, DecSecs);
                bestVarStars.pos[i].SpectralType = spectralType;
                bestVarStars.pos[i].varPeriod = varPeriod;
                bestVarStars.pos[i].varType = VarType;
                bestVarStars.pos[i].varMaxMag = VarMaxMag;
                bestVarStars.pos[i].varMinMag = VarMinMag.ToString(CultureInfo.InvariantCulture);
                bestVarStars.pos[i].skyscanAlignYN = "";
                bestVarStars.pos[i].MagVisual = 0;
                bestVarStars.pos[i].AbsMag = "";
                bestVarStars.pos[i].lx200AlignNbr = 0;
                bestVarStars.pos[i].Notes = notes;
                if (decSign == "-") bestVarStars.pos[i].Dec = -bestVarStars.pos[i].Dec;
            }
            bestVarStars.TotalStars = i;
            bestVarStars.StarsLoaded = true;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
        }
    }
    /// <summary>
    /// Returns the trimmed text of an optional child element, or "" when it is missing. Callers
    /// therefore never need a null check.
    /// </summary>
    private string xmlGetOptionalNodeValue(XmlNode pxmlNode, string pElementName)
    {
        try
        {
            // pElementName is used as a relative XPath, so it finds the first child element with
            // that name. The lookup runs twice, once to test and once to read. For example,
            // <notes> Dim </notes> gives "Dim".
            if (pxmlNode.SelectSingleNode(pElementName) != null) return (pxmlNode.SelectSingleNode(pElementName).InnerText).Trim();
            return "";
        }
        catch (Exception ex)
        {
            // An error also gives "", so a caller cannot tell a failed read from an absent
            // element.
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            return "";
        }
    }
    /// <summary>
    /// Fills messier starting at slot 1 into an array allocated outside this method. No loaded
    /// count is stored, unlike the other loaders.
    /// </summary>
    public void getAllMessierAsChartData()
    {
        try
        {
            if (messierLoaded) return;
            XmlDocument xmlDoc = new XmlDocument();
            xmlDoc.Load(MessierXMLFile);
            XmlNodeList xmlNodeList = xmlDoc.DocumentElement.SelectNodes("/messier_table/object");
            int MessierNo, RAhrs, RAmins, DecDegs, DecMins, ngcNbr;
            string name, objectType, constCode, size, ngcOrIC;
            double mag, RAsecs, DecSecs, dist;
            string decSign, descrip;
            int i = 0;
            foreach (XmlNode node in xmlNodeList)
            {
                i++;
                // The fields mirror the Caldwell loader, with distance added as a required number.
                MessierNo = Convert.ToInt32(node.SelectSingleNode(XMLTagNbr).InnerText, CultureInfo.InvariantCulture);
                objectType = node.SelectSingleNode(XMLTagType).InnerText;
                name = xmlGetOptionalNodeValue(node, XMLTagName);
                constCode = node.SelectSingleNode(XMLTagConstCode).InnerText;
                mag = Convert.ToDouble(node.SelectSingleNode(XMLTagMagV).InnerText, CultureInfo.InvariantCulture);
                RAhrs = Convert.ToInt32(node.SelectSingleNode(XMLTagRAHrs).InnerText, CultureInfo.InvariantCulture);
                RAmins = Convert.ToInt32(node.SelectSingleNode(XMLTagRAMins).InnerText, CultureInfo.InvariantCulture);
                RAsecs = Convert.ToDouble(node.SelectSingleNode(XMLTagRASecs).InnerText, CultureInfo.InvariantCulture);
                decSign = node.SelectSingleNode(XMLTagDecSign).InnerText;
                DecDegs = Convert.ToInt32(node.SelectSingleNode(XMLTagDecDegs).InnerText, CultureInfo.InvariantCulture);
                DecMins = Convert.ToInt32(node.SelectSingleNode(XMLTagDecMins).InnerText, CultureInfo.InvariantCulture);
                DecSecs = Convert.ToDouble(node.SelectSingleNode(XMLTagDecSecs).InnerText, CultureInfo.InvariantCulture);
                dist = Convert.ToDouble(node.SelectSingleNode(XMLTagDist).InnerText, CultureInfo.InvariantCulture);
                size = node.SelectSingleNode(XMLTagSize).InnerText;
                descrip = node.SelectSingleNode(XMLTagNotes).InnerText;
                ngcNbr = Convert.ToInt32(node.SelectSingleNode(XMLTagNGCNbr).InnerText, CultureInfo.InvariantCulture);
                ngcOrIC = node.SelectSingleNode(XMLTagNGCIC).InnerText;
                messier[i].no = MessierNo;
                messier[i].chartObjectType = objectType;
                messier[i].name = name;
                messier[i].constCode = constCode;
                messier[i].Mag = mag;
                messier[i].RA = calc.HmsToDecimal(RAhrs, RAmins, RAsecs);
                messier[i].Dec = calc.HmsToDecimal(DecDegs, DecMins, DecSecs);
                messier[i].distance = dist;
                messier[i].size = Convert.ToString(size.Length == 0 ? "?" : size, CultureInfo.InvariantCulture);
                messier[i].maxSizeArcMins = getDSOMaxSize(ref size);
                messier[i].ngcNbr = ngcNbr;
                messier[i].ngcOrIC = ngcOrIC;
                if (decSign == "-") messier[i].Dec = -messier[i].Dec;
                if (ngcOrIC == "N")
                {
                    messier[i].description = descrip + ". Also known as NGC " + ngcNbr.ToString(CultureInfo.InvariantCulture) + ".";
                }
                else
                {
                    messier[i].description = descrip + ". Also known as IC " + ngcNbr.ToString(CultureInfo.InvariantCulture) + ".";
                }
            }
            messierLoaded = true;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
        }
    }
    /// <summary>
    /// Loads the pipe-delimited HyperLeda PGC file into hyperLedaPGC. Nullable numeric fields stay
    /// null when the file leaves them blank.
    /// </summary>
    public void getAllHyperLedaPGCasChartData()
    {
        int i = 0;
        try
        {
            if (hyperLedaPGCLoaded) return;
            IEnumerable<string> lines = File.ReadLines(HyperLedaDataFile);
            // File.ReadLines is enumerated twice, once by Count() and once by the loop, so the
            // file is read from disk twice.
            hyperLedaPGC = new TypeHyeperLedaPGC[lines.Count() + 1];
            foreach (string line in lines)
            {
                // Line 0 of the file is a header and is skipped. Data rows therefore go in slots
                // 1..n-1, which matches the array size of line count + 1 and the loaded count of i
                // - 1.
                if (i > 0)  //ignore header
                {
                    var parts = line.Split('|');
                    // Every data line must split into exactly 19 pipe-separated fields. A single
                    // bad line aborts the whole load through the catch, which reports the line
                    // index, and the loaded flag stays false.
                    if (parts.Length != 19)
                    {
                        throw new Exception("Invalid number of fields in HyperLedaPGC file");
                    }
                    // pgc is required and must be an integer, while every other field may be
                    // blank.
                    hyperLedaPGC[i].pgc = Convert.ToInt32(parts[0].Trim(), CultureInfo.InvariantCulture);
                    hyperLedaPGC[i].objtype = parts[1].Trim();
                    // A blank field becomes null rather than 0, so callers can tell "no value"
                    // apart from a real zero.
                    hyperLedaPGC[i].ra = parts[2].Trim().Length == 0 ? null : Convert.ToDouble(parts[2].Trim(), CultureInfo.InvariantCulture);
                    hyperLedaPGC[i].dec = parts[3].Trim().Length == 0 ? null : Convert.ToDouble(parts[3].Trim(), CultureInfo.InvariantCulture);
                    // Text fields are trimmed, and a blank one becomes null rather than "".
                    hyperLedaPGC[i].type = parts[4].Trim().Length == 0 ? null : parts[4].Trim();
                    hyperLedaPGC[i].bar = parts[5].Trim().Length == 0 ? null : parts[5].Trim();
                    hyperLedaPGC[i].ring = parts[6].Trim().Length == 0 ? null : parts[6].Trim();
                    hyperLedaPGC[i].multiple = parts[7].Trim().Length == 0 ? null : parts[7].Trim();
                    hyperLedaPGC[i].compactness = parts[8].Trim().Length == 0 ? null : parts[8].Trim();
                    hyperLedaPGC[i].agnclass = parts[9].Trim().Length == 0 ? null : parts[9].Trim();
                    hyperLedaPGC[i].logd25 = parts[10].Trim().Length == 0 ? null : Convert.ToDouble(parts[10].Trim(), CultureInfo.InvariantCulture);
                    hyperLedaPGC[i].logr25 = parts[11].Trim().Length == 0 ? null : Convert.ToDouble(parts[11].Trim(), CultureInfo.InvariantCulture);
                    hyperLedaPGC[i].pa = parts[12].Trim().Length == 0 ? null : Convert.ToDouble(parts[12].Trim(), CultureInfo.InvariantCulture);
                    hyperLedaPGC[i].brief = parts[13].Trim().Length == 0 ? null : Convert.ToDouble(parts[13].Trim(), CultureInfo.InvariantCulture);
                    hyperLedaPGC[i].ut = parts[14].Trim().Length == 0 ? null : Convert.ToDouble(parts[14].Trim(), CultureInfo.InvariantCulture);
                    hyperLedaPGC[i].bt = parts[15].Trim().Length == 0 ? null : Convert.ToDouble(parts[15].Trim(), CultureInfo.InvariantCulture);
                    hyperLedaPGC[i].vt = parts[16].Trim().Length == 0 ? null : Convert.ToDouble(parts[16].Trim(), CultureInfo.InvariantCulture);
                    hyperLedaPGC[i].it = parts[17].Trim().Length == 0 ? null : Convert.ToDouble(parts[17].Trim(), CultureInfo.InvariantCulture);
                    hyperLedaPGC[i].modbest = parts[18].Trim().Length == 0 ? null : Convert.ToDouble(parts[18].Trim(), CultureInfo.InvariantCulture);
                    // This holds the chart type chosen by the switch. It stays "" for any code the
                    // switch does not map.
                    string typeObject = "";
                    // HyperLeda object type codes are case-sensitive ("S" and "s", "G" and "g"
                    // differ) and are folded into the chart's own type codes. An unmapped code
                    // shows a message box for each line but does not stop the load. That entry's
                    // chartObjectType is left as an empty string.
                    switch (hyperLedaPGC[i].objtype)
                    {
                        //galaxies
                        case "M2":
                        case "M3":
                        case "MG":
                        case "MC":
                        case "PG":
                        case "G":
                        case "M":
                        case "g":
                            typeObject = "GAL";
                            break;
                        //quasars
                        case "Q":
                            typeObject = "QSR";
                            break;
                        //unknown
                        case " ":
                        case "!":
                        case "?":
                        case "u":
                        // objtype has already been trimmed, so a blank field arrives as "" and is
                        // mapped to UKN.
                        case "":
                            typeObject = "UKN";
                            break;
                        //open cluster
                        case "c":
                            typeObject = "OC";
                            break;
                        //supernova
                        case "sn":
                        case "kn":
                        case "r":
                            typeObject = "SN";
                            break;
                        //dark nebula
                        case "h":
                        case "n":
                            typeObject = "DN";
                            break;
                        //planetary nebula
                        case "p":
                            typeObject = "PN";
                            break;
                        //star
                        case "S":
                            typeObject = "STAR";
                            break;
                        //bright nebula
                        case "R":
                        case "rn":
                            typeObject = "BN";
                            break;
                        //double star
                        case "S2":
                        case "S3":
                        case "S+":
                        case "a":
                            typeObject = "DS";
                            break;
                        //hydrogen nebula
                        case "HI":
                            // HI gets the same DN code as h and n, so these three source codes
                            // cannot be told apart after loading.
                            typeObject = "DN";
                            break;
                        //globular cluster
                        case "gc":
                            typeObject = "GC";
                            break;
                        //open cluster
                        case "oc":
                            // oc gets OC, the same as c, so both spellings end up with one chart
                            // type.
                            typeObject = "OC";
                            break;
                        default:
                            AwbMsg.MsgOK("Uknown Hyper Leda objtype :" + hyperLedaPGC[i].objtype, "");
                            break;
                    }
                    hyperLedaPGC[i].chartObjectType = typeObject;
                }
                // i also advances for the header line, so after the loop it equals the number of
                // lines read.
                i++;
            }
            hyperLedaPGCLoaded = true;
            hyperLedaPGCNbrLoaded = i - 1;
        }
        catch (Exception ex)
        {
            // i is appended with no separator, so the message ends with the file line index, where
            // 0 is the header. For example, a bad field count on the third line reads
            // "...HyperLedaPGC file2".
            AwbMsg.MsgFatal(ex.Message + i.ToString(CultureInfo.InvariantCulture), MethodBase.GetCurrentMethod().Name);
        }
    }
    /// <summary>
    /// Messier list sorted by number by default. Filters on number, constellation and type are
    /// combined with AND, and nbr is compared as a quoted string.
    /// </summary>
    public List<MessierList> getAllMessierAsFilteredList(string pNbr = "", string pConstCode = "", string
        pTypeCode = "", string pSortByCol = XMLTagNbr, string pSortDirection = "ASC")
    {
        try
        {
            DataTable dt, drt;
            string filter = "";
            List<MessierList> messierList = [];

            dt = getAllXMLDataAsDataTable(MessierXMLFile, pIncludesRADec: true);
            switch (pSortByCol)
            {
                case XMLTagNbr:
                    dt = sortDataTableByIntCol(dt, XMLTagNbr, pSortDirection);
                    break;
                case XMLTagType:
                    dt.DefaultView.Sort = "type " + pSortDirection;
                    dt = dt.DefaultView.ToTable();
                    break;
                case XMLTagName:
                    dt.DefaultView.Sort = "name " + pSortDirection;
                    dt = dt.DefaultView.ToTable();
                    break;
                case XMLTagConstCode:
                    dt.DefaultView.Sort = "ConstCode " + pSortDirection;
                    dt = dt.DefaultView.ToTable();
                    break;
                case XMLTagRA:
                    dt = sortDataTableByFloatCol(dt, XMLTagRA, pSortDirection);
                    break;
                case XMLTagDec:
                    dt = sortDataTableByFloatCol(dt, XMLTagDec, pSortDirection);
                    break;
                case XMLTagMagV:
                    // The sort helper already returns a sorted table. The extra ToTable copies it.
                    dt = sortDataTableByFloatCol(dt, XMLTagMagV, pSortDirection);
                    dt = dt.DefaultView.ToTable();
                    break;
                default:
                    dt = sortDataTableByIntCol(dt, XMLTagNbr, pSortDirection);
                    break;
            }
            // For example, pNbr "42" with pConstCode "ORI" gives nbr = '42' AND ConstCode = 'ORI'.
            // A non-empty pTypeCode adds a third AND clause, and an empty argument adds nothing.
            if (pNbr.Length > 0) filter = "nbr = '" + pNbr + "'";
            if (pConstCode.Length > 0)
            {
                filter = Convert.ToString(filter.Length > 0 ? filter + " AND " : filter, CultureInfo.InvariantCulture);
                filter = filter + "ConstCode = '" + pConstCode + "'";
            }
            if (pTypeCode.Length > 0)
            {
                filter = Convert.ToString(filter.Length > 0 ? filter + " AND " : filter, CultureInfo.InvariantCulture);
                filter = filter + "type = '" + pTypeCode + "'";
            }
            using (DataView dv = new DataView(dt, filter, "", DataViewRowState.CurrentRows))
            {
                drt = dv.ToTable();
            }
            foreach (DataRow row in drt.Rows)
            {
                // The number and NGC number must parse as integers and the magnitude as a float in
                // every kept row. Distance, size and notes pass through as text.
                MessierList messierItems = new MessierList(Convert.ToInt32(row[XMLTagNbr], CultureInfo.InvariantCulture), Convert.ToString(row[XMLTagType], CultureInfo.InvariantCulture), (row[XMLTagName].ToString() ?? ""),
                                                           Convert.ToString(row[XMLTagConstCode], CultureInfo.InvariantCulture), Convert.ToSingle(row[XMLTagMagV], CultureInfo.InvariantCulture), Convert.ToInt32(row[XMLTagRAHrs], CultureInfo.InvariantCulture), Convert.ToInt32(row[XMLTagRAMins], CultureInfo.InvariantCulture), Convert.ToDouble(row[XMLTagRASecs], CultureInfo.InvariantCulture),
                                                           row[XMLTagDecSign].ToString(), Convert.ToInt32(row[XMLTagDecDegs], CultureInfo.InvariantCulture), Convert.ToInt32(row[XMLTagDecMins], CultureInfo.InvariantCulture), Convert.ToDouble(row[XMLTagDecSecs], CultureInfo.InvariantCulture),
                                                           Convert.ToString(row[XMLTagDist], CultureInfo.InvariantCulture), Convert.ToString(row[XMLTagSize], CultureInfo.InvariantCulture), Convert.ToString(row[XMLTagNotes], CultureInfo.InvariantCulture), Convert.ToInt32(row[XMLTagNGCNbr], CultureInfo.InvariantCulture), Convert.ToString(row[XMLTagNGCIC], CultureInfo.InvariantCulture));
                messierList.Add(messierItems);
            }
            return messierList;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            throw;
        }
    }
    /// <summary>
    /// Caldwell list, built the same way as the Messier list. Its distance argument is always "".
    /// </summary>
    public List<CaldwellList> getAllCaldwellAsFilteredList(string pFindNbr = "", string pFindConstCode = "", string
        pFindTypeCode = "", string pSortByCol = XMLTagNbr, string pSortDirection = "ASC")
    {
        try
        {
            DataTable dt, drt;
            string filter = "";
            List<CaldwellList> caldwellList = [];
            dt = getAllXMLDataAsDataTable(CaldwellXMLFile, pIncludesRADec: true);
            switch (pSortByCol)
            {
                case XMLTagNbr:
                    dt = sortDataTableByIntCol(dt, XMLTagNbr, pSortDirection);
                    break;
                case XMLTagType:
                    dt.DefaultView.Sort = "type " + pSortDirection;
                    dt = dt.DefaultView.ToTable();
                    break;
                case XMLTagName:
                    dt.DefaultView.Sort = "name " + pSortDirection;
                    dt = dt.DefaultView.ToTable();
                    break;
                case XMLTagConstCode:
                    dt.DefaultView.Sort = "ConstCode " + pSortDirection;
                    dt = dt.DefaultView.ToTable();
                    break;
                case XMLTagRA:
                    dt = sortDataTableByFloatCol(dt, XMLTagRA, pSortDirection);
                    break;
                case XMLTagDec:
                    dt = sortDataTableByFloatCol(dt, XMLTagDec, pSortDirection);
                    break;
                case XMLTagMagV:
                    dt = sortDataTableByFloatCol(dt, XMLTagMagV, pSortDirection);
                    dt = dt.DefaultView.ToTable();
                    break;
                default:
                    dt = sortDataTableByIntCol(dt, XMLTagNbr, pSortDirection);
                    break;
            }
            // The filter is built like the Messier one. Empty arguments add no clause, and each
            // further clause is joined with AND.
            if (pFindNbr.Length > 0) filter = "nbr = '" + pFindNbr + "'";
            if (pFindConstCode.Length > 0)
            {
                filter = Convert.ToString(filter.Length > 0 ? filter + " AND " : filter, CultureInfo.InvariantCulture);
                filter = filter + "ConstCode = '" + pFindConstCode + "'";
            }
            if (pFindTypeCode.Length > 0)
            {
                filter = Convert.ToString(filter.Length > 0 ? filter + " AND " : filter, CultureInfo.InvariantCulture);
                filter = filter + "type = '" + pFindTypeCode + "'";
            }
            using (DataView dv = new DataView(dt, filter, "", DataViewRowState.CurrentRows))
            {
                drt = dv.ToTable();
            }
            foreach (DataRow row in drt.Rows)
            {
                CaldwellList caldwellItems = new CaldwellList(Convert.ToInt32(row[XMLTagNbr], CultureInfo.InvariantCulture), Convert.ToString(row[XMLTagType], CultureInfo.InvariantCulture), (row[XMLTagName].ToString() ?? ""),
                                                              Convert.ToString(row[XMLTagConstCode], CultureInfo.InvariantCulture), Convert.ToSingle(row[XMLTagMagV], CultureInfo.InvariantCulture), Convert.ToInt32(row[XMLTagRAHrs], CultureInfo.InvariantCulture), Convert.ToInt32(row[XMLTagRAMins], CultureInfo.InvariantCulture), Convert.ToDouble(row[XMLTagRASecs], CultureInfo.InvariantCulture),
                                                              Convert.ToString(row[XMLTagDecSign], CultureInfo.InvariantCulture), Convert.ToInt32(row[XMLTagDecDegs], CultureInfo.InvariantCulture), Convert.ToInt32(row[XMLTagDecMins], CultureInfo.InvariantCulture), Convert.ToDouble(row[XMLTagDecSecs], CultureInfo.InvariantCulture), "",
                                                              Convert.ToString(row[XMLTagSize], CultureInfo.InvariantCulture), Convert.ToString(row[XMLTagNotes], CultureInfo.InvariantCulture), Convert.ToInt32(row[XMLTagNGCNbr], CultureInfo.InvariantCulture), Convert.ToString(row[XMLTagNGCIC], CultureInfo.InvariantCulture));
                caldwellList.Add(caldwellItems);
            }
            return caldwellList;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            throw;
        }
    }
    /// <summary>
    /// Returns the larger dimension of a size text, rounded to whole units, or -99 when there is no
    /// usable size. Callers test for -99 rather than 0, because 0 can be a real rounded size.
    /// </summary>
    private int getDSOMaxSize(ref string pSize)
    {
        // pSize is passed by ref but is never assigned here, so the caller's string is unchanged.
        int pMaxSize = -99;
        try
        {
            // Text that is only whitespace counts as empty, so "  " also gives -99.
            if (pSize.Trim().Length == 0)
            {
                pMaxSize = -99;
            }
            else if (pSize.Trim().ToUpper().Contains('X'))
            {
                // Splitting is done on the upper-cased text, so "x" and "X" both work. For
                // example, "17.5x8" gives 18 and "3 X 12" gives 12. A third part, as in "3x4x5",
                // fails the length test and gives -99.
                string[] xysizes = (pSize.Trim().ToUpper().Split('X'));
                // Both halves must pass double.TryParse before they are converted. For example,
                // "5x" splits into "5" and "", which fails the test and gives -99.
                if (xysizes.Length == 2 && double.TryParse(xysizes[0].Trim(), out _) && double.TryParse(xysizes[1].Trim(), out _))
                {
                    // double.Round with no mode rounds half to even, so "2.5x1" gives 2 and "3.5"
                    // gives 4.
                    pMaxSize = Convert.ToInt32(Math.Round(Convert.ToDouble(xysizes[0], CultureInfo.InvariantCulture) > Convert.ToDouble(xysizes[1], CultureInfo.InvariantCulture)
                                             ? Convert.ToDouble(xysizes[0], CultureInfo.InvariantCulture) : Convert.ToDouble(xysizes[1], CultureInfo.InvariantCulture)), CultureInfo.InvariantCulture);
                }
                else
                {
                    pMaxSize = -99;
                }
            }
            else
            {
                // Text with no separator is read as one dimension. For example, "7.6" gives 8, and
                // a text with letters or units such as "7'" gives -99.
                if (double.TryParse(pSize.Trim(), out _))
                {
                    pMaxSize = Convert.ToInt32(Math.Round(Convert.ToDouble(pSize.Trim(), CultureInfo.InvariantCulture)), CultureInfo.InvariantCulture);
                }
                else
                {
                    pMaxSize = -99;
                }
            }
            return pMaxSize;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            return -99;
        }
    }
    /// <summary>
    /// Cities are filled from index 0, unlike the chart catalogues. citiesNbr is the count and the
    /// array has one spare slot.
    /// </summary>
    public void getAllWorldCities()
    {
        int i;
        try
        {
            if (ChartObjectsDataSets.citiesLoaded) return;
            // No RA/Dec columns are requested, because city rows carry latitude and longitude
            // instead.
            DataTable dt = getAllXMLDataAsDataTable(worldCitiesXMLFile);
            ChartObjectsDataSets.cities = new CityType[dt.Rows.Count + 1];
            i = 0;
            foreach (DataRow row in dt.Rows)
            {
                // Country, city, latitude and longitude are all kept as text. A cell with no
                // element becomes "" rather than failing.
                ChartObjectsDataSets.cities[i].country = Convert.ToString(row["country"], CultureInfo.InvariantCulture);
                ChartObjectsDataSets.cities[i].city = Convert.ToString(row["city"], CultureInfo.InvariantCulture);
                ChartObjectsDataSets.cities[i].latitude = Convert.ToString(row["lat"], CultureInfo.InvariantCulture);
                ChartObjectsDataSets.cities[i].longitude = Convert.ToString(row["long"], CultureInfo.InvariantCulture);
                i++;
            }
            ChartObjectsDataSets.citiesNbr = i;
            ChartObjectsDataSets.citiesLoaded = true;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
        }
    }
    /// <summary>
    /// Loads the user's observation list from the user's application data folder. A file with no
    /// rows marks it loaded with a count of 0 and returns before allocating, so the previous array
    /// is left in place.
    /// </summary>
    public void getAllObservationList(bool pForceReload = false)
    {
        XmlDocument xmlDoc;
        XmlNodeList xmlNodeList;
        int i;
        string chartObjectType, designation;
        int rahrs, ramins, decdegs, decmins;
        double rasecs, decsecs;
        string constellation, magV, imagingNotes, observationNotes, size, distance, decSign;
        try
        {
            i = 0;
            // This runs when the list is not yet loaded or when pForceReload is true. The bitwise
            // | evaluates both sides and gives the same result as ||.
            if (!ChartObjectsDataSets.ObsListLoaded | pForceReload)
            {
                xmlDoc = new XmlDocument();
                xmlDoc.Load(MyObjectsXMLFile);
                xmlNodeList = xmlDoc.DocumentElement.SelectNodes("/table/row");
                if (xmlNodeList.Count == 0)
                {
                    ChartObjectsDataSets.ObsListLoaded = true; ChartObjectsDataSets.ObsListNbrLoaded = 0;
                    return;
                }
                // A new array replaces the previous one on each reload, sized at count + 2 with
                // slot 0 unused.
                ChartObjectsDataSets.ObsListObjects = new ChartObjectsDataSets.TypeObservationListObjects[xmlNodeList.Count + 1 + 1];
                foreach (XmlNode node in xmlNodeList)
                {
                    i++;
                    // The name element supplies the designation. The type and all position parts
                    // are required, and the position parts must parse.
                    designation = node.SelectSingleNode(XMLTagName).InnerText;
                    chartObjectType = node.SelectSingleNode(XMLTagType).InnerText;
                    rahrs = Convert.ToInt32(node.SelectSingleNode(XMLTagRAHrs).InnerText, CultureInfo.InvariantCulture);
                    ramins = Convert.ToInt32(node.SelectSingleNode(XMLTagRAMins).InnerText, CultureInfo.InvariantCulture);
                    rasecs = Convert.ToDouble(node.SelectSingleNode(XMLTagRASecs).InnerText, CultureInfo.InvariantCulture);
                    decSign = node.SelectSingleNode(XMLTagDecSign).InnerText;
                    decdegs = Convert.ToInt32(node.SelectSingleNode(XMLTagDecDegs).InnerText, CultureInfo.InvariantCulture);
                    decmins = Convert.ToInt32(node.SelectSingleNode(XMLTagDecMins).InnerText, CultureInfo.InvariantCulture);
                    decsecs = Convert.ToDouble(node.SelectSingleNode(XMLTagDecSecs).InnerText, CultureInfo.InvariantCulture);
                    // Constellation, magnitude, size, distance and both note fields are optional
                    // and default to "".
                    constellation = xmlGetOptionalNodeValue(node, XMLTagConstCode);
                    magV = xmlGetOptionalNodeValue(node, XMLTagMagV);
                    size = xmlGetOptionalNodeValue(node, XMLTagSize);
                    distance = xmlGetOptionalNodeValue(node, XMLTagDist);
                    imagingNotes = xmlGetOptionalNodeValue(node, XMLTagImagingNotes);
                    observationNotes = xmlGetOptionalNodeValue(node, XMLTagObservationNotes);
                    // no holds the 1-based slot index, not a value from the file.
                    ChartObjectsDataSets.ObsListObjects[i].no = i;
                    ChartObjectsDataSets.ObsListObjects[i].designation = designation;
                    ChartObjectsDataSets.ObsListObjects[i].chartObjectType = chartObjectType;
                    ChartObjectsDataSets.ObsListObjects[i].constellation = constellation;
                    ChartObjectsDataSets.ObsListObjects[i].RA = calc.HmsToDecimal(rahrs, ramins, rasecs);
                    ChartObjectsDataSets.ObsListObjects[i].Dec = calc.HmsToDecimal(decdegs, decmins, decsecs);
                    if (decSign == "-") ChartObjectsDataSets.ObsListObjects[i].Dec = -ChartObjectsDataSets.ObsListObjects[i].Dec;
                    ChartObjectsDataSets.ObsListObjects[i].notes = observationNotes;
                    ChartObjectsDataSets.ObsListObjects[i].size = size;
                    // maxSizeArcMins comes from the free-text size, so a blank or unparseable size
                    // gives -99.
                    ChartObjectsDataSets.ObsListObjects[i].maxSizeArcMins = getDSOMaxSize(ref size);
                    ChartObjectsDataSets.ObsListObjects[i].distance = distance;
                    // A missing magnitude becomes 0, so 0 here can mean "unknown".
                    if (magV.Length == 0)
                    {
                        ChartObjectsDataSets.ObsListObjects[i].Mag = 0;
                    }
                    else
                    {
                        // A non-blank magnitude must parse as a double with the invariant culture,
                        // or the load stops.
                        ChartObjectsDataSets.ObsListObjects[i].Mag = Convert.ToDouble(magV, CultureInfo.InvariantCulture);
                    }
                }
                ChartObjectsDataSets.ObsListLoaded = true;
                ChartObjectsDataSets.ObsListNbrLoaded = i;
            }
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
        }
    }
    /// <summary>
    /// Herschel 400 entries keep RA and Dec as the file's text, with no conversion. No count is
    /// stored, and the array is allocated outside this method.
    /// </summary>
    public void getAllherschel400AsChartData()
    {
        XmlDocument xmlDoc;
        try
        {
            int i = 0;
            if (ChartObjectsDataSets.herschel400Loaded) return;
            xmlDoc = new XmlDocument();
            xmlDoc.Load(HerschelXMLFile);
            // Rows are selected under the root name herschell400_table, and the XPath needs that
            // exact spelling.
            foreach (XmlNode node in xmlDoc.DocumentElement.SelectNodes("/herschell400_table/row"))
            {
                i++;
                // The NGC number must be an integer and mag must be numeric. The other fields are
                // kept as text.
                int NGCNbr = Convert.ToInt32(node.SelectSingleNode(XMLTagNGCNbr).InnerText, CultureInfo.InvariantCulture);
                string constCode = node.SelectSingleNode(XMLTagConstCode).InnerText;
                string RAhrs = node.SelectSingleNode(XMLTagRA).InnerText;
                string DecDegs = node.SelectSingleNode(XMLTagDec).InnerText;
                double mag = Convert.ToDouble(node.SelectSingleNode(XMLTagMagV).InnerText, CultureInfo.InvariantCulture);
                string size = node.SelectSingleNode(XMLTagSize).InnerText;
                // The catalogue number stays as text, unlike the integer NGC number.
                string Nbr = node.SelectSingleNode(XMLTagNbr).InnerText;
                string notes = node.SelectSingleNode(XMLTagNotes).InnerText;
                string type = node.SelectSingleNode(XMLTagType).InnerText;
                ChartObjectsDataSets.herschel400[i].ngcNbr = NGCNbr;
                ChartObjectsDataSets.herschel400[i].constCode = constCode;
                ChartObjectsDataSets.herschel400[i].RA = RAhrs;
                ChartObjectsDataSets.herschel400[i].Dec = DecDegs;
                ChartObjectsDataSets.herschel400[i].Mag = mag;
                ChartObjectsDataSets.herschel400[i].size = size;
                ChartObjectsDataSets.herschel400[i].nbr = Nbr;
                ChartObjectsDataSets.herschel400[i].desc = notes;
                ChartObjectsDataSets.herschel400[i].chartObjectType = type;
            }
            ChartObjectsDataSets.herschel400Loaded = true;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
        }
    }
    /// <summary>
    /// Curated double stars. Positions use only hours/minutes and degrees/minutes, with seconds
    /// taken as 0.
    /// </summary>
    public void getAllBestDoubleStarsAsChartData()
    {
        try
        {
            int i = 0;
            if (ChartObjectsDataSets.doubleStarsLoaded) return;
            XmlDocument xmlDoc = new XmlDocument();
            xmlDoc.Load(doubleStarsBestXMLFile);
            XmlNodeList xmlNodeList = xmlDoc.DocumentElement.SelectNodes("/double_stars_best_table/row");
            ChartObjectsDataSets.doubleStars = new ChartObjectsDataSets.AllDoubleStars[xmlNodeList.Count + 1 + 1];
            foreach (XmlNode node in xmlNodeList)
            {
                i++;
                string letter = node.SelectSingleNode(XMLTagStarLetter).InnerText;
                string constCode = node.SelectSingleNode(XMLTagConstCode).InnerText;
                // The SAO number must be an integer. Name and notes are the only optional
                // elements.
                int saoNbr = Convert.ToInt32(node.SelectSingleNode(XMLTagSAOnbr).InnerText, CultureInfo.InvariantCulture);
                int rahrs = Convert.ToInt32(node.SelectSingleNode(XMLTagRAHrs).InnerText, CultureInfo.InvariantCulture);
                int ramins = Convert.ToInt32(node.SelectSingleNode(XMLTagRAMins).InnerText, CultureInfo.InvariantCulture);
                string decSign = node.SelectSingleNode(XMLTagDecSign).InnerText;
                int decdegs = Convert.ToInt32(node.SelectSingleNode(XMLTagDecDegs).InnerText, CultureInfo.InvariantCulture);
                int decmins = Convert.ToInt32(node.SelectSingleNode(XMLTagDecMins).InnerText, CultureInfo.InvariantCulture);
                double mag1 = Convert.ToDouble(node.SelectSingleNode(XMLTagMag1).InnerText, CultureInfo.InvariantCulture);
                double mag2 = Convert.ToDouble(node.SelectSingleNode(XMLTagMag2).InnerText, CultureInfo.InvariantCulture);
                // Separation is required and numeric, and it is stored as Separation1.
                double separation = Convert.ToDouble(node.SelectSingleNode(XMLTagSeperation).InnerText, CultureInfo.InvariantCulture);
                string name = xmlGetOptionalNodeValue(node, XMLTagName);
                string notes = xmlGetOptionalNodeValue(node, XMLTagNotes);
                ChartObjectsDataSets.doubleStars[i].ObjectName = letter;
                ChartObjectsDataSets.doubleStars[i].ConstCode = constCode;
                ChartObjectsDataSets.doubleStars[i].SAONbr = saoNbr;
                ChartObjectsDataSets.doubleStars[i].Name = name;
                ChartObjectsDataSets.doubleStars[i].RA = calc.HmsToDecimal(rahrs, ramins, 0);
                ChartObjectsDataSets.doubleStars[i].Dec = calc.HmsToDecimal(decdegs, decmins, 0);
                ChartObjectsDataSets.doubleStars[i].Mag1 = mag1;
                ChartObjectsDataSets.doubleStars[i].Mag2 = mag2;
                ChartObjectsDataSets.doubleStars[i].Separation1 = separation;
                ChartObjectsDataSets.doubleStars[i].Notes = notes;
                if (decSign == "-") ChartObjectsDataSets.doubleStars[i].Dec = -ChartObjectsDataSets.doubleStars[i].Dec;
            }
            ChartObjectsDataSets.doubleStarsTotal = i;
            ChartObjectsDataSets.doubleStarsLoaded = true;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
        }
    }
    /// <summary>
    /// Loads the full WDS double star catalogue. On error, the message includes the 1-based index
    /// of the row being read.
    /// </summary>
    public void getAllWDSDoubleStarsAsChartData()
    {
        int i = 0;
        try
        {
            if (ChartObjectsDataSets.WDSdoubleStarsLoaded) return;
            XmlDocument xmlDoc = new XmlDocument();
            xmlDoc.Load(WDSXMLFile);
            // Rows are selected with the absolute path /WDS/row.
            XmlNodeList xmlNodeList = xmlDoc.DocumentElement.SelectNodes("/WDS/row");
            ChartObjectsDataSets.wds = new ChartObjectsDataSets.AllDoubleStars[xmlNodeList.Count + 1 + 1];
            foreach (XmlNode node in xmlNodeList)
            {
                i++;
                string letter = node.SelectSingleNode(XMLTagStarLetter).InnerText;
                string constCode = node.SelectSingleNode(XMLTagConstCode).InnerText;
                int rahrs = Convert.ToInt32(node.SelectSingleNode(XMLTagRAHrs).InnerText, CultureInfo.InvariantCulture);
                int ramins = Convert.ToInt32(node.SelectSingleNode(XMLTagRAMins).InnerText, CultureInfo.InvariantCulture);
                double rasecs = Convert.ToDouble(node.SelectSingleNode(XMLTagRASecs).InnerText, CultureInfo.InvariantCulture);
                string decSign = node.SelectSingleNode(XMLTagDecSign).InnerText;
                int decdegs = Convert.ToInt32(node.SelectSingleNode(XMLTagDecDegs).InnerText, CultureInfo.InvariantCulture);
                int decmins = Convert.ToInt32(node.SelectSingleNode(XMLTagDecMins).InnerText, CultureInfo.InvariantCulture);
                double decsecs = Convert.ToDouble(node.SelectSingleNode(XMLTagDecSecs).InnerText, CultureInfo.InvariantCulture);
                double mag1 = Convert.ToDouble(node.SelectSingleNode(XMLTagMag1).InnerText, CultureInfo.InvariantCulture);
                double mag2 = Convert.ToDouble(node.SelectSingleNode(XMLTagMag2).InnerText, CultureInfo.InvariantCulture);
                // Both separations are required numbers. The position angles, proper motions and
                // spectral type are required but kept as text.
                double separation1 = Convert.ToDouble(node.SelectSingleNode("separation1").InnerText, CultureInfo.InvariantCulture);
                double separation2 = Convert.ToDouble(node.SelectSingleNode("separation2").InnerText, CultureInfo.InvariantCulture);
                string pa1 = node.SelectSingleNode("pa1").InnerText;
                string pa2 = node.SelectSingleNode("pa2").InnerText;
                string pmRA1 = node.SelectSingleNode("pm1RA").InnerText;
                string pmDec1 = node.SelectSingleNode("pm1dec").InnerText;
                string pmRA2 = node.SelectSingleNode("pm2RA").InnerText;
                string pmDec2 = node.SelectSingleNode("pm2dec").InnerText;
                string spectralType = node.SelectSingleNode("st").InnerText;
                ChartObjectsDataSets.wds[i].ObjectName = letter;
                ChartObjectsDataSets.wds[i].ConstCode = constCode;
                // The letter element fills both ObjectName and Name.
                ChartObjectsDataSets.wds[i].Name = letter;
                ChartObjectsDataSets.wds[i].RA = calc.HmsToDecimal(rahrs, ramins, rasecs);
                ChartObjectsDataSets.wds[i].Dec = calc.HmsToDecimal(decdegs, decmins, decsecs);
                ChartObjectsDataSets.wds[i].Mag1 = mag1;
                ChartObjectsDataSets.wds[i].Mag2 = mag2;
                ChartObjectsDataSets.wds[i].Separation1 = separation1;
                ChartObjectsDataSets.wds[i].Separation2 = separation2;
                ChartObjectsDataSets.wds[i].PA1 = pa1;
                ChartObjectsDataSets.wds[i].PA2 = pa2;
                ChartObjectsDataSets.wds[i].PMRA1 = pmRA1;
                ChartObjectsDataSets.wds[i].PMDec1 = pmDec1;
                ChartObjectsDataSets.wds[i].PMRA2 = pmRA2;
                ChartObjectsDataSets.wds[i].PMdec2 = pmDec2;
                ChartObjectsDataSets.wds[i].spectralType = spectralType;
                if (decSign == "-") ChartObjectsDataSets.wds[i].Dec = -ChartObjectsDataSets.wds[i].Dec;
            }
            ChartObjectsDataSets.WDSdoubleStarsTotal = i;
            ChartObjectsDataSets.WDSdoubleStarsLoaded = true;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message + "   " + i.ToString(CultureInfo.InvariantCulture), MethodBase.GetCurrentMethod().Name);
        }
    }
    /// <summary>
    /// Loads the G2V star list into G2VStars with slots 1..Total filled.
    /// </summary>
    public void getAllG2VStarsAsChartData()
    {
        try
        {
            if (ChartObjectsDataSets.G2VStarsLoaded) return;
            int i = 0;
            XmlDocument xmlDoc = new XmlDocument();
            xmlDoc.Load(G2VStarsXMLFile);
            XmlNodeList xmlNodeList = xmlDoc.DocumentElement.SelectNodes("/G2Vstars/row");
            ChartObjectsDataSets.G2VStars = new ChartObjectsDataSets.AllG2Vstars[xmlNodeList.Count + 1 + 1];
            foreach (XmlNode node in xmlNodeList)
            {
                i++;
                // The hip value is kept as text here, whereas getAllG2VStarsAsList parses it as an
                // integer.
                ChartObjectsDataSets.G2VStars[i].hip = node.SelectSingleNode(XMLTagHipparcosNbr).InnerText;
                string ra = node.SelectSingleNode(XMLTagRAstr).InnerText;
                // The fixed-width layout matches getXMLFileRAandDecValues. Character 0 of the RA
                // string is skipped, hours are characters 1-2, minutes 4-5, and seconds 7 onward.
                int rahrs = Convert.ToInt32(ra.Substring(1, 2), CultureInfo.InvariantCulture);
                int ramins = Convert.ToInt32(ra.Substring(4, 2), CultureInfo.InvariantCulture);
                double rasecs = Convert.ToDouble(ra.Substring(7), CultureInfo.InvariantCulture);
                ChartObjectsDataSets.G2VStars[i].RA = calc.HmsToDecimal(rahrs, ramins, rasecs);
                string dec = node.SelectSingleNode(XMLTagDecStr).InnerText;
                // Character 0 of decStr is taken as the sign, and any value other than "-" leaves
                // Dec positive.
                string decSign = dec.Substring(0, 1);
                int decdegs = Convert.ToInt32(dec.Substring(1, 2), CultureInfo.InvariantCulture);
                // ramins and rasecs are reused here to hold the declination minutes and seconds.
                ramins = Convert.ToInt32(dec.Substring(4, 2), CultureInfo.InvariantCulture);
                rasecs = Convert.ToDouble(dec.Substring(7), CultureInfo.InvariantCulture);
                ChartObjectsDataSets.G2VStars[i].Dec = calc.HmsToDecimal(decdegs, ramins, rasecs);
                if (decSign == "-") ChartObjectsDataSets.G2VStars[i].Dec = -ChartObjectsDataSets.G2VStars[i].Dec;
                // Magnitude is required and numeric, and the spectral type is required text.
                ChartObjectsDataSets.G2VStars[i].Mag = Convert.ToDouble(node.SelectSingleNode(XMLTagMagV).InnerText, CultureInfo.InvariantCulture);
                ChartObjectsDataSets.G2VStars[i].SpectralType = node.SelectSingleNode(XMLTagSpectralType).InnerText;
            }
            ChartObjectsDataSets.G2VStarsTotal = i;
            ChartObjectsDataSets.G2VStarsLoaded = true;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
        }
    }
    public List<G2VStars> getAllG2VStarsAsList(string pSortByCol = "ra", string pSortDirection = "ASC")
    {
        try
        {
            DataTable dt;
            List<G2VStars> G2Vstars = [];
            // For this file, the computed ra and dec columns come from the raStr and decStr
            // strings.
            dt = getAllXMLDataAsDataTable(G2VStarsXMLFile, pIncludesRADec: true);
            switch (pSortByCol)
            {
                case XMLTagHipparcosNbr:
                    // hip is sorted as an integer, and the constructor below parses it as one too.
                    dt = sortDataTableByIntCol(dt, XMLTagHipparcosNbr, pSortDirection);
                    break;
                case XMLTagRA:
                    dt = sortDataTableByFloatCol(dt, XMLTagRA, pSortDirection);
                    break;
                case XMLTagDec:
                    dt = sortDataTableByFloatCol(dt, XMLTagDec, pSortDirection);
                    break;
                case XMLTagMagV:
                    dt = sortDataTableByFloatCol(dt, XMLTagMagV, pSortDirection);
                    break;
                case XMLTagSpectralType:
                    dt.DefaultView.Sort = "spectralType " + pSortDirection;
                    dt = dt.DefaultView.ToTable();
                    break;
                default:
                    dt = sortDataTableByIntCol(dt, XMLTagRA, pSortDirection);
                    break;
            }
            foreach (DataRow row in dt.Rows)
            {
                // Positions are passed on as the file's raStr and decStr text, so the computed
                // columns are used only for sorting.
                G2VStars g2vstarsItems = new G2VStars((Convert.ToInt32(row[XMLTagHipparcosNbr].ToString() ?? "", CultureInfo.InvariantCulture)), Convert.ToString(row[XMLTagRAstr], CultureInfo.InvariantCulture), Convert.ToString(row[XMLTagDecStr], CultureInfo.InvariantCulture), Convert.ToSingle(row[XMLTagMagV], CultureInfo.InvariantCulture),
                                                      Convert.ToString(row[XMLTagSpectralType], CultureInfo.InvariantCulture));
                G2Vstars.Add(g2vstarsItems);
            }
            dt.Dispose();
            return G2Vstars;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
        }
        return null;
    }
    /// <summary>
    /// Streams the magnitude-9 star file, which is too large for the DOM loaders used elsewhere.
    /// The array is sized from a prior count of "row" elements plus the unused slot 0.
    /// </summary>
    public void getAllStarsAsChartData()
    {
        XmlReader xmlReader;
        int i;
        string starLetter;
        try
        {
            i = 0;
            starLetter = "";
            if (ChartObjectsDataSets.starsMag9.StarsLoaded) return;
            int totRecords = countXMLelements(starsXMLFile, "row");
            ChartObjectsDataSets.starsMag9.pos = new AllStarPositions[totRecords + 1];
            using (xmlReader = XmlReader.Create(starsXMLFile))
            {
                while (xmlReader.Read())
                {
                    if (xmlReader.IsStartElement())
                    {
                        // Element names are compared exactly, so an element named with different
                        // case does not start a new row.
                        if (xmlReader.Name.ToString(CultureInfo.InvariantCulture) == "row")
                        {
                            // A new "row" start moves to the next slot and resets every field.
                            // Later elements of that row then fill the slot, so each element must
                            // appear inside a row, after its "row" start.
                            i++;
                            ChartObjectsDataSets.starsMag9.pos[i].ID = "";
                            ChartObjectsDataSets.starsMag9.pos[i].RA = 0;
                            ChartObjectsDataSets.starsMag9.pos[i].Dec = 0;
                            ChartObjectsDataSets.starsMag9.pos[i].Name = "";
                            ChartObjectsDataSets.starsMag9.pos[i].SpectralType = "";
                            ChartObjectsDataSets.starsMag9.pos[i].skyscanAlignYN = "N";
                            ChartObjectsDataSets.starsMag9.pos[i].Notes = "";
                            ChartObjectsDataSets.starsMag9.pos[i].MagVisual = 0.0;
                            ChartObjectsDataSets.starsMag9.pos[i].constCode = "";
                            ChartObjectsDataSets.starsMag9.pos[i].AbsMag = "";
                            ChartObjectsDataSets.starsMag9.pos[i].lx200AlignNbr = 0;
                            ChartObjectsDataSets.starsMag9.pos[i].varMaxMag = 0;
                            ChartObjectsDataSets.starsMag9.pos[i].varMinMag = "";
                            ChartObjectsDataSets.starsMag9.pos[i].varPeriod = "";
                            ChartObjectsDataSets.starsMag9.pos[i].varType = "";
                        }
                        // The switch also runs for the row element itself, which matches no case,
                        // so only the reset above applies to it.
                        switch (xmlReader.Name.ToString(CultureInfo.InvariantCulture))
                        {
                            case XMLTagHipparcosNbr:
                                // The hip element becomes the star's ID.
                                ChartObjectsDataSets.starsMag9.pos[i].ID = xmlReader.ReadElementContentAsString();
                                break;
                            case XMLTagRA:
                                // RA and Dec in this file are already decimal and are read as
                                // floats, with no sign field.
                                ChartObjectsDataSets.starsMag9.pos[i].RA = xmlReader.ReadElementContentAsFloat();
                                break;
                            case XMLTagDec:
                                ChartObjectsDataSets.starsMag9.pos[i].Dec = xmlReader.ReadElementContentAsFloat();
                                break;
                            case XMLTagStarLetter:
                                // Letter and name are merged into one display name, so the result
                                // depends on their order within the row. With letter "X" before
                                // name "Y", the name becomes "Y (X)" when the show-names-and-Bayer
                                // setting is on, or just "Y" when it is off. If the name comes
                                // first, the letter is added as "Y, X".
                                starLetter = xmlReader.ReadElementContentAsString().Trim();
                                if (starLetter.Length > 0)
                                {
                                    if (ChartObjectsDataSets.starsMag9.pos[i].Name.Length > 0)
                                    {
                                        ChartObjectsDataSets.starsMag9.pos[i].Name += ", " + starLetter;
                                    }
                                    else
                                    {
                                        ChartObjectsDataSets.starsMag9.pos[i].Name = starLetter;
                                    }
                                }
                                break;
                            case XMLTagName:
                                // starLetter is reused here to hold the name text.
                                starLetter = xmlReader.ReadElementContentAsString().Trim();
                                if (starLetter.Length > 0)
                                {
                                    // The setting is read during loading. Names that have already
                                    // been built keep the form that applied when the stars were
                                    // loaded.
                                    if (ChartObjectsDataSets.starsMag9.pos[i].Name.Length > 0 && globalSettings.StarChartsShowStarNamesAndBayer)
                                    {
                                        ChartObjectsDataSets.starsMag9.pos[i].Name = starLetter + " (" + ChartObjectsDataSets.starsMag9.pos[i].Name + ")";
                                    }
                                    else
                                    {
                                        ChartObjectsDataSets.starsMag9.pos[i].Name = starLetter;
                                    }
                                }
                                break;
                            case XMLTagSpectralType:
                                // Spectral type, Skyscan flag and notes are stored as read, with
                                // no trimming.
                                ChartObjectsDataSets.starsMag9.pos[i].SpectralType = xmlReader.ReadElementContentAsString();
                                break;
                            case XMLTagSkyscanAlignYN:
                                ChartObjectsDataSets.starsMag9.pos[i].skyscanAlignYN = xmlReader.ReadElementContentAsString();
                                break;
                            case XMLTagNotes:
                                ChartObjectsDataSets.starsMag9.pos[i].Notes = xmlReader.ReadElementContentAsString();
                                break;
                            case XMLTagMagV:
                                ChartObjectsDataSets.starsMag9.pos[i].MagVisual = xmlReader.ReadElementContentAsFloat();
                                break;
                            case XMLTagConstCode:
                                // Constellation codes and absolute magnitude text are upper-cased
                                // with the invariant culture.
                                ChartObjectsDataSets.starsMag9.pos[i].constCode = xmlReader.ReadElementContentAsString().ToUpper(CultureInfo.InvariantCulture);
                                break;
                            case XMLTagMagAbs:
                                ChartObjectsDataSets.starsMag9.pos[i].AbsMag = xmlReader.ReadElementContentAsString().ToUpper(CultureInfo.InvariantCulture);
                                break;
                        }
                    }
                }
            }
            // The loaded flag and total are set only after the whole file streams without error. A
            // failed load leaves the flag false, so a later call tries again.
            ChartObjectsDataSets.starsMag9.StarsLoaded = true;
            ChartObjectsDataSets.starsMag9.TotalStars = i;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
        }
    }
    public List<ChartStarsList> getAllStarsAsFilteredList()
    {
        try
        {
            DataTable dt;
            double starMag, starRA, starDec;
            List<ChartStarsList> chartStarsList = [];
            // No RA/Dec columns are requested, because this file already has decimal ra and dec
            // elements and adding columns of the same names would clash.
            dt = getAllXMLDataAsDataTable(starsXMLFile);
            foreach (DataRow row in dt.Rows)
            {
                // The magnitude is rounded to two decimals, so 7.456 becomes 7.46.
                starMag = Math.Round(Convert.ToSingle(row[XMLTagMagV].ToString() ?? "", CultureInfo.InvariantCulture), 2);
                starRA = Convert.ToDouble(row[XMLTagRA], CultureInfo.InvariantCulture);
                starDec = Convert.ToDouble(row[XMLTagDec], CultureInfo.InvariantCulture);

                ChartStarsList starsItems = new((row[XMLTagHipparcosNbr].ToString() ?? ""), starMag, (row[XMLTagSpectralType].ToString() ?? ""), starRA, starDec, "", (row[XMLTagNotes].ToString() ?? ""), (row[XMLTagName].ToString() ?? ""));
                chartStarsList.Add(starsItems);
            }
            return chartStarsList;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
        }
        return null;
    }
    /// <summary>
    /// Loads the user's NGC finest list. pForceReload rebuilds it after the user saves edits
    /// through writeNGCFinestDStoXML.
    /// </summary>
    public void getAllNGCFinestAsChartData(bool pForceReload = false)
    {
        int i;
        string letter;
        int raHr, raMin, decDeg, decMin;
        double raSecs, decSecs;
        string decSign;
        string nbr;
        string constCode;
        string typeCode;
        string descrip;
        string size;
        string messier, caldwell;
        try
        {
            i = 0;
            // This reloads when the list is not yet loaded or when forced. A forced reload
            // allocates a fresh array sized for the current file.
            if (!ChartObjectsDataSets.NGCFinest.NGCFinestLoaded | pForceReload)
            {
                XmlDocument xmlDoc = new XmlDocument();
                xmlDoc.Load(NGCFinestXMLFile);
                XmlNodeList xmlNodeList = xmlDoc.DocumentElement.SelectNodes("/ngcfinest_table/row");
                ChartObjectsDataSets.NGCFinest.pos = new AllNGCFinestPositions[xmlNodeList.Count + 1 + 1];
                foreach (XmlNode node in xmlNodeList)
                {
                    i++;
                    // The ngcoric element gives the catalogue letter and nbr gives the catalogue
                    // number, and both are kept as text.
                    letter = node.SelectSingleNode(XMLTagNGCorIC).InnerText;
                    nbr = node.SelectSingleNode(XMLTagNbr).InnerText;
                    // The constellation code is upper-cased with the invariant culture and the
                    // type code is trimmed, so the file's case and spacing do not carry through.
                    constCode = node.SelectSingleNode(XMLTagConstCode).InnerText.ToUpper(CultureInfo.InvariantCulture);
                    typeCode = node.SelectSingleNode(XMLTagType).InnerText.Trim();
                    raHr = Convert.ToInt32(node.SelectSingleNode(XMLTagRAHrs).InnerText, CultureInfo.InvariantCulture);
                    raMin = Convert.ToInt32(node.SelectSingleNode(XMLTagRAMins).InnerText, CultureInfo.InvariantCulture);
                    raSecs = Convert.ToDouble(node.SelectSingleNode(XMLTagRASecs).InnerText, CultureInfo.InvariantCulture);
                    decSign = node.SelectSingleNode(XMLTagDecSign).InnerText;
                    decDeg = Convert.ToInt32(node.SelectSingleNode(XMLTagDecDegs).InnerText, CultureInfo.InvariantCulture);
                    decMin = Convert.ToInt32(node.SelectSingleNode(XMLTagDecMins).InnerText, CultureInfo.InvariantCulture);
                    decSecs = Convert.ToDouble(node.SelectSingleNode(XMLTagDecSecs).InnerText, CultureInfo.InvariantCulture);
                    // Name, size, Caldwell number, Messier number and notes are optional and
                    // default to "".
                    string name = xmlGetOptionalNodeValue(node, XMLTagName);
                    size = xmlGetOptionalNodeValue(node, XMLTagSize);
                    caldwell = xmlGetOptionalNodeValue(node, XMLTagCaldwellNbr);
                    messier = xmlGetOptionalNodeValue(node, XMLTagMsrNbr);
                    descrip = xmlGetOptionalNodeValue(node, XMLTagNotes);
                    ChartObjectsDataSets.NGCFinest.pos[i].ngcoric = letter;
                    ChartObjectsDataSets.NGCFinest.pos[i].id = nbr;
                    ChartObjectsDataSets.NGCFinest.pos[i].ConstCode = constCode;
                    ChartObjectsDataSets.NGCFinest.pos[i].name = name;
                    ChartObjectsDataSets.NGCFinest.pos[i].chartObjectType = typeCode;
                    ChartObjectsDataSets.NGCFinest.pos[i].RA = calc.HmsToDecimal(raHr, raMin, raSecs);
                    // Degrees go in without a sign, so a "-" stored in the degree field is not
                    // applied twice. The sign comes only from DecSign.
                    ChartObjectsDataSets.NGCFinest.pos[i].Dec = calc.HmsToDecimal(Math.Abs(decDeg), decMin, decSecs);
                    ChartObjectsDataSets.NGCFinest.pos[i].size = size;
                    // A blank size gives maxSizeArcMins -99.
                    ChartObjectsDataSets.NGCFinest.pos[i].maxSizeArcMins = getDSOMaxSize(ref size);
                    ChartObjectsDataSets.NGCFinest.pos[i].CaldwellNbr = caldwell;
                    ChartObjectsDataSets.NGCFinest.pos[i].MsrNbr = messier;
                    ChartObjectsDataSets.NGCFinest.pos[i].remarks = descrip;
                    if (decSign == "-") ChartObjectsDataSets.NGCFinest.pos[i].Dec = -ChartObjectsDataSets.NGCFinest.pos[i].Dec;

                    //set magnitude
                    string pMag = xmlGetOptionalNodeValue(node, XMLTagMagV);
                    // A missing magnitude becomes 0.
                    if (pMag.Length > 0)
                    {
                        ChartObjectsDataSets.NGCFinest.pos[i].Magnitude = Convert.ToDouble(pMag, CultureInfo.InvariantCulture);
                    }
                    else
                    {
                        ChartObjectsDataSets.NGCFinest.pos[i].Magnitude = 0;
                    }

                }
                ChartObjectsDataSets.NGCFinest.Total = i;
                ChartObjectsDataSets.NGCFinest.NGCFinestLoaded = true;
            }
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
        }
    }
    /// <summary>
    /// Streams the NGC 2021 catalogue into NGC2021.pos, keeping only NGC, only IC, or both,
    /// according to the global setting. It also counts the kept NGC and IC entries separately.
    /// </summary>
    public void getAllNGC2021AsChartData()
    {
        try
        {
            if (ChartObjectsDataSets.NGC2021.NGC2021Loaded) return;
            // These are running counts of kept NGC and IC rows. They go up as each ngcoric element
            // is read and down when a row is dropped.
            int itotNGC2021NGC = 0;
            int itotNGC2021IC = 0;
            int i = 0;
            // This helper's GetNGC2021Description is called with the slot index of each kept row.
            EvroRio.NGC2021 NGC2021 = new EvroRio.NGC2021();
            string decSign = "";
            // These position parts are declared outside the loop, so they carry over from row to
            // row until they are overwritten.
            int raHrs = 0, raMins = 0;
            double raSecs;
            int decDegs = 0, decMins = 0;
            double decSecs;
            // The setting is compared in upper case against "NGC", "IC" and "BOTH". Any other
            // value keeps no rows at all.
            string NGCorIC = globalSettings.NGCShowNGCorICorBoth;

            // The whole file is loaded once just to count rows, so the array can be sized before
            // streaming. Slot 0 is never used, so the size is count + 1.
            int totRecords = countXMLelements(NGC2021XMLFile, "row");
            ChartObjectsDataSets.NGC2021.pos = new AllNGC2021Positions[totRecords + 1];

            using XmlReader xmlReader = XmlReader.Create(NGC2021XMLFile);
            while (xmlReader.Read())
            {
                if (xmlReader.IsStartElement())
                {
                    if (xmlReader.Name.ToString(CultureInfo.InvariantCulture) == "row")
                    {
                        // i is 0 before the first row, and slot 0 holds nothing, so there is no
                        // previous row to check.
                        if (i > 0)
                        {
                            // This check runs when the next "row" starts, so it applies to the row
                            // just finished. XmlReader gives no end-of-row event here, so a row's
                            // fields are only complete once its successor begins. The last row is
                            // handled again after the loop.
                            if ((NGCorIC.ToUpper(CultureInfo.InvariantCulture) == XMLTagNGCNbr && ChartObjectsDataSets.NGC2021.pos[i].NGCorIC == "N") | (NGCorIC.ToUpper(CultureInfo.InvariantCulture) == "IC" && ChartObjectsDataSets.NGC2021.pos[i].NGCorIC == "I") | NGCorIC.ToUpper(CultureInfo.InvariantCulture) == "BOTH")
                            {
                                // For example, with the setting "ngc", the upper-cased value
                                // equals XMLTagNGCNbr. A row whose ngcoric is "N" is kept and gets
                                // a description here, while a row with "I" is dropped.
                                ChartObjectsDataSets.NGC2021.pos[i].desc = NGC2021.GetNGC2021Description(i);
                            }
                            else
                            {
                                if (ChartObjectsDataSets.NGC2021.pos[i].NGCorIC == "N")
                                {
                                    itotNGC2021NGC--;
                                }
                                else
                                {
                                    itotNGC2021IC--;
                                }
                                // A row that fails the NGC/IC setting is dropped by stepping i
                                // back. The next row then overwrites the same slot, and the
                                // matching NGC or IC counter is undone so the totals count only
                                // kept rows.
                                i--;
                            }
                        }
                        // Each kept row goes in slots 1..Total. Every field is reset first because
                        // a slot reused after a rejected row would otherwise keep that row's
                        // values for any element the new row leaves out.
                        i++;
                        ChartObjectsDataSets.NGC2021.pos[i].NGCorIC = "";
                        ChartObjectsDataSets.NGC2021.pos[i].no = "";
                        ChartObjectsDataSets.NGC2021.pos[i].Extension = "";
                        ChartObjectsDataSets.NGC2021.pos[i].Components = "";
                        ChartObjectsDataSets.NGC2021.pos[i].ConstCode = "";
                        ChartObjectsDataSets.NGC2021.pos[i].RA = 0;
                        ChartObjectsDataSets.NGC2021.pos[i].Dec = 0;
                        ChartObjectsDataSets.NGC2021.pos[i].BMAG = 0;
                        ChartObjectsDataSets.NGC2021.pos[i].VMAG = 0;
                        ChartObjectsDataSets.NGC2021.pos[i].BminusV = 0;
                        ChartObjectsDataSets.NGC2021.pos[i].SurfaceBrightness = 0;
                        ChartObjectsDataSets.NGC2021.pos[i].Xsize = 0;
                        ChartObjectsDataSets.NGC2021.pos[i].Ysize = 0;
                        // maxSizeArcMins starts at -99, so a row without a type element keeps the
                        // no-size value.
                        ChartObjectsDataSets.NGC2021.pos[i].maxSizeArcMins = -99;
                        ChartObjectsDataSets.NGC2021.pos[i].PA = 0;
                        ChartObjectsDataSets.NGC2021.pos[i].Type = "";
                        ChartObjectsDataSets.NGC2021.pos[i].chartObjectType = "";
                        ChartObjectsDataSets.NGC2021.pos[i].redShift = 0;
                        ChartObjectsDataSets.NGC2021.pos[i].DistMPC = 0;
                        ChartObjectsDataSets.NGC2021.pos[i].MD = 0;
                        ChartObjectsDataSets.NGC2021.pos[i].ID = "";
                        ChartObjectsDataSets.NGC2021.pos[i].desc = "";
                    }
                    string currElementName = xmlReader.Name.ToString(CultureInfo.InvariantCulture);
                    switch (currElementName)
                    {
                        case XMLTagNGCorIC:
                            ChartObjectsDataSets.NGC2021.pos[i].NGCorIC = xmlReader.ReadElementContentAsString();
                            // Any value other than "N", including "" or "I", is counted as IC.
                            if (ChartObjectsDataSets.NGC2021.pos[i].NGCorIC == "N")
                            {
                                itotNGC2021NGC++;
                            }
                            else
                            {
                                itotNGC2021IC++;
                            }
                            break;
                        case XMLTagNbr:
                            ChartObjectsDataSets.NGC2021.pos[i].no = xmlReader.ReadElementContentAsString();
                            break;
                        case "Extension":
                            ChartObjectsDataSets.NGC2021.pos[i].Extension = xmlReader.ReadElementContentAsString();
                            break;
                        case XMLTagConstCode:
                            ChartObjectsDataSets.NGC2021.pos[i].ConstCode = xmlReader.ReadElementContentAsString().ToUpper(CultureInfo.InvariantCulture);
                            break;
                        case XMLTagRAHrs:
                            // ReadElementContentAsInt throws on a value that is not an integer.
                            // That ends the load with the flag still false.
                            raHrs = xmlReader.ReadElementContentAsInt();
                            break;
                        case XMLTagRAMins:
                            raMins = xmlReader.ReadElementContentAsInt();
                            break;
                        case XMLTagRASecs:
                            raSecs = xmlReader.ReadElementContentAsFloat();
                            // RA is built when the seconds element arrives, using the hours and
                            // minutes read earlier. The file must list RAhrs and RAmins before
                            // RAsecs in each row, or stale values from the previous row are used.
                            ChartObjectsDataSets.NGC2021.pos[i].RA = calc.HmsToDecimal(raHrs, raMins, raSecs);
                            break;
                        case XMLTagDecSign:
                            decSign = xmlReader.ReadElementContentAsString();
                            break;
                        case XMLTagDecDegs:
                            decDegs = xmlReader.ReadElementContentAsInt();
                            break;
                        case XMLTagDecMins:
                            decMins = xmlReader.ReadElementContentAsInt();
                            break;
                        case XMLTagDecSecs:
                            decSecs = xmlReader.ReadElementContentAsFloat();
                            // Dec is built the same way, so DecSign, DecDegs and DecMins must come
                            // before DecSecs. The sign is applied to the magnitude afterwards,
                            // which lets a value such as -0° 30' keep its sign.
                            ChartObjectsDataSets.NGC2021.pos[i].Dec = calc.HmsToDecimal(decDegs, decMins, decSecs);
                            if (decSign == "-") ChartObjectsDataSets.NGC2021.pos[i].Dec = -ChartObjectsDataSets.NGC2021.pos[i].Dec;
                            break;
                        case "BMAG":
                            ChartObjectsDataSets.NGC2021.pos[i].BMAG = xmlReader.ReadElementContentAsFloat();
                            break;
                        case "VMAG":
                            ChartObjectsDataSets.NGC2021.pos[i].VMAG = xmlReader.ReadElementContentAsFloat();
                            break;
                        case "B-V":
                            ChartObjectsDataSets.NGC2021.pos[i].BminusV = xmlReader.ReadElementContentAsFloat();
                            break;
                        case "SurfaceBrightness":
                            ChartObjectsDataSets.NGC2021.pos[i].SurfaceBrightness = xmlReader.ReadElementContentAsFloat();
                            break;
                        case "Xsize":
                            ChartObjectsDataSets.NGC2021.pos[i].Xsize = xmlReader.ReadElementContentAsFloat();
                            break;
                        case "Ysize":
                            ChartObjectsDataSets.NGC2021.pos[i].Ysize = xmlReader.ReadElementContentAsFloat();
                            break;
                        case "PA":
                            ChartObjectsDataSets.NGC2021.pos[i].PA = xmlReader.ReadElementContentAsInt();
                            break;
                        // The size string is built from Xsize and Ysize, so both must come before
                        // "type" in the row. A value that formats as "0.0" counts as missing. For
                        // example, Xsize 12 and Ysize 0 give "12.0", while 12 and 8.5 give
                        // "12.0x8.5"; getDSOMaxSize then turns these into 12.
                        case XMLTagType:
                            ChartObjectsDataSets.NGC2021.pos[i].Type = xmlReader.ReadElementContentAsString().Trim();
                            string str = "";
                            string xSize = ChartObjectsDataSets.NGC2021.pos[i].Xsize.ToString("0.0", CultureInfo.InvariantCulture).Trim();
                            string ySize = ChartObjectsDataSets.NGC2021.pos[i].Ysize.ToString("0.0", CultureInfo.InvariantCulture).Trim();
                            if (xSize == "0.0") xSize = "";
                            if (ySize == "0.0") ySize = "";
                            if (xSize.Length > 0 & ySize.Length > 0) str = xSize + "x" + ySize;
                            if (xSize.Length > 0 & ySize.Length == 0) str = xSize;
                            if (ySize.Length > 0 & xSize.Length == 0) str = ySize;
                            // A row with both sizes at 0 leaves str empty, which gives -99.
                            ChartObjectsDataSets.NGC2021.pos[i].maxSizeArcMins = getDSOMaxSize(ref str);
                            break;
                        case "objtype":
                            // objtype is stored as the chart object type, separately from the Type
                            // text read above.
                            ChartObjectsDataSets.NGC2021.pos[i].chartObjectType = xmlReader.ReadElementContentAsString().Trim();
                            break;
                        case "redShift":
                            ChartObjectsDataSets.NGC2021.pos[i].redShift = xmlReader.ReadElementContentAsFloat();
                            break;
                        case "DistMPC":
                            ChartObjectsDataSets.NGC2021.pos[i].DistMPC = xmlReader.ReadElementContentAsFloat();
                            break;
                        case "MD":
                            ChartObjectsDataSets.NGC2021.pos[i].MD = xmlReader.ReadElementContentAsFloat();
                            break;
                        case "ID1":
                            // The first identifier starts the ID text, and ID2..ID11 are added
                            // after it on new lines. Empty identifiers are skipped, so no blank
                            // lines appear.
                            string firstIdentString = (xmlReader.ReadElementContentAsString() ?? "").Trim();
                            if (firstIdentString.Length > 0) ChartObjectsDataSets.NGC2021.pos[i].ID = firstIdentString;
                            break;
                        case "ID2":
                        case "ID3":
                        case "ID4":
                        case "ID5":
                        case "ID6":
                        case "ID7":
                        case "ID8":
                        case "ID9":
                        case "ID10":
                        case "ID11":
                            string identString = (xmlReader.ReadElementContentAsString() ?? "").Trim();
                            // Identifiers are joined with "\r\n", so ID1 "A" and ID2 "B" give "A"
                            // and "B" on two lines.
                            if (identString.Length > 0) ChartObjectsDataSets.NGC2021.pos[i].ID = ChartObjectsDataSets.NGC2021.pos[i].ID + "\r\n" + identString;
                            break;
                    }
                }
            }
            // This repeats the in-loop check for the final row, which no following "row" start
            // will ever trigger.
            if (i > 0)
            {
                if ((NGCorIC.ToUpper(CultureInfo.InvariantCulture) == XMLTagNGCNbr && ChartObjectsDataSets.NGC2021.pos[i].NGCorIC == "N") | (NGCorIC.ToUpper(CultureInfo.InvariantCulture) == "IC" && ChartObjectsDataSets.NGC2021.pos[i].NGCorIC == "I") | NGCorIC.ToUpper(CultureInfo.InvariantCulture) == "BOTH")
                {
                    ChartObjectsDataSets.NGC2021.pos[i].desc = NGC2021.GetNGC2021Description(i);
                }
                else
                {
                    if (ChartObjectsDataSets.NGC2021.pos[i].NGCorIC == "N")
                    {
                        itotNGC2021NGC--;
                    }
                    else
                    {
                        itotNGC2021IC--;
                    }
                    i--;
                }
            }
            ChartObjectsDataSets.NGC2021.Total = i;
            ChartObjectsDataSets.NGC2021.totalNGC2021NGC = itotNGC2021NGC;
            ChartObjectsDataSets.NGC2021.totalNGC2021IC = itotNGC2021IC;
            ChartObjectsDataSets.NGC2021.NGC2021Loaded = true;
            // The array was sized from the row count in the file. After filtering, it is cut to
            // the kept rows plus slot 0 and one spare slot, so its length is always Total + 2.
            Array.Resize(ref ChartObjectsDataSets.NGC2021.pos, i + 1 + 1);
        }
        catch (Exception ex)
        {
            // On failure, the flag stays false and the array is not trimmed, so the next call
            // rebuilds it from the start.
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
        }
    }
    /// <summary>
    /// Loads the whole document only to count elements with the given name anywhere in it. On
    /// error, it returns 0.
    /// </summary>
    private int countXMLelements(string pXMLFileName, string pElementName)
    {
        try
        {
            XmlDocument xmlDoc;
            xmlDoc = new XmlDocument();
            xmlDoc.Load(pXMLFileName);
            // GetElementsByTagName matches by name at any depth, so an element with the same name
            // nested elsewhere in the document is counted too.
            return xmlDoc.GetElementsByTagName(pElementName).Count;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            // After a failed count, 0 gives the caller an array with only slot 0.
            return 0;
        }
    }
    /// <summary>
    /// Reads any of the XML catalogues into its first table, or returns null when the file yields
    /// no tables. With pIncludesRADec, float "ra" and "dec" columns in decimal units are added so
    /// lists can sort and show position numerically.
    /// </summary>
    public DataTable getAllXMLDataAsDataTable(string pXMLFile, bool pIncludesRADec = false)
    {
        DataTable dt;
        try
        {
            // The returned table still holds a reference after the DataSet is disposed, and the
            // caller owns it.
            using (DataSet ds = new DataSet())
            {
                // ReadXml infers a schema, so every column holds strings, and a cell whose element
                // is absent in a row is DBNull.
                ds.ReadXml(pXMLFile);
                if (ds.Tables.Count == 0)
                {
                    // A caller that then reads dt.Rows on the null table throws, and its own catch
                    // reports the error.
                    dt = null;
                }
                else
                {
                    dt = ds.Tables[0];
                    if (pIncludesRADec)
                    {
                        // Columns.Add throws if the table already has a column named ra or dec.
                        // This option therefore suits only catalogues without those elements.
                        dt.Columns.Add(XMLTagRA, typeof(float));
                        dt.Columns.Add(XMLTagDec, typeof(float));
                        foreach (DataRow row in dt.Rows)
                        {
                            float RA = 0, Dec = 0;
                            // Each row's position is computed according to which catalogue path
                            // was passed. Files not listed in getXMLFileRAandDecValues get 0 and
                            // 0.
                            getXMLFileRAandDecValues(pXMLFile, row, ref RA, ref Dec);
                            row[XMLTagRA] = RA;
                            row[XMLTagDec] = Dec;
                        }
                    }
                }
            }
            return dt;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            throw;
        }
    }
    /// <summary>
    /// Position layout differs by catalogue. Some files store hours/minutes/seconds, some store
    /// fractional minutes with no seconds field, and the G2V file stores fixed-width strings. The
    /// file is identified by its path string, so a caller must pass the same path constant used
    /// here.
    /// </summary>
    private void getXMLFileRAandDecValues(string pXMLFile, DataRow pRow, ref float pRA, ref float pDec)
    {
        try
        {
            int pRAhrs = 0, pRAmins = 0;
            int pDecDeg = 0, pDecMin = 0;
            double pRAsecs = 0, pDecSecs = 0;
            // The outputs start at 0, so a path that matches none of the groups below leaves both
            // at 0.
            pRA = 0;
            pDec = 0;

            // These catalogues store whole hours, minutes and degrees with separate seconds
            // fields, and all six parts must be present in each row.
            if (pXMLFile == NGCFinestXMLFile | pXMLFile == BrightQuasarsXMLFile | pXMLFile == MessierXMLFile | pXMLFile == CaldwellXMLFile | pXMLFile == NGC2021XMLFile | pXMLFile == variableStarsBestXMLFile)
            {
                pRAhrs = Convert.ToInt32(pRow[XMLTagRAHrs], CultureInfo.InvariantCulture);
                pRAmins = Convert.ToInt32(pRow[XMLTagRAMins], CultureInfo.InvariantCulture);
                pRAsecs = Convert.ToDouble(pRow[XMLTagRASecs], CultureInfo.InvariantCulture);
                pDecDeg = Convert.ToInt32(pRow[XMLTagDecDegs], CultureInfo.InvariantCulture);
                pDecMin = Convert.ToInt32(pRow[XMLTagDecMins], CultureInfo.InvariantCulture);
                pDecSecs = Convert.ToDouble(pRow[XMLTagDecSecs], CultureInfo.InvariantCulture);
                // The results are cast to float to fit the Single columns, which keeps about seven
                // significant digits.
                pRA = (float)calc.HmsToDecimal(pRAhrs, pRAmins, pRAsecs);
                pDec = (float)calc.HmsToDecimal(pDecDeg, pDecMin, pDecSecs);
                // Degrees are read unsigned and the separate DecSign field decides the sign, which
                // also covers declinations between 0° and -1°.
                if (pRow[XMLTagDecSign].ToString().Trim() == "-") pDec = -pDec;
            }
            // These are separate if blocks rather than else branches. A path can equal only one of
            // the constants, so at most one group runs.
            if (pXMLFile == BrightestStarsXMLFile | pXMLFile == doubleStarsBestXMLFile)
            {
                pRAhrs = Convert.ToInt32(pRow[XMLTagRAHrs], CultureInfo.InvariantCulture);
                // For these files the minutes field carries a fraction. The whole part is taken as
                // minutes and the fraction goes to GetFractionalAsSeconds as the seconds argument.
                // For example, 45.5 splits into 45 and the 0.5 part.
                pRAmins = (int)Math.Floor(Convert.ToDecimal(pRow[XMLTagRAMins], CultureInfo.InvariantCulture));
                pRAsecs = calc.GetFractionalAsSeconds(Convert.ToDouble(pRow[XMLTagRAMins], CultureInfo.InvariantCulture));
                pDecDeg = Convert.ToInt32(pRow[XMLTagDecDegs], CultureInfo.InvariantCulture);
                // Dec minutes are split in the same way. For example, 30.25 gives 30 whole
                // minutes, and GetFractionalAsSeconds receives the full 30.25.
                pDecMin = (int)Math.Floor(Convert.ToDecimal(pRow[XMLTagDecMins], CultureInfo.InvariantCulture));
                pDecSecs = calc.GetFractionalAsSeconds(Convert.ToDouble(pRow[XMLTagDecMins], CultureInfo.InvariantCulture));
                pRA = (float)calc.HmsToDecimal(pRAhrs, pRAmins, pRAsecs);
                pDec = (float)calc.HmsToDecimal(pDecDeg, pDecMin, pDecSecs);
                if (pRow[XMLTagDecSign].ToString().Trim() == "-") pDec = -pDec;
            }
            if (pXMLFile == G2VStarsXMLFile)
            {
                // The raStr and decStr fields are fixed-width. Character 0 is a sign or pad,
                // characters 1-2 are hours or degrees, 4-5 are minutes, and 7 onward are seconds.
                // For example, "+12 34 56.7" reads as 12, 34 and 56.7. A shorter or differently
                // spaced string throws.
                string ra = (string)pRow[XMLTagRAstr];
                pRAhrs = Convert.ToInt32(ra.Substring(1, 2), CultureInfo.InvariantCulture);
                pRAmins = Convert.ToInt32(ra.Substring(4, 2), CultureInfo.InvariantCulture);
                pRAsecs = Convert.ToDouble(ra.Substring(7), CultureInfo.InvariantCulture);
                pRA = (float)calc.HmsToDecimal(pRAhrs, pRAmins, pRAsecs);
                string dec = (string)pRow[XMLTagDecStr];
                string decSign = dec.Substring(0, 1);
                pDecDeg = Convert.ToInt32(dec.Substring(1, 2), CultureInfo.InvariantCulture);
                pDecMin = Convert.ToInt32(dec.Substring(4, 2), CultureInfo.InvariantCulture);
                pDecSecs = Convert.ToDouble(dec.Substring(7), CultureInfo.InvariantCulture);
                pDec = (float)calc.HmsToDecimal(pDecDeg, pDecMin, pDecSecs);
                if (decSign == "-") pDec = -pDec;
            }
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            // The rethrow reaches getAllXMLDataAsDataTable, which reports the same error again and
            // rethrows. One bad row therefore produces two reports.
            throw;
        }
    }
    /// <summary>
    /// NGC 2021 list. The type filter uses the objtype column, and the magnitude sort uses the VMAG
    /// column.
    /// </summary>
    public List<NGCList> getAllNGC2021AsFilteredList(string pNbr = "", string pNGCorIC = "", string
        pConstCode = "", string pTypeCode = "", string pSortByCol = XMLTagNbr, string pSortDirection = "ASC")
    {
        try
        {
            DataTable dt, drt;
            string filter = "";
            string size; string descrip;
            // This helper is used only to build each row's description text.
            EvroRio.NGC2021 NGC2021 = new EvroRio.NGC2021();
            List<NGCList> NGCListItems = [];
            dt = getAllXMLDataAsDataTable(NGC2021XMLFile, pIncludesRADec: true);
            switch (pSortByCol)
            {
                case XMLTagNbr:
                    dt = sortDataTableByIntCol(dt, XMLTagNbr, pSortDirection);
                    break;
                case XMLTagType:
                    dt.DefaultView.Sort = "type " + pSortDirection;
                    dt = dt.DefaultView.ToTable();
                    break;
                case XMLTagConstCode:
                    dt.DefaultView.Sort = "ConstCode " + pSortDirection;
                    dt = dt.DefaultView.ToTable();
                    break;
                case XMLTagRA:
                    dt = sortDataTableByFloatCol(dt, XMLTagRA, pSortDirection);
                    break;
                case XMLTagDec:
                    dt = sortDataTableByFloatCol(dt, XMLTagDec, pSortDirection);
                    break;
                case XMLTagMagV:
                    dt = sortDataTableByFloatCol(dt, "VMAG", pSortDirection);
                    break;
                default:
                    dt = sortDataTableByIntCol(dt, XMLTagNbr, pSortDirection);
                    break;
            }
            if (pNbr.Length > 0) filter = "nbr = '" + pNbr + "'";
            // "BOTH" or an empty value adds no NGC/IC condition. Any value other than N/NGC or
            // I/IC adds " AND " with nothing after it, which the RowFilter parser rejects.
            if (pNGCorIC.Length > 0 && pNGCorIC.ToUpper() != "BOTH")
            {
                filter = Convert.ToString(filter.Length > 0 ? filter + " AND " : filter, CultureInfo.InvariantCulture);
                // The comparison is case-sensitive, so a lower-case value such as "ngc" matches
                // neither test.
                if (pNGCorIC == "N" || pNGCorIC == XMLTagNGCNbr) filter += "ngcoric = 'N'";
                if (pNGCorIC == "I" || pNGCorIC == "IC") filter += "ngcoric = 'I'";
            }
            if (pConstCode.Length > 0)
            {
                filter = Convert.ToString(filter.Length > 0 ? filter + " AND " : filter, CultureInfo.InvariantCulture);
                filter = filter + "ConstCode = '" + pConstCode + "'";
            }
            if (pTypeCode.Length > 0)
            {
                filter = Convert.ToString(filter.Length > 0 ? filter + " AND " : filter, CultureInfo.InvariantCulture);
                // Type filtering here matches objtype, the chart type code, not the type column.
                filter = filter + "objtype = '" + pTypeCode + "'";
            }
            using (DataView dv = new DataView(dt, filter, "", DataViewRowState.CurrentRows))
            {
                drt = dv.ToTable();
            }
            foreach (DataRow row in drt.Rows)
            {
                // The size text is "X" or "XxY". An empty Xsize with a Ysize gives "x8".
                size = row["Xsize"].ToString() ?? "";
                string size2 = row["Ysize"].ToString() ?? "";
                if (size2.Length > 0) size = size + "x" + row["Ysize"].ToString();
                // The description is built from the row by the NGC2021 helper rather than read
                // from a notes column.
                descrip = NGC2021.GetNGC2021Description(row);
                // nbr and every position part must parse as numbers. The magnitude is the trimmed
                // VMAG text and the constellation code is upper-cased. The fifth argument is
                // always "N" here, while the NGC finest list passes "".
                NGCList nGCListItems = new NGCList(Convert.ToInt32((row[XMLTagNbr].ToString() ?? ""), CultureInfo.InvariantCulture), row["objtype"].ToString(), (row["ConstCode"].ToString().ToUpper(CultureInfo.InvariantCulture) ?? ""),
                                                   (row["VMAG"].ToString().Trim() ?? ""), "N", Convert.ToInt32((row[XMLTagRAHrs].ToString() ?? ""), CultureInfo.InvariantCulture), Convert.ToInt32((row[XMLTagRAMins].ToString() ?? ""), CultureInfo.InvariantCulture),
                                                   Convert.ToDouble((row[XMLTagRASecs].ToString() ?? ""), CultureInfo.InvariantCulture), Convert.ToInt32((row[XMLTagDecDegs].ToString() ?? ""), CultureInfo.InvariantCulture), (row[XMLTagDecSign].ToString() ?? ""),
                                                   Convert.ToInt32((row[XMLTagDecMins].ToString() ?? ""), CultureInfo.InvariantCulture), Convert.ToDouble((row[XMLTagDecSecs].ToString() ?? ""), CultureInfo.InvariantCulture),
                                                   (size ?? ""), (descrip ?? ""), (row[XMLTagNGCorIC].ToString() ?? ""), "", "");
                NGCListItems.Add(nGCListItems);
            }
            return NGCListItems;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            throw;
        }
    }
    /// <summary>
    /// NGC finest list. Unlike NGC 2021, type filtering uses the "type" column here.
    /// </summary>
    public List<NGCList> getAllNGCFinestAsFilteredList(string pNbr = "", string pNGCorIC = "", string
        pConstCode = "", string pTypeCode = "", string pSortByCol = XMLTagNbr, string pSortDirection = "ASC")
    {
        try
        {
            DataTable dt, drt;
            string filter = "";
            List<NGCList> NGCListItems = [];
            dt = getAllXMLDataAsDataTable(NGCFinestXMLFile, pIncludesRADec: true);
            switch (pSortByCol)
            {
                case XMLTagNbr:
                    dt = sortDataTableByIntCol(dt, XMLTagNbr, pSortDirection);
                    break;
                case XMLTagType:
                    dt.DefaultView.Sort = "type " + pSortDirection;
                    dt = dt.DefaultView.ToTable();
                    break;
                case XMLTagConstCode:
                    dt.DefaultView.Sort = "ConstCode " + pSortDirection;
                    dt = dt.DefaultView.ToTable();
                    break;
                case XMLTagMsrNbr:
                    dt.DefaultView.Sort = "MsrNbr " + pSortDirection;
                    dt = dt.DefaultView.ToTable();
                    break;
                case XMLTagCaldwellNbr:
                    dt.DefaultView.Sort = "CaldwellNbr " + pSortDirection;
                    dt = dt.DefaultView.ToTable();
                    break;
                case XMLTagRA:
                    dt = sortDataTableByFloatCol(dt, XMLTagRA, pSortDirection);
                    break;
                case XMLTagDec:
                    dt = sortDataTableByFloatCol(dt, XMLTagDec, pSortDirection);
                    break;
                case XMLTagMagV:
                    dt = sortDataTableByFloatCol(dt, XMLTagMagV, pSortDirection);
                    break;
                default:
                    dt = sortDataTableByIntCol(dt, XMLTagNbr, pSortDirection);
                    break;
            }
            if (pNbr.Length > 0) filter = "nbr = '" + pNbr + "'";
            if (pNGCorIC.Length > 0 && pNGCorIC.ToUpper() != "BOTH")
            {
                filter = Convert.ToString(filter.Length > 0 ? filter + " AND " : filter, CultureInfo.InvariantCulture);
                if (pNGCorIC == "N" | pNGCorIC == XMLTagNGCNbr) filter += "ngcoric = 'N'";
                if (pNGCorIC == "I" | pNGCorIC == "IC") filter += "ngcoric = 'I'";
            }
            if (pConstCode.Length > 0)
            {
                filter = Convert.ToString(filter.Length > 0 ? filter + " AND " : filter, CultureInfo.InvariantCulture);
                filter = filter + "ConstCode = '" + pConstCode + "'";
            }
            if (pTypeCode.Length > 0)
            {
                filter = Convert.ToString(filter.Length > 0 ? filter + " AND " : filter, CultureInfo.InvariantCulture);
                filter = filter + "type = '" + pTypeCode + "'";
            }
            using (DataView dv = new DataView(dt, filter, "", DataViewRowState.CurrentRows))
            {
                drt = dv.ToTable();
            }
            foreach (DataRow row in drt.Rows)
            {
                // The magnitude is passed as trimmed text. The Messier and Caldwell numbers come
                // from their own columns and are "" when absent.
                NGCList nGCListItems = new NGCList(Convert.ToInt32(row[XMLTagNbr], CultureInfo.InvariantCulture), Convert.ToString(row[XMLTagType], CultureInfo.InvariantCulture), Convert.ToString(row[XMLTagConstCode], CultureInfo.InvariantCulture),
                                                   row[XMLTagMagV].ToString().Trim(), "", Convert.ToInt32(row[XMLTagRAHrs], CultureInfo.InvariantCulture), Convert.ToInt32(row[XMLTagRAMins], CultureInfo.InvariantCulture),
                                                   Convert.ToDouble(row[XMLTagRASecs], CultureInfo.InvariantCulture), Convert.ToInt32(row[XMLTagDecDegs], CultureInfo.InvariantCulture), Convert.ToString(row[XMLTagDecSign], CultureInfo.InvariantCulture),
                                                   Convert.ToInt32(row[XMLTagDecMins], CultureInfo.InvariantCulture), Convert.ToDouble(row[XMLTagDecSecs], CultureInfo.InvariantCulture), Convert.ToString(row[XMLTagSize], CultureInfo.InvariantCulture),
                                                   Convert.ToString(row[XMLTagNotes], CultureInfo.InvariantCulture), Convert.ToString(row[XMLTagNGCorIC], CultureInfo.InvariantCulture), (row[XMLTagMsrNbr].ToString() ?? ""), (row[XMLTagCaldwellNbr].ToString() ?? ""));
                NGCListItems.Add(nGCListItems);
            }
            return NGCListItems;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            throw;
        }
    }
    /// <summary>
    /// Each call returns a new DataSet of string columns read from the user's NGC finest file. Save
    /// it back through writeNGCFinestDStoXML.
    /// </summary>
    public DataSet getNGCFinestAsDataSet()
    {
        try
        {
            DataSet pDS = new DataSet();
            pDS.ReadXml(NGCFinestXMLFile);
            return pDS;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            throw;
        }
    }
    /// <summary>
    /// Writes the whole DataSet over the user's file. The chart array keeps the old data until a
    /// forced reload.
    /// </summary>
    public void writeNGCFinestDStoXML(ref DataSet pDs)
    {
        try
        {
            // WriteXml without a mode writes the data only, with no schema, so the next read
            // infers string columns again.
            pDs.WriteXml(NGCFinestXMLFile);
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            throw;
        }
    }
    /// <summary>
    /// Each call returns a new DataSet read from the observation list file. Changes reach the chart
    /// only after writeMyObjectsDStoXML followed by getAllObservationList with pForceReload true.
    /// </summary>
    public DataSet getMyObjectsAsDataSet()
    {
        try
        {
            DataSet pDS = new DataSet();
            pDS.ReadXml(MyObjectsXMLFile);
            return pDS;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            throw;
        }
    }
    public void writeMyObjectsDStoXML(ref DataSet pDs)
    {
        try
        {
            // This overwrites the whole observation list file with the DataSet's contents.
            pDs.WriteXml(MyObjectsXMLFile);
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            throw;
        }
    }
    /// <summary>
    /// Each call returns a new DataSet read from the horizon file. The caller owns it and must
    /// dispose it.
    /// </summary>
    public DataSet getChartHorizonPointsAsDataSet()
    {
        try
        {
            DataSet pDS = new DataSet();
            pDS.ReadXml(ChartHorizonPointsXMLFile);
            return pDS;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            throw;
        }
    }
    public void WriteChartHorizonPointsDStoXML(ref DataSet pDs)
    {
        try
        {
            // This overwrites the horizon file. The loaded UserHorizonPoints are not refreshed,
            // because the loaded flag is left as it is.
            pDs.WriteXml(ChartHorizonPointsXMLFile);
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            throw;
        }
    }
    /// <summary>
    /// Each call returns a new DataSet read from the meteor shower file.
    /// </summary>
    public DataSet getMeteorShowerAsDataSet()
    {
        try
        {
            DataSet pDS = new DataSet();
            pDS.ReadXml(meteorShowerXMLFile);
            return pDS;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            throw;
        }
    }
    public void writeMeteorShowerDStoXML(ref DataSet pDs)
    {
        try
        {
            // This overwrites the meteor shower file. The chart array keeps the old data until
            // getAllMeteorShowerRadiantsAsChartData is called with true, while
            // getAllMeteorShowerRadiantsAsList reads the new file at once.
            pDs.WriteXml(meteorShowerXMLFile);
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            throw;
        }
    }
    /// <summary>
    /// Combines, for one constellation, the chosen sources in a fixed order: bright stars by
    /// magnitude, then Messier, Caldwell and NGC 2021 by number.
    /// </summary>
    public List<ConstObjectList> getAllConstObjectsAsFilteredList(string pConstCode, bool pShowObjectMessier, bool pShowObjectCaldwell, bool pShowObjectNGC, bool pShowBrightStars)
    {
        try
        {
            DataTable dt = new DataTable();
            List<ConstObjectList> constObjectItems = [];
            EvroRio.NGC2021 NGC2021 = new EvroRio.NGC2021();
            if (pShowBrightStars)
            {
                string objectName;
                // Bright stars are matched on the exact constellation code and sorted by ascending
                // visual magnitude, so the lowest magnitude values come first.
                List<BrightestStarsList> brightStarsItems = getAllBrightestStarsAsFilteredList(pConstCode, "", XMLTagMagV, ASCsort);
                foreach (BrightestStarsList brightStars in brightStarsItems)
                {
                    objectName = "";
                    // A star with no name is shown by its letter alone. Otherwise the name is
                    // followed by the letter.
                    if (string.IsNullOrEmpty(brightStars.name ?? "")) objectName = brightStars.letter ?? "";
                    else objectName = brightStars.name + " " + brightStars.letter;
                    // Each item carries its source label as the first argument, here "Bright
                    // Star", with object type STAR.
                    ConstObjectList constItems = new ConstObjectList("Bright Star", (objectName ?? ""), "STAR", (brightStars.magV.ToString() ?? ""), brightStars.ra, brightStars.dec, brightStars.raStr, brightStars.decStr, (brightStars.notes ?? ""));
                    constObjectItems.Add(constItems);
                }
            }
            if (pShowObjectMessier)
            {
                // Messier objects for the constellation are listed in ascending number order.
                List<MessierList> messierItems = getAllMessierAsFilteredList("", pConstCode, "", XMLTagNbr, ASCsort);
                foreach (MessierList messiers in messierItems)
                {
                    ConstObjectList constItems = new ConstObjectList("Messier", messiers.nbr.ToString(CultureInfo.InvariantCulture), messiers.type, messiers.magV.ToString(CultureInfo.InvariantCulture), messiers.ra, messiers.dec, messiers.raStr, messiers.decStr, messiers.notes);
                    constObjectItems.Add(constItems);
                }
            }
            if (pShowObjectCaldwell)
            {
                List<CaldwellList> caldwellItems = getAllCaldwellAsFilteredList("", pConstCode, "", XMLTagNbr, ASCsort);
                foreach (CaldwellList caldwells in caldwellItems)
                {
                    ConstObjectList constItems = new ConstObjectList("Caldwell", caldwells.nbr.ToString(CultureInfo.InvariantCulture), caldwells.type, caldwells.magV.ToString(CultureInfo.InvariantCulture), caldwells.ra, caldwells.dec, caldwells.raStr, caldwells.decStr, caldwells.notes);
                    constObjectItems.Add(constItems);
                }
            }
            if (pShowObjectNGC)
            {
                // An empty NGC/IC argument keeps both NGC and IC rows.
                List<NGCList> NGCitems = getAllNGC2021AsFilteredList("", "", pConstCode, "", XMLTagNbr, ASCsort);
                foreach (NGCList NGC in NGCitems)
                {
                    // The label is "NGC" through XMLTagNGCNbr, including for IC rows.
                    ConstObjectList constItems = new ConstObjectList(XMLTagNGCNbr, NGC.nbr, NGC.type, NGC.magV, NGC.ra, NGC.dec, NGC.raStr, NGC.decStr, NGC.notes);
                    constObjectItems.Add(constItems);
                }
            }
            dt.Dispose();
            return constObjectItems;
        }
        catch (Exception ex)
        {
            // The sub-list methods report and rethrow, so a failure there is reported again here
            // before null is returned.
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
        }
        return null;
    }
    /// <summary>
    /// Parses the comet elements file by fixed character positions. pTotal counts every line, and
    /// pTotalFound counts lines that contain the search text, ignoring case.
    /// </summary>
    public List<MPCcometList> getAllCometsAsList(ref int pTotal, ref int pTotalFound, string pSearchValue = "")
    {
        try
        {
            int pNo;
            string pPack, pYear;
            string pHalfMon, pOrbit1, pOrbit2;
            string pPerih, pTime, pDist;
            string pPeri, pArgPeri, pNode;
            string pIncl, pEcc;
            string pTrans, pOpp, pTransDist;
            string pOppDist, pMotion, pName;
            List<MPCcometList> comets = [];
            // The counters are reset at the start. After an exception they hold the counts up to
            // the failing line.
            pTotal = 0;
            pTotalFound = 0;
            // File.ReadLines reads lazily, one line at a time, so the whole file is never held in
            // memory.
            foreach (var line in File.ReadLines(cometFilename))
            {
                pTotal++;
                // An empty search keeps every line. Otherwise both sides are upper-cased and the
                // search text may appear anywhere in the line, so "abc" matches a line that
                // contains "ABC".
                if (pSearchValue.Length == 0 || (pSearchValue.Length > 0 && (line.ToUpper(CultureInfo.InvariantCulture).IndexOf(pSearchValue.ToUpper(CultureInfo.InvariantCulture), StringComparison.InvariantCulture) >= 0)))
                {
                    pTotalFound++;
                    // The first 9 characters must hold an integer. Later fields are read from
                    // columns up to 169, so a matching line must be at least 169 characters long.
                    pNo = Convert.ToInt32(line.Substring(0, 9).Trim(), CultureInfo.InvariantCulture);
                    pPack = line.Substring(9, 1).Trim();
                    pYear = line.Substring(10, 4).Trim();
                    pHalfMon = line.Substring(14, 1).Trim();
                    // The one-character field is replaced by its description, and any other letter
                    // or a blank gives "Unknown".
                    switch (pHalfMon)
                    {
                        case "C":
                            pHalfMon = "Non-periodic";
                            break;
                        case "P":
                            pHalfMon = "Periodic";
                            break;
                        case "D":
                            pHalfMon = "Lost";
                            break;
                        case "X":
                            pHalfMon = "No orbit";
                            break;
                        default:
                            pHalfMon = "Unknown";
                            break;
                    }
                    pOrbit1 = line.Substring(15, 7).Trim();
                    // A line is kept only if it has a year or an orbit field. Other matched lines
                    // still count in pTotalFound.
                    if (pYear.Length > 0 | pOrbit1.Length > 0)
                    {
                        // Each field is read at a fixed offset and trimmed. Some columns between
                        // fields, such as offsets 22-23, 28, 31 and 168, are never read.
                        pOrbit2 = line.Substring(24, 4).Trim();
                        pPerih = line.Substring(29, 2).Trim();
                        pTime = line.Substring(32, 7).Trim();
                        pDist = line.Substring(40, 9).Trim();
                        pPeri = line.Substring(51, 8).Trim();
                        pArgPeri = line.Substring(61, 8).Trim();
                        pNode = line.Substring(71, 8).Trim();
                        pIncl = line.Substring(81, 8).Trim();
                        pEcc = line.Substring(91, 4).Trim();
                        pTrans = line.Substring(95, 2).Trim();
                        pOpp = line.Substring(97, 2).Trim();
                        pTransDist = line.Substring(101, 4).Trim();
                        pOppDist = line.Substring(108, 4).Trim();
                        // pMotion takes 56 characters from offset 112, and the name is everything
                        // from offset 169 to the end of the line.
                        pMotion = line.Substring(112, 56).Trim();
                        pName = line.Substring(169).Trim();
                        MPCcometList pList = new(pNo, pPack, pYear, pHalfMon, pOrbit1, pOrbit2, pPerih, pTime, pDist, pPeri, pArgPeri, pNode, pIncl, pEcc, pTrans, pOpp, pTransDist, pOppDist, pMotion, pName);
                        comets.Add(pList);
                    }
                }
            }
            return comets;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
        }
        // Reached only after a reported error. The method returns null, and pTotal and pTotalFound
        // keep their partial counts.
        return null;
    }
    /// <summary>
    /// Integer counterpart of the float sort. For example, nbr values "2", "10" and "1" sort as 1,
    /// 2, 10 instead of "1", "10", "2". Every non-empty value in the column must parse as Int32, or
    /// the import throws.
    /// </summary>
    public DataTable sortDataTableByIntCol(DataTable pDt, string pColName, string pSortDirection)
    {
        DataTable dt = new DataTable();
        try
        {
            // Clone copies the columns and constraints but no rows.
            dt = pDt.Clone();
            // The column type can only change here because the clone has no rows yet. Once rows
            // are imported, DataType is fixed.
            dt.Columns[pColName].DataType = Type.GetType("System.Int32");
            foreach (DataRow row in pDt.Rows)
            {
                // ImportRow copies each row into the retyped column, converting its text to Int32.
                dt.ImportRow(row);
            }
            DataView dv = dt.DefaultView;
            dv.Sort = pColName + " " + pSortDirection;
            // ToTable returns a new table in sorted order.
            dt = dv.ToTable();
            return dt;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            // After an error, the clone is returned instead of a sorted table, or an empty table
            // if the clone was never made.
            return dt;
        }
        finally
        {
            dt.Dispose();
        }
    }
    /// <summary>
    /// Sorts numerically rather than as text. ReadXml loads these columns as strings, and a text
    /// sort puts "10.2" before "9.1". A clone with the column retyped to Single is filled by
    /// ImportRow, which converts each value, and is then sorted.
    /// </summary>
    public DataTable sortDataTableByFloatCol(DataTable pDt, string pColName, string pSortDirection)
    {
        DataTable dt = new DataTable();
        try
        {
            // Blank cells become DBNull first, because "" cannot be converted to Single during
            // import. This changes the caller's table in place. In an ascending sort, DBNull rows
            // come before all numbers.
            foreach (DataRow row in pDt.Rows)
            {
                if (row[pColName].ToString().Trim().Length == 0) row[pColName] = DBNull.Value;
            }
            dt = pDt.Clone();
            // The column can only be retyped while the clone is empty, before any row is imported.
            dt.Columns[pColName].DataType = Type.GetType("System.Single");
            foreach (DataRow row in pDt.Rows)
            {
                // Each imported row has its text converted to Single. A cell that is not blank and
                // not numeric throws.
                dt.ImportRow(row);
            }
            DataView dv = dt.DefaultView;
            dv.Sort = pColName + " " + pSortDirection;
            dt = dv.ToTable();
            return dt;
        }
        catch (Exception ex)
        {
            AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            // On error, the caller receives the clone with whatever rows were imported so far, not
            // an exception.
            return dt;
        }
        finally
        {
            dt.Dispose();
        }
    }
    #endregion
}
