' Lays out the controls and working fields of a form for setting start and end times. It has 64
' hour and minute combo boxes in four panels of four rows, and each row holds a start time and an
' end time. It also has a channel selector, OK/Cancel buttons, a shared hour/minute pair with
' apply-to-all buttons, a status strip, a blinking message box and three timers. The fields below
' hold the arrays used to work on the combos in bulk, two hour/minute tables, read and write
' channel counters, settings for waiting on an ACK/NAK reply, and the progress and failure
' messages.
Imports System.IO.Ports
Imports System.Threading
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmKISETUBETUTimeSet
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base form dispose itself even if disposing the component container
        ' throws.
        Try
            ' The container may be Nothing, so it is checked first. It is only disposed on an
            ' explicit Dispose call, not during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call must always run so that the form's own window and child controls are
            ' released.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers in other parts of this partial class attach through Handles
    ''' clauses. Friend makes each control reachable from elsewhere in the assembly.
    ''' </summary>
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    ''' <summary>
    ''' The combos follow the pattern cmb, then panel digit, then row digit, then ST or EN (start or
    ''' end), then HH or MM (hour or minute). Rows 11–14 belong to panel 1.
    ''' </summary>
    Friend WithEvents pnl01 As System.Windows.Forms.Panel
    Friend WithEvents lbl24 As System.Windows.Forms.Label
    Friend WithEvents lbl23 As System.Windows.Forms.Label
    Friend WithEvents lbl22 As System.Windows.Forms.Label
    Friend WithEvents lbl21 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each row has four combos: start hour, start minute, end hour and end minute.
    ''' </summary>
    Friend WithEvents cmb14ENMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb14ENHH As System.Windows.Forms.ComboBox
    Friend WithEvents cmb13ENMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb13ENHH As System.Windows.Forms.ComboBox
    Friend WithEvents cmb12ENMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb12ENHH As System.Windows.Forms.ComboBox
    Friend WithEvents cmb14STMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb14STHH As System.Windows.Forms.ComboBox
    Friend WithEvents cmb13STMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb13STHH As System.Windows.Forms.ComboBox
    Friend WithEvents cmb12STMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb12STHH As System.Windows.Forms.ComboBox
    Friend WithEvents cmb11ENMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb11ENHH As System.Windows.Forms.ComboBox
    Friend WithEvents cmb11STMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb11STHH As System.Windows.Forms.ComboBox
    Friend WithEvents lbl04 As System.Windows.Forms.Label
    Friend WithEvents lbl03 As System.Windows.Forms.Label
    Friend WithEvents lbl02 As System.Windows.Forms.Label
    Friend WithEvents lbl01 As System.Windows.Forms.Label
    Friend WithEvents lblTtl03 As System.Windows.Forms.Label
    Friend WithEvents lblTtl02 As System.Windows.Forms.Label
    Friend WithEvents lblTtl01 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    ''' <summary>
    ''' Rows 41–44 belong to panel 4.
    ''' </summary>
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lbl36 As System.Windows.Forms.Label
    Friend WithEvents lbl35 As System.Windows.Forms.Label
    Friend WithEvents lbl34 As System.Windows.Forms.Label
    Friend WithEvents lbl33 As System.Windows.Forms.Label
    Friend WithEvents cmb44ENMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb44ENHH As System.Windows.Forms.ComboBox
    Friend WithEvents cmb43ENMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb43ENHH As System.Windows.Forms.ComboBox
    Friend WithEvents cmb42ENMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb42ENHH As System.Windows.Forms.ComboBox
    Friend WithEvents cmb44STMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb44STHH As System.Windows.Forms.ComboBox
    Friend WithEvents cmb43STMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb43STHH As System.Windows.Forms.ComboBox
    Friend WithEvents cmb42STMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb42STHH As System.Windows.Forms.ComboBox
    Friend WithEvents cmb41ENMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb41ENHH As System.Windows.Forms.ComboBox
    Friend WithEvents cmb41STMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb41STHH As System.Windows.Forms.ComboBox
    Friend WithEvents lbl16 As System.Windows.Forms.Label
    Friend WithEvents lbl15 As System.Windows.Forms.Label
    Friend WithEvents lbl14 As System.Windows.Forms.Label
    Friend WithEvents lbl13 As System.Windows.Forms.Label
    ''' <summary>
    ''' Rows 31–34 belong to panel 3.
    ''' </summary>
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lbl32 As System.Windows.Forms.Label
    Friend WithEvents lbl31 As System.Windows.Forms.Label
    Friend WithEvents lbl30 As System.Windows.Forms.Label
    Friend WithEvents lbl29 As System.Windows.Forms.Label
    Friend WithEvents cmb34ENMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb34ENHH As System.Windows.Forms.ComboBox
    Friend WithEvents cmb33ENMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb33ENHH As System.Windows.Forms.ComboBox
    Friend WithEvents cmb32ENMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb32ENHH As System.Windows.Forms.ComboBox
    Friend WithEvents cmb34STMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb34STHH As System.Windows.Forms.ComboBox
    Friend WithEvents cmb33STMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb33STHH As System.Windows.Forms.ComboBox
    Friend WithEvents cmb32STMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb32STHH As System.Windows.Forms.ComboBox
    Friend WithEvents cmb31ENMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb31ENHH As System.Windows.Forms.ComboBox
    Friend WithEvents cmb31STMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb31STHH As System.Windows.Forms.ComboBox
    Friend WithEvents lbl12 As System.Windows.Forms.Label
    Friend WithEvents lbl11 As System.Windows.Forms.Label
    Friend WithEvents lbl10 As System.Windows.Forms.Label
    Friend WithEvents lbl09 As System.Windows.Forms.Label
    ''' <summary>
    ''' Rows 21–24 belong to panel 2.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lbl27 As System.Windows.Forms.Label
    Friend WithEvents lbl26 As System.Windows.Forms.Label
    Friend WithEvents lbl25 As System.Windows.Forms.Label
    Friend WithEvents cmb24ENMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb24ENHH As System.Windows.Forms.ComboBox
    Friend WithEvents cmb23ENMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb23ENHH As System.Windows.Forms.ComboBox
    Friend WithEvents cmb22ENMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb22ENHH As System.Windows.Forms.ComboBox
    Friend WithEvents cmb24STMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb24STHH As System.Windows.Forms.ComboBox
    Friend WithEvents cmb23STMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb23STHH As System.Windows.Forms.ComboBox
    Friend WithEvents cmb22STMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb22STHH As System.Windows.Forms.ComboBox
    Friend WithEvents cmb21ENMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb21ENHH As System.Windows.Forms.ComboBox
    Friend WithEvents cmb21STMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb21STHH As System.Windows.Forms.ComboBox
    Friend WithEvents lbl08 As System.Windows.Forms.Label
    Friend WithEvents lbl07 As System.Windows.Forms.Label
    Friend WithEvents lbl06 As System.Windows.Forms.Label
    Friend WithEvents lbl05 As System.Windows.Forms.Label
    Friend WithEvents btnGetNewVal As System.Windows.Forms.Button
    ''' <summary>
    ''' This is the channel selector. It is separate from the numbered hour/minute grid.
    ''' </summary>
    Friend WithEvents cmbCHNO As System.Windows.Forms.ComboBox
    Friend WithEvents lblTitle01 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLblMsg As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' This text box is paired with the tmrBlink timer.
    ''' </summary>
    Friend WithEvents txtBlinkMsg As System.Windows.Forms.TextBox
    Friend WithEvents tmrBlink As System.Windows.Forms.Timer
    ''' <summary>
    ''' The three timers fire on the UI thread, so their handlers can touch these controls directly.
    ''' </summary>
    Friend WithEvents tmrOneTime As System.Windows.Forms.Timer
    Friend WithEvents tmrWaitTimeOut As System.Windows.Forms.Timer
    ''' <summary>
    ''' These buttons work with the cmbCommonHOUR and cmbCommonMIN pair below. That pair is not one
    ''' of the 32 grid combos of each kind.
    ''' </summary>
    Friend WithEvents btnALLEndTime As System.Windows.Forms.Button
    Friend WithEvents btnALLStartTime As System.Windows.Forms.Button
    Friend WithEvents cmbCommonMIN As System.Windows.Forms.ComboBox
    Friend WithEvents lblTTLFUN As System.Windows.Forms.Label
    Friend WithEvents cmbCommonHOUR As System.Windows.Forms.ComboBox
    Friend WithEvents lblTTLJI As System.Windows.Forms.Label

#Region "コンストラクター"
    ''' <summary>
    ''' Every control field stays Nothing until InitializeComponent runs, so any setup code must
    ''' follow that call.
    ''' </summary>
    Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。
    End Sub
#End Region

#Region "定数宣言"
    ''' <summary>
    ''' 4 panels × 4 rows × 2 (start and end) gives 32 hour combos and 32 minute combos.
    ''' </summary>
    Const C_COMBOEACH_CNT As Integer = 32 '時間関連のコンボの数
    ''' <summary>
    ''' These arrays let loops reach the numbered hour combos (and, below, the minute combos) by
    ''' index instead of by name.
    ''' </summary>
    Dim Loc_ComboHH() As ComboBox 'コンボ処理用
    Dim Loc_ComboMI() As ComboBox 'コンボ処理用
    ''' <summary>
    ''' In VB the bounds are upper limits, so this holds 100 × 33 Integers: the first index runs
    ''' 0–99 and the second 0–32.
    ''' </summary>
    Dim Loc_StrEndHH(99, C_COMBOEACH_CNT) As Integer
    ''' <summary>
    ''' This has the same 100 × 33 shape as the hour table, so a given index pair means the same
    ''' slot in both tables.
    ''' </summary>
    Dim Loc_StrEndMI(99, C_COMBOEACH_CNT) As Integer
    ''' <summary>
    ''' This starts at 1, not 0.
    ''' </summary>
    Dim Loc_CHNO As Integer = 1     '現在のPLCのCH数
    Const C_NUM_MI As Integer = 4   '分刻みの数
    ''' <summary>
    ''' The bound 4 gives five elements, indexes 0 through 4.
    ''' </summary>
    Dim Loc_MINUTE(C_NUM_MI) As String

    ''' <summary>
    ''' The read and write channel counters both start at 0.
    ''' </summary>
    Dim Loc_ReadCHNo As Integer = 0
    Dim Loc_WritCHNo As Integer = 0
    Dim Loc_STXETXSeqCnt As Integer '正規処理シーケンス
    Dim Loc_AKFlag As Integer       'SendAK用 0:ME=1:SendAK
    '処理結果返答（ACK or NAK)待ち用
    Const C_WAITRCVORTIMEOUT_1STINTERVAL As Integer = 1000
    Const C_WAITRCVORTIMEOUT_INTERVAL As Integer = 100  '処理結果返答待ちの間隔(Msec)
    ''' <summary>
    ''' If one 1000 ms wait is followed by up to 80 waits of 100 ms, the total comes to 1000 + 80 ×
    ''' 100 = 9000 ms.
    ''' </summary>
    Const C_WAITRCVORTIMEOUTCNT As Integer = 80          'x回みてもだめだったらタイムオーバー（ACK/NAK受診ならず）
    ''' <summary>
    ''' This counter is compared against C_WAITRCVORTIMEOUTCNT and starts at 0.
    ''' </summary>
    Dim Loc_WaitRcvorTimeoutCNT As Integer = 0
    ''' <summary>
    ''' This starts as False.
    ''' </summary>
    Dim Loc_EnableComboChange As Boolean = False

    ''' <summary>
    ''' The text ends with "CH:" so a channel number can follow it in the progress message.
    ''' </summary>
    Dim Loc_MSG_01 As String = "読込中...." + "CH:"
    ''' <summary>
    ''' This is the write counterpart of Loc_MSG_01 and also ends with "CH:".
    ''' </summary>
    Dim Loc_MSG_02 As String = "書込中...." + "CH:"
    ''' <summary>
    ''' These three are the failure texts: fetch failed, write failed, and general processing
    ''' failed.
    ''' </summary>
    Dim Loc_MSG_END01 As String = "データ取得に失敗しました。"
    Dim Loc_MSG_END02 As String = "データ書込に失敗しました。"
    Dim Loc_MSG_END03 As String = "データ処理に失敗しました。"

    'STコンボ初期設定用のFLAG
    'ENコンボの項目を検索し、そのSELECTED INDEXをアクティブ時⇒非アクティブ時に移し変える
    Const C_STATIMEBATCHFlag As Integer = 0
    ''' <summary>
    ''' The values 0 and 1 keep the start batch and end batch apart.
    ''' </summary>
    Const C_ENDTIMEBATCHFlag As Integer = 1

    ''' <summary>
    ''' Each form instance creates its own 16-point regular MS GOTHIC font.
    ''' </summary>
    Dim pf16 As New Font("MS GOTHIC", 16, FontStyle.Regular)

#End Region

End Class
