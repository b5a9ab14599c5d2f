Public Class Calendar




    '-------------------------------- calendar functions ----------------------
    '  UTtoLocal
    '  CalcJulian
    '  julday
    '  Gtime
    '  JDtoCalDate
    '  lct_to_lst
    '  LastDayinMonth

    '******************************************************************************
    Public Function UTtoLocal(ByVal pUT As Double, pTZ As Integer,
                              pDS As Integer) As Double

        '
        '   Converts UT to Local Civil Time
        '
        '      pUT   - Universal Time (hours)
        '      pTZ   - zone correction (hours)
        '      pDS   - daylight savings corrections (hours)
        '
        Dim pCT As Double

        pCT = pUT + pTZ + pDS
        ' Each bound is corrected only once, so the result lies in 0-24 only when the sum is in
        ' (-24, 48). For example, UT 2 with zone -5 gives -3, which becomes 21.
        If pCT < 0 Then
            pCT = 24 - Math.Abs(pCT)
        End If
        If pCT >= 24 Then
            pCT = pCT - 24
        End If
        UTtoLocal = pCT

    End Function

    ''' <summary>
    ''' CalcJulian as a function: days from the 1900 January 0.5 epoch for a date whose day carries
    ''' the time of day as a fraction; add 2415020 for the Julian date.
    ''' </summary>
    Public Function JulianIAUDate(ByVal pDay As Double, ByVal pMonth As Integer, ByVal pYear As Integer) As Double
        Dim djd As Double
        CalcJulian(pDay, pMonth, pYear, djd, "Y")
        Return djd
    End Function

    ' **************************************************************************
    Sub CalcJulian(pJday As Double, pjmonth As Integer, pjyear As Integer,
                    ByRef pDJD As Double, ByRef pClearFlag As String)

        ' routine to determine Julian Date for input gregorian calendar date
        '
        '   pjday    - input day          (whole numbers only)
        '   pjmonth  - input month        (whole numbers only)
        '   pjyear   - input year         (whole numbers only)
        '   N.B. - for jday 'x.5' refers to the mid point of the day.
        '          for BC enter year as:  1BC for 0 , 2BC for -1 etc.
        '   pDJD     - double precison julian day
        '   pFJD     - Full julian date


        Dim nDJDA, nClass, nDJDB, nDJDC As Object, pFJD, nyear, nmonth, nDay As Object

        Dim nB, nFlag As Object

        Dim calcs As New calculatiions


        nDay = pJday
        nmonth = pjmonth
        nyear = pjyear
        nFlag = 0
        pDJD = 0
        pFJD = 0

        ' "N" returns pDJD = 0 without calculating.
        If pClearFlag = "N" Then GoTo myExit

        ' routine begins here ......


        'Adjust year if we are in a BC
        Dim mnth As Object
        Dim myear As Object
        mnth = nmonth
        myear = nyear

        'nDJDA = Term Gregorian calendar correction only
        '  for dates from Oct. 15 1582 onwards
        nDJDA = 0
        nB = 1
        ' A BC year is passed as negative, and -1 maps to 0 because there is no year zero.
        If myear < 0 Then myear = myear + 1
        ' January and February count as months 13 and 14 of the previous year, so the leap day
        ' falls at year end.
        If nmonth < 3 Then
            mnth = nmonth + 12
            myear = myear - 1
        End If

        ' Dates before 1582 Oct 15 keep nDJDA = 0 (Julian calendar).
        If nyear < 1582 Then GoTo L0
        If nyear = 1582 And nmonth < 10 Then GoTo L0
        If nyear = 1582 And nmonth = 10 And nDay < 15 Then GoTo L0

        'do year dependent correction for Gregorian calendar change
        nClass = Int(myear / 100) ' B12
        ' For example, year 2000 gives nClass 20 and a correction of 2 - 20 + 5 = -13.
        nDJDA = 2 - nClass + Int(nClass / 4) ' C12
L0:

        ' Term Julian calendar . . . .
        ' a BC year is passed as a negative number and INT() truncates
        ' towards -infinity, so negative years use the integer function
        If myear < 0 Then
            nDJDB = calcs.CalcITG(365.25 * myear - 0.75, nFlag) - 694025
        Else
            nDJDB = Int(365.25 * myear) - 694025 ' D12
        End If

        ' Term component of month day and year
        nDJDC = Int(30.6001 * (mnth + 1)) ' E12
        ' the 30.6001 multiplier gives an index of month start dates

        'Derived julian day
        pDJD = nDJDA + nDJDB + nDJDC + nDay - 0.5

        ' 2415020 is the Julian day of the 1900 Jan 0.5 origin used above.
        pFJD = pDJD + 2415020

myExit:
    End Sub


    '******************************************************************************
    Sub julday(ByVal pDy As Long, ByVal pMn As Long, ByVal pYr As Long,
               ByRef pDj As Double)

        '   converts from gregorian calender date to
        '   julian day number (beginning of julian period ,JD 0, is
        '   Greenwich mean noon JAN 1 4713 BC),

        '       given year, month, day  - calendar date
        '       returns the julian date
        '       -  good for all years in AD/BC era
        '       -  accepts negative year number (-1 = 1 BC, etc)
        '
        Dim pY, pM As Long, pA, pB, pC, pD As Double
        Dim calcs As New calculatiions

        ' Year zero only raises a message, and the conversion continues.
        If pYr = 0 Then
            messaging.AWBMsg("Year zero passed to julday", "", messaging.msgType.Errors)
        End If

        pM = pMn
        pY = pYr
        pB = 0

        If pY < 1 Then pY += 1       ' adjust for no 'year' 0
        If pMn < 3 Then
            pM = pMn + 12
            pY -= 1
        End If

        ' dates after Oct. 15 1582

        If pYr <= 1582 Then
            If pYr < 1582 Then GoTo L3
            If pYr = 1582 And pMn < 10 Then GoTo L3
            If pYr = 1582 And pMn = 10 And pDy < 5 Then GoTo L3
            ' days 5 -14 of month 10, 1582 represent impossibles
            ' between Oct. 4 and 15 1582
            If pMn > 10 Or pDy >= 15 Then GoTo L10
            ' After the message, the Gregorian correction is still applied.
            messaging.AWBMsg("Impossible date passed to julday", "", messaging.msgType.Errors)
        End If

L10:
        pA = Int(pY / 100)
        pB = 2 - pA + Int(pA / 4)

L3:
        pC = Int(365.25 * pY) - 694025
        If pY < 0 Then
            pC = calcs.FNI(365.25 * pY - 0.75) - 694025
        End If
        pD = Int(30.6001 * (pM + 1))
        pDj = pB + pC + pD + pDy - 0.5

    End Sub

    '****************************************************************************************************************
    '******************************* Routine for converting Local Sidereal Time to Greenwich Mean Time *******************************

    Sub Gtime(ptim As Object, pYr As Integer, pMn As Integer, pDy As Double,
              ByRef pgtm As Double, ByVal psw2 As Integer, ByRef phs As Double,
              ByRef pms As Double, ByRef pss As Double)
        '
        '   converts from local sidereal time to greenwich mean time
        '   note - no longitude correction
        '       given day, month, year - calendar date in GMT at start       ( i.e yesterday GMT)
        '             LST - Local Sidereal time in decimal hours
        '             psw2 <> 1 to get GMT from LST (also returned as hh:mm:ss)
        '             psw2 = 1 returns greenwich Sidereal Time -- (pgtm) in decimal hours
        '       -  good only for current century

        Dim pS0, pT0, ptem, pM, pD As Object
        Dim pSl, pgtmp, posng1 As Object
        Dim pClearFlag As String
        Dim pjd0 As Double
        Dim ptim1, phrs, pmins, psecs As Double
        pM = pMn
        pD = pDy

        pClearFlag = "Y"
        CalcJulian(pDy, pMn, pYr, pjd0, pClearFlag) 'yesterday Julian day

        posng1 = pjd0

        pMn = 1
        pDy = 0
        pClearFlag = "Y"
        ' Day 0 of January is Dec 31 of the previous year, the epoch for the yearly sidereal
        ' constant.
        CalcJulian(pDy, pMn, pYr, pjd0, pClearFlag)
        pT0 = pjd0 / 36525 ' number of julian centuries since Dec, 31 1899
        pS0 = 6.6460656 + (0.051262 + pT0 * 0.00002581) * pT0

        pSl = 2400 * (pT0 - (pYr - 1900) / 100)

        ptem = 24 - pS0 - pSl

        ' 0.0657098 h is the sidereal gain per day, times the days since that epoch.
        pgtmp = (posng1 - pjd0) * 0.0657098 - ptem

        If psw2 <> 1 Then

            If pgtmp < 0 Then pgtmp = pgtmp + 24 ' put GMT in 1 day range

            pgtm = ptim - pgtmp

            If pgtm < 0 Then pgtm = pgtm + 24

            ' option to return hh:mm:ss when converting
            ' from LST to GMT

            pgtm = pgtm * 0.9972695677

            ptim1 = pgtm

            calculatiions.decimalToHMS(ptim1, phrs, pmins, psecs)

            phs = phrs
            pms = pmins
            pss = psecs

            pMn = pM
            pDy = pD
            pjd0 = posng1
        Else
            ' Solar hours are scaled to sidereal and added to the GST at 0h.
            pgtm = ptim * 1.002737908 + pgtmp

            If pgtm > 24 Then pgtm = pgtm - 24

            If pgtm < 0 Then pgtm = pgtm + 24
        End If

    End Sub

    '******************************************************************************
    Sub JDtoCalDate(pJ As Long, pF As Double, ByRef pD As Long, ByRef pM As Long,
                    ByRef py As Long)
        '
        '     Converts Julian day to day , month and year
        '     Input parameters are:
        '      pJ  = Integer portion of the  Julian Day
        '      PF  = Fraction portion of the Julian Day (times decimals only)
        '      pd  = day number  (i.e 22 in 22 Jan 1990)
        '      pm  = month number (i.e 1 for january 1990)
        '      py  = calendar year (i.e 1990 for 22 Jan 1990)
        '         All parameters are 'passed back' evaluated
        '
        Dim pH, nA, nb, nc, nE As Object
        pH = 0
        nb = 1
        ' Julian days begin at noon. Adding 0.5 moves to a midnight-based day and carries a whole
        ' day into pJ.
        pF = pF + 0.5
        If pF < 1 Then GoTo L1
        pF = pF - 1
        pJ = pJ + 1
L1:
        If nb = 1 Then
            ' Gregorian calendar (After Oct 15 1582)
            nA = Int((pJ / 36524.25) - 51.12264)
            nA = (pJ + 1) + nA - Int(nA / 4)
        Else
            ' Julian Calendar
            nA = pJ
        End If

        nb = nA + 1524
        ' 0.3343 is 122.1 / 365.25.
        nc = Int((nb / 365.25) - 0.3343)
        pD = Int(365.25 * nc)
        nE = Int((nb - pD) / 30.61)
        'return day
        pD = nb - pD - Int(30.61 * nE) + pH
        'return month
        pM = nE - 1
        'return year
        py = nc - 4716
        'adjust month and year if year starts in jan.
        If nE > 13.5 Then pM = pM - 12
        ' Months 13 and 14 became January and February, which belong to the next year.
        If pM < 2.5 Then py = py + 1

    End Sub
    Sub lct_to_lst(p_ds As Integer, p_tz As Integer,
                    p_gl As Double, p_dy As Long, p_mn As Long,
                    p_yr As Long, p_tm As Double, ByRef p_ut As Double,
                    ByRef p_sg As Double, ByRef p_tl As Double)

        Dim L_djd As Double
        Dim L_jd As Double
        Dim lDayWrap As Double
        Dim pT As Double
        Dim S_0D As Double
        Dim lGst0 As Double
        Dim SGd As Double
        Dim pwork As Double

        'Get Julian date from day, month year

        julday(p_dy, p_mn, p_yr, L_djd)

        ' Get value at start of day
        L_jd = Int(L_djd - 0.5) + 0.5

        ' julday counts days from 1900 Jan 0.5, and J2000.0 is 36525 days later. So 2000 Jan 1 0h
        ' (36524.5) gives pT of about -0.0000137.
        pT = L_jd / 36525 - 1     'num. of centuries from Ep. J2000.0

        S_0D = pT * (0.0513366 + pT * (0.00002586222 - pT * 0.000000001722))
        SGd = 6.697374558 + 2400 * (pT - (p_yr - 2000.0) / 100) 'GST at beginning of day

        ' adjust to 0 - 24 range

        pwork = S_0D + SGd
        range0to24d(pwork, lDayWrap)
        lGst0 = pwork

        'Now convert from local civil time to universal time
        pwork = p_tm - p_ds - p_tz  'ds-daylight t-time zone

        'make 0-24 range

        range0to24d(pwork, lDayWrap) ' accounting for -ve ut
        p_ut = pwork

        'convert from ut to sidereal time

        ' When UT wrapped past a day boundary, the daily sidereal gain of 0.0657098244 h is added
        ' or removed.
        If lDayWrap = 1 Then lGst0 = lGst0 + 0.0657098244
        If lDayWrap = -1 Then lGst0 = lGst0 - 0.0657098244
        ' 1.002737908 converts solar hours to sidereal hours.
        pwork = p_ut * 1.002737908 + lGst0

        ' convert to 0-24 range
        range0to24d(pwork, lDayWrap)
        p_sg = pwork

        'Convert from sidereal to longitude time
        '(adjust gst to lst)

        pwork = p_sg + p_gl / 15

        'make sure within range

        range0to24d(pwork, lDayWrap)
        p_tl = pwork

    End Sub
    Public Function LastDayinMonth(ByVal Pdate As String) As Integer
        '********************************************************************+++++++++++++
        '*  Date function to return last day in month passed
        '*  This snippet was made to calculate the last day in a month for a specified
        '*  month and year.
        '*********************************************************************+++++++++++++


        Dim nDate As Date
        Dim sErr As String
        Dim nDay As Short
        Dim nMonth As Short
        Dim nYrl As Short

        sErr = ""

        ' An invalid date only raises a message. The calculation below still runs on whatever
        ' nDate holds.
        If Not fieldValidation.utlValidDate(Pdate, nDate, nDay, nMonth, nYrl, sErr) Then
            messaging.AWBMsg(sErr, "Date", messaging.msgType.Errors)
        End If

        ' Calculates last day in month

        LastDayinMonth = Day(DateSerial(Year(nDate), Month(nDate) + 1, 0))

    End Function


    ' ***************************************************************
    Private Sub range0to24d(ByRef px As Double, ByRef pd As Double)
        '****************************************************************************+++++++++++++
        'converts an angle in decimal hours to a continuous range of 0 to 24 hours
        ' inputs - px   angle
        ' outputs - px   angle in the range 0-24
        ' pd = -1 if 24 was added to the angle, +1 if 24 was subtracted, else 0
        '****************************************************************************+++++++++++++

        pd = 0
        While px < 0
            px = px + 24
            pd = -1
        End While

        ' The strict > leaves exactly 24 unchanged, so the result lies in 0-24 inclusive. pd keeps
        ' the last direction applied.
        While px > 24
            px = px - 24
            pd = 1
        End While

    End Sub
End Class
