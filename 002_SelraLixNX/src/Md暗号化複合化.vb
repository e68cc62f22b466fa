Imports System.IO

Module Md暗号化複合化

    ''' <summary>
    ''' Holds the lines of the file most recently read by doCryptSub2, or Nothing if nothing was
    ''' read.
    ''' </summary>
    Public dataArray() As String            '// データのセット

    ''' <summary>
    ''' Encodes the text as code page 932 (Shift_JIS), inverts every byte with XOR 255 and
    ''' overwrites the file. For example, 0x41 becomes 0xBE, and applying the same XOR again
    ''' restores it.
    ''' </summary>
    Public Sub enCryptSub(outstring As String, fName As String)
        Try
            '文字列をバイト型配列に変換
            Dim Datas As Byte() = System.Text.Encoding.GetEncoding(932).GetBytes(outstring)
            Dim i As Integer
            '暗号処理
            For i = 0 To Datas.Length - 1
                Datas(i) = CByte(Datas(i) Xor 255)
            Next

            'バイト型配列をファイルに書き込む
            Dim fs As New System.IO.FileStream(fName, System.IO.FileMode.Create, System.IO.FileAccess.Write)
            fs.Write(Datas, 0, Datas.Length)

            fs.Close()

            ' Records the time of the write, as the XML save does.
            SaveRegInfo("Startup", "LastModifiedDateTime", Now.ToString)

        Catch ex As Exception
            MsgBox("ファイルの書き込み中に異常が発生しました。" & fName & vbCrLf & vbCrLf & ex.ToString, MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground)
        End Try

    End Sub

    ''' <summary>
    ''' Reverses enCryptSub and splits the result into dataArray. A missing or empty file, or a read
    ''' error, leaves dataArray as Nothing.
    ''' </summary>
    Public Sub doCryptSub2(ByRef fName As String)

        Dim CryptString As String

        dataArray = Nothing
        If System.IO.Directory.Exists(MyPlanPath) Then
            If File.Exists(fName) Then

                Try

                    Using fs As New System.IO.FileStream(fName, System.IO.FileMode.Open, System.IO.FileAccess.Read)

                    If fs.Length > 0 Then
                        ' The buffer is sized to the whole file so that it is read in a single
                        ' call.
                        Dim Datas As Byte() = New Byte(fs.Length - 1) {}
                        fs.Read(Datas, 0, Datas.Length)
                        '閉じる
                        fs.Close()

                        Dim i As Integer
                        '復号処理
                        For i = 0 To Datas.Length - 1
                            Datas(i) = CByte(Datas(i) Xor 255)
                        Next

                        'バイト型配列を文字列に変換
                        CryptString = System.Text.Encoding.GetEncoding(932).GetString(Datas)

                        ' Removing CR before splitting on LF handles both CRLF and LF line ends. A
                        ' trailing newline yields a final empty element.
                        CryptString = CryptString.Replace(vbCr, "")
                        dataArray = CryptString.Split(vbLf)

                    End If
                    End Using
                Catch ex As Exception
                    MsgBox("ファイルの読み込み中に異常が発生しました。" & vbCrLf & vbCrLf & ex.ToString, MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground)
                End Try
            End If
        Else
            ' If the root folder is missing, the user chooses: Yes retries by calling this method
            ' again, and No ends the application at once.
            Select Case MsgBox("ルートフォルダ「" & MyPlanPath & _
                    "」が見つからないためデータを読み込みできませんでした。" & vbCrLf & vbCrLf & _
                    "読み込みを再試行する場合は「はい」、" & vbCrLf & "徒然MyPlan.NXを閉じる場合は「いいえ」をクリックして下さい。", _
                     MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground)

                Case MsgBoxResult.Yes
                    Call doCryptSub2(fName)
                Case MsgBoxResult.No
                    End
            End Select
        End If
    End Sub

End Module
