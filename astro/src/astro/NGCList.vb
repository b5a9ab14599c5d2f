Namespace astro
''' <summary>One row of the NGC 2000.0 table (declination signed, diameter in arc minutes).</summary>
Public Class NGCList
    Public Property id As String
    Public Property type As String
    Public Property constCode As String
    Public Property magnitude As Double
    Public Property magType As String
    Public Property raHrs As Integer
    Public Property raMins As Double
    Public Property decDegs As Integer
    Public Property decMins As Integer
    Public Property diameter As Double
    Public Property description As String
    Public Property notes As String
    Public Property icOrNgc As String
    Public Property size As String
    Public Property pa As String
    ''' <summary>
    ''' The three photometric values are Object, so a DBNull from the table stays distinct from a
    ''' real magnitude of 0. Readers must test the value before converting it.
    ''' </summary>
    Public Property vmag As Object
    Public Property bmag As Object
    Public Property brt As Object
    Public Property ngcEquiv As String
    Public Property icEquiv As String
    Public Property otherCatalogs As String
    ''' <summary>
    ''' This is the table's nbr column, which ngc2000TableAdapter sorts by and FrmLOV's NGC list
    ''' returns in OutParams(1), separate from the text id.
    ''' </summary>
    Public Property nbr As Integer

    ''' <summary>
    ''' Only the Object parameters go through &amp; "". pid and pconstCode are String and are stored
    ''' as given, so a Nothing passed there stays Nothing.
    ''' </summary>
    Sub New(ByVal pid As String, ByVal ptype As Object, ByVal pconstCode As String, ByVal pmagnitude As Double, ByVal pmagType As Object,
            ByVal praHrs As Integer, ByVal praMins As Double, ByVal pdecDegs As Integer, ByVal pdecMins As Integer, ByVal pdiameter As Double,
            ByVal pdescription As Object, ByVal pnotes As Object, ByVal picOrNgc As Object, ByVal psize As Object, ByVal ppa As Object,
            ByVal pvmag As Object, ByVal pbmag As Object, ByVal pbrt As Object, ByVal pngcEquiv As Object, ByVal picEquiv As Object,
            ByVal potherCatalogs As Object, ByVal pnbr As Integer)
        ' The catalogue leaves many fields empty (DBNull); text fields take "" and the three
        ' photometric values stay as read.
        id = pid
        ' Concatenating with "" also turns a non-string value into its text, so type is never
        ' Nothing.
        type = ptype & ""
        constCode = pconstCode
        magnitude = pmagnitude
        magType = pmagType & ""
        raHrs = praHrs
        raMins = praMins
        decDegs = pdecDegs
        decMins = pdecMins
        diameter = pdiameter
        description = pdescription & ""
        notes = pnotes & ""
        icOrNgc = picOrNgc & ""
        size = psize & ""
        pa = ppa & ""
        vmag = pvmag
        bmag = pbmag
        brt = pbrt
        ngcEquiv = pngcEquiv & ""
        icEquiv = picEquiv & ""
        otherCatalogs = potherCatalogs & ""
        nbr = pnbr
    End Sub
End Class
End Namespace
