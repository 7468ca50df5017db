<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm93Print
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm93Print))
        Me.ステータスバー = New System.Windows.Forms.StatusStrip()
        Me.ステータス = New System.Windows.Forms.ToolStripStatusLabel()
        Me.印刷 = New System.Windows.Forms.Button()
        Me.メニューバー = New System.Windows.Forms.MenuStrip()
        Me.印刷開始_MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.印刷プレビューダイアログ = New System.Windows.Forms.PrintPreviewDialog()
        Me.tmrOneTime = New System.Windows.Forms.Timer(Me.components)
        Me.ステータスバー.SuspendLayout()
        Me.メニューバー.SuspendLayout()
        Me.SuspendLayout()
        '
        'ステータスバー
        '
        Me.ステータスバー.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ステータス})
        Me.ステータスバー.Location = New System.Drawing.Point(0, 58)
        Me.ステータスバー.Name = "ステータスバー"
        Me.ステータスバー.Size = New System.Drawing.Size(192, 22)
        Me.ステータスバー.TabIndex = 0
        Me.ステータスバー.Text = "StatusStrip1"
        '
        'ステータス
        '
        Me.ステータス.Name = "ステータス"
        Me.ステータス.Size = New System.Drawing.Size(0, 17)
        '
        '印刷
        '
        Me.印刷.Location = New System.Drawing.Point(12, 27)
        Me.印刷.Name = "印刷"
        Me.印刷.Size = New System.Drawing.Size(169, 43)
        Me.印刷.TabIndex = 1
        Me.印刷.Text = "印刷開始"
        Me.印刷.UseVisualStyleBackColor = True
        '
        'メニューバー
        '
        Me.メニューバー.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.印刷開始_MenuItem})
        Me.メニューバー.Location = New System.Drawing.Point(0, 0)
        Me.メニューバー.Name = "メニューバー"
        Me.メニューバー.Size = New System.Drawing.Size(192, 24)
        Me.メニューバー.TabIndex = 2
        Me.メニューバー.Text = "MenuStrip1"
        '
        '印刷開始_MenuItem
        '
        Me.印刷開始_MenuItem.Name = "印刷開始_MenuItem"
        Me.印刷開始_MenuItem.Size = New System.Drawing.Size(67, 20)
        Me.印刷開始_MenuItem.Text = "印刷開始"
        '
        '印刷プレビューダイアログ
        '
        Me.印刷プレビューダイアログ.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.印刷プレビューダイアログ.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.印刷プレビューダイアログ.ClientSize = New System.Drawing.Size(400, 300)
        Me.印刷プレビューダイアログ.Enabled = True
        Me.印刷プレビューダイアログ.Icon = CType(resources.GetObject("印刷プレビューダイアログ.Icon"), System.Drawing.Icon)
        Me.印刷プレビューダイアログ.Name = "印刷プレビューダイアログ"
        Me.印刷プレビューダイアログ.Visible = False
        '
        'tmrOneTime
        '
        '
        'Frm93Print
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(192, 80)
        Me.Controls.Add(Me.印刷)
        Me.Controls.Add(Me.ステータスバー)
        Me.Controls.Add(Me.メニューバー)
        Me.MainMenuStrip = Me.メニューバー
        Me.Name = "Frm93Print"
        Me.Text = "プリントアウト"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.ステータスバー.ResumeLayout(False)
        Me.ステータスバー.PerformLayout()
        Me.メニューバー.ResumeLayout(False)
        Me.メニューバー.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ステータスバー As System.Windows.Forms.StatusStrip
    Friend WithEvents 印刷 As System.Windows.Forms.Button
    Friend WithEvents メニューバー As System.Windows.Forms.MenuStrip
    Friend WithEvents 印刷開始_MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ステータス As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents 印刷プレビューダイアログ As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents tmrOneTime As System.Windows.Forms.Timer
End Class
