Imports EvroRio
Imports EvroRio.messaging

Namespace astro
''' <summary>
''' The program's main window: the MDI container every screen opens in, its menu, the background
''' logo and today's sun and moon summary in the status bar.
''' </summary>
Public Class frmMDI

    Private Sub frmMDI_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The developer tools are on the Tools menu only when the program's switch allows them.
            If Not globalConsts.gDisableDevFeatures Then mnuTools.DropDownItems.AddRange(New ToolStripItem() {mnuToolsImageLoad, mnuToolsPopulateNGC})
            ' The UCAC4 stars screen is on the menu only while the preference includes it.
            mnuStarChartsUCAC4.Visible = globalSettings.UCAC4Enabled
            ' A menu shows once a screen of its group is in the program.
            For Each m As ToolStripMenuItem In MenuStrip1.Items
                m.Visible = m.HasDropDownItems
            Next
            SetTelescopeMenu()
            If globalSettings.StartupMDIMaximised Then WindowState = FormWindowState.Maximized
            ShowMDITodaysSunAndMoon(Today)
            RestablishMDILogo()
            ' The start options of Preferences: the Altitude & Azimuth chart opens with the program.
            If globalSettings.StartupShowAltitudeAzimuthScreen Then
                Dim altAz As New FrmChartAltAzView
                If globalSettings.StartupAltAzMaximised Then altAz.WindowState = FormWindowState.Maximized
                ShowChild(altAz)
            End If
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name())
        End Try
    End Sub

    ''' <summary>
    ''' Under Mono, each time the main window is activated again (for instance when a message box
    ''' closes) the active screen's field is validated once more though it never lost the focus, so a
    ''' field that refuses its value with a message would show that message without end (Validating, and
    ''' the Leave that comes first). The field is not validated for that activation: CausesValidation is
    ''' off meanwhile, which the screens' Leave checks heed too; moving away from it still validates it.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        Const WM_ACTIVATE As Integer = 6
        Dim field As Control = If(m.Msg = WM_ACTIVATE AndAlso ActiveMdiChild IsNot Nothing, ActiveMdiChild.ActiveControl, Nothing)
        If field Is Nothing OrElse Not field.CausesValidation Then
            MyBase.WndProc(m)
            Exit Sub
        End If
        field.CausesValidation = False
        Try
            MyBase.WndProc(m)
        Finally
            field.CausesValidation = True
        End Try
    End Sub

    Private Sub frmMDI_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        RestablishMDILogo()
    End Sub

    ''' <summary>
    ''' Redraws the background of the MDI client area (gradient or solid colour, with the logo
    ''' centred). Called by every child's FormClosed, so it only draws and never throws.
    ''' </summary>
    Public Sub RestablishMDILogo()
        Try
            Dim client As MdiClient = Controls.OfType(Of MdiClient)().FirstOrDefault()
            If client Is Nothing OrElse client.ClientSize.Width < 1 OrElse client.ClientSize.Height < 1 Then Exit Sub

            Dim bmp As New Bitmap(client.ClientSize.Width, client.ClientSize.Height)
            Using g As Graphics = Graphics.FromImage(bmp)
                Dim area As New Rectangle(0, 0, bmp.Width, bmp.Height)
                ' The colours Preferences edits (its Startup tab).
                If globalSettings.StartupMDIGradient Then
                    Using br As New Drawing2D.LinearGradientBrush(area, globalSettings.StartupColourMDIGradientStart, globalSettings.StartupColourMDIGradientEnd, Drawing2D.LinearGradientMode.Vertical)
                        g.FillRectangle(br, area)
                    End Using
                Else
                    g.Clear(globalSettings.StartupMDISolidColour)
                End If
                Dim logo As Image = My.Resources.splash
                g.DrawImage(logo, (bmp.Width - logo.Width) \ 2, (bmp.Height - logo.Height) \ 2, logo.Width, logo.Height)
            End Using
            Dim old As Image = client.BackgroundImage
            client.BackgroundImageLayout = ImageLayout.None
            client.BackgroundImage = bmp
            If old IsNot Nothing Then old.Dispose()
        Catch ex As Exception
            Console.WriteLine("RestablishMDILogo: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Places a form in the middle of the MDI client area when it is a child of this window, else
    ''' in the middle of the screen. The callers set StartPosition to Manual.
    ''' </summary>
    Public Sub utlCenterForm(ByVal pForm As Form, Optional ByVal pCentre As Boolean = True)
        Try
            If Not pCentre Then Exit Sub
            Dim area As Rectangle
            If pForm.MdiParent Is Me Then
                Dim client As MdiClient = Controls.OfType(Of MdiClient)().First()
                area = New Rectangle(0, 0, client.ClientSize.Width, client.ClientSize.Height)
            Else
                area = Screen.FromControl(Me).WorkingArea
            End If
            pForm.Location = New Point(area.Left + Math.Max(0, (area.Width - pForm.Width) \ 2), area.Top + Math.Max(0, (area.Height - pForm.Height) \ 2))
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name())
        End Try
    End Sub

    ''' <summary>
    ''' Shows the sun's and the moon's rise and set, and the moon's phase, for pDate at the place
    ''' in the settings, in local time.
    ''' </summary>
    Public Sub ShowMDITodaysSunAndMoon(ByVal pDate As Date)
        Try
            Dim lSunMsg As String = ""
            Dim lSun As sun.SunRiseSet = New sun().CalcSunRiseSet(pDate, 90.8333, My.Settings.TimeZone, My.Settings.DayLightSaving, _
                                                                 My.Settings.latitude, My.Settings.longitude, lSunMsg)
            If lSunMsg <> "" Then
                lblSunToday.Text = lSunMsg
            Else
                lblSunToday.Text = "Sun " & pDate.ToShortDateString() & ": rise " & DateTime.MinValue.AddHours(lSun.sunRiseLocal).ToString("HH:mm") & _
                                   ", set " & DateTime.MinValue.AddHours(lSun.sunSetLocal).ToString("HH:mm")
            End If
            Dim lMoon As New moon
            Dim lPhase, lAge, lDistance As Double
            Dim lRiseUT, lSetUT, lRiseLocal, lSetLocal, lRiseAz, lSetAz As String
            Dim lMsg As Integer
            lMoon.CalcMoonData(pDate.Day, pDate.Month, pDate.Year, My.Settings.TimeZone, My.Settings.DayLightSaving, My.Settings.latitude, _
                               My.Settings.longitude, 0, lPhase, lAge, lDistance, lRiseUT, lSetUT, lRiseLocal, lSetLocal, lRiseAz, lSetAz, lMsg)
            lblMoonToday.Text = "Moon " & pDate.ToShortDateString() & ": rise " & lRiseLocal & ", set " & lSetLocal & _
                                ", age " & lAge.ToString("0") & " days, phase " & lPhase.ToString("0") & "%"
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name())
        End Try
    End Sub

    ''' <summary>
    ''' ESC closes the active screen through its own KeyExit, F1 shows its help (KeyHelp) or the
    ''' program's help.
    ''' </summary>
    Private Sub frmMDI_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        Try
            Dim child As Object = ActiveMdiChild
            If e.KeyCode = Keys.Escape AndAlso child IsNot Nothing Then
                child.KeyExit()
                e.Handled = True
            ElseIf e.KeyCode = Keys.F1 Then
                If child IsNot Nothing AndAlso child.GetType().GetMethod("KeyHelp") IsNot Nothing Then child.KeyHelp() Else Help.showHelp()
                e.Handled = True
            End If
        Catch ex As MissingMemberException
            ' The active screen has no KeyExit: ESC leaves it open.
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name())
        End Try
    End Sub

    ''' <summary>
    ''' The Telescope menu's entries drive ASCOM devices: they are shown only while ASCOM is enabled
    ''' in the settings, and the menu is hidden with them. Checked again whenever a screen closes or
    ''' another becomes active, so a change in Preferences shows at once.
    ''' </summary>
    Public Sub SetTelescopeMenu()
        Try
            For Each item As ToolStripItem In mnuTelescope.DropDownItems
                item.Visible = globalSettings.ASCOMEnabled
            Next
            mnuTelescope.Visible = globalSettings.ASCOMEnabled AndAlso mnuTelescope.HasDropDownItems
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name())
        End Try
    End Sub

    Private Sub frmMDI_MdiChildActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MdiChildActivate
        SetTelescopeMenu()
    End Sub

    ''' <summary>
    ''' Opens a screen inside the main window.
    ''' </summary>
    Private Sub ShowChild(ByVal pForm As Form)
        Try
            pForm.MdiParent = Me
            pForm.Show()
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name())
        End Try
    End Sub

#Region "Menu"

    Private Sub mnuFileExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click
        Close()
    End Sub

    Private Sub mnuWindowCascade_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuWindowCascade.Click
        LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub mnuWindowTileHorizontal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuWindowTileHorizontal.Click
        LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub mnuWindowTileVertical_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuWindowTileVertical.Click
        LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub mnuWindowArrangeIcons_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuWindowArrangeIcons.Click
        LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    Private Sub mnuHelpHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHelpHelp.Click
        Help.showHelp()
    End Sub

    Private Sub mnuHelpWebSite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHelpWebSite.Click
        Help.InvokeGarvaTiaWebSite()
    End Sub

    Private Sub mnuHelpDonation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHelpDonation.Click
        Using f As New frmDonation
            f.ShowDialog(Me)
        End Using
    End Sub

    Private Sub mnuHelpTimeZones_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHelpTimeZones.Click
        Dim f As New frmImgPopup
        f.gPopUpImgType = "TIMEZONE"
        ShowChild(f)
    End Sub

    Private Sub mnuToolsImageBrowser_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuToolsImageBrowser.Click
        ShowChild(New frmImageBrowser)
    End Sub

    Private Sub mnuObjectsVisibility_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuObjectsVisibility.Click
        ShowChild(New frmVisibility)
    End Sub

    Private Sub mnuObjectsWhatsVisible_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuObjectsWhatsVisible.Click
        ShowChild(New frmWhatsVisible)
    End Sub

    Private Sub mnuSolarSystemSun_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSolarSystemSun.Click
        ShowChild(New frmSolar)
    End Sub

    Private Sub mnuStarChartsAltAz_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuStarChartsAltAz.Click
        ShowChild(New FrmChartAltAzView)
    End Sub

    Private Sub mnuSolarSystemMoon_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSolarSystemMoon.Click
        ShowChild(New frmMoon)
    End Sub

    Private Sub mnuSolarSystemJupiter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSolarSystemJupiter.Click
        ShowChild(New frmJupiterMoons)
    End Sub

    Private Sub mnuSolarSystemSaturn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSolarSystemSaturn.Click
        ShowChild(New frmSaturnMoons)
    End Sub

    Private Sub mnuToolsTimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuToolsTimer.Click
        ShowChild(New frmTimer)
    End Sub

    Private Sub mnuToolsClocks_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuToolsClocks.Click
        ShowChild(New FrmAstroClocks)
    End Sub

    Private Sub mnuToolsNISTTime_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuToolsNISTTime.Click
        ShowChild(New AWBTime.AWBTimeFrmMain)
    End Sub

    Private Sub mnuToolsAllSkyCamera_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuToolsAllSkyCamera.Click
        ShowChild(New AWB_Time_Lapse_Video.FrmAllSkyCameraReviewMain)
    End Sub

    ''' <summary>
    ''' The collimation reticle is a window of its own, not a child of this one: its background is
    ''' see-through so that it can lie over the camera program's live image.
    ''' </summary>
    Private Sub mnuToolsCollimationAid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuToolsCollimationAid.Click
        Try
            Dim f As New AWB_Collimation_Aid.AWBCollimationFrmMain
            f.Show()
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name())
        End Try
    End Sub

    ''' <summary>
    ''' The settings dialog. The VB screens read the place and time zone from My.Settings, so the
    ''' ones saved there are copied over when it closes; the Telescope menu (ASCOM enabled) and the
    ''' status bar's sun and moon follow.
    ''' </summary>
    Private Sub mnuSetupPreferences_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSetupPreferences.Click
        Try
            Using f As New frmPreferences
                f.ShowDialog(Me)
            End Using
            StartUp.CopyPlaceToMySettings()
            SetTelescopeMenu()
            ShowMDITodaysSunAndMoon(Today)
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name())
        End Try
    End Sub

    Private Sub mnuSetupTelescopes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSetupTelescopes.Click
        ShowChild(New AWBScopeCalculations.frmMaintainTelescopes)
    End Sub

    Private Sub mnuSetupMyLocations_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSetupMyLocations.Click
        ShowChild(New frmMyLocations)
    End Sub

    Private Sub mnuObjectsBestDoubleStars_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuObjectsBestDoubleStars.Click
        ShowChild(New frmBestDoubleStars)
    End Sub

    Private Sub mnuObjectsBestObjects_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuObjectsBestObjects.Click
        ShowChild(New frmBestObjects)
    End Sub

    Private Sub mnuStarChartsAllSky_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuStarChartsAllSky.Click
        ShowChild(New FrmChartStereoGraphicView)
    End Sub

    Private Sub mnuStarChartsClassic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuStarChartsClassic.Click
        ShowChild(New frmChartsClassicView)
    End Sub

    Private Sub mnuSolarSystemPlanets_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSolarSystemPlanets.Click
        ShowChild(New frmPlanets)
    End Sub

    Private Sub mnuObjectsGCVSStars_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuObjectsGCVSStars.Click
        ShowChild(New frmGCVSStars)
    End Sub

    Private Sub mnuObjectsUGC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuObjectsUGC.Click
        ShowChild(New frmUGC)
    End Sub

    Private Sub mnuObjectsLX200AlignStars_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuObjectsLX200AlignStars.Click
        ShowChild(New frmLX200AlignStars)
    End Sub

    Private Sub mnuSolarSystemPlanetEvents_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSolarSystemPlanetEvents.Click
        ShowChild(New frmPlanetEvents)
    End Sub

    Private Sub mnuSolarSystemLunarEclipses_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSolarSystemLunarEclipses.Click
        ShowChild(New frmLunarEclipse)
    End Sub

    Private Sub mnuSolarSystemSolarEclipses_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSolarSystemSolarEclipses.Click
        ShowChild(New frmSolarEclipse)
    End Sub

    Private Sub mnuToolsAgenda_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuToolsAgenda.Click
        ShowChild(New frmAgenda)
    End Sub

    Private Sub mnuToolsNotes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuToolsNotes.Click
        ShowChild(New frmNotes)
    End Sub

    Private Sub mnuToolsImageLoad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuToolsImageLoad.Click
        Using f As New frmImageLoad
            f.ShowDialog(Me)
        End Using
    End Sub

    Private Sub mnuToolsPopulateNGC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuToolsPopulateNGC.Click
        Using f As New PopulateNGC
            f.ShowDialog(Me)
        End Using
    End Sub

    Private Sub mnuSolarSystemSunMoonPresence_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSolarSystemSunMoonPresence.Click
        ShowChild(New FrmSunMoonPresence)
    End Sub

    Private Sub mnuFileImportMyObjects_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileImportMyObjects.Click
        Try
            If New XMLHelper().importMyObjects() Then
                ' The charts' copy of the list is read again from the file the import wrote.
                Dim dal As New DataAccessLayer
                dal.getAllObservationList(True)
                AWBMsg("Successfully loaded data from export file", "", msgType.Info)
            End If
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name())
        End Try
    End Sub

    Private Sub mnuFileImportMeteorShowers_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileImportMeteorShowers.Click
        Try
            If New XMLHelper().importMeteorShowers() Then
                Dim dal As New DataAccessLayer
                dal.getAllMeteorShowerRadiantsAsChartData(True)
                AWBMsg("Successfully loaded data from export file", "", msgType.Info)
            End If
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name())
        End Try
    End Sub

    Private Sub mnuSetupNGCBest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSetupNGCBest.Click
        ShowChild(New frmNGCBestMaintain)
    End Sub

    Private Sub mnuSetupChartHorizon_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSetupChartHorizon.Click
        ShowChild(New PL.StarCharts.frmDefineChartHorizon)
    End Sub

    ''' <summary>
    ''' The preference can change while the program runs, so it is read each time the menu opens.
    ''' </summary>
    Private Sub mnuStarCharts_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuStarCharts.DropDownOpening
        mnuStarChartsUCAC4.Visible = globalSettings.UCAC4Enabled
    End Sub

    Private Sub mnuStarChartsUCAC4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuStarChartsUCAC4.Click
        UCAC4Utils.showUCAC4Form(CSng(globalSettings.UCAC4mainMenuRA), CSng(globalSettings.UCAC4mainMenuDec), Now, Now, False, UCAC4Utils.invokeFrom.mainMenu)
    End Sub

    Private Sub mnuTelescopeMountConnection_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTelescopeMountConnection.Click
        Using f As New frmScopeConnection
            f.ShowDialog(Me)
        End Using
    End Sub

    Private Sub mnuTelescopeSpiralSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTelescopeSpiralSearch.Click
        ShowChild(New AWBASCOMSpiralSearch.frmSpiralSearchMain)
    End Sub

    Private Sub mnuTelescopeFilterWheel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTelescopeFilterWheel.Click
        ShowChild(New AWBASCOMFilterWheelControl.ASCOMFilterWheelFrmMain)
    End Sub

    Private Sub mnuTelescopeFocuser_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTelescopeFocuser.Click
        ShowChild(New AWB_ASCOM_Focuser.ASCOMfocuserFrmMain)
    End Sub

    Private Sub mnuTelescopeCamera_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTelescopeCamera.Click
        ShowChild(New astro.PL.ASCOMCamera_PL.FrmASCOMCameraMain)
    End Sub

    Private Sub mnuSolarSystemPlanetaryLunarData_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSolarSystemPlanetaryLunarData.Click
        ShowChild(New AWBSolarSystem.frmSolarSystemPlanets)
    End Sub

    ''' <summary>The planisphere opens maximised when the settings say so (Preferences, start-up).</summary>
    Private Sub mnuStarChartsPlanisphere_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuStarChartsPlanisphere.Click
        Dim f As New frmPlanisphere
        ShowChild(f)
        If globalSettings.StartupPlanisphereMaximised Then f.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub mnuStarChartsCelestialSphere_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuStarChartsCelestialSphere.Click
        ShowChild(New AWBCelestialSphere.frmGlobeMain)
    End Sub

#End Region

End Class
End Namespace
