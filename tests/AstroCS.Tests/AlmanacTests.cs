using System;
using AWBDALLib;
using EvroRio;
using Xunit;

namespace AstroCS.Tests
{
    /// <summary>
    /// The astronomy the C# screens rest on, against worked examples published in J. Meeus,
    /// Astronomical Algorithms (2nd ed.): the examples' numbers are given in each test.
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
        public void MoonsPlaceMatchesThePublishedValue()
        {
            // Example 47.a: 1992 April 12, 0h: RA 134.688470 degrees, Dec 13.768368, distance
            // 368409.7 km. Seen from the point under the moon (latitude = Dec, longitude = RA less
            // Greenwich sidereal time, 200.442224 by formula 12.4, worked out by hand) its place is the
            // geocentric one.
            double ra = 0, dec = 0, km = 0, parallax = 0;
            new AWBMoonLib.MoonPoistion().CalcMoonRADec(new DateTime(1992, 4, 12), 0, 0, 0, 0, 13.768368, 134.688470 - 200.442224, ref ra, ref dec, ref km, ref parallax);
            Assert.InRange(ra * 15.0, 134.688470 - 0.3, 134.688470 + 0.3);
            Assert.InRange(dec, 13.768368 - 0.3, 13.768368 + 0.3);
            Assert.InRange(km, 368409.7 - 1500, 368409.7 + 1500);
        }

        [Fact]
        public void PlanetsPlaceMatchesThePublishedValue()
        {
            // Example 33.a: Venus 1992 December 20, 0h: RA 21h04m41.5s, Dec -18 53 17.
            new AWBPlanetsLib.PlanetsCalc().CalcPlanetPositions(new DateTime(1992, 12, 20), 0, 0, 51.5, 0.0);
            Assert.Equal("Venus", ChartObjectsDataSets.planetData.pname[2]);
            Assert.InRange(ChartObjectsDataSets.planetData.RA[2], Hours(21, 4, 41.5) - 0.01, Hours(21, 4, 41.5) + 0.01);
            Assert.InRange(ChartObjectsDataSets.planetData.Dec[2], -Hours(18, 53, 17) - 0.1, -Hours(18, 53, 17) + 0.1);
        }

        [Fact]
        public void SiderealTimeMatchesThePublishedValue()
        {
            // Example 12.b: 1987 April 10, 19h21m00s UT: mean sidereal time at Greenwich
            // 8h34m57.0896s.
            double ut = 0, gst = 0, lst = 0;
            new SiderialTime().ConvertLocalTimeToLST(0, 0, 0.0, 10, 4, 1987, Hours(19, 21, 0), ref ut, ref gst, ref lst);
            Assert.InRange(gst, Hours(8, 34, 57.09) - 2 / 3600.0, Hours(8, 34, 57.09) + 2 / 3600.0);
        }

        [Fact]
        public void AltitudeAndAzimuthMatchThePublishedValues()
        {
            // Example 13.b: Venus 1987 April 10, 19h21m00s UT, seen from 38 55 17 N, 77 03 56 W:
            // RA 23h09m16.641s, Dec -6 43 11.61 give altitude 15.1249 and azimuth 68.0337 from
            // the south (248.0337 from the north).
            double lat = Hours(38, 55, 17), lon = -Hours(77, 3, 56);
            RADecToAltAzType.RADecResult r = new RADecToAltAzType().RADecToAltAz(Hours(23, 9, 16.641), -Hours(6, 43, 11.61), lon, lat * Math.PI / 180.0, 10, 4, 1987, Hours(19, 21, 0), 0, 0);
            Assert.InRange(r.Alt, 15.1249 - 0.05, 15.1249 + 0.05);
            Assert.InRange(r.Az, 248.0337 - 0.05, 248.0337 + 0.05);

            // And back: the same altitude and azimuth at that local sidereal time
            // (8h34m57.09s less 77 03 56 / 15) give the star's place.
            double ra = 0, dec = 0;
            new Coordinates().AltAzToRaDec(15.1249, 248.0337, lat, Hours(8, 34, 57.09) + lon / 15.0, ref ra, ref dec);
            Assert.InRange(ra, Hours(23, 9, 16.641) - 0.001, Hours(23, 9, 16.641) + 0.001);
            Assert.InRange(dec, -Hours(6, 43, 11.61) - 0.01, -Hours(6, 43, 11.61) + 0.01);
        }
    }
}
