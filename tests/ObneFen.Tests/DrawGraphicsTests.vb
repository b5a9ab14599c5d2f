''' <summary>
''' The pen position the moon traces and chart outlines rely on: a line leaves the pen at its end
''' and the next LineTo continues from there, on the passed bitmap or on the one set once.
''' </summary>
Public Class DrawGraphicsTests

    <Fact>
    Public Sub LineToContinuesFromWhereTheLastLineEnded()
        Dim drg As New DrawGraphics
        Using bmp As New Bitmap(40, 40)
            drg.AwbDrawLine(bmp, 5, 5, 5, 30, Color.Red)
            drg.AwbDrawLineTo(bmp, 30, 30, Color.Lime)
            Assert.Equal(Color.Lime.ToArgb(), bmp.GetPixel(18, 30).ToArgb())
            Assert.Equal(30, drg.AWBCurrentX)
            ' A moved pen starts a fresh trace: nothing joins the old end to the new start.
            drg.AWBCurrentX = 30 : drg.AWBCurrentY = 5
            drg.AwbDrawLineTo(bmp, 35, 5, Color.Blue)
            Assert.Equal(0, bmp.GetPixel(30, 18).A)
            Assert.Equal(Color.Blue.ToArgb(), bmp.GetPixel(33, 5).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub StoredTargetDrawsCirclesCentredOnThePoint()
        Dim drg As New DrawGraphics
        Using bmp As New Bitmap(40, 40)
            drg.SetGraphicsObject(bmp)
            drg.AwbClear(Color.Black)
            drg.AwbFillCircle(20, 20, 5, Color.White)
            drg.GraphicsObject.Flush()
            Assert.Equal(Color.White.ToArgb(), bmp.GetPixel(20, 20).ToArgb())
            Assert.Equal(Color.White.ToArgb(), bmp.GetPixel(16, 20).ToArgb())
            Assert.Equal(Color.Black.ToArgb(), bmp.GetPixel(26, 20).ToArgb())
        End Using
    End Sub

End Class
