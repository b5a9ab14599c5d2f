/*
 * Shows a sunrise and sunset graph titled by the picked month and year, and a noon-to-noon moon
 * altitude/azimuth graph with the moon phase for a chosen day of that month. Load sets the date
 * picker to now and builds the alt/az graph with colours from globalSettings. It then draws the
 * sun graph, sizes the day trackbar to the month and draws the moon graph. gStartup stays true
 * until Load ends, so picker and trackbar events raised while controls are being set skip the moon
 * redraw. Changing the date redraws both graphs, moving the trackbar redraws only the moon graph,
 * and closing the form calls the MDI parent to restore its logo.
 */
using My;
using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Globalization;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;
using System.Reflection;
using EvroRio;
using AWBSunLib;
using AWBMoonLib;

namespace astro
{
    [DesignerGenerated]
    public class FrmSunMoonPresence : Form
    {
        private Bitmap gSunBmp;

        /// <summary>
        /// True from the constructor until the end of Load. While it is true,
        /// tbMoonDay_ValueChanged returns at once and dtpDate_ValueChanged skips the moon redraw,
        /// because _drawAltAzGraph does not exist before Load builds it.
        /// </summary>
        private bool gStartup;

        private readonly Sun sun;

        private readonly Moon moon;

        private readonly EvroRio.Calculatiions calc;

        private readonly EvroRio.AltAzData altAzData;

        /// <summary>
        /// Starts as an empty 24 by 3 float array and is replaced on each moon redraw by whatever
        /// GetMoon12to12AltAz returns.
        /// </summary>
        private Array gAltAzarrayMoon;

        /// <summary>
        /// Created in Load rather than the constructor, so any moon redraw before Load would hit a
        /// null reference.
        /// </summary>
        private ObneFen.AltAzGraph _drawAltAzGraph;

        // <image plot>
        private DrawSunRiseSetGraph grph;

        private IContainer components;
        internal GroupBox gbSun;

        internal GroupBox gbMoon;

        internal PictureBox picSun;

        internal PictureBox picMoonAltAz;

        internal DateTimePicker dtpDate;

        internal Label Label1;

        internal TextBox txtSunRiseSet;

        internal TextBox txtMoonDayData;

        internal TrackBar tbMoonDay;

        internal TextBox txtMoonDayOfMonth;

        internal Label Label3;
        public FrmSunMoonPresence()
            : base()
        {
            this.FormClosed += this.FrmSunMoonPresence_FormClosed;
            this.Load += this.FrmSunMoonPresence_Load;
            // initialise sun variables for reuse
            this.sun = new Sun();
            // moon class
            this.moon = new Moon();
            // class for calculations
            this.calc = new EvroRio.Calculatiions();
            // class for calculating Az/Alt data
            this.altAzData = new EvroRio.AltAzData();
            // <image plot>
            this.grph = new DrawSunRiseSetGraph();
            // Set before InitializeComponent so that any handler fired while the designer code
            // sets up controls returns early.
            gStartup = true;
            this.gAltAzarrayMoon = Array.CreateInstance(typeof(float), 24, 3);
            this.InitializeComponent();
        }

        private void FrmSunMoonPresence_Load(object sender, EventArgs e)
        {
            try
            {
                int daylightSaving = 0;
                // If this changes the value, dtpDate_ValueChanged runs now and draws the sun
                // graph, but it skips the moon graph while gStartup is true.
                dtpDate.Value = DateTime.Now;
                _drawAltAzGraph = new ObneFen.AltAzGraph(ref picMoonAltAz, "Moon Altitude / Azimuth & Time", globalSettings.ColourAltAzGraphBorderLine, globalSettings.ColourAltAzGphBackground, globalSettings.ColourAltAzGph3DBorder, globalSettings.ColourAltAzGraphDataLines, globalSettings.ColourAltAzGraphContainerBackgroundStart, globalSettings.ColourAltAzGraphContainerBackgroundEnd, globalSettings.ColourAltAzGraphNight, globalSettings.ColourAltAzAltGraphLabel);
                // The daylight-saving flag is 1 only when the user's time zone observes summer
                // time on the picked date, otherwise 0.
                if (globalSettings.UserTZInfo.IsDaylightSavingTime(dtpDate.Value))
                    daylightSaving = 1;
                sun.SunRiseSet(dtpDate.Value, daylightSaving, Convert.ToDouble(globalSettings.UserTZ.Hours), globalSettings.UserLongitude, globalSettings.UserLatitude);
                // set graph Y range
                _drawAltAzGraph.Init12to12AltAzChart(sun.HorizonSunRise.eventTimeDbl, sun.HorizonSunSet.eventTimeDbl, false, false, false);
                _drawAltAzGraph.ShowAzimuthLabels = true;
                this.drawSunGraph();
                // draw moon altitude and azimuth graph
                this.txtMoonDayOfMonth.BorderStyle = BorderStyle.None;   // set text box control off loaded since can't set this in designer
                // Maximum is set before Value so the day fits. For example, moving from a 28-day
                // February to 31 March needs Maximum 31 before Value can become 31.
                tbMoonDay.Maximum = System.DateTime.DaysInMonth(dtpDate.Value.Year, dtpDate.Value.Month);
                tbMoonDay.Value = dtpDate.Value.Day;
                // draw graph
                drawMoonAltAzGraph(dtpDate.Value);
                // From here on, picker and trackbar changes redraw the moon graph.
                gStartup = false;
            }
            catch (Exception ex)
            {
                // Any failure during setup is reported as fatal under this method's name instead
                // of being thrown.
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        // start sun graph stuff
        private void dtpDate_ValueChanged(object sender, EventArgs e)
        {
            tbMoonDay.Maximum = System.DateTime.DaysInMonth(dtpDate.Value.Year, dtpDate.Value.Month);
            // When the day number changes, this assignment also fires tbMoonDay_ValueChanged,
            // which updates the day text box and redraws the moon graph itself.
            tbMoonDay.Value = dtpDate.Value.Day;
            this.drawSunGraph();
            if (!gStartup)
                drawMoonAltAzGraph(new System.DateTime(dtpDate.Value.Year, dtpDate.Value.Month, tbMoonDay.Value));
        }

        private void drawSunGraph()
        {
            // update Sun group box text
            gbSun.Text = "Sun rise and set for " + dtpDate.Value.ToString("MMMM", CultureInfo.InvariantCulture) + " " + dtpDate.Value.ToString("yyyy", CultureInfo.InvariantCulture);

            // update Moon group box text
            gbMoon.Text = "Moon altitude for " + this.tbMoonDay.Value.ToString(CultureInfo.InvariantCulture) + " " + dtpDate.Value.ToString("MMMM", CultureInfo.InvariantCulture) + " " + dtpDate.Value.ToString("yyyy", CultureInfo.InvariantCulture);

            // A fresh bitmap sized to the picture box is drawn into for each redraw, then assigned
            // as the image.
            gSunBmp = new Bitmap(picSun.Width, picSun.Height);
            grph.SetGraphicsObject(gSunBmp);
            grph.drawSunRiseSetGraph(gSunBmp.Width, gSunBmp.Height, dtpDate.Value);
            picSun.Image = gSunBmp;
        }

        private void picSun_MouseMove(object sender, MouseEventArgs e)
        {
            // Only the horizontal mouse position is passed; grph resolves it against the selected
            // date to produce the text.
            txtSunRiseSet.Text = grph.getMousePosSunRiseSet(e.X, dtpDate.Value);
        }
        // end sunRise/set graph 

        // start moon altitude graph
        private void tbMoonDay_ValueChanged(System.Object sender, System.EventArgs e)
        {
            if (gStartup)
                return;
            txtMoonDayOfMonth.Text = tbMoonDay.Value.ToString(CultureInfo.InvariantCulture);
            // update group box text
            gbMoon.Text = "Moon altitude / azimuth for " + this.tbMoonDay.Value.ToString(CultureInfo.InvariantCulture) + " " + dtpDate.Value.ToString("MMMM", CultureInfo.InvariantCulture) + " " + dtpDate.Value.ToString("yyyy", CultureInfo.InvariantCulture);
            // The trackbar maximum is always the month's day count, so this DateTime is valid. In
            // February 2023, for example, the day cannot pass 28.
            drawMoonAltAzGraph(new System.DateTime(dtpDate.Value.Year, dtpDate.Value.Month, tbMoonDay.Value));
        }

        private void drawMoonAltAzGraph(DateTime pDate)
        {
            double suntimeStart, suntimeEnd;
            int daylightSaving = 0;
            Moon.MoonData moonData;
            // Location, time zone and daylight-saving values come from GetCurrentDateTimeLatLong
            // here, not from globalSettings as in Load.
            GetDateTimeLocation.CurrDateTimeLatLong vals = GetDateTimeLocation.GetCurrentDateTimeLatLong(pDate, pDate);
            daylightSaving = vals.daylightSaving;
            sun.SunRiseSet(pDate, vals.daylightSaving, vals.timeZoneHrs, vals.longitudeDegrees, vals.latitudeDegrees);
            // convert sun rise time to decimal for comparison with altitude/azimuth array
            suntimeStart = calc.HmsToDecimal(sun.HorizonSunRise.eventTimeHrs, sun.HorizonSunRise.eventTimeMins, 0);
            // Seconds are passed as 0, so both sun times are taken to the minute.
            suntimeEnd = calc.HmsToDecimal(sun.HorizonSunSet.eventTimeHrs, sun.HorizonSunSet.eventTimeMins, 0);

            // get moon altitude/azimuth from 12 noon till 12 noon next day
            gAltAzarrayMoon = altAzData.GetMoon12to12AltAz(pDate, daylightSaving, vals.timeZoneHrs, vals.latitudeDegrees, vals.longitudeDegrees);
            // The points must be assigned before DrawAltAzChart, which plots from PlotXYPoints.
            _drawAltAzGraph.PlotXYPoints = gAltAzarrayMoon;
            _drawAltAzGraph.DrawAltAzChart(suntimeStart, suntimeEnd, false, false, false, false);                // don't debug, don't draw table, don't 24hr clock

            // update moon data
            moonData = moon.CalcMoonData(pDate.Day, pDate.Month, pDate.Year, vals.timeZoneHrs, vals.daylightSaving, vals.latitudeDegrees, vals.longitudeDegrees, 12.0d);
            // Math.Round with no mode rounds halves to even, so a phase of 46.5 shows as 46 % and
            // 47.5 as 48 %.
            txtMoonDayData.Text = "Phase: " + Math.Round(moonData.phasePcnt, 0).ToString(CultureInfo.InvariantCulture) + " %";
        }
        // end moon altitude graph stuff

        private void FrmSunMoonPresence_FormClosed(object sender, FormClosedEventArgs e)
        {
            try
            {
                // A failure here is shown as fatal rather than stopping the close.
                MyProject.Forms.frmMDI.RestablishMDILogo();
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        [DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                // The component container is released only on an explicit dispose. The finally
                // block makes sure the base form is disposed even if that step throws.
                if (disposing && components is object)
                {
                    components.Dispose();
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        /// <summary>
        /// The trackbar's ValueChanged handler is attached after Value is set to 1, so that
        /// assignment raises no event. The picker is limited to 1900 through 2100. The day text box
        /// border set here is overridden to None in Load.
        /// </summary>
        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmSunMoonPresence));
            this.gbSun = new System.Windows.Forms.GroupBox();
            this.Label1 = new System.Windows.Forms.Label();
            this.txtSunRiseSet = new System.Windows.Forms.TextBox();
            this.picSun = new System.Windows.Forms.PictureBox();
            this.gbMoon = new System.Windows.Forms.GroupBox();
            this.txtMoonDayOfMonth = new System.Windows.Forms.TextBox();
            this.Label3 = new System.Windows.Forms.Label();
            this.tbMoonDay = new System.Windows.Forms.TrackBar();
            this.txtMoonDayData = new System.Windows.Forms.TextBox();
            this.picMoonAltAz = new System.Windows.Forms.PictureBox();
            this.dtpDate = new System.Windows.Forms.DateTimePicker();
            this.gbSun.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.picSun)).BeginInit();
            this.gbMoon.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.tbMoonDay)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.picMoonAltAz)).BeginInit();
            this.SuspendLayout();
            // 
            // gbSun
            // 
            this.gbSun.Controls.Add(this.Label1);
            this.gbSun.Controls.Add(this.txtSunRiseSet);
            this.gbSun.Controls.Add(this.picSun);
            this.gbSun.Location = new System.Drawing.Point(12, 48);
            this.gbSun.Name = "gbSun";
            this.gbSun.Size = new System.Drawing.Size(732, 264);
            this.gbSun.TabIndex = 0;
            this.gbSun.TabStop = false;
            this.gbSun.Text = "Sun rise and set";
            // 
            // Label1
            // 
            this.Label1.AutoSize = true;
            this.Label1.Location = new System.Drawing.Point(6, 240);
            this.Label1.Name = "Label1";
            this.Label1.Size = new System.Drawing.Size(313, 16);
            this.Label1.TabIndex = 2;
            this.Label1.Text = "Move mouse over graph for daily rise and set times:";
            // 
            // txtSunRiseSet
            // 
            this.txtSunRiseSet.Location = new System.Drawing.Point(325, 237);
            this.txtSunRiseSet.Name = "txtSunRiseSet";
            this.txtSunRiseSet.ReadOnly = true;
            this.txtSunRiseSet.Size = new System.Drawing.Size(401, 22);
            this.txtSunRiseSet.TabIndex = 1;
            // 
            // picSun
            // 
            this.picSun.BackColor = System.Drawing.Color.Black;
            this.picSun.Location = new System.Drawing.Point(6, 21);
            this.picSun.Name = "picSun";
            this.picSun.Size = new System.Drawing.Size(720, 212);
            this.picSun.TabIndex = 0;
            this.picSun.TabStop = false;
            this.picSun.MouseMove += new System.Windows.Forms.MouseEventHandler(this.picSun_MouseMove);
            // 
            // gbMoon
            // 
            this.gbMoon.Controls.Add(this.txtMoonDayOfMonth);
            this.gbMoon.Controls.Add(this.Label3);
            this.gbMoon.Controls.Add(this.tbMoonDay);
            this.gbMoon.Controls.Add(this.txtMoonDayData);
            this.gbMoon.Controls.Add(this.picMoonAltAz);
            this.gbMoon.Location = new System.Drawing.Point(12, 331);
            this.gbMoon.Name = "gbMoon";
            this.gbMoon.Size = new System.Drawing.Size(732, 268);
            this.gbMoon.TabIndex = 1;
            this.gbMoon.TabStop = false;
            this.gbMoon.Text = "Moon altitude";
            // 
            // txtMoonDayOfMonth
            // 
            this.txtMoonDayOfMonth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtMoonDayOfMonth.Location = new System.Drawing.Point(497, 23);
            this.txtMoonDayOfMonth.Name = "txtMoonDayOfMonth";
            this.txtMoonDayOfMonth.ReadOnly = true;
            this.txtMoonDayOfMonth.Size = new System.Drawing.Size(31, 22);
            this.txtMoonDayOfMonth.TabIndex = 7;
            // 
            // Label3
            // 
            this.Label3.AutoSize = true;
            this.Label3.Location = new System.Drawing.Point(8, 23);
            this.Label3.Name = "Label3";
            this.Label3.Size = new System.Drawing.Size(88, 16);
            this.Label3.TabIndex = 6;
            this.Label3.Text = "Day of month:";
            // 
            // tbMoonDay
            // 
            this.tbMoonDay.AllowDrop = true;
            this.tbMoonDay.AutoSize = false;
            this.tbMoonDay.LargeChange = 1;
            this.tbMoonDay.Location = new System.Drawing.Point(99, 21);
            this.tbMoonDay.Maximum = 31;
            this.tbMoonDay.Minimum = 1;
            this.tbMoonDay.Name = "tbMoonDay";
            this.tbMoonDay.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.tbMoonDay.Size = new System.Drawing.Size(392, 34);
            this.tbMoonDay.TabIndex = 5;
            this.tbMoonDay.Value = 1;
            this.tbMoonDay.ValueChanged += new System.EventHandler(this.tbMoonDay_ValueChanged);
            // 
            // txtMoonDayData
            // 
            this.txtMoonDayData.Location = new System.Drawing.Point(6, 239);
            this.txtMoonDayData.Name = "txtMoonDayData";
            this.txtMoonDayData.ReadOnly = true;
            this.txtMoonDayData.Size = new System.Drawing.Size(124, 22);
            this.txtMoonDayData.TabIndex = 3;
            // 
            // picMoonAltAz
            // 
            this.picMoonAltAz.BackColor = System.Drawing.Color.Black;
            this.picMoonAltAz.Location = new System.Drawing.Point(6, 61);
            this.picMoonAltAz.Name = "picMoonAltAz";
            this.picMoonAltAz.Size = new System.Drawing.Size(720, 172);
            this.picMoonAltAz.TabIndex = 1;
            this.picMoonAltAz.TabStop = false;
            // 
            // dtpDate
            // 
            this.dtpDate.Location = new System.Drawing.Point(18, 12);
            this.dtpDate.MaxDate = new System.DateTime(2100, 12, 31, 0, 0, 0, 0);
            this.dtpDate.MinDate = new System.DateTime(1900, 1, 1, 0, 0, 0, 0);
            this.dtpDate.Name = "dtpDate";
            this.dtpDate.Size = new System.Drawing.Size(157, 22);
            this.dtpDate.TabIndex = 3;
            this.dtpDate.ValueChanged += new System.EventHandler(this.dtpDate_ValueChanged);
            // 
            // FrmSunMoonPresence
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(8F, 16F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(749, 604);
            this.Controls.Add(this.dtpDate);
            this.Controls.Add(this.gbMoon);
            this.Controls.Add(this.gbSun);
            this.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Margin = new System.Windows.Forms.Padding(4);
            this.MaximizeBox = false;
            this.Name = "FrmSunMoonPresence";
            this.Text = "Sun and Moon presence";
            this.gbSun.ResumeLayout(false);
            this.gbSun.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.picSun)).EndInit();
            this.gbMoon.ResumeLayout(false);
            this.gbMoon.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.tbMoonDay)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.picMoonAltAz)).EndInit();
            this.ResumeLayout(false);

        }
    }
}
