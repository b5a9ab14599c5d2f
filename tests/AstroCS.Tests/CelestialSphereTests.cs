using System;
using System.Collections;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using astro;
using astro.BAL;
using AWBCelestialSphere;
using Xunit;

namespace AstroCS.Tests
{
    /// <summary>
    /// Star Charts - Celestial Sphere / Globe: the Earth view's outlines from GEO/world_geo.txt,
    /// tilt and rotation, the observer view, the globe's preferences and the mount's marker; the
    /// projection and the GEO file reader.
    /// </summary>
    [Collection("The program")]
    public class CelestialSphereTests
    {
        private readonly TheProgram app;

        public CelestialSphereTests(TheProgram pApp)
        {
            app = pApp;
        }

        /// <summary>
        /// Opens the globe from the menu, viewed from 30 degrees north over longitude 0 and without
        /// the axis tilt (which turns the whole picture).
        /// </summary>
        private frmGlobeMain OpenGlobe()
        {
            frmGlobeMain globe = null;
            app.OnUI(() =>
            {
                MyAppSettings settings = MyAppSettings.Load(globalConsts.MySettingsFile);
                settings.GlobeDefaultTilt = -30;
                settings.GlobeDefaultLongitudeOrigin = 0;
                settings.GlobeObserverPlaneDefaultTilt = -15;
                settings.GlobeObserverPlaneDoNotFill = true;
                settings.GlobeShowEarthAxisTilt = false;
                settings.Save(globalConsts.MySettingsFile);
                globalSettings.InitGlobals();
                app.ClickMenu("mnuStarChartsCelestialSphere");
                globe = app.Main.MdiChildren.OfType<frmGlobeMain>().Single();
            });
            return globe;
        }

        private void CloseGlobe(frmGlobeMain pGlobe) => app.OnUI(() => pGlobe.Close());

        private static T Find<T>(Form pForm, string pName) where T : Control => (T)pForm.Controls.Find(pName, true).Single();

        /// <summary>The globe's own menu entry, merged into the main window's menu or still on the globe.</summary>
        private ToolStripItem GlobeMenu(frmGlobeMain pGlobe, string pName) =>
            app.Main.Controls.OfType<MenuStrip>().Single().Items.Find(pName, false)
                .Concat(pGlobe.MainMenuStrip.Items.Find(pName, false)).First();

        /// <summary>
        /// Where the form draws a point of latitude/longitude (north positive) or altitude/90-azimuth
        /// for a tilt and longitude origin: the file's and the altitudes' sign is turned, as the
        /// drawing code does.
        /// </summary>
        private static Point OnPicture(PictureBox pPic, double pLat, double pLong, int pTilt, double pOrigin)
        {
            int diameter = Math.Min(pPic.Width, pPic.Height) - 140;
            (PointF co, double _) = new OrthographicObliqueProjection().CalcObliqueProjectionXY(1, -pLat, pTilt, pOrigin, pLong);
            return new Point((int)(co.X * (diameter / 2) + pPic.Width / 2), (int)(co.Y * (diameter / 2) + pPic.Height / 2));
        }

        private static int Pixel(PictureBox pPic, Point pAt) => ((Bitmap)pPic.Image).GetPixel(pAt.X, pAt.Y).ToArgb();

        /// <summary>
        /// Runs pStep on the window thread while pAnswer deals with the dialog of type T that it
        /// opens (on the dialog's thread, once the dialog is ready).
        /// </summary>
        private void WithDialog<T>(Action pStep, Action<T> pAnswer) where T : Form
        {
            ModalSteps dialog = ModalSteps.When(pAnswer);
            app.OnUI(pStep);
            dialog.Done();
        }

        [Fact]
        public void TransparentGlobeShowsTheCountriesOnTheFarSide()
        {
            frmGlobeMain globe = OpenGlobe();
            try
            {
                app.OnUI(() =>
                {
                    ToolStrip tools = Find<ToolStrip>(globe, "toolStrip");
                    foreach (string button in new[] { "BtnShowLongitude", "BtnShowLatitude", "BtnShowBorders", "BtnTransparent" })
                        tools.Items[button].PerformClick();
                    // Antarctica, wholly behind the globe seen from 30 N, shows through the South
                    // Atlantic: 80 S, 90 W lies behind about 30 S, 12 W.
                    PictureBox pic = Find<PictureBox>(globe, "pic");
                    Assert.Equal(globalSettings.GlobeCountryHiddenColour.ToArgb(), Pixel(pic, OnPicture(pic, -80, -90, -30, 0)));
                });
            }
            finally
            {
                CloseGlobe(globe);
            }
        }

        [Fact]
        public void TiltAndRotationSlidersTurnTheGlobe()
        {
            frmGlobeMain globe = OpenGlobe();
            try
            {
                app.OnUI(() =>
                {
                    MethodInfo scroll = typeof(TrackBar).GetMethod("OnScroll", BindingFlags.NonPublic | BindingFlags.Instance);
                    TrackBar tilt = Find<TrackBar>(globe, "tbTiltGlobe");
                    TrackBar rotate = Find<TrackBar>(globe, "tbRotateGlobe");
                    tilt.Value = 60;
                    scroll.Invoke(tilt, new object[] { EventArgs.Empty });
                    rotate.Value = 3;
                    scroll.Invoke(rotate, new object[] { EventArgs.Empty });

                    ToolStrip tools = Find<ToolStrip>(globe, "toolStrip");
                    Assert.Equal("60°", tools.Items["txtTilt"].Text);
                    Assert.Equal("45°", tools.Items["TxtRotate"].Text);
                    // Seen from 60 N over 45 E: Russia at 58 N, 50 E is land, the Barents Sea
                    // at 73 N, 35 E is not.
                    PictureBox pic = Find<PictureBox>(globe, "pic");
                    Assert.Equal(globalSettings.GlobeCountryFacingColour.ToArgb(), Pixel(pic, OnPicture(pic, 58, 50, -60, 45)));
                    Assert.Equal(Color.Black.ToArgb(), Pixel(pic, OnPicture(pic, 73, 35, -60, 45)));
                });
            }
            finally
            {
                CloseGlobe(globe);
            }
        }

        [Fact]
        public void ObserverViewDrawsTheHorizonAndTheObserver()
        {
            frmGlobeMain globe = OpenGlobe();
            try
            {
                app.OnUI(() =>
                {
                    GlobeMenu(globe, "MenuSwitchViews").PerformClick();
                    PictureBox pic = Find<PictureBox>(globe, "pic");
                    // The horizon at azimuth 45 (north-east) on the observer plane's own tilt;
                    // the observer's scope picture (a flat grey placeholder) at the centre.
                    Assert.Equal(globalSettings.GlobeObserverPlaneLineColour.ToArgb(), Pixel(pic, OnPicture(pic, 0, 90 - 45, -15, 0)));
                    Assert.Equal(Color.FromArgb(128, 128, 128).ToArgb(), Pixel(pic, new Point(pic.Width / 2, pic.Height / 2)));
                    Assert.False(Find<ToolStrip>(globe, "toolStrip").Items["BtnShowCountries"].Enabled);
                });
            }
            finally
            {
                CloseGlobe(globe);
            }
        }

        [Fact]
        public void PreferencesColourIsUsedAndKeptAfterARestart()
        {
            frmGlobeMain globe = OpenGlobe();
            try
            {
                WithDialog<frmGlobePreferences>(() => GlobeMenu(globe, "MenuPreferences").PerformClick(), prefs =>
                {
                    Find<PictureBox>(prefs, "pbFacingCountryColour").BackColor = Color.Orange;
                    prefs.Close();
                });
                app.OnUI(() =>
                {
                    PictureBox pic = Find<PictureBox>(globe, "pic");
                    Assert.Equal(Color.Orange.ToArgb(), Pixel(pic, OnPicture(pic, 25, 22, -30, 0)));
                });
            }
            finally
            {
                CloseGlobe(globe);
            }

            // A restart reads the settings file again.
            app.OnUI(() => globalSettings.InitGlobals());
            globe = OpenGlobe();
            try
            {
                app.OnUI(() =>
                {
                    PictureBox pic = Find<PictureBox>(globe, "pic");
                    Assert.Equal(Color.Orange.ToArgb(), Pixel(pic, OnPicture(pic, 25, 22, -30, 0)));
                });
            }
            finally
            {
                CloseGlobe(globe);
            }
        }

        /// <summary>
        /// The mount (the ASCOM stand-in) is connected from the globe's ASCOM menu at the settings'
        /// place, Madrid (40.4168 N, 3.7038 W), and pointed at the north celestial pole. Worked out
        /// by hand: the pole stands at the altitude of the observer's latitude, due north, so the
        /// marker's altitude line ends at altitude 40 25', azimuth 0.
        /// </summary>
        [Fact]
        public void ConnectedMountIsMarkedAtItsAltitudeAndAzimuth()
        {
            frmGlobeMain globe = OpenGlobe();
            try
            {
                app.OnUI(() =>
                {
                    if (ASCOMscopeCtl.isConnected())
                        ASCOMscopeCtl.DisConnect();
                    globalSettings.setUsersLocation(40.4168, -3.7038);
                    GlobeMenu(globe, "MenuSwitchViews").PerformClick();
                });
                WithDialog<frmScopeConnection>(() => GlobeMenu(globe, "MenuASCOM").PerformClick(), f =>
                {
                    Find<Button>(f, "BtnSelectScope").PerformClick();
                    Find<Button>(f, "BtnConnectScope").PerformClick();
                    Find<Button>(f, "BtnClose").PerformClick();
                });
                app.OnUI(() => Assert.True(ASCOMscopeCtl.SyncScopeToRADec(0.0, 90.0)));

                // The form reads the mount every 5 seconds.
                string shown = "";
                for (DateTime until = DateTime.Now.AddSeconds(15); !shown.Contains("40° 25' 00\"") && DateTime.Now < until; Thread.Sleep(250))
                    app.OnUI(() => shown = Find<StatusStrip>(globe, "statusStrip").Items["tsASCOMAltAz"].Text);
                Assert.StartsWith("ASCOM Alt / Az  = 40° 25' 00\"", shown);
                app.OnUI(() =>
                {
                    PictureBox pic = Find<PictureBox>(globe, "pic");
                    Point end = OnPicture(pic, 40.4167, 90 - 0, -15, 0);
                    Point halfway = new Point((pic.Width / 2 + end.X) / 2, (pic.Height / 2 + end.Y) / 2);
                    Assert.Equal(globalSettings.GlobeObserverAltAzLineColour.ToArgb(), Pixel(pic, halfway));
                });
            }
            finally
            {
                app.OnUI(() =>
                {
                    if (ASCOMscopeCtl.isConnected())
                        ASCOMscopeCtl.DisConnect();
                });
                CloseGlobe(globe);
            }
        }

        /// <summary>
        /// Worked out by hand: a point on the equator 90 degrees east of the origin lies on the
        /// limb at x = radius; a point at the latitude of the tilt on the origin meridian is the
        /// centre of the disc, wholly facing.
        /// </summary>
        [Fact]
        public void ProjectionPlacesKnownPoints()
        {
            var op = new OrthographicObliqueProjection();
            (PointF limb, double limbFacing) = op.CalcObliqueProjectionXY(100, 0, 0, 0, 90);
            Assert.Equal(100f, limb.X, 3);
            Assert.Equal(0f, limb.Y, 3);
            Assert.Equal(0d, limbFacing, 6);
            (PointF centre, double centreFacing) = op.CalcObliqueProjectionXY(100, 60, 60, 10, 10);
            Assert.Equal(0f, centre.X, 3);
            Assert.Equal(0f, centre.Y, 3);
            Assert.Equal(1d, centreFacing, 6);
        }

        private static string GeoFile(params string[] pLines)
        {
            string file = Path.Combine(Path.GetTempPath(), "world_geo." + Guid.NewGuid().ToString("N") + ".txt");
            File.WriteAllLines(file, pLines);
            return file;
        }

        [Fact]
        public void WorldFileReadsPolygonsAndWarnsOfAMissingKeyword()
        {
            string file = GeoFile(
                "Chad : [[[13.5, 7.5],[24,8],[24,19.5],[15.5,23.5],[13.5,7.5]]] : Polygon;",
                "Angola:[[[[12,-5],[13,-4.8],[12.5,-5.5]]],[[[12,-6],[24,-11],[21.9,-18],[12,-17]]]]:MultiPolygon;",
                "Atlantis:[[[-30,30],[-29,31],[-28,30]]]:Polygn;");
            try
            {
                var geo = new GEO();
                var said = app.Answering(() => geo.ReadWorldGEOfile(file));
                Assert.Equal(new[] { "Missing 'Polygon' or 'MultiPolygon' key word in line 3" }, said);
                Assert.True(geo.WorldGEOFileLoaded);
                Assert.Equal(new[] { 5, 3, 4, 3 }, geo.CountryPolygonArray.Cast<ArrayList>().Select(p => p.Count));
                Assert.Equal(new PointF(13.5f, 7.5f), ((ArrayList)geo.CountryPolygonArray[0])[0]);
                Assert.Equal(new PointF(21.9f, -18f), ((ArrayList)geo.CountryPolygonArray[2])[2]);
            }
            finally
            {
                File.Delete(file);
            }
        }

        [Fact]
        public void WorldFileLineWithoutCoordinatesStopsTheLoadNamingTheLine()
        {
            string file = GeoFile(
                "Chad:[[[13.5,7.5],[24,8],[24,19.5]]]:Polygon;",
                "Atlantis:none:Polygon;");
            try
            {
                var geo = new GEO();
                var said = app.Answering(() => geo.ReadWorldGEOfile(file));
                Assert.Contains("Line = 2", Assert.Single(said));
                Assert.False(geo.WorldGEOFileLoaded);
            }
            finally
            {
                File.Delete(file);
            }
        }
    }
}
