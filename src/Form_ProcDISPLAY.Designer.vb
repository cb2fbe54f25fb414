<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_ProcDISPLAY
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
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
        Me.splitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.buttonExec = New System.Windows.Forms.Button()
        Me.cFviImageView1 = New FVIL.Forms.CFviImageView()
        Me.splitContainer1.Panel1.SuspendLayout
        Me.splitContainer1.Panel2.SuspendLayout
        Me.splitContainer1.SuspendLayout
        Me.SuspendLayout
        '
        'splitContainer1
        '
        Me.splitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.splitContainer1.Name = "splitContainer1"
        Me.splitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splitContainer1.Panel1
        '
        Me.splitContainer1.Panel1.Controls.Add(Me.buttonExec)
        '
        'splitContainer1.Panel2
        '
        Me.splitContainer1.Panel2.Controls.Add(Me.cFviImageView1)
        Me.splitContainer1.Size = New System.Drawing.Size(722, 626)
        Me.splitContainer1.SplitterDistance = 64
        Me.splitContainer1.TabIndex = 1
        '
        'buttonExec
        '
        Me.buttonExec.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.buttonExec.Location = New System.Drawing.Point(575, 12)
        Me.buttonExec.Name = "buttonExec"
        Me.buttonExec.Size = New System.Drawing.Size(135, 35)
        Me.buttonExec.TabIndex = 0
        Me.buttonExec.Text = "設定"
        Me.buttonExec.UseVisualStyleBackColor = true
        '
        'cFviImageView1
        '
        Me.cFviImageView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        CFviDisplay1.AllocateOption = CType(0,Short)
        CFviDisplay1.BackBufferMode = FVIL.GDI.BackBufferMode.none
        CFviDisplay1.BackBufferSize = New System.Drawing.Size(0, 0)
        CFviGdiBrush1.AllocateOption = CType(0,Short)
        CFviGdiBrush1.Color = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
        CFviGdiBrush1.DenyDisposeBody = true
        CFviGdiBrush1.ErrorCode = 0
        CFviGdiBrush1.Hatch = FVIL.GDI.HatchStyle.SolidLine
        CFviGdiBrush1.Style = FVIL.GDI.BrushStyle.Solid
        CFviDisplay1.Background = CFviGdiBrush1
        CFviDisplay1.BkColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        CFviDisplay1.BkMode = CType(2, FVIL.GDI.BkMode)
        CFviDisplay1.DenyDisposeBody = false
        CFviDisplay1.DisplayChannel = 0
        CFviDisplay1.DisplayRect = New System.Drawing.Rectangle(0, 0, 716, 552)
        CFviDisplay1.ErrorCode = 0
        CFviDisplay1.EssentialMaskColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(0,Byte),Integer))
        CFviDisplay1.EssentialMaskEnable = false
        CFviDisplay1.HalftoneMode = false
        CFviDisplay1.ImageSize = New System.Drawing.Size(640, 480)
        CFviDisplay1.Magnification = 1.0R
        CFviDisplay1.MaskAlpha = CType(127,Byte)
        CFviDisplay1.MaskColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
        CFviDisplay1.MaskEnable = false
        CFviDrawAscope1.Active = false
        CFviDrawAscope1.AllocateOption = CType(0,Short)
        CFviDrawAscope1.DenyDisposeBody = false
        CFviDrawAscope1.Enable = false
        CFviDrawAscope1.ErrorCode = 0
        CFviDrawAscope1.Scaling = false
        CFviDrawAscope1.ScalingMode = FVIL.GDI.ScalingMode.DisplayScale
        CFviDisplay1.OverlayAscope = CFviDrawAscope1
        CFviDrawGrid1.Active = false
        CFviDrawGrid1.AllocateOption = CType(0,Short)
        CFviDrawGrid1.DenyDisposeBody = false
        CFviDrawGrid1.Enable = false
        CFviDrawGrid1.ErrorCode = 0
        CFviDrawGrid1.Scaling = false
        CFviDrawGrid1.ScalingMode = FVIL.GDI.ScalingMode.fix
        CFviDisplay1.OverlayGrid = CFviDrawGrid1
        CFviDrawPatternModify1.Active = false
        CFviDrawPatternModify1.AllocateOption = CType(0,Short)
        CFviDrawPatternModify1.ColorEssential = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(0,Byte),Integer))
        CFviDrawPatternModify1.ColorMask = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
        CFviDrawPatternModify1.DenyDisposeBody = false
        CFviDrawPatternModify1.Enable = false
        CFviDrawPatternModify1.ErrorCode = 0
        CFviDrawPatternModify1.MaskBit = FVIL.Data.Pattern.MaskBit.auto
        CFviDrawPatternModify1.MaskCursorMode = FVIL.GDI.MaskCursorMode.DRAG
        CFviDrawPatternModify1.MaskCursorSize = New System.Drawing.Size(1, 1)
        CFviDrawPatternModify1.Scaling = true
        CFviDrawPatternModify1.ScalingMode = FVIL.GDI.ScalingMode.fix
        CFviDisplay1.OverlayPatternModify = CFviDrawPatternModify1
        CFviDrawPatternRegist1.Active = false
        CFviDrawPatternRegist1.AllocateOption = CType(0,Short)
        CFviGdiPoint1.AllocateOption = CType(0,Short)
        CFviGdiPoint1.BkColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
        CFviGdiPoint1.BkMode = CType(1, FVIL.GDI.BkMode)
        CFviGdiBrush2.AllocateOption = CType(0,Short)
        CFviGdiBrush2.Color = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
        CFviGdiBrush2.DenyDisposeBody = true
        CFviGdiBrush2.ErrorCode = 0
        CFviGdiBrush2.Hatch = FVIL.GDI.HatchStyle.SolidLine
        CFviGdiBrush2.Style = FVIL.GDI.BrushStyle.Solid
        CFviGdiPoint1.Brush = CFviGdiBrush2
        CFviGdiPoint1.DenyDisposeBody = false
        CFviGdiPoint1.Enable = true
        CFviGdiPoint1.ErrorCode = 0
        CFviGdiPen1.AllocateOption = CType(0,Short)
        CFviGdiPen1.Color = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
        CFviGdiPen1.DenyDisposeBody = true
        CFviGdiPen1.ErrorCode = 0
        CFviGdiPen1.Style = FVIL.GDI.PenStyle.Solid
        CFviGdiPen1.Width = CType(1,UInteger)
        CFviGdiPoint1.Pen = CFviGdiPen1
        CFviGdiPoint1.Select = false
        CFviGdiPoint1.Size = New System.Drawing.Size(10, 10)
        CFviGdiPoint1.Style = FVIL.GDI.FigureStyle.fill
        CFviGdiPoint1.X = 10.0R
        CFviGdiPoint1.Y = 10.0R
        CFviDrawPatternRegist1.CenterMark = CFviGdiPoint1
        CFviDrawPatternRegist1.DenyDisposeBody = false
        CFviDrawPatternRegist1.Enable = false
        CFviDrawPatternRegist1.ErrorCode = 0
        CFviGdiRectangle1.AllocateOption = CType(0,Short)
        CFviGdiRectangle1.BkColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
        CFviGdiRectangle1.BkMode = CType(1, FVIL.GDI.BkMode)
        CFviGdiRectangle1.Bottom = 100.0R
        CFviGdiBrush3.AllocateOption = CType(0,Short)
        CFviGdiBrush3.Color = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
        CFviGdiBrush3.DenyDisposeBody = true
        CFviGdiBrush3.ErrorCode = 0
        CFviGdiBrush3.Hatch = FVIL.GDI.HatchStyle.SolidLine
        CFviGdiBrush3.Style = FVIL.GDI.BrushStyle.Solid
        CFviGdiRectangle1.Brush = CFviGdiBrush3
        CFviGdiRectangle1.DenyDisposeBody = false
        CFviGdiRectangle1.Enable = true
        CFviGdiRectangle1.ErrorCode = 0
        CFviGdiRectangle1.FillAlpha = CType(63,Byte)
        CFviGdiRectangle1.FillColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(0,Byte),Integer))
        CFviGdiRectangle1.FillEnable = true
        CFviGdiRectangle1.Left = 10.0R
        CFviGdiPen2.AllocateOption = CType(0,Short)
        CFviGdiPen2.Color = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(0,Byte),Integer))
        CFviGdiPen2.DenyDisposeBody = true
        CFviGdiPen2.ErrorCode = 0
        CFviGdiPen2.Style = FVIL.GDI.PenStyle.Solid
        CFviGdiPen2.Width = CType(1,UInteger)
        CFviGdiRectangle1.Pen = CFviGdiPen2
        CFviGdiRectangle1.Right = 100.0R
        CFviGdiRectangle1.RoundSize = New System.Drawing.Size(0, 0)
        CFviGdiRectangle1.Select = false
        CFviGdiRectangle1.Top = 10.0R
        CFviDrawPatternRegist1.RegistRect = CFviGdiRectangle1
        CFviDrawPatternRegist1.Scaling = true
        CFviDrawPatternRegist1.ScalingMode = FVIL.GDI.ScalingMode.DisplayScale
        CFviDisplay1.OverlayPatternRegist = CFviDrawPatternRegist1
        CFviDrawProcarea1.Active = false
        CFviDrawProcarea1.AllocateOption = CType(0,Short)
        CFviDrawProcarea1.DenyDisposeBody = false
        CFviDrawProcarea1.Enable = false
        CFviDrawProcarea1.ErrorCode = 0
        CFviDrawProcarea1.Scaling = false
        CFviDrawProcarea1.ScalingMode = FVIL.GDI.ScalingMode.fix
        CFviDisplay1.OverlayProcarea = CFviDrawProcarea1
        CFviDisplay1.PixelMode = FVIL.PixelMode.PIXEL_INPUT
        Me.cFviImageView1.Display = CFviDisplay1
        Me.cFviImageView1.EnableMouseGrip = false
        Me.cFviImageView1.EnableScrollBar = true
        Me.cFviImageView1.FocusMode = FVIL.Forms.FocusMode.InRange
        Me.cFviImageView1.Image = Nothing
        Me.cFviImageView1.Location = New System.Drawing.Point(3, 3)
        Me.cFviImageView1.Name = "cFviImageView1"
        Me.cFviImageView1.Size = New System.Drawing.Size(716, 552)
        Me.cFviImageView1.TabIndex = 0
        '
        'Form_ProcDISPLAY
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 12!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(722, 626)
        Me.Controls.Add(Me.splitContainer1)
        Me.Name = "Form_ProcDISPLAY"
        Me.Text = "Form_ProcDISPLAY"
        Me.splitContainer1.Panel1.ResumeLayout(false)
        Me.splitContainer1.Panel2.ResumeLayout(false)
        Me.splitContainer1.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub

    Private WithEvents splitContainer1 As Windows.Forms.SplitContainer
    Private WithEvents buttonExec As Windows.Forms.Button
    Private WithEvents cFviImageView1 As FVIL.Forms.CFviImageView
End Class
