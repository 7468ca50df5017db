' Declares the main viewer window as a partial Windows Forms class: designer-style disposal, the
' menu, toolbar, timer, dialog and text box controls, and private state for a TCP connection,
' received data, text encodings, fonts and display constants. Option Compare Text makes string
' comparisons with = and Like in this file case-insensitive under the current culture. Field
' initializers run first on construction, then the constructor calls InitializeComponent to build
' the controls.
Option Compare Text

Imports System.Text
Imports System.Web
Imports Microsoft.Office.Interop
Imports System.Security
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices
Imports System.Diagnostics
Imports System.Net.Sockets
Imports GalvoRo
Imports Library

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmVelmelinEcoDataViewer
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only an explicit Dispose call passes True here, so managed components are released only
        ' then and not from the finalizer path. The field stays Nothing if the form holds no
        ' components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in both cases so the form's window handle and child controls are
        ' still released.
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' With WithEvents, any Handles clauses on these controls are rewired automatically when a
    ''' field is assigned a new instance.
    ''' </summary>
    Friend WithEvents GraphToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewDateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewMonthToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewYearToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewWeekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewHikakuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewTempToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewListDayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewListWeekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewListMonthToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 温度表示ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StRootDir As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents txtEventReadTime As System.Windows.Forms.TextBox
    Friend WithEvents Excelへ出力温度データToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Excelへ出力デマンドデータToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtWAIT As System.Windows.Forms.TextBox
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnFormer As System.Windows.Forms.Button
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so handlers can touch controls directly.
    ''' </summary>
    Friend WithEvents tmrOneTime As System.Windows.Forms.Timer
    Friend WithEvents データ取得ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents エコデータ取得ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 温度データ取得ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents 通信選択ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LAN設定ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents CH別月比較ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnSaveGraph As System.Windows.Forms.Button
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ライセンス登録ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mentenance As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents メンテナンスToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 終了ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 制御時間調整ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripTextBoxCompanyName As System.Windows.Forms.ToolStripTextBox

#Region " Private Default "
    ''' <summary>
    ''' GetEncoding throws if the runtime does not provide the named code page, and that would fail
    ''' form construction.
    ''' </summary>
    Private G_encUni As Encoding = Encoding.GetEncoding("utf-16")
    Private G_encSjis As Encoding = Encoding.GetEncoding("shift-jis")

    ''' <summary>
    ''' The client and its stream are held on the form so a single connection can be reused across
    ''' calls rather than reopened each time.
    ''' </summary>
    Private objNetStream As NetworkStream
    Private objTcpClient As TcpClient
    Private Loc_Rcv As String

    ''' <summary>
    ''' The list starts empty and can grow without a fixed buffer size.
    ''' </summary>
    Private Loc_lByte As New List(Of Byte)

    ''' <summary>
    ''' The graph type starts at 0 on every new form instance.
    ''' </summary>
    Private Loc_MyDispGraphType As Integer = 0

#End Region

#Region " WEB.configファイル定数 "

    Private Const C_Me As String = "GalvoRoEcoViewer"

    Private Const C_MyTitle As String = "[GalvoRo]EcoDataViewer"
    Public Const GC_START_MSG As String = "Start."
    Public Const GC_END_MSG As String = "End."

    ''' <summary>
    ''' If the named face is missing, GDI+ substitutes a default font rather than throwing.
    ''' </summary>
    Private pf9 As New Font("MS GOTHIC", 9)
    Private pf10 As New Font("MS GOTHIC", 10)
    Private pf11 As New Font("MS GOTHIC", 11, FontStyle.Bold)

    Private Loc_Trial As String = "【試用版】"

    Private Loc_AdjMsg As String = "Adjval"

    Private Const C_FILEEXT As String = ".JPG"
    ''' <summary>
    ''' This uses FileDialog.Filter syntax, with a description before the bar and a wildcard pattern
    ''' after it, matching C_FILEEXT.
    ''' </summary>
    Private Const C_FILTER As String = "JPGファイル(*.JPG)|*.JPG"
    Private Const C_PIC_DEFAULTFILENAME As String = "Screen"
#End Region

    ''' <summary>
    ''' InitializeComponent must run before any control field is used, because those fields are
    ''' Nothing until then.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
