' Lets the user pick a place by country and city, and hands its coordinates back to the caller
' through LOVParams. On load, the country list box is filled, and each country's code is kept in
' gCountryCodes at the same index as its list entry. Choosing a country fetches that country's
' cities and binds them to the grid. OK copies the current row's longitude and latitude into
' OutParams, Cancel blanks them, and both then close the form. The caller must call
' LOVParams.Initialize before the form returns, since OutParams stays Nothing until then.
Option Strict Off
Option Explicit On

Imports EvroRio.AWBConstants
Imports EvroRio.errorHandling
Imports EvroRio.messaging
Imports EvroRio.utilities
Imports EvroRio.fileUtils
Imports EvroRio.stringUtilities
Imports EvroRio.stringUtilities.genType
Imports EvroRio.fieldValidation
Imports EvroRio.CustomCtrls
Imports EvroRio.DateUtils
Imports System.reflection
Imports EvroRio.DatePattern
Imports EvroRio.metadataCache
Imports EvroRio.BasDataGridUtils

Namespace astro
Public Class frmLocationLOV
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Carries values into and back out of the form; only OutParams(0) and OutParams(1) are written
    ''' here.
    ''' </summary>
    Public Structure LOVParamsType
        Public InParams() As String
        Public OutParams() As String

        Public Sub Initialize()
            ' An upper bound of 6 gives each array seven slots, indices 0 to 6.
            ReDim InParams(6)
            ReDim OutParams(6)
        End Sub
    End Structure
    ''' <summary>
    ''' Parallel to LstLocations: the code at index i belongs to the list item at index i.
    ''' </summary>
    Dim gCountryCodes() As String
    Public LOVParams As LOVParamsType

    ''' <summary>
    ''' Index 0 is OK and 1 is Cancel, as passed by the two button handlers below.
    ''' </summary>
    Private Sub cmdOkCancel_Click(ByVal Index As Integer, ByVal sender As Object, ByVal e As System.EventArgs)

        Try
            If Index = 0 And grdPlaces2.RowCount = 0 Then
                AWBMsg("No records displayed - you cannot select one", "", msgType.Information)
                Exit Sub
            End If
            If Index = 0 Then
                ' Longitude goes to slot 0 and latitude to slot 1, read from whichever grid row is
                ' current.
                LOVParams.OutParams(0) = grdPlaces2.CurrentRow.Cells("longitude").Value
                LOVParams.OutParams(1) = grdPlaces2.CurrentRow.Cells("latitude").Value
            Else
                LOVParams.OutParams(0) = ""
                LOVParams.OutParams(1) = ""
            End If
            Me.Close()

        Catch Exception As Exception
            UtlErr(Exception.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub


    Private Sub cmdOkCancel_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Try
            cmdOkCancel_Click(0, sender, e)
        Catch Exception As Exception
            UtlErr(Exception.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub


    Private Sub cmdOkCancel_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            cmdOkCancel_Click(1, sender, e)
        Catch Exception As Exception
            UtlErr(Exception.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub


    Sub KeyExit()
        Try
            Me.Close()    ' unload the form 

        Catch Exception As Exception
            UtlErr(Exception.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub frmLocationLOV_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Call frmMDI.utlCenterForm(Me, True)

            Call LoadAllCountries()
        Catch Exception As Exception
            UtlErr(Exception.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    Private Sub LoadAllCountries()
        Dim countries As List(Of countriesList)
        Dim idx As Integer
        Try
            idx = 0
            countries = BASPopulateLists.GetAllCountriesList()
            ' An upper bound of Count reserves a slot for every country before the loop; for
            ' example, 3 countries give slots 0 to 3.
            ReDim gCountryCodes(countries.Count)
            For Each country As countriesList In countries
                ' Inserting at idx keeps list order identical to array order, so the third country
                ' lands at list index 2 with its code in gCountryCodes(2).
                LstLocations.Items.Insert(idx, UtlInitCap(country.name))
                gCountryCodes(idx) = country.code
                idx += 1
            Next
            ReDim Preserve gCountryCodes(idx + 1)

        Catch Exception As Exception
            UtlErr(Exception.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short)
        Try
            ' Erase sets the array back to Nothing.
            Erase gCountryCodes
        Catch excep As Exception
            UtlErr(excep.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub LstLocations_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LstLocations.SelectedIndexChanged
        Try
            grdPlaces2.DataSource = Nothing

            ' The code string goes through CInt, so a non-numeric code raises an exception that
            ' UtlErr reports, and the grid stays empty because its DataSource was already cleared.
            Dim countryCode As Integer = CInt(gCountryCodes(LstLocations.SelectedIndex))
            Dim cities As List(Of citiesList) = BASPopulateLists.GetAllCitiesList(countryCode)

            initReadOnlyDataViewGrid(grdPlaces2, True)
            Dim colIndex As Integer
            ' DataPropertyName binds each column to the matching citiesList property; the OK
            ' handler reads cells by the names "longitude" and "latitude" given here.
            colIndex = grdPlaces2.Columns.Add("name", "Name")
            grdPlaces2.Columns(colIndex).DataPropertyName = "name"
            colIndex = grdPlaces2.Columns.Add("latitude", "latitude")
            grdPlaces2.Columns(colIndex).DataPropertyName = "latitude"
            grdPlaces2.Columns(colIndex).Visible = True
            colIndex = grdPlaces2.Columns.Add("longitude", "longitude")
            grdPlaces2.Columns(colIndex).DataPropertyName = "longitude"
            grdPlaces2.Columns(colIndex).Visible = True

            grdPlaces2.DataSource = cities
            grdPlaces2.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
            ' Longitude, the last column, stretches to fill the remaining width.
            grdPlaces2.Columns("longitude").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            grdPlaces2.Focus()

        Catch Exception As Exception
            UtlErr(Exception.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub LstLocations_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles LstLocations.KeyPress
        ' Marking every key press as handled stops typed characters from jumping the selection to
        ' a matching country.
        e.Handled = True
    End Sub
End Class
End Namespace
