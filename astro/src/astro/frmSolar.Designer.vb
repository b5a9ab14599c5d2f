Namespace astro
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSolar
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSolar))
        Me.CmdReset = New System.Windows.Forms.Button
        Me.PicSolar = New System.Windows.Forms.PictureBox
        Me.FrameTime = New System.Windows.Forms.GroupBox
        Me.txtSunSet = New System.Windows.Forms.TextBox
        Me.txtSunRise = New System.Windows.Forms.TextBox
        Me.txtAstroSet = New System.Windows.Forms.TextBox
        Me.txtAstroRise = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Framecalc = New System.Windows.Forms.GroupBox
        Me.cmdCalculate = New System.Windows.Forms.Button
        Me.f_date = New System.Windows.Forms.TextBox
        Me.cmdShowMonthView = New System.Windows.Forms.Button
        Me.UpDownDate = New System.Windows.Forms.NumericUpDown
        Me.Label9 = New System.Windows.Forms.Label
        Me.b_close = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblKey4 = New System.Windows.Forms.Label
        Me.LblKey2 = New System.Windows.Forms.Label
        Me.lblKey3 = New System.Windows.Forms.Label
        Me.lblKey1 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MonthCalendar = New System.Windows.Forms.MonthCalendar
        CType(Me.PicSolar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameTime.SuspendLayout()
        Me.Framecalc.SuspendLayout()
        CType(Me.UpDownDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CmdReset
        '
        Me.CmdReset.BackColor = System.Drawing.SystemColors.Control
        Me.CmdReset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdReset.Location = New System.Drawing.Point(628, 24)
        Me.CmdReset.Name = "CmdReset"
        Me.CmdReset.Size = New System.Drawing.Size(67, 30)
        Me.CmdReset.TabIndex = 24
        Me.CmdReset.TabStop = False
        Me.CmdReset.Text = "&Reset"
        Me.ToolTip1.SetToolTip(Me.CmdReset, "Reset screen back to today")
        Me.CmdReset.UseVisualStyleBackColor = False
        '
        'PicSolar
        '
        Me.PicSolar.BackColor = System.Drawing.Color.Beige
        Me.PicSolar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicSolar.Location = New System.Drawing.Point(10, 81)
        Me.PicSolar.Name = "PicSolar"
        Me.PicSolar.Size = New System.Drawing.Size(685, 209)
        Me.PicSolar.TabIndex = 18
        Me.PicSolar.TabStop = False
        '
        'FrameTime
        '
        Me.FrameTime.BackColor = System.Drawing.SystemColors.Control
        Me.FrameTime.Controls.Add(Me.txtSunSet)
        Me.FrameTime.Controls.Add(Me.txtSunRise)
        Me.FrameTime.Controls.Add(Me.txtAstroSet)
        Me.FrameTime.Controls.Add(Me.txtAstroRise)
        Me.FrameTime.Controls.Add(Me.Label1)
        Me.FrameTime.Controls.Add(Me.Label2)
        Me.FrameTime.Controls.Add(Me.Label3)
        Me.FrameTime.Controls.Add(Me.Label4)
        Me.FrameTime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameTime.Location = New System.Drawing.Point(270, 1)
        Me.FrameTime.Name = "FrameTime"
        Me.FrameTime.Size = New System.Drawing.Size(351, 74)
        Me.FrameTime.TabIndex = 6
        Me.FrameTime.TabStop = False
        Me.FrameTime.Text = "Rise / Set Times UT"
        '
        'txtSunSet
        '
        Me.txtSunSet.BackColor = System.Drawing.SystemColors.Control
        Me.txtSunSet.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSunSet.Location = New System.Drawing.Point(73, 19)
        Me.txtSunSet.Name = "txtSunSet"
        Me.txtSunSet.ReadOnly = True
        Me.txtSunSet.Size = New System.Drawing.Size(43, 22)
        Me.txtSunSet.TabIndex = 10
        Me.txtSunSet.TabStop = False
        '
        'txtSunRise
        '
        Me.txtSunRise.BackColor = System.Drawing.SystemColors.Control
        Me.txtSunRise.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSunRise.Location = New System.Drawing.Point(73, 43)
        Me.txtSunRise.Name = "txtSunRise"
        Me.txtSunRise.ReadOnly = True
        Me.txtSunRise.Size = New System.Drawing.Size(43, 22)
        Me.txtSunRise.TabIndex = 9
        Me.txtSunRise.TabStop = False
        '
        'txtAstroSet
        '
        Me.txtAstroSet.BackColor = System.Drawing.SystemColors.Control
        Me.txtAstroSet.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAstroSet.Location = New System.Drawing.Point(297, 19)
        Me.txtAstroSet.Name = "txtAstroSet"
        Me.txtAstroSet.ReadOnly = True
        Me.txtAstroSet.Size = New System.Drawing.Size(43, 22)
        Me.txtAstroSet.TabIndex = 8
        Me.txtAstroSet.TabStop = False
        '
        'txtAstroRise
        '
        Me.txtAstroRise.BackColor = System.Drawing.SystemColors.Control
        Me.txtAstroRise.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAstroRise.Location = New System.Drawing.Point(297, 43)
        Me.txtAstroRise.Name = "txtAstroRise"
        Me.txtAstroRise.ReadOnly = True
        Me.txtAstroRise.Size = New System.Drawing.Size(43, 22)
        Me.txtAstroRise.TabIndex = 7
        Me.txtAstroRise.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(10, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 19)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Sun Set:"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(10, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 17)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Sun Rise:"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(131, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(164, 17)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Astronomical Twilight Set:"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(131, 46)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(173, 17)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Astronomical Twilight Rise:"
        '
        'Framecalc
        '
        Me.Framecalc.BackColor = System.Drawing.SystemColors.Control
        Me.Framecalc.Controls.Add(Me.cmdCalculate)
        Me.Framecalc.Controls.Add(Me.f_date)
        Me.Framecalc.Controls.Add(Me.cmdShowMonthView)
        Me.Framecalc.Controls.Add(Me.UpDownDate)
        Me.Framecalc.Controls.Add(Me.Label9)
        Me.Framecalc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Framecalc.Location = New System.Drawing.Point(7, 1)
        Me.Framecalc.Name = "Framecalc"
        Me.Framecalc.Size = New System.Drawing.Size(251, 74)
        Me.Framecalc.TabIndex = 1
        Me.Framecalc.TabStop = False
        Me.Framecalc.Text = "Calculate Times"
        '
        'cmdCalculate
        '
        Me.cmdCalculate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCalculate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCalculate.Location = New System.Drawing.Point(175, 24)
        Me.cmdCalculate.Name = "cmdCalculate"
        Me.cmdCalculate.Size = New System.Drawing.Size(67, 30)
        Me.cmdCalculate.TabIndex = 5
        Me.cmdCalculate.TabStop = False
        Me.cmdCalculate.Text = "&Draw"
        Me.ToolTip1.SetToolTip(Me.cmdCalculate, "Calculate sun rise & set data date shown")
        Me.cmdCalculate.UseVisualStyleBackColor = False
        '
        'f_date
        '
        Me.f_date.Location = New System.Drawing.Point(51, 28)
        Me.f_date.Name = "f_date"
        Me.f_date.ReadOnly = True
        Me.f_date.Size = New System.Drawing.Size(75, 22)
        Me.f_date.TabIndex = 6
        '
        'cmdShowMonthView
        '
        Me.cmdShowMonthView.BackColor = System.Drawing.SystemColors.Control
        Me.cmdShowMonthView.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdShowMonthView.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdShowMonthView.Image = CType(resources.GetObject("cmdShowMonthView.Image"), System.Drawing.Image)
        Me.cmdShowMonthView.Location = New System.Drawing.Point(148, 28)
        Me.cmdShowMonthView.Name = "cmdShowMonthView"
        Me.cmdShowMonthView.Size = New System.Drawing.Size(22, 22)
        Me.cmdShowMonthView.TabIndex = 2
        Me.cmdShowMonthView.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmdShowMonthView, "Show Calendar")
        Me.cmdShowMonthView.UseVisualStyleBackColor = False
        '
        'UpDownDate
        '
        Me.UpDownDate.BackColor = System.Drawing.SystemColors.Window
        Me.UpDownDate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.UpDownDate.Location = New System.Drawing.Point(126, 28)
        Me.UpDownDate.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UpDownDate.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.UpDownDate.Name = "UpDownDate"
        Me.UpDownDate.Size = New System.Drawing.Size(19, 22)
        Me.UpDownDate.TabIndex = 4
        Me.UpDownDate.TabStop = False
        Me.ToolTip1.SetToolTip(Me.UpDownDate, "Increment / Decrement date by 1 day")
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(9, 28)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(47, 20)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Date:"
        '
        'b_close
        '
        Me.b_close.BackColor = System.Drawing.SystemColors.Control
        Me.b_close.ForeColor = System.Drawing.SystemColors.ControlText
        Me.b_close.Location = New System.Drawing.Point(628, 296)
        Me.b_close.Name = "b_close"
        Me.b_close.Size = New System.Drawing.Size(67, 30)
        Me.b_close.TabIndex = 0
        Me.b_close.TabStop = False
        Me.b_close.Text = "&Close"
        Me.ToolTip1.SetToolTip(Me.b_close, "Close this screen")
        Me.b_close.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(464, 296)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 30)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Darkness"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblKey4
        '
        Me.lblKey4.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblKey4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblKey4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKey4.Location = New System.Drawing.Point(329, 296)
        Me.lblKey4.Name = "lblKey4"
        Me.lblKey4.Size = New System.Drawing.Size(134, 30)
        Me.lblKey4.TabIndex = 22
        Me.lblKey4.Text = "Astronomical Twilight"
        Me.lblKey4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblKey2
        '
        Me.LblKey2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblKey2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblKey2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LblKey2.Location = New System.Drawing.Point(96, 296)
        Me.LblKey2.Name = "LblKey2"
        Me.LblKey2.Size = New System.Drawing.Size(108, 30)
        Me.LblKey2.TabIndex = 21
        Me.LblKey2.Text = "Civil Twilight"
        Me.LblKey2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblKey3
        '
        Me.lblKey3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblKey3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblKey3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKey3.Location = New System.Drawing.Point(206, 296)
        Me.lblKey3.Name = "lblKey3"
        Me.lblKey3.Size = New System.Drawing.Size(121, 30)
        Me.lblKey3.TabIndex = 20
        Me.lblKey3.Text = "Nautical Twilight"
        Me.lblKey3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblKey1
        '
        Me.lblKey1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblKey1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblKey1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKey1.Location = New System.Drawing.Point(7, 296)
        Me.lblKey1.Name = "lblKey1"
        Me.lblKey1.Size = New System.Drawing.Size(88, 30)
        Me.lblKey1.TabIndex = 19
        Me.lblKey1.Text = "Daylight"
        Me.lblKey1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'MonthCalendar
        '
        Me.MonthCalendar.Location = New System.Drawing.Point(58, 58)
        Me.MonthCalendar.Name = "MonthCalendar"
        Me.MonthCalendar.TabIndex = 25
        Me.MonthCalendar.Visible = False
        '
        'frmSolar
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(700, 329)
        Me.Controls.Add(Me.MonthCalendar)
        Me.Controls.Add(Me.CmdReset)
        Me.Controls.Add(Me.PicSolar)
        Me.Controls.Add(Me.FrameTime)
        Me.Controls.Add(Me.Framecalc)
        Me.Controls.Add(Me.b_close)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblKey4)
        Me.Controls.Add(Me.LblKey2)
        Me.Controls.Add(Me.lblKey3)
        Me.Controls.Add(Me.lblKey1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmSolar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Sun Rise & Set"
        CType(Me.PicSolar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameTime.ResumeLayout(False)
        Me.FrameTime.PerformLayout()
        Me.Framecalc.ResumeLayout(False)
        Me.Framecalc.PerformLayout()
        CType(Me.UpDownDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CmdReset As System.Windows.Forms.Button
    Friend WithEvents PicSolar As System.Windows.Forms.PictureBox
    Friend WithEvents FrameTime As System.Windows.Forms.GroupBox
    Friend WithEvents txtSunSet As System.Windows.Forms.TextBox
    Friend WithEvents txtSunRise As System.Windows.Forms.TextBox
    Friend WithEvents txtAstroSet As System.Windows.Forms.TextBox
    Friend WithEvents txtAstroRise As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Framecalc As System.Windows.Forms.GroupBox
    Friend WithEvents cmdCalculate As System.Windows.Forms.Button
    Friend WithEvents f_date As System.Windows.Forms.TextBox
    Friend WithEvents cmdShowMonthView As System.Windows.Forms.Button
    Friend WithEvents UpDownDate As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents b_close As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblKey4 As System.Windows.Forms.Label
    Friend WithEvents LblKey2 As System.Windows.Forms.Label
    Friend WithEvents lblKey3 As System.Windows.Forms.Label
    Friend WithEvents lblKey1 As System.Windows.Forms.Label
    Friend WithEvents MonthCalendar As System.Windows.Forms.MonthCalendar
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
End Namespace
