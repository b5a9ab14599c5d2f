Namespace astro
''' <summary>
''' Solar eclipse row. dt, tm_ut, type, location and max_duration are kept as text exactly as
''' supplied and are never parsed here. obscured_pcnt is an Integer with no range check, so it holds
''' only whole percentages.
''' </summary>
Public Class SolarEclipseList
    Private _dt As String
    Private _tm_ut As String
    Private _type As String
    Private _obscured_pcnt As Integer
    Private _location As String
    Private _max_duration As String
    ''' <summary>
    ''' Auto_id is stored exactly as passed. Nothing here generates it or checks that it is unique,
    ''' so duplicate ids from the caller are kept as they are.
    ''' </summary>
    Private _Auto_id As Integer
    Property dt As String
        Get
            Return _dt
        End Get
        Set(value As String)
            _dt = value
        End Set
    End Property
    Property tm_ut As String
        Get
            Return _tm_ut
        End Get
        Set(value As String)
            _tm_ut = value
        End Set
    End Property
    Property type As String
        Get
            Return _type
        End Get
        Set(value As String)
            _type = value
        End Set
    End Property
    Property obscured_pcnt As Integer
        Get
            Return _obscured_pcnt
        End Get
        Set(value As Integer)
            _obscured_pcnt = value
        End Set
    End Property
    Property location As String
        Get
            Return _location
        End Get
        Set(value As String)
            _location = value
        End Set
    End Property
    Property max_duration As String
        Get
            Return _max_duration
        End Get
        Set(value As String)
            _max_duration = value
        End Set
    End Property
    Property Auto_id As Integer
        Get
            Return _Auto_id
        End Get
        Set(value As Integer)
            _Auto_id = value
        End Set
    End Property

    ''' <summary>
    ''' Parameters run date, UT time, type, obscured percentage, location, maximum duration, id. dt,
    ''' tm_ut and type are adjacent Strings, so a call that swaps them still compiles and puts the
    ''' values in the wrong properties.
    ''' </summary>
    Sub New(ByVal pdt As String, ByVal ptm_ut As String, ByVal ptype As String, ByVal pobscured_pcnt As Integer,
            ByVal plocation As String, ByVal pmax_duration As String, ByVal pAuto_id As Integer)
        ' Each value goes through its property setter rather than the backing field, so any check
        ' later added to a setter also runs during construction. Nothing is trimmed or defaulted,
        ' so a Nothing argument stays Nothing.
        dt = pdt
        tm_ut = ptm_ut
        type = ptype
        obscured_pcnt = pobscured_pcnt
        location = plocation
        max_duration = pmax_duration
        Auto_id = pAuto_id
    End Sub

End Class
End Namespace
