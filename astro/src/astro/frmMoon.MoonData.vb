' Fills a monthly moon calendar form for the date typed in f_date. It labels one day slot per day
' of that month and sets a phase icon for each slot, lists the new and full moon dates returned
' for that date's year in two grids, shows sunrise and sunset, and draws an altitude/azimuth
' graph. Load and the Calculate and Reset buttons all go through ShowMoonData, which runs
' DisplayFields first so gLastDay is set before LoadPhaseImages reads it, and runs ShowSunRiseSet
' so the shared srs value is filled. The control arrays _txtLabels and _imgPhases are indexed by
' day number minus one, 0 to 30, and tab changes and image clicks only move the selection among
' those labels. Each handler catches exceptions and reports them through EvroRio.messaging.UtlErr
' under its own method name.
Namespace astro
Partial Public Class frmMoon
    Inherits System.Windows.Forms.Form

    'Get number of days in current month
    'Record last day visited (used when returning to input page from calculations/ give more intuitive behaviour
    'by focusing on the last day visited or calculated for

    Private Sub b_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_close.Click
        ' Closing goes through KeyExit, the same path the global close request uses; FormClosed
        ' then restores the MDI logo.
        Try
            'this action will close even current form.
            KeyExit()

        Catch ex As Exception
            ' The error is reported and not rethrown, so a failure here leaves the form open.
            EvroRio.messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Validates f_date, rebuilds the whole month through ShowMoonData, then redraws the
    ''' altitude/azimuth graph for the entered day and selects that day's label. ShowMoonData
    ''' validates again; this first check is the one that puts focus back in the date box on a bad
    ''' entry.
    ''' </summary>
    Private Sub cmdCals_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCals.Click
        Dim nDate As Date
        Dim nDay As Short
        Dim nDateErrMsg As String = ""
        Dim nMonth As Short
        Dim nYear As Short

        Try
            'validate date
            If Not EvroRio.fieldValidation.utlValidDate(f_date.Text, nDate, nDay, nMonth, nYear, nDateErrMsg) Then EvroRio.messaging.AWBMsg(nDateErrMsg, "Date", EvroRio.messaging.msgType.stopMessage) : f_date.Focus() : Exit Sub

            'show data
            Call ShowMoonData()

            'draw alt azimuth graph
            Call DrawMoonAltAz(f_date.Text, nDay)

            ' DatePart gives the day of month from the text, so the 15th selects _txtLabels(14),
            ' the same slot nDay from the validation above points to.
            _txtLabels(DatePart("d", f_date.Text) - 1).Select()

        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds everything shown for the month of f_date: day slots and labels, sunrise and sunset,
    ''' the new and full moon grids, and the phase icons. DisplayFields must run before
    ''' LoadPhaseImages because it sets gLastDay, which bounds the icon loop, and ShowSunRiseSet
    ''' fills the shared srs that frmMoon_Load reads after this returns.
    ''' </summary>
    Private Sub ShowMoonData()
        Dim lDay As Integer
        Dim lDate1 As Date
        ' 31 slots, indices 0 to 30. The count lTotal returned by MoonNewFullDates must not exceed 31,
        ' or the loop below reads past the end.
        Dim lDate() As Date = New Date(30) {}  ''prepare new and fullmoon dates for 31 days
        Dim nDateErrMsg As String = ""
        Dim lTotal As Integer
        Dim lMonth As Integer
        Dim Index As Integer
        Dim lYear As Integer
        ' Holds a type code for each entry of lDate; in the loop below 0 puts the date in the new
        ' moon grid, 1 in the full moon grid, and any other value in neither.
        Dim lNewFullType() As Integer = New Integer(30) {}

        Dim flNewMoonCol As Integer
        Dim flFullMoonCol As Integer
        Dim moonNewList As New List(Of newAndFullMoonList)
        Dim moonFullList As New List(Of newAndFullMoonList)

        Dim IMo As New EvroRio.moon

        Try

            EvroRio.fieldValidation.utlChangeCursor(EvroRio.fieldValidation.cursorType.cursorHourGlass)

            'displays the fields
            Call DisplayFields()

            'validates date
            If Not EvroRio.fieldValidation.utlValidDate(f_date.Text, lDate1, lDay, lMonth, lYear, nDateErrMsg) Then EvroRio.messaging.AWBMsg(nDateErrMsg, "Date", EvroRio.messaging.msgType.stopMessage) : Exit Sub

            'display sunrise and sunset data
            Call ShowSunRiseSet(f_date.Text)

            'find out date of next new moon and full moon between two dates
            Call IMo.MoonNewFullDates(lYear, lDate, lNewFullType, lTotal)

            ' Unbinds the previous list before the grid is reset to read-only and given a new
            ' bound column below.
            fgrdNewMoon.DataSource = Nothing
            Call BasDataGridUtils.initReadOnlyDataViewGrid(fgrdNewMoon, False)

            fGrdFullMoon.DataSource = Nothing
            Call BasDataGridUtils.initReadOnlyDataViewGrid(fGrdFullMoon, False)

            ' Splits the first lTotal entries by type, keeping the order MoonNewFullDates returned
            ' them in; for example types 0, 1, 0 give two new moon rows and one full moon row. If
            ' lTotal is zero both grids end up empty.
            For Index = 0 To lTotal - 1
                If lNewFullType(Index) = 0 Then
                    Dim moonNewData As New newAndFullMoonList(lDate(Index))
                    moonNewList.Add(moonNewData)
                End If
                If lNewFullType(Index) = 1 Then
                    Dim moonFullData As New newAndFullMoonList(lDate(Index))
                    moonFullList.Add(moonFullData)
                End If
            Next



            ' Columns.Add returns the new column's index; DataPropertyName ties that column to the
            ' MoonDate property of each newAndFullMoonList item, so each row shows its date.
            flNewMoonCol = fgrdNewMoon.Columns.Add("new", "New")
            fgrdNewMoon.Columns(flNewMoonCol).DataPropertyName = "MoonDate"

            flFullMoonCol = fGrdFullMoon.Columns.Add("full", "Full")
            fGrdFullMoon.Columns(flFullMoonCol).DataPropertyName = "MoonDate"

            ' Binding comes after the column is set up, so the grid fills that column through its
            ' DataPropertyName.
            fgrdNewMoon.DataSource = moonNewList
            fGrdFullMoon.DataSource = moonFullList

            'Resize the master DataGridView columns to fit the newly loaded data.
            fgrdNewMoon.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
            ' After sizing to the displayed cells, the single column is switched to Fill so it
            ' spans the width of the grid.
            fgrdNewMoon.Columns("new").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            fGrdFullMoon.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
            fGrdFullMoon.Columns("full").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            ' Focus lands on the new moon grid here; cmdCals_Click and frmMoon_Load move it on to
            ' a day label afterwards.
            Call fgrdNewMoon.Focus()


            'Load images
            Call LoadPhaseImages()

            EvroRio.fieldValidation.utlChangeCursor(EvroRio.fieldValidation.cursorType.cursorDefault)

        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    'New version of show sun rise and set for date
    Private Sub ShowSunRiseSet(ByVal pDate As String)
        ' Validates pDate on its own, asks sun.CalcSunRiseSet for that date using the saved time
        ' zone, daylight-saving flag, latitude and longitude, and writes HH:MM into the two
        ' fields. The result stays in the shared srs field, which frmMoon_Load passes to InitChart
        ' for the graph.
        Dim h As Integer
        Dim m As Integer
        Dim s As Double
        Dim nDate As Date
        Dim nDay As Short
        Dim nDateErrMsg As String = ""
        Dim nMonth As Short
        Dim nYear As Short
        Dim rDoc As String = ""

        Try
            'validate date
            If Not EvroRio.fieldValidation.utlValidDate(pDate, nDate, nDay, nMonth, nYear, nDateErrMsg) Then EvroRio.messaging.AWBMsg(nDateErrMsg, "Date", EvroRio.messaging.msgType.stopMessage) : Exit Sub

            'calculate sunrise and sunset 
            srs = sun.CalcSunRiseSet(nDate, 90.8333, My.Settings.TimeZone, My.Settings.DayLightSaving, My.Settings.latitude, My.Settings.longitude, rDoc)
            ' Any text returned in rDoc shows None in both fields and skips the time formatting;
            ' srs is left as the call returned it.
            If rDoc <> "" Then
                f_sun_rise.Text = "None"
                f_sun_set.Text = "None"
                Exit Sub
            End If

            'show sunrise and set
            If My.Settings.PrefTimeDisplay = "U" Then

                'show sunrise and sunset data in ut
                Call EvroRio.calculatiions.decimalToHMS(srs.sunRiseUT, h, m, s)
                ' Only hours and minutes are shown, each padded to two digits by {0:00}, so h=6
                ' and m=5 give 06:05; the seconds in s are dropped.
                f_sun_rise.Text = String.Format("{0:00}", h) & ":" & String.Format("{0:00}", m)
                Call EvroRio.calculatiions.decimalToHMS(srs.sunSetUT, h, m, s)
                f_sun_set.Text = String.Format("{0:00}", h) & ":" & String.Format("{0:00}", m)

            Else

                'show sunrise and sunset data in local
                Call EvroRio.calculatiions.decimalToHMS(srs.sunRiseLocal, h, m, s)
                ' Any PrefTimeDisplay value other than U lands here, so the local times are shown.
                f_sun_rise.Text = String.Format("{0:00}", h) & ":" & String.Format("{0:00}", m)
                Call EvroRio.calculatiions.decimalToHMS(srs.sunSetLocal, h, m, s)
                f_sun_set.Text = String.Format("{0:00}", h) & ":" & String.Format("{0:00}", m)

            End If

        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the phase icon of each visible day slot, days 1 to gLastDay, from moon data calculated
    ''' for that day in f_date's month and year. The phase is reduced to a step from 0 to 100. When
    ''' the moon is past half its cycle the step is mirrored onto 100 to 193, and the step picks the
    ''' matching moon_N resource. gLastDay must already be set by DisplayFields.
    ''' </summary>
    Public Sub LoadPhaseImages()

        Dim D_nDate As Date
        Dim D_nAge As Double
        Dim D_nLunationPct As Single
        Dim D_nDistance As Double
        Dim I_nMonth As Short
        Dim I_nYear As Short
        Dim I_nIntPhase As Short
        Dim I_I As Byte
        Dim I_MoonMsg As Short
        Dim S_nSetAz As Single
        Dim S_SetTimeUT As String = ""
        Dim S_nRiseAz As Single
        Dim D_nPhase As Double
        Dim S_RiseTimeUT As String = ""
        Dim S_RiseTimeLocal As String = ""
        Dim S_SetTimeLocal As String = ""

        Dim nDateErrMsg As String = ""
        Dim nDay As Short

        Try

            ' I_I is the zero-based slot index and nDay the day number it stands for, so slot 0 is
            ' day 1 and slot 30 is day 31.
            For I_I = 0 To gLastDay - 1 'USE GLOBAL VARIABLE
                nDay = I_I + 1
                'validate date
                If Not EvroRio.fieldValidation.utlValidDate(f_date.Text, D_nDate, nDay, I_nMonth, I_nYear, nDateErrMsg) Then EvroRio.messaging.AWBMsg(nDateErrMsg, "Date", EvroRio.messaging.msgType.stopMessage) : Exit Sub

                ' utlValidDate hands back the day of f_date through nDay, as its other callers
                ' rely on, so the loop's own day number is restored before CalcMoonData uses it.
                nDay = I_I + 1

                'Calculate the data for the current day
                moonCalc.CalcMoonData(nDay, I_nMonth, I_nYear, My.Settings.TimeZone, My.Settings.DayLightSaving, My.Settings.latitude, _
                                    My.Settings.longitude, 0.0#, D_nPhase, D_nAge, D_nDistance, S_RiseTimeUT, S_SetTimeUT, S_RiseTimeLocal, S_SetTimeLocal, S_nRiseAz, S_nSetAz, I_MoonMsg)

                'Calculate for the required day phase icon
                D_nLunationPct = D_nAge / 29.53 * 100.0#

                ' Maps D_nPhase to an icon step. Below 1 gives 0 and below 7.5 gives 7. After that
                ' the bands are 10 wide and round to the nearest multiple of 10, so 12 gives 10,
                ' 33 gives 30, and 95 or more gives 100.
                If D_nPhase < 1 Then
                    I_nIntPhase = 0
                ElseIf D_nPhase < 7.5 Then
                    I_nIntPhase = 7
                ElseIf D_nPhase < 15 Then
                    I_nIntPhase = 10
                ElseIf D_nPhase < 25 Then
                    I_nIntPhase = 20
                ElseIf D_nPhase < 35 Then
                    I_nIntPhase = 30
                ElseIf D_nPhase < 45 Then
                    I_nIntPhase = 40
                ElseIf D_nPhase < 55 Then
                    I_nIntPhase = 50
                ElseIf D_nPhase < 65 Then
                    I_nIntPhase = 60
                ElseIf D_nPhase < 75 Then
                    I_nIntPhase = 70
                ElseIf D_nPhase < 85 Then
                    I_nIntPhase = 80
                ElseIf D_nPhase < 95 Then
                    I_nIntPhase = 90
                Else
                    I_nIntPhase = 100
                End If

                ' D_nLunationPct is the age as a percentage of a 29.53-day lunation; past 50 the
                ' step becomes 200 minus itself. Example: phase 33 gives step 30, and age 20 gives
                ' about 67.7 percent, so the step becomes 170 and moon_170 is shown. Phase 7 in
                ' the second half maps to 193.
                If D_nLunationPct > 50 Then
                    I_nIntPhase = 200 - I_nIntPhase
                    ' A step of 0 in the second half becomes 200, which has no case below, so it
                    ' is folded back to 0 and reuses moon_0.
                    If I_nIntPhase = 200 Then I_nIntPhase = 0
                End If

                'updating moon image of required day and month
                Select Case I_nIntPhase
                    ' The steps the mapping above can produce are 0, 7, 10 to 100 in tens, 110 to
                    ' 190 in tens, and 193, and each has a case; a slot whose step matched no case
                    ' keeps its previous image.
                    Case 0
                        _imgPhases(I_I).Image = My.Resources.moon_0
                    Case 7
                        _imgPhases(I_I).Image = My.Resources.moon_7
                    Case 10
                        _imgPhases(I_I).Image = My.Resources.moon_10
                    Case 20
                        _imgPhases(I_I).Image = My.Resources.moon_20
                    Case 30
                        _imgPhases(I_I).Image = My.Resources.moon_30
                    Case 40
                        _imgPhases(I_I).Image = My.Resources.moon_40
                    Case 50
                        _imgPhases(I_I).Image = My.Resources.moon_50
                    Case 60
                        _imgPhases(I_I).Image = My.Resources.moon_60
                    Case 70
                        _imgPhases(I_I).Image = My.Resources.moon_70
                    Case 80
                        _imgPhases(I_I).Image = My.Resources.moon_80
                    Case 90
                        _imgPhases(I_I).Image = My.Resources.moon_90
                    Case 100
                        _imgPhases(I_I).Image = My.Resources.moon_100
                    Case 110
                        _imgPhases(I_I).Image = My.Resources.moon_110
                    Case 120
                        _imgPhases(I_I).Image = My.Resources.moon_120
                    Case 130
                        _imgPhases(I_I).Image = My.Resources.moon_130
                    Case 140
                        _imgPhases(I_I).Image = My.Resources.moon_140
                    Case 150
                        _imgPhases(I_I).Image = My.Resources.moon_150
                    Case 160
                        _imgPhases(I_I).Image = My.Resources.moon_160
                    Case 170
                        _imgPhases(I_I).Image = My.Resources.moon_170
                    Case 180
                        _imgPhases(I_I).Image = My.Resources.moon_180
                    Case 190
                        _imgPhases(I_I).Image = My.Resources.moon_190
                    Case 193
                        _imgPhases(I_I).Image = My.Resources.moon_193
                End Select
            Next I_I

        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Puts today's date in f_date and reruns the Calculate handler, so the form goes through the
    ''' same validation and redraw as a manual calculation.
    ''' </summary>
    Private Sub CmdReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReset.Click
        Try

            'Reset Form
            f_date.Text = EvroRio.fieldValidation.utlGetTodayShortDate()

            'Calculate
            Call cmdCals_Click(sender, e)
        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Each time the form becomes active, the selection returns to the label for the day in f_date;
    ''' for example the 3rd selects _txtLabels(2).
    ''' </summary>
    Private Sub frmMoon_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Dim nDate As Date
        Dim nDay As Short
        Dim nDateErrMsg As String = ""
        Dim nMonth As Short
        Dim nYear As Short

        Try
            'validate date
            If Not EvroRio.fieldValidation.utlValidDate(f_date.Text, nDate, nDay, nMonth, nYear, nDateErrMsg) Then EvroRio.messaging.AWBMsg(nDateErrMsg, "Date", EvroRio.messaging.msgType.stopMessage) : Exit Sub

            _txtLabels(nDay - 1).Select()
            _txtLabels(nDay - 1).Focus()
        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Restores the MDI parent's logo once this form has closed, whether through KeyExit or any
    ''' other close.
    ''' </summary>
    Private Sub frmMoon_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            frmMDI.RestablishMDILogo()
        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Order matters here. setUpFieldCollections must fill the label and image arrays before
    ''' DisplayFields or ShowMoonData index them. ShowMoonData must run before the graph is created,
    ''' because InitChart reads the sunrise and sunset that ShowSunRiseSet stored in srs.
    ''' </summary>
    Private Sub frmMoon_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim nDate As Date
        Dim nDay As Short
        Dim nDateErrMsg As String
        Dim nMonth As Short
        Dim nYear As Short

        Try
            'Center Form
            frmMDI.utlCenterForm(Me, True)

            'set up dynamic arrays
            Call setUpFieldCollections()

            'Set Prefered UT/Local label
            If My.Settings.PrefTimeDisplay = "U" Then Me.LabelRiseSetTime.Text = "UT" Else Me.LabelRiseSetTime.Text = "Local"

            'Set Form Values
            f_date.Text = EvroRio.fieldValidation.utlGetTodayShortDate()

            'initialaise moon phases for 31 days
            Call DisplayFields()

            'show data for todays date by default
            Call ShowMoonData()

            'define a graph for alt/ az - create new graph and bind it to this form
            'declare a graph with required parameters
            _drawAltAzGraph = New ObneFen.altAzGraph(altAzGraph, "Planet Altitude / Azimuth", My.Settings.Colour_AltAzBorderLineColour, My.Settings.Colour_AltAzGphBackground, My.Settings.Colour_AltAzGph3DBorder, My.Settings.Colour_AltAzGraphDataLines, My.Settings.Colour_AltAzGraphContainerBackgroundStart, My.Settings.Colour_AltAzGraphContainerBackgroundEnd, My.Settings.Colour_AltAzGraphNight, My.Settings.Colour_AltAzAltLabelColour)
            ' The graph is started with the local sunrise and sunset from srs whatever
            ' PrefTimeDisplay says for the text fields.
            Call _drawAltAzGraph.InitChart(srs.sunRiseLocal, srs.sunSetLocal, False)

            'Set Focus on Input Grid
            nDateErrMsg = ""
            'validate date
            If Not EvroRio.fieldValidation.utlValidDate(f_date.Text, nDate, nDay, nMonth, nYear, nDateErrMsg) Then EvroRio.messaging.AWBMsg(nDateErrMsg, "Date", EvroRio.messaging.msgType.stopMessage) : Exit Sub
            ' Select and Focus on today's label put the keyboard on that day when the form opens.
            _txtLabels(nDay - 1).Select()
            _txtLabels(nDay - 1).Focus()

        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    'hides or shows rows in table according to number of columns in a month.
    Public Sub DisplayFields()
        ' Sets gLastDay to the number of days in f_date's month, shows that many of the 31 slots
        ' and hides the rest. It then labels each visible slot with its abbreviated weekday and
        ' day number.
        Dim I As Integer
        Dim errStr As String = ""
        Dim calendar As New EvroRio.calendar
        Dim max_days As Integer
        Dim current_day As Integer

        Try

            'find last day in month
            gLastDay = calendar.LastDayinMonth(f_date.Text)

            'visible
            For I = 0 To 30 : _imgPhases(I).Visible = True : _txtLabels(I).Visible = True : Next I

            'invisible
            I = 31
            Do While I <> gLastDay
                _imgPhases(I - 1).Visible = False
                _txtLabels(I - 1).Visible = False
                I = I - 1
            Loop


            ' Labels are built outward from the entered day. The first loop walks back one day at
            ' a time to day 1 and the second walks forward to gLastDay, each writing the weekday
            ' and number, for example Mon 15 then Sun 14. The entered day is written by both loops
            ' with the same text.
            Dim the_date = CDate(f_date.Text)
            current_day = DatePart("d", the_date)


            For max_days = current_day To 1 Step -1
                _txtLabels(max_days - 1).Text = Format(the_date, "ddd") + " " + Convert.ToString(max_days)
                the_date = the_date.AddDays(-1)
            Next
            'fix for day 1
            'then back the other way
            the_date = CDate(f_date.Text)


            For max_days = current_day To gLastDay
                _txtLabels(max_days - 1).Text = Format(the_date, "ddd") + " " + Convert.ToString(max_days)
                the_date = the_date.AddDays(1)
            Next

        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    ''' <summary>
    ''' Selects the text label in the same slot as the clicked phase image; each per-image handler
    ''' below passes its own zero-based index, so ImgPhase_0 maps to _txtLabels(0), day 1.
    ''' </summary>
    Private Sub ImgPhase_Click(ByVal Index As Integer, ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            _txtLabels(Index).Select()
        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub ImgPhase_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgPhase_0.Click

        Call ImgPhase_Click(0, sender, e)

    End Sub

    Private Sub ImgPhase_30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgPhase_30.Click

        Call ImgPhase_Click(30, sender, e)

    End Sub

    Private Sub ImgPhase_29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgPhase_29.Click

        Call ImgPhase_Click(29, sender, e)

    End Sub

    Private Sub ImgPhase_28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgPhase_28.Click

        Call ImgPhase_Click(28, sender, e)

    End Sub

    Private Sub ImgPhase_27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgPhase_27.Click

        Call ImgPhase_Click(27, sender, e)

    End Sub

    Private Sub ImgPhase_26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgPhase_26.Click

        Call ImgPhase_Click(26, sender, e)

    End Sub

    Private Sub ImgPhase_25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgPhase_25.Click

        Call ImgPhase_Click(25, sender, e)

    End Sub

    Private Sub ImgPhase_24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgPhase_24.Click

        Call ImgPhase_Click(24, sender, e)

    End Sub

    Private Sub ImgPhase_23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgPhase_23.Click

        Call ImgPhase_Click(23, sender, e)

    End Sub

    Private Sub ImgPhase_22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgPhase_22.Click

        Call ImgPhase_Click(22, sender, e)

    End Sub

    Private Sub ImgPhase_21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgPhase_21.Click

        Call ImgPhase_Click(21, sender, e)

    End Sub

    Private Sub ImgPhase_20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgPhase_20.Click

        Call ImgPhase_Click(20, sender, e)

    End Sub

    Private Sub ImgPhase_19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgPhase_19.Click

        Call ImgPhase_Click(19, sender, e)

    End Sub

    Private Sub ImgPhase_18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgPhase_18.Click

        Call ImgPhase_Click(18, sender, e)

    End Sub

    Private Sub ImgPhase_17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgPhase_17.Click

        Call ImgPhase_Click(17, sender, e)

    End Sub

    Private Sub ImgPhase_16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgPhase_16.Click

        Call ImgPhase_Click(16, sender, e)

    End Sub

    Private Sub ImgPhase_15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgPhase_15.Click

        Call ImgPhase_Click(15, sender, e)

    End Sub

    Private Sub ImgPhase_14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgPhase_14.Click

        Call ImgPhase_Click(14, sender, e)

    End Sub

    Private Sub ImgPhase_13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgPhase_13.Click

        Call ImgPhase_Click(13, sender, e)

    End Sub

    Private Sub ImgPhase_12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgPhase_12.Click

        Call ImgPhase_Click(12, sender, e)

    End Sub

    Private Sub ImgPhase_11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgPhase_11.Click

        Call ImgPhase_Click(11, sender, e)

    End Sub

    Private Sub ImgPhase_10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgPhase_10.Click

        Call ImgPhase_Click(10, sender, e)

    End Sub

    Private Sub ImgPhase_9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgPhase_9.Click

        Call ImgPhase_Click(9, sender, e)

    End Sub

    Private Sub ImgPhase_8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgPhase_8.Click

        Call ImgPhase_Click(8, sender, e)

    End Sub

    Private Sub ImgPhase_7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgPhase_7.Click

        Call ImgPhase_Click(7, sender, e)

    End Sub

    Private Sub ImgPhase_6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgPhase_6.Click

        Call ImgPhase_Click(6, sender, e)

    End Sub

    Private Sub ImgPhase_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgPhase_5.Click

        Call ImgPhase_Click(5, sender, e)

    End Sub

    Private Sub ImgPhase_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgPhase_4.Click

        Call ImgPhase_Click(4, sender, e)

    End Sub

    Private Sub ImgPhase_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgPhase_3.Click

        Call ImgPhase_Click(3, sender, e)

    End Sub

    Private Sub ImgPhase_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgPhase_2.Click

        Call ImgPhase_Click(2, sender, e)

    End Sub

    Private Sub ImgPhase_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgPhase_1.Click

        Call ImgPhase_Click(1, sender, e)

    End Sub

    'close form code - called by global form process - which is probably close
    Public Sub KeyExit()
        ' Reached both from the close button and from outside the form since it is public; Close
        ' raises FormClosed, which restores the MDI logo.
        Try

            'close form
            Me.Close()

        Catch Ex As Exception
            EvroRio.messaging.UtlErr(Ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    'Process tab selection
    '1. Track which tab is being selected
    Private Sub TabMoon_Deselecting(sender As System.Object, e As System.Windows.Forms.TabControlCancelEventArgs) Handles TabMoon.Deselecting

        ' Records the index of the tab being left; this event fires before SelectedIndexChanged,
        ' which reads TabMoon_PreviousTab to decide whether to redraw the graph.
        Try
            'get previous tab
            TabMoon_PreviousTab = e.TabPageIndex


        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    'process tab selection
    '1. If attempting to leave tab 0- then recalculate data to ensure that alt/ az graoh has updated data
    '2. Otherwise Set focus on required entry
    Private Sub TabMoon_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TabMoon.SelectedIndexChanged
        Try
            ' Leaving tab 0 redraws the graph for gLastDayVisited + 1, because gLastDayVisited is
            ' used as a zero-based label index while DrawMoonAltAz takes the day number, as
            ' cmdCals_Click passes nDay. Any other previous tab skips the redraw; either way the
            ' selection returns to that day's label.
            Select Case TabMoon_PreviousTab
                Case 0
                    Call DrawMoonAltAz(f_date.Text, gLastDayVisited + 1)
            End Select
            _txtLabels(gLastDayVisited).Select()
        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    'set focus on double click
    Private Sub TabMoon_DoubleClick(sender As Object, e As System.EventArgs) Handles TabMoon.DoubleClick
        Try

            ' Double-clicking the tab strip puts the selection back on the last visited day's
            ' label without recalculating anything.
            _txtLabels(gLastDayVisited).Select()

        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
End Class
End Namespace
