''' <summary>The noon-to-noon chart shades the night from sunset to sunrise.</summary>
Public Class AltAzGraphTests

    <Fact>
    Public Sub ASunsetAfterMidnightShadesLikeOneAtMidnightAndPolarDayNotAtAll()
        Assert.True(NightPixels(3, 0) > 0)
        ' A set time of 24.07 hours, just past midnight, shades the same number of pixels as a set
        ' time of 0.
        Assert.Equal(NightPixels(3, 0), NightPixels(3, 24.07))
        ' Rise at 0 and set at 24 leave no night to shade.
        Assert.Equal(0, NightPixels(0, 24))
    End Sub

    Private Shared Function NightPixels(pRise As Double, pSet As Double) As Integer
        Using box As New Windows.Forms.PictureBox With {.Width = 480, .Height = 240}
            Dim chart As New AltAzGraph(box, "", Color.White, Color.Black, Color.Gray, Color.Red, Color.Black, Color.Black, Color.Navy, Color.White)
            chart.InitChart(pRise, pSet)
            Dim bmp As Bitmap = CType(box.Image, Bitmap)
            ' Counts every pixel, by index, that matches the navy colour passed to the
            ' constructor.
            Return Enumerable.Range(0, bmp.Width * bmp.Height).Count(Function(i) bmp.GetPixel(i Mod bmp.Width, i \ bmp.Width).ToArgb() = Color.Navy.ToArgb())
        End Using
    End Function

End Class
