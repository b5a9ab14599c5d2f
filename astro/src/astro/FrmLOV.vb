Imports System.Reflection

Namespace astro
''' <summary>
''' The general list of values: InParams(1) names the list ("CONST", "MSR OBJ TYPE", "MESSIER",
''' "CALDWELL", "NGC", "ALIGN STAR", "BEST OBJECT", "STAR NAME", "UGC RATING"); OK hands the picked
''' row's values back in OutParams(1) to (6), Cancel leaves them all empty.
''' </summary>
Public Class FrmLOV

    ''' <summary>
    ''' The caller fills InParams(1) before the form loads and reads OutParams(1) to (6) after it
    ''' closes. The form reads nothing else from InParams.
    ''' </summary>
    Public LOVParams As frmLocationLOV.LOVParamsType

    ''' <summary>Column of the list's table behind each of OutParams(1) to (6); "" leaves that one empty.</summary>
    Private gOutColumns() As String

    Public Sub New()
        InitializeComponent()
        ' Most callers set InParams(1) straight after New, so the arrays exist from the start.
        LOVParams.Initialize()
    End Sub

    Private Sub FrmLOV_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            frmMDI.utlCenterForm(Me, True)
            Dim table As DataTable = Nothing
            ' Each list: its table, the columns shown (name, heading) and the columns behind OutParams(1) to (6).
            Dim shown() As String = {}
            ' A list name that matches no Case leaves table as Nothing, shown empty and
            ' gOutColumns as Nothing. The grid then gets no columns or rows, and OK only shows the
            ' no-records message.
            Select Case LOVParams.InParams(1)
                Case "CONST"
                    table = GetAllConstellationsAsDataTable()
                    shown = {"code", "Code", "name", "Constellation"}
                    ' gOutColumns always has six entries, and entry i - 1 feeds OutParams(i). A
                    ' list that adds a value must keep the array at six entries.
                    gOutColumns = {"code", "name", "", "", "", ""}
                Case "MSR OBJ TYPE"
                    table = GetAllDeepSkyObjectCodesAsDataTable()
                    shown = {"type", "Type", "description", "Description"}
                    gOutColumns = {"type", "description", "", "", "", ""}
                Case "MESSIER"
                    table = getAllMessierAsDataTable()
                    shown = {"nbr", "M", "type", "Type", "const_code", "Const", "magnitude", "Mag", "comments", "Name"}
                    ' Slots 4 and 5 stay empty here and slot 6 gets the constellation code, as in
                    ' the Caldwell, NGC, align-star and best-object lists.
                    gOutColumns = {"nbr", "type", "magnitude", "", "", "const_code"}
                Case "CALDWELL"
                    table = getAllCaldwellAsDataTable()
                    shown = {"nbr", "C", "type", "Type", "const", "Const", "magnitude", "Mag", "comments", "Name"}
                    gOutColumns = {"nbr", "type", "magnitude", "", "", "const"}
                Case "NGC"
                    table = GetAllNGCAsDataTable()
                    shown = {"id", "Id", "type", "Type", "const_code", "Const", "magnitude", "Mag", "description", "Description"}
                    ' OutParams(1) gets nbr, which the grid does not show. cmdOk reads from the
                    ' bound DataRow, so it can return any column of the table.
                    gOutColumns = {"nbr", "id", "type", "magnitude", "", "const_code"}
                Case "ALIGN STAR"
                    table = GetAllLX200StarsAsDataTable()
                    shown = {"name", "Star", "const_code", "Const", "mag", "Mag", "star_nbr", "Nbr"}
                    gOutColumns = {"name", "star_nbr", "mag", "", "", "const_code"}
                Case "BEST OBJECT"
                    table = GetAllBestObjectsAsDataTable()
                    shown = {"nbr", "Nbr", "name", "Name", "type", "Type", "const_code", "Const"}
                    gOutColumns = {"nbr", "name", "type", "", "", "const_code"}
                Case "STAR NAME"
                    table = GetAllBrightestStarsAsDataTable()
                    shown = {"name", "Star", "const_code", "Const", "V", "Mag"}
                    gOutColumns = {"name", "const_code", "V", "", "", ""}
                Case "UGC RATING"
                    table = New DataSetCTableAdapters.ugc_ratingsTableAdapter().GetData()
                    shown = {"code", "Rating", "description", "Description"}
                    gOutColumns = {"code", "description", "", "", "", ""}
            End Select

            initReadOnlyDataViewGrid(grdLOV2, True)
            ' shown holds pairs of column name and heading, read two at a time. For CONST this
            ' adds code under the heading Code and name under Constellation, and DataPropertyName
            ' binds each grid column to its table column.
            For c As Integer = 0 To shown.Length - 2 Step 2
                Dim col As Integer = grdLOV2.Columns.Add(shown(c), shown(c + 1))
                grdLOV2.Columns(col).DataPropertyName = shown(c)
            Next
            grdLOV2.DataSource = table
            ' The guard keeps Columns(Count - 1) from indexing -1 when no list matched. The last
            ' shown column then fills the remaining width.
            If grdLOV2.Columns.Count > 0 Then
                grdLOV2.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
                grdLOV2.Columns(grdLOV2.Columns.Count - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            End If
            grdLOV2.Focus()
        Catch ex As Exception
            UtlErr(ex.Message, MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOk.Click
        Try
            If grdLOV2.RowCount = 0 OrElse grdLOV2.CurrentRow Is Nothing Then
                AWBMsg("No records displayed - you cannot select one", "", msgType.Information)
                Exit Sub
            End If
            ' The grid is bound to a DataTable, so each bound item is a DataRowView. ToString
            ' turns a DBNull value into "", and numbers become text in the current culture's
            ' format.
            Dim row As DataRow = CType(grdLOV2.CurrentRow.DataBoundItem, DataRowView).Row
            For i As Integer = 1 To 6
                LOVParams.OutParams(i) = If(gOutColumns(i - 1) = "", "", row(gOutColumns(i - 1)).ToString())
            Next
            Me.Close()
        Catch ex As Exception
            UtlErr(ex.Message, MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        Try
            ' Cancel blanks every slot from index 0 to the upper bound, while OK writes only slots
            ' 1 to 6.
            For i As Integer = 0 To UBound(LOVParams.OutParams)
                LOVParams.OutParams(i) = ""
            Next
            Me.Close()
        Catch ex As Exception
            UtlErr(ex.Message, MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

End Class
End Namespace
