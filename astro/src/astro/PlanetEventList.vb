' Holds one planet event: planet name, date, time and notes, each kept as the text given to the
' constructor, with no parsing or checks.
Namespace astro
Public Class PlanetEventList
    Private _planet As String
    Private _dt As String
    Private _tm As String
    Private _notes As String

    Property planet As String
        Get
            Return _planet
        End Get
        Set(value As String)
            _planet = value
        End Set
    End Property
    Property dt As String
        Get
            Return _dt
        End Get
        Set(value As String)
            _dt = value
        End Set
    End Property
    Property tm As String
        Get
            Return _tm
        End Get
        Set(value As String)
            _tm = value
        End Set
    End Property
    Property notes As String
        Get
            Return _notes
        End Get
        Set(value As String)
            _notes = value
        End Set
    End Property
    ''' <summary>
    ''' Parameters are stored in the order planet, date, time, notes; since all are Strings, a
    ''' caller that swaps the date and time goes unnoticed.
    ''' </summary>
    Sub New(ByVal pPlanet As String, ByVal pdt As String, ByVal ptm As String, ByVal pNotes As String)
        planet = pPlanet
        dt = pdt
        tm = ptm
        notes = pNotes
    End Sub
End Class
End Namespace
