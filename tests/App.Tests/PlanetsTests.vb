Imports System.Threading

''' <summary>
''' Planets opened from the main menu (place and time from the default settings: 52 N, 0 E, UT),
''' its Add To Agenda, and the all-planets view it opens.
''' </summary>
<Collection("The program")>
Public Class PlanetsTests
    Private ReadOnly app As TheProgram

    Public Sub New(ByVal pApp As TheProgram)
        app = pApp
        TheDatabases.Fresh()
    End Sub

    Private Function OpenPlanets() As astro.frmPlanets
        Dim planets As astro.frmPlanets = Nothing
        app.OnUI(Sub()
                     app.Main.mnuSolarSystemPlanets.PerformClick()
                     planets = app.Main.MdiChildren.OfType(Of astro.frmPlanets)().Single()
                 End Sub)
        Return planets
    End Function

    Private Shared Function Row(ByVal pGrid As DataGridView, ByVal pName As String) As DataGridViewRow
        Return pGrid.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells("name").Value) = pName)
    End Function

    ''' <summary>
    ''' Venus on 1992 December 20 at 0h: J. Meeus, Astronomical Algorithms, example 33.a gives the
    ''' apparent place RA 21h04m41.45s (21.07818 h), Dec -18°53'16.8" (-18.88801°), distance
    ''' 0.910947 AU, and example 41.a the illuminated fraction 0.647. The grid shows whole minutes
    ''' and a whole per cent; the values behind it keep to a second or two.
    ''' </summary>
    <Fact>
    Public Sub PlanetPositionsForAChosenDateAgreeWithThePublishedPlaceAndOneGoesOnTheAgenda()
        Dim planets = OpenPlanets()
        Try
            app.OnUI(Sub()
                         planets.f_date.Text = New Date(1992, 12, 20).ToShortDateString()
                         planets.b_calculate.PerformClick()
                         Dim venus = Row(planets.grdPlanets2, "Venus")
                         Assert.Equal("21:04", venus.Cells("rastr").Value)
                         Assert.Equal("-18:53", venus.Cells("decstr").Value)
                         Assert.InRange(CDbl(venus.Cells("ra").Value), 21.07818 - 0.0005, 21.07818 + 0.0005)
                         Assert.InRange(CDbl(venus.Cells("dec").Value), -18.88801 - 0.002, -18.88801 + 0.002)
                         Assert.Equal("0.91", venus.Cells("distanceAU").Value)
                         Assert.Equal("65", venus.Cells("phase").Value)
                         ModalForms.SelectRow(planets.grdPlanets2, "name", "Venus")
                     End Sub)
            Dim said = Dialogs.Answering(app, Sub() planets.cmdAddAgenda.PerformClick())
            Assert.Equal({"Venus has been added to todays agenda"}, said)
            Dim entry = astro.BASPopulateLists.GetAllObservationAgendaByDate(Date.Today.ToShortDateString()).Last()
            Assert.Equal("Venus", entry.objectName)
            Assert.Equal(21, entry.raHrs)
            Assert.Equal(4, entry.raMins)
            Assert.Equal("-", entry.decSign)
            Assert.Equal(18, entry.decDegs)
            Assert.Equal(53, entry.decMins)
        Finally
            app.OnUI(Sub() planets.Close())
        End Try
    End Sub

    ''' <summary>
    ''' Neptune on 2026 December 14 at 0h UT stands 37.8' south of the equator (-0.63 degrees). An
    ''' almanac for 52 N, 0 E (apparent place, 34' refraction) sets it at 00:37.7 and rises it at
    ''' 12:34.9 UT. Its whole degrees are 0, yet the list, rise/set and Visibility (opened on the planet,
    ''' its place and the date shown) must keep the sign.
    ''' </summary>
    <Fact>
    Public Sub ADeclinationJustSouthOfTheEquatorKeepsItsSign()
        Dim planets = OpenPlanets()
        Try
            SolarSystemScreensTests.WithPlace(app, 52, 0, 0, 0,
                Sub()
                    planets.f_date.Text = New Date(2026, 12, 14).ToShortDateString()
                    planets.b_calculate.PerformClick()
                    Dim neptune = Row(planets.grdPlanets2, "Neptune")
                    Assert.Equal("-00:37", neptune.Cells("decstr").Value)
                    Assert.InRange(TimeSpan.Parse(neptune.Cells("setTimeStr").Value).TotalMinutes, 37.7 - 2, 37.7 + 2)
                    Assert.InRange(TimeSpan.Parse(neptune.Cells("riseTimeStr").Value).TotalMinutes, 754.9 - 2, 754.9 + 2)
                    ModalForms.SelectRow(planets.grdPlanets2, "name", "Neptune")
                    planets.b_call_graph.PerformClick()
                    Dim graph = app.Main.MdiChildren.OfType(Of astro.frmVisibility)().Single()
                    Assert.Equal("Co-ordinates for Neptune", graph.f_object.Text)
                    Assert.Equal({"0", "8", "0", "-37"}, {graph.f_ra_hrs.Text, graph.f_ra_mins.Text, graph.f_decDegs.Text, graph.f_decMins.Text})
                    Assert.Equal(planets.f_date.Text, graph.f_date.Text)
                    graph.Close()
                End Sub)
        Finally
            app.OnUI(Sub() planets.Close())
        End Try
    End Sub

    ''' <summary>
    ''' All Planets opens the quick view on today's date with every planet on one graph and its
    ''' colour key; Show Daily Motion steps the date a day at a time until stopped.
    ''' </summary>
    <Fact>
    Public Sub TheAllPlanetsViewOpensOnTodayAndStepsADayAtATime()
        Dim planets = OpenPlanets()
        Dim all As astro.frmAllPlanetVisibility = Nothing
        Try
            app.OnUI(Sub()
                         planets.f_date.Text = New Date(1992, 12, 20).ToShortDateString()
                         planets.CmdAllPlanetVisibility.PerformClick()
                         all = Application.OpenForms.OfType(Of astro.frmAllPlanetVisibility)().Single()
                         Assert.Equal(Date.Today.ToShortDateString(), all.f_date.Text)
                         Assert.NotNull(all.altAzGraph.Image)
                         Assert.NotNull(all.picKey.Image)
                         all.CmdAnimate.PerformClick()
                         Assert.Equal("&Stop Daily Motion", all.CmdAnimate.Text)
                     End Sub)
            Thread.Sleep(2500)
            app.OnUI(Sub()
                         all.CmdAnimate.PerformClick()
                         Assert.False(all.TmrDailyMotion.Enabled)
                         Assert.InRange(CDate(all.f_date.Text), Date.Today.AddDays(1), Date.Today.AddDays(3))
                     End Sub)
        Finally
            app.OnUI(Sub()
                         If all IsNot Nothing Then all.Close()
                         planets.Close()
                     End Sub)
        End Try
    End Sub

End Class
