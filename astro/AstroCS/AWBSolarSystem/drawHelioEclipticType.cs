using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.Reflection;
using System.Windows.Forms;
using EvroRio;

namespace AWBSolarSystem
{
    /// <summary>A planet's place for a moment: heliocentric and geocentric ecliptic coordinates.</summary>
    public struct PlanetPlace
    {
        public string Name;
        /// <summary>Heliocentric ecliptic longitude and latitude (degrees) and distance from the Sun (AU).</summary>
        public double HelioLongitude;
        public double HelioLatitude;
        public double RadiusAU;
        /// <summary>Geocentric ecliptic longitude and latitude (degrees).</summary>
        public double GeoLongitude;
        public double GeoLatitude;
        public Color Colour;
    }

    /// <summary>
    /// Draws the planets round the Sun as seen from above the ecliptic's north pole: longitude 0
    /// (the vernal equinox) to the right, longitudes growing anticlockwise, each planet on a circle
    /// of its present distance.
    /// </summary>
    public class drawHelioEclipticType
    {
        /// <summary>
        /// pSqrtScale spreads distances by their square root, so that the inner planets stay
        /// apart when the outer ones are drawn too.
        /// </summary>
        public void drawHelioEcliptic(PictureBox pPic, List<PlanetPlace> pPlanets, DateTime pLocal, bool pSqrtScale)
        {
            try
            {
                Bitmap bmp = new Bitmap(pPic.Width, pPic.Height);
                using (Graphics g = Graphics.FromImage(bmp))
                using (Font font = new Font("Microsoft Sans Serif", 8f))
                using (Pen orbitPen = new Pen(Color.FromArgb(70, 70, 90)))
                using (Pen axisPen = new Pen(Color.DimGray) { DashStyle = System.Drawing.Drawing2D.DashStyle.Dot })
                {
                    g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias;
                    g.Clear(Color.Black);
                    float cx = bmp.Width / 2f, cy = bmp.Height / 2f;
                    float radius = Math.Min(cx, cy) - 24f;
                    double maxAU = 0;
                    foreach (PlanetPlace p in pPlanets)
                        maxAU = Math.Max(maxAU, p.RadiusAU);
                    if (maxAU <= 0)
                        maxAU = 1;

                    g.DrawLine(axisPen, cx, cy, cx + radius + 16, cy);
                    g.DrawString("0\u00B0", font, Brushes.Gray, cx + radius + 2, cy + 2);
                    g.DrawString(pLocal.ToString("dd MMM yyyy HH:mm", CultureInfo.InvariantCulture), font, Brushes.White, 4, 4);
                    g.FillEllipse(Brushes.Yellow, cx - 6, cy - 6, 12, 12);

                    foreach (PlanetPlace p in pPlanets)
                    {
                        double f = p.RadiusAU / maxAU;
                        float r = radius * (float)(pSqrtScale ? Math.Sqrt(f) : f);
                        g.DrawEllipse(orbitPen, cx - r, cy - r, 2 * r, 2 * r);
                        double lon = p.HelioLongitude * Math.PI / 180.0;
                        float x = cx + r * (float)Math.Cos(lon);
                        float y = cy - r * (float)Math.Sin(lon);
                        using (Brush b = new SolidBrush(p.Colour))
                        {
                            g.FillEllipse(b, x - 4, y - 4, 8, 8);
                            g.DrawString(p.Name, font, b, x + 5, y - 6);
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
