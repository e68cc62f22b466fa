''' <summary>
''' Shows a dialog with license and payment text, placed where the caller puts it through two
''' write-only properties that Load reads. Link clicks in the payment text are passed to g of a new
''' LorraRia.HtmlLinkClicked. Under Mono, a click inside the mailto text is sent down that same path
''' by hand. Copy puts both texts on the clipboard, and Close starts a timer that fades the form out
''' and then closes it.
''' </summary>
Public Class frmAbout1
    ''' <summary>
    ''' Count of fade steps left. closeBtn_Click sets it to 20, and each Timer1 tick lowers it by
    ''' one.
    ''' </summary>
    Private Timer As Integer
    Private LocationX As Integer
    Private LocationY As Integer

    '独自プロパティ-----------------------------------------------------
    Public WriteOnly Property LocationXLink() As Integer
        Set(ByVal Value As Integer)
            ' Only stored here. It takes effect when Load moves the form, so set it before the
            ' form is shown.
            LocationX = Value
        End Set
    End Property
    Public WriteOnly Property LocationYLink() As Integer
        Set(ByVal Value As Integer)
            LocationY = Value
        End Set
    End Property

    ''' <summary>
    ''' Fills both labels, then moves the form to LocationX and LocationY. Either value is 0 if its
    ''' property was never set.
    ''' </summary>
    Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts fully opaque, because the fade-out lowers Opacity.
        Me.Opacity = 1

        Label1.Text = "【ライセンスについて】" & vbCrLf & _
                "徒然MyPlan.NXはシェアウェアです｡" & vbCrLf & _
                "継続利用される場合は､ベクターのシェアレジサービスによりライセンスを取得して下さい。 " & vbCrLf & _
                "シェアレジを利用されない場合は作者宛に直接お申し込みいただくこともできます。" & vbCrLf & _
                "ライセンスの適用範囲は１名のユーザ様です。" & vbCrLf & _
                "但し、インストールするパソコンの台数に制限はありません。"

        Label2.Text = "【お支払いについて】" & vbCrLf & _
                "シェアレジサービスをご利用いただく場合はベクター宛にお支払い下さい。" & vbCrLf & _
                "シェアレジを利用されない場合は作者の銀行口座に直接お振込みいただくことができます。 " & vbCrLf & _
                "     ◆ 振込金額      １，２００円（税込み）" & vbCrLf & _
                "     ◆ 振込先　　    サンプル銀行 本店 普通 0000000 山田太郎（ヤマダタロウ）" & vbCrLf & _
                "　　　　　　　　　または" & vbCrLf & _
                "　　　　　　　　　ゆうちょ銀行 00000-00000000 山田太郎" & vbCrLf & _
                "お振込みいただきましたらその旨をメールにより作者までご連絡下さい。mailto:author@mail.example" & vbCrLf & _
                "     ①ソフト名（徒然MyPlan.NX）" & vbCrLf & _
                "     ②振込先金融機関" & vbCrLf & _
                "     ③振込名義人" & vbCrLf & _
                "     ④振込金額" & vbCrLf & _
                "     ⑤振込日" & vbCrLf & _
                "入金を確認後すみやかに返信メールにてライセンスキーをお送り致します。 " & vbCrLf & _
                "尚､振込手数料は各自のご負担とさせていただきたくお願い致します。"

        '位置
        Me.Location = New System.Drawing.Point(Me.LocationX, Me.LocationY)
    End Sub

    Private Sub RichTextBox1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles Label2.LinkClicked
        Dim HtmlLinkClicked As New LorraRia.HtmlLinkClicked
        HtmlLinkClicked.g(e.LinkText)
        HtmlLinkClicked = Nothing
    End Sub

    ' Mono's RichTextBox makes links of www., http:, https: and ftp: only: there a click on the
    ' mailto address is handed on as the link click that Windows makes of it.
    Private Sub Label2_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Label2.MouseClick
        ' Matches the first "mailto:" and the run of non-space characters after it, so the match
        ' stops at the line break after the address.
        Dim link As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(Label2.Text, "mailto:\S+")
        Dim i As Integer = Label2.GetCharIndexFromPosition(e.Location)
        ' Mono is detected by whether the Mono.Runtime type exists. A match at index 200 with
        ' length 30 covers click indexes 200 to 229.
        If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso link.Success AndAlso i >= link.Index AndAlso i < link.Index + link.Length Then
            RichTextBox1_LinkClicked(sender, New LinkClickedEventArgs(link.Value))
        End If
    End Sub

    Private Sub copyBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles copyBtn.Click
        Dim msg As String = Label1.Text & vbCrLf & vbCrLf & Label2.Text
        ' False means the text is not kept on the clipboard once the application exits.
        System.Windows.Forms.Clipboard.SetDataObject(msg, False)
        MsgBox("このダイアログの内容をクリップボードにコピーしました", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground)
    End Sub

    Private Sub closeBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles closeBtn.Click
        ' 20 steps at 50 ms each give a fade of about one second.
        Timer1.Interval = 50
        Timer1.Enabled = True
        Timer = 20
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The first tick sets opacity 1.0 and Timer 19. The last tick sets 0.05 and Timer 0, which
        ' stops the timer and closes the form.
        Me.Opacity = Timer * 0.05
        Timer = Timer - 1
        If Timer = 0 Then
            Timer1.Enabled = False
            Me.Close()
        End If
    End Sub
End Class
