''' <summary>
''' The time of day and the time zone reach the calculations: local time east of Greenwich is
''' earlier in Greenwich time, and the moon's phase follows the hour it is asked for.
''' </summary>
Public Class TimeOfDayTests

    <Fact>
    Public Sub LocalTimeInAZoneEastOfGreenwichIsEarlierInGreenwichTime()
        Dim calc As New Calculatiions
        Dim h, m, mon, d, y As Double
        Dim nextDay, prevDay As Boolean
        ' 00:30 on 15 March 2024 at UTC+1 is 23:30 on 14 March in Greenwich.
        calc.ConvertToGMT("N", "15/03/2024", "00:30", 1, True, h, m, mon, d, y, nextDay, prevDay)
        Assert.True(prevDay)
        Assert.Equal(3.0, mon)
        Assert.Equal(14 + 23.5 / 24, d, 6)
        ' 22:00 on 15 March at UTC-5 is 03:00 on 16 March.
        calc.ConvertToGMT("N", "15/03/2024", "22:00", -5, True, h, m, mon, d, y, nextDay, prevDay)
        Assert.True(nextDay)
        Assert.Equal(16 + 3.0 / 24, d, 6)
        ' Before 1900 the day count is negative: 00:30 on 1 March 1850 at UTC+1 is 23:30 on 28 February.
        calc.ConvertToGMT("N", "01/03/1850", "00:30", 1, True, h, m, mon, d, y, nextDay, prevDay)
        Assert.Equal({1850.0, 2.0}, {y, mon})
        Assert.Equal(28 + 23.5 / 24, d, 6)
    End Sub

    <Fact>
    Public Sub MoonPhaseGrowsThroughTheDayBeforeFullMoon()
        Dim m As New moon
        Dim early, late, age, dist As Double
        Dim a, b, c, d, e, f As String
        Dim msg As Integer
        ' First quarter was 18 March 2024 04:11 UT: the lit part grows by about 6 % in 18 hours.
        m.CalcMoonData(18, 3, 2024, 0, 0, 51.5, 0, 0, early, age, dist, a, b, c, d, e, f, msg)
        m.CalcMoonData(18, 3, 2024, 0, 0, 51.5, 0, 18, late, age, dist, a, b, c, d, e, f, msg)
        Assert.InRange(late - early, 3, 10)
    End Sub

End Class
