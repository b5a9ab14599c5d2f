using System;
using System.Collections.Generic;
using System.Globalization;
using System.Reflection;
using EvroRio;

namespace AWBSolarSystem
{
    /// <summary>
    /// Where Jupiter's four large moons stand as seen from the Earth, and when they pass in front
    /// of Jupiter (transit), behind it (occultation), into its shadow (eclipse) or cast their own
    /// shadow on it. The method is the one of the program's VB Jupiter screen (frmJupiterMoons,
    /// CalcTimePosition), from J. Meeus, Astronomical Formulae for Calculators: positions in
    /// Jupiter's equatorial radii, X positive to the west, Y positive to the north.
    /// </summary>
    public class jupiterMoons
    {
        public static readonly string[] MoonNames = { "Io", "Europa", "Ganymede", "Callisto" };

        private const double Rad = 57.29577951;
        // Orbit radius (Jupiter radii), the angle Y1 and the longitude SDLng1 of each moon's
        // latitude term (frmJupiterMoons.vb).
        private static readonly double[] X1 = { 5.91, 9.4, 14.99, 26.36 };
        private static readonly double[] Y1 = { 3.117, 3.1, 3.033, 2.717 };
        private static readonly double[] SDLng1 = { 323, 318, 316, 318 };

        /// <summary>The four moons and Jupiter at one moment.</summary>
        public struct JovianDataAndCoordinates
        {
            public DateTime UTC;
            /// <summary>Earth - Jupiter distance in AU.</summary>
            public double EarthDistanceAU;
            /// <summary>Angle Sun - Jupiter - Earth in degrees (Psi).</summary>
            public double PhaseAngle;
            /// <summary>Per moon (0 Io .. 3 Callisto): elongation and latitude in Jupiter radii.</summary>
            public double[] X;
            public double[] Y;
            /// <summary>Per moon: elongation of its shadow, in Jupiter radii.</summary>
            public double[] ShadowX;
            public bool[] InTransit;
            public bool[] ShadowOnDisc;
            public bool[] Occulted;
            public bool[] Eclipsed;
        }

        /// <summary>The moons' places at one hour of the day (for their tracks through the day).</summary>
        public struct gDailyVisibility
        {
            public DateTime UTC;
            public double[] X;
            public double[] Y;
            /// <summary>Per moon: behind Jupiter or in its shadow, so not seen.</summary>
            public bool[] Hidden;
        }

        /// <summary>
        /// The moons at pUTC (pJdc), the events of pUTC's UTC day in time order (pEvents) and the
        /// moons' places at each hour of that day, 0h to 24h (pDailyVis).
        /// </summary>
        public void calcJupiterPoistionAndEvents(DateTime pUTC, ref JovianDataAndCoordinates pJdc, ref List<JupiterSatsEventList> pEvents, ref gDailyVisibility[] pDailyVis)
        {
            try
            {
                pJdc = CalcPositions(pUTC);

                DateTime day = pUTC.Date;
                pEvents = new List<JupiterSatsEventList>();
                JovianDataAndCoordinates last = CalcPositions(day.AddMinutes(-1));
                for (int minute = 0; minute < 1440; minute++)
                {
                    JovianDataAndCoordinates now = CalcPositions(day.AddMinutes(minute));
                    for (int m = 0; m < 4; m++)
                    {
                        // Each kind of event is followed on its own, so a transit and its shadow
                        // both show, with their starts and finishes.
                        AddEvent(pEvents, now, m, last.Occulted[m], now.Occulted[m], "Occ", "disappears behind Jupiter", "reappears from behind Jupiter");
                        AddEvent(pEvents, now, m, last.Eclipsed[m], now.Eclipsed[m], "Ecl", "enters Jupiter's shadow", "leaves Jupiter's shadow");
                        AddEvent(pEvents, now, m, last.InTransit[m], now.InTransit[m], "Trn", "starts to cross Jupiter's disc", "leaves Jupiter's disc");
                        AddEvent(pEvents, now, m, last.ShadowOnDisc[m], now.ShadowOnDisc[m], "Shd", "'s shadow falls on Jupiter's disc", "'s shadow leaves Jupiter's disc");
                    }
                    last = now;
                }

                pDailyVis = new gDailyVisibility[25];
                for (int hour = 0; hour <= 24; hour++)
                {
                    JovianDataAndCoordinates at = CalcPositions(day.AddHours(hour));
                    pDailyVis[hour].UTC = at.UTC;
                    pDailyVis[hour].X = at.X;
                    pDailyVis[hour].Y = at.Y;
                    pDailyVis[hour].Hidden = new bool[4];
                    for (int m = 0; m < 4; m++)
                        pDailyVis[hour].Hidden[m] = at.Occulted[m] || at.Eclipsed[m];
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private static void AddEvent(List<JupiterSatsEventList> pEvents, JovianDataAndCoordinates pAt, int pMoon, bool pWas, bool pIs, string pKind, string pStartText, string pFinishText)
        {
            if (pWas == pIs)
                return;
            string name = MoonNames[pMoon];
            JupiterSatsEventList ev = new JupiterSatsEventList(name, pAt.UTC.ToString("dd/MM/yy HH:mm", CultureInfo.InvariantCulture), pKind + (pIs ? " Start" : " Finish"));
            string text = pIs ? pStartText : pFinishText;
            ev.eventDescription = name + (text.StartsWith("'", StringComparison.Ordinal) ? "" : " ") + text;
            pEvents.Add(ev);
        }

        /// <summary>
        /// Elongation, latitude and state of each moon at pUTC (frmJupiterMoons.vb
        /// CalcTimePosition: the light time to Jupiter is allowed for).
        /// </summary>
        internal static JovianDataAndCoordinates CalcPositions(DateTime pUTC)
        {
            JovianDataAndCoordinates jdc = new JovianDataAndCoordinates
            {
                UTC = pUTC,
                X = new double[4],
                Y = new double[4],
                ShadowX = new double[4],
                InTransit = new bool[4],
                ShadowOnDisc = new bool[4],
                Occulted = new bool[4],
                Eclipsed = new bool[4]
            };

            // Days since 1900 January 0.5.
            double jDays = (pUTC - new DateTime(2000, 1, 1, 12, 0, 0)).TotalDays + 2451545.0 - 2415020.0;
            double v = 134.63 + 0.00111587 * jDays;
            double mSun = 358.476 + 0.9856003 * jDays;
            double nJ = 225.328 + 0.0830853 * jDays + 0.33 * Math.Sin(v / Rad);
            double j = 221.647 + 0.9025179 * jDays - 0.33 * Math.Sin(v / Rad);
            double a = 1.916 * Math.Sin(mSun / Rad) + 0.02 * Math.Sin(2 * mSun / Rad);
            double bJ = 5.552 * Math.Sin(nJ / Rad) + 0.167 * Math.Sin(2 * nJ / Rad);
            double k = j + a - bJ;
            double r = 1.00014 - 0.01672 * Math.Cos(mSun / Rad) - 0.00014 * Math.Cos(2 * mSun / Rad);
            double rJ = 5.20867 - 0.25192 * Math.Cos(nJ / Rad) - 0.0061 * Math.Cos(2 * nJ / Rad);
            double delta = Math.Sqrt(rJ * rJ + r * r - r * rJ * 2 * Math.Cos(k / Rad));
            double psi = Math.Asin(r / delta * Math.Sin(k / Rad)) * Rad;
            if (Math.Sin(k / Rad) * psi < 0)
                psi = -psi;
            jdc.EarthDistanceAU = delta;
            jdc.PhaseAngle = psi;

            // Light covers about 173.14 AU a day: the moons are placed where they were when the
            // light left Jupiter.
            double t = jDays - delta / 173.14;
            double[] u =
            {
                84.5506 + 203.4058633 * t + psi - bJ,
                41.5015 + 101.2916323 * t + psi - bJ,
                109.977 + 50.2345169 * t + psi - bJ,
                176.3586 + 21.4879802 * t + psi - bJ
            };
            double[] lSat =
            {
                143.889 + 203.4889486 * t,
                100.839 + 101.374717 * t,
                169.315 + 50.3176022 * t,
                235.697 + 21.5710665 * t
            };

            for (int m = 0; m < 4; m++)
            {
                double x = X1[m] * Math.Sin(u[m] / Rad);
                double y = X1[m] * Math.Sin(Y1[m] / Rad) * Math.Sin((lSat[m] - SDLng1[m]) / Rad);
                double shadowX = X1[m] * Math.Sin((u[m] - psi) / Rad);
                // cos u >= 0: the half of the orbit on the Earth's side of Jupiter.
                bool nearSide = Math.Cos(u[m] / Rad) >= 0;
                jdc.X[m] = x;
                jdc.Y[m] = y;
                jdc.ShadowX[m] = shadowX;
                jdc.InTransit[m] = nearSide && x * x + y * y < 1;
                jdc.ShadowOnDisc[m] = nearSide && shadowX * shadowX + y * y < 1;

                // Behind Jupiter: u near 180 degrees, within the half-angle Jupiter's disc spans
                // at the moon's orbit; the shadow points away from the Sun, so its window is
                // turned by psi.
                double un = u[m] - 360 * Math.Floor(u[m] / 360);
                double halfAng = 180 / (Math.PI * X1[m]);
                jdc.Eclipsed[m] = un < 180 + psi + halfAng && un > 180 + psi - halfAng && Math.Abs(y) < 1;
                jdc.Occulted[m] = un < 180 + halfAng && un > 180 - halfAng && x * x + y * y < 1;
            }
            return jdc;
        }
    }
}
