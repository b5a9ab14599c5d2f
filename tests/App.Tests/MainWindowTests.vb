''' <summary>
''' The main window: its menu opens a screen inside it, ESC closes the active screen through its
''' own KeyExit, and each close redraws the background logo.
''' </summary>
<Collection("The program")>
Public Class MainWindowTests
    Private ReadOnly app As TheProgram

    Public Sub New(ByVal pApp As TheProgram)
        app = pApp
    End Sub

    <Fact>
    Public Sub MenuOpensAScreenInsideTheMainWindowAndClosingItRedrawsTheLogo()
        app.OnUI(Sub()
                     Dim mdi = app.Main
                     mdi.mnuToolsImageBrowser.PerformClick()
                     Dim child = mdi.MdiChildren.OfType(Of astro.frmImageBrowser)().Single()
                     Dim client = mdi.Controls.OfType(Of MdiClient)().Single()
                     Dim before = client.BackgroundImage
                     Assert.NotNull(before)
                     child.Close()
                     Assert.Empty(mdi.MdiChildren.OfType(Of astro.frmImageBrowser)())
                     Assert.NotSame(before, client.BackgroundImage)
                 End Sub)
    End Sub

    <Fact>
    Public Sub EscapeClosesTheActiveScreenThroughItsKeyExit()
        app.OnUI(Sub()
                     Dim mdi = app.Main
                     mdi.mnuHelpTimeZones.PerformClick()
                     Dim child = mdi.MdiChildren.OfType(Of astro.frmImgPopup)().Single()
                     Assert.Equal("World Time Zones", child.Text)
                     child.Activate()
                     Dim onKeyDown = GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                     onKeyDown.Invoke(mdi, New Object() {New KeyEventArgs(Keys.Escape)})
                     Assert.True(child.IsDisposed)
                 End Sub)
    End Sub

    <Fact>
    Public Sub HelpFindsTheHelpFileBesideTheProgram()
        ' Mono here can't hand a document to a viewer ("Access denied"), but the file is found.
        Dim said = Dialogs.Answering(app, Sub() app.Main.mnuHelpHelp.PerformClick())
        Assert.DoesNotContain(said, Function(t) t.Contains("Cannot find"))
    End Sub

    <Fact>
    Public Sub ImageBrowserFindsTheFileWrittenLast()
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Try
            IO.File.WriteAllText(IO.Path.Combine(folder, "a.jpg"), "a")
            IO.File.WriteAllText(IO.Path.Combine(folder, "b.jpg"), "b")
            ' In the order the screen reads them: the first written last, the second in between.
            Dim files = New IO.DirectoryInfo(folder).GetFiles("*.*")
            IO.File.SetLastWriteTime(files(0).FullName, Now.AddHours(1))
            IO.File.SetLastWriteTime(files(1).FullName, Now.AddMinutes(30))
            app.OnUI(Sub()
                         Using f As New astro.frmImageBrowser()
                             Assert.Equal(files(0).FullName, f.findLatestPhotoInMonitorFolder(folder))
                         End Using
                     End Sub)
        Finally
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

End Class
