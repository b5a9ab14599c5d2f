' Holds one constellation row, with the constructor setting only the name, code, RA-0h span flag
' and the RA and Dec midpoints. The first-magnitude stars, area and Messier-object properties are
' not set by the constructor and stay Nothing or 0 until a caller assigns them.
Namespace astro
Public Class ConstellationShortList
    Private _name As String
    Private _code As String
    ''' <summary>
    ''' Kept as the string given; nothing here checks or interprets its value.
    ''' </summary>
    Private _span_ra_0hr_yn As String
    ''' <summary>
    ''' Both midpoints are stored as passed, with no unit conversion or range check.
    ''' </summary>
    Private _ra_mid_point As Single
    Private _dec_mid_point As Single
    Private _first_mag_stars As String
    Private _area_sq_degrees As Integer
    Private _messier_objects As String

    Public Property code() As String
        Get
            Return _code
        End Get
        Set(ByVal Value As String)
            _code = Value
        End Set
    End Property

    Public Property name() As String
        Get
            Return _name
        End Get
        Set(ByVal Value As String)
            _name = Value
        End Set
    End Property
    Public Property span_ra_0hr_yn() As String
        Get
            Return _span_ra_0hr_yn
        End Get
        Set(ByVal Value As String)
            _span_ra_0hr_yn = Value
        End Set
    End Property

    Public Property ra_mid_point() As Single
        Get
            Return _ra_mid_point
        End Get
        Set(ByVal Value As Single)
            _ra_mid_point = Value
        End Set
    End Property
    Public Property first_mag_stars() As String
        Get
            Return _first_mag_stars
        End Get
        Set(ByVal Value As String)
            _first_mag_stars = Value
        End Set
    End Property
    Public Property area_sq_degrees() As Integer
        Get
            Return _area_sq_degrees
        End Get
        Set(ByVal Value As Integer)
            _area_sq_degrees = Value
        End Set
    End Property

    Public Property messier_objects() As String
        Get
            Return _messier_objects
        End Get
        Set(ByVal Value As String)
            _messier_objects = Value
        End Set
    End Property
    Public Property dec_mid_point() As Single
        Get
            Return _dec_mid_point
        End Get
        Set(ByVal Value As Single)
            _dec_mid_point = Value
        End Set
    End Property

    ''' <summary>
    ''' RAMidPoint lacks the p prefix the other parameters use but is handled like them. The
    ''' parameter order is name then code, while code is assigned first; this has no effect because
    ''' each setter only writes its own field.
    ''' </summary>
    Sub New(ByVal pname As String, ByVal pcode As String, ByVal pspanRA0hrYn As String, RAMidPoint As Single, pDecMidPoint As Single)
        code = pcode
        name = pname
        span_ra_0hr_yn = pspanRA0hrYn
        ra_mid_point = RAMidPoint
        dec_mid_point = pDecMidPoint
    End Sub
End Class
End Namespace
