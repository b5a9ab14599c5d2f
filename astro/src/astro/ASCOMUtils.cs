using ASCOM.Tools;

namespace astro
{
    /// <summary>
    /// A class to expose some common ASCOM functions via an easily called static class.
    /// </summary>
    internal static class ASCOMUtils
    {
        public static void hello()
        {
        }
        /// <summary>
        /// These four helpers are created once when the class is first touched and are shared by
        /// every caller for the life of the program.
        /// </summary>
        public static Ephemeris ephem = new Ephemeris();
        public static RiseSetTimes riseSet = new RiseSetTimes();
        public static Coordinates coords = new Coordinates();
        public static SolarSystemBody solarsystem = new SolarSystemBody();

    }
}
