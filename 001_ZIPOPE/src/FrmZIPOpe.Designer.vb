<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmZIPOpe
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの破棄をオーバーライドします
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.btnMakeZip = New System.Windows.Forms.Button()
        Me.btnExtractZIP = New System.Windows.Forms.Button()
        Me.btnMakeZIPEcoData = New System.Windows.Forms.Button()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.lblTTL = New System.Windows.Forms.Label()
        Me.lblTTLProgress1 = New System.Windows.Forms.Label()
        Me.lblTTLProgress2 = New System.Windows.Forms.Label()
        Me.lblProgress2 = New System.Windows.Forms.Label()
        Me.lblProgress1 = New System.Windows.Forms.Label()
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.tmrOneTime = New System.Windows.Forms.Timer(Me.components)
        Me.pnlMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnMakeZip
        '
        Me.btnMakeZip.Location = New System.Drawing.Point(14, 396)
        Me.btnMakeZip.Name = "btnMakeZip"
        Me.btnMakeZip.Size = New System.Drawing.Size(149, 23)
        Me.btnMakeZip.TabIndex = 0
        Me.btnMakeZip.Text = "Make ZIP File"
        Me.btnMakeZip.UseVisualStyleBackColor = True
        '
        'btnExtractZIP
        '
        Me.btnExtractZIP.Location = New System.Drawing.Point(14, 452)
        Me.btnExtractZIP.Name = "btnExtractZIP"
        Me.btnExtractZIP.Size = New System.Drawing.Size(149, 23)
        Me.btnExtractZIP.TabIndex = 1
        Me.btnExtractZIP.Text = "Extract ZIP File"
        Me.btnExtractZIP.UseVisualStyleBackColor = True
        '
        'btnMakeZIPEcoData
        '
        Me.btnMakeZIPEcoData.Location = New System.Drawing.Point(14, 421)
        Me.btnMakeZIPEcoData.Name = "btnMakeZIPEcoData"
        Me.btnMakeZIPEcoData.Size = New System.Drawing.Size(149, 23)
        Me.btnMakeZIPEcoData.TabIndex = 2
        Me.btnMakeZIPEcoData.Text = "Make ZIP (EcoData)"
        Me.btnMakeZIPEcoData.UseVisualStyleBackColor = True
        '
        'pnlMain
        '
        Me.pnlMain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlMain.Controls.Add(Me.lblTTL)
        Me.pnlMain.Controls.Add(Me.lblTTLProgress1)
        Me.pnlMain.Controls.Add(Me.lblTTLProgress2)
        Me.pnlMain.Controls.Add(Me.lblProgress2)
        Me.pnlMain.Controls.Add(Me.lblProgress1)
        Me.pnlMain.Controls.Add(Me.ProgressBar2)
        Me.pnlMain.Controls.Add(Me.ProgressBar1)
        Me.pnlMain.Location = New System.Drawing.Point(7, 18)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(404, 247)
        Me.pnlMain.TabIndex = 9
        '
        'lblTTL
        '
        Me.lblTTL.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTTL.ForeColor = System.Drawing.Color.White
        Me.lblTTL.Location = New System.Drawing.Point(20, 7)
        Me.lblTTL.Name = "lblTTL"
        Me.lblTTL.Size = New System.Drawing.Size(363, 25)
        Me.lblTTL.TabIndex = 15
        Me.lblTTL.Text = "lblTTL"
        Me.lblTTL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTTLProgress1
        '
        Me.lblTTLProgress1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTTLProgress1.ForeColor = System.Drawing.Color.White
        Me.lblTTLProgress1.Location = New System.Drawing.Point(19, 41)
        Me.lblTTLProgress1.Name = "lblTTLProgress1"
        Me.lblTTLProgress1.Size = New System.Drawing.Size(363, 15)
        Me.lblTTLProgress1.TabIndex = 14
        Me.lblTTLProgress1.Text = "lblTTLProgress1"
        Me.lblTTLProgress1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTTLProgress2
        '
        Me.lblTTLProgress2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTTLProgress2.ForeColor = System.Drawing.Color.White
        Me.lblTTLProgress2.Location = New System.Drawing.Point(18, 105)
        Me.lblTTLProgress2.Name = "lblTTLProgress2"
        Me.lblTTLProgress2.Size = New System.Drawing.Size(363, 15)
        Me.lblTTLProgress2.TabIndex = 13
        Me.lblTTLProgress2.Text = "lblTTLProgress2"
        Me.lblTTLProgress2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblProgress2
        '
        Me.lblProgress2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblProgress2.ForeColor = System.Drawing.Color.White
        Me.lblProgress2.Location = New System.Drawing.Point(18, 146)
        Me.lblProgress2.Name = "lblProgress2"
        Me.lblProgress2.Size = New System.Drawing.Size(363, 15)
        Me.lblProgress2.TabIndex = 12
        Me.lblProgress2.Text = "lblProgress2"
        Me.lblProgress2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblProgress1
        '
        Me.lblProgress1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblProgress1.ForeColor = System.Drawing.Color.White
        Me.lblProgress1.Location = New System.Drawing.Point(18, 81)
        Me.lblProgress1.Name = "lblProgress1"
        Me.lblProgress1.Size = New System.Drawing.Size(363, 16)
        Me.lblProgress1.TabIndex = 11
        Me.lblProgress1.Text = "lblProgress1"
        Me.lblProgress1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Location = New System.Drawing.Point(15, 124)
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(368, 19)
        Me.ProgressBar2.TabIndex = 10
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(15, 59)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(368, 19)
        Me.ProgressBar1.TabIndex = 9
        '
        'FrmZIPOpe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(417, 487)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.btnMakeZIPEcoData)
        Me.Controls.Add(Me.btnExtractZIP)
        Me.Controls.Add(Me.btnMakeZip)
        Me.Name = "FrmZIPOpe"
        Me.Text = "ZIP Operation"
        Me.pnlMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnMakeZip As Button
    Friend WithEvents btnExtractZIP As Button
    Friend WithEvents btnMakeZIPEcoData As Button
    Friend WithEvents pnlMain As Panel
    Friend WithEvents lblTTL As Label
    Friend WithEvents lblTTLProgress1 As Label
    Friend WithEvents lblTTLProgress2 As Label
    Friend WithEvents lblProgress2 As Label
    Friend WithEvents lblProgress1 As Label
    Friend WithEvents ProgressBar2 As ProgressBar
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents tmrOneTime As Timer
End Class
