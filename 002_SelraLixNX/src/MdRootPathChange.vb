' Moves the program's root folder by copying every file from the current root into a new one after
' a chain of confirmation dialogs. A free-space check compares the destination drive with the
' total size of the source tree before any copying starts. It returns True only once
' directoryCopySub finishes; cancelling, too little space or a copy error return False. Nothing
' here records the new path, so the closing message tells the user to restart.
Option Strict On
Option Explicit On

Imports System.IO
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.text

Module MdRootPathChange

    ''' <summary>
    ''' The ByRef parameters are never assigned, so the caller's values stay unchanged.
    ''' </summary>
    Public Function RootPathChange(ByRef sourceFolder As String, ByRef destFolder As String, ByRef lbl As Label) As Boolean

        ' Diskの空き容量を取得
        Dim FileInfoCurrent As DirectoryInfo
        Dim DrvInf As DriveInfo

        ' 続行しますかダイアログを出し,NO押されたときの処理
        If MsgBox("ルートフォルダの変更が指定されました。" & vbCrLf & vbCrLf & _
                  "このまま続行すると、" & vbCrLf & _
                  "現在のルートフォルダ " & sourceFolder & " に含まれる全てのデータを、" & vbCrLf & _
                  "新しいルートフォルダ " & destFolder & " にコピーします。" & vbCrLf & vbCrLf & _
                  "このまま続行してもよろしいですか？", _
                  (CType((MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Information + MsgBoxStyle.YesNo), MsgBoxStyle))) = MsgBoxResult.No Then
            ' Answering No leaves before any file is touched.
            Return False
        End If

        MsgBox("他の徒然シリーズが起動中の場合は停止して下さい｡ ", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground)

        Dim dialogResult As MsgBoxResult = _
                   MsgBox("容量が十分か否かチェックします", _
                              MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.OkCancel)

        If dialogResult = MsgBoxResult.Cancel Then
            Return False
        End If

        ' ①新しいドライブの空き容量をチェック
        DrvInf = New DriveInfo(destFolder)

        ' ②現在のルートフォルダのサイズをチェック
        FileInfoCurrent = New DirectoryInfo(sourceFolder)

        ' 容量が足りなければreturn
        If Int(DrvInf.AvailableFreeSpace / 1024) < Int(GetDirectorySize(FileInfoCurrent) / 1024) Then
            MsgBox("新しいルートフォルダを作成するための十分な空き容量がありません。処理を中断します", _
                                                   CType(MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical + MsgBoxStyle.Question, Microsoft.VisualBasic.MsgBoxStyle))
            Return False
        End If

        MsgBox("ＯＫボタンを押すと、ルートフォルダの変更処理を開始します｡ ", _
                             MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.Information Or MsgBoxStyle.OkOnly)

        lbl.Text = "ルートフォルダを変更しています。暫くお待ち下さい。"
        ' DoEvents lets the label repaint before the copy blocks the UI thread.
        Application.DoEvents()

        Cursor.Current = Cursors.WaitCursor
        Try
            directoryCopySub(sourceFolder, destFolder)
        Catch ex0 As Exception
            Cursor.Current = Cursors.Default
            lbl.Text = ""
            ' The old root is left in place, so a partial copy only affects destFolder.
            MsgBox("新ルートフォルダへのコピー中に異常が発生しました（" & Err.Number & "）。処理を中断します｡", _
                                     CType(MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical + MsgBoxStyle.Question, MsgBoxStyle))
            Return False
        End Try

        Cursor.Current = Cursors.Default
        lbl.Text = ""

        ' 正常時メッセージ表示
        MsgBox("ルートフォルダの変更処理が正常に終了しました｡ " & vbCrLf & _
                             "これからは " & destFolder & " をルートフォルダとして利用します。" & vbCrLf & vbCrLf & _
                             "引き続き以下の操作を行って下さい。" & vbCrLf & _
                             "  1.徒然MyPlan.NXを終了して下さい。" & vbCrLf & _
                             "  2.旧のルートフォルダ " & sourceFolder & " が不要ならば削除して下さい。" & vbCrLf & _
                             "  3.徒然MyPlan.NXを再起動して下さい。" & vbCrLf & _
                             "     ↓" & vbCrLf & _
                             "この後､通常どおり徒然MyPlan.NXを利用することができます。", _
                             CType(MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBoxStyle))

        Return True

    End Function

End Module
