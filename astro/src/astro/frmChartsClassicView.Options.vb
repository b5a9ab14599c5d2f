' Holds layout parameter structures for the chart drawings and handles the form's chart option
' controls. The two magnitude lists check that their text is a whole number from -1 to 10, and the
' seven display check boxes share one handler. Each of these handlers ends by calling
' ApplySelections, so a change takes effect at once. The gLoading flag makes the magnitude
' handlers do nothing while the form is being populated. Cancel only hides the chart selection
' frame, and the NGC filter button opens the preferences dialog.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data.SqlClient
Imports System.Data.Common
Imports System.IO.Path
Imports System.Reflection
Imports System.Math

Imports EvroRio.astronomyFunctions
Imports EvroRio.chartFunctions
Imports EvroRio.databaseFunctions
Imports EvroRio.globalVars
Imports EvroRio.kvh
Imports EvroRio.maths
Imports EvroRio.messaging
Imports EvroRio.objectFunctions
Imports EvroRio.pageFunctions
Imports EvroRio.sql
Imports ObneFen.graphics

Namespace astro
Partial Public Class frmChartsClassicView
    Inherits System.Windows.Forms.Form

    Public Structure gChart2to7Params
        Public Dec0Deg As Single 'Declination along  line 45 to 50 deg adjacent to zero
        Public Dec10Deg As Single 'Declination along  line 45 to 50 deg adjacent to first 10 deg in
        Public DecPtsMin As Single 'Scaling constant ie degrees = mins * DecPtsMin

        Public RALeft() As Short
        Public RARight() As Short
        Public MidRA As Short ' center ra
        Public MidX As Integer ' center x position

        Public OriginY As Single
        Public DecOriginX As Single
        Public DecOriginY As Single
        Public RadiusFactor As Single
        Public DegreesPerRA As Short

        ''' <summary>
        ''' A structure cannot initialise its array fields, so RALeft and RARight stay Nothing until
        ''' this runs; callers must call it before indexing. ReDim with 5 gives six elements each,
        ''' indices 0 to 5.
        ''' </summary>
        Public Sub Initialize()
            ReDim RALeft(5), RARight(5)
        End Sub
    End Structure

    Public Structure gChart1Params

        Public CircOriginX As Integer 'Center of the circles X
        Public CircOriginY As Integer 'Center of the circles Y
        Public OuterCircRadius As Integer 'Middle radius between 60 and 70 degrees
        Public DecPtsMin As Single 'From 60 to 70 degrees
    End Structure

    ''' <summary>
    ''' Dim fields in a structure are Public, so these are as visible as the fields above.
    ''' </summary>
    Public Structure gConstChartParamsType
        Dim min_ra As Short
        Dim min_dec As Short
        Dim max_ra As Short
        Dim max_dec As Short
        Dim flat_perspective As Boolean
    End Structure

    Public Structure gCurrChartParamsType
        Dim MinRA As Single
        Dim MaxRA As Single
        Dim MinDec As Single
        Dim MaxDec As Single
    End Structure

    'v1.55
    Private Enum scrollType
        scrollUp
        scrollDown
        scrollLeft
        scrollRight
        scrollReset
    End Enum

    Private Sub starsToMag_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles starsToMag.SelectedIndexChanged
        Try
            ' Skips validation and redrawing while gLoading is set, so setting the list's value
            ' from code triggers no message or ApplySelections.
            If gLoading Then
                Return
            End If
            ' Non-numeric text makes Convert.ToInt32 throw, which the Catch below turns into the
            ' same message, but the text is not reset. For "11" the message shows, the text
            ' becomes "6" and ApplySelections is skipped.
            If Convert.ToInt32(starsToMag.Text) < -1 Or Convert.ToInt32(starsToMag.Text) > 10 Then
                MsgBox("Star magnitude must be between -1 and 10", MsgBoxStyle.OkOnly)
                starsToMag.Text = "6"
                Return
            End If
            ApplySelections()
        Catch ex As Exception
            MsgBox("Star magnitude must be between -1 and 10", MsgBoxStyle.OkOnly)
        End Try
    End Sub

    Private Sub namesToMag_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles namesToMag.SelectedIndexChanged
        Try
            If gLoading Then
                Return
            End If
            ' The same -1 to 10 rule as starsToMag applies, but an out-of-range value is put back
            ' to "3".
            If Convert.ToInt32(namesToMag.Text) < -1 Or Convert.ToInt32(namesToMag.Text) > 10 Then
                MsgBox("Star magnitude must be between -1 and 10", MsgBoxStyle.OkOnly)
                namesToMag.Text = "3"
                Return
            End If
            ApplySelections()
        Catch ex As Exception
            MsgBox("Star magnitude must be between -1 and 10", MsgBoxStyle.OkOnly)
        End Try
    End Sub

    Private Sub namesToMag_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles namesToMag.KeyPress
        ' Marks every keystroke as handled so no typed characters reach the list's text, so the
        ' value can change only through selection.
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Shared by all seven display check boxes, so any of them redraws with the full set of current
    ''' options.
    ''' </summary>
    Private Sub optionsClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles showRADec.Click, showConstBorder.Click, showConstShape.Click, showMessier.Click, showCaldwell.Click, showNGC.Click, showBestObjects.Click
        Try
            ' Best objects are fetched only when the box is checked and bestObjectsLoaded is
            ' False, so later clicks reuse what is already loaded.
            If showBestObjects.Checked AndAlso Not bestObjectsLoaded Then
                basSQLGetAllTableData.GetAllBestObjects()
            End If
            ApplySelections()
        Catch ex As Exception
            UtlErr(ex.Message, MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            ' Only hides the selection frame; nothing is applied, so the chart keeps its current
            ' settings.
            FrameSelectChart.Visible = False
        Catch ex As Exception
            UtlErr(ex.Message, MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub showNGCFilter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles showNGCFilter.Click
        Try
            Dim prefs As New frmPreferences()
            prefs.TabPreferences.SelectedIndex = globalConsts.gNGCFilterTabIndex
            ' ShowDialog blocks until the preferences window closes, and Dispose then frees it.
            ' ApplySelections is not called afterwards, so filter changes do not redraw the chart
            ' here.
            prefs.ShowDialog()
            prefs.Dispose()
        Catch ex As Exception
            UtlErr(ex.Message, MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

End Class
End Namespace
