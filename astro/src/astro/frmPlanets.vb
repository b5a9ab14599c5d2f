' Lists each planet's position, rise and set times, magnitude, size, phase and distance for a
' chosen date, draws an altitude/azimuth graph for the selected planet, and shows the Sun's rise
' and set times. Every date change goes through the f_date text: Startup, Reset, the up-down
' control and the calendar write it, and each reader parses it again with utlValidDate.
' ShowPlanetPositions fills the grid from planetData after CalcPlanetPositions. Binding the grid
' fires RowEnter, which turns the entered row's hidden ra and dec into graph points.
' ShowSunRiseSet keeps srs current and the graph reads its local times, so srs must be set before
' the graph is first built and drawn.
Imports EvroRio
Imports EvroRio.globalVars
Imports EvroRio.messaging
Imports ObneFen

Namespace astro
Public Class frmPlanets

    ''' <summary>
    ''' Set by ShowSunRiseSet; its local rise and set times are passed to every InitChart and
    ''' DrawChart call.
    ''' </summary>
    Dim srs As EvroRio.sun.SunRiseSet
    Dim sun As sun = New sun
    ''' <summary>
    ''' Created in Startup, so RowEnter can only draw once Startup has got past its date check.
    ''' </summary>
    Dim _drawAltAzGraph As ObneFen.altAzGraph
    ''' <summary>
    ''' Starts as a 24 by 3 Single array, but RowEnter replaces it with whatever getAltAzData
    ''' returns before handing it to the graph.
    ''' </summary>
    Dim _altAzarray As Array = Array.CreateInstance(GetType(System.Single), 24, 3)
    Dim coord As coordinates = New coordinates
    Dim planets As planetsCalc = New planetsCalc
    Dim drg As drawGraphics = New drawGraphics

    ''' <summary>
    ''' Recalculates for the date typed in f_date; on a bad date it shows the message and puts focus
    ''' back in the box, leaving the grid and graph unchanged.
    ''' </summary>
    Private Sub b_calculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_calculate.Click

        Dim lDate As Date
        Dim lDay As Short
        Dim lErrMsg As String
        Dim lMonth, lYear As Short

        Try

            lErrMsg = ""

            If Not utlValidDate(f_date.Text, lDate, lDay, lMonth, lYear, lErrMsg) Then
                AWBMsg(lErrMsg, "Date")
                f_date.Focus()
                Exit Sub
            End If

            ' Rebinding the grid in here fires RowEnter, which redraws the graph, and the sun
            ' times are refreshed at its end.
            ShowPlanetPositions()

            grdPlanets2.Focus()

        Catch ex As Exception
            utlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Sends the current row to frmVisibility, reading the hidden full-precision ra and dec columns
    ''' rather than the rounded display strings.
    ''' </summary>
    Private Sub b_call_graph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_call_graph.Click

        Dim f_visibility As frmVisibility
        Dim lDec As Double
        Dim lHrs, lMins As Integer
        Dim lDecHrs, lSecs As Double

        Try
            f_visibility = New frmVisibility

            lDecHrs = grdPlanets2.CurrentRow.Cells("ra").Value

            ' The same outputs are reused for the declination below, where lHrs holds whole
            ' degrees.
            decimalToHMS(lDecHrs, lHrs, lMins, lSecs)
            f_visibility.p_ra_hrs = lHrs
            f_visibility.p_ra_mins = lMins
            f_visibility.p_ra_secs = lSecs

            lDec = grdPlanets2.CurrentRow.Cells("dec").Value
            decimalToHMS(lDec, lHrs, lMins, lSecs)
            ' decimalToHMS signs only the degrees; between 0 and -1 degree the minutes carry the sign.
            If lDec < 0 And lHrs = 0 Then lMins = -lMins
            f_visibility.p_decDegs = lHrs
            f_visibility.p_decMins = lMins

            f_visibility.p_object = grdPlanets2.CurrentRow.Cells("name").Value

            ' Parsed directly rather than through utlValidDate, so unreadable text throws here and
            ' is reported by utlErr.
            f_visibility.p_date = DateTime.Parse(f_date.Text)

            f_visibility.MdiParent = frmMDI
            f_visibility.Show()
            ' Drawing comes after Show, so the child form's Load event has already run.
            f_visibility.drawExternallyCalledObject()

        Catch ex As Exception
            utlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub b_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_close.Click
        '
        '   Close this window
        '
        Try

            KeyExit()

        Catch ex As Exception
            utlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)

        End Try

    End Sub

    Private Sub cmdAddAgenda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddAgenda.Click

        Dim vResponse As Short

        Dim lRa, lDec As Double

        Try

            Dim lRastr As String = ""
            Dim lDecStr As String = ""

            ' Confirmation is asked only when OptAgendaACK is "Y"; any answer other than Yes
            ' cancels the add.
            If My.Settings.OptAgendaACK = "Y" Then
                vResponse = AWBMsgOK("Add Planet " & grdPlanets2.CurrentRow.Cells("name").Value &
                                 " to todays agenda. " & "Are you sure?", vbYesNo, "")
                If vResponse <> vbYes Then Exit Sub
            End If

            lRastr = grdPlanets2.CurrentRow.Cells("rastr").Value

            lDecStr = grdPlanets2.CurrentRow.Cells("decstr").Value

            ' The coordinates come back from the formatted strings, so they are rounded to whole
            ' minutes; rastr is HH:MM, so characters 1-2 are hours and 4-5 are minutes, with
            ' seconds passed as 0.
            HMStoDecimal(CLng(Mid(lRastr, 1, 2)), CLng(Mid(lRastr, 4, 2)), 0, lRa)

            ' decstr is a sign followed by DD:MM, so degrees start at character 2 and minutes at
            ' 5; "-05:30" yields 05 and 30, converted without the sign.
            HMStoDecimal(CLng(Mid(lDecStr, 2, 2)), CLng(Mid(lDecStr, 5, 2)), 0, lDec)
            ' The sign is applied after conversion, which keeps "-00:30" negative even though its
            ' degree field is zero.
            If Mid(lDecStr, 1, 1) = "-" Then lDec = -lDec

            ' The planet name is passed as both the first and the sixth argument, and the
            ' magnitude is the formatted text from the grid.
            insertAgenda(grdPlanets2.CurrentRow.Cells("name").Value, "", lRa, lDec,
                         grdPlanets2.CurrentRow.Cells("magnitude").Value, grdPlanets2.CurrentRow.Cells("name").Value,
                         enumAgendaType.enum_Planet)

            AWBMsg(grdPlanets2.CurrentRow.Cells("name").Value + " has been added to todays agenda", "Agenda", msgType.information)

            grdPlanets2.Focus()

        Catch ex As Exception
            utlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub CmdAllPlanetVisibility_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAllPlanetVisibility.Click

        Dim f_planetsAll As frmAllPlanetVisibility

        Try

            f_planetsAll = New frmAllPlanetVisibility

            ' The new form starts from today's date, not from the date shown in this form.
            f_planetsAll.f_date.Text = utlGetTodayShortDate()

            f_planetsAll.Show()

        Catch ex As Exception
            utlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub CmdReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReset.Click

        Try
            f_date.Text = utlGetTodayShortDate()
            ' Reusing the Calculate handler means the reset date goes through the same validation
            ' and refresh.
            b_calculate_Click(sender, e)

            grdPlanets2.Focus()

        Catch ex As Exception
            utlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub frmPlanets_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated

        Try

            grdPlanets2.Focus()

        Catch ex As Exception
            utlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub frmPlanets_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Try

            ' Runs however the form was closed, including through KeyExit.
            frmMDI.RestablishMDILogo()

        Catch ex As Exception
            utlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub frmPlanets_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Try

            ' "U" selects UT and any other value selects local time; ShowSunRiseSet makes the same
            ' test, so the caption matches the times shown.
            If My.Settings.PrefTimeDisplay = "U" Then
                ' In control text a single & marks an access key, so && shows one ampersand.
                FrameTime.Text = "Sun Rise && Set U.T."
            Else
                FrameTime.Text = "Sun Rise && Set Local"
            End If

            Call Startup()

        Catch ex As Exception
            utlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub Startup()

        Dim vDate As Date
        Dim vDay As Integer, vErrMsg As String
        Dim vMonth, vYear As Integer
        Dim vDisplayMsg As String

        Try

            vDisplayMsg = ""

            vErrMsg = ""

            frmMDI.utlCenterForm(Me, True)
            f_date.Text = utlGetTodayShortDate()

            ' On failure the graph is never created and the grid is never filled.
            If Not utlValidDate(f_date.Text, vDate, vDay, vMonth, vYear, vErrMsg) Then
                AWBMsg(vErrMsg, "Date")
                Exit Sub
            End If

            ' Sets srs for today before the graph needs it.
            ShowSunRiseSet(f_date.Text)

            ' The graph is built after ShowSunRiseSet so srs already holds this date's local rise
            ' and set for InitChart, and before ShowPlanetPositions, whose grid enters its first
            ' row (RowEnter draws on the graph) as soon as it is filled.
            _drawAltAzGraph = New ObneFen.altAzGraph(altAzGraph, "Planet Altitude / Azimuth",
                                                      My.Settings.Colour_AltAzBorderLineColour,
                                                      My.Settings.Colour_AltAzGphBackground,
                                                      My.Settings.Colour_AltAzGph3DBorder,
                                                      My.Settings.Colour_AltAzGraphDataLines,
                                                      My.Settings.Colour_AltAzGraphContainerBackgroundStart,
                                                      My.Settings.Colour_AltAzGraphContainerBackgroundEnd,
                                                      My.Settings.Colour_AltAzGraphNight,
                                                      My.Settings.Colour_AltAzAltLabelColour)

            ' The graph's first rise and set times come from the srs value set just above.
            _drawAltAzGraph.InitChart(srs.sunRiseLocal, srs.sunSetLocal, False)

            ' Fills the grid only after the graph exists, because binding triggers RowEnter.
            ShowPlanetPositions()

            grdPlanets2.Select()

        Catch ex As Exception
            utlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Public Sub KeyExit()

        '
        '  Called when exiting the form
        '
        '  If you are a programmer and you need to do something on exiting make sure you call this instead of Me.Close / Unload

        Try

            Me.Close()

        Catch ex As Exception
            utlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)

        End Try

    End Sub

    ''' <summary>
    ''' The up-down value is treated as a day offset, e.g. 10 March with Value 1 becomes 11 March,
    ''' then Value goes back to 0 so the next click steps from the new date.
    ''' </summary>
    Private Sub UpDownDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpDownDate.ValueChanged

        Dim vDate As Date

        Try

            ' Assigning text to a Date uses Visual Basic's implicit conversion, which throws on
            ' unreadable text; the Catch reports it.
            vDate = f_date.Text
            vDate = vDate.AddDays(UpDownDate.Value)
            f_date.Text = vDate.ToShortDateString
            UpDownDate.Value = 0

            ' The sun times always follow the new date, but the grid and graph are recalculated
            ' only when the setting is "Y"; otherwise they keep the old date until Calculate is
            ' pressed.
            ShowSunRiseSet(f_date.Text)

            If My.Settings.PrefOptionAutoRedrawDateIncDec = "Y" Then b_calculate_Click(sender, e)

        Catch ex As Exception
            utlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    Private Sub cmdShowMonthView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowMonthView.Click
        '
        '   Show /  hide the month view calendar
        '
        Try

            MonthCalendar.Visible = Not MonthCalendar.Visible

        Catch ex As Exception
            utlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub MonthCalendar_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar.DateSelected
        '
        '   user has selected a date from the calendar
        '
        Try

            f_date.Text = MonthCalendar.SelectionStart.ToShortDateString
            ' The calendar is visible whenever a date can be picked, so toggling here hides it.
            MonthCalendar.Visible = Not MonthCalendar.Visible

            ShowSunRiseSet(f_date.Text)

            If My.Settings.PrefOptionAutoRedrawDateIncDec = "Y" Then b_calculate_Click(sender, e)

            grdPlanets2.Focus()

        Catch ex As Exception
            utlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)

        End Try

    End Sub

    ''' <summary>
    ''' Redraws the altitude/azimuth graph for the planet in the row being entered, for the date in
    ''' f_date and the stored location, time zone and daylight-saving settings.
    ''' </summary>
    Private Sub grdPlanets2_RowEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdPlanets2.RowEnter

        Dim lDay As Short

        Dim lRa, lDec As Double

        Dim vDate As Date
        Dim lErrMsg As String

        Dim lMonth, lYear As Short

        Try

            lErrMsg = ""

            If Not utlValidDate(f_date.Text, vDate, lDay, lMonth, lYear, lErrMsg) Then
                AWBMsg(lErrMsg, "Date")
                f_date.Focus()
                Exit Sub
            End If

            '  only 1 planet visible
            If grdPlanets2.RowCount = 1 Then Exit Sub

            ' Reads through e.RowIndex because during RowEnter the grid's CurrentRow still points
            ' at the row being left.
            lRa = grdPlanets2.Rows(e.RowIndex).Cells("ra").Value
            lDec = grdPlanets2.Rows(e.RowIndex).Cells("dec").Value

            '
            '   redraw the graph
            '
            _altAzarray = coord.getAltAzData(vDate, lRa, lDec, My.Settings.TimeZone, My.Settings.DayLightSaving,
                                        My.Settings.latitude, My.Settings.longitude)

            ' The graph is given the new array before DrawChart uses it.
            _drawAltAzGraph.plotXYPoints = _altAzarray

            _drawAltAzGraph.Title = "Altitude & Azimuth for " & grdPlanets2.Rows(e.RowIndex).Cells("name").Value.ToString
            ' Uses the srs value left by the most recent ShowSunRiseSet call.
            _drawAltAzGraph.DrawChart(srs.sunRiseLocal, srs.sunSetLocal, False)

            grdPlanets2.Rows(e.RowIndex).Selected = True


        Catch ex As Exception
            utlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the planet list and grid for the date in f_date, then refreshes the sun times for
    ''' that date.
    ''' </summary>
    Private Sub ShowPlanetPositions()

        Dim lPlanets As List(Of PlanetsList)
        Dim lPlanet As PlanetsList

        Dim lPla As Byte
        Dim vHrs, vMins, vDay As Integer
        Dim lSng, maxSize As Single
        Dim vSecs As Double

        Dim lSign As String

        Dim lSize As Single

        Dim vDate As Date
        Dim vErrMsg As String

        Dim lMonth, lYear As Integer
        Dim vDisplayMsg As String

        Dim nCols As Integer

        Try

            vDisplayMsg = ""
            vErrMsg = ""

            ' The grid is unbound while the list is refilled and the columns are rebuilt, and
            ' bound again only at the end.
            grdPlanets2.DataSource = Nothing

            lPlanets = BASPopulateLists.GetAllPlanetsList

            ' Fills the shared planetData arrays, which are read below from index 1 upward.
            planets.CalcPlanetPositions(f_date.Text, My.Settings.TimeZone, My.Settings.DayLightSaving,
                                   My.Settings.latitude, My.Settings.longitude)

            ' lPla walks planetData in step with the list, so the order GetAllPlanetsList returns
            ' must match planetData's planet order.
            lPla = 1
            For Each lPlanet In lPlanets
                decimalToHMS(planetData.Ra(lPla), vHrs, vMins, vSecs)
                lPlanet.ra = planetData.Ra(lPla)
                ' Seconds are dropped, giving the HH:MM layout that cmdAddAgenda reads back by
                ' character position.
                lPlanet.raStr = vHrs.ToString("00") & ":" & vMins.ToString("00")

                decimalToHMS(planetData.Dec(lPla), vHrs, vMins, vSecs)
                lPlanet.dec = planetData.Dec(lPla)
                ' The sign comes from the decimal value, not the degrees, so -0.5 degrees still
                ' shows as "-00:30".
                If planetData.Dec(lPla) >= 0 Then
                    lSign = "+"
                Else
                    lSign = "-"
                End If
                lPlanet.decStr = lSign & Math.Abs(vHrs).ToString("00") & ":" & vMins.ToString("00")

                ' Rise and set in the grid always come from the UT values, whatever
                ' PrefTimeDisplay says, unlike the sun times.
                decimalToHMS(planetData.RiseUT(lPla), vHrs, vMins, vSecs)
                lPlanet.riseTime = planetData.RiseUT(lPla)
                lPlanet.riseTimeStr = vHrs.ToString("00") & ":" & vMins.ToString("00")

                decimalToHMS(planetData.Set_UT(lPla), vHrs, vMins, vSecs)
                lPlanet.setTime = planetData.Set_UT(lPla)
                lPlanet.setTimeStr = vHrs.ToString("00") & ":" & vMins.ToString("00")

                With lPlanet
                    ' These fields hold formatted text, so the grid shows exactly the rounding
                    ' chosen here.
                    .Magnitude = planetData.Mag(lPla).ToString("0.0")
                    .size = planetData.Size(lPla).ToString("0.0")
                    .phase = planetData.Phase(lPla).ToString("##0")
                    .distanceAu = planetData.DistAU(lPla).ToString("0.00")

                    ' size is the text just formatted, converted back to a number, so the
                    ' percentage works from the value rounded to one decimal; e.g. min 10, max 20,
                    ' size 15.0 gives 5 / 10 = 0.5, shown as "50".
                    maxSize = lPlanet.maxDiameter - lPlanet.minDiameter
                    lSize = lPlanet.size - lPlanet.minDiameter

                    ' A zero diameter range counts as 100%, and sizes above the maximum are capped
                    ' at 100.
                    If maxSize = 0 Then
                        lSng = 1
                    Else
                        lSng = lSize / maxSize
                    End If
                    If lSng > 1 Then lSng = 1
                    lPlanet.pcntMaxSize = (lSng * 100).ToString("##0")

                    lPla += 1
                End With


            Next

            '   setup the datagriview
            '
            Call initReadOnlyDataViewGrid(grdPlanets2, False)

            ' Column names are the keys the other handlers read (name, rastr, decstr, ra, dec,
            ' magnitude), so renaming one breaks those lookups; Add returns the new column's
            ' index.
            nCols = grdPlanets2.Columns.Add("name", "Name")
            grdPlanets2.Columns(nCols).DataPropertyName = "name"

            nCols = grdPlanets2.Columns.Add("rastr", "RA")
            grdPlanets2.Columns(nCols).DataPropertyName = "rastr"

            nCols = grdPlanets2.Columns.Add("decstr", "Dec")
            grdPlanets2.Columns(nCols).DataPropertyName = "decstr"

            nCols = grdPlanets2.Columns.Add("riseTimeStr", "Rise")
            grdPlanets2.Columns(nCols).DataPropertyName = "riseTimeStr"

            nCols = grdPlanets2.Columns.Add("setTimeStr", "Set")
            grdPlanets2.Columns(nCols).DataPropertyName = "setTimeStr"

            nCols = grdPlanets2.Columns.Add("Magnitude", "Mag")
            grdPlanets2.Columns(nCols).DataPropertyName = "Magnitude"

            nCols = grdPlanets2.Columns.Add("size", "Size")
            grdPlanets2.Columns(nCols).DataPropertyName = "Size"

            nCols = grdPlanets2.Columns.Add("phase", "Phase")
            grdPlanets2.Columns(nCols).DataPropertyName = "phase"

            nCols = grdPlanets2.Columns.Add("distanceAU", "Dist AU")
            grdPlanets2.Columns(nCols).DataPropertyName = "distanceAU"

            nCols = grdPlanets2.Columns.Add("maxsize", "Max Size %")
            grdPlanets2.Columns(nCols).DataPropertyName = "pcntMaxSize"

            '   hidden fields
            '
            nCols = grdPlanets2.Columns.Add("ra", "ra")
            ' The hidden ra and dec columns keep the unrounded values used by the graph and the
            ' visibility form.
            grdPlanets2.Columns(nCols).DataPropertyName = "ra"
            grdPlanets2.Columns(nCols).Visible = False

            nCols = grdPlanets2.Columns.Add("dec", "dec")
            grdPlanets2.Columns(nCols).DataPropertyName = "dec"
            grdPlanets2.Columns(nCols).Visible = False

            ' Binding comes after every column exists, so RowEnter finds the ra, dec and name
            ' cells it reads.
            grdPlanets2.DataSource = lPlanets
            grdPlanets2.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
            ' After the columns are sized to their contents, the max-size column takes the
            ' remaining width.
            grdPlanets2.Columns("maxsize").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            grdPlanets2.Focus()

            If Not utlValidDate(f_date.Text, vDate, vDay, lMonth, lYear, vErrMsg) Then
                AWBMsg(vErrMsg, "Date")
                Exit Sub
            End If

            ' Brings the sun times in line with the date the grid was calculated for.
            ShowSunRiseSet(f_date.Text)

        Catch ex As Exception
            utlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Calculates the Sun's rise and set for pDate at the stored location and time zone, keeps the
    ''' result in srs for the graph, and shows the times as HH:MM.
    ''' </summary>
    Private Sub ShowSunRiseSet(ByVal pDate As String)

        Dim vHrs, vMins As Integer
        Dim vSecs As Double

        Dim vErrMsg As String = ""
        Dim vDate As Date
        Dim vDay As Short
        Dim vDisplayMsg As String = ""
        Dim vMonth, vYear As Short

        Try

            If Not utlValidDate(pDate, vDate, vDay, vMonth, vYear, vErrMsg) Then
                AWBMsg(vErrMsg, "Date")
                Exit Sub
            End If

            ' srs is replaced before the message check, so it is updated even when the labels end
            ' up showing "None".
            srs = sun.CalcSunRiseSet(vDate, 90.8333, My.Settings.TimeZone,
                     My.Settings.DayLightSaving, CDbl(My.Settings.latitude), CDbl(My.Settings.longitude), vDisplayMsg)
            ' A non-empty message means no rise and set times are shown; both labels read "None".
            If vDisplayMsg <> "" Then
                f_sun_rise.Text = "None"
                f_sun_set.Text = "None"
                Exit Sub
            End If

            ' Only the labels follow PrefTimeDisplay; the graph always gets the local times from
            ' srs.
            If My.Settings.PrefTimeDisplay = "U" Then
                decimalToHMS(srs.sunRiseUT, vHrs, vMins, vSecs)
                f_sun_rise.Text = String.Format("{0:00}", vHrs) & ":" & String.Format("{0:00}", vMins)

                decimalToHMS(srs.sunSetUT, vHrs, vMins, vSecs)
                f_sun_set.Text = String.Format("{0:00}", vHrs) & ":" & String.Format("{0:00}", vMins)
            Else
                decimalToHMS(srs.sunRiseLocal, vHrs, vMins, vSecs)
                f_sun_rise.Text = String.Format("{0:00}", vHrs) & ":" & String.Format("{0:00}", vMins)

                decimalToHMS(srs.sunSetLocal, vHrs, vMins, vSecs)
                f_sun_set.Text = String.Format("{0:00}", vHrs) & ":" & String.Format("{0:00}", vMins)
            End If

        Catch ex As Exception
            utlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub MonthCalendar_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar.DateChanged

    End Sub
End Class
End Namespace
