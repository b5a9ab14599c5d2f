Imports System.Drawing.Drawing2D
Imports EvroRio
Imports ObneFen
Namespace astro
Partial Public Class frmSaturnMoons
    Inherits System.Windows.Forms.Form

    Public Sub DrawAnimation(ByVal pMaxElong As Double, ByVal pTwips As Double)
        Try
            'sub to draw current Animation point
            Dim TempDate As System.DateTime
            Dim D As Integer
            Dim M As Integer
            Dim Yr As Integer
            Dim whatToText As String = ""
            Dim Hour As Integer
            Dim i As Integer
            Dim Point As String = ""
            Dim Minute As Integer
            Dim PointTwips As Double
            ' PointTwips keeps gOrbitTwips as a Double, so Y uses the same scale as X. For
            ' example, 12.6 gives 12.6 for both Y and X.
            PointTwips = gOrbitTwips

            'test the date to Animate on
            If Not utlValidDateRange(gAnimStartDate, MIN_YEAR, MAX_YEAR, TempDate, D, M, Yr, whatToText) Then
                AWBMsg(whatToText, "Date", msgType.Info)
                Exit Sub
            End If

            'set up start hour minute
            Hour = gAnimStartHour
            Minute = 0

            'Clear the buffer for next Animation
            drg.AWBFillRectangle(bmpAnimate, 0, 0, bmpAnimate.Width, bmpAnimate.Height, Color.Black)

            'put in E/ W to mark Earth earth on saturn orbit plane
            If (CmbView.SelectedIndex = 0) Then
                drg.AWBCurrentX = bmpAnimate.Width / 4
                drg.AWBCurrentY = 10
                drg.AWBPrintText(bmpAnimate, "East", drg.AWBCurrentX, drg.AWBCurrentY, Color.White, Nothing)
                drg.AWBCurrentX = bmpAnimate.Width - bmpAnimate.Width / 4
                drg.AWBCurrentY = 10
                drg.AWBPrintText(bmpAnimate, "West", drg.AWBCurrentX, drg.AWBCurrentY, Color.White, Nothing)
            Else
                drg.AWBCurrentX = bmpAnimate.Width / 4
                drg.AWBCurrentY = 10
                drg.AWBPrintText(bmpAnimate, "West", drg.AWBCurrentX, drg.AWBCurrentY, Color.White, Nothing)
                drg.AWBCurrentX = bmpAnimate.Width - bmpAnimate.Width / 4
                drg.AWBCurrentY = 10
                drg.AWBPrintText(bmpAnimate, "East", drg.AWBCurrentX, drg.AWBCurrentY, Color.White, Nothing)
            End If


            'copy the current animation point
            Dim SaveCurrAnimatePoint As Integer = gCurrAnimatePoint
            ' The frame time is rebuilt from the start hour on every call: point n is n × 15
            ' minutes after it. For example, start hour 22 and point 10 give 150 minutes, shown as
            ' 00:30 on the next day.
            For i = 1 To gCurrAnimatePoint
                'increase minutes
                Minute += ANIMATIONSTEP
                'if minutes reach 60 then roll over to the next hour
                If Minute >= 60 Then
                    Minute = 0     'reset minutes
                    Hour += 1      'increment hour
                End If
                'if Hour is > 23 then roll over to the next day
                If Hour > 23 Then
                    Hour = 0     'reset hour
                    TempDate = TempDate.AddDays(1) ' increment day
                    'test the date to Animate on
                    If Not utlValidDate(TempDate, TempDate, D, M, Yr, whatToText) Then
                        AWBMsg(whatToText, "Date", msgType.Info)
                        Exit Sub
                    End If
                End If
            Next
            'set the Date Time textbox
            txtAnimateDateTime.Text = TempDate.ToShortDateString & " " & Hour.ToString("00") & ":" & Minute.ToString("00")
            'refresh the textbox
            txtAnimateDateTime.Refresh()

            'copy the saturn image
            Dim saturnImg As Image = My.Resources.saturn
            Dim b As New Bitmap(saturnImg)
            'get the graphics context of the display buffer
            Dim g As Graphics = Graphics.FromImage(bmpAnimate)
            'copy image to buffer
            g.DrawImage(b, CInt(bmpAnimate.Width / 2) - CInt(saturnImg.Width / 2), CInt(bmpAnimate.Height / 2) - CInt(saturnImg.Height / 2))

            'dispose graphics context and images so memory is freed
            g.Dispose()
            b.Dispose()
            saturnImg.Dispose()

            If (chkDisplayMimas.Checked) Then
                ' In view 0 X is mirrored so that a positive X lands on the left half, where that
                ' view prints "East". In any other view a positive X is drawn on the right, under
                ' that view's "East" label. The sign change is written back into MimasAnim.X
                ' itself, so drawing the same point a second time flips it back.
                If (CmbView.SelectedIndex = 0) Then
                    If (MimasAnim.X(SaveCurrAnimatePoint) < 0) Then
                        MimasAnim.X(SaveCurrAnimatePoint) = Math.Abs(MimasAnim.X(SaveCurrAnimatePoint))
                    Else
                        MimasAnim.X(SaveCurrAnimatePoint) = -MimasAnim.X(SaveCurrAnimatePoint)
                    End If
                End If
                ' Y is always negated so that a positive Y is plotted above the centre, because
                ' GDI+ Y grows downward. Like X, the change is written back into the array.
                If (MimasAnim.Y(SaveCurrAnimatePoint) < 0) Then
                    MimasAnim.Y(SaveCurrAnimatePoint) = Math.Abs(MimasAnim.Y(SaveCurrAnimatePoint))
                Else
                    MimasAnim.Y(SaveCurrAnimatePoint) = -MimasAnim.Y(SaveCurrAnimatePoint)
                End If
                ' The vertical centre comes from picAnim's height and the horizontal centre from
                ' the bitmap's width, so the moons line up with Saturn only while the two match.
                M = picAnim.Height / 2 + (MimasAnim.Y(SaveCurrAnimatePoint) * PointTwips)
                ' D and M are reused here as pixel coordinates. Assigning the Double products to
                ' Integer rounds them.
                D = MimasAnim.X(SaveCurrAnimatePoint) * gOrbitTwips
                D = bmpAnimate.Width / 2 + D
                'draw the point on the buffer
                drg.AWBFillCircle(bmpAnimate, D, M, 3, MimasColour)
                'draw the line to the point
                drg.AWBDrawLine(bmpAnimate, D, M, D, M - 10, MimasColour, 1, DashStyle.Solid)
                'draw the name next to point
                If (MimasAnim.U(SaveCurrAnimatePoint) > 170 And MimasAnim.U(SaveCurrAnimatePoint) < 190) And chkShowSC.Checked Then
                    Point = " Mimas (SC) "
                Else
                    Point = " Mimas "
                End If
                ' The label sits 10 pixels above the end of its line. The pairs step up from Mimas
                ' 10/20 to Enceladus 20/30 and Tethys 30/40, and Dione through Iapetus all use
                ' 40/50, so the inner moons' labels sit at different heights.
                drg.AWBPrintText(bmpAnimate, Point, D, M - 20, MimasColour, Nothing)
            End If

            ' Same steps as Mimas: mirror X in view 0, negate Y, scale by gOrbitTwips, then offset
            ' from the centre.
            If (chkDisplayEnceladus.Checked) Then
                If (CmbView.SelectedIndex = 0) Then
                    If (EnceladusAnim.X(SaveCurrAnimatePoint) < 0) Then
                        EnceladusAnim.X(SaveCurrAnimatePoint) = Math.Abs(EnceladusAnim.X(SaveCurrAnimatePoint))
                    Else
                        EnceladusAnim.X(SaveCurrAnimatePoint) = -EnceladusAnim.X(SaveCurrAnimatePoint)
                    End If
                End If
                If (EnceladusAnim.Y(SaveCurrAnimatePoint) < 0) Then
                    EnceladusAnim.Y(SaveCurrAnimatePoint) = Math.Abs(EnceladusAnim.Y(SaveCurrAnimatePoint))
                Else
                    EnceladusAnim.Y(SaveCurrAnimatePoint) = -EnceladusAnim.Y(SaveCurrAnimatePoint)
                End If
                M = picAnim.Height / 2 + (EnceladusAnim.Y(SaveCurrAnimatePoint) * PointTwips)
                D = EnceladusAnim.X(SaveCurrAnimatePoint) * gOrbitTwips
                D = bmpAnimate.Width / 2 + D
                'draw the point on the buffer
                drg.AWBFillCircle(bmpAnimate, D, M, 3, EnceladusColour)
                'draw the line to the point
                drg.AWBDrawLine(bmpAnimate, D, M, D, M - 20, EnceladusColour, 1, DashStyle.Solid)
                'draw the name next to point
                If (EnceladusAnim.U(SaveCurrAnimatePoint) > 170 And EnceladusAnim.U(SaveCurrAnimatePoint) < 190) And chkShowSC.Checked Then
                    Point = " Enceladus (SC) "
                Else
                    Point = " Enceladus "
                End If
                drg.AWBPrintText(bmpAnimate, Point, D, M - 30, EnceladusColour, Nothing)
            End If

            If (chkDisplayTethys.Checked) Then
                If (CmbView.SelectedIndex = 0) Then
                    If (TethysAnim.X(SaveCurrAnimatePoint) < 0) Then
                        TethysAnim.X(SaveCurrAnimatePoint) = Math.Abs(TethysAnim.X(SaveCurrAnimatePoint))
                    Else
                        TethysAnim.X(SaveCurrAnimatePoint) = -TethysAnim.X(SaveCurrAnimatePoint)
                    End If
                End If
                If (TethysAnim.Y(SaveCurrAnimatePoint) < 0) Then
                    TethysAnim.Y(SaveCurrAnimatePoint) = Math.Abs(TethysAnim.Y(SaveCurrAnimatePoint))
                Else
                    TethysAnim.Y(SaveCurrAnimatePoint) = -TethysAnim.Y(SaveCurrAnimatePoint)
                End If
                M = picAnim.Height / 2 + (TethysAnim.Y(SaveCurrAnimatePoint) * PointTwips)
                D = TethysAnim.X(SaveCurrAnimatePoint) * gOrbitTwips
                D = bmpAnimate.Width / 2 + D
                'draw the point on the buffer
                drg.AWBFillCircle(bmpAnimate, D, M, 3, TethysColour)
                'draw the line to the point
                drg.AWBDrawLine(bmpAnimate, D, M, D, M - 30, TethysColour, 1, DashStyle.Solid)
                'draw the name next to point
                If (TethysAnim.U(SaveCurrAnimatePoint) > 170 And TethysAnim.U(SaveCurrAnimatePoint) < 190) And chkShowSC.Checked Then
                    Point = " Tethys (SC) "
                Else
                    Point = " Tethys "
                End If
                drg.AWBPrintText(bmpAnimate, Point, D, M - 40, TethysColour, Nothing)
            End If

            If (chkDisplayDione.Checked) Then
                If (CmbView.SelectedIndex = 0) Then
                    If (DioneAnim.X(SaveCurrAnimatePoint) < 0) Then
                        DioneAnim.X(SaveCurrAnimatePoint) = Math.Abs(DioneAnim.X(SaveCurrAnimatePoint))
                    Else
                        DioneAnim.X(SaveCurrAnimatePoint) = -DioneAnim.X(SaveCurrAnimatePoint)
                    End If
                End If
                If (DioneAnim.Y(SaveCurrAnimatePoint) < 0) Then
                    DioneAnim.Y(SaveCurrAnimatePoint) = Math.Abs(DioneAnim.Y(SaveCurrAnimatePoint))
                Else
                    DioneAnim.Y(SaveCurrAnimatePoint) = -DioneAnim.Y(SaveCurrAnimatePoint)
                End If
                M = picAnim.Height / 2 + (DioneAnim.Y(SaveCurrAnimatePoint) * PointTwips)
                D = DioneAnim.X(SaveCurrAnimatePoint) * gOrbitTwips
                D = bmpAnimate.Width / 2 + D
                'draw the point on the buffer
                drg.AWBFillCircle(bmpAnimate, D, M, 3, DioneColour)
                'draw the line to the point
                drg.AWBDrawLine(bmpAnimate, D, M, D, M - 40, DioneColour, 1, DashStyle.Solid)
                'draw the name next to point
                If (DioneAnim.U(SaveCurrAnimatePoint) > 170 And DioneAnim.U(SaveCurrAnimatePoint) < 190) And chkShowSC.Checked Then
                    Point = " Dione (SC) "
                Else
                    Point = " Dione "
                End If
                drg.AWBPrintText(bmpAnimate, Point, D, M - 50, DioneColour, Nothing)
            End If

            If (chkDisplayRhea.Checked) Then
                If (CmbView.SelectedIndex = 0) Then
                    If (RheaAnim.X(SaveCurrAnimatePoint) < 0) Then
                        RheaAnim.X(SaveCurrAnimatePoint) = Math.Abs(RheaAnim.X(SaveCurrAnimatePoint))
                    Else
                        RheaAnim.X(SaveCurrAnimatePoint) = -RheaAnim.X(SaveCurrAnimatePoint)
                    End If
                End If
                If (RheaAnim.Y(SaveCurrAnimatePoint) < 0) Then
                    RheaAnim.Y(SaveCurrAnimatePoint) = Math.Abs(RheaAnim.Y(SaveCurrAnimatePoint))
                Else
                    RheaAnim.Y(SaveCurrAnimatePoint) = -RheaAnim.Y(SaveCurrAnimatePoint)
                End If
                M = picAnim.Height / 2 + (RheaAnim.Y(SaveCurrAnimatePoint) * PointTwips)
                D = RheaAnim.X(SaveCurrAnimatePoint) * gOrbitTwips
                D = bmpAnimate.Width / 2 + D
                'draw the point on the buffer
                drg.AWBFillCircle(bmpAnimate, D, M, 3, RheaColour)
                'draw the line to the point
                drg.AWBDrawLine(bmpAnimate, D, M, D, M - 40, RheaColour, 1, DashStyle.Solid)
                'draw the name next to point
                If (RheaAnim.U(SaveCurrAnimatePoint) > 170 And RheaAnim.U(SaveCurrAnimatePoint) < 190) And chkShowSC.Checked Then
                    Point = " Rhea (SC) "
                Else
                    Point = " Rhea "
                End If
                drg.AWBPrintText(bmpAnimate, Point, D, M - 50, RheaColour, Nothing)
            End If

            If (chkDisplayTitan.Checked) Then
                If (CmbView.SelectedIndex = 0) Then
                    If (TitanAnim.X(SaveCurrAnimatePoint) < 0) Then
                        TitanAnim.X(SaveCurrAnimatePoint) = Math.Abs(TitanAnim.X(SaveCurrAnimatePoint))
                    Else
                        TitanAnim.X(SaveCurrAnimatePoint) = -TitanAnim.X(SaveCurrAnimatePoint)
                    End If
                End If
                If (TitanAnim.Y(SaveCurrAnimatePoint) < 0) Then
                    TitanAnim.Y(SaveCurrAnimatePoint) = Math.Abs(TitanAnim.Y(SaveCurrAnimatePoint))
                Else
                    TitanAnim.Y(SaveCurrAnimatePoint) = -TitanAnim.Y(SaveCurrAnimatePoint)
                End If
                M = picAnim.Height / 2 + (TitanAnim.Y(SaveCurrAnimatePoint) * PointTwips)
                D = TitanAnim.X(SaveCurrAnimatePoint) * gOrbitTwips
                D = bmpAnimate.Width / 2 + D
                'draw the point on the buffer
                drg.AWBFillCircle(bmpAnimate, D, M, 3, TitanColour)
                'draw the line to the point
                drg.AWBDrawLine(bmpAnimate, D, M, D, M - 40, TitanColour, 1, DashStyle.Solid)
                'draw the name next to point
                If (TitanAnim.U(SaveCurrAnimatePoint) > 170 And TitanAnim.U(SaveCurrAnimatePoint) < 190) And chkShowSC.Checked Then
                    Point = " Titan (SC) "
                Else
                    Point = " Titan "
                End If
                drg.AWBPrintText(bmpAnimate, Point, D, M - 50, TitanColour, Nothing)
            End If


            If (chkDisplayHyperion.Checked) Then
                If (CmbView.SelectedIndex = 0) Then
                    If (HyperionAnim.X(SaveCurrAnimatePoint) < 0) Then
                        HyperionAnim.X(SaveCurrAnimatePoint) = Math.Abs(HyperionAnim.X(SaveCurrAnimatePoint))
                    Else
                        HyperionAnim.X(SaveCurrAnimatePoint) = -HyperionAnim.X(SaveCurrAnimatePoint)
                    End If
                End If
                If (HyperionAnim.Y(SaveCurrAnimatePoint) < 0) Then
                    HyperionAnim.Y(SaveCurrAnimatePoint) = Math.Abs(HyperionAnim.Y(SaveCurrAnimatePoint))
                Else
                    HyperionAnim.Y(SaveCurrAnimatePoint) = -HyperionAnim.Y(SaveCurrAnimatePoint)
                End If
                M = picAnim.Height / 2 + (HyperionAnim.Y(SaveCurrAnimatePoint) * PointTwips)
                D = HyperionAnim.X(SaveCurrAnimatePoint) * gOrbitTwips
                D = bmpAnimate.Width / 2 + D
                'draw the point on the buffer
                drg.AWBFillCircle(bmpAnimate, D, M, 3, HyperionColour)
                'draw the line to the point
                drg.AWBDrawLine(bmpAnimate, D, M, D, M - 40, HyperionColour, 1, DashStyle.Solid)
                'draw the name next to point
                If (HyperionAnim.U(SaveCurrAnimatePoint) > 170 And HyperionAnim.U(SaveCurrAnimatePoint) < 190) And chkShowSC.Checked Then
                    Point = " Hyperion (SC) "
                Else
                    Point = " Hyperion "
                End If
                drg.AWBPrintText(bmpAnimate, Point, D, M - 50, HyperionColour, Nothing)
            End If

            If (ChkDisplayIapetus.Checked) Then
                If (CmbView.SelectedIndex = 0) Then
                    If (IapetusAnim.X(SaveCurrAnimatePoint) < 0) Then
                        IapetusAnim.X(SaveCurrAnimatePoint) = Math.Abs(IapetusAnim.X(SaveCurrAnimatePoint))
                    Else
                        IapetusAnim.X(SaveCurrAnimatePoint) = -IapetusAnim.X(SaveCurrAnimatePoint)
                    End If
                End If
                If (IapetusAnim.Y(SaveCurrAnimatePoint) < 0) Then
                    IapetusAnim.Y(SaveCurrAnimatePoint) = Math.Abs(IapetusAnim.Y(SaveCurrAnimatePoint))
                Else
                    IapetusAnim.Y(SaveCurrAnimatePoint) = -IapetusAnim.Y(SaveCurrAnimatePoint)
                End If
                M = picAnim.Height / 2 + (IapetusAnim.Y(SaveCurrAnimatePoint) * PointTwips)
                D = IapetusAnim.X(SaveCurrAnimatePoint) * gOrbitTwips
                D = bmpAnimate.Width / 2 + D
                'draw the point on the buffer
                drg.AWBFillCircle(bmpAnimate, D, M, 3, IapetusColour)
                'draw the line to the point
                drg.AWBDrawLine(bmpAnimate, D, M, D, M - 40, IapetusColour, 1, DashStyle.Solid)
                'draw the name next to point
                If (IapetusAnim.U(SaveCurrAnimatePoint) > 170 And IapetusAnim.U(SaveCurrAnimatePoint) < 190) And chkShowSC.Checked Then
                    Point = " Iapetus (SC) "
                Else
                    Point = " Iapetus "
                End If
                drg.AWBPrintText(bmpAnimate, Point, D, M - 50, IapetusColour, Nothing)
            End If

            ' This is reached on the last point. The timer itself is stopped on the following
            ' tick.
            If gCurrAnimatePoint >= gAnimatePoints Then
                'Animate button if animation is cpmplete animation, StartStop
                cmdStartStopAnimation.Text = "&Start"
            End If
            'Display the buffer
            picAnim.Image = bmpAnimate

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub


    Private Sub cmdCalcPositions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalcPositions.Click
        'draw positions for all moons 
        Try
            Dim TempDate As System.DateTime, whatToText As String = ""
            Dim forHours As Short
            Dim D As Short, M As Short, Yr As Short

            ' This is checked here as well as in CalcAndDrawPositions so that txtAnimateForHr is
            ' never altered for a bad date.
            If Not utlValidDateRange(TxtDate.Text, MIN_YEAR, MAX_YEAR, _
                TempDate, D, M, Yr, whatToText) Then
                AWBMsg(whatToText, "Date", msgType.Info)
                TxtDate.Focus()
                Exit Sub
            End If
            'copy current HrsToGet in local var
            forHours = txtAnimateForHr.Text
            'set Animate for hour to zero so it calculates one days data
            txtAnimateForHr.Text = 0
            'sub draw positions one for each planet
            CalcAndDrawPositions()
            'set Animate for hour as user entered it
            txtAnimateForHr.Text = forHours
            ' CalcAndDrawPositions catches its own errors, so even when it fails, txtAnimateForHr
            ' is restored above to the user's value, rounded to a whole number by the Short.
            TxtDate.Focus()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
    ''' <summary>
    ''' The date is validated first, so nothing is drawn for an invalid entry. The key and day
    ''' boundaries are drawn before the month's data is calculated and plotted.
    ''' </summary>
    Private Sub CalcAndDrawPositions()
        ' this sub plots positions in month grid.calculates and draws a whole month
        Try
            Dim TempDate As System.DateTime, whatToText As String = ""
            Dim D As Short, M As Short, Yr As Short

            'test the date before you start
            If Not utlValidDateRange(TxtDate.Text, MIN_YEAR, MAX_YEAR, _
                TempDate, D, M, Yr, whatToText) Then
                AWBMsg(whatToText, "Date", msgType.Info)
                TxtDate.Focus()
                Exit Sub
            End If

            DrawKey()

            DrawDayBoundaries()
            'calculate the monthly data
            CalculateMonthsData()
            ' plot the monthly data
            PlotMonthsData()
            'test the date to check if it ran into next month
            If Not utlValidDateRange(TxtDate.Text, MIN_YEAR, MAX_YEAR, TempDate, D, M, Yr, whatToText) Then
                AWBMsg(whatToText, "Date", msgType.Info)
                Exit Sub
            End If

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub


    Private Sub picGraph_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picGraph_0.Click
        Try
            picGraph_Click(0, sender, e)
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Each graph box holds 16 day rows. Click carries no coordinates, so the Y from the last
    ''' MouseMove is used. For example, a height of 320 gives H = 20, and Y = 45 is day 3 in box 0
    ''' and day 19 in box 1, with box 1 capped at the month's last day. H is rounded to whole
    ''' pixels, so the bottom pixels can give one row past 16.
    ''' </summary>
    Private Sub picGraph_Click(ByVal Index As Integer, ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' this sub works out the day of month from the point clicked on the graph

        Dim D As Short, mouseY As Short
        Dim H As Short
        Dim DaysInMonth As Short
        Try
            'get the signs dimension from the form
            H = _picGraph(Index).Height / 16
            'get the mouse Y from the last MouseMove
            mouseY = gpicGraphMouseY
            'get the last day of the selected month 
            DaysInMonth = cal.LastDayinMonth(TxtDate.Text)
            'first grap box it is 1 to 18
            If Index = 0 Then
                'calculate new day of month from the y point of mouse click
                D = floor(mouseY / H) + 1
                Return
            End If
            'second grap box it is 17/18 to end of the month or 
            'second graph box is filled in such a way that it starts from 17/18, which ever end of month is less stop
            D = 17 + floor(mouseY / H)
            If D > DaysInMonth Then D = DaysInMonth

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub


    Private Sub picGraph_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picGraph_1.Click
        Try
            picGraph_Click(1, sender, e)
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub picGraph_MouseMove(ByVal Index As Integer, ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        'just record the mouse Y movement withen the graph box
        Try
            ' Click events carry no position, so the Y is kept here for picGraph_Click. The last
            ' move before a click is always over the box being clicked.
            gpicGraphMouseY = e.Y

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
    Private Sub picGraph_0_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
        picGraph_0.MouseMove
        Try
            picGraph_MouseMove(0, sender, e)
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub picGraph_1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
        picGraph_1.MouseMove
        Try
            picGraph_MouseMove(1, sender, e)
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub sldAnimateSpeed_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sldAnimateSpeed.Scroll
    End Sub

    Private Sub sldAnimateSpeed_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sldAnimateSpeed.ValueChanged
        'for changing the speed of Animation
        Try
            ' Interval is in milliseconds, so a higher slider value slows the animation. Timer
            ' rejects values below 1, which would end in the Catch.
            TmrAnimate.Interval = sldAnimateSpeed.Value
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub


    Private Sub TabJupiter_Deselecting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles TabJupiter.Deselecting
        Try
            ' Deselecting fires before SelectedIndexChanged, so this holds the tab being left when
            ' the new tab's handler runs.
            TabJupiter_PreviousTab = e.TabPageIndex
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub TabJupiter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabJupiter.SelectedIndexChanged

        Dim PrevTab As Integer

        PrevTab = TabJupiter_PreviousTab
        Try
            ' Empty fields get defaults so the numeric conversions here and in DrawAnimation do
            ' not fail on blank text.
            If TxtDate.Text = "" Then TxtDate.Text = utlGetTodayShortDate()
            If txtAnimateStartHr.Text = "" Then txtAnimateStartHr.Text = 0
            If txtAnimateForHr.Text = "" Then txtAnimateForHr.Text = "0"

            Dim forHours As Short

            ' Writing 0 and then the value back raises TextChanged on txtAnimateForHr (unless it
            ' is already 0) and leaves the text as a plain whole number, for example 05 becomes 5.
            ' A non-numeric value throws here before the field is touched.
            forHours = txtAnimateForHr.Text
            txtAnimateForHr.Text = 0
            txtAnimateForHr.Text = forHours
            TxtDate.Focus()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub TmrAnimate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmrAnimate.Tick
        ' this sub handles the animation timer, function for animatuing the visible planets
        Try
            ' start or stope
            If gCurrAnimatePoint >= gAnimatePoints Then
                cmdStartStopAnimation.Text = "&Start"
                'disable timer
                TmrAnimate.Enabled = False
                txtAnimateStartHr.Enabled = True
                txtAnimateForHr.Enabled = True
                Return
            End If
            'increment current animate pointer
            gCurrAnimatePoint = gCurrAnimatePoint + 1
            ' draw at pointer
            DrawAnimation(gmaxElong, gOrbitTwips)
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Fix truncates toward zero, which equals floor only for positive X. Negatives use Math.Floor,
    ''' for example -0.5 gives -1. A result outside Integer range throws, and 0 is returned.
    ''' </summary>
    Private Function floor(ByVal X As Double) As Integer
        'functions are localised for speed
        'ie when you pass an argument then it is copied to local Stack and  it is slower 
        Try
            If X > 0 Then
                floor = Fix(X)
            Else
                floor = Math.Floor(X)
            End If
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Function

    ''' <summary>
    ''' Reduces X to the range 0 up to but not including 360 and writes it back to the caller's
    ''' variable through ByRef. For example, 725 becomes 5 and -30 becomes 330.
    ''' </summary>
    Private Function PrimerGiro(ByRef X As Double) As Double
        Try
            X = X - (360 * floor(X / 360))
            PrimerGiro = X
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Function



End Class
End Namespace
