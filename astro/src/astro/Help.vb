' Opens the help document named in the application settings, or a web site, through the shell, and
' reports any launch failure to the user instead of letting it propagate.
Imports EvroRio

Namespace astro
Public Class Help

    Public Shared Sub showHelp()

        Try
            ' The shell opens the configured path with whatever program is associated with its
            ' file type.
            System.Diagnostics.Process.Start(My.Settings.helpFileName)

        Catch ex As Exception
            Call MessageBox.Show(ex.Message & ". Could not show the pdf file " +
                My.Settings.helpFileName, "Unexpected Error")
        End Try
    End Sub

    Public Shared Sub InvokeGarvaTiaWebSite()
        ' Any error in the launch jumps to l0, which passes the error description and this
        ' routine's name to messaging.UtlErr.
        On Error GoTo l0
        Process.Start(New ProcessStartInfo("www.vendor-site.example") With {.WindowStyle = ProcessWindowStyle.Normal})
        Exit Sub
l0:     Call messaging.UtlErr(Err.Description, "InvokeGarvaTiaWebSite")
    End Sub
End Class
End Namespace
