Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports System.Windows.Forms.Cursor

''' <summary>
''' Shared helpers for filtering keystrokes in text boxes and for checking numbers, dates and times
''' typed into forms.
''' </summary>
Public Class FieldValidation

#Region "Variables & Constants"
   ''' <summary>
   ''' Inclusive year bounds used by utlValidDate.
   ''' </summary>
   Const MIN_DATE As Int16 = 1900
   Const MAX_DATE As Int16 = 2100

   ''' <summary>
   ''' Values accepted by utlChangeCursor.
   ''' </summary>
   Public Const Working As Int16 = 0
   Public Const Normal As Int16 = 1
   ''' <summary>
   ''' The cursor kinds by name, for UtlChangeCursor.
   ''' </summary>
   Public Enum cursorType As Short
      cursorHourGlass = Working
      cursorDefault = Normal
   End Enum

#End Region

   Public Shared Function UtlInitCap(ByVal pstr As String) As String
      ' ensures 1st letter of a word or words entered into the text box
      ' are converted to uppercase  i.e. joe blogs is converted into
      ' Joe Blogs
      Dim i As Int16, tmpstr As String
      UtlInitCap = ""
      tmpstr = ""
      ' The rest of the text is lowercased, so "McDONALD" becomes "Mcdonald". Empty input returns
      ' "".
      If Len(pstr) > 0 Then tmpstr = UCase(Mid(pstr, 1, 1)) + LCase(Mid(pstr, 2))
      i = InStr(1, tmpstr, " ")
      ' The word after every space is capitalised: "mary jane smith" gives "Mary Jane
      ' Smith".
      Do While i > 0
         tmpstr = Mid(tmpstr, 1, i) + UCase(Mid(tmpstr, i + 1, 1)) + Mid(tmpstr, i + 2)
         i = InStr(i + 1, tmpstr, " ")
      Loop
      UtlInitCap = tmpstr
      Return UtlInitCap
   End Function
   Public Shared Function UtlAlphaOnly(ByVal pKeyAscii As Int16) As Int16
      ' used to ensure only alphabetic and key backspace, and space
      ' key (to allow input of i.e. first name Mary Jane)
      ' characters can be entered into a text box
      Const Backspace As Int16 = 8, tab As Int16 = 9
      ' Lets through A-Z (65-90), a-z (97-122), space, backspace and tab. Any other key comes back
      ' as 0 with a beep.
      If (pKeyAscii < 65 Or pKeyAscii > 122 Or (pKeyAscii >= 91 And pKeyAscii <= 96)) And _
         pKeyAscii <> 32 And pKeyAscii <> Backspace And pKeyAscii <> tab Then
         UtlAlphaOnly = 0
         Beep()
      Else
         UtlAlphaOnly = pKeyAscii
      End If
      Return UtlAlphaOnly
   End Function
   Public Shared Function UtlAlphaNumOnly(ByVal pKeyAscii As Int16) As Int16
      ' ensure only alphanumeric characters and key backspace, and
      ' space key (to allow input of i.e. first name Mary Jane)
      ' are entered into a text box
      Const Backspace As Int16 = 8, tab As Int16 = 9
      ' Same as UtlAlphaOnly, but digits 48-57 are let through as well.
      If (pKeyAscii < 48 Or pKeyAscii > 122 Or (pKeyAscii >= 91 And _
         pKeyAscii <= 96) Or (pKeyAscii >= 58 And pKeyAscii <= 64)) And _
           pKeyAscii <> 32 And pKeyAscii <> Backspace And pKeyAscii <> tab Then
         UtlAlphaNumOnly = 0
         Beep()
      Else
         UtlAlphaNumOnly = pKeyAscii
      End If
      Return UtlAlphaNumOnly
   End Function
   Public Shared Function UtlNumericOnly(ByVal pKeyAscii As Int16, _
                                         Optional ByVal pSign As Boolean = False) As Int16
      Const Backspace As Int16 = 8, tab As Int16 = 9
      ' checks characters entered into a text box are numeric
      If pSign And (pKeyAscii = 43 Or pKeyAscii = 45) Then
         UtlNumericOnly = pKeyAscii
      Else
         If (pKeyAscii < 48 Or pKeyAscii > 57) And _
            pKeyAscii <> Backspace And pKeyAscii <> tab Then
            UtlNumericOnly = 0
            Beep()
         Else
            UtlNumericOnly = pKeyAscii
         End If
      End If

      Return UtlNumericOnly
   End Function
   '
   Public Shared Function UtlRealOnly(ByVal pKeyAscii As Int16, _
                                      Optional ByVal pSign As Boolean = False) As Int16
      ' checks that key press is a number, sign, decimal point, comma, tab or backspace
      ' - used for inputing real numbers into an input box
      '
      '   -- d is the decimal point
      '
      Const Backspace As Int16 = 8, tab As Int16 = 9, d As Int16 = 46

      If pSign And (pKeyAscii = 43 Or pKeyAscii = 45) Then
         UtlRealOnly = pKeyAscii
      ElseIf (pKeyAscii < 48 Or pKeyAscii > 57) And _
             pKeyAscii <> Backspace And pKeyAscii <> d And pKeyAscii <> 44 And pKeyAscii <> tab Then
         UtlRealOnly = 0
         Beep()
      Else
         UtlRealOnly = pKeyAscii
      End If
   End Function
   '
   Public Shared Function utlValidateReal(ByVal pValue As String) As Boolean
      Try
         Dim dblnumber As Double
         ' The implicit string-to-Double conversion throws on non-numeric text (including ""), and
         ' that throw becomes False.
         dblnumber = pValue
         Return True
      Catch ex As Exception
         Return False
      End Try

   End Function
   '
   Public Shared Function utlValidDate(ByVal pstrVal As Object, ByRef Pdate As Date, ByRef Pday As Int32, ByRef pMonth As Int32, ByRef pYear As Int32, ByRef pErrStr As String) As Boolean
      'checks format is a real datae
      pErrStr = "Inavlid date - check format and check that year is between " & MIN_DATE.ToString & "  " & MAX_DATE.ToString
      Try
         If Not IsDate(pstrVal) Then
            pErrStr = "Inavlid date format"
            Return False
         Else
            ' Pdate, Pday, pMonth and pYear are filled even when the year check below then returns
            ' False.
            Pdate = pstrVal
            Pday = DatePart("d", Pdate)
            pMonth = DatePart("m", Pdate)
            pYear = DatePart("yyyy", Pdate)
            ' Both bounds are inclusive.
            If pYear < MIN_DATE Or pYear > MAX_DATE Then
               pErrStr = "Date must be between years " & MIN_DATE.ToString & " " & MAX_DATE.ToString
               Return False
            End If
            Return True
         End If
      Catch ex As Exception
         Return False
      End Try

   End Function
   Public Shared Function utlValidDateRange(ByVal pstrVal As Object, ByVal pMinYear As Int32, ByVal pMaxYear As Int32, ByRef Pdate As Date, ByRef Pday As Int32, ByRef pMonth As Int32, ByRef pYear As Int32, ByRef pErrStr As String) As Boolean
      'checks format is a real datae
      pErrStr = "Inavlid date - check format and check that year is between " & pMinYear.ToString & "  " & pMaxYear.ToString
      Try
         If Not IsDate(pstrVal) Then
            pErrStr = "Inavlid date format"
            Return False
         Else
            Pdate = pstrVal
            Pday = DatePart("d", Pdate)
            pMonth = DatePart("m", Pdate)
            pYear = DatePart("yyyy", Pdate)
            If pYear < pMinYear Or pYear > pMaxYear Then
               pErrStr = "Date must be between years " & pMinYear.ToString & " " & pMaxYear.ToString
               Return False
            End If
            Return True
         End If
      Catch ex As Exception
         Return False
      End Try

   End Function
   '
   Public Shared Function UtlIsNumber(ByVal pNumber As String) As Boolean
      ' checks whether pNumer is a valid number
      Dim intCheck As Regex
      If pNumber = "" Then Return False
      ' Only digits may appear, with one optional leading minus sign: "12" and "-5" pass, "1.5"
      ' and "+3" fail.
      intCheck = New Regex("^-?[0-9]+\z")
      Return intCheck.IsMatch(pNumber)
   End Function


   Public Shared Function utlValidTime(ByVal pstrVal As String, ByRef pHr As Int32, ByRef pMin As Int32) As Boolean
      Dim tmpDate As Date
      Try
         ' A fixed date is put in front so that only the time part is parsed. "14:30" gives 14 and
         ' 30, and "2:30 PM" gives 14 and 30, since "h" returns 0 to 23.
         tmpDate = "1/1/2000 " & pstrVal
         pHr = DatePart("h", tmpDate)
         pMin = DatePart("n", tmpDate)
         Return True
      Catch ex As Exception
         Return False
      End Try

   End Function
   '
   Public Shared Function utlIsDigit(ByVal pchr As String) As Boolean
      ' Only a one-character string can match; "12" returns False.
      Select Case pchr
         Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
            Return True
         Case Else
            Return False
      End Select
   End Function
   ' 
   Public Shared Function utlGetTodayShortDate() As String
      Return Today.ToShortDateString
   End Function
   '
   Public Shared Function utlGetTodayShortTime() As String
      Return Now.ToShortTimeString
   End Function
   '
   Public Shared Sub UtlChangeCursor(Optional ByVal pType As Int16 = Normal)
      On Error Resume Next
      Select Case pType
         Case Working
            current = Cursors.WaitCursor
         Case Normal
            current = Cursors.Default
         ' Any unknown value falls back to the default cursor.
         Case Else
            current = Cursors.Default
      End Select
   End Sub
   '
   Public Shared Sub UtlHighlight()
      On Error GoTo L0
L0:
   End Sub
   '
   Public Shared Function val_nbr_range(ByVal p_str As String, _
                                        ByVal p_low As Double, _
                                        ByVal p_high As Double, _
                                        ByVal p_val As Double) As Boolean
      'ensures a value id between two limits
      If p_val < p_low Or p_val > p_high Then
         Call messaging.AWBMsg(p_str & " must be between " & _
                               Str(p_low) & " and " & Str(p_high), "Validation", messaging.msgType.Errors)
         Return False
      Else
         Return True
      End If

   End Function

End Class
