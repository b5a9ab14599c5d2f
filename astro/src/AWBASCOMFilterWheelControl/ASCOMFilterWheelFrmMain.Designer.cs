#pragma warning disable CA1416
namespace AWBASCOMFilterWheelControl
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class ASCOMFilterWheelFrmMain : global::System.Windows.Forms.Form
    {
        private int mGbTopPoistion;
        private int mGbLeftPoistion;
        private int mFrmHeight;
        private int mFrmwidth;
        private bool mFomrStateMax = true;

        // Form overrides dispose to clean up the component list.
        [global::System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing && components is not null)
                {
                    components.Dispose();
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        // Required by the Windows Form Designer
        private global::System.ComponentModel.IContainer components;

        // NOTE: The following procedure is required by the Windows Form Designer
        // It can be modified using the Windows Form Designer.  
        // Do not modify it using the code editor.
        [global::System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            components = new global::System.ComponentModel.Container();
            var CellStyle1 = new global::System.Windows.Forms.DataGridViewCellStyle();
            var CellStyle2 = new global::System.Windows.Forms.DataGridViewCellStyle();
            var resources = new global::System.ComponentModel.ComponentResourceManager(typeof(ASCOMFilterWheelFrmMain));
            GbConnect = new global::System.Windows.Forms.GroupBox();
            txtFilterWheel = new global::System.Windows.Forms.TextBox();
            btnSelectFilter = new global::System.Windows.Forms.Button();
            btnConnectFilter = new global::System.Windows.Forms.Button();
            txtFilterStatus = new global::System.Windows.Forms.TextBox();
            gbFilterPosition = new global::System.Windows.Forms.GroupBox();
            txtCurrentFilterName = new global::System.Windows.Forms.TextBox();
            btnPreviousNext = new global::System.Windows.Forms.Button();
            txtCurrentFilterPos = new global::System.Windows.Forms.TextBox();
            btnFilterPrevious = new global::System.Windows.Forms.Button();
            Label47 = new global::System.Windows.Forms.Label();
            dgFilters = new global::System.Windows.Forms.DataGridView();
            DataGridViewTextBoxColumn1 = new global::System.Windows.Forms.DataGridViewTextBoxColumn();
            DataGridViewTextBoxColumn2 = new global::System.Windows.Forms.DataGridViewTextBoxColumn();
            Colour = new global::System.Windows.Forms.DataGridViewButtonColumn();
            picFilter = new global::System.Windows.Forms.PictureBox();
            StatusStrip = new global::System.Windows.Forms.StatusStrip();
            StatusLabel = new global::System.Windows.Forms.ToolStripStatusLabel();
            ToolTipMain = new global::System.Windows.Forms.ToolTip(components);
            mainMenu = new global::System.Windows.Forms.MenuStrip();
            MenuItemMinMax = new global::System.Windows.Forms.ToolStripMenuItem();
            menuASCOMInfo = new global::System.Windows.Forms.ToolStripMenuItem();
            menuSetupAutoColours = new global::System.Windows.Forms.ToolStripMenuItem();
            chkEnableAutoColour = new global::System.Windows.Forms.CheckBox();
            GbConnect.SuspendLayout();
            gbFilterPosition.SuspendLayout();
            (dgFilters as global::System.ComponentModel.ISupportInitialize).BeginInit();
            (picFilter as global::System.ComponentModel.ISupportInitialize).BeginInit();
            StatusStrip.SuspendLayout();
            mainMenu.SuspendLayout();
            base.SuspendLayout();
            // 
            // GbConnect
            // 
            GbConnect.Controls.Add(txtFilterWheel);
            GbConnect.Controls.Add(btnSelectFilter);
            GbConnect.Controls.Add(btnConnectFilter);
            GbConnect.Controls.Add(txtFilterStatus);
            GbConnect.Location = new global::System.Drawing.Point(5, 28);
            GbConnect.Margin = new global::System.Windows.Forms.Padding(4);
            GbConnect.Name = "GbConnect";
            GbConnect.Padding = new global::System.Windows.Forms.Padding(4);
            GbConnect.Size = new global::System.Drawing.Size(595, 101);
            GbConnect.TabIndex = 0;
            GbConnect.TabStop = false;
            GbConnect.Text = "Connect to Filter Wheel";
            // 
            // txtFilterWheel
            // 
            txtFilterWheel.Location = new global::System.Drawing.Point(185, 30);
            txtFilterWheel.Margin = new global::System.Windows.Forms.Padding(4);
            txtFilterWheel.Name = "txtFilterWheel";
            txtFilterWheel.ReadOnly = true;
            txtFilterWheel.Size = new global::System.Drawing.Size(396, 22);
            txtFilterWheel.TabIndex = 1;
            // 
            // btnSelectFilter
            // 
            btnSelectFilter.Location = new global::System.Drawing.Point(15, 26);
            btnSelectFilter.Margin = new global::System.Windows.Forms.Padding(4);
            btnSelectFilter.Name = "btnSelectFilter";
            btnSelectFilter.Size = new global::System.Drawing.Size(157, 30);
            btnSelectFilter.TabIndex = 0;
            btnSelectFilter.Text = "Select Filter Wheel";
            btnSelectFilter.UseVisualStyleBackColor = true;
            btnSelectFilter.Click += new global::System.EventHandler(BtnSelectFilter_Click);
            // 
            // btnConnectFilter
            // 
            btnConnectFilter.Location = new global::System.Drawing.Point(15, 58);
            btnConnectFilter.Margin = new global::System.Windows.Forms.Padding(4);
            btnConnectFilter.Name = "btnConnectFilter";
            btnConnectFilter.Size = new global::System.Drawing.Size(157, 30);
            btnConnectFilter.TabIndex = 2;
            btnConnectFilter.Text = "Connect";
            btnConnectFilter.UseVisualStyleBackColor = true;
            btnConnectFilter.Click += new global::System.EventHandler(BtnConnectFilter_Click);
            // 
            // txtFilterStatus
            // 
            txtFilterStatus.Location = new global::System.Drawing.Point(185, 63);
            txtFilterStatus.Margin = new global::System.Windows.Forms.Padding(4);
            txtFilterStatus.Name = "txtFilterStatus";
            txtFilterStatus.ReadOnly = true;
            txtFilterStatus.Size = new global::System.Drawing.Size(396, 22);
            txtFilterStatus.TabIndex = 3;
            txtFilterStatus.Text = "Not connected";
            // 
            // gbFilterPosition
            // 
            gbFilterPosition.Controls.Add(txtCurrentFilterName);
            gbFilterPosition.Controls.Add(btnPreviousNext);
            gbFilterPosition.Controls.Add(txtCurrentFilterPos);
            gbFilterPosition.Controls.Add(btnFilterPrevious);
            gbFilterPosition.Controls.Add(Label47);
            gbFilterPosition.Location = new global::System.Drawing.Point(328, 137);
            gbFilterPosition.Name = "gbFilterPosition";
            gbFilterPosition.Size = new global::System.Drawing.Size(272, 88);
            gbFilterPosition.TabIndex = 0;
            gbFilterPosition.TabStop = false;
            gbFilterPosition.Text = "Filter Position";
            // 
            // txtCurrentFilterName
            // 
            txtCurrentFilterName.Font = new global::System.Drawing.Font("Microsoft Sans Serif", 12.0f, global::System.Drawing.FontStyle.Regular, global::System.Drawing.GraphicsUnit.Point, 0);
            txtCurrentFilterName.Location = new global::System.Drawing.Point(112, 19);
            txtCurrentFilterName.Margin = new global::System.Windows.Forms.Padding(4);
            txtCurrentFilterName.Name = "txtCurrentFilterName";
            txtCurrentFilterName.ReadOnly = true;
            txtCurrentFilterName.Size = new global::System.Drawing.Size(146, 26);
            txtCurrentFilterName.TabIndex = 2;
            // 
            // btnPreviousNext
            // 
            btnPreviousNext.Font = new global::System.Drawing.Font("Microsoft Sans Serif", 9.75f, global::System.Drawing.FontStyle.Regular, global::System.Drawing.GraphicsUnit.Point, 0);
            btnPreviousNext.Location = new global::System.Drawing.Point(168, 52);
            btnPreviousNext.Margin = new global::System.Windows.Forms.Padding(4);
            btnPreviousNext.Name = "btnPreviousNext";
            btnPreviousNext.Size = new global::System.Drawing.Size(90, 30);
            btnPreviousNext.TabIndex = 4;
            btnPreviousNext.Text = "Next";
            btnPreviousNext.UseVisualStyleBackColor = true;
            btnPreviousNext.Click += new global::System.EventHandler(BtnPreviousNext_Click);
            // 
            // txtCurrentFilterPos
            // 
            txtCurrentFilterPos.Font = new global::System.Drawing.Font("Microsoft Sans Serif", 12.0f, global::System.Drawing.FontStyle.Regular, global::System.Drawing.GraphicsUnit.Point, 0);
            txtCurrentFilterPos.Location = new global::System.Drawing.Point(68, 19);
            txtCurrentFilterPos.Margin = new global::System.Windows.Forms.Padding(4);
            txtCurrentFilterPos.Name = "txtCurrentFilterPos";
            txtCurrentFilterPos.ReadOnly = true;
            txtCurrentFilterPos.Size = new global::System.Drawing.Size(36, 26);
            txtCurrentFilterPos.TabIndex = 1;
            // 
            // btnFilterPrevious
            // 
            btnFilterPrevious.Font = new global::System.Drawing.Font("Microsoft Sans Serif", 9.75f, global::System.Drawing.FontStyle.Regular, global::System.Drawing.GraphicsUnit.Point, 0);
            btnFilterPrevious.Location = new global::System.Drawing.Point(68, 52);
            btnFilterPrevious.Margin = new global::System.Windows.Forms.Padding(4);
            btnFilterPrevious.Name = "btnFilterPrevious";
            btnFilterPrevious.Size = new global::System.Drawing.Size(90, 30);
            btnFilterPrevious.TabIndex = 3;
            btnFilterPrevious.Text = "Previous";
            btnFilterPrevious.UseVisualStyleBackColor = true;
            btnFilterPrevious.Click += new global::System.EventHandler(BtnFilterPrevious_Click);
            // 
            // Label47
            // 
            Label47.AutoSize = true;
            Label47.Location = new global::System.Drawing.Point(7, 25);
            Label47.Margin = new global::System.Windows.Forms.Padding(4, 0, 4, 0);
            Label47.Name = "Label47";
            Label47.Size = new global::System.Drawing.Size(52, 16);
            Label47.TabIndex = 0;
            Label47.Text = "Current:";
            // 
            // dgFilters
            // 
            dgFilters.AllowUserToAddRows = false;
            dgFilters.AllowUserToDeleteRows = false;
            dgFilters.AllowUserToResizeRows = false;
            dgFilters.BackgroundColor = global::System.Drawing.Color.White;
            CellStyle1.Alignment = global::System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            CellStyle1.BackColor = global::System.Drawing.Color.NavajoWhite;
            CellStyle1.Font = new global::System.Drawing.Font("Microsoft Sans Serif", 9.75f, global::System.Drawing.FontStyle.Regular, global::System.Drawing.GraphicsUnit.Point, 0);
            CellStyle1.ForeColor = global::System.Drawing.SystemColors.WindowText;
            CellStyle1.SelectionBackColor = global::System.Drawing.SystemColors.Highlight;
            CellStyle1.SelectionForeColor = global::System.Drawing.SystemColors.HighlightText;
            CellStyle1.WrapMode = global::System.Windows.Forms.DataGridViewTriState.True;
            dgFilters.ColumnHeadersDefaultCellStyle = CellStyle1;
            dgFilters.ColumnHeadersHeightSizeMode = global::System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            dgFilters.Columns.AddRange(new global::System.Windows.Forms.DataGridViewColumn[] { DataGridViewTextBoxColumn1, DataGridViewTextBoxColumn2, Colour });
            dgFilters.EnableHeadersVisualStyles = false;
            dgFilters.Location = new global::System.Drawing.Point(329, 232);
            dgFilters.Margin = new global::System.Windows.Forms.Padding(4);
            dgFilters.MultiSelect = false;
            dgFilters.Name = "dgFilters";
            dgFilters.ReadOnly = true;
            CellStyle2.Alignment = global::System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            CellStyle2.BackColor = global::System.Drawing.Color.Bisque;
            CellStyle2.Font = new global::System.Drawing.Font("Microsoft Sans Serif", 9.75f, global::System.Drawing.FontStyle.Regular, global::System.Drawing.GraphicsUnit.Point, 0);
            CellStyle2.ForeColor = global::System.Drawing.SystemColors.WindowText;
            CellStyle2.SelectionBackColor = global::System.Drawing.SystemColors.Highlight;
            CellStyle2.SelectionForeColor = global::System.Drawing.SystemColors.HighlightText;
            CellStyle2.WrapMode = global::System.Windows.Forms.DataGridViewTriState.True;
            dgFilters.RowHeadersDefaultCellStyle = CellStyle2;
            dgFilters.RowHeadersVisible = false;
            dgFilters.ScrollBars = global::System.Windows.Forms.ScrollBars.Vertical;
            dgFilters.SelectionMode = global::System.Windows.Forms.DataGridViewSelectionMode.CellSelect;
            dgFilters.Size = new global::System.Drawing.Size(271, 203);
            dgFilters.TabIndex = 1;
            dgFilters.CellContentClick += new global::System.Windows.Forms.DataGridViewCellEventHandler(DgFilters_CellContentClick);
            // 
            // DataGridViewTextBoxColumn1
            // 
            DataGridViewTextBoxColumn1.HeaderText = "Pos";
            DataGridViewTextBoxColumn1.MaxInputLength = 2;
            DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1";
            DataGridViewTextBoxColumn1.ReadOnly = true;
            DataGridViewTextBoxColumn1.Resizable = global::System.Windows.Forms.DataGridViewTriState.False;
            DataGridViewTextBoxColumn1.SortMode = global::System.Windows.Forms.DataGridViewColumnSortMode.NotSortable;
            DataGridViewTextBoxColumn1.Width = 40;
            // 
            // DataGridViewTextBoxColumn2
            // 
            DataGridViewTextBoxColumn2.HeaderText = "Name";
            DataGridViewTextBoxColumn2.MaxInputLength = 20;
            DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2";
            DataGridViewTextBoxColumn2.ReadOnly = true;
            DataGridViewTextBoxColumn2.Resizable = global::System.Windows.Forms.DataGridViewTriState.False;
            DataGridViewTextBoxColumn2.SortMode = global::System.Windows.Forms.DataGridViewColumnSortMode.NotSortable;
            // 
            // Colour
            // 
            Colour.HeaderText = "Select Colour";
            Colour.Name = "Colour";
            Colour.ReadOnly = true;
            Colour.Resizable = global::System.Windows.Forms.DataGridViewTriState.True;
            Colour.Text = "Select Colour";
            Colour.UseColumnTextForButtonValue = true;
            // 
            // picFilter
            // 
            picFilter.BackColor = global::System.Drawing.Color.WhiteSmoke;
            picFilter.BorderStyle = global::System.Windows.Forms.BorderStyle.FixedSingle;
            picFilter.Location = new global::System.Drawing.Point(5, 137);
            picFilter.Margin = new global::System.Windows.Forms.Padding(4);
            picFilter.Name = "picFilter";
            picFilter.Size = new global::System.Drawing.Size(316, 317);
            picFilter.TabIndex = 0;
            picFilter.TabStop = false;
            // 
            // StatusStrip
            // 
            StatusStrip.BackColor = global::System.Drawing.Color.FromArgb(255, 255, 192);
            StatusStrip.Items.AddRange(new global::System.Windows.Forms.ToolStripItem[] { StatusLabel });
            StatusStrip.Location = new global::System.Drawing.Point(0, 460);
            StatusStrip.Name = "StatusStrip";
            StatusStrip.Padding = new global::System.Windows.Forms.Padding(1, 0, 19, 0);
            StatusStrip.Size = new global::System.Drawing.Size(605, 22);
            StatusStrip.TabIndex = 31;
            // 
            // StatusLabel
            // 
            StatusLabel.Font = new global::System.Drawing.Font("Segoe UI", 9.75f, global::System.Drawing.FontStyle.Regular, global::System.Drawing.GraphicsUnit.Point, 0);
            StatusLabel.Name = "StatusLabel";
            StatusLabel.Size = new global::System.Drawing.Size(160, 17);
            StatusLabel.Text = "Current command status...";
            StatusLabel.TextAlign = global::System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // mainMenu
            // 
            mainMenu.BackColor = global::System.Drawing.Color.SkyBlue;
            mainMenu.Items.AddRange(new global::System.Windows.Forms.ToolStripItem[] { MenuItemMinMax, menuASCOMInfo, menuSetupAutoColours });
            mainMenu.Location = new global::System.Drawing.Point(0, 0);
            mainMenu.Name = "mainMenu";
            mainMenu.Padding = new global::System.Windows.Forms.Padding(8, 2, 0, 2);
            mainMenu.Size = new global::System.Drawing.Size(605, 24);
            mainMenu.TabIndex = 33;
            mainMenu.Text = "MenuStrip1";
            // 
            // MenuItemMinMax
            // 
            MenuItemMinMax.Name = "MenuItemMinMax";
            MenuItemMinMax.Size = new global::System.Drawing.Size(96, 20);
            MenuItemMinMax.Text = "Minimize View";
            MenuItemMinMax.Click += new global::System.EventHandler(MenuItemMinMax_Click);
            // 
            // menuASCOMInfo
            // 
            menuASCOMInfo.Name = "menuASCOMInfo";
            menuASCOMInfo.Size = new global::System.Drawing.Size(117, 20);
            menuASCOMInfo.Text = "ASCOM Properties";
            menuASCOMInfo.Click += new global::System.EventHandler(menuASCOMInfo_Click_1);
            // 
            // menuSetupAutoColours
            // 
            menuSetupAutoColours.Name = "menuSetupAutoColours";
            menuSetupAutoColours.Size = new global::System.Drawing.Size(122, 20);
            menuSetupAutoColours.Text = "Setup Auto Colours";
            menuSetupAutoColours.Click += new global::System.EventHandler(menuSetupAutoColours_Click);
            // 
            // chkEnableAutoColour
            // 
            chkEnableAutoColour.AutoSize = true;
            chkEnableAutoColour.Location = new global::System.Drawing.Point(330, 438);
            chkEnableAutoColour.Name = "chkEnableAutoColour";
            chkEnableAutoColour.Size = new global::System.Drawing.Size(233, 20);
            chkEnableAutoColour.TabIndex = 34;
            chkEnableAutoColour.Text = "Use auto colours (see setup menu)";
            chkEnableAutoColour.UseVisualStyleBackColor = true;
            chkEnableAutoColour.CheckedChanged += new global::System.EventHandler(ChkEnableAutoColour_CheckedChanged);
            // 
            // ASCOMFilterWheelFrmMain
            // 
            AutoScaleDimensions = new global::System.Drawing.SizeF(8.0f, 16.0f);
            AutoScaleMode = global::System.Windows.Forms.AutoScaleMode.Font;
            ClientSize = new global::System.Drawing.Size(605, 482);
            Controls.Add(chkEnableAutoColour);
            Controls.Add(gbFilterPosition);
            Controls.Add(dgFilters);
            Controls.Add(picFilter);
            Controls.Add(StatusStrip);
            Controls.Add(mainMenu);
            Controls.Add(GbConnect);
            Font = new global::System.Drawing.Font("Microsoft Sans Serif", 9.75f, global::System.Drawing.FontStyle.Regular, global::System.Drawing.GraphicsUnit.Point, 0);
            FormBorderStyle = global::System.Windows.Forms.FormBorderStyle.FixedSingle;
            Icon = (global::System.Drawing.Icon)resources.GetObject("$this.Icon");
            MainMenuStrip = mainMenu;
            Margin = new global::System.Windows.Forms.Padding(4);
            MaximizeBox = false;
            Name = "ASCOMFilterWheelFrmMain";
            Text = "ASCOM Filter Wheel Connection";
            FormClosing += new global::System.Windows.Forms.FormClosingEventHandler(ASCOMFilterWheelFrmMain_FormClosing);
            FormClosed += new global::System.Windows.Forms.FormClosedEventHandler(ASCOMFilterWheelFrmMain_FormClosed);
            Load += new global::System.EventHandler(FrmMain_Load);
            GbConnect.ResumeLayout(false);
            GbConnect.PerformLayout();
            gbFilterPosition.ResumeLayout(false);
            gbFilterPosition.PerformLayout();
            (dgFilters as global::System.ComponentModel.ISupportInitialize).EndInit();
            (picFilter as global::System.ComponentModel.ISupportInitialize).EndInit();
            StatusStrip.ResumeLayout(false);
            StatusStrip.PerformLayout();
            mainMenu.ResumeLayout(false);
            mainMenu.PerformLayout();
            base.ResumeLayout(false);
            base.PerformLayout();
        }

        internal global::System.Windows.Forms.StatusStrip StatusStrip;
        internal global::System.Windows.Forms.ToolStripStatusLabel StatusLabel;
        internal global::System.Windows.Forms.ToolTip ToolTipMain;
        internal global::System.Windows.Forms.GroupBox GbConnect;
        internal global::System.Windows.Forms.Button btnSelectFilter;
        internal global::System.Windows.Forms.Button btnConnectFilter;
        internal global::System.Windows.Forms.TextBox txtFilterStatus;
        internal global::System.Windows.Forms.PictureBox picFilter;
        internal global::System.Windows.Forms.Label Label47;
        internal global::System.Windows.Forms.TextBox txtCurrentFilterPos;
        internal global::System.Windows.Forms.DataGridView dgFilters;
        internal global::System.Windows.Forms.Button btnPreviousNext;
        internal global::System.Windows.Forms.Button btnFilterPrevious;
        internal global::System.Windows.Forms.TextBox txtFilterWheel;
        internal global::System.Windows.Forms.TextBox txtCurrentFilterName;
        internal global::System.Windows.Forms.MenuStrip mainMenu;
        internal global::System.Windows.Forms.GroupBox gbFilterPosition;
        internal global::System.Windows.Forms.DataGridViewTextBoxColumn DataGridViewTextBoxColumn1;
        internal global::System.Windows.Forms.DataGridViewTextBoxColumn DataGridViewTextBoxColumn2;
        internal global::System.Windows.Forms.DataGridViewButtonColumn Colour;
        internal global::System.Windows.Forms.ToolStripMenuItem MenuItemMinMax;
        internal global::System.Windows.Forms.CheckBox chkEnableAutoColour;
        internal global::System.Windows.Forms.ToolStripMenuItem menuASCOMInfo;
        private global::System.Windows.Forms.ToolStripMenuItem menuSetupAutoColours;
    }
}
