''' <summary>
''' Object Visibility: an RA/Dec and a date give the object's altitude through the night.
''' </summary>
<Collection("The program")>
Public Class ObjectVisibilityTests
    Private ReadOnly app As TheProgram

    Public Sub New(ByVal pApp As TheProgram)
        app = pApp
    End Sub

    <Fact>
    Public Sub BetelgeuseCulminatesAtNinetyMinusLatitudePlusDeclination()
        ' Worked by hand: at latitude 51.5 N a star at Dec +7 24' culminates at
        ' 90 - 51.5 + 7.4 = 45.9 degrees; the graph samples whole hours.
        SolarSystemScreensTests.WithPlace(app, 51.5, 0, 0, 0,
            Sub()
                app.Main.mnuObjectsVisibility.PerformClick()
                Dim f = app.Main.MdiChildren.OfType(Of astro.frmVisibility)().Single()
                Try
                    f.f_ra_hrs.Text = "5" : f.f_ra_mins.Text = "55" : f.f_ra_secs.Text = "10"
                    f.f_decDegs.Text = "7" : f.f_decMins.Text = "24"
                    f.f_date.Text = New Date(2026, 12, 14).ToShortDateString()
                    f.b_draw_graph.PerformClick()
                    Dim graph As Object = GetType(astro.frmVisibility).GetField("_drawAltAzGraph", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)
                    Dim points As Array = graph.plotXYPoints
                    Dim highest = Enumerable.Range(0, points.GetLength(0)).Max(Function(i) CDbl(points.GetValue(i, 2)))
                    Assert.InRange(highest, 44.5, 45.95)
                    Assert.Matches("^\d\d:\d\d$", f.f_sun_rise.Text)
                Finally
                    f.Close()
                End Try
            End Sub)
    End Sub

End Class
