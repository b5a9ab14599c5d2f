' Holds one Jupiter-satellite event, storing the satellite name, event date-time and event type as
' the strings passed to the constructor, with no parsing or validation.
Namespace astro
Public Class JupiterSatsEventList
    Private _satelliteName As String
    Private _eventDtm As String
    Private _eventType As String

    Property satelliteName As String
        Get
            Return _satelliteName
        End Get
        Set(value As String)
            _satelliteName = value
        End Set
    End Property
    Property eventDtm As String
        Get
            Return _eventDtm
        End Get
        Set(value As String)
            _eventDtm = value
        End Set
    End Property
    Property eventType As String
        Get
            Return _eventType
        End Get
        Set(value As String)
            _eventType = value
        End Set
    End Property
    ''' <summary>
    ''' Each argument is stored unchanged, and Nothing is accepted for any of them.
    ''' </summary>
    Sub New(ByVal pSatName As String, ByVal pdtm As String, ByVal pEventType As String)
        satelliteName = pSatName
        eventDtm = pdtm
        eventType = pEventType
    End Sub
End Class
End Namespace
