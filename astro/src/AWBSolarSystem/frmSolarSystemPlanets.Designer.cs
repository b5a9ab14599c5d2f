using System;
using System.Diagnostics;
using System.Windows.Forms;

namespace AWBSolarSystem
{

    public partial class frmSolarSystemPlanets : Form
    {
        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            var resources = new System.ComponentModel.ComponentResourceManager(typeof(frmSolarSystemPlanets));
            _CmdReset = new Button();
            _CmdReset.Click += new EventHandler(CmdReset_Click);
            _txtNoPlanetRise = new TextBox();
            _gbSunToday = new GroupBox();
            _Label25 = new Label();
            _Label24 = new Label();
            _txtSunSetAstronomical = new TextBox();
            _txtSunRiseAstronomical = new TextBox();
            _txtSunSetHorizon = new TextBox();
            _txtSunRiseHorzon = new TextBox();
            _Label4 = new Label();
            _Label3 = new Label();
            _Frame1 = new GroupBox();
            _btnDayMinusOne = new Button();
            _btnDayMinusOne.Click += new EventHandler(btnDayMinusOne_Click);
            _btnDayPlusOne = new Button();
            _btnDayPlusOne.Click += new EventHandler(btnDayPlusOne_Click);
            _dtpTimeLocal = new DateTimePicker();
            _dtpDateLocal = new DateTimePicker();
            _btnCalculate = new Button();
            _btnCalculate.Click += new EventHandler(btnCalculate_Click);
            _ToolTip1 = new ToolTip(components);
            _btnTest = new Button();
            _btnTest.Click += new EventHandler(btnTest_Click);
            _grdPlanets2 = new DataGridView();
            _grdPlanets2.RowEnter += new DataGridViewCellEventHandler(grdPlanets2_RowEnter);
            _gbTodaysMoon = new GroupBox();
            _Label8 = new Label();
            _Label2 = new Label();
            _Label23 = new Label();
            _txtMoonAge = new TextBox();
            _Label26 = new Label();
            _txtMoonRiseSetAzMsg = new TextBox();
            _Label13 = new Label();
            _pbMoonAltAz = new PictureBox();
            _txtMoonPhase = new TextBox();
            _Label9 = new Label();
            _txtMoonMsg = new TextBox();
            _txtMoonRiseSetMsg = new TextBox();
            _tcResults = new TabControl();
            _tpEquatorial = new TabPage();
            _pbPlanetsAltAzGraph = new PictureBox();
            _tpMonthlyMoon = new TabPage();
            _lblMonthlyMoonTitle = new Label();
            _FrameMoon = new GroupBox();
            label5 = new Label();
            txtMonthlyMoonDistance = new TextBox();
            _Label15 = new Label();
            _Label14 = new Label();
            _txtMonthlyMoonRiseSetAz = new TextBox();
            _txtMonthlyMoonRiseSet = new TextBox();
            _Label16 = new Label();
            _txtMonthlyMoonAge = new TextBox();
            _txtMonthlyMoonMsg = new TextBox();
            _txtMonthlyMoonPhase = new TextBox();
            _Label20 = new Label();
            _Label21 = new Label();
            _Label22 = new Label();
            _txtLabel_30 = new TextBox();
            _txtLabel_30.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_30.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_30.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_29 = new TextBox();
            _txtLabel_29.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_29.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_29.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_28 = new TextBox();
            _txtLabel_28.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_28.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_28.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_27 = new TextBox();
            _txtLabel_27.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_27.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_27.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_26 = new TextBox();
            _txtLabel_26.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_26.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_26.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_25 = new TextBox();
            _txtLabel_25.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_25.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_25.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_24 = new TextBox();
            _txtLabel_24.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_24.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_24.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_23 = new TextBox();
            _txtLabel_23.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_23.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_23.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_22 = new TextBox();
            _txtLabel_22.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_22.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_22.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_21 = new TextBox();
            _txtLabel_21.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_21.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_21.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_20 = new TextBox();
            _txtLabel_20.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_20.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_20.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_19 = new TextBox();
            _txtLabel_19.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_19.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_19.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_18 = new TextBox();
            _txtLabel_18.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_18.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_18.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_17 = new TextBox();
            _txtLabel_17.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_17.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_17.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_16 = new TextBox();
            _txtLabel_16.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_16.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_16.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_15 = new TextBox();
            _txtLabel_15.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_15.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_15.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_14 = new TextBox();
            _txtLabel_14.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_14.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_14.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_13 = new TextBox();
            _txtLabel_13.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_13.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_13.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_12 = new TextBox();
            _txtLabel_12.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_12.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_12.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_11 = new TextBox();
            _txtLabel_11.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_11.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_11.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_10 = new TextBox();
            _txtLabel_10.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_10.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_10.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_9 = new TextBox();
            _txtLabel_9.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_9.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_9.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_8 = new TextBox();
            _txtLabel_8.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_8.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_8.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_7 = new TextBox();
            _txtLabel_7.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_7.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_7.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_6 = new TextBox();
            _txtLabel_6.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_6.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_6.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_5 = new TextBox();
            _txtLabel_5.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_5.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_5.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_4 = new TextBox();
            _txtLabel_4.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_4.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_4.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_3 = new TextBox();
            _txtLabel_3.TextChanged += new EventHandler(_txtLabel_3_TextChanged);
            _txtLabel_3.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_3.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_3.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_2 = new TextBox();
            _txtLabel_2.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_2.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_2.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_1 = new TextBox();
            _txtLabel_1.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_1.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_1.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _txtLabel_0 = new TextBox();
            _txtLabel_0.TextChanged += new EventHandler(txtLabel_0_TextChanged);
            _txtLabel_0.Enter += new EventHandler(txtLabel_0_Enter);
            _txtLabel_0.GotFocus += new EventHandler(txtLabel_6_GotFocus);
            _txtLabel_0.LostFocus += new EventHandler(txtLabelMoon_LostFocus);
            _ImgPhase_0 = new PictureBox();
            _ImgPhase_30 = new PictureBox();
            _ImgPhase_29 = new PictureBox();
            _ImgPhase_28 = new PictureBox();
            _ImgPhase_27 = new PictureBox();
            _ImgPhase_26 = new PictureBox();
            _ImgPhase_25 = new PictureBox();
            _ImgPhase_24 = new PictureBox();
            _ImgPhase_23 = new PictureBox();
            _ImgPhase_22 = new PictureBox();
            _ImgPhase_21 = new PictureBox();
            _ImgPhase_20 = new PictureBox();
            _ImgPhase_19 = new PictureBox();
            _ImgPhase_18 = new PictureBox();
            _ImgPhase_17 = new PictureBox();
            _ImgPhase_16 = new PictureBox();
            _ImgPhase_15 = new PictureBox();
            _ImgPhase_14 = new PictureBox();
            _ImgPhase_13 = new PictureBox();
            _ImgPhase_12 = new PictureBox();
            _ImgPhase_11 = new PictureBox();
            _ImgPhase_10 = new PictureBox();
            _ImgPhase_9 = new PictureBox();
            _ImgPhase_8 = new PictureBox();
            _ImgPhase_7 = new PictureBox();
            _ImgPhase_6 = new PictureBox();
            _ImgPhase_5 = new PictureBox();
            _ImgPhase_4 = new PictureBox();
            _ImgPhase_3 = new PictureBox();
            _ImgPhase_2 = new PictureBox();
            _ImgPhase_1 = new PictureBox();
            _ImgPhase_0.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_0.Click += new EventHandler(ImgPhase_0_Click);
            _ImgPhase_0.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_0.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_30.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_30.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_30.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_29.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_29.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_29.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_28.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_28.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_28.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_27.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_27.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_27.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_26.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_26.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_26.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_25.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_25.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_25.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_24.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_24.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_24.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_23.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_23.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_23.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_22.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_22.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_22.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_21.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_21.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_21.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_20.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_20.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_20.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_19.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_19.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_19.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_18.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_18.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_18.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_17.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_17.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_17.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_16.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_16.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_16.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_15.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_15.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_15.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_14.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_14.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_14.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_13.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_13.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_13.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_12.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_12.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_12.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_11.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_11.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_11.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_10.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_10.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_10.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_9.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_9.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_9.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_8.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_8.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_8.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_7.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_7.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_7.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_6.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_6.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_6.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_5.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_5.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_5.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_4.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_4.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_4.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_3.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_3.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_3.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_2.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_2.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_2.LostFocus += new EventHandler(imgLabel_LostFocus);
            _ImgPhase_1.Enter += new EventHandler(imgLabel_0_Enter);
            _ImgPhase_1.GotFocus += new EventHandler(imgLabel_6_GotFocus);
            _ImgPhase_1.LostFocus += new EventHandler(imgLabel_LostFocus);
            tpMoonDistance = new TabPage();
            gbMoonDistance = new GroupBox();
            pbMoonDistance = new PictureBox();
            LblMoonDistanceForMonth = new Label();
            label4 = new Label();
            txtMoonDistanceNow = new TextBox();
            label3 = new Label();
            gbMoonFullAndNew = new GroupBox();
            dgMoonNewFullDates = new DataGridView();
            FullMoonDate = new DataGridViewTextBoxColumn();
            NewMoonDate = new DataGridViewTextBoxColumn();
            _tpEcliptic = new TabPage();
            _grdEcliptic = new DataGridView();
            _GroupBox4 = new GroupBox();
            label1 = new Label();
            nudHelioEclipticAnimationDays = new NumericUpDown();
            rbEclipticAllPlanets = new RadioButton();
            _cbEclipticOuterPlanetsAndEarth = new CheckBox();
            _TbEclipticAnimationSpeed = new TrackBar();
            _btnEclipticAnimate = new Button();
            _btnEclipticAnimate.Click += new EventHandler(btnEclipticAnimate_Click);
            _rbEclipticOuterPlanets = new RadioButton();
            _rbEclipticOuterPlanets.CheckedChanged += new EventHandler(rbEclipticOuterPlanets_CheckedChanged);
            _rbEclipticOuterPlanets.Click += new EventHandler(rbEclipticOuterPlanets_Click);
            _rbEclipticInnerPlanets = new RadioButton();
            _rbEclipticInnerPlanets.Click += new EventHandler(rbEclipticInnerPlanets_Click);
            _pbEcliptic = new PictureBox();
            _tpCelestial = new TabPage();
            label2 = new Label();
            nudCelestialEclipticAnimationDays = new NumericUpDown();
            _tbCelestialEclipticAnimSpeed = new TrackBar();
            _tbCelestialEclipticAnimSpeed.Scroll += new EventHandler(_tbCelestialEclipticAnimSpeed_Scroll);
            _lblCelestialEclipticCurrDate = new Label();
            _btnCelestialWindow = new Button();
            _btnCelestialWindow.Click += new EventHandler(Button1_Click);
            _btnCelestialEclipticAnimate = new Button();
            _btnCelestialEclipticAnimate.Click += new EventHandler(btnCelestialEclipticAnimate_Click);
            _pbCelestial = new PictureBox();
            _tpJupitersMoons = new TabPage();
            _TextBox1 = new TextBox();
            _gbJUpiterView = new GroupBox();
            _rgJupiterMirrorView = new RadioButton();
            _rgJupiterMirrorView.Click += new EventHandler(View_CheckedChanged);
            _rgJupiterInvertedView = new RadioButton();
            _rgJupiterInvertedView.Click += new EventHandler(View_CheckedChanged);
            _rgJupiterTerrestrialView = new RadioButton();
            _rgJupiterTerrestrialView.Click += new EventHandler(View_CheckedChanged);
            _GridJupiterEvents = new DataGridView();
            _btnJupiterAdd1Hr = new Button();
            _btnJupiterAdd1Hr.Click += new EventHandler(btnJupiterAdd1Hr_Click);
            _btnJupiterAdd1Min = new Button();
            _btnJupiterAdd1Min.Click += new EventHandler(btnJupiterAdd1Min_Click);
            _btnJupiterMinus1Min = new Button();
            _btnJupiterMinus1Min.Click += new EventHandler(btnJupiterMinus1Min_Click);
            _btnJupiterMinus1Hr = new Button();
            _btnJupiterMinus1Hr.Click += new EventHandler(btnJupiterMinus1Hr_Click);
            _Label29 = new Label();
            _picJupitersMoons = new PictureBox();
            _Label28 = new Label();
            _txtJupiterDateLocal = new TextBox();
            _txtJupiterDateUTC = new TextBox();
            _TmrAnimateHelioEcliptic = new Timer(components);
            _TmrAnimateHelioEcliptic.Tick += new EventHandler(TmrAnimateHelioEcliptic_Tick);
            _TmrAnimateCelestialEcliptic = new Timer(components);
            _TmrAnimateCelestialEcliptic.Tick += new EventHandler(TimerAnimateCelestialEcliptic_Tick);
            _gbSunToday.SuspendLayout();
            _Frame1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)_grdPlanets2).BeginInit();
            _gbTodaysMoon.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)_pbMoonAltAz).BeginInit();
            _tcResults.SuspendLayout();
            _tpEquatorial.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)_pbPlanetsAltAzGraph).BeginInit();
            _tpMonthlyMoon.SuspendLayout();
            _FrameMoon.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_0).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_30).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_29).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_28).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_27).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_26).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_25).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_24).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_23).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_22).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_21).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_20).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_19).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_18).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_17).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_16).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_15).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_14).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_13).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_12).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_11).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_10).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_9).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_8).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_7).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_6).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_5).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_4).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_3).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_2).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_1).BeginInit();
            tpMoonDistance.SuspendLayout();
            gbMoonDistance.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)pbMoonDistance).BeginInit();
            gbMoonFullAndNew.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)dgMoonNewFullDates).BeginInit();
            _tpEcliptic.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)_grdEcliptic).BeginInit();
            _GroupBox4.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)nudHelioEclipticAnimationDays).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_TbEclipticAnimationSpeed).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_pbEcliptic).BeginInit();
            _tpCelestial.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)nudCelestialEclipticAnimationDays).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_tbCelestialEclipticAnimSpeed).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_pbCelestial).BeginInit();
            _tpJupitersMoons.SuspendLayout();
            _gbJUpiterView.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)_GridJupiterEvents).BeginInit();
            ((System.ComponentModel.ISupportInitialize)_picJupitersMoons).BeginInit();
            SuspendLayout();
            // 
            // CmdReset
            // 
            _CmdReset.BackColor = System.Drawing.SystemColors.Control;
            _CmdReset.ForeColor = System.Drawing.SystemColors.ControlText;
            _CmdReset.Location = new System.Drawing.Point(300, 21);
            _CmdReset.Name = "_CmdReset";
            _CmdReset.Size = new System.Drawing.Size(103, 25);
            _CmdReset.TabIndex = 4;
            _CmdReset.TabStop = false;
            _CmdReset.Text = "&Set to Now";
            _ToolTip1.SetToolTip(_CmdReset, "Reset screen back to today");
            _CmdReset.UseVisualStyleBackColor = false;
            // 
            // txtNoPlanetRise
            // 
            _txtNoPlanetRise.BackColor = System.Drawing.SystemColors.Control;
            _txtNoPlanetRise.BorderStyle = BorderStyle.FixedSingle;
            _txtNoPlanetRise.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtNoPlanetRise.Location = new System.Drawing.Point(240, 404);
            _txtNoPlanetRise.Name = "_txtNoPlanetRise";
            _txtNoPlanetRise.ReadOnly = true;
            _txtNoPlanetRise.Size = new System.Drawing.Size(302, 22);
            _txtNoPlanetRise.TabIndex = 26;
            _txtNoPlanetRise.TabStop = false;
            _txtNoPlanetRise.Text = "Planet Does Not Rise Between These Times";
            _txtNoPlanetRise.TextAlign = HorizontalAlignment.Center;
            _txtNoPlanetRise.Visible = false;
            // 
            // gbSunToday
            // 
            _gbSunToday.BackColor = System.Drawing.SystemColors.Control;
            _gbSunToday.Controls.Add(_Label25);
            _gbSunToday.Controls.Add(_Label24);
            _gbSunToday.Controls.Add(_txtSunSetAstronomical);
            _gbSunToday.Controls.Add(_txtSunRiseAstronomical);
            _gbSunToday.Controls.Add(_txtSunSetHorizon);
            _gbSunToday.Controls.Add(_txtSunRiseHorzon);
            _gbSunToday.Controls.Add(_Label4);
            _gbSunToday.Controls.Add(_Label3);
            _gbSunToday.ForeColor = System.Drawing.SystemColors.ControlText;
            _gbSunToday.Location = new System.Drawing.Point(808, 78);
            _gbSunToday.Name = "_gbSunToday";
            _gbSunToday.Size = new System.Drawing.Size(193, 99);
            _gbSunToday.TabIndex = 4;
            _gbSunToday.TabStop = false;
            _gbSunToday.Text = "Sun";
            // 
            // Label25
            // 
            _Label25.BackColor = System.Drawing.SystemColors.Control;
            _Label25.ForeColor = System.Drawing.SystemColors.ControlText;
            _Label25.Location = new System.Drawing.Point(6, 68);
            _Label25.Name = "_Label25";
            _Label25.Size = new System.Drawing.Size(91, 21);
            _Label25.TabIndex = 5;
            _Label25.Text = "Astronomical:";
            // 
            // Label24
            // 
            _Label24.BackColor = System.Drawing.SystemColors.Control;
            _Label24.ForeColor = System.Drawing.SystemColors.ControlText;
            _Label24.Location = new System.Drawing.Point(6, 45);
            _Label24.Name = "_Label24";
            _Label24.Size = new System.Drawing.Size(65, 21);
            _Label24.TabIndex = 0;
            _Label24.Text = "Horizon:";
            // 
            // txtSunSetAstronomical
            // 
            _txtSunSetAstronomical.Location = new System.Drawing.Point(145, 67);
            _txtSunSetAstronomical.Name = "_txtSunSetAstronomical";
            _txtSunSetAstronomical.ReadOnly = true;
            _txtSunSetAstronomical.Size = new System.Drawing.Size(43, 22);
            _txtSunSetAstronomical.TabIndex = 7;
            // 
            // txtSunRiseAstronomical
            // 
            _txtSunRiseAstronomical.Location = new System.Drawing.Point(97, 67);
            _txtSunRiseAstronomical.Name = "_txtSunRiseAstronomical";
            _txtSunRiseAstronomical.ReadOnly = true;
            _txtSunRiseAstronomical.Size = new System.Drawing.Size(42, 22);
            _txtSunRiseAstronomical.TabIndex = 6;
            // 
            // txtSunSetHorizon
            // 
            _txtSunSetHorizon.Location = new System.Drawing.Point(145, 44);
            _txtSunSetHorizon.Name = "_txtSunSetHorizon";
            _txtSunSetHorizon.ReadOnly = true;
            _txtSunSetHorizon.Size = new System.Drawing.Size(43, 22);
            _txtSunSetHorizon.TabIndex = 4;
            // 
            // txtSunRiseHorzon
            // 
            _txtSunRiseHorzon.Location = new System.Drawing.Point(97, 44);
            _txtSunRiseHorzon.Name = "_txtSunRiseHorzon";
            _txtSunRiseHorzon.ReadOnly = true;
            _txtSunRiseHorzon.Size = new System.Drawing.Size(42, 22);
            _txtSunRiseHorzon.TabIndex = 3;
            // 
            // Label4
            // 
            _Label4.BackColor = System.Drawing.SystemColors.Control;
            _Label4.ForeColor = System.Drawing.SystemColors.ControlText;
            _Label4.Location = new System.Drawing.Point(142, 21);
            _Label4.Name = "_Label4";
            _Label4.Size = new System.Drawing.Size(44, 18);
            _Label4.TabIndex = 2;
            _Label4.Text = "Set:";
            // 
            // Label3
            // 
            _Label3.BackColor = System.Drawing.SystemColors.Control;
            _Label3.ForeColor = System.Drawing.SystemColors.ControlText;
            _Label3.Location = new System.Drawing.Point(94, 21);
            _Label3.Name = "_Label3";
            _Label3.Size = new System.Drawing.Size(47, 21);
            _Label3.TabIndex = 1;
            _Label3.Text = "Rise:";
            // 
            // Frame1
            // 
            _Frame1.BackColor = System.Drawing.SystemColors.Control;
            _Frame1.Controls.Add(_btnDayMinusOne);
            _Frame1.Controls.Add(_btnDayPlusOne);
            _Frame1.Controls.Add(_dtpTimeLocal);
            _Frame1.Controls.Add(_dtpDateLocal);
            _Frame1.Controls.Add(_CmdReset);
            _Frame1.Controls.Add(_btnCalculate);
            _Frame1.ForeColor = System.Drawing.SystemColors.ControlText;
            _Frame1.Location = new System.Drawing.Point(7, 11);
            _Frame1.Name = "_Frame1";
            _Frame1.Size = new System.Drawing.Size(560, 61);
            _Frame1.TabIndex = 0;
            _Frame1.TabStop = false;
            _Frame1.Text = "Local Date && Time";
            // 
            // btnDayMinusOne
            // 
            _btnDayMinusOne.Location = new System.Drawing.Point(172, 23);
            _btnDayMinusOne.Name = "_btnDayMinusOne";
            _btnDayMinusOne.Size = new System.Drawing.Size(23, 23);
            _btnDayMinusOne.TabIndex = 1;
            _btnDayMinusOne.Text = "-";
            _btnDayMinusOne.UseVisualStyleBackColor = true;
            // 
            // btnDayPlusOne
            // 
            _btnDayPlusOne.Location = new System.Drawing.Point(195, 23);
            _btnDayPlusOne.Name = "_btnDayPlusOne";
            _btnDayPlusOne.Size = new System.Drawing.Size(23, 23);
            _btnDayPlusOne.TabIndex = 2;
            _btnDayPlusOne.Text = "+";
            _btnDayPlusOne.UseVisualStyleBackColor = true;
            // 
            // dtpTimeLocal
            // 
            _dtpTimeLocal.Format = DateTimePickerFormat.Time;
            _dtpTimeLocal.Location = new System.Drawing.Point(218, 24);
            _dtpTimeLocal.Name = "_dtpTimeLocal";
            _dtpTimeLocal.Size = new System.Drawing.Size(72, 22);
            _dtpTimeLocal.TabIndex = 3;
            // 
            // dtpDateLocal
            // 
            _dtpDateLocal.Location = new System.Drawing.Point(6, 24);
            _dtpDateLocal.Name = "_dtpDateLocal";
            _dtpDateLocal.Size = new System.Drawing.Size(166, 22);
            _dtpDateLocal.TabIndex = 0;
            // 
            // btnCalculate
            // 
            _btnCalculate.BackColor = System.Drawing.SystemColors.Control;
            _btnCalculate.ForeColor = System.Drawing.SystemColors.ControlText;
            _btnCalculate.Location = new System.Drawing.Point(418, 20);
            _btnCalculate.Name = "_btnCalculate";
            _btnCalculate.Size = new System.Drawing.Size(128, 26);
            _btnCalculate.TabIndex = 6;
            _btnCalculate.TabStop = false;
            _btnCalculate.Text = "&Calculate";
            _btnCalculate.UseVisualStyleBackColor = false;
            // 
            // btnTest
            // 
            _btnTest.BackColor = System.Drawing.SystemColors.Control;
            _btnTest.ForeColor = System.Drawing.SystemColors.ControlText;
            _btnTest.Location = new System.Drawing.Point(808, 523);
            _btnTest.Name = "_btnTest";
            _btnTest.Size = new System.Drawing.Size(84, 42);
            _btnTest.TabIndex = 40;
            _btnTest.TabStop = false;
            _btnTest.Text = "&Test";
            _ToolTip1.SetToolTip(_btnTest, "Reset screen back to today");
            _btnTest.UseVisualStyleBackColor = false;
            _btnTest.Visible = false;
            // 
            // grdPlanets2
            // 
            _grdPlanets2.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            var withBlock = _grdPlanets2.DefaultCellStyle;
            withBlock.Alignment = DataGridViewContentAlignment.MiddleLeft;
            withBlock.BackColor = System.Drawing.SystemColors.Window;
            withBlock.Font = new System.Drawing.Font(FONT_NAME, 9, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
            withBlock.ForeColor = System.Drawing.SystemColors.ControlText;
            withBlock.SelectionBackColor = System.Drawing.SystemColors.Highlight;
            withBlock.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            withBlock.WrapMode = DataGridViewTriState.False;
            _grdPlanets2.Location = new System.Drawing.Point(6, 2);
            _grdPlanets2.Name = "_grdPlanets2";
            var withBlock1 = _grdPlanets2.RowsDefaultCellStyle;
            withBlock1.Font = new System.Drawing.Font(FONT_NAME, 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
            _grdPlanets2.RowTemplate.DefaultCellStyle.Font = new System.Drawing.Font(FONT_NAME, 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
            _grdPlanets2.Size = new System.Drawing.Size(769, 259);
            _grdPlanets2.TabIndex = 0;
            // 
            // gbTodaysMoon
            // 
            _gbTodaysMoon.BackColor = System.Drawing.SystemColors.Control;
            _gbTodaysMoon.Controls.Add(_Label8);
            _gbTodaysMoon.Controls.Add(_Label2);
            _gbTodaysMoon.Controls.Add(_Label23);
            _gbTodaysMoon.Controls.Add(_txtMoonAge);
            _gbTodaysMoon.Controls.Add(_Label26);
            _gbTodaysMoon.Controls.Add(_txtMoonRiseSetAzMsg);
            _gbTodaysMoon.Controls.Add(_Label13);
            _gbTodaysMoon.Controls.Add(_pbMoonAltAz);
            _gbTodaysMoon.Controls.Add(_txtMoonPhase);
            _gbTodaysMoon.Controls.Add(_Label9);
            _gbTodaysMoon.Controls.Add(_txtMoonMsg);
            _gbTodaysMoon.Controls.Add(_txtMoonRiseSetMsg);
            _gbTodaysMoon.ForeColor = System.Drawing.SystemColors.ControlText;
            _gbTodaysMoon.Location = new System.Drawing.Point(809, 190);
            _gbTodaysMoon.Name = "_gbTodaysMoon";
            _gbTodaysMoon.Size = new System.Drawing.Size(193, 292);
            _gbTodaysMoon.TabIndex = 7;
            _gbTodaysMoon.TabStop = false;
            _gbTodaysMoon.Text = "Moon";
            // 
            // Label8
            // 
            _Label8.BackColor = System.Drawing.SystemColors.Control;
            _Label8.ForeColor = System.Drawing.SystemColors.ControlText;
            _Label8.Location = new System.Drawing.Point(8, 71);
            _Label8.Name = "_Label8";
            _Label8.Size = new System.Drawing.Size(26, 21);
            _Label8.TabIndex = 55;
            _Label8.Text = "Az:";
            // 
            // Label2
            // 
            _Label2.BackColor = System.Drawing.SystemColors.Control;
            _Label2.ForeColor = System.Drawing.SystemColors.ControlText;
            _Label2.Location = new System.Drawing.Point(8, 46);
            _Label2.Name = "_Label2";
            _Label2.Size = new System.Drawing.Size(26, 21);
            _Label2.TabIndex = 54;
            _Label2.Text = "LT:";
            // 
            // Label23
            // 
            _Label23.BackColor = System.Drawing.SystemColors.Control;
            _Label23.ForeColor = System.Drawing.SystemColors.ControlText;
            _Label23.Location = new System.Drawing.Point(3, 267);
            _Label23.Name = "_Label23";
            _Label23.Size = new System.Drawing.Size(184, 21);
            _Label23.TabIndex = 53;
            _Label23.Text = "Centred on midnight Local";
            _Label23.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            // 
            // txtMoonAge
            // 
            _txtMoonAge.Location = new System.Drawing.Point(136, 102);
            _txtMoonAge.Name = "_txtMoonAge";
            _txtMoonAge.ReadOnly = true;
            _txtMoonAge.Size = new System.Drawing.Size(42, 22);
            _txtMoonAge.TabIndex = 12;
            // 
            // Label26
            // 
            _Label26.BackColor = System.Drawing.SystemColors.Control;
            _Label26.ForeColor = System.Drawing.SystemColors.ControlText;
            _Label26.Location = new System.Drawing.Point(103, 105);
            _Label26.Name = "_Label26";
            _Label26.Size = new System.Drawing.Size(43, 21);
            _Label26.TabIndex = 11;
            _Label26.Text = "Age:";
            // 
            // txtMoonRiseSetAzMsg
            // 
            _txtMoonRiseSetAzMsg.Location = new System.Drawing.Point(40, 70);
            _txtMoonRiseSetAzMsg.Name = "_txtMoonRiseSetAzMsg";
            _txtMoonRiseSetAzMsg.ReadOnly = true;
            _txtMoonRiseSetAzMsg.Size = new System.Drawing.Size(143, 22);
            _txtMoonRiseSetAzMsg.TabIndex = 4;
            // 
            // Label13
            // 
            _Label13.BackColor = System.Drawing.SystemColors.Control;
            _Label13.ForeColor = System.Drawing.SystemColors.ControlText;
            _Label13.Location = new System.Drawing.Point(17, 164);
            _Label13.Name = "_Label13";
            _Label13.Size = new System.Drawing.Size(154, 21);
            _Label13.TabIndex = 13;
            _Label13.Text = "Moon Alt / Az for 24 Hrs";
            // 
            // pbMoonAltAz
            // 
            _pbMoonAltAz.Location = new System.Drawing.Point(3, 185);
            _pbMoonAltAz.Name = "_pbMoonAltAz";
            _pbMoonAltAz.Size = new System.Drawing.Size(184, 79);
            _pbMoonAltAz.TabIndex = 45;
            _pbMoonAltAz.TabStop = false;
            // 
            // txtMoonPhase
            // 
            _txtMoonPhase.Location = new System.Drawing.Point(55, 102);
            _txtMoonPhase.Name = "_txtMoonPhase";
            _txtMoonPhase.ReadOnly = true;
            _txtMoonPhase.Size = new System.Drawing.Size(42, 22);
            _txtMoonPhase.TabIndex = 10;
            // 
            // Label9
            // 
            _Label9.BackColor = System.Drawing.SystemColors.Control;
            _Label9.ForeColor = System.Drawing.SystemColors.ControlText;
            _Label9.Location = new System.Drawing.Point(6, 105);
            _Label9.Name = "_Label9";
            _Label9.Size = new System.Drawing.Size(47, 21);
            _Label9.TabIndex = 9;
            _Label9.Text = "Phase:";
            // 
            // txtMoonMsg
            // 
            _txtMoonMsg.BorderStyle = BorderStyle.None;
            _txtMoonMsg.Location = new System.Drawing.Point(6, 20);
            _txtMoonMsg.Name = "_txtMoonMsg";
            _txtMoonMsg.ReadOnly = true;
            _txtMoonMsg.Size = new System.Drawing.Size(177, 15);
            _txtMoonMsg.TabIndex = 0;
            _txtMoonMsg.TextAlign = HorizontalAlignment.Center;
            // 
            // txtMoonRiseSetMsg
            // 
            _txtMoonRiseSetMsg.Location = new System.Drawing.Point(40, 45);
            _txtMoonRiseSetMsg.Name = "_txtMoonRiseSetMsg";
            _txtMoonRiseSetMsg.ReadOnly = true;
            _txtMoonRiseSetMsg.Size = new System.Drawing.Size(143, 22);
            _txtMoonRiseSetMsg.TabIndex = 2;
            // 
            // tcResults
            // 
            _tcResults.Controls.Add(_tpEquatorial);
            _tcResults.Controls.Add(_tpMonthlyMoon);
            _tcResults.Controls.Add(tpMoonDistance);
            _tcResults.Controls.Add(_tpEcliptic);
            _tcResults.Controls.Add(_tpCelestial);
            _tcResults.Controls.Add(_tpJupitersMoons);
            _tcResults.Location = new System.Drawing.Point(11, 78);
            _tcResults.Name = "_tcResults";
            _tcResults.SelectedIndex = 0;
            _tcResults.Size = new System.Drawing.Size(789, 498);
            _tcResults.TabIndex = 0;
            _tcResults.SelectedIndexChanged += new EventHandler(tpMonthlyMoon_Click);
            // 
            // tpEquatorial
            // 
            _tpEquatorial.BackColor = System.Drawing.SystemColors.Control;
            _tpEquatorial.BorderStyle = BorderStyle.FixedSingle;
            _tpEquatorial.Controls.Add(_grdPlanets2);
            _tpEquatorial.Controls.Add(_pbPlanetsAltAzGraph);
            _tpEquatorial.Location = new System.Drawing.Point(4, 25);
            _tpEquatorial.Name = "_tpEquatorial";
            _tpEquatorial.Padding = new System.Windows.Forms.Padding(3);
            _tpEquatorial.Size = new System.Drawing.Size(781, 469);
            _tpEquatorial.TabIndex = 0;
            _tpEquatorial.Text = "Planets Geocentric";
            // 
            // pbPlanetsAltAzGraph
            // 
            _pbPlanetsAltAzGraph.Location = new System.Drawing.Point(6, 266);
            _pbPlanetsAltAzGraph.Margin = new System.Windows.Forms.Padding(0);
            _pbPlanetsAltAzGraph.Name = "_pbPlanetsAltAzGraph";
            _pbPlanetsAltAzGraph.Size = new System.Drawing.Size(769, 198);
            _pbPlanetsAltAzGraph.TabIndex = 38;
            _pbPlanetsAltAzGraph.TabStop = false;
            // 
            // tpMonthlyMoon
            // 
            _tpMonthlyMoon.BackColor = System.Drawing.SystemColors.Control;
            _tpMonthlyMoon.BorderStyle = BorderStyle.FixedSingle;
            _tpMonthlyMoon.Controls.Add(_lblMonthlyMoonTitle);
            _tpMonthlyMoon.Controls.Add(_FrameMoon);
            _tpMonthlyMoon.Controls.Add(_txtLabel_30);
            _tpMonthlyMoon.Controls.Add(_txtLabel_29);
            _tpMonthlyMoon.Controls.Add(_txtLabel_28);
            _tpMonthlyMoon.Controls.Add(_txtLabel_27);
            _tpMonthlyMoon.Controls.Add(_txtLabel_26);
            _tpMonthlyMoon.Controls.Add(_txtLabel_25);
            _tpMonthlyMoon.Controls.Add(_txtLabel_24);
            _tpMonthlyMoon.Controls.Add(_txtLabel_23);
            _tpMonthlyMoon.Controls.Add(_txtLabel_22);
            _tpMonthlyMoon.Controls.Add(_txtLabel_21);
            _tpMonthlyMoon.Controls.Add(_txtLabel_20);
            _tpMonthlyMoon.Controls.Add(_txtLabel_19);
            _tpMonthlyMoon.Controls.Add(_txtLabel_18);
            _tpMonthlyMoon.Controls.Add(_txtLabel_17);
            _tpMonthlyMoon.Controls.Add(_txtLabel_16);
            _tpMonthlyMoon.Controls.Add(_txtLabel_15);
            _tpMonthlyMoon.Controls.Add(_txtLabel_14);
            _tpMonthlyMoon.Controls.Add(_txtLabel_13);
            _tpMonthlyMoon.Controls.Add(_txtLabel_12);
            _tpMonthlyMoon.Controls.Add(_txtLabel_11);
            _tpMonthlyMoon.Controls.Add(_txtLabel_10);
            _tpMonthlyMoon.Controls.Add(_txtLabel_9);
            _tpMonthlyMoon.Controls.Add(_txtLabel_8);
            _tpMonthlyMoon.Controls.Add(_txtLabel_7);
            _tpMonthlyMoon.Controls.Add(_txtLabel_6);
            _tpMonthlyMoon.Controls.Add(_txtLabel_5);
            _tpMonthlyMoon.Controls.Add(_txtLabel_4);
            _tpMonthlyMoon.Controls.Add(_txtLabel_3);
            _tpMonthlyMoon.Controls.Add(_txtLabel_2);
            _tpMonthlyMoon.Controls.Add(_txtLabel_1);
            _tpMonthlyMoon.Controls.Add(_txtLabel_0);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_0);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_30);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_29);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_28);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_27);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_26);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_25);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_24);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_23);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_22);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_21);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_20);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_19);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_18);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_17);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_16);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_15);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_14);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_13);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_12);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_11);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_10);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_9);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_8);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_7);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_6);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_5);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_4);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_3);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_2);
            _tpMonthlyMoon.Controls.Add(_ImgPhase_1);
            _tpMonthlyMoon.Location = new System.Drawing.Point(4, 24);
            _tpMonthlyMoon.Name = "_tpMonthlyMoon";
            _tpMonthlyMoon.Size = new System.Drawing.Size(781, 470);
            _tpMonthlyMoon.TabIndex = 3;
            _tpMonthlyMoon.Text = "Monthly Moon";
            // 
            // lblMonthlyMoonTitle
            // 
            _lblMonthlyMoonTitle.AutoSize = true;
            _lblMonthlyMoonTitle.Location = new System.Drawing.Point(4, 12);
            _lblMonthlyMoonTitle.Name = "_lblMonthlyMoonTitle";
            _lblMonthlyMoonTitle.Size = new System.Drawing.Size(177, 16);
            _lblMonthlyMoonTitle.TabIndex = 164;
            _lblMonthlyMoonTitle.Text = "Moon Data for MMMM YYYY";
            // 
            // FrameMoon
            // 
            _FrameMoon.BackColor = System.Drawing.SystemColors.Control;
            _FrameMoon.Controls.Add(label5);
            _FrameMoon.Controls.Add(txtMonthlyMoonDistance);
            _FrameMoon.Controls.Add(_Label15);
            _FrameMoon.Controls.Add(_Label14);
            _FrameMoon.Controls.Add(_txtMonthlyMoonRiseSetAz);
            _FrameMoon.Controls.Add(_txtMonthlyMoonRiseSet);
            _FrameMoon.Controls.Add(_Label16);
            _FrameMoon.Controls.Add(_txtMonthlyMoonAge);
            _FrameMoon.Controls.Add(_txtMonthlyMoonMsg);
            _FrameMoon.Controls.Add(_txtMonthlyMoonPhase);
            _FrameMoon.Controls.Add(_Label20);
            _FrameMoon.Controls.Add(_Label21);
            _FrameMoon.Controls.Add(_Label22);
            _FrameMoon.ForeColor = System.Drawing.SystemColors.ControlText;
            _FrameMoon.Location = new System.Drawing.Point(7, 294);
            _FrameMoon.Name = "_FrameMoon";
            _FrameMoon.Size = new System.Drawing.Size(755, 99);
            _FrameMoon.TabIndex = 132;
            _FrameMoon.TabStop = false;
            _FrameMoon.Text = "Moon Data for (click on a date field above)";
            // 
            // label5
            // 
            label5.AutoSize = true;
            label5.Location = new System.Drawing.Point(466, 70);
            label5.Name = "label5";
            label5.Size = new System.Drawing.Size(63, 16);
            label5.TabIndex = 75;
            label5.Text = "Distance:";
            // 
            // txtMonthlyMoonDistance
            // 
            txtMonthlyMoonDistance.Location = new System.Drawing.Point(530, 66);
            txtMonthlyMoonDistance.Name = "txtMonthlyMoonDistance";
            txtMonthlyMoonDistance.ReadOnly = true;
            txtMonthlyMoonDistance.Size = new System.Drawing.Size(189, 22);
            txtMonthlyMoonDistance.TabIndex = 74;
            // 
            // Label15
            // 
            _Label15.BackColor = System.Drawing.SystemColors.Control;
            _Label15.ForeColor = System.Drawing.SystemColors.ControlText;
            _Label15.Location = new System.Drawing.Point(8, 65);
            _Label15.Name = "_Label15";
            _Label15.Size = new System.Drawing.Size(60, 18);
            _Label15.TabIndex = 73;
            _Label15.Text = "Azimuth:";
            // 
            // Label14
            // 
            _Label14.BackColor = System.Drawing.SystemColors.Control;
            _Label14.ForeColor = System.Drawing.SystemColors.ControlText;
            _Label14.Location = new System.Drawing.Point(8, 38);
            _Label14.Name = "_Label14";
            _Label14.Size = new System.Drawing.Size(50, 18);
            _Label14.TabIndex = 72;
            _Label14.Text = "Times:";
            // 
            // txtMonthlyMoonRiseSetAz
            // 
            _txtMonthlyMoonRiseSetAz.BackColor = System.Drawing.SystemColors.Control;
            _txtMonthlyMoonRiseSetAz.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtMonthlyMoonRiseSetAz.Location = new System.Drawing.Point(67, 64);
            _txtMonthlyMoonRiseSetAz.Multiline = true;
            _txtMonthlyMoonRiseSetAz.Name = "_txtMonthlyMoonRiseSetAz";
            _txtMonthlyMoonRiseSetAz.ReadOnly = true;
            _txtMonthlyMoonRiseSetAz.Size = new System.Drawing.Size(190, 21);
            _txtMonthlyMoonRiseSetAz.TabIndex = 71;
            _txtMonthlyMoonRiseSetAz.TabStop = false;
            // 
            // txtMonthlyMoonRiseSet
            // 
            _txtMonthlyMoonRiseSet.BackColor = System.Drawing.SystemColors.Control;
            _txtMonthlyMoonRiseSet.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtMonthlyMoonRiseSet.Location = new System.Drawing.Point(67, 37);
            _txtMonthlyMoonRiseSet.Multiline = true;
            _txtMonthlyMoonRiseSet.Name = "_txtMonthlyMoonRiseSet";
            _txtMonthlyMoonRiseSet.ReadOnly = true;
            _txtMonthlyMoonRiseSet.Size = new System.Drawing.Size(190, 21);
            _txtMonthlyMoonRiseSet.TabIndex = 70;
            _txtMonthlyMoonRiseSet.TabStop = false;
            // 
            // Label16
            // 
            _Label16.BackColor = System.Drawing.SystemColors.Control;
            _Label16.ForeColor = System.Drawing.SystemColors.ControlText;
            _Label16.Location = new System.Drawing.Point(473, 37);
            _Label16.Name = "_Label16";
            _Label16.Size = new System.Drawing.Size(48, 16);
            _Label16.TabIndex = 60;
            _Label16.Text = "Notes:";
            // 
            // txtMonthlyMoonAge
            // 
            _txtMonthlyMoonAge.BackColor = System.Drawing.SystemColors.Control;
            _txtMonthlyMoonAge.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtMonthlyMoonAge.Location = new System.Drawing.Point(344, 37);
            _txtMonthlyMoonAge.Name = "_txtMonthlyMoonAge";
            _txtMonthlyMoonAge.ReadOnly = true;
            _txtMonthlyMoonAge.Size = new System.Drawing.Size(46, 22);
            _txtMonthlyMoonAge.TabIndex = 69;
            _txtMonthlyMoonAge.TabStop = false;
            // 
            // txtMonthlyMoonMsg
            // 
            _txtMonthlyMoonMsg.BackColor = System.Drawing.SystemColors.Control;
            _txtMonthlyMoonMsg.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtMonthlyMoonMsg.Location = new System.Drawing.Point(529, 36);
            _txtMonthlyMoonMsg.Multiline = true;
            _txtMonthlyMoonMsg.Name = "_txtMonthlyMoonMsg";
            _txtMonthlyMoonMsg.ReadOnly = true;
            _txtMonthlyMoonMsg.Size = new System.Drawing.Size(190, 21);
            _txtMonthlyMoonMsg.TabIndex = 53;
            _txtMonthlyMoonMsg.TabStop = false;
            // 
            // txtMonthlyMoonPhase
            // 
            _txtMonthlyMoonPhase.BackColor = System.Drawing.SystemColors.Control;
            _txtMonthlyMoonPhase.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtMonthlyMoonPhase.Location = new System.Drawing.Point(344, 65);
            _txtMonthlyMoonPhase.Name = "_txtMonthlyMoonPhase";
            _txtMonthlyMoonPhase.ReadOnly = true;
            _txtMonthlyMoonPhase.Size = new System.Drawing.Size(48, 22);
            _txtMonthlyMoonPhase.TabIndex = 51;
            _txtMonthlyMoonPhase.TabStop = false;
            // 
            // Label20
            // 
            _Label20.BackColor = System.Drawing.SystemColors.Control;
            _Label20.ForeColor = System.Drawing.SystemColors.ControlText;
            _Label20.Location = new System.Drawing.Point(298, 39);
            _Label20.Name = "_Label20";
            _Label20.Size = new System.Drawing.Size(39, 18);
            _Label20.TabIndex = 64;
            _Label20.Text = "Age:";
            // 
            // Label21
            // 
            _Label21.BackColor = System.Drawing.SystemColors.Control;
            _Label21.ForeColor = System.Drawing.SystemColors.ControlText;
            _Label21.Location = new System.Drawing.Point(390, 37);
            _Label21.Name = "_Label21";
            _Label21.Size = new System.Drawing.Size(38, 18);
            _Label21.TabIndex = 63;
            _Label21.Text = "days";
            // 
            // Label22
            // 
            _Label22.BackColor = System.Drawing.SystemColors.Control;
            _Label22.ForeColor = System.Drawing.SystemColors.ControlText;
            _Label22.Location = new System.Drawing.Point(288, 67);
            _Label22.Name = "_Label22";
            _Label22.Size = new System.Drawing.Size(50, 18);
            _Label22.TabIndex = 62;
            _Label22.Text = "Phase:";
            // 
            // txtLabel_30
            // 
            _txtLabel_30.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_30.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_30.Location = new System.Drawing.Point(485, 198);
            _txtLabel_30.Name = "_txtLabel_30";
            _txtLabel_30.ReadOnly = true;
            _txtLabel_30.Size = new System.Drawing.Size(57, 22);
            _txtLabel_30.TabIndex = 131;
            // 
            // txtLabel_29
            // 
            _txtLabel_29.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_29.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_29.Location = new System.Drawing.Point(425, 198);
            _txtLabel_29.Name = "_txtLabel_29";
            _txtLabel_29.ReadOnly = true;
            _txtLabel_29.Size = new System.Drawing.Size(57, 22);
            _txtLabel_29.TabIndex = 130;
            // 
            // txtLabel_28
            // 
            _txtLabel_28.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_28.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_28.Location = new System.Drawing.Point(365, 198);
            _txtLabel_28.Name = "_txtLabel_28";
            _txtLabel_28.ReadOnly = true;
            _txtLabel_28.Size = new System.Drawing.Size(57, 22);
            _txtLabel_28.TabIndex = 129;
            // 
            // txtLabel_27
            // 
            _txtLabel_27.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_27.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_27.Location = new System.Drawing.Point(305, 198);
            _txtLabel_27.Name = "_txtLabel_27";
            _txtLabel_27.ReadOnly = true;
            _txtLabel_27.Size = new System.Drawing.Size(57, 22);
            _txtLabel_27.TabIndex = 128;
            // 
            // txtLabel_26
            // 
            _txtLabel_26.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_26.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_26.Location = new System.Drawing.Point(245, 198);
            _txtLabel_26.Name = "_txtLabel_26";
            _txtLabel_26.ReadOnly = true;
            _txtLabel_26.Size = new System.Drawing.Size(57, 22);
            _txtLabel_26.TabIndex = 127;
            // 
            // txtLabel_25
            // 
            _txtLabel_25.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_25.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_25.Location = new System.Drawing.Point(185, 198);
            _txtLabel_25.Name = "_txtLabel_25";
            _txtLabel_25.ReadOnly = true;
            _txtLabel_25.Size = new System.Drawing.Size(57, 22);
            _txtLabel_25.TabIndex = 126;
            // 
            // txtLabel_24
            // 
            _txtLabel_24.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_24.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_24.Location = new System.Drawing.Point(125, 198);
            _txtLabel_24.Name = "_txtLabel_24";
            _txtLabel_24.ReadOnly = true;
            _txtLabel_24.Size = new System.Drawing.Size(57, 22);
            _txtLabel_24.TabIndex = 125;
            // 
            // txtLabel_23
            // 
            _txtLabel_23.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_23.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_23.Location = new System.Drawing.Point(65, 198);
            _txtLabel_23.Name = "_txtLabel_23";
            _txtLabel_23.ReadOnly = true;
            _txtLabel_23.Size = new System.Drawing.Size(57, 22);
            _txtLabel_23.TabIndex = 124;
            // 
            // txtLabel_22
            // 
            _txtLabel_22.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_22.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_22.Location = new System.Drawing.Point(5, 198);
            _txtLabel_22.Name = "_txtLabel_22";
            _txtLabel_22.ReadOnly = true;
            _txtLabel_22.Size = new System.Drawing.Size(57, 22);
            _txtLabel_22.TabIndex = 123;
            // 
            // txtLabel_21
            // 
            _txtLabel_21.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_21.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_21.Location = new System.Drawing.Point(605, 115);
            _txtLabel_21.Name = "_txtLabel_21";
            _txtLabel_21.ReadOnly = true;
            _txtLabel_21.Size = new System.Drawing.Size(57, 22);
            _txtLabel_21.TabIndex = 122;
            // 
            // txtLabel_20
            // 
            _txtLabel_20.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_20.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_20.Location = new System.Drawing.Point(545, 115);
            _txtLabel_20.Name = "_txtLabel_20";
            _txtLabel_20.ReadOnly = true;
            _txtLabel_20.Size = new System.Drawing.Size(57, 22);
            _txtLabel_20.TabIndex = 121;
            // 
            // txtLabel_19
            // 
            _txtLabel_19.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_19.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_19.Location = new System.Drawing.Point(485, 115);
            _txtLabel_19.Name = "_txtLabel_19";
            _txtLabel_19.ReadOnly = true;
            _txtLabel_19.Size = new System.Drawing.Size(57, 22);
            _txtLabel_19.TabIndex = 120;
            // 
            // txtLabel_18
            // 
            _txtLabel_18.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_18.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_18.Location = new System.Drawing.Point(425, 115);
            _txtLabel_18.Name = "_txtLabel_18";
            _txtLabel_18.ReadOnly = true;
            _txtLabel_18.Size = new System.Drawing.Size(57, 22);
            _txtLabel_18.TabIndex = 119;
            // 
            // txtLabel_17
            // 
            _txtLabel_17.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_17.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_17.Location = new System.Drawing.Point(365, 115);
            _txtLabel_17.Name = "_txtLabel_17";
            _txtLabel_17.ReadOnly = true;
            _txtLabel_17.Size = new System.Drawing.Size(57, 22);
            _txtLabel_17.TabIndex = 118;
            // 
            // txtLabel_16
            // 
            _txtLabel_16.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_16.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_16.Location = new System.Drawing.Point(305, 115);
            _txtLabel_16.Name = "_txtLabel_16";
            _txtLabel_16.ReadOnly = true;
            _txtLabel_16.Size = new System.Drawing.Size(57, 22);
            _txtLabel_16.TabIndex = 117;
            // 
            // txtLabel_15
            // 
            _txtLabel_15.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_15.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_15.Location = new System.Drawing.Point(245, 115);
            _txtLabel_15.Name = "_txtLabel_15";
            _txtLabel_15.ReadOnly = true;
            _txtLabel_15.Size = new System.Drawing.Size(57, 22);
            _txtLabel_15.TabIndex = 116;
            // 
            // txtLabel_14
            // 
            _txtLabel_14.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_14.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_14.Location = new System.Drawing.Point(185, 115);
            _txtLabel_14.Name = "_txtLabel_14";
            _txtLabel_14.ReadOnly = true;
            _txtLabel_14.Size = new System.Drawing.Size(57, 22);
            _txtLabel_14.TabIndex = 115;
            // 
            // txtLabel_13
            // 
            _txtLabel_13.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_13.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_13.Location = new System.Drawing.Point(125, 115);
            _txtLabel_13.Name = "_txtLabel_13";
            _txtLabel_13.ReadOnly = true;
            _txtLabel_13.Size = new System.Drawing.Size(57, 22);
            _txtLabel_13.TabIndex = 114;
            // 
            // txtLabel_12
            // 
            _txtLabel_12.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_12.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_12.Location = new System.Drawing.Point(65, 115);
            _txtLabel_12.Name = "_txtLabel_12";
            _txtLabel_12.ReadOnly = true;
            _txtLabel_12.Size = new System.Drawing.Size(57, 22);
            _txtLabel_12.TabIndex = 113;
            // 
            // txtLabel_11
            // 
            _txtLabel_11.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_11.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_11.Location = new System.Drawing.Point(5, 115);
            _txtLabel_11.Name = "_txtLabel_11";
            _txtLabel_11.ReadOnly = true;
            _txtLabel_11.Size = new System.Drawing.Size(57, 22);
            _txtLabel_11.TabIndex = 112;
            // 
            // txtLabel_10
            // 
            _txtLabel_10.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_10.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_10.Location = new System.Drawing.Point(605, 37);
            _txtLabel_10.Name = "_txtLabel_10";
            _txtLabel_10.ReadOnly = true;
            _txtLabel_10.Size = new System.Drawing.Size(57, 22);
            _txtLabel_10.TabIndex = 111;
            // 
            // txtLabel_9
            // 
            _txtLabel_9.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_9.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_9.Location = new System.Drawing.Point(545, 37);
            _txtLabel_9.Name = "_txtLabel_9";
            _txtLabel_9.ReadOnly = true;
            _txtLabel_9.Size = new System.Drawing.Size(57, 22);
            _txtLabel_9.TabIndex = 110;
            // 
            // txtLabel_8
            // 
            _txtLabel_8.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_8.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_8.Location = new System.Drawing.Point(485, 37);
            _txtLabel_8.Name = "_txtLabel_8";
            _txtLabel_8.ReadOnly = true;
            _txtLabel_8.Size = new System.Drawing.Size(57, 22);
            _txtLabel_8.TabIndex = 109;
            // 
            // txtLabel_7
            // 
            _txtLabel_7.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_7.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_7.Location = new System.Drawing.Point(425, 37);
            _txtLabel_7.Name = "_txtLabel_7";
            _txtLabel_7.ReadOnly = true;
            _txtLabel_7.Size = new System.Drawing.Size(57, 22);
            _txtLabel_7.TabIndex = 108;
            // 
            // txtLabel_6
            // 
            _txtLabel_6.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_6.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_6.Location = new System.Drawing.Point(365, 37);
            _txtLabel_6.Name = "_txtLabel_6";
            _txtLabel_6.ReadOnly = true;
            _txtLabel_6.Size = new System.Drawing.Size(57, 22);
            _txtLabel_6.TabIndex = 107;
            // 
            // txtLabel_5
            // 
            _txtLabel_5.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_5.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_5.Location = new System.Drawing.Point(305, 37);
            _txtLabel_5.Name = "_txtLabel_5";
            _txtLabel_5.ReadOnly = true;
            _txtLabel_5.Size = new System.Drawing.Size(57, 22);
            _txtLabel_5.TabIndex = 106;
            // 
            // txtLabel_4
            // 
            _txtLabel_4.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_4.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_4.Location = new System.Drawing.Point(245, 37);
            _txtLabel_4.Name = "_txtLabel_4";
            _txtLabel_4.ReadOnly = true;
            _txtLabel_4.Size = new System.Drawing.Size(57, 22);
            _txtLabel_4.TabIndex = 105;
            // 
            // txtLabel_3
            // 
            _txtLabel_3.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_3.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_3.Location = new System.Drawing.Point(185, 37);
            _txtLabel_3.Name = "_txtLabel_3";
            _txtLabel_3.ReadOnly = true;
            _txtLabel_3.Size = new System.Drawing.Size(57, 22);
            _txtLabel_3.TabIndex = 104;
            // 
            // txtLabel_2
            // 
            _txtLabel_2.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_2.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_2.Location = new System.Drawing.Point(125, 37);
            _txtLabel_2.Name = "_txtLabel_2";
            _txtLabel_2.ReadOnly = true;
            _txtLabel_2.Size = new System.Drawing.Size(57, 22);
            _txtLabel_2.TabIndex = 103;
            // 
            // txtLabel_1
            // 
            _txtLabel_1.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_1.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_1.Location = new System.Drawing.Point(65, 37);
            _txtLabel_1.Name = "_txtLabel_1";
            _txtLabel_1.ReadOnly = true;
            _txtLabel_1.Size = new System.Drawing.Size(57, 22);
            _txtLabel_1.TabIndex = 102;
            // 
            // txtLabel_0
            // 
            _txtLabel_0.BackColor = System.Drawing.SystemColors.Window;
            _txtLabel_0.ForeColor = System.Drawing.SystemColors.WindowText;
            _txtLabel_0.Location = new System.Drawing.Point(5, 37);
            _txtLabel_0.Name = "_txtLabel_0";
            _txtLabel_0.ReadOnly = true;
            _txtLabel_0.Size = new System.Drawing.Size(57, 22);
            _txtLabel_0.TabIndex = 101;
            // 
            // ImgPhase_0
            // 
            _ImgPhase_0.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_0.BorderStyle = BorderStyle.Fixed3D;
            _ImgPhase_0.Location = new System.Drawing.Point(5, 56);
            _ImgPhase_0.Name = "_ImgPhase_0";
            _ImgPhase_0.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_0.SizeMode = PictureBoxSizeMode.StretchImage;
            _ImgPhase_0.TabIndex = 133;
            _ImgPhase_0.TabStop = false;
            // 
            // ImgPhase_30
            // 
            _ImgPhase_30.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_30.BorderStyle = BorderStyle.Fixed3D;
            _ImgPhase_30.Location = new System.Drawing.Point(485, 217);
            _ImgPhase_30.Name = "_ImgPhase_30";
            _ImgPhase_30.Size = new System.Drawing.Size(58, 57);
            _ImgPhase_30.SizeMode = PictureBoxSizeMode.StretchImage;
            _ImgPhase_30.TabIndex = 134;
            _ImgPhase_30.TabStop = false;
            // 
            // ImgPhase_29
            // 
            _ImgPhase_29.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_29.BorderStyle = BorderStyle.Fixed3D;
            _ImgPhase_29.Location = new System.Drawing.Point(425, 217);
            _ImgPhase_29.Name = "_ImgPhase_29";
            _ImgPhase_29.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_29.SizeMode = PictureBoxSizeMode.StretchImage;
            _ImgPhase_29.TabIndex = 135;
            _ImgPhase_29.TabStop = false;
            // 
            // ImgPhase_28
            // 
            _ImgPhase_28.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_28.BorderStyle = BorderStyle.Fixed3D;
            _ImgPhase_28.Location = new System.Drawing.Point(365, 217);
            _ImgPhase_28.Name = "_ImgPhase_28";
            _ImgPhase_28.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_28.SizeMode = PictureBoxSizeMode.StretchImage;
            _ImgPhase_28.TabIndex = 136;
            _ImgPhase_28.TabStop = false;
            // 
            // ImgPhase_27
            // 
            _ImgPhase_27.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_27.BorderStyle = BorderStyle.Fixed3D;
            _ImgPhase_27.Location = new System.Drawing.Point(305, 217);
            _ImgPhase_27.Name = "_ImgPhase_27";
            _ImgPhase_27.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_27.SizeMode = PictureBoxSizeMode.StretchImage;
            _ImgPhase_27.TabIndex = 137;
            _ImgPhase_27.TabStop = false;
            // 
            // ImgPhase_26
            // 
            _ImgPhase_26.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_26.BorderStyle = BorderStyle.Fixed3D;
            _ImgPhase_26.Location = new System.Drawing.Point(245, 217);
            _ImgPhase_26.Name = "_ImgPhase_26";
            _ImgPhase_26.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_26.SizeMode = PictureBoxSizeMode.StretchImage;
            _ImgPhase_26.TabIndex = 138;
            _ImgPhase_26.TabStop = false;
            // 
            // ImgPhase_25
            // 
            _ImgPhase_25.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_25.BorderStyle = BorderStyle.Fixed3D;
            _ImgPhase_25.Location = new System.Drawing.Point(185, 217);
            _ImgPhase_25.Name = "_ImgPhase_25";
            _ImgPhase_25.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_25.SizeMode = PictureBoxSizeMode.StretchImage;
            _ImgPhase_25.TabIndex = 139;
            _ImgPhase_25.TabStop = false;
            // 
            // ImgPhase_24
            // 
            _ImgPhase_24.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_24.BorderStyle = BorderStyle.Fixed3D;
            _ImgPhase_24.Location = new System.Drawing.Point(125, 217);
            _ImgPhase_24.Name = "_ImgPhase_24";
            _ImgPhase_24.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_24.SizeMode = PictureBoxSizeMode.StretchImage;
            _ImgPhase_24.TabIndex = 140;
            _ImgPhase_24.TabStop = false;
            // 
            // ImgPhase_23
            // 
            _ImgPhase_23.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_23.BorderStyle = BorderStyle.Fixed3D;
            _ImgPhase_23.Location = new System.Drawing.Point(65, 217);
            _ImgPhase_23.Name = "_ImgPhase_23";
            _ImgPhase_23.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_23.SizeMode = PictureBoxSizeMode.StretchImage;
            _ImgPhase_23.TabIndex = 141;
            _ImgPhase_23.TabStop = false;
            // 
            // ImgPhase_22
            // 
            _ImgPhase_22.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_22.BorderStyle = BorderStyle.Fixed3D;
            _ImgPhase_22.Location = new System.Drawing.Point(5, 217);
            _ImgPhase_22.Name = "_ImgPhase_22";
            _ImgPhase_22.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_22.SizeMode = PictureBoxSizeMode.StretchImage;
            _ImgPhase_22.TabIndex = 142;
            _ImgPhase_22.TabStop = false;
            // 
            // ImgPhase_21
            // 
            _ImgPhase_21.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_21.BorderStyle = BorderStyle.Fixed3D;
            _ImgPhase_21.Location = new System.Drawing.Point(605, 134);
            _ImgPhase_21.Name = "_ImgPhase_21";
            _ImgPhase_21.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_21.SizeMode = PictureBoxSizeMode.StretchImage;
            _ImgPhase_21.TabIndex = 143;
            _ImgPhase_21.TabStop = false;
            // 
            // ImgPhase_20
            // 
            _ImgPhase_20.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_20.BorderStyle = BorderStyle.Fixed3D;
            _ImgPhase_20.Location = new System.Drawing.Point(545, 134);
            _ImgPhase_20.Name = "_ImgPhase_20";
            _ImgPhase_20.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_20.SizeMode = PictureBoxSizeMode.StretchImage;
            _ImgPhase_20.TabIndex = 144;
            _ImgPhase_20.TabStop = false;
            // 
            // ImgPhase_19
            // 
            _ImgPhase_19.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_19.BorderStyle = BorderStyle.Fixed3D;
            _ImgPhase_19.Location = new System.Drawing.Point(485, 134);
            _ImgPhase_19.Name = "_ImgPhase_19";
            _ImgPhase_19.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_19.SizeMode = PictureBoxSizeMode.StretchImage;
            _ImgPhase_19.TabIndex = 145;
            _ImgPhase_19.TabStop = false;
            // 
            // ImgPhase_18
            // 
            _ImgPhase_18.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_18.BorderStyle = BorderStyle.Fixed3D;
            _ImgPhase_18.Location = new System.Drawing.Point(425, 134);
            _ImgPhase_18.Name = "_ImgPhase_18";
            _ImgPhase_18.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_18.SizeMode = PictureBoxSizeMode.StretchImage;
            _ImgPhase_18.TabIndex = 146;
            _ImgPhase_18.TabStop = false;
            // 
            // ImgPhase_17
            // 
            _ImgPhase_17.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_17.BorderStyle = BorderStyle.Fixed3D;
            _ImgPhase_17.Location = new System.Drawing.Point(365, 134);
            _ImgPhase_17.Name = "_ImgPhase_17";
            _ImgPhase_17.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_17.SizeMode = PictureBoxSizeMode.StretchImage;
            _ImgPhase_17.TabIndex = 147;
            _ImgPhase_17.TabStop = false;
            // 
            // ImgPhase_16
            // 
            _ImgPhase_16.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_16.BorderStyle = BorderStyle.Fixed3D;
            _ImgPhase_16.Location = new System.Drawing.Point(305, 134);
            _ImgPhase_16.Name = "_ImgPhase_16";
            _ImgPhase_16.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_16.SizeMode = PictureBoxSizeMode.StretchImage;
            _ImgPhase_16.TabIndex = 148;
            _ImgPhase_16.TabStop = false;
            // 
            // ImgPhase_15
            // 
            _ImgPhase_15.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_15.BorderStyle = BorderStyle.Fixed3D;
            _ImgPhase_15.Location = new System.Drawing.Point(245, 134);
            _ImgPhase_15.Name = "_ImgPhase_15";
            _ImgPhase_15.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_15.SizeMode = PictureBoxSizeMode.StretchImage;
            _ImgPhase_15.TabIndex = 149;
            _ImgPhase_15.TabStop = false;
            // 
            // ImgPhase_14
            // 
            _ImgPhase_14.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_14.BorderStyle = BorderStyle.Fixed3D;
            _ImgPhase_14.Location = new System.Drawing.Point(185, 134);
            _ImgPhase_14.Name = "_ImgPhase_14";
            _ImgPhase_14.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_14.SizeMode = PictureBoxSizeMode.StretchImage;
            _ImgPhase_14.TabIndex = 150;
            _ImgPhase_14.TabStop = false;
            // 
            // ImgPhase_13
            // 
            _ImgPhase_13.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_13.BorderStyle = BorderStyle.Fixed3D;
            _ImgPhase_13.Location = new System.Drawing.Point(125, 134);
            _ImgPhase_13.Name = "_ImgPhase_13";
            _ImgPhase_13.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_13.SizeMode = PictureBoxSizeMode.StretchImage;
            _ImgPhase_13.TabIndex = 151;
            _ImgPhase_13.TabStop = false;
            // 
            // ImgPhase_12
            // 
            _ImgPhase_12.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_12.BorderStyle = BorderStyle.Fixed3D;
            _ImgPhase_12.Location = new System.Drawing.Point(65, 134);
            _ImgPhase_12.Name = "_ImgPhase_12";
            _ImgPhase_12.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_12.SizeMode = PictureBoxSizeMode.StretchImage;
            _ImgPhase_12.TabIndex = 152;
            _ImgPhase_12.TabStop = false;
            // 
            // ImgPhase_11
            // 
            _ImgPhase_11.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_11.BorderStyle = BorderStyle.Fixed3D;
            _ImgPhase_11.Location = new System.Drawing.Point(5, 134);
            _ImgPhase_11.Name = "_ImgPhase_11";
            _ImgPhase_11.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_11.SizeMode = PictureBoxSizeMode.StretchImage;
            _ImgPhase_11.TabIndex = 153;
            _ImgPhase_11.TabStop = false;
            // 
            // ImgPhase_10
            // 
            _ImgPhase_10.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_10.BorderStyle = BorderStyle.Fixed3D;
            _ImgPhase_10.Location = new System.Drawing.Point(605, 56);
            _ImgPhase_10.Name = "_ImgPhase_10";
            _ImgPhase_10.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_10.SizeMode = PictureBoxSizeMode.StretchImage;
            _ImgPhase_10.TabIndex = 154;
            _ImgPhase_10.TabStop = false;
            // 
            // ImgPhase_9
            // 
            _ImgPhase_9.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_9.BorderStyle = BorderStyle.Fixed3D;
            _ImgPhase_9.Location = new System.Drawing.Point(545, 56);
            _ImgPhase_9.Name = "_ImgPhase_9";
            _ImgPhase_9.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_9.SizeMode = PictureBoxSizeMode.StretchImage;
            _ImgPhase_9.TabIndex = 155;
            _ImgPhase_9.TabStop = false;
            // 
            // ImgPhase_8
            // 
            _ImgPhase_8.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_8.BorderStyle = BorderStyle.Fixed3D;
            _ImgPhase_8.Location = new System.Drawing.Point(485, 56);
            _ImgPhase_8.Name = "_ImgPhase_8";
            _ImgPhase_8.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_8.SizeMode = PictureBoxSizeMode.StretchImage;
            _ImgPhase_8.TabIndex = 156;
            _ImgPhase_8.TabStop = false;
            // 
            // ImgPhase_7
            // 
            _ImgPhase_7.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_7.BorderStyle = BorderStyle.Fixed3D;
            _ImgPhase_7.Location = new System.Drawing.Point(425, 56);
            _ImgPhase_7.Name = "_ImgPhase_7";
            _ImgPhase_7.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_7.SizeMode = PictureBoxSizeMode.StretchImage;
            _ImgPhase_7.TabIndex = 157;
            _ImgPhase_7.TabStop = false;
            // 
            // ImgPhase_6
            // 
            _ImgPhase_6.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_6.BorderStyle = BorderStyle.Fixed3D;
            _ImgPhase_6.Location = new System.Drawing.Point(365, 56);
            _ImgPhase_6.Name = "_ImgPhase_6";
            _ImgPhase_6.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_6.SizeMode = PictureBoxSizeMode.StretchImage;
            _ImgPhase_6.TabIndex = 158;
            _ImgPhase_6.TabStop = false;
            // 
            // ImgPhase_5
            // 
            _ImgPhase_5.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_5.BorderStyle = BorderStyle.Fixed3D;
            _ImgPhase_5.Location = new System.Drawing.Point(305, 56);
            _ImgPhase_5.Name = "_ImgPhase_5";
            _ImgPhase_5.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_5.SizeMode = PictureBoxSizeMode.StretchImage;
            _ImgPhase_5.TabIndex = 159;
            _ImgPhase_5.TabStop = false;
            // 
            // ImgPhase_4
            // 
            _ImgPhase_4.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_4.BorderStyle = BorderStyle.Fixed3D;
            _ImgPhase_4.Location = new System.Drawing.Point(245, 56);
            _ImgPhase_4.Name = "_ImgPhase_4";
            _ImgPhase_4.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_4.SizeMode = PictureBoxSizeMode.StretchImage;
            _ImgPhase_4.TabIndex = 160;
            _ImgPhase_4.TabStop = false;
            // 
            // ImgPhase_3
            // 
            _ImgPhase_3.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_3.BorderStyle = BorderStyle.Fixed3D;
            _ImgPhase_3.Location = new System.Drawing.Point(185, 56);
            _ImgPhase_3.Name = "_ImgPhase_3";
            _ImgPhase_3.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_3.SizeMode = PictureBoxSizeMode.StretchImage;
            _ImgPhase_3.TabIndex = 161;
            _ImgPhase_3.TabStop = false;
            // 
            // ImgPhase_2
            // 
            _ImgPhase_2.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_2.BorderStyle = BorderStyle.Fixed3D;
            _ImgPhase_2.Location = new System.Drawing.Point(125, 56);
            _ImgPhase_2.Name = "_ImgPhase_2";
            _ImgPhase_2.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_2.SizeMode = PictureBoxSizeMode.StretchImage;
            _ImgPhase_2.TabIndex = 162;
            _ImgPhase_2.TabStop = false;
            // 
            // ImgPhase_1
            // 
            _ImgPhase_1.BackColor = System.Drawing.SystemColors.Control;
            _ImgPhase_1.BorderStyle = BorderStyle.Fixed3D;
            _ImgPhase_1.Location = new System.Drawing.Point(65, 56);
            _ImgPhase_1.Name = "_ImgPhase_1";
            _ImgPhase_1.Size = new System.Drawing.Size(58, 58);
            _ImgPhase_1.SizeMode = PictureBoxSizeMode.StretchImage;
            _ImgPhase_1.TabIndex = 163;
            _ImgPhase_1.TabStop = false;
            // 
            // tpMoonDistance
            // 
            tpMoonDistance.BorderStyle = BorderStyle.FixedSingle;
            tpMoonDistance.Controls.Add(gbMoonDistance);
            tpMoonDistance.Controls.Add(gbMoonFullAndNew);
            tpMoonDistance.Location = new System.Drawing.Point(4, 25);
            tpMoonDistance.Name = "tpMoonDistance";
            tpMoonDistance.Size = new System.Drawing.Size(781, 469);
            tpMoonDistance.TabIndex = 5;
            tpMoonDistance.Text = "Moon Info";
            tpMoonDistance.UseVisualStyleBackColor = true;
            // 
            // gbMoonDistance
            // 
            gbMoonDistance.Controls.Add(pbMoonDistance);
            gbMoonDistance.Controls.Add(LblMoonDistanceForMonth);
            gbMoonDistance.Controls.Add(label4);
            gbMoonDistance.Controls.Add(txtMoonDistanceNow);
            gbMoonDistance.Controls.Add(label3);
            gbMoonDistance.Location = new System.Drawing.Point(8, 9);
            gbMoonDistance.Name = "gbMoonDistance";
            gbMoonDistance.Size = new System.Drawing.Size(555, 401);
            gbMoonDistance.TabIndex = 7;
            gbMoonDistance.TabStop = false;
            gbMoonDistance.Text = "Lunar Distance";
            // 
            // pbMoonDistance
            // 
            pbMoonDistance.BackColor = System.Drawing.Color.Black;
            pbMoonDistance.BorderStyle = BorderStyle.FixedSingle;
            pbMoonDistance.Location = new System.Drawing.Point(5, 114);
            pbMoonDistance.Name = "pbMoonDistance";
            pbMoonDistance.Size = new System.Drawing.Size(539, 272);
            pbMoonDistance.TabIndex = 0;
            pbMoonDistance.TabStop = false;
            // 
            // LblMoonDistanceForMonth
            // 
            LblMoonDistanceForMonth.AutoSize = true;
            LblMoonDistanceForMonth.Location = new System.Drawing.Point(5, 94);
            LblMoonDistanceForMonth.Name = "LblMoonDistanceForMonth";
            LblMoonDistanceForMonth.Size = new System.Drawing.Size(442, 16);
            LblMoonDistanceForMonth.TabIndex = 3;
            LblMoonDistanceForMonth.Text = "Moon distance (km) for each day at UTC midday for the month XXX NNNN";
            // 
            // label4
            // 
            label4.AutoSize = true;
            label4.Location = new System.Drawing.Point(280, 29);
            label4.Name = "label4";
            label4.Size = new System.Drawing.Size(262, 48);
            label4.TabIndex = 4;
            label4.Text = "The min and max possible moon distances\r\nare approx 356,300 km (perigee) and \r\n406,7" + "00 km (apogee).";
            // 
            // txtMoonDistanceNow
            // 
            txtMoonDistanceNow.Location = new System.Drawing.Point(6, 50);
            txtMoonDistanceNow.Name = "txtMoonDistanceNow";
            txtMoonDistanceNow.ReadOnly = true;
            txtMoonDistanceNow.Size = new System.Drawing.Size(255, 22);
            txtMoonDistanceNow.TabIndex = 2;
            // 
            // label3
            // 
            label3.AutoSize = true;
            label3.Location = new System.Drawing.Point(6, 29);
            label3.Name = "label3";
            label3.Size = new System.Drawing.Size(255, 16);
            label3.TabIndex = 1;
            label3.Text = "Moon distance for specified date and time";
            // 
            // gbMoonFullAndNew
            // 
            gbMoonFullAndNew.Controls.Add(dgMoonNewFullDates);
            gbMoonFullAndNew.Location = new System.Drawing.Point(569, 9);
            gbMoonFullAndNew.Name = "gbMoonFullAndNew";
            gbMoonFullAndNew.Size = new System.Drawing.Size(200, 401);
            gbMoonFullAndNew.TabIndex = 8;
            gbMoonFullAndNew.TabStop = false;
            gbMoonFullAndNew.Text = "New && full moons for YYYY";
            // 
            // dgMoonNewFullDates
            // 
            dgMoonNewFullDates.AllowUserToAddRows = false;
            dgMoonNewFullDates.AllowUserToDeleteRows = false;
            dgMoonNewFullDates.AllowUserToOrderColumns = true;
            dgMoonNewFullDates.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            dgMoonNewFullDates.Columns.AddRange(new DataGridViewColumn[] { FullMoonDate, NewMoonDate });
            dgMoonNewFullDates.Location = new System.Drawing.Point(5, 21);
            dgMoonNewFullDates.MultiSelect = false;
            dgMoonNewFullDates.Name = "dgMoonNewFullDates";
            dgMoonNewFullDates.ReadOnly = true;
            dgMoonNewFullDates.ScrollBars = ScrollBars.Vertical;
            dgMoonNewFullDates.SelectionMode = DataGridViewSelectionMode.FullRowSelect;
            dgMoonNewFullDates.Size = new System.Drawing.Size(189, 365);
            dgMoonNewFullDates.TabIndex = 5;
            // 
            // FullMoonDate
            // 
            FullMoonDate.HeaderText = "Full";
            FullMoonDate.Name = "FullMoonDate";
            FullMoonDate.ReadOnly = true;
            // 
            // NewMoonDate
            // 
            NewMoonDate.HeaderText = "New";
            NewMoonDate.Name = "NewMoonDate";
            NewMoonDate.ReadOnly = true;
            // 
            // tpEcliptic
            // 
            _tpEcliptic.BackColor = System.Drawing.SystemColors.Control;
            _tpEcliptic.BorderStyle = BorderStyle.FixedSingle;
            _tpEcliptic.Controls.Add(_grdEcliptic);
            _tpEcliptic.Controls.Add(_GroupBox4);
            _tpEcliptic.Controls.Add(_pbEcliptic);
            _tpEcliptic.Location = new System.Drawing.Point(4, 24);
            _tpEcliptic.Name = "_tpEcliptic";
            _tpEcliptic.Padding = new System.Windows.Forms.Padding(3);
            _tpEcliptic.Size = new System.Drawing.Size(781, 470);
            _tpEcliptic.TabIndex = 1;
            _tpEcliptic.Text = "Planets Heliocentric";
            // 
            // grdEcliptic
            // 
            _grdEcliptic.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            _grdEcliptic.Location = new System.Drawing.Point(558, 8);
            _grdEcliptic.Name = "_grdEcliptic";
            var withBlock2 = _grdEcliptic.RowsDefaultCellStyle;
            withBlock2.Font = new System.Drawing.Font(FONT_NAME, 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
            _grdEcliptic.RowTemplate.DefaultCellStyle.Font = new System.Drawing.Font(FONT_NAME, 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
            _grdEcliptic.Size = new System.Drawing.Size(217, 268);
            _grdEcliptic.TabIndex = 0;
            // 
            // GroupBox4
            // 
            _GroupBox4.Controls.Add(label1);
            _GroupBox4.Controls.Add(nudHelioEclipticAnimationDays);
            _GroupBox4.Controls.Add(rbEclipticAllPlanets);
            _GroupBox4.Controls.Add(_cbEclipticOuterPlanetsAndEarth);
            _GroupBox4.Controls.Add(_TbEclipticAnimationSpeed);
            _GroupBox4.Controls.Add(_btnEclipticAnimate);
            _GroupBox4.Controls.Add(_rbEclipticOuterPlanets);
            _GroupBox4.Controls.Add(_rbEclipticInnerPlanets);
            _GroupBox4.Location = new System.Drawing.Point(557, 282);
            _GroupBox4.Name = "_GroupBox4";
            _GroupBox4.Size = new System.Drawing.Size(217, 143);
            _GroupBox4.TabIndex = 1;
            _GroupBox4.TabStop = false;
            _GroupBox4.Text = "Ecliptic Parameters";
            // 
            // label1
            // 
            label1.AutoSize = true;
            label1.Location = new System.Drawing.Point(9, 87);
            label1.Name = "label1";
            label1.Size = new System.Drawing.Size(84, 16);
            label1.TabIndex = 8;
            label1.Text = "Step in days:";
            // 
            // nudHelioEclipticAnimationDays
            // 
            nudHelioEclipticAnimationDays.Location = new System.Drawing.Point(99, 85);
            nudHelioEclipticAnimationDays.Maximum = new decimal(new int[] { 300, 0, 0, 0 });
            nudHelioEclipticAnimationDays.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            nudHelioEclipticAnimationDays.Name = "nudHelioEclipticAnimationDays";
            nudHelioEclipticAnimationDays.Size = new System.Drawing.Size(40, 22);
            nudHelioEclipticAnimationDays.TabIndex = 7;
            nudHelioEclipticAnimationDays.Value = new decimal(new int[] { 2, 0, 0, 0 });
            // 
            // rbEclipticAllPlanets
            // 
            rbEclipticAllPlanets.AutoSize = true;
            rbEclipticAllPlanets.Location = new System.Drawing.Point(9, 62);
            rbEclipticAllPlanets.Name = "rbEclipticAllPlanets";
            rbEclipticAllPlanets.Size = new System.Drawing.Size(88, 20);
            rbEclipticAllPlanets.TabIndex = 6;
            rbEclipticAllPlanets.TabStop = true;
            rbEclipticAllPlanets.Text = "All Planets";
            rbEclipticAllPlanets.UseVisualStyleBackColor = true;
            // 
            // cbEclipticOuterPlanetsAndEarth
            // 
            _cbEclipticOuterPlanetsAndEarth.AutoSize = true;
            _cbEclipticOuterPlanetsAndEarth.Checked = true;
            _cbEclipticOuterPlanetsAndEarth.CheckState = CheckState.Checked;
            _cbEclipticOuterPlanetsAndEarth.Location = new System.Drawing.Point(120, 43);
            _cbEclipticOuterPlanetsAndEarth.Name = "_cbEclipticOuterPlanetsAndEarth";
            _cbEclipticOuterPlanetsAndEarth.Size = new System.Drawing.Size(67, 20);
            _cbEclipticOuterPlanetsAndEarth.TabIndex = 2;
            _cbEclipticOuterPlanetsAndEarth.Text = "+ Earth";
            _cbEclipticOuterPlanetsAndEarth.UseVisualStyleBackColor = true;
            _cbEclipticOuterPlanetsAndEarth.CheckedChanged += new EventHandler(cbEclipticOuterPlanetsAndEarth_CheckedChanged);
            _cbEclipticOuterPlanetsAndEarth.Click += new EventHandler(cbEclipticOuterPlanetsAndEarth_Click);
            // 
            // TbEclipticAnimationSpeed
            // 
            _TbEclipticAnimationSpeed.Location = new System.Drawing.Point(127, 109);
            _TbEclipticAnimationSpeed.Maximum = 20;
            _TbEclipticAnimationSpeed.Minimum = 1;
            _TbEclipticAnimationSpeed.Name = "_TbEclipticAnimationSpeed";
            _TbEclipticAnimationSpeed.Size = new System.Drawing.Size(83, 45);
            _TbEclipticAnimationSpeed.TabIndex = 5;
            _TbEclipticAnimationSpeed.Value = 3;
            // 
            // btnEclipticAnimate
            // 
            _btnEclipticAnimate.Location = new System.Drawing.Point(9, 110);
            _btnEclipticAnimate.Name = "_btnEclipticAnimate";
            _btnEclipticAnimate.Size = new System.Drawing.Size(116, 23);
            _btnEclipticAnimate.TabIndex = 4;
            _btnEclipticAnimate.Tag = "Start";
            _btnEclipticAnimate.Text = "Start Animation";
            _btnEclipticAnimate.UseVisualStyleBackColor = true;
            // 
            // rbEclipticOuterPlanets
            // 
            _rbEclipticOuterPlanets.AutoSize = true;
            _rbEclipticOuterPlanets.Location = new System.Drawing.Point(9, 41);
            _rbEclipticOuterPlanets.Name = "_rbEclipticOuterPlanets";
            _rbEclipticOuterPlanets.Size = new System.Drawing.Size(105, 20);
            _rbEclipticOuterPlanets.TabIndex = 1;
            _rbEclipticOuterPlanets.TabStop = true;
            _rbEclipticOuterPlanets.Text = "Outer Planets";
            _rbEclipticOuterPlanets.UseVisualStyleBackColor = true;
            // 
            // rbEclipticInnerPlanets
            // 
            _rbEclipticInnerPlanets.AutoSize = true;
            _rbEclipticInnerPlanets.Checked = true;
            _rbEclipticInnerPlanets.Location = new System.Drawing.Point(9, 20);
            _rbEclipticInnerPlanets.Name = "_rbEclipticInnerPlanets";
            _rbEclipticInnerPlanets.Size = new System.Drawing.Size(102, 20);
            _rbEclipticInnerPlanets.TabIndex = 0;
            _rbEclipticInnerPlanets.TabStop = true;
            _rbEclipticInnerPlanets.Text = "Inner Planets";
            _rbEclipticInnerPlanets.UseVisualStyleBackColor = true;
            // 
            // pbEcliptic
            // 
            _pbEcliptic.BackColor = System.Drawing.Color.Black;
            _pbEcliptic.BorderStyle = BorderStyle.FixedSingle;
            _pbEcliptic.Location = new System.Drawing.Point(7, 8);
            _pbEcliptic.Name = "_pbEcliptic";
            _pbEcliptic.Size = new System.Drawing.Size(545, 417);
            _pbEcliptic.TabIndex = 0;
            _pbEcliptic.TabStop = false;
            // 
            // tpCelestial
            // 
            _tpCelestial.BackColor = System.Drawing.SystemColors.Control;
            _tpCelestial.BorderStyle = BorderStyle.FixedSingle;
            _tpCelestial.Controls.Add(label2);
            _tpCelestial.Controls.Add(nudCelestialEclipticAnimationDays);
            _tpCelestial.Controls.Add(_tbCelestialEclipticAnimSpeed);
            _tpCelestial.Controls.Add(_lblCelestialEclipticCurrDate);
            _tpCelestial.Controls.Add(_btnCelestialWindow);
            _tpCelestial.Controls.Add(_btnCelestialEclipticAnimate);
            _tpCelestial.Controls.Add(_pbCelestial);
            _tpCelestial.Location = new System.Drawing.Point(4, 24);
            _tpCelestial.Name = "_tpCelestial";
            _tpCelestial.Padding = new System.Windows.Forms.Padding(3);
            _tpCelestial.Size = new System.Drawing.Size(781, 470);
            _tpCelestial.TabIndex = 2;
            _tpCelestial.Text = "Celestial Ecliptic";
            // 
            // label2
            // 
            label2.AutoSize = true;
            label2.Location = new System.Drawing.Point(39, 240);
            label2.Name = "label2";
            label2.Size = new System.Drawing.Size(84, 16);
            label2.TabIndex = 10;
            label2.Text = "Step in days:";
            // 
            // nudCelestialEclipticAnimationDays
            // 
            nudCelestialEclipticAnimationDays.Location = new System.Drawing.Point(146, 238);
            nudCelestialEclipticAnimationDays.Maximum = new decimal(new int[] { 300, 0, 0, 0 });
            nudCelestialEclipticAnimationDays.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            nudCelestialEclipticAnimationDays.Name = "nudCelestialEclipticAnimationDays";
            nudCelestialEclipticAnimationDays.Size = new System.Drawing.Size(40, 22);
            nudCelestialEclipticAnimationDays.TabIndex = 9;
            nudCelestialEclipticAnimationDays.Value = new decimal(new int[] { 2, 0, 0, 0 });
            // 
            // tbCelestialEclipticAnimSpeed
            // 
            _tbCelestialEclipticAnimSpeed.Location = new System.Drawing.Point(141, 202);
            _tbCelestialEclipticAnimSpeed.Maximum = 20;
            _tbCelestialEclipticAnimSpeed.Minimum = 1;
            _tbCelestialEclipticAnimSpeed.Name = "_tbCelestialEclipticAnimSpeed";
            _tbCelestialEclipticAnimSpeed.Size = new System.Drawing.Size(104, 45);
            _tbCelestialEclipticAnimSpeed.TabIndex = 8;
            _tbCelestialEclipticAnimSpeed.Value = 3;
            // 
            // lblCelestialEclipticCurrDate
            // 
            _lblCelestialEclipticCurrDate.AutoSize = true;
            _lblCelestialEclipticCurrDate.Location = new System.Drawing.Point(350, 170);
            _lblCelestialEclipticCurrDate.Name = "_lblCelestialEclipticCurrDate";
            _lblCelestialEclipticCurrDate.Size = new System.Drawing.Size(0, 16);
            _lblCelestialEclipticCurrDate.TabIndex = 7;
            // 
            // btnCelestialWindow
            // 
            _btnCelestialWindow.Location = new System.Drawing.Point(609, 202);
            _btnCelestialWindow.Name = "_btnCelestialWindow";
            _btnCelestialWindow.Size = new System.Drawing.Size(166, 28);
            _btnCelestialWindow.TabIndex = 0;
            _btnCelestialWindow.Text = "Show in larger window";
            _btnCelestialWindow.UseVisualStyleBackColor = true;
            // 
            // btnCelestialEclipticAnimate
            // 
            _btnCelestialEclipticAnimate.Location = new System.Drawing.Point(7, 202);
            _btnCelestialEclipticAnimate.Name = "_btnCelestialEclipticAnimate";
            _btnCelestialEclipticAnimate.Size = new System.Drawing.Size(116, 28);
            _btnCelestialEclipticAnimate.TabIndex = 5;
            _btnCelestialEclipticAnimate.Tag = "Start";
            _btnCelestialEclipticAnimate.Text = "Start Animation";
            _btnCelestialEclipticAnimate.UseVisualStyleBackColor = true;
            // 
            // pbCelestial
            // 
            _pbCelestial.BackColor = System.Drawing.Color.Black;
            _pbCelestial.Image = (System.Drawing.Image)resources.GetObject("_pbCelestial.Image");
            _pbCelestial.Location = new System.Drawing.Point(6, 6);
            _pbCelestial.Name = "_pbCelestial";
            _pbCelestial.Size = new System.Drawing.Size(768, 179);
            _pbCelestial.SizeMode = PictureBoxSizeMode.StretchImage;
            _pbCelestial.TabIndex = 1;
            _pbCelestial.TabStop = false;
            // 
            // tpJupitersMoons
            // 
            _tpJupitersMoons.BackColor = System.Drawing.SystemColors.Control;
            _tpJupitersMoons.Controls.Add(_TextBox1);
            _tpJupitersMoons.Controls.Add(_gbJUpiterView);
            _tpJupitersMoons.Controls.Add(_GridJupiterEvents);
            _tpJupitersMoons.Controls.Add(_btnJupiterAdd1Hr);
            _tpJupitersMoons.Controls.Add(_btnJupiterAdd1Min);
            _tpJupitersMoons.Controls.Add(_btnJupiterMinus1Min);
            _tpJupitersMoons.Controls.Add(_btnJupiterMinus1Hr);
            _tpJupitersMoons.Controls.Add(_Label29);
            _tpJupitersMoons.Controls.Add(_picJupitersMoons);
            _tpJupitersMoons.Controls.Add(_Label28);
            _tpJupitersMoons.Controls.Add(_txtJupiterDateLocal);
            _tpJupitersMoons.Controls.Add(_txtJupiterDateUTC);
            _tpJupitersMoons.Font = new System.Drawing.Font(FONT_NAME, 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
            _tpJupitersMoons.Location = new System.Drawing.Point(4, 24);
            _tpJupitersMoons.Name = "_tpJupitersMoons";
            _tpJupitersMoons.Size = new System.Drawing.Size(781, 470);
            _tpJupitersMoons.TabIndex = 4;
            _tpJupitersMoons.Text = "Jupiters Moons";
            // 
            // TextBox1
            // 
            _TextBox1.Font = new System.Drawing.Font(FONT_NAME, 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
            _TextBox1.Location = new System.Drawing.Point(485, 253);
            _TextBox1.Multiline = true;
            _TextBox1.Name = "_TextBox1";
            _TextBox1.ReadOnly = true;
            _TextBox1.Size = new System.Drawing.Size(289, 77);
            _TextBox1.TabIndex = 2;
            _TextBox1.Text = resources.GetString("_TextBox1.Text");
            // 
            // gbJUpiterView
            // 
            _gbJUpiterView.Controls.Add(_rgJupiterMirrorView);
            _gbJUpiterView.Controls.Add(_rgJupiterInvertedView);
            _gbJUpiterView.Controls.Add(_rgJupiterTerrestrialView);
            _gbJUpiterView.Location = new System.Drawing.Point(485, 203);
            _gbJUpiterView.Name = "_gbJUpiterView";
            _gbJUpiterView.Size = new System.Drawing.Size(290, 43);
            _gbJUpiterView.TabIndex = 0;
            _gbJUpiterView.TabStop = false;
            _gbJUpiterView.Text = "View";
            // 
            // rgJupiterMirrorView
            // 
            _rgJupiterMirrorView.AutoSize = true;
            _rgJupiterMirrorView.Checked = true;
            _rgJupiterMirrorView.Location = new System.Drawing.Point(208, 17);
            _rgJupiterMirrorView.Name = "_rgJupiterMirrorView";
            _rgJupiterMirrorView.Size = new System.Drawing.Size(59, 20);
            _rgJupiterMirrorView.TabIndex = 2;
            _rgJupiterMirrorView.TabStop = true;
            _rgJupiterMirrorView.Text = "Mirror";
            _rgJupiterMirrorView.UseVisualStyleBackColor = true;
            // 
            // rgJupiterInvertedView
            // 
            _rgJupiterInvertedView.AutoSize = true;
            _rgJupiterInvertedView.Location = new System.Drawing.Point(116, 17);
            _rgJupiterInvertedView.Name = "_rgJupiterInvertedView";
            _rgJupiterInvertedView.Size = new System.Drawing.Size(73, 20);
            _rgJupiterInvertedView.TabIndex = 1;
            _rgJupiterInvertedView.TabStop = true;
            _rgJupiterInvertedView.Text = "Inverted";
            _rgJupiterInvertedView.UseVisualStyleBackColor = true;
            // 
            // rgJupiterTerrestrialView
            // 
            _rgJupiterTerrestrialView.AutoSize = true;
            _rgJupiterTerrestrialView.Location = new System.Drawing.Point(12, 17);
            _rgJupiterTerrestrialView.Name = "_rgJupiterTerrestrialView";
            _rgJupiterTerrestrialView.Size = new System.Drawing.Size(86, 20);
            _rgJupiterTerrestrialView.TabIndex = 0;
            _rgJupiterTerrestrialView.TabStop = true;
            _rgJupiterTerrestrialView.Text = "Terrestrial";
            _rgJupiterTerrestrialView.UseVisualStyleBackColor = true;
            // 
            // GridJupiterEvents
            // 
            _GridJupiterEvents.AllowUserToAddRows = false;
            _GridJupiterEvents.AllowUserToDeleteRows = false;
            _GridJupiterEvents.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            _GridJupiterEvents.Location = new System.Drawing.Point(11, 205);
            _GridJupiterEvents.Name = "_GridJupiterEvents";
            _GridJupiterEvents.ReadOnly = true;
            _GridJupiterEvents.Size = new System.Drawing.Size(468, 226);
            _GridJupiterEvents.TabIndex = 1;
            // 
            // btnJupiterAdd1Hr
            // 
            _btnJupiterAdd1Hr.Location = new System.Drawing.Point(236, 10);
            _btnJupiterAdd1Hr.Name = "_btnJupiterAdd1Hr";
            _btnJupiterAdd1Hr.Size = new System.Drawing.Size(65, 23);
            _btnJupiterAdd1Hr.TabIndex = 55;
            _btnJupiterAdd1Hr.Text = "+1 Hr";
            _btnJupiterAdd1Hr.UseVisualStyleBackColor = true;
            // 
            // btnJupiterAdd1Min
            // 
            _btnJupiterAdd1Min.Location = new System.Drawing.Point(162, 10);
            _btnJupiterAdd1Min.Name = "_btnJupiterAdd1Min";
            _btnJupiterAdd1Min.Size = new System.Drawing.Size(65, 23);
            _btnJupiterAdd1Min.TabIndex = 54;
            _btnJupiterAdd1Min.Text = "+10 Min";
            _btnJupiterAdd1Min.UseVisualStyleBackColor = true;
            // 
            // btnJupiterMinus1Min
            // 
            _btnJupiterMinus1Min.Location = new System.Drawing.Point(88, 10);
            _btnJupiterMinus1Min.Name = "_btnJupiterMinus1Min";
            _btnJupiterMinus1Min.Size = new System.Drawing.Size(65, 23);
            _btnJupiterMinus1Min.TabIndex = 53;
            _btnJupiterMinus1Min.Text = "-10 Min";
            _btnJupiterMinus1Min.UseVisualStyleBackColor = true;
            // 
            // btnJupiterMinus1Hr
            // 
            _btnJupiterMinus1Hr.Location = new System.Drawing.Point(14, 10);
            _btnJupiterMinus1Hr.Name = "_btnJupiterMinus1Hr";
            _btnJupiterMinus1Hr.Size = new System.Drawing.Size(65, 23);
            _btnJupiterMinus1Hr.TabIndex = 52;
            _btnJupiterMinus1Hr.Text = "-1 Hr";
            _btnJupiterMinus1Hr.UseVisualStyleBackColor = true;
            // 
            // Label29
            // 
            _Label29.AutoSize = true;
            _Label29.Location = new System.Drawing.Point(314, 14);
            _Label29.Name = "_Label29";
            _Label29.Size = new System.Drawing.Size(43, 16);
            _Label29.TabIndex = 51;
            _Label29.Text = "Local:";
            // 
            // picJupitersMoons
            // 
            _picJupitersMoons.BackColor = System.Drawing.Color.Black;
            _picJupitersMoons.BorderStyle = BorderStyle.FixedSingle;
            _picJupitersMoons.Location = new System.Drawing.Point(11, 41);
            _picJupitersMoons.Name = "_picJupitersMoons";
            _picJupitersMoons.Size = new System.Drawing.Size(767, 158);
            _picJupitersMoons.TabIndex = 49;
            _picJupitersMoons.TabStop = false;
            // 
            // Label28
            // 
            _Label28.AutoSize = true;
            _Label28.Location = new System.Drawing.Point(510, 14);
            _Label28.Name = "_Label28";
            _Label28.Size = new System.Drawing.Size(38, 16);
            _Label28.TabIndex = 48;
            _Label28.Text = "UTC:";
            // 
            // txtJupiterDateLocal
            // 
            _txtJupiterDateLocal.Location = new System.Drawing.Point(358, 11);
            _txtJupiterDateLocal.Name = "_txtJupiterDateLocal";
            _txtJupiterDateLocal.ReadOnly = true;
            _txtJupiterDateLocal.Size = new System.Drawing.Size(144, 22);
            _txtJupiterDateLocal.TabIndex = 50;
            // 
            // txtJupiterDateUTC
            // 
            _txtJupiterDateUTC.Location = new System.Drawing.Point(549, 11);
            _txtJupiterDateUTC.Name = "_txtJupiterDateUTC";
            _txtJupiterDateUTC.ReadOnly = true;
            _txtJupiterDateUTC.Size = new System.Drawing.Size(144, 22);
            _txtJupiterDateUTC.TabIndex = 47;
            // 
            // TmrAnimateHelioEcliptic
            // 
            _TmrAnimateHelioEcliptic.Interval = 1000;
            // 
            // TmrAnimateCelestialEcliptic
            // 
            _TmrAnimateCelestialEcliptic.Interval = 1000;
            // 
            // frmSolarSystemPlanets
            // 
            AutoScaleBaseSize = new System.Drawing.Size(6, 15);
            BackColor = System.Drawing.SystemColors.Control;
            ClientSize = new System.Drawing.Size(1007, 577);
            Controls.Add(_tcResults);
            Controls.Add(_gbTodaysMoon);
            Controls.Add(_btnTest);
            Controls.Add(_txtNoPlanetRise);
            Controls.Add(_Frame1);
            Controls.Add(_gbSunToday);
            Font = new System.Drawing.Font(FONT_NAME, 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
            ForeColor = System.Drawing.SystemColors.ControlText;
            FormBorderStyle = FormBorderStyle.FixedSingle;
            HelpButton = true;
            Icon = (System.Drawing.Icon)resources.GetObject("$this.Icon");
            MaximizeBox = false;
            Name = "frmSolarSystemPlanets";
            StartPosition = FormStartPosition.CenterScreen;
            Text = "Planetary & Lunar Data";
            FormClosed += new FormClosedEventHandler(frmSolarSystemPlanets_FormClosed);
            Load += new EventHandler(frmSolarSystemPlanets_Load);
            _gbSunToday.ResumeLayout(false);
            _gbSunToday.PerformLayout();
            _Frame1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)_grdPlanets2).EndInit();
            _gbTodaysMoon.ResumeLayout(false);
            _gbTodaysMoon.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)_pbMoonAltAz).EndInit();
            _tcResults.ResumeLayout(false);
            _tpEquatorial.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)_pbPlanetsAltAzGraph).EndInit();
            _tpMonthlyMoon.ResumeLayout(false);
            _tpMonthlyMoon.PerformLayout();
            _FrameMoon.ResumeLayout(false);
            _FrameMoon.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_0).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_30).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_29).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_28).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_27).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_26).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_25).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_24).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_23).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_22).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_21).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_20).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_19).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_18).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_17).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_16).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_15).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_14).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_13).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_12).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_11).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_10).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_9).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_8).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_7).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_6).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_5).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_4).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_3).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_2).EndInit();
            ((System.ComponentModel.ISupportInitialize)_ImgPhase_1).EndInit();
            tpMoonDistance.ResumeLayout(false);
            gbMoonDistance.ResumeLayout(false);
            gbMoonDistance.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)pbMoonDistance).EndInit();
            gbMoonFullAndNew.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)dgMoonNewFullDates).EndInit();
            _tpEcliptic.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)_grdEcliptic).EndInit();
            _GroupBox4.ResumeLayout(false);
            _GroupBox4.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)nudHelioEclipticAnimationDays).EndInit();
            ((System.ComponentModel.ISupportInitialize)_TbEclipticAnimationSpeed).EndInit();
            ((System.ComponentModel.ISupportInitialize)_pbEcliptic).EndInit();
            _tpCelestial.ResumeLayout(false);
            _tpCelestial.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)nudCelestialEclipticAnimationDays).EndInit();
            ((System.ComponentModel.ISupportInitialize)_tbCelestialEclipticAnimSpeed).EndInit();
            ((System.ComponentModel.ISupportInitialize)_pbCelestial).EndInit();
            _tpJupitersMoons.ResumeLayout(false);
            _tpJupitersMoons.PerformLayout();
            _gbJUpiterView.ResumeLayout(false);
            _gbJUpiterView.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)_GridJupiterEvents).EndInit();
            ((System.ComponentModel.ISupportInitialize)_picJupitersMoons).EndInit();
            ResumeLayout(false);
            PerformLayout();
        }
    }
}
