using System;
using System.Data;
using System.Globalization;
using AWBDALLib;

namespace EvroRio
{
    /// <summary>
    /// The NGC/IC 2021 catalogue's chart filter (the user's NGC filter settings) and its
    /// one-line descriptions.
    /// </summary>
    internal class NGC2021
    {
        /// <summary>
        /// True when the object is to be drawn: always while the filter is not active ("Y");
        /// otherwise it must pass the brightness and size thresholds (a magnitude or size of 0
        /// is unknown) and be of a type the user shows.
        /// </summary>
        public bool ChkNGC2021Filter(float pVMag, double pXSize, double pYSize, string pObjectType, string pFilterActive, bool pExcludeIfSmaller, bool pExcludeIfDimmer, bool pExcludeUnknownMag, int pMagThreshold, bool pExcludeUnknownSize, int pSizeThreshold, bool pShowStars, bool pShowGC, bool pShowGAL, bool pShowNEB, bool pShowOC, bool pShowPN, bool pShowOther)
        {
            if (pFilterActive != "Y")
                return true;
            if (pVMag == 0)
            {
                if (pExcludeUnknownMag)
                    return false;
            }
            else if (pExcludeIfDimmer && pVMag > pMagThreshold)
            {
                return false;
            }
            double size = Math.Max(pXSize, pYSize);
            if (size == 0)
            {
                if (pExcludeUnknownSize)
                    return false;
            }
            else if (pExcludeIfSmaller && size < pSizeThreshold)
            {
                return false;
            }
            switch ((pObjectType ?? "").Trim().ToUpperInvariant())
            {
                case "STAR":
                case "DS":
                case "*":
                    return pShowStars;
                case "GC":
                    return pShowGC;
                case "GAL":
                    return pShowGAL;
                case "DN":
                case "BN":
                case "EN":
                case "RN":
                case "SN":
                case "NEB":
                    return pShowNEB;
                case "OC":
                    return pShowOC;
                case "PN":
                    return pShowPN;
                default:
                    return pShowOther;
            }
        }

        /// <summary>Description of row pIndex of ChartObjectsDataSets.NGC2021.</summary>
        public string GetNGC2021Description(int pIndex)
        {
            ChartObjectsDataSets.AllNGC2021Positions p = ChartObjectsDataSets.NGC2021.pos[pIndex];
            return Describe(p.chartObjectType, p.Type, p.VMAG, p.Xsize, p.Ysize, p.redShift, p.DistMPC);
        }

        /// <summary>Description of a row of DAL/NGC2021.xml read as a table.</summary>
        public string GetNGC2021Description(DataRow pRow)
        {
            return Describe(Text(pRow, "objtype"), Text(pRow, "type"), (float)Number(pRow, "VMAG"), Number(pRow, "Xsize"), Number(pRow, "Ysize"), (float)Number(pRow, "redShift"), (float)Number(pRow, "DistMPC"));
        }

        private static string Describe(string pObjectType, string pMorphology, float pVMag, double pXSize, double pYSize, float pRedShift, float pDistMpc)
        {
            string text = TypeName(pObjectType);
            if (!string.IsNullOrEmpty(pMorphology))
                text += " " + pMorphology.Trim();
            if (pVMag != 0)
                text += ", mag " + pVMag.ToString("0.0", CultureInfo.InvariantCulture);
            if (pXSize > 0)
                text += ", " + pXSize.ToString("0.0", CultureInfo.InvariantCulture) + (pYSize > 0 ? "x" + pYSize.ToString("0.0", CultureInfo.InvariantCulture) : "") + "'";
            if (pRedShift != 0)
                text += ", z " + pRedShift.ToString("0.#####", CultureInfo.InvariantCulture);
            if (pDistMpc != 0)
                text += ", " + pDistMpc.ToString("0.#", CultureInfo.InvariantCulture) + " Mpc";
            return text.Trim(' ', ',');
        }

        /// <summary>The deep sky object type's name from DAL/DeepSkyObjectTypes.xml, else the code itself.</summary>
        private static string TypeName(string pCode)
        {
            for (int i = 1; i <= ChartObjectsDataSets.deepSkyObjectTypeNbr; i++)
            {
                if (string.Equals(ChartObjectsDataSets.deepSkyObjectTypes[i].code, pCode, StringComparison.OrdinalIgnoreCase))
                    return ChartObjectsDataSets.deepSkyObjectTypes[i].Description;
            }
            return pCode ?? "";
        }

        private static string Text(DataRow pRow, string pColumn)
        {
            return pRow.Table.Columns.Contains(pColumn) ? Convert.ToString(pRow[pColumn], CultureInfo.InvariantCulture).Trim() : "";
        }

        private static double Number(DataRow pRow, string pColumn)
        {
            return double.TryParse(Text(pRow, pColumn), NumberStyles.Float, CultureInfo.InvariantCulture, out double value) ? value : 0;
        }
    }
}
