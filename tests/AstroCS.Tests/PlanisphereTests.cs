using System;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using astro;
using astro.BAL;
using AWBLibCometsMP;
using Xunit;
using static AstroCS.Tests.Screens;

namespace AstroCS.Tests
{
    /// <summary>
    /// Star Charts - Planisphere: the sky for the settings' place and the chart's date and time,
    /// named under the pointer; minutes and rotation; the observing list; reset to now. The place
    /// is Greenwich (51.4769 N, 0 E), the night 2025 January 15, 22:00 (GMT).
    /// </summary>
    [Collection("The program")]
    public class PlanisphereTests
    {
        private const double Latitude = 51.4769;
        private static readonly DateTime Night = new DateTime(2025, 1, 15, 22, 0, 0);
        // Catalogue (J2000) places, the chart's own: Betelgeuse (alpha Orionis) and Dubhe (alpha
        // Ursae Majoris), the Plough's pointer.
        private const double BetelgeuseRA = 5.919529, BetelgeuseDec = 7.407064;
        private const double DubheRA = 11.062155, DubheDec = 61.751033;
        private readonly TheProgram app;

        public PlanisphereTests(TheProgram pApp)
        {
            app = pApp;
        }

        [Fact]
        public void TheChartShowsTheSkyOfThePlaceAndTimeAndNamesWhatIsUnderThePointer()
        {
            app.OnUI(() =>
            {
                frmPlanisphere chart = Open();
                Hover(chart, Where(chart, BetelgeuseRA, BetelgeuseDec, Night));
                Assert.StartsWith("Betelgeuse (α Ori), Star in Orion", Text(chart, "txtItemDescription"));
                Hover(chart, Where(chart, DubheRA, DubheDec, Night));
                Assert.StartsWith("Dubhe (α UMa), Star in Ursa Major", Text(chart, "txtItemDescription"));
                chart.Close();
            });
        }

        [Fact]
        public void PlusMinutesAndRotationMoveTheSky()
        {
            app.OnUI(() =>
            {
                frmPlanisphere chart = Open();
                globalSettings.StarChartTimeButtonMinuteIncrement = 60;
                Point before = Where(chart, BetelgeuseRA, BetelgeuseDec, Night);
                Click(chart, "btnAddMinutes");
                Assert.Equal(Night.AddHours(1).TimeOfDay, ((DateTimePicker)Find(chart, "dtpTimeLocal")).Value.TimeOfDay);
                Point later = Where(chart, BetelgeuseRA, BetelgeuseDec, Night.AddHours(1));
                Hover(chart, later);
                Assert.StartsWith("Betelgeuse", Text(chart, "txtItemDescription"));
                Hover(chart, before);
                Assert.DoesNotContain("Betelgeuse", Text(chart, "txtItemDescription"));

                Click(chart, "btnMinusMinutes");
                Click(chart, "btnRotateChartClockwise");
                Assert.Equal(345, Field<int>(chart, "gRotationDegrees"));
                Hover(chart, Where(chart, BetelgeuseRA, BetelgeuseDec, Night));
                Assert.StartsWith("Betelgeuse", Text(chart, "txtItemDescription"));
                Hover(chart, before);
                Assert.DoesNotContain("Betelgeuse", Text(chart, "txtItemDescription"));
                globalSettings.StarChartTimeButtonMinuteIncrement = 5;
                chart.Close();
            });
        }

        [Fact]
        public void RightClickAddsTheObjectUnderThePointerToTheObservingList()
        {
            app.OnUI(() =>
            {
                frmPlanisphere chart = Open();
                Hover(chart, Where(chart, DubheRA, DubheDec, Night));
                ContextMenuStrip menu = Find(chart, "picPlanisphere").ContextMenuStrip;
                menu.Items["RightClickAddCurrObjectTargetList"].PerformClick();
                chart.Close();
            });
            string list = File.ReadAllText(Path.Combine(app.UserFolder, "MyObjects.xml"));
            Assert.Contains("<name>Star Dubhe", list);
            Assert.Contains("<ConstCode>UMA</ConstCode>", list);
        }

        [Fact]
        public void ResetBringsTheChartToNowAndTheMainWindowsSunAndMoonToToday()
        {
            app.OnUI(() =>
            {
                frmPlanisphere chart = Open();
                Click(chart, "btnRotateChartClockwise");
                ToolStripItem sun = app.Main.Controls.OfType<StatusStrip>().Single().Items["lblSunToday"];
                sun.Text = "";
                Click(chart, "cmdReset");
                Assert.Equal(DateTime.Today, ((DateTimePicker)Find(chart, "dtpDateLocal")).Value.Date);
                Assert.InRange((DateTime.Now - ((DateTimePicker)Find(chart, "dtpTimeLocal")).Value).Duration().TotalMinutes, 0, 1);
                Assert.Equal(0, Field<int>(chart, "gRotationDegrees"));
                Assert.StartsWith("Sun " + DateTime.Today.ToShortDateString() + ": rise ", sun.Text);
                chart.Close();
            });
        }

        /// <summary>
        /// The planisphere's projection: altitude falls linearly from the centre (90°) to the rim
        /// (0°), north at the top and east to the left, turned by the chart's rotation. Worked by hand.
        /// </summary>
        [Fact]
        public void ThePolarProjectionPutsAltitudeAndAzimuthWhereThePlanisphereShowsThem()
        {
            int x = 0, y = 0;
            // Altitude 40 on a radius of 5400: 3000 from the centre; azimuth 90 (east) to the left.
            calcPlanesphere.calcPlanesphereXYfromAltAZ(40, 90, ref x, ref y, 0, 5400, 6000, 6000);
            Assert.Equal(new Point(3000, 6000), new Point(x, y));
            // Altitude 60 (1800 from the centre), azimuth 0 (north) turned by 30: 30° left of the top.
            calcPlanesphere.calcPlanesphereXYfromAltAZ(60, 0, ref x, ref y, 30, 5400, 6000, 6000);
            Assert.Equal(new Point(6000 - 900, 6000 - 1559), new Point(x, y));
            double alt = 0, az = 0;
            calcPlanesphere.calcAltAzFromXY(6000 - 900, 6000 - 1559, 6000, 6000, 5400, 30, ref alt, ref az);
            Assert.Equal(60, alt, 1);
            Assert.InRange(Math.Min(az, 360 - az), 0, 0.1);
        }

        /// <summary>
        /// A parabolic and a hyperbolic orbit worked by hand (the elliptic one is drawn on the chart
        /// below): Barker's equation with s = 1 (t - T = 4 sqrt(2q³) / 3k) puts the comet at 2q;
        /// e = 2, q = 1 with cosh H = 2 (t - T = (2 sqrt 3 - ln(2 + sqrt 3)) / k) at 3 AU.
        /// </summary>
        [Fact]
        public void TheCometCalculatorFollowsParabolicAndHyperbolicOrbits()
        {
            var comets = new Comets();
            double lon = 0, lat = 0, r = 0, delta = 0, ra = 0, dec = 0;
            string t1 = "", t2 = "", t3 = "";
            const double k = 0.01720209895;
            double days = 4 * Math.Sqrt(2) / (3 * k);
            comets.CometCalc(10, 20, 30, 1.0, 1, 2020, 1.0, 1.0, 2000, 2000, 1.0 + days, 1, 2020, 1.0 + days, 1, 2020,
                ref lon, ref lat, ref t1, ref r, ref delta, ref t2, ref ra, ref dec, ref t3);
            Assert.Equal(2.0, r, 6);
            days = (2 * Math.Sqrt(3) - Math.Log(2 + Math.Sqrt(3))) / k;
            comets.CometCalc(10, 20, 30, 1.0, 1, 2020, 1.0, 2.0, 2000, 2000, 1.0 + days, 1, 2020, 1.0 + days, 1, 2020,
                ref lon, ref lat, ref t1, ref r, ref delta, ref t2, ref ra, ref dec, ref t3);
            Assert.Equal(3.0, r, 6);
        }

        /// <summary>
        /// CometEls.txt: a row with neither a year nor a designation is counted but not listed (the
        /// good rows' fields are read by the chart's comet test).
        /// </summary>
        [Fact]
        public void TheCometLoaderSkipsARowWithoutDesignation()
        {
            string file = Path.Combine(app.UserFolder, "CometEls.txt");
            string shipped = File.Exists(file) ? File.ReadAllText(file) : null;
            string encke = "        2 0002P         2017 03 10.0367  0.335950  0.848339  186.5473  334.5678   11.7814  20151001  15.4       2P/Encke                                                 JPL K204/19";
            string blank = "        3" + new string(' ', encke.Length - 9);
            try
            {
                File.WriteAllLines(file, new[] { encke, blank });
                int total = 0, found = 0;
                var comets = new DataAccessLayer().getAllCometsAsList(ref total, ref found);
                Assert.Equal(2, total);
                Assert.Equal("2P/Encke", Assert.Single(comets).DesignationAndName);
            }
            finally
            {
                if (shipped != null) File.WriteAllText(file, shipped);
            }
        }

        /// <summary>
        /// Comets ticked: each comet of the user's file is drawn where its orbit puts it. 2P/Encke
        /// on 2023 August 15, 00:30 BST (August 14, 23:30 UT, low in the north-east), against its
        /// place worked here from the file's elements: Kepler's equation, the orbit's P and Q
        /// vectors, and the Sun by the Astronomical Almanac's low-precision formula.
        /// </summary>
        [Fact]
        public void TickedCometsAreDrawnWhereTheirOrbitsPutThem()
        {
            DateTime ut = new DateTime(2023, 8, 14, 23, 30, 0);
            double rad = Math.PI / 180, e = 0.848339, a = 0.335950 / (1 - e), eps = 23.4392911 * rad;
            double w = 186.5473 * rad, n = 334.5678 * rad, i = 11.7814 * rad, d = (ut - new DateTime(2000, 1, 1, 12, 0, 0)).TotalDays;
            double m = 0.01720209895 / Math.Pow(a, 1.5) * (ut - new DateTime(2017, 3, 10).AddDays(0.0367)).TotalDays % (2 * Math.PI), ea = Math.PI;
            for (int k = 0; k < 50; k++) ea -= (ea - e * Math.Sin(ea) - m) / (1 - e * Math.Cos(ea));
            double x = a * (Math.Cos(ea) - e), y = a * Math.Sqrt(1 - e * e) * Math.Sin(ea);
            double g = (357.528 + 0.9856003 * d) * rad, sunR = 1.00014 - 0.01671 * Math.Cos(g) - 0.00014 * Math.Cos(2 * g);
            double lambda = (280.460 + 0.9856474 * d + 1.915 * Math.Sin(g) + 0.020 * Math.Sin(2 * g) - 1.397 * d / 36525) * rad;
            double ex = x * (Math.Cos(w) * Math.Cos(n) - Math.Sin(w) * Math.Sin(n) * Math.Cos(i)) - y * (Math.Sin(w) * Math.Cos(n) + Math.Cos(w) * Math.Sin(n) * Math.Cos(i)) + sunR * Math.Cos(lambda);
            double ey = x * (Math.Cos(w) * Math.Sin(n) + Math.Sin(w) * Math.Cos(n) * Math.Cos(i)) - y * (Math.Sin(w) * Math.Sin(n) - Math.Cos(w) * Math.Cos(n) * Math.Cos(i)) + sunR * Math.Sin(lambda);
            double ez = (x * Math.Sin(w) + y * Math.Cos(w)) * Math.Sin(i);
            double ra = (Math.Atan2(ey * Math.Cos(eps) - ez * Math.Sin(eps), ex) / rad + 360) % 360 / 15;
            double dec = Math.Asin((ey * Math.Sin(eps) + ez * Math.Cos(eps)) / Math.Sqrt(ex * ex + ey * ey + ez * ez)) / rad;
            app.OnUI(() =>
            {
                frmPlanisphere chart = Open();
                ((CheckBox)Find(chart, "chkDisplayComets")).Checked = true;
                ((DateTimePicker)Find(chart, "dtpTimeLocal")).Value = ut.AddHours(1);
                ((DateTimePicker)Find(chart, "dtpDateLocal")).Value = ut.AddHours(1).Date;
                Hover(chart, Where(chart, ra, dec, ut));
                Assert.StartsWith("2P/Encke", Text(chart, "txtItemDescription"));
                Assert.InRange((DSODataForPlotting.currentDSOobject.raDouble - ra) * 15, -0.1, 0.1);
                Assert.InRange(DSODataForPlotting.currentDSOobject.decDouble - dec, -0.1, 0.1);
                chart.Close();
            });
        }

        /// <summary>
        /// Opens the planisphere from the menu for the night at Greenwich (or another latitude),
        /// stars to magnitude 2, in a window large enough to tell stars apart.
        /// </summary>
        private frmPlanisphere Open(double pLatitude = Latitude)
        {
            MyAppSettings settings = MyAppSettings.Load(globalConsts.MySettingsFile);
            settings.UserTZID = "Europe/London";
            settings.Save(globalConsts.MySettingsFile);
            globalSettings.setUsersLocation(pLatitude, 0.0);
            app.ClickMenu("mnuStarChartsPlanisphere");
            frmPlanisphere chart = app.Main.MdiChildren.OfType<frmPlanisphere>().Single();
            ((CheckBox)Find(chart, "chkSyncTimeToNow")).Checked = false;
            chart.WindowState = FormWindowState.Normal;
            chart.Size = new Size(1000, 800);
            Find(chart, "txtDisplayStarsToMag").Text = "2";
            ((DateTimePicker)Find(chart, "dtpDateLocal")).Value = Night.Date;
            ((DateTimePicker)Find(chart, "dtpTimeLocal")).Value = Night;
            return chart;
        }

        /// <summary>
        /// Where the chart box shows a star at the time: altitude and azimuth from the hour angle
        /// (mean sidereal time by the U.S. Naval Observatory's formula, GMST = 18.697374558 +
        /// 24.06570982441908 D hours, D days from JD 2451545.0), then the planisphere's projection.
        /// </summary>
        private static Point Where(frmPlanisphere pChart, double pRAHours, double pDecDeg, DateTime pUT)
        {
            double rad = Math.PI / 180;
            double days = (pUT - new DateTime(2000, 1, 1, 12, 0, 0)).TotalDays;
            double ha = ((18.697374558 + 24.06570982441908 * days) % 24 - pRAHours) * 15 * rad;
            double lat = globalSettings.UserLatitude * rad, dec = pDecDeg * rad;
            double alt = Math.Asin(Math.Sin(dec) * Math.Sin(lat) + Math.Cos(dec) * Math.Cos(lat) * Math.Cos(ha));
            double az = Math.Atan2(-Math.Cos(dec) * Math.Sin(ha), Math.Sin(dec) * Math.Cos(lat) - Math.Cos(dec) * Math.Sin(lat) * Math.Cos(ha));
            int x = 0, y = 0;
            Point centre = Field<Point>(pChart, "gPlanesphereCp"), offset = Field<Point>(pChart, "gImgCurrOffset");
            calcPlanesphere.calcPlanesphereXYfromAltAZ(alt / rad, az / rad, ref x, ref y, Field<int>(pChart, "gRotationDegrees"), Field<int>(pChart, "gPlanesphereRadius"), centre.X, centre.Y);
            return new Point(x + offset.X, y + offset.Y);
        }

        private static void Hover(Form pChart, Point pAt)
        {
            Control box = Find(pChart, "picPlanisphere");
            typeof(Control).GetMethod("OnMouseMove", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(box, new object[] { new MouseEventArgs(MouseButtons.None, 0, pAt.X, pAt.Y, 0) });
        }

        private static T Field<T>(object pForm, string pName) => (T)pForm.GetType().GetField(pName, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(pForm);
    }
}
