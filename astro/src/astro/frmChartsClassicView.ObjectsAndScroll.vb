' Plots catalogue objects and constellation names onto the chart bitmap scBmp, and wires the chart
' form's navigation buttons. Each plotting routine maps RA and Dec linearly into a box inside the
' bitmap edges when the chart is flat-perspective. Otherwise chart 1 goes through the circular
' projection CalcXYChart1 and every other chart through CalcXYChart2to7, which also decide whether
' the point belongs on the chart. Each drawn catalogue object gets a symbol from dco, a label from
' drg, and a record in the shared gChartObjPos list that pairs its pixel position with the
' description, RA and Dec from ObjectDescription. gCurrChartParams, gConstChartParams,
' gCurrChartSelect and the gChart1 and gChart2to7 geometry must hold the current chart's values
' before these run.
Imports Microsoft.VisualBasic.ControlChars
Imports System.Drawing.Drawing2D

Imports EvroRio.ObneFen

Namespace astro
Partial Public Class frmChartsClassicView
    Inherits System.Windows.Forms.Form

#Region "constant definitions"
#End Region


#Region "global variables"


#End Region

    ''' <summary>
    ''' Draws bestObjects entries 1 through bestObjectsTotal, each labelled with its Name. One
    ''' ObjectDescription is reused, so its description, ra and dec must be read right after
    ''' SetDescription for the same index. An exception on any object ends the whole loop, so later
    ''' objects are neither drawn nor recorded.
    ''' </summary>
    Public Sub DrawBestObjects()
        Try
            Dim i As Integer
            Dim pN As Boolean

            Dim RAScale As Single
            Dim decScale As Single
            Dim nX As Integer
            Dim nY As Integer

            Dim lLeft As Single
            Dim tyTop As Single
            Dim lRight As Single
            Dim bBottom As Single

            Dim ObjectDesc As New ObjectDescription
            Dim mapObjPos, chartObjPos As EvroRio.globalVars.gAllChartObjectPositions

            ' A 50-pixel margin on every side; DrawCaldwell and DrawNGC use the same margins, so
            ' all three place a given RA and Dec at the same pixel.
            lLeft = 50
            lRight = scBmp.Width - 50
            tyTop = 50
            bBottom = scBmp.Height - 50

            ' This is pixels per RA minute across the plot area. Example: a width of 1000 gives
            ' 50..950, and MinRA 2h to MaxRA 4h spans 120 minutes, so the scale is 7.5 px per
            ' minute. If MaxRA equals MinRA this divides by zero, the CInt below then throws,
            ' and the catch reports it.
            RAScale = (lRight - lLeft) / ((gCurrChartParams.MaxRA - gCurrChartParams.MinRA) * 60)
            ' Pixels per arcminute of Dec, built like RAScale. Example: height 800 gives 50..750,
            ' and Dec 10° to 20° spans 600 arcminutes, so 700 / 600 ≈ 1.17.
            decScale = (bBottom - tyTop) / ((gCurrChartParams.MaxDec - gCurrChartParams.MinDec) * 60)

            If gConstChartParams(gCurrChartSelect).flat_perspective = True Then
                For i = 1 To EvroRio.globalVars.bestObjectsTotal
                    ' RA grows leftwards: MinRA sits at lRight and MaxRA at lLeft. With the
                    ' numbers above, RA 3h gives 950 − 60 × 7.5 = 500.
                    nX = CInt(lLeft + (lRight - lLeft) - ((EvroRio.globalVars.bestObjects(i).Ra - gCurrChartParams.MinRA) * 60 * RAScale))
                    ' Dec grows upwards: MaxDec maps to tyTop and MinDec to bBottom, so Dec 15°
                    ' gives 50 + 300 × 1.17 ≈ 400. Nothing here skips objects outside the ranges;
                    ' they simply get coordinates beyond the margins.
                    nY = CInt(tyTop + ((gCurrChartParams.MaxDec - EvroRio.globalVars.bestObjects(i).Dec) * 60 * decScale))
                    dco.drawgSkyObject(EvroRio.globalVars.bestObjects(i).Typ, _
                            nX, nY, EvroRio.globalVars.bestObjects(i).MagPrimary, EvroRio.globalVars.bestObjects(i).MagSecondary, EvroRio.globalVars.bestObjects(i).MagTertiary)

                    mapObjPos = New EvroRio.globalVars.gAllChartObjectPositions
                    mapObjPos.Xpos = nX
                    mapObjPos.YPos = nY
                    ObjectDesc.SetDescription(ObjectDescription.objectDescType.BestObject, i)
                    mapObjPos.description = ObjectDesc.description
                    mapObjPos.RA = ObjectDesc.ra
                    mapObjPos.Dec = ObjectDesc.dec
                    gChartObjPos.Add(mapObjPos)

                    ' The label starts TEXT_OFF pixels right of and above the symbol centre,
                    ' because screen Y grows downwards.
                    drg.AWBCurrentX = nX + TEXT_OFF
                    drg.AWBCurrentY = nY - TEXT_OFF
                    drg.AWBPrintText(scBmp, EvroRio.globalVars.bestObjects(i).Name, drg.AWBCurrentX, drg.AWBCurrentY, My.Settings.Colour_ChartObjectTextColour, My.Settings.font_ConstellationObjectFont)
                Next
                Return
            Else
                For i = 1 To EvroRio.globalVars.bestObjectsTotal
                    ' Chart 1 uses the circular projection and all other selections use
                    ' CalcXYChart2to7; both write nX and nY ByRef and return whether the object
                    ' lies on this chart.
                    If gCurrChartSelect = 1 Then
                        pN = CalcXYChart1(EvroRio.globalVars.bestObjects(i).Ra, EvroRio.globalVars.bestObjects(i).Dec, nX, nY)
                    Else
                        pN = CalcXYChart2to7(EvroRio.globalVars.bestObjects(i).Ra, EvroRio.globalVars.bestObjects(i).Dec, nX, nY)
                    End If

                    ' Only accepted objects are drawn and recorded; a rejected object's nX and nY
                    ' are simply overwritten by the next one.
                    If pN = True Then
                        dco.drawgSkyObject(EvroRio.globalVars.bestObjects(i).Typ, _
                            nX, nY, EvroRio.globalVars.bestObjects(i).MagPrimary, EvroRio.globalVars.bestObjects(i).MagSecondary, EvroRio.globalVars.bestObjects(i).MagTertiary)
                        chartObjPos = New EvroRio.globalVars.gAllChartObjectPositions
                        chartObjPos.Xpos = nX
                        chartObjPos.YPos = nY
                        ObjectDesc.SetDescription(ObjectDescription.objectDescType.BestObject, i)
                        chartObjPos.description = ObjectDesc.description
                        chartObjPos.RA = ObjectDesc.ra
                        chartObjPos.Dec = ObjectDesc.dec
                        gChartObjPos.Add(chartObjPos)

                        drg.AWBCurrentX = nX + TEXT_OFF
                        drg.AWBCurrentY = nY - TEXT_OFF
                        drg.AWBPrintText(scBmp, EvroRio.globalVars.bestObjects(i).Name, drg.AWBCurrentX, drg.AWBCurrentY, My.Settings.Colour_ChartObjectTextColour, My.Settings.font_ConstellationObjectFont)
                    End If
                Next
            End If
        Catch exp As Exception
            EvroRio.messaging.UtlErr(exp.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Same placement as DrawBestObjects, over caldwell entries 1 through CaldwellNbrLoaded. The
    ''' two extra magnitude arguments are passed as empty strings, and the label is "C" plus the
    ''' entry's no, so number 31 prints as C31. The record is added after the label is printed, so a
    ''' failure in AWBPrintText leaves that object drawn but unrecorded.
    ''' </summary>
    Private Sub DrawCaldwell()
        Try
            Dim i As Integer
            Dim pn As Boolean

            Dim RAScale As Single
            Dim decScale As Single
            Dim nX As Integer
            Dim nY As Integer

            Dim lLeft As Single
            Dim tyTop As Single
            Dim lRight As Single
            Dim bBottom As Single

            Dim objObjectDesc As New ObjectDescription

            lLeft = 50
            lRight = scBmp.Width - 50
            tyTop = 50
            bBottom = scBmp.Height - 50

            RAScale = (lRight - lLeft) / ((gCurrChartParams.MaxRA - gCurrChartParams.MinRA) * 60)
            decScale = (bBottom - tyTop) / ((gCurrChartParams.MaxDec - gCurrChartParams.MinDec) * 60)

            If gConstChartParams(gCurrChartSelect).flat_perspective = True Then
                For i = 1 To EvroRio.globalVars.CaldwellNbrLoaded
                    nX = CInt(lLeft + (lRight - lLeft) - ((EvroRio.globalVars.caldwell(i).Ra - gCurrChartParams.MinRA) * 60 * RAScale))
                    nY = CInt(tyTop + ((gCurrChartParams.MaxDec - EvroRio.globalVars.caldwell(i).Dec) * 60 * decScale))
                    Dim objPositions As New EvroRio.globalVars.gAllChartObjectPositions
                    dco.drawgSkyObject(EvroRio.globalVars.caldwell(i).Typ, _
                            nX, nY, EvroRio.globalVars.caldwell(i).Mag, "", "")
                    objPositions.Xpos = nX
                    objPositions.YPos = nY
                    objObjectDesc.SetDescription(ObjectDescription.objectDescType.Caldwell, i)
                    objPositions.description = objObjectDesc.description
                    objPositions.RA = objObjectDesc.ra
                    objPositions.Dec = objObjectDesc.dec
                    ' put text in
                    drg.AWBCurrentX = nX + TEXT_OFF
                    drg.AWBCurrentY = nY - TEXT_OFF
                    drg.AWBPrintText(scBmp, "C" & EvroRio.globalVars.caldwell(i).no.ToString(), drg.AWBCurrentX, drg.AWBCurrentY, My.Settings.Colour_ChartObjectTextColour, My.Settings.font_ConstellationObjectFont)
                    gChartObjPos.Add(objPositions)
                Next
                Return
            Else
                For i = 1 To EvroRio.globalVars.CaldwellNbrLoaded
                    If gCurrChartSelect = 1 Then
                        pn = CalcXYChart1(EvroRio.globalVars.caldwell(i).Ra, EvroRio.globalVars.caldwell(i).Dec, nX, nY)
                    Else
                        pn = CalcXYChart2to7(EvroRio.globalVars.caldwell(i).Ra, EvroRio.globalVars.caldwell(i).Dec, nX, nY)
                    End If

                    If pn = True Then  ' if object withing area of star chart, draw it
                        Dim objPositions As New EvroRio.globalVars.gAllChartObjectPositions

                        dco.drawgSkyObject(EvroRio.globalVars.caldwell(i).Typ, _
                            nX, nY, EvroRio.globalVars.caldwell(i).Mag, "", "")
                        objPositions.Xpos = nX
                        objPositions.YPos = nY
                        objObjectDesc.SetDescription(ObjectDescription.objectDescType.Caldwell, i)
                        objPositions.description = objObjectDesc.description
                        objPositions.RA = objObjectDesc.ra
                        objPositions.Dec = objObjectDesc.dec
                        ' put text in
                        drg.AWBCurrentX = nX + TEXT_OFF
                        drg.AWBCurrentY = nY - TEXT_OFF
                        drg.AWBPrintText(scBmp, "C" & EvroRio.globalVars.caldwell(i).no.ToString(), drg.AWBCurrentX, drg.AWBCurrentY, My.Settings.Colour_ChartObjectTextColour, My.Settings.font_ConstellationObjectFont)
                        gChartObjPos.Add(objPositions)
                    End If
                Next
            End If
        Catch exp As Exception
            EvroRio.messaging.UtlErr(exp.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Writes constellation names 1 through totalConst at their MidRA and MidDec in the name font.
    ''' It adds nothing to gChartObjPos and applies no TEXT_OFF, so the text starts at the computed
    ''' point.
    ''' </summary>
    Private Sub DrawConstellationNames()
        Try
            Dim i As Integer
            Dim pn As Boolean

            Dim RAScale As Single
            Dim decScale As Single
            Dim nX As Integer
            Dim nY As Integer

            Dim lLeft As Single
            Dim tyTop As Single
            Dim lRight As Single
            Dim bBottom As Single

            lLeft = 50
            ' Here lRight and bBottom are the plot's width and height, not its far edges, and the
            ' scales divide them directly. Example: width 1000 gives lRight 900, and 2h to 4h
            ' gives 7.5 px per minute, as in the catalogue routines.
            lRight = scBmp.Width - 100
            tyTop = 50
            bBottom = scBmp.Height - 100

            RAScale = lRight / ((gCurrChartParams.MaxRA - gCurrChartParams.MinRA) * 60)
            decScale = bBottom / ((gCurrChartParams.MaxDec - gCurrChartParams.MinDec) * 60)

            If gConstChartParams(gCurrChartSelect).flat_perspective = True Then
                For i = 1 To EvroRio.globalVars.totalConst
                    ' lLeft + lRight is the right edge, so MinRA lands at 950 and MaxRA at 50;
                    ' likewise MinDec lands at 50 + bBottom, which is height − 50.
                    nX = CInt(lLeft + lRight - ((EvroRio.globalVars.constellations(i).MidRA - gCurrChartParams.MinRA) * 60 * RAScale))
                    nY = CInt(tyTop + ((gCurrChartParams.MaxDec - EvroRio.globalVars.constellations(i).MidDec) * 60 * decScale))

                    ' put text in
                    drg.AWBCurrentX = nX
                    drg.AWBCurrentY = nY
                    drg.AWBPrintText(scBmp, EvroRio.globalVars.constellations(i).Name, drg.AWBCurrentX, drg.AWBCurrentY, My.Settings.Colour_ChartObjectTextColour, My.Settings.font_ConstellationNameFont)
                Next
                Return
            Else
                For i = 1 To EvroRio.globalVars.totalConst
                    If gCurrChartSelect = 1 Then
                        pn = CalcXYChart1(EvroRio.globalVars.constellations(i).MidRA, EvroRio.globalVars.constellations(i).MidDec, nX, nY)
                    Else
                        pn = CalcXYChart2to7(EvroRio.globalVars.constellations(i).MidRA, EvroRio.globalVars.constellations(i).MidDec, nX, nY)
                    End If

                    If pn = True Then  ' if object withing area of star chart, draw it
                        ' put text in
                        drg.AWBCurrentX = nX
                        drg.AWBCurrentY = nY
                        drg.AWBPrintText(scBmp, EvroRio.globalVars.constellations(i).Name, drg.AWBCurrentX, drg.AWBCurrentY, My.Settings.Colour_ChartObjectTextColour, My.Settings.font_ConstellationNameFont)
                    End If
                Next
            End If
        Catch exp As Exception
            EvroRio.messaging.UtlErr(exp.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Draws NGC.pos entries 1 through NGC.total that pass ChkNGClFilter, which takes the entry's
    ''' desc, Magnitude, Diam and Typ with the user's NGC settings: brightness and size exclusion
    ''' with direction and threshold, unknown-value exclusion, and the NGCShow switches. Symbols use
    ''' the fixed type "NGC" with the entry's Typ as an extra argument, and labels show the number
    ''' alone.
    ''' </summary>
    Private Sub DrawNGC()
        Try
            Dim i As Integer
            Dim pn As Boolean

            Dim RAScale As Single
            Dim decScale As Single
            Dim nX As Integer
            Dim nY As Integer

            Dim lLeft As Single
            Dim tyTop As Single
            Dim lRight As Single
            Dim bBottom As Single

            Dim objNGC As New EvroRio.NGC
            Dim ObjectDesc As New ObjectDescription
            Dim mapObjPos, chartObjPos As EvroRio.globalVars.gAllChartObjectPositions


            lLeft = 50
            lRight = scBmp.Width - 50
            tyTop = 50
            bBottom = scBmp.Height - 50

            RAScale = (lRight - lLeft) / ((gCurrChartParams.MaxRA - gCurrChartParams.MinRA) * 60)
            decScale = (bBottom - tyTop) / ((gCurrChartParams.MaxDec - gCurrChartParams.MinDec) * 60)

            If gConstChartParams(gCurrChartSelect).flat_perspective = True Then
                For i = 1 To EvroRio.globalVars.NGC.total
                    ' The filter runs before any position maths, so excluded entries are neither
                    ' drawn nor recorded.
                    If objNGC.ChkNGClFilter(EvroRio.globalVars.NGC.pos(i).desc, EvroRio.globalVars.NGC.pos(i).Magnitude, EvroRio.globalVars.NGC.pos(i).Diam, EvroRio.globalVars.NGC.pos(i).Typ, My.Settings.NGCFilterActive, _
My.Settings.NGCBrightnessExclude, My.Settings.NGCBrightnessDirection, CSng(My.Settings.NGCBrightnessThreshold), My.Settings.NGCSizeExclude, _
My.Settings.NGCSizeDirection, CSng(My.Settings.NGCSizeThreshold), My.Settings.NGCShowExcludeUnknown, _
My.Settings.NGCShowStars, My.Settings.NGCShowGlobs, My.Settings.NGCShowGalaxies, My.Settings.NGCShowNebs, My.Settings.NGCShowOpen, _
My.Settings.NGCShowPnebs, My.Settings.NGCShowRemarkable, My.Settings.NGCShowVRemarkable, My.Settings.NGCShowMagnificent) = True Then
                        nX = CInt(lLeft + (lRight - lLeft) - ((EvroRio.globalVars.NGC.pos(i).Ra - gCurrChartParams.MinRA) * 60 * RAScale))
                        nY = CInt(tyTop + ((gCurrChartParams.MaxDec - EvroRio.globalVars.NGC.pos(i).Dec) * 60 * decScale))
                        dco.drawgSkyObject("NGC", _
                                nX, nY, EvroRio.globalVars.NGC.pos(i).Magnitude, EvroRio.globalVars.NGC.pos(i).Typ, "")
                        mapObjPos = New EvroRio.globalVars.gAllChartObjectPositions
                        mapObjPos.Xpos = nX
                        mapObjPos.YPos = nY
                        ObjectDesc.SetDescription(ObjectDescription.objectDescType.NGC, i)
                        mapObjPos.description = ObjectDesc.description
                        mapObjPos.RA = ObjectDesc.ra
                        mapObjPos.Dec = ObjectDesc.dec
                        ' put text in
                        drg.AWBCurrentX = nX + TEXT_OFF
                        drg.AWBCurrentY = nY - TEXT_OFF
                        drg.AWBPrintText(scBmp, EvroRio.globalVars.NGC.pos(i).no.ToString(), drg.AWBCurrentX, drg.AWBCurrentY, My.Settings.Colour_ChartObjectTextColour, My.Settings.font_ConstellationObjectFont)
                        gChartObjPos.Add(mapObjPos)
                    End If
                Next
                Return
            Else
                For i = 1 To EvroRio.globalVars.NGC.total
                    If objNGC.ChkNGClFilter(EvroRio.globalVars.NGC.pos(i).desc, EvroRio.globalVars.NGC.pos(i).Magnitude, EvroRio.globalVars.NGC.pos(i).Diam, EvroRio.globalVars.NGC.pos(i).Typ, My.Settings.NGCFilterActive, _
My.Settings.NGCBrightnessExclude, My.Settings.NGCBrightnessDirection, CSng(My.Settings.NGCBrightnessThreshold), My.Settings.NGCSizeExclude, _
My.Settings.NGCSizeDirection, CSng(My.Settings.NGCSizeThreshold), My.Settings.NGCShowExcludeUnknown, _
My.Settings.NGCShowStars, My.Settings.NGCShowGlobs, My.Settings.NGCShowGalaxies, My.Settings.NGCShowNebs, My.Settings.NGCShowOpen, _
My.Settings.NGCShowPnebs, My.Settings.NGCShowRemarkable, My.Settings.NGCShowVRemarkable, My.Settings.NGCShowMagnificent) = True Then
                        If gCurrChartSelect = 1 Then
                            pn = CalcXYChart1(EvroRio.globalVars.NGC.pos(i).Ra, EvroRio.globalVars.NGC.pos(i).Dec, nX, nY)
                        Else
                            pn = CalcXYChart2to7(EvroRio.globalVars.NGC.pos(i).Ra, EvroRio.globalVars.NGC.pos(i).Dec, nX, nY)
                        End If
                        If pn = True Then  ' if object withing area of star chart, draw it
                            ' In this branch the record is added before the symbol is drawn, the
                            ' reverse of the flat branch, so a drawing failure still leaves the
                            ' entry recorded.
                            chartObjPos = New EvroRio.globalVars.gAllChartObjectPositions
                            chartObjPos.Xpos = nX
                            chartObjPos.YPos = nY
                            ObjectDesc.SetDescription(ObjectDescription.objectDescType.NGC, i)
                            chartObjPos.description = ObjectDesc.description
                            chartObjPos.RA = ObjectDesc.ra
                            chartObjPos.Dec = ObjectDesc.dec
                            gChartObjPos.Add(chartObjPos)
                            dco.drawgSkyObject("NGC", _
                                nX, nY, EvroRio.globalVars.NGC.pos(i).Magnitude, EvroRio.globalVars.NGC.pos(i).Typ, "")
                            ' put text in
                            drg.AWBCurrentX = nX + TEXT_OFF
                            drg.AWBCurrentY = nY - TEXT_OFF
                            drg.AWBPrintText(scBmp, EvroRio.globalVars.NGC.pos(i).no.ToString(), drg.AWBCurrentX, drg.AWBCurrentY, My.Settings.Colour_ChartObjectTextColour, My.Settings.font_ConstellationObjectFont)
                        End If
                    End If
                Next
            End If
        Catch exp As Exception
            EvroRio.messaging.UtlErr(exp.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Fills gMapScrollOrientation with a fixed table: one row per chart 1 to 13, four chart
    ''' numbers per row. Chart 1 has 2 in every column. Charts 2 to 7 form a ring: column 1 is chart
    ''' 1, column 2 the chart six higher, column 3 the next in the ring and column 4 the previous,
    ''' so 7 wraps to 2. Charts 8 to 13 form an outer ring: column 1 is the chart six lower, columns
    ''' 3 and 4 next and previous, and column 2 holds 0.
    ''' </summary>
    Private Sub InitMapScrollOrientation()
        Try
            gMapScrollOrientation(1, 1) = 2
            gMapScrollOrientation(1, 2) = 2
            gMapScrollOrientation(1, 3) = 2
            gMapScrollOrientation(1, 4) = 2

            gMapScrollOrientation(2, 1) = 1
            gMapScrollOrientation(2, 2) = 8
            gMapScrollOrientation(2, 3) = 3
            gMapScrollOrientation(2, 4) = 7

            gMapScrollOrientation(3, 1) = 1
            gMapScrollOrientation(3, 2) = 9
            gMapScrollOrientation(3, 3) = 4
            gMapScrollOrientation(3, 4) = 2

            gMapScrollOrientation(4, 1) = 1
            gMapScrollOrientation(4, 2) = 10
            gMapScrollOrientation(4, 3) = 5
            gMapScrollOrientation(4, 4) = 3

            gMapScrollOrientation(5, 1) = 1
            gMapScrollOrientation(5, 2) = 11
            gMapScrollOrientation(5, 3) = 6
            gMapScrollOrientation(5, 4) = 4

            gMapScrollOrientation(6, 1) = 1
            gMapScrollOrientation(6, 2) = 12
            gMapScrollOrientation(6, 3) = 7
            gMapScrollOrientation(6, 4) = 5

            gMapScrollOrientation(7, 1) = 1
            gMapScrollOrientation(7, 2) = 13
            gMapScrollOrientation(7, 3) = 2
            gMapScrollOrientation(7, 4) = 6

            gMapScrollOrientation(8, 1) = 2
            gMapScrollOrientation(8, 2) = 0
            gMapScrollOrientation(8, 3) = 9
            gMapScrollOrientation(8, 4) = 13

            gMapScrollOrientation(9, 1) = 3
            gMapScrollOrientation(9, 2) = 0
            gMapScrollOrientation(9, 3) = 10
            gMapScrollOrientation(9, 4) = 8

            gMapScrollOrientation(10, 1) = 4
            gMapScrollOrientation(10, 2) = 0
            gMapScrollOrientation(10, 3) = 11
            gMapScrollOrientation(10, 4) = 9

            gMapScrollOrientation(11, 1) = 5
            gMapScrollOrientation(11, 2) = 0
            gMapScrollOrientation(11, 3) = 12
            gMapScrollOrientation(11, 4) = 10

            gMapScrollOrientation(12, 1) = 6
            gMapScrollOrientation(12, 2) = 0
            gMapScrollOrientation(12, 3) = 13
            gMapScrollOrientation(12, 4) = 11

            gMapScrollOrientation(13, 1) = 7
            gMapScrollOrientation(13, 2) = 0
            gMapScrollOrientation(13, 3) = 8
            gMapScrollOrientation(13, 4) = 12
        Catch exp As Exception
            EvroRio.messaging.UtlErr(exp.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Projects RA and Dec onto the arc layout described by gChart2to7. It returns True only when
    ''' pRA falls inside a band listed in RARight or RALeft; pX and py are still computed when it is
    ''' False. pX ends shifted by MidX, and py has the magnitude of DecOriginY taken away.
    ''' </summary>
    Private Function CalcXYChart2to7(ByVal pRA As Single, ByVal pDec As Single, ByRef pX As Integer, ByRef py As Integer) As Boolean
        Try
            Dim radius As Single
            Dim degs As Single

            ' The radius shrinks as Dec rises, by DecPtsMin pixels per arcminute from Dec0Deg,
            ' plus the magnitude of DecOriginY. Example: DecOriginY −1000, Dec0Deg 400, DecPtsMin
            ' 0.2 and Dec 10° give 1000 + (400 − 120) = 1280.
            radius = Math.Abs(gChart2to7.DecOriginY) + _
                    (gChart2to7.Dec0Deg - (gChart2to7.DecPtsMin * (pDec * 60)))

            CalcXYChart2to7 = False
            ' RARight holds band edges in descending RA, with 0 standing for 24h so a band can
            ' start at the wrap; degs becomes the band index plus the hours below the band's upper
            ' edge. Example: RARight(0) = 0, RARight(1) = 22 and pRA 23 give degs = 0 + (24 − 23)
            ' = 1.
            For i As Integer = 0 To 4
                If gChart2to7.RARight(i) = 0 Then
                    If (pRA <= 24 And pRA >= gChart2to7.RARight(i + 1)) Then
                        degs = (i) + (24 - pRA)
                        CalcXYChart2to7 = True
                    End If
                Else
                    If (pRA <= gChart2to7.RARight(i) And pRA >= gChart2to7.RARight(i + 1)) Then
                        degs = (i) + (gChart2to7.RARight(i) - pRA)
                        CalcXYChart2to7 = True
                    End If
                End If
            Next

            ' RALeft holds edges in ascending RA, and a following 0 again means 24h; degs is the
            ' band index plus the hours above the lower edge. A match here overwrites one from the
            ' first loop, and with no match degs stays 0, putting the point on MidX.
            For i As Integer = 0 To 4
                If gChart2to7.RALeft(i + 1) = 0 Then
                    If (pRA >= gChart2to7.RALeft(i) And pRA <= 24) Then
                        degs = (i) + (pRA - gChart2to7.RALeft(i))
                        CalcXYChart2to7 = True
                    End If
                Else
                    If (pRA >= gChart2to7.RALeft(i) And pRA <= gChart2to7.RALeft(i + 1)) Then
                        degs = (i) + (pRA - gChart2to7.RALeft(i))
                        CalcXYChart2to7 = True
                    End If
                End If
            Next

            ' Band units become degrees of arc; with DegreesPerRA 10, degs 1 is 10°, and radius
            ' 1280 gives pX = sin 10° × 1280 ≈ 222.
            degs = degs * gChart2to7.DegreesPerRA

            pX = CInt(Math.Sin(calc.DegreesToRads(degs)) * radius)

            ' py is the height on that circle at offset pX, made relative to the origin: √(1280² −
            ' 222²) ≈ 1261, and 1261 − 1000 = 261.
            py = CInt(Math.Sqrt((radius * radius) - (pX * pX)))
            py = CInt(py - Math.Abs(gChart2to7.DecOriginY))

            ' Objects whose whole-hour RA equals any RALeft entry, indexes 0 to 5, are mirrored
            ' across the centre line; Int truncates, so RA 14.9 matches an entry of 14.
            For i As Integer = 0 To 5
                If (Int(pRA) = gChart2to7.RALeft(i)) Then
                    pX = 0 - pX
                End If
            Next

            pX = pX + gChart2to7.MidX
        Catch exp As Exception
            EvroRio.messaging.UtlErr(exp.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Function

    ''' <summary>
    ''' Polar projection for chart 1 with the pole at CircOriginX and CircOriginY: RA 0h points up,
    ''' 6h right, 12h down and 18h left. It returns False for negative Dec, though pX and py are
    ''' still set, and an exception also leaves the result False.
    ''' </summary>
    Private Function CalcXYChart1(ByVal pRA As Single, ByVal pDec As Single, ByRef pX As Integer, ByRef py As Integer) As Boolean
        Try
            Dim tan As Single

            Dim degRA As Single
            Dim newDegRA As Single
            Dim bearing As Single
            Dim radius As Single

            degRA = pRA * 15

            newDegRA = degRA

            ' Folds the angle into 0..90 so that bearing, sin(newDegRA) × radius, and tan,
            ' √(radius² − bearing²), are the two legs of a right triangle; the blocks below pick
            ' which leg runs along each axis and its sign.
            If degRA > 90 And degRA <= 180 Then
                newDegRA = 180 - degRA
            ElseIf degRA > 180 And degRA <= 270 Then
                newDegRA = 270 - degRA
            ElseIf degRA > 270 And degRA <= 360 Then
                newDegRA = 360 - degRA
            End If

            ' Example: DecPtsMin 0.1 and Dec 60° give 30 × 60 × 0.1 = 180 pixels from the pole;
            ' Dec 90° gives 0.
            radius = gChart1.DecPtsMin * ((90 - pDec) * 60)

            bearing = Math.Sin(calc.DegreesToRads(newDegRA)) * radius


            tan = Math.Sqrt((radius * radius) - (bearing * bearing))

            ' Example with radius 180: RA 3h is 45°, so both legs are ≈ 127 and the point is 127
            ' right of and above the pole. RA 9h folds to 45° and lands 127 right and below. RA
            ' outside 0h..24h matches no block and leaves pX and py as passed in.
            If degRA >= 0 And degRA <= 90 Then
                pX = CInt(gChart1.CircOriginX + bearing)
                py = CInt(gChart1.CircOriginY - tan)
            End If

            If degRA > 90 And degRA <= 180 Then
                pX = CInt(gChart1.CircOriginX + bearing)
                py = CInt(gChart1.CircOriginY + tan)
            End If

            ' Here the angle is measured from 270°, so the legs swap axes: RA 18h gives bearing 0
            ' and tan = radius, radius pixels left of the pole.
            If degRA > 180 And degRA <= 270 Then
                pX = CInt(gChart1.CircOriginX - tan)
                py = CInt(gChart1.CircOriginY + bearing)
            End If

            If degRA > 270 And degRA <= 360 Then
                pX = CInt(gChart1.CircOriginX - bearing)
                py = CInt(gChart1.CircOriginY - tan)
            End If

            If pDec < 0 Then Return False

            Return True
        Catch exp As Exception
            EvroRio.messaging.UtlErr(exp.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Function

    Public Sub KeyHelp()
        Try
            Dim frm As New Help
        Catch exp As Exception
            EvroRio.messaging.UtlErr(exp.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            KeyHelp()
        Catch exp As Exception
            EvroRio.messaging.UtlErr(exp.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Each arrow button only passes its direction to CmdChartScroll.
    ''' </summary>
    Private Sub lookLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lookLeft.Click
        CmdChartScroll(scrollType.scrollLeft)
    End Sub

    Private Sub lookRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lookRight.Click
        CmdChartScroll(scrollType.scrollRight)
    End Sub

    Private Sub lookDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lookDown.Click
        CmdChartScroll(scrollType.scrollDown)
    End Sub

    Private Sub lookUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lookUp.Click
        CmdChartScroll(scrollType.scrollUp)
    End Sub

    ''' <summary>
    ''' DrawSelectionChart runs only when the frame becomes visible, so hiding it does no drawing.
    ''' </summary>
    Private Sub showChartIndex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles showChartIndex.Click
        Try
            FrameSelectChart.Visible = Not FrameSelectChart.Visible
            If FrameSelectChart.Visible = True Then
                FrameSelectChart.Visible = True
                DrawSelectionChart()
            End If
        Catch exp As Exception
            EvroRio.messaging.UtlErr(exp.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub CmdDraw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDraw.Click
        DrawAll()
    End Sub

    ''' <summary>
    ''' ChrW(Keys.Return) is character 13, the carriage return that KeyPress reports for Enter;
    ''' other keys pass through unchanged.
    ''' </summary>
    Private Sub starsToMag_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles starsToMag.KeyPress
        ' used to supress 'ding' sound associated with return key presses
        If e.KeyChar = ChrW(Keys.Return) Then e.Handled = True
    End Sub

End Class
End Namespace
