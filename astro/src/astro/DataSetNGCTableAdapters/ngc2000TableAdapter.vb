Imports astro.DataSetCTableAdapters

Namespace astro.DataSetNGCTableAdapters
''' <summary>
''' The NGC 2000.0 table of the main database into DataSetNGC's typed table. An object's id is
''' "NGC" or "IC" with its number right-aligned to eight characters, e.g. "NGC  224".
''' </summary>
Public Class ngc2000TableAdapter
    Public Function GetData() As DataSetNGC.ngc2000DataTable
        Return AWBQuery.Fill(Of DataSetNGC.ngc2000DataTable)("SELECT * FROM ngc2000 ORDER BY nbr")
    End Function
    Public Function GetDataByNbr(ByVal id As String) As DataSetNGC.ngc2000DataTable
        Return AWBQuery.Fill(Of DataSetNGC.ngc2000DataTable)("SELECT * FROM ngc2000 WHERE id = @id", AWBQuery.P("@id", SqlDbType.NVarChar, id))
    End Function
    ''' <summary>pConst is a LIKE pattern: the callers pass % for "any".</summary>
    Public Function GetDataByTypeAndConstCode(ByVal pConst As String) As DataSetNGC.ngc2000DataTable
        Return AWBQuery.Fill(Of DataSetNGC.ngc2000DataTable)("SELECT * FROM ngc2000 WHERE const_code LIKE @const_code ORDER BY nbr",
                                                            AWBQuery.P("@const_code", SqlDbType.NVarChar, pConst))
    End Function
    ''' <summary>The number of objects with this id (0 or 1).</summary>
    Public Function validateID(ByVal id As String) As Integer
        Return CInt(AWBQuery.Scalar("SELECT COUNT(*) FROM ngc2000 WHERE id = @id", AWBQuery.P("@id", SqlDbType.NVarChar, id)))
    End Function
End Class
End Namespace
