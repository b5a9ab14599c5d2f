namespace AWBMoonLib
{
    /// <summary>
    /// The moon's phase, age and rising and setting for a day, from EvroRio's moon routines.
    /// </summary>
    public class Moon
    {
        public struct MoonData
        {
            public struct RiseSetEvents_T
            {
                /// <summary>One line of the day's rise and set times in local clock time.</summary>
                public string pMoonRiseSetMsg;
            }

            /// <summary>Illuminated part of the disc, 0 to 100.</summary>
            public double phasePcnt;
            /// <summary>Days since new moon.</summary>
            public double ageDays;
            /// <summary>Distance in km.</summary>
            public double distanceKm;
            public RiseSetEvents_T riseSetEvents;
        }

        private readonly EvroRio.moon moon = new EvroRio.moon();

        /// <summary>
        /// Phase and age at pUTHours on the date; rise and set times for the date at the place
        /// (latitude, longitude east positive) in a zone pTZ hours east with pDS daylight hours.
        /// </summary>
        public MoonData CalcMoonData(int pDay, int pMonth, int pYear, int pTZ, int pDS, double pLatitude, double pLongitude, double pUTHours)
        {
            double phase = 0, age = 0, distance = 0;
            string riseUT = "", setUT = "", rise = "", set = "";
            // EvroRio's rise/set routine holds the azimuths as numbers: they go in empty (null).
            string riseAz = null, setAz = null;
            int noEvent = 0;
            moon.CalcMoonData(pDay, pMonth, pYear, pTZ, pDS, pLatitude, pLongitude, pUTHours, ref phase, ref age, ref distance, ref riseUT, ref setUT, ref rise, ref set, ref riseAz, ref setAz, ref noEvent);
            MoonData data = default;
            data.phasePcnt = phase;
            data.ageDays = age;
            data.distanceKm = distance;
            // noEvent: 1 no rise, 2 no set, 3 down all day, 4 up all day (EvroRio moon).
            switch (noEvent)
            {
                case 3:
                    data.riseSetEvents.pMoonRiseSetMsg = "Moon below the horizon all day";
                    break;
                case 4:
                    data.riseSetEvents.pMoonRiseSetMsg = "Moon above the horizon all day";
                    break;
                default:
                    data.riseSetEvents.pMoonRiseSetMsg = "Rise: " + (noEvent == 1 ? "none" : rise) + "  Set: " + (noEvent == 2 ? "none" : set);
                    break;
            }
            return data;
        }
    }
}
