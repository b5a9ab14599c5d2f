' Holds one alignment star: its name, an RA of whole hours plus fractional minutes, a signed
' declination in degrees and minutes, its magnitude, its constellation code, a star number and
' three Integer flags. The constructor stores the arguments and derives three position forms: a
' display RA string, with rounded minutes carried into the hour; a sign-prefixed declination
' string; and decimal ra and dec through HMStoDecimal from the imported calculation module. The
' derived values are set only there and are not refreshed by the property setters.
Imports EvroRio.calculatiions

Namespace astro
Public Class LX200AlignmentStarsList
    Private _name As String
    Private _raHrs As Integer
    Private _raMins As Single
    Private _decSign As String
    Private _decDegs As Integer
    Private _decMins As Integer
    Private _mag As Single
    Private _constCode As String
    Private _starNbr As Integer
    ''' <summary>
    ''' AlignYN, varYN and dblYN are Integers; they are stored as passed, and nothing here restricts
    ''' them to particular values.
    ''' </summary>
    Private _AlignYN As Integer
    Private _varYN As Integer
    Private _dblYN As Integer
    Private _raStr As String
    Private _ra As Single
    Private _decStr As String
    Private _dec As Single

    Property name As String
        Get
            Return _name
        End Get
        Set(ByVal value As String)
            _name = value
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
    Property raMins As Single
        Get
            Return _raMins
        End Get
        Set(ByVal value As Single)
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
    Property mag As Single
        Get
            Return _mag
        End Get
        Set(ByVal value As Single)
            _mag = value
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
    Property starNbr As Integer
        Get
            Return _starNbr
        End Get
        Set(ByVal value As Integer)
            _starNbr = value
        End Set
    End Property
    Property AlignYN As Integer
        Get
            Return _AlignYN
        End Get
        Set(ByVal value As Integer)
            _AlignYN = value
        End Set
    End Property

    Property varYN As Integer
        Get
            Return _varYN
        End Get
        Set(ByVal value As Integer)
            _varYN = value
        End Set
    End Property
    Property dblYN As Integer
        Get
            Return _dblYN
        End Get
        Set(ByVal value As Integer)
            _dblYN = value
        End Set
    End Property
    Property raStr As String
        Get
            Return _raStr
        End Get
        Set(value As String)
            _raStr = value
        End Set
    End Property
    Property decStr As String
        Get
            Return _decStr
        End Get
        Set(value As String)
            _decStr = value
        End Set
    End Property
    Property dec As Single
        Get
            Return _dec
        End Get
        Set(value As Single)
            _dec = value
        End Set
    End Property
    Property ra As Single
        Get
            Return _ra
        End Get
        Set(value As Single)
            _ra = value
        End Set
    End Property

    Sub New(ByVal pname As String, ByVal praHrs As Integer, ByVal praMins As Single,
            ByVal pdecSign As String, ByVal pdecDegs As Integer, ByVal pdecMins As Integer,
            ByVal pmag As Single, ByVal pconstCode As String,
            ByVal pstarNbr As Integer, ByVal pAlignYN As Integer,
            ByVal pvarYN As Integer, pdblYN As Integer)
        name = pname
        raHrs = praHrs
        raMins = praMins
        decSign = pdecSign
        decDegs = pdecDegs
        decMins = pdecMins
        mag = pmag
        constCode = pconstCode
        starNbr = pstarNbr
        AlignYN = pAlignYN
        varYN = pvarYN
        dblYN = pdblYN
        ' Below, raMins is a Single and the "00" format rounds it to whole minutes in raStr, e.g.
        ' 5 h 34.6 min shows as "05:35", while the unrounded value goes to HMStoDecimal.
        'compute/format the RA/Dec strings
        Dim raRoundMins As Integer = CInt(Math.Round(praMins, MidpointRounding.AwayFromZero))
        ' Rounding away from zero sends a half minute up, e.g. 34.5 becomes 35 where plain CInt
        ' would give 34. A rounded 60 carries into the hour, and hours wrap at 24: 5 h 59.6 min
        ' gives "06:00", and 23 h 59.7 min gives (23 + 1) Mod 24 = 0, so "00:00".
        raStr = Format((praHrs + raRoundMins \ 60) Mod 24, "00") & ":" & Format(raRoundMins Mod 60, "00")
        ' Declination minutes are whole, so "00" only pads here. In the RA conversion below,
        ' minutes are passed as 0 and the fractional minutes go in as seconds (34.6 min becomes
        ' 2076 s), so the fraction is handed on rather than rounded off as in raStr.
        decStr = Format(pdecDegs, "00") & ":" & Format(pdecMins, "00")
        'compute the RA and dec in decimals
        HMStoDecimal(praHrs, 0, praMins * 60, ra)
        ' Seconds are passed as 0 here. Declination is converted unsigned and the
        ' sign is applied afterwards from decSign, so decDegs must hold the magnitude only.
        HMStoDecimal(pdecDegs, pdecMins, 0, dec)
        'add the dec sign
        decStr = decSign & decStr
        'adjust a negative dec
        If pdecSign = "-" Then
            ' Only an exact "-" reaches this line; "+" or an empty sign leaves dec positive, while
            ' decStr shows whatever sign text was given.
            dec = -dec
        End If
    End Sub
End Class
End Namespace
