using System;
using System.Globalization;

namespace AWBSunLib
{
    /// <summary>
    /// The sun's place for an observer (low-precision solar coordinates, about 0.01 degree) and its
    /// rising and setting (EvroRio's sun, for the upper limb at zenith 90.8333 degrees:
    /// refraction and semi-diameter), in local clock time.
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
            /// <summary>"hh:mm", or "-" on a day the sun does not rise or set.</summary>
            public string eventTimeStr = "";
        }

        public SunEvent HorizonSunRise = new SunEvent();
        public SunEvent HorizonSunSet = new SunEvent();

        private const double Rad = Math.PI / 180.0;

        /// <summary>
        /// Sunrise and sunset on pDate for a zone pTimeZoneHrs east of Greenwich with
        /// pDaylightSaving hours added, at pLongitudeDeg (east positive) and pLatitudeDeg.
        /// A set before the rise falls after local midnight (24 added). Where the sun does not
        /// rise or set both times are 0, and in polar day the set is 24: up all day.
        /// </summary>
        public void SunRiseSet(DateTime pDate, int pDaylightSaving, double pTimeZoneHrs, double pLongitudeDeg, double pLatitudeDeg)
        {
            string msg = "";
            EvroRio.sun.SunRiseSet times = new EvroRio.sun().CalcSunRiseSet(pDate, 90.8333, pTimeZoneHrs, pDaylightSaving, pLatitudeDeg, pLongitudeDeg, ref msg);
            SetEvent(HorizonSunRise, times.sunRiseLocal);
            // "does not set" is EvroRio's word for polar day.
            SetEvent(HorizonSunSet, msg.Contains("does not set") ? 24.0 : times.sunSetLocal < times.sunRiseLocal ? times.sunSetLocal + 24.0 : times.sunSetLocal);
            if (msg.Length > 0)
                HorizonSunRise.eventTimeStr = HorizonSunSet.eventTimeStr = "-";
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

        /// <summary>Julian day at 0h UT of a calendar date.</summary>
        internal static double JulianDay(int pYear, int pMonth, int pDay) => new EvroRio.Calendar().JulianIAUDate(pDay, pMonth, pYear) + 2415020.0;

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

        private static void SetEvent(SunEvent pEvent, double pHours)
        {
            pEvent.eventTimeDbl = pHours;
            int minutes = (int)Math.Round(pHours * 60.0);
            pEvent.eventTimeHrs = minutes / 60;
            pEvent.eventTimeMins = minutes % 60;
            pEvent.eventTimeStr = pEvent.eventTimeHrs.ToString("00", CultureInfo.InvariantCulture) + ":" + pEvent.eventTimeMins.ToString("00", CultureInfo.InvariantCulture);
        }
    }
}
