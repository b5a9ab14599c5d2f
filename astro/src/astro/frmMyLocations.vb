' Lets the user view and edit a fixed grid of ten locations, each row a set of four text boxes for
' an ID, a name, a latitude and a longitude. On load, setUpFieldCollections gathers the boxes into
' four parallel lists indexed by row, and the stored locations then fill the rows in list order.
' Save checks every row in three passes and stops at the first failure before anything is written,
' then writes all ten rows back under their IDs. Key presses in the coordinate boxes go through
' fieldValidation.UtlRealOnly, and entering a name or coordinate box calls utlHighlight.
' Exceptions in the working methods are passed to UtlErr with the current method's name.
#Region " Imports "
Imports EvroRio
#End Region

Namespace astro
Public Class frmMyLocations

    ''' <summary>
    ''' Four parallel lists with one entry per row. The same index in each list is the same
    ''' on-screen row. setUpFieldCollections must run before any code indexes them, because until
    ''' then they are empty.
    ''' </summary>
    Private _ID As New List(Of TextBox)
    Private _name As New List(Of TextBox)
    Private _latitude As New List(Of TextBox)
    Private _longitude As New List(Of TextBox)

#Region "Form Command Buttons"

    ''' <summary>
    ''' The close button reuses the public KeyExit, so both paths close the form through Me.Close
    ''' and then run the FormClosed handler.
    ''' </summary>
    Private Sub b_close_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles b_close.Click
        Try
            KeyExit()
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
    ''' <summary>
    ''' Saving is all or nothing up to the write loop. The three check passes each leave with Exit
    ''' Sub at the first bad row, so a single invalid row means no row is written.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' A Byte is enough because the loops only run from 0 to 9.
            Dim index As Byte
            index = 0
            ' First pass: a row must be either fully filled or fully blank, so a completely empty
            ' row passes.
            Do While index <= 9
                ' And binds tighter than Or, so this is three "field blank while another is
                ' filled" tests joined by Or. For example, name "Home", latitude "51.5" and
                ' longitude "" make the third test true and show the warning. All three blank make
                ' every test false.
                If _name(index).Text = "" And ((_latitude(index).Text <> "") Or (_longitude(index).Text <> "")) Or _
                    _latitude(index).Text = "" And ((_name(index).Text <> "") Or (_longitude(index).Text <> "")) Or _
                    _longitude(index).Text = "" And ((_name(index).Text <> "") Or (_latitude(index).Text <> "")) Then
                    AWBMsg("A location must specify a name, latitude and longitude or all must be blank", "Locations", msgType.warningMsg)
                    Exit Sub
                End If

                index = index + 1
            Loop
            ' Second pass: latitudes are checked only after every row has passed the completeness
            ' test. The message does not say which row failed.
            index = 0
            Do While index <= 9
                If _latitude(index).Text <> "" Then
                    ' utlValidateReal runs before CSng so that CSng only gets text that
                    ' utlValidateReal accepted. The range test only runs if the text is accepted.
                    If utlValidateReal(_latitude(index).Text) = False Then
                        AWBMsg("The latitude is an invalid number", "", msgType.errorMsg)
                        Exit Sub
                    Else
                        ' The bounds are inclusive. "90" and "-90" pass, while "90.1" and "-91"
                        ' are rejected.
                        If CSng(_latitude(index).Text) < -90 Or CSng(_latitude(index).Text) > 90 Then
                            AWBMsg("Latitudes must be between -90 and +90", "", msgType.errorMsg)
                            Exit Sub
                        End If
                    End If
                End If
                index = index + 1
            Loop
            ' Third pass: the same checks for longitude, with bounds of -180 and +180.
            index = 0
            Do While index <= 9
                If _longitude(index).Text <> "" Then
                    If utlValidateReal(_longitude(index).Text) = False Then
                        AWBMsg("The longitude is an invalid number", "", msgType.errorMsg)
                        Exit Sub
                    Else
                        ' Inclusive again. "180" passes and "180.5" is rejected.
                        If CSng(_longitude(index).Text) < -180 Or CSng(_longitude(index).Text) > 180 Then
                            AWBMsg("Longitudes must be between -180 and +180", "", msgType.errorMsg)
                            Exit Sub
                        End If
                    End If
                End If
                index = index + 1
            Loop
            ' Write pass: each of the ten rows is written with one call. If Convert.ToInt32 or
            ' Convert.ToSingle throws partway through, the exception goes to UtlErr. Rows written
            ' before that point stay written, and the success message is skipped.
            index = 0
            Do While index <= 9
                ' The row ID comes from the read-only ID box filled at load. Note the argument
                ' order: longitude is passed before latitude, unlike the column order on screen.
                ' A blank row is stored with a blank name and 0, 0.
                SQLRoutines.updateMyLocations(Convert.ToInt32(_ID(index).Text), _name(index).Text, If(_longitude(index).Text = "", 0, Convert.ToSingle(_longitude(index).Text)), If(_latitude(index).Text = "", 0, Convert.ToSingle(_latitude(index).Text)))
                index = index + 1
            Loop
            ' This message is reached only after all ten update calls return without an exception.
            AWBMsg("All Locations saved", "Locations", msgType.infoMsg)


        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' When the form closes, the MDI parent is asked to run RestablishMDILogo.
    ''' </summary>
    Private Sub frmMyLocations_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            My.Forms.frmMDI.RestablishMDILogo()
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
    ''' <summary>
    ''' Rows are filled in the order GetAllMyLocationsList returns them, starting at row 0. Rows
    ''' past the end of the list keep whatever text they had. An eleventh item would index past the
    ''' ten boxes, and that exception is reported through UtlErr.
    ''' </summary>
    Private Sub frmMyLocations_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim index As Integer
            index = 0
            ' The form is centred through the MDI parent's utlCenterForm before any field is
            ' filled.
            My.Forms.frmMDI.utlCenterForm(Me, True)
            ' This must come before the loop below, which indexes the lists by row.
            setUpFieldCollections()
            Dim locList As List(Of citiesList) = BASPopulateLists.GetAllMyLocationsList()
            For Each location As citiesList In locList
                ' The ID box takes the stored ID as text. Save later converts this text back with
                ' Convert.ToInt32 to choose the row to update.
                _ID(index).Text = location.ID.ToString
                _name(index).Text = location.name
                ' CStr formats the value using the current culture. That text is what the save
                ' checks later read back. A row saved blank (no name) shows blank again.
                _latitude(index).Text = If(location.name = "", "", CStr(location.latitude))
                _longitude(index).Text = If(location.name = "", "", CStr(location.longitude))
                index = index + 1
            Next
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

#End Region
#Region "Utilities"
    ''' <summary>
    ''' Builds the four row lists from the designer's text boxes. The order of the Add calls sets
    ''' the row index, so box _0 is row 0 and box _9 is row 9 in every list. Renaming or reordering
    ''' a box changes which row it belongs to.
    ''' </summary>
    Private Sub setUpFieldCollections()
        Try
            ' Clearing first means a repeated call rebuilds ten entries per list instead of
            ' appending past row 9.
            _name.Clear()
            _latitude.Clear()
            _longitude.Clear()
            _ID.Clear()
            _ID.Add(txtID_0)
            _ID.Add(txtID_1)
            _ID.Add(txtID_2)
            _ID.Add(txtID_3)
            _ID.Add(txtID_4)
            _ID.Add(txtID_5)
            _ID.Add(txtID_6)
            _ID.Add(txtID_7)
            _ID.Add(txtID_8)
            _ID.Add(txtID_9)

            _name.Add(txtName_0)
            _name.Add(txtName_1)
            _name.Add(txtName_2)
            _name.Add(txtName_3)
            _name.Add(txtName_4)
            _name.Add(txtName_5)
            _name.Add(txtName_6)
            _name.Add(txtName_7)
            _name.Add(txtName_8)
            _name.Add(txtName_9)

            _latitude.Add(txtlatitude_0)
            _latitude.Add(txtlatitude_1)
            _latitude.Add(txtlatitude_2)
            _latitude.Add(txtlatitude_3)
            _latitude.Add(txtlatitude_4)
            _latitude.Add(txtlatitude_5)
            _latitude.Add(txtlatitude_6)
            _latitude.Add(txtlatitude_7)
            _latitude.Add(txtlatitude_8)
            _latitude.Add(txtlatitude_9)

            _longitude.Add(txtLongitude_0)
            _longitude.Add(txtLongitude_1)
            _longitude.Add(txtLongitude_2)
            _longitude.Add(txtLongitude_3)
            _longitude.Add(txtLongitude_4)
            _longitude.Add(txtLongitude_5)
            _longitude.Add(txtLongitude_6)
            _longitude.Add(txtLongitude_7)
            _longitude.Add(txtLongitude_8)
            _longitude.Add(txtLongitude_9)

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
    ''' <summary>
    ''' Public so that code outside the form can close it the same way the close button does.
    ''' </summary>
    Public Sub KeyExit()
        Try
            Me.Close()
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
#End Region


#Region "Latitude events"
    ''' <summary>
    ''' Shared focus handler for the ten latitude boxes. The per-box Enter handlers below pass their
    ''' row number along with the sender and event arguments.
    ''' </summary>
    Private Sub txtlatitude_GotFocus(ByVal Index As Integer, ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            utlHighlight()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub
    ''' <summary>
    ''' Each latitude box gets its own Enter handler, and each one forwards its fixed row number to
    ''' txtlatitude_GotFocus.
    ''' </summary>
    Private Sub txtlatitude_9_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtlatitude_9.Enter
        txtlatitude_GotFocus(9, sender, e)
    End Sub
    Private Sub txtlatitude_8_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtlatitude_8.Enter
        txtlatitude_GotFocus(8, sender, e)
    End Sub
    Private Sub txtlatitude_7_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtlatitude_7.Enter
        txtlatitude_GotFocus(7, sender, e)
    End Sub
    Private Sub txtlatitude_6_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtlatitude_6.Enter
        txtlatitude_GotFocus(6, sender, e)
    End Sub
    Private Sub txtlatitude_5_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtlatitude_5.Enter
        txtlatitude_GotFocus(5, sender, e)
    End Sub
    Private Sub txtlatitude_4_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtlatitude_4.Enter
        txtlatitude_GotFocus(4, sender, e)
    End Sub
    Private Sub txtlatitude_3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtlatitude_3.Enter
        txtlatitude_GotFocus(3, sender, e)
    End Sub
    Private Sub txtlatitude_2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtlatitude_2.Enter
        txtlatitude_GotFocus(2, sender, e)
    End Sub
    Private Sub txtlatitude_1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtlatitude_1.Enter
        txtlatitude_GotFocus(1, sender, e)
    End Sub
    Private Sub txtlatitude_0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtlatitude_0.Enter
        txtlatitude_GotFocus(0, sender, e)
    End Sub
    ''' <summary>
    ''' Shared key filter for the latitude boxes. The typed character's code goes to UtlRealOnly,
    ''' and a result of 0 marks the key as handled so the character is not inserted.
    ''' </summary>
    Private Sub txtlatitude_KeyPress(ByVal Index As Integer, ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Asc gives the character code, which is stored as a Short for UtlRealOnly. The Asc call
        ' sits outside the Try, so UtlErr does not catch an exception from it.
        Dim KeyAscii As Short = Asc(e.KeyChar)

        Try

            KeyAscii = CShort(fieldValidation.UtlRealOnly(KeyAscii, True))
            ' Only whether the result is zero matters here. A nonzero result leaves the original
            ' e.KeyChar in place.
            If KeyAscii = 0 Then
                e.Handled = True

            Else
                e.Handled = False
            End If

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub
    ''' <summary>
    ''' The per-box KeyPress handlers forward their row number to the shared filter. Any latitude
    ''' box without one of these would accept any key.
    ''' </summary>
    Private Sub txtlatitude_9_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtlatitude_9.KeyPress
        txtlatitude_KeyPress(9, sender, e)

    End Sub
    Private Sub txtlatitude_8_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtlatitude_8.KeyPress
        txtlatitude_KeyPress(8, sender, e)

    End Sub
    Private Sub txtlatitude_7_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtlatitude_7.KeyPress
        txtlatitude_KeyPress(7, sender, e)

    End Sub
    Private Sub txtlatitude_6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtlatitude_6.KeyPress
        txtlatitude_KeyPress(6, sender, e)

    End Sub
    Private Sub txtlatitude_5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtlatitude_5.KeyPress
        txtlatitude_KeyPress(5, sender, e)

    End Sub
    Private Sub txtlatitude_4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtlatitude_4.KeyPress
        txtlatitude_KeyPress(4, sender, e)

    End Sub
    Private Sub txtlatitude_3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtlatitude_3.KeyPress
        txtlatitude_KeyPress(3, sender, e)

    End Sub
    Private Sub txtlatitude_2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtlatitude_2.KeyPress
        txtlatitude_KeyPress(2, sender, e)

    End Sub
    Private Sub txtlatitude_1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtlatitude_1.KeyPress
        txtlatitude_KeyPress(1, sender, e)

    End Sub
    Private Sub txtlatitude_0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtlatitude_0.KeyPress
        txtlatitude_KeyPress(0, sender, e)

    End Sub
#End Region

#Region "Longitude Events"
    ''' <summary>
    ''' Shared focus handler for the longitude boxes. It does the same thing as the latitude
    ''' version: it calls utlHighlight.
    ''' </summary>
    Private Sub txtLongitude_GotFocus(ByVal Index As Integer, ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            utlHighlight()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub
    ''' <summary>
    ''' Each longitude box's Enter event forwards its row number to txtLongitude_GotFocus.
    ''' </summary>
    Private Sub txtLongitude_9_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLongitude_9.Enter
        txtLongitude_GotFocus(9, sender, e)
    End Sub
    Private Sub txtLongitude_8_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLongitude_8.Enter
        txtLongitude_GotFocus(8, sender, e)
    End Sub
    Private Sub txtLongitude_7_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLongitude_7.Enter
        txtLongitude_GotFocus(7, sender, e)
    End Sub
    Private Sub txtLongitude_6_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLongitude_6.Enter
        txtLongitude_GotFocus(6, sender, e)
    End Sub
    Private Sub txtLongitude_5_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLongitude_5.Enter
        txtLongitude_GotFocus(5, sender, e)
    End Sub
    Private Sub txtLongitude_4_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLongitude_4.Enter
        txtLongitude_GotFocus(4, sender, e)
    End Sub
    Private Sub txtLongitude_3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLongitude_3.Enter
        txtLongitude_GotFocus(3, sender, e)
    End Sub
    Private Sub txtLongitude_2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLongitude_2.Enter
        txtLongitude_GotFocus(2, sender, e)
    End Sub
    Private Sub txtLongitude_1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLongitude_1.Enter
        txtLongitude_GotFocus(1, sender, e)
    End Sub
    Private Sub txtLongitude_0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLongitude_0.Enter
        txtLongitude_GotFocus(0, sender, e)
    End Sub
    ''' <summary>
    ''' The same filter as for latitude: a zero from UtlRealOnly with True suppresses the key, and
    ''' any other value lets the typed character through.
    ''' </summary>
    Private Sub txtLongitude_KeyPress(ByVal Index As Integer, ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(e.KeyChar)

        Try

            KeyAscii = CShort(fieldValidation.UtlRealOnly(KeyAscii, True))
            If KeyAscii = 0 Then
                e.Handled = True

            Else
                e.Handled = False
            End If

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try


    End Sub
    ''' <summary>
    ''' Per-box forwarders for longitude key presses, one for each row from 9 down to 0.
    ''' </summary>
    Private Sub txtLongitude_9_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLongitude_9.KeyPress
        txtLongitude_KeyPress(9, sender, e)

    End Sub
    Private Sub txtLongitude_8_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLongitude_8.KeyPress
        txtLongitude_KeyPress(8, sender, e)

    End Sub
    Private Sub txtLongitude_7_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLongitude_7.KeyPress
        txtLongitude_KeyPress(7, sender, e)

    End Sub
    Private Sub txtLongitude_6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLongitude_6.KeyPress
        txtLongitude_KeyPress(6, sender, e)

    End Sub
    Private Sub txtLongitude_5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLongitude_5.KeyPress
        txtLongitude_KeyPress(5, sender, e)

    End Sub
    Private Sub txtLongitude_4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLongitude_4.KeyPress
        txtLongitude_KeyPress(4, sender, e)

    End Sub
    Private Sub txtLongitude_3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLongitude_3.KeyPress
        txtLongitude_KeyPress(3, sender, e)

    End Sub
    Private Sub txtLongitude_2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLongitude_2.KeyPress
        txtLongitude_KeyPress(2, sender, e)

    End Sub
    Private Sub txtLongitude_1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLongitude_1.KeyPress
        txtLongitude_KeyPress(1, sender, e)

    End Sub
    Private Sub txtLongitude_0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLongitude_0.KeyPress
        txtLongitude_KeyPress(0, sender, e)
    End Sub
#End Region

#Region "Name Events"
    ''' <summary>
    ''' Name boxes only get this focus handler. They have no key filter, so any text can be typed as
    ''' a name.
    ''' </summary>
    Private Sub txtName_GotFocus(ByVal Index As Integer, ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            utlHighlight()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub
    ''' <summary>
    ''' Each name box's Enter event forwards its row number to txtName_GotFocus.
    ''' </summary>
    Private Sub txtName_9_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName_9.Enter
        txtName_GotFocus(9, sender, e)
    End Sub
    Private Sub txtName_8_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName_8.Enter
        txtName_GotFocus(8, sender, e)
    End Sub
    Private Sub txtName_7_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName_7.Enter
        txtName_GotFocus(7, sender, e)
    End Sub
    Private Sub txtName_6_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName_6.Enter
        txtName_GotFocus(6, sender, e)
    End Sub
    Private Sub txtName_5_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName_5.Enter
        txtName_GotFocus(5, sender, e)
    End Sub
    Private Sub txtName_4_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName_4.Enter
        txtName_GotFocus(4, sender, e)
    End Sub
    Private Sub txtName_3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName_3.Enter
        txtName_GotFocus(3, sender, e)
    End Sub
    Private Sub txtName_2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName_2.Enter
        txtName_GotFocus(2, sender, e)
    End Sub
    Private Sub txtName_1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName_1.Enter
        txtName_GotFocus(1, sender, e)
    End Sub
    Private Sub txtName_0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName_0.Enter
        txtName_GotFocus(0, sender, e)
    End Sub
#End Region
End Class
End Namespace
