''' <summary>
''' Computes heliocentric and geocentric positions, distances, angular size, phase and magnitude for
''' the eight planets named in CalcPlanetPositions, and stores them with rise and set times in
''' globalVars.planetData. CalcPlanetPositions validates the date, then for each planet calls
''' CalcPlanets on a second instance, converts the returned RA and Dec to parts and passes them to
''' coordinates.RiseSet. CalcPlanets turns the date into a time T and builds mean elements for every
''' planet into Plan. gosub4202 then solves the orbit twice, with per-planet corrections, and
''' gosub1800 rotates the result into RA and Dec. The routines share nearly all their state through
''' class fields, so their order matters: each reads values the previous one left behind.
''' </summary>
Public Class planetsCalc
    ''' <summary>
    ''' Rows 1 to 8 are planets and columns 1 to 9 hold the values derived from lPlanetElements; row
    ''' and column 0 are never filled.
    ''' </summary>
    Dim Plan(10, 10) As Double
    ''' <summary>
    ''' Per-planet angle in radians, rebuilt on each pass of gosub4202 and read across planets by
    ''' the Mercury, Venus and Mars correction routines.
    ''' </summary>
    Dim Mapit(8) As Double
    Dim k As Byte
    Dim nd, pD As Boolean
    Dim A0, A1, A2, A3 As Double ' mean orbital elements
    ''' <summary>
    ''' Filled by InitPlanetElements; row is planet number minus one, and the 23 columns are read in
    ''' order by the k counter in CalcPlanets.
    ''' </summary>
    Dim lPlanetElements(7, 22) As Double ' orbital elements
    Dim GMTHour, GMTMinute, GMTMONTH, GMTDay, GMTYEAR, DJD As Object
    Dim T, aab, B As Double
    ''' <summary>
    ''' Shared fields, so any routine that loops on i or j changes them for the caller; CalcPlanets
    ''' and gosub4202 never nest these loops.
    ''' </summary>
    Dim i, j As Short ' used to look throuh the planet elements
    Dim sw1, xs, xm, xd As Short
    Dim lpd0, X, psi0, rp0, lam, bet, rho0, dpsi, lg, A, ca, Sa, Y, P, radecimal, Q, decdecimal, cy, cel, EL, rho, lpd, F, rsn, pa As Double
    Dim sw3 As Short
    ''' <summary>
    ''' Rounded RA and Dec parts kept after CalcPlanets; the Ra and Declination outputs take the
    ''' unrounded decimal values instead.
    ''' </summary>
    Dim xr, xrm, xrs, xdd, xdm, xds As Short
    ' have to dim pF as object because we could be adding an integer (the result of a CalcRadians), to a double later in the program. If we dim pF as double, we get a conversion
    ' error when we try and assign the sum of the integer and the double to pF. So we are going to lose some precision here, but not much. The variable pF is cumulative only, it is
    ' never placed at the start of any routine in this file, so it only gets assigned its value immediately before it is used. We dim mag as object, and make the same decision.
    Dim pF, Mag, dt As Object
    ''' <summary>
    ''' Pass counter for gosub4202: 1 after the delay-free solution, 2 after the delay-shifted one.
    ''' </summary>
    Dim PASS As Short
    Dim tpi, ma, mas, RE, lsn As Double
    ''' <summary>
    ''' Correction terms filled by the per-planet routines; gosub4202 zeroes them before every pass,
    ''' so a planet with no routine (Pluto) gets none.
    ''' </summary>
    Dim dl, dr, dml, Ds, DM, DA, dhl As Object
    Dim S, nu, RP, lp, om, LO, slo, clo, _
     inc, spsi, psi, cpsi, rpd, ll, sll, cll As Double
    Dim J1, J2, J3, J4 As Double
    Dim J5, J6 As Double
    Dim J7, sj3, cj3, s2j3, c2j3, sj5, cj5, s2j5, sj6, sj7, cj7, s2j7, c2j7, s3j7, c3j7, s4j7, c4j7, c5j7, DP, j8, _
    s2j8, c2j8, s3j8, c3j8, s2j9, c2j9, s3j3, c3j3, s4j3, c4j3, c2j5, s5j7 As Double
    Dim j9 As Double
    Dim sj9, cj9, j10, j11, j12, sj11, cj11, sj4, s2j4, cj4, c2j4, s2j12, c2j12, sj8, cj8 As Double
    Dim t2, ls, ld, ms, MD, nm, tls, tnm, tld As Double
    Dim deps As Object
    ''' <summary>
    ''' Set to 1 after the first gosub1800 call; the obliquity and its sine and cosine are then
    ''' reused for every later call on the same instance.
    ''' </summary>
    Dim flag7 As Short
    Dim flag6 As Object
    Dim eps, eps1, seps, ceps As Double
    Dim sy, ty, cx, sx, sq As Double
    Dim C, epsr, M, ea, DLA, TNU2, B1, c1, d1, e1, H1 As Double
    Sub CalcPlanetPositions(ByVal Pdate As String, _
                                   ByVal pTZ As Integer, _
                                   ByVal pDS As Integer, _
                                   ByVal pLatitude As Double, _
                                   ByVal pLongitude As Double)
        ' Validated day, month and year parts returned by utlValidDate; the rest of the routine
        ' works from these, not from Pdate.
        Dim Pday, Pmonth, pYear As Integer
        ' A separate instance does the work, so its fields (including the flag7 obliquity cache)
        ' start at defaults and persist across the eight planet calls below.
        Dim d As planetsCalc = New planetsCalc
        Dim pdt As coordinates = New coordinates
        Dim gh, HLongitude, HLatitude, GLongitude, GLatitude, mText, l, h, g, pTCD As String
        Dim Ra, Declination, DisEarth, RadiusVector, Elongation, AngularSize, Phase, Magnitude, lDistEarth, lDec, z, zd, tstTime As Double
        Dim lRiseSetErr As Single
        Dim tDate As Date
        Dim bdate, edate As Boolean
        Dim [cDec], cDecHh, cDecMm, cRaHh, cRaMm As Integer
        Dim cDecSs, cRa, cRaSs, riseUTpTime, set_UTr As Double
        Dim msg As String = ""

        mText = ""

        l = ""

        h = ""

        g = ""

        gh = ""

        ' On an invalid date the error is shown and nothing is written to planetData, not even the
        ' Initialize call below.
        If Not fieldValidation.utlValidDate(Pdate, tDate, Pday, Pmonth, pYear, msg) Then
            messaging.AWBMsg(msg, "Date", messaging.msgType.Errors)
            Exit Sub
        End If

        Call globalVars.planetData.Initialize()
        Dim planet As Short

        ' The date is rebuilt as mm/dd/yyyy from the validated parts and passed on in that form.
        gh = Format(Pmonth, "00") & "/" & Format(Pday, "00") & "/" & Format(pYear, "0000")

        globalVars.planetData.pname(1) = "Mercury"
        globalVars.planetData.pname(2) = "Venus"
        globalVars.planetData.pname(3) = "Mars"
        globalVars.planetData.pname(4) = "Jupiter"
        globalVars.planetData.pname(5) = "Saturn"
        globalVars.planetData.pname(6) = "Uranus"
        globalVars.planetData.pname(7) = "Neptune"
        globalVars.planetData.pname(8) = "Pluto"

        ' Planet numbers 1 to 8 match both the pname slots above and the row numbers CalcPlanets
        ' uses in Plan.
        For planet = 1 To 8
            ' The ByRef outputs are positional. mText, l, z, h and g take the heliocentric
            ' strings, the radius and the geocentric strings.
            d.CalcPlanets(gh, "00:00", pLongitude, pTZ, pLatitude, "W", planet, mText, l, z, h, g, lDistEarth, Ra, lDec, AngularSize, zd, Phase, Magnitude, False)

            ' Each planetData array is indexed by the same planet number, so index 1 in every
            ' array refers to Mercury.
            globalVars.planetData.Dec(planet) = lDec ' Declination
            globalVars.planetData.DistAU(planet) = lDistEarth ' DistEarth
            globalVars.planetData.Mag(planet) = Magnitude ' Magnitude
            globalVars.planetData.Phase(planet) = Phase ' Phase
            globalVars.planetData.Ra(planet) = Ra ' Ra
            globalVars.planetData.Size(planet) = AngularSize ' AngularSize
            globalVars.planetData.Elong(planet) = zd ' Elongation
            ' RA and Dec are split into whole parts because RiseSet takes them as separate hour,
            ' minute and second arguments.
            calculatiions.decimalToHMS(globalVars.planetData.Ra(planet), cRaHh, cRaMm, cRaSs) ' radecimal
            calculatiions.decimalToHMS(globalVars.planetData.Dec(planet), cDecHh, cDecMm, cDecSs)
            ' decimalToHMS signs only the degrees; signed minutes keep a Dec of -0 d 38 m south.
            If globalVars.planetData.Dec(planet) < 0 Then cDecMm = -cDecMm
            ' Called with the time-zone and daylight values the caller gave, while CalcPlanets was
            ' given a fixed time of 00:00, so positions are for that hour of the date.
            pdt.RiseSet(pLongitude, "S", gh, pLatitude, pTZ, "N", cRaHh, cRaMm, cRaSs, cDecHh, cDecMm, cDecSs, pDS, lRiseSetErr, riseUTpTime, set_UTr)
            globalVars.planetData.RiseUT(planet) = riseUTpTime
            globalVars.planetData.Set_UT(planet) = set_UTr
        Next planet
    End Sub
    ''' <summary>
    ''' Solves one planet, IP from 1 to 8, for the given date and time and returns strings and
    ''' numbers through ByRef arguments. IP = 0 leaves every output untouched. The heliocentric
    ''' outputs and DisEarth come from the first, delay-free pass of gosub4202; the geocentric ones
    ''' from the second pass.
    ''' </summary>
    Sub CalcPlanets(ByVal Pdate As String, _
                        ByVal Ptime As String, _
                        ByVal Lng As Double, _
                        ByVal Ptz As Integer, _
                        ByVal Platz As Double, _
                        ByVal PWE As String, _
                        ByVal IP As Integer, _
                        ByRef HLongitude As String, _
                        ByRef HLatitude As String, _
                        ByRef RadiusVector As Double, _
                        ByRef GLongitude As String, _
                        ByRef GLatitude As String, _
                        ByRef DisEarth As Double, _
                        ByRef Ra As Double, _
                        ByRef Declination As Double, _
                        ByRef AngularSize As Double, _
                        ByRef Elongation As Double, _
                        ByRef Phase As Double, _
                        ByRef Magnitude As Double, _
                        ByRef edate As Boolean)
        ' Name:	    CalcPlanets
        ' Inputs:	Pdate (As String), Ptime (As String), Lng (As Double), Ptz (As Integer), Platz (As Double), PWE (As String), IP (As Integer), edate (as boolean)
        ' Returns:	HLongitude (As String), HLatitude (As String), RadiusVector (As Double), GLongitude (As String), GLatitude (As String), DisEarth (As Double), Ra (As Double). Declination (As Double), AngularSize (As double), 
        '               Elongation (As Double), Phase (As Double), Magnitude (As Double), edate (As boolean)
        ' Purpose:	Calculates the position of the planets

        Dim calc As calculatiions = New calculatiions

        ' Get the date and convert to julian
        Call calc.ConvertToGMT("N", Pdate, Ptime, Ptz, edate, GMTHour, GMTMinute, GMTMONTH, GMTDay, GMTYEAR, nd, pD)
        ' DJD and T are recomputed from the same GMT fields by gosub2700, gosub1700 and Gosub3300,
        ' so those routines depend on ConvertToGMT having run first here.
        Call calc.CalcJulian(GMTDay, GMTMONTH, GMTYEAR, DJD, "Y")
        ' Arrays are reference types, so although the parameter is ByVal, InitPlanetElements fills
        ' lPlanetElements itself.
        Call InitPlanetElements(lPlanetElements)

        ' T counts DJD in units of 36525 days; every polynomial below is in powers of this T.
        T = DJD / 36525

        ' calculate the fixed planet parameters
        ' earth doesn't go through this loop. This loops finds the heliocentric longitude and latitude of the planet in ecliptic coordinates
        For i = 1 To 8

            ' k walks columns 0 to 22 of the planet's row: 0-3 feed Plan(i,1) and Plan(i,2), then
            ' four groups of four feed Plan(i,3) to Plan(i,6), then 20, 21 and 22 are copied.
            k = 0
            A0 = lPlanetElements(i - 1, k) : k = k + 1
            A1 = lPlanetElements(i - 1, k) : k = k + 1
            A2 = lPlanetElements(i - 1, k) : k = k + 1
            A3 = lPlanetElements(i - 1, k) : k = k + 1
            aab = A1 * T
            ' Keeping only the fractional part of A1*T drops whole turns before scaling by 360, so
            ' large T does not lose precision; e.g. A1*T = 207.6 gives B = 0.6*360 = 216.
            B = 360 * (aab - Int(aab))
            Plan(i, 1) = A0 + B + (A3 * T + A2) * T * T ' find mean anomaly

            ' Brings the angle into the range 0 to 360 inclusive; e.g. 725.3 becomes 365.3 and
            ' then 5.3.
            Do
                If Plan(i, 1) <= 360 Then Exit Do
                Plan(i, 1) = Plan(i, 1) - 360
            Loop

            Do
                If Plan(i, 1) >= 0 Then Exit Do
                Plan(i, 1) = Plan(i, 1) + 360
            Loop

            ' Rate used by gosub4202 as degrees per unit of dt when it shifts Plan(j,1) for the
            ' second pass.
            Plan(i, 2) = A1 * 0.009856263 + (A2 + A3) / 36525

            For j = 3 To 6
                A0 = lPlanetElements(i - 1, k) : k = k + 1
                A1 = lPlanetElements(i - 1, k) : k = k + 1
                A2 = lPlanetElements(i - 1, k) : k = k + 1
                A3 = lPlanetElements(i - 1, k) : k = k + 1
                ' Horner form of A0 + A1*T + A2*T^2 + A3*T^3; zero columns simply drop their
                ' terms.
                Plan(i, j) = ((A3 * T + A2) * T + A1) * T + A0
            Next j

            ' Plan(i,7) scales the orbit radius, Plan(i,8) is divided by the Earth distance for
            ' AngularSize, and Plan(i,9) is the base term of the magnitude formulas.
            Plan(i, 7) = lPlanetElements(i - 1, k) : k = k + 1
            Plan(i, 8) = lPlanetElements(i - 1, k) : k = k + 1
            Plan(i, 9) = lPlanetElements(i - 1, k) : k = k + 1
        Next i

        ' gosub4202 leaves lpd0, psi0, rp0, rho0 (first pass) and lpd, psi, rho, lam, bet (second
        ' pass) in fields read below.
        Call gosub4202(IP)

        If IP = 0 Then
            Exit Sub
        Else
            sw1 = 1
            X = calc.CalcDegrees(lpd0)

            calculatiions.decimalToHMS(X, xd, xm, xs)
            ' Carry for a seconds value of 60 from decimalToHMS; e.g. 12 d 59 m 60 s becomes 12 d
            ' 60 m 0 s here and 13 d 0 m 0 s after the next check.
            If xs = 60 Then
                xm = xm + 1
                xs = 0
            End If

            If xm = 60 Then
                xm = 0
                xd = xd + 1
            End If

            ' Str puts a leading space before non-negative numbers, so each part is
            ' space-separated; Chr(176) is the degree sign and Chr(34) the double quote.
            HLongitude = Str(xd) & Chr(176) & Str(xm) & "'" & Str(xs) & Chr(34)

            X = calc.CalcDegrees(psi0)

            calculatiions.decimalToHMS(X, xd, xm, xs)
            If xs = 60 Then
                xm = xm + 1
                xs = 0
            End If

            If xm = 60 Then
                xm = 0
                xd = xd + 1
            End If

            ' When the value is negative but its whole degrees are 0, e.g. -0.5, Str(0) would lose
            ' the sign, so "-0" is written instead.
            HLatitude = If(X < 0 And xd = 0, "-0", Str(xd)) & Chr(176) & Str(xm) & "'" & Str(xs) & Chr(34)

            ' Format rounds to five decimals as a string, which is then converted back to Double
            ' on assignment; e.g. 1.523688123 becomes 1.52369.
            RadiusVector = Format(rp0, "###.#####")
            ' lam here is the second-pass value before nutation and aberration are applied below,
            ' so GLongitude excludes both while RA and Dec include them.
            X = calc.CalcDegrees(lam)

            calculatiions.decimalToHMS(X, xd, xm, xs)
            If xs = 60 Then
                xm = xm + 1
                xs = 0
            End If

            If xm = 60 Then
                xm = 0
                xd = xd + 1
            End If

            GLongitude = Str(xd) & Chr(176) & Str(xm) & "'" & Str(xs) & Chr(34)

            X = calc.CalcDegrees(bet)

            calculatiions.decimalToHMS(X, xd, xm, xs)
            If xs = 60 Then
                xm = xm + 1
                xs = 0
            End If

            If xm = 60 Then
                xm = 0
                xd = xd + 1
            End If

            GLatitude = If(X < 0 And xd = 0, "-0", Str(xd)) & Chr(176) & Str(xm) & "'" & Str(xs) & Chr(34)

            DisEarth = Format(rho0, "###.#####")
            ' gosub2700 refreshes dpsi; it also overwrites A, B and T, which is why A is
            ' reassigned right after.
            Call gosub2700()
            lam = lam + calc.CalcRadians(dpsi)
            ' A is the angle between lg and lam shifted by pi; the next two lines use its cosine
            ' and sine to nudge lam and bet.
            A = lg + Math.PI - lam
            ca = Math.Cos(A)
            Sa = Math.Sin(A)
            lam = lam - 0.000099387 * ca / Math.Cos(bet)
            bet = bet - 0.000099387 * Sa * Math.Sin(bet)
            X = lam
            Y = bet
            ' sw3 = -1 selects the sign combination in gosub1800 that turns ecliptic X, Y into
            ' equatorial P, Q.
            sw3 = -1
            Call gosub1800()

            ' Dividing the RA angle by 15 turns it into hours, 15 degrees per hour, so radecimal
            ' is in hours.
            X = calc.CalcDegrees(P / 15) ' radecimal in the visual basic code
            radecimal = X
            calculatiions.decimalToHMS(X, xd, xm, xs)

            If xs = 60 Then
                xm = xm + 1
                xs = 0
            End If

            If xm = 60 Then
                xm = 0
                xd = xd + 1
            End If


            ' Ra is the unrounded decimal value; the rounded parts go only to xr, xrm and xrs.
            Ra = X
            xr = xd
            xrm = xm
            xrs = xs

            X = calc.CalcDegrees(Q)
            decdecimal = X

            calculatiions.decimalToHMS(X, xd, xm, xs)

            ' round the seconds
            If xs = 60 Then
                xm = xm + 1
                xs = 0
            End If

            ' round the minutes
            If xm = 60 Then
                xm = 0
                xd = xd + 1
            End If

            Declination = X
            xdd = xd
            xdm = xm
            xds = xs
            ' cy is cos(bet) left by gosub1800, and since lg is lsn plus pi, the minus sign turns
            ' cos(lam - lg) into cos(lam - lsn); Acos then gives an elongation from 0 to 180
            ' degrees.
            cel = -1 * cy * Math.Cos(lam - lg)
            EL = Math.Acos(cel)
            EL = calc.CalcDegrees(EL)
            Elongation = EL
            ' Line 5260 is the end of the segment. Have to create a new buffer, and calculate Distance from Earth, Angular Size, Pgase and Magnitude
            ' which were going to be GoSubs in the Visual version.
            AngularSize = Plan(IP, 8) / rho
            ' Fraction lit from 0 to 1; e.g. lam equal to lpd gives F = 1 and Phase 100, opposite
            ' sides give 0.
            F = 0.5 * (1 + Math.Cos(lam - lpd))
            Phase = F * 100
            ' Law of cosines for the angle at the planet between sun and Earth; e.g. rp0 = 1.5,
            ' rho0 = 0.5, rsn = 1 gives (2.25 + 0.25 - 1)/1.5 = 1, so pa = 0.
            pa = (rp0 ^ 2 + rho0 ^ 2 - rsn ^ 2) / (2 * rp0 * rho0)
            pa = Math.Acos(pa)
            pa = calc.CalcDegrees(pa)
            If IP = 1 Then
                ' Phase term is a cubic in pa/100; e.g. pa = 50 gives 1.9 - 0.6825 + 0.25 = 1.4675
                ' added to the magnitude.
                pF = 3.8 * (pa / 100) - 2.73 * (pa / 100) ^ 2 + 2 * (pa / 100) ^ 3
                ' Each planet except Saturn uses Plan(IP,9) plus five times log10 of the product
                ' of its sun and Earth distances, plus its own phase term.
                Mag = Plan(IP, 9) + 5 * Math.Log10(rp0 * rho0) + pF
            End If
            If IP = 2 Then
                pF = 0.09 * (pa / 100) + 2.39 * (pa / 100) ^ 2 - 0.65 * (pa / 100) ^ 3
                Mag = Plan(IP, 9) + 5 * Math.Log10(rp0 * rho0) + pF
            End If
            If IP = 3 Then
                pF = 0.016 * pa
                Mag = Plan(IP, 9) + 5 * Math.Log10(rp0 * rho0) + pF
            End If
            If IP = 4 Then
                pF = 0.005 * pa
                Mag = Plan(IP, 9) + 5 * Math.Log10(rp0 * rho0) + pF
            End If

            If IP = 5 Then
                ' Saturn ignores Plan(5,9) and pa; dividing a natural log by 2.30259 gives log10,
                ' so this is 5*log10 of the distance product over 0.000174 and root F, offset by
                ' 27.4 and then 1.
                Mag = (5 * Math.Log(rho0 * rp0 / 0.000174 / Math.Sqrt(F))) / 2.30259 - 27.4
                Mag = Mag - 1
            End If

            If IP = 6 Then
                pF = 0.001 * pa
                Mag = Plan(IP, 9) + 5 * Math.Log10(rp0 * rho0) + pF
            End If

            If IP = 7 Then
                pF = 0
                Mag = Plan(IP, 9) + 5 * Math.Log10(rp0 * rho0) + pF
            End If

            If IP = 8 Then
                pF = 0
                Mag = Plan(IP, 9) + 5 * Math.Log10(rp0 * rho0) + pF
            End If

            Magnitude = Mag
        End If
    End Sub
    ''' <summary>
    ''' Solves the orbit of planet IP. Gosub3300 first fixes the sun values, then the L0 to L5 block
    ''' runs twice. The first pass has dt = 0. The second reruns everything with every mean angle
    ''' shifted back by dt times its daily rate, where dt comes from the first pass's distance. The
    ''' first-pass results are saved in the *0 fields, and only the second pass goes on to lam and
    ''' bet. Control uses labels: IP 1 to 3 and 8 go straight to L1, and IP 4 to 7 first build
    ''' correction terms from L2 on.
    ''' </summary>
    Private Sub gosub4202(ByVal IP As Integer)
        Dim calc As calculatiions = New calculatiions()
        ' dt and PASS are fields that keep values between calls, so they must be reset here or the
        ' first pass would be shifted and the loop would stop early.
        dt = 0 : PASS = 0
        If IP = 0 Then
            Exit Sub
        Else
            tpi = 2 * Math.PI ' calculate angles
            Call Gosub3300()
            ' These are copied before the loop because L1 onward reuses ma, S, ea and nu and
            ' Gosub3300's dl and dr; RE and lg then stay fixed for both passes.
            mas = ma : RE = rsn : lg = lsn + Math.PI

L0:         For j = 1 To 8
                ' Plan(j,1) minus Plan(j,3) in degrees, moved back by dt times the rate Plan(j,2),
                ' then converted; on the first pass dt is 0.
                Mapit(j) = calc.CalcRadians(Plan(j, 1) - Plan(j, 3) - dt * Plan(j, 2))
            Next j

            ' Zeroed each pass so that corrections from pass 1 do not add into pass 2, and so that
            ' planets with no routine get none.
            dl = 0 : dr = 0 : dml = 0 : Ds = 0 : DM = 0 : DA = 0 : dhl = 0

            ' IP 1 to 3 fill their corrections and then fall through to L1; none of the GoTo lines
            ' below match them.
            If IP = 1 Then Call gosub4405() ' Mercury
            If IP = 2 Then Call gosub4425() ' Venus
            If IP = 3 Then Call gosub4455() ' Mars
            If IP = 4 Then GoTo L2 ' Jupiter
            If IP = 5 Then GoTo L2 ' Saturn
            If IP = 6 Then GoTo L2 ' Uranus
            If IP = 7 Then GoTo L2 ' Neptune
            If IP = 8 Then GoTo L1 ' Pluto

' The tpi constant is reassigned here because Gosub3300 and gosub1800 also write the shared tpi
' field.
L1:         S = Plan(IP, 4) + Ds : ma = Mapit(IP) + DM : tpi = 6.283185308
            ' Reduces the angle to the range 0 up to 2 pi; e.g. ma = 7 gives Int(7/6.283) = 1 and
            ' M = 0.7168.
            M = ma - tpi * (Int(ma / tpi))
            ea = M

' Newton iteration for ea - S*sin(ea) = M, repeated until the change is under 1e-10; e.g. S = 0.1,
' M = 1 gives ea 1.08896 then 1.08858.
L3:         DLA = ea - S * Math.Sin(ea) - M

            If Math.Abs(DLA) < 0.0000000001 Then GoTo L4

            DLA = DLA / (1 - S * Math.Cos(ea)) : ea = ea - DLA : GoTo L3

' Turns ea into nu through tan(nu/2) = sqrt((1+S)/(1-S))*tan(ea/2); Atan gives nu between -pi and
' pi.
L4:         TNU2 = Math.Sqrt((1 + S) / (1 - S)) * Math.Tan(ea / 2) : nu = 2 * Math.Atan(TNU2)
            ' Conic radius with Plan(IP,7) plus DA; e.g. 1.5, S = 0.1, nu = 0 gives 1.5*0.99/1.1 =
            ' 1.35.
            RP = (Plan(IP, 7) + DA) * (1 - S * S) / (1 + S * Math.Cos(nu))
            ' The dml - DM term is zero for Mars and Venus, whose routines set DM = dml; for
            ' Jupiter to Neptune it leaves the DP/S part.
            lp = calc.CalcDegrees(nu) + Plan(IP, 3) + calc.CalcDegrees(dml - DM)
            lp = calc.CalcRadians(lp)
            om = calc.CalcRadians(Plan(IP, 6)) : LO = lp - om
            slo = Math.Sin(LO) : clo = Math.Cos(LO) : inc = calc.CalcRadians(Plan(IP, 5))
            ' dr is added after the conic step; spsi is the sine of the latitude and Y the
            ' projected sine used for the longitude next.
            RP = RP + dr : spsi = slo * Math.Sin(inc) : Y = slo * Math.Cos(inc)
            psi = Math.Asin(spsi) + dhl : spsi = Math.Sin(psi)
            ' Atan returns only -pi/2 to pi/2, so adding pi when clo is negative restores the
            ' quadrant, and values over tpi are brought back by one turn.
            lpd = Math.Atan(Y / clo) + om + calc.CalcRadians(dl)

            If clo < 0 Then
                lpd = lpd + Math.PI
            End If

            If lpd > tpi Then
                lpd = lpd - tpi
            End If

            ' rpd is the distance projected onto the reference plane; ll is the longitude
            ' difference from lg used by the distance and lam formulas.
            cpsi = Math.Cos(psi) : rpd = RP * cpsi : ll = lpd - lg : PASS = PASS + 1
            ' Law of cosines with latitude; e.g. RE = 1, RP = 1.5, psi = 0, ll = 0 gives 1 + 2.25
            ' - 3 = 0.25, so rho = 0.5.
            rho = RE * RE + RP * RP - 2 * RE * RP * cpsi * Math.Cos(ll)
            ' dt grows with rho and is only used on the next pass, to shift the Mapit angles.
            rho = Math.Sqrt(rho) : dt = rho * 0.005775518

' Only the first, unshifted pass is saved into the *0 fields that CalcPlanets uses for HLongitude,
' HLatitude, RadiusVector and DisEarth.
L5:         If PASS = 1 Then
                lpd0 = lpd : psi0 = psi : rho0 = rho : rp0 = RP
            End If

            If PASS < 2 Then GoTo L0

            sll = Math.Sin(ll) : cll = Math.Cos(ll)

            ' IP 3 and above use one arrangement of the same triangle, Mercury and Venus the
            ' other, whose result is measured from lg plus pi.
            If IP >= 3 Then
                lam = Math.Atan(RE * sll / (rpd - RE * cll)) + lpd
            Else
                lam = Math.Atan(-1 * rpd * sll / (RE - rpd * cll)) + lg + Math.PI
            End If

' Wraps lam into 0 to tpi, one turn at a time, in either direction.
L6:         If lam >= 0 Then GoTo L7 Else lam = lam + tpi : GoTo L6

L7:         If lam <= tpi Then GoTo L8 Else lam = lam - tpi : GoTo L7

L8:         bet = Math.Atan(rpd * spsi * Math.Sin(lam - lpd) / (cpsi * RE * sll))

            Exit Sub

' Entered for Jupiter to Neptune only; J2, J3 and J4 are angles linear in T reduced to 0 up to 2
' pi, and J5 and J6 are fixed combinations of them.
L2:         J1 = (T / 5) + 0.1
            J2 = 4.14473 + 52.9691 * T : J2 = J2 - (Int(J2 / tpi)) * tpi
            J3 = 4.641118 + 21.32991 * T : J3 = J3 - (Int(J3 / tpi)) * tpi
            J4 = 4.250177 + 7.478172 * T : J4 = J4 - (Int(J4 / tpi)) * tpi
            J5 = (5 * J3) - (2 * J2)
            J6 = (2 * J2) - (6 * J3) + (3 * J4)

            If IP = 1 Then GoTo L1
            If IP = 2 Then GoTo L1
            If IP = 3 Then GoTo L1

            If IP = 4 Then GoTo L9
            If IP = 5 Then GoTo L9

            If IP = 6 Then GoTo L13
            If IP = 7 Then GoTo L13
            If IP = 8 Then GoTo L1

' Jupiter and Saturn share these sines and cosines; Saturn then jumps to L10 for its own series.
L9:         J7 = J3 - J2
            sj3 = Math.Sin(J3)
            cj3 = Math.Cos(J3)
            s2j3 = Math.Sin(2 * J3)
            c2j3 = Math.Cos(2 * J3)
            sj5 = Math.Sin(J5)
            cj5 = Math.Cos(J5)
            s2j5 = Math.Sin(2 * J5)
            sj6 = Math.Sin(J6)
            sj7 = Math.Sin(J7)
            cj7 = Math.Cos(J7)
            s2j7 = Math.Sin(2 * J7)
            c2j7 = Math.Cos(2 * J7)
            s3j7 = Math.Sin(3 * J7)
            c3j7 = Math.Cos(3 * J7)
            s4j7 = Math.Sin(4 * J7)
            c4j7 = Math.Cos(4 * J7)
            c5j7 = Math.Cos(5 * J7)

            If IP = 5 Then GoTo L10

            ' Series in degrees with coefficients that drift with J1, converted to radians on the
            ' next line.
            dml = (0.331364 - (0.010281 + 0.004692 * J1) * J1) * sj5 + _
            (0.003228 - (0.064436 - 0.002075 * J1) * J1) * cj5 - _
            (0.003083 + (0.000275 - 0.000489 * J1) * J1) * s2j5 + _
            0.002472 * sj6 + 0.013619 * sj7 + _
            0.018472 * s2j7 + 0.006717 * s3j7 + 0.002775 * s4j7 + _
            0.006417 * s2j7 * sj3 + (0.007275 - 0.001253 * J1) * sj7 * sj3 + _
            0.002439 * s3j7 * sj3 - (0.035681 + 0.001208 * J1) * sj7 * cj3 - _
            0.003767 * c2j7 * sj3 - (0.033839 + 0.001125 * J1) * cj7 * sj3 - 0.004261 * s2j7 * cj3 + _
            (0.001161 * J1 - 0.006333) * cj7 * sj3 + 0.002178 * cj3 - _
            0.006675 * c2j7 * cj3 - 0.002664 * c3j7 * cj3 - 0.002572 * sj7 * s2j3 - _
            0.003567 * s2j7 * s2j3 + 0.002094 * cj7 * c2j3 + 0.003342 * c2j7 * c2j3
            dml = calc.CalcRadians(dml)

            Ds = (3606 + (130 - 43 * J1) * J1) * sj5 + _
            (1289 - 580 * J1) * cj5 - _
            6764 * sj7 * sj3 - _
            1110 * s2j7 * sj3 - _
            224 * s3j7 * sj3 - _
            204 * sj3 + (1284 + 116 * J1) * cj7 * sj3 + _
            188 * c2j7 * sj3 + (1460 + 130 * J1) * sj7 * cj3 + _
            224 * s2j7 * cj3 - 817 * cj3 + 6074 * cj3 * cj7 + _
            992 * c2j7 * cj3 + 508 * c3j7 * cj3 + _
            230 * c4j7 * cj3 + 108 * c5j7 * cj3 - (956 + 73 * J1) * sj7 * s2j3 + _
            448 * s2j7 * s2j3 + _
            137 * s3j7 * s2j3 + (108 * J1 - 997) * cj7 * s2j3 + _
            480 * c2j7 * s2j3 + 148 * c3j7 * s2j3 + _
            (99 * J1 - 956) * sj7 * c2j3 + 490 * s2j7 * c2j3 + _
            158 * s3j7 * c2j3 + 179 * c2j3 + (1024 + 75 * J1) * _
            cj7 * c2j3 - 437 * c2j7 * c2j3 - 132 * c3j7 * c2j3

            ' May have a problem here with GoSub4400.
            ' Check the line 5260 in the BASIC listing on page 209 against the routine GoSub4400 (for mercury)
            ' where the decimal factor is ten... i.e. .0000001
            ' This is different to the decimal factor of .00000001 in the routine in the book.
            Ds = Ds * 0.0000001

            DP = (0.007192 - 0.003147 * J1) * sj5 - _
            0.004344 * sj3 + (J1 * (0.000197 * J1 - 0.000675) - 0.020428) * cj5 + _
            0.034036 * cj7 * sj3 + (0.007269 + 0.000672 * J1) * sj7 * sj3 + _
            0.005614 * c2j7 * sj3 + 0.002964 * c3j7 * sj3 + 0.037761 * sj7 * cj3 + _
            0.006158 * s2j7 * cj3 - 0.006603 * cj7 * cj3 - _
            0.005356 * sj7 * s2j3 + 0.002722 * s2j7 * s2j3 + _
            0.004483 * cj7 * s2j3 - 0.002642 * c2j7 * s2j3 + 0.004403 * sj7 * c2j3 - _
            0.002536 * s2j7 * c2j3 + 0.005547 * cj7 * c2j3 - _
            0.002689 * c2j7 * c2j3

            ' DP in degrees is converted and divided by the eccentricity Plan(IP,4), so DM differs
            ' from dml by that amount.
            DM = dml - calc.CalcRadians(DP) / Plan(IP, 4)

            DA = 205 * cj7 - 263 * cj5 + 693 * c2j7 + _
            312 * c3j7 + 147 * c4j7 + 299 * sj7 * sj3 + _
            181 * c2j7 * sj3 + 204 * s2j7 * cj3 + _
            111 * s3j7 * cj3 - 337 * cj7 * cj3 - 111 * c2j7 * cj3

            DA = DA * 0.000001
            GoTo L1

' Saturn's series needs the extra multiples of J3, J5, J7 and the new angle j8 = J4 - J3.
L10:        s3j3 = Math.Sin(3 * J3)
            c3j3 = Math.Cos(3 * J3)
            s4j3 = Math.Sin(4 * J3)
            c4j3 = Math.Cos(4 * J3)
            c2j5 = Math.Cos(2 * J5)
            s5j7 = Math.Sin(5 * J7)
            j8 = J4 - J3
            s2j8 = Math.Sin(2 * j8)
            c2j8 = Math.Cos(2 * j8)
            s3j8 = Math.Sin(3 * j8)
            c3j8 = Math.Cos(3 * j8)

            dml = 0.007581 * s2j5 - 0.007986 * sj6 - 0.148811 * sj7 - _
            0.040786 * s2j7 - (0.814181 - (0.01815 - 0.016714 * J1) * J1) * sj5 - _
            (0.010497 - (0.160906 - 0.0041 * J1) * _
            J1) * cj5 - 0.015208 * s3j7 - _
            0.006339 * s4j7 - 0.006244 * sj3 - 0.0165 * s2j7 * sj3 + _
            (0.008931 + 0.002728 * J1) * sj7 * sj3 - 0.005775 * s3j7 * sj3 + _
            (0.081344 + 0.003206 * J1) * cj7 * sj3 + 0.015019 * _
            c2j7 * sj3 + (0.085581 + 0.002494 * J1) * sj7 * cj3 + 0.014394 * c2j7 * cj3 + _
            (0.025328 - 0.003117 * J1) * cj7 * cj3 + 0.006319 * _
            c3j7 * cj3 + 0.006369 * sj7 * s2j3 + 0.009156 * s2j7 * s2j3 + _
            0.007525 * s3j8 * s2j3 - 0.005236 * cj7 * c2j3 - _
            0.007736 * c2j7 * c2j3 - 0.007528 * c3j8 * c2j3
            dml = calc.CalcRadians(dml)

            Ds = (-7927 + (2548 + 91 * J1) * J1) * sj5 + _
            (13381 + (1226 - 253 * J1) * J1) * cj5 + _
            (248 - 121 * J1) * s2j5 - (305 + 91 * J1) * _
            c2j5 + 412 * s2j7 + 12415 * sj3 + _
            (390 - 617 * J1) * sj7 * sj3 + (165 - 204 * J1) * _
            s2j7 * sj3 + 26599 * cj7 * sj3 - 4687 * _
            c2j7 * sj3 - 1870 * c3j7 * sj3 - 821 * c4j7 * _
            sj3 - 377 * c5j7 * sj3 + 497 * c2j8 * sj3 + _
            (163 - 611 * J1) * cj3 - 12696 * sj7 * cj3
            ' Continues the same Ds sum; it is split into two statements but is added as one
            ' series before the scaling below.
            Ds = Ds - _
            4200 * s2j7 * cj3 - 1503 * s3j7 * cj3 - _
            619 * s4j7 * cj3 - 268 * s5j7 * cj3 - (282 + _
            1306 * J1) * cj7 * cj3 + (-86 + 230 * J1) * _
            c2j7 * cj3 + 461 * s2j8 * cj3 - 350 * s2j3 + _
            (2211 - 286 * J1) * sj7 * s2j3 - 2208 * s2j7 * s2j3 - _
            568 * s3j7 * s2j3 - 346 * s4j7 * s2j3 - (2780 + _
            222 * J1) * cj7 * s2j3 + (2022 + _
            263 * J1) * c2j7 * s2j3 + 248 * c3j7 * s2j3 + _
            242 * s3j8 * s2j3 + 467 * c3j8 * s2j3 - 490 * c2j3 - _
            (2842 + 279 * J1) * sj7 * c2j3 + (128 + 226 * J1) * _
            s2j7 * c2j3 + 224 * s3j7 * c2j3 + (-1594 + 282 * J1) * _
            cj7 * c2j3 + (2162 - 207 * J1) * c2j7 * c2j3 + _
            561 * c3j7 * c2j3 + 343 * c4j7 * c2j3 + 469 * s3j8 * _
            c2j3 - 242 * c3j8 * c2j3 - 205 * sj7 * s3j3 + _
            262 * s3j7 * s3j3 + 208 * cj7 * c3j3 - 271 * c3j7 * _
            c3j3 - 382 * c3j7 * s4j3 - 376 * s3j7 * c4j3

            ' Page 204, segment 4800
            Ds = Ds * 0.0000001

            DP = (0.077108 + (0.007186 - 0.001533 * J1) * J1) * sj5 - _
            0.007075 * sj7 + (0.045803 - (0.014766 + 0.000536 * J1) * J1) * cj5 - _
            0.072586 * cj3 - 0.075825 * sj7 * sj3 - _
            0.024839 * s2j7 * sj3 - 0.008631 * s3j7 * sj3 - _
            0.150383 * cj7 * cj3 + 0.026897 * c2j7 * cj3 + 0.010053 * _
            c3j7 * cj3 - (0.013597 + 0.001719 * J1) * sj7 * s2j3 + _
            0.011981 * s2j7 * c2j3 - (0.007742 - 0.001517 * J1) * cj7 * s2j3 + _
            (0.013586 - 0.001375 * J1) * c2j7 * s2j3 - (0.013667 - _
            0.001239 * J1) * sj7 * c2j3 + (0.014861 + 0.001136 * _
            J1) * cj7 * c2j3 - (0.013064 + 0.001628 * J1) * c2j7 * c2j3

            DM = dml - calc.CalcRadians(DP) / Plan(IP, 4)

            DA = 572 * sj5 - 1590 * _
            s2j7 * cj3 + 2933 * cj5 - 647 * s3j7 * cj3 + 33629 * _
            cj7 - 344 * s4j7 * cj3 - 3081 * c2j7 + 2885 * cj7 * _
            cj3 - 1423 * c3j7 + (2172 + 102 * J1) * c2j7 * cj3 - _
            671 * c4j7 + 296 * c3j7 * cj3 - 320 * c5j7 - 267 * _
            s2j7 * s2j3 + 1098 * sj3 - 778 * cj7 * s2j3 - 2812 * _
            sj7 * sj3 + 495 * c2j7 * s2j3 + 688 * s2j7 * sj3 + 250 * _
            c3j7 * s2j3 - 393 * s3j7 * sj3 - 856 * sj7 * c2j3 - _
            228 * s4j7 * sj3 + 441 * s2j7 * c2j3 + _
            2138 * cj7 * sj3 + 296 * c2j7 * c2j3 - _
            999 * c2j7 * sj3 + 211 * c3j7 * c2j3 - 642 * _
            c3j7 * sj3 - 427 * sj7 * s3j3 - 325 * c4j7 * sj3 + 398 * _
            s3j7 * s3j3 - 890 * cj3 + 344 * cj7 * c3j3 + 2206 * sj7 * _
            cj3 - 427 * c3j7 * c3j3

            DA = DA * 0.000001

            ' Saturn alone in this group gets a latitude correction, added to psi at L4's next
            ' step.
            dhl = 0.000747 * cj7 * sj3 + 0.001069 * cj7 * cj3 + _
            0.002108 * s2j7 * s2j3 + _
            0.001261 * c2j7 * s2j3 + _
            0.001236 * s2j7 * c2j3 - _
            0.002075 * c2j7 * c2j3
            dhl = calc.CalcRadians(dhl)

            GoTo L1

' Uranus and Neptune share j8 and j9 = 2*j8 - J4; Neptune jumps to L11 for its own terms.
L13:        j8 = 1.46205 + 3.81337 * T : j8 = j8 - Int(j8 / tpi) * tpi
            j9 = 2 * j8 - J4 : sj9 = Math.Sin(j9) : cj9 = Math.Cos(j9)
            s2j9 = Math.Sin(2 * j9) : c2j9 = Math.Cos(2 * j9)

            If IP = 7 Then GoTo L11

            ' Uranus uses differences between J4, J2, J3 and j8 as arguments for its longitude,
            ' latitude and radius corrections.
            j10 = J4 - J2
            j11 = J4 - J3
            j12 = j8 - J4
            dml = (0.864319 - 0.001583 * J1) * sj9 + (0.082222 - _
            0.006833 * J1) * cj9 + 0.036017 * s2j9 - 0.003019 * c2j9 + _
            0.008122 * Math.Sin(J6)
            dml = calc.CalcRadians(dml)

            DP = 0.120303 * sj9 + 0.006197 * s2j9 + (0.019472 - 0.000947 * J1) * cj9
            DM = dml - calc.CalcRadians(DP) / Plan(IP, 4)
            Ds = (163 * J1 - 3349) * sj9 + 20981 * cj9 + 1311 * c2j9
            Ds = Ds * 0.0000001

            DA = -0.003825 * cj9

            dl = (0.010122 - 0.000988 * J1) * Math.Sin(J4 + j11) _
            + (-0.038581 + (0.002031 - 0.00191 * J1) * J1) * Math.Cos(J4 + j11) + (0.034964 - _
            (0.001038 - 0.000868 * J1) * J1) * Math.Cos(2 * J4 + j11) + _
            0.005594 * Math.Sin(J4 + 3 * j12) _
            - 0.014808 * Math.Sin(j10) - 0.005794 * Math.Sin(j11) _
            + 0.002347 * Math.Cos(j11) + 0.009872 * Math.Sin(j12) + _
            0.008803 * Math.Sin(2 * j12) - 0.004308 * Math.Sin(3 * j12)
            sj11 = Math.Sin(j11)
            cj11 = Math.Cos(j11)
            sj4 = Math.Sin(J4)
            cj4 = Math.Cos(J4)
            s2j4 = Math.Sin(2 * J4)
            c2j4 = Math.Cos(2 * J4)

            dhl = (0.000458 * sj11 - 0.000642 * cj11 - 0.000517 * Math.Cos(4 * j12)) * sj4 - _
            (0.000347 * sj11 + 0.000853 * cj11 + 0.000517 * Math.Sin(4 * j11)) * cj4 + _
            0.000403 * (Math.Cos(2 * j12) * s2j4 + Math.Sin(2 * j12) * c2j4)
            dhl = calc.CalcRadians(dhl)

            dr = -25948 + 4985 * Math.Cos(j10) - 1230 * cj4 + 3354 * cj11 + _
            904 * Math.Cos(2 * j12) + 894 * (Math.Cos(j12) - Math.Cos(3 * j12)) + _
            (5795 * cj4 - 1165 * sj4 + 1388 * c2j4) * sj11 + _
            (1351 * cj4 + 5702 * sj4 + 1388 * s2j4) * cj11

            ' dr is added to RP after the conic radius at L1, so this scale puts it in the same
            ' units as Plan(IP,7).
            dr = dr * 0.000001
            GoTo L1

' Neptune measures its angle differences from j8 instead of J4.
L11:        j10 = j8 - J2
            j11 = j8 - J3
            j12 = j8 - J4

            dml = (0.001089 * J1 - 0.589833) * sj9 + (0.004658 * J1 - _
            0.056094) * cj9 - 0.024286 * s2j9
            dml = calc.CalcRadians(dml)

            DP = 0.024039 * sj9 - 0.025303 * cj9 + 0.006206 * s2j9 - _
            0.005992 * c2j9
            DM = dml - calc.CalcRadians(DP) / Plan(IP, 4)

            Ds = 4389 * sj9 + 1129 * s2j9 + 4262 * cj9 + _
            1089 * c2j9

            Ds = Ds * 0.0000001

            DA = 8189 * cj9 - 817 * sj9 + 781 * c2j9
            DA = DA * 0.000001
            s2j12 = Math.Sin(2 * j12) : c2j12 = Math.Cos(2 * j12) : sj8 = Math.Sin(j8) : cj8 = Math.Cos(j8)

            dl = -0.009556 * Math.Sin(j10) - 0.005178 * Math.Sin(j11) + _
            0.002572 * s2j12 - 0.002972 * c2j12 * sj8 - _
            0.002833 * s2j12 * cj8

            dhl = 0.000336 * c2j12 * sj8 + 0.000364 * s2j12 * cj8
            dhl = calc.CalcRadians(dhl)

            dr = -40596 + 4992 * Math.Cos(j10) + _
            2744 * Math.Cos(j11) + 2044 * Math.Cos(j12) + _
            1051 * c2j12

            dr = dr * 0.000001
            GoTo L1
        End If
    End Sub
    ''' <summary>
    ''' Mars corrections from Mapit(2), Mapit(3), Mapit(4) and the saved sun value mas; because DM
    ''' is set equal to dml, the mean-angle shift does not also reach lp.
    ''' </summary>
    Private Sub gosub4455()
        Dim calc As calculatiions = New calculatiions()
        A = 3 * Mapit(4) - 8 * Mapit(3) + 4 * mas : Sa = Math.Sin(A) : ca = Math.Cos(A)
        dml = -1 * (0.01133 * Sa + 0.00933 * ca)
        dml = calc.CalcRadians(dml) : DM = dml
        dl = 0.00705 * Math.Cos(Mapit(4) - Mapit(3) - 0.85448) + 0.00607 * Math.Cos(2 * Mapit(4) - _
       Mapit(3) - 3.2873) + 0.00445 * Math.Cos(2 * Mapit(4) - 2 * Mapit(3) - 3.3492) + 0.00388 * _
       Math.Cos(mas - 2 * Mapit(3) + 0.35771) + 0.00238 * Math.Cos(mas - Mapit(3) + 0.61256) + 0.00204 * _
       Math.Cos(2 * mas - 3 * Mapit(3) + 2.7688) + 0.00177 * Math.Cos(3 * Mapit(3) - Mapit(2) _
       - 1.0053) + 0.00136 * Math.Cos(2 * mas - 4 * Mapit(3) + 2.6894) + 0.00104 *
       Math.Cos(Mapit(4) + 0.30749)
        dr = 0.000053227 * Math.Cos(Mapit(4) - Mapit(3) + 0.717864) + 0.000050989 * Math.Cos(2 * Mapit(4) _
       - 2 * Mapit(3) - 1.77997) + 0.000038278 * Math.Cos(2 * Mapit(4) - _
       Mapit(3) - 1.71617) + 0.000015996 * Math.Cos(mas - Mapit(3) - 0.969618) _
       + 0.000014764 * Math.Cos(2 * mas - 3 * Mapit(3) + 1.19768) + 0.000008966 * _
       Math.Cos(Mapit(4) - 2 * Mapit(3) + 0.761225) + 0.000007914 * _
       Math.Cos(3 * Mapit(4) - 2 * Mapit(3) - 2.43887) + 0.000007004 * _
       Math.Cos(2 * Mapit(4) - 3 * Mapit(3) - 1.79573) + 0.00000662 * Math.Cos(mas - _
       2 * Mapit(3) + 1.97575) + 0.00000493 * Math.Cos(3 * Mapit(4) - 3 * Mapit(3) - 1.33069) _
       + 0.000004693 * Math.Cos(3 * mas - 5 * Mapit(3) + 3.32665) + _
       0.000004571 * Math.Cos(2 * mas - 4 * Mapit(3) + 4.27086) + 0.000004409 * _
       Math.Cos(3 * Mapit(4) - Mapit(3) - 2.02158)
    End Sub
    ''' <summary>
    ''' Venus corrections; dml is a single periodic term in T and, as with Mars, DM takes the same
    ''' value.
    ''' </summary>
    Private Sub gosub4425()
        Dim calc As calculatiions = New calculatiions()
        dml = 0.00077 * Math.Sin(4.1406 + T * 2.6227)
        dml = calc.CalcRadians(dml) : DM = dml

        dl = 0.00313 * Math.Cos(2 * mas - 2 * Mapit(2) - 2.587) + 0.00198 * Math.Cos(3 * mas - 3 * Mapit(2) + 0.044768) + 0.00136 * _
        Math.Cos(mas - Mapit(2) - 2.0788) + 0.00096 * Math.Cos(3 * mas - 2 * Mapit(2) - 2.3721) + 0.00082 * _
        Math.Cos(Mapit(4) - Mapit(2) - 3.6318)

        dr = 0.000022501 * Math.Cos(2 * mas - 2 * Mapit(2) - 1.01592) + 0.000019045 * Math.Cos(3 * mas - 3 * _
       Mapit(2) + 1.61577) + 0.000006887 * Math.Cos(Mapit(4) - Mapit(2) - 2.06106) + 0.000005172 * Math.Cos(mas - Mapit(2) - 0.508065) + _
       0.00000362 * Math.Cos(5 * mas - 4 * Mapit(2) - 1.81877) + 0.000003283 * Math.Cos(4 * mas - _
       4 * Mapit(2) + 1.10851) + 0.000003074 * Math.Cos(2 * Mapit(4) - 2 * Mapit(2) - 0.962846)
    End Sub
    ''' <summary>
    ''' Mercury only gets longitude and radius corrections, so dml and DM stay zero from gosub4202's
    ''' reset.
    ''' </summary>
    Private Sub gosub4405() ' mercury
        dl = 0.00204 * Math.Cos(5 * Mapit(2) - 2 * Mapit(1) + 0.21328) + 0.00103 * Math.Cos(2 * Mapit(2) - Mapit(1) - 2.8046) + _
         0.00091 * Math.Cos(2 * Mapit(4) - Mapit(1) - 0.64582) + 0.00078 * Math.Cos(5 * Mapit(2) - 3 * Mapit(1) + 0.17692)

        dr = 0.000007525 * Math.Cos(2 * Mapit(4) - Mapit(1) + 0.925251) + 0.000006802 * _
        Math.Cos(5 * Mapit(2) - 3 * Mapit(1) - 4.53642) + 0.000005457 * Math.Cos(2 * Mapit(2) _
        - 2 * Mapit(1) - 1.24246) + 0.000003569 * Math.Cos(5 * Mapit(2) - Mapit(1) - 1.35699)
    End Sub
    ''' <summary>
    ''' Turns ecliptic X, Y into P, Q with sw3 choosing the sign; with sw3 = -1, sin Q = sin Y cos e
    ''' + cos Y sin e sin X and tan P = (sin X cos e - tan Y sin e)/cos X.
    ''' </summary>
    Private Sub gosub1800()
        Dim calc As calculatiions = New calculatiions()
        ' this is turning the planet in space by the angle of the earth's orbit around the sun. Not sure if it is in the right place for our program calcs
        If flag7 <> 1 Then
            ' Runs once per instance; eps1 includes deps from gosub2700, and later calls reuse
            ' seps and ceps even if the date changes.
            tpi = 2 * Math.PI
            flag7 = 1

            If flag6 = 0 Then
                deps = 0
            End If

            Call gosub2700()
            Call gosub1700()
            eps1 = calc.CalcRadians(eps + deps) : seps = Math.Sin(eps1) : ceps = Math.Cos(eps1)
        End If

        cy = Math.Cos(Y) : sy = Math.Sin(Y)
        ' Keeps cy nonzero so that ty = sy/cy stays finite when Y is at plus or minus 90 degrees.
        If Math.Abs(cy) < 0.00000000000000000001 Then
            cy = 0.00000000000000000001
        End If

        ty = sy / cy : cx = Math.Cos(X) : sx = Math.Sin(X) : sq = sy * ceps - cy * seps * sx * sw3
        Q = Math.Asin(sq)
        A = sx * ceps + ty * seps * sw3 : P = Math.Atan(A / cx)

        ' Restores the quadrant lost by Atan, then wraps P into 0 to tpi; e.g. A/cx = 1 with cx
        ' negative gives pi/4 + pi.
        If cx < 0 Then
            P = P + Math.PI
        End If

        If P > tpi Then
            P = P - tpi
        End If

        If P < 0 Then
            P = P + tpi
        End If
    End Sub
    ''' <summary>
    ''' Computes the nutation terms dpsi and deps from five angles of T, each reduced with the same
    ''' fractional-turn method as Plan(i,1).
    ''' </summary>
    Private Sub gosub2700()
        ' subroutine to calculate obliquity, sun longitude/latitude
        Dim calc As calculatiions = New calculatiions()
        Call calc.CalcJulian(GMTDay, GMTMONTH, GMTYEAR, DJD, "Y") : T = DJD / 36525 : t2 = T * T
        A = 100.0021358 * T : B = 360 * (A - Int(A)) : ls = 279.6967 + 0.000303 * t2 + B
        A = 1336.855231 * T : B = 360 * (A - Int(A)) : ld = 270.4342 - 0.001133 * t2 + B
        A = 99.99736056 * T : B = 360 * (A - Int(A)) : ms = 358.4758 - 0.00015 * t2 + B
        A = 1325.552359 * T : B = 360 * (A - Int(A)) : MD = 296.1046 + 0.009192 * t2 + B
        A = 5.372616667 * T : B = 360 * (A - Int(A)) : nm = 259.1833 + 0.002078 * t2 - B
        ' The doubled angles are precomputed because several sine terms below use 2*ls and 2*ld.
        tls = 2 * calc.CalcRadians(ls) : nm = calc.CalcRadians(nm) : tnm = 2 * nm
        ms = calc.CalcRadians(ms) : tld = 2 * calc.CalcRadians(ld) : MD = calc.CalcRadians(MD)

        dpsi = (-17.2327 - 0.01737 * T) * Math.Sin(nm) + (-1.2729 - 0.00013 * T) * _
        Math.Sin(tls) + 0.2088 * Math.Sin(tnm) - 0.2037 * Math.Sin(tld) + (0.1261 - _
        0.00031 * T) * Math.Sin(ms) + 0.0675 * Math.Sin(MD) - (0.0497 - 0.00012 * _
        T) * Math.Sin(tls + ms) - 0.0342 * Math.Sin(tld - nm) - 0.0261 * Math.Sin(tld _
        + MD) + 0.0214 * Math.Sin(tls - ms) - 0.0149 * Math.Sin(tls - tld + MD) + 0.0124 * _
        Math.Sin(tls - nm) + 0.0114 * Math.Sin(tld - MD)

        deps = (9.21 + 0.00091 * T) * Math.Cos(nm) + (0.5522 - 0.00029 * T) * Math.Cos(tls) - 0.0904 * _
        Math.Cos(tnm) + 0.0884 * Math.Cos(tld) + 0.0216 * Math.Cos(tls + ms) + 0.0183 * _
        Math.Cos(tld - nm) + 0.0113 * Math.Cos(tld + MD) - 0.0093 * Math.Cos(tls - ms) _
        - 0.0066 * Math.Cos(tls - nm)

        ' Division by 3600 turns the arcsecond sums into degrees, the unit CalcRadians is called
        ' with afterwards.
        dpsi = dpsi / 3600
        deps = deps / 3600
    End Sub
    ''' <summary>
    ''' eps is 23.45229444 minus a cubic in T taken from arcseconds; gosub1800 adds deps to it
    ''' before taking sine and cosine.
    ''' </summary>
    Private Sub gosub1700()
        Dim calc As calculatiions = New calculatiions()
        Call calc.CalcJulian(GMTDay, GMTMONTH, GMTYEAR, DJD, "Y") : T = DJD / 36525 : C = (((-0.00181 * T) + 0.0059) * T + 46.845) * T
        eps = 23.45229444 - C / 3600 : epsr = eps * 0.01745329252
    End Sub
    ''' <summary>
    ''' Sets the sun values gosub4202 needs: ma, ea and nu from a Kepler solve with S, small
    ''' corrections dl and dr from six angles, lsn wrapped into 0 to tpi, and the distance rsn.
    ''' </summary>
    Private Sub Gosub3300()
        Dim calc As calculatiions = New calculatiions()
        Call calc.CalcJulian(GMTDay, GMTMONTH, GMTYEAR, DJD, "Y") : T = DJD / 36525 : t2 = T * T

        A = 100.0021359 * T : B = 360 * (A - Int(A)) : ls = 279.69668 + 0.0003025 * _
        t2 + B : A = 99.99736042 * T : B = 360 * (A - Int(A)) : ms = 358.47583 - (0.00015 _
        + 0.0000033 * T) * t2 + B : S = 0.01675104 - 0.0000418 * T - 0.000000126 * t2 _
        : ma = calc.CalcRadians(ms) : tpi = 6.283185308 : M = ma - tpi * (Int(ma / tpi))

        ea = M
' Same Newton iteration as gosub4202's L3, here with the eccentricity S set just above.
L3:     DLA = ea - S * Math.Sin(ea) - M

        If Math.Abs(DLA) < 0.0000000001 Then GoTo L4
        DLA = DLA / (1 - S * Math.Cos(ea)) : ea = ea - DLA : GoTo L3
L4:     TNU2 = Math.Sqrt((1 + S) / (1 - S)) * Math.Tan(ea / 2) : nu = 2 * Math.Atan(TNU2)
        A = 62.55209472 * T : B = 360 * (A - Int(A)) : A1 = calc.CalcRadians(153.23 + B) : A = 125.1041894 * T : B = 360 * (A - Int(A))
        B1 = calc.CalcRadians(216.57 + B) : A = 91.56766028 * T : B = 360 * (A - Int(A)) : c1 = calc.CalcRadians(312.69 + B)
        A = 1236.853095 * T : B = 360 * (A - Int(A)) : d1 = calc.CalcRadians(350.74 - 0.00144 * t2 + B)
        e1 = calc.CalcRadians(231.19 + 20.2 * T)
        A = 183.1353208 * T : B = 360 * (A - Int(A)) : H1 = calc.CalcRadians(353.4 + B)

        ' this is the correct definitions as per the World Book. Vary with the BASIC calculations, but we will stick with the World Book.
        dl = 0.00134 * Math.Cos(A1) + 0.00154 * Math.Cos(B1) + 0.002 * Math.Cos(c1) + _
        0.00179 * Math.Sin(d1) + 0.00178 * Math.Sin(e1)
        dr = 0.00000543 * Math.Sin(A1) + 0.00001575 * Math.Sin(B1) + 0.00001627 * Math.Sin(c1) _
            + 0.00003076 * Math.Cos(d1) + 0.00000927 * Math.Sin(H1)
        ' dl is in degrees and is added before converting, while nu is already in radians.
        lsn = nu + calc.CalcRadians(ls - ms + dl)
        tpi = 6.283185308
        rsn = 1.0000002 * (1 - S * Math.Cos(ea)) + dr

' Wraps lsn into 0 to tpi one turn at a time; the routine exits once it is in range.
L5:     If lsn >= 0 Then GoTo L6 Else lsn = lsn + tpi : GoTo L5
L6:     If lsn <= tpi Then Exit Sub Else lsn = lsn - tpi : GoTo L6
    End Sub
    ''' <summary>
    ''' Writes the fixed element table: row r is planet r + 1. Each group of four columns is a
    ''' constant followed by coefficients of T, T^2 and T^3, and columns 20 to 22 are single values
    ''' copied into Plan.
    ''' </summary>
    Private Sub InitPlanetElements(ByVal pPlanetElements(,) As Double)
        ' constant values for the ephemeris
        pPlanetElements(0, 0) = 178.179078
        pPlanetElements(0, 1) = 415.2057519
        pPlanetElements(0, 2) = 0.0003011
        ' A zero coefficient removes that power of T from the polynomial built in CalcPlanets.
        pPlanetElements(0, 3) = 0
        pPlanetElements(0, 4) = 75.899697
        pPlanetElements(0, 5) = 1.5554889
        pPlanetElements(0, 6) = 0.0002947
        pPlanetElements(0, 7) = 0
        pPlanetElements(0, 8) = 0.20561421
        pPlanetElements(0, 9) = 0.00002046
        pPlanetElements(0, 10) = -0.00000003
        pPlanetElements(0, 11) = 0
        pPlanetElements(0, 12) = 7.002881
        pPlanetElements(0, 13) = 0.0018608
        pPlanetElements(0, 14) = -0.0000183
        pPlanetElements(0, 15) = 0
        pPlanetElements(0, 16) = 47.145944
        pPlanetElements(0, 17) = 1.1852083
        pPlanetElements(0, 18) = 0.0001739
        pPlanetElements(0, 19) = 0
        pPlanetElements(0, 20) = 0.3870986
        ' Columns 21 and 22 are copied to Plan(i,8) and Plan(i,9), the AngularSize numerator and
        ' the magnitude base term.
        pPlanetElements(0, 21) = 6.72
        pPlanetElements(0, 22) = -0.42
        ' orbital elements for Venus
        pPlanetElements(1, 0) = 342.767053
        pPlanetElements(1, 1) = 162.5533664
        pPlanetElements(1, 2) = 0.0003097
        pPlanetElements(1, 3) = 0
        pPlanetElements(1, 4) = 130.163833
        pPlanetElements(1, 5) = 1.4080361
        pPlanetElements(1, 6) = -0.0009764
        pPlanetElements(1, 7) = 0
        pPlanetElements(1, 8) = 0.00682069
        pPlanetElements(1, 9) = -0.00004774
        pPlanetElements(1, 10) = 0.000000091
        pPlanetElements(1, 11) = 0
        pPlanetElements(1, 12) = 3.393631
        pPlanetElements(1, 13) = 0.0010058
        pPlanetElements(1, 14) = -0.000001
        pPlanetElements(1, 15) = 0
        pPlanetElements(1, 16) = 75.779647
        pPlanetElements(1, 17) = 0.89985
        pPlanetElements(1, 18) = 0.00041
        pPlanetElements(1, 19) = 0
        pPlanetElements(1, 20) = 0.7233316
        pPlanetElements(1, 21) = 16.68
        pPlanetElements(1, 22) = -4.4

        'orbital elements for Mars
        pPlanetElements(2, 0) = 293.737334
        pPlanetElements(2, 1) = 53.17137642
        pPlanetElements(2, 2) = 0.0003107
        pPlanetElements(2, 3) = 0
        pPlanetElements(2, 4) = 334.218203
        pPlanetElements(2, 5) = 1.8407584
        pPlanetElements(2, 6) = 0.0001299
        pPlanetElements(2, 7) = -0.00000119
        pPlanetElements(2, 8) = 0.0933129
        pPlanetElements(2, 9) = 0.000092064
        pPlanetElements(2, 10) = -0.000000077
        pPlanetElements(2, 11) = 0
        pPlanetElements(2, 12) = 1.850333
        pPlanetElements(2, 13) = -0.000675
        pPlanetElements(2, 14) = 0.0000126
        pPlanetElements(2, 15) = 0
        pPlanetElements(2, 16) = 48.786442
        pPlanetElements(2, 17) = 0.7709917
        pPlanetElements(2, 18) = -0.0000014
        pPlanetElements(2, 19) = -0.00000533
        pPlanetElements(2, 20) = 1.5236883
        pPlanetElements(2, 21) = 9.36
        pPlanetElements(2, 22) = -1.52

        ' orbital elements for Jupiter
        pPlanetElements(3, 0) = 238.049257
        pPlanetElements(3, 1) = 8.434172183
        pPlanetElements(3, 2) = 0.0003347
        pPlanetElements(3, 3) = -0.00000165
        pPlanetElements(3, 4) = 12.720972
        pPlanetElements(3, 5) = 1.6099617
        pPlanetElements(3, 6) = 0.00105627
        pPlanetElements(3, 7) = -0.00000343
        pPlanetElements(3, 8) = 0.04833475
        pPlanetElements(3, 9) = 0.00016418
        pPlanetElements(3, 10) = -0.0000004676
        pPlanetElements(3, 11) = -0.0000000017
        pPlanetElements(3, 12) = 1.308736
        pPlanetElements(3, 13) = -0.0056961
        pPlanetElements(3, 14) = 0.0000039
        pPlanetElements(3, 15) = 0
        pPlanetElements(3, 16) = 99.443414
        pPlanetElements(3, 17) = 1.01053
        pPlanetElements(3, 18) = 0.00035222
        pPlanetElements(3, 19) = -0.00000851
        pPlanetElements(3, 20) = 5.202561
        pPlanetElements(3, 21) = 196.74
        pPlanetElements(3, 22) = -9.4

        ' orbital elements for Saturn
        pPlanetElements(4, 0) = 266.564377
        pPlanetElements(4, 1) = 3.398638567
        pPlanetElements(4, 2) = 0.0003245
        pPlanetElements(4, 3) = -0.0000058
        pPlanetElements(4, 4) = 91.098214
        pPlanetElements(4, 5) = 1.9584158
        pPlanetElements(4, 6) = 0.00082636
        pPlanetElements(4, 7) = 0.00000461
        pPlanetElements(4, 8) = 0.05589232
        pPlanetElements(4, 9) = -0.0003455
        pPlanetElements(4, 10) = -0.000000728
        pPlanetElements(4, 11) = 0.00000000074
        pPlanetElements(4, 12) = 2.492519
        pPlanetElements(4, 13) = -0.0039189
        pPlanetElements(4, 14) = -0.00001549
        pPlanetElements(4, 15) = 0.00000004
        pPlanetElements(4, 16) = 112.790414
        pPlanetElements(4, 17) = 0.8731951
        pPlanetElements(4, 18) = -0.00015218
        pPlanetElements(4, 19) = -0.00000531
        pPlanetElements(4, 20) = 9.554747
        pPlanetElements(4, 21) = 165.46
        pPlanetElements(4, 22) = -8.88

        ' orbital elements for Uranus
        pPlanetElements(5, 0) = 244.19747
        pPlanetElements(5, 1) = 1.194065406
        pPlanetElements(5, 2) = 0.000316
        pPlanetElements(5, 3) = -0.0000006
        pPlanetElements(5, 4) = 171.548692
        pPlanetElements(5, 5) = 1.4844328
        pPlanetElements(5, 6) = 0.0002372
        pPlanetElements(5, 7) = -0.00000061
        pPlanetElements(5, 8) = 0.0463444
        pPlanetElements(5, 9) = -0.00002658
        pPlanetElements(5, 10) = 0.000000077
        pPlanetElements(5, 11) = 0
        pPlanetElements(5, 12) = 0.772464
        pPlanetElements(5, 13) = 0.0006253
        pPlanetElements(5, 14) = 0.0000395
        pPlanetElements(5, 15) = 0
        pPlanetElements(5, 16) = 73.477111
        pPlanetElements(5, 17) = 0.4986678
        pPlanetElements(5, 18) = 0.0013117
        pPlanetElements(5, 19) = 0
        pPlanetElements(5, 20) = 19.21814
        pPlanetElements(5, 21) = 70.04
        pPlanetElements(5, 22) = -7.19

        ' Orbital elements for Neptune
        pPlanetElements(6, 0) = 84.457994
        pPlanetElements(6, 1) = 0.6107942056
        pPlanetElements(6, 2) = 0.0003205
        pPlanetElements(6, 3) = -0.0000006
        pPlanetElements(6, 4) = 46.727364
        pPlanetElements(6, 5) = 1.4245744
        pPlanetElements(6, 6) = 0.00039082
        pPlanetElements(6, 7) = -0.000000605
        pPlanetElements(6, 8) = 0.00899704
        pPlanetElements(6, 9) = 0.00000633
        pPlanetElements(6, 10) = -0.000000002
        pPlanetElements(6, 11) = 0
        pPlanetElements(6, 12) = 1.779242
        pPlanetElements(6, 13) = -0.0095436
        pPlanetElements(6, 14) = -0.0000091
        pPlanetElements(6, 15) = 0
        pPlanetElements(6, 16) = 130.681389
        pPlanetElements(6, 17) = 1.098935
        pPlanetElements(6, 18) = 0.00024987
        pPlanetElements(6, 19) = -0.000004718
        pPlanetElements(6, 20) = 30.10957
        pPlanetElements(6, 21) = 67
        pPlanetElements(6, 22) = -6.87

        'most data from Ephemerides of the Major Planets by P. Kenneth Siedelman
        ' Orbital elements for plant 8 , Pluto
        pPlanetElements(7, 0) = 95.3113544
        ' Only the first two columns change with time for this row; the other groups have zero T
        ' terms, so Plan(8,3) to Plan(8,6) stay constant.
        pPlanetElements(7, 1) = 0.3980332167
        pPlanetElements(7, 2) = 0
        pPlanetElements(7, 3) = 0
        pPlanetElements(7, 4) = 224.017
        pPlanetElements(7, 5) = 0
        pPlanetElements(7, 6) = 0
        pPlanetElements(7, 7) = 0
        pPlanetElements(7, 8) = 0.25515
        pPlanetElements(7, 9) = 0
        pPlanetElements(7, 10) = 0
        pPlanetElements(7, 11) = 0
        pPlanetElements(7, 12) = 17.1329
        pPlanetElements(7, 13) = 0
        pPlanetElements(7, 14) = 0
        pPlanetElements(7, 15) = 0
        pPlanetElements(7, 16) = 110.191
        pPlanetElements(7, 17) = 0
        pPlanetElements(7, 18) = 0
        pPlanetElements(7, 19) = 0
        ' Column 20 becomes Plan(8,7), the scale in the conic radius at L1; no corrections are
        ' added to it, since gosub4202 fills none for IP 8.
        pPlanetElements(7, 20) = 39.8151
        pPlanetElements(7, 21) = 8.2
        pPlanetElements(7, 22) = -1
    End Sub
End Class
