' Plots the altitude/azimuth curves of every planet for one date on a single shared graph,
' alongside a colour key and the sunrise and sunset times. Load and the draw button both lead into
' ShowAllPlanets. It validates the date, calls ShowSunRiseSet to fill srs, builds a fresh graph,
' computes the planet positions, and then plots one curve per planet. The date is changed by the
' up-down control, the month calendar, reset, or a timer that steps one day per tick. Each change
' writes the date back into f_date as text, and every later step re-reads it from there.
Imports EvroRio.messaging
Imports EvroRio.sun
Imports ObneFen.altAzGraph
Imports ObneFen
Imports EvroRio
Imports EvroRio.globalVars
Imports EvroRio.calculatiions
Namespace astro
Public Class frmAllPlanetVisibility
    ''' <summary>
    ''' Written by ShowSunRiseSet and read by ShowAllPlanets for the chart bounds, so ShowSunRiseSet
    ''' must run first for each date.
    ''' </summary>
    Dim srs As sunRiseSet
    Dim sun As New sun
    Private _drawAltAzGraph As altAzGraph
    ''' <summary>
    ''' Only the initial shape; each planet in ShowAllPlanets replaces it with the array returned by
    ''' getAltAzData.
    ''' </summary>
    Dim _altAzarray As Array = Array.CreateInstance(GetType(System.Single), 24, 3)
    ''' <summary>
    ''' Indexed by a planet's position in the planet list: drawKey uses its 0-based idx directly,
    ''' while ShowAllPlanets uses idx - 1 because its counter starts at 1.
    ''' </summary>
    Dim gPlanetColour() As Color = {Color.Yellow, Color.Cyan, Color.Red, Color.Pink, Color.Magenta, Color.Silver, Color.White, Color.DarkBlue}
    Dim gKeyBmap As Bitmap
    Dim coord As New coordinates
    Dim planets As New planetsCalc
    Dim drg As New drawGraphics

    ''' <summary>
    ''' Other handlers call this directly to redraw, and errors are reported through utlErr rather
    ''' than rethrown.
    ''' </summary>
    Public Sub b_draw_graph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_draw_graph.Click

        Try
            ShowAllPlanets()
            f_date.Focus()
        Catch ex As Exception
            utlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod().Name)
        End Try

    End Sub

    Private Sub bClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bClose.Click
        'close form

        Try
            KeyExit()
        Catch ex As Exception
            utlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod().Name)
        End Try

    End Sub

    ''' <summary>
    ''' The date is validated before toggling, so the timer never starts on a bad date. The button
    ''' caption itself serves as the on/off state, so the caption strings here and in CmdReset_Click
    ''' must stay identical.
    ''' </summary>
    Private Sub CmdAnimate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAnimate.Click

        Dim pDateTime As DateTime, day As Short, month As Short, year As Short
        Dim errText As String
        Dim ret As Boolean

        Try
            errText = ""
            ret = fieldValidation.utlValidDate(f_date.Text, pDateTime, day, month, year, errText)
            If Not ret Then
                AWBMsg(errText, "Date", msgType.Warning)
                f_date.Focus()
                Exit Sub
            End If

            If CmdAnimate.Text = "&Show Daily Motion" Then
                CmdAnimate.Text = "&Stop Daily Motion"
                TmrDailyMotion.Enabled = True
            Else
                CmdAnimate.Text = "&Show Daily Motion"
                TmrDailyMotion.Enabled = False
            End If

        Catch ex As Exception
            utlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Stops any running animation and restores its caption before jumping to today and redrawing,
    ''' so the timer does not move the date on again straight away.
    ''' </summary>
    Private Sub CmdReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReset.Click

        Try
            CmdAnimate.Text = "&Show Daily Motion"
            TmrDailyMotion.Enabled = False
            f_date.Text = fieldValidation.utlGetTodayShortDate()
            b_draw_graph_Click(sender, e)
            f_date.Focus()
        Catch ex As Exception
            utlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod().Name)
        End Try

    End Sub

    ''' <summary>
    ''' Restores the parent window's logo whenever this form closes, including through KeyExit.
    ''' </summary>
    Private Sub frmAllPlanetVisibility_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmMDI.RestablishMDILogo()

    End Sub

    Private Sub frmAllPlanetVisibility_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim errText As String = ""
        Dim resultString As String = ""

        Try
            frmMDI.utlCenterForm(Me, True)
            f_date.Text = fieldValidation.utlGetTodayShortDate()
            ' The key bitmap must exist before drawKey, which paints into it.
            gKeyBmap = New Bitmap(picKey.Width, picKey.Height)
            drawKey()
            ShowAllPlanets()
        Catch ex As Exception
            utlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod().Name)
        End Try
    End Sub
    ''' <summary>
    ''' Lays the key out in two rows: the first five planets go at y = 2, the rest at y = 15, with x
    ''' = column * 100 + 10. For example, idx 6 gives x = (6 - 5) * 100 + 10 = 110 and y = 15. Each
    ''' name is followed by a 30 x 5 swatch, 50 px right of and 5 px below the text origin, in that
    ''' planet's colour.
    ''' </summary>
    Private Sub drawKey()
        Dim planetList As List(Of PlanetsList)
        Dim idx As Integer

        Try
            planetList = BASPopulateLists.GetAllPlanetsList()
            drg.AWBFillRectangle(gKeyBmap, 0, 0, gKeyBmap.Width, gKeyBmap.Height, My.Settings.Colour_AltAzGraphContainerBackgroundEnd)
            idx = 0
            drg.AWBCurrentX = 0

            For Each pl As PlanetsList In planetList
                If idx <= 4 Then
                    drg.AWBCurrentY = 2
                    drg.AWBCurrentX = (idx * 100) + 10
                Else
                    drg.AWBCurrentY = 15
                    drg.AWBCurrentX = ((idx - 5) * 100) + 10
                End If
                drg.AWBPrintText(gKeyBmap, pl.name, drg.AWBCurrentX, drg.AWBCurrentY, My.Settings.Colour_AltAzAltLabelColour)
                drg.AWBFillRectangle(gKeyBmap, drg.AWBCurrentX + 50, drg.AWBCurrentY + 5, 30, 5, gPlanetColour(idx))
                idx += 1
            Next
            picKey.Image = gKeyBmap
        Catch ex As Exception
            utlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod().Name)
        End Try

    End Sub
    ''' <summary>
    ''' Builds a new graph object on every call, so curves from an earlier date are not carried
    ''' over. An invalid date shows a warning and leaves the existing graph as it was.
    ''' </summary>
    Private Sub ShowAllPlanets()
        Dim planetList As List(Of PlanetsList)
        Dim idx As Integer
        Dim hour As Integer, minute As Integer, second As Double
        Dim decSign As String
        Dim pDateTime As DateTime, day As Integer, month As Integer, year As Integer
        Dim errText As String = "", retText As String = ""
        Dim ret As Boolean
        Dim planetCount As Integer

        Try
            ret = fieldValidation.utlValidDate(f_date.Text, pDateTime, day, month, year, retText)
            If Not ret Then
                AWBMsg(retText, "Date", msgType.Warning)
                Exit Sub
            End If
            ' Fills srs for this date; InitChart and DrawChart below read its local rise and set
            ' times.
            ShowSunRiseSet(f_date.Text)

            ' create an instance of graphics class
            _drawAltAzGraph = New ObneFen.altAzGraph(altAzGraph, "Planetary Altitude / Azimuth", My.Settings.Colour_AltAzBorderLineColour, My.Settings.Colour_AltAzGphBackground, My.Settings.Colour_AltAzGph3DBorder, My.Settings.Colour_AltAzGraphDataLines, _
                My.Settings.Colour_AltAzGraphContainerBackgroundStart, My.Settings.Colour_AltAzGraphContainerBackgroundEnd, My.Settings.Colour_AltAzGraphNight, My.Settings.Colour_AltAzAltLabelColour)

            _drawAltAzGraph.InitChart(srs.sunRiseLocal, srs.sunSetLocal, True)
            _drawAltAzGraph.drawAsLine = True
            planetList = BASPopulateLists.GetAllPlanetsList()

            ' Fills the shared planetData arrays for the date, which the loop then reads by idx.
            planets.CalcPlanetPositions(f_date.Text, My.Settings.TimeZone, My.Settings.DayLightSaving, My.Settings.latitude, My.Settings.longitude)

            ' idx starts at 1 because the planetData arrays are read from index 1, one step ahead
            ' of the list position.
            idx = 1
            For Each pl As PlanetsList In planetList
                decimalToHMS(planetData.Ra(idx), hour, minute, second)
                pl.ra = planetData.Ra(idx)  ' set ra fields
                ' Seconds are truncated by Int before formatting, so 12.9 seconds shows as 12.
                pl.raStr = hour.ToString("00") + ":" + minute.ToString("00") + ":" + Int(second).ToString("00")

                decimalToHMS(planetData.Dec(idx), hour, minute, second)
                pl.dec = planetData.Dec(idx)
                ' The sign comes from the decimal value rather than from hour, and the hour is
                ' printed as its absolute value. This keeps the sign when the hour part is zero,
                ' as for -0.5.
                If planetData.Dec(idx) >= 0 Then decSign = "+" Else decSign = "-"
                pl.decStr = decSign + (System.Math.Abs(hour).ToString("00")) + ":" + minute.ToString("00")

                ' Rise and set strings are hh:mm taken from the UT values, with seconds dropped.
                decimalToHMS(planetData.RiseUT(idx), hour, minute, second)
                pl.riseTime = planetData.RiseUT(idx)
                pl.riseTimeStr = hour.ToString("00") + ":" + minute.ToString("00")

                decimalToHMS(planetData.Set_UT(idx), hour, minute, second)
                pl.setTime = planetData.Set_UT(idx)
                pl.setTimeStr = hour.ToString("00") + ":" + minute.ToString("00")

                ' Display strings use one decimal for magnitude and size, a whole number for
                ' phase, and three decimals for distance.
                pl.Magnitude = planetData.Mag(idx).ToString("0.0")                   ' Apparent Magnitude)
                pl.size = planetData.Size(idx).ToString("0.0")                       ' equatorial horz diameter arcsecs)
                pl.phase = planetData.Phase(idx).ToString("##0")                     ' phase (100%=full)
                pl.distanceAu = planetData.DistAU(idx).ToString("0.000")             ' distance to Earth in AU


                ' The altitude/azimuth points are computed from this planet's ra and dec for the
                ' form's date and observer settings.
                _altAzarray = coord.getAltAzData(pDateTime, pl.ra, pl.dec, My.Settings.TimeZone, My.Settings.DayLightSaving, My.Settings.latitude, My.Settings.longitude)  ' get altaz data for set up 
                _drawAltAzGraph.plotXYPoints = _altAzarray
                _drawAltAzGraph.dataLinePenColour = gPlanetColour(idx - 1)
                ' The first planet draws the chart itself with its sun bounds; each later planet
                ' is overlaid with AddPlot using its own colour set just above.
                If idx = 1 Then
                    _drawAltAzGraph.DrawChart(srs.sunRiseLocal, srs.sunSetLocal, True)
                Else
                    _drawAltAzGraph.AddPlot()
                End If
                idx += 1
            Next
        Catch ex As Exception
            utlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod().Name)
        End Try

    End Sub

    ''' <summary>
    ''' Each tick moves the date on by one day and redraws, so the animation advances one day per
    ''' timer interval until stopped.
    ''' </summary>
    Private Sub TmrDailyMotion_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmrDailyMotion.Tick

        Dim loc_date As Date

        Try
            ' Implicit String-to-Date conversion uses the current culture, matching the
            ' ToShortDateString written back below. Text that is not a date throws and is reported
            ' through utlErr.
            loc_date = f_date.Text
            loc_date = loc_date.AddDays(1)
            f_date.Text = loc_date.ToShortDateString

            b_draw_graph_Click(sender, e)
        Catch ex As Exception
            utlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod().Name)
        End Try

    End Sub


    ''' <summary>
    ''' Closing the form raises FormClosed, which restores the parent logo.
    ''' </summary>
    Sub KeyExit()

        Try
            Me.Close()
        Catch ex As Exception
            utlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod().Name)
        End Try

    End Sub

    ''' <summary>
    ''' The up-down control acts as a relative stepper: its value is added as days, so a value of 1
    ''' moves the date one day forward.
    ''' </summary>
    Private Sub UpDownDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpDownDate.ValueChanged

        Dim locDate As Date
        Try
            locDate = f_date.Text
            locDate = locDate.AddDays(CDbl(UpDownDate.Value))
            f_date.Text = locDate.ToShortDateString
            ' Resetting to 0 lets the next click again give +1 or -1. This reset raises this
            ' handler once more with 0, which adds no days.
            UpDownDate.Value = 0
            ShowSunRiseSet(f_date.Text)
            ' Sun times are always refreshed, but the graph redraws only when the auto-redraw
            ' preference is "Y".
            If My.Settings.PrefOptionAutoRedrawDateIncDec = "Y" Then b_draw_graph_Click(sender, e)
        Catch ex As Exception
            utlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod().Name)
        End Try

    End Sub

    Private Sub cmdShowMonthView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowMonthView.Click

        ' toggle visibility of month view calendar.

        Try
            ' The calendar is hidden again in MonthCalendar_DateSelected once a date is picked.
            MonthCalendar.Visible = Not MonthCalendar.Visible

        Catch ex As Exception
            utlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod().Name)
        End Try

    End Sub

    Private Sub MonthCalendar_DateSelected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar.DateSelected

        Try
            ' read month view selected date and insert into text box.
            f_date.Text = MonthCalendar.SelectionStart.ToShortDateString
            ' The calendar is visible when a date is selected, so toggling here hides it.
            MonthCalendar.Visible = Not MonthCalendar.Visible
            ShowSunRiseSet(f_date.Text)
            If My.Settings.PrefOptionAutoRedrawDateIncDec = "Y" Then b_draw_graph_Click(sender, e)
            f_date.Focus()
        Catch ex As Exception
            utlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Validates the date, computes the sun's rise and set into srs, and shows them as hh:mm.
    ''' </summary>
    Private Sub ShowSunRiseSet(ByVal pDate As String)
        Dim hour As Integer, minute As Integer, second As Double
        Dim pDateTime As DateTime, day As Short, month As Short, year As Short
        Dim errText As String = "", retMsg As String = ""
        Dim ret As Boolean

        Try
            ret = fieldValidation.utlValidDate(pDate, pDateTime, day, month, year, retMsg)
            If Not ret Then
                AWBMsg(retMsg, "Date", msgType.Warning)
                Exit Sub
            End If

            ' sun rise / sun set
            srs = sun.CalcSunRiseSet(pDateTime, 90.8333, My.Settings.TimeZone, My.Settings.DayLightSaving, My.Settings.latitude, My.Settings.longitude, errText)
            ' On a calculation error both fields show "None" and the method returns; srs still
            ' holds whatever CalcSunRiseSet returned.
            If errText <> "" Then
                f_sun_rise.Text = "None"
                f_sun_set.Text = "None"
                Exit Sub
            End If

            ' output local or UT
            If My.Settings.PrefTimeDisplay = "U" Then
                decimalToHMS(srs.sunRiseUT, hour, minute, second)
                f_sun_rise.Text = String.Format("{0:00}", hour) & ":" & String.Format("{0:00}", minute)
                decimalToHMS(srs.sunSetUT, hour, minute, second)
                f_sun_set.Text = String.Format("{0:00}", hour) & ":" & String.Format("{0:00}", minute)
            Else
                decimalToHMS(srs.sunRiseLocal, hour, minute, second)
                f_sun_rise.Text = String.Format("{0:00}", hour) & ":" & String.Format("{0:00}", minute)
                decimalToHMS(srs.sunSetLocal, hour, minute, second)
                f_sun_set.Text = String.Format("{0:00}", hour) & ":" & String.Format("{0:00}", minute)
            End If
        Catch ex As Exception
            utlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub MonthCalendar_DateChanged(sender As Object, e As DateRangeEventArgs) Handles MonthCalendar.DateChanged

    End Sub
End Class
End Namespace
