' Sets up the main form's colours and runs its start-up sequence. DoInitScreenBaseColorSPECIAL
' copies a special colour scheme from shared globals onto the form, its panels, buttons, text
' boxes and device status labels. It also sets the alarm colour fields and the band graph pen
' globals. DoInitScreenBaseColor fills form and panel background fields instead of painting
' controls. DoInit clears connection and counter state, calls the other start-up routines in a
' fixed order, writes a start log entry and returns 0.
Option Strict Off
Option Explicit On

#Region "//--- Import ---//"
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.DataVisualization.Charting
#End Region

#Region "//--- Namespace ---//"
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    '//-----------------------------------------------------------------------------------------------------
    '//　バージョン更新履歴
    '//-----------------------------------------------------------------------------------------------------
    '/// <History>
    '/// エコサーベイ Ver.2.0.0
    '/// </History>
    '/// <Update>
    '/// 2012.04.05 [Ver3.07]帯域ごとの最大デマンドの追加
    '/// 2012.04.13 [Ver3.08]一括測定器追加
    '/// 2012.04.18 [Ver3.08]COP機能追加
    '/// </Update>
    '//-----------------------------------------------------------------------------------------------------

#Region "//--- Sub (Do)" ' DoInitScreenBaseColor 基本画面の文字表示・背景に色を設定

    '==========================================================================================
    '= Sub Name: DoInitScreenBaseColorSPECIAL()
    '= ｻ ﾌﾞ 名: 基本画面の文字表示・背景に色を設定
    '==========================================================================================
    Private Sub DoInitScreenBaseColorSPECIAL()

        '//--- 実行条件:開始 ---START-------------------------------------------------------------

        If (G_SpecialScreenType = 0) Then
            ' A type of 0 means no special scheme, so every control, alarm colour and pen colour
            ' below keeps its current value.
            Exit Sub
        End If

        ' The special scheme hides this toolbar button, and nothing in this method shows it again.
        ToolStripButton4.Visible = False

        ' Only a company name longer than two characters recolours the label; names of 0, 1 or 2
        ' characters leave it unchanged.
        If (G_CompanyName.Length > 2) Then
            lblCompany.ForeColor = G_MAIN_FORMTITLEBack
        End If

        '//--- 実行条件:開始 ---START-------------------------------------------------------------

        'カラー定義
        Dim loc_BACKCOL1 As Color = Color.White

        ' Scheme colours come from globals, so this method must run after they are set, or the
        ' controls take whatever those globals hold at that moment.
        Me.BackColor = G_FormBack                                                    '全体

        pnlMain.BackColor = G_pnlMainBack                                            '全体のBOX
        pnl10Sec.BackColor = G_pnl10SecBack
        pnl30MinX.BackColor = G_pnl30MinXBack
        pnl3SecX.BackColor = G_pnl3SecXBack
        pnlKOKIsts.BackColor = G_pnlKOKIstsBack

        ' The control panel has no global of its own and shares the 30-minute panel's background.
        pnlControl.BackColor = G_pnl30MinXBack

        ' The toolbar uses the same title colour as the company label above, so the two match.
        ToolStrip1.BackColor = G_MAIN_FORMTITLEBack

        ' These five value boxes get a fixed white, not a scheme colour, so they look the same in
        ' every special scheme; their text takes the label colour, as the other value boxes do.
        txtDMVal.BackColor = loc_BACKCOL1
        txtYSVal.BackColor = loc_BACKCOL1
        txtAlmGrp.BackColor = loc_BACKCOL1
        txtZan.BackColor = loc_BACKCOL1
        txtAlmSts.BackColor = loc_BACKCOL1
        txtDMVal.ForeColor = G_LabelColor
        txtYSVal.ForeColor = G_LabelColor
        txtAlmGrp.ForeColor = G_LabelColor
        txtZan.ForeColor = G_LabelColor
        txtAlmSts.ForeColor = G_LabelColor

        ''ラベル
        ''帯域デマンド
        lblTitle01.ForeColor = G_LabelColor
        lblTitle02.ForeColor = G_LabelColor
        lblTitle03.ForeColor = G_LabelColor
        lblTitle04.ForeColor = G_LabelColor
        lblTitle05.ForeColor = G_LabelColor

        ''PROCボタン
        BtnRSOpen.BackColor = G_MAIN_PRCBUTTONBack
        ' All three process buttons share one background and the label colour for text.
        BtnRSClose.BackColor = G_MAIN_PRCBUTTONBack
        BtnExit.BackColor = G_MAIN_PRCBUTTONBack

        BtnRSOpen.ForeColor = G_LabelColor
        BtnRSClose.ForeColor = G_LabelColor
        BtnExit.ForeColor = G_LabelColor

        ' These totals use the scheme's item background, unlike the fixed white value boxes above.
        txtShoEne.BackColor = G_ItemBack
        txtTotalVal.BackColor = G_ItemBack
        txtMaxDm.BackColor = G_ItemBack

        lblTitle11.ForeColor = G_LabelColor
        lblTitle12.ForeColor = G_LabelColor
        lblTitle13.ForeColor = G_LabelColor

        '//---- 戻し色を設定:開始 --------------------------------------------------
        '
        txtShoEne.ForeColor = G_LabelColor
        ' This sets the normal text colour for these boxes.
        txtTotalVal.ForeColor = G_LabelColor
        txtMaxDm.ForeColor = G_LabelColor
        '
        txtLimitCHUUI.BackColor = G_ItemBack
        ' The three limit boxes get the same item background and label text as the totals.
        txtLimitKEIKAI.BackColor = G_ItemBack
        txtLimitGENKAI.BackColor = G_ItemBack
        txtLimitCHUUI.ForeColor = G_LabelColor
        txtLimitKEIKAI.ForeColor = G_LabelColor
        txtLimitGENKAI.ForeColor = G_LabelColor

        '//---- 戻し色を設定:終了 --------------------------------------------------


        '//====通常背景の色：開始
        Loc_ALARMCOL_BACKNORMAL = Color.FromArgb(40, 40, 40)         '通常背景
        ' Warning and limit alarms share plain yellow, so they differ only by foreground colour.
        ' Color.FromArgb with three arguments is fully opaque, so (40, 40, 40) is a solid dark
        ' grey.
        Loc_ALARMCOL_BACKALARM = Color.Yellow                     '警報
        Loc_ALARMCOL_BACKALARM_GK = Color.Yellow                   '限界警報
        ' Foregrounds step from light grey (190, 190, 190) to dark yellow (120, 120, 0) to dark
        ' red (160, 0, 0) as the alarm level rises.
        Loc_ALARM1COL_FORE = Color.FromArgb(190, 190, 190)            '通報
        Loc_ALARM2COL_FORE = Color.FromArgb(120, 120, 0)             '警報
        Loc_ALARM3COL_FORE = Color.FromArgb(160, 0, 0)              '無線限界警報

        '//---COP機能追加 'Ver3.08:20120418:追加:開始
        lblACPowerUsed.ForeColor = G_LabelColor

        txtKokiPow.BackColor = G_ItemBack
        txtKokiPow.ForeColor = G_LabelColor

        '//---------------------------------------------
        '//---帯域グラフ用 色設定
        G_SCREENTYPE1_DEFPENCOL = Color.Black
        ' Only the default pen colour is copied to the five pen globals below; the blue one stays
        ' separate.
        G_SCREENTYPE1_DEFPENCOLNew = Color.Blue

        '
        G_SCREENTYPE1_COL_AREAWAKUPEN = G_SCREENTYPE1_DEFPENCOL
        ' All five graph elements take the default black. Changing G_SCREENTYPE1_DEFPENCOL before
        ' these lines recolours them together.
        G_SCREENTYPE1_COL_WAKUPEN = G_SCREENTYPE1_DEFPENCOL
        G_SCREENTYPE1_COL_HASENPEN = G_SCREENTYPE1_DEFPENCOL
        G_SCREENTYPE1_COL_DRAWLINEPEN = G_SCREENTYPE1_DEFPENCOL
        G_SCREENTYPE1_COL_DRAWCHARPEN = G_SCREENTYPE1_DEFPENCOL
        '//---------------------------------------------


        '//---機器状態モニタの色設定
        Dim Loc_i As Integer
        ' The loop starts at 1, so the label array needs indices 1 to 90; with fewer elements the
        ' loop fails part way.
        For Loc_i = 1 To 90
            Loc_lblKOKISts(Loc_i).BackColor = G_ItemBack
        Next Loc_i

        '//---スペシャル系 背景色：終了

    End Sub

    '==========================================================================================
    '= Sub Name: DoInitScreenBaseColor()
    '= ｻ ﾌﾞ 名: 基本画面の文字表示・背景に色を設定
    '==========================================================================================
    Private Sub DoInitScreenBaseColor()

        ' The flag is read once, so later changes to the global have no effect on this call.
        Dim Loc_COLORFlag As Integer = G_MYSCREENBACKCOLORFLAG

        '//====通常背景の色：開始

        '//カラー定義：青パターン
        If (Loc_COLORFlag = 1) Then
            ' Only flag 1 sets the base colours. Any other value leaves these fields as they were
            ' before the call.
            Loc_FORMCOL_BACK = Color.FromArgb(64, 64, 64)
            Loc_PNLMAINCOL_BACK = Color.Gray
            Loc_PNLCONTROL_BACK = Color.Gray

            ' The second set holds darker variants: black for the form and main panel, and (64,
            ' 64, 64) for the control panel.
            Loc_FORMCOL_BACK2 = Color.FromArgb(0, 0, 0)
            Loc_PNLMAINCOL_BACK2 = Loc_FORMCOL_BACK2
            Loc_PNLCONTROL_BACK2 = Color.FromArgb(64, 64, 64)
        End If

        ' Whatever the flag, the four sub-panel fields copy the control panel colour. With flag 1
        ' they become Color.Gray.
        Loc_PNL30MIN_BACK = Loc_PNLCONTROL_BACK
        Loc_PNL3SEC_BACK = Loc_PNLCONTROL_BACK
        Loc_PNL10SEC_BACK = Loc_PNLCONTROL_BACK
        Loc_PNLKOKISTS_BACK = Loc_PNLCONTROL_BACK

        ' The second-set sub-panel fields follow the control panel's second colour in the same
        ' way.
        Loc_PNL30MIN_BACK2 = Loc_PNLCONTROL_BACK2
        Loc_PNL3SEC_BACK2 = Loc_PNLCONTROL_BACK2
        Loc_PNL10SEC_BACK2 = Loc_PNLCONTROL_BACK2
        Loc_PNLKOKISTS_BACK2 = Loc_PNLCONTROL_BACK2


    End Sub
#End Region

#Region "//--- Sub (Proc)" ' DoInit 初期処理
    '==========================================================================================
    '= Sub Name: DoInit()
    '= ｻ ﾌﾞ 名: 初期処理
    '==========================================================================================
    Private Function DoInit() As Integer

        Dim Loc_Ret As Integer

        '// 初期化
        G_TCPOpenFlag = 0                                       'TCP(VelmeLin)接続状態フラグ
        ' Both the connection state and the connection request start at 0 before any protocol
        ' set-up runs.
        Loc_TCPOPEN_REQUESTFlag = 0                             'TCP(VelmeLin)接続要求フラグ
        Loc_SystemCnt = 0

        ' The send-cycle counter restarts at 0 on each call, just like the system counter above.
        Loc_VelmeLinSendCycleCnt = 0                      'VelmeLinカウンター

        '//クライアント名
        G_ClientName(1) = ""

        '//VelmeLinパイ T-1'lot受信:
        Loc_PILOT_Receiving = 0

        '//VelmeLinパイ T-10'lot送信:
        Loc_PILOT_Sending = 0

        '/// <remarks> 2011.04.07 ログデータをDBへ出力するパラメータ初期化項目,追加,Ver2.04,Start<--------
        'DBログデータ出力データ初期化処理
        G_AlarmCheck.DoAlarmCheck_Init()
        '/// <remarks> 2011.04.07 ログデータをDBへ出力するパラメータ初期化項目,追加,Ver2.04,End<--------

        '//---初期設定ファイル読み込み
        Call ModMain.Init(C_Me)

        'モジュール初期化
        Call DoInitDemandWath()

        '//--- 機器数取得 ---Start---------------------------------------------------------
        Call DoReadNumKOKI()

        '//---データパス
        Call DoDataPath_Init()

        '//--- 集約号機数取得 ---Start------------------------------------------------------
        G_NumKOKI = DoMultiGRP_KOKISUU()

        '//---VelmeLin 初期処理
        Call DoInitVelmeLinProtocol()

        '//---機器数取得 & 通信機器選択
        Call DoReadCommSelect()        '//---機器数取得 & 通信機器選択

        '//---初期化 コマンド作成 
        Call DoMakeCNTable()        '//---MODBUS
        ' Both command tables are built after DoReadCommSelect and the protocol set-up, which run
        ' before them. FTP set-up and the start log entry follow. G_NumKOKI has already been set
        ' from DoMultiGRP_KOKISUU, after the device count read and the data path set-up.
        Call DoMakeCNTable2()        '//---VelmeLin

        ''//---FTP 初期化
        Call DoInitFTP()

        '//--- スタートログを書き込む
        Call KSPLogging(GC_START_MSG)

        ' None of the calls above are checked, so the result is 0 on every path that returns.
        Return 0

    End Function
#End Region

End Class
#End Region
