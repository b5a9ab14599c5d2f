using System;
using System.Globalization;

namespace AWBLibCometsMP
{
    /// <summary>
    /// The position of a comet from its orbital elements (the Minor Planet Center's one-line comet
    /// orbits that DataAccessLayer reads from CometEls.txt): Kepler's equation for an elliptic,
    /// parabolic or hyperbolic orbit gives the comet's place about the Sun; the Sun's place about the
    /// Earth (low-precision solar theory, about 0.01°) turns it into a geocentric RA and Dec, corrected
    /// for light-time. Times are taken as terrestrial time (the minute between UT and TT is ignored).
    /// </summary>
    public class Comets
    {
        private const double Rad = Math.PI / 180.0;
        /// <summary>Gaussian gravitational constant in degrees per day: the Sun's pull on the comet.</summary>
        private const double K = 0.01720209895 / Rad;

        /// <summary>
        /// Elements: inclination, longitude of the ascending node and argument of perihelion (degrees,
        /// for the equinox pStartEquinox, a year), the time of perihelion (day with its fraction, month,
        /// year), the perihelion distance (AU) and the eccentricity. pEarthDay/M/Y is the date (day of
        /// the month with its fraction of a day) for the Earth's place, pSecondDay/M/Y the date for the
        /// comet's. Returns the comet's heliocentric ecliptic longitude and latitude (degrees, and as
        /// text), its distances from the Sun and from the Earth (AU, and as text), and its geocentric RA
        /// (hours) and Dec (degrees) for the equinox pEndEquinox (and as text).
        /// </summary>
        public void CometCalc(double pInclDeg, double pNodeDeg, double pArgPeriDeg, double pPeriDay, int pPeriMonth, int pPeriYear,
            double pPeriDistAU, double pEccentricity, int pStartEquinox, int pEndEquinox,
            double pEarthDay, int pEarthMonth, int pEarthYear, double pSecondDay, int pSecondMonth, int pSecondYear,
            ref double pHelioLongDeg, ref double pHelioLatDeg, ref string pHelioText, ref double pSunDistAU, ref double pEarthDistAU,
            ref string pDistText, ref double pRAHours, ref double pDecDeg, ref string pRADecText)
        {
            double perihelion = JulianDay(pPeriYear, pPeriMonth, pPeriDay);
            double earthJD = JulianDay(pEarthYear, pEarthMonth, pEarthDay);
            double cometJD = JulianDay(pSecondYear, pSecondMonth, pSecondDay);
            // Mean obliquity of the ecliptic for the equinox of the elements.
            double tEq = (pStartEquinox - 2000) / 100.0;
            double obliquity = 23.4392911 - 0.0130042 * tEq - 1.64e-7 * tEq * tEq + 5.036e-7 * tEq * tEq * tEq;
            double sunX, sunY, sunZ;
            SunGeocentric(earthJD, pStartEquinox, obliquity, out sunX, out sunY, out sunZ);

            // The light seen left the comet tau days earlier: iterate on the distance.
            double tau = 0, x = 0, y = 0, z = 0, r = 0, delta = 0, lon = 0, lat = 0;
            for (int i = 0; i < 3; i++)
            {
                double xe, ye, ze;
                r = HelioEcliptic(pInclDeg, pNodeDeg, pArgPeriDeg, perihelion, pPeriDistAU, pEccentricity, cometJD - tau, out xe, out ye, out ze);
                if (i == 0)
                {
                    lon = Norm360(Math.Atan2(ye, xe) / Rad);
                    lat = Math.Asin(ze / r) / Rad;
                }
                x = xe;
                y = ye * Math.Cos(obliquity * Rad) - ze * Math.Sin(obliquity * Rad);
                z = ye * Math.Sin(obliquity * Rad) + ze * Math.Cos(obliquity * Rad);
                delta = Math.Sqrt((sunX + x) * (sunX + x) + (sunY + y) * (sunY + y) + (sunZ + z) * (sunZ + z));
                tau = 0.0057755183 * delta;
            }
            double ra = Norm360(Math.Atan2(sunY + y, sunX + x) / Rad);
            double dec = Math.Asin((sunZ + z) / delta) / Rad;
            Precess(pStartEquinox, pEndEquinox, ref ra, ref dec);

            pHelioLongDeg = lon;
            pHelioLatDeg = lat;
            pHelioText = "Heliocentric long " + lon.ToString("0.00", CultureInfo.InvariantCulture) + "°, lat " + lat.ToString("0.00", CultureInfo.InvariantCulture) + "°";
            pSunDistAU = HelioEcliptic(pInclDeg, pNodeDeg, pArgPeriDeg, perihelion, pPeriDistAU, pEccentricity, cometJD, out _, out _, out _);
            pEarthDistAU = delta;
            pDistText = "Sun " + pSunDistAU.ToString("0.000", CultureInfo.InvariantCulture) + " AU, Earth " + delta.ToString("0.000", CultureInfo.InvariantCulture) + " AU";
            pRAHours = ra / 15.0;
            pDecDeg = dec;
            pRADecText = "RA " + Sexagesimal(pRAHours) + " Dec " + (dec < 0 ? "-" : "+") + Sexagesimal(Math.Abs(dec));
        }

        /// <summary>
        /// The comet's heliocentric ecliptic place (AU) at pJD, from Kepler's equation: elliptic
        /// (e &lt; 1), parabolic (e = 1, Barker's equation) or hyperbolic (e &gt; 1). Returns the distance.
        /// </summary>
        private static double HelioEcliptic(double pIncl, double pNode, double pArgPeri, double pPerihelionJD, double q, double e, double pJD,
            out double pX, out double pY, out double pZ)
        {
            double t = pJD - pPerihelionJD;
            double nu, r;
            if (e < 1.0)
            {
                double a = q / (1.0 - e);
                double m = K / Math.Pow(a, 1.5) * t * Rad;
                m = Math.IEEERemainder(m, 2 * Math.PI);
                double ecc = e > 0.8 ? Math.PI * Math.Sign(m) : m;
                for (int i = 0; i < 100; i++)
                {
                    double step = (ecc - e * Math.Sin(ecc) - m) / (1 - e * Math.Cos(ecc));
                    ecc -= step;
                    if (Math.Abs(step) < 1e-12) break;
                }
                nu = 2 * Math.Atan(Math.Sqrt((1 + e) / (1 - e)) * Math.Tan(ecc / 2));
                r = a * (1 - e * Math.Cos(ecc));
            }
            else if (e == 1.0)
            {
                double w = 3 * K * Rad / Math.Sqrt(2 * q * q * q) * t;
                double g = w / 2, yy = Math.Pow(g + Math.Sqrt(g * g + 1), 1.0 / 3.0);
                double s = yy - 1 / yy;
                nu = 2 * Math.Atan(s);
                r = q * (1 + s * s);
            }
            else
            {
                double a = q / (e - 1.0);
                double m = K / Math.Pow(a, 1.5) * t * Rad;
                double h = Math.Log(2 * Math.Abs(m) / e + 1.8) * Math.Sign(m);
                for (int i = 0; i < 100; i++)
                {
                    double step = (e * Math.Sinh(h) - h - m) / (e * Math.Cosh(h) - 1);
                    h -= step;
                    if (Math.Abs(step) < 1e-12) break;
                }
                nu = 2 * Math.Atan(Math.Sqrt((e + 1) / (e - 1)) * Math.Tanh(h / 2));
                r = a * (e * Math.Cosh(h) - 1);
            }
            double u = pArgPeri * Rad + nu, node = pNode * Rad, incl = pIncl * Rad;
            pX = r * (Math.Cos(node) * Math.Cos(u) - Math.Sin(node) * Math.Sin(u) * Math.Cos(incl));
            pY = r * (Math.Sin(node) * Math.Cos(u) + Math.Cos(node) * Math.Sin(u) * Math.Cos(incl));
            pZ = r * Math.Sin(u) * Math.Sin(incl);
            return r;
        }

        /// <summary>
        /// The Sun's geocentric equatorial place (AU) at pJD, referred to the equinox of year pEquinox
        /// (low-precision theory: the Sun's mean longitude, anomaly and equation of the centre).
        /// </summary>
        private static void SunGeocentric(double pJD, int pEquinox, double pObliquity, out double pX, out double pY, out double pZ)
        {
            double t = (pJD - 2451545.0) / 36525.0;
            double l0 = 280.46646 + 36000.76983 * t + 0.0003032 * t * t;
            double m = (357.52911 + 35999.05029 * t - 0.0001537 * t * t) * Rad;
            double e = 0.016708634 - 0.000042037 * t - 0.0000001267 * t * t;
            double c = (1.914602 - 0.004817 * t - 0.000014 * t * t) * Math.Sin(m) + (0.019993 - 0.000101 * t) * Math.Sin(2 * m) + 0.000289 * Math.Sin(3 * m);
            double r = 1.000001018 * (1 - e * e) / (1 + e * Math.Cos(m + c * Rad));
            // From the equinox of the date to the equinox asked for (general precession in longitude).
            double lon = (l0 + c - 0.01397 * (2000 + 100 * t - pEquinox)) * Rad;
            pX = r * Math.Cos(lon);
            pY = r * Math.Sin(lon) * Math.Cos(pObliquity * Rad);
            pZ = r * Math.Sin(lon) * Math.Sin(pObliquity * Rad);
        }

        /// <summary>Precesses RA and Dec (degrees) from the equinox of one year to that of another.</summary>
        private static void Precess(int pFromYear, int pToYear, ref double pRA, ref double pDec)
        {
            if (pFromYear == pToYear) return;
            double bigT = (pFromYear - 2000) / 100.0, t = (pToYear - pFromYear) / 100.0;
            double zeta = ((2306.2181 + 1.39656 * bigT - 0.000139 * bigT * bigT) * t + (0.30188 - 0.000344 * bigT) * t * t + 0.017998 * t * t * t) / 3600 * Rad;
            double zz = ((2306.2181 + 1.39656 * bigT - 0.000139 * bigT * bigT) * t + (1.09468 + 0.000066 * bigT) * t * t + 0.018203 * t * t * t) / 3600 * Rad;
            double theta = ((2004.3109 - 0.85330 * bigT - 0.000217 * bigT * bigT) * t - (0.42665 + 0.000217 * bigT) * t * t - 0.041833 * t * t * t) / 3600 * Rad;
            double ra = pRA * Rad, dec = pDec * Rad;
            double a = Math.Cos(dec) * Math.Sin(ra + zeta);
            double b = Math.Cos(theta) * Math.Cos(dec) * Math.Cos(ra + zeta) - Math.Sin(theta) * Math.Sin(dec);
            double c = Math.Sin(theta) * Math.Cos(dec) * Math.Cos(ra + zeta) + Math.Cos(theta) * Math.Sin(dec);
            pRA = Norm360((Math.Atan2(a, b) + zz) / Rad);
            pDec = Math.Asin(c) / Rad;
        }

        /// <summary>Julian day of a Gregorian calendar date whose day carries its fraction.</summary>
        private static double JulianDay(int pYear, int pMonth, double pDay)
        {
            if (pMonth <= 2)
            {
                pYear -= 1;
                pMonth += 12;
            }
            int a = pYear / 100;
            return Math.Floor(365.25 * (pYear + 4716)) + Math.Floor(30.6001 * (pMonth + 1)) + pDay + 2 - a + a / 4 - 1524.5;
        }

        private static double Norm360(double pDeg) => pDeg - 360.0 * Math.Floor(pDeg / 360.0);

        private static string Sexagesimal(double pValue)
        {
            int seconds = (int)Math.Round(pValue * 3600);
            return (seconds / 3600).ToString("00", CultureInfo.InvariantCulture) + ":" + (seconds / 60 % 60).ToString("00", CultureInfo.InvariantCulture) + ":" + (seconds % 60).ToString("00", CultureInfo.InvariantCulture);
        }
    }
}
