' Holds one double star, its two component magnitudes and separation, and its position as whole RA
' hours and minutes plus declination degrees and minutes with a separate sign. The constructor
' stores every argument, then derives a zero-padded "HH:MM" string, a sign-prefixed "DD:MM" string
' and decimal ra and dec through HMStoDecimal from the imported calculation module. These derived
' values are computed once; later setter calls on the RA or declination parts leave raStr, decStr,
' ra and dec unchanged.
Imports EvroRio.calculatiions

Namespace astro
Public Class DoubleStarsBestList
    Private _objectDesignation As String
    Private _constCode As String
    Private _saonbr As Integer
    Private _name As String
    Private _raHrs As Integer
    ''' <summary>
    ''' raMins is an Integer here, so RA is held to whole minutes and the "00" format below only
    ''' pads and never rounds.
    ''' </summary>
    Private _raMins As Integer
    ''' <summary>
    ''' decSign is kept as given and used twice: it is prefixed verbatim to decStr and compared with
    ''' "-" to decide whether dec is negated.
    ''' </summary>
    Private _decSign As String
    Private _decDegs As Integer
    Private _decMins As Integer
    ''' <summary>
    ''' Unlike the string magnitudes in BestObjectsList, magnitudes and separation are numeric
    ''' Singles here.
    ''' </summary>
    Private _mag1 As Single
    Private _mag2 As Single
    Private _separation As Single
    Private _notes As String
    Private _raStr As String
    Private _ra As Single
    Private _decStr As String
    Private _dec As Single

    Property objectDesignation As String
        Get
            Return _objectDesignation
        End Get
        Set(value As String)
            _objectDesignation = value
        End Set
    End Property
    Property constCode As String
        Get
            Return _constCode
        End Get
        Set(value As String)
            _constCode = value
        End Set
    End Property
    Property saonbr As Integer
        Get
            Return _saonbr
        End Get
        Set(value As Integer)
            _saonbr = value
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
    Property raHrs As Integer
        Get
            Return _raHrs
        End Get
        Set(value As Integer)
            _raHrs = value
        End Set
    End Property
    Property raMins As Integer
        Get
            Return _raMins
        End Get
        Set(value As Integer)
            _raMins = value
        End Set
    End Property
    Property decSign As String
        Get
            Return _decSign
        End Get
        Set(value As String)
            _decSign = value
        End Set
    End Property
    Property decDegs As Integer
        Get
            Return _decDegs
        End Get
        Set(value As Integer)
            _decDegs = value
        End Set
    End Property
    Property decMins As Integer
        Get
            Return _decMins
        End Get
        Set(value As Integer)
            _decMins = value
        End Set
    End Property
    Property mag1 As Single
        Get
            Return _mag1
        End Get
        Set(value As Single)
            _mag1 = value
        End Set
    End Property
    Property mag2 As Single
        Get
            Return _mag2
        End Get
        Set(value As Single)
            _mag2 = value
        End Set
    End Property
    Property separation As Single
        Get
            Return _separation
        End Get
        Set(value As Single)
            _separation = value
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
    Sub New(ByVal pobjectDesignation As String, ByVal pconstCode As String, ByVal psaonbr As Integer,
            ByVal pname As String, ByVal praHrs As Integer, ByVal praMins As Integer,
            ByVal pdecSign As String, ByVal pdecDegs As Integer, ByVal pdecMins As Integer,
            ByVal pmag1 As Single, ByVal pmag2 As Single, ByVal pseparation As Single, pnotes As String)
        objectDesignation = pobjectDesignation
        constCode = pconstCode
        saonbr = psaonbr
        name = pname
        raHrs = praHrs
        raMins = praMins
        decSign = pdecSign
        decDegs = pdecDegs
        decMins = pdecMins
        mag1 = pmag1
        mag2 = pmag2
        separation = pseparation
        notes = pnotes
        'format ra/dec strings
        raStr = Format(praHrs, "00") & ":" & Format(praMins, "00")
        decStr = Format(pdecDegs, "00") & ":" & Format(pdecMins, "00")
        ' Seconds are 0 because the inputs are whole minutes. Declination goes in unsigned, and
        ' the code relies on HMStoDecimal writing into ra and dec, which are not set anywhere
        ' else.
        HMStoDecimal(praHrs, praMins, 0, ra)
        HMStoDecimal(pdecDegs, pdecMins, 0, dec)
        ' The sign text is prepended as is: "+" gives "+05:20", "-" gives "-05:20", and an empty
        ' string gives "05:20" with no sign.
        decStr = decSign & decStr
        ' Only an exact "-" negates dec; "+", an empty string or any other text leaves it
        ' positive, so decStr and dec can disagree when the sign text is unusual.
        If decSign = "-" Then
            dec = -dec
        End If
    End Sub
End Class
End Namespace
