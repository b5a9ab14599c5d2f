/*
 * Drives the observer's-horizon screen from the program's menu with simulated mouse events,
 * dragging the point at azimuth 90 from altitude 0 up to altitude 30 and saving it. It then reads
 * ChartHorizonPoints.xml in the user folder, and reloads the profile through DataAccessLayer to
 * check that ChartObjectsDataSets.UserHorizonPoints holds the new point.
 */
using System;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using System.Xml.Linq;
using astro;
using astro.PL.StarCharts;
using AWBDALLib;
using Xunit;

namespace AstroCS.Tests
{
    /// <summary>Setup - Define Observer's Horizon: points dragged in altitude and saved to ChartHorizonPoints.xml.</summary>
    [Collection("The program")]
    public class ChartHorizonTests
    {
        private readonly TheProgram app;

        public ChartHorizonTests(TheProgram pApp)
        {
            app = pApp;
        }

        /// <summary>
        /// Calls Control's protected On&lt;pEvent&gt; method by reflection with a left-button
        /// MouseEventArgs, so the screen's own handlers run as if the user pressed, moved or
        /// released at pX, pY; pEvent must name such a method, as "MouseDown".
        /// </summary>
        private static void Mouse(PictureBox pBox, string pEvent, int pX, int pY)
        {
            typeof(Control).GetMethod("On" + pEvent, BindingFlags.NonPublic | BindingFlags.Instance)
                .Invoke(pBox, new object[] { new MouseEventArgs(MouseButtons.Left, 1, pX, pY, 0) });
        }

        [Fact]
        public void APointDraggedUpIsSavedAndTheChartsReadTheNewProfile()
        {
            // The charts have read the profile shipped on a clean machine (flat at the horizon).
            new DataAccessLayer().getAllUserHorizonPoints();
            frmDefineChartHorizon screen = null;
            var said = app.Answering(() =>
            {
                app.ClickMenu("mnuSetupChartHorizon");
                screen = app.Main.MdiChildren.OfType<frmDefineChartHorizon>().Single();
                PictureBox box = screen.picBoxMain;
                // Where the screen draws azimuth 90 at altitude 0, and the height for altitude 30
                // (its grid has a 40 pixel margin on each side).
                double scaleX = (box.Width - 80) / 360.0, scaleY = (box.Height - 80) / 90.0;
                // Altitude 0 is the grid's bottom edge, 40 + 90 * scaleY from the top. Example: a
                // 440 by 260 box gives scaleX 1 and scaleY 2, so x = 130, y = 220 and y30 = 260 -
                // 40 - 60 = 160.
                int x = (int)(40 + 90 * scaleX), y = (int)(40 + 90 * scaleY);
                int y30 = box.Height - 40 - (int)Math.Ceiling(30 * scaleY);
                Mouse(box, "MouseDown", x, y);
                // The move halfway between press and release makes the drag pass through an
                // in-between height, as a real drag would.
                Mouse(box, "MouseMove", x, (y + y30) / 2);
                Mouse(box, "MouseUp", x, y30);
                Assert.Equal("30" + globalConsts.gDeg, screen.txtDebug.Text);
                screen.BtnSave.PerformClick();
                screen.Close();
            });
            // Answering collected every message box shown during the step; the save confirmation
            // is the only one.
            Assert.Equal(new[] { "Horizon datapoints saved" }, said);

            var saved = XDocument.Load(Path.Combine(app.UserFolder, "ChartHorizonPoints.xml")).Root.Elements("row")
                .Select(r => new Point((int)r.Element("X"), (int)r.Element("Y"))).ToList();
            // Only the dragged point rose: its neighbour at azimuth 80 is still at altitude 0.
            Assert.Equal(37, saved.Count);
            Assert.Contains(new Point(90, 30), saved);
            Assert.Contains(new Point(80, 0), saved);

            // Reading the file again after the save fills the charts' shared list with the new
            // profile.
            new DataAccessLayer().getAllUserHorizonPoints();
            Assert.Contains(new Point(90, 30), ChartObjectsDataSets.UserHorizonPoints);
        }
    }
}
