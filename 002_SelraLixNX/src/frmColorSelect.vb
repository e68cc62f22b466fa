''' <summary>
''' A colour picker form that places itself beside a given menu strip or at a set point and paints
''' six of its buttons from classIdColor. Clicking a button stores a number and closes the form.
''' Callers set ContextMenuStripPro or meLoc before showing the form, then read colorNo after it
''' closes. A result of -1 means the picker was cancelled.
''' </summary>
Friend Class frmColorSelect
  Inherits System.Windows.Forms.Form

#Region " メンバー "
  Private CMenuStrip As ContextMenuStrip = Nothing
    Private meLocation As New Point
  ''' <summary>
  ''' This stays -1, the cancel value, until a button is pressed.
  ''' </summary>
  Private colorIdx As Integer = -1
#End Region

#Region " プロパティ "
  ''' <summary>
  ''' メニューを設定する
  ''' </summary>
  Public WriteOnly Property ContextMenuStripPro() As ContextMenuStrip
    Set(ByVal value As ContextMenuStrip)
      CMenuStrip = value
    End Set
  End Property

    Public WriteOnly Property meLoc() As Point
        Set(ByVal value As Point)
            meLocation = value
        End Set
    End Property

    Public ReadOnly Property colorNo() As Integer
    Get
      Return colorIdx
    End Get
  End Property
#End Region

#Region " 内部処理 "
  Private Sub frmColorSelect_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' When no menu strip was given, the form uses the point passed through meLoc.
    If CMenuStrip Is Nothing Then
            Me.Location = meLocation
    Else
      Dim px As Integer = CMenuStrip.Right
      ' If the form would run past the primary screen's right edge, it moves to the menu's left
      ' side instead.
      If px + Me.Width > Screen.PrimaryScreen.Bounds.Width Then
        px = CMenuStrip.Left - Me.Width
      End If
      Me.Location = New Point(px, CMenuStrip.Top + 50 * perDPIY)
    End If

    Me.Button1_0.BackColor = classIdColor(0)
    Me.Button1_1.BackColor = classIdColor(1)
    Me.Button1_2.BackColor = classIdColor(2)
    Me.Button1_3.BackColor = classIdColor(3)
    Me.Button1_4.BackColor = classIdColor(4)
    Me.Button1_5.BackColor = classIdColor(5)
  End Sub

  Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
      Button1_0.Click, _
      Button1_1.Click, _
      Button1_2.Click, _
      Button1_3.Click, _
      Button1_4.Click, _
      Button1_5.Click, _
      Button1_6.Click
        ' The digit at the end of the button's name (0 to 6) identifies which button was pressed.
        Dim idx As Integer = Microsoft.VisualBasic.Right(CType(sender, Button).Name.ToString, 1)
        ' Button1_6 maps to 0, and every other button shifts up by one, so Button1_2 gives 3.
        colorIdx = IIf(idx = 6, 0, idx + 1)
        Me.Close()
  End Sub

  Private Sub cancelBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancelBtn.Click
        colorIdx = -1
        Me.Close()
    End Sub
#End Region

End Class
