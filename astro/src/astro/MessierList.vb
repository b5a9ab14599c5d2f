Namespace astro
''' <summary>One row of the Messier table: the same columns as a row of the Caldwell table.</summary>
Public Class MessierList
    Inherits CaldwellList

    Sub New(ByVal pnbr As Integer, ByVal ptype As String, ByVal pconstCode As String, ByVal pmagnitude As Double,
            ByVal praHrs As Integer, ByVal praMins As Double, ByVal pdecDegs As Integer, ByVal pdecMins As Integer,
            ByVal pdist As String, ByVal phowBig As String, ByVal pcomments As String, ByVal pnotes As String,
            ByVal pngcIcNbr As Integer, ByVal pngcIc As String)
        MyBase.New(pnbr, ptype, pconstCode, pmagnitude, praHrs, praMins, pdecDegs, pdecMins, pdist, phowBig, pcomments, pnotes, pngcIcNbr, pngcIc)
    End Sub
End Class
End Namespace
