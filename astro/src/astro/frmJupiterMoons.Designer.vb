Namespace astro
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmJupiterMoons
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmJupiterMoons))
        Me.CmdReset = New System.Windows.Forms.Button()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.TxtDate = New System.Windows.Forms.TextBox()
        Me.cmdShowMonthView = New System.Windows.Forms.Button()
        Me.cmdCalcPositions = New System.Windows.Forms.Button()
        Me.CmbView = New System.Windows.Forms.ComboBox()
        Me.UpDownDate = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TmrAnimate = New System.Windows.Forms.Timer(Me.components)
        Me.TabJupiter = New System.Windows.Forms.TabControl()
        Me.TabJupiter1 = New System.Windows.Forms.TabPage()
        Me.labelGridHeader = New System.Windows.Forms.Label()
        Me.GridEvents = New System.Windows.Forms.DataGridView()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.picGraph_0 = New System.Windows.Forms.PictureBox()
        Me.picGraph_1 = New System.Windows.Forms.PictureBox()
        Me.FrameKey = New System.Windows.Forms.GroupBox()
        Me.picturebox1 = New System.Windows.Forms.PictureBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.CndShowMonthsEvents = New System.Windows.Forms.Button()
        Me.TabJupiter2 = New System.Windows.Forms.TabPage()
        Me.txtAnimateDateTime = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.UpDownStartTime = New System.Windows.Forms.NumericUpDown()
        Me.chkHideIfOcc = New System.Windows.Forms.CheckBox()
        Me.chkDisplayIO = New System.Windows.Forms.CheckBox()
        Me.chkDisplayGanymede = New System.Windows.Forms.CheckBox()
        Me.chkDisplayEuropa = New System.Windows.Forms.CheckBox()
        Me.chkDisplayCallisto = New System.Windows.Forms.CheckBox()
        Me.cmdPauseStepAnimation = New System.Windows.Forms.Button()
        Me.txtAnimateForHr = New System.Windows.Forms.TextBox()
        Me.txtAnimateStartHr = New System.Windows.Forms.TextBox()
        Me.cmdStartStopAnimation = New System.Windows.Forms.Button()
        Me.sldAnimateSpeed = New System.Windows.Forms.TrackBar()
        Me.UpDownHours = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PicAxis = New System.Windows.Forms.PictureBox()
        Me.picAnim = New System.Windows.Forms.PictureBox()
        Me.MonthCalendar = New System.Windows.Forms.MonthCalendar()
        Me.b_close = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame2.SuspendLayout()
        CType(Me.UpDownDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabJupiter.SuspendLayout()
        Me.TabJupiter1.SuspendLayout()
        CType(Me.GridEvents, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGraph_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGraph_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameKey.SuspendLayout()
        CType(Me.picturebox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabJupiter2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.UpDownStartTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sldAnimateSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDownHours, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicAxis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PicAxis.SuspendLayout()
        CType(Me.picAnim, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CmdReset
        '
        Me.CmdReset.BackColor = System.Drawing.SystemColors.Control
        Me.CmdReset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdReset.Location = New System.Drawing.Point(585, 17)
        Me.CmdReset.Name = "CmdReset"
        Me.CmdReset.Size = New System.Drawing.Size(67, 30)
        Me.CmdReset.TabIndex = 51
        Me.CmdReset.TabStop = False
        Me.CmdReset.Text = "&Reset"
        Me.CmdReset.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.TxtDate)
        Me.Frame2.Controls.Add(Me.cmdShowMonthView)
        Me.Frame2.Controls.Add(Me.cmdCalcPositions)
        Me.Frame2.Controls.Add(Me.CmbView)
        Me.Frame2.Controls.Add(Me.UpDownDate)
        Me.Frame2.Controls.Add(Me.Label1)
        Me.Frame2.Controls.Add(Me.Label10)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(9, 2)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(467, 50)
        Me.Frame2.TabIndex = 40
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Calculate Monthly Positions"
        '
        'TxtDate
        '
        Me.TxtDate.BackColor = System.Drawing.SystemColors.Control
        Me.TxtDate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDate.Location = New System.Drawing.Point(49, 20)
        Me.TxtDate.Name = "TxtDate"
        Me.TxtDate.ReadOnly = True
        Me.TxtDate.Size = New System.Drawing.Size(73, 22)
        Me.TxtDate.TabIndex = 0
        '
        'cmdShowMonthView
        '
        Me.cmdShowMonthView.BackColor = System.Drawing.SystemColors.Control
        Me.cmdShowMonthView.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdShowMonthView.Image = CType(resources.GetObject("cmdShowMonthView.Image"), System.Drawing.Image)
        Me.cmdShowMonthView.Location = New System.Drawing.Point(154, 20)
        Me.cmdShowMonthView.Name = "cmdShowMonthView"
        Me.cmdShowMonthView.Size = New System.Drawing.Size(22, 22)
        Me.cmdShowMonthView.TabIndex = 42
        Me.cmdShowMonthView.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmdShowMonthView, "Show calendar")
        Me.cmdShowMonthView.UseVisualStyleBackColor = False
        '
        'cmdCalcPositions
        '
        Me.cmdCalcPositions.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCalcPositions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCalcPositions.Location = New System.Drawing.Point(381, 14)
        Me.cmdCalcPositions.Name = "cmdCalcPositions"
        Me.cmdCalcPositions.Size = New System.Drawing.Size(67, 30)
        Me.cmdCalcPositions.TabIndex = 41
        Me.cmdCalcPositions.TabStop = False
        Me.cmdCalcPositions.Text = "&Draw"
        Me.ToolTip1.SetToolTip(Me.cmdCalcPositions, "Calculate satellite data for month shown")
        Me.cmdCalcPositions.UseVisualStyleBackColor = False
        '
        'CmbView
        '
        Me.CmbView.BackColor = System.Drawing.SystemColors.Window
        Me.CmbView.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbView.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbView.Items.AddRange(New Object() {"Binocular (E-W)", "Telescope (W-E)"})
        Me.CmbView.Location = New System.Drawing.Point(228, 19)
        Me.CmbView.Name = "CmbView"
        Me.CmbView.Size = New System.Drawing.Size(139, 24)
        Me.CmbView.TabIndex = 1
        '
        'UpDownDate
        '
        Me.UpDownDate.Location = New System.Drawing.Point(126, 20)
        Me.UpDownDate.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UpDownDate.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.UpDownDate.Name = "UpDownDate"
        Me.UpDownDate.Size = New System.Drawing.Size(17, 22)
        Me.UpDownDate.TabIndex = 43
        Me.UpDownDate.TabStop = False
        Me.ToolTip1.SetToolTip(Me.UpDownDate, "Increment / Decrement date by 1 day")
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(186, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 20)
        Me.Label1.TabIndex = 50
        Me.Label1.Text = "View:"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(10, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(43, 20)
        Me.Label10.TabIndex = 44
        Me.Label10.Text = "Date:"
        '
        'TmrAnimate
        '
        Me.TmrAnimate.Interval = 1000
        '
        'TabJupiter
        '
        Me.TabJupiter.Controls.Add(Me.TabJupiter1)
        Me.TabJupiter.Controls.Add(Me.TabJupiter2)
        Me.TabJupiter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TabJupiter.Location = New System.Drawing.Point(6, 64)
        Me.TabJupiter.Name = "TabJupiter"
        Me.TabJupiter.SelectedIndex = 0
        Me.TabJupiter.Size = New System.Drawing.Size(646, 450)
        Me.TabJupiter.TabIndex = 10
        Me.TabJupiter.TabStop = False
        '
        'TabJupiter1
        '
        Me.TabJupiter1.BackColor = System.Drawing.SystemColors.Control
        Me.TabJupiter1.Controls.Add(Me.labelGridHeader)
        Me.TabJupiter1.Controls.Add(Me.GridEvents)
        Me.TabJupiter1.Controls.Add(Me.Label5)
        Me.TabJupiter1.Controls.Add(Me.picGraph_0)
        Me.TabJupiter1.Controls.Add(Me.picGraph_1)
        Me.TabJupiter1.Controls.Add(Me.FrameKey)
        Me.TabJupiter1.Controls.Add(Me.CndShowMonthsEvents)
        Me.TabJupiter1.Location = New System.Drawing.Point(4, 25)
        Me.TabJupiter1.Name = "TabJupiter1"
        Me.TabJupiter1.Size = New System.Drawing.Size(638, 421)
        Me.TabJupiter1.TabIndex = 0
        Me.TabJupiter1.Text = "Monthly Positions & Events"
        '
        'labelGridHeader
        '
        Me.labelGridHeader.BackColor = System.Drawing.SystemColors.Control
        Me.labelGridHeader.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labelGridHeader.Location = New System.Drawing.Point(378, 37)
        Me.labelGridHeader.Name = "labelGridHeader"
        Me.labelGridHeader.Size = New System.Drawing.Size(244, 20)
        Me.labelGridHeader.TabIndex = 36
        Me.labelGridHeader.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GridEvents
        '
        Me.GridEvents.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridEvents.Location = New System.Drawing.Point(362, 58)
        Me.GridEvents.Name = "GridEvents"
        Me.GridEvents.Size = New System.Drawing.Size(273, 201)
        Me.GridEvents.TabIndex = 35
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(363, 13)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(244, 20)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "<-- Click on any day to show events"
        '
        'picGraph_0
        '
        Me.picGraph_0.BackColor = System.Drawing.SystemColors.Control
        Me.picGraph_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picGraph_0.Location = New System.Drawing.Point(14, 11)
        Me.picGraph_0.Name = "picGraph_0"
        Me.picGraph_0.Size = New System.Drawing.Size(170, 404)
        Me.picGraph_0.TabIndex = 11
        Me.picGraph_0.TabStop = False
        '
        'picGraph_1
        '
        Me.picGraph_1.BackColor = System.Drawing.SystemColors.Control
        Me.picGraph_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picGraph_1.Location = New System.Drawing.Point(188, 11)
        Me.picGraph_1.Name = "picGraph_1"
        Me.picGraph_1.Size = New System.Drawing.Size(170, 404)
        Me.picGraph_1.TabIndex = 15
        Me.picGraph_1.TabStop = False
        '
        'FrameKey
        '
        Me.FrameKey.BackColor = System.Drawing.SystemColors.Control
        Me.FrameKey.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.FrameKey.Controls.Add(Me.picturebox1)
        Me.FrameKey.Controls.Add(Me.Label11)
        Me.FrameKey.Controls.Add(Me.Label12)
        Me.FrameKey.Controls.Add(Me.Label13)
        Me.FrameKey.Controls.Add(Me.Label14)
        Me.FrameKey.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameKey.Location = New System.Drawing.Point(361, 292)
        Me.FrameKey.Name = "FrameKey"
        Me.FrameKey.Size = New System.Drawing.Size(274, 125)
        Me.FrameKey.TabIndex = 16
        Me.FrameKey.TabStop = False
        Me.FrameKey.Text = "Key"
        '
        'picturebox1
        '
        Me.picturebox1.BackColor = System.Drawing.SystemColors.Control
        Me.picturebox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picturebox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picturebox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.picturebox1.Location = New System.Drawing.Point(12, 17)
        Me.picturebox1.Name = "picturebox1"
        Me.picturebox1.Size = New System.Drawing.Size(249, 35)
        Me.picturebox1.TabIndex = 17
        Me.picturebox1.TabStop = False
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(9, 107)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(260, 16)
        Me.Label11.TabIndex = 49
        Me.Label11.Text = "Shd: Satellite Shadow on Jupiter"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(9, 89)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(260, 20)
        Me.Label12.TabIndex = 48
        Me.Label12.Text = "Trn: Transit of satellite across Jupiter"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(9, 70)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(260, 20)
        Me.Label13.TabIndex = 47
        Me.Label13.Text = "Ecl: Eclipse of sarellite by Jupiters Shadow"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(8, 52)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(260, 20)
        Me.Label14.TabIndex = 46
        Me.Label14.Text = "Occ: Occultation of satellite behind Jupiter"
        '
        'CndShowMonthsEvents
        '
        Me.CndShowMonthsEvents.BackColor = System.Drawing.SystemColors.Control
        Me.CndShowMonthsEvents.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CndShowMonthsEvents.Location = New System.Drawing.Point(361, 259)
        Me.CndShowMonthsEvents.Name = "CndShowMonthsEvents"
        Me.CndShowMonthsEvents.Size = New System.Drawing.Size(275, 27)
        Me.CndShowMonthsEvents.TabIndex = 34
        Me.CndShowMonthsEvents.TabStop = False
        Me.CndShowMonthsEvents.Text = "&Show Full Months Events"
        Me.CndShowMonthsEvents.UseVisualStyleBackColor = False
        '
        'TabJupiter2
        '
        Me.TabJupiter2.BackColor = System.Drawing.SystemColors.Control
        Me.TabJupiter2.Controls.Add(Me.txtAnimateDateTime)
        Me.TabJupiter2.Controls.Add(Me.Label6)
        Me.TabJupiter2.Controls.Add(Me.Label7)
        Me.TabJupiter2.Controls.Add(Me.Label8)
        Me.TabJupiter2.Controls.Add(Me.Label9)
        Me.TabJupiter2.Controls.Add(Me.Label15)
        Me.TabJupiter2.Controls.Add(Me.Label16)
        Me.TabJupiter2.Controls.Add(Me.Frame1)
        Me.TabJupiter2.Controls.Add(Me.PicAxis)
        Me.TabJupiter2.Location = New System.Drawing.Point(4, 25)
        Me.TabJupiter2.Name = "TabJupiter2"
        Me.TabJupiter2.Size = New System.Drawing.Size(638, 421)
        Me.TabJupiter2.TabIndex = 1
        Me.TabJupiter2.Text = "Orbit Animation"
        '
        'txtAnimateDateTime
        '
        Me.txtAnimateDateTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtAnimateDateTime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAnimateDateTime.Location = New System.Drawing.Point(264, 257)
        Me.txtAnimateDateTime.Name = "txtAnimateDateTime"
        Me.txtAnimateDateTime.ReadOnly = True
        Me.txtAnimateDateTime.Size = New System.Drawing.Size(117, 22)
        Me.txtAnimateDateTime.TabIndex = 36
        Me.txtAnimateDateTime.TabStop = False
        Me.txtAnimateDateTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(23, 340)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(285, 19)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Occ: Occultation of satellite behind Jupiter"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(23, 360)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(285, 19)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "Ecl: Eclipse of satellite by Jupiters Shadow"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(23, 381)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(273, 19)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "Trn: Transit of satellite across Jupiter"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(23, 401)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(273, 19)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "Shd: Shadow of satellite on Jupiter"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(206, 106)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(245, 16)
        Me.Label15.TabIndex = 31
        Me.Label15.Text = "Distance from Jupiter in arc minutes"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(204, 308)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(248, 16)
        Me.Label16.TabIndex = 32
        Me.Label16.Text = "Distance from Jupiter in km (millions)"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.UpDownStartTime)
        Me.Frame1.Controls.Add(Me.chkHideIfOcc)
        Me.Frame1.Controls.Add(Me.chkDisplayIO)
        Me.Frame1.Controls.Add(Me.chkDisplayGanymede)
        Me.Frame1.Controls.Add(Me.chkDisplayEuropa)
        Me.Frame1.Controls.Add(Me.chkDisplayCallisto)
        Me.Frame1.Controls.Add(Me.cmdPauseStepAnimation)
        Me.Frame1.Controls.Add(Me.txtAnimateForHr)
        Me.Frame1.Controls.Add(Me.txtAnimateStartHr)
        Me.Frame1.Controls.Add(Me.cmdStartStopAnimation)
        Me.Frame1.Controls.Add(Me.sldAnimateSpeed)
        Me.Frame1.Controls.Add(Me.UpDownHours)
        Me.Frame1.Controls.Add(Me.Label17)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(15, 7)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(610, 95)
        Me.Frame1.TabIndex = 13
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Animation Parameters"
        '
        'UpDownStartTime
        '
        Me.UpDownStartTime.Location = New System.Drawing.Point(110, 23)
        Me.UpDownStartTime.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UpDownStartTime.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.UpDownStartTime.Name = "UpDownStartTime"
        Me.UpDownStartTime.Size = New System.Drawing.Size(17, 22)
        Me.UpDownStartTime.TabIndex = 53
        Me.UpDownStartTime.TabStop = False
        Me.ToolTip1.SetToolTip(Me.UpDownStartTime, "Increment / Decrement date by 1 day")
        '
        'chkHideIfOcc
        '
        Me.chkHideIfOcc.BackColor = System.Drawing.SystemColors.Control
        Me.chkHideIfOcc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkHideIfOcc.Location = New System.Drawing.Point(310, 66)
        Me.chkHideIfOcc.Name = "chkHideIfOcc"
        Me.chkHideIfOcc.Size = New System.Drawing.Size(150, 25)
        Me.chkHideIfOcc.TabIndex = 9
        Me.chkHideIfOcc.Text = "&Hide if in Occultation"
        Me.chkHideIfOcc.UseVisualStyleBackColor = False
        '
        'chkDisplayIO
        '
        Me.chkDisplayIO.BackColor = System.Drawing.SystemColors.Control
        Me.chkDisplayIO.Checked = True
        Me.chkDisplayIO.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDisplayIO.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDisplayIO.Location = New System.Drawing.Point(12, 66)
        Me.chkDisplayIO.Name = "chkDisplayIO"
        Me.chkDisplayIO.Size = New System.Drawing.Size(40, 25)
        Me.chkDisplayIO.TabIndex = 5
        Me.chkDisplayIO.Text = "&IO"
        Me.chkDisplayIO.UseVisualStyleBackColor = False
        '
        'chkDisplayGanymede
        '
        Me.chkDisplayGanymede.BackColor = System.Drawing.SystemColors.Control
        Me.chkDisplayGanymede.Checked = True
        Me.chkDisplayGanymede.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDisplayGanymede.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDisplayGanymede.Location = New System.Drawing.Point(213, 66)
        Me.chkDisplayGanymede.Name = "chkDisplayGanymede"
        Me.chkDisplayGanymede.Size = New System.Drawing.Size(111, 25)
        Me.chkDisplayGanymede.TabIndex = 8
        Me.chkDisplayGanymede.Text = "&Ganymede"
        Me.chkDisplayGanymede.UseVisualStyleBackColor = False
        '
        'chkDisplayEuropa
        '
        Me.chkDisplayEuropa.BackColor = System.Drawing.SystemColors.Control
        Me.chkDisplayEuropa.Checked = True
        Me.chkDisplayEuropa.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDisplayEuropa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDisplayEuropa.Location = New System.Drawing.Point(58, 66)
        Me.chkDisplayEuropa.Name = "chkDisplayEuropa"
        Me.chkDisplayEuropa.Size = New System.Drawing.Size(72, 25)
        Me.chkDisplayEuropa.TabIndex = 6
        Me.chkDisplayEuropa.Text = "&Europa"
        Me.chkDisplayEuropa.UseVisualStyleBackColor = False
        '
        'chkDisplayCallisto
        '
        Me.chkDisplayCallisto.BackColor = System.Drawing.SystemColors.Control
        Me.chkDisplayCallisto.Checked = True
        Me.chkDisplayCallisto.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDisplayCallisto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDisplayCallisto.Location = New System.Drawing.Point(136, 66)
        Me.chkDisplayCallisto.Name = "chkDisplayCallisto"
        Me.chkDisplayCallisto.Size = New System.Drawing.Size(89, 25)
        Me.chkDisplayCallisto.TabIndex = 7
        Me.chkDisplayCallisto.Text = "C&allisto"
        Me.chkDisplayCallisto.UseVisualStyleBackColor = False
        '
        'cmdPauseStepAnimation
        '
        Me.cmdPauseStepAnimation.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPauseStepAnimation.Enabled = False
        Me.cmdPauseStepAnimation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPauseStepAnimation.Location = New System.Drawing.Point(528, 56)
        Me.cmdPauseStepAnimation.Name = "cmdPauseStepAnimation"
        Me.cmdPauseStepAnimation.Size = New System.Drawing.Size(71, 34)
        Me.cmdPauseStepAnimation.TabIndex = 20
        Me.cmdPauseStepAnimation.TabStop = False
        Me.cmdPauseStepAnimation.Text = "Pa&use"
        Me.ToolTip1.SetToolTip(Me.cmdPauseStepAnimation, "Pause / Step animation")
        Me.cmdPauseStepAnimation.UseVisualStyleBackColor = False
        '
        'txtAnimateForHr
        '
        Me.txtAnimateForHr.BackColor = System.Drawing.SystemColors.Control
        Me.txtAnimateForHr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAnimateForHr.Location = New System.Drawing.Point(157, 22)
        Me.txtAnimateForHr.Name = "txtAnimateForHr"
        Me.txtAnimateForHr.ReadOnly = True
        Me.txtAnimateForHr.Size = New System.Drawing.Size(27, 22)
        Me.txtAnimateForHr.TabIndex = 4
        '
        'txtAnimateStartHr
        '
        Me.txtAnimateStartHr.BackColor = System.Drawing.SystemColors.Control
        Me.txtAnimateStartHr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAnimateStartHr.Location = New System.Drawing.Point(81, 23)
        Me.txtAnimateStartHr.Name = "txtAnimateStartHr"
        Me.txtAnimateStartHr.ReadOnly = True
        Me.txtAnimateStartHr.Size = New System.Drawing.Size(25, 22)
        Me.txtAnimateStartHr.TabIndex = 2
        '
        'cmdStartStopAnimation
        '
        Me.cmdStartStopAnimation.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStartStopAnimation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStartStopAnimation.Location = New System.Drawing.Point(527, 13)
        Me.cmdStartStopAnimation.Name = "cmdStartStopAnimation"
        Me.cmdStartStopAnimation.Size = New System.Drawing.Size(71, 34)
        Me.cmdStartStopAnimation.TabIndex = 14
        Me.cmdStartStopAnimation.TabStop = False
        Me.cmdStartStopAnimation.Text = "&Start"
        Me.ToolTip1.SetToolTip(Me.cmdStartStopAnimation, "Start / Stop animation")
        Me.cmdStartStopAnimation.UseVisualStyleBackColor = False
        '
        'sldAnimateSpeed
        '
        Me.sldAnimateSpeed.AutoSize = False
        Me.sldAnimateSpeed.BackColor = System.Drawing.SystemColors.Control
        Me.sldAnimateSpeed.LargeChange = 100
        Me.sldAnimateSpeed.Location = New System.Drawing.Point(281, 30)
        Me.sldAnimateSpeed.Maximum = 1000
        Me.sldAnimateSpeed.Minimum = 1
        Me.sldAnimateSpeed.Name = "sldAnimateSpeed"
        Me.sldAnimateSpeed.Size = New System.Drawing.Size(207, 34)
        Me.sldAnimateSpeed.SmallChange = 100
        Me.sldAnimateSpeed.TabIndex = 37
        Me.sldAnimateSpeed.TabStop = False
        Me.sldAnimateSpeed.TickFrequency = 100
        Me.ToolTip1.SetToolTip(Me.sldAnimateSpeed, "Animation Speed")
        Me.sldAnimateSpeed.Value = 300
        '
        'UpDownHours
        '
        Me.UpDownHours.Increment = New Decimal(New Integer() {4, 0, 0, 0})
        Me.UpDownHours.Location = New System.Drawing.Point(190, 23)
        Me.UpDownHours.Maximum = New Decimal(New Integer() {728, 0, 0, 0})
        Me.UpDownHours.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UpDownHours.Name = "UpDownHours"
        Me.UpDownHours.Size = New System.Drawing.Size(17, 22)
        Me.UpDownHours.TabIndex = 52
        Me.UpDownHours.TabStop = False
        Me.ToolTip1.SetToolTip(Me.UpDownHours, "Increment / Decrement date by 1 day")
        Me.UpDownHours.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(205, 25)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(70, 18)
        Me.Label17.TabIndex = 39
        Me.Label17.Text = "hours U.T."
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(281, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(218, 14)
        Me.Label4.TabIndex = 38
        Me.Label4.Text = "Fast <-- Animation Speed --> Slow"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(132, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 18)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "for"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(10, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 18)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Start at Hr:"
        '
        'PicAxis
        '
        Me.PicAxis.BackColor = System.Drawing.SystemColors.Window
        Me.PicAxis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicAxis.Controls.Add(Me.picAnim)
        Me.PicAxis.Location = New System.Drawing.Point(26, 122)
        Me.PicAxis.Name = "PicAxis"
        Me.PicAxis.Size = New System.Drawing.Size(588, 185)
        Me.PicAxis.TabIndex = 29
        Me.PicAxis.TabStop = False
        '
        'picAnim
        '
        Me.picAnim.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.picAnim.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picAnim.Location = New System.Drawing.Point(11, 22)
        Me.picAnim.Name = "picAnim"
        Me.picAnim.Size = New System.Drawing.Size(562, 134)
        Me.picAnim.TabIndex = 30
        Me.picAnim.TabStop = False
        '
        'MonthCalendar
        '
        Me.MonthCalendar.Location = New System.Drawing.Point(189, 21)
        Me.MonthCalendar.Name = "MonthCalendar"
        Me.MonthCalendar.TabIndex = 55
        Me.MonthCalendar.Visible = False
        '
        'b_close
        '
        Me.b_close.BackColor = System.Drawing.SystemColors.Control
        Me.b_close.ForeColor = System.Drawing.SystemColors.ControlText
        Me.b_close.Location = New System.Drawing.Point(585, 520)
        Me.b_close.Name = "b_close"
        Me.b_close.Size = New System.Drawing.Size(67, 30)
        Me.b_close.TabIndex = 3
        Me.b_close.TabStop = False
        Me.b_close.Text = "&Close"
        Me.ToolTip1.SetToolTip(Me.b_close, "Close this screen")
        Me.b_close.UseVisualStyleBackColor = False
        '
        'frmJupiterMoons
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(660, 552)
        Me.Controls.Add(Me.MonthCalendar)
        Me.Controls.Add(Me.CmdReset)
        Me.Controls.Add(Me.b_close)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.TabJupiter)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmJupiterMoons"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Jupiter's Satellites"
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        CType(Me.UpDownDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabJupiter.ResumeLayout(False)
        Me.TabJupiter1.ResumeLayout(False)
        CType(Me.GridEvents, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGraph_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGraph_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameKey.ResumeLayout(False)
        CType(Me.picturebox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabJupiter2.ResumeLayout(False)
        Me.TabJupiter2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.UpDownStartTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sldAnimateSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDownHours, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicAxis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PicAxis.ResumeLayout(False)
        CType(Me.picAnim, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CmdReset As System.Windows.Forms.Button
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtDate As System.Windows.Forms.TextBox
    Friend WithEvents cmdShowMonthView As System.Windows.Forms.Button
    Friend WithEvents cmdCalcPositions As System.Windows.Forms.Button
    Friend WithEvents CmbView As System.Windows.Forms.ComboBox
    Friend WithEvents UpDownDate As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TmrAnimate As System.Windows.Forms.Timer
    Friend WithEvents TabJupiter As System.Windows.Forms.TabControl
    Friend WithEvents TabJupiter1 As System.Windows.Forms.TabPage
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents picGraph_0 As System.Windows.Forms.PictureBox
    Friend WithEvents picGraph_1 As System.Windows.Forms.PictureBox
    Friend WithEvents FrameKey As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents CndShowMonthsEvents As System.Windows.Forms.Button
    Friend WithEvents TabJupiter2 As System.Windows.Forms.TabPage
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkHideIfOcc As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayIO As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayGanymede As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayEuropa As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayCallisto As System.Windows.Forms.CheckBox
    Friend WithEvents cmdPauseStepAnimation As System.Windows.Forms.Button
    Friend WithEvents txtAnimateForHr As System.Windows.Forms.TextBox
    Friend WithEvents txtAnimateStartHr As System.Windows.Forms.TextBox
    Friend WithEvents cmdStartStopAnimation As System.Windows.Forms.Button
    Friend WithEvents sldAnimateSpeed As System.Windows.Forms.TrackBar
    Friend WithEvents UpDownHours As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PicAxis As System.Windows.Forms.PictureBox
    Friend WithEvents picAnim As System.Windows.Forms.PictureBox
    Friend WithEvents txtAnimateDateTime As System.Windows.Forms.TextBox
    Friend WithEvents b_close As System.Windows.Forms.Button
    Friend WithEvents UpDownStartTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents MonthCalendar As System.Windows.Forms.MonthCalendar
    Friend WithEvents GridEvents As System.Windows.Forms.DataGridView
    Friend WithEvents labelGridHeader As System.Windows.Forms.Label
    Friend WithEvents picturebox1 As PictureBox
    Friend WithEvents ToolTip1 As ToolTip
End Class
End Namespace
