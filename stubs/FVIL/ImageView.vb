' Stand-in for the vision library's image view (FVIL.Forms): the real renderer can't be had here.
' A plain UserControl that paints the image at the display's magnification with its overlays and
' lets the mouse work the active overlay, in image coordinates.
Imports FVIL.Data
Imports FVIL.GDI
Imports System.Windows.Forms

Namespace FVIL.Forms

    Public Enum FocusMode
        NOTFOCUSABLE
        Blinking
        InRange
    End Enum

    Public Class CFviImageView
        Inherits UserControl

        Private m_image As CFviImage
        Private m_dragStart As CFviPoint
        Private m_dragLast As CFviPoint
        Private m_pointer As CFviPoint

        Public Property Display As New CFviDisplay
        Public Property EnableMouseGrip As Boolean
        Public Property EnableScrollBar As Boolean = True
        Public Property FocusMode As FocusMode

        Public Sub New()
            DoubleBuffered = True
            AutoScroll = True
        End Sub

        Public Property Image As CFviImage
            Get
                Return m_image
            End Get
            Set(value As CFviImage)
                m_image = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Sets the magnification at which the whole image fits the control.</summary>
        Public Sub FitImageSize()
            If m_image Is Nothing OrElse m_image.IsEmpty Then Return
            Display.Magnification = Math.Min(ClientSize.Width / m_image.m_width, ClientSize.Height / m_image.m_height)
        End Sub

        Public Overrides Sub Refresh()
            If m_image IsNot Nothing AndAlso EnableScrollBar Then
                AutoScrollMinSize = New Size(CInt(m_image.m_width * Display.Magnification), CInt(m_image.m_height * Display.Magnification))
            End If
            MyBase.Refresh()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If m_image Is Nothing OrElse m_image.IsEmpty Then Return
            Dim g As Graphics = e.Graphics
            Dim mag As Double = Display.Magnification
            g.TranslateTransform(AutoScrollPosition.X, AutoScrollPosition.Y)
            Using bmp As Bitmap = m_image.ToBitmap()
                Dim pattern As CFviPattern = TryCast(m_image, CFviPattern)
                If Display.MaskEnable AndAlso pattern IsNot Nothing Then
                    For i As Integer = 0 To pattern.m_mask.Length - 1
                        If pattern.m_mask(i) Then bmp.SetPixel(i Mod pattern.m_width, i \ pattern.m_width, Color.FromArgb(Display.MaskAlpha, Display.MaskColor))
                    Next
                End If
                g.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
                g.PixelOffsetMode = Drawing2D.PixelOffsetMode.Half
                g.DrawImage(bmp, 0, 0, CSng(m_image.m_width * mag), CSng(m_image.m_height * mag))
                g.PixelOffsetMode = Drawing2D.PixelOffsetMode.Default
            End Using
            For Each overlay As CFviOverlay In Display.Overlays
                For Each figure As CFviGdiFigure In overlay.Figures
                    figure.Draw(g, mag)
                Next
            Next
            If Display.OverlayPatternRegist.Active Then
                Display.OverlayPatternRegist.RegistRect.Draw(g, mag)
                Display.OverlayPatternRegist.CenterMark.Draw(g, mag)
            End If
            If Display.OverlayProcarea.Active Then
                Dim area As New CFviGdiRectangle(m_image.Window)
                area.Pen.Color = Color.Yellow
                area.Draw(g, mag)
            End If
            If Display.OverlayAscope.Enable AndAlso Display.OverlayAscope.Active AndAlso m_pointer IsNot Nothing Then DrawAscope(g, mag)
        End Sub

        ''' <summary>The grey profile of the row under the pointer along the bottom, of its column along the left.</summary>
        Private Sub DrawAscope(g As Graphics, mag As Double)
            Dim px As Integer = CInt(Math.Floor(m_pointer.X)), py As Integer = CInt(Math.Floor(m_pointer.Y))
            Dim w As Integer = m_image.m_width, h As Integer = m_image.m_height
            If px < 0 OrElse py < 0 OrElse px >= w OrElse py >= h Then Return
            Dim row(w - 1) As PointF, column(h - 1) As PointF
            For x As Integer = 0 To w - 1
                row(x) = New PointF(CSng((x + 0.5) * mag), CSng(h * mag * (1 - m_image.GreyAt(py * w + x) / 1020)))
            Next
            For y As Integer = 0 To h - 1
                column(y) = New PointF(CSng(w * mag * m_image.GreyAt(y * w + px) / 1020), CSng((y + 0.5) * mag))
            Next
            Using p As New Pen(Color.Lime)
                If w > 1 Then g.DrawLines(p, row)
                If h > 1 Then g.DrawLines(p, column)
            End Using
        End Sub

        Private Function ToImage(e As MouseEventArgs) As CFviPoint
            Dim mag As Double = Display.Magnification
            Return New CFviPoint(Math.Floor((e.X - AutoScrollPosition.X) / mag), Math.Floor((e.Y - AutoScrollPosition.Y) / mag))
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If m_image Is Nothing Then Return
            Dim p As CFviPoint = ToImage(e)
            If e.Button = MouseButtons.Left Then
                m_dragStart = p
                m_dragLast = p
                PaintMask(p)
            ElseIf e.Button = MouseButtons.Right AndAlso Display.OverlayPatternRegist.Active Then
                Display.OverlayPatternRegist.CenterMark.X = p.X
                Display.OverlayPatternRegist.CenterMark.Y = p.Y
            End If
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If m_image Is Nothing Then Return
            m_pointer = ToImage(e)
            If m_dragStart IsNot Nothing Then
                Drag(m_pointer)
                ' The stroke is painted along the whole way from the last place.
                Dim steps As Integer = CInt(Math.Max(Math.Abs(m_pointer.X - m_dragLast.X), Math.Abs(m_pointer.Y - m_dragLast.Y)))
                For i As Integer = 1 To steps
                    PaintMask(New CFviPoint(Math.Round(m_dragLast.X + (m_pointer.X - m_dragLast.X) * i / steps), Math.Round(m_dragLast.Y + (m_pointer.Y - m_dragLast.Y) * i / steps)))
                Next
                m_dragLast = m_pointer
            End If
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If m_dragStart Is Nothing Then Return
            Drag(ToImage(e))
            m_dragStart = Nothing
            Invalidate()
        End Sub

        ''' <summary>The rectangle from the drag's start to this pixel, both included, clipped to the image.</summary>
        Private Sub Drag(p As CFviPoint)
            Dim x0 As Double = Math.Max(0, Math.Min(m_dragStart.X, p.X)), y0 As Double = Math.Max(0, Math.Min(m_dragStart.Y, p.Y))
            Dim x1 As Double = Math.Min(m_image.m_width, Math.Max(m_dragStart.X, p.X) + 1), y1 As Double = Math.Min(m_image.m_height, Math.Max(m_dragStart.Y, p.Y) + 1)
            If x1 <= x0 OrElse y1 <= y0 Then Return
            If Display.OverlayPatternRegist.Active Then
                Dim r As CFviGdiRectangle = Display.OverlayPatternRegist.RegistRect
                r.Left = x0
                r.Top = y0
                r.Right = x1
                r.Bottom = y1
            ElseIf Display.OverlayProcarea.Active Then
                m_image.Window = New CFviRectangle(x0, y0, x1, y1)
            End If
        End Sub

        ''' <summary>Sets, or with the Eraser clears, the mask bits under a cursor of MaskCursorSize.</summary>
        Private Sub PaintMask(p As CFviPoint)
            Dim modify As CFviDrawPatternModify = Display.OverlayPatternModify
            Dim pattern As CFviPattern = TryCast(m_image, CFviPattern)
            If Not modify.Active OrElse pattern Is Nothing Then Return
            Dim size As Size = modify.MaskCursorSize
            For y As Integer = CInt(p.Y) - size.Height \ 2 To CInt(p.Y) - size.Height \ 2 + size.Height - 1
                For x As Integer = CInt(p.X) - size.Width \ 2 To CInt(p.X) - size.Width \ 2 + size.Width - 1
                    If x >= 0 AndAlso y >= 0 AndAlso x < pattern.m_width AndAlso y < pattern.m_height Then
                        pattern.m_mask(y * pattern.m_width + x) = modify.MaskCursorMode <> MaskCursorMode.Eraser
                    End If
                Next
            Next
        End Sub
    End Class

End Namespace
