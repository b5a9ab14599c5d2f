' Loads reference data into the local database from files. Messier and Caldwell routines first
' delete every image row of their type, then insert one blob per numbered jpg in the chosen
' folder. The PPM routine copies star names from a comma-separated file into PPM_STARS. The form's
' Load prefills the folder and file boxes, and each routine reads its box only when its button is
' clicked. Each routine opens its own connection from AWBConnectionString and closes it in
' Finally, so a failure partway through never leaves it open.
Imports System.Data.SqlServerCe
Imports EvroRio.messaging
Imports astro.DataSetPPM_StarsTableAdapters

Namespace astro
Public Class frmImageLoad

    Private Sub frmImageLoad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtMessierImagePath.Text = "F:\AstroWorkBenchConversion\Development\messierImages"
        txtCaldwellImagePath.Text = "F:\AstroWorkBenchConversion\Development\caldwellImages"
        txtPPMFile.Text = "F:\AstroWorkBenchConversion\Development\astroworkbench\vb\DAL\ppm.csv"
    End Sub

    Private Sub btnLoadMessier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadMessier.Click
        Call loadMessier()
    End Sub


    Private Sub btnLoadCaldwell_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadCaldwell.Click
        Call loadCaldwell()
    End Sub

    'Replace the Messier images in the database
    Private Sub loadMessier()
        Dim cnn As New SqlCeConnection
        Dim rows As Integer
        Dim delStmt As SqlCeCommand
        Dim rowsAffected As Integer

        Dim insertCmd As New SqlCeCommand
        delStmt = New SqlCeCommand
        Try
            cnn.ConnectionString = My.Settings.AWBConnectionString
            insertCmd.CommandText = "INSERT INTO images(code,type,image) values(@ID,@Name,@Picture)"
            insertCmd.Parameters.Add("@ID", SqlDbType.VarChar, 10)
            insertCmd.Parameters.Add("@Name", SqlDbType.VarChar, 10)
            insertCmd.Parameters.Add("@Picture", SqlDbType.Image)

            delStmt.CommandText = "DELETE FROM images WHERE type = 'MESSIER'"

            cnn.Open()
            delStmt.Connection = cnn
            insertCmd.Connection = cnn
            ' The delete runs before any file is read. If a file is missing, the Messier rows end
            ' up holding only the images inserted before that file.
            rowsAffected = delStmt.ExecuteNonQuery()
            ' Format(ict) gives no padding, so files are expected as m1.jpg through m110.jpg.
            For ict = 1 To 110
                Dim path As String = txtMessierImagePath.Text + "\m" + Format(ict) + ".jpg"
                Dim fi As System.IO.FileInfo = New System.IO.FileInfo(path)
                ' The file length sets the buffer size. ReDim to numBytes - 1 gives exactly
                ' numBytes elements, so a 5000-byte file fills indices 0 to 4999.
                Dim numBytes As Integer = fi.Length
                Dim imgData As Byte()
                ReDim imgData(numBytes - 1)
                Dim fs As New System.IO.FileStream(path, IO.FileMode.Open)
                ' One Read call fills the buffer, and rows receives the count of bytes actually
                ' read.
                rows = fs.Read(imgData, 0, numBytes)
                fs.Close()
                ' code holds the catalogue number as text, and type holds the catalogue name
                ' through the @Name parameter.
                insertCmd.Parameters("@ID").Value = ict.ToString()
                insertCmd.Parameters("@Name").Value = "MESSIER"
                insertCmd.Parameters("@Picture").Value = imgData
                Dim i As Integer = insertCmd.ExecuteNonQuery()
            Next
            AWBMsg("Messier images inserted", "", msgType.Info)
        Catch ex As Exception
            ' Errors here go to AWBMsg with Err.Description. loadCaldwell sends them to UtlErr
            ' instead.
            AWBMsg("ERROR: " & Err.Description, "", msgType.Errors)
        Finally
            cnn.Close()
        End Try
    End Sub

    'Replace the Caldwell images in the database
    Private Sub loadCaldwell()
        Dim cnn As New SqlCeConnection
        Dim rows As Integer
        Dim delStmt As SqlCeCommand
        Dim rowsAffected As Integer

        Dim insertCmd As New SqlCeCommand
        delStmt = New SqlCeCommand
        Try
            cnn.ConnectionString = My.Settings.AWBConnectionString
            insertCmd.CommandText = "INSERT INTO images(code,type,image) values(@ID,@Name,@Picture)"
            insertCmd.Parameters.Add("@ID", SqlDbType.VarChar, 20)
            insertCmd.Parameters.Add("@Name", SqlDbType.VarChar, 20)
            insertCmd.Parameters.Add("@Picture", SqlDbType.Image)

            delStmt.CommandText = "DELETE FROM images WHERE type = 'CALDWELL'"

            cnn.Open()
            delStmt.Connection = cnn
            insertCmd.Connection = cnn
            rowsAffected = delStmt.ExecuteNonQuery()
            ' Caldwell files are expected as c1.jpg through c109.jpg, in the folder from
            ' txtCaldwellImagePath.
            For ict = 1 To 109
                Dim path As String = txtCaldwellImagePath.Text + "\c" + Format(ict) + ".jpg"
                Dim fi As System.IO.FileInfo = New System.IO.FileInfo(path)
                Dim numBytes As Integer = fi.Length
                Dim imgData As Byte()
                ReDim imgData(numBytes - 1)
                Dim fs As New System.IO.FileStream(path, IO.FileMode.Open)
                rows = fs.Read(imgData, 0, numBytes)
                fs.Close()
                insertCmd.Parameters("@ID").Value = ict.ToString()
                insertCmd.Parameters("@Name").Value = "CALDWELL"
                insertCmd.Parameters("@Picture").Value = imgData
                Dim i As Integer = insertCmd.ExecuteNonQuery()
            Next
            AWBMsg("Caldwell images inserted", "", msgType.Info)
        Catch ex As Exception
            ' Reflection supplies the current method's name, so UtlErr receives "loadCaldwell"
            ' along with the message.
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name())
        Finally
            cnn.Close()
        End Try
    End Sub

    Private Sub btnUpdatePPM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdatePPM.Click
        Dim cnn As New SqlCeConnection
        Dim i As Integer
        Dim nbr, starname As String
        Dim updCmd As New SqlCeCommand
        Dim ict As Integer = 0
        Try
            cnn.ConnectionString = My.Settings.AWBConnectionString
            ' The id is bound as VarChar, so the first CSV field is matched as text, exactly as it
            ' appears in the file.
            updCmd.CommandText = "UPDATE PPM_STARS SET star_name = @STARNAME WHERE id = @NBR"
            updCmd.Parameters.Add("@STARNAME", SqlDbType.VarChar, 20)
            updCmd.Parameters.Add("@NBR", SqlDbType.VarChar, 20)
            cnn.Open()
            updCmd.Connection = cnn
            Dim ppmFilePath = txtPPMFile.Text()
            Dim delimiters As String = ","
            Using parser As New Microsoft.VisualBasic.FileIO.TextFieldParser( _
                ppmFilePath)
                parser.SetDelimiters(delimiters)
                Dim fields() As String
                While Not parser.EndOfData
                    ' ReadFields splits on commas and honours quoted fields. A line with fewer
                    ' than nine fields throws at fields(8), which ends the import through UtlErr.
                    fields = parser.ReadFields()
                    nbr = fields(0)
                    starname = fields(8)
                    ' ict counts every line read, including the ones whose star name is empty and
                    ' so are not updated.
                    ict += 1
                    txtPPmProgress.Text = ict.ToString() + ", " + nbr
                    txtPPmProgress.Refresh()
                    ' An empty name leaves the existing star_name unchanged rather than clearing
                    ' it.
                    If starname <> "" Then
                        updCmd.Parameters("@STARNAME").Value = starname
                        updCmd.Parameters("@NBR").Value = nbr
                        i = updCmd.ExecuteNonQuery()
                    End If
                End While
            End Using
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name())
        Finally
            cnn.Close()
        End Try
    End Sub
End Class
End Namespace
