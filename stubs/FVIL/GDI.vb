' Stand-in for the vision library that GS2 imports (FVIL.GDI): the real library can't be had here.
' Figures drawn over an image, the overlays that hold them and the view's display settings.
Imports FVIL.Data

Namespace FVIL.GDI

    Public Enum BackBufferMode
        MODE_3SCANLINE
        Disable
        none
    End Enum

    Public Enum HatchStyle
        horizontal
        SolidLine
    End Enum

    Public Enum BrushStyle
        Solid
    End Enum

    Public Enum PenStyle
        Solid
    End Enum

    Public Enum BkMode
        PALBK_TRANSPARENT = 1
        PALBK_COPY = 2
        Transparent = 1
        Opaque = 2
    End Enum

    Public Enum DispChannel
        ALL
    End Enum

    Public Enum ScalingMode
        SCALING_IMAGE
        SCALING_SCREEN
        Bilinear
        DisplayScale
        fix
        Nearest
    End Enum

    Public Enum MaskCursorMode
        ELLIPSE
        Boundary
        Eraser
        DRAG
    End Enum

    Public Enum FigureStyle
        Cross
        Line
        fill
    End Enum

    Public Enum TextAlign
        ALIGN_CENTER
    End Enum

    Public Class CFviGdiPen
        Inherits CFviObject

        Public Property Color As Color = Color.Red
        Public Property Style As PenStyle
        Public Property Width As UInteger = 1

        Friend Function ToPen() As Pen
            Return New Pen(Color, Math.Max(1UI, Width))
        End Function
    End Class

    Public Class CFviGdiBrush
        Inherits CFviObject

        Public Property Color As Color
        Public Property Hatch As HatchStyle
        Public Property Style As BrushStyle
    End Class

    ''' <summary>Anything that an overlay draws, in image coordinates scaled by the magnification.</summary>
    Public MustInherit Class CFviGdiFigure
        Inherits CFviObject

        Friend MustOverride Sub Draw(g As Graphics, mag As Double)
    End Class

    ''' <summary>A point or rectangle figure with its pen and fill settings.</summary>
    Public MustInherit Class CFviGdiShape
        Inherits CFviGdiFigure

        Public Property Pen As New CFviGdiPen
        Public Property Brush As New CFviGdiBrush
        Public Property BkColor As Color
        Public Property BkMode As BkMode
        Public Property Enable As Boolean = True
        Public Property [Select] As Boolean
    End Class

    Public Class CFviGdiPoint
        Inherits CFviGdiShape

        Public Property X As Double
        Public Property Y As Double
        Public Property Size As New Size(10, 10)
        Public Property Style As FigureStyle

        Public Sub New()
        End Sub

        Public Sub New(point As CFviPoint)
            X = point.X
            Y = point.Y
        End Sub

        Public Function ToCFviPoint() As CFviPoint
            Return New CFviPoint(X, Y)
        End Function

        ''' <summary>A cross of Size centred on the point.</summary>
        Friend Overrides Sub Draw(g As Graphics, mag As Double)
            Dim cx As Single = CSng(X * mag), cy As Single = CSng(Y * mag)
            Using p As Pen = Pen.ToPen()
                g.DrawLine(p, cx - Size.Width \ 2, cy, cx + Size.Width \ 2, cy)
                g.DrawLine(p, cx, cy - Size.Height \ 2, cx, cy + Size.Height \ 2)
            End Using
        End Sub
    End Class

    Public Class CFviGdiRectangle
        Inherits CFviGdiShape

        Public Property Left As Double
        Public Property Top As Double
        Public Property Right As Double
        Public Property Bottom As Double
        Public Property FillAlpha As Byte
        Public Property FillColor As Color
        Public Property FillEnable As Boolean
        Public Property RoundSize As Size

        Public Sub New()
        End Sub

        Public Sub New(rect As CFviRectangle)
            Left = rect.St.X
            Top = rect.St.Y
            Right = rect.Ed.X
            Bottom = rect.Ed.Y
        End Sub

        Public ReadOnly Property St As CFviPoint
            Get
                Return New CFviPoint(Left, Top)
            End Get
        End Property

        Public Function ToCFviRectangle() As CFviRectangle
            Return New CFviRectangle(Left, Top, Right, Bottom)
        End Function

        Friend Overrides Sub Draw(g As Graphics, mag As Double)
            Dim r As New RectangleF(CSng(Left * mag), CSng(Top * mag), CSng((Right - Left) * mag), CSng((Bottom - Top) * mag))
            If FillEnable Then
                Using b As New SolidBrush(Color.FromArgb(FillAlpha, FillColor))
                    g.FillRectangle(b, r)
                End Using
            End If
            Using p As Pen = Pen.ToPen()
                g.DrawRectangle(p, r.X, r.Y, r.Width, r.Height)
            End Using
        End Sub
    End Class

    ''' <summary>A small picture drawn at Position, stretched to the given size, with an opacity.</summary>
    Public Class CFviGdiImage
        Inherits CFviGdiFigure

        Private m_pixels(,) As Color = New Color(0, 0) {}
        Public Property Position As New CFviPoint
        ''' <summary>Opacity, 0 to 255.</summary>
        Public Property Alpha As Integer = 255
        Public Property StretchHorzSize As Integer
        Public Property StretchVertSize As Integer

        Public Sub SetSize(width As Integer, height As Integer, bits As Integer)
            m_pixels = New Color(width - 1, height - 1) {}
            StretchHorzSize = width
            StretchVertSize = height
        End Sub

        Public Sub SetPixelRGB(x As Integer, y As Integer, color As Color)
            m_pixels(x, y) = color
        End Sub

        Friend Overrides Sub Draw(g As Graphics, mag As Double)
            Dim w As Integer = m_pixels.GetLength(0), h As Integer = m_pixels.GetLength(1)
            Dim cw As Double = StretchHorzSize * mag / w, ch As Double = StretchVertSize * mag / h
            For x As Integer = 0 To w - 1
                For y As Integer = 0 To h - 1
                    Dim c As Color = m_pixels(x, y)
                    Using b As New SolidBrush(Color.FromArgb(c.A * Alpha \ 255, c))
                        g.FillRectangle(b, CSng(Position.X * mag + x * cw), CSng(Position.Y * mag + y * ch), CSng(cw), CSng(ch))
                    End Using
                Next
            Next
        End Sub
    End Class

    Public Class CFviGdiString
        Inherits CFviGdiFigure

        Public Property Text As String = ""
        Public Property Position As New CFviPoint
        Public Property Align As TextAlign
        Public Property BkMode As BkMode
        Public Property Color As Color

        ''' <summary>Centred on Position (ALIGN_CENTER).</summary>
        Friend Overrides Sub Draw(g As Graphics, mag As Double)
            Using b As New SolidBrush(Color), format As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                g.DrawString(Text, SystemFonts.DefaultFont, b, CSng(Position.X * mag), CSng(Position.Y * mag), format)
            End Using
        End Sub
    End Class

    Public Class CFviOverlay
        Public ReadOnly Property Figures As New List(Of CFviGdiFigure)
    End Class

    ''' <summary>The view's interactive overlays; each acts only while Active.</summary>
    Public Class CFviDrawOverlay
        Inherits CFviObject

        Public Property Active As Boolean
        Public Property Enable As Boolean
        Public Property Scaling As Boolean
        Public Property ScalingMode As ScalingMode
    End Class

    ''' <summary>Grey profile of the row and column under the pointer.</summary>
    Public Class CFviDrawAscope
        Inherits CFviDrawOverlay
    End Class

    Public Class CFviDrawGrid
        Inherits CFviDrawOverlay
    End Class

    ''' <summary>A left drag sets the image's Window.</summary>
    Public Class CFviDrawProcarea
        Inherits CFviDrawOverlay
    End Class

    ''' <summary>A left drag paints the pattern's mask; the Eraser mode clears it.</summary>
    Public Class CFviDrawPatternModify
        Inherits CFviDrawOverlay

        Public Property ColorEssential As Color
        Public Property ColorMask As Color
        Public Property MaskBit As Pattern.MaskBit
        Public Property MaskCursorMode As MaskCursorMode
        Public Property MaskCursorSize As New Size(1, 1)
    End Class

    ''' <summary>A left drag sets RegistRect, a right click places CenterMark.</summary>
    Public Class CFviDrawPatternRegist
        Inherits CFviDrawOverlay

        Public Property CenterMark As New CFviGdiPoint
        Public Property RegistRect As New CFviGdiRectangle
    End Class

    Public Class CFviDisplay
        Inherits CFviObject

        Public Property Magnification As Double = 1
        Public ReadOnly Property Overlays As New List(Of CFviOverlay)
        Public Property MaskEnable As Boolean
        Public Property MaskColor As Color = Color.Red
        Public Property MaskAlpha As Byte = 127
        Public Property OverlayAscope As New CFviDrawAscope
        Public Property OverlayGrid As New CFviDrawGrid
        Public Property OverlayPatternModify As New CFviDrawPatternModify
        Public Property OverlayPatternRegist As New CFviDrawPatternRegist
        Public Property OverlayProcarea As New CFviDrawProcarea
        Public Property BackBufferMode As BackBufferMode
        Public Property BackBufferSize As Size
        Public Property Background As New CFviGdiBrush
        Public Property BkColor As Color
        Public Property BkMode As BkMode
        Public Property DisplayChannel As DispChannel
        Public Property DisplayRect As Rectangle
        Public Property EssentialMaskColor As Color
        Public Property EssentialMaskEnable As Boolean
        Public Property HalftoneMode As Boolean
        Public Property ImageSize As Size
        Public Property PixelMode As PixelMode
    End Class

End Namespace
