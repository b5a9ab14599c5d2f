Imports System.Reflection
Imports System.Threading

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
        Dim texts As New List(Of String)
        Dim done As Boolean = False
        Dim watcher As New Thread(Sub()
                                      Do Until done
                                          Thread.Sleep(100)
                                          For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                              ' Under Mono a form is Visible, and Invoke from this thread runs at once on this thread, while its Load still runs; InvokeRequired is True once the form is ready.
                                              If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible AndAlso f.InvokeRequired Then
                                                  Dim field = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                                  texts.Add(If(field Is Nothing, f.Text, CStr(field.GetValue(f))))
                                                  f.Invoke(Sub() f.DialogResult = pAnswer)
                                              End If
                                          Next
                                      Loop
                                  End Sub)
        watcher.IsBackground = True
        watcher.Start()
        Try
            app.OnUI(pStep)
        Finally
            done = True
            watcher.Join()
        End Try
        Return texts
    End Function

End Class
