Imports FVIL.Data

''' <summary>
''' Each test body runs inside Ui.Run, so the forms it opens live on a UI thread of its own and are
''' disposed when the body ends, whether it passes or fails.
''' </summary>
Public Class PatternTests

    ''' <summary>
    ''' The corner is (20, 10) and each side is 16 pixels, so Register drags from (20, 10) to (35,
    ''' 25), both included. The picture draws the shape exactly over this rectangle.
    ''' </summary>
    Private Shared ReadOnly Shape As New Rectangle(20, 10, Inputs.ShapeSize, Inputs.ShapeSize)

    ''' <summary>The main form with a pattern registered from the one shape of a 60 x 40 picture.</summary>
    Private Shared Function Registered() As Form_GS2_SAMPLE
        ' The picture is written, loaded in file mode, and the pattern is cut from the shape
        ' without moving the centre mark.
        Dim form As Form_GS2_SAMPLE = Ui.Loaded(Inputs.Picture("one.bmp", 60, 40, {Shape.Location}))
        Ui.Register(form, Shape)
        Return form
    End Function

    ''' <summary>
    ''' The order is Display, Save, Mask. The tests expect all three to switch together: off before
    ''' a pattern exists or after a failed load, and on once a pattern is registered or loaded.
    ''' </summary>
    Private Shared Function PatternButtonsEnabled(form As Form) As Boolean()
        Return {"buttonDisplayPattern", "buttonSavePattern", "buttonDisplayMask"}.Select(Function(n) Ui.Find(Of Button)(form, n).Enabled).ToArray()
    End Function

    ''' <summary>Opens マスク設定, lets edit work on its view, then clicks OK or Cancel.</summary>
    Private Shared Sub EditMask(form As Form, edit As Action(Of Form, Control), finish As String)
        ' The click opens the mask dialog modally, so edit and finish run from WithDialogs' single
        ' handler while the click still waits. If no dialog opens, WithDialogs fails on the unused
        ' handler.
        Ui.WithDialogs(Sub() Ui.Click(form, "buttonDisplayMask"),
                       Sub(dialog)
                           edit(dialog, Ui.Find(Of FVIL.Forms.CFviImageView)(dialog, "cFviImageView1"))
                           Ui.Click(dialog, finish)
                       End Sub)
    End Sub

    ''' <summary>Which pixels of the pattern the mask dialog shows as masked (pure red).</summary>
    Private Shared Function Masked(form As Form) As List(Of Point)
        Dim found As New List(Of Point)
        ' Cancel closes the dialog without keeping anything, so reading the mask leaves the
        ' pattern unchanged. Screen pixel (x, y) of the view's top-left 16 x 16 is read as pattern
        ' pixel (x, y).
        EditMask(form, Sub(dialog, view)
                           Using shot As Bitmap = Inputs.Shot(view)
                               For y As Integer = 0 To Inputs.ShapeSize - 1
                                   For x As Integer = 0 To Inputs.ShapeSize - 1
                                       ' ToArgb compares alpha too, so only opaque pure red
                                       ' counts. Rows form the outer loop, so points come out
                                       ' ordered by y and then x, and the expected lists follow
                                       ' that order.
                                       If shot.GetPixel(x, y).ToArgb() = Color.Red.ToArgb() Then found.Add(New Point(x, y))
                                   Next
                               Next
                           End Using
                       End Sub, "button_Cancel")
        Return found
    End Function

    <Fact>
    Public Sub RegisterCutsTheDraggedRectangleWithItsCentreMark()
        Ui.Run(Sub()
                   Dim form As Form_GS2_SAMPLE = Ui.Loaded(Inputs.Picture("one.bmp", 60, 40, {Shape.Location}))
                   ' Before any registration, the three pattern buttons are off.
                   Assert.Equal({False, False, False}, PatternButtonsEnabled(form))
                   Ui.Register(form, Shape)
                   Dim pattern As CFviPattern = Ui.Field(Of CFviPattern)(form, "m_pattern")
                   ' The drag ends at (35, 25), yet Ed is (36, 26). The end is one past the last
                   ' pixel, so Ed minus St gives the 16-pixel size.
                   Assert.Equal({20.0, 10.0, 36.0, 26.0}, {pattern.RegistRect.St.X, pattern.RegistRect.St.Y, pattern.RegistRect.Ed.X, pattern.RegistRect.Ed.Y})
                   ' The mark was not moved, so the centre is the rectangle's corner.
                   Assert.Equal({0.0, 0.0}, {pattern.CenterMark.X, pattern.CenterMark.Y})
                   Assert.Equal({True, True, True}, PatternButtonsEnabled(form))
                   ' A right click places the mark; the pattern keeps it relative to its corner.
                   Ui.Register(form, Shape, New Point(28, 18))
                   ' The right click at (28, 18), less the corner (20, 10), gives (8, 8). The
                   ' pattern was fetched before this second registration, so this holds only if
                   ' the form keeps the same pattern object.
                   Assert.Equal({8.0, 8.0}, {pattern.CenterMark.X, pattern.CenterMark.Y})
               End Sub)
    End Sub

    <Fact>
    Public Sub SavedPatternLoadsBackWhole()
        Ui.Run(Sub()
                   Dim form As Form_GS2_SAMPLE = Registered()
                   ' A drag that starts and ends on (2, 3) with the default pen masks only that
                   ' one pixel, as Masked later shows.
                   EditMask(form, Sub(dialog, view) Ui.Drag(view, New Point(2, 3), New Point(2, 3)), "button_OK")
                   Ui.WithDialogs(Sub() Ui.Click(form, "buttonSavePattern"), Ui.Choose(Inputs.PathOf("first.pat")))
                   ' A second main form is set up from scratch, so any pattern it holds can only
                   ' come from the file.
                   Dim other As Form_GS2_SAMPLE = Ui.OpenMain(AddressOf Ui.UseFile)
                   Ui.WithDialogs(Sub() Ui.Click(other, "buttonLoadPattern"), Ui.Choose(Inputs.PathOf("first.pat")))
                   Assert.Equal({True, True, True}, PatternButtonsEnabled(other))
                   Assert.Equal({New Point(2, 3)}, Masked(other))
                   Ui.WithDialogs(Sub() Ui.Click(other, "buttonSavePattern"), Ui.Choose(Inputs.PathOf("second.pat")))
                   ' Saving the loaded pattern again gives the same bytes, so loading kept
                   ' everything that saving writes.
                   Assert.Equal(IO.File.ReadAllBytes(Inputs.PathOf("first.pat")), IO.File.ReadAllBytes(Inputs.PathOf("second.pat")))
               End Sub)
    End Sub

    <Fact>
    Public Sub LoadingSomethingElseShowsTheErrorCode()
        Ui.Run(Sub()
                   IO.File.WriteAllText(Inputs.PathOf("text.pat"), "not a pattern")
                   Dim form As Form_GS2_SAMPLE = Ui.OpenMain(AddressOf Ui.UseFile)
                   ' Handlers go to dialogs in the order the dialogs open: the file dialog first,
                   ' then the message box raised by the failed load, whose text Note keeps.
                   Ui.WithDialogs(Sub() Ui.Click(form, "buttonLoadPattern"), Ui.Choose(Inputs.PathOf("text.pat")), AddressOf Ui.Note)
                   Assert.Equal({"ErrorCode=ERR_FILE_FORMAT"}, Ui.Messages)
                   ' A failed load leaves the form without a pattern, so the buttons stay off.
                   Assert.Equal({False, False, False}, PatternButtonsEnabled(form))
               End Sub)
    End Sub

    <Fact>
    Public Sub DisplayShowsThePatternAtTheChosenMagnification()
        Ui.Run(Sub()
                   Dim form As Form_GS2_SAMPLE = Registered()
                   Ui.WithDialogs(Sub() Ui.Click(form, "buttonDisplayPattern"),
                                  Sub(dialog)
                                      Assert.False(Ui.Find(Of Button)(dialog, "button_OK").Visible)
                                      Assert.False(Ui.Find(Of GroupBox)(dialog, "groupBoxPenForm").Visible)
                                      Assert.Equal("戻る", Ui.Find(Of Button)(dialog, "button_Cancel").Text)
                                      ' Index 2 of the magnification list gives 4 screen pixels
                                      ' per pattern pixel.
                                      Ui.Find(Of ComboBox)(dialog, "comboBoxPatternMag").SelectedIndex = 2
                                      Dim view As FVIL.Forms.CFviImageView = Ui.Find(Of FVIL.Forms.CFviImageView)(dialog, "cFviImageView1")
                                      Assert.Equal(4.0, view.Display.Magnification)
                                      ' The shape's light inside starts 3 pixels in: 12 on the screen.
                                      Using shot As Bitmap = Inputs.Shot(view)
                                          ' Screen (10, 10) maps to pattern (2, 2), which is still
                                          ' the dark rim. Screen (13, 10) maps to (3, 2), inside
                                          ' the light part, which spans rows 2 to 12.
                                          Assert.Equal(0, shot.GetPixel(10, 10).R)
                                          Assert.Equal(255, shot.GetPixel(13, 10).R)
                                      End Using
                                      Ui.Click(dialog, "button_Cancel")
                                  End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub MaskPenAndEraserEditThePatternOnOk()
        Ui.Run(Sub()
                   Dim form As Form_GS2_SAMPLE = Registered()
                   EditMask(form, Sub(dialog, view)
                                      Ui.Find(Of ComboBox)(dialog, "comboBoxCursorSize").SelectedIndex = 1
                                      Ui.Drag(view, New Point(5, 5), New Point(5, 5))
                                      Ui.Find(Of RadioButton)(dialog, "radioButtonModeEraser").Checked = True
                                      ' The pen masked (4..6, 4..6) and the eraser clears (3..5,
                                      ' 3..5). That leaves the five pixels where x or y is 6,
                                      ' listed in y-then-x order.
                                      Ui.Drag(view, New Point(4, 4), New Point(4, 4))
                                  End Sub, "button_OK")
                   ' A 3 x 3 pen at (5, 5), then a 3 x 3 eraser at (4, 4).
                   Assert.Equal({New Point(6, 4), New Point(6, 5), New Point(4, 6), New Point(5, 6), New Point(6, 6)}, Masked(form))
               End Sub)
    End Sub

    <Fact>
    Public Sub MaskCancelLeavesThePatternAsItWas()
        Ui.Run(Sub()
                   Dim form As Form_GS2_SAMPLE = Registered()
                   ' Cancel discards the drag from (5, 5) to (8, 8). A freshly registered pattern
                   ' has no masked pixel, so none remain.
                   EditMask(form, Sub(dialog, view) Ui.Drag(view, New Point(5, 5), New Point(8, 8)), "button_Cancel")
                   Assert.Empty(Masked(form))
               End Sub)
    End Sub

End Class
