' Shows a fixed-size popup centered by the main window, with its content chosen by the string in
' gPopUpImgType. The caller must set that field before the form loads. Only "TIMEZONE" sets a
' title, a message and an image. Every other value just sizes and centers the form.
Imports EvroRio
Namespace astro
Public Class frmImgPopup

    ''' <summary>
    ''' Read only in Load, so it must be set before the form is first shown.
    ''' </summary>
    Public gPopUpImgType As String

    Public Sub KeyHelp()
        Try

        Catch Ex As Exception
            messaging.UtlErr(Ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    Public Sub KeyExit()
        Try
            Me.Close()

        Catch Ex As Exception
            messaging.UtlErr(Ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub frmImgPopup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            If gPopUpImgType = "TIMEZONE" Then
                Me.Text = "World Time Zones"
                txtMsg.Text = "Approximation of world Time Zones (-12 to +12 Hours)"
                Me.Width = 600
                Me.Height = 400
                Img.Image = My.Resources.TimeZones
                frmMDI.utlCenterForm(Me, True)

            ElseIf gPopUpImgType = "MOON" Then
                ' "MOON" gets the same size and centering as the default case but no title, text
                ' or image.
                Me.Width = 600
                Me.Height = 400
                frmMDI.utlCenterForm(Me, True)

            Else
                Me.Width = 600
                Me.Height = 400
                frmMDI.utlCenterForm(Me, True)

            End If
            ' Removing the border makes the message box look like a plain label under the image.
            txtMsg.BorderStyle = BorderStyle.None

        Catch Ex As Exception
            messaging.UtlErr(Ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Try
            KeyExit()

        Catch Ex As Exception
            messaging.UtlErr(Ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)

        End Try
    End Sub
End Class
End Namespace
