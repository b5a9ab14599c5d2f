Namespace astro
''' <summary>One row of the Caldwell table (declination signed).</summary>
Public Class CaldwellList
    Public Property nbr As Integer
    Public Property type As String
    Public Property constCode As String
    ''' <summary>
    ''' A number here, where ConstObjectList carries its magnitude as text.
    ''' </summary>
    Public Property magnitude As Double
    Public Property raHrs As Integer
    Public Property raMins As Double
    Public Property decDegs As Integer
    Public Property decMins As Integer
    ''' <summary>
    ''' dist and howBig stay as the text supplied, so no arithmetic or numeric sort applies to them.
    ''' </summary>
    Public Property dist As String
    Public Property howBig As String
    Public Property comments As String
    Public Property notes As String
    ''' <summary>
    ''' ngcIcNbr and ngcIc are held apart from nbr, which is the value
    ''' caldwellTableAdapter.GetDataByNbr looks up.
    ''' </summary>
    Public Property ngcIcNbr As Integer
    Public Property ngcIc As String

    ''' <summary>
    ''' Copies each argument without checks; the declination follows the same signed
    ''' degrees-and-minutes rule as BrightestStarsList.
    ''' </summary>
    Sub New(ByVal pnbr As Integer, ByVal ptype As String, ByVal pconstCode As String, ByVal pmagnitude As Double,
            ByVal praHrs As Integer, ByVal praMins As Double, ByVal pdecDegs As Integer, ByVal pdecMins As Integer,
            ByVal pdist As String, ByVal phowBig As String, ByVal pcomments As String, ByVal pnotes As String,
            ByVal pngcIcNbr As Integer, ByVal pngcIc As String)
        nbr = pnbr
        type = ptype
        constCode = pconstCode
        magnitude = pmagnitude
        raHrs = praHrs
        raMins = praMins
        decDegs = pdecDegs
        decMins = pdecMins
        dist = pdist
        howBig = phowBig
        comments = pcomments
        notes = pnotes
        ngcIcNbr = pngcIcNbr
        ngcIc = pngcIc
    End Sub
End Class
End Namespace
