''' <summary>
''' What's Visible opened from the main menu: a date, time and minimum altitude give the objects of
''' the ticked catalogues above that altitude (seed catalogues in DAL/AWB.seed.sql and
''' DAL/AWBMyObjects.sql); Visibility and NGC Filter open their screens.
''' </summary>
<Collection("The program")>
Public Class WhatsVisibleTests
    Private ReadOnly app As TheProgram

    Public Sub New(ByVal pApp As TheProgram)
        app = pApp
        TheDatabases.Fresh()
    End Sub

    ''' <summary>
    ''' Altitude in degrees worked out by hand: Greenwich sidereal time from Meeus, "Astronomical
    ''' Algorithms" (12.4), then sin(alt) = sin(dec) sin(lat) + cos(dec) cos(lat) cos(HA).
    ''' </summary>
    Private Shared Function Altitude(ByVal pUT As Date, ByVal pRAHours As Double, ByVal pDecDegs As Double, ByVal pLat As Double, ByVal pLonEast As Double) As Double
        Dim d As Double = (pUT - New Date(2000, 1, 1, 12, 0, 0)).TotalDays
        Dim gmst As Double = 280.46061837 + 360.98564736629 * d
        Dim ha As Double = (gmst + pLonEast - pRAHours * 15) * Math.PI / 180
        Dim lat As Double = pLat * Math.PI / 180, dec As Double = pDecDegs * Math.PI / 180
        Return Math.Asin(Math.Sin(dec) * Math.Sin(lat) + Math.Cos(dec) * Math.Cos(lat) * Math.Cos(ha)) * 180 / Math.PI
    End Function

    Private Shared Function Listed(ByVal f As astro.frmWhatsVisible) As List(Of String)
        Return f.GrdVisible2.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("source").Value & " " & r.Cells("nbr").Value)).ToList()
    End Function

    Private Shared Sub Find(ByVal f As astro.frmWhatsVisible, ByVal pMinAlt As String, ByVal pMessier As Boolean, ByVal pCaldwell As Boolean, ByVal pBest As Boolean, ByVal pNGC As Boolean, ByVal pPlanets As Boolean, Optional ByVal pTime As String = "23:45")
        f.f_date.Text = New Date(2026, 12, 14).ToShortDateString()
        f.fTime.Text = pTime
        f.f_findMinAlt.Text = pMinAlt
        f.chkMessier.Checked = pMessier : f.chkCaldwell.Checked = pCaldwell : f.chkBestObjects.Checked = pBest
        f.chkNGC.Checked = pNGC : f.chkPlanets.Checked = pPlanets
        f.CmdFind.PerformClick()
    End Sub

    Private Function Open() As astro.frmWhatsVisible
        app.Main.mnuObjectsWhatsVisible.PerformClick()
        Return app.Main.MdiChildren.OfType(Of astro.frmWhatsVisible)().Single()
    End Function

    <Fact>
    Public Sub TonightsListHoldsEveryObjectAboveTheAltitudeAndNoneBelow()
        ' 52 N, 0 E, UT, 14 December 2026 23:45, minimum altitude 34.
        SolarSystemScreensTests.WithPlace(app, 52, 0, 0, 0,
            Sub()
                Dim f = Open()
                Try
                    Find(f, "34", True, True, True, True, True)
                    Dim at As New Date(2026, 12, 14, 23, 45, 0)
                    Assert.Equal(f.GrdVisible2.RowCount.ToString(), f.txtTotalFound.Text)
                    Assert.Contains(f.GrdVisible2.Rows.Cast(Of DataGridViewRow)(), Function(r) r.Cells("source").Value = "Planet")
                    ' Every listed object stands above 34 degrees; its listed position is rounded
                    ' to whole minutes (at most 0.2 degrees of altitude).
                    For Each r As DataGridViewRow In f.GrdVisible2.Rows
                        Dim alt = Altitude(at, r.Cells("ra").Value, r.Cells("dec").Value, 52, 0)
                        Assert.True(alt > 33.8, r.Cells("source").Value & " " & r.Cells("nbr").Value & " listed at " & alt.ToString("0.0"))
                    Next
                    ' Worked by hand from the catalogue positions: M1 60, M45 57, M44 40, C14 64,
                    ' C4 37, NGC 869 64 and IC 434 35 degrees, and my best object the Double
                    ' Cluster 64, are above; the Orion Nebula (Dec -5 27) culminates at 32.5 (M42,
                    ' NGC 1976 and my best object "Trapezium at its heart"), M13 is at -1 and M8
                    ' at -61. Best objects are known by their descriptions (renumbering changes
                    ' their numbers).
                    Dim names = Listed(f)
                    Dim notes = f.GrdVisible2.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("notes").Value)).ToList()
                    For Each above In {"Messier 1", "Messier 45", "Messier 44", "Caldwell 14", "Caldwell 4", "NGC NGC  869", "NGC IC   434"}
                        Assert.Contains(above, names)
                    Next
                    Assert.Contains("NGC 869 and NGC 884 side by side; low power", notes)
                    For Each below In {"Messier 42", "NGC NGC 1976", "Messier 13", "Messier 8"}
                        Assert.DoesNotContain(below, names)
                    Next
                    Assert.DoesNotContain("Trapezium at its heart", notes)
                    Assert.Equal(names.Count, names.Distinct().Count())
                Finally
                    f.Close()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub VisibilityOpensOnTheChosenRowAndNGCFilterOnItsTab()
        SolarSystemScreensTests.WithPlace(app, 52, 0, 0, 0,
            Sub()
                Dim f = Open()
                Try
                    Find(f, "20", True, False, False, False, False, "18:00")
                    f.GrdVisible2.CurrentCell = f.GrdVisible2.Rows.Cast(Of DataGridViewRow)().Single(Function(r) r.Cells("nbr").Value = "2").Cells("source")
                    ' The row's notes: the catalogue notes (M2 has no comment).
                    Assert.Equal("Rich globular just south of the equator", f.txtNotes.Text)
                    f.b_visibility.PerformClick()
                    Dim v = app.Main.MdiChildren.OfType(Of astro.frmVisibility)().Single()
                    Try
                        ' M2: RA 21h 33.5m, Dec -0 49'.
                        Assert.Equal("Co-ordinates for Messier 2", v.f_object.Text)
                        Assert.Equal({"21", "33", "30"}, {v.f_ra_hrs.Text, v.f_ra_mins.Text, v.f_ra_secs.Text})
                        Assert.Equal(New Date(2026, 12, 14).ToShortDateString(), v.f_date.Text)
                        ' Worked by hand: it culminates at 90 - 52 - 0.82 = 37.2 degrees (38.8 if
                        ' the sign were lost); the graph samples whole hours.
                        Dim graph As Object = GetType(astro.frmVisibility).GetField("_drawAltAzGraph", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(v)
                        Dim points As Array = graph.plotXYPoints
                        Dim highest = Enumerable.Range(0, points.GetLength(0)).Max(Function(i) CDbl(points.GetValue(i, 2)))
                        Assert.InRange(highest, 36.5, 37.25)
                    Finally
                        v.Close()
                    End Try
                Finally
                    f.Close()
                End Try
            End Sub)
        Dim w As astro.frmWhatsVisible = Nothing
        Dim onFilterTab As Boolean = False
        app.OnUI(Sub() w = Open())
        Try
            ModalForms.Answering(app, Sub() w.cmdNGCFilter.PerformClick(),
                                 Function(x) TypeOf x Is astro.frmPreferences,
                                 Sub(x)
                                     Dim p = CType(x, astro.frmPreferences)
                                     onFilterTab = p.TabPreferences.SelectedTab Is p._TabNGCFilter
                                     p.Close()
                                 End Sub)
        Finally
            app.OnUI(Sub() w.Close())
        End Try
        Assert.True(onFilterTab)
    End Sub

    <Fact>
    Public Sub EachTickAddsOnlyItsCatalogueAndFindChecksTheAltitude()
        Dim f As astro.frmWhatsVisible = Nothing
        Try
            SolarSystemScreensTests.WithPlace(app, 52, 0, 0, 0,
                Sub()
                    f = Open()
                    Find(f, "0", True, True, True, True, True)
                    Dim all = Listed(f)
                    Dim sections = {"Messier", "Caldwell", "Best", "NGC", "Planet"}
                    For i = 0 To 4
                        Find(f, "0", i = 0, i = 1, i = 2, i = 3, i = 4)
                        Assert.NotEmpty(Listed(f))
                        Dim only = sections(i)
                        Assert.Equal(all.Where(Function(n) n.StartsWith(only & " ")).ToList(), Listed(f))
                    Next
                    ' Neptune stands just south of the equator then (apparent Dec -0 38', from the
                    ' PyEphem ephemeris); its row keeps the sign.
                    Dim neptune = f.GrdVisible2.Rows.Cast(Of DataGridViewRow)().Single(Function(r) r.Cells("Type").Value = "Neptune")
                    Assert.StartsWith("-00:3", CStr(neptune.Cells("decStr").Value))
                    Assert.InRange(CDbl(neptune.Cells("dec").Value), -0.75, -0.5)
                    Find(f, "0", False, False, False, False, False)
                    Assert.Equal("0", f.txtTotalFound.Text)
                    Find(f, "0", True, False, False, False, False)
                End Sub)
            ' No altitude: the code's own message, and the list stays as it was.
            Dim said = Dialogs.Answering(app, Sub()
                                                  f.f_findMinAlt.Text = ""
                                                  f.CmdFind.PerformClick()
                                              End Sub)
            Assert.Equal({"Enter a minimum altitide between 0 and 90"}, said)
            app.OnUI(Sub() Assert.True(f.GrdVisible2.RowCount > 0))
        Finally
            If f IsNot Nothing Then app.OnUI(Sub() f.Close())
        End Try
    End Sub

End Class
