Namespace astro
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWhatsVisible
    Inherits System.Windows.Forms.Form

    'The components variable is required by the Windows Form Designer.
    Private components As System.ComponentModel.IContainer

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents FrameTime As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents b_clear As System.Windows.Forms.Button
    Friend WithEvents Frame4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents fTime As System.Windows.Forms.TextBox
    Friend WithEvents cmdShowMonthView As System.Windows.Forms.Button
    Friend WithEvents UpDownDate As System.Windows.Forms.NumericUpDown
    Friend WithEvents UpDownTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdNGCFilter As System.Windows.Forms.Button
    Friend WithEvents chkPlanets As System.Windows.Forms.CheckBox
    Friend WithEvents chkNGC As System.Windows.Forms.CheckBox
    Friend WithEvents chkBestObjects As System.Windows.Forms.CheckBox
    Friend WithEvents chkCaldwell As System.Windows.Forms.CheckBox
    Friend WithEvents chkMessier As System.Windows.Forms.CheckBox
    Friend WithEvents CmdFind As System.Windows.Forms.Button
    Friend WithEvents f_findMinAlt As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents b_visibility As System.Windows.Forms.Button
    Friend WithEvents b_close As System.Windows.Forms.Button
    Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
    Friend WithEvents GrdVisible2 As System.Windows.Forms.DataGridView
    Friend WithEvents MonthCalendar As System.Windows.Forms.MonthCalendar
    Friend WithEvents f_date As System.Windows.Forms.TextBox
    Friend WithEvents f_sun_set As System.Windows.Forms.TextBox
    Friend WithEvents f_sun_rise As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalFound As System.Windows.Forms.TextBox
    Friend WithEvents altAzGraph As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWhatsVisible))
        Me.FrameTime = New System.Windows.Forms.GroupBox()
        Me.f_sun_set = New System.Windows.Forms.TextBox()
        Me.f_sun_rise = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.b_clear = New System.Windows.Forms.Button()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.txtNotes = New System.Windows.Forms.TextBox()
        Me.f_date = New System.Windows.Forms.TextBox()
        Me.fTime = New System.Windows.Forms.TextBox()
        Me.cmdShowMonthView = New System.Windows.Forms.Button()
        Me.UpDownDate = New System.Windows.Forms.NumericUpDown()
        Me.UpDownTime = New System.Windows.Forms.NumericUpDown()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTotalFound = New System.Windows.Forms.TextBox()
        Me.cmdNGCFilter = New System.Windows.Forms.Button()
        Me.chkPlanets = New System.Windows.Forms.CheckBox()
        Me.chkNGC = New System.Windows.Forms.CheckBox()
        Me.chkBestObjects = New System.Windows.Forms.CheckBox()
        Me.chkCaldwell = New System.Windows.Forms.CheckBox()
        Me.chkMessier = New System.Windows.Forms.CheckBox()
        Me.CmdFind = New System.Windows.Forms.Button()
        Me.f_findMinAlt = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.b_visibility = New System.Windows.Forms.Button()
        Me.b_close = New System.Windows.Forms.Button()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.MonthCalendar = New System.Windows.Forms.MonthCalendar()
        Me.GrdVisible2 = New System.Windows.Forms.DataGridView()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.altAzGraph = New System.Windows.Forms.PictureBox()
        Me.FrameTime.SuspendLayout()
        Me.Frame4.SuspendLayout()
        CType(Me.UpDownDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDownTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        CType(Me.GrdVisible2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.altAzGraph, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FrameTime
        '
        Me.FrameTime.BackColor = System.Drawing.SystemColors.Control
        Me.FrameTime.Controls.Add(Me.f_sun_set)
        Me.FrameTime.Controls.Add(Me.f_sun_rise)
        Me.FrameTime.Controls.Add(Me.Label3)
        Me.FrameTime.Controls.Add(Me.Label4)
        Me.FrameTime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameTime.Location = New System.Drawing.Point(625, 4)
        Me.FrameTime.Name = "FrameTime"
        Me.FrameTime.Size = New System.Drawing.Size(148, 107)
        Me.FrameTime.TabIndex = 29
        Me.FrameTime.TabStop = False
        Me.FrameTime.Text = "Sun Set && Rise Local"
        '
        'f_sun_set
        '
        Me.f_sun_set.Location = New System.Drawing.Point(49, 44)
        Me.f_sun_set.Name = "f_sun_set"
        Me.f_sun_set.ReadOnly = True
        Me.f_sun_set.Size = New System.Drawing.Size(48, 22)
        Me.f_sun_set.TabIndex = 41
        Me.f_sun_set.TabStop = False
        '
        'f_sun_rise
        '
        Me.f_sun_rise.Location = New System.Drawing.Point(49, 21)
        Me.f_sun_rise.Name = "f_sun_rise"
        Me.f_sun_rise.ReadOnly = True
        Me.f_sun_rise.Size = New System.Drawing.Size(48, 22)
        Me.f_sun_rise.TabIndex = 40
        Me.f_sun_rise.TabStop = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(10, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 19)
        Me.Label3.TabIndex = 33
        Me.Label3.Text = "Rise:"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(16, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 18)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "Set:"
        '
        'b_clear
        '
        Me.b_clear.BackColor = System.Drawing.SystemColors.Control
        Me.b_clear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.b_clear.Location = New System.Drawing.Point(518, 65)
        Me.b_clear.Name = "b_clear"
        Me.b_clear.Size = New System.Drawing.Size(82, 30)
        Me.b_clear.TabIndex = 28
        Me.b_clear.TabStop = False
        Me.b_clear.Text = "&Reset"
        Me.ToolTip1.SetToolTip(Me.b_clear, "Clear all fields for a new search")
        Me.b_clear.UseVisualStyleBackColor = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.txtNotes)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(6, 376)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(765, 69)
        Me.Frame4.TabIndex = 18
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Description"
        '
        'txtNotes
        '
        Me.txtNotes.BackColor = System.Drawing.SystemColors.Control
        Me.txtNotes.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNotes.Location = New System.Drawing.Point(8, 17)
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.ReadOnly = True
        Me.txtNotes.Size = New System.Drawing.Size(746, 42)
        Me.txtNotes.TabIndex = 9
        Me.txtNotes.TabStop = False
        '
        'f_date
        '
        Me.f_date.Location = New System.Drawing.Point(88, 49)
        Me.f_date.Name = "f_date"
        Me.f_date.ReadOnly = True
        Me.f_date.Size = New System.Drawing.Size(75, 22)
        Me.f_date.TabIndex = 36
        Me.f_date.TabStop = False
        '
        'fTime
        '
        Me.fTime.BackColor = System.Drawing.SystemColors.Control
        Me.fTime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fTime.Location = New System.Drawing.Point(88, 75)
        Me.fTime.Name = "fTime"
        Me.fTime.ReadOnly = True
        Me.fTime.Size = New System.Drawing.Size(50, 22)
        Me.fTime.TabIndex = 7
        Me.fTime.TabStop = False
        Me.ToolTip1.SetToolTip(Me.fTime, "Time for constellation display")
        '
        'cmdShowMonthView
        '
        Me.cmdShowMonthView.BackColor = System.Drawing.SystemColors.Control
        Me.cmdShowMonthView.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdShowMonthView.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdShowMonthView.Image = CType(resources.GetObject("cmdShowMonthView.Image"), System.Drawing.Image)
        Me.cmdShowMonthView.Location = New System.Drawing.Point(186, 49)
        Me.cmdShowMonthView.Name = "cmdShowMonthView"
        Me.cmdShowMonthView.Size = New System.Drawing.Size(22, 22)
        Me.cmdShowMonthView.TabIndex = 19
        Me.cmdShowMonthView.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmdShowMonthView, "Show Calendar")
        Me.cmdShowMonthView.UseVisualStyleBackColor = False
        '
        'UpDownDate
        '
        Me.UpDownDate.Location = New System.Drawing.Point(164, 49)
        Me.UpDownDate.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UpDownDate.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.UpDownDate.Name = "UpDownDate"
        Me.UpDownDate.Size = New System.Drawing.Size(20, 22)
        Me.UpDownDate.TabIndex = 17
        Me.UpDownDate.TabStop = False
        Me.ToolTip1.SetToolTip(Me.UpDownDate, "Increment / decrement date by 1 day")
        '
        'UpDownTime
        '
        Me.UpDownTime.Increment = New Decimal(New Integer() {15, 0, 0, 0})
        Me.UpDownTime.Location = New System.Drawing.Point(143, 75)
        Me.UpDownTime.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.UpDownTime.Minimum = New Decimal(New Integer() {15, 0, 0, -2147483648})
        Me.UpDownTime.Name = "UpDownTime"
        Me.UpDownTime.Size = New System.Drawing.Size(20, 22)
        Me.UpDownTime.TabIndex = 35
        Me.UpDownTime.TabStop = False
        Me.ToolTip1.SetToolTip(Me.UpDownTime, "Increment / Decrement time by 15 mins")
        Me.UpDownTime.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Left
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Label7)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.UpDownTime)
        Me.Frame1.Controls.Add(Me.f_date)
        Me.Frame1.Controls.Add(Me.fTime)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.cmdShowMonthView)
        Me.Frame1.Controls.Add(Me.txtTotalFound)
        Me.Frame1.Controls.Add(Me.UpDownDate)
        Me.Frame1.Controls.Add(Me.b_clear)
        Me.Frame1.Controls.Add(Me.cmdNGCFilter)
        Me.Frame1.Controls.Add(Me.chkPlanets)
        Me.Frame1.Controls.Add(Me.chkNGC)
        Me.Frame1.Controls.Add(Me.chkBestObjects)
        Me.Frame1.Controls.Add(Me.chkCaldwell)
        Me.Frame1.Controls.Add(Me.chkMessier)
        Me.Frame1.Controls.Add(Me.CmdFind)
        Me.Frame1.Controls.Add(Me.f_findMinAlt)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(7, 4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(612, 107)
        Me.Frame1.TabIndex = 13
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Find Objects For Specified Date && Time"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(122, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(62, 22)
        Me.Label7.TabIndex = 42
        Me.Label7.Text = "degrees"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(7, 78)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 27)
        Me.Label6.TabIndex = 41
        Me.Label6.Text = "and time:"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(7, 50)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 27)
        Me.Label5.TabIndex = 40
        Me.Label5.Text = "at date:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(329, 74)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(98, 16)
        Me.Label2.TabIndex = 39
        Me.Label2.Text = "Objects Found:"
        '
        'txtTotalFound
        '
        Me.txtTotalFound.Location = New System.Drawing.Point(431, 71)
        Me.txtTotalFound.Name = "txtTotalFound"
        Me.txtTotalFound.ReadOnly = True
        Me.txtTotalFound.Size = New System.Drawing.Size(79, 22)
        Me.txtTotalFound.TabIndex = 30
        Me.txtTotalFound.TabStop = False
        '
        'cmdNGCFilter
        '
        Me.cmdNGCFilter.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNGCFilter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdNGCFilter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNGCFilter.Location = New System.Drawing.Point(518, 26)
        Me.cmdNGCFilter.Name = "cmdNGCFilter"
        Me.cmdNGCFilter.Size = New System.Drawing.Size(82, 30)
        Me.cmdNGCFilter.TabIndex = 34
        Me.cmdNGCFilter.TabStop = False
        Me.cmdNGCFilter.Text = "&NGC Filter"
        Me.ToolTip1.SetToolTip(Me.cmdNGCFilter, "Execute query")
        Me.cmdNGCFilter.UseVisualStyleBackColor = False
        '
        'chkPlanets
        '
        Me.chkPlanets.BackColor = System.Drawing.SystemColors.Control
        Me.chkPlanets.Checked = True
        Me.chkPlanets.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPlanets.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPlanets.Location = New System.Drawing.Point(329, 23)
        Me.chkPlanets.Name = "chkPlanets"
        Me.chkPlanets.Size = New System.Drawing.Size(78, 20)
        Me.chkPlanets.TabIndex = 4
        Me.chkPlanets.Text = "Planets"
        Me.chkPlanets.UseVisualStyleBackColor = False
        '
        'chkNGC
        '
        Me.chkNGC.BackColor = System.Drawing.SystemColors.Control
        Me.chkNGC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkNGC.Location = New System.Drawing.Point(329, 49)
        Me.chkNGC.Name = "chkNGC"
        Me.chkNGC.Size = New System.Drawing.Size(60, 20)
        Me.chkNGC.TabIndex = 5
        Me.chkNGC.Text = "NGC"
        Me.chkNGC.UseVisualStyleBackColor = False
        '
        'chkBestObjects
        '
        Me.chkBestObjects.BackColor = System.Drawing.SystemColors.Control
        Me.chkBestObjects.Checked = True
        Me.chkBestObjects.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBestObjects.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkBestObjects.Location = New System.Drawing.Point(219, 73)
        Me.chkBestObjects.Name = "chkBestObjects"
        Me.chkBestObjects.Size = New System.Drawing.Size(104, 20)
        Me.chkBestObjects.TabIndex = 3
        Me.chkBestObjects.Text = "Best Objects"
        Me.chkBestObjects.UseVisualStyleBackColor = False
        '
        'chkCaldwell
        '
        Me.chkCaldwell.BackColor = System.Drawing.SystemColors.Control
        Me.chkCaldwell.Checked = True
        Me.chkCaldwell.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCaldwell.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCaldwell.Location = New System.Drawing.Point(219, 49)
        Me.chkCaldwell.Name = "chkCaldwell"
        Me.chkCaldwell.Size = New System.Drawing.Size(113, 20)
        Me.chkCaldwell.TabIndex = 2
        Me.chkCaldwell.Text = "Caldwell"
        Me.chkCaldwell.UseVisualStyleBackColor = False
        '
        'chkMessier
        '
        Me.chkMessier.BackColor = System.Drawing.SystemColors.Control
        Me.chkMessier.Checked = True
        Me.chkMessier.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMessier.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMessier.Location = New System.Drawing.Point(219, 23)
        Me.chkMessier.Name = "chkMessier"
        Me.chkMessier.Size = New System.Drawing.Size(104, 20)
        Me.chkMessier.TabIndex = 1
        Me.chkMessier.Text = "Messier"
        Me.chkMessier.UseVisualStyleBackColor = False
        '
        'CmdFind
        '
        Me.CmdFind.BackColor = System.Drawing.SystemColors.Control
        Me.CmdFind.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CmdFind.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdFind.Location = New System.Drawing.Point(428, 26)
        Me.CmdFind.Name = "CmdFind"
        Me.CmdFind.Size = New System.Drawing.Size(82, 30)
        Me.CmdFind.TabIndex = 14
        Me.CmdFind.TabStop = False
        Me.CmdFind.Text = "&Find"
        Me.ToolTip1.SetToolTip(Me.CmdFind, "Execute query")
        Me.CmdFind.UseVisualStyleBackColor = False
        '
        'f_findMinAlt
        '
        Me.f_findMinAlt.BackColor = System.Drawing.SystemColors.Window
        Me.f_findMinAlt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.f_findMinAlt.Location = New System.Drawing.Point(87, 23)
        Me.f_findMinAlt.MaxLength = 2
        Me.f_findMinAlt.Name = "f_findMinAlt"
        Me.f_findMinAlt.Size = New System.Drawing.Size(31, 22)
        Me.f_findMinAlt.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.f_findMinAlt, "Enter minimum altitude")
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(7, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 27)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Min Altitude:"
        '
        'b_visibility
        '
        Me.b_visibility.BackColor = System.Drawing.SystemColors.Control
        Me.b_visibility.ForeColor = System.Drawing.SystemColors.ControlText
        Me.b_visibility.Location = New System.Drawing.Point(606, 667)
        Me.b_visibility.Name = "b_visibility"
        Me.b_visibility.Size = New System.Drawing.Size(81, 30)
        Me.b_visibility.TabIndex = 11
        Me.b_visibility.TabStop = False
        Me.b_visibility.Text = "&Visibility"
        Me.ToolTip1.SetToolTip(Me.b_visibility, "Show visibility for current Messier Object")
        Me.b_visibility.UseVisualStyleBackColor = False
        '
        'b_close
        '
        Me.b_close.BackColor = System.Drawing.SystemColors.Control
        Me.b_close.ForeColor = System.Drawing.SystemColors.ControlText
        Me.b_close.Location = New System.Drawing.Point(692, 667)
        Me.b_close.Name = "b_close"
        Me.b_close.Size = New System.Drawing.Size(81, 30)
        Me.b_close.TabIndex = 10
        Me.b_close.TabStop = False
        Me.b_close.Text = "&Close"
        Me.b_close.UseVisualStyleBackColor = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.MonthCalendar)
        Me.Frame3.Controls.Add(Me.GrdVisible2)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(5, 117)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(768, 256)
        Me.Frame3.TabIndex = 12
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Objects"
        '
        'MonthCalendar
        '
        Me.MonthCalendar.Location = New System.Drawing.Point(89, -8)
        Me.MonthCalendar.Name = "MonthCalendar"
        Me.MonthCalendar.TabIndex = 45
        Me.MonthCalendar.Visible = False
        '
        'GrdVisible2
        '
        Me.GrdVisible2.AllowUserToAddRows = False
        Me.GrdVisible2.AllowUserToDeleteRows = False
        Me.GrdVisible2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdVisible2.Location = New System.Drawing.Point(11, 16)
        Me.GrdVisible2.Name = "GrdVisible2"
        Me.GrdVisible2.Size = New System.Drawing.Size(744, 227)
        Me.GrdVisible2.TabIndex = 0
        '
        'altAzGraph
        '
        Me.altAzGraph.Location = New System.Drawing.Point(7, 449)
        Me.altAzGraph.Name = "altAzGraph"
        Me.altAzGraph.Size = New System.Drawing.Size(764, 212)
        Me.altAzGraph.TabIndex = 38
        Me.altAzGraph.TabStop = False
        '
        'frmWhatsVisible
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(783, 702)
        Me.Controls.Add(Me.altAzGraph)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.b_visibility)
        Me.Controls.Add(Me.b_close)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.FrameTime)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmWhatsVisible"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "What's Visible"
        Me.FrameTime.ResumeLayout(False)
        Me.FrameTime.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        CType(Me.UpDownDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDownTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        CType(Me.GrdVisible2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.altAzGraph, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
