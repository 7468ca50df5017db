<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLANSet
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
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.lbl02 = New System.Windows.Forms.Label()
        Me.lbl01 = New System.Windows.Forms.Label()
        Me.txtPortNo = New System.Windows.Forms.TextBox()
        Me.txtIPADR = New System.Windows.Forms.TextBox()
        Me.btnPING = New System.Windows.Forms.Button()
        Me.btnCMDPrompt = New System.Windows.Forms.Button()
        Me.lstDISP = New System.Windows.Forms.ListBox()
        Me.pnlMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Navy
        Me.btnCancel.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(1, 170)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(87, 35)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "戻る"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.Red
        Me.btnOK.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.White
        Me.btnOK.Location = New System.Drawing.Point(401, 170)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(98, 35)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "登録"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'pnlMain
        '
        Me.pnlMain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlMain.Controls.Add(Me.lbl02)
        Me.pnlMain.Controls.Add(Me.lbl01)
        Me.pnlMain.Controls.Add(Me.txtPortNo)
        Me.pnlMain.Controls.Add(Me.txtIPADR)
        Me.pnlMain.Location = New System.Drawing.Point(2, 9)
        Me.pnlMain.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(496, 160)
        Me.pnlMain.TabIndex = 0
        '
        'lbl02
        '
        Me.lbl02.AutoSize = True
        Me.lbl02.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl02.Location = New System.Drawing.Point(24, 93)
        Me.lbl02.Name = "lbl02"
        Me.lbl02.Size = New System.Drawing.Size(129, 27)
        Me.lbl02.TabIndex = 3
        Me.lbl02.Text = "ポートNo"
        '
        'lbl01
        '
        Me.lbl01.AutoSize = True
        Me.lbl01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl01.Location = New System.Drawing.Point(24, 34)
        Me.lbl01.Name = "lbl01"
        Me.lbl01.Size = New System.Drawing.Size(158, 27)
        Me.lbl01.TabIndex = 2
        Me.lbl01.Text = "IPアドレス"
        '
        'txtPortNo
        '
        Me.txtPortNo.Location = New System.Drawing.Point(183, 90)
        Me.txtPortNo.Name = "txtPortNo"
        Me.txtPortNo.Size = New System.Drawing.Size(99, 34)
        Me.txtPortNo.TabIndex = 1
        Me.txtPortNo.Text = "50000"
        Me.txtPortNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIPADR
        '
        Me.txtIPADR.Location = New System.Drawing.Point(183, 31)
        Me.txtIPADR.Name = "txtIPADR"
        Me.txtIPADR.Size = New System.Drawing.Size(241, 34)
        Me.txtIPADR.TabIndex = 0
        Me.txtIPADR.Text = "192.168.001.001"
        '
        'btnPING
        '
        Me.btnPING.BackColor = System.Drawing.Color.Gray
        Me.btnPING.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPING.ForeColor = System.Drawing.Color.White
        Me.btnPING.Location = New System.Drawing.Point(113, 175)
        Me.btnPING.Name = "btnPING"
        Me.btnPING.Size = New System.Drawing.Size(75, 26)
        Me.btnPING.TabIndex = 4
        Me.btnPING.Text = "PING"
        Me.btnPING.UseVisualStyleBackColor = False
        '
        'btnCMDPrompt
        '
        Me.btnCMDPrompt.BackColor = System.Drawing.Color.Gray
        Me.btnCMDPrompt.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCMDPrompt.ForeColor = System.Drawing.Color.White
        Me.btnCMDPrompt.Location = New System.Drawing.Point(192, 175)
        Me.btnCMDPrompt.Name = "btnCMDPrompt"
        Me.btnCMDPrompt.Size = New System.Drawing.Size(183, 26)
        Me.btnCMDPrompt.TabIndex = 5
        Me.btnCMDPrompt.Text = "コマンドプロンプト"
        Me.btnCMDPrompt.UseVisualStyleBackColor = False
        '
        'lstDISP
        '
        Me.lstDISP.BackColor = System.Drawing.Color.Silver
        Me.lstDISP.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstDISP.FormattingEnabled = True
        Me.lstDISP.ItemHeight = 15
        Me.lstDISP.Location = New System.Drawing.Point(7, 223)
        Me.lstDISP.Name = "lstDISP"
        Me.lstDISP.Size = New System.Drawing.Size(487, 139)
        Me.lstDISP.TabIndex = 6
        '
        'FrmLANSet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(15.0!, 27.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(501, 370)
        Me.ControlBox = False
        Me.Controls.Add(Me.lstDISP)
        Me.Controls.Add(Me.btnCMDPrompt)
        Me.Controls.Add(Me.btnPING)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.pnlMain)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.Name = "FrmLANSet"
        Me.Text = "イーサ／LAN設定"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents lbl02 As System.Windows.Forms.Label
    Friend WithEvents lbl01 As System.Windows.Forms.Label
    Friend WithEvents txtPortNo As System.Windows.Forms.TextBox
    Friend WithEvents txtIPADR As System.Windows.Forms.TextBox
    Friend WithEvents btnPING As System.Windows.Forms.Button
    Friend WithEvents btnCMDPrompt As System.Windows.Forms.Button
    Friend WithEvents lstDISP As System.Windows.Forms.ListBox
End Class
