namespace AWBPlanetsVSOP87Lib
{
    /// <summary>
    /// The solar system screen creates one and calls nothing on it; the planets' places come
    /// from AWBPlanetsLib.PlanetsCalc.
    /// </summary>
    public class VSOP87Controller
    {
    }
}
