Namespace astro
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPlanets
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPlanets))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.CmdReset = New System.Windows.Forms.Button()
        Me.CmdAllPlanetVisibility = New System.Windows.Forms.Button()
        Me.cmdAddAgenda = New System.Windows.Forms.Button()
        Me.b_close = New System.Windows.Forms.Button()
        Me.b_call_graph = New System.Windows.Forms.Button()
        Me.txtNoPlanetRise = New System.Windows.Forms.TextBox()
        Me.FrameTime = New System.Windows.Forms.GroupBox()
        Me.f_sun_set = New System.Windows.Forms.TextBox()
        Me.f_sun_rise = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.cmdShowMonthView = New System.Windows.Forms.Button()
        Me.f_date = New System.Windows.Forms.TextBox()
        Me.b_calculate = New System.Windows.Forms.Button()
        Me.UpDownDate = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.grdPlanets2 = New System.Windows.Forms.DataGridView()
        Me.altAzGraph = New System.Windows.Forms.PictureBox()
        Me.MonthCalendar = New System.Windows.Forms.MonthCalendar()
        Me.FrameTime.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.UpDownDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdPlanets2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.altAzGraph, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CmdReset
        '
        Me.CmdReset.BackColor = System.Drawing.SystemColors.Control
        Me.CmdReset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdReset.Location = New System.Drawing.Point(633, 14)
        Me.CmdReset.Name = "CmdReset"
        Me.CmdReset.Size = New System.Drawing.Size(67, 30)
        Me.CmdReset.TabIndex = 36
        Me.CmdReset.TabStop = False
        Me.CmdReset.Text = "&Reset"
        Me.ToolTip1.SetToolTip(Me.CmdReset, "Reset screen back to today")
        Me.CmdReset.UseVisualStyleBackColor = False
        '
        'CmdAllPlanetVisibility
        '
        Me.CmdAllPlanetVisibility.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAllPlanetVisibility.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAllPlanetVisibility.Location = New System.Drawing.Point(532, 478)
        Me.CmdAllPlanetVisibility.Name = "CmdAllPlanetVisibility"
        Me.CmdAllPlanetVisibility.Size = New System.Drawing.Size(81, 30)
        Me.CmdAllPlanetVisibility.TabIndex = 30
        Me.CmdAllPlanetVisibility.TabStop = False
        Me.CmdAllPlanetVisibility.Text = "All &Planets"
        Me.ToolTip1.SetToolTip(Me.CmdAllPlanetVisibility, "Show all planets")
        Me.CmdAllPlanetVisibility.UseVisualStyleBackColor = False
        '
        'cmdAddAgenda
        '
        Me.cmdAddAgenda.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddAgenda.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddAgenda.Location = New System.Drawing.Point(316, 478)
        Me.cmdAddAgenda.Name = "cmdAddAgenda"
        Me.cmdAddAgenda.Size = New System.Drawing.Size(121, 30)
        Me.cmdAddAgenda.TabIndex = 14
        Me.cmdAddAgenda.TabStop = False
        Me.cmdAddAgenda.Text = "&Add To Agenda"
        Me.ToolTip1.SetToolTip(Me.cmdAddAgenda, "Add planet to todays observation agenda")
        Me.cmdAddAgenda.UseVisualStyleBackColor = False
        '
        'b_close
        '
        Me.b_close.BackColor = System.Drawing.SystemColors.Control
        Me.b_close.ForeColor = System.Drawing.SystemColors.ControlText
        Me.b_close.Location = New System.Drawing.Point(620, 478)
        Me.b_close.Name = "b_close"
        Me.b_close.Size = New System.Drawing.Size(81, 30)
        Me.b_close.TabIndex = 1
        Me.b_close.TabStop = False
        Me.b_close.Text = "&Close"
        Me.ToolTip1.SetToolTip(Me.b_close, "Close this screen")
        Me.b_close.UseVisualStyleBackColor = False
        '
        'b_call_graph
        '
        Me.b_call_graph.BackColor = System.Drawing.SystemColors.Control
        Me.b_call_graph.ForeColor = System.Drawing.SystemColors.ControlText
        Me.b_call_graph.Location = New System.Drawing.Point(444, 478)
        Me.b_call_graph.Name = "b_call_graph"
        Me.b_call_graph.Size = New System.Drawing.Size(81, 30)
        Me.b_call_graph.TabIndex = 0
        Me.b_call_graph.TabStop = False
        Me.b_call_graph.Text = "&Visibility"
        Me.ToolTip1.SetToolTip(Me.b_call_graph, "Show enhanced visibility")
        Me.b_call_graph.UseVisualStyleBackColor = False
        '
        'txtNoPlanetRise
        '
        Me.txtNoPlanetRise.BackColor = System.Drawing.SystemColors.Control
        Me.txtNoPlanetRise.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNoPlanetRise.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNoPlanetRise.Location = New System.Drawing.Point(181, 299)
        Me.txtNoPlanetRise.Name = "txtNoPlanetRise"
        Me.txtNoPlanetRise.ReadOnly = True
        Me.txtNoPlanetRise.Size = New System.Drawing.Size(302, 22)
        Me.txtNoPlanetRise.TabIndex = 26
        Me.txtNoPlanetRise.TabStop = False
        Me.txtNoPlanetRise.Text = "Planet Does Not Rise Between These Times"
        Me.txtNoPlanetRise.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtNoPlanetRise.Visible = False
        '
        'FrameTime
        '
        Me.FrameTime.BackColor = System.Drawing.SystemColors.Control
        Me.FrameTime.Controls.Add(Me.f_sun_set)
        Me.FrameTime.Controls.Add(Me.f_sun_rise)
        Me.FrameTime.Controls.Add(Me.Label4)
        Me.FrameTime.Controls.Add(Me.Label3)
        Me.FrameTime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameTime.Location = New System.Drawing.Point(420, 2)
        Me.FrameTime.Name = "FrameTime"
        Me.FrameTime.Size = New System.Drawing.Size(193, 47)
        Me.FrameTime.TabIndex = 7
        Me.FrameTime.TabStop = False
        Me.FrameTime.Text = "Sun Set && Rise UT"
        '
        'f_sun_set
        '
        Me.f_sun_set.Location = New System.Drawing.Point(129, 18)
        Me.f_sun_set.Name = "f_sun_set"
        Me.f_sun_set.ReadOnly = True
        Me.f_sun_set.Size = New System.Drawing.Size(43, 22)
        Me.f_sun_set.TabIndex = 41
        '
        'f_sun_rise
        '
        Me.f_sun_rise.Location = New System.Drawing.Point(49, 18)
        Me.f_sun_rise.Name = "f_sun_rise"
        Me.f_sun_rise.ReadOnly = True
        Me.f_sun_rise.Size = New System.Drawing.Size(42, 22)
        Me.f_sun_rise.TabIndex = 40
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(97, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 18)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Set:"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(10, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 21)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Rise:"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.cmdShowMonthView)
        Me.Frame1.Controls.Add(Me.f_date)
        Me.Frame1.Controls.Add(Me.b_calculate)
        Me.Frame1.Controls.Add(Me.UpDownDate)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(7, 1)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(277, 47)
        Me.Frame1.TabIndex = 2
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Date"
        '
        'cmdShowMonthView
        '
        Me.cmdShowMonthView.BackColor = System.Drawing.SystemColors.Control
        Me.cmdShowMonthView.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdShowMonthView.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdShowMonthView.Image = CType(resources.GetObject("cmdShowMonthView.Image"), System.Drawing.Image)
        Me.cmdShowMonthView.Location = New System.Drawing.Point(153, 18)
        Me.cmdShowMonthView.Name = "cmdShowMonthView"
        Me.cmdShowMonthView.Size = New System.Drawing.Size(19, 22)
        Me.cmdShowMonthView.TabIndex = 13
        Me.cmdShowMonthView.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmdShowMonthView, "Show Calendar")
        Me.cmdShowMonthView.UseVisualStyleBackColor = False
        '
        'f_date
        '
        Me.f_date.Location = New System.Drawing.Point(49, 18)
        Me.f_date.Name = "f_date"
        Me.f_date.ReadOnly = True
        Me.f_date.Size = New System.Drawing.Size(75, 22)
        Me.f_date.TabIndex = 14
        '
        'b_calculate
        '
        Me.b_calculate.BackColor = System.Drawing.SystemColors.Control
        Me.b_calculate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.b_calculate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.b_calculate.Location = New System.Drawing.Point(189, 13)
        Me.b_calculate.Name = "b_calculate"
        Me.b_calculate.Size = New System.Drawing.Size(78, 30)
        Me.b_calculate.TabIndex = 6
        Me.b_calculate.TabStop = False
        Me.b_calculate.Text = "Ca&lculate"
        Me.ToolTip1.SetToolTip(Me.b_calculate, "Calculate planetary data for date shown")
        Me.b_calculate.UseVisualStyleBackColor = False
        '
        'UpDownDate
        '
        Me.UpDownDate.BackColor = System.Drawing.SystemColors.Window
        Me.UpDownDate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.UpDownDate.Location = New System.Drawing.Point(130, 18)
        Me.UpDownDate.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UpDownDate.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.UpDownDate.Name = "UpDownDate"
        Me.UpDownDate.Size = New System.Drawing.Size(18, 22)
        Me.UpDownDate.TabIndex = 3
        Me.UpDownDate.TabStop = False
        Me.ToolTip1.SetToolTip(Me.UpDownDate, "Increment / Decrement date by 1 day")
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(9, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 20)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Date:"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(186, 75)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(28, 18)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "U.T"
        '
        'grdPlanets2
        '
        Me.grdPlanets2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdPlanets2.Location = New System.Drawing.Point(7, 55)
        Me.grdPlanets2.Name = "grdPlanets2"
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdPlanets2.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.grdPlanets2.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdPlanets2.Size = New System.Drawing.Size(693, 206)
        Me.grdPlanets2.TabIndex = 37
        '
        'altAzGraph
        '
        Me.altAzGraph.Location = New System.Drawing.Point(7, 267)
        Me.altAzGraph.Margin = New System.Windows.Forms.Padding(0)
        Me.altAzGraph.Name = "altAzGraph"
        Me.altAzGraph.Size = New System.Drawing.Size(693, 208)
        Me.altAzGraph.TabIndex = 38
        Me.altAzGraph.TabStop = False
        '
        'MonthCalendar
        '
        Me.MonthCalendar.Location = New System.Drawing.Point(56, 44)
        Me.MonthCalendar.Name = "MonthCalendar"
        Me.MonthCalendar.TabIndex = 39
        Me.MonthCalendar.Visible = False
        '
        'frmPlanets
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(707, 513)
        Me.Controls.Add(Me.MonthCalendar)
        Me.Controls.Add(Me.altAzGraph)
        Me.Controls.Add(Me.grdPlanets2)
        Me.Controls.Add(Me.CmdReset)
        Me.Controls.Add(Me.CmdAllPlanetVisibility)
        Me.Controls.Add(Me.cmdAddAgenda)
        Me.Controls.Add(Me.b_close)
        Me.Controls.Add(Me.b_call_graph)
        Me.Controls.Add(Me.txtNoPlanetRise)
        Me.Controls.Add(Me.FrameTime)
        Me.Controls.Add(Me.Frame1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.Name = "frmPlanets"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Planets"
        Me.FrameTime.ResumeLayout(False)
        Me.FrameTime.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.UpDownDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdPlanets2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.altAzGraph, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CmdReset As System.Windows.Forms.Button
    Friend WithEvents CmdAllPlanetVisibility As System.Windows.Forms.Button
    Friend WithEvents cmdAddAgenda As System.Windows.Forms.Button
    Friend WithEvents b_close As System.Windows.Forms.Button
    Friend WithEvents b_call_graph As System.Windows.Forms.Button
    Friend WithEvents txtNoPlanetRise As System.Windows.Forms.TextBox
    Friend WithEvents FrameTime As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdShowMonthView As System.Windows.Forms.Button
    Friend WithEvents f_date As System.Windows.Forms.TextBox
    Friend WithEvents b_calculate As System.Windows.Forms.Button
    Friend WithEvents UpDownDate As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents grdPlanets2 As System.Windows.Forms.DataGridView
    Friend WithEvents altAzGraph As System.Windows.Forms.PictureBox
    Friend WithEvents MonthCalendar As System.Windows.Forms.MonthCalendar
    Friend WithEvents f_sun_set As System.Windows.Forms.TextBox
    Friend WithEvents f_sun_rise As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
End Namespace
