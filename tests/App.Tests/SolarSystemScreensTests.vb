Imports System.Reflection
Imports System.Threading

''' <summary>
''' The Solar System screens, each opened from the main window's menu, given a date and read back
''' as the user sees them. Place: the settings' latitude/longitude, set here and put back after.
''' </summary>
<Collection("The program")>
Public Class SolarSystemScreensTests
    Private ReadOnly app As TheProgram

    Public Sub New(ByVal pApp As TheProgram)
        app = pApp
    End Sub

    ''' <summary>Runs pStep with the place and clock settings given, then restores them.</summary>
    Friend Shared Sub WithPlace(ByVal app As TheProgram, ByVal lat As Single, ByVal lon As Single, ByVal tz As Integer, ByVal ds As Integer, ByVal pStep As Action)
        Dim s = Global.My.MySettings.Default
        Dim saved = {s.latitude, s.longitude, s.TimeZone, s.DayLightSaving}
        Dim savedDisplay = s.PrefTimeDisplay
        Try
            s.latitude = lat : s.longitude = lon : s.TimeZone = tz : s.DayLightSaving = ds : s.PrefTimeDisplay = "L"
            app.OnUI(pStep)
        Finally
            s.latitude = saved(0) : s.longitude = saved(1) : s.TimeZone = saved(2) : s.DayLightSaving = saved(3)
            s.PrefTimeDisplay = savedDisplay
        End Try
    End Sub

    Private Shared Function Minutes(ByVal hhmm As String) As Integer
        Return CInt(hhmm.Substring(0, 2)) * 60 + CInt(hhmm.Substring(3, 2))
    End Function

    <Fact>
    Public Sub SunRiseAndSetForLondonAtTheSolsticeMatchTheAlmanac()
        ' Almanac, London 21 June 2026: sunrise 04:43 BST, sunset 21:21 BST; astronomical
        ' twilight lasts all night.
        WithPlace(app, 51.5, 0, 0, 1,
                  Sub()
                      app.Main.mnuSolarSystemSun.PerformClick()
                      Dim f = app.Main.MdiChildren.OfType(Of astro.frmSolar)().Single()
                      Try
                          f.f_date.Text = New Date(2026, 6, 21).ToShortDateString()
                          f.cmdCalculate.PerformClick()
                          Assert.InRange(Minutes(f.txtSunRise.Text), 4 * 60 + 43 - 2, 4 * 60 + 43 + 2)
                          Assert.InRange(Minutes(f.txtSunSet.Text), 21 * 60 + 21 - 2, 21 * 60 + 21 + 2)
                          Assert.Equal("None", f.txtAstroSet.Text)
                          Global.My.MySettings.Default.PrefTimeDisplay = "U"
                          f.cmdCalculate.PerformClick()
                          Assert.Equal("None", f.txtAstroSet.Text)
                      Finally
                          f.Close()
                      End Try
                  End Sub)
    End Sub

    <Fact>
    Public Sub MainWindowSummarySaysWhenTheSunDoesNotSet()
        ' At 70 N the sun does not set at midsummer: the summary says so (the day's times are the
        ' Sun screen's, read in the test above).
        WithPlace(app, 70, 25, 1, 0, Sub() app.Main.ShowMDITodaysSunAndMoon(New Date(2026, 6, 21)))
        app.OnUI(Sub() Assert.Contains("does not set", app.Main.lblSunToday.Text))
        app.OnUI(Sub() app.Main.ShowMDITodaysSunAndMoon(Today))
    End Sub

    <Fact>
    Public Sub MoonMonthShowsNewAndFullMoonOnTheirDates()
        ' Almanac: new moon 9 December 2026, full moon 24 December 2026.
        WithPlace(app, 51.5, 0, 0, 0,
                  Sub()
                      app.Main.mnuSolarSystemMoon.PerformClick()
                      Dim f = app.Main.MdiChildren.OfType(Of astro.frmMoon)().Single()
                      Try
                          f.f_date.Text = New Date(2026, 12, 14).ToShortDateString()
                          f.cmdCals.PerformClick()
                          Dim dates = Function(g As DataGridView) g.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CDate(r.Cells(0).Value)).ToList()
                          Assert.Contains(New Date(2026, 12, 9), dates(f.fgrdNewMoon))
                          Assert.Contains(New Date(2026, 12, 24), dates(f.fGrdFullMoon))
                          ' Day boxes are 0-based: the full moon's picture is bright, the new moon's dark.
                          Dim grey = Function(p As PictureBox) CType(p.Image, Bitmap).GetPixel(1, 1).R
                          Assert.True(grey(f.ImgPhase_23) > grey(f.ImgPhase_8) + 100)
                      Finally
                          f.Close()
                      End Try
                  End Sub)
    End Sub

    <Fact>
    Public Sub JupiterEventsListTheChosenDayAndChangeWithIt()
        WithPlace(app, 51.5, 0, 0, 0,
                  Sub()
                      app.Main.mnuSolarSystemJupiter.PerformClick()
                      Dim f = app.Main.MdiChildren.OfType(Of astro.frmJupiterMoons)().Single()
                      Try
                          Dim shown As New List(Of String)
                          For Each d In {New Date(2026, 12, 14), New Date(2026, 12, 15)}
                              f.TxtDate.Text = d.ToShortDateString()
                              f.cmdCalcPositions.PerformClick()
                              Dim events = CType(f.GridEvents.DataSource, IEnumerable).Cast(Of astro.JupiterSatsEventList)().ToList()
                              Assert.NotEmpty(events)
                              Assert.All(events, Sub(ev) Assert.StartsWith(d.ToString("dd/MM/yy"), ev.eventDtm))
                              shown.Add(String.Join(";", events.Select(Function(ev) ev.satelliteName & ev.eventDtm.Substring(9) & ev.eventType)))
                          Next
                          Assert.NotEqual(shown(0), shown(1))
                      Finally
                          f.Close()
                      End Try
                  End Sub)
    End Sub

    <Fact>
    Public Sub JupiterAnimationWithADateOutOfRangeCanStartAgain()
        ' Dates are valid up to 2100; the refused start leaves the screen ready to start again.
        Dim f As astro.frmJupiterMoons = Nothing
        Dim said = Dialogs.Answering(app, Sub()
                                              app.Main.mnuSolarSystemJupiter.PerformClick()
                                              f = app.Main.MdiChildren.OfType(Of astro.frmJupiterMoons)().Single()
                                              f.TabJupiter.SelectedTab = f.TabJupiter2
                                              f.TxtDate.Text = New Date(2101, 1, 1).ToShortDateString()
                                              f.cmdStartStopAnimation.PerformClick()
                                          End Sub)
        app.OnUI(Sub()
                     Try
                         Assert.NotEmpty(said)
                         Assert.Equal("&Start", f.cmdStartStopAnimation.Text)
                         Assert.True(f.txtAnimateStartHr.Enabled)
                         Assert.False(f.cmdPauseStepAnimation.Enabled)
                     Finally
                         f.Close()
                     End Try
                 End Sub)
    End Sub

    <Fact>
    Public Sub SaturnRingTiltChangesSideAtThe2025RingPlaneCrossing()
        ' Published: the Earth crossed Saturn's ring plane on 23 March 2025. The screen shows the
        ' tilt at the start of the chosen month, so March's view is just north and April's just south.
        WithPlace(app, 51.5, 0, 0, 0,
                  Sub()
                      app.Main.mnuSolarSystemSaturn.PerformClick()
                      Dim f = app.Main.MdiChildren.OfType(Of astro.frmSaturnMoons)().Single()
                      Try
                          Dim tilt = Function(d As Date)
                                         f.TxtDate.Text = d.ToShortDateString()
                                         f.cmdCalcPositions.PerformClick()
                                         Return CDbl(f.txtRingInclination.Text)
                                     End Function
                          Assert.InRange(tilt(New Date(2025, 3, 23)), 0.1, 2.0)
                          Assert.InRange(tilt(New Date(2025, 4, 10)), -2.0, -0.1)
                      Finally
                          f.Close()
                      End Try
                  End Sub)
    End Sub

End Class
