using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using astro;
using astro.BAL;
using AWBDALLib;
using Xunit;
using static AstroCS.Tests.Screens;

namespace AstroCS.Tests
{
    /// <summary>
    /// Star Charts - Altitude &amp; Azimuth (FrmChartAltAzView): the sky above the horizon of the
    /// settings' place (London, 51.5074 N, 0.1278 W) with the user's horizon, its layer toggles, and
    /// with the ASCOM stand-in's mount: find and goto, a typed RA/Dec. The chart's own hit list
    /// (gChartObjects) holds what it drew.
    /// </summary>
    [Collection("The program")]
    public class AltitudeAzimuthChartTests
    {
        private const BindingFlags Private = BindingFlags.NonPublic | BindingFlags.Instance;
        private readonly TheProgram app;

        public AltitudeAzimuthChartTests(TheProgram pApp)
        {
            app = pApp;
        }

        private static object Field(object pForm, string pName) => pForm.GetType().GetField(pName, Private).GetValue(pForm);

        private static object[] Call(object pForm, string pName, params object[] pArgs)
        {
            pForm.GetType().GetMethod(pName, Private).Invoke(pForm, pArgs);
            return pArgs;
        }

        /// <summary>Where the chart puts pRA (hours), pDec (degrees): x, y, azimuth, altitude.</summary>
        private static (int X, int Y, double Az, double Alt) Place(object pChart, double pRA, double pDec)
        {
            object[] a = Call(pChart, "calcXYfromRADec", pRA, pDec, 0, 0, 0.0, 0.0);
            return ((int)a[2], (int)a[3], (double)a[4], (double)a[5]);
        }

        /// <summary>The pixel of altitude pAlt, azimuth pAz in the chart's present view.</summary>
        private static Point Pixel(object pChart, double pAlt, double pAz)
        {
            object[] s = Call(pChart, "AltAzToStereoXY", pAlt, pAz - (int)Field(pChart, "gAzDegreesCentreLine"), (double)Field(pChart, "gStereoSphereRadius"), 0, 0);
            object[] p = Call(pChart, "correctXYForDragAndZoom", s[3], s[4], 0.0, 0.0);
            return new Point((int)Math.Round((double)p[2]), (int)Math.Round((double)p[3]));
        }

        private static List<ChartObjectsDataSets.AllChartObjects> Drawn(object pChart) => (List<ChartObjectsDataSets.AllChartObjects>)Field(pChart, "gChartObjects");

        private static T Item<T>(object pChart, string pName) => (T)Field(pChart, pName);

        /// <summary>
        /// Opens the chart from the menu in London for pLocal (London clock time), with ASCOM on or
        /// off and the user's horizon filled in lime: 30 degrees high from azimuth 160 to 210,
        /// 2 degrees elsewhere.
        /// </summary>
        private FrmChartAltAzView Open(DateTime pLocal, bool pASCOM = false)
        {
            FrmChartAltAzView chart = null;
            if (pASCOM)
                app.EnableASCOM();
            app.OnUI(() =>
            {
                foreach (FrmChartAltAzView left in app.Main.MdiChildren.OfType<FrmChartAltAzView>().ToList())
                    left.Close();
                string horizon = Path.Combine(app.UserFolder, "ChartHorizonPoints.xml");
                string userHorizon = File.ReadAllText(horizon);
                string rows = string.Concat(Enumerable.Range(0, 36).Select(i => "<row><X>" + i * 10 + "</X><Y>" + (i >= 16 && i <= 21 ? 30 : 2) + "</Y></row>"));
                File.WriteAllText(horizon, "<?xml version=\"1.0\" standalone=\"yes\"?><table>" + rows + "</table>");
                ChartObjectsDataSets.UserHorizonPointsLoaded = false;
                MyAppSettings settings = MyAppSettings.Load(globalConsts.MySettingsFile);
                settings.UserTZID = "Europe/London";
                settings.ASCOMEnabled &= pASCOM;
                settings.ColourChartUserHorizonFill = true;
                settings.ColourChartUserHorizonFillColour = "Lime";
                settings.Save(globalConsts.MySettingsFile);
                globalSettings.setUsersLocation(51.5074, -0.1278);
                app.ClickMenu("mnuStarChartsAltAz");
                chart = app.Main.MdiChildren.OfType<FrmChartAltAzView>().Single();
                Item<CheckBox>(chart, "_chkSyncTimeToNow").Checked = false;
                Item<DateTimePicker>(chart, "dtpDateLocal").Value = pLocal.Date;
                Item<DateTimePicker>(chart, "dtpTimeLocal").Value = pLocal;
                // The user's own profile again for what follows (the chart has drawn this one).
                File.WriteAllText(horizon, userHorizon);
                ChartObjectsDataSets.UserHorizonPointsLoaded = false;
            });
            return chart;
        }

        private static int Count(object pChart, ChartObjectsDataSets.CatalogueType pType) => Drawn(pChart).Count(o => o.type == pType);

        private static byte[] Image(object pChart)
        {
            using (var m = new MemoryStream())
            {
                ((Bitmap)Field(pChart, "gbmp")).Save(m, System.Drawing.Imaging.ImageFormat.Bmp);
                return m.ToArray();
            }
        }

        /// <summary>
        /// 16 January 2024, 05:30 GMT in London, looking south. By hand (local sidereal time
        /// 13.18 h): Spica (RA 13.42 h, Dec -11.2) is near the meridian 27 degrees up; Canopus
        /// (Dec -52.7) never rises at London (90 - 51.5 - 52.7 = -14 degrees at best); Venus (about
        /// RA 17.7 h, Dec -22.5) is a few degrees below the horizon in the south-east, rising.
        /// </summary>
        [Fact]
        public void TheChartShowsTheStarsAboveTheHorizonOnlyWithTheUsersHorizon()
        {
            FrmChartAltAzView chart = Open(new DateTime(2024, 1, 16, 5, 30, 0));
            app.OnUI(() =>
            {
                List<ChartObjectsDataSets.AllChartObjects> drawn = Drawn(chart);
                ChartObjectsDataSets.AllChartObjects spica = drawn.Single(o => o.type == ChartObjectsDataSets.CatalogueType.Star && o.commonName.StartsWith("Spica"));
                (int x, int y, double az, double alt) = Place(chart, spica.RA, spica.Dec);
                Assert.InRange(alt, 26.0, 28.5);
                Assert.InRange(az, 170.0, 180.0);
                Assert.Equal((x, y), (spica.Xpos, spica.YPos));
                Assert.DoesNotContain(drawn, o => o.commonName.StartsWith("Canopus"));
                (_, _, double canopusAz, double canopusAlt) = Place(chart, 6.3992, -52.6957);
                Assert.InRange(canopusAz, 90.0, 270.0);
                Assert.InRange(canopusAlt, -90.0, 0.0);
                int venus = Array.IndexOf(ChartObjectsDataSets.planetData.pname, "Venus");
                (_, _, double venusAz, double venusAlt) = Place(chart, ChartObjectsDataSets.planetData.RA[venus], ChartObjectsDataSets.planetData.Dec[venus]);
                Assert.InRange(venusAz, 110.0, 130.0);
                Assert.InRange(venusAlt, -7.0, -0.5);
                Assert.DoesNotContain(drawn, o => o.commonName == "Venus");
                // Nothing the chart drew lies below the horizon (planets are tested to the whole degree).
                int horizon = (int)Field(chart, "g90DegreeAltYPos");
                Assert.All(drawn, o =>
                {
                    Assert.True(Place(chart, o.RA, o.Dec).Alt > -0.5, o.oneLineDescription);
                    Assert.True(o.YPos <= horizon + 1, o.oneLineDescription);
                });
                // The user's horizon: filled up to 30 degrees from azimuth 160 to 210, 2 degrees east of it.
                Bitmap bmp = (Bitmap)Field(chart, "gbmp");
                // How many of 25 points are lime: 5 altitudes from pAlt by pAltStep, 5 azimuths from
                // pAz by pAzStep (stars, lines and labels lie over some).
                Func<double, double, double, double, int> lime = (pAlt, pAltStep, pAz, pAzStep) => Enumerable.Range(0, 25).Count(i =>
                {
                    Point p = Pixel(chart, pAlt + i / 5 * pAltStep, pAz + i % 5 * pAzStep);
                    Color c = bmp.GetPixel(p.X, p.Y);
                    return c.G > 200 && c.R < 128 && c.B < 128;
                });
                Assert.InRange(lime(3.0, 5.0, 166.0, 9.0), 18, 25);
                Assert.InRange(lime(35.0, 5.0, 166.0, 9.0), 0, 3);
                Assert.InRange(lime(0.5, 0.3, 92.0, 4.0), 18, 25);
                Assert.InRange(lime(4.0, 2.0, 92.0, 11.0), 0, 3);
                chart.Close();
            });
        }

        [Fact]
        public void TheLayerTogglesAndTheViewChangeTheChart()
        {
            FrmChartAltAzView chart = Open(new DateTime(2024, 1, 15, 21, 0, 0));
            app.OnUI(() =>
            {
                // Toolbar buttons.
                Item<ToolStripButton>(chart, "showStars").PerformClick();
                Assert.Equal(0, Count(chart, ChartObjectsDataSets.CatalogueType.Star));
                Item<ToolStripButton>(chart, "showStars").PerformClick();
                Assert.True(Count(chart, ChartObjectsDataSets.CatalogueType.Star) > 100);
                Assert.True(Count(chart, ChartObjectsDataSets.CatalogueType.Messier) > 0);
                byte[] first = Image(chart);
                Item<ToolStripButton>(chart, "btnShowMessier").PerformClick();
                Assert.Equal(0, Count(chart, ChartObjectsDataSets.CatalogueType.Messier));
                Item<ToolStripButton>(chart, "btnShowMessier").PerformClick();
                Assert.Equal(first, Image(chart));
                // An item of the right-click menu: constellation names.
                Item<ToolStripMenuItem>(chart, "menuDisplayConstNames").PerformClick();
                Assert.NotEqual(first, Image(chart));
                Item<ToolStripMenuItem>(chart, "menuDisplayConstNames").PerformClick();
                Assert.Equal(first, Image(chart));
                // Looking north instead: Capella (Dec +46) and Polaris, not Sirius.
                Item<DomainUpDown>(chart, "nESWview").SelectedIndex = 0;
                List<ChartObjectsDataSets.AllChartObjects> drawn = Drawn(chart);
                Assert.Contains(drawn, o => o.commonName.StartsWith("Polaris"));
                Assert.DoesNotContain(drawn, o => o.commonName.StartsWith("Sirius"));
                Assert.All(drawn, o => Assert.True(Place(chart, o.RA, o.Dec).Az <= 91.0 || Place(chart, o.RA, o.Dec).Az >= 269.0, o.oneLineDescription));
                chart.Close();
            });
        }

        /// <summary>
        /// Runs pStep on the window thread: message boxes are closed with OK, any other dialog is
        /// handed to pAnswer. Returns the boxes' texts and the dialogs' type names in the order shown.
        /// </summary>
        private (List<string> Said, List<string> Shown) Driving(Action pStep, Action<Form> pAnswer) =>
            app.Driving(pStep, f => { pAnswer(f); return true; }, pMinutes: 2);

        /// <summary>The ASCOM stand-in's mount, connected and pointing at pRA, pDec.</summary>
        private void MountAt(double pRA, double pDec) => app.OnUI(() =>
        {
            Assert.True(ASCOMscopeCtl.Connect("ASCOM.Simulator.Telescope"));
            ASCOMscopeCtl.gASCOMScopeConn.SyncToCoordinates(pRA, pDec);
        });

        /// <summary>
        /// NGC 40 (J2000 RA 0h 13m 01s, Dec +72 31' 19") never sets at London (72.5 - 38.5 = 34
        /// degrees at its lowest), so the goto is allowed at any time; the chart looks north, where
        /// it always is.
        /// </summary>
        [Fact]
        public void GotoFindsTheNamedObjectSlewsTheMountAndMarksItOnTheChart()
        {
            FrmChartAltAzView chart = Open(DateTime.Now, pASCOM: true);
            MountAt(3.0, 80.0);
            app.OnUI(() =>
            {
                Item<CheckBox>(chart, "_chkSyncTimeToNow").Checked = true;
                Item<DomainUpDown>(chart, "nESWview").SelectedIndex = 0;
                Assert.True(Item<ToolStrip>(chart, "toolStripScope").Visible);
            });
            var (said, shown) = Driving(() => Item<ToolStripButton>(chart, "btnGotoSelectedObject").PerformClick(), f =>
            {
                if (f is FrmChartFindOrGotoObj)
                {
                    ((ComboBox)Find(f, "cmbObjectType")).SelectedItem = "NGC";
                    Find(f, "txtObjectNbr").Text = "40";
                    Click(f, "BtnOK");
                }
                if (f is astro.PL.Utils.FrmSlewConfirmationMsg)
                    Click(f, "BtnSlew");
            });
            Assert.Equal(new[] { "FrmChartFindOrGotoObj", "FrmSlewConfirmationMsg", "FrmSlewInProgress" }, shown);
            app.OnUI(() =>
            {
                double ra = 13 / 60.0 + 1 / 3600.0, dec = 72 + 31 / 60.0 + 19 / 3600.0;
                Assert.Equal("Last Object Selected: NGC 40", Item<ToolStripLabel>(chart, "lblLastObjectSelected").Text);
                Assert.Equal("NGC 40", scopeTargetObject.LastObjectSlewedTo.objectTitle);
                Assert.Equal(ra, ASCOMscopeCtl.gASCOMScopeConn.RightAscension, 4);
                Assert.Equal(dec, ASCOMscopeCtl.gASCOMScopeConn.Declination, 4);
                // The mount's marker is drawn on the object.
                (int x, int y, _, _) = Place(chart, ra, dec);
                Point marker = (Point)Field(chart, "gLastScopePos");
                Assert.InRange(marker.X, x - 1, x + 1);
                Assert.InRange(marker.Y, y - 1, y + 1);
                chart.Close();
            });
        }

        /// <summary>
        /// On the meridian (RA = local sidereal time) at Dec +20 an object at London stands
        /// 90 - 51.5 + 20 = 58.5 degrees up (by hand).
        /// </summary>
        [Fact]
        public void ATypedRADecIsAcceptedAndAMalformedOneRefusedThenTheMountSlewsThere()
        {
            FrmChartAltAzView chart = Open(DateTime.Now, pASCOM: true);
            MountAt(3.0, 80.0);
            double lst = LocalSiderealTime();
            var (said, shown) = Driving(() => Item<ToolStripButton>(chart, "btnSlewToRAdec").PerformClick(), f =>
            {
                if (f is frmGetRADec)
                {
                    Find(f, "txtRA").Text = ASCOM.Tools.Utilities.HoursToHMS(lst);
                    Find(f, "txtDec").Text = "+95:00:00";
                    Click(f, "BtnOK");
                    Find(f, "txtDec").Text = "+20:00:00";
                    Click(f, "BtnOK");
                }
                if (f is astro.PL.Utils.FrmSlewConfirmationMsg)
                    Click(f, "BtnSlew");
            });
            Assert.Equal(new[] { "frmGetRADec", "FrmSlewConfirmationMsg", "FrmSlewInProgress" }, shown);
            Assert.Equal("Enter the Dec as degrees, minutes and seconds (+DD:MM:SS or -DD:MM:SS), from -90:00:00 to +90:00:00.", said[0]);
            app.OnUI(() =>
            {
                Assert.Equal(20.0, ASCOMscopeCtl.gASCOMScopeConn.Declination, 4);
                // The chart is drawn again with the mount's marker there.
                (int x, int y, _, double alt) = Place(chart, ASCOMscopeCtl.gASCOMScopeConn.RightAscension, 20.0);
                Assert.Equal(58.5, alt, 0);
                Point marker = (Point)Field(chart, "gLastScopePos");
                Assert.InRange(marker.X, x - 1, x + 1);
                Assert.InRange(marker.Y, y - 1, y + 1);
                chart.Close();
            });
        }

        /// <summary>
        /// The projection by hand with R = 100 (k = 2R / (1 + cos alt cos az), x = k cos alt sin az,
        /// y = k sin alt), and the place of an object against Meeus, Astronomical Algorithms,
        /// example 13.b: Venus at Washington (38 55' 17" N, 77 03' 56" W) on 1987 April 10 at
        /// 19:21:00 UT, RA 23h 09m 16.641s, Dec -6 43' 11.61", is at altitude 15.1249 and azimuth
        /// 68.0337 from the south (248.0337 from the north).
        /// </summary>
        [Fact]
        public void TheAltAzProjectionAndThePlaceOfAnObject()
        {
            app.OnUI(() =>
            {
                using (var chart = new FrmChartAltAzView())
                {
                    Assert.Equal(new object[] { 200, 0 }, Call(chart, "AltAzToStereoXY", 0.0, 90.0, 100.0, 0, 0).Skip(3));
                    Assert.Equal(new object[] { 0, 200 }, Call(chart, "AltAzToStereoXY", 90.0, 0.0, 100.0, 0, 0).Skip(3));
                    Assert.Equal(new object[] { 0, 83 }, Call(chart, "AltAzToStereoXY", 45.0, 0.0, 100.0, 0, 0).Skip(3));
                    Assert.Equal(new object[] { -105, 70 }, Call(chart, "AltAzToStereoXY", 30.0, -60.0, 100.0, 0, 0).Skip(3));
                    // And back, looking south (view centre line 180).
                    Call(chart, "setView");
                    object[] back = Call(chart, "StereoXYToAltAz", -104.67, 69.78, 100.0, 0.0, 0.0);
                    Assert.Equal(30.0, (double)back[3], 1);
                    Assert.Equal(120.0, (double)back[4], 1);

                    string userSettings = File.ReadAllText(globalConsts.MySettingsFile);
                    MyAppSettings settings = MyAppSettings.Load(globalConsts.MySettingsFile);
                    settings.UserTZID = "UTC";
                    settings.Save(globalConsts.MySettingsFile);
                    globalSettings.setUsersLocation(38 + 55 / 60.0 + 17 / 3600.0, -(77 + 3 / 60.0 + 56 / 3600.0));
                    Item<DateTimePicker>(chart, "dtpDateLocal").Value = new DateTime(1987, 4, 10);
                    Item<DateTimePicker>(chart, "dtpTimeLocal").Value = new DateTime(1987, 4, 10, 19, 21, 0);
                    (_, _, double az, double alt) = Place(chart, 23 + 9 / 60.0 + 16.641 / 3600.0, -(6 + 43 / 60.0 + 11.61 / 3600.0));
                    Assert.Equal(15.1249, alt, 2);
                    Assert.Equal(248.0337, az, 2);

                    // The celestial pole stands at the latitude, with a number for its azimuth at every moment.
                    for (int minutes = 0; minutes < 24 * 60; minutes += 7)
                    {
                        Item<DateTimePicker>(chart, "dtpTimeLocal").Value = new DateTime(1987, 4, 10).AddMinutes(minutes);
                        (int x, int y, double poleAz, double poleAlt) = Place(chart, 0.0, 90.0);
                        Assert.False(double.IsNaN(poleAz), "NaN azimuth at minute " + minutes);
                        Assert.Equal(38.9214, poleAlt, 2);
                    }
                    File.WriteAllText(globalConsts.MySettingsFile, userSettings);
                    globalSettings.InitGlobals();
                }
            });
        }

        /// <summary>
        /// The find dialog's rules: a designation is needed, an unknown one is refused, NGC and IC
        /// are apart (NGC 40 and IC 434 are in the catalogue, IC 40 and NGC 434 are not), and a star
        /// is found by its name or its Bayer letter.
        /// </summary>
        [Fact]
        public void TheFindRules()
        {
            var found = new List<string>();
            string shown = null;
            List<string> said = app.Answering(() =>
            {
                // Both NGC and IC objects in the catalogue (the settings' choice, read when it loads).
                MyAppSettings settings = MyAppSettings.Load(globalConsts.MySettingsFile);
                shown = settings.NGCShowNGCorICorBoth;
                settings.NGCShowNGCorICorBoth = "Both";
                settings.Save(globalConsts.MySettingsFile);
                globalSettings.InitGlobals();
                ChartObjectsDataSets.NGC2021.NGC2021Loaded = false;
                foreach (var (type, nbr) in new[] { ("Messier", ""), ("Messier", "111"), ("NGC", "40"), ("IC", "40"), ("IC", "434"), ("NGC", "434"), ("Star Name", "Deneb"), ("Star Name", "α Cyg"), ("Star Name", "Vega") })
                {
                    using (var f = new FrmChartFindOrGotoObj())
                    {
                        f.Show();
                        ((ComboBox)Find(f, "cmbObjectType")).SelectedItem = type;
                        Find(f, "txtObjectNbr").Text = nbr;
                        Click(f, "BtnOK");
                        if (f.findObjectConst.Length > 0)
                            found.Add(f.findObjecttype + " " + f.findObjectNbr + " " + f.findObjectConst + " " + f.findObjectRA.ToString("0.00", CultureInfo.InvariantCulture));
                    }
                }
                settings.NGCShowNGCorICorBoth = shown;
                settings.Save(globalConsts.MySettingsFile);
                globalSettings.InitGlobals();
                ChartObjectsDataSets.NGC2021.NGC2021Loaded = false;
            });
            Assert.Equal(new[] { "Enter the Messier designation to find.", "Messier 111 was not found.", "IC 40 was not found.", "NGC 434 was not found." }, said);
            Assert.Equal(new[] { "NGC 40 CEP 0.22", "IC 434 ORI 5.68", "Star Name Deneb (α Cyg) CYG 20.69", "Star Name Deneb (α Cyg) CYG 20.69", "Star Name Vega (α Lyr) LYR 18.62" }, found);
        }
    }
}
