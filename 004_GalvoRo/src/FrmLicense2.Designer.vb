<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLicense2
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
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.lblHint = New System.Windows.Forms.Label()
        Me.btnREF = New System.Windows.Forms.Button()
        Me.txtLICFILE = New System.Windows.Forms.TextBox()
        Me.lblTtl01 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.txtMACADR = New System.Windows.Forms.TextBox()
        Me.pnlMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlMain.Controls.Add(Me.lblHint)
        Me.pnlMain.Controls.Add(Me.btnREF)
        Me.pnlMain.Controls.Add(Me.txtLICFILE)
        Me.pnlMain.Controls.Add(Me.lblTtl01)
        Me.pnlMain.Location = New System.Drawing.Point(3, 3)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(708, 82)
        Me.pnlMain.TabIndex = 0
        '
        'lblHint
        '
        Me.lblHint.AutoSize = True
        Me.lblHint.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblHint.Location = New System.Drawing.Point(202, 45)
        Me.lblHint.Name = "lblHint"
        Me.lblHint.Size = New System.Drawing.Size(179, 12)
        Me.lblHint.TabIndex = 0
        Me.lblHint.Text = "ドラッグアンドドロップで指定できます。"
        Me.lblHint.Visible = False
        '
        'btnREF
        '
        Me.btnREF.BackColor = System.Drawing.Color.Purple
        Me.btnREF.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnREF.ForeColor = System.Drawing.Color.White
        Me.btnREF.Location = New System.Drawing.Point(624, 17)
        Me.btnREF.Name = "btnREF"
        Me.btnREF.Size = New System.Drawing.Size(53, 31)
        Me.btnREF.TabIndex = 0
        Me.btnREF.Text = "参照"
        Me.btnREF.UseVisualStyleBackColor = False
        '
        'txtLICFILE
        '
        Me.txtLICFILE.AllowDrop = True
        Me.txtLICFILE.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtLICFILE.Location = New System.Drawing.Point(174, 21)
        Me.txtLICFILE.MaxLength = 32000
        Me.txtLICFILE.Name = "txtLICFILE"
        Me.txtLICFILE.ReadOnly = True
        Me.txtLICFILE.Size = New System.Drawing.Size(450, 23)
        Me.txtLICFILE.TabIndex = 1
        '
        'lblTtl01
        '
        Me.lblTtl01.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTtl01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTtl01.Location = New System.Drawing.Point(4, 24)
        Me.lblTtl01.Name = "lblTtl01"
        Me.lblTtl01.Size = New System.Drawing.Size(168, 16)
        Me.lblTtl01.TabIndex = 8
        Me.lblTtl01.Text = "ライセンスファイル"
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Navy
        Me.btnCancel.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(5, 85)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(94, 41)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "戻る"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.Red
        Me.btnOK.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.White
        Me.btnOK.Location = New System.Drawing.Point(605, 85)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(104, 41)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "登録"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'txtMACADR
        '
        Me.txtMACADR.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMACADR.Location = New System.Drawing.Point(174, 21)
        Me.txtMACADR.MaxLength = 32000
        Me.txtMACADR.Name = "txtMACADR"
        Me.txtMACADR.ReadOnly = True
        Me.txtMACADR.Size = New System.Drawing.Size(450, 23)
        Me.txtMACADR.TabIndex = 0
        '
        'FrmLicense2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(712, 129)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Name = "FrmLicense2"
        Me.Text = "ファイルによるライセンス情報登録"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents txtLICFILE As System.Windows.Forms.TextBox
    Friend WithEvents lblTtl01 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnREF As System.Windows.Forms.Button
    Friend WithEvents txtMACADR As System.Windows.Forms.TextBox
    Friend WithEvents lblHint As System.Windows.Forms.Label
End Class
