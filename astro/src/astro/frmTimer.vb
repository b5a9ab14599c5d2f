Imports EvroRio.messaging
Imports EvroRio.fieldValidation
Imports EvroRio.sharedData


Namespace astro
Public Class frmTimer

    Private gCountDown As Boolean
    ''' <summary>
    ''' Only the time of day is used. The date is always 01/01/2000.
    ''' </summary>
    Private gResetTime As DateTime ' reset time only saves time

    ''' <summary>
    ''' Button to reset timer to the last set number
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdRest_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRest.Click
        Try
            txtTime.Text = gResetTime.ToString("HH:mm:ss")
            txtTime.Focus()
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Button to set the time to 00:00:00
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdSetZero_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSetZero.Click
        Try
            txtTime.Text = "00:00:00"
            txtTime.Focus()
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Starts the timer if not already started / stops the timer if started
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdTimer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdTimer.Click
        Try
            ' This check runs before both starting and stopping.
            If Not validateEnteredTime(txtTime.Text) Then
                Exit Sub
            End If
            txtTime.Focus()
            ' Direction is only read on this click, so changing the radio buttons while running
            ' has no effect until the timer is stopped and started again.
            If rgDownUp_0.Checked = True Then gCountDown = True Else gCountDown = False

            If cmdTimer.Text = "&Start" Then
                If gCountDown = True Then
                    ' "01/01/2000" reads as the same day whether the culture puts day or month
                    ' first, so only the time part varies. The entered time becomes the reset
                    ' point for counting down.
                    gResetTime = CDate("01/01/2000 " + txtTime.Text) ' save the current time for setting the reset as we will countdown from it if set
                Else
                    ' When counting up, Reset to Last Time returns to 00:00:00.
                    gResetTime = CDate("01/01/2000 00:00:00")
                End If
                Tmr.Interval = 1000 ' set to 1 second
                Tmr.Enabled = True
                ' Read-only while running, so the tick only ever parses text it wrote itself.
                txtTime.ReadOnly = True
                cmdTimer.Text = "&Stop"
            Else
                Tmr.Enabled = False
                cmdTimer.Text = "&Start"
                txtTime.ReadOnly = False
            End If
            txtTime.Focus()
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' checks that the entered text can be converted to a valid 24 hour time
    ''' </summary>
    ''' <param name="pTime"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function validateEnteredTime(ByVal pTime As String) As Boolean
        Dim gTest As DateTime
        Try
            ' Only used to see whether the text parses. The parsed value is thrown away.
            gTest = DateTime.Parse("01/01/2000 " + pTime)
            Return True
        Catch ex As Exception
            AWBMsg("Enter a time that is less than 23:59:59 with a valid 24Hr HH:MM:SS format including zeros", "Time Format", msgType.amtError)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Makes sure when the form is closed the MDI logo is put up
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmTimer_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            frmMDI.RestablishMDILogo()
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the form and centres it
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmTimer_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            ' Centre form at run time.
            frmMDI.utlCenterForm(Me, True)

            gResetTime = CDate("01/01/2000 00:00:00")

            txtTime.Text = "00:00:00"
            txtTime.Focus()
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' On resize can be used to change the caption of the form if in mini mode
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmTimer_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Resize
        Try
            If WindowState = FormWindowState.Minimized Then
                Me.Text = txtTime.Text
            Else
                Me.Text = "Timer"
            End If
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Timer Event tick which goes off every second if the timer is enabled
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Tmr_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tmr.Tick
        Try
            Dim newTime As DateTime
            ' exit if not enabled
            If Not Tmr.Enabled Then Exit Sub

            newTime = CDate("01/01/2000 " + txtTime.Text)   ' fake a date as only ever need time for countdown time, also need to be able to add / subtract seconds
            If gCountDown = True Then
                ' Zero is caught on the tick after it is shown, so the sound plays one interval
                ' after the display reaches 00:00:00. Starting a countdown at zero stops after one
                ' second.
                If txtTime.Text = "00:00:00" Then
                    cmdTimer.Text = "&Start" ' timer finished stop
                    txtTime.ReadOnly = False
                    Tmr.Enabled = False
                    If ChkPlayZero.Checked Then
                        playWav()
                        txtTime.Focus()
                    End If
                Else
                    newTime = CDate("01/01/2000 " + txtTime.Text)   ' fake a date as only ever need time for countdown time, also need to be able to add / subtract seconds
                    ' The fixed date only carries the arithmetic. HH:mm:ss formatting drops it, so
                    ' 00:00:01 minus one second shows 00:00:00.
                    newTime = newTime.AddSeconds(-1)
                    txtTime.Text = newTime.ToString("HH:mm:ss") ' else just keep counting down
                End If
            Else
                ' Counting up wraps from 23:59:59 back to 00:00:00 and keeps running.
                If txtTime.Text = "23:59:59" Then
                    txtTime.Text = "00:00:00" ' cant count up past pass midnight so reset to zero so can keep going
                Else
                    newTime = CDate("01/01/2000 " + txtTime.Text)   ' fake a date as only ever need time for countdown time, also need to be able to add / subtract seconds
                    newTime = newTime.AddSeconds(1)
                    txtTime.Text = newTime.ToString("HH:mm:ss") ' else keep counting up
                End If
            End If

            ' Resize only fires when the window state changes, so the minimised title is refreshed
            ' here on every tick.
            If WindowState = FormWindowState.Minimized Then Me.Text = txtTime.Text
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' function that gets called by the ESC key in the MDI form which in turn closes ths form
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub KeyExit()
        Try
            Me.Close()
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' plays the sound when zero in the background
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub playWav()
        Try
            ' Background mode returns at once, so the form keeps responding while the sound plays.
            My.Computer.Audio.Play(My.Resources.timerzero, AudioPlayMode.Background)
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub
    Private Sub txtTime_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTime.Enter
        Try
            UtlHighlight()
        Catch ex As Exception
            UtlErr(ex.Message, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub
End Class
End Namespace
