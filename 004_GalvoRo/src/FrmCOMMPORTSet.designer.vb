<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCOMMPORTSet
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントのクリーンアップを破棄するために dispose をオーバーライドします。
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.btnGetNewVal = New System.Windows.Forms.Button()
        Me.cmbRS485BAUD = New System.Windows.Forms.ComboBox()
        Me.cmbOYAKIBAUD = New System.Windows.Forms.ComboBox()
        Me.lbl03 = New System.Windows.Forms.Label()
        Me.lbl02 = New System.Windows.Forms.Label()
        Me.lbl01 = New System.Windows.Forms.Label()
        Me.cmbCOMPORT = New System.Windows.Forms.ComboBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLblMsg = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pnlMain.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Navy
        Me.btnCancel.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(3, 258)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(103, 37)
        Me.btnCancel.TabIndex = 18
        Me.btnCancel.Text = "戻る"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.Red
        Me.btnOK.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.White
        Me.btnOK.Location = New System.Drawing.Point(311, 258)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(104, 37)
        Me.btnOK.TabIndex = 17
        Me.btnOK.Text = "登録"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'pnlMain
        '
        Me.pnlMain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlMain.Controls.Add(Me.btnGetNewVal)
        Me.pnlMain.Controls.Add(Me.cmbRS485BAUD)
        Me.pnlMain.Controls.Add(Me.cmbOYAKIBAUD)
        Me.pnlMain.Controls.Add(Me.lbl03)
        Me.pnlMain.Controls.Add(Me.lbl02)
        Me.pnlMain.Controls.Add(Me.lbl01)
        Me.pnlMain.Controls.Add(Me.cmbCOMPORT)
        Me.pnlMain.Location = New System.Drawing.Point(4, 4)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(410, 252)
        Me.pnlMain.TabIndex = 16
        '
        'btnGetNewVal
        '
        Me.btnGetNewVal.BackColor = System.Drawing.Color.Olive
        Me.btnGetNewVal.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnGetNewVal.ForeColor = System.Drawing.Color.White
        Me.btnGetNewVal.Location = New System.Drawing.Point(103, 8)
        Me.btnGetNewVal.Name = "btnGetNewVal"
        Me.btnGetNewVal.Size = New System.Drawing.Size(204, 37)
        Me.btnGetNewVal.TabIndex = 22
        Me.btnGetNewVal.Text = "現在値取得"
        Me.btnGetNewVal.UseVisualStyleBackColor = False
        Me.btnGetNewVal.Visible = False
        '
        'cmbRS485BAUD
        '
        Me.cmbRS485BAUD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRS485BAUD.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbRS485BAUD.FormattingEnabled = True
        Me.cmbRS485BAUD.Location = New System.Drawing.Point(254, 195)
        Me.cmbRS485BAUD.Name = "cmbRS485BAUD"
        Me.cmbRS485BAUD.Size = New System.Drawing.Size(129, 32)
        Me.cmbRS485BAUD.TabIndex = 5
        Me.cmbRS485BAUD.Visible = False
        '
        'cmbOYAKIBAUD
        '
        Me.cmbOYAKIBAUD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOYAKIBAUD.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbOYAKIBAUD.FormattingEnabled = True
        Me.cmbOYAKIBAUD.Location = New System.Drawing.Point(254, 130)
        Me.cmbOYAKIBAUD.Name = "cmbOYAKIBAUD"
        Me.cmbOYAKIBAUD.Size = New System.Drawing.Size(129, 32)
        Me.cmbOYAKIBAUD.TabIndex = 4
        '
        'lbl03
        '
        Me.lbl03.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl03.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl03.Location = New System.Drawing.Point(17, 197)
        Me.lbl03.Name = "lbl03"
        Me.lbl03.Size = New System.Drawing.Size(208, 31)
        Me.lbl03.TabIndex = 3
        Me.lbl03.Text = "RS485通信速度"
        Me.lbl03.Visible = False
        '
        'lbl02
        '
        Me.lbl02.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl02.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl02.Location = New System.Drawing.Point(17, 132)
        Me.lbl02.Name = "lbl02"
        Me.lbl02.Size = New System.Drawing.Size(231, 31)
        Me.lbl02.TabIndex = 2
        Me.lbl02.Text = "PC-親機通信速度"
        '
        'lbl01
        '
        Me.lbl01.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl01.Location = New System.Drawing.Point(17, 67)
        Me.lbl01.Name = "lbl01"
        Me.lbl01.Size = New System.Drawing.Size(202, 31)
        Me.lbl01.TabIndex = 1
        Me.lbl01.Text = "PC通信ポート"
        '
        'cmbCOMPORT
        '
        Me.cmbCOMPORT.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCOMPORT.FormattingEnabled = True
        Me.cmbCOMPORT.Location = New System.Drawing.Point(254, 65)
        Me.cmbCOMPORT.Name = "cmbCOMPORT"
        Me.cmbCOMPORT.Size = New System.Drawing.Size(129, 32)
        Me.cmbCOMPORT.Sorted = True
        Me.cmbCOMPORT.TabIndex = 0
        Me.cmbCOMPORT.Text = "COM99"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLblMsg})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 296)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(417, 22)
        Me.StatusStrip1.TabIndex = 19
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLblMsg
        '
        Me.ToolStripStatusLblMsg.AutoSize = False
        Me.ToolStripStatusLblMsg.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ToolStripStatusLblMsg.Name = "ToolStripStatusLblMsg"
        Me.ToolStripStatusLblMsg.Size = New System.Drawing.Size(300, 17)
        Me.ToolStripStatusLblMsg.Text = "ToolStripStatusLblMsg"
        Me.ToolStripStatusLblMsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FrmCOMMPORTSet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Olive
        Me.ClientSize = New System.Drawing.Size(417, 318)
        Me.ControlBox = False
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "FrmCOMMPORTSet"
        Me.Text = "COMポート設定"
        Me.pnlMain.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents cmbCOMPORT As System.Windows.Forms.ComboBox
    Friend WithEvents cmbRS485BAUD As System.Windows.Forms.ComboBox
    Friend WithEvents cmbOYAKIBAUD As System.Windows.Forms.ComboBox
    Friend WithEvents lbl03 As System.Windows.Forms.Label
    Friend WithEvents lbl02 As System.Windows.Forms.Label
    Friend WithEvents lbl01 As System.Windows.Forms.Label
    Friend WithEvents btnGetNewVal As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLblMsg As System.Windows.Forms.ToolStripStatusLabel
End Class
