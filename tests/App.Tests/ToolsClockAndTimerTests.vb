Imports System.Threading

''' <summary>
''' The Tools menu's clocks (local, UT, LST, GST drawn with digit pictures) and count-down timer.
''' </summary>
<Collection("The program")>
Public Class ToolsClockAndTimerTests
    ''' <summary>
    ''' The one running program shared by every test in the "The program" collection; forms opened
    ''' here must be closed again.
    ''' </summary>
    Private ReadOnly app As TheProgram

    ''' <summary>
    ''' xUnit passes in the collection's single TheProgram instance.
    ''' </summary>
    Public Sub New(ByVal pApp As TheProgram)
        app = pApp
    End Sub

    <Fact>
    Public Sub ClocksShowUTFromTheZoneAndLSTFromTheLongitudeInWholeSeconds()
        ' Summer time (DS 1) puts UT one hour behind local time; 15 degrees east puts LST one
        ' hour ahead of GST.
        SolarSystemScreensTests.WithPlace(app, 51.5, 15, 0, 1,
            Sub()
                app.Main.mnuToolsClocks.PerformClick()
                Dim f = app.Main.MdiChildren.OfType(Of astro.FrmAstroClocks)().Single()
                Try
                    ' DisplayTimes is private, so reflection calls it to draw the current times
                    ' into the digit pictures at once.
                    Dim display = GetType(astro.FrmAstroClocks).GetMethod("DisplayTimes", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    display.Invoke(f, Nothing)
                    ' Finds which of the ten digit images matches the box pixel for pixel; Single
                    ' throws if none or several match.
                    Dim digit = Function(p As PictureBox) Enumerable.Range(0, 10).Single(Function(d) SamePicture(f.ImageList1.Images(d), p.Image))
                    ' Boxes hold HHMMSS digits: 2,3,1,5,0,7 gives 23*3600 + 15*60 + 7 = 83707
                    ' seconds.
                    Dim seconds = Function(boxes As PictureBox()) (digit(boxes(0)) * 10 + digit(boxes(1))) * 3600 + (digit(boxes(2)) * 10 + digit(boxes(3))) * 60 + digit(boxes(4)) * 10 + digit(boxes(5))
                    Dim localT = seconds({f.LocalNumber_1, f.LocalNumber_2, f.LocalNumber_3, f.LocalNumber_4, f.LocalNumber_5, f.LocalNumber_6})
                    Dim ut = seconds({f.UTTime_1, f.UTTime_2, f.UTTime_3, f.UTTime_4, f.UTTime_5, f.UTTime_6})
                    Dim lst = seconds({f.LSTTime_1, f.LSTTime_2, f.LSTTime_3, f.LSTTime_4, f.LSTTime_5, f.LSTTime_6})
                    Dim gst = seconds({f.GSTTime_1, f.GSTTime_2, f.GSTTime_3, f.GSTTime_4, f.GSTTime_5, f.GSTTime_6})
                    ' With UT 23:30:00 (84600), local is (84600 + 3600) Mod 86400 = 1800, i.e.
                    ' 00:30:00.
                    Assert.Equal((ut + 3600) Mod 86400, localT)
                    ' Adding 86400 keeps the difference positive across midnight: GST 86370 and
                    ' LST 3570 give 3600. One second of slack allows for each clock rounding to
                    ' whole seconds.
                    Assert.InRange(((lst - gst) + 86400) Mod 86400, 3599, 3601)
                    ' Longitudes stepping LST down a quarter second at a time over a minute bring its seconds
                    ' through 59.5 to 59.99, never shown as 60 (a tick meanwhile only goes back over them).
                    For k = 244 To 0 Step -1
                        ' One degree of longitude is 240 seconds of sidereal time, so k/960
                        ' degrees is k quarter seconds; 244 steps span 61 seconds.
                        Global.My.MySettings.Default.longitude = k / 960
                        display.Invoke(f, Nothing)
                        ' LSTTime_5 is the tens-of-seconds digit; image 6 there would mean 60
                        ' seconds.
                        Assert.False(SamePicture(f.ImageList1.Images(6), f.LSTTime_5.Image))
                    Next
                Finally
                    f.Close()
                End Try
            End Sub)
    End Sub

    Private Shared Function SamePicture(ByVal a As Image, ByVal b As Image) As Boolean
        Dim x = CType(a, Bitmap), y = CType(b, Bitmap)
        For i = 0 To x.Width - 1
            For j = 0 To x.Height - 1
                ' Any differing pixel means different pictures.
                If x.GetPixel(i, j) <> y.GetPixel(i, j) Then Return False
            Next
        Next
        Return True
    End Function

    <Fact>
    Public Sub TimerCountsDownToZeroAndStops()
        Dim f As astro.frmTimer = Nothing
        app.OnUI(Sub()
                     app.Main.mnuToolsTimer.PerformClick()
                     f = app.Main.MdiChildren.OfType(Of astro.frmTimer)().Single()
                     f.txtTime.Text = "00:00:02"
                     f.cmdTimer.PerformClick()
                     Assert.Equal("&Stop", f.cmdTimer.Text)
                 End Sub)
        Dim stopped As Boolean = False
        ' Eight seconds leaves room beyond the two-second count-down.
        Dim until = Now.AddSeconds(8)
        Do Until stopped OrElse Now > until
            Thread.Sleep(250)
            ' The button is read on the window thread every 250 ms until it returns to Start.
            app.OnUI(Sub() stopped = (f.cmdTimer.Text = "&Start"))
        Loop
        app.OnUI(Sub()
                     Assert.Equal("00:00:00", f.txtTime.Text)
                     f.Close()
                 End Sub)
        ' Asserted after closing so the form never outlives a timeout.
        Assert.True(stopped)
    End Sub

End Class
