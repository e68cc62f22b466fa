' Creates and extracts ZIP archives with SharpZipLib's FastZip. Compression packs the whole
' MyPlanPath folder tree into the given file. Extraction first deletes the target folder, so the
' result holds only the archive's contents.
Imports Microsoft.VisualBasic
Imports ICSharpCode.SharpZipLib.Zip
Imports System
Imports System.IO
Module Md圧縮展開ZIP
    Public Sub ZipCompressSub(ByVal ZipCompressFilePath As String)
        Dim RecurseFlag As Boolean = True
        Dim ExcludeString As String = Nothing
        Dim FilterString As String = Nothing
        Dim zip As New FastZip()
        '空のディレクトリを含めて展開するように設定。
        zip.CreateEmptyDirectories = True
        'ZIP64の設定（2GBより大きなファイルのZIP化を許容する）
        zip.UseZip64 = UseZip64.Dynamic
        '実行
        zip.CreateZip(ZipCompressFilePath, MyPlanPath, RecurseFlag, ExcludeString, FilterString)
    End Sub
    Public Sub ZIPExtractSub(ByVal ZIDownloadFilePath As String, ByVal ExtractFolderPath As String)
        Dim ExcludeString As String = ""
        Dim zip As New FastZip()
        zip.RestoreAttributesOnExtract = True
        zip.RestoreDateTimeOnExtract = True
        zip.CreateEmptyDirectories = True
        '解凍先と想定される同じフォルダが既存している場合削除しておく
        If System.IO.Directory.Exists(ExtractFolderPath) Then
            ' The target folder is deleted recursively, so any files that are not in the archive
            ' are lost.
            System.IO.Directory.Delete(ExtractFolderPath, True)
        End If
        '解凍実行
        zip.ExtractZip(ZIDownloadFilePath, ExtractFolderPath, ExcludeString)
    End Sub
End Module
