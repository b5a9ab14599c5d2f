''' <summary>
''' Sun rise and set: the rules the screens rely on, twilight zeniths, no event in polar night, and
''' times that wrap past midnight (Los Angeles on the 2026 June solstice, against a published almanac).
''' London's solstice is read through the Sun screen (App tests).
''' </summary>
Public Class SunTests

    Private Const TwoMinutes As Double = 2 / 60.0

    <Fact>
    Public Sub DeeperTwilightZenithsWidenTheDay()
        Dim msg As String = ""
        Dim s As New sun
        Dim d As New Date(2026, 6, 21)
        Dim visible = s.CalcSunRiseSet(d, 90.8333, 0, 0, 51.5, 0, msg)
        Dim civil = s.CalcSunRiseSet(d, 96, 0, 0, 51.5, 0, msg)
        Dim nautical = s.CalcSunRiseSet(d, 102, 0, 0, 51.5, 0, msg)
        Assert.True(nautical.sunRiseUT < civil.sunRiseUT AndAlso civil.sunRiseUT < visible.sunRiseUT)
        Assert.True(nautical.sunSetUT > civil.sunSetUT AndAlso civil.sunSetUT > visible.sunSetUT)
    End Sub

    <Fact>
    Public Sub PolarNightGivesNoTimesAndSaysSo()
        ' Polar day ("does not set") is read through the main window's summary (App tests).
        Dim msg As String = ""
        Dim winter = New sun().CalcSunRiseSet(New Date(2026, 12, 21), 90.8333, 1, 0, 70, 25, msg)
        Assert.Contains("does not rise", msg)
        Assert.Equal(0, winter.sunRiseUT)
    End Sub

    <Fact>
    Public Sub SunsetAfterUTMidnightWrapsIntoTheDay()
        ' Almanac, Los Angeles 21 June 2026: sunset 20:08 PDT, which is 03:08 UT on 22 June.
        Dim msg As String = ""
        Dim srs = New sun().CalcSunRiseSet(New Date(2026, 6, 21), 90.8333, -8, 1, 34.05, -118.25, msg)
        Assert.InRange(srs.sunSetUT, 3 + 8 / 60.0 - TwoMinutes, 3 + 8 / 60.0 + TwoMinutes)
        Assert.InRange(srs.sunSetLocal, 20 + 8 / 60.0 - TwoMinutes, 20 + 8 / 60.0 + TwoMinutes)
    End Sub

End Class
