' Collects an object type, a designation and a constellation, then hands them to the caller
' through the three Find properties. Picking a type clears the designation and sets how long it
' may be. The list button opens a value picker for that type and copies the chosen row back into
' the text boxes. OK checks both fields, stores the results and closes the form. Cancel stores "no
' selection" and closes.
Imports EvroRio
Namespace astro

Public Class frmFindConstObj

    ''' <summary>
    ''' 0 means no object was chosen. OK sets the list position plus 1; Cancel sets 0.
    ''' </summary>
    Public Property FindObjectType() As Int16 = 0
    Public Property FindObjectNbr() As String = ""
    Public Property FindObjectConst() As String = ""

    ''' <summary>
    ''' Types not listed here keep the MaxLength of the previous type. Going from NGC to Caldwell
    ''' leaves the limit at 4.
    ''' </summary>
    Private Sub cmbObjectType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbObjectType.SelectedIndexChanged
        Dim ex As Exception

        Try
            ' Clears the old designation so a value typed for one catalogue is not carried over to
            ' another.
            TxtObjectNbr.Text = ""

            Select Case cmbObjectType.Text
                Case "Messier"
                    TxtObjectNbr.MaxLength = 3
                Case "NGC"
                    TxtObjectNbr.MaxLength = 4
                Case "LX Align Star"
                    TxtObjectNbr.MaxLength = 10
                Case "Constellation"
                    TxtObjectNbr.MaxLength = 3
            End Select

        Catch ex
            messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try

    End Sub

    ''' <summary>
    ''' Leaves every keystroke to the combo box's default handling.
    ''' </summary>
    Private Sub cmbObjectType_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbObjectType.KeyPress
        e.Handled = False
    End Sub

    Public Sub KeyExit()
        Try
            Me.Close()

        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            ' Resets the type and number so a caller reading them after the form closes sees no
            ' selection.
            FindObjectType = 0
            FindObjectNbr = ""
            KeyExit()

        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub cmdLOV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLOV.Click
        Dim FrmLOV As FrmLOV
        Dim ex As Exception

        Try
            FrmLOV = New FrmLOV

            ' Turns the displayed type into the context key that the picker reads from
            ' InParams(1).
            Select Case cmbObjectType.Text
                Case "Messier"
                    FrmLOV.LOVParams.InParams(1) = "MESSIER"
                Case "Caldwell"
                    FrmLOV.LOVParams.InParams(1) = "CALDWELL"
                Case "NGC"
                    FrmLOV.LOVParams.InParams(1) = "NGC"
                Case "LX Align Star"
                    FrmLOV.LOVParams.InParams(1) = "ALIGN STAR"
                Case "Constellation"
                    FrmLOV.LOVParams.InParams(1) = "CONST"
                Case "Best Objects"
                    FrmLOV.LOVParams.InParams(1) = "BEST OBJECT"
                Case "Star Name"
                    FrmLOV.LOVParams.InParams(1) = "STAR NAME"
                Case ""
                    ' An empty type only shows a message here. The If below then skips opening the
                    ' picker.
                    messaging.AWBMsg("Object Type must be specified for LOV context", "", messaging.msgType.CriticalMsg)
            End Select

            If cmbObjectType.Text <> "" Then
                FrmLOV.ShowDialog()
                ' An empty OutParams(1) is read as the picker closing without a choice, so the
                ' text boxes are left as they were.
                If FrmLOV.LOVParams.OutParams(1) <> "" Then
                    Select Case cmbObjectType.Text
                        Case "Messier", "Caldwell"
                            TxtObjectNbr.Text = FrmLOV.LOVParams.OutParams(1)
                            TxtObjectConst.Text = FrmLOV.LOVParams.OutParams(6)
                        Case "NGC"
                            ' NGC takes its designation from the second column; the other types
                            ' (except Constellation) take it from the first.
                            TxtObjectNbr.Text = FrmLOV.LOVParams.OutParams(2)
                            TxtObjectConst.Text = FrmLOV.LOVParams.OutParams(6)
                        Case "LX Align Star"
                            TxtObjectNbr.Text = FrmLOV.LOVParams.OutParams(1)
                            TxtObjectConst.Text = FrmLOV.LOVParams.OutParams(6)
                        Case "Constellation"
                            TxtObjectNbr.Text = FrmLOV.LOVParams.OutParams(1)
                            ' A constellation row supplies both values from its first column, so
                            ' both boxes get the same text.
                            TxtObjectConst.Text = FrmLOV.LOVParams.OutParams(1)
                        Case "Best Objects"
                            TxtObjectNbr.Text = FrmLOV.LOVParams.OutParams(1)
                            TxtObjectConst.Text = FrmLOV.LOVParams.OutParams(6)
                        Case "Star Name"
                            TxtObjectNbr.Text = FrmLOV.LOVParams.OutParams(1)
                            ' Star names take the constellation from the second column; the other
                            ' types use the sixth.
                            TxtObjectConst.Text = FrmLOV.LOVParams.OutParams(2)
                    End Select
                End If
            End If

            ' The picker was shown modally, so closing it does not free it. It is disposed
            ' explicitly here.
            FrmLOV.Dispose()

        Catch ex
            messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim ErrTitle As String = ""

        Try
            ' Or evaluates both tests, which is harmless here since neither test has side effects.
            If cmbObjectType.Text = "" Or TxtObjectNbr.Text = "" Then
                messaging.AWBMsg("Object Type and Designation must be populated (use List Of Values)", CStr(1), messaging.msgType.CriticalMsg)
                FindObjectNbr = ""
                FindObjectConst = ""
                ' Returns without closing, so the user can fix the input. The type property keeps
                ' its earlier value.
                Return
            End If

            ' The type is the list position counted from 1, as 0 stands for no type (Cancel).
            FindObjectType = CShort(cmbObjectType.SelectedIndex + 1)
            FindObjectNbr = TxtObjectNbr.Text
            FindObjectConst = TxtObjectConst.Text

            ' Closes only after all three properties are set, so the caller reads the final
            ' values.
            KeyExit()

        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try


    End Sub

    Private Sub frmFindConstObj_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    End Sub
End Class
End Namespace
