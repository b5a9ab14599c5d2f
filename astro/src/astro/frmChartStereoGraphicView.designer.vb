Namespace astro
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmChartStereoGraphicView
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmChartStereoGraphicView))
        Me.Img = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.lblStarsToMag = New System.Windows.Forms.ToolStripLabel()
        Me.starsToMag = New System.Windows.Forms.ToolStripComboBox()
        Me.lblStarNamesToMag = New System.Windows.Forms.ToolStripLabel()
        Me.namesToMag = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.showRADec = New System.Windows.Forms.ToolStripButton()
        Me.showConstBorder = New System.Windows.Forms.ToolStripButton()
        Me.showConstShape = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.showMessier = New System.Windows.Forms.ToolStripButton()
        Me.showCaldwell = New System.Windows.Forms.ToolStripButton()
        Me.showNGC = New System.Windows.Forms.ToolStripButton()
        Me.showBestObjects = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.showNGCFilter = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.zoomIn = New System.Windows.Forms.ToolStripButton()
        Me.zoomOut = New System.Windows.Forms.ToolStripButton()
        Me.zoomReset = New System.Windows.Forms.ToolStripButton()
        Me.lookLeft = New System.Windows.Forms.ToolStripButton()
        Me.lookRight = New System.Windows.Forms.ToolStripButton()
        Me.lookDown = New System.Windows.Forms.ToolStripButton()
        Me.lookUp = New System.Windows.Forms.ToolStripButton()
        Me.resetAll = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.statusStripRADec = New System.Windows.Forms.ToolStripStatusLabel()
        Me.statusStripMouseObject = New System.Windows.Forms.ToolStripStatusLabel()
        CType(Me.Img, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'Img
        '
        Me.Img.BackColor = System.Drawing.Color.FromArgb(0, 0, 128)
        Me.Img.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Img.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Img.Location = New System.Drawing.Point(0, 0)
        Me.Img.Name = "Img"
        Me.Img.Size = New System.Drawing.Size(892, 616)
        Me.Img.TabIndex = 0
        Me.Img.TabStop = False
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStarsToMag, Me.starsToMag, Me.lblStarNamesToMag, Me.namesToMag, Me.ToolStripSeparator3, Me.showRADec, Me.showConstBorder, Me.showConstShape, Me.ToolStripSeparator1, Me.showMessier, Me.showCaldwell, Me.showNGC, Me.showBestObjects, Me.ToolStripSeparator6, Me.showNGCFilter, Me.ToolStripSeparator5, Me.zoomIn, Me.zoomOut, Me.zoomReset, Me.lookLeft, Me.lookRight, Me.lookDown, Me.lookUp, Me.resetAll, Me.ToolStripSeparator2})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(892, 31)
        Me.ToolStrip.TabIndex = 94
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'lblStarsToMag
        '
        Me.lblStarsToMag.Name = "lblStarsToMag"
        Me.lblStarsToMag.Size = New System.Drawing.Size(76, 28)
        Me.lblStarsToMag.Text = "Stars to mag:"
        '
        'starsToMag
        '
        Me.starsToMag.AutoSize = False
        Me.starsToMag.DropDownWidth = 10
        Me.starsToMag.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.starsToMag.Items.AddRange(New Object() {"-1", "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.starsToMag.Name = "starsToMag"
        Me.starsToMag.Size = New System.Drawing.Size(40, 23)
        Me.starsToMag.Text = "6"
        '
        'lblStarNamesToMag
        '
        Me.lblStarNamesToMag.Name = "lblStarNamesToMag"
        Me.lblStarNamesToMag.Size = New System.Drawing.Size(88, 28)
        Me.lblStarNamesToMag.Text = "Names to mag:"
        '
        'namesToMag
        '
        Me.namesToMag.AutoSize = False
        Me.namesToMag.DropDownWidth = 10
        Me.namesToMag.Items.AddRange(New Object() {"-1", "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.namesToMag.Name = "namesToMag"
        Me.namesToMag.Size = New System.Drawing.Size(40, 23)
        Me.namesToMag.Text = "3"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.ForeColor = System.Drawing.Color.Black
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 31)
        '
        'showRADec
        '
        Me.showRADec.CheckOnClick = True
        Me.showRADec.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.showRADec.Image = Global.My.Resources.Resources.RAGrid
        Me.showRADec.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.showRADec.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.showRADec.Name = "showRADec"
        Me.showRADec.Size = New System.Drawing.Size(28, 28)
        Me.showRADec.Tag = ""
        Me.showRADec.ToolTipText = "Show RA/Dec grid"
        '
        'showConstBorder
        '
        Me.showConstBorder.CheckOnClick = True
        Me.showConstBorder.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.showConstBorder.Image = Global.My.Resources.Resources.ConstBoundary
        Me.showConstBorder.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.showConstBorder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.showConstBorder.Name = "showConstBorder"
        Me.showConstBorder.Size = New System.Drawing.Size(28, 28)
        Me.showConstBorder.Text = "ToolStripButton1"
        Me.showConstBorder.ToolTipText = "Show constellation border"
        '
        'showConstShape
        '
        Me.showConstShape.CheckOnClick = True
        Me.showConstShape.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.showConstShape.Image = Global.My.Resources.Resources.ConstShape
        Me.showConstShape.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.showConstShape.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.showConstShape.Name = "showConstShape"
        Me.showConstShape.Size = New System.Drawing.Size(28, 28)
        Me.showConstShape.Text = "ToolStripButton1"
        Me.showConstShape.ToolTipText = "Show constellation shape"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.ForeColor = System.Drawing.Color.Black
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'showMessier
        '
        Me.showMessier.CheckOnClick = True
        Me.showMessier.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.showMessier.Image = CType(resources.GetObject("showMessier.Image"), System.Drawing.Image)
        Me.showMessier.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.showMessier.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.showMessier.Name = "showMessier"
        Me.showMessier.Size = New System.Drawing.Size(23, 28)
        Me.showMessier.Text = "M"
        Me.showMessier.ToolTipText = "Show Messier objetcs"
        '
        'showCaldwell
        '
        Me.showCaldwell.CheckOnClick = True
        Me.showCaldwell.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.showCaldwell.Image = CType(resources.GetObject("showCaldwell.Image"), System.Drawing.Image)
        Me.showCaldwell.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.showCaldwell.Name = "showCaldwell"
        Me.showCaldwell.Size = New System.Drawing.Size(23, 28)
        Me.showCaldwell.Text = "C"
        Me.showCaldwell.ToolTipText = "Show Caldwell objects"
        '
        'showNGC
        '
        Me.showNGC.CheckOnClick = True
        Me.showNGC.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.showNGC.Image = CType(resources.GetObject("showNGC.Image"), System.Drawing.Image)
        Me.showNGC.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.showNGC.Name = "showNGC"
        Me.showNGC.Size = New System.Drawing.Size(23, 28)
        Me.showNGC.Text = "N"
        Me.showNGC.ToolTipText = "Show NGC objects"
        '
        'showBestObjects
        '
        Me.showBestObjects.CheckOnClick = True
        Me.showBestObjects.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.showBestObjects.Image = CType(resources.GetObject("showBestObjects.Image"), System.Drawing.Image)
        Me.showBestObjects.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.showBestObjects.Name = "showBestObjects"
        Me.showBestObjects.Size = New System.Drawing.Size(27, 28)
        Me.showBestObjects.Text = "BO"
        Me.showBestObjects.ToolTipText = "Show best objects"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.ForeColor = System.Drawing.Color.Black
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 31)
        '
        'showNGCFilter
        '
        Me.showNGCFilter.CheckOnClick = True
        Me.showNGCFilter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.showNGCFilter.Image = CType(resources.GetObject("showNGCFilter.Image"), System.Drawing.Image)
        Me.showNGCFilter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.showNGCFilter.Name = "showNGCFilter"
        Me.showNGCFilter.Size = New System.Drawing.Size(65, 28)
        Me.showNGCFilter.Text = "NGC Filter"
        Me.showNGCFilter.ToolTipText = "NGC filter settings"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.ForeColor = System.Drawing.Color.Black
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 31)
        '
        'zoomIn
        '
        Me.zoomIn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.zoomIn.Image = Global.My.Resources.Resources.ZoomIn1
        Me.zoomIn.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.zoomIn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.zoomIn.Name = "zoomIn"
        Me.zoomIn.Size = New System.Drawing.Size(28, 28)
        Me.zoomIn.Text = "ToolStripButton1"
        Me.zoomIn.ToolTipText = "Zoom In"
        '
        'zoomOut
        '
        Me.zoomOut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.zoomOut.Image = Global.My.Resources.Resources.ZoomOut1
        Me.zoomOut.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.zoomOut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.zoomOut.Name = "zoomOut"
        Me.zoomOut.Size = New System.Drawing.Size(28, 28)
        Me.zoomOut.Text = "ToolStripButton2"
        Me.zoomOut.ToolTipText = "Zoom Out"
        '
        'zoomReset
        '
        Me.zoomReset.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.zoomReset.Image = Global.My.Resources.Resources.ZoomReset1
        Me.zoomReset.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.zoomReset.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.zoomReset.Name = "zoomReset"
        Me.zoomReset.Size = New System.Drawing.Size(28, 28)
        Me.zoomReset.Text = "ToolStripButton3"
        Me.zoomReset.ToolTipText = "Reset Zoom"
        '
        'lookLeft
        '
        Me.lookLeft.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.lookLeft.Image = Global.My.Resources.Resources.left
        Me.lookLeft.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.lookLeft.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.lookLeft.Name = "lookLeft"
        Me.lookLeft.Size = New System.Drawing.Size(23, 28)
        Me.lookLeft.Text = "ToolStripButton1"
        Me.lookLeft.ToolTipText = "Look Left"
        '
        'lookRight
        '
        Me.lookRight.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.lookRight.Image = Global.My.Resources.Resources.right
        Me.lookRight.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.lookRight.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.lookRight.Name = "lookRight"
        Me.lookRight.Size = New System.Drawing.Size(23, 28)
        Me.lookRight.Text = "ToolStripButton2"
        Me.lookRight.ToolTipText = "Look Right"
        '
        'lookDown
        '
        Me.lookDown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.lookDown.Image = Global.My.Resources.Resources.down
        Me.lookDown.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.lookDown.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.lookDown.Name = "lookDown"
        Me.lookDown.Size = New System.Drawing.Size(23, 28)
        Me.lookDown.Text = "ToolStripButton3"
        Me.lookDown.ToolTipText = "Look Down"
        '
        'lookUp
        '
        Me.lookUp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.lookUp.Image = Global.My.Resources.Resources.up
        Me.lookUp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.lookUp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.lookUp.Name = "lookUp"
        Me.lookUp.Size = New System.Drawing.Size(23, 28)
        Me.lookUp.Text = "ToolStripButton4"
        Me.lookUp.ToolTipText = "Look Up"
        '
        'resetAll
        '
        Me.resetAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.resetAll.Image = Global.My.Resources.Resources.cross1
        Me.resetAll.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.resetAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.resetAll.Name = "resetAll"
        Me.resetAll.Size = New System.Drawing.Size(28, 28)
        Me.resetAll.Text = "ToolStripButton4"
        Me.resetAll.ToolTipText = "Reset All"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
        '
        'StatusStrip
        '
        Me.StatusStrip.AllowMerge = False
        Me.StatusStrip.AutoSize = False
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statusStripRADec, Me.statusStripMouseObject})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 592)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(892, 24)
        Me.StatusStrip.TabIndex = 95
        '
        'statusStripRADec
        '
        Me.statusStripRADec.AutoSize = False
        Me.statusStripRADec.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.statusStripRADec.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.statusStripRADec.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.statusStripRADec.Name = "statusStripRADec"
        Me.statusStripRADec.Size = New System.Drawing.Size(140, 19)
        Me.statusStripRADec.Text = "RA/Dec:"
        Me.statusStripRADec.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'statusStripMouseObject
        '
        Me.statusStripMouseObject.AutoSize = False
        Me.statusStripMouseObject.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.statusStripMouseObject.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.statusStripMouseObject.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.statusStripMouseObject.Name = "statusStripMouseObject"
        Me.statusStripMouseObject.Size = New System.Drawing.Size(400, 19)
        Me.statusStripMouseObject.Text = "MouseObject"
        Me.statusStripMouseObject.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FrmChartStereoGraphicView
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(892, 616)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.Img)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Name = "FrmChartStereoGraphicView"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "All Sky View"
        CType(Me.Img, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Img As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents lblStarsToMag As System.Windows.Forms.ToolStripLabel
    Friend WithEvents starsToMag As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents lblStarNamesToMag As System.Windows.Forms.ToolStripLabel
    Friend WithEvents namesToMag As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents showRADec As System.Windows.Forms.ToolStripButton
    Friend WithEvents showConstBorder As System.Windows.Forms.ToolStripButton
    Friend WithEvents showConstShape As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents showMessier As System.Windows.Forms.ToolStripButton
    Friend WithEvents showCaldwell As System.Windows.Forms.ToolStripButton
    Friend WithEvents showNGC As System.Windows.Forms.ToolStripButton
    Friend WithEvents showBestObjects As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents showNGCFilter As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents zoomIn As System.Windows.Forms.ToolStripButton
    Friend WithEvents zoomOut As System.Windows.Forms.ToolStripButton
    Friend WithEvents zoomReset As System.Windows.Forms.ToolStripButton
    Friend WithEvents lookLeft As System.Windows.Forms.ToolStripButton
    Friend WithEvents lookRight As System.Windows.Forms.ToolStripButton
    Friend WithEvents lookDown As System.Windows.Forms.ToolStripButton
    Friend WithEvents lookUp As System.Windows.Forms.ToolStripButton
    Friend WithEvents resetAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents statusStripRADec As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents statusStripMouseObject As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
End Namespace
