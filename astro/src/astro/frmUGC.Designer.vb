Namespace astro
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUGC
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
    Friend WithEvents txtUGCNbr As System.Windows.Forms.TextBox
    Friend WithEvents txtRating As System.Windows.Forms.TextBox
    Friend WithEvents b_find As System.Windows.Forms.Button
    Friend WithEvents b_const_lov As System.Windows.Forms.Button
    Friend WithEvents CmdNewSearch As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUGC))
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.txtUGCNbr = New System.Windows.Forms.TextBox()
        Me.txtRating = New System.Windows.Forms.TextBox()
        Me.b_find = New System.Windows.Forms.Button()
        Me.b_const_lov = New System.Windows.Forms.Button()
        Me.CmdNewSearch = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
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
        Me.Frame1.Controls.Add(Me.txtUGCNbr)
        Me.Frame1.Controls.Add(Me.txtRating)
        Me.Frame1.Controls.Add(Me.b_find)
        Me.Frame1.Controls.Add(Me.b_const_lov)
        Me.Frame1.Controls.Add(Me.CmdNewSearch)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(5, 2)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(429, 47)
        Me.Frame1.TabIndex = 2
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Find"
        '
        'txtUGCNbr
        '
        Me.txtUGCNbr.BackColor = System.Drawing.SystemColors.Window
        Me.txtUGCNbr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtUGCNbr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUGCNbr.Location = New System.Drawing.Point(46, 16)
        Me.txtUGCNbr.MaxLength = 5
        Me.txtUGCNbr.Name = "txtUGCNbr"
        Me.txtUGCNbr.Size = New System.Drawing.Size(42, 22)
        Me.txtUGCNbr.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtUGCNbr, "Enter NGC/IN No. for query")
        '
        'txtRating
        '
        Me.txtRating.BackColor = System.Drawing.SystemColors.Window
        Me.txtRating.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRating.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtRating.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRating.Location = New System.Drawing.Point(159, 16)
        Me.txtRating.MaxLength = 3
        Me.txtRating.Name = "txtRating"
        Me.txtRating.Size = New System.Drawing.Size(37, 22)
        Me.txtRating.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtRating, "Enter Constellation code for query")
        '
        'b_find
        '
        Me.b_find.BackColor = System.Drawing.SystemColors.Control
        Me.b_find.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.b_find.ForeColor = System.Drawing.SystemColors.ControlText
        Me.b_find.Location = New System.Drawing.Point(266, 12)
        Me.b_find.Name = "b_find"
        Me.b_find.Size = New System.Drawing.Size(71, 30)
        Me.b_find.TabIndex = 5
        Me.b_find.TabStop = False
        Me.b_find.Text = "&Find"
        Me.ToolTip1.SetToolTip(Me.b_find, "Execute query")
        Me.b_find.UseVisualStyleBackColor = False
        '
        'b_const_lov
        '
        Me.b_const_lov.BackColor = System.Drawing.SystemColors.Control
        Me.b_const_lov.ForeColor = System.Drawing.SystemColors.ControlText
        Me.b_const_lov.Image = CType(resources.GetObject("b_const_lov.Image"), System.Drawing.Image)
        Me.b_const_lov.Location = New System.Drawing.Point(198, 16)
        Me.b_const_lov.Name = "b_const_lov"
        Me.b_const_lov.Size = New System.Drawing.Size(22, 22)
        Me.b_const_lov.TabIndex = 4
        Me.b_const_lov.TabStop = False
        Me.ToolTip1.SetToolTip(Me.b_const_lov, "Show pick list of all Constellation Codes")
        Me.b_const_lov.UseVisualStyleBackColor = False
        '
        'CmdNewSearch
        '
        Me.CmdNewSearch.BackColor = System.Drawing.SystemColors.Control
        Me.CmdNewSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CmdNewSearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdNewSearch.Location = New System.Drawing.Point(348, 12)
        Me.CmdNewSearch.Name = "CmdNewSearch"
        Me.CmdNewSearch.Size = New System.Drawing.Size(71, 30)
        Me.CmdNewSearch.TabIndex = 3
        Me.CmdNewSearch.TabStop = False
        Me.CmdNewSearch.Text = "&Reset"
        Me.ToolTip1.SetToolTip(Me.CmdNewSearch, "Clear all fields for a new query")
        Me.CmdNewSearch.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(109, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 19)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Rating:"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(10, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 18)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Nbr:"
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(367, 378)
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
        Me.grdDataGrid2.Location = New System.Drawing.Point(5, 58)
        Me.grdDataGrid2.Name = "grdDataGrid2"
        Me.grdDataGrid2.Size = New System.Drawing.Size(429, 314)
        Me.grdDataGrid2.TabIndex = 11
        '
        'frmUGC
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(441, 416)
        Me.Controls.Add(Me.grdDataGrid2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cmdClose)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmUGC"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "UGC Objects"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.grdDataGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
