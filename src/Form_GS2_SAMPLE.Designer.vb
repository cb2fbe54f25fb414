<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_GS2_SAMPLE
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim CFviDisplay11 As FVIL.GDI.CFviDisplay = New FVIL.GDI.CFviDisplay()
        Dim CFviGdiBrush11 As FVIL.GDI.CFviGdiBrush = New FVIL.GDI.CFviGdiBrush()
        Dim CFviDrawAscope11 As FVIL.GDI.CFviDrawAscope = New FVIL.GDI.CFviDrawAscope()
        Dim CFviDrawGrid11 As FVIL.GDI.CFviDrawGrid = New FVIL.GDI.CFviDrawGrid()
        Dim CFviDrawPatternModify11 As FVIL.GDI.CFviDrawPatternModify = New FVIL.GDI.CFviDrawPatternModify()
        Dim CFviDrawPatternRegist11 As FVIL.GDI.CFviDrawPatternRegist = New FVIL.GDI.CFviDrawPatternRegist()
        Dim CFviGdiPoint11 As FVIL.GDI.CFviGdiPoint = New FVIL.GDI.CFviGdiPoint()
        Dim CFviGdiBrush12 As FVIL.GDI.CFviGdiBrush = New FVIL.GDI.CFviGdiBrush()
        Dim CFviGdiPen11 As FVIL.GDI.CFviGdiPen = New FVIL.GDI.CFviGdiPen()
        Dim CFviGdiRectangle11 As FVIL.GDI.CFviGdiRectangle = New FVIL.GDI.CFviGdiRectangle()
        Dim CFviGdiBrush13 As FVIL.GDI.CFviGdiBrush = New FVIL.GDI.CFviGdiBrush()
        Dim CFviGdiPen12 As FVIL.GDI.CFviGdiPen = New FVIL.GDI.CFviGdiPen()
        Dim CFviDrawProcarea11 As FVIL.GDI.CFviDrawProcarea = New FVIL.GDI.CFviDrawProcarea()
        Me.CFviImageView1 = New FVIL.Forms.CFviImageView()
        Me.TextBoxTime = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonGrabOne = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ButtonMinus = New System.Windows.Forms.Button()
        Me.ButtonPlus = New System.Windows.Forms.Button()
        Me.ButtonFit = New System.Windows.Forms.Button()
        Me.ButtonMag1 = New System.Windows.Forms.Button()
        Me.CheckBoxAscope = New System.Windows.Forms.CheckBox()
        Me.ButtonSaveImage = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.buttonMatching = New System.Windows.Forms.Button()
        Me.groupBoxPattern = New System.Windows.Forms.GroupBox()
        Me.buttonDisplayMask = New System.Windows.Forms.Button()
        Me.buttonDisplayPattern = New System.Windows.Forms.Button()
        Me.buttonSavePattern = New System.Windows.Forms.Button()
        Me.buttonLoadPattern = New System.Windows.Forms.Button()
        Me.buttonSetPattern = New System.Windows.Forms.Button()
        Me.TabControlParam = New System.Windows.Forms.TabControl()
        Me.TabPageBoard = New System.Windows.Forms.TabPage()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ComboBoxTrigger = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.NumericUpDownExposure = New System.Windows.Forms.NumericUpDown()
        Me.tabPageParam = New System.Windows.Forms.TabPage()
        Me.ComboBoxFilter = New System.Windows.Forms.ComboBox()
        Me.ComboBoxSubpxl = New System.Windows.Forms.ComboBox()
        Me.NumericUpDownLastUnit = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownFirstUnit = New System.Windows.Forms.NumericUpDown()
        Me.ComboBoxReverseMode = New System.Windows.Forms.ComboBox()
        Me.label2 = New System.Windows.Forms.Label()
        Me.label17 = New System.Windows.Forms.Label()
        Me.label13 = New System.Windows.Forms.Label()
        Me.label12 = New System.Windows.Forms.Label()
        Me.numericUpDownPitchY = New System.Windows.Forms.NumericUpDown()
        Me.label7 = New System.Windows.Forms.Label()
        Me.numericUpDownPitchX = New System.Windows.Forms.NumericUpDown()
        Me.label5 = New System.Windows.Forms.Label()
        Me.numericUpDownComplexity = New System.Windows.Forms.NumericUpDown()
        Me.label3 = New System.Windows.Forms.Label()
        Me.checkEdgeDetect = New System.Windows.Forms.CheckBox()
        Me.label36 = New System.Windows.Forms.Label()
        Me.numericUpDownThresholdFinal = New System.Windows.Forms.NumericUpDown()
        Me.numericUpDownThresholdMid = New System.Windows.Forms.NumericUpDown()
        Me.ComboBoxPrecision = New System.Windows.Forms.ComboBox()
        Me.numericUpDownCount = New System.Windows.Forms.NumericUpDown()
        Me.label15 = New System.Windows.Forms.Label()
        Me.label14 = New System.Windows.Forms.Label()
        Me.label8 = New System.Windows.Forms.Label()
        Me.label4 = New System.Windows.Forms.Label()
        Me.buttonRegion = New System.Windows.Forms.Button()
        Me.buttonLoadImageFile = New System.Windows.Forms.Button()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.listViewResult = New System.Windows.Forms.ListView()
        Me.columnHeader_Time = New System.Windows.Forms.ColumnHeader()
        Me.columnHeader_No = New System.Windows.Forms.ColumnHeader()
        Me.columnHeader_X = New System.Windows.Forms.ColumnHeader()
        Me.columnHeader_Y = New System.Windows.Forms.ColumnHeader()
        Me.columnHeader_Score = New System.Windows.Forms.ColumnHeader()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ComboBoxExecuteOption = New System.Windows.Forms.ComboBox()
        Me.label6 = New System.Windows.Forms.Label()
        Me.GroupBox3.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.groupBoxPattern.SuspendLayout()
        Me.TabControlParam.SuspendLayout()
        Me.TabPageBoard.SuspendLayout()
        CType(Me.NumericUpDownExposure, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPageParam.SuspendLayout()
        CType(Me.NumericUpDownLastUnit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownFirstUnit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericUpDownPitchY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericUpDownPitchX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericUpDownComplexity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericUpDownThresholdFinal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericUpDownThresholdMid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericUpDownCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.SuspendLayout()
        '
        'CFviImageView1
        '
        Me.CFviImageView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        CFviDisplay11.BackBufferMode = FVIL.GDI.BackBufferMode.MODE_3SCANLINE
        CFviDisplay11.BackBufferSize = New System.Drawing.Size(0, 0)
        CFviGdiBrush11.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        CFviGdiBrush11.Hatch = FVIL.GDI.HatchStyle.horizontal
        CFviGdiBrush11.Style = FVIL.GDI.BrushStyle.solid
        CFviDisplay11.Background = CFviGdiBrush11
        CFviDisplay11.BkColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        CFviDisplay11.BkMode = FVIL.GDI.BkMode.PALBK_COPY
        CFviDisplay11.DisplayChannel = FVIL.GDI.DispChannel.ALL
        CFviDisplay11.DisplayRect = New System.Drawing.Rectangle(0, 0, 624, 600)
        CFviDisplay11.EssentialMaskColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        CFviDisplay11.EssentialMaskEnable = False
        CFviDisplay11.HalftoneMode = False
        CFviDisplay11.ImageSize = New System.Drawing.Size(640, 480)
        CFviDisplay11.Magnification = 1.0R
        CFviDisplay11.MaskAlpha = CType(127, Byte)
        CFviDisplay11.MaskColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        CFviDisplay11.MaskEnable = False
        CFviDrawAscope11.Active = False
        CFviDrawAscope11.Enable = False
        CFviDrawAscope11.Scaling = False
        CFviDrawAscope11.ScalingMode = FVIL.GDI.ScalingMode.SCALING_IMAGE
        CFviDisplay11.OverlayAscope = CFviDrawAscope11
        CFviDrawGrid11.Active = False
        CFviDrawGrid11.Enable = False
        CFviDrawGrid11.Scaling = False
        CFviDrawGrid11.ScalingMode = FVIL.GDI.ScalingMode.SCALING_SCREEN
        CFviDisplay11.OverlayGrid = CFviDrawGrid11
        CFviDrawPatternModify11.Active = False
        CFviDrawPatternModify11.ColorEssential = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        CFviDrawPatternModify11.ColorMask = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        CFviDrawPatternModify11.Enable = False
        CFviDrawPatternModify11.MaskBit = FVIL.Data.Pattern.MaskBit.MULTI_BIT
        CFviDrawPatternModify11.MaskCursorMode = FVIL.GDI.MaskCursorMode.ELLIPSE
        CFviDrawPatternModify11.MaskCursorSize = New System.Drawing.Size(1, 1)
        CFviDrawPatternModify11.Scaling = True
        CFviDrawPatternModify11.ScalingMode = FVIL.GDI.ScalingMode.SCALING_SCREEN
        CFviDisplay11.OverlayPatternModify = CFviDrawPatternModify11
        CFviDrawPatternRegist11.Active = False
        CFviGdiPoint11.BkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        CFviGdiPoint11.BkMode = FVIL.GDI.BkMode.PALBK_TRANSPARENT
        CFviGdiBrush12.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        CFviGdiBrush12.Hatch = FVIL.GDI.HatchStyle.horizontal
        CFviGdiBrush12.Style = FVIL.GDI.BrushStyle.solid
        CFviGdiPoint11.Brush = CFviGdiBrush12
        CFviGdiPoint11.Enable = True
        CFviGdiPen11.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        CFviGdiPen11.Style = FVIL.GDI.PenStyle.Solid
        CFviGdiPen11.Width = CType(1UI, UInteger)
        CFviGdiPoint11.Pen = CFviGdiPen11
        CFviGdiPoint11.[Select] = False
        CFviGdiPoint11.Size = New System.Drawing.Size(10, 10)
        CFviGdiPoint11.Style = FVIL.GDI.FigureStyle.Cross
        CFviGdiPoint11.X = 10.0R
        CFviGdiPoint11.Y = 10.0R
        CFviDrawPatternRegist11.CenterMark = CFviGdiPoint11
        CFviDrawPatternRegist11.Enable = False
        CFviGdiRectangle11.BkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        CFviGdiRectangle11.BkMode = FVIL.GDI.BkMode.PALBK_TRANSPARENT
        CFviGdiRectangle11.Bottom = 100.0R
        CFviGdiBrush13.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        CFviGdiBrush13.Hatch = FVIL.GDI.HatchStyle.horizontal
        CFviGdiBrush13.Style = FVIL.GDI.BrushStyle.solid
        CFviGdiRectangle11.Brush = CFviGdiBrush13
        CFviGdiRectangle11.Enable = True
        CFviGdiRectangle11.FillAlpha = CType(63, Byte)
        CFviGdiRectangle11.FillColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        CFviGdiRectangle11.FillEnable = True
        CFviGdiRectangle11.Left = 10.0R
        CFviGdiPen12.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        CFviGdiPen12.Style = FVIL.GDI.PenStyle.Solid
        CFviGdiPen12.Width = CType(1UI, UInteger)
        CFviGdiRectangle11.Pen = CFviGdiPen12
        CFviGdiRectangle11.Right = 100.0R
        CFviGdiRectangle11.RoundSize = New System.Drawing.Size(0, 0)
        CFviGdiRectangle11.[Select] = False
        CFviGdiRectangle11.Top = 10.0R
        CFviDrawPatternRegist11.RegistRect = CFviGdiRectangle11
        CFviDrawPatternRegist11.Scaling = True
        CFviDrawPatternRegist11.ScalingMode = FVIL.GDI.ScalingMode.SCALING_IMAGE
        CFviDisplay11.OverlayPatternRegist = CFviDrawPatternRegist11
        CFviDrawProcarea11.Active = False
        CFviDrawProcarea11.Enable = False
        CFviDrawProcarea11.Scaling = False
        CFviDrawProcarea11.ScalingMode = FVIL.GDI.ScalingMode.SCALING_SCREEN
        CFviDisplay11.OverlayProcarea = CFviDrawProcarea11
        CFviDisplay11.PixelMode = FVIL.PixelMode.PIXELMODE_8U
        Me.CFviImageView1.Display = CFviDisplay11
        Me.CFviImageView1.EnableMouseGrip = False
        Me.CFviImageView1.EnableScrollBar = True
        Me.CFviImageView1.FocusMode = FVIL.Forms.FocusMode.NOTFOCUSABLE
        Me.CFviImageView1.Image = Nothing
        Me.CFviImageView1.Location = New System.Drawing.Point(2, 0)
        Me.CFviImageView1.Name = "CFviImageView1"
        Me.CFviImageView1.Size = New System.Drawing.Size(624, 600)
        Me.CFviImageView1.TabIndex = 0
        '
        'TextBoxTime
        '
        Me.TextBoxTime.Location = New System.Drawing.Point(9, 18)
        Me.TextBoxTime.Name = "TextBoxTime"
        Me.TextBoxTime.ReadOnly = True
        Me.TextBoxTime.Size = New System.Drawing.Size(65, 19)
        Me.TextBoxTime.TabIndex = 8
        Me.TextBoxTime.TabStop = False
        Me.TextBoxTime.Text = "0"
        Me.TextBoxTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(74, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 12)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "ms"
        '
        'ButtonGrabOne
        '
        Me.ButtonGrabOne.Location = New System.Drawing.Point(96, 12)
        Me.ButtonGrabOne.Name = "ButtonGrabOne"
        Me.ButtonGrabOne.Size = New System.Drawing.Size(85, 31)
        Me.ButtonGrabOne.TabIndex = 0
        Me.ButtonGrabOne.Text = "Grab One"
        Me.ButtonGrabOne.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ButtonMinus)
        Me.GroupBox3.Controls.Add(Me.ButtonPlus)
        Me.GroupBox3.Controls.Add(Me.ButtonFit)
        Me.GroupBox3.Controls.Add(Me.ButtonMag1)
        Me.GroupBox3.Location = New System.Drawing.Point(16, 643)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(250, 64)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Display Size"
        '
        'ButtonMinus
        '
        Me.ButtonMinus.Location = New System.Drawing.Point(185, 25)
        Me.ButtonMinus.Name = "ButtonMinus"
        Me.ButtonMinus.Size = New System.Drawing.Size(47, 31)
        Me.ButtonMinus.TabIndex = 3
        Me.ButtonMinus.Text = "－"
        Me.ButtonMinus.UseVisualStyleBackColor = True
        '
        'ButtonPlus
        '
        Me.ButtonPlus.Location = New System.Drawing.Point(128, 25)
        Me.ButtonPlus.Name = "ButtonPlus"
        Me.ButtonPlus.Size = New System.Drawing.Size(47, 31)
        Me.ButtonPlus.TabIndex = 2
        Me.ButtonPlus.Text = "＋"
        Me.ButtonPlus.UseVisualStyleBackColor = True
        '
        'ButtonFit
        '
        Me.ButtonFit.Location = New System.Drawing.Point(73, 25)
        Me.ButtonFit.Name = "ButtonFit"
        Me.ButtonFit.Size = New System.Drawing.Size(47, 31)
        Me.ButtonFit.TabIndex = 1
        Me.ButtonFit.Text = "Fit"
        Me.ButtonFit.UseVisualStyleBackColor = True
        '
        'ButtonMag1
        '
        Me.ButtonMag1.Location = New System.Drawing.Point(18, 25)
        Me.ButtonMag1.Name = "ButtonMag1"
        Me.ButtonMag1.Size = New System.Drawing.Size(47, 31)
        Me.ButtonMag1.TabIndex = 0
        Me.ButtonMag1.Text = "x１"
        Me.ButtonMag1.UseVisualStyleBackColor = True
        '
        'CheckBoxAscope
        '
        Me.CheckBoxAscope.AutoSize = True
        Me.CheckBoxAscope.Location = New System.Drawing.Point(28, 476)
        Me.CheckBoxAscope.Name = "CheckBoxAscope"
        Me.CheckBoxAscope.Size = New System.Drawing.Size(62, 16)
        Me.CheckBoxAscope.TabIndex = 7
        Me.CheckBoxAscope.Text = "Ascope"
        Me.CheckBoxAscope.UseVisualStyleBackColor = True
        '
        'ButtonSaveImage
        '
        Me.ButtonSaveImage.Location = New System.Drawing.Point(147, 718)
        Me.ButtonSaveImage.Name = "ButtonSaveImage"
        Me.ButtonSaveImage.Size = New System.Drawing.Size(100, 33)
        Me.ButtonSaveImage.TabIndex = 6
        Me.ButtonSaveImage.Text = "Save Image"
        Me.ButtonSaveImage.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.buttonMatching)
        Me.SplitContainer1.Panel1.Controls.Add(Me.groupBoxPattern)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TabControlParam)
        Me.SplitContainer1.Panel1.Controls.Add(Me.buttonLoadImageFile)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ButtonSaveImage)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TextBoxTime)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CheckBoxAscope)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ButtonGrabOne)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox3)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(927, 766)
        Me.SplitContainer1.SplitterDistance = 288
        Me.SplitContainer1.TabIndex = 11
        '
        'buttonMatching
        '
        Me.buttonMatching.Location = New System.Drawing.Point(33, 719)
        Me.buttonMatching.Name = "buttonMatching"
        Me.buttonMatching.Size = New System.Drawing.Size(100, 31)
        Me.buttonMatching.TabIndex = 28
        Me.buttonMatching.Text = "サーチ実行"
        Me.buttonMatching.UseVisualStyleBackColor = True
        '
        'groupBoxPattern
        '
        Me.groupBoxPattern.Controls.Add(Me.buttonDisplayMask)
        Me.groupBoxPattern.Controls.Add(Me.buttonDisplayPattern)
        Me.groupBoxPattern.Controls.Add(Me.buttonSavePattern)
        Me.groupBoxPattern.Controls.Add(Me.buttonLoadPattern)
        Me.groupBoxPattern.Controls.Add(Me.buttonSetPattern)
        Me.groupBoxPattern.Location = New System.Drawing.Point(16, 504)
        Me.groupBoxPattern.Name = "groupBoxPattern"
        Me.groupBoxPattern.Size = New System.Drawing.Size(256, 133)
        Me.groupBoxPattern.TabIndex = 26
        Me.groupBoxPattern.TabStop = False
        Me.groupBoxPattern.Text = "パタン関連"
        '
        'buttonDisplayMask
        '
        Me.buttonDisplayMask.Enabled = False
        Me.buttonDisplayMask.Location = New System.Drawing.Point(18, 92)
        Me.buttonDisplayMask.Name = "buttonDisplayMask"
        Me.buttonDisplayMask.Size = New System.Drawing.Size(100, 31)
        Me.buttonDisplayMask.TabIndex = 16
        Me.buttonDisplayMask.Text = "マスク設定"
        Me.buttonDisplayMask.UseVisualStyleBackColor = True
        '
        'buttonDisplayPattern
        '
        Me.buttonDisplayPattern.Enabled = False
        Me.buttonDisplayPattern.Location = New System.Drawing.Point(18, 55)
        Me.buttonDisplayPattern.Name = "buttonDisplayPattern"
        Me.buttonDisplayPattern.Size = New System.Drawing.Size(100, 31)
        Me.buttonDisplayPattern.TabIndex = 15
        Me.buttonDisplayPattern.Text = "パタン表示"
        Me.buttonDisplayPattern.UseVisualStyleBackColor = True
        '
        'buttonSavePattern
        '
        Me.buttonSavePattern.Enabled = False
        Me.buttonSavePattern.Location = New System.Drawing.Point(133, 55)
        Me.buttonSavePattern.Name = "buttonSavePattern"
        Me.buttonSavePattern.Size = New System.Drawing.Size(100, 31)
        Me.buttonSavePattern.TabIndex = 12
        Me.buttonSavePattern.Text = "パタン保存"
        Me.buttonSavePattern.UseVisualStyleBackColor = True
        '
        'buttonLoadPattern
        '
        Me.buttonLoadPattern.Location = New System.Drawing.Point(133, 18)
        Me.buttonLoadPattern.Name = "buttonLoadPattern"
        Me.buttonLoadPattern.Size = New System.Drawing.Size(100, 31)
        Me.buttonLoadPattern.TabIndex = 13
        Me.buttonLoadPattern.Text = "パタン読込"
        Me.buttonLoadPattern.UseVisualStyleBackColor = True
        '
        'buttonSetPattern
        '
        Me.buttonSetPattern.Location = New System.Drawing.Point(18, 18)
        Me.buttonSetPattern.Name = "buttonSetPattern"
        Me.buttonSetPattern.Size = New System.Drawing.Size(100, 31)
        Me.buttonSetPattern.TabIndex = 11
        Me.buttonSetPattern.Text = "パタン登録"
        Me.buttonSetPattern.UseVisualStyleBackColor = True
        '
        'TabControlParam
        '
        Me.TabControlParam.Controls.Add(Me.TabPageBoard)
        Me.TabControlParam.Controls.Add(Me.tabPageParam)
        Me.TabControlParam.Location = New System.Drawing.Point(9, 49)
        Me.TabControlParam.Name = "TabControlParam"
        Me.TabControlParam.SelectedIndex = 0
        Me.TabControlParam.Size = New System.Drawing.Size(264, 421)
        Me.TabControlParam.TabIndex = 11
        '
        'TabPageBoard
        '
        Me.TabPageBoard.Controls.Add(Me.Label11)
        Me.TabPageBoard.Controls.Add(Me.ComboBoxTrigger)
        Me.TabPageBoard.Controls.Add(Me.Label9)
        Me.TabPageBoard.Controls.Add(Me.Label10)
        Me.TabPageBoard.Controls.Add(Me.NumericUpDownExposure)
        Me.TabPageBoard.Location = New System.Drawing.Point(4, 21)
        Me.TabPageBoard.Name = "TabPageBoard"
        Me.TabPageBoard.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageBoard.Size = New System.Drawing.Size(256, 383)
        Me.TabPageBoard.TabIndex = 0
        Me.TabPageBoard.Text = "Board"
        Me.TabPageBoard.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(25, 19)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(78, 12)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Trigger Mode："
        '
        'ComboBoxTrigger
        '
        Me.ComboBoxTrigger.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxTrigger.FormattingEnabled = True
        Me.ComboBoxTrigger.Location = New System.Drawing.Point(110, 16)
        Me.ComboBoxTrigger.Name = "ComboBoxTrigger"
        Me.ComboBoxTrigger.Size = New System.Drawing.Size(134, 20)
        Me.ComboBoxTrigger.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(222, 74)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(23, 12)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "μs"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 55)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(91, 12)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Video Exposure："
        '
        'NumericUpDownExposure
        '
        Me.NumericUpDownExposure.Location = New System.Drawing.Point(110, 52)
        Me.NumericUpDownExposure.Maximum = New Decimal(New Integer() {3276750, 0, 0, 0})
        Me.NumericUpDownExposure.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownExposure.Name = "NumericUpDownExposure"
        Me.NumericUpDownExposure.Size = New System.Drawing.Size(134, 19)
        Me.NumericUpDownExposure.TabIndex = 2
        Me.NumericUpDownExposure.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDownExposure.ThousandsSeparator = True
        Me.NumericUpDownExposure.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'tabPageParam
        '
        Me.tabPageParam.Controls.Add(Me.ComboBoxExecuteOption)
        Me.tabPageParam.Controls.Add(Me.label6)
        Me.tabPageParam.Controls.Add(Me.ComboBoxFilter)
        Me.tabPageParam.Controls.Add(Me.ComboBoxSubpxl)
        Me.tabPageParam.Controls.Add(Me.NumericUpDownLastUnit)
        Me.tabPageParam.Controls.Add(Me.NumericUpDownFirstUnit)
        Me.tabPageParam.Controls.Add(Me.ComboBoxReverseMode)
        Me.tabPageParam.Controls.Add(Me.label2)
        Me.tabPageParam.Controls.Add(Me.label17)
        Me.tabPageParam.Controls.Add(Me.label13)
        Me.tabPageParam.Controls.Add(Me.label12)
        Me.tabPageParam.Controls.Add(Me.numericUpDownPitchY)
        Me.tabPageParam.Controls.Add(Me.label7)
        Me.tabPageParam.Controls.Add(Me.numericUpDownPitchX)
        Me.tabPageParam.Controls.Add(Me.label5)
        Me.tabPageParam.Controls.Add(Me.numericUpDownComplexity)
        Me.tabPageParam.Controls.Add(Me.label3)
        Me.tabPageParam.Controls.Add(Me.checkEdgeDetect)
        Me.tabPageParam.Controls.Add(Me.label36)
        Me.tabPageParam.Controls.Add(Me.numericUpDownThresholdFinal)
        Me.tabPageParam.Controls.Add(Me.numericUpDownThresholdMid)
        Me.tabPageParam.Controls.Add(Me.ComboBoxPrecision)
        Me.tabPageParam.Controls.Add(Me.numericUpDownCount)
        Me.tabPageParam.Controls.Add(Me.label15)
        Me.tabPageParam.Controls.Add(Me.label14)
        Me.tabPageParam.Controls.Add(Me.label8)
        Me.tabPageParam.Controls.Add(Me.label4)
        Me.tabPageParam.Controls.Add(Me.buttonRegion)
        Me.tabPageParam.Location = New System.Drawing.Point(4, 21)
        Me.tabPageParam.Name = "tabPageParam"
        Me.tabPageParam.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPageParam.Size = New System.Drawing.Size(256, 396)
        Me.tabPageParam.TabIndex = 1
        Me.tabPageParam.Text = "Param"
        Me.tabPageParam.UseVisualStyleBackColor = True
        '
        'ComboBoxFilter
        '
        Me.ComboBoxFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxFilter.FormattingEnabled = True
        Me.ComboBoxFilter.Location = New System.Drawing.Point(124, 300)
        Me.ComboBoxFilter.Name = "ComboBoxFilter"
        Me.ComboBoxFilter.Size = New System.Drawing.Size(121, 20)
        Me.ComboBoxFilter.TabIndex = 67
        '
        'ComboBoxSubpxl
        '
        Me.ComboBoxSubpxl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSubpxl.FormattingEnabled = True
        Me.ComboBoxSubpxl.Location = New System.Drawing.Point(125, 274)
        Me.ComboBoxSubpxl.Name = "ComboBoxSubpxl"
        Me.ComboBoxSubpxl.Size = New System.Drawing.Size(120, 20)
        Me.ComboBoxSubpxl.TabIndex = 66
        '
        'NumericUpDownLastUnit
        '
        Me.NumericUpDownLastUnit.Location = New System.Drawing.Point(125, 223)
        Me.NumericUpDownLastUnit.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NumericUpDownLastUnit.Name = "NumericUpDownLastUnit"
        Me.NumericUpDownLastUnit.Size = New System.Drawing.Size(120, 19)
        Me.NumericUpDownLastUnit.TabIndex = 65
        Me.NumericUpDownLastUnit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDownFirstUnit
        '
        Me.NumericUpDownFirstUnit.Location = New System.Drawing.Point(125, 197)
        Me.NumericUpDownFirstUnit.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NumericUpDownFirstUnit.Name = "NumericUpDownFirstUnit"
        Me.NumericUpDownFirstUnit.Size = New System.Drawing.Size(120, 19)
        Me.NumericUpDownFirstUnit.TabIndex = 64
        Me.NumericUpDownFirstUnit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDownFirstUnit.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'ComboBoxReverseMode
        '
        Me.ComboBoxReverseMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxReverseMode.FormattingEnabled = True
        Me.ComboBoxReverseMode.Location = New System.Drawing.Point(125, 248)
        Me.ComboBoxReverseMode.Name = "ComboBoxReverseMode"
        Me.ComboBoxReverseMode.Size = New System.Drawing.Size(120, 20)
        Me.ComboBoxReverseMode.TabIndex = 63
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(13, 303)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(68, 12)
        Me.label2.TabIndex = 62
        Me.label2.Text = "圧縮フィルタ："
        '
        'label17
        '
        Me.label17.AutoSize = True
        Me.label17.Location = New System.Drawing.Point(13, 277)
        Me.label17.Name = "label17"
        Me.label17.Size = New System.Drawing.Size(91, 12)
        Me.label17.TabIndex = 61
        Me.label17.Text = "サブピクセル推定："
        '
        'label13
        '
        Me.label13.AutoSize = True
        Me.label13.Location = New System.Drawing.Point(13, 251)
        Me.label13.Name = "label13"
        Me.label13.Size = New System.Drawing.Size(86, 12)
        Me.label13.TabIndex = 60
        Me.label13.Text = "反転パタン検出："
        '
        'label12
        '
        Me.label12.AutoSize = True
        Me.label12.Location = New System.Drawing.Point(13, 225)
        Me.label12.Name = "label12"
        Me.label12.Size = New System.Drawing.Size(100, 12)
        Me.label12.TabIndex = 59
        Me.label12.Text = "サーチ終了圧縮度："
        '
        'numericUpDownPitchY
        '
        Me.numericUpDownPitchY.Location = New System.Drawing.Point(125, 171)
        Me.numericUpDownPitchY.Maximum = New Decimal(New Integer() {480, 0, 0, 0})
        Me.numericUpDownPitchY.Name = "numericUpDownPitchY"
        Me.numericUpDownPitchY.Size = New System.Drawing.Size(120, 19)
        Me.numericUpDownPitchY.TabIndex = 58
        Me.numericUpDownPitchY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'label7
        '
        Me.label7.AutoSize = True
        Me.label7.Location = New System.Drawing.Point(13, 173)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(67, 12)
        Me.label7.TabIndex = 57
        Me.label7.Text = "最小Ｙ間隔："
        '
        'numericUpDownPitchX
        '
        Me.numericUpDownPitchX.Location = New System.Drawing.Point(125, 145)
        Me.numericUpDownPitchX.Maximum = New Decimal(New Integer() {512, 0, 0, 0})
        Me.numericUpDownPitchX.Name = "numericUpDownPitchX"
        Me.numericUpDownPitchX.Size = New System.Drawing.Size(120, 19)
        Me.numericUpDownPitchX.TabIndex = 56
        Me.numericUpDownPitchX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'label5
        '
        Me.label5.AutoSize = True
        Me.label5.Location = New System.Drawing.Point(13, 148)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(67, 12)
        Me.label5.TabIndex = 55
        Me.label5.Text = "最小Ｘ間隔："
        '
        'numericUpDownComplexity
        '
        Me.numericUpDownComplexity.Location = New System.Drawing.Point(125, 67)
        Me.numericUpDownComplexity.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.numericUpDownComplexity.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numericUpDownComplexity.Name = "numericUpDownComplexity"
        Me.numericUpDownComplexity.Size = New System.Drawing.Size(120, 19)
        Me.numericUpDownComplexity.TabIndex = 54
        Me.numericUpDownComplexity.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numericUpDownComplexity.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(13, 70)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(47, 12)
        Me.label3.TabIndex = 53
        Me.label3.Text = "複雑度："
        '
        'checkEdgeDetect
        '
        Me.checkEdgeDetect.AutoSize = True
        Me.checkEdgeDetect.Location = New System.Drawing.Point(15, 362)
        Me.checkEdgeDetect.Name = "checkEdgeDetect"
        Me.checkEdgeDetect.Size = New System.Drawing.Size(96, 16)
        Me.checkEdgeDetect.TabIndex = 52
        Me.checkEdgeDetect.Text = "処理範囲接触"
        Me.checkEdgeDetect.UseVisualStyleBackColor = True
        '
        'label36
        '
        Me.label36.AutoSize = True
        Me.label36.Location = New System.Drawing.Point(13, 199)
        Me.label36.Name = "label36"
        Me.label36.Size = New System.Drawing.Size(100, 12)
        Me.label36.TabIndex = 50
        Me.label36.Text = "サーチ開始圧縮度："
        '
        'numericUpDownThresholdFinal
        '
        Me.numericUpDownThresholdFinal.Location = New System.Drawing.Point(125, 119)
        Me.numericUpDownThresholdFinal.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.numericUpDownThresholdFinal.Minimum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numericUpDownThresholdFinal.Name = "numericUpDownThresholdFinal"
        Me.numericUpDownThresholdFinal.Size = New System.Drawing.Size(120, 19)
        Me.numericUpDownThresholdFinal.TabIndex = 49
        Me.numericUpDownThresholdFinal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numericUpDownThresholdFinal.Value = New Decimal(New Integer() {6000, 0, 0, 0})
        '
        'numericUpDownThresholdMid
        '
        Me.numericUpDownThresholdMid.Location = New System.Drawing.Point(125, 93)
        Me.numericUpDownThresholdMid.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.numericUpDownThresholdMid.Minimum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numericUpDownThresholdMid.Name = "numericUpDownThresholdMid"
        Me.numericUpDownThresholdMid.Size = New System.Drawing.Size(120, 19)
        Me.numericUpDownThresholdMid.TabIndex = 48
        Me.numericUpDownThresholdMid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numericUpDownThresholdMid.Value = New Decimal(New Integer() {5000, 0, 0, 0})
        '
        'ComboBoxPrecision
        '
        Me.ComboBoxPrecision.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxPrecision.FormattingEnabled = True
        Me.ComboBoxPrecision.Location = New System.Drawing.Point(125, 40)
        Me.ComboBoxPrecision.Name = "ComboBoxPrecision"
        Me.ComboBoxPrecision.Size = New System.Drawing.Size(120, 20)
        Me.ComboBoxPrecision.TabIndex = 47
        '
        'numericUpDownCount
        '
        Me.numericUpDownCount.Location = New System.Drawing.Point(125, 14)
        Me.numericUpDownCount.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.numericUpDownCount.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numericUpDownCount.Name = "numericUpDownCount"
        Me.numericUpDownCount.Size = New System.Drawing.Size(120, 19)
        Me.numericUpDownCount.TabIndex = 46
        Me.numericUpDownCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numericUpDownCount.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'label15
        '
        Me.label15.AutoSize = True
        Me.label15.Location = New System.Drawing.Point(13, 122)
        Me.label15.Name = "label15"
        Me.label15.Size = New System.Drawing.Size(95, 12)
        Me.label15.TabIndex = 45
        Me.label15.Text = "最終相関値閾値："
        '
        'label14
        '
        Me.label14.AutoSize = True
        Me.label14.Location = New System.Drawing.Point(13, 97)
        Me.label14.Name = "label14"
        Me.label14.Size = New System.Drawing.Size(95, 12)
        Me.label14.TabIndex = 44
        Me.label14.Text = "途中相関値閾値："
        '
        'label8
        '
        Me.label8.AutoSize = True
        Me.label8.Location = New System.Drawing.Point(13, 44)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(64, 12)
        Me.label8.TabIndex = 43
        Me.label8.Text = "サーチ精度："
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.Location = New System.Drawing.Point(13, 16)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(59, 12)
        Me.label4.TabIndex = 42
        Me.label4.Text = "検索個数："
        '
        'buttonRegion
        '
        Me.buttonRegion.Location = New System.Drawing.Point(133, 355)
        Me.buttonRegion.Name = "buttonRegion"
        Me.buttonRegion.Size = New System.Drawing.Size(98, 29)
        Me.buttonRegion.TabIndex = 26
        Me.buttonRegion.Text = "処理範囲設定"
        Me.buttonRegion.UseVisualStyleBackColor = True
        '
        'buttonLoadImageFile
        '
        Me.buttonLoadImageFile.Location = New System.Drawing.Point(187, 12)
        Me.buttonLoadImageFile.Name = "buttonLoadImageFile"
        Me.buttonLoadImageFile.Size = New System.Drawing.Size(85, 31)
        Me.buttonLoadImageFile.TabIndex = 10
        Me.buttonLoadImageFile.Text = "LoadFile"
        Me.buttonLoadImageFile.UseVisualStyleBackColor = True
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer2.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.CFviImageView1)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.listViewResult)
        Me.SplitContainer2.Size = New System.Drawing.Size(629, 760)
        Me.SplitContainer2.SplitterDistance = 600
        Me.SplitContainer2.TabIndex = 1
        '
        'listViewResult
        '
        Me.listViewResult.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.listViewResult.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.columnHeader_Time, Me.columnHeader_No, Me.columnHeader_X, Me.columnHeader_Y, Me.columnHeader_Score})
        Me.listViewResult.FullRowSelect = True
        Me.listViewResult.GridLines = True
        Me.listViewResult.HoverSelection = True
        Me.listViewResult.Location = New System.Drawing.Point(4, 3)
        Me.listViewResult.Name = "listViewResult"
        Me.listViewResult.Size = New System.Drawing.Size(622, 153)
        Me.listViewResult.TabIndex = 3
        Me.listViewResult.UseCompatibleStateImageBehavior = False
        Me.listViewResult.View = System.Windows.Forms.View.Details
        '
        'columnHeader_Time
        '
        Me.columnHeader_Time.Text = "Time(ms)"
        Me.columnHeader_Time.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.columnHeader_Time.Width = 65
        '
        'columnHeader_No
        '
        Me.columnHeader_No.Text = "No"
        Me.columnHeader_No.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.columnHeader_No.Width = 50
        '
        'columnHeader_X
        '
        Me.columnHeader_X.Text = "X"
        Me.columnHeader_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.columnHeader_X.Width = 50
        '
        'columnHeader_Y
        '
        Me.columnHeader_Y.Text = "Y"
        Me.columnHeader_Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.columnHeader_Y.Width = 50
        '
        'columnHeader_Score
        '
        Me.columnHeader_Score.Text = "Score"
        Me.columnHeader_Score.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.columnHeader_Score.Width = 65
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ComboBoxExecuteOption
        '
        Me.ComboBoxExecuteOption.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxExecuteOption.FormattingEnabled = True
        Me.ComboBoxExecuteOption.Location = New System.Drawing.Point(124, 326)
        Me.ComboBoxExecuteOption.Name = "ComboBoxExecuteOption"
        Me.ComboBoxExecuteOption.Size = New System.Drawing.Size(121, 20)
        Me.ComboBoxExecuteOption.TabIndex = 69
        '
        'label6
        '
        Me.label6.AutoSize = True
        Me.label6.Location = New System.Drawing.Point(12, 329)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(78, 12)
        Me.label6.TabIndex = 68
        Me.label6.Text = "実行オプション："
        '
        'Form_GS2_SAMPLE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(927, 766)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "Form_GS2_SAMPLE"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GS2 Sample"
        Me.GroupBox3.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.groupBoxPattern.ResumeLayout(False)
        Me.TabControlParam.ResumeLayout(False)
        Me.TabPageBoard.ResumeLayout(False)
        Me.TabPageBoard.PerformLayout()
        CType(Me.NumericUpDownExposure, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPageParam.ResumeLayout(False)
        Me.tabPageParam.PerformLayout()
        CType(Me.NumericUpDownLastUnit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownFirstUnit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericUpDownPitchY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericUpDownPitchX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericUpDownComplexity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericUpDownThresholdFinal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericUpDownThresholdMid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericUpDownCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CFviImageView1 As FVIL.Forms.CFviImageView
    Friend WithEvents TextBoxTime As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonGrabOne As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonMinus As System.Windows.Forms.Button
    Friend WithEvents ButtonPlus As System.Windows.Forms.Button
    Friend WithEvents ButtonFit As System.Windows.Forms.Button
    Friend WithEvents ButtonMag1 As System.Windows.Forms.Button
    Friend WithEvents CheckBoxAscope As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonSaveImage As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownExposure As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxTrigger As System.Windows.Forms.ComboBox
    Friend WithEvents buttonLoadImageFile As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TabControlParam As System.Windows.Forms.TabControl
    Friend WithEvents TabPageBoard As System.Windows.Forms.TabPage
    Friend WithEvents tabPageParam As System.Windows.Forms.TabPage
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents buttonRegion As System.Windows.Forms.Button
    Private WithEvents buttonMatching As System.Windows.Forms.Button
    Private WithEvents groupBoxPattern As System.Windows.Forms.GroupBox
    Private WithEvents buttonDisplayMask As System.Windows.Forms.Button
    Private WithEvents buttonDisplayPattern As System.Windows.Forms.Button
    Private WithEvents buttonSavePattern As System.Windows.Forms.Button
    Private WithEvents buttonLoadPattern As System.Windows.Forms.Button
    Private WithEvents buttonSetPattern As System.Windows.Forms.Button
    Private WithEvents listViewResult As System.Windows.Forms.ListView
    Private WithEvents columnHeader_Time As System.Windows.Forms.ColumnHeader
    Private WithEvents columnHeader_No As System.Windows.Forms.ColumnHeader
    Private WithEvents columnHeader_X As System.Windows.Forms.ColumnHeader
    Private WithEvents columnHeader_Y As System.Windows.Forms.ColumnHeader
    Private WithEvents columnHeader_Score As System.Windows.Forms.ColumnHeader
    Private WithEvents numericUpDownPitchY As System.Windows.Forms.NumericUpDown
    Private WithEvents label7 As System.Windows.Forms.Label
    Private WithEvents numericUpDownPitchX As System.Windows.Forms.NumericUpDown
    Private WithEvents label5 As System.Windows.Forms.Label
    Private WithEvents numericUpDownComplexity As System.Windows.Forms.NumericUpDown
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents checkEdgeDetect As System.Windows.Forms.CheckBox
    Private WithEvents label36 As System.Windows.Forms.Label
    Private WithEvents numericUpDownThresholdFinal As System.Windows.Forms.NumericUpDown
    Private WithEvents numericUpDownThresholdMid As System.Windows.Forms.NumericUpDown
    Private WithEvents ComboBoxPrecision As System.Windows.Forms.ComboBox
    Private WithEvents numericUpDownCount As System.Windows.Forms.NumericUpDown
    Private WithEvents label15 As System.Windows.Forms.Label
    Private WithEvents label14 As System.Windows.Forms.Label
    Private WithEvents label8 As System.Windows.Forms.Label
    Private WithEvents label4 As System.Windows.Forms.Label
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents label17 As System.Windows.Forms.Label
    Private WithEvents label13 As System.Windows.Forms.Label
    Private WithEvents label12 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownFirstUnit As System.Windows.Forms.NumericUpDown
    Friend WithEvents ComboBoxReverseMode As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDownLastUnit As System.Windows.Forms.NumericUpDown
    Friend WithEvents ComboBoxSubpxl As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxFilter As System.Windows.Forms.ComboBox
    Private WithEvents ComboBoxExecuteOption As System.Windows.Forms.ComboBox
    Private WithEvents label6 As System.Windows.Forms.Label

End Class
