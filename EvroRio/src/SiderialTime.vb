''' <summary>Local clock time to universal, Greenwich sidereal and local sidereal time (hours).</summary>
Public Class SiderialTime

    Private ReadOnly cal As New Calendar

    ''' <summary>
    ''' pTZ is the zone's hours east of Greenwich, pDS the daylight saving hour (0 or 1) and
    ''' pLongitude degrees, east positive.
    ''' </summary>
    Public Sub ConvertLocalTimeToLST(ByVal pDS As Integer, ByVal pTZ As Integer, ByVal pLongitude As Double, ByVal pDay As Integer, ByVal pMonth As Integer, ByVal pYear As Integer, ByVal pLocalTime As Double, ByRef pUT As Double, ByRef pGST As Double, ByRef pLST As Double)
        cal.lct_to_lst(pDS, pTZ, pLongitude, pDay, pMonth, pYear, pLocalTime, pUT, pGST, pLST)
    End Sub

End Class
