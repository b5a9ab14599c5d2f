using System;
using Xunit;

namespace AstroCS.Tests
{
    /// <summary>
    /// The astronomy the C# screens rest on, against worked examples published in J. Meeus,
    /// Astronomical Algorithms (2nd ed.), and the sun's rising and setting where it does not or
    /// late: the numbers are given in each test.
    /// </summary>
    public class AlmanacTests
    {
        private static double Hours(int h, int m, double s) => h + m / 60.0 + s / 3600.0;

        [Fact]
        public void SunsPlaceMatchesThePublishedValue()
        {
            // Example 25.a: 1992 October 13, 0h: RA 13h13m31.4s, Dec -7 47 06.
            double ra = 0, dec = 0, au = 0;
            new AWBSunLib.Sun().SunRADec(13, 10, 1992, 0, 0, 0, 0, ref ra, ref dec, ref au);
            Assert.InRange(ra, Hours(13, 13, 31.4) - 0.003, Hours(13, 13, 31.4) + 0.003);
            Assert.InRange(dec, -Hours(7, 47, 6) - 0.01, -Hours(7, 47, 6) + 0.01);
            Assert.InRange(au, 0.9975, 0.9979);
        }

        [Fact]
        public void InPolarDayTheSunIsUpAllDayAndItSetsAfterMidnightWhereItSetsLate()
        {
            // 70 N 25 E at the June and December solstices: the sun neither sets nor rises.
            var sun = new AWBSunLib.Sun();
            sun.SunRiseSet(new DateTime(2026, 6, 21), 0, 1, 25, 70);
            Assert.Equal((0.0, 24.0, "-"), (sun.HorizonSunRise.eventTimeDbl, sun.HorizonSunSet.eventTimeDbl, sun.HorizonSunRise.eventTimeStr));
            sun.SunRiseSet(new DateTime(2026, 12, 21), 0, 1, 25, 70);
            Assert.Equal(sun.HorizonSunRise.eventTimeDbl, sun.HorizonSunSet.eventTimeDbl);
            // Almanac, Reykjavik 21 June 2026 (UTC): sunrise 02:55, sunset 00:03 the next day.
            sun.SunRiseSet(new DateTime(2026, 6, 21), 0, 0, -21.94, 64.15);
            Assert.InRange(sun.HorizonSunSet.eventTimeDbl, 24.05 - 0.05, 24.05 + 0.05);
        }
    }
}
