Option Explicit On

Imports System.Drawing
Imports System.Drawing.Drawing2D

''' <summary>
''' Basic drawing on a bitmap with a current pen position (AWBCurrentX/Y). The VB screens pass the
''' bitmap with each call; the C# screens set it once with SetGraphicsObject and then draw on it.
''' Points are in pixels; circles are given by their centre and radius.
''' </summary>
Public Class DrawGraphics

    Private mGraphics As Graphics

    ''' <summary>
    ''' The current pen position. AwbDrawLine and AwbDrawLineTo leave it at the line's end point.
    ''' </summary>
    Public Property AWBCurrentX As Integer
    Public Property AWBCurrentY As Integer

#Region "Drawing on a bitmap passed with each call"

    Public Sub AwbDrawLine(ByVal pBmp As Bitmap, ByVal pX1 As Integer, ByVal pY1 As Integer, ByVal pX2 As Integer, ByVal pY2 As Integer, ByVal pColour As Color, Optional ByVal pWidth As Integer = 1, Optional ByVal pStyle As DashStyle = DashStyle.Solid)
        Using g As Graphics = Graphics.FromImage(pBmp)
            DrawLineOn(g, pX1, pY1, pX2, pY2, pColour, pWidth, pStyle)
        End Using
    End Sub

    ''' <summary>
    ''' Draws from the current position to pX, pY, which then becomes the current position.
    ''' </summary>
    Public Sub AwbDrawLineTo(ByVal pBmp As Bitmap, ByVal pX As Integer, ByVal pY As Integer, ByVal pColour As Color, Optional ByVal pWidth As Integer = 1, Optional ByVal pStyle As DashStyle = DashStyle.Solid)
        AwbDrawLine(pBmp, AWBCurrentX, AWBCurrentY, pX, pY, pColour, pWidth, pStyle)
    End Sub

    ''' <summary>
    ''' pX, pY is the top-left corner of the text. Without a font the system default font is used.
    ''' </summary>
    Public Sub AwbPrintText(ByVal pBmp As Bitmap, ByVal pText As String, ByVal pX As Integer, ByVal pY As Integer, ByVal pColour As Color, Optional ByVal pFont As Font = Nothing)
        Using g As Graphics = Graphics.FromImage(pBmp)
            PrintTextOn(g, pText, pX, pY, pColour, pFont)
        End Using
    End Sub

    Public Sub AwbFillRectangle(ByVal pBmp As Bitmap, ByVal pX As Integer, ByVal pY As Integer, ByVal pWidth As Integer, ByVal pHeight As Integer, ByVal pColour As Color)
        Using g As Graphics = Graphics.FromImage(pBmp), b As New SolidBrush(pColour)
            g.FillRectangle(b, pX, pY, pWidth, pHeight)
        End Using
    End Sub

    Public Sub AwbEmptyRectangle(ByVal pBmp As Bitmap, ByVal pX As Integer, ByVal pY As Integer, ByVal pWidth As Integer, ByVal pHeight As Integer, ByVal pColour As Color, Optional ByVal pLineWidth As Integer = 1)
        Using g As Graphics = Graphics.FromImage(pBmp), p As New Pen(pColour, pLineWidth)
            g.DrawRectangle(p, pX, pY, pWidth, pHeight)
        End Using
    End Sub

    Public Sub AwbFillCircle(ByVal pBmp As Bitmap, ByVal pX As Integer, ByVal pY As Integer, ByVal pRadius As Integer, ByVal pColour As Color)
        Using g As Graphics = Graphics.FromImage(pBmp), b As New SolidBrush(pColour)
            g.FillEllipse(b, pX - pRadius, pY - pRadius, 2 * pRadius, 2 * pRadius)
        End Using
    End Sub

    Public Sub AwbDrawCircle(ByVal pBmp As Bitmap, ByVal pX As Integer, ByVal pY As Integer, ByVal pRadius As Integer, ByVal pColour As Color, ByVal pStyle As DashStyle)
        Using g As Graphics = Graphics.FromImage(pBmp), p As New Pen(pColour)
            p.DashStyle = pStyle
            g.DrawEllipse(p, pX - pRadius, pY - pRadius, 2 * pRadius, 2 * pRadius)
        End Using
    End Sub

#End Region

#Region "Drawing on the bitmap given to SetGraphicsObject"

    ''' <summary>
    ''' Every later call without a bitmap argument draws on pBmp.
    ''' </summary>
    Public Sub SetGraphicsObject(ByVal pBmp As Bitmap)
        If mGraphics IsNot Nothing Then mGraphics.Dispose()
        mGraphics = Graphics.FromImage(pBmp)
    End Sub

    Public ReadOnly Property GraphicsObject As Graphics
        Get
            Return mGraphics
        End Get
    End Property

    ''' <summary>
    ''' The callers that pass pUnused give Nothing; it has no effect.
    ''' </summary>
    Public Sub AwbDrawLine(ByVal pX1 As Integer, ByVal pY1 As Integer, ByVal pX2 As Integer, ByVal pY2 As Integer, ByVal pColour As Color, Optional ByVal pWidth As Integer = 1, Optional ByVal pStyle As DashStyle = DashStyle.Solid, Optional ByVal pUnused As Object = Nothing)
        DrawLineOn(mGraphics, pX1, pY1, pX2, pY2, pColour, pWidth, pStyle)
    End Sub

    Public Sub AwbDrawLineTo(ByVal pX As Integer, ByVal pY As Integer, ByVal pColour As Color, Optional ByVal pWidth As Integer = 1, Optional ByVal pStyle As DashStyle = DashStyle.Solid, Optional ByVal pUnused As Object = Nothing)
        DrawLineOn(mGraphics, AWBCurrentX, AWBCurrentY, pX, pY, pColour, pWidth, pStyle)
    End Sub

    Public Sub AwbPrintText(ByVal pText As String, ByVal pX As Integer, ByVal pY As Integer, ByVal pColour As Color, Optional ByVal pFont As Font = Nothing)
        PrintTextOn(mGraphics, pText, pX, pY, pColour, pFont)
    End Sub

    Public Sub AwbDrawCircle(ByVal pX As Integer, ByVal pY As Integer, ByVal pRadius As Integer, ByVal pColour As Color, ByVal pStyle As DashStyle, Optional ByVal pUnused As Object = Nothing)
        Using p As New Pen(pColour)
            p.DashStyle = pStyle
            mGraphics.DrawEllipse(p, pX - pRadius, pY - pRadius, 2 * pRadius, 2 * pRadius)
        End Using
    End Sub

    Public Sub AwbFillCircle(ByVal pX As Integer, ByVal pY As Integer, ByVal pRadius As Integer, ByVal pColour As Color)
        Using b As New SolidBrush(pColour)
            mGraphics.FillEllipse(b, pX - pRadius, pY - pRadius, 2 * pRadius, 2 * pRadius)
        End Using
    End Sub

    Public Sub AwbEmptyRectangle(ByVal pX As Integer, ByVal pY As Integer, ByVal pWidth As Integer, ByVal pHeight As Integer, ByVal pColour As Color, Optional ByVal pLineWidth As Integer = 1)
        Using p As New Pen(pColour, pLineWidth)
            mGraphics.DrawRectangle(p, pX, pY, pWidth, pHeight)
        End Using
    End Sub

    Public Sub AwbFillRectangle(ByVal pX As Integer, ByVal pY As Integer, ByVal pWidth As Integer, ByVal pHeight As Integer, ByVal pColour As Color)
        Using b As New SolidBrush(pColour)
            mGraphics.FillRectangle(b, pX, pY, pWidth, pHeight)
        End Using
    End Sub

    ''' <summary>
    ''' A filled dot of diameter pSize centred on pX, pY.
    ''' </summary>
    Public Sub AwbDrawPoint(ByVal pX As Integer, ByVal pY As Integer, ByVal pColour As Color, ByVal pSize As Integer)
        Using b As New SolidBrush(pColour)
            mGraphics.FillEllipse(b, pX - pSize / 2.0F, pY - pSize / 2.0F, pSize, pSize)
        End Using
    End Sub

    ''' <summary>
    ''' The outline through all the points, closed back to the first.
    ''' </summary>
    Public Sub AwbDrawPolygon(ByVal pPoints As Point(), ByVal pColour As Color, Optional ByVal pLineWidth As Integer = 1)
        Using p As New Pen(pColour, pLineWidth)
            mGraphics.DrawPolygon(p, pPoints)
        End Using
    End Sub

    ''' <summary>
    ''' Fills the area inside all the points of the array. The callers size the array to the
    ''' polygon; the third argument they pass (a point count, or 1) does not change the shape.
    ''' </summary>
    Public Sub AwbFillPolygon(ByVal pPoints As Point(), ByVal pColour As Color, Optional ByVal pCount As Integer = 0)
        Using b As New SolidBrush(pColour)
            mGraphics.FillPolygon(b, pPoints)
        End Using
    End Sub

    ''' <summary>
    ''' A smooth curve through the first pSegments + 1 points, without end caps.
    ''' </summary>
    Public Sub AwbDrawCurve(ByVal pPoints As Point(), ByVal pColour As Color, ByVal pSegments As Integer, ByVal pLineWidth As Integer, Optional ByVal pTension As Single = 0.5F)
        Using p As New Pen(pColour, pLineWidth)
            p.StartCap = LineCap.NoAnchor
            p.EndCap = LineCap.NoAnchor
            mGraphics.DrawCurve(p, pPoints, 0, pSegments, pTension)
        End Using
    End Sub

    Public Sub AwbClear(ByVal pColour As Color)
        mGraphics.Clear(pColour)
    End Sub

    Public Function DistanceBetweenPoints(ByVal pA As Point, ByVal pB As Point) As Double
        Return Math.Sqrt((pB.X - pA.X) ^ 2 + (pB.Y - pA.Y) ^ 2)
    End Function

#End Region

    Private Sub DrawLineOn(ByVal g As Graphics, ByVal pX1 As Integer, ByVal pY1 As Integer, ByVal pX2 As Integer, ByVal pY2 As Integer, ByVal pColour As Color, ByVal pWidth As Integer, ByVal pStyle As DashStyle)
        Using p As New Pen(pColour, pWidth)
            p.DashStyle = pStyle
            g.DrawLine(p, pX1, pY1, pX2, pY2)
        End Using
        AWBCurrentX = pX2
        AWBCurrentY = pY2
    End Sub

    Private Sub PrintTextOn(ByVal g As Graphics, ByVal pText As String, ByVal pX As Integer, ByVal pY As Integer, ByVal pColour As Color, ByVal pFont As Font)
        Using b As New SolidBrush(pColour)
            g.DrawString(pText, If(pFont, SystemFonts.DefaultFont), b, pX, pY)
        End Using
    End Sub

End Class
