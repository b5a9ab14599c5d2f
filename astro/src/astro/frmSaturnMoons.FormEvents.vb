' Sets up and tears down a form that plots the positions of Saturn's eight moons and animates them
' on a timer. Load sizes the per-moon data arrays, seeds the U0 inputs, creates bitmaps matching
' the picture boxes, then draws the animation boundary and the first positions. StartStopAnimation
' computes every frame up front into the per-moon Anim arrays and sets the drawing scale before it
' enables TmrAnimate. While the timer is off, the pause/step button advances gCurrAnimatePoint by
' hand. ResetAnimationControls returns the controls to their idle state, and closing releases the
' arrays and disposes the bitmaps.
Imports EvroRio.saturn
Imports EvroRio.messaging
Imports System.Math
Imports System.Enum
Imports EvroRio.fileManagement
Imports EvroRio.graphAxis
Imports EvroRio.fieldValidation

Namespace astro
Partial Public Class frmSaturnMoons
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Drops the references to every moon's Anim and Data arrays, then disposes the four bitmaps
    ''' that Load created; any exception goes to UtlErr instead of escaping the close.
    ''' </summary>
    Private Sub frmSaturnMoons_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            MimasAnim.X = Nothing
            MimasAnim.Y = Nothing
            MimasAnim.U = Nothing
            EnceladusAnim.Y = Nothing
            EnceladusAnim.X = Nothing
            EnceladusAnim.U = Nothing
            TethysAnim.Y = Nothing
            TethysAnim.X = Nothing
            TethysAnim.U = Nothing
            DioneAnim.X = Nothing
            DioneAnim.Y = Nothing
            DioneAnim.U = Nothing
            TitanAnim.X = Nothing
            TitanAnim.Y = Nothing
            TitanAnim.U = Nothing
            RheaAnim.X = Nothing
            RheaAnim.Y = Nothing
            RheaAnim.U = Nothing
            HyperionAnim.X = Nothing
            HyperionAnim.Y = Nothing
            HyperionAnim.U = Nothing
            IapetusAnim.X = Nothing
            IapetusAnim.Y = Nothing
            IapetusAnim.U = Nothing
            MimasData.X = Nothing
            EnceladusData.X = Nothing
            TethysData.X = Nothing
            DioneData.X = Nothing
            RheaData.X = Nothing
            TitanData.X = Nothing
            HyperionData.X = Nothing
            Iapetusdata.X = Nothing
            MimasData.Y = Nothing
            EnceladusData.Y = Nothing
            TethysData.Y = Nothing
            DioneData.Y = Nothing
            RheaData.Y = Nothing
            TitanData.Y = Nothing
            HyperionData.Y = Nothing
            Iapetusdata.Y = Nothing
            MimasData.U = Nothing
            EnceladusData.U = Nothing
            TethysData.U = Nothing
            DioneData.U = Nothing
            RheaData.U = Nothing
            TitanData.U = Nothing
            HyperionData.U = Nothing
            Iapetusdata.U = Nothing
            ' These are the bitmaps created in Load; disposing them frees their GDI memory now
            ' rather than waiting for collection.
            bmp(0).Dispose()
            bmp(1).Dispose()
            bmpAnimate.Dispose()
            bmpPicAxis.Dispose()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub frmSaturnMoons_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' Bounds in VB ReDim are inclusive, so each grid is 33 by 25 (indices 0..32 and
            ' 0..24); the Y and U grids below have the same shape.
            ReDim MimasData.X(32, 24)
            ReDim EnceladusData.X(32, 24)
            ReDim TethysData.X(32, 24)
            ReDim DioneData.X(32, 24)
            ReDim RheaData.X(32, 24)
            ReDim TitanData.X(32, 24)
            ReDim HyperionData.X(32, 24)
            ReDim Iapetusdata.X(32, 24)

            ReDim MimasData.Y(32, 24)
            ReDim EnceladusData.Y(32, 24)
            ReDim TethysData.Y(32, 24)
            ReDim DioneData.Y(32, 24)
            ReDim RheaData.Y(32, 24)
            ReDim TitanData.Y(32, 24)
            ReDim HyperionData.Y(32, 24)
            ReDim Iapetusdata.Y(32, 24)

            ReDim MimasData.U(32, 24)
            ReDim EnceladusData.U(32, 24)
            ReDim TethysData.U(32, 24)
            ReDim DioneData.U(32, 24)
            ReDim RheaData.U(32, 24)
            ReDim TitanData.U(32, 24)
            ReDim HyperionData.U(32, 24)
            ReDim Iapetusdata.U(32, 24)

            ' Starting U0 values for each moon; StartStopAnimation passes these control values to
            ' calcSaturnData for every frame, so user edits change the computed positions.
            MimasU0.Value = 170
            EncU0.Value = 220
            TethysU0.Value = 152
            DioneU0.Value = 126
            RheaU0.Value = 85
            txtTitanU0.Value = 116
            HyperionU0.Value = 335
            IapetusU0.Value = 290

            ' Clearing the list before adding keeps index 0 on picGraph_0 and index 1 on
            ' picGraph_1, which matches bmp(0) and bmp(1) below.
            _picGraph.Clear()
            _picGraph.Add(picGraph_0)
            _picGraph.Add(picGraph_1)

            ' Each bitmap takes the size of its picture box at load time, so drawing into it maps
            ' one to one onto the control.
            bmp(0) = New Bitmap(_picGraph.Item(0).Width, _picGraph.Item(0).Height)
            bmp(1) = New Bitmap(_picGraph.Item(1).Width, _picGraph.Item(1).Height)
            bmpAnimate = New Bitmap(picAnim.Width, picAnim.Height)
            bmpPicAxis = New Bitmap(PicAxis.Width, PicAxis.Height)

            frmMDI.utlCenterForm(Me, True)

            CmbView.SelectedIndex = 0

            TxtDate.Text = utlGetTodayShortDate()
            ' "HH" gives a two-digit 24-hour value such as "09"; StartStopAnimation later converts
            ' this text to the starting Hour.
            txtAnimateStartHr.Text = TimeOfDay.ToString("HH")
            txtAnimateForHr.Text = "72"

            UpDownHours.Value = 72

            ' The boundary is drawn first, then positions are calculated and drawn for the default
            ' date.
            DrawAnimationBoundary()

            CalcAndDrawPositions()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try

    End Sub

    Private Sub b_close_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles b_close.Click
        Try
            ' The timer is disabled before KeyExit so no further ticks run while the form closes.
            TmrAnimate.Enabled = False
            KeyExit()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try

    End Sub

    ''' <summary>
    ''' One button toggles between Pause and Step. Pause stops the timer and relabels the button
    ''' Step. Each later click draws one more frame. After the last frame, the Start state returns
    ''' and the button is disabled.
    ''' </summary>
    Private Sub cmdPauseStepAnimation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPauseStepAnimation.Click
        Try
            If cmdPauseStepAnimation.Text = "Pa&use" Then
                cmdPauseStepAnimation.Text = "S&tep"
                TmrAnimate.Enabled = False
            Else
                ' Example: a 72-hour run has frames 0..288; a Step click at 287 draws frame 288,
                ' and the next click takes the reset branch.
                If gCurrAnimatePoint < gAnimatePoints Then
                    gCurrAnimatePoint = gCurrAnimatePoint + 1
                    ' gmaxElong is the same orbit scale used when gOrbitTwips was set.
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
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Restores the date, view, animation hours and default moon selection, then recalculates
    ''' through cmdCalcPositions_Click with the same sender and arguments.
    ''' </summary>
    Private Sub CmdReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReset.Click

        Try
            TxtDate.Text = utlGetTodayShortDate()
            MonthCalendar.TodayDate = Now()
            CmbView.SelectedIndex = 0
            txtAnimateStartHr.Text = TimeOfDay.ToString("HH")
            txtAnimateForHr.Text = "72"
            UpDownHours.Value = 72
            ' By default Dione, Enceladus, Rhea, Tethys and Titan are shown, and Hyperion, Iapetus
            ' and Mimas are hidden.
            chkShowDione.Checked = True
            chkShowEnceladus.Checked = True
            chkShowHyperion.Checked = False
            chkShowIapetus.Checked = False
            chkShowMimas.Checked = False
            chkShowRhea.Checked = True
            chkShowTethys.Checked = True
            chkShowTitan.Checked = True

            cmdCalcPositions_Click(sender, e)
            TxtDate.Focus()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub MonthCalendar_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar.DateChanged

    End Sub

    ''' <summary>
    ''' Each click flips the calendar's visibility and pins it back at 68, 54.
    ''' </summary>
    Private Sub cmdShowMonthView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowMonthView.Click
        Try

            MonthCalendar.Left = 68
            MonthCalendar.Top = 54
            MonthCalendar.Visible = Not MonthCalendar.Visible

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try

    End Sub

    Private Sub cmdStartStopAnimation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStartStopAnimation.Click

        Try
            StartStopAnimation()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' The button caption selects the action. "&amp;Start" computes the whole run and starts the
    ''' timer; "&amp;Stop" only resets the controls. Frames are built by stepping the clock from the
    ''' start hour and rolling over minutes, hours and days.
    ''' </summary>
    Private Sub StartStopAnimation()
        Dim X As Integer
        Dim d1 As DateTime
        Dim d2 As DateTime
        Dim AnimateDay As Integer
        Dim AnimateMonth As Integer
        Dim AnimateYear As Integer
        Dim errorMsg As String = ""
        Dim Hour As Integer
        Dim MinutePastHour As Integer
        Dim sm As New EvroRio.saturn
        Dim saturn1 As SaturnData
        Dim ok As Boolean
        Try

            ' Both fields must be filled before either branch runs; otherwise a message is shown
            ' and nothing changes.
            If txtAnimateStartHr.Text = "" Or txtAnimateForHr.Text = "" Then
                AWBMsg("Start and For hours must both be entered", "", msgType.Information)
                Exit Sub
            End If

            If cmdStartStopAnimation.Text = "&Start" Then
                cmdPauseStepAnimation.Text = "Pa&use"
                cmdPauseStepAnimation.Enabled = True
                cmdStartStopAnimation.Text = "&Stop"
                txtAnimateStartHr.Enabled = False
                txtAnimateForHr.Enabled = False
                picAnim.Refresh()

                utlChangeCursor(cursorType.cursorHourGlass)

                'determine number of points to plot
                gAnimatePoints = CDbl(txtAnimateForHr.Text) * 4
                ' The entered hours yield four points each, so 72 hours gives 288 and arrays
                ' holding indices 0..288. A zero entry is raised to 1, so the run still has two
                ' frames.
                If gAnimatePoints = 0 Then gAnimatePoints = 1
                gCurrAnimatePoint = 0

                ' ReDim without Preserve discards any previous run, so every frame comes from this
                ' loop.
                ReDim MimasAnim.X(gAnimatePoints)
                ReDim EnceladusAnim.X(gAnimatePoints)
                ReDim TethysAnim.X(gAnimatePoints)
                ReDim DioneAnim.X(gAnimatePoints)
                ReDim RheaAnim.X(gAnimatePoints)
                ReDim TitanAnim.X(gAnimatePoints)
                ReDim HyperionAnim.X(gAnimatePoints)
                ReDim IapetusAnim.X(gAnimatePoints)
                ReDim MimasAnim.Y(gAnimatePoints)
                ReDim EnceladusAnim.Y(gAnimatePoints)
                ReDim TethysAnim.Y(gAnimatePoints)
                ReDim DioneAnim.Y(gAnimatePoints)
                ReDim RheaAnim.Y(gAnimatePoints)
                ReDim TitanAnim.Y(gAnimatePoints)
                ReDim HyperionAnim.Y(gAnimatePoints)
                ReDim IapetusAnim.Y(gAnimatePoints)
                ReDim MimasAnim.U(gAnimatePoints)
                ReDim EnceladusAnim.U(gAnimatePoints)
                ReDim TethysAnim.U(gAnimatePoints)
                ReDim DioneAnim.U(gAnimatePoints)
                ReDim RheaAnim.U(gAnimatePoints)
                ReDim TitanAnim.U(gAnimatePoints)
                ReDim HyperionAnim.U(gAnimatePoints)
                ReDim IapetusAnim.U(gAnimatePoints)

                ' Validates the typed date against MIN_YEAR..MAX_YEAR and returns it in d2 with
                ' its day, month and year; on failure the controls return to idle before the
                ' message shows.
                If Not utlValidDateRange(TxtDate.Text, MIN_YEAR, MAX_YEAR, d2, AnimateDay, AnimateMonth, AnimateYear, errorMsg) Then
                    ResetAnimationControls()
                    AWBMsg(errorMsg, "Date", msgType.Error)
                    Exit Sub
                End If

                ' d1 is the running date advanced at midnight, and the start date and hour are
                ' kept in the g-prefixed globals. A non-numeric start hour fails to convert here
                ' and is reported by UtlErr.
                d1 = d2
                Hour = txtAnimateStartHr.Text
                gAnimStartDate = d2
                gAnimStartHour = Hour
                MinutePastHour = 0

                For X = 0 To gAnimatePoints
                    ' Each frame recomputes all eight moons for the current day, hour and minute
                    ' using the U0 inputs; calculatedData holds the result.
                    sm.calcSaturnData(AnimateDay, AnimateMonth, AnimateYear, Hour, MinutePastHour,
                                       MimasU0.Value, EncU0.Value, TethysU0.Value, DioneU0.Value, RheaU0.Value,
                                       txtTitanU0.Value, HyperionU0.Value, IapetusU0.Value)
                    saturn1 = sm.calculatedData

                    ' satdata is indexed 0 to 7 as Mimas, Enceladus, Tethys, Dione, Rhea, Titan,
                    ' Hyperion, Iapetus; values are narrowed to Single for the Anim arrays.
                    MimasAnim.X(X) = CSng(saturn1.satdata(0).X)
                    EnceladusAnim.X(X) = CSng(saturn1.satdata(1).X)
                    TethysAnim.X(X) = CSng(saturn1.satdata(2).X)
                    DioneAnim.X(X) = CSng(saturn1.satdata(3).X)
                    RheaAnim.X(X) = CSng(saturn1.satdata(4).X)
                    TitanAnim.X(X) = CSng(saturn1.satdata(5).X)
                    HyperionAnim.X(X) = CSng(saturn1.satdata(6).X)
                    IapetusAnim.X(X) = CSng(saturn1.satdata(7).X)
                    MimasAnim.Y(X) = CSng(saturn1.satdata(0).Y)
                    EnceladusAnim.Y(X) = CSng(saturn1.satdata(1).Y)
                    TethysAnim.Y(X) = CSng(saturn1.satdata(2).Y)
                    DioneAnim.Y(X) = CSng(saturn1.satdata(3).Y)
                    RheaAnim.Y(X) = CSng(saturn1.satdata(4).Y)
                    TitanAnim.Y(X) = CSng(saturn1.satdata(5).Y)
                    HyperionAnim.Y(X) = CSng(saturn1.satdata(6).Y)
                    IapetusAnim.Y(X) = CSng(saturn1.satdata(7).Y)
                    MimasAnim.U(X) = CSng(saturn1.satdata(0).U)
                    EnceladusAnim.U(X) = CSng(saturn1.satdata(1).U)
                    TethysAnim.U(X) = CSng(saturn1.satdata(2).U)
                    DioneAnim.U(X) = CSng(saturn1.satdata(3).U)
                    RheaAnim.U(X) = CSng(saturn1.satdata(4).U)
                    TitanAnim.U(X) = CSng(saturn1.satdata(5).U)
                    HyperionAnim.U(X) = CSng(saturn1.satdata(6).U)
                    IapetusAnim.U(X) = CSng(saturn1.satdata(7).U)

                    ' The clock advances by ANIMATIONSTEP minutes. Reaching 60 sets minutes back
                    ' to 0 rather than keeping the excess, and adds an hour.
                    MinutePastHour += ANIMATIONSTEP
                    'inc hour if >= 60 minutes
                    If MinutePastHour >= 60 Then
                        MinutePastHour = 0
                        Hour = Hour + 1
                    End If

                    'inc date if >= midnight
                    If Hour > 23 Then
                        ' Past hour 23 the hour wraps to 0 and d1 moves to the next day.
                        ' utlValidDate then refreshes AnimateDay, AnimateMonth and AnimateYear for
                        ' the following frames, and a failure stops the run.
                        Hour = 0
                        d1 = d1.AddDays(1)

                        ok = utlValidDate(d1, d2, AnimateDay, AnimateMonth, AnimateYear, errorMsg)

                        If Not ok Then
                            ResetAnimationControls()
                            AWBMsg(errorMsg, "Date", msgType.Error)
                            Exit Sub
                        End If
                    End If

                Next X

                'set scale to gmaxElong (22) World Diameter Units (diameter of saturn, radius of orbit)
                gOrbitTwips = CDbl(picAnim.Width / 2) / gmaxElong

                ' gOrbitTwips, set above, is half the panel width divided by gmaxElong, so an
                ' elongation of gmaxElong reaches the panel edge; a 440-wide panel with gmaxElong
                ' 22 gives 10 per unit.
                utlChangeCursor(cursorType.cursorDefault)

                ' The timer is enabled only after every frame exists, so ticks never read unfilled
                ' entries; its interval comes from the speed slider.
                TmrAnimate.Enabled = True
                TmrAnimate.Interval = sldAnimateSpeed.Value

            ElseIf cmdStartStopAnimation.Text = "&Stop" Then
                ResetAnimationControls()
            End If

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the controls to idle: restores the cursor from the hourglass, relabels both buttons,
    ''' stops the timer and re-enables the hour fields. Stop and both date-failure paths use it. The
    ''' Anim arrays are left as they are.
    ''' </summary>
    Private Sub ResetAnimationControls()
        utlChangeCursor(cursorType.cursorDefault)
        cmdStartStopAnimation.Text = "&Start"
        cmdPauseStepAnimation.Text = "Pa&use"
        cmdPauseStepAnimation.Enabled = False
        TmrAnimate.Enabled = False
        txtAnimateStartHr.Enabled = True
        txtAnimateForHr.Enabled = True
    End Sub

End Class
End Namespace
