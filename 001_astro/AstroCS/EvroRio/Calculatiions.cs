using System;

namespace EvroRio
{
    /// <summary>
    /// The C# callers' members of EvroRio's Calculatiions: the VB class keeps its Shared routines
    /// (decimalToHMS, HMStoDecimal) for VB, and C# reaches them through these instance forms.
    /// </summary>
    internal static class CalculatiionsForCSharp
    {
        extension(Calculatiions c)
        {
            /// <summary>Degrees to radians factor.</summary>
            public double Deg2Rad => Math.PI / 180.0;

            /// <summary>Radians to degrees factor.</summary>
            public double Rad2Deg => 180.0 / Math.PI;
        }

        public static void DecimalToHMS(this Calculatiions c, double pDec, ref int pHr, ref int pMin, ref double pSec)
        {
            Calculatiions.decimalToHMS(pDec, ref pHr, ref pMin, ref pSec);
        }

        public static double HmsToDecimal(this Calculatiions c, int pHr, int pMin, double pSec)
        {
            double dec = 0;
            Calculatiions.HMStoDecimal(pHr, pMin, pSec, ref dec);
            return dec;
        }

        /// <summary>The fraction of a minutes value as seconds: 12.5 minutes gives 30 seconds.</summary>
        public static double GetFractionalAsSeconds(this Calculatiions c, double pMinutes)
        {
            return (pMinutes - Math.Truncate(pMinutes)) * 60.0;
        }

        /// <summary>
        /// True when the azimuth lies in the window from pFrom to pTo (both included), going
        /// clockwise; a window such as 300 to 60 passes through north.
        /// </summary>
        public static bool IsAngleBetween(this Calculatiions c, int pAngle, int pFrom, int pTo)
        {
            if (pFrom <= pTo)
                return pAngle >= pFrom && pAngle <= pTo;
            return pAngle >= pFrom || pAngle <= pTo;
        }

        /// <summary>Local clock time to UTC for a zone of pTZ hours east and a daylight saving hour pDS.</summary>
        public static DateTime LocalToUTC(this Calculatiions c, DateTime pLocal, double pTZ, int pDS)
        {
            return pLocal.AddHours(-(pTZ + pDS));
        }
    }
}
