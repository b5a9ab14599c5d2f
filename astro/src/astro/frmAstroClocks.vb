' Shows four digital clocks (local time, universal time, local sidereal time and Greenwich
' sidereal time), each drawn as six PictureBox digits taken from an image list. On load the digit
' boxes are gathered into arrays and drawn once, and each Timer1 tick redraws them. DisplayTimes
' turns the clock time into decimal hours and passes it, with the saved daylight saving, time zone
' and longitude settings, to the calendar conversion, which returns UT, GST and LST hours. Each
' result is split back into hours, minutes and seconds, formatted, and given to PopulateImageTime
' with its array.
Imports EvroRio.messaging
Imports EvroRio.calculatiions
Imports EvroRio.fieldValidation
Imports EvroRio.convert
Imports EvroRio.navigate
Imports EvroRio.calendar

Namespace astro
Public Class FrmAstroClocks

    ''' <summary>
    ''' Index 0 of each array stays empty, and slots 1 to 6 hold the digit boxes from left to right,
    ''' matching the 1-based position count in PopulateImageTime.
    ''' </summary>
    Dim ctlArrayLocalTime(6) As PictureBox
    Dim ctlArrayUTTime(6) As PictureBox
    Dim ctlArrayLSTTime(6) As PictureBox
    Dim ctlArrayGSTTime(6) As PictureBox

    Private Sub FrmAstroClocks_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'Image Controls in Control Arrays to allow dynamic setting of values
            loadImageControlArrays()

            ' This must come after loadImageControlArrays, or drawing would reach array slots that
            ' are still Nothing.
            DisplayTimes()

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub loadImageControlArrays()
        Try
            'Local Time
            ctlArrayLocalTime(1) = LocalNumber_1
            ctlArrayLocalTime(2) = LocalNumber_2
            ctlArrayLocalTime(3) = LocalNumber_3
            ctlArrayLocalTime(4) = LocalNumber_4
            ctlArrayLocalTime(5) = LocalNumber_5
            ctlArrayLocalTime(6) = LocalNumber_6

            'UT
            ctlArrayUTTime(1) = UTTime_1
            ctlArrayUTTime(2) = UTTime_2
            ctlArrayUTTime(3) = UTTime_3
            ctlArrayUTTime(4) = UTTime_4
            ctlArrayUTTime(5) = UTTime_5
            ctlArrayUTTime(6) = UTTime_6

            'LST Time
            ctlArrayLSTTime(1) = LSTTime_1
            ctlArrayLSTTime(2) = LSTTime_2
            ctlArrayLSTTime(3) = LSTTime_3
            ctlArrayLSTTime(4) = LSTTime_4
            ctlArrayLSTTime(5) = LSTTime_5
            ctlArrayLSTTime(6) = LSTTime_6

            'GST Time
            ctlArrayGSTTime(1) = GSTTime_1
            ctlArrayGSTTime(2) = GSTTime_2
            ctlArrayGSTTime(3) = GSTTime_3
            ctlArrayGSTTime(4) = GSTTime_4
            ctlArrayGSTTime(5) = GSTTime_5
            ctlArrayGSTTime(6) = GSTTime_6

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            DisplayTimes()
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub DisplayTimes()
        Try
            Dim cal As New EvroRio.calendar

            Dim strLocalTime As String = ""
            Dim strUT As String = ""
            Dim strGST As String = ""
            Dim strLST As String = ""

            Dim dteValid As Date
            Dim intDay As Integer
            Dim intMonth As Integer
            Dim intYear As Integer
            Dim strError As String = ""

            Dim dteTime = TimeOfDay
            ' "HHmmss" gives six digits with no separators, so 09:05:07 becomes "090507", and the
            ' padding below only acts on a five-character result.
            strLocalTime = dteTime.ToString("HHmmss")

            Dim formatTime As Date

            formatTime = TimeOfDay
            Dim strTime = formatTime.ToShortTimeString

            If strLocalTime.Length = 5 Then
                strLocalTime = "0" & strLocalTime
            End If
            ' Today is checked only to get the day, month and year the sidereal conversion needs.
            ' On failure a message is shown and no clock is redrawn.
            If Not utlValidDate(Today, dteValid, intDay, intMonth, intYear, strError) Then
                AWBMsg(strError, "Date", msgType.msgError)
                Exit Sub
            End If

            Dim lclH As Integer = DatePart("h", dteTime)
            Dim lclM As Integer = DatePart("n", dteTime)
            Dim lclS As Double = DatePart("s", dteTime)

            Dim LctHours As Double
            HMStoDecimal(lclH, lclM, lclS, LctHours)

            Dim gstHours As Double
            Dim lstHours As Double
            Dim utHours As Double

            'LocalTime to LST
            cal.lct_to_lst(My.Settings.DayLightSaving, My.Settings.TimeZone, My.Settings.longitude, intDay, intMonth, intYear, LctHours, utHours, gstHours, lstHours)

            'Convert Hours to H, M, S
            decimalToHMS(utHours, lclH, lclM, lclS)
            ' Int truncates fractional seconds, so 7.9 shows as 07. The colons are skipped by
            ' PopulateImageTime, which places only numeric characters.
            strUT = lclH.ToString("00") + ":" + lclM.ToString("00") + ":" + Int(lclS).ToString("00")

            decimalToHMS(gstHours, lclH, lclM, lclS)
            strGST = lclH.ToString("00") + ":" + lclM.ToString("00") + ":" + Int(lclS).ToString("00")

            decimalToHMS(lstHours, lclH, lclM, lclS)
            strLST = lclH.ToString("00") + ":" + lclM.ToString("00") + ":" + Int(lclS).ToString("00")

            'Local Time
            PopulateImageTime(strLocalTime, ctlArrayLocalTime)

            'UT
            PopulateImageTime(strUT, ctlArrayUTTime)

            'LST Time
            PopulateImageTime(strLST, ctlArrayLSTTime)

            'GST Time
            PopulateImageTime(strGST, ctlArrayGSTTime)

        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Each digit advances intPos and sets that box to the ImageList1 image whose index equals the
    ''' digit, so the images must be stored in digit order 0 to 9. Other characters are skipped
    ''' without advancing, so "12:34:56" fills boxes 1 to 6. More than six digits would index past
    ''' the array, and the error would go to UtlErr.
    ''' </summary>
    Private Sub PopulateImageTime(ByVal LocalTime As String, ByVal fieldArray As Object)
        Try

            Dim intPointer As Short = 0
            Dim intDigital As Short = 0
            Dim intPos As Short = 0

            For intPointer = 1 To Len(LocalTime)
                If IsNumeric(Mid(LocalTime, intPointer, 1)) Then
                    intPos += 1

                    intDigital = Val(Mid(LocalTime, intPointer, 1))
                    fieldArray(intPos).Image = ImageList1.Images(intDigital)
                End If
            Next
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Closing the form also raises FormClosed below.
    ''' </summary>
    Public Sub KeyExit()
        Try
            Me.Close()
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' After the form closes, the MDI parent is told to restore its logo.
    ''' </summary>
    Private Sub FrmAstroClocks_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            frmMDI.RestablishMDILogo()
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
End Class
End Namespace
