Imports System.Data.SqlServerCe

Namespace astro
''' <summary>
''' The tables of the main database (My.Settings.AWBConnectionString, DAL\AWB.sdf) as the data layer
''' receives them from DataSetCTableAdapters. Each table's columns are those its query returns.
''' </summary>
Public Class DataSetC
    Inherits DataSet

    ''' <summary>
    ''' None of these table classes declares columns of its own: a fill adds whatever columns its
    ''' SELECT returns, so code reading them uses the database's column names and casts each value
    ''' it reads.
    ''' </summary>
    Public Class brightest_starsDataTable : Inherits DataTable : End Class
    Public Class caldwellDataTable : Inherits DataTable : End Class
    Public Class citiesDataTable : Inherits DataTable : End Class
    Public Class constellation_boundariesDataTable : Inherits DataTable : End Class
    Public Class constellation_shapesDataTable : Inherits DataTable : End Class
    Public Class constellationsDataTable : Inherits DataTable : End Class
    Public Class countriesDataTable : Inherits DataTable : End Class
    Public Class deep_sky_object_typesDataTable : Inherits DataTable : End Class
    Public Class double_stars_bestDataTable : Inherits DataTable : End Class
    Public Class filemanagerDataTable : Inherits DataTable : End Class
    Public Class gcvs_starsDataTable : Inherits DataTable : End Class
    Public Class imagesDataTable : Inherits DataTable : End Class
    Public Class lunar_eclipsesDataTable : Inherits DataTable : End Class
    Public Class lx200_starsDataTable : Inherits DataTable : End Class
    Public Class messier1DataTable : Inherits DataTable : End Class
    Public Class ngc_descriptionsDataTable : Inherits DataTable : End Class
    Public Class ngc_typesDataTable : Inherits DataTable : End Class
    Public Class observation_agendaDataTable : Inherits DataTable : End Class
    Public Class planet_eventsDataTable : Inherits DataTable : End Class
    Public Class planetsDataTable : Inherits DataTable : End Class
    Public Class ppm_starsDataTable : Inherits DataTable : End Class
    Public Class sequencesDataTable : Inherits DataTable : End Class
    Public Class solar_eclipsesDataTable : Inherits DataTable : End Class
    Public Class ugc_ratingsDataTable : Inherits DataTable : End Class
    Public Class ugcDataTable : Inherits DataTable : End Class

End Class
End Namespace

Namespace astro.DataSetCTableAdapters

''' <summary>
''' Runs one statement against the main database on its own connection; every value goes in as a
''' parameter of the type given.
''' </summary>
Friend NotInheritable Class AWBQuery

    ''' <summary>
    ''' Builds a typed parameter for AWBQuery's statements, named to match an @ placeholder in the
    ''' SQL text. A Nothing value becomes DBNull.Value, so the column receives NULL; Integer, Double
    ''' and other value-type arguments are boxed and are never Nothing, so only strings and other
    ''' reference values can take that path.
    ''' </summary>
    Public Shared Function P(ByVal pName As String, ByVal pType As SqlDbType, ByVal pValue As Object) As SqlCeParameter
        Dim prm As New SqlCeParameter(pName, pType)
        prm.Value = If(pValue, DBNull.Value)
        Return prm
    End Function

    ''' <summary>
    ''' Runs a SELECT into a new, empty table of type T and returns it; the New constraint lets it
    ''' construct T. The connection is not opened here because the data adapter opens a closed
    ''' connection for the fill and closes it again, and the Using block then disposes it. A query
    ''' that matches nothing returns a table with zero rows, not Nothing.
    ''' </summary>
    Public Shared Function Fill(Of T As {DataTable, New})(ByVal pSql As String, ByVal ParamArray pParams() As SqlCeParameter) As T
        Dim table As New T
        Using cnn As New SqlCeConnection(My.Settings.AWBConnectionString)
            Dim da As New SqlCeDataAdapter
            da.SelectCommand = Command(pSql, cnn, pParams)
            ' Fill adds the result set's columns to the table, which is what gives the column-less
            ' DataSetC tables their shape.
            da.Fill(table)
        End Using
        Return table
    End Function

    ''' <summary>
    ''' Returns the first column of the first row: Nothing when the query yields no rows, and
    ''' DBNull.Value when that cell is NULL; callers convert the result themselves. Unlike Fill, the
    ''' command needs an open connection, hence the explicit Open.
    ''' </summary>
    Public Shared Function Scalar(ByVal pSql As String, ByVal ParamArray pParams() As SqlCeParameter) As Object
        Using cnn As New SqlCeConnection(My.Settings.AWBConnectionString)
            cnn.Open()
            ' Returning from inside Using still disposes the connection once ExecuteScalar has
            ' produced its value.
            Return Command(pSql, cnn, pParams).ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Runs INSERT, UPDATE or DELETE text and returns the number of rows it touched, e.g. 1 for a
    ''' single successful insert; there is no catch, so database errors reach the caller as
    ''' exceptions.
    ''' </summary>
    Public Shared Function Execute(ByVal pSql As String, ByVal ParamArray pParams() As SqlCeParameter) As Integer
        Using cnn As New SqlCeConnection(My.Settings.AWBConnectionString)
            cnn.Open()
            Return Command(pSql, cnn, pParams).ExecuteNonQuery()
        End Using
    End Function

    ''' <summary>
    ''' Attaches the parameters in the order given. Every call site builds fresh parameters through
    ''' P, so no parameter object is shared between commands; an empty ParamArray gives an empty
    ''' array and the command runs with no parameters.
    ''' </summary>
    Private Shared Function Command(ByVal pSql As String, ByVal pCnn As SqlCeConnection, ByVal pParams() As SqlCeParameter) As SqlCeCommand
        Dim cmd As New SqlCeCommand(pSql, pCnn)
        For Each prm As SqlCeParameter In pParams
            cmd.Parameters.Add(prm)
        Next
        Return cmd
    End Function

End Class

Public Class brightest_starsTableAdapter
    Public Function GetData() As DataSetC.brightest_starsDataTable
        ' V ascends, so lower magnitude numbers, the brighter stars, come first;
        ' GetDataByConstCode keeps the same order within one constellation.
        Return AWBQuery.Fill(Of DataSetC.brightest_starsDataTable)("SELECT * FROM brightest_stars ORDER BY V")
    End Function
    Public Function GetDataByConstCode(ByVal const_code As String) As DataSetC.brightest_starsDataTable
        ' const_code is compared with =, not LIKE, so a % passed here matches only a literal %,
        ' and a Nothing code becomes NULL and matches no row.
        Return AWBQuery.Fill(Of DataSetC.brightest_starsDataTable)("SELECT * FROM brightest_stars WHERE const_code = @const_code ORDER BY V",
                                                                  AWBQuery.P("@const_code", SqlDbType.NVarChar, const_code))
    End Function
End Class

''' <summary>The filters are LIKE patterns: the callers pass % for "any".</summary>
Public Class caldwellTableAdapter
    Public Function GetData() As DataSetC.caldwellDataTable
        Return AWBQuery.Fill(Of DataSetC.caldwellDataTable)("SELECT * FROM caldwell ORDER BY nbr")
    End Function
    Public Function GetDataByNbr(ByVal nbr As Integer) As DataSetC.caldwellDataTable
        ' An unknown number gives an empty table, not Nothing.
        Return AWBQuery.Fill(Of DataSetC.caldwellDataTable)("SELECT * FROM caldwell WHERE nbr = @nbr", AWBQuery.P("@nbr", SqlDbType.Int, nbr))
    End Function
    Public Function GetDataByTypeAndConstCode(ByVal type As String, ByVal const_code As String) As DataSetC.caldwellDataTable
        ' The column is named const and is quoted as an identifier; each doubled quote in the VB
        ' string yields one double quote. Passing % for both filters returns every row whose type
        ' and const are not NULL, since NULL LIKE '%' is not true; a pattern such as 'G%' keeps
        ' only types beginning with G.
        Return AWBQuery.Fill(Of DataSetC.caldwellDataTable)("SELECT * FROM caldwell WHERE type LIKE @type AND ""const"" LIKE @const ORDER BY nbr",
                                                           AWBQuery.P("@type", SqlDbType.NVarChar, type), AWBQuery.P("@const", SqlDbType.NVarChar, const_code))
    End Function
End Class

''' <summary>The user's own locations are the cities of country code 0.</summary>
Public Class citiesTableAdapter
    Public Function GetData() As DataSetC.citiesDataTable
        Return AWBQuery.Fill(Of DataSetC.citiesDataTable)("SELECT * FROM cities ORDER BY ID")
    End Function
    Public Function GetMyLocations() As DataSetC.citiesDataTable
        ' The 0 is written into the SQL rather than passed as a parameter; this gives the same
        ' rows as GetCitiesByCountryCode(0), ordered by ID instead of by name.
        Return AWBQuery.Fill(Of DataSetC.citiesDataTable)("SELECT * FROM cities WHERE country_code = 0 ORDER BY ID")
    End Function
    Public Function GetCitiesByCountryCode(ByVal country_code As Integer) As DataSetC.citiesDataTable
        Return AWBQuery.Fill(Of DataSetC.citiesDataTable)("SELECT * FROM cities WHERE country_code = @country_code ORDER BY name",
                                                         AWBQuery.P("@country_code", SqlDbType.Int, country_code))
    End Function
End Class

Public Class constellation_boundariesTableAdapter
    Public Function GetData() As DataSetC.constellation_boundariesDataTable
        ' ORDER BY id fixes the row order; without it SQL guarantees no order.
        Return AWBQuery.Fill(Of DataSetC.constellation_boundariesDataTable)("SELECT * FROM constellation_boundaries ORDER BY id")
    End Function
End Class

Public Class constellation_shapesTableAdapter
    Public Function GetData() As DataSetC.constellation_shapesDataTable
        ' Same fixed ordering by id as the boundaries.
        Return AWBQuery.Fill(Of DataSetC.constellation_shapesDataTable)("SELECT * FROM constellation_shapes ORDER BY id")
    End Function
End Class

Public Class constellationsTableAdapter
    Public Function GetData() As DataSetC.constellationsDataTable
        Return AWBQuery.Fill(Of DataSetC.constellationsDataTable)("SELECT * FROM constellations ORDER BY code")
    End Function
    Public Function GetDataByCode(ByVal code As String) As DataSetC.constellationsDataTable
        ' Exact match on code; an unknown code returns an empty table.
        Return AWBQuery.Fill(Of DataSetC.constellationsDataTable)("SELECT * FROM constellations WHERE code = @code", AWBQuery.P("@code", SqlDbType.NVarChar, code))
    End Function
End Class

Public Class countriesTableAdapter
    Public Function GetData() As DataSetC.countriesDataTable
        Return AWBQuery.Fill(Of DataSetC.countriesDataTable)("SELECT * FROM countries ORDER BY code")
    End Function
End Class

Public Class deep_sky_object_typesTableAdapter
    Public Function GetData() As DataSetC.deep_sky_object_typesDataTable
        Return AWBQuery.Fill(Of DataSetC.deep_sky_object_typesDataTable)("SELECT * FROM deep_sky_object_types ORDER BY type")
    End Function
End Class

Public Class double_stars_bestTableAdapter
    Public Function GetData() As DataSetC.double_stars_bestDataTable
        ' Sorting by ra_hrs and then ra_mins puts the rows in right ascension order, e.g. 5 h 59 m
        ' before 6 h 2 m.
        Return AWBQuery.Fill(Of DataSetC.double_stars_bestDataTable)("SELECT * FROM double_stars_best ORDER BY ra_hrs, ra_mins")
    End Function
    Public Function GetDataByConstCode(ByVal const_code As String) As DataSetC.double_stars_bestDataTable
        Return AWBQuery.Fill(Of DataSetC.double_stars_bestDataTable)("SELECT * FROM double_stars_best WHERE const_code = @const_code ORDER BY ra_hrs, ra_mins",
                                                                    AWBQuery.P("@const_code", SqlDbType.NVarChar, const_code))
    End Function
End Class

Public Class filemanagerTableAdapter
    Public Function GetData() As DataSetC.filemanagerDataTable
        Return AWBQuery.Fill(Of DataSetC.filemanagerDataTable)("SELECT * FROM filemanager ORDER BY ID")
    End Function
    ''' <summary>
    ''' The caller supplies ID; nothing here generates or checks it. Returns the row count from
    ''' Execute, 1 when the row is written.
    ''' </summary>
    Public Function Insert(ByVal filename As String, ByVal full_description As String, ByVal ID As Integer, ByVal short_description As String) As Integer
        Return AWBQuery.Execute("INSERT INTO filemanager (filename, full_description, ID, short_description) VALUES (@filename, @full_description, @ID, @short_description)",
                                AWBQuery.P("@filename", SqlDbType.NVarChar, filename), AWBQuery.P("@full_description", SqlDbType.NVarChar, full_description),
                                AWBQuery.P("@ID", SqlDbType.Int, ID), AWBQuery.P("@short_description", SqlDbType.NVarChar, short_description))
    End Function
End Class

Public Class gcvs_starsTableAdapter
    Public Function GetData() As DataSetC.gcvs_starsDataTable
        ' Ordering by constellation first groups the stars by constellation, with nbr ascending
        ' inside each group.
        Return AWBQuery.Fill(Of DataSetC.gcvs_starsDataTable)("SELECT * FROM gcvs_stars ORDER BY const_code, nbr")
    End Function
    Public Function GetDataByConstCode(ByVal const_code As String) As DataSetC.gcvs_starsDataTable
        Return AWBQuery.Fill(Of DataSetC.gcvs_starsDataTable)("SELECT * FROM gcvs_stars WHERE const_code = @const_code ORDER BY nbr",
                                                             AWBQuery.P("@const_code", SqlDbType.NVarChar, const_code))
    End Function
    ''' <summary>Stars whose brightest magnitude reaches pMag.</summary>
    Public Function GetDataLessThanMag(ByVal pMag As Integer) As DataSetC.gcvs_starsDataTable
        ' pMag is an Integer, so the threshold is a whole magnitude: 6 returns every row with
        ' max_mag up to and including 6, lowest values first; rows whose max_mag is NULL never
        ' match.
        Return AWBQuery.Fill(Of DataSetC.gcvs_starsDataTable)("SELECT * FROM gcvs_stars WHERE max_mag <= @mag ORDER BY max_mag", AWBQuery.P("@mag", SqlDbType.Int, pMag))
    End Function
End Class

Public Class imagesTableAdapter
    Public Function getImageForCodeAndType(ByVal code As String, ByVal type As String) As Byte()
        ' TryCast turns both a missing row (Nothing from Scalar) and a NULL image (DBNull.Value)
        ' into Nothing, so callers get a Byte() only when an image is stored. When several rows
        ' share code and type, ExecuteScalar gives the first row's image.
        Return TryCast(AWBQuery.Scalar("SELECT image FROM images WHERE code = @code AND type = @type",
                                       AWBQuery.P("@code", SqlDbType.NVarChar, code), AWBQuery.P("@type", SqlDbType.NVarChar, type)), Byte())
    End Function
End Class

Public Class lunar_eclipsesTableAdapter
    Public Function GetData() As DataSetC.lunar_eclipsesDataTable
        Return AWBQuery.Fill(Of DataSetC.lunar_eclipsesDataTable)("SELECT * FROM lunar_eclipses ORDER BY dt")
    End Function
End Class

Public Class lx200_starsTableAdapter
    Public Function GetData() As DataSetC.lx200_starsDataTable
        Return AWBQuery.Fill(Of DataSetC.lx200_starsDataTable)("SELECT * FROM lx200_stars ORDER BY star_nbr")
    End Function
End Class

''' <summary>The filters are LIKE patterns: the callers pass % for "any".</summary>
Public Class messier1TableAdapter
    Public Function GetData() As DataSetC.messier1DataTable
        Return AWBQuery.Fill(Of DataSetC.messier1DataTable)("SELECT * FROM messier1 ORDER BY nbr")
    End Function
    Public Function GetDataByNbr(ByVal nbr As Integer) As DataSetC.messier1DataTable
        Return AWBQuery.Fill(Of DataSetC.messier1DataTable)("SELECT * FROM messier1 WHERE nbr = @nbr", AWBQuery.P("@nbr", SqlDbType.Int, nbr))
    End Function
    Public Function GetDataByTypeAndConstCode(ByVal type As String, ByVal const_code As String) As DataSetC.messier1DataTable
        ' Same LIKE filtering as the Caldwell query, but here the constellation column is
        ' const_code.
        Return AWBQuery.Fill(Of DataSetC.messier1DataTable)("SELECT * FROM messier1 WHERE type LIKE @type AND const_code LIKE @const_code ORDER BY nbr",
                                                           AWBQuery.P("@type", SqlDbType.NVarChar, type), AWBQuery.P("@const_code", SqlDbType.NVarChar, const_code))
    End Function
End Class

Public Class ngc_descriptionsTableAdapter
    Public Function GetData() As DataSetC.ngc_descriptionsDataTable
        Return AWBQuery.Fill(Of DataSetC.ngc_descriptionsDataTable)("SELECT * FROM ngc_descriptions ORDER BY code")
    End Function
End Class

Public Class ngc_typesTableAdapter
    Public Function GetData() As DataSetC.ngc_typesDataTable
        Return AWBQuery.Fill(Of DataSetC.ngc_typesDataTable)("SELECT * FROM ngc_types ORDER BY code")
    End Function
End Class

Public Class observation_agendaTableAdapter
    Public Function GetData() As DataSetC.observation_agendaDataTable
        Return AWBQuery.Fill(Of DataSetC.observation_agendaDataTable)("SELECT * FROM observation_agenda ORDER BY obs_date, seq_no")
    End Function
    Public Function GetDataByDate(ByVal obs_date As String) As DataSetC.observation_agendaDataTable
        ' The date goes in as NVarChar and is compared with =, so only rows matching that value
        ' come back, ordered by seq_no.
        Return AWBQuery.Fill(Of DataSetC.observation_agendaDataTable)("SELECT * FROM observation_agenda WHERE obs_date = @obs_date ORDER BY seq_no",
                                                                     AWBQuery.P("@obs_date", SqlDbType.NVarChar, obs_date))
    End Function
    Public Function CountAll() As Integer
        ' COUNT(*) always yields exactly one row, so Scalar never returns Nothing here and CInt
        ' receives a number; an empty table gives 0.
        Return CInt(AWBQuery.Scalar("SELECT COUNT(*) FROM observation_agenda"))
    End Function
    ''' <summary>The highest seq_no of the date, or DBNull when the date has none.</summary>
    Public Function getMaxSeqNoForDate(ByVal obs_date As String) As Object
        ' The Object return type lets DBNull.Value reach the caller, and CInt on it would throw,
        ' so test for DBNull before converting. For example, seq_no values 1, 2 and 5 give 5.
        Return AWBQuery.Scalar("SELECT MAX(seq_no) FROM observation_agenda WHERE obs_date = @obs_date", AWBQuery.P("@obs_date", SqlDbType.NVarChar, obs_date))
    End Function
    Public Function Insert(ByVal obs_date As String, ByVal seq_no As Integer, ByVal oit_code As String, ByVal object_name As String, ByVal const_code As String,
                           ByVal ra_hrs As Integer, ByVal ra_mins As Integer, ByVal ra_secs As Double, ByVal dec_sign As String, ByVal dec_degs As Integer,
                           ByVal dec_mins As Integer, ByVal dec_secs As Double, ByVal mag As Double, ByVal complete_yn As Integer,
                           ByVal object_notes As String, ByVal obs_notes As String, ByVal ID As Integer) As Integer
        ' seq_no and ID come from the caller; nothing here numbers them. RA goes in as hours,
        ' minutes and seconds, and the declination as a separate dec_sign text plus degrees,
        ' minutes and seconds, unlike the signed degrees and minutes of the list classes. Nothing
        ' strings are stored as NULL through P.
        Return AWBQuery.Execute("INSERT INTO observation_agenda (obs_date, seq_no, oit_code, object_name, const_code, ra_hrs, ra_mins, ra_secs, dec_sign, dec_degs, dec_mins, dec_secs, mag, complete_yn, object_notes, obs_notes, ID) " &
                                "VALUES (@obs_date, @seq_no, @oit_code, @object_name, @const_code, @ra_hrs, @ra_mins, @ra_secs, @dec_sign, @dec_degs, @dec_mins, @dec_secs, @mag, @complete_yn, @object_notes, @obs_notes, @ID)",
                                AWBQuery.P("@obs_date", SqlDbType.NVarChar, obs_date), AWBQuery.P("@seq_no", SqlDbType.Int, seq_no),
                                AWBQuery.P("@oit_code", SqlDbType.NVarChar, oit_code), AWBQuery.P("@object_name", SqlDbType.NVarChar, object_name),
                                AWBQuery.P("@const_code", SqlDbType.NVarChar, const_code), AWBQuery.P("@ra_hrs", SqlDbType.Int, ra_hrs),
                                AWBQuery.P("@ra_mins", SqlDbType.Int, ra_mins), AWBQuery.P("@ra_secs", SqlDbType.Float, ra_secs),
                                AWBQuery.P("@dec_sign", SqlDbType.NVarChar, dec_sign), AWBQuery.P("@dec_degs", SqlDbType.Int, dec_degs),
                                AWBQuery.P("@dec_mins", SqlDbType.Int, dec_mins), AWBQuery.P("@dec_secs", SqlDbType.Float, dec_secs),
                                AWBQuery.P("@mag", SqlDbType.Float, mag), AWBQuery.P("@complete_yn", SqlDbType.Int, complete_yn),
                                AWBQuery.P("@object_notes", SqlDbType.NVarChar, object_notes), AWBQuery.P("@obs_notes", SqlDbType.NVarChar, obs_notes),
                                AWBQuery.P("@ID", SqlDbType.Int, ID))
    End Function
End Class

Public Class planet_eventsTableAdapter
    Public Function GetData() As DataSetC.planet_eventsDataTable
        Return AWBQuery.Fill(Of DataSetC.planet_eventsDataTable)("SELECT * FROM planet_events ORDER BY dt")
    End Function
End Class

Public Class planetsTableAdapter
    Public Function GetData() As DataSetC.planetsDataTable
        Return AWBQuery.Fill(Of DataSetC.planetsDataTable)("SELECT * FROM planets ORDER BY nbr")
    End Function
    Public Function GetDataExcludingMoon() As DataSetC.planetsDataTable
        ' The literal 'Moon' must match the stored name exactly; rows whose name is NULL are also
        ' left out, since NULL <> 'Moon' is not true.
        Return AWBQuery.Fill(Of DataSetC.planetsDataTable)("SELECT * FROM planets WHERE name <> 'Moon' ORDER BY nbr")
    End Function
End Class

''' <summary>Stars in order of magnitude, brightest first.</summary>
Public Class ppm_starsTableAdapter
    Public Function GetDataOrderByMag() As DataSetC.ppm_starsDataTable
        Return AWBQuery.Fill(Of DataSetC.ppm_starsDataTable)("SELECT * FROM ppm_stars ORDER BY vmag")
    End Function
    Public Function GetDataBetweenMags(ByVal pMinMag As Single, ByVal pMaxMag As Single) As DataSetC.ppm_starsDataTable
        ' BETWEEN includes both ends: 1.5 and 3.0 return stars with vmag from 1.5 through 3.0
        ' inclusive. If pMinMag is greater than pMaxMag, no row qualifies.
        Return AWBQuery.Fill(Of DataSetC.ppm_starsDataTable)("SELECT * FROM ppm_stars WHERE vmag BETWEEN @min AND @max ORDER BY vmag",
                                                            AWBQuery.P("@min", SqlDbType.Float, pMinMag), AWBQuery.P("@max", SqlDbType.Float, pMaxMag))
    End Function
    Public Function GetDataLessThanMag(ByVal pMag As Byte) As DataSetC.ppm_starsDataTable
        ' A Byte cannot be negative, so the threshold runs from 0 to 255 in whole steps; stars
        ' brighter than magnitude 0 still match because the test is <=. For example, 4 returns
        ' vmag up to and including 4.0.
        Return AWBQuery.Fill(Of DataSetC.ppm_starsDataTable)("SELECT * FROM ppm_stars WHERE vmag <= @mag ORDER BY vmag", AWBQuery.P("@mag", SqlDbType.Float, pMag))
    End Function
End Class

Public Class sequencesTableAdapter
    Public Function GetData() As DataSetC.sequencesDataTable
        ' With no ORDER BY, the rows come back in whatever order the database returns them.
        Return AWBQuery.Fill(Of DataSetC.sequencesDataTable)("SELECT * FROM sequences")
    End Function
End Class

Public Class solar_eclipsesTableAdapter
    Public Function GetData() As DataSetC.solar_eclipsesDataTable
        Return AWBQuery.Fill(Of DataSetC.solar_eclipsesDataTable)("SELECT * FROM solar_eclipses ORDER BY dt")
    End Function
End Class

Public Class ugc_ratingsTableAdapter
    Public Function GetData() As DataSetC.ugc_ratingsDataTable
        Return AWBQuery.Fill(Of DataSetC.ugc_ratingsDataTable)("SELECT * FROM ugc_ratings ORDER BY code")
    End Function
    ''' <summary>The number of ratings with this code (0 or 1).</summary>
    Public Function validateCode(ByVal code As String) As Integer
        ' COUNT(*) always returns one row, so CInt receives a number, and any nonzero result means
        ' the code is present.
        Return CInt(AWBQuery.Scalar("SELECT COUNT(*) FROM ugc_ratings WHERE code = @code", AWBQuery.P("@code", SqlDbType.NVarChar, code)))
    End Function
End Class

Public Class ugcTableAdapter
    Public Function GetData() As DataSetC.ugcDataTable
        Return AWBQuery.Fill(Of DataSetC.ugcDataTable)("SELECT * FROM ugc ORDER BY nbr")
    End Function
    Public Function GetDataByNbr(ByVal nbr As String) As DataSetC.ugcDataTable
        Return AWBQuery.Fill(Of DataSetC.ugcDataTable)("SELECT * FROM ugc WHERE nbr = @nbr", AWBQuery.P("@nbr", SqlDbType.Int, nbr))
    End Function
    Public Function GetDataByRating(ByVal rating As String) As DataSetC.ugcDataTable
        ' rating is matched with =, not LIKE, so unlike the Caldwell and Messier filters a %
        ' argument matches only a literal %.
        Return AWBQuery.Fill(Of DataSetC.ugcDataTable)("SELECT * FROM ugc WHERE rating = @rating ORDER BY nbr", AWBQuery.P("@rating", SqlDbType.NVarChar, rating))
    End Function
End Class

End Namespace
