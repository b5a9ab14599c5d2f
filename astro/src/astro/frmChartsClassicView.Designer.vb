Namespace astro
Partial Public Class frmChartsClassicView
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChartsClassicView))
        Me.FrameSelectChart = New System.Windows.Forms.Panel
        Me.CmdDraw = New System.Windows.Forms.Button
        Me.rgChart1_12 = New System.Windows.Forms.RadioButton
        Me.rgChart1_11 = New System.Windows.Forms.RadioButton
        Me.rgChart1_10 = New System.Windows.Forms.RadioButton
        Me.rgChart1_9 = New System.Windows.Forms.RadioButton
        Me.rgChart1_8 = New System.Windows.Forms.RadioButton
        Me.rgChart1_7 = New System.Windows.Forms.RadioButton
        Me.rgChart1_6 = New System.Windows.Forms.RadioButton
        Me.rgChart1_5 = New System.Windows.Forms.RadioButton
        Me.rgChart1_4 = New System.Windows.Forms.RadioButton
        Me.rgChart1_3 = New System.Windows.Forms.RadioButton
        Me.rgChart1_2 = New System.Windows.Forms.RadioButton
        Me.rgChart1_1 = New System.Windows.Forms.RadioButton
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.rgChart1_0 = New System.Windows.Forms.RadioButton
        Me.picSelectChart = New System.Windows.Forms.PictureBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.picStarChart = New System.Windows.Forms.PictureBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.lblStarsToMag = New System.Windows.Forms.ToolStripLabel
        Me.starsToMag = New System.Windows.Forms.ToolStripComboBox
        Me.lblStarNamesToMag = New System.Windows.Forms.ToolStripLabel
        Me.namesToMag = New System.Windows.Forms.ToolStripComboBox
        Me.showChartIndex = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.showRADec = New System.Windows.Forms.ToolStripButton
        Me.showConstBorder = New System.Windows.Forms.ToolStripButton
        Me.showConstShape = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.showMessier = New System.Windows.Forms.ToolStripButton
        Me.showCaldwell = New System.Windows.Forms.ToolStripButton
        Me.showNGC = New System.Windows.Forms.ToolStripButton
        Me.showBestObjects = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.showNGCFilter = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.lookLeft = New System.Windows.Forms.ToolStripButton
        Me.lookRight = New System.Windows.Forms.ToolStripButton
        Me.lookDown = New System.Windows.Forms.ToolStripButton
        Me.lookUp = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.StatusStrip = New System.Windows.Forms.StatusStrip
        Me.statusStripRADec = New System.Windows.Forms.ToolStripStatusLabel
        Me.statusStripMouseObject = New System.Windows.Forms.ToolStripStatusLabel
        Me.FrameSelectChart.SuspendLayout()
        CType(Me.picSelectChart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStarChart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrameSelectChart
        '
        Me.FrameSelectChart.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.FrameSelectChart.BackColor = System.Drawing.SystemColors.Control
        Me.FrameSelectChart.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.FrameSelectChart.Controls.Add(Me.CmdDraw)
        Me.FrameSelectChart.Controls.Add(Me.rgChart1_12)
        Me.FrameSelectChart.Controls.Add(Me.rgChart1_11)
        Me.FrameSelectChart.Controls.Add(Me.rgChart1_10)
        Me.FrameSelectChart.Controls.Add(Me.rgChart1_9)
        Me.FrameSelectChart.Controls.Add(Me.rgChart1_8)
        Me.FrameSelectChart.Controls.Add(Me.rgChart1_7)
        Me.FrameSelectChart.Controls.Add(Me.rgChart1_6)
        Me.FrameSelectChart.Controls.Add(Me.rgChart1_5)
        Me.FrameSelectChart.Controls.Add(Me.rgChart1_4)
        Me.FrameSelectChart.Controls.Add(Me.rgChart1_3)
        Me.FrameSelectChart.Controls.Add(Me.rgChart1_2)
        Me.FrameSelectChart.Controls.Add(Me.rgChart1_1)
        Me.FrameSelectChart.Controls.Add(Me.cmdCancel)
        Me.FrameSelectChart.Controls.Add(Me.rgChart1_0)
        Me.FrameSelectChart.Controls.Add(Me.picSelectChart)
        Me.FrameSelectChart.Controls.Add(Me.Label3)
        Me.FrameSelectChart.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.FrameSelectChart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameSelectChart.Location = New System.Drawing.Point(2, 35)
        Me.FrameSelectChart.Name = "FrameSelectChart"
        Me.FrameSelectChart.Size = New System.Drawing.Size(597, 539)
        Me.FrameSelectChart.TabIndex = 1
        Me.FrameSelectChart.Visible = False
        '
        'CmdDraw
        '
        Me.CmdDraw.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdDraw.BackColor = System.Drawing.SystemColors.Control
        Me.CmdDraw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CmdDraw.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdDraw.Location = New System.Drawing.Point(518, 279)
        Me.CmdDraw.Name = "CmdDraw"
        Me.CmdDraw.Size = New System.Drawing.Size(72, 30)
        Me.CmdDraw.TabIndex = 17
        Me.CmdDraw.TabStop = False
        Me.CmdDraw.Text = "&Draw"
        Me.ToolTip1.SetToolTip(Me.CmdDraw, "Draw the selected chart")
        Me.CmdDraw.UseVisualStyleBackColor = False
        '
        'rgChart1_12
        '
        Me.rgChart1_12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rgChart1_12.BackColor = System.Drawing.SystemColors.Control
        Me.rgChart1_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.rgChart1_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rgChart1_12.Location = New System.Drawing.Point(516, 250)
        Me.rgChart1_12.Name = "rgChart1_12"
        Me.rgChart1_12.Size = New System.Drawing.Size(74, 23)
        Me.rgChart1_12.TabIndex = 16
        Me.rgChart1_12.Text = "Chart 13"
        Me.rgChart1_12.UseVisualStyleBackColor = False
        '
        'rgChart1_11
        '
        Me.rgChart1_11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rgChart1_11.BackColor = System.Drawing.SystemColors.Control
        Me.rgChart1_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.rgChart1_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rgChart1_11.Location = New System.Drawing.Point(516, 230)
        Me.rgChart1_11.Name = "rgChart1_11"
        Me.rgChart1_11.Size = New System.Drawing.Size(74, 23)
        Me.rgChart1_11.TabIndex = 15
        Me.rgChart1_11.Text = "Chart 12"
        Me.rgChart1_11.UseVisualStyleBackColor = False
        '
        'rgChart1_10
        '
        Me.rgChart1_10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rgChart1_10.BackColor = System.Drawing.SystemColors.Control
        Me.rgChart1_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.rgChart1_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rgChart1_10.Location = New System.Drawing.Point(516, 210)
        Me.rgChart1_10.Name = "rgChart1_10"
        Me.rgChart1_10.Size = New System.Drawing.Size(74, 23)
        Me.rgChart1_10.TabIndex = 14
        Me.rgChart1_10.Text = "Chart 11"
        Me.rgChart1_10.UseVisualStyleBackColor = False
        '
        'rgChart1_9
        '
        Me.rgChart1_9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rgChart1_9.BackColor = System.Drawing.SystemColors.Control
        Me.rgChart1_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.rgChart1_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rgChart1_9.Location = New System.Drawing.Point(516, 191)
        Me.rgChart1_9.Name = "rgChart1_9"
        Me.rgChart1_9.Size = New System.Drawing.Size(74, 23)
        Me.rgChart1_9.TabIndex = 13
        Me.rgChart1_9.Text = "Chart 10"
        Me.rgChart1_9.UseVisualStyleBackColor = False
        '
        'rgChart1_8
        '
        Me.rgChart1_8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rgChart1_8.BackColor = System.Drawing.SystemColors.Control
        Me.rgChart1_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.rgChart1_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rgChart1_8.Location = New System.Drawing.Point(516, 172)
        Me.rgChart1_8.Name = "rgChart1_8"
        Me.rgChart1_8.Size = New System.Drawing.Size(74, 23)
        Me.rgChart1_8.TabIndex = 12
        Me.rgChart1_8.Text = "Chart 9"
        Me.rgChart1_8.UseVisualStyleBackColor = False
        '
        'rgChart1_7
        '
        Me.rgChart1_7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rgChart1_7.BackColor = System.Drawing.SystemColors.Control
        Me.rgChart1_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.rgChart1_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rgChart1_7.Location = New System.Drawing.Point(516, 152)
        Me.rgChart1_7.Name = "rgChart1_7"
        Me.rgChart1_7.Size = New System.Drawing.Size(74, 23)
        Me.rgChart1_7.TabIndex = 11
        Me.rgChart1_7.Text = "Chart 8"
        Me.rgChart1_7.UseVisualStyleBackColor = False
        '
        'rgChart1_6
        '
        Me.rgChart1_6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rgChart1_6.BackColor = System.Drawing.SystemColors.Control
        Me.rgChart1_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.rgChart1_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rgChart1_6.Location = New System.Drawing.Point(516, 132)
        Me.rgChart1_6.Name = "rgChart1_6"
        Me.rgChart1_6.Size = New System.Drawing.Size(74, 23)
        Me.rgChart1_6.TabIndex = 10
        Me.rgChart1_6.Text = "Chart 7"
        Me.rgChart1_6.UseVisualStyleBackColor = False
        '
        'rgChart1_5
        '
        Me.rgChart1_5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rgChart1_5.BackColor = System.Drawing.SystemColors.Control
        Me.rgChart1_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.rgChart1_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rgChart1_5.Location = New System.Drawing.Point(516, 113)
        Me.rgChart1_5.Name = "rgChart1_5"
        Me.rgChart1_5.Size = New System.Drawing.Size(74, 23)
        Me.rgChart1_5.TabIndex = 9
        Me.rgChart1_5.Text = "Chart 6"
        Me.rgChart1_5.UseVisualStyleBackColor = False
        '
        'rgChart1_4
        '
        Me.rgChart1_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rgChart1_4.BackColor = System.Drawing.SystemColors.Control
        Me.rgChart1_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.rgChart1_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rgChart1_4.Location = New System.Drawing.Point(516, 94)
        Me.rgChart1_4.Name = "rgChart1_4"
        Me.rgChart1_4.Size = New System.Drawing.Size(74, 23)
        Me.rgChart1_4.TabIndex = 8
        Me.rgChart1_4.Text = "Chart 5"
        Me.rgChart1_4.UseVisualStyleBackColor = False
        '
        'rgChart1_3
        '
        Me.rgChart1_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rgChart1_3.BackColor = System.Drawing.SystemColors.Control
        Me.rgChart1_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.rgChart1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rgChart1_3.Location = New System.Drawing.Point(516, 75)
        Me.rgChart1_3.Name = "rgChart1_3"
        Me.rgChart1_3.Size = New System.Drawing.Size(74, 23)
        Me.rgChart1_3.TabIndex = 7
        Me.rgChart1_3.Text = "Chart 4"
        Me.rgChart1_3.UseVisualStyleBackColor = False
        '
        'rgChart1_2
        '
        Me.rgChart1_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rgChart1_2.BackColor = System.Drawing.SystemColors.Control
        Me.rgChart1_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.rgChart1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rgChart1_2.Location = New System.Drawing.Point(516, 55)
        Me.rgChart1_2.Name = "rgChart1_2"
        Me.rgChart1_2.Size = New System.Drawing.Size(74, 23)
        Me.rgChart1_2.TabIndex = 6
        Me.rgChart1_2.Text = "Chart 3"
        Me.rgChart1_2.UseVisualStyleBackColor = False
        '
        'rgChart1_1
        '
        Me.rgChart1_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rgChart1_1.BackColor = System.Drawing.SystemColors.Control
        Me.rgChart1_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.rgChart1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rgChart1_1.Location = New System.Drawing.Point(516, 35)
        Me.rgChart1_1.Name = "rgChart1_1"
        Me.rgChart1_1.Size = New System.Drawing.Size(74, 23)
        Me.rgChart1_1.TabIndex = 5
        Me.rgChart1_1.Text = "Chart 2"
        Me.rgChart1_1.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(516, 314)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(74, 30)
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.TabStop = False
        Me.cmdCancel.Text = "C&lose"
        Me.ToolTip1.SetToolTip(Me.cmdCancel, "Close the chart index screen")
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'rgChart1_0
        '
        Me.rgChart1_0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rgChart1_0.BackColor = System.Drawing.SystemColors.Control
        Me.rgChart1_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.rgChart1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rgChart1_0.Location = New System.Drawing.Point(516, 16)
        Me.rgChart1_0.Name = "rgChart1_0"
        Me.rgChart1_0.Size = New System.Drawing.Size(74, 23)
        Me.rgChart1_0.TabIndex = 3
        Me.rgChart1_0.Text = "Chart 1"
        Me.rgChart1_0.UseVisualStyleBackColor = False
        '
        'picSelectChart
        '
        Me.picSelectChart.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picSelectChart.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.picSelectChart.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picSelectChart.Font = New System.Drawing.Font("Times New Roman", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.picSelectChart.Location = New System.Drawing.Point(6, 16)
        Me.picSelectChart.Name = "picSelectChart"
        Me.picSelectChart.Size = New System.Drawing.Size(506, 506)
        Me.picSelectChart.TabIndex = 2
        Me.picSelectChart.TabStop = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(7, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(108, 16)
        Me.Label3.TabIndex = 54
        Me.Label3.Text = "Chart Index"
        '
        'picStarChart
        '
        Me.picStarChart.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.picStarChart.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picStarChart.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picStarChart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picStarChart.Location = New System.Drawing.Point(0, 0)
        Me.picStarChart.Name = "picStarChart"
        Me.picStarChart.Size = New System.Drawing.Size(917, 601)
        Me.picStarChart.TabIndex = 0
        Me.picStarChart.TabStop = False
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStarsToMag, Me.starsToMag, Me.lblStarNamesToMag, Me.namesToMag, Me.showChartIndex, Me.ToolStripSeparator3, Me.showRADec, Me.showConstBorder, Me.showConstShape, Me.ToolStripSeparator1, Me.showMessier, Me.showCaldwell, Me.showNGC, Me.showBestObjects, Me.ToolStripSeparator6, Me.showNGCFilter, Me.ToolStripSeparator5, Me.lookLeft, Me.lookRight, Me.lookDown, Me.lookUp, Me.ToolStripSeparator2})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(917, 31)
        Me.ToolStrip.TabIndex = 94
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'lblStarsToMag
        '
        Me.lblStarsToMag.Name = "lblStarsToMag"
        Me.lblStarsToMag.Size = New System.Drawing.Size(76, 28)
        Me.lblStarsToMag.Text = "Stars to mag:"
        '
        'starsToMag
        '
        Me.starsToMag.AutoSize = False
        Me.starsToMag.DropDownWidth = 10
        Me.starsToMag.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.starsToMag.Items.AddRange(New Object() {"-1", "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.starsToMag.Name = "starsToMag"
        Me.starsToMag.Size = New System.Drawing.Size(40, 23)
        Me.starsToMag.Text = "6"
        '
        'lblStarNamesToMag
        '
        Me.lblStarNamesToMag.Name = "lblStarNamesToMag"
        Me.lblStarNamesToMag.Size = New System.Drawing.Size(88, 28)
        Me.lblStarNamesToMag.Text = "Names to mag:"
        '
        'namesToMag
        '
        Me.namesToMag.AutoSize = False
        Me.namesToMag.DropDownWidth = 10
        Me.namesToMag.Items.AddRange(New Object() {"-1", "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.namesToMag.Name = "namesToMag"
        Me.namesToMag.Size = New System.Drawing.Size(40, 23)
        Me.namesToMag.Text = "3"
        '
        'showChartIndex
        '
        Me.showChartIndex.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.showChartIndex.Image = CType(resources.GetObject("showChartIndex.Image"), System.Drawing.Image)
        Me.showChartIndex.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.showChartIndex.Name = "showChartIndex"
        Me.showChartIndex.Size = New System.Drawing.Size(71, 28)
        Me.showChartIndex.Text = "Chart Index"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.ForeColor = System.Drawing.Color.Black
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 31)
        '
        'showRADec
        '
        Me.showRADec.CheckOnClick = True
        Me.showRADec.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.showRADec.Image = My.Resources.Resources.RAGrid
        Me.showRADec.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.showRADec.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.showRADec.Name = "showRADec"
        Me.showRADec.Size = New System.Drawing.Size(28, 28)
        Me.showRADec.Tag = ""
        Me.showRADec.ToolTipText = "Show RA/Dec Grid"
        '
        'showConstBorder
        '
        Me.showConstBorder.CheckOnClick = True
        Me.showConstBorder.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.showConstBorder.Image = My.Resources.Resources.ConstBoundary
        Me.showConstBorder.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.showConstBorder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.showConstBorder.Name = "showConstBorder"
        Me.showConstBorder.Size = New System.Drawing.Size(28, 28)
        Me.showConstBorder.Text = "ToolStripButton1"
        Me.showConstBorder.ToolTipText = "Show constellation border"
        '
        'showConstShape
        '
        Me.showConstShape.CheckOnClick = True
        Me.showConstShape.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.showConstShape.Image = My.Resources.Resources.ConstShape
        Me.showConstShape.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.showConstShape.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.showConstShape.Name = "showConstShape"
        Me.showConstShape.Size = New System.Drawing.Size(28, 28)
        Me.showConstShape.Text = "ToolStripButton1"
        Me.showConstShape.ToolTipText = "Show constellation shape"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.ForeColor = System.Drawing.Color.Black
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'showMessier
        '
        Me.showMessier.CheckOnClick = True
        Me.showMessier.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.showMessier.Image = CType(resources.GetObject("showMessier.Image"), System.Drawing.Image)
        Me.showMessier.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.showMessier.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.showMessier.Name = "showMessier"
        Me.showMessier.Size = New System.Drawing.Size(23, 28)
        Me.showMessier.Text = "M"
        Me.showMessier.ToolTipText = "Show Messier objetcs"
        '
        'showCaldwell
        '
        Me.showCaldwell.CheckOnClick = True
        Me.showCaldwell.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.showCaldwell.Image = CType(resources.GetObject("showCaldwell.Image"), System.Drawing.Image)
        Me.showCaldwell.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.showCaldwell.Name = "showCaldwell"
        Me.showCaldwell.Size = New System.Drawing.Size(23, 28)
        Me.showCaldwell.Text = "C"
        Me.showCaldwell.ToolTipText = "Show Caldwell objects"
        '
        'showNGC
        '
        Me.showNGC.CheckOnClick = True
        Me.showNGC.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.showNGC.Image = CType(resources.GetObject("showNGC.Image"), System.Drawing.Image)
        Me.showNGC.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.showNGC.Name = "showNGC"
        Me.showNGC.Size = New System.Drawing.Size(23, 28)
        Me.showNGC.Text = "N"
        Me.showNGC.ToolTipText = "Show NGC objects"
        '
        'showBestObjects
        '
        Me.showBestObjects.CheckOnClick = True
        Me.showBestObjects.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.showBestObjects.Image = CType(resources.GetObject("showBestObjects.Image"), System.Drawing.Image)
        Me.showBestObjects.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.showBestObjects.Name = "showBestObjects"
        Me.showBestObjects.Size = New System.Drawing.Size(27, 28)
        Me.showBestObjects.Text = "BO"
        Me.showBestObjects.ToolTipText = "Show best objects"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.ForeColor = System.Drawing.Color.Black
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 31)
        '
        'showNGCFilter
        '
        Me.showNGCFilter.CheckOnClick = True
        Me.showNGCFilter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.showNGCFilter.Image = CType(resources.GetObject("showNGCFilter.Image"), System.Drawing.Image)
        Me.showNGCFilter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.showNGCFilter.Name = "showNGCFilter"
        Me.showNGCFilter.Size = New System.Drawing.Size(65, 28)
        Me.showNGCFilter.Text = "NGC Filter"
        Me.showNGCFilter.ToolTipText = "NGC filter settings"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.ForeColor = System.Drawing.Color.Black
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 31)
        '
        'lookLeft
        '
        Me.lookLeft.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.lookLeft.Image = My.Resources.Resources.left
        Me.lookLeft.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.lookLeft.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.lookLeft.Name = "lookLeft"
        Me.lookLeft.Size = New System.Drawing.Size(23, 28)
        Me.lookLeft.Text = "ToolStripButton1"
        Me.lookLeft.ToolTipText = "Look Left"
        '
        'lookRight
        '
        Me.lookRight.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.lookRight.Image = My.Resources.Resources.right
        Me.lookRight.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.lookRight.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.lookRight.Name = "lookRight"
        Me.lookRight.Size = New System.Drawing.Size(23, 28)
        Me.lookRight.Text = "ToolStripButton2"
        Me.lookRight.ToolTipText = "Look Right"
        '
        'lookDown
        '
        Me.lookDown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.lookDown.Image = My.Resources.Resources.down
        Me.lookDown.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.lookDown.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.lookDown.Name = "lookDown"
        Me.lookDown.Size = New System.Drawing.Size(23, 28)
        Me.lookDown.Text = "ToolStripButton3"
        Me.lookDown.ToolTipText = "Look Down"
        '
        'lookUp
        '
        Me.lookUp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.lookUp.Image = My.Resources.Resources.up
        Me.lookUp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.lookUp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.lookUp.Name = "lookUp"
        Me.lookUp.Size = New System.Drawing.Size(23, 28)
        Me.lookUp.Text = "ToolStripButton4"
        Me.lookUp.ToolTipText = "Look Up"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statusStripRADec, Me.statusStripMouseObject})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 577)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(917, 24)
        Me.StatusStrip.TabIndex = 95
        '
        'statusStripRADec
        '
        Me.statusStripRADec.AutoSize = False
        Me.statusStripRADec.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.statusStripRADec.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.statusStripRADec.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.statusStripRADec.Name = "statusStripRADec"
        Me.statusStripRADec.Size = New System.Drawing.Size(140, 19)
        Me.statusStripRADec.Text = "RA/Dec"
        Me.statusStripRADec.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'statusStripMouseObject
        '
        Me.statusStripMouseObject.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.statusStripMouseObject.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.statusStripMouseObject.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.statusStripMouseObject.Name = "statusStripMouseObject"
        Me.statusStripMouseObject.Size = New System.Drawing.Size(82, 19)
        Me.statusStripMouseObject.Text = "MouseObject"
        '
        'frmChartsClassicView
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(917, 601)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.FrameSelectChart)
        Me.Controls.Add(Me.picStarChart)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Name = "frmChartsClassicView"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Classic Star Chart View"
        Me.FrameSelectChart.ResumeLayout(False)
        CType(Me.picSelectChart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStarChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
