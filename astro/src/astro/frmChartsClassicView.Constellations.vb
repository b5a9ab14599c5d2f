' Maps between right ascension/declination and pixel positions for three chart families. It uses
' that mapping to draw constellation borders, stick figures and Messier objects onto scBmp, and to
' report the sky position under the mouse. Chart 1 is a polar view, charts 2 to 7 a fan-shaped
' view around an apex, and charts 8 to 13 flat rectangular strips; the choice follows
' gCurrChartSelect and the flat_perspective flag that InitChartParams stores in gConstChartParams.
' The drawing routines read gCurrChartParams for the visible RA and Dec range and append each
' Messier object's pixel position and description to gChartObjPos. picStarChart_MouseMove runs the
' projection backwards for the status strip, then passes a small box around the cursor to
' CheckForMouseObject, which searches gChartObjPos, so hovering reports only objects recorded by
' the last drawing pass.
Option Strict Off
Option Explicit On

Imports System.Math
Imports System.IO.BufferedStream
Imports System.Type
Imports EvroRio.globalVars

Namespace astro
Partial Public Class frmChartsClassicView
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Polar projection of one point: the distance from (pCtrx, pCtry) is pDegRadius units per
    ''' degree away from Dec 90, and the direction turns clockwise from straight up, with 0h up, 6h
    ''' right, 12h down and 18h left. RA is reduced to an angle inside one 90-degree quadrant, its
    ''' sine and cosine give the two offsets, and the quadrant decides which offset goes on which
    ''' axis and with which sign. Results come back through pX and py.
    ''' </summary>
    Private Sub CalcXY(ByVal pRA As Single, ByVal pDec As Single, ByVal pDegRadius As Single, ByVal pCtrx As Integer, ByVal pCtry As Integer, ByRef pX As Integer, ByRef py As Integer)
        'subroutine returns the x and y screen co-ordinates for
        'ecliptic co-ordinates px, py (dec/ra) within screen size dimX/dimY
        Try
            Dim pi As Single
            Dim raDegrees As Single
            Dim x As Integer
            Dim y As Integer

            Dim ret_x As Integer
            Dim ret_y As Integer

            Dim r As Integer
            Dim p As Single

            ret_y = 0
            ret_x = 0

            y = 0
            x = 0
            ' The local pi is assigned the declination and is used only in the radius below.
            pi = pDec

            raDegrees = (pRA * 15)
            p = raDegrees

            ' Repeated subtraction brings p into the range up to 90, e.g. 135 degrees (9h) becomes
            ' 45; an exact multiple of 90 above 90 ends at 90, and 0 stays 0.
            Do While p > 90
                p = p - 90
            Loop

            ' r is an Integer, so the radius is rounded; e.g. Dec 60 with pDegRadius 2 gives r =
            ' 60, and the pole itself (Dec 90) gives 0.
            r = pDegRadius * (90 - pi)

            ' x is r times sin(p), and y, taken as the other leg of the right triangle, equals r
            ' times the absolute cosine of p; both are rounded to Integer on assignment. For 9h
            ' with r = 60, p = 45 gives x = 42 and y = 43.
            x = (Sin(calc.DegreesToRads(p)) * r)
            y = Sqrt(r * r - x * x)

            ' Each quadrant swaps or negates the two offsets. Continuing the 9h example, raDegrees
            ' 135 lands in the second branch and places the point 43 right of and 42 below the
            ' centre. At exactly 90, 180 or 270 the branch whose range ends at that value is used,
            ' where p = 90 puts the whole radius on one axis.
            If raDegrees <= 90 Then
                ret_x = pCtrx + x
                ret_y = pCtry - y
            ElseIf raDegrees > 90 And raDegrees <= 180 Then
                ret_x = pCtrx + y
                ret_y = pCtry + x
            ElseIf raDegrees > 180 And raDegrees <= 270 Then
                ret_x = pCtrx - x
                ret_y = pCtry + y
            ElseIf raDegrees > 270 Then
                ret_x = pCtrx - y
                ret_y = pCtry - x
            End If

            py = ret_y
            pX = ret_x

        Catch ex As Exception
            ' Errors are reported through UtlErr with the method name and not rethrown; pX and py
            ' then keep what the caller passed, since they are assigned only after the arithmetic
            ' succeeds.
            EvroRio.messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    ''' <summary>
    ''' Fills gConstChartParams entries 1 to 13 with each chart's RA range in hours, Dec range in
    ''' degrees and whether it is drawn as a flat strip; entry 0 is not touched. The drawing
    ''' routines look up flat_perspective here by gCurrChartSelect, so charts 8 to 13 are drawn flat
    ''' only after this has run.
    ''' </summary>
    Private Sub InitChartParams()
        Dim gc As Byte

        Try

            'chart 1 north celestial pole
            gConstChartParams(1).min_ra = 0
            gConstChartParams(1).max_ra = 24
            gConstChartParams(1).min_dec = 50
            gConstChartParams(1).max_dec = 90
            gConstChartParams(1).flat_perspective = False

            'celestial equator charts 2 to 7
            For gc = 2 To 7
                ' Charts 2 to 7 share the Dec 10 to 70 band; their RA windows follow below.
                gConstChartParams(gc).min_dec = 10
                gConstChartParams(gc).max_dec = 70
                gConstChartParams(gc).flat_perspective = False
            Next

            ' Each window spans 10 hours and the starts step by 4 hours, so neighbours overlap by
            ' 6 hours. Charts 2 (21h to 7h) and 7 (17h to 3h) pass through 0h, which is why their
            ' min_ra is larger than their max_ra.
            gConstChartParams(2).min_ra = 21
            gConstChartParams(2).max_ra = 7

            gConstChartParams(3).min_ra = 1
            gConstChartParams(3).max_ra = 11

            gConstChartParams(4).min_ra = 5
            gConstChartParams(4).max_ra = 15

            gConstChartParams(5).min_ra = 9
            gConstChartParams(5).max_ra = 19

            gConstChartParams(6).min_ra = 13
            gConstChartParams(6).max_ra = 23

            gConstChartParams(7).min_ra = 17
            gConstChartParams(7).max_ra = 3

            'charts 8 through 13
            Dim gRA As Byte
            gRA = 0

            ' Six flat 4-hour strips go round the sky from 0h: chart 8 is 0 to 4h, chart 9 is 4 to
            ' 8h, up to chart 13 at 20 to 24h, all between Dec -30 and +20.
            For gc = 8 To 13

                gConstChartParams(gc).min_ra = gRA
                gConstChartParams(gc).max_ra = gRA + 4
                gConstChartParams(gc).min_dec = -30
                gConstChartParams(gc).max_dec = 20
                gConstChartParams(gc).flat_perspective = True

                gRA = gRA + 4
            Next

        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    ''' <summary>
    ''' Clearing gAnyChartDrawn makes picStarChart_MouseMove return at once, so no coordinates or
    ''' objects are reported until the flag is set again.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short)
        Try

            gAnyChartDrawn = False

        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    ''' <summary>
    ''' Turns the cursor position into RA and Dec by inverting the current chart's projection and
    ''' writes them to the status strip as hh:mm and dd:mm. It then tests a square around the cursor
    ''' for a recorded object and shows a cross cursor when one is found. Both status fields are
    ''' reset first, so a position that cannot be converted leaves the default texts.
    ''' </summary>
    Private Sub picStarChart_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picStarChart.MouseMove
        Dim xDim As Single
        Dim h1, m1 As Integer
        Dim dec As Single
        Dim ra As Single
        Dim unusedSecs As Single
        Dim x_diff, y_diff As Long
        Dim rads As Single
        Dim angle As Single
        Dim sRADec As String = ""

        Dim cxLow, cxHigh As Integer
        Dim cyLow, cyHigh As Integer

        Try

            If Not (gAnyChartDrawn) Then Exit Sub

            statusStripRADec.Text = "RA/Dec:"
            statusStripMouseObject.Text = My.Settings.noObject

            ' NO_POSITION marks RA and Dec as not yet computed; the polar branch prints only when
            ' both have been replaced.
            dec = My.Settings.NO_POSITION
            ra = My.Settings.NO_POSITION

            ' gCurrChartSelect picks the inverse: 1 is polar, 2 to 7 the fan, and anything else (8
            ' to 13) a flat strip.
            If gCurrChartSelect = 1 Then

                ' The four branches cover the quadrants around the circle's centre. In each, Atan
                ' of the horizontal over the vertical offset gives the angle from the upward
                ' vertical, and RA runs clockwise: upper right gives deg/15, lower right 12 minus
                ' it, lower left 12 plus it, upper left 24 minus it. For example, x_diff equal to
                ' y_diff in the upper right gives 45 degrees, which is 3h.
                If e.X >= gChart1.CircOriginX And e.Y <= gChart1.CircOriginY Then
                    x_diff = e.X - gChart1.CircOriginX
                    y_diff = gChart1.CircOriginY - e.Y
                    ' x_diff and y_diff are Long, so / yields a Double. When the cursor is level
                    ' with and right of the centre, y_diff is 0, the quotient is infinite, Atan
                    ' gives 90 degrees and the point reads as 6h.
                    angle = x_diff / y_diff
                    rads = Atan(angle)
                    ra = calc.RadsToDegrees(rads) / 15

                    ' dec first holds the pixel distance from the centre; it becomes a declination
                    ' only further down.
                    rads = Sqrt((x_diff ^ 2 + y_diff ^ 2))
                    dec = rads

                ElseIf e.X > gChart1.CircOriginX And e.Y > gChart1.CircOriginY Then
                    x_diff = e.X - gChart1.CircOriginX
                    y_diff = e.Y - gChart1.CircOriginY
                    angle = x_diff / y_diff
                    rads = Atan(angle)
                    ra = 12 - calc.RadsToDegrees(rads) / 15

                    rads = Sqrt(x_diff ^ 2 + y_diff ^ 2)
                    dec = rads

                ElseIf e.X <= gChart1.CircOriginX And e.Y >= gChart1.CircOriginY Then
                    x_diff = gChart1.CircOriginX - e.X
                    y_diff = e.Y - gChart1.CircOriginY
                    angle = x_diff / y_diff
                    rads = Atan(angle)
                    ra = 12 + calc.RadsToDegrees(rads) / 15

                    rads = Sqrt(x_diff ^ 2 + y_diff ^ 2)
                    dec = rads

                ElseIf e.X < gChart1.CircOriginX And e.Y < gChart1.CircOriginY Then
                    x_diff = gChart1.CircOriginX - e.X
                    y_diff = gChart1.CircOriginY - e.Y
                    angle = x_diff / y_diff
                    rads = Atan(angle)
                    ra = 24 - calc.RadsToDegrees(rads) / 15

                    rads = Sqrt(x_diff ^ 2 + y_diff ^ 2)
                    dec = rads
                End If

                If dec <> My.Settings.NO_POSITION And ra <> My.Settings.NO_POSITION Then
                    If gChart1.DecPtsMin <> 0 Then
                        ' DecPtsMin is pixels per arc-minute of declination, so distance /
                        ' DecPtsMin / 60 is degrees from the pole; e.g. 120 pixels at 0.05 per
                        ' minute is 40 degrees, giving Dec 50. The zero check skips the status
                        ' text when the chart's scale is not set.
                        dec = 90 - dec / gChart1.DecPtsMin / 60
                        EvroRio.calculatiions.decimalToHMS(dec, h1, m1, unusedSecs)
                        ' h1 and m1 are shown as hh:mm. A minus is prefixed only when dec is
                        ' negative and h1 is 0, the one case where the integer cannot carry the
                        ' sign, e.g. -0.5 degrees.
                        sRADec = If(dec < 0 And h1 = 0, "-", "") & h1.ToString("#00") & ":" & m1.ToString("00")

                        EvroRio.calculatiions.decimalToHMS(ra, h1, m1, unusedSecs)
                        statusStripRADec.Text = "RA/Dec: " & h1.ToString("#00") & ":" & m1.ToString("00") & "  " & sRADec
                    End If
                End If

            ElseIf gCurrChartSelect > 1 And gCurrChartSelect < 8 Then
                Const ROTATION_OF_DEC = 5 'degrees

                Dim centreRAHour, new_x As Single

                ' With the 10-hour spans set in InitChartParams, MinRA + 5 is the chart's middle
                ' hour and marks the vertical centre line. Past 23 it wraps, so a MinRA of 21
                ' gives 2h.
                centreRAHour = gCurrChartParams.MinRA + ROTATION_OF_DEC

                If centreRAHour > 23 Then centreRAHour = centreRAHour Mod 24

                ' The cursor is measured against an apex at DecOriginX, treated as lying
                ' |DecOriginY| pixels above the top edge, so e.Y plus that amount is the vertical
                ' distance from it. DegreesPerRA turns the fan angle from the centre line into
                ' hours: RA falls to the right of the line and rises to the left.
                If e.X > gChart2to7.DecOriginX Then
                    angle = (e.X - gChart2to7.DecOriginX) / (e.Y + Abs(gChart2to7.DecOriginY))

                    ' E.g. on chart 2 (centre 2h) an angle of 10 degrees with DegreesPerRA 5 gives
                    ' 0h.
                    ra = centreRAHour - calc.RadsToDegrees(Atan(angle)) / gChart2to7.DegreesPerRA

                    dec = Sqrt(((e.X - gChart2to7.DecOriginX) ^ 2 + (e.Y + Math.Abs(gChart2to7.DecOriginY)) ^ 2))
                Else

                    angle = (gChart2to7.DecOriginX - e.X) / (e.Y + Abs(gChart2to7.DecOriginY))

                    ra = centreRAHour + calc.RadsToDegrees(Atan(angle)) / gChart2to7.DegreesPerRA

                    dec = Sqrt((gChart2to7.DecOriginX - e.X) ^ 2 + (e.Y + Math.Abs(gChart2to7.DecOriginY)) ^ 2)
                End If

                ' Only values of 24 or more are reduced (25.5 becomes 1.5); a negative result is
                ' wrapped up, so -0.5 becomes 23.5.
                If ra > 23 Then ra = ra Mod 24
                If ra < 0 Then ra = 24 - Abs(ra)

                ' dec holds the pixel distance from the apex. Subtracting it from the fixed
                ' reference radius (|DecOriginY| plus 8 times RadiusFactor) makes points nearer
                ' the apex read higher. The next step turns pixels into degrees with the same
                ' per-arc-minute scale as the polar chart.
                dec = Abs(gChart2to7.DecOriginY) + 8 * gChart2to7.RadiusFactor - dec

                dec = dec / gChart2to7.DecPtsMin / 60

                EvroRio.calculatiions.decimalToHMS(dec, h1, m1, unusedSecs)
                sRADec = If(dec < 0 And h1 = 0, "-", "") & h1.ToString("#00") & ":" & m1.ToString("00")
                EvroRio.calculatiions.decimalToHMS(ra, h1, m1, unusedSecs)
                statusStripRADec.Text = "RA/Dec: " & h1.ToString("#00") & ":" & m1.ToString("00") & "  " & sRADec

            Else
                Dim NoYPts As Single
                Dim NoXPts As Single
                Dim RAShift As Single
                Dim DecShift As Single

                ' Flat strips keep a 50-pixel margin on each side, so the usable area is the
                ' picture size minus 100 in each direction, the same layout the drawing routines
                ' use on scBmp. This inverse matches them only while picStarChart and scBmp have
                ' the same size.
                xDim = picStarChart.Width - 100
                RAShift = 50
                NoYPts = picStarChart.Height - 100
                DecShift = 50

                ' NoXPts and NoYPts are pixels per minute of RA and per arc-minute of Dec; NoYPts
                ' first holds the usable height and is then reused.
                NoXPts = xDim / ((gCurrChartParams.MaxRA - gCurrChartParams.MinRA) * 60)
                NoYPts = NoYPts / ((gCurrChartParams.MaxDec - gCurrChartParams.MinDec) * 60)

                dec = gCurrChartParams.MaxDec - (e.Y - DecShift) / NoYPts / 60
                EvroRio.calculatiions.decimalToHMS(dec, h1, m1, unusedSecs)
                sRADec = If(dec < 0 And h1 = 0, "-", "") & h1.ToString("#00") & ":" & m1.ToString("00")

                ' RA rises to the left, so the left margin edge reads as MaxRA and the right as
                ' MinRA. With a usable width of 800 on a 4-hour strip, NoXPts is 800/240 = 3.33,
                ' and X = 450 gives MaxRA - 2, the middle hour.
                ra = gCurrChartParams.MaxRA - (e.X - RAShift) / NoXPts / 60
                EvroRio.calculatiions.decimalToHMS(ra, h1, m1, unusedSecs)
                ' On the 20 to 24h strip the left edge gives 24h, shown as 00.
                If (h1 = 24) Then h1 = 0
                statusStripRADec.Text = "RA/Dec: " & h1.ToString("#00") & ":" & m1.ToString("00") & "  " & sRADec
            End If

            ' The hit box is a square of side twice StarChartMouseProximity, centred on the cursor
            ' and inclusive at its edges.
            cxLow = e.X - My.Settings.StarChartMouseProximity
            cxHigh = e.X + My.Settings.StarChartMouseProximity

            cyLow = e.Y - My.Settings.StarChartMouseProximity
            cyHigh = e.Y + My.Settings.StarChartMouseProximity

            If CheckForMouseObject(cxLow, cxHigh, cyLow, cyHigh) Then
                picStarChart.Cursor = System.Windows.Forms.Cursors.Cross
            Else
                picStarChart.Cursor = System.Windows.Forms.Cursors.Arrow
            End If

        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Scans every recorded position in gChartObjPos and reports whether any lies inside the
    ''' inclusive box; on a hit the object's description goes to the status strip. The loop does not
    ''' stop at the first hit, so where boxes overlap the last matching entry in the list supplies
    ''' the text. An empty list, or an exception, returns False.
    ''' </summary>
    Private Function CheckForMouseObject(ByVal lxLow As Integer, ByVal lxHigh As Integer, ByVal lyLow As Integer, ByVal lyHigh As Integer) As Boolean

        Dim terminateLoop As Boolean = False
        Dim chartObjPos As EvroRio.globalVars.gAllChartObjectPositions

        Try
            'this function tests successive array positions holding all positions of objects on
            'the chart when drawn.  array is gChartObjsPos and it is a variable length array
            'it is cleared whenever a new chart is drawn
            statusStripMouseObject.Text = My.Settings.noObject

            For Each chartObjPos In gChartObjPos
                If chartObjPos.Xpos >= lxLow And chartObjPos.Xpos <= lxHigh Then
                    If chartObjPos.YPos >= lyLow And chartObjPos.YPos <= lyHigh Then
                        statusStripMouseObject.Text = chartObjPos.description
                        terminateLoop = True
                    End If
                End If
            Next

            CheckForMouseObject = terminateLoop

            Exit Function

        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Function

    ''' <summary>
    ''' Radio index 0 to 12 becomes chart number 1 to 13 in gCurrChartSelect. Nothing is drawn here;
    ''' the drawing routines read the selection later.
    ''' </summary>
    Private Sub setChartNumberToDraw(ByVal pIndex As Integer)
        Try
            gCurrChartSelect = pIndex + 1

        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Each rgChart1_n button passes its own n: rgChart1_0 selects polar chart 1, rgChart1_1 to
    ''' rgChart1_6 the charts 2 to 7, and rgChart1_7 to rgChart1_12 the flat charts 8 to 13.
    ''' </summary>
    Private Sub rgChart1_12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rgChart1_12.Click
        setChartNumberToDraw(12)
    End Sub

    Private Sub rgChart1_11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rgChart1_11.Click
        setChartNumberToDraw(11)
    End Sub

    Private Sub rgChart1_10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rgChart1_10.Click
        setChartNumberToDraw(10)
    End Sub

    Private Sub rgChart1_9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rgChart1_9.Click
        setChartNumberToDraw(9)
    End Sub

    Private Sub rgChart1_8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rgChart1_8.Click
        setChartNumberToDraw(8)
    End Sub

    Private Sub rgChart1_7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rgChart1_7.Click
        setChartNumberToDraw(7)
    End Sub

    Private Sub rgChart1_6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rgChart1_6.Click
        setChartNumberToDraw(6)
    End Sub

    Private Sub rgChart1_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rgChart1_5.Click
        setChartNumberToDraw(5)
    End Sub

    Private Sub rgChart1_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rgChart1_4.Click
        setChartNumberToDraw(4)
    End Sub

    Private Sub rgChart1_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rgChart1_3.Click
        setChartNumberToDraw(3)
    End Sub

    Private Sub rgChart1_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rgChart1_2.Click
        setChartNumberToDraw(2)
    End Sub

    Private Sub rgChart1_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rgChart1_1.Click
        setChartNumberToDraw(1)
    End Sub

    Private Sub rgChart1_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rgChart1_0.Click
        setChartNumberToDraw(0)
    End Sub

    Private Sub DrawConstellationBorders()
        '-------------------------------------------------------------------------
        'Project:   AstroWorkBench
        'Descripton:Draw constellation borders
        'Called by: cmdChart_Click
        'Date of last change: 30-Apr-2007
        'Notes:     draw lines for boundaries of constellation as follows:
        '           read the boundary table for the corresponding co-ordinates.  These 
        '           represent the boundary lines of the constellation
        'vars      :
        '           i                       index to the the boundary table
        'Globals used: gCurrChartSelect...flat perspective
        '              gCurrChartParams...details for chart parameters
        '              gBoundaries...the table containing bounds of constellations
        'Specification: The data shows the points wiht span_0hr_zero_yn = "Y" are the hinge points
        '               the points on each side of the span shoudl nto be joined
        '--------------------------------------------------------------------------------
        Dim i As Integer
        ' prev_const_code tracks the outline being drawn; an empty value means no outline is open
        ' yet, so nothing is closed before the first point.
        Dim prev_const_code As String = ""
        Dim OK As Boolean
        Dim NoXPts As Single
        Dim NoYPts As Single
        Dim lcentreX As Integer
        Dim startX As Single
        Dim xDim As Single
        Dim startY As Single
        Dim yDim As Single
        Dim lcentreY As Integer
        Dim RAShift As Single
        Dim DecShift As Single

        Try

            ' Same 50-pixel margins and per-minute scales as the flat branch of
            ' picStarChart_MouseMove, measured on scBmp.
            RAShift = 50
            xDim = scBmp.Width - 100
            DecShift = 50
            yDim = scBmp.Height - 100

            NoXPts = xDim / ((gCurrChartParams.MaxRA - gCurrChartParams.MinRA) * 60)
            NoYPts = yDim / ((gCurrChartParams.MaxDec - gCurrChartParams.MinDec) * 60)

            ' Flat strips place boundary points straight from the strip's range without a
            ' visibility test. The polar and fan charts below use CalcXYChart1 or CalcXYChart2to7
            ' and skip the points those reject.
            If gConstChartParams(gCurrChartSelect).flat_perspective Then

                prev_const_code = ""
                For i = 1 To TotalBoundaryPts

                    If ConstBoundaryPoints(i).span_0hr_yn = "Y" And ConstBoundaryPoints(i).Ra > 12 And gCurrChartParams.MinRA < 12 Then
                        ' For boundary points flagged as spanning 0h, on strips starting before
                        ' 12h an RA past 12h is taken as negative (23.5h as -0.5h), so the line
                        ' continues to the right of 0h instead of jumping across the chart. This
                        ' offset is measured from RA 0, not MinRA, so it meets the right edge only
                        ' on the strip that starts at 0h.
                        lcentreX = RAShift + xDim - ((ConstBoundaryPoints(i).Ra - 24) * 60) * NoXPts
                    ElseIf ConstBoundaryPoints(i).span_0hr_yn = "Y" And ConstBoundaryPoints(i).Ra < 12 And gCurrChartParams.MinRA >= 12 Then
                        ' On strips starting at 12h or later an RA before 12h is taken past 24h
                        ' (0.5h as 24.5h), so the line continues to the left of 24h.
                        lcentreX = RAShift + xDim - ((ConstBoundaryPoints(i).Ra + 24 - gCurrChartParams.MinRA) * 60) * NoXPts
                    Else
                        ' Normal case: MinRA maps to the right edge of the usable area (50 +
                        ' xDim), and each minute of RA moves NoXPts to the left, so MaxRA lands at
                        ' the left margin.
                        lcentreX = RAShift + xDim - ((ConstBoundaryPoints(i).Ra - gCurrChartParams.MinRA) * 60) * NoXPts
                    End If

                    ' Dec is measured down from MaxDec at the top margin, so MinDec lands at the
                    ' bottom.
                    lcentreY = DecShift + (((gCurrChartParams.MaxDec - ConstBoundaryPoints(i).Dec) * 60) * NoYPts)

                    'if the current const code <> previous const code then start a new line
                    If ConstBoundaryPoints(i).const_code <> prev_const_code Or (ConstBoundaryPoints(i).const_code = "SER" And ConstBoundaryPoints(i).seq = 16) Then
                        ' A change of const_code ends the previous outline, and a line back to its
                        ' first point (startX, startY) closes it. The forced break at SER sequence
                        ' 16 makes SER's points from 16 on a separate closed outline, with the
                        ' earlier part closed on its own.
                        If prev_const_code <> "" Then
                            drg.AWBDrawLineTo(scBmp, startX, startY, My.Settings.Colour_ChartConstBordersColour, 1, Drawing.Drawing2D.DashStyle.Dash)
                        End If

                        ' Only the position is set here and no line is drawn, so the first point
                        ' of each outline is not joined to the previous constellation; startX and
                        ' startY keep it for the closing line.
                        drg.AWBCurrentX = lcentreX
                        drg.AWBCurrentY = lcentreY

                        startX = lcentreX
                        startY = lcentreY
                        prev_const_code = ConstBoundaryPoints(i).const_code
                    Else
                        'draw the boundary line in dashed fashion to the left hand side of screen
                        drg.AWBDrawLineTo(scBmp, lcentreX, lcentreY, My.Settings.Colour_ChartConstBordersColour, 1, Drawing.Drawing2D.DashStyle.Dash)
                    End If
                Next
                ' The loop closes an outline only when the next one starts, so the last outline in
                ' the table is closed here.
                If prev_const_code <> "" Then
                    drg.AWBDrawLineTo(scBmp, startX, startY, My.Settings.Colour_ChartConstBordersColour, 1, Drawing.Drawing2D.DashStyle.Dash)
                End If

                Exit Sub

            End If

            prev_const_code = ""
            ' Polar and fan charts use the same outline logic, except that closing lines are solid
            ' while the edges between points are dashed.
            For i = 1 To TotalBoundaryPts

                If gCurrChartSelect = 1 Then
                    OK = CalcXYChart1(ConstBoundaryPoints(i).Ra, ConstBoundaryPoints(i).Dec, lcentreX, lcentreY)
                Else
                    OK = CalcXYChart2to7(ConstBoundaryPoints(i).Ra, ConstBoundaryPoints(i).Dec, lcentreX, lcentreY)
                End If

                ' A point the projection rejects is skipped entirely: it neither starts an outline
                ' nor changes startX, startY or prev_const_code.
                If OK Then
                    If ConstBoundaryPoints(i).const_code <> prev_const_code Then
                        If prev_const_code <> "" Then
                            drg.AWBDrawLineTo(scBmp, startX, startY, My.Settings.Colour_ChartConstBordersColour, 1, Drawing.Drawing2D.DashStyle.Solid)
                        End If

                        drg.AWBCurrentX = lcentreX
                        drg.AWBCurrentY = lcentreY

                        startX = lcentreX
                        startY = lcentreY
                        prev_const_code = ConstBoundaryPoints(i).const_code
                    Else
                        'draw the boundary line in dashed fashion to the left hand side of screen
                        drg.AWBDrawLineTo(scBmp, lcentreX, lcentreY, My.Settings.Colour_ChartConstBordersColour, 1, Drawing.Drawing2D.DashStyle.Dash)
                    End If
                End If
            Next
            If prev_const_code <> "" Then
                drg.AWBDrawLineTo(scBmp, startX, startY, My.Settings.Colour_ChartConstBordersColour, 1, Drawing.Drawing2D.DashStyle.Solid)
            End If

        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Stick figures are drawn as open polylines with no closing line, unlike the borders. A new
    ''' run starts at a change of ConstCode and also at any point with seq 1, so one constellation
    ''' can hold several separate runs.
    ''' </summary>
    Private Sub DrawConstellationShapes()
        '-------------------------------------------------------------------------
        'Project:   AstroWorkBench
        'Descripton:Draw constellation shapes
        'Called by: cmdChart_Click
        'Date of last change: 30-Apr-2007
        'Notes:     draw lines for shape of constellation as follows:
        '           read the constellation datapool for the corresponding
        '           constellation (redefining the shape on a grid 9 x 9 (rather
        '           than the 7 x 7 as on other charts)
        'vars      :
        '           i                       index to the the constellaion daatpool
        'Globals used: gCurrChartSelect...flat perspective
        '              gCurrChartParams...details for chart parameters
        '              constFigure...constellation positions datapool 
        '--------------------------------------------------------------------------------
        Dim i As Integer
        Dim prev_const_code As String = ""
        Dim OK As Boolean
        Dim NoXPts As Single
        Dim NoYPts As Single
        Dim lcentreX As Integer
        Dim startX As Single
        Dim startY As Single
        Dim lcentreY As Integer
        Dim RAShift As Single
        Dim DecShift As Single

        Try

            RAShift = 50
            ' startX and startY first hold the usable width and height, only for the scales below;
            ' they are not starting points in this routine.
            startX = scBmp.Width - 100
            DecShift = 50
            startY = scBmp.Height - 100

            NoXPts = startX / ((gCurrChartParams.MaxRA - gCurrChartParams.MinRA) * 60)
            NoYPts = startY / ((gCurrChartParams.MaxDec - gCurrChartParams.MinDec) * 60)

            If gConstChartParams(gCurrChartSelect).flat_perspective Then

                prev_const_code = ""
                For i = 1 To totalConstFigPts
                    ' On flat strips only points inside the strip's RA and Dec range are used, and
                    ' a skipped point is simply left out without starting a new run. There is no
                    ' 0h wrap here as there is for the borders.
                    If constFigure(i).Ra >= gCurrChartParams.MinRA And constFigure(i).Ra <= gCurrChartParams.MaxRA And _
                            constFigure(i).Dec >= gCurrChartParams.MinDec And constFigure(i).Dec <= gCurrChartParams.MaxDec Then
                        lcentreX = RAShift + startX - ((constFigure(i).Ra - gCurrChartParams.MinRA) * 60) * NoXPts
                        lcentreY = DecShift + (((gCurrChartParams.MaxDec - constFigure(i).Dec) * 60) * NoYPts)

                        If constFigure(i).seq = 1 Or constFigure(i).ConstCode <> prev_const_code Then
                            drg.AWBCurrentX = lcentreX
                            drg.AWBCurrentY = lcentreY
                            prev_const_code = constFigure(i).ConstCode
                        Else
                            drg.AWBDrawLineTo(scBmp, lcentreX, lcentreY, My.Settings.Colour_ChartConstShapesColour, 1, Drawing.Drawing2D.DashStyle.Solid)
                        End If
                    End If
                Next

                Exit Sub
            End If

            prev_const_code = ""
            For i = 1 To totalConstFigPts
                If gCurrChartSelect = 1 Then
                    OK = CalcXYChart1(constFigure(i).Ra, constFigure(i).Dec, lcentreX, lcentreY)
                Else
                    OK = CalcXYChart2to7(constFigure(i).Ra, constFigure(i).Dec, lcentreX, lcentreY)
                End If

                If OK Then
                    If constFigure(i).seq = 1 Or constFigure(i).ConstCode <> prev_const_code Then
                        drg.AWBCurrentX = lcentreX
                        drg.AWBCurrentY = lcentreY
                        prev_const_code = constFigure(i).ConstCode
                    Else
                        drg.AWBDrawLineTo(scBmp, lcentreX, lcentreY, My.Settings.Colour_ChartConstShapesColour, 1, Drawing.Drawing2D.DashStyle.Solid)
                    End If
                End If
            Next

        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Draws the 110 entries of messier with dco.drawgSkyObject and labels each with "M" plus its
    ''' number. It appends each pixel position, description, RA and Dec to gChartObjPos, so that
    ''' CheckForMouseObject can name the object under the cursor.
    ''' </summary>
    Private Sub DrawMessier()
        '-------------------------------------------------------------------------
        'Project:   AstroWorkBench
        'Descripton:Draw Messier objects
        'Called by: cmdChart_Click
        'Date of last change: 05-May-2007
        'Notes:     draw the Messier objects
        'Globals used: gCurrChartSelect...flat perspective
        '              gCurrChartParams...details for chart parameters
        '--------------------------------------------------------------------------------

        Dim j As Integer
        Dim OK As Boolean
        Dim NoXPts As Single
        Dim NoYPts As Single
        Dim lcentreX As Integer
        Dim startX As Single
        Dim startY As Single
        Dim lcentreY As Integer
        Dim RAShift As Single
        Dim DecShift As Single

        ' One ObjectDescription is reused; SetDescription is called again for each index before
        ' its description, ra and dec are copied.
        Dim theObjDesc As New ObjectDescription
        Dim gChartObjPosition, chartObj As EvroRio.globalVars.gAllChartObjectPositions

        Try

            RAShift = 50
            startX = scBmp.Width - 100
            DecShift = 50
            startY = scBmp.Height - 100

            NoXPts = startX / ((gCurrChartParams.MaxRA - gCurrChartParams.MinRA) * 60)
            NoYPts = startY / ((gCurrChartParams.MaxDec - gCurrChartParams.MinDec) * 60)

            ' In the flat branch every one of the 110 entries is placed with the strip formula and
            ' recorded, with no RA or Dec range test.
            If gConstChartParams(gCurrChartSelect).flat_perspective Then
                For j = 1 To 110

                    ' A new gAllChartObjectPositions is made for each object before it is filled
                    ' and added to the list.
                    chartObj = New EvroRio.globalVars.gAllChartObjectPositions

                    lcentreX = RAShift + startX - ((messier(j).Ra - gCurrChartParams.MinRA) * 60) * NoXPts
                    lcentreY = DecShift + (((gCurrChartParams.MaxDec - messier(j).Dec) * 60) * NoYPts)
                    dco.drawgSkyObject(messier(j).Typ, lcentreX, lcentreY, messier(j).Mag, "", "")

                    chartObj.Xpos = lcentreX
                    chartObj.YPos = lcentreY

                    theObjDesc.SetDescription(ObjectDescription.objectDescType.Messier, j)
                    chartObj.description = theObjDesc.description
                    chartObj.RA = theObjDesc.ra
                    chartObj.Dec = theObjDesc.dec

                    ' The label sits TEXT_OFF pixels right of and above the symbol's centre.
                    drg.AWBCurrentX = lcentreX + TEXT_OFF
                    drg.AWBCurrentY = lcentreY - TEXT_OFF
                    drg.AWBPrintText(scBmp, "M" & messier(j).no.ToString, drg.AWBCurrentX, drg.AWBCurrentY, My.Settings.Colour_ChartObjectTextColour, My.Settings.font_ConstellationObjectFont)

                    ' The recorded position is the symbol's centre, not the label's.
                    gChartObjPos.Add(chartObj)
                Next j

                Exit Sub
            End If

            ' Polar and fan charts draw and record only the objects the projection accepts, so
            ' hovering finds only what was drawn.
            For j = 1 To 110
                If gCurrChartSelect = 1 Then
                    OK = CalcXYChart1(messier(j).Ra, messier(j).Dec, lcentreX, lcentreY)
                Else
                    OK = CalcXYChart2to7(messier(j).Ra, messier(j).Dec, lcentreX, lcentreY)
                End If

                If OK Then
                    gChartObjPosition = New EvroRio.globalVars.gAllChartObjectPositions
                    dco.drawgSkyObject(messier(j).Typ, lcentreX, lcentreY, messier(j).Mag, "", "")

                    gChartObjPosition.Xpos = lcentreX
                    gChartObjPosition.YPos = lcentreY

                    theObjDesc.SetDescription(ObjectDescription.objectDescType.Messier, j)
                    gChartObjPosition.description = theObjDesc.description
                    gChartObjPosition.RA = theObjDesc.ra
                    gChartObjPosition.Dec = theObjDesc.dec

                    drg.AWBCurrentX = lcentreX + TEXT_OFF
                    drg.AWBCurrentY = lcentreY - TEXT_OFF
                    drg.AWBPrintText(scBmp, "M" & messier(j).no.ToString, drg.AWBCurrentX, drg.AWBCurrentY, My.Settings.Colour_ChartObjectTextColour, My.Settings.font_ConstellationObjectFont)

                    gChartObjPos.Add(gChartObjPosition)
                End If
            Next j

        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

End Class
End Namespace
