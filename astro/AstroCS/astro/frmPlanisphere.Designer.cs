using System.Drawing;
using System.Windows.Forms;

namespace astro
{
    partial class frmPlanisphere
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            toolTip1 = new ToolTip(components);
            tmrNow = new Timer(components);
            tmrShowScopePosition = new Timer(components);
            picPlanisphere = new PictureBox();
            RightClickMenu = new ContextMenuStrip(components);
            RightClickAddCurrObjectTargetList = new ToolStripMenuItem();
            RightClickMenuTrackCurrObjectPos = new ToolStripMenuItem();
            RightClickMenuSyncToCurrObject = new ToolStripMenuItem();
            RightClickMenuShowCCDFOV = new ToolStripMenuItem();
            _RightClickMenuDisplayObjects = new ToolStripMenuItem();
            NGCBestToolStripMenuItem = new ToolStripMenuItem();
            RightClickMenuSeparator = new ToolStripSeparator();
            RightClickMenuToStartupViewReset = new ToolStripMenuItem();
            RightClickMenuClearEverything = new ToolStripMenuItem();
            pnlTime = new Panel();
            dtpDateLocal = new DateTimePicker();
            dtpTimeLocal = new DateTimePicker();
            btnMinusMinutes = new Button();
            btnAddMinutes = new Button();
            _chkSyncTimeToNow = new CheckBox();
            cmdReset = new Button();
            btnRotateChartAntiClockwise = new Button();
            btnRotateChartClockwise = new Button();
            lblZoomFactor = new Label();
            lblAltAz = new Label();
            txtAltAz = new TextBox();
            lblRADec = new Label();
            txtRADec = new TextBox();
            txtItemDescription = new TextBox();
            pnlDisplay = new Panel();
            lblStarsToMag = new Label();
            txtDisplayStarsToMag = new TextBox();
            starMagLimit = new Button();
            lblStarNamesToMag = new Label();
            txtDisplayStarNamesToMag = new TextBox();
            starNameLimit = new Button();
            chkDisplayStars = new CheckBox();
            chkDisplayStarNames = new CheckBox();
            chkDisplaySkyscanAlign = new CheckBox();
            chkDisplayConstShapes = new CheckBox();
            chkDisplayConstNames = new CheckBox();
            chkDisplayMilkyWay = new CheckBox();
            chkDisplayAxisGrid = new CheckBox();
            chkDisplayAltAzLines = new CheckBox();
            chkDisplayRADecGrid = new CheckBox();
            chkDisplayEcliptic = new CheckBox();
            chkDisplayCelestialEquator = new CheckBox();
            _chkDisplayCelestialPoles = new CheckBox();
            _chkDisplayHorizon = new CheckBox();
            chkDisplayMessier = new CheckBox();
            chkDisplayCaldwell = new CheckBox();
            chkDisplayNGC = new CheckBox();
            chkDisplayNGCBest = new CheckBox();
            chkDisplayMyObjects = new CheckBox();
            chkDisplayBrightQuasars = new CheckBox();
            chkDisplayG2Vstars = new CheckBox();
            chkDisplayMeteorShowers = new CheckBox();
            chkDisplayComets = new CheckBox();
            chkDisplayPlanets = new CheckBox();
            chkDisplaySun = new CheckBox();
            chkDisplayMoon = new CheckBox();
            chkDisplaySizeMagDSO = new CheckBox();
            chkDisplayMoonPresence = new CheckBox();
            chkDisplayObjectImage = new CheckBox();
            chkDisplayASCOMScopeStatus = new CheckBox();
            chkDisplayBlackOnWhite = new CheckBox();
            pnlRight = new FlowLayoutPanel();
            UCclocks = new UCclocks();
            UCASCOMSummary = new UCASCOMSummary();
            gbMoonPresence = new GroupBox();
            picMoonPresence = new PictureBox();
            gbObjectImage = new Panel();
            _gbDSOImage = new GroupBox();
            picObjectImage = new PictureBox();
            LblNoImageAvailable = new Label();
            LblImgMagSize = new Label();
            toolStripScope = new ToolStrip();
            btnConnectScope = new ToolStripButton();
            toolStripSeparatorScope1 = new ToolStripSeparator();
            btnSlewScope = new ToolStripButton();
            btnGotoSelectedObject = new ToolStripButton();
            btnSlewToRAdec = new ToolStripButton();
            toolStripSeparatorScope2 = new ToolStripSeparator();
            btnSyncSlope = new ToolStripButton();
            BtnPlateSolveScopePos = new ToolStripButton();
            toolStripSeparatorScope3 = new ToolStripSeparator();
            lblLastObjectSelected = new ToolStripLabel();
            ToolStripSeparatorSlew = new ToolStripSeparator();
            _lblLastObjectSlewedTo = new ToolStripLabel();
            statusStrip = new StatusStrip();
            lblScopePosition = new ToolStripStatusLabel();
            ((System.ComponentModel.ISupportInitialize)picPlanisphere).BeginInit();
            ((System.ComponentModel.ISupportInitialize)picMoonPresence).BeginInit();
            ((System.ComponentModel.ISupportInitialize)picObjectImage).BeginInit();
            RightClickMenu.SuspendLayout();
            pnlTime.SuspendLayout();
            pnlDisplay.SuspendLayout();
            pnlRight.SuspendLayout();
            gbMoonPresence.SuspendLayout();
            gbObjectImage.SuspendLayout();
            _gbDSOImage.SuspendLayout();
            toolStripScope.SuspendLayout();
            statusStrip.SuspendLayout();
            SuspendLayout();
            // 
            // tmrNow, tmrShowScopePosition (intervals from the settings at load)
            // 
            tmrNow.Tick += tmrNow_Tick;
            // 
            // picPlanisphere: shows the chart bitmap at the pan offset
            // 
            picPlanisphere.BackColor = Color.Black;
            picPlanisphere.ContextMenuStrip = RightClickMenu;
            picPlanisphere.Dock = DockStyle.Fill;
            picPlanisphere.Name = "picPlanisphere";
            picPlanisphere.TabStop = false;
            picPlanisphere.Paint += (sender, e) => { if (gBmp != null) e.Graphics.DrawImageUnscaled(gBmp, gImgCurrOffset.X, gImgCurrOffset.Y); };
            picPlanisphere.MouseDown += picConstVis_MouseDown;
            picPlanisphere.MouseMove += picConstVis_MouseMove;
            picPlanisphere.Click += picPlanisphere_Click;
            // 
            // RightClickMenu
            // 
            RightClickMenu.Items.AddRange(new ToolStripItem[] { RightClickAddCurrObjectTargetList, RightClickMenuTrackCurrObjectPos, RightClickMenuSyncToCurrObject, RightClickMenuShowCCDFOV, _RightClickMenuDisplayObjects, RightClickMenuSeparator, RightClickMenuToStartupViewReset, RightClickMenuClearEverything });
            RightClickMenu.Name = "RightClickMenu";
            RightClickMenu.Opening += RightClickMenu_Opening;
            RightClickMenu.Closed += _RightClickMenu_Closed;
            RightClickAddCurrObjectTargetList.Name = "RightClickAddCurrObjectTargetList";
            RightClickAddCurrObjectTargetList.Text = "Add object to observing list";
            RightClickAddCurrObjectTargetList.Click += RightClickAddCurrObjectTargetList_Click;
            RightClickMenuTrackCurrObjectPos.Name = "RightClickMenuTrackCurrObjectPos";
            RightClickMenuTrackCurrObjectPos.Text = "Track object's position";
            RightClickMenuTrackCurrObjectPos.Click += RightClickMenuTrackCurrObjectPos_Click;
            RightClickMenuSyncToCurrObject.Name = "RightClickMenuSyncToCurrObject";
            RightClickMenuSyncToCurrObject.Text = "Sync mount to selected object";
            RightClickMenuSyncToCurrObject.Click += RightClickMenuSyncToCurrObject_Click;
            RightClickMenuShowCCDFOV.CheckOnClick = true;
            RightClickMenuShowCCDFOV.Name = "RightClickMenuShowCCDFOV";
            RightClickMenuShowCCDFOV.Text = "Show CCD field of view here";
            RightClickMenuShowCCDFOV.Click += RightClickMenuShowCCDFOV_Click;
            _RightClickMenuDisplayObjects.DropDownItems.AddRange(new ToolStripItem[] { NGCBestToolStripMenuItem });
            _RightClickMenuDisplayObjects.Name = "_RightClickMenuDisplayObjects";
            _RightClickMenuDisplayObjects.Text = "Display objects";
            _RightClickMenuDisplayObjects.Click += _RightClickMenuDisplayObjects_Click;
            NGCBestToolStripMenuItem.Name = "NGCBestToolStripMenuItem";
            NGCBestToolStripMenuItem.Text = "NGC best settings...";
            NGCBestToolStripMenuItem.Click += NGCBestToolStripMenuItem_Click_1;
            RightClickMenuToStartupViewReset.Name = "RightClickMenuToStartupViewReset";
            RightClickMenuToStartupViewReset.Text = "Reset view";
            RightClickMenuToStartupViewReset.Click += RightClickMenuToStartupViewReset_Click;
            RightClickMenuClearEverything.Name = "RightClickMenuClearEverything";
            RightClickMenuClearEverything.Text = "Clear everything";
            RightClickMenuClearEverything.Click += RightClickMenuClearEverything_Click;
            // 
            // pnlTime: the chart's date and time, rotation, and what is under the pointer.
            // A date or time the user sets redraws the chart through the refresh handler starMagLimit_Click.
            // 
            pnlTime.Controls.AddRange(new Control[] { dtpDateLocal, dtpTimeLocal, btnMinusMinutes, btnAddMinutes, _chkSyncTimeToNow, cmdReset, btnRotateChartAntiClockwise, btnRotateChartClockwise, lblZoomFactor, lblAltAz, txtAltAz, lblRADec, txtRADec, txtItemDescription });
            pnlTime.Dock = DockStyle.Top;
            pnlTime.Name = "pnlTime";
            pnlTime.Size = new Size(1180, 60);
            dtpDateLocal.Format = DateTimePickerFormat.Short;
            dtpDateLocal.Location = new Point(6, 4);
            dtpDateLocal.Name = "dtpDateLocal";
            dtpDateLocal.Size = new Size(120, 23);
            dtpDateLocal.ValueChanged += starMagLimit_Click;
            dtpTimeLocal.Location = new Point(130, 4);
            dtpTimeLocal.Name = "dtpTimeLocal";
            dtpTimeLocal.Size = new Size(100, 23);
            dtpTimeLocal.ValueChanged += starMagLimit_Click;
            btnMinusMinutes.Location = new Point(236, 3);
            btnMinusMinutes.Name = "btnMinusMinutes";
            btnMinusMinutes.Size = new Size(32, 25);
            btnMinusMinutes.Text = "-";
            btnMinusMinutes.Click += btnMinusMinutes_Click;
            btnAddMinutes.Location = new Point(270, 3);
            btnAddMinutes.Name = "btnAddMinutes";
            btnAddMinutes.Size = new Size(32, 25);
            btnAddMinutes.Text = "+";
            btnAddMinutes.Click += btnAddMinutes_Click;
            _chkSyncTimeToNow.AutoSize = true;
            _chkSyncTimeToNow.Location = new Point(310, 6);
            _chkSyncTimeToNow.Name = "chkSyncTimeToNow";
            _chkSyncTimeToNow.Text = "Keep to now";
            _chkSyncTimeToNow.CheckedChanged += checkAnimateNow_CheckedChanged;
            cmdReset.Location = new Point(420, 3);
            cmdReset.Name = "cmdReset";
            cmdReset.Size = new Size(60, 25);
            cmdReset.Text = "Now";
            toolTip1.SetToolTip(cmdReset, "Chart for now, no rotation");
            cmdReset.Click += cmdReset_Click;
            btnRotateChartAntiClockwise.Location = new Point(490, 3);
            btnRotateChartAntiClockwise.Name = "btnRotateChartAntiClockwise";
            btnRotateChartAntiClockwise.Size = new Size(140, 25);
            btnRotateChartAntiClockwise.Text = "Rotate anticlockwise";
            btnRotateChartAntiClockwise.Click += btnRotateChartAntiClockwise_Click;
            btnRotateChartClockwise.Location = new Point(634, 3);
            btnRotateChartClockwise.Name = "btnRotateChartClockwise";
            btnRotateChartClockwise.Size = new Size(120, 25);
            btnRotateChartClockwise.Text = "Rotate clockwise";
            btnRotateChartClockwise.Click += btnRotateChartClockwise_Click;
            lblZoomFactor.AutoSize = true;
            lblZoomFactor.Location = new Point(766, 7);
            lblZoomFactor.Name = "lblZoomFactor";
            lblAltAz.AutoSize = true;
            lblAltAz.Location = new Point(6, 36);
            lblAltAz.Name = "lblAltAz";
            lblAltAz.Text = "Alt/Az";
            txtAltAz.Location = new Point(52, 33);
            txtAltAz.Name = "txtAltAz";
            txtAltAz.ReadOnly = true;
            txtAltAz.Size = new Size(80, 23);
            lblRADec.AutoSize = true;
            lblRADec.Location = new Point(140, 36);
            lblRADec.Name = "lblRADec";
            lblRADec.Text = "RA/Dec";
            txtRADec.Location = new Point(194, 33);
            txtRADec.Name = "txtRADec";
            txtRADec.ReadOnly = true;
            txtRADec.Size = new Size(120, 23);
            txtItemDescription.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            txtItemDescription.Location = new Point(324, 36);
            txtItemDescription.Name = "txtItemDescription";
            txtItemDescription.ReadOnly = true;
            txtItemDescription.Size = new Size(850, 23);
            // 
            // pnlDisplay: what the chart shows. The options without a handler of their own redraw
            // the chart through chkDisplayCelestialEquator_CheckStateChanged.
            // 
            pnlDisplay.AutoScroll = true;
            pnlDisplay.Dock = DockStyle.Left;
            pnlDisplay.Name = "pnlDisplay";
            pnlDisplay.Size = new Size(200, 700);
            lblStarsToMag.AutoSize = true;
            lblStarsToMag.Location = new Point(4, 8);
            lblStarsToMag.Text = "Stars to mag";
            txtDisplayStarsToMag.Location = new Point(100, 5);
            txtDisplayStarsToMag.Name = "txtDisplayStarsToMag";
            txtDisplayStarsToMag.Size = new Size(40, 23);
            txtDisplayStarsToMag.Text = "6";
            starMagLimit.Location = new Point(144, 4);
            starMagLimit.Name = "starMagLimit";
            starMagLimit.Size = new Size(44, 25);
            starMagLimit.Text = "Set";
            starMagLimit.Click += starMagLimit_Click;
            lblStarNamesToMag.AutoSize = true;
            lblStarNamesToMag.Location = new Point(4, 36);
            lblStarNamesToMag.Text = "Names to mag";
            txtDisplayStarNamesToMag.Location = new Point(100, 33);
            txtDisplayStarNamesToMag.Name = "txtDisplayStarNamesToMag";
            txtDisplayStarNamesToMag.Size = new Size(40, 23);
            txtDisplayStarNamesToMag.Text = "1.5";
            starNameLimit.Location = new Point(144, 32);
            starNameLimit.Name = "starNameLimit";
            starNameLimit.Size = new Size(44, 25);
            starNameLimit.Text = "Set";
            starNameLimit.Click += starNameLimit_Click;
            pnlDisplay.Controls.AddRange(new Control[] { lblStarsToMag, txtDisplayStarsToMag, starMagLimit, lblStarNamesToMag, txtDisplayStarNamesToMag, starNameLimit });
            int optionY = 62;
            void Option(CheckBox pBox, string pName, string pText, bool pChecked)
            {
                pBox.AutoSize = true;
                pBox.Checked = pChecked;
                pBox.Location = new Point(6, optionY);
                pBox.Name = pName;
                pBox.Text = pText;
                optionY += 21;
                pnlDisplay.Controls.Add(pBox);
            }
            Option(chkDisplayStars, "chkDisplayStars", "Stars", true);
            Option(chkDisplayStarNames, "chkDisplayStarNames", "Star names", true);
            Option(chkDisplaySkyscanAlign, "chkDisplaySkyscanAlign", "Alignment stars", false);
            Option(chkDisplayConstShapes, "chkDisplayConstShapes", "Constellation figures", true);
            Option(chkDisplayConstNames, "chkDisplayConstNames", "Constellation names", true);
            Option(chkDisplayMilkyWay, "chkDisplayMilkyWay", "Milky Way", true);
            Option(chkDisplayAxisGrid, "chkDisplayAxisGrid", "Axes", true);
            Option(chkDisplayAltAzLines, "chkDisplayAltAzLines", "Alt/Az grid", false);
            Option(chkDisplayRADecGrid, "chkDisplayRADecGrid", "RA/Dec grid", false);
            Option(chkDisplayEcliptic, "chkDisplayEcliptic", "Ecliptic", true);
            Option(chkDisplayCelestialEquator, "chkDisplayCelestialEquator", "Celestial equator", false);
            Option(_chkDisplayCelestialPoles, "chkDisplayCelestialPoles", "Celestial poles", true);
            Option(_chkDisplayHorizon, "chkDisplayHorizon", "My horizon", false);
            Option(chkDisplayMessier, "chkDisplayMessier", "Messier", true);
            Option(chkDisplayCaldwell, "chkDisplayCaldwell", "Caldwell", false);
            Option(chkDisplayNGC, "chkDisplayNGC", "NGC/IC", false);
            Option(chkDisplayNGCBest, "chkDisplayNGCBest", "NGC best", false);
            Option(chkDisplayMyObjects, "chkDisplayMyObjects", "My objects", false);
            Option(chkDisplayBrightQuasars, "chkDisplayBrightQuasars", "Bright quasars", false);
            Option(chkDisplayG2Vstars, "chkDisplayG2Vstars", "G2V stars", false);
            Option(chkDisplayMeteorShowers, "chkDisplayMeteorShowers", "Meteor shower radiants", false);
            Option(chkDisplayComets, "chkDisplayComets", "Comets", false);
            Option(chkDisplayPlanets, "chkDisplayPlanets", "Planets", true);
            Option(chkDisplaySun, "chkDisplaySun", "Sun", true);
            Option(chkDisplayMoon, "chkDisplayMoon", "Moon", true);
            Option(chkDisplaySizeMagDSO, "chkDisplaySizeMagDSO", "Size and magnitude", false);
            Option(chkDisplayMoonPresence, "chkDisplayMoonPresence", "Moon panel", true);
            Option(chkDisplayObjectImage, "chkDisplayObjectImage", "Object image", false);
            Option(chkDisplayASCOMScopeStatus, "chkDisplayASCOMScopeStatus", "Mount status", false);
            Option(chkDisplayBlackOnWhite, "chkDisplayBlackOnWhite", "Black on white", false);
            foreach (CheckBox redraw in new[] { chkDisplayStars, chkDisplayStarNames, chkDisplaySkyscanAlign, chkDisplayConstShapes, chkDisplayConstNames, chkDisplayMilkyWay, chkDisplayAxisGrid, chkDisplayAltAzLines, chkDisplayRADecGrid, chkDisplayEcliptic, chkDisplayMessier, chkDisplayCaldwell, chkDisplayNGC, chkDisplayNGCBest, chkDisplayMyObjects, chkDisplayBrightQuasars, chkDisplayG2Vstars, chkDisplayComets, chkDisplayPlanets, chkDisplaySun, chkDisplayMoon })
                redraw.CheckStateChanged += chkDisplayCelestialEquator_CheckStateChanged;
            chkDisplayCelestialEquator.CheckStateChanged += chkDisplayCelestialEquator_CheckStateChanged;
            chkDisplayMeteorShowers.CheckStateChanged += chkDisplayMeteorShowers_CheckStateChanged;
            chkDisplaySizeMagDSO.CheckStateChanged += chkDisplaySizeMagDSO_CheckStateChanged;
            chkDisplaySizeMagDSO.Click += chkDisplaySizeMagDSO_Click;
            chkDisplayMoonPresence.CheckStateChanged += chkDisplayMoonPresence_CheckStateChanged;
            chkDisplayMoonPresence.Click += chkDisplayMoonPresence_Click;
            chkDisplayObjectImage.CheckStateChanged += chkDisplayObjectImage_CheckStateChanged;
            chkDisplayObjectImage.Click += chkDisplayObjectImage_Click;
            chkDisplayASCOMScopeStatus.CheckStateChanged += chkDisplayASCOMScopeStatus_CheckStateChanged;
            chkDisplayASCOMScopeStatus.Click += chkDisplayASCOMScopeStatus_Click;
            chkDisplayMessier.Click += chkDisplayMessier_Click;
            chkDisplayEcliptic.Click += _chkDisplayEcliptic_Click;
            chkDisplayBrightQuasars.Click += _chkDisplayBrightQuasars_Click;
            _chkDisplayCelestialPoles.CheckStateChanged += _chkDisplayCelestialPoles_CheckStateChanged;
            _chkDisplayCelestialPoles.Click += _chkDisplayCelestialPoles_Click;
            _chkDisplayHorizon.CheckStateChanged += _chkDisplayHorizon_CheckStateChanged;
            _chkDisplayHorizon.Click += _chkDisplayHorizon_Click;
            // 
            // pnlRight: clocks, mount status, the Moon and the picture of the object under the pointer
            // 
            pnlRight.AutoScroll = true;
            pnlRight.Controls.AddRange(new Control[] { UCclocks, UCASCOMSummary, gbMoonPresence, gbObjectImage });
            pnlRight.Dock = DockStyle.Right;
            pnlRight.FlowDirection = FlowDirection.TopDown;
            pnlRight.Name = "pnlRight";
            pnlRight.Size = new Size(196, 700);
            pnlRight.WrapContents = false;
            UCclocks.Name = "UCclocks";
            UCASCOMSummary.Name = "UCASCOMSummary";
            gbMoonPresence.Controls.Add(picMoonPresence);
            gbMoonPresence.Name = "gbMoonPresence";
            gbMoonPresence.Size = new Size(174, 186);
            gbMoonPresence.Text = "Moon";
            picMoonPresence.BackColor = Color.Black;
            picMoonPresence.Location = new Point(12, 18);
            picMoonPresence.Name = "picMoonPresence";
            picMoonPresence.Size = new Size(150, 160);
            picMoonPresence.TabStop = false;
            gbObjectImage.Controls.Add(_gbDSOImage);
            gbObjectImage.Name = "gbObjectImage";
            gbObjectImage.Size = new Size(174, 220);
            _gbDSOImage.Controls.AddRange(new Control[] { LblNoImageAvailable, picObjectImage, LblImgMagSize });
            _gbDSOImage.Dock = DockStyle.Fill;
            _gbDSOImage.Name = "gbDSOImage";
            _gbDSOImage.Text = "Object";
            picObjectImage.Location = new Point(6, 18);
            picObjectImage.Name = "picObjectImage";
            picObjectImage.Size = new Size(162, 162);
            picObjectImage.SizeMode = PictureBoxSizeMode.Zoom;
            picObjectImage.TabStop = false;
            LblNoImageAvailable.AutoSize = true;
            LblNoImageAvailable.Location = new Point(30, 90);
            LblNoImageAvailable.Name = "LblNoImageAvailable";
            LblNoImageAvailable.Text = "No image available";
            LblNoImageAvailable.Visible = false;
            LblImgMagSize.AutoSize = true;
            LblImgMagSize.Location = new Point(6, 190);
            LblImgMagSize.Name = "LblImgMagSize";
            // 
            // toolStripScope: the mount
            // 
            toolStripScope.Items.AddRange(new ToolStripItem[] { btnConnectScope, toolStripSeparatorScope1, btnSlewScope, btnGotoSelectedObject, btnSlewToRAdec, toolStripSeparatorScope2, btnSyncSlope, BtnPlateSolveScopePos, toolStripSeparatorScope3, lblLastObjectSelected, ToolStripSeparatorSlew, _lblLastObjectSlewedTo });
            toolStripScope.Name = "toolStripScope";
            btnConnectScope.Name = "btnConnectScope";
            btnConnectScope.Text = "Mount";
            btnSlewScope.Name = "btnSlewScope";
            btnSlewScope.Text = "Slew";
            btnGotoSelectedObject.Name = "btnGotoSelectedObject";
            btnGotoSelectedObject.Text = "Go to object";
            btnGotoSelectedObject.Click += btnGotoSelectedObject_Click;
            btnSlewToRAdec.Name = "btnSlewToRAdec";
            btnSlewToRAdec.Text = "Slew to RA/Dec";
            btnSlewToRAdec.Click += btnSlewToRAdec_Click;
            btnSyncSlope.Name = "btnSyncSlope";
            btnSyncSlope.Text = "Sync";
            BtnPlateSolveScopePos.Name = "BtnPlateSolveScopePos";
            BtnPlateSolveScopePos.Text = "Plate solve mount position";
            BtnPlateSolveScopePos.Click += BtnPlateSolveScopePos_Click;
            foreach (ToolStripButton button in new[] { btnConnectScope, btnSlewScope, btnGotoSelectedObject, btnSlewToRAdec, btnSyncSlope, BtnPlateSolveScopePos })
                button.Paint += menubutton_Paint;
            lblLastObjectSelected.Name = "lblLastObjectSelected";
            _lblLastObjectSlewedTo.Name = "lblLastObjectSlewedTo";
            _lblLastObjectSlewedTo.Click += _lblLastObjectSlewedTo_Click;
            // 
            // statusStrip
            // 
            statusStrip.Items.AddRange(new ToolStripItem[] { lblScopePosition });
            statusStrip.Name = "statusStrip";
            lblScopePosition.Name = "lblScopePosition";
            lblScopePosition.Text = "Scope: No connection";
            // 
            // frmPlanisphere
            // 
            AutoScaleMode = AutoScaleMode.None;
            ClientSize = new Size(1180, 820);
            Controls.Add(picPlanisphere);
            Controls.Add(pnlRight);
            Controls.Add(pnlDisplay);
            Controls.Add(pnlTime);
            Controls.Add(toolStripScope);
            Controls.Add(statusStrip);
            Name = "frmPlanisphere";
            Text = "Planisphere";
            Load += frmPlanisphere_Load;
            Resize += frmPlanisphere_Resize;
            ((System.ComponentModel.ISupportInitialize)picPlanisphere).EndInit();
            ((System.ComponentModel.ISupportInitialize)picMoonPresence).EndInit();
            ((System.ComponentModel.ISupportInitialize)picObjectImage).EndInit();
            RightClickMenu.ResumeLayout(false);
            pnlTime.ResumeLayout(false);
            pnlTime.PerformLayout();
            pnlDisplay.ResumeLayout(false);
            pnlDisplay.PerformLayout();
            pnlRight.ResumeLayout(false);
            gbMoonPresence.ResumeLayout(false);
            gbObjectImage.ResumeLayout(false);
            _gbDSOImage.ResumeLayout(false);
            _gbDSOImage.PerformLayout();
            toolStripScope.ResumeLayout(false);
            toolStripScope.PerformLayout();
            statusStrip.ResumeLayout(false);
            statusStrip.PerformLayout();
            ResumeLayout(false);
            PerformLayout();
        }

        #endregion

        private ToolTip toolTip1;
        private Timer tmrNow;
        private Timer tmrShowScopePosition;
        private PictureBox picPlanisphere;
        private ContextMenuStrip RightClickMenu;
        private ToolStripMenuItem RightClickAddCurrObjectTargetList;
        private ToolStripMenuItem RightClickMenuTrackCurrObjectPos;
        private ToolStripMenuItem RightClickMenuSyncToCurrObject;
        private ToolStripMenuItem RightClickMenuShowCCDFOV;
        private ToolStripMenuItem _RightClickMenuDisplayObjects;
        private ToolStripMenuItem NGCBestToolStripMenuItem;
        private ToolStripSeparator RightClickMenuSeparator;
        private ToolStripMenuItem RightClickMenuToStartupViewReset;
        private ToolStripMenuItem RightClickMenuClearEverything;
        private Panel pnlTime;
        private DateTimePicker dtpDateLocal;
        private DateTimePicker dtpTimeLocal;
        private Button btnMinusMinutes;
        private Button btnAddMinutes;
        private CheckBox _chkSyncTimeToNow;
        private CheckBox chkSyncTimeToNow => _chkSyncTimeToNow;
        private Button cmdReset;
        private Button btnRotateChartAntiClockwise;
        private Button btnRotateChartClockwise;
        private Label lblZoomFactor;
        private Label lblAltAz;
        private TextBox txtAltAz;
        private Label lblRADec;
        private TextBox txtRADec;
        private TextBox txtItemDescription;
        private Panel pnlDisplay;
        private Label lblStarsToMag;
        private TextBox txtDisplayStarsToMag;
        private Button starMagLimit;
        private Label lblStarNamesToMag;
        private TextBox txtDisplayStarNamesToMag;
        private Button starNameLimit;
        private CheckBox chkDisplayStars;
        private CheckBox chkDisplayStarNames;
        private CheckBox chkDisplaySkyscanAlign;
        private CheckBox chkDisplayConstShapes;
        private CheckBox chkDisplayConstNames;
        private CheckBox chkDisplayMilkyWay;
        private CheckBox chkDisplayAxisGrid;
        private CheckBox chkDisplayAltAzLines;
        private CheckBox chkDisplayRADecGrid;
        private CheckBox chkDisplayEcliptic;
        private CheckBox chkDisplayCelestialEquator;
        private CheckBox _chkDisplayCelestialPoles;
        private CheckBox _chkDisplayHorizon;
        private CheckBox chkDisplayMessier;
        private CheckBox chkDisplayCaldwell;
        private CheckBox chkDisplayNGC;
        private CheckBox chkDisplayNGCBest;
        private CheckBox chkDisplayMyObjects;
        private CheckBox chkDisplayBrightQuasars;
        private CheckBox chkDisplayG2Vstars;
        private CheckBox chkDisplayMeteorShowers;
        private CheckBox chkDisplayComets;
        private CheckBox chkDisplayPlanets;
        private CheckBox chkDisplaySun;
        private CheckBox chkDisplayMoon;
        private CheckBox chkDisplaySizeMagDSO;
        private CheckBox chkDisplayMoonPresence;
        private CheckBox chkDisplayObjectImage;
        private CheckBox chkDisplayASCOMScopeStatus;
        private CheckBox chkDisplayBlackOnWhite;
        private FlowLayoutPanel pnlRight;
        private UCclocks UCclocks;
        private UCASCOMSummary UCASCOMSummary;
        private GroupBox gbMoonPresence;
        private PictureBox picMoonPresence;
        private Panel gbObjectImage;
        private GroupBox _gbDSOImage;
        private PictureBox picObjectImage;
        private Label LblNoImageAvailable;
        private Label LblImgMagSize;
        private ToolStrip toolStripScope;
        private ToolStripButton btnConnectScope;
        private ToolStripSeparator toolStripSeparatorScope1;
        private ToolStripButton btnSlewScope;
        private ToolStripButton btnGotoSelectedObject;
        private ToolStripButton btnSlewToRAdec;
        private ToolStripSeparator toolStripSeparatorScope2;
        private ToolStripButton btnSyncSlope;
        private ToolStripButton BtnPlateSolveScopePos;
        private ToolStripSeparator toolStripSeparatorScope3;
        private ToolStripLabel lblLastObjectSelected;
        private ToolStripSeparator ToolStripSeparatorSlew;
        private ToolStripLabel _lblLastObjectSlewedTo;
        private ToolStripLabel lblLastObjectSlewedTo => _lblLastObjectSlewedTo;
        private StatusStrip statusStrip;
        private ToolStripStatusLabel lblScopePosition;
    }
}
