Namespace astro
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVisibility
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents CmdReset As System.Windows.Forms.Button
    Friend WithEvents bClose As System.Windows.Forms.Button
    Friend WithEvents f_object As System.Windows.Forms.TextBox
    Friend WithEvents b_draw_graph As System.Windows.Forms.Button
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents f_decMins As System.Windows.Forms.TextBox
    Friend WithEvents f_decDegs As System.Windows.Forms.TextBox
    Friend WithEvents f_ra_secs As System.Windows.Forms.TextBox
    Friend WithEvents f_ra_mins As System.Windows.Forms.TextBox
    Friend WithEvents f_ra_hrs As System.Windows.Forms.TextBox
    Friend WithEvents f_date As System.Windows.Forms.TextBox
    Friend WithEvents UpDownDate As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents altAzGraph As System.Windows.Forms.PictureBox
    Friend WithEvents FrameTime As System.Windows.Forms.GroupBox
    Friend WithEvents f_sun_set As System.Windows.Forms.TextBox
    Friend WithEvents f_sun_rise As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents MonthCalendar As System.Windows.Forms.MonthCalendar
    Friend WithEvents cmdShowMonthView As System.Windows.Forms.Button
    Friend WithEvents chkNightZone As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowAsBar As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowAsLine As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowAltitudeValues As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowgrid As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Private WithEvents cmdAnimate As System.Windows.Forms.Button
    Friend WithEvents tmrAnimate As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
#End Region
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVisibility))
        Me.CmdReset = New System.Windows.Forms.Button
        Me.bClose = New System.Windows.Forms.Button
        Me.f_object = New System.Windows.Forms.TextBox
        Me.b_draw_graph = New System.Windows.Forms.Button
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.cmdShowMonthView = New System.Windows.Forms.Button
        Me.f_decMins = New System.Windows.Forms.TextBox
        Me.f_decDegs = New System.Windows.Forms.TextBox
        Me.f_ra_secs = New System.Windows.Forms.TextBox
        Me.f_ra_mins = New System.Windows.Forms.TextBox
        Me.f_ra_hrs = New System.Windows.Forms.TextBox
        Me.f_date = New System.Windows.Forms.TextBox
        Me.UpDownDate = New System.Windows.Forms.NumericUpDown
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.altAzGraph = New System.Windows.Forms.PictureBox
        Me.FrameTime = New System.Windows.Forms.GroupBox
        Me.f_sun_set = New System.Windows.Forms.TextBox
        Me.f_sun_rise = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.MonthCalendar = New System.Windows.Forms.MonthCalendar
        Me.chkNightZone = New System.Windows.Forms.CheckBox
        Me.chkShowAsBar = New System.Windows.Forms.CheckBox
        Me.chkShowAsLine = New System.Windows.Forms.CheckBox
        Me.chkShowAltitudeValues = New System.Windows.Forms.CheckBox
        Me.chkShowgrid = New System.Windows.Forms.CheckBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdAnimate = New System.Windows.Forms.Button
        Me.tmrAnimate = New System.Windows.Forms.Timer(Me.components)
        Me.Frame1.SuspendLayout()
        CType(Me.UpDownDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.altAzGraph, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameTime.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmdReset
        '
        Me.CmdReset.BackColor = System.Drawing.SystemColors.Control
        Me.CmdReset.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CmdReset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdReset.Location = New System.Drawing.Point(849, 24)
        Me.CmdReset.Name = "CmdReset"
        Me.CmdReset.Size = New System.Drawing.Size(67, 30)
        Me.CmdReset.TabIndex = 31
        Me.CmdReset.TabStop = False
        Me.CmdReset.Text = "&Reset"
        Me.ToolTip1.SetToolTip(Me.CmdReset, "rest screen back to today")
        Me.CmdReset.UseVisualStyleBackColor = False
        '
        'bClose
        '
        Me.bClose.BackColor = System.Drawing.SystemColors.Control
        Me.bClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.bClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bClose.Location = New System.Drawing.Point(850, 412)
        Me.bClose.Name = "bClose"
        Me.bClose.Size = New System.Drawing.Size(67, 30)
        Me.bClose.TabIndex = 13
        Me.bClose.TabStop = False
        Me.bClose.Text = "&Close"
        Me.ToolTip1.SetToolTip(Me.bClose, "Close this screen")
        Me.bClose.UseVisualStyleBackColor = False
        '
        'f_object
        '
        Me.f_object.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.f_object.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.f_object.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.f_object.Location = New System.Drawing.Point(18, 36)
        Me.f_object.Name = "f_object"
        Me.f_object.ReadOnly = True
        Me.f_object.Size = New System.Drawing.Size(227, 22)
        Me.f_object.TabIndex = 0
        Me.f_object.TabStop = False
        '
        'b_draw_graph
        '
        Me.b_draw_graph.BackColor = System.Drawing.SystemColors.Control
        Me.b_draw_graph.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.b_draw_graph.ForeColor = System.Drawing.SystemColors.ControlText
        Me.b_draw_graph.Location = New System.Drawing.Point(554, 27)
        Me.b_draw_graph.Name = "b_draw_graph"
        Me.b_draw_graph.Size = New System.Drawing.Size(76, 30)
        Me.b_draw_graph.TabIndex = 12
        Me.b_draw_graph.TabStop = False
        Me.b_draw_graph.Text = "&Draw"
        Me.ToolTip1.SetToolTip(Me.b_draw_graph, "Draw Graph")
        Me.b_draw_graph.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.cmdShowMonthView)
        Me.Frame1.Controls.Add(Me.f_decMins)
        Me.Frame1.Controls.Add(Me.f_decDegs)
        Me.Frame1.Controls.Add(Me.f_ra_secs)
        Me.Frame1.Controls.Add(Me.f_ra_mins)
        Me.Frame1.Controls.Add(Me.f_ra_hrs)
        Me.Frame1.Controls.Add(Me.f_date)
        Me.Frame1.Controls.Add(Me.b_draw_graph)
        Me.Frame1.Controls.Add(Me.UpDownDate)
        Me.Frame1.Controls.Add(Me.Label8)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(3, 0)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(644, 65)
        Me.Frame1.TabIndex = 14
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Parameters"
        '
        'cmdShowMonthView
        '
        Me.cmdShowMonthView.BackColor = System.Drawing.SystemColors.Control
        Me.cmdShowMonthView.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdShowMonthView.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdShowMonthView.Image = CType(resources.GetObject("cmdShowMonthView.Image"), System.Drawing.Image)
        Me.cmdShowMonthView.Location = New System.Drawing.Point(515, 36)
        Me.cmdShowMonthView.Name = "cmdShowMonthView"
        Me.cmdShowMonthView.Size = New System.Drawing.Size(22, 22)
        Me.cmdShowMonthView.TabIndex = 20
        Me.cmdShowMonthView.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmdShowMonthView, "Show Calendar")
        Me.cmdShowMonthView.UseVisualStyleBackColor = False
        '
        'f_decMins
        '
        Me.f_decMins.BackColor = System.Drawing.SystemColors.Window
        Me.f_decMins.ForeColor = System.Drawing.SystemColors.WindowText
        Me.f_decMins.Location = New System.Drawing.Point(361, 36)
        Me.f_decMins.MaxLength = 2
        Me.f_decMins.Name = "f_decMins"
        Me.f_decMins.Size = New System.Drawing.Size(22, 22)
        Me.f_decMins.TabIndex = 5
        '
        'f_decDegs
        '
        Me.f_decDegs.BackColor = System.Drawing.SystemColors.Window
        Me.f_decDegs.ForeColor = System.Drawing.SystemColors.WindowText
        Me.f_decDegs.Location = New System.Drawing.Point(330, 36)
        Me.f_decDegs.MaxLength = 3
        Me.f_decDegs.Name = "f_decDegs"
        Me.f_decDegs.Size = New System.Drawing.Size(30, 22)
        Me.f_decDegs.TabIndex = 4
        '
        'f_ra_secs
        '
        Me.f_ra_secs.BackColor = System.Drawing.SystemColors.Window
        Me.f_ra_secs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.f_ra_secs.ForeColor = System.Drawing.SystemColors.WindowText
        Me.f_ra_secs.Location = New System.Drawing.Point(298, 36)
        Me.f_ra_secs.MaxLength = 2
        Me.f_ra_secs.Name = "f_ra_secs"
        Me.f_ra_secs.Size = New System.Drawing.Size(22, 22)
        Me.f_ra_secs.TabIndex = 3
        '
        'f_ra_mins
        '
        Me.f_ra_mins.BackColor = System.Drawing.SystemColors.Window
        Me.f_ra_mins.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.f_ra_mins.ForeColor = System.Drawing.SystemColors.WindowText
        Me.f_ra_mins.Location = New System.Drawing.Point(275, 36)
        Me.f_ra_mins.MaxLength = 2
        Me.f_ra_mins.Name = "f_ra_mins"
        Me.f_ra_mins.Size = New System.Drawing.Size(22, 22)
        Me.f_ra_mins.TabIndex = 2
        '
        'f_ra_hrs
        '
        Me.f_ra_hrs.BackColor = System.Drawing.SystemColors.Window
        Me.f_ra_hrs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.f_ra_hrs.ForeColor = System.Drawing.SystemColors.WindowText
        Me.f_ra_hrs.Location = New System.Drawing.Point(252, 36)
        Me.f_ra_hrs.MaxLength = 2
        Me.f_ra_hrs.Name = "f_ra_hrs"
        Me.f_ra_hrs.Size = New System.Drawing.Size(22, 22)
        Me.f_ra_hrs.TabIndex = 1
        '
        'f_date
        '
        Me.f_date.Location = New System.Drawing.Point(407, 36)
        Me.f_date.Name = "f_date"
        Me.f_date.ReadOnly = True
        Me.f_date.Size = New System.Drawing.Size(80, 22)
        Me.f_date.TabIndex = 1
        Me.f_date.TabStop = False
        '
        'UpDownDate
        '
        Me.UpDownDate.BackColor = System.Drawing.SystemColors.Window
        Me.UpDownDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.UpDownDate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.UpDownDate.Location = New System.Drawing.Point(491, 36)
        Me.UpDownDate.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UpDownDate.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.UpDownDate.Name = "UpDownDate"
        Me.UpDownDate.Size = New System.Drawing.Size(19, 22)
        Me.UpDownDate.TabIndex = 7
        Me.UpDownDate.TabStop = False
        Me.ToolTip1.SetToolTip(Me.UpDownDate, "Increment / decrement date by 1 day")
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(408, 19)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 21)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Date"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(330, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 21)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Dec (d:m)"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(252, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 21)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "RA (h:m.s)"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(11, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 21)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Object"
        '
        'altAzGraph
        '
        Me.altAzGraph.Location = New System.Drawing.Point(3, 70)
        Me.altAzGraph.Name = "altAzGraph"
        Me.altAzGraph.Size = New System.Drawing.Size(913, 336)
        Me.altAzGraph.TabIndex = 38
        Me.altAzGraph.TabStop = False
        '
        'FrameTime
        '
        Me.FrameTime.BackColor = System.Drawing.SystemColors.Control
        Me.FrameTime.Controls.Add(Me.f_sun_set)
        Me.FrameTime.Controls.Add(Me.f_sun_rise)
        Me.FrameTime.Controls.Add(Me.Label4)
        Me.FrameTime.Controls.Add(Me.Label5)
        Me.FrameTime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameTime.Location = New System.Drawing.Point(653, 0)
        Me.FrameTime.Name = "FrameTime"
        Me.FrameTime.Size = New System.Drawing.Size(191, 65)
        Me.FrameTime.TabIndex = 39
        Me.FrameTime.TabStop = False
        Me.FrameTime.Text = "Sun Set && Rise UT"
        '
        'f_sun_set
        '
        Me.f_sun_set.Location = New System.Drawing.Point(129, 32)
        Me.f_sun_set.Name = "f_sun_set"
        Me.f_sun_set.ReadOnly = True
        Me.f_sun_set.Size = New System.Drawing.Size(46, 22)
        Me.f_sun_set.TabIndex = 39
        Me.f_sun_set.TabStop = False
        '
        'f_sun_rise
        '
        Me.f_sun_rise.Location = New System.Drawing.Point(49, 32)
        Me.f_sun_rise.Name = "f_sun_rise"
        Me.f_sun_rise.ReadOnly = True
        Me.f_sun_rise.Size = New System.Drawing.Size(44, 22)
        Me.f_sun_rise.TabIndex = 38
        Me.f_sun_rise.TabStop = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(10, 35)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 19)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Rise:"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(98, 34)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 17)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Set:"
        '
        'MonthCalendar
        '
        Me.MonthCalendar.Location = New System.Drawing.Point(412, 68)
        Me.MonthCalendar.Name = "MonthCalendar"
        Me.MonthCalendar.TabIndex = 40
        Me.MonthCalendar.Visible = False
        '
        'chkNightZone
        '
        Me.chkNightZone.AutoSize = True
        Me.chkNightZone.Checked = True
        Me.chkNightZone.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNightZone.Location = New System.Drawing.Point(7, 415)
        Me.chkNightZone.Name = "chkNightZone"
        Me.chkNightZone.Size = New System.Drawing.Size(128, 20)
        Me.chkNightZone.TabIndex = 41
        Me.chkNightZone.Text = "Show Night Zone"
        Me.chkNightZone.UseVisualStyleBackColor = True
        '
        'chkShowAsBar
        '
        Me.chkShowAsBar.AutoSize = True
        Me.chkShowAsBar.Checked = True
        Me.chkShowAsBar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowAsBar.Location = New System.Drawing.Point(158, 415)
        Me.chkShowAsBar.Name = "chkShowAsBar"
        Me.chkShowAsBar.Size = New System.Drawing.Size(82, 20)
        Me.chkShowAsBar.TabIndex = 42
        Me.chkShowAsBar.Text = "Bar Chart"
        Me.chkShowAsBar.UseVisualStyleBackColor = True
        '
        'chkShowAsLine
        '
        Me.chkShowAsLine.AutoSize = True
        Me.chkShowAsLine.Location = New System.Drawing.Point(259, 415)
        Me.chkShowAsLine.Name = "chkShowAsLine"
        Me.chkShowAsLine.Size = New System.Drawing.Size(86, 20)
        Me.chkShowAsLine.TabIndex = 43
        Me.chkShowAsLine.Text = "Line Chart"
        Me.chkShowAsLine.UseVisualStyleBackColor = True
        '
        'chkShowAltitudeValues
        '
        Me.chkShowAltitudeValues.AutoSize = True
        Me.chkShowAltitudeValues.Checked = True
        Me.chkShowAltitudeValues.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowAltitudeValues.Location = New System.Drawing.Point(369, 415)
        Me.chkShowAltitudeValues.Name = "chkShowAltitudeValues"
        Me.chkShowAltitudeValues.Size = New System.Drawing.Size(152, 20)
        Me.chkShowAltitudeValues.TabIndex = 44
        Me.chkShowAltitudeValues.Text = "Show Altitude Values"
        Me.chkShowAltitudeValues.UseVisualStyleBackColor = True
        '
        'chkShowgrid
        '
        Me.chkShowgrid.AutoSize = True
        Me.chkShowgrid.Checked = True
        Me.chkShowgrid.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowgrid.Location = New System.Drawing.Point(537, 415)
        Me.chkShowgrid.Name = "chkShowgrid"
        Me.chkShowgrid.Size = New System.Drawing.Size(88, 20)
        Me.chkShowgrid.TabIndex = 45
        Me.chkShowgrid.Text = "Show Grid"
        Me.chkShowgrid.UseVisualStyleBackColor = True
        '
        'cmdAnimate
        '
        Me.cmdAnimate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAnimate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdAnimate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAnimate.Location = New System.Drawing.Point(702, 412)
        Me.cmdAnimate.Name = "cmdAnimate"
        Me.cmdAnimate.Size = New System.Drawing.Size(142, 30)
        Me.cmdAnimate.TabIndex = 46
        Me.cmdAnimate.TabStop = False
        Me.cmdAnimate.Text = "Animate by Day "
        Me.ToolTip1.SetToolTip(Me.cmdAnimate, "Start animation by day")
        Me.cmdAnimate.UseVisualStyleBackColor = False
        '
        'tmrAnimate
        '
        Me.tmrAnimate.Interval = 1000
        '
        'frmVisibility
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(928, 445)
        Me.Controls.Add(Me.cmdAnimate)
        Me.Controls.Add(Me.chkShowgrid)
        Me.Controls.Add(Me.chkShowAltitudeValues)
        Me.Controls.Add(Me.chkShowAsLine)
        Me.Controls.Add(Me.chkShowAsBar)
        Me.Controls.Add(Me.chkNightZone)
        Me.Controls.Add(Me.MonthCalendar)
        Me.Controls.Add(Me.FrameTime)
        Me.Controls.Add(Me.altAzGraph)
        Me.Controls.Add(Me.CmdReset)
        Me.Controls.Add(Me.bClose)
        Me.Controls.Add(Me.f_object)
        Me.Controls.Add(Me.Frame1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmVisibility"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Object Visibility"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.UpDownDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.altAzGraph, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameTime.ResumeLayout(False)
        Me.FrameTime.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
