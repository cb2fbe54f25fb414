' Stand-in for the vision library that GS2 imports (FVIL.Data): the real library can't be had here.
' Points, rectangles, images and patterns, with the pixel work done for real.
Imports System.Drawing.Imaging

Namespace FVIL.Data

    Public Enum ImageErrorCode
        IMGERR_OK
        IMGERR_EMPTY
    End Enum

    Namespace Pattern
        Public Enum MaskBit
            MULTI_BIT
            BitMask
            auto
        End Enum
    End Namespace

    Public Class CFviPoint
        Public Property X As Double
        Public Property Y As Double

        Public Sub New()
        End Sub

        Public Sub New(x As Double, y As Double)
            Me.X = x
            Me.Y = y
        End Sub
    End Class

    Public Class CFviRectangle
        Public Property St As New CFviPoint
        Public Property Ed As New CFviPoint

        Public Sub New()
        End Sub

        Friend Sub New(x0 As Double, y0 As Double, x1 As Double, y1 As Double)
            St = New CFviPoint(x0, y0)
            Ed = New CFviPoint(x1, y1)
        End Sub

        Public ReadOnly Property X As Double
            Get
                Return St.X
            End Get
        End Property

        Public ReadOnly Property Y As Double
            Get
                Return St.Y
            End Get
        End Property

        Public ReadOnly Property Width As Double
            Get
                Return Ed.X - St.X
            End Get
        End Property

        Public ReadOnly Property Height As Double
            Get
                Return Ed.Y - St.Y
            End Get
        End Property
    End Class

    ''' <summary>An 8-bit image: one channel (grey) or three (colour, stored blue, green, red).</summary>
    Public Class CFviImage
        Friend m_width As Integer
        Friend m_height As Integer
        Friend m_channels As Integer = 1
        Friend m_pixels As Byte() = {}

        ''' <summary>The processing area; the whole image again whenever the size changes.</summary>
        Public Property Window As New CFviRectangle

        Friend ReadOnly Property IsEmpty As Boolean
            Get
                Return m_width = 0 OrElse m_height = 0
            End Get
        End Property

        Friend Sub Allocate(width As Integer, height As Integer, channels As Integer)
            If width <> m_width OrElse height <> m_height Then Window = New CFviRectangle(0, 0, width, height)
            m_width = width
            m_height = height
            m_channels = channels
            m_pixels = New Byte(width * height * channels - 1) {}
        End Sub

        ''' <summary>A deep copy of the same class.</summary>
        Public Function Clone() As Object
            Dim copy As CFviImage = DirectCast(MemberwiseClone(), CFviImage)
            copy.CopyFrom(Me)
            Return copy
        End Function

        Public Overridable Sub CopyFrom(other As CFviImage)
            m_width = other.m_width
            m_height = other.m_height
            m_channels = other.m_channels
            m_pixels = DirectCast(other.m_pixels.Clone(), Byte())
            Window = other.Window
        End Sub

        ''' <summary>Grey level of every pixel, row by row.</summary>
        Friend Function GreyLevels() As Double()
            Dim grey(m_width * m_height - 1) As Double
            For i As Integer = 0 To grey.Length - 1
                grey(i) = GreyAt(i)
            Next
            Return grey
        End Function

        ''' <summary>Grey level of the pixel at index y * width + x.</summary>
        Friend Function GreyAt(i As Integer) As Double
            Return If(m_channels = 1, m_pixels(i), Luminance(m_pixels, 3 * i))
        End Function

        ''' <summary>Grey level of the blue, green, red bytes that start at index i.</summary>
        Private Shared Function Luminance(bgr As Byte(), i As Integer) As Double
            Return 0.114 * bgr(i) + 0.587 * bgr(i + 1) + 0.299 * bgr(i + 2)
        End Function

        Friend Sub FromBitmap(source As Bitmap, channels As Integer)
            Using bmp As New Bitmap(source.Width, source.Height, PixelFormat.Format24bppRgb)
                Using g As Graphics = Graphics.FromImage(bmp)
                    g.DrawImage(source, 0, 0, source.Width, source.Height)
                End Using
                Dim data As BitmapData = bmp.LockBits(New Rectangle(0, 0, bmp.Width, bmp.Height), ImageLockMode.ReadOnly, PixelFormat.Format24bppRgb)
                Dim row(bmp.Width * 3 - 1) As Byte
                Allocate(bmp.Width, bmp.Height, channels)
                For y As Integer = 0 To m_height - 1
                    Runtime.InteropServices.Marshal.Copy(data.Scan0 + y * data.Stride, row, 0, row.Length)
                    For x As Integer = 0 To m_width - 1
                        If channels = 3 Then
                            Array.Copy(row, 3 * x, m_pixels, 3 * (y * m_width + x), 3)
                        Else
                            m_pixels(y * m_width + x) = CByte(Math.Round(Luminance(row, 3 * x)))
                        End If
                    Next
                Next
                bmp.UnlockBits(data)
            End Using
        End Sub

        Friend Function ToBitmap() As Bitmap
            Dim bmp As New Bitmap(m_width, m_height, PixelFormat.Format24bppRgb)
            Dim data As BitmapData = bmp.LockBits(New Rectangle(0, 0, m_width, m_height), ImageLockMode.WriteOnly, PixelFormat.Format24bppRgb)
            Dim row(m_width * 3 - 1) As Byte
            For y As Integer = 0 To m_height - 1
                For x As Integer = 0 To m_width - 1
                    For c As Integer = 0 To 2
                        row(3 * x + c) = m_pixels((y * m_width + x) * m_channels + If(m_channels = 3, c, 0))
                    Next
                Next
                Runtime.InteropServices.Marshal.Copy(row, 0, data.Scan0 + y * data.Stride, row.Length)
            Next
            bmp.UnlockBits(data)
            Return bmp
        End Function
    End Class

    ''' <summary>A grey pattern cut out of an image, with its centre mark and a mask bit per pixel.</summary>
    Public Class CFviPattern
        Inherits CFviImage

        Private Const FileTag As String = "FVIL stand-in pattern 1"

        ''' <summary>Relative to the pattern's corner.</summary>
        Public Property CenterMark As New CFviPoint
        ''' <summary>Where the pattern was cut out of its image.</summary>
        Public Property RegistRect As New CFviRectangle
        ''' <summary>True where a pixel is left out of the search.</summary>
        Friend m_mask As Boolean() = {}

        ''' <summary>Cuts the rectangle, clipped to the image, out as grey; the centre comes in image coordinates.</summary>
        Public Sub MakePattern(image As CFviImage, rect As CFviRectangle, center As CFviPoint)
            Dim x0 As Integer = Math.Max(0, CInt(Math.Floor(rect.St.X)))
            Dim y0 As Integer = Math.Max(0, CInt(Math.Floor(rect.St.Y)))
            Dim x1 As Integer = Math.Max(x0, Math.Min(image.m_width, CInt(Math.Floor(rect.Ed.X))))
            Dim y1 As Integer = Math.Max(y0, Math.Min(image.m_height, CInt(Math.Floor(rect.Ed.Y))))
            Allocate(x1 - x0, y1 - y0, 1)
            For y As Integer = 0 To m_height - 1
                For x As Integer = 0 To m_width - 1
                    m_pixels(y * m_width + x) = CByte(Math.Round(image.GreyAt((y0 + y) * image.m_width + x0 + x)))
                Next
            Next
            m_mask = New Boolean(m_pixels.Length - 1) {}
            CenterMark = New CFviPoint(center.X - x0, center.Y - y0)
            RegistRect = New CFviRectangle(x0, y0, x1, y1)
        End Sub

        Public Overrides Sub CopyFrom(other As CFviImage)
            MyBase.CopyFrom(other)
            Dim pattern As CFviPattern = DirectCast(other, CFviPattern)
            m_mask = DirectCast(pattern.m_mask.Clone(), Boolean())
            CenterMark = New CFviPoint(pattern.CenterMark.X, pattern.CenterMark.Y)
            RegistRect = pattern.RegistRect
        End Sub

        Public Sub Save(path As String)
            Try
                Using w As New IO.BinaryWriter(IO.File.Create(path))
                    w.Write(FileTag)
                    w.Write(m_width)
                    w.Write(m_height)
                    For Each v As Double In {CenterMark.X, CenterMark.Y, RegistRect.St.X, RegistRect.St.Y, RegistRect.Ed.X, RegistRect.Ed.Y}
                        w.Write(v)
                    Next
                    w.Write(m_pixels)
                    For Each bit As Boolean In m_mask
                        w.Write(bit)
                    Next
                End Using
            Catch ex As Exception
                Throw CFviException.FromIO(ex, "CFviPattern.Save")
            End Try
        End Sub

        Public Sub Load(path As String)
            Try
                Using r As New IO.BinaryReader(IO.File.OpenRead(path))
                    If r.ReadString() <> FileTag Then Throw New CFviException(ErrorCode.ERR_FILE_FORMAT, "CFviPattern.Load")
                    Dim width As Integer = r.ReadInt32()
                    Dim height As Integer = r.ReadInt32()
                    Dim v(5) As Double
                    For i As Integer = 0 To 5
                        v(i) = r.ReadDouble()
                    Next
                    Dim pixels As Byte() = r.ReadBytes(width * height)
                    Dim mask As Byte() = r.ReadBytes(width * height)
                    If mask.Length <> width * height Then Throw New IO.EndOfStreamException()
                    Allocate(width, height, 1)
                    m_pixels = pixels
                    m_mask = Array.ConvertAll(mask, Function(b) b <> 0)
                    CenterMark = New CFviPoint(v(0), v(1))
                    RegistRect = New CFviRectangle(v(2), v(3), v(4), v(5))
                End Using
            Catch ex As Exception
                Throw CFviException.FromIO(ex, "CFviPattern.Load")
            End Try
        End Sub
    End Class

End Namespace
