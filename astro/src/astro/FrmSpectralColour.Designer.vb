Namespace astro
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSpectralColour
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

    Friend WithEvents grdSpectralColours As System.Windows.Forms.DataGridView
    Friend WithEvents SpectralType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RGBColour As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ChartColour As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grdSpectralColours = New System.Windows.Forms.DataGridView()
        Me.SpectralType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RGBColour = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ChartColour = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdClose = New System.Windows.Forms.Button()
        CType(Me.grdSpectralColours, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdSpectralColours
        '
        Me.grdSpectralColours.AllowUserToAddRows = False
        Me.grdSpectralColours.AllowUserToDeleteRows = False
        Me.grdSpectralColours.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SpectralType, Me.RGBColour, Me.ChartColour})
        Me.grdSpectralColours.Location = New System.Drawing.Point(8, 8)
        Me.grdSpectralColours.Name = "grdSpectralColours"
        Me.grdSpectralColours.ReadOnly = True
        Me.grdSpectralColours.RowHeadersVisible = False
        Me.grdSpectralColours.Size = New System.Drawing.Size(330, 400)
        Me.grdSpectralColours.TabIndex = 0
        '
        'SpectralType
        '
        Me.SpectralType.HeaderText = "Spectral Type"
        Me.SpectralType.Name = "SpectralType"
        '
        'RGBColour
        '
        Me.RGBColour.HeaderText = "RGB"
        Me.RGBColour.Name = "RGBColour"
        '
        'ChartColour
        '
        Me.ChartColour.HeaderText = "Chart Colour"
        Me.ChartColour.Name = "ChartColour"
        '
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Location = New System.Drawing.Point(253, 416)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(85, 27)
        Me.cmdClose.TabIndex = 1
        Me.cmdClose.Text = "&Close"
        '
        'FrmSpectralColour
        '
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(346, 451)
        Me.Controls.Add(Me.grdSpectralColours)
        Me.Controls.Add(Me.cmdClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSpectralColour"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Star Spectral Colours"
        CType(Me.grdSpectralColours, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
