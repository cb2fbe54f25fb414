Public Class Form_BROWSEINI

    Public strIniFilePath As String
    Public UseFileFlg As Boolean = False


    Private Sub ButtonBrowse_Click(sender As Object, e As EventArgs) Handles ButtonBrowse.Click
        OpenFileDialog1.Filter = "iniファイル(*.ini;)|*.ini;"
        OpenFileDialog1.DefaultExt = "*.INI"
        ' Only OK takes the chosen file, so Cancel leaves the typed path as it is.
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            TextBoxPath.Text = OpenFileDialog1.FileName
        End If

    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        strIniFilePath = TextBoxPath.Text
        ' Accepts any non-empty text or the no-camera option; the path is not checked to exist.
        If strIniFilePath.Length > 0 Or UseFileFlg Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            ' The dialog stays open so that the user can make a choice.
            MessageBox.Show("カメラ設定ファイルを選択してください。", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub CheckBoxUseFile_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxUseFile.CheckedChanged
        If CheckBoxUseFile.Checked Then
            UseFileFlg = True
            ButtonBrowse.Enabled = False
        Else
            UseFileFlg = False
            ButtonBrowse.Enabled = True
        End If
    End Sub
End Class
