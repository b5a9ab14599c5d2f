namespace EvroRio
{
    /// <summary>The C# callers' function form of Calendar.CalcJulian.</summary>
    internal static class CalendarForCSharp
    {
        /// <summary>
        /// Days from the 1900 January 0.5 epoch for a date whose day carries the time of day as a
        /// fraction; add 2415020 for the Julian date.
        /// </summary>
        public static double JulianIAUDate(this Calendar c, double pDay, int pMonth, int pYear)
        {
            double djd = 0;
            string calculate = "Y";
            c.CalcJulian(pDay, pMonth, pYear, ref djd, ref calculate);
            return djd;
        }
    }
}
