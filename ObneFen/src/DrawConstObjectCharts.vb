Imports System.Drawing.Drawing2D

''' <summary>
''' The drawing calls of the C# charts. After SetGraphicsObject every symbol is drawn as a shape
''' centred on its point, at the size the settings give for its kind (DSOSizes); stars are sized
''' by magnitude and coloured by spectral type.
''' </summary>
Partial Public Class DrawConstObject

    ''' <summary>
    ''' The catalogue an object comes from. The planisphere and the altitude/azimuth chart name the
    ''' same catalogues two ways.
    ''' </summary>
    Public Enum DSOCatalogue
        Messier
        Caldwell
        Planet
        Comet
        G2V
        MTS
        QSO
        OBL
        NGC2021
        NGC2021Best
        NGC_Galaxy
        dsoMessier = Messier
        dsoCaldwell = Caldwell
        dsoPlanet = Planet
        dsoG2V = G2V
        dsoQuasar = QSO
        dsoMyOwnObject = OBL
        dsoNGCFinest = NGC2021Best
        dsoChartNGCANDIC = NGC2021
    End Enum

    ''' <summary>
    ''' Symbol sizes in pixels (half the width of the symbol) for each kind of object.
    ''' </summary>
    Public Structure DSOSizes
        Dim galaxy As Integer
        Dim globClutser As Integer
        Dim openCluster As Integer
        Dim planetNeb As Integer
        Dim diffuseNeb As Integer
        Dim emissionNeb As Integer
        Dim planet As Integer
        Dim quasar As Integer
        Dim comet As Integer
        Dim ngcObject As Integer
        Dim meteorShower As Integer
        Dim varStarBrighterMag5 As Integer
        Dim varStarDimmerMag5 As Integer
        Dim varStarDimmerMag8 As Integer
        Dim dblStarBrighterMag3 As Integer
        Dim dblStarDimmerMag3 As Integer
        Dim g2Star As Integer
        Dim lx200Star As Integer
    End Structure

    ''' <summary>
    ''' One row per spectral type of EvroRio's colour table: type, "r g b" text, red, green, blue.
    ''' </summary>
    Public starSpectralColour As String(,) = SpectralColourTable()

    Private mSizes As DSOSizes
    Private mBlackOnWhite As Boolean
    Private ReadOnly mTextFont As New Font("Arial", 7)

    Private Shared Function SpectralColourTable() As String(,)
        If globalVars.gSpectralColour.SpectralType Is Nothing Then globalVars.LoadSpectralColours()
        Dim table(globalVars.gSpectralTypeTotal - 1, 4) As String
        For i As Integer = 1 To globalVars.gSpectralTypeTotal
            Dim c As Color = globalVars.gSpectralColour.colour(i)
            table(i - 1, 0) = globalVars.gSpectralColour.SpectralType(i)
            table(i - 1, 1) = globalVars.gSpectralColour.rgbcolour(i)
            table(i - 1, 2) = c.R.ToString()
            table(i - 1, 3) = c.G.ToString()
            table(i - 1, 4) = c.B.ToString()
        Next
        Return table
    End Function

    ''' <summary>
    ''' Points every later drawing call at pBmp, with the symbol sizes to use.
    ''' </summary>
    Public Sub SetGraphicsObject(ByVal pBmp As Bitmap, ByVal pSizes As DSOSizes)
        gObject = Graphics.FromImage(pBmp)
        gObject.SmoothingMode = SmoothingMode.AntiAlias
        mSizes = pSizes
    End Sub

    ''' <summary>
    ''' Black symbols and text, for a chart printed on white.
    ''' </summary>
    Public Sub SetBlackOnWhiteColours()
        mBlackOnWhite = True
    End Sub

    Private Function Ink(ByVal pColour As Color) As Color
        Return If(mBlackOnWhite, Color.Black, pColour)
    End Function

    ''' <summary>
    ''' A disc 13 pixels wide at magnitude -1 or brighter, 1.5 pixels smaller for each magnitude
    ''' fainter, 2 pixels at the least. White, or the colour of the spectral type when one is given.
    ''' </summary>
    Public Sub DrawStar(ByVal pMag As Integer, ByVal pX As Integer, ByVal pY As Integer, Optional ByVal pSpectralType As String = "")
        Dim d As Single = Math.Max(2.0F, Math.Min(13.0F, 11.5F - 1.5F * pMag))
        Using br As New SolidBrush(Ink(If(pSpectralType = "", Color.White, globalVars.GetSpectralColour(pSpectralType))))
            gObject.FillEllipse(br, pX - d / 2, pY - d / 2, d, d)
        End Using
    End Sub

    ''' <summary>
    ''' Draws a deep sky object by its chart type code (GAL, OC, GC, PN, DN ...), or by its
    ''' catalogue where that decides the symbol (planets, comets, meteor radiants, G2V stars,
    ''' quasars). With pShowSizeMag the known size (arc minutes) and magnitude are written beside
    ''' it; -99 means unknown. A name is written to the right of the symbol.
    ''' </summary>
    Public Sub DrawDSO(ByVal pCatalogue As DSOCatalogue, ByVal pType As String, ByVal pShowSizeMag As Boolean, ByVal pX As Integer, ByVal pY As Integer, ByVal pMag As Single, Optional ByVal pSize As Integer = NO_MAG, Optional ByVal pName As String = "")
        Dim code As String = If(pType, "").Trim().ToUpperInvariant()
        Select Case pCatalogue
            Case DSOCatalogue.Planet : code = "PLT"
            Case DSOCatalogue.Comet : code = "CMT"
            Case DSOCatalogue.MTS : code = "MTS"
            Case DSOCatalogue.G2V : code = "G2V"
            Case DSOCatalogue.QSO : code = "QSR"
        End Select

        Select Case code
            Case "PLT"
                FillCircle(pX, pY, mSizes.planet, Color.OrangeRed)
            Case "CMT"
                Dim r As Integer = Math.Max(2, mSizes.comet \ 3)
                FillCircle(pX, pY, r, Color.White)
                Using p As New Pen(Ink(Color.White), 1)
                    gObject.DrawLine(p, pX, pY, pX + mSizes.comet * 2, pY - mSizes.comet)
                    gObject.DrawLine(p, pX, pY, pX + mSizes.comet * 2, pY - mSizes.comet \ 2)
                End Using
            Case "MTS"
                Using p As New Pen(Ink(Color.LightGreen), 1)
                    For a As Integer = 0 To 315 Step 45
                        Dim rad As Double = a * Math.PI / 180
                        gObject.DrawLine(p, pX + CSng(Math.Cos(rad) * 2), pY + CSng(Math.Sin(rad) * 2), pX + CSng(Math.Cos(rad) * mSizes.meteorShower), pY + CSng(Math.Sin(rad) * mSizes.meteorShower))
                    Next
                End Using
            Case "G2V"
                OutlineCircle(pX, pY, mSizes.g2Star, Color.Yellow, DashStyle.Solid)
                FillCircle(pX, pY, 1, Color.Yellow)
            Case "QSR", "Q", "QSO"
                Dim r As Integer = mSizes.quasar
                Using p As New Pen(Ink(Color.Cyan), 1)
                    gObject.DrawPolygon(p, New Point() {New Point(pX, pY - r), New Point(pX + r, pY), New Point(pX, pY + r), New Point(pX - r, pY)})
                End Using
            Case "GAL", "G", "GX", "SG", "IG", "EG", "G-E", "G-I", "G-L", "G-S"
                Using p As New Pen(Ink(Color.LightSkyBlue), 1)
                    gObject.DrawEllipse(p, pX - mSizes.galaxy, pY - mSizes.galaxy \ 2, mSizes.galaxy * 2, mSizes.galaxy)
                End Using
            Case "GC", "GB"
                OutlineCircle(pX, pY, mSizes.globClutser, Color.Orange, DashStyle.Solid)
                Using p As New Pen(Ink(Color.Orange), 1)
                    gObject.DrawLine(p, pX - mSizes.globClutser, pY, pX + mSizes.globClutser, pY)
                    gObject.DrawLine(p, pX, pY - mSizes.globClutser, pX, pY + mSizes.globClutser)
                End Using
            Case "OC", "OCL", "CL"
                OutlineCircle(pX, pY, mSizes.openCluster, Color.Gold, DashStyle.Dot)
            Case "PN", "PL"
                OutlineCircle(pX, pY, mSizes.planetNeb \ 2 + 1, Color.LimeGreen, DashStyle.Solid)
                Using p As New Pen(Ink(Color.LimeGreen), 1)
                    Dim r As Integer = mSizes.planetNeb
                    gObject.DrawLine(p, pX - r, pY, pX - r \ 2, pY)
                    gObject.DrawLine(p, pX + r \ 2, pY, pX + r, pY)
                    gObject.DrawLine(p, pX, pY - r, pX, pY - r \ 2)
                    gObject.DrawLine(p, pX, pY + r \ 2, pX, pY + r)
                End Using
            Case "EN", "EM", "E/R", "NB", "HII", "C+N"
                OutlineSquare(pX, pY, mSizes.emissionNeb, Color.HotPink)
            Case "DN", "BN", "RN", "SN", "SNR", "NEB"
                OutlineSquare(pX, pY, mSizes.diffuseNeb, Color.HotPink)
            Case "DS", "D*", "**"
                Dim r As Integer = If(pMag <> NO_MAG AndAlso pMag <= 3, mSizes.dblStarBrighterMag3, mSizes.dblStarDimmerMag3)
                FillCircle(pX, pY, Math.Max(1, r \ 2), Color.White)
                Using p As New Pen(Ink(Color.White), 1)
                    gObject.DrawLine(p, pX - r, pY, pX + r, pY)
                End Using
            Case "VS", "V*"
                Dim r As Integer = If(pMag <> NO_MAG AndAlso pMag <= 5, mSizes.varStarBrighterMag5, If(pMag <> NO_MAG AndAlso pMag <= 8, mSizes.varStarDimmerMag5, mSizes.varStarDimmerMag8))
                OutlineCircle(pX, pY, r, Color.Red, DashStyle.Solid)
                FillCircle(pX, pY, Math.Max(1, r \ 2), Color.White)
            Case "STAR", "*", "*?", "***", "AST"
                DrawStar(If(pMag = NO_MAG, 8, CInt(pMag)), pX, pY)
            Case "LXS"
                OutlineSquare(pX, pY, mSizes.lx200Star \ 2, Color.Cyan)
            Case Else
                OutlineCircle(pX, pY, mSizes.ngcObject, Color.Orchid, DashStyle.Solid)
        End Select

        Using br As New SolidBrush(Ink(Color.Yellow))
            If pShowSizeMag AndAlso (pSize <> NO_MAG OrElse pMag <> NO_MAG) Then
                Dim text As String = If(pSize <> NO_MAG, "sz:" & pSize & "' ", "") & If(pMag <> NO_MAG, "m:" & pMag.ToString("0.0", Globalization.CultureInfo.InvariantCulture), "")
                gObject.DrawString(text.Trim(), mTextFont, br, pX - 35, pY - 27)
            End If
            If Not String.IsNullOrEmpty(pName) Then gObject.DrawString(pName, mTextFont, br, pX + 10, pY - 7)
        End Using
    End Sub

    ''' <summary>
    ''' The Moon as a grey disc, 40 pixels across at scale 1, lit on the right while waxing (age
    ''' under half a lunation) and on the left while waning; pPhasePcnt is the lit fraction.
    ''' </summary>
    Public Sub DrawMoon(ByVal pX As Integer, ByVal pY As Integer, ByVal pPhasePcnt As Integer, ByVal pAgeDays As Single, ByVal pScale As Single)
        Dim r As Single = 20.0F * pScale
        Dim lit As Color = Ink(Color.WhiteSmoke)
        Dim dark As Color = If(mBlackOnWhite, Color.LightGray, Color.FromArgb(60, 60, 60))
        Dim waxing As Boolean = pAgeDays < 29.530588F / 2
        Dim f As Single = Math.Max(0, Math.Min(100, pPhasePcnt)) / 100.0F
        ' The terminator is an ellipse whose half width is r * |1 - 2f|.
        Dim tw As Single = r * Math.Abs(1 - 2 * f)
        Using brLit As New SolidBrush(lit), brDark As New SolidBrush(dark)
            gObject.FillEllipse(brDark, pX - r, pY - r, 2 * r, 2 * r)
            gObject.FillPie(brLit, pX - r, pY - r, 2 * r, 2 * r, If(waxing, -90, 90), 180)
            gObject.FillEllipse(If(f < 0.5F, brDark, brLit), pX - tw, pY - r, 2 * tw, 2 * r)
        End Using
    End Sub

    ''' <summary>
    ''' The Sun: a yellow disc with an orange rim.
    ''' </summary>
    Public Sub DrawSun(ByVal pX As Integer, ByVal pY As Integer)
        FillCircle(pX, pY, 8, Color.Yellow)
        OutlineCircle(pX, pY, 8, Color.Orange, DashStyle.Solid)
    End Sub

    ''' <summary>
    ''' A celestial pole: a cross pSize pixels across with its label beside it.
    ''' </summary>
    Public Sub DrawCelestialPole(ByVal pX As Integer, ByVal pY As Integer, ByVal pLabel As String, ByVal pSize As Integer)
        Dim r As Integer = pSize \ 2
        Using p As New Pen(Ink(Color.White), 1), br As New SolidBrush(Ink(Color.White))
            gObject.DrawLine(p, pX - r, pY, pX + r, pY)
            gObject.DrawLine(p, pX, pY - r, pX, pY + r)
            gObject.DrawString(pLabel, mTextFont, br, pX + r + 2, pY - 6)
        End Using
    End Sub

    Private Sub FillCircle(ByVal pX As Integer, ByVal pY As Integer, ByVal pR As Integer, ByVal pColour As Color)
        Using br As New SolidBrush(Ink(pColour))
            gObject.FillEllipse(br, pX - pR, pY - pR, pR * 2, pR * 2)
        End Using
    End Sub

    Private Sub OutlineCircle(ByVal pX As Integer, ByVal pY As Integer, ByVal pR As Integer, ByVal pColour As Color, ByVal pStyle As DashStyle)
        Using p As New Pen(Ink(pColour), 1)
            p.DashStyle = pStyle
            gObject.DrawEllipse(p, pX - pR, pY - pR, pR * 2, pR * 2)
        End Using
    End Sub

    Private Sub OutlineSquare(ByVal pX As Integer, ByVal pY As Integer, ByVal pR As Integer, ByVal pColour As Color)
        Using p As New Pen(Ink(pColour), 1)
            gObject.DrawRectangle(p, pX - pR, pY - pR, pR * 2, pR * 2)
        End Using
    End Sub

End Class
