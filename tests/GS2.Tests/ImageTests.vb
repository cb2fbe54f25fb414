''' <summary>
''' Checks how the main form loads, saves and shows pictures. A colour file must paint in colour. A
''' file that is not a picture, or a format that can't take the image, must give the library's error
''' code. The zoom buttons, Fit and the A-scope box must change what the view paints. Each test
''' writes its pictures fresh through ColourPicture or Inputs.Picture, opens them with Ui.Loaded,
''' and reads the view's pixels from Inputs.Shot.
''' </summary>
Public Class ImageTests

    ''' <summary>A 30 x 20 colour picture: blue, with a red block from (10, 5) to (19, 14).</summary>
    Private Shared Function ColourPicture() As String
        Using bmp As New Bitmap(30, 20), g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.Blue)
            ' FillRectangle takes x, y, width and height, so the block covers columns 10 to 19 and
            ' rows 5 to 14.
            g.FillRectangle(Brushes.Red, 10, 5, 10, 10)
            ' PNG is lossless, so the colours read back exactly.
            bmp.Save(Inputs.PathOf("colour.png"), Imaging.ImageFormat.Png)
        End Using
        Return Inputs.PathOf("colour.png")
    End Function

    Private Shared Function ViewOf(form As Form) As FVIL.Forms.CFviImageView
        Return Ui.Find(Of FVIL.Forms.CFviImageView)(form, "CFviImageView1")
    End Function

    <Fact>
    Public Sub LoadFileShowsThePictureInColour()
        Ui.Run(Sub()
                   Using shot As Bitmap = Inputs.Shot(ViewOf(Ui.Loaded(ColourPicture())))
                       ' (3, 3) lies outside the block and (12, 8) inside it, so both colours must
                       ' come through loading.
                       Assert.Equal(Color.Blue.ToArgb(), shot.GetPixel(3, 3).ToArgb())
                       Assert.Equal(Color.Red.ToArgb(), shot.GetPixel(12, 8).ToArgb())
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub LoadFileOfSomethingElseShowsTheErrorCode()
        Ui.Run(Sub()
                   ' The name ends in .png but the contents are text.
                   IO.File.WriteAllText(Inputs.PathOf("text.png"), "not a picture")
                   Dim form As Form_GS2_SAMPLE = Ui.OpenMain(AddressOf Ui.UseFile)
                   Ui.WithDialogs(Sub() Ui.Click(form, "buttonLoadImageFile"), Ui.Choose(Inputs.PathOf("text.png")), AddressOf Ui.Note)
                   Assert.Equal({"ErrorCode=ERR_FILE_FORMAT"}, Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub SaveImageWritesTheChosenFormat()
        Ui.Run(Sub()
                   Dim form As Form_GS2_SAMPLE = Ui.Loaded(ColourPicture())
                   ' The saved format follows the extension of the chosen name.
                   Ui.WithDialogs(Sub() Ui.Click(form, "ButtonSaveImage"), Ui.Choose(Inputs.PathOf("saved.tif")))
                   Ui.WithDialogs(Sub() Ui.Click(form, "ButtonSaveImage"), Ui.Choose(Inputs.PathOf("saved.raw")))
                   Using tif As New Bitmap(Inputs.PathOf("saved.tif"))
                       Assert.Equal(Imaging.ImageFormat.Tiff.Guid, tif.RawFormat.Guid)
                       Assert.Equal(Color.Red.ToArgb(), tif.GetPixel(12, 8).ToArgb())
                   End Using
                   ' Raw: the pixel bytes as they are, blue, green, red.
                   Dim raw As Byte() = IO.File.ReadAllBytes(Inputs.PathOf("saved.raw"))
                   ' There is no header: 30 x 20 pixels of three bytes each make 1800 bytes, and
                   ' the first three bytes are pixel (0, 0), which is blue.
                   Assert.Equal(30 * 20 * 3, raw.Length)
                   Assert.Equal({255, 0, 0}, raw.Take(3).Select(Function(b) CInt(b)))
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Theory>
    <InlineData("plain.pat", "ERR_APEX_IMAGE_NOT_SUPPORT")>
    <InlineData("plain.xyz", "ERR_APEX_NOT_SUPPORT")>
    Public Sub SaveImageThatTheFormatCantTakeTellsToSaveAsRaw(name As String, code As String)
        Ui.Run(Sub()
                   Dim form As Form_GS2_SAMPLE = Ui.Loaded(ColourPicture())
                   ' Each name gives its own code, but both give the same advice to save as raw.
                   Ui.WithDialogs(Sub() Ui.Click(form, "ButtonSaveImage"), Ui.Choose(Inputs.PathOf(name)), AddressOf Ui.Note)
                   Assert.Equal($"ライブラリが例外を発行しました。code={code} func=SaveImageFile" & vbCrLf &
                                "サポートされていない画像オブジェクトです。" & vbCrLf & "Raw 形式で保存してください。", Ui.Messages.Single())
                   ' A failed save leaves no file.
                   Assert.False(IO.File.Exists(Inputs.PathOf(name)))
               End Sub)
    End Sub

    <Fact>
    Public Sub DisplaySizeButtonsZoomTheView()
        Ui.Run(Sub()
                   Dim form As Form_GS2_SAMPLE = Ui.Loaded(Inputs.Picture("large.bmp", 400, 300, {New Point(5, 5)}))
                   Dim view As FVIL.Forms.CFviImageView = ViewOf(form)
                   Dim magnifications As New List(Of Double)
                   For Each button As String In {"ButtonPlus", "ButtonMinus", "ButtonMinus", "ButtonMinus", "ButtonMinus", "ButtonMag1", "ButtonPlus", "ButtonPlus"}
                       Ui.Click(form, button)
                       magnifications.Add(view.Display.Magnification)
                   Next
                   ' Plus goes to 1.5; Minus then steps to 1.0, 0.5 and 0.1 and stays at 0.1; Mag1
                   ' returns to 1.0, and Plus twice gives 1.5 and 2.0.
                   Assert.Equal({1.5, 1.0, 0.5, 0.1, 0.1, 1.0, 1.5, 2.0}, magnifications)
                   ' At 2 the 400 x 300 picture is larger than the view: it scrolls, and shows each pixel twice.
                   Assert.True(view.HorizontalScroll.Visible)
                   Using shot As Bitmap = Inputs.Shot(view)
                       ' At 2, screen points (8, 8), (12, 12) and (20, 20) show image pixels (4,
                       ' 4), (6, 6) and (10, 10).
                       Assert.Equal(128, shot.GetPixel(8, 8).R)
                       Assert.Equal(0, shot.GetPixel(12, 12).R)
                       Assert.Equal(255, shot.GetPixel(20, 20).R)
                   End Using
                   Ui.Click(form, "ButtonFit")
                   ' Fit takes the smaller of the width and height ratios, so the picture fits
                   ' both ways; a 200 x 150 client area gives 0.5.
                   Assert.Equal(Math.Min(view.ClientSize.Width / 400, view.ClientSize.Height / 300), view.Display.Magnification)
                   Assert.False(view.HorizontalScroll.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub AscopeDrawsTheProfileUnderThePointer()
        Ui.Run(Sub()
                   Dim form As Form_GS2_SAMPLE = Ui.Loaded(Inputs.Picture("scope.bmp", 60, 60, {New Point(5, 5)}))
                   Dim view As FVIL.Forms.CFviImageView = ViewOf(form)
                   Dim scope As CheckBox = Ui.Find(Of CheckBox)(form, "CheckBoxAscope")
                   Dim profiled As Func(Of Boolean) =
                       Function()
                           ' The move puts the pointer over the picture, so an active scope has a
                           ' row to plot.
                           Ui.Mouse(view, "OnMouseMove", New Point(10, 10), MouseButtons.None)
                           Using shot As Bitmap = Inputs.Shot(view)
                               ' The row's profile, drawn in lime along the bottom, crosses every column.
                               Return Enumerable.Range(0, 60).Any(Function(y) shot.GetPixel(40, y).ToArgb() = Color.Lime.ToArgb())
                           End Using
                       End Function
                   ' The profile stays off until the A-scope box is checked.
                   Assert.False(profiled())
                   scope.Checked = True
                   Assert.True(view.Display.OverlayAscope.Active)
                   Assert.True(profiled())
                   scope.Checked = False
                   ' Unchecking removes the profile on the next paint.
                   Assert.False(profiled())
               End Sub)
    End Sub

End Class
