''' <summary>
''' Chart symbols: drawn centred on the point, from the library's own resources, with black keyed
''' out as transparent.
''' </summary>
Public Class DrawConstObjectTests

    <Fact>
    Public Sub BrightStarIsLargerThanFaintStarAndCentredOnItsPoint()
        Dim dco As New drawConstObject
        Using bmp As New Bitmap(60, 30)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.Black)
                dco.gObject = g
                dco.drawgStar(0, 15, 15)
                dco.drawgStar(6, 45, 15)
            End Using
            Dim litWidth = Function(x0 As Integer, x1 As Integer) Enumerable.Range(x0, x1 - x0).Count(Function(x) bmp.GetPixel(x, 15).ToArgb() <> Color.Black.ToArgb())
            Assert.NotEqual(Color.Black.ToArgb(), bmp.GetPixel(15, 15).ToArgb())
            Assert.NotEqual(Color.Black.ToArgb(), bmp.GetPixel(45, 15).ToArgb())
            Assert.True(litWidth(0, 30) > litWidth(30, 60))
            Assert.Equal(Color.Black.ToArgb(), bmp.GetPixel(2, 2).ToArgb())
        End Using
    End Sub

End Class
