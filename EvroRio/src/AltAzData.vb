''' <summary>Hourly altitude and azimuth of the moon through a night, for the altitude/azimuth graph.</summary>
Public Class AltAzData

    ''' <summary>
    ''' The moon's place at a local clock time: right ascension (hours) and declination (degrees).
    ''' The program's moon library (AWBMoonLib.MoonPoistion.CalcMoonRADec, C#) sits above this one,
    ''' so its routine is handed in.
    ''' </summary>
    Public Delegate Sub MoonRADec(ByVal pLocalDate As Date, ByVal pHour As Short, ByVal pMinute As Short, ByVal pTZ As Integer, ByVal pDS As Integer, ByVal pLatitude As Double, ByVal pLongitude As Double, ByRef pRA As Double, ByRef pDec As Double, ByRef pDistance As Double, ByRef pParallax As Double)

    Private ReadOnly radec As New RADecToAltAzType

    ''' <summary>
    ''' 24 rows from 12:00 on pDate to 11:00 the next day (local clock time): column 0 the clock
    ''' hour, column 1 the azimuth and column 2 the altitude in degrees (the layout of
    ''' Coordinates.getAltAzData, which the altitude/azimuth graph plots).
    ''' </summary>
    Public Function GetMoon12to12AltAz(ByVal pDate As Date, ByVal pDS As Integer, ByVal pTZ As Integer, ByVal pLatitude As Double, ByVal pLongitude As Double, ByVal pMoonRADec As MoonRADec) As Array
        Dim result As Array = Array.CreateInstance(GetType(Single), 24, 3)
        Dim ra, dec, distance, parallax As Double
        For i As Integer = 0 To 23
            Dim at As Date = pDate.Date.AddHours(12 + i)
            pMoonRADec(at.Date, at.Hour, 0, pTZ, pDS, pLatitude, pLongitude, ra, dec, distance, parallax)
            Dim altAz As RADecToAltAzType.RADecResult = radec.RADecToAltAz(ra, dec, pLongitude, pLatitude * Math.PI / 180, at.Day, at.Month, at.Year, at.Hour, pDS, pTZ)
            result.SetValue(CSng(at.Hour), i, 0)
            result.SetValue(CSng(altAz.Az), i, 1)
            result.SetValue(CSng(altAz.Alt), i, 2)
        Next
        Return result
    End Function

End Class
