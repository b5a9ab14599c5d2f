Namespace astro
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGCVSStars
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

    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents CmdNewSearch As System.Windows.Forms.Button
    Friend WithEvents b_const_lov As System.Windows.Forms.Button
    Friend WithEvents b_find As System.Windows.Forms.Button
    Friend WithEvents txtConst As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents grdDataGrid2 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGCVSStars))
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.CmdNewSearch = New System.Windows.Forms.Button()
        Me.b_const_lov = New System.Windows.Forms.Button()
        Me.b_find = New System.Windows.Forms.Button()
        Me.txtConst = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.grdDataGrid2 = New System.Windows.Forms.DataGridView()
        Me.Frame1.SuspendLayout()
        CType(Me.grdDataGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.CmdNewSearch)
        Me.Frame1.Controls.Add(Me.b_const_lov)
        Me.Frame1.Controls.Add(Me.b_find)
        Me.Frame1.Controls.Add(Me.txtConst)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(6, 0)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(296, 53)
        Me.Frame1.TabIndex = 2
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Find"
        '
        'CmdNewSearch
        '
        Me.CmdNewSearch.BackColor = System.Drawing.SystemColors.Control
        Me.CmdNewSearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdNewSearch.Location = New System.Drawing.Point(217, 15)
        Me.CmdNewSearch.Name = "CmdNewSearch"
        Me.CmdNewSearch.Size = New System.Drawing.Size(71, 30)
        Me.CmdNewSearch.TabIndex = 6
        Me.CmdNewSearch.TabStop = False
        Me.CmdNewSearch.Text = "&Reset"
        Me.ToolTip1.SetToolTip(Me.CmdNewSearch, "Clear all fields for a new query")
        Me.CmdNewSearch.UseVisualStyleBackColor = False
        '
        'b_const_lov
        '
        Me.b_const_lov.BackColor = System.Drawing.SystemColors.Control
        Me.b_const_lov.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.b_const_lov.ForeColor = System.Drawing.SystemColors.ControlText
        Me.b_const_lov.Image = CType(resources.GetObject("b_const_lov.Image"), System.Drawing.Image)
        Me.b_const_lov.Location = New System.Drawing.Point(107, 19)
        Me.b_const_lov.Name = "b_const_lov"
        Me.b_const_lov.Size = New System.Drawing.Size(22, 22)
        Me.b_const_lov.TabIndex = 5
        Me.b_const_lov.TabStop = False
        Me.ToolTip1.SetToolTip(Me.b_const_lov, "Show pick list of all Constellation Codes")
        Me.b_const_lov.UseVisualStyleBackColor = False
        '
        'b_find
        '
        Me.b_find.BackColor = System.Drawing.SystemColors.Control
        Me.b_find.ForeColor = System.Drawing.SystemColors.ControlText
        Me.b_find.Location = New System.Drawing.Point(135, 15)
        Me.b_find.Name = "b_find"
        Me.b_find.Size = New System.Drawing.Size(71, 30)
        Me.b_find.TabIndex = 4
        Me.b_find.TabStop = False
        Me.b_find.Text = "&Find"
        Me.ToolTip1.SetToolTip(Me.b_find, "Execute query")
        Me.b_find.UseVisualStyleBackColor = False
        '
        'txtConst
        '
        Me.txtConst.BackColor = System.Drawing.SystemColors.Window
        Me.txtConst.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtConst.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtConst.Location = New System.Drawing.Point(58, 19)
        Me.txtConst.MaxLength = 3
        Me.txtConst.Name = "txtConst"
        Me.txtConst.Size = New System.Drawing.Size(48, 22)
        Me.txtConst.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtConst, "Enter NGC/IN No. for query")
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(10, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 18)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Const:"
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(537, 381)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(67, 30)
        Me.cmdClose.TabIndex = 0
        Me.cmdClose.TabStop = False
        Me.cmdClose.Text = "&Close"
        Me.ToolTip1.SetToolTip(Me.cmdClose, "Close this screen")
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'grdDataGrid2
        '
        Me.grdDataGrid2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdDataGrid2.Location = New System.Drawing.Point(6, 59)
        Me.grdDataGrid2.Name = "grdDataGrid2"
        Me.grdDataGrid2.Size = New System.Drawing.Size(598, 316)
        Me.grdDataGrid2.TabIndex = 9
        '
        'frmGCVSStars
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(608, 416)
        Me.Controls.Add(Me.grdDataGrid2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cmdClose)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmGCVSStars"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "GCVS Stars"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.grdDataGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
