''' <summary>
''' ライセンスキーの入力。正しいキーだけを登録する。
''' </summary>
Public Class frmLicense

    Private Sub okBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles okBtn.Click
        ' Surrounding spaces are trimmed before the comparison, and the expected key is computed
        ' from setupYmd alone.
        If TextBox1.Text.Trim() = LicensekeyComputeFunction(setupYmd) Then
            LicensekeyWriteSub(setupYmd)
            MsgBox("ライセンスキーを登録しました。ありがとうございます。", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground)
            Me.Close()
        Else
            MsgBox("ライセンスキーが正しくありません。", MsgBoxStyle.Exclamation Or MsgBoxStyle.MsgBoxSetForeground)
            ' A wrong key keeps the form open with the entered text left in place for correction.
            TextBox1.Focus()
        End If
    End Sub

    Private Sub closeBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles closeBtn.Click
        Me.Close()
    End Sub
End Class
