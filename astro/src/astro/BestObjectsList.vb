' Holds one entry of an observing-target list: descriptive text fields, a catalogue number and ID,
' and a position given as RA hours and minutes plus declination degrees and minutes with a
' separate sign. The constructor is the only place that derives the other forms of the position:
' zero-padded "HH:MM" and signed "DD:MM" strings, and signed decimal ra and dec computed through
' HMStoDecimal from the imported calculation module. The setters only store values, so changing
' raHrs, raMins, decDegs or decMins afterwards leaves raStr, decStr, ra and dec as they were.
Imports EvroRio.calculatiions

Namespace astro
Public Class BestObjectsList
    Private _nbr As Integer
    Private _name As String
    Private _constCode As String
    Private _lx200KeyPad As String
    ''' <summary>
    ''' Magnitudes and separation are kept as the strings supplied; nothing in this class parses or
    ''' checks them.
    ''' </summary>
    Private _PrimaryMag As String
    Private _SecondaryMag As String
    Private _separation As String
    Private _type As String
    Private _raHrs As Integer
    ''' <summary>
    ''' raMins is a Single, so RA can carry fractional minutes, while declination minutes are whole
    ''' numbers.
    ''' </summary>
    Private _raMins As Single
    Private _raStr As String
    Private _ra As Single
    Private _decSign As String
    Private _decDegs As Integer
    Private _decMins As Integer
    Private _decStr As String
    Private _dec As Single
    Private _description As String
    Private _id As Integer
    Property nbr As Integer
        Get
            Return _nbr
        End Get
        Set(ByVal value As Integer)
            _nbr = value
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
    Property lx200KeyPad As String
        Get
            Return _lx200KeyPad
        End Get
        Set(ByVal value As String)
            _lx200KeyPad = value
        End Set
    End Property
    Property PrimaryMag As String
        Get
            Return _PrimaryMag
        End Get
        Set(ByVal value As String)
            _PrimaryMag = value
        End Set
    End Property
    Property SecondaryMag As String
        Get
            Return _SecondaryMag
        End Get
        Set(ByVal value As String)
            _SecondaryMag = value
        End Set
    End Property
    Property separation As String
        Get
            Return _separation
        End Get
        Set(ByVal value As String)
            _separation = value
        End Set
    End Property
    Property type As String
        Get
            Return _type
        End Get
        Set(ByVal value As String)
            _type = value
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
    Property description As String
        Get
            Return _description
        End Get
        Set(ByVal value As String)
            _description = value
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
    Property ID As Integer
        Get
            Return _id
        End Get
        Set(ByVal value As Integer)
            _id = value
        End Set
    End Property
    ''' <summary>
    ''' pDecSign is not kept as a property; it only decides the sign of decStr and dec at the end of
    ''' the constructor.
    ''' </summary>
    Sub New(ByVal pnbr As Integer, ByVal pname As String, ByVal pconstCode As String,
            ByVal pLx200Keypad As String, ByVal pPrimaryMag As String, ByVal pSecondaryMag As String,
            ByVal pSeparation As String, ByVal pType As String,
            ByVal praHrs As Integer, ByVal praMins As Single,
            ByVal pdecDegs As Integer, ByVal pdecMins As Integer, pDecSign As String, ByVal pDescription As String,
            ByVal pid As Integer)
        nbr = pnbr
        name = pname
        constCode = pconstCode
        lx200KeyPad = pLx200Keypad
        PrimaryMag = pPrimaryMag
        SecondaryMag = pSecondaryMag
        separation = pSeparation
        type = pType
        raHrs = praHrs
        raMins = praMins
        decDegs = pdecDegs
        decMins = pdecMins
        description = pDescription
        ID = pid
        ' The "00" format pads to two digits and rounds the Single minutes for display, e.g. 12 h
        ' 7.4 min gives "12:07"; the unrounded praMins is what goes to HMStoDecimal below.
        raStr = Format(praHrs, "00") & ":" & Format(praMins, "00")
        decStr = Format(pdecDegs, "00") & ":" & Format(pdecMins, "00")
        ' ra and dec are passed as the last arguments and are not set anywhere else, so the
        ' constructor relies on HMStoDecimal to write the results into them; seconds are 0 and
        ' declination is converted without its sign.
        HMStoDecimal(praHrs, praMins, 0, ra)
        HMStoDecimal(pdecDegs, pdecMins, 0, dec)
        ' Only an exact "+" counts as positive: any other value, including an empty string or
        ' Nothing, produces a minus in decStr and a negated dec, e.g. "-" with 5 and 30 gives
        ' "-05:30".
        If pDecSign = "+" Then
            decStr = "+" & decStr
        Else
            decStr = "-" & decStr
            dec = -dec
        End If
    End Sub
End Class
End Namespace
