Imports EvroRio
Imports EvroRio.globalVars

Namespace astro
''' <summary>
''' Lists the spectral types the charts know and the colour each is drawn in
''' (globalVars.gSpectralColour).
''' </summary>
Public Class FrmSpectralColour

    Private Sub FrmSpectralColour_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            If gSpectralColour.SpectralType Is Nothing Then LoadSpectralColours()
            For i As Integer = 1 To gSpectralTypeTotal
                Dim r As Integer = grdSpectralColours.Rows.Add(gSpectralColour.SpectralType(i), gSpectralColour.rgbcolour(i), "")
                grdSpectralColours.Rows(r).Cells("ChartColour").Style.BackColor = gSpectralColour.colour(i)
            Next
        Catch ex As Exception
            messaging.UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

End Class
End Namespace
