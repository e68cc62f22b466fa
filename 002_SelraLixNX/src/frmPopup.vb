''' <summary>
''' Shows a popup balloon whose message is built from three strings passed to PopupNewSub. Load
''' picks one of five balloon images and a screen grid slot from the shared counter fmPopupIdx, so
''' successive popups differ in shape and sit apart. When kickPopupSW is 0, a timer closes the form
''' after five minutes; otherwise only the close button closes it. The form and Label2 share
''' mousePoint for dragging.
''' </summary>
Public Class frmPopup

    Private Data1 As String
    Private Data2 As String
    Private Data3 As String
    Private mousePoint As New System.Drawing.Point
    Private Ctr1 As Integer
    ''' <summary>
    ''' The fields must be set before Show, because Show raises Load, which builds the label text
    ''' from them.
    ''' </summary>
    Public Sub PopupNewSub(ByVal propData1 As String, ByVal propData2 As String, propData3 As String)
        Data1 = propData1
        Data2 = propData2
        Data3 = propData3

        Me.Show()
        Me.Focus()
    End Sub
    Private Sub frmPopup_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Me.closeBtn.Visible = False
        Label1.Visible = False
        Label2.Visible = False
        Label1.Text = Data2 & "の" & Data1 & "になりました"
        Label2.Text = Data3
        Label1.BackColor = Color.WhiteSmoke
        Label2.BackColor = Color.WhiteSmoke
        Label1.BorderStyle = BorderStyle.None
        Label2.BorderStyle = BorderStyle.None
        Label3.Text = ""
        Label3.BackColor = ColorTranslator.FromWin32(&H33CC66)
        closeBtn.BackColor = ColorTranslator.FromWin32(&H33CC66)
        closeBtn.FlatAppearance.BorderColor = ColorTranslator.FromWin32(&H33CC66)
        closeBtn.FlatAppearance.MouseOverBackColor = ColorTranslator.FromWin32(&H33CC66)
        closeBtn.FlatAppearance.MouseDownBackColor = Color.Green
        Me.BackgroundImageLayout = ImageLayout.Center
        ' Each new popup advances this shared counter, and both the image choice below and
        ' WindowPositionSub read the new value.
        fmPopupIdx = fmPopupIdx + 1
        Dim WorkImage As Bitmap = Nothing
        ' Cycles the counter through 1 to 5; for example, fmPopupIdx 7 gives ((7-1) Mod 5)+1 = 2,
        ' which selects baloon2.
        Select Case ((fmPopupIdx - 1) Mod 5) + 1
            Case 1
                WorkImage = My.Resources.baloon1
            Case 2
                WorkImage = My.Resources.baloon2
            Case 3
                WorkImage = My.Resources.baloon3
            Case 4
                WorkImage = My.Resources.baloon4
            Case 5
                WorkImage = My.Resources.baloon5
        End Select
        Dim Col As Color = WorkImage.GetPixel(0, 0) '画像すべての四隅の色
        WorkImage.MakeTransparent(Col)
        Me.BackgroundImage = WorkImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        ' Using the corner color as both back color and transparency key makes every pixel of that
        ' color see-through, so only the balloon shape shows.
        Me.BackColor = Col
        Me.TransparencyKey = Col

        WindowPositionSub()

        Me.TopMost = True
        If kickPopupSW = 0 Then
            '定時外起動の場合
            Ctr1 = 5
            ' Ticks once a minute; starting from Ctr1 = 5, the fifth tick closes the form.
            Timer1.Interval = 60000
            Timer1.Enabled = True
            Label3.Text = "残り" & Ctr1 & "分でクローズします"
        Else
            '定時起動の場合
            Label3.Text = "閉じるﾎﾞﾀﾝを押すとｸﾛｰｽﾞします"
        End If

    End Sub
    Private Sub frmPopup_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Me.closeBtn.Visible = True
        Label1.Visible = True
        Label2.Visible = True
    End Sub

    Private Sub frmPopup_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dispose()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Ctr1 = Ctr1 - 1
        If Ctr1 = 0 Then
            Timer1.Enabled = False
            Me.Close()
        Else
            Label3.Text = "残り" & Ctr1 & "分でクローズします"
        End If
    End Sub

    Private Sub closeBtn_Click(sender As System.Object, e As System.EventArgs) Handles closeBtn.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Lays a grid of XStep by YStep cells over the primary screen and fills it row by row,
    ''' wrapping after x*y popups.
    ''' </summary>
    Private Sub WindowPositionSub()
        Dim x As Integer
        Dim y As Integer
        Dim XStep As Integer
        Dim YStep As Integer
        Dim Wx As Integer
        Dim Wy As Integer
        XStep = 200 * perDPIX
        YStep = 100 * perDPIY
        x = Int((Screen.PrimaryScreen.Bounds.Width - Me.Width) / XStep) + 1
        y = Int((Screen.PrimaryScreen.Bounds.Height - Me.Height) / YStep) + 1

        ' For example, with a 1920x1080 screen, a 300x200 form and a scale of 1, x = 9 and y = 9,
        ' so popup 12 gets Top 100 and Left 400.
        Wy = (fmPopupIdx - 1) Mod (x * y)
        Me.Top = Int(Wy / x) * YStep
        Wx = (fmPopupIdx - 1) Mod (x)
        Me.Left = Wx * XStep
    End Sub


    ''' <summary>
    ''' Shifts the form by the cursor's offset from the press point, so the grabbed spot stays under
    ''' the pointer; pressing at (10,10) and moving to (15,12) moves the form 5 right and 2 down.
    ''' </summary>
    Private Sub Form1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles Me.MouseMove, Label2.MouseMove

        If (e.Button And Windows.Forms.MouseButtons.Left) = _
            Windows.Forms.MouseButtons.Left Then

            Me.SetDesktopLocation( _
                Me.Left + e.X - mousePoint.X, _
                Me.Top + e.Y - mousePoint.Y)
        End If

    End Sub
    Private Sub Form1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles Me.MouseUp, Label2.MouseUp

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub Form1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles Me.MouseDown, Label2.MouseDown

        Me.Cursor = Cursors.Hand

        mousePoint = New System.Drawing.Point(e.X, e.Y)

    End Sub

End Class
