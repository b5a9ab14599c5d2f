/*
 * Tests the File menu's imports of My Objects and meteor showers. Each test writes an XML file
 * into its own temporary folder and answers the file chooser through Import. It then checks the
 * messages shown, the user's XML file and the chart data sets read back from it. Counts taken
 * before each import keep the checks relative to whatever rows already exist. xUnit builds a new
 * instance for each test, so each test gets a fresh folder that Dispose removes.
 */
using System;
using System.IO;
using System.Linq;
using System.Xml.Linq;
using AWBDALLib;
using Xunit;

namespace AstroCS.Tests
{
    /// <summary>File - Import My Objects / Import Meteor Showers: XMLHelper's imports of a chosen XML file.</summary>
    [Collection("The program")]
    public class ImportTests : IDisposable
    {
        private readonly TheProgram app;
        /// <summary>
        /// The "N" format gives 32 hex digits without hyphens, so each instance writes into a
        /// folder no other instance uses.
        /// </summary>
        private readonly string folder = Path.Combine(Path.GetTempPath(), "AstroCS.Tests.imports." + Guid.NewGuid().ToString("N"));

        public ImportTests(TheProgram pApp)
        {
            app = pApp;
            Directory.CreateDirectory(folder);
        }

        public void Dispose()
        {
            // The recursive delete also removes the XML files the test wrote.
            Directory.Delete(folder, true);
        }

        /// <summary>
        /// Only the name, constellation, type, RA hours and Dec degrees vary; every other field is
        /// fixed and valid. The arguments are placed into the markup as they are.
        /// </summary>
        private static string Row(string pName, string pConst, string pType, string pRAHrs, string pDecDegs) =>
            "<row><name>" + pName + "</name><ConstCode>" + pConst + "</ConstCode><type>" + pType + "</type><RAhrs>" + pRAHrs +
            "</RAhrs><RAmins>41</RAmins><RAsecs>41</RAsecs><DecSign>+</DecSign><DecDegs>" + pDecDegs + "</DecDegs><DecMins>27</DecMins>" +
            "<DecSecs>35</DecSecs><magV>5.8</magV><size>20</size><dist>22200</dist><ImagingNotes>short subs</ImagingNotes>" +
            "<ObservationNotes>resolved at 150x</ObservationNotes></row>";

        private string Write(string pName, string pXml)
        {
            string path = Path.Combine(folder, pName);
            File.WriteAllText(path, pXml);
            return path;
        }

        /// <summary>Chooses pMenu, answers its file chooser with pPath and returns the messages shown.</summary>
        private System.Collections.Generic.List<string> Import(string pMenu, string pPath)
        {
            // The chooser is armed inside the step, before the menu click. The click waits in the
            // modal chooser until it closes, so arming it afterwards would never be reached.
            ModalSteps chooser = null;
            var said = app.Answering(() =>
            {
                chooser = ModalSteps.ChooseFile(pPath);
                app.ClickMenu(pMenu);
            });
            // Done waits for the chooser's worker and rethrows a step failure, so a chooser that
            // was never answered fails the test.
            chooser.Done();
            return said;
        }

        private int MyObjectsCount() => XDocument.Load(Path.Combine(app.UserFolder, "MyObjects.xml")).Root.Elements("row").Count();

        [Fact]
        public void TwoObjectsImportedAreAddedToMyObjects()
        {
            int before = MyObjectsCount();
            string file = Write("two.xml", "<table>" + Row("M 13 Hercules Cluster", "HER", "GC", "16", "36") + Row("Albireo", "CYG", "DS", "19", "27") + "</table>");

            var said = Import("mnuFileImportMyObjects", file);

            Assert.Equal(new[] { "Successfully loaded data from export file" }, said);
            var rows = XDocument.Load(Path.Combine(app.UserFolder, "MyObjects.xml")).Root.Elements("row").ToList();
            Assert.Equal(before + 2, rows.Count);
            Assert.Equal(new[] { "M 13 Hercules Cluster", "Albireo" }, rows.Skip(before).Select(r => (string)r.Element("name")));
            Assert.Equal("CYG", (string)rows.Last().Element("ConstCode"));
            // The charts' observation list is read again from the file.
            Assert.Equal(before + 2, ChartObjectsDataSets.ObsListNbrLoaded);
            // The list is read from index 1, so the last of before + 2 loaded objects is at index
            // before + 2.
            Assert.Equal("Albireo", ChartObjectsDataSets.ObsListObjects[before + 2].designation);
        }

        /// <summary>A file that is not XML, and one with a row that breaks a rule, are refused and add nothing.</summary>
        [Fact]
        public void AMalformedFileOrABadRowIsRefused()
        {
            int before = MyObjectsCount();
            // The ConstCode element is never closed, so the file is not well-formed XML.
            string broken = Write("broken.xml", "<table><row><name>Broken</name><ConstCode>ORI</row>");
            // RA hours of 25 passes the XML parse but breaks the 0 to 23 rule.
            string badRow = Write("badrow.xml", "<table>" + Row("Off the clock", "HER", "GC", "25", "36") + "</table>");

            var saidBroken = Import("mnuFileImportMyObjects", broken);
            var saidBadRow = Import("mnuFileImportMyObjects", badRow);

            Assert.Single(saidBroken);
            Assert.StartsWith("The following unexpected error has occurred:", saidBroken[0]);
            Assert.EndsWith("Caught in method: importMyObjects", saidBroken[0]);
            // A bad row gives its rule's message and then the summary, while the malformed file
            // gives one caught-error message.
            Assert.Equal(new[] { "RA Hours must be between 0 and 23", "Data not loaded as XML data is in invalid format" }, saidBadRow);
            Assert.Equal(before, MyObjectsCount());
        }

        [Fact]
        public void AMeteorShowerImportedIsAddedAndItsRadiantRead()
        {
            string showers = Path.Combine(app.UserFolder, "meteorShowers.xml");
            int before = XDocument.Load(showers).Root.Elements().Count();
            string file = Write("shower.xml", "<meteorShowers><shower><name>Alpha Monocerotids</name><dateOfMax>21-Nov</dateOfMax><ZHR>5</ZHR>" +
                "<radiantConstellation>CMI</radiantConstellation><radiantRAHrs>7</radiantRAHrs><radiantRAMins>48</radiantRAMins>" +
                "<radiantDecSign>+</radiantDecSign><radiantDecDegs>1</radiantDecDegs><notes>IAU code AMO</notes></shower></meteorShowers>");

            var said = Import("mnuFileImportMeteorShowers", file);

            Assert.Equal(new[] { "Successfully loaded data from export file" }, said);
            Assert.Equal(before + 1, XDocument.Load(showers).Root.Elements().Count());
            Assert.Equal(before + 1, ChartObjectsDataSets.meteorShowersNbrLoaded);
            // As with the observation list, the showers are indexed from 1, so the new shower is
            // at index before + 1.
            var amo = ChartObjectsDataSets.meteorShoweres[before + 1];
            Assert.Equal("Alpha Monocerotids", amo.name);
            // 7h 48m = 7.8 h, worked out by hand.
            Assert.Equal(7.8, amo.RA, 6);
        }
    }
}
