Public Class frmAbout2
    Private LocationX As Integer
    Private LocationY As Integer

    '独自プロパティ-----------------------------------------------------
    Public WriteOnly Property LocationXLink() As Integer
        Set(ByVal Value As Integer)
            LocationX = Value
        End Set
    End Property
    Public WriteOnly Property LocationYLink() As Integer
        Set(ByVal Value As Integer)
            LocationY = Value
        End Set
    End Property

    ''' <summary>
    ''' The texts come from the assembly attributes. LocationXLink and LocationYLink must be set
    ''' before the form first loads; if left unset the form opens at 0,0.
    ''' </summary>
    Private Sub frmAbout2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = My.Application.Info.Title
        Label2.Text = "バージョン " & My.Application.Info.Version.ToString
        Label3.Text = My.Application.Info.Copyright

        '位置
        Me.Location = New System.Drawing.Point(Me.LocationX, Me.LocationY)
    End Sub

    Private Sub okBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles okBtn.Click
        Me.Close()
    End Sub
End Class
