''' <summary>
''' Altitude and azimuth back to right ascension and declination, against J. Meeus, Astronomical
''' Algorithms (2nd ed.), example 13.b.
''' </summary>
Public Class CoordinatesTests

    <Fact>
    Public Sub AltitudeAndAzimuthGoBackToThePublishedPlace()
        ' Venus 1987 April 10, 19h21m00s UT, seen from 38 55 17 N, 77 03 56 W (local sidereal time
        ' 8h34m57.09s less 77 03 56 / 15) at altitude 15.1249, azimuth 248.0337 from the north, is
        ' at RA 23h09m16.641s, Dec -6 43 11.61.
        Dim lat As Double = 38 + 55 / 60.0 + 17 / 3600.0, lon As Double = -(77 + 3 / 60.0 + 56 / 3600.0)
        Dim ra, dec As Double
        Call New Coordinates().AltAzToRaDec(15.1249, 248.0337, lat, 8 + 34 / 60.0 + 57.09 / 3600.0 + lon / 15, ra, dec)
        Assert.InRange(ra, 23 + 9 / 60.0 + 16.641 / 3600.0 - 0.001, 23 + 9 / 60.0 + 16.641 / 3600.0 + 0.001)
        Assert.InRange(dec, -(6 + 43 / 60.0 + 11.61 / 3600.0) - 0.01, -(6 + 43 / 60.0 + 11.61 / 3600.0) + 0.01)
    End Sub

    ''' <summary>
    ''' Rise and set times are local: a zone east of Greenwich makes them later by its hours, and a
    ''' zone west makes them earlier.
    ''' </summary>
    <Fact>
    Public Sub RiseAndSetFollowTheZoneEastAndWest()
        ' Sirius (6h45m09s, -16 42 58) from 52 N on the Greenwich meridian, 1 February 2026.
        Dim c As New Coordinates, err As Single
        Dim rise0, set0, riseEast, setEast, riseWest, setWest As Double
        c.RiseSet(0, "S", "01/02/2026", 52, 0, "N", 6, 45, 9, -16, 42, 58, 0, err, rise0, set0)
        c.RiseSet(0, "S", "01/02/2026", 52, 2, "N", 6, 45, 9, -16, 42, 58, 0, err, riseEast, setEast)
        c.RiseSet(0, "S", "01/02/2026", 52, -5, "N", 6, 45, 9, -16, 42, 58, 0, err, riseWest, setWest)
        Assert.Equal(0.0F, err)
        Assert.InRange((riseEast - rise0 + 48) Mod 24, 1.98, 2.02)
        Assert.InRange((setEast - set0 + 48) Mod 24, 1.98, 2.02)
        Assert.InRange((rise0 - riseWest + 48) Mod 24, 4.98, 5.02)
        Assert.InRange((set0 - setWest + 48) Mod 24, 4.98, 5.02)
    End Sub

End Class
