Namespace astro
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImageBrowser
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

    Friend WithEvents b_close As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ImgQuick As System.Windows.Forms.PictureBox
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DirectoryEntry1 As System.DirectoryServices.DirectoryEntry
    Friend WithEvents driveList As System.Windows.Forms.ListBox
    Friend WithEvents cbAutoMonitorFolder As System.Windows.Forms.CheckBox
    Friend WithEvents cbShowLatestPhoto As System.Windows.Forms.CheckBox
    Friend WithEvents FileSystemWatcher As System.IO.FileSystemWatcher
    Friend WithEvents txtMonitorFolder As System.Windows.Forms.TextBox
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents lblFileName As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.b_close = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ImgQuick = New System.Windows.Forms.PictureBox()
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DirectoryEntry1 = New System.DirectoryServices.DirectoryEntry()
        Me.driveList = New System.Windows.Forms.ListBox()
        Me.cbAutoMonitorFolder = New System.Windows.Forms.CheckBox()
        Me.cbShowLatestPhoto = New System.Windows.Forms.CheckBox()
        Me.FileSystemWatcher = New System.IO.FileSystemWatcher()
        Me.txtMonitorFolder = New System.Windows.Forms.TextBox()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        CType(Me.ImgQuick, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FileSystemWatcher, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'b_close
        '
        Me.b_close.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.b_close.BackColor = System.Drawing.SystemColors.Control
        Me.b_close.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.b_close.ForeColor = System.Drawing.SystemColors.ControlText
        Me.b_close.Location = New System.Drawing.Point(933, 552)
        Me.b_close.Name = "b_close"
        Me.b_close.Size = New System.Drawing.Size(67, 30)
        Me.b_close.TabIndex = 4
        Me.b_close.TabStop = False
        Me.b_close.Text = "&Close"
        Me.b_close.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(4, 1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(151, 16)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Select a drive..."
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(-1, 91)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(151, 16)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Select a folder..."
        '
        'ImgQuick
        '
        Me.ImgQuick.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ImgQuick.BackColor = System.Drawing.SystemColors.Control
        Me.ImgQuick.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgQuick.ErrorImage = My.Resources.Resources.CannotShowImage
        Me.ImgQuick.Location = New System.Drawing.Point(458, 54)
        Me.ImgQuick.Name = "ImgQuick"
        Me.ImgQuick.Size = New System.Drawing.Size(542, 495)
        Me.ImgQuick.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ImgQuick.TabIndex = 9
        Me.ImgQuick.TabStop = False
        '
        'lblFileName
        '
        Me.lblFileName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFileName.BackColor = System.Drawing.SystemColors.Control
        Me.lblFileName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblFileName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFileName.Location = New System.Drawing.Point(2, 555)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(913, 21)
        Me.lblFileName.TabIndex = 3
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ListView1.Location = New System.Drawing.Point(279, 20)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(173, 529)
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(281, 1)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(145, 16)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Click on file to display"
        '
        'driveList
        '
        Me.driveList.FormattingEnabled = True
        Me.driveList.ItemHeight = 16
        Me.driveList.Location = New System.Drawing.Point(7, 20)
        Me.driveList.Name = "driveList"
        Me.driveList.Size = New System.Drawing.Size(257, 52)
        Me.driveList.TabIndex = 13
        '
        'cbAutoMonitorFolder
        '
        Me.cbAutoMonitorFolder.AutoSize = True
        Me.cbAutoMonitorFolder.Location = New System.Drawing.Point(459, 1)
        Me.cbAutoMonitorFolder.Margin = New System.Windows.Forms.Padding(4)
        Me.cbAutoMonitorFolder.Name = "cbAutoMonitorFolder"
        Me.cbAutoMonitorFolder.Size = New System.Drawing.Size(113, 20)
        Me.cbAutoMonitorFolder.TabIndex = 34
        Me.cbAutoMonitorFolder.Text = "Monitor Folder"
        Me.cbAutoMonitorFolder.UseVisualStyleBackColor = True
        '
        'cbShowLatestPhoto
        '
        Me.cbShowLatestPhoto.AutoSize = True
        Me.cbShowLatestPhoto.Enabled = False
        Me.cbShowLatestPhoto.Location = New System.Drawing.Point(579, 1)
        Me.cbShowLatestPhoto.Name = "cbShowLatestPhoto"
        Me.cbShowLatestPhoto.Size = New System.Drawing.Size(263, 20)
        Me.cbShowLatestPhoto.TabIndex = 40
        Me.cbShowLatestPhoto.Text = "Display latest photo in destination folder"
        Me.cbShowLatestPhoto.UseVisualStyleBackColor = True
        '
        'FileSystemWatcher
        '
        Me.FileSystemWatcher.EnableRaisingEvents = True
        Me.FileSystemWatcher.SynchronizingObject = Me
        '
        'txtMonitorFolder
        '
        Me.txtMonitorFolder.Location = New System.Drawing.Point(460, 28)
        Me.txtMonitorFolder.Name = "txtMonitorFolder"
        Me.txtMonitorFolder.ReadOnly = True
        Me.txtMonitorFolder.Size = New System.Drawing.Size(540, 22)
        Me.txtMonitorFolder.TabIndex = 41
        '
        'TreeView1
        '
        Me.TreeView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TreeView1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeView1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView1.Location = New System.Drawing.Point(2, 110)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(262, 439)
        Me.TreeView1.TabIndex = 42
        '
        'frmImageBrowser
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1012, 582)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.txtMonitorFolder)
        Me.Controls.Add(Me.cbShowLatestPhoto)
        Me.Controls.Add(Me.cbAutoMonitorFolder)
        Me.Controls.Add(Me.driveList)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.b_close)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ImgQuick)
        Me.Controls.Add(Me.lblFileName)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Name = "frmImageBrowser"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Image Browser"
        CType(Me.ImgQuick, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FileSystemWatcher, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
