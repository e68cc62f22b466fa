Partial Friend Class frmConfiguration

    Private components As System.ComponentModel.IContainer
    Friend WithEvents CancelBtn As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label

    Private LocationX, LocationY As Integer
    ' クラスカラーのボタンと見出し (0～5)
    Private classIdButton(5) As System.Windows.Forms.Button
    Private classIdTextBox(5) As System.Windows.Forms.TextBox
    Private folderPath As String
    ''' <summary>
    ''' Index of the tab whose settings are loaded. It starts at 0, so Load opens the first tab.
    ''' </summary>
    Private currentTab As Integer
    ''' <summary>
    ''' Stays False until the Shown event, so TabControl1_SelectedIndexChanged ignores the tab
    ''' selection made during Load.
    ''' </summary>
    Private LoadSw As Boolean = False

    Public Sub New()
        InitializeComponent()
        AddHandler MyBase.Load, AddressOf frmConfiguration_Load
        AddHandler MyBase.Shown, AddressOf frmConfiguration_Shown
        AddHandler MyBase.FormClosing, AddressOf frmConfiguration_FormClosing
        AddHandler tekiBtn.Click, AddressOf tekiBtn_Click
        AddHandler CancelBtn.Click, AddressOf cancelBtn_Click
    End Sub
End Class
