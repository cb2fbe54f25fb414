' Shows a pattern in an image view and, in mask mode, lets the user paint or erase its mask with a
' square cursor at a chosen zoom. The caller must call Set_pattern before the form loads, because
' Load clones that pattern into a working copy and shows the copy in the view. Mode_Pattern gives
' a view-only layout and Mode_Mask an editing one. Edits touch only the copy: OK copies it back
' into the caller's pattern, while Cancel just closes.
Imports FVIL

Public Class Form_PTNDISPLAY

    ''' <summary>
    ''' Pattern supplied by the caller; its contents change only when OK is pressed.
    ''' </summary>
    Private m_pattern_org As Data.CFviPattern
    ''' <summary>
    ''' Working clone that the view displays and the mask tools modify.
    ''' </summary>
    Private m_pattern_temp As Data.CFviPattern

    Private Sub Form_PTNDISPLAY_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.comboBoxPatternMag.Items.Clear()
        Me.comboBoxPatternMag.Items.Add("1")
        Me.comboBoxPatternMag.Items.Add("2")
        Me.comboBoxPatternMag.Items.Add("4")
        ' Setting the index raises SelectedIndexChanged, so the view starts at magnification 1.
        Me.comboBoxPatternMag.SelectedIndex = 0

        Me.comboBoxCursorSize.Items.Clear()
        Me.comboBoxCursorSize.Items.Add("1")
        Me.comboBoxCursorSize.Items.Add("3")
        Me.comboBoxCursorSize.Items.Add("5")
        Me.comboBoxCursorSize.Items.Add("7")
        Me.comboBoxCursorSize.Items.Add("11")
        Me.comboBoxCursorSize.SelectedIndex = 0
        ' Throws NullReferenceException if Set_pattern was not called first, since m_pattern_org
        ' is still Nothing.
        m_pattern_temp = DirectCast(m_pattern_org.Clone, Data.CFviPattern)


        cFviImageView1.Image = m_pattern_temp
        cFviImageView1.Refresh()

    End Sub

    Public Sub Set_pattern(ByVal param As Data.CFviPattern)
        m_pattern_org = param
    End Sub

    Public Sub Mode_Pattern()
        Me.button_OK.Visible = False
        ' In view-only mode OK is hidden, so this relabelled button is the only way out.
        Me.button_Cancel.Text = "戻る"
        Me.groupBoxPenForm.Visible = False

    End Sub

    Public Sub Mode_Mask()

        Me.button_OK.Visible = True
        Me.button_Cancel.Text = "Cancel"
        Me.groupBoxPenForm.Visible = True

        cFviImageView1.Display.MaskEnable = True

        ' Activates the overlay on the mask bit, so strokes in the view edit the mask of
        ' m_pattern_temp.
        cFviImageView1.Display.OverlayPatternModify.Active = True
        cFviImageView1.Display.OverlayPatternModify.MaskBit = Data.Pattern.MaskBit.BitMask

    End Sub


    Private Sub comboBoxPatternMag_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboBoxPatternMag.SelectedIndexChanged
        ' Index follows the item order added in Load, so 0, 1 and 2 map to 1, 2 and 4. Case Else
        ' covers -1 when nothing is selected.
        Select Case comboBoxPatternMag.SelectedIndex
            Case 0
                cFviImageView1.Display.Magnification = 1
            Case 1
                cFviImageView1.Display.Magnification = 2
            Case 2
                cFviImageView1.Display.Magnification = 4
            Case Else
                cFviImageView1.Display.Magnification = 1
        End Select

        cFviImageView1.Refresh()

    End Sub


    Private Sub radioButtonModePen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioButtonModePen.CheckedChanged
        cFviImageView1.Display.OverlayPatternModify.MaskCursorMode = GDI.MaskCursorMode.Boundary
    End Sub

    Private Sub radioButtonModeEraser_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioButtonModeEraser.CheckedChanged
        cFviImageView1.Display.OverlayPatternModify.MaskCursorMode = GDI.MaskCursorMode.Eraser
    End Sub

    Private Sub comboBoxCursorSize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboBoxCursorSize.SelectedIndexChanged
        ' Maps the index to a square cursor side; for example, index 4 gives 11×11 pixels.
        Select Case comboBoxCursorSize.SelectedIndex
            Case 0
                cFviImageView1.Display.OverlayPatternModify.MaskCursorSize = New System.Drawing.Size(1, 1)
            Case 1
                cFviImageView1.Display.OverlayPatternModify.MaskCursorSize = New System.Drawing.Size(3, 3)
            Case 2
                cFviImageView1.Display.OverlayPatternModify.MaskCursorSize = New System.Drawing.Size(5, 5)
            Case 3
                cFviImageView1.Display.OverlayPatternModify.MaskCursorSize = New System.Drawing.Size(7, 7)
            Case 4
                cFviImageView1.Display.OverlayPatternModify.MaskCursorSize = New System.Drawing.Size(11, 11)
            Case Else
                cFviImageView1.Display.OverlayPatternModify.MaskCursorSize = New System.Drawing.Size(1, 1)
        End Select
    End Sub

    Private Sub button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button_OK.Click
        ' Writes the edits into the caller's object, so the caller sees them through its own
        ' reference.
        m_pattern_org.CopyFrom(m_pattern_temp)
        Me.Close()
    End Sub

    Private Sub button_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button_Cancel.Click
        Me.Close()
    End Sub
End Class
