Namespace astro
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAstroClocks
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents shpDot_3 As System.Windows.Forms.Label
    Friend WithEvents shpDot_2 As System.Windows.Forms.Label
    Friend WithEvents shpDot_10 As System.Windows.Forms.Label
    Friend WithEvents shpDot_11 As System.Windows.Forms.Label
    Friend WithEvents shpDot_12 As System.Windows.Forms.Label
    Friend WithEvents shpDot_13 As System.Windows.Forms.Label
    Friend WithEvents shpDot_14 As System.Windows.Forms.Label
    Friend WithEvents shpDot_15 As System.Windows.Forms.Label
    Friend WithEvents shpDot_9 As System.Windows.Forms.Label
    Friend WithEvents shpDot_8 As System.Windows.Forms.Label
    Friend WithEvents shpDot_7 As System.Windows.Forms.Label
    Friend WithEvents shpDot_6 As System.Windows.Forms.Label
    Friend WithEvents shpDot_5 As System.Windows.Forms.Label
    Friend WithEvents shpDot_4 As System.Windows.Forms.Label
    Friend WithEvents GSTTime_1 As System.Windows.Forms.PictureBox
    Friend WithEvents GSTTime_2 As System.Windows.Forms.PictureBox
    Friend WithEvents GSTTime_3 As System.Windows.Forms.PictureBox
    Friend WithEvents GSTTime_4 As System.Windows.Forms.PictureBox
    Friend WithEvents GSTTime_5 As System.Windows.Forms.PictureBox
    Friend WithEvents GSTTime_6 As System.Windows.Forms.PictureBox
    Friend WithEvents LSTTime_1 As System.Windows.Forms.PictureBox
    Friend WithEvents LSTTime_2 As System.Windows.Forms.PictureBox
    Friend WithEvents LSTTime_3 As System.Windows.Forms.PictureBox
    Friend WithEvents LSTTime_4 As System.Windows.Forms.PictureBox
    Friend WithEvents LSTTime_5 As System.Windows.Forms.PictureBox
    Friend WithEvents LSTTime_6 As System.Windows.Forms.PictureBox
    Friend WithEvents UTTime_6 As System.Windows.Forms.PictureBox
    Friend WithEvents UTTime_5 As System.Windows.Forms.PictureBox
    Friend WithEvents UTTime_4 As System.Windows.Forms.PictureBox
    Friend WithEvents UTTime_3 As System.Windows.Forms.PictureBox
    Friend WithEvents UTTime_2 As System.Windows.Forms.PictureBox
    Friend WithEvents UTTime_1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LocalNumber_2 As System.Windows.Forms.PictureBox
    Friend WithEvents LocalNumber_1 As System.Windows.Forms.PictureBox
    Friend WithEvents LocalNumber_3 As System.Windows.Forms.PictureBox
    Friend WithEvents LocalNumber_4 As System.Windows.Forms.PictureBox
    Friend WithEvents LocalNumber_5 As System.Windows.Forms.PictureBox
    Friend WithEvents LocalNumber_6 As System.Windows.Forms.PictureBox
    Friend WithEvents shpDot_0 As System.Windows.Forms.Label
    Friend WithEvents shpDot_1 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAstroClocks))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.shpDot_3 = New System.Windows.Forms.Label
        Me.shpDot_2 = New System.Windows.Forms.Label
        Me.shpDot_10 = New System.Windows.Forms.Label
        Me.shpDot_11 = New System.Windows.Forms.Label
        Me.shpDot_12 = New System.Windows.Forms.Label
        Me.shpDot_13 = New System.Windows.Forms.Label
        Me.shpDot_14 = New System.Windows.Forms.Label
        Me.shpDot_15 = New System.Windows.Forms.Label
        Me.shpDot_9 = New System.Windows.Forms.Label
        Me.shpDot_8 = New System.Windows.Forms.Label
        Me.shpDot_7 = New System.Windows.Forms.Label
        Me.shpDot_6 = New System.Windows.Forms.Label
        Me.shpDot_5 = New System.Windows.Forms.Label
        Me.shpDot_4 = New System.Windows.Forms.Label
        Me.GSTTime_1 = New System.Windows.Forms.PictureBox
        Me.GSTTime_2 = New System.Windows.Forms.PictureBox
        Me.GSTTime_3 = New System.Windows.Forms.PictureBox
        Me.GSTTime_4 = New System.Windows.Forms.PictureBox
        Me.GSTTime_5 = New System.Windows.Forms.PictureBox
        Me.GSTTime_6 = New System.Windows.Forms.PictureBox
        Me.LSTTime_1 = New System.Windows.Forms.PictureBox
        Me.LSTTime_2 = New System.Windows.Forms.PictureBox
        Me.LSTTime_3 = New System.Windows.Forms.PictureBox
        Me.LSTTime_4 = New System.Windows.Forms.PictureBox
        Me.LSTTime_5 = New System.Windows.Forms.PictureBox
        Me.LSTTime_6 = New System.Windows.Forms.PictureBox
        Me.UTTime_6 = New System.Windows.Forms.PictureBox
        Me.UTTime_5 = New System.Windows.Forms.PictureBox
        Me.UTTime_4 = New System.Windows.Forms.PictureBox
        Me.UTTime_3 = New System.Windows.Forms.PictureBox
        Me.UTTime_2 = New System.Windows.Forms.PictureBox
        Me.UTTime_1 = New System.Windows.Forms.PictureBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.LocalNumber_2 = New System.Windows.Forms.PictureBox
        Me.LocalNumber_1 = New System.Windows.Forms.PictureBox
        Me.LocalNumber_3 = New System.Windows.Forms.PictureBox
        Me.LocalNumber_4 = New System.Windows.Forms.PictureBox
        Me.LocalNumber_5 = New System.Windows.Forms.PictureBox
        Me.LocalNumber_6 = New System.Windows.Forms.PictureBox
        Me.shpDot_0 = New System.Windows.Forms.Label
        Me.shpDot_1 = New System.Windows.Forms.Label
        CType(Me.GSTTime_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GSTTime_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GSTTime_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GSTTime_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GSTTime_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GSTTime_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LSTTime_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LSTTime_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LSTTime_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LSTTime_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LSTTime_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LSTTime_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UTTime_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UTTime_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UTTime_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UTTime_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UTTime_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UTTime_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LocalNumber_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LocalNumber_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LocalNumber_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LocalNumber_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LocalNumber_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LocalNumber_6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "")
        Me.ImageList1.Images.SetKeyName(5, "")
        Me.ImageList1.Images.SetKeyName(6, "")
        Me.ImageList1.Images.SetKeyName(7, "")
        Me.ImageList1.Images.SetKeyName(8, "")
        Me.ImageList1.Images.SetKeyName(9, "")
        '
        'shpDot_3
        '
        Me.shpDot_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.shpDot_3.Location = New System.Drawing.Point(153, 18)
        Me.shpDot_3.Name = "shpDot_3"
        Me.shpDot_3.Size = New System.Drawing.Size(3, 3)
        Me.shpDot_3.TabIndex = 0
        '
        'shpDot_2
        '
        Me.shpDot_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.shpDot_2.Location = New System.Drawing.Point(153, 7)
        Me.shpDot_2.Name = "shpDot_2"
        Me.shpDot_2.Size = New System.Drawing.Size(3, 3)
        Me.shpDot_2.TabIndex = 1
        '
        'shpDot_10
        '
        Me.shpDot_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.shpDot_10.Location = New System.Drawing.Point(153, 31)
        Me.shpDot_10.Name = "shpDot_10"
        Me.shpDot_10.Size = New System.Drawing.Size(3, 3)
        Me.shpDot_10.TabIndex = 2
        '
        'shpDot_11
        '
        Me.shpDot_11.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.shpDot_11.Location = New System.Drawing.Point(153, 41)
        Me.shpDot_11.Name = "shpDot_11"
        Me.shpDot_11.Size = New System.Drawing.Size(3, 3)
        Me.shpDot_11.TabIndex = 3
        '
        'shpDot_12
        '
        Me.shpDot_12.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.shpDot_12.Location = New System.Drawing.Point(153, 56)
        Me.shpDot_12.Name = "shpDot_12"
        Me.shpDot_12.Size = New System.Drawing.Size(3, 3)
        Me.shpDot_12.TabIndex = 4
        '
        'shpDot_13
        '
        Me.shpDot_13.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.shpDot_13.Location = New System.Drawing.Point(153, 66)
        Me.shpDot_13.Name = "shpDot_13"
        Me.shpDot_13.Size = New System.Drawing.Size(3, 3)
        Me.shpDot_13.TabIndex = 5
        '
        'shpDot_14
        '
        Me.shpDot_14.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.shpDot_14.Location = New System.Drawing.Point(153, 80)
        Me.shpDot_14.Name = "shpDot_14"
        Me.shpDot_14.Size = New System.Drawing.Size(3, 3)
        Me.shpDot_14.TabIndex = 6
        '
        'shpDot_15
        '
        Me.shpDot_15.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.shpDot_15.Location = New System.Drawing.Point(153, 90)
        Me.shpDot_15.Name = "shpDot_15"
        Me.shpDot_15.Size = New System.Drawing.Size(3, 3)
        Me.shpDot_15.TabIndex = 7
        '
        'shpDot_9
        '
        Me.shpDot_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.shpDot_9.Location = New System.Drawing.Point(103, 90)
        Me.shpDot_9.Name = "shpDot_9"
        Me.shpDot_9.Size = New System.Drawing.Size(3, 3)
        Me.shpDot_9.TabIndex = 8
        '
        'shpDot_8
        '
        Me.shpDot_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.shpDot_8.Location = New System.Drawing.Point(103, 80)
        Me.shpDot_8.Name = "shpDot_8"
        Me.shpDot_8.Size = New System.Drawing.Size(3, 3)
        Me.shpDot_8.TabIndex = 9
        '
        'shpDot_7
        '
        Me.shpDot_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.shpDot_7.Location = New System.Drawing.Point(103, 67)
        Me.shpDot_7.Name = "shpDot_7"
        Me.shpDot_7.Size = New System.Drawing.Size(3, 3)
        Me.shpDot_7.TabIndex = 10
        '
        'shpDot_6
        '
        Me.shpDot_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.shpDot_6.Location = New System.Drawing.Point(103, 57)
        Me.shpDot_6.Name = "shpDot_6"
        Me.shpDot_6.Size = New System.Drawing.Size(3, 3)
        Me.shpDot_6.TabIndex = 11
        '
        'shpDot_5
        '
        Me.shpDot_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.shpDot_5.Location = New System.Drawing.Point(103, 43)
        Me.shpDot_5.Name = "shpDot_5"
        Me.shpDot_5.Size = New System.Drawing.Size(3, 3)
        Me.shpDot_5.TabIndex = 12
        '
        'shpDot_4
        '
        Me.shpDot_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.shpDot_4.Location = New System.Drawing.Point(103, 33)
        Me.shpDot_4.Name = "shpDot_4"
        Me.shpDot_4.Size = New System.Drawing.Size(3, 3)
        Me.shpDot_4.TabIndex = 13
        '
        'GSTTime_1
        '
        Me.GSTTime_1.BackColor = System.Drawing.SystemColors.Control
        Me.GSTTime_1.Location = New System.Drawing.Point(63, 75)
        Me.GSTTime_1.Name = "GSTTime_1"
        Me.GSTTime_1.Size = New System.Drawing.Size(15, 18)
        Me.GSTTime_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.GSTTime_1.TabIndex = 14
        Me.GSTTime_1.TabStop = False
        '
        'GSTTime_2
        '
        Me.GSTTime_2.BackColor = System.Drawing.SystemColors.Control
        Me.GSTTime_2.Location = New System.Drawing.Point(81, 75)
        Me.GSTTime_2.Name = "GSTTime_2"
        Me.GSTTime_2.Size = New System.Drawing.Size(15, 18)
        Me.GSTTime_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.GSTTime_2.TabIndex = 15
        Me.GSTTime_2.TabStop = False
        '
        'GSTTime_3
        '
        Me.GSTTime_3.BackColor = System.Drawing.SystemColors.Control
        Me.GSTTime_3.Location = New System.Drawing.Point(111, 75)
        Me.GSTTime_3.Name = "GSTTime_3"
        Me.GSTTime_3.Size = New System.Drawing.Size(15, 18)
        Me.GSTTime_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.GSTTime_3.TabIndex = 16
        Me.GSTTime_3.TabStop = False
        '
        'GSTTime_4
        '
        Me.GSTTime_4.BackColor = System.Drawing.SystemColors.Control
        Me.GSTTime_4.Location = New System.Drawing.Point(129, 75)
        Me.GSTTime_4.Name = "GSTTime_4"
        Me.GSTTime_4.Size = New System.Drawing.Size(15, 18)
        Me.GSTTime_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.GSTTime_4.TabIndex = 17
        Me.GSTTime_4.TabStop = False
        '
        'GSTTime_5
        '
        Me.GSTTime_5.BackColor = System.Drawing.SystemColors.Control
        Me.GSTTime_5.Location = New System.Drawing.Point(161, 75)
        Me.GSTTime_5.Name = "GSTTime_5"
        Me.GSTTime_5.Size = New System.Drawing.Size(15, 18)
        Me.GSTTime_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.GSTTime_5.TabIndex = 18
        Me.GSTTime_5.TabStop = False
        '
        'GSTTime_6
        '
        Me.GSTTime_6.BackColor = System.Drawing.SystemColors.Control
        Me.GSTTime_6.Location = New System.Drawing.Point(180, 75)
        Me.GSTTime_6.Name = "GSTTime_6"
        Me.GSTTime_6.Size = New System.Drawing.Size(15, 18)
        Me.GSTTime_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.GSTTime_6.TabIndex = 19
        Me.GSTTime_6.TabStop = False
        '
        'LSTTime_1
        '
        Me.LSTTime_1.BackColor = System.Drawing.SystemColors.Control
        Me.LSTTime_1.Location = New System.Drawing.Point(63, 51)
        Me.LSTTime_1.Name = "LSTTime_1"
        Me.LSTTime_1.Size = New System.Drawing.Size(15, 18)
        Me.LSTTime_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LSTTime_1.TabIndex = 20
        Me.LSTTime_1.TabStop = False
        '
        'LSTTime_2
        '
        Me.LSTTime_2.BackColor = System.Drawing.SystemColors.Control
        Me.LSTTime_2.Location = New System.Drawing.Point(81, 51)
        Me.LSTTime_2.Name = "LSTTime_2"
        Me.LSTTime_2.Size = New System.Drawing.Size(15, 18)
        Me.LSTTime_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LSTTime_2.TabIndex = 21
        Me.LSTTime_2.TabStop = False
        '
        'LSTTime_3
        '
        Me.LSTTime_3.BackColor = System.Drawing.SystemColors.Control
        Me.LSTTime_3.Location = New System.Drawing.Point(111, 51)
        Me.LSTTime_3.Name = "LSTTime_3"
        Me.LSTTime_3.Size = New System.Drawing.Size(15, 18)
        Me.LSTTime_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LSTTime_3.TabIndex = 22
        Me.LSTTime_3.TabStop = False
        '
        'LSTTime_4
        '
        Me.LSTTime_4.BackColor = System.Drawing.SystemColors.Control
        Me.LSTTime_4.Location = New System.Drawing.Point(129, 51)
        Me.LSTTime_4.Name = "LSTTime_4"
        Me.LSTTime_4.Size = New System.Drawing.Size(15, 18)
        Me.LSTTime_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LSTTime_4.TabIndex = 23
        Me.LSTTime_4.TabStop = False
        '
        'LSTTime_5
        '
        Me.LSTTime_5.BackColor = System.Drawing.SystemColors.Control
        Me.LSTTime_5.Location = New System.Drawing.Point(161, 51)
        Me.LSTTime_5.Name = "LSTTime_5"
        Me.LSTTime_5.Size = New System.Drawing.Size(15, 18)
        Me.LSTTime_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LSTTime_5.TabIndex = 24
        Me.LSTTime_5.TabStop = False
        '
        'LSTTime_6
        '
        Me.LSTTime_6.BackColor = System.Drawing.SystemColors.Control
        Me.LSTTime_6.Location = New System.Drawing.Point(180, 51)
        Me.LSTTime_6.Name = "LSTTime_6"
        Me.LSTTime_6.Size = New System.Drawing.Size(15, 18)
        Me.LSTTime_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LSTTime_6.TabIndex = 25
        Me.LSTTime_6.TabStop = False
        '
        'UTTime_6
        '
        Me.UTTime_6.BackColor = System.Drawing.SystemColors.Control
        Me.UTTime_6.Location = New System.Drawing.Point(179, 26)
        Me.UTTime_6.Name = "UTTime_6"
        Me.UTTime_6.Size = New System.Drawing.Size(15, 18)
        Me.UTTime_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.UTTime_6.TabIndex = 26
        Me.UTTime_6.TabStop = False
        '
        'UTTime_5
        '
        Me.UTTime_5.BackColor = System.Drawing.SystemColors.Control
        Me.UTTime_5.Location = New System.Drawing.Point(160, 26)
        Me.UTTime_5.Name = "UTTime_5"
        Me.UTTime_5.Size = New System.Drawing.Size(15, 18)
        Me.UTTime_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.UTTime_5.TabIndex = 27
        Me.UTTime_5.TabStop = False
        '
        'UTTime_4
        '
        Me.UTTime_4.BackColor = System.Drawing.SystemColors.Control
        Me.UTTime_4.Location = New System.Drawing.Point(128, 26)
        Me.UTTime_4.Name = "UTTime_4"
        Me.UTTime_4.Size = New System.Drawing.Size(15, 18)
        Me.UTTime_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.UTTime_4.TabIndex = 28
        Me.UTTime_4.TabStop = False
        '
        'UTTime_3
        '
        Me.UTTime_3.BackColor = System.Drawing.SystemColors.Control
        Me.UTTime_3.Location = New System.Drawing.Point(110, 26)
        Me.UTTime_3.Name = "UTTime_3"
        Me.UTTime_3.Size = New System.Drawing.Size(15, 18)
        Me.UTTime_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.UTTime_3.TabIndex = 29
        Me.UTTime_3.TabStop = False
        '
        'UTTime_2
        '
        Me.UTTime_2.BackColor = System.Drawing.SystemColors.Control
        Me.UTTime_2.Location = New System.Drawing.Point(81, 26)
        Me.UTTime_2.Name = "UTTime_2"
        Me.UTTime_2.Size = New System.Drawing.Size(15, 18)
        Me.UTTime_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.UTTime_2.TabIndex = 30
        Me.UTTime_2.TabStop = False
        '
        'UTTime_1
        '
        Me.UTTime_1.BackColor = System.Drawing.SystemColors.Control
        Me.UTTime_1.Location = New System.Drawing.Point(63, 26)
        Me.UTTime_1.Name = "UTTime_1"
        Me.UTTime_1.Size = New System.Drawing.Size(15, 18)
        Me.UTTime_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.UTTime_1.TabIndex = 31
        Me.UTTime_1.TabStop = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(-10, 75)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 26)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "GST:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(-10, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 26)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "LST:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(-10, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 26)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "UT:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(-10, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 26)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "LOCAL:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LocalNumber_2
        '
        Me.LocalNumber_2.BackColor = System.Drawing.SystemColors.Control
        Me.LocalNumber_2.Location = New System.Drawing.Point(81, 3)
        Me.LocalNumber_2.Name = "LocalNumber_2"
        Me.LocalNumber_2.Size = New System.Drawing.Size(15, 18)
        Me.LocalNumber_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LocalNumber_2.TabIndex = 32
        Me.LocalNumber_2.TabStop = False
        '
        'LocalNumber_1
        '
        Me.LocalNumber_1.BackColor = System.Drawing.SystemColors.Control
        Me.LocalNumber_1.Location = New System.Drawing.Point(63, 3)
        Me.LocalNumber_1.Name = "LocalNumber_1"
        Me.LocalNumber_1.Size = New System.Drawing.Size(15, 18)
        Me.LocalNumber_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LocalNumber_1.TabIndex = 33
        Me.LocalNumber_1.TabStop = False
        '
        'LocalNumber_3
        '
        Me.LocalNumber_3.BackColor = System.Drawing.SystemColors.Control
        Me.LocalNumber_3.Location = New System.Drawing.Point(110, 3)
        Me.LocalNumber_3.Name = "LocalNumber_3"
        Me.LocalNumber_3.Size = New System.Drawing.Size(15, 18)
        Me.LocalNumber_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LocalNumber_3.TabIndex = 34
        Me.LocalNumber_3.TabStop = False
        '
        'LocalNumber_4
        '
        Me.LocalNumber_4.BackColor = System.Drawing.SystemColors.Control
        Me.LocalNumber_4.Location = New System.Drawing.Point(128, 3)
        Me.LocalNumber_4.Name = "LocalNumber_4"
        Me.LocalNumber_4.Size = New System.Drawing.Size(15, 18)
        Me.LocalNumber_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LocalNumber_4.TabIndex = 35
        Me.LocalNumber_4.TabStop = False
        '
        'LocalNumber_5
        '
        Me.LocalNumber_5.BackColor = System.Drawing.SystemColors.Control
        Me.LocalNumber_5.Location = New System.Drawing.Point(160, 3)
        Me.LocalNumber_5.Name = "LocalNumber_5"
        Me.LocalNumber_5.Size = New System.Drawing.Size(15, 18)
        Me.LocalNumber_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LocalNumber_5.TabIndex = 36
        Me.LocalNumber_5.TabStop = False
        '
        'LocalNumber_6
        '
        Me.LocalNumber_6.BackColor = System.Drawing.SystemColors.Control
        Me.LocalNumber_6.Location = New System.Drawing.Point(178, 3)
        Me.LocalNumber_6.Name = "LocalNumber_6"
        Me.LocalNumber_6.Size = New System.Drawing.Size(15, 18)
        Me.LocalNumber_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LocalNumber_6.TabIndex = 37
        Me.LocalNumber_6.TabStop = False
        '
        'shpDot_0
        '
        Me.shpDot_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.shpDot_0.Location = New System.Drawing.Point(103, 8)
        Me.shpDot_0.Name = "shpDot_0"
        Me.shpDot_0.Size = New System.Drawing.Size(3, 3)
        Me.shpDot_0.TabIndex = 38
        '
        'shpDot_1
        '
        Me.shpDot_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.shpDot_1.Location = New System.Drawing.Point(103, 18)
        Me.shpDot_1.Name = "shpDot_1"
        Me.shpDot_1.Size = New System.Drawing.Size(3, 3)
        Me.shpDot_1.TabIndex = 39
        '
        'FrmAstroClocks
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(206, 105)
        Me.Controls.Add(Me.shpDot_3)
        Me.Controls.Add(Me.shpDot_2)
        Me.Controls.Add(Me.shpDot_10)
        Me.Controls.Add(Me.shpDot_11)
        Me.Controls.Add(Me.shpDot_12)
        Me.Controls.Add(Me.shpDot_13)
        Me.Controls.Add(Me.shpDot_14)
        Me.Controls.Add(Me.shpDot_15)
        Me.Controls.Add(Me.shpDot_9)
        Me.Controls.Add(Me.shpDot_8)
        Me.Controls.Add(Me.shpDot_7)
        Me.Controls.Add(Me.shpDot_6)
        Me.Controls.Add(Me.shpDot_5)
        Me.Controls.Add(Me.shpDot_4)
        Me.Controls.Add(Me.GSTTime_1)
        Me.Controls.Add(Me.GSTTime_2)
        Me.Controls.Add(Me.GSTTime_3)
        Me.Controls.Add(Me.GSTTime_4)
        Me.Controls.Add(Me.GSTTime_5)
        Me.Controls.Add(Me.GSTTime_6)
        Me.Controls.Add(Me.LSTTime_1)
        Me.Controls.Add(Me.LSTTime_2)
        Me.Controls.Add(Me.LSTTime_3)
        Me.Controls.Add(Me.LSTTime_4)
        Me.Controls.Add(Me.LSTTime_5)
        Me.Controls.Add(Me.LSTTime_6)
        Me.Controls.Add(Me.UTTime_6)
        Me.Controls.Add(Me.UTTime_5)
        Me.Controls.Add(Me.UTTime_4)
        Me.Controls.Add(Me.UTTime_3)
        Me.Controls.Add(Me.UTTime_2)
        Me.Controls.Add(Me.UTTime_1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LocalNumber_2)
        Me.Controls.Add(Me.LocalNumber_1)
        Me.Controls.Add(Me.LocalNumber_3)
        Me.Controls.Add(Me.LocalNumber_4)
        Me.Controls.Add(Me.LocalNumber_5)
        Me.Controls.Add(Me.LocalNumber_6)
        Me.Controls.Add(Me.shpDot_0)
        Me.Controls.Add(Me.shpDot_1)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FrmAstroClocks"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Clocks"
        CType(Me.GSTTime_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GSTTime_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GSTTime_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GSTTime_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GSTTime_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GSTTime_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LSTTime_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LSTTime_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LSTTime_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LSTTime_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LSTTime_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LSTTime_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UTTime_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UTTime_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UTTime_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UTTime_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UTTime_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UTTime_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LocalNumber_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LocalNumber_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LocalNumber_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LocalNumber_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LocalNumber_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LocalNumber_6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
