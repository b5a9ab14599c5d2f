''' <summary>
''' Collects angle conversions, rounding variants and date and time helpers built on a day count.
''' CalcJulian turns a calendar date into a day count, and the private CalcCalendarDate turns such a
''' count back into year, month and fractional day. ConvertToGMT uses the pair to step a date one
''' day forward or back when the zone shift crosses midnight. The Shared HMStoDecimal and
''' decimalToHMS convert between hours, minutes and seconds and decimal hours, and the instance
''' HmsToDecimal wraps the first to give a return value. No member changes shared state; results
''' come back through return values or ByRef arguments.
''' </summary>
Public Class Calculatiions
    ' The C# screens' members. HmsToDecimal comes before the Shared HMStoDecimal because VB gives
    ' overloads the spelling of the first one, and C# calls it HmsToDecimal.
    Public ReadOnly Property Deg2Rad As Double = Math.PI / 180
    Public ReadOnly Property Rad2Deg As Double = 180 / Math.PI

    Public Function HmsToDecimal(ByVal pHr As Integer, ByVal pMin As Integer, ByVal pSec As Double) As Double
        Dim dec As Double
        ' Routes through the Shared Sub, so any negative part makes the whole result negative.
        HMStoDecimal(pHr, pMin, pSec, dec)
        Return dec
    End Function

    ''' <summary>The fraction of a minutes value as seconds: 12.5 minutes gives 30 seconds.</summary>
    Public Function GetFractionalAsSeconds(ByVal pMinutes As Double) As Double
        Return (pMinutes - Math.Truncate(pMinutes)) * 60
    End Function

    ''' <summary>
    ''' True when the azimuth lies in the window from pFrom to pTo (both included), going
    ''' clockwise; a window such as 300 to 60 passes through north.
    ''' </summary>
    Public Function IsAngleBetween(ByVal pAngle As Integer, ByVal pFrom As Integer, ByVal pTo As Integer) As Boolean
        ' A window that doesn't wrap past north is a plain range check.
        If pFrom <= pTo Then Return pAngle >= pFrom AndAlso pAngle <= pTo
        ' For the wrapping window 300 to 60, angle 10 fails 10 >= 300 but passes 10 <= 60 and
        ' gives True; angle 200 fails both and gives False.
        Return pAngle >= pFrom OrElse pAngle <= pTo
    End Function

    ''' <summary>Local clock time to UTC for a zone of pTZ hours east and a daylight saving hour pDS.</summary>
    Public Function LocalToUTC(ByVal pLocal As Date, ByVal pTZ As Double, ByVal pDS As Integer) As Date
        ' Zone and daylight hours are both subtracted: 12:00 local with pTZ 1 and pDS 1 gives
        ' 10:00 UTC.
        Return pLocal.AddHours(-(pTZ + pDS))
    End Function

    Public Function CalcDegrees(ByVal W As Double) As Double
        Return globalVars.RADS * W

    End Function
    Function CalcRadians(ByVal X As Double) As Double
        Return 0.0174532925F * X

    End Function
    Public Function RadsToDegrees(ByVal pw As Double) As Double
        Return globalVars.RADS * pw
    End Function
    Public Function DegreesToRads(ByVal pw As Double) As Double
        Return 0.0174532925F * pw
    End Function
    Public Function FNI(ByVal pw As Double) As Double
        ' Truncates toward zero: -2.7 gives -1 * Int(2.7) = -2, where Int alone gives -3.
        Return Math.Sign(pw) * Int(Math.Abs(pw))
    End Function

    Private Function CalcLif(ByVal pW As Double)
        ' Int already rounds down, negative values included.
        Return Int(pW)
    End Function
    Public Function CalcITG(ByVal pW As Double, ByVal pFlag0 As Integer) As Double
        ' With pFlag0 0 the second term vanishes and the result is Int(pW), rounding down. With
        ' pFlag0 1 and a negative non-integer the term adds 1: for -2.5, Int gives -3, Sign is -1,
        ' Int((-1 - 1) / 2) is -1, so the term is 1 * -1 * -1 * Sign(0.5) = 1 and the result is
        ' -2, toward zero.
        Return Int(pW) + (pFlag0 * Math.Sign(pW) * Int((Math.Sign(pW) - 1) / 2)) * Math.Sign(pW - Int(pW))
    End Function
    Public Function Log10(ByVal pX As Double) As Double
        Return Math.Log10(pX)
    End Function
    Public Function InvSine(ByVal pw As Double) As Double
        Return Math.Asin(pw)
    End Function
    Public Function InvCos(ByVal pw As Double) As Double
        Return Math.Acos(pw)

    End Function

    Public Sub CalcJulian(ByVal pJday As Double, ByVal pjmonth As Integer, ByVal pjyear As Integer, ByRef pDJD As Double, ByRef pClearFlag As String)
        Dim pflag, pGreg As Integer
        Dim pD0, pMonth, pYear, pA, pB, pC, pD, pMn, pYr, pJd0 As Object

        pD0 = pJday
        pMonth = pjmonth
        pYear = pjyear
        pflag = 0

        ' The outputs are zeroed first, so a call with pClearFlag "N" returns 0 in pDJD.
        pDJD = 0
        pJd0 = 0
        If pClearFlag = "N" Then Exit Sub
        pMn = pMonth
        ' pYr is the working copy of the year adjusted below; pYear keeps the year as given.
        pYr = pYear

        pB = 0
        pGreg = 1
        ' Negative years move up by one, so year -1 is worked as 0.
        If pYr < 0 Then pYr += 1
        ' January and February count as months 13 and 14 of the year before, which puts the leap
        ' day at the end of the counting year.
        If pMonth < 3 Then
            pMn = pMonth + 12
            pYr -= 1
        End If
        ' Dates before 15 October 1582 keep pB at 0, with no century correction. These checks use
        ' the year and month as given, not the shifted copies.
        If (pYear < 1582) Then GoTo 1

        If ((pYear = 1582) And (pMonth < 10)) Then GoTo 1


        If ((pYear = 1582) And (pMonth = 10) And (pD0 < 15)) Then GoTo 1

        pA = Int(pYr / 100)
        pB = 2 - pA + Int(pA / 4)

1:
        If (pYr < 0) Then GoTo 2

        ' For 1 January 2000: pYr 1999, pMn 13, pA 19, pB -13, pC = Int(730134.75) - 694025 =
        ' 36109, pD = Int(30.6001 * 14) = 428, so pDJD = -13 + 36109 + 428 + 1 - 0.5 = 36524.5.
        pC = Int(365.25 * pYr) - 694025
        GoTo 3
2:
        ' Negative years take this path. pflag is 0, so CalcITG rounds down like Int.
        Dim pCF As Double = (365.25 * pYr) - 0.75
        pC = CalcITG(pCF, pflag) - 694025


3:
        pD = Int(30.6001 * (pMn + 1))
        ' A fractional pD0 carries the time of day into the count.
        pDJD = pB + pC + pD + pD0 - 0.5
        pJd0 = pDJD + 2415020
    End Sub
    Public Sub ConvertToGMT(ByVal pUserealtime As String, ByVal Pdate As String, ByVal Ptime As String, ByVal Ptz As Integer, ByVal pedate As Boolean, ByRef pGMTHour As Double, ByRef pGMTMinute As Double, ByRef pGMTMonth As Double, ByRef pGMTDay As Double, ByRef pGMTYear As Double, ByRef pnd As Boolean, ByRef pD As Boolean)
        Dim pJd0 As Object = 0

        pnd = False
        pD = False

        ' The strings are read at fixed positions. With pedate True the date is dd?mm?yyyy,
        ' otherwise mm?dd?yyyy, and the time is hh?mm; the separator characters are not checked.
        If pUserealtime <> "Y" Then
            If pedate Then
                pGMTMonth = Mid(Pdate, 4, 2)
                pGMTDay = Left(Pdate, 2)
            Else
                pGMTMonth = Left(Pdate, 2)
                pGMTDay = Mid(Pdate, 4, 2)
            End If
            pGMTYear = Right(Pdate, 4)

            pGMTHour = Left(Ptime, 2)
            pGMTMinute = Mid(Ptime, 4, 2)
        Else
            pGMTMonth = DateTime.Now.Month
            pGMTDay = DateTime.Now.Day
            pGMTYear = DateTime.Now.Year
            pGMTHour = DateTime.Now.Hour
            pGMTMinute = DateTime.Now.Minute

        End If

        ' Ptz is the zone's offset east of Greenwich (as UTtoLocal and RiseSet take it), so it is
        ' taken from local time to give Greenwich time.
        If Ptz < 0 Then
            ' Subtracting a negative offset adds hours. Crossing 24 rolls the date forward one day
            ' through the day count and sets pnd.
            pGMTHour = pGMTHour - Ptz
            If pGMTHour >= 24 Then
                pGMTHour = pGMTHour - 24
                CalcJulian(pGMTDay, pGMTMonth, pGMTYear, pJd0, "Y")

                pJd0 += 1
                pnd = True
                ' Year and month go through Integer locals because CalcCalendarDate takes them
                ' ByRef as Integer, while these outputs are Double.
                Dim lYr As Integer = pGMTYear, lMn As Integer = pGMTMonth : CalcCalendarDate(pJd0, lYr, lMn, pGMTDay) : pGMTYear = lYr : pGMTMonth = lMn
            End If
        End If
        If Ptz > 0 Then
            pGMTHour = pGMTHour - Ptz
            ' For local 01:30 with Ptz 2 the hour becomes -1, which is moved to 23 on the day
            ' before, and pD is set.
            If pGMTHour < 0 Then
                pGMTHour = pGMTHour + 24
                CalcJulian(pGMTDay, pGMTMonth, pGMTYear, pJd0, "Y")
                pJd0 -= 1
                pD = True

                Dim lYr As Integer = pGMTYear, lMn As Integer = pGMTMonth : CalcCalendarDate(pJd0, lYr, lMn, pGMTDay) : pGMTYear = lYr : pGMTMonth = lMn

            End If
        End If
        ' The hour and minute fold into the day as a fraction: day 29 at 23:30 becomes 29 + 23.5 /
        ' 24, about 29.979.
        pGMTDay = pGMTDay + (pGMTHour + (pGMTMinute / 60)) / 24
    End Sub
    Private Sub CalcCalendarDate(ByVal pDJD As Double, ByRef pYr As Integer, ByRef pMn As Integer, ByRef pDy As Double)

        Dim pA, pB, pC, pJD, pT1, pT2, pT3 As Object

        ' Adding 0.5 moves the count from a noon base to a midnight base, so the integer part pT1
        ' is the day and pT2 is the time of day.
        pJD = pDJD + 0.5

        pT1 = CalcLif(pJD)
        pT2 = pJD - pT1
        ' A fraction of exactly 1 is carried into the next whole day.
        If pT2 = 1 Then
            pT2 = 0
            pT1 = pT1 + 1
        End If
        ' The century correction runs only for counts above -115860; lower counts are used as they
        ' stand.
        If pT1 > -115860 Then
            pA = CalcLif((pT1 / 36524.25) + 0.99835726) + 14
            pT1 = pT1 + 1 + pA - CalcLif(pA / 4)
        End If

        pB = CalcLif((pT1 / 365.25) + 0.802601)
        pC = (pT1 - CalcLif((365.25 * pB) + 0.750001)) + 416
        pT3 = CalcLif(pC / 30.6001)
        pMn = pT3 - 1
        pDy = pC - CalcLif(30.6001 * pT3) + pT2
        pYr = pB + 1899

        ' Month numbers 14 and 15 from the 30.6001 step become January and February.
        If pT3 > 13.5 Then
            pMn = pT3 - 13
        End If

        ' January and February belong to the next year, which reverses the shift in CalcJulian.
        If pMn < 2.5 Then pYr = pB + 1900
        ' There is no year zero: 0 becomes -1, matching the shift CalcJulian makes for negative
        ' years.
        If pYr < 1 Then pYr -= 1

    End Sub
    Public Shared Sub decimalToHMS(ByVal pDec As Double, ByRef pHr As Integer, ByRef pMin As Integer, ByRef pSec As Double)
        Dim pSign As Integer
        Dim pT2, pT3 As Double

        pSign = Math.Sign(pDec)
        ' For 1.5, pT2 is 1.50000139, the hour 1, pT3 about 30.0000834, the minute 30, and the
        ' seconds Int(0.5) / 100 = 0. Seconds are truncated to hundredths, not rounded.
        pT2 = Math.Abs(pDec) + 0.00000139 'fix 4 rounding off.

        pHr = Int(pT2)
        pT3 = (pT2 - pHr) * 60

        pMin = Int(pT3)
        pSec = Int((pT3 - pMin) * 6000) / 100


        ' The sign goes on the hours only; minutes and seconds always come back non-negative.
        pHr = pHr * pSign
    End Sub
    Public Shared Sub HMStoDecimal(ByVal pHr As Long, ByVal pMin As Long, ByVal pSec As Double, ByRef pDec As Double)
        Dim pSign As Integer
        ' Any negative part makes the whole value negative: -1, 30, 0 gives -(30 / 60 + 1) = -1.5.
        If pHr < 0 Or pMin < 0 Or pSec < 0 Then
            pSign = -1
        Else
            pSign = 1
        End If


        pDec = ((Math.Abs(pSec) / 60 + Math.Abs(pMin)) / 60 + Math.Abs(pHr)) * pSign
    End Sub
End Class
