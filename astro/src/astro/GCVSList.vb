' Holds one variable-star entry: number, two magnitude limits, position as whole RA hours and
' minutes and signed declination degrees and minutes, name and constellation code. The constructor
' stores the arguments, then builds a zero-padded "HH:MM" string, a sign-prefixed "DD:MM" string
' and decimal ra and dec through HMStoDecimal from the imported calculation module. The derived
' strings and decimals are filled only there and do not follow later setter calls.
Imports EvroRio.calculatiions

Namespace astro
Public Class GCVSList
    Private _nbr As Integer
    ''' <summary>
    ''' maxMag and minMag are stored exactly as passed; nothing checks which one is numerically
    ''' larger.
    ''' </summary>
    Private _maxMag As Single
    Private _minMag As Single
    Private _raHrs As Integer
    Private _raMins As Integer
    Private _decSign As String
    Private _decDegs As Integer
    Private _decMins As Integer
    Private _name As String
    Private _constCode As String
    Private _raStr As String
    Private _ra As Single
    Private _decStr As String
    Private _dec As Single
    Property nbr As Integer
        Get
            Return _nbr
        End Get
        Set(ByVal value As Integer)
            _nbr = value
        End Set
    End Property
    Property minMag As Single
        Get
            Return _minMag
        End Get
        Set(ByVal value As Single)
            _minMag = value
        End Set
    End Property
    Property maxMag As Single
        Get
            Return _maxMag
        End Get
        Set(ByVal value As Single)
            _maxMag = value
        End Set
    End Property
    Property raHrs As Integer
        Get
            Return _raHrs
        End Get
        Set(ByVal value As Integer)
            _raHrs = value
        End Set
    End Property
    Property raMins As Integer
        Get
            Return _raMins
        End Get
        Set(ByVal value As Integer)
            _raMins = value
        End Set
    End Property
    Property decSign As String
        Get
            Return _decSign
        End Get
        Set(ByVal value As String)
            _decSign = value
        End Set
    End Property
    Property decDegs As Integer
        Get
            Return _decDegs
        End Get
        Set(ByVal value As Integer)
            _decDegs = value
        End Set
    End Property
    Property decMins As Integer
        Get
            Return _decMins
        End Get
        Set(ByVal value As Integer)
            _decMins = value
        End Set
    End Property
    Property name As String
        Get
            Return _name
        End Get
        Set(ByVal value As String)
            _name = value
        End Set
    End Property
    Property constCode As String
        Get
            Return _constCode
        End Get
        Set(ByVal value As String)
            _constCode = value
        End Set
    End Property
    Property raStr As String
        Get
            Return _raStr
        End Get
        Set(ByVal value As String)
            _raStr = value
        End Set
    End Property
    Property decStr As String
        Get
            Return _decStr
        End Get
        Set(ByVal value As String)
            _decStr = value
        End Set
    End Property
    Property dec As Single
        Get
            Return _dec
        End Get
        Set(ByVal value As Single)
            _dec = value
        End Set
    End Property
    Property ra As Single
        Get
            Return _ra
        End Get
        Set(ByVal value As Single)
            _ra = value
        End Set
    End Property
    ''' <summary>
    ''' pnbr arrives as a String and is converted to the Integer nbr on assignment, so a non-numeric
    ''' value throws InvalidCastException. pmaxMag precedes pminMag in the parameter list, so
    ''' callers must pass the limits in that order.
    ''' </summary>
    Sub New(ByVal pnbr As String, ByVal pmaxMag As Single, ByVal pminMag As Single,
            ByVal praHrs As Integer, ByVal praMins As Integer, ByVal pdecSign As String,
            ByVal pdecDegs As Integer, ByVal pdecMins As Integer, ByVal pname As String,
            ByVal pConstCode As String)
        nbr = pnbr
        maxMag = pmaxMag
        minMag = pminMag
        raHrs = praHrs
        raMins = praMins
        decSign = pdecSign
        decDegs = pdecDegs
        decMins = pdecMins
        constCode = pConstCode
        name = pname
        ' Both parts are whole numbers, so "00" only pads, e.g. 7 h 5 min gives "07:05", and 3° 8′
        ' gives "03:08" before the sign is added.
        raStr = Format(praHrs, "00") & ":" & Format(praMins, "00")
        decStr = Format(pdecDegs, "00") & ":" & Format(pdecMins, "00")
        ' Seconds are 0, and declination is converted without its sign and negated afterwards, so
        ' pdecDegs must hold only the magnitude; a negative pdecDegs with a "-" sign would end up
        ' positive.
        HMStoDecimal(praHrs, praMins, 0, ra)
        HMStoDecimal(pdecDegs, pdecMins, 0, dec)
        ' decSign is prefixed verbatim, and the test below uses pdecSign, which holds the same
        ' value; only an exact "-" negates dec.
        decStr = decSign & decStr
        If pdecSign = "-" Then
            dec = -dec
        End If
    End Sub
End Class
End Namespace
