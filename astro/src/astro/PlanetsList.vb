Namespace astro
''' <summary>
''' One planet of the planets table (distances from the Sun in AU, apparent diameters in arc
''' seconds, brightest magnitude) and the values the planet screens work out for a date.
''' </summary>
Public Class PlanetsList
    Public Property nbr As Integer
    Public Property name As String
    Public Property sunMinDist As Double
    Public Property sunMaxDist As Double
    Public Property minDiameter As Double
    Public Property maxDiameter As Double
    Public Property maxMag As Double
    Public Property notes As String
    ' Worked out by the screens for a date.
    Public Property ra As Double
    Public Property raStr As String
    Public Property dec As Double
    Public Property decStr As String
    Public Property riseTime As Double
    Public Property riseTimeStr As String
    Public Property setTime As Double
    Public Property setTimeStr As String
    Public Property Magnitude As String
    Public Property size As String
    Public Property phase As String
    Public Property distanceAu As String
    Public Property pcntMaxSize As String

    Sub New(ByVal pnbr As Integer, ByVal pname As String, ByVal psunMinDist As Double, ByVal psunMaxDist As Double,
            ByVal pminDiameter As Double, ByVal pmaxDiameter As Double, ByVal pmaxMag As Double, ByVal pnotes As String)
        nbr = pnbr
        name = pname
        sunMinDist = psunMinDist
        sunMaxDist = psunMaxDist
        minDiameter = pminDiameter
        maxDiameter = pmaxDiameter
        maxMag = pmaxMag
        notes = pnotes
    End Sub
End Class
End Namespace
