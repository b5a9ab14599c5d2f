using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.Reflection;
using System.Windows.Forms;
using EvroRio;

namespace AWBSolarSystem
{
    /// <summary>
    /// Draws the Sun, the Moon and the planets on the band of sky along the ecliptic, as seen
    /// from the Earth: the picture's background is the band, longitude 360 degrees at the left
    /// edge falling to 0 at the right (east to the left, as in the sky), latitude on the same
    /// scale about the middle line.
    /// </summary>
    public class drawPlanetsEcliptic
    {
        public void drawPlanetsOnEcliptic(PictureBox pPic, Image pBackground, List<PlanetPlace> pBodies, DateTime pLocal)
        {
            try
            {
                int w = pBackground.Width, h = pBackground.Height;
                // The band image may use indexed colours, which Graphics cannot draw on: copy it.
                Bitmap bmp = new Bitmap(w, h);
                using (Graphics g = Graphics.FromImage(bmp))
                using (Font font = new Font("Microsoft Sans Serif", 8f))
                using (Pen eclipticPen = new Pen(Color.Goldenrod))
                {
                    g.DrawImage(pBackground, 0, 0, w, h);
                    g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias;
                    float perDegree = w / 360f;
                    float mid = h / 2f;
                    g.DrawLine(eclipticPen, 0, mid, w, mid);
                    for (int lon = 0; lon < 360; lon += 30)
                    {
                        float x = (360 - lon) * perDegree;
                        g.DrawLine(eclipticPen, x, mid - 4, x, mid + 4);
                        g.DrawString(lon.ToString(CultureInfo.InvariantCulture) + "\u00B0", font, Brushes.Goldenrod, x - (lon == 0 ? 22 : 8), 16);
                    }
                    g.DrawString(pLocal.ToString("dd MMM yyyy HH:mm", CultureInfo.InvariantCulture), font, Brushes.White, 4, 2);

                    int i = 0;
                    foreach (PlanetPlace p in pBodies)
                    {
                        double lon = p.GeoLongitude - 360 * Math.Floor(p.GeoLongitude / 360);
                        float x = (float)(360 - lon) * perDegree;
                        float y = mid - (float)p.GeoLatitude * perDegree;
                        float size = p.Name == "Sun" || p.Name == "Moon" ? 10 : 6;
                        // Names alternate above and below the line so that close bodies stay readable.
                        float ty = i % 2 == 0 ? y - size / 2 - 26 : y + size / 2 + 12;
                        using (Brush b = new SolidBrush(p.Colour))
                        using (Pen pen = new Pen(p.Colour))
                        {
                            g.FillEllipse(b, x - size / 2, y - size / 2, size, size);
                            g.DrawLine(pen, x, y, x, ty + 7);
                            // Names near an edge are kept inside the picture.
                            float tx = Math.Max(0, Math.Min(w - g.MeasureString(p.Name, font).Width, x - 10));
                            g.DrawString(p.Name, font, b, tx, ty);
                        }
                        i++;
                    }
                }
                // The old picture is left to the collector: the larger window may still show it.
                pPic.Image = bmp;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }
    }
}
