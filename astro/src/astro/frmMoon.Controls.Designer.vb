Namespace astro
Partial Class frmMoon
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMoon))
        Me.CmdReset = New System.Windows.Forms.Button()
        Me.b_close = New System.Windows.Forms.Button()
        Me.TabMoon = New System.Windows.Forms.TabControl()
        Me.TabMoon1 = New System.Windows.Forms.TabPage()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.fGrdFullMoon = New System.Windows.Forms.DataGridView()
        Me.fgrdNewMoon = New System.Windows.Forms.DataGridView()
        Me.FrameMoon = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtAge = New System.Windows.Forms.TextBox()
        Me.txtSetAz = New System.Windows.Forms.TextBox()
        Me.txtRiseAz = New System.Windows.Forms.TextBox()
        Me.txtSetTime = New System.Windows.Forms.TextBox()
        Me.txtRiseTime = New System.Windows.Forms.TextBox()
        Me.txtRiseMsg = New System.Windows.Forms.TextBox()
        Me.txtPhase = New System.Windows.Forms.TextBox()
        Me.txtSetMsg = New System.Windows.Forms.TextBox()
        Me.TxtDistance = New System.Windows.Forms.TextBox()
        Me.LabelRiseSetTime = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtLabel_30 = New System.Windows.Forms.TextBox()
        Me.txtLabel_29 = New System.Windows.Forms.TextBox()
        Me.txtLabel_28 = New System.Windows.Forms.TextBox()
        Me.txtLabel_27 = New System.Windows.Forms.TextBox()
        Me.txtLabel_26 = New System.Windows.Forms.TextBox()
        Me.txtLabel_25 = New System.Windows.Forms.TextBox()
        Me.txtLabel_24 = New System.Windows.Forms.TextBox()
        Me.txtLabel_23 = New System.Windows.Forms.TextBox()
        Me.txtLabel_22 = New System.Windows.Forms.TextBox()
        Me.txtLabel_21 = New System.Windows.Forms.TextBox()
        Me.txtLabel_20 = New System.Windows.Forms.TextBox()
        Me.txtLabel_19 = New System.Windows.Forms.TextBox()
        Me.txtLabel_18 = New System.Windows.Forms.TextBox()
        Me.txtLabel_17 = New System.Windows.Forms.TextBox()
        Me.txtLabel_16 = New System.Windows.Forms.TextBox()
        Me.txtLabel_15 = New System.Windows.Forms.TextBox()
        Me.txtLabel_14 = New System.Windows.Forms.TextBox()
        Me.txtLabel_13 = New System.Windows.Forms.TextBox()
        Me.txtLabel_12 = New System.Windows.Forms.TextBox()
        Me.txtLabel_11 = New System.Windows.Forms.TextBox()
        Me.txtLabel_10 = New System.Windows.Forms.TextBox()
        Me.txtLabel_9 = New System.Windows.Forms.TextBox()
        Me.txtLabel_8 = New System.Windows.Forms.TextBox()
        Me.txtLabel_7 = New System.Windows.Forms.TextBox()
        Me.txtLabel_6 = New System.Windows.Forms.TextBox()
        Me.txtLabel_5 = New System.Windows.Forms.TextBox()
        Me.txtLabel_4 = New System.Windows.Forms.TextBox()
        Me.txtLabel_3 = New System.Windows.Forms.TextBox()
        Me.txtLabel_2 = New System.Windows.Forms.TextBox()
        Me.txtLabel_1 = New System.Windows.Forms.TextBox()
        Me.txtLabel_0 = New System.Windows.Forms.TextBox()
        Me.ImgPhase_0 = New System.Windows.Forms.PictureBox()
        Me.ImgPhase_30 = New System.Windows.Forms.PictureBox()
        Me.ImgPhase_29 = New System.Windows.Forms.PictureBox()
        Me.ImgPhase_28 = New System.Windows.Forms.PictureBox()
        Me.ImgPhase_27 = New System.Windows.Forms.PictureBox()
        Me.ImgPhase_26 = New System.Windows.Forms.PictureBox()
        Me.ImgPhase_25 = New System.Windows.Forms.PictureBox()
        Me.ImgPhase_24 = New System.Windows.Forms.PictureBox()
        Me.ImgPhase_23 = New System.Windows.Forms.PictureBox()
        Me.ImgPhase_22 = New System.Windows.Forms.PictureBox()
        Me.ImgPhase_21 = New System.Windows.Forms.PictureBox()
        Me.ImgPhase_20 = New System.Windows.Forms.PictureBox()
        Me.ImgPhase_19 = New System.Windows.Forms.PictureBox()
        Me.ImgPhase_18 = New System.Windows.Forms.PictureBox()
        Me.ImgPhase_17 = New System.Windows.Forms.PictureBox()
        Me.ImgPhase_16 = New System.Windows.Forms.PictureBox()
        Me.ImgPhase_15 = New System.Windows.Forms.PictureBox()
        Me.ImgPhase_14 = New System.Windows.Forms.PictureBox()
        Me.ImgPhase_13 = New System.Windows.Forms.PictureBox()
        Me.ImgPhase_12 = New System.Windows.Forms.PictureBox()
        Me.ImgPhase_11 = New System.Windows.Forms.PictureBox()
        Me.ImgPhase_10 = New System.Windows.Forms.PictureBox()
        Me.ImgPhase_9 = New System.Windows.Forms.PictureBox()
        Me.ImgPhase_8 = New System.Windows.Forms.PictureBox()
        Me.ImgPhase_7 = New System.Windows.Forms.PictureBox()
        Me.ImgPhase_6 = New System.Windows.Forms.PictureBox()
        Me.ImgPhase_5 = New System.Windows.Forms.PictureBox()
        Me.ImgPhase_4 = New System.Windows.Forms.PictureBox()
        Me.ImgPhase_3 = New System.Windows.Forms.PictureBox()
        Me.ImgPhase_2 = New System.Windows.Forms.PictureBox()
        Me.ImgPhase_1 = New System.Windows.Forms.PictureBox()
        Me.TabMoon2 = New System.Windows.Forms.TabPage()
        Me.altAzGraph = New System.Windows.Forms.PictureBox()
        Me.FrameSun = New System.Windows.Forms.GroupBox()
        Me.f_sun_set = New System.Windows.Forms.TextBox()
        Me.f_sun_rise = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.f_date = New System.Windows.Forms.TextBox()
        Me.cmdShowMonthView = New System.Windows.Forms.Button()
        Me.cmdCals = New System.Windows.Forms.Button()
        Me.UpDownDate = New System.Windows.Forms.NumericUpDown()
        Me.UpDownMonth = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MonthCalendar = New System.Windows.Forms.MonthCalendar()
        Me.TabMoon.SuspendLayout()
        Me.TabMoon1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.fGrdFullMoon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgrdNewMoon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameMoon.SuspendLayout()
        CType(Me.ImgPhase_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgPhase_30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgPhase_29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgPhase_28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgPhase_27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgPhase_26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgPhase_25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgPhase_24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgPhase_23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgPhase_22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgPhase_21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgPhase_20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgPhase_19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgPhase_18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgPhase_17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgPhase_16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgPhase_15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgPhase_14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgPhase_13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgPhase_12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgPhase_11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgPhase_10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgPhase_9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgPhase_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgPhase_7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgPhase_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgPhase_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgPhase_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgPhase_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgPhase_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgPhase_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabMoon2.SuspendLayout()
        CType(Me.altAzGraph, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameSun.SuspendLayout()
        Me.Frame2.SuspendLayout()
        CType(Me.UpDownDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDownMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CmdReset
        '
        Me.CmdReset.BackColor = System.Drawing.SystemColors.Control
        Me.CmdReset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdReset.Location = New System.Drawing.Point(746, 15)
        Me.CmdReset.Name = "CmdReset"
        Me.CmdReset.Size = New System.Drawing.Size(67, 30)
        Me.CmdReset.TabIndex = 76
        Me.CmdReset.TabStop = False
        Me.CmdReset.Text = "&Reset"
        Me.ToolTip1.SetToolTip(Me.CmdReset, "Reset screen back to today")
        Me.CmdReset.UseVisualStyleBackColor = False
        '
        'b_close
        '
        Me.b_close.BackColor = System.Drawing.SystemColors.Control
        Me.b_close.ForeColor = System.Drawing.SystemColors.ControlText
        Me.b_close.Location = New System.Drawing.Point(749, 444)
        Me.b_close.Name = "b_close"
        Me.b_close.Size = New System.Drawing.Size(67, 30)
        Me.b_close.TabIndex = 13
        Me.b_close.TabStop = False
        Me.b_close.Text = "&Close"
        Me.ToolTip1.SetToolTip(Me.b_close, "Close this screen")
        Me.b_close.UseVisualStyleBackColor = False
        '
        'TabMoon
        '
        Me.TabMoon.Controls.Add(Me.TabMoon1)
        Me.TabMoon.Controls.Add(Me.TabMoon2)
        Me.TabMoon.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TabMoon.Location = New System.Drawing.Point(6, 59)
        Me.TabMoon.Name = "TabMoon"
        Me.TabMoon.SelectedIndex = 0
        Me.TabMoon.Size = New System.Drawing.Size(811, 379)
        Me.TabMoon.TabIndex = 12
        Me.TabMoon.TabStop = False
        '
        'TabMoon1
        '
        Me.TabMoon1.Controls.Add(Me.Frame1)
        Me.TabMoon1.Location = New System.Drawing.Point(4, 25)
        Me.TabMoon1.Name = "TabMoon1"
        Me.TabMoon1.Size = New System.Drawing.Size(803, 350)
        Me.TabMoon1.TabIndex = 0
        Me.TabMoon1.Text = "Moon Phase Information"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.fGrdFullMoon)
        Me.Frame1.Controls.Add(Me.fgrdNewMoon)
        Me.Frame1.Controls.Add(Me.FrameMoon)
        Me.Frame1.Controls.Add(Me.txtLabel_30)
        Me.Frame1.Controls.Add(Me.txtLabel_29)
        Me.Frame1.Controls.Add(Me.txtLabel_28)
        Me.Frame1.Controls.Add(Me.txtLabel_27)
        Me.Frame1.Controls.Add(Me.txtLabel_26)
        Me.Frame1.Controls.Add(Me.txtLabel_25)
        Me.Frame1.Controls.Add(Me.txtLabel_24)
        Me.Frame1.Controls.Add(Me.txtLabel_23)
        Me.Frame1.Controls.Add(Me.txtLabel_22)
        Me.Frame1.Controls.Add(Me.txtLabel_21)
        Me.Frame1.Controls.Add(Me.txtLabel_20)
        Me.Frame1.Controls.Add(Me.txtLabel_19)
        Me.Frame1.Controls.Add(Me.txtLabel_18)
        Me.Frame1.Controls.Add(Me.txtLabel_17)
        Me.Frame1.Controls.Add(Me.txtLabel_16)
        Me.Frame1.Controls.Add(Me.txtLabel_15)
        Me.Frame1.Controls.Add(Me.txtLabel_14)
        Me.Frame1.Controls.Add(Me.txtLabel_13)
        Me.Frame1.Controls.Add(Me.txtLabel_12)
        Me.Frame1.Controls.Add(Me.txtLabel_11)
        Me.Frame1.Controls.Add(Me.txtLabel_10)
        Me.Frame1.Controls.Add(Me.txtLabel_9)
        Me.Frame1.Controls.Add(Me.txtLabel_8)
        Me.Frame1.Controls.Add(Me.txtLabel_7)
        Me.Frame1.Controls.Add(Me.txtLabel_6)
        Me.Frame1.Controls.Add(Me.txtLabel_5)
        Me.Frame1.Controls.Add(Me.txtLabel_4)
        Me.Frame1.Controls.Add(Me.txtLabel_3)
        Me.Frame1.Controls.Add(Me.txtLabel_2)
        Me.Frame1.Controls.Add(Me.txtLabel_1)
        Me.Frame1.Controls.Add(Me.txtLabel_0)
        Me.Frame1.Controls.Add(Me.ImgPhase_0)
        Me.Frame1.Controls.Add(Me.ImgPhase_30)
        Me.Frame1.Controls.Add(Me.ImgPhase_29)
        Me.Frame1.Controls.Add(Me.ImgPhase_28)
        Me.Frame1.Controls.Add(Me.ImgPhase_27)
        Me.Frame1.Controls.Add(Me.ImgPhase_26)
        Me.Frame1.Controls.Add(Me.ImgPhase_25)
        Me.Frame1.Controls.Add(Me.ImgPhase_24)
        Me.Frame1.Controls.Add(Me.ImgPhase_23)
        Me.Frame1.Controls.Add(Me.ImgPhase_22)
        Me.Frame1.Controls.Add(Me.ImgPhase_21)
        Me.Frame1.Controls.Add(Me.ImgPhase_20)
        Me.Frame1.Controls.Add(Me.ImgPhase_19)
        Me.Frame1.Controls.Add(Me.ImgPhase_18)
        Me.Frame1.Controls.Add(Me.ImgPhase_17)
        Me.Frame1.Controls.Add(Me.ImgPhase_16)
        Me.Frame1.Controls.Add(Me.ImgPhase_15)
        Me.Frame1.Controls.Add(Me.ImgPhase_14)
        Me.Frame1.Controls.Add(Me.ImgPhase_13)
        Me.Frame1.Controls.Add(Me.ImgPhase_12)
        Me.Frame1.Controls.Add(Me.ImgPhase_11)
        Me.Frame1.Controls.Add(Me.ImgPhase_10)
        Me.Frame1.Controls.Add(Me.ImgPhase_9)
        Me.Frame1.Controls.Add(Me.ImgPhase_8)
        Me.Frame1.Controls.Add(Me.ImgPhase_7)
        Me.Frame1.Controls.Add(Me.ImgPhase_6)
        Me.Frame1.Controls.Add(Me.ImgPhase_5)
        Me.Frame1.Controls.Add(Me.ImgPhase_4)
        Me.Frame1.Controls.Add(Me.ImgPhase_3)
        Me.Frame1.Controls.Add(Me.ImgPhase_2)
        Me.Frame1.Controls.Add(Me.ImgPhase_1)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(6, 1)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(800, 349)
        Me.Frame1.TabIndex = 16
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Approximation of Moon Phase for this month"
        '
        'fGrdFullMoon
        '
        Me.fGrdFullMoon.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.fGrdFullMoon.Location = New System.Drawing.Point(693, 17)
        Me.fGrdFullMoon.Name = "fGrdFullMoon"
        Me.fGrdFullMoon.Size = New System.Drawing.Size(100, 325)
        Me.fGrdFullMoon.TabIndex = 102
        Me.fGrdFullMoon.TabStop = False
        '
        'fgrdNewMoon
        '
        Me.fgrdNewMoon.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.fgrdNewMoon.Location = New System.Drawing.Point(589, 17)
        Me.fgrdNewMoon.Name = "fgrdNewMoon"
        Me.fgrdNewMoon.Size = New System.Drawing.Size(100, 325)
        Me.fgrdNewMoon.TabIndex = 101
        Me.fgrdNewMoon.TabStop = False
        '
        'FrameMoon
        '
        Me.FrameMoon.BackColor = System.Drawing.SystemColors.Control
        Me.FrameMoon.Controls.Add(Me.Label12)
        Me.FrameMoon.Controls.Add(Me.txtAge)
        Me.FrameMoon.Controls.Add(Me.txtSetAz)
        Me.FrameMoon.Controls.Add(Me.txtRiseAz)
        Me.FrameMoon.Controls.Add(Me.txtSetTime)
        Me.FrameMoon.Controls.Add(Me.txtRiseTime)
        Me.FrameMoon.Controls.Add(Me.txtRiseMsg)
        Me.FrameMoon.Controls.Add(Me.txtPhase)
        Me.FrameMoon.Controls.Add(Me.txtSetMsg)
        Me.FrameMoon.Controls.Add(Me.TxtDistance)
        Me.FrameMoon.Controls.Add(Me.LabelRiseSetTime)
        Me.FrameMoon.Controls.Add(Me.Label4)
        Me.FrameMoon.Controls.Add(Me.Label2)
        Me.FrameMoon.Controls.Add(Me.Label1)
        Me.FrameMoon.Controls.Add(Me.Label3)
        Me.FrameMoon.Controls.Add(Me.Label6)
        Me.FrameMoon.Controls.Add(Me.Label9)
        Me.FrameMoon.Controls.Add(Me.Label10)
        Me.FrameMoon.Controls.Add(Me.Label13)
        Me.FrameMoon.Controls.Add(Me.Label14)
        Me.FrameMoon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameMoon.Location = New System.Drawing.Point(85, 262)
        Me.FrameMoon.Name = "FrameMoon"
        Me.FrameMoon.Size = New System.Drawing.Size(497, 80)
        Me.FrameMoon.TabIndex = 48
        Me.FrameMoon.TabStop = False
        Me.FrameMoon.Text = "Moon Data for"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(144, 17)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(44, 15)
        Me.Label12.TabIndex = 60
        Me.Label12.Text = "Notes"
        '
        'txtAge
        '
        Me.txtAge.BackColor = System.Drawing.SystemColors.Control
        Me.txtAge.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAge.Location = New System.Drawing.Point(299, 29)
        Me.txtAge.Name = "txtAge"
        Me.txtAge.ReadOnly = True
        Me.txtAge.Size = New System.Drawing.Size(46, 22)
        Me.txtAge.TabIndex = 69
        Me.txtAge.TabStop = False
        '
        'txtSetAz
        '
        Me.txtSetAz.BackColor = System.Drawing.SystemColors.Control
        Me.txtSetAz.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSetAz.Location = New System.Drawing.Point(86, 55)
        Me.txtSetAz.Name = "txtSetAz"
        Me.txtSetAz.ReadOnly = True
        Me.txtSetAz.Size = New System.Drawing.Size(52, 22)
        Me.txtSetAz.TabIndex = 57
        Me.txtSetAz.TabStop = False
        '
        'txtRiseAz
        '
        Me.txtRiseAz.BackColor = System.Drawing.SystemColors.Control
        Me.txtRiseAz.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRiseAz.Location = New System.Drawing.Point(86, 33)
        Me.txtRiseAz.Name = "txtRiseAz"
        Me.txtRiseAz.ReadOnly = True
        Me.txtRiseAz.Size = New System.Drawing.Size(52, 22)
        Me.txtRiseAz.TabIndex = 56
        Me.txtRiseAz.TabStop = False
        '
        'txtSetTime
        '
        Me.txtSetTime.BackColor = System.Drawing.SystemColors.Control
        Me.txtSetTime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSetTime.Location = New System.Drawing.Point(41, 55)
        Me.txtSetTime.Name = "txtSetTime"
        Me.txtSetTime.ReadOnly = True
        Me.txtSetTime.Size = New System.Drawing.Size(41, 22)
        Me.txtSetTime.TabIndex = 55
        Me.txtSetTime.TabStop = False
        '
        'txtRiseTime
        '
        Me.txtRiseTime.BackColor = System.Drawing.SystemColors.Control
        Me.txtRiseTime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRiseTime.Location = New System.Drawing.Point(41, 33)
        Me.txtRiseTime.Name = "txtRiseTime"
        Me.txtRiseTime.ReadOnly = True
        Me.txtRiseTime.Size = New System.Drawing.Size(41, 22)
        Me.txtRiseTime.TabIndex = 54
        Me.txtRiseTime.TabStop = False
        '
        'txtRiseMsg
        '
        Me.txtRiseMsg.BackColor = System.Drawing.SystemColors.Control
        Me.txtRiseMsg.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRiseMsg.Location = New System.Drawing.Point(144, 34)
        Me.txtRiseMsg.Multiline = True
        Me.txtRiseMsg.Name = "txtRiseMsg"
        Me.txtRiseMsg.ReadOnly = True
        Me.txtRiseMsg.Size = New System.Drawing.Size(101, 21)
        Me.txtRiseMsg.TabIndex = 53
        Me.txtRiseMsg.TabStop = False
        '
        'txtPhase
        '
        Me.txtPhase.BackColor = System.Drawing.SystemColors.Control
        Me.txtPhase.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPhase.Location = New System.Drawing.Point(299, 54)
        Me.txtPhase.Name = "txtPhase"
        Me.txtPhase.ReadOnly = True
        Me.txtPhase.Size = New System.Drawing.Size(48, 22)
        Me.txtPhase.TabIndex = 51
        Me.txtPhase.TabStop = False
        '
        'txtSetMsg
        '
        Me.txtSetMsg.BackColor = System.Drawing.SystemColors.Control
        Me.txtSetMsg.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSetMsg.Location = New System.Drawing.Point(144, 56)
        Me.txtSetMsg.Multiline = True
        Me.txtSetMsg.Name = "txtSetMsg"
        Me.txtSetMsg.ReadOnly = True
        Me.txtSetMsg.Size = New System.Drawing.Size(101, 20)
        Me.txtSetMsg.TabIndex = 50
        Me.txtSetMsg.TabStop = False
        '
        'TxtDistance
        '
        Me.TxtDistance.BackColor = System.Drawing.SystemColors.Control
        Me.TxtDistance.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDistance.Location = New System.Drawing.Point(405, 52)
        Me.TxtDistance.Name = "TxtDistance"
        Me.TxtDistance.ReadOnly = True
        Me.TxtDistance.Size = New System.Drawing.Size(59, 22)
        Me.TxtDistance.TabIndex = 49
        Me.TxtDistance.TabStop = False
        '
        'LabelRiseSetTime
        '
        Me.LabelRiseSetTime.BackColor = System.Drawing.SystemColors.Control
        Me.LabelRiseSetTime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelRiseSetTime.Location = New System.Drawing.Point(40, 17)
        Me.LabelRiseSetTime.Name = "LabelRiseSetTime"
        Me.LabelRiseSetTime.Size = New System.Drawing.Size(49, 18)
        Me.LabelRiseSetTime.TabIndex = 68
        Me.LabelRiseSetTime.Text = "UT"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(87, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 18)
        Me.Label4.TabIndex = 67
        Me.Label4.Text = "Azimuth"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(7, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 18)
        Me.Label2.TabIndex = 66
        Me.Label2.Text = "Set:"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(6, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 18)
        Me.Label1.TabIndex = 65
        Me.Label1.Text = "Rise:"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(252, 34)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 18)
        Me.Label3.TabIndex = 64
        Me.Label3.Text = "Age:"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(345, 34)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 18)
        Me.Label6.TabIndex = 63
        Me.Label6.Text = "days"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(249, 56)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(50, 18)
        Me.Label9.TabIndex = 62
        Me.Label9.Text = "Phase:"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(346, 57)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(15, 14)
        Me.Label10.TabIndex = 61
        Me.Label10.Text = "%"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(372, 55)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(36, 17)
        Me.Label13.TabIndex = 59
        Me.Label13.Text = "Dist:"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(468, 55)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(29, 18)
        Me.Label14.TabIndex = 58
        Me.Label14.Text = "km"
        '
        'txtLabel_30
        '
        Me.txtLabel_30.BackColor = System.Drawing.SystemColors.Window
        Me.txtLabel_30.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLabel_30.Location = New System.Drawing.Point(5, 263)
        Me.txtLabel_30.Name = "txtLabel_30"
        Me.txtLabel_30.ReadOnly = True
        Me.txtLabel_30.Size = New System.Drawing.Size(57, 22)
        Me.txtLabel_30.TabIndex = 47
        '
        'txtLabel_29
        '
        Me.txtLabel_29.BackColor = System.Drawing.SystemColors.Window
        Me.txtLabel_29.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLabel_29.Location = New System.Drawing.Point(525, 180)
        Me.txtLabel_29.Name = "txtLabel_29"
        Me.txtLabel_29.ReadOnly = True
        Me.txtLabel_29.Size = New System.Drawing.Size(57, 22)
        Me.txtLabel_29.TabIndex = 46
        '
        'txtLabel_28
        '
        Me.txtLabel_28.BackColor = System.Drawing.SystemColors.Window
        Me.txtLabel_28.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLabel_28.Location = New System.Drawing.Point(467, 180)
        Me.txtLabel_28.Name = "txtLabel_28"
        Me.txtLabel_28.ReadOnly = True
        Me.txtLabel_28.Size = New System.Drawing.Size(57, 22)
        Me.txtLabel_28.TabIndex = 45
        '
        'txtLabel_27
        '
        Me.txtLabel_27.BackColor = System.Drawing.SystemColors.Window
        Me.txtLabel_27.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLabel_27.Location = New System.Drawing.Point(410, 180)
        Me.txtLabel_27.Name = "txtLabel_27"
        Me.txtLabel_27.ReadOnly = True
        Me.txtLabel_27.Size = New System.Drawing.Size(57, 22)
        Me.txtLabel_27.TabIndex = 44
        '
        'txtLabel_26
        '
        Me.txtLabel_26.BackColor = System.Drawing.SystemColors.Window
        Me.txtLabel_26.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLabel_26.Location = New System.Drawing.Point(352, 180)
        Me.txtLabel_26.Name = "txtLabel_26"
        Me.txtLabel_26.ReadOnly = True
        Me.txtLabel_26.Size = New System.Drawing.Size(57, 22)
        Me.txtLabel_26.TabIndex = 43
        '
        'txtLabel_25
        '
        Me.txtLabel_25.BackColor = System.Drawing.SystemColors.Window
        Me.txtLabel_25.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLabel_25.Location = New System.Drawing.Point(294, 180)
        Me.txtLabel_25.Name = "txtLabel_25"
        Me.txtLabel_25.ReadOnly = True
        Me.txtLabel_25.Size = New System.Drawing.Size(57, 22)
        Me.txtLabel_25.TabIndex = 42
        '
        'txtLabel_24
        '
        Me.txtLabel_24.BackColor = System.Drawing.SystemColors.Window
        Me.txtLabel_24.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLabel_24.Location = New System.Drawing.Point(237, 180)
        Me.txtLabel_24.Name = "txtLabel_24"
        Me.txtLabel_24.ReadOnly = True
        Me.txtLabel_24.Size = New System.Drawing.Size(57, 22)
        Me.txtLabel_24.TabIndex = 41
        '
        'txtLabel_23
        '
        Me.txtLabel_23.BackColor = System.Drawing.SystemColors.Window
        Me.txtLabel_23.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLabel_23.Location = New System.Drawing.Point(179, 180)
        Me.txtLabel_23.Name = "txtLabel_23"
        Me.txtLabel_23.ReadOnly = True
        Me.txtLabel_23.Size = New System.Drawing.Size(57, 22)
        Me.txtLabel_23.TabIndex = 40
        '
        'txtLabel_22
        '
        Me.txtLabel_22.BackColor = System.Drawing.SystemColors.Window
        Me.txtLabel_22.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLabel_22.Location = New System.Drawing.Point(121, 180)
        Me.txtLabel_22.Name = "txtLabel_22"
        Me.txtLabel_22.ReadOnly = True
        Me.txtLabel_22.Size = New System.Drawing.Size(57, 22)
        Me.txtLabel_22.TabIndex = 39
        '
        'txtLabel_21
        '
        Me.txtLabel_21.BackColor = System.Drawing.SystemColors.Window
        Me.txtLabel_21.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLabel_21.Location = New System.Drawing.Point(64, 180)
        Me.txtLabel_21.Name = "txtLabel_21"
        Me.txtLabel_21.ReadOnly = True
        Me.txtLabel_21.Size = New System.Drawing.Size(57, 22)
        Me.txtLabel_21.TabIndex = 38
        '
        'txtLabel_20
        '
        Me.txtLabel_20.BackColor = System.Drawing.SystemColors.Window
        Me.txtLabel_20.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLabel_20.Location = New System.Drawing.Point(5, 180)
        Me.txtLabel_20.Name = "txtLabel_20"
        Me.txtLabel_20.ReadOnly = True
        Me.txtLabel_20.Size = New System.Drawing.Size(57, 22)
        Me.txtLabel_20.TabIndex = 37
        '
        'txtLabel_19
        '
        Me.txtLabel_19.BackColor = System.Drawing.SystemColors.Window
        Me.txtLabel_19.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLabel_19.Location = New System.Drawing.Point(525, 99)
        Me.txtLabel_19.Name = "txtLabel_19"
        Me.txtLabel_19.ReadOnly = True
        Me.txtLabel_19.Size = New System.Drawing.Size(57, 22)
        Me.txtLabel_19.TabIndex = 36
        '
        'txtLabel_18
        '
        Me.txtLabel_18.BackColor = System.Drawing.SystemColors.Window
        Me.txtLabel_18.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLabel_18.Location = New System.Drawing.Point(467, 99)
        Me.txtLabel_18.Name = "txtLabel_18"
        Me.txtLabel_18.ReadOnly = True
        Me.txtLabel_18.Size = New System.Drawing.Size(57, 22)
        Me.txtLabel_18.TabIndex = 35
        '
        'txtLabel_17
        '
        Me.txtLabel_17.BackColor = System.Drawing.SystemColors.Window
        Me.txtLabel_17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLabel_17.Location = New System.Drawing.Point(410, 99)
        Me.txtLabel_17.Name = "txtLabel_17"
        Me.txtLabel_17.ReadOnly = True
        Me.txtLabel_17.Size = New System.Drawing.Size(57, 22)
        Me.txtLabel_17.TabIndex = 34
        '
        'txtLabel_16
        '
        Me.txtLabel_16.BackColor = System.Drawing.SystemColors.Window
        Me.txtLabel_16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLabel_16.Location = New System.Drawing.Point(352, 99)
        Me.txtLabel_16.Name = "txtLabel_16"
        Me.txtLabel_16.ReadOnly = True
        Me.txtLabel_16.Size = New System.Drawing.Size(57, 22)
        Me.txtLabel_16.TabIndex = 33
        '
        'txtLabel_15
        '
        Me.txtLabel_15.BackColor = System.Drawing.SystemColors.Window
        Me.txtLabel_15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLabel_15.Location = New System.Drawing.Point(294, 99)
        Me.txtLabel_15.Name = "txtLabel_15"
        Me.txtLabel_15.ReadOnly = True
        Me.txtLabel_15.Size = New System.Drawing.Size(57, 22)
        Me.txtLabel_15.TabIndex = 32
        '
        'txtLabel_14
        '
        Me.txtLabel_14.BackColor = System.Drawing.SystemColors.Window
        Me.txtLabel_14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLabel_14.Location = New System.Drawing.Point(237, 99)
        Me.txtLabel_14.Name = "txtLabel_14"
        Me.txtLabel_14.ReadOnly = True
        Me.txtLabel_14.Size = New System.Drawing.Size(57, 22)
        Me.txtLabel_14.TabIndex = 31
        '
        'txtLabel_13
        '
        Me.txtLabel_13.BackColor = System.Drawing.SystemColors.Window
        Me.txtLabel_13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLabel_13.Location = New System.Drawing.Point(179, 99)
        Me.txtLabel_13.Name = "txtLabel_13"
        Me.txtLabel_13.ReadOnly = True
        Me.txtLabel_13.Size = New System.Drawing.Size(57, 22)
        Me.txtLabel_13.TabIndex = 30
        '
        'txtLabel_12
        '
        Me.txtLabel_12.BackColor = System.Drawing.SystemColors.Window
        Me.txtLabel_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLabel_12.Location = New System.Drawing.Point(121, 99)
        Me.txtLabel_12.Name = "txtLabel_12"
        Me.txtLabel_12.ReadOnly = True
        Me.txtLabel_12.Size = New System.Drawing.Size(57, 22)
        Me.txtLabel_12.TabIndex = 29
        '
        'txtLabel_11
        '
        Me.txtLabel_11.BackColor = System.Drawing.SystemColors.Window
        Me.txtLabel_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLabel_11.Location = New System.Drawing.Point(64, 99)
        Me.txtLabel_11.Name = "txtLabel_11"
        Me.txtLabel_11.ReadOnly = True
        Me.txtLabel_11.Size = New System.Drawing.Size(57, 22)
        Me.txtLabel_11.TabIndex = 28
        '
        'txtLabel_10
        '
        Me.txtLabel_10.BackColor = System.Drawing.SystemColors.Window
        Me.txtLabel_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLabel_10.Location = New System.Drawing.Point(5, 99)
        Me.txtLabel_10.Name = "txtLabel_10"
        Me.txtLabel_10.ReadOnly = True
        Me.txtLabel_10.Size = New System.Drawing.Size(57, 22)
        Me.txtLabel_10.TabIndex = 27
        '
        'txtLabel_9
        '
        Me.txtLabel_9.BackColor = System.Drawing.SystemColors.Window
        Me.txtLabel_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLabel_9.Location = New System.Drawing.Point(525, 18)
        Me.txtLabel_9.Name = "txtLabel_9"
        Me.txtLabel_9.ReadOnly = True
        Me.txtLabel_9.Size = New System.Drawing.Size(57, 22)
        Me.txtLabel_9.TabIndex = 26
        '
        'txtLabel_8
        '
        Me.txtLabel_8.BackColor = System.Drawing.SystemColors.Window
        Me.txtLabel_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLabel_8.Location = New System.Drawing.Point(467, 18)
        Me.txtLabel_8.Name = "txtLabel_8"
        Me.txtLabel_8.ReadOnly = True
        Me.txtLabel_8.Size = New System.Drawing.Size(57, 22)
        Me.txtLabel_8.TabIndex = 25
        '
        'txtLabel_7
        '
        Me.txtLabel_7.BackColor = System.Drawing.SystemColors.Window
        Me.txtLabel_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLabel_7.Location = New System.Drawing.Point(410, 18)
        Me.txtLabel_7.Name = "txtLabel_7"
        Me.txtLabel_7.ReadOnly = True
        Me.txtLabel_7.Size = New System.Drawing.Size(57, 22)
        Me.txtLabel_7.TabIndex = 24
        '
        'txtLabel_6
        '
        Me.txtLabel_6.BackColor = System.Drawing.SystemColors.Window
        Me.txtLabel_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLabel_6.Location = New System.Drawing.Point(352, 18)
        Me.txtLabel_6.Name = "txtLabel_6"
        Me.txtLabel_6.ReadOnly = True
        Me.txtLabel_6.Size = New System.Drawing.Size(57, 22)
        Me.txtLabel_6.TabIndex = 23
        '
        'txtLabel_5
        '
        Me.txtLabel_5.BackColor = System.Drawing.SystemColors.Window
        Me.txtLabel_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLabel_5.Location = New System.Drawing.Point(294, 18)
        Me.txtLabel_5.Name = "txtLabel_5"
        Me.txtLabel_5.ReadOnly = True
        Me.txtLabel_5.Size = New System.Drawing.Size(57, 22)
        Me.txtLabel_5.TabIndex = 22
        '
        'txtLabel_4
        '
        Me.txtLabel_4.BackColor = System.Drawing.SystemColors.Window
        Me.txtLabel_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLabel_4.Location = New System.Drawing.Point(237, 18)
        Me.txtLabel_4.Name = "txtLabel_4"
        Me.txtLabel_4.ReadOnly = True
        Me.txtLabel_4.Size = New System.Drawing.Size(57, 22)
        Me.txtLabel_4.TabIndex = 21
        '
        'txtLabel_3
        '
        Me.txtLabel_3.BackColor = System.Drawing.SystemColors.Window
        Me.txtLabel_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLabel_3.Location = New System.Drawing.Point(179, 18)
        Me.txtLabel_3.Name = "txtLabel_3"
        Me.txtLabel_3.ReadOnly = True
        Me.txtLabel_3.Size = New System.Drawing.Size(57, 22)
        Me.txtLabel_3.TabIndex = 20
        '
        'txtLabel_2
        '
        Me.txtLabel_2.BackColor = System.Drawing.SystemColors.Window
        Me.txtLabel_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLabel_2.Location = New System.Drawing.Point(121, 18)
        Me.txtLabel_2.Name = "txtLabel_2"
        Me.txtLabel_2.ReadOnly = True
        Me.txtLabel_2.Size = New System.Drawing.Size(57, 22)
        Me.txtLabel_2.TabIndex = 19
        '
        'txtLabel_1
        '
        Me.txtLabel_1.BackColor = System.Drawing.SystemColors.Window
        Me.txtLabel_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLabel_1.Location = New System.Drawing.Point(64, 18)
        Me.txtLabel_1.Name = "txtLabel_1"
        Me.txtLabel_1.ReadOnly = True
        Me.txtLabel_1.Size = New System.Drawing.Size(57, 22)
        Me.txtLabel_1.TabIndex = 18
        '
        'txtLabel_0
        '
        Me.txtLabel_0.BackColor = System.Drawing.SystemColors.Window
        Me.txtLabel_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLabel_0.Location = New System.Drawing.Point(5, 18)
        Me.txtLabel_0.Name = "txtLabel_0"
        Me.txtLabel_0.ReadOnly = True
        Me.txtLabel_0.Size = New System.Drawing.Size(57, 22)
        Me.txtLabel_0.TabIndex = 17
        '
        'ImgPhase_0
        '
        Me.ImgPhase_0.BackColor = System.Drawing.SystemColors.Control
        Me.ImgPhase_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImgPhase_0.Location = New System.Drawing.Point(5, 37)
        Me.ImgPhase_0.Name = "ImgPhase_0"
        Me.ImgPhase_0.Size = New System.Drawing.Size(58, 58)
        Me.ImgPhase_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImgPhase_0.TabIndex = 70
        Me.ImgPhase_0.TabStop = False
        '
        'ImgPhase_30
        '
        Me.ImgPhase_30.BackColor = System.Drawing.SystemColors.Control
        Me.ImgPhase_30.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImgPhase_30.Location = New System.Drawing.Point(5, 282)
        Me.ImgPhase_30.Name = "ImgPhase_30"
        Me.ImgPhase_30.Size = New System.Drawing.Size(58, 57)
        Me.ImgPhase_30.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImgPhase_30.TabIndex = 71
        Me.ImgPhase_30.TabStop = False
        '
        'ImgPhase_29
        '
        Me.ImgPhase_29.BackColor = System.Drawing.SystemColors.Control
        Me.ImgPhase_29.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImgPhase_29.Location = New System.Drawing.Point(525, 199)
        Me.ImgPhase_29.Name = "ImgPhase_29"
        Me.ImgPhase_29.Size = New System.Drawing.Size(58, 58)
        Me.ImgPhase_29.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImgPhase_29.TabIndex = 72
        Me.ImgPhase_29.TabStop = False
        '
        'ImgPhase_28
        '
        Me.ImgPhase_28.BackColor = System.Drawing.SystemColors.Control
        Me.ImgPhase_28.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImgPhase_28.Location = New System.Drawing.Point(467, 199)
        Me.ImgPhase_28.Name = "ImgPhase_28"
        Me.ImgPhase_28.Size = New System.Drawing.Size(58, 58)
        Me.ImgPhase_28.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImgPhase_28.TabIndex = 73
        Me.ImgPhase_28.TabStop = False
        '
        'ImgPhase_27
        '
        Me.ImgPhase_27.BackColor = System.Drawing.SystemColors.Control
        Me.ImgPhase_27.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImgPhase_27.Location = New System.Drawing.Point(410, 199)
        Me.ImgPhase_27.Name = "ImgPhase_27"
        Me.ImgPhase_27.Size = New System.Drawing.Size(58, 58)
        Me.ImgPhase_27.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImgPhase_27.TabIndex = 74
        Me.ImgPhase_27.TabStop = False
        '
        'ImgPhase_26
        '
        Me.ImgPhase_26.BackColor = System.Drawing.SystemColors.Control
        Me.ImgPhase_26.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImgPhase_26.Location = New System.Drawing.Point(352, 199)
        Me.ImgPhase_26.Name = "ImgPhase_26"
        Me.ImgPhase_26.Size = New System.Drawing.Size(58, 58)
        Me.ImgPhase_26.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImgPhase_26.TabIndex = 75
        Me.ImgPhase_26.TabStop = False
        '
        'ImgPhase_25
        '
        Me.ImgPhase_25.BackColor = System.Drawing.SystemColors.Control
        Me.ImgPhase_25.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImgPhase_25.Location = New System.Drawing.Point(294, 199)
        Me.ImgPhase_25.Name = "ImgPhase_25"
        Me.ImgPhase_25.Size = New System.Drawing.Size(58, 58)
        Me.ImgPhase_25.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImgPhase_25.TabIndex = 76
        Me.ImgPhase_25.TabStop = False
        '
        'ImgPhase_24
        '
        Me.ImgPhase_24.BackColor = System.Drawing.SystemColors.Control
        Me.ImgPhase_24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImgPhase_24.Location = New System.Drawing.Point(237, 199)
        Me.ImgPhase_24.Name = "ImgPhase_24"
        Me.ImgPhase_24.Size = New System.Drawing.Size(58, 58)
        Me.ImgPhase_24.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImgPhase_24.TabIndex = 77
        Me.ImgPhase_24.TabStop = False
        '
        'ImgPhase_23
        '
        Me.ImgPhase_23.BackColor = System.Drawing.SystemColors.Control
        Me.ImgPhase_23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImgPhase_23.Location = New System.Drawing.Point(179, 199)
        Me.ImgPhase_23.Name = "ImgPhase_23"
        Me.ImgPhase_23.Size = New System.Drawing.Size(58, 58)
        Me.ImgPhase_23.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImgPhase_23.TabIndex = 78
        Me.ImgPhase_23.TabStop = False
        '
        'ImgPhase_22
        '
        Me.ImgPhase_22.BackColor = System.Drawing.SystemColors.Control
        Me.ImgPhase_22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImgPhase_22.Location = New System.Drawing.Point(121, 199)
        Me.ImgPhase_22.Name = "ImgPhase_22"
        Me.ImgPhase_22.Size = New System.Drawing.Size(58, 58)
        Me.ImgPhase_22.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImgPhase_22.TabIndex = 79
        Me.ImgPhase_22.TabStop = False
        '
        'ImgPhase_21
        '
        Me.ImgPhase_21.BackColor = System.Drawing.SystemColors.Control
        Me.ImgPhase_21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImgPhase_21.Location = New System.Drawing.Point(64, 199)
        Me.ImgPhase_21.Name = "ImgPhase_21"
        Me.ImgPhase_21.Size = New System.Drawing.Size(58, 58)
        Me.ImgPhase_21.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImgPhase_21.TabIndex = 80
        Me.ImgPhase_21.TabStop = False
        '
        'ImgPhase_20
        '
        Me.ImgPhase_20.BackColor = System.Drawing.SystemColors.Control
        Me.ImgPhase_20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImgPhase_20.Location = New System.Drawing.Point(5, 199)
        Me.ImgPhase_20.Name = "ImgPhase_20"
        Me.ImgPhase_20.Size = New System.Drawing.Size(58, 58)
        Me.ImgPhase_20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImgPhase_20.TabIndex = 81
        Me.ImgPhase_20.TabStop = False
        '
        'ImgPhase_19
        '
        Me.ImgPhase_19.BackColor = System.Drawing.SystemColors.Control
        Me.ImgPhase_19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImgPhase_19.Location = New System.Drawing.Point(525, 118)
        Me.ImgPhase_19.Name = "ImgPhase_19"
        Me.ImgPhase_19.Size = New System.Drawing.Size(58, 58)
        Me.ImgPhase_19.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImgPhase_19.TabIndex = 82
        Me.ImgPhase_19.TabStop = False
        '
        'ImgPhase_18
        '
        Me.ImgPhase_18.BackColor = System.Drawing.SystemColors.Control
        Me.ImgPhase_18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImgPhase_18.Location = New System.Drawing.Point(467, 118)
        Me.ImgPhase_18.Name = "ImgPhase_18"
        Me.ImgPhase_18.Size = New System.Drawing.Size(58, 58)
        Me.ImgPhase_18.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImgPhase_18.TabIndex = 83
        Me.ImgPhase_18.TabStop = False
        '
        'ImgPhase_17
        '
        Me.ImgPhase_17.BackColor = System.Drawing.SystemColors.Control
        Me.ImgPhase_17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImgPhase_17.Location = New System.Drawing.Point(410, 118)
        Me.ImgPhase_17.Name = "ImgPhase_17"
        Me.ImgPhase_17.Size = New System.Drawing.Size(58, 58)
        Me.ImgPhase_17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImgPhase_17.TabIndex = 84
        Me.ImgPhase_17.TabStop = False
        '
        'ImgPhase_16
        '
        Me.ImgPhase_16.BackColor = System.Drawing.SystemColors.Control
        Me.ImgPhase_16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImgPhase_16.Location = New System.Drawing.Point(352, 118)
        Me.ImgPhase_16.Name = "ImgPhase_16"
        Me.ImgPhase_16.Size = New System.Drawing.Size(58, 58)
        Me.ImgPhase_16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImgPhase_16.TabIndex = 85
        Me.ImgPhase_16.TabStop = False
        '
        'ImgPhase_15
        '
        Me.ImgPhase_15.BackColor = System.Drawing.SystemColors.Control
        Me.ImgPhase_15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImgPhase_15.Location = New System.Drawing.Point(294, 118)
        Me.ImgPhase_15.Name = "ImgPhase_15"
        Me.ImgPhase_15.Size = New System.Drawing.Size(58, 58)
        Me.ImgPhase_15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImgPhase_15.TabIndex = 86
        Me.ImgPhase_15.TabStop = False
        '
        'ImgPhase_14
        '
        Me.ImgPhase_14.BackColor = System.Drawing.SystemColors.Control
        Me.ImgPhase_14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImgPhase_14.Location = New System.Drawing.Point(237, 118)
        Me.ImgPhase_14.Name = "ImgPhase_14"
        Me.ImgPhase_14.Size = New System.Drawing.Size(58, 58)
        Me.ImgPhase_14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImgPhase_14.TabIndex = 87
        Me.ImgPhase_14.TabStop = False
        '
        'ImgPhase_13
        '
        Me.ImgPhase_13.BackColor = System.Drawing.SystemColors.Control
        Me.ImgPhase_13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImgPhase_13.Location = New System.Drawing.Point(179, 118)
        Me.ImgPhase_13.Name = "ImgPhase_13"
        Me.ImgPhase_13.Size = New System.Drawing.Size(58, 58)
        Me.ImgPhase_13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImgPhase_13.TabIndex = 88
        Me.ImgPhase_13.TabStop = False
        '
        'ImgPhase_12
        '
        Me.ImgPhase_12.BackColor = System.Drawing.SystemColors.Control
        Me.ImgPhase_12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImgPhase_12.Location = New System.Drawing.Point(121, 118)
        Me.ImgPhase_12.Name = "ImgPhase_12"
        Me.ImgPhase_12.Size = New System.Drawing.Size(58, 58)
        Me.ImgPhase_12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImgPhase_12.TabIndex = 89
        Me.ImgPhase_12.TabStop = False
        '
        'ImgPhase_11
        '
        Me.ImgPhase_11.BackColor = System.Drawing.SystemColors.Control
        Me.ImgPhase_11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImgPhase_11.Location = New System.Drawing.Point(64, 118)
        Me.ImgPhase_11.Name = "ImgPhase_11"
        Me.ImgPhase_11.Size = New System.Drawing.Size(58, 58)
        Me.ImgPhase_11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImgPhase_11.TabIndex = 90
        Me.ImgPhase_11.TabStop = False
        '
        'ImgPhase_10
        '
        Me.ImgPhase_10.BackColor = System.Drawing.SystemColors.Control
        Me.ImgPhase_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImgPhase_10.Location = New System.Drawing.Point(5, 118)
        Me.ImgPhase_10.Name = "ImgPhase_10"
        Me.ImgPhase_10.Size = New System.Drawing.Size(58, 58)
        Me.ImgPhase_10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImgPhase_10.TabIndex = 91
        Me.ImgPhase_10.TabStop = False
        '
        'ImgPhase_9
        '
        Me.ImgPhase_9.BackColor = System.Drawing.SystemColors.Control
        Me.ImgPhase_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImgPhase_9.Location = New System.Drawing.Point(525, 37)
        Me.ImgPhase_9.Name = "ImgPhase_9"
        Me.ImgPhase_9.Size = New System.Drawing.Size(58, 58)
        Me.ImgPhase_9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImgPhase_9.TabIndex = 92
        Me.ImgPhase_9.TabStop = False
        '
        'ImgPhase_8
        '
        Me.ImgPhase_8.BackColor = System.Drawing.SystemColors.Control
        Me.ImgPhase_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImgPhase_8.Location = New System.Drawing.Point(467, 37)
        Me.ImgPhase_8.Name = "ImgPhase_8"
        Me.ImgPhase_8.Size = New System.Drawing.Size(58, 58)
        Me.ImgPhase_8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImgPhase_8.TabIndex = 93
        Me.ImgPhase_8.TabStop = False
        '
        'ImgPhase_7
        '
        Me.ImgPhase_7.BackColor = System.Drawing.SystemColors.Control
        Me.ImgPhase_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImgPhase_7.Location = New System.Drawing.Point(410, 37)
        Me.ImgPhase_7.Name = "ImgPhase_7"
        Me.ImgPhase_7.Size = New System.Drawing.Size(58, 58)
        Me.ImgPhase_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImgPhase_7.TabIndex = 94
        Me.ImgPhase_7.TabStop = False
        '
        'ImgPhase_6
        '
        Me.ImgPhase_6.BackColor = System.Drawing.SystemColors.Control
        Me.ImgPhase_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImgPhase_6.Location = New System.Drawing.Point(352, 37)
        Me.ImgPhase_6.Name = "ImgPhase_6"
        Me.ImgPhase_6.Size = New System.Drawing.Size(58, 58)
        Me.ImgPhase_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImgPhase_6.TabIndex = 95
        Me.ImgPhase_6.TabStop = False
        '
        'ImgPhase_5
        '
        Me.ImgPhase_5.BackColor = System.Drawing.SystemColors.Control
        Me.ImgPhase_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImgPhase_5.Location = New System.Drawing.Point(294, 37)
        Me.ImgPhase_5.Name = "ImgPhase_5"
        Me.ImgPhase_5.Size = New System.Drawing.Size(58, 58)
        Me.ImgPhase_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImgPhase_5.TabIndex = 96
        Me.ImgPhase_5.TabStop = False
        '
        'ImgPhase_4
        '
        Me.ImgPhase_4.BackColor = System.Drawing.SystemColors.Control
        Me.ImgPhase_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImgPhase_4.Location = New System.Drawing.Point(237, 37)
        Me.ImgPhase_4.Name = "ImgPhase_4"
        Me.ImgPhase_4.Size = New System.Drawing.Size(58, 58)
        Me.ImgPhase_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImgPhase_4.TabIndex = 97
        Me.ImgPhase_4.TabStop = False
        '
        'ImgPhase_3
        '
        Me.ImgPhase_3.BackColor = System.Drawing.SystemColors.Control
        Me.ImgPhase_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImgPhase_3.Location = New System.Drawing.Point(179, 37)
        Me.ImgPhase_3.Name = "ImgPhase_3"
        Me.ImgPhase_3.Size = New System.Drawing.Size(58, 58)
        Me.ImgPhase_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImgPhase_3.TabIndex = 98
        Me.ImgPhase_3.TabStop = False
        '
        'ImgPhase_2
        '
        Me.ImgPhase_2.BackColor = System.Drawing.SystemColors.Control
        Me.ImgPhase_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImgPhase_2.Location = New System.Drawing.Point(121, 37)
        Me.ImgPhase_2.Name = "ImgPhase_2"
        Me.ImgPhase_2.Size = New System.Drawing.Size(58, 58)
        Me.ImgPhase_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImgPhase_2.TabIndex = 99
        Me.ImgPhase_2.TabStop = False
        '
        'ImgPhase_1
        '
        Me.ImgPhase_1.BackColor = System.Drawing.SystemColors.Control
        Me.ImgPhase_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImgPhase_1.Location = New System.Drawing.Point(64, 37)
        Me.ImgPhase_1.Name = "ImgPhase_1"
        Me.ImgPhase_1.Size = New System.Drawing.Size(58, 58)
        Me.ImgPhase_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImgPhase_1.TabIndex = 100
        Me.ImgPhase_1.TabStop = False
        '
        'TabMoon2
        '
        Me.TabMoon2.Controls.Add(Me.altAzGraph)
        Me.TabMoon2.Location = New System.Drawing.Point(4, 25)
        Me.TabMoon2.Name = "TabMoon2"
        Me.TabMoon2.Size = New System.Drawing.Size(803, 350)
        Me.TabMoon2.TabIndex = 1
        Me.TabMoon2.Text = "Altitude / Azimuth Graph"
        '
        'altAzGraph
        '
        Me.altAzGraph.Location = New System.Drawing.Point(10, 13)
        Me.altAzGraph.Name = "altAzGraph"
        Me.altAzGraph.Size = New System.Drawing.Size(783, 327)
        Me.altAzGraph.TabIndex = 0
        Me.altAzGraph.TabStop = False
        '
        'FrameSun
        '
        Me.FrameSun.BackColor = System.Drawing.SystemColors.Control
        Me.FrameSun.Controls.Add(Me.f_sun_set)
        Me.FrameSun.Controls.Add(Me.f_sun_rise)
        Me.FrameSun.Controls.Add(Me.Label8)
        Me.FrameSun.Controls.Add(Me.Label7)
        Me.FrameSun.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameSun.Location = New System.Drawing.Point(348, 2)
        Me.FrameSun.Name = "FrameSun"
        Me.FrameSun.Size = New System.Drawing.Size(217, 50)
        Me.FrameSun.TabIndex = 5
        Me.FrameSun.TabStop = False
        Me.FrameSun.Text = "Sun set && Rise UT for"
        '
        'f_sun_set
        '
        Me.f_sun_set.Location = New System.Drawing.Point(139, 18)
        Me.f_sun_set.Name = "f_sun_set"
        Me.f_sun_set.ReadOnly = True
        Me.f_sun_set.Size = New System.Drawing.Size(41, 22)
        Me.f_sun_set.TabIndex = 11
        Me.f_sun_set.TabStop = False
        '
        'f_sun_rise
        '
        Me.f_sun_rise.Location = New System.Drawing.Point(51, 18)
        Me.f_sun_rise.Name = "f_sun_rise"
        Me.f_sun_rise.ReadOnly = True
        Me.f_sun_rise.Size = New System.Drawing.Size(47, 22)
        Me.f_sun_rise.TabIndex = 10
        Me.f_sun_rise.TabStop = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(106, 21)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 19)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Set:"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(10, 21)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(42, 19)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Rise:"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.f_date)
        Me.Frame2.Controls.Add(Me.cmdShowMonthView)
        Me.Frame2.Controls.Add(Me.cmdCals)
        Me.Frame2.Controls.Add(Me.UpDownDate)
        Me.Frame2.Controls.Add(Me.UpDownMonth)
        Me.Frame2.Controls.Add(Me.Label11)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(7, 2)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(304, 50)
        Me.Frame2.TabIndex = 0
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Calculate For Month"
        '
        'f_date
        '
        Me.f_date.Location = New System.Drawing.Point(46, 18)
        Me.f_date.Name = "f_date"
        Me.f_date.ReadOnly = True
        Me.f_date.Size = New System.Drawing.Size(75, 22)
        Me.f_date.TabIndex = 0
        Me.f_date.TabStop = False
        '
        'cmdShowMonthView
        '
        Me.cmdShowMonthView.BackColor = System.Drawing.SystemColors.Control
        Me.cmdShowMonthView.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdShowMonthView.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdShowMonthView.Image = CType(resources.GetObject("cmdShowMonthView.Image"), System.Drawing.Image)
        Me.cmdShowMonthView.Location = New System.Drawing.Point(172, 18)
        Me.cmdShowMonthView.Name = "cmdShowMonthView"
        Me.cmdShowMonthView.Size = New System.Drawing.Size(22, 22)
        Me.cmdShowMonthView.TabIndex = 2
        Me.cmdShowMonthView.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmdShowMonthView, "Show Calendar")
        Me.cmdShowMonthView.UseVisualStyleBackColor = False
        '
        'cmdCals
        '
        Me.cmdCals.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCals.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCals.Location = New System.Drawing.Point(212, 14)
        Me.cmdCals.Name = "cmdCals"
        Me.cmdCals.Size = New System.Drawing.Size(69, 30)
        Me.cmdCals.TabIndex = 1
        Me.cmdCals.TabStop = False
        Me.cmdCals.Text = "&Draw"
        Me.ToolTip1.SetToolTip(Me.cmdCals, "Calculate moon data for month shown")
        Me.cmdCals.UseVisualStyleBackColor = False
        '
        'UpDownDate
        '
        Me.UpDownDate.BackColor = System.Drawing.SystemColors.Window
        Me.UpDownDate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.UpDownDate.Location = New System.Drawing.Point(126, 18)
        Me.UpDownDate.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UpDownDate.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.UpDownDate.Name = "UpDownDate"
        Me.UpDownDate.Size = New System.Drawing.Size(19, 22)
        Me.UpDownDate.TabIndex = 4
        Me.UpDownDate.TabStop = False
        Me.ToolTip1.SetToolTip(Me.UpDownDate, "Increment / Decrement date by 1 Day")
        '
        'UpDownMonth
        '
        Me.UpDownMonth.Location = New System.Drawing.Point(150, 18)
        Me.UpDownMonth.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UpDownMonth.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.UpDownMonth.Name = "UpDownMonth"
        Me.UpDownMonth.Size = New System.Drawing.Size(19, 22)
        Me.UpDownMonth.TabIndex = 71
        Me.UpDownMonth.TabStop = False
        Me.ToolTip1.SetToolTip(Me.UpDownMonth, "Increment / Decrement date by 1 month")
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(9, 21)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(37, 20)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "Date:"
        '
        'MonthCalendar
        '
        Me.MonthCalendar.Location = New System.Drawing.Point(53, 53)
        Me.MonthCalendar.Name = "MonthCalendar"
        Me.MonthCalendar.TabIndex = 81
        Me.MonthCalendar.Visible = False
        '
        'frmMoon
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(820, 476)
        Me.Controls.Add(Me.MonthCalendar)
        Me.Controls.Add(Me.CmdReset)
        Me.Controls.Add(Me.b_close)
        Me.Controls.Add(Me.TabMoon)
        Me.Controls.Add(Me.FrameSun)
        Me.Controls.Add(Me.Frame2)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmMoon"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Moon Data"
        Me.TabMoon.ResumeLayout(False)
        Me.TabMoon1.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.fGrdFullMoon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgrdNewMoon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameMoon.ResumeLayout(False)
        Me.FrameMoon.PerformLayout()
        CType(Me.ImgPhase_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgPhase_30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgPhase_29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgPhase_28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgPhase_27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgPhase_26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgPhase_25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgPhase_24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgPhase_23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgPhase_22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgPhase_21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgPhase_20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgPhase_19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgPhase_18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgPhase_17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgPhase_16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgPhase_15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgPhase_14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgPhase_13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgPhase_12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgPhase_11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgPhase_10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgPhase_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgPhase_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgPhase_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgPhase_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgPhase_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgPhase_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgPhase_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgPhase_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgPhase_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabMoon2.ResumeLayout(False)
        CType(Me.altAzGraph, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameSun.ResumeLayout(False)
        Me.FrameSun.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        CType(Me.UpDownDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDownMonth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
