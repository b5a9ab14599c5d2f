Imports System.Text.RegularExpressions

''' <summary>
''' NGC 2000.0 objects: the type code and Dreyer's description decoded into words, and the chart
''' filter of the NGC preferences. The decode tables are globalVars.NGCTypes and
''' globalVars.NGCDescriptions (filled from index 1 by the program's data layer).
''' </summary>
Public Class NGC

    ''' <summary>
    ''' pDesc receives the type's description (the code itself when the table does not hold it).
    ''' pNotes receives pDescription with each word made only of description codes written out,
    ''' e.g. "vB, pL, iF" gives "very bright, pretty large, irregular figure"; other words (names,
    ''' numbers) are kept as they are.
    ''' </summary>
    Public Sub GetNGCDecodes(ByVal pType As String, ByRef pDesc As String, ByVal pDescription As String, ByRef pNotes As String)
        pDesc = pType
        For i As Integer = 1 To globalVars.totalNGCType
            If globalVars.NGCTypes(i).code = pType Then
                pDesc = globalVars.NGCTypes(i).Description
                Exit For
            End If
        Next
        pNotes = ""
        ' The separators (spaces and commas) are kept in the result as they were.
        For Each part As String In Regex.Split(pDescription, "([ ,]+)")
            pNotes &= DecodeWord(part)
        Next
    End Sub

    ''' <summary>
    ''' The word as codes, longest code first ("!!!" before "!", "iF" before "i"), or the word
    ''' unchanged when some part of it is not a code.
    ''' </summary>
    Private Function DecodeWord(ByVal pWord As String) As String
        Dim words As New List(Of String)
        Dim pos As Integer = 0
        If pWord.Trim(" "c, ","c) = "" Then Return pWord
        Do While pos < pWord.Length
            Dim best As Integer = 0
            Dim bestLength As Integer = 0
            For i As Integer = 1 To globalVars.totalNGCDescrip
                Dim code As String = globalVars.NGCDescriptions(i).code
                If code.Length > bestLength AndAlso pos + code.Length <= pWord.Length AndAlso String.CompareOrdinal(pWord, pos, code, 0, code.Length) = 0 Then
                    best = i
                    bestLength = code.Length
                End If
            Next
            If best = 0 Then Return pWord
            words.Add(globalVars.NGCDescriptions(best).meaning)
            pos += bestLength
        Loop
        Return String.Join(" ", words)
    End Function

    ''' <summary>
    ''' True when the object is to be shown. With the filter not active ("Y") every object shows.
    ''' Otherwise an object is left out when its type's box is off (types outside the known groups
    ''' count as unknown), when it is marked remarkable (!), very remarkable (!!) or magnificent
    ''' (!!!) and that box is off, when its magnitude is unknown (0) and unknown brightness is
    ''' excluded or it is fainter ("M": more than) or brighter ("L": less than) than the
    ''' brightness threshold, and likewise for its diameter against the size threshold.
    ''' </summary>
    Public Function ChkNGClFilter(ByVal pDesc As String, ByVal pMag As Single, ByVal pDiam As Single, ByVal pType As String,
                                  ByVal pFilterActive As String, ByVal pBrightnessExclude As Boolean, ByVal pBrightnessDirection As String,
                                  ByVal pBrightnessThreshold As Single, ByVal pSizeExclude As Boolean, ByVal pSizeDirection As String,
                                  ByVal pSizeThreshold As Single, ByVal pShowExcludeUnknown As Boolean, ByVal pShowStars As Boolean,
                                  ByVal pShowGlobs As Boolean, ByVal pShowGalaxies As Boolean, ByVal pShowNebs As Boolean,
                                  ByVal pShowOpen As Boolean, ByVal pShowPnebs As Boolean, ByVal pShowRemarkable As Boolean,
                                  ByVal pShowVRemarkable As Boolean, ByVal pShowMagnificent As Boolean) As Boolean
        If pFilterActive <> "Y" Then Return True

        Select Case Trim(pType)
            Case "Gx"
                If Not pShowGalaxies Then Return False
            Case "Gb"
                If Not pShowGlobs Then Return False
            Case "OC"
                If Not pShowOpen Then Return False
            Case "Nb", "Kt"
                If Not pShowNebs Then Return False
            Case "C+N"
                If Not (pShowOpen Or pShowNebs) Then Return False
            Case "Pl"
                If Not pShowPnebs Then Return False
            Case "*", "D*", "***", "Ast"
                If Not pShowStars Then Return False
            Case Else
                If pShowExcludeUnknown Then Return False
        End Select

        If InStr(pDesc, "!!!") > 0 Then
            If Not pShowMagnificent Then Return False
        ElseIf InStr(pDesc, "!!") > 0 Then
            If Not pShowVRemarkable Then Return False
        ElseIf InStr(pDesc, "!") > 0 Then
            If Not pShowRemarkable Then Return False
        End If

        If Not PassesThreshold(pMag, pBrightnessExclude, pBrightnessDirection, pBrightnessThreshold) Then Return False
        Return PassesThreshold(pDiam, pSizeExclude, pSizeDirection, pSizeThreshold)
    End Function

    Private Function PassesThreshold(ByVal pValue As Single, ByVal pExcludeUnknown As Boolean, ByVal pDirection As String, ByVal pThreshold As Single) As Boolean
        If pValue = 0 Then Return Not pExcludeUnknown
        If pDirection = "M" AndAlso pValue > pThreshold Then Return False
        If pDirection = "L" AndAlso pValue < pThreshold Then Return False
        Return True
    End Function

End Class
