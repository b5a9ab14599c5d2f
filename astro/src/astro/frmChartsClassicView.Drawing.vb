Imports System.Drawing.Drawing2D
Imports EvroRio.globalVars

Namespace astro
Partial Public Class frmChartsClassicView
    Inherits System.Windows.Forms.Form

#Region "Form actions"

    ''' <summary>
    ''' Reads the chart options from the settings, sets up the chart table and the scroll table,
    ''' loads the catalogues and draws chart 1. Changes raised before the end are ignored.
    ''' </summary>
    Private Sub frmChartsClassicView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            gLoading = True
            My.Settings.Reload()
            showRADec.Checked = My.Settings.chartClassicRAdecGrid
            showConstBorder.Checked = My.Settings.chartClassicConstBorders
            showConstShape.Checked = My.Settings.chartClassicConstShapes
            showMessier.Checked = My.Settings.chartClassicMessier
            showCaldwell.Checked = My.Settings.chartClassicCaldwell
            showNGC.Checked = My.Settings.chartClassicNGC
            showBestObjects.Checked = My.Settings.chartClassicBestObjects

            fieldValidation.utlChangeCursor(cursorType.cursorHourGlass)
            If My.Settings.OptMaximizeStarCharts = "N" Then
                frmMDI.utlCenterForm(Me, True)
            End If
            statusStripMouseObject.Text = My.Settings.noObject

            _rgChart1.AddRange(New RadioButton() {rgChart1_0, rgChart1_1, rgChart1_2, rgChart1_3, rgChart1_4, rgChart1_5, rgChart1_6, rgChart1_7, rgChart1_8, rgChart1_9, rgChart1_10, rgChart1_11, rgChart1_12})
            ReDim gConstChartParams(13)
            InitChartParams()
            ReDim gMapScrollOrientation(13, 4)
            InitMapScrollOrientation()

            basSQLGetAllTableData.GetAllStarsToMagLimit(7)
            basSQLGetAllTableData.GetAllConstellations()
            basSQLGetAllTableData.getAllMessier()
            basSQLGetAllTableData.GetAllCaldwell()
            basSQLGetAllTableData.GetConstBoundaryPoints()
            basSQLGetAllTableData.GetAllConstellationShapes()
            basSQLGetAllTableData.GetAllNGC()
            If showBestObjects.Checked Then basSQLGetAllTableData.GetAllBestObjects()

            gCurrChartSelect = 1
            rgChart1_0.Checked = True
            DrawAll()
            fieldValidation.utlChangeCursor(cursorType.cursorDefault)
            gLoading = False
        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' The first Resize and those raised while loading are skipped; later ones redraw the current
    ''' chart at the new size.
    ''' </summary>
    Private Sub frmChartsClassicView_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
            If gFormStarting Then
                gFormStarting = False
                Exit Sub
            End If
            If gLoading Then Exit Sub
            If Me.WindowState <> FormWindowState.Minimized Then DrawAll()
        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub frmChartsClassicView_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            Form_Unload(0)
            frmMDI.RestablishMDILogo()
        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

#End Region

#Region "Drawing"

    ''' <summary>
    ''' Fetches the stars to the chosen magnitude and redraws the current chart.
    ''' </summary>
    Private Sub ApplySelections()
        Try
            fieldValidation.utlChangeCursor(cursorType.cursorHourGlass)
            basSQLGetAllTableData.GetAllStarsToMagLimit(CByte(Math.Max(0, Convert.ToInt32(starsToMag.Text))))
            DrawAll()
            fieldValidation.utlChangeCursor(cursorType.cursorDefault)
        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Draws chart gCurrChartSelect on scBmp at the picture's size. The projection of the chart is
    ''' fitted inside a BORDER-pixel margin first:
    ''' chart 1 is a polar chart of Dec 50 to 90 with the pole in the middle (gChart1); charts 2 to
    ''' 7 are equidistant conic charts of ten hours of RA and Dec 10 to 70, the cone's apex above
    ''' the picture on the middle hour (gChart2to7); charts 8 to 13 are flat strips (the Draw
    ''' routines place those themselves). Then the pieces go on in the order of the all-sky view:
    ''' grid, stars, names, overlays, borders last.
    ''' </summary>
    Private Sub DrawAll()
        Try
            fieldValidation.utlChangeCursor(cursorType.cursorHourGlass)
            FrameSelectChart.Visible = False
            If scBmp Is Nothing OrElse scBmp.Width <> picStarChart.Width OrElse scBmp.Height <> picStarChart.Height Then
                scBmp = New Bitmap(picStarChart.Width, picStarChart.Height)
                dco.gObject = Graphics.FromImage(scBmp)
            End If
            gChartObjPos.Clear()

            With gConstChartParams(gCurrChartSelect)
                gCurrChartParams.MinRA = .min_ra
                gCurrChartParams.MaxRA = .max_ra
                gCurrChartParams.MinDec = .min_dec
                gCurrChartParams.MaxDec = .max_dec
            End With

            Dim W As Integer = scBmp.Width
            Dim H As Integer = scBmp.Height
            If gCurrChartSelect = 1 Then
                ' Dec 50 lies on the outer circle: DecPtsMin pixels for each arcminute from the pole.
                gChart1.CircOriginX = W \ 2
                gChart1.CircOriginY = H \ 2
                gChart1.OuterCircRadius = Math.Min(W, H) \ 2 - BORDER
                gChart1.DecPtsMin = gChart1.OuterCircRadius / ((90 - gCurrChartParams.MinDec) * 60)
            ElseIf gCurrChartSelect < 8 Then
                ' Each hour of RA turns DegreesPerRA degrees about the apex, which makes the cone
                ' true at the parallel whose sine is DegreesPerRA / 15 (41.8 degrees). Radii are
                ' laid off at an even scale along the meridians (k pixels per degree) from that
                ' parallel, which sits at k x 57.3 / tan(41.8) from the apex. k is the largest that
                ' fits the ten hours and Dec 10 to 70 inside the margin.
                gChart2to7.Initialize()
                gChart2to7.DegreesPerRA = 10
                gChart2to7.MidRA = CShort((gCurrChartParams.MinRA + 5) Mod 24)
                For i As Integer = 0 To 5
                    gChart2to7.RALeft(i) = CShort((gChart2to7.MidRA + i) Mod 24)
                    gChart2to7.RARight(i) = CShort((gChart2to7.MidRA - i + 24) Mod 24)
                Next
                Dim lTrue As Double = Math.Asin(gChart2to7.DegreesPerRA / 15)
                Dim lHalf As Double = calc.DegreesToRads(5 * gChart2to7.DegreesPerRA)
                Dim lRho0 As Double = 180 / Math.PI / Math.Tan(lTrue) + calc.RadsToDegrees(lTrue)
                Dim lTop As Double = (lRho0 - gCurrChartParams.MaxDec) * Math.Cos(lHalf)
                Dim lBottom As Double = lRho0 - gCurrChartParams.MinDec
                Dim k As Double = Math.Min((W - 2 * BORDER) / (2 * lBottom * Math.Sin(lHalf)), (H - 2 * BORDER) / (lBottom - lTop))
                gChart2to7.DecPtsMin = CSng(k / 60)
                gChart2to7.DecOriginX = W \ 2
                gChart2to7.MidX = W \ 2
                gChart2to7.DecOriginY = CSng(-(lTop * k - BORDER))
                gChart2to7.Dec0Deg = CSng(lRho0 * k + gChart2to7.DecOriginY)
                gChart2to7.RadiusFactor = gChart2to7.Dec0Deg / 8
            End If

            drg.AWBFillRectangle(scBmp, 0, 0, W, H, My.Settings.Colour_ChartBackgroundColour)
            If showRADec.Checked Then DrawRADecLines()
            DrawStars()
            DrawConstellationNames()
            If showConstShape.Checked Then DrawConstellationShapes()
            If showMessier.Checked Then DrawMessier()
            If showCaldwell.Checked Then DrawCaldwell()
            If showNGC.Checked Then DrawNGC()
            If showBestObjects.Checked Then DrawBestObjects()
            If showConstBorder.Checked Then DrawConstellationBorders()

            picStarChart.Image = scBmp
            picStarChart.Invalidate()
            gAnyChartDrawn = True
            fieldValidation.utlChangeCursor(cursorType.cursorDefault)
        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Stars to the starsToMag limit, named to the namesToMag limit, each entered in the hover
    ''' list. Flat strips take only the stars inside their RA and Dec range.
    ''' </summary>
    Private Sub DrawStars()
        Dim OK As Boolean
        Dim lx, ly As Integer
        Dim lDescription As New ObjectDescription
        Dim lPos As EvroRio.globalVars.gAllChartObjectPositions

        Try
            Dim NoXPts As Single = (scBmp.Width - 100) / ((gCurrChartParams.MaxRA - gCurrChartParams.MinRA) * 60)
            Dim NoYPts As Single = (scBmp.Height - 100) / ((gCurrChartParams.MaxDec - gCurrChartParams.MinDec) * 60)
            Dim lStarLimit As Integer = Convert.ToInt32(starsToMag.Text)
            Dim lNameLimit As Integer = Convert.ToInt32(namesToMag.Text)

            For i As Integer = 1 To stars.TotalStars
                If stars.pos(i).MagVisual <= lStarLimit Then
                    If gConstChartParams(gCurrChartSelect).flat_perspective Then
                        OK = stars.pos(i).Ra >= gCurrChartParams.MinRA And stars.pos(i).Ra <= gCurrChartParams.MaxRA And _
                             stars.pos(i).Dec >= gCurrChartParams.MinDec And stars.pos(i).Dec <= gCurrChartParams.MaxDec
                        lx = CInt(50 + (scBmp.Width - 100) - ((stars.pos(i).Ra - gCurrChartParams.MinRA) * 60) * NoXPts)
                        ly = CInt(50 + ((gCurrChartParams.MaxDec - stars.pos(i).Dec) * 60) * NoYPts)
                    ElseIf gCurrChartSelect = 1 Then
                        OK = CalcXYChart1(stars.pos(i).Ra, stars.pos(i).Dec, lx, ly)
                    Else
                        OK = CalcXYChart2to7(stars.pos(i).Ra, stars.pos(i).Dec, lx, ly)
                    End If

                    If OK Then
                        dco.drawgSkyObject("BS", lx, ly, stars.pos(i).MagVisual)
                        lPos = New EvroRio.globalVars.gAllChartObjectPositions
                        lPos.Xpos = lx
                        lPos.YPos = ly
                        lDescription.SetDescription(ObjectDescription.objectDescType.Star, i)
                        lPos.description = lDescription.description
                        lPos.RA = lDescription.ra
                        lPos.Dec = lDescription.dec
                        gChartObjPos.Add(lPos)

                        If stars.pos(i).MagVisual <= lNameLimit Then
                            drg.AWBCurrentX = lx + TEXT_OFF
                            drg.AWBCurrentY = ly - TEXT_OFF
                            drg.AWBPrintText(scBmp, stars.pos(i).Name, drg.AWBCurrentX, drg.AWBCurrentY, My.Settings.Colour_ChartObjectTextColour, My.Settings.font_StarNameFont)
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' The grid in the chart's own projection, labelled: on chart 1 the parallels 50 to 80 as
    ''' circles and a spoke for each hour; on charts 2 to 7 the parallels 10 to 70 as arcs and the
    ''' hour meridians as straight lines; on the strips straight lines each hour and each 10
    ''' degrees.
    ''' </summary>
    Private Sub DrawRADecLines()
        Dim x1, y1, x2, y2 As Integer
        Dim lColour As Color = My.Settings.Colour_ChartRADecLineColour
        Dim lFont As Font = My.Settings.font_ChartLabelsFont

        Try
            If gConstChartParams(gCurrChartSelect).flat_perspective Then
                Dim NoXPts As Single = (scBmp.Width - 100) / ((gCurrChartParams.MaxRA - gCurrChartParams.MinRA) * 60)
                Dim NoYPts As Single = (scBmp.Height - 100) / ((gCurrChartParams.MaxDec - gCurrChartParams.MinDec) * 60)
                For h As Integer = CInt(gCurrChartParams.MinRA) To CInt(gCurrChartParams.MaxRA)
                    x1 = CInt(50 + (scBmp.Width - 100) - ((h - gCurrChartParams.MinRA) * 60) * NoXPts)
                    drg.AWBDrawLine(scBmp, x1, 50, x1, scBmp.Height - 50, lColour, 1, DashStyle.Dot)
                    drg.AWBPrintText(scBmp, (h Mod 24).ToString & "h", x1 - 8, scBmp.Height - 45, lColour, lFont)
                Next
                For d As Integer = CInt(gCurrChartParams.MinDec) To CInt(gCurrChartParams.MaxDec) Step 10
                    y1 = CInt(50 + ((gCurrChartParams.MaxDec - d) * 60) * NoYPts)
                    drg.AWBDrawLine(scBmp, 50, y1, scBmp.Width - 50, y1, lColour, 1, DashStyle.Dot)
                    drg.AWBPrintText(scBmp, d.ToString, 10, y1 - 8, lColour, lFont)
                Next
            ElseIf gCurrChartSelect = 1 Then
                For d As Integer = 50 To 80 Step 10
                    Dim r As Integer = CInt(gChart1.DecPtsMin * (90 - d) * 60)
                    drg.AWBDrawCircle(scBmp, gChart1.CircOriginX, gChart1.CircOriginY, r, lColour, DashStyle.Dot)
                    drg.AWBPrintText(scBmp, d.ToString, gChart1.CircOriginX + 2, gChart1.CircOriginY - r, lColour, lFont)
                Next
                For h As Integer = 0 To 23
                    CalcXYChart1(h, 80, x1, y1)
                    CalcXYChart1(h, 50, x2, y2)
                    drg.AWBDrawLine(scBmp, x1, y1, x2, y2, lColour, 1, DashStyle.Dot)
                    CalcXYChart1(h, 47, x2, y2)
                    drg.AWBPrintText(scBmp, h.ToString & "h", x2 - 10, y2 - 8, lColour, lFont)
                Next
            Else
                For d As Integer = CInt(gCurrChartParams.MinDec) To CInt(gCurrChartParams.MaxDec) Step 10
                    For j As Integer = 0 To 40
                        CalcXYChart2to7(CSng((gChart2to7.MidRA - 5 + j * 0.25 + 24) Mod 24), d, x1, y1)
                        If j = 0 Then
                            drg.AWBCurrentX = x1
                            drg.AWBCurrentY = y1
                            drg.AWBPrintText(scBmp, d.ToString, x1 + 4, y1 - 16, lColour, lFont)
                        Else
                            drg.AWBDrawLineTo(scBmp, x1, y1, lColour, 1, DashStyle.Dot)
                        End If
                    Next
                Next
                For k As Integer = -5 To 5
                    Dim h As Integer = (gChart2to7.MidRA + k + 24) Mod 24
                    CalcXYChart2to7(h, gCurrChartParams.MaxDec, x1, y1)
                    CalcXYChart2to7(h, gCurrChartParams.MinDec, x2, y2)
                    drg.AWBDrawLine(scBmp, x1, y1, x2, y2, lColour, 1, DashStyle.Dot)
                    drg.AWBPrintText(scBmp, h.ToString & "h", x2 - 8, y2 + 4, lColour, lFont)
                Next
            End If
        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' The chart index: RA from 24h on the left to 0h on the right, Dec from +90 at the top to -30
    ''' at the bottom, the stars to magnitude 3 for orientation, and every chart's region outlined
    ''' and numbered; the current chart's outline is drawn thick in the text colour.
    ''' </summary>
    Private Sub DrawSelectionChart()
        Const M As Integer = 25
        Try
            selectBmp = New Bitmap(picSelectChart.Width, picSelectChart.Height)
            Dim W As Integer = selectBmp.Width - 2 * M
            Dim H As Integer = selectBmp.Height - 2 * M
            Dim gx As Func(Of Double, Integer) = Function(ra) CInt(M + W - ra / 24 * W)
            Dim gy As Func(Of Double, Integer) = Function(dec) CInt(M + (90 - dec) / 120 * H)

            drg.AWBFillRectangle(selectBmp, 0, 0, selectBmp.Width, selectBmp.Height, My.Settings.Colour_ChartBackgroundColour)
            For i As Integer = 1 To stars.TotalStars
                If stars.pos(i).MagVisual <= 3 And stars.pos(i).Dec >= -30 Then
                    drg.AwbFillCircle(selectBmp, gx(stars.pos(i).Ra), gy(stars.pos(i).Dec), 1, My.Settings.Colour_ChartConstShapesColour)
                End If
            Next
            For hr As Integer = 0 To 24 Step 4
                drg.AWBPrintText(selectBmp, hr.ToString & "h", gx(hr) - 8, M + H + 4, My.Settings.Colour_ChartRADecLineColour, My.Settings.font_ChartLabelsFont)
            Next

            For c As Short = 1 To 13
                With gConstChartParams(c)
                    Dim lColour As Color = If(c = gCurrChartSelect, My.Settings.Colour_ChartObjectTextColour, My.Settings.Colour_ChartRADecLineColour)
                    Dim lWidth As Integer = If(c = gCurrChartSelect, 3, 1)
                    Dim lMidRA As Double
                    If .min_ra > .max_ra Then
                        ' Charts 2 and 7 run through 0h: two pieces.
                        drg.AWBEmptyRectangle(selectBmp, gx(24), gy(.max_dec), gx(.min_ra) - gx(24), gy(.min_dec) - gy(.max_dec), lColour, lWidth)
                        drg.AWBEmptyRectangle(selectBmp, gx(.max_ra), gy(.max_dec), gx(0) - gx(.max_ra), gy(.min_dec) - gy(.max_dec), lColour, lWidth)
                        lMidRA = (.min_ra + 5) Mod 24
                    Else
                        drg.AWBEmptyRectangle(selectBmp, gx(.max_ra), gy(.max_dec), gx(.min_ra) - gx(.max_ra), gy(.min_dec) - gy(.max_dec), lColour, lWidth)
                        lMidRA = (.min_ra + .max_ra) / 2
                    End If
                    Dim lMidDec As Double = If(c = 1, 80, (.min_dec + .max_dec) / 2)
                    drg.AWBPrintText(selectBmp, c.ToString, gx(lMidRA) - 6, gy(lMidDec) - 8, lColour, My.Settings.font_ChartLabelsFont)
                End With
            Next
            picSelectChart.Image = selectBmp
        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Moves to the neighbouring chart that gMapScrollOrientation gives for the direction (its
    ''' columns 1 to 4 are up, down, left and right; 0 means no chart that way) and draws it; reset
    ''' goes back to chart 1.
    ''' </summary>
    Private Sub CmdChartScroll(ByVal pScroll As scrollType)
        Dim lNext As Short
        Try
            If pScroll = scrollType.scrollReset Then
                lNext = 1
            Else
                lNext = gMapScrollOrientation(gCurrChartSelect, CInt(pScroll) + 1)
            End If
            If lNext = 0 Then Exit Sub
            gCurrChartSelect = lNext
            _rgChart1(lNext - 1).Checked = True
            DrawAll()
        Catch ex As Exception
            EvroRio.messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

#End Region

End Class
End Namespace
