Namespace astro
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PopulateNGC
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtct = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(83, 36)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(206, 54)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "PopulateNGC"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtct
        '
        Me.txtct.Location = New System.Drawing.Point(136, 130)
        Me.txtct.Name = "txtct"
        Me.txtct.Size = New System.Drawing.Size(97, 20)
        Me.txtct.TabIndex = 1
        '
        'PopulateNGC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(378, 311)
        Me.Controls.Add(Me.txtct)
        Me.Controls.Add(Me.Button1)
        Me.Name = "PopulateNGC"
        Me.Text = "PopulateNGC"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtct As System.Windows.Forms.TextBox
End Class
End Namespace
