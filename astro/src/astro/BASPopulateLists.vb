' Turns query results into typed lists for the UI: constellations, eclipses, planet events, star
' and deep-sky catalogues, locations, files and agenda entries. Each function picks a DataTable
' query from its filter arguments, walks the rows in order and passes named columns to the item's
' constructor. GetAllVisibleObjects also converts each position to altitude and azimuth for a
' given date, time and the observer settings in My.Settings. It keeps only objects above a minimum
' altitude. It uses the two shared calculators below and depends on planets.CalcPlanetPositions
' filling EvroRio.globalVars.planetData before that data is read.
Imports Microsoft.VisualBasic

Namespace astro
Module BASPopulateLists
    ''' <summary>
    ''' One coordinates instance shared by every call; GetAllVisibleObjects uses it for each RA/Dec
    ''' to altitude/azimuth conversion.
    ''' </summary>
    Private coord As New EvroRio.coordinates
    ''' <summary>
    ''' Used only by GetAllVisibleObjects, to fill the shared planet data before the planet
    ''' positions are read.
    ''' </summary>
    Private planets As New EvroRio.planetsCalc

    ''' <summary>
    ''' An omitted or empty code returns every constellation, and any other value filters by code.
    ''' Passing Nothing also gives all of them, since VB treats Nothing as equal to "".
    ''' </summary>
    Function GetAllConstellationShortList(Optional ByVal pConstCode As String = "") As List(Of ConstellationShortList)
        Dim myDT As New DataTable
        Dim conSL As ConstellationShortList
        GetAllConstellationShortList = New List(Of ConstellationShortList)

        If pConstCode = "" Then
            myDT = GetAllConstellationsAsDataTable()
        Else
            myDT = GetConstellationsAsDataTableByCode(pConstCode)
        End If
        For Each dr As DataRow In myDT.Rows
            ' Only five columns go through the constructor; messier_objects, area_sq_degrees and
            ' first_mag_stars are set as properties afterwards.
            conSL = New ConstellationShortList(dr.Item("name"), dr.Item("code"), dr.Item("span_ra_0hr_yn"), dr.Item("ra_mid_point"), dr.Item("dec_mid_point"))
            conSL.messier_objects = dr.Item("messier_objects")
            conSL.area_sq_degrees = dr.Item("area_sq_degrees")
            conSL.first_mag_stars = dr.Item("first_mag_stars")
            GetAllConstellationShortList.Add(conSL)
        Next

    End Function

    ''' <summary>
    ''' Takes no filter, so the list holds one item per row, in the order the query returns them.
    ''' </summary>
    Function GetAllLunarEclipses() As List(Of LunarEclipses)
        Dim myDT As New DataTable
        Dim lunList As LunarEclipses
        GetAllLunarEclipses = New List(Of LunarEclipses)

        myDT = GetAllLunarEclipsesAsDataTable()
        For Each dr As DataRow In myDT.Rows
            lunList = New LunarEclipses(dr.Item("dt"), dr.Item("tm_ut"), dr.Item("type"), dr.Item("pcnt"), dr.Item("total_duration"), dr.Item("partial_duration"), dr.Item("auto_id"))
            GetAllLunarEclipses.Add(lunList)
        Next

    End Function
    ''' <summary>
    ''' Takes no filter; each row becomes one item, with auto_id passed last.
    ''' </summary>
    Function GetAllSolarEclipses() As List(Of SolarEclipseList)
        Dim myDT As New DataTable
        Dim solList As SolarEclipseList
        GetAllSolarEclipses = New List(Of SolarEclipseList)

        myDT = GetAllSolarEclipsesAsDataTable()
        For Each dr As DataRow In myDT.Rows
            solList = New SolarEclipseList(dr.Item("dt"), dr.Item("tm_ut"), dr.Item("type"), dr.Item("obscured_pcnt"), dr.Item("location"), dr.Item("max_duration"), dr.Item("auto_id"))
            GetAllSolarEclipses.Add(solList)
        Next

    End Function

    ''' <summary>
    ''' Takes no filter, and each row maps to one item built from the planet, date, time and notes
    ''' columns.
    ''' </summary>
    Function GetAllPlanetEvents() As List(Of PlanetEventList)
        Dim myDT As New DataTable
        Dim planetList As PlanetEventList
        GetAllPlanetEvents = New List(Of PlanetEventList)

        myDT = GetAllPlanetEventsAsDataTable()
        For Each dr As DataRow In myDT.Rows
            planetList = New PlanetEventList(dr.Item("planet"), dr.Item("dt"), dr.Item("tm"), dr.Item("notes"))
            GetAllPlanetEvents.Add(planetList)
        Next
    End Function

    ''' <summary>
    ''' The argument is required, but an empty string (or Nothing) selects the whole catalogue
    ''' instead of one constellation.
    ''' </summary>
    Function GetAllGCVS(ByVal pConstCode As String) As List(Of GCVSList)
        Dim myDT As New DataTable
        Dim shL As GCVSList
        GetAllGCVS = New List(Of GCVSList)

        If pConstCode = "" Then
            myDT = GetAllGCVSasDataTable()
        Else
            myDT = GetAllGCVSasDataTableByConst(pConstCode)
        End If

        For Each dr As DataRow In myDT.Rows
            ' Appending "" to dec_sign and name turns a null column into an empty string before it
            ' reaches the constructor.
            shL = New GCVSList(dr.Item("nbr"), dr.Item("max_mag"), dr.Item("min_mag"), dr.Item("ra_hrs"), dr.Item("ra_mins"), dr.Item("dec_sign") & "", dr.Item("dec_degs"), dr.Item("dec_mins"), dr.Item("name") & "", dr.Item("const_code"))
            GetAllGCVS.Add(shL)
        Next
    End Function
    ''' <summary>
    ''' Has no filter and returns every row. Elsewhere, GetAllConstObjects reads the same catalogue
    ''' through a per-constellation query.
    ''' </summary>
    Function GetAllBrightestStars() As List(Of BrightestStarsList)
        Dim myDT As New DataTable
        Dim shL As BrightestStarsList
        GetAllBrightestStars = New List(Of BrightestStarsList)

        myDT = GetAllBrightestStarsAsDataTable()


        For Each dr As DataRow In myDT.Rows
            ' Only name and remarks are guarded with & ""; the other columns are passed as stored.
            shL = New BrightestStarsList(dr.Item("name") & "", dr.Item("const_code"), dr.Item("V"), dr.Item("letter"), dr.Item("spectral_type"), dr.Item("remarks") & "", dr.Item("ra_hr"), dr.Item("ra_mins"), dr.Item("dec_degs"), dr.Item("dec_mins"))
            GetAllBrightestStars.Add(shL)
        Next
    End Function
    ''' <summary>
    ''' Returns the full list with no filter, and the per-constellation form is used by
    ''' GetAllConstObjects.
    ''' </summary>
    Function GetAllBestDoubleStars() As List(Of DoubleStarsBestList)
        Dim myDT As New DataTable
        Dim shL As DoubleStarsBestList
        GetAllBestDoubleStars = New List(Of DoubleStarsBestList)

        myDT = GetAllBestDoubleStarsAsDataTable()


        For Each dr As DataRow In myDT.Rows
            ' ra_mins is appended to "" and so is passed as text, unlike the numeric RA minutes in
            ' other catalogues.
            shL = New DoubleStarsBestList(dr.Item("object") & "", dr.Item("const_code"), dr.Item("sao_nbr"), dr.Item("name") & "", dr.Item("ra_hrs"), dr.Item("ra_mins") & "", dr.Item("dec_sign"), dr.Item("dec_degs"), dr.Item("dec_mins"), dr.Item("mag1"), dr.Item("mag2"), dr.Item("separation"), dr.Item("notes") & "")
            GetAllBestDoubleStars.Add(shL)
        Next
    End Function

    ''' <summary>
    ''' Returns every row of the alignment-star table. align_yn, var_yn and dbl_yn are passed
    ''' through as stored flags.
    ''' </summary>
    Function GetAllLX200AlignmentStars() As List(Of LX200AlignmentStarsList)
        Dim myDT As New DataTable
        Dim shL As LX200AlignmentStarsList
        GetAllLX200AlignmentStars = New List(Of LX200AlignmentStarsList)

        myDT = GetAllLX200StarsAsDataTable()


        For Each dr As DataRow In myDT.Rows
            shL = New LX200AlignmentStarsList(dr.Item("name") & "", dr.Item("ra_hrs"), dr.Item("ra_mins"), dr.Item("dec_sign"), dr.Item("dec_degs"), dr.Item("dec_mins"), dr.Item("mag"), dr.Item("const_code"), dr.Item("star_nbr"), dr.Item("align_yn"), dr.Item("var_yn"), dr.Item("dbl_yn"))
            GetAllLX200AlignmentStars.Add(shL)
        Next


    End Function
    ''' <summary>
    ''' Both magnitude bounds go straight to the query, which decides whether the range includes its
    ''' ends.
    ''' </summary>
    Function GetAllPPMStarsBetweenMags(ByVal pMinMag As Single, ByVal pMaxMag As Single) As List(Of PPMList)
        Dim myDT As New DataTable
        Dim pL As PPMList
        GetAllPPMStarsBetweenMags = New List(Of PPMList)

        myDT = GetAllPPMBetweenMagsAsDataTable(pMinMag, pMaxMag)


        For Each dr As DataRow In myDT.Rows
            pL = New PPMList(dr.Item("id") & "", dr.Item("vmag"), dr.Item("spectral_type") & "", dr.Item("ra"), dr.Item("dec"), dr.Item("sao_nbr") & "", dr.Item("notes") & "", dr.Item("class") & "", dr.Item("star_name") & "")
            GetAllPPMStarsBetweenMags.Add(pL)
        Next
    End Function
    ''' <summary>
    ''' Both filters are passed unchanged to the query, which decides what an empty number or rating
    ''' means.
    ''' </summary>
    Function GetAllUGC(ByVal pNbr As String, ByVal pRating As String) As List(Of UGCList)
        Dim myDT As DataTable = New DataTable
        Dim uL As UGCList

        GetAllUGC = New List(Of UGCList)
        myDT = GetAllUGCAsDataTable(pNbr, pRating)
        For Each dr As DataRow In myDT.Rows
            uL = New UGCList(dr.Item("nbr"), dr.Item("rating"), dr.Item("magnitude"), dr.Item("objsize"), dr.Item("ra_hrs"), dr.Item("ra_mins"), dr.Item("dec_degs"), dr.Item("dec_mins"), dr.Item("dec_sign"))
            GetAllUGC.Add(uL)

        Next
    End Function

    ''' <summary>
    ''' Collects planets and catalogue objects whose computed altitude is strictly above
    ''' pMinAltitude at the given local date and time. Sections are appended in a fixed order:
    ''' planets, Messier, Caldwell, Best, NGC. Each flag is independent. Invalid date or time shows
    ''' an error and returns an empty list.
    ''' </summary>
    Function GetAllVisibleObjects(ByVal pMinAltitude As Integer, pdate As String, ByVal pTime As String, ByVal pchkMessier As Boolean, ByVal _
                                  pchkCaldwell As Boolean, ByVal pchkBestObjects As Boolean, ByVal pchkNGC As Boolean, pchkPlanets As Boolean) As List(Of ConstObjectList)

        Dim myDT As DataTable = New DataTable
        Dim Obj As ConstObjectList

        ' Handles the unit conversions: H:M:S to decimal, decimal to H:M:S and degrees to radians.
        Dim calc As New EvroRio.calculatiions
        Dim msg As String = ""
        Dim dt As DateTime
        Dim iHr As Integer, iMin As Integer, dRA As Single, dDEC As Single
        Dim dGST As Single, dLST As Single, dUT As Single, dLatR As Single
        Dim dYear As Integer
        Dim iDay As Integer, iMonth As Integer
        Dim alt As Single, az As Single
        Dim RaHrs As Integer, RaMin As Integer, RaSec As Single, DecDegs As Integer, DecMins As Integer, DecSecs As Single
        Dim sNotes As String = ""
        Dim ngc As New EvroRio.NGC
        ' The result is assigned before validation, so the early Exit Function calls below return
        ' an empty list, not Nothing.
        GetAllVisibleObjects = New List(Of ConstObjectList)
        'convert date to day, month, year
        If EvroRio.fieldValidation.utlValidDate(pdate, dt, iDay, iMonth, dYear, msg) = False Then
            ' msg carries the validator's reason for rejecting the date, and it is shown as the
            ' error text.
            EvroRio.messaging.AWBMsg(msg, "Date", EvroRio.messaging.msgType.errorMsg)
            Exit Function
        End If
        'convert time into iHr and iMin expecting format HH:MM
        If EvroRio.fieldValidation.utlValidTime(pTime, iHr, iMin) = False Then
            ' The fixed message states the expected HH:MM format, because the time validator
            ' returns no reason text.
            EvroRio.messaging.AWBMsg("Invalid time - must be a valid HH:MM format", "", EvroRio.messaging.msgType.errorMsg)
            Exit Function
        End If


        'Convert Time to decimal
        Dim dHrs As Long = iHr
        ' Seconds are fixed at zero, so the time is only accurate to the minute. For example,
        ' 21:45 gives 21 h 45 m 0 s.
        Dim dMins As Long = iMin
        Dim dSecs As Double = 0.0
        Dim pdTime As Single = 0
        ' pdTime is the decimal time passed to every RADecToAltaz call below. The same date, time
        ' and observer settings apply to all objects, so their altitudes can be compared.
        Call calc.HMStoDecimal(dHrs, dMins, dSecs, pdTime)

        'Latitude and Longitude from My settings - must all be in radians

        dLatR = calc.DegreesToRads(My.Settings.latitude)
        'planets first
        If pchkPlanets = True Then
            ' This call fills EvroRio.globalVars.planetData for the given date, and the loop
            ' below reads the positions from it, so it must run before the loop. Only the date
            ' goes in here; the time of day enters through RADecToAltaz.
            planets.CalcPlanetPositions(pdate, My.Settings.TimeZone, My.Settings.DayLightSaving, My.Settings.latitude, My.Settings.longitude)
            ' Indexes 1 to 8 of the planetData arrays; which body each index holds is set by
            ' CalcPlanetPositions.
            For x As Integer = 1 To 8
                Call coord.RADecToAltaz(My.Settings.DayLightSaving, My.Settings.TimeZone, My.Settings.longitude, dLatR, iDay, iMonth, dYear, pdTime, dUT, dGST, dLST, EvroRio.globalVars.planetData.Ra(x), EvroRio.globalVars.planetData.Dec(x), alt, az)
                ' The comparison is strict: an object exactly at pMinAltitude is left out.
                If alt > pMinAltitude Then
                    ' Splits the planet's decimal RA into hours, minutes and seconds; the seconds
                    ' are dropped when the item is built.
                    Call calc.decimalToHMS(EvroRio.globalVars.planetData.Ra(x), RaHrs, RaMin, RaSec)
                    Call calc.decimalToHMS(EvroRio.globalVars.planetData.Dec(x), DecDegs, DecMins, DecSecs)
                    ' decimalToHMS signs only the degrees; signed minutes keep a Dec of -0 d 38 m south.
                    If EvroRio.globalVars.planetData.Dec(x) < 0 Then DecMins = -DecMins
                    ' The planet name fills the type slot and the number slot is empty. Magnitude
                    ' and size are formatted to one decimal, e.g. 2.345 becomes "2.3".
                    Obj = New ConstObjectList("Planet", "", EvroRio.globalVars.planetData.pname(x), EvroRio.globalVars.planetData.Mag(x).ToString("0.0"),
                                       RaHrs, RaMin, DecDegs, DecMins, EvroRio.globalVars.planetData.pname(x) & ", size: " & EvroRio.globalVars.planetData.Size(x).ToString("0.0"))
                    GetAllVisibleObjects.Add(Obj)

                End If
            Next
        End If
        'Now Messier Objects starting with Messier
        If pchkMessier = True Then
            myDT = GetAllMessierAsDataTable()
            For Each dr As DataRow In myDT.Rows
                ' Here ra_mins holds decimal minutes, so it is multiplied by 60 and passed as
                ' seconds with zero minutes. For example, 5 h 34.5 m becomes 5 h 0 m 2070 s, which
                ' is 5.575 h.
                Call calc.HMStoDecimal(dr.Item("ra_hrs"), 0, dr.Item("ra_mins") * 60, dRA)
                ' No sign column is read here, so a southern declination must already be negative
                ' in dec_degs and dec_mins.
                Call calc.HMStoDecimal(dr.Item("dec_degs"), dr.Item("dec_mins"), 0, dDEC)
                Call coord.RADecToAltaz(My.Settings.DayLightSaving, My.Settings.TimeZone, My.Settings.longitude, dLatR, iDay, iMonth, dYear, pdTime, dUT, dGST, dLST, dRA, dDEC, alt, az)
                If alt > pMinAltitude Then
                    sNotes = ""
                    ' Notes are either the notes alone or "comments - notes" when comments has
                    ' text.
                    If dr.Item("comments") = "" Then
                        sNotes = dr.Item("notes")
                    Else
                        sNotes = dr.Item("comments") & " - " & dr.Item("notes")
                    End If
                    ' The item gets the stored catalogue RA/Dec columns, not the decimal values
                    ' used for the altitude test.
                    Obj = New ConstObjectList("Messier", dr.Item("nbr"), dr.Item("type"), dr.Item("magnitude"), dr.Item("ra_hrs"), dr.Item("ra_mins"), dr.Item("dec_degs"), dr.Item("dec_mins"), sNotes)
                    GetAllVisibleObjects.Add(Obj)
                End If

            Next
        End If

        'Now Caldwell objects 
        If pchkCaldwell = True Then
            myDT = GetAllCaldwellAsDataTable()
            For Each dr As DataRow In myDT.Rows
                ' Uses the same RA conversion as Messier: decimal minutes are sent as seconds.
                Call calc.HMStoDecimal(dr.Item("ra_hrs"), 0, dr.Item("ra_mins") * 60, dRA)
                Call calc.HMStoDecimal(dr.Item("dec_degs"), dr.Item("dec_mins"), 0, dDEC)
                Call coord.RADecToAltaz(My.Settings.DayLightSaving, My.Settings.TimeZone, My.Settings.longitude, dLatR, iDay, iMonth, dYear, pdTime, dUT, dGST, dLST, dRA, dDEC, alt, az)
                If alt > pMinAltitude Then
                    sNotes = ""
                    ' Builds the notes the same way as Messier: notes alone, or "comments -
                    ' notes".
                    If dr.Item("comments") = "" Then
                        sNotes = dr.Item("notes")
                    Else
                        sNotes = dr.Item("comments") & " - " & dr.Item("notes")
                    End If
                    Obj = New ConstObjectList("Caldwell", dr.Item("nbr"), dr.Item("type"), dr.Item("magnitude"), dr.Item("ra_hrs"), dr.Item("ra_mins"), dr.Item("dec_degs"), dr.Item("dec_mins"), sNotes)
                    GetAllVisibleObjects.Add(Obj)
                End If

            Next
        End If
        'Best objects next
        If pchkBestObjects = True Then
            myDT = GetAllBestObjectsAsDataTable()
            For Each dr As DataRow In myDT.Rows
                ' This table names its columns ra_hours and dec_degrees, unlike the other
                ' catalogues, and keeps the declination unsigned with its sign in dec_sign.
                Dim decSign As Integer = If(dr.Item("dec_sign") = "-", -1, 1)
                ' Unlike the other catalogues, ra_mins goes in as minutes, not multiplied by 60.
                Call calc.HMStoDecimal(dr.Item("ra_hours"), dr.Item("ra_mins"), 0, dRA)
                ' The sign applies to both degrees and minutes. For example, "-", 5, 30 becomes -5
                ' and -30, which is -5.5 degrees.
                Call calc.HMStoDecimal(decSign * dr.Item("dec_degrees"), decSign * dr.Item("dec_mins"), 0, dDEC)
                Call coord.RADecToAltaz(My.Settings.DayLightSaving, My.Settings.TimeZone, My.Settings.longitude, dLatR, iDay, iMonth, dYear, pdTime, dUT, dGST, dLST, dRA, dDEC, alt, az)
                If alt > pMinAltitude Then
                    ' The list shows the signed declination, matching the value used for the
                    ' altitude test.
                    Obj = New ConstObjectList("Best", dr.Item("nbr"), dr.Item("type"), dr.Item("primary_mag"), dr.Item("ra_hours"), dr.Item("ra_mins"), decSign * dr.Item("dec_degrees"), decSign * dr.Item("dec_mins"), dr.Item("Description"))
                    GetAllVisibleObjects.Add(Obj)
                End If
            Next
        End If
        'NGC objects 
        If pchkNGC = True Then
            ' Runs once before the loop, and its return value is not used here.
            GetAllNGCTypesDescriptions()
            Dim ngcDesc As String = ""
            myDT = GetAllNGCAsDataTable()
            For Each dr As DataRow In myDT.Rows
                ' Uses the same conversion as Messier: decimal RA minutes are sent as seconds, and
                ' the declination is taken as stored.
                Call calc.HMStoDecimal(dr.Item("ra_hrs"), 0, dr.Item("ra_mins") * 60, dRA)
                Call calc.HMStoDecimal(dr.Item("dec_degs"), dr.Item("dec_mins"), 0, dDEC)
                Call coord.RADecToAltaz(My.Settings.DayLightSaving, My.Settings.TimeZone, My.Settings.longitude, dLatR, iDay, iMonth, dYear, pdTime, dUT, dGST, dLST, dRA, dDEC, alt, az)
                If alt > pMinAltitude Then
                    sNotes = ""
                    ngcDesc = ""
                    ' Decoding runs only for rows that pass the altitude test. ngcDesc is filled
                    ' but not put into the item.
                    Try
                        ngc.GetNGCDecodes(dr.Item("type"), ngcDesc, dr.Item("description"), sNotes)
                    Catch ex As Exception
                        ' If decoding throws, the raw description becomes the notes, so one bad
                        ' row does not stop the list.
                        sNotes = dr.Item("description")
                    End Try
                    ' NGC rows are keyed by the id column, not nbr.
                    Obj = New ConstObjectList("NGC", dr.Item("id"), dr.Item("type"), dr.Item("magnitude"), dr.Item("ra_hrs"), dr.Item("ra_mins"), dr.Item("dec_degs"), dr.Item("dec_mins"), sNotes)
                    GetAllVisibleObjects.Add(Obj)
                End If
            Next
        End If

    End Function
    ''' <summary>
    ''' Lists one constellation's objects without any position calculation. Enabled categories are
    ''' appended in a fixed order: bright stars, doubles, Messier, Caldwell, Best, NGC.
    ''' </summary>
    Function GetAllConstObjects(ByVal pConstCode As String, ByVal pShowObjectMessier As Boolean, ByVal pShowObjectCaldwell As Boolean _
                                , ByVal pShowObjectNGC As Boolean, ByVal pShowBestObjects As Boolean, ByVal pShowBrightStars As Boolean _
                                , ByVal pShowBestDouble As Boolean) As List(Of ConstObjectList)
        Dim myDT As New DataTable
        Dim Obj As ConstObjectList

        GetAllConstObjects = New List(Of ConstObjectList)
#Region "Bright Stars"
        If pShowBrightStars = True Then
            myDT = GetAllBrightestStarsAsDataTableByConst(pConstCode)
            For Each dr As DataRow In myDT.Rows
                ' The Bayer letter fills the number slot and the type is fixed as "STAR". V is
                ' used as the magnitude.
                Obj = New ConstObjectList("Bright Star", dr.Item("letter"), "STAR", dr.Item("V"), dr.Item("ra_hr"), dr.Item("ra_mins"), dr.Item("dec_degs"), dr.Item("dec_mins"), dr.Item("remarks"))
                GetAllConstObjects.Add(Obj)
            Next

        End If
#End Region
#Region "Best Double"
        If pShowBestDouble = True Then
            myDT = GetAllBestDoubleStarsAsDataTableByConst(pConstCode)
            For Each dr As DataRow In myDT.Rows
                ' The magnitude shows both components as "mag1,mag2". Separation follows notes
                ' with no space, e.g. notes "wide" and separation 3.2 give "wideSeparation:3.2".
                Obj = New ConstObjectList("Best Doubles", dr.Item("object"), "DBL", dr.Item("mag1") & "," & dr.Item("mag2"), dr.Item("ra_hrs"), dr.Item("ra_mins"), dr.Item("dec_degs"), dr.Item("dec_mins"), dr.Item("notes") & "Separation:" & dr.Item("separation"))
                GetAllConstObjects.Add(Obj)
            Next
        End If
#End Region
#Region "Messier objects"
        If pShowObjectMessier = True Then
            ' An empty type argument goes to the query together with the constellation code; the
            ' query decides how an empty type is handled.
            myDT = GetAllMessierAsDataTableByTypeAndConst("", pConstCode)
            For Each dr As DataRow In myDT.Rows
                Obj = New ConstObjectList("Messier", dr.Item("nbr"), dr.Item("type"), dr.Item("magnitude"), dr.Item("ra_hrs"), dr.Item("ra_mins"), dr.Item("dec_degs"), dr.Item("dec_mins"), dr.Item("comments"))
                GetAllConstObjects.Add(Obj)
            Next
        End If
#End Region
#Region "Caldwell Objects"
        If pShowObjectCaldwell = True Then
            ' Same call pattern as Messier: an empty type plus the constellation code.
            myDT = GetAllCaldwellAsDataTableByTypeAndConst("", pConstCode)
            For Each dr As DataRow In myDT.Rows
                Obj = New ConstObjectList("Caldwell", dr.Item("nbr"), dr.Item("type"), dr.Item("magnitude"), dr.Item("ra_hrs"), dr.Item("ra_mins"), dr.Item("dec_degs"), dr.Item("dec_mins"), dr.Item("comments"))
                GetAllConstObjects.Add(Obj)
            Next
        End If
#End Region
#Region "Best Object"
        If pShowBestObjects = True Then
            myDT = GetAllBestObjectsAsDataTableByConst(pConstCode)
            For Each dr As DataRow In myDT.Rows
                ' dec_degrees and dec_mins are passed as stored; dec_sign is not read in this
                ' section.
                Obj = New ConstObjectList("Best", dr.Item("nbr").ToString(), dr.Item("type"), dr.Item("primary_mag"), dr.Item("ra_hours"), dr.Item("ra_mins"), dr.Item("dec_degrees"), dr.Item("dec_mins"), dr.Item("Description"))
                GetAllConstObjects.Add(Obj)
            Next
        End If
#End Region
#Region "NGC Objects"
        If pShowObjectNGC = True Then
            myDT = GetAllNGCAsDataTableByConst(pConstCode)
            For Each dr As DataRow In myDT.Rows
                ' description is passed raw, with no GetNGCDecodes step, unlike
                ' GetAllVisibleObjects.
                Obj = New ConstObjectList("NGC", dr.Item("id"), dr.Item("type"), dr.Item("magnitude"), dr.Item("ra_hrs"), dr.Item("ra_mins"), dr.Item("dec_degs"), dr.Item("dec_mins"), dr.Item("description"))
                GetAllConstObjects.Add(Obj)
            Next
        End If
#End Region
    End Function
    Function GetAllPlanetsList() As List(Of PlanetsList)
        Dim myDT As New DataTable
        Dim sun As PlanetsList
        GetAllPlanetsList = New List(Of PlanetsList)

        ' One item per row, including the sun_min_dist, sun_max_dist, min_diam and max_diam
        ' columns.
        myDT = GetAllPlanetsAsDataTable(False)
        For Each dr As DataRow In myDT.Rows
            sun = New PlanetsList(dr.Item("nbr"), dr.Item("name"), dr.Item("sun_min_dist"), dr.Item("sun_max_dist"), dr.Item("min_diam"), dr.Item("max_diam"), dr.Item("max_mag"), dr.Item("notes"))
            GetAllPlanetsList.Add(sun)
        Next
    End Function
    Function GetAllMessierList(ByVal p_nbr As Integer, ByVal p_const As String, ByVal p_type As String) As List(Of MessierList)
        Dim myDT As New DataTable
        Dim mess As MessierList
        GetAllMessierList = New List(Of MessierList)
        ' All filters empty means the whole catalogue. A positive number takes priority over type
        ' and constellation: 31 with "AND" queries by number only.
        If p_nbr = 0 And p_const = "" And p_type = "" Then
            myDT = getAllMessierAsDataTable()
        End If
        ' A negative number with empty type and constellation matches neither branch. myDT stays
        ' the empty new table, so the list is empty.
        If p_nbr > 0 Or p_const <> "" Or p_type <> "" Then
            If p_nbr > 0 Then
                myDT = getAllMessierAsDataTableByNbr(p_nbr)
            Else
                myDT = getAllMessierAsDataTableByTypeAndConst(p_type, p_const)
            End If

        End If
        For Each dr As DataRow In myDT.Rows
            mess = New MessierList(dr.Item("nbr"), dr.Item("type"), dr.Item("const_code"), dr.Item("magnitude"), dr.Item("ra_hrs"), dr.Item("ra_mins"), dr.Item("dec_degs"), dr.Item("dec_mins"), dr.Item("dist"), dr.Item("how_big"), dr.Item("comments"), dr.Item("notes"), dr.Item("ngc_ic_nbr"), dr.Item("ngc_ic"))
            GetAllMessierList.Add(mess)
        Next

    End Function

    Function GetAllCaldwellList(ByVal p_nbr As Integer, ByVal p_const As String, ByVal p_type As String) As List(Of CaldwellList)
        Dim myDT As New DataTable

        Dim caldW As CaldwellList
        GetAllCaldwellList = New List(Of CaldwellList)
        ' The second If below has no guard, so with no filters the full query is replaced by the
        ' type/constellation query with two empty arguments.
        If p_nbr = 0 And p_const = "" And p_type = "" Then
            myDT = getAllCaldwellAsDataTable()
        End If
        ' Any number of zero or less, including negatives, falls to the type/constellation query.
        If p_nbr > 0 Then
            myDT = getAllCaldwellAsDataTableByNbr(p_nbr)
        Else
            myDT = getAllCaldwellAsDataTableByTypeAndConst(p_type, p_const)

        End If
        For Each dr As DataRow In myDT.Rows
            ' This table uses the column names const, ngc_nbr and ngc_or_ic, not the Messier
            ' names.
            caldW = New CaldwellList(dr.Item("nbr"), dr.Item("type"), dr.Item("const"), dr.Item("magnitude"), dr.Item("ra_hrs"), dr.Item("ra_mins"), dr.Item("dec_degs"), dr.Item("dec_mins"), dr.Item("dist"), dr.Item("how_big"), dr.Item("comments"), dr.Item("notes"), dr.Item("ngc_nbr"), dr.Item("ngc_or_ic"))
            GetAllCaldwellList.Add(caldW)
        Next
    End Function

    Function GetAllNGCList(ByVal p_nbr As String, ByVal p_const As String) As List(Of NGCList)
        Dim myDT As New DataTable
        Dim ngcL As NGCList
        Dim sNBr As String
        GetAllNGCList = New List(Of NGCList)

        ' A number takes priority over the constellation; both empty returns the whole catalogue.
        If p_nbr = "" And p_const = "" Then
            myDT = GetAllNGCAsDataTable()
        ElseIf p_nbr <> "" Then
            ' Left-pads the number with spaces to width five after "NGC", e.g. "224" becomes "NGC
            ' 224". A number longer than five characters gives Space a negative count, which
            ' raises an exception.
            sNBr = "NGC" & Space(5 - Len(p_nbr)) & p_nbr
            myDT = getAllNGCAsDataTableByNbr(sNBr)
        Else
            myDT = getAllNGCAsDataTableByConst(p_const)
        End If

        For Each dr As DataRow In myDT.Rows
            ' Each row maps to one item built from all twenty-two columns, ending with nbr.
            ngcL = New NGCList(dr.Item("id"), dr.Item("type"), dr.Item("const_code"), dr.Item("magnitude"), dr.Item("mag_type"), dr.Item("ra_hrs"), dr.Item("ra_mins"), dr.Item("dec_degs"), dr.Item("dec_mins"), dr.Item("diameter"), dr.Item("description"), dr.Item("notes"), dr.Item("ic_or_ngc"), dr.Item("size"), dr.Item("pa"), dr.Item("vmag1"), dr.Item("bmag1"), dr.Item("brt1"), dr.Item("NGCEquiv"), dr.Item("ICEquiv"), dr.Item("othercatalogs"), dr.Item("nbr"))
            GetAllNGCList.Add(ngcL)
        Next

    End Function

    Function GetAllBestObjectsList(p_const As String) As List(Of BestObjectsList)
        Dim myDT As New DataTable
        Dim bestObjL As BestObjectsList

        GetAllBestObjectsList = New List(Of BestObjectsList)

        ' An empty constellation returns every best object, and any other value filters by
        ' constellation.
        If p_const = "" Then
            myDT = GetAllBestObjectsAsDataTable()
        Else
            myDT = GetAllBestObjectsAsDataTableByConst(p_const)
        End If
        For Each dr As DataRow In myDT.Rows
            ' dec_sign is passed separately, and dec_degrees and dec_mins are passed as stored.
            bestObjL = New BestObjectsList(dr.Item("nbr"), dr.Item("name"), dr.Item("const_code"), dr.Item("lx200_keypad"), dr.Item("primary_mag"), dr.Item("secondary_mag"), dr.Item("separation"), dr.Item("type"), dr.Item("ra_hours"), dr.Item("ra_mins"), dr.Item("dec_degrees"), dr.Item("dec_mins"), dr.Item("dec_sign"), dr.Item("description"), dr.Item("id"))

            GetAllBestObjectsList.Add(bestObjL)
        Next
    End Function
    Function GetAllFileManagerList() As List(Of fileManagerList)
        Dim myDT As New DataTable
        Dim fileL As fileManagerList
        GetAllFileManagerList = New List(Of fileManagerList)

        ' Returns every file entry with no filter.
        myDT = getAllFileManagerAsDataTable()
        For Each dr As DataRow In myDT.Rows
            fileL = New fileManagerList(dr.Item("ID"), dr.Item("full_description"), dr.Item("short_description"), dr.Item("filename"))
            GetAllFileManagerList.Add(fileL)
        Next
    End Function
    Function GetAllObservationAgendaByDate(ByVal pDate As String) As List(Of observationAgendaList)
        Dim myDT As New DataTable
        Dim obs As observationAgendaList
        GetAllObservationAgendaByDate = New List(Of observationAgendaList)
        ' pDate is passed unchanged to the query, which decides the date format it matches.
        myDT = getAllObservationAgendaAsDataTable(pDate)
        For Each dr As DataRow In myDT.Rows
            obs = New observationAgendaList(dr.Item("obs_date"), dr.Item("seq_no"), dr.Item("oit_code"), dr.Item("object_name"), dr.Item("const_code"), dr.Item("ra_hrs"), dr.Item("ra_mins"), dr.Item("ra_secs"), dr.Item("dec_sign"), dr.Item("dec_degs"), dr.Item("dec_mins"), dr.Item("dec_secs"), dr.Item("mag"), dr.Item("complete_yn"), dr.Item("object_notes"), dr.Item("obs_notes"), dr.Item("ID"))
            GetAllObservationAgendaByDate.Add(obs)
        Next

    End Function

    Function GetAllCountriesList() As List(Of countriesList)
        Dim myDT As New DataTable
        Dim cL As countriesList
        GetAllCountriesList = New List(Of countriesList)
        ' Returns every country as a code/name pair.
        myDT = getAllCountriesAsDataTable()
        For Each dr As DataRow In myDT.Rows
            cL = New countriesList(dr.Item("code"), dr.Item("name"))

            GetAllCountriesList.Add(cL)

        Next

    End Function
    Function GetAllMyLocationsList() As List(Of citiesList)

        Dim myDT As New DataTable
        Dim cL As citiesList
        GetAllMyLocationsList = New List(Of citiesList)
        ' Builds the same citiesList items as GetAllCitiesList, so both lists read the same five
        ' columns.
        myDT = GetAllLocationsAsDataTable(True)

        For Each dr As DataRow In myDT.Rows
            cL = New citiesList(dr.Item("country_code"), dr.Item("name"), dr.Item("latitude"), dr.Item("longitude"), dr.Item("ID"))
            GetAllMyLocationsList.Add(cL)
        Next

    End Function
    Function GetAllCitiesList(Optional ByVal pCountryCode As Integer = -1) As List(Of citiesList)
        Dim myDT As New DataTable
        Dim cL As citiesList
        GetAllCitiesList = New List(Of citiesList)
        ' Every value below -1 collapses to -1, e.g. -5 queries with -1, the same as omitting the
        ' argument.
        If pCountryCode > -1 Then
            myDT = GetAllCitiesAsDataTable(pCountryCode)
        Else
            myDT = GetAllCitiesAsDataTable(-1)
        End If
        For Each dr As DataRow In myDT.Rows
            cL = New citiesList(dr.Item("country_code"), dr.Item("name"), dr.Item("latitude"), dr.Item("longitude"), dr.Item("ID"))
            GetAllCitiesList.Add(cL)

        Next
    End Function

End Module
End Namespace
