<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMasBunrui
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

  'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
  'Windows フォーム デザイナーを使用して変更できます。  
  'コード エディターを使って変更しないでください。
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.Button1 = New System.Windows.Forms.Button
    Me.txtBunruiName = New System.Windows.Forms.TextBox
    Me.LstBunrui = New System.Windows.Forms.ListBox
    Me.Button2 = New System.Windows.Forms.Button
    Me.txtBunruiNo = New System.Windows.Forms.TextBox
    Me.lblGno = New System.Windows.Forms.Label
    Me.Label1 = New System.Windows.Forms.Label
    Me.BtnExit = New System.Windows.Forms.Button
    Me.SuspendLayout()
    '
    'Button1
    '
    Me.Button1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Button1.Location = New System.Drawing.Point(254, 11)
    Me.Button1.Name = "Button1"
    Me.Button1.Size = New System.Drawing.Size(75, 19)
    Me.Button1.TabIndex = 4
    Me.Button1.Text = "登録"
    Me.Button1.UseVisualStyleBackColor = True
    '
    'txtBunruiName
    '
    Me.txtBunruiName.Location = New System.Drawing.Point(80, 36)
    Me.txtBunruiName.Name = "txtBunruiName"
    Me.txtBunruiName.Size = New System.Drawing.Size(168, 19)
    Me.txtBunruiName.TabIndex = 2
    '
    'LstBunrui
    '
    Me.LstBunrui.FormattingEnabled = True
    Me.LstBunrui.ItemHeight = 12
    Me.LstBunrui.Location = New System.Drawing.Point(12, 61)
    Me.LstBunrui.Name = "LstBunrui"
    Me.LstBunrui.Size = New System.Drawing.Size(317, 244)
    Me.LstBunrui.TabIndex = 3
    '
    'Button2
    '
    Me.Button2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Button2.Location = New System.Drawing.Point(254, 36)
    Me.Button2.Name = "Button2"
    Me.Button2.Size = New System.Drawing.Size(75, 19)
    Me.Button2.TabIndex = 5
    Me.Button2.Text = "削除"
    Me.Button2.UseVisualStyleBackColor = True
    '
    'txtBunruiNo
    '
    Me.txtBunruiNo.Location = New System.Drawing.Point(80, 11)
    Me.txtBunruiNo.Name = "txtBunruiNo"
    Me.txtBunruiNo.Size = New System.Drawing.Size(168, 19)
    Me.txtBunruiNo.TabIndex = 1
    '
    'lblGno
    '
    Me.lblGno.AutoSize = True
    Me.lblGno.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.lblGno.Location = New System.Drawing.Point(12, 14)
    Me.lblGno.Name = "lblGno"
    Me.lblGno.Size = New System.Drawing.Size(67, 13)
    Me.lblGno.TabIndex = 5
    Me.lblGno.Text = "分類番号"
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label1.Location = New System.Drawing.Point(12, 39)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(52, 13)
    Me.Label1.TabIndex = 6
    Me.Label1.Text = "分類名"
    '
    'BtnExit
    '
    Me.BtnExit.BackColor = System.Drawing.Color.Blue
    Me.BtnExit.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.BtnExit.ForeColor = System.Drawing.Color.White
    Me.BtnExit.Location = New System.Drawing.Point(115, 312)
    Me.BtnExit.Name = "BtnExit"
    Me.BtnExit.Size = New System.Drawing.Size(112, 40)
    Me.BtnExit.TabIndex = 0
    Me.BtnExit.Text = "戻る"
    Me.BtnExit.UseVisualStyleBackColor = False
    '
    'FrmMasBunrui
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(345, 364)
    Me.Controls.Add(Me.BtnExit)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.lblGno)
    Me.Controls.Add(Me.txtBunruiNo)
    Me.Controls.Add(Me.Button2)
    Me.Controls.Add(Me.LstBunrui)
    Me.Controls.Add(Me.txtBunruiName)
    Me.Controls.Add(Me.Button1)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "FrmMasBunrui"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "分類マスタ"
    Me.ResumeLayout(False)
    Me.PerformLayout()

End Sub
  Friend WithEvents Button1 As System.Windows.Forms.Button
  Friend WithEvents txtBunruiName As System.Windows.Forms.TextBox
  Friend WithEvents LstBunrui As System.Windows.Forms.ListBox
  Friend WithEvents Button2 As System.Windows.Forms.Button
  Friend WithEvents txtBunruiNo As System.Windows.Forms.TextBox
  Friend WithEvents lblGno As System.Windows.Forms.Label
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents BtnExit As System.Windows.Forms.Button
End Class
