''' <summary>
''' The names the C# screens use for the noon-to-noon chart: Init12to12AltAzChart draws the axes
''' and night zone, DrawAltAzChart plots PlotXYPoints, as InitChart and DrawChart do.
''' </summary>
Partial Public Class AltAzGraph

    Private m_showAzimuthLabels As Boolean = True
    Private m_clock24 As Boolean = True

    ''' <summary>
    ''' Draws the empty chart. p24HrClock False labels the hours 12, 1 .. 11, 12, 1 .. 11.
    ''' </summary>
    Public Sub Init12to12AltAzChart(pSunRise As Double, pSunSet As Double, pDebug As Boolean, pDrawTable As Boolean, p24HrClock As Boolean)
        m_clock24 = p24HrClock
        m_showAltitudeLabel = pDrawTable
        InitChart(pSunRise, pSunSet)
    End Sub

    ''' <summary>
    ''' Plots PlotXYPoints (hour, azimuth, altitude per row). pDrawTable writes each altitude
    ''' above its point; pDebug lists the points on the debug output; pAddPlot draws over the
    ''' chart already there.
    ''' </summary>
    Public Sub DrawAltAzChart(pSunRise As Double, pSunSet As Double, pDebug As Boolean, pDrawTable As Boolean, p24HrClock As Boolean, Optional pAddPlot As Boolean = False)
        m_clock24 = p24HrClock
        m_showAltitudeLabel = pDrawTable
        If pDebug Then
            For i As Integer = 0 To m_plotPoints.GetLength(0) - 1
                Debug.WriteLine(String.Format("{0} az {1} alt {2}", m_plotPoints.GetValue(i, 0), m_plotPoints.GetValue(i, 1), m_plotPoints.GetValue(i, 2)))
            Next
        End If
        DrawChart(pSunRise, pSunSet, pAddPlot)
    End Sub

    ''' <summary>
    ''' Whether the azimuth of each point is written under the time axis (default True).
    ''' </summary>
    Public Property ShowAzimuthLabels As Boolean
        Get
            Return m_showAzimuthLabels
        End Get
        Set(ByVal Value As Boolean)
            m_showAzimuthLabels = Value
        End Set
    End Property

End Class
