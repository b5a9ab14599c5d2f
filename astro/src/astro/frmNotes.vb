' Maintains a grid of file records, each holding a short description, a full description and a
' file path, and lets the user add, amend, delete and open them. Add and Amend share one entry
' panel: both open it, disable the main controls and set gAddAmendMode, then the OK or Cancel
' handler saves or discards the entry, hides the panel and re-enables the controls. Paths under
' My.Settings.folder_homefolder are stored with that prefix replaced by "$AWBHOME", and the prefix
' is expanded again before a file is opened. The grid is rebuilt from GetAllFileManagerList on
' load and after each save or delete.
Imports EvroRio
Namespace astro
Public Class frmNotes

    Private Const gADDMODE As Short = 1
    Private Const gAMENDMODE As Short = 2
    ''' <summary>
    ''' Holds gADDMODE or gAMENDMODE, set when the entry panel opens and read on OK to choose
    ''' between insert and update.
    ''' </summary>
    Private gAddAmendMode As Byte

    ''' <summary>
    ''' Index 0 is OK and 1 is Cancel. The wrapper handlers below pass these values because the
    ''' buttons are not in a control array.
    ''' </summary>
    Private Sub CmdAddRecOKCancel_Click(ByVal Index As Integer, ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try

            ' Only OK requires the three fields, so Cancel always closes the panel even when the
            ' fields are blank.
            If Index = 0 And (txtAddNewFileName.Text = "" Or txtAddNewDescription.Text = "" Or txtAddNewShortDescription.Text = "") Then
                AWBMsg("A file path and name, short description and full descrition must be entered")
                txtAddNewFileName.Focus()
                Exit Sub

            End If
            'Replace the complete file value with $AWBHOME
            If InStr(UCase(txtAddNewFileName.Text), UCase(My.Settings.folder_homefolder)) = 1 Then
                ' The prefix match ignores case, but the rest of the path keeps its case. With
                ' home folder "C:\AWB" and text "c:\awb\notes\a.txt", the match is at position 1,
                ' and Mid from position 7 gives "$AWBHOME\notes\a.txt".
                txtAddNewFileName.Text = "$AWBHOME" & Mid(txtAddNewFileName.Text, Len(My.Settings.folder_homefolder) + 1)
            End If

            If Index = 0 Then
                If gAddAmendMode = gADDMODE Then
                    CreateNewFileManagerRecord(txtAddNewFileName.Text, txtAddNewShortDescription.Text, txtAddNewDescription.Text)
                Else
                    ' The ID comes from the hidden txtAmendID box, which CmdAmend_Click fills from
                    ' the grid row's ID cell.
                    UpdateFileManagerRecord(CInt(CLng(txtAmendID.Text)), txtAddNewFileName.Text, txtAddNewShortDescription.Text, txtAddNewDescription.Text)
                End If
            End If
            txtAddNewFileName.Text = ""
            txtAddNewDescription.Text = ""
            txtAddNewShortDescription.Text = ""
            ' This undoes SetAllItems(False) from cmdAdd_Click or CmdAmend_Click, so the grid and
            ' buttons work again after either OK or Cancel.
            SetAllItems(True)
            FrameAddRecord.Visible = False
            FrameAddRecord.Enabled = False
            PicAddRecord.Visible = False
            PicAddRecord.Enabled = False
            If Index = 0 Then
                ' The grid reloads only after OK, because Cancel has changed no data.
                PopulateGrid()
            End If
            grdDataGrid2.Focus()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    Private Sub CmdAddRecOKCancel_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAddRecOK.Click

        Try

            CmdAddRecOKCancel_Click(0, sender, e)

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub
    Private Sub CmdAddRecOKCancel_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAddCancel.Click

        Try

            CmdAddRecOKCancel_Click(1, sender, e)

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub
    Private Sub CmdAmend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAmend.Click

        Try

            ' Checking RowCount first avoids reading CurrentRow while the grid is empty.
            If grdDataGrid2.RowCount = 0 Then
                AWBMsg("No records displayed - cannot select one to amend")
                Exit Sub
            End If
            ' Appending an empty string makes an empty cell come back as text, so the blank check
            ' below can compare it with "".
            Dim mPreserveShortDesc As String = grdDataGrid2.CurrentRow.Cells("shortdescription").Value & ""
            If mPreserveShortDesc = "" Then
                AWBMsg("Select a record to amend")
                grdDataGrid2.Focus()
                Exit Sub
            Else
                PicAddRecord.Visible = True
                PicAddRecord.Enabled = True
                FrameAddRecord.Enabled = True
                FrameAddRecord.Visible = True
                FrameAddRecord.Text = "Amend Record"
                txtAddNewShortDescription.Focus()
                ' The mode is set before the fields are filled, so OK on this panel updates the
                ' record instead of inserting a new one.
                gAddAmendMode = gAMENDMODE
                txtAddNewShortDescription.Text = grdDataGrid2.CurrentRow.Cells("shortdescription").Value
                txtAddNewFileName.Text = grdDataGrid2.CurrentRow.Cells("filename").Value
                txtAddNewDescription.Text = grdDataGrid2.CurrentRow.Cells("fulldescription").Value
                ' The record ID is kept on the form so the OK handler can pass it to
                ' updateFileManager.
                txtAmendID.Text = grdDataGrid2.CurrentRow.Cells("ID").Value
                SetAllItems(False)
            End If

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub
    ''' <summary>
    ''' Passing True enables the grid and every main button, and passing False disables them. This
    ''' keeps the user on the entry panel while it is open.
    ''' </summary>
    Sub SetAllItems(ByVal pEnableStatus As Boolean)

        Try

            grdDataGrid2.Enabled = pEnableStatus
            CmdViewFile.Enabled = pEnableStatus
            cmdAdd.Enabled = pEnableStatus
            cmdDelete.Enabled = pEnableStatus
            CmdAmend.Enabled = pEnableStatus
            cmdClose.Enabled = pEnableStatus

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click

        Try

            If grdDataGrid2.RowCount = 0 Then
                AWBMsg("No records displayed - cannot select one for deletion")
                Exit Sub
            End If
            ' The short description is read only to name the record in the confirmation prompt.
            Dim mShortDescription As String = grdDataGrid2.CurrentRow.Cells("shortdescription").Value & ""
            Dim mIdToBeDeleted As Integer
            Dim mMsgResponse As Short
            mIdToBeDeleted = grdDataGrid2.CurrentRow.Cells("ID").Value
            If mIdToBeDeleted.ToString = "" Then
                AWBMsg("Select a record to delete")
                grdDataGrid2.Focus()
            Else
                ' Nothing is deleted unless the user confirms with OK. After the delete, the grid
                ' reloads so the removed row disappears.
                mMsgResponse = AWBMsgOK("Delete record for  '" & mShortDescription & "'; are you sure?", MsgBoxStyle.OkCancel)
                If mMsgResponse = MsgBoxResult.Ok Then
                    deleteFromFileManager(mIdToBeDeleted)
                    PopulateGrid()
                    grdDataGrid2.Focus()
                End If
            End If

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub CmdFilePicker_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdFilePicker.Click

        Try

            ' The dialog opens in the home folder, so a chosen file there will usually get the
            ' "$AWBHOME" prefix below.
            FileDialog.InitialDirectory = My.Settings.folder_homefolder
            FileDialog.ShowDialog()
            If FileDialog.FileName <> "" Then
                txtAddNewFileName.Text = FileDialog.FileName
                'Replace the complete file value with $AWBHOME
                If InStr(UCase(txtAddNewFileName.Text), UCase(My.Settings.folder_homefolder)) = 1 Then
                    ' This is the same prefix rewrite as the OK handler applies, so the user sees
                    ' the stored form straight away.
                    txtAddNewFileName.Text = "$AWBHOME" & Mid(txtAddNewFileName.Text, Len(My.Settings.folder_homefolder) + 1)
                End If
            End If

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub
    ''' <summary>
    ''' The outcome is reported to the user by a message. Callers are not told whether the insert
    ''' succeeded.
    ''' </summary>
    Private Sub CreateNewFileManagerRecord(ByVal pAddNewFileName As String, ByVal pAddNewShortDescription As String, ByVal pAddNewDescription As String)

        Try

            If insertIntoFileManager(pAddNewFileName, pAddNewShortDescription, pAddNewDescription) = True Then
                AWBMsg("Record created")
            Else
                AWBMsg("Record creation failed", "", messaging.msgType.Critical)
            End If

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub
    Private Sub UpdateFileManagerRecord(ByVal pAmendID As Integer, ByVal pAddNewFileName As String, ByVal pAddNewShortDescription As String, ByVal pAddNewDescription As String)

        Try
            ' updateFileManager takes the filename last, after the two descriptions, which differs
            ' from this method's parameter order.
            If updateFileManager(pAmendID, pAddNewShortDescription, pAddNewDescription, pAddNewFileName) Then
                AWBMsg("Record updated")
            Else
                AWBMsg("Record update failed", "", messaging.msgType.Critical)
            End If

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub
    Private Sub CmdViewFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdViewFile.Click

        Try

            If grdDataGrid2.RowCount = 0 Then
                AWBMsg("No records displayed - cannot select one to view")
                Exit Sub
            End If
            Dim mFileName As String = ""
            ' The ID cell must be non-empty before the file path is read.
            If grdDataGrid2.CurrentRow.Cells("ID").Value & "" = "" Then
                AWBMsg("Select a record to view")
                grdDataGrid2.Focus()
            Else
                mFileName = grdDataGrid2.CurrentRow.Cells("filename").Value
                'Replace $AWBHOME with My.Settings.folder_homefolder
                If InStr(mFileName, "$AWBHOME") = 1 Then
                    ' "$AWBHOME" is 8 characters long, so Mid from position 9 keeps the rest of
                    ' the path. For example, "$AWBHOME\notes\a.txt" with home "C:\AWB" becomes
                    ' "C:\AWB\notes\a.txt". This match is case-sensitive, unlike the rewrite on
                    ' save.
                    mFileName = My.Settings.folder_homefolder + Mid(mFileName, 9)
                End If
                ' The resolved path is passed to Process.Start. A failure to open it reaches the
                ' Catch below and is reported through UtlErr.
                Process.Start(mFileName)
            End If

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    Private Sub frmNotes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            frmMDI.utlCenterForm(Me)

            ' The grid is filled once on load. After that it is refilled only by OK and by delete.
            PopulateGrid()


        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub
    Private Sub PopulateGrid()
        Dim mFileManagerList As List(Of fileManagerList) = Nothing
        Dim mColPos As Integer
        Try
            ' Detaching the data source before columns are added keeps the old list from staying
            ' bound while the grid is rebuilt.
            grdDataGrid2.DataSource = Nothing

            mFileManagerList = BASPopulateLists.GetAllFileManagerList

            BasDataGridUtils.initReadOnlyDataViewGrid(grdDataGrid2)

            ' Columns are added by name, and the handlers use these names to read cells from
            ' CurrentRow. Each DataPropertyName binds a column to the matching property of
            ' fileManagerList.
            mColPos = grdDataGrid2.Columns.Add("ID", "Nbr")
            grdDataGrid2.Columns(mColPos).DataPropertyName = "ID"
            ' The ID column is hidden, but its value can still be read for amend, delete and view.
            grdDataGrid2.Columns(mColPos).Visible = False

            mColPos = grdDataGrid2.Columns.Add("shortdescription", "Short Description")
            grdDataGrid2.Columns(mColPos).DataPropertyName = "shortdescription"

            mColPos = grdDataGrid2.Columns.Add("fulldescription", "Full Description")
            grdDataGrid2.Columns(mColPos).DataPropertyName = "fulldescription"

            mColPos = grdDataGrid2.Columns.Add("Filename", "Filename")
            grdDataGrid2.Columns(mColPos).DataPropertyName = "Filename"

            grdDataGrid2.DataSource = mFileManagerList
            ' Columns are first sized to their displayed content, and then the Filename column is
            ' set to fill the remaining width.
            grdDataGrid2.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)

            'Reset Filename Field to fill remainder of the datagridview
            grdDataGrid2.Columns("Filename").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            ' The count comes from the list just loaded, so it matches the rows in the grid.
            txtNbrRecs.Text = "There are " & mFileManagerList.Count.ToString & " records currently in the File Manager"
            grdDataGrid2.Focus()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click

        Try
            PicAddRecord.Visible = True
            PicAddRecord.Enabled = True
            FrameAddRecord.Enabled = True
            FrameAddRecord.Visible = True
            ' The same panel is used for amending, so its caption is reset here to show which mode
            ' is active.
            FrameAddRecord.Text = "Add New Record"
            SetAllItems(False)
            txtAddNewFileName.Text = ""
            txtAddNewDescription.Text = ""
            txtAddNewShortDescription.Focus()
            ' Add mode makes OK call CreateNewFileManagerRecord rather than
            ' UpdateFileManagerRecord.
            gAddAmendMode = gADDMODE

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        Try

            ' Close goes through KeyExit, so both paths end in Me.Close and the FormClosed handler
            ' below.
            KeyExit()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub
    Sub KeyExit()

        Try

            Me.Close()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
    Private Sub txtAddNewDescription_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAddNewDescription.Enter

        Try

            UtlHighlight()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub
    Private Sub txtAddNewFileName_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAddNewFileName.Enter

        Try

            UtlHighlight()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    Private Sub frmNotes_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Try

            ' On close, the main form's RestablishMDILogo method is called.
            frmMDI.RestablishMDILogo()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub
End Class
End Namespace
