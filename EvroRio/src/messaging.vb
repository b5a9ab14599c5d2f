' Shows modal message boxes titled with the application name, choosing an icon by message kind.
' UtlErr wraps an error text and the name of the method that caught it, then sends it through
' AWBMsg as a fatal error. AWBMsgOK lets callers choose the buttons and returns which one was
' pressed.
Imports System.Windows.Forms

Public Class messaging

    Public Enum msgType
        Info
        Warning
        Errors 'regular errors, e.g. small error found which should not be happening
        FatalError 'used when duitIt is called
        ' Other names the screens use for the same four kinds.
        errorMsg = Errors
        errMsg = Errors
        msgError = Errors
        Err_Msg = Errors
        amtError = Errors
        infoMsg = Info
        msgInfo = Info
        Information = Info
        [Error] = Errors
        warningMsg = Warning
        stopMessage = FatalError
        CriticalMsg = FatalError
        Critical = FatalError
        mscritical = FatalError
    End Enum

    Public Shared Sub UtlErr(ByVal pErr As String, ByVal pMethod As String)
        'Print error handler
        Dim lErr As String = ""
        ' Restores the normal pointer so a wait cursor left by the failed operation does not stay
        ' up while the box is shown.
        System.Windows.Forms.Cursor.Current = Cursors.Default

        lErr = vbCrLf & vbCrLf & pErr & vbCrLf & vbCrLf & _
                "Caught in method: " & pMethod

        AWBMsg("The following unexpected error has occurred:" & lErr, "ERROR", msgType.FatalError)

    End Sub

    Public Shared Sub AWBMsg(pMsg As String, Optional pTitle As String = "", Optional pType As msgType = msgType.Errors)
        'SINGLE OK MESSAGE
        Dim ltitle As String

        If pTitle = "" Then
            ltitle = "AstroWorkBench"
        Else
            ltitle = "AstroWorkBench - " & pTitle
        End If


        Select Case pType
            Case msgType.FatalError
                MsgBox(pMsg, MsgBoxStyle.Critical, ltitle)
            ' Errors and Warning both use the exclamation icon.
            Case msgType.Errors
                MsgBox(pMsg, MsgBoxStyle.Exclamation, ltitle)
            Case msgType.Warning
                MsgBox(pMsg, MsgBoxStyle.Exclamation, ltitle)
            Case msgType.Info
                MsgBox(pMsg, MsgBoxStyle.Information, ltitle)
        End Select

    End Sub


    Public Shared Function AWBMsgOK(pMsg As String, pStyle As MsgBoxStyle, Optional pTitle As String = "") As Short
        'MULTIPLE BUTTON MESSAGE
        Dim ltitle As String

        If pTitle = "" Then
            ltitle = "AstroWorkBench"
        Else
            ltitle = "AstroWorkBench - " & pTitle
        End If

        ' Returns the MsgBoxResult as a number, for example 6 when Yes is pressed.
        Return MsgBox(pMsg, pStyle, ltitle)
    End Function

End Class
