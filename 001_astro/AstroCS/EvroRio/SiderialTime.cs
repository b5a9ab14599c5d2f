namespace EvroRio
{
    /// <summary>Local clock time to universal, Greenwich sidereal and local sidereal time (hours).</summary>
    internal class SiderialTime
    {
        private readonly Calendar cal = new Calendar();

        /// <summary>
        /// pTZ is the zone's hours east of Greenwich, pDS the daylight saving hour (0 or 1) and
        /// pLongitude degrees, east positive.
        /// </summary>
        public void ConvertLocalTimeToLST(int pDS, int pTZ, double pLongitude, int pDay, int pMonth, int pYear, double pLocalTime, ref double pUT, ref double pGST, ref double pLST)
        {
            cal.lct_to_lst(pDS, pTZ, pLongitude, pDay, pMonth, pYear, pLocalTime, ref pUT, ref pGST, ref pLST);
        }
    }
}
