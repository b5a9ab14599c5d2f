using System;
using System.Globalization;

namespace AWBSunLib
{
    /// <summary>
    /// The sun's place and its rising and setting for an observer: low-precision solar
    /// coordinates (about 0.01 degree) and horizon events for the sun's upper limb at -0.833
    /// degrees altitude (refraction and semi-diameter), in local clock time.
    /// </summary>
    public class Sun
    {
        /// <summary>One rise or set, in local clock time.</summary>
        public class SunEvent
        {
            /// <summary>Decimal hours after local midnight.</summary>
            public double eventTimeDbl;
            public int eventTimeHrs;
            public int eventTimeMins;
            /// <summary>"hh:mm".</summary>
            public string eventTimeStr = "";
        }

        public SunEvent HorizonSunRise = new SunEvent();
        public SunEvent HorizonSunSet = new SunEvent();

        private const double Rad = Math.PI / 180.0;
        private const double HorizonAltitude = -0.8333;

        /// <summary>
        /// Sunrise and sunset on pDate for a zone pTimeZoneHrs east of Greenwich with
        /// pDaylightSaving hours added, at pLongitudeDeg (east positive) and pLatitudeDeg.
        /// Where the sun stays down all day both events fall at its transit; where it stays up,
        /// twelve hours either side of it.
        /// </summary>
        public void SunRiseSet(DateTime pDate, int pDaylightSaving, double pTimeZoneHrs, double pLongitudeDeg, double pLatitudeDeg)
        {
            double jdLocalMidnight = JulianDay(pDate.Year, pDate.Month, pDate.Day) - (pTimeZoneHrs + pDaylightSaving) / 24.0;
            SetEvent(HorizonSunRise, EventDayFraction(jdLocalMidnight, pLongitudeDeg, pLatitudeDeg, -1));
            SetEvent(HorizonSunSet, EventDayFraction(jdLocalMidnight, pLongitudeDeg, pLatitudeDeg, 1));
        }

        /// <summary>
        /// Right ascension (hours), declination (degrees) and distance (AU) of the sun at the
        /// given local clock date and time.
        /// </summary>
        public void SunRADec(int pDay, int pMonth, int pYear, int pHour, int pMinute, int pTimeZoneHrs, int pDaylightSaving, ref double pRAHours, ref double pDecDeg, ref double pDistanceAU)
        {
            double jd = JulianDay(pYear, pMonth, pDay) + (pHour + pMinute / 60.0 - pTimeZoneHrs - pDaylightSaving) / 24.0;
            Position(jd, out pRAHours, out pDecDeg, out pDistanceAU);
        }

        /// <summary>Julian day at 0h UT of a Gregorian calendar date.</summary>
        internal static double JulianDay(int pYear, int pMonth, int pDay)
        {
            int y = pYear, m = pMonth;
            if (m <= 2)
            {
                y -= 1;
                m += 12;
            }
            int a = y / 100;
            int b = 2 - a + a / 4;
            return Math.Floor(365.25 * (y + 4716)) + Math.Floor(30.6001 * (m + 1)) + pDay + b - 1524.5;
        }

        /// <summary>Apparent place of the sun at Julian day pJD (UT).</summary>
        internal static void Position(double pJD, out double pRAHours, out double pDecDeg, out double pDistanceAU)
        {
            double n = pJD - 2451545.0;
            double meanLongitude = 280.460 + 0.9856474 * n;
            double g = (357.528 + 0.9856003 * n) * Rad;
            double lambda = (meanLongitude + 1.915 * Math.Sin(g) + 0.020 * Math.Sin(2 * g)) * Rad;
            double obliquity = (23.439 - 0.0000004 * n) * Rad;
            double ra = Math.Atan2(Math.Cos(obliquity) * Math.Sin(lambda), Math.Cos(lambda)) / Rad / 15.0;
            if (ra < 0) ra += 24.0;
            pRAHours = ra;
            pDecDeg = Math.Asin(Math.Sin(obliquity) * Math.Sin(lambda)) / Rad;
            pDistanceAU = 1.00014 - 0.01671 * Math.Cos(g) - 0.00014 * Math.Cos(2 * g);
        }

        /// <summary>Greenwich mean sidereal time in degrees at Julian day pJD (UT).</summary>
        internal static double SiderealDegrees(double pJD)
        {
            return 280.46061837 + 360.98564736629 * (pJD - 2451545.0);
        }

        /// <summary>
        /// Fraction of the local day (from local midnight) at which the sun's hour angle reaches
        /// the horizon: pSide -1 for rising, +1 for setting. Starts at local noon and corrects the
        /// time with the sun's place at each estimate.
        /// </summary>
        private static double EventDayFraction(double pJDLocalMidnight, double pLongitudeDeg, double pLatitudeDeg, int pSide)
        {
            double t = 0.5;
            double lat = pLatitudeDeg * Rad;
            for (int i = 0; i < 5; i++)
            {
                Position(pJDLocalMidnight + t, out double ra, out double dec, out _);
                double cosH = (Math.Sin(HorizonAltitude * Rad) - Math.Sin(lat) * Math.Sin(dec * Rad)) / (Math.Cos(lat) * Math.Cos(dec * Rad));
                double h0 = Math.Acos(Math.Max(-1.0, Math.Min(1.0, cosH))) / Rad;
                double hourAngle = Normalise180(SiderealDegrees(pJDLocalMidnight + t) + pLongitudeDeg - ra * 15.0);
                t += Normalise180(pSide * h0 - hourAngle) / 360.98564736629;
            }
            return t;
        }

        private static double Normalise180(double pDegrees)
        {
            double d = pDegrees % 360.0;
            if (d > 180.0) d -= 360.0;
            if (d <= -180.0) d += 360.0;
            return d;
        }

        private static void SetEvent(SunEvent pEvent, double pDayFraction)
        {
            pEvent.eventTimeDbl = pDayFraction * 24.0;
            int minutes = (int)Math.Round(pDayFraction * 24.0 * 60.0);
            pEvent.eventTimeHrs = minutes / 60;
            pEvent.eventTimeMins = minutes % 60;
            pEvent.eventTimeStr = pEvent.eventTimeHrs.ToString("00", CultureInfo.InvariantCulture) + ":" + pEvent.eventTimeMins.ToString("00", CultureInfo.InvariantCulture);
        }
    }
}
