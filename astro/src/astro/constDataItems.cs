/*
 * Holds shared chart layout constants, label fonts and a struct describing the sky area being
 * drawn: its RA and Dec bounds and centre, its scale in pixels per minute, and values for a polar
 * layout.
 */
using EvroRio;
using System.Drawing;

using System.Windows.Forms;




namespace astro
{
    public static class constDataItems
    {
        // positional Sky Area



        public const int gDefaultDecDegreesAxisSpacing = 10;
        public const int gDefaultRAMinutesAxisSpacing = 60;


        public const int GRID_MARGIN = 75; // buffer around background sky chart all round
        public const int TEXT_OFF = 12; // offset for object label text.

        /// <summary>
        /// FONT_SIZE is a double and is cast to float for each Font constructor, so all three fonts
        /// share one face and size.
        /// </summary>
        private const string FONT_NAME = "Microsoft Sans Serif";
        private const double FONT_SIZE = 8.00d;
        private const FontStyle FONT_STYLE_REG = FontStyle.Regular;
        private const FontStyle FONT_STYLE_ITL = FontStyle.Italic;

        /// <summary>
        /// These fonts are created once in the static initialiser and shared by every caller, so no
        /// caller should dispose them.
        /// </summary>
        public static readonly Font ObjectLabelFontNoItalic = new Font(FONT_NAME, (float)FONT_SIZE, FONT_STYLE_REG);
        public static readonly Font ObjectLabelFontItalic = new Font(FONT_NAME, (float)FONT_SIZE, FONT_STYLE_ITL);

        public static readonly Font GidLabelSmallFont = new Font(FONT_NAME, (float)FONT_SIZE, FONT_STYLE_REG);



        public struct currConst
        {
            public string code;
            public string name;

            public string spanRA0HrYN;
            public double gridCentreRA;
            public double gridCentreDec;
            public int endRA;
            public int startRA;
            public int endDec;
            public int startDec;
            public bool span0hrs;
            public string drawShape;
            /// <summary>
            /// A const in a struct is static, so it is read as currConst.drawShapePolar and
            /// compared with an instance's drawShape.
            /// </summary>
            public const string drawShapePolar = "POLAR";


            public double pixelsPerRAMin;
            public double pixelsPerDecMin;


            public int PolarYorigin;
            public double PolarPixelsPerMin;
        }
    } // End Module
}
