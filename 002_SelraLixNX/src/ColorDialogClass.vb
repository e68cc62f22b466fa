''' <summary>
''' 色の設定ダイアログを開き、選ばれた色を返す。
''' </summary>
Public Class ColorDialogClass
    Private Result As Integer
    Private newColor As Color

    Public Sub New(ByVal initialColor As Color)
        Using cd As New ColorDialog
            cd.Color = initialColor
            cd.FullOpen = True
            If cd.ShowDialog() = DialogResult.OK Then
                Result = 1
                newColor = cd.Color
            Else
                newColor = initialColor
            End If
        End Using
    End Sub
    ''' <summary>1: 色が選ばれた、0: キャンセル</summary>
    ReadOnly Property ResultPro() As Integer
        Get
            Return Result
        End Get
    End Property
    ReadOnly Property newColorPro() As Color
        Get
            Return newColor
        End Get
    End Property
End Class
