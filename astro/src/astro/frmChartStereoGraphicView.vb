' Draws an all-sky star chart as a stereographic projection centred where a chosen right ascension
' meets the celestial equator, painting onto an off-screen bitmap that is then shown in the Img
' picture box. Startup loads every catalogue through basSQLGetAllTableData, resets zoom and
' scroll, and calls DrawAll, which paints the background, the optional grid, the stars, the
' constellation names and the optional layers in that order, so later layers lie over earlier
' ones. Every position comes from CalcXandYfromRAandDec and StereoToXY, which read the shared pole
' distance g90DegreeOrigin (set from the zoom field gPolarisShift), the vertical offset gZeroShift
' and the centre hour gRACentreLine. The zoom and scroll handlers change those fields and redraw.
' While drawing, each plotted catalogue object is recorded in gChartObjPos so that mouse hovering
' can identify it; the bitmap and dco's Graphics must exist before any drawing, so the load and
' resize handlers create them before calling Startup.
Imports EvroRio
Imports EvroRio.globalVars
Imports ObneFen.drawGraphics
Imports ObneFen.drawConstObject

Namespace astro
''' <summary>
''' Chart geometry: the equator runs horizontally at y = Img.Height/2 - gZeroShift, the centre hour
''' runs down the middle column, and each pole sits g90DegreeOrigin pixels above or below the
''' equator on that column.
''' </summary>
Public Class FrmChartStereoGraphicView

    Private gStartDragX As Integer
    Private gStartDragY As Integer
    ''' <summary>
    ''' Stereographic value of declination 90, 1/sin 90° = 1; DrawAll recomputes it, and the grid
    ''' and position code divide g90DegreeOrigin by it to get pixels per projected unit.
    ''' </summary>
    Private gStereoProjDec90 As Single
    ''' <summary>
    ''' Bitmap width cached by DrawAll; gWidth/2 is the x of the centre hour line for both the grid
    ''' and CalcXandYfromRAandDec.
    ''' </summary>
    Private gWidth As Double

    'Position of pic centre line after drawing 90degree origin ie xp = x0 + f2sin(thetat/2)costheta
    'assume 0 Ra is centre of photo currently
    Private g90DegreeOrigin As Double
    ''' <summary>
    ''' Right ascension hour (0 to 23) on the vertical centre line; higher hours plot to its left
    ''' and lower ones to its right. Startup sets it to 0, and left/right scrolling steps it by one
    ''' hour with wrap-around.
    ''' </summary>
    Private gRACentreLine As Short
    ''' <summary>
    ''' Half the image height, set by Startup; before gZeroShift is applied, the equator sits this
    ''' far above the bottom edge.
    ''' </summary>
    Private gDecMidPic As Double
    ''' <summary>
    ''' Pole-to-equator distance in pixels at the default zoom; gPolarisShift is added to it.
    ''' </summary>
    Private Const G90DegreeY As Short = 800
    ''' <summary>
    ''' Zoom limits for gPolarisShift, so the pole distance ranges from 534 px (800 - 266) up to
    ''' 2800 px.
    ''' </summary>
    Private Const GPolarisShiftMax As Integer = 2000
    Private Const GPolarisShiftMin As Integer = -266
    ''' <summary>
    ''' Half the image width divided by the current pole distance; CalcXandYfromRAandDec divides
    ''' half the width by it again, which gives back the pole distance as its x scale. Startup and
    ''' CmdZoom_Click recompute it.
    ''' </summary>
    Private gRAfactor As Single
    ''' <summary>
    ''' Vertical offset in pixels subtracted from every y, so raising it moves the whole chart up.
    ''' It is clamped to gZeroShiftMin..gZeroShiftMax: at the maximum the south pole sits on the
    ''' bottom edge, and at the minimum the north pole sits on the top edge. For example, height 600
    ''' with pole distance 800 gives limits of ±500.
    ''' </summary>
    Private gZeroShift As Integer
    Private gZeroShiftMax As Integer
    Private gZeroShiftMin As Integer
    ''' <summary>
    ''' Zoom amount added to G90DegreeY, changed in steps of 100 by CmdZoom_Click.
    ''' </summary>
    Private gPolarisShift As Integer
    ''' <summary>
    ''' Label offset from an object's symbol: this many pixels right and up.
    ''' </summary>
    Private Const TEXT_OFF As Integer = 12
    Private bmp As Bitmap 'For clean flicker free Redrawing, we will Draw on this bitmap instead of the PictureBox.

    ''' <summary>
    ''' Screen position, description and RA/Dec of each object recorded during the current drawing
    ''' pass, in drawing order; DrawAll empties it first, and CheckForMouseObject searches it on
    ''' mouse moves.
    ''' </summary>
    Private gChartObjPos As New ArrayList
    ''' <summary>
    ''' Last computed label point of each constellation name, indexed by constellation number; the
    ''' array bounds allow indexes 0 to 88.
    ''' </summary>
    Private gConstPos(88) As g_type_const_positions

    ''' <summary>
    ''' Lets the resize handler ignore its first event.
    ''' </summary>
    Private gFormStarting As Boolean = True
    ''' <summary>
    ''' True while the form loads, so the resize and combo box handlers do not redraw before the
    ''' bitmap and data exist.
    ''' </summary>
    Private gLoading As Boolean = True

    ''' <summary>
    ''' drg draws lines, circles and text onto the bitmap passed to each call, and its line-to calls
    ''' continue from the point held in AWBCurrentX/AWBCurrentY; dco draws object symbols through
    ''' its gObject Graphics, which the load and resize handlers bind to bmp.
    ''' </summary>
    Private drg As ObneFen.drawGraphics = New ObneFen.drawGraphics()
    Private dco As ObneFen.drawConstObject = New ObneFen.drawConstObject()

    ''' <summary>
    ''' Plain X/Y pair stored in gConstPos.
    ''' </summary>
    Structure g_type_const_positions
        Dim X As Integer
        Dim Y As Integer
    End Structure

#Region "Drawing"

    ''' <summary>
    ''' Rebuilds the whole chart. The hover list is emptied so that it holds only what this pass
    ''' draws, the pole distance is recomputed from the current zoom, and layers are painted back to
    ''' front: the grid lies under the stars and the constellation borders lie on top. Constellation
    ''' names have no checkbox and are always drawn.
    ''' </summary>
    Private Sub DrawAll()
        Try
            gChartObjPos.Clear()

            ' Equals 1; it is kept as a quotient so the grid and position code share one scale,
            ' pole distance divided by the stereographic value of 90°.
            gStereoProjDec90 = (1 / System.Math.Sin(CSng(System.Math.PI / 180) * 90)) 'stereo projection of 90 deg dec
            ' With no zoom this is 800 px; each zoom in adds 100.
            g90DegreeOrigin = G90DegreeY + gPolarisShift
            gWidth = bmp.Width

            ' Filling the whole bitmap first erases the previous pass, since every layer draws
            ' onto this same bitmap.
            drg.AWBFillRectangle(bmp, 0, 0, bmp.Width, bmp.Height, My.Settings.Colour_ChartBackgroundColour)
            If showRADec.Checked = True Then
                DrawRAandDecLines(90)
            End If
            DrawStars()
            DrawConstellationNames()
            If showConstShape.Checked = True Then
                DrawConstellationShapes()
            End If
            If showMessier.Checked = True Then
                DrawMessier()
            End If
            If showCaldwell.Checked = True Then
                DrawCaldwell()
            End If
            If showNGC.Checked = True Then
                DrawNGC()
            End If
            If showBestObjects.Checked = True Then
                DrawBestObjects()
            End If
            If showConstBorder.Checked = True Then
                DrawConstellationBorders()
            End If

            Img.Image = bmp 'Used to copy the bitmap onto the screen (All other drawing functions are done on the bitmap)

        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    ''' <summary>
    ''' Draws the stereographic grid: the equator and centre hour as dotted straight lines,
    ''' declination circles every 15° up to pMaxdec on both sides, and six pairs of hour circles.
    ''' Each grid line is a full dotted circle, and it uses the same pole-distance scale as
    ''' CalcXandYfromRAandDec, so the grid lines up with plotted objects.
    ''' </summary>
    Private Sub DrawRAandDecLines(ByVal pMaxdec As Double)
        Dim i As Integer
        Dim RASpaceOnEquator As Single
        Dim Dec As Single
        Dim RASpaceAtDec As Single
        Dim scaleDec As Single
        Dim ypt As Single
        Dim RAsIntersect As Integer
        Dim xPtTopEquator As Single

        Try
            Dim zeroShift As Single = gZeroShift
            ' Equator: horizontal at y = height - gZeroShift - gDecMidPic, that is mid-height
            ' minus the scroll offset.
            drg.AWBDrawLine(bmp, 0, CInt(bmp.Height - zeroShift - gDecMidPic), bmp.Width, CInt(bmp.Height - zeroShift - gDecMidPic), My.Settings.Colour_ChartRADecLineColour, 1, Drawing2D.DashStyle.Dot)
            drg.AWBCurrentX = gWidth / 2
            drg.AWBCurrentY = bmp.Height - zeroShift - gDecMidPic
            drg.AWBPrintText(bmp, "0", drg.AWBCurrentX, drg.AWBCurrentY, My.Settings.Colour_ChartRADecLineColour, My.Settings.font_ChartLabelsFont)

            'positive dec circles
            For i = 15 To pMaxdec Step 15
                Dec = 1 / System.Math.Sin(CSng(System.Math.PI / 180) * i) 'sphere project
                scaleDec = g90DegreeOrigin / gStereoProjDec90
                Dec = Dec * scaleDec
                ypt = bmp.Height - zeroShift - gDecMidPic - Dec
                RASpaceOnEquator = 1 / System.Math.Tan(CSng(System.Math.PI / 180) * i)
                RASpaceAtDec = g90DegreeOrigin / gStereoProjDec90
                RASpaceAtDec = RASpaceOnEquator * RASpaceAtDec
                BigCircle(gWidth / 2, ypt, RASpaceAtDec, 0)
                drg.AWBCurrentX = gWidth / 2
                ' The label goes at the bottom of the circle, where it crosses the centre line
                ' nearest the equator; at d = 90 the radius is about zero and the label lands on
                ' the north pole.
                drg.AWBCurrentY = ypt + RASpaceAtDec
                drg.AWBPrintText(bmp, i.ToString, drg.AWBCurrentX, drg.AWBCurrentY, My.Settings.Colour_ChartRADecLineColour, My.Settings.font_ChartLabelsFont)
            Next i

            'negative dec circles
            For i = -15 To -pMaxdec Step -15
                ' Same construction mirrored: sin d is negative, so the circle's centre falls
                ' below the equator.
                Dec = 1 / System.Math.Sin(CSng(System.Math.PI / 180) * i) 'sphere project
                scaleDec = g90DegreeOrigin / gStereoProjDec90
                Dec = Dec * scaleDec
                ypt = bmp.Height - zeroShift - gDecMidPic - Dec
                RASpaceOnEquator = 1 / System.Math.Tan(CSng(System.Math.PI / 180) * i)
                RASpaceAtDec = g90DegreeOrigin / gStereoProjDec90
                RASpaceAtDec = RASpaceOnEquator * RASpaceAtDec
                ' cot d is negative for southern declinations, but a radius must be positive.
                RASpaceAtDec = System.Math.Abs(RASpaceAtDec)
                BigCircle(gWidth / 2, ypt, RASpaceAtDec, 1)
                drg.AWBCurrentX = gWidth / 2
                ' The label goes at the top of the circle, its crossing nearest the equator.
                drg.AWBCurrentY = ypt - RASpaceAtDec
                drg.AWBPrintText(bmp, i.ToString, drg.AWBCurrentX, drg.AWBCurrentY, My.Settings.Colour_ChartRADecLineColour, My.Settings.font_ChartLabelsFont)
            Next i

            'vertical line
            drg.AWBDrawLine(bmp, CLng(bmp.Width / 2), 0, CLng(bmp.Width / 2), bmp.Height, My.Settings.Colour_ChartRADecLineColour, 1, Drawing2D.DashStyle.Dot)
            ' The centre hour label sits 20 px left of the centre line, on the equator.
            drg.AWBCurrentX = (bmp.Width / 2) - 20
            drg.AWBCurrentY = bmp.Height - zeroShift - gDecMidPic
            drg.AWBPrintText(bmp, gRACentreLine.ToString & "h", drg.AWBCurrentX, drg.AWBCurrentY, My.Settings.Colour_ChartRADecLineColour, My.Settings.font_ChartLabelsFont)

            'ra circles
            For i = 1 To 6
                ' Hour circle for an offset of a = 15i degrees. It passes through both poles, so
                ' its centre lies on the equator g90DegreeOrigin*cot a from the centre line, with
                ' radius g90DegreeOrigin/sin a. Dec is reused here for -cot a, so this first
                ' centre falls right of the centre line, and its left crossing with the equator,
                ' at w/2 - g90*tan(a/2), is where hour centre+i plots. Example at 800 px with i =
                ' 2: centre at w/2 + 1386, radius 1600, crossing at w/2 - 214.
                Dec = -1 / System.Math.Tan(CSng(System.Math.PI / 180) * (i * 15))
                scaleDec = g90DegreeOrigin * Dec
                xPtTopEquator = (gWidth / 2) - scaleDec
                RASpaceOnEquator = -1 / System.Math.Sin(CSng(System.Math.PI / 180) * (i * 15))
                RASpaceAtDec = g90DegreeOrigin * System.Math.Abs(RASpaceOnEquator)
                ' At i = 6, cot a is about zero, so both circles of the pair coincide as the 90°
                ' ring of radius g90DegreeOrigin around the centre point, labelled at both ends.
                BigCircle(xPtTopEquator, bmp.Height - zeroShift - gDecMidPic, RASpaceAtDec, 2)
                ' Wraps past 23; for example, centre 20 with i = 6 gives 26, shown as 2h.
                RAsIntersect = gRACentreLine + i
                If RAsIntersect > 23 Then
                    RAsIntersect = RAsIntersect - 24
                End If
                drg.AWBCurrentX = xPtTopEquator - RASpaceAtDec
                drg.AWBCurrentY = bmp.Height - zeroShift - gDecMidPic
                drg.AWBPrintText(bmp, RAsIntersect.ToString & "h", drg.AWBCurrentX, drg.AWBCurrentY, My.Settings.Colour_ChartRADecLineColour, My.Settings.font_ChartLabelsFont)
                ' Mirror circle centred left of the centre line; its right crossing at w/2 +
                ' g90*tan(a/2) marks hour centre-i.
                xPtTopEquator = g90DegreeOrigin * Dec
                xPtTopEquator = (gWidth / 2) + xPtTopEquator
                BigCircle(xPtTopEquator, bmp.Height - zeroShift - gDecMidPic, RASpaceAtDec, 3)
                RAsIntersect = gRACentreLine - i
                ' Wraps below 0; for example, centre 3 with i = 5 gives -2, shown as 22h.
                If RAsIntersect < 0 Then
                    RAsIntersect = 24 - System.Math.Abs(RAsIntersect)
                End If
                drg.AWBCurrentX = xPtTopEquator + RASpaceAtDec
                drg.AWBCurrentY = bmp.Height - zeroShift - gDecMidPic
                drg.AWBPrintText(bmp, RAsIntersect.ToString & "h", drg.AWBCurrentX, drg.AWBCurrentY, My.Settings.Colour_ChartRADecLineColour, My.Settings.font_ChartLabelsFont)
            Next i

        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    ''' <summary>
    ''' Plots each loaded star no fainter than the starsToMag choice (a lower magnitude is
    ''' brighter). Only stars landing strictly inside the image are drawn and recorded for hovering,
    ''' and those no fainter than the namesToMag choice also get their name. Which stars are loaded
    ''' at all depends on the last GetAllStarsToMagLimit call.
    ''' </summary>
    Private Sub DrawStars()
        Dim i As Integer
        Dim lx, ly As Integer
        Dim lDescription As New ObjectDescription
        Dim lGallPos As globalVars.gAllChartObjectPositions

        Try
            For i = 1 To stars.TotalStars
                If stars.pos(i).MagVisual <= starsToMag.Text Then
                    CalcXandYfromRAandDec(stars.pos(i).Ra, stars.pos(i).Dec, lx, ly)
                    ' Strict bounds: a point on row or column 0, or on the far edge, is skipped.
                    If lx > 0 And lx < Img.Width And ly > 0 And ly < Img.Height Then
                        dco.drawgSkyObject("BS", lx, ly, stars.pos(i).MagVisual)

                        'positions used to verify if the user selects an object on the screen
                        lGallPos = New globalVars.gAllChartObjectPositions   'reset all values
                        lGallPos.Xpos = lx
                        lGallPos.YPos = ly
                        ' lDescription is shared by all stars; its fields are read into this
                        ' record right after SetDescription, before the next star replaces them.
                        lDescription.SetDescription(ObjectDescription.objectDescType.Star, i)
                        lGallPos.description = lDescription.description
                        lGallPos.Ra = lDescription.ra
                        lGallPos.Dec = lDescription.dec
                        gChartObjPos.Add(lGallPos)

                        If stars.pos(i).MagVisual <= Convert.ToInt32(namesToMag.Text) Then
                            drg.AWBCurrentX = lx + TEXT_OFF
                            drg.AWBCurrentY = ly - TEXT_OFF
                            drg.AWBPrintText(bmp, stars.pos(i).name, drg.AWBCurrentX, drg.AWBCurrentY, My.Settings.Colour_ChartObjectTextColour, My.Settings.font_StarNameFont)
                        End If
                    End If
                End If
            Next i
        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    ''' <summary>
    ''' Writes every constellation name at its mid RA/Dec with the usual label offset, with no
    ''' bounds test, and keeps the computed point in gConstPos. Names are not added to the hover
    ''' list.
    ''' </summary>
    Private Sub DrawConstellationNames()
        Dim i As Short
        Dim lx As Integer
        Dim ly As Integer

        Try
            For i = 1 To totalConst
                CalcXandYfromRAandDec(constellations(i).MidRA, constellations(i).MidDec, lx, ly)
                drg.AWBCurrentX = lx + TEXT_OFF
                drg.AWBCurrentY = ly - TEXT_OFF
                'keep constellation position for future modifications
                gConstPos(i).X = lx
                gConstPos(i).Y = ly

                drg.AWBPrintText(bmp, constellations(i).Name, drg.AWBCurrentX, drg.AWBCurrentY, My.Settings.Colour_ChartObjectTextColour, My.Settings.font_ConstellationNameFont)
            Next i

        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    Private Sub DrawConstellationShapes()

        Dim i As Long
        Dim ConstCode As String = ""
        Dim lx, ly As Long

        Try
            For i = 1 To totalConstFigPts
                CalcXandYfromRAandDec(constFigure(i).Ra, constFigure(i).Dec, lx, ly)

                ' Checking the code as well as seq keeps a figure from joining the previous one
                ' even when its first point is not numbered 1.
                If constFigure(i).seq = 1 Or ConstCode <> constFigure(i).ConstCode Then
                    drg.AWBCurrentX = lx
                    drg.AWBCurrentY = ly
                    ConstCode = constFigure(i).ConstCode
                Else
                    drg.AWBDrawLineTo(bmp, lx, ly, My.Settings.Colour_ChartConstShapesColour, 1, Drawing2D.DashStyle.Solid)
                End If

            Next i

        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    ''' <summary>
    ''' Plots Messier entries 1 to 110 that land inside the image. Each gets a symbol chosen by
    ''' object type, a label of M plus its number, and a hover record whose description gains the
    ''' name and code of its constellation when one matches.
    ''' </summary>
    Private Sub DrawMessier()
        Dim i As Integer
        Dim lx, ly As Integer
        Dim mlxDescription As New ObjectDescription
        Dim mlgAllChartObjPos As globalVars.gAllChartObjectPositions
        Dim cn As Integer

        Try
            For i = 1 To 110
                CalcXandYfromRAandDec(globalVars.messier(i).Ra, globalVars.messier(i).Dec, lx, ly)
                If lx > 0 And lx < Img.Width And ly > 0 And ly < Img.Height Then
                    dco.drawgSkyObject(globalVars.messier(i).Typ, CInt(lx), CInt(ly))

                    drg.AWBCurrentX = lx + TEXT_OFF
                    drg.AWBCurrentY = ly - TEXT_OFF
                    drg.AWBPrintText(bmp, "M" & globalVars.messier(i).no.ToString, drg.AWBCurrentX, drg.AWBCurrentY, My.Settings.Colour_ChartObjectTextColour, My.Settings.font_ConstellationObjectFont)

                    mlgAllChartObjPos = New globalVars.gAllChartObjectPositions 'reset all values
                    mlgAllChartObjPos.Xpos = lx
                    mlgAllChartObjPos.YPos = ly
                    mlxDescription.SetDescription(ObjectDescription.objectDescType.Messier, i)
                    mlgAllChartObjPos.description = mlxDescription.description
                    mlgAllChartObjPos.Ra = mlxDescription.ra
                    mlgAllChartObjPos.Dec = mlxDescription.dec

                    'Find constellation
                    For cn = 1 To totalConst
                        If globalVars.messier(i).const_code = constellations(cn).code Then
                            mlgAllChartObjPos.description = mlgAllChartObjPos.description & ", in " & constellations(cn).Name & " (" & constellations(cn).code & ")"
                            Exit For
                        End If
                    Next cn
                    gChartObjPos.Add(mlgAllChartObjPos)
                End If
            Next i
        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    ''' <summary>
    ''' Same as DrawMessier for the Caldwell list, bounded by CaldwellNbrLoaded and labelled C plus
    ''' the number.
    ''' </summary>
    Private Sub DrawCaldwell()
        Dim i As Integer
        Dim lx, ly As Integer
        Dim clxDescription As New ObjectDescription
        Dim clgAllChartObjPos As globalVars.gAllChartObjectPositions
        Dim cn As Integer

        Try
            For i = 1 To globalVars.CaldwellNbrLoaded
                CalcXandYfromRAandDec(globalVars.caldwell(i).Ra, globalVars.caldwell(i).Dec, lx, ly)
                If lx > 0 And lx < Img.Width And ly > 0 And ly < Img.Height Then
                    dco.drawgSkyObject(globalVars.caldwell(i).Typ, CInt(lx), CInt(ly))

                    drg.AWBCurrentX = lx + TEXT_OFF
                    drg.AWBCurrentY = ly - TEXT_OFF
                    drg.AWBPrintText(bmp, "C" & globalVars.caldwell(i).no.ToString, drg.AWBCurrentX, drg.AWBCurrentY, My.Settings.Colour_ChartObjectTextColour, My.Settings.font_ConstellationObjectFont)

                    clgAllChartObjPos = New globalVars.gAllChartObjectPositions 'reset all values
                    clgAllChartObjPos.Xpos = lx
                    clgAllChartObjPos.YPos = ly
                    clxDescription.SetDescription(ObjectDescription.objectDescType.Caldwell, i)
                    clgAllChartObjPos.description = clxDescription.description
                    clgAllChartObjPos.Ra = clxDescription.ra
                    clgAllChartObjPos.Dec = clxDescription.dec

                    'Find constellation
                    For cn = 1 To totalConst
                        If globalVars.caldwell(i).const_code = constellations(cn).code Then
                            clgAllChartObjPos.description = clgAllChartObjPos.description & ", in " & constellations(cn).Name & " (" & constellations(cn).code & ")"
                            Exit For
                        End If
                    Next cn
                    gChartObjPos.Add(clgAllChartObjPos)
                End If
            Next i
        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    ''' <summary>
    ''' Plots the NGC objects that pass ChkNGClFilter under the current NGC settings. The filter is
    ''' the only gate here: positions are not tested against the image, so every passing object is
    ''' drawn and recorded for hovering.
    ''' </summary>
    Private Sub DrawNGC()
        Dim i As Integer
        Dim lx, ly As Integer
        Dim ngcFilter As New NGC
        Dim cn As Integer
        Dim lxDescription As New ObjectDescription
        Dim lgAllChartObjPos As globalVars.gAllChartObjectPositions

        Try
            For i = 1 To globalVars.NGC.Total
                ' The filter settings are read from My.Settings on each object, so changes saved
                ' in the preferences dialog take effect on the next redraw.
                If ngcFilter.ChkNGClFilter(globalVars.NGC.pos(i).desc, globalVars.NGC.pos(i).Magnitude, globalVars.NGC.pos(i).Diam, globalVars.NGC.pos(i).Typ, My.Settings.NGCFilterActive, My.Settings.NGCBrightnessExclude, My.Settings.NGCBrightnessDirection, CSng(My.Settings.NGCBrightnessThreshold), My.Settings.NGCSizeExclude, My.Settings.NGCSizeDirection, CSng(My.Settings.NGCSizeThreshold), My.Settings.NGCShowExcludeUnknown, My.Settings.NGCShowStars, My.Settings.NGCShowGlobs, My.Settings.NGCShowGalaxies, My.Settings.NGCShowNebs, My.Settings.NGCShowOpen, My.Settings.NGCShowPnebs, My.Settings.NGCShowRemarkable, My.Settings.NGCShowVRemarkable, My.Settings.NGCShowMagnificent) Then
                    CalcXandYfromRAandDec(globalVars.NGC.pos(i).Ra, globalVars.NGC.pos(i).Dec, lx, ly)
                    dco.drawgSkyObject("NGC", CInt(lx), CInt(ly), globalVars.NGC.pos(i).Magnitude, globalVars.NGC.pos(i).Typ)

                    drg.AWBCurrentX = lx + TEXT_OFF
                    drg.AWBCurrentY = ly - TEXT_OFF
                    drg.AWBPrintText(bmp, globalVars.NGC.pos(i).no.ToString, drg.AWBCurrentX, drg.AWBCurrentY, My.Settings.Colour_ChartObjectTextColour, My.Settings.font_ConstellationObjectFont)

                    'positions used to verify if the object was selected by the user
                    lgAllChartObjPos = New globalVars.gAllChartObjectPositions  'reset all values
                    lgAllChartObjPos.Xpos = lx
                    lgAllChartObjPos.YPos = ly
                    lxDescription.SetDescription(ObjectDescription.objectDescType.NGC, i)
                    lgAllChartObjPos.description = lxDescription.description
                    lgAllChartObjPos.Ra = lxDescription.ra
                    lgAllChartObjPos.Dec = lxDescription.dec

                    'Find constellation
                    For cn = 1 To totalConst
                        If globalVars.NGC.pos(i).ConstCode = constellations(cn).code Then
                            lgAllChartObjPos.description = lgAllChartObjPos.description & ", in " & constellations(cn).Name & " (" & constellations(cn).code & ")"
                            Exit For
                        End If
                    Next cn
                    gChartObjPos.Add(lgAllChartObjPos)
                End If
            Next i
        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    ''' <summary>
    ''' Plots the best-objects list (loaded on demand by applyChanges) where it lands inside the
    ''' image. Symbols are sized by primary magnitude, labels show the name, and the hover
    ''' description is not extended with a constellation.
    ''' </summary>
    Private Sub DrawBestObjects()
        Dim i As Integer
        Dim lx, ly As Integer
        Dim lbDescription As New ObjectDescription
        Dim lgAllChartObjPos As globalVars.gAllChartObjectPositions

        Try
            For i = 1 To globalVars.bestObjectsTotal
                CalcXandYfromRAandDec(globalVars.bestObjects(i).Ra, globalVars.bestObjects(i).Dec, lx, ly)
                If lx > 0 And lx < Img.Width And ly > 0 And ly < Img.Height Then
                    dco.drawgSkyObject(globalVars.bestObjects(i).Typ, CInt(lx), CInt(ly), globalVars.bestObjects(i).MagPrimary)
                    drg.AWBCurrentX = lx + TEXT_OFF
                    drg.AWBCurrentY = ly - TEXT_OFF
                    drg.AWBPrintText(bmp, globalVars.bestObjects(i).Name, drg.AWBCurrentX, drg.AWBCurrentY, My.Settings.Colour_ChartObjectTextColour, My.Settings.font_ConstellationObjectFont)

                    'positions used to verify if the object was selected by the user
                    lgAllChartObjPos = New globalVars.gAllChartObjectPositions  'reset all values
                    lgAllChartObjPos.Xpos = lx
                    lgAllChartObjPos.YPos = ly
                    lbDescription.SetDescription(ObjectDescription.objectDescType.BestObject, i)
                    lgAllChartObjPos.description = lbDescription.description
                    lgAllChartObjPos.Ra = lbDescription.ra
                    lgAllChartObjPos.Dec = lbDescription.dec
                    gChartObjPos.Add(lgAllChartObjPos)
                End If
            Next i
        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    ''' <summary>
    ''' Draws each constellation boundary as a closed dashed outline. Points arrive grouped by code;
    ''' when a new group starts, the previous outline is closed by a line back to its saved first
    ''' point, and after the loop the last outline is closed the same way. Example: A1, A2, A3, B1
    ''' give A1-A2 and A2-A3, then A3-A1 on reaching B1, which becomes the new start.
    ''' </summary>
    Private Sub DrawConstellationBorders()
        Dim i As Integer
        Dim const_code As String = ""
        Dim lx As Integer
        Dim xBegin As Double
        Dim ly As Integer
        Dim yBegin As Double

        Try
            const_code = ""

            For i = 1 To globalVars.TotalBoundaryPts
                CalcXandYfromRAandDec(globalVars.ConstBoundaryPoints(i).Ra, globalVars.ConstBoundaryPoints(i).Dec, lx, ly)

                'special case where Serpens is drawn in two separate parts
                If globalVars.ConstBoundaryPoints(i).const_code <> const_code Or (globalVars.ConstBoundaryPoints(i).const_code = "SER" And globalVars.ConstBoundaryPoints(i).seq = 16) Then
                    ' Nothing is closed before the first group.
                    If const_code <> "" Then
                        drg.AWBDrawLineTo(bmp, xBegin, yBegin, My.Settings.Colour_ChartConstBordersColour, 1, Drawing2D.DashStyle.Dash)
                    End If
                    drg.AWBCurrentX = lx
                    drg.AWBCurrentY = ly
                    xBegin = lx
                    yBegin = ly
                    const_code = globalVars.ConstBoundaryPoints(i).const_code

                Else
                    drg.AWBDrawLineTo(bmp, lx, ly, My.Settings.Colour_ChartConstBordersColour, 1, Drawing2D.DashStyle.Dash)
                End If
            Next i
            If const_code <> "" Then
                drg.AWBDrawLineTo(bmp, xBegin, yBegin, My.Settings.Colour_ChartConstBordersColour, 1, Drawing2D.DashStyle.Dash)
            End If
        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    ''' <summary>
    ''' Converts an RA in hours and a Dec in degrees to pixel coordinates. The RA offset from the
    ''' centre hour becomes a longitude in degrees, StereoToXY projects the pair about the point
    ''' where the centre hour meets the equator, and both projected values are scaled by the pole
    ''' distance: x from the centre column, y upward from the scrolled equator. Example: centre 0,
    ''' RA 2h, Dec 0 gives -30°, a projected x of -0.268, and x = w/2 - 214 at 800 px, which is the
    ''' 2h grid crossing.
    ''' </summary>
    Private Sub CalcXandYfromRAandDec(ByVal p_ra As Double, ByVal p_dec As Double, ByRef pX As Long, ByRef py As Long)
        'used to convert Ra or dec into pixel coordinates on the chart
        Dim lHalfPhotoWidthHeight As Single
        Dim RaInPixels As Single
        Dim decInPixels As Single
        Dim xPositionAtDec As Single
        Dim lWidth As Single
        Dim yPosAtDecHalfWidth As Single

        Try
            'centre of chart on Y axis
            lHalfPhotoWidthHeight = (bmp.Height / 2)
            'current shift of the chart
            Dim lZeroShiftCorrected As Single = gZeroShift
            ' Positive when the object's RA is below the centre hour, so higher hours land left.
            RaInPixels = (gRACentreLine - p_ra) * 15 ' determine x position with assumption the centre line RA is centred
            decInPixels = p_dec
            Call StereoToXY(RaInPixels, decInPixels)
            xPositionAtDec = CSng(gWidth / 2)
            ' gRAfactor is (Img.Width/2)/pole distance, so this recovers the pole distance, for
            ' example 800 px unzoomed.
            xPositionAtDec = xPositionAtDec / System.Math.Abs(gRAfactor)
            ' Both branches give w/2 + RaInPixels*scale; the sign only chooses the side.
            If RaInPixels < 0 Then
                xPositionAtDec = (gWidth / 2) - System.Math.Abs(RaInPixels) * xPositionAtDec
            Else
                xPositionAtDec = (gWidth / 2) + System.Math.Abs(RaInPixels) * xPositionAtDec
            End If
            pX = CLng(xPositionAtDec)
            ' The projected y times the pole distance, measured upward from the equator; Dec 90
            ' projects to 1 and so lands exactly on the grid's north pole.
            lWidth = (g90DegreeOrigin / gStereoProjDec90)
            lWidth = decInPixels * lWidth
            yPosAtDecHalfWidth = (Img.Height - lZeroShiftCorrected - lHalfPhotoWidthHeight - lWidth)
            py = yPosAtDecHalfWidth

        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    ''' <summary>
    ''' In-place stereographic projection. W (longitude from the centre) and l (latitude), both in
    ''' degrees, become x = cos l sin W/(1 + cos l cos W) and y = sin l/(1 + cos l cos W), in units
    ''' of the pole distance. Example: W = 0 with l = 45 gives y = 0.414 (tan 22.5°), matching the
    ''' grid's 45° crossing.
    ''' </summary>
    Private Sub StereoToXY(ByRef W As Single, ByRef l As Single)

        Try
            W = W * CSng(Math.PI / 180)
            l = l * CSng(Math.PI / 180)
            Dim x As Single = System.Math.Cos(l) * System.Math.Sin(W)
            Dim xPosOfStarAtDec As Single
            Dim y As Single = System.Math.Sin(l)
            Dim yPosOfStarAtDec As Single
            Dim r As Single = System.Math.Cos(l) * System.Math.Cos(W)
            ' 1 + r is exactly zero only at the point opposite the centre, longitude 180° on the
            ' equator.
            If (1 + r) = 0 Then
                'Avoid / 0 error - the point will be off the chart and will not be drawn
                xPosOfStarAtDec = x / 0.000001
                yPosOfStarAtDec = y / 0.000001
            Else
                xPosOfStarAtDec = x / (1 + r)
                yPosOfStarAtDec = y / (1 + r)
            End If
            W = xPosOfStarAtDec
            l = yPosOfStarAtDec

        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub


#End Region

    ''' <summary>
    ''' Shows the spectral colour form modally and disposes of it once it closes.
    ''' </summary>
    Private Sub b_show_spectra_types_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try
            Dim objFrm As New FrmSpectralColour
            objFrm.ShowDialog()
            objFrm.Dispose()

        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    Private Sub ChkBestObjects_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Best objects are loaded only the first time they are needed. Stars are reloaded down to the
    ''' starsToMag limit, with negative choices raised to 0 for the load (for example, -1 loads to 0
    ''' while DrawStars still filters at -1). The chart is then redrawn at the current zoom and
    ''' scroll.
    ''' </summary>
    Private Sub applyChanges()
        'redraws the whole chart with any changes requested.
        Try
            If showBestObjects.Checked = True Then
                If bestObjectsLoaded = False Then
                    basSQLGetAllTableData.GetAllBestObjects()
                End If
            End If
            fieldValidation.utlChangeCursor(cursorType.cursorHourGlass)
            basSQLGetAllTableData.GetAllStarsToMagLimit(CByte(Math.Max(0, Convert.ToInt32(starsToMag.Text))))

            DrawAll()

            fieldValidation.utlChangeCursor(cursorType.cursorDefault)

        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

#Region "Zoom and Scroll"

    ''' <summary>
    ''' Maps the scroll index to a step: 100 px for up and down, one hour for left and right, and 0
    ''' for reset, where DoScroll does not use the amount.
    ''' </summary>
    Private Sub CmdChartScroll_Click(ByVal Index As Integer, ByVal sender As System.Object, ByVal e As System.EventArgs)
        'scroll the screen in the direction indicated by the users click
        Try
            Select Case Index
                Case 0 'Up
                    DoScroll(Index, 100)
                Case 1 'Down
                    DoScroll(Index, 100)
                Case 2 'left
                    DoScroll(Index, 1)
                Case 3 'right
                    DoScroll(Index, 1)
                Case 4 'Reset
                    DoScroll(Index, 0)
            End Select
        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Applies one scroll step to the shared offsets and redraws. Up lowers gZeroShift, moving the
    ''' drawing down until the north pole reaches the top edge; down raises it until the south pole
    ''' reaches the bottom edge. Left and right step the centre hour with wrap-around. Reset runs
    ''' Startup, which draws once before the final DrawAll here.
    ''' </summary>
    Private Sub DoScroll(ByVal Index As Short, ByVal lAmnt As Short)
        Try
            fieldValidation.utlChangeCursor(cursorType.cursorHourGlass)

            Select Case Index
                Case 0
                    gZeroShift -= lAmnt
                    If gZeroShift < gZeroShiftMin Then
                        gZeroShift = gZeroShiftMin
                    End If
                Case 1
                    gZeroShift += lAmnt
                    If gZeroShift > gZeroShiftMax Then
                        gZeroShift = gZeroShiftMax
                    End If
                Case 2
                    gRACentreLine += lAmnt
                    ' With one-hour steps, the overflow reached is 24, which becomes 0.
                    If gRACentreLine > 23 Then
                        gRACentreLine = 24 - gRACentreLine
                    End If
                Case 3
                    gRACentreLine -= lAmnt
                    ' For example, -1 becomes 23.
                    If gRACentreLine < 0 Then
                        gRACentreLine = 24 - System.Math.Abs(gRACentreLine)
                    End If
                Case 4 'Reset
                    Startup()
            End Select

            DrawAll()
            fieldValidation.utlChangeCursor(cursorType.cursorDefault)

        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Index 0 zooms in, 1 zooms out and 2 resets. A zoom step changes the pole distance by 100 px,
    ''' clamps it, recomputes gRAfactor and the scroll limits, then redraws through DoScroll, which
    ''' also moves the offset by a fifteenth of itself. Zooming out is first refused, or preceded by
    ''' a scroll, when a pole lies within 100 px outside the image.
    ''' </summary>
    Private Sub CmdZoom_Click(ByVal Index As Integer, ByVal sender As System.Object, ByVal e As System.EventArgs)
        'step in either zooming in or zooming out
        Dim lProjMax As Single
        Dim lWidth As Single
        Dim zeroShift As Single
        Dim gShowMapped As Boolean

        Try
            'check to see if zooming would show space outside image / beyond the poles
            lProjMax = (1 / System.Math.Sin(CSng(System.Math.PI / 180) * -90))
            lWidth = g90DegreeOrigin / gStereoProjDec90
            lWidth = lProjMax * lWidth   'scale by stereo projected max to fit page
            zeroShift = gZeroShift
            'full stereo projection
            lWidth = Img.Height - zeroShift - gDecMidPic - lWidth
            ' When zooming out with the south pole less than 100 px below the bottom edge, the
            ' chart first scrolls up by 100 and retries, provided the north pole stays more than
            ' 100 px above the top edge; otherwise the zoom out is refused. Each retry redraws
            ' through DoScroll and may retry again.
            If CLng(lWidth - 100) <= Img.Height And Index = 1 Then
                ' The north pole's y is the equator y minus the pole distance. For example, height
                ' 600, gZeroShift -400 and 800 px give -100; -100 + 200 is not below 0, so there
                ' is no retry.
                If CLng(Img.Height - zeroShift - gDecMidPic - g90DegreeOrigin / gStereoProjDec90 + 200) < 0 Then
                    CmdChartScroll_Click(0, sender, e) 'scroll up
                    CmdZoom_Click(1, sender, e) 'then zoom out further
                End If
                fieldValidation.utlChangeCursor(cursorType.cursorDefault)
                Exit Sub
            End If
            'sin(90) is the top of the chart
            lProjMax = (1 / System.Math.Sin(CSng(System.Math.PI / 180) * 90))
            lWidth = g90DegreeOrigin / gStereoProjDec90
            lWidth = lProjMax * lWidth   'scale by stereo projected max to fit page
            zeroShift = gZeroShift

            'full stereo projection
            lWidth = Img.Height - zeroShift - gDecMidPic - lWidth
            ' Likewise, with the north pole less than 100 px above the top edge, the chart scrolls
            ' down and retries, provided the south pole stays clear of the bottom edge.
            If CLng(lWidth + 100) >= 0 And Index = 1 Then
                ' Mirror test on the south pole: its y minus 200 must still lie below the bottom
                ' edge.
                If CLng(Img.Height - zeroShift - gDecMidPic + g90DegreeOrigin / gStereoProjDec90 - 200) > Img.Height Then
                    CmdChartScroll_Click(1, sender, e) 'scroll down
                    CmdZoom_Click(1, sender, e) 'then zoom out further
                End If
                fieldValidation.utlChangeCursor(cursorType.cursorDefault)
                Exit Sub
            End If

            fieldValidation.utlChangeCursor(cursorType.cursorHourGlass)

            Select Case Index
                Case 0 'Zoom in
                    gPolarisShift += 100
                Case 1 'Zoom out
                    gPolarisShift -= 100
                Case 2 'reset all
                    Startup()
                    Exit Sub
            End Select

            gShowMapped = True
            ' Hitting either limit clamps the shift and clears gShowMapped, which skips the
            ' scroll-and-redraw step below.
            If gPolarisShift > GPolarisShiftMax Then
                gPolarisShift = GPolarisShiftMax
                gShowMapped = False
            End If
            If gPolarisShift < GPolarisShiftMin Then
                gPolarisShift = GPolarisShiftMin
                gShowMapped = False
            End If

            'reset scale of Y shifts
            gRAfactor = ((Img.Width / 2)) / (G90DegreeY + gPolarisShift)
            ' These limits keep each pole at or beyond its image edge at the new zoom; for
            ' example, height 600 after one zoom in (900 px) gives ±600.
            gZeroShiftMax = G90DegreeY - (Img.Height / 2) + gPolarisShift
            gZeroShiftMin = -G90DegreeY + (Img.Height / 2) - gPolarisShift
            If gShowMapped = True Then
                ' DoScroll moves the offset by gZeroShift/15 and performs the redraw; for example,
                ' gZeroShift 300 on zoom in becomes 320, then is clamped to the new maximum.
                Select Case Index
                    Case 0
                        'display zoom view in 15 degree shifts * no. zooms in
                        DoScroll(1, CInt(gZeroShift / 15))
                    Case 1
                        'display zoom view in 15 degree shifts * no. zooms out
                        DoScroll(0, CInt(gZeroShift / 15))
                End Select
            End If

            fieldValidation.utlChangeCursor(cursorType.cursorDefault)

        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

#End Region

#Region "Form actions"

    ''' <summary>
    ''' Restores the MDI background logo when the chart closes.
    ''' </summary>
    Private Sub frmChartStereoGraphicView_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            frmMDI.RestablishMDILogo()

        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Order matters here. The options set the checkboxes before anything draws, the bitmap and
    ''' dco's Graphics are created at the picture box size before Startup draws on them, and
    ''' gLoading stays true until Startup finishes so combo box and resize events do not trigger
    ''' redraws.
    ''' </summary>
    Private Sub frmChartStereoGraphicView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.gLoading = True
            RefreshAllOptions()
            fieldValidation.utlChangeCursor(cursorType.cursorHourGlass)
            If My.Settings.OptMaximizeStarCharts = "N" Then
                frmMDI.utlCenterForm(Me, True)
            End If

            statusStripMouseObject.Text = My.Settings.noObject
            bmp = New Bitmap(Img.Width, Img.Height)  'Creates a bitmap the size of the PictureBox
            dco.gObject = Graphics.FromImage(bmp)

            fieldValidation.utlChangeCursor(cursorType.cursorDefault)
            Startup()
            Me.gLoading = False

        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads saved settings and copies the seven layer flags to the checkboxes; DrawAll reads the
    ''' checkboxes, not the settings.
    ''' </summary>
    Private Sub RefreshAllOptions()

        'reload my settings and re-determine what needs to be shown
        Try
            My.Settings.Reload()
            showRADec.Checked = My.Settings.chartAllSkyRADecGrid
            showConstBorder.Checked = My.Settings.chartAllSkyConstBorders
            showConstShape.Checked = My.Settings.chartAllSkyConstShapes
            showMessier.Checked = My.Settings.chartAllSkyMessier
            showCaldwell.Checked = My.Settings.chartAllSkyCaldwell
            showNGC.Checked = My.Settings.chartAllSkyNGC
            showBestObjects.Checked = My.Settings.chartAllSkyBestObjects
        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    ''' <summary>
    ''' Reloads all catalogues, with stars down to magnitude 7 whatever the combo box shows, and
    ''' resets zoom, scroll and centre hour before drawing. The scroll limits and gRAfactor are
    ''' recomputed for the unzoomed pole distance of 800 px; for example, height 600 gives limits of
    ''' ±500.
    ''' </summary>
    Private Sub Startup()
        Try
            fieldValidation.utlChangeCursor(cursorType.cursorHourGlass)
            basSQLGetAllTableData.GetAllStarsToMagLimit(7)
            basSQLGetAllTableData.GetAllConstellations()
            basSQLGetAllTableData.getAllMessier()
            basSQLGetAllTableData.GetAllCaldwell()
            basSQLGetAllTableData.GetConstBoundaryPoints()
            basSQLGetAllTableData.GetAllConstellationShapes()
            basSQLGetAllTableData.GetAllNGC()
            basSQLGetAllTableData.GetConstBoundaryPoints()
            gPolarisShift = 0
            gZeroShift = 0
            gRACentreLine = 0 'points to RA= 0 on the X axis
            gZeroShiftMax = CInt(G90DegreeY - (Img.Height / 2))
            gZeroShiftMin = CInt(-G90DegreeY + (Img.Height / 2))
            gRAfactor = CSng(((Img.Width / 2)) / (G90DegreeY + gPolarisShift))
            gDecMidPic = Img.Height / 2

            DrawAll()
            fieldValidation.utlChangeCursor(cursorType.cursorDefault)
        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Draws one dotted grid circle on the bitmap, rounding the centre and radius to whole pixels.
    ''' </summary>
    Private Sub BigCircle(ByVal pX As Single, ByVal py As Single, ByVal pRadius As Single, ByVal pQuadrant As Byte)

        Try
            drg.AWBDrawCircle(bmp, CInt(pX), CInt(py), CInt(pRadius), My.Settings.Colour_ChartRADecLineColour, Drawing2D.DashStyle.Dot)
        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' The first Resize event, and any during loading, are ignored. Otherwise the picture box
    ''' releases the old bitmap, then the bitmap and its Graphics are disposed and a new pair is
    ''' made at the new size. Startup then redraws, which also resets zoom, scroll and centre hour.
    ''' A minimized window is skipped.
    ''' </summary>
    Private Sub frmChartStereoGraphicView_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
            If Me.gFormStarting = True Then
                Me.gFormStarting = False
                Exit Sub
            End If

            If Me.gLoading = True Then
                Exit Sub
            End If

            If Me.WindowState <> FormWindowState.Minimized Then
                ' Detaching first means the picture box never shows a disposed bitmap.
                Img.Image = Nothing
                If dco.gObject IsNot Nothing Then dco.gObject.Dispose()
                If bmp IsNot Nothing Then bmp.Dispose()
                bmp = New Bitmap(Img.Width, Img.Height)  'Creates a bitmap the size of the PictureBox
                dco.gObject = Graphics.FromImage(bmp)
                Startup()
            End If

        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Saves settings, then closes the form, which raises FormClosed.
    ''' </summary>
    Public Sub KeyExit()
        Try
            My.Settings.Save()
            Me.Close()

        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

#End Region

#Region "Status bar"

    Public Sub KeyHelp()
        Try
            Dim frm As New Help

        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub Img_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Img.MouseMove
        'this routine displays the information when the user hovers their mouse over an object.
        'And highlights the objects with a cross

        Dim lxLow As Short
        Dim lxHigh As Short
        Dim lyLow As Short
        Dim lyHigh As Short

        Try
            statusStripMouseObject.Text = My.Settings.noObject
            ' The hit box is the cursor position ± StarChartMouseProximity pixels on each axis;
            ' for example, proximity 5 at (100, 40) tests 95..105 by 35..45.
            lxLow = CShort(e.X - My.Settings.StarChartMouseProximity)
            lxHigh = CShort(e.X + My.Settings.StarChartMouseProximity)
            lyLow = CShort(e.Y - My.Settings.StarChartMouseProximity)
            lyHigh = CShort(e.Y + My.Settings.StarChartMouseProximity)

            If CheckForMouseObject(lxLow, lxHigh, lyLow, lyHigh) = True Then
                Cursor.Current = Cursors.Cross
            Else
                Cursor.Current = Cursors.Arrow
            End If
        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    ''' <summary>
    ''' Returns true on the first recorded object inside the box, in drawing order (stars, then
    ''' Messier, Caldwell, NGC, best objects), and shows its description and RA/Dec in the status
    ''' strip. With no hit, both status fields are reset and false is returned.
    ''' </summary>
    Private Function CheckForMouseObject(ByVal lxLow As Short, ByVal lxHigh As Short, ByVal lyLow As Short, ByVal lyHigh As Short) As Boolean
        Dim lFound As Boolean = False
        Dim gChart As globalVars.gAllChartObjectPositions

        Try
            statusStripMouseObject.Text = My.Settings.noObject
            statusStripRADec.Text = "RA/Dec: "
            For Each gChart In gChartObjPos
                If gChart.Xpos >= lxLow And gChart.Xpos <= lxHigh And gChart.YPos >= lyLow And gChart.YPos <= lyHigh Then
                    statusStripMouseObject.Text = gChart.description
                    statusStripRADec.Text = "RA/Dec: " & gChart.Ra & " / " & gChart.Dec
                    lFound = True
                    Exit For
                End If
            Next gChart
            Return lFound

        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Function

#End Region

    ''' <summary>
    ''' Each view button goes through CmdChartScroll_Click with its index: left 2, right 3, down 1,
    ''' up 0, reset 4.
    ''' </summary>
    Private Sub lookLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lookLeft.Click
        CmdChartScroll_Click(2, sender, e)
    End Sub

    Private Sub lookRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lookRight.Click
        CmdChartScroll_Click(3, sender, e)
    End Sub

    Private Sub CmdChartScroll_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub lookDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lookDown.Click
        CmdChartScroll_Click(1, sender, e)
    End Sub

    Private Sub lookUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lookUp.Click
        CmdChartScroll_Click(0, sender, e)
    End Sub

    Private Sub resetAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles resetAll.Click
        CmdChartScroll_Click(4, sender, e)
    End Sub

    Private Sub help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            KeyHelp()

        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' The zoom buttons pass 0 for in, 1 for out and 2 for reset; reset bypasses the zoom-out
    ''' checks and runs Startup.
    ''' </summary>
    Private Sub zoomIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zoomIn.Click
        CmdZoom_Click(0, sender, e)
    End Sub

    Private Sub zoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zoomOut.Click
        CmdZoom_Click(1, sender, e)
    End Sub

    Private Sub zoomReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zoomReset.Click
        CmdZoom_Click(2, sender, e)
    End Sub

    Private Sub ChkShowRADecGrid_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Opens preferences on the NGC filter tab. The chart is not redrawn here, so new filter
    ''' settings show on the next redraw.
    ''' </summary>
    Private Sub showNGCFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles showNGCFilter.Click
        'show preferences with the filters displayed
        Try
            Dim lfrmPref As New frmPreferences
            lfrmPref.TabPreferences.SelectedIndex = globalConsts.gNGCFilterTabIndex

            lfrmPref.ShowDialog()
            lfrmPref.Dispose()

        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub starMagLimit_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Handles all seven layer checkboxes; each click reloads stars and redraws everything through
    ''' applyChanges.
    ''' </summary>
    Private Sub showRADec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles showRADec.Click, showConstBorder.Click, showConstShape.Click, showMessier.Click, showCaldwell.Click, showNGC.Click, showBestObjects.Click
        'regenerate the screen with the requested changes
        Try
            applyChanges()

        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub starsToMag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles starsToMag.Click
    End Sub

    ''' <summary>
    ''' Swallowing key presses means the value can change only by picking from the list.
    ''' </summary>
    Private Sub starsToMag_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles starsToMag.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Ignored during load. A choice outside -1 to 10 shows a message and sets the text back to 6,
    ''' and text that does not convert lands in the catch, which shows the same message.
    ''' </summary>
    Private Sub starsToMag_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles starsToMag.SelectedIndexChanged
        Try
            If gLoading = True Then
                Exit Sub
            End If
            If Convert.ToInt32(starsToMag.Text) < -1 Or Convert.ToInt32(starsToMag.Text) > 10 Then
                MsgBox("Star magnitude must be between -1 and 10")
                starsToMag.Text = "6"
                Exit Sub
            End If
            applyChanges()
        Catch ex As Exception
            MsgBox("Star magnitude must be between -1 and 10")
        End Try
    End Sub

    Private Sub namesToMag_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles namesToMag.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Ignored during load. A valid choice reloads and redraws so star names follow the new limit,
    ''' and text that does not convert shows the range message from the catch.
    ''' </summary>
    Private Sub namesToMag_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles namesToMag.SelectedIndexChanged

        Try
            If gLoading = True Then
                Exit Sub
            End If
            If Convert.ToInt32(namesToMag.Text) < -1 Or Convert.ToInt32(namesToMag.Text) > 10 Then
                MsgBox("Star magnitude must be between -1 and 10")
                starsToMag.Text = "3"
                Exit Sub
            End If
            applyChanges()
        Catch ex As Exception
            MsgBox("Star magnitude must be between -1 and 10")
        End Try

    End Sub

End Class
End Namespace
