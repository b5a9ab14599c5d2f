' Shuts the form down by stopping its animation timer before closing, then restores the MDI
' parent's logo once closed; exceptions in either step go to UtlErr with the failing method's
' name.
#Region "frmSaturnMoons      v.3.7.1     5/19/18 "
Imports EvroRio.messaging

Namespace astro
Partial Public Class frmSaturnMoons
    Inherits System.Windows.Forms.Form

    Private Sub CndShowMonthsEvents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Public Sub KeyExit()
        Try
            ' Disabled first so no animation tick runs while the form is being closed.
            TmrAnimate.Enabled = False
            Me.Close()
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub frmSaturnMoons_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' Runs after any close, including one not started by KeyExit.
            frmMDI.RestablishMDILogo()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

End Class
End Namespace
#End Region
