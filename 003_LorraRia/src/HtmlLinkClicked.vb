Imports System.Windows.Forms

Public Class HtmlLinkClicked
    Public Sub New()

    End Sub
    Public Sub g(ByVal linkText As String)
        Dim c As Cursor

        c = Cursor.Current
        Cursor.Current = Cursors.WaitCursor
        Try
            ' Mono's Process.Start does not hand a link to the desktop: on Unix xdg-open opens it.
            If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & linkText & """") : Exit Try
            Process.Start(linkText)
        Catch ex As Exception
            MsgBox("何らかの理由によりファイルを開くことができません。" & vbCrLf & vbCrLf & linkText & _
                 vbCrLf & ex.ToString, MsgBoxStyle.Exclamation, "徒然Diary.NX")

        End Try
        Cursor.Current = c
    End Sub
End Class
