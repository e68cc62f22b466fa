' Recursive folder helpers: one adds up the sizes of every file under a folder, and the other
' copies a folder tree, creating missing target folders and overwriting existing files.
Option Strict On
Option Explicit On

Imports System.IO

Module MdFileSystem
    '*************************************************************************************************
    '  機能：指定ディレクトリの容量を計算する
    '*************************************************************************************************
    Public Function GetDirectorySize(ByVal dirInfo As DirectoryInfo) As Long
        ' 当該ディレクトリの全ファイルの容量を合計する
        Dim size As Long = 0
        ' GetFiles and GetDirectories throw on a missing or unreadable folder; nothing here
        ' catches the exception, so it reaches the caller.
        For Each file_ As FileInfo In dirInfo.GetFiles()
            size += file_.Length
        Next file_

        ' 当該ディレクトリの全サブディレクトリからファイルの容量を取得する
        For Each subDirInfo As DirectoryInfo In dirInfo.GetDirectories()
            ' Recursion goes as deep as the folder tree.
            size += GetDirectorySize(subDirInfo)
        Next subDirInfo

        Return size
    End Function


    '*************************************************************************************************
    '  機能：ディレクトリを再帰的にコピーする
    '*************************************************************************************************
    Public Sub directoryCopySub(ByVal sourceDirName As String, ByVal destDirName As String)
        'コピー先のディレクトリがないときは作る
        If Not IO.Directory.Exists(destDirName) Then
            ' Attributes are copied only when the target folder is newly created.
            IO.Directory.CreateDirectory(destDirName)
            '属性もコピー
            IO.File.SetAttributes(destDirName, IO.File.GetAttributes(sourceDirName))
        End If

        'コピー先のディレクトリ名の末尾に"\"をつける
        If destDirName(destDirName.Length - 1) <> IO.Path.DirectorySeparatorChar Then
            ' A trailing separator lets file and folder names be joined to the path by plain
            ' concatenation.
            destDirName += IO.Path.DirectorySeparatorChar
        End If

        'コピー元のディレクトリにあるファイルをコピー
        Dim fileName As String
        For Each fileName In IO.Directory.GetFiles(sourceDirName)
            ' True overwrites files that already exist in the target.
            IO.File.Copy(fileName, destDirName + IO.Path.GetFileName(fileName), True)
        Next

        'コピー元のディレクトリにあるディレクトリに対して再帰的に呼び出す
        Dim dirName As String
        For Each dirName In IO.Directory.GetDirectories(sourceDirName)
            directoryCopySub(dirName, destDirName + IO.Path.GetFileName(dirName))
        Next

    End Sub
End Module
