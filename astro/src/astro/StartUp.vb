Imports EvroRio.messaging

Namespace astro
''' <summary>
''' The program's start: sets up what the code expects to exist on this machine, then opens the
''' main window.
''' </summary>
Module StartUp

    ''' <summary>The user's AstroWorkBench folder, where the C# screens keep their settings and data files.</summary>
    Private ReadOnly UserFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\AstroWorkBench\"

    Public Sub Main()
        Try
            Application.EnableVisualStyles()
            Application.SetCompatibleTextRenderingDefault(False)
            ResourceGlobals.InitGlobals()
            LoadUserSettings()
            CopyShippedUserFiles()
            Application.Run(frmMDI)
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name())
        End Try
    End Sub

    ''' <summary>
    ''' Loads the C# screens' settings (MySettings.config in the user's AstroWorkBench folder). On a
    ''' clean machine the folder is made, the file written with the code's defaults, and an empty
    ''' telescope list (make, model, aperture, f-ratio) set out for Setup - Telescopes.
    ''' </summary>
    Private Sub LoadUserSettings()
        IO.Directory.CreateDirectory(UserFolder)
        If IO.File.Exists(globalConsts.MySettingsFile) Then
            globalSettings.InitGlobals()
        Else
            globalSettings.ResetAllToDefaultValues()
        End If
        CopyPlaceToMySettings()
        If Not IO.File.Exists(UserFolder & "telescopes.xml") Then
            Using telescopes As New DataSet("NewDataSet")
                telescopes.Tables.Add("row").Columns.AddRange({New DataColumn("make"), New DataColumn("model"), New DataColumn("aperture"), New DataColumn("fratio")})
                telescopes.WriteXml(UserFolder & "telescopes.xml", XmlWriteMode.WriteSchema)
            End Using
        End If
    End Sub

    ''' <summary>
    ''' The VB screens read the observing place from My.Settings, the C# screens and Preferences
    ''' from globalSettings (MySettings.config): this gives the VB side the saved place. Both hold
    ''' degrees north and east positive; My.Settings.TimeZone is the zone's standard offset in hours
    ''' east of UT (an Integer, as the EvroRio routines take it) and DayLightSaving 1 while the zone
    ''' keeps summer time today (those routines take local time = UT + TimeZone + DayLightSaving).
    ''' </summary>
    Friend Sub CopyPlaceToMySettings()
        My.Settings.latitude = CSng(globalSettings.UserLatitude)
        My.Settings.longitude = CSng(globalSettings.UserLongitude)
        If globalSettings.UserTZInfo IsNot Nothing Then
            My.Settings.TimeZone = CInt(globalSettings.UserTZInfo.BaseUtcOffset.TotalHours)
            My.Settings.DayLightSaving = If(globalSettings.UserTZInfo.IsDaylightSavingTime(DateTime.UtcNow), 1, 0)
        End If
    End Sub

    ''' <summary>
    ''' The per-user data files the C# screens read from the user's AstroWorkBench folder: each one
    ''' missing there (a clean machine) is copied from the defaults shipped in DAL\AstroWorkBench
    ''' beside the exe.
    ''' </summary>
    Private Sub CopyShippedUserFiles()
        Dim shipped As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DAL", "AstroWorkBench")
        For Each name As String In {"MyObjects.xml", "NGC_finest.xml", "meteorShowers.xml", "ChartHorizonPoints.xml", "CometEls.txt"}
            If Not IO.File.Exists(UserFolder & name) Then IO.File.Copy(IO.Path.Combine(shipped, name), UserFolder & name)
        Next
    End Sub

End Module
End Namespace
