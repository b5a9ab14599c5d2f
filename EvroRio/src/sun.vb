Imports System.Math

''' <summary>
''' Sun rise and set times for a date and place, for any zenith distance: 90.8333 for the
''' visible rise and set (refraction and semi-diameter), 96, 102 and 108 for the ends of civil,
''' nautical and astronomical twilight. Low-precision solar position (about one minute).
''' </summary>
Public Class sun

    ''' <summary>
    ''' Times in decimal hours, 0 to 24. An event that does not happen on the date is 0 in both
    ''' UT and local time.
    ''' </summary>
    Public Class SunRiseSet
        Public sunRiseUT As Double
        Public sunSetUT As Double
        Public sunRiseLocal As Double
        Public sunSetLocal As Double
    End Class

    ''' <summary>
    ''' pLatitude in degrees north, pLongitude in degrees east (west negative). Local time is UT +
    ''' pTZ + pDS, brought back into 0-24. pMsg is "" when the Sun both rises and sets at pZenith,
    ''' otherwise it tells that the Sun stays above or below that altitude all day.
    ''' </summary>
    Public Function CalcSunRiseSet(ByVal pDate As Date, ByVal pZenith As Double, ByVal pTZ As Double, ByVal pDS As Double,
                                   ByVal pLatitude As Double, ByVal pLongitude As Double, ByRef pMsg As String) As SunRiseSet
        Dim result As New SunRiseSet
        Dim cosH As Double
        pMsg = ""

        result.sunRiseUT = EventUT(pDate.DayOfYear, True, pZenith, pLatitude, pLongitude, cosH)
        If Abs(cosH) <= 1 Then result.sunRiseLocal = Range24(result.sunRiseUT + pTZ + pDS) Else pMsg = NoEventMessage(pDate, pZenith, cosH)

        result.sunSetUT = EventUT(pDate.DayOfYear, False, pZenith, pLatitude, pLongitude, cosH)
        If Abs(cosH) <= 1 Then result.sunSetLocal = Range24(result.sunSetUT + pTZ + pDS) Else pMsg = NoEventMessage(pDate, pZenith, cosH)

        Return result
    End Function

    ''' <summary>
    ''' UT of the rise or set on day pDayOfYear, or 0 when |pCosH| > 1 (no such event that day).
    ''' </summary>
    Private Function EventUT(ByVal pDayOfYear As Integer, ByVal pRising As Boolean, ByVal pZenith As Double,
                             ByVal pLatitude As Double, ByVal pLongitude As Double, ByRef pCosH As Double) As Double
        Dim lngHour As Double = pLongitude / 15
        ' Approximate time of the event in days, from local 06:00 or 18:00.
        Dim t As Double = pDayOfYear + (If(pRising, 6.0, 18.0) - lngHour) / 24
        ' Mean anomaly and true longitude of the Sun, in degrees.
        Dim m As Double = 0.9856 * t - 3.289
        Dim l As Double = Range360(m + 1.916 * SinD(m) + 0.02 * SinD(2 * m) + 282.634)
        ' Right ascension in the same quadrant as the longitude, in hours.
        Dim ra As Double = Range360(RadToDeg(Atan(0.91764 * TanD(l))))
        ra = (ra + (Floor(l / 90) * 90 - Floor(ra / 90) * 90)) / 15
        Dim sinDec As Double = 0.39782 * SinD(l)
        Dim cosDec As Double = Cos(Asin(sinDec))

        pCosH = (CosD(pZenith) - sinDec * SinD(pLatitude)) / (cosDec * CosD(pLatitude))
        If Abs(pCosH) > 1 Then Return 0

        Dim h As Double = RadToDeg(Acos(pCosH))
        If pRising Then h = 360 - h
        ' Local mean time of the event, then UT.
        Dim localMean As Double = h / 15 + ra - 0.06571 * t - 6.622
        Return Range24(localMean - lngHour)
    End Function

    Private Function NoEventMessage(ByVal pDate As Date, ByVal pZenith As Double, ByVal pCosH As Double) As String
        Dim altitude As String = (90 - pZenith).ToString("0.##")
        If pCosH < -1 Then
            Return "On " & pDate.ToShortDateString & " the Sun stays above " & altitude & " degrees altitude all day: it does not set."
        End If
        Return "On " & pDate.ToShortDateString & " the Sun stays below " & altitude & " degrees altitude all day: it does not rise."
    End Function

    Private Shared Function Range24(ByVal pHours As Double) As Double
        Range24 = pHours - 24 * Floor(pHours / 24)
    End Function

    Private Shared Function Range360(ByVal pDegrees As Double) As Double
        Range360 = pDegrees - 360 * Floor(pDegrees / 360)
    End Function

    Private Shared Function SinD(ByVal pDeg As Double) As Double
        Return Sin(pDeg * PI / 180)
    End Function

    Private Shared Function CosD(ByVal pDeg As Double) As Double
        Return Cos(pDeg * PI / 180)
    End Function

    Private Shared Function TanD(ByVal pDeg As Double) As Double
        Return Tan(pDeg * PI / 180)
    End Function

    Private Shared Function RadToDeg(ByVal pRad As Double) As Double
        Return pRad * 180 / PI
    End Function

End Class
