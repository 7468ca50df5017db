<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAnalyzeEcoData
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
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.txtBlinkMessage = New System.Windows.Forms.TextBox()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.pnlControl = New System.Windows.Forms.Panel()
        Me.btnSendMail = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.BtnDateSelect = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnFormer = New System.Windows.Forms.Button()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.tmrOneTime = New System.Windows.Forms.Timer(Me.components)
        Me.tmrBlink = New System.Windows.Forms.Timer(Me.components)
        Me.pnlMain.SuspendLayout()
        Me.pnlControl.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlMain.Controls.Add(Me.txtBlinkMessage)
        Me.pnlMain.Controls.Add(Me.ListBox1)
        Me.pnlMain.Location = New System.Drawing.Point(4, 40)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(607, 642)
        Me.pnlMain.TabIndex = 0
        Me.pnlMain.TabStop = True
        '
        'txtBlinkMessage
        '
        Me.txtBlinkMessage.BackColor = System.Drawing.Color.Yellow
        Me.txtBlinkMessage.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBlinkMessage.Location = New System.Drawing.Point(51, 276)
        Me.txtBlinkMessage.Name = "txtBlinkMessage"
        Me.txtBlinkMessage.Size = New System.Drawing.Size(501, 23)
        Me.txtBlinkMessage.TabIndex = 10
        Me.txtBlinkMessage.TabStop = False
        Me.txtBlinkMessage.Text = "処理中です、しばらくお待ちください。"
        Me.txtBlinkMessage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtBlinkMessage.Visible = False
        '
        'ListBox1
        '
        Me.ListBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ListBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.HorizontalScrollbar = True
        Me.ListBox1.Location = New System.Drawing.Point(6, 6)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(591, 628)
        Me.ListBox1.TabIndex = 0
        Me.ListBox1.TabStop = False
        '
        'pnlControl
        '
        Me.pnlControl.BackColor = System.Drawing.Color.Maroon
        Me.pnlControl.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlControl.Controls.Add(Me.btnSendMail)
        Me.pnlControl.Controls.Add(Me.btnSave)
        Me.pnlControl.Controls.Add(Me.BtnDateSelect)
        Me.pnlControl.Controls.Add(Me.btnCancel)
        Me.pnlControl.Controls.Add(Me.btnNext)
        Me.pnlControl.Controls.Add(Me.btnFormer)
        Me.pnlControl.Controls.Add(Me.DateTimePicker1)
        Me.pnlControl.Location = New System.Drawing.Point(4, 2)
        Me.pnlControl.Name = "pnlControl"
        Me.pnlControl.Size = New System.Drawing.Size(607, 37)
        Me.pnlControl.TabIndex = 18
        '
        'btnSendMail
        '
        Me.btnSendMail.BackColor = System.Drawing.Color.Green
        Me.btnSendMail.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSendMail.ForeColor = System.Drawing.Color.White
        Me.btnSendMail.Location = New System.Drawing.Point(319, 3)
        Me.btnSendMail.Name = "btnSendMail"
        Me.btnSendMail.Size = New System.Drawing.Size(105, 26)
        Me.btnSendMail.TabIndex = 5
        Me.btnSendMail.Text = "メール送信"
        Me.btnSendMail.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Maroon
        Me.btnSave.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSave.ForeColor = System.Drawing.Color.White
        Me.btnSave.Location = New System.Drawing.Point(423, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(97, 26)
        Me.btnSave.TabIndex = 6
        Me.btnSave.Text = "ﾌｧｲﾙ出力"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'BtnDateSelect
        '
        Me.BtnDateSelect.BackColor = System.Drawing.Color.Red
        Me.BtnDateSelect.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnDateSelect.ForeColor = System.Drawing.Color.White
        Me.BtnDateSelect.Location = New System.Drawing.Point(126, 3)
        Me.BtnDateSelect.Name = "BtnDateSelect"
        Me.BtnDateSelect.Size = New System.Drawing.Size(84, 27)
        Me.BtnDateSelect.TabIndex = 2
        Me.BtnDateSelect.Text = "解析"
        Me.BtnDateSelect.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Navy
        Me.btnCancel.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(526, -1)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(77, 34)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "戻る"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnNext
        '
        Me.btnNext.BackColor = System.Drawing.Color.Blue
        Me.btnNext.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnNext.ForeColor = System.Drawing.Color.White
        Me.btnNext.Location = New System.Drawing.Point(259, 3)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(53, 27)
        Me.btnNext.TabIndex = 4
        Me.btnNext.Text = "次>"
        Me.btnNext.UseVisualStyleBackColor = False
        '
        'btnFormer
        '
        Me.btnFormer.BackColor = System.Drawing.Color.Blue
        Me.btnFormer.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnFormer.ForeColor = System.Drawing.Color.White
        Me.btnFormer.Location = New System.Drawing.Point(208, 3)
        Me.btnFormer.Name = "btnFormer"
        Me.btnFormer.Size = New System.Drawing.Size(53, 27)
        Me.btnFormer.TabIndex = 3
        Me.btnFormer.Text = "<前"
        Me.btnFormer.UseVisualStyleBackColor = False
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CalendarFont = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DateTimePicker1.Location = New System.Drawing.Point(-1, 6)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(128, 19)
        Me.DateTimePicker1.TabIndex = 1
        '
        'FrmAnalyzeEcoData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(615, 688)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlControl)
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "FrmAnalyzeEcoData"
        Me.Text = "エコデータアナライズ"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.pnlControl.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents pnlControl As System.Windows.Forms.Panel
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnFormer As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnDateSelect As System.Windows.Forms.Button
    Friend WithEvents txtBlinkMessage As System.Windows.Forms.TextBox
    Friend WithEvents tmrOneTime As System.Windows.Forms.Timer
    Friend WithEvents tmrBlink As System.Windows.Forms.Timer
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnSendMail As System.Windows.Forms.Button
End Class
