Module MdClipboard
    ''' --------------------------------------------------------------------
    ''' <summary>
    '''   クリップボードが使用可能かチェック
    ''' </summary>
    ''' <returns>
    '''    Boolean         ： True  = チェックOK
    '''                    ： False = チェックNG
    ''' </returns>
    ''' <remarks>
    ''' </remarks>
    ''' --------------------------------------------------------------------
    Public Function ClipboardPresentCheck() As Boolean
        ' Any clipboard failure shows a message and returns False, so callers need no handler of
        ' their own.
        Try
            Dim ClipObj As IDataObject
            ClipObj = Clipboard.GetDataObject()

            ' Mono gives Nothing for an empty clipboard, where Windows gives an empty data object.
            Return ClipObj IsNot Nothing AndAlso ClipObj.GetDataPresent(DataFormats.Text)

        Catch ex As Exception
            ClipboardPresentCheck = False

            MsgBox("クリップボードの内容チェックが異常終了しました", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "徒然MyPlan.NX")


        End Try
    End Function


    ''' --------------------------------------------------------------------
    ''' <summary>
    '''   クリップボードから文字列を取り込み
    ''' </summary>
    ''' <returns>
    '''   string          ： クリップボードの文字列
    ''' </returns>
    ''' <remarks>
    ''' </remarks>
    ''' --------------------------------------------------------------------
    Public Function ClipboardGetText() As String
        ' Returns "" both when the clipboard holds no text and when reading it fails. Only a
        ' failure shows a message.
        Try
            Dim ClipObj As IDataObject

            ClipObj = Clipboard.GetDataObject()

            If ClipObj.GetDataPresent(DataFormats.Text) = True Then
                Return CStr(ClipObj.GetData(DataFormats.Text))
            Else
                Return ""
            End If

        Catch ex As Exception
            ClipboardGetText = ""
            MsgBox("クリップボードからのテキスト取り出しが異常終了しました", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, "徒然MyPlan.NX")

        End Try
    End Function


End Module
