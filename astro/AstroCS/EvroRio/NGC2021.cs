using System.Data;
using AWBDALLib;

namespace EvroRio
{
    /// <summary>
    /// What VB's NGC2021 cannot give the C# callers itself: the catalogue's rows and the deep sky
    /// object types are in ChartObjectsDataSets (C#), which VB's EvroRio sits below and cannot reach.
    /// </summary>
    internal static class NGC2021ForCSharp
    {
        public static string GetNGC2021Description(this NGC2021 n, int pIndex)
        {
            ChartObjectsDataSets.AllNGC2021Positions p = ChartObjectsDataSets.NGC2021.pos[pIndex];
            return n.GetNGC2021Description(p.chartObjectType, p.Type, p.VMAG, p.Xsize, p.Ysize, p.redShift, p.DistMPC, ChartObjectsDataSets.deepSkyObjectTypes, ChartObjectsDataSets.deepSkyObjectTypeNbr);
        }

        public static string GetNGC2021Description(this NGC2021 n, DataRow pRow) => n.GetNGC2021Description(pRow, ChartObjectsDataSets.deepSkyObjectTypes, ChartObjectsDataSets.deepSkyObjectTypeNbr);
    }
}
