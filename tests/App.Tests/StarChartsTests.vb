Imports System.Drawing.Imaging
Imports System.Reflection
Imports System.Runtime.InteropServices

''' <summary>
''' The two VB star charts opened from Star Charts in the main menu, on the seeded catalogue (the
''' stars to magnitude 4.5, the figures and borders of the 88 constellations) with the default
''' settings. Star places are the seeded J2000 ones; the chart positions below were worked out by
''' hand from each chart's projection.
''' </summary>
<Collection("The program")>
Public Class StarChartsTests
    Private ReadOnly app As TheProgram

    Public Sub New(ByVal pApp As TheProgram)
        app = pApp
        TheDatabases.Fresh()
    End Sub

    Private Function Open(Of T As Form)(ByVal pMenu As ToolStripMenuItem) As T
        Dim chart As T = Nothing
        app.OnUI(Sub()
                     pMenu.PerformClick()
                     chart = app.Main.MdiChildren.OfType(Of T)().Single()
                 End Sub)
        Return chart
    End Function

    ''' <summary>The mouse comes to rest on pX, pY of the chart's picture.</summary>
    Private Shared Sub Hover(ByVal pPicture As PictureBox, ByVal pX As Double, ByVal pY As Double)
        Dim onMouseMove = GetType(Control).GetMethod("OnMouseMove", BindingFlags.NonPublic Or BindingFlags.Instance)
        onMouseMove.Invoke(pPicture, {New MouseEventArgs(MouseButtons.None, 0, CInt(Math.Round(pX)), CInt(Math.Round(pY)), 0)})
    End Sub

    Private Shared Function Field(Of T)(ByVal pForm As Form, ByVal pName As String) As T
        Return CType(pForm.GetType().GetField(pName, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(pForm), T)
    End Function

    Private Shared Function Pixels(ByVal pImage As Image) As Integer()
        Dim bmp As Bitmap = CType(pImage, Bitmap)
        Dim data = bmp.LockBits(New Rectangle(0, 0, bmp.Width, bmp.Height), ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb)
        Try
            Dim values(bmp.Width * bmp.Height - 1) As Integer
            For y As Integer = 0 To bmp.Height - 1
                Marshal.Copy(data.Scan0 + y * data.Stride, values, y * bmp.Width, bmp.Width)
            Next
            Return values
        Finally
            bmp.UnlockBits(data)
        End Try
    End Function

    ''' <summary>
    ''' The all-sky chart is a stereographic projection about RA 0h, Dec 0 at 800 pixels per unit
    ''' (a pole 800 pixels from the centre). Alpheratz (RA 0.1398h = 2.097°, Dec +29.09°) lands at
    ''' x = 800 cos δ sin(-2.097°) / (1 + cos δ cos 2.097°) = -13.7 and y = 800 sin δ / (1 + cos δ
    ''' cos 2.097°) = 207.6 above the centre. Zoom in makes it 900 pixels per unit (-15.4, 233.6);
    ''' looking left puts 1h on the centre line, 12.903° from the star (+94.8, 236.3).
    ''' </summary>
    <Fact>
    Public Sub AllSkyViewNamesTheStarUnderTheMouseWhereverZoomAndScrollPutIt()
        Dim sky = Open(Of astro.FrmChartStereoGraphicView)(app.Main.mnuStarChartsAllSky)
        Try
            app.OnUI(Sub()
                         Dim cx As Double = sky.Img.Width / 2
                         Dim cy As Double = sky.Img.Height / 2
                         Hover(sky.Img, cx - 13.7, cy - 207.6)
                         Assert.Equal("Star: Alpheratz, Mag: 2.1,  Spectral Type: B8IV-VHgMn", sky.statusStripMouseObject.Text)

                         sky.zoomIn.PerformClick()
                         Hover(sky.Img, cx - 13.7, cy - 207.6)
                         Assert.DoesNotContain("Alpheratz", sky.statusStripMouseObject.Text)
                         Hover(sky.Img, cx - 15.4, cy - 233.6)
                         Assert.StartsWith("Star: Alpheratz", sky.statusStripMouseObject.Text)

                         sky.lookLeft.PerformClick()
                         Hover(sky.Img, cx + 94.8, cy - 236.3)
                         Assert.StartsWith("Star: Alpheratz", sky.statusStripMouseObject.Text)
                     End Sub)
        Finally
            app.OnUI(Sub() sky.Close())
        End Try
    End Sub

    ''' <summary>
    ''' Constellation borders are on by default and drawn last, in their own colour: switching them
    ''' off changes only the pixels they covered.
    ''' </summary>
    <Fact>
    Public Sub AllSkyViewDropsTheConstellationBordersWhenTheyAreSwitchedOff()
        Dim sky = Open(Of astro.FrmChartStereoGraphicView)(app.Main.mnuStarChartsAllSky)
        Try
            app.OnUI(Sub()
                         Assert.True(sky.showConstBorder.Checked)
                         Dim withBorders = Pixels(sky.Img.Image)
                         sky.showConstBorder.PerformClick()
                         Assert.False(sky.showConstBorder.Checked)
                         Dim withoutBorders = Pixels(sky.Img.Image)
                         Dim border As Integer = Global.My.MySettings.Default.Colour_ChartConstBordersColour.ToArgb()
                         Dim changed = Enumerable.Range(0, withBorders.Length).Where(Function(i) withBorders(i) <> withoutBorders(i)).ToList()
                         Assert.True(changed.Count > 1000, changed.Count & " pixels changed")
                         Assert.All(changed, Sub(i) Assert.Equal(border, withBorders(i)))
                     End Sub)
        Finally
            app.OnUI(Sub() sky.Close())
        End Try
    End Sub

    ''' <summary>
    ''' On a chart 1000 pixels high (a maximised window) zooming out goes on until both poles are in
    ''' view, and then stops.
    ''' </summary>
    <Fact>
    Public Sub AllSkyViewZoomsOutOnATallChartUntilBothPolesShow()
        Dim sky = Open(Of astro.FrmChartStereoGraphicView)(app.Main.mnuStarChartsAllSky)
        Try
            app.OnUI(Sub()
                         sky.Height += 1000 - sky.Img.Height
                         For k = 1 To 5
                             sky.zoomOut.PerformClick()
                         Next
                         Assert.Equal(1000, sky.Img.Image.Height)
                     End Sub)
        Finally
            app.OnUI(Sub() sky.Close())
        End Try
    End Sub

    ''' <summary>
    ''' ESC saves the settings (KeyExit) and the next opening reloads them: the border colour and
    ''' the figures are what they were, and Messier switched off before the Save stays off.
    ''' </summary>
    <Fact>
    Public Sub AllSkyViewKeepsItsSettingsThroughEscapeAndReopening()
        Dim s = Global.My.MySettings.Default
        Dim border = s.Colour_ChartConstBordersColour
        Dim sky = Open(Of astro.FrmChartStereoGraphicView)(app.Main.mnuStarChartsAllSky)
        app.OnUI(Sub()
                     s.chartAllSkyMessier = False
                     sky.KeyExit()
                 End Sub)
        sky = Open(Of astro.FrmChartStereoGraphicView)(app.Main.mnuStarChartsAllSky)
        Try
            app.OnUI(Sub()
                         Assert.Equal(border, s.Colour_ChartConstBordersColour)
                         Assert.True(sky.showConstShape.Checked)
                         Assert.False(sky.showMessier.Checked)
                     End Sub)
        Finally
            app.OnUI(Sub()
                         s.chartAllSkyMessier = True
                         sky.KeyExit()
                     End Sub)
        End Try
    End Sub

    ''' <summary>
    ''' Chart 1 is polar: the pole in the middle, RA 0h straight up and turning clockwise, DecPtsMin
    ''' pixels for each arcminute from the pole. Dubhe (RA 11.0621h = 165.932°, Dec +61.751°) is
    ''' 1694.94 arcminutes from the pole, at sin 165.932° = 0.24307 right and -cos 165.932° = 0.97001
    ''' down. The position read back under the mouse is the star's, to the pixel's size; with stars
    ''' to magnitude 1 only, Dubhe (1.82) is no longer drawn.
    ''' </summary>
    <Fact>
    Public Sub ClassicViewOpensOnThePolarChartAndItsStarsFollowTheMagnitudeLimit()
        Dim classic = Open(Of astro.frmChartsClassicView)(app.Main.mnuStarChartsClassic)
        Try
            app.OnUI(Sub()
                         Assert.True(classic.rgChart1_0.Checked)
                         Dim chart1 = Field(Of astro.frmChartsClassicView.gChart1Params)(classic, "gChart1")
                         Dim d As Double = 1694.94 * chart1.DecPtsMin
                         Dim x As Double = chart1.CircOriginX + 0.24307 * d
                         Dim y As Double = chart1.CircOriginY + 0.97001 * d
                         Hover(classic.picStarChart, x, y)
                         Assert.StartsWith("Star: Dubhe, Mag: 1.8", classic.statusStripMouseObject.Text)
                         Dim read = System.Text.RegularExpressions.Regex.Match(classic.statusStripRADec.Text, "RA/Dec: (\d+):(\d+)  (\d+):(\d+)")
                         Assert.True(read.Success, classic.statusStripRADec.Text)
                         Assert.InRange(CDbl(read.Groups(1).Value) * 60 + CDbl(read.Groups(2).Value), 663.7 - 2, 663.7 + 2)
                         Assert.InRange(CDbl(read.Groups(3).Value) * 60 + CDbl(read.Groups(4).Value), 3705.1 - 8, 3705.1 + 8)

                         classic.starsToMag.SelectedIndex = classic.starsToMag.Items.IndexOf("1")
                         Hover(classic.picStarChart, x, y)
                         Assert.DoesNotContain("Dubhe", classic.statusStripMouseObject.Text)
                         classic.starsToMag.SelectedIndex = classic.starsToMag.Items.IndexOf("6")
                         Hover(classic.picStarChart, x, y)
                         Assert.StartsWith("Star: Dubhe", classic.statusStripMouseObject.Text)

                         ' Names to magnitude -1, picked from its list, redraws the chart without star names.
                         Dim named = Pixels(classic.picStarChart.Image)
                         classic.namesToMag.SelectedIndex = classic.namesToMag.Items.IndexOf("-1")
                         Assert.NotEqual(named, Pixels(classic.picStarChart.Image))
                         ' A digit typed into the stars' limit is kept; only Return is swallowed.
                         Dim typed As New KeyPressEventArgs("5"c)
                         GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(classic.starsToMag.ComboBox, {typed})
                         Assert.False(typed.Handled)
                         ' Every way out of the polar chart leads to chart 2.
                         classic.lookRight.PerformClick()
                         Assert.True(classic.rgChart1_1.Checked)
                     End Sub)
        Finally
            app.OnUI(Sub() classic.Close())
        End Try
    End Sub

    ''' <summary>
    ''' Chart 3 (chosen in the index) is conic about its middle hour 6h, each hour DegreesPerRA
    ''' degrees about an apex above the picture and Dec laid off evenly along the meridians: Capella
    ''' (RA 5.2781h, Dec +45.998°) is (6 - 5.2781) x 10 = 7.2187° right of the middle, at
    ''' sin = 0.12566 and cos = 0.99207 of its radius. Down from chart 3 is chart 9, the flat strip
    ''' 4h to 8h, Dec -30 to +20 inside a 50-pixel margin: Betelgeuse (5.9195h, +7.407°) at 0.52012
    ''' of the width from the left and 0.25186 of the height. Two charts to the right is chart 13
    ''' (20h to 24h), where the Helix Nebula C63 (22h30m as loaded, to the whole minute, Dec -20.8°)
    ''' sits at 0.375 and 0.816.
    ''' </summary>
    <Fact>
    Public Sub ClassicViewDrawsEachChartOfTheIndexOnItsOwnRegion()
        Dim classic = Open(Of astro.frmChartsClassicView)(app.Main.mnuStarChartsClassic)
        Try
            app.OnUI(Sub()
                         classic.showChartIndex.PerformClick()
                         Assert.True(classic.FrameSelectChart.Visible)
                         classic.rgChart1_2.PerformClick()
                         classic.CmdDraw.PerformClick()
                         Assert.False(classic.FrameSelectChart.Visible)
                         Dim conic = Field(Of astro.frmChartsClassicView.gChart2to7Params)(classic, "gChart2to7")
                         Assert.Equal(6, CInt(conic.MidRA))
                         Dim rho As Double = Math.Abs(conic.DecOriginY) + conic.Dec0Deg - conic.DecPtsMin * 45.998 * 60
                         Hover(classic.picStarChart, conic.MidX + 0.12566 * rho, 0.99207 * rho - Math.Abs(conic.DecOriginY))
                         Assert.StartsWith("Star: Capella", classic.statusStripMouseObject.Text)

                         Dim W As Integer = classic.picStarChart.Width - 100
                         Dim H As Integer = classic.picStarChart.Height - 100
                         classic.lookDown.PerformClick()
                         Assert.True(classic.rgChart1_8.Checked)
                         Hover(classic.picStarChart, 50 + 0.52012 * W, 50 + 0.25186 * H)
                         Assert.StartsWith("Star: Betelgeuse", classic.statusStripMouseObject.Text)
                         ' Mintaka (5.5334h, -0.299 degrees): a Dec between 0 and -1 is read back with its minus sign.
                         Hover(classic.picStarChart, 50 + 0.61665 * W, 50 + 0.40598 * H)
                         Assert.Contains("  -00:1", classic.statusStripRADec.Text)

                         classic.lookRight.PerformClick()
                         classic.lookRight.PerformClick()
                         Assert.True(classic.rgChart1_12.Checked)
                         Hover(classic.picStarChart, 50 + 0.375 * W, 50 + 0.816 * H)
                         Assert.StartsWith("C63,", classic.statusStripMouseObject.Text)
                     End Sub)
        Finally
            app.OnUI(Sub() classic.Close())
        End Try
    End Sub

End Class
