Partial Class FrmVelmelinEcoDataViewer
    Inherits System.Windows.Forms.Form

    'メモ: 以降のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmVelmelinEcoDataViewer))
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.Stlbl1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.StSpace = New System.Windows.Forms.ToolStripStatusLabel
        Me.StRootDir = New System.Windows.Forms.ToolStripStatusLabel
        Me.StTime = New System.Windows.Forms.ToolStripStatusLabel
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InputDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DataInputToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WebDataInputToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OutPutExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OutExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Excelへ出力温度データToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Excelへ出力デマンドデータToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MasMenuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MasClientToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MasGroupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MasBunruiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MasChToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.SetGlaphToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.通信選択ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ComSettingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LAN設定ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.InvToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ライセンス登録ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GraphToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewDateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewMonthToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewYearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewWeekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewHikakuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CH別月比較ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewTempToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewListDayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewListWeekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewListMonthToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.温度表示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.データ取得ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.エコデータ取得ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.温度データ取得ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MakeUpCsvDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReadWebOneDayDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReadMonthDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OneDayDataToUpCsvToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnSaveGraph = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnFormer = New System.Windows.Forms.Button
        Me.BtnDateSelect = New System.Windows.Forms.Button
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.Mentenance = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.制御時間調整ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.メンテナンスToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.終了ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.txtWAIT = New System.Windows.Forms.TextBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblTitle01 = New System.Windows.Forms.Label
        Me.lblTeishiTime = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.lblSeigyoTime = New System.Windows.Forms.Label
        Me.lblKadouTime = New System.Windows.Forms.Label
        Me.lblSeigyoRitu = New System.Windows.Forms.Label
        Me.lblSeigyoVal = New System.Windows.Forms.Label
        Me.lblShouhiVal = New System.Windows.Forms.Label
        Me.grEcoData = New System.Windows.Forms.DataGridView
        Me.colCh = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSyouhiVal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSeigyoVal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSeigyoRitu = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colKadouTime = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSeigyoTime = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTeishiTime = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton
        Me.BtnTest = New System.Windows.Forms.Button
        Me.TimDispDayTime = New System.Windows.Forms.Timer(Me.components)
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.txtEventComm = New System.Windows.Forms.TextBox
        Me.tmrComm = New System.Windows.Forms.Timer(Me.components)
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.txtEventReadTime = New System.Windows.Forms.TextBox
        Me.tmrOneTime = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStripTextBoxCompanyName = New System.Windows.Forms.ToolStripTextBox
        Me.ContextMenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.Mentenance.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.grEcoData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.NotifyIcon1.Text = "NotifyIcon1"
        Me.NotifyIcon1.Visible = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(99, 26)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(98, 22)
        Me.ToolStripMenuItem1.Text = "終了"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Stlbl1, Me.StSpace, Me.StRootDir, Me.StTime})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 639)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1000, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'Stlbl1
        '
        Me.Stlbl1.BackColor = System.Drawing.Color.Silver
        Me.Stlbl1.Name = "Stlbl1"
        Me.Stlbl1.Size = New System.Drawing.Size(51, 17)
        Me.Stlbl1.Text = "メッセージ"
        '
        'StSpace
        '
        Me.StSpace.BackColor = System.Drawing.Color.Silver
        Me.StSpace.Name = "StSpace"
        Me.StSpace.Size = New System.Drawing.Size(817, 17)
        Me.StSpace.Spring = True
        '
        'StRootDir
        '
        Me.StRootDir.BackColor = System.Drawing.Color.Silver
        Me.StRootDir.Name = "StRootDir"
        Me.StRootDir.Size = New System.Drawing.Size(0, 17)
        '
        'StTime
        '
        Me.StTime.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.StTime.BackColor = System.Drawing.Color.Silver
        Me.StTime.Name = "StTime"
        Me.StTime.Size = New System.Drawing.Size(117, 17)
        Me.StTime.Text = "yyyy/MM/dd hh:mm"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.Lime
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.InputDataToolStripMenuItem, Me.OutPutExcelToolStripMenuItem, Me.MasMenuToolStripMenuItem, Me.GraphToolStripMenuItem, Me.ViewListToolStripMenuItem, Me.データ取得ToolStripMenuItem, Me.MenteToolStripMenuItem, Me.ToolStripTextBoxCompanyName})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1000, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(53, 23)
        Me.FileToolStripMenuItem.Text = "ファイル"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(98, 22)
        Me.ExitToolStripMenuItem.Text = "終了"
        '
        'InputDataToolStripMenuItem
        '
        Me.InputDataToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DataInputToolStripMenuItem, Me.WebDataInputToolStripMenuItem})
        Me.InputDataToolStripMenuItem.Name = "InputDataToolStripMenuItem"
        Me.InputDataToolStripMenuItem.Size = New System.Drawing.Size(69, 23)
        Me.InputDataToolStripMenuItem.Text = "データ読込"
        '
        'DataInputToolStripMenuItem
        '
        Me.DataInputToolStripMenuItem.Name = "DataInputToolStripMenuItem"
        Me.DataInputToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.DataInputToolStripMenuItem.Text = "データを読込"
        '
        'WebDataInputToolStripMenuItem
        '
        Me.WebDataInputToolStripMenuItem.Name = "WebDataInputToolStripMenuItem"
        Me.WebDataInputToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.WebDataInputToolStripMenuItem.Text = "外部データを取得"
        '
        'OutPutExcelToolStripMenuItem
        '
        Me.OutPutExcelToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OutExcelToolStripMenuItem, Me.Excelへ出力温度データToolStripMenuItem, Me.Excelへ出力デマンドデータToolStripMenuItem})
        Me.OutPutExcelToolStripMenuItem.Name = "OutPutExcelToolStripMenuItem"
        Me.OutPutExcelToolStripMenuItem.Size = New System.Drawing.Size(69, 23)
        Me.OutPutExcelToolStripMenuItem.Text = "データ出力"
        '
        'OutExcelToolStripMenuItem
        '
        Me.OutExcelToolStripMenuItem.Name = "OutExcelToolStripMenuItem"
        Me.OutExcelToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.OutExcelToolStripMenuItem.Text = "Excelへ出力"
        '
        'Excelへ出力温度データToolStripMenuItem
        '
        Me.Excelへ出力温度データToolStripMenuItem.Name = "Excelへ出力温度データToolStripMenuItem"
        Me.Excelへ出力温度データToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.Excelへ出力温度データToolStripMenuItem.Text = "Excelへ出力(温度データ)"
        '
        'Excelへ出力デマンドデータToolStripMenuItem
        '
        Me.Excelへ出力デマンドデータToolStripMenuItem.Name = "Excelへ出力デマンドデータToolStripMenuItem"
        Me.Excelへ出力デマンドデータToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.Excelへ出力デマンドデータToolStripMenuItem.Text = "Excelへ出力(デマンドデータ)"
        '
        'MasMenuToolStripMenuItem
        '
        Me.MasMenuToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MasClientToolStripMenuItem, Me.MasGroupToolStripMenuItem, Me.MasBunruiToolStripMenuItem, Me.MasChToolStripMenuItem, Me.ToolStripSeparator1, Me.SetGlaphToolStripMenuItem, Me.通信選択ToolStripMenuItem, Me.ComSettingToolStripMenuItem, Me.LAN設定ToolStripMenuItem1, Me.InvToolStripMenuItem, Me.ToolStripMenuItem2, Me.ライセンス登録ToolStripMenuItem})
        Me.MasMenuToolStripMenuItem.Name = "MasMenuToolStripMenuItem"
        Me.MasMenuToolStripMenuItem.Size = New System.Drawing.Size(67, 23)
        Me.MasMenuToolStripMenuItem.Text = "各種設定"
        '
        'MasClientToolStripMenuItem
        '
        Me.MasClientToolStripMenuItem.Name = "MasClientToolStripMenuItem"
        Me.MasClientToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.MasClientToolStripMenuItem.Text = "ロケーション名設定"
        '
        'MasGroupToolStripMenuItem
        '
        Me.MasGroupToolStripMenuItem.Name = "MasGroupToolStripMenuItem"
        Me.MasGroupToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.MasGroupToolStripMenuItem.Text = "グループマスタ"
        '
        'MasBunruiToolStripMenuItem
        '
        Me.MasBunruiToolStripMenuItem.Name = "MasBunruiToolStripMenuItem"
        Me.MasBunruiToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.MasBunruiToolStripMenuItem.Text = "分類マスタ"
        Me.MasBunruiToolStripMenuItem.Visible = False
        '
        'MasChToolStripMenuItem
        '
        Me.MasChToolStripMenuItem.Name = "MasChToolStripMenuItem"
        Me.MasChToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.MasChToolStripMenuItem.Text = "CHマスタ"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(188, 6)
        '
        'SetGlaphToolStripMenuItem
        '
        Me.SetGlaphToolStripMenuItem.Name = "SetGlaphToolStripMenuItem"
        Me.SetGlaphToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.SetGlaphToolStripMenuItem.Text = "グラフ設定"
        '
        '通信選択ToolStripMenuItem
        '
        Me.通信選択ToolStripMenuItem.Name = "通信選択ToolStripMenuItem"
        Me.通信選択ToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.通信選択ToolStripMenuItem.Text = "通信選択"
        Me.通信選択ToolStripMenuItem.Visible = False
        '
        'ComSettingToolStripMenuItem
        '
        Me.ComSettingToolStripMenuItem.Name = "ComSettingToolStripMenuItem"
        Me.ComSettingToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.ComSettingToolStripMenuItem.Text = "COM/シリアル接続設定"
        Me.ComSettingToolStripMenuItem.Visible = False
        '
        'LAN設定ToolStripMenuItem1
        '
        Me.LAN設定ToolStripMenuItem1.Name = "LAN設定ToolStripMenuItem1"
        Me.LAN設定ToolStripMenuItem1.Size = New System.Drawing.Size(191, 22)
        Me.LAN設定ToolStripMenuItem1.Text = "LAN設定"
        Me.LAN設定ToolStripMenuItem1.Visible = False
        '
        'InvToolStripMenuItem
        '
        Me.InvToolStripMenuItem.Name = "InvToolStripMenuItem"
        Me.InvToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.InvToolStripMenuItem.Text = "運用設定"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem2.Text = "GRP選択"
        '
        'ライセンス登録ToolStripMenuItem
        '
        Me.ライセンス登録ToolStripMenuItem.Name = "ライセンス登録ToolStripMenuItem"
        Me.ライセンス登録ToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.ライセンス登録ToolStripMenuItem.Text = "ライセンス登録"
        '
        'GraphToolStripMenuItem
        '
        Me.GraphToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewDateToolStripMenuItem, Me.ViewMonthToolStripMenuItem, Me.ViewYearToolStripMenuItem, Me.ViewWeekToolStripMenuItem, Me.ViewHikakuToolStripMenuItem, Me.CH別月比較ToolStripMenuItem, Me.ViewTempToolStripMenuItem})
        Me.GraphToolStripMenuItem.Name = "GraphToolStripMenuItem"
        Me.GraphToolStripMenuItem.Size = New System.Drawing.Size(68, 23)
        Me.GraphToolStripMenuItem.Text = "グラフ表示"
        '
        'ViewDateToolStripMenuItem
        '
        Me.ViewDateToolStripMenuItem.Name = "ViewDateToolStripMenuItem"
        Me.ViewDateToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.ViewDateToolStripMenuItem.Text = "日別表示"
        '
        'ViewMonthToolStripMenuItem
        '
        Me.ViewMonthToolStripMenuItem.Name = "ViewMonthToolStripMenuItem"
        Me.ViewMonthToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.ViewMonthToolStripMenuItem.Text = "月別表示"
        '
        'ViewYearToolStripMenuItem
        '
        Me.ViewYearToolStripMenuItem.Name = "ViewYearToolStripMenuItem"
        Me.ViewYearToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.ViewYearToolStripMenuItem.Text = "年別表示"
        '
        'ViewWeekToolStripMenuItem
        '
        Me.ViewWeekToolStripMenuItem.Name = "ViewWeekToolStripMenuItem"
        Me.ViewWeekToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.ViewWeekToolStripMenuItem.Text = "週別表示"
        '
        'ViewHikakuToolStripMenuItem
        '
        Me.ViewHikakuToolStripMenuItem.Name = "ViewHikakuToolStripMenuItem"
        Me.ViewHikakuToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.ViewHikakuToolStripMenuItem.Text = "比較表示"
        '
        'CH別月比較ToolStripMenuItem
        '
        Me.CH別月比較ToolStripMenuItem.Name = "CH別月比較ToolStripMenuItem"
        Me.CH別月比較ToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.CH別月比較ToolStripMenuItem.Text = "CH別月比較"
        '
        'ViewTempToolStripMenuItem
        '
        Me.ViewTempToolStripMenuItem.Name = "ViewTempToolStripMenuItem"
        Me.ViewTempToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.ViewTempToolStripMenuItem.Text = "温度表示"
        '
        'ViewListToolStripMenuItem
        '
        Me.ViewListToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewListDayToolStripMenuItem, Me.ViewListWeekToolStripMenuItem, Me.ViewListMonthToolStripMenuItem, Me.温度表示ToolStripMenuItem})
        Me.ViewListToolStripMenuItem.Name = "ViewListToolStripMenuItem"
        Me.ViewListToolStripMenuItem.Size = New System.Drawing.Size(68, 23)
        Me.ViewListToolStripMenuItem.Text = "リスト表示"
        '
        'ViewListDayToolStripMenuItem
        '
        Me.ViewListDayToolStripMenuItem.Name = "ViewListDayToolStripMenuItem"
        Me.ViewListDayToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.ViewListDayToolStripMenuItem.Text = "日別表示"
        '
        'ViewListWeekToolStripMenuItem
        '
        Me.ViewListWeekToolStripMenuItem.Name = "ViewListWeekToolStripMenuItem"
        Me.ViewListWeekToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.ViewListWeekToolStripMenuItem.Text = "週別表示"
        '
        'ViewListMonthToolStripMenuItem
        '
        Me.ViewListMonthToolStripMenuItem.Name = "ViewListMonthToolStripMenuItem"
        Me.ViewListMonthToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.ViewListMonthToolStripMenuItem.Text = "月別表示"
        '
        '温度表示ToolStripMenuItem
        '
        Me.温度表示ToolStripMenuItem.Name = "温度表示ToolStripMenuItem"
        Me.温度表示ToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.温度表示ToolStripMenuItem.Text = "温度表示"
        '
        'データ取得ToolStripMenuItem
        '
        Me.データ取得ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.エコデータ取得ToolStripMenuItem, Me.温度データ取得ToolStripMenuItem})
        Me.データ取得ToolStripMenuItem.Name = "データ取得ToolStripMenuItem"
        Me.データ取得ToolStripMenuItem.Size = New System.Drawing.Size(69, 23)
        Me.データ取得ToolStripMenuItem.Text = "データ取得"
        Me.データ取得ToolStripMenuItem.Visible = False
        '
        'エコデータ取得ToolStripMenuItem
        '
        Me.エコデータ取得ToolStripMenuItem.Name = "エコデータ取得ToolStripMenuItem"
        Me.エコデータ取得ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.エコデータ取得ToolStripMenuItem.Text = "エコデータ取得"
        '
        '温度データ取得ToolStripMenuItem
        '
        Me.温度データ取得ToolStripMenuItem.Name = "温度データ取得ToolStripMenuItem"
        Me.温度データ取得ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.温度データ取得ToolStripMenuItem.Text = "温度データ取得"
        '
        'MenteToolStripMenuItem
        '
        Me.MenteToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MakeUpCsvDataToolStripMenuItem, Me.ReadWebOneDayDataToolStripMenuItem, Me.ReadMonthDataToolStripMenuItem, Me.OneDayDataToUpCsvToolStripMenuItem})
        Me.MenteToolStripMenuItem.Name = "MenteToolStripMenuItem"
        Me.MenteToolStripMenuItem.Size = New System.Drawing.Size(72, 23)
        Me.MenteToolStripMenuItem.Text = "メンテナンス"
        Me.MenteToolStripMenuItem.Visible = False
        '
        'MakeUpCsvDataToolStripMenuItem
        '
        Me.MakeUpCsvDataToolStripMenuItem.Name = "MakeUpCsvDataToolStripMenuItem"
        Me.MakeUpCsvDataToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.MakeUpCsvDataToolStripMenuItem.Text = "アップロードＣＳＶ作成"
        '
        'ReadWebOneDayDataToolStripMenuItem
        '
        Me.ReadWebOneDayDataToolStripMenuItem.Name = "ReadWebOneDayDataToolStripMenuItem"
        Me.ReadWebOneDayDataToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.ReadWebOneDayDataToolStripMenuItem.Text = "外部バックアップデータ取得"
        '
        'ReadMonthDataToolStripMenuItem
        '
        Me.ReadMonthDataToolStripMenuItem.Name = "ReadMonthDataToolStripMenuItem"
        Me.ReadMonthDataToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.ReadMonthDataToolStripMenuItem.Text = "月データファイル読込"
        '
        'OneDayDataToUpCsvToolStripMenuItem
        '
        Me.OneDayDataToUpCsvToolStripMenuItem.Name = "OneDayDataToUpCsvToolStripMenuItem"
        Me.OneDayDataToUpCsvToolStripMenuItem.Size = New System.Drawing.Size(201, 22)
        Me.OneDayDataToUpCsvToolStripMenuItem.Text = "OneDayDataToUpCsv"
        Me.OneDayDataToUpCsvToolStripMenuItem.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnSaveGraph)
        Me.Panel1.Controls.Add(Me.btnNext)
        Me.Panel1.Controls.Add(Me.btnFormer)
        Me.Panel1.Controls.Add(Me.BtnDateSelect)
        Me.Panel1.Controls.Add(Me.DateTimePicker1)
        Me.Panel1.Controls.Add(Me.SplitContainer1)
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 24)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1000, 615)
        Me.Panel1.TabIndex = 3
        '
        'btnSaveGraph
        '
        Me.btnSaveGraph.BackColor = System.Drawing.Color.Maroon
        Me.btnSaveGraph.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSaveGraph.ForeColor = System.Drawing.Color.White
        Me.btnSaveGraph.Location = New System.Drawing.Point(602, 5)
        Me.btnSaveGraph.Name = "btnSaveGraph"
        Me.btnSaveGraph.Size = New System.Drawing.Size(87, 27)
        Me.btnSaveGraph.TabIndex = 8
        Me.btnSaveGraph.Text = "画面保存"
        Me.btnSaveGraph.UseVisualStyleBackColor = False
        '
        'btnNext
        '
        Me.btnNext.BackColor = System.Drawing.Color.Blue
        Me.btnNext.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnNext.ForeColor = System.Drawing.Color.White
        Me.btnNext.Location = New System.Drawing.Point(754, 5)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(65, 27)
        Me.btnNext.TabIndex = 7
        Me.btnNext.Text = "次>"
        Me.btnNext.UseVisualStyleBackColor = False
        '
        'btnFormer
        '
        Me.btnFormer.BackColor = System.Drawing.Color.Blue
        Me.btnFormer.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnFormer.ForeColor = System.Drawing.Color.White
        Me.btnFormer.Location = New System.Drawing.Point(689, 5)
        Me.btnFormer.Name = "btnFormer"
        Me.btnFormer.Size = New System.Drawing.Size(65, 27)
        Me.btnFormer.TabIndex = 6
        Me.btnFormer.Text = "<前"
        Me.btnFormer.UseVisualStyleBackColor = False
        '
        'BtnDateSelect
        '
        Me.BtnDateSelect.BackColor = System.Drawing.Color.Blue
        Me.BtnDateSelect.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnDateSelect.ForeColor = System.Drawing.Color.White
        Me.BtnDateSelect.Location = New System.Drawing.Point(925, 5)
        Me.BtnDateSelect.Name = "BtnDateSelect"
        Me.BtnDateSelect.Size = New System.Drawing.Size(72, 27)
        Me.BtnDateSelect.TabIndex = 5
        Me.BtnDateSelect.Text = "選択"
        Me.BtnDateSelect.UseVisualStyleBackColor = False
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CalendarFont = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(823, 9)
        Me.DateTimePicker1.MinDate = New Date(2001, 1, 1, 0, 0, 0, 0)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(100, 19)
        Me.DateTimePicker1.TabIndex = 4
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 39)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TreeView1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1000, 576)
        Me.SplitContainer1.SplitterDistance = 222
        Me.SplitContainer1.TabIndex = 3
        '
        'TreeView1
        '
        Me.TreeView1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TreeView1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TreeView1.LineColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TreeView1.Location = New System.Drawing.Point(0, 0)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(222, 576)
        Me.TreeView1.TabIndex = 2
        '
        'TabControl1
        '
        Me.TabControl1.ContextMenuStrip = Me.Mentenance
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(774, 576)
        Me.TabControl1.TabIndex = 2
        '
        'Mentenance
        '
        Me.Mentenance.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.制御時間調整ToolStripMenuItem, Me.メンテナンスToolStripMenuItem, Me.終了ToolStripMenuItem})
        Me.Mentenance.Name = "Mentenance"
        Me.Mentenance.Size = New System.Drawing.Size(147, 70)
        '
        '制御時間調整ToolStripMenuItem
        '
        Me.制御時間調整ToolStripMenuItem.Name = "制御時間調整ToolStripMenuItem"
        Me.制御時間調整ToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.制御時間調整ToolStripMenuItem.Text = "制御時間調整"
        '
        'メンテナンスToolStripMenuItem
        '
        Me.メンテナンスToolStripMenuItem.Name = "メンテナンスToolStripMenuItem"
        Me.メンテナンスToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.メンテナンスToolStripMenuItem.Text = "メンテナンス"
        '
        '終了ToolStripMenuItem
        '
        Me.終了ToolStripMenuItem.Name = "終了ToolStripMenuItem"
        Me.終了ToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.終了ToolStripMenuItem.Text = "終了"
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Gray
        Me.TabPage1.Controls.Add(Me.txtWAIT)
        Me.TabPage1.Controls.Add(Me.PictureBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(766, 550)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "グラフ"
        '
        'txtWAIT
        '
        Me.txtWAIT.BackColor = System.Drawing.Color.Yellow
        Me.txtWAIT.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtWAIT.Location = New System.Drawing.Point(165, 231)
        Me.txtWAIT.Name = "txtWAIT"
        Me.txtWAIT.Size = New System.Drawing.Size(368, 23)
        Me.txtWAIT.TabIndex = 1
        Me.txtWAIT.Text = "処理中です、暫くお待ちください．．．"
        Me.txtWAIT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(760, 544)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Gray
        Me.TabPage2.Controls.Add(Me.Panel2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(766, 550)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "情報"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.lblTitle01)
        Me.Panel2.Controls.Add(Me.lblTeishiTime)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.lblSeigyoTime)
        Me.Panel2.Controls.Add(Me.lblKadouTime)
        Me.Panel2.Controls.Add(Me.lblSeigyoRitu)
        Me.Panel2.Controls.Add(Me.lblSeigyoVal)
        Me.Panel2.Controls.Add(Me.lblShouhiVal)
        Me.Panel2.Controls.Add(Me.grEcoData)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(760, 544)
        Me.Panel2.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(441, 201)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(35, 24)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "分"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(441, 166)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(35, 24)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "分"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(441, 131)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 24)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "分"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(441, 96)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(35, 24)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "％"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(441, 61)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 24)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "kW"
        '
        'lblTitle01
        '
        Me.lblTitle01.AutoSize = True
        Me.lblTitle01.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTitle01.Location = New System.Drawing.Point(440, 26)
        Me.lblTitle01.Name = "lblTitle01"
        Me.lblTitle01.Size = New System.Drawing.Size(36, 24)
        Me.lblTitle01.TabIndex = 13
        Me.lblTitle01.Text = "kW"
        '
        'lblTeishiTime
        '
        Me.lblTeishiTime.BackColor = System.Drawing.Color.Black
        Me.lblTeishiTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTeishiTime.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTeishiTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblTeishiTime.Location = New System.Drawing.Point(292, 201)
        Me.lblTeishiTime.Name = "lblTeishiTime"
        Me.lblTeishiTime.Size = New System.Drawing.Size(141, 24)
        Me.lblTeishiTime.TabIndex = 12
        Me.lblTeishiTime.Text = " 12345678"
        Me.lblTeishiTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(125, 201)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(106, 24)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "停止時間"
        '
        'lblSeigyoTime
        '
        Me.lblSeigyoTime.BackColor = System.Drawing.Color.Black
        Me.lblSeigyoTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSeigyoTime.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSeigyoTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblSeigyoTime.Location = New System.Drawing.Point(292, 166)
        Me.lblSeigyoTime.Name = "lblSeigyoTime"
        Me.lblSeigyoTime.Size = New System.Drawing.Size(140, 24)
        Me.lblSeigyoTime.TabIndex = 10
        Me.lblSeigyoTime.Text = " 12345678"
        Me.lblSeigyoTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblKadouTime
        '
        Me.lblKadouTime.BackColor = System.Drawing.Color.Black
        Me.lblKadouTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKadouTime.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKadouTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblKadouTime.Location = New System.Drawing.Point(292, 131)
        Me.lblKadouTime.Name = "lblKadouTime"
        Me.lblKadouTime.Size = New System.Drawing.Size(140, 24)
        Me.lblKadouTime.TabIndex = 9
        Me.lblKadouTime.Text = " 12345678"
        Me.lblKadouTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSeigyoRitu
        '
        Me.lblSeigyoRitu.BackColor = System.Drawing.Color.Black
        Me.lblSeigyoRitu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSeigyoRitu.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSeigyoRitu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblSeigyoRitu.Location = New System.Drawing.Point(292, 96)
        Me.lblSeigyoRitu.Name = "lblSeigyoRitu"
        Me.lblSeigyoRitu.Size = New System.Drawing.Size(140, 24)
        Me.lblSeigyoRitu.TabIndex = 8
        Me.lblSeigyoRitu.Text = " 12345678"
        Me.lblSeigyoRitu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSeigyoVal
        '
        Me.lblSeigyoVal.BackColor = System.Drawing.Color.Black
        Me.lblSeigyoVal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSeigyoVal.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSeigyoVal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblSeigyoVal.Location = New System.Drawing.Point(292, 61)
        Me.lblSeigyoVal.Name = "lblSeigyoVal"
        Me.lblSeigyoVal.Size = New System.Drawing.Size(140, 24)
        Me.lblSeigyoVal.TabIndex = 7
        Me.lblSeigyoVal.Text = " 12345678"
        Me.lblSeigyoVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblShouhiVal
        '
        Me.lblShouhiVal.BackColor = System.Drawing.Color.Black
        Me.lblShouhiVal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblShouhiVal.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblShouhiVal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblShouhiVal.Location = New System.Drawing.Point(292, 26)
        Me.lblShouhiVal.Name = "lblShouhiVal"
        Me.lblShouhiVal.Size = New System.Drawing.Size(140, 24)
        Me.lblShouhiVal.TabIndex = 6
        Me.lblShouhiVal.Text = " 12345678"
        Me.lblShouhiVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grEcoData
        '
        Me.grEcoData.AllowUserToAddRows = False
        Me.grEcoData.AllowUserToDeleteRows = False
        Me.grEcoData.BackgroundColor = System.Drawing.Color.Gray
        Me.grEcoData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grEcoData.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colCh, Me.colSyouhiVal, Me.colSeigyoVal, Me.colSeigyoRitu, Me.colKadouTime, Me.colSeigyoTime, Me.colTeishiTime})
        Me.grEcoData.Location = New System.Drawing.Point(3, 258)
        Me.grEcoData.Name = "grEcoData"
        Me.grEcoData.ReadOnly = True
        Me.grEcoData.RowTemplate.Height = 21
        Me.grEcoData.Size = New System.Drawing.Size(727, 250)
        Me.grEcoData.TabIndex = 5
        '
        'colCh
        '
        Me.colCh.HeaderText = "チャネル"
        Me.colCh.Name = "colCh"
        Me.colCh.ReadOnly = True
        Me.colCh.Width = 70
        '
        'colSyouhiVal
        '
        Me.colSyouhiVal.HeaderText = "消費電力"
        Me.colSyouhiVal.Name = "colSyouhiVal"
        Me.colSyouhiVal.ReadOnly = True
        Me.colSyouhiVal.Width = 80
        '
        'colSeigyoVal
        '
        Me.colSeigyoVal.HeaderText = "制御電力"
        Me.colSeigyoVal.Name = "colSeigyoVal"
        Me.colSeigyoVal.ReadOnly = True
        Me.colSeigyoVal.Width = 80
        '
        'colSeigyoRitu
        '
        Me.colSeigyoRitu.HeaderText = "制御率"
        Me.colSeigyoRitu.Name = "colSeigyoRitu"
        Me.colSeigyoRitu.ReadOnly = True
        Me.colSeigyoRitu.Width = 80
        '
        'colKadouTime
        '
        Me.colKadouTime.HeaderText = "稼働時間"
        Me.colKadouTime.Name = "colKadouTime"
        Me.colKadouTime.ReadOnly = True
        Me.colKadouTime.Width = 80
        '
        'colSeigyoTime
        '
        Me.colSeigyoTime.HeaderText = "制御時間"
        Me.colSeigyoTime.Name = "colSeigyoTime"
        Me.colSeigyoTime.ReadOnly = True
        Me.colSeigyoTime.Width = 80
        '
        'colTeishiTime
        '
        Me.colTeishiTime.HeaderText = "停止時間"
        Me.colTeishiTime.Name = "colTeishiTime"
        Me.colTeishiTime.ReadOnly = True
        Me.colTeishiTime.Width = 80
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(125, 166)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(106, 24)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "制御時間"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(125, 131)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(106, 24)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "稼働時間"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(125, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 24)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "制御率"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(125, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(106, 24)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "制御電力"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(125, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(106, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "消費電力"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Maroon
        Me.ToolStrip1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton2, Me.ToolStripButton1, Me.ToolStripButton5, Me.ToolStripButton3, Me.ToolStripButton4})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1000, 39)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStripButton2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(95, 36)
        Me.ToolStripButton2.Text = "Excel出力"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(101, 36)
        Me.ToolStripButton1.Text = "月別グラフ"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ToolStripButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(137, 36)
        Me.ToolStripButton5.Text = "ＣＨ別比較グラフ"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(179, 36)
        Me.ToolStripButton3.Text = "データチェック/比較表示"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(65, 36)
        Me.ToolStripButton4.Text = "終了"
        '
        'BtnTest
        '
        Me.BtnTest.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnTest.Location = New System.Drawing.Point(680, 0)
        Me.BtnTest.Name = "BtnTest"
        Me.BtnTest.Size = New System.Drawing.Size(43, 21)
        Me.BtnTest.TabIndex = 6
        Me.BtnTest.Text = "Test"
        Me.BtnTest.UseVisualStyleBackColor = True
        Me.BtnTest.Visible = False
        '
        'txtEventComm
        '
        Me.txtEventComm.Location = New System.Drawing.Point(577, 2)
        Me.txtEventComm.Name = "txtEventComm"
        Me.txtEventComm.Size = New System.Drawing.Size(26, 19)
        Me.txtEventComm.TabIndex = 4
        Me.txtEventComm.Visible = False
        '
        'txtEventReadTime
        '
        Me.txtEventReadTime.Location = New System.Drawing.Point(-6, 2)
        Me.txtEventReadTime.Name = "txtEventReadTime"
        Me.txtEventReadTime.Size = New System.Drawing.Size(14, 19)
        Me.txtEventReadTime.TabIndex = 7
        Me.txtEventReadTime.Visible = False
        '
        'ToolStripTextBoxCompanyName
        '
        Me.ToolStripTextBoxCompanyName.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripTextBoxCompanyName.AutoSize = False
        Me.ToolStripTextBoxCompanyName.BackColor = System.Drawing.Color.Lime
        Me.ToolStripTextBoxCompanyName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ToolStripTextBoxCompanyName.Name = "ToolStripTextBoxCompanyName"
        Me.ToolStripTextBoxCompanyName.Size = New System.Drawing.Size(260, 16)
        Me.ToolStripTextBoxCompanyName.Text = "CompanyName"
        Me.ToolStripTextBoxCompanyName.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolStripTextBoxCompanyName.Visible = False
        '
        'FrmVelmelinEcoDataViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1000, 661)
        Me.Controls.Add(Me.BtnTest)
        Me.Controls.Add(Me.txtEventReadTime)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.txtEventComm)
        Me.Name = "FrmVelmelinEcoDataViewer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EcoDataViewer"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.Mentenance.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.grEcoData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
