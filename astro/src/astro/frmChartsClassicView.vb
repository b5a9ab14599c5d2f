' Declares the fields of a Windows Forms window that picks and draws charts: a panel of thirteen
' radio buttons with draw and cancel buttons, two picture boxes, a toolbar of combo boxes and
' toggle buttons, and a status strip. It also holds shared drawing state such as drag start
' coordinates, bitmaps, chart parameter records and flags. The constructor runs
' InitializeComponent, and Dispose releases the component container before the base form.
Imports EvroRio.GlobalConstants
Imports EvroRio.Utilities

Namespace astro
Partial Public Class frmChartsClassicView
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents control field is Nothing until
    ''' it is assigned.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose call, when disposing is
        ' True, and only if the container was created. The finalizer path skips them.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form's Dispose is called on both paths, so the window handle is released even
        ' when the components are not.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' With WithEvents, any Handles clause stays bound to whatever control is assigned to the
    ''' field. Replacing the control moves its handlers to the new object.
    ''' </summary>
    Friend WithEvents FrameSelectChart As System.Windows.Forms.Panel
    Friend WithEvents CmdDraw As System.Windows.Forms.Button
    ''' <summary>
    ''' There are thirteen buttons, rgChart1_0 through rgChart1_12. The order they are declared in
    ''' has no effect on layout or tab order.
    ''' </summary>
    Friend WithEvents rgChart1_12 As System.Windows.Forms.RadioButton
    Friend WithEvents rgChart1_11 As System.Windows.Forms.RadioButton
    Friend WithEvents rgChart1_10 As System.Windows.Forms.RadioButton
    Friend WithEvents rgChart1_9 As System.Windows.Forms.RadioButton
    Friend WithEvents rgChart1_8 As System.Windows.Forms.RadioButton
    Friend WithEvents rgChart1_7 As System.Windows.Forms.RadioButton
    Friend WithEvents rgChart1_6 As System.Windows.Forms.RadioButton
    Friend WithEvents rgChart1_5 As System.Windows.Forms.RadioButton
    Friend WithEvents rgChart1_4 As System.Windows.Forms.RadioButton
    Friend WithEvents rgChart1_3 As System.Windows.Forms.RadioButton
    Friend WithEvents rgChart1_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rgChart1_1 As System.Windows.Forms.RadioButton
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents rgChart1_0 As System.Windows.Forms.RadioButton
    Friend WithEvents picSelectChart As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents picStarChart As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents lblStarsToMag As System.Windows.Forms.ToolStripLabel
    ''' <summary>
    ''' These combo boxes sit inside the ToolStrip rather than directly on the form.
    ''' </summary>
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
    Friend WithEvents lookLeft As System.Windows.Forms.ToolStripButton
    Friend WithEvents lookRight As System.Windows.Forms.ToolStripButton
    Friend WithEvents lookDown As System.Windows.Forms.ToolStripButton
    Friend WithEvents lookUp As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents showChartIndex As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents statusStripRADec As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents statusStripMouseObject As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

#Region "Variables and Constants"
    Dim gStartDragX As Integer
    Dim gStartDragY As Integer
    ''' <summary>
    ''' The list is created along with the form, so it is empty but never Nothing.
    ''' </summary>
    Dim _rgChart1 As New List(Of RadioButton)
    ''' <summary>
    ''' Both bitmaps start as Nothing, so code must check them before drawing or disposing.
    ''' </summary>
    Dim scBmp As Bitmap = Nothing
    Dim selectBmp As Bitmap = Nothing
    Const TEXT_OFF As Integer = 12

    'Classes we need
    Dim calc As New EvroRio.calculatiions
    ''' <summary>
    ''' An ArrayList stores elements as Object, so each item must be cast back when it is read.
    ''' </summary>
    Dim gChartObjPos As New ArrayList

    'Global Variables
    Dim gAnyChartDrawn As Boolean
    ''' <summary>
    ''' This array is declared without bounds, so it stays Nothing until it is sized with ReDim.
    ''' </summary>
    Dim gConstChartParams() As gConstChartParamsType
    Dim gChart1 As gChart1Params
    Dim gChart2to7 As gChart2to7Params
    Dim gCurrChartParams As gCurrChartParamsType
    ''' <summary>
    ''' BORDER is a Short, so arithmetic that mixes it with Integer values widens to Integer.
    ''' </summary>
    Const BORDER As Short = 50 'Border around map
    Dim gCurrChartSelect As Short = 0
    ''' <summary>
    ''' This two-dimensional Byte array is also Nothing until it is sized.
    ''' </summary>
    Dim gMapScrollOrientation(,) As Byte

    ''' <summary>
    ''' This flag starts True and keeps that value until other code clears it.
    ''' </summary>
    Dim gFormStarting As Boolean = True

    'Flags
    Dim gLoading As Boolean = True

    'Graphics routines
    Dim drg As New ObneFen.drawGraphics
    Dim dco As New ObneFen.drawConstObject

#End Region

End Class
End Namespace
