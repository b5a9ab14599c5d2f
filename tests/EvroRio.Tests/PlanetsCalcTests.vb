''' <summary>
''' The latitude texts planetsCalc writes for Solar System - Planetary &amp; Lunar Data. On 2026
''' December 14 at 0h UT an almanac puts Uranus 8' 16" south of the ecliptic seen from the Sun and
''' 8' 41" seen from the Earth: whole degrees of 0, which the text must still sign.
''' </summary>
Public Class PlanetsCalcTests

    <Fact>
    Public Sub ALatitudeJustSouthOfTheEclipticKeepsItsSign()
        Dim hLon = "", hLat = "", gLon = "", gLat = ""
        Dim radius, dist, ra, dec, size, elong, phase, mag As Double
        Call New planetsCalc().CalcPlanets("14/12/2026", "00:00", 0, 0, 52, "W", 6, hLon, hLat, radius, gLon, gLat, dist, ra, dec, size, elong, phase, mag, True)
        Assert.StartsWith("-0" & Chr(176) & " 8'", hLat)
        Assert.StartsWith("-0" & Chr(176) & " 8'", gLat)
    End Sub

End Class
