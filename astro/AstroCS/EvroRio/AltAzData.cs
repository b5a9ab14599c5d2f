using System;

namespace EvroRio
{
    /// <summary>What VB's AltAzData cannot give the C# callers itself.</summary>
    internal static class AltAzDataForCSharp
    {
        // The moon's place comes from the C# moon library (AWBMoonLib), which VB's EvroRio sits below and cannot reach.
        public static Array GetMoon12to12AltAz(this AltAzData a, DateTime pDate, int pDS, int pTZ, double pLatitude, double pLongitude) => a.GetMoon12to12AltAz(pDate, pDS, pTZ, pLatitude, pLongitude, new AWBMoonLib.MoonPoistion().CalcMoonRADec);
    }
}
