' Runs a pattern search on one image, which comes either from a video device configured by an INI
' file or from an image file. The Shown handler runs the licence and INI dialogs, then binds
' m_image and m_overlay to the image view, so grab, load, save and search all act on that same
' image. A pattern is registered, loaded or saved through m_pattern. The search button copies the
' control settings into m_gs2, builds m_gs2ptn from m_pattern, runs the search, and draws each hit
' on m_overlay and in the result list. m_flgVideoOpened gates the device writes from the trigger
' and exposure controls, and the device close on exit.
Imports FVIL
Imports FVIL.GDI
Imports fvalgcli

''' <summary>
''' All handlers share one image (m_image), one overlay and one timer, so any grab, load or search
''' replaces what the others see and draw.
''' </summary>
Public Class Form_GS2_SAMPLE

#Region "変数定義"
    ''' ライブラリオブジェクト
    ''' 入力画像
    Dim m_image As New FVIL.Data.CFviImage
    ''' 入力ビデオ
    Dim m_video As FVIL.Video.CFviVideo

    ''' GS2オブジェクト
    Dim m_gs2 As New FVIL.GS2.CFviGS2
    ''' <summary>
    ''' Search pattern object that fnGS2ParamSet rebuilds from m_pattern, with the chosen filter, on
    ''' every search run.
    ''' </summary>
    Dim m_gs2ptn As New FVIL.GS2.CFviGS2Pattern
    ''' パタン
    Dim m_pattern As New FVIL.Data.CFviPattern
    ''' 図形描画オブジェクト
    Dim m_overlay As New FVIL.GDI.CFviOverlay

    ''' 計測オブジェクト
    Dim m_timer As FVIL.CFviTimeCounter = New FVIL.CFviTimeCounter

    ''' iniフォーム
    Public formBrowseIni As Form_BROWSEINI = New Form_BROWSEINI
    '''ini設定ファイルパス
    Public m_strIniFilePath As String

    ''' ビデオデバイス準備完了
    Dim m_flgVideoOpened As Boolean
    ''' 処理計測
    Dim msec As Double = 0

#End Region

    ''' <summary>
    ''' Fills the combo boxes in a fixed order. fnGS2ParamSet and the trigger handler turn
    ''' SelectedIndex straight into library values, so reordering these items changes what each
    ''' choice does.
    ''' </summary>
    Private Sub FormMainLoad(ByVal sender As Object, ByVal e As EventArgs) _
        Handles MyBase.Load

        ' ライブラリの使用開始宣言
        FVIL._SetUp.InitVisionLibrary()

        ''' ビデオオープン
        m_flgVideoOpened = False

        ''' ここでコントロールの設定を行う。
        ' 計測用文字列
        TextBoxTime.Text = "0"

        ' トリガーモード
        ComboBoxTrigger.Items.Clear()
        ' The item index is used directly as m_video.Trigger (in fnSetIniFile and
        ' ComboBoxTrigger_SelectedIndexChanged); for example, the second item writes Trigger = 1.
        ' Setting SelectedIndex below fires the change handler, but the video flag is still False
        ' here, so no device call is made.
        ComboBoxTrigger.Items.Add("ノーマル")
        ComboBoxTrigger.Items.Add("内部トリガ")
        ComboBoxTrigger.Items.Add("外部トリガ")
        ComboBoxTrigger.SelectedIndex = 0

        ' サーチ精度
        ComboBoxPrecision.Items.Clear()
        ' Indices 0 to 3 map in order to MODE_NORMAL, MODE_HIGH, MODE_SUPER_HIGH and
        ' MODE_ULTRA_SUPER_HIGH in fnGS2ParamSet.
        ComboBoxPrecision.Items.Add("通常精度")
        ComboBoxPrecision.Items.Add("高精度")
        ComboBoxPrecision.Items.Add("超高精度")
        ComboBoxPrecision.Items.Add("ウルトラ超高精度")
        ComboBoxPrecision.SelectedIndex = 0

        ' 反転パタン検出
        ComboBoxReverseMode.Items.Clear()
        ' Index 0 sets ReverseMode False and index 1 sets it True.
        ComboBoxReverseMode.Items.Add("検出しない")
        ComboBoxReverseMode.Items.Add("検出する")
        ComboBoxReverseMode.SelectedIndex = 0

        ' サブピクセル特定法
        ComboBoxSubpxl.Items.Clear()
        ' Index 0 selects SUBPXL_4_NEAR and index 1 selects SUBPXL_8_NEAR.
        ComboBoxSubpxl.Items.Add("4近傍")
        ComboBoxSubpxl.Items.Add("8近傍")
        ComboBoxSubpxl.SelectedIndex = 0

        ' フィルタ
        ComboBoxFilter.Items.Clear()
        ' Indices 0 to 3 become FILTER_DEFAULT, FILTER_REAVERAGE, FILTER_MIN and FILTER_MAX when
        ' the pattern is created.
        ComboBoxFilter.Items.Add("通常フィルタ")
        ComboBoxFilter.Items.Add("再平均フィルタ")
        ComboBoxFilter.Items.Add("最小値フィルタ")
        ComboBoxFilter.Items.Add("最大値フィルタ")
        ComboBoxFilter.SelectedIndex = 0

        ' 実行オプション
        ComboBoxExecuteOption.Items.Clear()
        ' Indices 0 to 2 become EXEC_OPTION_DEFAULT, EXEC_OPTION_ENFORCE and EXEC_OPTION_ENFORCE2.
        ComboBoxExecuteOption.Items.Add("Default")
        ComboBoxExecuteOption.Items.Add("Enforce")
        ComboBoxExecuteOption.Items.Add("Enforce2")
        ComboBoxExecuteOption.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The licence check comes first. If its dialog does not return OK, the form closes before the
    ''' INI dialog runs and before the view is bound to the image and overlay.
    ''' </summary>
    Private Sub formMain_Shown(ByVal sender As Object, ByVal e As EventArgs) _
        Handles MyBase.Shown

        Dim formLicence As New dialogLicence
        If (formLicence.ShowDialog(Me) <> System.Windows.Forms.DialogResult.OK) Then
            Me.Close()
            Exit Sub
        End If

        ' iniファイルを指定
        fnSetIniFile()

        ' imageをコントロールに関連づけ
        CFviImageView1.Image = m_image
        ' 表示オーバレイをコントロールに関連づけ
        CFviImageView1.Display.Overlays.Add(m_overlay)

    End Sub

    ''' <summary>
    ''' Chooses the image source. A non-empty INI path opens the video device. An empty path keeps
    ''' the form open only in file-load mode, and otherwise closes it.
    ''' </summary>
    Private Sub fnSetIniFile()
        ' Reset so that a cancelled dialog leaves an empty path, which sends control to the Else
        ' branch below.
        m_strIniFilePath = ""
        ' iniファイルの指定
        If Form_BROWSEINI.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            m_strIniFilePath = Form_BROWSEINI.strIniFilePath
        End If

        If 0 < m_strIniFilePath.Length Then

            ' Any failure while opening shows an error, leaves ButtonGrabOne in its previous
            ' state, and leaves the flag False unless the failure comes after it was set.
            Try
                ' ビデオオブジェクト オープン（INIファイルの指定）
                m_video = FVIL.Video.Function.CreateInstance(m_strIniFilePath)
                '入力cfviビデオの入力サイズに合わせて入力cfviイメージをポインタ操作で設定
                m_video.ChangeImageSize(m_image)

                ' Set before the trigger and exposure controls are written below. Those writes
                ' fire their change handlers, which pass the values back to the device only when
                ' this flag is True.
                m_flgVideoOpened = True

                ' トリガー
                ComboBoxTrigger.SelectedIndex = m_video.Trigger

                ' 露光時間
                If (m_video.DeviceType <> Video.DeviceType.FILEREAD) Then
                    ' Assigning Value raises ValueChanged, which writes the same time back to the
                    ' device. A value outside the control's range throws and lands in the generic
                    ' Catch.
                    NumericUpDownExposure.Value = m_video.ExposureTime
                Else
                    ' File-read devices have no exposure setting, so the board tab is removed
                    ' instead.
                    TabControlParam.TabPages.Remove(TabPageBoard)
                End If

                ButtonGrabOne.Enabled = True
            Catch ex As FVIL.CFviException
                MessageBox.Show(String.Format("ErrorCode={0}", ex.ErrorCode), "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Catch ex As Exception
                ' If CreateInstance threw before m_video was assigned, ?. yields Nothing and the
                ' message shows an empty code.
                MessageBox.Show(String.Format("ErrorCode={0}", m_video?.ErrorCode), "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            End Try

        Else
            '  画像のロードモードの指定のとき
            If Form_BROWSEINI.UseFileFlg = True Then
                ' Images will come from files, so the single-grab button stays disabled.
                ButtonGrabOne.Enabled = False
            Else
                ' 指定されなかったので終了
                Me.Close()
            End If
        End If
    End Sub


#Region "Video"

    ''' <summary>
    ''' Grabs one frame into m_image, timing only the grab itself, then shows the time and redraws.
    ''' The old result figures are cleared first because they belong to the previous image.
    ''' </summary>
    Private Sub ButtonGrabOne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGrabOne.Click
        Try
            m_overlay.Figures.Clear()
            formBrowseIni.UseFileFlg = False

            ' 入力画像情報を変更
            m_video.ChangeImageSize(m_image)

            ' 一枚取得
            Select Case m_video.DeviceType
                ' These device types grab straight into m_image with GrabImageSync.
                Case  _
                  Video.DeviceType.FILEREAD, _
                  Video.DeviceType.SMOOTH7, _
                  Video.DeviceType.ULTRA8, _
                  Video.DeviceType.IGT4K, _
                  Video.DeviceType.ULTRA8E, _
                  Video.DeviceType.SMOOTH7E
                    m_timer.Start()
                    m_video.GrabImageSync(m_image)
                    msec = m_timer.Stop()

                ' These device types grab through their ContinuousGrab object. m_image is passed
                ' to MemoryLock before GrabSync(1), so the lock precedes the one-frame grab and
                ' stays outside the timed span.
                Case Video.DeviceType.FHC3312
                    Dim d As FVIL.Video.CFviContinuousGrabFHC3312 = DirectCast(m_video, FVIL.Video.CFviVideoFHC3312).ContinuousGrab
                    d.MemoryLock(m_image)

                    m_timer.Start()
                    d.GrabSync(1)
                    msec = m_timer.Stop()
                Case Video.DeviceType.FHC3313
                    Dim d As FVIL.Video.CFviContinuousGrabFHC3313 = DirectCast(m_video, FVIL.Video.CFviVideoFHC3313).ContinuousGrab
                    d.MemoryLock(m_image)

                    m_timer.Start()
                    d.GrabSync(1)
                    msec = m_timer.Stop()

                ' These device types take no action, so msec keeps its previous value and the time
                ' box shows the last measurement again.
                Case Video.DeviceType.JAI, _
                     Video.DeviceType.AVT, _
                     Video.DeviceType.PLEORA, _
                     Video.DeviceType.AVIRAW
            End Select
            ' Format "0.000" shows milliseconds to three decimals; for example, 12.3456 is
            ' displayed as 12.346.
            TextBoxTime.Text = msec.ToString("0.000")

            ' 再描画
            CFviImageView1.Refresh()

        Catch ex As FVIL.CFviException
            MessageBox.Show(String.Format("ErrorCode={0}", ex.ErrorCode), "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        Catch ex As Exception
            MessageBox.Show(String.Format("ErrorCode={0}", m_video?.ErrorCode), "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try
    End Sub

    ' トリガー設定
    Private Sub ComboBoxTrigger_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxTrigger.SelectedIndexChanged
        ' Without an open device only the combo changes, so the initial selection in FormMainLoad
        ' is safe.
        Try
            If m_flgVideoOpened = True Then
                m_video.Trigger = ComboBoxTrigger.SelectedIndex
                ' Blocks the UI thread for 350 ms after each trigger change, including the one
                ' fired from fnSetIniFile.
                Threading.Thread.Sleep(350)
            End If

        Catch ex As FVIL.CFviException
            MessageBox.Show(String.Format("ErrorCode={0}", ex.ErrorCode), "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        Catch ex As Exception
            MessageBox.Show(String.Format("ErrorCode={0}", m_video.ErrorCode), "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try
    End Sub
    ' 露光時間設定
    Private Sub ExposureValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownExposure.ValueChanged
        Try
            If m_flgVideoOpened = True Then
                ' Convert.ToUInt32 rounds a Decimal to the nearest integer, with ties going to
                ' even: 10.5 becomes 10 and 11.5 becomes 12. A negative value throws
                ' OverflowException, which the generic Catch reports.
                m_video.ExposureTime = Convert.ToUInt32(NumericUpDownExposure.Value)
            End If
        Catch ex As FVIL.CFviException
            MessageBox.Show(String.Format("ErrorCode={0}", ex.ErrorCode), "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        Catch ex As Exception
            MessageBox.Show(String.Format("ErrorCode={0}", m_video.ErrorCode), "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try
    End Sub
    ' ロード
    Private Sub buttonLoadImageFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles buttonLoadImageFile.Click

        ' Loads a bitmap, PNG, JPEG or TIFF file into m_image as 8-bit three-channel pixels and
        ' switches to file-load mode.
        OpenFileDialog1.FileName = ""

        OpenFileDialog1.Filter = "Bitmap ファイル (*.bmp;*.dib)|*.bmp;*.dib"
        OpenFileDialog1.Filter += "|Png ファイル (*.png)|*.png"
        OpenFileDialog1.Filter += "|Jpeg ファイル (*.jpg;*.jpeg)|*.jpg;*.jpeg"
        OpenFileDialog1.Filter += "|Tiff ファイル (*.tif;*.tiff)|*.tif;*.tiff"

        OpenFileDialog1.DefaultExt = "*.bmp"

        ' Or evaluates both operands, so the dialog is shown even though the first test is also
        ' checked. Loading continues only when neither test is true.
        If OpenFileDialog1.FileNames.Length <= 0 Or OpenFileDialog1.ShowDialog(Me) = System.Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        ''ファイルの読込み
        Try
            ' The file is always converted to PIXELMODE_8UC3, whatever its own pixel format.
            FVIL.File.Function.LoadImageFile(OpenFileDialog1.FileName, m_image, FVIL.PixelMode.PIXELMODE_8UC3)
        Catch ex As FVIL.CFviException
            MessageBox.Show(String.Format("ErrorCode={0}", ex.ErrorCode), "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        Catch ex As Exception
            MessageBox.Show(String.Format("ErrorCode={0}", m_video?.ErrorCode), "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try

        ' Marks file-load mode on the default Form_BROWSEINI instance, which fnSetIniFile reads
        ' after the INI dialog.
        Form_BROWSEINI.UseFileFlg = True

        CFviImageView1.Refresh()

    End Sub
    ' 画像保存
    Private Sub ButtonSaveImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveImage.Click
        Dim d As Windows.Forms.SaveFileDialog = New Windows.Forms.SaveFileDialog
        d.Filter = "画像ファイル(*.bmp;*.dib;*.png;*.jpg;*.jpeg;*.tif;*.tiff;*.raw;*.pat)|*.bmp;*.dib;*.png;*.jpg;*.jpeg;*.tif;*.tiff;*.raw;*.pat"
        d.Filter += "|Bitmap ファイル (*.bmp;*.dib)|*.bmp;*.dib"
        d.Filter += "|Png ファイル (*.png)|*.png"
        d.Filter += "|Jpeg ファイル (*.jpg;*.jpeg)|*.jpg;*.jpeg"
        d.Filter += "|Tiff ファイル (*.tif;*.tiff)|*.tif;*.tiff"
        d.Filter += "|Raw ファイル (*.raw)|*.raw"
        d.Filter += "|すべてのファイル (*.*)|*.*"
        d.OverwritePrompt = True
        If d.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        Try
            ' CFviImageView1.Image was set to m_image in the Shown handler, so this writes the
            ' current grabbed or loaded image.
            FVIL.File.Function.SaveImageFile(d.FileName, CFviImageView1.Image)

        Catch ex As FVIL.CFviException
            Dim s As String = String.Format("ライブラリが例外を発行しました。code={0} func={1}", ex.ErrorCode, ex.Function)
            Select Case ex.ErrorCode
                ' For these two codes, the message adds a hint to save in Raw format instead.
                Case ErrorCode.ERR_APEX_IMAGE_NOT_SUPPORT, ErrorCode.ERR_APEX_NOT_SUPPORT
                    s += vbCrLf + "サポートされていない画像オブジェクトです。"
                    s += vbCrLf + "Raw 形式で保存してください。"
            End Select
            MessageBox.Show(s, "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Search sequence: clear old results, open the module, attach the image, check both images,
    ''' then set parameters, execute and display. Each stage runs only if the one before it
    ''' succeeded.
    ''' </summary>
    Private Sub buttonMatching_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonMatching.Click

        ' Cleared and redrawn before searching, so a failed search leaves no stale hits on screen
        ' or in the list.
        m_overlay.Figures.Clear()
        listViewResult.Items.Clear()

        ' 再描画
        CFviImageView1.Refresh()

        'GS2モジュールオープン
        m_gs2.Open()

        '対象画像
        m_gs2.SrcImages.Item(0) = m_image

        'パタン
        If FVIL.GSearch.CFviGSearch.CheckValidity(m_image) <> Data.ImageErrorCode.IMGERR_OK Then
            ' The image is checked after being attached to SrcImages. A rejected image stops the
            ' search before any parameters are set.
            MessageBox.Show("入力画像が不正です", "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End If

        ' A pattern that was never registered or loaded fails this check, so the search never
        ' starts with an empty pattern.
        If FVIL.GSearch.CFviGSearch.CheckValidity(m_pattern) <> Data.ImageErrorCode.IMGERR_OK Then
            MessageBox.Show("パタン画像が不正です", "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End If

        ' Execution and display depend on the success flags, so a failure in one stage shows one
        ' message and nothing after it runs.
        If fnGS2ParamSet() = True Then
            If fnGS2Exec() = True Then
                fnResultDisplay()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Copies every search setting from the controls into m_gs2, then builds the pattern. It
    ''' returns True only when the pattern Create call succeeds, and any exception leaves it False.
    ''' </summary>
    Private Function fnGS2ParamSet() As Boolean
        ' The function name is the return value; it starts False and is set True only after Create
        ' succeeds.
        fnGS2ParamSet = False

        Try
            'サーチ個数を設定．
            m_gs2.Param.Count = CInt(numericUpDownCount.Value)
            'サーチ精度を設定．
            Select Case ComboBoxPrecision.SelectedIndex
                Case 0
                    m_gs2.Param.Precision = FVIL.GS2.Precision.MODE_NORMAL
                Case 1
                    m_gs2.Param.Precision = FVIL.GS2.Precision.MODE_HIGH
                Case 2
                    m_gs2.Param.Precision = FVIL.GS2.Precision.MODE_SUPER_HIGH
                Case 3
                    m_gs2.Param.Precision = FVIL.GS2.Precision.MODE_ULTRA_SUPER_HIGH
            End Select

            '複雑度を指定.
            m_gs2.Param.Complexity = CInt(numericUpDownComplexity.Value)

            '閾値を設定．
            m_gs2.Param.ThresholdMid = CInt(numericUpDownThresholdMid.Value)
            m_gs2.Param.ThresholdFinal = CInt(numericUpDownThresholdFinal.Value)

            '最小XY間隔を設定．
            m_gs2.Param.PitchX = CInt(numericUpDownPitchX.Value)
            m_gs2.Param.PitchY = CInt(numericUpDownPitchY.Value)

            '反転パタン検出を設定
            Select Case ComboBoxReverseMode.SelectedIndex
                Case 0
                    m_gs2.Param.ReverseMode = False
                Case 1
                    m_gs2.Param.ReverseMode = True
            End Select

            'サブピクセル推定法を設定
            Select Case ComboBoxSubpxl.SelectedIndex
                Case 0
                    m_gs2.Param.Subpxl = FVIL.GS2.Subpxl.SUBPXL_4_NEAR
                Case 1
                    m_gs2.Param.Subpxl = FVIL.GS2.Subpxl.SUBPXL_8_NEAR
            End Select

            '画像境界付近を検出対象外とする．
            m_gs2.Param.EdgeDetect = checkEdgeDetect.Checked

            '実行オプションを設定
            Select Case ComboBoxExecuteOption.SelectedIndex
                Case 0
                    m_gs2.ExecuteOption = FVIL.GS2.ExecuteOption.EXEC_OPTION_DEFAULT
                Case 1
                    m_gs2.ExecuteOption = FVIL.GS2.ExecuteOption.EXEC_OPTION_ENFORCE
                Case 2
                    m_gs2.ExecuteOption = FVIL.GS2.ExecuteOption.EXEC_OPTION_ENFORCE2
            End Select
            'フィルタ方法
            Dim filter As FVIL.GS2.Filter
            Select Case ComboBoxFilter.SelectedIndex
                Case 0
                    filter = FVIL.GS2.Filter.FILTER_DEFAULT
                Case 1
                    filter = FVIL.GS2.Filter.FILTER_REAVERAGE
                Case 2
                    filter = FVIL.GS2.Filter.FILTER_MIN
                Case 3
                    filter = FVIL.GS2.Filter.FILTER_MAX
            End Select


            ' The inner Try reports only pattern creation failures with their own message. Any
            ' other exception type passes to the outer Catch.
            Try
                ' m_gs2ptn is assigned to m_gs2 before Create rebuilds it from m_pattern with the
                ' selected filter, and the same object is reused on every search.
                m_gs2.Pattern = m_gs2ptn
                m_gs2ptn.Create(m_pattern, filter)
                fnGS2ParamSet = True
            Catch ex As FVIL.CFviException
                MessageBox.Show(String.Format("パタンのオープンに失敗しました。ErrorCode={0}", ex.ErrorCode), "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                fnGS2ParamSet = False
            End Try

        Catch ex As FVIL.CFviException
            MessageBox.Show(String.Format("ErrorCode={0}", ex.ErrorCode), "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            fnGS2ParamSet = False
        Catch ex As Exception
            MessageBox.Show(String.Format("ErrorCode={0}", m_video?.ErrorCode), "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            fnGS2ParamSet = False
        End Try

    End Function

    ''' <summary>
    ''' Runs the search and stores its time in msec, which fnResultDisplay shows in the first result
    ''' row. It returns True only if Execute returned without throwing.
    ''' </summary>
    Private Function fnGS2Exec() As Boolean
        fnGS2Exec = False

        Try
            ' 処理時間設定
            m_timer.Start()

            ' サーチ実行
            m_gs2.Execute()

            ' 時間表示
            msec = m_timer.Stop()

            ' Reached only after Execute and the timer stop both succeed.
            fnGS2Exec = True

        Catch ex As FVIL.CFviException
            MessageBox.Show(String.Format("サーチエラーが発生しました。ErrorCode={0}", ex.ErrorCode), "Error", _
                                       MessageBoxButtons.OK, MessageBoxIcon.Hand)
            fnGS2Exec = False
        Catch ex As Exception
            MessageBox.Show(String.Format("ErrorCode={0}", m_video?.ErrorCode), "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            fnGS2Exec = False
        End Try

    End Function

    ''' <summary>
    ''' Draws each search hit on the overlay and adds one list row per hit, in result order, reading
    ''' the results from m_gs2 through a moving element pointer.
    ''' </summary>
    Private Sub fnResultDisplay()
        m_overlay.Figures.Clear()

        ' 算出された中心マークを取得
        Dim cptn As Data.CFviPoint = m_pattern.CenterMark

        ' The registration rectangle supplies the box size, and the center mark supplies the
        ' offset from a hit's point to the box's start corner.
        Dim rptn As Data.CFviRectangle = m_pattern.RegistRect

        ' テーブル表示（まとめて取り出し）
        Dim p As Data.CFviPoint
        Dim r As Data.CFviRectangle
        Dim img As GDI.CFviGdiImage
        Dim fig As GDI.CFviGdiRectangle
        Dim cross As GDI.CFviGdiPoint
        Dim str As GDI.CFviGdiString
        ' 結果数だけ繰り返し
        Dim arr As fvalgcli.F_GS_RESULT_PTR
        ' arr(0) always reads the element arr currently points to, and arr += 1 at the end of the
        ' loop moves it on, so each pass reads the next result.
        arr = m_gs2.Result.Address
        Dim i As Integer
        ' With a Count of 0 the range 0 To -1 is empty, so no figures or rows are added and the
        ' view is only refreshed.
        For i = 0 To CInt(m_gs2.Result.Count) - 1
            ' 表示用個別データ取得
            ' 結果には中心マークからの座標が入っている
            p = New Data.CFviPoint(arr(0).x / 100, arr(0).y / 100)

            r = New Data.CFviRectangle()
            ' Example: hit p = (200, 150), center mark (16, 12) and a 32 x 24 registration
            ' rectangle give St = (184, 138) and Ed = (216, 162).
            r.St = New Data.CFviPoint(p.X - cptn.X, p.Y - cptn.Y)
            r.Ed = New Data.CFviPoint(r.X + rptn.Width, r.Y + rptn.Height)

            ' 半透明の塗りつぶし矩形を作成
            img = New GDI.CFviGdiImage()
            ' A 1x1 32-bit image holding one blue pixel, stretched to the box size with Alpha 63,
            ' gives the translucent fill.
            img.SetSize(1, 1, 32)
            img.Position = r.St
            img.Alpha = 63
            ' CInt rounds each box size to whole pixels for the stretch.
            img.StretchHorzSize = CInt(r.Width)
            img.StretchVertSize = CInt(r.Height)
            img.SetPixelRGB(0, 0, System.Drawing.Color.FromArgb(255, 0, 0, 255))

            ' 四角形を設定
            fig = New GDI.CFviGdiRectangle(r)
            fig.Pen.Color = System.Drawing.Color.Blue

            ' 赤のクロス
            cross = New GDI.CFviGdiPoint(p)
            cross.Size = New System.Drawing.Size(5, 5)
            cross.Pen.Color = System.Drawing.Color.Red

            ' The yellow label at the hit point shows the result index, matching the second column
            ' of the list.
            str = New GDI.CFviGdiString()
            str.Text = i.ToString
            str.Position = p
            str.Align = GDI.TextAlign.ALIGN_CENTER
            str.BkMode = GDI.BkMode.PALBK_TRANSPARENT
            str.Color = System.Drawing.Color.Yellow

            ' 描画オーバーレイに図形を追加
            m_overlay.Figures.Add(img)
            m_overlay.Figures.Add(fig)
            m_overlay.Figures.Add(cross)
            m_overlay.Figures.Add(str)


            ' 各データを表示
            Dim rowData As String()

            ' Only the first row carries the search time. Later rows leave that column blank, so
            ' the time appears once per run; the columns are time, index, x, y and score.
            If i = 0 Then
                rowData = {msec.ToString("0.000"), i.ToString, (arr(0).x / 100).ToString("0.00"), (arr(0).y / 100).ToString("0.00"), arr(0).score.ToString}
                listViewResult.Items.Add(New System.Windows.Forms.ListViewItem(rowData))
            Else
                rowData = {"", i.ToString, (arr(0).x / 100).ToString("0.00"), (arr(0).y / 100).ToString("0.00"), arr(0).score.ToString}
                listViewResult.Items.Add(New System.Windows.Forms.ListViewItem(rowData))
            End If
            arr += 1
        Next i

        ' 再描画
        CFviImageView1.Refresh()
    End Sub

#Region "＜パタン関連＞"

#Region "登録"

    ''' <summary>
    ''' Opens the registration dialog on the current image, with m_pattern passed in to receive the
    ''' pattern. The pattern buttons are enabled afterwards however the dialog was closed.
    ''' </summary>
    Private Sub buttonSetPattern_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonSetPattern.Click

        Dim formPTNDISP As New Form_ProcDISPLAY()
        formPTNDISP.Text = "Set Pattern"
        formPTNDISP.Set_image(m_image)
        formPTNDISP.Set_pattern(m_pattern)
        formPTNDISP.Set_OverlayPattern()

        ' 表示
        formPTNDISP.ShowDialog(Me)

        buttonDisplayPattern.Enabled = True
        buttonSavePattern.Enabled = True
        buttonDisplayMask.Enabled = True
    End Sub

#End Region

#Region "パタン読込"

    ''' <summary>
    ''' Loads a .pat file into m_pattern. The display, save and mask buttons are enabled only if the
    ''' load does not throw.
    ''' </summary>
    Private Sub buttonLoadPattern_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonLoadPattern.Click
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "Pnt ファイル (*.pat)|*.pat"
        OpenFileDialog1.DefaultExt = "*.pat"


        ' ファイルが指定されない OR 「キャンセル」のとき 終了
        If OpenFileDialog1.FileNames.Length <= 0 Or OpenFileDialog1.ShowDialog(Me) = System.Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        Try
            m_pattern.Load(OpenFileDialog1.FileName)
            buttonDisplayPattern.Enabled = True
            buttonSavePattern.Enabled = True
            buttonDisplayMask.Enabled = True
        Catch ex As FVIL.CFviException
            MessageBox.Show(String.Format("ErrorCode={0}", ex.ErrorCode), "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        Catch ex As Exception
            MessageBox.Show(String.Format("ErrorCode={0}", m_video?.ErrorCode), "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try

    End Sub

#End Region

#Region "パタン表示"

    ''' <summary>
    ''' Shows m_pattern in pattern mode. buttonDisplayMask_Click opens the same dialog in mask mode.
    ''' </summary>
    Private Sub buttonDisplayPattern_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonDisplayPattern.Click
        Dim formDisp As New Form_PTNDISPLAY
        formDisp.Set_pattern(m_pattern)
        formDisp.Text = "Pattern DISPLAY"
        formDisp.Mode_Pattern()
        formDisp.ShowDialog(Me)
    End Sub

#End Region

#Region "パタン保存"

    ''' <summary>
    ''' Saves m_pattern to a .pat file, with "Pattern.pat" as the suggested name and a prompt before
    ''' overwriting an existing file.
    ''' </summary>
    Private Sub buttonSavePattern_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonSavePattern.Click
        Dim dlg As New SaveFileDialog()
        dlg.FileName = "Pattern.pat"
        dlg.Filter = "Pat ファイル (*.pat)|*.pat"

        dlg.DefaultExt = "*.pat"
        dlg.OverwritePrompt = True
        If dlg.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        ' ファイルが指定されない OR 「キャンセル」のとき 終了
        If dlg.FileNames.Length <= 0 Then
            Exit Sub
        End If

        Try
            m_pattern.Save(dlg.FileName)

        Catch ex As FVIL.CFviException

            MessageBox.Show(String.Format("ErrorCode={0}", ex.ErrorCode), "Error", _
                                        MessageBoxButtons.OK, MessageBoxIcon.Hand)
        Catch ex As Exception
            MessageBox.Show(String.Format("ErrorCode={0}", m_video?.ErrorCode), "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)

        End Try


    End Sub

#End Region

#Region "マスク表示"

    Private Sub buttonDisplayMask_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonDisplayMask.Click
        Dim formDisp As New Form_PTNDISPLAY
        formDisp.Set_pattern(m_pattern)
        formDisp.Text = "Pattern Mask DISPLAY"
        formDisp.Mode_Mask()
        formDisp.ShowDialog(Me)
    End Sub

#End Region


#End Region


#Region "品目画面で設定する処理範囲"

    ''' <summary>
    ''' Opens the area dialog on m_image, then redraws the main view once the dialog closes.
    ''' </summary>
    Private Sub buttonRegion_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonRegion.Click

        Dim formPROC As New Form_ProcDISPLAY()
        formPROC.Text = "Set Area"
        formPROC.Set_image(m_image)
        formPROC.Set_OverlayProc()
        ' 表示
        formPROC.ShowDialog(Me)

        CFviImageView1.Refresh()

    End Sub

#End Region


#Region "ズーム"

    ''' <summary>
    ''' Magnification 1 shows the image at its actual pixel size.
    ''' </summary>
    Private Sub ButtonMag1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonMag1.Click

        ' 表示拡大率を設定
        CFviImageView1.Display.Magnification = 1

        ' 再描画
        CFviImageView1.Refresh()
    End Sub


    Private Sub ButtonFit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonFit.Click
        ' FIT 表示
        CFviImageView1.FitImageSize()

        ' 再描画
        CFviImageView1.Refresh()
    End Sub

    ''' <summary>
    ''' Each click adds 0.5 with no upper limit; for example, 1 becomes 1.5.
    ''' </summary>
    Private Sub ButtonPlus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPlus.Click
        ' + 0.5
        Dim mag As Double = CFviImageView1.Display.Magnification
        mag += 0.5
        CFviImageView1.Display.Magnification = mag

        ' 再描画
        CFviImageView1.Refresh()
    End Sub

    Private Sub ButtonMinus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMinus.Click
        ' -0.5
        Dim mag As Double = CFviImageView1.Display.Magnification
        mag -= 0.5
        ' Values at or below zero are clamped to 0.1; for example, 0.5 - 0.5 = 0 becomes 0.1, and
        ' 0.1 - 0.5 = -0.4 also becomes 0.1.
        If mag <= 0 Then
            mag = 0.1
        End If
        CFviImageView1.Display.Magnification = mag

        '再描画 
        CFviImageView1.Refresh()
    End Sub

#End Region

#Region "avascope"
    Private Sub CheckBoxAScope_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) _
        Handles CheckBoxAscope.CheckedChanged

        ' Any state other than Unchecked, Indeterminate included, sets both Enable and Active, and
        ' unchecking clears both.
        If CheckBoxAscope.CheckState <> CheckState.Unchecked Then
            CFviImageView1.Display.OverlayAscope.Enable = True
            CFviImageView1.Display.OverlayAscope.Active = True
        Else
            CFviImageView1.Display.OverlayAscope.Enable = False
            CFviImageView1.Display.OverlayAscope.Active = False
        End If

        CFviImageView1.Refresh()

    End Sub

#End Region

    ''' <summary>
    ''' The device is closed only if fnSetIniFile opened it. The flag is reset so that the trigger
    ''' and exposure handlers make no further device calls.
    ''' </summary>
    Private Sub FormMainFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If m_flgVideoOpened Then
            m_video.Close()
            m_flgVideoOpened = False
        End If
    End Sub

End Class
