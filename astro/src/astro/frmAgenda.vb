' Lists agenda records in a read-only grid, either for the date typed in f_date or for all dates,
' and lets the user add a note to one record, toggle its done flag, move it to the shown date, or
' delete one record, a date's records or every record. The f_date text box is the shared state:
' Reset, the day stepper and the calendar all set it, and each change to the data ends by calling
' PopulateGrid(f_date.Text) so the grid shows the result. PopulateGrid gives the grid columns
' named "obsdate", "seqno", "completeyn", "ID" and "obsnotes", and the other handlers read the
' current row through those names, so these names must stay in step. Each handler wraps its work
' in Try and passes the exception message and its own method name to UtlErr.
Imports EvroRio.messaging
Imports EvroRio.fieldValidation
Imports System.Data.SqlServerCe
Imports System.Reflection
Imports EvroRio.dbAccess
Imports EvroRio.countries
Imports System.Data.Common

Namespace astro

Public Class frmAgenda

    Private Sub CmdFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdFind.Click

        Dim ldTestDate As Date
        Dim lYear, lMonth, lDay, lHour As Short
        Dim lsMessage As String = ""

        Try
            ' An empty date skips validation, and PopulateGrid("") then lists all dates. A
            ' non-empty date must pass utlValidDate; otherwise the message it fills in is shown
            ' and the grid is left unchanged.
            If f_date.Text <> "" Then
                If utlValidDate(f_date.Text, ldTestDate, lDay, lMonth, lYear, lsMessage) = False Then
                    AWBMsg(lsMessage, "Date", msgType.msgError)
                    Exit Sub
                End If
            End If

            ' Only the original text is passed on, so the grid filter uses exactly what the user
            ' typed.
            PopulateGrid(f_date.Text)

        Catch ex As System.Exception
            UtlErr(ex.Message, MethodInfo.GetCurrentMethod.Name)
        End Try

    End Sub


    Private Sub CmdReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReset.Click

        Try
            ' Reuses the Find handler rather than calling PopulateGrid directly, so today's date
            ' goes through the same validation path before the grid reloads.
            f_date.Text = utlGetTodayShortDate()
            CmdFind_Click(sender, e)
            f_date.Focus()

        Catch ex As System.Exception
            UtlErr(ex.Message, MethodInfo.GetCurrentMethod.Name)
        End Try

    End Sub

    Private Sub cmdShowMonthView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowMonthView.Click

        Try
            ' Only shows or hides the calendar; picking a date is handled in
            ' MonthCalendar_DateSelected.
            MonthCalendar.Visible = Not MonthCalendar.Visible

        Catch ex As System.Exception
            UtlErr(ex.Message, MethodInfo.GetCurrentMethod.Name)
        End Try

    End Sub

    Private Sub cmdAddNote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddNote.Click

        Try

            ' An empty grid has no CurrentRow, so the handler stops here before any Cells lookup.
            If grdDataGrid2.RowCount = 0 Then
                AWBMsg("No records displayed - query and then select for adding a note", "", msgType.msgInfo)
                Exit Sub
            End If

            Dim obsdate, obsnotes As String
            Dim agendaID As Integer
            Dim sNotes As String = ""
            obsdate = grdDataGrid2.CurrentRow.Cells("obsdate").Value
            obsnotes = grdDataGrid2.CurrentRow.Cells("obsnotes").Value
            agendaID = grdDataGrid2.CurrentRow.Cells("ID").Value

            ' In Visual Basic a Nothing string compares equal to "", so an empty or missing date
            ' cell is treated as no selection.
            If obsdate = "" Then
                AWBMsg("Select a record to add an observation note", 1, msgType.msgError)
                Exit Sub
            End If

            Dim result As String
            ' The existing note is offered as the default text, so the user edits it rather than
            ' retyping it.
            result = InputBox("Enter an observation note for this record", "Observation Note", obsnotes)

            ' as long as the result is not empty (the user did not click the Cancel button), update the record
            If result <> "" Then
                sNotes = result

                ' The hidden "ID" column identifies the row to change. The grid is then rebuilt
                ' with the current filter, so the new note appears.
                updateAgendaObsNotes(sNotes, agendaID)

                PopulateGrid(f_date.Text)
            End If

        Catch ex As System.Exception
            UtlErr(ex.Message, MethodInfo.GetCurrentMethod.Name)
        End Try

    End Sub

    Private Sub frmAgenda_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Try
            'Center the form
            frmMDI.utlCenterForm(Me, True)

            ' The date box starts at today, so the first load shows only today's records.
            f_date.Text = utlGetTodayShortDate()

            PopulateGrid(f_date.Text)

        Catch ex As System.Exception
            UtlErr(ex.Message, MethodInfo.GetCurrentMethod.Name)
        End Try

    End Sub
    ''' <summary>
    ''' Rebuilds the grid from scratch on every call. Pdate "" asks GetAllObservationAgendaByDate
    ''' for every date; any other value is passed through as text. txtTotal gets the count from
    ''' getTotalAgendaRecords, while txtNbrRecs counts only the rows loaded here.
    ''' </summary>
    Private Sub PopulateGrid(ByVal Pdate As String)
        Dim msg As String = ""

        Try

            txtTotal.Text = getTotalAgendaRecords().ToString()

            ' Detaches the old list before the columns are set up again for the new data.
            grdDataGrid2.DataSource = Nothing

            Dim oaList As List(Of observationAgendaList) = GetAllObservationAgendaByDate(Pdate)

            initReadOnlyDataViewGrid(grdDataGrid2, True)

            Dim lCol As Integer
            ' Each column's name is the key the handlers use in Cells(...). Its DataPropertyName
            ' binds it to the matching property of observationAgendaList, so renaming either one
            ' breaks the lookups or leaves the column empty.
            lCol = grdDataGrid2.Columns.Add("obsdate", "Date")
            grdDataGrid2.Columns(lCol).DataPropertyName = "obsdate"
            lCol = grdDataGrid2.Columns.Add("seqno", "Nbr")
            grdDataGrid2.Columns(lCol).DataPropertyName = "seqno"
            lCol = grdDataGrid2.Columns.Add("oitcode", "Code")
            grdDataGrid2.Columns(lCol).DataPropertyName = "oitcode"
            lCol = grdDataGrid2.Columns.Add("objectname", "Name")
            grdDataGrid2.Columns(lCol).DataPropertyName = "objectname"
            lCol = grdDataGrid2.Columns.Add("constcode", "Const")
            grdDataGrid2.Columns(lCol).DataPropertyName = "constcode"
            lCol = grdDataGrid2.Columns.Add("rastr", "RA")
            grdDataGrid2.Columns(lCol).DataPropertyName = "rastr"
            lCol = grdDataGrid2.Columns.Add("decstr", "Dec")
            grdDataGrid2.Columns(lCol).DataPropertyName = "decstr"
            lCol = grdDataGrid2.Columns.Add("mag", "Mag")
            grdDataGrid2.Columns(lCol).DataPropertyName = "mag"
            ' The raw done flag is kept in a hidden column because CmdMarkAsDone_Click reads it
            ' numerically; the visible "Done?" column shows completeYNAsYesNo instead.
            lCol = grdDataGrid2.Columns.Add("completeyn", "completeyn")
            grdDataGrid2.Columns(lCol).DataPropertyName = "completeyn"
            grdDataGrid2.Columns(lCol).Visible = False
            lCol = grdDataGrid2.Columns.Add("completeYNAsYesNo", "Done?")
            grdDataGrid2.Columns(lCol).DataPropertyName = "completeYNAsYesNo"
            lCol = grdDataGrid2.Columns.Add("objectnotes", "Description")
            grdDataGrid2.Columns(lCol).DataPropertyName = "objectnotes"
            lCol = grdDataGrid2.Columns.Add("obsnotes", "Notes")
            grdDataGrid2.Columns(lCol).DataPropertyName = "obsnotes"
            ' The hidden ID is the record key used by every update and delete on this form.
            lCol = grdDataGrid2.Columns.Add("ID", "ID")
            grdDataGrid2.Columns(lCol).DataPropertyName = "ID"
            grdDataGrid2.Columns(lCol).Visible = False
            grdDataGrid2.DataSource = oaList

            grdDataGrid2.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
            ' The notes column takes the width left over after the other columns are sized to
            ' their displayed cells.
            grdDataGrid2.Columns("obsnotes").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            txtNbrRecs.Text = oaList.Count.ToString()
            ' For example, Pdate "" gives "Nbr of agenda records for all dates:".
            LblNbrForDate.Text = "Nbr of agenda records for " & If(Pdate = "", "all dates", Pdate) & ":"

            grdDataGrid2.Focus()


        Catch ex As System.Exception
            UtlErr(ex.Message, MethodInfo.GetCurrentMethod.Name)
        End Try

    End Sub
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click

        Try

            If grdDataGrid2.RowCount = 0 Then
                AWBMsg("No records displayed - query and then select for deletion", "", msgType.msgInfo)
                Exit Sub
            End If

            Dim obsdate As Object
            Dim obsnotes As Object
            Dim seqno As Integer
            Dim agendaID As Integer
            Dim iMsg As Short

            obsdate = grdDataGrid2.CurrentRow.Cells("obsdate").Value
            seqno = grdDataGrid2.CurrentRow.Cells("seqno").Value
            agendaID = grdDataGrid2.CurrentRow.Cells("ID").Value

            ' Same no-selection test as in cmdAddNote_Click. Here obsdate is an Object, so the
            ' comparison is late bound.
            If obsdate = "" Then
                AWBMsg("Select a record to delete", 1, msgType.msgError)
                grdDataGrid2.Focus()
                Exit Sub
            End If

            iMsg = AWBMsgOK("Delete record for  " & obsdate & " No. " & seqno.ToString & "; are you sure?", MsgBoxStyle.OkCancel, "")

            ' A return value of 1 from AWBMsgOK is treated as OK; any other value leaves the
            ' record in place.
            If iMsg = 1 Then 'OK; delete the record

                deleteFromAgendaByID(agendaID)

                PopulateGrid(f_date.Text)

            End If

        Catch ex As System.Exception
            UtlErr(ex.Message, MethodInfo.GetCurrentMethod.Name)
        End Try

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        Try
            KeyExit()

        Catch ex As System.Exception
            UtlErr(ex.Message, MethodInfo.GetCurrentMethod.Name)
        End Try

    End Sub

    Sub KeyExit()

        Try
            Me.Close()
        Catch ex As System.Exception
            UtlErr(ex.Message, MethodInfo.GetCurrentMethod.Name)
        End Try

    End Sub

    ''' <summary>
    ''' Runs after the form has closed, so frmMDI.RestablishMDILogo is called whether the form was
    ''' closed by cmdClose or by the window frame.
    ''' </summary>
    Private Sub frmAgenda_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Try
            frmMDI.RestablishMDILogo()

        Catch ex As System.Exception
            UtlErr(ex.Message, MethodInfo.GetCurrentMethod.Name)
        End Try

    End Sub

    Private Sub MonthCalendar_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar.DateSelected

        Try
            ' Only fills in the date box and hides the calendar. The grid is not reloaded until
            ' Find or another action runs.
            f_date.Text = MonthCalendar.SelectionStart.ToShortDateString
            MonthCalendar.Visible = Not MonthCalendar.Visible
            grdDataGrid2.Focus()

        Catch ex As System.Exception
            UtlErr(ex.Message, MethodInfo.GetCurrentMethod.Name)
        End Try

    End Sub

    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged

        Try

            ' Steps the date by the stepper's value in days. For example, if f_date holds 5 March
            ' and the up arrow makes Value 1, the box becomes 6 March. CDate reads the text with
            ' the current culture, so an empty or unparsable date raises an exception, which goes
            ' to UtlErr.
            Dim DJan1date As Date = CDate(f_date.Text)
            DJan1date = DJan1date.AddDays(NumericUpDown1.Value)
            f_date.Text = DJan1date.ToShortDateString
            ' Resetting Value to 0 keeps each click a step of one day. If Value was non-zero, this
            ' raises ValueChanged again, and that nested call adds zero days.
            NumericUpDown1.Value = 0

            ' The grid reloads automatically only when the PrefOptionAutoRedrawDateIncDec setting
            ' is "Y"; otherwise the user must press Find.
            If My.Settings.PrefOptionAutoRedrawDateIncDec = "Y" Then
                CmdFind_Click(sender, e)
            End If

        Catch ex As System.Exception
            UtlErr(ex.Message, MethodInfo.GetCurrentMethod.Name)
        End Try

    End Sub

    Private Sub cmdDeleteAllForDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteAllForDate.Click

        Try
            deleteRecords(f_date.Text)

        Catch ex As System.Exception
            UtlErr(ex.Message, MethodInfo.GetCurrentMethod.Name)
        End Try

    End Sub
    Private Sub cmdDeleteAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteAll.Click

        Try
            deleteRecords("")

        Catch ex As System.Exception
            UtlErr(ex.Message, MethodInfo.GetCurrentMethod.Name)
        End Try

    End Sub
    ''' <summary>
    ''' pDate "" means every date, and the confirmation text changes to match. The same pDate is
    ''' passed to deleteFromAgendaByDate.
    ''' </summary>
    Private Sub deleteRecords(ByVal pDate As String)

        Try
            Dim iMsg As Short

            If pDate = "" Then
                iMsg = AWBMsgOK("Delete ALL records for ALL dates; are you sure?", MsgBoxStyle.OkCancel, "")
            Else
                iMsg = AWBMsgOK("Delete ALL records for the date of  '" & f_date.Text & "'; are you sure?", MsgBoxStyle.OkCancel, "")
            End If

            If iMsg = 1 Then

                deleteFromAgendaByDate(pDate)

                ' The grid reloads with f_date.Text, not pDate. After deleting all records, the
                ' view therefore returns to the date in the box.
                PopulateGrid(f_date.Text)

            End If

        Catch ex As System.Exception
            UtlErr(ex.Message, MethodInfo.GetCurrentMethod.Name)
        End Try

    End Sub

    Private Sub CmdMarkAsDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdMarkAsDone.Click

        Try

            If grdDataGrid2.RowCount = 0 Then
                AWBMsg("No records displayed - query and then select one to toggle 'Done'", "", msgType.msgInfo)
                Exit Sub
            End If

            Dim obsdate As Object
            Dim completeYN As Integer
            Dim agendaID As Integer
            Dim sNotes As String = ""
            obsdate = grdDataGrid2.CurrentRow.Cells("obsdate").Value
            agendaID = grdDataGrid2.CurrentRow.Cells("ID").Value
            completeYN = grdDataGrid2.CurrentRow.Cells("completeyn").Value

            If obsdate = "" Then
                AWBMsg("Select a record to toggle the 'Done?' flag", 1, msgType.msgError)
                Exit Sub
            End If

            ' Any non-zero flag counts as done. For example, 0 becomes 1, and 1 (or any other
            ' non-zero value) becomes 0.
            If completeYN = 0 Then
                completeYN = 1
            Else
                completeYN = 0
            End If

            updateAgendaDone(completeYN, agendaID)

            PopulateGrid(f_date.Text)

        Catch ex As System.Exception
            UtlErr(ex.Message, MethodInfo.GetCurrentMethod.Name)
        End Try

    End Sub
    Private Sub cmdFindAllDates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFindAllDates.Click

        Try
            PopulateGrid("")

        Catch ex As System.Exception
            UtlErr(ex.Message, MethodInfo.GetCurrentMethod.Name)
        End Try

    End Sub

    Private Sub cmdResetDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetDate.Click

        Try

            If grdDataGrid2.RowCount = 0 Then
                AWBMsg("No records displayed - query and then select for reset of date", "", msgType.msgInfo)
                Exit Sub
            End If

            Dim obsdate As String
            Dim obsnotes As String
            Dim agendaID As Integer
            Dim seqno As Integer
            Dim msg As String = ""
            Dim iMsg As Short

            seqno = grdDataGrid2.CurrentRow.Cells("seqno").Value
            agendaID = grdDataGrid2.CurrentRow.Cells("ID").Value
            obsdate = grdDataGrid2.CurrentRow.Cells("obsdate").Value
            obsnotes = grdDataGrid2.CurrentRow.Cells("obsnotes").Value

            If obsdate = "" Then
                AWBMsg("Select the record to reset the date", 1, msgType.msgError)
                Exit Sub
            End If

            ' Moves the selected record to the date currently in f_date, not to a date chosen in
            ' the grid.
            iMsg = AWBMsgOK("Set the agenda date for No. " & seqno.ToString & " (" & obsdate & ") to new date of " & f_date.Text & "; are you sure?", MsgBoxStyle.OkCancel, "")

            If iMsg = 1 Then

                updateAgendaDate(f_date.Text, agendaID)

                ' Reloading with the new date keeps the moved record in view.
                PopulateGrid(f_date.Text)

            End If

        Catch ex As System.Exception
            UtlErr(ex.Message, MethodInfo.GetCurrentMethod.Name)
        End Try

    End Sub

    ''' <summary>
    ''' RowEnter is raised before CurrentRow moves, so the entered row is taken from e.RowIndex. The
    ''' full note and description go into separate text boxes because the grid cells may be
    ''' truncated.
    ''' </summary>
    Private Sub grdDataGrid2_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles grdDataGrid2.RowEnter

        Try
            If grdDataGrid2.RowCount > 0 Then
                txtFullNote.Text = grdDataGrid2.Rows(e.RowIndex).Cells("obsnotes").Value
                txtFullDescription.Text = grdDataGrid2.Rows(e.RowIndex).Cells("objectnotes").Value
            End If

        Catch ex As System.Exception
            UtlErr(ex.Message, MethodInfo.GetCurrentMethod.Name)
        End Try

    End Sub

End Class

End Namespace
