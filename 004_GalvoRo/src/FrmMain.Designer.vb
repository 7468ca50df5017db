Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSplitButton3 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.デマンドデータ取得ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.エコデータ取得既存スキップToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.エコデータ取得ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.生データ表示デマンドToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.生データ表示空調機ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.温度データ取得ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.生データ表示温度ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.履歴ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.電源履歴ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.デマンド履歴ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.通信履歴ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.変更設定履歴ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.エコデータ取得ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSplitButton4 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.CH毎比較グラフToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.受電電力日報ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.アナライズToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSplitButton2 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.親機時刻設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.空調機制御ONOFF設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.季節別制御設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.季節別制御設定簡易版ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.警報制御ONOFF設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.警報制御率設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.警報条件設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.順序制御設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.季節帯設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.季節別時間帯設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.季節別時間帯設定簡易版ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.子機設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.曜日制御実行設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.曜日制御データ設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.季節別制御温度範囲設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.子機数設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.通信選択ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.COM設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TCPIP設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.メール基本設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.メール宛先設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.通信基本設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.表示基本設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FTPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.マスタデータ登録ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ロケーションマスタ登録ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.グループマスタ登録ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CHマスタ登録ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.マルチＧＲＰ設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ライセンス登録ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.各種子機ＣＨ数設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.親機各種設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.親機設定の初期化ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.親機ログクリアToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.パルス定数設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.lblCompany = New System.Windows.Forms.Label()
        Me.pnl3SecX = New GalvoRo.RoundedPanel()
        Me.lblTtl2 = New System.Windows.Forms.Label()
        Me.txtKokiPow = New System.Windows.Forms.TextBox()
        Me.lblACPowerUsed = New System.Windows.Forms.Label()
        Me.pnl30MinX = New GalvoRo.RoundedPanel()
        Me.lblTtl1 = New System.Windows.Forms.Label()
        Me.txtLimitGENKAI = New System.Windows.Forms.TextBox()
        Me.txtLimitKEIKAI = New System.Windows.Forms.TextBox()
        Me.txtLimitCHUUI = New System.Windows.Forms.TextBox()
        Me.lblAlm3 = New System.Windows.Forms.Label()
        Me.lblAlm2 = New System.Windows.Forms.Label()
        Me.lblAlm1 = New System.Windows.Forms.Label()
        Me.txtMaxDm = New System.Windows.Forms.TextBox()
        Me.lblTitle13 = New System.Windows.Forms.Label()
        Me.txtTotalVal = New System.Windows.Forms.TextBox()
        Me.lblTitle12 = New System.Windows.Forms.Label()
        Me.txtShoEne = New System.Windows.Forms.TextBox()
        Me.lblTitle11 = New System.Windows.Forms.Label()
        Me.pnlKOKIsts = New GalvoRo.RoundedPanel()
        Me.pnlKOKIStsOLD = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.lblKOKITstTtl09 = New System.Windows.Forms.Label()
        Me.lblKOKISts90 = New System.Windows.Forms.Label()
        Me.lblKOKISts89 = New System.Windows.Forms.Label()
        Me.lblKOKISts88 = New System.Windows.Forms.Label()
        Me.lblKOKISts87 = New System.Windows.Forms.Label()
        Me.lblKOKISts86 = New System.Windows.Forms.Label()
        Me.lblKOKISts85 = New System.Windows.Forms.Label()
        Me.lblKOKISts84 = New System.Windows.Forms.Label()
        Me.lblKOKISts83 = New System.Windows.Forms.Label()
        Me.lblKOKISts82 = New System.Windows.Forms.Label()
        Me.lblKOKISts81 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.lblKOKITstTtl08 = New System.Windows.Forms.Label()
        Me.lblKOKISts80 = New System.Windows.Forms.Label()
        Me.lblKOKISts79 = New System.Windows.Forms.Label()
        Me.lblKOKISts78 = New System.Windows.Forms.Label()
        Me.lblKOKISts77 = New System.Windows.Forms.Label()
        Me.lblKOKISts76 = New System.Windows.Forms.Label()
        Me.lblKOKISts75 = New System.Windows.Forms.Label()
        Me.lblKOKISts74 = New System.Windows.Forms.Label()
        Me.lblKOKISts73 = New System.Windows.Forms.Label()
        Me.lblKOKISts72 = New System.Windows.Forms.Label()
        Me.lblKOKISts71 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.lblKOKITstTtl07 = New System.Windows.Forms.Label()
        Me.lblKOKISts70 = New System.Windows.Forms.Label()
        Me.lblKOKISts69 = New System.Windows.Forms.Label()
        Me.lblKOKISts68 = New System.Windows.Forms.Label()
        Me.lblKOKISts67 = New System.Windows.Forms.Label()
        Me.lblKOKISts66 = New System.Windows.Forms.Label()
        Me.lblKOKISts65 = New System.Windows.Forms.Label()
        Me.lblKOKISts64 = New System.Windows.Forms.Label()
        Me.lblKOKISts63 = New System.Windows.Forms.Label()
        Me.lblKOKISts62 = New System.Windows.Forms.Label()
        Me.lblKOKISts61 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.lblKOKITstTtl06 = New System.Windows.Forms.Label()
        Me.lblKOKISts60 = New System.Windows.Forms.Label()
        Me.lblKOKISts59 = New System.Windows.Forms.Label()
        Me.lblKOKISts58 = New System.Windows.Forms.Label()
        Me.lblKOKISts57 = New System.Windows.Forms.Label()
        Me.lblKOKISts56 = New System.Windows.Forms.Label()
        Me.lblKOKISts55 = New System.Windows.Forms.Label()
        Me.lblKOKISts54 = New System.Windows.Forms.Label()
        Me.lblKOKISts53 = New System.Windows.Forms.Label()
        Me.lblKOKISts52 = New System.Windows.Forms.Label()
        Me.lblKOKISts51 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.lblKOKITstTtl05 = New System.Windows.Forms.Label()
        Me.lblKOKISts50 = New System.Windows.Forms.Label()
        Me.lblKOKISts49 = New System.Windows.Forms.Label()
        Me.lblKOKISts48 = New System.Windows.Forms.Label()
        Me.lblKOKISts47 = New System.Windows.Forms.Label()
        Me.lblKOKISts46 = New System.Windows.Forms.Label()
        Me.lblKOKISts45 = New System.Windows.Forms.Label()
        Me.lblKOKISts44 = New System.Windows.Forms.Label()
        Me.lblKOKISts43 = New System.Windows.Forms.Label()
        Me.lblKOKISts42 = New System.Windows.Forms.Label()
        Me.lblKOKISts41 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lblKOKITstTtl04 = New System.Windows.Forms.Label()
        Me.lblKOKISts40 = New System.Windows.Forms.Label()
        Me.lblKOKISts39 = New System.Windows.Forms.Label()
        Me.lblKOKISts38 = New System.Windows.Forms.Label()
        Me.lblKOKISts37 = New System.Windows.Forms.Label()
        Me.lblKOKISts36 = New System.Windows.Forms.Label()
        Me.lblKOKISts35 = New System.Windows.Forms.Label()
        Me.lblKOKISts34 = New System.Windows.Forms.Label()
        Me.lblKOKISts33 = New System.Windows.Forms.Label()
        Me.lblKOKISts32 = New System.Windows.Forms.Label()
        Me.lblKOKISts31 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblKOKITstTtl03 = New System.Windows.Forms.Label()
        Me.lblKOKISts30 = New System.Windows.Forms.Label()
        Me.lblKOKISts29 = New System.Windows.Forms.Label()
        Me.lblKOKISts28 = New System.Windows.Forms.Label()
        Me.lblKOKISts27 = New System.Windows.Forms.Label()
        Me.lblKOKISts26 = New System.Windows.Forms.Label()
        Me.lblKOKISts25 = New System.Windows.Forms.Label()
        Me.lblKOKISts24 = New System.Windows.Forms.Label()
        Me.lblKOKISts23 = New System.Windows.Forms.Label()
        Me.lblKOKISts22 = New System.Windows.Forms.Label()
        Me.lblKOKISts21 = New System.Windows.Forms.Label()
        Me.pnlOpePanel = New System.Windows.Forms.Panel()
        Me.BtnSend = New System.Windows.Forms.Button()
        Me.txtSend = New System.Windows.Forms.TextBox()
        Me.txtPortNo = New System.Windows.Forms.TextBox()
        Me.txtIPAdr = New System.Windows.Forms.TextBox()
        Me.lblTitle3 = New System.Windows.Forms.Label()
        Me.cmbTCPRS232C = New System.Windows.Forms.ComboBox()
        Me.txtBaudRate = New System.Windows.Forms.TextBox()
        Me.lblTitle2 = New System.Windows.Forms.Label()
        Me.lblTitle1 = New System.Windows.Forms.Label()
        Me.txtRSComm = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblKOKITstTtl02 = New System.Windows.Forms.Label()
        Me.lblKOKISts20 = New System.Windows.Forms.Label()
        Me.lblKOKISts19 = New System.Windows.Forms.Label()
        Me.lblKOKISts18 = New System.Windows.Forms.Label()
        Me.lblKOKISts17 = New System.Windows.Forms.Label()
        Me.lblKOKISts16 = New System.Windows.Forms.Label()
        Me.lblKOKISts15 = New System.Windows.Forms.Label()
        Me.lblKOKISts14 = New System.Windows.Forms.Label()
        Me.lblKOKISts13 = New System.Windows.Forms.Label()
        Me.lblKOKISts12 = New System.Windows.Forms.Label()
        Me.lblKOKISts11 = New System.Windows.Forms.Label()
        Me.lblKOKITstTtl00 = New System.Windows.Forms.Label()
        Me.pnlKOKISts01 = New System.Windows.Forms.Panel()
        Me.lblKOKITstTtl01 = New System.Windows.Forms.Label()
        Me.lblKOKISts10 = New System.Windows.Forms.Label()
        Me.lblKOKISts09 = New System.Windows.Forms.Label()
        Me.lblKOKISts08 = New System.Windows.Forms.Label()
        Me.lblKOKISts07 = New System.Windows.Forms.Label()
        Me.lblKOKISts06 = New System.Windows.Forms.Label()
        Me.lblKOKISts05 = New System.Windows.Forms.Label()
        Me.lblKOKISts04 = New System.Windows.Forms.Label()
        Me.lblKOKISts03 = New System.Windows.Forms.Label()
        Me.lblKOKISts02 = New System.Windows.Forms.Label()
        Me.lblKOKISts01 = New System.Windows.Forms.Label()
        Me.pnl10Sec = New GalvoRo.RoundedPanel()
        Me.lblTime = New System.Windows.Forms.Label()
        Me.lblTtl3 = New System.Windows.Forms.Label()
        Me.txtCONNECTSTS = New System.Windows.Forms.TextBox()
        Me.txtZan = New System.Windows.Forms.TextBox()
        Me.txtAlmSts = New System.Windows.Forms.TextBox()
        Me.txtAlmGrp = New System.Windows.Forms.TextBox()
        Me.lblTitle05 = New System.Windows.Forms.Label()
        Me.lblTitle03 = New System.Windows.Forms.Label()
        Me.lblTitle04 = New System.Windows.Forms.Label()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.txtYSVal = New System.Windows.Forms.TextBox()
        Me.txtDMVal = New System.Windows.Forms.TextBox()
        Me.lblTitle02 = New System.Windows.Forms.Label()
        Me.lblTitle01 = New System.Windows.Forms.Label()
        Me.pnlKEIHOUTEST = New System.Windows.Forms.Panel()
        Me.btnTEST = New System.Windows.Forms.Button()
        Me.chkALARMMAILTEST = New System.Windows.Forms.CheckBox()
        Me.btnTESTMINUS = New System.Windows.Forms.Button()
        Me.btnTESTPLUS = New System.Windows.Forms.Button()
        Me.pnlDEBUG = New System.Windows.Forms.Panel()
        Me.lblDBGTTL03 = New System.Windows.Forms.Label()
        Me.lblDBGTTL02 = New System.Windows.Forms.Label()
        Me.lblDBGTTL01 = New System.Windows.Forms.Label()
        Me.lblDispDebug4 = New System.Windows.Forms.Label()
        Me.lblDispDebug3 = New System.Windows.Forms.Label()
        Me.lblDispDebug2 = New System.Windows.Forms.Label()
        Me.lblDispDebug1 = New System.Windows.Forms.Label()
        Me.pnlControl = New System.Windows.Forms.Panel()
        Me.BtnRSClose = New System.Windows.Forms.Button()
        Me.BtnRSOpen = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.picGraph = New System.Windows.Forms.PictureBox()
        Me.txtEventFTPStart = New System.Windows.Forms.TextBox()
        Me.txtEventTCP = New System.Windows.Forms.TextBox()
        Me.txtEVENTCheckConDiscon = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.エコデータ取得子機直接ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.親機の子機数設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.親機設定の初期化ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FTP基本設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.メンテナンス用設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblStsLeft = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblSpace = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblStsRight = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLblRCV = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLblSND = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tmrTCP = New System.Windows.Forms.Timer(Me.components)
        Me.tmrBlink = New System.Windows.Forms.Timer(Me.components)
        Me.tmrSystem = New System.Windows.Forms.Timer(Me.components)
        Me.txtEventSystem = New System.Windows.Forms.TextBox()
        Me.tmrVelmeLinRECV = New System.Windows.Forms.Timer(Me.components)
        Me.tmrVelmeLinSEND = New System.Windows.Forms.Timer(Me.components)
        Me.tmrOneTime = New System.Windows.Forms.Timer(Me.components)
        Me.SerialPortVelmeLin = New System.IO.Ports.SerialPort(Me.components)
        Me.btnDISPCALENDER = New System.Windows.Forms.Button()
        Me.tmrFTPStart = New System.Windows.Forms.Timer(Me.components)
        Me.txtEventVelmeLinRCV = New System.Windows.Forms.TextBox()
        Me.txtDataUpdate = New System.Windows.Forms.TextBox()
        Me.txtEventVelmeLinSND = New System.Windows.Forms.TextBox()
        Me.ToolStrip1.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.pnl3SecX.SuspendLayout()
        Me.pnl30MinX.SuspendLayout()
        Me.pnlKOKIsts.SuspendLayout()
        Me.pnlKOKIStsOLD.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnlOpePanel.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlKOKISts01.SuspendLayout()
        Me.pnl10Sec.SuspendLayout()
        Me.pnlKEIHOUTEST.SuspendLayout()
        Me.pnlDEBUG.SuspendLayout()
        Me.pnlControl.SuspendLayout()
        CType(Me.picGraph, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.Green
        Me.ToolStrip1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton5, Me.ToolStripButton6, Me.ToolStripButton7, Me.ToolStripButton8, Me.ToolStripSplitButton3, Me.ToolStripSplitButton4, Me.ToolStripButton9, Me.ToolStripSplitButton2, Me.ToolStripSplitButton1, Me.ToolStripButton4, Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1200, 45)
        Me.ToolStrip1.TabIndex = 31
        Me.ToolStrip1.TabStop = True
        Me.ToolStrip1.Text = "ToolStrip1"
        Me.ToolStrip1.Visible = False
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStripButton5.ForeColor = System.Drawing.Color.Aqua
        Me.ToolStripButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(137, 42)
        Me.ToolStripButton5.Text = "空調機制御ON/OFF"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButton6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStripButton6.ForeColor = System.Drawing.Color.Aqua
        Me.ToolStripButton6.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(125, 42)
        Me.ToolStripButton6.Text = "通常制御率設定"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButton7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStripButton7.ForeColor = System.Drawing.Color.Aqua
        Me.ToolStripButton7.Image = CType(resources.GetObject("ToolStripButton7.Image"), System.Drawing.Image)
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(125, 42)
        Me.ToolStripButton7.Text = "警報制御ON/OFF"
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButton8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStripButton8.ForeColor = System.Drawing.Color.Aqua
        Me.ToolStripButton8.Image = CType(resources.GetObject("ToolStripButton8.Image"), System.Drawing.Image)
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(125, 42)
        Me.ToolStripButton8.Text = "警報制御率設定"
        '
        'ToolStripSplitButton3
        '
        Me.ToolStripSplitButton3.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripSplitButton3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ToolStripSplitButton3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.デマンドデータ取得ToolStripMenuItem, Me.エコデータ取得既存スキップToolStripMenuItem, Me.エコデータ取得ToolStripMenuItem, Me.生データ表示デマンドToolStripMenuItem, Me.生データ表示空調機ToolStripMenuItem, Me.温度データ取得ToolStripMenuItem, Me.生データ表示温度ToolStripMenuItem, Me.履歴ToolStripMenuItem, Me.ToolStripSeparator3, Me.エコデータ取得ToolStripMenuItem1})
        Me.ToolStripSplitButton3.ForeColor = System.Drawing.Color.Aqua
        Me.ToolStripSplitButton3.Image = CType(resources.GetObject("ToolStripSplitButton3.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton3.Name = "ToolStripSplitButton3"
        Me.ToolStripSplitButton3.Size = New System.Drawing.Size(103, 42)
        Me.ToolStripSplitButton3.Text = "データ"
        '
        'デマンドデータ取得ToolStripMenuItem
        '
        Me.デマンドデータ取得ToolStripMenuItem.Name = "デマンドデータ取得ToolStripMenuItem"
        Me.デマンドデータ取得ToolStripMenuItem.Size = New System.Drawing.Size(313, 22)
        Me.デマンドデータ取得ToolStripMenuItem.Text = "デマンドデータ取得"
        '
        'エコデータ取得既存スキップToolStripMenuItem
        '
        Me.エコデータ取得既存スキップToolStripMenuItem.Name = "エコデータ取得既存スキップToolStripMenuItem"
        Me.エコデータ取得既存スキップToolStripMenuItem.Size = New System.Drawing.Size(313, 22)
        Me.エコデータ取得既存スキップToolStripMenuItem.Text = "エコデータ取得(既存スキップ)"
        '
        'エコデータ取得ToolStripMenuItem
        '
        Me.エコデータ取得ToolStripMenuItem.Name = "エコデータ取得ToolStripMenuItem"
        Me.エコデータ取得ToolStripMenuItem.Size = New System.Drawing.Size(313, 22)
        Me.エコデータ取得ToolStripMenuItem.Text = "エコデータ取得"
        '
        '生データ表示デマンドToolStripMenuItem
        '
        Me.生データ表示デマンドToolStripMenuItem.Name = "生データ表示デマンドToolStripMenuItem"
        Me.生データ表示デマンドToolStripMenuItem.Size = New System.Drawing.Size(313, 22)
        Me.生データ表示デマンドToolStripMenuItem.Text = "生データ表示(デマンド)"
        '
        '生データ表示空調機ToolStripMenuItem
        '
        Me.生データ表示空調機ToolStripMenuItem.Name = "生データ表示空調機ToolStripMenuItem"
        Me.生データ表示空調機ToolStripMenuItem.Size = New System.Drawing.Size(313, 22)
        Me.生データ表示空調機ToolStripMenuItem.Text = "生データ表示(空調機)"
        '
        '温度データ取得ToolStripMenuItem
        '
        Me.温度データ取得ToolStripMenuItem.Name = "温度データ取得ToolStripMenuItem"
        Me.温度データ取得ToolStripMenuItem.Size = New System.Drawing.Size(313, 22)
        Me.温度データ取得ToolStripMenuItem.Text = "温度データ取得"
        '
        '生データ表示温度ToolStripMenuItem
        '
        Me.生データ表示温度ToolStripMenuItem.Name = "生データ表示温度ToolStripMenuItem"
        Me.生データ表示温度ToolStripMenuItem.Size = New System.Drawing.Size(313, 22)
        Me.生データ表示温度ToolStripMenuItem.Text = "温度データ表示"
        '
        '履歴ToolStripMenuItem
        '
        Me.履歴ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.電源履歴ToolStripMenuItem, Me.デマンド履歴ToolStripMenuItem, Me.通信履歴ToolStripMenuItem, Me.変更設定履歴ToolStripMenuItem})
        Me.履歴ToolStripMenuItem.Name = "履歴ToolStripMenuItem"
        Me.履歴ToolStripMenuItem.Size = New System.Drawing.Size(313, 22)
        Me.履歴ToolStripMenuItem.Text = "履歴"
        '
        '電源履歴ToolStripMenuItem
        '
        Me.電源履歴ToolStripMenuItem.Name = "電源履歴ToolStripMenuItem"
        Me.電源履歴ToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.電源履歴ToolStripMenuItem.Text = "電源履歴"
        '
        'デマンド履歴ToolStripMenuItem
        '
        Me.デマンド履歴ToolStripMenuItem.Name = "デマンド履歴ToolStripMenuItem"
        Me.デマンド履歴ToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.デマンド履歴ToolStripMenuItem.Text = "デマンド警報履歴"
        '
        '通信履歴ToolStripMenuItem
        '
        Me.通信履歴ToolStripMenuItem.Name = "通信履歴ToolStripMenuItem"
        Me.通信履歴ToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.通信履歴ToolStripMenuItem.Text = "通信エラー履歴"
        '
        '変更設定履歴ToolStripMenuItem
        '
        Me.変更設定履歴ToolStripMenuItem.Name = "変更設定履歴ToolStripMenuItem"
        Me.変更設定履歴ToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.変更設定履歴ToolStripMenuItem.Text = "変更設定履歴"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(310, 6)
        '
        'エコデータ取得ToolStripMenuItem1
        '
        Me.エコデータ取得ToolStripMenuItem1.Name = "エコデータ取得ToolStripMenuItem1"
        Me.エコデータ取得ToolStripMenuItem1.Size = New System.Drawing.Size(313, 22)
        Me.エコデータ取得ToolStripMenuItem1.Text = "エコデータ取得(子機直接接続)"
        '
        'ToolStripSplitButton4
        '
        Me.ToolStripSplitButton4.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripSplitButton4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CH毎比較グラフToolStripMenuItem})
        Me.ToolStripSplitButton4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ToolStripSplitButton4.Image = CType(resources.GetObject("ToolStripSplitButton4.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton4.Name = "ToolStripSplitButton4"
        Me.ToolStripSplitButton4.Size = New System.Drawing.Size(103, 42)
        Me.ToolStripSplitButton4.Text = "グラフ"
        '
        'CH毎比較グラフToolStripMenuItem
        '
        Me.CH毎比較グラフToolStripMenuItem.Name = "CH毎比較グラフToolStripMenuItem"
        Me.CH毎比較グラフToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.CH毎比較グラフToolStripMenuItem.Text = "CH毎比較グラフ"
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButton9.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.受電電力日報ToolStripMenuItem, Me.アナライズToolStripMenuItem})
        Me.ToolStripButton9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ToolStripButton9.Image = CType(resources.GetObject("ToolStripButton9.Image"), System.Drawing.Image)
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(137, 42)
        Me.ToolStripButton9.Text = "アナライズ"
        '
        '受電電力日報ToolStripMenuItem
        '
        Me.受電電力日報ToolStripMenuItem.Name = "受電電力日報ToolStripMenuItem"
        Me.受電電力日報ToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.受電電力日報ToolStripMenuItem.Text = "受電電力日報"
        '
        'アナライズToolStripMenuItem
        '
        Me.アナライズToolStripMenuItem.Name = "アナライズToolStripMenuItem"
        Me.アナライズToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.アナライズToolStripMenuItem.Text = "アナライズ"
        '
        'ToolStripSplitButton2
        '
        Me.ToolStripSplitButton2.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripSplitButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.親機時刻設定ToolStripMenuItem, Me.空調機制御ONOFF設定ToolStripMenuItem, Me.季節別制御設定ToolStripMenuItem, Me.季節別制御設定簡易版ToolStripMenuItem, Me.警報制御ONOFF設定ToolStripMenuItem, Me.警報制御率設定ToolStripMenuItem, Me.警報条件設定ToolStripMenuItem, Me.順序制御設定ToolStripMenuItem, Me.季節帯設定ToolStripMenuItem, Me.季節別時間帯設定ToolStripMenuItem, Me.季節別時間帯設定簡易版ToolStripMenuItem, Me.子機設定ToolStripMenuItem, Me.曜日制御実行設定ToolStripMenuItem, Me.曜日制御データ設定ToolStripMenuItem, Me.季節別制御温度範囲設定ToolStripMenuItem})
        Me.ToolStripSplitButton2.ForeColor = System.Drawing.Color.Aqua
        Me.ToolStripSplitButton2.Image = CType(resources.GetObject("ToolStripSplitButton2.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton2.Name = "ToolStripSplitButton2"
        Me.ToolStripSplitButton2.Size = New System.Drawing.Size(86, 42)
        Me.ToolStripSplitButton2.Text = "設定"
        '
        '親機時刻設定ToolStripMenuItem
        '
        Me.親機時刻設定ToolStripMenuItem.Name = "親機時刻設定ToolStripMenuItem"
        Me.親機時刻設定ToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.親機時刻設定ToolStripMenuItem.Text = "親機時刻設定"
        '
        '空調機制御ONOFF設定ToolStripMenuItem
        '
        Me.空調機制御ONOFF設定ToolStripMenuItem.Name = "空調機制御ONOFF設定ToolStripMenuItem"
        Me.空調機制御ONOFF設定ToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.空調機制御ONOFF設定ToolStripMenuItem.Text = "空調機制御ON/OFF設定"
        '
        '季節別制御設定ToolStripMenuItem
        '
        Me.季節別制御設定ToolStripMenuItem.Name = "季節別制御設定ToolStripMenuItem"
        Me.季節別制御設定ToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.季節別制御設定ToolStripMenuItem.Text = "季節別制御設定/通常設定"
        '
        '季節別制御設定簡易版ToolStripMenuItem
        '
        Me.季節別制御設定簡易版ToolStripMenuItem.Name = "季節別制御設定簡易版ToolStripMenuItem"
        Me.季節別制御設定簡易版ToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.季節別制御設定簡易版ToolStripMenuItem.Text = "季節別制御設定(簡易版)"
        '
        '警報制御ONOFF設定ToolStripMenuItem
        '
        Me.警報制御ONOFF設定ToolStripMenuItem.Name = "警報制御ONOFF設定ToolStripMenuItem"
        Me.警報制御ONOFF設定ToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.警報制御ONOFF設定ToolStripMenuItem.Text = "警報制御ON/OFF設定"
        '
        '警報制御率設定ToolStripMenuItem
        '
        Me.警報制御率設定ToolStripMenuItem.Name = "警報制御率設定ToolStripMenuItem"
        Me.警報制御率設定ToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.警報制御率設定ToolStripMenuItem.Text = "警報制御率設定"
        '
        '警報条件設定ToolStripMenuItem
        '
        Me.警報条件設定ToolStripMenuItem.Name = "警報条件設定ToolStripMenuItem"
        Me.警報条件設定ToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.警報条件設定ToolStripMenuItem.Text = "警報条件設定"
        '
        '順序制御設定ToolStripMenuItem
        '
        Me.順序制御設定ToolStripMenuItem.Name = "順序制御設定ToolStripMenuItem"
        Me.順序制御設定ToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.順序制御設定ToolStripMenuItem.Text = "順序制御設定"
        '
        '季節帯設定ToolStripMenuItem
        '
        Me.季節帯設定ToolStripMenuItem.Name = "季節帯設定ToolStripMenuItem"
        Me.季節帯設定ToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.季節帯設定ToolStripMenuItem.Text = "季節帯設定"
        '
        '季節別時間帯設定ToolStripMenuItem
        '
        Me.季節別時間帯設定ToolStripMenuItem.Name = "季節別時間帯設定ToolStripMenuItem"
        Me.季節別時間帯設定ToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.季節別時間帯設定ToolStripMenuItem.Text = "季節別時間帯設定"
        '
        '季節別時間帯設定簡易版ToolStripMenuItem
        '
        Me.季節別時間帯設定簡易版ToolStripMenuItem.Name = "季節別時間帯設定簡易版ToolStripMenuItem"
        Me.季節別時間帯設定簡易版ToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.季節別時間帯設定簡易版ToolStripMenuItem.Text = "季節別時間帯設定(簡易版)"
        '
        '子機設定ToolStripMenuItem
        '
        Me.子機設定ToolStripMenuItem.Name = "子機設定ToolStripMenuItem"
        Me.子機設定ToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.子機設定ToolStripMenuItem.Text = "子機設定変更"
        '
        '曜日制御実行設定ToolStripMenuItem
        '
        Me.曜日制御実行設定ToolStripMenuItem.Name = "曜日制御実行設定ToolStripMenuItem"
        Me.曜日制御実行設定ToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.曜日制御実行設定ToolStripMenuItem.Text = "曜日制御実行設定"
        '
        '曜日制御データ設定ToolStripMenuItem
        '
        Me.曜日制御データ設定ToolStripMenuItem.Name = "曜日制御データ設定ToolStripMenuItem"
        Me.曜日制御データ設定ToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.曜日制御データ設定ToolStripMenuItem.Text = "曜日制御データ設定"
        '
        '季節別制御温度範囲設定ToolStripMenuItem
        '
        Me.季節別制御温度範囲設定ToolStripMenuItem.Name = "季節別制御温度範囲設定ToolStripMenuItem"
        Me.季節別制御温度範囲設定ToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.季節別制御温度範囲設定ToolStripMenuItem.Text = "季節別制御温度範囲設定"
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripSplitButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.子機数設定ToolStripMenuItem, Me.通信選択ToolStripMenuItem, Me.COM設定ToolStripMenuItem, Me.TCPIP設定ToolStripMenuItem, Me.メール基本設定ToolStripMenuItem, Me.メール宛先設定ToolStripMenuItem, Me.通信基本設定ToolStripMenuItem, Me.表示基本設定ToolStripMenuItem, Me.FTPToolStripMenuItem, Me.ToolStripSeparator1, Me.マスタデータ登録ToolStripMenuItem, Me.マルチＧＲＰ設定ToolStripMenuItem, Me.ライセンス登録ToolStripMenuItem, Me.ToolStripSeparator2, Me.各種子機ＣＨ数設定ToolStripMenuItem, Me.親機各種設定ToolStripMenuItem})
        Me.ToolStripSplitButton1.ForeColor = System.Drawing.Color.Aqua
        Me.ToolStripSplitButton1.Image = CType(resources.GetObject("ToolStripSplitButton1.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        Me.ToolStripSplitButton1.Size = New System.Drawing.Size(120, 42)
        Me.ToolStripSplitButton1.Text = "基本設定"
        '
        '子機数設定ToolStripMenuItem
        '
        Me.子機数設定ToolStripMenuItem.Name = "子機数設定ToolStripMenuItem"
        Me.子機数設定ToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.子機数設定ToolStripMenuItem.Text = "基本設定"
        '
        '通信選択ToolStripMenuItem
        '
        Me.通信選択ToolStripMenuItem.Name = "通信選択ToolStripMenuItem"
        Me.通信選択ToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.通信選択ToolStripMenuItem.Text = "通信選択"
        '
        'COM設定ToolStripMenuItem
        '
        Me.COM設定ToolStripMenuItem.Name = "COM設定ToolStripMenuItem"
        Me.COM設定ToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.COM設定ToolStripMenuItem.Text = "COMポート設定"
        '
        'TCPIP設定ToolStripMenuItem
        '
        Me.TCPIP設定ToolStripMenuItem.Name = "TCPIP設定ToolStripMenuItem"
        Me.TCPIP設定ToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.TCPIP設定ToolStripMenuItem.Text = "TCP/IP設定"
        '
        'メール基本設定ToolStripMenuItem
        '
        Me.メール基本設定ToolStripMenuItem.Name = "メール基本設定ToolStripMenuItem"
        Me.メール基本設定ToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.メール基本設定ToolStripMenuItem.Text = "メール基本設定"
        '
        'メール宛先設定ToolStripMenuItem
        '
        Me.メール宛先設定ToolStripMenuItem.Name = "メール宛先設定ToolStripMenuItem"
        Me.メール宛先設定ToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.メール宛先設定ToolStripMenuItem.Text = "メール宛先設定"
        '
        '通信基本設定ToolStripMenuItem
        '
        Me.通信基本設定ToolStripMenuItem.Name = "通信基本設定ToolStripMenuItem"
        Me.通信基本設定ToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.通信基本設定ToolStripMenuItem.Text = "通信基本設定"
        '
        '表示基本設定ToolStripMenuItem
        '
        Me.表示基本設定ToolStripMenuItem.Name = "表示基本設定ToolStripMenuItem"
        Me.表示基本設定ToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.表示基本設定ToolStripMenuItem.Text = "表示基本設定"
        '
        'FTPToolStripMenuItem
        '
        Me.FTPToolStripMenuItem.Name = "FTPToolStripMenuItem"
        Me.FTPToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.FTPToolStripMenuItem.Text = "FTP基本設定"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(224, 6)
        '
        'マスタデータ登録ToolStripMenuItem
        '
        Me.マスタデータ登録ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ロケーションマスタ登録ToolStripMenuItem, Me.グループマスタ登録ToolStripMenuItem, Me.CHマスタ登録ToolStripMenuItem})
        Me.マスタデータ登録ToolStripMenuItem.Name = "マスタデータ登録ToolStripMenuItem"
        Me.マスタデータ登録ToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.マスタデータ登録ToolStripMenuItem.Text = "マスタデータ登録"
        '
        'ロケーションマスタ登録ToolStripMenuItem
        '
        Me.ロケーションマスタ登録ToolStripMenuItem.Name = "ロケーションマスタ登録ToolStripMenuItem"
        Me.ロケーションマスタ登録ToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.ロケーションマスタ登録ToolStripMenuItem.Text = "ロケーションマスタ登録"
        '
        'グループマスタ登録ToolStripMenuItem
        '
        Me.グループマスタ登録ToolStripMenuItem.Name = "グループマスタ登録ToolStripMenuItem"
        Me.グループマスタ登録ToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.グループマスタ登録ToolStripMenuItem.Text = "グループマスタ登録"
        '
        'CHマスタ登録ToolStripMenuItem
        '
        Me.CHマスタ登録ToolStripMenuItem.Name = "CHマスタ登録ToolStripMenuItem"
        Me.CHマスタ登録ToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.CHマスタ登録ToolStripMenuItem.Text = "CHマスタ登録"
        '
        'マルチＧＲＰ設定ToolStripMenuItem
        '
        Me.マルチＧＲＰ設定ToolStripMenuItem.Name = "マルチＧＲＰ設定ToolStripMenuItem"
        Me.マルチＧＲＰ設定ToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.マルチＧＲＰ設定ToolStripMenuItem.Text = "マルチGRP設定"
        '
        'ライセンス登録ToolStripMenuItem
        '
        Me.ライセンス登録ToolStripMenuItem.Name = "ライセンス登録ToolStripMenuItem"
        Me.ライセンス登録ToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.ライセンス登録ToolStripMenuItem.Text = "ライセンス登録"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(224, 6)
        '
        '各種子機ＣＨ数設定ToolStripMenuItem
        '
        Me.各種子機ＣＨ数設定ToolStripMenuItem.Name = "各種子機ＣＨ数設定ToolStripMenuItem"
        Me.各種子機ＣＨ数設定ToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.各種子機ＣＨ数設定ToolStripMenuItem.Text = "各種子機ＣＨ数設定"
        '
        '親機各種設定ToolStripMenuItem
        '
        Me.親機各種設定ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.親機設定の初期化ToolStripMenuItem1, Me.親機ログクリアToolStripMenuItem, Me.パルス定数設定ToolStripMenuItem})
        Me.親機各種設定ToolStripMenuItem.Name = "親機各種設定ToolStripMenuItem"
        Me.親機各種設定ToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.親機各種設定ToolStripMenuItem.Text = "親機各種設定"
        '
        '親機設定の初期化ToolStripMenuItem1
        '
        Me.親機設定の初期化ToolStripMenuItem1.Name = "親機設定の初期化ToolStripMenuItem1"
        Me.親機設定の初期化ToolStripMenuItem1.Size = New System.Drawing.Size(210, 22)
        Me.親機設定の初期化ToolStripMenuItem1.Text = "親機設定の初期化"
        '
        '親機ログクリアToolStripMenuItem
        '
        Me.親機ログクリアToolStripMenuItem.Name = "親機ログクリアToolStripMenuItem"
        Me.親機ログクリアToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.親機ログクリアToolStripMenuItem.Text = "親機ログクリア"
        '
        'パルス定数設定ToolStripMenuItem
        '
        Me.パルス定数設定ToolStripMenuItem.Name = "パルス定数設定ToolStripMenuItem"
        Me.パルス定数設定ToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.パルス定数設定ToolStripMenuItem.Text = "パルス定数設定"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(36, 42)
        Me.ToolStripButton4.Text = "メール送信テスト"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(36, 42)
        Me.ToolStripButton2.Text = "接続"
        Me.ToolStripButton2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(36, 42)
        Me.ToolStripButton3.Text = "切断"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStripButton1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton1.Text = "終了"
        Me.ToolStripButton1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.Transparent
        Me.pnlMain.Controls.Add(Me.lblCompany)
        Me.pnlMain.Controls.Add(Me.pnl3SecX)
        Me.pnlMain.Controls.Add(Me.pnl30MinX)
        Me.pnlMain.Controls.Add(Me.pnlKOKIsts)
        Me.pnlMain.Controls.Add(Me.pnl10Sec)
        Me.pnlMain.Controls.Add(Me.pnlKEIHOUTEST)
        Me.pnlMain.Controls.Add(Me.pnlDEBUG)
        Me.pnlMain.Controls.Add(Me.pnlControl)
        Me.pnlMain.Controls.Add(Me.picGraph)
        Me.pnlMain.Location = New System.Drawing.Point(3, 47)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(1043, 690)
        Me.pnlMain.TabIndex = 10
        '
        'lblCompany
        '
        Me.lblCompany.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCompany.ForeColor = System.Drawing.Color.White
        Me.lblCompany.Location = New System.Drawing.Point(793, 599)
        Me.lblCompany.Name = "lblCompany"
        Me.lblCompany.Size = New System.Drawing.Size(217, 16)
        Me.lblCompany.TabIndex = 54
        Me.lblCompany.Text = "AAAAAAAA"
        Me.lblCompany.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblCompany.Visible = False
        '
        'pnl3SecX
        '
        Me.pnl3SecX.BackColor = System.Drawing.Color.Transparent
        Me.pnl3SecX.BorderColor = System.Drawing.Color.Silver
        Me.pnl3SecX.BorderRadius = 15
        Me.pnl3SecX.BorderThickness = 2.0!
        Me.pnl3SecX.Controls.Add(Me.lblTtl2)
        Me.pnl3SecX.Controls.Add(Me.txtKokiPow)
        Me.pnl3SecX.Controls.Add(Me.lblACPowerUsed)
        Me.pnl3SecX.Location = New System.Drawing.Point(7, 427)
        Me.pnl3SecX.Name = "pnl3SecX"
        Me.pnl3SecX.Size = New System.Drawing.Size(199, 68)
        Me.pnl3SecX.TabIndex = 53
        Me.pnl3SecX.Visible = False
        '
        'lblTtl2
        '
        Me.lblTtl2.AutoSize = True
        Me.lblTtl2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTtl2.Location = New System.Drawing.Point(148, 6)
        Me.lblTtl2.Name = "lblTtl2"
        Me.lblTtl2.Size = New System.Drawing.Size(47, 12)
        Me.lblTtl2.TabIndex = 40
        Me.lblTtl2.Text = "3秒ごと"
        Me.lblTtl2.Visible = False
        '
        'txtKokiPow
        '
        Me.txtKokiPow.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtKokiPow.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKokiPow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtKokiPow.Location = New System.Drawing.Point(24, 32)
        Me.txtKokiPow.Multiline = True
        Me.txtKokiPow.Name = "txtKokiPow"
        Me.txtKokiPow.Size = New System.Drawing.Size(144, 24)
        Me.txtKokiPow.TabIndex = 33
        Me.txtKokiPow.TabStop = False
        Me.txtKokiPow.Text = "NONE"
        Me.txtKokiPow.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblACPowerUsed
        '
        Me.lblACPowerUsed.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblACPowerUsed.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblACPowerUsed.Location = New System.Drawing.Point(24, 13)
        Me.lblACPowerUsed.Name = "lblACPowerUsed"
        Me.lblACPowerUsed.Size = New System.Drawing.Size(151, 16)
        Me.lblACPowerUsed.TabIndex = 34
        Me.lblACPowerUsed.Text = "空調機消費電力"
        Me.lblACPowerUsed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnl30MinX
        '
        Me.pnl30MinX.BackColor = System.Drawing.Color.Transparent
        Me.pnl30MinX.BorderColor = System.Drawing.Color.Silver
        Me.pnl30MinX.BorderRadius = 15
        Me.pnl30MinX.BorderThickness = 2.0!
        Me.pnl30MinX.Controls.Add(Me.lblTtl1)
        Me.pnl30MinX.Controls.Add(Me.txtLimitGENKAI)
        Me.pnl30MinX.Controls.Add(Me.txtLimitKEIKAI)
        Me.pnl30MinX.Controls.Add(Me.txtLimitCHUUI)
        Me.pnl30MinX.Controls.Add(Me.lblAlm3)
        Me.pnl30MinX.Controls.Add(Me.lblAlm2)
        Me.pnl30MinX.Controls.Add(Me.lblAlm1)
        Me.pnl30MinX.Controls.Add(Me.txtMaxDm)
        Me.pnl30MinX.Controls.Add(Me.lblTitle13)
        Me.pnl30MinX.Controls.Add(Me.txtTotalVal)
        Me.pnl30MinX.Controls.Add(Me.lblTitle12)
        Me.pnl30MinX.Controls.Add(Me.txtShoEne)
        Me.pnl30MinX.Controls.Add(Me.lblTitle11)
        Me.pnl30MinX.Location = New System.Drawing.Point(7, 106)
        Me.pnl30MinX.Name = "pnl30MinX"
        Me.pnl30MinX.Size = New System.Drawing.Size(199, 318)
        Me.pnl30MinX.TabIndex = 52
        Me.pnl30MinX.Visible = False
        '
        'lblTtl1
        '
        Me.lblTtl1.AutoSize = True
        Me.lblTtl1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTtl1.Location = New System.Drawing.Point(145, 5)
        Me.lblTtl1.Name = "lblTtl1"
        Me.lblTtl1.Size = New System.Drawing.Size(53, 12)
        Me.lblTtl1.TabIndex = 50
        Me.lblTtl1.Text = "30分ごと"
        Me.lblTtl1.Visible = False
        '
        'txtLimitGENKAI
        '
        Me.txtLimitGENKAI.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtLimitGENKAI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLimitGENKAI.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtLimitGENKAI.ForeColor = System.Drawing.Color.Silver
        Me.txtLimitGENKAI.Location = New System.Drawing.Point(32, 288)
        Me.txtLimitGENKAI.Multiline = True
        Me.txtLimitGENKAI.Name = "txtLimitGENKAI"
        Me.txtLimitGENKAI.ReadOnly = True
        Me.txtLimitGENKAI.Size = New System.Drawing.Size(130, 20)
        Me.txtLimitGENKAI.TabIndex = 43
        Me.txtLimitGENKAI.TabStop = False
        Me.txtLimitGENKAI.Text = "1234"
        Me.txtLimitGENKAI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLimitKEIKAI
        '
        Me.txtLimitKEIKAI.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtLimitKEIKAI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLimitKEIKAI.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtLimitKEIKAI.ForeColor = System.Drawing.Color.Silver
        Me.txtLimitKEIKAI.Location = New System.Drawing.Point(32, 241)
        Me.txtLimitKEIKAI.Multiline = True
        Me.txtLimitKEIKAI.Name = "txtLimitKEIKAI"
        Me.txtLimitKEIKAI.ReadOnly = True
        Me.txtLimitKEIKAI.Size = New System.Drawing.Size(130, 20)
        Me.txtLimitKEIKAI.TabIndex = 42
        Me.txtLimitKEIKAI.TabStop = False
        Me.txtLimitKEIKAI.Text = "1234"
        Me.txtLimitKEIKAI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLimitCHUUI
        '
        Me.txtLimitCHUUI.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtLimitCHUUI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLimitCHUUI.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtLimitCHUUI.ForeColor = System.Drawing.Color.Silver
        Me.txtLimitCHUUI.Location = New System.Drawing.Point(32, 194)
        Me.txtLimitCHUUI.Multiline = True
        Me.txtLimitCHUUI.Name = "txtLimitCHUUI"
        Me.txtLimitCHUUI.ReadOnly = True
        Me.txtLimitCHUUI.Size = New System.Drawing.Size(130, 20)
        Me.txtLimitCHUUI.TabIndex = 41
        Me.txtLimitCHUUI.TabStop = False
        Me.txtLimitCHUUI.Text = "1234"
        Me.txtLimitCHUUI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblAlm3
        '
        Me.lblAlm3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAlm3.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAlm3.ForeColor = System.Drawing.Color.White
        Me.lblAlm3.Location = New System.Drawing.Point(32, 264)
        Me.lblAlm3.Name = "lblAlm3"
        Me.lblAlm3.Size = New System.Drawing.Size(129, 22)
        Me.lblAlm3.TabIndex = 49
        Me.lblAlm3.Text = "限界　警報"
        Me.lblAlm3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAlm2
        '
        Me.lblAlm2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAlm2.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAlm2.ForeColor = System.Drawing.Color.White
        Me.lblAlm2.Location = New System.Drawing.Point(32, 217)
        Me.lblAlm2.Name = "lblAlm2"
        Me.lblAlm2.Size = New System.Drawing.Size(129, 22)
        Me.lblAlm2.TabIndex = 48
        Me.lblAlm2.Text = "警戒　警報"
        Me.lblAlm2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAlm1
        '
        Me.lblAlm1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAlm1.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAlm1.ForeColor = System.Drawing.Color.White
        Me.lblAlm1.Location = New System.Drawing.Point(32, 170)
        Me.lblAlm1.Name = "lblAlm1"
        Me.lblAlm1.Size = New System.Drawing.Size(129, 22)
        Me.lblAlm1.TabIndex = 47
        Me.lblAlm1.Text = "注意　警報"
        Me.lblAlm1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtMaxDm
        '
        Me.txtMaxDm.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtMaxDm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMaxDm.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMaxDm.ForeColor = System.Drawing.Color.White
        Me.txtMaxDm.Location = New System.Drawing.Point(32, 119)
        Me.txtMaxDm.Multiline = True
        Me.txtMaxDm.Name = "txtMaxDm"
        Me.txtMaxDm.Size = New System.Drawing.Size(130, 20)
        Me.txtMaxDm.TabIndex = 40
        Me.txtMaxDm.TabStop = False
        Me.txtMaxDm.Text = "123456"
        Me.txtMaxDm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTitle13
        '
        Me.lblTitle13.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTitle13.Location = New System.Drawing.Point(29, 101)
        Me.lblTitle13.Name = "lblTitle13"
        Me.lblTitle13.Size = New System.Drawing.Size(144, 16)
        Me.lblTitle13.TabIndex = 46
        Me.lblTitle13.Text = "当日最大デマンド"
        Me.lblTitle13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTotalVal
        '
        Me.txtTotalVal.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtTotalVal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalVal.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTotalVal.ForeColor = System.Drawing.Color.White
        Me.txtTotalVal.Location = New System.Drawing.Point(32, 74)
        Me.txtTotalVal.Multiline = True
        Me.txtTotalVal.Name = "txtTotalVal"
        Me.txtTotalVal.Size = New System.Drawing.Size(130, 20)
        Me.txtTotalVal.TabIndex = 39
        Me.txtTotalVal.TabStop = False
        Me.txtTotalVal.Text = "123456"
        Me.txtTotalVal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTitle12
        '
        Me.lblTitle12.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTitle12.Location = New System.Drawing.Point(19, 56)
        Me.lblTitle12.Name = "lblTitle12"
        Me.lblTitle12.Size = New System.Drawing.Size(160, 16)
        Me.lblTitle12.TabIndex = 45
        Me.lblTitle12.Text = "当日受電電力量"
        Me.lblTitle12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtShoEne
        '
        Me.txtShoEne.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtShoEne.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtShoEne.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtShoEne.ForeColor = System.Drawing.Color.White
        Me.txtShoEne.Location = New System.Drawing.Point(32, 29)
        Me.txtShoEne.Multiline = True
        Me.txtShoEne.Name = "txtShoEne"
        Me.txtShoEne.Size = New System.Drawing.Size(130, 20)
        Me.txtShoEne.TabIndex = 38
        Me.txtShoEne.TabStop = False
        Me.txtShoEne.Text = "1234567"
        Me.txtShoEne.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTitle11
        '
        Me.lblTitle11.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTitle11.Location = New System.Drawing.Point(31, 11)
        Me.lblTitle11.Name = "lblTitle11"
        Me.lblTitle11.Size = New System.Drawing.Size(134, 16)
        Me.lblTitle11.TabIndex = 44
        Me.lblTitle11.Text = "当日省エネ"
        Me.lblTitle11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlKOKIsts
        '
        Me.pnlKOKIsts.BackColor = System.Drawing.Color.Transparent
        Me.pnlKOKIsts.BorderColor = System.Drawing.Color.Silver
        Me.pnlKOKIsts.BorderRadius = 15
        Me.pnlKOKIsts.BorderThickness = 2.0!
        Me.pnlKOKIsts.Controls.Add(Me.pnlKOKIStsOLD)
        Me.pnlKOKIsts.Location = New System.Drawing.Point(790, 67)
        Me.pnlKOKIsts.Name = "pnlKOKIsts"
        Me.pnlKOKIsts.Size = New System.Drawing.Size(217, 525)
        Me.pnlKOKIsts.TabIndex = 51
        '
        'pnlKOKIStsOLD
        '
        Me.pnlKOKIStsOLD.BackColor = System.Drawing.Color.Transparent
        Me.pnlKOKIStsOLD.Controls.Add(Me.Panel8)
        Me.pnlKOKIStsOLD.Controls.Add(Me.Panel7)
        Me.pnlKOKIStsOLD.Controls.Add(Me.Panel6)
        Me.pnlKOKIStsOLD.Controls.Add(Me.Panel5)
        Me.pnlKOKIStsOLD.Controls.Add(Me.Panel4)
        Me.pnlKOKIStsOLD.Controls.Add(Me.Panel3)
        Me.pnlKOKIStsOLD.Controls.Add(Me.Panel2)
        Me.pnlKOKIStsOLD.Controls.Add(Me.pnlOpePanel)
        Me.pnlKOKIStsOLD.Controls.Add(Me.Panel1)
        Me.pnlKOKIStsOLD.Controls.Add(Me.lblKOKITstTtl00)
        Me.pnlKOKIStsOLD.Controls.Add(Me.pnlKOKISts01)
        Me.pnlKOKIStsOLD.Location = New System.Drawing.Point(4, 14)
        Me.pnlKOKIStsOLD.Name = "pnlKOKIStsOLD"
        Me.pnlKOKIStsOLD.Size = New System.Drawing.Size(209, Panel_Y_pnlKOKISts_FULL)
        Me.pnlKOKIStsOLD.TabIndex = 11
        Me.pnlKOKIStsOLD.Visible = False
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel8.Controls.Add(Me.lblKOKITstTtl09)
        Me.Panel8.Controls.Add(Me.lblKOKISts90)
        Me.Panel8.Controls.Add(Me.lblKOKISts89)
        Me.Panel8.Controls.Add(Me.lblKOKISts88)
        Me.Panel8.Controls.Add(Me.lblKOKISts87)
        Me.Panel8.Controls.Add(Me.lblKOKISts86)
        Me.Panel8.Controls.Add(Me.lblKOKISts85)
        Me.Panel8.Controls.Add(Me.lblKOKISts84)
        Me.Panel8.Controls.Add(Me.lblKOKISts83)
        Me.Panel8.Controls.Add(Me.lblKOKISts82)
        Me.Panel8.Controls.Add(Me.lblKOKISts81)
        Me.Panel8.Location = New System.Drawing.Point(1, 438)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(205, 50)
        Me.Panel8.TabIndex = 10
        '
        'lblKOKITstTtl09
        '
        Me.lblKOKITstTtl09.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblKOKITstTtl09.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKITstTtl09.Location = New System.Drawing.Point(1, 1)
        Me.lblKOKITstTtl09.Name = "lblKOKITstTtl09"
        Me.lblKOKITstTtl09.Size = New System.Drawing.Size(199, 14)
        Me.lblKOKITstTtl09.TabIndex = 10
        Me.lblKOKITstTtl09.Text = "CH81～CH90"
        Me.lblKOKITstTtl09.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts90
        '
        Me.lblKOKISts90.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts90.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts90.Location = New System.Drawing.Point(161, 31)
        Me.lblKOKISts90.Name = "lblKOKISts90"
        Me.lblKOKISts90.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts90.TabIndex = 9
        Me.lblKOKISts90.Text = "OK"
        Me.lblKOKISts90.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts89
        '
        Me.lblKOKISts89.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts89.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts89.Location = New System.Drawing.Point(121, 31)
        Me.lblKOKISts89.Name = "lblKOKISts89"
        Me.lblKOKISts89.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts89.TabIndex = 8
        Me.lblKOKISts89.Text = "OK"
        Me.lblKOKISts89.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts88
        '
        Me.lblKOKISts88.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts88.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts88.Location = New System.Drawing.Point(81, 31)
        Me.lblKOKISts88.Name = "lblKOKISts88"
        Me.lblKOKISts88.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts88.TabIndex = 7
        Me.lblKOKISts88.Text = "OK"
        Me.lblKOKISts88.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts87
        '
        Me.lblKOKISts87.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts87.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts87.Location = New System.Drawing.Point(41, 31)
        Me.lblKOKISts87.Name = "lblKOKISts87"
        Me.lblKOKISts87.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts87.TabIndex = 6
        Me.lblKOKISts87.Text = "OK"
        Me.lblKOKISts87.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts86
        '
        Me.lblKOKISts86.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts86.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts86.Location = New System.Drawing.Point(1, 31)
        Me.lblKOKISts86.Name = "lblKOKISts86"
        Me.lblKOKISts86.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts86.TabIndex = 5
        Me.lblKOKISts86.Text = "OK"
        Me.lblKOKISts86.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts85
        '
        Me.lblKOKISts85.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts85.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts85.Location = New System.Drawing.Point(161, 16)
        Me.lblKOKISts85.Name = "lblKOKISts85"
        Me.lblKOKISts85.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts85.TabIndex = 4
        Me.lblKOKISts85.Text = "OK"
        Me.lblKOKISts85.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts84
        '
        Me.lblKOKISts84.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts84.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts84.Location = New System.Drawing.Point(121, 16)
        Me.lblKOKISts84.Name = "lblKOKISts84"
        Me.lblKOKISts84.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts84.TabIndex = 3
        Me.lblKOKISts84.Text = "OK"
        Me.lblKOKISts84.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts83
        '
        Me.lblKOKISts83.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts83.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts83.Location = New System.Drawing.Point(81, 16)
        Me.lblKOKISts83.Name = "lblKOKISts83"
        Me.lblKOKISts83.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts83.TabIndex = 2
        Me.lblKOKISts83.Text = "OK"
        Me.lblKOKISts83.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts82
        '
        Me.lblKOKISts82.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts82.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts82.Location = New System.Drawing.Point(41, 16)
        Me.lblKOKISts82.Name = "lblKOKISts82"
        Me.lblKOKISts82.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts82.TabIndex = 1
        Me.lblKOKISts82.Text = "OK"
        Me.lblKOKISts82.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts81
        '
        Me.lblKOKISts81.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts81.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts81.Location = New System.Drawing.Point(1, 16)
        Me.lblKOKISts81.Name = "lblKOKISts81"
        Me.lblKOKISts81.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts81.TabIndex = 0
        Me.lblKOKISts81.Text = "OK"
        Me.lblKOKISts81.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel7.Controls.Add(Me.lblKOKITstTtl08)
        Me.Panel7.Controls.Add(Me.lblKOKISts80)
        Me.Panel7.Controls.Add(Me.lblKOKISts79)
        Me.Panel7.Controls.Add(Me.lblKOKISts78)
        Me.Panel7.Controls.Add(Me.lblKOKISts77)
        Me.Panel7.Controls.Add(Me.lblKOKISts76)
        Me.Panel7.Controls.Add(Me.lblKOKISts75)
        Me.Panel7.Controls.Add(Me.lblKOKISts74)
        Me.Panel7.Controls.Add(Me.lblKOKISts73)
        Me.Panel7.Controls.Add(Me.lblKOKISts72)
        Me.Panel7.Controls.Add(Me.lblKOKISts71)
        Me.Panel7.Location = New System.Drawing.Point(1, 387)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(205, 50)
        Me.Panel7.TabIndex = 10
        '
        'lblKOKITstTtl08
        '
        Me.lblKOKITstTtl08.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblKOKITstTtl08.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKITstTtl08.Location = New System.Drawing.Point(1, 1)
        Me.lblKOKITstTtl08.Name = "lblKOKITstTtl08"
        Me.lblKOKITstTtl08.Size = New System.Drawing.Size(199, 14)
        Me.lblKOKITstTtl08.TabIndex = 10
        Me.lblKOKITstTtl08.Text = "CH71～CH80"
        Me.lblKOKITstTtl08.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts80
        '
        Me.lblKOKISts80.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts80.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts80.Location = New System.Drawing.Point(161, 31)
        Me.lblKOKISts80.Name = "lblKOKISts80"
        Me.lblKOKISts80.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts80.TabIndex = 9
        Me.lblKOKISts80.Text = "OK"
        Me.lblKOKISts80.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts79
        '
        Me.lblKOKISts79.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts79.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts79.Location = New System.Drawing.Point(121, 31)
        Me.lblKOKISts79.Name = "lblKOKISts79"
        Me.lblKOKISts79.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts79.TabIndex = 8
        Me.lblKOKISts79.Text = "OK"
        Me.lblKOKISts79.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts78
        '
        Me.lblKOKISts78.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts78.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts78.Location = New System.Drawing.Point(81, 31)
        Me.lblKOKISts78.Name = "lblKOKISts78"
        Me.lblKOKISts78.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts78.TabIndex = 7
        Me.lblKOKISts78.Text = "OK"
        Me.lblKOKISts78.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts77
        '
        Me.lblKOKISts77.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts77.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts77.Location = New System.Drawing.Point(41, 31)
        Me.lblKOKISts77.Name = "lblKOKISts77"
        Me.lblKOKISts77.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts77.TabIndex = 6
        Me.lblKOKISts77.Text = "OK"
        Me.lblKOKISts77.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts76
        '
        Me.lblKOKISts76.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts76.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts76.Location = New System.Drawing.Point(1, 31)
        Me.lblKOKISts76.Name = "lblKOKISts76"
        Me.lblKOKISts76.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts76.TabIndex = 5
        Me.lblKOKISts76.Text = "OK"
        Me.lblKOKISts76.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts75
        '
        Me.lblKOKISts75.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts75.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts75.Location = New System.Drawing.Point(161, 16)
        Me.lblKOKISts75.Name = "lblKOKISts75"
        Me.lblKOKISts75.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts75.TabIndex = 4
        Me.lblKOKISts75.Text = "OK"
        Me.lblKOKISts75.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts74
        '
        Me.lblKOKISts74.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts74.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts74.Location = New System.Drawing.Point(121, 16)
        Me.lblKOKISts74.Name = "lblKOKISts74"
        Me.lblKOKISts74.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts74.TabIndex = 3
        Me.lblKOKISts74.Text = "OK"
        Me.lblKOKISts74.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts73
        '
        Me.lblKOKISts73.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts73.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts73.Location = New System.Drawing.Point(81, 16)
        Me.lblKOKISts73.Name = "lblKOKISts73"
        Me.lblKOKISts73.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts73.TabIndex = 2
        Me.lblKOKISts73.Text = "OK"
        Me.lblKOKISts73.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts72
        '
        Me.lblKOKISts72.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts72.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts72.Location = New System.Drawing.Point(41, 16)
        Me.lblKOKISts72.Name = "lblKOKISts72"
        Me.lblKOKISts72.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts72.TabIndex = 1
        Me.lblKOKISts72.Text = "OK"
        Me.lblKOKISts72.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts71
        '
        Me.lblKOKISts71.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts71.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts71.Location = New System.Drawing.Point(1, 16)
        Me.lblKOKISts71.Name = "lblKOKISts71"
        Me.lblKOKISts71.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts71.TabIndex = 0
        Me.lblKOKISts71.Text = "OK"
        Me.lblKOKISts71.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel6.Controls.Add(Me.lblKOKITstTtl07)
        Me.Panel6.Controls.Add(Me.lblKOKISts70)
        Me.Panel6.Controls.Add(Me.lblKOKISts69)
        Me.Panel6.Controls.Add(Me.lblKOKISts68)
        Me.Panel6.Controls.Add(Me.lblKOKISts67)
        Me.Panel6.Controls.Add(Me.lblKOKISts66)
        Me.Panel6.Controls.Add(Me.lblKOKISts65)
        Me.Panel6.Controls.Add(Me.lblKOKISts64)
        Me.Panel6.Controls.Add(Me.lblKOKISts63)
        Me.Panel6.Controls.Add(Me.lblKOKISts62)
        Me.Panel6.Controls.Add(Me.lblKOKISts61)
        Me.Panel6.Location = New System.Drawing.Point(1, 336)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(205, 50)
        Me.Panel6.TabIndex = 10
        '
        'lblKOKITstTtl07
        '
        Me.lblKOKITstTtl07.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblKOKITstTtl07.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKITstTtl07.Location = New System.Drawing.Point(1, 1)
        Me.lblKOKITstTtl07.Name = "lblKOKITstTtl07"
        Me.lblKOKITstTtl07.Size = New System.Drawing.Size(199, 14)
        Me.lblKOKITstTtl07.TabIndex = 10
        Me.lblKOKITstTtl07.Text = "CH61～CH70"
        Me.lblKOKITstTtl07.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts70
        '
        Me.lblKOKISts70.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts70.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts70.Location = New System.Drawing.Point(161, 31)
        Me.lblKOKISts70.Name = "lblKOKISts70"
        Me.lblKOKISts70.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts70.TabIndex = 9
        Me.lblKOKISts70.Text = "OK"
        Me.lblKOKISts70.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts69
        '
        Me.lblKOKISts69.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts69.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts69.Location = New System.Drawing.Point(121, 31)
        Me.lblKOKISts69.Name = "lblKOKISts69"
        Me.lblKOKISts69.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts69.TabIndex = 8
        Me.lblKOKISts69.Text = "OK"
        Me.lblKOKISts69.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts68
        '
        Me.lblKOKISts68.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts68.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts68.Location = New System.Drawing.Point(81, 31)
        Me.lblKOKISts68.Name = "lblKOKISts68"
        Me.lblKOKISts68.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts68.TabIndex = 7
        Me.lblKOKISts68.Text = "OK"
        Me.lblKOKISts68.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts67
        '
        Me.lblKOKISts67.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts67.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts67.Location = New System.Drawing.Point(41, 31)
        Me.lblKOKISts67.Name = "lblKOKISts67"
        Me.lblKOKISts67.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts67.TabIndex = 6
        Me.lblKOKISts67.Text = "OK"
        Me.lblKOKISts67.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts66
        '
        Me.lblKOKISts66.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts66.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts66.Location = New System.Drawing.Point(1, 31)
        Me.lblKOKISts66.Name = "lblKOKISts66"
        Me.lblKOKISts66.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts66.TabIndex = 5
        Me.lblKOKISts66.Text = "OK"
        Me.lblKOKISts66.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts65
        '
        Me.lblKOKISts65.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts65.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts65.Location = New System.Drawing.Point(161, 16)
        Me.lblKOKISts65.Name = "lblKOKISts65"
        Me.lblKOKISts65.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts65.TabIndex = 4
        Me.lblKOKISts65.Text = "OK"
        Me.lblKOKISts65.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts64
        '
        Me.lblKOKISts64.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts64.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts64.Location = New System.Drawing.Point(121, 16)
        Me.lblKOKISts64.Name = "lblKOKISts64"
        Me.lblKOKISts64.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts64.TabIndex = 3
        Me.lblKOKISts64.Text = "OK"
        Me.lblKOKISts64.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts63
        '
        Me.lblKOKISts63.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts63.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts63.Location = New System.Drawing.Point(81, 16)
        Me.lblKOKISts63.Name = "lblKOKISts63"
        Me.lblKOKISts63.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts63.TabIndex = 2
        Me.lblKOKISts63.Text = "OK"
        Me.lblKOKISts63.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts62
        '
        Me.lblKOKISts62.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts62.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts62.Location = New System.Drawing.Point(41, 16)
        Me.lblKOKISts62.Name = "lblKOKISts62"
        Me.lblKOKISts62.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts62.TabIndex = 1
        Me.lblKOKISts62.Text = "OK"
        Me.lblKOKISts62.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts61
        '
        Me.lblKOKISts61.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts61.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts61.Location = New System.Drawing.Point(1, 16)
        Me.lblKOKISts61.Name = "lblKOKISts61"
        Me.lblKOKISts61.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts61.TabIndex = 0
        Me.lblKOKISts61.Text = "OK"
        Me.lblKOKISts61.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel5.Controls.Add(Me.lblKOKITstTtl06)
        Me.Panel5.Controls.Add(Me.lblKOKISts60)
        Me.Panel5.Controls.Add(Me.lblKOKISts59)
        Me.Panel5.Controls.Add(Me.lblKOKISts58)
        Me.Panel5.Controls.Add(Me.lblKOKISts57)
        Me.Panel5.Controls.Add(Me.lblKOKISts56)
        Me.Panel5.Controls.Add(Me.lblKOKISts55)
        Me.Panel5.Controls.Add(Me.lblKOKISts54)
        Me.Panel5.Controls.Add(Me.lblKOKISts53)
        Me.Panel5.Controls.Add(Me.lblKOKISts52)
        Me.Panel5.Controls.Add(Me.lblKOKISts51)
        Me.Panel5.Location = New System.Drawing.Point(1, 285)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(205, 50)
        Me.Panel5.TabIndex = 10
        '
        'lblKOKITstTtl06
        '
        Me.lblKOKITstTtl06.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblKOKITstTtl06.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKITstTtl06.Location = New System.Drawing.Point(1, 1)
        Me.lblKOKITstTtl06.Name = "lblKOKITstTtl06"
        Me.lblKOKITstTtl06.Size = New System.Drawing.Size(199, 14)
        Me.lblKOKITstTtl06.TabIndex = 10
        Me.lblKOKITstTtl06.Text = "CH51～CH60"
        Me.lblKOKITstTtl06.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts60
        '
        Me.lblKOKISts60.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts60.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts60.Location = New System.Drawing.Point(161, 31)
        Me.lblKOKISts60.Name = "lblKOKISts60"
        Me.lblKOKISts60.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts60.TabIndex = 9
        Me.lblKOKISts60.Text = "OK"
        Me.lblKOKISts60.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts59
        '
        Me.lblKOKISts59.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts59.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts59.Location = New System.Drawing.Point(121, 31)
        Me.lblKOKISts59.Name = "lblKOKISts59"
        Me.lblKOKISts59.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts59.TabIndex = 8
        Me.lblKOKISts59.Text = "OK"
        Me.lblKOKISts59.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts58
        '
        Me.lblKOKISts58.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts58.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts58.Location = New System.Drawing.Point(81, 31)
        Me.lblKOKISts58.Name = "lblKOKISts58"
        Me.lblKOKISts58.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts58.TabIndex = 7
        Me.lblKOKISts58.Text = "OK"
        Me.lblKOKISts58.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts57
        '
        Me.lblKOKISts57.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts57.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts57.Location = New System.Drawing.Point(41, 31)
        Me.lblKOKISts57.Name = "lblKOKISts57"
        Me.lblKOKISts57.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts57.TabIndex = 6
        Me.lblKOKISts57.Text = "OK"
        Me.lblKOKISts57.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts56
        '
        Me.lblKOKISts56.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts56.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts56.Location = New System.Drawing.Point(1, 31)
        Me.lblKOKISts56.Name = "lblKOKISts56"
        Me.lblKOKISts56.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts56.TabIndex = 5
        Me.lblKOKISts56.Text = "OK"
        Me.lblKOKISts56.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts55
        '
        Me.lblKOKISts55.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts55.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts55.Location = New System.Drawing.Point(161, 16)
        Me.lblKOKISts55.Name = "lblKOKISts55"
        Me.lblKOKISts55.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts55.TabIndex = 4
        Me.lblKOKISts55.Text = "OK"
        Me.lblKOKISts55.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts54
        '
        Me.lblKOKISts54.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts54.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts54.Location = New System.Drawing.Point(121, 16)
        Me.lblKOKISts54.Name = "lblKOKISts54"
        Me.lblKOKISts54.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts54.TabIndex = 3
        Me.lblKOKISts54.Text = "OK"
        Me.lblKOKISts54.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts53
        '
        Me.lblKOKISts53.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts53.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts53.Location = New System.Drawing.Point(81, 16)
        Me.lblKOKISts53.Name = "lblKOKISts53"
        Me.lblKOKISts53.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts53.TabIndex = 2
        Me.lblKOKISts53.Text = "OK"
        Me.lblKOKISts53.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts52
        '
        Me.lblKOKISts52.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts52.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts52.Location = New System.Drawing.Point(41, 16)
        Me.lblKOKISts52.Name = "lblKOKISts52"
        Me.lblKOKISts52.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts52.TabIndex = 1
        Me.lblKOKISts52.Text = "OK"
        Me.lblKOKISts52.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts51
        '
        Me.lblKOKISts51.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts51.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts51.Location = New System.Drawing.Point(1, 16)
        Me.lblKOKISts51.Name = "lblKOKISts51"
        Me.lblKOKISts51.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts51.TabIndex = 0
        Me.lblKOKISts51.Text = "OK"
        Me.lblKOKISts51.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.lblKOKITstTtl05)
        Me.Panel4.Controls.Add(Me.lblKOKISts50)
        Me.Panel4.Controls.Add(Me.lblKOKISts49)
        Me.Panel4.Controls.Add(Me.lblKOKISts48)
        Me.Panel4.Controls.Add(Me.lblKOKISts47)
        Me.Panel4.Controls.Add(Me.lblKOKISts46)
        Me.Panel4.Controls.Add(Me.lblKOKISts45)
        Me.Panel4.Controls.Add(Me.lblKOKISts44)
        Me.Panel4.Controls.Add(Me.lblKOKISts43)
        Me.Panel4.Controls.Add(Me.lblKOKISts42)
        Me.Panel4.Controls.Add(Me.lblKOKISts41)
        Me.Panel4.Location = New System.Drawing.Point(1, 227)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(205, 50)
        Me.Panel4.TabIndex = 15
        '
        'lblKOKITstTtl05
        '
        Me.lblKOKITstTtl05.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblKOKITstTtl05.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKITstTtl05.Location = New System.Drawing.Point(1, 1)
        Me.lblKOKITstTtl05.Name = "lblKOKITstTtl05"
        Me.lblKOKITstTtl05.Size = New System.Drawing.Size(199, 14)
        Me.lblKOKITstTtl05.TabIndex = 10
        Me.lblKOKITstTtl05.Text = "CH41～CH50"
        Me.lblKOKITstTtl05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts50
        '
        Me.lblKOKISts50.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts50.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts50.Location = New System.Drawing.Point(161, 31)
        Me.lblKOKISts50.Name = "lblKOKISts50"
        Me.lblKOKISts50.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts50.TabIndex = 9
        Me.lblKOKISts50.Text = "OK"
        Me.lblKOKISts50.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts49
        '
        Me.lblKOKISts49.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts49.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts49.Location = New System.Drawing.Point(121, 31)
        Me.lblKOKISts49.Name = "lblKOKISts49"
        Me.lblKOKISts49.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts49.TabIndex = 8
        Me.lblKOKISts49.Text = "OK"
        Me.lblKOKISts49.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts48
        '
        Me.lblKOKISts48.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts48.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts48.Location = New System.Drawing.Point(81, 31)
        Me.lblKOKISts48.Name = "lblKOKISts48"
        Me.lblKOKISts48.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts48.TabIndex = 7
        Me.lblKOKISts48.Text = "OK"
        Me.lblKOKISts48.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts47
        '
        Me.lblKOKISts47.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts47.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts47.Location = New System.Drawing.Point(41, 31)
        Me.lblKOKISts47.Name = "lblKOKISts47"
        Me.lblKOKISts47.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts47.TabIndex = 6
        Me.lblKOKISts47.Text = "OK"
        Me.lblKOKISts47.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts46
        '
        Me.lblKOKISts46.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts46.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts46.Location = New System.Drawing.Point(1, 31)
        Me.lblKOKISts46.Name = "lblKOKISts46"
        Me.lblKOKISts46.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts46.TabIndex = 5
        Me.lblKOKISts46.Text = "OK"
        Me.lblKOKISts46.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts45
        '
        Me.lblKOKISts45.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts45.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts45.Location = New System.Drawing.Point(161, 16)
        Me.lblKOKISts45.Name = "lblKOKISts45"
        Me.lblKOKISts45.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts45.TabIndex = 4
        Me.lblKOKISts45.Text = "OK"
        Me.lblKOKISts45.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts44
        '
        Me.lblKOKISts44.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts44.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts44.Location = New System.Drawing.Point(121, 16)
        Me.lblKOKISts44.Name = "lblKOKISts44"
        Me.lblKOKISts44.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts44.TabIndex = 3
        Me.lblKOKISts44.Text = "OK"
        Me.lblKOKISts44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts43
        '
        Me.lblKOKISts43.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts43.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts43.Location = New System.Drawing.Point(81, 16)
        Me.lblKOKISts43.Name = "lblKOKISts43"
        Me.lblKOKISts43.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts43.TabIndex = 2
        Me.lblKOKISts43.Text = "OK"
        Me.lblKOKISts43.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts42
        '
        Me.lblKOKISts42.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts42.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts42.Location = New System.Drawing.Point(41, 16)
        Me.lblKOKISts42.Name = "lblKOKISts42"
        Me.lblKOKISts42.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts42.TabIndex = 1
        Me.lblKOKISts42.Text = "OK"
        Me.lblKOKISts42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts41
        '
        Me.lblKOKISts41.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts41.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts41.Location = New System.Drawing.Point(1, 16)
        Me.lblKOKISts41.Name = "lblKOKISts41"
        Me.lblKOKISts41.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts41.TabIndex = 0
        Me.lblKOKISts41.Text = "OK"
        Me.lblKOKISts41.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.lblKOKITstTtl04)
        Me.Panel3.Controls.Add(Me.lblKOKISts40)
        Me.Panel3.Controls.Add(Me.lblKOKISts39)
        Me.Panel3.Controls.Add(Me.lblKOKISts38)
        Me.Panel3.Controls.Add(Me.lblKOKISts37)
        Me.Panel3.Controls.Add(Me.lblKOKISts36)
        Me.Panel3.Controls.Add(Me.lblKOKISts35)
        Me.Panel3.Controls.Add(Me.lblKOKISts34)
        Me.Panel3.Controls.Add(Me.lblKOKISts33)
        Me.Panel3.Controls.Add(Me.lblKOKISts32)
        Me.Panel3.Controls.Add(Me.lblKOKISts31)
        Me.Panel3.Location = New System.Drawing.Point(1, 176)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(205, 50)
        Me.Panel3.TabIndex = 10
        '
        'lblKOKITstTtl04
        '
        Me.lblKOKITstTtl04.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblKOKITstTtl04.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKITstTtl04.Location = New System.Drawing.Point(1, 1)
        Me.lblKOKITstTtl04.Name = "lblKOKITstTtl04"
        Me.lblKOKITstTtl04.Size = New System.Drawing.Size(199, 14)
        Me.lblKOKITstTtl04.TabIndex = 10
        Me.lblKOKITstTtl04.Text = "CH31～CH40"
        Me.lblKOKITstTtl04.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts40
        '
        Me.lblKOKISts40.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts40.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts40.Location = New System.Drawing.Point(161, 31)
        Me.lblKOKISts40.Name = "lblKOKISts40"
        Me.lblKOKISts40.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts40.TabIndex = 9
        Me.lblKOKISts40.Text = "OK"
        Me.lblKOKISts40.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts39
        '
        Me.lblKOKISts39.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts39.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts39.Location = New System.Drawing.Point(121, 31)
        Me.lblKOKISts39.Name = "lblKOKISts39"
        Me.lblKOKISts39.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts39.TabIndex = 8
        Me.lblKOKISts39.Text = "OK"
        Me.lblKOKISts39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts38
        '
        Me.lblKOKISts38.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts38.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts38.Location = New System.Drawing.Point(81, 31)
        Me.lblKOKISts38.Name = "lblKOKISts38"
        Me.lblKOKISts38.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts38.TabIndex = 7
        Me.lblKOKISts38.Text = "OK"
        Me.lblKOKISts38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts37
        '
        Me.lblKOKISts37.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts37.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts37.Location = New System.Drawing.Point(41, 31)
        Me.lblKOKISts37.Name = "lblKOKISts37"
        Me.lblKOKISts37.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts37.TabIndex = 6
        Me.lblKOKISts37.Text = "OK"
        Me.lblKOKISts37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts36
        '
        Me.lblKOKISts36.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts36.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts36.Location = New System.Drawing.Point(1, 31)
        Me.lblKOKISts36.Name = "lblKOKISts36"
        Me.lblKOKISts36.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts36.TabIndex = 5
        Me.lblKOKISts36.Text = "OK"
        Me.lblKOKISts36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts35
        '
        Me.lblKOKISts35.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts35.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts35.Location = New System.Drawing.Point(161, 16)
        Me.lblKOKISts35.Name = "lblKOKISts35"
        Me.lblKOKISts35.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts35.TabIndex = 4
        Me.lblKOKISts35.Text = "OK"
        Me.lblKOKISts35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts34
        '
        Me.lblKOKISts34.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts34.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts34.Location = New System.Drawing.Point(121, 16)
        Me.lblKOKISts34.Name = "lblKOKISts34"
        Me.lblKOKISts34.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts34.TabIndex = 3
        Me.lblKOKISts34.Text = "OK"
        Me.lblKOKISts34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts33
        '
        Me.lblKOKISts33.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts33.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts33.Location = New System.Drawing.Point(81, 16)
        Me.lblKOKISts33.Name = "lblKOKISts33"
        Me.lblKOKISts33.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts33.TabIndex = 2
        Me.lblKOKISts33.Text = "OK"
        Me.lblKOKISts33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts32
        '
        Me.lblKOKISts32.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts32.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts32.Location = New System.Drawing.Point(41, 16)
        Me.lblKOKISts32.Name = "lblKOKISts32"
        Me.lblKOKISts32.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts32.TabIndex = 1
        Me.lblKOKISts32.Text = "OK"
        Me.lblKOKISts32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts31
        '
        Me.lblKOKISts31.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts31.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts31.Location = New System.Drawing.Point(1, 16)
        Me.lblKOKISts31.Name = "lblKOKISts31"
        Me.lblKOKISts31.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts31.TabIndex = 0
        Me.lblKOKISts31.Text = "OK"
        Me.lblKOKISts31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.lblKOKITstTtl03)
        Me.Panel2.Controls.Add(Me.lblKOKISts30)
        Me.Panel2.Controls.Add(Me.lblKOKISts29)
        Me.Panel2.Controls.Add(Me.lblKOKISts28)
        Me.Panel2.Controls.Add(Me.lblKOKISts27)
        Me.Panel2.Controls.Add(Me.lblKOKISts26)
        Me.Panel2.Controls.Add(Me.lblKOKISts25)
        Me.Panel2.Controls.Add(Me.lblKOKISts24)
        Me.Panel2.Controls.Add(Me.lblKOKISts23)
        Me.Panel2.Controls.Add(Me.lblKOKISts22)
        Me.Panel2.Controls.Add(Me.lblKOKISts21)
        Me.Panel2.Location = New System.Drawing.Point(1, 125)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(205, 50)
        Me.Panel2.TabIndex = 13
        '
        'lblKOKITstTtl03
        '
        Me.lblKOKITstTtl03.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblKOKITstTtl03.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKITstTtl03.Location = New System.Drawing.Point(1, 1)
        Me.lblKOKITstTtl03.Name = "lblKOKITstTtl03"
        Me.lblKOKITstTtl03.Size = New System.Drawing.Size(199, 14)
        Me.lblKOKITstTtl03.TabIndex = 10
        Me.lblKOKITstTtl03.Text = "CH21～CH30"
        Me.lblKOKITstTtl03.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts30
        '
        Me.lblKOKISts30.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts30.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts30.Location = New System.Drawing.Point(161, 31)
        Me.lblKOKISts30.Name = "lblKOKISts30"
        Me.lblKOKISts30.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts30.TabIndex = 9
        Me.lblKOKISts30.Text = "OK"
        Me.lblKOKISts30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts29
        '
        Me.lblKOKISts29.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts29.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts29.Location = New System.Drawing.Point(121, 31)
        Me.lblKOKISts29.Name = "lblKOKISts29"
        Me.lblKOKISts29.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts29.TabIndex = 8
        Me.lblKOKISts29.Text = "OK"
        Me.lblKOKISts29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts28
        '
        Me.lblKOKISts28.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts28.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts28.Location = New System.Drawing.Point(81, 31)
        Me.lblKOKISts28.Name = "lblKOKISts28"
        Me.lblKOKISts28.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts28.TabIndex = 7
        Me.lblKOKISts28.Text = "OK"
        Me.lblKOKISts28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts27
        '
        Me.lblKOKISts27.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts27.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts27.Location = New System.Drawing.Point(41, 31)
        Me.lblKOKISts27.Name = "lblKOKISts27"
        Me.lblKOKISts27.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts27.TabIndex = 6
        Me.lblKOKISts27.Text = "OK"
        Me.lblKOKISts27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts26
        '
        Me.lblKOKISts26.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts26.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts26.Location = New System.Drawing.Point(1, 31)
        Me.lblKOKISts26.Name = "lblKOKISts26"
        Me.lblKOKISts26.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts26.TabIndex = 5
        Me.lblKOKISts26.Text = "OK"
        Me.lblKOKISts26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts25
        '
        Me.lblKOKISts25.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts25.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts25.Location = New System.Drawing.Point(161, 16)
        Me.lblKOKISts25.Name = "lblKOKISts25"
        Me.lblKOKISts25.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts25.TabIndex = 4
        Me.lblKOKISts25.Text = "OK"
        Me.lblKOKISts25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts24
        '
        Me.lblKOKISts24.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts24.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts24.Location = New System.Drawing.Point(121, 16)
        Me.lblKOKISts24.Name = "lblKOKISts24"
        Me.lblKOKISts24.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts24.TabIndex = 3
        Me.lblKOKISts24.Text = "OK"
        Me.lblKOKISts24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts23
        '
        Me.lblKOKISts23.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts23.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts23.Location = New System.Drawing.Point(81, 16)
        Me.lblKOKISts23.Name = "lblKOKISts23"
        Me.lblKOKISts23.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts23.TabIndex = 2
        Me.lblKOKISts23.Text = "OK"
        Me.lblKOKISts23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts22
        '
        Me.lblKOKISts22.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts22.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts22.Location = New System.Drawing.Point(41, 16)
        Me.lblKOKISts22.Name = "lblKOKISts22"
        Me.lblKOKISts22.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts22.TabIndex = 1
        Me.lblKOKISts22.Text = "OK"
        Me.lblKOKISts22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts21
        '
        Me.lblKOKISts21.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts21.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts21.Location = New System.Drawing.Point(1, 16)
        Me.lblKOKISts21.Name = "lblKOKISts21"
        Me.lblKOKISts21.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts21.TabIndex = 0
        Me.lblKOKISts21.Text = "OK"
        Me.lblKOKISts21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlOpePanel
        '
        Me.pnlOpePanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlOpePanel.Controls.Add(Me.BtnSend)
        Me.pnlOpePanel.Controls.Add(Me.txtSend)
        Me.pnlOpePanel.Controls.Add(Me.txtPortNo)
        Me.pnlOpePanel.Controls.Add(Me.txtIPAdr)
        Me.pnlOpePanel.Controls.Add(Me.lblTitle3)
        Me.pnlOpePanel.Controls.Add(Me.cmbTCPRS232C)
        Me.pnlOpePanel.Controls.Add(Me.txtBaudRate)
        Me.pnlOpePanel.Controls.Add(Me.lblTitle2)
        Me.pnlOpePanel.Controls.Add(Me.lblTitle1)
        Me.pnlOpePanel.Controls.Add(Me.txtRSComm)
        Me.pnlOpePanel.Location = New System.Drawing.Point(1, 519)
        Me.pnlOpePanel.Name = "pnlOpePanel"
        Me.pnlOpePanel.Size = New System.Drawing.Size(197, 90)
        Me.pnlOpePanel.TabIndex = 10
        Me.pnlOpePanel.Visible = False
        '
        'BtnSend
        '
        Me.BtnSend.BackColor = System.Drawing.Color.Silver
        Me.BtnSend.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnSend.Location = New System.Drawing.Point(148, 65)
        Me.BtnSend.Name = "BtnSend"
        Me.BtnSend.Size = New System.Drawing.Size(46, 23)
        Me.BtnSend.TabIndex = 37
        Me.BtnSend.TabStop = False
        Me.BtnSend.Text = "送信"
        Me.BtnSend.UseVisualStyleBackColor = False
        '
        'txtSend
        '
        Me.txtSend.BackColor = System.Drawing.Color.Silver
        Me.txtSend.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSend.Location = New System.Drawing.Point(3, 66)
        Me.txtSend.Name = "txtSend"
        Me.txtSend.Size = New System.Drawing.Size(146, 20)
        Me.txtSend.TabIndex = 36
        Me.txtSend.TabStop = False
        '
        'txtPortNo
        '
        Me.txtPortNo.BackColor = System.Drawing.Color.Silver
        Me.txtPortNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPortNo.ForeColor = System.Drawing.Color.Gray
        Me.txtPortNo.Location = New System.Drawing.Point(142, 25)
        Me.txtPortNo.Name = "txtPortNo"
        Me.txtPortNo.Size = New System.Drawing.Size(51, 19)
        Me.txtPortNo.TabIndex = 33
        Me.txtPortNo.TabStop = False
        Me.txtPortNo.Text = "50000"
        Me.txtPortNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIPAdr
        '
        Me.txtIPAdr.BackColor = System.Drawing.Color.Silver
        Me.txtIPAdr.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtIPAdr.ForeColor = System.Drawing.Color.Gray
        Me.txtIPAdr.Location = New System.Drawing.Point(46, 25)
        Me.txtIPAdr.Name = "txtIPAdr"
        Me.txtIPAdr.Size = New System.Drawing.Size(96, 19)
        Me.txtIPAdr.TabIndex = 32
        Me.txtIPAdr.TabStop = False
        Me.txtIPAdr.Text = "192.168.1.200"
        '
        'lblTitle3
        '
        Me.lblTitle3.AutoSize = True
        Me.lblTitle3.ForeColor = System.Drawing.Color.White
        Me.lblTitle3.Location = New System.Drawing.Point(2, 27)
        Me.lblTitle3.Name = "lblTitle3"
        Me.lblTitle3.Size = New System.Drawing.Size(41, 12)
        Me.lblTitle3.TabIndex = 53
        Me.lblTitle3.Text = "TCP/IP"
        '
        'cmbTCPRS232C
        '
        Me.cmbTCPRS232C.BackColor = System.Drawing.Color.Silver
        Me.cmbTCPRS232C.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTCPRS232C.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbTCPRS232C.ForeColor = System.Drawing.Color.Gray
        Me.cmbTCPRS232C.FormattingEnabled = True
        Me.cmbTCPRS232C.Location = New System.Drawing.Point(3, 3)
        Me.cmbTCPRS232C.Name = "cmbTCPRS232C"
        Me.cmbTCPRS232C.Size = New System.Drawing.Size(189, 20)
        Me.cmbTCPRS232C.TabIndex = 31
        Me.cmbTCPRS232C.TabStop = False
        '
        'txtBaudRate
        '
        Me.txtBaudRate.BackColor = System.Drawing.Color.Silver
        Me.txtBaudRate.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBaudRate.ForeColor = System.Drawing.Color.Gray
        Me.txtBaudRate.Location = New System.Drawing.Point(148, 46)
        Me.txtBaudRate.Name = "txtBaudRate"
        Me.txtBaudRate.Size = New System.Drawing.Size(45, 19)
        Me.txtBaudRate.TabIndex = 35
        Me.txtBaudRate.TabStop = False
        Me.txtBaudRate.Text = "38400"
        Me.txtBaudRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTitle2
        '
        Me.lblTitle2.AutoSize = True
        Me.lblTitle2.ForeColor = System.Drawing.Color.White
        Me.lblTitle2.Location = New System.Drawing.Point(92, 50)
        Me.lblTitle2.Name = "lblTitle2"
        Me.lblTitle2.Size = New System.Drawing.Size(53, 12)
        Me.lblTitle2.TabIndex = 50
        Me.lblTitle2.Text = "BaudRate"
        '
        'lblTitle1
        '
        Me.lblTitle1.AutoSize = True
        Me.lblTitle1.ForeColor = System.Drawing.Color.White
        Me.lblTitle1.Location = New System.Drawing.Point(5, 48)
        Me.lblTitle1.Name = "lblTitle1"
        Me.lblTitle1.Size = New System.Drawing.Size(23, 12)
        Me.lblTitle1.TabIndex = 49
        Me.lblTitle1.Text = "COM"
        '
        'txtRSComm
        '
        Me.txtRSComm.BackColor = System.Drawing.Color.Silver
        Me.txtRSComm.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtRSComm.ForeColor = System.Drawing.Color.Gray
        Me.txtRSComm.Location = New System.Drawing.Point(32, 44)
        Me.txtRSComm.Name = "txtRSComm"
        Me.txtRSComm.Size = New System.Drawing.Size(46, 19)
        Me.txtRSComm.TabIndex = 34
        Me.txtRSComm.TabStop = False
        Me.txtRSComm.Text = "COM6"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblKOKITstTtl02)
        Me.Panel1.Controls.Add(Me.lblKOKISts20)
        Me.Panel1.Controls.Add(Me.lblKOKISts19)
        Me.Panel1.Controls.Add(Me.lblKOKISts18)
        Me.Panel1.Controls.Add(Me.lblKOKISts17)
        Me.Panel1.Controls.Add(Me.lblKOKISts16)
        Me.Panel1.Controls.Add(Me.lblKOKISts15)
        Me.Panel1.Controls.Add(Me.lblKOKISts14)
        Me.Panel1.Controls.Add(Me.lblKOKISts13)
        Me.Panel1.Controls.Add(Me.lblKOKISts12)
        Me.Panel1.Controls.Add(Me.lblKOKISts11)
        Me.Panel1.Location = New System.Drawing.Point(1, 74)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(205, 50)
        Me.Panel1.TabIndex = 10
        '
        'lblKOKITstTtl02
        '
        Me.lblKOKITstTtl02.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblKOKITstTtl02.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKITstTtl02.Location = New System.Drawing.Point(1, 1)
        Me.lblKOKITstTtl02.Name = "lblKOKITstTtl02"
        Me.lblKOKITstTtl02.Size = New System.Drawing.Size(199, 14)
        Me.lblKOKITstTtl02.TabIndex = 10
        Me.lblKOKITstTtl02.Text = "CH11～CH20"
        Me.lblKOKITstTtl02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts20
        '
        Me.lblKOKISts20.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts20.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts20.Location = New System.Drawing.Point(161, 31)
        Me.lblKOKISts20.Name = "lblKOKISts20"
        Me.lblKOKISts20.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts20.TabIndex = 9
        Me.lblKOKISts20.Text = "OK"
        Me.lblKOKISts20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts19
        '
        Me.lblKOKISts19.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts19.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts19.Location = New System.Drawing.Point(121, 31)
        Me.lblKOKISts19.Name = "lblKOKISts19"
        Me.lblKOKISts19.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts19.TabIndex = 8
        Me.lblKOKISts19.Text = "OK"
        Me.lblKOKISts19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts18
        '
        Me.lblKOKISts18.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts18.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts18.Location = New System.Drawing.Point(81, 31)
        Me.lblKOKISts18.Name = "lblKOKISts18"
        Me.lblKOKISts18.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts18.TabIndex = 7
        Me.lblKOKISts18.Text = "OK"
        Me.lblKOKISts18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts17
        '
        Me.lblKOKISts17.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts17.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts17.Location = New System.Drawing.Point(41, 31)
        Me.lblKOKISts17.Name = "lblKOKISts17"
        Me.lblKOKISts17.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts17.TabIndex = 6
        Me.lblKOKISts17.Text = "OK"
        Me.lblKOKISts17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts16
        '
        Me.lblKOKISts16.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts16.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts16.Location = New System.Drawing.Point(1, 31)
        Me.lblKOKISts16.Name = "lblKOKISts16"
        Me.lblKOKISts16.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts16.TabIndex = 5
        Me.lblKOKISts16.Text = "OK"
        Me.lblKOKISts16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts15
        '
        Me.lblKOKISts15.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts15.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts15.Location = New System.Drawing.Point(161, 16)
        Me.lblKOKISts15.Name = "lblKOKISts15"
        Me.lblKOKISts15.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts15.TabIndex = 4
        Me.lblKOKISts15.Text = "OK"
        Me.lblKOKISts15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts14
        '
        Me.lblKOKISts14.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts14.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts14.Location = New System.Drawing.Point(121, 16)
        Me.lblKOKISts14.Name = "lblKOKISts14"
        Me.lblKOKISts14.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts14.TabIndex = 3
        Me.lblKOKISts14.Text = "OK"
        Me.lblKOKISts14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts13
        '
        Me.lblKOKISts13.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts13.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts13.Location = New System.Drawing.Point(81, 16)
        Me.lblKOKISts13.Name = "lblKOKISts13"
        Me.lblKOKISts13.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts13.TabIndex = 2
        Me.lblKOKISts13.Text = "OK"
        Me.lblKOKISts13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts12
        '
        Me.lblKOKISts12.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts12.Location = New System.Drawing.Point(41, 16)
        Me.lblKOKISts12.Name = "lblKOKISts12"
        Me.lblKOKISts12.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts12.TabIndex = 1
        Me.lblKOKISts12.Text = "OK"
        Me.lblKOKISts12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts11
        '
        Me.lblKOKISts11.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts11.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts11.Location = New System.Drawing.Point(1, 16)
        Me.lblKOKISts11.Name = "lblKOKISts11"
        Me.lblKOKISts11.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts11.TabIndex = 0
        Me.lblKOKISts11.Text = "OK"
        Me.lblKOKISts11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKITstTtl00
        '
        Me.lblKOKITstTtl00.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblKOKITstTtl00.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKITstTtl00.ForeColor = System.Drawing.Color.White
        Me.lblKOKITstTtl00.Location = New System.Drawing.Point(3, 3)
        Me.lblKOKITstTtl00.Name = "lblKOKITstTtl00"
        Me.lblKOKITstTtl00.Size = New System.Drawing.Size(201, 18)
        Me.lblKOKITstTtl00.TabIndex = 11
        Me.lblKOKITstTtl00.Text = "子機ステータス"
        Me.lblKOKITstTtl00.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlKOKISts01
        '
        Me.pnlKOKISts01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlKOKISts01.Controls.Add(Me.lblKOKITstTtl01)
        Me.pnlKOKISts01.Controls.Add(Me.lblKOKISts10)
        Me.pnlKOKISts01.Controls.Add(Me.lblKOKISts09)
        Me.pnlKOKISts01.Controls.Add(Me.lblKOKISts08)
        Me.pnlKOKISts01.Controls.Add(Me.lblKOKISts07)
        Me.pnlKOKISts01.Controls.Add(Me.lblKOKISts06)
        Me.pnlKOKISts01.Controls.Add(Me.lblKOKISts05)
        Me.pnlKOKISts01.Controls.Add(Me.lblKOKISts04)
        Me.pnlKOKISts01.Controls.Add(Me.lblKOKISts03)
        Me.pnlKOKISts01.Controls.Add(Me.lblKOKISts02)
        Me.pnlKOKISts01.Controls.Add(Me.lblKOKISts01)
        Me.pnlKOKISts01.Location = New System.Drawing.Point(1, 23)
        Me.pnlKOKISts01.Name = "pnlKOKISts01"
        Me.pnlKOKISts01.Size = New System.Drawing.Size(205, 50)
        Me.pnlKOKISts01.TabIndex = 10
        '
        'lblKOKITstTtl01
        '
        Me.lblKOKITstTtl01.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblKOKITstTtl01.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKITstTtl01.Location = New System.Drawing.Point(1, 1)
        Me.lblKOKITstTtl01.Name = "lblKOKITstTtl01"
        Me.lblKOKITstTtl01.Size = New System.Drawing.Size(199, 14)
        Me.lblKOKITstTtl01.TabIndex = 10
        Me.lblKOKITstTtl01.Text = "CH01～CH10"
        Me.lblKOKITstTtl01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts10
        '
        Me.lblKOKISts10.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts10.Location = New System.Drawing.Point(161, 31)
        Me.lblKOKISts10.Name = "lblKOKISts10"
        Me.lblKOKISts10.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts10.TabIndex = 9
        Me.lblKOKISts10.Text = "OK"
        Me.lblKOKISts10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts09
        '
        Me.lblKOKISts09.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts09.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts09.Location = New System.Drawing.Point(121, 31)
        Me.lblKOKISts09.Name = "lblKOKISts09"
        Me.lblKOKISts09.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts09.TabIndex = 8
        Me.lblKOKISts09.Text = "OK"
        Me.lblKOKISts09.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts08
        '
        Me.lblKOKISts08.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts08.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts08.Location = New System.Drawing.Point(81, 31)
        Me.lblKOKISts08.Name = "lblKOKISts08"
        Me.lblKOKISts08.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts08.TabIndex = 7
        Me.lblKOKISts08.Text = "OK"
        Me.lblKOKISts08.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts07
        '
        Me.lblKOKISts07.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts07.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts07.Location = New System.Drawing.Point(41, 31)
        Me.lblKOKISts07.Name = "lblKOKISts07"
        Me.lblKOKISts07.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts07.TabIndex = 6
        Me.lblKOKISts07.Text = "OK"
        Me.lblKOKISts07.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts06
        '
        Me.lblKOKISts06.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts06.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts06.Location = New System.Drawing.Point(1, 31)
        Me.lblKOKISts06.Name = "lblKOKISts06"
        Me.lblKOKISts06.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts06.TabIndex = 5
        Me.lblKOKISts06.Text = "OK"
        Me.lblKOKISts06.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts05
        '
        Me.lblKOKISts05.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts05.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts05.Location = New System.Drawing.Point(161, 16)
        Me.lblKOKISts05.Name = "lblKOKISts05"
        Me.lblKOKISts05.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts05.TabIndex = 4
        Me.lblKOKISts05.Text = "OK"
        Me.lblKOKISts05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts04
        '
        Me.lblKOKISts04.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts04.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts04.Location = New System.Drawing.Point(121, 16)
        Me.lblKOKISts04.Name = "lblKOKISts04"
        Me.lblKOKISts04.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts04.TabIndex = 3
        Me.lblKOKISts04.Text = "OK"
        Me.lblKOKISts04.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts03
        '
        Me.lblKOKISts03.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts03.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts03.Location = New System.Drawing.Point(81, 16)
        Me.lblKOKISts03.Name = "lblKOKISts03"
        Me.lblKOKISts03.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts03.TabIndex = 2
        Me.lblKOKISts03.Text = "OK"
        Me.lblKOKISts03.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts02
        '
        Me.lblKOKISts02.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts02.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts02.Location = New System.Drawing.Point(41, 16)
        Me.lblKOKISts02.Name = "lblKOKISts02"
        Me.lblKOKISts02.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts02.TabIndex = 1
        Me.lblKOKISts02.Text = "OK"
        Me.lblKOKISts02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKOKISts01
        '
        Me.lblKOKISts01.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKOKISts01.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKOKISts01.Location = New System.Drawing.Point(1, 16)
        Me.lblKOKISts01.Name = "lblKOKISts01"
        Me.lblKOKISts01.Size = New System.Drawing.Size(39, 14)
        Me.lblKOKISts01.TabIndex = 0
        Me.lblKOKISts01.Text = "Def"
        Me.lblKOKISts01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnl10Sec
        '
        Me.pnl10Sec.BackColor = System.Drawing.Color.Transparent
        Me.pnl10Sec.BorderColor = System.Drawing.Color.Silver
        Me.pnl10Sec.BorderRadius = 15
        Me.pnl10Sec.BorderThickness = 2.0!
        Me.pnl10Sec.Controls.Add(Me.lblTime)
        Me.pnl10Sec.Controls.Add(Me.lblTtl3)
        Me.pnl10Sec.Controls.Add(Me.txtCONNECTSTS)
        Me.pnl10Sec.Controls.Add(Me.txtZan)
        Me.pnl10Sec.Controls.Add(Me.txtAlmSts)
        Me.pnl10Sec.Controls.Add(Me.txtAlmGrp)
        Me.pnl10Sec.Controls.Add(Me.lblTitle05)
        Me.pnl10Sec.Controls.Add(Me.lblTitle03)
        Me.pnl10Sec.Controls.Add(Me.lblTitle04)
        Me.pnl10Sec.Controls.Add(Me.lblDate)
        Me.pnl10Sec.Controls.Add(Me.txtYSVal)
        Me.pnl10Sec.Controls.Add(Me.txtDMVal)
        Me.pnl10Sec.Controls.Add(Me.lblTitle02)
        Me.pnl10Sec.Controls.Add(Me.lblTitle01)
        Me.pnl10Sec.Location = New System.Drawing.Point(7, 4)
        Me.pnl10Sec.Name = "pnl10Sec"
        Me.pnl10Sec.Size = New System.Drawing.Size(993, 57)
        Me.pnl10Sec.TabIndex = 50
        Me.pnl10Sec.Visible = False
        '
        'lblTime
        '
        Me.lblTime.BackColor = System.Drawing.Color.Transparent
        Me.lblTime.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTime.Location = New System.Drawing.Point(917, 4)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(69, 23)
        Me.lblTime.TabIndex = 57
        Me.lblTime.Text = "16:37:00"
        Me.lblTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTtl3
        '
        Me.lblTtl3.AutoSize = True
        Me.lblTtl3.ForeColor = System.Drawing.Color.Silver
        Me.lblTtl3.Location = New System.Drawing.Point(568, 10)
        Me.lblTtl3.Name = "lblTtl3"
        Me.lblTtl3.Size = New System.Drawing.Size(53, 12)
        Me.lblTtl3.TabIndex = 56
        Me.lblTtl3.Text = "10秒ごと"
        Me.lblTtl3.Visible = False
        '
        'txtCONNECTSTS
        '
        Me.txtCONNECTSTS.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtCONNECTSTS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCONNECTSTS.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCONNECTSTS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtCONNECTSTS.Location = New System.Drawing.Point(840, 32)
        Me.txtCONNECTSTS.Multiline = True
        Me.txtCONNECTSTS.Name = "txtCONNECTSTS"
        Me.txtCONNECTSTS.ReadOnly = True
        Me.txtCONNECTSTS.Size = New System.Drawing.Size(131, 22)
        Me.txtCONNECTSTS.TabIndex = 49
        Me.txtCONNECTSTS.TabStop = False
        Me.txtCONNECTSTS.Text = "OFFLINE"
        Me.txtCONNECTSTS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtZan
        '
        Me.txtZan.BackColor = System.Drawing.Color.Gray
        Me.txtZan.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtZan.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtZan.ForeColor = System.Drawing.Color.Yellow
        Me.txtZan.Location = New System.Drawing.Point(410, 32)
        Me.txtZan.Multiline = True
        Me.txtZan.Name = "txtZan"
        Me.txtZan.Size = New System.Drawing.Size(139, 20)
        Me.txtZan.TabIndex = 47
        Me.txtZan.TabStop = False
        Me.txtZan.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtAlmSts
        '
        Me.txtAlmSts.BackColor = System.Drawing.Color.Gray
        Me.txtAlmSts.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAlmSts.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAlmSts.ForeColor = System.Drawing.Color.Yellow
        Me.txtAlmSts.Location = New System.Drawing.Point(632, 32)
        Me.txtAlmSts.Multiline = True
        Me.txtAlmSts.Name = "txtAlmSts"
        Me.txtAlmSts.Size = New System.Drawing.Size(153, 20)
        Me.txtAlmSts.TabIndex = 48
        Me.txtAlmSts.TabStop = False
        Me.txtAlmSts.Text = "限界警報実行中"
        Me.txtAlmSts.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtAlmGrp
        '
        Me.txtAlmGrp.BackColor = System.Drawing.Color.Gray
        Me.txtAlmGrp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAlmGrp.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAlmGrp.ForeColor = System.Drawing.Color.Yellow
        Me.txtAlmGrp.Location = New System.Drawing.Point(132, 32)
        Me.txtAlmGrp.Multiline = True
        Me.txtAlmGrp.Name = "txtAlmGrp"
        Me.txtAlmGrp.Size = New System.Drawing.Size(139, 20)
        Me.txtAlmGrp.TabIndex = 46
        Me.txtAlmGrp.TabStop = False
        Me.txtAlmGrp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTitle05
        '
        Me.lblTitle05.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle05.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTitle05.Location = New System.Drawing.Point(555, 34)
        Me.lblTitle05.Name = "lblTitle05"
        Me.lblTitle05.Size = New System.Drawing.Size(76, 16)
        Me.lblTitle05.TabIndex = 55
        Me.lblTitle05.Text = "動作状態"
        Me.lblTitle05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTitle03
        '
        Me.lblTitle03.AutoSize = True
        Me.lblTitle03.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle03.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTitle03.Location = New System.Drawing.Point(12, 35)
        Me.lblTitle03.Name = "lblTitle03"
        Me.lblTitle03.Size = New System.Drawing.Size(107, 16)
        Me.lblTitle03.TabIndex = 54
        Me.lblTitle03.Text = "警報グループ"
        '
        'lblTitle04
        '
        Me.lblTitle04.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle04.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTitle04.Location = New System.Drawing.Point(280, 35)
        Me.lblTitle04.Name = "lblTitle04"
        Me.lblTitle04.Size = New System.Drawing.Size(122, 16)
        Me.lblTitle04.TabIndex = 53
        Me.lblTitle04.Text = "残時間"
        Me.lblTitle04.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDate
        '
        Me.lblDate.BackColor = System.Drawing.Color.Transparent
        Me.lblDate.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblDate.Location = New System.Drawing.Point(818, 4)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(98, 23)
        Me.lblDate.TabIndex = 52
        Me.lblDate.Text = " 2017/11/06"
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtYSVal
        '
        Me.txtYSVal.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtYSVal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtYSVal.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtYSVal.ForeColor = System.Drawing.Color.White
        Me.txtYSVal.Location = New System.Drawing.Point(410, 7)
        Me.txtYSVal.Multiline = True
        Me.txtYSVal.Name = "txtYSVal"
        Me.txtYSVal.Size = New System.Drawing.Size(139, 24)
        Me.txtYSVal.TabIndex = 45
        Me.txtYSVal.TabStop = False
        Me.txtYSVal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDMVal
        '
        Me.txtDMVal.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtDMVal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDMVal.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDMVal.ForeColor = System.Drawing.Color.White
        Me.txtDMVal.Location = New System.Drawing.Point(132, 7)
        Me.txtDMVal.Multiline = True
        Me.txtDMVal.Name = "txtDMVal"
        Me.txtDMVal.Size = New System.Drawing.Size(139, 24)
        Me.txtDMVal.TabIndex = 44
        Me.txtDMVal.TabStop = False
        Me.txtDMVal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTitle02
        '
        Me.lblTitle02.AutoSize = True
        Me.lblTitle02.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle02.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTitle02.Location = New System.Drawing.Point(276, 9)
        Me.lblTitle02.Name = "lblTitle02"
        Me.lblTitle02.Size = New System.Drawing.Size(119, 19)
        Me.lblTitle02.TabIndex = 51
        Me.lblTitle02.Text = "予測デマンド"
        '
        'lblTitle01
        '
        Me.lblTitle01.AutoSize = True
        Me.lblTitle01.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTitle01.Location = New System.Drawing.Point(12, 9)
        Me.lblTitle01.Name = "lblTitle01"
        Me.lblTitle01.Size = New System.Drawing.Size(99, 19)
        Me.lblTitle01.TabIndex = 50
        Me.lblTitle01.Text = "実デマンド"
        '
        'pnlKEIHOUTEST
        '
        Me.pnlKEIHOUTEST.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlKEIHOUTEST.Controls.Add(Me.btnTEST)
        Me.pnlKEIHOUTEST.Controls.Add(Me.chkALARMMAILTEST)
        Me.pnlKEIHOUTEST.Controls.Add(Me.btnTESTMINUS)
        Me.pnlKEIHOUTEST.Controls.Add(Me.btnTESTPLUS)
        Me.pnlKEIHOUTEST.Location = New System.Drawing.Point(1036, 150)
        Me.pnlKEIHOUTEST.Name = "pnlKEIHOUTEST"
        Me.pnlKEIHOUTEST.Size = New System.Drawing.Size(161, 37)
        Me.pnlKEIHOUTEST.TabIndex = 50
        Me.pnlKEIHOUTEST.Visible = False
        '
        'btnTEST
        '
        Me.btnTEST.BackColor = System.Drawing.Color.Blue
        Me.btnTEST.ForeColor = System.Drawing.Color.White
        Me.btnTEST.Location = New System.Drawing.Point(98, 4)
        Me.btnTEST.Name = "btnTEST"
        Me.btnTEST.Size = New System.Drawing.Size(57, 24)
        Me.btnTEST.TabIndex = 4
        Me.btnTEST.Text = "TEST"
        Me.btnTEST.UseVisualStyleBackColor = False
        '
        'chkALARMMAILTEST
        '
        Me.chkALARMMAILTEST.AutoSize = True
        Me.chkALARMMAILTEST.Location = New System.Drawing.Point(81, 10)
        Me.chkALARMMAILTEST.Name = "chkALARMMAILTEST"
        Me.chkALARMMAILTEST.Size = New System.Drawing.Size(15, 14)
        Me.chkALARMMAILTEST.TabIndex = 3
        Me.chkALARMMAILTEST.UseVisualStyleBackColor = True
        '
        'btnTESTMINUS
        '
        Me.btnTESTMINUS.BackColor = System.Drawing.Color.Blue
        Me.btnTESTMINUS.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnTESTMINUS.ForeColor = System.Drawing.Color.White
        Me.btnTESTMINUS.Location = New System.Drawing.Point(37, 4)
        Me.btnTESTMINUS.Name = "btnTESTMINUS"
        Me.btnTESTMINUS.Size = New System.Drawing.Size(35, 23)
        Me.btnTESTMINUS.TabIndex = 2
        Me.btnTESTMINUS.Text = "-"
        Me.btnTESTMINUS.UseVisualStyleBackColor = False
        '
        'btnTESTPLUS
        '
        Me.btnTESTPLUS.BackColor = System.Drawing.Color.Blue
        Me.btnTESTPLUS.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnTESTPLUS.ForeColor = System.Drawing.Color.White
        Me.btnTESTPLUS.Location = New System.Drawing.Point(1, 4)
        Me.btnTESTPLUS.Name = "btnTESTPLUS"
        Me.btnTESTPLUS.Size = New System.Drawing.Size(35, 23)
        Me.btnTESTPLUS.TabIndex = 1
        Me.btnTESTPLUS.Text = "+"
        Me.btnTESTPLUS.UseVisualStyleBackColor = False
        '
        'pnlDEBUG
        '
        Me.pnlDEBUG.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlDEBUG.Controls.Add(Me.lblDBGTTL03)
        Me.pnlDEBUG.Controls.Add(Me.lblDBGTTL02)
        Me.pnlDEBUG.Controls.Add(Me.lblDBGTTL01)
        Me.pnlDEBUG.Controls.Add(Me.lblDispDebug4)
        Me.pnlDEBUG.Controls.Add(Me.lblDispDebug3)
        Me.pnlDEBUG.Controls.Add(Me.lblDispDebug2)
        Me.pnlDEBUG.Controls.Add(Me.lblDispDebug1)
        Me.pnlDEBUG.Location = New System.Drawing.Point(207, 574)
        Me.pnlDEBUG.Name = "pnlDEBUG"
        Me.pnlDEBUG.Size = New System.Drawing.Size(198, 79)
        Me.pnlDEBUG.TabIndex = 10
        Me.pnlDEBUG.Visible = False
        '
        'lblDBGTTL03
        '
        Me.lblDBGTTL03.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblDBGTTL03.Location = New System.Drawing.Point(125, 28)
        Me.lblDBGTTL03.Name = "lblDBGTTL03"
        Me.lblDBGTTL03.Size = New System.Drawing.Size(64, 12)
        Me.lblDBGTTL03.TabIndex = 51
        Me.lblDBGTTL03.Text = "G_DMWatchS"
        Me.lblDBGTTL03.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDBGTTL02
        '
        Me.lblDBGTTL02.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblDBGTTL02.Location = New System.Drawing.Point(6, 28)
        Me.lblDBGTTL02.Name = "lblDBGTTL02"
        Me.lblDBGTTL02.Size = New System.Drawing.Size(59, 12)
        Me.lblDBGTTL02.TabIndex = 50
        Me.lblDBGTTL02.Text = "G_DMWatch"
        Me.lblDBGTTL02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDBGTTL01
        '
        Me.lblDBGTTL01.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblDBGTTL01.Location = New System.Drawing.Point(78, 28)
        Me.lblDBGTTL01.Name = "lblDBGTTL01"
        Me.lblDBGTTL01.Size = New System.Drawing.Size(40, 12)
        Me.lblDBGTTL01.TabIndex = 49
        Me.lblDBGTTL01.Text = "Total"
        Me.lblDBGTTL01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDispDebug4
        '
        Me.lblDispDebug4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblDispDebug4.Location = New System.Drawing.Point(66, 57)
        Me.lblDispDebug4.Name = "lblDispDebug4"
        Me.lblDispDebug4.Size = New System.Drawing.Size(123, 12)
        Me.lblDispDebug4.TabIndex = 48
        Me.lblDispDebug4.Text = "99999999"
        Me.lblDispDebug4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDispDebug3
        '
        Me.lblDispDebug3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblDispDebug3.Location = New System.Drawing.Point(5, 42)
        Me.lblDispDebug3.Name = "lblDispDebug3"
        Me.lblDispDebug3.Size = New System.Drawing.Size(144, 12)
        Me.lblDispDebug3.TabIndex = 47
        Me.lblDispDebug3.Text = "99999999"
        Me.lblDispDebug3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDispDebug2
        '
        Me.lblDispDebug2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblDispDebug2.Location = New System.Drawing.Point(101, 6)
        Me.lblDispDebug2.Name = "lblDispDebug2"
        Me.lblDispDebug2.Size = New System.Drawing.Size(88, 12)
        Me.lblDispDebug2.TabIndex = 46
        Me.lblDispDebug2.Text = "99999999"
        Me.lblDispDebug2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDispDebug1
        '
        Me.lblDispDebug1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblDispDebug1.Location = New System.Drawing.Point(5, 6)
        Me.lblDispDebug1.Name = "lblDispDebug1"
        Me.lblDispDebug1.Size = New System.Drawing.Size(88, 12)
        Me.lblDispDebug1.TabIndex = 45
        Me.lblDispDebug1.Text = "99999999"
        Me.lblDispDebug1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlControl
        '
        Me.pnlControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlControl.Controls.Add(Me.BtnRSClose)
        Me.pnlControl.Controls.Add(Me.BtnRSOpen)
        Me.pnlControl.Controls.Add(Me.BtnExit)
        Me.pnlControl.Location = New System.Drawing.Point(7, 68)
        Me.pnlControl.Name = "pnlControl"
        Me.pnlControl.Size = New System.Drawing.Size(197, 35)
        Me.pnlControl.TabIndex = 41
        Me.pnlControl.Visible = False
        '
        'BtnRSClose
        '
        Me.BtnRSClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BtnRSClose.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnRSClose.ForeColor = System.Drawing.Color.Yellow
        Me.BtnRSClose.Location = New System.Drawing.Point(64, 1)
        Me.BtnRSClose.Name = "BtnRSClose"
        Me.BtnRSClose.Size = New System.Drawing.Size(59, 29)
        Me.BtnRSClose.TabIndex = 2
        Me.BtnRSClose.Text = "切断"
        Me.BtnRSClose.UseVisualStyleBackColor = False
        '
        'BtnRSOpen
        '
        Me.BtnRSOpen.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtnRSOpen.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnRSOpen.ForeColor = System.Drawing.Color.Yellow
        Me.BtnRSOpen.Location = New System.Drawing.Point(2, 1)
        Me.BtnRSOpen.Name = "BtnRSOpen"
        Me.BtnRSOpen.Size = New System.Drawing.Size(60, 29)
        Me.BtnRSOpen.TabIndex = 1
        Me.BtnRSOpen.Text = "接続"
        Me.BtnRSOpen.UseVisualStyleBackColor = False
        '
        'BtnExit
        '
        Me.BtnExit.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtnExit.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnExit.ForeColor = System.Drawing.Color.White
        Me.BtnExit.Location = New System.Drawing.Point(124, 1)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(69, 29)
        Me.BtnExit.TabIndex = 3
        Me.BtnExit.Text = "終了"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'picGraph
        '
        Me.picGraph.BackColor = System.Drawing.Color.Transparent
        Me.picGraph.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picGraph.Location = New System.Drawing.Point(207, 64)
        Me.picGraph.Name = "picGraph"
        Me.picGraph.Size = New System.Drawing.Size(577, 500)
        Me.picGraph.TabIndex = 40
        Me.picGraph.TabStop = False
        Me.picGraph.Visible = False
        '
        'txtEventFTPStart
        '
        Me.txtEventFTPStart.Location = New System.Drawing.Point(124, 12)
        Me.txtEventFTPStart.Name = "txtEventFTPStart"
        Me.txtEventFTPStart.Size = New System.Drawing.Size(17, 19)
        Me.txtEventFTPStart.TabIndex = 45
        Me.txtEventFTPStart.Visible = False
        '
        'txtEventTCP
        '
        Me.txtEventTCP.Location = New System.Drawing.Point(73, 12)
        Me.txtEventTCP.Name = "txtEventTCP"
        Me.txtEventTCP.Size = New System.Drawing.Size(21, 19)
        Me.txtEventTCP.TabIndex = 45
        Me.txtEventTCP.Visible = False
        '
        'txtEVENTCheckConDiscon
        '
        Me.txtEVENTCheckConDiscon.Location = New System.Drawing.Point(100, 12)
        Me.txtEVENTCheckConDiscon.Name = "txtEVENTCheckConDiscon"
        Me.txtEVENTCheckConDiscon.Size = New System.Drawing.Size(15, 19)
        Me.txtEVENTCheckConDiscon.TabIndex = 44
        Me.txtEVENTCheckConDiscon.Visible = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.エコデータ取得子機直接ToolStripMenuItem, Me.親機の子機数設定ToolStripMenuItem, Me.親機設定の初期化ToolStripMenuItem, Me.FTP基本設定ToolStripMenuItem, Me.メンテナンス用設定ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(198, 114)
        '
        'エコデータ取得子機直接ToolStripMenuItem
        '
        Me.エコデータ取得子機直接ToolStripMenuItem.Name = "エコデータ取得子機直接ToolStripMenuItem"
        Me.エコデータ取得子機直接ToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.エコデータ取得子機直接ToolStripMenuItem.Text = "エコデータ取得(子機直接)"
        '
        '親機の子機数設定ToolStripMenuItem
        '
        Me.親機の子機数設定ToolStripMenuItem.Name = "親機の子機数設定ToolStripMenuItem"
        Me.親機の子機数設定ToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.親機の子機数設定ToolStripMenuItem.Text = "親機の子機数設定"
        '
        '親機設定の初期化ToolStripMenuItem
        '
        Me.親機設定の初期化ToolStripMenuItem.Name = "親機設定の初期化ToolStripMenuItem"
        Me.親機設定の初期化ToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.親機設定の初期化ToolStripMenuItem.Text = "親機設定の初期化"
        '
        'FTP基本設定ToolStripMenuItem
        '
        Me.FTP基本設定ToolStripMenuItem.Name = "FTP基本設定ToolStripMenuItem"
        Me.FTP基本設定ToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.FTP基本設定ToolStripMenuItem.Text = "FTP基本設定"
        '
        'メンテナンス用設定ToolStripMenuItem
        '
        Me.メンテナンス用設定ToolStripMenuItem.Name = "メンテナンス用設定ToolStripMenuItem"
        Me.メンテナンス用設定ToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.メンテナンス用設定ToolStripMenuItem.Text = "メンテナンス用設定"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStsLeft, Me.lblSpace, Me.lblStsRight, Me.ToolStripStatusLblRCV, Me.ToolStripStatusLblSND})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 727)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 15, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(1200, 22)
        Me.StatusStrip1.TabIndex = 30
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lblStsLeft
        '
        Me.lblStsLeft.Enabled = False
        Me.lblStsLeft.ForeColor = System.Drawing.Color.White
        Me.lblStsLeft.Name = "lblStsLeft"
        Me.lblStsLeft.Size = New System.Drawing.Size(66, 17)
        Me.lblStsLeft.Text = "デマンド監視"
        '
        'lblSpace
        '
        Me.lblSpace.ForeColor = System.Drawing.Color.White
        Me.lblSpace.IsLink = True
        Me.lblSpace.Name = "lblSpace"
        Me.lblSpace.Size = New System.Drawing.Size(1080, 17)
        Me.lblSpace.Spring = True
        '
        'lblStsRight
        '
        Me.lblStsRight.ForeColor = System.Drawing.Color.White
        Me.lblStsRight.Name = "lblStsRight"
        Me.lblStsRight.Size = New System.Drawing.Size(0, 17)
        '
        'ToolStripStatusLblRCV
        '
        Me.ToolStripStatusLblRCV.ForeColor = System.Drawing.Color.Yellow
        Me.ToolStripStatusLblRCV.Name = "ToolStripStatusLblRCV"
        Me.ToolStripStatusLblRCV.Size = New System.Drawing.Size(19, 17)
        Me.ToolStripStatusLblRCV.Text = "●"
        '
        'ToolStripStatusLblSND
        '
        Me.ToolStripStatusLblSND.ForeColor = System.Drawing.Color.DimGray
        Me.ToolStripStatusLblSND.Name = "ToolStripStatusLblSND"
        Me.ToolStripStatusLblSND.Size = New System.Drawing.Size(19, 17)
        Me.ToolStripStatusLblSND.Text = "●"
        '
        'txtEventSystem
        '
        Me.txtEventSystem.Location = New System.Drawing.Point(50, 13)
        Me.txtEventSystem.Name = "txtEventSystem"
        Me.txtEventSystem.Size = New System.Drawing.Size(17, 19)
        Me.txtEventSystem.TabIndex = 31
        Me.txtEventSystem.Visible = False
        '
        'SerialPortVelmeLin
        '
        Me.SerialPortVelmeLin.BaudRate = 38400
        Me.SerialPortVelmeLin.DtrEnable = True
        Me.SerialPortVelmeLin.RtsEnable = True
        '
        'btnDISPCALENDER
        '
        Me.btnDISPCALENDER.BackColor = System.Drawing.Color.Gray
        Me.btnDISPCALENDER.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDISPCALENDER.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDISPCALENDER.Location = New System.Drawing.Point(247, 13)
        Me.btnDISPCALENDER.Name = "btnDISPCALENDER"
        Me.btnDISPCALENDER.Size = New System.Drawing.Size(30, 20)
        Me.btnDISPCALENDER.TabIndex = 49
        Me.btnDISPCALENDER.Text = "-"
        Me.btnDISPCALENDER.UseVisualStyleBackColor = False
        Me.btnDISPCALENDER.Visible = False
        '
        'txtEventVelmeLinRCV
        '
        Me.txtEventVelmeLinRCV.Location = New System.Drawing.Point(29, 13)
        Me.txtEventVelmeLinRCV.Name = "txtEventVelmeLinRCV"
        Me.txtEventVelmeLinRCV.Size = New System.Drawing.Size(17, 19)
        Me.txtEventVelmeLinRCV.TabIndex = 41
        Me.txtEventVelmeLinRCV.Visible = False
        '
        'txtDataUpdate
        '
        Me.txtDataUpdate.Location = New System.Drawing.Point(177, 13)
        Me.txtDataUpdate.Name = "txtDataUpdate"
        Me.txtDataUpdate.Size = New System.Drawing.Size(15, 19)
        Me.txtDataUpdate.TabIndex = 43
        Me.txtDataUpdate.Visible = False
        '
        'txtEventVelmeLinSND
        '
        Me.txtEventVelmeLinSND.Location = New System.Drawing.Point(157, 13)
        Me.txtEventVelmeLinSND.Name = "txtEventVelmeLinSND"
        Me.txtEventVelmeLinSND.Size = New System.Drawing.Size(17, 19)
        Me.txtEventVelmeLinSND.TabIndex = 42
        Me.txtEventVelmeLinSND.Visible = False
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1200, 749)
        Me.Controls.Add(Me.btnDISPCALENDER)
        Me.Controls.Add(Me.txtEventSystem)
        Me.Controls.Add(Me.txtEventFTPStart)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.txtEventTCP)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.txtEVENTCheckConDiscon)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.txtEventVelmeLinRCV)
        Me.Controls.Add(Me.txtEventVelmeLinSND)
        Me.Controls.Add(Me.txtDataUpdate)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmMain"
        Me.Text = "DemandWatch"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.pnlMain.ResumeLayout(False)
        Me.pnl3SecX.ResumeLayout(False)
        Me.pnl3SecX.PerformLayout()
        Me.pnl30MinX.ResumeLayout(False)
        Me.pnl30MinX.PerformLayout()
        Me.pnlKOKIsts.ResumeLayout(False)
        Me.pnlKOKIStsOLD.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.pnlOpePanel.ResumeLayout(False)
        Me.pnlOpePanel.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.pnlKOKISts01.ResumeLayout(False)
        Me.pnl10Sec.ResumeLayout(False)
        Me.pnl10Sec.PerformLayout()
        Me.pnlKEIHOUTEST.ResumeLayout(False)
        Me.pnlKEIHOUTEST.PerformLayout()
        Me.pnlDEBUG.ResumeLayout(False)
        Me.pnlControl.ResumeLayout(False)
        CType(Me.picGraph, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
