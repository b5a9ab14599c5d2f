using System;
using AWBDALLib;

namespace AWBPlanetsLib
{
    /// <summary>
    /// The planets' places for the charts: EvroRio's planetsCalc computes them for a date, and
    /// they are copied into ChartObjectsDataSets.planetData (1 Mercury to 8 Pluto).
    /// </summary>
    public class PlanetsCalc
    {
        private readonly EvroRio.planetsCalc calc = new EvroRio.planetsCalc();

        /// <summary>Places at local 00:00 of pDate for a zone pTZ hours east with pDS daylight hours.</summary>
        public void CalcPlanetPositions(DateTime pDate, int pTZ, int pDS, double pLatitude, double pLongitude)
        {
            calc.CalcPlanetPositions(pDate.ToShortDateString(), pTZ, pDS, pLatitude, pLongitude);
            EvroRio.globalVars._planetsType p = EvroRio.globalVars.planetData;
            for (int i = 1; i <= 8; i++)
            {
                ChartObjectsDataSets.planetData.pname[i] = p.pname[i];
                ChartObjectsDataSets.planetData.RA[i] = p.Ra[i];
                ChartObjectsDataSets.planetData.Dec[i] = p.Dec[i];
                ChartObjectsDataSets.planetData.Mag[i] = p.Mag[i];
                ChartObjectsDataSets.planetData.Size[i] = p.Size[i];
            }
        }
    }
}
