namespace AWBSolarSystem
{
    /// <summary>
    /// One row of the Jupiter satellites' events grid: the satellite, when (as text), what
    /// happens and a sentence telling it (the C# twin of the program's VB JupiterSatsEventList).
    /// </summary>
    public class JupiterSatsEventList
    {
        public string satelliteName { get; set; }
        public string eventDtm { get; set; }
        public string eventType { get; set; }
        public string eventDescription { get; set; }

        public JupiterSatsEventList(string pSatName, string pDtm, string pEventType)
        {
            satelliteName = pSatName;
            eventDtm = pDtm;
            eventType = pEventType;
        }
    }
}
