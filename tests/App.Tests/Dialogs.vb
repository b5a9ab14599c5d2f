''' <summary>
''' Answers the message boxes the program shows while a test step runs, and keeps their texts,
''' so a test can check the program's own message.
''' </summary>
Public Class Dialogs

    ''' <summary>
    ''' Runs pStep on the program's window thread; every message box it shows is read and closed
    ''' with pAnswer. Returns the texts of the boxes in the order shown.
    ''' </summary>
    Public Shared Function Answering(ByVal app As TheProgram, ByVal pStep As Action, Optional ByVal pAnswer As DialogResult = DialogResult.OK) As List(Of String)
        Return app.Run(pStep, pAnswer)
    End Function

End Class
