Namespace astro
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAllPlanetVisibility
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

    Friend WithEvents CmdReset As System.Windows.Forms.Button
    Friend WithEvents TmrDailyMotion As System.Windows.Forms.Timer
    Friend WithEvents CmdAnimate As System.Windows.Forms.Button
    Friend WithEvents FrameTime As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents bClose As System.Windows.Forms.Button
    Friend WithEvents b_draw_graph As System.Windows.Forms.Button
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdShowMonthView As System.Windows.Forms.Button
    Friend WithEvents f_date As System.Windows.Forms.TextBox
    Friend WithEvents UpDownDate As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents f_sun_set As System.Windows.Forms.TextBox
    Friend WithEvents f_sun_rise As System.Windows.Forms.TextBox
    Friend WithEvents altAzGraph As System.Windows.Forms.PictureBox
    Friend WithEvents MonthCalendar As System.Windows.Forms.MonthCalendar
    Friend WithEvents picKey As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAllPlanetVisibility))
        Me.CmdReset = New System.Windows.Forms.Button()
        Me.TmrDailyMotion = New System.Windows.Forms.Timer(Me.components)
        Me.CmdAnimate = New System.Windows.Forms.Button()
        Me.FrameTime = New System.Windows.Forms.GroupBox()
        Me.f_sun_set = New System.Windows.Forms.TextBox()
        Me.f_sun_rise = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.bClose = New System.Windows.Forms.Button()
        Me.b_draw_graph = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.cmdShowMonthView = New System.Windows.Forms.Button()
        Me.f_date = New System.Windows.Forms.TextBox()
        Me.UpDownDate = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.altAzGraph = New System.Windows.Forms.PictureBox()
        Me.MonthCalendar = New System.Windows.Forms.MonthCalendar()
        Me.picKey = New System.Windows.Forms.PictureBox()
        Me.FrameTime.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.UpDownDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.altAzGraph, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picKey, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CmdReset
        '
        Me.CmdReset.BackColor = System.Drawing.SystemColors.Control
        Me.CmdReset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdReset.Location = New System.Drawing.Point(717, 11)
        Me.CmdReset.Name = "CmdReset"
        Me.CmdReset.Size = New System.Drawing.Size(67, 30)
        Me.CmdReset.TabIndex = 24
        Me.CmdReset.TabStop = False
        Me.CmdReset.Text = "&Reset"
        Me.ToolTip1.SetToolTip(Me.CmdReset, "Reset screen back to today")
        Me.CmdReset.UseVisualStyleBackColor = False
        '
        'TmrDailyMotion
        '
        Me.TmrDailyMotion.Interval = 1000
        '
        'CmdAnimate
        '
        Me.CmdAnimate.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAnimate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAnimate.Location = New System.Drawing.Point(577, 12)
        Me.CmdAnimate.Name = "CmdAnimate"
        Me.CmdAnimate.Size = New System.Drawing.Size(134, 30)
        Me.CmdAnimate.TabIndex = 21
        Me.CmdAnimate.TabStop = False
        Me.CmdAnimate.Text = "&Show Daily Motion"
        Me.ToolTip1.SetToolTip(Me.CmdAnimate, "Animate in 1 day intervals")
        Me.CmdAnimate.UseVisualStyleBackColor = False
        '
        'FrameTime
        '
        Me.FrameTime.BackColor = System.Drawing.SystemColors.Control
        Me.FrameTime.Controls.Add(Me.f_sun_set)
        Me.FrameTime.Controls.Add(Me.f_sun_rise)
        Me.FrameTime.Controls.Add(Me.Label3)
        Me.FrameTime.Controls.Add(Me.Label1)
        Me.FrameTime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameTime.Location = New System.Drawing.Point(339, 2)
        Me.FrameTime.Name = "FrameTime"
        Me.FrameTime.Size = New System.Drawing.Size(216, 47)
        Me.FrameTime.TabIndex = 13
        Me.FrameTime.TabStop = False
        Me.FrameTime.Text = "Sun Set && Rise UT"
        '
        'f_sun_set
        '
        Me.f_sun_set.Location = New System.Drawing.Point(133, 17)
        Me.f_sun_set.Name = "f_sun_set"
        Me.f_sun_set.ReadOnly = True
        Me.f_sun_set.Size = New System.Drawing.Size(42, 22)
        Me.f_sun_set.TabIndex = 43
        '
        'f_sun_rise
        '
        Me.f_sun_rise.Location = New System.Drawing.Point(49, 18)
        Me.f_sun_rise.Name = "f_sun_rise"
        Me.f_sun_rise.ReadOnly = True
        Me.f_sun_rise.Size = New System.Drawing.Size(42, 22)
        Me.f_sun_rise.TabIndex = 42
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(9, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 21)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Rise:"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(101, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 17)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Set:"
        '
        'bClose
        '
        Me.bClose.BackColor = System.Drawing.SystemColors.Control
        Me.bClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bClose.Location = New System.Drawing.Point(717, 468)
        Me.bClose.Name = "bClose"
        Me.bClose.Size = New System.Drawing.Size(67, 30)
        Me.bClose.TabIndex = 6
        Me.bClose.TabStop = False
        Me.bClose.Text = "&Close"
        Me.ToolTip1.SetToolTip(Me.bClose, "Close this screen")
        Me.bClose.UseVisualStyleBackColor = False
        '
        'b_draw_graph
        '
        Me.b_draw_graph.BackColor = System.Drawing.SystemColors.Control
        Me.b_draw_graph.ForeColor = System.Drawing.SystemColors.ControlText
        Me.b_draw_graph.Location = New System.Drawing.Point(197, 13)
        Me.b_draw_graph.Name = "b_draw_graph"
        Me.b_draw_graph.Size = New System.Drawing.Size(67, 30)
        Me.b_draw_graph.TabIndex = 5
        Me.b_draw_graph.TabStop = False
        Me.b_draw_graph.Text = "&Draw"
        Me.ToolTip1.SetToolTip(Me.b_draw_graph, "Calculate planetary data for date shown")
        Me.b_draw_graph.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.cmdShowMonthView)
        Me.Frame1.Controls.Add(Me.f_date)
        Me.Frame1.Controls.Add(Me.UpDownDate)
        Me.Frame1.Controls.Add(Me.Label8)
        Me.Frame1.Controls.Add(Me.b_draw_graph)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(7, 2)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(280, 47)
        Me.Frame1.TabIndex = 7
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Date"
        '
        'cmdShowMonthView
        '
        Me.cmdShowMonthView.BackColor = System.Drawing.SystemColors.Control
        Me.cmdShowMonthView.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdShowMonthView.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdShowMonthView.Image = CType(resources.GetObject("cmdShowMonthView.Image"), System.Drawing.Image)
        Me.cmdShowMonthView.Location = New System.Drawing.Point(151, 17)
        Me.cmdShowMonthView.Name = "cmdShowMonthView"
        Me.cmdShowMonthView.Size = New System.Drawing.Size(22, 22)
        Me.cmdShowMonthView.TabIndex = 18
        Me.cmdShowMonthView.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmdShowMonthView, "Show Calendar")
        Me.cmdShowMonthView.UseVisualStyleBackColor = False
        '
        'f_date
        '
        Me.f_date.Location = New System.Drawing.Point(46, 17)
        Me.f_date.Name = "f_date"
        Me.f_date.ReadOnly = True
        Me.f_date.Size = New System.Drawing.Size(75, 22)
        Me.f_date.TabIndex = 19
        '
        'UpDownDate
        '
        Me.UpDownDate.BackColor = System.Drawing.SystemColors.Window
        Me.UpDownDate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.UpDownDate.Location = New System.Drawing.Point(127, 17)
        Me.UpDownDate.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UpDownDate.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.UpDownDate.Name = "UpDownDate"
        Me.UpDownDate.Size = New System.Drawing.Size(18, 22)
        Me.UpDownDate.TabIndex = 12
        Me.UpDownDate.TabStop = False
        Me.ToolTip1.SetToolTip(Me.UpDownDate, "Increment / Decrement date by 1 day")
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 19)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 21)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Date:"
        '
        'altAzGraph
        '
        Me.altAzGraph.Location = New System.Drawing.Point(7, 54)
        Me.altAzGraph.Name = "altAzGraph"
        Me.altAzGraph.Size = New System.Drawing.Size(777, 408)
        Me.altAzGraph.TabIndex = 39
        Me.altAzGraph.TabStop = False
        '
        'MonthCalendar
        '
        Me.MonthCalendar.Location = New System.Drawing.Point(51, 47)
        Me.MonthCalendar.Name = "MonthCalendar"
        Me.MonthCalendar.TabIndex = 40
        Me.MonthCalendar.Visible = False
        '
        'picKey
        '
        Me.picKey.BackColor = System.Drawing.Color.Transparent
        Me.picKey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picKey.Location = New System.Drawing.Point(6, 466)
        Me.picKey.Name = "picKey"
        Me.picKey.Size = New System.Drawing.Size(669, 36)
        Me.picKey.TabIndex = 41
        Me.picKey.TabStop = False
        '
        'frmAllPlanetVisibility
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(793, 504)
        Me.Controls.Add(Me.MonthCalendar)
        Me.Controls.Add(Me.picKey)
        Me.Controls.Add(Me.altAzGraph)
        Me.Controls.Add(Me.CmdReset)
        Me.Controls.Add(Me.CmdAnimate)
        Me.Controls.Add(Me.FrameTime)
        Me.Controls.Add(Me.bClose)
        Me.Controls.Add(Me.Frame1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmAllPlanetVisibility"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "All Planets Quick View"
        Me.FrameTime.ResumeLayout(False)
        Me.FrameTime.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.UpDownDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.altAzGraph, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picKey, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
