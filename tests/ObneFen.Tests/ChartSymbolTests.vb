''' <summary>
''' The C# charts' symbols: the Moon lit on the side the phase gives, stars coloured by spectral
''' type.
''' </summary>
Public Class ChartSymbolTests

    Private Shared Function Sizes() As DrawConstObject.DSOSizes
        Dim s As New DrawConstObject.DSOSizes
        s.galaxy = 5 : s.planet = 4 : s.ngcObject = 3
        Return s
    End Function

    <Fact>
    Public Sub WaxingMoonIsLitOnTheRightAndWaningOnTheLeft()
        Dim dco As New DrawConstObject
        Using bmp As New Bitmap(100, 50)
            dco.SetGraphicsObject(bmp, Sizes())
            dco.DrawMoon(25, 25, 30, 5.0F, 1)   ' waxing crescent, 30 % lit
            dco.DrawMoon(75, 25, 30, 24.0F, 1)  ' waning crescent
            Dim bright = Function(x As Integer) bmp.GetPixel(x, 25).GetBrightness() > 0.8
            Assert.True(bright(25 + 17))
            Assert.False(bright(25 - 17))
            Assert.True(bright(75 - 17))
            Assert.False(bright(75 + 17))
        End Using
    End Sub

    <Fact>
    Public Sub StarTakesTheColourOfItsSpectralType()
        Dim dco As New DrawConstObject
        Using bmp As New Bitmap(40, 20)
            dco.SetGraphicsObject(bmp, Sizes())
            dco.DrawStar(0, 10, 10, "B5")
            dco.DrawStar(0, 30, 10, "M2III")
            Dim b = bmp.GetPixel(10, 10)
            Dim m = bmp.GetPixel(30, 10)
            Assert.True(b.B > b.R)   ' B stars are blue-white
            Assert.True(m.R > m.B)   ' M stars are orange-red
        End Using
    End Sub

End Class
