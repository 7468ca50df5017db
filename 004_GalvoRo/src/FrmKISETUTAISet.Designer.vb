<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmKISETUTAISet
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントのクリーンアップを実行するために dispose をオーバーライドします。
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
        Me.components = New System.ComponentModel.Container()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.lblTtl01 = New System.Windows.Forms.Label()
        Me.cmbCHNO = New System.Windows.Forms.ComboBox()
        Me.btnGetNewVal = New System.Windows.Forms.Button()
        Me.lbl34 = New System.Windows.Forms.Label()
        Me.lbl33 = New System.Windows.Forms.Label()
        Me.lbl32 = New System.Windows.Forms.Label()
        Me.lbl31 = New System.Windows.Forms.Label()
        Me.cmb4EDD = New System.Windows.Forms.ComboBox()
        Me.cmb3EDD = New System.Windows.Forms.ComboBox()
        Me.cmb2EDD = New System.Windows.Forms.ComboBox()
        Me.cmb1EDD = New System.Windows.Forms.ComboBox()
        Me.cmb4EMM = New System.Windows.Forms.ComboBox()
        Me.cmb3EMM = New System.Windows.Forms.ComboBox()
        Me.cmb2EMM = New System.Windows.Forms.ComboBox()
        Me.cmb1EMM = New System.Windows.Forms.ComboBox()
        Me.cmb4SDD = New System.Windows.Forms.ComboBox()
        Me.cmb3SDD = New System.Windows.Forms.ComboBox()
        Me.cmb2SDD = New System.Windows.Forms.ComboBox()
        Me.cmb1SDD = New System.Windows.Forms.ComboBox()
        Me.cmb4SMM = New System.Windows.Forms.ComboBox()
        Me.cmb3SMM = New System.Windows.Forms.ComboBox()
        Me.cmb2SMM = New System.Windows.Forms.ComboBox()
        Me.cmb1SMM = New System.Windows.Forms.ComboBox()
        Me.lbl24 = New System.Windows.Forms.Label()
        Me.lbl23 = New System.Windows.Forms.Label()
        Me.lbl22 = New System.Windows.Forms.Label()
        Me.lbl21 = New System.Windows.Forms.Label()
        Me.lbl04 = New System.Windows.Forms.Label()
        Me.lbl03 = New System.Windows.Forms.Label()
        Me.lbl02 = New System.Windows.Forms.Label()
        Me.lbl01 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLblMsg = New System.Windows.Forms.ToolStripStatusLabel()
        Me.txtBlinkMsg = New System.Windows.Forms.TextBox()
        Me.tmrOneTime = New System.Windows.Forms.Timer(Me.components)
        Me.tmrBlink = New System.Windows.Forms.Timer(Me.components)
        Me.tmrWaitTImeOut = New System.Windows.Forms.Timer(Me.components)
        Me.pnlMain.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlMain.Controls.Add(Me.lblTtl01)
        Me.pnlMain.Controls.Add(Me.cmbCHNO)
        Me.pnlMain.Controls.Add(Me.btnGetNewVal)
        Me.pnlMain.Controls.Add(Me.lbl34)
        Me.pnlMain.Controls.Add(Me.lbl33)
        Me.pnlMain.Controls.Add(Me.lbl32)
        Me.pnlMain.Controls.Add(Me.lbl31)
        Me.pnlMain.Controls.Add(Me.cmb4EDD)
        Me.pnlMain.Controls.Add(Me.cmb3EDD)
        Me.pnlMain.Controls.Add(Me.cmb2EDD)
        Me.pnlMain.Controls.Add(Me.cmb1EDD)
        Me.pnlMain.Controls.Add(Me.cmb4EMM)
        Me.pnlMain.Controls.Add(Me.cmb3EMM)
        Me.pnlMain.Controls.Add(Me.cmb2EMM)
        Me.pnlMain.Controls.Add(Me.cmb1EMM)
        Me.pnlMain.Controls.Add(Me.cmb4SDD)
        Me.pnlMain.Controls.Add(Me.cmb3SDD)
        Me.pnlMain.Controls.Add(Me.cmb2SDD)
        Me.pnlMain.Controls.Add(Me.cmb1SDD)
        Me.pnlMain.Controls.Add(Me.cmb4SMM)
        Me.pnlMain.Controls.Add(Me.cmb3SMM)
        Me.pnlMain.Controls.Add(Me.cmb2SMM)
        Me.pnlMain.Controls.Add(Me.cmb1SMM)
        Me.pnlMain.Controls.Add(Me.lbl24)
        Me.pnlMain.Controls.Add(Me.lbl23)
        Me.pnlMain.Controls.Add(Me.lbl22)
        Me.pnlMain.Controls.Add(Me.lbl21)
        Me.pnlMain.Controls.Add(Me.lbl04)
        Me.pnlMain.Controls.Add(Me.lbl03)
        Me.pnlMain.Controls.Add(Me.lbl02)
        Me.pnlMain.Controls.Add(Me.lbl01)
        Me.pnlMain.Location = New System.Drawing.Point(3, 3)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(556, 307)
        Me.pnlMain.TabIndex = 10
        '
        'lblTtl01
        '
        Me.lblTtl01.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTtl01.ForeColor = System.Drawing.Color.Silver
        Me.lblTtl01.Location = New System.Drawing.Point(247, 5)
        Me.lblTtl01.Name = "lblTtl01"
        Me.lblTtl01.Size = New System.Drawing.Size(37, 20)
        Me.lblTtl01.TabIndex = 30
        Me.lblTtl01.Text = "CH"
        '
        'cmbCHNO
        '
        Me.cmbCHNO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCHNO.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCHNO.FormattingEnabled = True
        Me.cmbCHNO.Location = New System.Drawing.Point(286, 3)
        Me.cmbCHNO.Name = "cmbCHNO"
        Me.cmbCHNO.Size = New System.Drawing.Size(247, 24)
        Me.cmbCHNO.TabIndex = 3
        '
        'btnGetNewVal
        '
        Me.btnGetNewVal.BackColor = System.Drawing.Color.Olive
        Me.btnGetNewVal.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnGetNewVal.ForeColor = System.Drawing.Color.White
        Me.btnGetNewVal.Location = New System.Drawing.Point(5, 4)
        Me.btnGetNewVal.Name = "btnGetNewVal"
        Me.btnGetNewVal.Size = New System.Drawing.Size(207, 30)
        Me.btnGetNewVal.TabIndex = 2
        Me.btnGetNewVal.Text = "現在値取得"
        Me.btnGetNewVal.UseVisualStyleBackColor = False
        '
        'lbl34
        '
        Me.lbl34.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl34.ForeColor = System.Drawing.Color.White
        Me.lbl34.Location = New System.Drawing.Point(341, 253)
        Me.lbl34.Name = "lbl34"
        Me.lbl34.Size = New System.Drawing.Size(39, 30)
        Me.lbl34.TabIndex = 27
        Me.lbl34.Text = "～"
        '
        'lbl33
        '
        Me.lbl33.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl33.ForeColor = System.Drawing.Color.White
        Me.lbl33.Location = New System.Drawing.Point(341, 198)
        Me.lbl33.Name = "lbl33"
        Me.lbl33.Size = New System.Drawing.Size(39, 30)
        Me.lbl33.TabIndex = 26
        Me.lbl33.Text = "～"
        '
        'lbl32
        '
        Me.lbl32.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl32.ForeColor = System.Drawing.Color.White
        Me.lbl32.Location = New System.Drawing.Point(341, 143)
        Me.lbl32.Name = "lbl32"
        Me.lbl32.Size = New System.Drawing.Size(39, 30)
        Me.lbl32.TabIndex = 25
        Me.lbl32.Text = "～"
        '
        'lbl31
        '
        Me.lbl31.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl31.ForeColor = System.Drawing.Color.White
        Me.lbl31.Location = New System.Drawing.Point(341, 88)
        Me.lbl31.Name = "lbl31"
        Me.lbl31.Size = New System.Drawing.Size(39, 30)
        Me.lbl31.TabIndex = 24
        Me.lbl31.Text = "～"
        '
        'cmb4EDD
        '
        Me.cmb4EDD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb4EDD.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb4EDD.FormattingEnabled = True
        Me.cmb4EDD.Location = New System.Drawing.Point(463, 248)
        Me.cmb4EDD.Name = "cmb4EDD"
        Me.cmb4EDD.Size = New System.Drawing.Size(68, 35)
        Me.cmb4EDD.TabIndex = 26
        '
        'cmb3EDD
        '
        Me.cmb3EDD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb3EDD.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb3EDD.FormattingEnabled = True
        Me.cmb3EDD.Location = New System.Drawing.Point(463, 193)
        Me.cmb3EDD.Name = "cmb3EDD"
        Me.cmb3EDD.Size = New System.Drawing.Size(68, 35)
        Me.cmb3EDD.TabIndex = 22
        '
        'cmb2EDD
        '
        Me.cmb2EDD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb2EDD.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb2EDD.FormattingEnabled = True
        Me.cmb2EDD.Location = New System.Drawing.Point(463, 138)
        Me.cmb2EDD.Name = "cmb2EDD"
        Me.cmb2EDD.Size = New System.Drawing.Size(68, 35)
        Me.cmb2EDD.TabIndex = 18
        '
        'cmb1EDD
        '
        Me.cmb1EDD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb1EDD.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb1EDD.FormattingEnabled = True
        Me.cmb1EDD.Location = New System.Drawing.Point(463, 83)
        Me.cmb1EDD.Name = "cmb1EDD"
        Me.cmb1EDD.Size = New System.Drawing.Size(68, 35)
        Me.cmb1EDD.TabIndex = 14
        '
        'cmb4EMM
        '
        Me.cmb4EMM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb4EMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb4EMM.FormattingEnabled = True
        Me.cmb4EMM.Location = New System.Drawing.Point(388, 248)
        Me.cmb4EMM.Name = "cmb4EMM"
        Me.cmb4EMM.Size = New System.Drawing.Size(68, 35)
        Me.cmb4EMM.TabIndex = 25
        '
        'cmb3EMM
        '
        Me.cmb3EMM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb3EMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb3EMM.FormattingEnabled = True
        Me.cmb3EMM.Location = New System.Drawing.Point(388, 193)
        Me.cmb3EMM.Name = "cmb3EMM"
        Me.cmb3EMM.Size = New System.Drawing.Size(68, 35)
        Me.cmb3EMM.TabIndex = 21
        '
        'cmb2EMM
        '
        Me.cmb2EMM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb2EMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb2EMM.FormattingEnabled = True
        Me.cmb2EMM.Location = New System.Drawing.Point(388, 138)
        Me.cmb2EMM.Name = "cmb2EMM"
        Me.cmb2EMM.Size = New System.Drawing.Size(68, 35)
        Me.cmb2EMM.TabIndex = 17
        '
        'cmb1EMM
        '
        Me.cmb1EMM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb1EMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb1EMM.FormattingEnabled = True
        Me.cmb1EMM.Location = New System.Drawing.Point(388, 83)
        Me.cmb1EMM.Name = "cmb1EMM"
        Me.cmb1EMM.Size = New System.Drawing.Size(68, 35)
        Me.cmb1EMM.TabIndex = 13
        '
        'cmb4SDD
        '
        Me.cmb4SDD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb4SDD.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb4SDD.FormattingEnabled = True
        Me.cmb4SDD.Location = New System.Drawing.Point(266, 248)
        Me.cmb4SDD.Name = "cmb4SDD"
        Me.cmb4SDD.Size = New System.Drawing.Size(68, 35)
        Me.cmb4SDD.TabIndex = 24
        '
        'cmb3SDD
        '
        Me.cmb3SDD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb3SDD.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb3SDD.FormattingEnabled = True
        Me.cmb3SDD.Location = New System.Drawing.Point(266, 193)
        Me.cmb3SDD.Name = "cmb3SDD"
        Me.cmb3SDD.Size = New System.Drawing.Size(68, 35)
        Me.cmb3SDD.TabIndex = 20
        '
        'cmb2SDD
        '
        Me.cmb2SDD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb2SDD.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb2SDD.FormattingEnabled = True
        Me.cmb2SDD.Location = New System.Drawing.Point(266, 138)
        Me.cmb2SDD.Name = "cmb2SDD"
        Me.cmb2SDD.Size = New System.Drawing.Size(68, 35)
        Me.cmb2SDD.TabIndex = 16
        '
        'cmb1SDD
        '
        Me.cmb1SDD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb1SDD.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb1SDD.FormattingEnabled = True
        Me.cmb1SDD.Location = New System.Drawing.Point(266, 83)
        Me.cmb1SDD.Name = "cmb1SDD"
        Me.cmb1SDD.Size = New System.Drawing.Size(68, 35)
        Me.cmb1SDD.TabIndex = 12
        '
        'cmb4SMM
        '
        Me.cmb4SMM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb4SMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb4SMM.FormattingEnabled = True
        Me.cmb4SMM.Location = New System.Drawing.Point(191, 248)
        Me.cmb4SMM.Name = "cmb4SMM"
        Me.cmb4SMM.Size = New System.Drawing.Size(68, 35)
        Me.cmb4SMM.TabIndex = 23
        '
        'cmb3SMM
        '
        Me.cmb3SMM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb3SMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb3SMM.FormattingEnabled = True
        Me.cmb3SMM.Location = New System.Drawing.Point(191, 193)
        Me.cmb3SMM.Name = "cmb3SMM"
        Me.cmb3SMM.Size = New System.Drawing.Size(68, 35)
        Me.cmb3SMM.TabIndex = 19
        '
        'cmb2SMM
        '
        Me.cmb2SMM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb2SMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb2SMM.FormattingEnabled = True
        Me.cmb2SMM.Location = New System.Drawing.Point(191, 138)
        Me.cmb2SMM.Name = "cmb2SMM"
        Me.cmb2SMM.Size = New System.Drawing.Size(68, 35)
        Me.cmb2SMM.TabIndex = 15
        '
        'cmb1SMM
        '
        Me.cmb1SMM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb1SMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb1SMM.FormattingEnabled = True
        Me.cmb1SMM.Location = New System.Drawing.Point(191, 83)
        Me.cmb1SMM.Name = "cmb1SMM"
        Me.cmb1SMM.Size = New System.Drawing.Size(68, 35)
        Me.cmb1SMM.TabIndex = 11
        '
        'lbl24
        '
        Me.lbl24.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl24.ForeColor = System.Drawing.Color.Silver
        Me.lbl24.Location = New System.Drawing.Point(456, 51)
        Me.lbl24.Name = "lbl24"
        Me.lbl24.Size = New System.Drawing.Size(100, 30)
        Me.lbl24.TabIndex = 7
        Me.lbl24.Text = "終了日"
        '
        'lbl23
        '
        Me.lbl23.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl23.ForeColor = System.Drawing.Color.Silver
        Me.lbl23.Location = New System.Drawing.Point(369, 51)
        Me.lbl23.Name = "lbl23"
        Me.lbl23.Size = New System.Drawing.Size(100, 30)
        Me.lbl23.TabIndex = 6
        Me.lbl23.Text = "終了月"
        '
        'lbl22
        '
        Me.lbl22.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl22.ForeColor = System.Drawing.Color.Silver
        Me.lbl22.Location = New System.Drawing.Point(260, 51)
        Me.lbl22.Name = "lbl22"
        Me.lbl22.Size = New System.Drawing.Size(100, 30)
        Me.lbl22.TabIndex = 5
        Me.lbl22.Text = "開始日"
        '
        'lbl21
        '
        Me.lbl21.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl21.ForeColor = System.Drawing.Color.Silver
        Me.lbl21.Location = New System.Drawing.Point(174, 51)
        Me.lbl21.Name = "lbl21"
        Me.lbl21.Size = New System.Drawing.Size(100, 30)
        Me.lbl21.TabIndex = 4
        Me.lbl21.Text = "開始月"
        '
        'lbl04
        '
        Me.lbl04.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl04.ForeColor = System.Drawing.Color.Silver
        Me.lbl04.Location = New System.Drawing.Point(10, 253)
        Me.lbl04.Name = "lbl04"
        Me.lbl04.Size = New System.Drawing.Size(177, 30)
        Me.lbl04.TabIndex = 3
        Me.lbl04.Text = "第四季節帯"
        '
        'lbl03
        '
        Me.lbl03.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl03.ForeColor = System.Drawing.Color.Silver
        Me.lbl03.Location = New System.Drawing.Point(10, 198)
        Me.lbl03.Name = "lbl03"
        Me.lbl03.Size = New System.Drawing.Size(178, 30)
        Me.lbl03.TabIndex = 2
        Me.lbl03.Text = "第三季節帯"
        '
        'lbl02
        '
        Me.lbl02.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl02.ForeColor = System.Drawing.Color.Silver
        Me.lbl02.Location = New System.Drawing.Point(10, 143)
        Me.lbl02.Name = "lbl02"
        Me.lbl02.Size = New System.Drawing.Size(178, 30)
        Me.lbl02.TabIndex = 1
        Me.lbl02.Text = "第二季節帯"
        '
        'lbl01
        '
        Me.lbl01.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl01.ForeColor = System.Drawing.Color.Silver
        Me.lbl01.Location = New System.Drawing.Point(10, 88)
        Me.lbl01.Name = "lbl01"
        Me.lbl01.Size = New System.Drawing.Size(177, 30)
        Me.lbl01.TabIndex = 0
        Me.lbl01.Text = "第一季節帯"
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Navy
        Me.btnCancel.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(3, 312)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(110, 39)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "戻る"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.Red
        Me.btnOK.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.White
        Me.btnOK.Location = New System.Drawing.Point(451, 312)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(110, 39)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "登録"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLblMsg})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 351)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(562, 22)
        Me.StatusStrip1.TabIndex = 31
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
        'txtBlinkMsg
        '
        Me.txtBlinkMsg.BackColor = System.Drawing.Color.Yellow
        Me.txtBlinkMsg.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBlinkMsg.Location = New System.Drawing.Point(31, 171)
        Me.txtBlinkMsg.Name = "txtBlinkMsg"
        Me.txtBlinkMsg.Size = New System.Drawing.Size(501, 23)
        Me.txtBlinkMsg.TabIndex = 10
        Me.txtBlinkMsg.TabStop = False
        Me.txtBlinkMsg.Text = "処理中です、しばらくお待ちください。"
        Me.txtBlinkMsg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtBlinkMsg.Visible = False
        '
        'tmrOneTime
        '
        '
        'tmrBlink
        '
        '
        'tmrWaitTImeOut
        '
        '
        'FrmKISETUTAISet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Teal
        Me.ClientSize = New System.Drawing.Size(562, 373)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtBlinkMsg)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "FrmKISETUTAISet"
        Me.Text = "季節帯設定"
        Me.pnlMain.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents cmb4EDD As System.Windows.Forms.ComboBox
    Friend WithEvents cmb3EDD As System.Windows.Forms.ComboBox
    Friend WithEvents cmb2EDD As System.Windows.Forms.ComboBox
    Friend WithEvents cmb1EDD As System.Windows.Forms.ComboBox
    Friend WithEvents cmb4EMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb3EMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb2EMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb1EMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb4SDD As System.Windows.Forms.ComboBox
    Friend WithEvents cmb3SDD As System.Windows.Forms.ComboBox
    Friend WithEvents cmb2SDD As System.Windows.Forms.ComboBox
    Friend WithEvents cmb1SDD As System.Windows.Forms.ComboBox
    Friend WithEvents cmb4SMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb3SMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb2SMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb1SMM As System.Windows.Forms.ComboBox
    Friend WithEvents lbl24 As System.Windows.Forms.Label
    Friend WithEvents lbl23 As System.Windows.Forms.Label
    Friend WithEvents lbl22 As System.Windows.Forms.Label
    Friend WithEvents lbl21 As System.Windows.Forms.Label
    Friend WithEvents lbl04 As System.Windows.Forms.Label
    Friend WithEvents lbl03 As System.Windows.Forms.Label
    Friend WithEvents lbl02 As System.Windows.Forms.Label
    Friend WithEvents lbl01 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lbl34 As System.Windows.Forms.Label
    Friend WithEvents lbl33 As System.Windows.Forms.Label
    Friend WithEvents lbl32 As System.Windows.Forms.Label
    Friend WithEvents lbl31 As System.Windows.Forms.Label
    Friend WithEvents btnGetNewVal As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLblMsg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cmbCHNO As System.Windows.Forms.ComboBox
    Friend WithEvents lblTtl01 As System.Windows.Forms.Label
    Friend WithEvents txtBlinkMsg As System.Windows.Forms.TextBox
    Friend WithEvents tmrOneTime As System.Windows.Forms.Timer
    Friend WithEvents tmrBlink As System.Windows.Forms.Timer
    Friend WithEvents tmrWaitTImeOut As System.Windows.Forms.Timer
End Class
