' Draws a day-long altitude chart of a sky object into a bitmap shown in a WinForms PictureBox,
' with hours running noon to noon along the x axis and altitude in degrees up the y axis, each
' axis drawn as a raised 3D slab. DrawChart is the entry point: it settles the altitude ceiling,
' calls InitChart to build a fresh bitmap with axes, background, night shading and grid lines,
' then plots each row of PlotXYPoints as a 3D bar or a connected line with optional labels.
' AddPlot draws another data set onto the same bitmap without rebuilding it. The axis geometry
' that InitChart computes lives in fields that DrawChart and DrawNightZone read, so InitChart must
' run before anything is plotted.
Option Strict On
Imports System.Drawing.Drawing2D

Public Class AltAzGraph
    ''' <summary>
    ''' Keeps the eight colours and builds the solid brushes and the axis pen from them once, so
    ''' every drawing call reuses them. The data line pen starts 7 pixels wide in the data line
    ''' colour and is rebuilt only through dataLinePenColour. The PictureBox reference is kept so
    ''' each rebuild sizes itself to the box's current Width and Height.
    ''' </summary>
    Sub New(ByRef p_pb As PictureBox, _
            p_title As String, _
            pColour_AltAzBorderLineColour As Color, _
            pColour_AltAzGphBackground As Color, _
            pColour_AltAzGph3DBorder As Color, _
            pColour_AltAzGraphDataLines As Color, _
            pColour_AltAzGraphContainerBackgroundStart As Color, _
            pColour_AltAzGraphContainerBackgroundEnd As Color, _
            pColour_AltAzGraphNight As Color, _
            pColour_AltAzAltLabelColour As Color _
        )

        Colour_AltAzBorderLineColour = pColour_AltAzBorderLineColour
        Colour_AltAzGphBackground = pColour_AltAzGphBackground
        Colour_AltAzGph3DBorder = pColour_AltAzGph3DBorder
        Colour_AltAzGraphDataLines = pColour_AltAzGraphDataLines
        Colour_AltAzGraphContainerBackgroundStart = pColour_AltAzGraphContainerBackgroundStart
        Colour_AltAzGraphContainerBackgroundEnd = pColour_AltAzGraphContainerBackgroundEnd
        Colour_AltAzGraphNight = pColour_AltAzGraphNight
        Colour_AltAzAltLabelColour = pColour_AltAzAltLabelColour

        brush3DBorder = New SolidBrush(Colour_AltAzGph3DBorder)
        brushAxisLine = New SolidBrush(Colour_AltAzBorderLineColour)
        brushDataLine = New SolidBrush(Colour_AltAzGraphDataLines)
        brushAltAzGphBackground = New SolidBrush(Colour_AltAzGphBackground)
        BrushAxisText = New SolidBrush(Colour_AltAzBorderLineColour)
        BrushAltText = New SolidBrush(Colour_AltAzAltLabelColour)
        BrushNightZone = New SolidBrush(Colour_AltAzGraphNight)
        axisPen = New Pen(Colour_AltAzBorderLineColour, 1)

        m_pb = p_pb
        m_pb.BorderStyle = BorderStyle.FixedSingle
        m_title = p_title
        dataLinePen = New Pen(Colour_AltAzGraphDataLines, 7)
        m_dataLinePenColour = Colour_AltAzGraphDataLines

    End Sub

    ''' <summary>
    ''' Rebuilds the whole chart background on a new bitmap sized to the PictureBox: container
    ''' border and gradient, both 3D axes with ticks and labels, plot background, optional night
    ''' shading between pSunRise and pSunSet, optional altitude grid lines, and titles. It reads
    ''' m_max_altitude to scale the y axis, so DrawChart sets that value first; pMultiplePlot only
    ''' changes the azimuth caption.
    ''' </summary>
    Public Sub InitChart(pSunRise As Double, pSunSet As Double, Optional pMultiplePlot As Boolean = False)
        Try
            Dim axisPoint1, axisPoint2, axisPoint3, axisPoint4 As Point
            Dim axisPoints_3D() As Point

            Dim i As Integer
            Dim position As Integer

            ' The previous bitmap is held until the PictureBox has the new one and is disposed
            ' only at the end, so the box never shows a disposed image.
            Dim oldImg As Bitmap = m_img
            If m_graphics IsNot Nothing Then m_graphics.Dispose()
            m_img = New Bitmap(m_pb.Width, m_pb.Height)
            m_graphics = Graphics.FromImage(m_img)

            ' Plot area edges in pixels: with a 600 by 400 box and borderSize 0, the origin is
            ' (50, 330), the x axis ends at 570 and the y axis tops out at 30. The 70 pixels below
            ' the x axis hold tick labels and the two captions, the 50 on the left hold altitude
            ' labels.
            m_x_axis_0_pt = m_border_size + 50
            m_y_axis_0_pt = m_pb.Height - (m_border_size + 50 + 20)
            m_x_axis_max_pt = m_pb.Width - (m_border_size + 30)
            m_y_axis_max_pt = m_border_size + 30
            ' These are half of each axis span, 260 across in the example; the y value is negative
            ' because screen y grows downward while the axis runs up.
            m_x_axis_mid_pt = CInt((m_x_axis_max_pt - m_x_axis_0_pt) / 2)
            m_y_axis_mid_pt = CInt((m_y_axis_max_pt - m_y_axis_0_pt) / 2)

            Dim rec As Rectangle = m_pb.ClientRectangle                             'Rectangle used for 3d border
            rec.Inflate(-m_border_size, -m_border_size)                             'Shrink rectangle by 3d border size
            ControlPaint.DrawBorder3D(m_graphics, rec, Border3DStyle.Raised)        'Draw container 3d border
            If m_myBrush IsNot Nothing Then m_myBrush.Dispose()
            m_myBrush = New LinearGradientBrush(rec, Colour_AltAzGraphContainerBackgroundStart, Colour_AltAzGraphContainerBackgroundEnd, LinearGradientMode.Vertical)
            m_graphics.FillRectangle(m_myBrush, rec)                                'Fill container background

            'DRAW VIRTUAL X AXIS 3D border

            axisPoint1 = New Point(m_x_axis_0_pt, m_y_axis_0_pt)                                             'Top left
            axisPoint2 = New Point(m_x_axis_max_pt, m_y_axis_0_pt)                                           'Bottom left
            axisPoint3 = New Point(m_x_axis_max_pt + m_3d_axis_width, m_y_axis_0_pt - m_3d_axis_width)      'Bottom right
            axisPoint4 = New Point(m_x_axis_0_pt + m_3d_axis_width, m_y_axis_0_pt - m_3d_axis_width)         'Top right
            Dim v As Int32
            ' The x axis slab is a parallelogram whose far edge is shifted right and up by
            ' m_3d_axis_width, giving the raised look; the y slab below reuses this array.
            Dim axisPoint_3D() As Point = {axisPoint1, axisPoint2, axisPoint3, axisPoint4}
            axisPoints_3D = axisPoint_3D

            m_graphics.FillPolygon(brush3DBorder, axisPoints_3D)                                          'Draw 3d effect for axis
            m_graphics.DrawPolygon(axisPen, axisPoints_3D)                                                'Draw 3d effect for axis

            'Next draw x axis 0 to 23 hrs
            m_x_axis_label_dist = CShort((m_x_axis_max_pt - m_x_axis_0_pt) / 24)
            ' Pixels per hour are the x span over 24, rounded to a whole pixel: a 520 pixel span
            ' gives 21.67, stored as 22. position starts at 11 and is incremented before use, so
            ' the first tick reads 12 and labels run 12 to 23 then 0 to 11, putting local noon at
            ' the left edge and midnight in the middle.
            position = 11

            For i = 0 To 23
                position += 1
                If position = 24 Then
                    position = 0
                End If

                v = CInt(m_x_axis_0_pt + (i * m_x_axis_label_dist))
                m_graphics.DrawLine(axisPen, v, CInt(m_y_axis_0_pt), v, m_y_axis_0_pt + 10)
                m_graphics.DrawLine(axisPen, v, CInt(m_y_axis_0_pt), CInt(v + m_3d_axis_width), CInt(m_y_axis_0_pt - m_3d_axis_width)) '3d effect
                ' In 24-hour mode the label is the hour itself; otherwise it is the hour mod 12
                ' with 0 shown as 12, so 13 reads 1 and 0 reads 12.
                m_graphics.DrawString(Convert.ToString(If(m_clock24, position, If(position Mod 12 = 0, 12, position Mod 12))), m_LabelFont, brushAxisLine, CSng(v - 10), CSng(m_y_axis_0_pt + 10))
            Next


            'Draw x axis xAxisTitlelength ie 99 chars max
            m_graphics.DrawString("Time (24Hr Local)", m_AxisLabelFont, brushAxisLine, CSng(m_x_axis_mid_pt - 20), CSng(m_y_axis_0_pt + 35))
            If pMultiplePlot Then
                m_graphics.DrawString("Azimuth differs for each plot", m_AxisLabelFont, brushAxisLine, CSng(m_x_axis_mid_pt - 45), CSng(m_y_axis_0_pt + 47))
            Else
                m_graphics.DrawString("Azimuth", m_AxisLabelFont, brushAxisLine, CSng(m_x_axis_mid_pt + 10), CSng(m_y_axis_0_pt + 47))
            End If


            'Draw Y Axis
            axisPoint1 = New Point(m_x_axis_0_pt, m_y_axis_0_pt)
            axisPoint2 = New Point(m_x_axis_0_pt, m_y_axis_max_pt)
            axisPoint3 = New Point(m_x_axis_0_pt + m_3d_axis_width, m_y_axis_max_pt - m_3d_axis_width)
            axisPoint4 = New Point(m_x_axis_0_pt + m_3d_axis_width, m_y_axis_0_pt - m_3d_axis_width)

            axisPoints_3D(0) = axisPoint1
            axisPoints_3D(1) = axisPoint2
            axisPoints_3D(2) = axisPoint3
            axisPoints_3D(3) = axisPoint4

            m_graphics.FillPolygon(brush3DBorder, axisPoints_3D)                                          'Draw 3d effect for axis
            m_graphics.DrawPolygon(axisPen, axisPoints_3D)                                                'Draw 3d effect for axis

            'Now draw altitude values ie 0 - max altitude
            m_y_axis_label_dist = CShort((m_y_axis_0_pt - m_y_axis_max_pt) / (m_max_altitude / 10))
            ' Pixels per 10 degrees are the y span over the number of 10-degree steps up to
            ' m_max_altitude: a 300 pixel span with a ceiling of 90 gives 33.33, kept as 33, and
            ' ticks read 0, 10 and so on up to the ceiling.
            For i = 0 To CInt(m_max_altitude / 10)
                v = CInt(m_y_axis_0_pt - (i * m_y_axis_label_dist))
                m_graphics.DrawLine(axisPen, m_x_axis_0_pt, v, m_x_axis_0_pt - 10, v)
                m_graphics.DrawLine(axisPen, m_x_axis_0_pt, v, m_x_axis_0_pt + m_3d_axis_width, v - m_3d_axis_width) '3d effect
                m_graphics.DrawString(Convert.ToString(i * 10), m_LabelFont, brushAxisLine, CSng(m_x_axis_0_pt - 30), CSng(v - 10))
            Next

            'Fill alt/az background in background color
            m_graphics.FillRectangle(brushAltAzGphBackground, _
                                     CInt(m_x_axis_0_pt + m_3d_axis_width), _
                                     CInt(m_y_axis_max_pt - m_3d_axis_width), _
                                     CInt(m_x_axis_max_pt - m_x_axis_0_pt), _
                                     CInt(m_y_axis_0_pt - m_y_axis_max_pt) _
                                     )

            'Shadow the night zone default is true as this is start of p_title
            If m_ShowNightZone Then
                ' Shading comes after the plot background and before the grid lines and data, so
                ' grid lines and bars are drawn over it.
                DrawNightZone(pSunRise, pSunSet)
            End If

            'Draw altitude grid lines for quadrants default is true as this is start of p_title
            If m_showAltitudeGridLines Then
                ' Grid lines sit at the altitude tick heights, shifted up and right by the 3D
                ' depth so they start on the plot background rather than on the axis slab.
                For i = 0 To CInt(m_max_altitude / 10)
                    v = CInt(m_y_axis_0_pt - (i * m_y_axis_label_dist))
                    m_graphics.DrawLine(axisPen, CInt(m_x_axis_0_pt + m_3d_axis_width), CInt(v - m_3d_axis_width), CInt(m_x_axis_max_pt), CInt(v - m_3d_axis_width))
                Next
            End If

            'Draw graph title
            m_graphics.DrawString(m_title, m_TitleFont, BrushAxisText, CSng(m_x_axis_0_pt + m_3d_axis_width), CSng(m_border_size + 2))

            'Draw Y axis title
            m_graphics.RotateTransform(90.0F)
            ' RotateTransform(90) turns drawing coordinates a quarter turn clockwise, so the point
            ' (100, -20) lands 20 pixels from the left and 100 down, and the title reads top to
            ' bottom beside the y axis. DrawChart replaces m_graphics before plotting, so its
            ' drawing starts on an untransformed surface.
            m_graphics.DrawString(m_y_axis_title, m_AxisLabelFont, BrushAxisText, 100.0F, -20.0F)
            m_graphics.RotateTransform(0F)

            ' The box now shows the finished background; DrawChart keeps drawing on this same
            ' bitmap afterwards.
            m_pb.Image = m_img
            If oldImg IsNot Nothing Then oldImg.Dispose()
        Catch ex As ApplicationException
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Plots m_plotPoints, reading hour from column 0, azimuth from column 1 and altitude in
    ''' degrees from column 2 of each row. With pAddPlot False it first rebuilds the chart through
    ''' InitChart with the sun times; with pAddPlot True it draws over the existing bitmap and skips
    ''' azimuth labels and the never-rises notice, so an earlier non-adding call must already have
    ''' created m_img.
    ''' </summary>
    Public Sub DrawChart(pSunRise As Double, pSunSet As Double, Optional pAddPlot As Boolean = False)
        'Redraw the chart as axis changed or data changed

        Try


            Dim i As Integer
            Dim alt, az As Single
            Dim neverRises As Boolean = True
            Dim x_axis_pos As Short
            Dim y_axis_pos As Short
            Dim axisPoint1, axisPoint2, axisPoint3, axisPoint4 As Point
            Dim axisPoints_3D() As Point
            Dim lastX1, lastX2, lastY1, lastY2 As Int32
            Dim lastV1, lastV2 As Single
            Dim hr As Single

            If m_scaleAltitude Then
                m_max_altitude = -90
                ' With scaleAltitude the ceiling follows the data: the highest altitude, rounded
                ' to a whole degree by CInt, plus 6, rounded to a multiple of 10 and held between
                ' 10 and 90. A peak of 47 gives 53 and a ceiling of 50; a peak of 49 gives 55,
                ' which rounds half to even up to 60; an empty array leaves -90, gives -80 and is
                ' raised to 10.
                For i = 0 To m_plotPoints.GetLength(0) - 1 'Pick up data from plot points
                    If CInt(m_plotPoints.GetValue(i, 2)) > m_max_altitude Then m_max_altitude = CInt(m_plotPoints.GetValue(i, 2))
                Next

                'Round peak altitude plus 6 to nearest 10
                m_max_altitude = roundToSignificant(m_max_altitude + 6, 10)
                If m_max_altitude > 90 Then m_max_altitude = 90
                If m_max_altitude < 10 Then m_max_altitude = 10
            Else
                m_max_altitude = 90
            End If

            ' An added plot skips the rebuild, so it is placed with the y spacing from the last
            ' InitChart even when the ceiling was just recomputed.
            If Not pAddPlot Then
                InitChart(pSunRise, pSunSet, pAddPlot)
            End If

            ' A fresh Graphics on the current bitmap starts without the rotation InitChart applied
            ' to the old one.
            If m_graphics IsNot Nothing Then m_graphics.Dispose()
            m_graphics = Graphics.FromImage(m_img)

            For i = 0 To m_plotPoints.GetLength(0) - 1 'Pick up data from plot points
                hr = CSng(m_plotPoints.GetValue(i, 0))
                az = CSng(m_plotPoints.GetValue(i, 1))
                alt = CSng(m_plotPoints.GetValue(i, 2))

                ' Hours 12 to 23 map straight from the left edge; other hours move 24 spacings
                ' right, so the axis reads noon to noon. With 22 pixels per hour, hour 15 lands at
                ' 50 + 3 × 22 = 116 and hour 3 at 50 - 9 × 22 + 528 = 380, the tick labelled 3;
                ' fractional hours fall between ticks.
                If hr >= 12 And hr <= 23 Then
                    x_axis_pos = CShort(m_x_axis_0_pt + ((hr - 12) * m_x_axis_label_dist))
                Else
                    x_axis_pos = CShort(m_x_axis_0_pt + ((hr - 12) * m_x_axis_label_dist) + (24 * m_x_axis_label_dist))
                End If

                ' Shifts left by half of barWidth, 5 pixels by default; barWidth serves only as
                ' this offset, while the bar face itself is m_3d_axis_width wide.
                x_axis_pos = CShort(x_axis_pos - (m_bar_width / 2))
                ' Height in pixels is altitude over 10 times the pixels per 10 degrees: 45 degrees
                ' at 33 pixels gives 148.5, which CShort rounds to even as 148. Altitudes below 0
                ' give a negative height.
                y_axis_pos = CShort(((alt / 10) * m_y_axis_label_dist))

                'Draw data lines
                If alt > 0 Then
                    ' Any positive altitude clears the never-rises flag; rows at or below 0 draw
                    ' no bar and no altitude label.
                    neverRises = False

                    ' Each bar is three faces filled in the data colour and outlined with the axis
                    ' pen: a front rectangle from the axis up to the altitude, a top parallelogram
                    ' leaning up and right by the 3D depth, and a right side face joining them
                    ' back to the axis slab.
                    If m_draw_bar Then
                        'draw the bar
                        axisPoint1 = New Point(x_axis_pos, CInt(m_y_axis_0_pt)) 'Bottom left
                        axisPoint2 = New Point(x_axis_pos, CInt(m_y_axis_0_pt - y_axis_pos)) 'Top left
                        axisPoint3 = New Point(CInt(x_axis_pos + m_3d_axis_width), CInt(m_y_axis_0_pt - y_axis_pos)) ''Top right
                        axisPoint4 = New Point(CInt(x_axis_pos + m_3d_axis_width), CInt(m_y_axis_0_pt))  'Bottom right
                        Dim axisPoint3D() As Point = {axisPoint1, axisPoint2, axisPoint3, axisPoint4}
                        axisPoints_3D = axisPoint3D
                        axisPoints_3D(0) = axisPoint1
                        axisPoints_3D(1) = axisPoint2
                        axisPoints_3D(2) = axisPoint3
                        axisPoints_3D(3) = axisPoint4
                        m_graphics.FillPolygon(brushDataLine, axisPoints_3D)
                        m_graphics.DrawPolygon(axisPen, axisPoints_3D) ''3d drawing

                        axisPoint1 = New Point(CInt(x_axis_pos), CInt(m_y_axis_0_pt - y_axis_pos)) 'Bottom left
                        axisPoint2 = New Point(CInt(x_axis_pos + m_3d_axis_width), CInt(m_y_axis_0_pt - y_axis_pos - m_3d_axis_width)) 'Top left
                        axisPoint3 = New Point(CInt(x_axis_pos + (m_3d_axis_width * 2)), CInt(m_y_axis_0_pt - y_axis_pos - m_3d_axis_width)) ''Top right
                        axisPoint4 = New Point(CInt(x_axis_pos + m_3d_axis_width), CInt(m_y_axis_0_pt - y_axis_pos))  'Bottom right
                        axisPoints_3D(0) = axisPoint1
                        axisPoints_3D(1) = axisPoint2
                        axisPoints_3D(2) = axisPoint3
                        axisPoints_3D(3) = axisPoint4
                        m_graphics.FillPolygon(brushDataLine, axisPoints_3D)
                        m_graphics.DrawPolygon(axisPen, axisPoints_3D) ''3d drawing

                        axisPoint1 = New Point(CInt(x_axis_pos + m_3d_axis_width), CInt(m_y_axis_0_pt)) 'Bottom left
                        axisPoint2 = New Point(CInt(x_axis_pos + m_3d_axis_width), CInt(m_y_axis_0_pt - y_axis_pos)) 'Top left
                        axisPoint3 = New Point(CInt(x_axis_pos + (m_3d_axis_width * 2)), CInt(m_y_axis_0_pt - y_axis_pos - m_3d_axis_width)) ''Top right
                        axisPoint4 = New Point(CInt(x_axis_pos + (m_3d_axis_width * 2)), CInt(m_y_axis_0_pt - m_3d_axis_width))  'Bottom right
                        axisPoints_3D(0) = axisPoint1
                        axisPoints_3D(1) = axisPoint2
                        axisPoints_3D(2) = axisPoint3
                        axisPoints_3D(3) = axisPoint4
                        m_graphics.FillPolygon(brushDataLine, axisPoints_3D)
                        m_graphics.DrawPolygon(axisPen, axisPoints_3D) ''3d drawing


                    End If
                End If

                ' A segment joins consecutive rows only when both ends are above 0 degrees. Row
                ' 0's point is kept for a closing segment, and rows 0 and 12 start a new run with
                ' no segment from the row before. If rows are hours 0 to 23 in order, this skips
                ' the jump from hour 11 at the right edge to hour 12 at the left, and the closing
                ' segment links hour 23 to hour 0, which sit side by side mid-chart.
                If m_draw_line Then
                    If i = 0 Then
                        lastX1 = x_axis_pos
                        lastY1 = m_y_axis_0_pt - y_axis_pos
                        lastV1 = alt
                    End If


                    If i = 0 Or i = 12 Then
                        lastX2 = x_axis_pos
                        lastY2 = m_y_axis_0_pt - y_axis_pos
                        lastV2 = alt
                    Else

                        If alt > 0 And lastV2 > 0 Then m_graphics.DrawLine(dataLinePen, _
                                                                            CInt(lastX2), _
                                                                            CInt(lastY2), _
                                                                            CInt(x_axis_pos), _
                                                                            CInt(m_y_axis_0_pt - y_axis_pos) _
                                                                          )

                        lastX2 = x_axis_pos : lastY2 = m_y_axis_0_pt - y_axis_pos : lastV2 = alt
                    End If

                    ' Runs once at the last row, joining it back to row 0 when both are above the
                    ' horizon.
                    If i = m_plotPoints.GetLength(0) - 1 And lastV2 > 0 And lastV1 > 0 Then
                        m_graphics.DrawLine(dataLinePen, _
                                                   CInt(lastX2), _
                                                   CInt(lastY2), _
                                                   CInt(lastX1), _
                                                   CInt(lastY1) _
                                                  )
                    End If
                End If


                If m_showAltitudeLabel And alt > 0 Then
                    ' Format "00" rounds to a whole degree with at least two digits, so 5.6 prints
                    ' as 06.
                    m_graphics.DrawString(Format(alt, "00"), m_LabelFont, BrushAltText, CSng(x_axis_pos), CSng(m_y_axis_0_pt - y_axis_pos - 20))
                End If

                If Not pAddPlot AndAlso m_showAzimuthLabels Then
                    ' "#00" gives at least two digits, so 7 prints as 07 and 245 as 245; azimuths
                    ' are written under the first data set only.
                    m_graphics.DrawString(Format(az, "#00"), m_LabelFont, BrushAxisText, CSng(x_axis_pos), CSng(m_y_axis_0_pt + 20))
                End If

            Next


            If neverRises And Not pAddPlot Then
                m_graphics.DrawString("OBJECT NEVER RISES", m_TitleFont, BrushAxisText, CSng(m_x_axis_mid_pt), CSng(m_y_axis_0_pt - 50))
            End If


            m_pb.Image = m_img

        Catch ex As ApplicationException
            Throw ex
        End Try


    End Sub

    ''' <summary>
    ''' Shades one rectangle between the sunset and sunrise hour positions, using the same
    ''' noon-to-noon mapping and half-bar shift as the data, inset by the 3D depth, from just above
    ''' the x axis slab up to the top of the y axis. With 22 pixels per hour and depth 8, a sunset
    ''' of 18.3 rounds to 18 at 50 + 132 - 5 + 8 = 185 and a sunrise of 6.2 rounds to 6 at 50 - 132
    ''' + 528 - 5 + 8 = 449, so x from 185 to 449 is shaded.
    ''' </summary>
    Private Sub DrawNightZone(pSunRise As Double, pSunSet As Double)


        Dim mySunSet, mySunRise As Integer
        Dim sunSet_H_Pos As Integer
        Dim sunRise_H_Pos As Integer
        Dim termAlt As Integer
        Dim pointHeight1, pointHeight2, pointHeight3, pointHeight4 As Point
        Dim pointsHeight() As Point

        ' CInt rounds to the nearest hour with banker's rounding, so the shading edges fall on
        ' hour ticks, for example 18.5 becomes 18. A set at or after midnight (24 or more) is the
        ' next morning's hour.
        mySunSet = CInt(pSunSet) Mod 24
        mySunRise = CInt(pSunRise)

        ' InitChart keeps drawing through m_graphics after this returns, so it carries on with the
        ' Graphics created here.
        If m_graphics IsNot Nothing Then m_graphics.Dispose()
        m_graphics = Graphics.FromImage(m_img)

        If mySunSet >= 12 And mySunSet <= 23 Then
            sunSet_H_Pos = CInt(m_x_axis_0_pt + ((mySunSet - 12) * m_x_axis_label_dist))
        Else
            sunSet_H_Pos = CInt(m_x_axis_0_pt + ((mySunSet - 12) * m_x_axis_label_dist) + (24 * m_x_axis_label_dist))
        End If
        sunSet_H_Pos = CInt(sunSet_H_Pos - (m_bar_width / 2))

        If mySunRise >= 12 And mySunRise <= 23 Then
            sunRise_H_Pos = CInt(m_x_axis_0_pt + ((mySunRise - 12) * m_x_axis_label_dist))
        Else
            sunRise_H_Pos = CInt(m_x_axis_0_pt + ((mySunRise - 12) * m_x_axis_label_dist) + (24 * m_x_axis_label_dist))
        End If
        sunRise_H_Pos = CInt(sunRise_H_Pos - (m_bar_width / 2))

        termAlt = m_y_axis_max_pt

        'draw the bar
        pointHeight1 = New Point(CInt(sunSet_H_Pos + m_3d_axis_width), CInt(m_y_axis_0_pt - m_3d_axis_width)) 'Bottom left
        pointHeight2 = New Point(CInt(sunRise_H_Pos + m_3d_axis_width), CInt(m_y_axis_0_pt - m_3d_axis_width)) 'Top left
        pointHeight3 = New Point(CInt(sunRise_H_Pos + m_3d_axis_width), termAlt) ''Top right
        pointHeight4 = New Point(CInt(sunSet_H_Pos + m_3d_axis_width), termAlt)  'Bottom right
        Dim pointsHeight1() As Point = {pointHeight1, pointHeight2, pointHeight3, pointHeight4}

        pointsHeight = pointsHeight1

        m_graphics.FillPolygon(BrushNightZone, pointsHeight)


    End Sub

    ''' <summary>
    ''' Overlays the current PlotXYPoints on the existing chart in the current bar or line style.
    ''' The zero sun times go unread, because DrawChart passes them only to InitChart, which an
    ''' added plot skips. Assign the new points, and a new dataLinePenColour if wanted, before
    ''' calling.
    ''' </summary>
    Public Sub AddPlot()
        DrawChart(0.0, 0.0, True)
    End Sub

    ''' <summary>
    ''' Depth in pixels of each 3D offset: axis slabs, bar face width, grid line and night zone
    ''' insets; it takes effect at the next InitChart or DrawChart.
    ''' </summary>
    Public Property AxisWidth As Int32
        Get
            Return m_3d_axis_width
        End Get
        Set(ByVal Value As Int32)
            m_3d_axis_width = Value
        End Set
    End Property

    Public Property XAxisTitle As String
        Get
            Return m_x_axis_title
        End Get
        Set(ByVal Value As String)
            m_x_axis_title = Value
        End Set
    End Property

    Public Property YAxisTitle As String
        Get
            Return m_y_axis_title
        End Get
        Set(ByVal Value As String)
            m_y_axis_title = Value
        End Set
    End Property

    Public Property Title As String
        Get
            Return m_title
        End Get
        Set(ByVal Value As String)
            m_title = Value
        End Set
    End Property

    Public Property xAxisSizePcnt As Int32
        Get
            Return m_x_axis_size_pcnt
        End Get
        Set(ByVal Value As Int32)
            m_x_axis_size_pcnt = Value
        End Set
    End Property

    Public Property yAxisSizePcnt As Int32
        Get
            Return m_y_axis_size_pcnt
        End Get
        Set(ByVal Value As Int32)
            m_y_axis_size_pcnt = Value
        End Set
    End Property

    ''' <summary>
    ''' Half of this value shifts each bar, line point and night zone edge to the left.
    ''' </summary>
    Public Property barWidth As Int32
        Get
            Return m_bar_width
        End Get
        Set(ByVal Value As Int32)
            m_bar_width = Value
        End Set
    End Property

    ''' <summary>
    ''' Inset of the container border from the box edge; every axis position moves with it from the
    ''' next InitChart.
    ''' </summary>
    Public Property borderSize As Int32
        Get
            Return m_border_size
        End Get
        Set(ByVal Value As Int32)
            m_border_size = Value
        End Set
    End Property

    Public Property ShowNightZone As Boolean
        Get
            Return m_ShowNightZone
        End Get
        Set(ByVal Value As Boolean)
            m_ShowNightZone = Value
        End Set
    End Property

    Public Property ShowAltitudeGridLines As Boolean
        Get
            Return m_showAltitudeGridLines
        End Get
        Set(ByVal Value As Boolean)
            m_showAltitudeGridLines = Value
        End Set
    End Property

    Public Property ShowAltitudeValues As Boolean
        Get
            Return m_showAltitudeLabel
        End Get
        Set(ByVal Value As Boolean)
            m_showAltitudeLabel = Value
        End Set
    End Property

    Public Property sunSetTime As Single
        Get
            Return m_sun_set
        End Get
        Set(ByVal Value As Single)
            m_sun_set = Value
        End Set
    End Property

    Public Property sunRiseTime As Single
        Get
            Return m_sun_rise
        End Get
        Set(ByVal Value As Single)
            m_sun_rise = Value
        End Set
    End Property

    Public Property PlotXYPoints As Array
        Get
            Return m_plotPoints
        End Get
        Set(ByVal Value As Array)
            m_plotPoints = Array.CreateInstance(GetType(Single), 10, 3)
            ' The property holds the caller's array itself, so later edits to it show on the next
            ' draw; DrawChart reads it as two-dimensional with at least three columns.
            m_plotPoints = Value
        End Set
    End Property

    Public Property drawAsLine As Boolean
        Get
            Return m_draw_line
        End Get
        Set(ByVal Value As Boolean)
            ' Line and bar modes exclude each other: setting either one sets the other to the
            ' opposite, so setting drawAsLine to False turns bars on.
            m_draw_line = Value
            m_draw_bar = Not Value
        End Set
    End Property

    Public Property drawAsBar As Boolean
        Get
            Return m_draw_bar
        End Get
        Set(ByVal Value As Boolean)
            m_draw_bar = Value
            m_draw_line = Not Value
        End Set
    End Property

    Public Property fill As Boolean
        Get
            Return m_fill
        End Get
        Set(ByVal Value As Boolean)
            m_fill = Value
        End Set
    End Property

    Public Property scaleAltitude As Boolean
        Get
            Return m_scaleAltitude
        End Get
        Set(ByVal Value As Boolean)
            ' When False, DrawChart fixes the ceiling at 90 degrees.
            m_scaleAltitude = Value
        End Set
    End Property

    Public Property dataLinePenColour As Color
        Get
            Return m_dataLinePenColour
        End Get
        Set(ByVal Value As Color)
            ' Replaces the 7-pixel line pen, disposing the old one; bars keep the data colour
            ' given to the constructor, so this affects line mode only.
            m_dataLinePenColour = Value
            If dataLinePen IsNot Nothing Then dataLinePen.Dispose()
            dataLinePen = New Pen(Value, 7)
        End Set
    End Property

    ''' <summary>
    ''' Rounds pNumb to the nearest multiple of pSig. Integer / gives a Double, and Math.Round sends
    ''' halves to the even value, so 45 with 10 gives 4.5, then 4, then 40, while 55 gives 60.
    ''' </summary>
    Private Function roundToSignificant(ByVal pNumb As Int32, ByVal pSig As Int32) As Int32

        Dim myNum As Double
        myNum = pNumb / pSig
        myNum = Math.Round(myNum, 0)
        Return CInt(myNum * pSig)

    End Function


    Private Colour_AltAzBorderLineColour As Color
    Private Colour_AltAzGphBackground As Color
    Private Colour_AltAzGph3DBorder As Color
    Private Colour_AltAzGraphDataLines As Color
    Private Colour_AltAzGraphContainerBackgroundStart As Color
    Private Colour_AltAzGraphContainerBackgroundEnd As Color
    Private Colour_AltAzGraphNight As Color
    Private Colour_AltAzAltLabelColour As Color

    Private m_pb As PictureBox
    Private m_title As String = "Title"
    Private m_3d_axis_width As Integer = 8
    Private m_x_axis_title As String = "X Title"
    Private m_y_axis_title As String = "Altitude"
    Private m_x_axis_size_pcnt As Integer = 100
    Private m_y_axis_size_pcnt As Integer = 100
    Private m_bar_width As Integer = 10
    Private m_ShowNightZone As Boolean = True
    Private m_showAltitudeGridLines As Boolean = True
    Private m_showAltitudeLabel As Boolean = True
    Private m_border_size As Integer = 0
    Private m_dataLinePenColour As Color
    Private m_img As Bitmap
    Private m_plotPoints As Array = Array.CreateInstance(GetType(Single), 24, 1, 1)     'x / y     0/0 hr/alt
    Private m_graphics As Graphics
    Private m_sun_set As Single
    Private m_sun_rise As Single
    Private m_draw_line As Boolean = False
    Private m_draw_bar As Boolean = True
    Private m_fill As Boolean = True
    Private m_scaleAltitude As Boolean = False

    Private m_x_axis_0_pt As Integer
    Private m_y_axis_0_pt As Integer
    Private m_x_axis_max_pt As Integer
    Private m_y_axis_max_pt As Integer
    Private m_x_axis_mid_pt As Integer
    Private m_y_axis_mid_pt As Integer
    Private m_x_axis_label_dist As Int16
    Private m_y_axis_label_dist As Int16
    ''' <summary>
    ''' Top of the y axis in degrees; when DrawChart sets it, it is a multiple of 10 between 10 and
    ''' 90.
    ''' </summary>
    Private m_max_altitude As Integer = 90

    Private m_AxisLabelFont As Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
    Private m_TitleFont As Font = New System.Drawing.Font("Arial", 12, FontStyle.Bold)
    Private m_LabelFont As Font = New System.Drawing.Font("Arial", 8, FontStyle.Regular)

    ''' <summary>
    ''' Rebuilt on each InitChart because its gradient spans the current box rectangle.
    ''' </summary>
    Private m_myBrush As LinearGradientBrush
    Private m_dataLinePen As Pen
    Private brush3DBorder As SolidBrush
    Private brushAxisLine As SolidBrush
    Private brushDataLine As SolidBrush
    Private brushAltAzGphBackground As SolidBrush
    Private BrushAxisText As SolidBrush
    Private BrushAltText As SolidBrush
    Private BrushNightZone As SolidBrush
    Private axisPen As Pen
    Private dataLinePen As Pen


End Class
