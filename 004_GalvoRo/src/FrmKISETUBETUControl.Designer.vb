<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmKISETUBETUControl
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
        Me.components = New System.ComponentModel.Container
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.cmbCommonCTL = New System.Windows.Forms.ComboBox
        Me.btnAllSet = New System.Windows.Forms.Button
        Me.txtBlinkMsg = New System.Windows.Forms.TextBox
        Me.btnGetNewVal = New System.Windows.Forms.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.cmb44FIRST = New System.Windows.Forms.ComboBox
        Me.cmb43FIRST = New System.Windows.Forms.ComboBox
        Me.cmb42FIRST = New System.Windows.Forms.ComboBox
        Me.cmb44SECND = New System.Windows.Forms.ComboBox
        Me.cmb43SECND = New System.Windows.Forms.ComboBox
        Me.cmb42SECND = New System.Windows.Forms.ComboBox
        Me.cmb41SECND = New System.Windows.Forms.ComboBox
        Me.cmb41FIRST = New System.Windows.Forms.ComboBox
        Me.lbl16 = New System.Windows.Forms.Label
        Me.lbl15 = New System.Windows.Forms.Label
        Me.lbl14 = New System.Windows.Forms.Label
        Me.lbl13 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.cmb34FIRST = New System.Windows.Forms.ComboBox
        Me.cmb33FIRST = New System.Windows.Forms.ComboBox
        Me.cmb32FIRST = New System.Windows.Forms.ComboBox
        Me.cmb34SECND = New System.Windows.Forms.ComboBox
        Me.cmb33SECND = New System.Windows.Forms.ComboBox
        Me.cmb32SECND = New System.Windows.Forms.ComboBox
        Me.cmb31SECND = New System.Windows.Forms.ComboBox
        Me.cmb31FIRST = New System.Windows.Forms.ComboBox
        Me.lbl12 = New System.Windows.Forms.Label
        Me.lbl11 = New System.Windows.Forms.Label
        Me.lbl10 = New System.Windows.Forms.Label
        Me.lbl09 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cmb24FIRST = New System.Windows.Forms.ComboBox
        Me.cmb23FIRST = New System.Windows.Forms.ComboBox
        Me.cmb22FIRST = New System.Windows.Forms.ComboBox
        Me.cmb24SECND = New System.Windows.Forms.ComboBox
        Me.cmb23SECND = New System.Windows.Forms.ComboBox
        Me.cmb22SECND = New System.Windows.Forms.ComboBox
        Me.cmb21SECND = New System.Windows.Forms.ComboBox
        Me.cmb21FIRST = New System.Windows.Forms.ComboBox
        Me.lbl08 = New System.Windows.Forms.Label
        Me.lbl07 = New System.Windows.Forms.Label
        Me.lbl06 = New System.Windows.Forms.Label
        Me.lbl05 = New System.Windows.Forms.Label
        Me.lblTTl6 = New System.Windows.Forms.Label
        Me.lblttl05 = New System.Windows.Forms.Label
        Me.lblTtl04 = New System.Windows.Forms.Label
        Me.lblTtl01 = New System.Windows.Forms.Label
        Me.pnl01 = New System.Windows.Forms.Panel
        Me.cmb14FIRST = New System.Windows.Forms.ComboBox
        Me.cmb13FIRST = New System.Windows.Forms.ComboBox
        Me.cmb12FIRST = New System.Windows.Forms.ComboBox
        Me.cmb14SECND = New System.Windows.Forms.ComboBox
        Me.cmb13SECND = New System.Windows.Forms.ComboBox
        Me.cmb12SECND = New System.Windows.Forms.ComboBox
        Me.cmb11SECND = New System.Windows.Forms.ComboBox
        Me.cmb11FIRST = New System.Windows.Forms.ComboBox
        Me.lbl04 = New System.Windows.Forms.Label
        Me.lbl03 = New System.Windows.Forms.Label
        Me.lbl02 = New System.Windows.Forms.Label
        Me.lbl01 = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.cmbCHNO = New System.Windows.Forms.ComboBox
        Me.lblCHNO = New System.Windows.Forms.Label
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLblMsg = New System.Windows.Forms.ToolStripStatusLabel
        Me.tmrOneTime = New System.Windows.Forms.Timer(Me.components)
        Me.tmrBlink = New System.Windows.Forms.Timer(Me.components)
        Me.tmrWaitTimeOut = New System.Windows.Forms.Timer(Me.components)
        Me.pnlMain.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnl01.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlMain.Controls.Add(Me.cmbCommonCTL)
        Me.pnlMain.Controls.Add(Me.btnAllSet)
        Me.pnlMain.Controls.Add(Me.txtBlinkMsg)
        Me.pnlMain.Controls.Add(Me.btnGetNewVal)
        Me.pnlMain.Controls.Add(Me.Panel3)
        Me.pnlMain.Controls.Add(Me.Panel2)
        Me.pnlMain.Controls.Add(Me.Panel1)
        Me.pnlMain.Controls.Add(Me.lblTTl6)
        Me.pnlMain.Controls.Add(Me.lblttl05)
        Me.pnlMain.Controls.Add(Me.lblTtl04)
        Me.pnlMain.Controls.Add(Me.lblTtl01)
        Me.pnlMain.Controls.Add(Me.pnl01)
        Me.pnlMain.Location = New System.Drawing.Point(0, &H2)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(523, 646)
        Me.pnlMain.TabIndex = &HA
        '
        'cmbCommonCTL
        '
        Me.cmbCommonCTL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCommonCTL.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCommonCTL.FormattingEnabled = True
        Me.cmbCommonCTL.Location = New System.Drawing.Point(170, 4)
        Me.cmbCommonCTL.Name = "cmbCommonCTL"
        Me.cmbCommonCTL.Size = New System.Drawing.Size(101, 24)
        Me.cmbCommonCTL.TabIndex = 4
        '
        'btnAllSet
        '
        Me.btnAllSet.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnAllSet.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAllSet.ForeColor = System.Drawing.Color.White
        Me.btnAllSet.Location = New System.Drawing.Point(272, &H2)
        Me.btnAllSet.Name = "btnAllSet"
        Me.btnAllSet.Size = New System.Drawing.Size(83, 28)
        Me.btnAllSet.TabIndex = 5
        Me.btnAllSet.Text = "一括"
        Me.btnAllSet.UseVisualStyleBackColor = False
        '
        'txtBlinkMsg
        '
        Me.txtBlinkMsg.BackColor = System.Drawing.Color.Yellow
        Me.txtBlinkMsg.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBlinkMsg.Location = New System.Drawing.Point(9, 310)
        Me.txtBlinkMsg.Name = "txtBlinkMsg"
        Me.txtBlinkMsg.Size = New System.Drawing.Size(501, 23)
        Me.txtBlinkMsg.TabIndex = 10
        Me.txtBlinkMsg.TabStop = False
        Me.txtBlinkMsg.Text = "処理中です、しばらくお待ちください。"
        Me.txtBlinkMsg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtBlinkMsg.Visible = False
        '
        'btnGetNewVal
        '
        Me.btnGetNewVal.BackColor = System.Drawing.Color.Olive
        Me.btnGetNewVal.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnGetNewVal.ForeColor = System.Drawing.Color.White
        Me.btnGetNewVal.Location = New System.Drawing.Point(7, &H1)
        Me.btnGetNewVal.Name = "btnGetNewVal"
        Me.btnGetNewVal.Size = New System.Drawing.Size(161, 31)
        Me.btnGetNewVal.TabIndex = 3
        Me.btnGetNewVal.Text = "現在値取得"
        Me.btnGetNewVal.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.cmb44FIRST)
        Me.Panel3.Controls.Add(Me.cmb43FIRST)
        Me.Panel3.Controls.Add(Me.cmb42FIRST)
        Me.Panel3.Controls.Add(Me.cmb44SECND)
        Me.Panel3.Controls.Add(Me.cmb43SECND)
        Me.Panel3.Controls.Add(Me.cmb42SECND)
        Me.Panel3.Controls.Add(Me.cmb41SECND)
        Me.Panel3.Controls.Add(Me.cmb41FIRST)
        Me.Panel3.Controls.Add(Me.lbl16)
        Me.Panel3.Controls.Add(Me.lbl15)
        Me.Panel3.Controls.Add(Me.lbl14)
        Me.Panel3.Controls.Add(Me.lbl13)
        Me.Panel3.Location = New System.Drawing.Point(8, &H1F1)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(501, 142)
        Me.Panel3.TabIndex = &H25
        '
        'cmb44FIRST
        '
        Me.cmb44FIRST.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb44FIRST.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb44FIRST.FormattingEnabled = True
        Me.cmb44FIRST.Location = New System.Drawing.Point(278, &H68)
        Me.cmb44FIRST.Name = "cmb44FIRST"
        Me.cmb44FIRST.Size = New System.Drawing.Size(103, 35)
        Me.cmb44FIRST.TabIndex = &H29
        '
        'cmb43FIRST
        '
        Me.cmb43FIRST.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb43FIRST.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb43FIRST.FormattingEnabled = True
        Me.cmb43FIRST.Location = New System.Drawing.Point(278, &H46)
        Me.cmb43FIRST.Name = "cmb43FIRST"
        Me.cmb43FIRST.Size = New System.Drawing.Size(103, 35)
        Me.cmb43FIRST.TabIndex = &H27
        '
        'cmb42FIRST
        '
        Me.cmb42FIRST.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb42FIRST.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb42FIRST.FormattingEnabled = True
        Me.cmb42FIRST.Location = New System.Drawing.Point(278, &H24)
        Me.cmb42FIRST.Name = "cmb42FIRST"
        Me.cmb42FIRST.Size = New System.Drawing.Size(103, 35)
        Me.cmb42FIRST.TabIndex = &H25
        '
        'cmb44SECND
        '
        Me.cmb44SECND.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb44SECND.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb44SECND.FormattingEnabled = True
        Me.cmb44SECND.Location = New System.Drawing.Point(387, &H68)
        Me.cmb44SECND.Name = "cmb44SECND"
        Me.cmb44SECND.Size = New System.Drawing.Size(103, 35)
        Me.cmb44SECND.TabIndex = &H2A
        '
        'cmb43SECND
        '
        Me.cmb43SECND.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb43SECND.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb43SECND.FormattingEnabled = True
        Me.cmb43SECND.Location = New System.Drawing.Point(387, &H46)
        Me.cmb43SECND.Name = "cmb43SECND"
        Me.cmb43SECND.Size = New System.Drawing.Size(103, 35)
        Me.cmb43SECND.TabIndex = &H28
        '
        'cmb42SECND
        '
        Me.cmb42SECND.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb42SECND.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb42SECND.FormattingEnabled = True
        Me.cmb42SECND.Location = New System.Drawing.Point(387, &H24)
        Me.cmb42SECND.Name = "cmb42SECND"
        Me.cmb42SECND.Size = New System.Drawing.Size(103, 35)
        Me.cmb42SECND.TabIndex = &H26
        '
        'cmb41SECND
        '
        Me.cmb41SECND.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb41SECND.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb41SECND.FormattingEnabled = True
        Me.cmb41SECND.Location = New System.Drawing.Point(387, &H2)
        Me.cmb41SECND.Name = "cmb41SECND"
        Me.cmb41SECND.Size = New System.Drawing.Size(103, 35)
        Me.cmb41SECND.TabIndex = &H24
        '
        'cmb41FIRST
        '
        Me.cmb41FIRST.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb41FIRST.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb41FIRST.FormattingEnabled = True
        Me.cmb41FIRST.Location = New System.Drawing.Point(278, &H2)
        Me.cmb41FIRST.Name = "cmb41FIRST"
        Me.cmb41FIRST.Size = New System.Drawing.Size(103, 35)
        Me.cmb41FIRST.TabIndex = &H23
        '
        'lbl16
        '
        Me.lbl16.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl16.Location = New System.Drawing.Point(9, &H6D)
        Me.lbl16.Name = "lbl16"
        Me.lbl16.Size = New System.Drawing.Size(267, 26)
        Me.lbl16.TabIndex = 3
        Me.lbl16.Text = "第四季節 第四時間帯"
        '
        'lbl15
        '
        Me.lbl15.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl15.Location = New System.Drawing.Point(9, &H4B)
        Me.lbl15.Name = "lbl15"
        Me.lbl15.Size = New System.Drawing.Size(266, 26)
        Me.lbl15.TabIndex = 2
        Me.lbl15.Text = "第四季節 第三時間帯"
        '
        'lbl14
        '
        Me.lbl14.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl14.Location = New System.Drawing.Point(9, &H29)
        Me.lbl14.Name = "lbl14"
        Me.lbl14.Size = New System.Drawing.Size(267, 26)
        Me.lbl14.TabIndex = 1
        Me.lbl14.Text = "第四季節 第二時間帯"
        '
        'lbl13
        '
        Me.lbl13.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl13.Location = New System.Drawing.Point(9, &H7)
        Me.lbl13.Name = "lbl13"
        Me.lbl13.Size = New System.Drawing.Size(266, 26)
        Me.lbl13.TabIndex = 0
        Me.lbl13.Text = "第四季節 第一時間帯"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.cmb34FIRST)
        Me.Panel2.Controls.Add(Me.cmb33FIRST)
        Me.Panel2.Controls.Add(Me.cmb32FIRST)
        Me.Panel2.Controls.Add(Me.cmb34SECND)
        Me.Panel2.Controls.Add(Me.cmb33SECND)
        Me.Panel2.Controls.Add(Me.cmb32SECND)
        Me.Panel2.Controls.Add(Me.cmb31SECND)
        Me.Panel2.Controls.Add(Me.cmb31FIRST)
        Me.Panel2.Controls.Add(Me.lbl12)
        Me.Panel2.Controls.Add(Me.lbl11)
        Me.Panel2.Controls.Add(Me.lbl10)
        Me.Panel2.Controls.Add(Me.lbl09)
        Me.Panel2.Location = New System.Drawing.Point(8, &H162)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(501, 142)
        Me.Panel2.TabIndex = &H24
        '
        'cmb34FIRST
        '
        Me.cmb34FIRST.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb34FIRST.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb34FIRST.FormattingEnabled = True
        Me.cmb34FIRST.Location = New System.Drawing.Point(278, &H68)
        Me.cmb34FIRST.Name = "cmb34FIRST"
        Me.cmb34FIRST.Size = New System.Drawing.Size(103, 35)
        Me.cmb34FIRST.TabIndex = 33
        '
        'cmb33FIRST
        '
        Me.cmb33FIRST.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb33FIRST.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb33FIRST.FormattingEnabled = True
        Me.cmb33FIRST.Location = New System.Drawing.Point(278, &H46)
        Me.cmb33FIRST.Name = "cmb33FIRST"
        Me.cmb33FIRST.Size = New System.Drawing.Size(103, 35)
        Me.cmb33FIRST.TabIndex = 31
        '
        'cmb32FIRST
        '
        Me.cmb32FIRST.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb32FIRST.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb32FIRST.FormattingEnabled = True
        Me.cmb32FIRST.Location = New System.Drawing.Point(278, &H24)
        Me.cmb32FIRST.Name = "cmb32FIRST"
        Me.cmb32FIRST.Size = New System.Drawing.Size(103, 35)
        Me.cmb32FIRST.TabIndex = 29
        '
        'cmb34SECND
        '
        Me.cmb34SECND.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb34SECND.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb34SECND.FormattingEnabled = True
        Me.cmb34SECND.Location = New System.Drawing.Point(387, &H68)
        Me.cmb34SECND.Name = "cmb34SECND"
        Me.cmb34SECND.Size = New System.Drawing.Size(103, 35)
        Me.cmb34SECND.TabIndex = &H22
        '
        'cmb33SECND
        '
        Me.cmb33SECND.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb33SECND.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb33SECND.FormattingEnabled = True
        Me.cmb33SECND.Location = New System.Drawing.Point(387, &H46)
        Me.cmb33SECND.Name = "cmb33SECND"
        Me.cmb33SECND.Size = New System.Drawing.Size(103, 35)
        Me.cmb33SECND.TabIndex = &H20
        '
        'cmb32SECND
        '
        Me.cmb32SECND.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb32SECND.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb32SECND.FormattingEnabled = True
        Me.cmb32SECND.Location = New System.Drawing.Point(387, &H24)
        Me.cmb32SECND.Name = "cmb32SECND"
        Me.cmb32SECND.Size = New System.Drawing.Size(103, 35)
        Me.cmb32SECND.TabIndex = 30
        '
        'cmb31SECND
        '
        Me.cmb31SECND.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb31SECND.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb31SECND.FormattingEnabled = True
        Me.cmb31SECND.Location = New System.Drawing.Point(387, &H2)
        Me.cmb31SECND.Name = "cmb31SECND"
        Me.cmb31SECND.Size = New System.Drawing.Size(103, 35)
        Me.cmb31SECND.TabIndex = 28
        '
        'cmb31FIRST
        '
        Me.cmb31FIRST.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb31FIRST.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb31FIRST.FormattingEnabled = True
        Me.cmb31FIRST.Location = New System.Drawing.Point(278, &H2)
        Me.cmb31FIRST.Name = "cmb31FIRST"
        Me.cmb31FIRST.Size = New System.Drawing.Size(103, 35)
        Me.cmb31FIRST.TabIndex = 27
        '
        'lbl12
        '
        Me.lbl12.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl12.Location = New System.Drawing.Point(9, &H6D)
        Me.lbl12.Name = "lbl12"
        Me.lbl12.Size = New System.Drawing.Size(266, 26)
        Me.lbl12.TabIndex = 3
        Me.lbl12.Text = "第三季節 第四時間帯"
        '
        'lbl11
        '
        Me.lbl11.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl11.Location = New System.Drawing.Point(9, &H4B)
        Me.lbl11.Name = "lbl11"
        Me.lbl11.Size = New System.Drawing.Size(267, 26)
        Me.lbl11.TabIndex = 2
        Me.lbl11.Text = "第三季節 第三時間帯"
        '
        'lbl10
        '
        Me.lbl10.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl10.Location = New System.Drawing.Point(9, &H29)
        Me.lbl10.Name = "lbl10"
        Me.lbl10.Size = New System.Drawing.Size(266, 26)
        Me.lbl10.TabIndex = 1
        Me.lbl10.Text = "第三季節 第二時間帯"
        '
        'lbl09
        '
        Me.lbl09.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl09.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl09.Location = New System.Drawing.Point(9, &H7)
        Me.lbl09.Name = "lbl09"
        Me.lbl09.Size = New System.Drawing.Size(266, 26)
        Me.lbl09.TabIndex = 0
        Me.lbl09.Text = "第三季節 第一時間帯"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.cmb24FIRST)
        Me.Panel1.Controls.Add(Me.cmb23FIRST)
        Me.Panel1.Controls.Add(Me.cmb22FIRST)
        Me.Panel1.Controls.Add(Me.cmb24SECND)
        Me.Panel1.Controls.Add(Me.cmb23SECND)
        Me.Panel1.Controls.Add(Me.cmb22SECND)
        Me.Panel1.Controls.Add(Me.cmb21SECND)
        Me.Panel1.Controls.Add(Me.cmb21FIRST)
        Me.Panel1.Controls.Add(Me.lbl08)
        Me.Panel1.Controls.Add(Me.lbl07)
        Me.Panel1.Controls.Add(Me.lbl06)
        Me.Panel1.Controls.Add(Me.lbl05)
        Me.Panel1.Location = New System.Drawing.Point(8, &HD3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(501, 142)
        Me.Panel1.TabIndex = &H23
        '
        'cmb24FIRST
        '
        Me.cmb24FIRST.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb24FIRST.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb24FIRST.FormattingEnabled = True
        Me.cmb24FIRST.Location = New System.Drawing.Point(278, &H68)
        Me.cmb24FIRST.Name = "cmb24FIRST"
        Me.cmb24FIRST.Size = New System.Drawing.Size(103, 35)
        Me.cmb24FIRST.TabIndex = 25
        '
        'cmb23FIRST
        '
        Me.cmb23FIRST.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb23FIRST.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb23FIRST.FormattingEnabled = True
        Me.cmb23FIRST.Location = New System.Drawing.Point(278, &H46)
        Me.cmb23FIRST.Name = "cmb23FIRST"
        Me.cmb23FIRST.Size = New System.Drawing.Size(103, 35)
        Me.cmb23FIRST.TabIndex = &H17
        '
        'cmb22FIRST
        '
        Me.cmb22FIRST.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb22FIRST.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb22FIRST.FormattingEnabled = True
        Me.cmb22FIRST.Location = New System.Drawing.Point(278, &H24)
        Me.cmb22FIRST.Name = "cmb22FIRST"
        Me.cmb22FIRST.Size = New System.Drawing.Size(103, 35)
        Me.cmb22FIRST.TabIndex = &H15
        '
        'cmb24SECND
        '
        Me.cmb24SECND.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb24SECND.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb24SECND.FormattingEnabled = True
        Me.cmb24SECND.Location = New System.Drawing.Point(387, &H68)
        Me.cmb24SECND.Name = "cmb24SECND"
        Me.cmb24SECND.Size = New System.Drawing.Size(103, 35)
        Me.cmb24SECND.TabIndex = 26
        '
        'cmb23SECND
        '
        Me.cmb23SECND.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb23SECND.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb23SECND.FormattingEnabled = True
        Me.cmb23SECND.Location = New System.Drawing.Point(387, &H46)
        Me.cmb23SECND.Name = "cmb23SECND"
        Me.cmb23SECND.Size = New System.Drawing.Size(103, 35)
        Me.cmb23SECND.TabIndex = &H18
        '
        'cmb22SECND
        '
        Me.cmb22SECND.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb22SECND.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb22SECND.FormattingEnabled = True
        Me.cmb22SECND.Location = New System.Drawing.Point(387, &H24)
        Me.cmb22SECND.Name = "cmb22SECND"
        Me.cmb22SECND.Size = New System.Drawing.Size(103, 35)
        Me.cmb22SECND.TabIndex = 22
        '
        'cmb21SECND
        '
        Me.cmb21SECND.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb21SECND.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb21SECND.FormattingEnabled = True
        Me.cmb21SECND.Location = New System.Drawing.Point(387, &H2)
        Me.cmb21SECND.Name = "cmb21SECND"
        Me.cmb21SECND.Size = New System.Drawing.Size(103, 35)
        Me.cmb21SECND.TabIndex = &H14
        '
        'cmb21FIRST
        '
        Me.cmb21FIRST.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb21FIRST.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb21FIRST.FormattingEnabled = True
        Me.cmb21FIRST.Location = New System.Drawing.Point(278, &H2)
        Me.cmb21FIRST.Name = "cmb21FIRST"
        Me.cmb21FIRST.Size = New System.Drawing.Size(103, 35)
        Me.cmb21FIRST.TabIndex = &H13
        '
        'lbl08
        '
        Me.lbl08.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl08.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl08.Location = New System.Drawing.Point(9, &H6D)
        Me.lbl08.Name = "lbl08"
        Me.lbl08.Size = New System.Drawing.Size(266, 26)
        Me.lbl08.TabIndex = 3
        Me.lbl08.Text = "第二季節 第四時間帯"
        '
        'lbl07
        '
        Me.lbl07.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl07.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl07.Location = New System.Drawing.Point(9, &H4B)
        Me.lbl07.Name = "lbl07"
        Me.lbl07.Size = New System.Drawing.Size(267, 26)
        Me.lbl07.TabIndex = 2
        Me.lbl07.Text = "第二季節 第三時間帯"
        '
        'lbl06
        '
        Me.lbl06.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl06.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl06.Location = New System.Drawing.Point(9, &H29)
        Me.lbl06.Name = "lbl06"
        Me.lbl06.Size = New System.Drawing.Size(266, 26)
        Me.lbl06.TabIndex = 1
        Me.lbl06.Text = "第二季節 第二時間帯"
        '
        'lbl05
        '
        Me.lbl05.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl05.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl05.Location = New System.Drawing.Point(9, &H7)
        Me.lbl05.Name = "lbl05"
        Me.lbl05.Size = New System.Drawing.Size(267, 26)
        Me.lbl05.TabIndex = 0
        Me.lbl05.Text = "第二季節 第一時間帯"
        '
        'lblTTl6
        '
        Me.lblTTl6.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTTl6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTTl6.Location = New System.Drawing.Point(324, &H1A)
        Me.lblTTl6.Name = "lblTTl6"
        Me.lblTTl6.Size = New System.Drawing.Size(180, 20)
        Me.lblTTl6.TabIndex = &H22
        Me.lblTTl6.Text = "制御率(%)"
        Me.lblTTl6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblttl05
        '
        Me.lblttl05.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblttl05.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblttl05.Location = New System.Drawing.Point(399, &H29)
        Me.lblttl05.Name = "lblttl05"
        Me.lblttl05.Size = New System.Drawing.Size(107, 26)
        Me.lblttl05.TabIndex = &H21
        Me.lblttl05.Text = "第二回"
        Me.lblttl05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTtl04
        '
        Me.lblTtl04.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTtl04.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTtl04.Location = New System.Drawing.Point(290, &H2B)
        Me.lblTtl04.Name = "lblTtl04"
        Me.lblTtl04.Size = New System.Drawing.Size(100, 26)
        Me.lblTtl04.TabIndex = &H20
        Me.lblTtl04.Text = "第一回"
        Me.lblTtl04.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTtl01
        '
        Me.lblTtl01.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTtl01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTtl01.Location = New System.Drawing.Point(26, &H2A)
        Me.lblTtl01.Name = "lblTtl01"
        Me.lblTtl01.Size = New System.Drawing.Size(248, 26)
        Me.lblTtl01.TabIndex = 29
        Me.lblTtl01.Text = "季節帯、時間帯別"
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
        Me.pnl01.Location = New System.Drawing.Point(8, &H44)
        Me.pnl01.Name = "pnl01"
        Me.pnl01.Size = New System.Drawing.Size(501, 142)
        Me.pnl01.TabIndex = 10
        '
        'cmb14FIRST
        '
        Me.cmb14FIRST.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb14FIRST.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb14FIRST.FormattingEnabled = True
        Me.cmb14FIRST.Location = New System.Drawing.Point(278, &H68)
        Me.cmb14FIRST.Name = "cmb14FIRST"
        Me.cmb14FIRST.Size = New System.Drawing.Size(103, 35)
        Me.cmb14FIRST.TabIndex = 17
        '
        'cmb13FIRST
        '
        Me.cmb13FIRST.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb13FIRST.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb13FIRST.FormattingEnabled = True
        Me.cmb13FIRST.Location = New System.Drawing.Point(278, &H46)
        Me.cmb13FIRST.Name = "cmb13FIRST"
        Me.cmb13FIRST.Size = New System.Drawing.Size(103, 35)
        Me.cmb13FIRST.TabIndex = 15
        '
        'cmb12FIRST
        '
        Me.cmb12FIRST.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb12FIRST.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb12FIRST.FormattingEnabled = True
        Me.cmb12FIRST.Location = New System.Drawing.Point(278, &H24)
        Me.cmb12FIRST.Name = "cmb12FIRST"
        Me.cmb12FIRST.Size = New System.Drawing.Size(103, 35)
        Me.cmb12FIRST.TabIndex = 13
        '
        'cmb14SECND
        '
        Me.cmb14SECND.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb14SECND.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb14SECND.FormattingEnabled = True
        Me.cmb14SECND.Location = New System.Drawing.Point(387, &H68)
        Me.cmb14SECND.Name = "cmb14SECND"
        Me.cmb14SECND.Size = New System.Drawing.Size(103, 35)
        Me.cmb14SECND.TabIndex = 18
        '
        'cmb13SECND
        '
        Me.cmb13SECND.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb13SECND.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb13SECND.FormattingEnabled = True
        Me.cmb13SECND.Location = New System.Drawing.Point(387, &H46)
        Me.cmb13SECND.Name = "cmb13SECND"
        Me.cmb13SECND.Size = New System.Drawing.Size(103, 35)
        Me.cmb13SECND.TabIndex = 16
        '
        'cmb12SECND
        '
        Me.cmb12SECND.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb12SECND.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb12SECND.FormattingEnabled = True
        Me.cmb12SECND.Location = New System.Drawing.Point(387, &H24)
        Me.cmb12SECND.Name = "cmb12SECND"
        Me.cmb12SECND.Size = New System.Drawing.Size(103, 35)
        Me.cmb12SECND.TabIndex = 14
        '
        'cmb11SECND
        '
        Me.cmb11SECND.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb11SECND.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb11SECND.FormattingEnabled = True
        Me.cmb11SECND.Location = New System.Drawing.Point(387, &H2)
        Me.cmb11SECND.Name = "cmb11SECND"
        Me.cmb11SECND.Size = New System.Drawing.Size(103, 35)
        Me.cmb11SECND.TabIndex = 12
        '
        'cmb11FIRST
        '
        Me.cmb11FIRST.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb11FIRST.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb11FIRST.FormattingEnabled = True
        Me.cmb11FIRST.Location = New System.Drawing.Point(278, &H2)
        Me.cmb11FIRST.Name = "cmb11FIRST"
        Me.cmb11FIRST.Size = New System.Drawing.Size(103, 35)
        Me.cmb11FIRST.TabIndex = 11
        '
        'lbl04
        '
        Me.lbl04.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl04.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl04.Location = New System.Drawing.Point(9, &H6D)
        Me.lbl04.Name = "lbl04"
        Me.lbl04.Size = New System.Drawing.Size(267, 26)
        Me.lbl04.TabIndex = 3
        Me.lbl04.Text = "第一季節 第四時間帯"
        '
        'lbl03
        '
        Me.lbl03.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl03.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl03.Location = New System.Drawing.Point(9, &H4B)
        Me.lbl03.Name = "lbl03"
        Me.lbl03.Size = New System.Drawing.Size(266, 26)
        Me.lbl03.TabIndex = 2
        Me.lbl03.Text = "第一季節 第三時間帯"
        '
        'lbl02
        '
        Me.lbl02.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl02.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl02.Location = New System.Drawing.Point(9, &H29)
        Me.lbl02.Name = "lbl02"
        Me.lbl02.Size = New System.Drawing.Size(267, 26)
        Me.lbl02.TabIndex = 1
        Me.lbl02.Text = "第一季節 第二時間帯"
        '
        'lbl01
        '
        Me.lbl01.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl01.Location = New System.Drawing.Point(9, &H7)
        Me.lbl01.Name = "lbl01"
        Me.lbl01.Size = New System.Drawing.Size(267, 26)
        Me.lbl01.TabIndex = 0
        Me.lbl01.Text = "第一季節 第一時間帯"
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Navy
        Me.btnCancel.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(2, &H289)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(94, 33)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "戻る"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.Red
        Me.btnOK.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.White
        Me.btnOK.Location = New System.Drawing.Point(421, &H289)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(102, 33)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "登録"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'cmbCHNO
        '
        Me.cmbCHNO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCHNO.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCHNO.FormattingEnabled = True
        Me.cmbCHNO.Location = New System.Drawing.Point(180, 654)
        Me.cmbCHNO.Name = "cmbCHNO"
        Me.cmbCHNO.Size = New System.Drawing.Size(203, 24)
        Me.cmbCHNO.TabIndex = 1
        '
        'lblCHNO
        '
        Me.lblCHNO.AutoSize = True
        Me.lblCHNO.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCHNO.ForeColor = System.Drawing.Color.White
        Me.lblCHNO.Location = New System.Drawing.Point(134, 653)
        Me.lblCHNO.Name = "lblCHNO"
        Me.lblCHNO.Size = New System.Drawing.Size(42, 27)
        Me.lblCHNO.TabIndex = &H12
        Me.lblCHNO.Text = "CH"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLblMsg})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, &H2A9)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(525, 22)
        Me.StatusStrip1.TabIndex = &H20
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
        'tmrOneTime
        '
        '
        'tmrBlink
        '
        '
        'tmrWaitTimeOut
        '
        '
        'FrmKISETUBETUControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(525, &H2BF)
        Me.ControlBox = False
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.lblCHNO)
        Me.Controls.Add(Me.cmbCHNO)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "FrmKISETUBETUControl"
        Me.Text = "季節別制御設定(通常制御設定）"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.pnl01.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents cmb44FIRST As System.Windows.Forms.ComboBox
    Friend WithEvents cmb43FIRST As System.Windows.Forms.ComboBox
    Friend WithEvents cmb42FIRST As System.Windows.Forms.ComboBox
    Friend WithEvents cmb44SECND As System.Windows.Forms.ComboBox
    Friend WithEvents cmb43SECND As System.Windows.Forms.ComboBox
    Friend WithEvents cmb42SECND As System.Windows.Forms.ComboBox
    Friend WithEvents cmb41SECND As System.Windows.Forms.ComboBox
    Friend WithEvents cmb41FIRST As System.Windows.Forms.ComboBox
    Friend WithEvents lbl16 As System.Windows.Forms.Label
    Friend WithEvents lbl15 As System.Windows.Forms.Label
    Friend WithEvents lbl14 As System.Windows.Forms.Label
    Friend WithEvents lbl13 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmb34FIRST As System.Windows.Forms.ComboBox
    Friend WithEvents cmb33FIRST As System.Windows.Forms.ComboBox
    Friend WithEvents cmb32FIRST As System.Windows.Forms.ComboBox
    Friend WithEvents cmb34SECND As System.Windows.Forms.ComboBox
    Friend WithEvents cmb33SECND As System.Windows.Forms.ComboBox
    Friend WithEvents cmb32SECND As System.Windows.Forms.ComboBox
    Friend WithEvents cmb31SECND As System.Windows.Forms.ComboBox
    Friend WithEvents cmb31FIRST As System.Windows.Forms.ComboBox
    Friend WithEvents lbl12 As System.Windows.Forms.Label
    Friend WithEvents lbl11 As System.Windows.Forms.Label
    Friend WithEvents lbl10 As System.Windows.Forms.Label
    Friend WithEvents lbl09 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmb24FIRST As System.Windows.Forms.ComboBox
    Friend WithEvents cmb23FIRST As System.Windows.Forms.ComboBox
    Friend WithEvents cmb22FIRST As System.Windows.Forms.ComboBox
    Friend WithEvents cmb24SECND As System.Windows.Forms.ComboBox
    Friend WithEvents cmb23SECND As System.Windows.Forms.ComboBox
    Friend WithEvents cmb22SECND As System.Windows.Forms.ComboBox
    Friend WithEvents cmb21SECND As System.Windows.Forms.ComboBox
    Friend WithEvents cmb21FIRST As System.Windows.Forms.ComboBox
    Friend WithEvents lbl08 As System.Windows.Forms.Label
    Friend WithEvents lbl07 As System.Windows.Forms.Label
    Friend WithEvents lbl06 As System.Windows.Forms.Label
    Friend WithEvents lbl05 As System.Windows.Forms.Label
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
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents cmbCHNO As System.Windows.Forms.ComboBox
    Friend WithEvents lblCHNO As System.Windows.Forms.Label
    Friend WithEvents btnGetNewVal As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLblMsg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txtBlinkMsg As System.Windows.Forms.TextBox
    Friend WithEvents tmrOneTime As System.Windows.Forms.Timer
    Friend WithEvents tmrBlink As System.Windows.Forms.Timer
    Friend WithEvents tmrWaitTimeOut As System.Windows.Forms.Timer
    Friend WithEvents btnAllSet As System.Windows.Forms.Button
    Friend WithEvents cmbCommonCTL As System.Windows.Forms.ComboBox
End Class
