''' <summary>
''' The observation agenda opened from the main menu (seed: three entries dated 11/03/2023), and
''' the rules the agenda rests on: today's date, a numbering that restarts for each date, and IDs
''' from the shared sequence.
''' </summary>
<Collection("The program")>
Public Class AgendaTests
    ''' <summary>
    ''' The fixture handed in by the "The program" collection; the tests open, click and read forms
    ''' only inside app.OnUI or through the Answering helpers.
    ''' </summary>
    Private ReadOnly app As TheProgram
    Private Const SeedDate As String = "11/03/2023"

    Public Sub New(ByVal pApp As TheProgram)
        app = pApp
        ' xUnit builds a new instance of this class for each test, so this call runs before every
        ' test and each one starts from the seed data.
        TheDatabases.Fresh()
    End Sub

    ''' <summary>Opens the agenda and lists pDate, as picking it in the calendar and pressing Find does.</summary>
    Private Function OpenAgendaFor(ByVal pDate As String) As astro.frmAgenda
        app.Main.mnuToolsAgenda.PerformClick()
        ' The filter skips an agenda closed earlier in the same test, which a reopening test would
        ' otherwise find. Last picks the newest of any that are still open.
        Dim agenda = app.Main.MdiChildren.OfType(Of astro.frmAgenda)().Last(Function(f) Not f.IsDisposed)
        agenda.f_date.Text = pDate
        agenda.CmdFind.PerformClick()
        Return agenda
    End Function

    Private Shared Function Cell(ByVal pAgenda As astro.frmAgenda, ByVal pObject As String, ByVal pColumn As String) As String
        ' Single fails the test if no row, or more than one row, has that object name; the
        ' trailing & "" turns a Nothing cell into an empty string.
        Return pAgenda.grdDataGrid2.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells("objectname").Value) = pObject).Cells(pColumn).Value & ""
    End Function

    <Fact>
    Public Sub AnEntryMarkedDoneWithANoteKeepsBothWhenTheAgendaIsOpenedAgain()
        ' Declared outside the lambdas so the later OnUI blocks and the note dialog work on the
        ' same form.
        Dim agenda As astro.frmAgenda = Nothing
        app.OnUI(Sub()
                     agenda = OpenAgendaFor(SeedDate)
                     Assert.Equal("No", Cell(agenda, "Jupiter", "completeYNAsYesNo"))
                     ModalForms.SelectRow(agenda.grdDataGrid2, "objectname", "Jupiter")
                     agenda.CmdMarkAsDone.PerformClick()
                     ' Jupiter is selected again after marking, so the note that follows is for
                     ' Jupiter whatever row the grid leaves selected.
                     ModalForms.SelectRow(agenda.grdDataGrid2, "objectname", "Jupiter")
                 End Sub)
        ' The note dialog is modal, so it is clicked through Answering rather than inside OnUI.
        ' The test picks it as a plain Form, not a subclass, that holds a text box.
        ModalForms.Answering(app, Sub() agenda.cmdAddNote.PerformClick(),
                             Function(f) f.GetType() Is GetType(Form) AndAlso f.Controls.OfType(Of TextBox)().Any(),
                             Sub(f)
                                 f.Controls.OfType(Of TextBox)().Single().Text = "Four moons and both belts"
                                 ' Setting DialogResult on a modal form closes it and returns OK
                                 ' to the agenda.
                                 f.DialogResult = DialogResult.OK
                             End Sub)
        app.OnUI(Sub()
                     agenda.Close()
                     ' Closing and reopening makes both values come from a new load, not from the
                     ' grid left in memory.
                     agenda = OpenAgendaFor(SeedDate)
                     Try
                         Assert.Equal("Yes", Cell(agenda, "Jupiter", "completeYNAsYesNo"))
                         Assert.Equal("Four moons and both belts", Cell(agenda, "Jupiter", "obsnotes"))
                         ' M31 still reads No, so marking changed only the selected entry.
                         Assert.Equal("No", Cell(agenda, "M31", "completeYNAsYesNo"))
                     Finally
                         ' In a Finally, so a failed assertion does not leave this agenda among
                         ' the MDI children seen by later tests.
                         agenda.Close()
                     End Try
                 End Sub)
    End Sub

    <Fact>
    Public Sub AnEntryMovedToTheDateShownAndThenDeleted()
        Dim agenda As astro.frmAgenda = Nothing
        app.OnUI(Sub()
                     agenda = OpenAgendaFor(SeedDate)
                     ModalForms.SelectRow(agenda.grdDataGrid2, "objectname", "Albireo")
                     ' The date box is changed after selecting, and Reset Date moves the selected
                     ' entry to the date in the box.
                     agenda.f_date.Text = "11/04/2023"
                 End Sub)
        Try
            ' Returns the texts of the message boxes shown and answers each with OK.
            Dim said = Dialogs.Answering(app, Sub() agenda.cmdResetDate.PerformClick(), DialogResult.OK)
            Assert.Contains(said, Function(t) t.Contains("to new date of 11/04/2023"))
            app.OnUI(Sub()
                         ' Albireo is the only row, so after the move the grid lists the new date.
                         Assert.Equal({"Albireo"}, agenda.grdDataGrid2.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("objectname").Value)))
                         ModalForms.SelectRow(agenda.grdDataGrid2, "objectname", "Albireo")
                     End Sub)
            said = Dialogs.Answering(app, Sub() agenda.cmdDelete.PerformClick(), DialogResult.OK)
            ' The prompt names the entry by date and number. The double space is part of the
            ' screen's text.
            Assert.Contains(said, Function(t) t.Contains("Delete record for  11/04/2023 No. 3"))
            app.OnUI(Sub()
                         Assert.Equal(0, agenda.grdDataGrid2.RowCount)
                         agenda.f_date.Text = SeedDate
                         agenda.CmdFind.PerformClick()
                         ' Back on the seed date Albireo is gone too, so it was moved, not copied,
                         ' before the delete.
                         Assert.DoesNotContain("Albireo", agenda.grdDataGrid2.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("objectname").Value)))
                     End Sub)
        Finally
            app.OnUI(Sub() agenda.Close())
        End Try
    End Sub

    ''' <summary>
    ''' Entries added for tonight carry today's short date, are numbered 1, 2 within that date, take
    ''' the next IDs of the shared sequence (seeded at 1000) and the type code of the agenda type.
    ''' </summary>
    <Fact>
    Public Sub EntriesAddedForTonightAreNumberedWithinTodayAndTakeTheNextSequenceIDs()
        ' The counter is read rather than assumed, so the check holds whatever value the seed
        ' leaves.
        Dim before As Integer = CInt(TheDatabases.Scalar("SELECT sequence_id FROM sequences"))
        Dim today As String = Date.Today.ToShortDateString()
        ' Today's existing entries are counted so the new rows can be found by skipping them. This
        ' relies on the list putting new rows after those already there.
        Dim todaysCount As Integer = astro.BASPopulateLists.GetAllObservationAgendaByDate(today).Count()
        app.OnUI(Sub()
                     Assert.True(astro.SQLRoutines.insertAgenda("M13", "HER", 16.695, 36.4667, 5.8, "Great Hercules Cluster", EvroRio.globalVars.enumAgendaType.microstar))
                     Assert.True(astro.SQLRoutines.insertAgenda("BO30", "ORI", 5.59, -5.45, 4.0, "Orion Nebula", EvroRio.globalVars.enumAgendaType.occurring))
                 End Sub)
        ' One sequence value is taken per insert.
        Assert.Equal(before + 2, CInt(TheDatabases.Scalar("SELECT sequence_id FROM sequences")))
        Dim rows = astro.BASPopulateLists.GetAllObservationAgendaByDate(today).Skip(todaysCount).ToList()
        Assert.Equal({before + 1, before + 2}, rows.Select(Function(r) r.ID))
        Assert.Equal({todaysCount + 1, todaysCount + 2}, rows.Select(Function(r) r.seqNo))
        ' Each enum value maps to a stored code: microstar gives MSR and occurring gives BO.
        Assert.Equal({"MSR", "BO"}, rows.Select(Function(r) r.oitCode))
        ' -5.45 degrees is stored as its sign and unsigned degrees and minutes: -05:27.
        Assert.Equal({"+", "-"}, rows.Select(Function(r) r.decSign))
        ' The degrees are unsigned (5, not -5) because the sign is held apart.
        Assert.Equal({36, 5}, rows.Select(Function(r) r.decDegs))
        ' 0.45 of a degree × 60 = 27 minutes.
        Assert.Equal(27, rows(1).decMins)
        ' The list shows it south of the equator, as text and as a number.
        Assert.Equal("-05:27", rows(1).decStr)
        Assert.True(rows(1).dec < 0)
    End Sub

End Class
