<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDataSepalate
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.BtnStart = New System.Windows.Forms.Button()
        Me.BtnFileSelect = New System.Windows.Forms.Button()
        Me.txtFilePath = New System.Windows.Forms.TextBox()
        Me.lblCH = New System.Windows.Forms.Label()
        Me.lblYYYY = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.txtCh = New System.Windows.Forms.TextBox()
        Me.txtYYYY = New System.Windows.Forms.TextBox()
        Me.txtMM = New System.Windows.Forms.TextBox()
        Me.lblMM = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblMessage
        '
        Me.lblMessage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMessage.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMessage.Location = New System.Drawing.Point(12, 125)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(436, 26)
        Me.lblMessage.TabIndex = 0
        Me.lblMessage.Text = "1234567890"
        '
        'BtnStart
        '
        Me.BtnStart.Location = New System.Drawing.Point(369, 54)
        Me.BtnStart.Name = "BtnStart"
        Me.BtnStart.Size = New System.Drawing.Size(79, 52)
        Me.BtnStart.TabIndex = 1
        Me.BtnStart.Text = "開始"
        Me.BtnStart.UseVisualStyleBackColor = True
        '
        'BtnFileSelect
        '
        Me.BtnFileSelect.Location = New System.Drawing.Point(388, 12)
        Me.BtnFileSelect.Name = "BtnFileSelect"
        Me.BtnFileSelect.Size = New System.Drawing.Size(60, 28)
        Me.BtnFileSelect.TabIndex = 2
        Me.BtnFileSelect.Text = "．．．"
        Me.BtnFileSelect.UseVisualStyleBackColor = True
        '
        'txtFilePath
        '
        Me.txtFilePath.Location = New System.Drawing.Point(12, 17)
        Me.txtFilePath.Name = "txtFilePath"
        Me.txtFilePath.Size = New System.Drawing.Size(370, 19)
        Me.txtFilePath.TabIndex = 3
        '
        'lblCH
        '
        Me.lblCH.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCH.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCH.Location = New System.Drawing.Point(12, 42)
        Me.lblCH.Name = "lblCH"
        Me.lblCH.Size = New System.Drawing.Size(65, 26)
        Me.lblCH.TabIndex = 4
        Me.lblCH.Text = "Ch"
        '
        'lblYYYY
        '
        Me.lblYYYY.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblYYYY.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblYYYY.Location = New System.Drawing.Point(12, 80)
        Me.lblYYYY.Name = "lblYYYY"
        Me.lblYYYY.Size = New System.Drawing.Size(65, 26)
        Me.lblYYYY.TabIndex = 5
        Me.lblYYYY.Text = "年月"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'txtCh
        '
        Me.txtCh.Location = New System.Drawing.Point(83, 42)
        Me.txtCh.Name = "txtCh"
        Me.txtCh.Size = New System.Drawing.Size(52, 19)
        Me.txtCh.TabIndex = 7
        '
        'txtYYYY
        '
        Me.txtYYYY.Location = New System.Drawing.Point(83, 84)
        Me.txtYYYY.Name = "txtYYYY"
        Me.txtYYYY.Size = New System.Drawing.Size(52, 19)
        Me.txtYYYY.TabIndex = 8
        '
        'txtMM
        '
        Me.txtMM.Location = New System.Drawing.Point(165, 84)
        Me.txtMM.Name = "txtMM"
        Me.txtMM.Size = New System.Drawing.Size(52, 19)
        Me.txtMM.TabIndex = 9
        '
        'lblMM
        '
        Me.lblMM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMM.Location = New System.Drawing.Point(141, 80)
        Me.lblMM.Name = "lblMM"
        Me.lblMM.Size = New System.Drawing.Size(18, 26)
        Me.lblMM.TabIndex = 6
        Me.lblMM.Text = "/"
        '
        'FrmDataSepalate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 160)
        Me.Controls.Add(Me.txtMM)
        Me.Controls.Add(Me.txtYYYY)
        Me.Controls.Add(Me.txtCh)
        Me.Controls.Add(Me.lblMM)
        Me.Controls.Add(Me.lblYYYY)
        Me.Controls.Add(Me.lblCH)
        Me.Controls.Add(Me.txtFilePath)
        Me.Controls.Add(Me.BtnFileSelect)
        Me.Controls.Add(Me.BtnStart)
        Me.Controls.Add(Me.lblMessage)
        Me.Name = "FrmDataSepalate"
        Me.Text = "月データを日データに変換"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents BtnStart As System.Windows.Forms.Button
    Friend WithEvents BtnFileSelect As System.Windows.Forms.Button
    Friend WithEvents txtFilePath As System.Windows.Forms.TextBox
    Friend WithEvents lblCH As System.Windows.Forms.Label
    Friend WithEvents lblYYYY As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtCh As System.Windows.Forms.TextBox
    Friend WithEvents txtYYYY As System.Windows.Forms.TextBox
    Friend WithEvents txtMM As System.Windows.Forms.TextBox
    Friend WithEvents lblMM As System.Windows.Forms.Label
End Class
