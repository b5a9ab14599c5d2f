' Holds one lunar-eclipse row: a date, a UT time, a type, the Integer pcnt, the total and partial
' durations and an ID. The constructor stores them all unchanged. Dates, times and durations stay
' as text, with no parsing, formatting or range checks, so callers get back exactly what they
' supplied.
Namespace astro
Public Class LunarEclipses
    Private _dt As String
    Private _tm_ut As String
    Private _type As String
    ''' <summary>
    ''' pcnt is a whole number, and nothing here limits its range.
    ''' </summary>
    Private _pcnt As Integer
    Private _total_duration As String
    Private _partial_duration As String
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
    Property pcnt As Integer
        Get
            Return _pcnt
        End Get
        Set(value As Integer)
            _pcnt = value
        End Set
    End Property
    Property total_duration As String
        Get
            Return _total_duration
        End Get
        Set(value As String)
            _total_duration = value
        End Set
    End Property
    Property partial_duration As String
        Get
            Return _partial_duration
        End Get
        Set(value As String)
            _partial_duration = value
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
    ''' Each parameter maps one to one onto its property in declaration order, so callers must pass
    ''' the total duration before the partial one.
    ''' </summary>
    Sub New(ByVal pdt As String, ByVal ptm_ut As String, ByVal ptype As String, ByVal ppcnt As Integer,
            ByVal ptotal_duration As String, ByVal ppartial_duration As String, ByVal pAuto_id As Integer)
        dt = pdt
        tm_ut = ptm_ut
        type = ptype
        pcnt = ppcnt
        total_duration = ptotal_duration
        partial_duration = ppartial_duration
        Auto_id = pAuto_id
    End Sub
End Class
End Namespace
