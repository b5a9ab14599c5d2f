Namespace astro
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMyLocations
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txtID_9 = New System.Windows.Forms.TextBox()
        Me.txtID_8 = New System.Windows.Forms.TextBox()
        Me.txtID_7 = New System.Windows.Forms.TextBox()
        Me.txtID_6 = New System.Windows.Forms.TextBox()
        Me.txtID_5 = New System.Windows.Forms.TextBox()
        Me.txtID_4 = New System.Windows.Forms.TextBox()
        Me.txtID_3 = New System.Windows.Forms.TextBox()
        Me.txtID_2 = New System.Windows.Forms.TextBox()
        Me.txtID_1 = New System.Windows.Forms.TextBox()
        Me.txtID_0 = New System.Windows.Forms.TextBox()
        Me.txtLongitude_9 = New System.Windows.Forms.TextBox()
        Me.txtLongitude_8 = New System.Windows.Forms.TextBox()
        Me.txtLongitude_7 = New System.Windows.Forms.TextBox()
        Me.txtLongitude_6 = New System.Windows.Forms.TextBox()
        Me.txtLongitude_5 = New System.Windows.Forms.TextBox()
        Me.txtLongitude_4 = New System.Windows.Forms.TextBox()
        Me.txtLongitude_3 = New System.Windows.Forms.TextBox()
        Me.txtLongitude_2 = New System.Windows.Forms.TextBox()
        Me.txtLongitude_1 = New System.Windows.Forms.TextBox()
        Me.txtlatitude_9 = New System.Windows.Forms.TextBox()
        Me.txtlatitude_8 = New System.Windows.Forms.TextBox()
        Me.txtlatitude_7 = New System.Windows.Forms.TextBox()
        Me.txtlatitude_6 = New System.Windows.Forms.TextBox()
        Me.txtlatitude_5 = New System.Windows.Forms.TextBox()
        Me.txtlatitude_4 = New System.Windows.Forms.TextBox()
        Me.txtlatitude_3 = New System.Windows.Forms.TextBox()
        Me.txtlatitude_2 = New System.Windows.Forms.TextBox()
        Me.txtlatitude_1 = New System.Windows.Forms.TextBox()
        Me.txtName_9 = New System.Windows.Forms.TextBox()
        Me.txtName_8 = New System.Windows.Forms.TextBox()
        Me.txtName_7 = New System.Windows.Forms.TextBox()
        Me.txtName_6 = New System.Windows.Forms.TextBox()
        Me.txtName_5 = New System.Windows.Forms.TextBox()
        Me.txtName_4 = New System.Windows.Forms.TextBox()
        Me.txtName_3 = New System.Windows.Forms.TextBox()
        Me.txtName_2 = New System.Windows.Forms.TextBox()
        Me.txtName_1 = New System.Windows.Forms.TextBox()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.b_close = New System.Windows.Forms.Button()
        Me.txtLongitude_0 = New System.Windows.Forms.TextBox()
        Me.txtlatitude_0 = New System.Windows.Forms.TextBox()
        Me.txtName_0 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtID_9
        '
        Me.txtID_9.BackColor = System.Drawing.SystemColors.Control
        Me.txtID_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtID_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtID_9.Location = New System.Drawing.Point(9, 243)
        Me.txtID_9.Name = "txtID_9"
        Me.txtID_9.ReadOnly = True
        Me.txtID_9.Size = New System.Drawing.Size(34, 22)
        Me.txtID_9.TabIndex = 44
        Me.txtID_9.TabStop = False
        '
        'txtID_8
        '
        Me.txtID_8.BackColor = System.Drawing.SystemColors.Control
        Me.txtID_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtID_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtID_8.Location = New System.Drawing.Point(9, 218)
        Me.txtID_8.Name = "txtID_8"
        Me.txtID_8.ReadOnly = True
        Me.txtID_8.Size = New System.Drawing.Size(34, 22)
        Me.txtID_8.TabIndex = 43
        Me.txtID_8.TabStop = False
        '
        'txtID_7
        '
        Me.txtID_7.BackColor = System.Drawing.SystemColors.Control
        Me.txtID_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtID_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtID_7.Location = New System.Drawing.Point(9, 194)
        Me.txtID_7.Name = "txtID_7"
        Me.txtID_7.ReadOnly = True
        Me.txtID_7.Size = New System.Drawing.Size(34, 22)
        Me.txtID_7.TabIndex = 42
        Me.txtID_7.TabStop = False
        '
        'txtID_6
        '
        Me.txtID_6.BackColor = System.Drawing.SystemColors.Control
        Me.txtID_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtID_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtID_6.Location = New System.Drawing.Point(9, 169)
        Me.txtID_6.Name = "txtID_6"
        Me.txtID_6.ReadOnly = True
        Me.txtID_6.Size = New System.Drawing.Size(34, 22)
        Me.txtID_6.TabIndex = 41
        Me.txtID_6.TabStop = False
        '
        'txtID_5
        '
        Me.txtID_5.BackColor = System.Drawing.SystemColors.Control
        Me.txtID_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtID_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtID_5.Location = New System.Drawing.Point(9, 145)
        Me.txtID_5.Name = "txtID_5"
        Me.txtID_5.ReadOnly = True
        Me.txtID_5.Size = New System.Drawing.Size(34, 22)
        Me.txtID_5.TabIndex = 40
        Me.txtID_5.TabStop = False
        '
        'txtID_4
        '
        Me.txtID_4.BackColor = System.Drawing.SystemColors.Control
        Me.txtID_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtID_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtID_4.Location = New System.Drawing.Point(9, 120)
        Me.txtID_4.Name = "txtID_4"
        Me.txtID_4.ReadOnly = True
        Me.txtID_4.Size = New System.Drawing.Size(34, 22)
        Me.txtID_4.TabIndex = 39
        Me.txtID_4.TabStop = False
        '
        'txtID_3
        '
        Me.txtID_3.BackColor = System.Drawing.SystemColors.Control
        Me.txtID_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtID_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtID_3.Location = New System.Drawing.Point(9, 96)
        Me.txtID_3.Name = "txtID_3"
        Me.txtID_3.ReadOnly = True
        Me.txtID_3.Size = New System.Drawing.Size(34, 22)
        Me.txtID_3.TabIndex = 38
        Me.txtID_3.TabStop = False
        '
        'txtID_2
        '
        Me.txtID_2.BackColor = System.Drawing.SystemColors.Control
        Me.txtID_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtID_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtID_2.Location = New System.Drawing.Point(9, 71)
        Me.txtID_2.Name = "txtID_2"
        Me.txtID_2.ReadOnly = True
        Me.txtID_2.Size = New System.Drawing.Size(34, 22)
        Me.txtID_2.TabIndex = 37
        Me.txtID_2.TabStop = False
        '
        'txtID_1
        '
        Me.txtID_1.BackColor = System.Drawing.SystemColors.Control
        Me.txtID_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtID_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtID_1.Location = New System.Drawing.Point(9, 47)
        Me.txtID_1.Name = "txtID_1"
        Me.txtID_1.ReadOnly = True
        Me.txtID_1.Size = New System.Drawing.Size(34, 22)
        Me.txtID_1.TabIndex = 36
        Me.txtID_1.TabStop = False
        '
        'txtID_0
        '
        Me.txtID_0.BackColor = System.Drawing.SystemColors.Control
        Me.txtID_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtID_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtID_0.Location = New System.Drawing.Point(9, 22)
        Me.txtID_0.Name = "txtID_0"
        Me.txtID_0.ReadOnly = True
        Me.txtID_0.Size = New System.Drawing.Size(34, 22)
        Me.txtID_0.TabIndex = 35
        Me.txtID_0.TabStop = False
        '
        'txtLongitude_9
        '
        Me.txtLongitude_9.BackColor = System.Drawing.SystemColors.Window
        Me.txtLongitude_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtLongitude_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLongitude_9.Location = New System.Drawing.Point(337, 243)
        Me.txtLongitude_9.MaxLength = 7
        Me.txtLongitude_9.Name = "txtLongitude_9"
        Me.txtLongitude_9.Size = New System.Drawing.Size(73, 22)
        Me.txtLongitude_9.TabIndex = 29
        '
        'txtLongitude_8
        '
        Me.txtLongitude_8.BackColor = System.Drawing.SystemColors.Window
        Me.txtLongitude_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtLongitude_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLongitude_8.Location = New System.Drawing.Point(337, 218)
        Me.txtLongitude_8.MaxLength = 7
        Me.txtLongitude_8.Name = "txtLongitude_8"
        Me.txtLongitude_8.Size = New System.Drawing.Size(73, 22)
        Me.txtLongitude_8.TabIndex = 26
        '
        'txtLongitude_7
        '
        Me.txtLongitude_7.BackColor = System.Drawing.SystemColors.Window
        Me.txtLongitude_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtLongitude_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLongitude_7.Location = New System.Drawing.Point(337, 194)
        Me.txtLongitude_7.MaxLength = 7
        Me.txtLongitude_7.Name = "txtLongitude_7"
        Me.txtLongitude_7.Size = New System.Drawing.Size(73, 22)
        Me.txtLongitude_7.TabIndex = 23
        '
        'txtLongitude_6
        '
        Me.txtLongitude_6.BackColor = System.Drawing.SystemColors.Window
        Me.txtLongitude_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtLongitude_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLongitude_6.Location = New System.Drawing.Point(337, 169)
        Me.txtLongitude_6.MaxLength = 7
        Me.txtLongitude_6.Name = "txtLongitude_6"
        Me.txtLongitude_6.Size = New System.Drawing.Size(73, 22)
        Me.txtLongitude_6.TabIndex = 20
        '
        'txtLongitude_5
        '
        Me.txtLongitude_5.BackColor = System.Drawing.SystemColors.Window
        Me.txtLongitude_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtLongitude_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLongitude_5.Location = New System.Drawing.Point(337, 145)
        Me.txtLongitude_5.MaxLength = 7
        Me.txtLongitude_5.Name = "txtLongitude_5"
        Me.txtLongitude_5.Size = New System.Drawing.Size(73, 22)
        Me.txtLongitude_5.TabIndex = 17
        '
        'txtLongitude_4
        '
        Me.txtLongitude_4.BackColor = System.Drawing.SystemColors.Window
        Me.txtLongitude_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtLongitude_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLongitude_4.Location = New System.Drawing.Point(337, 120)
        Me.txtLongitude_4.MaxLength = 7
        Me.txtLongitude_4.Name = "txtLongitude_4"
        Me.txtLongitude_4.Size = New System.Drawing.Size(73, 22)
        Me.txtLongitude_4.TabIndex = 14
        '
        'txtLongitude_3
        '
        Me.txtLongitude_3.BackColor = System.Drawing.SystemColors.Window
        Me.txtLongitude_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtLongitude_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLongitude_3.Location = New System.Drawing.Point(337, 96)
        Me.txtLongitude_3.MaxLength = 7
        Me.txtLongitude_3.Name = "txtLongitude_3"
        Me.txtLongitude_3.Size = New System.Drawing.Size(73, 22)
        Me.txtLongitude_3.TabIndex = 11
        '
        'txtLongitude_2
        '
        Me.txtLongitude_2.BackColor = System.Drawing.SystemColors.Window
        Me.txtLongitude_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtLongitude_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLongitude_2.Location = New System.Drawing.Point(337, 71)
        Me.txtLongitude_2.MaxLength = 7
        Me.txtLongitude_2.Name = "txtLongitude_2"
        Me.txtLongitude_2.Size = New System.Drawing.Size(73, 22)
        Me.txtLongitude_2.TabIndex = 8
        '
        'txtLongitude_1
        '
        Me.txtLongitude_1.BackColor = System.Drawing.SystemColors.Window
        Me.txtLongitude_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtLongitude_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLongitude_1.Location = New System.Drawing.Point(337, 47)
        Me.txtLongitude_1.MaxLength = 7
        Me.txtLongitude_1.Name = "txtLongitude_1"
        Me.txtLongitude_1.Size = New System.Drawing.Size(73, 22)
        Me.txtLongitude_1.TabIndex = 5
        '
        'txtlatitude_9
        '
        Me.txtlatitude_9.BackColor = System.Drawing.SystemColors.Window
        Me.txtlatitude_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtlatitude_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtlatitude_9.Location = New System.Drawing.Point(263, 243)
        Me.txtlatitude_9.MaxLength = 6
        Me.txtlatitude_9.Name = "txtlatitude_9"
        Me.txtlatitude_9.Size = New System.Drawing.Size(65, 22)
        Me.txtlatitude_9.TabIndex = 28
        '
        'txtlatitude_8
        '
        Me.txtlatitude_8.BackColor = System.Drawing.SystemColors.Window
        Me.txtlatitude_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtlatitude_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtlatitude_8.Location = New System.Drawing.Point(263, 218)
        Me.txtlatitude_8.MaxLength = 6
        Me.txtlatitude_8.Name = "txtlatitude_8"
        Me.txtlatitude_8.Size = New System.Drawing.Size(65, 22)
        Me.txtlatitude_8.TabIndex = 25
        '
        'txtlatitude_7
        '
        Me.txtlatitude_7.BackColor = System.Drawing.SystemColors.Window
        Me.txtlatitude_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtlatitude_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtlatitude_7.Location = New System.Drawing.Point(263, 194)
        Me.txtlatitude_7.MaxLength = 6
        Me.txtlatitude_7.Name = "txtlatitude_7"
        Me.txtlatitude_7.Size = New System.Drawing.Size(65, 22)
        Me.txtlatitude_7.TabIndex = 22
        '
        'txtlatitude_6
        '
        Me.txtlatitude_6.BackColor = System.Drawing.SystemColors.Window
        Me.txtlatitude_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtlatitude_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtlatitude_6.Location = New System.Drawing.Point(263, 169)
        Me.txtlatitude_6.MaxLength = 6
        Me.txtlatitude_6.Name = "txtlatitude_6"
        Me.txtlatitude_6.Size = New System.Drawing.Size(65, 22)
        Me.txtlatitude_6.TabIndex = 19
        '
        'txtlatitude_5
        '
        Me.txtlatitude_5.BackColor = System.Drawing.SystemColors.Window
        Me.txtlatitude_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtlatitude_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtlatitude_5.Location = New System.Drawing.Point(263, 145)
        Me.txtlatitude_5.MaxLength = 6
        Me.txtlatitude_5.Name = "txtlatitude_5"
        Me.txtlatitude_5.Size = New System.Drawing.Size(65, 22)
        Me.txtlatitude_5.TabIndex = 16
        '
        'txtlatitude_4
        '
        Me.txtlatitude_4.BackColor = System.Drawing.SystemColors.Window
        Me.txtlatitude_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtlatitude_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtlatitude_4.Location = New System.Drawing.Point(263, 120)
        Me.txtlatitude_4.MaxLength = 6
        Me.txtlatitude_4.Name = "txtlatitude_4"
        Me.txtlatitude_4.Size = New System.Drawing.Size(65, 22)
        Me.txtlatitude_4.TabIndex = 13
        '
        'txtlatitude_3
        '
        Me.txtlatitude_3.BackColor = System.Drawing.SystemColors.Window
        Me.txtlatitude_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtlatitude_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtlatitude_3.Location = New System.Drawing.Point(263, 96)
        Me.txtlatitude_3.MaxLength = 6
        Me.txtlatitude_3.Name = "txtlatitude_3"
        Me.txtlatitude_3.Size = New System.Drawing.Size(65, 22)
        Me.txtlatitude_3.TabIndex = 10
        '
        'txtlatitude_2
        '
        Me.txtlatitude_2.BackColor = System.Drawing.SystemColors.Window
        Me.txtlatitude_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtlatitude_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtlatitude_2.Location = New System.Drawing.Point(263, 71)
        Me.txtlatitude_2.MaxLength = 6
        Me.txtlatitude_2.Name = "txtlatitude_2"
        Me.txtlatitude_2.Size = New System.Drawing.Size(65, 22)
        Me.txtlatitude_2.TabIndex = 7
        '
        'txtlatitude_1
        '
        Me.txtlatitude_1.BackColor = System.Drawing.SystemColors.Window
        Me.txtlatitude_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtlatitude_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtlatitude_1.Location = New System.Drawing.Point(263, 47)
        Me.txtlatitude_1.MaxLength = 6
        Me.txtlatitude_1.Name = "txtlatitude_1"
        Me.txtlatitude_1.Size = New System.Drawing.Size(65, 22)
        Me.txtlatitude_1.TabIndex = 4
        '
        'txtName_9
        '
        Me.txtName_9.BackColor = System.Drawing.SystemColors.Window
        Me.txtName_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtName_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtName_9.Location = New System.Drawing.Point(47, 243)
        Me.txtName_9.MaxLength = 30
        Me.txtName_9.Name = "txtName_9"
        Me.txtName_9.Size = New System.Drawing.Size(208, 22)
        Me.txtName_9.TabIndex = 27
        '
        'txtName_8
        '
        Me.txtName_8.BackColor = System.Drawing.SystemColors.Window
        Me.txtName_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtName_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtName_8.Location = New System.Drawing.Point(47, 218)
        Me.txtName_8.MaxLength = 30
        Me.txtName_8.Name = "txtName_8"
        Me.txtName_8.Size = New System.Drawing.Size(208, 22)
        Me.txtName_8.TabIndex = 24
        '
        'txtName_7
        '
        Me.txtName_7.BackColor = System.Drawing.SystemColors.Window
        Me.txtName_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtName_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtName_7.Location = New System.Drawing.Point(47, 194)
        Me.txtName_7.MaxLength = 30
        Me.txtName_7.Name = "txtName_7"
        Me.txtName_7.Size = New System.Drawing.Size(208, 22)
        Me.txtName_7.TabIndex = 21
        '
        'txtName_6
        '
        Me.txtName_6.BackColor = System.Drawing.SystemColors.Window
        Me.txtName_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtName_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtName_6.Location = New System.Drawing.Point(47, 169)
        Me.txtName_6.MaxLength = 30
        Me.txtName_6.Name = "txtName_6"
        Me.txtName_6.Size = New System.Drawing.Size(208, 22)
        Me.txtName_6.TabIndex = 18
        '
        'txtName_5
        '
        Me.txtName_5.BackColor = System.Drawing.SystemColors.Window
        Me.txtName_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtName_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtName_5.Location = New System.Drawing.Point(47, 145)
        Me.txtName_5.MaxLength = 30
        Me.txtName_5.Name = "txtName_5"
        Me.txtName_5.Size = New System.Drawing.Size(208, 22)
        Me.txtName_5.TabIndex = 15
        '
        'txtName_4
        '
        Me.txtName_4.BackColor = System.Drawing.SystemColors.Window
        Me.txtName_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtName_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtName_4.Location = New System.Drawing.Point(47, 120)
        Me.txtName_4.MaxLength = 30
        Me.txtName_4.Name = "txtName_4"
        Me.txtName_4.Size = New System.Drawing.Size(208, 22)
        Me.txtName_4.TabIndex = 12
        '
        'txtName_3
        '
        Me.txtName_3.BackColor = System.Drawing.SystemColors.Window
        Me.txtName_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtName_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtName_3.Location = New System.Drawing.Point(47, 96)
        Me.txtName_3.MaxLength = 30
        Me.txtName_3.Name = "txtName_3"
        Me.txtName_3.Size = New System.Drawing.Size(208, 22)
        Me.txtName_3.TabIndex = 9
        '
        'txtName_2
        '
        Me.txtName_2.BackColor = System.Drawing.SystemColors.Window
        Me.txtName_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtName_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtName_2.Location = New System.Drawing.Point(47, 71)
        Me.txtName_2.MaxLength = 30
        Me.txtName_2.Name = "txtName_2"
        Me.txtName_2.Size = New System.Drawing.Size(208, 22)
        Me.txtName_2.TabIndex = 6
        '
        'txtName_1
        '
        Me.txtName_1.BackColor = System.Drawing.SystemColors.Window
        Me.txtName_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtName_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtName_1.Location = New System.Drawing.Point(47, 47)
        Me.txtName_1.MaxLength = 30
        Me.txtName_1.Name = "txtName_1"
        Me.txtName_1.Size = New System.Drawing.Size(208, 22)
        Me.txtName_1.TabIndex = 3
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(247, 345)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(81, 30)
        Me.cmdSave.TabIndex = 34
        Me.cmdSave.TabStop = False
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'b_close
        '
        Me.b_close.BackColor = System.Drawing.SystemColors.Control
        Me.b_close.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.b_close.ForeColor = System.Drawing.SystemColors.ControlText
        Me.b_close.Location = New System.Drawing.Point(333, 345)
        Me.b_close.Name = "b_close"
        Me.b_close.Size = New System.Drawing.Size(81, 30)
        Me.b_close.TabIndex = 33
        Me.b_close.TabStop = False
        Me.b_close.Text = "&Close"
        Me.b_close.UseVisualStyleBackColor = False
        '
        'txtLongitude_0
        '
        Me.txtLongitude_0.BackColor = System.Drawing.SystemColors.Window
        Me.txtLongitude_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtLongitude_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLongitude_0.Location = New System.Drawing.Point(337, 22)
        Me.txtLongitude_0.MaxLength = 7
        Me.txtLongitude_0.Name = "txtLongitude_0"
        Me.txtLongitude_0.Size = New System.Drawing.Size(73, 22)
        Me.txtLongitude_0.TabIndex = 2
        '
        'txtlatitude_0
        '
        Me.txtlatitude_0.BackColor = System.Drawing.SystemColors.Window
        Me.txtlatitude_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtlatitude_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtlatitude_0.Location = New System.Drawing.Point(263, 22)
        Me.txtlatitude_0.MaxLength = 6
        Me.txtlatitude_0.Name = "txtlatitude_0"
        Me.txtlatitude_0.Size = New System.Drawing.Size(65, 22)
        Me.txtlatitude_0.TabIndex = 1
        '
        'txtName_0
        '
        Me.txtName_0.BackColor = System.Drawing.SystemColors.Window
        Me.txtName_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtName_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtName_0.Location = New System.Drawing.Point(47, 22)
        Me.txtName_0.MaxLength = 30
        Me.txtName_0.Name = "txtName_0"
        Me.txtName_0.Size = New System.Drawing.Size(208, 22)
        Me.txtName_0.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(339, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 18)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "Longitude"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(266, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 17)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Latitude"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(46, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 18)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "Site Name"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(9, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 18)
        Me.Label4.TabIndex = 46
        Me.Label4.Text = "No."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(25, 274)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(369, 48)
        Me.Label5.TabIndex = 47
        Me.Label5.Text = "These locations will appear under 'My Locations' when using " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the List Of Values b" & _
            "utton for the geographic location in the" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Preferences Screen"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmMyLocations
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(418, 377)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtID_9)
        Me.Controls.Add(Me.txtID_8)
        Me.Controls.Add(Me.txtID_7)
        Me.Controls.Add(Me.txtID_6)
        Me.Controls.Add(Me.txtID_5)
        Me.Controls.Add(Me.txtID_4)
        Me.Controls.Add(Me.txtID_3)
        Me.Controls.Add(Me.txtID_2)
        Me.Controls.Add(Me.txtID_1)
        Me.Controls.Add(Me.txtID_0)
        Me.Controls.Add(Me.txtLongitude_9)
        Me.Controls.Add(Me.txtLongitude_8)
        Me.Controls.Add(Me.txtLongitude_7)
        Me.Controls.Add(Me.txtLongitude_6)
        Me.Controls.Add(Me.txtLongitude_5)
        Me.Controls.Add(Me.txtLongitude_4)
        Me.Controls.Add(Me.txtLongitude_3)
        Me.Controls.Add(Me.txtLongitude_2)
        Me.Controls.Add(Me.txtLongitude_1)
        Me.Controls.Add(Me.txtlatitude_9)
        Me.Controls.Add(Me.txtlatitude_8)
        Me.Controls.Add(Me.txtlatitude_7)
        Me.Controls.Add(Me.txtlatitude_6)
        Me.Controls.Add(Me.txtlatitude_5)
        Me.Controls.Add(Me.txtlatitude_4)
        Me.Controls.Add(Me.txtlatitude_3)
        Me.Controls.Add(Me.txtlatitude_2)
        Me.Controls.Add(Me.txtlatitude_1)
        Me.Controls.Add(Me.txtName_9)
        Me.Controls.Add(Me.txtName_8)
        Me.Controls.Add(Me.txtName_7)
        Me.Controls.Add(Me.txtName_6)
        Me.Controls.Add(Me.txtName_5)
        Me.Controls.Add(Me.txtName_4)
        Me.Controls.Add(Me.txtName_3)
        Me.Controls.Add(Me.txtName_2)
        Me.Controls.Add(Me.txtName_1)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.b_close)
        Me.Controls.Add(Me.txtLongitude_0)
        Me.Controls.Add(Me.txtlatitude_0)
        Me.Controls.Add(Me.txtName_0)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label4)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmMyLocations"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "My Observation Locations"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtID_9 As System.Windows.Forms.TextBox
    Friend WithEvents txtID_8 As System.Windows.Forms.TextBox
    Friend WithEvents txtID_7 As System.Windows.Forms.TextBox
    Friend WithEvents txtID_6 As System.Windows.Forms.TextBox
    Friend WithEvents txtID_5 As System.Windows.Forms.TextBox
    Friend WithEvents txtID_4 As System.Windows.Forms.TextBox
    Friend WithEvents txtID_3 As System.Windows.Forms.TextBox
    Friend WithEvents txtID_2 As System.Windows.Forms.TextBox
    Friend WithEvents txtID_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtID_0 As System.Windows.Forms.TextBox
    Friend WithEvents txtLongitude_9 As System.Windows.Forms.TextBox
    Friend WithEvents txtLongitude_8 As System.Windows.Forms.TextBox
    Friend WithEvents txtLongitude_7 As System.Windows.Forms.TextBox
    Friend WithEvents txtLongitude_6 As System.Windows.Forms.TextBox
    Friend WithEvents txtLongitude_5 As System.Windows.Forms.TextBox
    Friend WithEvents txtLongitude_4 As System.Windows.Forms.TextBox
    Friend WithEvents txtLongitude_3 As System.Windows.Forms.TextBox
    Friend WithEvents txtLongitude_2 As System.Windows.Forms.TextBox
    Friend WithEvents txtLongitude_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtlatitude_9 As System.Windows.Forms.TextBox
    Friend WithEvents txtlatitude_8 As System.Windows.Forms.TextBox
    Friend WithEvents txtlatitude_7 As System.Windows.Forms.TextBox
    Friend WithEvents txtlatitude_6 As System.Windows.Forms.TextBox
    Friend WithEvents txtlatitude_5 As System.Windows.Forms.TextBox
    Friend WithEvents txtlatitude_4 As System.Windows.Forms.TextBox
    Friend WithEvents txtlatitude_3 As System.Windows.Forms.TextBox
    Friend WithEvents txtlatitude_2 As System.Windows.Forms.TextBox
    Friend WithEvents txtlatitude_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtName_9 As System.Windows.Forms.TextBox
    Friend WithEvents txtName_8 As System.Windows.Forms.TextBox
    Friend WithEvents txtName_7 As System.Windows.Forms.TextBox
    Friend WithEvents txtName_6 As System.Windows.Forms.TextBox
    Friend WithEvents txtName_5 As System.Windows.Forms.TextBox
    Friend WithEvents txtName_4 As System.Windows.Forms.TextBox
    Friend WithEvents txtName_3 As System.Windows.Forms.TextBox
    Friend WithEvents txtName_2 As System.Windows.Forms.TextBox
    Friend WithEvents txtName_1 As System.Windows.Forms.TextBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents b_close As System.Windows.Forms.Button
    Friend WithEvents txtLongitude_0 As System.Windows.Forms.TextBox
    Friend WithEvents txtlatitude_0 As System.Windows.Forms.TextBox
    Friend WithEvents txtName_0 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
#End Region
End Class
End Namespace
