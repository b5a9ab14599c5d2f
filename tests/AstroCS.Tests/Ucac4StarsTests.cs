using System;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using astro;
using astro.BAL;
using AWBDALLib;
using Xunit;

namespace AstroCS.Tests
{
    /// <summary>
    /// Star Charts - UCAC4 Stars (shown while the preference includes it): the catalogue's stars
    /// within half the field width of a centre the user types, read by UCAC4Utils from the folder
    /// the UCAC4DataPath setting names. The catalogue here is a tiny one written in the real file
    /// layout.
    /// </summary>
    [Collection("The program")]
    public class Ucac4StarsTests : IDisposable
    {
        private readonly TheProgram app;
        private readonly string catalogue = Path.Combine(Path.GetTempPath(), "AstroCS.Tests.ucac4." + Guid.NewGuid().ToString("N"));

        public Ucac4StarsTests(TheProgram pApp)
        {
            app = pApp;
        }

        public void Dispose()
        {
            Settings(false, "");
            if (Directory.Exists(catalogue))
                Directory.Delete(catalogue, true);
        }

        /// <summary>Sets the two UCAC4 preferences as the preferences screen saves them.</summary>
        private static void Settings(bool pEnabled, string pPath)
        {
            MyAppSettings s = MyAppSettings.Load(globalConsts.MySettingsFile);
            s.UCAC4Enabled = pEnabled;
            s.UCAC4DataPath = pPath;
            s.Save(globalConsts.MySettingsFile);
            globalSettings.InitGlobals();
        }

        private static double[][] Loaded() => ChartObjectsDataSets.starsUCAC4.pos.Take(ChartObjectsDataSets.starsUCAC4.TotalStars)
            .Select(p => new[] { Math.Round(p.RA * 15.0, 3), Math.Round(p.Dec, 3) }).OrderBy(p => p[1]).ThenBy(p => p[0]).ToArray();

        [Fact]
        public void TheViewAroundATypedCentreShowsTheStarsWithinTheRadiusAndNoneOutside()
        {
            // Centre RA 16.5 h = 247.5 deg, Dec +40; the field is 1 deg wide, so the radius is 0.5 deg.
            // At Dec 40 one degree of RA spans cos 40 = 0.7660 deg of sky (worked out by hand).
            UCAC4.MakeCatalogue(catalogue,
                new[] { 247.5, 40.0, 10.0 },                    // the centre
                new[] { 247.5, 40.45, 12.0 },                   // 0.45 deg north
                new[] { 247.5 + 0.4 / 0.7660, 40.0, 11.0 },     // about 0.4 deg east
                new[] { 247.5, 40.55, 9.0 },                    // 0.55 deg north: outside
                new[] { 247.5 - 0.6 / 0.7660, 40.0, 9.5 },      // about 0.6 deg west: outside
                new[] { 10.0, -20.0, 8.0 });                    // far away
            MenuStrip menu = app.Main.Controls.OfType<MenuStrip>().Single();
            var starCharts = (ToolStripMenuItem)menu.Items["mnuStarCharts"];
            bool offeredWhenOff = true, offeredWhenOn = false;
            frmChartUCAC4StarsView view = null;
            var said = app.Answering(() =>
            {
                Settings(false, catalogue);
                starCharts.ShowDropDown();
                offeredWhenOff = starCharts.DropDownItems["mnuStarChartsUCAC4"].Available;
                starCharts.HideDropDown();
                Settings(true, catalogue);
                starCharts.ShowDropDown();
                offeredWhenOn = starCharts.DropDownItems["mnuStarChartsUCAC4"].Available;
                starCharts.HideDropDown();

                app.ClickMenu("mnuStarChartsUCAC4");
                view = Application.OpenForms.OfType<frmChartUCAC4StarsView>().Single();
                view.txtRA.Text = "16.5";
                view.txtDec.Text = "40";
                view.btnShow.PerformClick();
            });
            Assert.Empty(said);
            Assert.False(offeredWhenOff);
            Assert.True(offeredWhenOn);

            app.OnUI(() =>
            {
                Assert.Equal("3 stars within 0.5\u00b0", view.lblStatus.Text);
                Assert.Equal(new[] { new[] { 247.5, 40.0 }, new[] { Math.Round(247.5 + 0.4 / 0.7660, 3), 40.0 }, new[] { 247.5, 40.45 } }, Loaded());
                view.Close();
            });
            // The centre typed is the one the menu opens on next time.
            Assert.Equal(16.5, globalSettings.UCAC4mainMenuRA, 6);
            Assert.Equal(40.0, globalSettings.UCAC4mainMenuDec, 6);
        }

        /// <summary>A cone across 0h of RA finds the stars on both sides, in hours.</summary>
        [Fact]
        public void TheConeQueryAcrossNoughtHoursFindsTheStarsOnBothSides()
        {
            UCAC4.MakeCatalogue(catalogue,
                new[] { 359.95, 0.0, 12.0 },    // 0.1 deg east of the centre
                new[] { 0.2, 0.0, 12.0 },       // 0.35 deg east, past 0h
                new[] { 0.4, 0.0, 12.0 },       // 0.55 deg east: outside
                new[] { 359.85, 0.45, 12.0 },   // 0.45 deg north
                new[] { 359.85, -0.55, 12.0 }); // 0.55 deg south: outside
            string path = globalSettings.UCAC4DataPath;
            try
            {
                globalSettings.UCAC4DataPath = catalogue;
                // 359.85 deg = 23.99 h.
                Assert.Equal(3, UCAC4Utils.getUCAC4stars(23.99, 0.0, 0.5));
            }
            finally
            {
                globalSettings.UCAC4DataPath = path;
            }
            Assert.Equal(new[] { new[] { 0.2, 0.0 }, new[] { 359.95, 0.0 }, new[] { 359.85, 0.45 } }, Loaded());
            Assert.Equal(0.2 / 15.0, ChartObjectsDataSets.starsUCAC4.pos.Take(3).Min(p => p.RA), 5);
        }
    }
}
