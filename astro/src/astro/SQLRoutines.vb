' Gives the rest of the program its data access for two SQL Server Compact databases: the main one
' in AWBConnectionString, which holds the observation agenda, file manager, cities and the
' sequence counter, and the one in AWBMyObjectsConnectionString, which holds best objects. Reads
' come back as DataTables filled from caller-supplied SELECT text or through typed table adapters.
' Writes run parameterized UPDATE or DELETE commands on a fresh connection per call. Every insert
' first draws a number from nextVal, which bumps the counter in the main database's sequences
' table, so inserts into either database consume the same sequence. Write methods log failures
' through messaging.UtlErr and return False, while the readers, validators and getImage have no
' Catch and let errors reach the caller.
Imports System.Data.SqlServerCe
Imports EvroRio

Namespace astro
Module SQLRoutines

    ''' <summary>
    ''' Runs the SELECT text exactly as given against the main database and returns the rows as a
    ''' table named pDataTableName. That name is both the table Fill creates and the key used to
    ''' read it back from the DataSet, so passing "agenda" yields ds.Tables("agenda"). A failed open
    ''' or query propagates to the caller, but the Finally block first closes and disposes the
    ''' connection.
    ''' </summary>
    Public Function GetDataTableFromSelect(ByVal pSelectStatement As String,
                                           ByVal pDataTableName As String) As DataTable
        Dim connectionString As String = My.Settings.AWBConnectionString
        Dim sqlConnection1 As New SqlCeConnection(connectionString)
        Dim cmd As SqlCeCommand = sqlConnection1.CreateCommand
        cmd.CommandText = pSelectStatement
        Dim da As New SqlCeDataAdapter
        da.SelectCommand = cmd
        Dim ds As DataSet = New DataSet()
        Dim dt As DataTable = Nothing
        Try
            sqlConnection1.Open()
            Dim outputDataTable As String = pDataTableName
            da.Fill(ds, outputDataTable)
            dt = ds.Tables(outputDataTable)
        Finally
            sqlConnection1.Close()
            sqlConnection1.Dispose()
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Follows the same steps as GetDataTableFromSelect, but against the best-objects database
    ''' named by AWBMyObjectsConnectionString. Callers choose between the two according to which
    ''' database holds the table they query.
    ''' </summary>
    Public Function GetBestObjectDataTableFromSelect(ByVal pSelectStatement As String,
                                           ByVal pDataTableName As String) As DataTable
        Dim connectionString As String = My.Settings.AWBMyObjectsConnectionString
        Dim sqlConnection1 As New SqlCeConnection(connectionString)
        Dim cmd As SqlCeCommand = sqlConnection1.CreateCommand
        cmd.CommandText = pSelectStatement
        Dim da As New SqlCeDataAdapter
        da.SelectCommand = cmd
        Dim ds As DataSet = New DataSet()
        Dim dt As DataTable = Nothing
        Try
            sqlConnection1.Open()
            Dim outputDataTable As String = pDataTableName
            da.Fill(ds, outputDataTable)
            dt = ds.Tables(outputDataTable)
        Finally
            sqlConnection1.Close()
            sqlConnection1.Dispose()
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Case-insensitive membership test for a constellation code: both sides go through UCase, so
    ''' "and" matches a stored "AND". GetAllConstellations runs on every check, and the loop then
    ''' compares constellations(1) through constellations(totalConst), so index 0 is never examined.
    ''' The loop does not stop at a match, so the result is True if any entry matches and False when
    ''' the count is zero.
    ''' </summary>
    Public Function utlCheckConstCode(ByVal pCode As String) As Boolean
        Dim i As Short
        Dim returnVal As Boolean = False
        GetAllConstellations()
        For i = 1 To totalConst
            If UCase(constellations(i).code) = UCase(pCode) Then returnVal = True
        Next i
        Return returnVal
    End Function

    ''' <summary>
    ''' Uses the same pattern as utlCheckConstCode for deep-sky object type codes.
    ''' GetAllDeepSkyObjectCodes runs first, then entries 1 through deepSkyObjectTypeNbr are
    ''' compared with UCase on both sides, and any match gives True.
    ''' </summary>
    Public Function utlCheckDeepSkyObjectType(ByVal pCode As String) As Boolean
        Dim i As Short
        Dim returnVal As Boolean = False
        GetAllDeepSkyObjectCodes()
        For i = 1 To deepSkyObjectTypeNbr
            If UCase(deepSkyObjects(i).code) = UCase(pCode) Then returnVal = True
        Next i
        Return returnVal
    End Function

    ''' <summary>
    ''' Asks the ugc_ratings adapter's validateCode query about pcode and treats a zero result as
    ''' not valid. Any other value, including one above one, gives True. There is no handler, so a
    ''' database error reaches the caller.
    ''' </summary>
    Public Function utlCheckUGCratingCode(ByVal pcode As String) As Boolean

        Dim returnValue As Integer
        Dim objectName As String = ""
        Dim objectType As String = ""
        Dim client As New astro.DataSetCTableAdapters.ugc_ratingsTableAdapter
        returnValue = 0
        returnValue = client.validateCode(pcode)
        If returnValue = 0 Then
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Checks an NGC number by rebuilding the catalogue id in a fixed-width form and passing it to
    ''' the ngc2000 adapter's validateID, where a zero result means no match and anything else means
    ''' the id is valid.
    ''' </summary>
    Public Function utlCheckNGCCode(ByVal pNbr As String) As Boolean

        Dim returnValue As Integer
        Dim catid As String
        Dim objectName As String = ""
        Dim objectType As String = ""
        Dim client As New DataSetNGCTableAdapters.ngc2000TableAdapter
        returnValue = 0
        ' Right-aligns the number in five characters after the "NGC" prefix. For example, pNbr
        ' "224" gives "NGC", two spaces and "224", eight characters in all, and "7000" gets one
        ' space. An input longer than five characters gives Space a negative count, which throws
        ' an ArgumentException straight to the caller.
        catid = "NGC" + Space(5 - Len(pNbr)) + pNbr
        returnValue = client.validateID(catid)
        If returnValue = 0 Then
            Return False
        End If
        Return True

    End Function

    ''' <summary>
    ''' Adds one row to observation_agenda for today's date. It translates the agenda type to a
    ''' short code, splits RA and declination into whole and fractional parts, and gives the row the
    ''' next per-day sequence number plus a number from the shared counter. An unknown type shows a
    ''' critical message and returns False before anything is written; any other failure is logged
    ''' through UtlErr and returns False.
    ''' </summary>
    Public Function insertAgenda(ByVal pNbrOrName As String,
                                 ByVal pConst As String,
                                 ByVal pRA As Double,
                                 ByVal pDec As Double,
                                 ByVal pMag As Double,
                                 ByVal pDesc As String,
                                 ByVal pType As globalVars.enumAgendaType) As Boolean
        Try
            Dim pstrNextSeq As String = ""
            Dim pintNextSeq As Integer = 1
            Dim pstrType As String = ""
            Dim returnMsg As String = ""
            ' The chosen string is what gets written with the row, so renaming a code here makes
            ' new rows differ from rows already stored under the old code.
            Select Case pType
                Case globalVars.enumAgendaType.microstar
                    pstrType = "MSR"
                Case globalVars.enumAgendaType.calibrationstar
                    pstrType = "CAL"
                Case globalVars.enumAgendaType.ngc
                    pstrType = "NGC"
                Case globalVars.enumAgendaType.ic
                    pstrType = "IC"
                Case globalVars.enumAgendaType.plt
                    pstrType = "PLT"
                Case globalVars.enumAgendaType.bestObject
                    pstrType = "BO"
                Case globalVars.enumAgendaType.staticFromOperator
                    pstrType = "STR"
                Case Else
                    messaging.AWBMsg("Invalid pType sent to insertAgenda", "", messaging.msgType.mscritical)
                    Return False
            End Select
            Dim raHrs As Integer
            Dim raMins As Integer
            Dim raSecs As Single
            Dim decDegs As Integer
            Dim decMins As Integer
            Dim decSecs As Single
            Dim decSign As String = ""
            ' One splitter serves both coordinates: for RA the three parts are hours, minutes and
            ' seconds, and for declination they are degrees, minutes and seconds.
            calculatiions.decimalToHMS(pRA, raHrs, raMins, raSecs)
            calculatiions.decimalToHMS(pDec, decDegs, decMins, decSecs)
            ' Stores the declination as a separate sign plus a positive degree value. Testing pDec
            ' rather than decDegs keeps the minus for values between -1 and 0, whose whole-degree
            ' part can be zero.
            If pDec < 0 Then
                decSign = "-"
                decDegs = Math.Abs(decDegs)
            Else
                decSign = "+"
            End If

            ' Advances the shared counter before the insert runs, so if the insert then fails that
            ' number is used up and never reissued. If nextVal itself fails it rethrows, and the
            ' outer Catch logs a second time and returns False.
            pintNextSeq = nextVal()

            ' Instantiate the DataSetCTableAdapters.observation_agendaTableAdapter Class
            Dim ta As New DataSetCTableAdapters.observation_agendaTableAdapter

            Dim tdate As String = fieldValidation.utlGetTodayShortDate()
            Dim intSeqNo As Integer
            ' Restarts the per-day sequence for each date: with rows already on today's date and a
            ' maximum of 3, the new row gets 4. Any exception from the max query is swallowed and
            ' the row gets 1. tdate is used only for this query; the Insert below calls
            ' utlGetTodayShortDate again for the row's own date.
            Try
                intSeqNo = ta.getMaxSeqNoForDate(tdate) + 1
            Catch ex As Exception
                intSeqNo = 1
            End Try
            intSeqNo = intSeqNo
            ' Run the INSERT method which accepts the arguments below
            ta.Insert(fieldValidation.utlGetTodayShortDate, intSeqNo, pstrType, pNbrOrName,
                      pConst, raHrs, raMins, raSecs, decSign, decDegs, decMins, decSecs,
                      pMag, 0, pDesc, "", pintNextSeq)
            insertAgenda = True

        Catch ex As Exception
            ' Catch the exception if something happens during the connection or with the
            ' SQL Statement.
            messaging.UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
            insertAgenda = False

        End Try
    End Function


    ''' <summary>
    ''' Sets complete_yn to pDone on the agenda row with the given ID. The affected-row count is
    ''' never checked, so an ID with no row still returns True. Only an exception from opening or
    ''' executing gives False, after logging through UtlErr.
    ''' </summary>
    Public Function updateAgendaDone(ByVal pDone As Integer,
                                      ByVal pID As Integer) As Boolean

        Try
            ' Build the SQL statement to execute
            Dim sql As String
            sql = "update observation_agenda set complete_yn = @completeYN where ( ID = @ID );"
            ' Define a connection and command to execute the sql statement
            Dim cnn As SqlCeConnection
            cnn = New SqlCeConnection(My.Settings.AWBConnectionString)
            Dim cmd As SqlCeCommand
            cmd = New SqlCeCommand(sql, cnn)
            ' Create parameters to be used in the command
            cmd.Parameters.Add("@ID", SqlDbType.Int)
            cmd.Parameters.Add("@completeYN", SqlDbType.Int)

            ' Open the connection and populate the parameters with data from the form
            Using cnn
                ' The Using block disposes the connection even when ExecuteNonQuery throws, before
                ' control reaches the Catch.
                cnn.Open()
                ' Values are assigned by parameter name, so each name must match its placeholder
                ' in sql exactly; the order in which the parameters were added does not line up
                ' with the order in the SQL text.
                cmd.Parameters("@ID").Value = pID
                cmd.Parameters("@completeYN").Value = pDone
                ' Execute update statement
                Dim rowsAffected As Integer = cmd.ExecuteNonQuery
                ' Close connection
                cnn.Close()
            End Using
            Return True
        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Replaces obs_notes on one agenda row. It follows the same result rules as updateAgendaDone,
    ''' returning True even when no row has the ID.
    ''' </summary>
    Public Function updateAgendaObsNotes(ByVal pObsNotes As String,
                                      ByVal pID As Integer) As Boolean

        Try
            ' Build the SQL statement to execute
            Dim sql As String
            sql = "update observation_agenda set obs_notes = @obsnotes where ( ID = @ID );"
            ' Define a connection and command to execute the sql statement
            Dim cnn As SqlCeConnection
            cnn = New SqlCeConnection(My.Settings.AWBConnectionString)
            Dim cmd As SqlCeCommand
            cmd = New SqlCeCommand(sql, cnn)
            ' Create parameters to be used in the command
            cmd.Parameters.Add("@ID", SqlDbType.Int)
            cmd.Parameters.Add("@obsnotes", SqlDbType.NVarChar, 300)

            ' Open the connection and populate the parameters with data from the form
            Using cnn
                cnn.Open()
                cmd.Parameters("@ID").Value = pID
                cmd.Parameters("@obsnotes").Value = pObsNotes
                ' Execute update statement
                Dim rowsAffected As Integer = cmd.ExecuteNonQuery
                ' Close connection
                cnn.Close()
            End Using
            Return True
        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Moves one agenda row to another date, stored as up to 10 characters of text rather than a
    ''' date type. The string must be in the same form that insertAgenda writes through
    ''' utlGetTodayShortDate for text matches such as the one in deleteFromAgendaByDate to find it.
    ''' Only obs_date changes, so the row keeps its per-day sequence number, which may equal one
    ''' already used on the new date.
    ''' </summary>
    Public Function updateAgendaDate(ByVal pdate As String,
                                     ByVal pID As Integer) As Boolean

        Try
            ' Build the SQL statement to execute
            Dim sql As String
            sql = "update observation_agenda set obs_date = @obsdate where ( ID = @ID );"
            ' Define a connection and command to execute the sql statement
            Dim cnn As SqlCeConnection
            cnn = New SqlCeConnection(My.Settings.AWBConnectionString)
            Dim cmd As SqlCeCommand
            cmd = New SqlCeCommand(sql, cnn)
            ' Create parameters to be used in the command
            cmd.Parameters.Add("@ID", SqlDbType.Int)
            cmd.Parameters.Add("@obsdate", SqlDbType.NVarChar, 10)

            ' Open the connection and populate the parameters with data from the form
            Using cnn
                cnn.Open()
                cmd.Parameters("@ID").Value = pID
                cmd.Parameters("@obsdate").Value = pdate
                ' Execute update statement
                Dim rowsAffected As Integer = cmd.ExecuteNonQuery
                ' Close connection
                cnn.Close()
            End Using
            Return True
        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Deletes the agenda row with the given ID. No As clause is declared, so the function returns
    ''' an Object holding the Boolean, and it is True even when no row matched.
    ''' </summary>
    Public Function deleteFromAgendaByID(ByVal pID As Integer)
        Try
            ' Build the SQL statement to execute
            Dim sql As String
            sql = "Delete From observation_agenda Where ID = @ID;"
            ' Define a connection and command to execute the sql statement
            Dim cnn As SqlCeConnection
            cnn = New SqlCeConnection(My.Settings.AWBConnectionString)
            Dim cmd As SqlCeCommand
            cmd = New SqlCeCommand(sql, cnn)
            ' Create parameters to be used in the command
            cmd.Parameters.Add("@ID", SqlDbType.Int)

            ' Open the connection and populate the parameters with data from the form
            Using cnn
                cnn.Open()
                cmd.Parameters("@ID").Value = pID
                ' Execute delete statement
                Dim rowsAffected As Integer = cmd.ExecuteNonQuery
                ' Close connection
                cnn.Close()
            End Using
            Return True
        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Deletes every agenda row whose obs_date text equals pDate exactly, compared as a string.
    ''' </summary>
    Public Function deleteFromAgendaByDate(ByVal pDate As String)
        Try
            ' An empty pDate does not mean "no date": it hands off to deleteFromAgendaAll and
            ' clears the entire agenda. In Visual Basic, Nothing compares equal to "", so a null
            ' date does the same.
            If pDate = "" Then
                deleteFromAgendaByDate = deleteFromAgendaAll()
                Exit Function
            End If
            ' Build the SQL statement to execute
            Dim sql As String
            sql = "Delete From observation_agenda Where ( obs_date = @obsdate );"
            ' Define a connection and command to execute the sql statement
            Dim cnn As SqlCeConnection
            cnn = New SqlCeConnection(My.Settings.AWBConnectionString)
            Dim cmd As SqlCeCommand
            cmd = New SqlCeCommand(sql, cnn)
            ' Create parameters to be used in the command
            cmd.Parameters.Add("@obsdate", SqlDbType.NVarChar, 10)

            ' Open the connection and populate the parameters with data from the form
            Using cnn
                cnn.Open()
                cmd.Parameters("@obsdate").Value = pDate
                ' Execute delete statement
                Dim rowsAffected As Integer = cmd.ExecuteNonQuery
                ' Close connection
                cnn.Close()
            End Using
            Return True
        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Removes every row in observation_agenda with no filter. deleteFromAgendaByDate also reaches
    ''' this method when its date is empty.
    ''' </summary>
    Public Function deleteFromAgendaAll()
        Try
            ' Build the SQL statement to execute
            Dim sql As String
            sql = "Delete From observation_agenda;"
            ' Define a connection and command to execute the sql statement
            Dim cnn As SqlCeConnection
            cnn = New SqlCeConnection(My.Settings.AWBConnectionString)
            Dim cmd As SqlCeCommand
            cmd = New SqlCeCommand(sql, cnn)

            ' Open the connection
            Using cnn
                cnn.Open()
                ' Execute delete statement
                Dim rowsAffected As Integer = cmd.ExecuteNonQuery
                ' Close connection
                cnn.Close()
            End Using
            Return True
        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Works like deleteFromAgendaByID but on best_objects, through the best-objects database
    ''' connection string.
    ''' </summary>
    Public Function deleteFromBestObjectsByID(ByVal pID As Integer)
        Try
            ' Build the SQL statement to execute
            Dim sql As String
            sql = "Delete From best_objects Where ID = @ID;"
            ' Define a connection and command to execute the sql statement
            Dim cnn As SqlCeConnection
            cnn = New SqlCeConnection(My.Settings.AWBMyObjectsConnectionString)
            Dim cmd As SqlCeCommand
            cmd = New SqlCeCommand(sql, cnn)
            ' Create parameters to be used in the command
            cmd.Parameters.Add("@ID", SqlDbType.Int)

            ' Open the connection and populate the parameters with data from the form
            Using cnn
                cnn.Open()
                cmd.Parameters("@ID").Value = pID
                ' Execute delete statement
                Dim rowsAffected As Integer = cmd.ExecuteNonQuery
                ' Close connection
                cnn.Close()
            End Using
            Return True
        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Adds a best-object row through the typed adapter, with its first value drawn from nextVal in
    ''' the main database even though the row lands in the best-objects database. The adapter's
    ''' argument order differs from this method's parameters: an empty string fills the fifth slot,
    ''' pSize comes before pAddNewType, and pNotes is last.
    ''' </summary>
    Public Function insertBestObjects(ByVal pAddNewNbr As Short,
                                       ByVal pAddNewType As String,
                                       ByVal pAddNewObjectName As String,
                                       ByVal pConstCode As String,
                                       ByVal pMag1 As String,
                                       ByVal pMag2 As String,
                                       ByVal prahrs As Integer,
                                       ByVal pramins As Integer,
                                       ByVal prasecs As Double,
                                       ByVal pdecsign As String,
                                       ByVal pdecdegs As Integer,
                                       ByVal pdecmins As Integer,
                                       ByVal pdecsecs As Double,
                                       ByVal pNotes As String,
                                       ByVal pSize As String) As Boolean
        Try
            Dim pintNextSeq As Integer = 1
            pintNextSeq = nextVal()

            ' Instantiate the AWBMyObjectsDataSetTableAdapters.best_objectsTableAdapter Class
            Dim ta As New AWBMyObjectsDataSetTableAdapters.best_objectsTableAdapter

            ' Run the INSERT method which accepts the arguments below
            ta.Insert(pintNextSeq, pAddNewNbr, pAddNewObjectName, pConstCode,
                      "", pMag1, pMag2, pSize, pAddNewType, prahrs, pramins, pdecsign, pdecdegs, pdecmins, pNotes)

            insertBestObjects = True

        Catch ex As Exception
            ' Catch the exception if something happens during the connection or with the
            ' SQL Statement.
            messaging.UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
            insertBestObjects = False

        End Try
    End Function

    ''' <summary>
    ''' Rewrites every listed column of the best_objects row whose ID is pID. Some parameter names
    ''' differ from their columns: pSize is written to separation, pNotes to description, and both
    ''' magnitudes travel as text. As with the other updates, a missing ID still returns True.
    ''' </summary>
    Public Function updateBestObjects(ByVal pID As Integer,
                                 ByVal pAddNewNbr As Short,
                                 ByVal pAddNewType As String,
                                 ByVal pAddNewObjectName As String,
                                 ByVal pConstCode As String,
                                 ByVal pMag1 As String,
                                 ByVal pMag2 As String,
                                 ByVal prahrs As Integer,
                                 ByVal pramins As Integer,
                                 ByVal prasecs As Double,
                                 ByVal pdecsign As String,
                                 ByVal pdecdegs As Integer,
                                 ByVal pdecmins As Integer,
                                 ByVal pdecsecs As Double,
                                 ByVal pNotes As String,
                                 ByVal pSize As String) As Boolean
        Try
            Dim sql As String
            ' The spaces and commas between assignments come from the fragments themselves, so a
            ' new column needs its own leading ", " to keep the statement valid.
            sql = "UPDATE best_objects SET nbr = @pNbr " _
                                    & ",name = @pName " _
                                    & ",const_code = @pConst" _
                                    & ", primary_mag = @pMagP" _
                                    & ", secondary_mag = @pMagS" _
                                    & ", separation = @pSeparation" _
                                    & ", type = @pType" _
                                    & ", ra_hours = @pRAHrs" _
                                    & ", ra_mins = @pRAMins" _
                                    & ", dec_sign = @pDecSign" _
                                    & ", dec_degrees = @pDecDegs" _
                                    & ", dec_mins = @pDecMins" _
                                    & ", description = @pDescrip" _
                                    & " WHERE ( ID = @pID );"


            ' Define a connection and command to execute the sql statement
            Dim cnn As SqlCeConnection
            cnn = New SqlCeConnection(My.Settings.AWBMyObjectsConnectionString)
            Dim cmd As SqlCeCommand
            cmd = New SqlCeCommand(sql, cnn)

            ' Create parameters to be used in the command
            cmd.Parameters.Add("@pID", SqlDbType.Int)
            cmd.Parameters.Add("@pNbr", SqlDbType.Int)
            ' Sizes are declared per column, for example 3 characters for the constellation and
            ' type codes and 1 for the declination sign. This method does not check value lengths
            ' before sending them.
            cmd.Parameters.Add("@pName", SqlDbType.NVarChar, 40)
            cmd.Parameters.Add("@pConst", SqlDbType.NVarChar, 3)
            cmd.Parameters.Add("@pMagP", SqlDbType.NVarChar, 10)
            cmd.Parameters.Add("@pMagS", SqlDbType.NVarChar, 50)
            cmd.Parameters.Add("@pSeparation", SqlDbType.NVarChar, 50)
            cmd.Parameters.Add("@pType", SqlDbType.NVarChar, 3)
            cmd.Parameters.Add("@pRAHrs", SqlDbType.Int)
            cmd.Parameters.Add("@pRAMins", SqlDbType.Int)
            cmd.Parameters.Add("@pDecSign", SqlDbType.NVarChar, 1)
            cmd.Parameters.Add("@pDecDegs", SqlDbType.Int)
            cmd.Parameters.Add("@pDecMins", SqlDbType.Int)
            cmd.Parameters.Add("@pDescrip", SqlDbType.NVarChar, 255)

            ' Open the connection and populate the parameters with data from the form
            Using cnn
                cnn.Open()

                cmd.Parameters("@pID").Value = pID
                cmd.Parameters("@pNbr").Value = pAddNewNbr
                cmd.Parameters("@pName").Value = pAddNewObjectName
                cmd.Parameters("@pConst").Value = pConstCode
                cmd.Parameters("@pMagP").Value = pMag1
                cmd.Parameters("@pMagS").Value = pMag2
                cmd.Parameters("@pSeparation").Value = pSize
                cmd.Parameters("@pType").Value = pAddNewType
                cmd.Parameters("@pRAHrs").Value = prahrs
                cmd.Parameters("@pRAMins").Value = pramins
                cmd.Parameters("@pDecSign").Value = pdecsign
                cmd.Parameters("@pDecDegs").Value = pdecdegs
                cmd.Parameters("@pDecMins").Value = pdecmins
                cmd.Parameters("@pDescrip").Value = pNotes

                ' Execute query
                Dim rowsAffected As Integer = cmd.ExecuteNonQuery

                ' Close connection
                cnn.Close()
            End Using


            Return True

        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Gives the best objects new numbers spaced pIncrement apart, starting at pIncrement, in the
    ''' row order returned by GetAllBestObjectsAsDataTable. With 10 the rows get 10, 20, 30 and so
    ''' on; with 0 every row gets 0. Each row is a separate update with no transaction, so a failure
    ''' partway leaves earlier rows renumbered and later ones unchanged, and False is returned.
    ''' </summary>
    Public Function renumberBestObjects(ByVal pIncrement As Integer) As Boolean
        Try
            Dim thisNbr As Integer = pIncrement
            Dim sql As String
            sql = "update best_objects set nbr = @pNbr where ( ID = @pID );"
            Dim cnn As SqlCeConnection
            cnn = New SqlCeConnection(My.Settings.AWBMyObjectsConnectionString)
            Dim cmd As SqlCeCommand
            cmd = New SqlCeCommand(sql, cnn)
            cmd.Parameters.Add("@pID", SqlDbType.Int)
            cmd.Parameters.Add("@pNbr", SqlDbType.Int)
            Using cnn
                cnn.Open()
                ' Reads the row list through a separate call while this connection is open. The
                ' one command and its two parameters are then reused for every row, with only
                ' their values changing.
                Dim dT As DataTable = GetAllBestObjectsAsDataTable()
                Dim dR As DataRow
                Dim rowsAffected As Integer
                For Each dR In dT.Rows
                    cmd.Parameters("@pID").Value = dR.Item("ID")
                    cmd.Parameters("@pNbr").Value = thisNbr
                    rowsAffected = cmd.ExecuteNonQuery
                    thisNbr = thisNbr + pIncrement
                Next
                cnn.Close()
            End Using
            Return True

        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the bytes that the images adapter's query finds for the code and type pair, passed
    ''' straight through. There is no handler, so errors reach the caller.
    ''' </summary>
    Public Function getImage(ByVal pCode As String,
                             ByVal pType As String) As Byte()
        Dim client As New DataSetCTableAdapters.imagesTableAdapter
        getImage = client.getImageForCodeAndType(pCode, pType)
    End Function

    ''' <summary>
    ''' Adds a file-manager entry with a number from nextVal. The adapter takes file name, full
    ''' description, that number, then short description, an order unlike this method's parameters.
    ''' </summary>
    Public Function insertIntoFileManager(ByVal pAddNewFileName As String,
                                        ByVal pAddNewShortDescription As String,
                                        ByVal pAddNewDescription As String) As Boolean
        Try
            Dim pintNextSeq As Integer = 1
            pintNextSeq = nextVal()

            ' Instantiate the DataSetCTableAdapters.filemanagerTableAdapter Class
            Dim ta As New DataSetCTableAdapters.filemanagerTableAdapter

            ' Run the INSERT method which accepts the arguments below
            ta.Insert(pAddNewFileName, pAddNewDescription, pintNextSeq, pAddNewShortDescription)

            insertIntoFileManager = True

        Catch ex As Exception
            ' Catch the exception if something happens during the connection or with the
            ' SQL Statement.
            messaging.UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
            insertIntoFileManager = False

        End Try
    End Function

    ''' <summary>
    ''' Updates the short description, full description and file name of one file-manager row. No
    ''' return type is declared, so it returns an Object holding True or False, and a missing ID
    ''' still yields True.
    ''' </summary>
    Public Function updateFileManager(ByVal pAmendID As Integer,
                                        ByVal pAddNewShortDescription As String,
                                        ByVal pAddNewFullDescription As String,
                                        ByVal pAddNewFileName As String)
        Try
            ' Build the SQL statement to execute
            Dim sql As String
            sql = "update filemanager set short_description = @short " _
                  & ",full_description = @full " _
                  & ",filename = @filename where ( ID = @ID );"
            ' Define a connection and command to execute the sql statement
            Dim cnn As SqlCeConnection
            cnn = New SqlCeConnection(My.Settings.AWBConnectionString)
            Dim cmd As SqlCeCommand
            cmd = New SqlCeCommand(sql, cnn)
            ' Create parameters to be used in the command
            cmd.Parameters.Add("@ID", SqlDbType.Int)
            cmd.Parameters.Add("@short", SqlDbType.NVarChar, 60)
            cmd.Parameters.Add("@full", SqlDbType.NVarChar, 500)
            cmd.Parameters.Add("@filename", SqlDbType.NVarChar, 200)

            ' Open the connection and populate the parameters with data from the form
            Using cnn
                cnn.Open()
                cmd.Parameters("@ID").Value = pAmendID
                cmd.Parameters("@short").Value = pAddNewShortDescription
                cmd.Parameters("@full").Value = pAddNewFullDescription
                cmd.Parameters("@filename").Value = pAddNewFileName

                ' Execute update statement
                Dim rowsAffected As Integer = cmd.ExecuteNonQuery
                ' Close connection
                cnn.Close()
            End Using
            Return True
        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Deletes the file-manager row with the given ID and returns an Object holding True unless
    ''' opening or executing throws. Only the database row is removed here; no file on disk is
    ''' touched by this code.
    ''' </summary>
    Public Function deleteFromFileManager(ByVal pID As Integer)
        Try
            ' Build the SQL statement to execute
            Dim sql As String
            sql = "Delete From filemanager Where ( ID = @ID );"
            ' Define a connection and command to execute the sql statement
            Dim cnn As SqlCeConnection
            cnn = New SqlCeConnection(My.Settings.AWBConnectionString)
            Dim cmd As SqlCeCommand
            cmd = New SqlCeCommand(sql, cnn)
            ' Create parameters to be used in the command
            cmd.Parameters.Add("@ID", SqlDbType.Int)

            ' Open the connection and populate the parameters with data from the form
            Using cnn
                cnn.Open()
                cmd.Parameters("@ID").Value = pID
                ' Execute delete statement
                Dim rowsAffected As Integer = cmd.ExecuteNonQuery
                ' Close connection
                cnn.Close()
            End Using
            Return True
        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Updates a cities row's name and coordinates, widening the Single arguments when they are set
    ''' on the Float parameters. The method takes longitude before latitude, while the SQL text
    ''' lists latitude first, so callers must follow the method's parameter order.
    ''' </summary>
    Public Function updateMyLocations(ByVal pID As Integer,
                                 ByVal pName As String,
                                 ByVal pLongitude As Single,
                                 ByVal pLatitude As Single)
        Try
            ' Build the SQL statement to execute
            Dim sql As String
            sql = "update cities set name = @name " _
                  & ",latitude = @latitude " _
                  & ",longitude = @longitude where ( ID = @ID );"
            ' Define a connection and command to execute the sql statement
            Dim cnn As SqlCeConnection
            cnn = New SqlCeConnection(My.Settings.AWBConnectionString)
            Dim cmd As SqlCeCommand
            cmd = New SqlCeCommand(sql, cnn)
            ' Create parameters to be used in the command
            cmd.Parameters.Add("@ID", SqlDbType.Int)
            cmd.Parameters.Add("@latitude", SqlDbType.Float)
            cmd.Parameters.Add("@longitude", SqlDbType.Float)
            cmd.Parameters.Add("@name", SqlDbType.NVarChar, 50)

            ' Open the connection and populate the parameters with data from the form
            Using cnn
                cnn.Open()
                cmd.Parameters("@ID").Value = pID
                cmd.Parameters("@latitude").Value = pLatitude
                cmd.Parameters("@longitude").Value = pLongitude
                cmd.Parameters("@name").Value = pName

                ' Execute update statement
                Dim rowsAffected As Integer = cmd.ExecuteNonQuery
                ' Close connection
                cnn.Close()
            End Using
            Return True
        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Hands out the next number of the shared sequence used by agenda, best-object and
    ''' file-manager inserts. It reads the current value, adds one and writes it back. On any error
    ''' it reports and rethrows, so callers do not insert.
    ''' </summary>
    Private Function nextVal() As Integer
        Try
            Dim sequence_id As Integer

            ' Handles any number of rows in sequences: the loop keeps the first column of the last
            ' row read. An empty table leaves sequence_id at 0, so the first number handed out is
            ' 1.
            Dim dT As DataTable = getSequenceNumberAsDataTable()
            Dim dR As DataRow
            For Each dR In dT.Rows
                sequence_id = dR(0)
            Next
            sequence_id = sequence_id + 1
            Dim sql As String
            ' With a stored value of 41, this writes 42 and the method returns 42. The UPDATE has
            ' no WHERE clause, so every row in sequences receives the new value.
            sql = "update sequences set sequence_id = " & sequence_id.ToString
            Dim cnn As SqlCeConnection
            cnn = New SqlCeConnection(My.Settings.AWBConnectionString)
            Dim rowsAffected As Integer
            Dim cmd As SqlCeCommand
            cmd = New SqlCeCommand(sql, cnn)
            Using cnn
                cnn.Open()
                rowsAffected = cmd.ExecuteNonQuery
                cnn.Close()
            End Using
            Return sequence_id

        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
            ' Throw with no argument rethrows the original exception with its stack. The caller's
            ' Catch therefore sees the same exception after UtlErr has already reported it once
            ' here.
            Throw
        End Try
    End Function

End Module
End Namespace
