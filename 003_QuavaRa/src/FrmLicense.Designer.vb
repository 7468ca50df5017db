<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLicense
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
        Me.txtMACADR = New System.Windows.Forms.TextBox()
        Me.btnREF = New System.Windows.Forms.Button()
        Me.txtLICENSE = New System.Windows.Forms.TextBox()
        Me.txtKEY = New System.Windows.Forms.TextBox()
        Me.lblTtl03 = New System.Windows.Forms.Label()
        Me.lblTtl02 = New System.Windows.Forms.Label()
        Me.lblTtl01 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnLicInfOut = New System.Windows.Forms.Button()
        Me.pnlMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlMain.Controls.Add(Me.txtMACADR)
        Me.pnlMain.Controls.Add(Me.btnREF)
        Me.pnlMain.Controls.Add(Me.txtLICENSE)
        Me.pnlMain.Controls.Add(Me.txtKEY)
        Me.pnlMain.Controls.Add(Me.lblTtl03)
        Me.pnlMain.Controls.Add(Me.lblTtl02)
        Me.pnlMain.Controls.Add(Me.lblTtl01)
        Me.pnlMain.Location = New System.Drawing.Point(3, 3)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(708, 147)
        Me.pnlMain.TabIndex = 10
        '
        'txtMACADR
        '
        Me.txtMACADR.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMACADR.Location = New System.Drawing.Point(106, 20)
        Me.txtMACADR.MaxLength = 17
        Me.txtMACADR.Name = "txtMACADR"
        Me.txtMACADR.ReadOnly = True
        Me.txtMACADR.Size = New System.Drawing.Size(174, 23)
        Me.txtMACADR.TabIndex = 0
        Me.txtMACADR.Text = "AC-B5-7D-26-23-BF"
        '
        'btnREF
        '
        Me.btnREF.BackColor = System.Drawing.Color.Purple
        Me.btnREF.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnREF.ForeColor = System.Drawing.Color.White
        Me.btnREF.Location = New System.Drawing.Point(626, 19)
        Me.btnREF.Name = "btnREF"
        Me.btnREF.Size = New System.Drawing.Size(53, 31)
        Me.btnREF.TabIndex = 2
        Me.btnREF.Text = "参照"
        Me.btnREF.UseVisualStyleBackColor = False
        '
        'txtLICENSE
        '
        Me.txtLICENSE.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtLICENSE.Location = New System.Drawing.Point(106, 90)
        Me.txtLICENSE.MaxLength = 64
        Me.txtLICENSE.Name = "txtLICENSE"
        Me.txtLICENSE.Size = New System.Drawing.Size(592, 23)
        Me.txtLICENSE.TabIndex = 3
        Me.txtLICENSE.Text = "1234567890123456789012345678901234567890123456789012345678901234"
        '
        'txtKEY
        '
        Me.txtKEY.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKEY.Location = New System.Drawing.Point(106, 47)
        Me.txtKEY.Name = "txtKEY"
        Me.txtKEY.ReadOnly = True
        Me.txtKEY.Size = New System.Drawing.Size(472, 23)
        Me.txtKEY.TabIndex = 1
        Me.txtKEY.Text = "3041222d682564212866612b63612c2b283038323420181007"
        '
        'lblTtl03
        '
        Me.lblTtl03.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTtl03.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTtl03.Location = New System.Drawing.Point(4, 94)
        Me.lblTtl03.Name = "lblTtl03"
        Me.lblTtl03.Size = New System.Drawing.Size(91, 16)
        Me.lblTtl03.TabIndex = 12
        Me.lblTtl03.Text = "ﾗｲｾﾝｽ情報"
        '
        'lblTtl02
        '
        Me.lblTtl02.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTtl02.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTtl02.Location = New System.Drawing.Point(4, 51)
        Me.lblTtl02.Name = "lblTtl02"
        Me.lblTtl02.Size = New System.Drawing.Size(85, 16)
        Me.lblTtl02.TabIndex = 11
        Me.lblTtl02.Text = "キー"
        '
        'lblTtl01
        '
        Me.lblTtl01.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTtl01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTtl01.Location = New System.Drawing.Point(4, 24)
        Me.lblTtl01.Name = "lblTtl01"
        Me.lblTtl01.Size = New System.Drawing.Size(106, 16)
        Me.lblTtl01.TabIndex = 8
        Me.lblTtl01.Text = "MACアドレス"
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Navy
        Me.btnCancel.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(6, 150)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(94, 41)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "戻る"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.Red
        Me.btnOK.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.White
        Me.btnOK.Location = New System.Drawing.Point(605, 150)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(104, 41)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "登録"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnLicInfOut
        '
        Me.btnLicInfOut.BackColor = System.Drawing.Color.Teal
        Me.btnLicInfOut.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnLicInfOut.ForeColor = System.Drawing.Color.White
        Me.btnLicInfOut.Location = New System.Drawing.Point(225, 150)
        Me.btnLicInfOut.Name = "btnLicInfOut"
        Me.btnLicInfOut.Size = New System.Drawing.Size(261, 40)
        Me.btnLicInfOut.TabIndex = 11
        Me.btnLicInfOut.Text = "ライセンス情報出力"
        Me.btnLicInfOut.UseVisualStyleBackColor = False
        '
        'FrmLicense
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(714, 192)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnLicInfOut)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Name = "FrmLicense"
        Me.Text = "ライセンス情報入力"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents lblTtl01 As System.Windows.Forms.Label
    Friend WithEvents txtMACADR As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents txtLICENSE As System.Windows.Forms.TextBox
    Friend WithEvents txtKEY As System.Windows.Forms.TextBox
    Friend WithEvents lblTtl03 As System.Windows.Forms.Label
    Friend WithEvents lblTtl02 As System.Windows.Forms.Label
    Friend WithEvents btnREF As System.Windows.Forms.Button
    Friend WithEvents btnLicInfOut As System.Windows.Forms.Button
End Class
