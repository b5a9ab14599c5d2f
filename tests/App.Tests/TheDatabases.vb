Imports System.IO
Imports System.Threading

''' <summary>
''' Gives the program a fresh copy of the databases the build makes (DAL beside the program), once
''' per test run, so no test depends on what an earlier run left there.
''' </summary>
Public Class TheDatabases

    Private Shared ReadOnly gate As New Object
    Private Shared folder As String

    ''' <summary>Points the program's |DataDirectory| at this run's copy and returns that folder.</summary>
    Public Shared Function Fresh() As String
        SyncLock gate
            If folder Is Nothing Then
                Dim dir As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "RunData")
                If Directory.Exists(dir) Then Directory.Delete(dir, True)
                Directory.CreateDirectory(Path.Combine(dir, "DAL"))
                For Each sdf As String In Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DAL"), "*.sdf")
                    File.Copy(sdf, Path.Combine(dir, "DAL", Path.GetFileName(sdf)))
                Next
                AppDomain.CurrentDomain.SetData("DataDirectory", dir)
                folder = dir
            End If
            Return folder
        End SyncLock
    End Function

    ''' <summary>One value read straight from the main database, e.g. to see how a value was stored.</summary>
    Public Shared Function Scalar(ByVal pSql As String) As Object
        Using cnn As New System.Data.SqlServerCe.SqlCeConnection(Global.My.MySettings.Default.AWBConnectionString)
            cnn.Open()
            Return New System.Data.SqlServerCe.SqlCeCommand(pSql, cnn).ExecuteScalar()
        End Using
    End Function

End Class

''' <summary>
''' Answers a modal form other than a message box (the input box, the lists of values): while
''' pStep runs on the program's window thread, the first visible form pFind accepts is handed to
''' pAnswer on that thread.
''' </summary>
Public Class ModalForms

    Public Shared Sub Answering(ByVal app As TheProgram, ByVal pStep As Action, ByVal pFind As Func(Of Form, Boolean), ByVal pAnswer As Action(Of Form))
        Dim answered As Boolean = False
        TheProgram.Watching(Sub() app.OnUI(pStep),
                            Sub(f)
                                If Not answered AndAlso pFind(f) Then
                                    answered = True
                                    f.Invoke(Sub() pAnswer(f))
                                End If
                            End Sub)
        Assert.True(answered, "the modal form did not show")
    End Sub

    ''' <summary>Makes the row whose cell in pColumn shows pValue the grid's current row.</summary>
    Public Shared Sub SelectRow(ByVal pGrid As DataGridView, ByVal pColumn As String, ByVal pValue As String)
        Dim row As DataGridViewRow = pGrid.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(pColumn).Value & "") = pValue)
        pGrid.CurrentCell = row.Cells(pColumn)
    End Sub

End Class
