' Lets the user pick a constellation code, either typed (letters only) or chosen from a
' list-of-values dialog, and then lists that constellation's GCVS records from GetAllGCVS in a
' read-only grid. utlCheckConstCode checks the code twice: when the text box loses focus, and
' again when Find is pressed. Only Find rejects an empty code. PopulateGrid rebuilds the grid's
' columns by hand and binds them by property name to the returned list. Closing the form restores
' the MDI parent's logo.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports EvroRio.BasDataGridUtils
Imports EvroRio.SQLRoutines
Imports EvroRio.BASPopulateLists
Imports EvroRio.Messaging
Imports EvroRio.FieldValidation

Namespace astro
Public Class frmGCVSStars
    ''' <summary>
    ''' Opens the list-of-values dialog with "CONST" as its first input. A non-empty first output
    ''' replaces the text box contents, while an empty one leaves the current text untouched. The
    ''' Using block disposes the dialog before focus returns to the text box.
    ''' </summary>
    Private Sub b_const_lov_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles b_const_lov.Click
        Try
            Using frm As New FrmLOV
            frm.LOVParams.InParams(1) = "CONST"
            frm.ShowDialog()
            If frm.LOVParams.OutParams(1) <> "" Then
                txtConst.Text = frm.LOVParams.OutParams(1)
            End If
            End Using
            txtConst.Focus()
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    ''' <summary>
    ''' Repeats the check done when leaving the text box and also refuses an empty code.
    ''' PopulateGrid is therefore only called with a non-empty code that utlCheckConstCode accepted.
    ''' </summary>
    Private Sub b_find_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles b_find.Click
        Try
            If txtConst.Text <> "" Then
                If Not utlCheckConstCode(txtConst.Text) Then
                    AWBMsg("Invalid Constellation Code", "", msgType.Warning)
                    txtConst.Focus()
                    Exit Sub
                End If
            Else
                AWBMsg("A constellation code must be entered", "", msgType.Warning)
                txtConst.Focus()
                Exit Sub
            End If
            Call PopulateGrid(txtConst.Text)
            grdDataGrid2.Focus()
            Exit Sub
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    ''' <summary>
    ''' Clears the code only; the grid keeps the previous results until the next Find.
    ''' </summary>
    Private Sub CmdNewSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles CmdNewSearch.Click
        Try
            txtConst.Text = ""
            txtConst.Focus()
            Exit Sub
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    Private Sub frmGCVSStars_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) _
        Handles MyBase.FormClosed
        Try
            frmMDI.RestablishMDILogo()
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    Private Sub frmGCVSStars_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
        Handles MyBase.Load
        ' Resume Next continues at the statement after the failing one. An error from centering is
        ' reported, and the handler then reaches Exit Sub.
        On Error GoTo Form_Load_Error
        frmMDI.utlCenterForm(Me, True)
        Exit Sub
Form_Load_Error:
        UtlErr(Err.Description, "Form_Load")
        Resume Next
    End Sub
    Private Sub PopulateGrid(ByVal pConstCode As String)
        Try
            ' Unbinds the previous search's list before the grid is reinitialised and the new list
            ' is bound.
            Me.grdDataGrid2.DataSource = Nothing
            Dim mst As List(Of GCVSList) = GetAllGCVS(pConstCode)
            initReadOnlyDataViewGrid(Me.grdDataGrid2, True)
            'populate the columns of grid
            Dim clmnId As Integer = grdDataGrid2.Columns.Add("nbr", "Nbr")
            grdDataGrid2.Columns(clmnId).DataPropertyName = "nbr"
            clmnId = grdDataGrid2.Columns.Add("constcode", "Const")
            grdDataGrid2.Columns(clmnId).DataPropertyName = "constcode"
            clmnId = grdDataGrid2.Columns.Add("rastr", "RA")
            grdDataGrid2.Columns(clmnId).DataPropertyName = "rastr"
            clmnId = grdDataGrid2.Columns.Add("decstr", "Dec")
            grdDataGrid2.Columns(clmnId).DataPropertyName = "decstr"
            clmnId = grdDataGrid2.Columns.Add("minmag", "Min Mag")
            grdDataGrid2.Columns(clmnId).DataPropertyName = "minmag"
            clmnId = grdDataGrid2.Columns.Add("maxmag", "Max Mag")
            grdDataGrid2.Columns(clmnId).DataPropertyName = "maxmag"
            clmnId = grdDataGrid2.Columns.Add("name", "Name")
            grdDataGrid2.Columns(clmnId).DataPropertyName = "name"
            Me.grdDataGrid2.DataSource = mst
            ' Sizes every column to its content first, then lets the Name column take the grid's
            ' remaining width.
            Me.grdDataGrid2.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
            grdDataGrid2.Columns("name").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            Me.grdDataGrid2.Focus()
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles cmdClose.Click
        Try
            KeyExit()
            Exit Sub
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    Sub KeyExit()
        Try
            Me.Close()
            Exit Sub
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    Private Sub txtConst_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) _
        Handles txtConst.KeyPress
        ' A return of 0 from UtlAlphaOnly marks the key as rejected. Setting Handled stops that
        ' character reaching the text box.
        Dim KeyAscii As Short = Asc(e.KeyChar)
        Try
            If UtlAlphaOnly(KeyAscii) = 0 Then e.Handled = True Else e.Handled = False
            Exit Sub
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    Private Sub txtConst_TextChanged(ByVal sender As Object, ByVal e As EventArgs) _
        Handles txtConst.TextChanged

    End Sub
    Private Sub txtConst_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) _
        Handles txtConst.Validating
        Try
            ' An empty code passes here, so the user can leave the box blank. Setting Cancel on an
            ' invalid code keeps focus in the text box until it is corrected or cleared.
            If txtConst.Text <> "" Then
                If Not utlCheckConstCode(txtConst.Text) Then
                    AWBMsg("Invalid Constellation Code", "", msgType.Warning)
                    e.Cancel = True
                    Exit Sub
                End If
            End If
            Exit Sub
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
End Class
End Namespace
