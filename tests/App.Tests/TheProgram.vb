Imports System.Threading

''' <summary>
''' Starts the real program once (Sub Main on its own thread, as a user starts it) and runs the
''' tests' steps on its window thread.
''' </summary>
Public Class TheProgram
    Implements IDisposable

    Public ReadOnly Main As astro.frmMDI

    Public Sub New()
        Dim t As New Thread(Sub() astro.StartUp.Main())
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        Dim until As Date = Now.AddSeconds(60)
        Do While Main Is Nothing AndAlso Now < until
            Thread.Sleep(200)
            Main = TryCast(Application.OpenForms("frmMDI"), astro.frmMDI)
        Loop
        Assert.NotNull(Main)
        Do Until Main.IsHandleCreated AndAlso Main.Visible
            Thread.Sleep(100)
        Loop
    End Sub

    ''' <summary>Runs pStep on the program's window thread and waits for it.</summary>
    Public Sub OnUI(ByVal pStep As Action)
        Dim failure As Exception = Nothing
        Main.Invoke(Sub()
                        Try
                            pStep()
                        Catch ex As Exception
                            failure = ex
                        End Try
                    End Sub)
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            Main.Invoke(Sub() Main.Close())
        Catch
        End Try
    End Sub
End Class

<CollectionDefinition("The program")>
Public Class TheProgramCollection
    Implements ICollectionFixture(Of TheProgram)
End Class
