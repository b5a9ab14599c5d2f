/*
 * Holds the ASCOM filter wheel, per-slot filter data and a name-to-colour table as shared static
 * state, and draws the wheel as a bitmap for a PictureBox. isConnected reports whether the wheel
 * can be talked to and turns any driver exception into false. DrawFitlerState reads FilterMmatrix,
 * AutoColour and the global auto-colour setting, so the matrix and table must be filled before it
 * is called. As it draws, it writes each slot's pixel centre back into FilterMmatrix.
 */
using ASCOM.Com.DriverAccess;
using ASCOM.DeviceInterface;
using System;
using System.Drawing;
using System.Windows.Forms;

namespace AWBASCOMFilterWheelControl
{
    public sealed class FilterWheels
    {
        private static FilterWheel _ftw;
        /// <summary>
        /// Radius of each filter disc; the 60-pixel disc and 66-pixel highlight sizes below are
        /// twice this plus margins.
        /// </summary>
        private const int lFilterCircleRadius = 30;
        private static readonly Font lScaleFont = new Font("Courier", 12, FontStyle.Bold);
        /// <summary>
        /// Name-to-colour table used when automatic colouring is on; the drawing loop compares only
        /// entries 0 to 7 of its nine.
        /// </summary>
        private static AutoColours[] _autoColour = new AutoColours[9];

        public struct AutoColours
        {
            public string filterName;
            public Color filterColour;
        }

        public static int NbrOfPositions { get; set; } = 0;
        /// <summary>
        /// Indexed by slot number; the drawing loop wraps slots back to 1, so the array must reach
        /// index pNbrOfFilters.
        /// </summary>
        public static MatrixPoint[] FilterMmatrix { get; set; }
        public static FilterWheel Ftw
        {
            get => _ftw;

            set => _ftw = value;
        }

        public static AutoColours[] AutoColour
        {
            get => _autoColour;

            set => _autoColour = value;
        }

        /// <summary>
        /// One wheel slot: its number, label, optional fixed fill colour, and the pixel centre that
        /// DrawFitlerState fills in.
        /// </summary>
        public struct MatrixPoint
        {
            public int FilterPoisition { get; set; }
            public int PixelX { get; set; }
            public int PixelY { get; set; }
            public string FilterName { get; set; }
            public bool ColourFillYN { get; set; }
            public Color ColourFill { get; set; }
        }

        public static bool isConnected()
        {
            try
            {
                // A null wheel or Connected being false both give false; reading Connected on a
                // driver can throw, and the catches below turn that into false as well.
                return Ftw is null || !Ftw.Connected ? false : !Ftw.Connected ? false : true;
            }
            catch (NullReferenceException)
            {
                return false;
            }
            catch (Exception)
            {
                return false;
            }
        }

        public static void DrawFitlerState(ref PictureBox pic, int pNbrOfFilters, ref int pCurrentPoisition)
        {
            var lwidth = pic.Width;
            var lheight = pic.Height;
            var lImage = new Bitmap(lwidth, lheight);
            var lg = Graphics.FromImage(lImage);
            using (var p = new Pen(Brushes.White))
            {
                var lCentreX = (int)Math.Round(lwidth / 2d);
                var lCentreY = (int)Math.Round(lheight / 2d);
                // Slots sit on a circle 60 pixels inside the half-width, leaving room for the
                // 30-pixel discs; a 400-pixel-wide box gives radius 140.
                var lFiltPosRadius = (int)Math.Round(lwidth / 2d - 60d);

                var lFullCircele = new Rectangle(5, 5, lwidth - 10, lheight - 10);
                using (var backgr = new SolidBrush(Color.Black))
                {
                    lg.FillEllipse(backgr, lFullCircele);
                }
                lg.DrawLine(p, lCentreX - 10, lCentreY, lCentreX + 10, lCentreY); // Horizontal line
                lg.DrawLine(p, lCentreX, lCentreY - 10, lCentreX, lCentreY + 10);

                var lPoisitionCircele = new Rectangle(lCentreX - lFiltPosRadius, lCentreY - lFiltPosRadius, lFiltPosRadius * 2, lFiltPosRadius * 2);
                lg.DrawEllipse(p, lPoisitionCircele);                                                     // Filter Poisition circle

                // Step in whole degrees between slots: 5 filters give 72, while 7 give 51, so the
                // last gap comes out slightly wider. With zero filters the loop below does not run
                // and only the background and crosshair are drawn.
                var lAngle = (int)Math.Round(360d / pNbrOfFilters);
                // 270 degrees is the top of the circle in screen coordinates because y grows
                // downward, so the current slot is drawn at the top and later slots follow
                // clockwise.
                var lNxtPosition = 270;
                var lx = 0;
                var ly = 0;
                var lSlot = pCurrentPoisition;

                for (int i = 0, loopTo = pNbrOfFilters - 1; i <= loopTo; i++)
                {
                    lx = (int)Math.Round(lCentreX + lFiltPosRadius * Math.Cos(lNxtPosition * Math.PI / 180));
                    ly = (int)Math.Round(lCentreY + lFiltPosRadius * Math.Sin(lNxtPosition * Math.PI / 180));
                    // Only the first pass is at 270, so only the current filter gets the highlight
                    // ring, 3 pixels wider than its disc on every side.
                    if (lNxtPosition == 270)
                    {
                        var lShadow = new Rectangle(lx - lFilterCircleRadius - 3, ly - lFilterCircleRadius - 3, 66, 66);
                        using (var shadow = new SolidBrush(Color.WhiteSmoke))
                        {
                            lg.FillEllipse(shadow, lShadow);
                        }
                    }

                    var lFilter = new Rectangle(lx - lFilterCircleRadius, ly - lFilterCircleRadius, 60, 60);
                    if (astro.globalSettings.FWAutoFilterColourDisplayEnabled)
                    {
                        var lFilterFindColour = false;
                        // Names are compared trimmed and upper-cased; if more than one entry
                        // matches, the last one painted is what shows.
                        for (int j = 0; j <= 7; j++)
                        {
                            if (FilterMmatrix[lSlot].FilterName.Trim().ToUpper(System.Globalization.CultureInfo.InvariantCulture) == AutoColour[j].filterName.Trim().ToUpper(System.Globalization.CultureInfo.InvariantCulture))
                            {
                                using (var solid = new SolidBrush(AutoColour[j].filterColour))
                                {
                                    lg.FillEllipse(solid, lFilter);
                                }
                                lg.DrawEllipse(p, lFilter);
                                lFilterFindColour = true;
                            }
                        }
                        if (!lFilterFindColour)
                        {
                            using (var solid = new SolidBrush(Color.Black))
                            {
                                lg.FillEllipse(solid, lFilter);
                            }
                            lg.DrawEllipse(p, lFilter);
                        }
                    }
                    else if (FilterMmatrix[lSlot].ColourFillYN)
                    {
                        using (var solid = new SolidBrush(FilterMmatrix[lSlot].ColourFill))
                        {
                            lg.FillEllipse(solid, lFilter);
                        }
                        lg.DrawEllipse(p, lFilter);
                    }
                    else
                    {
                        using (var eraser = new SolidBrush(Color.Black))
                        {
                            lg.FillEllipse(eraser, lFilter);
                        }
                        lg.DrawEllipse(p, lFilter); // Need to remove white shadow for non fill
                    }
                    lNxtPosition += lAngle;
                    // The disc centre is stored back into the matrix entry, so the drawn layout
                    // stays available after the call.
                    FilterMmatrix[lSlot].PixelX = lx;
                    FilterMmatrix[lSlot].PixelY = ly;
                    using (Brush fontFill = new SolidBrush(Color.White))
                    {
                        // The label reads "number: name", starting at the disc's left edge and 10
                        // pixels above its centre.
                        lg.DrawString(FilterMmatrix[lSlot].FilterPoisition.ToString(System.Globalization.CultureInfo.InvariantCulture) + ": " + FilterMmatrix[lSlot].FilterName, lScaleFont, fontFill, lx - lFilterCircleRadius, ly - 10);
                    }
                    // Slots run from the current one and wrap to 1 after the last: with 5 filters
                    // and current slot 4 the order is 4, 5, 1, 2, 3.
                    lSlot += 1;
                    if (lSlot > pNbrOfFilters)
                    {
                        lSlot = 1;
                    }
                }
            }

            // The new image replaces whatever the box showed before.
            pic.Image = lImage;
        }
    }
}
