' Event handlers and helpers of the main form. Load runs the setup steps in order: controls
' disabled, ini settings, license, language, multi-group reset, first screen. It then starts a
' one-second one-shot timer whose tick finishes the visible setup. Most menu and toolbar handlers
' set G_IF_* globals as call parameters and then call a sub* dialog or job, and many stop first
' when DoLicenseCANDOFUNC returns nonzero. The link is chosen with cmbTCPRS232C into G_TCP, opened
' by BtnRSOpen and checked with IsOpen, and closed through DoCloseProc from both 切断 and
' FormClosed. The toolbar routes open, close and exit through the buttons' PerformClick, so each
' button's Enabled state decides whether the action may run.
Partial Public Class FrmMain
    Inherits Form



#Region "デモ画面"

    ''' <summary>
    ''' Sets colors from three globals. G_GamenType picks plain (0) or picture background,
    ''' G_GamenTypeNew picks the layout, and G_DispKOKISts picks white (0) or black mode. Panel
    ''' colors are set only for G_GamenType 0. With a picture background the panels keep their
    ''' present colors and only the graph is made see-through.
    ''' </summary>
    Private Sub DoSetupColor()
        ' For type 0 with the older layout, picGraph keeps whatever BackColor it already has.
        If G_GamenType = 0 Then
            If G_GamenTypeNew = C_GAMENTYPENEW_1 Then

                picGraph.BackColor = Loc_COLOR_BACKNEW
            End If
        Else
            '最初に背景画像を表示していたので、背景を透過にする(グラフがダイレクトに見えるため)
            picGraph.BackColor = Color.Transparent
        End If

        '通信基本設定の表示色設定　モード(白:0/黒:1)
        If G_DispKOKISts = C_DispKOKISts_0 Then
            ' When a background picture is in use, this white-mode branch sets no panel colors.
            If G_GamenType = 0 Then
                ' The new layout uses the same Loc_COLOR_BACKNEW* set here and in the black
                ' branch, so the white/black setting only changes colors in the older layout.
                If G_GamenTypeNew = C_GAMENTYPENEW_1 Then
                    Me.BackColor = Loc_COLOR_BACKNEW
                    pnlMain.BackColor = Loc_COLOR_BACKNEW
                    pnlControl.BackColor = Loc_COLOR_BACKNEW
                    pnl30MinX.BackColor = Loc_COLOR_BACKNEW3
                    pnl3SecX.BackColor = Loc_COLOR_BACKNEW4
                    pnl10Sec.BackColor = Loc_COLOR_BACKNEW2
                    pnlKOKIsts.BackColor = Loc_COLOR_BACKNEW
                Else
                    'ユーザコントロールの色の設定(白)
                    '背景色
                    Me.BackColor = Loc_FORMCOL_BACK                      'パネル(コントロール)にする色（全面）
                    pnlMain.BackColor = Loc_PNLMAINCOL_BACK              'パネル(Main)にする色
                    pnlControl.BackColor = Loc_PNLCONTROL_BACK           'パネルコントロールにする色
                    pnl30MinX.BackColor = Loc_PNL30MIN_BACK              'パネル30minにする色
                    pnl3SecX.BackColor = Loc_PNL3SEC_BACK                'パネル3secにする色
                    pnl10Sec.BackColor = Loc_PNL10SEC_BACK               'パネル10secにする色
                    pnlKOKIsts.BackColor = Loc_PNLKOKISTS_BACK           'パネル子機状態にする色

                End If
            End If
        Else
            '黒
            If G_GamenType = 0 Then
                ' Same assignments as the white-mode new layout; only the older layout below has
                ' separate black colors.
                If G_GamenTypeNew = C_GAMENTYPENEW_1 Then
                    Me.BackColor = Loc_COLOR_BACKNEW
                    pnlMain.BackColor = Loc_COLOR_BACKNEW
                    pnlControl.BackColor = Loc_COLOR_BACKNEW
                    pnl30MinX.BackColor = Loc_COLOR_BACKNEW3
                    pnl3SecX.BackColor = Loc_COLOR_BACKNEW4
                    pnl10Sec.BackColor = Loc_COLOR_BACKNEW2
                    pnlKOKIsts.BackColor = Loc_COLOR_BACKNEW
                Else

                    Me.BackColor = Loc_FORMCOL_BACK2                     'パネル(コントロール)にする色（全面）
                    pnlMain.BackColor = Loc_PNLMAINCOL_BACK2             'パネル(Main)にする色
                    pnlControl.BackColor = Loc_PNLCONTROL_BACK2          'パネルコントロールにする色
                    pnl30MinX.BackColor = Loc_PNL30MIN_BACK2             'パネル30minにする色
                    pnl3SecX.BackColor = Loc_PNL3SEC_BACK2               'パネル3secにする色
                    pnl10Sec.BackColor = Loc_PNL10SEC_BACK2              'パネル10secにする色
                    pnlKOKIsts.BackColor = Loc_PNLKOKISTS_BACK2          'パネル子機状態にする色
                End If
            End If
        End If
        ' Alarm labels and the connection box are reset to their normal colors whatever branch ran
        ' above, so calling this also clears any alarm or connection highlight.
        lblAlm1.BackColor = Loc_ALARMCOL_BACKNORMAL
        lblAlm2.BackColor = Loc_ALARMCOL_BACKNORMAL
        lblAlm3.BackColor = Loc_ALARMCOL_BACKNORMAL
        lblAlm1.ForeColor = Loc_ALARM1COL_FORE
        lblAlm2.ForeColor = Loc_ALARM2COL_FORE
        lblAlm3.ForeColor = Loc_ALARM3COL_FORE
        txtCONNECTSTS.BackColor = Loc_CONNECTCOL_BACKNORMAL
        txtCONNECTSTS.ForeColor = Loc_CONNECTCOL_FORENORMAL


    End Sub

    ''' <summary>
    ''' Type 1 loads one fixed picture and type 2 loads the picture listed for the current month.
    ''' Any failure leaves G_GamenType at 0, so code that reads G_GamenType afterwards sees whether
    ''' a picture is really shown. Other type values leave the background untouched.
    ''' </summary>
    Private Sub DoDispBACKPICandCompanyEtc()


        Select Case G_GamenType
            Case 1

                '背景画像変更
                Dim sFullPath As String
                ' The file name from the settings is joined to G_MyPath with a backslash, so it
                ' must be a name relative to that folder.
                sFullPath = G_MyPath & "\" & G_GamenBackJpg
                DoLoadBackPicScreen(sFullPath)

            Case 2
                '月毎で画像を指定し、サーバーから取得する。
                Dim iMM As Integer
                ' Example: on a day in March iMM is 3, and G_GamenBackPicJpg_Month(3) names that
                ' month's picture.
                iMM = System.DateTime.Today.Month
                Dim sFullPath As String
                ' DateTime.Month lies in 1 to 12; the check keeps the array index in range before
                ' it is read.
                If iMM < 1 Or iMM > 12 Then
                    G_GamenType = 0
                Else
                    ' An empty entry for the month means no picture for it, and the screen drops
                    ' back to the plain type 0.
                    If G_GamenBackPicJpg_Month(iMM) <> "" Then
                        sFullPath = G_MyPath & "\" & G_GamenBackPicJpg_Month(iMM)
                        DoLoadBackPicScreen(sFullPath)
                    Else
                        G_GamenType = 0
                    End If
                End If

        End Select

        '会社名等(上位にて作成方法を変える。二つ)
        DoDispCompanyNameEtc()


    End Sub

    Private Sub DoDispCompanyNameEtc()
    End Sub

    ''' <summary>
    ''' Loads the form's BackgroundImage. Whenever it cannot, because the type is already 0, the
    ''' file is missing or the load throws, it sets G_GamenType to 0, so the rest of the screen uses
    ''' the plain layout.
    ''' </summary>
    Private Sub DoLoadBackPicScreen(ByVal sFullPath As String)
        ' A type already reset to 0 means a plain screen, so nothing is loaded.
        If G_GamenType = 0 Then
            Exit Sub
        End If
        ' KSPFileIsExist is taken to return 0 for a present file; any other value counts as
        ' missing.
        Dim iRet As Integer = KSPFileIsExist(sFullPath)
        If iRet <> 0 Then
            G_GamenType = 0
            Exit Sub
        End If
        Try
            ' Image.FromFile keeps the file open while the image is in use, so the picture file
            ' stays locked while shown.
            Me.BackgroundImage = System.Drawing.Image.FromFile(sFullPath)
        Catch ex As Exception
            ' A file that exists but cannot be read as an image also falls back to type 0 instead
            ' of stopping startup.
            G_GamenType = 0
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Decides whether the calendar may appear and then hands the request to DoCalenderShowONOFF.
    ''' When the calendar setting is off, or on a short screen with many child units, the calendar
    ''' is hidden whatever bCALDISP asks.
    ''' </summary>
    Private Sub DoLocateAndDispCALENDAR(ByVal bCALDISP As Boolean)

        If G_CalendarShow = C_CalendarShow_0 Then
            DoCalenderShowONOFF(False)
            Exit Sub
        End If


        ''パネル子機状態の大きさをもとに戻す
        '画面の高さ800以下なら　１
        Dim iCALENDARLOCMODE As Integer
        iCALENDARLOCMODE = Loc_CALENDARLOCMODENow
        ' Screens 800 high or less use mode 1. Example: 768 high with G_NumKOKI 60 hides the
        ' calendar and returns, while 768 with 40 units goes on.
        If Loc_ScreenHeigh <= 800 Then
            '１にする
            iCALENDARLOCMODE = C_CALENDARLOCMODE_1
            '50台乗せの場合を考える
            If G_NumKOKI > 50 Then
                DoCalenderShowONOFF(False)
                Exit Sub
            End If
        Else
            iCALENDARLOCMODE = C_CALENDARLOCMODE_0

        End If
        ' When hiding, the child-status panel gets its full height back for the known modes 0 and
        ' 1. Any other current mode returns without calling DoCalenderShowONOFF.
        If bCALDISP = False Then
            'カレンダー表示でない　のだから
            Select Case Loc_CALENDARLOCMODENow
                Case C_CALENDARLOCMODE_0
                    pnlKOKIsts.Height = Panel_Y_pnlKOKISts_FULL
                Case C_CALENDARLOCMODE_1
                    pnlKOKIsts.Height = Panel_Y_pnlKOKISts_FULL
                Case Else
                    Exit Sub
            End Select
        End If
        ' Example: the + button passes True, and tmrOneTime_Tick also passes True for the first
        ' display.
        DoCalenderShowONOFF(bCALDISP)
    End Sub
#End Region


    ''' <summary>
    ''' Called from tmrOneTime_Tick, so the toolbar and panels appear only after Load has finished.
    ''' </summary>
    Private Sub DoVisibleOnonSTART()

        DoVisibleOnOff(True)
    End Sub

    ''' <summary>
    ''' Shows or hides the toolbar and all main panels together. The multi-group menu item and the
    ''' debug panels follow their own globals, not bOnOff.
    ''' </summary>
    Private Sub DoVisibleOnOff(ByVal bOnOff As Boolean)

        'ボタン類表示のコントロール
        ToolStrip1.Visible = bOnOff
        pnl10Sec.Visible = bOnOff
        pnlControl.Visible = bOnOff
        pnl30MinX.Visible = bOnOff
        pnl3SecX.Visible = bOnOff
        picGraph.Visible = bOnOff
        pnlKOKIsts.Visible = bOnOff

        pnlKOKIStsOLD.Visible = bOnOff

        'ライセンス
        If G_MultiGRP_Licence <> 0 Then
            マルチＧＲＰ設定ToolStripMenuItem.Visible = True
        Else
            マルチＧＲＰ設定ToolStripMenuItem.Visible = False
        End If

        'デバックモード
        If G_Debug2 > 0 Then
            ' Debug panels are shown whenever G_Debug2 is above 0, even when bOnOff is False, and
            ' their four labels are cleared on each call.
            pnlOpePanel.Visible = True
            pnlDEBUG.Visible = True
            lblDispDebug1.Text = ""
            lblDispDebug2.Text = ""
            lblDispDebug3.Text = ""
            lblDispDebug4.Text = ""
        Else
            pnlOpePanel.Visible = False
            pnlDEBUG.Visible = False
            Exit Sub
        End If
    End Sub

    Private Sub DoCalenderShowONOFF(ByVal bOnOff As Boolean)

    End Sub





#Region "通信制御"
    ''' <summary>
    ''' Starts from True and only sets False for a closed link. For TCP only C_TCPOPENFLAG_0 counts
    ''' as closed and any other flag value as open; for serial the port's IsOpen is asked.
    ''' </summary>
    Private Function IsOpen() As Boolean
        Dim bRet As Boolean = True
        If G_TCP = True Then
            If G_TCPOpenFlag = C_TCPOPENFLAG_0 Then
                bRet = False
            Else
                'それ以外
            End If
        Else
            If SerialPortVelmeLin.IsOpen <> True Then
                bRet = False
            End If
        End If
        Return bRet
    End Function
    ''' <summary>
    ''' Shared close path for 切断 and for FormClosed. It can run when nothing is open, for example
    ''' when the form closes before any connect.
    ''' </summary>
    Private Sub DoCloseProc()
        'AUTOモードのせい
        Loc_TCPOPEN_REQUESTFlag = C_TCPOPEN_REQUESTFlag_0
        ' G_TCP must still hold the type of the open link here. 通信選択 relies on this by closing
        ' before it changes G_TCP.
        If G_TCP = True Then
            'TCP
            DoTCPClose()
        Else
            'RS
            DoRsClose()
        End If
        ' After the link is down it is marked disconnected and today's maximum demand is saved, so
        ' both 切断 and form close write it.
        G_VelmeLinConnectFlag = C_VelmeLinConnectFlag_0
        DoSaveTodayMaxDemand()
    End Sub

    ''' <summary>
    ''' Index 1 ("TCP/IP", as DoInitScreen fills the list) selects TCP; any other index, including
    ''' no selection (-1), selects serial.
    ''' </summary>
    Private Sub DoSelectTCPRS232C()
        If cmbTCPRS232C.SelectedIndex = 1 Then
            G_TCP = True
        Else
            G_TCP = False

        End If
    End Sub

#End Region

#Region "終了制御"

    ''' <summary>
    ''' Close raises FormClosed, which runs DoCloseProc and the end log, so exit needs no separate
    ''' close step.
    ''' </summary>
    Private Sub DoExit()
        Me.Close()
    End Sub


#End Region

#Region "ラベルロケーション"
    ''' <summary>
    ''' ReDim to 90 gives indices 0 to 90. Index 0 stays empty and 1 to 90 hold the labels, matching
    ''' the 1 To 90 loops in the multi-group handler.
    ''' </summary>
    Private Sub DoLabelWARIATE()
        ReDim Loc_lblKOKISts(90)
        DoLabelWARIATE_lblKOKISts()
    End Sub

    ''' <summary>
    ''' One-based mapping: label number n goes to index n. Loc_lblKOKISts(i).Text is used later, so
    ''' this must run before any loop over the array.
    ''' </summary>
    Private Sub DoLabelWARIATE_lblKOKISts()
        Loc_lblKOKISts(1) = lblKOKISts01
        Loc_lblKOKISts(2) = lblKOKISts02
        Loc_lblKOKISts(3) = lblKOKISts03
        Loc_lblKOKISts(4) = lblKOKISts04
        Loc_lblKOKISts(5) = lblKOKISts05
        Loc_lblKOKISts(6) = lblKOKISts06
        Loc_lblKOKISts(7) = lblKOKISts07
        Loc_lblKOKISts(8) = lblKOKISts08
        Loc_lblKOKISts(9) = lblKOKISts09
        Loc_lblKOKISts(10) = lblKOKISts10
        Loc_lblKOKISts(11) = lblKOKISts11
        Loc_lblKOKISts(12) = lblKOKISts12
        Loc_lblKOKISts(13) = lblKOKISts13
        Loc_lblKOKISts(14) = lblKOKISts14
        Loc_lblKOKISts(15) = lblKOKISts15
        Loc_lblKOKISts(16) = lblKOKISts16
        Loc_lblKOKISts(17) = lblKOKISts17
        Loc_lblKOKISts(18) = lblKOKISts18
        Loc_lblKOKISts(19) = lblKOKISts19
        Loc_lblKOKISts(20) = lblKOKISts20
        Loc_lblKOKISts(21) = lblKOKISts21
        Loc_lblKOKISts(22) = lblKOKISts22
        Loc_lblKOKISts(23) = lblKOKISts23
        Loc_lblKOKISts(24) = lblKOKISts24
        Loc_lblKOKISts(25) = lblKOKISts25
        Loc_lblKOKISts(26) = lblKOKISts26
        Loc_lblKOKISts(27) = lblKOKISts27
        Loc_lblKOKISts(28) = lblKOKISts28
        Loc_lblKOKISts(29) = lblKOKISts29
        Loc_lblKOKISts(30) = lblKOKISts30
        Loc_lblKOKISts(31) = lblKOKISts31
        Loc_lblKOKISts(32) = lblKOKISts32
        Loc_lblKOKISts(33) = lblKOKISts33
        Loc_lblKOKISts(34) = lblKOKISts34
        Loc_lblKOKISts(35) = lblKOKISts35
        Loc_lblKOKISts(36) = lblKOKISts36
        Loc_lblKOKISts(37) = lblKOKISts37
        Loc_lblKOKISts(38) = lblKOKISts38
        Loc_lblKOKISts(39) = lblKOKISts39
        Loc_lblKOKISts(40) = lblKOKISts40
        Loc_lblKOKISts(41) = lblKOKISts41
        Loc_lblKOKISts(42) = lblKOKISts42
        Loc_lblKOKISts(43) = lblKOKISts43
        Loc_lblKOKISts(44) = lblKOKISts44
        Loc_lblKOKISts(45) = lblKOKISts45
        Loc_lblKOKISts(46) = lblKOKISts46
        Loc_lblKOKISts(47) = lblKOKISts47
        Loc_lblKOKISts(48) = lblKOKISts48
        Loc_lblKOKISts(49) = lblKOKISts49
        Loc_lblKOKISts(50) = lblKOKISts50
        Loc_lblKOKISts(51) = lblKOKISts51
        Loc_lblKOKISts(52) = lblKOKISts52
        Loc_lblKOKISts(53) = lblKOKISts53
        Loc_lblKOKISts(54) = lblKOKISts54
        Loc_lblKOKISts(55) = lblKOKISts55
        Loc_lblKOKISts(56) = lblKOKISts56
        Loc_lblKOKISts(57) = lblKOKISts57
        Loc_lblKOKISts(58) = lblKOKISts58
        Loc_lblKOKISts(59) = lblKOKISts59
        Loc_lblKOKISts(60) = lblKOKISts60
        Loc_lblKOKISts(61) = lblKOKISts61
        Loc_lblKOKISts(62) = lblKOKISts62
        Loc_lblKOKISts(63) = lblKOKISts63
        Loc_lblKOKISts(64) = lblKOKISts64
        Loc_lblKOKISts(65) = lblKOKISts65
        Loc_lblKOKISts(66) = lblKOKISts66
        Loc_lblKOKISts(67) = lblKOKISts67
        Loc_lblKOKISts(68) = lblKOKISts68
        Loc_lblKOKISts(69) = lblKOKISts69
        Loc_lblKOKISts(70) = lblKOKISts70
        Loc_lblKOKISts(71) = lblKOKISts71
        Loc_lblKOKISts(72) = lblKOKISts72
        Loc_lblKOKISts(73) = lblKOKISts73
        Loc_lblKOKISts(74) = lblKOKISts74
        Loc_lblKOKISts(75) = lblKOKISts75
        Loc_lblKOKISts(76) = lblKOKISts76
        Loc_lblKOKISts(77) = lblKOKISts77
        Loc_lblKOKISts(78) = lblKOKISts78
        Loc_lblKOKISts(79) = lblKOKISts79
        Loc_lblKOKISts(80) = lblKOKISts80
        Loc_lblKOKISts(81) = lblKOKISts81
        Loc_lblKOKISts(82) = lblKOKISts82
        Loc_lblKOKISts(83) = lblKOKISts83
        Loc_lblKOKISts(84) = lblKOKISts84
        Loc_lblKOKISts(85) = lblKOKISts85
        Loc_lblKOKISts(86) = lblKOKISts86
        Loc_lblKOKISts(87) = lblKOKISts87
        Loc_lblKOKISts(88) = lblKOKISts88
        Loc_lblKOKISts(89) = lblKOKISts89
        Loc_lblKOKISts(90) = lblKOKISts90
    End Sub
#End Region

#Region "FORM_CLOSE"
    ''' <summary>
    ''' Runs for every close, whether from BtnExit, the toolbar or the window frame. The link is
    ''' closed and demand saved before the end message is logged.
    ''' </summary>
    Private Sub FrmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        DoCloseProc()
        '終了時ログ
        KSPLogging(GC_END_MSG)
    End Sub
#End Region


    '************************************************************************************
    '* 機能: フォームロード
    '************************************************************************************
    Private Sub FrmMain_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' The icon is kept in G_MyIcon as well as set on this form.
        G_MyIcon = Global.GalvoRo.My.Resources.Resources.icoDEMANDWATCH
        Icon = G_MyIcon

        'コントロールの使用可、使用不可
        DoControlEnableDisable(False)

        'ローカル変数の内容を**.iniファイルから
        DoInit()

        'ライセンス制察（Initが必要）
        DoInitLicenseProc()

        ' The language is set up after DoInit and the license step, both of which load the
        ' settings it may read.
        DoInitLanguage()
        DoInitLanguage_Default()

        ' Without the multi-group license the current folder is forced to 0, and every folder slot
        ' from 1 to GC_FOLDERNO_MAX has its address and name emptied and written back by
        ' DoDataPath_SaveInf.
        DoInit_MultiGRP_License()
        If G_MultiGRP_Licence = 0 Then
            'ユーザーをＭＡＩＮフォルダＮｏに合わせる
            G_CurrentFolderNo = 0
            Dim i As Integer
            ' Slot 0 is not cleared; only slots 1 to GC_FOLDERNO_MAX are.
            For i = 1 To GC_FOLDERNO_MAX
                G_FolderIPADR(i) = ""
                G_FolderLocName(i) = ""
            Next
            DoDataPath_SaveInf()
        End If
        '言語切り替え（子機数による）
        DoSwitchingLanguage()

        'データ表示
        DoInitScreen()

        ' Folder status is drawn after DoInitScreen, and only after the folder number may have
        ' been reset above.
        DoDispFolderStatus()

        DoDemandEcoViewerInit()
        If G_NumKOKI < G_ChNameCnt Then
        End If

        ' A positive result from DoIsNeedIDPASS opens the ID/password setup while the form is
        ' still loading.
        If DoIsNeedIDPASS() > 0 Then
            'IDPASSWORDを設定していない場合の処理
            'ＩＤ／パスワードの設定
            subIDPASSSet()
        End If

        ' The rest of the display waits for tmrOneTime, which fires once 1000 ms later and turns
        ' itself off on its first tick.
        tmrOneTime.Interval = 1000
        tmrOneTime.Enabled = True

    End Sub

    '************************************************************************************
    '* 機能: フォームリサイズ処理
    '************************************************************************************
    Private Sub FrmMain_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        ' Any restore from maximized snaps back to maximized; only minimizing is left alone, so
        ' the window is never shown normal-sized.
        If Me.WindowState <> FormWindowState.Minimized Then
            Me.WindowState = FormWindowState.Maximized
        End If

    End Sub

#Region "エコデータ取得（子機直接）"
    ''' <summary>
    ''' Same settings as エコデータ取得ToolStripMenuItem1: screen type 1, read type 0, connect type 1. The
    ''' G_IF_* values act as parameters of subEcoRead and stay set after the call.
    ''' </summary>
    Private Sub エコデータ取得子機直接ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles エコデータ取得子機直接ToolStripMenuItem.Click
        G_IF_SILENTMODE = C_IF_SILENTMODE_1
        G_IF_TIMESPECIFIED = C_IF_TIMESPECIFIED_0
        G_IF_ECOREAD_SCREENTYPE = C_IF_ECOREAD_SCREENTYPE_1
        G_IF_ECOREAD_TYPE = C_IF_ECOREAD_TYPE_0
        ' Zeroing the last-month and last-day auto flags keeps values from an earlier automatic
        ' run from carrying into this manual call.
        G_IF_LastMonthAutoRecv = 0
        G_IF_LastDayAutoRecv = 0
        G_IF_ECOREAD_CONNECTTYPE = C_IF_ECOREAD_CONNECTTYPE_1
        subEcoRead()
    End Sub
#End Region
#Region "子機設定(Help)"

    ''' <summary>
    ''' Opens the same dialog as 各種子機ＣＨ数設定.
    ''' </summary>
    Private Sub 親機の子機数設定ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 親機の子機数設定ToolStripMenuItem.Click
        subOYAKINOKOKISet()
    End Sub
    ''' <summary>
    ''' Same dialog as the second 親機設定の初期化 menu item.
    ''' </summary>
    Private Sub 親機設定の初期化ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 親機設定の初期化ToolStripMenuItem.Click
        subOYAKISHOKIKA()
    End Sub
#End Region

#Region "メール関連"
    ''' <summary>
    ''' A nonzero result from DoLicenseCANDOFUNC stops the handler before the dialog opens. The same
    ''' guard pattern is used by the other license-gated handlers.
    ''' </summary>
    Private Sub FTP基本設定ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FTP基本設定ToolStripMenuItem.Click
        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) <> 0 Then
            Exit Sub
        End If
        subFTPSet()
    End Sub
#End Region

    Private Sub メンテナンス用設定ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles メンテナンス用設定ToolStripMenuItem.Click
        subMAINTENANCE()
    End Sub
#Region "その他"
    ''' <summary>
    ''' The toolbar button acts only through BtnExit, so it follows the same close path and does
    ''' nothing while BtnExit is disabled.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
        If BtnExit.Enabled = True Then
            BtnExit.PerformClick()
        Else

        End If
    End Sub
    ''' <summary>
    ''' The license check is made here, before the button's own handler, so opening from the toolbar
    ''' also needs GC_LICENSE_BUNRUI1.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton2.Click
        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) <> 0 Then
            Exit Sub
        End If
        If BtnRSOpen.Enabled = True Then
            BtnRSOpen.PerformClick()
        Else

        End If
    End Sub
    ''' <summary>
    ''' Only acts while 切断 is enabled, that is while a link is open.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton3.Click

        If BtnRSClose.Enabled = True Then
            BtnRSClose.PerformClick()
        Else

        End If
    End Sub

    ''' <summary>
    ''' The button shows as checked only while subSendTestMail runs.
    ''' </summary>
    Private Sub ToolStripButton4_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton4.Click
        ToolStripButton4.CheckState = CheckState.Checked
        subSendTestMail()
        ToolStripButton4.CheckState = CheckState.Unchecked
    End Sub

#End Region
    Private Sub 親機時刻設定ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 親機時刻設定ToolStripMenuItem.Click
        subTimeSet()
    End Sub

    Private Sub 警報条件設定ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 警報条件設定ToolStripMenuItem.Click
        subAlarmOptionSet()
    End Sub
    Private Sub 順序制御設定ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 順序制御設定ToolStripMenuItem.Click
        subJUNJOCtlSet()
    End Sub

#Region "制御設定"
    Private Sub 季節帯設定ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 季節帯設定ToolStripMenuItem.Click
        subKISETUTAISet()

    End Sub
    ''' <summary>
    ''' The simple-screen flag is set to 0 here because it is global and may still be 1 from the
    ''' simple menu's path.
    ''' </summary>
    Private Sub 季節別時間帯設定ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 季節別時間帯設定ToolStripMenuItem.Click
        G_IF_SimpleRegScreen = C_IF_SimpleRegScreen_0
        subKISETUBETUTimeSet()
    End Sub

    ''' <summary>
    ''' The simple editor runs first. A result other than C_IF_SimpleRegScreenRet_0 then opens the
    ''' full editor with the simple flag set to 1.
    ''' </summary>
    Private Sub 季節別時間帯設定簡易版ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles 季節別時間帯設定簡易版ToolStripMenuItem.Click
        subKISETUBETUTimeSetSimple()
        If G_IF_SimpleRegScreenRet <> C_IF_SimpleRegScreenRet_0 Then
            G_IF_SimpleRegScreen = C_IF_SimpleRegScreen_1
            subKISETUBETUTimeSet()
        End If
    End Sub

    Private Sub 空調機制御ONOFF設定ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 空調機制御ONOFF設定ToolStripMenuItem.Click
        subKUUCHOUKICTLOnOfSet()
    End Sub
    ''' <summary>
    ''' Resets the simple flag for the same reason as the time-band menu.
    ''' </summary>
    Private Sub 季節別制御設定ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 季節別制御設定ToolStripMenuItem.Click
        G_IF_SimpleRegScreen = C_IF_SimpleRegScreen_0
        subKISETUBETUControlSet()
    End Sub
    ''' <summary>
    ''' Same two-step pattern as the simple time-band menu: simple editor first, then the full
    ''' editor with flag 1 when asked.
    ''' </summary>
    Private Sub 季節別制御設定簡易版ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles 季節別制御設定簡易版ToolStripMenuItem.Click
        subKISETUBETUControlSetSimple()
        If G_IF_SimpleRegScreenRet <> C_IF_SimpleRegScreenRet_0 Then
            G_IF_SimpleRegScreen = C_IF_SimpleRegScreen_1
            subKISETUBETUControlSet()
        End If

    End Sub
    Private Sub 警報制御ONOFF設定ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 警報制御ONOFF設定ToolStripMenuItem.Click
        subKEIHOUCTLOnOfSet()
    End Sub
    Private Sub 警報制御率設定ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 警報制御率設定ToolStripMenuItem.Click
        subKEIHOUCTLPercentSet()
    End Sub

    Private Sub 子機設定ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 子機設定ToolStripMenuItem.Click
        subKOKISetChange()
    End Sub

    Private Sub 曜日制御実行設定ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 曜日制御実行設定ToolStripMenuItem.Click
        subYOUBICTLEXESet()
    End Sub
    Private Sub 曜日制御データ設定ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 曜日制御データ設定ToolStripMenuItem.Click
        subYOUBICTLDataSet()
    End Sub

    Private Sub 季節別制御温度範囲設定ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 季節別制御温度範囲設定ToolStripMenuItem.Click
        subKISETUBETUONDOHANISet()
    End Sub
#End Region

#Region "通信設定"
    ''' <summary>
    ''' After the dialog, if the chosen type G_IF_TCP differs from G_TCP, any open link is closed
    ''' through 切断 first and G_TCP is changed after that. The close therefore still uses the old
    ''' link type.
    ''' </summary>
    Private Sub 通信選択ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 通信選択ToolStripMenuItem.Click
        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI9) <> 0 Then
            Exit Sub
        End If
        subCommSelect()
        ' DoSetCurrentGRP00 follows each of the three link settings dialogs.
        DoSetCurrentGRP00()
        If G_TCP = G_IF_TCP Then
        Else
            '通信状態の変更
            If Me.BtnRSClose.Enabled = True Then
                Me.BtnRSClose.PerformClick()
            Else

            End If
            ' Example: TCP open, serial chosen. 切断 closes the TCP link while G_TCP is still True,
            ' then G_TCP becomes False and the title is redrawn.
            G_TCP = G_IF_TCP
            DoDispTitle()
        End If
    End Sub


    Private Sub COM設定ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles COM設定ToolStripMenuItem.Click
        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI9) <> 0 Then
            Exit Sub
        End If
        subCOMMPORTSet()
        DoSetCurrentGRP00()
    End Sub

    Private Sub TCPIP設定ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TCPIP設定ToolStripMenuItem.Click
        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI9) <> 0 Then
            Exit Sub
        End If
        subLANSet()
        DoSetCurrentGRP00()

    End Sub

    Private Sub 子機数設定ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 子機数設定ToolStripMenuItem.Click
        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI9) <> 0 Then
            Exit Sub
        End If
        subKOKISet()
    End Sub

    Private Sub メール基本設定ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles メール基本設定ToolStripMenuItem.Click
        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI9) <> 0 Then
            Exit Sub
        End If
        subMailBaseInfSet()
    End Sub


    Private Sub メール宛先設定ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles メール宛先設定ToolStripMenuItem.Click
        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI9) <> 0 Then
            Exit Sub
        End If
        subSENDTO()

    End Sub

    ''' <summary>
    ''' No license check, unlike the other items in this menu.
    ''' </summary>
    Private Sub 通信基本設定ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 通信基本設定ToolStripMenuItem.Click
        subCommBaseInf()
    End Sub

    Private Sub 表示基本設定ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 表示基本設定ToolStripMenuItem.Click
        subDispBaseInf()
    End Sub

    ''' <summary>
    ''' Opens the same FTP dialog as FTP基本設定, with the same license check.
    ''' </summary>
    Private Sub FTPToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FTPToolStripMenuItem.Click

        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) <> 0 Then
            Exit Sub
        End If
        'ＦＴＰ設定への導入
        subFTPSet()
    End Sub
#End Region
#Region "マスター登録"

    ''' <summary>
    ''' The title is redrawn once the location dialog returns.
    ''' </summary>
    Private Sub ロケーションマスタ登録ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ロケーションマスタ登録ToolStripMenuItem.Click
        subDispMasterLocation()
        DoDispTitle()
    End Sub

    Private Sub グループマスタ登録ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles グループマスタ登録ToolStripMenuItem.Click
        subDispMasterGroup()
    End Sub

    Private Sub CHマスタ登録ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CHマスタ登録ToolStripMenuItem.Click
        subDispMasterCH()
    End Sub
#End Region

#Region "ライセンス"
    ''' <summary>
    ''' Remembers the folder number before the dialog. The address, port and folder status are
    ''' refreshed every time, but the state is reset only when the folder number changed.
    ''' </summary>
    Private Sub マルチＧＲＰ設定ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles マルチＧＲＰ設定ToolStripMenuItem.Click
        Dim iCurrentGrpIndex As Integer = G_CurrentFolderNo

        subMultiGRPInf()
        txtIPAdr.Text = DoMultiGRP_RetIP()
        txtPortNo.Text = DoMultiGRP_RetPORT().ToString()
        DoDispFolderStatus()

        ' Example: folder 0 changed to 2. The child count is reloaded, alarm defaults and limits
        ' are reset, any open link is closed, all 90 statuses and labels are cleared, and the
        ' viewer is set up again.
        If iCurrentGrpIndex <> G_CurrentFolderNo Then
            '子機数
            G_NumKOKI = DoMultiGRP_KOKISUU()
            'デマアラームオプションの初期設定
            DoInitALARMOPTIONDefault()
            'デマアラームリミットの表示
            DoDispDemandAlarmLimit()

            ' The link to the old group is closed before the title and statuses switch over to the
            ' new group.
            If Me.BtnRSClose.Enabled = True Then
                Me.BtnRSClose.PerformClick()
            Else

            End If
            DoDispTitle()


            '子機状態の可視化処理
            Dim i As Integer
            ' 90 matches the size of Loc_lblKOKISts, filled by DoLabelWARIATE.
            For i = 1 To 90
                G_KokiSts(i) = 0
                G_KokiStsSTR2(i) = ""
            Next
            DoDispKOKISTs_ColorInit()
            DoDispKOKISTs()
            '子機状態にすべて
            For i = 1 To 90
                ' Needs DoLabelWARIATE to have run already; each index from 1 to 90 must hold a
                ' label.
                Loc_lblKOKISts(i).Text = ""
            Next

            'データの初期化★★★★★★★★★★★
            DoDemandEcoViewerInit()

        End If

    End Sub
    Private Sub ライセンス登録ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ライセンス登録ToolStripMenuItem.Click
        'デマコンのライセンス設定
        'パス認証
        subLicenseReg()


    End Sub
#End Region

#Region "子機設定関連"

    ''' <summary>
    ''' Same dialog as 親機の子機数設定.
    ''' </summary>
    Private Sub 各種子機ＣＨ数設定ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 各種子機ＣＨ数設定ToolStripMenuItem.Click
        'CH数設定
        subOYAKINOKOKISet()
    End Sub
    Private Sub 親機設定の初期化ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles 親機設定の初期化ToolStripMenuItem1.Click
        subOYAKISHOKIKA()
    End Sub

    Private Sub 親機ログクリアToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 親機ログクリアToolStripMenuItem.Click
        subOYAKILOGCLEAR()
    End Sub


#End Region
    Private Sub パルス定数設定ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles パルス定数設定ToolStripMenuItem.Click
        subPULSECONSTSet()

    End Sub
    'デマンドデータ取得
    Private Sub デマンドデータ取得ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles デマンドデータ取得ToolStripMenuItem.Click
        ' Demand read sets only the silent, time and auto flags; the eco screen, read and connect
        ' types are not used here.
        G_IF_SILENTMODE = C_IF_SILENTMODE_1
        G_IF_TIMESPECIFIED = C_IF_TIMESPECIFIED_0
        G_IF_LastMonthAutoRecv = 0
        G_IF_LastDayAutoRecv = 0
        subDemandRead()
    End Sub

    ''' <summary>
    ''' Eco read variants differ only in three flags. This one uses screen 0, read 0, connect 0. The
    ''' skip-existing item uses 1, 1, 0, and the direct-from-unit items use 1, 0, 1.
    ''' </summary>
    Private Sub エコデータ取得ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles エコデータ取得ToolStripMenuItem.Click
        G_IF_SILENTMODE = C_IF_SILENTMODE_1
        G_IF_TIMESPECIFIED = C_IF_TIMESPECIFIED_0
        G_IF_ECOREAD_SCREENTYPE = C_IF_ECOREAD_SCREENTYPE_0
        G_IF_ECOREAD_TYPE = C_IF_ECOREAD_TYPE_0
        G_IF_LastMonthAutoRecv = 0
        G_IF_LastDayAutoRecv = 0
        G_IF_ECOREAD_CONNECTTYPE = C_IF_ECOREAD_CONNECTTYPE_0
        subEcoRead()
    End Sub

    ''' <summary>
    ''' Read type 1 is the setting this skip-existing item adds over the plain eco read.
    ''' </summary>
    Private Sub エコデータ取得既存スキップToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles エコデータ取得既存スキップToolStripMenuItem.Click
        G_IF_SILENTMODE = C_IF_SILENTMODE_1
        G_IF_TIMESPECIFIED = C_IF_TIMESPECIFIED_0
        G_IF_ECOREAD_SCREENTYPE = C_IF_ECOREAD_SCREENTYPE_1
        G_IF_ECOREAD_TYPE = C_IF_ECOREAD_TYPE_1
        G_IF_LastMonthAutoRecv = 0
        G_IF_LastDayAutoRecv = 0
        G_IF_ECOREAD_CONNECTTYPE = C_IF_ECOREAD_CONNECTTYPE_0
        subEcoRead()

    End Sub


    Private Sub 生データ表示デマンドToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 生データ表示デマンドToolStripMenuItem.Click
        subDispNAMADataDemand()
    End Sub

    Private Sub 生データ表示空調機ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 生データ表示空調機ToolStripMenuItem.Click
        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) <> 0 Then
            Exit Sub
        End If

        subDispNAMADataEco()
    End Sub

    ''' <summary>
    ''' Sets screen and read type 1 but leaves G_IF_ECOREAD_CONNECTTYPE at whatever value was last
    ''' set.
    ''' </summary>
    Private Sub 温度データ取得ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 温度データ取得ToolStripMenuItem.Click
        G_IF_SILENTMODE = C_IF_SILENTMODE_1
        G_IF_TIMESPECIFIED = C_IF_TIMESPECIFIED_0
        G_IF_ECOREAD_SCREENTYPE = C_IF_ECOREAD_SCREENTYPE_1
        G_IF_ECOREAD_TYPE = C_IF_ECOREAD_TYPE_1
        G_IF_LastMonthAutoRecv = 0
        G_IF_LastDayAutoRecv = 0
        subTempRead()

    End Sub

    Private Sub 生データ表示温度ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 生データ表示温度ToolStripMenuItem.Click
        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) <> 0 Then
            Exit Sub
        End If
        subDispNAMADataTemp()
    End Sub

    Private Sub デマンド履歴ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles デマンド履歴ToolStripMenuItem.Click
        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) <> 0 Then
            Exit Sub
        End If
        subDispDMDALRireki()
    End Sub
    Private Sub 通信履歴ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 通信履歴ToolStripMenuItem.Click
        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) <> 0 Then
            Exit Sub
        End If

        subDispCOMERRireki()
    End Sub

    Private Sub 変更設定履歴ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 変更設定履歴ToolStripMenuItem.Click
        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) <> 0 Then
            Exit Sub
        End If

        subDispUPDRireki()
    End Sub

    Private Sub 電源履歴ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 電源履歴ToolStripMenuItem.Click
        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) <> 0 Then
            Exit Sub
        End If

        subDispPWRRireki()
    End Sub


    ''' <summary>
    ''' Same flags as the direct-from-unit eco read menu item.
    ''' </summary>
    Private Sub エコデータ取得ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles エコデータ取得ToolStripMenuItem1.Click
        G_IF_SILENTMODE = C_IF_SILENTMODE_1
        G_IF_TIMESPECIFIED = C_IF_TIMESPECIFIED_0
        G_IF_ECOREAD_SCREENTYPE = C_IF_ECOREAD_SCREENTYPE_1
        G_IF_ECOREAD_TYPE = C_IF_ECOREAD_TYPE_0
        G_IF_LastMonthAutoRecv = 0
        G_IF_LastDayAutoRecv = 0
        G_IF_ECOREAD_CONNECTTYPE = C_IF_ECOREAD_CONNECTTYPE_1
        subEcoRead()
    End Sub

    Private Sub ToolStripButton9_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton9.Click

    End Sub

    ''' <summary>
    ''' Sets the same manual-run flags as the demand read before the daily report.
    ''' </summary>
    Private Sub 受電電力日報ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 受電電力日報ToolStripMenuItem.Click
        G_IF_SILENTMODE = C_IF_SILENTMODE_1
        G_IF_TIMESPECIFIED = C_IF_TIMESPECIFIED_0
        G_IF_LastMonthAutoRecv = 0
        G_IF_LastDayAutoRecv = 0
        subJUDENDENRYOKUDaily()
    End Sub

    ''' <summary>
    ''' Monthly-mail flag 0 marks this as the manual analysis, not the monthly mail job.
    ''' </summary>
    Private Sub アナライズToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles アナライズToolStripMenuItem.Click
        G_IF_MONTHLYMAIL = C_IF_MONTHLYMAIL_0
        subAnalyzeEcoData()
    End Sub


    Private Sub CH毎比較グラフToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CH毎比較グラフToolStripMenuItem.Click
        subCHCompareGraph()
    End Sub

    ''' <summary>
    ''' Toolbar shortcut to the same dialog as 空調機制御ONOFF設定.
    ''' </summary>
    Private Sub ToolStripButton5_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton5.Click
        subKUUCHOUKICTLOnOfSet()
    End Sub

    ''' <summary>
    ''' Like the menu item, clears the simple flag before the full seasonal control editor.
    ''' </summary>
    Private Sub ToolStripButton6_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton6.Click
        G_IF_SimpleRegScreen = C_IF_SimpleRegScreen_0
        subKISETUBETUControlSet()

    End Sub

    ''' <summary>
    ''' Toolbar shortcut to the same dialog as the 警報制御ONOFF設定 menu item.
    ''' </summary>
    Private Sub ToolStripButton7_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton7.Click
        subKEIHOUCTLOnOfSet()

    End Sub

    ''' <summary>
    ''' Toolbar shortcut to the same dialog as the 警報制御率設定 menu item.
    ''' </summary>
    Private Sub ToolStripButton8_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton8.Click
        subKEIHOUCTLPercentSet()

    End Sub
    ''' <summary>
    ''' The type combo is locked after every open attempt, even a failed one, and is unlocked only
    ''' by 切断.
    ''' </summary>
    Private Sub BtnRSOpen_Click(sender As System.Object, e As System.EventArgs) Handles BtnRSOpen.Click
        DoBtnRSOpen_Click()
        cmbTCPRS232C.Enabled = False
    End Sub

    ''' <summary>
    ''' Opens the link chosen (TCP or RS-232C); on success only 切断 stays available.
    ''' </summary>
    Private Sub DoBtnRSOpen_Click()
        If G_TCP = True Then
            DoTCPOpen()
        Else
            DoRsOpen()
        End If
        ' Success is judged by IsOpen after the open call, not by any value the open routines
        ' return.
        If IsOpen() Then
            BtnRSOpen.Enabled = False
            BtnRSClose.Enabled = True
            ' Lets the send routine run now that the link is up.
            G_SendRoutineEnableFlag = 1
            ' the first status request goes out on the next tick of the send loop
            Loc_VelmeLinSendTimerCNT = C_TMRVelmeLinSEND_RTNCNT
            DoDispConnectSTS(1)
        ElseIf G_TCP = True Then
            ' tried again by tmrSystem until 切断
            Loc_TCPOPEN_REQUESTFlag = C_TCPOPENREQ_CNT
        End If
    End Sub

    ''' <summary>
    ''' 切断: closes the link; the link type may be chosen again.
    ''' </summary>
    Private Sub BtnRSClose_Click(sender As System.Object, e As System.EventArgs) Handles BtnRSClose.Click
        ' The link is closed before the buttons flip, so 接続 only comes back once the close is
        ' done.
        DoCloseProc()
        BtnRSOpen.Enabled = True
        BtnRSClose.Enabled = False
        cmbTCPRS232C.Enabled = True
        DoDispConnectSTS(0)
    End Sub

    ''' <summary>
    ''' The debug panel's send box: the command typed is queued like any other and sent framed.
    ''' </summary>
    Private Sub BtnSend_Click(sender As System.Object, e As System.EventArgs) Handles BtnSend.Click
        ' Empty or whitespace-only input is ignored; the text is queued trimmed.
        If txtSend.Text.Trim.Length = 0 Then Exit Sub
        DoSetQueueVelmeLinCMDREQ_CheckMax(txtSend.Text.Trim)
    End Sub

    ''' <summary>
    ''' Takes effect at once in G_TCP. The combo is disabled while a link is open, so the type
    ''' cannot change under an open link from here.
    ''' </summary>
    Private Sub cmbTCPRS232C_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbTCPRS232C.SelectedIndexChanged
        DoSelectTCPRS232C()
    End Sub

    Private Sub btnDISPCALENDER_Click(sender As System.Object, e As System.EventArgs) Handles btnDISPCALENDER.Click
        ' "+" means the calendar is hidden, so a click shows it and the text becomes "-". Any
        ' other text is treated as a hide request.
        Dim bShow As Boolean = (btnDISPCALENDER.Text = "+")
        btnDISPCALENDER.Text = If(bShow, "-", "+")
        DoLocateAndDispCALENDAR(bShow)
    End Sub

    ''' <summary>
    ''' Alarm test: the prediction the alarm check takes starts from the one shown, then moves by
    ''' C_UPDOWN with + and -.
    ''' </summary>
    Private Sub chkALARMMAILTEST_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkALARMMAILTEST.CheckedChanged
        ' Each toggle, on or off, copies the displayed value into G_DBG_YSVal again, which drops
        ' any earlier + or - steps.
        G_DBG_ALARMDBGMode = chkALARMMAILTEST.Checked
        G_DBG_YSVal = G_DMDisp.YsVal
    End Sub

    Private Sub btnTESTPLUS_Click(sender As System.Object, e As System.EventArgs) Handles btnTESTPLUS.Click
        ' Example: a shown value of 100 and two presses of + give 100 + 2 × C_UPDOWN.
        G_DBG_YSVal += C_UPDOWN
    End Sub

    Private Sub btnTESTMINUS_Click(sender As System.Object, e As System.EventArgs) Handles btnTESTMINUS.Click
        G_DBG_YSVal -= C_UPDOWN
    End Sub

    Private Sub BtnExit_Click(sender As System.Object, e As System.EventArgs) Handles BtnExit.Click
        DoExit()
    End Sub

    ''' <summary>
    ''' Once, one second after Load: shows and enables the toolbar and panels, the background
    ''' picture, the calendar, today's maximum demand and the graph; the right-click menu of the
    ''' form holds the maintenance settings. Then the once-a-month jobs (EVENT.ini): the collection
    ''' of the previous month (asked with FrmConfirm) and the analysis mail. The comm screen shows
    ''' when [SYSTEM] COMMSCREENVIEW asks for it.
    ''' </summary>
    Private Sub tmrOneTime_Tick(sender As System.Object, e As System.EventArgs) Handles tmrOneTime.Tick
        ' The timer is turned off first, so the tick runs only once even if later steps, such as a
        ' confirm dialog, take longer than the interval.
        tmrOneTime.Enabled = False
        DoVisibleOnonSTART()
        ' FrmComm is shown without a modal wait, so the steps below run with it open.
        If G_CommScreenView <> 0 Then FrmComm.Show()
        DoControlEnableDisable(True)
        DoDispBACKPICandCompanyEtc()
        DoLocateAndDispCALENDAR(True)
        DoReadTodayMaxDemand()
        DoSetMaxDemandVal_Init()
        DoInitGraph()
        ' The right-click menu is attached only now, so it is not available during the first
        ' second.
        Me.ContextMenuStrip = ContextMenuStrip1
        ' The link timers start after the graph and maximum demand are set up, and before the
        ' monthly jobs that may read data.
        DoStartLinkTimers()
        DoConfirmAndExecAutoDataRead()
        DoExecAutoMonthlyMail()
    End Sub

End Class
