Namespace astro
''' <summary>
''' One object of a catalogue section in the "what's visible" and constellation lists: where it comes
''' from, its number, type, magnitude, position and notes. The position arrives as hours and minutes
''' of RA and degrees and minutes of declination (signed), and is kept as text and as decimals.
''' </summary>
Public Class ConstObjectList
    Public Property source As String
    Public Property nbr As String
    Public Property type As String
    Public Property magnitude As String
    Public Property raStr As String
    Public Property decStr As String
    Public Property notes As String
    Public Property ra As Double
    Public Property dec As Double

    Sub New(ByVal psource As String, ByVal pnbr As String, ByVal ptype As String, ByVal pmagnitude As String,
            ByVal praHrs As Integer, ByVal praMins As Double, ByVal pdecDegs As Integer, ByVal pdecMins As Integer, ByVal pnotes As String)
        source = psource
        nbr = pnbr
        type = ptype
        magnitude = pmagnitude
        notes = pnotes
        raStr = praHrs.ToString("00") & ":" & Int(praMins).ToString("00")
        decStr = If(pdecDegs < 0 Or pdecMins < 0, "-", "+") & Math.Abs(pdecDegs).ToString("00") & ":" & Math.Abs(pdecMins).ToString("00")
        HMStoDecimal(praHrs, 0, praMins * 60, ra)
        HMStoDecimal(pdecDegs, pdecMins, 0, dec)
    End Sub
End Class
End Namespace
