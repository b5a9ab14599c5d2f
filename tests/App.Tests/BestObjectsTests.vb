''' <summary>
''' My Best Objects opened from the main menu (seed: six objects numbered 10 to 60 in
''' DAL/AWBMyObjects.sql): an object added with its constellation picked from the list of values,
''' amended, put on tonight's agenda and deleted; unknown constellation codes refused; renumbering.
''' </summary>
<Collection("The program")>
Public Class BestObjectsTests
    Private ReadOnly app As TheProgram

    ''' <summary>
    ''' Each test gets a new instance, so every test starts from the seeded objects.
    ''' </summary>
    Public Sub New(ByVal pApp As TheProgram)
        app = pApp
        TheDatabases.Fresh()
    End Sub

    Private Function OpenBestObjects() As astro.frmBestObjects
        Dim bo As astro.frmBestObjects = Nothing
        app.OnUI(Sub()
                     app.Main.mnuObjectsBestObjects.PerformClick()
                     ' Single fails if a Best Objects screen is already open, so each test closes
                     ' its own screen in a Finally.
                     bo = app.Main.MdiChildren.OfType(Of astro.frmBestObjects)().Single()
                 End Sub)
        Return bo
    End Function

    Private Shared Function Column(ByVal pGrid As DataGridView, ByVal pName As String) As List(Of String)
        ' Values come in grid order; & "" turns a Nothing cell into an empty string.
        Return pGrid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(pName).Value & "")).ToList()
    End Function

    Private Shared Function Cell(ByVal pGrid As DataGridView, ByVal pKeyColumn As String, ByVal pKey As String, ByVal pColumn As String) As String
        ' Single fails if the key matches no row or more than one, which also shows that no
        ' duplicate has been added.
        Return pGrid.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells(pKeyColumn).Value & "") = pKey).Cells(pColumn).Value & ""
    End Function

    <Fact>
    Public Sub ABestObjectAddedAmendedPutOnTonightsAgendaAndDeleted()
        Dim bo = OpenBestObjects()
        Try
            app.OnUI(Sub()
                         bo.cmdAdd.PerformClick()
                         bo.txtAddNewNbr.Text = "7000"
                         bo.txtAddNewObjectName.Text = "Whirlpool Galaxy"
                         bo.txtAddNewType.Text = "GAL"
                         bo.txtMag1.Text = "8.4"
                         bo.TxtSize.Text = "11x7"
                         ' The grid shows RA as hours and minutes only, so 13h 29m 52s appears
                         ' below as 13:29. No sign is typed for the declination, and it shows as
                         ' +47:12.
                         bo.txtAddNewRA_hrs.Text = "13"
                         bo.txtAddNewRA_mins.Text = "29"
                         bo.txtAddNewRA_secs.Text = "52"
                         bo.txtAddNewDecDegs.Text = "47"
                         bo.txtAddNewDecMins.Text = "12"
                         bo.txtDescription.Text = "Face-on spiral with companion NGC 5195"
                     End Sub)
            ' The list of values is modal, so it is answered through ModalForms, which finds it by
            ' type, picks CVN and presses OK.
            ModalForms.Answering(app, Sub() bo.b_const_lov.PerformClick(),
                                 Function(f) TypeOf f Is astro.FrmLOV,
                                 Sub(f)
                                     Dim lov = CType(f, astro.FrmLOV)
                                     ModalForms.SelectRow(lov.grdLOV2, "code", "CVN")
                                     lov.cmdOk.PerformClick()
                                 End Sub)
            app.OnUI(Sub()
                         ' OK copies the picked code into the add form.
                         Assert.Equal("CVN", bo.txtConstCode.Text)
                         bo.CmdAddRecOK.PerformClick()
                         Assert.False(bo.FrameAddRecord.Visible)
                         Assert.Equal("CVN", Cell(bo.grdDataGrid2, "name", "Whirlpool Galaxy", "constcode"))
                         Assert.Equal("13:29", Cell(bo.grdDataGrid2, "name", "Whirlpool Galaxy", "rastr"))
                         Assert.Equal("+47:12", Cell(bo.grdDataGrid2, "name", "Whirlpool Galaxy", "decstr"))

                         ModalForms.SelectRow(bo.grdDataGrid2, "name", "Whirlpool Galaxy")
                         ' Amend refills the add boxes from the selected row, and the number shows
                         ' that the right object was loaded.
                         bo.CmdAmend.PerformClick()
                         Assert.Equal("7000", bo.txtAddNewNbr.Text)
                         bo.txtMag1.Text = "8.1"
                         ' Saving an amend updates the same row, and the Single inside Cell would
                         ' fail if a second Whirlpool row had been added.
                         bo.CmdAddRecOK.PerformClick()
                         Assert.Equal("8.1", Cell(bo.grdDataGrid2, "name", "Whirlpool Galaxy", "primarymag"))
                         ' The declination survives the amend unchanged.
                         Assert.Equal("+47:12", Cell(bo.grdDataGrid2, "name", "Whirlpool Galaxy", "decstr"))
                         ' Selected again so Add Agenda acts on this object.
                         ModalForms.SelectRow(bo.grdDataGrid2, "name", "Whirlpool Galaxy")
                     End Sub)

            ' With no result given, the information box is just acknowledged and its text
            ' returned.
            Dim said = Dialogs.Answering(app, Sub() bo.cmdAddAgenda.PerformClick())
            Assert.Contains("Best Object 7000 has been added to todays agenda", said)
            app.OnUI(Sub()
                         app.Main.mnuToolsAgenda.PerformClick()
                         Dim agenda = app.Main.MdiChildren.OfType(Of astro.frmAgenda)().Single()
                         Try
                             agenda.f_date.Text = Date.Today.ToShortDateString()
                             agenda.CmdFind.PerformClick()
                             ' The agenda names the entry BO plus the object's number and copies
                             ' its constellation, RA and description.
                             Assert.Equal("CVN", Cell(agenda.grdDataGrid2, "objectname", "BO7000", "constcode"))
                             Assert.Equal("13:29", Cell(agenda.grdDataGrid2, "objectname", "BO7000", "rastr"))
                             Assert.Equal("Face-on spiral with companion NGC 5195", Cell(agenda.grdDataGrid2, "objectname", "BO7000", "objectnotes"))
                         Finally
                             ' Closed in a Finally so a failed check does not leave the agenda
                             ' open for other tests.
                             agenda.Close()
                         End Try
                         ModalForms.SelectRow(bo.grdDataGrid2, "name", "Whirlpool Galaxy")
                     End Sub)

            ' The delete confirmation is answered OK.
            said = Dialogs.Answering(app, Sub() bo.cmdDelete.PerformClick(), DialogResult.OK)
            Assert.Contains("Delete record number  7000; are you sure?", said)
            app.OnUI(Sub() Assert.DoesNotContain("Whirlpool Galaxy", Column(bo.grdDataGrid2, "name")))
        Finally
            app.OnUI(Sub() bo.Close())
        End Try
    End Sub

    ''' <summary>
    ''' A code that is not a constellation's is refused with the screen's own message, both as the
    ''' find filter (the list stays as it was) and in a new object (nothing is added).
    ''' </summary>
    <Fact>
    Public Sub AnUnknownConstellationCodeIsRefused()
        Dim bo = OpenBestObjects()
        Try
            Dim before As List(Of String) = Nothing
            app.OnUI(Sub()
                         before = Column(bo.grdDataGrid2, "name")
                         bo.txtFindConstCode.Text = "XYZ"
                     End Sub)
            Dim said = Dialogs.Answering(app, Sub() bo.CmdFind.PerformClick())
            ' Only the refusal is shown.
            Assert.Equal({"Invalid Constellation Code"}, said)
            app.OnUI(Sub()
                         ' The grid still holds the names it had before the refused find.
                         Assert.Equal(before, Column(bo.grdDataGrid2, "name"))
                         ' Known codes pass whatever their case.
                         bo.txtFindConstCode.Text = "cyg"
                         ' Lower-case cyg matches the seed's CYG and filters to its one object.
                         bo.CmdFind.PerformClick()
                         Assert.Equal({"Albireo"}, Column(bo.grdDataGrid2, "name"))
                         bo.txtFindConstCode.Text = ""
                         ' Finding with an empty code brings back the full list, which the final
                         ' check compares with before.
                         bo.CmdFind.PerformClick()

                         bo.cmdAdd.PerformClick()
                         bo.txtAddNewNbr.Text = "7100"
                         bo.txtAddNewObjectName.Text = "Nowhere"
                         bo.txtConstCode.Text = "XYZ"
                     End Sub)
            ' Cancel straight after the refusal leaves no refused code in a box.
            said = Dialogs.Answering(app, Sub()
                                              bo.CmdAddRecOK.PerformClick()
                                              ' Both clicks run in one action: OK raises the
                                              ' refusal, which is answered, and Cancel then leaves
                                              ' the add frame.
                                              bo.CmdAddRecCancel.PerformClick()
                                          End Sub)
            Assert.Equal({"Invalid Constellation Code"}, said)
            ' Nothing was added.
            app.OnUI(Sub() Assert.Equal(before, Column(bo.grdDataGrid2, "name")))
        Finally
            app.OnUI(Sub() bo.Close())
        End Try
    End Sub

    ''' <summary>
    ''' Renumbering gives every object a number in steps of 10 in the order of the old numbers, so
    ''' an object slotted in as 15 becomes the second and the ones after it move up by 10.
    ''' </summary>
    <Fact>
    Public Sub RenumberingKeepsTheOrderInStepsOfTen()
        Dim bo = OpenBestObjects()
        Try
            Dim names As New List(Of String)
            app.OnUI(Sub()
                         ' Number 15 falls between the seeded 10 and 20, so the new object sorts
                         ' second.
                         Assert.True(astro.SQLRoutines.insertBestObjects(15, "OC", "Pleiades", "TAU", "1.6", "", 3, 47, 0, "+", 24, 7, 0, "M45", "110"))
                         ' Find reloads the grid so it shows the row inserted straight into the
                         ' database.
                         bo.CmdFind.PerformClick()
                         names = Column(bo.grdDataGrid2, "name")
                         Assert.Equal("Pleiades", names(1))
                     End Sub)
            ' The renumber question is answered Yes.
            Dim said = Dialogs.Answering(app, Sub() bo.CmdRenumber.PerformClick(), DialogResult.Yes)
            Assert.Equal({"This will renumber all records in increments of 10, Continue?"}, said)
            app.OnUI(Sub()
                         Assert.Equal(names, Column(bo.grdDataGrid2, "name"))
                         ' Numbers become 10, 20, 30 in the old order, so Pleiades, second, is now
                         ' 20 and each later object has moved up by 10.
                         Assert.Equal(Enumerable.Range(1, names.Count).Select(Function(i) (i * 10).ToString()), Column(bo.grdDataGrid2, "nbr"))
                         ModalForms.SelectRow(bo.grdDataGrid2, "name", "Pleiades")
                     End Sub)
            ' Removes the added object. The confirmation is answered OK.
            Dialogs.Answering(app, Sub() bo.cmdDelete.PerformClick(), DialogResult.OK)
        Finally
            app.OnUI(Sub() bo.Close())
        End Try
    End Sub

    ''' <summary>
    ''' A list of values closed with Cancel leaves the code already in the box (OK fills it, as in
    ''' the add-and-amend test).
    ''' </summary>
    <Fact>
    Public Sub AListOfValuesClosedWithCancelKeepsWhatWasThere()
        Dim bo = OpenBestObjects()
        Try
            ' A code is placed first so there is something for Cancel to keep.
            app.OnUI(Sub() bo.txtFindConstCode.Text = "LYR")
            ModalForms.Answering(app, Sub() bo.cmdConstLOV.PerformClick(),
                                 Function(f) TypeOf f Is astro.FrmLOV,
                                 Sub(f)
                                     Dim lov = CType(f, astro.FrmLOV)
                                     ModalForms.SelectRow(lov.grdLOV2, "code", "CYG")
                                     ' CYG is selected before Cancel, so a Cancel that still
                                     ' copied the selection would fail the check below.
                                     lov.cmdCancel.PerformClick()
                                 End Sub)
            app.OnUI(Sub()
                         Assert.Equal("LYR", bo.txtFindConstCode.Text)
                         ' The box is cleared before the screen closes.
                         bo.txtFindConstCode.Text = ""
                     End Sub)
        Finally
            app.OnUI(Sub() bo.Close())
        End Try
    End Sub

End Class
