' Implements a search form for UGC entries, filtered by a number, a rating code or both. Keystroke
' filters and the rating box's Validating check reject bad input as it is typed, and b_find_Click
' repeats those checks before handing both strings to PopulateGrid. PopulateGrid fetches matches
' through GetAllUGC and rebuilds the read-only grid around them. A pick list can fill the rating
' box, and closing the form restores the MDI logo.
Imports EvroRio.fieldValidation
Imports EvroRio.messaging
Imports System.Reflection
Namespace astro
Public Class frmUGC

    Private Sub b_const_lov_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_const_lov.Click
        'show pick list of all Constellation Codes
        Try
            Using sFrmLOV As New FrmLOV
            ' The request goes in the pick list's first input slot, and its answer is read back
            ' from the first output slot.
            sFrmLOV.LOVParams.InParams(1) = "UGC RATING"
            sFrmLOV.ShowDialog()

            ' An empty answer leaves any rating already typed untouched; a chosen code is
            ' upper-cased before it is shown.
            If sFrmLOV.LOVParams.OutParams(1) <> "" Then
                'User selected row from LOV
                txtRating.Text = UCase(sFrmLOV.LOVParams.OutParams(1))
            End If
            End Using

        Catch excep As Exception
            UtlErr(excep.Message, MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub b_find_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_find.Click
        'NGC/IN nbr or rating is required
        Try

            ' Both boxes empty means there is nothing to filter on, so the search stops with a
            ' warning.
            If txtUGCNbr.Text = "" And txtRating.Text = "" Then
                AWBMsg("A UGC number or rating must be entered", "", msgType.Warning)
                Exit Sub
            End If

            ' For example, "0" or "12922" is rejected and "500" passes; a number too large for a
            ' Long makes CLng throw, which the Catch reports.
            If txtUGCNbr.Text <> "" AndAlso (CLng(txtUGCNbr.Text) < 1 Or CLng(txtUGCNbr.Text) > 12921) Then
                AWBMsg("The number must be between 1 and 12921", "", msgType.Warning)
                Exit Sub
            End If

            'check UGC rating codes, if entered
            If txtRating.Text <> "" Then
                ' The rating is checked again here, so a search only runs with a code that
                ' utlCheckUGCratingCode accepts.
                If Not utlCheckUGCratingCode(txtRating.Text) Then
                    AWBMsg("Invalid UGC rating code", "", msgType.Warning)
                    Exit Sub
                End If
            End If

            ' Either argument may be an empty string, meaning that criterion is not used.
            PopulateGrid(txtUGCNbr.Text, txtRating.Text)

            grdDataGrid2.Focus()

        Catch excep As Exception
            UtlErr(excep.Message, MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

    Private Sub CmdNewSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdNewSearch.Click
        'clear the number and rating fields for a new search
        Try
            txtUGCNbr.Text = ""
            txtRating.Text = ""
            txtUGCNbr.Focus()

        Catch excep As Exception
            UtlErr(excep.Message, MethodBase.GetCurrentMethod.Name)
        End Try

    End Sub

    Private Sub frmUGC_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            frmMDI.RestablishMDILogo()
        Catch excep As Exception
            UtlErr(excep.Message, MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub


    Private Sub frmUGC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any error in the load jumps to L0 and is reported under the fixed name "Form_Load".
        On Error GoTo L0

        frmMDI.utlCenterForm(Me, True)

        ' Without this exit a successful load would fall through into the error report.
        Exit Sub
L0:
        UtlErr(Err.Description, "Form_Load")

    End Sub

    Private Sub PopulateGrid(ByVal pNbr As String, ByVal pRating As String)
        Try
            ' The grid is unbound before its columns are rebuilt, so each search starts from an
            ' empty grid.
            grdDataGrid2.DataSource = Nothing

            Dim myList As List(Of UGCList) = GetAllUGC(pNbr, pRating)

            initReadOnlyDataViewGrid(grdDataGrid2, True)

            Dim myColumnIndex As Integer

            ' Each column binds through DataPropertyName to the UGCList property of the same name,
            ' so renaming a property breaks its column.
            myColumnIndex = grdDataGrid2.Columns.Add("nbr", "No.")
            grdDataGrid2.Columns(myColumnIndex).DataPropertyName = "nbr"

            myColumnIndex = grdDataGrid2.Columns.Add("rating", "Rating")
            grdDataGrid2.Columns(myColumnIndex).DataPropertyName = "rating"

            myColumnIndex = grdDataGrid2.Columns.Add("magnitude", "Mag")
            grdDataGrid2.Columns(myColumnIndex).DataPropertyName = "magnitude"

            myColumnIndex = grdDataGrid2.Columns.Add("objsize", "Size")
            grdDataGrid2.Columns(myColumnIndex).DataPropertyName = "objsize"

            myColumnIndex = grdDataGrid2.Columns.Add("rastr", "RA")
            grdDataGrid2.Columns(myColumnIndex).DataPropertyName = "rastr"

            myColumnIndex = grdDataGrid2.Columns.Add("decstr", "Dec")
            grdDataGrid2.Columns(myColumnIndex).DataPropertyName = "decstr"

            ' The list is bound only after all six columns exist.
            grdDataGrid2.DataSource = myList

            ' Columns are first sized to their contents, then the Dec column is stretched to fill
            ' the leftover width.
            grdDataGrid2.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
            grdDataGrid2.Columns("decstr").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            grdDataGrid2.Focus()

        Catch excep As Exception
            UtlErr(excep.Message, MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            KeyExit()
        Catch excep As Exception
            UtlErr(excep.Message, MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub


    ''' <summary>
    ''' Public so other code can close the form the same way the Close button does; closing raises
    ''' FormClosed.
    ''' </summary>
    Public Sub KeyExit()
        Try
            Close()
        Catch excep As Exception
            UtlErr(excep.Message, MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub txtRating_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRating.KeyPress
        'allow only alphabetic chars for this field
        Dim KeyAscii As Short = Asc(e.KeyChar)
        Try
            ' A zero result from utlAlphaOnly rejects the key, and setting Handled discards the
            ' keystroke.
            Select Case utlAlphaOnly(KeyAscii)
                Case 0
                    e.Handled = True
                Case Else
                    e.Handled = False
            End Select

        Catch excep As Exception
            UtlErr(excep.Message, MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub txtUGCNbr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUGCNbr.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        Try
            ' As with the rating box, a zero result throws the keystroke away, so only keys
            ' accepted by utlNumericOnly reach the number box.
            Select Case utlNumericOnly(KeyAscii, False)
                Case 0
                    e.Handled = True
                Case Else
                    e.Handled = False
            End Select

        Catch excep As Exception
            UtlErr(excep.Message, MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub txtRating_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRating.TextChanged

    End Sub

    Private Sub txtRating_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtRating.Validating
        'check UGC rating codes, if entered
        Try
            If txtRating.Text <> "" Then
                ' An invalid code keeps focus in the box until it is corrected or cleared.
                If Not utlCheckUGCratingCode(txtRating.Text) Then
                    AWBMsg("Invalid UGC rating code", "", msgType.Warning)
                    e.Cancel = True
                End If
            End If
        Catch excep As Exception
            UtlErr(excep.Message, MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
End Class
End Namespace
