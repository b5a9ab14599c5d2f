Namespace astro
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAgenda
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
    Friend WithEvents cmdAddNote As System.Windows.Forms.Button
    Friend WithEvents txtNbrRecs As System.Windows.Forms.TextBox
    Friend WithEvents CmdMarkAsDone As System.Windows.Forms.Button
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents CmdReset As System.Windows.Forms.Button
    Friend WithEvents cmdShowMonthView As System.Windows.Forms.Button
    Friend WithEvents f_date As System.Windows.Forms.TextBox
    Friend WithEvents CmdFind As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents grdDataGrid2 As System.Windows.Forms.DataGridView
    Friend WithEvents MonthCalendar As System.Windows.Forms.MonthCalendar
    Friend WithEvents LblNbrForDate As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdDeleteAllForDate As System.Windows.Forms.Button
    Friend WithEvents cmdDeleteAll As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents cmdFindAllDates As System.Windows.Forms.Button
    Friend WithEvents cmdResetDate As System.Windows.Forms.Button
    Friend WithEvents txtFullNote As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtFullDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAgenda))
        Me.cmdAddNote = New System.Windows.Forms.Button()
        Me.txtNbrRecs = New System.Windows.Forms.TextBox()
        Me.CmdMarkAsDone = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.cmdFindAllDates = New System.Windows.Forms.Button()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.cmdShowMonthView = New System.Windows.Forms.Button()
        Me.f_date = New System.Windows.Forms.TextBox()
        Me.CmdFind = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CmdReset = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.grdDataGrid2 = New System.Windows.Forms.DataGridView()
        Me.MonthCalendar = New System.Windows.Forms.MonthCalendar()
        Me.LblNbrForDate = New System.Windows.Forms.Label()
        Me.cmdDeleteAllForDate = New System.Windows.Forms.Button()
        Me.cmdDeleteAll = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.cmdResetDate = New System.Windows.Forms.Button()
        Me.txtFullNote = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtFullDescription = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Frame1.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdDataGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdAddNote
        '
        Me.cmdAddNote.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddNote.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddNote.Location = New System.Drawing.Point(137, 560)
        Me.cmdAddNote.Name = "cmdAddNote"
        Me.cmdAddNote.Size = New System.Drawing.Size(89, 30)
        Me.cmdAddNote.TabIndex = 14
        Me.cmdAddNote.TabStop = False
        Me.cmdAddNote.Text = "&Add Note"
        Me.cmdAddNote.UseVisualStyleBackColor = False
        '
        'txtNbrRecs
        '
        Me.txtNbrRecs.BackColor = System.Drawing.SystemColors.Control
        Me.txtNbrRecs.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNbrRecs.Location = New System.Drawing.Point(696, 30)
        Me.txtNbrRecs.Name = "txtNbrRecs"
        Me.txtNbrRecs.ReadOnly = True
        Me.txtNbrRecs.Size = New System.Drawing.Size(54, 22)
        Me.txtNbrRecs.TabIndex = 12
        Me.txtNbrRecs.TabStop = False
        '
        'CmdMarkAsDone
        '
        Me.CmdMarkAsDone.BackColor = System.Drawing.SystemColors.Control
        Me.CmdMarkAsDone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdMarkAsDone.Location = New System.Drawing.Point(232, 560)
        Me.CmdMarkAsDone.Name = "CmdMarkAsDone"
        Me.CmdMarkAsDone.Size = New System.Drawing.Size(152, 30)
        Me.CmdMarkAsDone.TabIndex = 6
        Me.CmdMarkAsDone.TabStop = False
        Me.CmdMarkAsDone.Text = "Toggle 'Done?' Value"
        Me.CmdMarkAsDone.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.cmdFindAllDates)
        Me.Frame1.Controls.Add(Me.NumericUpDown1)
        Me.Frame1.Controls.Add(Me.cmdShowMonthView)
        Me.Frame1.Controls.Add(Me.f_date)
        Me.Frame1.Controls.Add(Me.CmdFind)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(5, 1)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(403, 50)
        Me.Frame1.TabIndex = 8
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Find"
        '
        'cmdFindAllDates
        '
        Me.cmdFindAllDates.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFindAllDates.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFindAllDates.Location = New System.Drawing.Point(303, 14)
        Me.cmdFindAllDates.Name = "cmdFindAllDates"
        Me.cmdFindAllDates.Size = New System.Drawing.Size(83, 30)
        Me.cmdFindAllDates.TabIndex = 16
        Me.cmdFindAllDates.TabStop = False
        Me.cmdFindAllDates.Text = "&Find All"
        Me.cmdFindAllDates.UseVisualStyleBackColor = False
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.BackColor = System.Drawing.SystemColors.Window
        Me.NumericUpDown1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NumericUpDown1.Location = New System.Drawing.Point(134, 16)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(18, 22)
        Me.NumericUpDown1.TabIndex = 15
        Me.NumericUpDown1.TabStop = False
        '
        'cmdShowMonthView
        '
        Me.cmdShowMonthView.BackColor = System.Drawing.SystemColors.Control
        Me.cmdShowMonthView.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdShowMonthView.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdShowMonthView.Image = CType(resources.GetObject("cmdShowMonthView.Image"), System.Drawing.Image)
        Me.cmdShowMonthView.Location = New System.Drawing.Point(158, 16)
        Me.cmdShowMonthView.Name = "cmdShowMonthView"
        Me.cmdShowMonthView.Size = New System.Drawing.Size(22, 22)
        Me.cmdShowMonthView.TabIndex = 2
        Me.cmdShowMonthView.TabStop = False
        Me.cmdShowMonthView.UseVisualStyleBackColor = False
        '
        'f_date
        '
        Me.f_date.Location = New System.Drawing.Point(50, 16)
        Me.f_date.Name = "f_date"
        Me.f_date.ReadOnly = True
        Me.f_date.Size = New System.Drawing.Size(78, 22)
        Me.f_date.TabIndex = 14
        '
        'CmdFind
        '
        Me.CmdFind.BackColor = System.Drawing.SystemColors.Control
        Me.CmdFind.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdFind.Location = New System.Drawing.Point(192, 14)
        Me.CmdFind.Name = "CmdFind"
        Me.CmdFind.Size = New System.Drawing.Size(95, 30)
        Me.CmdFind.TabIndex = 3
        Me.CmdFind.TabStop = False
        Me.CmdFind.Text = "&Find By Date"
        Me.CmdFind.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(10, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 20)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Date:"
        '
        'CmdReset
        '
        Me.CmdReset.BackColor = System.Drawing.SystemColors.Control
        Me.CmdReset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdReset.Location = New System.Drawing.Point(767, 12)
        Me.CmdReset.Name = "CmdReset"
        Me.CmdReset.Size = New System.Drawing.Size(67, 30)
        Me.CmdReset.TabIndex = 13
        Me.CmdReset.TabStop = False
        Me.CmdReset.Text = "&Reset"
        Me.CmdReset.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(756, 560)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(74, 30)
        Me.cmdClose.TabIndex = 7
        Me.cmdClose.TabStop = False
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'cmdDelete
        '
        Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.Location = New System.Drawing.Point(390, 560)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(112, 30)
        Me.cmdDelete.TabIndex = 5
        Me.cmdDelete.TabStop = False
        Me.cmdDelete.Text = "&Delete Current"
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'grdDataGrid2
        '
        Me.grdDataGrid2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdDataGrid2.Location = New System.Drawing.Point(5, 57)
        Me.grdDataGrid2.Name = "grdDataGrid2"
        Me.grdDataGrid2.Size = New System.Drawing.Size(831, 282)
        Me.grdDataGrid2.TabIndex = 15
        '
        'MonthCalendar
        '
        Me.MonthCalendar.Location = New System.Drawing.Point(55, 48)
        Me.MonthCalendar.Name = "MonthCalendar"
        Me.MonthCalendar.TabIndex = 40
        Me.MonthCalendar.Visible = False
        '
        'LblNbrForDate
        '
        Me.LblNbrForDate.AutoSize = True
        Me.LblNbrForDate.Location = New System.Drawing.Point(430, 30)
        Me.LblNbrForDate.Name = "LblNbrForDate"
        Me.LblNbrForDate.Size = New System.Drawing.Size(208, 16)
        Me.LblNbrForDate.TabIndex = 41
        Me.LblNbrForDate.Text = "Nbr of agenda records for <date>:"
        '
        'cmdDeleteAllForDate
        '
        Me.cmdDeleteAllForDate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDeleteAllForDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDeleteAllForDate.Location = New System.Drawing.Point(508, 560)
        Me.cmdDeleteAllForDate.Name = "cmdDeleteAllForDate"
        Me.cmdDeleteAllForDate.Size = New System.Drawing.Size(143, 30)
        Me.cmdDeleteAllForDate.TabIndex = 42
        Me.cmdDeleteAllForDate.TabStop = False
        Me.cmdDeleteAllForDate.Text = "Delete All for Date"
        Me.cmdDeleteAllForDate.UseVisualStyleBackColor = False
        '
        'cmdDeleteAll
        '
        Me.cmdDeleteAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDeleteAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDeleteAll.Location = New System.Drawing.Point(657, 560)
        Me.cmdDeleteAll.Name = "cmdDeleteAll"
        Me.cmdDeleteAll.Size = New System.Drawing.Size(93, 30)
        Me.cmdDeleteAll.TabIndex = 43
        Me.cmdDeleteAll.TabStop = False
        Me.cmdDeleteAll.Text = "Delete All"
        Me.cmdDeleteAll.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(430, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(252, 16)
        Me.Label3.TabIndex = 44
        Me.Label3.Text = "Total Nbr of agenda records for all dates:"
        '
        'txtTotal
        '
        Me.txtTotal.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotal.Location = New System.Drawing.Point(696, 5)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(54, 22)
        Me.txtTotal.TabIndex = 45
        Me.txtTotal.TabStop = False
        '
        'cmdResetDate
        '
        Me.cmdResetDate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdResetDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdResetDate.Location = New System.Drawing.Point(42, 560)
        Me.cmdResetDate.Name = "cmdResetDate"
        Me.cmdResetDate.Size = New System.Drawing.Size(89, 30)
        Me.cmdResetDate.TabIndex = 46
        Me.cmdResetDate.TabStop = False
        Me.cmdResetDate.Text = "&Reset Date"
        Me.cmdResetDate.UseVisualStyleBackColor = False
        '
        'txtFullNote
        '
        Me.txtFullNote.Location = New System.Drawing.Point(7, 364)
        Me.txtFullNote.Multiline = True
        Me.txtFullNote.Name = "txtFullNote"
        Me.txtFullNote.ReadOnly = True
        Me.txtFullNote.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.txtFullNote.Size = New System.Drawing.Size(825, 71)
        Me.txtFullNote.TabIndex = 47
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 345)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(173, 16)
        Me.Label2.TabIndex = 48
        Me.Label2.Text = "Observation Note - Full Text"
        '
        'txtFullDescription
        '
        Me.txtFullDescription.Location = New System.Drawing.Point(8, 467)
        Me.txtFullDescription.Multiline = True
        Me.txtFullDescription.Name = "txtFullDescription"
        Me.txtFullDescription.ReadOnly = True
        Me.txtFullDescription.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.txtFullDescription.Size = New System.Drawing.Size(825, 71)
        Me.txtFullDescription.TabIndex = 49
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 448)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(178, 16)
        Me.Label4.TabIndex = 50
        Me.Label4.Text = "Object Description - Full Text"
        '
        'frmAgenda
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(842, 593)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtFullDescription)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtFullNote)
        Me.Controls.Add(Me.cmdResetDate)
        Me.Controls.Add(Me.txtTotal)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmdDeleteAll)
        Me.Controls.Add(Me.cmdDeleteAllForDate)
        Me.Controls.Add(Me.LblNbrForDate)
        Me.Controls.Add(Me.MonthCalendar)
        Me.Controls.Add(Me.CmdReset)
        Me.Controls.Add(Me.grdDataGrid2)
        Me.Controls.Add(Me.cmdAddNote)
        Me.Controls.Add(Me.txtNbrRecs)
        Me.Controls.Add(Me.CmdMarkAsDone)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdDelete)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmAgenda"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Observation Agenda"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdDataGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
