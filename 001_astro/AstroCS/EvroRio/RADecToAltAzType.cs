namespace EvroRio
{
    /// <summary>The C# callers' form of Coordinates.RADecToAltaz, returning altitude and azimuth together.</summary>
    internal class RADecToAltAzType
    {
        public struct RADecResult
        {
            /// <summary>Degrees above the horizon.</summary>
            public double Alt;
            /// <summary>Degrees from north through east.</summary>
            public double Az;
        }

        private readonly Coordinates coord = new Coordinates();

        /// <summary>
        /// pRA in hours, pDec and pLongitudeDegs in degrees (east positive), pLatitudeRads in
        /// radians, pLocalTime in decimal clock hours of the given local date.
        /// </summary>
        public RADecResult RADecToAltAz(double pRA, double pDec, double pLongitudeDegs, double pLatitudeRads, int pDay, int pMonth, int pYear, double pLocalTime, int pDS, int pTZ)
        {
            double ut = 0, gst = 0, lst = 0, alt = 0, az = 0;
            coord.RADecToAltaz(pDS, pTZ, pLongitudeDegs, pLatitudeRads, pDay, pMonth, pYear, pLocalTime, ref ut, ref gst, ref lst, pRA, pDec, ref alt, ref az);
            return new RADecResult { Alt = alt, Az = az };
        }
    }
}
