Imports System.Math

''' <summary>
''' Apparent positions of Saturn's eight classical moons and the tilt of the ring plane, as seen
''' from the Earth at a UT date and time. Each moon moves on a precessing-free Kepler orbit given
''' by mean elements for epoch J2000 in its Laplace plane; Mimas and Tethys add their mutual
''' resonance libration, and light time is allowed for. Saturn and the Earth come from mean
''' Kepler elements. Inner moons are good to about 0.1 Saturn radius, Titan and Iapetus to about
''' 0.3, Hyperion (strongly perturbed by Titan) to about 3.
''' </summary>
Public Class saturn

    Public Structure SatellitePosition
        ''' <summary>Distance east (+) or west (-) of Saturn's centre, in Saturn equatorial radii.</summary>
        Public X As Double
        ''' <summary>Distance north (+) or south (-) of Saturn's centre, in Saturn equatorial radii.</summary>
        Public Y As Double
        ''' <summary>Orbital angle in degrees from inferior conjunction (0, in front of Saturn);
        ''' 180 is superior conjunction (behind Saturn).</summary>
        Public U As Double
    End Structure

    Public Structure SaturnData
        ''' <summary>0 to 7: Mimas, Enceladus, Tethys, Dione, Rhea, Titan, Hyperion, Iapetus.</summary>
        Public satdata() As SatellitePosition
        ''' <summary>Saturnicentric latitude of the Earth in degrees, i.e. how far the rings are
        ''' opened towards us (+ north face, - south face).</summary>
        Public ringInclination As Double
    End Structure

    Private mData As SaturnData

    Public ReadOnly Property calculatedData As SaturnData
        Get
            Return mData
        End Get
    End Property

    Private Const J2000 As Double = 2451545.0
    Private Const SATURN_RADIUS_KM As Double = 60268.0
    Private Const LIGHT_DAYS_PER_AU As Double = 0.0057755183
    Private Const OBLIQUITY_J2000 As Double = 23.4392911

    ' Mean elements at J2000 for each moon: semi-major axis (km), eccentricity, argument of
    ' periapsis, mean anomaly (degrees), inclination to the Laplace plane, node on it (measured
    ' from the Laplace plane's ascending node on the Earth's equator), mean motion (degrees/day).
    Private Shared ReadOnly mElements As Double(,) = {
        {185539, 0.0196, 332.499, 15.148, 1.574, 173.027, 381.994516},
        {238042, 0.0047, 0.076, 199.686, 0.003, 342.507, 262.7319052},
        {294672, 0.0001, 45.202, 243.197, 1.091, 259.842, 190.6979085},
        {377415, 0.0022, 284.315, 322.232, 0.028, 290.415, 131.5349316},
        {527068, 0.0002, 241.619, 179.781, 0.333, 351.042, 79.6900478},
        {1221865, 0.0288, 180.532, 158.81, 0.306, 28.06, 22.5769768},
        {1500933, 0.0232, 303.178, 82.342, 0.615, 263.847, 16.9199514},
        {3560854, 0.0293, 271.606, 211.289, 8.298, 81.105, 4.5379572}}

    ''' <summary>
    ''' Fills calculatedData for the UT date and time. Day 0 means the last day of the previous
    ''' month. The eight angles after the time are the screen's per-moon starting angles (its hidden
    ''' U0 boxes); the positions come from the orbital elements, so they are not needed.
    ''' </summary>
    Public Sub calcSaturnData(ByVal pDay As Integer, ByVal pMonth As Integer, ByVal pYear As Integer,
                              ByVal pHour As Integer, ByVal pMinute As Integer,
                              ByVal pMimasU0 As Double, ByVal pEnceladusU0 As Double, ByVal pTethysU0 As Double,
                              ByVal pDioneU0 As Double, ByVal pRheaU0 As Double, ByVal pTitanU0 As Double,
                              ByVal pHyperionU0 As Double, ByVal pIapetusU0 As Double)
        Dim jd As Double = New Calendar().JulianIAUDate(pDay + (pHour + pMinute / 60.0) / 24, pMonth, pYear) + 2415020
        Dim centuries As Double = (jd - J2000) / 36525

        ' Geocentric direction of Saturn in equatorial J2000 coordinates.
        Dim earth() As Double = HeliocentricEcliptic(1.00000261, 0.00000562, 0.01671123, -0.00004392, -0.00001531, -0.01294668,
                                                     100.46457166, 35999.37244981, 102.93768193, 0.32327364, 0, 0, centuries)
        Dim sat() As Double = HeliocentricEcliptic(9.53667594, -0.0012506, 0.05386179, -0.00050991, 2.48599187, 0.00193609,
                                                   49.95424423, 1222.49362201, 92.59887831, -0.41897216, 113.66242448, -0.28867794, centuries)
        Dim geo() As Double = EclipticToEquatorial(New Double() {sat(0) - earth(0), sat(1) - earth(1), sat(2) - earth(2)})
        Dim distanceAU As Double = Norm(geo)
        Dim lineOfSight() As Double = Scale(geo, 1 / distanceAU)
        Dim east() As Double = Unit(Cross(New Double() {0, 0, 1}, lineOfSight))
        Dim north() As Double = Cross(lineOfSight, east)

        Dim saturnPole() As Double = FromRaDec(40.589, 83.537)
        Dim iapetusPole() As Double = FromRaDec(284.715, 78.749)

        mData.satdata = New SatellitePosition(7) {}
        mData.ringInclination = RadToDeg(Asin(-Dot(saturnPole, lineOfSight)))

        ' The moons are seen where they were when the light left them.
        Dim days As Double = jd - distanceAU * LIGHT_DAYS_PER_AU - J2000
        Dim libration As Double = DegToRad(5.095 * ((jd - 2433282.423) / 365.25 + 1950.0 - 1866.39))

        For moon As Integer = 0 To 7
            Dim meanAnomaly As Double = mElements(moon, 3) + mElements(moon, 6) * days
            If moon = 0 Then meanAnomaly += -43.57 * Sin(libration) - 0.72 * Sin(3 * libration) - 0.02144 * Sin(5 * libration)
            If moon = 2 Then meanAnomaly += 2.063 * Sin(libration) + 0.03409 * Sin(3 * libration) + 0.001015 * Sin(5 * libration)
            Dim position() As Double = MoonPosition(moon, meanAnomaly, If(moon = 7, iapetusPole, saturnPole))

            mData.satdata(moon).X = Dot(position, east)
            mData.satdata(moon).Y = Dot(position, north)
            mData.satdata(moon).U = Range360(RadToDeg(Atan2(-Dot(position, east), -Dot(position, lineOfSight))))
        Next
    End Sub

    ''' <summary>
    ''' Saturnicentric position of a moon in equatorial J2000 axes, in Saturn radii.
    ''' </summary>
    Private Function MoonPosition(ByVal pMoon As Integer, ByVal pMeanAnomaly As Double, ByVal pLaplacePole() As Double) As Double()
        Dim e As Double = mElements(pMoon, 1)
        Dim m As Double = DegToRad(pMeanAnomaly)
        Dim ecc As Double = m
        For i As Integer = 1 To 8
            ecc -= (ecc - e * Sin(ecc) - m) / (1 - e * Cos(ecc))
        Next
        Dim trueAnomaly As Double = 2 * Atan2(Sqrt(1 + e) * Sin(ecc / 2), Sqrt(1 - e) * Cos(ecc / 2))
        Dim radius As Double = mElements(pMoon, 0) / SATURN_RADIUS_KM * (1 - e * Cos(ecc))

        ' Node of the orbit on the Laplace plane, counted from that plane's node on the equator.
        Dim planeNode() As Double = Unit(Cross(New Double() {0, 0, 1}, pLaplacePole))
        Dim planeQuadrature() As Double = Cross(pLaplacePole, planeNode)
        Dim node As Double = DegToRad(mElements(pMoon, 5))
        Dim nodeDir() As Double = Add(Scale(planeNode, Cos(node)), Scale(planeQuadrature, Sin(node)))
        Dim incl As Double = DegToRad(mElements(pMoon, 4))
        Dim orbitPole() As Double = Add(Scale(pLaplacePole, Cos(incl)), Scale(Cross(pLaplacePole, nodeDir), -Sin(incl)))
        Dim argument As Double = DegToRad(mElements(pMoon, 2)) + trueAnomaly
        Return Scale(Add(Scale(nodeDir, Cos(argument)), Scale(Cross(orbitPole, nodeDir), Sin(argument))), radius)
    End Function

    ''' <summary>
    ''' Heliocentric ecliptic J2000 position (AU) from mean elements and their rates per century:
    ''' semi-major axis, eccentricity, inclination, mean longitude, longitude of perihelion, node.
    ''' </summary>
    Private Function HeliocentricEcliptic(ByVal a0 As Double, ByVal a1 As Double, ByVal e0 As Double, ByVal e1 As Double,
                                          ByVal i0 As Double, ByVal i1 As Double, ByVal l0 As Double, ByVal l1 As Double,
                                          ByVal w0 As Double, ByVal w1 As Double, ByVal n0 As Double, ByVal n1 As Double,
                                          ByVal pCenturies As Double) As Double()
        Dim a As Double = a0 + a1 * pCenturies
        Dim e As Double = e0 + e1 * pCenturies
        Dim incl As Double = DegToRad(i0 + i1 * pCenturies)
        Dim perihelion As Double = w0 + w1 * pCenturies
        Dim node As Double = DegToRad(n0 + n1 * pCenturies)
        Dim m As Double = DegToRad(Range360(l0 + l1 * pCenturies - perihelion))
        Dim ecc As Double = m
        For i As Integer = 1 To 8
            ecc -= (ecc - e * Sin(ecc) - m) / (1 - e * Cos(ecc))
        Next
        Dim xp As Double = a * (Cos(ecc) - e)
        Dim yp As Double = a * Sqrt(1 - e * e) * Sin(ecc)
        Dim w As Double = DegToRad(perihelion) - node
        Return New Double() {
            (Cos(w) * Cos(node) - Sin(w) * Sin(node) * Cos(incl)) * xp + (-Sin(w) * Cos(node) - Cos(w) * Sin(node) * Cos(incl)) * yp,
            (Cos(w) * Sin(node) + Sin(w) * Cos(node) * Cos(incl)) * xp + (-Sin(w) * Sin(node) + Cos(w) * Cos(node) * Cos(incl)) * yp,
            Sin(w) * Sin(incl) * xp + Cos(w) * Sin(incl) * yp}
    End Function

    Private Shared Function EclipticToEquatorial(ByVal v() As Double) As Double()
        Dim eps As Double = DegToRad(OBLIQUITY_J2000)
        Return New Double() {v(0), v(1) * Cos(eps) - v(2) * Sin(eps), v(1) * Sin(eps) + v(2) * Cos(eps)}
    End Function

    Private Shared Function FromRaDec(ByVal pRaDeg As Double, ByVal pDecDeg As Double) As Double()
        Dim ra As Double = DegToRad(pRaDeg), dec As Double = DegToRad(pDecDeg)
        Return New Double() {Cos(dec) * Cos(ra), Cos(dec) * Sin(ra), Sin(dec)}
    End Function

    Private Shared Function Cross(ByVal a() As Double, ByVal b() As Double) As Double()
        Return New Double() {a(1) * b(2) - a(2) * b(1), a(2) * b(0) - a(0) * b(2), a(0) * b(1) - a(1) * b(0)}
    End Function

    Private Shared Function Dot(ByVal a() As Double, ByVal b() As Double) As Double
        Return a(0) * b(0) + a(1) * b(1) + a(2) * b(2)
    End Function

    Private Shared Function Add(ByVal a() As Double, ByVal b() As Double) As Double()
        Return New Double() {a(0) + b(0), a(1) + b(1), a(2) + b(2)}
    End Function

    Private Shared Function Scale(ByVal a() As Double, ByVal k As Double) As Double()
        Return New Double() {a(0) * k, a(1) * k, a(2) * k}
    End Function

    Private Shared Function Norm(ByVal a() As Double) As Double
        Return Sqrt(Dot(a, a))
    End Function

    Private Shared Function Unit(ByVal a() As Double) As Double()
        Return Scale(a, 1 / Norm(a))
    End Function

    Private Shared Function DegToRad(ByVal pDeg As Double) As Double
        Return pDeg * PI / 180
    End Function

    Private Shared Function RadToDeg(ByVal pRad As Double) As Double
        Return pRad * 180 / PI
    End Function

    Private Shared Function Range360(ByVal pDeg As Double) As Double
        Return pDeg - 360 * Floor(pDeg / 360)
    End Function

End Class
