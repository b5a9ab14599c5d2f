Namespace My
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "10.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property
        
        ''' <summary>
        ''' Mono's SettingsPropertyValue gives no serialized value for a setting still at its default,
        ''' so Save wrote every such setting empty and Reload read them back empty. Each value held is
        ''' set again first, which makes it serialize as a value of its own.
        ''' </summary>
        Public Overrides Sub Save()
            For Each v As Global.System.Configuration.SettingsPropertyValue In Me.PropertyValues
                v.PropertyValue = v.PropertyValue
            Next
            MyBase.Save()
        End Sub
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property longitudeDegs() As Integer
            Get
                Return CType(Me("longitudeDegs"),Integer)
            End Get
            Set
                Me("longitudeDegs") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property longitudeMins() As Integer
            Get
                Return CType(Me("longitudeMins"),Integer)
            End Get
            Set
                Me("longitudeMins") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("52")>  _
        Public Property latitudeDegs() As Integer
            Get
                Return CType(Me("latitudeDegs"),Integer)
            End Get
            Set
                Me("latitudeDegs") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property latitudeMins() As Integer
            Get
                Return CType(Me("latitudeMins"),Integer)
            End Get
            Set
                Me("latitudeMins") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property TimeZone() As Integer
            Get
                Return CType(Me("TimeZone"),Integer)
            End Get
            Set
                Me("TimeZone") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property DayLightSaving() As Integer
            Get
                Return CType(Me("DayLightSaving"),Integer)
            End Get
            Set
                Me("DayLightSaving") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Y")>  _
        Public Property PreLoadStars() As String
            Get
                Return CType(Me("PreLoadStars"),String)
            End Get
            Set
                Me("PreLoadStars") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("6")>  _
        Public Property GCVSMag() As Integer
            Get
                Return CType(Me("GCVSMag"),Integer)
            End Get
            Set
                Me("GCVSMag") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property GCVSAmplitude() As Integer
            Get
                Return CType(Me("GCVSAmplitude"),Integer)
            End Get
            Set
                Me("GCVSAmplitude") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("6")>  _
        Public Property PreLoadStarsMagLimit() As Integer
            Get
                Return CType(Me("PreLoadStarsMagLimit"),Integer)
            End Get
            Set
                Me("PreLoadStarsMagLimit") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("6")>  _
        Public Property PPMMagLimit() As Integer
            Get
                Return CType(Me("PPMMagLimit"),Integer)
            End Get
            Set
                Me("PPMMagLimit") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("N")>  _
        Public Property PreLoadDeepSky() As String
            Get
                Return CType(Me("PreLoadDeepSky"),String)
            End Get
            Set
                Me("PreLoadDeepSky") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property Colour_ChartBackgroundColour() As Global.System.Drawing.Color
            Get
                Return CType(Me("Colour_ChartBackgroundColour"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Colour_ChartBackgroundColour") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Yellow")>  _
        Public Property Colour_ChartConstBordersColour() As Global.System.Drawing.Color
            Get
                Return CType(Me("Colour_ChartConstBordersColour"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Colour_ChartConstBordersColour") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("White")>  _
        Public Property Colour_ChartConstShapesColour() As Global.System.Drawing.Color
            Get
                Return CType(Me("Colour_ChartConstShapesColour"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Colour_ChartConstShapesColour") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Yellow")>  _
        Public Property Colour_ChartObjectTextColour() As Global.System.Drawing.Color
            Get
                Return CType(Me("Colour_ChartObjectTextColour"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Colour_ChartObjectTextColour") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Blue")>  _
        Public Property MDISolidColour() As Global.System.Drawing.Color
            Get
                Return CType(Me("MDISolidColour"),Global.System.Drawing.Color)
            End Get
            Set
                Me("MDISolidColour") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Y")>  _
        Public Property MDIGradient() As String
            Get
                Return CType(Me("MDIGradient"),String)
            End Get
            Set
                Me("MDIGradient") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("White")>  _
        Public Property Colour_ChartRADecLineColour() As Global.System.Drawing.Color
            Get
                Return CType(Me("Colour_ChartRADecLineColour"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Colour_ChartRADecLineColour") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("M")>  _
        Public Property NGCBrightnessDirection() As String
            Get
                Return CType(Me("NGCBrightnessDirection"),String)
            End Get
            Set
                Me("NGCBrightnessDirection") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("L")>  _
        Public Property NGCSizeDirection() As String
            Get
                Return CType(Me("NGCSizeDirection"),String)
            End Get
            Set
                Me("NGCSizeDirection") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("11")>  _
        Public Property NGCBrightnessThreshold() As Integer
            Get
                Return CType(Me("NGCBrightnessThreshold"),Integer)
            End Get
            Set
                Me("NGCBrightnessThreshold") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("4")>  _
        Public Property NGCSizeThreshold() As Integer
            Get
                Return CType(Me("NGCSizeThreshold"),Integer)
            End Get
            Set
                Me("NGCSizeThreshold") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property NGCBrightnessExclude() As Boolean
            Get
                Return CType(Me("NGCBrightnessExclude"),Boolean)
            End Get
            Set
                Me("NGCBrightnessExclude") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property NGCSizeExclude() As Boolean
            Get
                Return CType(Me("NGCSizeExclude"),Boolean)
            End Get
            Set
                Me("NGCSizeExclude") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property NGCShowGalaxies() As Boolean
            Get
                Return CType(Me("NGCShowGalaxies"),Boolean)
            End Get
            Set
                Me("NGCShowGalaxies") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property NGCShowGlobs() As Boolean
            Get
                Return CType(Me("NGCShowGlobs"),Boolean)
            End Get
            Set
                Me("NGCShowGlobs") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property NGCShowOther() As Boolean
            Get
                Return CType(Me("NGCShowOther"),Boolean)
            End Get
            Set
                Me("NGCShowOther") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property NGCShowOpen() As Boolean
            Get
                Return CType(Me("NGCShowOpen"),Boolean)
            End Get
            Set
                Me("NGCShowOpen") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property NGCShowPnebs() As Boolean
            Get
                Return CType(Me("NGCShowPnebs"),Boolean)
            End Get
            Set
                Me("NGCShowPnebs") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property NGCShowExcludeUnknown() As Boolean
            Get
                Return CType(Me("NGCShowExcludeUnknown"),Boolean)
            End Get
            Set
                Me("NGCShowExcludeUnknown") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property NGCShowNebs() As Boolean
            Get
                Return CType(Me("NGCShowNebs"),Boolean)
            End Get
            Set
                Me("NGCShowNebs") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property NGCShowStars() As Boolean
            Get
                Return CType(Me("NGCShowStars"),Boolean)
            End Get
            Set
                Me("NGCShowStars") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property NGCShowRemarkable() As Boolean
            Get
                Return CType(Me("NGCShowRemarkable"),Boolean)
            End Get
            Set
                Me("NGCShowRemarkable") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property NGCShowVRemarkable() As Boolean
            Get
                Return CType(Me("NGCShowVRemarkable"),Boolean)
            End Get
            Set
                Me("NGCShowVRemarkable") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property NGCShowMagnificent() As Boolean
            Get
                Return CType(Me("NGCShowMagnificent"),Boolean)
            End Get
            Set
                Me("NGCShowMagnificent") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("N")>  _
        Public Property OptAgendaACK() As String
            Get
                Return CType(Me("OptAgendaACK"),String)
            End Get
            Set
                Me("OptAgendaACK") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("N")>  _
        Public Property OptMaximizeStarCharts() As String
            Get
                Return CType(Me("OptMaximizeStarCharts"),String)
            End Get
            Set
                Me("OptMaximizeStarCharts") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Y")>  _
        Public Property PrefOptionAutoRedrawDateIncDec() As String
            Get
                Return CType(Me("PrefOptionAutoRedrawDateIncDec"),String)
            End Get
            Set
                Me("PrefOptionAutoRedrawDateIncDec") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property PrefTimeDisplay() As String
            Get
                Return CType(Me("PrefTimeDisplay"),String)
            End Get
            Set
                Me("PrefTimeDisplay") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Microsoft Sans Serif, 14.25pt")>  _
        Public Property font_ConstellationNameFont() As Global.System.Drawing.Font
            Get
                Return CType(Me("font_ConstellationNameFont"),Global.System.Drawing.Font)
            End Get
            Set
                Me("font_ConstellationNameFont") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Microsoft Sans Serif, 9.75pt")>  _
        Public Property font_StarNameFont() As Global.System.Drawing.Font
            Get
                Return CType(Me("font_StarNameFont"),Global.System.Drawing.Font)
            End Get
            Set
                Me("font_StarNameFont") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Microsoft Sans Serif, 9.75pt")>  _
        Public Property font_ConstellationObjectFont() As Global.System.Drawing.Font
            Get
                Return CType(Me("font_ConstellationObjectFont"),Global.System.Drawing.Font)
            End Get
            Set
                Me("font_ConstellationObjectFont") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Microsoft Sans Serif, 9.75pt")>  _
        Public Property font_ChartLabelsFont() As Global.System.Drawing.Font
            Get
                Return CType(Me("font_ChartLabelsFont"),Global.System.Drawing.Font)
            End Get
            Set
                Me("font_ChartLabelsFont") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property COMPort() As Integer
            Get
                Return CType(Me("COMPort"),Integer)
            End Get
            Set
                Me("COMPort") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ScopeType() As Integer
            Get
                Return CType(Me("ScopeType"),Integer)
            End Get
            Set
                Me("ScopeType") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Y")>  _
        Public Property firstUse() As String
            Get
                Return CType(Me("firstUse"),String)
            End Get
            Set
                Me("firstUse") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property Colour_AltAzBorderLineColour() As Global.System.Drawing.Color
            Get
                Return CType(Me("Colour_AltAzBorderLineColour"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Colour_AltAzBorderLineColour") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Blue")>  _
        Public Property Colour_AltAzGphBackground() As Global.System.Drawing.Color
            Get
                Return CType(Me("Colour_AltAzGphBackground"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Colour_AltAzGphBackground") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("128, 255, 255")>  _
        Public Property Colour_AltAzGph3DBorder() As Global.System.Drawing.Color
            Get
                Return CType(Me("Colour_AltAzGph3DBorder"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Colour_AltAzGph3DBorder") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Red")>  _
        Public Property Colour_AltAzGraphDataLines() As Global.System.Drawing.Color
            Get
                Return CType(Me("Colour_AltAzGraphDataLines"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Colour_AltAzGraphDataLines") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("White")>  _
        Public Property Colour_AltAzGraphContainerBackgroundStart() As Global.System.Drawing.Color
            Get
                Return CType(Me("Colour_AltAzGraphContainerBackgroundStart"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Colour_AltAzGraphContainerBackgroundStart") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Gray")>  _
        Public Property Colour_AltAzGraphNight() As Global.System.Drawing.Color
            Get
                Return CType(Me("Colour_AltAzGraphNight"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Colour_AltAzGraphNight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("DeepSkyBlue")>  _
        Public Property Colour_AltAzGraphContainerBackgroundEnd() As Global.System.Drawing.Color
            Get
                Return CType(Me("Colour_AltAzGraphContainerBackgroundEnd"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Colour_AltAzGraphContainerBackgroundEnd") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("White")>  _
        Public Property Colour_AltAzAltLabelColour() As Global.System.Drawing.Color
            Get
                Return CType(Me("Colour_AltAzAltLabelColour"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Colour_AltAzAltLabelColour") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Microsoft Sans Serif, 8.25pt")>  _
        Public Property font_jupiter_moons() As Global.System.Drawing.Font
            Get
                Return CType(Me("font_jupiter_moons"),Global.System.Drawing.Font)
            End Get
            Set
                Me("font_jupiter_moons") = value
            End Set
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=|DataDirectory|\DAL\AWB.sdf")>  _
        Public ReadOnly Property AWBConnectionString() As String
            Get
                Return CType(Me("AWBConnectionString"),String)
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property chartConstViewShowRADecGrid() As Boolean
            Get
                Return CType(Me("chartConstViewShowRADecGrid"),Boolean)
            End Get
            Set
                Me("chartConstViewShowRADecGrid") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property chartConstViewShowConstBorders() As Boolean
            Get
                Return CType(Me("chartConstViewShowConstBorders"),Boolean)
            End Get
            Set
                Me("chartConstViewShowConstBorders") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property chartConstViewShowConstShapes() As Boolean
            Get
                Return CType(Me("chartConstViewShowConstShapes"),Boolean)
            End Get
            Set
                Me("chartConstViewShowConstShapes") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property chartConstViewShowConstNames() As Boolean
            Get
                Return CType(Me("chartConstViewShowConstNames"),Boolean)
            End Get
            Set
                Me("chartConstViewShowConstNames") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property chartConstViewMessier() As Boolean
            Get
                Return CType(Me("chartConstViewMessier"),Boolean)
            End Get
            Set
                Me("chartConstViewMessier") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property chartConstViewCaldwell() As Boolean
            Get
                Return CType(Me("chartConstViewCaldwell"),Boolean)
            End Get
            Set
                Me("chartConstViewCaldwell") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property chartConstViewNGC() As Boolean
            Get
                Return CType(Me("chartConstViewNGC"),Boolean)
            End Get
            Set
                Me("chartConstViewNGC") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property chartConstViewBestObjects() As Boolean
            Get
                Return CType(Me("chartConstViewBestObjects"),Boolean)
            End Get
            Set
                Me("chartConstViewBestObjects") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property chartConstViewPlanets() As Boolean
            Get
                Return CType(Me("chartConstViewPlanets"),Boolean)
            End Get
            Set
                Me("chartConstViewPlanets") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property chartConstViewStars() As Boolean
            Get
                Return CType(Me("chartConstViewStars"),Boolean)
            End Get
            Set
                Me("chartConstViewStars") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property chartConstViewStarNames() As Boolean
            Get
                Return CType(Me("chartConstViewStarNames"),Boolean)
            End Get
            Set
                Me("chartConstViewStarNames") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property chartConstViewStarNbrs() As Boolean
            Get
                Return CType(Me("chartConstViewStarNbrs"),Boolean)
            End Get
            Set
                Me("chartConstViewStarNbrs") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property chartConstViewAllLX200Stars() As Boolean
            Get
                Return CType(Me("chartConstViewAllLX200Stars"),Boolean)
            End Get
            Set
                Me("chartConstViewAllLX200Stars") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property chartConstViewLX200AlignStars() As Boolean
            Get
                Return CType(Me("chartConstViewLX200AlignStars"),Boolean)
            End Get
            Set
                Me("chartConstViewLX200AlignStars") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property chartConstViewDoubleStars() As Boolean
            Get
                Return CType(Me("chartConstViewDoubleStars"),Boolean)
            End Get
            Set
                Me("chartConstViewDoubleStars") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property chartConstViewVariableStars() As Boolean
            Get
                Return CType(Me("chartConstViewVariableStars"),Boolean)
            End Get
            Set
                Me("chartConstViewVariableStars") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property chartAltAzRADecGrid() As Boolean
            Get
                Return CType(Me("chartAltAzRADecGrid"),Boolean)
            End Get
            Set
                Me("chartAltAzRADecGrid") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property chartAltAzConstBorders() As Boolean
            Get
                Return CType(Me("chartAltAzConstBorders"),Boolean)
            End Get
            Set
                Me("chartAltAzConstBorders") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property chartAltAzConstShapes() As Boolean
            Get
                Return CType(Me("chartAltAzConstShapes"),Boolean)
            End Get
            Set
                Me("chartAltAzConstShapes") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property chartAltAzConstNames() As Boolean
            Get
                Return CType(Me("chartAltAzConstNames"),Boolean)
            End Get
            Set
                Me("chartAltAzConstNames") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property chartAltAzMessier() As Boolean
            Get
                Return CType(Me("chartAltAzMessier"),Boolean)
            End Get
            Set
                Me("chartAltAzMessier") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property chartAltAzCaldwell() As Boolean
            Get
                Return CType(Me("chartAltAzCaldwell"),Boolean)
            End Get
            Set
                Me("chartAltAzCaldwell") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property chartAltAzNGC() As Boolean
            Get
                Return CType(Me("chartAltAzNGC"),Boolean)
            End Get
            Set
                Me("chartAltAzNGC") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property chartAltAzBestObjects() As Boolean
            Get
                Return CType(Me("chartAltAzBestObjects"),Boolean)
            End Get
            Set
                Me("chartAltAzBestObjects") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property chartAltAzPlanets() As Boolean
            Get
                Return CType(Me("chartAltAzPlanets"),Boolean)
            End Get
            Set
                Me("chartAltAzPlanets") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property chartAltAzStars() As Boolean
            Get
                Return CType(Me("chartAltAzStars"),Boolean)
            End Get
            Set
                Me("chartAltAzStars") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property chartAltAzStarNames() As Boolean
            Get
                Return CType(Me("chartAltAzStarNames"),Boolean)
            End Get
            Set
                Me("chartAltAzStarNames") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property chartAltAzStarNbrs() As Boolean
            Get
                Return CType(Me("chartAltAzStarNbrs"),Boolean)
            End Get
            Set
                Me("chartAltAzStarNbrs") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property chartAltAzAllLX200() As Boolean
            Get
                Return CType(Me("chartAltAzAllLX200"),Boolean)
            End Get
            Set
                Me("chartAltAzAllLX200") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property chartAltAzLX200Align() As Boolean
            Get
                Return CType(Me("chartAltAzLX200Align"),Boolean)
            End Get
            Set
                Me("chartAltAzLX200Align") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property chartAltAzDouble() As Boolean
            Get
                Return CType(Me("chartAltAzDouble"),Boolean)
            End Get
            Set
                Me("chartAltAzDouble") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property chartAltAzVariable() As Boolean
            Get
                Return CType(Me("chartAltAzVariable"),Boolean)
            End Get
            Set
                Me("chartAltAzVariable") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property chartClassicRAdecGrid() As Boolean
            Get
                Return CType(Me("chartClassicRAdecGrid"),Boolean)
            End Get
            Set
                Me("chartClassicRAdecGrid") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property chartClassicConstBorders() As Boolean
            Get
                Return CType(Me("chartClassicConstBorders"),Boolean)
            End Get
            Set
                Me("chartClassicConstBorders") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property chartClassicConstShapes() As Boolean
            Get
                Return CType(Me("chartClassicConstShapes"),Boolean)
            End Get
            Set
                Me("chartClassicConstShapes") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property chartClassicConstNames() As Boolean
            Get
                Return CType(Me("chartClassicConstNames"),Boolean)
            End Get
            Set
                Me("chartClassicConstNames") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property chartClassicMessier() As Boolean
            Get
                Return CType(Me("chartClassicMessier"),Boolean)
            End Get
            Set
                Me("chartClassicMessier") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property chartClassicCaldwell() As Boolean
            Get
                Return CType(Me("chartClassicCaldwell"),Boolean)
            End Get
            Set
                Me("chartClassicCaldwell") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property chartClassicNGC() As Boolean
            Get
                Return CType(Me("chartClassicNGC"),Boolean)
            End Get
            Set
                Me("chartClassicNGC") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property chartClassicBestObjects() As Boolean
            Get
                Return CType(Me("chartClassicBestObjects"),Boolean)
            End Get
            Set
                Me("chartClassicBestObjects") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property chartClassicPlanets() As Boolean
            Get
                Return CType(Me("chartClassicPlanets"),Boolean)
            End Get
            Set
                Me("chartClassicPlanets") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property chartClassicStars() As Boolean
            Get
                Return CType(Me("chartClassicStars"),Boolean)
            End Get
            Set
                Me("chartClassicStars") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property chartClassicStarNames() As Boolean
            Get
                Return CType(Me("chartClassicStarNames"),Boolean)
            End Get
            Set
                Me("chartClassicStarNames") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property chartClassicStarNbrs() As Boolean
            Get
                Return CType(Me("chartClassicStarNbrs"),Boolean)
            End Get
            Set
                Me("chartClassicStarNbrs") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property chartClassicAllLX200Stars() As Boolean
            Get
                Return CType(Me("chartClassicAllLX200Stars"),Boolean)
            End Get
            Set
                Me("chartClassicAllLX200Stars") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property chartClassicLX200AlignStars() As Boolean
            Get
                Return CType(Me("chartClassicLX200AlignStars"),Boolean)
            End Get
            Set
                Me("chartClassicLX200AlignStars") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property chartClassicDoubleStars() As Boolean
            Get
                Return CType(Me("chartClassicDoubleStars"),Boolean)
            End Get
            Set
                Me("chartClassicDoubleStars") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property chartClassicVariableStars() As Boolean
            Get
                Return CType(Me("chartClassicVariableStars"),Boolean)
            End Get
            Set
                Me("chartClassicVariableStars") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property chartAllSkyRADecGrid() As Boolean
            Get
                Return CType(Me("chartAllSkyRADecGrid"),Boolean)
            End Get
            Set
                Me("chartAllSkyRADecGrid") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property chartAllSkyConstBorders() As Boolean
            Get
                Return CType(Me("chartAllSkyConstBorders"),Boolean)
            End Get
            Set
                Me("chartAllSkyConstBorders") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property chartAllSkyConstShapes() As Boolean
            Get
                Return CType(Me("chartAllSkyConstShapes"),Boolean)
            End Get
            Set
                Me("chartAllSkyConstShapes") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property chartAllSkyConstNames() As Boolean
            Get
                Return CType(Me("chartAllSkyConstNames"),Boolean)
            End Get
            Set
                Me("chartAllSkyConstNames") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property chartAllSkyMessier() As Boolean
            Get
                Return CType(Me("chartAllSkyMessier"),Boolean)
            End Get
            Set
                Me("chartAllSkyMessier") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property chartAllSkyCaldwell() As Boolean
            Get
                Return CType(Me("chartAllSkyCaldwell"),Boolean)
            End Get
            Set
                Me("chartAllSkyCaldwell") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property chartAllSkyNGC() As Boolean
            Get
                Return CType(Me("chartAllSkyNGC"),Boolean)
            End Get
            Set
                Me("chartAllSkyNGC") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property chartAllSkyBestObjects() As Boolean
            Get
                Return CType(Me("chartAllSkyBestObjects"),Boolean)
            End Get
            Set
                Me("chartAllSkyBestObjects") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property chartAllSkyPlanets() As Boolean
            Get
                Return CType(Me("chartAllSkyPlanets"),Boolean)
            End Get
            Set
                Me("chartAllSkyPlanets") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property chartAllSkyStars() As Boolean
            Get
                Return CType(Me("chartAllSkyStars"),Boolean)
            End Get
            Set
                Me("chartAllSkyStars") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property chartAllSkyStarNames() As Boolean
            Get
                Return CType(Me("chartAllSkyStarNames"),Boolean)
            End Get
            Set
                Me("chartAllSkyStarNames") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property chartAllSkyStarNbrs() As Boolean
            Get
                Return CType(Me("chartAllSkyStarNbrs"),Boolean)
            End Get
            Set
                Me("chartAllSkyStarNbrs") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property chartAllSkyAllLX200Stars() As Boolean
            Get
                Return CType(Me("chartAllSkyAllLX200Stars"),Boolean)
            End Get
            Set
                Me("chartAllSkyAllLX200Stars") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property chartAllSkyLX200AlignStars() As Boolean
            Get
                Return CType(Me("chartAllSkyLX200AlignStars"),Boolean)
            End Get
            Set
                Me("chartAllSkyLX200AlignStars") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property chartAllSkyDoubleStars() As Boolean
            Get
                Return CType(Me("chartAllSkyDoubleStars"),Boolean)
            End Get
            Set
                Me("chartAllSkyDoubleStars") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property chartAllSkyVarStars() As Boolean
            Get
                Return CType(Me("chartAllSkyVarStars"),Boolean)
            End Get
            Set
                Me("chartAllSkyVarStars") = value
            End Set
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=|DataDirectory|\DAL\AWBMyObjects.sdf")>  _
        Public ReadOnly Property AWBMyObjectsConnectionString() As String
            Get
                Return CType(Me("AWBMyObjectsConnectionString"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=|DataDirectory|\Database1.sdf")>  _
        Public ReadOnly Property Database1ConnectionString() As String
            Get
                Return CType(Me("Database1ConnectionString"),String)
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("52")>  _
        Public Property latitude() As Single
            Get
                Return CType(Me("latitude"),Single)
            End Get
            Set
                Me("latitude") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property longitude() As Single
            Get
                Return CType(Me("longitude"),Single)
            End Get
            Set
                Me("longitude") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property folder_homefolder() As String
            Get
                Return CType(Me("folder_homefolder"),String)
            End Get
            Set
                Me("folder_homefolder") = value
            End Set
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5")>  _
        Public ReadOnly Property StarChartMouseProximity() As Integer
            Get
                Return CType(Me("StarChartMouseProximity"),Integer)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute(" No object currently under mouse pointer")>  _
        Public ReadOnly Property noObject() As String
            Get
                Return CType(Me("noObject"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-99")>  _
        Public ReadOnly Property NO_MAG() As Integer
            Get
                Return CType(Me("NO_MAG"),Integer)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-9999")>  _
        Public ReadOnly Property NO_POSITION() As String
            Get
                Return CType(Me("NO_POSITION"),String)
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property folder_MsrImage() As String
            Get
                Return CType(Me("folder_MsrImage"),String)
            End Get
            Set
                Me("folder_MsrImage") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property folder_CaldwellImage() As String
            Get
                Return CType(Me("folder_CaldwellImage"),String)
            End Get
            Set
                Me("folder_CaldwellImage") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property folder_NGCImage() As String
            Get
                Return CType(Me("folder_NGCImage"),String)
            End Get
            Set
                Me("folder_NGCImage") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property folder_MoonImage() As String
            Get
                Return CType(Me("folder_MoonImage"),String)
            End Get
            Set
                Me("folder_MoonImage") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property folder_Sounds() As String
            Get
                Return CType(Me("folder_Sounds"),String)
            End Get
            Set
                Me("folder_Sounds") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property folder_StartupImages() As String
            Get
                Return CType(Me("folder_StartupImages"),String)
            End Get
            Set
                Me("folder_StartupImages") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Y")>  _
        Public Property NGCFilterActive() As String
            Get
                Return CType(Me("NGCFilterActive"),String)
            End Get
            Set
                Me("NGCFilterActive") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("AWBHelp.pdf")>  _
        Public Property helpFileName() As String
            Get
                Return CType(Me("helpFileName"),String)
            End Get
            Set
                Me("helpFileName") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("90.8333")>  _
        Public Property altitude_horizon() As Double
            Get
                Return CType(Me("altitude_horizon"),Double)
            End Get
            Set
                Me("altitude_horizon") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.My.MySettings
            Get
                Return Global.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
