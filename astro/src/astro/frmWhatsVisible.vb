' Lets the user choose a date, a time and a minimum altitude, and fills a grid with the objects
' that BASPopulateLists.GetAllVisibleObjects returns for the ticked catalogues. ShowSunRiseSet
' stores the chosen date's sunrise and sunset in the shared srs field and shows them. The alt/az
' chart is created with srs's local rise and set times and redrawn with them. Entering a grid row
' computes an altitude/azimuth array from that row's hidden ra and dec values and redraws the
' chart. Changing the date recomputes srs first and, when the auto-redraw preference is "Y",
' reruns the query.
Imports EvroRio
Imports System.Windows.Forms
Imports ObneFen

Namespace astro
Public Class frmWhatsVisible
    Private gCurrentGraphView As String
    ''' <summary>
    ''' Holds the result of the last successful ShowSunRiseSet call. The chart reads its local rise
    ''' and set times on Load and on every row entry. An invalid date leaves the previous value in
    ''' place.
    ''' </summary>
    Dim srs As New sun.SunRiseSet
    Private sun As New sun
    ''' <summary>
    ''' Created only in Load. If Load fails before this is built, RowEnter's calls on it throw, and
    ''' that handler swallows the exception.
    ''' </summary>
    Private _drawAltAzGraph As altAzGraph
    ''' <summary>
    ''' Starts as an empty 24 by 3 array of Single. Each row entry replaces the whole array with
    ''' whatever getAltAzData returns, and that array is handed to the chart.
    ''' </summary>
    Private _altAzarray As Array = Array.CreateInstance(GetType(Single), 24, 3)

    Dim coord As New coordinates

#Region "Form Handlers"

    ''' <summary>
    ''' Puts the inputs back to the same defaults Load uses and ticks every catalogue box except
    ''' NGC. The grid and the sunrise/sunset fields are not touched.
    ''' </summary>
    Private Sub b_clear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles b_clear.Click
        Try

            f_findMinAlt.Text = "20"
            txtTotalFound.Text = "0"
            chkMessier.Checked = True
            chkCaldwell.Checked = True
            chkBestObjects.Checked = True
            chkPlanets.Checked = True
            chkNGC.Checked = False
            f_date.Text = utlGetTodayShortDate()
            fTime.Text = utlGetTodayShortTime()
            f_findMinAlt.Focus()
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub b_close_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles b_close.Click
        Try
            KeyExit()
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Hands the current row's object to frmVisibility. The hidden decimal ra (hours) and dec
    ''' (degrees) are split into whole and fractional parts, the form is shown as an MDI child, and
    ''' then it is asked to draw.
    ''' </summary>
    Private Sub b_visibility_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles b_visibility.Click
        Try

            Dim visibility As New frmVisibility
            Dim decIn As Double
            Dim raHours As Integer
            Dim raMins As Integer
            Dim secs As Double
            Dim decDegs As Integer
            Dim decMins As Integer
            Dim raSecs As Double
            Dim raIn As Double

            ' Without a row count check, CurrentRow could be Nothing and the cell reads below
            ' would throw.
            If GrdVisible2.RowCount = 0 Then
                AWBMsg("No records displayed - query and then select for visibility")
            Else
                'ra and dec are stored in the grid row in hrs / degs
                raIn = GrdVisible2.CurrentRow.Cells("ra").Value
                decimalToHMS(raIn, raHours, raMins, raSecs)
                visibility.p_ra_hrs = raHours
                visibility.p_ra_mins = raMins
                visibility.p_ra_secs = raSecs
                decIn = GrdVisible2.CurrentRow.Cells("dec").Value
                decimalToHMS(decIn, decDegs, decMins, secs)
                ' decimalToHMS signs only the degrees; between 0 and -1 degree the minutes carry the sign.
                If decIn < 0 And decDegs = 0 Then decMins = -decMins
                visibility.p_decDegs = decDegs
                visibility.p_decMins = decMins
                visibility.p_object = GrdVisible2.CurrentRow.Cells("source").Value & " " & GrdVisible2.CurrentRow.Cells("nbr").Value
                ' Parses the date text directly with the current culture instead of validating it.
                ' Text that cannot be parsed throws here and is reported by the Catch.
                visibility.p_date = DateTime.Parse(f_date.Text)
                visibility.MdiParent = frmMDI
                visibility.Show()
                ' Called after Show, so the form's own Load has already run before it is asked to
                ' draw the passed-in object.
                visibility.drawExternallyCalledObject()

            End If

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Validates the date, then the time, then the minimum altitude, stopping at the first failure.
    ''' Then it runs DisplayData under an hourglass cursor. DisplayData repeats the date and time
    ''' checks. DisplayData catches its own exceptions, so the cursor reset afterwards still runs.
    ''' </summary>
    Private Sub CmdFind_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdFind.Click
        Try
            Dim pDate As DateTime
            Dim dateMonth As Short
            Dim dateTxt As String = ""
            Dim lHours As Integer
            Dim lMins As Integer
            Dim lDay As Short
            Dim pYear As Short

            'validate date
            If Not utlValidDate(f_date.Text, pDate, lDay, dateMonth, pYear, dateTxt) Then
                AWBMsg(dateTxt, "Date")
                f_date.Focus()
                Exit Sub
            End If

            'validate time
            If Not utlValidTime(fTime.Text, lHours, lMins) Then
                AWBMsg("Invalid time - must be a valid HH:MM format")
                fTime.Focus()
                Exit Sub
            End If

            'validate min altitude field
            If f_findMinAlt.Text <> "" Then
                If Not val_nbr_range("Number", 0.0, 90.0, f_findMinAlt.Text) Then
                    Exit Sub
                End If
            Else
                AWBMsg("Enter a minimum altitide between 0 and 90")
                Exit Sub
            End If

            utlChangeCursor(cursorType.cursorHourGlass)
            DisplayData()
            utlChangeCursor(cursorType.cursorDefault)
            GrdVisible2.Focus()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub cmdNGCFilter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNGCFilter.Click
        Try
            Dim frmNgcFilter As New frmPreferences
            ' Opens the preferences form modally on its NGC filter tab. The query is not rerun when it
            ' closes.
            frmNgcFilter.TabPreferences.SelectedIndex = globalConsts.gNGCFilterTabIndex
            frmNgcFilter.ShowDialog()
            frmNgcFilter.Dispose()
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub cmdShowMonthView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdShowMonthView.Click
        Try
            MonthCalendar.Visible = Not (MonthCalendar.Visible)
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub f_findMinAlt_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles f_findMinAlt.Enter
        Try
            UtlHighlight()
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub f_findMinAlt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles f_findMinAlt.KeyPress
        ' A zero result from UtlNumericOnly marks the key as handled, so the character never
        ' reaches the text box.
        Dim KeyAscii As Short = Asc(e.KeyChar)
        Try
            If UtlNumericOnly(KeyAscii, False) = 0 Then
                e.Handled = True
            Else
                e.Handled = False
            End If
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub f_findMinAlt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles f_findMinAlt.Validating
        Try

            ' Empty text is allowed to lose focus here. CmdFind rejects the empty case when the
            ' query is run.
            If f_findMinAlt.Text <> "" Then
                If Not val_nbr_range("Number", 0.0, 90.0, f_findMinAlt.Text) Then
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub frmWhatsVisible_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            frmMDI.RestablishMDILogo()
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Order matters here: ShowSunRiseSet must fill srs before the chart is constructed and
    ''' initialised with srs's local rise and set times.
    ''' </summary>
    Private Sub frmWhatsVisible_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try

            Dim pDate As DateTime
            Dim dateMonth As Integer
            Dim dateDay As Integer
            Dim dateYear As Integer
            Dim dateTxt As String = ""

            frmMDI.utlCenterForm(Me, True)
            f_findMinAlt.Text = "20"
            txtTotalFound.Text = "0"
            f_date.Text = utlGetTodayShortDate()
            fTime.Text = utlGetTodayShortTime()

            ' Checks the current date, not the f_date text, and exits before the sun times and
            ' chart are set up if that check fails.
            If Not utlValidDate(Today(), pDate, dateDay, dateMonth, dateYear, dateTxt) Then
                AWBMsg(dateTxt, "Date")
                Exit Sub
            End If

            ShowSunRiseSet(f_date.Text)
            ' The chart's title and its border, background, data-line, night and label colours all
            ' come from user settings.
            _drawAltAzGraph = New altAzGraph(altAzGraph, "Altitude / Azimuth", My.Settings.Colour_AltAzBorderLineColour, My.Settings.Colour_AltAzGphBackground, _
                                             My.Settings.Colour_AltAzGph3DBorder, My.Settings.Colour_AltAzGraphDataLines, My.Settings.Colour_AltAzGraphContainerBackgroundStart, _
                                             My.Settings.Colour_AltAzGraphContainerBackgroundEnd, My.Settings.Colour_AltAzGraphNight, My.Settings.Colour_AltAzAltLabelColour)
            _drawAltAzGraph.InitChart(srs.sunRiseLocal, srs.sunSetLocal, False)
            GrdVisible2.Select()
            Exit Sub

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Re-validates the date and time, fetches the visible objects, rebuilds the grid's columns,
    ''' and binds the result. Each result item must expose properties whose names match the
    ''' DataPropertyName values set below, or those columns stay empty.
    ''' </summary>
    Private Sub DisplayData()
        Try
            Dim col As Integer
            Dim pDate As DateTime
            Dim pMonth As Integer
            Dim pYear As Integer
            Dim dateTxt As String = ""
            Dim lHours As Integer
            Dim lMins As Integer
            Dim lDay As Integer

            'validate date - the date must be valid as we diplay the sun rise & set times for the selected date
            If Not utlValidDate(f_date.Text, pDate, lDay, pMonth, pYear, dateTxt) Then
                AWBMsg(dateTxt, "Date")
                f_date.Focus()
                Exit Sub
            End If

            'validate time
            If Not utlValidTime(fTime.Text, lHours, lMins) Then
                AWBMsg("Invalid time - must be a valid HH:MM format")
                fTime.Focus()
                Exit Sub
            End If

            ' Detaches the previous result set before the grid is re-initialised and its columns
            ' added again.
            GrdVisible2.DataSource = Nothing

            ' All filter values are passed as the raw text of the fields and the checkbox states.
            ' The returned collection supplies both the grid rows and the Count shown in
            ' txtTotalFound.
            Dim totalObjects = BASPopulateLists.GetAllVisibleObjects(f_findMinAlt.Text, f_date.Text, fTime.Text, chkMessier.Checked, _
                                                                     chkCaldwell.Checked, chkBestObjects.Checked, chkNGC.Checked, chkPlanets.Checked)


            initReadOnlyDataViewGrid(GrdVisible2, True)
            col = GrdVisible2.Columns.Add("source", "Source")
            GrdVisible2.Columns(col).DataPropertyName = "source"
            col = GrdVisible2.Columns.Add("nbr", "Nbr")
            GrdVisible2.Columns(col).DataPropertyName = "nbr"
            col = GrdVisible2.Columns.Add("Type", "Type")
            GrdVisible2.Columns(col).DataPropertyName = "Type"
            col = GrdVisible2.Columns.Add("magnitude", "Mag")
            GrdVisible2.Columns(col).DataPropertyName = "magnitude"
            col = GrdVisible2.Columns.Add("raStr", "RA")
            GrdVisible2.Columns(col).DataPropertyName = "raStr"
            col = GrdVisible2.Columns.Add("decStr", "Dec")
            GrdVisible2.Columns(col).DataPropertyName = "decStr"
            col = GrdVisible2.Columns.Add("notes", "Notes")
            GrdVisible2.Columns(col).DataPropertyName = "notes"

            ' These hidden numeric columns are the values RowEnter and the visibility button read
            ' by name. The raStr and decStr columns are for display only.
            col = GrdVisible2.Columns.Add("ra", "ra")
            GrdVisible2.Columns(col).DataPropertyName = "ra"
            GrdVisible2.Columns(col).Visible = False
            col = GrdVisible2.Columns.Add("dec", "dec")
            GrdVisible2.Columns(col).DataPropertyName = "dec"
            GrdVisible2.Columns(col).Visible = False

            ' Binding happens after the columns are defined, so the data lands in these named
            ' columns.
            GrdVisible2.DataSource = totalObjects

            GrdVisible2.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
            ' Sizes the other columns to their content first, then lets Notes take the remaining
            ' width.
            GrdVisible2.Columns("notes").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            utlChangeCursor(cursorType.cursorDefault)             'set the mouse back to the default
            txtTotalFound.Text = totalObjects.Count.ToString()
            GrdVisible2.Focus()

            Exit Sub

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub

    Public Sub KeyExit()
        Try
            Me.Close()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Runs whenever a row becomes current, including while the grid is being bound. It recomputes
    ''' the chosen object's altitude/azimuth for the selected date and redraws the chart. Any
    ''' exception is silently discarded, so a failure here leaves the chart as it was with no
    ''' message.
    ''' </summary>
    Private Sub GrdVisible2_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdVisible2.RowEnter
        Try

            Dim ra As Double
            Dim dec As Double

            Dim pDate As DateTime
            Dim dateMonth As Short
            Dim dateTxt As String = ""
            Dim lDay As Short
            Dim pYear As Short

            'validate date
            If Not utlValidDate(f_date.Text, pDate, lDay, dateMonth, pYear, dateTxt) Then
                AWBMsg(dateTxt, "Date")
                f_date.Focus()
                Exit Sub
            End If

            ' A row with an empty source skips the recalculation. The chart is then redrawn with
            ' the previous array and title.
            If GrdVisible2.Rows(e.RowIndex).Cells("source").Value <> "" Then
                ra = GrdVisible2.Rows(e.RowIndex).Cells("ra").Value
                dec = GrdVisible2.Rows(e.RowIndex).Cells("dec").Value
                ' Only the date part is used; the entered time appears in the title but is not
                ' passed to the calculation. The time zone, daylight saving flag, latitude and
                ' longitude all come from user settings.
                _altAzarray = coord.getAltAzData(pDate, ra, dec, My.Settings.TimeZone, My.Settings.DayLightSaving, My.Settings.latitude, My.Settings.longitude)
                _drawAltAzGraph.plotXYPoints = _altAzarray
                _drawAltAzGraph.Title = "Altitude & Azimuth for Min Altitude of " & f_findMinAlt.Text & " at " & f_date.Text & " " & fTime.Text
                DisplayNotes(e.RowIndex)
            End If

            ' Uses the rise and set times from the last ShowSunRiseSet call, which may belong to a
            ' different date if the date text was changed without recomputing.
            _drawAltAzGraph.DrawChart(srs.sunRiseLocal, srs.sunSetLocal, False)
            GrdVisible2.Rows(e.RowIndex).Selected = True

        Catch ex As Exception
            'Ignore error - sometimes on row enter the row values vanish
        End Try

    End Sub

    ''' <summary>
    ''' The row index is narrowed to Int16, so rows beyond 32767 cannot be passed in.
    ''' </summary>
    Private Sub DisplayNotes(pRowIndex As Int16)
        Try
            txtNotes.Text = GrdVisible2.Rows(pRowIndex).Cells("notes").Value()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try

    End Sub

    ''' <summary>
    ''' calculates and display sun rise & set times
    ''' </summary>
    ''' <param name="pDate"></param>
    ''' <remarks></remarks>
    Private Sub ShowSunRiseSet(ByVal pDate As String)
        Try
            Dim lHours As Integer
            Dim lMins As Integer
            Dim lSecs As Double
            Dim lDate As DateTime
            Dim lDay As Short
            Dim lMonth As Short
            Dim lYear As Short
            Dim dateTxt As String = ""
            Dim solarNoonAm As String = ""
            Dim altitude As Double = 90.8333  ' this low altitude seems (subjectively) to compare best with most online tests

            If Not utlValidDate(pDate, lDate, lDay, lMonth, lYear, dateTxt) Then
                AWBMsg(dateTxt, "Date")
                Exit Sub
            End If

            ' srs is replaced before the check below, so even in the no-rise/no-set case it holds
            ' this date's result.
            srs = sun.CalcSunRiseSet(lDate, altitude, My.Settings.TimeZone, My.Settings.DayLightSaving, My.Settings.latitude, My.Settings.longitude, solarNoonAm)
            ' A non-empty solarNoonAm is taken to mean there is no rise or set on this date. Both
            ' fields then show "None" and formatting is skipped.
            If solarNoonAm <> "" Then
                f_sun_rise.Text = "None"
                f_sun_set.Text = "None"
                Exit Sub
            End If
            'display either UT or Local depending on the user optoin setting

            If My.Settings.PrefTimeDisplay = "U" Then
                decimalToHMS(srs.sunRiseUT, lHours, lMins, lSecs)
                f_sun_rise.Text = String.Format("{0:00}", lHours) & ":" & String.Format("{0:00}", lMins)
                decimalToHMS(srs.sunSetUT, lHours, lMins, lSecs)
                f_sun_set.Text = String.Format("{0:00}", lHours) & ":" & String.Format("{0:00}", lMins)
            Else
                decimalToHMS(srs.sunRiseLocal, lHours, lMins, lSecs)
                f_sun_rise.Text = String.Format("{0:00}", lHours) & ":" & String.Format("{0:00}", lMins)
                decimalToHMS(srs.sunSetLocal, lHours, lMins, lSecs)
                f_sun_set.Text = String.Format("{0:00}", lHours) & ":" & String.Format("{0:00}", lMins)
            End If

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub

#Region "Control Handlers"

    ''' <summary>
    ''' Treats the spinner's value as a day offset: -1 moves the date back one day. The spinner is
    ''' then reset to zero. That reset raises ValueChanged again, and the nested pass adds zero days
    ''' but recomputes the sun times and may rerun the query again.
    ''' </summary>
    Private Sub UpDownDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpDownDate.ValueChanged
        Try

            ' Parses and writes back using the current culture's short date format, so the text
            ' stays in the same format.
            Dim lDate As DateTime = CType(f_date.Text, DateTime)
            lDate = lDate.AddDays(Convert.ToDouble(UpDownDate.Value))
            f_date.Text = lDate.ToShortDateString()
            UpDownDate.Value = 0
            ShowSunRiseSet(f_date.Text)
            If My.Settings.PrefOptionAutoRedrawDateIncDec = "Y" Then
                Call CmdFind_Click(sender, e)
                GrdVisible2.Focus()
            End If

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the picked date into the text field, hides the calendar, recomputes sunrise and
    ''' sunset, and reruns the query when auto-redraw is on.
    ''' </summary>
    Private Sub MonthCalendar_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar.DateSelected
        Try
            f_date.Text = MonthCalendar.SelectionStart.ToShortDateString
            MonthCalendar.Visible = Not (MonthCalendar.Visible)
            ShowSunRiseSet(f_date.Text)
            If My.Settings.PrefOptionAutoRedrawDateIncDec = "Y" Then
                Call CmdFind_Click(sender, e)
                GrdVisible2.Focus()
            End If

            f_date.Focus()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try


    End Sub

    ''' <summary>
    ''' Treats the spinner's value as a minute offset and resets it to zero afterwards. Unlike the
    ''' date spinner, this handler does not rerun the query even when auto-redraw is "Y"; it only
    ''' focuses the grid.
    ''' </summary>
    Private Sub UpDownTime_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpDownTime.ValueChanged
        Try
            ' A fixed date prefix lets the time text parse as a DateTime. Only the time is kept,
            ' so crossing midnight wraps: 23:50 plus 15 minutes gives 00:05.
            Dim lDate As DateTime = CType("1/1/2000 " & fTime.Text, DateTime)
            lDate = lDate.AddMinutes(Convert.ToDouble(UpDownTime.Value))
            fTime.Text = lDate.ToShortTimeString()
            UpDownTime.Value = 0

            If My.Settings.PrefOptionAutoRedrawDateIncDec = "Y" Then
                GrdVisible2.Focus()
            End If

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub


    Private Sub f_findMinAlt_TextChanged(sender As Object, e As EventArgs) Handles f_findMinAlt.TextChanged

    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub

    Private Sub GrdVisible2_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrdVisible2.CellContentClick

    End Sub

    Private Sub MonthCalendar_DateChanged(sender As Object, e As DateRangeEventArgs) Handles MonthCalendar.DateChanged

    End Sub

    Private Sub Frame2_Enter(sender As Object, e As EventArgs)

    End Sub

    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles Label5.Click

    End Sub
#End Region

End Class
End Namespace
