''' <summary>Coordinates.RADecToAltaz in the C# screens' form, returning altitude and azimuth together.</summary>
Public Class RADecToAltAzType

    Public Structure RADecResult
        ''' <summary>Degrees above the horizon.</summary>
        Public Alt As Double
        ''' <summary>Degrees from north through east.</summary>
        Public Az As Double
    End Structure

    Private ReadOnly coord As New Coordinates

    ''' <summary>
    ''' pRA in hours, pDec and pLongitudeDegs in degrees (east positive), pLatitudeRads in
    ''' radians, pLocalTime in decimal clock hours of the given local date.
    ''' </summary>
    Public Function RADecToAltAz(ByVal pRA As Double, ByVal pDec As Double, ByVal pLongitudeDegs As Double, ByVal pLatitudeRads As Double, ByVal pDay As Integer, ByVal pMonth As Integer, ByVal pYear As Integer, ByVal pLocalTime As Double, ByVal pDS As Integer, ByVal pTZ As Integer) As RADecResult
        Dim ut, gst, lst As Double
        Dim result As New RADecResult
        coord.RADecToAltaz(pDS, pTZ, pLongitudeDegs, pLatitudeRads, pDay, pMonth, pYear, pLocalTime, ut, gst, lst, pRA, pDec, result.Alt, result.Az)
        Return result
    End Function

End Class
