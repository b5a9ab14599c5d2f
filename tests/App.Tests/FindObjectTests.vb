''' <summary>
''' The Find Object screen, opened from the Objects menu: pick a type, take the designation from the list of
''' values, OK, then read FindObjectNbr and FindObjectConst. Each type reads the list's values from
''' its own places (a star's constellation comes second, a best object's sixth).
''' </summary>
<Collection("The program")>
Public Class FindObjectTests
    Private ReadOnly app As TheProgram

    Public Sub New(ByVal pApp As TheProgram)
        app = pApp
        TheDatabases.Fresh()
    End Sub

    Private Sub PickFromList(ByVal pFind As astro.frmFindConstObj, ByVal pColumn As String, ByVal pValue As String)
        ModalForms.Answering(app, Sub() pFind.cmdLOV.PerformClick(),
                             Function(f) TypeOf f Is astro.FrmLOV,
                             Sub(f)
                                 Dim lov = CType(f, astro.FrmLOV)
                                 ModalForms.SelectRow(lov.grdLOV2, pColumn, pValue)
                                 lov.cmdOk.PerformClick()
                             End Sub)
    End Sub

    <Fact>
    Public Sub TheDesignationPickedForEachTypeIsReturnedWithItsConstellation()
        Dim find As astro.frmFindConstObj = Nothing
        app.OnUI(Sub()
                     app.Main.mnuObjectsFind.PerformClick()
                     find = app.Main.MdiChildren.OfType(Of astro.frmFindConstObj)().Single()
                 End Sub)
        Try
            Dim said = Dialogs.Answering(app, Sub() find.cmdOK.PerformClick())
            Assert.Equal({"Object Type and Designation must be populated (use List Of Values)"}, said)

            app.OnUI(Sub() find.cmbObjectType.SelectedItem = "Star Name")
            PickFromList(find, "name", "Canopus")
            app.OnUI(Sub()
                         Assert.Equal("Canopus", find.TxtObjectNbr.Text)
                         Assert.Equal("CAR", find.TxtObjectConst.Text)
                         ' A new type clears the designation picked under the old one.
                         find.cmbObjectType.SelectedItem = "Best Objects"
                         Assert.Equal("", find.TxtObjectNbr.Text)
                     End Sub)
            PickFromList(find, "name", "Andromeda Galaxy")
            app.OnUI(Sub()
                         find.cmdOK.PerformClick()
                         Assert.False(find.Visible)
                         Assert.Equal("10", find.FindObjectNbr)
                         Assert.Equal("AND", find.FindObjectConst)
                     End Sub)
        Finally
            app.OnUI(Sub() find.Dispose())
        End Try
    End Sub

End Class
