Imports System.Collections.Generic
Imports System.Data.SqlServerCe

Namespace astro
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImageLoad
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
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtCaldwellImagePath = New System.Windows.Forms.TextBox()
        Me.btnLoadCaldwell = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtMessierImagePath = New System.Windows.Forms.TextBox()
        Me.btnLoadMessier = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtPPMFile = New System.Windows.Forms.TextBox()
        Me.btnUpdatePPM = New System.Windows.Forms.Button()
        Me.txtPPmProgress = New System.Windows.Forms.TextBox()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtCaldwellImagePath)
        Me.GroupBox2.Controls.Add(Me.btnLoadCaldwell)
        Me.GroupBox2.Location = New System.Drawing.Point(13, 142)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(402, 102)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Caldwell"
        '
        'txtCaldwellImagePath
        '
        Me.txtCaldwellImagePath.Location = New System.Drawing.Point(9, 19)
        Me.txtCaldwellImagePath.Name = "txtCaldwellImagePath"
        Me.txtCaldwellImagePath.Size = New System.Drawing.Size(387, 20)
        Me.txtCaldwellImagePath.TabIndex = 3
        '
        'btnLoadCaldwell
        '
        Me.btnLoadCaldwell.Location = New System.Drawing.Point(143, 45)
        Me.btnLoadCaldwell.Name = "btnLoadCaldwell"
        Me.btnLoadCaldwell.Size = New System.Drawing.Size(120, 43)
        Me.btnLoadCaldwell.TabIndex = 2
        Me.btnLoadCaldwell.Text = "Load"
        Me.btnLoadCaldwell.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtMessierImagePath)
        Me.GroupBox1.Controls.Add(Me.btnLoadMessier)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(402, 114)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Messier"
        '
        'txtMessierImagePath
        '
        Me.txtMessierImagePath.Location = New System.Drawing.Point(9, 19)
        Me.txtMessierImagePath.Name = "txtMessierImagePath"
        Me.txtMessierImagePath.Size = New System.Drawing.Size(387, 20)
        Me.txtMessierImagePath.TabIndex = 3
        '
        'btnLoadMessier
        '
        Me.btnLoadMessier.Location = New System.Drawing.Point(143, 45)
        Me.btnLoadMessier.Name = "btnLoadMessier"
        Me.btnLoadMessier.Size = New System.Drawing.Size(120, 43)
        Me.btnLoadMessier.TabIndex = 2
        Me.btnLoadMessier.Text = "Load"
        Me.btnLoadMessier.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtPPmProgress)
        Me.GroupBox3.Controls.Add(Me.txtPPMFile)
        Me.GroupBox3.Controls.Add(Me.btnUpdatePPM)
        Me.GroupBox3.Location = New System.Drawing.Point(13, 259)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(402, 133)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Update PPm Star Names"
        '
        'txtPPMFile
        '
        Me.txtPPMFile.Location = New System.Drawing.Point(9, 19)
        Me.txtPPMFile.Name = "txtPPMFile"
        Me.txtPPMFile.Size = New System.Drawing.Size(387, 20)
        Me.txtPPMFile.TabIndex = 3
        '
        'btnUpdatePPM
        '
        Me.btnUpdatePPM.Location = New System.Drawing.Point(143, 45)
        Me.btnUpdatePPM.Name = "btnUpdatePPM"
        Me.btnUpdatePPM.Size = New System.Drawing.Size(120, 43)
        Me.btnUpdatePPM.TabIndex = 2
        Me.btnUpdatePPM.Text = "Update PPM"
        Me.btnUpdatePPM.UseVisualStyleBackColor = True
        '
        'txtPPmProgress
        '
        Me.txtPPmProgress.Location = New System.Drawing.Point(145, 105)
        Me.txtPPmProgress.Name = "txtPPmProgress"
        Me.txtPPmProgress.Size = New System.Drawing.Size(117, 20)
        Me.txtPPmProgress.TabIndex = 4
        '
        'frmImageLoad
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(451, 500)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmImageLoad"
        Me.Text = "LoadImages"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCaldwellImagePath As System.Windows.Forms.TextBox
    Friend WithEvents btnLoadCaldwell As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtMessierImagePath As System.Windows.Forms.TextBox
    Friend WithEvents btnLoadMessier As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtPPMFile As System.Windows.Forms.TextBox
    Friend WithEvents btnUpdatePPM As System.Windows.Forms.Button
    Friend WithEvents txtPPmProgress As System.Windows.Forms.TextBox
End Class
End Namespace
