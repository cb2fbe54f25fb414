Imports FVIL.Video

''' <summary>
''' Each test opens the main form with Ui.OpenMain inside Ui.Run, then checks its controls, its
''' m_video field and Ui.Messages, which Ui.Note fills where a test expects a message box.
''' </summary>
Public Class CameraTests

    ''' <summary>A settings file for a device that delivers a 40 x 30 picture with one shape at (5, 5).</summary>
    Private Shared Function Camera(device As String, ParamArray more As String()) As String
        ' The picture is written first, under the bare name that File= gives, because
        ' CreateInstance resolves File= against the settings file's folder and reads the picture
        ' while opening.
        Inputs.Picture("frame.bmp", 40, 30, {New Point(5, 5)})
        ' Extra key lines follow DeviceType and File, so Camera("SMOOTH7", "Trigger=1",
        ' "ExposureTime=2500") writes four lines.
        Return Inputs.Ini(device & ".ini", {"DeviceType=" & device, "File=frame.bmp"}.Concat(more).ToArray())
    End Function

    <Fact>
    Public Sub BrowseChoosesTheSettingsFileAndOkReturnsIt()
        Ui.Run(Sub()
                   Dim ini As String = Camera("FILEREAD")
                   Dim form As Form_GS2_SAMPLE = Ui.OpenMain(
                       Sub(dialog)
                           ' Browse's chooser is answered with ini by the Ui.Choose handler given
                           ' below, so the path box must then hold exactly that path.
                           Ui.Click(dialog, "ButtonBrowse")
                           Assert.Equal(ini, Ui.Find(Of TextBox)(dialog, "TextBoxPath").Text)
                           Ui.Click(dialog, "ButtonOK")
                       End Sub,
                       Ui.Choose(ini))
                   Assert.Equal(ini, form.m_strIniFilePath)
                   Assert.NotNull(Ui.Field(Of CFviVideo)(form, "m_video"))
               End Sub)
    End Sub

    <Fact>
    Public Sub FileModeDisablesBrowseAndGrab()
        Ui.Run(Sub()
                   Dim form As Form_GS2_SAMPLE = Ui.OpenMain(
                       Sub(dialog)
                           ' Checking the use-file box disables Browse, and OK is then accepted
                           ' with no path.
                           Ui.Find(Of CheckBox)(dialog, "CheckBoxUseFile").Checked = True
                           Assert.False(Ui.Find(Of Button)(dialog, "ButtonBrowse").Enabled)
                           Ui.Click(dialog, "ButtonOK")
                       End Sub)
                   Assert.True(form.Visible)
                   Assert.False(Ui.Find(Of Button)(form, "ButtonGrabOne").Enabled)
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub NeitherPathNorFileModeShowsTheErrorAndKeepsTheDialogOpen()
        Ui.Run(Sub()
                   Dim form As Form_GS2_SAMPLE = Ui.OpenMain(
                       Sub(dialog)
                           ' With the box unchecked and no path, OK only raises the message and
                           ' the dialog stays up, so the test closes it itself.
                           Ui.Click(dialog, "ButtonOK")
                           Assert.True(dialog.Visible)
                           dialog.Close()
                       End Sub, AddressOf Ui.Note)
                   Assert.Equal({"カメラ設定ファイルを選択してください。"}, Ui.Messages)
                   ' Closing the dialog without a choice ends the program.
                   Assert.True(form.IsDisposed)
               End Sub)
    End Sub

    <Fact>
    Public Sub OpeningFilereadShowsTheTriggerAndRemovesTheBoardTab()
        Ui.Run(Sub()
                   Dim form As Form_GS2_SAMPLE = Ui.OpenMain(Ui.IniPath(Camera("FILEREAD", "Trigger=2")))
                   ' The trigger box index equals the Trigger value: 0 normal, 1 internal, 2
                   ' external.
                   Assert.Equal(2, Ui.Field(Of ComboBox)(form, "ComboBoxTrigger").SelectedIndex)
                   Assert.DoesNotContain(Ui.Find(Of TabControl)(form, "TabControlParam").TabPages.Cast(Of TabPage), Function(p) p.Name = "TabPageBoard")
                   Assert.True(Ui.Find(Of Button)(form, "ButtonGrabOne").Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub BoardTabShowsAndSetsTriggerAndExposure()
        Ui.Run(Sub()
                   Dim form As Form_GS2_SAMPLE = Ui.OpenMain(Ui.IniPath(Camera("SMOOTH7", "Trigger=1", "ExposureTime=2500")))
                   Dim trigger As ComboBox = Ui.Find(Of ComboBox)(form, "ComboBoxTrigger")
                   Dim exposure As NumericUpDown = Ui.Find(Of NumericUpDown)(form, "NumericUpDownExposure")
                   Assert.Equal(1, trigger.SelectedIndex)
                   ' NumericUpDown.Value is a Decimal, hence 2500D; ExposureTime is a UInteger,
                   ' hence 700UI below.
                   Assert.Equal(2500D, exposure.Value)
                   trigger.SelectedIndex = 2
                   exposure.Value = 700
                   ' There is no apply step: changing the two controls alone must carry the new
                   ' values to the device.
                   Dim video As CFviVideo = Ui.Field(Of CFviVideo)(form, "m_video")
                   Assert.Equal(2, video.Trigger)
                   Assert.Equal(700UI, video.ExposureTime)
               End Sub)
    End Sub

    <Theory>
    <InlineData("FILEREAD")>
    <InlineData("FHC3312")>
    <InlineData("FHC3313")>
    Public Sub GrabOneShowsTheDevicePictureAndTime(device As String)
        Ui.Run(Sub()
                   ' FILEREAD opens a plain CFviVideo and the FHC types open their own subclasses,
                   ' but all read frame.bmp, so the view must show the same picture.
                   Dim form As Form_GS2_SAMPLE = Ui.OpenMain(Ui.IniPath(Camera(device)))
                   Ui.Click(form, "ButtonGrabOne")
                   Assert.Empty(Ui.Messages)
                   Assert.Matches("^\d+\.\d{3}$", Ui.Find(Of TextBox)(form, "TextBoxTime").Text)
                   Using shot As Bitmap = Inputs.Shot(Ui.Find(Of FVIL.Forms.CFviImageView)(form, "CFviImageView1"))
                       ' The picture reads 128, 0 and 255 at (2, 2), (6, 6) and (9, 9); the zoom
                       ' test finds these values at twice those coordinates.
                       Assert.Equal(128, shot.GetPixel(2, 2).R)
                       Assert.Equal(0, shot.GetPixel(6, 6).R)
                       Assert.Equal(255, shot.GetPixel(9, 9).R)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub MissingSettingsFileShowsTheErrorCodeAndStaysOpen()
        Ui.Run(Sub()
                   ' none.ini is never written, so CreateInstance fails while reading it and
                   ' rethrows the IO failure as a CFviException whose code the form shows.
                   Dim form As Form_GS2_SAMPLE = Ui.OpenMain(Ui.IniPath(Inputs.PathOf("none.ini")), AddressOf Ui.Note)
                   Assert.Equal({"ErrorCode=ERR_FILE_NOT_FOUND"}, Ui.Messages)
                   Assert.True(form.Visible)
                   Assert.Null(Ui.Field(Of CFviVideo)(form, "m_video"))
                   ' Grab One stays enabled; with no device its failure is reported, not thrown.
                   Ui.Messages.Clear()
                   ' Ui.WithDialogs lets Ui.Note take the message box that this click raises once
                   ' the form is already open.
                   Ui.WithDialogs(Sub() Ui.Click(form, "ButtonGrabOne"), AddressOf Ui.Note)
                   Assert.Equal({"ErrorCode="}, Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub ExposureOutOfRangeIsReportedByTheGeneralCatch()
        Ui.Run(Sub()
                   Dim form As Form_GS2_SAMPLE = Ui.OpenMain(Ui.IniPath(Camera("SMOOTH7", "ExposureTime=0")), AddressOf Ui.Note)
                   ' UInteger.TryParse accepts 0, so the device opens; the failure arises outside
                   ' the library's error codes, and the message carries SUCCESS as its code.
                   Assert.Equal({"ErrorCode=SUCCESS"}, Ui.Messages)
                   Assert.True(form.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub ClosingTheMainWindowClosesTheDevice()
        Ui.Run(Sub()
                   Dim form As Form_GS2_SAMPLE = Ui.OpenMain(Ui.IniPath(Camera("FILEREAD")))
                   Dim video As CFviVideo = Ui.Field(Of CFviVideo)(form, "m_video")
                   ' CFviVideo.Close only sets a closed flag, and GrabImageSync then throws
                   ' ERR_DEVICE_CLOSED before reading any file, so the throw proves that closing
                   ' the form closed the device.
                   form.Close()
                   Assert.Throws(Of FVIL.CFviException)(Sub() video.GrabImageSync(New FVIL.Data.CFviImage))
               End Sub)
    End Sub

End Class
