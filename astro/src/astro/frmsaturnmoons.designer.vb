Namespace astro
Partial Class frmSaturnMoons
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSaturnMoons))
        Me.UpDownStartTime = New System.Windows.Forms.NumericUpDown()
        Me.chkDisplayMimas = New System.Windows.Forms.CheckBox()
        Me.chkDisplayDione = New System.Windows.Forms.CheckBox()
        Me.chkDisplayEnceladus = New System.Windows.Forms.CheckBox()
        Me.chkDisplayTethys = New System.Windows.Forms.CheckBox()
        Me.CmdReset = New System.Windows.Forms.Button()
        Me.txtAnimateDateTime = New System.Windows.Forms.TextBox()
        Me.cmdPauseStepAnimation = New System.Windows.Forms.Button()
        Me.txtAnimateForHr = New System.Windows.Forms.TextBox()
        Me.picAnim = New System.Windows.Forms.PictureBox()
        Me.MonthCalendar = New System.Windows.Forms.MonthCalendar()
        Me.b_close = New System.Windows.Forms.Button()
        Me.txtAnimateStartHr = New System.Windows.Forms.TextBox()
        Me.cmdStartStopAnimation = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TabJupiter2 = New System.Windows.Forms.TabPage()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtRingInclination2 = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ChkDisplayIapetus = New System.Windows.Forms.CheckBox()
        Me.chkDisplayHyperion = New System.Windows.Forms.CheckBox()
        Me.chkDisplayTitan = New System.Windows.Forms.CheckBox()
        Me.chkDisplayRhea = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.chkShowSC = New System.Windows.Forms.CheckBox()
        Me.sldAnimateSpeed = New System.Windows.Forms.TrackBar()
        Me.UpDownHours = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PicAxis = New System.Windows.Forms.PictureBox()
        Me.cmdCalcPositions = New System.Windows.Forms.Button()
        Me.CmbView = New System.Windows.Forms.ComboBox()
        Me.UpDownDate = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TmrAnimate = New System.Windows.Forms.Timer(Me.components)
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.TxtDate = New System.Windows.Forms.TextBox()
        Me.cmdShowMonthView = New System.Windows.Forms.Button()
        Me.TabJupiter = New System.Windows.Forms.TabControl()
        Me.TabJupiter1 = New System.Windows.Forms.TabPage()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtRingInclination = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkShowIapetus = New System.Windows.Forms.CheckBox()
        Me.chkShowHyperion = New System.Windows.Forms.CheckBox()
        Me.chkShowTitan = New System.Windows.Forms.CheckBox()
        Me.chkShowRhea = New System.Windows.Forms.CheckBox()
        Me.chkShowDione = New System.Windows.Forms.CheckBox()
        Me.chkShowTethys = New System.Windows.Forms.CheckBox()
        Me.chkShowEnceladus = New System.Windows.Forms.CheckBox()
        Me.chkShowMimas = New System.Windows.Forms.CheckBox()
        Me.picGraph_0 = New System.Windows.Forms.PictureBox()
        Me.picGraph_1 = New System.Windows.Forms.PictureBox()
        Me.FrameKey = New System.Windows.Forms.GroupBox()
        Me.picturebox1 = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtTitanU0 = New System.Windows.Forms.NumericUpDown()
        Me.MimasU0 = New System.Windows.Forms.NumericUpDown()
        Me.EncU0 = New System.Windows.Forms.NumericUpDown()
        Me.TethysU0 = New System.Windows.Forms.NumericUpDown()
        Me.DioneU0 = New System.Windows.Forms.NumericUpDown()
        Me.RheaU0 = New System.Windows.Forms.NumericUpDown()
        Me.HyperionU0 = New System.Windows.Forms.NumericUpDown()
        Me.IapetusU0 = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.label22 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        CType(Me.UpDownStartTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAnim, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabJupiter2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.sldAnimateSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDownHours, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicAxis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PicAxis.SuspendLayout()
        CType(Me.UpDownDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame2.SuspendLayout()
        Me.TabJupiter.SuspendLayout()
        Me.TabJupiter1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.picGraph_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGraph_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameKey.SuspendLayout()
        CType(Me.picturebox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTitanU0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MimasU0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EncU0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TethysU0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DioneU0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RheaU0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HyperionU0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IapetusU0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UpDownStartTime
        '
        Me.UpDownStartTime.Location = New System.Drawing.Point(109, 28)
        Me.UpDownStartTime.Margin = New System.Windows.Forms.Padding(4)
        Me.UpDownStartTime.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UpDownStartTime.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.UpDownStartTime.Name = "UpDownStartTime"
        Me.UpDownStartTime.Size = New System.Drawing.Size(18, 22)
        Me.UpDownStartTime.TabIndex = 53
        Me.UpDownStartTime.TabStop = False
        Me.ToolTip1.SetToolTip(Me.UpDownStartTime, "Increment / Decrement date by 1 day")
        '
        'chkDisplayMimas
        '
        Me.chkDisplayMimas.BackColor = System.Drawing.Color.Transparent
        Me.chkDisplayMimas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDisplayMimas.Location = New System.Drawing.Point(8, 15)
        Me.chkDisplayMimas.Margin = New System.Windows.Forms.Padding(4)
        Me.chkDisplayMimas.Name = "chkDisplayMimas"
        Me.chkDisplayMimas.Size = New System.Drawing.Size(77, 20)
        Me.chkDisplayMimas.TabIndex = 5
        Me.chkDisplayMimas.Text = "Mimas"
        Me.chkDisplayMimas.UseVisualStyleBackColor = False
        '
        'chkDisplayDione
        '
        Me.chkDisplayDione.BackColor = System.Drawing.Color.Transparent
        Me.chkDisplayDione.Checked = True
        Me.chkDisplayDione.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDisplayDione.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDisplayDione.Location = New System.Drawing.Point(79, 53)
        Me.chkDisplayDione.Margin = New System.Windows.Forms.Padding(4)
        Me.chkDisplayDione.Name = "chkDisplayDione"
        Me.chkDisplayDione.Size = New System.Drawing.Size(68, 20)
        Me.chkDisplayDione.TabIndex = 8
        Me.chkDisplayDione.Text = "Dione"
        Me.chkDisplayDione.UseVisualStyleBackColor = False
        '
        'chkDisplayEnceladus
        '
        Me.chkDisplayEnceladus.BackColor = System.Drawing.Color.Transparent
        Me.chkDisplayEnceladus.Checked = True
        Me.chkDisplayEnceladus.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDisplayEnceladus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDisplayEnceladus.Location = New System.Drawing.Point(8, 34)
        Me.chkDisplayEnceladus.Margin = New System.Windows.Forms.Padding(4)
        Me.chkDisplayEnceladus.Name = "chkDisplayEnceladus"
        Me.chkDisplayEnceladus.Size = New System.Drawing.Size(96, 20)
        Me.chkDisplayEnceladus.TabIndex = 6
        Me.chkDisplayEnceladus.Text = "Enceladus"
        Me.chkDisplayEnceladus.UseVisualStyleBackColor = False
        '
        'chkDisplayTethys
        '
        Me.chkDisplayTethys.BackColor = System.Drawing.Color.Transparent
        Me.chkDisplayTethys.Checked = True
        Me.chkDisplayTethys.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDisplayTethys.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDisplayTethys.Location = New System.Drawing.Point(8, 53)
        Me.chkDisplayTethys.Margin = New System.Windows.Forms.Padding(4)
        Me.chkDisplayTethys.Name = "chkDisplayTethys"
        Me.chkDisplayTethys.Size = New System.Drawing.Size(72, 20)
        Me.chkDisplayTethys.TabIndex = 7
        Me.chkDisplayTethys.Text = "Tethys"
        Me.chkDisplayTethys.UseVisualStyleBackColor = False
        '
        'CmdReset
        '
        Me.CmdReset.BackColor = System.Drawing.SystemColors.Control
        Me.CmdReset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdReset.Location = New System.Drawing.Point(688, 22)
        Me.CmdReset.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdReset.Name = "CmdReset"
        Me.CmdReset.Size = New System.Drawing.Size(67, 30)
        Me.CmdReset.TabIndex = 60
        Me.CmdReset.TabStop = False
        Me.CmdReset.Text = "&Reset"
        Me.CmdReset.UseVisualStyleBackColor = False
        '
        'txtAnimateDateTime
        '
        Me.txtAnimateDateTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtAnimateDateTime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAnimateDateTime.Location = New System.Drawing.Point(14, 139)
        Me.txtAnimateDateTime.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAnimateDateTime.Name = "txtAnimateDateTime"
        Me.txtAnimateDateTime.ReadOnly = True
        Me.txtAnimateDateTime.Size = New System.Drawing.Size(155, 22)
        Me.txtAnimateDateTime.TabIndex = 36
        Me.txtAnimateDateTime.TabStop = False
        Me.txtAnimateDateTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdPauseStepAnimation
        '
        Me.cmdPauseStepAnimation.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPauseStepAnimation.Enabled = False
        Me.cmdPauseStepAnimation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPauseStepAnimation.Location = New System.Drawing.Point(462, 53)
        Me.cmdPauseStepAnimation.Margin = New System.Windows.Forms.Padding(4)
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
        Me.txtAnimateForHr.Location = New System.Drawing.Point(157, 28)
        Me.txtAnimateForHr.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAnimateForHr.Name = "txtAnimateForHr"
        Me.txtAnimateForHr.ReadOnly = True
        Me.txtAnimateForHr.Size = New System.Drawing.Size(27, 22)
        Me.txtAnimateForHr.TabIndex = 4
        '
        'picAnim
        '
        Me.picAnim.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.picAnim.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picAnim.Location = New System.Drawing.Point(15, 23)
        Me.picAnim.Margin = New System.Windows.Forms.Padding(4)
        Me.picAnim.Name = "picAnim"
        Me.picAnim.Size = New System.Drawing.Size(679, 134)
        Me.picAnim.TabIndex = 30
        Me.picAnim.TabStop = False
        '
        'MonthCalendar
        '
        Me.MonthCalendar.Location = New System.Drawing.Point(420, 521)
        Me.MonthCalendar.Margin = New System.Windows.Forms.Padding(12, 11, 12, 11)
        Me.MonthCalendar.Name = "MonthCalendar"
        Me.MonthCalendar.TabIndex = 61
        Me.MonthCalendar.Visible = False
        '
        'b_close
        '
        Me.b_close.BackColor = System.Drawing.SystemColors.Control
        Me.b_close.ForeColor = System.Drawing.SystemColors.ControlText
        Me.b_close.Location = New System.Drawing.Point(691, 518)
        Me.b_close.Margin = New System.Windows.Forms.Padding(4)
        Me.b_close.Name = "b_close"
        Me.b_close.Size = New System.Drawing.Size(67, 30)
        Me.b_close.TabIndex = 56
        Me.b_close.TabStop = False
        Me.b_close.Text = "&Close"
        Me.ToolTip1.SetToolTip(Me.b_close, "Close this screen")
        Me.b_close.UseVisualStyleBackColor = False
        '
        'txtAnimateStartHr
        '
        Me.txtAnimateStartHr.BackColor = System.Drawing.SystemColors.Control
        Me.txtAnimateStartHr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAnimateStartHr.Location = New System.Drawing.Point(80, 28)
        Me.txtAnimateStartHr.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAnimateStartHr.Name = "txtAnimateStartHr"
        Me.txtAnimateStartHr.ReadOnly = True
        Me.txtAnimateStartHr.Size = New System.Drawing.Size(25, 22)
        Me.txtAnimateStartHr.TabIndex = 2
        '
        'cmdStartStopAnimation
        '
        Me.cmdStartStopAnimation.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStartStopAnimation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStartStopAnimation.Location = New System.Drawing.Point(462, 13)
        Me.cmdStartStopAnimation.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdStartStopAnimation.Name = "cmdStartStopAnimation"
        Me.cmdStartStopAnimation.Size = New System.Drawing.Size(71, 34)
        Me.cmdStartStopAnimation.TabIndex = 14
        Me.cmdStartStopAnimation.TabStop = False
        Me.cmdStartStopAnimation.Text = "&Start"
        Me.ToolTip1.SetToolTip(Me.cmdStartStopAnimation, "Start / Stop animation")
        Me.cmdStartStopAnimation.UseVisualStyleBackColor = False
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(211, 31)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(74, 22)
        Me.Label17.TabIndex = 39
        Me.Label17.Text = "hours U.T."
        '
        'TabJupiter2
        '
        Me.TabJupiter2.BackColor = System.Drawing.SystemColors.Control
        Me.TabJupiter2.Controls.Add(Me.Label18)
        Me.TabJupiter2.Controls.Add(Me.txtRingInclination2)
        Me.TabJupiter2.Controls.Add(Me.GroupBox2)
        Me.TabJupiter2.Controls.Add(Me.txtAnimateDateTime)
        Me.TabJupiter2.Controls.Add(Me.Label15)
        Me.TabJupiter2.Controls.Add(Me.Label16)
        Me.TabJupiter2.Controls.Add(Me.Frame1)
        Me.TabJupiter2.Controls.Add(Me.PicAxis)
        Me.TabJupiter2.Location = New System.Drawing.Point(4, 25)
        Me.TabJupiter2.Margin = New System.Windows.Forms.Padding(4)
        Me.TabJupiter2.Name = "TabJupiter2"
        Me.TabJupiter2.Size = New System.Drawing.Size(741, 421)
        Me.TabJupiter2.TabIndex = 1
        Me.TabJupiter2.Text = "Orbit Animation"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(577, 137)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(101, 16)
        Me.Label18.TabIndex = 66
        Me.Label18.Text = "Ring Inclination:"
        '
        'txtRingInclination2
        '
        Me.txtRingInclination2.Location = New System.Drawing.Point(680, 134)
        Me.txtRingInclination2.Name = "txtRingInclination2"
        Me.txtRingInclination2.ReadOnly = True
        Me.txtRingInclination2.Size = New System.Drawing.Size(41, 22)
        Me.txtRingInclination2.TabIndex = 65
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ChkDisplayIapetus)
        Me.GroupBox2.Controls.Add(Me.chkDisplayHyperion)
        Me.GroupBox2.Controls.Add(Me.chkDisplayTitan)
        Me.GroupBox2.Controls.Add(Me.chkDisplayRhea)
        Me.GroupBox2.Controls.Add(Me.chkDisplayMimas)
        Me.GroupBox2.Controls.Add(Me.chkDisplayEnceladus)
        Me.GroupBox2.Controls.Add(Me.chkDisplayDione)
        Me.GroupBox2.Controls.Add(Me.chkDisplayTethys)
        Me.GroupBox2.Location = New System.Drawing.Point(573, 9)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(151, 95)
        Me.GroupBox2.TabIndex = 37
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Show"
        '
        'ChkDisplayIapetus
        '
        Me.ChkDisplayIapetus.AutoSize = True
        Me.ChkDisplayIapetus.Location = New System.Drawing.Point(8, 188)
        Me.ChkDisplayIapetus.Name = "ChkDisplayIapetus"
        Me.ChkDisplayIapetus.Size = New System.Drawing.Size(71, 20)
        Me.ChkDisplayIapetus.TabIndex = 12
        Me.ChkDisplayIapetus.Text = "Iapetus"
        Me.ChkDisplayIapetus.UseVisualStyleBackColor = True
        Me.ChkDisplayIapetus.Visible = False
        '
        'chkDisplayHyperion
        '
        Me.chkDisplayHyperion.AutoSize = True
        Me.chkDisplayHyperion.Location = New System.Drawing.Point(8, 164)
        Me.chkDisplayHyperion.Name = "chkDisplayHyperion"
        Me.chkDisplayHyperion.Size = New System.Drawing.Size(82, 20)
        Me.chkDisplayHyperion.TabIndex = 11
        Me.chkDisplayHyperion.Text = "Hyperion"
        Me.chkDisplayHyperion.UseVisualStyleBackColor = True
        Me.chkDisplayHyperion.Visible = False
        '
        'chkDisplayTitan
        '
        Me.chkDisplayTitan.AutoSize = True
        Me.chkDisplayTitan.Checked = True
        Me.chkDisplayTitan.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDisplayTitan.Location = New System.Drawing.Point(79, 72)
        Me.chkDisplayTitan.Name = "chkDisplayTitan"
        Me.chkDisplayTitan.Size = New System.Drawing.Size(57, 20)
        Me.chkDisplayTitan.TabIndex = 10
        Me.chkDisplayTitan.Text = "Titan"
        Me.chkDisplayTitan.UseVisualStyleBackColor = True
        '
        'chkDisplayRhea
        '
        Me.chkDisplayRhea.AutoSize = True
        Me.chkDisplayRhea.Checked = True
        Me.chkDisplayRhea.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDisplayRhea.Location = New System.Drawing.Point(8, 72)
        Me.chkDisplayRhea.Name = "chkDisplayRhea"
        Me.chkDisplayRhea.Size = New System.Drawing.Size(60, 20)
        Me.chkDisplayRhea.TabIndex = 9
        Me.chkDisplayRhea.Text = "Rhea"
        Me.chkDisplayRhea.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(279, 140)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(240, 20)
        Me.Label15.TabIndex = 31
        Me.Label15.Text = "Distance from Saturn in arc secs"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(270, 350)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(231, 20)
        Me.Label16.TabIndex = 32
        Me.Label16.Text = "Distance from Saturn in km (millions)"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.Transparent
        Me.Frame1.Controls.Add(Me.UpDownStartTime)
        Me.Frame1.Controls.Add(Me.chkShowSC)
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
        Me.Frame1.Location = New System.Drawing.Point(14, 9)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(4)
        Me.Frame1.Size = New System.Drawing.Size(552, 95)
        Me.Frame1.TabIndex = 13
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Animation Parameters"
        '
        'chkShowSC
        '
        Me.chkShowSC.BackColor = System.Drawing.Color.Transparent
        Me.chkShowSC.Checked = True
        Me.chkShowSC.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowSC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShowSC.Location = New System.Drawing.Point(12, 58)
        Me.chkShowSC.Margin = New System.Windows.Forms.Padding(4)
        Me.chkShowSC.Name = "chkShowSC"
        Me.chkShowSC.Size = New System.Drawing.Size(236, 31)
        Me.chkShowSC.TabIndex = 9
        Me.chkShowSC.Text = "&Indicate Superior Conjuction (SC)"
        Me.chkShowSC.UseVisualStyleBackColor = False
        '
        'sldAnimateSpeed
        '
        Me.sldAnimateSpeed.AutoSize = False
        Me.sldAnimateSpeed.BackColor = System.Drawing.SystemColors.Control
        Me.sldAnimateSpeed.LargeChange = 100
        Me.sldAnimateSpeed.Location = New System.Drawing.Point(293, 39)
        Me.sldAnimateSpeed.Margin = New System.Windows.Forms.Padding(4)
        Me.sldAnimateSpeed.Maximum = 1000
        Me.sldAnimateSpeed.Minimum = 1
        Me.sldAnimateSpeed.Name = "sldAnimateSpeed"
        Me.sldAnimateSpeed.Size = New System.Drawing.Size(152, 34)
        Me.sldAnimateSpeed.SmallChange = 100
        Me.sldAnimateSpeed.TabIndex = 37
        Me.sldAnimateSpeed.TabStop = False
        Me.sldAnimateSpeed.TickFrequency = 100
        Me.ToolTip1.SetToolTip(Me.sldAnimateSpeed, "Animation Speed")
        Me.sldAnimateSpeed.Value = 300
        '
        'UpDownHours
        '
        Me.UpDownHours.Increment = New Decimal(New Integer() {8, 0, 0, 0})
        Me.UpDownHours.Location = New System.Drawing.Point(188, 28)
        Me.UpDownHours.Margin = New System.Windows.Forms.Padding(4)
        Me.UpDownHours.Maximum = New Decimal(New Integer() {728, 0, 0, 0})
        Me.UpDownHours.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UpDownHours.Name = "UpDownHours"
        Me.UpDownHours.Size = New System.Drawing.Size(18, 22)
        Me.UpDownHours.TabIndex = 52
        Me.UpDownHours.TabStop = False
        Me.ToolTip1.SetToolTip(Me.UpDownHours, "Increment / Decrement date by 1 day")
        Me.UpDownHours.Value = New Decimal(New Integer() {72, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(290, 23)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(178, 24)
        Me.Label4.TabIndex = 38
        Me.Label4.Text = "Fast <--Animation--> Slow"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(133, 30)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(25, 22)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "for"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 31)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 22)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Start at Hr:"
        '
        'PicAxis
        '
        Me.PicAxis.BackColor = System.Drawing.SystemColors.Window
        Me.PicAxis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicAxis.Controls.Add(Me.picAnim)
        Me.PicAxis.Location = New System.Drawing.Point(14, 161)
        Me.PicAxis.Margin = New System.Windows.Forms.Padding(4)
        Me.PicAxis.Name = "PicAxis"
        Me.PicAxis.Size = New System.Drawing.Size(710, 185)
        Me.PicAxis.TabIndex = 29
        Me.PicAxis.TabStop = False
        '
        'cmdCalcPositions
        '
        Me.cmdCalcPositions.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCalcPositions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCalcPositions.Location = New System.Drawing.Point(390, 16)
        Me.cmdCalcPositions.Margin = New System.Windows.Forms.Padding(4)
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
        Me.CmbView.Location = New System.Drawing.Point(240, 19)
        Me.CmbView.Margin = New System.Windows.Forms.Padding(4)
        Me.CmbView.Name = "CmbView"
        Me.CmbView.Size = New System.Drawing.Size(139, 24)
        Me.CmbView.TabIndex = 1
        '
        'UpDownDate
        '
        Me.UpDownDate.Location = New System.Drawing.Point(134, 20)
        Me.UpDownDate.Margin = New System.Windows.Forms.Padding(4)
        Me.UpDownDate.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UpDownDate.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.UpDownDate.Name = "UpDownDate"
        Me.UpDownDate.Size = New System.Drawing.Size(20, 22)
        Me.UpDownDate.TabIndex = 43
        Me.UpDownDate.TabStop = False
        Me.ToolTip1.SetToolTip(Me.UpDownDate, "Increment / Decrement date by 1 day")
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(196, 21)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 23)
        Me.Label1.TabIndex = 50
        Me.Label1.Text = "View:"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(13, 21)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(57, 25)
        Me.Label10.TabIndex = 44
        Me.Label10.Text = "Date:"
        '
        'TmrAnimate
        '
        Me.TmrAnimate.Interval = 1000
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
        Me.Frame2.Location = New System.Drawing.Point(11, 8)
        Me.Frame2.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(4)
        Me.Frame2.Size = New System.Drawing.Size(467, 50)
        Me.Frame2.TabIndex = 59
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Calculate Monthly Positions"
        '
        'TxtDate
        '
        Me.TxtDate.BackColor = System.Drawing.SystemColors.Control
        Me.TxtDate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDate.Location = New System.Drawing.Point(57, 20)
        Me.TxtDate.Margin = New System.Windows.Forms.Padding(4)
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
        Me.cmdShowMonthView.Location = New System.Drawing.Point(161, 19)
        Me.cmdShowMonthView.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdShowMonthView.Name = "cmdShowMonthView"
        Me.cmdShowMonthView.Size = New System.Drawing.Size(22, 22)
        Me.cmdShowMonthView.TabIndex = 42
        Me.cmdShowMonthView.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmdShowMonthView, "Show calendar")
        Me.cmdShowMonthView.UseVisualStyleBackColor = False
        '
        'TabJupiter
        '
        Me.TabJupiter.Controls.Add(Me.TabJupiter1)
        Me.TabJupiter.Controls.Add(Me.TabJupiter2)
        Me.TabJupiter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TabJupiter.Location = New System.Drawing.Point(9, 64)
        Me.TabJupiter.Margin = New System.Windows.Forms.Padding(4)
        Me.TabJupiter.Name = "TabJupiter"
        Me.TabJupiter.SelectedIndex = 0
        Me.TabJupiter.Size = New System.Drawing.Size(749, 450)
        Me.TabJupiter.TabIndex = 57
        Me.TabJupiter.TabStop = False
        '
        'TabJupiter1
        '
        Me.TabJupiter1.BackColor = System.Drawing.SystemColors.Control
        Me.TabJupiter1.Controls.Add(Me.Label19)
        Me.TabJupiter1.Controls.Add(Me.Label14)
        Me.TabJupiter1.Controls.Add(Me.txtRingInclination)
        Me.TabJupiter1.Controls.Add(Me.Label5)
        Me.TabJupiter1.Controls.Add(Me.GroupBox1)
        Me.TabJupiter1.Controls.Add(Me.picGraph_0)
        Me.TabJupiter1.Controls.Add(Me.picGraph_1)
        Me.TabJupiter1.Controls.Add(Me.FrameKey)
        Me.TabJupiter1.Location = New System.Drawing.Point(4, 25)
        Me.TabJupiter1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabJupiter1.Name = "TabJupiter1"
        Me.TabJupiter1.Size = New System.Drawing.Size(741, 421)
        Me.TabJupiter1.TabIndex = 0
        Me.TabJupiter1.Text = "Monthly Positions"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(672, 389)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(59, 16)
        Me.Label19.TabIndex = 65
        Me.Label19.Text = "degrees"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(533, 390)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(101, 16)
        Me.Label14.TabIndex = 64
        Me.Label14.Text = "Ring Inclination:"
        '
        'txtRingInclination
        '
        Me.txtRingInclination.Location = New System.Drawing.Point(635, 387)
        Me.txtRingInclination.Name = "txtRingInclination"
        Me.txtRingInclination.ReadOnly = True
        Me.txtRingInclination.Size = New System.Drawing.Size(34, 22)
        Me.txtRingInclination.TabIndex = 63
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(533, 324)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(202, 48)
        Me.Label5.TabIndex = 62
        Me.Label5.Text = "Note: Orbit width is auto scaled" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to largest o" & _
    "rbit for those satellites" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "selected"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkShowIapetus)
        Me.GroupBox1.Controls.Add(Me.chkShowHyperion)
        Me.GroupBox1.Controls.Add(Me.chkShowTitan)
        Me.GroupBox1.Controls.Add(Me.chkShowRhea)
        Me.GroupBox1.Controls.Add(Me.chkShowDione)
        Me.GroupBox1.Controls.Add(Me.chkShowTethys)
        Me.GroupBox1.Controls.Add(Me.chkShowEnceladus)
        Me.GroupBox1.Controls.Add(Me.chkShowMimas)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(536, 7)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(199, 116)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Show"
        '
        'chkShowIapetus
        '
        Me.chkShowIapetus.AutoSize = True
        Me.chkShowIapetus.Location = New System.Drawing.Point(114, 93)
        Me.chkShowIapetus.Name = "chkShowIapetus"
        Me.chkShowIapetus.Size = New System.Drawing.Size(71, 20)
        Me.chkShowIapetus.TabIndex = 7
        Me.chkShowIapetus.Text = "Iapetus"
        Me.chkShowIapetus.UseVisualStyleBackColor = True
        Me.chkShowIapetus.Visible = False
        '
        'chkShowHyperion
        '
        Me.chkShowHyperion.AutoSize = True
        Me.chkShowHyperion.Location = New System.Drawing.Point(114, 71)
        Me.chkShowHyperion.Name = "chkShowHyperion"
        Me.chkShowHyperion.Size = New System.Drawing.Size(82, 20)
        Me.chkShowHyperion.TabIndex = 6
        Me.chkShowHyperion.Text = "Hyperion"
        Me.chkShowHyperion.UseVisualStyleBackColor = True
        Me.chkShowHyperion.Visible = False
        '
        'chkShowTitan
        '
        Me.chkShowTitan.AutoSize = True
        Me.chkShowTitan.Checked = True
        Me.chkShowTitan.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowTitan.Location = New System.Drawing.Point(114, 49)
        Me.chkShowTitan.Name = "chkShowTitan"
        Me.chkShowTitan.Size = New System.Drawing.Size(57, 20)
        Me.chkShowTitan.TabIndex = 5
        Me.chkShowTitan.Text = "Titan"
        Me.chkShowTitan.UseVisualStyleBackColor = True
        '
        'chkShowRhea
        '
        Me.chkShowRhea.AutoSize = True
        Me.chkShowRhea.Checked = True
        Me.chkShowRhea.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowRhea.Location = New System.Drawing.Point(114, 22)
        Me.chkShowRhea.Name = "chkShowRhea"
        Me.chkShowRhea.Size = New System.Drawing.Size(60, 20)
        Me.chkShowRhea.TabIndex = 4
        Me.chkShowRhea.Text = "Rhea"
        Me.chkShowRhea.UseVisualStyleBackColor = True
        '
        'chkShowDione
        '
        Me.chkShowDione.AutoSize = True
        Me.chkShowDione.Checked = True
        Me.chkShowDione.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowDione.Location = New System.Drawing.Point(12, 93)
        Me.chkShowDione.Name = "chkShowDione"
        Me.chkShowDione.Size = New System.Drawing.Size(63, 20)
        Me.chkShowDione.TabIndex = 3
        Me.chkShowDione.Text = "Dione"
        Me.chkShowDione.UseVisualStyleBackColor = True
        '
        'chkShowTethys
        '
        Me.chkShowTethys.AutoSize = True
        Me.chkShowTethys.Checked = True
        Me.chkShowTethys.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowTethys.Location = New System.Drawing.Point(12, 69)
        Me.chkShowTethys.Name = "chkShowTethys"
        Me.chkShowTethys.Size = New System.Drawing.Size(68, 20)
        Me.chkShowTethys.TabIndex = 2
        Me.chkShowTethys.Text = "Tethys"
        Me.chkShowTethys.UseVisualStyleBackColor = True
        '
        'chkShowEnceladus
        '
        Me.chkShowEnceladus.AutoSize = True
        Me.chkShowEnceladus.Checked = True
        Me.chkShowEnceladus.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowEnceladus.Location = New System.Drawing.Point(12, 49)
        Me.chkShowEnceladus.Name = "chkShowEnceladus"
        Me.chkShowEnceladus.Size = New System.Drawing.Size(91, 20)
        Me.chkShowEnceladus.TabIndex = 1
        Me.chkShowEnceladus.Text = "Enceladus"
        Me.chkShowEnceladus.UseVisualStyleBackColor = True
        '
        'chkShowMimas
        '
        Me.chkShowMimas.AutoSize = True
        Me.chkShowMimas.Location = New System.Drawing.Point(12, 22)
        Me.chkShowMimas.Name = "chkShowMimas"
        Me.chkShowMimas.Size = New System.Drawing.Size(67, 20)
        Me.chkShowMimas.TabIndex = 0
        Me.chkShowMimas.Text = "Mimas"
        Me.chkShowMimas.UseVisualStyleBackColor = True
        '
        'picGraph_0
        '
        Me.picGraph_0.BackColor = System.Drawing.SystemColors.Control
        Me.picGraph_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picGraph_0.Location = New System.Drawing.Point(14, 7)
        Me.picGraph_0.Margin = New System.Windows.Forms.Padding(4)
        Me.picGraph_0.Name = "picGraph_0"
        Me.picGraph_0.Size = New System.Drawing.Size(250, 404)
        Me.picGraph_0.TabIndex = 11
        Me.picGraph_0.TabStop = False
        '
        'picGraph_1
        '
        Me.picGraph_1.BackColor = System.Drawing.SystemColors.Control
        Me.picGraph_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picGraph_1.Location = New System.Drawing.Point(269, 7)
        Me.picGraph_1.Margin = New System.Windows.Forms.Padding(4)
        Me.picGraph_1.Name = "picGraph_1"
        Me.picGraph_1.Size = New System.Drawing.Size(250, 404)
        Me.picGraph_1.TabIndex = 15
        Me.picGraph_1.TabStop = False
        '
        'FrameKey
        '
        Me.FrameKey.BackColor = System.Drawing.SystemColors.Control
        Me.FrameKey.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.FrameKey.Controls.Add(Me.picturebox1)
        Me.FrameKey.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameKey.Location = New System.Drawing.Point(536, 140)
        Me.FrameKey.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameKey.Name = "FrameKey"
        Me.FrameKey.Padding = New System.Windows.Forms.Padding(4)
        Me.FrameKey.Size = New System.Drawing.Size(199, 177)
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
        Me.picturebox1.Location = New System.Drawing.Point(8, 23)
        Me.picturebox1.Margin = New System.Windows.Forms.Padding(4)
        Me.picturebox1.Name = "picturebox1"
        Me.picturebox1.Size = New System.Drawing.Size(181, 146)
        Me.picturebox1.TabIndex = 17
        Me.picturebox1.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Enabled = False
        Me.Label6.Location = New System.Drawing.Point(115, 566)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 16)
        Me.Label6.TabIndex = 62
        Me.Label6.Text = "Titan:"
        Me.Label6.Visible = False
        '
        'txtTitanU0
        '
        Me.txtTitanU0.Enabled = False
        Me.txtTitanU0.Location = New System.Drawing.Point(151, 563)
        Me.txtTitanU0.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.txtTitanU0.Name = "txtTitanU0"
        Me.txtTitanU0.Size = New System.Drawing.Size(47, 22)
        Me.txtTitanU0.TabIndex = 63
        Me.txtTitanU0.Value = New Decimal(New Integer() {137, 0, 0, 0})
        Me.txtTitanU0.Visible = False
        '
        'MimasU0
        '
        Me.MimasU0.Enabled = False
        Me.MimasU0.Location = New System.Drawing.Point(63, 521)
        Me.MimasU0.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.MimasU0.Name = "MimasU0"
        Me.MimasU0.Size = New System.Drawing.Size(47, 22)
        Me.MimasU0.TabIndex = 64
        Me.MimasU0.Value = New Decimal(New Integer() {137, 0, 0, 0})
        Me.MimasU0.Visible = False
        '
        'EncU0
        '
        Me.EncU0.Enabled = False
        Me.EncU0.Location = New System.Drawing.Point(150, 523)
        Me.EncU0.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.EncU0.Name = "EncU0"
        Me.EncU0.Size = New System.Drawing.Size(47, 22)
        Me.EncU0.TabIndex = 65
        Me.EncU0.Value = New Decimal(New Integer() {137, 0, 0, 0})
        Me.EncU0.Visible = False
        '
        'TethysU0
        '
        Me.TethysU0.Enabled = False
        Me.TethysU0.Location = New System.Drawing.Point(258, 523)
        Me.TethysU0.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.TethysU0.Name = "TethysU0"
        Me.TethysU0.Size = New System.Drawing.Size(47, 22)
        Me.TethysU0.TabIndex = 66
        Me.TethysU0.Value = New Decimal(New Integer() {137, 0, 0, 0})
        Me.TethysU0.Visible = False
        '
        'DioneU0
        '
        Me.DioneU0.Enabled = False
        Me.DioneU0.Location = New System.Drawing.Point(358, 523)
        Me.DioneU0.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.DioneU0.Name = "DioneU0"
        Me.DioneU0.Size = New System.Drawing.Size(47, 22)
        Me.DioneU0.TabIndex = 67
        Me.DioneU0.Value = New Decimal(New Integer() {137, 0, 0, 0})
        Me.DioneU0.Visible = False
        '
        'RheaU0
        '
        Me.RheaU0.Enabled = False
        Me.RheaU0.Location = New System.Drawing.Point(63, 563)
        Me.RheaU0.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.RheaU0.Name = "RheaU0"
        Me.RheaU0.Size = New System.Drawing.Size(47, 22)
        Me.RheaU0.TabIndex = 68
        Me.RheaU0.Value = New Decimal(New Integer() {137, 0, 0, 0})
        Me.RheaU0.Visible = False
        '
        'HyperionU0
        '
        Me.HyperionU0.Enabled = False
        Me.HyperionU0.Location = New System.Drawing.Point(258, 565)
        Me.HyperionU0.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.HyperionU0.Name = "HyperionU0"
        Me.HyperionU0.Size = New System.Drawing.Size(47, 22)
        Me.HyperionU0.TabIndex = 69
        Me.HyperionU0.Value = New Decimal(New Integer() {137, 0, 0, 0})
        Me.HyperionU0.Visible = False
        '
        'IapetusU0
        '
        Me.IapetusU0.Enabled = False
        Me.IapetusU0.Location = New System.Drawing.Point(358, 566)
        Me.IapetusU0.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.IapetusU0.Name = "IapetusU0"
        Me.IapetusU0.Size = New System.Drawing.Size(47, 22)
        Me.IapetusU0.TabIndex = 70
        Me.IapetusU0.Value = New Decimal(New Integer() {137, 0, 0, 0})
        Me.IapetusU0.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Enabled = False
        Me.Label7.Location = New System.Drawing.Point(12, 523)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(51, 16)
        Me.Label7.TabIndex = 71
        Me.Label7.Text = "Mimas:"
        Me.Label7.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Enabled = False
        Me.Label8.Location = New System.Drawing.Point(114, 525)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(34, 16)
        Me.Label8.TabIndex = 72
        Me.Label8.Text = "Enc:"
        Me.Label8.Visible = False
        '
        'label22
        '
        Me.label22.AutoSize = True
        Me.label22.Enabled = False
        Me.label22.Location = New System.Drawing.Point(200, 523)
        Me.label22.Name = "label22"
        Me.label22.Size = New System.Drawing.Size(52, 16)
        Me.label22.TabIndex = 73
        Me.label22.Text = "Tethys:"
        Me.label22.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Enabled = False
        Me.Label9.Location = New System.Drawing.Point(311, 525)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(47, 16)
        Me.Label9.TabIndex = 74
        Me.Label9.Text = "Dione:"
        Me.Label9.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Enabled = False
        Me.Label11.Location = New System.Drawing.Point(12, 565)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(44, 16)
        Me.Label11.TabIndex = 75
        Me.Label11.Text = "Rhea:"
        Me.Label11.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Enabled = False
        Me.Label12.Location = New System.Drawing.Point(200, 566)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(36, 16)
        Me.Label12.TabIndex = 76
        Me.Label12.Text = "Hyp:"
        Me.Label12.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Enabled = False
        Me.Label13.Location = New System.Drawing.Point(314, 567)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(30, 16)
        Me.Label13.TabIndex = 77
        Me.Label13.Text = "Iap:"
        Me.Label13.Visible = False
        '
        'frmSaturnMoons
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(764, 553)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.MonthCalendar)
        Me.Controls.Add(Me.label22)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.IapetusU0)
        Me.Controls.Add(Me.HyperionU0)
        Me.Controls.Add(Me.RheaU0)
        Me.Controls.Add(Me.DioneU0)
        Me.Controls.Add(Me.TethysU0)
        Me.Controls.Add(Me.EncU0)
        Me.Controls.Add(Me.MimasU0)
        Me.Controls.Add(Me.txtTitanU0)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.CmdReset)
        Me.Controls.Add(Me.b_close)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.TabJupiter)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "frmSaturnMoons"
        Me.Text = "Saturn's Satellites"
        CType(Me.UpDownStartTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAnim, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabJupiter2.ResumeLayout(False)
        Me.TabJupiter2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.sldAnimateSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDownHours, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicAxis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PicAxis.ResumeLayout(False)
        CType(Me.UpDownDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.TabJupiter.ResumeLayout(False)
        Me.TabJupiter1.ResumeLayout(False)
        Me.TabJupiter1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.picGraph_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGraph_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameKey.ResumeLayout(False)
        CType(Me.picturebox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTitanU0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MimasU0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EncU0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TethysU0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DioneU0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RheaU0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HyperionU0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IapetusU0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
