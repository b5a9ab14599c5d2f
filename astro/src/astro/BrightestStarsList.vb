Namespace astro
''' <summary>One row of the brightest stars table (declination signed).</summary>
Public Class BrightestStarsList
    Public Property name As String
    Public Property constCode As String
    Public Property magV As Double
    Public Property letter As String
    Public Property spectralType As String
    Public Property remarks As String
    Public Property raHrs As Integer
    ''' <summary>
    ''' Minutes of RA may be fractional; ConstObjectList, given such a value, prints only its whole
    ''' part and passes raMins times 60 as seconds to HMStoDecimal.
    ''' </summary>
    Public Property raMins As Double
    ''' <summary>
    ''' The sign can sit on the degrees or the minutes: ConstObjectList writes a minus when either
    ''' is negative, so 0 and -30 prints as -00:30.
    ''' </summary>
    Public Property decDegs As Integer
    Public Property decMins As Integer

    Sub New(ByVal pname As String, ByVal pconstCode As String, ByVal pmagV As Double, ByVal pletter As String,
            ByVal pspectralType As String, ByVal premarks As String, ByVal praHrs As Integer, ByVal praMins As Double,
            ByVal pdecDegs As Integer, ByVal pdecMins As Integer)
        name = pname
        constCode = pconstCode
        magV = pmagV
        letter = pletter
        spectralType = pspectralType
        remarks = premarks
        raHrs = praHrs
        raMins = praMins
        decDegs = pdecDegs
        decMins = pdecMins
    End Sub
End Class
End Namespace
