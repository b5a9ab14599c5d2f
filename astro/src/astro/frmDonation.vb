' Form that is centered when it loads, closes on OK, passes the donation button's click to a Help
' object, and asks frmMDI to restore its logo once closed. Each handler catches its own exceptions
' and hands the message, with its method name from reflection, to UtlErr, so no error escapes an
' event.
Imports EvroRio.messaging

Namespace astro
Public Class frmDonation

    Private Sub cmdOK_Click(ByVal sender As System.Object, _
                ByVal e As System.EventArgs) Handles cmdOK.Click
        Try

            ' Closing via KeyExit raises FormClosed, where the MDI logo is restored.
            KeyExit()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Sub KeyExit()

        Try

            Me.Close()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub frmDonation_FormClosed(ByVal sender As System.Object, _
                ByVal e As System.Windows.Forms.FormClosedEventArgs) _
                Handles Me.FormClosed


        Try

            ' This runs however the form was closed, not only through OK.
            frmMDI.RestablishMDILogo()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub

    Private Sub frmDonation_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Try
            ' Centering happens in Load, before the form is first shown.
            frmMDI.utlCenterForm(Me, True)

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try


    End Sub

    Private Sub cmdPaypalDonation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPaypalDonation.Click
        Try

            ' A new Help instance is made on each click; nothing is kept between clicks.
            Dim help As New Help
            help.InvokeGarvaTiaWebSite()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub
End Class
End Namespace
