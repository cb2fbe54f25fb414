''' <summary>
''' Searches a generated 120 x 90 scene for copies of a 16 x 16 pattern and checks the result list
''' and the overlay. Ready writes the scene with the shape at (10, 10) plus any extra, inverted or
''' spoiled copies, registers the pattern with its mark at (18, 18), and selects the Param tab.
''' Search clicks the search button and reads the list back as text, and Centres turns columns 2 and
''' 3 into points. The area, mask, reverse mode and pitch are changed through the form's own
''' controls between searches.
''' </summary>
Public Class SearchTests

    Private Shared ReadOnly First As New Point(10, 10)

    ''' <summary>A 120 x 90 picture loaded, and the pattern registered from the shape at First, with its mark 8 pixels in.</summary>
    Private Shared Function Ready(Optional places As Point() = Nothing, Optional inverted As Point() = Nothing, Optional spoiled As Point() = Nothing) As Form_GS2_SAMPLE
        ' Every scene holds the shape at First, so the pattern always matches there, at centre
        ' (18, 18).
        Dim form As Form_GS2_SAMPLE = Ui.Loaded(Inputs.Picture("scene.bmp", 120, 90, {First}.Concat(If(places, {})).ToArray(), inverted, spoiled))
        Ui.Register(form, New Rectangle(First, New Size(Inputs.ShapeSize, Inputs.ShapeSize)), First + New Size(8, 8))
        ' No scene here draws more than three copies, so this count never limits the list.
        Ui.Find(Of NumericUpDown)(form, "numericUpDownCount").Value = 10
        ' The Param tab, where 処理範囲設定 is.
        Ui.Find(Of TabControl)(form, "TabControlParam").SelectedIndex = 1
        Return form
    End Function

    ''' <summary>Runs サーチ実行 and returns the list's rows: time, No, X, Y, Score.</summary>
    Private Shared Function Search(form As Form) As String()()
        ' No handler is given, so a dialog raised by the search is never answered. WithDialogs
        ' closes it after 30 seconds and fails the test.
        Ui.WithDialogs(Sub() Ui.Click(form, "buttonMatching"))
        Return Ui.Find(Of ListView)(form, "listViewResult").Items.Cast(Of ListViewItem).Select(
            Function(row) row.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray()).ToArray()
    End Function

    ''' <summary>The centre of each row's hit, rounded to whole pixels.</summary>
    Private Shared Function Centres(rows As String()()) As Point()
        ' An X of 78.0 and a Y of 23.0 give point (78, 23). Rounding hides sub-pixel offsets,
        ' which one test bounds separately.
        Return rows.Select(Function(r) New Point(CInt(Math.Round(Double.Parse(r(2)))), CInt(Math.Round(Double.Parse(r(3)))))).ToArray()
    End Function

    <Fact>
    Public Sub SearchListsAndDrawsTheCopiesBestFirst()
        Ui.Run(Sub()
                   ' The copies at (10, 10) and (70, 15) are whole, while the one at (40, 55) has
                   ' the grey spot. Each centre is its corner plus (8, 8): (18, 18), (78, 23) and
                   ' (48, 63).
                   Dim form As Form_GS2_SAMPLE = Ready({New Point(70, 15)}, spoiled:={New Point(40, 55)})
                   Dim rows As String()() = Search(form)
                   Assert.Empty(Ui.Messages)
                   Assert.Equal(3, rows.Length)
                   ' Only the first row carries the search time, with three decimals.
                   Assert.Matches("^\d+\.\d{3}$", rows(0)(0))
                   Assert.Equal({"", ""}, {rows(1)(0), rows(2)(0)})
                   Assert.Equal({"0", "1", "2"}, rows.Select(Function(r) r(1)))
                   ' The two whole copies score 10000 and come first; the spoiled one scores less, but passes.
                   Assert.Equal({New Point(18, 18), New Point(78, 23)}, Centres(rows).Take(2).OrderBy(Function(p) p.X))
                   ' The spoiled copy ranks third, so its row is fixed. The two whole copies tie,
                   ' which is why they are sorted before comparing.
                   Assert.Equal(New Point(48, 63), Centres(rows)(2))
                   Assert.All(rows.Select(Function(r) Math.Abs(Double.Parse(r(2)) - Math.Round(Double.Parse(r(2))))), Sub(d) Assert.True(d < 1))
                   Assert.Equal({"10000", "10000"}, rows.Take(2).Select(Function(r) r(4)))
                   Assert.InRange(Integer.Parse(rows(2)(4)), 6000, 9999)
                   ' Each hit: a translucent blue fill, a blue box, a red cross and its yellow number.
                   Using shot As Bitmap = Inputs.Shot(Ui.Find(Of FVIL.Forms.CFviImageView)(form, "CFviImageView1"))
                       ' (12, 12) is on the first copy's black rim, two pixels inside its box, so
                       ' translucent blue over black reads (0, 0, 63). (10, 12) lies on the box's
                       ' left edge and is pure blue.
                       Assert.Equal(Color.FromArgb(0, 0, 63).ToArgb(), shot.GetPixel(12, 12).ToArgb())
                       Assert.Equal(Color.Blue.ToArgb(), shot.GetPixel(10, 12).ToArgb())
                       ' The 12 x 12 square from (12, 12) lies inside the box around centre (18,
                       ' 18), where the red cross and the yellow number are drawn.
                       Dim box As IEnumerable(Of Color) = From x In Enumerable.Range(12, 12) From y In Enumerable.Range(12, 12) Select shot.GetPixel(x, y)
                       Assert.Contains(Color.Red.ToArgb(), box.Select(Function(c) c.ToArgb()))
                       Assert.Contains(box, Function(c) c.R > 200 AndAlso c.G > 200 AndAlso c.B < 50)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub ProcessingAreaLimitsTheSearch()
        Ui.Run(Sub()
                   Dim form As Form_GS2_SAMPLE = Ready({New Point(70, 15), New Point(40, 55)})
                   Ui.WithDialogs(Sub() Ui.Click(form, "buttonRegion"),
                                  Sub(dialog)
                                      ' The area from (60, 0) to (119, 89) is the right half. Only
                                      ' the copy at (70, 15), spanning x 70 to 85, lies inside it.
                                      Ui.Drag(Ui.Find(Of FVIL.Forms.CFviImageView)(dialog, "cFviImageView1"), New Point(60, 0), New Point(119, 89))
                                      Ui.Click(dialog, "buttonExec")
                                  End Sub)
                   Assert.Equal({New Point(78, 23)}, Centres(Search(form)))
               End Sub)
    End Sub

    <Fact>
    Public Sub MaskedPixelsAreLeftOut()
        Ui.Run(Sub()
                   Dim form As Form_GS2_SAMPLE = Ready(spoiled:={New Point(40, 55)})
                   ' Results come best first, so row 1 is the spoiled copy at (40, 55).
                   Assert.NotEqual("10000", Search(form)(1)(4))
                   ' Masking the spot's place in the pattern makes the spoiled copy whole.
                   Ui.WithDialogs(Sub() Ui.Click(form, "buttonDisplayMask"),
                                  Sub(dialog)
                                      Ui.Find(Of ComboBox)(dialog, "comboBoxCursorSize").SelectedIndex = 1
                                      ' With the 3 x 3 pen, squares centred on (5, 3) and (6, 4)
                                      ' cover pattern pixels (5..6, 3..4), which is the 2 x 2
                                      ' spot.
                                      Ui.Drag(Ui.Find(Of FVIL.Forms.CFviImageView)(dialog, "cFviImageView1"), New Point(5, 3), New Point(6, 4))
                                      Ui.Click(dialog, "button_OK")
                                  End Sub)
                   Assert.Equal({"10000", "10000"}, Search(form).Select(Function(r) r(4)))
               End Sub)
    End Sub

    <Fact>
    Public Sub ReverseModeAlsoFindsTheInvertedShape()
        Ui.Run(Sub()
                   Dim form As Form_GS2_SAMPLE = Ready(inverted:={New Point(60, 40)})
                   ' In the default mode, the white-on-black copy at (60, 40) is not found.
                   Assert.Equal({New Point(18, 18)}, Centres(Search(form)))
                   Ui.Find(Of ComboBox)(form, "ComboBoxReverseMode").SelectedIndex = 1
                   Dim rows As String()() = Search(form)
                   Assert.Equal({New Point(18, 18), New Point(68, 48)}, Centres(rows).OrderBy(Function(p) p.X))
                   ' Index 1 lets the inverted copy match at centre (68, 48), and its score comes
                   ' out negative.
                   Assert.Contains("-10000", rows.Select(Function(r) r(4)))
               End Sub)
    End Sub

    <Fact>
    Public Sub PitchDropsTheHitsCloseToABetterOne()
        Ui.Run(Sub()
                   Dim form As Form_GS2_SAMPLE = Ready(spoiled:={New Point(30, 20)})
                   ' The centres (18, 18) and (38, 28) are 20 apart in X and 10 apart in Y.
                   Assert.Equal(2, Search(form).Length)
                   Ui.Find(Of NumericUpDown)(form, "numericUpDownPitchX").Value = 25
                   Ui.Find(Of NumericUpDown)(form, "numericUpDownPitchY").Value = 25
                   ' With a pitch of 25 in both directions, both gaps fall under the pitch, so
                   ' only the better, whole copy is kept.
                   Assert.Equal({New Point(18, 18)}, Centres(Search(form)))
               End Sub)
    End Sub

    <Fact>
    Public Sub SearchErrorsAreShownAndLeaveTheListEmpty()
        Ui.Run(Sub()
                   ' This is file mode with no picture loaded.
                   Dim form As Form_GS2_SAMPLE = Ui.OpenMain(AddressOf Ui.UseFile)
                   ' An invalid input is reported alone, and the search does not run on it.
                   Ui.WithDialogs(Sub() Ui.Click(form, "buttonMatching"), AddressOf Ui.Note)
                   Assert.Equal({"入力画像が不正です"}, Ui.Messages)

                   ' A pattern larger than the processing area.
                   form = Ready()
                   Ui.WithDialogs(Sub() Ui.Click(form, "buttonRegion"),
                                  Sub(dialog)
                                      ' The area from (0, 0) to (9, 9) is 10 x 10, smaller than
                                      ' the 16 x 16 pattern.
                                      Ui.Drag(Ui.Find(Of FVIL.Forms.CFviImageView)(dialog, "cFviImageView1"), New Point(0, 0), New Point(9, 9))
                                      Ui.Click(dialog, "buttonExec")
                                  End Sub)
                   ' Cleared so that the assertion sees only this search's message.
                   Ui.Messages.Clear()
                   Ui.WithDialogs(Sub() Ui.Click(form, "buttonMatching"), AddressOf Ui.Note)
                   Assert.Equal({"サーチエラーが発生しました。ErrorCode=ERR_PATTERN_SIZE"}, Ui.Messages)
                   Assert.Empty(Ui.Find(Of ListView)(form, "listViewResult").Items)

                   ' A picture without the shape, of another size, so the area is the whole picture again: nothing found, nothing said.
                   Ui.WithDialogs(Sub() Ui.Click(form, "buttonLoadImageFile"), Ui.Choose(Inputs.Picture("empty.bmp", 100, 80, {})))
                   Ui.Messages.Clear()
                   ' Search gives no handler, so an empty result must come back without any
                   ' dialog.
                   Assert.Empty(Search(form))
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

End Class
