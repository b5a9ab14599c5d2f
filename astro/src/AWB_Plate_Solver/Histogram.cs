using System;

namespace AWB_Plate_Solver
{
    public class Histogram
    {
        //https://en.wikipedia.org/wiki/Histogram
        public int FreedmanDiaconisNbrBins(int[] pImgData, int pDefaultBins)
        {
            // used when the number of histogram bins is dymnamic and set by the user
            int binWidth = this.binWidth(pImgData);

            int maxValue = Int32.MinValue;
            for (int i = 0; i < pImgData.Length; i++) if (pImgData[i] > maxValue) maxValue = pImgData[i];

            int minValue = Int32.MaxValue;
            for (int i = 0; i < pImgData.Length; i++) if (pImgData[i] < minValue) minValue = pImgData[i];

            // Returns the span of the data divided by the bin width; an interquartile range of 0
            // gives a bin width of 0, in which case the default bin count is used.
            if (binWidth == 0) return pDefaultBins;
            return (int)Math.Ceiling((maxValue - minValue) / (decimal)binWidth);
        }

        private int binWidth(int[] pDataSet)
        {
            int iqr = IQR(pDataSet);

            double fractionalFullRange = Math.Pow(pDataSet.Length, 1.0/3);
            // The width shrinks with the cube root of the count.
            return (int)(2d*iqr / fractionalFullRange);
        }



        private int IQR(int[] pDataSet)
        {
            // The sort is done in place, so the caller's array is reordered.
            Array.Sort(pDataSet);
            int q1Pos = (int)Math.Floor(pDataSet.Length / (decimal)4);
            int q3Pos = (int)Math.Floor(pDataSet.Length * (decimal)3 / 4);
            int q1v = pDataSet[q1Pos];       
            int q3v = pDataSet[q3Pos];
            return q3v - q1v;
        }

    }
}
