' Builds LZH archives of the MyPlanPath data and extracts LZH archives by passing command strings
' to the Unlha function of Unlha32.dll. Both public subs build a command, quote paths through
' ToCommandStringFromFile or by hand, and call Execute. Execute loads the DLL once, keeps the
' handle in _dllHandle, and calls the function through a delegate.
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic

Module Md圧縮展開LZH
    ''' <summary>
    ''' Any existing archive is deleted first, so the archive holds only this run's content. The
    ''' files argument is the quoted base folder followed by the quoted file name.
    ''' </summary>
    Public Sub LZHCompressSub()
        Dim parentPath = System.IO.Path.GetDirectoryName(MyPlanPath)
        If Not parentPath.EndsWith("\") Then
            parentPath += "\"
        End If
        Dim fileName As String = System.IO.Path.GetFileName(MyPlanPath)
        If System.IO.File.Exists(LZHArchiveFilePath) Then
            '既にファイルが存在する時は削除
            System.IO.File.Delete(LZHArchiveFilePath)
        End If
        '実行するコマンド
        Dim cmd As String = "a -d1 -jso1 -n1 {archive} {files}"
        '圧縮したいファイル
        cmd = cmd.Replace("{files}", """" & parentPath & """ """ & fileName & """")
        'アーカイブファイル
        cmd = cmd.Replace("{archive}", ToCommandStringFromFile(LZHArchiveFilePath))


        '出力するバッファを用意
        Dim sb As New System.Text.StringBuilder(1024)

        'コマンドの実行
        Dim result As Integer = _
            Execute(cmd, sb, CUInt(sb.Capacity))
        If result <> 0 Then
            MsgBox("圧縮に失敗しました", MsgBoxStyle.Critical, "徒然MyPlan.NX")
        End If
    End Sub

    ''' <summary>
    ''' The LZHArchiveFilePath parameter shadows any wider variable of that name, so extraction
    ''' works on the path passed in.
    ''' </summary>
    Public Sub LZHExtractSub(ByVal LZHArchiveFilePath As String, ByVal ExtractParentPath As String)
        '実行するコマンド
        Dim cmd As String = "x -a1 -n1 {file} {dir} *"
        'アーカイブファイル
        cmd = cmd.Replace("{file}", ToCommandStringFromFile(LZHArchiveFilePath))
        '解凍するフォルダ
        cmd = cmd.Replace("{dir}", """" & ExtractParentPath & """")

        '出力するバッファを用意
        Dim sb As New System.Text.StringBuilder(1024)

        'コマンドの実行
        Dim result As Integer = Execute(cmd, sb, CUInt(sb.Capacity))
        If result <> 0 Then
            MessageBox.Show("展開に失敗しました", "展開時エラー")
        End If
    End Sub

    ''' <summary>
    ''' A leading "-" or "@" gets ".\" in front so the name is not read as a switch or response
    ''' file. A name that contains a space and has no quote at either end is then wrapped in quotes.
    ''' For example "-a b.lzh" becomes "\".\-a b.lzh\"".
    ''' </summary>
    Private Function ToCommandStringFromFile(ByVal fileName As String) As String
        'コマンド文字列を作成するのに、
        'ファイル名を""で囲んだり、@等の文字を.\に変換したり
        If fileName.StartsWith("-") OrElse fileName.StartsWith("@") Then
            fileName = ".\" & fileName
        End If
        If fileName.IndexOf(" "c) <> -1 AndAlso _
                (fileName.StartsWith("""") = False AndAlso _
                fileName.EndsWith("""") = False) Then
            fileName = """" & fileName & """"
        End If
        Return fileName
    End Function

    ''' <summary>
    ''' The StringBuilder's capacity, 1024 in both callers, is passed as the output size. The window
    ''' handle is passed as Nothing, which becomes IntPtr.Zero.
    ''' </summary>
    Private Function Execute(ByVal cmdLine As String, _
       ByVal outPut As System.Text.StringBuilder, ByVal size As UInteger) As Integer
        Dim funcAddress As System.IntPtr = GetFunctionAddress()

        If (funcAddress <> System.IntPtr.Zero) Then
            Dim dle As ExecuteDelegate = _
                 DirectCast(Marshal.GetDelegateForFunctionPointer(funcAddress, GetType(ExecuteDelegate)), ExecuteDelegate)
            Return dle.Invoke(Nothing, cmdLine, outPut, size)
        Else
            MsgBox("指定されたAPI「Unlha」が存在しません。")
            Return 0
        End If
    End Function
    Private _dllHandle As IntPtr = IntPtr.Zero
    ''' <summary>
    ''' The DLL is loaded only on the first call. GetProcAddress is looked up again on every call.
    ''' </summary>
    Private Function GetFunctionAddress() As IntPtr
        If _dllHandle = IntPtr.Zero Then
            _dllHandle = LoadLibrary("Unlha32.dll")
        End If
        ' 目的の関数で DLL をロードする。
        Return GetProcAddress(_dllHandle, "Unlha")
    End Function
    <DllImport("kernel32", SetLastError:=True, CharSet:=CharSet.Auto)> _
    Private Function LoadLibrary( _
<MarshalAs(UnmanagedType.LPTStr)> ByVal lpFileName As String) As IntPtr
    End Function
    <DllImport("kernel32", CharSet:=CharSet.Ansi, ExactSpelling:=True, _
        SetLastError:=True)> _
    Private Function GetProcAddress( _
            ByVal hModule As IntPtr, _
            <MarshalAs(UnmanagedType.LPStr)> ByVal lpProcName As String _
            ) As IntPtr
    End Function
    <UnmanagedFunctionPointer(CallingConvention.Winapi, _
        CharSet:=CharSet.Ansi)> _
    Public Delegate Function ExecuteDelegate( _
        ByVal _hwnd As IntPtr, _
        <System.Runtime.InteropServices.MarshalAsAttribute(UnmanagedType.LPStr)> ByVal _szCmdLine As String, _
        <System.Runtime.InteropServices.MarshalAsAttribute(UnmanagedType.LPStr)> ByVal _szOutput As System.Text.StringBuilder, _
        ByVal _dwSize As UInteger) As Integer

End Module
