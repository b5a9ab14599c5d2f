using System;

namespace EvroRio
{
    /// <summary>The C# callers' inverse of Coordinates.RADecToAltaz.</summary>
    internal static class CoordinatesForCSharp
    {
        /// <summary>
        /// Altitude and azimuth (degrees, azimuth from north through east) seen from latitude
        /// pLatitude (degrees) at local sidereal time pLST (hours) back to right ascension (hours)
        /// and declination (degrees).
        /// </summary>
        public static void AltAzToRaDec(this Coordinates c, double pAlt, double pAz, double pLatitude, double pLST, ref double pRA, ref double pDec)
        {
            double rad = Math.PI / 180.0;
            double alt = pAlt * rad;
            double az = pAz * rad;
            double lat = pLatitude * rad;
            double sinDec = Math.Sin(alt) * Math.Sin(lat) + Math.Cos(alt) * Math.Cos(lat) * Math.Cos(az);
            double dec = Math.Asin(Math.Max(-1.0, Math.Min(1.0, sinDec)));
            // Hour angle: negative east of the meridian, positive west.
            double ha = Math.Atan2(-Math.Sin(az) * Math.Cos(alt) * Math.Cos(lat), Math.Sin(alt) - Math.Sin(lat) * sinDec);
            double ra = pLST - ha / rad / 15.0;
            ra %= 24.0;
            if (ra < 0) ra += 24.0;
            pRA = ra;
            pDec = dec / rad;
        }
    }
}
