' Draws a one-day chart of daylight and darkness for the date typed in f_date, and shows rise and
' set times in text boxes. Each redraw ends in DrawSunGraph: on Load; from the calculate and reset
' buttons; and after calendar or up-down date changes when the auto-redraw setting is "Y".
' DrawSunGraph checks the date and calls sun.CalcSunRiseSet four times with rising zenith values.
' It paints coloured bands into a new bitmap, then DrawBorder adds the hour scale before the
' bitmap goes on PicSolar. Location, time zone, daylight saving and the U/L display choice all
' come from My.Settings.
Imports ObneFen.drawGraphics
Imports System.Drawing.Drawing2D
Imports EvroRio.fieldValidation
Imports EvroRio.messaging
Imports EvroRio.constants
Imports EvroRio.sun
Imports EvroRio.datetimeUTIL

Namespace astro
Public Class frmSolar
    ''' <summary>
    ''' Pixel margin kept clear on every side of PicSolar; the hour labels and tick marks of
    ''' DrawBorder are drawn inside it.
    ''' </summary>
    Const gBorder As Integer = 20
    ''' <summary>
    ''' Plot area inside the margin, recomputed from PicSolar's size on every draw, so a resized box
    ''' is picked up on the next redraw.
    ''' </summary>
    Dim gWidth, gHeight As Integer
    ''' <summary>
    ''' Public, so a caller can change the colour of full daylight; set it before Load, because Load
    ''' copies it into the legend label after the first draw.
    ''' </summary>
    Public gDaytime As Color = Color.Blue
    ''' <summary>
    ''' Band colours from lightest to darkest, used between successive set times on the left and,
    ''' reversed, between rise times on the right.
    ''' </summary>
    Dim gGray1 As Color = Color.LightSteelBlue
    Dim gGray2 As Color = Color.LightSlateGray
    Dim gGray3 As Color = Color.DarkSlateGray
    ''' <summary>
    ''' Colour of the middle band between the last set time and the first rise time; public like
    ''' gDaytime.
    ''' </summary>
    Public gDarkness As Color = Color.Black

    Dim sun As New EvroRio.sun
    Dim drg As New ObneFen.drawGraphics

    Private Sub b_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_close.Click
        Try
            KeyExit()
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub
    ''' <summary>
    ''' Checks the date first, so a bad entry only gives a warning and moves focus back, leaving the
    ''' old chart in place.
    ''' </summary>
    Private Sub cmdCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalculate.Click
        Dim pd As Date
        Dim outMessage As String = ""
        Dim mm, dd, yyyy As Short

        Try
            If utlValidDate(f_date.Text, pd, dd, mm, yyyy, outMessage) = False Then
                AWBMsg(outMessage, "Date", msgType.Warning)
                f_date.Focus()
                Return
            End If
            DrawSunGraph()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub
    ''' <summary>
    ''' Calls the calculate handler directly, so reset always redraws for today, whatever the
    ''' auto-redraw setting.
    ''' </summary>
    Private Sub CmdReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReset.Click

        Try
            f_date.Text = utlGetTodayShortDate()
            MonthCalendar.TodayDate = Now()
            cmdCalculate_Click(sender, e)
            f_date.Focus()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub
    Private Sub cmdShowMonthView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowMonthView.Click
        Try
            MonthCalendar.Visible = Not (MonthCalendar.Visible)

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub
    ''' <summary>
    ''' Draws the chart with noon at the left edge, midnight in the centre and noon again at the
    ''' right edge. Each hour is interval pixels wide. Set bands grow from the left, rise bands grow
    ''' from the right, and darkness fills the gap between them.
    ''' </summary>
    Private Sub DrawSunGraph()
        Dim i, acc As Int32
        Dim bmp As New Bitmap(PicSolar.Width, PicSolar.Height)
        Dim color As Color
        ' Only indices 0 to 3 are used. Set arrays run from zenith 90.8333 (index 0) to 108 (index
        ' 3); rise arrays run the other way, so index 0 is the earliest rise and index 3 the
        ' latest.
        Dim sunSetUT(4), sunRiseUT(4), sunSetLocal(4), sunRiseLocal(4) As Double
        Dim sunPosStart, sunPosEnd As Integer
        Dim interval As Double
        Dim pshort As Double
        Dim displayTimeSetRise As EvroRio.sun.SunRiseSet

        Dim pdate As Date 'dummy vars for function
        Dim sMessage As String = "" 'dummy vars for function
        Dim calcMessage As String = ""
        Dim t_mm, t_dd, t_yyyy As Short

        Try
            ' Repaints the box before the new bitmap is built; the bitmap replaces PicSolar.Image
            ' only at the end of the method.
            PicSolar.Refresh()

            gWidth = PicSolar.Width - (gBorder * 2)
            gHeight = PicSolar.Height - (gBorder * 2)
            interval = gWidth / 24
            interval = gWidth / 24

            pshort = My.Settings.latitude

            '------------------------------------
            'check date
            '------------------------------------
            If utlValidDate(f_date.Text, pdate, t_dd, t_mm, t_yyyy, sMessage) = False Then
                AWBMsg(sMessage, "Date", msgType.Warning)
                ' The new bitmap was never shown, so it is disposed here to avoid leaking it on an
                ' early return.
                bmp.Dispose()
                Return
            End If

            displayTimeSetRise = New EvroRio.sun.SunRiseSet

            ' The 90.8333 pass supplies the times shown in txtSunSet and txtSunRise; the 108 pass
            ' further down supplies txtAstroSet and txtAstroRise.
            displayTimeSetRise = sun.CalcSunRiseSet(pdate, 90.8333, My.Settings.TimeZone, My.Settings.DayLightSaving, My.Settings.latitude, My.Settings.longitude, calcMessage)
            sunSetUT(0) = displayTimeSetRise.sunSetUT
            sunRiseUT(3) = displayTimeSetRise.sunRiseUT
            sunSetLocal(0) = displayTimeSetRise.sunSetLocal
            sunRiseLocal(3) = displayTimeSetRise.sunRiseLocal

            displayTimeSetRise = sun.CalcSunRiseSet(pdate, 96, My.Settings.TimeZone, My.Settings.DayLightSaving, My.Settings.latitude, My.Settings.longitude, calcMessage)
            sunSetUT(1) = displayTimeSetRise.sunSetUT
            sunRiseUT(2) = displayTimeSetRise.sunRiseUT
            sunSetLocal(1) = displayTimeSetRise.sunSetLocal
            sunRiseLocal(2) = displayTimeSetRise.sunRiseLocal

            displayTimeSetRise = sun.CalcSunRiseSet(pdate, 102, My.Settings.TimeZone, My.Settings.DayLightSaving, My.Settings.latitude, My.Settings.longitude, calcMessage)
            sunSetUT(2) = displayTimeSetRise.sunSetUT
            sunRiseUT(1) = displayTimeSetRise.sunRiseUT
            sunSetLocal(2) = displayTimeSetRise.sunSetLocal
            sunRiseLocal(1) = displayTimeSetRise.sunRiseLocal


            displayTimeSetRise = sun.CalcSunRiseSet(pdate, 108, My.Settings.TimeZone, My.Settings.DayLightSaving, My.Settings.latitude, My.Settings.longitude, calcMessage)
            sunSetUT(3) = displayTimeSetRise.sunSetUT
            sunRiseUT(0) = displayTimeSetRise.sunRiseUT
            sunSetLocal(3) = displayTimeSetRise.sunSetLocal
            sunRiseLocal(0) = displayTimeSetRise.sunRiseLocal

            ' Only "L" switches the drawing to local times by overwriting the UT arrays. The text
            ' section below uses local times for any value other than "U".
            If My.Settings.PrefTimeDisplay = "L" Then
                For i = 0 To 3
                    sunSetUT(i) = sunSetLocal(i)
                    sunRiseUT(i) = sunRiseLocal(i)
                Next
            End If

            '------------------------------------
            'display day shading before sun set
            '------------------------------------
            sunPosStart = gBorder
            ' Each pass fills from the previous boundary to this zenith's set time, so the bands
            ' darken from daytime through gGray3 toward the centre.
            For i = 0 To 3

                Select Case i
                    Case 0
                        color = gDaytime
                    Case 1
                        color = gGray1
                    Case 2
                        color = gGray2
                    Case 3
                        color = gGray3
                End Select

                ' Both 0 and 24 put the end 12 intervals in, at the midnight centre. The 24 is
                ' kept in a local copy only, so a zero set time still formats as None below.
                Dim setTime As Double = sunSetUT(i)
                If setTime = 0 Then setTime = 24
                ' Maps a clock time onto the noon-to-noon axis. Example with gWidth 480 (interval
                ' 20): a set at 18.5 gives (18.5 - 12) * 20 + 20 = 150, and a set at 2.0 gives (2
                ' + 12) * 20 + 20 = 300.
                If setTime >= 0 And setTime <= 12 Then
                    sunPosEnd = (setTime + 12) * interval + gBorder
                Else
                    'time is affected by day saving
                    sunPosEnd = (setTime - 12) * interval + gBorder
                End If

                drg.AWBFillRectangle(bmp, sunPosStart, gBorder, (sunPosEnd - sunPosStart), gHeight, color)
                drg.AWBEmptyRectangle(bmp, sunPosStart, gBorder, (sunPosEnd - sunPosStart), gHeight, Color.Black, 1)
                ' The right edge of this band becomes the left edge of the next, so the bands
                ' touch with no gap.
                sunPosStart = sunPosEnd
            Next

            '------------------------------------
            'display rise
            '------------------------------------
            acc = gWidth + gBorder
            ' Runs from the latest rise (daytime) to the earliest rise, each band reaching back to
            ' the previous left edge held in acc, so darker bands sit nearer the centre.
            For i = 3 To 0 Step -1
                Select Case i
                    Case 0
                        color = gGray3
                    Case 1
                        color = gGray2
                    Case 2
                        color = gGray1
                    Case 3
                        color = gDaytime
                End Select
                ' Rise times are always shifted by +12. Example: a rise at 6.0 with interval 20
                ' gives (6 + 12) * 20 + 20 = 380.
                sunPosEnd = (sunRiseUT(i) + 12) * interval + gBorder

                drg.AWBFillRectangle(bmp, sunPosEnd, gBorder, (acc - sunPosEnd), gHeight, color)
                drg.AWBEmptyRectangle(bmp, sunPosEnd, gBorder, (acc - sunPosEnd), gHeight, Color.Black, 1)
                acc = sunPosEnd
            Next

            ' After both loops, sunPosStart is the last set position and acc the earliest rise
            ' position; darkness fills the span between them.
            drg.AWBFillRectangle(bmp, sunPosStart, gBorder, (acc - sunPosStart), gHeight, gDarkness)
            drg.AWBEmptyRectangle(bmp, sunPosStart, gBorder, (acc - sunPosStart), gHeight, Color.Black, 1)

            '------------------------------------
            'display text
            '------------------------------------
            Dim hh, mm As Short

            ' Splits decimal hours into whole hours and whole minutes, with the minutes truncated,
            ' not rounded: 18.5 becomes 18:30 and 6.999 becomes 06:59.
            If My.Settings.PrefTimeDisplay = "U" Then

                hh = Int(sunSetUT(0))
                mm = Int((sunSetUT(0) - hh) * 60)
                txtSunSet.Text = hh.ToString("00") & ":" & mm.ToString("00")

                hh = Int(sunRiseUT(3))
                mm = Int((sunRiseUT(3) - hh) * 60)
                txtSunRise.Text = hh.ToString("00") & ":" & mm.ToString("00")

                hh = Int(sunSetUT(3))
                mm = Int((sunSetUT(3) - hh) * 60)
                txtAstroSet.Text = hh.ToString("00") & ":" & mm.ToString("00")
                ' A time of exactly zero, which the drawing treats as midnight, is shown as None
                ' for the deepest zenith pass.
                If txtAstroSet.Text = "00:00" Then txtAstroSet.Text = "None"

                hh = Int(sunRiseUT(0))
                mm = Int((sunRiseUT(0) - hh) * 60)
                txtAstroRise.Text = hh.ToString("00") & ":" & mm.ToString("00")
                If txtAstroRise.Text = "00:00" Then txtAstroRise.Text = "None"
            Else
                hh = Int(sunSetLocal(0))
                mm = Int((sunSetLocal(0) - hh) * 60)
                txtSunSet.Text = hh.ToString("00") & ":" & mm.ToString("00")

                hh = Int(sunRiseLocal(3))
                mm = Int((sunRiseLocal(3) - hh) * 60)
                txtSunRise.Text = hh.ToString("00") & ":" & mm.ToString("00")

                hh = Int(sunSetLocal(3))
                mm = Int((sunSetLocal(3) - hh) * 60)
                txtAstroSet.Text = hh.ToString("00") & ":" & mm.ToString("00")
                If txtAstroSet.Text = "00:00" Then txtAstroSet.Text = "None"


                hh = Int(sunRiseLocal(0))
                mm = Int((sunRiseLocal(0) - hh) * 60)
                txtAstroRise.Text = hh.ToString("00") & ":" & mm.ToString("00")
                If txtAstroRise.Text = "00:00" Then txtAstroRise.Text = "None"
            End If

            DrawBorder(bmp)
            ' The new bitmap is put in place before the old one is disposed, so PicSolar never
            ' holds a disposed image.
            Dim oldImage As Image = PicSolar.Image
            PicSolar.Image = bmp
            If oldImage IsNot Nothing Then oldImage.Dispose()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try

    End Sub
    ''' <summary>
    ''' Draws 25 ticks and labels, at the top and bottom, one per hour boundary; the labels start at
    ''' 12 and wrap from 23 to 0, so they read 12 to 23, 0 to 12.
    ''' </summary>
    Private Sub DrawBorder(ByRef pbmp As Bitmap)
        Dim pc As Color = Color.Black
        Dim i As Integer
        Dim j As Short
        Dim pwidth As Double
        Try

            ' Recomputed here as well, so the tick spacing matches the band spacing DrawSunGraph
            ' used for the same box size.
            Me.gWidth = Me.PicSolar.Width - (gBorder * 2)
            Me.gHeight = Me.PicSolar.Height - (gBorder * 2)

            pwidth = Me.gWidth / 24
            j = 12
            For i = 0 To 24
                drg.AWBDrawLine(pbmp, gBorder + i * pwidth, 0, gBorder + i * pwidth, 5, pc, 1, DashStyle.Solid)
                ' Str pads positive numbers with a leading space; the -10 offset roughly centres
                ' the label on its tick.
                drg.AWBPrintText(pbmp, Str(j), gBorder + i * pwidth - 10, 5, pc, Nothing)
                ' Bottom ticks run 8 pixels up from the bitmap's lower edge, and their labels sit
                ' inside the bottom margin.
                drg.AWBDrawLine(pbmp, gBorder + i * pwidth, pbmp.Height, gBorder + i * pwidth, pbmp.Height - 8, pc, 1, DashStyle.Solid)
                drg.AWBPrintText(pbmp, Str(j), gBorder + i * pwidth - 10, pbmp.Height - gBorder, pc, Nothing)
                j = j + 1
                If j > 23 Then j = 0
            Next


        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub
    ''' <summary>
    ''' Puts the cursor back in the date box each time the form becomes active.
    ''' </summary>
    Private Sub frmSolar_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            f_date.Focus()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub
    Private Sub frmSolar_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            frmMDI.RestablishMDILogo()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub
    Private Sub frmSolar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            frmMDI.utlCenterForm(Me, True)
            '-------------------------------
            'set default values for selects
            '-------------------------------

            f_date.Text = utlGetTodayShortDate()
            MonthCalendar.TodayDate = Now()
            If My.Settings.PrefTimeDisplay = "U" Then
                ' The doubled ampersand shows a literal & in the frame caption instead of marking
                ' a keyboard shortcut.
                FrameTime.Text = "Sun Rise && Set U.T."
                Framecalc.Text = "Calculate in U.T. for Date"
            Else
                FrameTime.Text = "Sun Rise && Set Local"
                Framecalc.Text = "Calculate in Local Time for Date"
            End If

            DrawSunGraph()


            ' The legend labels copy the band colours after the first draw, so changes made to
            ' gDaytime before Load show in both places.
            lblKey1.BackColor = gDaytime
            LblKey2.BackColor = gGray1
            lblKey3.BackColor = gGray2
            lblKey4.BackColor = gGray3

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try

    End Sub
    ''' <summary>
    ''' Public entry for closing the form; the close button routes through here.
    ''' </summary>
    Public Sub KeyExit()
        Try

            Me.Close()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub
    Private Sub MonthCalendar_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar.DateSelected
        Try
            Me.f_date.Text = MonthCalendar.SelectionStart.ToShortDateString
            ' The calendar is visible while a date is picked, so this toggle hides it again.
            MonthCalendar.Visible = Not (MonthCalendar.Visible)
            If My.Settings.PrefOptionAutoRedrawDateIncDec = "Y" Then
                Call cmdCalculate_Click(sender, e)
            End If
            f_date.Focus()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub
    Private Sub UpDownDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpDownDate.ValueChanged
        Try
            ' CDate throws on text that is not a date; the Catch reports it through UtlErr and the
            ' date stays as it was.
            Dim pdate As Date = CDate(Me.f_date.Text)
            pdate = pdate.AddDays(UpDownDate.Value)

            f_date.Text = pdate.ToShortDateString

            ' Resetting to 0 makes each click count as a one-step change from the current text,
            ' not a running total added again on every change.
            UpDownDate.Value = 0
            If My.Settings.PrefOptionAutoRedrawDateIncDec = "Y" Then
                Call cmdCalculate_Click(sender, e)
            End If

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub MonthCalendar_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar.DateChanged

    End Sub
End Class
End Namespace
