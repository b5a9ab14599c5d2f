' Sets the program's folder settings (home, image, sound and startup-image folders) from the
' application directory, with any "\bin" segment removed. InitGlobals returns True in every case.
Imports EvroRio
Imports ObneFen

Namespace astro
Module ResourceGlobals

    Public Function InitGlobals() As Boolean
        Dim pErrMess As String = ""
        Dim logMessage As String = ""

        ' With Resume Next, a failing assignment is skipped silently and the remaining settings
        ' are still attempted.
        On Error Resume Next

        My.Settings.folder_homefolder = getApplicationPath()
        My.Settings.folder_MsrImage = getApplicationPath() & "\messierimages"
        My.Settings.folder_CaldwellImage = getApplicationPath() & "\caldwellimages"
        My.Settings.folder_NGCImage = getApplicationPath() & "\NGCimages"
        My.Settings.folder_MoonImage = getApplicationPath() & "\moonimages"

        My.Settings.folder_Sounds = getApplicationPath() & "\sounds"
        My.Settings.folder_StartupImages = getApplicationPath() & "\AppImages"
        Return True
    End Function


    Private Function getApplicationPath() As String
        Dim pathToApp As String = My.Application.Info.DirectoryPath
        ' Replace removes every "\bin" occurrence, so "C:\apps\astro\bin\Debug" becomes
        ' "C:\apps\astro\Debug".
        pathToApp = Replace(pathToApp, "\bin", "")
        Return pathToApp
    End Function

End Module
End Namespace
