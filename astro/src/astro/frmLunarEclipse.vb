' Shows the lunar eclipse list returned by GetAllLunarEclipses in a read-only grid as soon as the
' form loads; there is no search or user input. The columns are built by hand and bound by
' property name to the list. Closing the form restores the MDI parent's logo.
Option Strict Off
Option Explicit On

Imports EvroRio.BasDataGridUtils
Imports EvroRio.SQLRoutines
Imports EvroRio.BASPopulateLists
Imports EvroRio.Messaging
Namespace astro
Public Class frmLunarEclipse
    Private Sub frmLunarEclipse_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) _
        Handles MyBase.FormClosed
        Try
            frmMDI.RestablishMDILogo()
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    Private Sub frmLunarEclipse_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
        Handles MyBase.Load
        Try
            frmMDI.utlCenterForm(Me, True)
            ' Both steps share one Try, so an error while centering skips loading the grid and is
            ' reported instead.
            Call PopulateGrid()
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    Private Sub PopulateGrid()
        Try
            Dim mst As List(Of LunarEclipses) = GetAllLunarEclipses()
            initReadOnlyDataViewGrid(Me.grdDataGrid2, True)
            'populate the columns of grid
            Dim clmnId As Integer = grdDataGrid2.Columns.Add("dt", "Date")
            grdDataGrid2.Columns(clmnId).DataPropertyName = "dt"
            clmnId = grdDataGrid2.Columns.Add("tm_ut", "Time (UT)")
            grdDataGrid2.Columns(clmnId).DataPropertyName = "tm_ut"
            clmnId = grdDataGrid2.Columns.Add("type", "Type")
            grdDataGrid2.Columns(clmnId).DataPropertyName = "Type"
            clmnId = grdDataGrid2.Columns.Add("pcnt", "Percent")
            grdDataGrid2.Columns(clmnId).DataPropertyName = "pcnt"
            clmnId = grdDataGrid2.Columns.Add("total_duration", "Total Duration")
            grdDataGrid2.Columns(clmnId).DataPropertyName = "total_duration"
            clmnId = grdDataGrid2.Columns.Add("partial_duration", "Partial Duration")
            grdDataGrid2.Columns(clmnId).DataPropertyName = "partial_duration"

            Me.grdDataGrid2.DataSource = mst
            ' After every column is sized to its content, Partial Duration is set to Fill so the
            ' columns span the full grid width.
            Me.grdDataGrid2.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
            grdDataGrid2.Columns("partial_duration").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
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
    ''' <summary>
    ''' Close raises FormClosed, whose handler restores the MDI logo.
    ''' </summary>
    Sub KeyExit()
        Try
            Me.Close()
            Exit Sub
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
End Class
End Namespace
