using System;
using System.Globalization;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using astro;
using astro.BAL;
using Xunit;
using static AstroCS.Tests.Screens;

namespace AstroCS.Tests
{
    /// <summary>The star charts' clocks (frmClocks in the planisphere) show local, universal and sidereal time and the Julian date for the settings' place.</summary>
    [Collection("The program")]
    public class ClocksTests
    {
        private readonly TheProgram app;

        public ClocksTests(TheProgram pApp)
        {
            app = pApp;
        }

        [Fact]
        public void ClocksShowUniversalAndSiderealTimeForThePlaceInTheSettingsInWholeSeconds()
        {
            app.OnUI(() =>
            {
                // The settings' zone is the machine's, whose clock the screen reads as local time.
                MyAppSettings settings = MyAppSettings.Load(globalConsts.MySettingsFile);
                settings.UserTZID = TimeZoneInfo.Local.Id;
                settings.Save(globalConsts.MySettingsFile);
                globalSettings.setUsersLocation(40.0, -105.0);
                globalSettings.StarChartsShowClocks = true;

                app.ClickMenu("mnuStarChartsPlanisphere");
                Form chart = app.Main.MdiChildren.OfType<frmPlanisphere>().Single();
                Form clocks = chart.Controls.Find("UCclocks", true).Single().Controls.OfType<frmClocks>().Single();
                DateTime utc = DateTime.UtcNow;
                string ut = Text(clocks, "txtUT"), lst = Text(clocks, "txtLST"), jd = Text(clocks, "txtJD");
                // Longitudes stepping LST down a quarter second at a time over a minute bring its seconds
                // through 59.5 to 59.99, never shown as 60 (a tick meanwhile only goes back over them).
                MethodInfo display = typeof(frmClocks).GetMethod("DisplayTimes", BindingFlags.NonPublic | BindingFlags.Instance);
                for (int k = 244; k >= 0; k--)
                {
                    globalSettings.UserLongitude = k / 960.0;
                    display.Invoke(clocks, null);
                    Assert.InRange(int.Parse(Text(clocks, "txtLST").Substring(6), CultureInfo.InvariantCulture), 0, 59);
                }
                // A zone half an hour off the whole hours (India, +05:30) shows the same universal time.
                string machineZone = Environment.GetEnvironmentVariable("TZ");
                Environment.SetEnvironmentVariable("TZ", "Asia/Kolkata");
                TimeZoneInfo.ClearCachedData();
                try
                {
                    settings.UserTZID = TimeZoneInfo.Local.Id;
                    settings.Save(globalConsts.MySettingsFile);
                    globalSettings.InitGlobals();
                    display.Invoke(clocks, null);
                    Assert.InRange(Math.Abs(Seconds(Text(clocks, "txtUT")) - Seconds(DateTime.UtcNow.ToString("HH:mm:ss", CultureInfo.InvariantCulture))), 0, 2);
                }
                finally
                {
                    Environment.SetEnvironmentVariable("TZ", machineZone);
                    TimeZoneInfo.ClearCachedData();
                    settings.UserTZID = TimeZoneInfo.Local.Id;
                    settings.Save(globalConsts.MySettingsFile);
                    globalSettings.InitGlobals();
                }
                chart.Close();
                globalSettings.StarChartsShowClocks = false;

                Assert.InRange(Math.Abs(Seconds(ut) - Seconds(utc.ToString("HH:mm:ss", CultureInfo.InvariantCulture))), 0, 2);
                // Mean sidereal time by the U.S. Naval Observatory's formula:
                // GMST = 18.697374558 + 24.06570982441908 D hours, D days from JD 2451545.0.
                double julian = (utc - new DateTime(1970, 1, 1)).TotalDays + 2440587.5;
                double expectedLST = (18.697374558 + 24.06570982441908 * (julian - 2451545.0) - 105.0 / 15.0) % 24.0;
                if (expectedLST < 0) expectedLST += 24.0;
                double gap = Math.Abs(Seconds(lst) - expectedLST * 3600.0);
                Assert.InRange(Math.Min(gap, 86400 - gap), 0, 3);
                Assert.InRange(double.Parse(jd, CultureInfo.InvariantCulture), julian - 0.0002, julian + 0.0002);
            });
        }

        private static double Seconds(string pHMS)
        {
            string[] parts = pHMS.Split(':');
            return int.Parse(parts[0], CultureInfo.InvariantCulture) * 3600 + int.Parse(parts[1], CultureInfo.InvariantCulture) * 60 + int.Parse(parts[2], CultureInfo.InvariantCulture);
        }
    }
}
