Namespace astro
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNotes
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

    Friend WithEvents CmdViewFile As System.Windows.Forms.Button
    Friend WithEvents txtNbrRecs As System.Windows.Forms.TextBox
    Friend WithEvents PicAddRecord As System.Windows.Forms.PictureBox
    Friend WithEvents FrameAddRecord As System.Windows.Forms.GroupBox
    Friend WithEvents txtAddNewShortDescription As System.Windows.Forms.TextBox
    Friend WithEvents txtAmendID As System.Windows.Forms.TextBox
    Friend WithEvents CmdFilePicker As System.Windows.Forms.Button
    Friend WithEvents txtAddNewDescription As System.Windows.Forms.TextBox
    Friend WithEvents txtAddNewFileName As System.Windows.Forms.TextBox
    Friend WithEvents CmdAddRecOK As System.Windows.Forms.Button
    Friend WithEvents CmdAddCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CmdAmend As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents FileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents grdDataGrid2 As System.Windows.Forms.DataGridView

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNotes))
        Me.CmdViewFile = New System.Windows.Forms.Button
        Me.txtNbrRecs = New System.Windows.Forms.TextBox
        Me.PicAddRecord = New System.Windows.Forms.PictureBox
        Me.FrameAddRecord = New System.Windows.Forms.GroupBox
        Me.txtAddNewShortDescription = New System.Windows.Forms.TextBox
        Me.txtAmendID = New System.Windows.Forms.TextBox
        Me.CmdFilePicker = New System.Windows.Forms.Button
        Me.txtAddNewDescription = New System.Windows.Forms.TextBox
        Me.txtAddNewFileName = New System.Windows.Forms.TextBox
        Me.CmdAddRecOK = New System.Windows.Forms.Button
        Me.CmdAddCancel = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.CmdAmend = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.cmdAdd = New System.Windows.Forms.Button
        Me.FileDialog = New System.Windows.Forms.OpenFileDialog
        Me.grdDataGrid2 = New System.Windows.Forms.DataGridView
        CType(Me.PicAddRecord, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameAddRecord.SuspendLayout()
        CType(Me.grdDataGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CmdViewFile
        '
        Me.CmdViewFile.BackColor = System.Drawing.SystemColors.Control
        Me.CmdViewFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CmdViewFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdViewFile.Location = New System.Drawing.Point(505, 330)
        Me.CmdViewFile.Name = "CmdViewFile"
        Me.CmdViewFile.Size = New System.Drawing.Size(74, 30)
        Me.CmdViewFile.TabIndex = 18
        Me.CmdViewFile.TabStop = False
        Me.CmdViewFile.Text = "&View File"
        Me.CmdViewFile.UseVisualStyleBackColor = False
        '
        'txtNbrRecs
        '
        Me.txtNbrRecs.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNbrRecs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtNbrRecs.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNbrRecs.Location = New System.Drawing.Point(8, 331)
        Me.txtNbrRecs.Name = "txtNbrRecs"
        Me.txtNbrRecs.ReadOnly = True
        Me.txtNbrRecs.Size = New System.Drawing.Size(475, 22)
        Me.txtNbrRecs.TabIndex = 16
        Me.txtNbrRecs.TabStop = False
        '
        'PicAddRecord
        '
        Me.PicAddRecord.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PicAddRecord.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicAddRecord.Location = New System.Drawing.Point(84, 71)
        Me.PicAddRecord.Name = "PicAddRecord"
        Me.PicAddRecord.Size = New System.Drawing.Size(710, 218)
        Me.PicAddRecord.TabIndex = 10
        Me.PicAddRecord.TabStop = False
        Me.PicAddRecord.Visible = False
        '
        'FrameAddRecord
        '
        Me.FrameAddRecord.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FrameAddRecord.Controls.Add(Me.txtAddNewShortDescription)
        Me.FrameAddRecord.Controls.Add(Me.txtAmendID)
        Me.FrameAddRecord.Controls.Add(Me.CmdFilePicker)
        Me.FrameAddRecord.Controls.Add(Me.txtAddNewDescription)
        Me.FrameAddRecord.Controls.Add(Me.txtAddNewFileName)
        Me.FrameAddRecord.Controls.Add(Me.CmdAddRecOK)
        Me.FrameAddRecord.Controls.Add(Me.CmdAddCancel)
        Me.FrameAddRecord.Controls.Add(Me.Label1)
        Me.FrameAddRecord.Controls.Add(Me.Label5)
        Me.FrameAddRecord.Controls.Add(Me.Label8)
        Me.FrameAddRecord.Enabled = False
        Me.FrameAddRecord.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.FrameAddRecord.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameAddRecord.Location = New System.Drawing.Point(94, 77)
        Me.FrameAddRecord.Name = "FrameAddRecord"
        Me.FrameAddRecord.Size = New System.Drawing.Size(695, 205)
        Me.FrameAddRecord.TabIndex = 11
        Me.FrameAddRecord.TabStop = False
        Me.FrameAddRecord.Text = "Add New File"
        Me.FrameAddRecord.Visible = False
        '
        'txtAddNewShortDescription
        '
        Me.txtAddNewShortDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddNewShortDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtAddNewShortDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAddNewShortDescription.Location = New System.Drawing.Point(10, 37)
        Me.txtAddNewShortDescription.Name = "txtAddNewShortDescription"
        Me.txtAddNewShortDescription.Size = New System.Drawing.Size(269, 22)
        Me.txtAddNewShortDescription.TabIndex = 0
        '
        'txtAmendID
        '
        Me.txtAmendID.BackColor = System.Drawing.SystemColors.Window
        Me.txtAmendID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAmendID.Location = New System.Drawing.Point(13, 169)
        Me.txtAmendID.Name = "txtAmendID"
        Me.txtAmendID.Size = New System.Drawing.Size(102, 22)
        Me.txtAmendID.TabIndex = 3
        Me.txtAmendID.Visible = False
        '
        'CmdFilePicker
        '
        Me.CmdFilePicker.BackColor = System.Drawing.SystemColors.Control
        Me.CmdFilePicker.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdFilePicker.Image = CType(resources.GetObject("CmdFilePicker.Image"), System.Drawing.Image)
        Me.CmdFilePicker.Location = New System.Drawing.Point(659, 141)
        Me.CmdFilePicker.Name = "CmdFilePicker"
        Me.CmdFilePicker.Size = New System.Drawing.Size(22, 22)
        Me.CmdFilePicker.TabIndex = 14
        Me.CmdFilePicker.TabStop = False
        Me.CmdFilePicker.UseVisualStyleBackColor = False
        '
        'txtAddNewDescription
        '
        Me.txtAddNewDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddNewDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtAddNewDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAddNewDescription.Location = New System.Drawing.Point(10, 84)
        Me.txtAddNewDescription.Multiline = True
        Me.txtAddNewDescription.Name = "txtAddNewDescription"
        Me.txtAddNewDescription.Size = New System.Drawing.Size(671, 34)
        Me.txtAddNewDescription.TabIndex = 1
        '
        'txtAddNewFileName
        '
        Me.txtAddNewFileName.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddNewFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtAddNewFileName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAddNewFileName.Location = New System.Drawing.Point(10, 141)
        Me.txtAddNewFileName.Name = "txtAddNewFileName"
        Me.txtAddNewFileName.Size = New System.Drawing.Size(648, 22)
        Me.txtAddNewFileName.TabIndex = 2
        '
        'CmdAddRecOK
        '
        Me.CmdAddRecOK.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAddRecOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CmdAddRecOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAddRecOK.Location = New System.Drawing.Point(515, 169)
        Me.CmdAddRecOK.Name = "CmdAddRecOK"
        Me.CmdAddRecOK.Size = New System.Drawing.Size(80, 30)
        Me.CmdAddRecOK.TabIndex = 8
        Me.CmdAddRecOK.TabStop = False
        Me.CmdAddRecOK.Text = "OK"
        Me.CmdAddRecOK.UseVisualStyleBackColor = False
        '
        'CmdAddCancel
        '
        Me.CmdAddCancel.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAddCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CmdAddCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAddCancel.Location = New System.Drawing.Point(601, 169)
        Me.CmdAddCancel.Name = "CmdAddCancel"
        Me.CmdAddCancel.Size = New System.Drawing.Size(80, 30)
        Me.CmdAddCancel.TabIndex = 9
        Me.CmdAddCancel.TabStop = False
        Me.CmdAddCancel.Text = "Cancel"
        Me.CmdAddCancel.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(10, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(257, 22)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Short Description (must be unique)"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(10, 126)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(129, 20)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "File Path and Name"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(10, 67)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(153, 23)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Full Description"
        '
        'CmdAmend
        '
        Me.CmdAmend.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAmend.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CmdAmend.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAmend.Location = New System.Drawing.Point(753, 331)
        Me.CmdAmend.Name = "CmdAmend"
        Me.CmdAmend.Size = New System.Drawing.Size(74, 30)
        Me.CmdAmend.TabIndex = 6
        Me.CmdAmend.TabStop = False
        Me.CmdAmend.Text = "&Amend"
        Me.CmdAmend.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(836, 331)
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
        Me.cmdDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.Location = New System.Drawing.Point(671, 331)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(74, 30)
        Me.cmdDelete.TabIndex = 5
        Me.cmdDelete.TabStop = False
        Me.cmdDelete.Text = "&Delete"
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'cmdAdd
        '
        Me.cmdAdd.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAdd.Location = New System.Drawing.Point(587, 330)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(74, 30)
        Me.cmdAdd.TabIndex = 4
        Me.cmdAdd.TabStop = False
        Me.cmdAdd.Text = "&Add"
        Me.cmdAdd.UseVisualStyleBackColor = False
        '
        'FileDialog
        '
        Me.FileDialog.InitialDirectory = "c:\"
        Me.FileDialog.Title = "Select File"
        '
        'grdDataGrid2
        '
        Me.grdDataGrid2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdDataGrid2.Location = New System.Drawing.Point(6, 13)
        Me.grdDataGrid2.Name = "grdDataGrid2"
        Me.grdDataGrid2.Size = New System.Drawing.Size(902, 312)
        Me.grdDataGrid2.TabIndex = 19
        '
        'frmNotes
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(920, 363)
        Me.Controls.Add(Me.FrameAddRecord)
        Me.Controls.Add(Me.CmdViewFile)
        Me.Controls.Add(Me.txtNbrRecs)
        Me.Controls.Add(Me.PicAddRecord)
        Me.Controls.Add(Me.CmdAmend)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.grdDataGrid2)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmNotes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Observation Notes"
        CType(Me.PicAddRecord, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameAddRecord.ResumeLayout(False)
        Me.FrameAddRecord.PerformLayout()
        CType(Me.grdDataGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
