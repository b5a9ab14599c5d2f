using System;

namespace EvroRio
{
    /// <summary>Hourly altitude and azimuth of the moon through a night, for the altitude/azimuth graph.</summary>
    internal class AltAzData
    {
        private readonly RADecToAltAzType radec = new RADecToAltAzType();
        private readonly AWBMoonLib.MoonPoistion moonPos = new AWBMoonLib.MoonPoistion();

        /// <summary>
        /// 24 rows from 12:00 on pDate to 11:00 the next day (local clock time): column 0 the
        /// clock hour, column 1 the azimuth and column 2 the altitude in degrees (the layout of
        /// Coordinates.getAltAzData, which the altitude/azimuth graph plots).
        /// </summary>
        public Array GetMoon12to12AltAz(DateTime pDate, int pDS, int pTZ, double pLatitude, double pLongitude)
        {
            Array result = Array.CreateInstance(typeof(float), 24, 3);
            double latRads = pLatitude * Math.PI / 180.0;
            for (int i = 0; i < 24; i++)
            {
                DateTime at = pDate.Date.AddHours(12 + i);
                double ra = 0, dec = 0, distance = 0, parallax = 0;
                moonPos.CalcMoonRADec(at.Date, (short)at.Hour, 0, pTZ, pDS, pLatitude, pLongitude, ref ra, ref dec, ref distance, ref parallax);
                RADecToAltAzType.RADecResult altAz = radec.RADecToAltAz(ra, dec, pLongitude, latRads, at.Day, at.Month, at.Year, at.Hour, pDS, pTZ);
                result.SetValue((float)at.Hour, i, 0);
                result.SetValue((float)altAz.Az, i, 1);
                result.SetValue((float)altAz.Alt, i, 2);
            }
            return result;
        }
    }
}
