using System.Drawing;
using System.Windows.Forms;

namespace astro
{
    partial class FrmChartAltAzView
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            panelTop = new Panel();
            dtpDateLocal = new DateTimePicker();
            dtpTimeLocal = new DateTimePicker();
            _chkSyncTimeToNow = new CheckBox();
            lblView = new Label();
            nESWview = new DomainUpDown();
            lblStarsToMag = new Label();
            txtDisplayStarsToMag = new TextBox();
            lblStarNamesToMag = new Label();
            txtDisplayStarNamesToMag = new TextBox();
            txtRADec = new TextBox();
            _txtDebug2 = new TextBox();
            toolStripLayers = new ToolStrip();
            showStars = new ToolStripButton();
            showStarNames = new ToolStripButton();
            showConstShape = new ToolStripButton();
            showConstBorder = new ToolStripButton();
            showAltAzGrid = new ToolStripButton();
            showRADecGrid = new ToolStripButton();
            showPlanets = new ToolStripButton();
            btnShowSun = new ToolStripButton();
            btnShowMoon = new ToolStripButton();
            btnShowEcliptic = new ToolStripButton();
            btnShowMessier = new ToolStripButton();
            btnShowCaldwell = new ToolStripButton();
            btnShowNGC = new ToolStripButton();
            btnShowNGCBest = new ToolStripButton();
            btnShowMyObjects = new ToolStripButton();
            toolStripScope = new ToolStrip();
            btnGotoSelectedObject = new ToolStripButton();
            btnSlewToRAdec = new ToolStripButton();
            BtnPlateSolveScopePos = new ToolStripButton();
            lblLastObjectSelected = new ToolStripLabel();
            picAltAzChart = new PictureBox();
            _RightClickMenu = new ContextMenuStrip(components);
            menuDisplayConstNames = new ToolStripMenuItem();
            menuDisplayG2VStars = new ToolStripMenuItem();
            menuDisplayQuasars = new ToolStripMenuItem();
            menuDisplaySkyScanAlignStars = new ToolStripMenuItem();
            menuDisplayCelestialEquator = new ToolStripMenuItem();
            _menuDisplayCelestialPoles = new ToolStripMenuItem();
            _chkDisplayHorizon = new ToolStripMenuItem();
            chkDisplaySizeMagDSO = new ToolStripMenuItem();
            chkDisplayObjectImage = new ToolStripMenuItem();
            chkDisplayBlackOnWhite = new ToolStripMenuItem();
            gbObjectImage = new GroupBox();
            tmrNow = new Timer(components);
            panelTop.SuspendLayout();
            toolStripLayers.SuspendLayout();
            toolStripScope.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)picAltAzChart).BeginInit();
            _RightClickMenu.SuspendLayout();
            SuspendLayout();
            // 
            // panelTop
            // 
            panelTop.Controls.Add(dtpDateLocal);
            panelTop.Controls.Add(dtpTimeLocal);
            panelTop.Controls.Add(_chkSyncTimeToNow);
            panelTop.Controls.Add(lblView);
            panelTop.Controls.Add(nESWview);
            panelTop.Controls.Add(lblStarsToMag);
            panelTop.Controls.Add(txtDisplayStarsToMag);
            panelTop.Controls.Add(lblStarNamesToMag);
            panelTop.Controls.Add(txtDisplayStarNamesToMag);
            panelTop.Controls.Add(txtRADec);
            panelTop.Controls.Add(_txtDebug2);
            panelTop.Dock = DockStyle.Top;
            panelTop.Name = "panelTop";
            panelTop.Size = new Size(1000, 32);
            panelTop.TabIndex = 0;
            // 
            // dtpDateLocal
            // 
            dtpDateLocal.Format = DateTimePickerFormat.Short;
            dtpDateLocal.Location = new Point(4, 5);
            dtpDateLocal.Name = "dtpDateLocal";
            dtpDateLocal.Size = new Size(110, 22);
            dtpDateLocal.TabIndex = 0;
            dtpDateLocal.ValueChanged += dtpLocal_ValueChanged;
            // 
            // dtpTimeLocal
            // 
            dtpTimeLocal.CustomFormat = "HH:mm:ss";
            dtpTimeLocal.Format = DateTimePickerFormat.Custom;
            dtpTimeLocal.Location = new Point(118, 5);
            dtpTimeLocal.Name = "dtpTimeLocal";
            dtpTimeLocal.ShowUpDown = true;
            dtpTimeLocal.Size = new Size(90, 22);
            dtpTimeLocal.TabIndex = 1;
            dtpTimeLocal.ValueChanged += dtpLocal_ValueChanged;
            // 
            // _chkSyncTimeToNow
            // 
            _chkSyncTimeToNow.AutoSize = true;
            _chkSyncTimeToNow.Location = new Point(214, 7);
            _chkSyncTimeToNow.Name = "_chkSyncTimeToNow";
            _chkSyncTimeToNow.TabIndex = 2;
            _chkSyncTimeToNow.Text = "Now";
            _chkSyncTimeToNow.CheckedChanged += _chkSyncTimeToNow_CheckedChanged;
            // 
            // lblView
            // 
            lblView.AutoSize = true;
            lblView.Location = new Point(276, 9);
            lblView.Name = "lblView";
            lblView.Text = "View:";
            // 
            // nESWview
            // 
            nESWview.Items.Add("North");
            nESWview.Items.Add("East");
            nESWview.Items.Add("South");
            nESWview.Items.Add("West");
            nESWview.Location = new Point(316, 5);
            nESWview.Name = "nESWview";
            nESWview.ReadOnly = true;
            nESWview.SelectedIndex = 2;
            nESWview.Size = new Size(70, 22);
            nESWview.TabIndex = 3;
            nESWview.SelectedItemChanged += nESWview_SelectedItemChanged;
            // 
            // lblStarsToMag
            // 
            lblStarsToMag.AutoSize = true;
            lblStarsToMag.Location = new Point(398, 9);
            lblStarsToMag.Name = "lblStarsToMag";
            lblStarsToMag.Text = "Stars to mag:";
            // 
            // txtDisplayStarsToMag
            // 
            txtDisplayStarsToMag.Location = new Point(478, 5);
            txtDisplayStarsToMag.Name = "txtDisplayStarsToMag";
            txtDisplayStarsToMag.Size = new Size(36, 22);
            txtDisplayStarsToMag.TabIndex = 4;
            txtDisplayStarsToMag.Text = "6.0";
            txtDisplayStarsToMag.Validated += displayOption_Changed;
            // 
            // lblStarNamesToMag
            // 
            lblStarNamesToMag.AutoSize = true;
            lblStarNamesToMag.Location = new Point(522, 9);
            lblStarNamesToMag.Name = "lblStarNamesToMag";
            lblStarNamesToMag.Text = "Names to mag:";
            // 
            // txtDisplayStarNamesToMag
            // 
            txtDisplayStarNamesToMag.Location = new Point(612, 5);
            txtDisplayStarNamesToMag.Name = "txtDisplayStarNamesToMag";
            txtDisplayStarNamesToMag.Size = new Size(36, 22);
            txtDisplayStarNamesToMag.TabIndex = 5;
            txtDisplayStarNamesToMag.Text = "2.0";
            txtDisplayStarNamesToMag.Validated += displayOption_Changed;
            // 
            // txtRADec
            // 
            txtRADec.Location = new Point(660, 5);
            txtRADec.Name = "txtRADec";
            txtRADec.ReadOnly = true;
            txtRADec.Size = new Size(130, 22);
            txtRADec.TabIndex = 6;
            txtRADec.TabStop = false;
            // 
            // _txtDebug2
            // 
            _txtDebug2.Location = new Point(800, 5);
            _txtDebug2.Name = "_txtDebug2";
            _txtDebug2.Size = new Size(60, 22);
            _txtDebug2.Visible = false;
            _txtDebug2.TextChanged += _txtDebug2_TextChanged;
            // 
            // toolStripLayers
            // 
            toolStripLayers.Items.AddRange(new ToolStripItem[] {
            showStars, showStarNames, showConstShape, showConstBorder, showAltAzGrid, showRADecGrid, showPlanets,
            btnShowSun, btnShowMoon, btnShowEcliptic, btnShowMessier, btnShowCaldwell, btnShowNGC, btnShowNGCBest,
            btnShowMyObjects});
            toolStripLayers.Name = "toolStripLayers";
            toolStripLayers.TabIndex = 1;
            // 
            // showStars
            // 
            showStars.Checked = true;
            showStars.CheckOnClick = true;
            showStars.Name = "showStars";
            showStars.Text = "Stars";
            showStars.CheckedChanged += displayOption_Changed;
            // 
            // showStarNames
            // 
            showStarNames.Checked = true;
            showStarNames.CheckOnClick = true;
            showStarNames.Name = "showStarNames";
            showStarNames.Text = "Names";
            showStarNames.CheckedChanged += displayOption_Changed;
            // 
            // showConstShape
            // 
            showConstShape.Checked = true;
            showConstShape.CheckOnClick = true;
            showConstShape.Name = "showConstShape";
            showConstShape.Text = "Shapes";
            showConstShape.CheckedChanged += displayOption_Changed;
            // 
            // showConstBorder
            // 
            showConstBorder.CheckOnClick = true;
            showConstBorder.Name = "showConstBorder";
            showConstBorder.Text = "Borders";
            showConstBorder.CheckedChanged += displayOption_Changed;
            // 
            // showAltAzGrid
            // 
            showAltAzGrid.Checked = true;
            showAltAzGrid.CheckOnClick = true;
            showAltAzGrid.Name = "showAltAzGrid";
            showAltAzGrid.Text = "Alt/Az";
            showAltAzGrid.CheckedChanged += displayOption_Changed;
            // 
            // showRADecGrid
            // 
            showRADecGrid.CheckOnClick = true;
            showRADecGrid.Name = "showRADecGrid";
            showRADecGrid.Text = "RA/Dec";
            showRADecGrid.CheckedChanged += displayOption_Changed;
            // 
            // showPlanets
            // 
            showPlanets.Checked = true;
            showPlanets.CheckOnClick = true;
            showPlanets.Name = "showPlanets";
            showPlanets.Text = "Planets";
            showPlanets.CheckedChanged += displayOption_Changed;
            // 
            // btnShowSun
            // 
            btnShowSun.Checked = true;
            btnShowSun.CheckOnClick = true;
            btnShowSun.Name = "btnShowSun";
            btnShowSun.Text = "Sun";
            btnShowSun.CheckedChanged += displayOption_Changed;
            // 
            // btnShowMoon
            // 
            btnShowMoon.Checked = true;
            btnShowMoon.CheckOnClick = true;
            btnShowMoon.Name = "btnShowMoon";
            btnShowMoon.Text = "Moon";
            btnShowMoon.CheckedChanged += displayOption_Changed;
            // 
            // btnShowEcliptic
            // 
            btnShowEcliptic.CheckOnClick = true;
            btnShowEcliptic.Name = "btnShowEcliptic";
            btnShowEcliptic.Text = "Ecliptic";
            btnShowEcliptic.CheckedChanged += displayOption_Changed;
            // 
            // btnShowMessier
            // 
            btnShowMessier.Checked = true;
            btnShowMessier.CheckOnClick = true;
            btnShowMessier.Name = "btnShowMessier";
            btnShowMessier.Text = "Messier";
            btnShowMessier.CheckedChanged += displayOption_Changed;
            // 
            // btnShowCaldwell
            // 
            btnShowCaldwell.CheckOnClick = true;
            btnShowCaldwell.Name = "btnShowCaldwell";
            btnShowCaldwell.Text = "Caldwell";
            btnShowCaldwell.CheckedChanged += displayOption_Changed;
            // 
            // btnShowNGC
            // 
            btnShowNGC.CheckOnClick = true;
            btnShowNGC.Name = "btnShowNGC";
            btnShowNGC.Text = "NGC/IC";
            btnShowNGC.CheckedChanged += displayOption_Changed;
            // 
            // btnShowNGCBest
            // 
            btnShowNGCBest.CheckOnClick = true;
            btnShowNGCBest.Name = "btnShowNGCBest";
            btnShowNGCBest.Text = "NGC Best";
            btnShowNGCBest.CheckedChanged += displayOption_Changed;
            // 
            // btnShowMyObjects
            // 
            btnShowMyObjects.CheckOnClick = true;
            btnShowMyObjects.Name = "btnShowMyObjects";
            btnShowMyObjects.Text = "My Objects";
            btnShowMyObjects.CheckedChanged += displayOption_Changed;
            // 
            // toolStripScope
            // 
            toolStripScope.Items.AddRange(new ToolStripItem[] { btnGotoSelectedObject, btnSlewToRAdec, BtnPlateSolveScopePos, lblLastObjectSelected });
            toolStripScope.Name = "toolStripScope";
            toolStripScope.TabIndex = 2;
            // 
            // btnGotoSelectedObject
            // 
            btnGotoSelectedObject.Name = "btnGotoSelectedObject";
            btnGotoSelectedObject.Text = "Goto Object";
            btnGotoSelectedObject.Click += btnGotoSelectedObject_Click;
            // 
            // btnSlewToRAdec
            // 
            btnSlewToRAdec.Name = "btnSlewToRAdec";
            btnSlewToRAdec.Text = "Slew to RA/Dec";
            btnSlewToRAdec.Click += btnSlewToRAdec_Click;
            // 
            // BtnPlateSolveScopePos
            // 
            BtnPlateSolveScopePos.Name = "BtnPlateSolveScopePos";
            BtnPlateSolveScopePos.Text = "Plate Solve";
            BtnPlateSolveScopePos.Click += BtnPlateSolveScopePos_Click;
            // 
            // lblLastObjectSelected
            // 
            lblLastObjectSelected.Name = "lblLastObjectSelected";
            lblLastObjectSelected.Text = "";
            // 
            // picAltAzChart
            // 
            picAltAzChart.ContextMenuStrip = _RightClickMenu;
            picAltAzChart.Dock = DockStyle.Fill;
            picAltAzChart.Name = "picAltAzChart";
            picAltAzChart.TabIndex = 3;
            picAltAzChart.TabStop = false;
            picAltAzChart.MouseMove += picAltAzChart_MouseMove;
            // 
            // _RightClickMenu
            // 
            _RightClickMenu.Items.AddRange(new ToolStripItem[] {
            menuDisplayConstNames, menuDisplayG2VStars, menuDisplayQuasars, menuDisplaySkyScanAlignStars,
            menuDisplayCelestialEquator, _menuDisplayCelestialPoles, _chkDisplayHorizon, chkDisplaySizeMagDSO,
            chkDisplayObjectImage, chkDisplayBlackOnWhite});
            _RightClickMenu.Name = "_RightClickMenu";
            _RightClickMenu.Closed += _RightClickMenu_Closed;
            // 
            // menuDisplayConstNames
            // 
            menuDisplayConstNames.Checked = true;
            menuDisplayConstNames.CheckOnClick = true;
            menuDisplayConstNames.Name = "menuDisplayConstNames";
            menuDisplayConstNames.Text = "Constellation Names";
            menuDisplayConstNames.CheckedChanged += displayOption_Changed;
            // 
            // menuDisplayG2VStars
            // 
            menuDisplayG2VStars.CheckOnClick = true;
            menuDisplayG2VStars.Name = "menuDisplayG2VStars";
            menuDisplayG2VStars.Text = "G2V Stars";
            menuDisplayG2VStars.CheckedChanged += displayOption_Changed;
            // 
            // menuDisplayQuasars
            // 
            menuDisplayQuasars.CheckOnClick = true;
            menuDisplayQuasars.Name = "menuDisplayQuasars";
            menuDisplayQuasars.Text = "Quasars";
            menuDisplayQuasars.CheckedChanged += displayOption_Changed;
            // 
            // menuDisplaySkyScanAlignStars
            // 
            menuDisplaySkyScanAlignStars.CheckOnClick = true;
            menuDisplaySkyScanAlignStars.Name = "menuDisplaySkyScanAlignStars";
            menuDisplaySkyScanAlignStars.Text = "SkyScan Align Stars";
            menuDisplaySkyScanAlignStars.CheckedChanged += displayOption_Changed;
            // 
            // menuDisplayCelestialEquator
            // 
            menuDisplayCelestialEquator.CheckOnClick = true;
            menuDisplayCelestialEquator.Name = "menuDisplayCelestialEquator";
            menuDisplayCelestialEquator.Text = "Celestial Equator";
            menuDisplayCelestialEquator.CheckedChanged += displayOption_Changed;
            // 
            // _menuDisplayCelestialPoles
            // 
            _menuDisplayCelestialPoles.Checked = true;
            _menuDisplayCelestialPoles.CheckOnClick = true;
            _menuDisplayCelestialPoles.Name = "_menuDisplayCelestialPoles";
            _menuDisplayCelestialPoles.Text = "Celestial Poles";
            _menuDisplayCelestialPoles.Click += _menuDisplayCelestialPoles_Click;
            // 
            // _chkDisplayHorizon
            // 
            _chkDisplayHorizon.Checked = true;
            _chkDisplayHorizon.CheckOnClick = true;
            _chkDisplayHorizon.CheckState = CheckState.Checked;
            _chkDisplayHorizon.Name = "_chkDisplayHorizon";
            _chkDisplayHorizon.Text = "My Horizon";
            _chkDisplayHorizon.CheckStateChanged += _chkDisplayHorizon_CheckStateChanged;
            // 
            // chkDisplaySizeMagDSO
            // 
            chkDisplaySizeMagDSO.CheckOnClick = true;
            chkDisplaySizeMagDSO.Name = "chkDisplaySizeMagDSO";
            chkDisplaySizeMagDSO.Text = "Object Size and Magnitude";
            chkDisplaySizeMagDSO.CheckedChanged += displayOption_Changed;
            // 
            // chkDisplayObjectImage
            // 
            chkDisplayObjectImage.CheckOnClick = true;
            chkDisplayObjectImage.Name = "chkDisplayObjectImage";
            chkDisplayObjectImage.Text = "Object Image";
            chkDisplayObjectImage.CheckedChanged += displayOption_Changed;
            // 
            // chkDisplayBlackOnWhite
            // 
            chkDisplayBlackOnWhite.CheckOnClick = true;
            chkDisplayBlackOnWhite.Name = "chkDisplayBlackOnWhite";
            chkDisplayBlackOnWhite.Text = "Black on White";
            chkDisplayBlackOnWhite.CheckedChanged += chkDisplayBlackOnWhite_CheckedChanged;
            // 
            // gbObjectImage
            // 
            gbObjectImage.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            gbObjectImage.Location = new Point(830, 70);
            gbObjectImage.Name = "gbObjectImage";
            gbObjectImage.Size = new Size(160, 160);
            gbObjectImage.TabStop = false;
            gbObjectImage.Text = "Object Image";
            gbObjectImage.Visible = false;
            // 
            // tmrNow
            // 
            tmrNow.Tick += tmrNow_Tick;
            // 
            // FrmChartAltAzView
            // 
            AutoScaleMode = AutoScaleMode.None;
            ClientSize = new Size(1000, 700);
            Controls.Add(gbObjectImage);
            Controls.Add(picAltAzChart);
            Controls.Add(toolStripScope);
            Controls.Add(toolStripLayers);
            Controls.Add(panelTop);
            Name = "FrmChartAltAzView";
            Text = "Altitude & Azimuth";
            Load += FrmChartAltAzView_Load;
            Resize += FrmChartAltAzView_Resize;
            panelTop.ResumeLayout(false);
            panelTop.PerformLayout();
            toolStripLayers.ResumeLayout(false);
            toolStripLayers.PerformLayout();
            toolStripScope.ResumeLayout(false);
            toolStripScope.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)picAltAzChart).EndInit();
            _RightClickMenu.ResumeLayout(false);
            ResumeLayout(false);
            PerformLayout();
        }

        #endregion

        private Panel panelTop;
        private DateTimePicker dtpDateLocal;
        private DateTimePicker dtpTimeLocal;
        private CheckBox _chkSyncTimeToNow;
        private Label lblView;
        private DomainUpDown nESWview;
        private Label lblStarsToMag;
        private TextBox txtDisplayStarsToMag;
        private Label lblStarNamesToMag;
        private TextBox txtDisplayStarNamesToMag;
        private TextBox txtRADec;
        private TextBox _txtDebug2;
        private ToolStrip toolStripLayers;
        private ToolStripButton showStars;
        private ToolStripButton showStarNames;
        private ToolStripButton showConstShape;
        private ToolStripButton showConstBorder;
        private ToolStripButton showAltAzGrid;
        private ToolStripButton showRADecGrid;
        private ToolStripButton showPlanets;
        private ToolStripButton btnShowSun;
        private ToolStripButton btnShowMoon;
        private ToolStripButton btnShowEcliptic;
        private ToolStripButton btnShowMessier;
        private ToolStripButton btnShowCaldwell;
        private ToolStripButton btnShowNGC;
        private ToolStripButton btnShowNGCBest;
        private ToolStripButton btnShowMyObjects;
        private ToolStrip toolStripScope;
        private ToolStripButton btnGotoSelectedObject;
        private ToolStripButton btnSlewToRAdec;
        private ToolStripButton BtnPlateSolveScopePos;
        private ToolStripLabel lblLastObjectSelected;
        private PictureBox picAltAzChart;
        private ContextMenuStrip _RightClickMenu;
        private ToolStripMenuItem menuDisplayConstNames;
        private ToolStripMenuItem menuDisplayG2VStars;
        private ToolStripMenuItem menuDisplayQuasars;
        private ToolStripMenuItem menuDisplaySkyScanAlignStars;
        private ToolStripMenuItem menuDisplayCelestialEquator;
        private ToolStripMenuItem _menuDisplayCelestialPoles;
        private ToolStripMenuItem _chkDisplayHorizon;
        private ToolStripMenuItem chkDisplaySizeMagDSO;
        private ToolStripMenuItem chkDisplayObjectImage;
        private ToolStripMenuItem chkDisplayBlackOnWhite;
        private GroupBox gbObjectImage;
        private Timer tmrNow;
    }
}
