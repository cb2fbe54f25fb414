' Stand-in for the vision library that GS2 imports (FVIL.GS2, FVIL.GSearch, fvalgcli): the real
' library can't be had here. The search is a real normalised grey correlation search.
Imports FVIL.Data

Namespace FVIL.GS2

    Public Enum Precision
        MODE_NORMAL
        MODE_HIGH
        MODE_SUPER_HIGH
        MODE_ULTRA_SUPER_HIGH
    End Enum

    Public Enum Subpxl
        SUBPXL_4_NEAR
        SUBPXL_8_NEAR
    End Enum

    Public Enum ExecuteOption
        EXEC_OPTION_DEFAULT
        EXEC_OPTION_ENFORCE
        EXEC_OPTION_ENFORCE2
    End Enum

    ''' <summary>How the reduced images of the first pass are made from blocks of pixels.</summary>
    Public Enum Filter
        FILTER_DEFAULT
        FILTER_REAVERAGE
        FILTER_MIN
        FILTER_MAX
    End Enum

    Public Class CFviGS2Param
        Public Property Count As Integer = 1
        Public Property Precision As Precision
        Public Property Complexity As Integer = 1
        ''' <summary>Least score (correlation x 10000) that the reduced pass keeps.</summary>
        Public Property ThresholdMid As Integer = 5000
        ''' <summary>Least score of a hit.</summary>
        Public Property ThresholdFinal As Integer = 6000
        Public Property PitchX As Integer
        Public Property PitchY As Integer
        ''' <summary>Also accepts the inverted pattern, by the size of its negative correlation.</summary>
        Public Property ReverseMode As Boolean
        Public Property Subpxl As Subpxl
        ''' <summary>False drops hits whose box touches the edge of the image's Window.</summary>
        Public Property EdgeDetect As Boolean
    End Class

    Public Class CFviImageList
        Private ReadOnly m_items(0) As CFviImage

        Default Public Property Item(index As Integer) As CFviImage
            Get
                Return m_items(index)
            End Get
            Set(value As CFviImage)
                m_items(index) = value
            End Set
        End Property
    End Class

    ''' <summary>A pattern ready for the search: its grey levels and mask, full size and reduced.</summary>
    Public Class CFviGS2Pattern
        Friend m_width, m_height, m_factor As Integer
        Friend m_grey, m_small As Double()
        Friend m_mask, m_smallMask As Boolean()
        Friend m_center As CFviPoint
        Friend m_filter As Filter

        Public Sub Create(pattern As CFviPattern, filter As Filter)
            If pattern.IsEmpty Then Throw New CFviException(ErrorCode.ERR_IMAGE_EMPTY, "CFviGS2Pattern.Create")
            m_width = pattern.m_width
            m_height = pattern.m_height
            m_grey = pattern.GreyLevels()
            m_mask = DirectCast(pattern.m_mask.Clone(), Boolean())
            m_center = pattern.CenterMark
            m_filter = filter
            ' The reduced pattern keeps at least 8 pixels across.
            m_factor = 1
            While Math.Min(m_width, m_height) \ (m_factor * 2) >= 8
                m_factor *= 2
            End While
            m_small = Reduce(m_grey, m_width, m_height, m_factor, filter)
            ' A reduced pixel is left out when any pixel of its block is.
            Dim small As Double() = Reduce(Array.ConvertAll(m_mask, Function(b) If(b, 1.0, 0.0)), m_width, m_height, m_factor, Filter.FILTER_MAX)
            m_smallMask = Array.ConvertAll(small, Function(v) v > 0)
        End Sub

        ''' <summary>Each factor x factor block becomes one pixel: its mean, minimum or maximum.</summary>
        Friend Shared Function Reduce(src As Double(), w As Integer, h As Integer, factor As Integer, filter As Filter) As Double()
            Dim rw As Integer = w \ factor, rh As Integer = h \ factor
            Dim dst(rw * rh - 1) As Double
            For y As Integer = 0 To rh - 1
                For x As Integer = 0 To rw - 1
                    Dim sum As Double = 0, min As Double = Double.MaxValue, max As Double = Double.MinValue
                    For j As Integer = y * factor To y * factor + factor - 1
                        For i As Integer = x * factor To x * factor + factor - 1
                            Dim v As Double = src(j * w + i)
                            sum += v
                            min = Math.Min(min, v)
                            max = Math.Max(max, v)
                        Next
                    Next
                    dst(y * rw + x) = If(filter = Filter.FILTER_MIN, min, If(filter = Filter.FILTER_MAX, max, sum / (factor * factor)))
                Next
            Next
            If filter <> Filter.FILTER_REAVERAGE Then Return dst
            ' Re-average: the block means are averaged again over each 3 x 3 neighbourhood.
            Dim again(dst.Length - 1) As Double
            For y As Integer = 0 To rh - 1
                For x As Integer = 0 To rw - 1
                    Dim sum As Double = 0, n As Integer = 0
                    For j As Integer = Math.Max(0, y - 1) To Math.Min(rh - 1, y + 1)
                        For i As Integer = Math.Max(0, x - 1) To Math.Min(rw - 1, x + 1)
                            sum += dst(j * rw + i)
                            n += 1
                        Next
                    Next
                    again(y * rw + x) = sum / n
                Next
            Next
            Return again
        End Function
    End Class

    Public Class CFviGS2Result
        Friend m_items As fvalgcli.F_GS_RESULT() = {}

        Public ReadOnly Property Count As Integer
            Get
                Return m_items.Length
            End Get
        End Property

        ''' <summary>Points at the best hit; the others follow, best first.</summary>
        Public ReadOnly Property Address As fvalgcli.F_GS_RESULT_PTR
            Get
                Return New fvalgcli.F_GS_RESULT_PTR(m_items, 0)
            End Get
        End Property
    End Class

    Public Class CFviGS2
        Public ReadOnly Property SrcImages As New CFviImageList
        Public ReadOnly Property Param As New CFviGS2Param
        Public Property ExecuteOption As ExecuteOption
        Public Property Pattern As CFviGS2Pattern
        Public ReadOnly Property Result As New CFviGS2Result

        Private m_image As Double()
        Private m_imageWidth As Integer
        ''' <summary>Scores of the full-size pass by position, NaN where not yet computed.</summary>
        Private m_scores As Double(,)
        Private m_tried As Boolean(,)
        Private m_x0, m_y0 As Integer

        Public Sub Open()
        End Sub

        Public Sub Execute()
            Dim src As CFviImage = SrcImages(0)
            Dim ptn As CFviGS2Pattern = Pattern
            If src Is Nothing OrElse src.IsEmpty OrElse ptn Is Nothing OrElse ptn.m_grey Is Nothing Then
                Throw New CFviException(ErrorCode.ERR_IMAGE_EMPTY, "CFviGS2.Execute")
            End If
            Dim win As CFviRectangle = src.Window
            m_x0 = Math.Max(0, CInt(Math.Ceiling(win.St.X)))
            m_y0 = Math.Max(0, CInt(Math.Ceiling(win.St.Y)))
            Dim x1 As Integer = Math.Min(src.m_width, CInt(Math.Floor(win.Ed.X)))
            Dim y1 As Integer = Math.Min(src.m_height, CInt(Math.Floor(win.Ed.Y)))
            ' Positions are the pattern's corner; the whole box stays inside the window.
            Dim xn As Integer = x1 - ptn.m_width - m_x0 + 1, yn As Integer = y1 - ptn.m_height - m_y0 + 1
            If xn < 1 OrElse yn < 1 Then Throw New CFviException(ErrorCode.ERR_PATTERN_SIZE, "CFviGS2.Execute")
            m_image = src.GreyLevels()
            m_imageWidth = src.m_width
            m_scores = New Double(xn - 1, yn - 1) {}
            m_tried = New Boolean(xn - 1, yn - 1) {}
            For i As Integer = 0 To xn - 1
                For j As Integer = 0 To yn - 1
                    m_scores(i, j) = Double.NaN
                Next
            Next

            ' First pass on reduced images: around every place that reaches ThresholdMid, the full-size
            ' pass keeps local peaks that reach ThresholdFinal.
            Dim f As Integer = ptn.m_factor
            Dim small As Double() = CFviGS2Pattern.Reduce(m_image, src.m_width, src.m_height, f, ptn.m_filter)
            Dim peaks As New List(Of fvalgcli.F_GS_RESULT)
            For sy As Integer = m_y0 \ f To (y1 - ptn.m_height) \ f
                For sx As Integer = m_x0 \ f To (x1 - ptn.m_width) \ f
                    If Not Accepted(Correlation(small, src.m_width \ f, sx, sy, ptn.m_small, ptn.m_smallMask, ptn.m_width \ f), Param.ThresholdMid) Then Continue For
                    For y As Integer = Math.Max(m_y0, sy * f - f) To Math.Min(m_y0 + yn - 1, sy * f + f)
                        For x As Integer = Math.Max(m_x0, sx * f - f) To Math.Min(m_x0 + xn - 1, sx * f + f)
                            If m_tried(x - m_x0, y - m_y0) Then Continue For
                            m_tried(x - m_x0, y - m_y0) = True
                            If IsPeak(x, y) Then peaks.Add(Hit(x, y))
                        Next
                    Next
                Next
            Next

            peaks.Sort(Function(a, b) Math.Abs(b.score).CompareTo(Math.Abs(a.score)))
            Dim hits As New List(Of fvalgcli.F_GS_RESULT)
            For Each p As fvalgcli.F_GS_RESULT In peaks
                If hits.Count >= Param.Count Then Exit For
                Dim x As Integer = p.x \ 100, y As Integer = p.y \ 100
                If Not Param.EdgeDetect AndAlso (x = m_x0 OrElse y = m_y0 OrElse x = m_x0 + xn - 1 OrElse y = m_y0 + yn - 1) Then Continue For
                If hits.Exists(Function(h) Math.Abs(h.x - p.x) < Param.PitchX * 100 AndAlso Math.Abs(h.y - p.y) < Param.PitchY * 100) Then Continue For
                hits.Add(p)
            Next
            ' The hits are told by the pattern's centre mark, in 1/100 pixel, at the subpixel place.
            For i As Integer = 0 To hits.Count - 1
                Dim h As fvalgcli.F_GS_RESULT = hits(i)
                Dim x As Integer = h.x \ 100, y As Integer = h.y \ 100
                Dim eight As Boolean = Param.Subpxl = Subpxl.SUBPXL_8_NEAR
                h.x = CInt(Math.Round((x + SubpixelOffset(x, y, 1, 0, eight) + ptn.m_center.X) * 100))
                h.y = CInt(Math.Round((y + SubpixelOffset(x, y, 0, 1, eight) + ptn.m_center.Y) * 100))
                hits(i) = h
            Next
            Result.m_items = hits.ToArray()
        End Sub

        Private Function Accepted(correlation As Double, threshold As Integer) As Boolean
            Return correlation * 10000 >= threshold OrElse (Param.ReverseMode AndAlso -correlation * 10000 >= threshold)
        End Function

        ''' <summary>The hit at a corner position, with its score; x and y still in whole pixels x 100.</summary>
        Private Function Hit(x As Integer, y As Integer) As fvalgcli.F_GS_RESULT
            Return New fvalgcli.F_GS_RESULT With {.x = x * 100, .y = y * 100, .score = CInt(Math.Round(Score(x, y) * 10000))}
        End Function

        ''' <summary>A full-size place that reaches ThresholdFinal and no neighbour beats (ties go to the first).</summary>
        Private Function IsPeak(x As Integer, y As Integer) As Boolean
            Dim s As Double = Score(x, y)
            If Not Accepted(s, Param.ThresholdFinal) Then Return False
            For dy As Integer = -1 To 1
                For dx As Integer = -1 To 1
                    Dim n As Double = Math.Abs(Score(x + dx, y + dy))
                    If n > Math.Abs(s) OrElse (n = Math.Abs(s) AndAlso (dy < 0 OrElse (dy = 0 AndAlso dx < 0))) Then Return False
                Next
            Next
            Return True
        End Function

        ''' <summary>The full-size correlation at a corner position, NaN outside the window.</summary>
        Private Function Score(x As Integer, y As Integer) As Double
            Dim i As Integer = x - m_x0, j As Integer = y - m_y0
            If i < 0 OrElse j < 0 OrElse i >= m_scores.GetLength(0) OrElse j >= m_scores.GetLength(1) Then Return Double.NaN
            If Double.IsNaN(m_scores(i, j)) Then
                m_scores(i, j) = Correlation(m_image, m_imageWidth, x, y, Pattern.m_grey, Pattern.m_mask, Pattern.m_width)
            End If
            Return m_scores(i, j)
        End Function

        ''' <summary>
        ''' Vertex of the parabola through the scores before, at and after the hit along (dx, dy); with
        ''' eight neighbours each of the three is summed across the hit's row or column.
        ''' </summary>
        Private Function SubpixelOffset(x As Integer, y As Integer, dx As Integer, dy As Integer, eight As Boolean) As Double
            Dim before, at, after As Double
            For t As Integer = If(eight, -1, 0) To If(eight, 1, 0)
                Dim px As Integer = x + dy * t, py As Integer = y + dx * t
                Dim a As Double = Math.Abs(Score(px - dx, py - dy)), b As Double = Math.Abs(Score(px, py)), c As Double = Math.Abs(Score(px + dx, py + dy))
                If Double.IsNaN(a + b + c) Then Continue For
                before += a
                at += b
                after += c
            Next
            Dim curve As Double = before - 2 * at + after
            If curve >= 0 Then Return 0
            Return Math.Max(-0.5, Math.Min(0.5, (before - after) / (2 * curve)))
        End Function

        ''' <summary>Normalised correlation of the pattern with the image at (x, y), masked pixels left out.</summary>
        Private Shared Function Correlation(img As Double(), iw As Integer, x As Integer, y As Integer, ptn As Double(), mask As Boolean(), pw As Integer) As Double
            Dim n, si, sii, sp, spp, sip As Double
            For k As Integer = 0 To ptn.Length - 1
                If mask(k) Then Continue For
                Dim a As Double = img((y + k \ pw) * iw + x + k Mod pw), b As Double = ptn(k)
                n += 1
                si += a
                sii += a * a
                sp += b
                spp += b * b
                sip += a * b
            Next
            Dim d As Double = (sii - si * si / n) * (spp - sp * sp / n)
            If n = 0 OrElse d <= 0.000001 Then Return 0
            Return (sip - si * sp / n) / Math.Sqrt(d)
        End Function
    End Class

End Namespace

Namespace FVIL.GSearch

    Public NotInheritable Class CFviGSearch
        Public Shared Function CheckValidity(image As CFviImage) As ImageErrorCode
            Return If(image.IsEmpty, ImageErrorCode.IMGERR_EMPTY, ImageErrorCode.IMGERR_OK)
        End Function
    End Class

End Namespace

Namespace fvalgcli

    Public Structure F_GS_RESULT
        ''' <summary>Place of the pattern's centre mark, in 1/100 pixel.</summary>
        Public x As Integer
        Public y As Integer
        ''' <summary>Correlation x 10000.</summary>
        Public score As Integer
    End Structure

    ''' <summary>Points into a run of results; ptr(0) is the current one and ptr + 1 the next.</summary>
    Public Structure F_GS_RESULT_PTR
        Private ReadOnly m_items As F_GS_RESULT()
        Private ReadOnly m_index As Integer

        Friend Sub New(items As F_GS_RESULT(), index As Integer)
            m_items = items
            m_index = index
        End Sub

        Default Public ReadOnly Property Item(offset As Integer) As F_GS_RESULT
            Get
                Return m_items(m_index + offset)
            End Get
        End Property

        Public Shared Operator +(ptr As F_GS_RESULT_PTR, n As Integer) As F_GS_RESULT_PTR
            Return New F_GS_RESULT_PTR(ptr.m_items, ptr.m_index + n)
        End Operator
    End Structure

End Namespace
