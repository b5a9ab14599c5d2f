''' <summary>
''' The notes (file records) and my observation locations screens opened from the main menu; seed
''' rows are those of DAL/AWB.seed.sql.
''' </summary>
<Collection("The program")>
Public Class NotesAndLocationsTests
    Private ReadOnly app As TheProgram

    Public Sub New(ByVal pApp As TheProgram)
        app = pApp
        ' xUnit builds a new instance of this class for each test, so every test starts from
        ' freshly seeded databases and earlier adds or deletes cannot leak into it.
        TheDatabases.Fresh()
    End Sub

    ''' <summary>
    ''' Concatenating with an empty string turns a cell holding Nothing into "", so CStr never sees
    ''' a null; the values come back in the grid's row order.
    ''' </summary>
    Private Shared Function Column(ByVal pGrid As DataGridView, ByVal pName As String) As List(Of String)
        Return pGrid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(pName).Value & "")).ToList()
    End Function

    <Fact>
    Public Sub ANotesRecordIsAddedAmendedAndDeleted()
        ' Declared outside the lambdas so that later UI steps, the Answering calls and the Finally
        ' block all reach the same screen.
        Dim notes As astro.frmNotes = Nothing
        app.OnUI(Sub()
                     app.Main.mnuToolsNotes.PerformClick()
                     notes = app.Main.MdiChildren.OfType(Of astro.frmNotes)().Single()
                     notes.cmdAdd.PerformClick()
                     notes.txtAddNewShortDescription.Text = "Marathon"
                     notes.txtAddNewDescription.Text = "Checklist for the March Messier marathon"
                     notes.txtAddNewFileName.Text = "$AWBHOME\Notes\Marathon.txt"
                 End Sub)
        Try
            ' The click runs on the window thread, and each message box is closed with OK; exactly
            ' one box, reading "Record created", is expected.
            Assert.Equal({"Record created"}, Dialogs.Answering(app, Sub() notes.CmdAddRecOK.PerformClick()))
            app.OnUI(Sub()
                         ' The seed holds two records, and the new one is expected to show up
                         ' last.
                         Assert.Equal({"Observing log", "Equipment list", "Marathon"}, Column(notes.grdDataGrid2, "shortdescription"))
                         ' Making Marathon the current row is what lets Amend load that record
                         ' into the edit fields.
                         ModalForms.SelectRow(notes.grdDataGrid2, "shortdescription", "Marathon")
                         notes.CmdAmend.PerformClick()
                         notes.txtAddNewShortDescription.Text = "Messier marathon"
                     End Sub)
            Assert.Equal({"Record updated"}, Dialogs.Answering(app, Sub() notes.CmdAddRecOK.PerformClick()))
            app.OnUI(Sub()
                         Assert.Equal({"Observing log", "Equipment list", "Messier marathon"}, Column(notes.grdDataGrid2, "shortdescription"))
                         ModalForms.SelectRow(notes.grdDataGrid2, "shortdescription", "Messier marathon")
                     End Sub)
            ' The confirmation box is answered OK explicitly, so the delete goes ahead; its text
            ' keeps the program's double space.
            Dim said = Dialogs.Answering(app, Sub() notes.cmdDelete.PerformClick(), DialogResult.OK)
            Assert.Equal({"Delete record for  'Messier marathon'; are you sure?"}, said)
            app.OnUI(Sub() Assert.Equal({"Observing log", "Equipment list"}, Column(notes.grdDataGrid2, "shortdescription")))
        Finally
            ' Closing in Finally, even after a failed assertion, keeps a later Single() lookup
            ' from finding two notes screens.
            app.OnUI(Sub() notes.Close())
        End Try
    End Sub

    ''' <summary>
    ''' This does not switch threads itself, so callers run it inside app.OnUI.
    ''' </summary>
    Private Function OpenMyLocations() As astro.frmMyLocations
        app.Main.mnuSetupMyLocations.PerformClick()
        Return app.Main.MdiChildren.OfType(Of astro.frmMyLocations)().Single()
    End Function

    ''' <summary>
    ''' A row cleared in all three fields, as the rule allows, is saved blank, and the rows after it
    ''' are saved too.
    ''' </summary>
    <Fact>
    Public Sub AnEditedAndABlankedLocationAreSavedAndShownNextTime()
        Dim locations As astro.frmMyLocations = Nothing
        ' Field suffix n maps to cities row ID n+1, so fields _6 and _9 are rows 7 and 10.
        app.OnUI(Sub()
                     locations = OpenMyLocations()
                     Assert.Equal("Paris Observatory", locations.txtName_9.Text)
                     locations.txtName_9.Text = "Meudon Observatory"
                     locations.txtlatitude_9.Text = "48.81"
                     locations.txtLongitude_9.Text = "2.23"
                     locations.txtName_6.Text = ""
                     locations.txtlatitude_6.Text = ""
                     locations.txtLongitude_6.Text = ""
                 End Sub)
        Assert.Equal({"All Locations saved"}, Dialogs.Answering(app, Sub() locations.cmdSave.PerformClick()))
        ' Rows 7 and 10 are joined in ID order: a blank name followed by "Meudon Observatory"
        ' gives "|Meudon Observatory".
        Assert.Equal("|Meudon Observatory", TheDatabases.Scalar("SELECT group_concat(name, '|') FROM (SELECT name FROM cities WHERE ID IN (7, 10) ORDER BY ID)"))
        app.OnUI(Sub()
                     locations.Close()
                     ' Reopening reloads from the database, so the values checked here are the
                     ' saved ones, not leftovers in the text boxes.
                     locations = OpenMyLocations()
                     Try
                         Assert.Equal("Meudon Observatory", locations.txtName_9.Text)
                         Assert.Equal("48.81", locations.txtlatitude_9.Text)
                         Assert.Equal("2.23", locations.txtLongitude_9.Text)
                         Assert.Equal("Royal Observatory Greenwich", locations.txtName_0.Text)
                         ' Joining the three fields with "|" gives "||" only when all three are
                         ' empty.
                         Assert.Equal("||", locations.txtName_6.Text & "|" & locations.txtlatitude_6.Text & "|" & locations.txtLongitude_6.Text)
                     Finally
                         locations.Close()
                     End Try
                 End Sub)
    End Sub

    <Fact>
    Public Sub ALocationWithoutANameIsRefusedAndNothingIsSaved()
        Dim locations As astro.frmMyLocations = Nothing
        app.OnUI(Sub()
                     locations = OpenMyLocations()
                     ' Row 9 loses its name while row 8 gets a valid new latitude; the reopened
                     ' screen shows both seed values, so one bad row stops the whole save.
                     locations.txtName_8.Text = ""
                     locations.txtlatitude_7.Text = "-31.5"
                 End Sub)
        Dim said = Dialogs.Answering(app, Sub() locations.cmdSave.PerformClick())
        Assert.Equal({"A location must specify a name, latitude and longitude or all must be blank"}, said)
        app.OnUI(Sub()
                     locations.Close()
                     locations = OpenMyLocations()
                     Try
                         Assert.Equal("Roque de los Muchachos", locations.txtName_8.Text)
                         Assert.Equal("-31.27", locations.txtlatitude_7.Text)
                     Finally
                         locations.Close()
                     End Try
                 End Sub)
    End Sub

End Class
