' Declares, for one part of the main window, the labels, panels and text boxes the form holds,
' plus the socket fields, screen sizes and numeric constants that the rest of the class can share.
' Because the class is Partial, these members join any others declared under the same name, so
' each Friend WithEvents control can be reached, and have Handles clauses bound to it, from any
' part of FrmMain. The constants are fixed when the code is built, so changing one changes every
' use of it. No method runs here; only names, types and values are set.
Imports System.Threading
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Net.Mail
Imports System.Net.Sockets
Imports System.Data.OleDb
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The thirty lblKOKISts labels run from 30 down to 01 through this list, with panels and title
    ''' labels placed between them; only the two-digit suffix tells them apart.
    ''' </summary>
    Friend WithEvents lblKOKISts30 As System.Windows.Forms.Label
    Friend WithEvents lblKOKISts29 As System.Windows.Forms.Label
    Friend WithEvents lblKOKISts28 As System.Windows.Forms.Label
    Friend WithEvents lblKOKISts27 As System.Windows.Forms.Label
    Friend WithEvents lblKOKISts26 As System.Windows.Forms.Label
    Friend WithEvents lblKOKISts25 As System.Windows.Forms.Label
    Friend WithEvents lblKOKISts24 As System.Windows.Forms.Label
    Friend WithEvents lblKOKISts23 As System.Windows.Forms.Label
    Friend WithEvents lblKOKISts22 As System.Windows.Forms.Label
    Friend WithEvents lblKOKISts21 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblKOKITstTtl02 As System.Windows.Forms.Label
    Friend WithEvents lblKOKISts20 As System.Windows.Forms.Label
    Friend WithEvents lblKOKISts19 As System.Windows.Forms.Label
    Friend WithEvents lblKOKISts18 As System.Windows.Forms.Label
    Friend WithEvents lblKOKISts17 As System.Windows.Forms.Label
    Friend WithEvents lblKOKISts16 As System.Windows.Forms.Label
    Friend WithEvents lblKOKISts15 As System.Windows.Forms.Label
    Friend WithEvents lblKOKISts14 As System.Windows.Forms.Label
    Friend WithEvents lblKOKISts13 As System.Windows.Forms.Label
    Friend WithEvents lblKOKISts12 As System.Windows.Forms.Label
    Friend WithEvents lblKOKISts11 As System.Windows.Forms.Label
    Friend WithEvents lblKOKITstTtl00 As System.Windows.Forms.Label
    Friend WithEvents pnlKOKISts01 As System.Windows.Forms.Panel
    Friend WithEvents lblKOKITstTtl01 As System.Windows.Forms.Label
    Friend WithEvents lblKOKISts10 As System.Windows.Forms.Label
    Friend WithEvents lblKOKISts09 As System.Windows.Forms.Label
    Friend WithEvents lblKOKISts08 As System.Windows.Forms.Label
    Friend WithEvents lblKOKISts07 As System.Windows.Forms.Label
    Friend WithEvents lblKOKISts06 As System.Windows.Forms.Label
    Friend WithEvents lblKOKISts05 As System.Windows.Forms.Label
    Friend WithEvents lblKOKISts04 As System.Windows.Forms.Label
    Friend WithEvents lblKOKISts03 As System.Windows.Forms.Label
    Friend WithEvents lblKOKISts02 As System.Windows.Forms.Label
    Friend WithEvents lblKOKISts01 As System.Windows.Forms.Label
    ''' <summary>
    ''' Like pnl30MinX and pnl3SecX, this field has the type RoundedPanel, not the stock Panel used
    ''' for Panel1 and pnlKOKISts01.
    ''' </summary>
    Friend WithEvents pnl10Sec As RoundedPanel
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents lblTtl3 As System.Windows.Forms.Label
    Friend WithEvents txtCONNECTSTS As System.Windows.Forms.TextBox
    Friend WithEvents txtZan As System.Windows.Forms.TextBox
    Friend WithEvents txtAlmSts As System.Windows.Forms.TextBox
    Friend WithEvents txtAlmGrp As System.Windows.Forms.TextBox
    Friend WithEvents lblTitle05 As System.Windows.Forms.Label
    Friend WithEvents lblTitle03 As System.Windows.Forms.Label
    Friend WithEvents lblTitle04 As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents txtYSVal As System.Windows.Forms.TextBox
    Friend WithEvents txtDMVal As System.Windows.Forms.TextBox
    Friend WithEvents lblTitle02 As System.Windows.Forms.Label
    Friend WithEvents lblTitle01 As System.Windows.Forms.Label
    Friend WithEvents txtDataUpdate As System.Windows.Forms.TextBox
    Friend WithEvents txtEventVelmeLinSND As System.Windows.Forms.TextBox
    Friend WithEvents txtEventVelmeLinRCV As System.Windows.Forms.TextBox
    Friend WithEvents pnl30MinX As RoundedPanel
    Friend WithEvents lblTtl1 As System.Windows.Forms.Label
    ''' <summary>
    ''' The three limit text boxes end in GENKAI, KEIKAI and CHUUI, the same words that end the
    ''' three C_KEIHOU constants below.
    ''' </summary>
    Friend WithEvents txtLimitGENKAI As System.Windows.Forms.TextBox
    Friend WithEvents txtLimitKEIKAI As System.Windows.Forms.TextBox
    Friend WithEvents txtLimitCHUUI As System.Windows.Forms.TextBox
    Friend WithEvents lblAlm3 As System.Windows.Forms.Label
    Friend WithEvents lblAlm2 As System.Windows.Forms.Label
    Friend WithEvents lblAlm1 As System.Windows.Forms.Label
    Friend WithEvents txtMaxDm As System.Windows.Forms.TextBox
    Friend WithEvents lblTitle13 As System.Windows.Forms.Label
    Friend WithEvents txtTotalVal As System.Windows.Forms.TextBox
    Friend WithEvents lblTitle12 As System.Windows.Forms.Label
    Friend WithEvents txtShoEne As System.Windows.Forms.TextBox
    Friend WithEvents lblTitle11 As System.Windows.Forms.Label
    Friend WithEvents pnl3SecX As RoundedPanel
    Friend WithEvents lblTtl2 As System.Windows.Forms.Label
    Friend WithEvents txtKokiPow As System.Windows.Forms.TextBox
    Friend WithEvents lblACPowerUsed As System.Windows.Forms.Label
    Friend WithEvents lblCompany As System.Windows.Forms.Label

    ''' <summary>
    ''' Dim at class level makes these fields Private, and the form holds a single TcpClient and
    ''' NetworkStream pair, so every part of the class shares one connection.
    ''' </summary>
    Dim objNetStream As System.Net.Sockets.NetworkStream
    Dim objTcpClient As System.Net.Sockets.TcpClient
    ''' <summary>
    ''' With no initializer this String starts as Nothing, not as an empty string, and stays that
    ''' way until something assigns it.
    ''' </summary>
    Dim Loc_Rcv As String


    '********************
    '** 定数　　　
    Private Const DispLogMax As Integer = 9000                  'ログ最大
    Private Const C_Me As String = "GalvoRo"          '自分自身の名前（エラーLOG用）
    ''' <summary>
    ''' These two constants are Public, unlike the Private and Dim-declared members, so code outside
    ''' the form can read them as FrmMain.GC_START_MSG and FrmMain.GC_END_MSG.
    ''' </summary>
    Public Const GC_START_MSG As String = "Start."
    Public Const GC_END_MSG As String = "End."

    ''' <summary>
    ''' The array is declared without a size, so it is Nothing until it is dimensioned or assigned;
    ''' indexing it before then throws a NullReferenceException.
    ''' </summary>
    Dim Loc_lblKOKISts() As Label                   'ラベルのデータ管理(各種アラームON/OFF、パラメータ等)

    '**************************************
    Dim clGlaph As clsGraphView
    ''' <summary>
    ''' Form_X by Form_Y is 1016 by 720, and Panel_X by Panel_Y is 1008 by 640, so the panel is 8
    ''' narrower and 80 shorter than the form; the two pnlKOKISts heights below differ by 213, from
    ''' 499 full to 286 short.
    ''' </summary>
    Const Form_X As Integer = 1016
    '** 定数　　　
    Const Form_Y As Integer = 720
    '** 定数　　　
    Const Panel_X As Integer = 1008
    '** 定数　　　
    Const Panel_Y As Integer = 640
    '** 定数　　　

    Const Panel_Y_pnlKOKISts_FULL As Integer = 499
    '** 定数　　　
    Const Panel_Y_pnlKOKISts_SHRT As Integer = 286

    '(パネル定数一覧)
    Dim Loc_ScreenWidth As Integer                          '今回処理中のパネルの幅
    '****************************パネル
    Dim Loc_ScreenHeigh As Integer                          '今回処理中のパネルの高さ
    '****************************パネル

    '****** ６カ所のパネルの色設定 **********
    '******<　片方パターン　>****************
    '******<　両方パターン　>****************

    ''＊＊＊注意＊＊＊　ALARMCOL_BACKNORMALは設定ファイルの設定値を読み込むよう変更．デフォルト条件は，設定ファイルに記述　2014/05/21



    '*Panel_KOKISTS
    '***************************** Label3sec_Connect部(定数群)
    '(色制御LOCAL値)
    ''' <summary>
    ''' The three alarm levels are 1, 2 and 3, kept apart from 0, the no-blink value. Any new level
    ''' must take a value other than 0, or it will read as no request.
    ''' </summary>
    Const C_KEIHOU_CHUUI As Integer = 1                     'データ受信時に1:3sec=注意 (条件：上記制御数　以上)
    ''' <summary>
    ''' At 2, KEIKAI sits between CHUUI at 1 and GENKAI at 3, so plain integer comparison of these
    ''' constants follows the same order as their values.
    ''' </summary>
    Const C_KEIHOU_KEIKAI As Integer = 2                    'データ受信時に2:10sec=警戒 (条件：上記制御数は定数)
    ''' <summary>
    ''' GENKAI holds the highest value, 3; a test such as level &gt;= C_KEIHOU_KEIKAI is true for 2
    ''' and 3 and false for 1.
    ''' </summary>
    Const C_KEIHOU_GENKAI As Integer = 3                    'データ受信時に3:30min=限界 (条件：上記制御数は定数)
    '*****************************

    '***********************************************Def_INCLUDE

    Const C_REQPAGEMAX As Integer = 9

    '-------------------------------------------------
    '-------------------------------------------------
    '** 定数　　　
    Const C_TMRVelmeLinSEND_RTNCNT As Integer = 30
    '** 定数　　　
    Const C_TCPOPENREQ_CNT As Integer = 30
    '-------------------------------------------------

    '(Event変数)
    Const C_EVENT As String = "#EVENT#"

    '2013/04/08 Start改造
    '** 定数　　　
    Const C_PILOT_SNDRCV_DEFCNT As Integer = 1
    '2013/04/08　End

    '2014/04/26 パルス
    '(パルス計算からの定数)
    '** 定数　　　
    Const C_UPDOWN As Double = 10.0                 'パルス数値による上下差分
End Class
