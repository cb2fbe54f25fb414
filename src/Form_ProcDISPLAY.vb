' Shows a clone of the caller's image and, depending on the mode set last, either builds a pattern
' from a drawn rectangle or writes the chosen processing window back to the original image.
' Set_image must run before the form loads, because Load binds the view to the clone. Set_pattern
' is needed for pattern mode. The Exec button applies the result and closes the form.
Option Strict On
Imports FVIL.Data
Imports FVIL.Forms

Public Class Form_ProcDISPLAY

    Private m_image As New CFviImage
    Private m_image_org As CFviImage
    Private m_pattern As CFviPattern

    Private m_point_X As Double
    Private m_point_Y As Double

    Private m_pattern_mode As Boolean

    ' ウィンドウ生成時
    Private Sub Form_ProcDISPLAY_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cFviImageView1.Image = m_image
        cFviImageView1.Refresh()

        ' Saved so that Exec can tell whether the user moved the center mark.
        m_point_X = cFviImageView1.Display.OverlayPatternRegist.CenterMark.X
        m_point_Y = cFviImageView1.Display.OverlayPatternRegist.CenterMark.Y

    End Sub

    Public Sub Set_image(ByVal param As CFviImage)
        Me.m_image_org = param
        ' Working on a clone leaves the original untouched until Exec copies the window back.
        Me.m_image = CType(param.Clone(), CFviImage)
    End Sub

    Public Sub Set_pattern(ByVal param As CFviPattern)
        Me.m_pattern = param
    End Sub

    Public Sub Set_OverlayPattern()
        Me.m_pattern_mode = True
        cFviImageView1.Display.OverlayPatternRegist.Active = True
        cFviImageView1.Refresh()
    End Sub

    Public Sub Set_OverlayProc()
        Me.m_pattern_mode = False
        cFviImageView1.Display.OverlayProcarea.Active = True
        cFviImageView1.Refresh()
    End Sub

    ' 設定
    Private Sub buttonExec_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buttonExec.Click

        ' m_pattern_mode is False unless Set_OverlayPattern ran.
        If m_pattern_mode Then
            ' An unmoved center mark is placed at the rectangle's start point, so a rectangle
            ' starting at (10, 20) gives a center of (10, 20).
            If m_point_X = cFviImageView1.Display.OverlayPatternRegist.CenterMark.X And m_point_Y = cFviImageView1.Display.OverlayPatternRegist.CenterMark.Y Then
                cFviImageView1.Display.OverlayPatternRegist.CenterMark.X = cFviImageView1.Display.OverlayPatternRegist.RegistRect.St.X
                cFviImageView1.Display.OverlayPatternRegist.CenterMark.Y = cFviImageView1.Display.OverlayPatternRegist.RegistRect.St.Y
            End If
            m_pattern.MakePattern(m_image, cFviImageView1.Display.OverlayPatternRegist.RegistRect.ToCFviRectangle, cFviImageView1.Display.OverlayPatternRegist.CenterMark.ToCFviPoint)
            Me.Close()
        Else
            m_image_org.Window = m_image.Window
            Me.Close()
        End If

    End Sub
End Class
