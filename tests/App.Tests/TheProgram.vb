Imports System.IO
Imports System.Reflection
Imports System.Threading

''' <summary>
''' Starts the real program once (Sub Main on its own thread, as a user starts it) on a clean
''' machine (a new empty user folder) and runs the tests' steps on its window thread.
''' </summary>
Public Class TheProgram
    Implements IDisposable

    Public ReadOnly Main As astro.frmMDI
    Private ReadOnly home As String

    Public Sub New()
        ' Mono finds the user's folders (application data, the VB settings) through these.
        home = Path.Combine(Path.GetTempPath(), "App.Tests." & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(home)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(home, "config"))
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Path.Combine(home, "data"))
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

    ''' <summary>
    ''' Runs pStep on the program's window thread and waits for it. A message box the step shows
    ''' fails it with the box's text.
    ''' </summary>
    Public Sub OnUI(ByVal pStep As Action)
        Dim said = Run(pStep, DialogResult.OK)
        If said.Count > 0 Then Throw New Exception("Unexpected message: " & String.Join(" | ", said))
    End Sub

    ''' <summary>
    ''' Runs pStep on the window thread (five minutes at most); every message box it shows is read
    ''' and closed with pAnswer. Returns the texts of the boxes in the order shown.
    ''' </summary>
    Public Function Run(ByVal pStep As Action, ByVal pAnswer As DialogResult) As List(Of String)
        Dim texts As New List(Of String)
        Dim failure As Exception = Nothing
        Watching(Sub()
                     Dim r = Main.BeginInvoke(Sub()
                                                  Try
                                                      pStep()
                                                  Catch ex As Exception
                                                      failure = ex
                                                  End Try
                                              End Sub)
                     If Not r.AsyncWaitHandle.WaitOne(TimeSpan.FromMinutes(5)) Then Throw New TimeoutException("The step did not finish within five minutes")
                 End Sub,
                 Sub(f)
                     If f.GetType().Name = "MessageBoxForm" Then
                         Dim field = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                         texts.Add(If(field Is Nothing, f.Text, CStr(field.GetValue(f))))
                         f.Invoke(Sub() f.DialogResult = pAnswer)
                     End If
                 End Sub)
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
        Return texts
    End Function

    ''' <summary>
    ''' Runs pWait on this thread while a watcher thread hands each open form that is visible and
    ''' ready to pSee, every 100 ms until pWait ends. Under Mono a form is Visible, and Invoke from the
    ''' watcher runs at once on the watcher, while its Load still runs; InvokeRequired is True once
    ''' the form is ready.
    ''' </summary>
    Public Shared Sub Watching(ByVal pWait As Action, ByVal pSee As Action(Of Form))
        Dim done As Boolean = False
        Dim watcher As New Thread(Sub()
                                      Do Until done
                                          Thread.Sleep(100)
                                          For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                              If f.Visible AndAlso f.InvokeRequired Then pSee(f)
                                          Next
                                      Loop
                                  End Sub)
        watcher.IsBackground = True
        watcher.Start()
        Try
            pWait()
        Finally
            done = True
            watcher.Join()
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            Main.BeginInvoke(Sub() Main.Close()).AsyncWaitHandle.WaitOne(TimeSpan.FromSeconds(30))
            Directory.Delete(home, True)
        Catch
        End Try
    End Sub
End Class

<CollectionDefinition("The program")>
Public Class TheProgramCollection
    Implements ICollectionFixture(Of TheProgram)
End Class
