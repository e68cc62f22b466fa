''' <summary>
''' 起動時の見出しウィンドウ。frmMDIForm の Shown で閉じられる。
''' </summary>
Public Class frmSplash
    Private Sub frmSplash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = BaseMiddleColor2
        ' The label shows two lines: the application title, then "Version " and the assembly
        ' version.
        Label1.Text = My.Application.Info.Title & vbCrLf & "Version " & My.Application.Info.Version.ToString()
    End Sub
End Class
