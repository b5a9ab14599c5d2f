/*
 * Declares the preferences form's helper objects, its constructor and Dispose, the fields that
 * hold its controls, and properties that reach the underscore-named fields under the same names
 * without the underscore. Construction runs in a fixed order. Field initializers create calc, dal
 * and dco. InitializeComponent builds the designer controls. The constructor body then builds the
 * Save button in code, hooks its Click and the form's FormClosed handlers, and adds the button to
 * the form. Every property is a bare get/set over one field, so both names always refer to the
 * same control. Dispose releases the component container before the base class disposes the
 * controls.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using EvroRio;
using ObneFen;

namespace astro
{
    // What the designer parts of frmPreferences create and the code pieces use: the constructor,
    // Dispose, the declarations of the objects that no piece declares
    // (frmPreferences.AltAzNgcFilterTabs.Designer.cs holds the other 73) with the underscore-less
    // names the code and the forms that open this one use, and the members the code pieces share.
    public partial class frmPreferences : Form
    {
        /// <summary>
        /// Created by a field initializer, which runs before the constructor body, so it already
        /// exists when InitializeComponent runs and when any handler wired there first fires; each
        /// frmPreferences instance gets its own object.
        /// </summary>
        private readonly Calculatiions calc = new Calculatiions();
        /// <summary>
        /// A per-instance data layer object; being readonly, the reference is fixed once the form
        /// is constructed, though the object's own state can still change through its members.
        /// </summary>
        private readonly DataAccessLayer dal = new DataAccessLayer();
        /// <summary>
        /// A drawing helper built with the form; like calc and dal it is private and readonly, so
        /// only this class's pieces reach it, and always through this single instance.
        /// </summary>
        private readonly DrawConstObject dco = new DrawConstObject();
        // True while startup() copies the settings onto the controls.
        private bool gStartup;
        /// <summary>
        /// A private int that starts at 0, the index of a TabControl's first page, and stays 0
        /// until some code assigns it; the constructor does not touch it.
        /// </summary>
        private int TabPreferences_PreviousTab;

        /// <summary>
        /// By the time this body starts, the three readonly helpers above already exist, while
        /// gStartup is false and every control field is null until InitializeComponent returns.
        /// </summary>
        public frmPreferences()
        {
            // This must come first, because it creates the designer controls and any component
            // container. btnSave is added only afterwards, so it lands after all of them in the
            // form's Controls collection.
            InitializeComponent();
            // The Save button sits below "Reset all preferences to default values".
            btnSave = new Button
            {
                Location = new Point(705, 93),
                Name = "btnSave",
                Size = new Size(177, 30),
                Text = "Save",
                UseVisualStyleBackColor = true,
            };
            // The handler is hooked in code because the button itself is built in code. Each
            // constructor run subscribes it exactly once, so a single click calls btnSave_Click a
            // single time.
            btnSave.Click += btnSave_Click;
            // Adding the button last puts it at the end of Controls. In Windows Forms that is the
            // back of the z-order, so a designer control overlapping the rectangle from x 705 to
            // 882 and y 93 to 123 (location plus the 177 by 30 size) would be drawn over it and
            // take its clicks.
            Controls.Add(btnSave);
            // FormClosed fires after the form has closed, whatever closed it, and the subscription
            // is on this form instance, so the handler runs once for each closing of this form.
            FormClosed += frmPreferences_FormClosed;
        }

        /// <summary>
        /// The disposing flag is true for a call through Dispose and false for a call from the
        /// finalizer. Only on the true path may other managed objects be released, because during
        /// finalization they may already be gone.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // components stays null unless InitializeComponent assigns it, so this check avoids a
            // NullReferenceException for a form that never created a container.
            if (disposing && components != null)
                components.Dispose();
            // Must still run on both paths. The base Form disposal disposes the child controls in
            // Controls, and btnSave is among them because the constructor added it there.
            base.Dispose(disposing);
        }

        /// <summary>
        /// This field is public and is set only by the constructor after InitializeComponent
        /// returns. Until then it is null, so nothing that runs inside InitializeComponent can use
        /// the button.
        /// </summary>
        public System.Windows.Forms.Button btnSave;
        /// <summary>
        /// Disposing an IContainer disposes each component registered in it, which is how the
        /// Dispose override above releases them all in one call.
        /// </summary>
        private System.ComponentModel.IContainer components;
        /// <summary>
        /// The form's top-level tab control. Code reaches it either through this field or through
        /// the tabPreferences property at the end of the class, and both always return the same
        /// object.
        /// </summary>
        public System.Windows.Forms.TabControl _tabPreferences;
        /// <summary>
        /// The Startup tab's controls begin here. Each of the six check boxes that follow has a
        /// property whose name drops the leading underscore, so either spelling reaches the same
        /// check box.
        /// </summary>
        public System.Windows.Forms.TabPage _tabStartup;
        /// <summary>
        /// Setting Checked from code raises CheckedChanged only when the value actually changes, so
        /// copying a stored true onto a box that is already checked fires no handler.
        /// </summary>
        public System.Windows.Forms.CheckBox _chkAltAzMaximisedAtStartup;
        public System.Windows.Forms.CheckBox _chkPlanisphereMaximisedAtStartup;
        public System.Windows.Forms.CheckBox _chkShowAzimuthAltitudeScreen;
        public System.Windows.Forms.CheckBox _chkConstViewMaximisedAtStartup;
        public System.Windows.Forms.CheckBox _chkMDIMaximisedAtStartup;
        public System.Windows.Forms.CheckBox _chkShowPlanisphereScreen;
        /// <summary>
        /// The MDI background controls begin here. _rgGradiant, _CmdMDIBackgroundColour and
        /// _rgSolid have underscore-free properties, while the group box, label1gradmdiend and the
        /// two gradient buttons do not and are used by their own names.
        /// </summary>
        public System.Windows.Forms.GroupBox _Frame11;
        public System.Windows.Forms.Label label1gradmdiend;
        public System.Windows.Forms.Button btnColourMDIGradientEnd;
        public System.Windows.Forms.Button btnColourMDIGradientStart;
        public System.Windows.Forms.RadioButton _rgGradiant;
        public System.Windows.Forms.Button _CmdMDIBackgroundColour;
        public System.Windows.Forms.RadioButton _rgSolid;
        /// <summary>
        /// The star-chart controls begin here. Several are declared without an underscore and have
        /// no property: tbZoomStepSize, labelSlewSpeed, label173, chkSyncToSystemStarCharts and
        /// chkShowStarNamesAndBayer.
        /// </summary>
        public System.Windows.Forms.TabPage _TabStarCharts;
        /// <summary>
        /// TrackBar.Value must stay between Minimum and Maximum. Setting it outside that range
        /// throws ArgumentOutOfRangeException, so any code copying a stored value onto this slider
        /// has to keep to the range.
        /// </summary>
        public System.Windows.Forms.TrackBar tbZoomStepSize;
        public System.Windows.Forms.Label labelSlewSpeed;
        public System.Windows.Forms.Label label173;
        public System.Windows.Forms.CheckBox chkSyncToSystemStarCharts;
        public System.Windows.Forms.CheckBox chkShowStarNamesAndBayer;
        public System.Windows.Forms.Label _lblChartsSlew5;
        /// <summary>
        /// NumericUpDown.Value is a decimal, and setting it outside Minimum..Maximum throws
        /// ArgumentOutOfRangeException. Code that loads a stored number into any of these boxes
        /// must therefore convert it to decimal and keep it in range, and code that reads one back
        /// as an int or double has to convert it.
        /// </summary>
        public System.Windows.Forms.NumericUpDown _nudCCDFOVUCAC4Y;
        public System.Windows.Forms.Label _lblChartsSlew6;
        public System.Windows.Forms.NumericUpDown _nudStarChartSlewDSOMinAlt;
        public System.Windows.Forms.Label _lblChartsSlew3;
        /// <summary>
        /// Not every underscore field has a property. _Label17, _Label53, _Label32, _Label30,
        /// _Label56 and _Label55 on this tab are reachable only by their underscore names.
        /// </summary>
        public System.Windows.Forms.Label _Label17;
        public System.Windows.Forms.Label _lblChartsSlew4;
        public System.Windows.Forms.NumericUpDown _nudStarChartSlewSolarSystemMinAlt;
        public System.Windows.Forms.Label _lblChartsSlew1;
        public System.Windows.Forms.CheckBox _chkShowCCDFOVinUCAC4;
        /// <summary>
        /// The X and Y boxes sit apart in the declarations but form a pair: nudCCDFOVUCAC4X and
        /// nudCCDFOVUCAC4Y expose them side by side among the properties.
        /// </summary>
        public System.Windows.Forms.NumericUpDown _nudCCDFOVUCAC4X;
        public System.Windows.Forms.Label _lblChartsSlew2;
        public System.Windows.Forms.NumericUpDown _nudStarChartSlewAlignMinAlt;
        public System.Windows.Forms.Label _Label53;
        public System.Windows.Forms.NumericUpDown _nudStarChartClockRefresh;
        public System.Windows.Forms.CheckBox _chkShowClocksOnStarCharts;
        public System.Windows.Forms.PictureBox _picStarChartDSOSizeCircle;
        public System.Windows.Forms.CheckBox _chkAutoIncreaseGridOnHighZoom;
        public System.Windows.Forms.Label _Label32;
        public System.Windows.Forms.Label _Label30;
        public System.Windows.Forms.Label _Label56;
        public System.Windows.Forms.NumericUpDown _nudStarChartMinuteIncrement;
        public System.Windows.Forms.NumericUpDown _nudStarChartsRefreshSecs;
        public System.Windows.Forms.Label _Label55;
        /// <summary>
        /// The Stars tab begins here. The double-star group box, cbDelayWDSloading, lblwdsAck,
        /// nudWDSmagLimit and label148 carry no underscore and have no properties.
        /// </summary>
        public System.Windows.Forms.TabPage _TabStars;
        public System.Windows.Forms.GroupBox gbBestDoubleStars;
        public System.Windows.Forms.CheckBox cbDelayWDSloading;
        public System.Windows.Forms.Label lblwdsAck;
        public System.Windows.Forms.NumericUpDown nudWDSmagLimit;
        public System.Windows.Forms.Label label148;
        public System.Windows.Forms.Label _Label13;
        public System.Windows.Forms.Label _Label12;
        /// <summary>
        /// The four double-star controls that follow come as brighter and dimmer pairs, each a size
        /// box with a picture box. All four are exposed without the underscore.
        /// </summary>
        public System.Windows.Forms.NumericUpDown _nudSizeDblStarBrighterMag3;
        public System.Windows.Forms.PictureBox _picDblStarBrighterMag3;
        public System.Windows.Forms.NumericUpDown _nudSizeDblStarDimmerMag3;
        public System.Windows.Forms.PictureBox _picDblStarDimmerMag3;
        /// <summary>
        /// In this group, _nudG2StarSize and _picG2Star have properties, but _Label27 and
        /// _btnG2VFilter do not. txtChartG2StarMagLimit holds plain text, so any numeric use of it
        /// needs parsing.
        /// </summary>
        public System.Windows.Forms.GroupBox gbG2VStars;
        public System.Windows.Forms.Label _Label27;
        public System.Windows.Forms.NumericUpDown _nudG2StarSize;
        public System.Windows.Forms.TextBox txtChartG2StarMagLimit;
        public System.Windows.Forms.PictureBox _picG2Star;
        public System.Windows.Forms.Button _btnG2VFilter;
        /// <summary>
        /// The second star group mixes naming styles. picVarStarDimmerMag8 and
        /// nudSizeVarStarDimmerMag8 have no underscore and need no property, while the Mag5 picture
        /// boxes and size boxes below are underscore fields with properties.
        /// </summary>
        public System.Windows.Forms.GroupBox groupBox1;
        public System.Windows.Forms.CheckBox cbDelayGCVSloading;
        public System.Windows.Forms.Label label156;
        public System.Windows.Forms.PictureBox picVarStarDimmerMag8;
        public System.Windows.Forms.NumericUpDown nudSizeVarStarDimmerMag8;
        public System.Windows.Forms.Label label34;
        public System.Windows.Forms.NumericUpDown nudGCVSmaglimit;
        public System.Windows.Forms.Label labelGCVS;
        public System.Windows.Forms.Label _Label9;
        public System.Windows.Forms.Label _Label8;
        public System.Windows.Forms.PictureBox _picVarStarDimmerMag5;
        public System.Windows.Forms.PictureBox _picVarStarBrighterMag5;
        public System.Windows.Forms.NumericUpDown _nudSizeVarStarBrighterMag5;
        public System.Windows.Forms.NumericUpDown _nudSizeVarStarDimmerMag5;
        /// <summary>
        /// C# names are case-sensitive, so _label1 here, Label1 on the filter-wheel page and
        /// label1gradmdiend are three separate fields. Likewise _Label12 and label12, _Label13 and
        /// label13, and _Label17 and label17 name different labels.
        /// </summary>
        public System.Windows.Forms.Label _label1;
        public System.Windows.Forms.PictureBox _picSpectralColour;
        public System.Windows.Forms.CheckBox _chkUseSpectralColour;
        public System.Windows.Forms.PictureBox _picStars;
        public System.Windows.Forms.Label _Label41;
        /// <summary>
        /// The deep-sky tab begins here. Of its controls, only _frame13, _Button1 and the _Label
        /// fields lack properties; every picture box and NumericUpDown in the group is exposed.
        /// </summary>
        public System.Windows.Forms.TabPage _TabDeepSky;
        public System.Windows.Forms.GroupBox _frame13;
        public System.Windows.Forms.Button _Button1;
        public System.Windows.Forms.PictureBox _picBigTest;
        public System.Windows.Forms.PictureBox _picDSOQuasar;
        public System.Windows.Forms.PictureBox _picDSOMeteorShowerRadiant;
        public System.Windows.Forms.PictureBox _picDSONGCOther;
        public System.Windows.Forms.PictureBox _picDSOComet;
        /// <summary>
        /// There are nine size boxes in this group: NGC, comet, meteor radiant, nebulae, planetary
        /// nebula, quasar, open cluster, globular cluster and galaxy. _nudShowQuasarToMag is the
        /// only other NumericUpDown here.
        /// </summary>
        public System.Windows.Forms.NumericUpDown _nudNGCSize;
        public System.Windows.Forms.NumericUpDown _nudCometSize;
        public System.Windows.Forms.NumericUpDown _nudMeteorRadiantSize;
        public System.Windows.Forms.Label _Label48;
        public System.Windows.Forms.Label _Label47;
        public System.Windows.Forms.Label _Label46;
        public System.Windows.Forms.NumericUpDown _nudNebulaeSize;
        public System.Windows.Forms.NumericUpDown _nudPlanetaryNebSize;
        /// <summary>
        /// This field keeps a capital N, and so does its property NudQuasarSize. A search for
        /// nudQuasarSize in lower case will not find it.
        /// </summary>
        public System.Windows.Forms.NumericUpDown _NudQuasarSize;
        public System.Windows.Forms.NumericUpDown _nudOpenClusterSize;
        public System.Windows.Forms.NumericUpDown _nudGlobClusterSize;
        public System.Windows.Forms.NumericUpDown _nudGalaxySize;
        public System.Windows.Forms.Label _Label42;
        public System.Windows.Forms.Label _Label33;
        public System.Windows.Forms.Label _Label34;
        public System.Windows.Forms.NumericUpDown _nudShowQuasarToMag;
        /// <summary>
        /// These five picture boxes start with a capital P, and so do their PicDSO properties,
        /// unlike the lower-case picDSOQuasar, picDSOComet and the others declared above them.
        /// </summary>
        public System.Windows.Forms.PictureBox _PicDSONebulae;
        public System.Windows.Forms.PictureBox _PicDSOPlanetaryNeb;
        public System.Windows.Forms.PictureBox _PicDSOOpenCluster;
        public System.Windows.Forms.PictureBox _PicDSOGlobCluster;
        public System.Windows.Forms.PictureBox _PicDSOGalaxy;
        public System.Windows.Forms.Label _Label39;
        public System.Windows.Forms.Label _Label38;
        public System.Windows.Forms.Label _Label37;
        public System.Windows.Forms.Label _Label36;
        public System.Windows.Forms.Label _Label35;
        /// <summary>
        /// The solar-system tab follows the same capital-letter pattern: _NudPlanetSize and
        /// _PicDSOPlanet are exposed as NudPlanetSize and PicDSOPlanet, while _Label45 has no
        /// property.
        /// </summary>
        public System.Windows.Forms.TabPage _TabSolarSystem;
        public System.Windows.Forms.Label _Label45;
        public System.Windows.Forms.NumericUpDown _NudPlanetSize;
        public System.Windows.Forms.PictureBox _PicDSOPlanet;
        public System.Windows.Forms.CheckBox _chkShowSunPlanetsBelowHorizon;
        /// <summary>
        /// This tab holds a second, nested tab control. Neither _TabControlColoursFonts nor its
        /// pages have properties, so code selecting one of those pages must use the underscore
        /// names.
        /// </summary>
        public System.Windows.Forms.TabPage _TabColoursFonts;
        public System.Windows.Forms.TabControl _TabControlColoursFonts;
        /// <summary>
        /// On this page the four user-horizon controls (fill colour button, fill check box,
        /// thickness box and line colour button) carry no underscore. The rest carry one, but only
        /// some are exposed: _cmdFontConstNames and _CmdFontObjectNames are not, while their text
        /// boxes are.
        /// </summary>
        public System.Windows.Forms.TabPage _TabColoursFontsLinesAndNames;
        public System.Windows.Forms.Button cmdUserHorizonLineFillColour;
        public System.Windows.Forms.Label label61;
        public System.Windows.Forms.CheckBox chkUserHorizonLineFill;
        /// <summary>
        /// nudUserHorizonLineThickness is a NumericUpDown like the others, so its decimal Value has
        /// to be converted before it is used as a pen width.
        /// </summary>
        public System.Windows.Forms.NumericUpDown nudUserHorizonLineThickness;
        public System.Windows.Forms.Button cmdUserHorzonLineColour;
        public System.Windows.Forms.Label label60;
        public System.Windows.Forms.Label _Label19;
        public System.Windows.Forms.Label _Label52;
        public System.Windows.Forms.Button _cmdCelestialEquatorLineColour;
        public System.Windows.Forms.Label _Label4;
        public System.Windows.Forms.Button _cmdColourConstBorder;
        public System.Windows.Forms.Button _CmdBackgroundColourConstNames;
        public System.Windows.Forms.Button _cmdFontConstNames;
        public System.Windows.Forms.TextBox _txtFontConstNames;
        public System.Windows.Forms.TextBox _txtFontObjectNames;
        public System.Windows.Forms.Label _Label5;
        public System.Windows.Forms.Button _CmdBackgroundColourObjectNames;
        public System.Windows.Forms.Button _cmdEclipticLineColour;
        public System.Windows.Forms.Label _Label43;
        public System.Windows.Forms.Label _Label18;
        public System.Windows.Forms.Button _CmdBackgroundColourConstShapes;
        public System.Windows.Forms.Button _CmdFontObjectNames;
        /// <summary>
        /// On the grid page, the three colour buttons and three font text boxes (AltAz, Axis and
        /// RADec) are exposed. The three _CmdFontGridLine buttons and the _Label57, _Label3 and
        /// _Label40 labels are not.
        /// </summary>
        public System.Windows.Forms.TabPage _TabColoursFontsChartGrids;
        public System.Windows.Forms.Button _CmdFontGridLineAltAzLabels;
        public System.Windows.Forms.TextBox _txtFontGridLineAltAzLabels;
        public System.Windows.Forms.Button _cmdGridLinesAltAzColour;
        public System.Windows.Forms.Button _CmdFontGridLineAxisLabels;
        public System.Windows.Forms.Label _Label57;
        public System.Windows.Forms.Label _Label3;
        public System.Windows.Forms.Button _cmdGridLinesAxisColour;
        public System.Windows.Forms.Button _CmdFontGridLineRADecLabels;
        public System.Windows.Forms.TextBox _txtFontGridLineAxisLabels;
        public System.Windows.Forms.TextBox _txtFontGridLineRADecLabels;
        public System.Windows.Forms.Button _cmdGridLinesRADecColour;
        public System.Windows.Forms.Label _Label40;
        /// <summary>
        /// Only two check boxes are declared for this page, and both are exposed near the end of
        /// the property list as chkNGCBestDisplayCaldwell and chkNGCBestDisplayMessier.
        /// </summary>
        public System.Windows.Forms.TabPage _TabColursFontsMilkyWay;
        public System.Windows.Forms.CheckBox _chkNGCBestDisplayCaldwell;
        public System.Windows.Forms.CheckBox _chkNGCBestDisplayMessier;
        public System.Windows.Forms.Label _Label51;
        /// <summary>
        /// On the UCAC4 tab, the validate and browse buttons and the three labels have no
        /// properties. The description, group box, data path, degrees box and use check box do.
        /// </summary>
        public System.Windows.Forms.TabPage _TabUCAC4Stars;
        public System.Windows.Forms.Button _btnUCAC4Validate;
        public System.Windows.Forms.TextBox _txtUCAC4Description;
        public System.Windows.Forms.GroupBox _gbUCAC4;
        public System.Windows.Forms.Label _Label16;
        public System.Windows.Forms.Button _btnUCAC4DataPathBrowse;
        public System.Windows.Forms.TextBox _txtUCAC4DataPath;
        public System.Windows.Forms.Label _Label15;
        public System.Windows.Forms.Label _Label14;
        public System.Windows.Forms.NumericUpDown _nudUCAC4FOVDegrees;
        public System.Windows.Forms.CheckBox _chkUseUCAC4Stars;
        /// <summary>
        /// The HyperLeda page uses underscore-free names throughout, so none of its six check
        /// boxes, its label or its description box needs a property.
        /// </summary>
        public System.Windows.Forms.TabPage TabHperLedaPGC;
        public System.Windows.Forms.Label labelPGC12;
        public System.Windows.Forms.CheckBox chkHyperLedaExcludeOther;
        public System.Windows.Forms.CheckBox chkHyperLedaShowOtherDSO;
        public System.Windows.Forms.CheckBox chkHyperLedaShowQuasars;
        public System.Windows.Forms.CheckBox chkHyperLedaShowStars;
        public System.Windows.Forms.CheckBox chkHyperLedaShowGalaxyVariations;
        public System.Windows.Forms.CheckBox chkHyperLedaShowGalaxies;
        public System.Windows.Forms.TextBox txtHperLedaPGCDescription;
        /// <summary>
        /// The ASCOM controls begin here, around a nested tabControlASCOM. Four TabPage fields
        /// follow, named for the scope, the filter wheel, the focuser and the camera.
        /// </summary>
        public System.Windows.Forms.TabPage _TabMountAscom;
        public System.Windows.Forms.TabControl tabControlASCOM;
        public System.Windows.Forms.TabPage tabASCOMScope;
        public System.Windows.Forms.Panel PanelASCOMMount;
        /// <summary>
        /// All controls in this group except the group box and its two labels are exposed: the size
        /// and thickness boxes, the colour button, the three radio buttons and the preview picture
        /// box.
        /// </summary>
        public System.Windows.Forms.GroupBox _GroupBox3;
        public System.Windows.Forms.NumericUpDown _nudScopePosSize;
        public System.Windows.Forms.Label _Label29;
        public System.Windows.Forms.Label _Label28;
        public System.Windows.Forms.NumericUpDown _nudScopeLineThickness;
        public System.Windows.Forms.Button _btnScopePosColour;
        public System.Windows.Forms.RadioButton _rbScopeBullsEye2;
        public System.Windows.Forms.RadioButton _rbScopeBullsEye1;
        public System.Windows.Forms.RadioButton _rbScopeCross;
        public System.Windows.Forms.PictureBox _pbScopePosDisplay;
        /// <summary>
        /// Among the mount warning and refresh controls, chkASCOMZeroAltStop, lblASCOMSlew4,
        /// _Label23 and _btnASCOMMountConnection have no properties; every other underscore field
        /// here does.
        /// </summary>
        public System.Windows.Forms.CheckBox _chkASCOMAltWarning;
        public System.Windows.Forms.Label _lblASCOMSlew2;
        public System.Windows.Forms.Label _lblASCOMSlew3;
        public System.Windows.Forms.NumericUpDown _nudMountSlewAltitudeWarning;
        public System.Windows.Forms.Label lblASCOMSlew4;
        public System.Windows.Forms.Label _Label23;
        public System.Windows.Forms.NumericUpDown _nudMountPositionRefreshSecs;
        public System.Windows.Forms.CheckBox chkASCOMZeroAltStop;
        public System.Windows.Forms.Button _btnASCOMMountConnection;
        public System.Windows.Forms.CheckBox _chkASCOMSystemDtmComparisonWarning;
        public System.Windows.Forms.CheckBox _chkASCOMDisplayScopePosOnCharts;
        public System.Windows.Forms.Label _lblASCOMSlew1;
        public System.Windows.Forms.CheckBox _chkASCOMChartDtmComparisonWarning;
        /// <summary>
        /// The filter-wheel page has eight slots, numbered 1 to 8. Each slot has a name text box, a
        /// colour text box and a colour select button, declared from 8 down to 1. These are
        /// separate fields rather than an array, so code that works by slot number has to pick the
        /// fields ending in that number.
        /// </summary>
        public System.Windows.Forms.TabPage tabASCOMFilterWheel;
        public System.Windows.Forms.Panel PanelASCOMFilerWheel;
        public System.Windows.Forms.CheckBox chkFilterWheelUseAutoColours;
        public System.Windows.Forms.Button BtnASCOMFilterWheel;
        public System.Windows.Forms.TextBox txtFilterColour8;
        public System.Windows.Forms.TextBox txtFilterColour7;
        public System.Windows.Forms.TextBox txtFilterColour6;
        public System.Windows.Forms.TextBox txtFilterColour5;
        public System.Windows.Forms.TextBox txtFilterColour4;
        public System.Windows.Forms.TextBox txtFilterColour3;
        public System.Windows.Forms.TextBox txtFilterColour2;
        public System.Windows.Forms.TextBox txtFilterColour1;
        public System.Windows.Forms.Button btnSelectFilterColour8;
        public System.Windows.Forms.Button btnSelectFilterColour7;
        public System.Windows.Forms.Button btnSelectFilterColour6;
        public System.Windows.Forms.Button btnSelectFilterColour5;
        public System.Windows.Forms.Button btnSelectFilterColour4;
        public System.Windows.Forms.Button btnSelectFilterColour3;
        public System.Windows.Forms.Button btnSelectFilterColour2;
        public System.Windows.Forms.Button btnSelectFilterColour1;
        public System.Windows.Forms.TextBox txtFilterName8;
        public System.Windows.Forms.TextBox txtFilterName7;
        public System.Windows.Forms.TextBox txtFilterName6;
        public System.Windows.Forms.TextBox txtFilterName5;
        public System.Windows.Forms.TextBox txtFilterName4;
        public System.Windows.Forms.TextBox txtFilterName3;
        public System.Windows.Forms.TextBox txtFilterName2;
        public System.Windows.Forms.TextBox txtFilterName1;
        public System.Windows.Forms.Label Label1;
        /// <summary>
        /// The focuser page holds three step-count boxes, tiny, small and large, plus a warning
        /// amount box and chkIssueMoveOK. All are plain-named NumericUpDown or CheckBox fields with
        /// no properties.
        /// </summary>
        public System.Windows.Forms.TabPage tabASCOMFocuser;
        public System.Windows.Forms.Panel PanelASCOMFocuser;
        public System.Windows.Forms.Button BtnASCOMFocuser;
        public System.Windows.Forms.NumericUpDown nudMoveToWarningAmount;
        public System.Windows.Forms.CheckBox chkIssueMoveOK;
        public System.Windows.Forms.NumericUpDown nudTinyMoveSteps;
        public System.Windows.Forms.Label label17;
        public System.Windows.Forms.Label label15;
        public System.Windows.Forms.NumericUpDown nudSmallMoveSteps;
        public System.Windows.Forms.Label label9;
        public System.Windows.Forms.NumericUpDown nudLargeMoveSteps;
        public System.Windows.Forms.Label label10;
        /// <summary>
        /// The camera page holds two groups: two debayer combo boxes with a matrix picture box, and
        /// the auto-save controls, whose template combo box is named cmASCOMCameraFileNameTemplate.
        /// </summary>
        public System.Windows.Forms.TabPage tabASCOMCamera;
        public System.Windows.Forms.GroupBox gbASCOMCameraDebayer;
        public System.Windows.Forms.PictureBox pbDebayerMatrix;
        public System.Windows.Forms.ComboBox cbASCOMCameraAlgorithm;
        public System.Windows.Forms.ComboBox cbASCOMCameraMatrix;
        public System.Windows.Forms.Label label66;
        public System.Windows.Forms.Label label65;
        public System.Windows.Forms.GroupBox gbASCOMCameraAutoSave;
        public System.Windows.Forms.ComboBox cmASCOMCameraFileNameTemplate;
        public System.Windows.Forms.Label label64;
        public System.Windows.Forms.Button btnBrowseASCOMCameraSaveFolder;
        public System.Windows.Forms.TextBox txtASCOMCameraFileSaveLocation;
        public System.Windows.Forms.Label label63;
        public System.Windows.Forms.Label _Label24;
        /// <summary>
        /// This check box is exposed as chkEnableMountASCOM, one of the last ASCOM properties in
        /// the list.
        /// </summary>
        public System.Windows.Forms.CheckBox _chkEnableMountASCOM;
        /// <summary>
        /// Six of the check boxes on this page pair by name with a NumericUpDown: MaxNbrStars,
        /// Binning, Dec, RA, FOV and RadiusOfSearch. The other three, DoUpdate, DoAnnotatedJpeg and
        /// DoLog, have no matching box.
        /// </summary>
        public System.Windows.Forms.TabPage tabFITSViewerPlateSolver;
        public System.Windows.Forms.Label label62;
        public System.Windows.Forms.GroupBox gbFITSPlateSolver;
        public System.Windows.Forms.Label label35;
        public System.Windows.Forms.Label label33;
        public System.Windows.Forms.Label label32;
        public System.Windows.Forms.Label label31;
        public System.Windows.Forms.Label label30;
        public System.Windows.Forms.Label label29;
        public System.Windows.Forms.CheckBox cbFITSPSastapParamDoUpdate;
        public System.Windows.Forms.NumericUpDown nudFITSPSastapParamMaxNbrStars;
        public System.Windows.Forms.NumericUpDown nudFITSPSastapParamBinning;
        public System.Windows.Forms.NumericUpDown nudFITSPSastapParamDec;
        public System.Windows.Forms.NumericUpDown nudFITSPSastapParamRA;
        public System.Windows.Forms.NumericUpDown nudFITSPSastapParamFOV;
        public System.Windows.Forms.NumericUpDown nudFITSPSastapParamRadiusOfSearch;
        public System.Windows.Forms.CheckBox cbFITSPSastapParamDoAnnotatedJpeg;
        public System.Windows.Forms.CheckBox cbFITSPSastapParamDoLog;
        public System.Windows.Forms.CheckBox cbFITSPSastapParamDoMaxNbrStars;
        public System.Windows.Forms.CheckBox cbFITSPSastapParamDoBinning;
        public System.Windows.Forms.CheckBox cbFITSPSastapParamDoDec;
        public System.Windows.Forms.CheckBox cbFITSPSastapParamDoRA;
        public System.Windows.Forms.CheckBox cbFITSPSastapParamDoFOV;
        public System.Windows.Forms.CheckBox cbFITSPSastapParamDoRadiusOfSearch;
        public System.Windows.Forms.Button btnBrowseASTAPLocation;
        /// <summary>
        /// The path text box pairs with btnBrowseASTAPLocation, and like the rest of this page
        /// neither has a property.
        /// </summary>
        public System.Windows.Forms.TextBox txtASTAPexeLocation;
        public System.Windows.Forms.Label label28;
        public System.Windows.Forms.CheckBox cbPreferenceShowAtikCaptureButton;
        public System.Windows.Forms.CheckBox cbPreferenceFlipHorizontal;
        public System.Windows.Forms.CheckBox cbPreferenceFlipVertical;
        /// <summary>
        /// The all-sky page builds its title and trailer groups the same way: text, a font text box
        /// and button, colour and back-colour text boxes, and run time, top margin and left margin
        /// boxes. The title's left margin box is spelled nudAllSkyTitleLeftMArgin, with a capital
        /// A.
        /// </summary>
        public System.Windows.Forms.TabPage tabPageAllSkyCameraReview;
        public System.Windows.Forms.Label label59;
        public System.Windows.Forms.NumericUpDown nudAllSkyFramePreviewTime;
        public System.Windows.Forms.GroupBox gbAllSkyTrailerDefaults;
        /// <summary>
        /// button3 and button4 are declared with the trailer group, and button1 and button2 with
        /// the title group; the names alone do not tell which colour each one sets.
        /// </summary>
        public System.Windows.Forms.Button button4;
        public System.Windows.Forms.Button button3;
        public System.Windows.Forms.TextBox txtAllSkyTrailerFontBackColour;
        public System.Windows.Forms.TextBox txtAllSkyTrailerFontColour;
        public System.Windows.Forms.Button btnAllSkyTrailerTextFont;
        public System.Windows.Forms.TextBox txtAllSkyTrailerTextFont;
        public System.Windows.Forms.NumericUpDown nudAllSkyTrailerRunTime;
        public System.Windows.Forms.NumericUpDown nudAllSkyTrailerTopMargin;
        public System.Windows.Forms.NumericUpDown nudAllSkyTrailerLeftMargin;
        public System.Windows.Forms.Label label58;
        public System.Windows.Forms.Label label57;
        public System.Windows.Forms.Label label56;
        public System.Windows.Forms.Label label55;
        public System.Windows.Forms.Label label54;
        public System.Windows.Forms.Label label53;
        public System.Windows.Forms.Label label46;
        public System.Windows.Forms.TextBox txtAllSkyTrailerText;
        public System.Windows.Forms.GroupBox gbAllSkyTitleDefaults;
        public System.Windows.Forms.Button button2;
        public System.Windows.Forms.Button button1;
        public System.Windows.Forms.TextBox txtAllSkyTitleFontBackColour;
        public System.Windows.Forms.TextBox txtAllSkyTitleFontColour;
        public System.Windows.Forms.Button btnAllSkyTitleTextFont;
        public System.Windows.Forms.TextBox txtAllSkyTitleTextFont;
        public System.Windows.Forms.NumericUpDown nudAllSkyTitleRunTime;
        public System.Windows.Forms.NumericUpDown nudAllSkyTitleTopMargin;
        public System.Windows.Forms.NumericUpDown nudAllSkyTitleLeftMArgin;
        public System.Windows.Forms.Label label52;
        public System.Windows.Forms.Label label51;
        public System.Windows.Forms.Label label50;
        public System.Windows.Forms.Label label49;
        public System.Windows.Forms.Label label48;
        public System.Windows.Forms.Label label47;
        public System.Windows.Forms.Label label45;
        public System.Windows.Forms.TextBox txtAllSkyTitleText;
        /// <summary>
        /// nudAllSkyFPS and the three all-sky check boxes that follow sit outside both groups and
        /// have no properties.
        /// </summary>
        public System.Windows.Forms.NumericUpDown nudAllSkyFPS;
        public System.Windows.Forms.Label label44;
        public System.Windows.Forms.CheckBox cbAllSkyCameraSkipImageValidityCheckOnLoad;
        public System.Windows.Forms.CheckBox cbAllSkyCameraShowPreview;
        public System.Windows.Forms.CheckBox cbAllSkyCameraShowFilepathInGridView;
        /// <summary>
        /// The USB relay page has eight numbered on/off pairs, txtOn1 to txtOn8 and txtOff1 to
        /// txtOff8, declared from 8 down. Code that handles one relay number must pick both fields
        /// with that number.
        /// </summary>
        public System.Windows.Forms.TabPage tabPageUSBRelayControl;
        public System.Windows.Forms.Button btnReset;
        public System.Windows.Forms.TextBox txtOff8;
        public System.Windows.Forms.TextBox txtOff7;
        public System.Windows.Forms.TextBox txtOff6;
        public System.Windows.Forms.TextBox txtOff5;
        public System.Windows.Forms.TextBox txtOff4;
        public System.Windows.Forms.TextBox txtOff3;
        public System.Windows.Forms.TextBox txtOff2;
        public System.Windows.Forms.TextBox txtOff1;
        public System.Windows.Forms.TextBox txtOn8;
        public System.Windows.Forms.TextBox txtOn7;
        public System.Windows.Forms.TextBox txtOn6;
        public System.Windows.Forms.TextBox txtOn5;
        public System.Windows.Forms.TextBox txtOn4;
        public System.Windows.Forms.TextBox txtOn3;
        public System.Windows.Forms.TextBox txtOn2;
        public System.Windows.Forms.TextBox txtOn1;
        public System.Windows.Forms.Label label11;
        public System.Windows.Forms.Label label12;
        public System.Windows.Forms.Label label13;
        /// <summary>
        /// The collimation defaults come as three numbered circles, each with a show check box and
        /// a size box, plus an adjuster angle box, a line width box and a group of display check
        /// boxes.
        /// </summary>
        public System.Windows.Forms.TabPage tabPageCollimationAid;
        public System.Windows.Forms.GroupBox gbCollimationAidDefaultVals;
        public System.Windows.Forms.Label label43;
        public System.Windows.Forms.Label label42;
        public System.Windows.Forms.Label label41;
        public System.Windows.Forms.Label label40;
        public System.Windows.Forms.Label label39;
        public System.Windows.Forms.CheckBox cbCollimationShowRecticle;
        public System.Windows.Forms.CheckBox cbCollimationSolidLine;
        public System.Windows.Forms.CheckBox cbCollimationShowCircle3;
        public System.Windows.Forms.CheckBox cbCollimationShowCircle2;
        public System.Windows.Forms.CheckBox cbCollimationShowCircle1;
        public System.Windows.Forms.CheckBox cbCollimationShowAdjusters;
        public System.Windows.Forms.CheckBox cbCollimationMultiSpacing;
        public System.Windows.Forms.NumericUpDown nudCollimationLineWidth;
        public System.Windows.Forms.NumericUpDown nudCollimationCircle3Size;
        public System.Windows.Forms.NumericUpDown nudCollimationCircle2Size;
        public System.Windows.Forms.NumericUpDown nudCollimationCircle1Size;
        public System.Windows.Forms.NumericUpDown nudCollimationAdjusterAngle;
        /// <summary>
        /// There are three adjuster label text boxes, numbered 1 to 3, and they are declared in
        /// reverse order.
        /// </summary>
        public System.Windows.Forms.GroupBox gbCollimationAid3;
        public System.Windows.Forms.TextBox txtAdjuster3Label;
        public System.Windows.Forms.TextBox txtAdjuster2Label;
        public System.Windows.Forms.TextBox txtAdjuster1Label;
        public System.Windows.Forms.Label label36;
        public System.Windows.Forms.Label label38;
        public System.Windows.Forms.Label label37;
        /// <summary>
        /// Each of the three reticle radio buttons is declared next to a picture box with the same
        /// number, but the order is shuffled: the pairs are matched by the digit at the end of the
        /// name, not by declaration order.
        /// </summary>
        public System.Windows.Forms.GroupBox gbCollimationAid1;
        public System.Windows.Forms.PictureBox pbCollimationReticleType2;
        public System.Windows.Forms.RadioButton rbCollimationReticleType3;
        public System.Windows.Forms.PictureBox pbCollimationReticleType1;
        public System.Windows.Forms.RadioButton rbCollimationReticleType2;
        public System.Windows.Forms.PictureBox pbCollimationReticleType3;
        public System.Windows.Forms.RadioButton rbCollimationReticleType1;
        /// <summary>
        /// This group has two colour buttons, one for drawing and one for transparency, both named
        /// exactly as written here.
        /// </summary>
        public System.Windows.Forms.GroupBox gbCollimationAid2;
        public System.Windows.Forms.Button btnCollimationAidDrawColur;
        public System.Windows.Forms.Button btnCollimationAidTransparancyColour;
        /// <summary>
        /// The globe view controls begin here, in their own nested tabControl1, with three TabPage
        /// fields for the earth, observer and common settings.
        /// </summary>
        public System.Windows.Forms.TabPage tabPageGlobeView;
        public System.Windows.Forms.TabControl tabControl1;
        public System.Windows.Forms.TabPage tabPageEarthView;
        public System.Windows.Forms.CheckBox ChkShowAxisTilt;
        public System.Windows.Forms.CheckBox ChkShowLatitudeLabels;
        public System.Windows.Forms.CheckBox ChkShowLongitudeLabels;
        /// <summary>
        /// On the earth page each colour button has a picture box of the same stem (BtnX and pbX).
        /// There are five such pairs: facing and hidden long/lat lines, facing and hidden
        /// countries, and the country border.
        /// </summary>
        public System.Windows.Forms.Button BtnFacingCountryColour;
        public System.Windows.Forms.Button BtnFacingLongLatLineColour;
        public System.Windows.Forms.Label label16;
        public System.Windows.Forms.Button BtnHiddenLongLatLineColour;
        public System.Windows.Forms.Label label18;
        public System.Windows.Forms.PictureBox pbFacingLongLatLineColour;
        public System.Windows.Forms.NumericUpDown numGlobeTilt;
        public System.Windows.Forms.PictureBox pbHiddenLongLatLineColour;
        public System.Windows.Forms.NumericUpDown numGlobeLongitudeOrigin;
        public System.Windows.Forms.PictureBox pbFacingCountryColour;
        public System.Windows.Forms.Label label19;
        public System.Windows.Forms.Button BtnHiddenCountryColour;
        public System.Windows.Forms.Label label20;
        public System.Windows.Forms.PictureBox pbHiddenCountryColour;
        public System.Windows.Forms.Button BtnCountryBorderColour;
        public System.Windows.Forms.Label label21;
        public System.Windows.Forms.PictureBox pbCountryBorderColour;
        /// <summary>
        /// The hidden and facing line widths are separate NumericUpDowns, so a rule that one line
        /// must be thinner than the other is not enforced by these declarations.
        /// </summary>
        public System.Windows.Forms.NumericUpDown numHiddenLongLatLineWidth;
        public System.Windows.Forms.NumericUpDown numFacingLongLatLineWidth;
        public System.Windows.Forms.Label label22;
        /// <summary>
        /// The observer page follows the same button and picture-box pairing for the alt/az line,
        /// the plane line and the plane fill colour, and adds cbObserverPlaneFill and a default
        /// tilt box.
        /// </summary>
        public System.Windows.Forms.TabPage tabPageObserverView;
        public System.Windows.Forms.Label label23;
        public System.Windows.Forms.NumericUpDown nudObserverPlaneLineWidth;
        public System.Windows.Forms.Label label24;
        public System.Windows.Forms.NumericUpDown nudObserverAltAzLineWidth;
        public System.Windows.Forms.Button BtnObserverAltAzLineColour;
        public System.Windows.Forms.PictureBox pbObserverAltAzLineColour;
        public System.Windows.Forms.Button BtnObserverPlaneLineColour;
        public System.Windows.Forms.PictureBox pbObserverPlaneLineColour;
        public System.Windows.Forms.CheckBox cbObserverPlaneFill;
        public System.Windows.Forms.Label label25;
        public System.Windows.Forms.NumericUpDown numObserverPlaneDefaultTilt;
        public System.Windows.Forms.Label label26;
        public System.Windows.Forms.Button BtnObserverPlaneFillColour;
        public System.Windows.Forms.PictureBox pbObserverPlaneFillColour;
        /// <summary>
        /// The common page pairs BtnEarthCircleColour with pbEarthCircleColour and
        /// BtnSelectLabelTextColur with pbLabelColour. txtLabelFontExample sits beside
        /// BtnSelectlabelFont.
        /// </summary>
        public System.Windows.Forms.TabPage tabPageCommon;
        public System.Windows.Forms.Label label27;
        public System.Windows.Forms.NumericUpDown nudEarthCircleLineWidth;
        public System.Windows.Forms.Button BtnEarthCircleColour;
        public System.Windows.Forms.PictureBox pbEarthCircleColour;
        public System.Windows.Forms.TextBox txtLabelFontExample;
        public System.Windows.Forms.Button BtnSelectlabelFont;
        public System.Windows.Forms.Button BtnSelectLabelTextColur;
        public System.Windows.Forms.PictureBox pbLabelColour;
        public System.Windows.Forms.Label label14;
        public System.Windows.Forms.CheckBox chkShowLatAndLongSliders;
        public System.Windows.Forms.Label _Label21;
        /// <summary>
        /// _ToolTip1 and _Label21 have no properties. Each dialog field is a single object, and a
        /// ColorDialog or FontDialog keeps its last Color or Font between ShowDialog calls, so
        /// every use of one of these fields starts from whatever was last picked.
        /// </summary>
        public System.Windows.Forms.ToolTip _ToolTip1;
        public System.Windows.Forms.FolderBrowserDialog _FolderBrowserDialog1;
        public System.Windows.Forms.ColorDialog _ColorDialog1;
        public System.Windows.Forms.FontDialog _FontDialog1;
        /// <summary>
        /// Unlike the three dialogs above it, _OpenFileDialog1 has no underscore-free property.
        /// </summary>
        public System.Windows.Forms.OpenFileDialog _OpenFileDialog1;
        /// <summary>
        /// The time-zone combo box and the location controls after it are exposed, except
        /// _groupBox2, _btnSelectLatLongByCity, _Label10 and _Label11.
        /// </summary>
        public System.Windows.Forms.ComboBox _cbTimeZones;
        public System.Windows.Forms.GroupBox _groupBox2;
        public System.Windows.Forms.Button _btnSelectLatLongByCity;
        /// <summary>
        /// Latitude and longitude each come as degree, minute and second text boxes with a
        /// direction combo box. Two calculated text boxes are declared alongside them, and all of
        /// them hold text, so any arithmetic on them needs parsing.
        /// </summary>
        public System.Windows.Forms.TextBox _txtCalcLatitude;
        public System.Windows.Forms.TextBox _txtCalcLongitude;
        public System.Windows.Forms.TextBox _txtLatitudeSecs;
        public System.Windows.Forms.TextBox _txtLatitudeMins;
        public System.Windows.Forms.ComboBox _cbLatNorthSouth;
        public System.Windows.Forms.TextBox _txtLongitudeSecs;
        public System.Windows.Forms.TextBox _txtLongitudeMins;
        public System.Windows.Forms.ComboBox _cbLongEastWest;
        public System.Windows.Forms.Label _Label10;
        public System.Windows.Forms.TextBox _txtLongitudeDegs;
        public System.Windows.Forms.TextBox _txtLatitudeDegs;
        public System.Windows.Forms.Label _Label11;
        /// <summary>
        /// The reset-all button is a public field with no property.
        /// </summary>
        public System.Windows.Forms.Button btnResetAll;

        /// <summary>
        /// Every property from here to the end is a bare pass-through: the getter returns the
        /// underscore field, and the setter overwrites it with no check and no event. Assigning
        /// another control through a property only redirects both names to it; the control already
        /// on the form stays in its parent's Controls.
        /// </summary>
        public System.Windows.Forms.CheckBox chkAltAzMaximisedAtStartup { get => _chkAltAzMaximisedAtStartup; set => _chkAltAzMaximisedAtStartup = value; }
        public System.Windows.Forms.CheckBox chkPlanisphereMaximisedAtStartup { get => _chkPlanisphereMaximisedAtStartup; set => _chkPlanisphereMaximisedAtStartup = value; }
        public System.Windows.Forms.CheckBox chkShowAzimuthAltitudeScreen { get => _chkShowAzimuthAltitudeScreen; set => _chkShowAzimuthAltitudeScreen = value; }
        public System.Windows.Forms.CheckBox chkConstViewMaximisedAtStartup { get => _chkConstViewMaximisedAtStartup; set => _chkConstViewMaximisedAtStartup = value; }
        public System.Windows.Forms.CheckBox chkMDIMaximisedAtStartup { get => _chkMDIMaximisedAtStartup; set => _chkMDIMaximisedAtStartup = value; }
        public System.Windows.Forms.CheckBox chkShowPlanisphereScreen { get => _chkShowPlanisphereScreen; set => _chkShowPlanisphereScreen = value; }
        /// <summary>
        /// Keeps the spelling rgGradiant, so the property and its field match the control's
        /// existing name, not a corrected one.
        /// </summary>
        public System.Windows.Forms.RadioButton rgGradiant { get => _rgGradiant; set => _rgGradiant = value; }
        public System.Windows.Forms.Button CmdMDIBackgroundColour { get => _CmdMDIBackgroundColour; set => _CmdMDIBackgroundColour = value; }
        public System.Windows.Forms.RadioButton rgSolid { get => _rgSolid; set => _rgSolid = value; }
        /// <summary>
        /// The six lblChartsSlew properties are numbered 1 to 6 but appear out of order (5, 6, 3,
        /// 4, 1, 2).
        /// </summary>
        public System.Windows.Forms.Label lblChartsSlew5 { get => _lblChartsSlew5; set => _lblChartsSlew5 = value; }
        public System.Windows.Forms.NumericUpDown nudCCDFOVUCAC4Y { get => _nudCCDFOVUCAC4Y; set => _nudCCDFOVUCAC4Y = value; }
        public System.Windows.Forms.Label lblChartsSlew6 { get => _lblChartsSlew6; set => _lblChartsSlew6 = value; }
        public System.Windows.Forms.NumericUpDown nudStarChartSlewDSOMinAlt { get => _nudStarChartSlewDSOMinAlt; set => _nudStarChartSlewDSOMinAlt = value; }
        public System.Windows.Forms.Label lblChartsSlew3 { get => _lblChartsSlew3; set => _lblChartsSlew3 = value; }
        public System.Windows.Forms.Label lblChartsSlew4 { get => _lblChartsSlew4; set => _lblChartsSlew4 = value; }
        public System.Windows.Forms.NumericUpDown nudStarChartSlewSolarSystemMinAlt { get => _nudStarChartSlewSolarSystemMinAlt; set => _nudStarChartSlewSolarSystemMinAlt = value; }
        public System.Windows.Forms.Label lblChartsSlew1 { get => _lblChartsSlew1; set => _lblChartsSlew1 = value; }
        public System.Windows.Forms.CheckBox chkShowCCDFOVinUCAC4 { get => _chkShowCCDFOVinUCAC4; set => _chkShowCCDFOVinUCAC4 = value; }
        public System.Windows.Forms.NumericUpDown nudCCDFOVUCAC4X { get => _nudCCDFOVUCAC4X; set => _nudCCDFOVUCAC4X = value; }
        public System.Windows.Forms.Label lblChartsSlew2 { get => _lblChartsSlew2; set => _lblChartsSlew2 = value; }
        public System.Windows.Forms.NumericUpDown nudStarChartSlewAlignMinAlt { get => _nudStarChartSlewAlignMinAlt; set => _nudStarChartSlewAlignMinAlt = value; }
        public System.Windows.Forms.NumericUpDown nudStarChartClockRefresh { get => _nudStarChartClockRefresh; set => _nudStarChartClockRefresh = value; }
        public System.Windows.Forms.CheckBox chkShowClocksOnStarCharts { get => _chkShowClocksOnStarCharts; set => _chkShowClocksOnStarCharts = value; }
        public System.Windows.Forms.PictureBox picStarChartDSOSizeCircle { get => _picStarChartDSOSizeCircle; set => _picStarChartDSOSizeCircle = value; }
        public System.Windows.Forms.CheckBox chkAutoIncreaseGridOnHighZoom { get => _chkAutoIncreaseGridOnHighZoom; set => _chkAutoIncreaseGridOnHighZoom = value; }
        public System.Windows.Forms.NumericUpDown nudStarChartMinuteIncrement { get => _nudStarChartMinuteIncrement; set => _nudStarChartMinuteIncrement = value; }
        public System.Windows.Forms.NumericUpDown nudStarChartsRefreshSecs { get => _nudStarChartsRefreshSecs; set => _nudStarChartsRefreshSecs = value; }
        /// <summary>
        /// The Mag3 double-star pair and the Mag5 variable-star pair are exposed, but the Mag8
        /// variable-star controls are not, since they already have plain names.
        /// </summary>
        public System.Windows.Forms.NumericUpDown nudSizeDblStarBrighterMag3 { get => _nudSizeDblStarBrighterMag3; set => _nudSizeDblStarBrighterMag3 = value; }
        public System.Windows.Forms.PictureBox picDblStarBrighterMag3 { get => _picDblStarBrighterMag3; set => _picDblStarBrighterMag3 = value; }
        public System.Windows.Forms.NumericUpDown nudSizeDblStarDimmerMag3 { get => _nudSizeDblStarDimmerMag3; set => _nudSizeDblStarDimmerMag3 = value; }
        public System.Windows.Forms.PictureBox picDblStarDimmerMag3 { get => _picDblStarDimmerMag3; set => _picDblStarDimmerMag3 = value; }
        public System.Windows.Forms.NumericUpDown nudG2StarSize { get => _nudG2StarSize; set => _nudG2StarSize = value; }
        public System.Windows.Forms.PictureBox picG2Star { get => _picG2Star; set => _picG2Star = value; }
        public System.Windows.Forms.PictureBox picVarStarDimmerMag5 { get => _picVarStarDimmerMag5; set => _picVarStarDimmerMag5 = value; }
        public System.Windows.Forms.PictureBox picVarStarBrighterMag5 { get => _picVarStarBrighterMag5; set => _picVarStarBrighterMag5 = value; }
        public System.Windows.Forms.NumericUpDown nudSizeVarStarBrighterMag5 { get => _nudSizeVarStarBrighterMag5; set => _nudSizeVarStarBrighterMag5 = value; }
        public System.Windows.Forms.NumericUpDown nudSizeVarStarDimmerMag5 { get => _nudSizeVarStarDimmerMag5; set => _nudSizeVarStarDimmerMag5 = value; }
        public System.Windows.Forms.PictureBox picSpectralColour { get => _picSpectralColour; set => _picSpectralColour = value; }
        public System.Windows.Forms.CheckBox chkUseSpectralColour { get => _chkUseSpectralColour; set => _chkUseSpectralColour = value; }
        public System.Windows.Forms.PictureBox picStars { get => _picStars; set => _picStars = value; }
        public System.Windows.Forms.PictureBox picBigTest { get => _picBigTest; set => _picBigTest = value; }
        public System.Windows.Forms.PictureBox picDSOQuasar { get => _picDSOQuasar; set => _picDSOQuasar = value; }
        public System.Windows.Forms.PictureBox picDSOMeteorShowerRadiant { get => _picDSOMeteorShowerRadiant; set => _picDSOMeteorShowerRadiant = value; }
        public System.Windows.Forms.PictureBox picDSONGCOther { get => _picDSONGCOther; set => _picDSONGCOther = value; }
        public System.Windows.Forms.PictureBox picDSOComet { get => _picDSOComet; set => _picDSOComet = value; }
        public System.Windows.Forms.NumericUpDown nudNGCSize { get => _nudNGCSize; set => _nudNGCSize = value; }
        public System.Windows.Forms.NumericUpDown nudCometSize { get => _nudCometSize; set => _nudCometSize = value; }
        public System.Windows.Forms.NumericUpDown nudMeteorRadiantSize { get => _nudMeteorRadiantSize; set => _nudMeteorRadiantSize = value; }
        public System.Windows.Forms.NumericUpDown nudNebulaeSize { get => _nudNebulaeSize; set => _nudNebulaeSize = value; }
        public System.Windows.Forms.NumericUpDown nudPlanetaryNebSize { get => _nudPlanetaryNebSize; set => _nudPlanetaryNebSize = value; }
        /// <summary>
        /// This is the one size property with a capital N; the other size properties here start
        /// with lower-case nud, apart from NudPlanetSize.
        /// </summary>
        public System.Windows.Forms.NumericUpDown NudQuasarSize { get => _NudQuasarSize; set => _NudQuasarSize = value; }
        public System.Windows.Forms.NumericUpDown nudOpenClusterSize { get => _nudOpenClusterSize; set => _nudOpenClusterSize = value; }
        public System.Windows.Forms.NumericUpDown nudGlobClusterSize { get => _nudGlobClusterSize; set => _nudGlobClusterSize = value; }
        public System.Windows.Forms.NumericUpDown nudGalaxySize { get => _nudGalaxySize; set => _nudGalaxySize = value; }
        public System.Windows.Forms.NumericUpDown nudShowQuasarToMag { get => _nudShowQuasarToMag; set => _nudShowQuasarToMag = value; }
        /// <summary>
        /// These five properties, and PicDSOPlanet below, start with a capital P, while the
        /// picture-box properties just above start with lower-case pic.
        /// </summary>
        public System.Windows.Forms.PictureBox PicDSONebulae { get => _PicDSONebulae; set => _PicDSONebulae = value; }
        public System.Windows.Forms.PictureBox PicDSOPlanetaryNeb { get => _PicDSOPlanetaryNeb; set => _PicDSOPlanetaryNeb = value; }
        public System.Windows.Forms.PictureBox PicDSOOpenCluster { get => _PicDSOOpenCluster; set => _PicDSOOpenCluster = value; }
        public System.Windows.Forms.PictureBox PicDSOGlobCluster { get => _PicDSOGlobCluster; set => _PicDSOGlobCluster = value; }
        public System.Windows.Forms.PictureBox PicDSOGalaxy { get => _PicDSOGalaxy; set => _PicDSOGalaxy = value; }
        public System.Windows.Forms.NumericUpDown NudPlanetSize { get => _NudPlanetSize; set => _NudPlanetSize = value; }
        public System.Windows.Forms.PictureBox PicDSOPlanet { get => _PicDSOPlanet; set => _PicDSOPlanet = value; }
        public System.Windows.Forms.CheckBox chkShowSunPlanetsBelowHorizon { get => _chkShowSunPlanetsBelowHorizon; set => _chkShowSunPlanetsBelowHorizon = value; }
        /// <summary>
        /// Of the colour and font controls on the lines-and-names page, only the colour and
        /// background buttons and the two font text boxes are exposed.
        /// </summary>
        public System.Windows.Forms.Button cmdCelestialEquatorLineColour { get => _cmdCelestialEquatorLineColour; set => _cmdCelestialEquatorLineColour = value; }
        public System.Windows.Forms.Button cmdColourConstBorder { get => _cmdColourConstBorder; set => _cmdColourConstBorder = value; }
        public System.Windows.Forms.Button CmdBackgroundColourConstNames { get => _CmdBackgroundColourConstNames; set => _CmdBackgroundColourConstNames = value; }
        public System.Windows.Forms.TextBox txtFontConstNames { get => _txtFontConstNames; set => _txtFontConstNames = value; }
        public System.Windows.Forms.TextBox txtFontObjectNames { get => _txtFontObjectNames; set => _txtFontObjectNames = value; }
        public System.Windows.Forms.Button CmdBackgroundColourObjectNames { get => _CmdBackgroundColourObjectNames; set => _CmdBackgroundColourObjectNames = value; }
        public System.Windows.Forms.Button cmdEclipticLineColour { get => _cmdEclipticLineColour; set => _cmdEclipticLineColour = value; }
        public System.Windows.Forms.Button CmdBackgroundColourConstShapes { get => _CmdBackgroundColourConstShapes; set => _CmdBackgroundColourConstShapes = value; }
        public System.Windows.Forms.TextBox txtFontGridLineAltAzLabels { get => _txtFontGridLineAltAzLabels; set => _txtFontGridLineAltAzLabels = value; }
        public System.Windows.Forms.Button cmdGridLinesAltAzColour { get => _cmdGridLinesAltAzColour; set => _cmdGridLinesAltAzColour = value; }
        public System.Windows.Forms.Button cmdGridLinesAxisColour { get => _cmdGridLinesAxisColour; set => _cmdGridLinesAxisColour = value; }
        public System.Windows.Forms.TextBox txtFontGridLineAxisLabels { get => _txtFontGridLineAxisLabels; set => _txtFontGridLineAxisLabels = value; }
        public System.Windows.Forms.TextBox txtFontGridLineRADecLabels { get => _txtFontGridLineRADecLabels; set => _txtFontGridLineRADecLabels = value; }
        public System.Windows.Forms.Button cmdGridLinesRADecColour { get => _cmdGridLinesRADecColour; set => _cmdGridLinesRADecColour = value; }
        /// <summary>
        /// The Milky Way draw-mode radio buttons, inner and outer colour buttons, region check
        /// boxes and demo picture box follow the same pass-through rule: changing one here changes
        /// what the underscore name refers to as well.
        /// </summary>
        public System.Windows.Forms.RadioButton rbMilkyWayDrawAsArea { get => _rbMilkyWayDrawAsArea; set => _rbMilkyWayDrawAsArea = value; }
        public System.Windows.Forms.Button cmdMilkyWayInnerColour { get => _cmdMilkyWayInnerColour; set => _cmdMilkyWayInnerColour = value; }
        public System.Windows.Forms.RadioButton rbMilkyWayDrawAsLine { get => _rbMilkyWayDrawAsLine; set => _rbMilkyWayDrawAsLine = value; }
        public System.Windows.Forms.Button cmdMilkyWayOuterColour { get => _cmdMilkyWayOuterColour; set => _cmdMilkyWayOuterColour = value; }
        public System.Windows.Forms.CheckBox cbDrawMilkyWayInnerRegion { get => _cbDrawMilkyWayInnerRegion; set => _cbDrawMilkyWayInnerRegion = value; }
        public System.Windows.Forms.CheckBox cbDrawMilkyWayOuterRegion { get => _cbDrawMilkyWayOuterRegion; set => _cbDrawMilkyWayOuterRegion = value; }
        public System.Windows.Forms.PictureBox picColourDemo { get => _picColourDemo; set => _picColourDemo = value; }
        /// <summary>
        /// Three radio buttons cover NGC and IC, IC only and NGC only. Through these names they are
        /// three separate properties, so nothing here keeps exactly one of them checked.
        /// </summary>
        public System.Windows.Forms.RadioButton rgNGCFilterShownNGCandIC { get => _rgNGCFilterShownNGCandIC; set => _rgNGCFilterShownNGCandIC = value; }
        public System.Windows.Forms.RadioButton rgNGCFilterShownICOnly { get => _rgNGCFilterShownICOnly; set => _rgNGCFilterShownICOnly = value; }
        public System.Windows.Forms.RadioButton rgNGCFilterShownNGCOnly { get => _rgNGCFilterShownNGCOnly; set => _rgNGCFilterShownNGCOnly = value; }
        /// <summary>
        /// The six estimate properties come as count and percentage pairs for IC, NGC and the
        /// total, and each is a TextBox, so its value is text.
        /// </summary>
        public System.Windows.Forms.TextBox txtEstimateICPcnt { get => _txtEstimateICPcnt; set => _txtEstimateICPcnt = value; }
        public System.Windows.Forms.TextBox txtEstimateICTotal { get => _txtEstimateICTotal; set => _txtEstimateICTotal = value; }
        public System.Windows.Forms.TextBox txtEstimateNGCPcnt { get => _txtEstimateNGCPcnt; set => _txtEstimateNGCPcnt = value; }
        public System.Windows.Forms.TextBox txtEstimateNGCTotal { get => _txtEstimateNGCTotal; set => _txtEstimateNGCTotal = value; }
        public System.Windows.Forms.TextBox txtEstimateTotalPcnt { get => _txtEstimateTotalPcnt; set => _txtEstimateTotalPcnt = value; }
        public System.Windows.Forms.TextBox txtEstimateTotal { get => _txtEstimateTotal; set => _txtEstimateTotal = value; }
        /// <summary>
        /// The magnitude threshold has a group box, an exclude check box, an exclude-unknown check
        /// box, a text box and a slider. The slider's Value is an int limited to its own range, and
        /// nothing ties it to the text box.
        /// </summary>
        public System.Windows.Forms.GroupBox gbShowNGCMagThreshold { get => _gbShowNGCMagThreshold; set => _gbShowNGCMagThreshold = value; }
        public System.Windows.Forms.CheckBox cbNGCExcludeIfDimmerThan { get => _cbNGCExcludeIfDimmerThan; set => _cbNGCExcludeIfDimmerThan = value; }
        public System.Windows.Forms.CheckBox ChkNGCExcludeUnknownBrightness { get => _ChkNGCExcludeUnknownBrightness; set => _ChkNGCExcludeUnknownBrightness = value; }
        public System.Windows.Forms.TextBox txtNGCBrightness { get => _txtNGCBrightness; set => _txtNGCBrightness = value; }
        public System.Windows.Forms.TrackBar sldNGCBrightness { get => _sldNGCBrightness; set => _sldNGCBrightness = value; }
        /// <summary>
        /// The size threshold has the same shape as the magnitude one, with its own group box,
        /// exclude check boxes, text box and slider; SldNGCSize keeps a capital S.
        /// </summary>
        public System.Windows.Forms.GroupBox gbShowNGCSizeThreshold { get => _gbShowNGCSizeThreshold; set => _gbShowNGCSizeThreshold = value; }
        public System.Windows.Forms.CheckBox cbNGCExcludeIfSmallerThan { get => _cbNGCExcludeIfSmallerThan; set => _cbNGCExcludeIfSmallerThan = value; }
        public System.Windows.Forms.TextBox txtNGCSize { get => _txtNGCSize; set => _txtNGCSize = value; }
        public System.Windows.Forms.CheckBox ChkNGCExcludeUnknownSize { get => _ChkNGCExcludeUnknownSize; set => _ChkNGCExcludeUnknownSize = value; }
        public System.Windows.Forms.TrackBar SldNGCSize { get => _SldNGCSize; set => _SldNGCSize = value; }
        /// <summary>
        /// The filter on and off switches are two separate radio-button properties, both with a
        /// capital R.
        /// </summary>
        public System.Windows.Forms.RadioButton RgNGCFilterOff { get => _RgNGCFilterOff; set => _RgNGCFilterOff = value; }
        public System.Windows.Forms.RadioButton RgNGCFilterOn { get => _RgNGCFilterOn; set => _RgNGCFilterOn = value; }
        /// <summary>
        /// The type filter has one group box and seven check boxes: galaxies, GC, OC, PN, nebulae,
        /// stars and other.
        /// </summary>
        public System.Windows.Forms.GroupBox gbShowNGCTypes { get => _gbShowNGCTypes; set => _gbShowNGCTypes = value; }
        public System.Windows.Forms.CheckBox chkNGCFilterShowGalaxies { get => _chkNGCFilterShowGalaxies; set => _chkNGCFilterShowGalaxies = value; }
        public System.Windows.Forms.CheckBox chkNGCFilterShowGC { get => _chkNGCFilterShowGC; set => _chkNGCFilterShowGC = value; }
        public System.Windows.Forms.CheckBox chkNGCFilterShowOC { get => _chkNGCFilterShowOC; set => _chkNGCFilterShowOC = value; }
        public System.Windows.Forms.CheckBox chkNGCFilterShowPN { get => _chkNGCFilterShowPN; set => _chkNGCFilterShowPN = value; }
        public System.Windows.Forms.CheckBox chkNGCFilterShowNeb { get => _chkNGCFilterShowNeb; set => _chkNGCFilterShowNeb = value; }
        public System.Windows.Forms.CheckBox chkNGCFilterShowStars { get => _chkNGCFilterShowStars; set => _chkNGCFilterShowStars = value; }
        public System.Windows.Forms.CheckBox chkNGCFilterShowOther { get => _chkNGCFilterShowOther; set => _chkNGCFilterShowOther = value; }
        public System.Windows.Forms.CheckBox chkNGCBestDisplayCaldwell { get => _chkNGCBestDisplayCaldwell; set => _chkNGCBestDisplayCaldwell = value; }
        public System.Windows.Forms.CheckBox chkNGCBestDisplayMessier { get => _chkNGCBestDisplayMessier; set => _chkNGCBestDisplayMessier = value; }
        /// <summary>
        /// These five properties give underscore-free names to the UCAC4 description, group box,
        /// path, degrees box and use check box; the validate and browse buttons stay
        /// underscore-only.
        /// </summary>
        public System.Windows.Forms.TextBox txtUCAC4Description { get => _txtUCAC4Description; set => _txtUCAC4Description = value; }
        public System.Windows.Forms.GroupBox gbUCAC4 { get => _gbUCAC4; set => _gbUCAC4 = value; }
        public System.Windows.Forms.TextBox txtUCAC4DataPath { get => _txtUCAC4DataPath; set => _txtUCAC4DataPath = value; }
        public System.Windows.Forms.NumericUpDown nudUCAC4FOVDegrees { get => _nudUCAC4FOVDegrees; set => _nudUCAC4FOVDegrees = value; }
        public System.Windows.Forms.CheckBox chkUseUCAC4Stars { get => _chkUseUCAC4Stars; set => _chkUseUCAC4Stars = value; }
        /// <summary>
        /// The scope-position properties cover size, thickness, colour, the three radio buttons and
        /// the preview picture box.
        /// </summary>
        public System.Windows.Forms.NumericUpDown nudScopePosSize { get => _nudScopePosSize; set => _nudScopePosSize = value; }
        public System.Windows.Forms.NumericUpDown nudScopeLineThickness { get => _nudScopeLineThickness; set => _nudScopeLineThickness = value; }
        public System.Windows.Forms.Button btnScopePosColour { get => _btnScopePosColour; set => _btnScopePosColour = value; }
        public System.Windows.Forms.RadioButton rbScopeBullsEye2 { get => _rbScopeBullsEye2; set => _rbScopeBullsEye2 = value; }
        public System.Windows.Forms.RadioButton rbScopeBullsEye1 { get => _rbScopeBullsEye1; set => _rbScopeBullsEye1 = value; }
        public System.Windows.Forms.RadioButton rbScopeCross { get => _rbScopeCross; set => _rbScopeCross = value; }
        public System.Windows.Forms.PictureBox pbScopePosDisplay { get => _pbScopePosDisplay; set => _pbScopePosDisplay = value; }
        /// <summary>
        /// The mount warning, refresh and display properties here wrap plain CheckBox, Label and
        /// NumericUpDown fields; the warning box's decimal Value carries the same range rule as the
        /// other NumericUpDowns.
        /// </summary>
        public System.Windows.Forms.CheckBox chkASCOMAltWarning { get => _chkASCOMAltWarning; set => _chkASCOMAltWarning = value; }
        public System.Windows.Forms.Label lblASCOMSlew2 { get => _lblASCOMSlew2; set => _lblASCOMSlew2 = value; }
        public System.Windows.Forms.Label lblASCOMSlew3 { get => _lblASCOMSlew3; set => _lblASCOMSlew3 = value; }
        public System.Windows.Forms.NumericUpDown nudMountSlewAltitudeWarning { get => _nudMountSlewAltitudeWarning; set => _nudMountSlewAltitudeWarning = value; }
        public System.Windows.Forms.NumericUpDown nudMountPositionRefreshSecs { get => _nudMountPositionRefreshSecs; set => _nudMountPositionRefreshSecs = value; }
        public System.Windows.Forms.CheckBox chkASCOMSystemDtmComparisonWarning { get => _chkASCOMSystemDtmComparisonWarning; set => _chkASCOMSystemDtmComparisonWarning = value; }
        public System.Windows.Forms.CheckBox chkASCOMDisplayScopePosOnCharts { get => _chkASCOMDisplayScopePosOnCharts; set => _chkASCOMDisplayScopePosOnCharts = value; }
        public System.Windows.Forms.Label lblASCOMSlew1 { get => _lblASCOMSlew1; set => _lblASCOMSlew1 = value; }
        public System.Windows.Forms.CheckBox chkASCOMChartDtmComparisonWarning { get => _chkASCOMChartDtmComparisonWarning; set => _chkASCOMChartDtmComparisonWarning = value; }
        public System.Windows.Forms.CheckBox chkEnableMountASCOM { get => _chkEnableMountASCOM; set => _chkEnableMountASCOM = value; }
        /// <summary>
        /// Only three dialogs are exposed: folder browser, colour and font. The open-file dialog
        /// and the tool tip keep only their underscore names.
        /// </summary>
        public System.Windows.Forms.FolderBrowserDialog FolderBrowserDialog1 { get => _FolderBrowserDialog1; set => _FolderBrowserDialog1 = value; }
        public System.Windows.Forms.ColorDialog ColorDialog1 { get => _ColorDialog1; set => _ColorDialog1 = value; }
        public System.Windows.Forms.FontDialog FontDialog1 { get => _FontDialog1; set => _FontDialog1 = value; }
        /// <summary>
        /// The time-zone and location properties cover the degree, minute and second text boxes,
        /// the two calculated boxes and the two direction combo boxes.
        /// </summary>
        public System.Windows.Forms.ComboBox cbTimeZones { get => _cbTimeZones; set => _cbTimeZones = value; }
        public System.Windows.Forms.TextBox txtCalcLatitude { get => _txtCalcLatitude; set => _txtCalcLatitude = value; }
        public System.Windows.Forms.TextBox txtCalcLongitude { get => _txtCalcLongitude; set => _txtCalcLongitude = value; }
        public System.Windows.Forms.TextBox txtLatitudeSecs { get => _txtLatitudeSecs; set => _txtLatitudeSecs = value; }
        public System.Windows.Forms.TextBox txtLatitudeMins { get => _txtLatitudeMins; set => _txtLatitudeMins = value; }
        public System.Windows.Forms.ComboBox cbLatNorthSouth { get => _cbLatNorthSouth; set => _cbLatNorthSouth = value; }
        public System.Windows.Forms.TextBox txtLongitudeSecs { get => _txtLongitudeSecs; set => _txtLongitudeSecs = value; }
        public System.Windows.Forms.TextBox txtLongitudeMins { get => _txtLongitudeMins; set => _txtLongitudeMins = value; }
        public System.Windows.Forms.ComboBox cbLongEastWest { get => _cbLongEastWest; set => _cbLongEastWest = value; }
        public System.Windows.Forms.TextBox txtLongitudeDegs { get => _txtLongitudeDegs; set => _txtLongitudeDegs = value; }
        public System.Windows.Forms.TextBox txtLatitudeDegs { get => _txtLatitudeDegs; set => _txtLatitudeDegs = value; }
        /// <summary>
        /// This is the last property and wraps the top-level tab control; code outside the class
        /// that selects a preferences page can use either tabPreferences or _tabPreferences.
        /// </summary>
        public System.Windows.Forms.TabControl tabPreferences { get => _tabPreferences; set => _tabPreferences = value; }
    }
}
