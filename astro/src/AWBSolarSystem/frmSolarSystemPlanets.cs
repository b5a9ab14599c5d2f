using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Printing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace AWBSolarSystem
{
    public partial class frmSolarSystemPlanets : global::System.Windows.Forms.Form
    {
        // ============================================================
        //  Fields
        // ============================================================
        private const string FONT_NAME = "Microsoft Sans Serif";
        private const float FONT_SIZE = 8f;
        private const global::System.Drawing.FontStyle FONT_STYLE = FontStyle.Regular;

        /// <summary>
        /// Field initializers run before the constructor body. These calculators therefore already
        /// exist when InitializeComponent runs and when any event it raises reaches a handler. The
        /// readonly keyword fixes each reference, not the state of the object it points to.
        /// </summary>
        readonly AWBSunLib.Sun                          sun     = new AWBSunLib.Sun();
        readonly AWBPlanetsVSOP87Lib.VSOP87Controller   ctl     = new AWBPlanetsVSOP87Lib.VSOP87Controller();
        readonly AWBMoonLib.Moon                        mn      = new AWBMoonLib.Moon();
        readonly astro.BasDataGridUtils                 dataGrid  = new astro.BasDataGridUtils();
        private global::System.ComponentModel.IContainer components;
        /// <summary>
        /// This is a 24 by 3 float array typed as System.Array, so rows run 0 to 23 and columns 0
        /// to 2. Because of that type, elements are read and written through GetValue and SetValue,
        /// each boxing a float, unless the array is cast to float[,] first. It is allocated once,
        /// and later values overwrite the same storage.
        /// </summary>
        private global::System.Array gAltAzarrayPlanet = global::System.Array.CreateInstance(typeof(float), 24, 3);
        /// <summary>
        /// The moon array has the same 24 by 3 shape as the planet one. Any loop or drawing code
        /// that assumes 24 rows and 3 columns must stay in step with both arrays.
        /// </summary>
        private global::System.Array gAltAzarrayMoon = global::System.Array.CreateInstance(typeof(float), 24, 3);
        readonly EvroRio.Calculatiions                   calc            = new EvroRio.Calculatiions();
        readonly EvroRio.AltAzData                       altAzData       = new EvroRio.AltAzData();
        /// <summary>
        /// Both lists are empty at construction. The 31 text boxes txtLabel_0 to txtLabel_30 and
        /// the 31 picture boxes imgPhase_0 to imgPhase_30 are separate fields. Which control a list
        /// index reaches depends only on the order they are added.
        /// </summary>
        readonly List<global::System.Windows.Forms.TextBox> _MoonMonthlytxtLabels = new List<TextBox>();
        readonly List<global::System.Windows.Forms.PictureBox> _MoonMonthlyimgPhases = new List<PictureBox>();
        /// <summary>
        /// There are 32 rows, indices 0 to 31, and 6 columns, indices 0 to 5. A day number from 1
        /// to 31 can index a row directly without subtracting one. A 31-day month then uses rows 1
        /// to 31 and leaves row 0.
        /// </summary>
        readonly string[,]                          _MoonMonthlyData = new string[32, 6];

        /// <summary>
        /// This font is built from literals that equal FONT_NAME, FONT_SIZE and FONT_STYLE, not
        /// from the constants. Editing the constants leaves this font unchanged. A Font holds a GDI
        /// handle until it is disposed.
        /// </summary>
        readonly global::System.Drawing.Font        smallFont = new Font("Microsoft Sans Serif", 8F, FontStyle.Regular);

        /// <summary>
        /// MMM yields the abbreviated month name of the current culture. The formatted date
        /// therefore changes with the culture unless an invariant culture is passed. yyyy always
        /// gives four digits.
        /// </summary>
        const string gUTCDateFormat = "dd MMM yyyy";
        /// <summary>
        /// HH is the 24-hour clock, 00 to 23. Seconds are whole, with no fraction shown.
        /// </summary>
        const string gUTCTimeFormat = "HH:mm:ss";
        /// <summary>
        /// Together with gMaxYear this bounds the accepted year. If both ends are inclusive, that
        /// covers 201 years.
        /// </summary>
        const int gMinYear = 1900;
        const int gMaxYear = 2100;

        // ============================================================
        //  ctor
        // ============================================================
        public frmSolarSystemPlanets()
        {
            // InitializeComponent has to come first. It creates the controls and, by assigning the
            // wrapper properties, hooks their events. Before it runs, every control property
            // returns null.
            InitializeComponent();
            // Load runs once, before the form is first shown. Activated runs every time the form
            // becomes the active window, including right after that first Load. Work placed in
            // frmPlanets_Activated therefore repeats on each refocus.
            Activated += new global::System.EventHandler(frmPlanets_Activated);
            Load += new global::System.EventHandler(frmPlanets_Load);
        }

        protected override void Dispose(bool disposing)
        {
            // With disposing false the call comes from the finalizer, and managed objects such as
            // the component container must not be touched. The null check covers a form that never
            // got a container.
            if (disposing && components != null)
                components.Dispose();

            // base.Dispose runs on both paths and disposes the form's child controls.
            base.Dispose(disposing);
        }

        // ============================================================
        //  WinForms controls
        // ============================================================

        internal virtual global::System.Windows.Forms.Button CmdReset
        {
            // On an instance member, MethodImplOptions.Synchronized locks the form object itself
            // for the duration of the call. Every get and set of these control properties
            // therefore serializes on this form, and so does any other code that locks on the form
            // instance.
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _CmdReset;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Detaching from the old button before replacing the field stops a swapped-out
                // button from still invoking CmdReset_Click. Assigning the same button twice
                // leaves one subscription, because the handler is removed before it is added
                // again. Assigning null leaves the form with no reset handler attached.
                if (_CmdReset != null)
                    _CmdReset.Click -= CmdReset_Click;
                _CmdReset = value;
                if (_CmdReset != null)
                    _CmdReset.Click += CmdReset_Click;
            }
        }
        private global::System.Windows.Forms.Button _CmdReset;

        /// <summary>
        /// Plain setters like this one attach no events. Replacing the control through them changes
        /// only the stored reference.
        /// </summary>
        internal virtual global::System.Windows.Forms.TextBox txtNoPlanetRise
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtNoPlanetRise;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtNoPlanetRise = value; }
        }
        private global::System.Windows.Forms.TextBox _txtNoPlanetRise;

        internal virtual global::System.Windows.Forms.GroupBox gbSunToday
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _gbSunToday;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _gbSunToday = value; }
        }
        private global::System.Windows.Forms.GroupBox _gbSunToday;

        internal virtual global::System.Windows.Forms.Label Label4
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _Label4;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _Label4 = value; }
        }
        private global::System.Windows.Forms.Label _Label4;

        internal virtual global::System.Windows.Forms.Label Label3
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _Label3;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _Label3 = value; }
        }
        private global::System.Windows.Forms.Label _Label3;

        internal virtual global::System.Windows.Forms.GroupBox Frame1
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _Frame1;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _Frame1 = value; }
        }
        private global::System.Windows.Forms.GroupBox _Frame1;

        internal virtual global::System.Windows.Forms.DataGridView grdPlanets2
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _grdPlanets2;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // RowEnter is raised before the entered row becomes CurrentRow. Inside
                // grdPlanets2_RowEnter, e.RowIndex names the new row while CurrentRow may still be
                // the old one. The event also fires when the grid gains focus or its rows are
                // reloaded, not only on a user click.
                if (_grdPlanets2 != null)
                    _grdPlanets2.RowEnter -= grdPlanets2_RowEnter;
                _grdPlanets2 = value;
                if (_grdPlanets2 != null)
                    _grdPlanets2.RowEnter += grdPlanets2_RowEnter;
            }
        }
        private global::System.Windows.Forms.DataGridView _grdPlanets2;

        internal virtual global::System.Windows.Forms.PictureBox pbPlanetsAltAzGraph
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _pbPlanetsAltAzGraph;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _pbPlanetsAltAzGraph = value; }
        }
        private global::System.Windows.Forms.PictureBox _pbPlanetsAltAzGraph;

        internal virtual global::System.Windows.Forms.TextBox txtSunSetHorizon
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtSunSetHorizon;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtSunSetHorizon = value; }
        }
        private global::System.Windows.Forms.TextBox _txtSunSetHorizon;

        internal virtual global::System.Windows.Forms.TextBox txtSunRiseHorzon
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtSunRiseHorzon;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtSunRiseHorzon = value; }
        }
        private global::System.Windows.Forms.TextBox _txtSunRiseHorzon;


        /// <summary>
        /// Detach then attach keeps exactly one btnCalculate_Click subscription on whichever button
        /// the form currently holds.
        /// </summary>
        internal virtual global::System.Windows.Forms.Button btnCalculate
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _btnCalculate;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_btnCalculate != null)
                    _btnCalculate.Click -= btnCalculate_Click;

                _btnCalculate = value;

                if (_btnCalculate != null)
                    _btnCalculate.Click += btnCalculate_Click;
            }
        }
        private global::System.Windows.Forms.Button _btnCalculate;

        internal virtual global::System.Windows.Forms.DateTimePicker dtpTimeLocal
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _dtpTimeLocal;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _dtpTimeLocal = value; }
        }
        private global::System.Windows.Forms.DateTimePicker _dtpTimeLocal;

        internal virtual global::System.Windows.Forms.DateTimePicker dtpDateLocal
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _dtpDateLocal;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _dtpDateLocal = value; }
        }
        private global::System.Windows.Forms.DateTimePicker _dtpDateLocal;


        /// <summary>
        /// Same single-subscription rule as btnCalculate. A replaced button stops calling
        /// btnTest_Click.
        /// </summary>
        internal virtual global::System.Windows.Forms.Button btnTest
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _btnTest;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_btnTest != null)
                    _btnTest.Click -= btnTest_Click;

                _btnTest = value;

                if (_btnTest != null)
                    _btnTest.Click += btnTest_Click;
            }
        }
        private global::System.Windows.Forms.Button _btnTest;

        internal virtual global::System.Windows.Forms.GroupBox gbTodaysMoon
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _gbTodaysMoon;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _gbTodaysMoon = value; }
        }
        private global::System.Windows.Forms.GroupBox _gbTodaysMoon;

        internal virtual global::System.Windows.Forms.TextBox txtMoonMsg
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtMoonMsg;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtMoonMsg = value; }
        }
        private global::System.Windows.Forms.TextBox _txtMoonMsg;

        internal virtual global::System.Windows.Forms.TextBox txtMoonRiseSetMsg
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtMoonRiseSetMsg;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtMoonRiseSetMsg = value; }
        }
        private global::System.Windows.Forms.TextBox _txtMoonRiseSetMsg;

        internal virtual global::System.Windows.Forms.TextBox txtMoonPhase
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtMoonPhase;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtMoonPhase = value; }
        }
        private global::System.Windows.Forms.TextBox _txtMoonPhase;

        internal virtual global::System.Windows.Forms.Label Label9
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _Label9;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _Label9 = value; }
        }
        private global::System.Windows.Forms.Label _Label9;

        internal virtual global::System.Windows.Forms.TabControl tcResults
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _tcResults;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // SelectedIndexChanged of the whole tab control is wired to tpMonthlyMoon_Click.
                // That handler therefore runs on every tab change, whichever page becomes
                // selected. It also runs when SelectedIndex or SelectedTab is set from code, not
                // only when the user clicks the monthly moon page.
                if (_tcResults != null)
                    _tcResults.SelectedIndexChanged -= tpMonthlyMoon_Click;

                _tcResults = value;

                if (_tcResults != null)
                    _tcResults.SelectedIndexChanged += tpMonthlyMoon_Click;
            }
        }
        private global::System.Windows.Forms.TabControl _tcResults;

        /// <summary>
        /// Tab page properties only store the page. Reacting to a page being chosen goes through
        /// tcResults.
        /// </summary>
        internal virtual global::System.Windows.Forms.TabPage tpEquatorial
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _tpEquatorial;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _tpEquatorial = value; }
        }
        private global::System.Windows.Forms.TabPage _tpEquatorial;

        internal virtual global::System.Windows.Forms.TabPage tpEcliptic
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _tpEcliptic;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _tpEcliptic = value; }
        }
        private global::System.Windows.Forms.TabPage _tpEcliptic;

        internal virtual global::System.Windows.Forms.TabPage tpCelestial
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _tpCelestial;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _tpCelestial = value; }
        }
        private global::System.Windows.Forms.TabPage _tpCelestial;

        internal virtual global::System.Windows.Forms.PictureBox pbEcliptic
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _pbEcliptic;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _pbEcliptic = value; }
        }
        private global::System.Windows.Forms.PictureBox _pbEcliptic;

        internal virtual global::System.Windows.Forms.PictureBox pbCelestial
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _pbCelestial;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _pbCelestial = value; }
        }
        private global::System.Windows.Forms.PictureBox _pbCelestial;
        

        internal virtual global::System.Windows.Forms.GroupBox GroupBox4
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _GroupBox4;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _GroupBox4 = value; }
        }
        private global::System.Windows.Forms.GroupBox _GroupBox4;

        internal virtual global::System.Windows.Forms.DataGridView grdEcliptic
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _grdEcliptic;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _grdEcliptic = value; }
        }
        private global::System.Windows.Forms.DataGridView _grdEcliptic;

        internal virtual global::System.Windows.Forms.RadioButton rbEclipticOuterPlanets
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _rbEclipticOuterPlanets;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // The CheckedChanged and Click handlers are detached and attached as a pair, so
                // they always follow the same button. With AutoCheck on, a mouse click on an
                // unchecked button raises CheckedChanged first and then Click. One user action can
                // therefore run both handlers. CheckedChanged alone also fires when a sibling
                // radio button unchecks this one, or when Checked is set from code.
                if (_rbEclipticOuterPlanets != null)
                {
                    _rbEclipticOuterPlanets.CheckedChanged -= rbEclipticOuterPlanets_CheckedChanged;
                    _rbEclipticOuterPlanets.Click -= rbEclipticOuterPlanets_Click;
                }
                _rbEclipticOuterPlanets = value;
                if (_rbEclipticOuterPlanets != null)
                {
                    _rbEclipticOuterPlanets.CheckedChanged += rbEclipticOuterPlanets_CheckedChanged;
                    _rbEclipticOuterPlanets.Click += rbEclipticOuterPlanets_Click;
                }
            }
        }
        private global::System.Windows.Forms.RadioButton _rbEclipticOuterPlanets;

        internal virtual global::System.Windows.Forms.RadioButton rbEclipticInnerPlanets
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _rbEclipticInnerPlanets;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Only Click is hooked here. Checking this button from code does not reach
                // rbEclipticInnerPlanets_Click, and neither does a sibling being picked. Its
                // outer-planets sibling also listens to CheckedChanged, so the two buttons react
                // to different sets of changes.
                if (_rbEclipticInnerPlanets != null)
                    _rbEclipticInnerPlanets.Click -= rbEclipticInnerPlanets_Click;

                _rbEclipticInnerPlanets = value;

                if (_rbEclipticInnerPlanets != null)
                    _rbEclipticInnerPlanets.Click += rbEclipticInnerPlanets_Click;
            }
        }
        private global::System.Windows.Forms.RadioButton _rbEclipticInnerPlanets;

        internal virtual global::System.Windows.Forms.Button btnEclipticAnimate
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _btnEclipticAnimate;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Detach then attach keeps one btnEclipticAnimate_Click subscription, on the
                // current button only.
                if (_btnEclipticAnimate != null)
                    _btnEclipticAnimate.Click -= btnEclipticAnimate_Click;

                _btnEclipticAnimate = value;

                if (_btnEclipticAnimate != null)
                    _btnEclipticAnimate.Click += btnEclipticAnimate_Click;
            }
        }
        private global::System.Windows.Forms.Button _btnEclipticAnimate;

        internal virtual global::System.Windows.Forms.Timer TmrAnimateHelioEcliptic
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _TmrAnimateHelioEcliptic;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // The Tick handler follows whichever timer instance this property holds. A Windows
                // Forms timer raises Tick on the UI thread between messages. Ticks never overlap
                // one another, and a slow tick delays user input until it returns. Replacing the
                // instance does not change the Enabled state of either the old timer or the new
                // one.
                if (_TmrAnimateHelioEcliptic != null)
                    _TmrAnimateHelioEcliptic.Tick -= TmrAnimateHelioEcliptic_Tick;

                _TmrAnimateHelioEcliptic = value;

                if (_TmrAnimateHelioEcliptic != null)
                    _TmrAnimateHelioEcliptic.Tick += TmrAnimateHelioEcliptic_Tick;
            }
        }
        private global::System.Windows.Forms.Timer _TmrAnimateHelioEcliptic;

        internal virtual global::System.Windows.Forms.Button btnCelestialWindow
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _btnCelestialWindow;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // btnCelestialWindow is wired to a handler named Button1_Click. Renaming the
                // button does not rename the handler, and the handler name here must match the
                // method that exists in the class.
                if (_btnCelestialWindow != null)
                    _btnCelestialWindow.Click -= Button1_Click;

                _btnCelestialWindow = value;

                if (_btnCelestialWindow != null)
                    _btnCelestialWindow.Click += Button1_Click;
            }
        }
        private global::System.Windows.Forms.Button _btnCelestialWindow;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.Button btnCelestialEclipticAnimate
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _btnCelestialEclipticAnimate;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Same single-subscription rule for btnCelestialEclipticAnimate_Click.
                if (_btnCelestialEclipticAnimate != null)
                    _btnCelestialEclipticAnimate.Click -= btnCelestialEclipticAnimate_Click;

                _btnCelestialEclipticAnimate = value;

                if (_btnCelestialEclipticAnimate != null)
                    _btnCelestialEclipticAnimate.Click += btnCelestialEclipticAnimate_Click;
            }
        }
#endif
        private global::System.Windows.Forms.Button _btnCelestialEclipticAnimate;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.Timer TmrAnimateCelestialEcliptic
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _TmrAnimateCelestialEcliptic;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Same wiring rule as the heliocentric timer. Tick runs on the UI thread, and
                // replacing the timer moves only the handler, not the running state.
                if (_TmrAnimateCelestialEcliptic != null)
                    _TmrAnimateCelestialEcliptic.Tick -= TmrAnimateCelestialEcliptic_Tick;

                _TmrAnimateCelestialEcliptic = value;

                if (_TmrAnimateCelestialEcliptic != null)
                    _TmrAnimateCelestialEcliptic.Tick += TmrAnimateCelestialEcliptic_Tick;
            }
        }
#endif
        private global::System.Windows.Forms.Timer _TmrAnimateCelestialEcliptic;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.Label lblCelestialEclipticCurrDate
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _lblCelestialEclipticCurrDate;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _lblCelestialEclipticCurrDate = value; }
        }
#endif
        private global::System.Windows.Forms.Label _lblCelestialEclipticCurrDate;

        /// <summary>
        /// No event is wired for this track bar here. Its Value is read whenever the animation
        /// needs it, within the Minimum and Maximum set on the control.
        /// </summary>
#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TrackBar tbCelestialEclipticAnimSpeed
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _tbCelestialEclipticAnimSpeed;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _tbCelestialEclipticAnimSpeed = value; }
        }
#endif
        private global::System.Windows.Forms.TrackBar _tbCelestialEclipticAnimSpeed;

        /// <summary>
        /// Like the celestial speed bar, this one raises nothing into the form through its property
        /// and is only read.
        /// </summary>
#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TrackBar TbEclipticAnimationSpeed
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _TbEclipticAnimationSpeed;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _TbEclipticAnimationSpeed = value; }
        }
#endif
        private global::System.Windows.Forms.TrackBar _TbEclipticAnimationSpeed;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.PictureBox pbMoonAltAz
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _pbMoonAltAz;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _pbMoonAltAz = value; }
        }
#endif
        private global::System.Windows.Forms.PictureBox _pbMoonAltAz;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.Label Label13
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _Label13;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _Label13 = value; }
        }
#endif
        private global::System.Windows.Forms.Label _Label13;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TextBox txtMoonRiseSetAzMsg
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtMoonRiseSetAzMsg;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtMoonRiseSetAzMsg = value; }
        }
#endif
        private global::System.Windows.Forms.TextBox _txtMoonRiseSetAzMsg;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TabPage tpMonthlyMoon
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _tpMonthlyMoon;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _tpMonthlyMoon = value; }
        }
#endif
        private global::System.Windows.Forms.TabPage _tpMonthlyMoon;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.GroupBox FrameMoon
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _FrameMoon;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _FrameMoon = value; }
        }
#endif
        private global::System.Windows.Forms.GroupBox _FrameMoon;


#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.Label Label16
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _Label16;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _Label16 = value; }
        }
#endif
        private global::System.Windows.Forms.Label _Label16;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TextBox txtMonthlyMoonAge
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtMonthlyMoonAge;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtMonthlyMoonAge = value; }
        }
#endif
        private global::System.Windows.Forms.TextBox _txtMonthlyMoonAge;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TextBox txtMonthlyMoonMsg
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtMonthlyMoonMsg;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtMonthlyMoonMsg = value; }
        }
#endif
        private global::System.Windows.Forms.TextBox _txtMonthlyMoonMsg;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TextBox txtMonthlyMoonPhase
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtMonthlyMoonPhase;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtMonthlyMoonPhase = value; }
        }
#endif
        private global::System.Windows.Forms.TextBox _txtMonthlyMoonPhase;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.Label Label20
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _Label20;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _Label20 = value; }
        }
#endif
        private global::System.Windows.Forms.Label _Label20;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.Label Label21
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _Label21;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _Label21 = value; }
        }
#endif
        private global::System.Windows.Forms.Label _Label21;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.Label Label22
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _Label22;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _Label22 = value; }
        }
#endif
        private global::System.Windows.Forms.Label _Label22;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TextBox txtLabel_30
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtLabel_30;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtLabel_30 = value; }
        }
#endif
        private global::System.Windows.Forms.TextBox _txtLabel_30;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TextBox txtLabel_29
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtLabel_29;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtLabel_29 = value; }
        }
#endif
        private global::System.Windows.Forms.TextBox _txtLabel_29;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TextBox txtLabel_28
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtLabel_28;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtLabel_28 = value; }
        }
#endif
        private global::System.Windows.Forms.TextBox _txtLabel_28;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TextBox txtLabel_27
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtLabel_27;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtLabel_27 = value; }
        }
#endif
        private global::System.Windows.Forms.TextBox _txtLabel_27;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TextBox txtLabel_26
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtLabel_26;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtLabel_26 = value; }
        }
#endif
        private global::System.Windows.Forms.TextBox _txtLabel_26;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TextBox txtLabel_25
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtLabel_25;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtLabel_25 = value; }
        }
#endif
        private global::System.Windows.Forms.TextBox _txtLabel_25;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TextBox txtLabel_24
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtLabel_24;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtLabel_24 = value; }
        }
#endif
        private global::System.Windows.Forms.TextBox _txtLabel_24;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TextBox txtLabel_23
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtLabel_23;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtLabel_23 = value; }
        }
#endif
        private global::System.Windows.Forms.TextBox _txtLabel_23;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TextBox txtLabel_22
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtLabel_22;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtLabel_22 = value; }
        }
#endif
        private global::System.Windows.Forms.TextBox _txtLabel_22;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TextBox txtLabel_21
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtLabel_21;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtLabel_21 = value; }
        }
#endif
        private global::System.Windows.Forms.TextBox _txtLabel_21;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TextBox txtLabel_20
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtLabel_20;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtLabel_20 = value; }
        }
#endif
        private global::System.Windows.Forms.TextBox _txtLabel_20;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TextBox txtLabel_19
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtLabel_19;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtLabel_19 = value; }
        }
#endif
        private global::System.Windows.Forms.TextBox _txtLabel_19;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TextBox txtLabel_18
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtLabel_18;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtLabel_18 = value; }
        }
#endif
        private global::System.Windows.Forms.TextBox _txtLabel_18;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TextBox txtLabel_17
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtLabel_17;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtLabel_17 = value; }
        }
#endif
        private global::System.Windows.Forms.TextBox _txtLabel_17;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TextBox txtLabel_16
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtLabel_16;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtLabel_16 = value; }
        }
#endif
        private global::System.Windows.Forms.TextBox _txtLabel_16;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TextBox txtLabel_15
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtLabel_15;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtLabel_15 = value; }
        }
#endif
        private global::System.Windows.Forms.TextBox _txtLabel_15;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TextBox txtLabel_14
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtLabel_14;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtLabel_14 = value; }
        }
#endif
        private global::System.Windows.Forms.TextBox _txtLabel_14;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TextBox txtLabel_13
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtLabel_13;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtLabel_13 = value; }
        }
#endif
        private global::System.Windows.Forms.TextBox _txtLabel_13;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TextBox txtLabel_12
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtLabel_12;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtLabel_12 = value; }
        }
#endif
        private global::System.Windows.Forms.TextBox _txtLabel_12;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TextBox txtLabel_11
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtLabel_11;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtLabel_11 = value; }
        }
#endif
        private global::System.Windows.Forms.TextBox _txtLabel_11;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TextBox txtLabel_10
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtLabel_10;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtLabel_10 = value; }
        }
#endif
        private global::System.Windows.Forms.TextBox _txtLabel_10;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TextBox txtLabel_9
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtLabel_9;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtLabel_9 = value; }
        }
#endif
        private global::System.Windows.Forms.TextBox _txtLabel_9;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TextBox txtLabel_8
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtLabel_8;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtLabel_8 = value; }
        }
#endif
        private global::System.Windows.Forms.TextBox _txtLabel_8;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TextBox txtLabel_7
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtLabel_7;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtLabel_7 = value; }
        }
#endif
        private global::System.Windows.Forms.TextBox _txtLabel_7;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TextBox txtLabel_6
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtLabel_6;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtLabel_6 = value; }
        }
#endif
        private global::System.Windows.Forms.TextBox _txtLabel_6;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TextBox txtLabel_5
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtLabel_5;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtLabel_5 = value; }
        }
#endif
        private global::System.Windows.Forms.TextBox _txtLabel_5;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TextBox txtLabel_4
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtLabel_4;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtLabel_4 = value; }
        }
#endif
        private global::System.Windows.Forms.TextBox _txtLabel_4;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TextBox txtLabel_3
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtLabel_3;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtLabel_3 = value; }
        }
#endif
        private global::System.Windows.Forms.TextBox _txtLabel_3;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TextBox txtLabel_2
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtLabel_2;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtLabel_2 = value; }
        }
#endif
        private global::System.Windows.Forms.TextBox _txtLabel_2;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TextBox txtLabel_1
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtLabel_1;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtLabel_1 = value; }
        }
#endif
        private global::System.Windows.Forms.TextBox _txtLabel_1;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TextBox txtLabel_0
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtLabel_0;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtLabel_0 = value; }
        }
#endif
        private global::System.Windows.Forms.TextBox _txtLabel_0;

        /// <summary>
        /// imgPhase_0 is declared apart from the 30 to 1 run. Declaration order has no effect on
        /// any list index.
        /// </summary>
        internal virtual global::System.Windows.Forms.PictureBox imgPhase_0
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _ImgPhase_0;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _ImgPhase_0 = value; }
        }
        private global::System.Windows.Forms.PictureBox _ImgPhase_0;

        internal virtual global::System.Windows.Forms.PictureBox imgPhase_30
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _ImgPhase_30;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _ImgPhase_30 = value; }
        }
        private global::System.Windows.Forms.PictureBox _ImgPhase_30;

        internal virtual global::System.Windows.Forms.PictureBox imgPhase_29
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _ImgPhase_29;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _ImgPhase_29 = value; }
        }
        private global::System.Windows.Forms.PictureBox _ImgPhase_29;

        internal virtual global::System.Windows.Forms.PictureBox imgPhase_28
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _ImgPhase_28;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _ImgPhase_28 = value; }
        }
        private global::System.Windows.Forms.PictureBox _ImgPhase_28;

        internal virtual global::System.Windows.Forms.PictureBox imgPhase_27
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _ImgPhase_27;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _ImgPhase_27 = value; }
        }
        private global::System.Windows.Forms.PictureBox _ImgPhase_27;

        internal virtual global::System.Windows.Forms.PictureBox imgPhase_26
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _ImgPhase_26;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _ImgPhase_26 = value; }
        }
        private global::System.Windows.Forms.PictureBox _ImgPhase_26;

        internal virtual global::System.Windows.Forms.PictureBox imgPhase_25
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _ImgPhase_25;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _ImgPhase_25 = value; }
        }
        private global::System.Windows.Forms.PictureBox _ImgPhase_25;

        internal virtual global::System.Windows.Forms.PictureBox imgPhase_24
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _ImgPhase_24;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _ImgPhase_24 = value; }
        }
        private global::System.Windows.Forms.PictureBox _ImgPhase_24;

        internal virtual global::System.Windows.Forms.PictureBox imgPhase_23
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _ImgPhase_23;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _ImgPhase_23 = value; }
        }
        private global::System.Windows.Forms.PictureBox _ImgPhase_23;

        internal virtual global::System.Windows.Forms.PictureBox imgPhase_22
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _ImgPhase_22;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _ImgPhase_22 = value; }
        }
        private global::System.Windows.Forms.PictureBox _ImgPhase_22;

        internal virtual global::System.Windows.Forms.PictureBox imgPhase_21
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _ImgPhase_21;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _ImgPhase_21 = value; }
        }
        private global::System.Windows.Forms.PictureBox _ImgPhase_21;

        internal virtual global::System.Windows.Forms.PictureBox imgPhase_20
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _ImgPhase_20;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _ImgPhase_20 = value; }
        }
        private global::System.Windows.Forms.PictureBox _ImgPhase_20;

        internal virtual global::System.Windows.Forms.PictureBox imgPhase_19
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _ImgPhase_19;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _ImgPhase_19 = value; }
        }
        private global::System.Windows.Forms.PictureBox _ImgPhase_19;

        internal virtual global::System.Windows.Forms.PictureBox imgPhase_18
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _ImgPhase_18;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _ImgPhase_18 = value; }
        }
        private global::System.Windows.Forms.PictureBox _ImgPhase_18;

        internal virtual global::System.Windows.Forms.PictureBox imgPhase_17
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _ImgPhase_17;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _ImgPhase_17 = value; }
        }
        private global::System.Windows.Forms.PictureBox _ImgPhase_17;

        internal virtual global::System.Windows.Forms.PictureBox imgPhase_16
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _ImgPhase_16;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _ImgPhase_16 = value; }
        }
        private global::System.Windows.Forms.PictureBox _ImgPhase_16;

        internal virtual global::System.Windows.Forms.PictureBox imgPhase_15
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _ImgPhase_15;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _ImgPhase_15 = value; }
        }
        private global::System.Windows.Forms.PictureBox _ImgPhase_15;

        internal virtual global::System.Windows.Forms.PictureBox imgPhase_14
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _ImgPhase_14;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _ImgPhase_14 = value; }
        }
        private global::System.Windows.Forms.PictureBox _ImgPhase_14;

        internal virtual global::System.Windows.Forms.PictureBox imgPhase_13
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _ImgPhase_13;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _ImgPhase_13 = value; }
        }
        private global::System.Windows.Forms.PictureBox _ImgPhase_13;

        internal virtual global::System.Windows.Forms.PictureBox imgPhase_12
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _ImgPhase_12;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _ImgPhase_12 = value; }
        }
        private global::System.Windows.Forms.PictureBox _ImgPhase_12;

        internal virtual global::System.Windows.Forms.PictureBox imgPhase_11
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _ImgPhase_11;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _ImgPhase_11 = value; }
        }
        private global::System.Windows.Forms.PictureBox _ImgPhase_11;

        internal virtual global::System.Windows.Forms.PictureBox imgPhase_10
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _ImgPhase_10;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _ImgPhase_10 = value; }
        }
        private global::System.Windows.Forms.PictureBox _ImgPhase_10;

        internal virtual global::System.Windows.Forms.PictureBox imgPhase_9
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _ImgPhase_9;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _ImgPhase_9 = value; }
        }
        private global::System.Windows.Forms.PictureBox _ImgPhase_9;

        internal virtual global::System.Windows.Forms.PictureBox imgPhase_8
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _ImgPhase_8;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _ImgPhase_8 = value; }
        }
        private global::System.Windows.Forms.PictureBox _ImgPhase_8;

        internal virtual global::System.Windows.Forms.PictureBox imgPhase_7
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _ImgPhase_7;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _ImgPhase_7 = value; }
        }
        private global::System.Windows.Forms.PictureBox _ImgPhase_7;

        internal virtual global::System.Windows.Forms.PictureBox imgPhase_6
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _ImgPhase_6;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _ImgPhase_6 = value; }
        }
        private global::System.Windows.Forms.PictureBox _ImgPhase_6;

        internal virtual global::System.Windows.Forms.PictureBox imgPhase_5
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _ImgPhase_5;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _ImgPhase_5 = value; }
        }
        private global::System.Windows.Forms.PictureBox _ImgPhase_5;

        internal virtual global::System.Windows.Forms.PictureBox imgPhase_4
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _ImgPhase_4;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _ImgPhase_4 = value; }
        }
        private global::System.Windows.Forms.PictureBox _ImgPhase_4;

        internal virtual global::System.Windows.Forms.PictureBox imgPhase_3
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _ImgPhase_3;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _ImgPhase_3 = value; }
        }
        private global::System.Windows.Forms.PictureBox _ImgPhase_3;

        internal virtual global::System.Windows.Forms.PictureBox imgPhase_2
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _ImgPhase_2;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _ImgPhase_2 = value; }
        }
        private global::System.Windows.Forms.PictureBox _ImgPhase_2;

        internal virtual global::System.Windows.Forms.PictureBox imgPhase_1
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _ImgPhase_1;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _ImgPhase_1 = value; }
        }
        private global::System.Windows.Forms.PictureBox _ImgPhase_1;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TextBox txtMoonAge
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtMoonAge;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtMoonAge = value; }
        }
#endif
        private global::System.Windows.Forms.TextBox _txtMoonAge;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.Label Label26
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _Label26;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _Label26 = value; }
        }
#endif
        private global::System.Windows.Forms.Label _Label26;

        /// <summary>
        /// Unlike CmdReset or btnCalculate, this setter wires no Click handler. Any reaction to
        /// this button has to be attached somewhere other than this property.
        /// </summary>
#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.Button btnDayMinusOne
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _btnDayMinusOne;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _btnDayMinusOne = value; }
        }
#endif
        private global::System.Windows.Forms.Button _btnDayMinusOne;

        /// <summary>
        /// No Click handler is wired in this setter either, so the property itself gives the button
        /// no behaviour.
        /// </summary>
#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.Button btnDayPlusOne
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _btnDayPlusOne;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _btnDayPlusOne = value; }
        }
#endif
        private global::System.Windows.Forms.Button _btnDayPlusOne;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.Label Label23
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _Label23;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _Label23 = value; }
        }
#endif
        private global::System.Windows.Forms.Label _Label23;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TextBox txtSunSetAstronomical
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtSunSetAstronomical;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtSunSetAstronomical = value; }
        }
#endif
        private global::System.Windows.Forms.TextBox _txtSunSetAstronomical;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TextBox txtSunRiseAstronomical
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtSunRiseAstronomical;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtSunRiseAstronomical = value; }
        }
#endif
        private global::System.Windows.Forms.TextBox _txtSunRiseAstronomical;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.Label Label25
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _Label25;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _Label25 = value; }
        }
#endif
        private global::System.Windows.Forms.Label _Label25;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.Label Label24
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _Label24;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _Label24 = value; }
        }
#endif
        private global::System.Windows.Forms.Label _Label24;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.CheckBox cbEclipticOuterPlanetsAndEarth
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _cbEclipticOuterPlanetsAndEarth;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // CheckedChanged is raised whenever Checked changes, including assignments from
                // code during load or reset. The handler can therefore run with no user action.
                if (_cbEclipticOuterPlanetsAndEarth != null)
                    _cbEclipticOuterPlanetsAndEarth.CheckedChanged -= cbEclipticOuterPlanetsAndEarth_CheckedChanged;

                _cbEclipticOuterPlanetsAndEarth = value;

                if (_cbEclipticOuterPlanetsAndEarth != null)
                    _cbEclipticOuterPlanetsAndEarth.CheckedChanged += cbEclipticOuterPlanetsAndEarth_CheckedChanged;
            }
        }
#endif
        private global::System.Windows.Forms.CheckBox _cbEclipticOuterPlanetsAndEarth;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TabPage tpJupitersMoons
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _tpJupitersMoons;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _tpJupitersMoons = value; }
        }
#endif
        private global::System.Windows.Forms.TabPage _tpJupitersMoons;

        /// <summary>
        /// No event is wired for this grid, so a row change in it calls nothing in this class
        /// through the property.
        /// </summary>
#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.DataGridView GridJupiterEvents
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _GridJupiterEvents;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _GridJupiterEvents = value; }
        }
#endif
        private global::System.Windows.Forms.DataGridView _GridJupiterEvents;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.Label Label28
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _Label28;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _Label28 = value; }
        }
#endif
        private global::System.Windows.Forms.Label _Label28;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TextBox txtJupiterDateUTC
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtJupiterDateUTC;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtJupiterDateUTC = value; }
        }
#endif
        private global::System.Windows.Forms.TextBox _txtJupiterDateUTC;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.PictureBox picJupitersMoons
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _picJupitersMoons;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _picJupitersMoons = value; }
        }
#endif
        private global::System.Windows.Forms.PictureBox _picJupitersMoons;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.Label Label29
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _Label29;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _Label29 = value; }
        }
#endif
        private global::System.Windows.Forms.Label _Label29;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TextBox txtJupiterDateLocal
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtJupiterDateLocal;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtJupiterDateLocal = value; }
        }
#endif
        private global::System.Windows.Forms.TextBox _txtJupiterDateLocal;
        

        /// <summary>
        /// The four Jupiter step buttons have plain setters with no Click wiring. Their handlers,
        /// if any, are not attached through these properties.
        /// </summary>
#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.Button btnJupiterAdd1Hr
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _btnJupiterAdd1Hr;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _btnJupiterAdd1Hr = value; }
        }
#endif
        private global::System.Windows.Forms.Button _btnJupiterAdd1Hr;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.Button btnJupiterAdd1Min
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _btnJupiterAdd1Min;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _btnJupiterAdd1Min = value; }
        }
#endif
        private global::System.Windows.Forms.Button _btnJupiterAdd1Min;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.Button btnJupiterMinus1Min
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _btnJupiterMinus1Min;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _btnJupiterMinus1Min = value; }
        }
#endif
        private global::System.Windows.Forms.Button _btnJupiterMinus1Min;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.Button btnJupiterMinus1Hr
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _btnJupiterMinus1Hr;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _btnJupiterMinus1Hr = value; }
        }
#endif
        private global::System.Windows.Forms.Button _btnJupiterMinus1Hr;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.GroupBox gbJUpiterView
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _gbJUpiterView;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _gbJUpiterView = value; }
        }
#endif
        private global::System.Windows.Forms.GroupBox _gbJUpiterView;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.RadioButton rgJupiterMirrorView
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _rgJupiterMirrorView;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // All three Jupiter view buttons share RgJupiterView_Click, so renaming or
                // splitting that handler means changing all three setters. Click is not raised
                // when Checked is set from code. A view chosen programmatically does not pass
                // through this handler.
                if (_rgJupiterMirrorView != null)
                    _rgJupiterMirrorView.Click -= RgJupiterView_Click;

                _rgJupiterMirrorView = value;

                if (_rgJupiterMirrorView != null)
                    _rgJupiterMirrorView.Click += RgJupiterView_Click;
            }
        }
#endif
        private global::System.Windows.Forms.RadioButton _rgJupiterMirrorView;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.RadioButton rgJupiterInvertedView
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _rgJupiterInvertedView;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_rgJupiterInvertedView != null)
                    _rgJupiterInvertedView.Click -= RgJupiterView_Click;

                _rgJupiterInvertedView = value;

                if (_rgJupiterInvertedView != null)
                    _rgJupiterInvertedView.Click += RgJupiterView_Click;
            }
        }
#endif
        private global::System.Windows.Forms.RadioButton _rgJupiterInvertedView;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.RadioButton rgJupiterTerrestrialView
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _rgJupiterTerrestrialView;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_rgJupiterTerrestrialView != null)
                    _rgJupiterTerrestrialView.Click -= RgJupiterView_Click;

                _rgJupiterTerrestrialView = value;

                if (_rgJupiterTerrestrialView != null)
                    _rgJupiterTerrestrialView.Click += RgJupiterView_Click;
            }
        }
#endif
        private global::System.Windows.Forms.RadioButton _rgJupiterTerrestrialView;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.Label lblMonthlyMoonTitle
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _lblMonthlyMoonTitle;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _lblMonthlyMoonTitle = value; }
        }
#endif
        private global::System.Windows.Forms.Label _lblMonthlyMoonTitle;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TextBox TextBox1
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _TextBox1;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _TextBox1 = value; }
        }
#endif
        private global::System.Windows.Forms.TextBox _TextBox1;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TextBox txtMonthlyMoonRiseSet
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtMonthlyMoonRiseSet;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtMonthlyMoonRiseSet = value; }
        }
#endif
        private global::System.Windows.Forms.TextBox _txtMonthlyMoonRiseSet;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.TextBox txtMonthlyMoonRiseSetAz
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _txtMonthlyMoonRiseSetAz;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _txtMonthlyMoonRiseSetAz = value; }
        }
#endif
        private global::System.Windows.Forms.TextBox _txtMonthlyMoonRiseSetAz;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.Label Label8
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _Label8;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _Label8 = value; }
        }
#endif
        private global::System.Windows.Forms.Label _Label8;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.Label Label2
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _Label2;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _Label2 = value; }
        }
#endif
        private global::System.Windows.Forms.Label _Label2;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.Label Label15
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _Label15;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _Label15 = value; }
        }
#endif
        private global::System.Windows.Forms.Label _Label15;

#if false // repeat of the property in a piece (kept there)
        internal virtual global::System.Windows.Forms.Label Label14
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get => _Label14;
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _Label14 = value; }
        }
#endif
        private global::System.Windows.Forms.Label _Label14;
        /// <summary>
        /// This is a plain field, not a synchronized property. No lock is taken on access, and
        /// assigning it hooks no handler, unlike its two sibling radio buttons.
        /// </summary>
        private RadioButton rbEclipticAllPlanets;

        private Label label1;
        /// <summary>
        /// This is an internal field read directly, with no wrapper property. A value change raises
        /// nothing into the form unless a handler is attached elsewhere.
        /// </summary>
        internal NumericUpDown nudHelioEclipticAnimationDays;
        private Label label2;

        /// <summary>
        /// Same as the heliocentric day count: a bare internal field with no event wiring here.
        /// </summary>
        internal NumericUpDown nudCelestialEclipticAnimationDays;
        private System.Windows.Forms.TabPage tpMoonDistance;
        private System.Windows.Forms.PictureBox pbMoonDistance;
        private System.Windows.Forms.TextBox txtMoonDistanceNow;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.Label LblMoonDistanceForMonth;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.Label label5;
        private System.Windows.Forms.TextBox txtMonthlyMoonDistance;
        /// <summary>
        /// The two text columns FullMoonDate and NewMoonDate belong to this grid. Reordering or
        /// removing them changes the column indexes that fill code relies on.
        /// </summary>
        private System.Windows.Forms.DataGridView dgMoonNewFullDates;
        private System.Windows.Forms.GroupBox gbMoonDistance;
        private System.Windows.Forms.GroupBox gbMoonFullAndNew;
        private System.Windows.Forms.DataGridViewTextBoxColumn FullMoonDate;
        private System.Windows.Forms.DataGridViewTextBoxColumn NewMoonDate;
        private ToolTip _ToolTip1;
        /// <summary>
        /// This is not initialized where it is declared, so it stays null until assigned.
        /// </summary>
        private ObneFen.AltAzGraph gPlanetAltAzGraph;
        /// <summary>
        /// Like the planet graph, this is null until assigned.
        /// </summary>
        private ObneFen.AltAzGraph gMoonAltAzGraph;
        /// <summary>
        /// Like the graph fields, these drawing fields hold null until assigned.
        /// </summary>
        drawHelioEclipticType drawHelioCentric;
        drawPlanetsEcliptic drawPlanetsOnEcliptic;
        drawJupiterAndMoons drawJupiterSystem;
        /// <summary>
        /// Until assigned, a DateTime field holds DateTime.MinValue with Kind Unspecified. The
        /// local and UTC fields are separate values, so code that changes one must also update the
        /// other to keep them matched.
        /// </summary>
        DateTime gLocalDateTime;
        DateTime gUTCDateTime;
        /// <summary>
        /// The Jupiter pair is held apart from gLocalDateTime and gUTCDateTime. Changing either
        /// pair does not update the other.
        /// </summary>
        DateTime gLocalJupiterDateTime;
        DateTime gUTCJupiterDateTime;
        /// <summary>
        /// Latitude and longitude start at 0 until set, so any calculation run before they are
        /// assigned uses that position.
        /// </summary>
        double gLatitude;
        double gLongitude;
        /// <summary>
        /// This field is an int that starts at 0 until assigned.
        /// </summary>
        int gTZ;



    }
}
