''' <summary>The pictures, settings files and screenshots that the tests make for themselves.</summary>
Friend Module Inputs

    Friend ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "gs2-tests-" & Process.GetCurrentProcess().Id)

    Friend Const ShapeSize As Integer = 16

    Function PathOf(name As String) As String
        IO.Directory.CreateDirectory(Folder)
        Return IO.Path.Combine(Folder, name)
    End Function

    ''' <summary>
    ''' A grey picture with the test shape's corner at each place, its inverse at each inverted place,
    ''' and at each spoiled place the shape with a grey 2 x 2 spot at (5, 3) inside it.
    ''' </summary>
    Function Picture(name As String, width As Integer, height As Integer, places As Point(), Optional inverted As Point() = Nothing, Optional spoiled As Point() = Nothing) As String
        Using bmp As New Bitmap(width, height), g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.FromArgb(128, 128, 128))
            For Each p As Point In places
                DrawShape(g, p, Brushes.Black, Brushes.White)
            Next
            For Each p As Point In If(inverted, {})
                DrawShape(g, p, Brushes.White, Brushes.Black)
            Next
            For Each p As Point In If(spoiled, {})
                DrawShape(g, p, Brushes.Black, Brushes.White)
                g.FillRectangle(Brushes.Gray, p.X + 5, p.Y + 3, 2, 2)
            Next
            bmp.Save(PathOf(name), Imaging.ImageFormat.Bmp)
        End Using
        Return PathOf(name)
    End Function

    Private Sub DrawShape(g As Graphics, p As Point, dark As Brush, light As Brush)
        g.FillRectangle(dark, p.X, p.Y, ShapeSize, ShapeSize)
        g.FillRectangle(light, p.X + 3, p.Y + 2, 8, 11)
        g.FillRectangle(dark, p.X + 5, p.Y + 7, 3, 3)
    End Sub

    ''' <summary>A settings file for the camera stand-in.</summary>
    Function Ini(name As String, ParamArray lines As String()) As String
        IO.File.WriteAllLines(PathOf(name), {"[Video]"}.Concat(lines))
        Return PathOf(name)
    End Function

    ''' <summary>What the control shows, as a picture.</summary>
    Function Shot(view As Control) As Bitmap
        Dim bmp As New Bitmap(view.Width, view.Height)
        view.DrawToBitmap(bmp, New Rectangle(0, 0, view.Width, view.Height))
        Return bmp
    End Function

End Module
