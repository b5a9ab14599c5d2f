' Shows planet events in a read-only grid. Load centres the form and fills the grid from
' GetAllPlanetEvents. Closing goes through KeyExit, and FormClosed then calls
' frmMDI.RestablishMDILogo, with every error sent to utlErr.
Imports EvroRio.utilDataTables.SQLiteDataTasks
Imports EvroRio.messaging

Imports System.Data.SqlServerCe

Namespace astro
Public Class frmPlanetEvents

    Private Sub frmPlanetEvents_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            frmMDI.RestablishMDILogo()
        Catch ex As Exception
            utlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name())
        End Try
    End Sub

    Private Sub frmPlanetEvents_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            frmMDI.utlCenterForm(Me, True)

            PopulateGrid()
        Catch ex As Exception
            utlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name())
        End Try
    End Sub

    Private Sub PopulateGrid()
        Try
            Dim t1 = GetAllPlanetEvents()
            ' Unlike the other list forms, this one logs no row count. Four columns are bound by
            ' name after initialisation: planet, dt, tm and notes.
            initReadOnlyDataViewGrid(grdDataGrid2, True)

            Dim iAutoColumnSized As Integer = grdDataGrid2.Columns.Add("planet", "Planet")
            grdDataGrid2.Columns(iAutoColumnSized).DataPropertyName = "planet"
            iAutoColumnSized = grdDataGrid2.Columns.Add("dt", "Date")
            grdDataGrid2.Columns(iAutoColumnSized).DataPropertyName = "dt"
            ' "Time (UT)" is only the header text. The cell shows the tm field as returned, with
            ' no conversion here.
            iAutoColumnSized = grdDataGrid2.Columns.Add("tm", "Time (UT)")
            grdDataGrid2.Columns(iAutoColumnSized).DataPropertyName = "tm"

            iAutoColumnSized = grdDataGrid2.Columns.Add("notes", "Notes")
            grdDataGrid2.Columns(iAutoColumnSized).DataPropertyName = "notes"

            ' Columns are sized to their content once the data is attached. The notes column,
            ' found by its Add name, then fills the remaining width.
            grdDataGrid2.DataSource = t1
            grdDataGrid2.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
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
