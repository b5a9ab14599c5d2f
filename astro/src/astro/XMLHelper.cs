/*
 * Moves astronomy object lists between XML files chosen by the user and the program's stored
 * lists: the user's own objects, meteor showers and the best-of-NGC list. Each import opens a file
 * with a dialog and reads it into a DataSet, which must infer exactly one table. Each row is then
 * checked field by field through the validation methods, and each row that passes goes to an add
 * method. That add method re-reads the whole stored list through a DataAccessLayer, appends one
 * row and writes the list back. Import stops at the first row that fails, so rows before it stay
 * saved. The validators report problems through AwbMsg and return false, and the shared calc
 * instance does the sexagesimal conversions used by the Dec check and the RA/Dec formatting.
 */
using AWBDALLib;
using EvroRio;
using System;
using System.Data;
using System.Windows.Forms;

namespace astro
{
    public partial class XMLHelper
    {

        /// <summary>
        /// Shared conversion helper used by the Dec check and the RA/Dec formatting methods. It is
        /// readonly, so all calls on one XMLHelper share the one instance.
        /// </summary>
        readonly Calculatiions calc = new Calculatiions();
        /// <summary>
        /// Used only by AddCurrentObjectToObsListXMLFile to reload the observation list. The add
        /// methods each create their own DataAccessLayer for reading and writing the stored lists.
        /// </summary>
        readonly DataAccessLayer dal = new DataAccessLayer();


        /// <summary>
        /// Reads in an XML file of objects and calls addMyObjectsRectoXMLFile() for each valid object
        /// to add the object to the user's own object list
        /// </summary>
        /// <returns></returns>
        public bool importMyObjects()
        {

            // Any exception in the dialog, the XML read or the row loop lands in the catch below,
            // which reports it and returns false. That includes a row missing one of the named
            // columns, because the DataRow indexer throws for an unknown column.
            try
            {

                var flag = true;
                // The dialog is disposed when the method exits. The return value of ShowDialog is
                // ignored, and a cancelled dialog is detected only by its still-empty FileName.
                using var OpenFileDialog1 = new OpenFileDialog
                {
                    Filter = "XML|*.xml",
                    Title = "Load file"
                };
                OpenFileDialog1.ShowDialog();

                // A cancelled or closed dialog leaves FileName as an empty string, so this branch
                // covers cancel as well as no selection.
                if (OpenFileDialog1.FileName.Length <= 0)
                {

                    flag = false;
                    AwbMsg.MsgOK("Data not loaded as no file was specified", "");
                    return flag;
                }

                // ReadXml infers the schema from the file itself. Repeated elements with nested
                // child elements can therefore produce more than one table, and that case is
                // refused by the count check that follows.
                using var dsit = new DataSet();
                dsit.ReadXml(OpenFileDialog1.FileName);
                // Only a single inferred table is accepted. Zero tables (an empty root) and
                // several tables (nested structure) both fall to the "no XML data" message and
                // return false.
                if (dsit.Tables.Count == 1)
                {
                    // Rows are handled one at a time, and each valid row is written to the stored
                    // list before the next row is checked. If row 5 of 10 fails, rows 1 to 4 are
                    // already saved, and the early return leaves the store partly imported.
                    foreach (DataRow dr in dsit.Tables[0].Rows)
                    {

                        // Convert.ToString turns a DBNull cell into an empty string, so a blank
                        // field reaches the validators as "" rather than null. The mandatory
                        // checks then refuse it. DecSign and the two notes fields are passed along
                        // but not checked by isObservationRecordValid.
                        if (isObservationRecordValid(
                        Convert.ToString(dr["name"], System.Globalization.CultureInfo.InvariantCulture),
                        Convert.ToString(dr["ConstCode"], System.Globalization.CultureInfo.InvariantCulture),
                        Convert.ToString(dr["type"], System.Globalization.CultureInfo.InvariantCulture),
                        Convert.ToString(dr["RAhrs"], System.Globalization.CultureInfo.InvariantCulture),
                        Convert.ToString(dr["RAmins"], System.Globalization.CultureInfo.InvariantCulture),
                        Convert.ToString(dr["RAsecs"], System.Globalization.CultureInfo.InvariantCulture),
                        Convert.ToString(dr["DecSign"], System.Globalization.CultureInfo.InvariantCulture),
                        Convert.ToString(dr["DecDegs"], System.Globalization.CultureInfo.InvariantCulture),
                        Convert.ToString(dr["DecMins"], System.Globalization.CultureInfo.InvariantCulture),
                        Convert.ToString(dr["DecSecs"], System.Globalization.CultureInfo.InvariantCulture),
                        Convert.ToString(dr["magV"], System.Globalization.CultureInfo.InvariantCulture),
                        Convert.ToString(dr["size"], System.Globalization.CultureInfo.InvariantCulture),
                        Convert.ToString(dr["dist"], System.Globalization.CultureInfo.InvariantCulture),
                        Convert.ToString(dr["ImagingNotes"], System.Globalization.CultureInfo.InvariantCulture),
                        Convert.ToString(dr["ObservationNotes"], System.Globalization.CultureInfo.InvariantCulture)))

                        {
                            // The same fifteen column values are converted again rather than
                            // reused. The order here must match the parameter order of
                            // addMyObjectsRectoXMLFile, because all parameters are strings and a
                            // swap would not be caught at compile time.
                            addMyObjectsRectoXMLFile(
                             Convert.ToString(dr["name"], System.Globalization.CultureInfo.InvariantCulture),
                             Convert.ToString(dr["ConstCode"], System.Globalization.CultureInfo.InvariantCulture),
                             Convert.ToString(dr["type"], System.Globalization.CultureInfo.InvariantCulture),
                             Convert.ToString(dr["RAhrs"], System.Globalization.CultureInfo.InvariantCulture),
                             Convert.ToString(dr["RAmins"], System.Globalization.CultureInfo.InvariantCulture),
                             Convert.ToString(dr["RAsecs"], System.Globalization.CultureInfo.InvariantCulture),
                             Convert.ToString(dr["DecSign"], System.Globalization.CultureInfo.InvariantCulture),
                             Convert.ToString(dr["DecDegs"], System.Globalization.CultureInfo.InvariantCulture),
                             Convert.ToString(dr["DecMins"], System.Globalization.CultureInfo.InvariantCulture),
                             Convert.ToString(dr["DecSecs"], System.Globalization.CultureInfo.InvariantCulture),
                             Convert.ToString(dr["magV"], System.Globalization.CultureInfo.InvariantCulture),
                             Convert.ToString(dr["size"], System.Globalization.CultureInfo.InvariantCulture),
                             Convert.ToString(dr["dist"], System.Globalization.CultureInfo.InvariantCulture),
                             Convert.ToString(dr["ImagingNotes"], System.Globalization.CultureInfo.InvariantCulture),
                             Convert.ToString(dr["ObservationNotes"], System.Globalization.CultureInfo.InvariantCulture));
                        }
                        else
                        {
                            // The per-field validator has usually shown its own specific message
                            // already. This one adds a general notice before the import stops.
                            AwbMsg.MsgOK("Data not loaded as XML data is in invalid format", "");
                            return false;
                        }
                    }
                }
                else
                {
                    AwbMsg.MsgOK("Data not loaded as there is no XML data in the file", "");
                    flag = false;
                }
                // The result is true only when a file was chosen, it had one table and every row
                // passed. A table with zero rows also returns true without writing anything.
                return flag;

            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
                return false;
            }
        }

        /// <summary>
        /// Combines the per-field checks with &amp;&amp;, so evaluation stops at the first failing
        /// check and the user sees at most one field message per row. The ref arguments refer to
        /// this method's own parameter copies, so nothing written through them reaches the caller.
        /// </summary>
        public bool isObservationRecordValid(string pName, string pConstellationCode, string pType, string pRaHrs,
                        string pRaMins, string pRASecs, string pDecSign, string pDecDegs, string pDecMins, string pDecSecs,
                        string pMag, string pSize, string pDistance, string pImagingNotes, string pObservationNotes)
        {

            return (
                isMyObjectNameGood(ref pName) &&
                isConstCodeGood(pConstellationCode) &&
                isRAGood(pRaHrs, pRaMins, pRASecs) &&
                isDecGood(pDecDegs, pDecMins, pDecSecs) &&
                isMagGood(pMag) &&
                isDistanceGood(ref pDistance) &&
                isSizeGood(pSize) &&
                isMyObjectTypeGood(ref pType)
                );
        }

        /// <summary>
        /// Appends one row to the stored user object list by loading the whole list, adding the row
        /// and saving the whole list back. A bulk import therefore does one full read and one full
        /// write per row.
        /// </summary>
        public void addMyObjectsRectoXMLFile(string pName, string pConstellationCode, string pType, string pRaHrs,
                                         string pRaMins, string pRASecs, string pDecSign, string pDecDegs, string pDecMins, string pDecSecs,
                                         string pMag, string pSize, string pDistance, string pImagingNotes, string pObservationNotes)
        {
            // A fresh DataAccessLayer is made here instead of using the dal field, so this method
            // does not depend on that field's state.
            var ods = new DataAccessLayer();

            var dsit = new DataSet();

            // read in what we already have
            dsit = ods.getMyObjectsAsDataSet();
            // No tables means the stored list is empty or absent. In that case the schema is built
            // here with the same column names the import reads, and all columns get the default
            // string type.
            if (dsit.Tables.Count == 0)
            {
                // create a new table and add it
                using (var myTable = new DataTable("row"))
                {
                    // Column names must match those used by importMyObjects and by the existing
                    // stored table. The order of dist and size differs from the import order, but
                    // rows are addressed by name, so only the names matter.
                    myTable.Columns.Add("name");
                    myTable.Columns.Add("ConstCode");
                    myTable.Columns.Add("type");
                    myTable.Columns.Add("RAhrs");
                    myTable.Columns.Add("RAmins");
                    myTable.Columns.Add("RAsecs");
                    myTable.Columns.Add("DecSign");
                    myTable.Columns.Add("DecDegs");
                    myTable.Columns.Add("DecMins");
                    myTable.Columns.Add("DecSecs");
                    myTable.Columns.Add("magV");
                    myTable.Columns.Add("dist");
                    myTable.Columns.Add("size");
                    myTable.Columns.Add("ImagingNotes");
                    myTable.Columns.Add("ObservationNotes");
                    DataRow myNewRow;
                    myNewRow = myTable.NewRow();
                    myNewRow["name"] = pName;
                    myNewRow["ConstCode"] = pConstellationCode;
                    myNewRow["type"] = pType;
                    myNewRow["RAhrs"] = pRaHrs;
                    myNewRow["RAmins"] = pRaMins;
                    myNewRow["RAsecs"] = pRASecs;
                    myNewRow["DecSign"] = pDecSign;
                    myNewRow["DecDegs"] = pDecDegs;
                    myNewRow["DecMins"] = pDecMins;
                    myNewRow["DecSecs"] = pDecSecs;
                    myNewRow["magV"] = pMag;
                    myNewRow["dist"] = pDistance;
                    myNewRow["size"] = pSize;
                    myNewRow["ImagingNotes"] = pImagingNotes;
                    myNewRow["ObservationNotes"] = pObservationNotes;

                    myTable.Rows.Add(myNewRow);

                    // The new table joins the DataSet before the save below. The using block
                    // disposes the DataTable object only after it has been added.
                    dsit.Tables.Add(myTable);

                }
                // Passed by ref, so the data access layer may replace the DataSet reference. The
                // Dispose at the end acts on whatever reference dsit then holds.
                ods.writeMyObjectsDStoXML(ref dsit);
            }
            else
            {
                // Appends to the first existing table. That table must already have every column
                // named below, or the DataRow indexer throws. This method has no catch, so the
                // exception propagates to the caller, whose own catch reports it.
                DataRow myNewRow;
                myNewRow = dsit.Tables[0].NewRow();
                myNewRow["name"] = pName;
                myNewRow["ConstCode"] = pConstellationCode;
                myNewRow["type"] = pType;
                myNewRow["RAhrs"] = pRaHrs;
                myNewRow["RAmins"] = pRaMins;
                myNewRow["RAsecs"] = pRASecs;
                myNewRow["DecSign"] = pDecSign;
                myNewRow["DecDegs"] = pDecDegs;
                myNewRow["DecMins"] = pDecMins;
                myNewRow["DecSecs"] = pDecSecs;
                myNewRow["magV"] = pMag;
                myNewRow["dist"] = pDistance;
                myNewRow["size"] = pSize;
                myNewRow["ImagingNotes"] = pImagingNotes;
                myNewRow["ObservationNotes"] = pObservationNotes;

                dsit.Tables[0].Rows.Add(myNewRow);

                ods.writeMyObjectsDStoXML(ref dsit);
            }
            // Releases the DataSet on both branches, but only after the write. If the write or a
            // column assignment throws, this line is skipped.
            dsit.Dispose();
        }

        /// <summary>
        /// Adds the current chart object to the user's object list XML file
        /// and then refreshes the chart's observation list.
        /// </summary>
        /// <returns></returns>
        public void AddCurrentObjectToObsListXMLFile()
        {
            // Builds a display name and sexagesimal RA/Dec from currentDSOobject, then stores it
            // through addMyObjectsRectoXMLFile. The observation-list validators are not run on
            // this path, so the values go in as currentDSOobject holds them.
            try
            {
                // Objects of the MeetorShower catalogue type are skipped entirely, with no message
                // and no write. The MeteorShowerRadiant type further down is a different value and
                // is stored.
                if (currentDSOobject.chartCatalogueType != AWBDALLib.ChartObjectsDataSets.CatalogueType.MeetorShower)
                {

                    var RAhrs = 0;
                    var RAMins = 0;
                    double RAsecs = 0;
                    var DecDegs = 0;
                    var DecMins = 0;
                    double DecSecs = 0;
                    string DecSign;


                    // get object string prepended with some context
                    string currentObjectString = "";
                    // Chooses a short prefix for the stored name, e.g. Messier number 31 with
                    // common name Andromeda Galaxy becomes "M 31 Andromeda Galaxy". NGC1 and NGC2
                    // share "NGC ", and Variable and VariableStar share "Var Star ".
                    switch (currentDSOobject.chartCatalogueType)
                    {
                        case AWBDALLib.ChartObjectsDataSets.CatalogueType.Caldwell:
                            currentObjectString = "C ";
                            break;
                        case AWBDALLib.ChartObjectsDataSets.CatalogueType.Messier:
                            currentObjectString = "M ";
                            break;
                        case AWBDALLib.ChartObjectsDataSets.CatalogueType.NGC1:
                            currentObjectString = "NGC ";
                            break;
                        case AWBDALLib.ChartObjectsDataSets.CatalogueType.NGC2:
                            currentObjectString = "NGC ";
                            break;
                        case AWBDALLib.ChartObjectsDataSets.CatalogueType.Planet:
                            currentObjectString = "Planet ";
                            break;
                        case AWBDALLib.ChartObjectsDataSets.CatalogueType.Star:
                            currentObjectString = "Star ";
                            break;
                        case AWBDALLib.ChartObjectsDataSets.CatalogueType.DoubleStar:
                            currentObjectString = "Dbl Star ";
                            break;
                        case AWBDALLib.ChartObjectsDataSets.CatalogueType.VariableStar:
                            currentObjectString = "Var Star ";
                            break;
                        case AWBDALLib.ChartObjectsDataSets.CatalogueType.Variable:
                            currentObjectString = "Var Star ";
                            break;
                        case AWBDALLib.ChartObjectsDataSets.CatalogueType.G2VStar:
                            currentObjectString = "G2V star ";
                            break;
                        case AWBDALLib.ChartObjectsDataSets.CatalogueType.Comet:
                            currentObjectString = "Comet ";
                            break;
                        case AWBDALLib.ChartObjectsDataSets.CatalogueType.Quasar:
                            currentObjectString = "Quasar ";
                            break;
                        case AWBDALLib.ChartObjectsDataSets.CatalogueType.MeteorShowerRadiant:
                            currentObjectString = "Meteor shower ";
                            break;
                        default:
                            // After this message the method carries on with an empty prefix, so an
                            // object of an unlisted type is still saved under its bare number and
                            // name.
                            AwbMsg.MsgFatal("Invalid chartCatalogueType of " + ((int)currentDSOobject.chartCatalogueType).ToString(System.Globalization.CultureInfo.InvariantCulture) + "passed to AddCurrentObjectToList()", "AddOCurrentbjectToList");
                            break;
                    }
                    currentObjectString += currentDSOobject.nbr;
                    // A space and the common name are appended only when one exists, so an object
                    // without one is stored as just prefix and number, e.g. "NGC 7000".
                    if (currentDSOobject.commonName.Length > 0)
                    {
                        currentObjectString += " " + currentDSOobject.commonName;
                    }
                    var sinternalSec = 0.0;
                    var decInternalSec = 0.0;

                    // The fractional seconds come back through sinternalSec and decInternalSec,
                    // and are truncated to whole seconds below.
                    calc.DecimalToHMS(currentDSOobject.raDouble, ref RAhrs, ref RAMins, ref sinternalSec);
                    calc.DecimalToHMS(currentDSOobject.decDouble, ref DecDegs, ref DecMins, ref decInternalSec);
                    // Math.Floor drops the fraction, e.g. 12.7 seconds is stored as 12. For a
                    // negative value Floor moves away from zero, so only the non-negative seconds
                    // expected here give plain truncation.
                    RAsecs = (int)Math.Floor(sinternalSec);
                    DecSecs = (int)Math.Floor(decInternalSec);
                    // Degrees are stored unsigned, and the sign goes into the separate DecSign
                    // field taken from decDouble. This keeps a declination between -1 and 0
                    // degrees negative, because its whole-degree part is 0 and carries no sign.
                    DecDegs = Math.Abs(DecDegs);
                    if (currentDSOobject.decDouble < 0)
                    {
                        DecSign = "-";
                    }
                    else
                    {
                        DecSign = "+";
                    }


                    // Distance and imaging notes are stored empty, and the object's full
                    // description goes into the observation notes field.
                    addMyObjectsRectoXMLFile(
                                currentObjectString,
                                currentDSOobject.constCode,
                                currentDSOobject.chartObjectType,
                                RAhrs.ToString(System.Globalization.CultureInfo.InvariantCulture),
                                RAMins.ToString(System.Globalization.CultureInfo.InvariantCulture),
                                Convert.ToString(RAsecs, System.Globalization.CultureInfo.InvariantCulture),
                                DecSign,
                                Convert.ToString(DecDegs, System.Globalization.CultureInfo.InvariantCulture),
                                Convert.ToString(DecMins, System.Globalization.CultureInfo.InvariantCulture),
                                Convert.ToString(DecSecs, System.Globalization.CultureInfo.InvariantCulture),
                                currentDSOobject.mag,
                                currentDSOobject.size,
                                "",
                                "",
                                currentDSOobject.fullDescription);

                    dal.getAllObservationList(true);  // this refreshes the charts list

                }
            }

            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Writes the given DataSet to a user-chosen XML file. It returns the chosen path on
        /// success, and an empty string when there are no tables, the dialog is cancelled or an
        /// exception occurs, so callers can test for "".
        /// </summary>
        public string exportRefDataListToXML(DataSet pObjectsDS)
        {
            try
            {

                string errFileName = "";

                // A DataSet with no tables is refused before any dialog is shown. A DataSet with
                // tables but no rows is still written.
                if (pObjectsDS.Tables.Count == 0)
                {
                    AwbMsg.MsgOK("There is no data to export", "");
                    return errFileName;
                }

                using var saveFileDialog1 = new SaveFileDialog
                {
                    Filter = "XML|*.xml",
                    Title = "Save file"
                };
                // As in the imports, cancellation is detected from the empty FileName rather than
                // from the ShowDialog result.
                saveFileDialog1.ShowDialog();

                if (saveFileDialog1.FileName.Length > 0)
                {
                    errFileName = saveFileDialog1.FileName;
                    // WriteXml writes the data without an inline schema, and an existing file of
                    // that name is overwritten.
                    pObjectsDS.WriteXml(saveFileDialog1.FileName);
                    AwbMsg.MsgOK("Data saved to file " + saveFileDialog1.FileName, "");
                }
                else
                {
                    AwbMsg.MsgOK("Data not saved as no file was specified", "No file specified");
                }
                return errFileName;

            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
                return "";
            }

        }


        /// <summary>
        /// Reads in an XML file of meteor showers and adds each valid one to the meteor shower data.
        /// NB there is no check whether a shower is already in the data.
        /// </summary>
        /// <returns></returns>
        public bool importMeteorShowers()
        {

            // Same structure as importMyObjects, but the dialog is disposed through an explicit
            // using block, and the no-file case is handled inside it rather than by an early
            // return.
            try
            {
                bool flag = true;
                var OpenFileDialog1 = new OpenFileDialog
                {
                    Filter = "XML|*.xml",
                    Title = "Load file"
                };

                // All paths, including the early return on an invalid row, leave this block and so
                // dispose the dialog.
                using (OpenFileDialog1)
                {

                    OpenFileDialog1.ShowDialog();

                    if (OpenFileDialog1.FileName.Length > 0)
                    {
                        using var dsit = new DataSet();
                        dsit.ReadXml(OpenFileDialog1.FileName);
                        // Requires exactly one inferred table, for the same reason as
                        // importMyObjects.
                        if (dsit.Tables.Count == 1)
                        {
                            // Rows are written one by one, so a failing row ends the import with
                            // the earlier rows already saved. Duplicate showers are not detected.
                            foreach (DataRow dr in dsit.Tables[0].Rows)
                            {
                                // Missing optional cells become "" through Convert.ToString. The
                                // notes field is passed to the validator but not checked.
                                if (isMeteorRecordValid(
                                            Convert.ToString(dr["name"], System.Globalization.CultureInfo.InvariantCulture),
                                            Convert.ToString(dr["dateOfMax"], System.Globalization.CultureInfo.InvariantCulture),
                                            Convert.ToString(dr["ZHR"], System.Globalization.CultureInfo.InvariantCulture),
                                            Convert.ToString(dr["radiantConstellation"], System.Globalization.CultureInfo.InvariantCulture),
                                            Convert.ToString(dr["radiantRAHrs"], System.Globalization.CultureInfo.InvariantCulture),
                                            Convert.ToString(dr["radiantRAMins"], System.Globalization.CultureInfo.InvariantCulture),
                                            Convert.ToString(dr["radiantDecSign"], System.Globalization.CultureInfo.InvariantCulture),
                                            Convert.ToString(dr["radiantDecDegs"], System.Globalization.CultureInfo.InvariantCulture),
                                            Convert.ToString(dr["notes"], System.Globalization.CultureInfo.InvariantCulture))
                                    )
                                {
                                    addMeteorRectoXMLFile(
                                                    Convert.ToString(dr["name"], System.Globalization.CultureInfo.InvariantCulture),
                                                    Convert.ToString(dr["dateOfMax"], System.Globalization.CultureInfo.InvariantCulture),
                                                    Convert.ToString(dr["ZHR"], System.Globalization.CultureInfo.InvariantCulture),
                                                    Convert.ToString(dr["radiantConstellation"], System.Globalization.CultureInfo.InvariantCulture),
                                                    Convert.ToString(dr["radiantRAHrs"], System.Globalization.CultureInfo.InvariantCulture),
                                                    Convert.ToString(dr["radiantRAMins"], System.Globalization.CultureInfo.InvariantCulture),
                                                    Convert.ToString(dr["radiantDecSign"], System.Globalization.CultureInfo.InvariantCulture),
                                                    Convert.ToString(dr["radiantDecDegs"], System.Globalization.CultureInfo.InvariantCulture),
                                                    Convert.ToString(dr["notes"], System.Globalization.CultureInfo.InvariantCulture)
                                                    );
                                }
                                else
                                {
                                    AwbMsg.MsgOK("Data not loaded as XML data is in invalid format", "");
                                    return false;
                                }
                            }


                        }
                        else
                        {
                            AwbMsg.MsgOK("Data not loaded as there is no XML data in the file", "");
                            flag = false;
                        }
                    }
                    else
                    {
                        flag = false;
                        AwbMsg.MsgOK("Data not loaded as no file was specified", "");
                    }
                }
                return flag;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
                return false;
            }
        }

        /// <summary>
        /// Appends one meteor shower row to the stored shower list by reading the whole list,
        /// adding the row and writing it back. It follows the same empty-store pattern as
        /// addMyObjectsRectoXMLFile.
        /// </summary>
        public void addMeteorRectoXMLFile(string pName, string pDateOfMax, string pZHR, string pRadiantConstellation,
                           string pRadiantRAHrs, string pRadiantRAMins,
                           string pRadiantDecSign, string pRadiantDecDegs, string pNotes)

        {

            // Unlike addMyObjectsRectoXMLFile, this method catches its own exceptions. A failure
            // here is reported, but importMeteorShowers carries on with the next row and can still
            // return true.
            try
            {
                var ods = new DataAccessLayer();

                var dsit = new DataSet();

                // read in what we already have
                dsit = ods.getMeteorShowerAsDataSet();
                // With no stored tables, a "shower" table is created with all-string columns,
                // whose names must match those read by importMeteorShowers.
                if (dsit.Tables.Count == 0)
                {
                    // create a new table and add it
                    using (var myTable = new DataTable("shower"))
                    {
                        myTable.Columns.Add("name");
                        myTable.Columns.Add("dateOfMax");
                        myTable.Columns.Add("ZHR");
                        myTable.Columns.Add("radiantConstellation");
                        myTable.Columns.Add("radiantRAHrs");
                        myTable.Columns.Add("radiantRAMins");
                        myTable.Columns.Add("radiantDecSign");
                        myTable.Columns.Add("radiantDecDegs");
                        myTable.Columns.Add("notes");
                        DataRow myNewRow;
                        myNewRow = myTable.NewRow();
                        myNewRow["name"] = pName;
                        myNewRow["dateOfMax"] = pDateOfMax;
                        myNewRow["ZHR"] = pZHR;
                        myNewRow["radiantConstellation"] = pRadiantConstellation;
                        myNewRow["radiantRAHrs"] = pRadiantRAHrs;
                        myNewRow["radiantRAMins"] = pRadiantRAMins;
                        myNewRow["radiantDecSign"] = pRadiantDecSign;
                        myNewRow["radiantDecDegs"] = pRadiantDecDegs;
                        myNewRow["notes"] = pNotes;

                        myTable.Rows.Add(myNewRow);

                        dsit.Tables.Add(myTable);
                    }
                    ods.writeMeteorShowerDStoXML(ref dsit);
                }
                else
                {
                    // Appends to the first stored table, which must already contain every column
                    // named here.
                    DataRow myNewRow;
                    myNewRow = dsit.Tables[0].NewRow();
                    myNewRow["name"] = pName;
                    myNewRow["dateOfMax"] = pDateOfMax;
                    myNewRow["ZHR"] = pZHR;
                    myNewRow["radiantConstellation"] = pRadiantConstellation;
                    myNewRow["radiantRAHrs"] = pRadiantRAHrs;
                    myNewRow["radiantRAMins"] = pRadiantRAMins;
                    myNewRow["radiantDecSign"] = pRadiantDecSign;
                    myNewRow["radiantDecDegs"] = pRadiantDecDegs;
                    myNewRow["notes"] = pNotes;
                    dsit.Tables[0].Rows.Add(myNewRow);

                    ods.writeMeteorShowerDStoXML(ref dsit);
                }
                dsit.Dispose();


            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Checks one imported shower row. It returns true only when the mandatory fields are
        /// non-empty, the sign is "+" or "-", the date and numbers parse, and the constellation
        /// code is known. Unlike the object validators, it shows no per-field messages.
        /// </summary>
        private bool isMeteorRecordValid(string pName, string pDateOfMax, string pZHR, string pRadiantConstellation,
                        string pRadiantRAHrs, string pRadiantRAMins,
                        string pRadiantDecSign, string pRadiantDecDegs, string pNotes)
        {
            try
            {
                bool retVal = true;

                // The single | evaluates every length test. Because the importer converts cells
                // with Convert.ToString, none of these strings is null. The date and notes are not
                // in this test; the date is checked by parsing below.
                if (pName.Length == 0 | pZHR.Length == 0 | pRadiantConstellation.Length == 0 | pRadiantRAHrs.Length == 0
                   | pRadiantRAMins.Length == 0 | pRadiantDecSign.Length == 0 | pRadiantDecDegs.Length == 0)
                {
                    return false;
                }
                // The sign must be exactly "+" or "-", with no surrounding spaces.
                if (pRadiantDecSign != "+" & pRadiantDecSign != "-")
                {
                    return false;
                }
                // Any exception from the date parse, not only FormatException, counts as invalid
                // here.
                try
                {
                    // check dates a valid we add 2021 to string to get it to parse reliably
                    Convert.ToDateTime(pDateOfMax + "-2021", System.Globalization.CultureInfo.InvariantCulture);

                }
                catch (Exception)
                {
                    return false;
                }
                // Only FormatException is caught here. A number too large for int throws
                // OverflowException, which goes to the outer catch, is reported as fatal and
                // returns false.
                try
                {
                    // check ZHR is valid integer number
                    int.Parse(pZHR, System.Globalization.CultureInfo.InvariantCulture);
                    int.Parse(pRadiantRAHrs, System.Globalization.CultureInfo.InvariantCulture);
                    int.Parse(pRadiantRAMins, System.Globalization.CultureInfo.InvariantCulture);
                    int.Parse(pRadiantDecDegs, System.Globalization.CultureInfo.InvariantCulture);

                }
                catch (FormatException)
                {
                    return false;
                }

                // check constellation code is valid
                string constName = "";
                // The constellation name returned through constName is not used; only the validity
                // result matters.
                bool res = validateCodes.validateConstCode(pRadiantConstellation, ref constName);
                if (!res)
                {
                    return false;
                }


                return retVal;

            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
                return false;
            }
        }

        #region "Best of NGC "

        //**** Best of NGC ****
        /// <summary>
        /// Add an independant NGC object to the XML file for the finest NGC objrct list
        /// The file must be the latest schema format and we already have the schema from
        /// reading the best of NGC objeccts - a table is added if irs empty
        /// </summary>
        public void addNGCBestRectoXMLFile(string pmngcoric, int pID, string pmconstCode, string pmName, string pmtype,
            int pmraHrs, int pmraMins, double pmraSecs,
            string pmdecSign, int pmdecDegs, int pmdecMins, double pmdecSecs,
            string pmsize, string pmmagnitude, string pmCaldwellNbr, string pmMessierNbr, string pmNotes)
        {
            // Appends one object to the stored best-of-NGC list by reading it, adding a row and
            // writing it back. Unlike the other two add methods, it takes numeric RA/Dec parts as
            // int and double.
            try
            { // adds an object to the XML file that holds the NGC best objeccts
                var ods = new DataAccessLayer();


                var dsitNGC = new DataSet();

                // read in what we already have

                dsitNGC = ods.getNGCFinestAsDataSet();

                // With no stored table, an "ngcfinest_table" table is built. Its columns have the
                // default string type, so the int and double arguments are converted by the column
                // when assigned.
                if (dsitNGC.Tables.Count == 0)
                {
                    // create a new table and add it
                    using (var myTable = new DataTable("ngcfinest_table"))
                    {
                        // These names must match those read by importNGCBest and those in the
                        // stored file, since an existing table is filled by the same names below.
                        myTable.Columns.Add("ngcoric");
                        myTable.Columns.Add("nbr");
                        myTable.Columns.Add("ConstCode");
                        myTable.Columns.Add("name");
                        myTable.Columns.Add("type");
                        myTable.Columns.Add("RAhrs");
                        myTable.Columns.Add("RAmins");
                        myTable.Columns.Add("RAsecs");
                        myTable.Columns.Add("DecSign");
                        myTable.Columns.Add("DecDegs");
                        myTable.Columns.Add("DecMins");
                        myTable.Columns.Add("DecSecs");
                        myTable.Columns.Add("magV");
                        myTable.Columns.Add("size");
                        myTable.Columns.Add("CaldwellNbr");
                        myTable.Columns.Add("MsrNbr");
                        myTable.Columns.Add("notes");

                        DataRow? myNewRow;
                        myNewRow = myTable.NewRow();
                        myNewRow["ngcoric"] = pmngcoric;
                        myNewRow["nbr"] = pID;
                        myNewRow["ConstCode"] = pmconstCode;
                        myNewRow["name"] = pmName;
                        myNewRow["type"] = pmtype;
                        myNewRow["RAhrs"] = pmraHrs;
                        myNewRow["RAmins"] = pmraMins;
                        myNewRow["RAsecs"] = pmraSecs;
                        myNewRow["DecSign"] = pmdecSign;
                        myNewRow["DecDegs"] = pmdecDegs;
                        myNewRow["DecMins"] = pmdecMins;
                        myNewRow["DecSecs"] = pmdecSecs;
                        myNewRow["magV"] = pmmagnitude;
                        myNewRow["size"] = pmsize;
                        myNewRow["CaldwellNbr"] = pmCaldwellNbr;
                        myNewRow["MsrNbr"] = pmMessierNbr;
                        myNewRow["notes"] = pmNotes;
                        myTable.Rows.Add(myNewRow);

                        dsitNGC.Tables.Add(myTable);

                    }
                    ods.writeNGCFinestDStoXML(ref dsitNGC);
                }
                else
                {
                    // The existing first table must hold all seventeen columns. If its columns are
                    // typed, each value must convert to that column's type, or the assignment
                    // throws and the catch below reports it.
                    DataRow myNewRow;
                    myNewRow = dsitNGC.Tables[0].NewRow();

                    myNewRow["ngcoric"] = pmngcoric;
                    myNewRow["nbr"] = pID;
                    myNewRow["ConstCode"] = pmconstCode;
                    myNewRow["name"] = pmName;
                    myNewRow["type"] = pmtype;
                    myNewRow["RAhrs"] = pmraHrs;
                    myNewRow["RAmins"] = pmraMins;
                    myNewRow["RAsecs"] = pmraSecs;
                    myNewRow["DecSign"] = pmdecSign;
                    myNewRow["DecDegs"] = pmdecDegs;
                    myNewRow["DecMins"] = pmdecMins;
                    myNewRow["DecSecs"] = pmdecSecs;
                    myNewRow["magV"] = pmmagnitude;
                    myNewRow["size"] = pmsize;
                    myNewRow["CaldwellNbr"] = pmCaldwellNbr;
                    myNewRow["MsrNbr"] = pmMessierNbr;
                    myNewRow["notes"] = pmNotes;

                    dsitNGC.Tables[0].Rows.Add(myNewRow);

                    ods.writeNGCFinestDStoXML(ref dsitNGC);
                }
                dsitNGC.Dispose();


            }

            catch (Exception ex)
            {
                // Errors are reported here and not passed on, so importNGCBest continues with
                // later rows after a failed write.
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// Reads in an XML file of objects and calls addNGCBestRectoXMLFile() for each valid object
        /// to add the object to the NGC best list
        /// </summary>
        /// <returns></returns>
        public bool importNGCBest()
        {

            // Reads a best-of-NGC XML file, checks each row with isNGCBestRecordValid and adds
            // passing rows. The duplicate check reloads the stored list for every row.
            try
            {

                var flag = true;
                var OpenFileDialog1 = new OpenFileDialog
                {
                    Filter = "XML|*.xml",
                    Title = "Load file"
                };

                using (OpenFileDialog1)
                {

                    OpenFileDialog1.ShowDialog();

                    if (OpenFileDialog1.FileName.Length > 0)
                    {

                        using var dsit = new DataSet();
                        dsit.ReadXml(OpenFileDialog1.FileName);
                        // Exactly one inferred table is required, as in the other imports.
                        if (dsit.Tables.Count == 1)
                        {
                            foreach (DataRow dr in dsit.Tables[0].Rows)
                            {
                                // All values go to the validator as strings. The numeric fields
                                // are converted only after they have passed, so the conversions in
                                // the add call below work on already-parsed text.
                                if (isNGCBestRecordValid(
                               Convert.ToString(dr["ngcoric"], System.Globalization.CultureInfo.InvariantCulture),
                               Convert.ToString(dr["nbr"], System.Globalization.CultureInfo.InvariantCulture),
                               Convert.ToString(dr["ConstCode"], System.Globalization.CultureInfo.InvariantCulture),
                               Convert.ToString(dr["name"], System.Globalization.CultureInfo.InvariantCulture),
                               Convert.ToString(dr["type"], System.Globalization.CultureInfo.InvariantCulture),
                               Convert.ToString(dr["RAhrs"], System.Globalization.CultureInfo.InvariantCulture),
                               Convert.ToString(dr["RAmins"], System.Globalization.CultureInfo.InvariantCulture),
                               Convert.ToString(dr["RAsecs"], System.Globalization.CultureInfo.InvariantCulture),
                               Convert.ToString(dr["DecSign"], System.Globalization.CultureInfo.InvariantCulture),
                               Convert.ToString(dr["DecDegs"], System.Globalization.CultureInfo.InvariantCulture),
                               Convert.ToString(dr["DecMins"], System.Globalization.CultureInfo.InvariantCulture),
                               Convert.ToString(dr["DecSecs"], System.Globalization.CultureInfo.InvariantCulture),
                               Convert.ToString(dr["magV"], System.Globalization.CultureInfo.InvariantCulture),
                               Convert.ToString(dr["size"], System.Globalization.CultureInfo.InvariantCulture),
                               Convert.ToString(dr["CaldwellNbr"], System.Globalization.CultureInfo.InvariantCulture),
                               Convert.ToString(dr["MsrNbr"], System.Globalization.CultureInfo.InvariantCulture),
                               Convert.ToString(dr["notes"], System.Globalization.CultureInfo.InvariantCulture)))
                                {
                                    // nbr, the RA/Dec whole parts and the seconds are converted
                                    // here. The validators accepted them with int.Parse and
                                    // double.Parse under the same invariant culture, so these
                                    // conversions succeed for rows that passed.
                                    addNGCBestRectoXMLFile(
                                       Convert.ToString(dr["ngcoric"], System.Globalization.CultureInfo.InvariantCulture),
                                       Convert.ToInt32(dr["nbr"], System.Globalization.CultureInfo.InvariantCulture),
                                       Convert.ToString(dr["ConstCode"], System.Globalization.CultureInfo.InvariantCulture),
                                       Convert.ToString(dr["name"], System.Globalization.CultureInfo.InvariantCulture),
                                       Convert.ToString(dr["type"], System.Globalization.CultureInfo.InvariantCulture),
                                       Convert.ToInt32(dr["RAhrs"], System.Globalization.CultureInfo.InvariantCulture),
                                       Convert.ToInt32(dr["RAmins"], System.Globalization.CultureInfo.InvariantCulture),
                                       Convert.ToDouble(dr["RAsecs"], System.Globalization.CultureInfo.InvariantCulture),
                                       Convert.ToString(dr["DecSign"], System.Globalization.CultureInfo.InvariantCulture),
                                       Convert.ToInt32(dr["DecDegs"], System.Globalization.CultureInfo.InvariantCulture),
                               Convert.ToInt32(dr["DecMins"], System.Globalization.CultureInfo.InvariantCulture),
                                       Convert.ToDouble(dr["DecSecs"], System.Globalization.CultureInfo.InvariantCulture),
                                       Convert.ToString(dr["size"], System.Globalization.CultureInfo.InvariantCulture),
                                       Convert.ToString(dr["magV"], System.Globalization.CultureInfo.InvariantCulture),
                                       Convert.ToString(dr["CaldwellNbr"], System.Globalization.CultureInfo.InvariantCulture),
                                       Convert.ToString(dr["MsrNbr"], System.Globalization.CultureInfo.InvariantCulture),
                                       Convert.ToString(dr["notes"], System.Globalization.CultureInfo.InvariantCulture));
                                }
                                else
                                {
                                    // Stops at the first failing row. Rows already added stay in
                                    // the stored list.
                                    AwbMsg.MsgOK("Data not loaded as XML data is in invalid format", "Invalid XML");
                                    return false;
                                }
                            }
                        }
                        else
                        {
                            AwbMsg.MsgOK("Data not loaded as there is no XML data in the file", "");
                            flag = false;
                        }
                    }
                    else
                    {
                        flag = false;
                        AwbMsg.MsgOK("Data not loaded as no file was specified", "");
                    }
                }

                return flag;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
                return false;
            }
        }

        /// <summary>
        /// check the XML record is good before importing
        /// </summary>
        /// <returns></returns>
        private bool isNGCBestRecordValid(string pngcoric, string pid, string pconst_code, string? pName, string? ptype,
                        string pra_hrs, string pra_mins, string pra_secs, string? pdecSign,
                        string pdec_degs, string pdec_mins, string pdec_secs, string pmagnitude, string psize,
                        string pCaldwellNbr, string pMsrNbr, string premarks)
        {
            try
            {
                // The single & runs every check even after one fails, so one bad row can raise
                // several messages in turn. checkNGCObjectNotPreset also runs when pngcoric is not
                // "N" or "I", and then shows its own message.
                if (isNGCorICGood(pngcoric) & isNGCNbrGood(pid) & checkNGCObjectNotPreset(pngcoric, pid)
                    & isNGCNameGood(pName) & isConstCodeGood(pconst_code) & isDSOTypeGood(ptype) & isRAGood(pra_hrs, pra_mins, pra_secs)
                    & isDecGood(pdec_degs, pdec_mins, pdec_secs) & isMagGood(pmagnitude) & isSizeGood(psize) & isMsrNbrGood(pMsrNbr)
                    & IsCaldwellNbrGood(pCaldwellNbr))
                {

                    // The sign, name and remarks fields are not constrained: isNGCNameGood always
                    // returns true, and pdecSign and premarks are not passed to any check.
                    return true;
                }
                return false;
            }
            catch (Exception ex)
            {

                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
                return false;
            }
        }

        #endregion

        #region "Validation methods"
        /// <summary>
        /// Checks a name has been given; if not displays an OK message
        /// </summary>
        /// <returns></returns>
        private bool isMyObjectNameGood(ref string pValue)
        {
            try
            {
                // Only emptiness is tested; a name of spaces passes.
                if (pValue.Length == 0)
                {
                    AwbMsg.MsgOK("Name is mandatory", "");
                    return false;
                }
                return true;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
            return false;
        }

        /// <summary>
        /// Validates the object is either N or I
        /// </summary>
        /// <param name="pngcoric"></param>
        /// <returns></returns>
        public bool isNGCorICGood(string pngcoric)
        {
            try
            {
                // Only the exact single letters "N" and "I" pass. Lower case or the longer forms
                // "NGC" and "IC" are refused here.
                if (pngcoric == "N" | pngcoric == "I")
                {
                    return true;
                }
                return false;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
            return false;
        }
        public bool isNGCNameGood(string pName)
        {
            try
            {
                // Always returns true, so every name, including an empty one, is accepted.
                return true;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
            return false;
        }

        public bool isNGCNbrGood(string pNGCnbr)
        {
            try
            {
                // Empty is refused first, so the parse below never sees "".
                if (pNGCnbr.Length == 0)
                {
                    AwbMsg.MsgOK("NGC number is mandatory", "");
                    return false;
                }
                try
                {
                    // A value too large for int throws OverflowException, which is not caught
                    // here. The outer catch reports it and the method returns false.
                    int.Parse(pNGCnbr, System.Globalization.CultureInfo.InvariantCulture);
                }
                catch (FormatException)
                {
                    AwbMsg.MsgOK("NGC number must be a valid number", "");
                    return false;
                }

                // Bounds are inclusive, so both 0 and 99999 pass. A negative number that parses is
                // refused here.
                if (!valNbrRange(0, 99999, Convert.ToInt32(pNGCnbr, System.Globalization.CultureInfo.InvariantCulture)))
                {
                    AwbMsg.MsgOK("NGC number must be between 0 and 99999", "");
                    return false;
                }
                return true;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
            return false;

        }
        public bool isMagGood(string pMag)
        {
            try
            {
                // Magnitude is optional: an empty string passes without parsing.
                if (pMag.Length == 0)
                {
                    return true;
                }
                try
                {
                    double.Parse(pMag, System.Globalization.CultureInfo.InvariantCulture);
                }
                catch (FormatException)
                {
                    AwbMsg.MsgOK("Magnitude number must be a valid number", "");
                    return false;
                }

                // Inclusive range, e.g. "-1" and "30" pass but "-1.5" and "30.1" are refused. The
                // value is parsed again here because the earlier parse result was discarded.
                if (!valNbrRange(-1, 30, Convert.ToDouble(pMag, System.Globalization.CultureInfo.InvariantCulture)))
                {
                    AwbMsg.MsgOK("Magnitude must be between -1 and 30", "");
                    return false;
                }
                return true;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
            return false;

        }
        /// <summary>
        /// Returns true when no stored best-of-NGC object has the same catalogue letter and number.
        /// It returns false for a duplicate, for an unknown prefix or on error. Both short ("N",
        /// "I") and long ("NGC", "IC") prefixes are accepted and reduced to the single letter
        /// stored in the list.
        /// </summary>
        public bool checkNGCObjectNotPreset(string pNGCorIc, string pNbr)
        {
            try
            {

                // first get what we already have
                var dao = new DataAccessLayer();

                string currNGCorIC;

                switch (pNGCorIc)
                {
                    case "NGC":
                        currNGCorIC = "N";
                        break;
                    case "IC":
                        currNGCorIC = "I";
                        break;
                    case "I":
                        currNGCorIC = "I";
                        break;
                    case "N":
                        currNGCorIC = "N";
                        break;
                    default:
                        // Unknown prefixes are refused with their own message, so a bad prefix
                        // never reaches the list lookup.
                        AwbMsg.MsgOK("Invalid parameter sent to checkNGCObjectNotPreset(): " + pNGCorIc, "");
                        return false;
                }
                // get the NGC best objects and look thriough both catalogucs
                dao.getAllNGCFinestAsChartData(false);
                // The loop runs from 1 to Total inclusive, so entries are expected at positions
                // 1..Total and position 0 is not checked.
                for (int i = 1; i <= ChartObjectsDataSets.NGCFinest.Total; i++)
                {
                    // Both the number text and the letter must match. E.g. pNbr "224" with prefix
                    // "NGC" matches a stored entry with id "224" and ngcoric "N".
                    if (ChartObjectsDataSets.NGCFinest.pos[i].id == pNbr & ChartObjectsDataSets.NGCFinest.pos[i].ngcoric == currNGCorIC)
                    {
                        // The message shows the long form and the number with no space, e.g.
                        // "NGC224".
                        AwbMsg.MsgOK("An object with name " + (currNGCorIC == "N" ? "NGC" : "IC") + pNbr
                            + " already exixts in the NGC best list.", "");
                        return false;
                    }
                }
                return true;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);

            }
            return false;

        }


        /// <summary>
        /// Checks a constellation code against validateCodes. With the default pMandatory of true,
        /// empty is refused; with false, empty is accepted. A non-empty code must pass
        /// validateConstCode in either case.
        /// </summary>
        public bool isConstCodeGood(string pConstCode, bool pMandatory = true)
        {
            try
            {
                var Result = false;
                if (pConstCode.Length == 0 & pMandatory)
                {
                    AwbMsg.MsgOK("Constellation code is mandatory", "");
                    return false;
                }
                if (pConstCode.Length == 0 & !pMandatory)
                {
                    return true;
                }

                if (pConstCode.Length > 0)
                {
                    // check the entered code
                    string constName = "";
                    Result = validateCodes.validateConstCode(pConstCode, ref constName);
                    if (!Result)
                    {
                        AwbMsg.MsgOK("Constellation code is invalid", "");
                        return false;
                    }
                }
                // Result is set only in the non-empty branch, and both empty cases have already
                // returned, so the value here is the result of validateConstCode.
                return Result;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
            return false;

        }
        public bool isDSOTypeGood(string pDSOType)
        {
            try
            {
                if (pDSOType.Length == 0)
                {
                    AwbMsg.MsgOK("DSO object type is mandatory", "");
                    return false;
                }
                // Uses the observationList set of types, the same one isMyObjectTypeGood checks,
                // so both imports accept the same type codes.
                bool flag = validateCodes.validateDSOType(pDSOType, validateCodes.DSOtype.observationList);

                if (!flag)
                {
                    AwbMsg.MsgOK("Object type is invalid - correct or use the List Of Values button", "");
                }
                return flag;
            }

            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
            return false;

        }
        /// <summary>
        /// All three RA parts are mandatory. Hours and minutes must be whole numbers and seconds
        /// may have a fraction, e.g. "5", "34", "31.9".
        /// </summary>
        public bool isRAGood(string pRAhrs, string pRAMins, string pRAsecs)
        {
            try
            {
                // The single | tests all three lengths. None is null on the import paths, because
                // Convert.ToString gives "" for missing cells.
                if (pRAhrs.Length == 0 | pRAMins.Length == 0 | pRAsecs.Length == 0)
                {
                    AwbMsg.MsgOK("RA Hours, mins and secs are mandatory", "");
                    return false;
                }
                try
                {
                    int.Parse(pRAhrs, System.Globalization.CultureInfo.InvariantCulture);
                    int.Parse(pRAMins, System.Globalization.CultureInfo.InvariantCulture);
                    double.Parse(pRAsecs, System.Globalization.CultureInfo.InvariantCulture);
                }
                catch (FormatException)
                {
                    AwbMsg.MsgOK("RA must be a number", "");
                    return false;
                }


                // Inclusive bounds: 0 and 23 pass, 24 is refused. Negative values that parse are
                // refused here.
                if (!valNbrRange(0, 23, Convert.ToDouble(pRAhrs, System.Globalization.CultureInfo.InvariantCulture)))
                {
                    AwbMsg.MsgOK("RA Hours must be between 0 and 23", "");
                    return false;
                }
                if (!valNbrRange(0, 59, Convert.ToDouble(pRAMins, System.Globalization.CultureInfo.InvariantCulture)))
                {
                    AwbMsg.MsgOK("RA Mins must be between 0 and 59", "");
                    return false;
                }
                // The upper bound is 59.9, so e.g. "59.95" is refused while "59.9" passes.
                if (!valNbrRange(0, 59.9, Convert.ToDouble(pRAsecs, System.Globalization.CultureInfo.InvariantCulture)))
                {
                    AwbMsg.MsgOK("RA secs must be between 0 and 59.9", "");
                    return false;
                }

                return true;
            }

            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
            return false;

        }
        /// <summary>
        /// All three Dec parts are mandatory. Degrees may carry a sign in the text, because the
        /// range test uses the absolute value.
        /// </summary>
        public bool isDecGood(string pDecDegs, string pDecMins, string pDecsecs)
        {
            try
            {
                //if we do not supply a dec it is not valid
                if (pDecDegs.Length == 0 | pDecMins.Length == 0 | pDecsecs.Length == 0)
                {
                    AwbMsg.MsgOK("Dec is mandatory", "");
                    return false;
                }
                try

                {
                    int.Parse(pDecDegs, System.Globalization.CultureInfo.InvariantCulture);
                    int.Parse(pDecMins, System.Globalization.CultureInfo.InvariantCulture);
                    double.Parse(pDecsecs, System.Globalization.CultureInfo.InvariantCulture);
                }
                catch (FormatException)
                {
                    AwbMsg.MsgOK("Dec must be a number", "");
                    return false;
                }

                // Because the absolute value is tested, this passes any degrees from -90 to 90,
                // e.g. "-45" is tested as 45.
                if (!valNbrRange(-90, 90, Math.Abs(Convert.ToDouble(pDecDegs, System.Globalization.CultureInfo.InvariantCulture))))
                {
                    AwbMsg.MsgOK("Dec degrees must be between 0 and 90", "");
                    return false;
                }
                if (!valNbrRange(0, 59, Convert.ToDouble(pDecMins, System.Globalization.CultureInfo.InvariantCulture)))
                {
                    AwbMsg.MsgOK("Dec mins must be between 0 and 59", "");
                    return false;
                }
                if (!valNbrRange(0, 59.9, Convert.ToDouble(pDecsecs, System.Globalization.CultureInfo.InvariantCulture)))
                {
                    AwbMsg.MsgOK("Dec secs must be between 0 and 59.9", "");
                    return false;
                }

                // The parts are combined into decimal degrees and bounded again. If HmsToDecimal
                // adds the minutes and seconds to the degrees, an input such as 90 degrees 30
                // minutes would give 90.5 and be refused here, even though each part passed alone.
                var dec = calc.HmsToDecimal(Convert.ToInt32(pDecDegs, System.Globalization.CultureInfo.InvariantCulture),
                                                     Convert.ToInt32(pDecMins, System.Globalization.CultureInfo.InvariantCulture),
                                                     Convert.ToDouble(pDecsecs, System.Globalization.CultureInfo.InvariantCulture));
                if (dec < -90 || dec > 90)
                {
                    // The format shows the sign and five decimals, e.g. 90.5 displays as
                    // "+90.50000".
                    AwbMsg.MsgOK("Dec must be between -90 and +90 (value is " + dec.ToString("+00.00000;-00.00000", System.Globalization.CultureInfo.InvariantCulture) + ")", "");
                    return false;
                }

                return true;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
            return false;
        }

        /// <summary>
        /// Size is optional. When given, it must be one number or two numbers joined by an x in
        /// either case, with optional spaces, e.g. "12", "12x5", "6.5 X 0.8".
        /// </summary>
        public bool isSizeGood(string pSize)
        {
            try
            {

                var valid = false;
                pSize = pSize.Trim();

                // This early test splits on upper-case X only. "12X5X3" yields three parts and is
                // refused here, while a lower-case "12x5x3" reaches the later split, which after
                // ToUpper also yields three parts and fails its length test.
                if (pSize.Split('X').Length - 1 > 1)
                {
                    AwbMsg.MsgOK("If the size in arcminutes is specified it must be a single number" +
                        " or two numbers with a format of NxN e.g. 12, 12x5, 6.5x0.8 etc", "");
                    return false;
                }
                // An empty or all-space size is valid, and control then reaches the final return
                // true.
                if (pSize.Length == 0)
                {
                    valid = true;
                }
                else
                {
                    if (pSize.Trim().ToUpper().Contains("X"))
                    {
                        string[] s = pSize.Trim().ToUpper().Split('X');
                        // Both sides must parse as numbers. Unlike the other checks in this class,
                        // these TryParse calls use the current culture rather than the invariant
                        // one. "12x" is refused because its second part is empty.
                        if (s.Length == 2 && double.TryParse(s[0].Trim(), out _) && double.TryParse(s[1].Trim(), out _))
                        {
                            valid = true;
                        }
                        else
                        {
                            valid = false;
                        }
                    }
                    else
                    {
                        if (double.TryParse(pSize.Trim(), out _))
                        {
                            valid = true;
                        }
                        else
                        {
                            valid = false;
                        }
                    }
                    if (!valid)
                    {
                        AwbMsg.MsgOK("If the size in arcminutes is specified it must be a single number" +
                            " or two numbers with a format of NxN e.g. 12, 12x5, 6.5x0.8 etc", "");
                    }

                    return valid;

                }
                return true;

            }


            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
            return false;
        }

        /// <summary>
        /// Distance is optional so any value is accepted
        /// </summary>
        /// <returns></returns>
        private bool isDistanceGood(ref string pValue)
        {
            try
            {
                // Always returns true, so any distance text, including empty, is accepted.
                return true;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
            return false;
        }

        public bool isMsrNbrGood(string pMsrNumber)
        {
            try
            {
                // The Messier number is optional: empty passes.
                if (pMsrNumber.Length == 0)
                {
                    return true;
                }
                try
                {
                    int.Parse(pMsrNumber, System.Globalization.CultureInfo.InvariantCulture);
                }
                catch (FormatException)
                {
                    AwbMsg.MsgOK("Messier number must be a valid number", "");
                    return false;
                }
                // Inclusive range 1 to 110. A whole number outside it, such as "0" or "111", is
                // refused, and a fractional value such as "1.5" has already failed the int parse
                // above.
                if (!valNbrRange(1, 110, Convert.ToDouble(pMsrNumber, System.Globalization.CultureInfo.InvariantCulture)))
                {
                    AwbMsg.MsgOK("Messier number must be between 1 and 110", "");
                    return false;
                }
                return true;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
            return false;
        }

        public bool IsCaldwellNbrGood(string pCaldwellNbr)
        {
            try
            {
                try
                {
                    // The Caldwell number is optional: empty passes.
                    if (pCaldwellNbr.Length == 0)
                    {
                        return true;
                    }
                    try
                    {
                        int.Parse(pCaldwellNbr, System.Globalization.CultureInfo.InvariantCulture);
                    }
                    catch (FormatException)
                    {
                        AwbMsg.MsgOK("Caldwell number must be a valid number", "");
                        return false;
                    }
                    // Uses the same inclusive range of 1 to 110 as the Messier check.
                    if (!valNbrRange(1, 110, Convert.ToDouble(pCaldwellNbr, System.Globalization.CultureInfo.InvariantCulture)))
                    {
                        AwbMsg.MsgOK("Caldwell number must be between 1 and 110", "");
                        return false;
                    }
                    return true;
                }
                catch (Exception ex)
                {
                    AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
                }
                return true;
            }

            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
            return false;
        }



        /// <summary>
        /// Checks an object type has been given and that it is a valid type code;
        /// if not displays an OK message
        /// </summary>
        /// <returns></returns>
        private bool isMyObjectTypeGood(ref string pValue)
        {
            try
            {
                // Empty is refused before the lookup, so validateDSOType never receives an empty
                // code from this method.
                if (pValue.Length == 0)
                {
                    AwbMsg.MsgOK("Object type is mandatory", "");
                    return false;
                }

                if (!validateCodes.validateDSOType(pValue, validateCodes.DSOtype.observationList))
                {
                    // Quotes the refused code in the message, e.g. "Invalid object type code of
                    // 'XX'".
                    AwbMsg.MsgOK("Invalid object type code of '" + pValue + "'", "Error");
                    return false;
                }

                return true;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
            return false;
        }
        #endregion

        #region "General Utility"
        /// <summary>
        /// Inclusive range test shared by the validators: it returns true when pLow &lt;= pVal
        /// &lt;= pHigh. E.g. valNbrRange(0, 23, 23) is true and valNbrRange(0, 23, 23.5) is false.
        /// </summary>
        public static bool valNbrRange(double pLow, double pHigh, double pVal)
        {
            try
            {
                if (pVal < pLow || pVal > pHigh)
                {
                    return false;
                }
                return true;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
            return false;
        }

        /// <summary>
        /// Takes the raw data passed in as RA and Dec and returns formatted strings as follows
        /// RA: 23:58:08
        /// Dec: +43:53:49 (the sign is always shown)
        /// </summary>
        public void setRADecStrValues(double pRA, double pDec, ref string pRAStr, ref string pDecStr)
        {
            try
            {
                int RAhrs = 0;
                int RAMins = 0;
                double RAsecs = 0;

                // Converts decimal RA into whole hours, whole minutes and fractional seconds
                // through calc.
                calc.DecimalToHMS(pRA, ref RAhrs, ref RAMins, ref RAsecs);

                // The "00" format pads to two digits, and for the double seconds it rounds to a
                // whole number. E.g. 5 h, 7 m, 8.6 s becomes "05:07:09".
                pRAStr = RAhrs.ToString("00", System.Globalization.CultureInfo.InvariantCulture) + ":" +
                    RAMins.ToString("00", System.Globalization.CultureInfo.InvariantCulture) + ":" +
                    RAsecs.ToString("00", System.Globalization.CultureInfo.InvariantCulture);

                // The same three variables are reused for Dec, holding degrees, minutes and
                // seconds after this call.
                calc.DecimalToHMS(pDec, ref RAhrs, ref RAMins, ref RAsecs);

                // The sign comes from pDec itself, and the degrees are printed unsigned with
                // Math.Abs. This keeps a declination between -1 and 0 degrees negative and avoids
                // a doubled sign such as "+-".
                string strSign = pDec < 0 ? "-" : "+";
                pDecStr = strSign + Math.Abs(RAhrs).ToString("00", System.Globalization.CultureInfo.InvariantCulture) + ":" +
                    RAMins.ToString("00", System.Globalization.CultureInfo.InvariantCulture) + ":" +
                    RAsecs.ToString("00", System.Globalization.CultureInfo.InvariantCulture);
            }
            catch (Exception ex)
            {
                // On any error both outputs are cleared to empty strings before the fatal message,
                // so callers never keep half-formatted text.
                pRAStr = "";
                pDecStr = "";
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }
        #endregion

    }
}
