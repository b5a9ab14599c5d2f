' Charts altitude and azimuth for a sky position given as right ascension and declination on a
' chosen date, at the site held in My.Settings. Load fills the fields from the p_ values a caller
' may set, works out sun rise and set for the date, and creates the graph object. drawAll then
' checks the fields, refreshes the sun times, fetches the altitude/azimuth array and hands it to
' the graph. The calendar, the up/down control and the animation timer each rewrite f_date's text,
' then repeat the sun calculation and, on some paths, the draw. srs and srsValid carry the sun
' results into the draw, so DisplaySunRiseSet must run before DrawChart.
Imports System.Reflection

Namespace astro
Public Class frmVisibility


    ''' <summary>
    ''' Object chosen for chart to be plotted for
    ''' </summary>
    ''' <remarks></remarks>
    Public p_ra_hrs, p_ra_mins, p_ra_secs, p_decDegs, p_decMins As Integer
    ''' <summary>
    ''' Defaults to the moment the form object is built, but Load only copies it into f_date when at
    ''' least one coordinate field is non-zero; otherwise Load uses today.
    ''' </summary>
    Public p_date As DateTime = Now
    ''' <summary>
    ''' Only shown in f_object, and only when coordinates were passed in; an object at RA 0h 0m 0s,
    ''' Dec 0° 0' counts as nothing passed, so this text is not shown.
    ''' </summary>
    Public p_object As String = ""

    ''' <summary>
    ''' holds the sun rise/set times after CalcSunRiseSet method called
    ''' </summary>
    ''' <remarks></remarks>
    Dim srs As EvroRio.sun.SunRiseSet
    ''' <summary>
    ''' False when the last sun calculation returned a message. drawAll then turns the night zone
    ''' off, because srs may hold no usable rise and set times for the date.
    ''' </summary>
    Dim srsValid As Boolean = True
    Dim sun As New EvroRio.sun
    ''' <summary>
    ''' Created only in Load, after the sun times are known. Any draw before that reaches a null
    ''' reference, which the caller's Catch reports through UtlErr.
    ''' </summary>
    Private _drawAltAzGraph As ObneFen.altAzGraph
    ''' <summary>
    ''' Starts as a 24 by 3 Single array, but each draw replaces it with whatever getAltAzData
    ''' returns, so this shape only holds until the first draw.
    ''' </summary>
    Private _altAzarray As Array = Array.CreateInstance(GetType(System.Single), 24, 3)
    ''' <summary>
    ''' One shared instance, reused on every draw rather than created per call.
    ''' </summary>
    Dim coord As New EvroRio.coordinates

    ''' <summary>
    ''' draw altitude / azimuth chart - method called from parent form
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub drawExternallyCalledObject()
        ' Reads the on-screen text boxes, not the p_ fields, so a parent that changes p_ values
        ' after Load must also update the text boxes before this call.
        Call drawAll()
    End Sub

    ''' <summary>
    ''' draw alt / az chart 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub drawAll()
        Dim dec, RA As Double
        Dim dt As DateTime
        Dim intDay As Short
        Dim strMsg As String = ""
        Dim intMonth, intYear As Short

        Try

            ' validate fields
            strMsg = ""
            ' Uses Or, not OrElse, so every field is tested. Any empty field stops the draw before
            ' conversion, and focus always goes to RA hours, whichever field was empty.
            If f_ra_hrs.Text = "" Or f_ra_mins.Text = "" Or f_ra_secs.Text = "" _
                Or f_decDegs.Text = "" Or f_decMins.Text = "" Or f_date.Text = "" Then
                EvroRio.messaging.AWBMsg("Fields RA, Dec and Date must be entered", "Date", EvroRio.messaging.msgType.Err_Msg)
                f_ra_hrs.Focus()
                Exit Sub
            End If
            'if value okay then value passed back in call.
            If Not EvroRio.fieldValidation.utlValidDate(f_date.Text, dt, intDay, intMonth, intYear, strMsg) Then
                EvroRio.messaging.AWBMsg(strMsg, "Date", EvroRio.messaging.msgType.Err_Msg)
                f_date.Focus()
                Exit Sub
            End If

            'convert co-ordinates from degrees/mins/seconds to decimal degrees

            Call EvroRio.calculatiions.HMStoDecimal(f_ra_hrs.Text, f_ra_mins.Text, f_ra_secs.Text, RA)
            ' Declination has no seconds field, so 0 is passed as the seconds part.
            Call EvroRio.calculatiions.HMStoDecimal(f_decDegs.Text, f_decMins.Text, 0, dec)

            ' validate dec in range
            If dec > 90 Or dec < -90 Then
                EvroRio.messaging.AWBMsg("Dec must be between -90 and +90", "Dec", EvroRio.messaging.msgType.Err_Msg)
                f_decDegs.Focus()
                Exit Sub
            End If

            'recalculate sun rise & set times and display
            Call DisplaySunRiseSet()

            'get array of alt / azimuth values
            _altAzarray = coord.getAltAzData(dt, RA, dec, My.Settings.TimeZone, My.Settings.DayLightSaving, My.Settings.latitude, My.Settings.longitude)

            'draw graph
            _drawAltAzGraph.plotXYPoints = _altAzarray
            _drawAltAzGraph.Title = "Altitude & Azimuth"
            ' Both conditions must hold. With the box ticked but no sun rise or set found, no
            ' night zone is drawn.
            _drawAltAzGraph.ShowNightZone = chkNightZone.Checked AndAlso srsValid
            _drawAltAzGraph.ShowAltitudeValues = chkShowAltitudeValues.Checked
            _drawAltAzGraph.ShowAltitudeGridLines = chkShowgrid.Checked
            ' Only the chosen style property is set. When neither box is ticked, which the
            ' CheckedChanged handlers allow, the line style is used.
            If chkShowAsBar.Checked Then
                _drawAltAzGraph.drawAsBar = True
            Else
                _drawAltAzGraph.drawAsLine = True
            End If

            ' The local rise and set times are always passed, even when the sun frame shows U.T.
            ' times.
            _drawAltAzGraph.DrawChart(srs.sunRiseLocal, srs.sunSetLocal, False)
            f_ra_hrs.Focus()

        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' draw altitude / azimuth graph
    ''' </summary>
    ''' <remarks>
    ''' Go through object list
    ''' </remarks>
    Public Sub b_draw_graph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_draw_graph.Click
        ' Also called directly by the calendar, up/down and timer handlers, so any change to
        ' drawing must suit those paths too.
        Call drawAll()
    End Sub

    ''' <summary>
    ''' exit form
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub bClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bClose.Click
        Try
            ' Closing raises FormClosed, which stops the animation timer.
            Call KeyExit()
        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' reset object & co-ordinates back to today
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CmdReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReset.Click
        Try
            ' reset fields back to todays date
            f_object.Text = "Enter Co-ordinates & click Draw"
            f_ra_hrs.Text = "0"
            f_ra_mins.Text = "0"
            f_ra_secs.Text = "0"
            f_decDegs.Text = "0"
            f_decMins.Text = "0"
            f_date.Text = EvroRio.fieldValidation.utlGetTodayShortDate  ' already formatted correctly by control
            chkNightZone.Checked = True
            ' Raises chkShowAsBar_CheckedChanged, which clears the line box already. The next line
            ' keeps the two boxes consistent either way.
            chkShowAsBar.Checked = True
            chkShowAsLine.Checked = False
            chkShowAltitudeValues.Checked = True
            chkShowgrid.Checked = True

            ' Recalculates the sun times for the reset date so the sun frame matches it.
            Call DisplaySunRiseSet()
            f_ra_hrs.Focus()
        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' highlight so enter key doesnt change date
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub f_date_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpDownDate.Enter
        Try
            EvroRio.fieldValidation.UtlHighlight()
        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
    Private Sub f_decDegs_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles f_decDegs.Enter
        Try
            EvroRio.fieldValidation.UtlHighlight()
        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
    Private Sub f_decDegs_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles f_decDegs.KeyPress
        ' Asc gives the key's character code. A return of 0 from UtlNumericOnly means the key is
        ' rejected, and Handled = True stops it reaching the box.
        Dim KeyAscii As Short = Asc(e.KeyChar)
        Try
            ' allow negatives
            If EvroRio.fieldValidation.UtlNumericOnly(KeyAscii, True) = 0 Then
                e.Handled = True
            Else
                e.Handled = False
            End If
        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub
    Private Sub f_decDegs_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles f_decDegs.Leave
        Try
            ' The empty case becomes "0" first, so val_nbr_range never sees an empty string. On
            ' failure, focus returns to the field. While CausesValidation is off (frmMDI's
            ' re-activation guard) these Leave checks are skipped, so each message shows once.
            If f_decDegs.Text = "" Then
                f_decDegs.Text = "0"
            End If
            If f_decDegs.CausesValidation AndAlso Not EvroRio.fieldValidation.val_nbr_range("Dec degrees", -90, 90, f_decDegs.Text) Then
                f_decDegs.Focus()
            End If
        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub
    Private Sub f_decMins_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles f_decMins.Enter
        Try
            EvroRio.fieldValidation.UtlHighlight()
        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
    Private Sub f_decMins_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles f_decMins.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        Try
            ' allow negatives
            If EvroRio.fieldValidation.UtlNumericOnly(KeyAscii, True) = 0 Then
                e.Handled = True
            Else
                e.Handled = False
            End If
        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub
    ''' <summary>
    ''' Accepted range is 0 to 59; blank becomes "0" before the range check.
    ''' </summary>
    Private Sub f_decMins_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles f_decMins.Leave
        Try
            If f_decMins.Text = "" Then
                f_decMins.Text = "0"
            End If
            If f_decMins.CausesValidation AndAlso Not EvroRio.fieldValidation.val_nbr_range("Dec minutes", 0, 59, f_decMins.Text) Then
                f_decMins.Focus()
            End If
        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub
    Private Sub f_ra_hrs_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles f_ra_hrs.Enter
        Try
            EvroRio.fieldValidation.UtlHighlight()
        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
    Private Sub f_ra_hrs_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles f_ra_hrs.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        Try
            ' RA hours is the only numeric field here that passes False to UtlNumericOnly.
            If EvroRio.fieldValidation.UtlNumericOnly(KeyAscii, False) = 0 Then
                e.Handled = True
            Else
                e.Handled = False
            End If
        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub
    ''' <summary>
    ''' Accepted range is 0 to 23; blank becomes "0" first, and a failing value takes focus back to
    ''' the field.
    ''' </summary>
    Private Sub f_ra_hrs_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles f_ra_hrs.Leave
        Try
            If f_ra_hrs.Text = "" Then
                f_ra_hrs.Text = "0"
            End If
            If f_ra_hrs.CausesValidation AndAlso Not EvroRio.fieldValidation.val_nbr_range("RA Hours", 0, 23, f_ra_hrs.Text) Then
                f_ra_hrs.Focus()
            End If
        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, MethodInfo.GetCurrentMethod.Name)
        End Try

    End Sub
    Private Sub f_ra_mins_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles f_ra_mins.Enter
        Try
            EvroRio.fieldValidation.UtlHighlight()
        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub
    Private Sub f_ra_mins_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles f_ra_mins.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        Try
            ' allow negatives
            If EvroRio.fieldValidation.UtlNumericOnly(KeyAscii, True) = 0 Then
                e.Handled = True
            Else
                e.Handled = False
            End If
        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub
    ''' <summary>
    ''' Accepted range is 0 to 59, with the same blank-to-zero step as the other Leave handlers.
    ''' </summary>
    Private Sub f_ra_mins_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles f_ra_mins.Leave
        Try
            If f_ra_mins.Text = "" Then
                f_ra_mins.Text = "0"
            End If
            If f_ra_mins.CausesValidation AndAlso Not EvroRio.fieldValidation.val_nbr_range("RA Mins", 0, 59, f_ra_mins.Text) Then
                f_ra_mins.Focus()
            End If
        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub
    Private Sub f_ra_secs_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles f_ra_secs.Enter
        Try
            EvroRio.fieldValidation.UtlHighlight()
        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub
    Private Sub f_ra_secs_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles f_ra_secs.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        Try
            ' allow negatives
            If EvroRio.fieldValidation.UtlNumericOnly(KeyAscii, True) = 0 Then
                e.Handled = True
            Else
                e.Handled = False
            End If
        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub
    ''' <summary>
    ''' Accepted range is 0 to 59. Seconds are whole numbers here, though HMStoDecimal receives them
    ''' as text.
    ''' </summary>
    Private Sub f_ra_secs_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles f_ra_secs.Leave
        Try
            If f_ra_secs.Text = "" Then
                f_ra_secs.Text = "0"
            End If
            If f_ra_secs.CausesValidation AndAlso Not EvroRio.fieldValidation.val_nbr_range("RA seconds", 0, 59, f_ra_secs.Text) Then
                f_ra_secs.Focus()
            End If
        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub
    Private Sub frmVisibility_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            ' Stops the timer first so a tick cannot act on the closed form's controls.
            tmrAnimate.Enabled = False
            ' re-establish startup MDI form
            frmMDI.RestablishMDILogo()
        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub frmVisibility_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dt As DateTime
        Dim intDay, intMonth, intYear As Integer
        Dim strMsg As String = ""

        Try

            ' Centre form
            Call frmMDI.utlCenterForm(Me, True)

            ' set today's date
            f_date.Text = EvroRio.fieldValidation.utlGetTodayShortDate  ' already formatted correctly by control

            ' set title for sun rise / set
            If My.Settings.PrefTimeDisplay = "U" Then
                FrameTime.Text = "Sun Rise && Set U.T."
            Else
                FrameTime.Text = "Sun Rise && Set Local"
            End If

            ' if co-ordintes passed in then set readonly description field to object
            If p_ra_hrs <> 0 Or p_ra_mins <> 0 Or p_ra_secs <> 0 Or p_decDegs <> 0 Or p_decMins <> 0 Then
                f_object.Text = "Co-ordinates for " & p_object
                f_ra_hrs.Text = p_ra_hrs.ToString
                f_ra_mins.Text = p_ra_mins.ToString
                f_ra_secs.Text = p_ra_secs.ToString
                f_decDegs.Text = p_decDegs.ToString
                f_decMins.Text = p_decMins.ToString
                f_date.Text = p_date.ToShortDateString
            Else
                f_object.Text = "Enter co-ordinates & click draw"
                f_ra_hrs.Text = "0"
                f_ra_mins.Text = "0"
                f_ra_secs.Text = "0"
                f_decDegs.Text = "0"
                f_decMins.Text = "0"
            End If

            ' check current date
            ' if value okay then value passed back in call.
            If Not EvroRio.fieldValidation.utlValidDate(Today, dt, intDay, intMonth, intYear, strMsg) Then
                EvroRio.messaging.AWBMsg(strMsg, "Date", EvroRio.messaging.msgType.Err_Msg)
                Exit Sub
            End If

            If My.Settings.PrefTimeDisplay = "U" Then
                FrameTime.Text = "Sun Rise && Set U.T."
            Else
                FrameTime.Text = "Sun Rise && Set Local"
            End If

            ' Set up sun rise and set times, only need to do once can always display for different days
            Call DisplaySunRiseSet()

            ' create the altitude graph object used by the draw methods
            _drawAltAzGraph = New ObneFen.altAzGraph(Me.altAzGraph, "Altitude / Azimuth", My.Settings.Colour_AltAzBorderLineColour,
                              My.Settings.Colour_AltAzGphBackground, My.Settings.Colour_AltAzGph3DBorder, My.Settings.Colour_AltAzGraphDataLines,
                              My.Settings.Colour_AltAzGraphContainerBackgroundStart, My.Settings.Colour_AltAzGraphContainerBackgroundEnd,
                              My.Settings.Colour_AltAzGraphNight, My.Settings.Colour_AltAzAltLabelColour)
            ' Starts the chart empty with the current sun times. Data points are supplied later by
            ' drawAll.
            _drawAltAzGraph.InitChart(srs.sunRiseLocal, srs.sunSetLocal, False)
            f_ra_hrs.Focus()

        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Public so a parent form can close this form the same way the Close button does.
    ''' </summary>
    Public Sub KeyExit()
        Try
            Me.Close()
        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub
    ''' <summary>
    ''' calculate sun rise & set times for date selected
    ''' </summary>
    ''' <remarks>
    ''' NB Server time set ok?
    ''' </remarks>
    Private Sub DisplaySunRiseSet()
        Dim intHrs, intMins, intDay, intMonth As Integer
        Dim intSecs As Double
        Dim strMsg As String = ""
        Dim dtSelectedDate As DateTime, intYr As Integer
        Dim strMsg1 As String = ""

        'validate date
        'if value okay then value passed back in call.
        Try

            If Not EvroRio.fieldValidation.utlValidDate(f_date.Text, dtSelectedDate, intDay, intMonth, intYr, strMsg) Then
                EvroRio.messaging.AWBMsg(strMsg, "Date", EvroRio.messaging.msgType.Err_Msg)
                Exit Sub
            End If

            ' The message comes back through strMsg1. Any non-empty message means no rise or set
            ' was found for the date and site.
            srs = sun.CalcSunRiseSet(dtSelectedDate, 90.8333, My.Settings.TimeZone, My.Settings.DayLightSaving, My.Settings.latitude, My.Settings.longitude, strMsg1)
            srsValid = (strMsg1 = "")
            If Not srsValid Then
                ' The boxes show "None" and srs is left as CalcSunRiseSet returned it. drawAll
                ' reads srsValid and hides the night zone.
                f_sun_rise.Text = "None"
                f_sun_set.Text = "None"
                Exit Sub
            End If

            ' time displayed in preferred way & assume entered in preferred time format U or Local
            If My.Settings.PrefTimeDisplay = "U" Then

                'assign to hrs & mins needed as variables passed as ByRef
                EvroRio.calculatiions.decimalToHMS(srs.sunRiseUT, intHrs, intMins, intSecs)
                ' Seconds are dropped, not rounded; hours 6 and minutes 5 show as "06:05".
                f_sun_rise.Text = intHrs.ToString("00") & ":" & intMins.ToString("00")

                EvroRio.calculatiions.decimalToHMS(srs.sunSetUT, intHrs, intMins, intSecs)
                f_sun_set.Text = intHrs.ToString("00") & ":" & intMins.ToString("00")
            Else

                EvroRio.calculatiions.decimalToHMS(srs.sunRiseLocal, intHrs, intMins, intSecs)
                f_sun_rise.Text = intHrs.ToString("00") & ":" & intMins.ToString("00")

                EvroRio.calculatiions.decimalToHMS(srs.sunSetLocal, intHrs, intMins, intSecs)
                f_sun_set.Text = intHrs.ToString("00") & ":" & intMins.ToString("00")
            End If

        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub MonthCalendar_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar.DateSelected
        Try
            f_date.Text = MonthCalendar.SelectionStart.ToShortDateString
            ' The calendar is showing when a date is picked from it, so toggling hides it again.
            MonthCalendar.Visible = Not (MonthCalendar.Visible)
            DisplaySunRiseSet()
            ' Redraws only when the setting is exactly "Y"; otherwise only the sun times change
            ' and the plot stays on the old date.
            If My.Settings.PrefOptionAutoRedrawDateIncDec = "Y" Then
                Call b_draw_graph_Click(sender, e)
            End If
            f_date.Focus()
        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub cmdShowMonthView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowMonthView.Click
        Try
            ' The same button both opens and closes the calendar.
            MonthCalendar.Visible = Not (MonthCalendar.Visible)
        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub


    Private Sub UpDownDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpDownDate.ValueChanged
        Try
            Dim dte As Date
            ' Parses and writes with the current culture, so the text round-trips through
            ' ToShortDateString. Text that will not parse throws, and UtlErr reports it.
            dte = CDate(f_date.Text)
            ' The control's value acts as a day offset. A click up from 0 gives 1, so the date
            ' moves on one day.
            dte = dte.AddDays(Convert.ToDouble(UpDownDate.Value))
            f_date.Text = dte.ToShortDateString
            ' Setting 0 raises ValueChanged again. That second run adds 0 days, then repeats the
            ' sun calculation and any redraw for the same date.
            UpDownDate.Value = 0
            Call DisplaySunRiseSet()
            If My.Settings.PrefOptionAutoRedrawDateIncDec = "Y" Then
                Call b_draw_graph_Click(sender, e)
            End If
        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub chkShowAsBar_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowAsBar.CheckedChanged
        Try
            ' Only unchecking the other box is done, so the two boxes can both end up cleared.
            If chkShowAsBar.Checked Then
                chkShowAsLine.Checked = False
            End If
        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub chkShowAsLine_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowAsLine.CheckedChanged
        Try
            If chkShowAsLine.Checked Then
                chkShowAsBar.Checked = False
            End If
        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub cmdAnimate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnimate.Click
        Try
            ' Starting and stopping use the same button; its caption shows what the next click
            ' will do.
            tmrAnimate.Enabled = Not (tmrAnimate.Enabled)
            If tmrAnimate.Enabled Then
                cmdAnimate.Text = "STOP"
            Else
                cmdAnimate.Text = "Animate by Day"
            End If
        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub tmrAnimate_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrAnimate.Tick
        Try
            Dim dte As Date
            dte = CDate(f_date.Text)
            ' Each tick moves one day forward and always redraws, whatever
            ' PrefOptionAutoRedrawDateIncDec holds.
            dte = dte.AddDays(1)
            f_date.Text = dte.ToShortDateString
            Call DisplaySunRiseSet()
            ' drawAll runs its full validation on each tick. An empty field shows an error message
            ' on every tick until the timer is stopped.
            Call b_draw_graph_Click(sender, e)
        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub f_ra_hrs_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles f_ra_hrs.TextChanged

    End Sub

    Private Sub f_decDegs_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles f_decDegs.TextChanged

    End Sub

    Private Sub MonthCalendar_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar.DateChanged

    End Sub
End Class
End Namespace
