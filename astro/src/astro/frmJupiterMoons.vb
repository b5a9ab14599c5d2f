' Shows the four large moons of Jupiter in two ways: a month chart of hourly positions drawn into
' two picture boxes (days 1-16 and 17 onward), and a timer-driven animation at 15-minute steps.
' Every position comes from CalcTimePosition, which turns a date and time into an elongation, a
' latitude and an event code for each moon. CalculateMonthsData and StartStopAnimation fill the
' per-moon arrays, and PlotMonthsData and DrawAnimation read them back. ShowDaysEvents recomputes
' positions minute by minute to list events in a grid. The bitmaps created in Load are shared by
' all drawing methods and are disposed in FormClosing, so no drawing may run once closing starts.
Imports EvroRio.fieldValidation
Imports EvroRio.messaging
Imports ObneFen

Namespace astro
''' <summary>
''' Display the moons of Jupiter for a month and orbits for a shorter period
''' Reference:
''' For the equations used for the generation of the events refer to:
''' Jean Meeus, `Astronomical Formulae for Calculators'
''' Published by Willmann-Bell, Inc.
''' </summary>
Public Class frmJupiterMoons

    ''' <summary>
    ''' Last Y position of the mouse over either month panel. MouseMove saves it because the Click
    ''' handler's EventArgs carry no position, and picGraph_Click turns it into a day number.
    ''' </summary>
    Private gpicGraphMouseY As Short

    '1 picbox for each of the 2 halves of the month
    Private _picGraph As List(Of PictureBox) = New List(Of PictureBox)

    ''' <summary>
    ''' Backing bitmaps for the two month panels, with index 0 and 1 matching _picGraph.
    ''' DrawDayBoundaries paints the day rows into them and PlotMonthsData draws the traces on top,
    ''' so both must be created in Load before either method runs.
    ''' </summary>
    Private bmp(2) As Bitmap
    ''' <summary>
    ''' Current animation frame. DrawAnimation replaces it with a fresh bitmap on each frame and
    ''' disposes the previous one only after the new frame is on screen.
    ''' </summary>
    Private bmpAnimate As Bitmap
    ''' <summary>
    ''' Scale strip painted once by DrawAnimationBoundary during Load.
    ''' </summary>
    Private bmpPicAxis As Bitmap

    'array with all of data needed to plot the monthly view
    Structure SatelliteMonthData
        ''' <summary>
        ''' Indexed by day (1-31) and hour (0-23), in the same units CalcTimePosition returns. Row 0
        ''' and the extra bounds allocated in Load are never written.
        ''' </summary>
        Dim Elongation As Single(,)
        ''' <summary>
        ''' Event code for each day and hour, using the NO_EVENT to SHADOW_START values below.
        ''' </summary>
        Dim WhatsUp As Byte(,)
    End Structure

    ''' <summary>
    ''' Elongation that maps to half the animation width. StartStopAnimation sets gOrbitTwips =
    ''' picAnim.Width / 2 / gmaxElong, so with a 526-pixel box one unit is 263 / 26.3 = 10 pixels.
    ''' </summary>
    Private Const gmaxElong As Single = 26.3
    ''' <summary>
    ''' These event codes also serve as indices into WhatsUpDescr and as the cases in DecodeEvent.
    ''' WhatsUpDescr is filled with literal indices in Load, so the numbers cannot change on their
    ''' own.
    ''' </summary>
    Const NO_EVENT As Short = 0
    ''' <summary>
    ''' CalcTimePosition writes these codes in a fixed order, and later checks overwrite earlier
    ''' ones. A moment that meets several conditions is therefore reported as occultation over
    ''' eclipse, eclipse over shadow, and shadow over transit.
    ''' </summary>
    Const OCCULTATION_START As Short = 1
    Const ECLIPSE_START As Short = 2
    Const TRANSIT_START As Short = 3
    Const SHADOW_START As Short = 4

    ''' <summary>
    ''' Grid text for each event code. ShowDaysEvents indexes it directly with the nonzero codes
    ''' CalcTimePosition returns, so indices 1-4 must stay aligned with the constants above.
    ''' </summary>
    Private WhatsUpDescr() As String

    'colors
    Dim CallistoColour As Color = Color.Magenta
    Dim GanymedeColour As Color = Color.Blue
    Dim EuropaColour As Color = Color.Green
    Dim IOColour As Color = Color.Red

    ''' <summary>
    ''' JupiterColour fills the central band of each month panel, and axisColour draws the animation
    ''' scale. The four moon colours above are shared by the month chart, the animation and DrawKey,
    ''' so changing one recolours all three.
    ''' </summary>
    Dim JupiterColour As Color = Color.Yellow
    Dim axisColour As Color = Color.Red

    ''' <summary>
    ''' Month data for each moon. CalculateMonthsData fills it, and GetElongLimits and
    ''' PlotMonthsData read it.
    ''' </summary>
    Private IoData As SatelliteMonthData
    Private EuropaData As SatelliteMonthData
    Private GanymedeData As SatelliteMonthData
    Private CallistoData As SatelliteMonthData
    ''' <summary>
    ''' Pixel width of the vertical band that stands for Jupiter. DrawDayBoundaries centres it in
    ''' each month panel.
    ''' </summary>
    Const JUPITERWIDTH As Short = 8

    Const DISP_EVENT_ARRAY_SIZE As Short = 200

    'orbit animation stuff
    Structure SatelliteAnimationData
        ''' <summary>
        ''' One entry for each 15-minute point, with indices 0 to gAnimatePoints, filled by
        ''' StartStopAnimation.
        ''' </summary>
        Dim Elongation As Single()
        ''' <summary>
        ''' DrawAnimation negates entries in place for the binocular view.
        ''' </summary>
        Dim Latitude As Single()
        Dim WhatsUp As Byte()
    End Structure

    Private IoAnim As SatelliteAnimationData
    Private EuropaAnim As SatelliteAnimationData
    Private GanymedeAnim As SatelliteAnimationData
    Private CallistoAnim As SatelliteAnimationData
    ''' <summary>
    ''' Minutes between animation points. StartStopAnimation and DrawAnimation both step the clock
    ''' by this amount, so the displayed time matches the stored point only while both keep using
    ''' it.
    ''' </summary>
    Const ANIMATIONSTEP As Short = 15
    ''' <summary>
    ''' Index of the last point, set to For hours × 4 and at least 1. gCurrAnimatePoint runs from 0
    ''' up to it and is advanced by the timer or by the Step button.
    ''' </summary>
    Private gAnimatePoints As Short
    Private gCurrAnimatePoint As Short
    ''' <summary>
    ''' Pixels for each unit of elongation in the animation. It is set each time an animation starts
    ''' and is used for both the horizontal and the vertical offsets.
    ''' </summary>
    Private gOrbitTwips As Double
    ''' <summary>
    ''' These are the date and start hour of point 0, saved when an animation starts.
    ''' </summary>
    Private gAnimStartDate As Date
    Private gAnimStartHour As Integer

    ''' <summary>
    ''' Used only for LastDayinMonth, which bounds every day loop in the month view and the event
    ''' list.
    ''' </summary>
    Private cal As New EvroRio.calendar
    ''' <summary>
    ''' Shared drawing helper. PlotMonthsData sets its AWBCurrentX/AWBCurrentY properties without
    ''' drawing at the start of each panel and across occultations and eclipses, and calls
    ''' AWBDrawLineTo everywhere else.
    ''' </summary>
    Private drg As New ObneFen.drawGraphics

    ''' <summary>
    ''' Form load code
    ''' </summary>
    ''' <param name="sender">Form</param>
    ''' <param name="e">Nothing</param>
    Private Sub frmJupiterMoons_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Bounds are inclusive, so (32, 24) allows the day 1-31 by hour 0-23 indexing used by
            ' CalculateMonthsData. WhatsUp is one day smaller but still covers day 31.
            ReDim IoData.Elongation(32, 24)
            ReDim IoData.WhatsUp(31, 24)
            ReDim EuropaData.Elongation(32, 24)
            ReDim EuropaData.WhatsUp(31, 24)
            ReDim GanymedeData.Elongation(32, 24)
            ReDim GanymedeData.WhatsUp(31, 24)
            ReDim CallistoData.Elongation(32, 24)
            ReDim CallistoData.WhatsUp(31, 24)

            ' Indices 0-9. Entry 0 stays Nothing because ShowDaysEvents never looks up code 0.
            ReDim WhatsUpDescr(9)

            ' add pictureboxes to collection of pictureboxes
            _picGraph.Clear()
            ' Position in the list is the panel index: 0 holds days 1-16 and 1 holds the rest.
            ' PlotMonthsData and picGraph_Click rely on this order.
            _picGraph.Add(picGraph_0)
            _picGraph.Add(picGraph_1)

            ' The bitmaps are sized once from the controls here. They must exist before
            ' DrawAnimationBoundary and CalcAndDrawPositions draw into them at the end of Load.
            bmp(0) = New Bitmap(_picGraph(0).Width, _picGraph(0).Height)
            bmp(1) = New Bitmap(_picGraph(1).Width, _picGraph(1).Height)
            bmpAnimate = New Bitmap(picAnim.Width, picAnim.Height)
            bmpPicAxis = New Bitmap(PicAxis.Width, PicAxis.Height)

            ' Index equals the event code from CalcTimePosition; for example, code 3
            ' (TRANSIT_START) is listed as Trn Start.
            WhatsUpDescr(1) = "Occ Start"
            WhatsUpDescr(2) = "Ecl Start"
            WhatsUpDescr(3) = "Trn Start"
            WhatsUpDescr(4) = "Shd Start"
            WhatsUpDescr(5) = "Occ Finish"
            WhatsUpDescr(6) = "Ecl Finish"
            WhatsUpDescr(7) = "Trn Finish"
            WhatsUpDescr(8) = "Shd Finish"

            frmMDI.utlCenterForm(Me, True)

            ' set combobox to default view
            CmbView.SelectedIndex = 0

            TxtDate.Text = utlGetTodayShortDate()

            ' orbit animation stuff
            txtAnimateStartHr.Text = TimeOfDay.ToString("HH")
            ' Default run of 72 hours, which is 288 points of 15 minutes. Setting UpDownHours
            ' raises its ValueChanged, and that handler writes the same 72 back into the text box.
            txtAnimateForHr.Text = "72"
            UpDownHours.Value = 72
            ' draw the axis for the Orbit animation tab
            DrawAnimationBoundary()

            ' draw the events screen
            CalcAndDrawPositions()

        Catch ex As Exception
            UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

    ''' <summary>
    ''' Handle changes to start time, input is in decimal form
    ''' </summary>
    ''' <param name="sender">UpDownStartTime numeric up down (handles)</param>
    ''' <param name="e">Nothing</param>
    Private Sub UpDownStartTime_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpDownStartTime.ValueChanged
        Try
            ' The spinner acts as a change amount. Its value after a click is added to the hour
            ' text and then reset to 0, so the spinner itself never builds up a total. The reset
            ' raises ValueChanged again, and that call adds 0. Text that CDbl cannot parse raises
            ' an error, which UtlErr logs.
            txtAnimateStartHr.Text = CDbl(txtAnimateStartHr.Text) + CDbl(UpDownStartTime.Value)
            UpDownStartTime.Value = 0
            ' Wraps around the day: 23 + 1 = 24 becomes 0, and 0 - 1 = -1 becomes 23.
            If CDbl(txtAnimateStartHr.Text) > 23 Then
                txtAnimateStartHr.Text = 0
            End If
            If CDbl(txtAnimateStartHr.Text) < 0 Then
                txtAnimateStartHr.Text = 23
            End If
        Catch ex As Exception
            UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Handle changes to hours for orbit, input is in decimal form
    ''' </summary>
    ''' <param name="sender">number of hours numeric up down (handles)</param>
    ''' <param name="e">Nothing</param>
    Private Sub UpDownHours_ValueChanged(sender As System.Object, e As System.EventArgs) Handles UpDownHours.ValueChanged
        Try
            ' Keeps the For-hours text in step with the spinner. StartStopAnimation and
            ' cmdCalcPositions_Click read the text, not the spinner.
            txtAnimateForHr.Text = UpDownHours.Value
        Catch ex As Exception
            UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub


    ''' <summary>
    ''' MonthCalendar DateSelected event handler
    ''' </summary>
    ''' <param name="sender">MonthCalendar</param>
    ''' <param name="e">DateRangeEventArgs</param>
    Private Sub MonthCalendar_DateSelected1(sender As System.Object, e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar.DateSelected
        Try
            ' Selecting a date toggles the calendar back off after cmdShowMonthView_Click showed
            ' it. When the auto-redraw setting is Y, it also recalculates everything for the new
            ' date through cmdCalcPositions_Click.
            TxtDate.Text = MonthCalendar.SelectionStart.ToShortDateString
            MonthCalendar.Visible = Not MonthCalendar.Visible
            If My.Settings.PrefOptionAutoRedrawDateIncDec = "Y" Then
                cmdCalcPositions_Click(sender, e)
            End If
            TxtDate.Focus()
        Catch ex As Exception
            UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' MonthCalendar DateChanged event handler
    ''' </summary>
    ''' <param name="sender">MonthCalendar</param>
    ''' <param name="e">DateRangeEventArgs</param>
    Private Sub MonthCalendar_DateChanged(sender As System.Object, e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar.DateChanged
    End Sub

    ''' <summary>
    ''' MonthCalendar DateSelected event handler
    ''' </summary>
    ''' <param name="sender">MonthCalendar</param>
    ''' <param name="e">DateRangeEventArgs</param>
    Private Sub MonthCalendar_DateSelected(sender As System.Object, e As System.Windows.Forms.DateRangeEventArgs)
        Try
            TxtDate.Text = MonthCalendar.SelectionStart.ToShortDateString
            MonthCalendar.Visible = Not MonthCalendar.Visible
            TxtDate.Focus()
        Catch ex As Exception
            UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Handle Up Down buttons for the date
    ''' </summary>
    ''' <param name="sender">UpDownDate numeric up down (handles)</param>
    ''' <param name="e">Nothing</param>
    Private Sub UpDownDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpDownDate.ValueChanged
        Try
            ' Same pattern as UpDownStartTime: the spinner value is added as days and then reset
            ' to 0. Adding 1 to the last day of a month gives the 1st of the next month, so a
            ' redraw moves the month charts on. Text that CDate cannot parse raises an error,
            ' which UtlErr logs.
            Dim tDBDate As Date = CDate(TxtDate.Text)
            tDBDate = tDBDate.AddDays(UpDownDate.Value)
            TxtDate.Text = tDBDate.ToShortDateString
            UpDownDate.Value = 0
            If My.Settings.PrefOptionAutoRedrawDateIncDec = "Y" Then
                cmdCalcPositions_Click(sender, e)
            End If
        Catch ex As Exception
            UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub


    ''' <summary>
    ''' Form closing code
    ''' </summary>
    ''' <param name="sender">Form</param>
    ''' <param name="e">FormclosingEventargs</param>
    Private Sub frmJupiterMoons_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Try

            ' clear arrays
            IoData.Elongation = Nothing
            IoData.WhatsUp = Nothing
            EuropaData.Elongation = Nothing
            EuropaData.WhatsUp = Nothing
            GanymedeData.Elongation = Nothing
            GanymedeData.WhatsUp = Nothing
            CallistoData.Elongation = Nothing
            CallistoData.WhatsUp = Nothing

            ' clear orbit animation stuff
            IoAnim.Elongation = Nothing
            IoAnim.Latitude = Nothing
            IoAnim.WhatsUp = Nothing
            EuropaAnim.Elongation = Nothing
            EuropaAnim.Latitude = Nothing
            EuropaAnim.WhatsUp = Nothing
            GanymedeAnim.Elongation = Nothing
            GanymedeAnim.Latitude = Nothing
            GanymedeAnim.WhatsUp = Nothing
            CallistoAnim.Elongation = Nothing
            CallistoAnim.Latitude = Nothing
            CallistoAnim.WhatsUp = Nothing

            WhatsUpDescr = Nothing

            bmp(0).Dispose()
            bmp(1).Dispose()
            bmpAnimate.Dispose()
            bmpPicAxis.Dispose()

        Catch ex As Exception
            UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

    ''' <summary>
    ''' Form closed code; restore the MDI logo
    ''' </summary>
    ''' <param name="sender">Form</param>
    ''' <param name="e">FormClosedEventArgs</param>
    Private Sub frmJupiterMoons_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        Try
            frmMDI.RestablishMDILogo()
        Catch ex As Exception
            UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

    ''' <summary>
    ''' Keyboard function key handle, form close
    ''' </summary>
    Public Sub KeyExit()
        Try
            TmrAnimate.Enabled = False 'stop animating before exiting the window
            Me.Close()
        Catch ex As Exception
            UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

    ''' <summary>
    ''' CLOSE button click
    ''' </summary>
    ''' <param name="sender">Command button</param>
    ''' <param name="e">nothing</param>
    Private Sub b_close_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles b_close.Click
        Try
            TmrAnimate.Enabled = False 'stop animating before exiting the window
            KeyExit()
        Catch ex As Exception
            UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Callisto checkbox leave
    ''' </summary>
    ''' <param name="sender">CheckBox</param>
    ''' <param name="e">EventArgs</param>
    Private Sub chkDisplayCallisto_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDisplayCallisto.Leave
        Try
            ' Moves focus back to the date box only when the second tab (index 1) is selected and
            ' the form's Name is f_date.
            If TabJupiter.SelectedIndex = 1 And Me.Name = "f_date" Then TxtDate.Focus()
        Catch ex As Exception
            UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' StepButton click for orbit animation, draw single step or pause animation
    ''' </summary>
    ''' <param name="sender">StepButton</param>
    ''' <param name="e">EventArgs</param>
    Private Sub cmdPauseStepAnimation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPauseStepAnimation.Click
        ' The button caption works as its state: it reads Pa&use while the timer runs and S&tep
        ' once paused. Clicking while it runs stops the timer and switches the button to stepping.
        Try

            ' if text = 'Pause' then we are stepping
            If cmdPauseStepAnimation.Text = "Pa&use" Then
                ' set step button to pause
                cmdPauseStepAnimation.Text = "S&tep"
                ' stop animating
                TmrAnimate.Enabled = False

            Else ' text = step, so pause
                ' In step mode, each click advances one 15-minute point and redraws that frame.
                ' After the last point, the next click restores the Start and Pause captions and
                ' makes the hour boxes editable again.
                If gCurrAnimatePoint < gAnimatePoints Then
                    ' increment pointer
                    gCurrAnimatePoint = gCurrAnimatePoint + 1
                    DrawAnimation(gmaxElong, gOrbitTwips)
                Else
                    cmdPauseStepAnimation.Text = "Pa&use"
                    cmdStartStopAnimation.Text = "&Start"
                    txtAnimateStartHr.Enabled = True
                    txtAnimateForHr.Enabled = True
                    TmrAnimate.Enabled = True
                    TxtDate.Focus()
                    cmdPauseStepAnimation.Enabled = False
                End If
            End If
        Catch ex As Exception
            UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

    ''' <summary>
    ''' Calendar date reset click
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub CmdReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdReset.Click

        Try
            ' Restores the same defaults as Load (today, view 0, the current hour, 72 hours). It
            ' then redraws through cmdCalcPositions_Click, which validates the date first.
            TxtDate.Text = utlGetTodayShortDate()
            MonthCalendar.TodayDate = Now

            CmbView.SelectedIndex = 0   ' binocular view

            txtAnimateStartHr.Text = TimeOfDay.ToString("HH")
            txtAnimateForHr.Text = "72"
            cmdCalcPositions_Click(sender, e)

            TxtDate.Focus()

        Catch ex As Exception
            UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod.Name)
        End Try


    End Sub

    ''' <summary>
    ''' Show month view button click
    ''' </summary>
    ''' <param name="sender">MonthViewButton</param>
    ''' <param name="e">EventArgs</param>
    Private Sub cmdShowMonthView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdShowMonthView.Click

        Try
            ' Toggles the calendar. Picking a date in it toggles the calendar again through
            ' MonthCalendar_DateSelected1.
            MonthCalendar.Visible = Not MonthCalendar.Visible

        Catch ex As Exception
            UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub


    ''' <summary>
    ''' Start / Stop animation button clicked, get START HR and FOR HRS and other validations
    ''' set up the array of elong and lat etc;
    ''' call again to pause / start animation
    ''' </summary>
    ''' <param name="sender">cmdStartAnimation</param>
    ''' <param name="e">EventArgs</param>
    Private Sub cmdStartStopAnimation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdStartStopAnimation.Click
        Try
            StartStopAnimation()

        Catch ex As Exception
            UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

    ''' <summary>
    ''' Start / Stop animation button clicked, get START HR and FOR HRS and other validations
    ''' set up the array of elong and lat etc;
    ''' call again to pause / start animation
    ''' </summary>
    ''' <remarks>Start or stop animation process</remarks>
    Private Sub StartStopAnimation()
        Try

            Dim i As Integer
            Dim mIOLat As Single, mIOElong As Single
            Dim mIOEvent As Byte

            Dim mEuropaLat As Single
            Dim mEuropaElong As Single
            Dim mEuropaEvent As Byte

            Dim mGanLat As Single
            Dim mGanElong As Single
            Dim mGanEvent As Byte

            Dim mCallLat As Single
            Dim mCallElong As Single
            Dim mCallEvent As Byte

            Dim mDateTime As Date

            ' Both hour boxes must be filled before starting or stopping. The numeric conversions
            ' further on would fail on blank text.
            If txtAnimateStartHr.Text = "" Or txtAnimateForHr.Text = "" Then
                Call AWBMsg("Start and For hours must both be entered", "", msgType.infoMsg)
                Return
            End If

            ' The caption decides the branch: &Start builds all point data and starts the timer,
            ' and &Stop resets the controls. Any other caption does nothing.
            If cmdStartStopAnimation.Text = "&Start" Then

                ' STARTING ANIMATION
                cmdPauseStepAnimation.Text = "Pa&use"
                cmdPauseStepAnimation.Enabled = True
                cmdStartStopAnimation.Text = "&Stop"
                txtAnimateStartHr.Enabled = False
                txtAnimateForHr.Enabled = False

                picAnim.Refresh()

                utlChangeCursor(cursorType.cursorHourGlass)

                ' start new global pointer
                gAnimatePoints = txtAnimateForHr.Text * 4
                If gAnimatePoints = 0 Then gAnimatePoints = 1
                gCurrAnimatePoint = 0
                ' 15min * gAnimatePoints = duration of orbit
                ReDim IoAnim.Elongation(gAnimatePoints)
                ReDim IoAnim.Latitude(gAnimatePoints)
                ReDim IoAnim.WhatsUp(gAnimatePoints)
                ReDim EuropaAnim.Elongation(gAnimatePoints)
                ReDim EuropaAnim.Latitude(gAnimatePoints)
                ReDim EuropaAnim.WhatsUp(gAnimatePoints)
                ReDim GanymedeAnim.Elongation(gAnimatePoints)
                ReDim GanymedeAnim.Latitude(gAnimatePoints)
                ReDim GanymedeAnim.WhatsUp(gAnimatePoints)
                ReDim CallistoAnim.Elongation(gAnimatePoints)
                ReDim CallistoAnim.Latitude(gAnimatePoints)
                ReDim CallistoAnim.WhatsUp(gAnimatePoints)

                Dim mIntDD As Integer = -1
                Dim mIntMM As Integer = -1
                Dim mIntYY As Integer = -1
                Dim mError As String = ""

                ' pick up date eg
                If Not utlValidDate(TxtDate.Text, mDateTime, mIntDD, mIntMM, mIntYY, mError) Then
                    AWBMsg(mError, "Date", msgType.errorMsg)
                    ResetAnimationControls()
                    Exit Sub
                End If

                Dim mStartHour As Integer
                Dim mStartMin As Integer
                Dim mStartDate As Date

                mStartDate = mDateTime
                ' The hour text is converted to an Integer, and the run always starts on the hour
                ' at minute 0.
                mStartHour = txtAnimateStartHr.Text
                ' Saved so DrawAnimation can replay the stepping from point 0 and label each frame
                ' with its own time.
                gAnimStartDate = mDateTime
                gAnimStartHour = mStartHour
                mStartMin = 0

                ' One CalcTimePosition call per point. The clock advances by ANIMATIONSTEP after
                ' each call, so point i lies i × 15 minutes after the start.
                For i = 0 To gAnimatePoints

                    ' find out what orbit is for mm, dd, start hour
                    CalcTimePosition(mIntDD, mIntMM, mIntYY, mStartHour, mStartMin, mIOElong, mEuropaElong, mGanElong, mCallElong, mIOLat, mEuropaLat, mGanLat, mCallLat, mIOEvent, mEuropaEvent, mGanEvent, mCallEvent)

                    ' add to arrays
                    IoAnim.Elongation(i) = mIOElong
                    EuropaAnim.Elongation(i) = mEuropaElong
                    GanymedeAnim.Elongation(i) = mGanElong
                    CallistoAnim.Elongation(i) = mCallElong
                    IoAnim.Latitude(i) = mIOLat
                    EuropaAnim.Latitude(i) = mEuropaLat
                    GanymedeAnim.Latitude(i) = mGanLat
                    CallistoAnim.Latitude(i) = mCallLat
                    IoAnim.WhatsUp(i) = mIOEvent
                    EuropaAnim.WhatsUp(i) = mEuropaEvent
                    GanymedeAnim.WhatsUp(i) = mGanEvent
                    CallistoAnim.WhatsUp(i) = mCallEvent


                    ' Worked example from 22:00: after four steps the minute reaches 60, which
                    ' resets to 0 and gives 23:00. Four more steps make the hour 24, which rolls
                    ' to 0 on the next day.
                    mStartMin = mStartMin + ANIMATIONSTEP

                    If mStartMin >= 60 Then
                        mStartMin = 0
                        mStartHour = mStartHour + 1
                    End If

                    If mStartHour > 23 Then ' get next day and reset hr
                        mStartHour = 0
                        ' Only the day is carried here. utlValidDate then refreshes mIntDD, mIntMM
                        ' and mIntYY from the new date, so month and year ends roll over as well.
                        mStartDate = DateAdd(DateInterval.Day, 1, mStartDate)

                        ' pick up NEW date
                        If Not utlValidDate(mStartDate, mDateTime, mIntDD, mIntMM, mIntYY, mError) Then
                            AWBMsg(mError, "Date", msgType.errorMsg)
                            ResetAnimationControls()
                            Exit Sub
                        End If

                    End If

                Next i

                ' calculate number of pixels for ONE minute of arc
                gOrbitTwips = picAnim.Width / 2 / gmaxElong

                utlChangeCursor()

                ' The interval comes from the speed slider in milliseconds, and
                ' sldAnimateSpeed_ValueChanged keeps it updated during the run.
                TmrAnimate.Enabled = True
                TmrAnimate.Interval = sldAnimateSpeed.Value

            ElseIf cmdStartStopAnimation.Text = "&Stop" Then
                ' STOPPING ANIMATION
                ResetAnimationControls()

            End If
        Catch ex As Exception
            ' A failure while building the points leaves the controls in the idle state rather
            ' than half-started.
            ResetAnimationControls()
            UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Puts every animation control back into the state used before a run: Start caption, Pause
    ''' caption but disabled, timer off, hour boxes editable and the normal cursor. The Stop path
    ''' and every failure path in StartStopAnimation use it.
    ''' </summary>
    Private Sub ResetAnimationControls()
        cmdStartStopAnimation.Text = "&Start"
        cmdPauseStepAnimation.Text = "Pa&use"
        cmdPauseStepAnimation.Enabled = False
        TmrAnimate.Enabled = False
        txtAnimateStartHr.Enabled = True
        txtAnimateForHr.Enabled = True
        utlChangeCursor()
    End Sub

    ''' <summary>
    ''' Renders one frame for gCurrAnimatePoint from the arrays built by StartStopAnimation. A frame
    ''' holds its date and time, Jupiter's image, East and West labels for the chosen view, and each
    ''' ticked moon as a dot with a leader line and a label. Both callers pass gOrbitTwips as
    ''' pTwips, so the vertical and horizontal scales agree.
    ''' </summary>
    Sub DrawAnimation(ByVal pMaxElong As Double, ByVal pTwips As Double)

        Try
            Dim k As Integer
            Dim mDateTime As Date

            ' orbit spacing in screen units same as moon movement in same screen units
            Dim orbit As Double = pTwips
            ' 15 mins is the step size

            Dim mIntDD As Integer = -1
            Dim mIntMM As Integer = -1
            Dim mIntYY As Integer = -1
            Dim mError As String = ""

            Dim mStartHour As Integer ' initialise with ANIMATEstart hour
            Dim mStartMin As Integer = 0

            Dim mTwipsX As Integer
            Dim mTwipsY As Integer
            Dim mDescr As String = ""

            ' pick up date eg
            If Not utlValidDate(gAnimStartDate, mDateTime, mIntDD, mIntMM, mIntYY, mError) Then
                AWBMsg(mError, "Date", msgType.errorMsg)
                Exit Sub
            End If

            mStartHour = gAnimStartHour

            ' get the date/time of the current point
            For k = 1 To gCurrAnimatePoint
                ' The stepping starts from the date and hour saved when the run started, so
                ' these give the time of point 0.
                mStartMin = mStartMin + ANIMATIONSTEP

                If mStartMin >= 60 Then
                    mStartMin = 0
                    mStartHour = mStartHour + 1
                End If

                If mStartHour > 23 Then ' get next day and reset hr
                    mStartHour = 0
                    mDateTime = DateAdd(DateInterval.Day, 1, mDateTime)

                    ' pick up NEW date
                    If Not utlValidDate(mDateTime, mDateTime, mIntDD, mIntMM, mIntYY, mError) Then
                        AWBMsg(mError, "Date", msgType.errorMsg)
                        Exit Sub
                    End If

                End If
            Next k

            txtAnimateDateTime.Text = mDateTime.ToShortDateString & " " & mStartHour.ToString("00") & ":" & mStartMin.ToString("00")
            txtAnimateDateTime.Refresh()

            ' The previous frame stays on screen until the new one is assigned to picAnim.Image
            ' below, and it is disposed only after that. The box therefore never shows a disposed
            ' bitmap.
            Dim mPrevFrame As Bitmap = bmpAnimate
            bmpAnimate = New Bitmap(picAnim.Width, picAnim.Height)

            Dim g As Graphics
            ' Get a Graphics object.
            Dim bmpImage As Bitmap
            ' The resource image is copied into a Bitmap and disposed straight away, and only the
            ' copy is drawn.
            Dim mJupiterImg As Image = My.Resources.Jupiter
            bmpImage = New Bitmap(mJupiterImg)
            mJupiterImg.Dispose()

            g = Graphics.FromImage(bmpAnimate)
            ' draw the JUPITER image in the center of the control
            g.DrawImage(bmpImage, bmpAnimate.Width \ 2 - bmpImage.Width \ 2, bmpAnimate.Height \ 2 - bmpImage.Height \ 2)

            ' free resources
            g.Dispose()
            bmpImage.Dispose()

            ' View 0 (binocular) puts East on the left and West on the right, and the telescope
            ' view swaps them. This matches the mirroring of the x positions below.
            If CmbView.SelectedIndex = 0 Then ' binocular
                drg.AWBCurrentX = bmpAnimate.Width / 4
                drg.AWBCurrentY = 10
                drg.AWBPrintText(bmpAnimate, "East", drg.AWBCurrentX, drg.AWBCurrentY, Color.White)
                drg.AWBCurrentX = bmpAnimate.Width - bmpAnimate.Width / 4
                drg.AWBCurrentY = 10
                drg.AWBPrintText(bmpAnimate, "West", drg.AWBCurrentX, drg.AWBCurrentY, Color.White)
            Else ' telescope
                drg.AWBCurrentX = bmpAnimate.Width / 4
                drg.AWBCurrentY = 10
                drg.AWBPrintText(bmpAnimate, "West", drg.AWBCurrentX, drg.AWBCurrentY, Color.White)
                drg.AWBCurrentX = bmpAnimate.Width - bmpAnimate.Width / 4
                drg.AWBCurrentY = 10
                drg.AWBPrintText(bmpAnimate, "East", drg.AWBCurrentX, drg.AWBCurrentY, Color.White)
            End If


            ' draws the satellites in relation to planet

            'draw up to current point
            Dim mCPAnimate As Integer = gCurrAnimatePoint

            Dim mBMPJupiter As Bitmap
            Dim mJupiterRes As Image = My.Resources.Jupiter
            mBMPJupiter = New Bitmap(mJupiterRes)
            mJupiterRes.Dispose()

            g = Graphics.FromImage(bmpAnimate)
            g.DrawImage(mBMPJupiter, bmpAnimate.Width \ 2 - mBMPJupiter.Width \ 2, bmpAnimate.Height \ 2 - mBMPJupiter.Height \ 2)
            g.Dispose()
            mBMPJupiter.Dispose()

            ' IO ORBIT

            If chkDisplayIO.Checked Then

                ' The binocular view turns the picture upside down by negating the latitude. The
                ' negated value is written back into IoAnim itself, not into a copy.
                If CmbView.SelectedIndex = 0 Then ' binocular
                    If IoAnim.Latitude(mCPAnimate) < 0 Then
                        IoAnim.Latitude(mCPAnimate) = Math.Abs(IoAnim.Latitude(mCPAnimate))
                    Else
                        IoAnim.Latitude(mCPAnimate) = -IoAnim.Latitude(mCPAnimate)
                    End If
                End If

                ' Latitude is scaled by orbit, the same pixels per unit as gOrbitTwips gives the
                ' elongation.
                mTwipsY = picAnim.Height / 2 + IoAnim.Latitude(mCPAnimate) * orbit

                ' Converts elongation to pixels. At 10 pixels per unit, an elongation of 5.91
                ' gives 59 after Integer rounding. The binocular view negates the value, and then
                ' a negative value goes right of centre and a positive one goes left.
                mTwipsX = IoAnim.Elongation(mCPAnimate) * gOrbitTwips
                If CmbView.SelectedIndex = 0 Then  ' binocular
                    If mTwipsX < 0 Then
                        mTwipsX = Math.Abs(mTwipsX)
                    Else
                        mTwipsX = 0 - mTwipsX
                    End If
                End If
                If mTwipsX < 0 Then
                    mTwipsX = bmpAnimate.Width / 2 + Math.Abs(mTwipsX)
                Else
                    mTwipsX = bmpAnimate.Width / 2 - mTwipsX
                End If

                ' Draws the dot unless the moon is occulted and Hide-if-occulted is ticked. The
                ' leader line and the label are drawn in every case.
                If IoAnim.WhatsUp(mCPAnimate) <> OCCULTATION_START Or (IoAnim.WhatsUp(mCPAnimate) = OCCULTATION_START And Not chkHideIfOcc.Checked) Then
                    drg.AWBFillCircle(bmpAnimate, mTwipsX, mTwipsY, 5, IOColour)
                End If

                ' Leader lines and labels are staggered for each moon (10/20 for Io, 20/30 for
                ' Europa, 30/40 for Ganymede, 40/50 for Callisto). Labels of moons at the same x
                ' therefore stack instead of overlapping.
                drg.AWBDrawLine(bmpAnimate, mTwipsX, mTwipsY, mTwipsX, mTwipsY - 10, IOColour)
                ' print io
                mDescr = " Io " & DecodeEvent(IoAnim.WhatsUp(mCPAnimate))
                drg.AWBPrintText(bmpAnimate, mDescr, mTwipsX, mTwipsY - 20, IOColour)
            End If

            ' EUROPA ORBIT

            If chkDisplayEuropa.Checked Then

                ' Same steps as for Io, applied to EuropaAnim, including the in-place latitude
                ' negation for view 0.
                If CmbView.SelectedIndex = 0 Then ' binocular
                    If EuropaAnim.Latitude(mCPAnimate) < 0 Then
                        EuropaAnim.Latitude(mCPAnimate) = Math.Abs(EuropaAnim.Latitude(mCPAnimate))
                    Else
                        EuropaAnim.Latitude(mCPAnimate) = -EuropaAnim.Latitude(mCPAnimate)
                    End If
                End If

                mTwipsY = picAnim.Height / 2 + EuropaAnim.Latitude(mCPAnimate) * orbit

                mTwipsX = EuropaAnim.Elongation(mCPAnimate) * gOrbitTwips
                If CmbView.SelectedIndex = 0 Then  ' binocular
                    If mTwipsX < 0 Then
                        mTwipsX = Math.Abs(mTwipsX)
                    Else
                        mTwipsX = 0 - mTwipsX
                    End If
                End If
                If mTwipsX < 0 Then
                    mTwipsX = bmpAnimate.Width / 2 + Math.Abs(mTwipsX)
                Else
                    mTwipsX = bmpAnimate.Width / 2 - mTwipsX
                End If

                If EuropaAnim.WhatsUp(mCPAnimate) <> OCCULTATION_START Or (EuropaAnim.WhatsUp(mCPAnimate) = OCCULTATION_START And Not chkHideIfOcc.Checked) Then
                    drg.AWBFillCircle(bmpAnimate, mTwipsX, mTwipsY, 5, EuropaColour)
                End If

                drg.AWBDrawLine(bmpAnimate, mTwipsX, mTwipsY, mTwipsX, mTwipsY - 20, EuropaColour)
                ' print Europa
                mDescr = " Europa " & DecodeEvent(EuropaAnim.WhatsUp(mCPAnimate))
                drg.AWBPrintText(bmpAnimate, mDescr, mTwipsX, mTwipsY - 30, EuropaColour)
            End If

            ' Ganymede ORBIT
            If chkDisplayGanymede.Checked Then

                ' Same steps as for Io, applied to GanymedeAnim.
                If CmbView.SelectedIndex = 0 Then ' binocular
                    If GanymedeAnim.Latitude(mCPAnimate) < 0 Then
                        GanymedeAnim.Latitude(mCPAnimate) = Math.Abs(GanymedeAnim.Latitude(mCPAnimate))
                    Else
                        GanymedeAnim.Latitude(mCPAnimate) = -GanymedeAnim.Latitude(mCPAnimate)
                    End If
                End If

                mTwipsY = picAnim.Height / 2 + GanymedeAnim.Latitude(mCPAnimate) * orbit

                mTwipsX = GanymedeAnim.Elongation(mCPAnimate) * gOrbitTwips
                If CmbView.SelectedIndex = 0 Then  ' binocular
                    If mTwipsX < 0 Then
                        mTwipsX = Math.Abs(mTwipsX)
                    Else
                        mTwipsX = 0 - mTwipsX
                    End If
                End If
                If mTwipsX < 0 Then
                    mTwipsX = bmpAnimate.Width / 2 + Math.Abs(mTwipsX)
                Else
                    mTwipsX = bmpAnimate.Width / 2 - mTwipsX
                End If

                If GanymedeAnim.WhatsUp(mCPAnimate) <> OCCULTATION_START Or (GanymedeAnim.WhatsUp(mCPAnimate) = OCCULTATION_START And Not chkHideIfOcc.Checked) Then
                    drg.AWBFillCircle(bmpAnimate, mTwipsX, mTwipsY, 5, GanymedeColour)
                End If

                drg.AWBDrawLine(bmpAnimate, mTwipsX, mTwipsY, mTwipsX, mTwipsY - 30, GanymedeColour)
                ' print Ganymede
                mDescr = " Ganymede " & DecodeEvent(GanymedeAnim.WhatsUp(mCPAnimate))
                drg.AWBPrintText(bmpAnimate, mDescr, mTwipsX, mTwipsY - 40, GanymedeColour)
            End If

            ' Callisto ORBIT
            If chkDisplayCallisto.Checked Then

                ' Same steps as for Io, applied to CallistoAnim.
                If CmbView.SelectedIndex = 0 Then ' binocular
                    If CallistoAnim.Latitude(mCPAnimate) < 0 Then
                        CallistoAnim.Latitude(mCPAnimate) = Math.Abs(CallistoAnim.Latitude(mCPAnimate))
                    Else
                        CallistoAnim.Latitude(mCPAnimate) = -CallistoAnim.Latitude(mCPAnimate)
                    End If

                End If


                mTwipsY = picAnim.Height / 2 + CallistoAnim.Latitude(mCPAnimate) * orbit

                mTwipsX = CallistoAnim.Elongation(mCPAnimate) * gOrbitTwips
                If CmbView.SelectedIndex = 0 Then  ' binocular
                    If mTwipsX < 0 Then
                        mTwipsX = Math.Abs(mTwipsX)
                    Else
                        mTwipsX = 0 - mTwipsX
                    End If
                End If
                If mTwipsX < 0 Then
                    ' Callisto is centred with picAnim.Width instead of bmpAnimate.Width. The two
                    ' are equal because bmpAnimate is created at picAnim's size.
                    mTwipsX = picAnim.Width / 2 + Math.Abs(mTwipsX)
                Else
                    mTwipsX = picAnim.Width / 2 - mTwipsX
                End If

                If CallistoAnim.WhatsUp(mCPAnimate) <> OCCULTATION_START Or (CallistoAnim.WhatsUp(mCPAnimate) = OCCULTATION_START And Not chkHideIfOcc.Checked) Then
                    drg.AWBFillCircle(bmpAnimate, mTwipsX, mTwipsY, 5, CallistoColour)
                End If
                drg.AWBDrawLine(bmpAnimate, mTwipsX, mTwipsY, mTwipsX, mTwipsY - 40, CallistoColour)

                ' print callisto
                mDescr = " Callisto " & DecodeEvent(CallistoAnim.WhatsUp(mCPAnimate))
                drg.AWBPrintText(bmpAnimate, mDescr, mTwipsX, mTwipsY - 50, CallistoColour)
            End If

            ' After the final point the Start caption is restored here as well. TmrAnimate_Tick
            ' finishes the stop on its next tick.
            If gCurrAnimatePoint >= gAnimatePoints Then cmdStartStopAnimation.Text = "&Start"

            'display image
            picAnim.Image = bmpAnimate
            If mPrevFrame IsNot Nothing Then mPrevFrame.Dispose()

        Catch ex As Exception
            UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Validates the date, then redraws the month view and the day's events with the For-hours box
    ''' set to 0 and restored afterwards, the same zeroing that TabJupiter_SelectedIndexChanged
    ''' does. Non-numeric For text fails the Short conversion, and UtlErr logs it.
    ''' </summary>
    Private Sub cmdCalcPositions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalcPositions.Click
        Try

            Dim mDateTime As Date
            Dim mIntDD As Integer = -1
            Dim mIntMM As Integer = -1
            Dim mIntYY As Integer = -1
            Dim mError As String = ""

            If Not utlValidDate(TxtDate.Text, mDateTime, mIntDD, mIntMM, mIntYY, mError) Then
                AWBMsg(mError, "Date", msgType.errorMsg)
                TxtDate.Focus()
                Exit Sub
            End If

            ' grab current for
            Dim tForHr As Short = txtAnimateForHr.Text

            txtAnimateForHr.Text = 0
            CalcAndDrawPositions()

            ' reset for, and place cursor on date
            txtAnimateForHr.Text = tForHr
            TxtDate.Focus()

        Catch ex As Exception
            UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the month pipeline in the order it needs: key, day rows, month data, traces, then the
    ''' selected day's events. DrawDayBoundaries repaints both panel bitmaps, which wipes earlier
    ''' traces. PlotMonthsData must follow CalculateMonthsData, or it would plot the previous
    ''' month's arrays.
    ''' </summary>
    Private Sub CalcAndDrawPositions()

        Try

            Dim mDateTime As Date
            Dim mIntDD As Integer = -1
            Dim mIntMM As Integer = -1
            Dim mIntYY As Integer = -1
            Dim mError As String = ""

            If Not utlValidDate(TxtDate.Text, mDateTime, mIntDD, mIntMM, mIntYY, mError) Then
                AWBMsg(mError, "Date", msgType.errorMsg)
                TxtDate.Focus()
                Exit Sub
            End If

            DrawKey()

            ' draw the day boundaries for the month
            DrawDayBoundaries()

            ' plot positions for month
            CalculateMonthsData()

            ' draw satellites on grid
            PlotMonthsData()

            ' create and draw events by date datagrid
            ' and display the days events
            If Not utlValidDate(TxtDate.Text, mDateTime, mIntDD, mIntMM, mIntYY, mError) Then
                AWBMsg(mError, "Date", msgType.errorMsg)
                Exit Sub
            End If

            ' mIntDD is the day part of the date box, so the grid shows that day's events.
            ShowDaysEvents(mIntDD, False)

        Catch ex As Exception
            UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

    ''' <summary>
    ''' Same validation as the day view, but it passes True so ShowDaysEvents scans every day of the
    ''' month. The scan starts at day 1 whatever mIntDD is.
    ''' </summary>
    Private Sub CndShowMonthsEvents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CndShowMonthsEvents.Click

        Try
            Dim mDateTime As Date
            Dim mIntDD As Integer = -1
            Dim mIntMM As Integer = -1
            Dim mIntYY As Integer = -1
            Dim mError As String = ""

            ' create and draw events by date datagrid
            ' and display the days events
            If Not utlValidDate(TxtDate.Text, mDateTime, mIntDD, mIntMM, mIntYY, mError) Then
                AWBMsg(mError, "Date", msgType.errorMsg)
                Exit Sub
            End If

            ShowDaysEvents(mIntDD, True)

        Catch ex As Exception
            UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

    ''' <summary>
    ''' Each panel forwards to picGraph_Click with its own panel index.
    ''' </summary>
    Private Sub picGraph_0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picGraph_0.Click
        Try
            picGraph_Click(0, sender, e)
        Catch ex As Exception
            UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub picGraph_1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picGraph_1.Click
        Try
            picGraph_Click(1, sender, e)
        Catch ex As Exception
            UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Stores only the Y coordinate. picGraph_Click gets the panel from its own index argument.
    ''' </summary>
    Private Sub picGraph_MouseMove(Index As Integer, ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            gpicGraphMouseY = e.Y
        Catch ex As Exception
            UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub


    Private Sub picGraph_0_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles picGraph_0.MouseMove
        Try
            picGraph_MouseMove(0, sender, e)
        Catch ex As Exception
            UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub picGraph_1_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles picGraph_1.MouseMove
        Try
            picGraph_MouseMove(1, sender, e)
        Catch ex As Exception
            UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Applies speed changes at once, including while an animation is running.
    ''' </summary>
    Private Sub sldAnimateSpeed_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sldAnimateSpeed.ValueChanged

        Try
            TmrAnimate.Interval = sldAnimateSpeed.Value
        Catch ex As Exception
            UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

    ' Remember the current tab.
    Dim TabJupiter_PreviousTab As Integer
    ''' <summary>
    ''' Deselecting is raised before SelectedIndexChanged, so the stored index is the tab being
    ''' left.
    ''' </summary>
    Private Sub TabJupiter_Deselecting(sender As System.Object, e As System.Windows.Forms.TabControlCancelEventArgs) Handles TabJupiter.Deselecting
        Try
            TabJupiter_PreviousTab = e.TabPageIndex
        Catch ex As Exception
            UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

    ''' <summary>
    ''' Refills a blank date box with today, a blank start hour with 0 and a blank For value with 0.
    ''' The Short conversion below and the later numeric reads of these boxes then have text to work
    ''' with.
    ''' </summary>
    Private Sub TabJupiter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabJupiter.SelectedIndexChanged

        Dim mPrevForHr As Integer = TabJupiter_PreviousTab

        Try

            If TxtDate.Text = "" Then
                TxtDate.Text = utlGetTodayShortDate()
            End If

            If txtAnimateStartHr.Text = "" Then txtAnimateStartHr.Text = 0
            If txtAnimateForHr.Text = "" Then txtAnimateForHr.Text = "0"

            Dim tForHr As Short = txtAnimateForHr.Text
            txtAnimateForHr.Text = 0 ' this is to avoid running the drawanimation code inadvert. when switching tabs normally

            ' set for back to previous time 
            txtAnimateForHr.Text = tForHr

            TxtDate.Focus()

        Catch ex As Exception
            UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

    ''' <summary>
    ''' Each tick checks for the end first, then advances and draws. The first frame shown is
    ''' therefore point 1 and the last is gAnimatePoints, and the stop happens on the tick after the
    ''' final frame.
    ''' </summary>
    Private Sub TmrAnimate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmrAnimate.Tick
        Try
            If gCurrAnimatePoint >= gAnimatePoints Then
                ' stop animating
                cmdStartStopAnimation.Text = "&Start"
                TmrAnimate.Enabled = False
                txtAnimateStartHr.Enabled = True
                txtAnimateForHr.Enabled = True
            Else
                ' increment pointer
                gCurrAnimatePoint = gCurrAnimatePoint + 1
                DrawAnimation(gmaxElong, gOrbitTwips)
            End If
        Catch ex As Exception
            UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Figure the largest integer less than or equal to X
    ''' </summary>
    ''' <param name="X">the value to be truncated</param>
    ''' <returns>the largest less than or equal to integer</returns>
    Private Function floor(ByVal X As Double) As Integer
        Dim sEntero As Integer
        Try

            If X > 0 Then
                sEntero = Fix(X)
            Else
                sEntero = X - 0.5
            End If
        Catch ex As Exception
            UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

        Return sEntero

    End Function

    ''' <summary>
    ''' Reduce an angle to the range 0 - 360 degrees
    ''' </summary>
    ''' <param name="X">angle in degrees, reduced in place</param>
    ''' <returns>the reduced angle</returns>
    Private Function PrimerGiro(ByRef X As Double) As Double
        Try
            X = X - 360 * floor(X / 360)
            PrimerGiro = X
        Catch ex As Exception
            UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Function

    ''' <summary>
    ''' Calculate positions for the entire month 
    ''' </summary>
    Private Sub CalculateMonthsData()

        ' Fills the four month arrays with one CalcTimePosition result per whole hour (minute 0)
        ' of each day in the selected month, which is 24 × up to 31 calls. Days past the month end
        ' keep whatever an earlier month left there, but every reader stops at LastDayinMonth.
        Try

            Dim mDD As Integer  ' day number in month
            Dim mHr As Integer  ' hour in day
            Dim mIOLat As Single, mIOElong As Single
            Dim mIOEvent As Byte

            Dim mEuropaLat As Single
            Dim mEuropaElong As Single
            Dim mEuropaEvent As Byte

            Dim mGanLat As Single
            Dim mGanElong As Single
            Dim mGanEvent As Byte

            Dim mCallLat As Single
            Dim mCallElong As Single
            Dim mCallEvent As Byte

            Dim mLastDayInMonth As Short

            Dim mDateTime As Date
            Dim mIntDD As Integer = -1
            Dim mIntMM As Integer = -1
            Dim mIntYY As Integer = -1
            Dim mError As String = ""


            ' The Finally block restores the cursor even when the date check leaves early.
            utlChangeCursor(cursorType.cursorHourGlass)

            'pick up data for whole month and calculate data for each hour of each date

            'Step 1 get value for date Entry field
            If Not utlValidDate(TxtDate.Text, mDateTime, mIntDD, mIntMM, mIntYY, mError) Then
                AWBMsg(mError, "Date", msgType.errorMsg)
                Exit Sub
            End If


            ' Number of days in the selected month. The loop below covers days 1 to this value,
            ' for example 28 or 29 for February.
            mLastDayInMonth = cal.LastDayinMonth(TxtDate.Text)


            For mDD = 1 To mLastDayInMonth

                For mHr = 0 To 23
                    ' loop for each hour in day
                    CalcTimePosition(mDD, mIntMM, mIntYY, mHr, 0, mIOElong, mEuropaElong, mGanElong, mCallElong, mIOLat, mEuropaLat, mGanLat, mCallLat, mIOEvent, mEuropaEvent, mGanEvent, mCallEvent)


                    ' Latitudes are computed but not stored, because the month chart needs only
                    ' elongation and event.
                    IoData.Elongation(mDD, mHr) = mIOElong
                    EuropaData.Elongation(mDD, mHr) = mEuropaElong
                    GanymedeData.Elongation(mDD, mHr) = mGanElong
                    CallistoData.Elongation(mDD, mHr) = mCallElong
                    IoData.WhatsUp(mDD, mHr) = mIOEvent
                    EuropaData.WhatsUp(mDD, mHr) = mEuropaEvent
                    GanymedeData.WhatsUp(mDD, mHr) = mGanEvent
                    CallistoData.WhatsUp(mDD, mHr) = mCallEvent

                Next mHr
            Next mDD

        Catch ex As Exception
            UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            utlChangeCursor()
        End Try

    End Sub

    ''' <summary>
    ''' Calculate the elongation, latitude and event of each of the 4 satellites for a date and time
    ''' </summary>
    Private Sub CalcTimePosition(ByVal DD As Integer, ByVal MM As Integer, ByVal YY As Integer, ByVal HR As Integer, ByVal Mn As Integer,
                             ByRef pIOElong As Single, ByRef pEuropaElong As Single, ByRef pGanElong As Single, ByRef pCallElong As Single,
                             ByRef pIOLat As Single, ByRef pEuropaLat As Single, ByRef pGanLat As Single, ByRef pCallLat As Single,
                             ByRef pIoEvent As Byte, ByRef pEuropaEvent As Byte, ByRef pGanEvent As Byte, ByRef pCallEvent As Byte)

        ' All intermediate angles are in degrees; rad converts them to radians for Math.Sin and
        ' Math.Cos, and back after Math.Asin. Results go to the ByRef outputs only at the end, so
        ' if anything throws, UtlErr logs it and the caller's variables keep their earlier values.
        Dim Ut As Double
        Dim B As Double
        Dim Alf2 As Double
        Dim Alf3 As Double
        Dim Alf4 As Double
        Dim Alf5 As Double
        Dim rad As Double
        Dim JDays As Double
        Dim V As Double
        Dim Msun As Double
        Dim Nj As Double
        Dim J As Double
        Dim Bj As Double
        Dim K As Double
        Dim R As Double
        Dim Rj As Double
        Dim Delta As Double
        Dim Psi As Double
        Dim EastWest As String = ""

        ' These arrays use indices 1 to 4 for Io, Europa, Ganymede and Callisto, the order in
        ' which the outputs are copied out at the end.
        Dim X1(5) As Double       ' orbit radius in Jupiter radii
        Dim Y1(5) As Double
        Dim SDLng1(5) As Double
        Dim U(5) As Double        ' satellite angle in its orbit
        Dim Lsat(5) As Double
        Dim RS2(5) As Double      ' elongation
        Dim DS2(5) As Double      ' latitude
        Dim RS1(5) As Double      ' elongation of the shadow
        Dim EarthspinP(5) As String
        Dim whatup(5) As Byte     ' event
        Dim HalfAng(5) As Double
        Dim ShdLo(5) As Double
        Dim ShdHi(5) As Double
        Dim OccLo(5) As Double
        Dim OccHi(5) As Double

        Try

            ' decimal hours
            Ut = HR
            ' Decimal hours: 14:45 gives 14.75.
            Ut = Ut + Mn / 60

            'Calculate Julian Date and Time
            B = 1
            ' B turns off the Gregorian correction term for years up to 1585, so earlier dates
            ' follow the Julian calendar rule.
            If YY <= 1585 Then B = 0

            ' Alf2 builds up the Julian Day number from the year, month and day. The -0.5 below
            ' moves it to the noon-based Julian Day convention, and Ut / 24 then adds the fraction
            ' of the day.
            Alf2 = -1.0 * floor(7.0 * (floor((MM + 9) / 12) + YY) / 4)

            Alf4 = 1
            If MM - 9 < 0 Then
                Alf4 = -1
            End If

            ' Alf5 is a scratch value here (|MM - 9|) and is reused below for a different term, so
            ' its two uses must stay in this order.
            Alf5 = Math.Abs(MM - 9)

            Alf3 = floor(YY + Alf4 * floor(Alf5 / 7))

            Alf3 = -1 * floor((floor(Alf3 / 100) + 1) * 3 / 4)

            Alf2 = Alf2 + floor((275 * MM) / 9) + DD + B * Alf3

            Alf2 = Alf2 + 1721027 + 2 * B + 367 * YY - 0.5

            Alf2 = Alf2 + Ut / 24

            rad = 57.29577951  '1 radian

            JDays = Alf2 - 2415020   ' days since 1900 Jan 0.5
            V = 134.63 + 0.00111587 * JDays
            Msun = 358.476 + 0.9856003 * JDays   ' mean anomaly of the sun
            Nj = 225.328 + 0.0830853 * JDays + 0.33 * Math.Sin(V / rad)   ' mean anomaly of Jupiter
            J = 221.647 + 0.9025179 * JDays - 0.33 * Math.Sin(V / rad)
            Alf5 = 1.916 * Math.Sin(Msun / rad) + 0.02 * Math.Sin(2 * Msun / rad)
            Bj = 5.552 * Math.Sin(Nj / rad) + 0.167 * Math.Sin(2 * Nj / rad)
            ' K is computed from J before J is reused as the loop counter below. Moving this line
            ' after the loops would read the counter instead.
            K = J + Alf5 - Bj
            R = 1.00014 - 0.01672 * Math.Cos(Msun / rad) - 0.00014 * Math.Cos(2 * Msun / rad)   ' sun - earth distance
            Rj = 5.20867 - 0.25192 * Math.Cos(Nj / rad) - 0.0061 * Math.Cos(2 * Nj / rad)   ' sun - Jupiter distance
            Delta = Math.Sqrt(Rj * Rj + R * R - R * Rj * 2 * Math.Cos(K / rad))   ' earth - Jupiter distance
            ' Psi is given the same sign as sin(K). It is added to every moon's angle U, and the
            ' shadow and eclipse tests use it to offset the shadow from the moon.
            Psi = Math.Asin(R / Delta * Math.Sin(K / rad)) * rad
            If Math.Sin(K / rad) * Psi < 0 Then
                Psi = Psi * -1
            End If

            If Psi > 0 Then
                EastWest = "E"
            Else
                EastWest = "W"
            End If

            ' Each U grows linearly with time at its own rate in degrees per day. All four, and
            ' Lsat below, use the same time argument: the day count minus a term proportional to
            ' the Earth-Jupiter distance Delta.
            U(1) = 84.5506 + 203.4058633 * (JDays - Delta / 173.14) + Psi - Bj
            U(2) = 41.5015 + 101.2916323 * (JDays - Delta / 173.14) + Psi - Bj
            U(3) = 109.977 + 50.2345169 * (JDays - Delta / 173.14) + Psi - Bj
            U(4) = 176.3586 + 21.4879802 * (JDays - Delta / 173.14) + Psi - Bj

            Lsat(1) = 143.889 + 203.4889486 * (JDays - Delta / 173.14)
            Lsat(2) = 100.839 + 101.374717 * (JDays - Delta / 173.14)
            Lsat(3) = 169.315 + 50.3176022 * (JDays - Delta / 173.14)
            Lsat(4) = 235.697 + 21.5710665 * (JDays - Delta / 173.14)

            ' X1 holds the orbit radii in Jupiter radii, so the test RS2² + DS2² < 1 below means
            ' the point lies within the planet's disc.
            X1(1) = 5.91 : X1(2) = 9.4 : X1(3) = 14.99 : X1(4) = 26.36

            Y1(1) = 3.117 : Y1(2) = 3.1 : Y1(3) = 3.033 : Y1(4) = 2.717

            SDLng1(1) = 323 : SDLng1(2) = 318 : SDLng1(3) = 316 : SDLng1(4) = 318

            whatup(1) = 0 : whatup(2) = 0 : whatup(3) = 0 : whatup(4) = 0

            ' elongation, latitude and direction of travel
            For J = 1 To 4
                ' RS2 is the signed horizontal offset from the planet's centre, and DS2 is the
                ' vertical offset. Both are in the same units as X1.
                RS2(J) = X1(J) * Math.Sin(U(J) / rad)
                DS2(J) = X1(J) * Math.Sin(Y1(J) / rad) * Math.Sin((Lsat(J) - SDLng1(J)) / rad)

                ' Only moons on the E-W half, where cos(U) >= 0, are tested for transit and shadow
                ' below.
                If Math.Cos(U(J) / rad) >= 0 Then
                    EarthspinP(J) = "E-W"
                Else
                    EarthspinP(J) = "W-E"
                End If
            Next J

            ' in front of the planet
            For J = 1 To 4
                ' Example: with E-W, RS2 = 0.5 and DS2 = 0.3, the sum is 0.25 + 0.09 = 0.34 < 1,
                ' so a transit is reported.
                If EarthspinP(J) = "E-W" And RS2(J) * RS2(J) + DS2(J) * DS2(J) < 1 Then
                    whatup(J) = TRANSIT_START
                End If
            Next J

            ' shadow on the planet
            For J = 1 To 4
                ' RS1 is the horizontal offset of the moon's shadow, using U shifted by Psi. A
                ' shadow inside the disc replaces a transit found above.
                RS1(J) = X1(J) * Math.Sin((U(J) - Psi) / rad)
                If EarthspinP(J) = "E-W" And RS1(J) * RS1(J) + DS2(J) * DS2(J) < 1 Then
                    If whatup(J) = TRANSIT_START Then
                        whatup(J) = SHADOW_START
                    Else
                        whatup(J) = SHADOW_START
                    End If
                End If
            Next J

            For J = 1 To 4
                ' Angles are reduced to 0-360 only at this point, because the window tests below
                ' compare U directly with ranges around 180. The sine and cosine tests above do
                ' not need the reduction.
                U(J) = PrimerGiro(U(J))
            Next J

            ' eclipse by and occultation behind the planet
            For J = 1 To 4
                ' Half-width of the window in degrees: 180 / (π × 5.91) ≈ 9.69 for Io. Io's
                ' occultation window is therefore about 170.3 to 189.7, and its eclipse window has
                ' the same width but is centred on 180 + Psi.
                HalfAng(J) = 180 / (Math.PI * X1(J))
                ShdLo(J) = 180 + Psi - HalfAng(J)
                ShdHi(J) = 180 + Psi + HalfAng(J)
                OccLo(J) = 180 - HalfAng(J)
                OccHi(J) = 180 + HalfAng(J)

                If U(J) < ShdHi(J) And U(J) > ShdLo(J) And Math.Abs(DS2(J)) < 1 Then
                    whatup(J) = ECLIPSE_START
                End If

                ' Occultation is tested last, so for the same moment it replaces eclipse, shadow
                ' and transit.
                If U(J) < OccHi(J) And U(J) > OccLo(J) Then
                    If RS2(J) * RS2(J) + DS2(J) * DS2(J) < 1 Then
                        whatup(J) = OCCULTATION_START
                    End If
                End If
            Next J

            pIOElong = RS2(1)
            pEuropaElong = RS2(2)
            pGanElong = RS2(3)
            pCallElong = RS2(4)

            pIOLat = DS2(1)
            pEuropaLat = DS2(2)
            pGanLat = DS2(3)
            pCallLat = DS2(4)

            pIoEvent = whatup(1)
            pEuropaEvent = whatup(2)
            pGanEvent = whatup(3)
            pCallEvent = whatup(4)

        Catch ex As Exception
            UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

    ''' <summary>
    ''' Draws month grid elements
    ''' </summary>
    Private Sub DrawDayBoundaries()
        ' Repaints both month panels. Each panel gets one row per day in alternating Bisque and
        ' Beige, with the selected day in White and a black outline. It also draws a line at the
        ' current hour when the date box shows today, plus day numbers, Jupiter's band and the
        ' East/West labels for the view.
        Dim mColor As Color
        Dim I As Integer
        Dim j As Integer
        Dim mDate As Date
        Dim mCurrHr As Byte
        Dim mIntDD As Integer = -1
        Dim mIntMM As Integer = -1
        Dim mIntYY As Integer = -1
        Dim mError As String = ""

        Try

            'Step 1 get value for date Entry field
            If Not utlValidDate(TxtDate.Text, mDate, mIntDD, mIntMM, mIntYY, mError) Then
                AWBMsg(mError, "Date", msgType.errorMsg)
                Exit Sub
            End If

            ' current hour
            mCurrHr = DatePart("h", Now())

            ' Row height is a sixteenth of the panel, converted to Short: a 640-pixel panel gives
            ' 40.
            Dim mHgtMthGridCell As Short = _picGraph(0).Height / 16    ' height for each day

            Dim mGridMthCellW As Short = _picGraph(0).Width

            Dim mColourFlip As Boolean = True

            Dim mDayHr As Byte = 0
            ' The first panel draws rows 0-15 (days 1-16). mEndDay then drops to 14, so the second
            ' panel draws rows 0-14 (days 17-31). All 31 rows are drawn whatever the month's
            ' length.
            Dim mEndDay As Short = 15

            For j = 0 To 1    'pboxes

                For I = 0 To mEndDay

                    ' alternate colour to differentiate between days
                    If mColourFlip = True Then
                        mColourFlip = False : mColor = Color.Bisque
                    Else
                        mColourFlip = True : mColor = Color.Beige
                    End If

                    ' the selected day is shown in white
                    mDayHr = mDayHr + 1
                    If mDayHr = mIntDD Then mColor = Color.White

                    drg.AWBFillRectangle(bmp(j), 0, I * mHgtMthGridCell, mGridMthCellW, mHgtMthGridCell, mColor)

                    ' mark the current hour when showing today
                    If TxtDate.Text = utlGetTodayShortDate() And mIntDD = mDayHr Then

                        ' The line sits mCurrHr / 23 of the way down the row: hour 12 in a
                        ' 40-pixel row is 40 × 12 / 23 ≈ 20.9 pixels below the row's top.
                        drg.AWBDrawLine(bmp(j), 0, I * mHgtMthGridCell + (mHgtMthGridCell * (mCurrHr / 23)), mGridMthCellW, (I * mHgtMthGridCell) + (mHgtMthGridCell * (mCurrHr / 23)), Color.Black)

                    End If

                    drg.AWBPrintText(bmp(j), mDayHr.ToString, 0, I * mHgtMthGridCell + 4, Color.Black)

                Next I

                mEndDay = 14

            Next j


            ' The outline goes on the panel that holds the day: day 20 is row 20 - 17 = 3 of the
            ' second panel.
            If mIntDD <= 16 Then
                drg.AWBEmptyRectangle(bmp(0), 0, (mIntDD - 1) * mHgtMthGridCell, CInt(mGridMthCellW), mHgtMthGridCell, Color.Black)
            Else
                drg.AWBEmptyRectangle(bmp(1), 0, (mIntDD - 17) * mHgtMthGridCell, CInt(mGridMthCellW), mHgtMthGridCell, Color.Black)
            End If

            ' Jupiter is a JUPITERWIDTH band down the centre of each panel, and PlotMonthsData
            ' measures moon positions from the same centre.
            drg.AWBFillRectangle(bmp(0), _picGraph(0).Width / 2 - (JUPITERWIDTH / 2), 0, JUPITERWIDTH, _picGraph(0).Height, JupiterColour)
            drg.AWBFillRectangle(bmp(1), _picGraph(1).Width / 2 - (JUPITERWIDTH / 2), 0, JUPITERWIDTH, _picGraph(1).Height, JupiterColour)


            ' Same East/West swap as the animation labels: view 0 puts East on the left.
            For I = 0 To 1
                If CmbView.SelectedIndex = 0 Then
                    drg.AWBPrintText(bmp(I), "East", 25, 5, Color.Black)
                Else
                    drg.AWBPrintText(bmp(I), "West", 25, 5, Color.Black)
                End If

                If CmbView.SelectedIndex = 0 Then
                    drg.AWBPrintText(bmp(I), "West", _picGraph(0).Width - 65, 5, Color.Black)
                Else
                    drg.AWBPrintText(bmp(I), "East", _picGraph(0).Width - 65, 5, Color.Black)
                End If

            Next I


            _picGraph(0).Image = bmp(0)
            _picGraph(1).Image = bmp(1)


        Catch ex As Exception
            UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub


    ''' <summary>
    ''' Draws the boundaries for the animation screen - pic axis
    ''' </summary>
    Sub DrawAnimationBoundary()

        ' Fills the axis bitmap white and draws tick marks 0 to 10 on each side of centre along
        ' the top and bottom edges. The top ticks are labelled I' and the bottom ticks I × 0.1883,
        ' and the two labels at 0 fall on the same spot.
        Try

            ' draw animation boundary
            Dim I As Byte
            Dim X0 As Integer
            Dim mSpacing As Double

            ' 10 units each side of the centre
            mSpacing = bmpPicAxis.Width / 2 / 10

            ' Ten intervals on each side: a 500-pixel strip gives X0 = 250 and a spacing of 25, so
            ' ticks fall at 0, 25, ... 250 pixels from centre.
            X0 = bmpPicAxis.Width / 2

            drg.AWBFillRectangle(bmpPicAxis, 0, 0, bmpPicAxis.Width, bmpPicAxis.Height, Color.White)


            ' draw marks and labels for the angle and distance from the centre of Jupiter
            For I = 0 To 10

                drg.AWBDrawLine(bmpPicAxis, X0 + (mSpacing * I), 0, X0 + (mSpacing * I), 5, axisColour)
                drg.AWBDrawLine(bmpPicAxis, X0 - (mSpacing * I), 0, X0 - (mSpacing * I), 5, axisColour)

                ' Labels are shifted 7 pixels (top) and 10 pixels (bottom) to the left of their
                ' tick so they sit roughly centred on it.
                drg.AWBCurrentX = X0 - (mSpacing * I) - 7
                drg.AWBCurrentY = 7
                drg.AWBPrintText(bmpPicAxis, Str(I) & "'", drg.AWBCurrentX, drg.AWBCurrentY, axisColour, My.Settings.font_jupiter_moons)

                drg.AWBCurrentX = X0 + (mSpacing * I) - 7
                drg.AWBCurrentY = 7
                drg.AWBPrintText(bmpPicAxis, Str(I) & "'", drg.AWBCurrentX, drg.AWBCurrentY, axisColour, My.Settings.font_jupiter_moons)

                drg.AWBDrawLine(bmpPicAxis, X0 + (mSpacing * I), bmpPicAxis.Height, X0 + (mSpacing * I), PicAxis.Height - 5, axisColour)
                drg.AWBDrawLine(bmpPicAxis, X0 - (mSpacing * I), bmpPicAxis.Height, X0 - (mSpacing * I), PicAxis.Height - 5, axisColour)

                drg.AWBCurrentX = X0 + (mSpacing * I) - 10
                drg.AWBCurrentY = PicAxis.Height - 20
                ' Bottom labels have two decimals: I = 10 prints 1.88.
                drg.AWBPrintText(bmpPicAxis, (I * 0.1883).ToString("0.00"), drg.AWBCurrentX, drg.AWBCurrentY, axisColour, My.Settings.font_jupiter_moons)

                drg.AWBCurrentX = X0 - (mSpacing * I) - 10
                drg.AWBCurrentY = PicAxis.Height - 20
                drg.AWBPrintText(bmpPicAxis, (I * 0.1883).ToString("0.00"), drg.AWBCurrentX, drg.AWBCurrentY, axisColour, My.Settings.font_jupiter_moons)

            Next I

            PicAxis.Image = bmpPicAxis

        Catch ex As Exception
            UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

    ''' <summary>
    ''' Draws one trace per moon down both panels, one point per hour, from the arrays filled by
    ''' CalculateMonthsData. It must run after DrawDayBoundaries has repainted the panels, or traces
    ''' from earlier runs stay visible.
    ''' </summary>
    Public Sub PlotMonthsData()
        Try

            Dim IOMaxElong As Double
            Dim CallistoMaxElong As Double
            Dim GanymedeMaxElong As Double
            Dim EuropaMaxElong As Double
            Dim mStart As Integer
            Dim K As Integer
            Dim I As Short
            Dim J As Short
            Dim mColor As Color
            Dim mCurrX As Short
            Dim mCurrY As Short
            Dim mWhatsUp As Byte

            Dim HgtMthGridCell As Short    ' height for each day
            Dim WidGridCell As Single

            Dim bHrInHrs As Short   ' spacing between hourly points

            Dim LastDate As Short

            utlChangeCursor(cursorType.cursorHourGlass)

            LastDate = cal.LastDayinMonth(TxtDate.Text)

            ' calc highest elong for ranging all satellites
            GetElongLimits("IO", IOMaxElong)
            ' All four maxima are computed, but only Callisto's sets the scale below.
            GetElongLimits("CAL", CallistoMaxElong)
            GetElongLimits("GAN", GanymedeMaxElong)
            GetElongLimits("EUR", EuropaMaxElong)

            HgtMthGridCell = _picGraph(0).Height / 16
            ' Horizontal scale: x = elongation × WidGridCell × 60 = elongation × (width / 2) /
            ' (CallistoMax + 3). With a 400-pixel panel and a maximum of 26, one unit is 200 / 29
            ' ≈ 6.9 pixels, which leaves a margin of 3 units at the widest swing.
            WidGridCell = _picGraph(0).Width / 2 / ((CallistoMaxElong + 3) * 60)
            ' Vertical step for each hour, converted to Short: a 40-pixel row gives 40 / 24 ≈
            ' 1.67, which rounds to 2.
            bHrInHrs = HgtMthGridCell / 24

            For J = 1 To 4

                ' J = 1 is callisto to 4 = io for full month
                I = 0

                Select Case J
                    Case 1
                        mColor = CallistoColour
                    Case 2
                        mColor = GanymedeColour
                    Case 3
                        mColor = EuropaColour
                    Case Else
                        mColor = IOColour
                End Select

                For mStart = 0 To LastDate - 1

                    ' Days 17 onward (mStart 16 and above) go to the second panel, and their y is
                    ' measured from that panel's top.
                    If mStart > 15 Then I = 1

                    ' for every hour of the day
                    For K = 0 To 23
                        ' start 0 at top

                        If I = 0 Then
                            mCurrY = mStart * HgtMthGridCell + K * bHrInHrs
                        Else
                            mCurrY = (mStart - 16) * HgtMthGridCell + K * bHrInHrs
                        End If

                        Select Case J
                            Case 1
                                ' find the plot point x value from the array
                                mCurrX = CShort(CallistoData.Elongation(mStart + 1, K) * WidGridCell * 60)
                                mWhatsUp = CallistoData.WhatsUp(mStart + 1, K)
                            Case 2
                                mCurrX = CShort(GanymedeData.Elongation(mStart + 1, K) * WidGridCell * 60)
                                mWhatsUp = GanymedeData.WhatsUp(mStart + 1, K)
                            Case 3
                                mCurrX = CShort(EuropaData.Elongation(mStart + 1, K) * WidGridCell * 60)
                                mWhatsUp = EuropaData.WhatsUp(mStart + 1, K)
                            Case 4
                                mCurrX = CShort(IoData.Elongation(mStart + 1, K) * WidGridCell * 60)
                                mWhatsUp = IoData.WhatsUp(mStart + 1, K)
                        End Select

                        ' Same mirroring as the animation: view 0 negates x, and then a negative
                        ' value goes right of centre and a positive one left.
                        If CmbView.SelectedIndex = 0 Then
                            If mCurrX < 0 Then
                                mCurrX = Math.Abs(mCurrX)
                            Else
                                mCurrX = -mCurrX
                            End If
                        End If

                        If mCurrX < 0 Then
                            mCurrX = _picGraph(I).Width / 2 + Math.Abs(mCurrX)  ' to right
                        Else
                            mCurrX = _picGraph(I).Width / 2 - mCurrX  ' to left
                        End If

                        ' draw point
                        If mStart = 0 And K = 0 Then
                            ' The first hour of each panel (day 1 and day 17) only sets the pen
                            ' position. No line therefore joins the bottom of panel 0 to the top
                            ' of panel 1.
                            drg.AWBCurrentX = mCurrX
                            drg.AWBCurrentY = mCurrY
                        ElseIf mStart = 16 And K = 0 Then
                            drg.AWBCurrentX = CShort(mCurrX)
                            drg.AWBCurrentY = mCurrY
                        Else

                            ' no line while occulted or eclipsed
                            If mWhatsUp = OCCULTATION_START Or mWhatsUp = ECLIPSE_START Then
                                ' An occulted or eclipsed hour moves the pen without drawing,
                                ' which leaves a gap in the trace. The next visible hour is joined
                                ' from this point.
                                drg.AWBCurrentX = CShort(mCurrX)
                                drg.AWBCurrentY = mCurrY
                            Else
                                ' draw line
                                drg.AWBDrawLineTo(bmp(I), mCurrX, mCurrY, mColor, 2)
                            End If

                        End If

                    Next K
                Next mStart
            Next J

            _picGraph(0).Image = bmp(0)
            _picGraph(1).Image = bmp(1)

        Catch ex As Exception
            UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            utlChangeCursor()
        End Try

    End Sub

    ''' <summary>
    ''' Lists event changes for one day (pShowFullMonth False, day Pday) or for every day of the
    ''' month (True, starting at day 1). It calls CalcTimePosition for every minute, 1440 calls per
    ''' day, and binds the results to GridEvents.
    ''' </summary>
    Private Sub ShowDaysEvents(ByVal Pday As Short, ByVal pShowFullMonth As Boolean)

        Try
            Dim IOElong As Single
            Dim IOEvent As Byte
            Dim EuropaElong As Single
            Dim EuropaEvent As Byte
            Dim callistoElong As Single
            Dim callistoEvent As Byte
            Dim GanymedeElong As Single
            Dim GanymedeEvent As Byte
            Dim IOLat As Single
            Dim EuropaLat As Single
            Dim GanymedeLat As Single
            Dim callistoLat As Single
            Dim currDate As Date
            Dim J As Short
            Dim mBegin As String = ""
            Dim mError As String = ""
            Dim mDailyEvents As New List(Of JupiterSatsEventList)

            Dim MM As Short
            Dim DD As Short
            Dim YY As Short
            Dim LastDate As Short
            Dim HR As Integer
            Dim Mn As Integer

            ' Last recorded event code for each moon. A row is added only when a moon reports a
            ' nonzero code that differs from its last recorded one, so a state lasting many
            ' minutes is listed once.
            Dim lastIOEvent As Byte = 0
            Dim lastEuropaEvent As Byte = 0
            Dim lastGanymedeEvent As Byte = 0
            Dim lastCallistoEvent As Byte = 0

            Dim mLoopDone As Boolean
            ' temp variable for adding to data grid
            Dim tSat As JupiterSatsEventList

            utlChangeCursor(cursorType.cursorHourGlass)

            ' for each minute of the day(s) check each of the 4 moons and add any new event to the list

            'Step 1 get value for date Entry field
            If Not utlValidDate(TxtDate.Text, currDate, DD, MM, YY, mError) Then
                AWBMsg(mError, "Date", msgType.errorMsg)
                Exit Sub
            End If

            ' Used only in month mode, to end the day loop.
            LastDate = cal.LastDayinMonth(TxtDate.Text)

            ' Detaches the previous list before the grid is set up again and new columns are
            ' added.
            GridEvents.DataSource = Nothing
            initReadOnlyDataViewGrid(GridEvents, True)

            If Not pShowFullMonth Then
                labelGridHeader.Text = "Whats on for " & Pday.ToString("00") & "/" & MM.ToString("00") & "/" & YY.ToString
            Else
                labelGridHeader.Text = "Whats on for month " & MM.ToString("00") & "/" & YY.ToString
            End If

            HR = 0
            Mn = 0

            ' if displaying days data only, use Pday for both start and finish day
            ' otherwise run from the first day of the month
            If Not pShowFullMonth Then
                ' A single day sets mLoopDone up front, so the outer loop runs once. The month run
                ' sets it when J passes LastDate.
                J = Pday
                mLoopDone = True
            Else
                J = 1
                mLoopDone = False
            End If

            ' This steps every minute of the day, which is 1440 position calculations, or one day
            ' after another when showing the whole month. A single day runs once because mLoopDone
            ' starts True.
            Do
                HR = 0
                Do
                    Mn = 0
                    ' The label is built from J rather than Pday so that month runs show each day.
                    ' It has the form day/month/two-digit year, then hours:minutes, all
                    ' zero-padded.
                    Do
                        'Date display
                        mBegin = J.ToString("00") & "/" & MM.ToString("00") & "/" & YY.ToString.Substring(YY.ToString.Length - 2, 2) &
                                 " " & HR.ToString("00") & ":" & Mn.ToString("00")

                        ' calc sat position
                        CalcTimePosition(J, MM, YY, HR, Mn, IOElong, EuropaElong, GanymedeElong, callistoElong, IOLat, EuropaLat, GanymedeLat, callistoLat, IOEvent, EuropaEvent, GanymedeEvent, callistoEvent)

                        ' if whatsup is not zero and is not the last event type
                        If (IOEvent <> 0 And IOEvent <> lastIOEvent) Then
                            ' name,date,response
                            tSat = New JupiterSatsEventList("IO", mBegin, WhatsUpDescr(IOEvent))
                            ' WhatsUpDescr is indexed by the event code, so code 1 is listed as
                            ' Occ Start.
                            mDailyEvents.Add(tSat)
                            lastIOEvent = IOEvent

                        End If

                        If EuropaEvent <> 0 And EuropaEvent <> lastEuropaEvent Then
                            tSat = New JupiterSatsEventList("Europa", mBegin, WhatsUpDescr(EuropaEvent))
                            mDailyEvents.Add(tSat)
                            lastEuropaEvent = EuropaEvent
                        End If

                        If GanymedeEvent <> 0 And GanymedeEvent <> lastGanymedeEvent Then
                            tSat = New JupiterSatsEventList("Ganymede", mBegin, WhatsUpDescr(GanymedeEvent))
                            mDailyEvents.Add(tSat)
                            lastGanymedeEvent = GanymedeEvent
                        End If

                        If callistoEvent <> 0 And callistoEvent <> lastCallistoEvent Then
                            tSat = New JupiterSatsEventList("Callisto", mBegin, WhatsUpDescr(callistoEvent))
                            mDailyEvents.Add(tSat)
                            lastCallistoEvent = callistoEvent
                        End If

                        Mn = Mn + 1
                    Loop While Mn <= 59
                    HR = HR + 1
                Loop While HR <= 23
                J = J + 1
                If J > LastDate Then mLoopDone = True
            Loop While mLoopDone = False

            ' set up grid columns
            Dim tColIndex As Integer
            ' DataPropertyName binds each column to a JupiterSatsEventList property, so these
            ' names must match that class's property names.
            tColIndex = GridEvents.Columns.Add("name", "Name")
            GridEvents.Columns(tColIndex).DataPropertyName = "satelliteName"
            tColIndex = GridEvents.Columns.Add("date", "Date")
            GridEvents.Columns(tColIndex).DataPropertyName = "eventDtm"
            tColIndex = GridEvents.Columns.Add("type", "Type")
            GridEvents.Columns(tColIndex).DataPropertyName = "eventType"

            ' show grid with events
            GridEvents.DataSource = mDailyEvents
            GridEvents.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
            ' Fill makes the Type column take the width left over after the other columns are
            ' sized to their displayed content.
            GridEvents.Columns("type").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            ' put cursor on grid
            GridEvents.Focus()

            utlChangeCursor()

        Catch ex As Exception
            UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub


    ''' <summary>
    ''' Returns through pMax the largest absolute elongation over the month's days and hours for the
    ''' moon named by pSat (IO, CAL, GAN or EUR). It reads the month arrays, so CalculateMonthsData
    ''' must have run for the same month.
    ''' </summary>
    Private Sub GetElongLimits(ByVal pSat As String, ByRef pMax As Double)

        Dim I As Integer
        Dim K As Integer
        Dim tVal As Double
        Dim LastDate As Short

        Try
            LastDate = cal.LastDayinMonth(TxtDate.Text)

            pMax = 0

            For I = 1 To LastDate

                For K = 0 To 23

                    Select Case pSat
                        Case "IO"
                            tVal = IoData.Elongation(I, K)
                        Case "CAL"
                            tVal = CallistoData.Elongation(I, K)
                        Case "GAN"
                            tVal = GanymedeData.Elongation(I, K)
                        Case "EUR"
                            tVal = EuropaData.Elongation(I, K)
                    End Select

                    If Math.Abs(tVal) > pMax Then pMax = Math.Abs(tVal)

                Next K
            Next I

        Catch ex As Exception
            UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Creates a new key bitmap on each call and assigns it to picturebox1. Callisto and Ganymede
    ''' sit in the left column and Europa and Io at x = 130 on the right, with the top row at y = 10
    ''' and the bottom row 10 pixels above the bottom edge.
    ''' </summary>
    Private Sub DrawKey()
        ' draws the colour key for the satellites
        Dim bmpKey As New Bitmap(picturebox1.Width, picturebox1.Height)
        Try
            drg.AWBFillRectangle(bmpKey, 0, 0, bmpKey.Width, bmpKey.Height, Color.White)
            drg.AWBDrawLine(bmpKey, 5, 10, 50, 10, CallistoColour, 2)
            drg.AWBPrintText(bmpKey, "Callisto", 51, 3, CallistoColour, My.Settings.font_jupiter_moons)
            drg.AWBDrawLine(bmpKey, 5, picturebox1.Height - 10, 50, picturebox1.Height - 10, GanymedeColour, 2)
            drg.AWBPrintText(bmpKey, "Ganymede", 51, picturebox1.Height - 19, GanymedeColour, My.Settings.font_jupiter_moons)

            drg.AWBDrawLine(bmpKey, 130, 10, 180, 10, EuropaColour, 2)
            drg.AWBPrintText(bmpKey, "Europa", 181, 3, EuropaColour, My.Settings.font_jupiter_moons)
            drg.AWBDrawLine(bmpKey, 130, picturebox1.Height - 10, 180, picturebox1.Height - 10, IOColour, 2)
            drg.AWBPrintText(bmpKey, "IO", 181, picturebox1.Height - 19, IOColour, My.Settings.font_jupiter_moons)

            picturebox1.Image = bmpKey

        Catch ex As Exception
            UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

    ''' <summary>
    ''' Short description of a satellite event
    ''' </summary>
    ''' <param name="pEvent">event number</param>
    ''' <returns>description shown in the animation</returns>
    Private Function DecodeEvent(ByVal pEvent As Byte) As String
        ' Codes with no case here, 5 and above, return an empty string just as NO_EVENT does.
        Dim mDescr As String = ""
        Try
            Select Case pEvent
                Case NO_EVENT
                    mDescr = ""
                Case OCCULTATION_START
                    mDescr = "(Occ)"
                Case ECLIPSE_START
                    mDescr = "(Ecl)"
                Case TRANSIT_START
                    mDescr = "(Trn)"
                Case SHADOW_START
                    mDescr = "(Shadow)"
            End Select
        Catch ex As Exception
            UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod.Name)
        End Try

        Return mDescr

    End Function

    ''' <summary>
    ''' Converts the Y saved by MouseMove to a day. Panel 0 gives floor(y / rowHeight) + 1, capped
    ''' at 16; panel 1 gives 17 + floor(y / rowHeight), capped at the month's last day. With
    ''' 40-pixel rows, y = 95 is day 3 on the first panel and day 19 on the second. The date box is
    ''' not changed.
    ''' </summary>
    Private Sub picGraph_Click(ByVal Index As Integer, ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' work out the day clicked from the mouse Y position
        Try

            ' height of each 1/16th of the monthly picture
            Dim mPxHt As Short = _picGraph(Index).Height / 16

            Dim LastDate As Short
            Dim tDate As Short

            ' 1 per pixel in y direction
            Dim tMouseY As Short = gpicGraphMouseY

            LastDate = cal.LastDayinMonth(TxtDate.Text)

            If Index = 0 Then
                tDate = floor(tMouseY / mPxHt) + 1
                If tDate > 16 Then tDate = 16
            Else
                tDate = 17 + floor(tMouseY / mPxHt)
                If tDate > LastDate Then tDate = LastDate
            End If

            ' events for pdate
            ShowDaysEvents(tDate, False)

        Catch ex As Exception
            UtlErr(ex.Message, Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

End Class
End Namespace
