' Lists LX200 alignment stars in a read-only grid, following the same load, populate and close
' sequence as the other list forms. Load centres the form and calls PopulateGrid. Close goes
' through KeyExit, and FormClosed calls frmMDI.RestablishMDILogo. Errors in each handler go to
' utlErr with that handler's name.
Imports EvroRio.utilDataTables.SQLiteDataTasks
Imports EvroRio.messaging

Imports System.Data.SqlServerCe

Namespace astro
Public Class frmLX200AlignStars

    Private Sub frmLX200AlignStars_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            frmMDI.RestablishMDILogo()
        Catch ex As Exception
            utlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name())
        End Try
    End Sub

    Private Sub frmLX200AlignStars_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            frmMDI.utlCenterForm(Me, True)

            PopulateGrid()
        Catch ex As Exception
            utlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name())
        End Try
    End Sub

    Private Sub PopulateGrid()
        Try
            Dim t1 = GetAllLX200AlignmentStars()
            ' The row count goes only to the console, not to the form.
            Console.WriteLine("No. of LX200 Align stars stars rows = " + Convert.ToString(t1.Count))
            ' Six columns are added after initialisation, in display order. Each returned index is
            ' reused to set the DataPropertyName that binds the column to its data field.
            initReadOnlyDataViewGrid(grdDataGrid2, True)

            Dim iAutoColumnSized As Integer = grdDataGrid2.Columns.Add("name", "Name")
            grdDataGrid2.Columns(iAutoColumnSized).DataPropertyName = "name"
            iAutoColumnSized = grdDataGrid2.Columns.Add("constcode", "Const")
            grdDataGrid2.Columns(iAutoColumnSized).DataPropertyName = "constcode"
            iAutoColumnSized = grdDataGrid2.Columns.Add("rastr", "RA")
            grdDataGrid2.Columns(iAutoColumnSized).DataPropertyName = "rastr"
            iAutoColumnSized = grdDataGrid2.Columns.Add("decstr", "Dec")
            grdDataGrid2.Columns(iAutoColumnSized).DataPropertyName = "decstr"
            iAutoColumnSized = grdDataGrid2.Columns.Add("mag", "Mag")
            grdDataGrid2.Columns(iAutoColumnSized).DataPropertyName = "mag"
            iAutoColumnSized = grdDataGrid2.Columns.Add("starnbr", "Nbr")
            grdDataGrid2.Columns(iAutoColumnSized).DataPropertyName = "starnbr"

            ' Binding happens after the columns exist, so rows fill the columns defined above. The
            ' single AutoResizeColumns call fits every column to its widest cell.
            grdDataGrid2.DataSource = t1
            grdDataGrid2.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
            ' Only the last column, starnbr, is set to Fill, so it absorbs any spare width. The
            ' lookup depends on the column name "starnbr" given to Add.
            grdDataGrid2.Columns("starnbr").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            grdDataGrid2.Focus()

        Catch ex As Exception
            utlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name())
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            KeyExit()
        Catch ex As Exception
            utlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name())
        End Try
    End Sub

    Public Sub KeyExit()
        Try
            Me.Close()
        Catch ex As Exception
            utlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name())
        End Try
    End Sub
End Class
End Namespace
