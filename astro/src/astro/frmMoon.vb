' Declares the controls and working state of a Windows Forms window that shows moon phases and
' moon rise, set, phase and distance values. The constructor builds the controls, and Dispose
' releases them when the form is closed. The sun, sun rise/set and moon calculation objects and
' the hourly array are created along with the form, so they exist before the constructor body
' runs.
Imports ObneFen
Imports EvroRio

Namespace astro
Partial Public Class frmMoon
    Inherits System.Windows.Forms.Form
    ' Purpose of form:  Display moon phases table and display moon calculations

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents CmdReset As System.Windows.Forms.Button
    Friend WithEvents b_close As System.Windows.Forms.Button

    ''' <summary>
    ''' WithEvents lets handler methods attach to this tab control's events through Handles clauses.
    ''' </summary>
    Friend WithEvents TabMoon As System.Windows.Forms.TabControl
    Friend WithEvents TabMoon1 As System.Windows.Forms.TabPage
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents FrameMoon As System.Windows.Forms.GroupBox
    Friend WithEvents txtSetAz As System.Windows.Forms.TextBox
    Friend WithEvents txtRiseAz As System.Windows.Forms.TextBox
    Friend WithEvents txtSetTime As System.Windows.Forms.TextBox
    Friend WithEvents txtRiseTime As System.Windows.Forms.TextBox
    Friend WithEvents txtRiseMsg As System.Windows.Forms.TextBox
    Friend WithEvents txtPhase As System.Windows.Forms.TextBox
    Friend WithEvents txtSetMsg As System.Windows.Forms.TextBox
    Friend WithEvents TxtDistance As System.Windows.Forms.TextBox
    Friend WithEvents LabelRiseSetTime As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtLabel_30 As System.Windows.Forms.TextBox
    Friend WithEvents txtLabel_29 As System.Windows.Forms.TextBox
    Friend WithEvents txtLabel_28 As System.Windows.Forms.TextBox
    Friend WithEvents txtLabel_27 As System.Windows.Forms.TextBox
    Friend WithEvents txtLabel_26 As System.Windows.Forms.TextBox
    Friend WithEvents txtLabel_25 As System.Windows.Forms.TextBox
    Friend WithEvents txtLabel_24 As System.Windows.Forms.TextBox
    Friend WithEvents txtLabel_23 As System.Windows.Forms.TextBox

    Private gLastDay As Short
    Private gLastDayVisited As Short

    ''' <summary>
    ''' Both lists are created along with the form, so they start empty but are never Nothing.
    ''' </summary>
    Private _txtLabels As New List(Of TextBox)
    Private _imgPhases As New List(Of PictureBox)

    ''' <summary>
    ''' Has no initializer, so it stays Nothing until assigned.
    ''' </summary>
    Private _drawAltAzGraph As ObneFen.altAzGraph

    Private srs As EvroRio.sun.SunRiseSet = New EvroRio.sun.SunRiseSet
    Private sun As New EvroRio.sun                                           ' local instance of sun class for translation of noon date to sunRise/set calcs
    ''' <summary>
    ''' Holds a two-dimensional Single array of 24 by 3, indexed 0 to 23 and 0 to 2, with all 72
    ''' elements starting at zero. Typed as Array, so elements are read through GetValue and
    ''' SetValue or by casting.
    ''' </summary>
    Private _altAzarray As Array = Array.CreateInstance(GetType(Single), 24, 3) ' hourly/az/alt
    Private moonCalc As New EvroRio.moon                               '   Moon phase & alt/az data

    ''' <summary>
    ''' Starts at 0 by Integer default.
    ''' </summary>
    Private TabMoon_PreviousTab As Integer

    ''' <summary>
    ''' InitializeComponent must run before any control field is used, otherwise those fields are
    ''' Nothing.
    ''' </summary>
    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Disposes the container only on an explicit Dispose call, not during finalization. The
        ' base call still runs on both paths.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class

End Namespace
