' Computes, for each hour of the month named in TxtDate, the X, Y and U values of eight satellites
' of Saturn, and draws their X values as traces on two stacked chart bitmaps: bmp(0) holds days 1
' to 16 and bmp(1) holds day 17 onward. CalculateMonthsData fills the shared per-moon tables,
' indexed by (day, hour), that GetElongLimits and PlotMonthsData later read, so it must run first.
' DrawDayBoundaries fills whole rows of bmp(0) and bmp(1), so it has to paint them before
' PlotMonthsData draws lines on them. The horizontal scale comes from the largest east-west
' distance of the outermost ticked moon. The date and step controls rewrite TxtDate or the
' animation text boxes, and they call cmdCalcPositions_Click only when the auto-redraw setting is
' "Y".
#Region "Imports"

Imports astro.Calendar
Imports EvroRio.fieldValidation
Imports EvroRio.messaging
Imports EvroRio.saturn
Imports ObneFen.drawing

Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Reflection

#End Region

Namespace astro
Partial Public Class frmSaturnMoons
    Inherits System.Windows.Forms.Form

#Region "Dec"

    ''' <summary>
    ''' The arrays are declared without bounds and are indexed (day, hour), with day running from 1
    ''' to the month length and hour from 0 to 23. They must be sized to at least (31, 23) before
    ''' CalculateMonthsData writes to them.
    ''' </summary>
    Public Structure SatelliteMonthData
        Public X(,) As Single                           'Distance east or west of Saturn implies sign issues
        Public Y(,) As Single                           'Distance north or south of Saturn, implies sign
        Public U(,) As Single                           'Unit
    End Structure

    ''' <summary>
    ''' Holds the same three quantities as SatelliteMonthData, but each array has a single index
    ''' instead of a (day, hour) pair.
    ''' </summary>
    Public Structure SatelliteAnimationData
        Public X() As Single                            'Distance east or west of Saturn implies sign issues
        Public Y() As Single                            'Distance north or south of Saturn, implies sign
        Public U() As Single                            'Unit
    End Structure

#End Region

#Region "Methods and Functions(Private)"


    ''' <summary>
    ''' Validates TxtDate, then calls calcSaturnData once for every hour of every day in the month
    ''' and copies each satellite's X, Y and U out of calculatedData into the matching month table.
    ''' The order of satdata entries, 0 to 7, decides which table each moon lands in.
    ''' </summary>
    Private Sub CalculateMonthsData()

        Dim saturnCalc As EvroRio.saturn = New saturn()
        Dim errStr As String = ""

        Try

            ' The Finally block restores the default cursor, and it also runs on the Exit Sub that
            ' follows a failed date check.
            utlChangeCursor(cursorType.cursorHourGlass)

            Dim testDateD As Date                               'utl validation requires any date object - even though we want just a month/year 
            Dim newDay As Short
            Dim newMonthNo As Integer, newYear As Integer
            Dim daysInMonth As Short
            Dim I As Short, J As Short
            Dim daysValue As Integer, hoursValue As Integer, minutesValue As Integer

            ' On success, the month and year come back in newMonthNo and newYear, and every later
            ' calcSaturnData call uses them. On failure, errStr carries the message that is shown.
            If Not (utlValidDateRange(TxtDate.Text, MIN_YEAR, MAX_YEAR, testDateD, newDay, newMonthNo, newYear, errStr)) Then
                AWBMsg(errStr, "Date", msgType.Warning)
                Exit Sub
            End If

            ' Bounds the day loop. For a 28-day month, rows 29 to 31 keep whatever a longer month
            ' wrote earlier, because nothing clears the tables. The readers stop at the same month
            ' length, so those rows are never read.
            daysInMonth = cal.LastDayinMonth(TxtDate.Text)

            ' This first call runs with daysValue still at its default of 0 and with hour and
            ' minute at 0. Only the ring inclination that is read straight afterwards comes from
            ' it.
            saturnCalc.calcSaturnData(daysValue, newMonthNo, newYear, _
          0, 0, MimasU0.Value, EncU0.Value, TethysU0.Value, DioneU0.Value, _
          RheaU0.Value, txtTitanU0.Value, HyperionU0.Value, IapetusU0.Value)

            With saturnCalc.calculatedData
                txtRingInclination.Text = .ringInclination.ToString("#.0")
                txtRingInclination2.Text = .ringInclination.ToString("#.0")
            End With

            ' Produces 24 samples per day, so a 31-day month makes 744 calls to calcSaturnData,
            ' each on the hour.
            For I = 1 To daysInMonth                                 'first param as 0 - 23 will skip 23rd hours.. so add 1

                For J = 0 To 23
                    daysValue = I : hoursValue = J : minutesValue = 0
                    saturnCalc.calcSaturnData(daysValue, newMonthNo, newYear, _
                                          hoursValue, minutesValue, MimasU0.Value, EncU0.Value, _
                                          TethysU0.Value, DioneU0.Value, RheaU0.Value, txtTitanU0.Value, _
                                          HyperionU0.Value, IapetusU0.Value)

                    ' Each calcSaturnData call overwrites calculatedData, so this sample must be
                    ' copied out before the next hour is calculated.
                    With saturnCalc.calculatedData
                        MimasData.X(I, J) = .satdata(0).X
                        EnceladusData.X(I, J) = .satdata(1).X
                        TethysData.X(I, J) = .satdata(2).X
                        DioneData.X(I, J) = .satdata(3).X
                        RheaData.X(I, J) = .satdata(4).X
                        TitanData.X(I, J) = .satdata(5).X
                        HyperionData.X(I, J) = .satdata(6).X
                        Iapetusdata.X(I, J) = .satdata(7).X

                        MimasData.Y(I, J) = .satdata(0).Y
                        EnceladusData.Y(I, J) = .satdata(1).Y
                        TethysData.Y(I, J) = .satdata(2).Y
                        DioneData.Y(I, J) = .satdata(3).Y
                        RheaData.Y(I, J) = .satdata(4).Y
                        TitanData.Y(I, J) = .satdata(5).Y
                        HyperionData.Y(I, J) = .satdata(6).Y
                        Iapetusdata.Y(I, J) = .satdata(7).Y

                        MimasData.U(I, J) = .satdata(0).U
                        EnceladusData.U(I, J) = .satdata(1).U
                        TethysData.U(I, J) = .satdata(2).U
                        DioneData.U(I, J) = .satdata(3).U
                        RheaData.U(I, J) = .satdata(4).U
                        TitanData.U(I, J) = .satdata(5).U
                        HyperionData.U(I, J) = .satdata(6).U
                        Iapetusdata.U(I, J) = .satdata(7).U
                    End With

                Next J
            Next I

        Catch ex As Exception

            ' The exception is reported, not rethrown, so the tables can be left partly filled for
            ' the current month.
            UtlErr(ex.Message, MethodBase.GetCurrentMethod.Name)

        Finally
            utlChangeCursor(cursorType.cursorDefault)
        End Try

    End Sub


    ''' <summary>
    ''' Paints the background that PlotMonthsData draws over. It draws 16 striped day rows on bmp(0)
    ''' and 15 on bmp(1), numbers them 1 to 31 in sequence, and whitens and outlines the selected
    ''' day. It marks the current hour if the date is today, then adds the Saturn band and the
    ''' East/West labels. It always draws 31 rows, whatever the month length.
    ''' </summary>
    Private Sub DrawDayBoundaries()

        Dim useCol As Color                             'a colout

        Try

            Dim dateD As Date
            ' Receives the day of the month from validation.
            Dim selectedDay As Byte                     'start day = 1

            Dim newMonthNo As Short, newYear As Short
            Dim testDate As Date                        'utlvalidation requires a date object - even though we won't need time
            Dim errStr As String = ""
            Dim hour As Byte                            'used for highlighting time on today's date
            Dim newHeight As Short, newWidth As Short
            Dim lastRow As Short

            'validate date
            If Not (utlValidDateRange(TxtDate.Text, MIN_YEAR, MAX_YEAR, testDate, selectedDay, newMonthNo, newYear, errStr)) Then
                AWBMsg(errStr, "Date", msgType.Warning)
                Exit Sub
            End If


            dateD = testDate

            'highlight time on today's date - get an updated time value
            hour = DatePart("h", Now)

            ' Assigning to a Short rounds the result, so a 500-pixel chart gives rows 31 pixels
            ' high rather than 31.25.
            newHeight = _picGraph(0).Height() / 16
            newWidth = _picGraph(0).Width()

            ' colourFlip and dayNumber are not reset between the two charts. The second chart
            ' therefore starts at day 17 and continues the stripe pattern: odd days are Bisque and
            ' even days are Beige.
            Dim colourFlip As Boolean = True, dayNumber As Byte = 0
            ' Rows 0 to 15 on the first chart give days 1 to 16. The second chart uses 14 as its
            ' last row (set below), which gives days 17 to 31.
            lastRow = 15
            For chartIndex = 0 To 1

                For row = 0 To lastRow

                    If colourFlip Then
                        colourFlip = False
                        useCol = Color.Bisque
                    Else
                        colourFlip = True
                        useCol = Color.Beige
                    End If

                    'obviously the date row will be darker
                    dayNumber += 1
                    ' The selected day's row is drawn white whatever its stripe colour, and the
                    ' outline drawn after the loop marks it further.
                    If dayNumber = selectedDay Then useCol = Color.White

                    'Draw Day Line
                    drg.AWBFillRectangle(bmp(chartIndex), 0, row * newHeight, newWidth, newHeight, useCol)

                    'if on today's date and month worth highlighting current time
                    If (TxtDate.Text = utlGetTodayShortDate()) And (selectedDay = dayNumber) Then
                        ' Places the line at hour/23 of the row height, so hour 0 sits at the top
                        ' of the row and hour 23 at the bottom. For example, with rows 31 pixels
                        ' high and the hour at 12, the line sits about 16 pixels into the row.
                        drg.AWBDrawLine(bmp(chartIndex), 0, row * newHeight + newHeight * (hour / 23), newWidth, row * newHeight + newHeight * (hour / 23), Color.Black, 1, DashStyle.Solid)
                    End If

                    'Day Number
                    drg.AWBPrintText(bmp(chartIndex), dayNumber.ToString, 0, row * newHeight + 4, Color.Black, Nothing)

                Next row

                ' The second chart covers days 17 to 31, which is 15 rows.
                lastRow = 14
            Next chartIndex

            'this is the selected row - use BLOCK as it seems to highlight the day better
            'than just a line

            'find out which month

            If selectedDay <= 16 Then
                'top picture box
                drg.AWBEmptyRectangle(bmp(0), 0, (selectedDay - 1) * newHeight, newWidth, newHeight, Color.Black, 1)
            Else
                'bottom picture box
                drg.AWBEmptyRectangle(bmp(1), 0, (selectedDay - 17) * newHeight, newWidth, newHeight, Color.Black, 1)
            End If

            'Draw Saturn in centre - width SaturnWIDTH
            drg.AWBFillRectangle(bmp(0), CInt(Round(newWidth / 2 - SaturnWIDTH / 2)), 0, SaturnWIDTH, _picGraph(0).Height(), SaturnColour)
            ' A SaturnWIDTH (8 px) band centred on the chart: half the width minus half the band.
            drg.AWBFillRectangle(bmp(1), CInt(Round(newWidth / 2 - SaturnWIDTH / 2)), 0, SaturnWIDTH, _picGraph(1).Height(), SaturnColour)

            ' Labels both ends of each chart. View index 0 puts East on the left and West on the
            ' right, and any other index swaps them.
            For chartIndex = 0 To 1
                If CmbView.SelectedIndex = 0 Then
                    drg.AWBPrintText(bmp(chartIndex), "East", 25, 5, Color.Black, Nothing)
                Else
                    drg.AWBPrintText(bmp(chartIndex), "West", 25, 5, Color.Black, Nothing)
                End If

                If CmbView.SelectedIndex = 0 Then
                    ' The right-hand label is placed 65 pixels in from chart 0's width and is used
                    ' on both charts, so both charts are expected to be the same width.
                    drg.AWBPrintText(bmp(chartIndex), "West", _picGraph(0).Width - 65, 5, Color.Black, Nothing)
                Else
                    drg.AWBPrintText(bmp(chartIndex), "East", _picGraph(0).Width - 65, 5, Color.Black, Nothing)
                End If

            Next chartIndex

            ' The bitmaps are handed to the picture boxes only after both are fully drawn.
            _picGraph(0).Image = bmp(0)
            _picGraph(1).Image = bmp(1)

        Catch ex As Exception

            ' If drawing fails part way, the error is reported and the picture boxes keep their
            ' previous images.
            UtlErr(ex.Message, MethodBase.GetCurrentMethod.Name)

        End Try

    End Sub


    ''' <summary>
    ''' Clears bmpPicAxis and draws 11 tick positions on each side of its centre, along both the top
    ''' and bottom edges. The top labels are multiples of 21, and the bottom labels are multiples of
    ''' divideBy printed to two decimals.
    ''' </summary>
    Public Sub DrawAnimationBoundary()

        Try

            Dim elongToUse As Double

            ' Tick spacing comes from picAnim's width: half the width split into ten steps. A
            ' 600-pixel picAnim gives 30 pixels between ticks.
            elongToUse = picAnim.Width / 2 / 10

            Dim startWidth As Integer
            ' The ticks are centred on the axis bitmap itself, not on picAnim.
            startWidth = Round(bmpPicAxis.Width / 2)

            'key divides by 10
            Dim divideBy As Single = 0.13258961F
            Dim incByAmount As Integer = 21             'moons go 21 days around saturn

            ' A white fill is needed first so that earlier ticks and labels do not show through
            ' when this method runs again.
            drg.AWBFillRectangle(bmpPicAxis, 0, 0, bmpPicAxis.Width, bmpPicAxis.Height(), Color.White)

            'draw axis
            For I As Byte = 0 To 10
                'Top line
                drg.AWBDrawLine(bmpPicAxis, CInt(startWidth + elongToUse * I), 0, _
                                         CInt(startWidth + elongToUse * I), 5, axisColour, 1, DashStyle.Solid)                'Plus

                drg.AWBDrawLine(bmpPicAxis, CInt(startWidth - elongToUse * I), 0, _
                            CInt(startWidth - elongToUse * I), 5, axisColour, 1, DashStyle.Solid)                            'Minus

                ' The label starts 7 pixels left of its tick so that it sits roughly centred. For
                ' example, I = 3 prints "63" at y = 7.
                drg.AWBCurrentX = CInt(startWidth - elongToUse * I - 7)
                drg.AWBCurrentY = 7
                drg.AWBPrintText(bmpPicAxis, (I * incByAmount).ToString, drg.AWBCurrentX, drg.AWBCurrentY, axisColour, My.Settings.font_jupiter_moons)

                drg.AWBCurrentX = CInt(startWidth + elongToUse * I - 7)
                drg.AWBCurrentY = 7
                drg.AWBPrintText(bmpPicAxis, (I * incByAmount).ToString, drg.AWBCurrentX, drg.AWBCurrentY, axisColour, My.Settings.font_jupiter_moons)

                'Bottom line
                drg.AWBDrawLine(bmpPicAxis, CInt(startWidth + elongToUse * I), bmpPicAxis.Height(), _
                                         CInt(startWidth + elongToUse * I), PicAxis.Height - 5, axisColour, 1, DashStyle.Solid)   'Plus

                drg.AWBDrawLine(bmpPicAxis, CInt(startWidth - elongToUse * I), bmpPicAxis.Height(), _
                            CInt(startWidth - elongToUse * I), PicAxis.Height - 5, axisColour, 1, DashStyle.Solid)               'Minus

                ' The bottom labels sit 20 pixels above the bottom edge. For example, I = 10 gives
                ' 1.3258961, printed as "1.33".
                drg.AWBCurrentX = CInt(startWidth + elongToUse * I - 10)
                drg.AWBCurrentY = PicAxis.Height - 20
                drg.AWBPrintText(bmpPicAxis, (I * divideBy).ToString("0.00"), drg.AWBCurrentX, drg.AWBCurrentY, axisColour, My.Settings.font_jupiter_moons)


                drg.AWBCurrentX = CInt(startWidth - elongToUse * I - 10)
                drg.AWBCurrentY = PicAxis.Height - 20
                drg.AWBPrintText(bmpPicAxis, (I * divideBy).ToString("0.00"), drg.AWBCurrentX, drg.AWBCurrentY, axisColour, My.Settings.font_jupiter_moons)

            Next

            ' The finished axis is shown only after every tick and label has been drawn.
            PicAxis.Image = bmpPicAxis

        Catch ex As Exception

            UtlErr(ex.Message, MethodBase.GetCurrentMethod.Name)

        End Try

    End Sub

    ''' <summary>
    ''' Turns each ticked moon's hourly X values into pixel positions and joins them into one line
    ''' per chart on bmp(0) and bmp(1). The tables filled by CalculateMonthsData must already cover
    ''' the month now in TxtDate.
    ''' </summary>
    Public Sub PlotMonthsData()

        Dim mimasMaxElong As Double, enceladusMaxElong As Double, tethysMaxElong As Double, dioneMaxElong As Double
        Dim rheaMaxElong As Double, titanMaxElong As Double, hyperionMaxElong As Double, iapetusMaxElong As Double

        Try

            utlChangeCursor(cursorType.cursorHourGlass)

            Dim screenXwidth As Single

            ' The month length is worked out from TxtDate again, so only rows 1 to noOfDaysInMonth
            ' of the tables are plotted.
            Dim noOfDaysInMonth As Short = cal.LastDayinMonth(TxtDate.Text)

            'use the X value (E/W) to work out the max distance left and right of saturn so we can calculate screenXwidth
            GetElongLimits("Mimas", mimasMaxElong)
            GetElongLimits("Enceladus", enceladusMaxElong)
            GetElongLimits("Tethys", tethysMaxElong)
            GetElongLimits("Dione", dioneMaxElong)
            GetElongLimits("Rhea", rheaMaxElong)
            GetElongLimits("Titan", titanMaxElong)
            GetElongLimits("Hyperion", hyperionMaxElong)
            GetElongLimits("Iapetus", iapetusMaxElong)

            ' Scales to the outermost ticked moon, checked from Iapetus inward, and falls back to
            ' Mimas even if Mimas is not ticked. Half the chart width is divided by that moon's
            ' largest distance plus 3, leaving a margin. For example, a 600-pixel chart with a
            ' maximum of 10 gives 300 / 13, about 23.1 pixels per unit.
            If chkShowIapetus.Checked Then
                screenXwidth = _picGraph(0).Width() / 2 / (iapetusMaxElong + 3)
            ElseIf chkShowHyperion.Checked Then
                screenXwidth = _picGraph(0).Width() / 2 / (hyperionMaxElong + 3)
            ElseIf chkShowTitan.Checked Then
                screenXwidth = _picGraph(0).Width() / 2 / (titanMaxElong + 3)
            ElseIf chkShowRhea.Checked Then
                screenXwidth = _picGraph(0).Width() / 2 / (rheaMaxElong + 3)
            ElseIf chkShowDione.Checked Then
                screenXwidth = _picGraph(0).Width() / 2 / (dioneMaxElong + 3)
            ElseIf chkShowTethys.Checked Then
                screenXwidth = _picGraph(0).Width() / 2 / (tethysMaxElong + 3)
            ElseIf chkShowEnceladus.Checked Then
                screenXwidth = _picGraph(0).Width() / 2 / (enceladusMaxElong + 3)
            Else
                screenXwidth = _picGraph(0).Width() / 2 / (mimasMaxElong + 3)
            End If

            Dim rowHeight As Single = _picGraph(0).Height() / 16              'one moon appears every day-so 1/16
            ' A row height of 31.25 gives about 1.30 pixels per hour, so hour 12 falls about 15.6
            ' pixels into its row.
            Dim hourHeight As Single = rowHeight / 24                        'height of an hour

            Dim screenXpos As Short, screenYpos As Short, colorRGBx As Color
            Dim satPlotted As Boolean

            For moonsLoop As Short = 1 To 8                                  'one for each moon
                'add options for showing some moons only
                satPlotted = (moonsLoop = 1 And chkShowMimas.Checked) Or _
                             (moonsLoop = 2 And chkShowEnceladus.Checked) Or _
                             (moonsLoop = 3 And chkShowTethys.Checked) Or _
                             (moonsLoop = 4 And chkShowDione.Checked) Or _
                             (moonsLoop = 5 And chkShowRhea.Checked) Or _
                             (moonsLoop = 6 And chkShowTitan.Checked) Or _
                             (moonsLoop = 7 And chkShowHyperion.Checked) Or _
                             (moonsLoop = 8 And chkShowIapetus.Checked)
                If satPlotted Then
                    ' chartIndex is reset for each moon, so every trace starts on the first chart.
                    Dim chartIndex As Short = 0

                    'which colour
                    Select Case moonsLoop
                        Case 1              'Mimas
                            colorRGBx = MimasColour
                        Case 2              'Encledous
                            colorRGBx = EnceladusColour
                        Case 3
                            colorRGBx = TethysColour
                        Case 4
                            colorRGBx = DioneColour
                        Case 5
                            colorRGBx = RheaColour
                        Case 6
                            colorRGBx = TitanColour
                        Case 7
                            colorRGBx = HyperionColour
                        Case 8
                            colorRGBx = IapetusColour
                    End Select

                    ' DayLoop counts from 0, but the tables are indexed by day number, which is
                    ' why DayLoop + 1 is used when reading X below.
                    For DayLoop = 0 To noOfDaysInMonth - 1                              'first param as 0 - 23 will skip 23rd hours.. so add 1
                        For HourLoop = 0 To 23

                            ' Day indexes 16 and later (day 17 onward) go to the second chart,
                            ' which matches the 16 rows drawn on the first chart; chartIndex never
                            ' goes back to 0 for this moon.
                            If DayLoop > 15 Then chartIndex = 1                         'use bottom picture box -- second image - for second half of month

                            'Work out screenYpos -- take to day start position and add fraction of day               
                            If chartIndex = 0 Then
                                ' For example, with rowHeight 31.25, DayLoop 2 and HourLoop 6 give
                                ' 62.5 + 7.8, which becomes pixel 70.
                                screenYpos = CShort(rowHeight * DayLoop + HourLoop * hourHeight)                'take day position and add fraction of current day
                            Else
                                ' Day index 16 becomes row 0 of the second chart. For example,
                                ' DayLoop 20 (day 21) maps to row 4, which starts at 125 pixels.
                                screenYpos = CShort(rowHeight * (DayLoop - 16) + HourLoop * hourHeight)
                            End If

                            'work out screenXpos 
                            Select Case moonsLoop                                       'x could be +/- values for east and west of planet

                                Case 1                                                  'Mimas
                                    ' The sign of X is kept, and CShort rounds the scaled value to
                                    ' whole pixels.
                                    screenXpos = CShort(MimasData.X(DayLoop + 1, HourLoop) * screenXwidth)
                                Case 2                                                  'Encledous
                                    screenXpos = CShort(EnceladusData.X(DayLoop + 1, HourLoop) * screenXwidth)
                                Case 3
                                    screenXpos = CShort(TethysData.X(DayLoop + 1, HourLoop) * screenXwidth)
                                Case 4
                                    screenXpos = CShort(DioneData.X(DayLoop + 1, HourLoop) * screenXwidth)
                                Case 5
                                    screenXpos = CShort(RheaData.X(DayLoop + 1, HourLoop) * screenXwidth)
                                Case 6
                                    screenXpos = CShort(TitanData.X(DayLoop + 1, HourLoop) * screenXwidth)
                                Case 7
                                    screenXpos = CShort(HyperionData.X(DayLoop + 1, HourLoop) * screenXwidth)
                                Case 8
                                    screenXpos = CShort(Iapetusdata.X(DayLoop + 1, HourLoop) * screenXwidth)
                            End Select

                            ' A non-zero view mirrors east and west, matching the swapped labels
                            ' in DrawDayBoundaries.
                            If CmbView.SelectedIndex <> 0 Then
                                If screenXpos < 0 Then
                                    screenXpos = Abs(screenXpos)
                                Else
                                    screenXpos = -screenXpos
                                End If
                            End If

                            ' Negative values are plotted right of centre and positive values left
                            ' of centre. On a 600-pixel chart, -46 becomes x = 346 and 46 becomes
                            ' x = 254.
                            If screenXpos < 0 Then
                                screenXpos = CShort((_picGraph(chartIndex).Width() / 2) + Abs(screenXpos))
                            Else
                                screenXpos = CShort((_picGraph(chartIndex).Width() / 2) - screenXpos)
                            End If

                            ' At the first sample on each chart, this only sets AWBCurrentX/Y
                            ' instead of drawing. Each chart's trace therefore starts fresh, not
                            ' joined to the previous chart's last point or to the previous moon's
                            ' trace.
                            If (DayLoop = 0 And HourLoop = 0) Or (DayLoop = 16 And HourLoop = 0) Then
                                drg.AWBCurrentX = screenXpos
                                drg.AWBCurrentY = screenYpos
                            Else
                                drg.AWBDrawLineTo(bmp(chartIndex), screenXpos, screenYpos, colorRGBx, 1, DashStyle.Solid)
                            End If

                        Next HourLoop
                    Next DayLoop
                End If

            Next moonsLoop

            ' Both images are assigned once, after every ticked moon has been drawn.
            _picGraph(0).Image = bmp(0)                                  'show image
            _picGraph(1).Image = bmp(1)                                  'show image

        Catch ex As Exception

            UtlErr(ex.Message, MethodBase.GetCurrentMethod.Name)

        Finally
            ' The cursor is restored even when plotting throws.
            utlChangeCursor(cursorType.cursorDefault)
        End Try


    End Sub

    ''' <summary>
    ''' Returns, through pMax, the largest absolute X value that the named moon reaches in any hour
    ''' of the month in TxtDate. The name must match one of the eight Case strings exactly.
    ''' Otherwise satDataVal stays at 0 and pMax stays at 0.
    ''' </summary>
    Private Sub GetElongLimits(ByVal pSat As String, ByRef pMax As Double)

        'To get an idea of how far saturn moves, so we can scale view
        Dim satDataVal As Double

        Try

            ' Only days 1 to noOfDays are scanned, so rows left over from a longer month do not
            ' affect the scale.
            Dim noOfDays As Short = cal.LastDayinMonth(TxtDate.Text)

            ' Starting at 0 means any value the caller passed in is ignored. With no data at all,
            ' 0 is returned, and PlotMonthsData then divides by 3.
            pMax = 0
            For day = 1 To noOfDays
                For hour As Integer = 0 To 23
                    Select Case pSat

                        Case "Mimas"
                            satDataVal = Abs(MimasData.X(day, hour))
                        Case "Enceladus"
                            satDataVal = Abs(EnceladusData.X(day, hour))
                        Case "Tethys"
                            satDataVal = Abs(TethysData.X(day, hour))
                        Case "Dione"
                            satDataVal = Abs(DioneData.X(day, hour))
                        Case "Rhea"
                            satDataVal = Abs(RheaData.X(day, hour))
                        Case "Titan"
                            satDataVal = Abs(TitanData.X(day, hour))
                        Case "Hyperion"
                            satDataVal = Abs(HyperionData.X(day, hour))
                        Case "Iapetus"
                            satDataVal = Abs(Iapetusdata.X(day, hour))
                    End Select

                    If Abs(satDataVal) > pMax Then
                        pMax = Abs(satDataVal)
                    End If
                Next
            Next

        Catch ex As Exception

            ' If scanning fails, pMax keeps the largest value found so far.
            UtlErr(ex.Message, MethodBase.GetCurrentMethod.Name)

        End Try

    End Sub

    ''' <summary>
    ''' Builds a new bitmap the size of picturebox1 and draws one row for each moon: the name at x =
    ''' 5, and a line in the moon's colour from x = 75 to 10 pixels short of the right edge. The
    ''' rows start at y = 10 and are 17 pixels apart, so Iapetus ends at 10 + 7 × 17 = 129. Each
    ''' name is drawn 8 pixels above its line so that it sits level with it.
    ''' </summary>
    Private Sub DrawKey()
        'could do it OO but would take too long - why add overheads 
        Dim bitMapKey As New System.Drawing.Bitmap(picturebox1.Width, picturebox1.Height)
        Dim xPosText As Integer = 5
        Dim xPos As Integer = 75

        Dim yPos As Integer = 10
        Dim incByAmount As Integer = 17

        Try

            drg.AWBFillRectangle(bitMapKey, 0, 0, bitMapKey.Width, bitMapKey.Height(), Color.White)

            drg.AWBDrawLine(bitMapKey, xPos, yPos, bitMapKey.Width() - 10, yPos, MimasColour, 2, DashStyle.Solid)
            drg.AWBPrintText(bitMapKey, "Mimas", xPosText, yPos - 8, MimasColour, My.Settings.font_jupiter_moons)
            yPos += incByAmount
            drg.AWBDrawLine(bitMapKey, xPos, yPos, bitMapKey.Width() - 10, yPos, EnceladusColour, 2, DashStyle.Solid)
            drg.AWBPrintText(bitMapKey, "Enceladus", xPosText, yPos - 8, EnceladusColour, My.Settings.font_jupiter_moons)
            yPos += incByAmount
            drg.AWBDrawLine(bitMapKey, xPos, yPos, bitMapKey.Width() - 10, yPos, TethysColour, 2, DashStyle.Solid)
            drg.AWBPrintText(bitMapKey, "Tethys", xPosText, yPos - 8, TethysColour, My.Settings.font_jupiter_moons)
            yPos += incByAmount
            drg.AWBDrawLine(bitMapKey, xPos, yPos, bitMapKey.Width() - 10, yPos, DioneColour, 2, DashStyle.Solid)
            drg.AWBPrintText(bitMapKey, "Dione", xPosText, yPos - 8, DioneColour, My.Settings.font_jupiter_moons)
            yPos += incByAmount
            drg.AWBDrawLine(bitMapKey, xPos, yPos, bitMapKey.Width() - 10, yPos, RheaColour, 2, DashStyle.Solid)
            drg.AWBPrintText(bitMapKey, "Rhea", xPosText, yPos - 8, RheaColour, My.Settings.font_jupiter_moons)
            yPos += incByAmount
            drg.AWBDrawLine(bitMapKey, xPos, yPos, bitMapKey.Width() - 10, yPos, TitanColour, 2, DashStyle.Solid)
            drg.AWBPrintText(bitMapKey, "Titan", xPosText, yPos - 8, TitanColour, My.Settings.font_jupiter_moons)
            yPos += incByAmount
            drg.AWBDrawLine(bitMapKey, xPos, yPos, bitMapKey.Width() - 10, yPos, HyperionColour, 2, DashStyle.Solid)
            drg.AWBPrintText(bitMapKey, "Hyperion", xPosText, yPos - 8, HyperionColour, My.Settings.font_jupiter_moons)
            yPos += incByAmount
            drg.AWBDrawLine(bitMapKey, xPos, yPos, bitMapKey.Width() - 10, yPos, IapetusColour, 2, DashStyle.Solid)
            drg.AWBPrintText(bitMapKey, "Iapetus", xPosText, yPos - 8, IapetusColour, My.Settings.font_jupiter_moons)

            ' Replaces whatever image picturebox1 was showing.
            picturebox1.Image = bitMapKey

        Catch ex As Exception

            UtlErr(ex.Message, MethodBase.GetCurrentMethod.Name)

        End Try

    End Sub

#End Region

#Region "Control Events"

#Region "Month_Layout"

    ''' <summary>
    ''' Copies the chosen date into TxtDate, flips the calendar's visibility, recalculates only when
    ''' the auto-redraw setting is exactly "Y", and returns focus to TxtDate.
    ''' </summary>
    Private Sub MonthCalendar_DateSelected(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar.DateSelected

        'Update Text Date Field
        Try

            TxtDate.Text = MonthCalendar.SelectionStart.ToShortDateString
            MonthCalendar.Visible = Not (MonthCalendar.Visible)                                         'Flip setting

            If My.Settings.PrefOptionAutoRedrawDateIncDec = "Y" Then
                cmdCalcPositions_Click(sender, e)
            End If

            TxtDate.Focus()

        Catch ex As Exception

            UtlErr(ex.Message, MethodBase.GetCurrentMethod.Name)

        End Try

    End Sub

    ''' <summary>
    ''' UpDownDate acts as a step control. Its value is added as days and then set back to 0, so
    ''' each click moves TxtDate by one day; for example, 31 January becomes 1 February. Setting the
    ''' value back to 0 raises this event again with 0, which leaves the date unchanged. A date in
    ''' TxtDate that cannot be read fails at CDate and is reported.
    ''' </summary>
    Private Sub UpDownDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpDownDate.ValueChanged

        'Add/sub up/down days if Date is changed

        Try

            Dim testDate As Date
            testDate = CDate(TxtDate.Text)
            testDate = testDate.AddDays(UpDownDate.Value)
            TxtDate.Text = testDate.ToShortDateString
            UpDownDate.Value = 0

            'For now either put in yes or no option
            If My.Settings.PrefOptionAutoRedrawDateIncDec = "Y" Then
                cmdCalcPositions_Click(sender, e)
            End If

        Catch ex As Exception

            UtlErr(ex.Message, MethodBase.GetCurrentMethod.Name)

        End Try

    End Sub

#End Region

#Region "Animate Events"

    ''' <summary>
    ''' Works like the date step control but on the start hour, wrapping around the day: 23 + 1
    ''' becomes 0, and 0 - 1 becomes 23. Setting the value back to 0 re-enters this handler with a
    ''' step of 0.
    ''' </summary>
    Private Sub UpDownStartTime_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpDownStartTime.ValueChanged

        Try

            txtAnimateStartHr.Text = CDbl(txtAnimateStartHr.Text) + UpDownStartTime.Value
            UpDownStartTime.Value = 0
            If CDbl(txtAnimateStartHr.Text) > 23 Then txtAnimateStartHr.Text = 0
            If CDbl(txtAnimateStartHr.Text) < 0 Then txtAnimateStartHr.Text = 23

        Catch ex As Exception

            UtlErr(ex.Message, MethodBase.GetCurrentMethod.Name)

        End Try

    End Sub

    ''' <summary>
    ''' The control is not set back to 0 here, so its value itself is the number of hours shown in
    ''' txtAnimateForHr.
    ''' </summary>
    Private Sub UpDownHours_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpDownHours.ValueChanged

        'How many hours should the animate run for?
        Try

            txtAnimateForHr.Text = UpDownHours.Value

        Catch ex As Exception

            UtlErr(ex.Message, MethodBase.GetCurrentMethod.Name)

        End Try

    End Sub

#End Region

#End Region

#Region "Axillary Events"

    ''' <summary>
    ''' Changing a U0 input does nothing at once. The new value is read the next time
    ''' CalculateMonthsData runs.
    ''' </summary>
    Private Sub txtTitanU0_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTitanU0.ValueChanged

    End Sub

    Private Sub MimasU0_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MimasU0.ValueChanged

    End Sub

    Private Sub EncU0_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EncU0.ValueChanged

    End Sub

    Private Sub TethysU0_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TethysU0.ValueChanged

    End Sub

    Private Sub DioneU0_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DioneU0.ValueChanged

    End Sub

    Private Sub RheaU0_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RheaU0.ValueChanged

    End Sub

    Private Sub HyperionU0_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HyperionU0.ValueChanged

    End Sub

    Private Sub IapetusU0_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IapetusU0.ValueChanged

    End Sub


    Private Sub CmdAboutSat_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

#End Region

End Class
End Namespace
