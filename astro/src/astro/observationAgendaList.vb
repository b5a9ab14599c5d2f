Imports EvroRio.calculatiions

Namespace astro
''' <summary>
''' Observing plan entry. completeYNAsYesNo, raStr, decStr, ra and dec are all set once in the
''' constructor and do not follow later property changes.
''' </summary>
Public Class observationAgendaList
    ''' <summary>
    ''' obsDate is kept as text and is not parsed or checked as a date here.
    ''' </summary>
    Private _obsDate As String
    Private _seqNo As Integer
    Private _oitCode As String
    Private _objectName As String
    Private _constCode As String
    ''' <summary>
    ''' The RA and Dec parts are stored without a range check. For example, raMins 75 stays 75, and
    ''' raStr then shows "75" as minutes.
    ''' </summary>
    Private _raHrs As Integer
    Private _raMins As Integer
    Private _raSecs As Integer
    Private _raStr As String
    Private _ra As Single
    Private _decSign As String
    Private _decDegs As Integer
    Private _decMins As Integer
    Private _decSecs As Integer
    Private _decStr As String
    Private _dec As Single
    Private _mag As Single
    Private _completeYN As Integer
    Private _completeYNAsYesNo As String
    Private _objectNotes As String
    Private _obsNotes As String
    Private _ID As Integer

    Property obsDate As String
        Get
            Return _obsDate
        End Get
        Set(value As String)
            _obsDate = value
        End Set
    End Property
    Property seqNo As Integer
        Get
            Return _seqNo
        End Get
        Set(value As Integer)
            _seqNo = value
        End Set
    End Property
    Property oitCode As String
        Get
            Return _oitCode
        End Get
        Set(value As String)
            _oitCode = value
        End Set
    End Property
    Property objectName As String
        Get
            Return _objectName
        End Get
        Set(value As String)
            _objectName = value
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
    Property raSecs As Integer
        Get
            Return _raSecs
        End Get
        Set(value As Integer)
            _raSecs = value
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
    Property decSecs As Integer
        Get
            Return _decSecs
        End Get
        Set(value As Integer)
            _decSecs = value
        End Set
    End Property
    Property mag As Single
        Get
            Return _mag
        End Get
        Set(value As Single)
            _mag = value
        End Set
    End Property
    Property completeYN As Integer
        Get
            Return _completeYN
        End Get
        Set(value As Integer)
            _completeYN = value
        End Set
    End Property
    Property completeYNAsYesNo As String
        Get
            Return _completeYNAsYesNo
        End Get
        Set(value As String)
            _completeYNAsYesNo = value
        End Set
    End Property

    Property objectNotes As String
        Get
            Return _objectNotes
        End Get
        Set(value As String)
            _objectNotes = value
        End Set
    End Property
    Property obsNotes As String
        Get
            Return _obsNotes
        End Get
        Set(value As String)
            _obsNotes = value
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
    ''' <summary>
    ''' pdecSecs has no ByVal keyword, but ByVal is the Visual Basic default, so it is passed the
    ''' same way as the others.
    ''' </summary>
    Sub New(ByVal pobsDate As String, ByVal pseqNo As Integer,
            ByVal poitCode As String, ByVal pobjectName As String, ByVal pconstCode As String,
            ByVal praHrs As Integer, ByVal praMins As Integer, ByVal praSecs As Integer,
            ByVal pdecSign As String, ByVal pdecDegs As Integer, ByVal pdecMins As Integer, pdecSecs As Integer,
            ByVal pmag As Single,
            ByVal pcompleteYN As Integer, ByVal pobjectNotes As String, ByVal pobsNotes As String,
            ByVal pID As Integer)
        obsDate = pobsDate
        seqNo = pseqNo
        oitCode = poitCode
        objectName = pobjectName
        constCode = pconstCode
        raHrs = praHrs
        raMins = praMins
        raSecs = praSecs
        decSign = pdecSign
        decDegs = pdecDegs
        decMins = pdecMins
        decSecs = pdecSecs
        mag = pmag
        ' The raw integer is kept alongside the "Yes"/"No" text derived just below, and callers
        ' may read either.
        completeYN = pcompleteYN
        objectNotes = pobjectNotes
        obsNotes = pobsNotes
        ID = pID
        ' Only 0 gives "No". Any other value, including a negative one, shows as "Yes".
        If pcompleteYN = 0 Then
            completeYNAsYesNo = "No"
        Else
            completeYNAsYesNo = "Yes"
        End If
        'calculate the ra and dec strings
        raStr = Format(praHrs, "00") & ":" & Format(praMins, "00")
        'make sure that the dec has leading zeroes...
        decStr = Format(pdecDegs, "00") & ":" & Format(pdecMins, "00")
        ' A negative pdecDegs shows "-" because Format writes it, e.g. -5 and 30 give "-05:30".
        ' Otherwise pdecSign decides, so a "-" with 0 degrees gives e.g. "-00:30".
        If pdecDegs >= 0 Then
            ' The comparison is exact. "+", an empty string, Nothing or any other text all fall
            ' through to "+". Unlike the other star lists, the sign text is replaced by "-" or "+"
            ' rather than prefixed as given.
            If pdecSign = "-" Then
                decStr = "-" & decStr
            Else
                decStr = "+" & decStr
            End If
        End If
        'calculate the ra in units of hours
        'made public in calculations module
        HMStoDecimal(praHrs, praMins, 0, ra)
        ' Along with the ra call above, seconds are kept in raSecs and decSecs but passed as 0 and
        ' left out of raStr and decStr, so ra and dec resolve to whole minutes. dec is negated
        ' afterwards only when pdecDegs is not negative and pdecSign is "-".
        HMStoDecimal(pdecDegs, pdecMins, 0, dec)
        ' The dec > 0 test skips negation when dec is already zero or negative, so 0° 0′ with "-"
        ' leaves dec at 0. With a negative pdecDegs, the signed degrees go straight into
        ' HMStoDecimal above, and no sign correction follows here.
        If pdecDegs >= 0 And pdecSign = "-" And dec > 0 Then
            dec = -dec
        End If
    End Sub
End Class
End Namespace
