using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.Reflection;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using astro;
using EvroRio;

namespace AWBSolarSystem
{
    /// <summary>
    /// The handlers and calculations the designer and the pieces of frmSolarSystemPlanets call:
    /// the local date and time of the pickers, in the user's zone and place (globalSettings),
    /// give the planets (geocentric table and graph, heliocentric diagram, celestial ecliptic),
    /// the Sun, the Moon (today, the month, its distance, the year's new and full moons) and
    /// Jupiter's moons. The routines of the same names in the VB frmPlanets do the same for the
    /// planets and the Sun.
    /// </summary>
    public partial class frmSolarSystemPlanets
    {
        private static readonly CultureInfo Inv = CultureInfo.InvariantCulture;
        private static readonly string[] PlanetNames = { "Mercury", "Venus", "Mars", "Jupiter", "Saturn", "Uranus", "Neptune", "Pluto" };
        private static readonly Color[] PlanetColours = { Color.Silver, Color.Khaki, Color.OrangeRed, Color.FromArgb(216, 180, 138), Color.Gold, Color.PaleTurquoise, Color.RoyalBlue, Color.RosyBrown };

        private readonly EvroRio.planetsCalc planets = new EvroRio.planetsCalc();
        private readonly EvroRio.Coordinates coordinates = new EvroRio.Coordinates();
        private readonly EvroRio.RADecToAltAzType radec = new EvroRio.RADecToAltAzType();
        private readonly EvroRio.moon moonCalc = new EvroRio.moon();
        private readonly EvroRio.sun twilight = new EvroRio.sun();
        private readonly AWBMoonLib.MoonPoistion moonPosition = new AWBMoonLib.MoonPoistion();
        /// <summary>
        /// The Moon's graph is drawn three times the size of its small box, which the graph's
        /// axis labels need, and shown shrunk in the box.
        /// </summary>
        private readonly PictureBox moonGraphCanvas = new PictureBox { Size = new Size(552, 237) };
        /// <summary>Daylight saving hours (0 or 1) in the user's zone on the chosen date.</summary>
        private int gDS;

        private void frmPlanets_Load(object sender, EventArgs e)
        {
            try
            {
                My.MyProject.Forms.frmMDI.utlCenterForm(this, true);

                // Index i is day i + 1 of the month (txtLabel_0_Enter reads the day from the name).
                _MoonMonthlytxtLabels.AddRange(new[] { txtLabel_0, txtLabel_1, txtLabel_2, txtLabel_3, txtLabel_4, txtLabel_5, txtLabel_6, txtLabel_7, txtLabel_8, txtLabel_9, txtLabel_10, txtLabel_11, txtLabel_12, txtLabel_13, txtLabel_14, txtLabel_15, txtLabel_16, txtLabel_17, txtLabel_18, txtLabel_19, txtLabel_20, txtLabel_21, txtLabel_22, txtLabel_23, txtLabel_24, txtLabel_25, txtLabel_26, txtLabel_27, txtLabel_28, txtLabel_29, txtLabel_30 });
                _MoonMonthlyimgPhases.AddRange(new[] { ImgPhase_0, ImgPhase_1, ImgPhase_2, ImgPhase_3, ImgPhase_4, ImgPhase_5, ImgPhase_6, ImgPhase_7, ImgPhase_8, ImgPhase_9, ImgPhase_10, ImgPhase_11, ImgPhase_12, ImgPhase_13, ImgPhase_14, ImgPhase_15, ImgPhase_16, ImgPhase_17, ImgPhase_18, ImgPhase_19, ImgPhase_20, ImgPhase_21, ImgPhase_22, ImgPhase_23, ImgPhase_24, ImgPhase_25, ImgPhase_26, ImgPhase_27, ImgPhase_28, ImgPhase_29, ImgPhase_30 });

                drawHelioCentric = new drawHelioEclipticType();
                drawPlanetsOnEcliptic = new drawPlanetsEcliptic();
                drawJupiterSystem = new drawJupiterAndMoons();

                PictureBox pb = pbPlanetsAltAzGraph;
                gPlanetAltAzGraph = new ObneFen.AltAzGraph(ref pb, "Planet Altitude / Azimuth", globalSettings.ColourAltAzGraphBorderLine, globalSettings.ColourAltAzGphBackground, globalSettings.ColourAltAzGph3DBorder, globalSettings.ColourAltAzGraphDataLines, globalSettings.ColourAltAzGraphContainerBackgroundStart, globalSettings.ColourAltAzGraphContainerBackgroundEnd, globalSettings.ColourAltAzGraphNight, globalSettings.ColourAltAzAltGraphLabel);
                pb = moonGraphCanvas;
                pbMoonAltAz.SizeMode = PictureBoxSizeMode.StretchImage;
                gMoonAltAzGraph = new ObneFen.AltAzGraph(ref pb, "Moon", globalSettings.ColourAltAzGraphBorderLine, globalSettings.ColourAltAzGphBackground, globalSettings.ColourAltAzGph3DBorder, globalSettings.ColourAltAzGraphDataLines, globalSettings.ColourAltAzGraphContainerBackgroundStart, globalSettings.ColourAltAzGraphContainerBackgroundEnd, globalSettings.ColourAltAzGraphNight, globalSettings.ColourAltAzAltGraphLabel);
                gMoonAltAzGraph.ShowAzimuthLabels = false;

                CmdReset_Click(sender, e);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void frmPlanets_Activated(object sender, EventArgs e)
        {
            try
            {
                grdPlanets2.Focus();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>Set to Now: the pickers take the present time in the user's zone, then everything is worked out again.</summary>
        private void CmdReset_Click(object sender, EventArgs e)
        {
            try
            {
                DateTime now = globalSettings.UserTZInfo == null ? DateTime.Now : TimeZoneInfo.ConvertTimeFromUtc(DateTime.UtcNow, globalSettings.UserTZInfo);
                dtpDateLocal.Value = now.Date;
                dtpTimeLocal.Value = now;
                btnCalculate_Click(sender, e);
                grdPlanets2.Focus();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private void btnCalculate_Click(object sender, EventArgs e)
        {
            try
            {
                FieldValidation.UtlChangeCursor(FieldValidation.Working);
                CalculateTimes();
                CalculateAllPlanetPositions(true, true);
                ShowSunRiseSet(gLocalDateTime);
                showMoonRiseSet(gLocalDateTime);
                CalcJupiterMoons();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
            finally
            {
                FieldValidation.UtlChangeCursor(FieldValidation.Normal);
            }
        }

        /// <summary>The Test button is hidden (Visible false in the designer); it has nothing to do.</summary>
        private void btnTest_Click(object sender, EventArgs e)
        {
        }

        /// <summary>The graph follows the planet of the entered row (e.RowIndex: CurrentRow is still the row left).</summary>
        private void grdPlanets2_RowEnter(object sender, DataGridViewCellEventArgs e)
        {
            try
            {
                DrawPlanetAltAz(e.RowIndex);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// The chosen local date and time (gLocalDateTime), the same moment in UTC (gUTCDateTime),
        /// and the user's place and zone.
        /// </summary>
        private void CalculateTimes()
        {
            try
            {
                GetDateTimeLocation.CurrDateTimeLatLong vals = GetDateTimeLocation.GetCurrentDateTimeLatLong(dtpDateLocal.Value, dtpTimeLocal.Value);
                gLocalDateTime = vals.localDateTime;
                gUTCDateTime = vals.UTCdateTime;
                gLatitude = vals.latitudeDegrees;
                gLongitude = vals.longitudeDegrees;
                gTZ = vals.timeZoneHrs;
                gDS = vals.daylightSaving;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// The planets at gUTCDateTime: the geocentric table (and the graph of its selected
        /// planet) and the heliocentric table; pDrawHelio draws the heliocentric diagram,
        /// pDrawCelestial the Sun, Moon and planets on the celestial ecliptic.
        /// </summary>
        private void CalculateAllPlanetPositions(bool pDrawHelio, bool pDrawCelestial)
        {
            try
            {
                string utcDate = gUTCDateTime.ToString("dd/MM/yyyy", Inv);
                string utcTime = gUTCDateTime.ToString("HH:mm", Inv);
                int selected = grdPlanets2.CurrentRow == null ? 0 : grdPlanets2.CurrentRow.Index;
                var places = new List<PlanetPlace>();

                grdPlanets2.DataSource = null;
                dataGrid.initReadOnlyDataViewGrid(grdPlanets2, false);
                foreach (string[] col in new[] { new[] { "name", "Name" }, new[] { "rastr", "RA" }, new[] { "decstr", "Dec" }, new[] { "alt", "Alt" }, new[] { "az", "Az" }, new[] { "rise", "Rise" }, new[] { "set", "Set" }, new[] { "magnitude", "Mag" }, new[] { "size", "Size \"" }, new[] { "phase", "Phase %" }, new[] { "distanceAU", "Dist AU" }, new[] { "elong", "Elong" }, new[] { "ra", "ra" }, new[] { "dec", "dec" } })
                    grdPlanets2.Columns.Add(col[0], col[1]);
                grdPlanets2.Columns["ra"].Visible = false;
                grdPlanets2.Columns["dec"].Visible = false;

                double latRads = gLatitude * Math.PI / 180.0;
                double localHours = gLocalDateTime.TimeOfDay.TotalHours;
                for (int ip = 1; ip <= 8; ip++)
                {
                    string hLon = "", hLat = "", gLon = "", gLat = "";
                    double radius = 0, earthDist = 0, ra = 0, dec = 0, size = 0, elong = 0, phase = 0, mag = 0;
                    bool ddmm = true;
                    planets.CalcPlanets(utcDate, utcTime, gLongitude, 0, gLatitude, "W", ip, ref hLon, ref hLat, ref radius, ref gLon, ref gLat, ref earthDist, ref ra, ref dec, ref size, ref elong, ref phase, ref mag, ref ddmm);

                    RADecToAltAzType.RADecResult altAz = radec.RADecToAltAz(ra, dec, gLongitude, latRads, gLocalDateTime.Day, gLocalDateTime.Month, gLocalDateTime.Year, localHours, gDS, gTZ);

                    // Rise and set as the VB planets list works them out (EvroRio planetsCalc).
                    int raH = 0, raM = 0, decD = 0, decM = 0;
                    double raS = 0, decS = 0, rise = 0, set = 0;
                    float noEvent = 0;
                    Calculatiions.decimalToHMS(ra, ref raH, ref raM, ref raS);
                    Calculatiions.decimalToHMS(dec, ref decD, ref decM, ref decS);
                    // A negative part makes the whole angle negative (HMStoDecimal): this keeps the
                    // sign of declinations between 0 and -1 degree, whose degrees are 0.
                    if (dec < 0)
                        decM = -decM;
                    coordinates.RiseSet(gLongitude, "S", gLocalDateTime.ToString("MM/dd/yyyy", Inv), gLatitude, gTZ, "N", raH, raM, raS, decD, decM, decS, gDS, ref noEvent, ref rise, ref set);

                    grdPlanets2.Rows.Add(PlanetNames[ip - 1], HoursMinutes(ra), (dec < 0 ? "-" : "+") + HoursMinutes(Math.Abs(dec)),
                        altAz.Alt.ToString("0.0", Inv), altAz.Az.ToString("0", Inv),
                        noEvent == 0 ? HoursMinutes(rise) : "-", noEvent == 0 ? HoursMinutes(set) : "-",
                        mag.ToString("0.0", Inv), size.ToString("0.0", Inv), phase.ToString("##0", Inv), earthDist.ToString("0.00", Inv), elong.ToString("0", Inv), ra, dec);

                    places.Add(new PlanetPlace
                    {
                        Name = PlanetNames[ip - 1],
                        HelioLongitude = Norm360(Degrees(hLon)),
                        HelioLatitude = Degrees(hLat),
                        RadiusAU = radius,
                        GeoLongitude = Norm360(Degrees(gLon)),
                        GeoLatitude = Degrees(gLat),
                        Colour = PlanetColours[ip - 1]
                    });
                }
                grdPlanets2.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells);
                grdPlanets2.Columns["elong"].AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
                if (selected >= grdPlanets2.Rows.Count)
                    selected = 0;
                grdPlanets2.CurrentCell = grdPlanets2.Rows[selected].Cells["name"];
                grdPlanets2.Rows[selected].Selected = true;
                DrawPlanetAltAz(selected);

                // The Earth from the Sun: opposite the Sun's place seen from the Earth.
                double jd = AWBSunLib.Sun.JulianDay(gUTCDateTime.Year, gUTCDateTime.Month, gUTCDateTime.Day) + gUTCDateTime.TimeOfDay.TotalHours / 24.0;
                AWBSunLib.Sun.Position(jd, out double sunRA, out double sunDec, out double sunAU);
                double eps = (23.439 - 0.0000004 * (jd - 2451545.0)) * Math.PI / 180.0;
                double a = sunRA * 15.0 * Math.PI / 180.0, d = sunDec * Math.PI / 180.0;
                double sunLon = Norm360(Math.Atan2(Math.Sin(a) * Math.Cos(eps) + Math.Tan(d) * Math.Sin(eps), Math.Cos(a)) * 180.0 / Math.PI);
                var earth = new PlanetPlace { Name = "Earth", HelioLongitude = Norm360(sunLon + 180), HelioLatitude = 0, RadiusAU = sunAU, Colour = Color.DodgerBlue };
                places.Insert(2, earth);

                // The planets the radio buttons choose, nearest the Sun first.
                var shown = new List<PlanetPlace>();
                foreach (PlanetPlace p in places)
                {
                    bool inner = p.RadiusAU < 2;
                    if (rbEclipticAllPlanets.Checked || (rbEclipticInnerPlanets.Checked && inner) || (rbEclipticOuterPlanets.Checked && (!inner || (p.Name == "Earth" && cbEclipticOuterPlanetsAndEarth.Checked))))
                        shown.Add(p);
                }
                dataGridUtils.initReadOnlyDataViewGrid(grdEcliptic, true, 8);
                grdEcliptic.Columns.Add("planet", "Planet");
                grdEcliptic.Columns.Add("long", "Long");
                grdEcliptic.Columns.Add("lat", "Lat");
                grdEcliptic.Columns.Add("au", "AU");
                foreach (PlanetPlace p in shown)
                    grdEcliptic.Rows.Add(p.Name, p.HelioLongitude.ToString("0.00", Inv), p.HelioLatitude.ToString("0.00", Inv), p.RadiusAU.ToString("0.0000", Inv));
                grdEcliptic.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells);

                if (pDrawHelio)
                    drawHelioCentric.drawHelioEcliptic(pbEcliptic, shown, gLocalDateTime, rbEclipticAllPlanets.Checked);

                if (pDrawCelestial)
                {
                    double age = 0, moonDist = 0, moonLat = 0, moonLon = 0;
                    moonCalc.MoonInfo(gUTCDateTime.Day, gUTCDateTime.Month, gUTCDateTime.Year, ref age, ref moonDist, ref moonLat, ref moonLon);
                    var bodies = new List<PlanetPlace>
                    {
                        new PlanetPlace { Name = "Sun", GeoLongitude = sunLon, GeoLatitude = 0, Colour = Color.Yellow },
                        new PlanetPlace { Name = "Moon", GeoLongitude = moonLon, GeoLatitude = moonLat, Colour = Color.White }
                    };
                    places.Remove(earth);
                    bodies.AddRange(places);
                    drawPlanetsOnEcliptic.drawPlanetsOnEcliptic(pbCelestial, astro.Resources.celestial, bodies, gLocalDateTime);
                    lblCelestialEclipticCurrDate.Text = gLocalDateTime.ToString(gUTCDateFormat, Inv);
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// The altitude of the planet of row pRow from noon of the chosen date to noon the next
        /// day (local clock), with the night between sunset and sunrise.
        /// </summary>
        private void DrawPlanetAltAz(int pRow)
        {
            if (pRow < 0 || pRow >= grdPlanets2.Rows.Count || gPlanetAltAzGraph == null)
                return;
            DataGridViewRow row = grdPlanets2.Rows[pRow];
            if (row.Cells["ra"].Value == null || row.Cells["dec"].Value == null)
                return;
            double ra = Convert.ToDouble(row.Cells["ra"].Value, Inv), dec = Convert.ToDouble(row.Cells["dec"].Value, Inv);
            double latRads = gLatitude * Math.PI / 180.0;
            float highest = -90;
            for (int i = 0; i < 24; i++)
            {
                DateTime at = gLocalDateTime.Date.AddHours(12 + i);
                RADecToAltAzType.RADecResult altAz = radec.RADecToAltAz(ra, dec, gLongitude, latRads, at.Day, at.Month, at.Year, at.Hour, gDS, gTZ);
                gAltAzarrayPlanet.SetValue((float)at.Hour, i, 0);
                gAltAzarrayPlanet.SetValue((float)altAz.Az, i, 1);
                gAltAzarrayPlanet.SetValue((float)altAz.Alt, i, 2);
                highest = Math.Max(highest, (float)altAz.Alt);
            }
            sun.SunRiseSet(gLocalDateTime.Date, gDS, gTZ, gLongitude, gLatitude);
            gPlanetAltAzGraph.Title = "Altitude & Azimuth for " + Convert.ToString(row.Cells["name"].Value, Inv);
            gPlanetAltAzGraph.PlotXYPoints = gAltAzarrayPlanet;
            gPlanetAltAzGraph.DrawAltAzChart(sun.HorizonSunRise.eventTimeDbl, sun.HorizonSunSet.eventTimeDbl, false, false, false);
            txtNoPlanetRise.Visible = highest < 0;
        }

        /// <summary>Sunrise and sunset (upper limb on the horizon) and the start and end of astronomical night (Sun 18 degrees down), local time.</summary>
        private void ShowSunRiseSet(DateTime pLocalDate)
        {
            try
            {
                sun.SunRiseSet(pLocalDate.Date, gDS, gTZ, gLongitude, gLatitude);
                txtSunRiseHorzon.Text = sun.HorizonSunRise.eventTimeStr;
                txtSunSetHorizon.Text = sun.HorizonSunSet.eventTimeStr;

                string msg = "";
                EvroRio.sun.SunRiseSet night = twilight.CalcSunRiseSet(pLocalDate.Date, 108, gTZ, gDS, gLatitude, gLongitude, ref msg);
                txtSunRiseAstronomical.Text = msg.Length == 0 ? HoursMinutes(night.sunRiseLocal) : "-";
                txtSunSetAstronomical.Text = msg.Length == 0 ? HoursMinutes(night.sunSetLocal) : "-";
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// The Moon: its phase, age and distance at the chosen moment, its rising and setting on
        /// the chosen date and its altitude through that night; the month's Moon day by day; its
        /// distance through the month; the year's new and full moons.
        /// </summary>
        private void showMoonRiseSet(DateTime pLocalDate)
        {
            try
            {
                MoonDay(pLocalDate.Date, gDS, 0, out string riseSet, out string riseSetAz, out _, out _, out int upDown, out _);
                MoonDay(gUTCDateTime.Date, gDS, gUTCDateTime.TimeOfDay.TotalHours, out _, out _, out double age, out double phase, out _, out _);
                txtMoonRiseSetMsg.Text = riseSet;
                txtMoonRiseSetAzMsg.Text = riseSetAz;
                txtMoonPhase.Text = PhaseText(phase);
                txtMoonAge.Text = age.ToString("0.0", Inv);
                txtMoonMsg.Text = UpDownText(upDown);
                txtMoonDistanceNow.Text = MoonDistance(gUTCDateTime).ToString("#,##0", Inv) + " km at " + gUTCDateTime.ToString("dd MMM yyyy HH:mm", Inv) + " UTC";

                gAltAzarrayMoon = altAzData.GetMoon12to12AltAz(pLocalDate.Date, gDS, gTZ, gLatitude, gLongitude);
                sun.SunRiseSet(pLocalDate.Date, gDS, gTZ, gLongitude, gLatitude);
                gMoonAltAzGraph.PlotXYPoints = gAltAzarrayMoon;
                gMoonAltAzGraph.DrawAltAzChart(sun.HorizonSunRise.eventTimeDbl, sun.HorizonSunSet.eventTimeDbl, false, false, false);
                pbMoonAltAz.Image = moonGraphCanvas.Image;

                // The month, one day a field: rows of _MoonMonthlyData are day - 1 (rise and set,
                // their azimuths, age, phase, up/down code, distance at midday UTC).
                int year = pLocalDate.Year, month = pLocalDate.Month, days = DateTime.DaysInMonth(year, month);
                lblMonthlyMoonTitle.Text = "Moon Data for " + pLocalDate.ToString("MMMM yyyy", Inv);
                double[] distances = new double[days];
                for (int i = 0; i < 31; i++)
                {
                    bool inMonth = i < days;
                    _MoonMonthlytxtLabels[i].Visible = inMonth;
                    _MoonMonthlyimgPhases[i].Visible = inMonth;
                    if (!inMonth)
                        continue;
                    DateTime day = new DateTime(year, month, i + 1);
                    int ds = globalSettings.UserTZInfo != null && globalSettings.UserTZInfo.IsDaylightSavingTime(day) ? 1 : 0;
                    MoonDay(day, ds, 12.0, out string dayRiseSet, out string dayAz, out double dayAge, out double dayPhase, out int dayUpDown, out _);
                    double dayDistance = MoonDistance(day.AddHours(12));
                    _MoonMonthlytxtLabels[i].Text = day.ToString("ddd", Inv) + " " + (i + 1).ToString(Inv);
                    _MoonMonthlyData[i, 0] = dayRiseSet;
                    _MoonMonthlyData[i, 1] = dayAz;
                    _MoonMonthlyData[i, 2] = dayAge.ToString("0.0", Inv);
                    _MoonMonthlyData[i, 3] = PhaseText(dayPhase);
                    _MoonMonthlyData[i, 4] = dayUpDown.ToString(Inv);
                    _MoonMonthlyData[i, 5] = dayDistance.ToString("#,##0", Inv);
                    _MoonMonthlyimgPhases[i].Image = astro.Resources.MoonPhase(PhaseStep(dayPhase, dayAge));
                    distances[i] = dayDistance;
                }

                LblMoonDistanceForMonth.Text = "Moon distance (km) for each day at UTC midday for the month " + pLocalDate.ToString("MMM yyyy", Inv);
                DrawMoonDistances(distances, pLocalDate.Day);

                gbMoonFullAndNew.Text = "New && full moons for " + year.ToString(Inv);
                DateTime[] dates = new DateTime[31];
                int[] kinds = new int[31];
                int total = 0;
                moonCalc.MoonNewFullDates(year, ref dates, ref kinds, ref total);
                var fullMoons = new List<string>();
                var newMoons = new List<string>();
                for (int i = 0; i < total; i++)
                    (kinds[i] == 1 ? fullMoons : newMoons).Add(dates[i].ToString("dd MMM yyyy", Inv));
                dgMoonNewFullDates.Rows.Clear();
                for (int i = 0; i < Math.Max(fullMoons.Count, newMoons.Count); i++)
                    dgMoonNewFullDates.Rows.Add(i < fullMoons.Count ? fullMoons[i] : "", i < newMoons.Count ? newMoons[i] : "");
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>The Earth - Moon distance (km) at pUTC (AWBMoonLib).</summary>
        private double MoonDistance(DateTime pUTC)
        {
            double ra = 0, dec = 0, km = 0, parallax = 0;
            moonPosition.CalcMoonRADec(pUTC.Date, (short)pUTC.Hour, (short)pUTC.Minute, 0, 0, gLatitude, gLongitude, ref ra, ref dec, ref km, ref parallax);
            return km;
        }

        /// <summary>
        /// The Moon on pDate (EvroRio moon): rise and set in local time and their azimuths as
        /// text, age in days, lit part in percent and distance in km, and the up/down code (0
        /// rises and sets, 1 no rise, 2 no set, 3 down all day, 4 up all day).
        /// </summary>
        private void MoonDay(DateTime pDate, int pDS, double pUTHours, out string pRiseSet, out string pRiseSetAz, out double pAge, out double pPhase, out int pUpDown, out double pDistance)
        {
            double phase = 0, age = 0, distance = 0;
            string riseUT = "", setUT = "", rise = "", set = "", riseAz = null, setAz = null;
            int upDown = 0;
            moonCalc.CalcMoonData(pDate.Day, pDate.Month, pDate.Year, gTZ, pDS, gLatitude, gLongitude, pUTHours, ref phase, ref age, ref distance, ref riseUT, ref setUT, ref rise, ref set, ref riseAz, ref setAz, ref upDown);
            bool rises = upDown == 0 || upDown == 2, sets = upDown == 0 || upDown == 1;
            pRiseSet = "Rise " + (rises ? rise : "--:--") + "  Set " + (sets ? set : "--:--");
            pRiseSetAz = "Rise " + (rises ? AzimuthText(riseAz) : "-") + "  Set " + (sets ? AzimuthText(setAz) : "-");
            pAge = age;
            pPhase = phase;
            pUpDown = upDown;
            pDistance = distance;
        }

        private static string AzimuthText(string pAz)
        {
            return double.TryParse(pAz, NumberStyles.Float, CultureInfo.CurrentCulture, out double az) ? az.ToString("0", Inv) + "\u00B0" : "-";
        }

        /// <summary>EvroRio gives the lit percent plus 0.5, to be cut to a whole number.</summary>
        private static string PhaseText(double pPhase)
        {
            return Math.Floor(pPhase).ToString("0", Inv) + "%";
        }

        private static string UpDownText(int pUpDown)
        {
            switch (pUpDown)
            {
                case 1: return "No moon rise";
                case 2: return "No moon set";
                case 3: return "Down all day";
                case 4: return "Up all day";
                default: return "Rises and sets today";
            }
        }

        /// <summary>
        /// The phase picture step of the VB moon screen (LoadPhaseImages): the lit part in bands
        /// of 10 %, turned round (200 less the band) once the Moon is past full (age over half a
        /// lunation).
        /// </summary>
        private static int PhaseStep(double pPhase, double pAge)
        {
            int step;
            if (pPhase < 1) step = 0;
            else if (pPhase < 7.5) step = 7;
            else if (pPhase >= 95) step = 100;
            else step = (int)Math.Round(pPhase / 10.0, MidpointRounding.AwayFromZero) * 10;
            if (pAge / 29.53 * 100.0 > 50)
            {
                step = 200 - step;
                if (step == 200)
                    step = 0;
            }
            return step;
        }

        /// <summary>The Moon's distance each day of the month (km), the chosen day marked.</summary>
        private void DrawMoonDistances(double[] pDistances, int pToday)
        {
            const double low = 355000, high = 408000;
            Bitmap bmp = new Bitmap(pbMoonDistance.Width, pbMoonDistance.Height);
            using (Graphics g = Graphics.FromImage(bmp))
            using (Font font = new Font("Microsoft Sans Serif", 7f))
            using (Pen gridPen = new Pen(Color.LightGray))
            using (Pen linePen = new Pen(Color.RoyalBlue, 2))
            {
                g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias;
                g.Clear(Color.White);
                float left = 52, right = bmp.Width - 10, top = 10, bottom = bmp.Height - 22;
                float X(int day) => left + (right - left) * (day - 1) / Math.Max(1, pDistances.Length - 1);
                float Y(double km) => bottom - (bottom - top) * (float)((km - low) / (high - low));
                for (double km = 360000; km <= high; km += 10000)
                {
                    g.DrawLine(gridPen, left, Y(km), right, Y(km));
                    g.DrawString(km.ToString("#,##0", Inv), font, Brushes.Black, 2, Y(km) - 6);
                }
                for (int day = 1; day <= pDistances.Length; day += (day == 1 ? 4 : 5))
                    g.DrawString(day.ToString(Inv), font, Brushes.Black, X(day) - 4, bottom + 4);
                g.DrawRectangle(Pens.Gray, left, top, right - left, bottom - top);
                for (int i = 1; i < pDistances.Length; i++)
                    g.DrawLine(linePen, X(i), Y(pDistances[i - 1]), X(i + 1), Y(pDistances[i]));
                for (int i = 0; i < pDistances.Length; i++)
                {
                    Brush b = i + 1 == pToday ? Brushes.Red : Brushes.RoyalBlue;
                    float r = i + 1 == pToday ? 5 : 3;
                    g.FillEllipse(b, X(i + 1) - r, Y(pDistances[i]) - r, 2 * r, 2 * r);
                }
            }
            if (pbMoonDistance.Image != null)
                pbMoonDistance.Image.Dispose();
            pbMoonDistance.Image = bmp;
        }

        /// <summary>Moves the Jupiter time on by pIncrementMins minutes (back when negative) and shows it, local and UTC.</summary>
        private void setAndShowJupiterDateTime(int pIncrementMins)
        {
            try
            {
                gLocalJupiterDateTime = gLocalJupiterDateTime.AddMinutes(pIncrementMins);
                gUTCJupiterDateTime = gUTCJupiterDateTime.AddMinutes(pIncrementMins);
                txtJupiterDateLocal.Text = gLocalJupiterDateTime.ToString(gUTCDateFormat + " " + gUTCTimeFormat, Inv);
                txtJupiterDateUTC.Text = gUTCJupiterDateTime.ToString(gUTCDateFormat + " " + gUTCTimeFormat, Inv);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>Decimal hours (or degrees) as "hh:mm".</summary>
        private static string HoursMinutes(double pHours)
        {
            int h = 0, m = 0;
            double s = 0;
            Calculatiions.decimalToHMS(pHours, ref h, ref m, ref s);
            return Math.Abs(h).ToString("00", Inv) + ":" + m.ToString("00", Inv);
        }

        private static double Norm360(double pDegrees)
        {
            return pDegrees - 360 * Math.Floor(pDegrees / 360);
        }

        /// <summary>An angle EvroRio planetsCalc writes as text (" 26° 6' 51\"") in degrees.</summary>
        private static double Degrees(string pDms)
        {
            MatchCollection parts = Regex.Matches(pDms ?? "", @"\d+(\.\d+)?");
            double value = 0, unit = 1;
            foreach (Match part in parts)
            {
                value += double.Parse(part.Value, Inv) / unit;
                unit *= 60;
            }
            return pDms != null && pDms.Contains("-") ? -value : value;
        }
    }
}
