' Holds one UGC catalogue entry. The constructor stores the raw hours, minutes, degrees and sign
' and derives display strings and decimal RA/Dec from them. The derived values are computed only
' in the constructor. A later property set changes just that field and does not recompute raStr,
' decStr, ra or dec.
Imports EvroRio
Namespace astro
''' <summary>
''' Every property is a plain get/set over its backing field, with no checks on range or sign.
''' </summary>
Public Class UGCList
    Private _nbr As Integer
    Private _rating As String
    Private _magnitude As Single
    Private _objsize As String
    Private _raHrs As Integer
    Private _raMins As Single
    Private _raStr As String
    Private _ra As Single
    Private _decSign As String
    Private _decDegs As Integer
    Private _decMins As Integer
    Private _decStr As String
    Private _dec As Single


    Public Property nbr() As Integer
        Get
            Return _nbr
        End Get
        Set(ByVal value As Integer)
            _nbr = value
        End Set
    End Property

    Public Property rating() As String
        Get
            Return _rating
        End Get
        Set(ByVal value As String)
            _rating = value
        End Set
    End Property

    Public Property magnitude() As Single
        Get
            Return _magnitude
        End Get
        Set(ByVal value As Single)
            _magnitude = value
        End Set
    End Property

    Public Property objsize() As String
        Get
            Return _objsize
        End Get
        Set(ByVal value As String)
            _objsize = value
        End Set
    End Property

    Public Property raHrs() As Integer
        Get
            Return _raHrs
        End Get
        Set(ByVal value As Integer)
            _raHrs = value
        End Set
    End Property

    Public Property raMins() As Single
        Get
            Return _raMins
        End Get
        Set(ByVal value As Single)
            _raMins = value
        End Set
    End Property

    Public Property decDegs() As Integer
        Get
            Return _decDegs
        End Get
        Set(ByVal value As Integer)
            _decDegs = value
        End Set
    End Property

    Public Property decMins() As Integer
        Get
            Return _decMins
        End Get
        Set(ByVal value As Integer)
            _decMins = value
        End Set
    End Property

    Public Property raStr() As String
        Get
            Return _raStr
        End Get
        Set(ByVal value As String)
            _raStr = value
        End Set
    End Property

    Public Property decStr() As String
        Get
            Return _decStr
        End Get
        Set(ByVal value As String)
            _decStr = value
        End Set
    End Property

    Public Property dec() As Single
        Get
            Return _dec
        End Get
        Set(ByVal value As Single)
            _dec = value
        End Set
    End Property

    Public Property ra() As Single
        Get
            Return _ra
        End Get
        Set(ByVal value As Single)
            _ra = value
        End Set
    End Property

    Public Sub New(ByVal pnbr As Integer, prating As String, pmagnitude As Single, pobjsize As String, praHrs As Integer, praMins As Single, pdecDegs As Integer, pdecMins As Integer, pDecSign As String)
        nbr = pnbr
        rating = prating
        magnitude = pmagnitude
        objsize = pobjsize
        raHrs = praHrs
        raMins = praMins
        decDegs = pdecDegs
        decMins = pdecMins
        ' Minutes are rounded to a whole number, with halves rounded away from zero, so 59.5
        ' becomes 60 before formatting.
        Dim raRoundMins As Integer = CInt(Math.Round(praMins, MidpointRounding.AwayFromZero))
        ' Rounding up to 60 minutes carries one hour, and Mod 24 wraps past midnight. With raHrs
        ' 23 and raMins 59.6, raRoundMins is 60, so the hour is (23 + 1) Mod 24 = 0 and raStr is
        ' "00:00".
        raStr = Format((praHrs + raRoundMins \ 60) Mod 24, "00") & ":" & Format(raRoundMins Mod 60, "00")
        decStr = Format(pdecDegs, "00") & ":" & Format(pdecMins, "00")
        ' The whole minutes of raMins are passed as minutes, and its fraction as seconds.
        HMStoDecimal(praHrs, CLng(Math.Floor(praMins)), (praMins - Math.Floor(praMins)) * 60.0, ra)
        ' Dec has no seconds component and is computed from the unsigned degrees and minutes, so
        ' the sign is applied afterwards.
        HMStoDecimal(pdecDegs, pdecMins, 0.0, dec)
        ' Any sign other than "+", including an empty string, is taken as south. dec is negated
        ' and "-" is prefixed, so 5°3' with "-" gives decStr "-05:03".
        If pDecSign = "+" Then
            decStr = "+" & decStr
        Else
            decStr = "-" & decStr
            dec = -dec
        End If


    End Sub

End Class
End Namespace
