' Holds the designer half of the main window class. It declares the component container, a
' toolbar, a menu strip, a status strip, a tray icon with its context menu, a timer and printing
' components. These are WithEvents fields, so handlers elsewhere in the class can attach through
' Handles clauses. A few private state fields follow, along with a native call that raises a
' window to the foreground. The constructor runs InitializeComponent, and Dispose releases the
' designer container before the base form. Option Strict Off applies only to this file, allowing
' late binding and implicit narrowing here.
Option Strict Off
Imports System
Imports System.ComponentModel
Imports System.Runtime.CompilerServices
Imports System.Windows.Forms
Imports System.data.SqlClient
Imports System.Diagnostics
Imports DalmeVo.NX

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMDIForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is disposed even if releasing the container throws.
        Try
            ' When disposing is False the call comes from finalization, and managed components
            ' must not be touched. The container stays Nothing if the designer never created one.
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
    ''' Unlike the other controls, this field has no WithEvents, so no Handles clause can bind to
    ''' it. Being Public, it is also reachable outside the assembly.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsCalendarView As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsNoteView As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsTimeView As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsTool1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsOperation As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsKickTimeViewer As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents ContextMenuStrip4 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmNotifyReturn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmNotifyMax As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmNotifyClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnSelect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnHojyo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnTool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnCalendarView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnNoteView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnTimeView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnTool1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnOperation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnKinenbiToroku As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnExport As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This Windows Forms timer raises Tick on the UI thread, so its handlers can touch controls
    ''' without marshalling.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnHoliday As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnKickTimeViewer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ssLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnShiharai As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnVersion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsCopyToUSB As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnCopyToUSB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsCopyFromUSB As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnCopyFromUSB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsBackup As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnBackup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmCancel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As ToolStripSeparator
    Friend WithEvents ssLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnPrint As ToolStripMenuItem
    Friend WithEvents tsPrint As ToolStripButton
    Friend WithEvents ToolStripSeparator11 As ToolStripSeparator
    Friend WithEvents mnUndo As ToolStripMenuItem
    Friend WithEvents mnRedo As ToolStripMenuItem
    Friend WithEvents tsUndo As ToolStripButton
    Friend WithEvents tsRedo As ToolStripButton
    Friend WithEvents ToolStripSeparator12 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator13 As ToolStripSeparator
    Friend WithEvents tsListView As ToolStripButton
    Friend WithEvents mnListView As ToolStripMenuItem
    Friend WithEvents tsExcel As ToolStripButton
    Friend WithEvents mnExcel As ToolStripMenuItem
    Friend WithEvents mn2DaysView As ToolStripMenuItem
    Friend WithEvents ts2DaysView As ToolStripButton

    ''' <summary>
    ''' Starts False on each new instance, before InitializeComponent runs.
    ''' </summary>
    Private LoadSw As Boolean = False
    ''' <summary>
    ''' Kept as an Integer rather than a FormWindowState. With Option Strict Off, enum values
    ''' convert to and from it implicitly; 0 matches FormWindowState.Normal.
    ''' </summary>
    Private WindowStateSave As Integer = 0

    ''' <summary>
    ''' These arrays are Nothing until something assigns them, so reading Length or an element
    ''' before that throws.
    ''' </summary>
    Private crDateTbl() As Date
    Private dirPathTbl() As String
    Private subFolder As String
    ''' <summary>
    ''' Both counters start at zero for each form instance.
    ''' </summary>
    Private fCtr1 As Integer
    Private fCtr3 As Integer

    '-------------------------------
    '
    ' システムフォーカス制御
    '
    '-------------------------------

    Private Declare Auto Function SetForegroundWindow Lib "USER32.DLL" Alias "SetForegroundWindow" (ByVal hWnd As IntPtr) As Boolean

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents field above is Nothing until it
    ''' creates them. Any setup that reads those controls belongs after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
