<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAlarmOptionSet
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
        Me.txtBlinkMsg = New System.Windows.Forms.TextBox()
        Me.btnGetNewVal = New System.Windows.Forms.Button()
        Me.lbl17 = New System.Windows.Forms.Label()
        Me.lbl16 = New System.Windows.Forms.Label()
        Me.lbl15 = New System.Windows.Forms.Label()
        Me.lbl14 = New System.Windows.Forms.Label()
        Me.lbl13 = New System.Windows.Forms.Label()
        Me.lbl12 = New System.Windows.Forms.Label()
        Me.txtKEIHOUENDMM = New System.Windows.Forms.TextBox()
        Me.txtGENKAISTOPMM = New System.Windows.Forms.TextBox()
        Me.txtKEIKAIEXEMM = New System.Windows.Forms.TextBox()
        Me.txtCHUUIEXEMM = New System.Windows.Forms.TextBox()
        Me.txtGENKAIKW = New System.Windows.Forms.TextBox()
        Me.txtKEIKAIKW = New System.Windows.Forms.TextBox()
        Me.lbl07 = New System.Windows.Forms.Label()
        Me.lbl06 = New System.Windows.Forms.Label()
        Me.lbl05 = New System.Windows.Forms.Label()
        Me.lbl04 = New System.Windows.Forms.Label()
        Me.lbl03 = New System.Windows.Forms.Label()
        Me.lbl02 = New System.Windows.Forms.Label()
        Me.lbl01 = New System.Windows.Forms.Label()
        Me.lbl11 = New System.Windows.Forms.Label()
        Me.txtCHUUIKW = New System.Windows.Forms.TextBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLblMsg = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tmrWaitTimeOut = New System.Windows.Forms.Timer(Me.components)
        Me.tmrBlink = New System.Windows.Forms.Timer(Me.components)
        Me.pnlMain.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlMain.Controls.Add(Me.txtBlinkMsg)
        Me.pnlMain.Controls.Add(Me.btnGetNewVal)
        Me.pnlMain.Controls.Add(Me.lbl17)
        Me.pnlMain.Controls.Add(Me.lbl16)
        Me.pnlMain.Controls.Add(Me.lbl15)
        Me.pnlMain.Controls.Add(Me.lbl14)
        Me.pnlMain.Controls.Add(Me.lbl13)
        Me.pnlMain.Controls.Add(Me.lbl12)
        Me.pnlMain.Controls.Add(Me.txtKEIHOUENDMM)
        Me.pnlMain.Controls.Add(Me.txtGENKAISTOPMM)
        Me.pnlMain.Controls.Add(Me.txtKEIKAIEXEMM)
        Me.pnlMain.Controls.Add(Me.txtCHUUIEXEMM)
        Me.pnlMain.Controls.Add(Me.txtGENKAIKW)
        Me.pnlMain.Controls.Add(Me.txtKEIKAIKW)
        Me.pnlMain.Controls.Add(Me.lbl07)
        Me.pnlMain.Controls.Add(Me.lbl06)
        Me.pnlMain.Controls.Add(Me.lbl05)
        Me.pnlMain.Controls.Add(Me.lbl04)
        Me.pnlMain.Controls.Add(Me.lbl03)
        Me.pnlMain.Controls.Add(Me.lbl02)
        Me.pnlMain.Controls.Add(Me.lbl01)
        Me.pnlMain.Controls.Add(Me.lbl11)
        Me.pnlMain.Controls.Add(Me.txtCHUUIKW)
        Me.pnlMain.Location = New System.Drawing.Point(7, 6)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(424, 317)
        Me.pnlMain.TabIndex = 0
        '
        'txtBlinkMsg
        '
        Me.txtBlinkMsg.BackColor = System.Drawing.Color.Yellow
        Me.txtBlinkMsg.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBlinkMsg.Location = New System.Drawing.Point(24, 145)
        Me.txtBlinkMsg.Name = "txtBlinkMsg"
        Me.txtBlinkMsg.Size = New System.Drawing.Size(372, 22)
        Me.txtBlinkMsg.TabIndex = 23
        Me.txtBlinkMsg.Text = "あああああああああああああ"
        Me.txtBlinkMsg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtBlinkMsg.Visible = False
        '
        'btnGetNewVal
        '
        Me.btnGetNewVal.BackColor = System.Drawing.Color.Olive
        Me.btnGetNewVal.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnGetNewVal.ForeColor = System.Drawing.Color.White
        Me.btnGetNewVal.Location = New System.Drawing.Point(112, 4)
        Me.btnGetNewVal.Name = "btnGetNewVal"
        Me.btnGetNewVal.Size = New System.Drawing.Size(204, 37)
        Me.btnGetNewVal.TabIndex = 9
        Me.btnGetNewVal.Text = "現在値取得"
        Me.btnGetNewVal.UseVisualStyleBackColor = False
        '
        'lbl17
        '
        Me.lbl17.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl17.Location = New System.Drawing.Point(375, 275)
        Me.lbl17.Name = "lbl17"
        Me.lbl17.Size = New System.Drawing.Size(46, 28)
        Me.lbl17.TabIndex = 20
        Me.lbl17.Text = "分"
        Me.lbl17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl16
        '
        Me.lbl16.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl16.Location = New System.Drawing.Point(376, 238)
        Me.lbl16.Name = "lbl16"
        Me.lbl16.Size = New System.Drawing.Size(46, 28)
        Me.lbl16.TabIndex = 19
        Me.lbl16.Text = "分"
        Me.lbl16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl15
        '
        Me.lbl15.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl15.Location = New System.Drawing.Point(376, 203)
        Me.lbl15.Name = "lbl15"
        Me.lbl15.Size = New System.Drawing.Size(46, 28)
        Me.lbl15.TabIndex = 18
        Me.lbl15.Text = "分"
        Me.lbl15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl14
        '
        Me.lbl14.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl14.Location = New System.Drawing.Point(376, 170)
        Me.lbl14.Name = "lbl14"
        Me.lbl14.Size = New System.Drawing.Size(46, 28)
        Me.lbl14.TabIndex = 17
        Me.lbl14.Text = "分"
        Me.lbl14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl13
        '
        Me.lbl13.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl13.Location = New System.Drawing.Point(376, 121)
        Me.lbl13.Name = "lbl13"
        Me.lbl13.Size = New System.Drawing.Size(46, 28)
        Me.lbl13.TabIndex = 16
        Me.lbl13.Text = "kW"
        Me.lbl13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl12
        '
        Me.lbl12.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl12.Location = New System.Drawing.Point(376, 86)
        Me.lbl12.Name = "lbl12"
        Me.lbl12.Size = New System.Drawing.Size(46, 28)
        Me.lbl12.TabIndex = 15
        Me.lbl12.Text = "kW"
        Me.lbl12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtKEIHOUENDMM
        '
        Me.txtKEIHOUENDMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKEIHOUENDMM.Location = New System.Drawing.Point(267, 273)
        Me.txtKEIHOUENDMM.Name = "txtKEIHOUENDMM"
        Me.txtKEIHOUENDMM.Size = New System.Drawing.Size(108, 34)
        Me.txtKEIHOUENDMM.TabIndex = 6
        Me.txtKEIHOUENDMM.Text = "99"
        Me.txtKEIHOUENDMM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGENKAISTOPMM
        '
        Me.txtGENKAISTOPMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtGENKAISTOPMM.Location = New System.Drawing.Point(267, 238)
        Me.txtGENKAISTOPMM.Name = "txtGENKAISTOPMM"
        Me.txtGENKAISTOPMM.Size = New System.Drawing.Size(108, 34)
        Me.txtGENKAISTOPMM.TabIndex = 5
        Me.txtGENKAISTOPMM.Text = "99"
        Me.txtGENKAISTOPMM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtKEIKAIEXEMM
        '
        Me.txtKEIKAIEXEMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKEIKAIEXEMM.Location = New System.Drawing.Point(267, 203)
        Me.txtKEIKAIEXEMM.Name = "txtKEIKAIEXEMM"
        Me.txtKEIKAIEXEMM.Size = New System.Drawing.Size(108, 34)
        Me.txtKEIKAIEXEMM.TabIndex = 4
        Me.txtKEIKAIEXEMM.Text = "99"
        Me.txtKEIKAIEXEMM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCHUUIEXEMM
        '
        Me.txtCHUUIEXEMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCHUUIEXEMM.Location = New System.Drawing.Point(267, 168)
        Me.txtCHUUIEXEMM.Name = "txtCHUUIEXEMM"
        Me.txtCHUUIEXEMM.Size = New System.Drawing.Size(108, 34)
        Me.txtCHUUIEXEMM.TabIndex = 3
        Me.txtCHUUIEXEMM.Text = "99"
        Me.txtCHUUIEXEMM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGENKAIKW
        '
        Me.txtGENKAIKW.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtGENKAIKW.Location = New System.Drawing.Point(267, 119)
        Me.txtGENKAIKW.Name = "txtGENKAIKW"
        Me.txtGENKAIKW.Size = New System.Drawing.Size(108, 34)
        Me.txtGENKAIKW.TabIndex = 2
        Me.txtGENKAIKW.Text = "999999"
        Me.txtGENKAIKW.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtKEIKAIKW
        '
        Me.txtKEIKAIKW.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKEIKAIKW.Location = New System.Drawing.Point(267, 84)
        Me.txtKEIKAIKW.Name = "txtKEIKAIKW"
        Me.txtKEIKAIKW.Size = New System.Drawing.Size(108, 34)
        Me.txtKEIKAIKW.TabIndex = 1
        Me.txtKEIKAIKW.Text = "999999"
        Me.txtKEIKAIKW.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl07
        '
        Me.lbl07.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl07.Location = New System.Drawing.Point(8, 275)
        Me.lbl07.Name = "lbl07"
        Me.lbl07.Size = New System.Drawing.Size(262, 28)
        Me.lbl07.TabIndex = 8
        Me.lbl07.Text = "警報実行 終了時刻"
        Me.lbl07.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl06
        '
        Me.lbl06.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl06.Location = New System.Drawing.Point(8, 240)
        Me.lbl06.Name = "lbl06"
        Me.lbl06.Size = New System.Drawing.Size(264, 28)
        Me.lbl06.TabIndex = 7
        Me.lbl06.Text = "限界停止 開始時刻"
        Me.lbl06.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl05
        '
        Me.lbl05.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl05.Location = New System.Drawing.Point(8, 205)
        Me.lbl05.Name = "lbl05"
        Me.lbl05.Size = New System.Drawing.Size(265, 28)
        Me.lbl05.TabIndex = 6
        Me.lbl05.Text = "警戒実行 開始時刻"
        Me.lbl05.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl04
        '
        Me.lbl04.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl04.Location = New System.Drawing.Point(8, 170)
        Me.lbl04.Name = "lbl04"
        Me.lbl04.Size = New System.Drawing.Size(261, 28)
        Me.lbl04.TabIndex = 5
        Me.lbl04.Text = "注意実行 開始時刻"
        Me.lbl04.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl03
        '
        Me.lbl03.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl03.Location = New System.Drawing.Point(8, 121)
        Me.lbl03.Name = "lbl03"
        Me.lbl03.Size = New System.Drawing.Size(240, 28)
        Me.lbl03.TabIndex = 4
        Me.lbl03.Text = "限界実行目標値"
        Me.lbl03.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl02
        '
        Me.lbl02.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl02.Location = New System.Drawing.Point(8, 86)
        Me.lbl02.Name = "lbl02"
        Me.lbl02.Size = New System.Drawing.Size(240, 28)
        Me.lbl02.TabIndex = 3
        Me.lbl02.Text = "警戒実行目標値"
        Me.lbl02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl01
        '
        Me.lbl01.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl01.Location = New System.Drawing.Point(8, 51)
        Me.lbl01.Name = "lbl01"
        Me.lbl01.Size = New System.Drawing.Size(240, 28)
        Me.lbl01.TabIndex = 2
        Me.lbl01.Text = "注意実行目標値"
        Me.lbl01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl11
        '
        Me.lbl11.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl11.Location = New System.Drawing.Point(376, 49)
        Me.lbl11.Name = "lbl11"
        Me.lbl11.Size = New System.Drawing.Size(46, 28)
        Me.lbl11.TabIndex = 1
        Me.lbl11.Text = "kW"
        Me.lbl11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCHUUIKW
        '
        Me.txtCHUUIKW.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCHUUIKW.Location = New System.Drawing.Point(267, 49)
        Me.txtCHUUIKW.Name = "txtCHUUIKW"
        Me.txtCHUUIKW.Size = New System.Drawing.Size(108, 34)
        Me.txtCHUUIKW.TabIndex = 0
        Me.txtCHUUIKW.Text = "999999"
        Me.txtCHUUIKW.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Navy
        Me.btnCancel.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(8, 327)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(125, 41)
        Me.btnCancel.TabIndex = 8
        Me.btnCancel.Text = "戻る"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.Red
        Me.btnOK.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.White
        Me.btnOK.Location = New System.Drawing.Point(307, 327)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(125, 41)
        Me.btnOK.TabIndex = 7
        Me.btnOK.Text = "登録"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLblMsg})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 370)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(438, 22)
        Me.StatusStrip1.TabIndex = 20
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
        'tmrWaitTimeOut
        '
        '
        'tmrBlink
        '
        '
        'FrmAlarmOptionSet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(438, 392)
        Me.ControlBox = False
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "FrmAlarmOptionSet"
        Me.Text = "警報条件設定"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lbl17 As System.Windows.Forms.Label
    Friend WithEvents lbl16 As System.Windows.Forms.Label
    Friend WithEvents lbl15 As System.Windows.Forms.Label
    Friend WithEvents lbl14 As System.Windows.Forms.Label
    Friend WithEvents lbl13 As System.Windows.Forms.Label
    Friend WithEvents lbl12 As System.Windows.Forms.Label
    Friend WithEvents txtKEIHOUENDMM As System.Windows.Forms.TextBox
    Friend WithEvents txtGENKAISTOPMM As System.Windows.Forms.TextBox
    Friend WithEvents txtKEIKAIEXEMM As System.Windows.Forms.TextBox
    Friend WithEvents txtCHUUIEXEMM As System.Windows.Forms.TextBox
    Friend WithEvents txtGENKAIKW As System.Windows.Forms.TextBox
    Friend WithEvents txtKEIKAIKW As System.Windows.Forms.TextBox
    Friend WithEvents lbl07 As System.Windows.Forms.Label
    Friend WithEvents lbl06 As System.Windows.Forms.Label
    Friend WithEvents lbl05 As System.Windows.Forms.Label
    Friend WithEvents lbl04 As System.Windows.Forms.Label
    Friend WithEvents lbl03 As System.Windows.Forms.Label
    Friend WithEvents lbl02 As System.Windows.Forms.Label
    Friend WithEvents lbl01 As System.Windows.Forms.Label
    Friend WithEvents lbl11 As System.Windows.Forms.Label
    Friend WithEvents txtCHUUIKW As System.Windows.Forms.TextBox
    Friend WithEvents btnGetNewVal As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLblMsg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tmrWaitTimeOut As System.Windows.Forms.Timer
    Friend WithEvents txtBlinkMsg As System.Windows.Forms.TextBox
    Friend WithEvents tmrBlink As System.Windows.Forms.Timer
End Class
