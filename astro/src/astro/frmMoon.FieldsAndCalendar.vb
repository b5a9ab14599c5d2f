' Builds two ordered lists of the form's 31 text boxes and 31 phase picture boxes, tagging each
' control with its list position so that equal tags pair a text box with a picture box. It also
' drives a pop-up month calendar: one button shows or hides it, and picking a date writes it into
' f_date, closes the calendar and refreshes sunrise and sunset. When a setting allows, picking a
' date also reruns the calendar drawing. Every handler reports exceptions through messaging.UtlErr
' with its own method name.
Imports EvroRio
Namespace astro
Partial Public Class frmMoon
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clearing first lets this run again without doubling entries, and the order of the Add calls
    ''' fixes list positions, so txtLabel_5 ends up at index 5.
    ''' </summary>
    Private Sub setUpFieldCollections()
        Try
            _txtLabels.Clear()

            _txtLabels.Add(Me.txtLabel_0)
            _txtLabels.Add(Me.txtLabel_1)
            _txtLabels.Add(Me.txtLabel_2)
            _txtLabels.Add(Me.txtLabel_3)
            _txtLabels.Add(Me.txtLabel_4)
            _txtLabels.Add(Me.txtLabel_5)
            _txtLabels.Add(Me.txtLabel_6)
            _txtLabels.Add(Me.txtLabel_7)
            _txtLabels.Add(Me.txtLabel_8)
            _txtLabels.Add(Me.txtLabel_9)
            _txtLabels.Add(Me.txtLabel_10)
            _txtLabels.Add(Me.txtLabel_11)
            _txtLabels.Add(Me.txtLabel_12)
            _txtLabels.Add(Me.txtLabel_13)
            _txtLabels.Add(Me.txtLabel_14)
            _txtLabels.Add(Me.txtLabel_15)
            _txtLabels.Add(Me.txtLabel_16)
            _txtLabels.Add(Me.txtLabel_17)
            _txtLabels.Add(Me.txtLabel_18)
            _txtLabels.Add(Me.txtLabel_19)
            _txtLabels.Add(Me.txtLabel_20)
            _txtLabels.Add(Me.txtLabel_21)
            _txtLabels.Add(Me.txtLabel_22)
            _txtLabels.Add(Me.txtLabel_23)
            _txtLabels.Add(Me.txtLabel_24)
            _txtLabels.Add(Me.txtLabel_25)
            _txtLabels.Add(Me.txtLabel_26)
            _txtLabels.Add(Me.txtLabel_27)
            _txtLabels.Add(Me.txtLabel_28)
            _txtLabels.Add(Me.txtLabel_29)
            _txtLabels.Add(Me.txtLabel_30)

            ' Same scheme for the picture boxes: ImgPhase_0 through ImgPhase_30 fill indexes 0 to
            ' 30.
            _imgPhases.Clear()

            _imgPhases.Add(Me.ImgPhase_0)
            _imgPhases.Add(Me.ImgPhase_1)
            _imgPhases.Add(Me.ImgPhase_2)
            _imgPhases.Add(Me.ImgPhase_3)
            _imgPhases.Add(Me.ImgPhase_4)
            _imgPhases.Add(Me.ImgPhase_5)
            _imgPhases.Add(Me.ImgPhase_6)
            _imgPhases.Add(Me.ImgPhase_7)
            _imgPhases.Add(Me.ImgPhase_8)
            _imgPhases.Add(Me.ImgPhase_9)
            _imgPhases.Add(Me.ImgPhase_10)
            _imgPhases.Add(Me.ImgPhase_11)
            _imgPhases.Add(Me.ImgPhase_12)
            _imgPhases.Add(Me.ImgPhase_13)
            _imgPhases.Add(Me.ImgPhase_14)
            _imgPhases.Add(Me.ImgPhase_15)
            _imgPhases.Add(Me.ImgPhase_16)
            _imgPhases.Add(Me.ImgPhase_17)
            _imgPhases.Add(Me.ImgPhase_18)
            _imgPhases.Add(Me.ImgPhase_19)
            _imgPhases.Add(Me.ImgPhase_20)
            _imgPhases.Add(Me.ImgPhase_21)
            _imgPhases.Add(Me.ImgPhase_22)
            _imgPhases.Add(Me.ImgPhase_23)
            _imgPhases.Add(Me.ImgPhase_24)
            _imgPhases.Add(Me.ImgPhase_25)
            _imgPhases.Add(Me.ImgPhase_26)
            _imgPhases.Add(Me.ImgPhase_27)
            _imgPhases.Add(Me.ImgPhase_28)
            _imgPhases.Add(Me.ImgPhase_29)
            _imgPhases.Add(Me.ImgPhase_30)


            ' Tags are stored as boxed Short values, so code reading a Tag back must convert it
            ' from Short; txtLabel_30 ends up with Tag 30.
            Dim index As Short = 0
            'Set the tag to equal index, so we can associate the textbox objs (labels) with their position
            For Each item As TextBox In _txtLabels
                item.Tag = index
                index += 1S
            Next
            ' The counter restarts at zero so ImgPhase_n gets the same tag as txtLabel_n.
            index = 0
            For Each item As PictureBox In _imgPhases
                item.Tag = index
                index += 1S
            Next

        Catch ex As Exception
            ' An exception here skips the remaining steps, so the lists or tags can be left partly
            ' set up.
            messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

#Region "Menu Funcs"

    Private Sub cmdShowMonthView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowMonthView.Click
        Try
            ' Each click flips visibility, so the same button both opens and closes the calendar.
            MonthCalendar.Visible = Not (MonthCalendar.Visible)
        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub


    Private Sub MonthCalendar_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar.DateSelected
        Try

            ' The short date uses the current culture's format, and this text is what the later
            ' steps read.
            f_date.Text = MonthCalendar.SelectionStart.ToShortDateString
            ' The calendar was open when the user picked a date, so toggling here closes it.
            MonthCalendar.Visible = Not (MonthCalendar.Visible)


            ' Sunrise and sunset are refreshed from the text field before any redraw.
            ShowSunRiseSet(f_date.Text)
            ' Only the exact value "Y" triggers the redraw; any other value, including "y" or
            ' blank, skips it.
            If My.Settings.PrefOptionAutoRedrawDateIncDec = "Y" Then
                cmdCals_Click(sender, e)
            End If

            ' Focus goes back to the date field so the user can keep editing the date there.
            f_date.Focus()

        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    Private Sub MonthCalendar_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar.DateChanged

    End Sub

    Private Sub txtLabel_5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_5.TextChanged

    End Sub

    Private Sub txtLabel_17_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_17.TextChanged

    End Sub

#End Region

#Region "Menu Funcs"

    Private Sub CmdAboutPlanet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

#End Region

End Class
End Namespace
