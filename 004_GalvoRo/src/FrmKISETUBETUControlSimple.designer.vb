<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmKISETUBETUControlSimple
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
        Me.cmbCommonCTL = New System.Windows.Forms.ComboBox()
        Me.btnAllSet = New System.Windows.Forms.Button()
        Me.txtBlinkMsg = New System.Windows.Forms.TextBox()
        Me.lblTTl6 = New System.Windows.Forms.Label()
        Me.lblttl05 = New System.Windows.Forms.Label()
        Me.lblTtl04 = New System.Windows.Forms.Label()
        Me.lblTtl01 = New System.Windows.Forms.Label()
        Me.pnl01 = New System.Windows.Forms.Panel()
        Me.cmb14FIRST = New System.Windows.Forms.ComboBox()
        Me.cmb13FIRST = New System.Windows.Forms.ComboBox()
        Me.cmb12FIRST = New System.Windows.Forms.ComboBox()
        Me.cmb14SECND = New System.Windows.Forms.ComboBox()
        Me.cmb13SECND = New System.Windows.Forms.ComboBox()
        Me.cmb12SECND = New System.Windows.Forms.ComboBox()
        Me.cmb11SECND = New System.Windows.Forms.ComboBox()
        Me.cmb11FIRST = New System.Windows.Forms.ComboBox()
        Me.lbl04 = New System.Windows.Forms.Label()
        Me.lbl03 = New System.Windows.Forms.Label()
        Me.lbl02 = New System.Windows.Forms.Label()
        Me.lbl01 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLblMsg = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.tmrOneTime = New System.Windows.Forms.Timer(Me.components)
        Me.tmrBlink = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnCheckALOn = New System.Windows.Forms.Button()
        Me.btnCheckALOff = New System.Windows.Forms.Button()
        Me.CheckedListBox1 = New System.Windows.Forms.CheckedListBox()
        Me.pnlMain.SuspendLayout()
        Me.pnl01.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlMain.Controls.Add(Me.cmbCommonCTL)
        Me.pnlMain.Controls.Add(Me.btnAllSet)
        Me.pnlMain.Controls.Add(Me.txtBlinkMsg)
        Me.pnlMain.Controls.Add(Me.lblTTl6)
        Me.pnlMain.Controls.Add(Me.lblttl05)
        Me.pnlMain.Controls.Add(Me.lblTtl04)
        Me.pnlMain.Controls.Add(Me.lblTtl01)
        Me.pnlMain.Controls.Add(Me.pnl01)
        Me.pnlMain.Location = New System.Drawing.Point(2, 3)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(523, 237)
        Me.pnlMain.TabIndex = 10
        '
        'cmbCommonCTL
        '
        Me.cmbCommonCTL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCommonCTL.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCommonCTL.FormattingEnabled = True
        Me.cmbCommonCTL.Location = New System.Drawing.Point(185, 2)
        Me.cmbCommonCTL.Name = "cmbCommonCTL"
        Me.cmbCommonCTL.Size = New System.Drawing.Size(81, 24)
        Me.cmbCommonCTL.TabIndex = 5
        '
        'btnAllSet
        '
        Me.btnAllSet.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnAllSet.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAllSet.ForeColor = System.Drawing.Color.White
        Me.btnAllSet.Location = New System.Drawing.Point(267, 0)
        Me.btnAllSet.Name = "btnAllSet"
        Me.btnAllSet.Size = New System.Drawing.Size(63, 28)
        Me.btnAllSet.TabIndex = 6
        Me.btnAllSet.Text = "一括"
        Me.btnAllSet.UseVisualStyleBackColor = False
        '
        'txtBlinkMsg
        '
        Me.txtBlinkMsg.BackColor = System.Drawing.Color.Yellow
        Me.txtBlinkMsg.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBlinkMsg.Location = New System.Drawing.Point(9, 105)
        Me.txtBlinkMsg.Name = "txtBlinkMsg"
        Me.txtBlinkMsg.Size = New System.Drawing.Size(501, 23)
        Me.txtBlinkMsg.TabIndex = 10
        Me.txtBlinkMsg.TabStop = False
        Me.txtBlinkMsg.Text = "処理中です、しばらくお待ちください。"
        Me.txtBlinkMsg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtBlinkMsg.Visible = False
        '
        'lblTTl6
        '
        Me.lblTTl6.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTTl6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTTl6.Location = New System.Drawing.Point(291, 15)
        Me.lblTTl6.Name = "lblTTl6"
        Me.lblTTl6.Size = New System.Drawing.Size(216, 20)
        Me.lblTTl6.TabIndex = 34
        Me.lblTTl6.Text = "制御率(%)"
        Me.lblTTl6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblttl05
        '
        Me.lblttl05.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblttl05.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblttl05.Location = New System.Drawing.Point(398, 39)
        Me.lblttl05.Name = "lblttl05"
        Me.lblttl05.Size = New System.Drawing.Size(108, 26)
        Me.lblttl05.TabIndex = 33
        Me.lblttl05.Text = "第二回"
        Me.lblttl05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTtl04
        '
        Me.lblTtl04.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTtl04.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTtl04.Location = New System.Drawing.Point(290, 41)
        Me.lblTtl04.Name = "lblTtl04"
        Me.lblTtl04.Size = New System.Drawing.Size(99, 26)
        Me.lblTtl04.TabIndex = 32
        Me.lblTtl04.Text = "第一回"
        Me.lblTtl04.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTtl01
        '
        Me.lblTtl01.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTtl01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTtl01.Location = New System.Drawing.Point(11, 42)
        Me.lblTtl01.Name = "lblTtl01"
        Me.lblTtl01.Size = New System.Drawing.Size(259, 26)
        Me.lblTtl01.TabIndex = 29
        Me.lblTtl01.Text = "季節帯、時間帯別"
        Me.lblTtl01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnl01
        '
        Me.pnl01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl01.Controls.Add(Me.cmb14FIRST)
        Me.pnl01.Controls.Add(Me.cmb13FIRST)
        Me.pnl01.Controls.Add(Me.cmb12FIRST)
        Me.pnl01.Controls.Add(Me.cmb14SECND)
        Me.pnl01.Controls.Add(Me.cmb13SECND)
        Me.pnl01.Controls.Add(Me.cmb12SECND)
        Me.pnl01.Controls.Add(Me.cmb11SECND)
        Me.pnl01.Controls.Add(Me.cmb11FIRST)
        Me.pnl01.Controls.Add(Me.lbl04)
        Me.pnl01.Controls.Add(Me.lbl03)
        Me.pnl01.Controls.Add(Me.lbl02)
        Me.pnl01.Controls.Add(Me.lbl01)
        Me.pnl01.Location = New System.Drawing.Point(8, 68)
        Me.pnl01.Name = "pnl01"
        Me.pnl01.Size = New System.Drawing.Size(501, 142)
        Me.pnl01.TabIndex = 10
        '
        'cmb14FIRST
        '
        Me.cmb14FIRST.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb14FIRST.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb14FIRST.FormattingEnabled = True
        Me.cmb14FIRST.Location = New System.Drawing.Point(278, 104)
        Me.cmb14FIRST.Name = "cmb14FIRST"
        Me.cmb14FIRST.Size = New System.Drawing.Size(103, 35)
        Me.cmb14FIRST.TabIndex = 17
        '
        'cmb13FIRST
        '
        Me.cmb13FIRST.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb13FIRST.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb13FIRST.FormattingEnabled = True
        Me.cmb13FIRST.Location = New System.Drawing.Point(278, 70)
        Me.cmb13FIRST.Name = "cmb13FIRST"
        Me.cmb13FIRST.Size = New System.Drawing.Size(103, 35)
        Me.cmb13FIRST.TabIndex = 15
        '
        'cmb12FIRST
        '
        Me.cmb12FIRST.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb12FIRST.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb12FIRST.FormattingEnabled = True
        Me.cmb12FIRST.Location = New System.Drawing.Point(278, 36)
        Me.cmb12FIRST.Name = "cmb12FIRST"
        Me.cmb12FIRST.Size = New System.Drawing.Size(103, 35)
        Me.cmb12FIRST.TabIndex = 13
        '
        'cmb14SECND
        '
        Me.cmb14SECND.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb14SECND.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb14SECND.FormattingEnabled = True
        Me.cmb14SECND.Location = New System.Drawing.Point(387, 104)
        Me.cmb14SECND.Name = "cmb14SECND"
        Me.cmb14SECND.Size = New System.Drawing.Size(103, 35)
        Me.cmb14SECND.TabIndex = 18
        '
        'cmb13SECND
        '
        Me.cmb13SECND.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb13SECND.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb13SECND.FormattingEnabled = True
        Me.cmb13SECND.Location = New System.Drawing.Point(387, 70)
        Me.cmb13SECND.Name = "cmb13SECND"
        Me.cmb13SECND.Size = New System.Drawing.Size(103, 35)
        Me.cmb13SECND.TabIndex = 16
        '
        'cmb12SECND
        '
        Me.cmb12SECND.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb12SECND.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb12SECND.FormattingEnabled = True
        Me.cmb12SECND.Location = New System.Drawing.Point(387, 36)
        Me.cmb12SECND.Name = "cmb12SECND"
        Me.cmb12SECND.Size = New System.Drawing.Size(103, 35)
        Me.cmb12SECND.TabIndex = 14
        '
        'cmb11SECND
        '
        Me.cmb11SECND.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb11SECND.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb11SECND.FormattingEnabled = True
        Me.cmb11SECND.Location = New System.Drawing.Point(387, 2)
        Me.cmb11SECND.Name = "cmb11SECND"
        Me.cmb11SECND.Size = New System.Drawing.Size(103, 35)
        Me.cmb11SECND.TabIndex = 12
        '
        'cmb11FIRST
        '
        Me.cmb11FIRST.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb11FIRST.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb11FIRST.FormattingEnabled = True
        Me.cmb11FIRST.Location = New System.Drawing.Point(278, 2)
        Me.cmb11FIRST.Name = "cmb11FIRST"
        Me.cmb11FIRST.Size = New System.Drawing.Size(103, 35)
        Me.cmb11FIRST.TabIndex = 11
        '
        'lbl04
        '
        Me.lbl04.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl04.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl04.Location = New System.Drawing.Point(9, 109)
        Me.lbl04.Name = "lbl04"
        Me.lbl04.Size = New System.Drawing.Size(250, 26)
        Me.lbl04.TabIndex = 3
        Me.lbl04.Text = "共通季節 第四時間帯"
        '
        'lbl03
        '
        Me.lbl03.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl03.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl03.Location = New System.Drawing.Point(9, 75)
        Me.lbl03.Name = "lbl03"
        Me.lbl03.Size = New System.Drawing.Size(250, 26)
        Me.lbl03.TabIndex = 2
        Me.lbl03.Text = "共通季節 第三時間帯"
        '
        'lbl02
        '
        Me.lbl02.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl02.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl02.Location = New System.Drawing.Point(9, 41)
        Me.lbl02.Name = "lbl02"
        Me.lbl02.Size = New System.Drawing.Size(250, 26)
        Me.lbl02.TabIndex = 1
        Me.lbl02.Text = "共通季節 第二時間帯"
        '
        'lbl01
        '
        Me.lbl01.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl01.Location = New System.Drawing.Point(9, 7)
        Me.lbl01.Name = "lbl01"
        Me.lbl01.Size = New System.Drawing.Size(250, 26)
        Me.lbl01.TabIndex = 0
        Me.lbl01.Text = "共通季節 第一時間帯"
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Navy
        Me.btnCancel.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(2, 241)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(94, 37)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "戻る"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.Red
        Me.btnOK.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.White
        Me.btnOK.Location = New System.Drawing.Point(415, 241)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(110, 37)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "登録"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLblMsg})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 278)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(735, 22)
        Me.StatusStrip1.TabIndex = 33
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
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTitle.Location = New System.Drawing.Point(160, 245)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(213, 26)
        Me.lblTitle.TabIndex = 36
        Me.lblTitle.Text = "(全CH共通)"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTitle.Visible = False
        '
        'tmrOneTime
        '
        '
        'tmrBlink
        '
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.btnCheckALOn)
        Me.Panel1.Controls.Add(Me.btnCheckALOff)
        Me.Panel1.Controls.Add(Me.CheckedListBox1)
        Me.Panel1.Location = New System.Drawing.Point(528, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(206, 237)
        Me.Panel1.TabIndex = 10
        '
        'btnCheckALOn
        '
        Me.btnCheckALOn.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnCheckALOn.ForeColor = System.Drawing.Color.White
        Me.btnCheckALOn.Location = New System.Drawing.Point(102, 1)
        Me.btnCheckALOn.Name = "btnCheckALOn"
        Me.btnCheckALOn.Size = New System.Drawing.Size(98, 27)
        Me.btnCheckALOn.TabIndex = 4
        Me.btnCheckALOn.Text = "全てチェックOn"
        Me.btnCheckALOn.UseVisualStyleBackColor = False
        '
        'btnCheckALOff
        '
        Me.btnCheckALOff.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnCheckALOff.ForeColor = System.Drawing.Color.White
        Me.btnCheckALOff.Location = New System.Drawing.Point(-1, 2)
        Me.btnCheckALOff.Name = "btnCheckALOff"
        Me.btnCheckALOff.Size = New System.Drawing.Size(98, 27)
        Me.btnCheckALOff.TabIndex = 3
        Me.btnCheckALOff.Text = "全てチェックOff"
        Me.btnCheckALOff.UseVisualStyleBackColor = False
        '
        'CheckedListBox1
        '
        Me.CheckedListBox1.FormattingEnabled = True
        Me.CheckedListBox1.HorizontalScrollbar = True
        Me.CheckedListBox1.Location = New System.Drawing.Point(1, 31)
        Me.CheckedListBox1.Name = "CheckedListBox1"
        Me.CheckedListBox1.Size = New System.Drawing.Size(198, 200)
        Me.CheckedListBox1.TabIndex = 2
        '
        'FrmKISETUBETUControlSimple
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Green
        Me.ClientSize = New System.Drawing.Size(735, 300)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "FrmKISETUBETUControlSimple"
        Me.Text = "季節別制御設定／通常御設設定(簡易版)"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.pnl01.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents lblTTl6 As System.Windows.Forms.Label
    Friend WithEvents lblttl05 As System.Windows.Forms.Label
    Friend WithEvents lblTtl04 As System.Windows.Forms.Label
    Friend WithEvents lblTtl01 As System.Windows.Forms.Label
    Friend WithEvents pnl01 As System.Windows.Forms.Panel
    Friend WithEvents cmb14FIRST As System.Windows.Forms.ComboBox
    Friend WithEvents cmb13FIRST As System.Windows.Forms.ComboBox
    Friend WithEvents cmb12FIRST As System.Windows.Forms.ComboBox
    Friend WithEvents cmb14SECND As System.Windows.Forms.ComboBox
    Friend WithEvents cmb13SECND As System.Windows.Forms.ComboBox
    Friend WithEvents cmb12SECND As System.Windows.Forms.ComboBox
    Friend WithEvents cmb11SECND As System.Windows.Forms.ComboBox
    Friend WithEvents cmb11FIRST As System.Windows.Forms.ComboBox
    Friend WithEvents lbl04 As System.Windows.Forms.Label
    Friend WithEvents lbl03 As System.Windows.Forms.Label
    Friend WithEvents lbl02 As System.Windows.Forms.Label
    Friend WithEvents lbl01 As System.Windows.Forms.Label
    Friend WithEvents txtBlinkMsg As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLblMsg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents tmrOneTime As System.Windows.Forms.Timer
    Friend WithEvents tmrBlink As System.Windows.Forms.Timer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnCheckALOn As System.Windows.Forms.Button
    Friend WithEvents btnCheckALOff As System.Windows.Forms.Button
    Friend WithEvents CheckedListBox1 As System.Windows.Forms.CheckedListBox
    Friend WithEvents cmbCommonCTL As System.Windows.Forms.ComboBox
    Friend WithEvents btnAllSet As System.Windows.Forms.Button
End Class
