namespace AWB_Collimation_Aid
{
    partial class AWBCollimationFrmMain
    {
        /// <summary>
        ///  Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        ///  Clean up any resources being used.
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
        ///  Required method for Designer support - do not modify
        ///  the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(AWBCollimationFrmMain));
            this.pnlControls = new System.Windows.Forms.Panel();
            this.tbAdjusterAngle = new System.Windows.Forms.TrackBar();
            this.chkShowAdjusters = new System.Windows.Forms.CheckBox();
            this.chkShowCircle3 = new System.Windows.Forms.CheckBox();
            this.chkShowCircle2 = new System.Windows.Forms.CheckBox();
            this.chkShowCircle1 = new System.Windows.Forms.CheckBox();
            this.nudCircle2Size = new System.Windows.Forms.NumericUpDown();
            this.rbDot = new System.Windows.Forms.RadioButton();
            this.rbSolid = new System.Windows.Forms.RadioButton();
            this.label3 = new System.Windows.Forms.Label();
            this.btnNudgeRight = new System.Windows.Forms.Button();
            this.btnNudgeUp = new System.Windows.Forms.Button();
            this.btnNudgeLeft = new System.Windows.Forms.Button();
            this.btnCenter = new System.Windows.Forms.Button();
            this.btnNudgeDown = new System.Windows.Forms.Button();
            this.nudMultiCirclesSpacing = new System.Windows.Forms.NumericUpDown();
            this.label4 = new System.Windows.Forms.Label();
            this.chkMultiCircles = new System.Windows.Forms.CheckBox();
            this.label6 = new System.Windows.Forms.Label();
            this.nudLineWidth = new System.Windows.Forms.NumericUpDown();
            this.chkShowCross = new System.Windows.Forms.CheckBox();
            this.nudCircle3Size = new System.Windows.Forms.NumericUpDown();
            this.nudCircle1Size = new System.Windows.Forms.NumericUpDown();
            this.menuStrip1 = new System.Windows.Forms.MenuStrip();
            this.showControlsToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.showControlsToolStripMenuItem1 = new System.Windows.Forms.ToolStripMenuItem();
            this.PreferencesMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.toolTip1 = new System.Windows.Forms.ToolTip(this.components);
            this.tmrNudge = new System.Windows.Forms.Timer(this.components);
            this.pnlControls.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.tbAdjusterAngle)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nudCircle2Size)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nudMultiCirclesSpacing)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nudLineWidth)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nudCircle3Size)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nudCircle1Size)).BeginInit();
            this.menuStrip1.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlControls
            // 
            this.pnlControls.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left)));
            this.pnlControls.BackColor = System.Drawing.SystemColors.Control;
            this.pnlControls.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pnlControls.Controls.Add(this.tbAdjusterAngle);
            this.pnlControls.Controls.Add(this.chkShowAdjusters);
            this.pnlControls.Controls.Add(this.chkShowCircle3);
            this.pnlControls.Controls.Add(this.chkShowCircle2);
            this.pnlControls.Controls.Add(this.chkShowCircle1);
            this.pnlControls.Controls.Add(this.nudCircle2Size);
            this.pnlControls.Controls.Add(this.rbDot);
            this.pnlControls.Controls.Add(this.rbSolid);
            this.pnlControls.Controls.Add(this.label3);
            this.pnlControls.Controls.Add(this.btnNudgeRight);
            this.pnlControls.Controls.Add(this.btnNudgeUp);
            this.pnlControls.Controls.Add(this.btnNudgeLeft);
            this.pnlControls.Controls.Add(this.btnCenter);
            this.pnlControls.Controls.Add(this.btnNudgeDown);
            this.pnlControls.Controls.Add(this.nudMultiCirclesSpacing);
            this.pnlControls.Controls.Add(this.label4);
            this.pnlControls.Controls.Add(this.chkMultiCircles);
            this.pnlControls.Controls.Add(this.label6);
            this.pnlControls.Controls.Add(this.nudLineWidth);
            this.pnlControls.Controls.Add(this.chkShowCross);
            this.pnlControls.Controls.Add(this.nudCircle3Size);
            this.pnlControls.Controls.Add(this.nudCircle1Size);
            this.pnlControls.Location = new System.Drawing.Point(0, 24);
            this.pnlControls.Name = "pnlControls";
            this.pnlControls.Size = new System.Drawing.Size(146, 401);
            this.pnlControls.TabIndex = 0;
            // 
            // tbAdjusterAngle
            // 
            this.tbAdjusterAngle.AutoSize = false;
            this.tbAdjusterAngle.LargeChange = 10;
            this.tbAdjusterAngle.Location = new System.Drawing.Point(-1, 259);
            this.tbAdjusterAngle.Maximum = 360;
            this.tbAdjusterAngle.Minimum = -360;
            this.tbAdjusterAngle.Name = "tbAdjusterAngle";
            this.tbAdjusterAngle.Size = new System.Drawing.Size(142, 20);
            this.tbAdjusterAngle.SmallChange = 5;
            this.tbAdjusterAngle.TabIndex = 14;
            this.tbAdjusterAngle.TickStyle = System.Windows.Forms.TickStyle.None;
            this.toolTip1.SetToolTip(this.tbAdjusterAngle, "Rotate adjuster location");
            this.tbAdjusterAngle.Scroll += new System.EventHandler(this.drawAllEvent);
            // 
            // chkShowAdjusters
            // 
            this.chkShowAdjusters.AutoSize = true;
            this.chkShowAdjusters.Location = new System.Drawing.Point(5, 234);
            this.chkShowAdjusters.Name = "chkShowAdjusters";
            this.chkShowAdjusters.Size = new System.Drawing.Size(131, 19);
            this.chkShowAdjusters.TabIndex = 13;
            this.chkShowAdjusters.Text = "Show SCT Adjusters";
            this.toolTip1.SetToolTip(this.chkShowAdjusters, "Show adjuster (screws) location");
            this.chkShowAdjusters.UseVisualStyleBackColor = true;
            this.chkShowAdjusters.CheckedChanged += new System.EventHandler(this.drawAllEvent);
            // 
            // chkShowCircle3
            // 
            this.chkShowCircle3.AutoSize = true;
            this.chkShowCircle3.Location = new System.Drawing.Point(106, 24);
            this.chkShowCircle3.Name = "chkShowCircle3";
            this.chkShowCircle3.Size = new System.Drawing.Size(32, 19);
            this.chkShowCircle3.TabIndex = 2;
            this.chkShowCircle3.Text = "3";
            this.toolTip1.SetToolTip(this.chkShowCircle3, "Show third circle");
            this.chkShowCircle3.UseVisualStyleBackColor = true;
            this.chkShowCircle3.CheckedChanged += new System.EventHandler(this.drawAllEvent);
            // 
            // chkShowCircle2
            // 
            this.chkShowCircle2.AutoSize = true;
            this.chkShowCircle2.Location = new System.Drawing.Point(61, 24);
            this.chkShowCircle2.Name = "chkShowCircle2";
            this.chkShowCircle2.Size = new System.Drawing.Size(32, 19);
            this.chkShowCircle2.TabIndex = 1;
            this.chkShowCircle2.Text = "2";
            this.toolTip1.SetToolTip(this.chkShowCircle2, "Show second circle");
            this.chkShowCircle2.UseVisualStyleBackColor = true;
            this.chkShowCircle2.CheckedChanged += new System.EventHandler(this.drawAllEvent);
            // 
            // chkShowCircle1
            // 
            this.chkShowCircle1.AutoSize = true;
            this.chkShowCircle1.Location = new System.Drawing.Point(14, 24);
            this.chkShowCircle1.Name = "chkShowCircle1";
            this.chkShowCircle1.Size = new System.Drawing.Size(32, 19);
            this.chkShowCircle1.TabIndex = 0;
            this.chkShowCircle1.Text = "1";
            this.toolTip1.SetToolTip(this.chkShowCircle1, "Show inner circle");
            this.chkShowCircle1.UseVisualStyleBackColor = true;
            this.chkShowCircle1.CheckedChanged += new System.EventHandler(this.drawAllEvent);
            // 
            // nudCircle2Size
            // 
            this.nudCircle2Size.Location = new System.Drawing.Point(51, 46);
            this.nudCircle2Size.Maximum = new decimal(new int[] {
            10000,
            0,
            0,
            0});
            this.nudCircle2Size.Minimum = new decimal(new int[] {
            2,
            0,
            0,
            0});
            this.nudCircle2Size.Name = "nudCircle2Size";
            this.nudCircle2Size.Size = new System.Drawing.Size(42, 23);
            this.nudCircle2Size.TabIndex = 4;
            this.toolTip1.SetToolTip(this.nudCircle2Size, "Second circle size");
            this.nudCircle2Size.Value = new decimal(new int[] {
            100,
            0,
            0,
            0});
            this.nudCircle2Size.ValueChanged += new System.EventHandler(this.drawAllEvent);
            // 
            // rbDot
            // 
            this.rbDot.AutoSize = true;
            this.rbDot.Location = new System.Drawing.Point(61, 186);
            this.rbDot.Name = "rbDot";
            this.rbDot.Size = new System.Drawing.Size(60, 19);
            this.rbDot.TabIndex = 12;
            this.rbDot.TabStop = true;
            this.rbDot.Text = "dotted";
            this.toolTip1.SetToolTip(this.rbDot, "Use dotted lines");
            this.rbDot.UseVisualStyleBackColor = true;
            this.rbDot.CheckedChanged += new System.EventHandler(this.drawAllEvent);
            // 
            // rbSolid
            // 
            this.rbSolid.AutoSize = true;
            this.rbSolid.Location = new System.Drawing.Point(5, 186);
            this.rbSolid.Name = "rbSolid";
            this.rbSolid.Size = new System.Drawing.Size(50, 19);
            this.rbSolid.TabIndex = 11;
            this.rbSolid.TabStop = true;
            this.rbSolid.Text = "solid";
            this.toolTip1.SetToolTip(this.rbSolid, "Use solid lines");
            this.rbSolid.UseVisualStyleBackColor = true;
            this.rbSolid.CheckedChanged += new System.EventHandler(this.drawAllEvent);
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(32, 6);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(74, 15);
            this.label3.TabIndex = 20;
            this.label3.Text = "Show Circles";
            // 
            // btnNudgeRight
            // 
            this.btnNudgeRight.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None;
            this.btnNudgeRight.Image = ((System.Drawing.Image)(resources.GetObject("btnNudgeRight.Image")));
            this.btnNudgeRight.Location = new System.Drawing.Point(84, 331);
            this.btnNudgeRight.Name = "btnNudgeRight";
            this.btnNudgeRight.Size = new System.Drawing.Size(32, 30);
            this.btnNudgeRight.TabIndex = 18;
            this.toolTip1.SetToolTip(this.btnNudgeRight, "Nudge right");
            this.btnNudgeRight.UseVisualStyleBackColor = true;
            this.btnNudgeRight.Click += new System.EventHandler(this.btnNudgeRight_Click);
            this.btnNudgeRight.MouseDown += new System.Windows.Forms.MouseEventHandler(this.btnNudgeRight_MouseDown);
            this.btnNudgeRight.MouseUp += new System.Windows.Forms.MouseEventHandler(this.btnNudgeRight_MouseUp);
            // 
            // btnNudgeUp
            // 
            this.btnNudgeUp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None;
            this.btnNudgeUp.Image = ((System.Drawing.Image)(resources.GetObject("btnNudgeUp.Image")));
            this.btnNudgeUp.Location = new System.Drawing.Point(52, 301);
            this.btnNudgeUp.Name = "btnNudgeUp";
            this.btnNudgeUp.Size = new System.Drawing.Size(32, 30);
            this.btnNudgeUp.TabIndex = 15;
            this.toolTip1.SetToolTip(this.btnNudgeUp, "Nudge up");
            this.btnNudgeUp.UseVisualStyleBackColor = true;
            this.btnNudgeUp.Click += new System.EventHandler(this.btnNudgeUp_Click);
            this.btnNudgeUp.MouseDown += new System.Windows.Forms.MouseEventHandler(this.btnNudgeUp_MouseDown);
            this.btnNudgeUp.MouseUp += new System.Windows.Forms.MouseEventHandler(this.btnNudgeUp_MouseUp);
            // 
            // btnNudgeLeft
            // 
            this.btnNudgeLeft.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None;
            this.btnNudgeLeft.Image = ((System.Drawing.Image)(resources.GetObject("btnNudgeLeft.Image")));
            this.btnNudgeLeft.Location = new System.Drawing.Point(19, 331);
            this.btnNudgeLeft.Name = "btnNudgeLeft";
            this.btnNudgeLeft.Size = new System.Drawing.Size(32, 30);
            this.btnNudgeLeft.TabIndex = 16;
            this.toolTip1.SetToolTip(this.btnNudgeLeft, "Nudge left");
            this.btnNudgeLeft.UseVisualStyleBackColor = true;
            this.btnNudgeLeft.Click += new System.EventHandler(this.btnNudgeLeft_Click);
            this.btnNudgeLeft.MouseDown += new System.Windows.Forms.MouseEventHandler(this.btnNudgeLeft_MouseDown);
            this.btnNudgeLeft.MouseUp += new System.Windows.Forms.MouseEventHandler(this.btnNudgeLeft_MouseUp);
            // 
            // btnCenter
            // 
            this.btnCenter.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None;
            this.btnCenter.Image = ((System.Drawing.Image)(resources.GetObject("btnCenter.Image")));
            this.btnCenter.Location = new System.Drawing.Point(51, 331);
            this.btnCenter.Name = "btnCenter";
            this.btnCenter.Size = new System.Drawing.Size(32, 30);
            this.btnCenter.TabIndex = 19;
            this.toolTip1.SetToolTip(this.btnCenter, "Re-center");
            this.btnCenter.UseVisualStyleBackColor = true;
            this.btnCenter.Click += new System.EventHandler(this.btnCentre_Click);
            // 
            // btnNudgeDown
            // 
            this.btnNudgeDown.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None;
            this.btnNudgeDown.Image = ((System.Drawing.Image)(resources.GetObject("btnNudgeDown.Image")));
            this.btnNudgeDown.Location = new System.Drawing.Point(51, 361);
            this.btnNudgeDown.Name = "btnNudgeDown";
            this.btnNudgeDown.Size = new System.Drawing.Size(32, 30);
            this.btnNudgeDown.TabIndex = 17;
            this.toolTip1.SetToolTip(this.btnNudgeDown, "Nudge down");
            this.btnNudgeDown.UseVisualStyleBackColor = true;
            this.btnNudgeDown.Click += new System.EventHandler(this.btnNudgeDown_Click);
            this.btnNudgeDown.MouseDown += new System.Windows.Forms.MouseEventHandler(this.btnNudgeDown_MouseDown);
            this.btnNudgeDown.MouseUp += new System.Windows.Forms.MouseEventHandler(this.btnNudgeDown_MouseUp);
            // 
            // nudMultiCirclesSpacing
            // 
            this.nudMultiCirclesSpacing.Location = new System.Drawing.Point(79, 90);
            this.nudMultiCirclesSpacing.Maximum = new decimal(new int[] {
            1000,
            0,
            0,
            0});
            this.nudMultiCirclesSpacing.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nudMultiCirclesSpacing.Name = "nudMultiCirclesSpacing";
            this.nudMultiCirclesSpacing.Size = new System.Drawing.Size(42, 23);
            this.nudMultiCirclesSpacing.TabIndex = 7;
            this.nudMultiCirclesSpacing.Value = new decimal(new int[] {
            20,
            0,
            0,
            0});
            this.nudMultiCirclesSpacing.ValueChanged += new System.EventHandler(this.drawAllEvent);
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Location = new System.Drawing.Point(46, 74);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(23, 15);
            this.label4.TabIndex = 13;
            this.label4.Text = "OR";
            // 
            // chkMultiCircles
            // 
            this.chkMultiCircles.AutoSize = true;
            this.chkMultiCircles.Location = new System.Drawing.Point(4, 91);
            this.chkMultiCircles.Name = "chkMultiCircles";
            this.chkMultiCircles.Size = new System.Drawing.Size(77, 19);
            this.chkMultiCircles.TabIndex = 6;
            this.chkMultiCircles.Text = "Multi gap";
            this.toolTip1.SetToolTip(this.chkMultiCircles, "Show multi cricles with specified gap");
            this.chkMultiCircles.UseVisualStyleBackColor = true;
            this.chkMultiCircles.CheckedChanged += new System.EventHandler(this.drawAllEvent);
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.Location = new System.Drawing.Point(4, 155);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(65, 15);
            this.label6.TabIndex = 9;
            this.label6.Text = "Line width:";
            this.toolTip1.SetToolTip(this.label6, "Line width");
            // 
            // nudLineWidth
            // 
            this.nudLineWidth.Location = new System.Drawing.Point(79, 151);
            this.nudLineWidth.Maximum = new decimal(new int[] {
            20,
            0,
            0,
            0});
            this.nudLineWidth.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nudLineWidth.Name = "nudLineWidth";
            this.nudLineWidth.Size = new System.Drawing.Size(42, 23);
            this.nudLineWidth.TabIndex = 10;
            this.nudLineWidth.Value = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nudLineWidth.ValueChanged += new System.EventHandler(this.drawAllEvent);
            // 
            // chkShowCross
            // 
            this.chkShowCross.AutoSize = true;
            this.chkShowCross.Checked = true;
            this.chkShowCross.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkShowCross.Location = new System.Drawing.Point(4, 128);
            this.chkShowCross.Name = "chkShowCross";
            this.chkShowCross.Size = new System.Drawing.Size(90, 19);
            this.chkShowCross.TabIndex = 8;
            this.chkShowCross.Text = "Show reticle";
            this.toolTip1.SetToolTip(this.chkShowCross, "Show reticle");
            this.chkShowCross.UseVisualStyleBackColor = true;
            this.chkShowCross.CheckedChanged += new System.EventHandler(this.drawAllEvent);
            // 
            // nudCircle3Size
            // 
            this.nudCircle3Size.Location = new System.Drawing.Point(98, 46);
            this.nudCircle3Size.Maximum = new decimal(new int[] {
            10000,
            0,
            0,
            0});
            this.nudCircle3Size.Minimum = new decimal(new int[] {
            2,
            0,
            0,
            0});
            this.nudCircle3Size.Name = "nudCircle3Size";
            this.nudCircle3Size.Size = new System.Drawing.Size(43, 23);
            this.nudCircle3Size.TabIndex = 5;
            this.toolTip1.SetToolTip(this.nudCircle3Size, "Third circle size");
            this.nudCircle3Size.Value = new decimal(new int[] {
            300,
            0,
            0,
            0});
            this.nudCircle3Size.ValueChanged += new System.EventHandler(this.drawAllEvent);
            // 
            // nudCircle1Size
            // 
            this.nudCircle1Size.Location = new System.Drawing.Point(4, 46);
            this.nudCircle1Size.Maximum = new decimal(new int[] {
            10000,
            0,
            0,
            0});
            this.nudCircle1Size.Minimum = new decimal(new int[] {
            2,
            0,
            0,
            0});
            this.nudCircle1Size.Name = "nudCircle1Size";
            this.nudCircle1Size.Size = new System.Drawing.Size(42, 23);
            this.nudCircle1Size.TabIndex = 3;
            this.toolTip1.SetToolTip(this.nudCircle1Size, "Inner circle size");
            this.nudCircle1Size.Value = new decimal(new int[] {
            100,
            0,
            0,
            0});
            this.nudCircle1Size.ValueChanged += new System.EventHandler(this.drawAllEvent);
            // 
            // menuStrip1
            // 
            this.menuStrip1.BackColor = System.Drawing.Color.SkyBlue;
            this.menuStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.showControlsToolStripMenuItem});
            this.menuStrip1.Location = new System.Drawing.Point(0, 0);
            this.menuStrip1.Name = "menuStrip1";
            this.menuStrip1.Size = new System.Drawing.Size(580, 24);
            this.menuStrip1.TabIndex = 1;
            this.menuStrip1.Text = "menuStrip1";
            // 
            // showControlsToolStripMenuItem
            // 
            this.showControlsToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
            this.showControlsToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.showControlsToolStripMenuItem1,
            this.PreferencesMenuItem});
            this.showControlsToolStripMenuItem.Name = "showControlsToolStripMenuItem";
            this.showControlsToolStripMenuItem.Size = new System.Drawing.Size(61, 20);
            this.showControlsToolStripMenuItem.Text = "Settings";
            this.showControlsToolStripMenuItem.Click += new System.EventHandler(this.showControlsToolStripMenuItem_Click);
            // 
            // showControlsToolStripMenuItem1
            // 
            this.showControlsToolStripMenuItem1.Checked = true;
            this.showControlsToolStripMenuItem1.CheckOnClick = true;
            this.showControlsToolStripMenuItem1.CheckState = System.Windows.Forms.CheckState.Checked;
            this.showControlsToolStripMenuItem1.Name = "showControlsToolStripMenuItem1";
            this.showControlsToolStripMenuItem1.Size = new System.Drawing.Size(180, 22);
            this.showControlsToolStripMenuItem1.Text = "Show Control Box";
            this.showControlsToolStripMenuItem1.Click += new System.EventHandler(this.showControlsToolStripMenuItem1_Click);
            // 
            // PreferencesMenuItem
            // 
            this.PreferencesMenuItem.Name = "PreferencesMenuItem";
            this.PreferencesMenuItem.Size = new System.Drawing.Size(180, 22);
            this.PreferencesMenuItem.Text = "Setup";
            this.PreferencesMenuItem.Click += new System.EventHandler(this.reticleTypeToolStripMenuItem_Click);
            // 
            // tmrNudge
            // 
            this.tmrNudge.Tick += new System.EventHandler(this.tmrNudge_Tick);
            // 
            // AWBCollimationFrmMain
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(7F, 15F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None;
            this.ClientSize = new System.Drawing.Size(580, 425);
            this.Controls.Add(this.pnlControls);
            this.Controls.Add(this.menuStrip1);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MainMenuStrip = this.menuStrip1;
            this.Name = "AWBCollimationFrmMain";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Collimation Aid";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.frmMain_FormClosing);
            this.Load += new System.EventHandler(this.frmMain_Load);
            this.Resize += new System.EventHandler(this.frmMain_Resize);
            this.pnlControls.ResumeLayout(false);
            this.pnlControls.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.tbAdjusterAngle)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.nudCircle2Size)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.nudMultiCirclesSpacing)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.nudLineWidth)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.nudCircle3Size)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.nudCircle1Size)).EndInit();
            this.menuStrip1.ResumeLayout(false);
            this.menuStrip1.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private System.Windows.Forms.Panel pnlControls;
        private System.Windows.Forms.MenuStrip menuStrip1;
        private System.Windows.Forms.ToolStripMenuItem showControlsToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem showControlsToolStripMenuItem1;
        private System.Windows.Forms.NumericUpDown nudCircle3Size;
        private System.Windows.Forms.NumericUpDown nudCircle1Size;
        private System.Windows.Forms.CheckBox chkShowCross;
        private System.Windows.Forms.Label label6;
        private System.Windows.Forms.NumericUpDown nudLineWidth;
        private System.Windows.Forms.CheckBox chkMultiCircles;
        private System.Windows.Forms.NumericUpDown nudMultiCirclesSpacing;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.Button btnNudgeRight;
        private System.Windows.Forms.Button btnNudgeUp;
        private System.Windows.Forms.Button btnNudgeLeft;
        private System.Windows.Forms.Button btnCenter;
        private System.Windows.Forms.Button btnNudgeDown;
        private System.Windows.Forms.ToolTip toolTip1;
        private System.Windows.Forms.ToolStripMenuItem PreferencesMenuItem;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.Timer tmrNudge;
        private System.Windows.Forms.RadioButton rbDot;
        private System.Windows.Forms.RadioButton rbSolid;
        private System.Windows.Forms.CheckBox chkShowCircle3;
        private System.Windows.Forms.CheckBox chkShowCircle2;
        private System.Windows.Forms.CheckBox chkShowCircle1;
        private System.Windows.Forms.NumericUpDown nudCircle2Size;
        private System.Windows.Forms.CheckBox chkShowAdjusters;
        private System.Windows.Forms.TrackBar tbAdjusterAngle;
    }
}
