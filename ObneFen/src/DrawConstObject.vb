' Draws sky-chart symbols onto a caller-supplied Graphics surface, choosing a small bitmap for
' each kind of object and centring it on a given pixel. The caller sets gObject, then calls
' drawgSkyObject with a catalogue type code, or calls one of the star methods directly.
' drawgSkyObject maps the code to drawgStar, drawgDoubleStar, drawgVariableStar or the private
' drawgDeepSky. Every bitmap is loaded once per instance from the embedded resources, and the
' constructor turns black to transparent on the star and deep-sky images so they overlay the chart
' background. Each drawing path subtracts half the image size from the target point before calling
' DrawImage.
Option Explicit On

Imports System.Drawing
Public Class DrawConstObject
    ''' <summary>
    ''' Target surface shared by every draw method. It must be assigned before the first draw call,
    ''' because each one calls DrawImage on it and a Nothing value throws NullReferenceException.
    ''' The instance neither creates nor disposes it.
    ''' </summary>
    Public gObject As Graphics

    ''' <summary>
    ''' One star image per brightness bucket, from 0 (brightest) to 7 (faintest). drawgStar maps
    ''' magnitudes onto these, clamping values below 0 and above 7.
    ''' </summary>
    Private starBmpMag0 As New Bitmap(My.Resources.starMag0)
    Private starBmpMag1 As New Bitmap(My.Resources.starMag1)
    Private starBmpMag2 As New Bitmap(My.Resources.starMag2)
    Private starBmpMag3 As New Bitmap(My.Resources.starMag3)
    Private starBmpMag4 As New Bitmap(My.Resources.starMag4)
    Private starBmpMag5 As New Bitmap(My.Resources.starMag5)
    Private starBmpMag6 As New Bitmap(My.Resources.starMag6)
    Private starBmpMag7 As New Bitmap(My.Resources.starMag7)

    ''' <summary>
    ''' Deep-sky and marker images, selected by drawgDeepSky through the deepSkyDrawType values.
    ''' </summary>
    Private openClusterbmp As New Bitmap(My.Resources.openCluster)      'OC
    Private globClusterbmp As New Bitmap(My.Resources.globularCluster) 'GC
    Private planetaryNebBmp As New Bitmap(My.Resources.planetaryNeb)
    Private diffuseNebBmp As New Bitmap(My.Resources.diffuseNeb)
    Private galaxyBmp As New Bitmap(My.Resources.galaxy)
    Private planetBmp As New Bitmap(My.Resources.planet)
    Private lx200StarBmp As New Bitmap(My.Resources.lx200Star)
    Private ngcObjectBmp As New Bitmap(My.Resources.ngcObject)

    ''' <summary>
    ''' Variable-star and double-star images split at magnitude 3: the LT3 image is used for
    ''' magnitudes -2 to 3, and the GT3 image for every other value.
    ''' </summary>
    Private variableGT3Bmp As New Bitmap(My.Resources.variableGT3)
    Private variableLT3Bmp As New Bitmap(My.Resources.variableLT3)

    Private doubleGT3Bmp As New Bitmap(My.Resources.doubleGT3)
    Private doublelT3Bmp As New Bitmap(My.Resources.doubleLT3)

    ''' <summary>
    ''' Default magnitude for drawgSkyObject. It matches no explicit case in the star methods, so a
    ''' star with no magnitude is drawn with the faintest image (starBmpMag7) or with the GT3
    ''' variant.
    ''' </summary>
    Public Const NO_MAG As Integer = -99
    ' Define text offset

    Private Const TEXT_OFF As Integer = 10

    Enum drawTarget
        altAzView
        constObjectsView
        classicView
        stereoGraphicView
    End Enum

    ''' <summary>
    ''' Internal selector for drawgDeepSky, with one value per deep-sky bitmap; drawgSkyObject
    ''' translates catalogue codes into these values.
    ''' </summary>
    Enum deepSkyDrawType
        openCluster
        globClutser
        planetNeb
        diffuseNeb
        galaxy
        planet
        lx200Star
        ngcObject
    End Enum

    ''' <summary>
    ''' The field initializers have already loaded the bitmaps when this runs. MakeTransparent
    ''' replaces pure black pixels so that only the symbol shape paints over the chart.
    ''' </summary>
    Public Sub New()
        starBmpMag0.MakeTransparent(Color.Black)
        starBmpMag1.MakeTransparent(Color.Black)
        starBmpMag2.MakeTransparent(Color.Black)
        starBmpMag3.MakeTransparent(Color.Black)
        starBmpMag4.MakeTransparent(Color.Black)
        starBmpMag5.MakeTransparent(Color.Black)
        starBmpMag6.MakeTransparent(Color.Black)
        starBmpMag7.MakeTransparent(Color.Black)

        openClusterbmp.MakeTransparent(Color.Black)
        globClusterbmp.MakeTransparent(Color.Black)
        planetaryNebBmp.MakeTransparent(Color.Black)
        diffuseNebBmp.MakeTransparent(Color.Black)
        galaxyBmp.MakeTransparent(Color.Black)
        planetBmp.MakeTransparent(Color.Black)
        lx200StarBmp.MakeTransparent(Color.Black)
        ngcObjectBmp.MakeTransparent(Color.Black)

    End Sub

    ''' <summary>
    ''' Draws a star centred on (pX, pY) using the image for its integer magnitude: -2 to 0 share
    ''' starBmpMag0, 1 to 7 use the matching image, and 8, 10, NO_MAG or any other value fall back
    ''' to starBmpMag7. The offset is Width / 2, a Double that is rounded to even when stored in an
    ''' Integer. A 9-pixel image gives 4.5, stored as 4, so pX 100 draws from 96; an 11-pixel image
    ''' gives 5.5, stored as 6.
    ''' </summary>
    Public Sub drawgStar(ByVal pMag As Integer, ByVal pX As Integer, ByVal pY As Integer, Optional ByVal pSpecColour As String = "")
        Dim lOffSetX As Integer
        Dim lOffSetY As Integer

        Select Case pMag
            Case -2
                lOffSetX = starBmpMag0.Width / 2
                lOffSetY = starBmpMag0.Height / 2
                gObject.DrawImage(starBmpMag0, pX - lOffSetX, pY - lOffSetY)
            Case -1
                lOffSetX = starBmpMag0.Width / 2
                lOffSetY = starBmpMag0.Height / 2
                gObject.DrawImage(starBmpMag0, pX - lOffSetX, pY - lOffSetY)
            Case 0
                lOffSetX = starBmpMag0.Width / 2
                lOffSetY = starBmpMag0.Height / 2
                gObject.DrawImage(starBmpMag0, pX - lOffSetX, pY - lOffSetY)
            Case 1
                lOffSetX = starBmpMag1.Width / 2
                lOffSetY = starBmpMag1.Height / 2
                gObject.DrawImage(starBmpMag1, pX - lOffSetX, pY - lOffSetY)
            Case 2
                lOffSetX = starBmpMag2.Width / 2
                lOffSetY = starBmpMag2.Height / 2
                gObject.DrawImage(starBmpMag2, pX - lOffSetX, pY - lOffSetY)
            Case 3
                lOffSetX = starBmpMag3.Width / 2
                lOffSetY = starBmpMag3.Height / 2
                gObject.DrawImage(starBmpMag3, pX - lOffSetX, pY - lOffSetY)
            Case 4
                lOffSetX = starBmpMag4.Width / 2
                lOffSetY = starBmpMag4.Height / 2
                gObject.DrawImage(starBmpMag4, pX - lOffSetX, pY - lOffSetY)
            Case 5
                lOffSetX = starBmpMag5.Width / 2
                lOffSetY = starBmpMag5.Height / 2
                gObject.DrawImage(starBmpMag5, pX - lOffSetX, pY - lOffSetY)
            Case 6
                lOffSetX = starBmpMag6.Width / 2
                lOffSetY = starBmpMag6.Height / 2
                gObject.DrawImage(starBmpMag6, pX - lOffSetX, pY - lOffSetY)
            Case 7
                lOffSetX = starBmpMag7.Width / 2
                lOffSetY = starBmpMag7.Height / 2
                gObject.DrawImage(starBmpMag7, pX - lOffSetX, pY - lOffSetY)
            Case 8
                lOffSetX = starBmpMag7.Width / 2
                lOffSetY = starBmpMag7.Height / 2
                gObject.DrawImage(starBmpMag7, pX - lOffSetX, pY - lOffSetY)
            Case 9
                lOffSetX = starBmpMag7.Width / 2
                lOffSetY = starBmpMag7.Height / 2
                gObject.DrawImage(starBmpMag7, pX - lOffSetX, pY - lOffSetY)
            Case 10
                lOffSetX = starBmpMag7.Width / 2
                lOffSetY = starBmpMag7.Height / 2
                gObject.DrawImage(starBmpMag7, pX - lOffSetX, pY - lOffSetY)
            ' Catches values above 10 and below -2, including NO_MAG (-99), so that a star with
            ' any magnitude still gets a symbol.
            Case Else
                lOffSetX = starBmpMag7.Width / 2
                lOffSetY = starBmpMag7.Height / 2
                gObject.DrawImage(starBmpMag7, pX - lOffSetX, pY - lOffSetY)
        End Select

    End Sub

    ''' <summary>
    ''' Makes a two-way choice on magnitude: -2 to 3 draws doublelT3Bmp, and any other value (4
    ''' upward, below -2, or NO_MAG) draws doubleGT3Bmp. The image is centred the same way as in
    ''' drawgStar.
    ''' </summary>
    Public Sub drawgDoubleStar(ByVal pMag As Integer, ByVal pX As Integer, ByVal pY As Integer, Optional ByVal pSpecColour As String = "")
        Dim lOffSetX As Integer
        Dim lOffSetY As Integer

        Select Case pMag
            Case -2, -1, 0, 1, 2, 3
                lOffSetX = doublelT3Bmp.Width / 2
                lOffSetY = doublelT3Bmp.Height / 2
                gObject.DrawImage(doublelT3Bmp, pX - lOffSetX, pY - lOffSetY)
            Case Else
                lOffSetX = doubleGT3Bmp.Width / 2
                lOffSetY = doubleGT3Bmp.Height / 2
                gObject.DrawImage(doubleGT3Bmp, pX - lOffSetX, pY - lOffSetY)
        End Select

    End Sub

    ''' <summary>
    ''' Uses the same split as drawgDoubleStar with the variable-star images; for example, a
    ''' magnitude of 4 selects variableGT3Bmp.
    ''' </summary>
    Public Sub drawgVariableStar(ByVal pMag As Integer, ByVal pX As Integer, ByVal pY As Integer, Optional ByVal pSpecColour As String = "")
        Dim lOffSetX As Integer
        Dim lOffSetY As Integer

        Select Case pMag
            Case -2, -1, 0, 1, 2, 3
                lOffSetX = variableLT3Bmp.Width / 2
                lOffSetY = variableLT3Bmp.Height / 2
                gObject.DrawImage(variableLT3Bmp, pX - lOffSetX, pY - lOffSetY)
            Case Else
                lOffSetX = variableGT3Bmp.Width / 2
                lOffSetY = variableGT3Bmp.Height / 2
                gObject.DrawImage(variableGT3Bmp, pX - lOffSetX, pY - lOffSetY)
        End Select

    End Sub


    ''' <summary>
    ''' Dispatches on the catalogue type code. Matching is an exact string comparison, so case and
    ''' padding matter, and "IC " with a trailing space is listed separately. A code that matches no
    ''' case draws nothing, and the first matching Case wins. pMag reaches only the star methods, so
    ''' deep-sky symbols are always drawn at a fixed size.
    ''' </summary>
    Public Sub drawgSkyObject(ByVal pType As String, ByVal px As Integer, ByVal py As Integer, Optional ByVal pMag As Integer = NO_MAG, Optional ByVal pNGCSubType As String = "", Optional ByVal pSpectralType As String = "")

        Select Case pType
            Case "PLA", "PL", "PLANET" ' Planet
                Me.drawgDeepSky(deepSkyDrawType.planet, px, py)
            Case "LXS"
                Me.drawgDeepSky(deepSkyDrawType.lx200Star, px, py)
                ' Star Types
            Case "BS", "RS", "Car", "CAR", "Q", "RS" ' Standered Star
                Me.drawgStar(pMag, px, py)
            Case "BSC"
                drawgStar(pMag, px, py)

            ' Double and multiple star codes all go to the double-star symbol, which uses pMag
            ' only to choose between its two images.
            Case "DS", "TS", "QS", "MS", "CDB", "DBL", "MUL"
                Me.drawgDoubleStar(pMag, px, py)

            Case "VS"
                Me.drawgVariableStar(pMag, px, py)

            Case "GUI", "GUIDE"
                Me.drawgDeepSky(deepSkyDrawType.lx200Star, px, py)
                ' nebulas
            Case "SN", "DN", "EM", "E/R", "EN", "RN", "SNR" ' diffuse cloud nebula
                Me.drawgDeepSky(deepSkyDrawType.diffuseNeb, px, py)
            Case "G", "G-E", "G-E", "G-I", "G-L", "G-S", "GAL", "SG", "IG", "EG" ' Galaxy types
                Me.drawgDeepSky(deepSkyDrawType.galaxy, px, py)
            Case "GC"
                Me.drawgDeepSky(deepSkyDrawType.globClutser, px, py)
            Case "OC"
                Me.drawgDeepSky(deepSkyDrawType.openCluster, px, py)
            Case "PN", "PN?", "BN", "DF" ' planetary types
                Me.drawgDeepSky(deepSkyDrawType.planetNeb, px, py)
            ' NGC and IC entries are refined by pNGCSubType; when there is no subtype, the generic
            ' NGC marker is drawn.
            Case "NGC", "IC", "IC "
                If pNGCSubType <> "" Then
                    Select Case pNGCSubType
                        ' "-", "KT" and "PD" have empty branches and draw nothing. Star-like
                        ' subtypes are drawn at a fixed magnitude of 8, which drawgStar renders
                        ' with the faintest image.
                        Case "-" ' Nothing known
                        Case "*" 'Single star
                            drawgStar(8, px, py)
                        Case "***" ' triple star
                            drawgStar(8, px, py)
                        Case "*?" ' possibly single star
                            drawgStar(8, px, py)
                        Case "?" ' nature star
                            drawgStar(8, px, py)
                        Case "AST" ' ast star
                            drawgStar(8, px, py)
                        Case "C+N" ' Cluster + star nebula
                            drawgStar(8, px, py)
                        Case "D*"
                            drawgStar(8, px, py)
                        Case "D*?"
                            drawgStar(8, px, py)
                        Case "GB"
                            drawgDeepSky(deepSkyDrawType.globClutser, px, py)
                        Case "GX"
                            Me.drawgDeepSky(deepSkyDrawType.galaxy, px, py)
                        Case "KT"
                        Case "NB" ' HII region nebula
                            drawgDeepSky(deepSkyDrawType.diffuseNeb, px, py)
                        Case "OC"
                            Me.drawgDeepSky(deepSkyDrawType.openCluster, px, py)
                        Case "PD"
                        ' Here "PL" selects the planetary nebula image, unlike a top-level pType
                        ' of "PL", which draws the planet image.
                        Case "PL"
                            Me.drawgDeepSky(deepSkyDrawType.planetNeb, px, py)
                        ' Any unlisted subtype is drawn as a faint star rather than skipped.
                        Case Else
                            drawgStar(8, px, py)
                    End Select
                Else
                    drawgDeepSky(deepSkyDrawType.ngcObject, px, py)
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Looks up the bitmap for the enum value and centres it on (pX, pY) with the same half-size
    ''' offset as the star methods. A value outside the eight listed cases draws nothing.
    ''' </summary>
    Private Sub drawgDeepSky(ByVal pType As deepSkyDrawType, ByVal pX As Integer, ByVal pY As Integer)
        Dim lOffSetX As Integer
        Dim lOffSetY As Integer

        Select Case pType
            Case deepSkyDrawType.diffuseNeb
                lOffSetX = diffuseNebBmp.Width / 2
                lOffSetY = diffuseNebBmp.Height / 2
                gObject.DrawImage(diffuseNebBmp, pX - lOffSetX, pY - lOffSetY)
            Case deepSkyDrawType.galaxy
                lOffSetX = galaxyBmp.Width / 2
                lOffSetY = galaxyBmp.Height / 2
                gObject.DrawImage(galaxyBmp, pX - lOffSetX, pY - lOffSetY)
            Case deepSkyDrawType.globClutser
                lOffSetX = globClusterbmp.Width / 2
                lOffSetY = globClusterbmp.Height / 2
                gObject.DrawImage(globClusterbmp, pX - lOffSetX, pY - lOffSetY)
            Case deepSkyDrawType.openCluster
                lOffSetX = openClusterbmp.Width / 2
                lOffSetY = openClusterbmp.Height / 2
                gObject.DrawImage(openClusterbmp, pX - lOffSetX, pY - lOffSetY)
            Case deepSkyDrawType.planetNeb
                lOffSetX = planetaryNebBmp.Width / 2
                lOffSetY = planetaryNebBmp.Height / 2
                gObject.DrawImage(planetaryNebBmp, pX - lOffSetX, pY - lOffSetY)
            Case deepSkyDrawType.planet
                lOffSetX = planetBmp.Width / 2
                lOffSetY = planetBmp.Height / 2
                gObject.DrawImage(planetBmp, pX - lOffSetX, pY - lOffSetY)
            Case deepSkyDrawType.lx200Star
                lOffSetX = lx200StarBmp.Width / 2
                lOffSetY = lx200StarBmp.Height / 2
                gObject.DrawImage(lx200StarBmp, pX - lOffSetX, pY - lOffSetY)
            Case deepSkyDrawType.ngcObject
                lOffSetX = ngcObjectBmp.Width / 2
                lOffSetY = ngcObjectBmp.Height / 2
                gObject.DrawImage(ngcObjectBmp, pX - lOffSetX, pY - lOffSetY)
        End Select
    End Sub

End Class
