using System.Drawing;
using System.Windows.Forms;

namespace AWBCelestialSphere {
    partial class frmGlobePreferences {

        private System.ComponentModel.IContainer components;

        protected override void Dispose(bool disposing) {
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        private void InitializeComponent() {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmGlobePreferences));
            this.chkShowLatAndLongSliders = new System.Windows.Forms.CheckBox();
            this.label1 = new System.Windows.Forms.Label();
            this.BtnFacingLongLatLineColour = new System.Windows.Forms.Button();
            this.BtnHiddenLongLatLineColour = new System.Windows.Forms.Button();
            this.pbFacingLongLatLineColour = new System.Windows.Forms.PictureBox();
            this.pbHiddenLongLatLineColour = new System.Windows.Forms.PictureBox();
            this.pbFacingCountryColour = new System.Windows.Forms.PictureBox();
            this.BtnFacingCountryColour = new System.Windows.Forms.Button();
            this.pbHiddenCountryColour = new System.Windows.Forms.PictureBox();
            this.BtnHiddenCountryColour = new System.Windows.Forms.Button();
            this.pbCountryBorderColour = new System.Windows.Forms.PictureBox();
            this.BtnCountryBorderColour = new System.Windows.Forms.Button();
            this.numFacingLongLatLineWidth = new System.Windows.Forms.NumericUpDown();
            this.label2 = new System.Windows.Forms.Label();
            this.label3 = new System.Windows.Forms.Label();
            this.numHiddenLongLatLineWidth = new System.Windows.Forms.NumericUpDown();
            this.BtnReset = new System.Windows.Forms.Button();
            this.label4 = new System.Windows.Forms.Label();
            this.label5 = new System.Windows.Forms.Label();
            this.numGlobeLongitudeOrigin = new System.Windows.Forms.NumericUpDown();
            this.numGlobeTilt = new System.Windows.Forms.NumericUpDown();
            this.label6 = new System.Windows.Forms.Label();
            this.label7 = new System.Windows.Forms.Label();
            this.tabControl1 = new System.Windows.Forms.TabControl();
            this.tabPageEarthView = new System.Windows.Forms.TabPage();
            this.ChkShowAxisTilt = new System.Windows.Forms.CheckBox();
            this.ChkShowLatitudeLabels = new System.Windows.Forms.CheckBox();
            this.ChkShowLongitudeLabels = new System.Windows.Forms.CheckBox();
            this.tabPageObserverView = new System.Windows.Forms.TabPage();
            this.label11 = new System.Windows.Forms.Label();
            this.nudObserverPlaneLineWidth = new System.Windows.Forms.NumericUpDown();
            this.label10 = new System.Windows.Forms.Label();
            this.nudObserverAltAzLineWidth = new System.Windows.Forms.NumericUpDown();
            this.BtnObserverAltAzLineColour = new System.Windows.Forms.Button();
            this.pbObserverAltAzLineColour = new System.Windows.Forms.PictureBox();
            this.BtnObserverPlaneLineColour = new System.Windows.Forms.Button();
            this.pbObserverPlaneLineColour = new System.Windows.Forms.PictureBox();
            this.cbObserverPlaneFill = new System.Windows.Forms.CheckBox();
            this.label8 = new System.Windows.Forms.Label();
            this.numObserverPlaneDefaultTilt = new System.Windows.Forms.NumericUpDown();
            this.label9 = new System.Windows.Forms.Label();
            this.BtnObserverPlaneFillColour = new System.Windows.Forms.Button();
            this.pbObserverPlaneFillColour = new System.Windows.Forms.PictureBox();
            this.tabPageCommon = new System.Windows.Forms.TabPage();
            this.label12 = new System.Windows.Forms.Label();
            this.nudEarthCircleLineWidth = new System.Windows.Forms.NumericUpDown();
            this.BtnEarthCircleColour = new System.Windows.Forms.Button();
            this.pbEarthCircleColour = new System.Windows.Forms.PictureBox();
            this.txtLabelFontExample = new System.Windows.Forms.TextBox();
            this.BtnSelectlabelFont = new System.Windows.Forms.Button();
            this.BtnSelectLabelTextColur = new System.Windows.Forms.Button();
            this.pbLabelColour = new System.Windows.Forms.PictureBox();
            this.colorDialog = new System.Windows.Forms.ColorDialog();
            this.fontDialog = new System.Windows.Forms.FontDialog();
            ((System.ComponentModel.ISupportInitialize)(this.pbFacingLongLatLineColour)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbHiddenLongLatLineColour)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbFacingCountryColour)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbHiddenCountryColour)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbCountryBorderColour)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.numFacingLongLatLineWidth)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.numHiddenLongLatLineWidth)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.numGlobeLongitudeOrigin)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.numGlobeTilt)).BeginInit();
            this.tabControl1.SuspendLayout();
            this.tabPageEarthView.SuspendLayout();
            this.tabPageObserverView.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nudObserverPlaneLineWidth)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nudObserverAltAzLineWidth)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbObserverAltAzLineColour)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbObserverPlaneLineColour)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.numObserverPlaneDefaultTilt)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbObserverPlaneFillColour)).BeginInit();
            this.tabPageCommon.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nudEarthCircleLineWidth)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbEarthCircleColour)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbLabelColour)).BeginInit();
            this.SuspendLayout();
            // 
            // chkShowLatAndLongSliders
            // 
            this.chkShowLatAndLongSliders.AutoSize = true;
            this.chkShowLatAndLongSliders.Location = new System.Drawing.Point(12, 73);
            this.chkShowLatAndLongSliders.Name = "chkShowLatAndLongSliders";
            this.chkShowLatAndLongSliders.Size = new System.Drawing.Size(339, 21);
            this.chkShowLatAndLongSliders.TabIndex = 0;
            this.chkShowLatAndLongSliders.Text = "Show Latitude and Longitude track bar slider controls";
            this.chkShowLatAndLongSliders.UseVisualStyleBackColor = true;
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(12, 10);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(563, 51);
            this.label1.TabIndex = 1;
            this.label1.Text = resources.GetString("label1.Text");
            // 
            // BtnFacingLongLatLineColour
            // 
            this.BtnFacingLongLatLineColour.Location = new System.Drawing.Point(6, 14);
            this.BtnFacingLongLatLineColour.Name = "BtnFacingLongLatLineColour";
            this.BtnFacingLongLatLineColour.Size = new System.Drawing.Size(353, 32);
            this.BtnFacingLongLatLineColour.TabIndex = 2;
            this.BtnFacingLongLatLineColour.Text = "Select Facing hemisphere longitude && latitude line colour";
            this.BtnFacingLongLatLineColour.UseVisualStyleBackColor = true;
            this.BtnFacingLongLatLineColour.Click += new System.EventHandler(this.BtnFacingLongLatLineColour_Click);
            // 
            // BtnHiddenLongLatLineColour
            // 
            this.BtnHiddenLongLatLineColour.Location = new System.Drawing.Point(6, 52);
            this.BtnHiddenLongLatLineColour.Name = "BtnHiddenLongLatLineColour";
            this.BtnHiddenLongLatLineColour.Size = new System.Drawing.Size(353, 32);
            this.BtnHiddenLongLatLineColour.TabIndex = 3;
            this.BtnHiddenLongLatLineColour.Text = "Select Hidden hemisphere longitude && latitude line colour";
            this.BtnHiddenLongLatLineColour.UseVisualStyleBackColor = true;
            this.BtnHiddenLongLatLineColour.Click += new System.EventHandler(this.BtnHiddenLongLatLineColour_Click);
            // 
            // pbFacingLongLatLineColour
            // 
            this.pbFacingLongLatLineColour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pbFacingLongLatLineColour.Location = new System.Drawing.Point(367, 15);
            this.pbFacingLongLatLineColour.Name = "pbFacingLongLatLineColour";
            this.pbFacingLongLatLineColour.Size = new System.Drawing.Size(70, 32);
            this.pbFacingLongLatLineColour.TabIndex = 4;
            this.pbFacingLongLatLineColour.TabStop = false;
            // 
            // pbHiddenLongLatLineColour
            // 
            this.pbHiddenLongLatLineColour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pbHiddenLongLatLineColour.Location = new System.Drawing.Point(367, 52);
            this.pbHiddenLongLatLineColour.Name = "pbHiddenLongLatLineColour";
            this.pbHiddenLongLatLineColour.Size = new System.Drawing.Size(70, 32);
            this.pbHiddenLongLatLineColour.TabIndex = 5;
            this.pbHiddenLongLatLineColour.TabStop = false;
            // 
            // pbFacingCountryColour
            // 
            this.pbFacingCountryColour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pbFacingCountryColour.Location = new System.Drawing.Point(367, 90);
            this.pbFacingCountryColour.Name = "pbFacingCountryColour";
            this.pbFacingCountryColour.Size = new System.Drawing.Size(70, 32);
            this.pbFacingCountryColour.TabIndex = 7;
            this.pbFacingCountryColour.TabStop = false;
            // 
            // BtnFacingCountryColour
            // 
            this.BtnFacingCountryColour.Location = new System.Drawing.Point(6, 90);
            this.BtnFacingCountryColour.Name = "BtnFacingCountryColour";
            this.BtnFacingCountryColour.Size = new System.Drawing.Size(353, 32);
            this.BtnFacingCountryColour.TabIndex = 6;
            this.BtnFacingCountryColour.Text = "Select Facing hemisphere country colour";
            this.BtnFacingCountryColour.UseVisualStyleBackColor = true;
            this.BtnFacingCountryColour.Click += new System.EventHandler(this.BtnFacingCountryColour_Click);
            // 
            // pbHiddenCountryColour
            // 
            this.pbHiddenCountryColour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pbHiddenCountryColour.Location = new System.Drawing.Point(367, 128);
            this.pbHiddenCountryColour.Name = "pbHiddenCountryColour";
            this.pbHiddenCountryColour.Size = new System.Drawing.Size(70, 32);
            this.pbHiddenCountryColour.TabIndex = 9;
            this.pbHiddenCountryColour.TabStop = false;
            // 
            // BtnHiddenCountryColour
            // 
            this.BtnHiddenCountryColour.Location = new System.Drawing.Point(6, 128);
            this.BtnHiddenCountryColour.Name = "BtnHiddenCountryColour";
            this.BtnHiddenCountryColour.Size = new System.Drawing.Size(353, 32);
            this.BtnHiddenCountryColour.TabIndex = 8;
            this.BtnHiddenCountryColour.Text = "Select Hidden hemisphere country colour";
            this.BtnHiddenCountryColour.UseVisualStyleBackColor = true;
            this.BtnHiddenCountryColour.Click += new System.EventHandler(this.BtnHiddenCountryColour_Click);
            // 
            // pbCountryBorderColour
            // 
            this.pbCountryBorderColour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pbCountryBorderColour.Location = new System.Drawing.Point(367, 166);
            this.pbCountryBorderColour.Name = "pbCountryBorderColour";
            this.pbCountryBorderColour.Size = new System.Drawing.Size(70, 32);
            this.pbCountryBorderColour.TabIndex = 11;
            this.pbCountryBorderColour.TabStop = false;
            // 
            // BtnCountryBorderColour
            // 
            this.BtnCountryBorderColour.Location = new System.Drawing.Point(6, 166);
            this.BtnCountryBorderColour.Name = "BtnCountryBorderColour";
            this.BtnCountryBorderColour.Size = new System.Drawing.Size(353, 32);
            this.BtnCountryBorderColour.TabIndex = 10;
            this.BtnCountryBorderColour.Text = "Select Country border colour";
            this.BtnCountryBorderColour.UseVisualStyleBackColor = true;
            this.BtnCountryBorderColour.Click += new System.EventHandler(this.BtnCountryBorderColour_Click);
            // 
            // numFacingLongLatLineWidth
            // 
            this.numFacingLongLatLineWidth.Location = new System.Drawing.Point(515, 20);
            this.numFacingLongLatLineWidth.Maximum = new decimal(new int[] {
            5,
            0,
            0,
            0});
            this.numFacingLongLatLineWidth.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.numFacingLongLatLineWidth.Name = "numFacingLongLatLineWidth";
            this.numFacingLongLatLineWidth.Size = new System.Drawing.Size(40, 25);
            this.numFacingLongLatLineWidth.TabIndex = 12;
            this.numFacingLongLatLineWidth.Value = new decimal(new int[] {
            1,
            0,
            0,
            0});
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(443, 22);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(66, 17);
            this.label2.TabIndex = 13;
            this.label2.Text = "Line width";
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(443, 59);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(66, 17);
            this.label3.TabIndex = 15;
            this.label3.Text = "Line width";
            // 
            // numHiddenLongLatLineWidth
            // 
            this.numHiddenLongLatLineWidth.Location = new System.Drawing.Point(515, 57);
            this.numHiddenLongLatLineWidth.Maximum = new decimal(new int[] {
            5,
            0,
            0,
            0});
            this.numHiddenLongLatLineWidth.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.numHiddenLongLatLineWidth.Name = "numHiddenLongLatLineWidth";
            this.numHiddenLongLatLineWidth.Size = new System.Drawing.Size(40, 25);
            this.numHiddenLongLatLineWidth.TabIndex = 14;
            this.numHiddenLongLatLineWidth.Value = new decimal(new int[] {
            1,
            0,
            0,
            0});
            // 
            // BtnReset
            // 
            this.BtnReset.Location = new System.Drawing.Point(16, 525);
            this.BtnReset.Name = "BtnReset";
            this.BtnReset.Size = new System.Drawing.Size(196, 31);
            this.BtnReset.TabIndex = 16;
            this.BtnReset.Text = "Reset all to default values";
            this.BtnReset.UseVisualStyleBackColor = true;
            this.BtnReset.Click += new System.EventHandler(this.BtnReset_Click);
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Location = new System.Drawing.Point(182, 221);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(168, 17);
            this.label4.TabIndex = 17;
            this.label4.Text = "Default globe tilt (degrees):";
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.Location = new System.Drawing.Point(103, 254);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(247, 17);
            this.label5.TabIndex = 18;
            this.label5.Text = "Default globe longitude origin (degrees):";
            // 
            // numGlobeLongitudeOrigin
            // 
            this.numGlobeLongitudeOrigin.Location = new System.Drawing.Point(367, 251);
            this.numGlobeLongitudeOrigin.Maximum = new decimal(new int[] {
            180,
            0,
            0,
            0});
            this.numGlobeLongitudeOrigin.Minimum = new decimal(new int[] {
            180,
            0,
            0,
            -2147483648});
            this.numGlobeLongitudeOrigin.Name = "numGlobeLongitudeOrigin";
            this.numGlobeLongitudeOrigin.Size = new System.Drawing.Size(51, 25);
            this.numGlobeLongitudeOrigin.TabIndex = 19;
            this.numGlobeLongitudeOrigin.Value = new decimal(new int[] {
            1,
            0,
            0,
            0});
            // 
            // numGlobeTilt
            // 
            this.numGlobeTilt.Location = new System.Drawing.Point(367, 217);
            this.numGlobeTilt.Maximum = new decimal(new int[] {
            90,
            0,
            0,
            0});
            this.numGlobeTilt.Minimum = new decimal(new int[] {
            90,
            0,
            0,
            -2147483648});
            this.numGlobeTilt.Name = "numGlobeTilt";
            this.numGlobeTilt.Size = new System.Drawing.Size(51, 25);
            this.numGlobeTilt.TabIndex = 20;
            this.numGlobeTilt.Value = new decimal(new int[] {
            1,
            0,
            0,
            0});
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.Location = new System.Drawing.Point(425, 221);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(70, 17);
            this.label6.TabIndex = 21;
            this.label6.Text = "-90 to +90";
            // 
            // label7
            // 
            this.label7.AutoSize = true;
            this.label7.Location = new System.Drawing.Point(422, 254);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(84, 17);
            this.label7.TabIndex = 22;
            this.label7.Text = "-180 to +180";
            // 
            // tabControl1
            // 
            this.tabControl1.Controls.Add(this.tabPageEarthView);
            this.tabControl1.Controls.Add(this.tabPageObserverView);
            this.tabControl1.Controls.Add(this.tabPageCommon);
            this.tabControl1.Location = new System.Drawing.Point(12, 127);
            this.tabControl1.Name = "tabControl1";
            this.tabControl1.SelectedIndex = 0;
            this.tabControl1.Size = new System.Drawing.Size(584, 392);
            this.tabControl1.TabIndex = 24;
            // 
            // tabPageEarthView
            // 
            this.tabPageEarthView.Controls.Add(this.ChkShowAxisTilt);
            this.tabPageEarthView.Controls.Add(this.ChkShowLatitudeLabels);
            this.tabPageEarthView.Controls.Add(this.ChkShowLongitudeLabels);
            this.tabPageEarthView.Controls.Add(this.BtnFacingCountryColour);
            this.tabPageEarthView.Controls.Add(this.BtnFacingLongLatLineColour);
            this.tabPageEarthView.Controls.Add(this.label7);
            this.tabPageEarthView.Controls.Add(this.BtnHiddenLongLatLineColour);
            this.tabPageEarthView.Controls.Add(this.label6);
            this.tabPageEarthView.Controls.Add(this.pbFacingLongLatLineColour);
            this.tabPageEarthView.Controls.Add(this.numGlobeTilt);
            this.tabPageEarthView.Controls.Add(this.pbHiddenLongLatLineColour);
            this.tabPageEarthView.Controls.Add(this.numGlobeLongitudeOrigin);
            this.tabPageEarthView.Controls.Add(this.pbFacingCountryColour);
            this.tabPageEarthView.Controls.Add(this.label5);
            this.tabPageEarthView.Controls.Add(this.BtnHiddenCountryColour);
            this.tabPageEarthView.Controls.Add(this.label4);
            this.tabPageEarthView.Controls.Add(this.pbHiddenCountryColour);
            this.tabPageEarthView.Controls.Add(this.BtnCountryBorderColour);
            this.tabPageEarthView.Controls.Add(this.label3);
            this.tabPageEarthView.Controls.Add(this.pbCountryBorderColour);
            this.tabPageEarthView.Controls.Add(this.numHiddenLongLatLineWidth);
            this.tabPageEarthView.Controls.Add(this.numFacingLongLatLineWidth);
            this.tabPageEarthView.Controls.Add(this.label2);
            this.tabPageEarthView.Location = new System.Drawing.Point(4, 26);
            this.tabPageEarthView.Name = "tabPageEarthView";
            this.tabPageEarthView.Padding = new System.Windows.Forms.Padding(3);
            this.tabPageEarthView.Size = new System.Drawing.Size(576, 362);
            this.tabPageEarthView.TabIndex = 0;
            this.tabPageEarthView.Text = "Earth View";
            this.tabPageEarthView.UseVisualStyleBackColor = true;
            // 
            // ChkShowAxisTilt
            // 
            this.ChkShowAxisTilt.AutoSize = true;
            this.ChkShowAxisTilt.Location = new System.Drawing.Point(3, 282);
            this.ChkShowAxisTilt.Name = "ChkShowAxisTilt";
            this.ChkShowAxisTilt.Size = new System.Drawing.Size(232, 21);
            this.ChkShowAxisTilt.TabIndex = 25;
            this.ChkShowAxisTilt.Text = "Show Earth axis tilt of 23.5 degrees";
            this.ChkShowAxisTilt.UseVisualStyleBackColor = true;
            // 
            // ChkShowLatitudeLabels
            // 
            this.ChkShowLatitudeLabels.AutoSize = true;
            this.ChkShowLatitudeLabels.Location = new System.Drawing.Point(6, 336);
            this.ChkShowLatitudeLabels.Name = "ChkShowLatitudeLabels";
            this.ChkShowLatitudeLabels.Size = new System.Drawing.Size(385, 21);
            this.ChkShowLatitudeLabels.TabIndex = 24;
            this.ChkShowLatitudeLabels.Text = "Show latitude labels (every 10 degrees, North +ve, South -ve)";
            this.ChkShowLatitudeLabels.UseVisualStyleBackColor = true;
            // 
            // ChkShowLongitudeLabels
            // 
            this.ChkShowLongitudeLabels.AutoSize = true;
            this.ChkShowLongitudeLabels.Location = new System.Drawing.Point(6, 309);
            this.ChkShowLongitudeLabels.Name = "ChkShowLongitudeLabels";
            this.ChkShowLongitudeLabels.Size = new System.Drawing.Size(382, 21);
            this.ChkShowLongitudeLabels.TabIndex = 23;
            this.ChkShowLongitudeLabels.Text = "Show longitude labels (every 15 degrees, East +ve, West -ve)";
            this.ChkShowLongitudeLabels.UseVisualStyleBackColor = true;
            // 
            // tabPageObserverView
            // 
            this.tabPageObserverView.Controls.Add(this.label11);
            this.tabPageObserverView.Controls.Add(this.nudObserverPlaneLineWidth);
            this.tabPageObserverView.Controls.Add(this.label10);
            this.tabPageObserverView.Controls.Add(this.nudObserverAltAzLineWidth);
            this.tabPageObserverView.Controls.Add(this.BtnObserverAltAzLineColour);
            this.tabPageObserverView.Controls.Add(this.pbObserverAltAzLineColour);
            this.tabPageObserverView.Controls.Add(this.BtnObserverPlaneLineColour);
            this.tabPageObserverView.Controls.Add(this.pbObserverPlaneLineColour);
            this.tabPageObserverView.Controls.Add(this.cbObserverPlaneFill);
            this.tabPageObserverView.Controls.Add(this.label8);
            this.tabPageObserverView.Controls.Add(this.numObserverPlaneDefaultTilt);
            this.tabPageObserverView.Controls.Add(this.label9);
            this.tabPageObserverView.Controls.Add(this.BtnObserverPlaneFillColour);
            this.tabPageObserverView.Controls.Add(this.pbObserverPlaneFillColour);
            this.tabPageObserverView.Location = new System.Drawing.Point(4, 24);
            this.tabPageObserverView.Name = "tabPageObserverView";
            this.tabPageObserverView.Padding = new System.Windows.Forms.Padding(3);
            this.tabPageObserverView.Size = new System.Drawing.Size(576, 364);
            this.tabPageObserverView.TabIndex = 1;
            this.tabPageObserverView.Text = "Observer View";
            this.tabPageObserverView.UseVisualStyleBackColor = true;
            // 
            // label11
            // 
            this.label11.AutoSize = true;
            this.label11.Location = new System.Drawing.Point(442, 61);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(66, 17);
            this.label11.TabIndex = 33;
            this.label11.Text = "Line width";
            // 
            // nudObserverPlaneLineWidth
            // 
            this.nudObserverPlaneLineWidth.Location = new System.Drawing.Point(514, 59);
            this.nudObserverPlaneLineWidth.Maximum = new decimal(new int[] {
            5,
            0,
            0,
            0});
            this.nudObserverPlaneLineWidth.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nudObserverPlaneLineWidth.Name = "nudObserverPlaneLineWidth";
            this.nudObserverPlaneLineWidth.Size = new System.Drawing.Size(40, 25);
            this.nudObserverPlaneLineWidth.TabIndex = 32;
            this.nudObserverPlaneLineWidth.Value = new decimal(new int[] {
            1,
            0,
            0,
            0});
            // 
            // label10
            // 
            this.label10.AutoSize = true;
            this.label10.Location = new System.Drawing.Point(442, 99);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(66, 17);
            this.label10.TabIndex = 31;
            this.label10.Text = "Line width";
            // 
            // nudObserverAltAzLineWidth
            // 
            this.nudObserverAltAzLineWidth.Location = new System.Drawing.Point(514, 97);
            this.nudObserverAltAzLineWidth.Maximum = new decimal(new int[] {
            5,
            0,
            0,
            0});
            this.nudObserverAltAzLineWidth.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nudObserverAltAzLineWidth.Name = "nudObserverAltAzLineWidth";
            this.nudObserverAltAzLineWidth.Size = new System.Drawing.Size(40, 25);
            this.nudObserverAltAzLineWidth.TabIndex = 30;
            this.nudObserverAltAzLineWidth.Value = new decimal(new int[] {
            1,
            0,
            0,
            0});
            // 
            // BtnObserverAltAzLineColour
            // 
            this.BtnObserverAltAzLineColour.Location = new System.Drawing.Point(6, 91);
            this.BtnObserverAltAzLineColour.Name = "BtnObserverAltAzLineColour";
            this.BtnObserverAltAzLineColour.Size = new System.Drawing.Size(353, 32);
            this.BtnObserverAltAzLineColour.TabIndex = 28;
            this.BtnObserverAltAzLineColour.Text = "Select Observer Altitude && Azimuth line colour";
            this.BtnObserverAltAzLineColour.UseVisualStyleBackColor = true;
            this.BtnObserverAltAzLineColour.Click += new System.EventHandler(this.BtnObserverAltAzLineColour_Click);
            // 
            // pbObserverAltAzLineColour
            // 
            this.pbObserverAltAzLineColour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pbObserverAltAzLineColour.Location = new System.Drawing.Point(366, 92);
            this.pbObserverAltAzLineColour.Name = "pbObserverAltAzLineColour";
            this.pbObserverAltAzLineColour.Size = new System.Drawing.Size(70, 32);
            this.pbObserverAltAzLineColour.TabIndex = 29;
            this.pbObserverAltAzLineColour.TabStop = false;
            // 
            // BtnObserverPlaneLineColour
            // 
            this.BtnObserverPlaneLineColour.Location = new System.Drawing.Point(6, 53);
            this.BtnObserverPlaneLineColour.Name = "BtnObserverPlaneLineColour";
            this.BtnObserverPlaneLineColour.Size = new System.Drawing.Size(353, 32);
            this.BtnObserverPlaneLineColour.TabIndex = 26;
            this.BtnObserverPlaneLineColour.Text = "Select Observer plane (horizon) line colour";
            this.BtnObserverPlaneLineColour.UseVisualStyleBackColor = true;
            this.BtnObserverPlaneLineColour.Click += new System.EventHandler(this.BtnObserverPlaneLineColour_Click);
            // 
            // pbObserverPlaneLineColour
            // 
            this.pbObserverPlaneLineColour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pbObserverPlaneLineColour.Location = new System.Drawing.Point(366, 54);
            this.pbObserverPlaneLineColour.Name = "pbObserverPlaneLineColour";
            this.pbObserverPlaneLineColour.Size = new System.Drawing.Size(70, 32);
            this.pbObserverPlaneLineColour.TabIndex = 27;
            this.pbObserverPlaneLineColour.TabStop = false;
            // 
            // cbObserverPlaneFill
            // 
            this.cbObserverPlaneFill.AutoSize = true;
            this.cbObserverPlaneFill.Location = new System.Drawing.Point(442, 22);
            this.cbObserverPlaneFill.Name = "cbObserverPlaneFill";
            this.cbObserverPlaneFill.Size = new System.Drawing.Size(84, 21);
            this.cbObserverPlaneFill.TabIndex = 25;
            this.cbObserverPlaneFill.Text = "Do not fill";
            this.cbObserverPlaneFill.UseVisualStyleBackColor = true;
            // 
            // label8
            // 
            this.label8.AutoSize = true;
            this.label8.Location = new System.Drawing.Point(424, 145);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(70, 17);
            this.label8.TabIndex = 24;
            this.label8.Text = "-90 to +90";
            // 
            // numObserverPlaneDefaultTilt
            // 
            this.numObserverPlaneDefaultTilt.Location = new System.Drawing.Point(366, 141);
            this.numObserverPlaneDefaultTilt.Maximum = new decimal(new int[] {
            90,
            0,
            0,
            0});
            this.numObserverPlaneDefaultTilt.Minimum = new decimal(new int[] {
            90,
            0,
            0,
            -2147483648});
            this.numObserverPlaneDefaultTilt.Name = "numObserverPlaneDefaultTilt";
            this.numObserverPlaneDefaultTilt.Size = new System.Drawing.Size(51, 25);
            this.numObserverPlaneDefaultTilt.TabIndex = 23;
            this.numObserverPlaneDefaultTilt.Value = new decimal(new int[] {
            1,
            0,
            0,
            0});
            // 
            // label9
            // 
            this.label9.AutoSize = true;
            this.label9.Location = new System.Drawing.Point(135, 145);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(224, 17);
            this.label9.TabIndex = 22;
            this.label9.Text = "Default celestial sphere tilt (degrees):";
            // 
            // BtnObserverPlaneFillColour
            // 
            this.BtnObserverPlaneFillColour.Location = new System.Drawing.Point(6, 15);
            this.BtnObserverPlaneFillColour.Name = "BtnObserverPlaneFillColour";
            this.BtnObserverPlaneFillColour.Size = new System.Drawing.Size(353, 32);
            this.BtnObserverPlaneFillColour.TabIndex = 5;
            this.BtnObserverPlaneFillColour.Text = "Select Observer plane (horizon) fill colour";
            this.BtnObserverPlaneFillColour.UseVisualStyleBackColor = true;
            this.BtnObserverPlaneFillColour.Click += new System.EventHandler(this.BtnObserverPlaneFillColour_Click);
            // 
            // pbObserverPlaneFillColour
            // 
            this.pbObserverPlaneFillColour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pbObserverPlaneFillColour.Location = new System.Drawing.Point(366, 16);
            this.pbObserverPlaneFillColour.Name = "pbObserverPlaneFillColour";
            this.pbObserverPlaneFillColour.Size = new System.Drawing.Size(70, 32);
            this.pbObserverPlaneFillColour.TabIndex = 6;
            this.pbObserverPlaneFillColour.TabStop = false;
            // 
            // tabPageCommon
            // 
            this.tabPageCommon.Controls.Add(this.label12);
            this.tabPageCommon.Controls.Add(this.nudEarthCircleLineWidth);
            this.tabPageCommon.Controls.Add(this.BtnEarthCircleColour);
            this.tabPageCommon.Controls.Add(this.pbEarthCircleColour);
            this.tabPageCommon.Controls.Add(this.txtLabelFontExample);
            this.tabPageCommon.Controls.Add(this.BtnSelectlabelFont);
            this.tabPageCommon.Controls.Add(this.BtnSelectLabelTextColur);
            this.tabPageCommon.Controls.Add(this.pbLabelColour);
            this.tabPageCommon.Location = new System.Drawing.Point(4, 24);
            this.tabPageCommon.Name = "tabPageCommon";
            this.tabPageCommon.Size = new System.Drawing.Size(576, 364);
            this.tabPageCommon.TabIndex = 2;
            this.tabPageCommon.Text = "Common";
            this.tabPageCommon.UseVisualStyleBackColor = true;
            // 
            // label12
            // 
            this.label12.AutoSize = true;
            this.label12.Location = new System.Drawing.Point(441, 116);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(66, 17);
            this.label12.TabIndex = 35;
            this.label12.Text = "Line width";
            // 
            // nudEarthCircleLineWidth
            // 
            this.nudEarthCircleLineWidth.Location = new System.Drawing.Point(513, 114);
            this.nudEarthCircleLineWidth.Maximum = new decimal(new int[] {
            10,
            0,
            0,
            0});
            this.nudEarthCircleLineWidth.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nudEarthCircleLineWidth.Name = "nudEarthCircleLineWidth";
            this.nudEarthCircleLineWidth.Size = new System.Drawing.Size(40, 25);
            this.nudEarthCircleLineWidth.TabIndex = 34;
            this.nudEarthCircleLineWidth.Value = new decimal(new int[] {
            1,
            0,
            0,
            0});
            // 
            // BtnEarthCircleColour
            // 
            this.BtnEarthCircleColour.Location = new System.Drawing.Point(6, 108);
            this.BtnEarthCircleColour.Name = "BtnEarthCircleColour";
            this.BtnEarthCircleColour.Size = new System.Drawing.Size(353, 32);
            this.BtnEarthCircleColour.TabIndex = 11;
            this.BtnEarthCircleColour.Text = "Select Earth && celestial sphere line colour";
            this.BtnEarthCircleColour.UseVisualStyleBackColor = true;
            this.BtnEarthCircleColour.Click += new System.EventHandler(this.BtnEarthCircleColour_Click);
            // 
            // pbEarthCircleColour
            // 
            this.pbEarthCircleColour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pbEarthCircleColour.Location = new System.Drawing.Point(365, 108);
            this.pbEarthCircleColour.Name = "pbEarthCircleColour";
            this.pbEarthCircleColour.Size = new System.Drawing.Size(70, 32);
            this.pbEarthCircleColour.TabIndex = 12;
            this.pbEarthCircleColour.TabStop = false;
            // 
            // txtLabelFontExample
            // 
            this.txtLabelFontExample.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtLabelFontExample.Location = new System.Drawing.Point(365, 57);
            this.txtLabelFontExample.Name = "txtLabelFontExample";
            this.txtLabelFontExample.ReadOnly = true;
            this.txtLabelFontExample.Size = new System.Drawing.Size(100, 25);
            this.txtLabelFontExample.TabIndex = 10;
            this.txtLabelFontExample.Text = "Example 150";
            // 
            // BtnSelectlabelFont
            // 
            this.BtnSelectlabelFont.Location = new System.Drawing.Point(6, 53);
            this.BtnSelectlabelFont.Name = "BtnSelectlabelFont";
            this.BtnSelectlabelFont.Size = new System.Drawing.Size(353, 32);
            this.BtnSelectlabelFont.TabIndex = 9;
            this.BtnSelectlabelFont.Text = "Select label font";
            this.BtnSelectlabelFont.UseVisualStyleBackColor = true;
            this.BtnSelectlabelFont.Click += new System.EventHandler(this.BtnSelectlabelFont_Click);
            // 
            // BtnSelectLabelTextColur
            // 
            this.BtnSelectLabelTextColur.Location = new System.Drawing.Point(6, 15);
            this.BtnSelectLabelTextColur.Name = "BtnSelectLabelTextColur";
            this.BtnSelectLabelTextColur.Size = new System.Drawing.Size(353, 32);
            this.BtnSelectLabelTextColur.TabIndex = 7;
            this.BtnSelectLabelTextColur.Text = "Select label text colour";
            this.BtnSelectLabelTextColur.UseVisualStyleBackColor = true;
            this.BtnSelectLabelTextColur.Click += new System.EventHandler(this.BtnSelectLabelTextColur_Click);
            // 
            // pbLabelColour
            // 
            this.pbLabelColour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pbLabelColour.Location = new System.Drawing.Point(365, 15);
            this.pbLabelColour.Name = "pbLabelColour";
            this.pbLabelColour.Size = new System.Drawing.Size(70, 32);
            this.pbLabelColour.TabIndex = 8;
            this.pbLabelColour.TabStop = false;
            // 
            // frmGlobePreferences
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(7F, 17F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(600, 560);
            this.Controls.Add(this.tabControl1);
            this.Controls.Add(this.BtnReset);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.chkShowLatAndLongSliders);
            this.Font = new System.Drawing.Font("Segoe UI", FONT_SIZE, FONT_STYLE, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmGlobePreferences";
            this.Text = "Preferences";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.frmGlobePreferences_FormClosing);
            this.Load += new System.EventHandler(this.frmGlobePreferences_Load);
            ((System.ComponentModel.ISupportInitialize)(this.pbFacingLongLatLineColour)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbHiddenLongLatLineColour)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbFacingCountryColour)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbHiddenCountryColour)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbCountryBorderColour)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.numFacingLongLatLineWidth)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.numHiddenLongLatLineWidth)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.numGlobeLongitudeOrigin)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.numGlobeTilt)).EndInit();
            this.tabControl1.ResumeLayout(false);
            this.tabPageEarthView.ResumeLayout(false);
            this.tabPageEarthView.PerformLayout();
            this.tabPageObserverView.ResumeLayout(false);
            this.tabPageObserverView.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nudObserverPlaneLineWidth)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.nudObserverAltAzLineWidth)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbObserverAltAzLineColour)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbObserverPlaneLineColour)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.numObserverPlaneDefaultTilt)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbObserverPlaneFillColour)).EndInit();
            this.tabPageCommon.ResumeLayout(false);
            this.tabPageCommon.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nudEarthCircleLineWidth)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbEarthCircleColour)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbLabelColour)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }


        #endregion

        private CheckBox chkShowLatAndLongSliders;
        private Label label1;
        private Button BtnFacingLongLatLineColour;
        private Button BtnHiddenLongLatLineColour;
        private PictureBox pbFacingLongLatLineColour;
        private PictureBox pbHiddenLongLatLineColour;
        private PictureBox pbFacingCountryColour;
        private Button BtnFacingCountryColour;
        private PictureBox pbHiddenCountryColour;
        private Button BtnHiddenCountryColour;
        private PictureBox pbCountryBorderColour;
        private Button BtnCountryBorderColour;
        private NumericUpDown numFacingLongLatLineWidth;
        private Label label2;
        private Label label3;
        private NumericUpDown numHiddenLongLatLineWidth;
        private Button BtnReset;
        private Label label4;
        private Label label5;
        private NumericUpDown numGlobeLongitudeOrigin;
        private NumericUpDown numGlobeTilt;
        private Label label6;
        private Label label7;
        private TabControl tabControl1;
        private TabPage tabPageEarthView;
        private TabPage tabPageObserverView;
        private Button BtnObserverPlaneFillColour;
        private PictureBox pbObserverPlaneFillColour;
        private Label label8;
        private NumericUpDown numObserverPlaneDefaultTilt;
        private Label label9;
        private CheckBox cbObserverPlaneFill;
        private Button BtnObserverPlaneLineColour;
        private PictureBox pbObserverPlaneLineColour;
        private Button BtnObserverAltAzLineColour;
        private PictureBox pbObserverAltAzLineColour;
        private Label label10;
        private NumericUpDown nudObserverAltAzLineWidth;
        private Label label11;
        private NumericUpDown nudObserverPlaneLineWidth;
        private ColorDialog colorDialog;
        private TabPage tabPageCommon;
        private Button BtnSelectLabelTextColur;
        private PictureBox pbLabelColour;
        private Button BtnSelectlabelFont;
        private TextBox txtLabelFontExample;
        private Button BtnEarthCircleColour;
        private PictureBox pbEarthCircleColour;
        private FontDialog fontDialog;
        private Label label12;
        private NumericUpDown nudEarthCircleLineWidth;
        private CheckBox ChkShowLatitudeLabels;
        private CheckBox ChkShowLongitudeLabels;
        private CheckBox ChkShowAxisTilt;
    }
}
