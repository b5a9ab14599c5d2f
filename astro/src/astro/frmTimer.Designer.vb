Namespace astro
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTimer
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

    Friend WithEvents cmdSetZero As System.Windows.Forms.Button
    Friend WithEvents cmdRest As System.Windows.Forms.Button
    Friend WithEvents cmdTimer As System.Windows.Forms.Button
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkPlayZero As System.Windows.Forms.CheckBox
    Friend WithEvents rgDownUp_0 As System.Windows.Forms.RadioButton
    Friend WithEvents rgDownUp_1 As System.Windows.Forms.RadioButton
    Friend WithEvents Tmr As System.Windows.Forms.Timer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.cmdSetZero = New System.Windows.Forms.Button()
        Me.cmdRest = New System.Windows.Forms.Button()
        Me.cmdTimer = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.ChkPlayZero = New System.Windows.Forms.CheckBox()
        Me.rgDownUp_0 = New System.Windows.Forms.RadioButton()
        Me.rgDownUp_1 = New System.Windows.Forms.RadioButton()
        Me.Tmr = New System.Windows.Forms.Timer(Me.components)
        Me.txtTime = New System.Windows.Forms.MaskedTextBox()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdSetZero
        '
        Me.cmdSetZero.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSetZero.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSetZero.Location = New System.Drawing.Point(191, 94)
        Me.cmdSetZero.Name = "cmdSetZero"
        Me.cmdSetZero.Size = New System.Drawing.Size(138, 27)
        Me.cmdSetZero.TabIndex = 7
        Me.cmdSetZero.TabStop = False
        Me.cmdSetZero.Text = "Set to &Zero"
        Me.cmdSetZero.UseVisualStyleBackColor = False
        '
        'cmdRest
        '
        Me.cmdRest.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRest.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRest.Location = New System.Drawing.Point(191, 62)
        Me.cmdRest.Name = "cmdRest"
        Me.cmdRest.Size = New System.Drawing.Size(138, 27)
        Me.cmdRest.TabIndex = 6
        Me.cmdRest.TabStop = False
        Me.cmdRest.Text = "&Reset to Last Time"
        Me.cmdRest.UseVisualStyleBackColor = False
        '
        'cmdTimer
        '
        Me.cmdTimer.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTimer.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdTimer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTimer.Location = New System.Drawing.Point(191, 9)
        Me.cmdTimer.Name = "cmdTimer"
        Me.cmdTimer.Size = New System.Drawing.Size(138, 37)
        Me.cmdTimer.TabIndex = 5
        Me.cmdTimer.TabStop = False
        Me.cmdTimer.Text = "&Start"
        Me.cmdTimer.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.ChkPlayZero)
        Me.Frame1.Controls.Add(Me.rgDownUp_0)
        Me.Frame1.Controls.Add(Me.rgDownUp_1)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(6, 57)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(173, 98)
        Me.Frame1.TabIndex = 4
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Timer Parameters"
        '
        'ChkPlayZero
        '
        Me.ChkPlayZero.BackColor = System.Drawing.SystemColors.Control
        Me.ChkPlayZero.Checked = True
        Me.ChkPlayZero.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkPlayZero.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkPlayZero.Location = New System.Drawing.Point(9, 70)
        Me.ChkPlayZero.Name = "ChkPlayZero"
        Me.ChkPlayZero.Size = New System.Drawing.Size(158, 19)
        Me.ChkPlayZero.TabIndex = 3
        Me.ChkPlayZero.Text = "Play sound when zero"
        Me.ChkPlayZero.UseVisualStyleBackColor = False
        '
        'rgDownUp_0
        '
        Me.rgDownUp_0.BackColor = System.Drawing.SystemColors.Control
        Me.rgDownUp_0.Checked = True
        Me.rgDownUp_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rgDownUp_0.Location = New System.Drawing.Point(9, 17)
        Me.rgDownUp_0.Name = "rgDownUp_0"
        Me.rgDownUp_0.Size = New System.Drawing.Size(105, 25)
        Me.rgDownUp_0.TabIndex = 1
        Me.rgDownUp_0.TabStop = True
        Me.rgDownUp_0.Text = "Count &Down"
        Me.rgDownUp_0.UseVisualStyleBackColor = False
        '
        'rgDownUp_1
        '
        Me.rgDownUp_1.BackColor = System.Drawing.SystemColors.Control
        Me.rgDownUp_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rgDownUp_1.Location = New System.Drawing.Point(9, 42)
        Me.rgDownUp_1.Name = "rgDownUp_1"
        Me.rgDownUp_1.Size = New System.Drawing.Size(97, 25)
        Me.rgDownUp_1.TabIndex = 2
        Me.rgDownUp_1.Text = "Count &Up"
        Me.rgDownUp_1.UseVisualStyleBackColor = False
        '
        'Tmr
        '
        Me.Tmr.Interval = 1000
        '
        'txtTime
        '
        Me.txtTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTime.Location = New System.Drawing.Point(6, 6)
        Me.txtTime.Mask = "00:00:00"
        Me.txtTime.Name = "txtTime"
        Me.txtTime.Size = New System.Drawing.Size(173, 44)
        Me.txtTime.TabIndex = 8
        Me.txtTime.Text = "000000"
        '
        'frmTimer
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(334, 158)
        Me.Controls.Add(Me.txtTime)
        Me.Controls.Add(Me.cmdSetZero)
        Me.Controls.Add(Me.cmdRest)
        Me.Controls.Add(Me.cmdTimer)
        Me.Controls.Add(Me.Frame1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmTimer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Timer"
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtTime As System.Windows.Forms.MaskedTextBox
End Class
End Namespace
