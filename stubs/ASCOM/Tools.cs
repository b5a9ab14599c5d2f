// Stand-in for ASCOM.Tools (outside library, not served here): the angle formatters the program
// calls, and the astrometry classes it creates without using.
using System;
using System.Globalization;

namespace ASCOM.Tools
{
    public class Utilities : IDisposable
    {
        /// <summary>"HH:MM:SS" for decimal hours.</summary>
        public static string HoursToHMS(double pHours) => Sexagesimal(pHours, "{0}{1:00}:{2:00}:{3:00}", true);

        /// <summary>"HH:MM" for decimal hours.</summary>
        public static string HoursToHM(double pHours) => Sexagesimal(pHours, "{0}{1:00}:{2:00}", false);

        /// <summary>"DD° MM' SS\"" for decimal degrees, with "-" below zero.</summary>
        public static string DegreesToDMS(double pDegrees) => Sexagesimal(pDegrees, "{0}{1:00}° {2:00}' {3:00}\"", true);

        private static string Sexagesimal(double pValue, string pFormat, bool pSeconds)
        {
            double total = Math.Round(Math.Abs(pValue) * (pSeconds ? 3600.0 : 60.0));
            long whole, minutes, seconds = 0;
            if (pSeconds)
            {
                whole = (long)(total / 3600);
                minutes = (long)(total / 60) % 60;
                seconds = (long)total % 60;
            }
            else
            {
                whole = (long)(total / 60);
                minutes = (long)total % 60;
            }
            return string.Format(CultureInfo.InvariantCulture, pFormat, pValue < 0 ? "-" : "", whole, minutes, seconds);
        }

        public void Dispose()
        {
        }
    }

    public class Ephemeris
    {
    }

    public class RiseSetTimes
    {
    }

    public class Coordinates
    {
    }

    public class SolarSystemBody
    {
    }
}
