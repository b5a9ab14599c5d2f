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

    <Fact>
    Public Sub BadRaHoursGivesOneMessageAndTheCorrectedValueDrawsVega()
        ' Under Mono each re-activation after the message box left the field again, for ever.
        Dim highest As Double
        Dim inside = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim said = app.Run(Sub()
                               app.Main.mnuObjectsVisibility.PerformClick()
                               Dim f = app.Main.MdiChildren.OfType(Of astro.frmVisibility)().Single()
                               Try
                                   f.f_ra_hrs.Focus()
                                   f.f_ra_hrs.Text = "25"
                                   f.SelectNextControl(f.f_ra_hrs, True, True, True, True)
                                   ' A window manager activates the main window again once the box has closed.
                                   GetType(astro.frmMDI).GetMethod("WndProc", inside).Invoke(app.Main, {Message.Create(app.Main.Handle, 6, New IntPtr(1), IntPtr.Zero)})
                                   Assert.Same(f.f_ra_hrs, f.ActiveControl)
                                   f.f_ra_hrs.Text = "18" : f.f_ra_mins.Text = "36" : f.f_ra_secs.Text = "56"
                                   f.f_decDegs.Text = "38" : f.f_decMins.Text = "47"
                                   f.b_draw_graph.PerformClick()
                                   Dim points As Array = CObj(GetType(astro.frmVisibility).GetField("_drawAltAzGraph", inside).GetValue(f)).plotXYPoints
                                   highest = Enumerable.Range(0, points.GetLength(0)).Max(Function(i) CDbl(points.GetValue(i, 2)))
                               Finally
                                   f.Close()
                               End Try
                           End Sub, DialogResult.OK)
        Assert.Equal({"RA Hours must be between  0 and  23"}, said)
        ' Vega's graph is drawn (where it culminates is the test above's rule).
        Assert.True(highest > 0)
    End Sub

    <Fact>
    Public Sub MidnightSunShowsNoRiseOrSetTime()
        ' At 78.2 N the Sun stays up all day at midsummer.
        SolarSystemScreensTests.WithPlace(app, 78.2, 15.6, 1, 1,
            Sub()
                app.Main.mnuObjectsVisibility.PerformClick()
                Dim f = app.Main.MdiChildren.OfType(Of astro.frmVisibility)().Single()
                Try
                    f.f_date.Text = New Date(2026, 6, 21).ToShortDateString()
                    f.b_draw_graph.PerformClick()
                    Assert.Equal({"None", "None"}, {f.f_sun_rise.Text, f.f_sun_set.Text})
                Finally
                    f.Close()
                End Try
            End Sub)
    End Sub

End Class
