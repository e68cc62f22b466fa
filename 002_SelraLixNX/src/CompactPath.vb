''' <summary>
''' パスの途中を "..." で省略し、テキストボックスの幅にそのフォントで収まる文字列にする。
''' </summary>
Public Class CompactPath
    Private compact As String

    Public Sub New(ByVal path As String, ByVal box As TextBox, ByVal owner As Form)
        compact = path
        If path = "" Then Exit Sub
        Dim width As Integer = box.ClientSize.Width
        If TextRenderer.MeasureText(path, box.Font).Width <= width Then Exit Sub
        ' 先頭 (ドライブと最初のフォルダ) を残し、末尾からできるだけ多くを残す
        Dim headLen As Integer = path.IndexOf("\", 3) + 1
        If headLen <= 0 Then headLen = Math.Min(3, path.Length)
        Dim head As String = path.Substring(0, headLen) & "..."
        For tailLen As Integer = path.Length - headLen - 1 To 1 Step -1
            compact = head & path.Substring(path.Length - tailLen)
            If TextRenderer.MeasureText(compact, box.Font).Width <= width Then Exit Sub
        Next
        compact = head
    End Sub

    ReadOnly Property CompactPathStringPro() As String
        Get
            Return compact
        End Get
    End Property
End Class
