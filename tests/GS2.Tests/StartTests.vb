''' <summary>
''' Shows the main form as the program does at start-up, with its Shown handler in place, and checks
''' that a missing licence ends start-up. WaitFor pumps messages inside WithDialogs until the form
''' is gone or hidden, so the licence dialog gets answered meanwhile.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartEndsAtTheLicenceDialog()
        Ui.Run(Sub()
                   Dim form As New Form_GS2_SAMPLE
                   Ui.WithDialogs(Sub()
                                      form.Show()
                                      Ui.WaitFor(Function() form.IsDisposed OrElse Not form.Visible)
                                  End Sub,
                                  Sub(dialog)
                                      Assert.Contains("ライセンスが見つかりません", Ui.Find(Of Label)(dialog, "LabelMessage").Text)
                                      Ui.Click(dialog, "ButtonOK")
                                  End Sub)
                   Assert.True(form.IsDisposed OrElse Not form.Visible)
                   ' The settings-file dialog never opens: only the licence dialog did.
                   Assert.IsType(Of dialogLicence)(Ui.Opened.Single())
               End Sub)
    End Sub

End Class
