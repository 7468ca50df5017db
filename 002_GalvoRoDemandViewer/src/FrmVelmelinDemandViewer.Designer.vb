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
        Me.tmrComm = New System.Windows.Forms.Timer(Me.components)
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.MenuStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'tmrComm
        '
        Me.tmrComm.Interval = 100
        '
        'FrmVelmelinDemandViewer
        '
        Me.ClientSize = New System.Drawing.Size(900, 600)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "FrmVelmelinDemandViewer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DemandViewer"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents tmrComm As System.Windows.Forms.Timer
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
End Class
