' Shows a read-only grid of solar eclipses and restores the MDI parent's logo when the form
' closes. On load the form is centered, and then PopulateGrid fetches the list, defines six
' columns that bind by property name, and attaches the list as the data source. Each handler
' catches its exceptions and reports them through UtlErr with the current method's name. The close
' button calls KeyExit, whose Me.Close raises FormClosed.
Imports System.Reflection.MethodBase
Imports EvroRio
Imports EvroRio.messaging

Namespace astro
Public Class frmSolarEclipse

    Private Sub frmSolarEclipse_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            frmMDI.RestablishMDILogo()
        Catch ex As Exception
            UtlErr(ex.Message, GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub frmSolarEclipse_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            frmMDI.utlCenterForm(Me, True)
            PopulateGrid()
        Catch ex As Exception
            UtlErr(ex.Message, GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub PopulateGrid()
        Try
            Dim moList As List(Of SolarEclipseList)
            moList = GetAllSolarEclipses()
            ' Writes the row count to the console only; the form does not display it.
            Console.WriteLine("No. of solar eclipse rows = " & Convert.ToString(moList.Count))

            initReadOnlyDataViewGrid(Me.grdDataGrid2, True)
            Me.grdDataGrid2.ScrollBars = ScrollBars.Both
            Dim colnum As Integer
            colnum = Me.grdDataGrid2.Columns.Add("dt", "Date")
            ' DataPropertyName must match a property of SolarEclipseList, or the column's cells
            ' stay empty.
            Me.grdDataGrid2.Columns(colnum).DataPropertyName = "dt"
            colnum = Me.grdDataGrid2.Columns.Add("tm_ut", "Time (UT)")
            Me.grdDataGrid2.Columns(colnum).DataPropertyName = "tm_ut"
            colnum = Me.grdDataGrid2.Columns.Add("type", "Type")
            Me.grdDataGrid2.Columns(colnum).DataPropertyName = "Type"
            colnum = Me.grdDataGrid2.Columns.Add("obscured_pcnt", "Percent")
            Me.grdDataGrid2.Columns(colnum).DataPropertyName = "obscured_pcnt"

            colnum = Me.grdDataGrid2.Columns.Add("max_duration", "Max Duration")
            Me.grdDataGrid2.Columns(colnum).DataPropertyName = "max_duration"

            colnum = Me.grdDataGrid2.Columns.Add("location", "Location")
            Me.grdDataGrid2.Columns(colnum).DataPropertyName = "location"
            ' The columns are defined before the list is attached, so the bound rows fill them.
            Me.grdDataGrid2.DataSource = moList
            Me.grdDataGrid2.AutoResizeColumns(System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells)
            ' Runs after the content-based resize, so Location takes whatever width remains; it is
            ' looked up by the column name given when it was added.
            Me.grdDataGrid2.Columns("location").AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
            Me.grdDataGrid2.Focus()
        Catch ex As Exception
            UtlErr(ex.Message, GetCurrentMethod.Name)
        End Try
    End Sub


    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            KeyExit()
        Catch ex As Exception
            UtlErr(ex.Message, GetCurrentMethod.Name)
        End Try
    End Sub
    Public Sub KeyExit()
        Try
            Me.Close()
        Catch ex As Exception
            messaging.UtlErr(ex.Message, GetCurrentMethod.Name)
        End Try
    End Sub

End Class
End Namespace
