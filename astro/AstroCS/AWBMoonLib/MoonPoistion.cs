using System;

namespace AWBMoonLib
{
    /// <summary>
    /// The moon's place seen from the observer: the principal periodic terms of the lunar
    /// longitude, latitude and parallax (about 0.3 degree), turned to equatorial coordinates and
    /// corrected for the observer's place on the earth.
    /// </summary>
    public class MoonPoistion
    {
        private const double Rad = Math.PI / 180.0;
        private const double EarthRadiusKm = 6378.14;

        /// <summary>
        /// Topocentric right ascension (hours) and declination (degrees), distance (km) and
        /// horizontal parallax (degrees) at the local clock time on pLocalDate, for a zone pTZ
        /// hours east with pDS daylight hours, at pLatitude and pLongitude (east positive).
        /// </summary>
        public void CalcMoonRADec(DateTime pLocalDate, short pHour, short pMinute, int pTZ, int pDS, double pLatitude, double pLongitude, ref double pRA, ref double pDec, ref double pDistance, ref double pParallax)
        {
            double jd = AWBSunLib.Sun.JulianDay(pLocalDate.Year, pLocalDate.Month, pLocalDate.Day) + (pHour + pMinute / 60.0 - pTZ - pDS) / 24.0;
            Geocentric(jd, out double ra, out double dec, out double parallax);

            // Parallax shifts the moon toward the observer's horizon.
            double ha = (AWBSunLib.Sun.SiderealDegrees(jd) + pLongitude - ra) * Rad;
            double lat = pLatitude * Rad;
            double sinPi = Math.Sin(parallax * Rad);
            double denom = Math.Cos(dec * Rad) - Math.Cos(lat) * sinPi * Math.Cos(ha);
            double dRA = Math.Atan2(-Math.Cos(lat) * sinPi * Math.Sin(ha), denom);
            double topoDec = Math.Atan2((Math.Sin(dec * Rad) - Math.Sin(lat) * sinPi) * Math.Cos(dRA), denom);

            double raHours = (ra + dRA / Rad) / 15.0;
            raHours %= 24.0;
            if (raHours < 0) raHours += 24.0;
            pRA = raHours;
            pDec = topoDec / Rad;
            pParallax = parallax;
            pDistance = EarthRadiusKm / sinPi;
        }

        /// <summary>Geocentric right ascension and declination (degrees) and horizontal parallax (degrees) at Julian day pJD.</summary>
        internal static void Geocentric(double pJD, out double pRADeg, out double pDecDeg, out double pParallaxDeg)
        {
            double t = (pJD - 2451545.0) / 36525.0;
            double longitude = 218.32 + 481267.881 * t
                + 6.29 * SinD(135.0 + 477198.87 * t) - 1.27 * SinD(259.3 - 413335.36 * t)
                + 0.66 * SinD(235.7 + 890534.22 * t) + 0.21 * SinD(269.9 + 954397.74 * t)
                - 0.19 * SinD(357.5 + 35999.05 * t) - 0.11 * SinD(186.5 + 966404.03 * t);
            double latitude = 5.13 * SinD(93.3 + 483202.02 * t) + 0.28 * SinD(228.2 + 960400.89 * t)
                - 0.28 * SinD(318.3 + 6003.15 * t) - 0.17 * SinD(217.6 - 407332.21 * t);
            pParallaxDeg = 0.9508 + 0.0518 * CosD(135.0 + 477198.87 * t) + 0.0095 * CosD(259.3 - 413335.36 * t)
                + 0.0078 * CosD(235.7 + 890534.22 * t) + 0.0028 * CosD(269.9 + 954397.74 * t);

            double obliquity = (23.439 - 0.0130 * t) * Rad;
            double l = longitude * Rad, b = latitude * Rad;
            double ra = Math.Atan2(Math.Sin(l) * Math.Cos(obliquity) - Math.Tan(b) * Math.Sin(obliquity), Math.Cos(l)) / Rad;
            if (ra < 0) ra += 360.0;
            pRADeg = ra;
            pDecDeg = Math.Asin(Math.Sin(b) * Math.Cos(obliquity) + Math.Cos(b) * Math.Sin(obliquity) * Math.Sin(l)) / Rad;
        }

        private static double SinD(double pDeg) => Math.Sin(pDeg * Rad);

        private static double CosD(double pDeg) => Math.Cos(pDeg * Rad);
    }
}
