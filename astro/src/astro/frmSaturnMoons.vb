' Declares the state and controls of a Windows Forms window about Saturn's moons. Its fields hold
' one colour, one month-view record and one animation record for each of eight moons, along with
' bitmaps, year limits and animation counters. The constructor only calls InitializeComponent.
' Dispose releases the designer's component container before handing off to the base form. The
' Friend WithEvents fields are the controls that event handlers elsewhere in the class can attach
' to with Handles clauses.
Imports System.Drawing.Drawing2D.LineCap
Imports System.Resources
Imports EvroRio
Imports ObneFen

Namespace astro
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSaturnMoons
    Inherits System.Windows.Forms.Form

#Region "Variable Declaration & Constants"

    '********* Variables for drawing the Graphic Form *********
    Private gpicGraphMouseY As Short
    ' --- Global variable to draw superior and inferior trace ova
    Private _picGraph As New List(Of PictureBox)          'Graphic
    ''' <summary>
    ''' In Visual Basic the 2 is the upper index, not a count, so this array has three slots,
    ''' indices 0 through 2.
    ''' </summary>
    Private bmp(2) As Bitmap    '-- 1) Max extension bitmap 2) Closest conjunction bitmap
    Private bmpAnimate As Bitmap    ' Animation Bitmap
    Private bmpPicAxis As Bitmap 'Bitmap for Picture Axis

    '-- Graphic constant
    Private Const gmaxElong As Single = 22

    '******* COLOURS OF VARIOUS LINES ********
    Private MimasColour As Color = Color.Magenta
    ''' <summary>
    ''' Each moon has its own colour field, so one moon's colour can change without touching the
    ''' others. These are fields rather than constants, so they can be reassigned at run time.
    ''' </summary>
    Private EnceladusColour As Color = Color.Blue
    Private TethysColour As Color = Color.Green
    Private DioneColour As Color = Color.Red
    Private RheaColour As Color = Color.Aquamarine
    Private TitanColour As Color = Color.Violet
    Private HyperionColour As Color = Color.Crimson
    Private IapetusColour As Color = Color.Black
    Private SaturnColour As Color = Color.Yellow
    Private axisColour As Color = Color.Red

    '******** LIMITING YEARS OF DATA ***************
    Private MIN_YEAR As Integer = 2009
    ''' <summary>
    ''' Like MIN_YEAR, this is a mutable field rather than a Const. Counting both ends, the span it
    ''' bounds is 2050 - 2009 + 1 = 42 years.
    ''' </summary>
    Private MAX_YEAR As Integer = 2050

    '**** VARIABLES FOR MOONS MONTH VIEW ********
    Private MimasData As SatelliteMonthData
    ''' <summary>
    ''' There is one month-view record per moon, in the same order as the colour fields above.
    ''' </summary>
    Private EnceladusData As SatelliteMonthData
    Private TethysData As SatelliteMonthData
    Private DioneData As SatelliteMonthData
    Private RheaData As SatelliteMonthData
    Private TitanData As SatelliteMonthData
    Private HyperionData As SatelliteMonthData
    Private Iapetusdata As SatelliteMonthData

    '********** PLANET VARIABLES **************
    Const SaturnWIDTH As Short = 8

    '======= CONSTANTS FOR PREDICTED OCCULTATIONS OF STARS =========
    Private Const DISP_EVENT_ARRAY_SIZE As Short = 200 '--- Size of display occult array

    '*************** VARIABLES FOR DRAWING ANIMATION ****************
    Private MimasAnim As SatelliteAnimationData
    ''' <summary>
    ''' There is one animation record per moon, matching the month-view records one for one.
    ''' </summary>
    Private EnceladusAnim As SatelliteAnimationData
    Private TethysAnim As SatelliteAnimationData
    Private DioneAnim As SatelliteAnimationData
    Private RheaAnim As SatelliteAnimationData
    Private TitanAnim As SatelliteAnimationData
    Private HyperionAnim As SatelliteAnimationData
    Private IapetusAnim As SatelliteAnimationData


    ''' <summary>
    ''' Being a Const, this value is fixed at compile time and can't be changed while the form runs.
    ''' </summary>
    Private Const ANIMATIONSTEP As Short = 15

    ''' <summary>
    ''' Both counters start at 0 by default, so before any animation runs the current point is point
    ''' 0, the one tied to the saved start date and hour below.
    ''' </summary>
    Private gAnimatePoints As Integer, gCurrAnimatePoint As Integer
    Private gOrbitTwips As Double
    ''' <summary>
    ''' These are the date and start hour of point 0, saved when an animation starts.
    ''' </summary>
    Private gAnimStartDate As Date
    ''' <summary>
    ''' Until an animation starts, this is 0 and gAnimStartDate holds the default Date value.
    ''' </summary>
    Private gAnimStartHour As Integer

    ''' <summary>
    ''' Field initializers run before the constructor body, so cal and drg already exist when
    ''' InitializeComponent is called.
    ''' </summary>
    Dim cal As New calendar
    Dim drg As New drawGraphics
    ''' <summary>
    ''' This defaults to 0, which is the index of the first tab page.
    ''' </summary>
    Private TabJupiter_PreviousTab As Integer

#End Region

    ''' <summary>
    ''' The constructor does nothing except call InitializeComponent, so any setup done here would
    ''' run after the controls are built.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form's Dispose still runs if releasing the
        ' component container throws.
        Try
            ' When disposing is False, the call comes from finalization, so managed components are
            ' left alone. The Nothing check covers a form where no container was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The disposing flag is passed on unchanged so the base form makes the same
            ' managed-versus-finalizer choice.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are declared WithEvents, the Handles clauses in this class can
    ''' subscribe to each control's events.
    ''' </summary>
    Friend WithEvents UpDownStartTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' This is the first of the chkDisplay checkboxes; chkShow checkboxes follow further down, and
    ''' each set has one box per moon.
    ''' </summary>
    Friend WithEvents chkDisplayMimas As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayDione As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayEnceladus As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayTethys As System.Windows.Forms.CheckBox
    Friend WithEvents CmdReset As System.Windows.Forms.Button
    Friend WithEvents txtAnimateDateTime As System.Windows.Forms.TextBox
    Friend WithEvents cmdPauseStepAnimation As System.Windows.Forms.Button
    Friend WithEvents txtAnimateForHr As System.Windows.Forms.TextBox
    Friend WithEvents picAnim As System.Windows.Forms.PictureBox
    Friend WithEvents MonthCalendar As System.Windows.Forms.MonthCalendar
    Friend WithEvents b_close As System.Windows.Forms.Button
    Friend WithEvents txtAnimateStartHr As System.Windows.Forms.TextBox
    Friend WithEvents cmdStartStopAnimation As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TabJupiter2 As System.Windows.Forms.TabPage
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents sldAnimateSpeed As System.Windows.Forms.TrackBar
    Friend WithEvents UpDownHours As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PicAxis As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCalcPositions As System.Windows.Forms.Button
    Friend WithEvents CmbView As System.Windows.Forms.ComboBox
    Friend WithEvents UpDownDate As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    ''' <summary>
    ''' This timer is the only periodic trigger declared here.
    ''' </summary>
    Friend WithEvents TmrAnimate As System.Windows.Forms.Timer
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtDate As System.Windows.Forms.TextBox
    Friend WithEvents cmdShowMonthView As System.Windows.Forms.Button
    ''' <summary>
    ''' The tab control holds the pages TabJupiter1 and TabJupiter2. Its previous selection can be
    ''' remembered in the TabJupiter_PreviousTab field.
    ''' </summary>
    Friend WithEvents TabJupiter As System.Windows.Forms.TabControl
    Friend WithEvents TabJupiter1 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' There are two graph picture boxes, numbered 0 and 1, alongside the _picGraph list field,
    ''' which starts out empty.
    ''' </summary>
    Friend WithEvents picGraph_0 As System.Windows.Forms.PictureBox
    Friend WithEvents picGraph_1 As System.Windows.Forms.PictureBox
    Friend WithEvents FrameKey As System.Windows.Forms.GroupBox
    Friend WithEvents picturebox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkShowIapetus As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowHyperion As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowTitan As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowRhea As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowDione As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowTethys As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowEnceladus As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowMimas As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' This checkbox is separate from the eight per-moon chkShow boxes above it.
    ''' </summary>
    Friend WithEvents chkShowSC As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayRhea As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayHyperion As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayTitan As System.Windows.Forms.CheckBox
    Friend WithEvents ChkDisplayIapetus As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    ''' <summary>
    ''' There is one NumericUpDown per moon. Only the Titan control carries a txt prefix, so
    ''' searching by prefix alone will miss it.
    ''' </summary>
    Friend WithEvents txtTitanU0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents MimasU0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents EncU0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TethysU0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents DioneU0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents RheaU0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents HyperionU0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents IapetusU0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents label22 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    ''' <summary>
    ''' The two ring inclination text boxes are separate controls, each with its own label.
    ''' </summary>
    Friend WithEvents txtRingInclination As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtRingInclination2 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label

End Class
End Namespace
