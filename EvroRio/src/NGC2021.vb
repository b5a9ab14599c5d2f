Imports System.Globalization

''' <summary>
''' The NGC/IC 2021 catalogue's chart filter (the user's NGC filter settings) and its one-line
''' descriptions.
''' </summary>
Public Class NGC2021

    ''' <summary>
    ''' True when the object is to be drawn: always while the filter is not active ("Y");
    ''' otherwise it must pass the brightness and size thresholds (a magnitude or size of 0 is
    ''' unknown) and be of a type the user shows.
    ''' </summary>
    Public Function ChkNGC2021Filter(ByVal pVMag As Single, ByVal pXSize As Double, ByVal pYSize As Double, ByVal pObjectType As String, ByVal pFilterActive As String, ByVal pExcludeIfSmaller As Boolean, ByVal pExcludeIfDimmer As Boolean, ByVal pExcludeUnknownMag As Boolean, ByVal pMagThreshold As Integer, ByVal pExcludeUnknownSize As Boolean, ByVal pSizeThreshold As Integer, ByVal pShowStars As Boolean, ByVal pShowGC As Boolean, ByVal pShowGAL As Boolean, ByVal pShowNEB As Boolean, ByVal pShowOC As Boolean, ByVal pShowPN As Boolean, ByVal pShowOther As Boolean) As Boolean
        If pFilterActive <> "Y" Then Return True
        If pVMag = 0 Then
            If pExcludeUnknownMag Then Return False
        ElseIf pExcludeIfDimmer AndAlso pVMag > pMagThreshold Then
            Return False
        End If
        Dim size As Double = Math.Max(pXSize, pYSize)
        If size = 0 Then
            If pExcludeUnknownSize Then Return False
        ElseIf pExcludeIfSmaller AndAlso size < pSizeThreshold Then
            Return False
        End If
        Select Case If(pObjectType, "").Trim().ToUpperInvariant()
            Case "STAR", "DS", "*" : Return pShowStars
            Case "GC" : Return pShowGC
            Case "GAL" : Return pShowGAL
            Case "DN", "BN", "EN", "RN", "SN", "NEB" : Return pShowNEB
            Case "OC" : Return pShowOC
            Case "PN" : Return pShowPN
            Case Else : Return pShowOther
        End Select
    End Function

    ''' <summary>
    ''' One line for an object: the name of its type, its morphology, magnitude, size, red shift
    ''' and distance, each left out when unknown (0 or empty). pTypes holds the deep sky object
    ''' types (code, Description) from index 1 to pTypeCount; a type not there shows as its code.
    ''' </summary>
    Public Function GetNGC2021Description(ByVal pObjectType As String, ByVal pMorphology As String, ByVal pVMag As Single, ByVal pXSize As Double, ByVal pYSize As Double, ByVal pRedShift As Single, ByVal pDistMpc As Single, ByVal pTypes As Array, ByVal pTypeCount As Integer) As String
        Dim text As String = If(pObjectType, "")
        For i As Integer = 1 To pTypeCount
            If String.Equals(pTypes(i).code, pObjectType, StringComparison.OrdinalIgnoreCase) Then
                text = pTypes(i).Description
                Exit For
            End If
        Next
        If Not String.IsNullOrEmpty(pMorphology) Then text &= " " & pMorphology.Trim()
        If pVMag <> 0 Then text &= ", mag " & pVMag.ToString("0.0", CultureInfo.InvariantCulture)
        If pXSize > 0 Then text &= ", " & pXSize.ToString("0.0", CultureInfo.InvariantCulture) & If(pYSize > 0, "x" & pYSize.ToString("0.0", CultureInfo.InvariantCulture), "") & "'"
        If pRedShift <> 0 Then text &= ", z " & pRedShift.ToString("0.#####", CultureInfo.InvariantCulture)
        If pDistMpc <> 0 Then text &= ", " & pDistMpc.ToString("0.#", CultureInfo.InvariantCulture) & " Mpc"
        Return text.Trim(" "c, ","c)
    End Function

    ''' <summary>The same for a row of DAL/NGC2021.xml read as a table; a missing column counts as unknown.</summary>
    Public Function GetNGC2021Description(ByVal pRow As DataRow, ByVal pTypes As Array, ByVal pTypeCount As Integer) As String
        Return GetNGC2021Description(RowText(pRow, "objtype"), RowText(pRow, "type"), RowNumber(pRow, "VMAG"), RowNumber(pRow, "Xsize"), RowNumber(pRow, "Ysize"), RowNumber(pRow, "redShift"), RowNumber(pRow, "DistMPC"), pTypes, pTypeCount)
    End Function

    Private Shared Function RowText(ByVal pRow As DataRow, ByVal pColumn As String) As String
        Return If(pRow.Table.Columns.Contains(pColumn), Convert.ToString(pRow(pColumn), CultureInfo.InvariantCulture).Trim(), "")
    End Function

    Private Shared Function RowNumber(ByVal pRow As DataRow, ByVal pColumn As String) As Double
        Dim value As Double
        Double.TryParse(RowText(pRow, pColumn), NumberStyles.Float, CultureInfo.InvariantCulture, value)
        Return value
    End Function

End Class
