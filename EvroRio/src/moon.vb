' Computes lunar data with series approximations: the dates of new and full moons across a year,
' the moon's age, distance, ecliptic position and illuminated phase on a date, and moonrise and
' moonset times and azimuths for a site. CalcMoonData is the combined entry point. It runs
' MoonRiseSet, then MoonInfo on a second moon instance, then CalcMoonParams, so the distance
' MoonInfo returns is replaced by the one CalcMoonParams derives from the parallax. CalcMoonParams
' depends on julday and sunCalc, and sunCalc uses anomaly. MoonRiseSet interpolates three moon
' positions with interp. The class holds no state, and every result returns through ByRef
' parameters.
Imports System.Math
Public Class moon
    ''' <summary>
    ''' Steps through 29 points half a synodic month apart, starting from lunation k near the start
    ''' of year Pyr. Even steps get type 0 and odd steps get type 1. Only events whose converted
    ''' calendar year equals Pyr are stored, at index pTotal, which then counts them. The caller
    ''' must size pNewFull and pNewFullType for every match, and at most 29 can be written. Earlier
    ''' contents of the arrays past pTotal are left alone.
    ''' </summary>
    Public Sub MoonNewFullDates(ByVal Pyr As Integer, ByRef pNewFull() As DateTime, ByRef pNewFullType() As Integer, ByRef pTotal As Integer)
        Dim F, FR As Double
        Dim mycal As New calendar
        pTotal = 0 'set total to zero 
        Dim dy As Long
        Dim JDE, JDEm As Double
        Dim nb As Long
        Dim JDE0, x, k As Double
        Dim a As Integer
        Dim m, mp, MR, MPR As Double
        Dim mn As Long
        ' Multiplying by this constant turns the degree sums below into radians for Sin.
        Const kc As Double = 0.017453292519943295
        Dim dt As String
        Dim w1, w2, w3 As Double
        Dim FlagNew As Double = 0.0
        Dim IY As Long = Pyr
        ' Approximate lunation count since 1900, truncated. For Pyr 2000, 100 * 12.3685 = 1236.85,
        ' so k = 1236, which lands before the year starts and lets the loop reach the first events
        ' of the year.
        k = Int((IY - 1900) * 12.3685)
        'Time in centuries from 1900 January 0.5
        w1 = (IY - 1899.5) / 100.0
        w2 = w1 * w1
        w3 = w1 * w1 * w1
        'Mean time of phase
        JDE0 = 2415020.0 + 29.0 * k
        JDEm = 0.0001178 * w2 - 0.000000155 * w3
        JDEm = JDEm + 0.75933 + 0.53058868 * k
        JDEm = JDEm - 0.000837 * w1 - 0.000335 * w2
        nb = nb + Int(JDE)
        JDE = JDE - Int(JDE)
        'Sun's mean anomaly
        m = k * 0.08084821133
        ' Each mean element is a fraction of revolutions per lunation times k. Only the fractional
        ' part is kept, scaled to degrees, and the epoch angle is added.
        m = (360.0 * (m - Int(m))) + 359.2242
        m = m - 0.0000333 * w2
        m = m - 0.00000347 * w3
        'Moon's mean anomaly
        mp = k * 0.07171366128
        mp = (360.0 * (mp - Int(mp))) + 306.0253
        mp = mp + 0.0107306 * w2
        mp = mp + 0.00001236 * w3
        'Moon's argument of lat
        F = k * 0.08519585128
        F = (360.0 * (F - Int(F))) + 21.2964
        F = F - 0.0016528 * w2
        F = F - 0.00000239 * w3
        Dim yr As Long
        For a = 0 To 28    'do loop 29 times
            ' The integer and fractional parts advance together by 14 + 0.765294 = 14.765294 days
            ' per step, which is half of 29.530588.
            nb = JDE0 + (14 * a)
            JDE = JDEm + (0.765294 * a)
            ' x counts lunations in halves. For example, a = 3 gives x = 1.5, so each anomaly
            ' moves by its per-lunation rate times 1.5.
            x = a / 2.0
            MR = (m + (x * 29.10535608)) * kc    'sun's mean anomaly
            MPR = (mp + (x * 385.81691806)) * kc    'moon's mean anomaly
            FR = (F + (x * 390.67050646)) * kc    'moon's arg of latitude
            ' Periodic corrections, in days, applied to the mean time of the phase.
            JDE = JDE - (0.4068 * Sin(MPR))
            JDE = JDE + (0.1734 - 0.000393 * w1) * Sin(MR)
            JDE = JDE + (0.0161 * Sin(2.0 * MPR))
            JDE = JDE + (0.0104 * Sin(2.0 * FR))
            JDE = JDE - (0.0074 * Sin(MR - MPR))
            JDE = JDE - (0.0051 * Sin(MR + MPR))
            JDE = JDE + (0.0021 * Sin(2.0 * MR))
            JDE = JDE + (0.001 * Sin(2.0 * FR - MPR))
            ' Moves any whole days that the corrections pushed into JDE over to nb, so JDE stays a
            ' fraction of a day before the calendar conversion.
            nb = nb + Int(JDE)
            JDE = JDE - Int(JDE)
            Select Case FlagNew
                Case Is = 0
                    mycal.JDtoCalDate(nb, JDE, dy, mn, yr)
                    If yr = Pyr Then
                        'if we are in the right year
                        'work out the date.
                        dt = dy.ToString("00") + "/" + mn.ToString("00") + "/" + yr.ToString("0000")
                        ' Builds the date by formatting and parsing. For example, dy = 5, mn = 3,
                        ' yr = 2024 gives "05/03/2024". The invariant culture keeps the day/month
                        ' order independent of the machine's locale. The result carries no time of
                        ' day.
                        pNewFull(pTotal) = DateTime.ParseExact(dt, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                        pNewFullType(pTotal) = 0
                        pTotal = pTotal + 1 'add one to total 
                    End If
                Case Is = 1
                    mycal.JDtoCalDate(nb, JDE, dy, mn, yr)
                    If yr = Pyr Then
                        'if we are in the right year
                        'work out the date.
                        dt = dy.ToString("00") + "/" + mn.ToString("00") + "/" + yr.ToString("0000")
                        pNewFull(pTotal) = DateTime.ParseExact(dt, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                        pNewFullType(pTotal) = 1
                        pTotal = pTotal + 1 'add one to total                
                    End If
            End Select
            FlagNew = FlagNew + 1
            If FlagNew = 2 Then FlagNew = 0 'done new and full do one more loop
        Next a

    End Sub
    ''' <summary>
    ''' Uses a simpler model than CalcMoonParams. It computes a day number for 0h of the date, then
    ''' reduces four periodic arguments to fractions of a cycle. From these it returns the age in
    ''' days, the distance in earth radii, the ecliptic latitude and the ecliptic longitude in
    ''' degrees.
    ''' </summary>
    Public Sub MoonInfo(ByVal pDy As Integer, ByVal pMn As Integer, ByVal Pyr As Integer, ByRef pAge As Double, ByRef pDistance As Double, ByRef pEclipLat As Double, ByRef pEclipLong As Double)
        Dim AG, DP, DI, IP, JD, IK1, IK2, IK3, LA, LO, mm2, NP As Double
        Dim TPI As Double = 2.0 * PI
        Dim RP, N1 As Double
        ' January and February count as months of the previous year. (12 - 1) / 10 = 1.1 and (12 -
        ' 2) / 10 = 1.0 both truncate to 1, while March gives 0.9, which truncates to 0.
        Dim IY2 As Double = Pyr - Fix((12 - pMn) / 10.0)
        ' Re-indexes months from March. March becomes 0, December becomes 9, January becomes 10
        ' and February becomes 11, so IK2 = Fix(30.6*mm2 + 0.5) gives the days before the month.
        ' For example, January gives Fix(306.5) = 306.
        mm2 = pMn + 9
        If mm2 >= 12 Then
            mm2 = mm2 - 12
        End If
        IK1 = Fix(365.25 * (IY2 + 4712.0))
        IK2 = Fix(30.6 * mm2 + 0.5)
        IK3 = Fix(Int(IY2 / 100.0 + 49.0) * 0.75) - 38.0
        JD = IK1 + IK2 + pDy + 59.0
        ' The century correction IK3 only applies to day numbers after the switch to the Gregorian
        ' calendar.
        If JD > 2299160.0 Then
            JD = JD - IK3
        End If
        'Moon's age
        N1 = (JD - 2451550.1) / 29.530588853
        ' Normalise keeps only the fraction of the current cycle. IP is then the phase fraction,
        ' and 29.53 times it gives the age in days.
        Normalise(N1)
        IP = N1
        AG = IP * 29.53
        IP = IP * TPI
        'Moon's distance in earth radii
        N1 = (JD - 2451562.2) / 27.55454988
        Normalise(N1)
        DP = N1
        DP = DP * TPI
        ' The distance comes from a mean value minus cosine terms in the anomaly angle DP and the
        ' phase angle IP.
        DI = 60.4 - (3.3 * Cos(DP)) - (0.6 * Cos(2.0 * IP - DP)) - (0.5 * Cos(2.0 * IP))
        'Moon's ecliptic latitude
        N1 = (JD - 2451565.2) / 27.212220817
        Normalise(N1)
        NP = N1
        NP = NP * TPI
        ' The latitude swings between -5.1 and +5.1 degrees as the fraction NP runs through its
        ' cycle.
        LA = 5.1 * Sin(NP)
        'Moon's ecliptic longitude
        N1 = (JD - 2451555.8) / 27.321582241
        Normalise(N1)
        RP = N1
        ' The correction terms are added after the fraction is scaled by 360. The longitude can
        ' therefore fall slightly below 0 or above 360.
        LO = 360.0 * RP + 6.3 * Sin(DP) + 1.3 * Sin(2.0 * IP - DP) + 0.7 * Sin(2.0 * IP)
        pAge = AG
        pDistance = DI
        pEclipLat = LA
        pEclipLong = LO
    End Sub
    ''' <summary>
    ''' Runs the three calculations in order. Rise and set come first, from MoonRiseSet. MoonInfo
    ''' then fills the age and a distance, and its latitude and longitude are discarded.
    ''' CalcMoonParams finally fills pPhase and overwrites pDistance. The mean elements it returns
    ''' go into locals and are dropped.
    ''' </summary>
    Public Sub CalcMoonData(ByVal pDy As Integer, ByVal pMn As Integer, ByVal Pyr As Integer, ByVal pTZ As Integer, ByVal pDS As Integer _
                           , ByVal pLatitude As Double, ByVal pLongitude As Double, ByVal pUTime As Double, ByRef pPhase As Double, ByRef pAge As Double, ByRef pDistance As Double, _
                            ByRef pRiseTimeUT As String, ByRef pSetTimeUT As String, ByRef pRiseTimeLocal As String, ByRef pSetTimeLocal As String, ByRef pRiseAz As String _
                            , ByRef pSetAz As String, ByRef pMoonMsg As Integer)

        Dim p1, p2 As Double
        Dim lMoon As New moon
        Dim ms, md, mm, BM, mmm As Double
        MoonRiseSet(pDy, pMn, Pyr, pTZ, pDS, pLatitude, pLongitude, pRiseTimeUT, pSetTimeUT, pRiseTimeLocal, pSetTimeLocal, pRiseAz, pSetAz, pMoonMsg)
        lMoon.MoonInfo(pDy, pMn, Pyr, pAge, pDistance, p1, p2)
        CalcMoonParams(pDy, pMn, Pyr, pUTime, ms, md, mm, BM, mmm, pDistance, pPhase)
    End Sub
    ''' <summary>
    ''' Computes the moon's ecliptic longitude (pMMM) and latitude (pBM), both in radians, from mean
    ''' elements plus perturbation series. It also gets the horizontal parallax (pMM), then the
    ''' distance from the parallax and the illuminated phase. The phase uses the sun's longitude
    ''' from sunCalc. pMS and pMD leave holding the sun's and the moon's mean anomalies in radians.
    ''' </summary>
    Private Sub CalcMoonParams(ByVal pDy As Integer, ByVal pMn As Integer, ByVal Pyr As Integer, ByVal pUTime As Double, ByRef pMS As Double, ByRef pMD As Double, ByRef pMM As Double, ByRef pBM As Double, ByRef pMMM As Double, ByRef pDistance As Double, ByRef pPhase As Double)
        Dim A1, A2 As Double
        Dim CO As Object
        Dim cal As calendar
        Dim calc As calculatiions
        Dim xc, y, JD, E As Double
        Dim E2 As Object
        Dim K, pb, B, del, pa, V, sam As Double
        Dim UTS, RET, sr, ms, TME As Double
        Dim L, ls, F, dia, K2, nd As Double
        Dim K1, x, D, N, MET, ps As Double
        Dim S1, s2 As Object
        Dim s3 As Double
        Dim s4 As Object
        Dim sy, TT, t2, NPS As Double
        Dim TPI As Object
        Dim UT As Object = 0
        Dim beta As Object = 0
        calc = New calculatiions
        cal = New calendar

        julday(pDy, pMn, Pyr, JD)
        ' TT is in centuries. pUTime is in hours, and 2400 * 365.25 = 876600 = 24 * 36525 hours
        ' per century.
        TT = JD / 36525.0 + pUTime / (2400.0 * 365.25)
        t2 = TT * TT
        'Sidereal month
        L = 27.32158213
        'Anomalistic year
        ls = 365.2596407
        'Anomalistic month
        F = 27.55455094
        'Synodic month
        dia = 29.53058868
        'Draconic month
        K2 = 27.21222039
        'Period of the moon's node
        nd = 6798.363307
        MET = JD + pUTime / 24.0
        L = MET / L
        ls = MET / ls
        F = MET / F
        dia = MET / dia
        K2 = MET / K2
        nd = MET / nd
        L = 360.0 * (L - Int(L))
        ls = 360.0 * (ls - Int(ls))
        F = 360.0 * (F - Int(F))
        dia = 360.0 * (dia - Int(dia))
        K2 = 360.0 * (K2 - Int(K2))
        nd = 360.0 * (nd - Int(nd))
        'Moon's mean longitude
        D = 270.434164 + L - (0.001133 - 0.0000019 * TT) * t2
        'Sun's mean anomaly
        pMS = 358.475833 + ls - (0.00015 + 0.0000033 * TT) * t2
        'Moon's mean anomaly
        pMD = 296.104608 + F + (0.009192 + 0.0000144 * TT) * t2
        'Mean elongation of the moon
        K1 = 350.737486 + dia - (0.001436 - 0.0000019 * TT) * t2
        'Moon's argument of latitude
        x = 11.250889 + K2 - (0.003211 + 0.0000003 * TT) * t2
        'Mean longitude moon's ascending node
        N = 259.183275 - nd + (0.002078 + 0.0000022 * TT) * t2
        'Extra terms in lunar longitude
        A1 = calc.DegreesToRads(51.2 + 20.2 * TT)
        S1 = Sin(A1)
        ' These sine terms feed the extra corrections added to several of the mean elements in
        ' 217-221.
        s2 = Sin(calc.DegreesToRads(N))
        A2 = 346.56 + (132.87 - 0.0091731 * TT) * TT
        s3 = 0.003964 * Sin(calc.DegreesToRads(A2))
        CO = calc.DegreesToRads(N + 275.05 - 2.3 * TT)
        s4 = Sin(CO)
        D = D + (0.000233 * S1) + s3 + (0.001964 * s2)
        pMS = pMS - 0.001778 * S1
        pMD = pMD + (0.000817 * S1) + s3 + (0.002541 * s2)
        x = x + s3 - (0.024691 * s2) - (0.004328 * s4)
        K1 = K1 + (0.002011 * S1) + s3 + (0.001964 * s2)
        ' E scales the terms that involve the sun's anomaly pMS, and E2 scales those with 2*pMS.
        E = 1.0 - (0.002495 + 0.00000752 * TT) * TT
        E2 = E * E
        D = calc.DegreesToRads(D)
        pMS = calc.DegreesToRads(pMS)
        N = calc.DegreesToRads(N)
        K1 = calc.DegreesToRads(K1)
        x = calc.DegreesToRads(x)
        pMD = calc.DegreesToRads(pMD)
        '
        'Longitude of the moon
        V = 6.28875 * Sin(pMD) + 1.274018 * Sin(2.0 * K1 - pMD)
        V = V + 0.658309 * Sin(2.0 * K1) + 0.213616 * Sin(2.0 * pMD)
        V = V - E * 0.185596 * Sin(pMS) - 0.114336 * Sin(2.0 * x)
        V = V + 0.058793 * Sin(2.0 * (K1 - pMD))
        V = V + (0.057212 * E * Sin(2.0 * K1 - pMS - pMD)) + (0.05332 * Sin(2.0 * K1 + pMD))
        V = V + (0.045874 * E * Sin(2.0 * K1 - pMS)) + (0.041024 * E * Sin(pMD - pMS))
        V = V - 0.034718 * Sin(K1) - (E * 0.030465 * Sin(pMS + pMD))
        V = V + 0.015326 * Sin(2.0 * (K1 - x)) - 0.012528 * Sin(2.0 * x + pMD)
        V = V - 0.01098 * Sin(2.0 * x - pMD) + 0.010674 * Sin(4.0 * K1 - pMD)
        V = V + 0.010034 * Sin(3.0 * pMD) + 0.008548 * Sin(4.0 * K1 - 2.0 * pMD)
        V = V - (E * 0.00791 * Sin(pMS - pMD + 2.0 * K1)) - (E * 0.006783 * Sin(2.0 * K1 + pMS))
        V = V + 0.005162 * Sin(pMD - K1) + (E * 0.005 * Sin(pMS + K1))
        V = V + 0.003862 * Sin(4.0 * K1) + (E * 0.004049 * Sin(pMD - pMS + 2.0 * K1))
        V = V + 0.003996 * Sin(2.0 * (pMD + K1)) + 0.003665 * Sin(2.0 * K1 - 3.0 * pMD)
        V = V + (E * 0.002695 * Sin(2.0 * pMD - pMS)) + 0.002602 * Sin(pMD - 2.0 * (x + K1))
        V = V + (E * 0.002396 * Sin(2.0 * (K1 - pMD) - pMS)) - 0.002349 * Sin(pMD + K1)
        V = V + (E2 * 0.002249 * Sin(2.0 * (K1 - pMS))) - (E * 0.002125 * Sin(2.0 * pMD + pMS))
        V = V - (E2 * 0.002079 * Sin(2.0 * pMS)) + (E2 * 0.002059 * Sin(2.0 * (K1 - pMS) - pMD))
        V = V - 0.001773 * Sin(pMD + 2.0 * (K1 - x)) - 0.001595 * Sin(2.0 * (x + K1))
        V = V + (E * 0.00122 * Sin(4.0 * K1 - pMS - pMD)) - 0.00111 * Sin(2.0 * (pMD + x))
        V = V + 0.000892 * Sin(pMD - 3.0 * K1) - (E * 0.000811 * Sin(pMS + pMD + 2.0 * K1))
        V = V + (E * 0.000761 * Sin(4.0 * K1 - pMS - 2.0 * pMD))
        V = V + (E2 * 0.000704 * Sin(pMD - 2.0 * (pMS + K1)))
        V = V + (E * 0.000693 * Sin(pMS - 2.0 * (pMD - K1)))
        V = V + (E * 0.000598 * Sin(2.0 * (K1 - x) - pMS))
        V = V + 0.00055 * Sin(pMD + 4.0 * K1) + 0.000538 * Sin(4.0 * pMD)
        V = V + (E * 0.000521 * Sin(4.0 * K1 - pMS)) + 0.000486 * Sin(2.0 * pMD - K1)
        V = V + (E2 * 0.000717 * Sin(pMD - 2.0 * pMS))
        ' D is already in radians, so the longitude sum V is converted before it is added. The two
        ' loops then reduce the result into the range 0 to 2π.
        pMMM = D + calc.DegreesToRads(V)
        TPI = (2.0 * Math.PI)
        While (pMMM) < 0
            pMMM = pMMM + TPI
        End While
        While (pMMM) > TPI
            pMMM = pMMM - TPI
        End While
        'Moon's latitude
        B = 5.128189 * Sin(x) + 0.280606 * Sin(pMD + x)
        B = B + 0.277693 * Sin(pMD - x) + 0.173238 * Sin(2.0 * K1 - x)
        B = B + 0.055413 * Sin(2.0 * K1 + x - pMD) + 0.046272 * Sin(2.0 * K1 - x - pMD)
        B = B + 0.032573 * Sin(2.0 * K1 + x) + 0.017198 * Sin(2.0 * pMD + x)
        B = B + 0.009267 * Sin(2.0 * K1 + pMD - x) + 0.008823 * Sin(2.0 * pMD - x)
        B = B + (E * 0.008247 * Sin(2.0 * K1 - pMS - x)) + 0.004323 * Sin(2.0 * (K1 - pMD) - x)
        B = B + 0.0042 * Sin(2.0 * K1 + x + pMD) + (E * 0.003372 * Sin(x - pMS - 2.0 * K1))
        B = B + (E * 0.002472 * Sin(2.0 * K1 + x - pMS - pMD))
        B = B + (E * 0.002222 * Sin(2.0 * K1 + x - pMS))
        B = B + (E * 0.002072 * Sin(2.0 * K1 - x - pMS - pMD))
        B = B + (E * 0.001877 * Sin(x - pMS + pMD)) + 0.001828 * Sin(4.0 * K1 - x - pMD)
        B = B - (E * 0.001803 * Sin(x + pMS)) - 0.00175 * Sin(3.0 * x)
        B = B + (E * 0.00157 * Sin(pMD - pMS - x)) - 0.001487 * Sin(x + K1)
        B = B - (E * 0.001481 * Sin(x + pMS + pMD)) + (E * 0.001417 * Sin(x - pMS - pMD))
        B = B + (E * 0.00135 * Sin(x - pMS)) + 0.00133 * Sin(x - K1)
        B = B + 0.001106 * Sin(x + 3.0 * pMD) + 0.00102 * Sin(4.0 * K1 - x)
        B = B + 0.000833 * Sin(x + 4.0 * K1 - pMD) + 0.000781 * Sin(pMD - 3.0 * x)
        B = B + 0.00067 * Sin(x + 4.0 * K1 - 2.0 * pMD) + 0.000606 * Sin(2.0 * K1 - 3.0 * x)
        B = B + 0.000597 * Sin(2.0 * (K1 + pMD) - x)
        B = B + (E * 0.000492 * Sin(2.0 * K1 + pMD - pMS - x)) + 0.00045 * Sin(2.0 * (pMD - K1) - x)
        B = B + 0.000439 * Sin(3.0 * pMD - x) + 0.000423 * Sin(x + 2.0 * (K1 + pMD))
        B = B + 0.000422 * Sin(2.0 * K1 - x - 3.0 * pMD) - (E * 0.000367 * Sin(pMS + x + 2.0 * K1 - pMD))
        B = B - (E * 0.000353 * Sin(pMS + x + 2.0 * K1)) + 0.000331 * Sin(x + 4.0 * K1)
        B = B + (E * 0.000317 * Sin(2.0 * K1 + x - pMS + pMD))
        B = B + (E2 * 0.000306 * Sin(2.0 * (K1 - pMS) - x)) - 0.000283 * Sin(pMD + 3.0 * x)
        Dim w1 As Double = 0.0004664 * Cos(N)
        Dim w2 As Object = 0.0000754 * Cos(CO)
        ' The latitude sum, in degrees, is converted to radians and shrunk slightly by two cosine
        ' terms in the node arguments N and CO.
        pBM = calc.DegreesToRads(B) * (1.0 - w1 - w2)
        'Horizontal parallax
        pMM = 0.950724 + 0.051818 * Cos(pMD) + 0.009531 * Cos(2.0 * K1 - pMD)
        pMM = pMM + 0.007843 * Cos(2.0 * K1) + 0.002824 * Cos(2.0 * pMD)
        pMM = pMM + 0.000857 * Cos(2.0 * K1 + pMD) + (E * 0.000533 * Cos(2.0 * K1 - pMS))
        pMM = pMM + (E * 0.000401 * Cos(2.0 * K1 - pMD - pMS))
        pMM = pMM + (E * 0.00032 * Cos(pMD - pMS)) - 0.000271 * Cos(K1)
        pMM = pMM - (E * 0.000264 * Cos(pMS + pMD)) - 0.000198 * Cos(2.0 * x - pMD)
        pMM = pMM + 0.000173 * Cos(3.0 * pMD) + 0.000167 * Cos(4.0 * K1 - pMD)
        pMM = pMM - (E * 0.000111 * Cos(pMS)) + 0.000103 * Cos(4.0 * K1 - 2.0 * pMD)
        pMM = pMM - 0.000084 * Cos(2.0 * pMD - 2.0 * K1) - (E * 0.000083 * Cos(2.0 * K1 + pMS))
        pMM = pMM + 0.000079 * Cos(2.0 * K1 + 2.0 * pMD) + 0.000072 * Cos(4.0 * K1)
        pMM = pMM + (E * 0.000064 * Cos(2.0 * K1 - pMS + pMD)) - (E * 0.000063 * Cos(2.0 * K1 + pMS - pMD))
        pMM = pMM + (E * 0.000041 * Cos(pMS + K1)) + (E * 0.000035 * Cos(2.0 * pMD - pMS))
        pMM = pMM - 0.000033 * Cos(3.0 * pMD - 2.0 * K1) - 0.00003 * Cos(pMD + K1)
        pMM = pMM - 0.000029 * Cos(2.0 * (x - K1)) - (E * 0.000029 * Cos(2.0 * pMD + pMS))
        pMM = pMM + (E2 * 0.000026 * Cos(2.0 * (K1 - pMS))) - 0.000023 * Cos(2.0 * (x - K1) + pMD)
        pMM = pMM + (E * 0.000019 * Cos(4.0 * K1 - pMS - pMD))
        'Convert pMM to radians
        pMM = calc.DegreesToRads(pMM)
        nutat(pDy, pMn, Pyr, UTS, RET)
        'Distance from the horizontal parallax
        ps = 6378.14 / Sin(pMM)
        K = ps / 384401.0
        NPS = 0.5181 / K
        pDistance = Int(ps + 0.5)
        ' The ByRef outputs land in swapped-looking names. The sun's longitude goes into ms, its
        ' radius vector into sr, its mean anomaly into sam and the time in centuries into TME.
        sunCalc(pDy, pMn, Pyr, pUTime, ms, sr, sam, TME)
        'Phase angle and illuminated fraction
        xc = Cos(pMMM - ms) * Cos(beta)
        y = 1.570796327 - calc.InvSine(xc)
        sy = Sin(y)
        del = (0.1468 * sy * (1.0 - 0.0549 * Sin(pMD)))
        del = del / (1.0 - 0.0167 * Sin(pMS))
        ' del is the phase angle: π minus the elongation, less a small correction that depends on
        ' both anomalies.
        del = PI - y - calc.DegreesToRads(del)
        ' Illuminated fraction, between 0 and 1. A phase angle of 0 gives 1 and π gives 0.
        pa = (1.0 + Cos(del)) / 2
        ' Rounds the fraction to three decimals. For example, 0.4567 gives Int(457.2)/1000 =
        ' 0.457.
        pb = Int(pa * 1000.0 + 0.5) / 1000.0
        pPhase = Int(pb * 100) + 0.5
    End Sub

    ''' <summary>
    ''' Solves Kepler's equation E − e·sin E = M by Newton iteration for eccentricity p_ec. It
    ''' returns the eccentric anomaly in p_ae and the true anomaly in p_at, both in radians. The
    ''' loop has no iteration cap and exits only once the residual is below 1e-6.
    ''' </summary>
    Private Sub anomaly(ByVal p_am As Double, ByVal p_ec As Double, ByRef p_at As Double, ByRef p_ae As Double)
        Dim delta, x, tpi As Double
        tpi = 2.0 * PI
        ' Reduces the mean anomaly into the range 0 to 2π. The mean anomaly itself also serves as
        ' the starting guess.
        x = p_am - tpi * Int(p_am / tpi)
        p_ae = x
        Do
            delta = p_ae - p_ec * Sin(p_ae) - x
            If Abs(delta) < 0.000001 Then Exit Do
            ' Newton step: the residual divided by the derivative 1 − e·cos E.
            delta = delta / (1 - p_ec * Cos(p_ae))
            p_ae = p_ae - delta
        Loop
        ' The true anomaly comes from tan(v/2) = sqrt((1+e)/(1−e))·tan(E/2). Because of Atan, the
        ' result lies between −π and π.
        x = (Sqrt((1 + p_ec) / (1 - p_ec)) * Tan(p_ae / 2))
        p_at = 2.0 * Atan(x)
    End Sub

    ''' <summary>
    ''' Computes the sun's longitude p_sr in radians and its radius vector p_rr. It also returns the
    ''' sun's mean anomaly p_am in radians and the time p_t in centuries. The inputs are the date
    ''' and the UT hours.
    ''' </summary>
    Private Sub sunCalc(ByVal p_dy As Long, ByVal p_mn As Long, ByVal p_yr As Long, ByVal p_ut As Double, ByRef p_sr As Double, ByRef p_rr As Double, ByRef p_am As Double, ByRef p_t As Double)
        Dim calc As New calculatiions
        Dim l0, l1, ea, nu, x, l2, l3, l4, ms, mR, JD As Double
        julday(p_dy, p_mn, p_yr, JD)
        ' 876600 is the number of hours in a century (24 * 36525), so p_ut in hours becomes
        ' centuries.
        p_t = (JD) / 36525.0 + p_ut / 876600
        Dim om, ecc, l5, L, m As Double
        Dim t2 As Double = p_t * p_t
        'Compute longitude of sun
        l0 = 100.0021359 * p_t
        ' Each rate times p_t gives revolutions. Only the fractional part, times 360, is kept as
        ' degrees.
        x = 360 * (l0 - Int(l0))
        L = 279.69668 + (0.0003025 * t2) + x
        l0 = 99.99736042 * p_t
        x = 360 * (l0 - Int(l0))
        'Sun's mean anomaly
        m = 358.47583 - ((0.00015 + 0.0000033 * p_t) * t2) + x
        'Eccentricity of earth's orbit
        ecc = 0.01675104 - 0.0000418 * p_t - 0.000000126 * t2
        'Convert mean anomaly to radians
        p_am = calc.DegreesToRads(m)
        'compute E by solving Kepler's equation at t
        anomaly(p_am, ecc, nu, ea)
        'calculate major planet terms
        l0 = 62.55209472 * p_t
        x = 360 * (l0 - Int(l0))
        l1 = calc.DegreesToRads(153.23 + x)
        l0 = 125.1041894 * p_t
        x = 360 * (l0 - Int(l0))
        l2 = calc.DegreesToRads(216.57 + x)
        l0 = 91.56766028 * p_t
        x = 360 * (l0 - Int(l0))
        l3 = calc.DegreesToRads(312.69 + x)
        l0 = 1236.853095 * p_t
        x = 360 * (l0 - Int(l0))
        l4 = calc.DegreesToRads(350.74 - 0.00144 * t2 + x)
        'Calculate major planet sums
        om = calc.DegreesToRads(231.19 + 20.2 * p_t)
        l0 = 183.1353208 * p_t
        x = 360 * (l0 - Int(l0))
        l5 = calc.DegreesToRads(353.4 + x)
        ms = (0.00134 * Cos(l1) + 0.00154 * Cos(l2) + 0.002 * Cos(l3))
        ms = ms + 0.00179 * Sin(l4) + 0.00178 * Sin(om)
        mR = (0.00000543 * Sin(l1) + 0.00001575 * Sin(l2))
        mR = mR + 0.00001627 * Sin(l3) + 0.00003076 * Cos(l4)
        mR = mR + 0.00000927 * Sin(l5)
        ' The true longitude is the true anomaly plus (mean longitude − mean anomaly), plus the
        ' small planetary terms in ms.
        p_sr = nu + calc.DegreesToRads(L - m + ms)
        Dim tpi As Double = (2.0 * Math.PI)
        ' The radius vector follows from the eccentric anomaly, 1 − e·cos E, plus the planetary
        ' terms in mR.
        p_rr = 1.0000002 * (1 - ecc * Cos(ea)) + mR
        While (p_sr) < 0
            p_sr = p_sr + tpi
        End While
        While (p_sr) > tpi
            p_sr = p_sr - tpi
        End While
    End Sub
    ''' <summary>
    ''' Finds moonrise and moonset for one date and site. Three moon positions at 0h, 12h and 24h
    ''' are interpolated to each hour. Each hour is tested for a sign change of the altitude
    ''' function, and the crossing time is solved with a quadratic. The outputs are HH:MM strings in
    ''' UT and local time, azimuths in degrees and a status code in pMoonMsg. Outputs for an event
    ''' that never happens keep their caller values. A second event of the same kind overwrites the
    ''' first.
    ''' </summary>
    Private Sub MoonRiseSet(ByVal pDy As Integer, ByVal pMn As Integer, ByVal Pyr As Integer, ByVal pTZ As Integer, ByVal pDS As Integer _
                           , ByVal pLatitude As Double, ByVal pLongitude As Double, ByRef pRiseTimeUT As String, ByRef pSetTimeUT As String _
                           , ByRef pRiseTimeLocal As String, ByRef pSetTimeLocal As String, ByRef pRiseAz As Single, ByRef pSetAz As Single, ByRef pMoonMsg As Integer)
        Dim PiVal, TPI, PID, TSPD As Object
        Dim DRLT, LNG, ALN, MY, MM, MD, IGREG, IY, JD, SA3, MM3 As Object
        Dim SA As Object = 0
        Dim JY As Object = 0
        Dim JD0, T, GMST, LST, JD1 As Object
        Dim AR, BR, CR, DR, ER, FR, TR, SRA, SD, AUA As Object
        Dim AU, AuR, [AS] As Double
        Dim MPos(3, 3) As Object
        Dim ii As Integer
        Dim NS, S, C, cd, NL, S1, SY1, X, y As Object
        Dim i, N1, F0, F1, F2, mtx, m1, H, h1, hm, PM As Object
        Dim cds As Object = 0
        Dim cds1 As Object = 0
        Dim QQ, a, b, D, ua, TS, MS, TS3, NZ, VZ, zy, ZM As Object
        Dim UT, UR, SC1 As Double
        Dim HR1, MN1 As Long
        Dim Cal As New calendar
        PiVal = PI
        TPI = 2 * PiVal
        PID = PiVal / 180
        ' The sidereal rotation per hour of clock time, in radians: 15 degrees times the
        ' sidereal-to-solar ratio.
        TSPD = 15 * PID * 1.0027379
        ' Init check variable to 0
        pMoonMsg = 0
        DRLT = pLatitude
        LNG = pLongitude
        ALN = 0
        'Convert longitude to fraction of day
        LNG = LNG / 360
        Dim SC As Object = ALN / 24
        MY = Pyr
        MM = pMn
        MD = pDy
        IGREG = 1
        ' IGREG = 1 adds the century correction JY for years from 1582 on. Earlier years use the
        ' plain Julian formula.
        If MY < 1582 Then IGREG = 0
        IY = Int(MD)
        ' For a whole day number, SA is −0.5. It is lifted to 0.5 and JD drops by one, so JD0
        ' refers to 0h UT of the date.
        SA = MD - IY - 0.5
        JD = -Int(7 * (Int((MM + 9) / 12) + MY) / 4)
        If IGREG <> 0 Then
            SA3 = Math.Sign(MM - 9)
            MM3 = Math.Abs(MM - 9)
            JY = Int(MY + SA3 * Int(MM3 / 7))
            JY = -Int((Int(JY / 100) + 1) * 3 / 4)
        End If
        JD = JD + Int(275 * MM / 9) + IY + IGREG * JY
        JD = JD + 1721027 + 2 * IGREG + 367 * MY
        If SA < 0 Then
            SA = SA + 1
            JD = JD - 1
        End If
        ' JD0 is the number of days from JD 2451545. T is the same interval in centuries.
        JD0 = JD - 2451545 + SA
        T = JD0 / 36525
        'Local sidereal time
        GMST = 24110.5 + (8640184.813 * T)
        GMST = GMST + (86636.6 * SC) + (86400 * LNG)
        GMST = GMST / 86400
        GMST = GMST - Int(GMST)
        LST = GMST * 360 * PID
        JD1 = JD0 + SC
        ' Samples the moon at JD1, JD1 + 0.5 and JD1 + 1 day, into rows 1 to 3 of MPos. Row 0 is
        ' unused.
        For ii = 1 To 3
            AR = 0.606434 + 0.03660110129 * JD1
            BR = 0.374897 + 0.03629164709 * JD1
            CR = 0.259091 + 0.0367481952 * JD1
            DR = 0.827362 + 0.03386319198 * JD1
            ER = 0.347343 - 0.00014709391 * JD1
            FR = 0.993126 + 0.0027377785 * JD1
            AR = AR - Int(AR)
            BR = BR - Int(BR)
            CR = CR - Int(CR)
            DR = DR - Int(DR)
            ER = ER - Int(ER)
            FR = FR - Int(FR)
            AR = AR * TPI
            BR = BR * TPI
            CR = CR * TPI
            DR = DR * TPI
            ER = ER * TPI
            FR = FR * TPI
            'Moon's RA, declination and distance
            AU = (0.39558 * Sin(CR + ER))
            AU = AU + (0.082 * Sin(CR))
            AU = AU + (0.03257 * Sin(BR - CR - ER))
            AU = AU + (0.01092 * Sin(BR + CR + ER))
            AU = AU + (0.00666 * Sin(BR - CR))
            AU = AU - (0.00644 * Sin(BR + CR - 2 * DR + ER))
            AU = AU - (0.00331 * Sin(CR - 2 * DR + ER))
            AU = AU - (0.00304 * Sin(CR - 2 * DR))
            AU = AU - (0.0024 * Sin(BR - CR - 2 * DR - ER))
            AU = AU + (0.00226 * Sin(BR + CR))
            AU = AU - (0.00108 * Sin(BR + CR - 2 * DR))
            AU = AU - (0.00079 * Sin(CR - ER))
            AU = AU + (0.00078 * Sin(CR + 2 * DR + ER))
            AuR = 1 - 0.10828 * Cos(BR)
            AuR = AuR - 0.0188 * Cos(BR - 2 * DR)
            AuR = AuR - 0.01479 * Cos(2 * DR)
            AuR = AuR + 0.00181 * Cos(2 * BR - 2 * DR)
            AuR = AuR - 0.00147 * Cos(2 * BR)
            AuR = AuR - 0.00105 * Cos(2 * DR - FR)
            AuR = AuR - 0.00075 * Cos(BR - 2 * DR + FR)
            [AS] = 0.10478 * Sin(BR)
            [AS] = [AS] - 0.04105 * Sin(2 * CR + 2 * ER)
            [AS] = [AS] - 0.0213 * Sin(BR - 2 * DR)
            [AS] = [AS] - 0.01779 * Sin(2 * CR + ER)
            [AS] = [AS] + 0.01774 * Sin(ER)
            [AS] = [AS] + 0.00987 * Sin(2 * DR)
            [AS] = [AS] - 0.00338 * Sin(BR - 2 * CR - 2 * ER)
            [AS] = [AS] - 0.00309 * Sin(FR)
            [AS] = [AS] - 0.0019 * Sin(2 * CR)
            [AS] = [AS] - 0.00144 * Sin(BR + ER)
            [AS] = [AS] - 0.00144 * Sin(BR - 2 * CR - ER)
            [AS] = [AS] - 0.00113 * Sin(BR + 2 * CR + 2 * ER)
            [AS] = [AS] - 0.00094 * Sin(BR - 2 * DR + FR)
            [AS] = [AS] - 0.00092 * Sin(2 * BR - 2 * DR)
            TR = [AS] / Math.Sqrt(AuR - AU * AU)
            ' Atan(TR/Sqrt(1−TR²)) is arcsin(TR), so both the RA offset and the declination come
            ' out between −π/2 and π/2.
            SRA = AR + Math.Atan(TR / Math.Sqrt(1 - TR * TR))
            TR = AU / Math.Sqrt(AuR)
            SD = Math.Atan(TR / Math.Sqrt(1 - TR * TR))
            ' Only the middle sample's AUA is used later, to set the horizon threshold NS.
            AUA = 60.40974 * Math.Sqrt(AuR)
            MPos(ii, 1) = SRA
            MPos(ii, 2) = SD
            MPos(ii, 3) = AUA
            JD1 = JD1 + 0.5
        Next ii
        ' Make sure RAs all lie in the same quadrant
        If MPos(2, 1) <= MPos(1, 1) Then MPos(2, 1) = MPos(2, 1) + TPI
        If MPos(3, 1) <= MPos(2, 1) Then MPos(3, 1) = MPos(3, 1) + TPI
        ' NS is the zenith distance at which the moon counts as risen, and it depends on the
        ' moon's distance. cd = cos(NS) becomes the threshold subtracted in every altitude test.
        NS = PID * (90.567 - 41.685 / MPos(2, 3))
        S = Math.Sin(DRLT * PID)
        C = Math.Cos(DRLT * PID)
        cd = Math.Cos(NS)
        'rise flag
        NL = 0
        'set flag
        S1 = 0
        'Moon's ra
        X = MPos(1, 1)
        'Moon's dec
        y = MPos(1, 2)
        ' Hour i covers the interval from hour i to hour i+1. X and y hold the RA and declination
        ' at the start of the interval, and SA and SY1 hold them at the end.
        For i = 0 To 23
            N1 = (i + 1) / 24
            F0 = MPos(1, 1)
            F1 = MPos(2, 1)
            F2 = MPos(3, 1)
            ' N1 = (i+1)/24 is the fraction of the day at the end of the hour. interp maps it
            ' across the three samples, so 0.5 lands exactly on the middle one.
            SA = interp(F0, F1, F2, N1)
            F0 = MPos(1, 2)
            F1 = MPos(2, 2)
            F2 = MPos(3, 2)
            SY1 = interp(F0, F1, F2, N1)
            mtx = LST + (i * TSPD)
            m1 = mtx + TSPD
            ' Keeps the end RA at or above the start RA within the hour after a wrap.
            If SA < X Then SA = SA + 2 * PiVal
            H = mtx - X
            h1 = m1 - SA
            hm = (h1 + H) / 2
            PM = (SY1 + y) / 2
            If i <= 0 Then
                cds = S * Math.Sin(y) + C * Math.Cos(y) * Math.Cos(H) - cd
            End If
            ' Sine of altitude minus the threshold. It is positive when the moon is above the
            ' rise/set altitude.
            cds1 = S * Math.Sin(SY1) + C * Math.Cos(SY1) * Math.Cos(h1) - cd
            ' A sign change between the start and the end of the hour means a rise (− to +) or a
            ' set (+ to −) inside it.
            If Math.Sign(cds) <> Math.Sign(cds1) Then
                QQ = S * Math.Sin(PM) + C * Math.Cos(PM) * Math.Cos(hm) - cd
                'Is this a rise or set?
                a = 2 * cds1 - 4 * QQ + 2 * cds
                b = 4 * QQ - 3 * cds - cds1
                D = b * b - 4 * a * cds
                If D >= 0 Then
                    D = Math.Sqrt(D)
                    If cds < 0 And cds1 > 0 Then NL = 1 'Moon Rise
                    If cds > 0 And cds1 < 0 Then S1 = 1 'Moon Set
                    ua = (-b + D) / (2 * a)
                    ' If the first root falls outside the hour, the other root is used.
                    If ua > 1 Or ua < 0 Then ua = (-b - D) / (2 * a)
                    ' Adding 1/120 hour (30 seconds) makes the later truncation round to the
                    ' nearest minute. For example, i = 5 and ua = 0.4 give 5.4083, which becomes
                    ' "05:24".
                    TS = i + ua + 1 / 120
                    MS = Int(TS)
                    TS3 = Int((TS - MS) * 60)
                    If cds < 0 And cds1 > 0 Then
                        'Rise in UT
                        pRiseTimeUT = Format(MS, "00") + ":" + Format(TS3, "00")
                        calculatiions.HMStoDecimal(MS, TS3, 0, UT)
                        'Convert to local time
                        UR = Cal.UTtoLocal(UT, pTZ, pDS)
                        calculatiions.decimalToHMS(UR, HR1, MN1, SC1)
                        pRiseTimeLocal = Format(HR1, "00") + ":" + Format(MN1, "00")
                    End If
                    If cds > 0 And cds1 < 0 Then
                        'Set in UT
                        pSetTimeUT = Format(MS, "00") + ":" + Format(TS3, "00")
                        calculatiions.HMStoDecimal(MS, TS3, 0, UT)
                        'Convert to local time
                        UR = Cal.UTtoLocal(UT, pTZ, pDS)
                        calculatiions.decimalToHMS(UR, HR1, MN1, SC1)
                        pSetTimeLocal = Format(HR1, "00") + ":" + Format(MN1, "00")
                    End If
                    ' The hour angle at the crossing is interpolated linearly. Azimuth then comes
                    ' from the mean declination PM.
                    NZ = H + ua * (h1 - H)
                    VZ = -Math.Cos(PM) * Math.Sin(NZ)
                    zy = C * Math.Sin(PM) - S * Math.Cos(PM) * Math.Cos(NZ)
                    ZM = Math.Atan(VZ / zy) / PID
                    ' Atan only covers half a turn, so the sign of zy picks the half. The next two
                    ' lines wrap the result into 0..360 degrees.
                    If zy < 0 Then ZM = ZM + 180
                    If ZM < 0 Then ZM = ZM + 360
                    If ZM > 360 Then ZM = ZM - 360
                    'Azimuths for RISE and SET
                    If cds < 0 And cds1 > 0 Then pRiseAz = ZM
                    If cds > 0 And cds1 < 0 Then pSetAz = ZM
                End If
            End If
            X = SA
            y = SY1
            cds = cds1
        Next i
        'Were moon data returned for Rise and Set
        If NL = 0 And S1 = 0 Then
            If cds1 < 0 Then pMoonMsg = 3
            If cds1 > 0 Then pMoonMsg = 4
        Else
            If NL = 0 Then pMoonMsg = 1
            If S1 = 0 Then pMoonMsg = 2
        End If
    End Sub
    ''' <summary>
    ''' Returns two series in degrees, built from the same mean elements: p_dp, the nutation in
    ''' longitude, and p_d0, the nutation in obliquity. The series coefficients are in seconds of
    ''' arc, and the last lines divide by 3600.
    ''' </summary>
    Private Sub nutat(ByVal p_dy As Long, ByVal p_mn As Long, ByVal p_yr As Long, ByRef p_d0 As Double, ByRef p_dp As Double)
        Dim calc As New calculatiions
        Dim x, D1, LS, sls, JD As Double
        ' finding julian day number
        julday(p_dy, p_mn, p_yr, JD)
        Dim l1, l2, ds, mp, n, s1 As Double
        ' t is centuries counted from the day number that julday returns.
        Dim t As Double = (JD) / 36525.0
        Dim t2 As Double = t * t
        ' sun's mean longitude
        x = 100.0021358 * t
        D1 = 360.0 * (x - Int(x))
        l1 = 279.6967 + 0.000303 * t2 + D1
        ' sun's double mean longitude
        l2 = 2 * calc.DegreesToRads(l1)
        ' moon's mean longitude
        x = 1336.855231 * t
        D1 = 360.0 * (x - Int(x))
        LS = 270.4342 - 0.001133 * t2 + D1
        ' moon's double mean longitude
        sls = 2 * calc.DegreesToRads(LS)
        ' sun's mean anomaly
        x = 99.99736056 * t
        D1 = 360.0 * (x - Int(x))
        ds = 358.4758 - 0.00015 * t2 + D1
        ds = calc.DegreesToRads(ds)
        ' moon's mean anomaly
        x = 1325.552359 * t
        D1 = 360.0 * (x - Int(x))
        mp = 296.1046 + 0.009192 * t2 + D1
        mp = calc.DegreesToRads(mp)
        ' moon's ascending node
        x = 5.372616667 * t
        D1 = 360.0 * (x - Int(x))
        n = 259.1833 + 0.002078 * t2 - D1
        n = calc.DegreesToRads(n)
        ' moon's double ascending node
        s1 = 2 * calc.DegreesToRads(n)
        ' nutation in ecliptic longitude
        p_dp = (-17.2327 - 0.01737 * t) * Sin(n)
        p_dp = p_dp + (-1.2729 - 0.00013 * t) * Sin(l2) + (0.2088) * Sin(s1)
        p_dp = p_dp - (0.2037) * Sin(sls) + (0.1261 - 0.00031 * t) * Sin(ds)
        p_dp = p_dp + (0.0675) * Sin(mp) - (0.0497 - 0.00012 * t) * Sin(l2 + ds)
        p_dp = p_dp - (0.0342) * Sin(sls - n) - (0.0261) * Sin(sls + mp)
        p_dp = p_dp + (0.0214) * Sin(l2 - ds) - (0.0149) * Sin(l2 - sls + mp)
        p_dp = p_dp + (0.0124) * Sin(l2 - n) + (0.0114) * Sin(sls - mp)
        ' in seconds of arc
        p_d0 = (9.21 + 0.00091 * t) * Cos(n)
        p_d0 = p_d0 + (0.5522 - 0.00029 * t) * Cos(l2) - (0.0904) * Cos(s1)
        p_d0 = p_d0 + (0.0884) * Cos(sls) + (0.0216) * Cos(l2 + ds)
        p_d0 = p_d0 + (0.0183) * Cos(sls - n) + (0.0113) * Cos(sls + mp)
        p_d0 = p_d0 - (0.0093) * Cos(l2 - ds) - (0.0066) * Cos(l2 - n)
        'in degrees
        p_dp = p_dp / 3600.0
        p_d0 = p_d0 / 3600.0
    End Sub
    ''' <summary>
    ''' Turns a calendar date into a day count in p_dj that ends in .5, for the time scales used in
    ''' this class. Bad input only posts a message through messaging.AWBMsg, and the calculation
    ''' goes on. For example, 1 March 2000 gives b = −13, c = 730500 − 694025 = 36475, d =
    ''' Int(30.6001*4) = 122, so p_dj = 36584.5.
    ''' </summary>
    Private Sub julday(ByVal p_dy As Long, ByVal p_mn As Long, ByVal p_yr As Long, ByRef p_dj As Double)
        Dim calc As New calculatiions
        ' Check for year zero in calendar
        If p_yr = 0 Then
            messaging.AWBMsg("Year zero passed to julday", "", messaging.msgType.Errors)
        End If
        Dim a, b, c, d As Double
        Dim m As Long = p_mn  'Month (1..12)
        'Year (all years before 'year 0' must be described by -ve numbers
        Dim y As Long = p_yr
        Dim gregorian As Boolean = True
        b = 0
        ' There is no year 0, so negative years are shifted up by one (−1 becomes 0) before the
        ' arithmetic.
        If y < 1 Then
            y = y + 1
        End If
        If p_mn < 3 Then
            'If Jan / Feb move them to month 13 or 14 of the previous year in order
            'for our formula to work properly
            m = p_mn + 12
            y = y - 1
        End If
        'Check whether we are into Gregorian calendar
        If p_yr <= 1582 Then
            If p_yr < 1582 Then
                gregorian = False
            ElseIf p_yr = 1582 And p_mn < 10 Then
                gregorian = False
            ElseIf p_yr = 1582 And p_mn = 10 And p_dy < 5 Then
                gregorian = False
            ElseIf Not (p_mn > 10 Or p_dy >= 15) Then
                'the calendar skips the days from the 5th to the 14th of October 1582
                messaging.AWBMsg("Impossible date passed to julday", "", messaging.msgType.Errors)
            End If
        End If
        ' Dates from 15 October 1582 onward get the Gregorian century correction. Dates from 5 to
        ' 14 October 1582 are reported as impossible but still take this branch.
        If gregorian Then
            'Gregorian calendar correction
            a = Int(y / 100.0)
            b = 2 - a + Int(a / 4.0)
        End If
        c = Int(365.25 * y) - 694025
        'Above formula won't work for BC years, negative numbers are rounded differently
        If y < 0 Then
            c = calc.FNI(365.25 * y - 0.75) - 694025
        End If
        'calculate day of year
        d = Int(30.6001 * (m + 1))
        ' The sum of the century correction, the days from years, the days from months and the day
        ' of the month, minus 0.5.
        p_dj = b + c + d + p_dy - 0.5
    End Sub
    ''' <summary>
    ''' Reduces a cycle count to its fraction in [0, 1). For example, 2.3 gives 0.3, and −0.25 gives
    ''' −0.25 from Fix, plus 1, which is 0.75.
    ''' </summary>
    Private Sub Normalise(ByRef pv As Double)
        'reduce a value to 0<=pv<1
        pv = (pv - Fix(pv))
        If pv < 0 Then pv = pv + 1
    End Sub
    ''' <summary>
    ''' Quadratic interpolation through three equally spaced values. pP = 0 returns pF0, 0.5 returns
    ''' pF1 and 1 returns pF2.
    ''' </summary>
    Private Function interp(ByVal pF0 As Double, ByVal pF1 As Double, ByVal pF2 As Double, ByVal pP As Double) As Double
        Dim a, b, c As Double
        a = pF1 - pF0
        b = pF2 - pF1 - a
        ' For example, pF0 = 1, pF1 = 2, pF2 = 4 gives a = 1 and b = 1. pP = 1 then returns 1 + (2
        ' + 1) = 4.
        c = pF0 + pP * (2.0 * a + b * (2.0 * pP - 1.0))
        Return (c)
    End Function
End Class
