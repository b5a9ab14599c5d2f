using System;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Reflection;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using astro;
using astro.BAL;
using Xunit;

namespace AstroCS.Tests
{
    /// <summary>Solar System - Sun and Moon Presence draws a month of sunrise and sunset and a day of the moon for the settings' place.</summary>
    [Collection("The program")]
    public class SunMoonPresenceTests
    {
        private readonly TheProgram app;

        public SunMoonPresenceTests(TheProgram pApp)
        {
            app = pApp;
        }

        [Fact]
        public void AMonthOfSunAndTheMoonAreDrawnForThePlaceInTheSettings()
        {
            app.OnUI(() =>
            {
                MyAppSettings settings = MyAppSettings.Load(globalConsts.MySettingsFile);
                settings.UserTZID = "Europe/London";
                settings.Save(globalConsts.MySettingsFile);
                globalSettings.setUsersLocation(51.5074, -0.1278);

                app.ClickMenu("mnuSolarSystemSunMoonPresence");
                FrmSunMoonPresence screen = app.Main.MdiChildren.OfType<FrmSunMoonPresence>().Single();
                screen.dtpDate.Value = new DateTime(2024, 6, 21);

                // One yellow bar per day of June, from sunrise to sunset.
                var sun = (Bitmap)screen.picSun.Image;
                int bars = 0;
                bool inBar = false;
                for (int x = 0; x < sun.Width; x++)
                {
                    bool yellow = Enumerable.Range(0, sun.Height).Any(y => sun.GetPixel(x, y).ToArgb() == Color.Yellow.ToArgb());
                    if (yellow && !inBar) bars++;
                    inBar = yellow;
                }
                Assert.Equal(30, bars);

                // London, 21 June 2024 (published rise and set times): sunrise 04:43 BST, sunset
                // 21:21 BST. The mouse over day 21 of the graph shows them.
                typeof(Control).GetMethod("OnMouseMove", BindingFlags.NonPublic | BindingFlags.Instance)
                    .Invoke(screen.picSun, new object[] { new MouseEventArgs(MouseButtons.None, 0, 21 * 23, 100, 0) });
                Match times = Regex.Match(screen.txtSunRiseSet.Text, @"Rise: (\d\d):(\d\d)\s+Set: (\d\d):(\d\d)");
                Assert.True(times.Success, screen.txtSunRiseSet.Text);
                Assert.InRange(Minutes(times, 1) - (4 * 60 + 43), -2, 2);
                Assert.InRange(Minutes(times, 3) - (21 * 60 + 21), -2, 2);
                // Day 21's bar stands 30 + 20 x 23 = 490 pixels in; just to its right is still day 21.
                typeof(Control).GetMethod("OnMouseMove", BindingFlags.NonPublic | BindingFlags.Instance)
                    .Invoke(screen.picSun, new object[] { new MouseEventArgs(MouseButtons.None, 0, 498, 100, 0) });
                Assert.StartsWith(new DateTime(2024, 6, 21).ToLongDateString(), screen.txtSunRiseSet.Text);

                // Full moon was on 22 June 2024 at 01:08 UT, so the moon of 21 June is almost full
                // and up through the short night.
                Match phase = Regex.Match(screen.txtMoonDayData.Text, @"Phase: (\d+) %");
                Assert.InRange(int.Parse(phase.Groups[1].Value, CultureInfo.InvariantCulture), 95, 100);
                Assert.NotNull(screen.picMoonAltAz.Image);
                screen.Close();
            });
        }

        private static int Minutes(Match pMatch, int pGroup) => int.Parse(pMatch.Groups[pGroup].Value, CultureInfo.InvariantCulture) * 60 + int.Parse(pMatch.Groups[pGroup + 1].Value, CultureInfo.InvariantCulture);
    }
}
