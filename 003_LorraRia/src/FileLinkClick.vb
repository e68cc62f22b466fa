Imports TALNOREL_DiaryPopup.NX
Imports System.Windows.Forms
Imports Microsoft.VisualBasic

''' <summary>
''' Handles a click on a link. Text that parses as a date opens or refreshes a Form1 popup for that
''' date; anything else is handed to the operating system to open as a file or URL. The popup lives
''' in the caller's cls_Popup variable across calls, so repeated date links reuse one window. A wait
''' cursor is shown during the work and the previous cursor is restored afterwards.
''' </summary>
Public Class FileLinkClick
    Public Sub New()
    End Sub
    Public Sub f(ByVal strUrl As String, ByVal tabIndex As Integer, ByRef FrmMe As Form, ByRef cls_Popup As Object)
        Dim c As Cursor

        Application.DoEvents()
        If strUrl <> "" Then
            c = Cursor.Current
            Cursor.Current = Cursors.WaitCursor
            If Not IsDate(strUrl) Then
                Try
                    ' Mono's Process.Start does not hand a document to the desktop: on Unix xdg-open opens it.
                    If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & strUrl & """") : Exit Try
                    Process.Start(strUrl)
                Catch ex As Exception
                    MsgBox("何らかの理由によりファイルを開くことができません。" & vbCrLf & _
                        "ファイルが存在するか､あるいは拡張子が関連付けされているか確認して下さい。" & _
                         vbCrLf & vbCrLf & strUrl, MsgBoxStyle.Exclamation, "徒然Diary.NX")
                End Try
            Else
                Dim nouPopupDate As String
                Dim nouPopupTab As Integer
                nouPopupDate = CDate(strUrl).ToString("yyyy/MM/dd")
                ' The popup gets a tab one lower than the caller's, with 0 kept as 0; for example,
                ' tab 3 becomes 2.
                nouPopupTab = IIf(tabIndex = 0, 0, tabIndex - 1)
                If cls_Popup Is Nothing Then
                    cls_Popup = New Form1(nouPopupDate, nouPopupTab, FrmMe, Cursor.Position())
                    cls_Popup.Show()
                    cls_Popup.BringToFront()
                Else
                    ' A popup with no controls left is disposed and rebuilt. One that still has
                    ' controls is only redrawn for the new date.
                    If cls_Popup.Controls.Count = 0 Then
                        cls_Popup.Dispose()
                        cls_Popup = Nothing
                        cls_Popup = New Form1(nouPopupDate, nouPopupTab, FrmMe, Cursor.Position())
                        cls_Popup.Show()
                        cls_Popup.BringToFront()
                    Else
                        cls_Popup.ReDraw(nouPopupDate, 9)
                    End If
                End If
            End If
            Cursor.Current = c
        End If
    End Sub
End Class
