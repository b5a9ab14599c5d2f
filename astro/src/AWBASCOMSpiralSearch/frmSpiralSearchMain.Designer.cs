namespace AWBASCOMSpiralSearch;

using global::System.ComponentModel;

public partial class frmSpiralSearchMain : global::System.Windows.Forms.Form
{
    private global::System.ComponentModel.IContainer components;

    [global::System.Diagnostics.DebuggerNonUserCode]
    protected override void Dispose(bool disposing)
    {
        try
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
        }
        finally
        {
            base.Dispose(disposing);
        }
    }

    [global::System.Diagnostics.DebuggerStepThrough]
    private void InitializeComponent()
    {
        components = new global::System.ComponentModel.Container();
        System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmSpiralSearchMain));
        System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle = new System.Windows.Forms.DataGridViewCellStyle();
        System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle2 = new System.Windows.Forms.DataGridViewCellStyle();
        scopePositionTimer = new global::System.Windows.Forms.Timer(components);
        gbFOV = new global::System.Windows.Forms.GroupBox();
        rbSpiralEyepiece = new global::System.Windows.Forms.RadioButton();
        rbSpiralCCD = new global::System.Windows.Forms.RadioButton();
        Label35 = new global::System.Windows.Forms.Label();
        txtSpiralCCDY = new global::System.Windows.Forms.TextBox();
        txtSpiralEyepieceFOV = new global::System.Windows.Forms.TextBox();
        txtSpiralCCDX = new global::System.Windows.Forms.TextBox();
        gbManualSearch = new global::System.Windows.Forms.GroupBox();
        btnSlewPreviousStep = new global::System.Windows.Forms.Button();
        btnSlewNextStep = new global::System.Windows.Forms.Button();
        btnSpiralSearchSlew = new global::System.Windows.Forms.Button();
        UpDownSpiralSlewStep = new global::System.Windows.Forms.NumericUpDown();
        btnSpiralSlewAbort = new global::System.Windows.Forms.Button();
        GroupBox15 = new global::System.Windows.Forms.GroupBox();
        btnSpiralAutoCancel = new global::System.Windows.Forms.Button();
        btnSpiralAutoSlewPauseResume = new global::System.Windows.Forms.Button();
        txtSpiralAutoSlewPauseSecs = new global::System.Windows.Forms.TextBox();
        Label38 = new global::System.Windows.Forms.Label();
        txtSpiralAutoSlewCurrentStep = new global::System.Windows.Forms.TextBox();
        btnSpiralAutoSlew = new global::System.Windows.Forms.Button();
        dgSpiralSteps = new global::System.Windows.Forms.DataGridView();
        SpiralStep = new global::System.Windows.Forms.DataGridViewTextBoxColumn();
        spiralRA = new global::System.Windows.Forms.DataGridViewTextBoxColumn();
        spiralDec = new global::System.Windows.Forms.DataGridViewTextBoxColumn();
        lblStepSize = new global::System.Windows.Forms.Label();
        pbSpiralGrid = new global::System.Windows.Forms.PictureBox();
        gbGridSize = new global::System.Windows.Forms.GroupBox();
        btnPrepareSpiralGrid = new global::System.Windows.Forms.Button();
        Label36 = new global::System.Windows.Forms.Label();
        UpDownSpiralGridSize = new global::System.Windows.Forms.NumericUpDown();
        gbCurrentPosition = new global::System.Windows.Forms.GroupBox();
        Label30 = new global::System.Windows.Forms.Label();
        txtSpiralSearchCurrentAzimuth = new global::System.Windows.Forms.TextBox();
        Label31 = new global::System.Windows.Forms.Label();
        txtSpiralSearchCurrentAlt = new global::System.Windows.Forms.TextBox();
        Label32 = new global::System.Windows.Forms.Label();
        txtSpiralSearchCurrentDec = new global::System.Windows.Forms.TextBox();
        Label33 = new global::System.Windows.Forms.Label();
        txtSpiralSearchCurrentRA = new global::System.Windows.Forms.TextBox();
        SpiralAutoTimer = new global::System.Windows.Forms.Timer(components);
        StatusStrip = new global::System.Windows.Forms.StatusStrip();
        StatusLabel = new global::System.Windows.Forms.ToolStripStatusLabel();
        ToolTipMain = new global::System.Windows.Forms.ToolTip(components);
        mainMenu = new global::System.Windows.Forms.MenuStrip();
        MountControlToolStripMenuItem = new global::System.Windows.Forms.ToolStripMenuItem();
        gbGridCoordinates = new global::System.Windows.Forms.GroupBox();
        chkDisplayAsDecimal = new global::System.Windows.Forms.CheckBox();
        gbFOV.SuspendLayout();
        gbManualSearch.SuspendLayout();
        ((ISupportInitialize)UpDownSpiralSlewStep).BeginInit();
        GroupBox15.SuspendLayout();
        ((ISupportInitialize)dgSpiralSteps).BeginInit();
        ((ISupportInitialize)pbSpiralGrid).BeginInit();
        gbGridSize.SuspendLayout();
        ((ISupportInitialize)UpDownSpiralGridSize).BeginInit();
        gbCurrentPosition.SuspendLayout();
        StatusStrip.SuspendLayout();
        mainMenu.SuspendLayout();
        gbGridCoordinates.SuspendLayout();
        SuspendLayout();
        // 
        // scopePositionTimer
        // 
        scopePositionTimer.Interval = 1000;
        scopePositionTimer.Tick += new global::System.EventHandler(this.scopePositionTimer_Tick);
        // 
        // gbFOV
        // 
        gbFOV.Controls.Add(rbSpiralEyepiece);
        gbFOV.Controls.Add(rbSpiralCCD);
        gbFOV.Controls.Add(Label35);
        gbFOV.Controls.Add(txtSpiralCCDY);
        gbFOV.Controls.Add(txtSpiralEyepieceFOV);
        gbFOV.Controls.Add(txtSpiralCCDX);
        gbFOV.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
        gbFOV.Location = new System.Drawing.Point(346, 31);
        gbFOV.Margin = new global::System.Windows.Forms.Padding(4, 3, 4, 3);
        gbFOV.Name = "gbFOV";
        gbFOV.Padding = new global::System.Windows.Forms.Padding(4, 3, 4, 3);
        gbFOV.Size = new System.Drawing.Size(210, 95);
        gbFOV.TabIndex = 2;
        gbFOV.TabStop = false;
        gbFOV.Text = "Field of view in arc mins";
        // 
        // rbSpiralEyepiece
        // 
        rbSpiralEyepiece.AutoSize = true;
        rbSpiralEyepiece.Location = new System.Drawing.Point(9, 53);
        rbSpiralEyepiece.Margin = new global::System.Windows.Forms.Padding(4, 3, 4, 3);
        rbSpiralEyepiece.Name = "rbSpiralEyepiece";
        rbSpiralEyepiece.Size = new System.Drawing.Size(83, 20);
        rbSpiralEyepiece.TabIndex = 0;
        rbSpiralEyepiece.Text = "Eyepiece";
        rbSpiralEyepiece.UseVisualStyleBackColor = true;
        rbSpiralEyepiece.CheckedChanged += new global::System.EventHandler(this.RbSpiralEyepiece_CheckedChanged);
        // 
        // rbSpiralCCD
        // 
        rbSpiralCCD.AutoSize = true;
        rbSpiralCCD.Checked = true;
        rbSpiralCCD.Location = new System.Drawing.Point(9, 23);
        rbSpiralCCD.Margin = new global::System.Windows.Forms.Padding(4, 3, 4, 3);
        rbSpiralCCD.Name = "rbSpiralCCD";
        rbSpiralCCD.Size = new System.Drawing.Size(88, 20);
        rbSpiralCCD.TabIndex = 1;
        rbSpiralCCD.TabStop = true;
        rbSpiralCCD.Text = "CCD (X/Y):";
        rbSpiralCCD.UseVisualStyleBackColor = true;
        rbSpiralCCD.CheckedChanged += new global::System.EventHandler(this.RbSpiralEyepiece_CheckedChanged);
        // 
        // Label35
        // 
        Label35.AutoSize = true;
        Label35.Location = new System.Drawing.Point(154, 26);
        Label35.Margin = new global::System.Windows.Forms.Padding(4, 0, 4, 0);
        Label35.Name = "Label35";
        Label35.Size = new System.Drawing.Size(11, 16);
        Label35.TabIndex = 4;
        Label35.Text = "/";
        // 
        // txtSpiralCCDY
        // 
        txtSpiralCCDY.Location = new System.Drawing.Point(169, 22);
        txtSpiralCCDY.Margin = new global::System.Windows.Forms.Padding(4, 3, 4, 3);
        txtSpiralCCDY.MaxLength = 3;
        txtSpiralCCDY.Name = "txtSpiralCCDY";
        txtSpiralCCDY.Size = new System.Drawing.Size(34, 22);
        txtSpiralCCDY.TabIndex = 4;
        txtSpiralCCDY.KeyPress += new global::System.Windows.Forms.KeyPressEventHandler(this.TxtSpiralCCDY_KeyPress);
        // 
        // txtSpiralEyepieceFOV
        // 
        txtSpiralEyepieceFOV.Location = new System.Drawing.Point(114, 53);
        txtSpiralEyepieceFOV.Margin = new global::System.Windows.Forms.Padding(4, 3, 4, 3);
        txtSpiralEyepieceFOV.MaxLength = 3;
        txtSpiralEyepieceFOV.Name = "txtSpiralEyepieceFOV";
        txtSpiralEyepieceFOV.Size = new System.Drawing.Size(34, 22);
        txtSpiralEyepieceFOV.TabIndex = 2;
        txtSpiralEyepieceFOV.TextChanged += new global::System.EventHandler(this.txtSpiralEyepieceFOV_TextChanged);
        txtSpiralEyepieceFOV.KeyPress += new global::System.Windows.Forms.KeyPressEventHandler(this.TxtSpiralEyepieceFOV_KeyPress);
        // 
        // txtSpiralCCDX
        // 
        txtSpiralCCDX.Location = new System.Drawing.Point(114, 22);
        txtSpiralCCDX.Margin = new global::System.Windows.Forms.Padding(4, 3, 4, 3);
        txtSpiralCCDX.MaxLength = 3;
        txtSpiralCCDX.Name = "txtSpiralCCDX";
        txtSpiralCCDX.Size = new System.Drawing.Size(34, 22);
        txtSpiralCCDX.TabIndex = 3;
        txtSpiralCCDX.TextChanged += new global::System.EventHandler(this.txtSpiralCCDX_TextChanged);
        txtSpiralCCDX.KeyPress += new global::System.Windows.Forms.KeyPressEventHandler(this.TxtSpiralCCDX_KeyPress);
        // 
        // gbManualSearch
        // 
        gbManualSearch.Controls.Add(btnSlewPreviousStep);
        gbManualSearch.Controls.Add(btnSlewNextStep);
        gbManualSearch.Controls.Add(btnSpiralSearchSlew);
        gbManualSearch.Controls.Add(UpDownSpiralSlewStep);
        gbManualSearch.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
        gbManualSearch.Location = new System.Drawing.Point(14, 316);
        gbManualSearch.Margin = new global::System.Windows.Forms.Padding(4, 3, 4, 3);
        gbManualSearch.Name = "gbManualSearch";
        gbManualSearch.Padding = new global::System.Windows.Forms.Padding(4, 3, 4, 3);
        gbManualSearch.Size = new System.Drawing.Size(270, 104);
        gbManualSearch.TabIndex = 5;
        gbManualSearch.TabStop = false;
        gbManualSearch.Text = "Manual Search";
        // 
        // btnSlewPreviousStep
        // 
        btnSlewPreviousStep.Enabled = false;
        btnSlewPreviousStep.Location = new System.Drawing.Point(10, 63);
        btnSlewPreviousStep.Margin = new global::System.Windows.Forms.Padding(4, 3, 4, 3);
        btnSlewPreviousStep.Name = "btnSlewPreviousStep";
        btnSlewPreviousStep.Size = new System.Drawing.Size(111, 33);
        btnSlewPreviousStep.TabIndex = 2;
        btnSlewPreviousStep.Text = "Previous";
        btnSlewPreviousStep.UseVisualStyleBackColor = true;
        btnSlewPreviousStep.Click += new global::System.EventHandler(this.BtnSlewPreviousStep_Click);
        // 
        // btnSlewNextStep
        // 
        btnSlewNextStep.Enabled = false;
        btnSlewNextStep.Location = new System.Drawing.Point(147, 63);
        btnSlewNextStep.Margin = new global::System.Windows.Forms.Padding(4, 3, 4, 3);
        btnSlewNextStep.Name = "btnSlewNextStep";
        btnSlewNextStep.Size = new System.Drawing.Size(111, 33);
        btnSlewNextStep.TabIndex = 3;
        btnSlewNextStep.Text = "Next";
        btnSlewNextStep.UseVisualStyleBackColor = true;
        btnSlewNextStep.Click += new global::System.EventHandler(this.BtnSlewNextStep_Click);
        // 
        // btnSpiralSearchSlew
        // 
        btnSpiralSearchSlew.Enabled = false;
        btnSpiralSearchSlew.Font = new System.Drawing.Font("Microsoft Sans Serif", 12f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
        btnSpiralSearchSlew.Location = new System.Drawing.Point(10, 22);
        btnSpiralSearchSlew.Margin = new global::System.Windows.Forms.Padding(4, 3, 4, 3);
        btnSpiralSearchSlew.Name = "btnSpiralSearchSlew";
        btnSpiralSearchSlew.Size = new System.Drawing.Size(188, 40);
        btnSpiralSearchSlew.TabIndex = 0;
        btnSpiralSearchSlew.Text = "Slew to Step";
        btnSpiralSearchSlew.UseVisualStyleBackColor = true;
        btnSpiralSearchSlew.Click += new global::System.EventHandler(this.BtnSpiralSearchSlew_Click);
        // 
        // UpDownSpiralSlewStep
        // 
        UpDownSpiralSlewStep.Enabled = false;
        UpDownSpiralSlewStep.Font = new System.Drawing.Font("Microsoft Sans Serif", 14.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
        UpDownSpiralSlewStep.Location = new System.Drawing.Point(205, 24);
        UpDownSpiralSlewStep.Margin = new global::System.Windows.Forms.Padding(4, 3, 4, 3);
        UpDownSpiralSlewStep.Name = "UpDownSpiralSlewStep";
        UpDownSpiralSlewStep.Size = new System.Drawing.Size(52, 29);
        UpDownSpiralSlewStep.TabIndex = 1;
        UpDownSpiralSlewStep.KeyPress += new global::System.Windows.Forms.KeyPressEventHandler(this.UpDownSpiralSlewStep_KeyPress);
        // 
        // btnSpiralSlewAbort
        // 
        btnSpiralSlewAbort.BackgroundImageLayout = global::System.Windows.Forms.ImageLayout.Center;
        btnSpiralSlewAbort.Enabled = false;
        btnSpiralSlewAbort.Font = new System.Drawing.Font("Microsoft Sans Serif", 12f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
        btnSpiralSlewAbort.Image = (System.Drawing.Image)resources.GetObject("btnSpiralSlewAbort.Image");
        btnSpiralSlewAbort.ImageAlign = System.Drawing.ContentAlignment.TopCenter;
        btnSpiralSlewAbort.Location = new System.Drawing.Point(13, 447);
        btnSpiralSlewAbort.Margin = new global::System.Windows.Forms.Padding(4, 3, 4, 3);
        btnSpiralSlewAbort.Name = "btnSpiralSlewAbort";
        btnSpiralSlewAbort.Size = new System.Drawing.Size(271, 72);
        btnSpiralSlewAbort.TabIndex = 6;
        btnSpiralSlewAbort.Text = "Abort Slew";
        btnSpiralSlewAbort.TextAlign = System.Drawing.ContentAlignment.BottomCenter;
        btnSpiralSlewAbort.UseVisualStyleBackColor = true;
        btnSpiralSlewAbort.Click += new global::System.EventHandler(this.BtnSpiralSlewAbort_Click);
        // 
        // GroupBox15
        // 
        GroupBox15.Controls.Add(btnSpiralAutoCancel);
        GroupBox15.Controls.Add(btnSpiralAutoSlewPauseResume);
        GroupBox15.Controls.Add(txtSpiralAutoSlewPauseSecs);
        GroupBox15.Controls.Add(Label38);
        GroupBox15.Controls.Add(txtSpiralAutoSlewCurrentStep);
        GroupBox15.Controls.Add(btnSpiralAutoSlew);
        GroupBox15.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
        GroupBox15.Location = new System.Drawing.Point(13, 147);
        GroupBox15.Margin = new global::System.Windows.Forms.Padding(4, 3, 4, 3);
        GroupBox15.Name = "GroupBox15";
        GroupBox15.Padding = new global::System.Windows.Forms.Padding(4, 3, 4, 3);
        GroupBox15.Size = new System.Drawing.Size(271, 151);
        GroupBox15.TabIndex = 4;
        GroupBox15.TabStop = false;
        GroupBox15.Text = "Auto Search (slew to all steps)";
        // 
        // btnSpiralAutoCancel
        // 
        btnSpiralAutoCancel.Location = new System.Drawing.Point(148, 105);
        btnSpiralAutoCancel.Margin = new global::System.Windows.Forms.Padding(4, 3, 4, 3);
        btnSpiralAutoCancel.Name = "btnSpiralAutoCancel";
        btnSpiralAutoCancel.Size = new System.Drawing.Size(111, 33);
        btnSpiralAutoCancel.TabIndex = 5;
        btnSpiralAutoCancel.Text = "Cancel";
        btnSpiralAutoCancel.UseVisualStyleBackColor = true;
        btnSpiralAutoCancel.Click += new global::System.EventHandler(this.BtnSpiralAutoCancel_Click);
        // 
        // btnSpiralAutoSlewPauseResume
        // 
        btnSpiralAutoSlewPauseResume.Location = new System.Drawing.Point(9, 105);
        btnSpiralAutoSlewPauseResume.Margin = new global::System.Windows.Forms.Padding(4, 3, 4, 3);
        btnSpiralAutoSlewPauseResume.Name = "btnSpiralAutoSlewPauseResume";
        btnSpiralAutoSlewPauseResume.Size = new System.Drawing.Size(111, 33);
        btnSpiralAutoSlewPauseResume.TabIndex = 4;
        btnSpiralAutoSlewPauseResume.Text = "Pause";
        btnSpiralAutoSlewPauseResume.UseVisualStyleBackColor = true;
        btnSpiralAutoSlewPauseResume.Click += new global::System.EventHandler(this.BtnSpiralAutoSlewPauseResume_Click);
        // 
        // txtSpiralAutoSlewPauseSecs
        // 
        txtSpiralAutoSlewPauseSecs.Location = new System.Drawing.Point(215, 70);
        txtSpiralAutoSlewPauseSecs.Margin = new global::System.Windows.Forms.Padding(4, 3, 4, 3);
        txtSpiralAutoSlewPauseSecs.MaxLength = 2;
        txtSpiralAutoSlewPauseSecs.Name = "txtSpiralAutoSlewPauseSecs";
        txtSpiralAutoSlewPauseSecs.Size = new System.Drawing.Size(44, 22);
        txtSpiralAutoSlewPauseSecs.TabIndex = 3;
        txtSpiralAutoSlewPauseSecs.KeyPress += new global::System.Windows.Forms.KeyPressEventHandler(this.TxtSpiralAutoSlewPauseSecs_KeyPress);
        // 
        // Label38
        // 
        Label38.AutoSize = true;
        Label38.Location = new System.Drawing.Point(7, 74);
        Label38.Margin = new global::System.Windows.Forms.Padding(4, 0, 4, 0);
        Label38.Name = "Label38";
        Label38.Size = new System.Drawing.Size(180, 16);
        Label38.TabIndex = 2;
        Label38.Text = "Pause between slews (secs):";
        // 
        // txtSpiralAutoSlewCurrentStep
        // 
        txtSpiralAutoSlewCurrentStep.Font = new System.Drawing.Font("Microsoft Sans Serif", 14.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
        txtSpiralAutoSlewCurrentStep.Location = new System.Drawing.Point(215, 24);
        txtSpiralAutoSlewCurrentStep.Margin = new global::System.Windows.Forms.Padding(4, 3, 4, 3);
        txtSpiralAutoSlewCurrentStep.Name = "txtSpiralAutoSlewCurrentStep";
        txtSpiralAutoSlewCurrentStep.ReadOnly = true;
        txtSpiralAutoSlewCurrentStep.Size = new System.Drawing.Size(44, 29);
        txtSpiralAutoSlewCurrentStep.TabIndex = 1;
        txtSpiralAutoSlewCurrentStep.TabStop = false;
        txtSpiralAutoSlewCurrentStep.Text = "0";
        // 
        // btnSpiralAutoSlew
        // 
        btnSpiralAutoSlew.Enabled = false;
        btnSpiralAutoSlew.Font = new System.Drawing.Font("Microsoft Sans Serif", 12f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
        btnSpiralAutoSlew.Location = new System.Drawing.Point(9, 21);
        btnSpiralAutoSlew.Margin = new global::System.Windows.Forms.Padding(4, 3, 4, 3);
        btnSpiralAutoSlew.Name = "btnSpiralAutoSlew";
        btnSpiralAutoSlew.Size = new System.Drawing.Size(189, 43);
        btnSpiralAutoSlew.TabIndex = 0;
        btnSpiralAutoSlew.Text = "Start Auto Slew";
        btnSpiralAutoSlew.UseVisualStyleBackColor = true;
        btnSpiralAutoSlew.Click += new global::System.EventHandler(this.BtnSpiralAutoSlew_Click);
        // 
        // dgSpiralSteps
        // 
        dgSpiralSteps.AllowUserToAddRows = false;
        dgSpiralSteps.AllowUserToDeleteRows = false;
        dgSpiralSteps.AllowUserToResizeRows = false;
        dgSpiralSteps.BackgroundColor = System.Drawing.SystemColors.Control;
        dataGridViewCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
        dataGridViewCellStyle.BackColor = System.Drawing.Color.NavajoWhite;
        dataGridViewCellStyle.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
        dataGridViewCellStyle.ForeColor = System.Drawing.SystemColors.WindowText;
        dataGridViewCellStyle.SelectionBackColor = System.Drawing.SystemColors.Highlight;
        dataGridViewCellStyle.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
        dataGridViewCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
        dgSpiralSteps.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle;
        dgSpiralSteps.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
        dgSpiralSteps.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] { SpiralStep, spiralRA, spiralDec });
        dgSpiralSteps.EnableHeadersVisualStyles = false;
        dgSpiralSteps.Location = new System.Drawing.Point(9, 21);
        dgSpiralSteps.Margin = new global::System.Windows.Forms.Padding(4, 3, 4, 3);
        dgSpiralSteps.MultiSelect = false;
        dgSpiralSteps.Name = "dgSpiralSteps";
        dgSpiralSteps.ReadOnly = true;
        dataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
        dataGridViewCellStyle2.BackColor = System.Drawing.Color.Bisque;
        dataGridViewCellStyle2.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
        dataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText;
        dataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight;
        dataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
        dataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
        dgSpiralSteps.RowHeadersDefaultCellStyle = dataGridViewCellStyle2;
        dgSpiralSteps.RowHeadersVisible = false;
        dgSpiralSteps.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
        dgSpiralSteps.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
        dgSpiralSteps.Size = new System.Drawing.Size(239, 462);
        dgSpiralSteps.StandardTab = true;
        dgSpiralSteps.TabIndex = 0;
        // 
        // SpiralStep
        // 
        SpiralStep.HeaderText = "Step";
        SpiralStep.MaxInputLength = 2;
        SpiralStep.Name = "SpiralStep";
        SpiralStep.ReadOnly = true;
        SpiralStep.Resizable = System.Windows.Forms.DataGridViewTriState.True;
        SpiralStep.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic;
        SpiralStep.Width = 40;
        // 
        // spiralRA
        // 
        spiralRA.HeaderText = "RA";
        spiralRA.MaxInputLength = 20;
        spiralRA.Name = "spiralRA";
        spiralRA.ReadOnly = true;
        spiralRA.Resizable = System.Windows.Forms.DataGridViewTriState.True;
        spiralRA.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable;
        spiralRA.Width = 70;
        // 
        // spiralDec
        // 
        spiralDec.HeaderText = "Dec";
        spiralDec.MaxInputLength = 20;
        spiralDec.Name = "spiralDec";
        spiralDec.ReadOnly = true;
        spiralDec.Resizable = System.Windows.Forms.DataGridViewTriState.True;
        spiralDec.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable;
        spiralDec.Width = 70;
        // 
        // lblStepSize
        // 
        lblStepSize.AutoSize = true;
        lblStepSize.BackColor = System.Drawing.Color.Black;
        lblStepSize.ForeColor = System.Drawing.Color.White;
        lblStepSize.Location = new System.Drawing.Point(295, 532);
        lblStepSize.Margin = new global::System.Windows.Forms.Padding(4, 0, 4, 0);
        lblStepSize.Name = "lblStepSize";
        lblStepSize.Size = new System.Drawing.Size(120, 15);
        lblStepSize.TabIndex = 4;
        lblStepSize.Text = "Step size (arc mins): 0";
        // 
        // pbSpiralGrid
        // 
        pbSpiralGrid.BackColor = System.Drawing.Color.Black;
        pbSpiralGrid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
        pbSpiralGrid.Location = new System.Drawing.Point(290, 132);
        pbSpiralGrid.Margin = new global::System.Windows.Forms.Padding(4, 3, 4, 3);
        pbSpiralGrid.Name = "pbSpiralGrid";
        pbSpiralGrid.Size = new System.Drawing.Size(426, 421);
        pbSpiralGrid.TabIndex = 0;
        pbSpiralGrid.TabStop = false;
        // 
        // gbGridSize
        // 
        gbGridSize.Controls.Add(btnPrepareSpiralGrid);
        gbGridSize.Controls.Add(Label36);
        gbGridSize.Controls.Add(UpDownSpiralGridSize);
        gbGridSize.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
        gbGridSize.Location = new System.Drawing.Point(573, 31);
        gbGridSize.Margin = new global::System.Windows.Forms.Padding(4, 3, 4, 3);
        gbGridSize.Name = "gbGridSize";
        gbGridSize.Padding = new global::System.Windows.Forms.Padding(4, 3, 4, 3);
        gbGridSize.Size = new System.Drawing.Size(142, 95);
        gbGridSize.TabIndex = 3;
        gbGridSize.TabStop = false;
        gbGridSize.Text = "Search Grid Size";
        // 
        // btnPrepareSpiralGrid
        // 
        btnPrepareSpiralGrid.Location = new System.Drawing.Point(13, 50);
        btnPrepareSpiralGrid.Margin = new global::System.Windows.Forms.Padding(4, 3, 4, 3);
        btnPrepareSpiralGrid.Name = "btnPrepareSpiralGrid";
        btnPrepareSpiralGrid.Size = new System.Drawing.Size(121, 33);
        btnPrepareSpiralGrid.TabIndex = 1;
        btnPrepareSpiralGrid.Text = "Construct Grid";
        btnPrepareSpiralGrid.UseVisualStyleBackColor = true;
        btnPrepareSpiralGrid.Click += new global::System.EventHandler(this.BtnPrepareSpiralGrid_Click_1);
        // 
        // Label36
        // 
        Label36.AutoSize = true;
        Label36.Location = new System.Drawing.Point(10, 24);
        Label36.Margin = new global::System.Windows.Forms.Padding(4, 0, 4, 0);
        Label36.Name = "Label36";
        Label36.Size = new System.Drawing.Size(64, 16);
        Label36.TabIndex = 0;
        Label36.Text = "Grid Size:";
        // 
        // UpDownSpiralGridSize
        // 
        UpDownSpiralGridSize.Increment = new decimal(new int[] { 2, 0, 0, 0 });
        UpDownSpiralGridSize.Location = new System.Drawing.Point(93, 21);
        UpDownSpiralGridSize.Margin = new global::System.Windows.Forms.Padding(4, 3, 4, 3);
        UpDownSpiralGridSize.Maximum = new decimal(new int[] { 9, 0, 0, 0 });
        UpDownSpiralGridSize.Minimum = new decimal(new int[] { 3, 0, 0, 0 });
        UpDownSpiralGridSize.Name = "UpDownSpiralGridSize";
        UpDownSpiralGridSize.ReadOnly = true;
        UpDownSpiralGridSize.Size = new System.Drawing.Size(41, 22);
        UpDownSpiralGridSize.TabIndex = 0;
        UpDownSpiralGridSize.Value = new decimal(new int[] { 3, 0, 0, 0 });
        UpDownSpiralGridSize.KeyPress += new global::System.Windows.Forms.KeyPressEventHandler(this.UpDownSpiralGridSize_KeyPress);
        // 
        // gbCurrentPosition
        // 
        gbCurrentPosition.Controls.Add(Label30);
        gbCurrentPosition.Controls.Add(txtSpiralSearchCurrentAzimuth);
        gbCurrentPosition.Controls.Add(Label31);
        gbCurrentPosition.Controls.Add(txtSpiralSearchCurrentAlt);
        gbCurrentPosition.Controls.Add(Label32);
        gbCurrentPosition.Controls.Add(txtSpiralSearchCurrentDec);
        gbCurrentPosition.Controls.Add(Label33);
        gbCurrentPosition.Controls.Add(txtSpiralSearchCurrentRA);
        gbCurrentPosition.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
        gbCurrentPosition.Location = new System.Drawing.Point(14, 31);
        gbCurrentPosition.Margin = new global::System.Windows.Forms.Padding(4, 3, 4, 3);
        gbCurrentPosition.Name = "gbCurrentPosition";
        gbCurrentPosition.Padding = new global::System.Windows.Forms.Padding(4, 3, 4, 3);
        gbCurrentPosition.Size = new System.Drawing.Size(316, 95);
        gbCurrentPosition.TabIndex = 1;
        gbCurrentPosition.TabStop = false;
        gbCurrentPosition.Text = "Current Position from ASCOM";
        // 
        // Label30
        // 
        Label30.AutoSize = true;
        Label30.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
        Label30.Location = new System.Drawing.Point(145, 27);
        Label30.Margin = new global::System.Windows.Forms.Padding(4, 0, 4, 0);
        Label30.Name = "Label30";
        Label30.Size = new System.Drawing.Size(56, 16);
        Label30.TabIndex = 4;
        Label30.Text = "Azimuth:";
        // 
        // txtSpiralSearchCurrentAzimuth
        // 
        txtSpiralSearchCurrentAzimuth.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
        txtSpiralSearchCurrentAzimuth.Location = new System.Drawing.Point(211, 24);
        txtSpiralSearchCurrentAzimuth.Margin = new global::System.Windows.Forms.Padding(4, 3, 4, 3);
        txtSpiralSearchCurrentAzimuth.Name = "txtSpiralSearchCurrentAzimuth";
        txtSpiralSearchCurrentAzimuth.ReadOnly = true;
        txtSpiralSearchCurrentAzimuth.Size = new System.Drawing.Size(97, 22);
        txtSpiralSearchCurrentAzimuth.TabIndex = 2;
        txtSpiralSearchCurrentAzimuth.TabStop = false;
        // 
        // Label31
        // 
        Label31.AutoSize = true;
        Label31.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
        Label31.Location = new System.Drawing.Point(145, 55);
        Label31.Margin = new global::System.Windows.Forms.Padding(4, 0, 4, 0);
        Label31.Name = "Label31";
        Label31.Size = new System.Drawing.Size(54, 16);
        Label31.TabIndex = 6;
        Label31.Text = "Altitude:";
        // 
        // txtSpiralSearchCurrentAlt
        // 
        txtSpiralSearchCurrentAlt.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
        txtSpiralSearchCurrentAlt.Location = new System.Drawing.Point(211, 53);
        txtSpiralSearchCurrentAlt.Margin = new global::System.Windows.Forms.Padding(4, 3, 4, 3);
        txtSpiralSearchCurrentAlt.Name = "txtSpiralSearchCurrentAlt";
        txtSpiralSearchCurrentAlt.ReadOnly = true;
        txtSpiralSearchCurrentAlt.Size = new System.Drawing.Size(97, 22);
        txtSpiralSearchCurrentAlt.TabIndex = 3;
        txtSpiralSearchCurrentAlt.TabStop = false;
        // 
        // Label32
        // 
        Label32.AutoSize = true;
        Label32.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
        Label32.Location = new System.Drawing.Point(7, 55);
        Label32.Margin = new global::System.Windows.Forms.Padding(4, 0, 4, 0);
        Label32.Name = "Label32";
        Label32.Size = new System.Drawing.Size(35, 16);
        Label32.TabIndex = 2;
        Label32.Text = "Dec:";
        // 
        // txtSpiralSearchCurrentDec
        // 
        txtSpiralSearchCurrentDec.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
        txtSpiralSearchCurrentDec.Location = new System.Drawing.Point(50, 53);
        txtSpiralSearchCurrentDec.Margin = new global::System.Windows.Forms.Padding(4, 3, 4, 3);
        txtSpiralSearchCurrentDec.Name = "txtSpiralSearchCurrentDec";
        txtSpiralSearchCurrentDec.ReadOnly = true;
        txtSpiralSearchCurrentDec.Size = new System.Drawing.Size(87, 22);
        txtSpiralSearchCurrentDec.TabIndex = 1;
        txtSpiralSearchCurrentDec.TabStop = false;
        // 
        // Label33
        // 
        Label33.AutoSize = true;
        Label33.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
        Label33.Location = new System.Drawing.Point(7, 27);
        Label33.Margin = new global::System.Windows.Forms.Padding(4, 0, 4, 0);
        Label33.Name = "Label33";
        Label33.Size = new System.Drawing.Size(29, 16);
        Label33.TabIndex = 0;
        Label33.Text = "RA:";
        // 
        // txtSpiralSearchCurrentRA
        // 
        txtSpiralSearchCurrentRA.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
        txtSpiralSearchCurrentRA.Location = new System.Drawing.Point(50, 23);
        txtSpiralSearchCurrentRA.Margin = new global::System.Windows.Forms.Padding(4, 3, 4, 3);
        txtSpiralSearchCurrentRA.Name = "txtSpiralSearchCurrentRA";
        txtSpiralSearchCurrentRA.ReadOnly = true;
        txtSpiralSearchCurrentRA.Size = new System.Drawing.Size(87, 22);
        txtSpiralSearchCurrentRA.TabIndex = 0;
        txtSpiralSearchCurrentRA.TabStop = false;
        // 
        // SpiralAutoTimer
        // 
        SpiralAutoTimer.Interval = 10000;
        SpiralAutoTimer.Tick += new global::System.EventHandler(this.SpiralAutoTimer_Tick);
        // 
        // StatusStrip
        // 
        StatusStrip.BackColor = System.Drawing.Color.FromArgb(255, 255, 192);
        StatusStrip.Items.AddRange(new System.Windows.Forms.ToolStripItem[] { StatusLabel });
        StatusStrip.Location = new System.Drawing.Point(0, 563);
        StatusStrip.Name = "StatusStrip";
        StatusStrip.Padding = new System.Windows.Forms.Padding(1, 0, 16, 0);
        StatusStrip.Size = new System.Drawing.Size(983, 22);
        StatusStrip.TabIndex = 7;
        // 
        // StatusLabel
        // 
        StatusLabel.Font = new System.Drawing.Font("Segoe UI", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
        StatusLabel.Name = "StatusLabel";
        StatusLabel.Size = new System.Drawing.Size(160, 17);
        StatusLabel.Text = "Current command status...";
        StatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
        // 
        // mainMenu
        // 
        mainMenu.BackColor = System.Drawing.Color.SkyBlue;
        mainMenu.Items.AddRange(new System.Windows.Forms.ToolStripItem[] { MountControlToolStripMenuItem });
        mainMenu.Location = new System.Drawing.Point(0, 0);
        mainMenu.Name = "mainMenu";
        mainMenu.Padding = new System.Windows.Forms.Padding(7, 2, 0, 2);
        mainMenu.Size = new System.Drawing.Size(983, 24);
        mainMenu.TabIndex = 33;
        mainMenu.Text = "MenuStrip1";
        // 
        // MountControlToolStripMenuItem
        // 
        MountControlToolStripMenuItem.Name = "MountControlToolStripMenuItem";
        MountControlToolStripMenuItem.Size = new System.Drawing.Size(126, 20);
        MountControlToolStripMenuItem.Text = "ASCOM Connection";
        MountControlToolStripMenuItem.Click += new global::System.EventHandler(this.MountControlToolStripMenuItem_Click);
        // 
        // gbGridCoordinates
        // 
        gbGridCoordinates.Controls.Add(chkDisplayAsDecimal);
        gbGridCoordinates.Controls.Add(dgSpiralSteps);
        gbGridCoordinates.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
        gbGridCoordinates.Location = new System.Drawing.Point(723, 31);
        gbGridCoordinates.Margin = new global::System.Windows.Forms.Padding(4, 3, 4, 3);
        gbGridCoordinates.Name = "gbGridCoordinates";
        gbGridCoordinates.Padding = new global::System.Windows.Forms.Padding(4, 3, 4, 3);
        gbGridCoordinates.Size = new System.Drawing.Size(255, 523);
        gbGridCoordinates.TabIndex = 34;
        gbGridCoordinates.TabStop = false;
        gbGridCoordinates.Text = "Search Grid Co-ordinates";
        // 
        // chkDisplayAsDecimal
        // 
        chkDisplayAsDecimal.AutoSize = true;
        chkDisplayAsDecimal.Location = new System.Drawing.Point(12, 492);
        chkDisplayAsDecimal.Margin = new global::System.Windows.Forms.Padding(4, 3, 4, 3);
        chkDisplayAsDecimal.Name = "chkDisplayAsDecimal";
        chkDisplayAsDecimal.Size = new System.Drawing.Size(184, 20);
        chkDisplayAsDecimal.TabIndex = 4;
        chkDisplayAsDecimal.Text = "Display as decimal values";
        chkDisplayAsDecimal.UseVisualStyleBackColor = true;
        chkDisplayAsDecimal.CheckedChanged += new global::System.EventHandler(this.chkDisplayAsDecimal_CheckedChanged);
        // 
        // frmSpiralSearchMain
        // 
        AutoScaleDimensions = new System.Drawing.SizeF(7f, 15f);
        AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
        ClientSize = new System.Drawing.Size(983, 585);
        Controls.Add(gbGridCoordinates);
        Controls.Add(lblStepSize);
        Controls.Add(pbSpiralGrid);
        Controls.Add(btnSpiralSlewAbort);
        Controls.Add(gbManualSearch);
        Controls.Add(gbGridSize);
        Controls.Add(GroupBox15);
        Controls.Add(gbFOV);
        Controls.Add(StatusStrip);
        Controls.Add(mainMenu);
        Controls.Add(gbCurrentPosition);
        FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
        Icon = (System.Drawing.Icon)resources.GetObject("$this.Icon");
        MainMenuStrip = mainMenu;
        Margin = new global::System.Windows.Forms.Padding(4, 3, 4, 3);
        MaximizeBox = false;
        Name = "frmSpiralSearchMain";
        Text = "AWB ASCOM Spiral Search";
        Closing += new global::System.ComponentModel.CancelEventHandler(this.FrmMain_Closing);
        FormClosing += new global::System.Windows.Forms.FormClosingEventHandler(this.FrmMain_FormClosing);
        FormClosed += new global::System.Windows.Forms.FormClosedEventHandler(this.frmSpiralSearchMain_FormClosed);
        Load += new global::System.EventHandler(this.FrmMain_Load);
        gbFOV.ResumeLayout(false);
        gbFOV.PerformLayout();
        gbManualSearch.ResumeLayout(false);
        ((ISupportInitialize)UpDownSpiralSlewStep).EndInit();
        GroupBox15.ResumeLayout(false);
        GroupBox15.PerformLayout();
        ((ISupportInitialize)dgSpiralSteps).EndInit();
        ((ISupportInitialize)pbSpiralGrid).EndInit();
        gbGridSize.ResumeLayout(false);
        gbGridSize.PerformLayout();
        ((ISupportInitialize)UpDownSpiralGridSize).EndInit();
        gbCurrentPosition.ResumeLayout(false);
        gbCurrentPosition.PerformLayout();
        StatusStrip.ResumeLayout(false);
        StatusStrip.PerformLayout();
        mainMenu.ResumeLayout(false);
        mainMenu.PerformLayout();
        gbGridCoordinates.ResumeLayout(false);
        gbGridCoordinates.PerformLayout();
        ResumeLayout(false);
        PerformLayout();
    }

    internal global::System.Windows.Forms.Timer scopePositionTimer;
    internal global::System.Windows.Forms.GroupBox gbCurrentPosition;
    internal global::System.Windows.Forms.Label Label30;
    internal global::System.Windows.Forms.TextBox txtSpiralSearchCurrentAzimuth;
    internal global::System.Windows.Forms.Label Label31;
    internal global::System.Windows.Forms.TextBox txtSpiralSearchCurrentAlt;
    internal global::System.Windows.Forms.Label Label32;
    internal global::System.Windows.Forms.TextBox txtSpiralSearchCurrentDec;
    internal global::System.Windows.Forms.Label Label33;
    internal global::System.Windows.Forms.TextBox txtSpiralSearchCurrentRA;
    internal global::System.Windows.Forms.TextBox txtSpiralCCDY;
    internal global::System.Windows.Forms.Label Label35;
    internal global::System.Windows.Forms.TextBox txtSpiralCCDX;
    internal global::System.Windows.Forms.RadioButton rbSpiralCCD;
    internal global::System.Windows.Forms.RadioButton rbSpiralEyepiece;
    internal global::System.Windows.Forms.TextBox txtSpiralEyepieceFOV;
    internal global::System.Windows.Forms.NumericUpDown UpDownSpiralGridSize;
    internal global::System.Windows.Forms.Label Label36;
    internal global::System.Windows.Forms.Button btnPrepareSpiralGrid;
    internal global::System.Windows.Forms.PictureBox pbSpiralGrid;
    internal global::System.Windows.Forms.Label lblStepSize;
    internal global::System.Windows.Forms.GroupBox gbFOV;
    internal global::System.Windows.Forms.DataGridView dgSpiralSteps;
    internal global::System.Windows.Forms.NumericUpDown UpDownSpiralSlewStep;
    internal global::System.Windows.Forms.Button btnSpiralSearchSlew;
    internal global::System.Windows.Forms.GroupBox GroupBox15;
    internal global::System.Windows.Forms.TextBox txtSpiralAutoSlewCurrentStep;
    internal global::System.Windows.Forms.Button btnSpiralAutoSlew;
    internal global::System.Windows.Forms.TextBox txtSpiralAutoSlewPauseSecs;
    internal global::System.Windows.Forms.Label Label38;
    internal global::System.Windows.Forms.Button btnSpiralAutoSlewPauseResume;
    internal global::System.Windows.Forms.Timer SpiralAutoTimer;
    internal global::System.Windows.Forms.Button btnSpiralAutoCancel;
    internal global::System.Windows.Forms.Button btnSpiralSlewAbort;
    internal global::System.Windows.Forms.GroupBox gbGridSize;
    internal global::System.Windows.Forms.StatusStrip StatusStrip;
    internal global::System.Windows.Forms.ToolStripStatusLabel StatusLabel;
    internal global::System.Windows.Forms.ToolTip ToolTipMain;
    internal global::System.Windows.Forms.MenuStrip mainMenu;
    internal global::System.Windows.Forms.ToolStripMenuItem MountControlToolStripMenuItem;
    internal global::System.Windows.Forms.GroupBox gbManualSearch;
    internal global::System.Windows.Forms.Button btnSlewPreviousStep;
    internal global::System.Windows.Forms.Button btnSlewNextStep;
    internal global::System.Windows.Forms.DataGridViewTextBoxColumn SpiralStep;
    internal global::System.Windows.Forms.DataGridViewTextBoxColumn spiralRA;
    internal global::System.Windows.Forms.DataGridViewTextBoxColumn spiralDec;
    internal global::System.Windows.Forms.GroupBox gbGridCoordinates;
    internal global::System.Windows.Forms.CheckBox chkDisplayAsDecimal;
}
