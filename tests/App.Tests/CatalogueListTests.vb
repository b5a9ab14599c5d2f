''' <summary>
''' The catalogue list screens opened from the main menu: each shows its rows from the database,
''' and the filters narrow them. Expected rows are the seed rows of DAL/AWB.seed.sql.
''' </summary>
<Collection("The program")>
Public Class CatalogueListTests
    Private ReadOnly app As TheProgram

    Public Sub New(ByVal pApp As TheProgram)
        app = pApp
        ' Each test gets a new instance, so this runs before every test.
        TheDatabases.Fresh()
    End Sub

    Private Shared Function Column(ByVal pGrid As DataGridView, ByVal pName As String) As List(Of String)
        Return pGrid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(pName).Value & "")).ToList()
    End Function

    <Fact>
    Public Sub GCVSStarsOfTheConstellationPickedFromTheListOrTyped()
        Dim gcvs As astro.frmGCVSStars = Nothing
        app.OnUI(Sub()
                     app.Main.mnuObjectsGCVSStars.PerformClick()
                     gcvs = app.Main.MdiChildren.OfType(Of astro.frmGCVSStars)().Single()
                 End Sub)
        Try
            ' The list of values is modal, so it is answered through ModalForms, which picks LEO
            ' and presses OK.
            ModalForms.Answering(app, Sub() gcvs.b_const_lov.PerformClick(),
                                 Function(f) TypeOf f Is astro.FrmLOV,
                                 Sub(f)
                                     Dim lov = CType(f, astro.FrmLOV)
                                     ModalForms.SelectRow(lov.grdLOV2, "code", "LEO")
                                     lov.cmdOk.PerformClick()
                                 End Sub)
            app.OnUI(Sub()
                         Assert.Equal("LEO", gcvs.txtConst.Text)
                         gcvs.b_find.PerformClick()
                         Assert.Equal({"R Leo"}, Column(gcvs.grdDataGrid2, "name"))
                         ' Codes compare without regard to case, as in SQL Server Compact.
                         gcvs.txtConst.Text = "cyg"
                         gcvs.b_find.PerformClick()
                         ' Rows come in the grid's order, and the declinations are shown as sign,
                         ' degrees and minutes.
                         Assert.Equal({"R Cyg", "U Cyg", "SS Cyg"}, Column(gcvs.grdDataGrid2, "name"))
                         Assert.Equal({"+50:11", "+47:53", "+43:35"}, Column(gcvs.grdDataGrid2, "decstr"))
                     End Sub)
        Finally
            ' Closed in a Finally so the next Single lookup for this screen does not find a
            ' leftover form.
            app.OnUI(Sub() gcvs.Close())
        End Try
    End Sub

    <Fact>
    Public Sub UGCGalaxiesByRatingOrByNumber()
        ' The whole test runs in one OnUI call because this screen raises no modal dialog.
        app.OnUI(Sub()
                     app.Main.mnuObjectsUGC.PerformClick()
                     Dim ugc = app.Main.MdiChildren.OfType(Of astro.frmUGC)().Single()
                     Try
                         ugc.txtRating.Text = "B"
                         ugc.b_find.PerformClick()
                         Assert.Equal({"5322", "8493", "8981"}, Column(ugc.grdDataGrid2, "nbr"))
                         ' The rating is cleared first so only the number filters the search.
                         ugc.txtRating.Text = ""
                         ugc.txtUGCNbr.Text = "454"
                         ugc.b_find.PerformClick()
                         Assert.Equal({"178x63"}, Column(ugc.grdDataGrid2, "objsize"))
                         Assert.Equal({"+41:16"}, Column(ugc.grdDataGrid2, "decstr"))
                         ' 23h 59.7m rounds up to the next hour, which is 0h.
                         TheDatabases.Scalar("INSERT INTO ugc VALUES (12920, 'B', 12.5, '1x1', 23, 59.7, 10, 0, '+')")
                         Try
                             ugc.txtUGCNbr.Text = "12920"
                             ugc.b_find.PerformClick()
                             Assert.Equal({"00:00"}, Column(ugc.grdDataGrid2, "rastr"))
                         Finally
                             ' The extra row is deleted in a Finally so it stays out of the
                             ' database even if the check fails.
                             TheDatabases.Scalar("DELETE FROM ugc WHERE nbr = 12920")
                         End Try
                     Finally
                         ugc.Close()
                     End Try
                 End Sub)
    End Sub

    <Fact>
    Public Sub ReferenceListsShowTheirRows()
        app.OnUI(Sub()
                     ' Each entry holds the menu item, the grid column to read and that column's
                     ' expected values in grid order.
                     Dim lists As New List(Of Tuple(Of ToolStripMenuItem, String, String()))
                     lists.Add(Tuple.Create(app.Main.mnuObjectsBestDoubleStars, "name", {"Mesarthim", "Almach", "Castor", "Mizar", "Double Double", "Albireo"}))
                     lists.Add(Tuple.Create(app.Main.mnuSolarSystemPlanetEvents, "dt", {"2022-12-08", "2023-08-27", "2023-11-03", "2024-09-08", "2024-12-07", "2025-01-16"}))
                     lists.Add(Tuple.Create(app.Main.mnuSolarSystemLunarEclipses, "type", {"Total", "Total", "Total", "Partial", "Total", "Total"}))
                     ' The empty string stands for a duration with no value, which Column turns
                     ' into an empty string.
                     lists.Add(Tuple.Create(app.Main.mnuSolarSystemSolarEclipses, "max_duration", {"2m40s", "5m17s", "4m28s", "", "2m18s", "6m23s"}))
                     For Each entry In lists
                         entry.Item1.PerformClick()
                         ' The screen just opened is the active MDI child because the one before
                         ' it was closed.
                         Dim screen As Form = app.Main.ActiveMdiChild
                         Try
                             ' Find with True searches nested controls, so the grid is found
                             ' whatever container holds it.
                             Dim grid = screen.Controls.Find("grdDataGrid2", True).OfType(Of DataGridView)().Single()
                             Assert.Equal(entry.Item3, Column(grid, entry.Item2))
                         Finally
                             ' Each screen is closed before the next is opened, so ActiveMdiChild
                             ' is always the new one.
                             screen.Close()
                         End Try
                     Next
                     app.Main.mnuObjectsLX200AlignStars.PerformClick()
                     Dim lx200 = app.Main.MdiChildren.OfType(Of astro.frmLX200AlignStars)().Single()
                     Try
                         Assert.Equal(18, lx200.grdDataGrid2.RowCount)
                         ' Rows(1) is the second row of the grid.
                         Assert.Equal("-16:43", lx200.grdDataGrid2.Rows(1).Cells("decstr").Value)
                     Finally
                         lx200.Close()
                     End Try
                 End Sub)
    End Sub

End Class
