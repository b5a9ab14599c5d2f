/*
 * Drives the Planetary & Lunar Data screen on the running program's UI thread and checks its
 * output against published values within set tolerances. Each test calls Open, which sets London
 * as the time zone and location, closes any leftover screen, opens a new one from the menu and
 * runs Calculate. The test then reads grids, text boxes and images. The animation tests split
 * their work over several OnUI calls, with Thread.Sleep outside them, so the screen's animation
 * can run between the checks. The last test calls jupiterMoons directly and opens no screen.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using astro;
using astro.BAL;
using AWBSolarSystem;
using JupiterSatsEventList = AWBSolarSystem.JupiterSatsEventList;
using Xunit;

namespace AstroCS.Tests
{
    /// <summary>
    /// Solar System - Planetary &amp; Lunar Data, for a local date and time in London: each tab's
    /// values against published ones (the source is given in each test).
    /// </summary>
    [Collection("The program")]
    public class PlanetaryAndLunarDataTests
    {
        /// <summary>
        /// Program instance shared across the "The program" collection; every touch of a form goes
        /// through its OnUI.
        /// </summary>
        private readonly TheProgram app;

        public PlanetaryAndLunarDataTests(TheProgram pApp)
        {
            app = pApp;
        }

        /// <summary>Opens the screen from the menu and calculates for pLocal (London clock time).</summary>
        private frmSolarSystemPlanets Open(DateTime pLocal)
        {
            // The time zone is saved and the location set before the menu click, because every
            // expected time below is London's.
            MyAppSettings settings = MyAppSettings.Load(globalConsts.MySettingsFile);
            settings.UserTZID = "Europe/London";
            settings.Save(globalConsts.MySettingsFile);
            globalSettings.setUsersLocation(51.5074, -0.1278);
            // A screen a failed test left open goes first.
            foreach (frmSolarSystemPlanets left in app.Main.MdiChildren.OfType<frmSolarSystemPlanets>().ToList())
                left.Close();
            app.ClickMenu("mnuSolarSystemPlanetaryLunarData");
            // Single throws if the menu opened no screen or more than one, which is why leftover
            // screens are closed first.
            frmSolarSystemPlanets screen = app.Main.MdiChildren.OfType<frmSolarSystemPlanets>().Single();
            Calculate(screen, pLocal);
            return screen;
        }

        private static void Calculate(frmSolarSystemPlanets pScreen, DateTime pLocal)
        {
            // Both pickers are set before the click so the calculation uses the new moment; the
            // date picker gets the date alone.
            pScreen.dtpDateLocal.Value = pLocal.Date;
            pScreen.dtpTimeLocal.Value = pLocal;
            pScreen.btnCalculate.PerformClick();
        }

        /// <summary>
        /// Searches nested controls too; Single throws on a missing or repeated name, and the cast
        /// throws on the wrong control type.
        /// </summary>
        private static T Find<T>(Form pForm, string pName) where T : Control => (T)pForm.Controls.Find(pName, true).Single();

        /// <summary>
        /// Compares each row's cell as invariant text; Single throws unless exactly one row
        /// matches.
        /// </summary>
        private static DataGridViewRow Row(DataGridView pGrid, string pColumn, string pValue) => pGrid.Rows.Cast<DataGridViewRow>().Single(r => Convert.ToString(r.Cells[pColumn].Value, CultureInfo.InvariantCulture) == pValue);

        /// <summary>
        /// Strips a trailing percent sign and parses with a '.' decimal point whatever the
        /// machine's culture, so "98.7%" gives 98.7.
        /// </summary>
        private static double Number(object pCell) => double.Parse(Convert.ToString(pCell, CultureInfo.InvariantCulture).TrimEnd('%'), CultureInfo.InvariantCulture);

        /// <summary>
        /// Hours(21, 4, 41.5) = 21 + 0.066667 + 0.011528 = 21.078194.
        /// </summary>
        private static double Hours(int h, int m, double s) => h + m / 60.0 + s / 3600.0;

        [Fact]
        public void PlanetsGeocentricMatchThePublishedPlace()
        {
            app.OnUI(() =>
            {
                // London midnight in December is GMT, so this is the example's 0h UT.
                frmSolarSystemPlanets screen = Open(new DateTime(1992, 12, 20, 0, 0, 0));

                // J. Meeus, Astronomical Algorithms, example 33.a: Venus 1992 December 20, 0h:
                // RA 21h04m41.5s, Dec -18 53 17.
                DataGridViewRow venus = Row(screen.grdPlanets2, "name", "Venus");
                // The expected strings drop the seconds rather than round them: rounding 41.5 s
                // would give 21:05.
                Assert.Equal("21:04", venus.Cells["rastr"].Value);
                Assert.Equal("-18:53", venus.Cells["decstr"].Value);

                // Sunrise and sunset in London on 20 December (published almanac times): 08:03
                // and 15:53 GMT.
                Assert.InRange(TimeSpan.Parse(screen.txtSunRiseHorzon.Text, CultureInfo.InvariantCulture).TotalMinutes, 8 * 60 + 1, 8 * 60 + 5);
                // 15*60+51 = 951 and 15*60+55 = 955 minutes, a two-minute window either side of
                // 15:53. The sunrise check above works the same way around 08:03.
                Assert.InRange(TimeSpan.Parse(screen.txtSunSetHorizon.Text, CultureInfo.InvariantCulture).TotalMinutes, 15 * 60 + 51, 15 * 60 + 55);

                // The graph follows the chosen planet: Jupiter, high before dawn, rises.
                Image before = screen.pbPlanetsAltAzGraph.Image;
                // Selects the fourth row. NotSame checks only that a new Image object was
                // assigned, not that its pixels differ.
                screen.grdPlanets2.CurrentCell = screen.grdPlanets2.Rows[3].Cells["name"];
                Assert.NotSame(before, screen.pbPlanetsAltAzGraph.Image);
                // The no-rise notice must stay hidden for a planet that does rise.
                Assert.False(screen.txtNoPlanetRise.Visible);
                screen.Close();
            });
        }

        [Fact]
        public void MonthlyMoonShowsTheMonthsFullAndNewMoon()
        {
            app.OnUI(() =>
            {
                // Full moon 22 June 2024 01:08 UT, new moon 6 June 2024 12:38 UT (published
                // phase dates); London keeps BST (UT + 1) in June.
                frmSolarSystemPlanets screen = Open(new DateTime(2024, 6, 22, 2, 8, 0));
                // 02:08 BST is 01:08 UT, the full moon itself, so the phase must read 98 to 100
                // percent.
                Assert.InRange(Number(screen.txtMoonPhase.Text), 98, 100);
                screen.tcResults.SelectedTab = screen.tpMonthlyMoon;
                Assert.Equal("Moon Data for June 2024", screen.lblMonthlyMoonTitle.Text);
                // The day labels are zero-based: txtLabel_21 is the 22nd. June's 30th day is
                // txtLabel_29, and txtLabel_30, a 31st, is hidden.
                Assert.True(screen.txtLabel_29.Visible);
                Assert.False(screen.txtLabel_30.Visible);
                Assert.Equal("Sat 22", screen.txtLabel_21.Text);

                // OnEnter is protected, so reflection raises Enter as if focus had moved to the
                // label, with no real focus needed.
                MethodInfo onEnter = typeof(Control).GetMethod("OnEnter", BindingFlags.NonPublic | BindingFlags.Instance);
                onEnter.Invoke(screen.txtLabel_21, new object[] { EventArgs.Empty });
                Assert.StartsWith("Moon Data for 22/06/2024", screen.FrameMoon.Text);
                Assert.InRange(Number(screen.txtMonthlyMoonPhase.Text), 98, 100);
                // txtLabel_5 is 6 June, the new moon day, so the phase falls to 0–2 percent.
                onEnter.Invoke(screen.txtLabel_5, new object[] { EventArgs.Empty });
                Assert.InRange(Number(screen.txtMonthlyMoonPhase.Text), 0, 2);
                screen.Close();
            });
        }

        [Fact]
        public void MoonInfoGivesTheDistanceAndTheYearsNewAndFullMoons()
        {
            app.OnUI(() =>
            {
                // J. Meeus, Astronomical Algorithms, example 47.a: 1992 April 12, 0h, the Moon is
                // 368409.7 km away; London keeps BST in April.
                frmSolarSystemPlanets screen = Open(new DateTime(1992, 4, 12, 1, 0, 0));
                // 01:00 BST on 12 April is 00:00 UT, the example's moment.
                TextBox now = Find<TextBox>(screen, "txtMoonDistanceNow");
                // Only the first space-separated token is parsed, with thousands separators
                // allowed; the tolerance is 1500 km either way.
                Assert.InRange(double.Parse(now.Text.Split(' ')[0], NumberStyles.AllowThousands, CultureInfo.InvariantCulture), 368409.7 - 1500, 368409.7 + 1500);

                // 2024's full and new moons (published phase dates, UT): 12 full, 13 new.
                Calculate(screen, new DateTime(2024, 6, 22, 12, 0, 0));
                // Recalculating at a 2024 date refills the same screen's grid for that year.
                DataGridView grid = Find<DataGridView>(screen, "dgMoonNewFullDates");
                // Both columns share rows, so blank cells in the shorter column are filtered out
                // before comparing.
                List<string> full = grid.Rows.Cast<DataGridViewRow>().Select(r => (string)r.Cells["FullMoonDate"].Value).Where(s => s != "").ToList();
                List<string> fresh = grid.Rows.Cast<DataGridViewRow>().Select(r => (string)r.Cells["NewMoonDate"].Value).Where(s => s != "").ToList();
                Assert.Equal(new[] { "25 Jan 2024", "24 Feb 2024", "25 Mar 2024", "23 Apr 2024", "23 May 2024", "22 Jun 2024", "21 Jul 2024", "19 Aug 2024", "18 Sep 2024", "17 Oct 2024", "15 Nov 2024", "15 Dec 2024" }, full);
                // Thirteen new moons, because 30 Dec 2024 also falls in the year.
                Assert.Equal(new[] { "11 Jan 2024", "09 Feb 2024", "10 Mar 2024", "08 Apr 2024", "08 May 2024", "06 Jun 2024", "05 Jul 2024", "04 Aug 2024", "03 Sep 2024", "02 Oct 2024", "01 Nov 2024", "01 Dec 2024", "30 Dec 2024" }, fresh);
                Assert.NotNull(Find<PictureBox>(screen, "pbMoonDistance").Image);
                screen.Close();
            });
        }

        [Fact]
        public void PlanetsHeliocentricMatchThePublishedPlacesAndAnimate()
        {
            DateTime start = new DateTime(1992, 12, 20, 0, 0, 0);
            // Declared outside the lambdas so the later OnUI calls reach the same form.
            frmSolarSystemPlanets screen = null;
            app.OnUI(() =>
            {
                // J. Meeus, Astronomical Algorithms, examples 32.a and 33.a, 1992 December 20,
                // 0h: Venus L 26.114, B -2.621, R 0.724603 AU; the Earth L 88.357, R 0.983693 AU.
                screen = Open(start);
                DataGridViewRow venus = Row(screen.grdEcliptic, "planet", "Venus");
                Assert.InRange(Number(venus.Cells["long"].Value), 26.114 - 0.05, 26.114 + 0.05);
                Assert.InRange(Number(venus.Cells["lat"].Value), -2.621 - 0.05, -2.621 + 0.05);
                Assert.InRange(Number(venus.Cells["au"].Value), 0.7246 - 0.0005, 0.7246 + 0.0005);
                DataGridViewRow earth = Row(screen.grdEcliptic, "planet", "Earth");
                Assert.InRange(Number(earth.Cells["long"].Value), 88.357 - 0.05, 88.357 + 0.05);
                Assert.InRange(Number(earth.Cells["au"].Value), 0.9837 - 0.0005, 0.9837 + 0.0005);
                // Only four rows are expected in the grid.
                Assert.Equal(4, screen.grdEcliptic.Rows.Count);
                screen.tcResults.SelectedTab = screen.tpEcliptic;
                // Each animation step should move the date on by this many days.
                screen.nudHelioEclipticAnimationDays.Value = 10;
                screen.btnEclipticAnimate.PerformClick();
            });
            // Slept off the UI thread, so the animation timer can advance the screen meanwhile.
            Thread.Sleep(2000);
            DateTime stoppedAt = DateTime.MinValue;
            app.OnUI(() =>
            {
                // At least 20 days means at least two 10-day steps ran; a failure message shows
                // the date reached.
                Assert.True(screen.dtpDateLocal.Value >= start.AddDays(20), screen.dtpDateLocal.Value.ToString(CultureInfo.InvariantCulture));
                // The second click stops the animation; the date is read only after stopping, as
                // the stopping point.
                screen.btnEclipticAnimate.PerformClick();
                stoppedAt = screen.dtpDateLocal.Value;
                Assert.Equal("Start Animation", screen.btnEclipticAnimate.Text);
            });
            // If the timer were still running, the date would move during this pause and the next
            // check would fail.
            Thread.Sleep(800);
            app.OnUI(() =>
            {
                Assert.Equal(stoppedAt, screen.dtpDateLocal.Value);
                screen.Close();
            });
        }

        [Fact]
        public void CelestialEclipticPlacesVenusAtItsLongitudeAndAnimates()
        {
            frmSolarSystemPlanets screen = null;
            app.OnUI(() =>
            {
                // J. Meeus, Astronomical Algorithms, example 33.a: Venus 1992 December 20, 0h, at
                // ecliptic longitude 313.08, latitude -2.08: on the band (longitude 360 at the
                // left edge, 768 pixels for 360 degrees) that is near x 100, y 94.
                screen = Open(new DateTime(1992, 12, 20, 0, 0, 0));
                // Cast to Bitmap so single pixels can be read.
                var band = (Bitmap)screen.pbCelestial.Image;
                // Venus is expected in khaki on this band.
                int venus = Color.Khaki.ToArgb();
                bool found = false;
                // x = (360 − 313.08) × 768 / 360 ≈ 100.1. Searching a 9 by 9 block around (100,
                // 94) allows for rounding and the marker's size.
                for (int x = 96; x <= 104; x++)
                    for (int y = 90; y <= 98; y++)
                        found |= band.GetPixel(x, y).ToArgb() == venus;
                Assert.True(found);
                Assert.Equal("20 Dec 1992", screen.lblCelestialEclipticCurrDate.Text);
                screen.tcResults.SelectedTab = screen.tpCelestial;
                screen.btnCelestialEclipticAnimate.PerformClick();
            });
            Thread.Sleep(1500);
            app.OnUI(() =>
            {
                // One click stops the animation, which must have moved the date label and disabled
                // its timer.
                screen.btnCelestialEclipticAnimate.PerformClick();
                Assert.NotEqual("20 Dec 1992", screen.lblCelestialEclipticCurrDate.Text);
                Assert.Equal("Start Animation", screen.btnCelestialEclipticAnimate.Text);
                Assert.False(screen.TmrAnimateCelestialEcliptic.Enabled);
                screen.Close();
            });
        }

        [Fact]
        public void JupitersMoonsListTheNightsEventsAndMoveWithTheTime()
        {
            app.OnUI(() =>
            {
                // The triple shadow transit of 24 January 2015 (published, e.g. Sky & Telescope):
                // the shadows of Io, Europa and Callisto were on Jupiter together from 06:28 to
                // 06:56 UT.
                frmSolarSystemPlanets screen = Open(new DateTime(2015, 1, 24, 6, 40, 0));
                // ToList copies the bound list, so the checks read a fixed set of events.
                List<JupiterSatsEventList> events = ((List<JupiterSatsEventList>)screen.GridJupiterEvents.DataSource).ToList();
                // Single requires exactly one event of that type for that moon; times are parsed
                // as "dd/MM/yy HH:mm".
                DateTime At(string moon, string type) => DateTime.ParseExact(events.Single(e => e.satelliteName == moon && e.eventType == type).eventDtm, "dd/MM/yy HH:mm", CultureInfo.InvariantCulture);
                DateTime together = new DateTime(2015, 1, 24, 6, 28, 0), apart = new DateTime(2015, 1, 24, 6, 56, 0);
                // Each event time may sit up to 10 minutes either side of the published one.
                Assert.InRange(At("Europa", "Shd Start"), together.AddMinutes(-10), together.AddMinutes(10));
                Assert.InRange(At("Io", "Shd Finish"), apart.AddMinutes(-10), apart.AddMinutes(10));
                // Callisto's shadow must cover the whole joint span, starting before 06:28 and
                // ending after 06:56.
                Assert.True(At("Callisto", "Shd Start") < together && At("Callisto", "Shd Finish") > apart);
                // London keeps GMT in January, so 06:40 local shows as 06:40 UTC.
                Assert.Equal("24 Jan 2015 06:40:00", screen.txtJupiterDateUTC.Text);

                screen.tcResults.SelectedTab = screen.tpJupitersMoons;
                // The clone keeps the old pixels even if the picture is redrawn in place.
                var before = (Bitmap)screen.picJupitersMoons.Image.Clone();
                screen.btnJupiterAdd1Min.PerformClick();
                // One press moves the time by 10 minutes here, 06:40 to 06:50.
                Assert.Equal("24 Jan 2015 06:50:00", screen.txtJupiterDateUTC.Text);
                var after = (Bitmap)screen.picJupitersMoons.Image;
                bool moved = false;
                // Rows above y 20 are skipped; the scan stops at the first changed pixel.
                for (int x = 0; x < after.Width && !moved; x++)
                    for (int y = 20; y < after.Height && !moved; y++)
                        moved = before.GetPixel(x, y) != after.GetPixel(x, y);
                Assert.True(moved);
                // The minus button must undo the step exactly.
                screen.btnJupiterMinus1Min.PerformClick();
                Assert.Equal("24 Jan 2015 06:40:00", screen.txtJupiterDateUTC.Text);
                screen.Close();
            });
        }

        [Fact]
        public void JupitersMoonsStandWhereThePublishedExampleHasThem()
        {
            // J. Meeus, Astronomical Algorithms, example 44.a: 1992 December 16, 0h UT, in
            // Jupiter radii west of the planet: Io -3.44, Europa +7.44, Ganymede +1.24, Callisto
            // +7.08. The older method these come from is good to about a quarter of a radius.
            jupiterMoons.JovianDataAndCoordinates jdc = default;
            List<JupiterSatsEventList> events = null;
            jupiterMoons.gDailyVisibility[] daily = null;
            // The call fills all three ref outputs.
            new jupiterMoons().calcJupiterPoistionAndEvents(new DateTime(1992, 12, 16, 0, 0, 0), ref jdc, ref events, ref daily);
            double[] published = { -3.44, 7.44, 1.24, 7.08 };
            for (int m = 0; m < 4; m++)
                Assert.InRange(jdc.X[m], published[m] - 0.25, published[m] + 0.25);
            // Sorting by X gives Io −3.44, Ganymede 1.24, Callisto 7.08 and Europa 7.44. Callisto
            // and Europa are only 0.36 apart, so this order check rules out a swap that the ±0.25
            // bands would still allow.
            Assert.Equal(new[] { 0, 2, 3, 1 }, Enumerable.Range(0, 4).OrderBy(m => jdc.X[m]).ToArray());
            // The daily visibility table must hold 25 entries.
            Assert.Equal(25, daily.Length);
        }
    }
}
