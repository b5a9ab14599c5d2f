''' <summary>
''' The moon routines against published phase dates (2024: new moon 11 January 11:57 UT,
''' full moon 25 January 17:54 UT, full moon 23 April 23:49 UT).
''' </summary>
Public Class MoonTests

    <Fact>
    Public Sub NewAndFullMoonDatesOf2024MatchTheAlmanac()
        Dim m As New moon
        Dim dates() As DateTime = New DateTime(30) {}
        Dim types() As Integer = New Integer(30) {}
        Dim total As Integer
        m.MoonNewFullDates(2024, dates, types, total)
        Dim found = dates.Take(total).Select(Function(d) d.Date).ToList()
        Assert.Contains(New DateTime(2024, 1, 11), found)
        Assert.Contains(New DateTime(2024, 1, 25), found)
        Assert.Contains(New DateTime(2024, 4, 23), found)
        Assert.InRange(total, 24, 26)
    End Sub

    <Fact>
    Public Sub PhaseIsFullOnAFullMoonAndNewOnANewMoon()
        Dim m As New moon
        Dim phase, age, dist As Double
        Dim a, b, c, d, e, f As String
        Dim msg As Integer
        m.CalcMoonData(25, 1, 2024, 0, 0, 51.5, 0, 18, phase, age, dist, a, b, c, d, e, f, msg)
        Assert.InRange(phase, 97, 100.5)
        Assert.InRange(dist, 356000, 407000)
        m.CalcMoonData(11, 1, 2024, 0, 0, 51.5, 0, 12, phase, age, dist, a, b, c, d, e, f, msg)
        Assert.InRange(phase, 0, 3)
    End Sub

End Class
