' Fills in missing diameters in the ngc2000 table from each object's text size. All rows are
' loaded through the table adapter, and each one whose diameter is zero gets the larger of its two
' size dimensions, or its single size value, written back by a parameterized update. Each update
' uses its own connection, and txtct shows a running count. Any exception ends the pass and
' reports the last record number read.
Imports astro.DataSetNGC.ngc2000DataTable
Imports EvroRio
Imports EvroRio.geo

Namespace astro
Public Class PopulateNGC

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim ngc As New DataSetNGC.ngc2000DataTable
        Dim ds As New DataSetNGCTableAdapters.ngc2000TableAdapter
        Dim size As Single
        Dim nbr As Int32
        Dim s1, s2 As Single
        Dim ict As Integer = 0
        Try
            ngc = ds.GetData()
            For Each row As DataRow In ngc.Rows
                nbr = CType(row("nbr"), Integer)
                ' Only rows whose diameter is still zero are touched, so a second run only retries
                ' rows that were skipped or failed.
                If row("diameter") = 0 Then
                    If nbr = 2143 Then
                        nbr = 2143
                    End If
                    ' Sizes longer than seven characters get no diameter and do not add to the
                    ' count.
                    If row("size").ToString.Length <= 7 Then
                        ' Seven characters with X as the fourth are read as a fixed layout, characters 1-3 and 5-7:
                        ' "8.5x4.2" gives 8.5.
                        If row("size").ToString.Length = 7 AndAlso UCase(Mid(row("size"), 4, 1)) = "X" Then
                            s1 = Convert.ToSingle(Mid(row("size"), 1, 3))
                            s2 = Convert.ToSingle(Mid(row("size"), 5, 3))
                            ' The larger dimension wins, so "4.2x8.5" stores 8.5. Equal values
                            ' keep s1.
                            If s1 >= s2 Then
                                size = s1
                            Else : size = s2
                            End If
                        Else
                            ' Shorter sizes split on X in either case, so "10x5" gives 10; a
                            ' single value such as "12" is used as is, and an empty or non-numeric
                            ' one leaves the row as it is. Values parse with the current culture.
                            If InStr(UCase(row("size")), "X") > 0 Then
                                s1 = Convert.ToSingle(Mid(row("size"), 1, InStr(UCase(row("size")), "X") - 1))
                                s2 = Convert.ToSingle(Mid(row("size"), InStr(UCase(row("size")), "X") + 1))
                                If s1 >= s2 Then
                                    size = s1
                                Else : size = s2
                                End If
                            ElseIf Not Single.TryParse(row("size").ToString(), size) Then
                                Continue For
                            End If
                        End If
                        Dim sQlCmd As String = "update ngc2000 set diameter = @size where ( nbr = @nbr );"
                        ' A connection is opened and closed for every updated row. The Using
                        ' blocks dispose the command and connection even when the update throws.
                        Using sqlConnection8 As New System.Data.SqlServerCe.SqlCeConnection(My.Settings.AWBConnectionString)
                        Using sqlCmd8 As New System.Data.SqlServerCe.SqlCeCommand(sQlCmd, sqlConnection8)
                        sqlCmd8.Parameters.Add("@size", SqlDbType.Float)
                        sqlCmd8.Parameters.Add("@nbr", SqlDbType.Int)
                        sqlConnection8.Open()
                        sqlCmd8.Parameters("@size").Value = size
                        sqlCmd8.Parameters("@nbr").Value = row("nbr")

                        Dim ict2 As Integer = sqlCmd8.ExecuteNonQuery()

                        sqlConnection8.Close()
                        End Using
                        End Using
                        ' Counts rows for which an update was issued, whatever ExecuteNonQuery
                        ' returned. Refresh repaints the box while the loop holds the UI thread.
                        ict += 1
                        txtct.Text = ict.ToString()
                        txtct.Refresh()
                    End If
                End If
            Next
            MsgBox("completed")
        Catch ex As Exception
            ' nbr is set before parsing starts, so the message names the row being processed when
            ' the error happened. The rows after it are not reached.
            MsgBox("failed on record " + nbr.ToString() + ", " + ex.Message)
        End Try
    End Sub
End Class
End Namespace
