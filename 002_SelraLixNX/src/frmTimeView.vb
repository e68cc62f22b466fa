' Declares the designer-managed half of the time-view form: disposal of its component container,
' the navigation buttons and twelve grid columns, and private state for grid selection, drag-over
' tracking and the form's grids and labels. The constructor runs InitializeComponent, so fields
' without an initializer stay Nothing until something assigns them.
Imports System.Windows.Forms
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.Core
Imports LorraRia

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmTimeView
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even when disposing the container throws.
        Try
            ' The container is released only on an explicit Dispose call, not from the finalizer,
            ' and only when the form created one.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Unlike the controls below, this is not WithEvents, so Handles clauses cannot bind to its
    ''' events.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tsTodoVisibleBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents BackMBtn2 As System.Windows.Forms.Button
    Friend WithEvents BackDBtn2 As System.Windows.Forms.Button
    Friend WithEvents HomeBtn2 As System.Windows.Forms.Button
    Friend WithEvents NextDBtn2 As System.Windows.Forms.Button
    Friend WithEvents NextMBtn2 As System.Windows.Forms.Button
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn

    Private LoadSw As Boolean = False

    Private FirstRowIdx As Integer
    ''' <summary>
    ''' The four selection corners start at -1, a value no DataGridView row or column index takes.
    ''' </summary>
    Private selStartCol As Integer = -1
    Private selStartRow As Integer = -1
    Private selEndCol As Integer = -1
    Private selEndRow As Integer = -1
    Private MiteiCurCol As Integer
    Private DragOverRowIdx As Integer
    Private DragOverColIdx As Integer
    ''' <summary>
    ''' VB array bounds are upper bounds, so WidthBtn(9) holds ten buttons, indices 0 through 9.
    ''' </summary>
    Private WidthBtn(9) As ToolStripButton
    ''' <summary>
    ''' These arrays are declared without a size and stay Nothing until allocated.
    ''' </summary>
    Private stringTbl() As String
    Public DGView1() As DataGridView
    Private DateLbl1() As Label
    Private tarDGView As DataGridView
    Private MiteiDGView As DataGridView
    Private MiteiPosIdx As Integer
    Private Ct1 As Integer = 0
    ''' <summary>
    ''' Starts at -1, like the selection corners, outside every valid column index.
    ''' </summary>
    Private colIdx2 As Integer = -1

    Public Sub New()
        MyBase.New()
        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub

End Class
