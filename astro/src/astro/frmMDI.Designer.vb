Namespace astro
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMDI
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStarCharts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStarChartsAllSky As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStarChartsClassic As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuObjects As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStarChartsPlanisphere As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSolarSystem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTelescope As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWindow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWindowCascade As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWindowTileHorizontal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWindowTileVertical As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWindowArrangeIcons As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpWebSite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolsImageBrowser As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpDonation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpTimeZones As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuObjectsVisibility As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuObjectsWhatsVisible As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSolarSystemSun As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSolarSystemMoon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStarChartsAltAz As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSolarSystemJupiter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSolarSystemSaturn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolsTimer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolsClocks As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolsNISTTime As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolsAllSkyCamera As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolsCollimationAid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSetupPreferences As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSetupTelescopes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSetupMyLocations As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuObjectsBestDoubleStars As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuObjectsBestObjects As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSolarSystemPlanets As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuObjectsGCVSStars As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuObjectsUGC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuObjectsLX200AlignStars As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSolarSystemPlanetEvents As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSolarSystemLunarEclipses As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSolarSystemSolarEclipses As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolsAgenda As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolsNotes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolsImageLoad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolsPopulateNGC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSolarSystemSunMoonPresence As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileImportMyObjects As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileImportMeteorShowers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSetupNGCBest As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSetupChartHorizon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStarChartsUCAC4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTelescopeMountConnection As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTelescopeSpiralSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTelescopeFilterWheel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTelescopeFocuser As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTelescopeCamera As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSolarSystemPlanetaryLunarData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStarChartsCelestialSphere As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblSunToday As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblMoonToday As System.Windows.Forms.ToolStripStatusLabel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStarCharts = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStarChartsAllSky = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStarChartsClassic = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuObjects = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStarChartsPlanisphere = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSolarSystem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTelescope = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWindow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWindowCascade = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWindowTileHorizontal = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWindowTileVertical = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWindowArrangeIcons = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpWebSite = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsImageBrowser = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpDonation = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpTimeZones = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuObjectsVisibility = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuObjectsWhatsVisible = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSolarSystemSun = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSolarSystemMoon = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStarChartsAltAz = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSolarSystemJupiter = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSolarSystemSaturn = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsTimer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsClocks = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsNISTTime = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsAllSkyCamera = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsCollimationAid = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetupPreferences = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetupTelescopes = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetupMyLocations = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuObjectsBestDoubleStars = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuObjectsBestObjects = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSolarSystemPlanets = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuObjectsGCVSStars = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuObjectsUGC = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuObjectsLX200AlignStars = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSolarSystemPlanetEvents = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSolarSystemLunarEclipses = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSolarSystemSolarEclipses = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsAgenda = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsNotes = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsImageLoad = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsPopulateNGC = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSolarSystemSunMoonPresence = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileImportMyObjects = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileImportMeteorShowers = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetupNGCBest = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetupChartHorizon = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStarChartsUCAC4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTelescopeMountConnection = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTelescopeSpiralSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTelescopeFilterWheel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTelescopeFocuser = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTelescopeCamera = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSolarSystemPlanetaryLunarData = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStarChartsCelestialSphere = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblSunToday = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblMoonToday = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuSetup, Me.mnuStarCharts, Me.mnuObjects, Me.mnuSolarSystem, Me.mnuTools, Me.mnuTelescope, Me.mnuWindow, Me.mnuHelp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.MdiWindowListItem = Me.mnuWindow
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1024, 24)
        Me.MenuStrip1.TabIndex = 0
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileImportMyObjects, Me.mnuFileImportMeteorShowers, Me.mnuFileExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Text = "&File"
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Text = "E&xit"
        '
        'mnuSetup
        '
        Me.mnuSetup.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSetupPreferences, Me.mnuSetupTelescopes, Me.mnuSetupMyLocations, Me.mnuSetupNGCBest, Me.mnuSetupChartHorizon})
        Me.mnuSetup.Name = "mnuSetup"
        Me.mnuSetup.Text = "&Setup"
        '
        'mnuStarCharts
        '
        Me.mnuStarCharts.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuStarChartsPlanisphere, Me.mnuStarChartsAltAz, Me.mnuStarChartsAllSky, Me.mnuStarChartsClassic, Me.mnuStarChartsUCAC4, Me.mnuStarChartsCelestialSphere})
        Me.mnuStarCharts.Name = "mnuStarCharts"
        Me.mnuStarCharts.Text = "Star &Charts"
        '
        'mnuStarChartsPlanisphere
        '
        Me.mnuStarChartsPlanisphere.Name = "mnuStarChartsPlanisphere"
        Me.mnuStarChartsPlanisphere.Text = "&Planisphere"
        '
        'mnuStarChartsAllSky
        '
        Me.mnuStarChartsAllSky.Name = "mnuStarChartsAllSky"
        Me.mnuStarChartsAllSky.Text = "&All Sky View"
        '
        'mnuStarChartsClassic
        '
        Me.mnuStarChartsClassic.Name = "mnuStarChartsClassic"
        Me.mnuStarChartsClassic.Text = "&Classic Star Charts"
        '
        'mnuObjects
        '
        Me.mnuObjects.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuObjectsWhatsVisible, Me.mnuObjectsVisibility, Me.mnuObjectsBestObjects, Me.mnuObjectsBestDoubleStars, Me.mnuObjectsGCVSStars, Me.mnuObjectsUGC, Me.mnuObjectsLX200AlignStars})
        Me.mnuObjects.Name = "mnuObjects"
        Me.mnuObjects.Text = "&Objects"
        '
        'mnuSolarSystem
        '
        Me.mnuSolarSystem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSolarSystemPlanets, Me.mnuSolarSystemSun, Me.mnuSolarSystemMoon, Me.mnuSolarSystemJupiter, Me.mnuSolarSystemSaturn, Me.mnuSolarSystemPlanetEvents, Me.mnuSolarSystemLunarEclipses, Me.mnuSolarSystemSolarEclipses, Me.mnuSolarSystemSunMoonPresence, Me.mnuSolarSystemPlanetaryLunarData})
        Me.mnuSolarSystem.Name = "mnuSolarSystem"
        Me.mnuSolarSystem.Text = "Solar S&ystem"
        '
        'mnuTools
        '
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuToolsImageBrowser, Me.mnuToolsTimer, Me.mnuToolsClocks, Me.mnuToolsNISTTime, Me.mnuToolsAgenda, Me.mnuToolsNotes, Me.mnuToolsAllSkyCamera, Me.mnuToolsCollimationAid})
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.Text = "&Tools"
        '
        'mnuTelescope
        '
        Me.mnuTelescope.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTelescopeMountConnection, Me.mnuTelescopeSpiralSearch, Me.mnuTelescopeFilterWheel, Me.mnuTelescopeFocuser, Me.mnuTelescopeCamera})
        Me.mnuTelescope.Name = "mnuTelescope"
        Me.mnuTelescope.Text = "T&elescope"
        '
        'mnuTelescopeMountConnection
        '
        Me.mnuTelescopeMountConnection.Name = "mnuTelescopeMountConnection"
        Me.mnuTelescopeMountConnection.Text = "&Mount Connection (ASCOM)"
        '
        'mnuTelescopeSpiralSearch
        '
        Me.mnuTelescopeSpiralSearch.Name = "mnuTelescopeSpiralSearch"
        Me.mnuTelescopeSpiralSearch.Text = "&Spiral Search"
        '
        'mnuTelescopeFilterWheel
        '
        Me.mnuTelescopeFilterWheel.Name = "mnuTelescopeFilterWheel"
        Me.mnuTelescopeFilterWheel.Text = "&Filter Wheel (ASCOM)"
        '
        'mnuTelescopeFocuser
        '
        Me.mnuTelescopeFocuser.Name = "mnuTelescopeFocuser"
        Me.mnuTelescopeFocuser.Text = "F&ocuser (ASCOM)"
        '
        'mnuTelescopeCamera
        '
        Me.mnuTelescopeCamera.Name = "mnuTelescopeCamera"
        Me.mnuTelescopeCamera.Text = "&Camera (ASCOM)"
        '
        'mnuWindow
        '
        Me.mnuWindow.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuWindowCascade, Me.mnuWindowTileHorizontal, Me.mnuWindowTileVertical, Me.mnuWindowArrangeIcons})
        Me.mnuWindow.Name = "mnuWindow"
        Me.mnuWindow.Text = "&Window"
        '
        'mnuWindowCascade
        '
        Me.mnuWindowCascade.Name = "mnuWindowCascade"
        Me.mnuWindowCascade.Text = "&Cascade"
        '
        'mnuWindowTileHorizontal
        '
        Me.mnuWindowTileHorizontal.Name = "mnuWindowTileHorizontal"
        Me.mnuWindowTileHorizontal.Text = "Tile &Horizontal"
        '
        'mnuWindowTileVertical
        '
        Me.mnuWindowTileVertical.Name = "mnuWindowTileVertical"
        Me.mnuWindowTileVertical.Text = "Tile &Vertical"
        '
        'mnuWindowArrangeIcons
        '
        Me.mnuWindowArrangeIcons.Name = "mnuWindowArrangeIcons"
        Me.mnuWindowArrangeIcons.Text = "&Arrange Icons"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpHelp, Me.mnuHelpWebSite, Me.mnuHelpDonation, Me.mnuHelpTimeZones})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Text = "&Help"
        '
        'mnuHelpHelp
        '
        Me.mnuHelpHelp.Name = "mnuHelpHelp"
        Me.mnuHelpHelp.ShortcutKeyDisplayString = "F1"
        Me.mnuHelpHelp.Text = "&Help"
        '
        'mnuHelpWebSite
        '
        Me.mnuHelpWebSite.Name = "mnuHelpWebSite"
        Me.mnuHelpWebSite.Text = "&Web Site"
        '
        'mnuToolsImageBrowser
        '
        Me.mnuToolsImageBrowser.Name = "mnuToolsImageBrowser"
        Me.mnuToolsImageBrowser.Text = "&Image Browser"
        '
        'mnuToolsNISTTime
        '
        Me.mnuToolsNISTTime.Name = "mnuToolsNISTTime"
        Me.mnuToolsNISTTime.Text = "&NIST Time"
        '
        'mnuToolsAllSkyCamera
        '
        Me.mnuToolsAllSkyCamera.Name = "mnuToolsAllSkyCamera"
        Me.mnuToolsAllSkyCamera.Text = "&All Sky Camera Images Review"
        '
        'mnuToolsCollimationAid
        '
        Me.mnuToolsCollimationAid.Name = "mnuToolsCollimationAid"
        Me.mnuToolsCollimationAid.Text = "C&ollimation Aid"
        '
        'mnuSetupPreferences
        '
        Me.mnuSetupPreferences.Name = "mnuSetupPreferences"
        Me.mnuSetupPreferences.Text = "&Preferences"
        '
        'mnuSetupTelescopes
        '
        Me.mnuSetupTelescopes.Name = "mnuSetupTelescopes"
        Me.mnuSetupTelescopes.Text = "&Maintain Telescopes"
        '
        'mnuSolarSystemSunMoonPresence
        '
        Me.mnuSolarSystemSunMoonPresence.Name = "mnuSolarSystemSunMoonPresence"
        Me.mnuSolarSystemSunMoonPresence.Text = "Sun and Moon &Presence"
        '
        'mnuSolarSystemPlanetaryLunarData
        '
        Me.mnuSolarSystemPlanetaryLunarData.Name = "mnuSolarSystemPlanetaryLunarData"
        Me.mnuSolarSystemPlanetaryLunarData.Text = "Planetary && Lunar &Data"
        '
        'mnuStarChartsCelestialSphere
        '
        Me.mnuStarChartsCelestialSphere.Name = "mnuStarChartsCelestialSphere"
        Me.mnuStarChartsCelestialSphere.Text = "Celestial Sphere / &Globe"
        '
        'mnuHelpDonation
        '
        Me.mnuHelpDonation.Name = "mnuHelpDonation"
        Me.mnuHelpDonation.Text = "&Donate / Registration"
        '
        'mnuHelpTimeZones
        '
        Me.mnuHelpTimeZones.Name = "mnuHelpTimeZones"
        Me.mnuHelpTimeZones.Text = "World &Time Zones"
        '
        'mnuObjectsVisibility
        '
        Me.mnuObjectsVisibility.Name = "mnuObjectsVisibility"
        Me.mnuObjectsVisibility.Text = "Object &Visibility"
        '
        'mnuObjectsWhatsVisible
        '
        Me.mnuObjectsWhatsVisible.Name = "mnuObjectsWhatsVisible"
        Me.mnuObjectsWhatsVisible.Text = "&What's Visible"
        '
        'mnuSolarSystemSun
        '
        Me.mnuSolarSystemSun.Name = "mnuSolarSystemSun"
        Me.mnuSolarSystemSun.Text = "Sun &Rise && Set"
        '
        'mnuStarChartsAltAz
        '
        Me.mnuStarChartsAltAz.Name = "mnuStarChartsAltAz"
        Me.mnuStarChartsAltAz.Text = "&Altitude && Azimuth"
        '
        'mnuSolarSystemMoon
        '
        Me.mnuSolarSystemMoon.Name = "mnuSolarSystemMoon"
        Me.mnuSolarSystemMoon.Text = "&Moon Data"
        '
        'mnuSolarSystemJupiter
        '
        Me.mnuSolarSystemJupiter.Name = "mnuSolarSystemJupiter"
        Me.mnuSolarSystemJupiter.Text = "&Jupiter's Satellites"
        '
        'mnuSolarSystemSaturn
        '
        Me.mnuSolarSystemSaturn.Name = "mnuSolarSystemSaturn"
        Me.mnuSolarSystemSaturn.Text = "&Saturn's Satellites"
        '
        'mnuToolsTimer
        '
        Me.mnuToolsTimer.Name = "mnuToolsTimer"
        Me.mnuToolsTimer.Text = "&Timer"
        '
        'mnuToolsClocks
        '
        Me.mnuToolsClocks.Name = "mnuToolsClocks"
        Me.mnuToolsClocks.Text = "&Clocks"
        '
        'mnuSetupMyLocations
        '
        Me.mnuSetupMyLocations.Name = "mnuSetupMyLocations"
        Me.mnuSetupMyLocations.Text = "&My Observation Locations"
        '
        'mnuObjectsBestDoubleStars
        '
        Me.mnuObjectsBestDoubleStars.Name = "mnuObjectsBestDoubleStars"
        Me.mnuObjectsBestDoubleStars.Text = "Best &Double Stars"
        '
        'mnuObjectsBestObjects
        '
        Me.mnuObjectsBestObjects.Name = "mnuObjectsBestObjects"
        Me.mnuObjectsBestObjects.Text = "My &Best Objects"
        '
        'mnuSolarSystemPlanets
        '
        Me.mnuSolarSystemPlanets.Name = "mnuSolarSystemPlanets"
        Me.mnuSolarSystemPlanets.Text = "Pla&nets"
        '
        'mnuObjectsGCVSStars
        '
        Me.mnuObjectsGCVSStars.Name = "mnuObjectsGCVSStars"
        Me.mnuObjectsGCVSStars.Text = "&GCVS Variable Stars"
        '
        'mnuObjectsUGC
        '
        Me.mnuObjectsUGC.Name = "mnuObjectsUGC"
        Me.mnuObjectsUGC.Text = "&UGC Objects"
        '
        'mnuObjectsLX200AlignStars
        '
        Me.mnuObjectsLX200AlignStars.Name = "mnuObjectsLX200AlignStars"
        Me.mnuObjectsLX200AlignStars.Text = "&LX200 Alignment Stars"
        '
        'mnuSolarSystemPlanetEvents
        '
        Me.mnuSolarSystemPlanetEvents.Name = "mnuSolarSystemPlanetEvents"
        Me.mnuSolarSystemPlanetEvents.Text = "&Planet Events"
        '
        'mnuSolarSystemLunarEclipses
        '
        Me.mnuSolarSystemLunarEclipses.Name = "mnuSolarSystemLunarEclipses"
        Me.mnuSolarSystemLunarEclipses.Text = "&Lunar Eclipses"
        '
        'mnuSolarSystemSolarEclipses
        '
        Me.mnuSolarSystemSolarEclipses.Name = "mnuSolarSystemSolarEclipses"
        Me.mnuSolarSystemSolarEclipses.Text = "&Solar Eclipses"
        '
        'mnuToolsAgenda
        '
        Me.mnuToolsAgenda.Name = "mnuToolsAgenda"
        Me.mnuToolsAgenda.Text = "Observation &Agenda"
        '
        'mnuToolsNotes
        '
        Me.mnuToolsNotes.Name = "mnuToolsNotes"
        Me.mnuToolsNotes.Text = "Observation &Notes"
        '
        'mnuToolsImageLoad
        '
        Me.mnuToolsImageLoad.Name = "mnuToolsImageLoad"
        Me.mnuToolsImageLoad.Text = "Load &Images"
        '
        'mnuToolsPopulateNGC
        '
        Me.mnuToolsPopulateNGC.Name = "mnuToolsPopulateNGC"
        Me.mnuToolsPopulateNGC.Text = "Populate NGC &Sizes"
        '
        'mnuFileImportMyObjects
        '
        Me.mnuFileImportMyObjects.Name = "mnuFileImportMyObjects"
        Me.mnuFileImportMyObjects.Text = "Import &My Objects..."
        '
        'mnuFileImportMeteorShowers
        '
        Me.mnuFileImportMeteorShowers.Name = "mnuFileImportMeteorShowers"
        Me.mnuFileImportMeteorShowers.Text = "Import Meteor &Showers..."
        '
        'mnuSetupNGCBest
        '
        Me.mnuSetupNGCBest.Name = "mnuSetupNGCBest"
        Me.mnuSetupNGCBest.Text = "&NGC Best List"
        '
        'mnuSetupChartHorizon
        '
        Me.mnuSetupChartHorizon.Name = "mnuSetupChartHorizon"
        Me.mnuSetupChartHorizon.Text = "Define Observer's &Horizon"
        '
        'mnuStarChartsUCAC4
        '
        Me.mnuStarChartsUCAC4.Name = "mnuStarChartsUCAC4"
        Me.mnuStarChartsUCAC4.Text = "&UCAC4 Stars"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblSunToday, Me.lblMoonToday})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 706)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1024, 22)
        Me.StatusStrip1.TabIndex = 1
        '
        'lblSunToday
        '
        Me.lblSunToday.Name = "lblSunToday"
        Me.lblSunToday.Text = ""
        '
        'lblMoonToday
        '
        Me.lblMoonToday.Name = "lblMoonToday"
        Me.lblMoonToday.Text = ""
        '
        'frmMDI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 728)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMDI"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AstroWorkBench"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
