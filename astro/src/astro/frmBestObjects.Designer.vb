Namespace astro
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBestObjects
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBestObjects))
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.txtFindConstCode = New System.Windows.Forms.TextBox
        Me.cmdConstLOV = New System.Windows.Forms.Button
        Me.CmdFind = New System.Windows.Forms.Button
        Me.Label12 = New System.Windows.Forms.Label
        Me.CmdRenumber = New System.Windows.Forms.Button
        Me.CmdAmend = New System.Windows.Forms.Button
        Me.PicAddRecord = New System.Windows.Forms.PictureBox
        Me.FrameAddRecord = New System.Windows.Forms.GroupBox
        Me.TxtSize = New System.Windows.Forms.TextBox
        Me.b_const_lov = New System.Windows.Forms.Button
        Me.txtMag1 = New System.Windows.Forms.TextBox
        Me.txtConstCode = New System.Windows.Forms.TextBox
        Me.txtAddNewNbr = New System.Windows.Forms.TextBox
        Me.txtAddNewType = New System.Windows.Forms.TextBox
        Me.txtAddNewObjectName = New System.Windows.Forms.TextBox
        Me.txtMag2 = New System.Windows.Forms.TextBox
        Me.cmdTypeLOV = New System.Windows.Forms.Button
        Me.CmdAddRecCancel = New System.Windows.Forms.Button
        Me.CmdAddRecOK = New System.Windows.Forms.Button
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.txtID = New System.Windows.Forms.TextBox
        Me.txtAddNewRA_hrs = New System.Windows.Forms.TextBox
        Me.txtAddNewRA_mins = New System.Windows.Forms.TextBox
        Me.txtAddNewRA_secs = New System.Windows.Forms.TextBox
        Me.txtAddNewDecMins = New System.Windows.Forms.TextBox
        Me.txtAddNewDecDegs = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.MonthCalendar = New System.Windows.Forms.MonthCalendar
        Me.cmdAdd = New System.Windows.Forms.Button
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdShowMonthView = New System.Windows.Forms.Button
        Me.UpDownDate = New System.Windows.Forms.NumericUpDown
        Me.cmdAddAgenda = New System.Windows.Forms.Button
        Me.grdDataGrid2 = New System.Windows.Forms.DataGridView
        Me.altAzGraph = New System.Windows.Forms.PictureBox
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.f_date = New System.Windows.Forms.TextBox
        Me.txtNotes = New System.Windows.Forms.TextBox
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me.Frame1.SuspendLayout()
        CType(Me.PicAddRecord, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameAddRecord.SuspendLayout()
        CType(Me.UpDownDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdDataGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.altAzGraph, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame2.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txtFindConstCode)
        Me.Frame1.Controls.Add(Me.cmdConstLOV)
        Me.Frame1.Controls.Add(Me.CmdFind)
        Me.Frame1.Controls.Add(Me.Label12)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(242, 47)
        Me.Frame1.TabIndex = 40
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Find"
        '
        'txtFindConstCode
        '
        Me.txtFindConstCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtFindConstCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFindConstCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFindConstCode.Location = New System.Drawing.Point(67, 15)
        Me.txtFindConstCode.MaxLength = 3
        Me.txtFindConstCode.Name = "txtFindConstCode"
        Me.txtFindConstCode.Size = New System.Drawing.Size(40, 22)
        Me.txtFindConstCode.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtFindConstCode, "Enter a constellation code for query")
        '
        'cmdConstLOV
        '
        Me.cmdConstLOV.BackColor = System.Drawing.SystemColors.Control
        Me.cmdConstLOV.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdConstLOV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdConstLOV.Image = CType(resources.GetObject("cmdConstLOV.Image"), System.Drawing.Image)
        Me.cmdConstLOV.Location = New System.Drawing.Point(112, 16)
        Me.cmdConstLOV.Name = "cmdConstLOV"
        Me.cmdConstLOV.Size = New System.Drawing.Size(22, 22)
        Me.cmdConstLOV.TabIndex = 42
        Me.cmdConstLOV.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmdConstLOV, "Show pick list of all Constellation Codes")
        Me.cmdConstLOV.UseVisualStyleBackColor = False
        '
        'CmdFind
        '
        Me.CmdFind.BackColor = System.Drawing.SystemColors.Control
        Me.CmdFind.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CmdFind.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdFind.Location = New System.Drawing.Point(152, 12)
        Me.CmdFind.Name = "CmdFind"
        Me.CmdFind.Size = New System.Drawing.Size(71, 30)
        Me.CmdFind.TabIndex = 41
        Me.CmdFind.TabStop = False
        Me.CmdFind.Text = "&Find"
        Me.ToolTip1.SetToolTip(Me.CmdFind, "Execute query")
        Me.CmdFind.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(15, 18)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(51, 21)
        Me.Label12.TabIndex = 43
        Me.Label12.Text = "Const:"
        '
        'CmdRenumber
        '
        Me.CmdRenumber.BackColor = System.Drawing.SystemColors.Control
        Me.CmdRenumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdRenumber.Location = New System.Drawing.Point(321, 576)
        Me.CmdRenumber.Name = "CmdRenumber"
        Me.CmdRenumber.Size = New System.Drawing.Size(85, 30)
        Me.CmdRenumber.TabIndex = 39
        Me.CmdRenumber.TabStop = False
        Me.CmdRenumber.Text = "&Renumber"
        Me.ToolTip1.SetToolTip(Me.CmdRenumber, "Renumber all records (increment of 10)")
        Me.CmdRenumber.UseVisualStyleBackColor = False
        '
        'CmdAmend
        '
        Me.CmdAmend.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAmend.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAmend.Location = New System.Drawing.Point(504, 576)
        Me.CmdAmend.Name = "CmdAmend"
        Me.CmdAmend.Size = New System.Drawing.Size(74, 30)
        Me.CmdAmend.TabIndex = 35
        Me.CmdAmend.TabStop = False
        Me.CmdAmend.Text = "&Amend"
        Me.ToolTip1.SetToolTip(Me.CmdAmend, "Amend the current record")
        Me.CmdAmend.UseVisualStyleBackColor = False
        '
        'PicAddRecord
        '
        Me.PicAddRecord.BackColor = System.Drawing.SystemColors.Control
        Me.PicAddRecord.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicAddRecord.Location = New System.Drawing.Point(57, 68)
        Me.PicAddRecord.Name = "PicAddRecord"
        Me.PicAddRecord.Size = New System.Drawing.Size(765, 274)
        Me.PicAddRecord.TabIndex = 21
        Me.PicAddRecord.TabStop = False
        Me.PicAddRecord.Visible = False
        '
        'FrameAddRecord
        '
        Me.FrameAddRecord.BackColor = System.Drawing.SystemColors.Control
        Me.FrameAddRecord.Controls.Add(Me.TxtSize)
        Me.FrameAddRecord.Controls.Add(Me.b_const_lov)
        Me.FrameAddRecord.Controls.Add(Me.txtMag1)
        Me.FrameAddRecord.Controls.Add(Me.txtConstCode)
        Me.FrameAddRecord.Controls.Add(Me.txtAddNewNbr)
        Me.FrameAddRecord.Controls.Add(Me.txtAddNewType)
        Me.FrameAddRecord.Controls.Add(Me.txtAddNewObjectName)
        Me.FrameAddRecord.Controls.Add(Me.txtMag2)
        Me.FrameAddRecord.Controls.Add(Me.cmdTypeLOV)
        Me.FrameAddRecord.Controls.Add(Me.CmdAddRecCancel)
        Me.FrameAddRecord.Controls.Add(Me.CmdAddRecOK)
        Me.FrameAddRecord.Controls.Add(Me.txtDescription)
        Me.FrameAddRecord.Controls.Add(Me.txtID)
        Me.FrameAddRecord.Controls.Add(Me.txtAddNewRA_hrs)
        Me.FrameAddRecord.Controls.Add(Me.txtAddNewRA_mins)
        Me.FrameAddRecord.Controls.Add(Me.txtAddNewRA_secs)
        Me.FrameAddRecord.Controls.Add(Me.txtAddNewDecMins)
        Me.FrameAddRecord.Controls.Add(Me.txtAddNewDecDegs)
        Me.FrameAddRecord.Controls.Add(Me.Label8)
        Me.FrameAddRecord.Controls.Add(Me.Label7)
        Me.FrameAddRecord.Controls.Add(Me.Label6)
        Me.FrameAddRecord.Controls.Add(Me.Label5)
        Me.FrameAddRecord.Controls.Add(Me.Label4)
        Me.FrameAddRecord.Controls.Add(Me.Label3)
        Me.FrameAddRecord.Controls.Add(Me.Label2)
        Me.FrameAddRecord.Controls.Add(Me.Label9)
        Me.FrameAddRecord.Controls.Add(Me.Label10)
        Me.FrameAddRecord.Enabled = False
        Me.FrameAddRecord.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.FrameAddRecord.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameAddRecord.Location = New System.Drawing.Point(64, 71)
        Me.FrameAddRecord.Name = "FrameAddRecord"
        Me.FrameAddRecord.Size = New System.Drawing.Size(747, 264)
        Me.FrameAddRecord.TabIndex = 22
        Me.FrameAddRecord.TabStop = False
        Me.FrameAddRecord.Text = "Add New Record"
        Me.FrameAddRecord.Visible = False
        '
        'TxtSize
        '
        Me.TxtSize.BackColor = System.Drawing.SystemColors.Window
        Me.TxtSize.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtSize.Location = New System.Drawing.Point(631, 31)
        Me.TxtSize.MaxLength = 10
        Me.TxtSize.Name = "TxtSize"
        Me.TxtSize.Size = New System.Drawing.Size(101, 22)
        Me.TxtSize.TabIndex = 10
        '
        'b_const_lov
        '
        Me.b_const_lov.BackColor = System.Drawing.SystemColors.Control
        Me.b_const_lov.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.b_const_lov.ForeColor = System.Drawing.SystemColors.ControlText
        Me.b_const_lov.Image = CType(resources.GetObject("b_const_lov.Image"), System.Drawing.Image)
        Me.b_const_lov.Location = New System.Drawing.Point(426, 31)
        Me.b_const_lov.Name = "b_const_lov"
        Me.b_const_lov.Size = New System.Drawing.Size(22, 22)
        Me.b_const_lov.TabIndex = 7
        Me.b_const_lov.TabStop = False
        Me.ToolTip1.SetToolTip(Me.b_const_lov, "Show pick list of all Constellation Codes")
        Me.b_const_lov.UseVisualStyleBackColor = False
        '
        'txtMag1
        '
        Me.txtMag1.BackColor = System.Drawing.SystemColors.Window
        Me.txtMag1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMag1.Location = New System.Drawing.Point(475, 31)
        Me.txtMag1.MaxLength = 10
        Me.txtMag1.Name = "txtMag1"
        Me.txtMag1.Size = New System.Drawing.Size(70, 22)
        Me.txtMag1.TabIndex = 8
        '
        'txtConstCode
        '
        Me.txtConstCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtConstCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtConstCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtConstCode.Location = New System.Drawing.Point(380, 31)
        Me.txtConstCode.MaxLength = 3
        Me.txtConstCode.Name = "txtConstCode"
        Me.txtConstCode.Size = New System.Drawing.Size(42, 22)
        Me.txtConstCode.TabIndex = 6
        '
        'txtAddNewNbr
        '
        Me.txtAddNewNbr.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddNewNbr.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAddNewNbr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAddNewNbr.Location = New System.Drawing.Point(7, 31)
        Me.txtAddNewNbr.MaxLength = 5
        Me.txtAddNewNbr.Name = "txtAddNewNbr"
        Me.txtAddNewNbr.Size = New System.Drawing.Size(54, 22)
        Me.txtAddNewNbr.TabIndex = 2
        '
        'txtAddNewType
        '
        Me.txtAddNewType.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddNewType.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAddNewType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAddNewType.Location = New System.Drawing.Point(308, 31)
        Me.txtAddNewType.MaxLength = 3
        Me.txtAddNewType.Name = "txtAddNewType"
        Me.txtAddNewType.Size = New System.Drawing.Size(43, 22)
        Me.txtAddNewType.TabIndex = 4
        '
        'txtAddNewObjectName
        '
        Me.txtAddNewObjectName.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddNewObjectName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAddNewObjectName.Location = New System.Drawing.Point(67, 31)
        Me.txtAddNewObjectName.MaxLength = 40
        Me.txtAddNewObjectName.Name = "txtAddNewObjectName"
        Me.txtAddNewObjectName.Size = New System.Drawing.Size(235, 22)
        Me.txtAddNewObjectName.TabIndex = 3
        '
        'txtMag2
        '
        Me.txtMag2.BackColor = System.Drawing.SystemColors.Window
        Me.txtMag2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMag2.Location = New System.Drawing.Point(549, 31)
        Me.txtMag2.MaxLength = 10
        Me.txtMag2.Name = "txtMag2"
        Me.txtMag2.Size = New System.Drawing.Size(66, 22)
        Me.txtMag2.TabIndex = 9
        '
        'cmdTypeLOV
        '
        Me.cmdTypeLOV.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTypeLOV.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdTypeLOV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTypeLOV.Image = CType(resources.GetObject("cmdTypeLOV.Image"), System.Drawing.Image)
        Me.cmdTypeLOV.Location = New System.Drawing.Point(351, 31)
        Me.cmdTypeLOV.Name = "cmdTypeLOV"
        Me.cmdTypeLOV.Size = New System.Drawing.Size(22, 22)
        Me.cmdTypeLOV.TabIndex = 5
        Me.cmdTypeLOV.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmdTypeLOV, "Show pick list of all Constellation Codes")
        Me.cmdTypeLOV.UseVisualStyleBackColor = False
        '
        'CmdAddRecCancel
        '
        Me.CmdAddRecCancel.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAddRecCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAddRecCancel.Location = New System.Drawing.Point(658, 228)
        Me.CmdAddRecCancel.Name = "CmdAddRecCancel"
        Me.CmdAddRecCancel.Size = New System.Drawing.Size(74, 30)
        Me.CmdAddRecCancel.TabIndex = 25
        Me.CmdAddRecCancel.TabStop = False
        Me.CmdAddRecCancel.Text = "Cancel"
        Me.CmdAddRecCancel.UseVisualStyleBackColor = False
        '
        'CmdAddRecOK
        '
        Me.CmdAddRecOK.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAddRecOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAddRecOK.Location = New System.Drawing.Point(598, 228)
        Me.CmdAddRecOK.Name = "CmdAddRecOK"
        Me.CmdAddRecOK.Size = New System.Drawing.Size(54, 30)
        Me.CmdAddRecOK.TabIndex = 24
        Me.CmdAddRecOK.TabStop = False
        Me.CmdAddRecOK.Text = "OK"
        Me.CmdAddRecOK.UseVisualStyleBackColor = False
        '
        'txtDescription
        '
        Me.txtDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDescription.Location = New System.Drawing.Point(8, 121)
        Me.txtDescription.MaxLength = 255
        Me.txtDescription.Multiline = True
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(724, 100)
        Me.txtDescription.TabIndex = 16
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.SystemColors.Window
        Me.txtID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtID.Location = New System.Drawing.Point(407, 234)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(82, 20)
        Me.txtID.TabIndex = 23
        Me.txtID.TabStop = False
        Me.txtID.Visible = False
        '
        'txtAddNewRA_hrs
        '
        Me.txtAddNewRA_hrs.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddNewRA_hrs.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAddNewRA_hrs.Location = New System.Drawing.Point(11, 78)
        Me.txtAddNewRA_hrs.MaxLength = 2
        Me.txtAddNewRA_hrs.Name = "txtAddNewRA_hrs"
        Me.txtAddNewRA_hrs.Size = New System.Drawing.Size(22, 22)
        Me.txtAddNewRA_hrs.TabIndex = 11
        '
        'txtAddNewRA_mins
        '
        Me.txtAddNewRA_mins.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddNewRA_mins.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAddNewRA_mins.Location = New System.Drawing.Point(35, 78)
        Me.txtAddNewRA_mins.MaxLength = 2
        Me.txtAddNewRA_mins.Name = "txtAddNewRA_mins"
        Me.txtAddNewRA_mins.Size = New System.Drawing.Size(22, 22)
        Me.txtAddNewRA_mins.TabIndex = 12
        '
        'txtAddNewRA_secs
        '
        Me.txtAddNewRA_secs.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddNewRA_secs.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAddNewRA_secs.Location = New System.Drawing.Point(59, 78)
        Me.txtAddNewRA_secs.MaxLength = 2
        Me.txtAddNewRA_secs.Name = "txtAddNewRA_secs"
        Me.txtAddNewRA_secs.Size = New System.Drawing.Size(22, 22)
        Me.txtAddNewRA_secs.TabIndex = 13
        '
        'txtAddNewDecMins
        '
        Me.txtAddNewDecMins.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddNewDecMins.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAddNewDecMins.Location = New System.Drawing.Point(132, 78)
        Me.txtAddNewDecMins.MaxLength = 2
        Me.txtAddNewDecMins.Name = "txtAddNewDecMins"
        Me.txtAddNewDecMins.Size = New System.Drawing.Size(22, 22)
        Me.txtAddNewDecMins.TabIndex = 15
        '
        'txtAddNewDecDegs
        '
        Me.txtAddNewDecDegs.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddNewDecDegs.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAddNewDecDegs.Location = New System.Drawing.Point(100, 78)
        Me.txtAddNewDecDegs.MaxLength = 3
        Me.txtAddNewDecDegs.Name = "txtAddNewDecDegs"
        Me.txtAddNewDecDegs.Size = New System.Drawing.Size(30, 22)
        Me.txtAddNewDecDegs.TabIndex = 14
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(9, 107)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(76, 20)
        Me.Label8.TabIndex = 34
        Me.Label8.Text = "Description:"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(100, 64)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(102, 16)
        Me.Label7.TabIndex = 33
        Me.Label7.Text = "Dec (+/- D:M)"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(11, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(78, 16)
        Me.Label6.TabIndex = 32
        Me.Label6.Text = "RA (H:M.S)"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(67, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(83, 16)
        Me.Label5.TabIndex = 31
        Me.Label5.Text = "Name"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(307, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 15)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "Type"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(7, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 16)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "No."
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(379, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 18)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "Constellation"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(475, 15)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(110, 16)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "Mags (1st/2nd)"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(628, 15)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(77, 18)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "Separation"
        '
        'MonthCalendar
        '
        Me.MonthCalendar.Location = New System.Drawing.Point(266, 55)
        Me.MonthCalendar.Name = "MonthCalendar"
        Me.MonthCalendar.TabIndex = 45
        Me.MonthCalendar.Visible = False
        '
        'cmdAdd
        '
        Me.cmdAdd.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAdd.Location = New System.Drawing.Point(418, 576)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(74, 30)
        Me.cmdAdd.TabIndex = 20
        Me.cmdAdd.TabStop = False
        Me.cmdAdd.Text = "&Add"
        Me.ToolTip1.SetToolTip(Me.cmdAdd, "Add a new record")
        Me.cmdAdd.UseVisualStyleBackColor = False
        '
        'cmdDelete
        '
        Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.Location = New System.Drawing.Point(590, 576)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(104, 30)
        Me.cmdDelete.TabIndex = 19
        Me.cmdDelete.TabStop = False
        Me.cmdDelete.Text = "&Delete Current"
        Me.ToolTip1.SetToolTip(Me.cmdDelete, "Delete the current record")
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(820, 576)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(67, 30)
        Me.cmdClose.TabIndex = 0
        Me.cmdClose.TabStop = False
        Me.cmdClose.Text = "&Close"
        Me.ToolTip1.SetToolTip(Me.cmdClose, "Close this screen")
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'cmdShowMonthView
        '
        Me.cmdShowMonthView.BackColor = System.Drawing.SystemColors.Control
        Me.cmdShowMonthView.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdShowMonthView.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdShowMonthView.Image = CType(resources.GetObject("cmdShowMonthView.Image"), System.Drawing.Image)
        Me.cmdShowMonthView.Location = New System.Drawing.Point(111, 17)
        Me.cmdShowMonthView.Name = "cmdShowMonthView"
        Me.cmdShowMonthView.Size = New System.Drawing.Size(22, 22)
        Me.cmdShowMonthView.TabIndex = 19
        Me.cmdShowMonthView.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmdShowMonthView, "Show Calendar")
        Me.cmdShowMonthView.UseVisualStyleBackColor = False
        '
        'UpDownDate
        '
        Me.UpDownDate.Location = New System.Drawing.Point(84, 17)
        Me.UpDownDate.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UpDownDate.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.UpDownDate.Name = "UpDownDate"
        Me.UpDownDate.Size = New System.Drawing.Size(21, 22)
        Me.UpDownDate.TabIndex = 16
        Me.UpDownDate.TabStop = False
        Me.ToolTip1.SetToolTip(Me.UpDownDate, "Increment / decrement date by 1 day")
        '
        'cmdAddAgenda
        '
        Me.cmdAddAgenda.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddAgenda.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddAgenda.Location = New System.Drawing.Point(707, 576)
        Me.cmdAddAgenda.Name = "cmdAddAgenda"
        Me.cmdAddAgenda.Size = New System.Drawing.Size(104, 30)
        Me.cmdAddAgenda.TabIndex = 47
        Me.cmdAddAgenda.TabStop = False
        Me.cmdAddAgenda.Text = "Add A&genda"
        Me.ToolTip1.SetToolTip(Me.cmdAddAgenda, "Delete the current record")
        Me.cmdAddAgenda.UseVisualStyleBackColor = False
        '
        'grdDataGrid2
        '
        Me.grdDataGrid2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdDataGrid2.Location = New System.Drawing.Point(8, 61)
        Me.grdDataGrid2.Name = "grdDataGrid2"
        Me.grdDataGrid2.Size = New System.Drawing.Size(882, 201)
        Me.grdDataGrid2.TabIndex = 41
        '
        'altAzGraph
        '
        Me.altAzGraph.Location = New System.Drawing.Point(8, 367)
        Me.altAzGraph.Name = "altAzGraph"
        Me.altAzGraph.Size = New System.Drawing.Size(879, 203)
        Me.altAzGraph.TabIndex = 42
        Me.altAzGraph.TabStop = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.f_date)
        Me.Frame2.Controls.Add(Me.cmdShowMonthView)
        Me.Frame2.Controls.Add(Me.UpDownDate)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(264, 4)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(141, 47)
        Me.Frame2.TabIndex = 43
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Date"
        '
        'f_date
        '
        Me.f_date.Location = New System.Drawing.Point(7, 17)
        Me.f_date.Name = "f_date"
        Me.f_date.ReadOnly = True
        Me.f_date.Size = New System.Drawing.Size(75, 22)
        Me.f_date.TabIndex = 20
        '
        'txtNotes
        '
        Me.txtNotes.BackColor = System.Drawing.SystemColors.Control
        Me.txtNotes.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNotes.Location = New System.Drawing.Point(8, 17)
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.ReadOnly = True
        Me.txtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNotes.Size = New System.Drawing.Size(867, 70)
        Me.txtNotes.TabIndex = 5
        Me.txtNotes.TabStop = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.txtNotes)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(6, 268)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(881, 93)
        Me.Frame4.TabIndex = 46
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Full Description"
        '
        'frmBestObjects
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(899, 608)
        Me.Controls.Add(Me.cmdAddAgenda)
        Me.Controls.Add(Me.MonthCalendar)
        Me.Controls.Add(Me.FrameAddRecord)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.altAzGraph)
        Me.Controls.Add(Me.PicAddRecord)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.CmdRenumber)
        Me.Controls.Add(Me.CmdAmend)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.grdDataGrid2)
        Me.Controls.Add(Me.Frame4)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmBestObjects"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "My Best Objects"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.PicAddRecord, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameAddRecord.ResumeLayout(False)
        Me.FrameAddRecord.PerformLayout()
        CType(Me.UpDownDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdDataGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.altAzGraph, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtFindConstCode As System.Windows.Forms.TextBox
    Friend WithEvents cmdConstLOV As System.Windows.Forms.Button
    Friend WithEvents CmdFind As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CmdRenumber As System.Windows.Forms.Button
    Friend WithEvents CmdAmend As System.Windows.Forms.Button
    Friend WithEvents PicAddRecord As System.Windows.Forms.PictureBox
    Friend WithEvents FrameAddRecord As System.Windows.Forms.GroupBox
    Friend WithEvents TxtSize As System.Windows.Forms.TextBox
    Friend WithEvents b_const_lov As System.Windows.Forms.Button
    Friend WithEvents txtMag1 As System.Windows.Forms.TextBox
    Friend WithEvents txtConstCode As System.Windows.Forms.TextBox
    Friend WithEvents txtAddNewNbr As System.Windows.Forms.TextBox
    Friend WithEvents txtAddNewType As System.Windows.Forms.TextBox
    Friend WithEvents txtAddNewObjectName As System.Windows.Forms.TextBox
    Friend WithEvents txtMag2 As System.Windows.Forms.TextBox
    Friend WithEvents cmdTypeLOV As System.Windows.Forms.Button
    Friend WithEvents CmdAddRecCancel As System.Windows.Forms.Button
    Friend WithEvents CmdAddRecOK As System.Windows.Forms.Button
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents txtAddNewRA_hrs As System.Windows.Forms.TextBox
    Friend WithEvents txtAddNewRA_mins As System.Windows.Forms.TextBox
    Friend WithEvents txtAddNewRA_secs As System.Windows.Forms.TextBox
    Friend WithEvents txtAddNewDecMins As System.Windows.Forms.TextBox
    Friend WithEvents txtAddNewDecDegs As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents grdDataGrid2 As System.Windows.Forms.DataGridView
    Friend WithEvents altAzGraph As System.Windows.Forms.PictureBox
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents f_date As System.Windows.Forms.TextBox
    Friend WithEvents cmdShowMonthView As System.Windows.Forms.Button
    Friend WithEvents UpDownDate As System.Windows.Forms.NumericUpDown
    Friend WithEvents MonthCalendar As System.Windows.Forms.MonthCalendar
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents Frame4 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdAddAgenda As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
End Namespace
