<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_PTNDISPLAY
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
        Dim CFviDisplay1 As FVIL.GDI.CFviDisplay = New FVIL.GDI.CFviDisplay()
        Dim CFviGdiBrush1 As FVIL.GDI.CFviGdiBrush = New FVIL.GDI.CFviGdiBrush()
        Dim CFviDrawAscope1 As FVIL.GDI.CFviDrawAscope = New FVIL.GDI.CFviDrawAscope()
        Dim CFviDrawGrid1 As FVIL.GDI.CFviDrawGrid = New FVIL.GDI.CFviDrawGrid()
        Dim CFviDrawPatternModify1 As FVIL.GDI.CFviDrawPatternModify = New FVIL.GDI.CFviDrawPatternModify()
        Dim CFviDrawPatternRegist1 As FVIL.GDI.CFviDrawPatternRegist = New FVIL.GDI.CFviDrawPatternRegist()
        Dim CFviGdiPoint1 As FVIL.GDI.CFviGdiPoint = New FVIL.GDI.CFviGdiPoint()
        Dim CFviGdiBrush2 As FVIL.GDI.CFviGdiBrush = New FVIL.GDI.CFviGdiBrush()
        Dim CFviGdiPen1 As FVIL.GDI.CFviGdiPen = New FVIL.GDI.CFviGdiPen()
        Dim CFviGdiRectangle1 As FVIL.GDI.CFviGdiRectangle = New FVIL.GDI.CFviGdiRectangle()
        Dim CFviGdiBrush3 As FVIL.GDI.CFviGdiBrush = New FVIL.GDI.CFviGdiBrush()
        Dim CFviGdiPen2 As FVIL.GDI.CFviGdiPen = New FVIL.GDI.CFviGdiPen()
        Dim CFviDrawProcarea1 As FVIL.GDI.CFviDrawProcarea = New FVIL.GDI.CFviDrawProcarea()
        Me.comboBoxCursorSize = New System.Windows.Forms.ComboBox()
        Me.comboBoxPatternMag = New System.Windows.Forms.ComboBox()
        Me.label1 = New System.Windows.Forms.Label()
        Me.radioButtonModeEraser = New System.Windows.Forms.RadioButton()
        Me.radioButtonModePen = New System.Windows.Forms.RadioButton()
        Me.cFviImageView1 = New FVIL.Forms.CFviImageView()
        Me.groupBoxPenForm = New System.Windows.Forms.GroupBox()
        Me.button_Cancel = New System.Windows.Forms.Button()
        Me.splitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.button_OK = New System.Windows.Forms.Button()
        Me.groupBoxPenForm.SuspendLayout()
        Me.splitContainer1.Panel1.SuspendLayout()
        Me.splitContainer1.Panel2.SuspendLayout()
        Me.splitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'comboBoxCursorSize
        '
        Me.comboBoxCursorSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBoxCursorSize.FormattingEnabled = True
        Me.comboBoxCursorSize.Location = New System.Drawing.Point(15, 67)
        Me.comboBoxCursorSize.Name = "comboBoxCursorSize"
        Me.comboBoxCursorSize.Size = New System.Drawing.Size(70, 20)
        Me.comboBoxCursorSize.TabIndex = 2
        '
        'comboBoxPatternMag
        '
        Me.comboBoxPatternMag.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBoxPatternMag.FormattingEnabled = True
        Me.comboBoxPatternMag.Location = New System.Drawing.Point(12, 32)
        Me.comboBoxPatternMag.Name = "comboBoxPatternMag"
        Me.comboBoxPatternMag.Size = New System.Drawing.Size(90, 20)
        Me.comboBoxPatternMag.TabIndex = 6
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(10, 13)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(80, 12)
        Me.label1.TabIndex = 5
        Me.label1.Text = "パタン表示倍率"
        '
        'radioButtonModeEraser
        '
        Me.radioButtonModeEraser.AutoSize = True
        Me.radioButtonModeEraser.Location = New System.Drawing.Point(15, 45)
        Me.radioButtonModeEraser.Name = "radioButtonModeEraser"
        Me.radioButtonModeEraser.Size = New System.Drawing.Size(63, 16)
        Me.radioButtonModeEraser.TabIndex = 1
        Me.radioButtonModeEraser.Text = "消しゴム"
        Me.radioButtonModeEraser.UseVisualStyleBackColor = True
        '
        'radioButtonModePen
        '
        Me.radioButtonModePen.AutoSize = True
        Me.radioButtonModePen.Checked = True
        Me.radioButtonModePen.Location = New System.Drawing.Point(15, 23)
        Me.radioButtonModePen.Name = "radioButtonModePen"
        Me.radioButtonModePen.Size = New System.Drawing.Size(42, 16)
        Me.radioButtonModePen.TabIndex = 0
        Me.radioButtonModePen.TabStop = True
        Me.radioButtonModePen.Text = "ペン"
        Me.radioButtonModePen.UseVisualStyleBackColor = True
        '
        'cFviImageView1
        '
        Me.cFviImageView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        CFviDisplay1.AllocateOption = CType(0, Short)
        CFviDisplay1.BackBufferMode = FVIL.GDI.BackBufferMode.Disable
        CFviDisplay1.BackBufferSize = New System.Drawing.Size(0, 0)
        CFviGdiBrush1.AllocateOption = CType(0, Short)
        CFviGdiBrush1.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        CFviGdiBrush1.DenyDisposeBody = True
        CFviGdiBrush1.ErrorCode = 0
        CFviGdiBrush1.Hatch = FVIL.GDI.HatchStyle.Horizontal
        CFviGdiBrush1.Style = FVIL.GDI.BrushStyle.Solid
        CFviDisplay1.Background = CFviGdiBrush1
        CFviDisplay1.BkColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        CFviDisplay1.BkMode = FVIL.GDI.BkMode.Transparent
        CFviDisplay1.DenyDisposeBody = False
        CFviDisplay1.DisplayChannel = 0
        CFviDisplay1.DisplayRect = New System.Drawing.Rectangle(0, 0, 380, 380)
        CFviDisplay1.ErrorCode = 0
        CFviDisplay1.EssentialMaskColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        CFviDisplay1.EssentialMaskEnable = False
        CFviDisplay1.HalftoneMode = False
        CFviDisplay1.ImageSize = New System.Drawing.Size(640, 480)
        CFviDisplay1.Magnification = 1.0R
        CFviDisplay1.MaskAlpha = CType(127, Byte)
        CFviDisplay1.MaskColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        CFviDisplay1.MaskEnable = False
        CFviDrawAscope1.Active = False
        CFviDrawAscope1.AllocateOption = CType(0, Short)
        CFviDrawAscope1.DenyDisposeBody = False
        CFviDrawAscope1.Enable = False
        CFviDrawAscope1.ErrorCode = 0
        CFviDrawAscope1.Scaling = False
        CFviDrawAscope1.ScalingMode = FVIL.GDI.ScalingMode.Bilinear
        CFviDisplay1.OverlayAscope = CFviDrawAscope1
        CFviDrawGrid1.Active = False
        CFviDrawGrid1.AllocateOption = CType(0, Short)
        CFviDrawGrid1.DenyDisposeBody = False
        CFviDrawGrid1.Enable = False
        CFviDrawGrid1.ErrorCode = 0
        CFviDrawGrid1.Scaling = False
        CFviDrawGrid1.ScalingMode = FVIL.GDI.ScalingMode.Nearest
        CFviDisplay1.OverlayGrid = CFviDrawGrid1
        CFviDrawPatternModify1.Active = False
        CFviDrawPatternModify1.AllocateOption = CType(0, Short)
        CFviDrawPatternModify1.ColorEssential = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        CFviDrawPatternModify1.ColorMask = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        CFviDrawPatternModify1.DenyDisposeBody = False
        CFviDrawPatternModify1.Enable = False
        CFviDrawPatternModify1.ErrorCode = 0
        CFviDrawPatternModify1.MaskBit = FVIL.Data.Pattern.MaskBit.BitMask
        CFviDrawPatternModify1.MaskCursorMode = FVIL.GDI.MaskCursorMode.Boundary
        CFviDrawPatternModify1.MaskCursorSize = New System.Drawing.Size(1, 1)
        CFviDrawPatternModify1.Scaling = True
        CFviDrawPatternModify1.ScalingMode = FVIL.GDI.ScalingMode.Nearest
        CFviDisplay1.OverlayPatternModify = CFviDrawPatternModify1
        CFviDrawPatternRegist1.Active = False
        CFviDrawPatternRegist1.AllocateOption = CType(0, Short)
        CFviGdiPoint1.AllocateOption = CType(0, Short)
        CFviGdiPoint1.BkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        CFviGdiPoint1.BkMode = FVIL.GDI.BkMode.Opaque
        CFviGdiBrush2.AllocateOption = CType(0, Short)
        CFviGdiBrush2.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        CFviGdiBrush2.DenyDisposeBody = True
        CFviGdiBrush2.ErrorCode = 0
        CFviGdiBrush2.Hatch = FVIL.GDI.HatchStyle.Horizontal
        CFviGdiBrush2.Style = FVIL.GDI.BrushStyle.Solid
        CFviGdiPoint1.Brush = CFviGdiBrush2
        CFviGdiPoint1.DenyDisposeBody = False
        CFviGdiPoint1.Enable = True
        CFviGdiPoint1.ErrorCode = 0
        CFviGdiPen1.AllocateOption = CType(0, Short)
        CFviGdiPen1.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        CFviGdiPen1.DenyDisposeBody = True
        CFviGdiPen1.ErrorCode = 0
        CFviGdiPen1.Style = FVIL.GDI.PenStyle.Solid
        CFviGdiPen1.Width = CType(1UI, UInteger)
        CFviGdiPoint1.Pen = CFviGdiPen1
        CFviGdiPoint1.Select = False
        CFviGdiPoint1.Size = New System.Drawing.Size(10, 10)
        CFviGdiPoint1.Style = FVIL.GDI.FigureStyle.Line
        CFviGdiPoint1.X = 10.0R
        CFviGdiPoint1.Y = 10.0R
        CFviDrawPatternRegist1.CenterMark = CFviGdiPoint1
        CFviDrawPatternRegist1.DenyDisposeBody = False
        CFviDrawPatternRegist1.Enable = False
        CFviDrawPatternRegist1.ErrorCode = 0
        CFviGdiRectangle1.AllocateOption = CType(0, Short)
        CFviGdiRectangle1.BkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        CFviGdiRectangle1.BkMode = FVIL.GDI.BkMode.Opaque
        CFviGdiRectangle1.Bottom = 100.0R
        CFviGdiBrush3.AllocateOption = CType(0, Short)
        CFviGdiBrush3.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        CFviGdiBrush3.DenyDisposeBody = True
        CFviGdiBrush3.ErrorCode = 0
        CFviGdiBrush3.Hatch = FVIL.GDI.HatchStyle.Horizontal
        CFviGdiBrush3.Style = FVIL.GDI.BrushStyle.Solid
        CFviGdiRectangle1.Brush = CFviGdiBrush3
        CFviGdiRectangle1.DenyDisposeBody = False
        CFviGdiRectangle1.Enable = True
        CFviGdiRectangle1.ErrorCode = 0
        CFviGdiRectangle1.FillAlpha = CType(63, Byte)
        CFviGdiRectangle1.FillColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        CFviGdiRectangle1.FillEnable = True
        CFviGdiRectangle1.Left = 10.0R
        CFviGdiPen2.AllocateOption = CType(0, Short)
        CFviGdiPen2.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        CFviGdiPen2.DenyDisposeBody = True
        CFviGdiPen2.ErrorCode = 0
        CFviGdiPen2.Style = FVIL.GDI.PenStyle.Solid
        CFviGdiPen2.Width = CType(1UI, UInteger)
        CFviGdiRectangle1.Pen = CFviGdiPen2
        CFviGdiRectangle1.Right = 100.0R
        CFviGdiRectangle1.RoundSize = New System.Drawing.Size(0, 0)
        CFviGdiRectangle1.Select = False
        CFviGdiRectangle1.Top = 10.0R
        CFviDrawPatternRegist1.RegistRect = CFviGdiRectangle1
        CFviDrawPatternRegist1.Scaling = True
        CFviDrawPatternRegist1.ScalingMode = FVIL.GDI.ScalingMode.Bilinear
        CFviDisplay1.OverlayPatternRegist = CFviDrawPatternRegist1
        CFviDrawProcarea1.Active = False
        CFviDrawProcarea1.AllocateOption = CType(0, Short)
        CFviDrawProcarea1.DenyDisposeBody = False
        CFviDrawProcarea1.Enable = False
        CFviDrawProcarea1.ErrorCode = 0
        CFviDrawProcarea1.Scaling = False
        CFviDrawProcarea1.ScalingMode = FVIL.GDI.ScalingMode.Nearest
        CFviDisplay1.OverlayProcarea = CFviDrawProcarea1
        CFviDisplay1.PixelMode = FVIL.PixelMode.Compatible
        Me.cFviImageView1.Display = CFviDisplay1
        Me.cFviImageView1.EnableMouseGrip = False
        Me.cFviImageView1.EnableScrollBar = True
        Me.cFviImageView1.FocusMode = FVIL.Forms.FocusMode.Blinking
        Me.cFviImageView1.Image = Nothing
        Me.cFviImageView1.Location = New System.Drawing.Point(3, 3)
        Me.cFviImageView1.Name = "cFviImageView1"
        Me.cFviImageView1.Size = New System.Drawing.Size(380, 380)
        Me.cFviImageView1.TabIndex = 0
        '
        'groupBoxPenForm
        '
        Me.groupBoxPenForm.Controls.Add(Me.comboBoxCursorSize)
        Me.groupBoxPenForm.Controls.Add(Me.radioButtonModeEraser)
        Me.groupBoxPenForm.Controls.Add(Me.radioButtonModePen)
        Me.groupBoxPenForm.Location = New System.Drawing.Point(12, 68)
        Me.groupBoxPenForm.Name = "groupBoxPenForm"
        Me.groupBoxPenForm.Size = New System.Drawing.Size(102, 95)
        Me.groupBoxPenForm.TabIndex = 4
        Me.groupBoxPenForm.TabStop = False
        Me.groupBoxPenForm.Text = "ペン形状"
        '
        'button_Cancel
        '
        Me.button_Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.button_Cancel.Location = New System.Drawing.Point(22, 353)
        Me.button_Cancel.Name = "button_Cancel"
        Me.button_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.button_Cancel.TabIndex = 3
        Me.button_Cancel.Text = "Cancel"
        Me.button_Cancel.UseVisualStyleBackColor = True
        '
        'splitContainer1
        '
        Me.splitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.splitContainer1.Location = New System.Drawing.Point(1, 1)
        Me.splitContainer1.Name = "splitContainer1"
        '
        'splitContainer1.Panel1
        '
        Me.splitContainer1.Panel1.Controls.Add(Me.comboBoxPatternMag)
        Me.splitContainer1.Panel1.Controls.Add(Me.label1)
        Me.splitContainer1.Panel1.Controls.Add(Me.groupBoxPenForm)
        Me.splitContainer1.Panel1.Controls.Add(Me.button_Cancel)
        Me.splitContainer1.Panel1.Controls.Add(Me.button_OK)
        '
        'splitContainer1.Panel2
        '
        Me.splitContainer1.Panel2.Controls.Add(Me.cFviImageView1)
        Me.splitContainer1.Size = New System.Drawing.Size(515, 386)
        Me.splitContainer1.SplitterDistance = 125
        Me.splitContainer1.TabIndex = 3
        '
        'button_OK
        '
        Me.button_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.button_OK.Location = New System.Drawing.Point(22, 319)
        Me.button_OK.Name = "button_OK"
        Me.button_OK.Size = New System.Drawing.Size(75, 23)
        Me.button_OK.TabIndex = 2
        Me.button_OK.Text = "OK"
        Me.button_OK.UseVisualStyleBackColor = True
        Me.button_OK.Visible = False
        '
        'Form_PTNDISPLAY
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(516, 388)
        Me.Controls.Add(Me.splitContainer1)
        Me.Name = "Form_PTNDISPLAY"
        Me.Text = "Form_PTNDISPLAY"
        Me.groupBoxPenForm.ResumeLayout(False)
        Me.groupBoxPenForm.PerformLayout()
        Me.splitContainer1.Panel1.ResumeLayout(False)
        Me.splitContainer1.Panel1.PerformLayout()
        Me.splitContainer1.Panel2.ResumeLayout(False)
        Me.splitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents comboBoxCursorSize As System.Windows.Forms.ComboBox
    Private WithEvents comboBoxPatternMag As System.Windows.Forms.ComboBox
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents radioButtonModeEraser As System.Windows.Forms.RadioButton
    Private WithEvents radioButtonModePen As System.Windows.Forms.RadioButton
    Private WithEvents cFviImageView1 As FVIL.Forms.CFviImageView
    Private WithEvents groupBoxPenForm As System.Windows.Forms.GroupBox
    Private WithEvents button_Cancel As System.Windows.Forms.Button
    Private WithEvents splitContainer1 As System.Windows.Forms.SplitContainer
    Private WithEvents button_OK As System.Windows.Forms.Button
End Class
