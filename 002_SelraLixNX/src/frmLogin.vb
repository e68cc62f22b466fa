''' <summary>
''' ログイン。パスワードが一致するまで起動を続けない。キャンセルで終了する。
''' </summary>
Public Class frmLogin
    Private loginOk As Boolean = False

    Private Sub okBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles okBtn.Click
        ' The entry is compared as typed, with no trimming.
        If TextBox1.Text = Password Then
            loginOk = True
            Me.Close()
        Else
            MsgBox("パスワードが正しくありません。", MsgBoxStyle.Exclamation Or MsgBoxStyle.MsgBoxSetForeground)
            TextBox1.Text = ""
            TextBox1.Focus()
        End If
    End Sub

    Private Sub cancelBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancelBtn.Click
        Me.Close()
    End Sub

    Private Sub frmLogin_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' End stops the whole program at once, so closing this form in any way other than a
        ' matching password ends the application.
        If loginOk = False Then End
    End Sub
End Class
