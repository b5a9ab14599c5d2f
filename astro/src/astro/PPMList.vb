' Holds one star-catalogue entry given as decimal ra and dec, together with magnitude, spectral
' type, SAO number, notes, class and name. Unlike the other position classes here, the direction
' is reversed: the constructor takes the decimal values and splits them with decimalToHMS from the
' imported calculation module into hour/minute and degree/minute parts, then builds an "HH:MM"
' string and a signed "DD:MM" string. The split parts and strings are derived only in the
' constructor and are not updated if ra or dec are set later.
Imports EvroRio.calculatiions

Namespace astro
Public Class PPMList
    ''' <summary>
    ''' id and saoNbr are Strings, so leading zeros or non-numeric text are kept as given.
    ''' </summary>
    Private _id As String
    Private _vmag As Single
    Private _spectralType As String
    Private _ra As Single
    Private _dec As Single
    Private _saoNbr As String
    Private _notes As String
    Private _starClass As String
    Private _starName As String
    Private _raHrs As Integer
    Private _raMins As Single
    Private _raStr As String
    Private _decDegs As Integer
    Private _decMins As Integer
    Private _decStr As String

    Property id As String
        Get
            Return _id
        End Get
        Set(ByVal value As String)
            _id = value
        End Set
    End Property
    Property vmag As Single
        Get
            Return _vmag
        End Get
        Set(ByVal value As Single)
            _vmag = value
        End Set
    End Property
    Property spectralType As String
        Get
            Return _spectralType
        End Get
        Set(ByVal value As String)
            _spectralType = value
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
    Property dec As Single
        Get
            Return _dec
        End Get
        Set(ByVal value As Single)
            _dec = value
        End Set
    End Property
    Property saoNbr As String
        Get
            Return _saoNbr
        End Get
        Set(ByVal value As String)
            _saoNbr = value
        End Set
    End Property
    Property notes As String
        Get
            Return _notes
        End Get
        Set(ByVal value As String)
            _notes = value
        End Set
    End Property
    Property starClass As String
        Get
            Return _starClass
        End Get
        Set(ByVal value As String)
            _starClass = value
        End Set
    End Property
    Property starName As String
        Get
            Return _starName
        End Get
        Set(ByVal value As String)
            _starName = value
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
    Property decMins As Single
        Get
            Return _decMins
        End Get
        Set(ByVal value As Single)
            _decMins = value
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
    Sub New(ByVal pid As String, ByVal pvmag As Single, pSpectralType As String, pra As Single, pdec As Single,
            pSaoNbr As String, ByVal pnotes As String, ByVal pclass As String, pStarName As String)
        id = pid
        vmag = pvmag
        spectralType = pSpectralType
        ra = pra
        dec = pdec
        saoNbr = pSaoNbr
        notes = pnotes
        starClass = pclass
        starName = pStarName
        'convert
        Dim raHours As Double = ra / 15
        ' secs receives the seconds from both conversions below and is then discarded, so neither
        ' display string shows seconds.
        Dim secs As Double
        ' ra is divided by 15 above, which treats it as degrees, e.g. 83.82 becomes 5.588 h. The
        ' code relies on decimalToHMS to fill raHrs and raMins through these property arguments.
        decimalToHMS(raHours, raHrs, raMins, secs)
        ' dec is split without any scaling, into degree and minute parts.
        decimalToHMS(dec, decDegs, decMins, secs)
        ' raMins is a Single, so "00" rounds it to whole minutes for display.
        raStr = Format(raHrs, "00") & ":" & Format(raMins, "00")
        ' The sign is taken from dec itself, so a dec between -1 and 0 keeps its minus.
        decStr = If(dec < 0, "-", "+") & Format(Math.Abs(decDegs), "00") & ":" & Format(decMins, "00")
    End Sub
End Class
End Namespace
