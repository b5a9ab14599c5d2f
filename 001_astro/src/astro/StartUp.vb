Imports EvroRio.messaging

Namespace astro
''' <summary>
''' The program's start: sets up what the code expects to exist on this machine, then opens the
''' main window.
''' </summary>
Module StartUp

    Public Sub Main()
        Try
            Application.EnableVisualStyles()
            Application.SetCompatibleTextRenderingDefault(False)
            ResourceGlobals.InitGlobals()
            Application.Run(frmMDI)
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name())
        End Try
    End Sub

End Module
End Namespace
