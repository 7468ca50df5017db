<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmVelmelinDemandViewer
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("ファイル")
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("終了")
        Me.データ取得ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("データ取得")
        Me.GetDmdDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("デマンドデータ取得")
        Me.OutPutExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("データ出力")
        Me.OutExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("Excelへ出力")
        Me.MasMenuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("各種設定")
        Me.DmdContToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("契約デマンド設定")
        Me.InvToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("運用設定")
        Me.SetGlaphToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("グラフ設定")
        Me.GraphToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("グラフ表示")
        Me.ViewDateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("日別表示")
        Me.ViewWeekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("週別表示")
        Me.ViewMonthToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("月別表示")
        Me.ViewYearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("年別表示")
        Me.ViewHikakuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("比較表示")
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblMaxDemandVal = New System.Windows.Forms.Label()
        Me.lblSeigyoVal = New System.Windows.Forms.Label()
        Me.lblYosokuVal = New System.Windows.Forms.Label()
        Me.lblSyoueneVal = New System.Windows.Forms.Label()
        Me.grDmdData = New System.Windows.Forms.DataGridView()
        Me.tmrComm = New System.Windows.Forms.Timer(Me.components)
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.MenuStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grDmdData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.FileToolStripMenuItem.DropDownItems.Add(Me.ExitToolStripMenuItem)
        Me.データ取得ToolStripMenuItem.DropDownItems.Add(Me.GetDmdDataToolStripMenuItem)
        Me.OutPutExcelToolStripMenuItem.DropDownItems.Add(Me.OutExcelToolStripMenuItem)
        Me.MasMenuToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DmdContToolStripMenuItem, Me.InvToolStripMenuItem, Me.SetGlaphToolStripMenuItem})
        Me.GraphToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewDateToolStripMenuItem, Me.ViewWeekToolStripMenuItem, Me.ViewMonthToolStripMenuItem, Me.ViewYearToolStripMenuItem, Me.ViewHikakuToolStripMenuItem})
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.データ取得ToolStripMenuItem, Me.OutPutExcelToolStripMenuItem, Me.MasMenuToolStripMenuItem, Me.GraphToolStripMenuItem})
        Me.MenuStrip1.Name = "MenuStrip1"
        'グラフの種類 (ClsGlaphView.DoSetGraphType)
        Me.ViewDateToolStripMenuItem.Tag = 0
        Me.ViewWeekToolStripMenuItem.Tag = 1
        Me.ViewMonthToolStripMenuItem.Tag = 2
        Me.ViewYearToolStripMenuItem.Tag = 3
        Me.ViewHikakuToolStripMenuItem.Tag = 4
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Dock = System.Windows.Forms.DockStyle.Top
        Me.DateTimePicker1.Name = "DateTimePicker1"
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Name = "PictureBox1"
        '
        'FlowLayoutPanel1 (月の集計)
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.FlowLayoutPanel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblMaxDemandVal, Me.lblSeigyoVal, Me.lblYosokuVal, Me.lblSyoueneVal})
        Me.lblMaxDemandVal.AutoSize = True
        Me.lblMaxDemandVal.Name = "lblMaxDemandVal"
        Me.lblSeigyoVal.AutoSize = True
        Me.lblSeigyoVal.Name = "lblSeigyoVal"
        Me.lblYosokuVal.AutoSize = True
        Me.lblYosokuVal.Name = "lblYosokuVal"
        Me.lblSyoueneVal.AutoSize = True
        Me.lblSyoueneVal.Name = "lblSyoueneVal"
        '
        'grDmdData (日毎の一覧)
        '
        Me.grDmdData.AllowUserToAddRows = False
        Me.grDmdData.AllowUserToDeleteRows = False
        Me.grDmdData.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grDmdData.Columns.Add("colDate", "日付")
        Me.grDmdData.Columns.Add("colMaxDemand", "最大デマンド(kW)")
        Me.grDmdData.Columns.Add("colMaxTime", "発生時刻")
        Me.grDmdData.Columns.Add("colMaxYosoku", "予測値(kW)")
        Me.grDmdData.Columns.Add("colSeigyo", "実績合計(kWh)")
        Me.grDmdData.Columns.Add("colYosoku", "予測合計(kWh)")
        Me.grDmdData.Columns.Add("colSakugen", "削減量(kWh)")
        Me.grDmdData.Columns.Add("colFlag", "警報")
        Me.grDmdData.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.grDmdData.Name = "grDmdData"
        Me.grDmdData.ReadOnly = True
        Me.grDmdData.RowHeadersVisible = False
        Me.grDmdData.Size = New System.Drawing.Size(900, 250)
        '
        'tmrComm
        '
        Me.tmrComm.Interval = 100
        '
        'FrmVelmelinDemandViewer
        '
        Me.ClientSize = New System.Drawing.Size(900, 800)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.grDmdData)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "FrmVelmelinDemandViewer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DemandViewer"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grDmdData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents データ取得ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetDmdDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OutPutExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OutExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MasMenuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DmdContToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InvToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetGlaphToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GraphToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewDateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewWeekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewMonthToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewYearToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewHikakuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lblMaxDemandVal As System.Windows.Forms.Label
    Friend WithEvents lblSeigyoVal As System.Windows.Forms.Label
    Friend WithEvents lblYosokuVal As System.Windows.Forms.Label
    Friend WithEvents lblSyoueneVal As System.Windows.Forms.Label
    Friend WithEvents grDmdData As System.Windows.Forms.DataGridView
    Friend WithEvents tmrComm As System.Windows.Forms.Timer
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
End Class
