Namespace astro
''' <summary>
''' City row. latitude and longitude are stored as given, with no range or sign check, so the sign
''' convention is whatever the source data uses.
''' </summary>
Public Class citiesList
    Private _countryCode As Integer
    Private _name As String
    Private _latitude As Single
    Private _longitude As Single
    ''' <summary>
    ''' ID is separate from countryCode. This class links a city to its country only by storing the
    ''' integer code, with no lookup or check.
    ''' </summary>
    Private _ID As Integer

    Property countryCode As Integer
        Get
            Return _countryCode
        End Get
        Set(value As Integer)
            _countryCode = value
        End Set
    End Property
    Property name As String
        Get
            Return _name
        End Get
        Set(value As String)
            _name = value
        End Set
    End Property
    Property latitude As Single
        Get
            Return _latitude
        End Get
        Set(value As Single)
            _latitude = value
        End Set
    End Property
    Property longitude As Single
        Get
            Return _longitude
        End Get
        Set(value As Single)
            _longitude = value
        End Set
    End Property
    Property ID As Integer
        Get
            Return _ID
        End Get
        Set(value As Integer)
            _ID = value
        End Set
    End Property

    ''' <summary>
    ''' Arguments run countryCode, name, latitude, longitude, ID. latitude and longitude are
    ''' adjacent Singles, so passing them in the wrong order compiles and silently swaps the
    ''' coordinates.
    ''' </summary>
    Sub New(ByVal pcountryCode As Integer,
            ByVal pname As String,
            ByVal platitude As Single,
            ByVal plongitude As Single,
            ByVal pID As Integer)
        ' Values pass through the property setters, so any validation later added there also
        ' applies at construction.
        countryCode = pcountryCode
        name = pname
        latitude = platitude
        longitude = plongitude
        ID = pID

    End Sub
End Class
End Namespace
