' Displays the best double stars in a read-only grid and closes on request. On load the form is
' centred through frmMDI, then PopulateGrid fetches the rows, defines bound columns and attaches
' the data. The Close button goes through the public KeyExit, which other code can also call, and
' FormClosed then calls frmMDI.RestablishMDILogo. Each handler catches its own exceptions and
' passes the message, with the enclosing method's name from reflection, to utlErr.
Imports EvroRio.utilDataTables.SQLiteDataTasks
Imports EvroRio.messaging

Imports System.Data.SqlServerCe

Namespace astro
Public Class frmBestDoubleStars

    Private Sub frmBestDoubleStars_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            frmMDI.RestablishMDILogo()
        Catch ex As Exception
            utlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name())
        End Try
    End Sub

    Private Sub frmBestDoubleStars_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            frmMDI.utlCenterForm(Me, True)

            ' PopulateGrid has its own Try, so a failure while loading is reported under the name
            ' PopulateGrid, not this handler's.
            PopulateGrid()
        Catch ex As Exception
            utlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name())
        End Try
    End Sub

    Private Sub PopulateGrid()
        Try
            Dim t1 = GetAllBestDoubleStars()
            Console.WriteLine("No. of double stars rows = " + Convert.ToString(t1.Count))
            ' The grid is initialised before any column is added. Each Columns.Add returns the new
            ' column's index, which is used at once to bind that column's DataPropertyName to the
            ' field of the same name.
            initReadOnlyDataViewGrid(grdDataGrid2, True)

            Dim iAutoColumnSized As Integer = grdDataGrid2.Columns.Add("objectdesignation", "Designation")
            grdDataGrid2.Columns(iAutoColumnSized).DataPropertyName = "objectdesignation"

            iAutoColumnSized = grdDataGrid2.Columns.Add("name", "Name")
            grdDataGrid2.Columns(iAutoColumnSized).DataPropertyName = "name"

            iAutoColumnSized = grdDataGrid2.Columns.Add("constcode", "Const")
            grdDataGrid2.Columns(iAutoColumnSized).DataPropertyName = "constcode"

            iAutoColumnSized = grdDataGrid2.Columns.Add("saonbr", "SAO")
            grdDataGrid2.Columns(iAutoColumnSized).DataPropertyName = "saonbr"

            iAutoColumnSized = grdDataGrid2.Columns.Add("rastr", "RA")
            grdDataGrid2.Columns(iAutoColumnSized).DataPropertyName = "rastr"

            iAutoColumnSized = grdDataGrid2.Columns.Add("decstr", "Dec")
            grdDataGrid2.Columns(iAutoColumnSized).DataPropertyName = "decstr"

            iAutoColumnSized = grdDataGrid2.Columns.Add("mag1", "Mag 1")
            grdDataGrid2.Columns(iAutoColumnSized).DataPropertyName = "mag1"

            iAutoColumnSized = grdDataGrid2.Columns.Add("mag2", "Mag 2")
            grdDataGrid2.Columns(iAutoColumnSized).DataPropertyName = "mag2"

            iAutoColumnSized = grdDataGrid2.Columns.Add("separation", "Separation")
            grdDataGrid2.Columns(iAutoColumnSized).DataPropertyName = "separation"

            iAutoColumnSized = grdDataGrid2.Columns.Add("notes", "Notes")
            grdDataGrid2.Columns(iAutoColumnSized).DataPropertyName = "notes"

            ' The data source is attached only after all ten columns are bound. AutoResizeColumns
            ' then sizes each column once to fit all cells, headers included.
            grdDataGrid2.DataSource = t1
            grdDataGrid2.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
            ' Columns("notes") finds the column by the name passed as the first argument to Add,
            ' so renaming that column means changing this lookup too, or the resulting error goes
            ' to utlErr.
            grdDataGrid2.Columns("notes").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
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
