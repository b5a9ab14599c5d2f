''' <summary>
''' Saturn's moons and ring tilt: the month view's day 0, and Titan circling Saturn at about 20.3
''' Saturn radii every 15.95 days (published).
''' </summary>
Public Class SaturnTests

    <Fact>
    Public Sub DayZeroIsTheLastDayOfThePreviousMonth()
        ' As the month view's first call passes it. The 2025 ring-plane crossing is read through the
        ' Saturn screen (App tests).
        Dim s As New saturn
        s.calcSaturnData(0, 7, 2026, 0, 0, 137, 137, 137, 137, 137, 137, 137, 137)
        Dim june30 = s.calculatedData.ringInclination
        s.calcSaturnData(30, 6, 2026, 0, 0, 137, 137, 137, 137, 137, 137, 137, 137)
        Assert.Equal(s.calculatedData.ringInclination, june30, 9)
    End Sub

    <Fact>
    Public Sub MoonsMoveAndTitanReturnsAfterOneOrbit()
        Dim s As New saturn
        s.calcSaturnData(21, 6, 2026, 0, 0, 137, 137, 137, 137, 137, 137, 137, 137)
        Dim first = s.calculatedData.satdata.ToArray()
        s.calcSaturnData(21, 6, 2026, 3, 0, 137, 137, 137, 137, 137, 137, 137, 137)
        Dim later = s.calculatedData.satdata
        For moon = 0 To 4
            Assert.NotEqual(first(moon).U, later(moon).U)
        Next
        ' Across a month Titan's greatest elongation is its orbital radius, and it is back at
        ' the same angle one orbit (15 d 22.7 h) later.
        Dim maxX As Double = 0
        For d = 1 To 31
            s.calcSaturnData(d, 7, 2026, 0, 0, 137, 137, 137, 137, 137, 137, 137, 137)
            maxX = Math.Max(maxX, Math.Abs(s.calculatedData.satdata(5).X))
        Next
        Assert.InRange(maxX, 19.0, 21.5)
        s.calcSaturnData(6, 7, 2026, 22, 41, 137, 137, 137, 137, 137, 137, 137, 137)
        Dim titanLater = s.calculatedData.satdata(5).U
        Assert.InRange(Math.Abs(titanLater - first(5).U), 0, 3)
    End Sub

End Class
