using System;
using System.Drawing;
using System.Globalization;
using System.Reflection;
using System.Windows.Forms;
using EvroRio;

namespace AWBSolarSystem
{
    /// <summary>
    /// Draws Jupiter and its four large moons as an eyepiece shows them: the moons' places now,
    /// their shadows on the disc, and a dotted track of each moon through the UTC day.
    /// </summary>
    public class drawJupiterAndMoons
    {
        /// <summary>
        /// mirror: north up, east right (star diagonal); inverted: south up, east right
        /// (astronomical telescope); terrestrial: north up, east left (as in the sky).
        /// </summary>
        public enum drawingViewType
        {
            mirror,
            inverted,
            terrestrial
        }

        public drawingViewType gDrawingView = drawingViewType.mirror;

        private static readonly Color[] MoonColours = { Color.Red, Color.LimeGreen, Color.DodgerBlue, Color.Magenta };
        private static readonly Color JupiterColour = Color.FromArgb(216, 180, 138);
        // Jupiter's polar radius is 0.935 of its equatorial radius.
        private const float PolarRatio = 0.935f;

        public void drawJupiterSystem(ref PictureBox pPic, jupiterMoons.JovianDataAndCoordinates pJdc, jupiterMoons.gDailyVisibility[] pDailyVis, DateTime pUTC)
        {
            try
            {
                Bitmap bmp = new Bitmap(pPic.Width, pPic.Height);
                using (Graphics g = Graphics.FromImage(bmp))
                using (Font font = new Font("Microsoft Sans Serif", 8f))
                {
                    g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias;
                    g.Clear(Color.Black);
                    float cx = bmp.Width / 2f, cy = bmp.Height / 2f;
                    // Callisto, the farthest, reaches about 26.4 radii from Jupiter.
                    float scale = (bmp.Width / 2f - 12f) / 27f;
                    // West is to the right when east is on the left, and the other way round.
                    float sx = gDrawingView == drawingViewType.terrestrial ? 1f : -1f;
                    float sy = gDrawingView == drawingViewType.inverted ? 1f : -1f;

                    using (Brush labelBrush = new SolidBrush(Color.White))
                    {
                        g.DrawString(sx > 0 ? "E" : "W", font, labelBrush, 4, cy - 7);
                        g.DrawString(sx > 0 ? "W" : "E", font, labelBrush, bmp.Width - 14, cy - 7);
                        g.DrawString(sy < 0 ? "N" : "S", font, labelBrush, cx - 4, 2);
                        g.DrawString(pUTC.ToString("dd MMM yyyy HH:mm", CultureInfo.InvariantCulture) + " UTC", font, labelBrush, 4, 2);
                    }

                    // Each moon's track through the day, one dot an hour.
                    if (pDailyVis != null)
                    {
                        foreach (jupiterMoons.gDailyVisibility vis in pDailyVis)
                        {
                            for (int m = 0; m < 4; m++)
                            {
                                if (vis.X == null || vis.Hidden[m])
                                    continue;
                                using (Brush b = new SolidBrush(Color.FromArgb(90, MoonColours[m])))
                                    g.FillEllipse(b, cx + sx * (float)vis.X[m] * scale - 1.5f, cy + sy * (float)vis.Y[m] * scale - 1.5f, 3, 3);
                            }
                        }
                    }

                    float rx = scale, ry = scale * PolarRatio;
                    using (Brush jb = new SolidBrush(JupiterColour))
                        g.FillEllipse(jb, cx - rx, cy - ry, 2 * rx, 2 * ry);

                    if (pJdc.X == null)
                        return;
                    for (int m = 0; m < 4; m++)
                    {
                        float x = cx + sx * (float)pJdc.X[m] * scale;
                        float y = cy + sy * (float)pJdc.Y[m] * scale;
                        if (pJdc.ShadowOnDisc[m])
                        {
                            float shx = cx + sx * (float)pJdc.ShadowX[m] * scale;
                            g.FillEllipse(Brushes.Black, shx - 3, y - 3, 6, 6);
                        }

                        string state = "";
                        if (pJdc.Occulted[m]) state = " (Occ)";
                        else if (pJdc.Eclipsed[m]) state = " (Ecl)";
                        else if (pJdc.InTransit[m]) state = " (Trn)";
                        if (pJdc.ShadowOnDisc[m]) state += " (Shd)";

                        using (Brush mb = new SolidBrush(MoonColours[m]))
                        using (Pen mp = new Pen(MoonColours[m]))
                        {
                            // Behind Jupiter or in its shadow the moon is not seen: a ring marks it.
                            if (pJdc.Occulted[m] || pJdc.Eclipsed[m])
                                g.DrawEllipse(mp, x - 4, y - 4, 8, 8);
                            else
                                g.FillEllipse(mb, x - 4, y - 4, 8, 8);
                            // Stalks of different heights keep the names apart when moons are close.
                            float stalk = 14 + 12 * m;
                            g.DrawLine(mp, x, y - 5, x, y - stalk);
                            g.DrawString(jupiterMoons.MoonNames[m] + state, font, mb, x + 2, y - stalk - 6);
                        }
                    }
                }
                if (pPic.Image != null)
                    pPic.Image.Dispose();
                pPic.Image = bmp;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }
    }
}
