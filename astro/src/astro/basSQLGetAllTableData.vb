' Reads the astronomy catalogue tables through typed table adapters and, for the catalogues used
' in memory, copies their rows into shared arrays of records. Each ...AsDataTable function builds
' a fresh adapter, runs one query and returns the resulting table, and nothing is cached between
' calls. The loader subs call those functions and guard themselves with a loaded flag, so a second
' call returns at once. Most of them fill their array from index 1 with index 0 unused, grow it in
' fixed chunks while reading, and finally store a row count and trim the array.
' GetConstBoundaryPoints needs the constellation array, so it calls GetAllConstellations before
' reading boundary rows, while the PPM star loader reloads whenever the requested magnitude limit
' is higher than the one already loaded.
Imports EvroRio

Namespace astro
Module basSQLGetAllTableData

    ''' <summary>
    ''' Returns every messier row from the adapter's default query; getAllMessier is the caller that
    ''' copies these rows into the messier array.
    ''' </summary>
    Function getAllMessierAsDataTable() As DataTable
        ''''''''''''''''''''''''''''''''''''''''''''
        ' Gets all records from messier table
        ''''''''''''''''''''''''''''''''''''''''''''
        Dim datMessierTable As New DataSetC.messier1DataTable
        Dim datMessierAdapter As New DataSetCTableAdapters.messier1TableAdapter

        ' Fill data table
        datMessierTable = datMessierAdapter.GetData()

        getAllMessierAsDataTable = datMessierTable

    End Function

    ''' <summary>
    ''' Same table as getAllMessierAsDataTable, but the filtering by catalogue number happens in the
    ''' adapter's GetDataByNbr query, not here.
    ''' </summary>
    Function getAllMessierAsDataTableByNbr(ByVal p_nbr As Integer) As DataTable
        ''''''''''''''''''''''''''''''''''''''''''''
        ' Gets all records from messier table
        ''''''''''''''''''''''''''''''''''''''''''''
        Dim datMessierTable As New DataSetC.messier1DataTable
        Dim datMessierAdapter As New DataSetCTableAdapters.messier1TableAdapter

        ' Fill data table
        datMessierTable = datMessierAdapter.GetDataByNbr(p_nbr)

        getAllMessierAsDataTableByNbr = datMessierTable

    End Function

    ''' <summary>
    ''' Filters by object type and constellation code together; either argument may be left empty to
    ''' leave that filter open.
    ''' </summary>
    Function getAllMessierAsDataTableByTypeAndConst(ByVal p_type As String, ByVal p_const As String) As DataTable
        ''''''''''''''''''''''''''''''''''''''''''''
        ' Gets all records from messier table
        ''''''''''''''''''''''''''''''''''''''''''''
        Dim datMessierTable As New DataSetC.messier1DataTable
        Dim datMessierAdapter As New DataSetCTableAdapters.messier1TableAdapter

        Dim const_code As String = p_const
        Dim type As String = p_type

        ' An empty filter becomes '%', the SQL LIKE wildcard, so an empty type with a given
        ' constellation code asks for every type within that constellation. In VB a Nothing string
        ' also compares equal to "", so it gets the wildcard too.
        If type = "" Then type = "%"
        If const_code = "" Then const_code = "%"

        ' Fill data table
        datMessierTable = datMessierAdapter.GetDataByTypeAndConstCode(type, const_code)

        getAllMessierAsDataTableByTypeAndConst = datMessierTable

    End Function

    ''' <summary>
    ''' Brightest-star rows for one constellation code; unlike the messier and caldwell filters, an
    ''' empty code is passed through unchanged rather than turned into a wildcard.
    ''' </summary>
    Function GetAllBrightestStarsAsDataTableByConst(ByVal pConstCode As String) As DataTable

        Dim datBrightestStarsTable As New DataSetC.brightest_starsDataTable
        Dim datBrightestStarsAdapter As New DataSetCTableAdapters.brightest_starsTableAdapter

        ' Fill data table
        datBrightestStarsTable = datBrightestStarsAdapter.GetDataByConstCode(pConstCode)

        GetAllBrightestStarsAsDataTableByConst = datBrightestStarsTable

    End Function

    Function GetAllBrightestStarsAsDataTable() As DataTable

        Dim datBrightestStarsTable As New DataSetC.brightest_starsDataTable
        Dim datBrightestStarsAdapter As New DataSetCTableAdapters.brightest_starsTableAdapter

        ' Fill data table
        datBrightestStarsTable = datBrightestStarsAdapter.GetData

        GetAllBrightestStarsAsDataTable = datBrightestStarsTable

    End Function

    ''' <summary>
    ''' The constellation code goes straight to GetDataByConstCode with no wildcard substitution.
    ''' </summary>
    Function GetAllBestDoubleStarsAsDataTableByConst(ByVal pConstCode As String) As DataTable
        ' *************************************************************************
        ' Gets all records from best double stars table
        ' ************************************************************************
        Dim datDoubleStarTable As New DataSetC.double_stars_bestDataTable
        Dim datDoubleStarAdapter As New DataSetCTableAdapters.double_stars_bestTableAdapter

        ' Fill data table
        datDoubleStarTable = datDoubleStarAdapter.GetDataByConstCode(pConstCode)

        GetAllBestDoubleStarsAsDataTableByConst = datDoubleStarTable

    End Function

    Function GetAllBestDoubleStarsAsDataTable() As DataTable
        ' *************************************************************************
        ' Gets all records from best double stars table
        ' ************************************************************************
        Dim datDoubleStarTable As New DataSetC.double_stars_bestDataTable
        Dim datDoubleStarAdapter As New DataSetCTableAdapters.double_stars_bestTableAdapter

        ' Fill data table
        datDoubleStarTable = datDoubleStarAdapter.GetData

        GetAllBestDoubleStarsAsDataTable = datDoubleStarTable

    End Function


    ''' <summary>
    ''' Source for GetAllDeepSkyObjectCodes, which reads the type and description columns of each
    ''' row.
    ''' </summary>
    Function GetAllDeepSkyObjectCodesAsDataTable() As DataTable
        ' *************************************************************************
        ' Gets all records from table
        ' ************************************************************************
        Dim datTable As New DataSetC.deep_sky_object_typesDataTable
        Dim datAdapter As New DataSetCTableAdapters.deep_sky_object_typesTableAdapter

        ' Fill data table
        datTable = datAdapter.GetData

        GetAllDeepSkyObjectCodesAsDataTable = datTable

    End Function


    ''' <summary>
    ''' Unfiltered caldwell rows; GetAllCaldwell copies these into the caldwell array.
    ''' </summary>
    Function getAllCaldwellAsDataTable() As DataTable
        ''''''''''''''''''''''''''''''''''''''''''''
        ' Gets all records from caldwell table
        ''''''''''''''''''''''''''''''''''''''''''''
        Dim datCaldwellTable As New DataSetC.caldwellDataTable
        Dim datCaldwellAdapter As New DataSetCTableAdapters.caldwellTableAdapter

        ' Fill data table
        datCaldwellTable = datCaldwellAdapter.GetData()

        getAllCaldwellAsDataTable = datCaldwellTable

    End Function

    Function getAllCaldwellAsDataTableByNbr(ByVal p_nbr As Integer) As DataTable
        ''''''''''''''''''''''''''''''''''''''''''''
        ' Gets all records from caldwell table
        ''''''''''''''''''''''''''''''''''''''''''''
        Dim datCaldwellTable As New DataSetC.caldwellDataTable
        Dim datCaldwellAdapter As New DataSetCTableAdapters.caldwellTableAdapter

        ' Fill data table
        datCaldwellTable = datCaldwellAdapter.GetDataByNbr(p_nbr)

        getAllCaldwellAsDataTableByNbr = datCaldwellTable

    End Function

    ''' <summary>
    ''' Caldwell counterpart of getAllMessierAsDataTableByTypeAndConst, following the same
    ''' empty-to-'%' rule for both filters.
    ''' </summary>
    Function getAllCaldwellAsDataTableByTypeAndConst(ByVal p_type As String, ByVal p_const As String) As DataTable
        ''''''''''''''''''''''''''''''''''''''''''''
        ' Gets all records from caldwell table
        ''''''''''''''''''''''''''''''''''''''''''''
        Dim datCaldwellTable As New DataSetC.caldwellDataTable
        Dim datCaldwellAdapter As New DataSetCTableAdapters.caldwellTableAdapter

        Dim const_code As String = p_const
        Dim type As String = p_type

        If type = "" Then type = "%"
        If const_code = "" Then const_code = "%"

        ' Fill data table
        datCaldwellTable = datCaldwellAdapter.GetDataByTypeAndConstCode(type, const_code)

        getAllCaldwellAsDataTableByTypeAndConst = datCaldwellTable

    End Function

    ''' <summary>
    ''' Feeds GetAllConstellationShapes, which reads const_code, seq, ra and dec from each row.
    ''' </summary>
    Function GetAllConstellationShapesAsDataTable() As DataTable

        Dim datConstellationShapesTable As New DataSetC.constellation_shapesDataTable
        Dim datConstellationShapesAdapter As New DataSetCTableAdapters.constellation_shapesTableAdapter

        ' Fill data table
        datConstellationShapesTable = datConstellationShapesAdapter.GetData

        GetAllConstellationShapesAsDataTable = datConstellationShapesTable

    End Function

    ''' <summary>
    ''' Feeds GetConstBoundaryPoints; the row order returned here decides the seq numbers that
    ''' loader assigns.
    ''' </summary>
    Function GetConstBoundaryPointsAsDataTable() As DataTable

        Dim datConstBoundaryPointsTable As New DataSetC.constellation_boundariesDataTable
        Dim datConstBoundaryPointsAdapter As New DataSetCTableAdapters.constellation_boundariesTableAdapter

        ' Fill data table
        datConstBoundaryPointsTable = datConstBoundaryPointsAdapter.GetData

        GetConstBoundaryPointsAsDataTable = datConstBoundaryPointsTable

    End Function

    ''' <summary>
    ''' Feeds GetAllConstellations, which copies code, name, span flag, mid point and plot
    ''' boundaries per row.
    ''' </summary>
    Function GetAllConstellationsAsDataTable() As DataTable

        Dim datConstellationsTable As New DataSetC.constellationsDataTable
        Dim datConstellationsAdapter As New DataSetCTableAdapters.constellationsTableAdapter

        ' Fill data table
        datConstellationsTable = datConstellationsAdapter.GetData

        GetAllConstellationsAsDataTable = datConstellationsTable

    End Function

    ''' <summary>
    ''' Looks up constellation rows by code through the adapter's GetDataByCode query.
    ''' </summary>
    Function GetConstellationsAsDataTableByCode(ByVal pConstCode As String) As DataTable

        Dim datConstellationsTable As New DataSetC.constellationsDataTable
        Dim datConstellationsAdapter As New DataSetCTableAdapters.constellationsTableAdapter

        ' Fill data table
        datConstellationsTable = datConstellationsAdapter.GetDataByCode(pConstCode)

        GetConstellationsAsDataTableByCode = datConstellationsTable

    End Function


    ''' <summary>
    ''' True selects the adapter's GetMyLocations query and False the full cities table; both fill
    ''' the same cities table type.
    ''' </summary>
    Function GetAllLocationsAsDataTable(ByVal pMyLocations As Boolean) As DataTable

        Dim datCitiesTable As New DataSetC.citiesDataTable
        Dim datCitiesAdapter As New DataSetCTableAdapters.citiesTableAdapter

        ' Fill data table
        If pMyLocations Then
            datCitiesTable = datCitiesAdapter.GetMyLocations
        Else
            datCitiesTable = datCitiesAdapter.GetData
        End If

        GetAllLocationsAsDataTable = datCitiesTable

    End Function

    Function GetAllLunarEclipsesAsDataTable() As DataTable

        Dim datTable As New DataSetC.lunar_eclipsesDataTable
        Dim datAdapter As New DataSetCTableAdapters.lunar_eclipsesTableAdapter

        ' Fill data table
        datTable = datAdapter.GetData

        GetAllLunarEclipsesAsDataTable = datTable

    End Function

    Function GetAllSolarEclipsesAsDataTable() As DataTable

        Dim datTable As New DataSetC.solar_eclipsesDataTable
        Dim datAdapter As New DataSetCTableAdapters.solar_eclipsesTableAdapter

        ' Fill data table
        datTable = datAdapter.GetData

        GetAllSolarEclipsesAsDataTable = datTable

    End Function

    Function GetAllPlanetEventsAsDataTable() As DataTable

        Dim datTable As New DataSetC.planet_eventsDataTable
        Dim datAdapter As New DataSetCTableAdapters.planet_eventsTableAdapter

        ' Fill data table
        datTable = datAdapter.GetData

        GetAllPlanetEventsAsDataTable = datTable

    End Function

    ''' <summary>
    ''' pIncludeMoon True runs the unfiltered query; False runs GetDataExcludingMoon instead.
    ''' </summary>
    Function GetAllPlanetsAsDataTable(ByVal pIncludeMoon As Boolean) As DataTable

        Dim datPlanetsTable As New DataSetC.planetsDataTable
        Dim datPlanetsAdapter As New DataSetCTableAdapters.planetsTableAdapter

        ' Fill data table
        If pIncludeMoon Then
            datPlanetsTable = datPlanetsAdapter.GetData
        Else
            datPlanetsTable = datPlanetsAdapter.GetDataExcludingMoon
        End If

        GetAllPlanetsAsDataTable = datPlanetsTable

    End Function

    ''' <summary>
    ''' Full PPM table, read through the GetDataOrderByMag query rather than plain GetData.
    ''' </summary>
    Function GetAllPPMAsDataTable() As DataTable
        ''''''''''''''''''''''''''''''''''''''''''''
        ' Gets all records from ppm star table
        ''''''''''''''''''''''''''''''''''''''''''''
        Dim datPPMStarssTable As New DataSetC.ppm_starsDataTable
        Dim datPPMStarssAdapter As New DataSetCTableAdapters.ppm_starsTableAdapter

        ' Fill data table
        datPPMStarssTable = datPPMStarssAdapter.GetDataOrderByMag()

        GetAllPPMAsDataTable = datPPMStarssTable

    End Function

    ''' <summary>
    ''' Both bounds go to GetDataBetweenMags as given; whether each is inclusive is decided by that
    ''' query.
    ''' </summary>
    Function GetAllPPMBetweenMagsAsDataTable(ByVal pMinMag As Single, ByVal pMaxMag As Single) As DataTable
        ''''''''''''''''''''''''''''''''''''''''''''
        ' Gets all records from ppm star table
        ''''''''''''''''''''''''''''''''''''''''''''
        Dim datPPMStarssTable As New DataSetC.ppm_starsDataTable
        Dim datPPMStarssAdapter As New DataSetCTableAdapters.ppm_starsTableAdapter

        ' Fill data table
        datPPMStarssTable = datPPMStarssAdapter.GetDataBetweenMags(pMinMag, pMaxMag)

        GetAllPPMBetweenMagsAsDataTable = datPPMStarssTable

    End Function

    ''' <summary>
    ''' The Byte parameter keeps the limit within 0 to 255; SelectAllPPMStars calls this to fetch
    ''' its star rows.
    ''' </summary>
    Function GetPPMToMagAsDataTable(ByVal pMag As Byte) As DataTable
        ''''''''''''''''''''''''''''''''''''''''''''
        ' Gets all records from ppm star table
        ''''''''''''''''''''''''''''''''''''''''''''
        Dim datPPMStarssTable As New DataSetC.ppm_starsDataTable
        Dim datPPMStarssAdapter As New DataSetCTableAdapters.ppm_starsTableAdapter

        ' Fill data table
        datPPMStarssTable = datPPMStarssAdapter.GetDataLessThanMag(pMag)

        GetPPMToMagAsDataTable = datPPMStarssTable

    End Function

    ''' <summary>
    ''' Uses the same double_stars_best adapter and GetData query as
    ''' GetAllBestDoubleStarsAsDataTable; GetDoubleStars reads its rows through this one.
    ''' </summary>
    Function GetAllDoubleStarsAsDataTable() As DataTable
        ''''''''''''''''''''''''''''''''''''''''''''
        ' Gets all records from double stars table
        ''''''''''''''''''''''''''''''''''''''''''''
        Dim datDoubleStarsTable As New DataSetC.double_stars_bestDataTable
        Dim datDoubleStarsAdapter As New DataSetCTableAdapters.double_stars_bestTableAdapter

        ' Fill data table
        datDoubleStarsTable = datDoubleStarsAdapter.GetData

        GetAllDoubleStarsAsDataTable = datDoubleStarsTable

    End Function

    ''' <summary>
    ''' Reads from the AWBMyObjectsDataSet adapters rather than DataSetC; GetAllBestObjects is the
    ''' in-memory loader built on it.
    ''' </summary>
    Function GetAllBestObjectsAsDataTable() As DataTable
        ''''''''''''''''''''''''''''''''''''''''''''
        ' Gets all records from best objects
        ''''''''''''''''''''''''''''''''''''''''''''
        Dim datBestObjects As New AWBMyObjectsDataSet.best_objectsDataTable
        Dim datBestObjectsAdapter As New AWBMyObjectsDataSetTableAdapters.best_objectsTableAdapter

        ' Fill data table
        datBestObjects = datBestObjectsAdapter.GetData

        GetAllBestObjectsAsDataTable = datBestObjects

    End Function

    ''' <summary>
    ''' Selection order: a non-empty number wins, then a non-empty rating, and only when both are
    ''' empty is the whole ugc table returned. The number stays a String all the way to
    ''' GetDataByNbr.
    ''' </summary>
    Function GetAllUGCAsDataTable(ByVal pNbr As String, ByVal prating As String) As DataTable
        ''''''''''''''''''''''''''''''''''''''''''''
        'Get data on ugc objects
        ''''''''''''''''''''''''''''''''''''''''''''
        Dim datBestObjects As New DataSetC.ugcDataTable
        Dim datBestObjectsAdapter As New DataSetCTableAdapters.ugcTableAdapter

        ' Fill data table
        If pNbr <> "" Then
            datBestObjects = datBestObjectsAdapter.GetDataByNbr(pNbr)
        ElseIf prating <> "" Then
            datBestObjects = datBestObjectsAdapter.GetDataByRating(prating)
        Else
            datBestObjects = datBestObjectsAdapter.GetData
        End If

        GetAllUGCAsDataTable = datBestObjects

    End Function


    Function GetAllBestObjectsAsDataTableByConst(ByVal pConst As String) As DataTable
        ''''''''''''''''''''''''''''''''''''''''''''
        ' Gets all records from best objects
        ''''''''''''''''''''''''''''''''''''''''''''
        Dim datBestObjects As New AWBMyObjectsDataSet.best_objectsDataTable
        Dim datBestObjectsAdapter As New AWBMyObjectsDataSetTableAdapters.best_objectsTableAdapter

        ' Fill data table
        datBestObjects = datBestObjectsAdapter.GetDataByConstCode(pConst)

        GetAllBestObjectsAsDataTableByConst = datBestObjects

    End Function

    ''' <summary>
    ''' Variable-star rows for one constellation code, passed to the adapter unchanged.
    ''' </summary>
    Function GetAllGCVSasDataTableByConst(ByVal pConst As String) As DataTable
        ''''''''''''''''''''''''''''''''''''''''''''
        ' Gets all records from gcvs stars table
        ''''''''''''''''''''''''''''''''''''''''''''
        Dim datFile As New DataSetC.gcvs_starsDataTable
        Dim datAdapter As New DataSetCTableAdapters.gcvs_starsTableAdapter

        ' Fill data table
        datFile = datAdapter.GetDataByConstCode(pConst)

        GetAllGCVSasDataTableByConst = datFile

    End Function

    Function GetAllGCVSasDataTable() As DataTable
        ''''''''''''''''''''''''''''''''''''''''''''
        ' Gets all records from gcvs stars table
        ''''''''''''''''''''''''''''''''''''''''''''
        Dim datFile As New DataSetC.gcvs_starsDataTable
        Dim datAdapter As New DataSetCTableAdapters.gcvs_starsTableAdapter

        ' Fill data table
        datFile = datAdapter.GetData

        GetAllGCVSasDataTable = datFile

    End Function

    ''' <summary>
    ''' Source for the NGCTypes array filled in GetAllNGCTypesDescriptions.
    ''' </summary>
    Function GetAllNGCTypesDescriptionsAsDataTable() As DataTable
        ' ************************************************************************
        ' Gets all NGC object types
        ' ************************************************************************
        Dim datAllTypeNGC As New DataSetC.ngc_typesDataTable
        Dim datAllTypeNGCAdapter As New DataSetCTableAdapters.ngc_typesTableAdapter

        ' Fill data table
        datAllTypeNGC = datAllTypeNGCAdapter.GetData

        GetAllNGCTypesDescriptionsAsDataTable = datAllTypeNGC

    End Function

    ''' <summary>
    ''' Source for the NGCDescriptions array filled in GetAllNGCTypesDescriptions.
    ''' </summary>
    Function GetAllNGCDescriptionsAsDataTable() As DataTable
        ' ************************************************************************
        ' Gets all NGC object descriptions
        ' ************************************************************************
        Dim datAllNGCDtaTable As New DataSetC.ngc_descriptionsDataTable
        Dim datAllNGCAdapter As New DataSetCTableAdapters.ngc_descriptionsTableAdapter

        ' Fill data table
        datAllNGCDtaTable = datAllNGCAdapter.GetData

        GetAllNGCDescriptionsAsDataTable = datAllNGCDtaTable

    End Function

    ''' <summary>
    ''' Reads the ngc2000 table from DataSetNGC, a separate dataset from DataSetC; GetAllNGC loads
    ''' it into globalVars.NGC.pos.
    ''' </summary>
    Function GetAllNGCAsDataTable() As DataTable
        ' ************************************************************************
        ' Gets all NGC objects
        ' ************************************************************************
        Dim datAllNGC As New DataSetNGC.ngc2000DataTable
        Dim datAllNGCAdapter As New DataSetNGCTableAdapters.ngc2000TableAdapter

        ' Fill data table
        datAllNGC = datAllNGCAdapter.GetData

        GetAllNGCAsDataTable = datAllNGC

    End Function
    ''' <summary>
    ''' The NGC number is passed as a String, unlike the Integer numbers used for messier and
    ''' caldwell lookups.
    ''' </summary>
    Function getAllNGCAsDataTableByNbr(ByVal p_nbr As String) As DataTable
        ''''''''''''''''''''''''''''''''''''''''''''
        ' Gets all records from ngc objects table
        ''''''''''''''''''''''''''''''''''''''''''''
        Dim datNgcTable As New DataSetNGC.ngc2000DataTable
        Dim datNgcAdapter As New DataSetNGCTableAdapters.ngc2000TableAdapter

        ' Fill data table
        datNgcTable = datNgcAdapter.GetDataByNbr(p_nbr)

        getAllNGCAsDataTableByNbr = datNgcTable

    End Function

    Function getAllNGCAsDataTableByConst(ByVal p_const As String) As DataTable
        ''''''''''''''''''''''''''''''''''''''''''''
        ' Gets all records from ngc objects table
        ''''''''''''''''''''''''''''''''''''''''''''
        Dim datNgcTable As New DataSetNGC.ngc2000DataTable
        Dim datNgcAdapter As New DataSetNGCTableAdapters.ngc2000TableAdapter

        Dim const_code As String = p_const

        ' Only the constellation filter is supplied to GetDataByTypeAndConstCode, and an empty
        ' code becomes '%' so that every constellation matches.
        If const_code = "" Then const_code = "%"

        ' Fill data table
        datNgcTable = datNgcAdapter.GetDataByTypeAndConstCode(const_code)

        getAllNGCAsDataTableByConst = datNgcTable

    End Function

    Function GetAllLX200StarsAsDataTable() As DataTable
        ''''''''''''''''''''''''''''''''''''''''''''
        ' Gets all records from LX200 stars table
        ''''''''''''''''''''''''''''''''''''''''''''
        Dim datLX200StarsTable As New DataSetC.lx200_starsDataTable
        Dim datLX200StarsAdapter As New DataSetCTableAdapters.lx200_starsTableAdapter

        ' Fill data table
        datLX200StarsTable = datLX200StarsAdapter.GetData

        GetAllLX200StarsAsDataTable = datLX200StarsTable

    End Function

    ''' <summary>
    ''' Reads the gcvs_stars table through GetDataLessThanMag; GetBestVariableStars passes
    ''' My.Settings.GCVSMag here.
    ''' </summary>
    Function GetAllVariableStarsAsDataTable(ByVal pMaxMag As Integer) As DataTable
        ''''''''''''''''''''''''''''''''''''''''''''
        ' Gets all records from variable stars table
        ''''''''''''''''''''''''''''''''''''''''''''
        Dim datVariableStarsTable As New DataSetC.gcvs_starsDataTable
        Dim datVariableStarsAdapter As New DataSetCTableAdapters.gcvs_starsTableAdapter

        ' Fill data table
        datVariableStarsTable = datVariableStarsAdapter.GetDataLessThanMag(pMaxMag)

        GetAllVariableStarsAsDataTable = datVariableStarsTable

    End Function

    ''' <summary>
    ''' Copies every caldwell row into caldwell(1..n) and records n in CaldwellNbrLoaded. The array
    ''' is not resized here, so it must already have at least as many slots as the table has rows.
    ''' </summary>
    Public Sub GetAllCaldwell()
        Dim dt As DataTable
        Dim i As Integer
        Dim size As String = ""
        Dim comments As String = ""

        ' Once the flag is set, later calls return without touching the database, so changes to
        ' the table are not seen until the flag is cleared.
        If caldwellLoaded = True Then Exit Sub

        'Select All Caldwell objects

        dt = getAllCaldwellAsDataTable()
        i = 1

        For Each row As DataRow In dt.Rows

            caldwell(i).no = row.Item("Nbr")
            caldwell(i).Typ = row.Item("type")
            caldwell(i).const_code = row.Item("const")
            caldwell(i).Mag = row.Item("magnitude")

            ' A null size is shown as NA, and a null comment becomes a single space so that the
            ' test before the append can recognise it and skip it.
            If IsDBNull(row.Item("how_big")) Then
                size = "NA"
            Else
                size = row.Item("how_big")
            End If

            If IsDBNull(row.Item("comments")) Then
                comments = " "
            Else
                comments = row.Item("comments")
            End If

            ' RA is read as hours plus fractional minutes: the minutes are multiplied by 60 and
            ' passed as the third argument with 0 as the second, so 5 h 34.5 min becomes
            ' HMStoDecimal(5, 0, 2070). Declination passes degrees and minutes, and no dec_sign
            ' column is read.
            HMStoDecimal(row.Item("ra_hrs"), 0, row.Item("ra_mins") * 60, caldwell(i).Ra)
            HMStoDecimal(row.Item("dec_degs"), row.Item("dec_mins"), 0, caldwell(i).Dec)
            ' Example: type T, magnitude 6.5 and a null size give "Type: T,  Mag: 6.5,  Size: NA";
            ' a real comment is then appended after ",  ".
            caldwell(i).desc = "Type: " & caldwell(i).Typ & ",  Mag: " & caldwell(i).Mag.ToString & ",  Size: " & size
            If comments <> " " And comments <> "" Then caldwell(i).desc = caldwell(i).desc & ",  " & comments

            i = i + 1
        Next row
        ' i ends one past the last written index, so i - 1 is the row count, which is 0 for an
        ' empty table.
        CaldwellNbrLoaded = i - 1
        caldwellLoaded = True
    End Sub


    ''' <summary>
    ''' Fills constellations(1..n) and sets totalConst = n. The Short counter keeps the row count
    ''' under 32767, and the array is not resized here, so it must already be large enough.
    ''' </summary>
    Public Sub GetAllConstellations()
        Dim dt As DataTable, row As DataRow
        Dim i As Short

        ' Once constLoaded is set, GetConstBoundaryPoints can call this freely without a second
        ' database read.
        If constLoaded = True Then Exit Sub

        'Select All Constellations

        dt = GetAllConstellationsAsDataTable()
        i = 1

        For Each row In dt.Rows
            constellations(i).code = row("code")
            constellations(i).Name = UtlInitCap(row("name"))
            constellations(i).Span0Hr = row("span_ra_0hr_yn")
            constellations(i).MidRA = row("ra_mid_point")
            constellations(i).MidDec = row("dec_mid_point")
            constellations(i).plot_ra_min = row("ra_min_boundary")
            constellations(i).plot_ra_max = row("ra_max_boundary")
            constellations(i).plot_dec_min = row("dec_min_boundary")
            constellations(i).plot_dec_max = row("dec_max_boundary")
            i = i + 1
        Next

        ' totalConst is the bound that GetConstBoundaryPoints loops to when it looks up
        ' span_0hr_yn.
        totalConst = i - 1
        constLoaded = True
    End Sub

    Sub GetAllDeepSkyObjectCodes()
        '*********************************************************************************************
        ' loads deep sky object types from the database to array
        '*********************************************************************************************
        Dim dt As DataTable, row As DataRow
        Dim i As Short

        If deepSkyObjectTypeLoaded Then Return

        dt = GetAllDeepSkyObjectCodesAsDataTable()
        ' ReDim without Preserve discards any earlier contents and gives indices 0 to 100 with no
        ' growth step, so at most 100 type rows fit starting from index 1.
        ReDim deepSkyObjects(100)
        i = 1
        For Each row In dt.Rows
            deepSkyObjects(i).code = row("type")
            deepSkyObjects(i).Description = UtlInitCap(row("description"))
            i = i + 1
        Next
        deepSkyObjectTypeNbr = i - 1
        ' Trimmed to i, one past the last filled index, so one empty slot remains beyond
        ' deepSkyObjectTypeNbr.
        ReDim Preserve deepSkyObjects(i)
        deepSkyObjectTypeLoaded = True

    End Sub

    ''' <summary>
    ''' Builds ConstBoundaryPoints(1..n), giving each point a per-constellation sequence number and
    ''' copying that constellation's span-0h flag onto it.
    ''' </summary>
    Public Sub GetConstBoundaryPoints()
        '*********************************************************************************************
        '  loads Constellation boundaries from database to array
        '*********************************************************************************************
        Dim dt As DataTable, row As DataRow
        Dim totalPts, currentPt, seqNo As Integer
        Dim countr As Integer
        Dim constCode, lastConst As String


        'check to see if the boundary points are loaded
        If ConstBoundaryPointsLoaded Then Exit Sub

        'If not load constellation database table
        GetAllConstellations()

        'Select All Constellation Boundary Figures from the constellation boundary database table
        dt = GetConstBoundaryPointsAsDataTable()

        'loop until end of DT is reached, get values for a figure and put in array

        currentPt = 1
        ' Starts with indices 0 to 1000 and grows by 1000 whenever currentPt reaches the upper
        ' bound.
        totalPts = 1000
        ReDim ConstBoundaryPoints(totalPts)
        lastConst = ""

        For Each row In dt.Rows
            constCode = row("const_code")
            ' seq restarts at 1 whenever const_code differs from the previous row, so rows must
            ' arrive grouped by constellation. For example, codes A, A, B, A get seq 1, 2, 1, 1.
            If constCode <> lastConst Then
                lastConst = constCode
                seqNo = 1
            Else
                seqNo = seqNo + 1
            End If
            ConstBoundaryPoints(currentPt).const_code = constCode
            ConstBoundaryPoints(currentPt).Ra = row("ra")
            ConstBoundaryPoints(currentPt).Dec = row("dec")
            ConstBoundaryPoints(currentPt).seq = seqNo

            'get the 0hr yn field from the const array
            For countr = 1 To totalConst
                ' Linear scan of all totalConst constellations for every point. If no code
                ' matches, span_0hr_yn keeps its default, and if several match, the last one wins.
                If constellations(countr).code = ConstBoundaryPoints(currentPt).const_code Then
                    ConstBoundaryPoints(currentPt).span_0hr_yn = constellations(countr).Span0Hr
                End If
            Next

            currentPt = currentPt + 1
            ' Growth happens before the next write: with totalPts at 1000, writing point 999 moves
            ' currentPt to 1000, which raises the bound to 2000.
            If currentPt = totalPts Then
                totalPts = totalPts + 1000
                ReDim Preserve ConstBoundaryPoints(totalPts)
            End If

        Next

        TotalBoundaryPts = currentPt - 1
        ConstBoundaryPointsLoaded = True
        ' Trims to currentPt, keeping one spare slot past TotalBoundaryPts.
        ReDim Preserve ConstBoundaryPoints(currentPt)

    End Sub


    ''' <summary>
    ''' Fills constFigure(1..n) and sets totalConstFigPts = n; seq is taken from each row rather
    ''' than computed as in GetConstBoundaryPoints.
    ''' </summary>
    Public Sub GetAllConstellationShapes()
        '*********************************************************************************************
        '  loads constellation figures from database to array
        '*********************************************************************************************
        Dim dt As DataTable, row As DataRow
        Dim totalPts, currentPt As Integer

        'check to see if the constellation figures are loaded
        If constFigPtsLoaded = True Then Exit Sub

        'Select All Constellation Figures from the constellation shape database table
        dt = GetAllConstellationShapesAsDataTable()

        'loop until end of DT is reached, get values for a figure and put in array

        currentPt = 1
        totalPts = 1000
        ReDim constFigure(totalPts)

        For Each row In dt.Rows
            constFigure(currentPt).ConstCode = row("const_code")
            constFigure(currentPt).seq = row("seq")
            constFigure(currentPt).Ra = row("ra")
            constFigure(currentPt).Dec = row("dec")

            currentPt = currentPt + 1
            ' Same chunked growth as the boundary loader: the bound rises by 1000 when currentPt
            ' reaches it.
            If currentPt = totalPts Then
                totalPts = totalPts + 1000
                ReDim Preserve constFigure(totalPts)
            End If
        Next

        totalConstFigPts = currentPt - 1
        constFigPtsLoaded = True
        ' totalConstFigPts + 1 equals currentPt, so this array also keeps one spare slot.
        ReDim Preserve constFigure(totalConstFigPts + 1)

    End Sub

    ''' <summary>
    ''' Fills messier(1..n) from the messier table; like GetAllCaldwell, it writes without resizing,
    ''' so the array must already be large enough.
    ''' </summary>
    Public Sub getAllMessier()
        Dim dt As New DataTable
        Dim i As Integer
        Dim size As String = ""
        Dim comments As String = ""

        If messierLoaded = True Then Exit Sub

        'Select All Messier objects

        dt = getAllMessierAsDataTable()
        i = 1

        For Each row As DataRow In dt.Rows
            messier(i).no = row.Item("nbr")
            messier(i).Typ = row.Item("type")
            messier(i).const_code = row.Item("const_code")
            messier(i).Mag = row.Item("magnitude")

            ' A null size is shown as NA in the description.
            If IsDBNull(row.Item("how_big")) Then
                size = "NA"
            Else
                size = row.Item("how_big")
            End If

            comments = row.Item("comments")

            ' Same RA and Dec conversion as GetAllCaldwell: fractional RA minutes are scaled by 60
            ' into the third argument, and declination has no separate sign column.
            HMStoDecimal(row.Item("ra_hrs"), 0, row.Item("ra_mins") * 60, messier(i).Ra)
            HMStoDecimal(row.Item("dec_degs"), row.Item("dec_mins"), 0, messier(i).Dec)
            ' The ".0" format keeps one decimal and drops a leading zero, so 5 gives "5.0" and 0.4
            ' gives ".4". Unlike the caldwell text, there is no space after each colon.
            messier(i).desc = "Type:" & messier(i).Typ & ",  Mag:" & messier(i).Mag.ToString(".0") & ",  Size:" & size
            ' Only an empty comment string is left out of the description.
            If comments <> "" Then messier(i).desc = messier(i).desc & ",  " & comments
            i = i + 1
        Next

        messierLoaded = True

    End Sub

    ''' <summary>
    ''' A load made with a limit at least as high as the one requested is reused. After loading to
    ''' 8, a request for 6 returns at once, while a request for 9 reloads the whole array.
    ''' </summary>
    Public Sub GetAllStarsToMagLimit(ByVal pMagLimit As Byte)
        '*********************************************************************************
        ' Check if data has already been loaded, if not call sub to load data
        '*********************************************************************************
        ' check if data is currently loaded
        If stars.StarsLoaded = True And stars.MagLimitLoaded >= pMagLimit Then Return

        ' data not loaded or current load is not for the current mag limit
        ' call load sub
        SelectAllPPMStars(pMagLimit)

    End Sub

    ''' <summary>
    ''' Replaces stars.pos with rows from GetPPMToMagAsDataTable, converting RA to hours and
    ''' deriving a sign character from the declination.
    ''' </summary>
    Private Sub SelectAllPPMStars(ByVal pMagLimit As Byte)
        Dim dt As DataTable
        Dim i As Integer = 1
        Dim limit As Integer
        Dim magnitude As Double
        'get the data
        dt = GetPPMToMagAsDataTable(pMagLimit)

        ' Starts with indices 0 to 10000 and grows by 5000 when i reaches the bound; the ReDim
        ' without Preserve drops any earlier load.
        limit = 10000
        ReDim stars.pos(limit)

        magnitude = 0

        For Each row As DataRow In dt.Rows
            ' The test uses the magnitude of the previously stored star, starting from 0, so the
            ' first row above the limit is still stored and every row after it is skipped. With
            ' limit 6 and vmags 5.8, 6.2, 5.9 in that order, the first two are stored and the
            ' third is not.
            If magnitude <= pMagLimit Then
                stars.pos(i).PPM = row("id")
                ' Appending "" turns a DBNull column into an empty string before it is stored.
                stars.pos(i).Name = row("star_name") & ""
                stars.pos(i).SpectralType = row("spectral_type") & ""
                ' ra is divided by 15 to turn degrees into hours, since 360 degrees make 24 hours;
                ' 90 becomes 6.
                stars.pos(i).Ra = row("ra") / 15
                stars.pos(i).Dec = row("dec")
                ' DecSign is derived from the value itself, and zero counts as "+".
                If stars.pos(i).Dec < 0 Then
                    stars.pos(i).DecSign = "-"
                Else
                    stars.pos(i).DecSign = "+"
                End If
                stars.pos(i).Notes = row("notes") & ""
                stars.pos(i).MagVisual = row("vmag")

                magnitude = stars.pos(i).MagVisual

                i = i + 1
                If i = limit Then
                    limit = limit + 5000
                    ReDim Preserve stars.pos(limit)
                End If
            End If
        Next

        ' Set field that indicates if stars are loaded in memory
        'and set the maximum mag for the load

        stars.StarsLoaded = True
        ' TotalStars is the number of stored rows. The final ReDim trims the array to exactly
        ' 1..TotalStars with index 0 unused, and MagLimitLoaded records the limit for
        ' GetAllStarsToMagLimit.
        stars.TotalStars = i - 1
        stars.MagLimitLoaded = pMagLimit
        ReDim Preserve stars.pos(stars.TotalStars)

    End Sub


    ''' <summary>
    ''' Fills doubleStars(1..n) from the rows of GetAllDoubleStarsAsDataTable and stores n in
    ''' doubleStarsTotal.
    ''' </summary>
    Public Sub GetDoubleStars()
        Dim dt As DataTable
        Dim i, limit As Integer

        If doubleStarsLoaded Then Return

        'Select All double stars

        dt = GetAllDoubleStarsAsDataTable()
        i = 1

        limit = 1000
        ' Starts with indices 0 to 1000 and grows by 1000 when i reaches the bound.
        ReDim doubleStars(limit)

        For Each row As DataRow In dt.Rows
            doubleStars(i).ObjectName = row("object")
            doubleStars(i).ConstCode = row("const_code")
            doubleStars(i).SAONbr = row("sao_nbr")
            doubleStars(i).Name = row("name")
            ' Both RA and Dec pass whole units plus minutes with 0 as the third argument, unlike
            ' the messier RA, which is scaled into the third argument.
            HMStoDecimal(row("ra_hrs"), row("ra_mins"), 0, doubleStars(i).Ra)
            HMStoDecimal(row("dec_degs"), row("dec_mins"), 0, doubleStars(i).Dec)
            ' Declination is held unsigned in the table; a "-" in dec_sign negates the converted
            ' value, so 20 degrees 30 minutes with sign "-" ends up negative.
            If row("dec_sign") = "-" Then doubleStars(i).Dec = -doubleStars(i).Dec
            doubleStars(i).DecSign = row("dec_sign")
            ' A null separation is stored as 0, so later code cannot tell a missing value from a
            ' real 0.
            If IsDBNull(row("separation")) Then
                doubleStars(i).Separation = 0
            Else
                doubleStars(i).Separation = row("separation")
            End If
            doubleStars(i).MagComponent1 = row("mag1")
            doubleStars(i).MagComponent2 = row("mag2")
            doubleStars(i).Notes = row("notes") & ""
            i = i + 1
            If i = limit Then
                limit = limit + 1000
                ReDim Preserve doubleStars(limit)
            End If
        Next

        doubleStarsTotal = i - 1
        doubleStarsLoaded = True

        ' Trimmed to exactly doubleStarsTotal, with no spare slot.
        ReDim Preserve doubleStars(doubleStarsTotal)

    End Sub

    ''' <summary>
    ''' Fills bestObjects(1..n); magnitudes and separation are kept as strings, and RA and Dec are
    ''' converted to decimal.
    ''' </summary>
    Public Sub GetAllBestObjects()
        Dim dt As DataTable
        Dim i, limit As Integer
        ' The RA and Dec parts are held in Long, so a fractional value read from the row is
        ' rounded to a whole number before conversion.
        Dim radegrees As Long
        Dim ramins As Long
        Dim decdegrees As Long
        Dim decmins As Long

        If bestObjectsLoaded Then Return

        'Select All best objects

        dt = GetAllBestObjectsAsDataTable()

        i = 1
        limit = 1000
        ReDim bestObjects(limit)

        For Each row As DataRow In dt.Rows
            bestObjects(i).Name = row("name")
            bestObjects(i).ConstCode = row("const_code")
            bestObjects(i).lx200_keypad = row("lx200_keypad")
            ' Appending "" turns DBNull into "", which the magnitude default below relies on.
            bestObjects(i).MagPrimary = row("primary_mag") & ""
            bestObjects(i).MagSecondary = row("secondary_mag") & ""
            bestObjects(i).Separation = row("separation") & ""
            bestObjects(i).Typ = row("type")

            radegrees = row("ra_hours")
            ramins = row("ra_mins")
            HMStoDecimal(radegrees, ramins, 0, bestObjects(i).Ra)
            decdegrees = row("dec_degrees")
            decmins = row("dec_mins")
            HMStoDecimal(decdegrees, decmins, 0, bestObjects(i).Dec)
            ' An empty primary magnitude becomes the string "10"; the dec_sign negation that
            ' follows works as in GetDoubleStars.
            If bestObjects(i).MagPrimary = "" Then bestObjects(i).MagPrimary = "10"
            ' Adjusts the declination for the correct sign
            If row("dec_sign") = "-" Then bestObjects(i).Dec = -bestObjects(i).Dec

            bestObjects(i).desc = row("description")

            i = i + 1
            If i = limit Then
                limit = limit + 1000
                ReDim Preserve bestObjects(limit)
            End If
        Next

        bestObjectsTotal = i - 1
        bestObjectsLoaded = True

        ' Trimmed to exactly bestObjectsTotal.
        ReDim Preserve bestObjects(bestObjectsTotal)

    End Sub

    ''' <summary>
    ''' Loads two independent arrays, each under its own flag, so a call where only one is already
    ''' loaded fills just the other.
    ''' </summary>
    Sub GetAllNGCTypesDescriptions()
        ' *************************************************************************************************
        ' Read database table to an array
        ' *************************************************************************************************
        Dim dt As DataTable
        Dim row As DataRow
        Dim i As Integer
        Dim limit As Integer

        If NGCTypeLoaded = False Then
            dt = GetAllNGCTypesDescriptionsAsDataTable()
            i = 1
            limit = 1000
            ReDim NGCTypes(limit)

            For Each row In dt.Rows
                NGCTypes(i).code = row("code")
                NGCTypes(i).Description = row("description")
                i = i + 1
                If i = limit Then
                    limit = limit + 1000
                    ReDim Preserve NGCTypes(limit)
                End If
            Next

            ' NGCTypes is then trimmed to i, leaving one spare slot past totalNGCType;
            ' NGCDescriptions below is trimmed the same way.
            totalNGCType = i - 1
            ReDim Preserve NGCTypes(i)
            NGCTypeLoaded = True
        End If

        If NGCDescripLoaded = False Then
            dt = GetAllNGCDescriptionsAsDataTable()
            i = 1
            limit = 1000
            ReDim NGCDescriptions(limit)

            For Each row In dt.Rows
                NGCDescriptions(i).code = row("code")
                NGCDescriptions(i).meaning = row("meaning")
                i = i + 1
                If i = limit Then
                    limit = limit + 1000
                    ReDim Preserve NGCDescriptions(limit)
                End If
            Next

            totalNGCDescrip = i - 1
            NGCDescripLoaded = True
            ReDim Preserve NGCDescriptions(i)
        End If

    End Sub

    ''' <summary>
    ''' Fills globalVars.NGC.pos(1..n), replacing null type, magnitude type, diameter, description
    ''' and scale columns with defaults, and builds a display string for each object.
    ''' </summary>
    Public Sub GetAllNGC()
        '*********************************************************************************************
        '  loads NGC from the database to array
        '*********************************************************************************************
        Dim dt As DataTable
        Dim i, limit As Integer
        Dim radegrees As Long
        Dim ramins As Double
        Dim decdegrees As Long
        Dim decmins As Long

        ' The loaded flag sits on globalVars.NGC itself, beside the array and its Total.
        If globalVars.NGC.NGCLoaded Then Return

        'Select All NGC Objects

        dt = GetAllNGCAsDataTable()

        i = 1
        limit = 1000
        ReDim globalVars.NGC.pos(limit)

        For Each row As DataRow In dt.Rows
            globalVars.NGC.pos(i).no = row("id")
            globalVars.NGC.pos(i).NGCorIC = row("ic_or_ngc")
            globalVars.NGC.pos(i).ConstCode = row("const_code")
            ' Null type and mag_type become "Unknown", and numeric nulls below become 0.
            If IsDBNull(row("type")) Then
                globalVars.NGC.pos(i).Typ = "Unknown"
            Else
                globalVars.NGC.pos(i).Typ = row("type").ToString
            End If
            globalVars.NGC.pos(i).Magnitude = row("magnitude")

            ' Set "Unknown" when the magnitude type is missing
            If IsDBNull(row("mag_type")) Then
                globalVars.NGC.pos(i).MagAndType = "Unknown"
            Else
                globalVars.NGC.pos(i).MagAndType = row("mag_type").ToString
            End If

            If IsDBNull(row("diameter")) Then
                globalVars.NGC.pos(i).Diam = 0
            Else
                globalVars.NGC.pos(i).Diam = row("diameter")
            End If

            ' ramins is a Double here, so fractional minutes survive; as with messier, they are
            ' scaled by 60 into the third argument. 12 h 30.5 min passes (12, 0, 1830).
            radegrees = row("ra_hrs")
            ramins = row("ra_mins")
            HMStoDecimal(radegrees, 0, ramins * 60, globalVars.NGC.pos(i).Ra)

            decdegrees = row("dec_degs")
            decmins = row("dec_mins")
            HMStoDecimal(decdegrees, decmins, 0, globalVars.NGC.pos(i).Dec)

            ' A null description is stored as a single space, which still appears at the end of
            ' ExpandedDesc.
            If IsDBNull(row("description")) Then
                globalVars.NGC.pos(i).desc = " "
            Else
                globalVars.NGC.pos(i).desc = row("description")
            End If

            If IsDBNull(row("brightness_scale")) Then
                globalVars.NGC.pos(i).BrightnessScale = 0
            Else
                globalVars.NGC.pos(i).BrightnessScale = row("brightness_scale")
            End If

            If IsDBNull(row("size_scale")) Then
                globalVars.NGC.pos(i).SizeScale = 0
            Else
                globalVars.NGC.pos(i).SizeScale = row("size_scale")
            End If

            ' Example: type Unknown, magnitude 11.2, null diameter and null description give
            ' "Type:Unknown, Mag:11.2, Size:0.0,  ", since "#0.0" and "##0.0" always show one
            ' decimal.
            globalVars.NGC.pos(i).ExpandedDesc = "Type:" & globalVars.NGC.pos(i).Typ & ", Mag:" & Format(globalVars.NGC.pos(i).Magnitude, "#0.0") & ", Size:" & Format(globalVars.NGC.pos(i).Diam, "##0.0") & ", " & globalVars.NGC.pos(i).desc
            i = i + 1


            ' Same 1000-slot growth step as the other loaders.
            If i = limit Then
                limit = limit + 1000
                ReDim Preserve globalVars.NGC.pos(limit)
            End If

        Next

        globalVars.NGC.Total = i - 1
        ' This trims to i, leaving one spare slot past globalVars.NGC.Total.
        ReDim Preserve globalVars.NGC.pos(i)
        globalVars.NGC.NGCLoaded = True

    End Sub

    ''' <summary>
    ''' Fills LX200Stars(1..n) and sets totalLX200Stars = n, with a display name built from name and
    ''' star number.
    ''' </summary>
    Public Sub GetAllLX200Stars()
        '*********************************************************************************************
        '  loads LX200 stars from the database to array
        '*********************************************************************************************
        Dim dt As DataTable
        Dim row As DataRow
        Dim i, limit As Integer

        If LX200StarsLoaded Then Return

        'Select All LX200 stars

        dt = GetAllLX200StarsAsDataTable()

        i = 1
        limit = 1000
        ReDim LX200Stars(limit)

        For Each row In dt.Rows
            ' RA uses the scaled-minutes form, Dec uses degrees and minutes, and a dec_sign of "-"
            ' negates the result.
            HMStoDecimal(row("ra_hrs"), 0, row("ra_mins") * 60, LX200Stars(i).Ra)
            HMStoDecimal(row("dec_degs"), row("dec_mins"), 0, LX200Stars(i).Dec)
            If row("dec_sign") = "-" Then LX200Stars(i).Dec = -LX200Stars(i).Dec
            LX200Stars(i).Mag = row("mag")
            LX200Stars(i).nbr = row("star_nbr")
            ' An align_yn of 1 maps to True; any other value, such as 0, maps to False.
            If row("align_yn") = 1 Then
                LX200Stars(i).align = True
            Else
                LX200Stars(i).align = False
            End If
            If IsDBNull(row("const_code")) Then
                LX200Stars(i).const_code = ""
            Else
                LX200Stars(i).const_code = row("const_code")
            End If
            ' When the name is empty or null (appending "" turns DBNull into ""), the star number
            ' is shown alone; otherwise the result is "name (number)", for example "Alpha (42)".
            If row("name") & "" = "" Then
                LX200Stars(i).Name = row("star_nbr")
            Else
                LX200Stars(i).Name = row("name") & " (" & row("star_nbr") & ")"
            End If

            i = i + 1

            If i = limit Then
                limit = limit + 1000
                ReDim Preserve LX200Stars(limit)
            End If
        Next

        totalLX200Stars = i - 1
        ' Trimmed to i, leaving one spare slot past totalLX200Stars.
        ReDim Preserve LX200Stars(i)
        LX200StarsLoaded = True

    End Sub

    ''' <summary>
    ''' Keeps only those variable stars whose range between min_mag and max_mag reaches
    ''' My.Settings.GCVSAmplitude, packing them from index 0.
    ''' </summary>
    Public Sub GetBestVariableStars()
        Dim dt As DataTable
        ' Short counters cap the index at 32767.
        Dim i, limit As Short
        Dim starName As String = ""

        If variableStars.StarsLoaded = True Then Exit Sub

        ' get all the variable stars that meet the criteria in the table
        dt = GetAllVariableStarsAsDataTable(My.Settings.GCVSMag)
        ' set the limit of 800 stars
        limit = 800
        ReDim variableStars.pos(limit)

        ' Unlike the other loaders, this one starts at index 0.
        i = 0

        For Each row As DataRow In dt.Rows
            variableStars.pos(i).Name = row("nbr").ToString & " " & row("name")

            ' RA here uses the hours, minutes and seconds columns directly.
            HMStoDecimal(row("ra_hrs"), row("ra_mins"), row("ra_secs"), variableStars.pos(i).Ra)
            HMStoDecimal(row("dec_degs"), row("dec_mins"), 0, variableStars.pos(i).Dec)
            variableStars.pos(i).DecSign = row("dec_sign")
            If variableStars.pos(i).DecSign = "-" Then
                variableStars.pos(i).Dec = -variableStars.pos(i).Dec
            End If
            variableStars.pos(i).MagVisual = row("min_mag")
            variableStars.pos(i).MagVisualMax = row("max_mag")

            'Test for amplitude  
            If variableStars.pos(i).MagVisual - variableStars.pos(i).MagVisualMax >= My.Settings.GCVSAmplitude Then
                ' Each row is written into slot i, but i only advances when min_mag minus max_mag
                ' is at least the setting, so a rejected row is overwritten by the next one. With
                ' min 9.5, max 6.0 and a setting of 2, the amplitude of 3.5 keeps the star.
                i = i + 1
            End If

            ' Grows by 200 slots when i reaches the bound.
            If i = limit Then
                limit = limit + 200
                ReDim Preserve variableStars.pos(limit)
            End If

        Next

        ' TotalStars equals i, the count of kept stars in slots 0 to i-1; the trim also keeps slot
        ' i.
        ReDim Preserve variableStars.pos(i)
        variableStars.TotalStars = i
        variableStars.StarsLoaded = True

    End Sub

    Public Function getAllFileManagerAsDataTable() As DataTable
        ''''''''''''''''''''''''''''''''''''''''''''
        'Gets all records from file manager
        ''''''''''''''''''''''''''''''''''''''''''''
        Dim datFMTable As New DataSetC.filemanagerDataTable
        Dim datFMAdapter As New DataSetCTableAdapters.filemanagerTableAdapter

        ' Fill data table
        datFMTable = datFMAdapter.GetData

        getAllFileManagerAsDataTable = datFMTable

    End Function

    ''' <summary>
    ''' Returns the observation agenda adapter's CountAll result as an Integer.
    ''' </summary>
    Public Function getTotalAgendaRecords() As Integer
        ''''''''''''''''''''''''''''''''''''''''''''''''
        'Get table count
        ''''''''''''''''''''''''''''''''''''''''''''''''
        Dim datAdapter As New DataSetCTableAdapters.observation_agendaTableAdapter

        getTotalAgendaRecords = datAdapter.CountAll

    End Function

    Public Function getAllObservationAgendaAsDataTable(ByVal pdate As String) As DataTable
        ''''''''''''''''''''''''''''''''''''''''''''
        'Gets all records from observation agenda
        ''''''''''''''''''''''''''''''''''''''''''''

        Dim datTable As New DataSetC.observation_agendaDataTable
        Dim datAdapter As New DataSetCTableAdapters.observation_agendaTableAdapter

        ' Fill data table
        If pdate = "" Then
            ' An empty date string returns the whole agenda; any other string goes to
            ' GetDataByDate unchanged.
            datTable = datAdapter.GetData
        Else
            datTable = datAdapter.GetDataByDate(pdate)
        End If

        getAllObservationAgendaAsDataTable = datTable

    End Function

    Function getAllCountriesAsDataTable() As DataTable
        ''''''''''''''''''''''''''''''''''''''''''''
        'Gets all records from countries table
        ''''''''''''''''''''''''''''''''''''''''''''
        Dim datCountriesTable As New DataSetC.countriesDataTable
        Dim datCountriesAdapter As New DataSetCTableAdapters.countriesTableAdapter

        ' Fill data table
        datCountriesTable = datCountriesAdapter.GetData()

        getAllCountriesAsDataTable = datCountriesTable

    End Function

    Function GetAllCitiesAsDataTable(Optional ByVal pCode As Integer = -1) As DataTable
        ''''''''''''''''''''''''''''''''''''''''''''
        ' Gets all records from cities table
        ''''''''''''''''''''''''''''''''''''''''''''
        Dim datCities As New DataSetC.citiesDataTable
        Dim datCitiesAdapter As New DataSetCTableAdapters.citiesTableAdapter

        ' Fill data table
        If pCode > -1 Then
            ' pCode defaults to -1, meaning no filter; any value of 0 or more, including 0,
            ' filters cities by that country code.
            datCities = datCitiesAdapter.GetCitiesByCountryCode(pCode)
        Else
            datCities = datCitiesAdapter.GetData()
        End If

        GetAllCitiesAsDataTable = datCities
    End Function

    ''' <summary>
    ''' Returns every row of the sequences table through the adapter's default query.
    ''' </summary>
    Public Function getSequenceNumberAsDataTable() As DataTable
        ''''''''''''''''''''''''''''''''''''''''''''
        'Gets all records from sequence table
        ''''''''''''''''''''''''''''''''''''''''''''

        Dim datTable As New DataSetC.sequencesDataTable
        Dim datAdapter As New DataSetCTableAdapters.sequencesTableAdapter

        ' Fill data table
        datTable = datAdapter.GetData

        getSequenceNumberAsDataTable = datTable

    End Function

End Module
End Namespace
