Public Class dialogLicence

    ''' ライブラリのライセンス有無
    Private m_licensed As Boolean

    Private Sub dialogLicence_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' ライセンスをライブラリに問い合わせる
        m_licensed = FVIL._SetUp.IsLicensed()
        If m_licensed Then
            LabelMessage.Text = "ライセンスが確認されました。"
        Else
            LabelMessage.Text = "ライセンスが見つかりません。プログラムを終了します。"
        End If
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonOK.Click
        ' Only a licence that the library confirms returns OK; anything else ends the program.
        If m_licensed Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
        Me.Close()
    End Sub
End Class
