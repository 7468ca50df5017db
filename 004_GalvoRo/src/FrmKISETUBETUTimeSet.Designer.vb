Partial Class FrmKISETUBETUTimeSet
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lbl36 = New System.Windows.Forms.Label()
        Me.lbl35 = New System.Windows.Forms.Label()
        Me.lbl34 = New System.Windows.Forms.Label()
        Me.lbl33 = New System.Windows.Forms.Label()
        Me.cmb44ENMM = New System.Windows.Forms.ComboBox()
        Me.cmb44ENHH = New System.Windows.Forms.ComboBox()
        Me.cmb43ENMM = New System.Windows.Forms.ComboBox()
        Me.cmb43ENHH = New System.Windows.Forms.ComboBox()
        Me.cmb42ENMM = New System.Windows.Forms.ComboBox()
        Me.cmb42ENHH = New System.Windows.Forms.ComboBox()
        Me.cmb44STMM = New System.Windows.Forms.ComboBox()
        Me.cmb44STHH = New System.Windows.Forms.ComboBox()
        Me.cmb43STMM = New System.Windows.Forms.ComboBox()
        Me.cmb43STHH = New System.Windows.Forms.ComboBox()
        Me.cmb42STMM = New System.Windows.Forms.ComboBox()
        Me.cmb42STHH = New System.Windows.Forms.ComboBox()
        Me.cmb41ENMM = New System.Windows.Forms.ComboBox()
        Me.cmb41ENHH = New System.Windows.Forms.ComboBox()
        Me.cmb41STMM = New System.Windows.Forms.ComboBox()
        Me.cmb41STHH = New System.Windows.Forms.ComboBox()
        Me.lbl16 = New System.Windows.Forms.Label()
        Me.lbl15 = New System.Windows.Forms.Label()
        Me.lbl14 = New System.Windows.Forms.Label()
        Me.lbl13 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lbl32 = New System.Windows.Forms.Label()
        Me.lbl31 = New System.Windows.Forms.Label()
        Me.lbl30 = New System.Windows.Forms.Label()
        Me.lbl29 = New System.Windows.Forms.Label()
        Me.cmb34ENMM = New System.Windows.Forms.ComboBox()
        Me.cmb34ENHH = New System.Windows.Forms.ComboBox()
        Me.cmb33ENMM = New System.Windows.Forms.ComboBox()
        Me.cmb33ENHH = New System.Windows.Forms.ComboBox()
        Me.cmb32ENMM = New System.Windows.Forms.ComboBox()
        Me.cmb32ENHH = New System.Windows.Forms.ComboBox()
        Me.cmb34STMM = New System.Windows.Forms.ComboBox()
        Me.cmb34STHH = New System.Windows.Forms.ComboBox()
        Me.cmb33STMM = New System.Windows.Forms.ComboBox()
        Me.cmb33STHH = New System.Windows.Forms.ComboBox()
        Me.cmb32STMM = New System.Windows.Forms.ComboBox()
        Me.cmb32STHH = New System.Windows.Forms.ComboBox()
        Me.cmb31ENMM = New System.Windows.Forms.ComboBox()
        Me.cmb31ENHH = New System.Windows.Forms.ComboBox()
        Me.cmb31STMM = New System.Windows.Forms.ComboBox()
        Me.cmb31STHH = New System.Windows.Forms.ComboBox()
        Me.lbl12 = New System.Windows.Forms.Label()
        Me.lbl11 = New System.Windows.Forms.Label()
        Me.lbl10 = New System.Windows.Forms.Label()
        Me.lbl09 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbl27 = New System.Windows.Forms.Label()
        Me.lbl26 = New System.Windows.Forms.Label()
        Me.lbl25 = New System.Windows.Forms.Label()
        Me.cmb24ENMM = New System.Windows.Forms.ComboBox()
        Me.cmb24ENHH = New System.Windows.Forms.ComboBox()
        Me.cmb23ENMM = New System.Windows.Forms.ComboBox()
        Me.cmb23ENHH = New System.Windows.Forms.ComboBox()
        Me.cmb22ENMM = New System.Windows.Forms.ComboBox()
        Me.cmb22ENHH = New System.Windows.Forms.ComboBox()
        Me.cmb24STMM = New System.Windows.Forms.ComboBox()
        Me.cmb24STHH = New System.Windows.Forms.ComboBox()
        Me.cmb23STMM = New System.Windows.Forms.ComboBox()
        Me.cmb23STHH = New System.Windows.Forms.ComboBox()
        Me.cmb22STMM = New System.Windows.Forms.ComboBox()
        Me.cmb22STHH = New System.Windows.Forms.ComboBox()
        Me.cmb21ENMM = New System.Windows.Forms.ComboBox()
        Me.cmb21ENHH = New System.Windows.Forms.ComboBox()
        Me.cmb21STMM = New System.Windows.Forms.ComboBox()
        Me.cmb21STHH = New System.Windows.Forms.ComboBox()
        Me.lbl08 = New System.Windows.Forms.Label()
        Me.lbl07 = New System.Windows.Forms.Label()
        Me.lbl06 = New System.Windows.Forms.Label()
        Me.lbl05 = New System.Windows.Forms.Label()
        Me.lblTtl03 = New System.Windows.Forms.Label()
        Me.lblTtl02 = New System.Windows.Forms.Label()
        Me.lblTtl01 = New System.Windows.Forms.Label()
        Me.pnl01 = New System.Windows.Forms.Panel()
        Me.lbl24 = New System.Windows.Forms.Label()
        Me.lbl23 = New System.Windows.Forms.Label()
        Me.lbl22 = New System.Windows.Forms.Label()
        Me.lbl21 = New System.Windows.Forms.Label()
        Me.cmb14ENMM = New System.Windows.Forms.ComboBox()
        Me.cmb14ENHH = New System.Windows.Forms.ComboBox()
        Me.cmb13ENMM = New System.Windows.Forms.ComboBox()
        Me.cmb13ENHH = New System.Windows.Forms.ComboBox()
        Me.cmb12ENMM = New System.Windows.Forms.ComboBox()
        Me.cmb12ENHH = New System.Windows.Forms.ComboBox()
        Me.cmb14STMM = New System.Windows.Forms.ComboBox()
        Me.cmb14STHH = New System.Windows.Forms.ComboBox()
        Me.cmb13STMM = New System.Windows.Forms.ComboBox()
        Me.cmb13STHH = New System.Windows.Forms.ComboBox()
        Me.cmb12STMM = New System.Windows.Forms.ComboBox()
        Me.cmb12STHH = New System.Windows.Forms.ComboBox()
        Me.cmb11ENMM = New System.Windows.Forms.ComboBox()
        Me.cmb11ENHH = New System.Windows.Forms.ComboBox()
        Me.cmb11STMM = New System.Windows.Forms.ComboBox()
        Me.cmb11STHH = New System.Windows.Forms.ComboBox()
        Me.lbl04 = New System.Windows.Forms.Label()
        Me.lbl03 = New System.Windows.Forms.Label()
        Me.lbl02 = New System.Windows.Forms.Label()
        Me.lbl01 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnGetNewVal = New System.Windows.Forms.Button()
        Me.cmbCHNO = New System.Windows.Forms.ComboBox()
        Me.lblTitle01 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLblMsg = New System.Windows.Forms.ToolStripStatusLabel()
        Me.txtBlinkMsg = New System.Windows.Forms.TextBox()
        Me.tmrBlink = New System.Windows.Forms.Timer(Me.components)
        Me.tmrOneTime = New System.Windows.Forms.Timer(Me.components)
        Me.tmrWaitTimeOut = New System.Windows.Forms.Timer(Me.components)
        Me.btnALLEndTime = New System.Windows.Forms.Button()
        Me.btnALLStartTime = New System.Windows.Forms.Button()
        Me.cmbCommonMIN = New System.Windows.Forms.ComboBox()
        Me.lblTTLFUN = New System.Windows.Forms.Label()
        Me.cmbCommonHOUR = New System.Windows.Forms.ComboBox()
        Me.lblTTLJI = New System.Windows.Forms.Label()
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
        Me.pnlMain.Controls.Add(Me.Panel3)
        Me.pnlMain.Controls.Add(Me.Panel2)
        Me.pnlMain.Controls.Add(Me.Panel1)
        Me.pnlMain.Controls.Add(Me.lblTtl03)
        Me.pnlMain.Controls.Add(Me.lblTtl02)
        Me.pnlMain.Controls.Add(Me.lblTtl01)
        Me.pnlMain.Controls.Add(Me.pnl01)
        Me.pnlMain.Location = New System.Drawing.Point(7, 28)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(588, 605)
        Me.pnlMain.TabIndex = 10
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.lbl36)
        Me.Panel3.Controls.Add(Me.lbl35)
        Me.Panel3.Controls.Add(Me.lbl34)
        Me.Panel3.Controls.Add(Me.lbl33)
        Me.Panel3.Controls.Add(Me.cmb44ENMM)
        Me.Panel3.Controls.Add(Me.cmb44ENHH)
        Me.Panel3.Controls.Add(Me.cmb43ENMM)
        Me.Panel3.Controls.Add(Me.cmb43ENHH)
        Me.Panel3.Controls.Add(Me.cmb42ENMM)
        Me.Panel3.Controls.Add(Me.cmb42ENHH)
        Me.Panel3.Controls.Add(Me.cmb44STMM)
        Me.Panel3.Controls.Add(Me.cmb44STHH)
        Me.Panel3.Controls.Add(Me.cmb43STMM)
        Me.Panel3.Controls.Add(Me.cmb43STHH)
        Me.Panel3.Controls.Add(Me.cmb42STMM)
        Me.Panel3.Controls.Add(Me.cmb42STHH)
        Me.Panel3.Controls.Add(Me.cmb41ENMM)
        Me.Panel3.Controls.Add(Me.cmb41ENHH)
        Me.Panel3.Controls.Add(Me.cmb41STMM)
        Me.Panel3.Controls.Add(Me.cmb41STHH)
        Me.Panel3.Controls.Add(Me.lbl16)
        Me.Panel3.Controls.Add(Me.lbl15)
        Me.Panel3.Controls.Add(Me.lbl14)
        Me.Panel3.Controls.Add(Me.lbl13)
        Me.Panel3.Location = New System.Drawing.Point(8, 457)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(567, 142)
        Me.Panel3.TabIndex = 37
        '
        'lbl36
        '
        Me.lbl36.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl36.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl36.Location = New System.Drawing.Point(387, 109)
        Me.lbl36.Name = "lbl36"
        Me.lbl36.Size = New System.Drawing.Size(31, 26)
        Me.lbl36.TabIndex = 31
        Me.lbl36.Text = "～"
        '
        'lbl35
        '
        Me.lbl35.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl35.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl35.Location = New System.Drawing.Point(387, 75)
        Me.lbl35.Name = "lbl35"
        Me.lbl35.Size = New System.Drawing.Size(31, 26)
        Me.lbl35.TabIndex = 30
        Me.lbl35.Text = "～"
        '
        'lbl34
        '
        Me.lbl34.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl34.Location = New System.Drawing.Point(387, 41)
        Me.lbl34.Name = "lbl34"
        Me.lbl34.Size = New System.Drawing.Size(31, 26)
        Me.lbl34.TabIndex = 29
        Me.lbl34.Text = "～"
        '
        'lbl33
        '
        Me.lbl33.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl33.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl33.Location = New System.Drawing.Point(387, 7)
        Me.lbl33.Name = "lbl33"
        Me.lbl33.Size = New System.Drawing.Size(31, 26)
        Me.lbl33.TabIndex = 28
        Me.lbl33.Text = "～"
        '
        'cmb44ENMM
        '
        Me.cmb44ENMM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb44ENMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb44ENMM.FormattingEnabled = True
        Me.cmb44ENMM.Location = New System.Drawing.Point(486, 104)
        Me.cmb44ENMM.Name = "cmb44ENMM"
        Me.cmb44ENMM.Size = New System.Drawing.Size(60, 35)
        Me.cmb44ENMM.TabIndex = 74
        '
        'cmb44ENHH
        '
        Me.cmb44ENHH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb44ENHH.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb44ENHH.FormattingEnabled = True
        Me.cmb44ENHH.Location = New System.Drawing.Point(420, 104)
        Me.cmb44ENHH.Name = "cmb44ENHH"
        Me.cmb44ENHH.Size = New System.Drawing.Size(60, 35)
        Me.cmb44ENHH.TabIndex = 73
        '
        'cmb43ENMM
        '
        Me.cmb43ENMM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb43ENMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb43ENMM.FormattingEnabled = True
        Me.cmb43ENMM.Location = New System.Drawing.Point(486, 70)
        Me.cmb43ENMM.Name = "cmb43ENMM"
        Me.cmb43ENMM.Size = New System.Drawing.Size(60, 35)
        Me.cmb43ENMM.TabIndex = 70
        '
        'cmb43ENHH
        '
        Me.cmb43ENHH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb43ENHH.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb43ENHH.FormattingEnabled = True
        Me.cmb43ENHH.Location = New System.Drawing.Point(420, 70)
        Me.cmb43ENHH.Name = "cmb43ENHH"
        Me.cmb43ENHH.Size = New System.Drawing.Size(60, 35)
        Me.cmb43ENHH.TabIndex = 69
        '
        'cmb42ENMM
        '
        Me.cmb42ENMM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb42ENMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb42ENMM.FormattingEnabled = True
        Me.cmb42ENMM.Location = New System.Drawing.Point(486, 36)
        Me.cmb42ENMM.Name = "cmb42ENMM"
        Me.cmb42ENMM.Size = New System.Drawing.Size(60, 35)
        Me.cmb42ENMM.TabIndex = 66
        '
        'cmb42ENHH
        '
        Me.cmb42ENHH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb42ENHH.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb42ENHH.FormattingEnabled = True
        Me.cmb42ENHH.Location = New System.Drawing.Point(420, 36)
        Me.cmb42ENHH.Name = "cmb42ENHH"
        Me.cmb42ENHH.Size = New System.Drawing.Size(60, 35)
        Me.cmb42ENHH.TabIndex = 65
        '
        'cmb44STMM
        '
        Me.cmb44STMM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb44STMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb44STMM.FormattingEnabled = True
        Me.cmb44STMM.Location = New System.Drawing.Point(325, 104)
        Me.cmb44STMM.Name = "cmb44STMM"
        Me.cmb44STMM.Size = New System.Drawing.Size(60, 35)
        Me.cmb44STMM.TabIndex = 72
        '
        'cmb44STHH
        '
        Me.cmb44STHH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb44STHH.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb44STHH.FormattingEnabled = True
        Me.cmb44STHH.Location = New System.Drawing.Point(259, 104)
        Me.cmb44STHH.Name = "cmb44STHH"
        Me.cmb44STHH.Size = New System.Drawing.Size(60, 35)
        Me.cmb44STHH.TabIndex = 71
        '
        'cmb43STMM
        '
        Me.cmb43STMM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb43STMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb43STMM.FormattingEnabled = True
        Me.cmb43STMM.Location = New System.Drawing.Point(325, 70)
        Me.cmb43STMM.Name = "cmb43STMM"
        Me.cmb43STMM.Size = New System.Drawing.Size(60, 35)
        Me.cmb43STMM.TabIndex = 68
        '
        'cmb43STHH
        '
        Me.cmb43STHH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb43STHH.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb43STHH.FormattingEnabled = True
        Me.cmb43STHH.Location = New System.Drawing.Point(259, 70)
        Me.cmb43STHH.Name = "cmb43STHH"
        Me.cmb43STHH.Size = New System.Drawing.Size(60, 35)
        Me.cmb43STHH.TabIndex = 67
        '
        'cmb42STMM
        '
        Me.cmb42STMM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb42STMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb42STMM.FormattingEnabled = True
        Me.cmb42STMM.Location = New System.Drawing.Point(325, 36)
        Me.cmb42STMM.Name = "cmb42STMM"
        Me.cmb42STMM.Size = New System.Drawing.Size(60, 35)
        Me.cmb42STMM.TabIndex = 64
        '
        'cmb42STHH
        '
        Me.cmb42STHH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb42STHH.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb42STHH.FormattingEnabled = True
        Me.cmb42STHH.Location = New System.Drawing.Point(259, 36)
        Me.cmb42STHH.Name = "cmb42STHH"
        Me.cmb42STHH.Size = New System.Drawing.Size(60, 35)
        Me.cmb42STHH.TabIndex = 63
        '
        'cmb41ENMM
        '
        Me.cmb41ENMM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb41ENMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb41ENMM.FormattingEnabled = True
        Me.cmb41ENMM.Location = New System.Drawing.Point(486, 2)
        Me.cmb41ENMM.Name = "cmb41ENMM"
        Me.cmb41ENMM.Size = New System.Drawing.Size(60, 35)
        Me.cmb41ENMM.TabIndex = 62
        '
        'cmb41ENHH
        '
        Me.cmb41ENHH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb41ENHH.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb41ENHH.FormattingEnabled = True
        Me.cmb41ENHH.Location = New System.Drawing.Point(420, 2)
        Me.cmb41ENHH.Name = "cmb41ENHH"
        Me.cmb41ENHH.Size = New System.Drawing.Size(60, 35)
        Me.cmb41ENHH.TabIndex = 61
        '
        'cmb41STMM
        '
        Me.cmb41STMM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb41STMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb41STMM.FormattingEnabled = True
        Me.cmb41STMM.Location = New System.Drawing.Point(325, 2)
        Me.cmb41STMM.Name = "cmb41STMM"
        Me.cmb41STMM.Size = New System.Drawing.Size(60, 35)
        Me.cmb41STMM.TabIndex = 60
        '
        'cmb41STHH
        '
        Me.cmb41STHH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb41STHH.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb41STHH.FormattingEnabled = True
        Me.cmb41STHH.Location = New System.Drawing.Point(259, 2)
        Me.cmb41STHH.Name = "cmb41STHH"
        Me.cmb41STHH.Size = New System.Drawing.Size(60, 35)
        Me.cmb41STHH.TabIndex = 59
        '
        'lbl16
        '
        Me.lbl16.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl16.Location = New System.Drawing.Point(1, 109)
        Me.lbl16.Name = "lbl16"
        Me.lbl16.Size = New System.Drawing.Size(258, 26)
        Me.lbl16.TabIndex = 3
        Me.lbl16.Text = "第四季節 第四時間帯"
        '
        'lbl15
        '
        Me.lbl15.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl15.Location = New System.Drawing.Point(1, 75)
        Me.lbl15.Name = "lbl15"
        Me.lbl15.Size = New System.Drawing.Size(258, 26)
        Me.lbl15.TabIndex = 2
        Me.lbl15.Text = "第四季節 第三時間帯"
        '
        'lbl14
        '
        Me.lbl14.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl14.Location = New System.Drawing.Point(1, 41)
        Me.lbl14.Name = "lbl14"
        Me.lbl14.Size = New System.Drawing.Size(258, 26)
        Me.lbl14.TabIndex = 1
        Me.lbl14.Text = "第四季節 第二時間帯"
        '
        'lbl13
        '
        Me.lbl13.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl13.Location = New System.Drawing.Point(1, 7)
        Me.lbl13.Name = "lbl13"
        Me.lbl13.Size = New System.Drawing.Size(258, 26)
        Me.lbl13.TabIndex = 0
        Me.lbl13.Text = "第四季節 第一時間帯"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.lbl32)
        Me.Panel2.Controls.Add(Me.lbl31)
        Me.Panel2.Controls.Add(Me.lbl30)
        Me.Panel2.Controls.Add(Me.lbl29)
        Me.Panel2.Controls.Add(Me.cmb34ENMM)
        Me.Panel2.Controls.Add(Me.cmb34ENHH)
        Me.Panel2.Controls.Add(Me.cmb33ENMM)
        Me.Panel2.Controls.Add(Me.cmb33ENHH)
        Me.Panel2.Controls.Add(Me.cmb32ENMM)
        Me.Panel2.Controls.Add(Me.cmb32ENHH)
        Me.Panel2.Controls.Add(Me.cmb34STMM)
        Me.Panel2.Controls.Add(Me.cmb34STHH)
        Me.Panel2.Controls.Add(Me.cmb33STMM)
        Me.Panel2.Controls.Add(Me.cmb33STHH)
        Me.Panel2.Controls.Add(Me.cmb32STMM)
        Me.Panel2.Controls.Add(Me.cmb32STHH)
        Me.Panel2.Controls.Add(Me.cmb31ENMM)
        Me.Panel2.Controls.Add(Me.cmb31ENHH)
        Me.Panel2.Controls.Add(Me.cmb31STMM)
        Me.Panel2.Controls.Add(Me.cmb31STHH)
        Me.Panel2.Controls.Add(Me.lbl12)
        Me.Panel2.Controls.Add(Me.lbl11)
        Me.Panel2.Controls.Add(Me.lbl10)
        Me.Panel2.Controls.Add(Me.lbl09)
        Me.Panel2.Location = New System.Drawing.Point(8, 314)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(567, 142)
        Me.Panel2.TabIndex = 36
        '
        'lbl32
        '
        Me.lbl32.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl32.Location = New System.Drawing.Point(387, 109)
        Me.lbl32.Name = "lbl32"
        Me.lbl32.Size = New System.Drawing.Size(31, 26)
        Me.lbl32.TabIndex = 31
        Me.lbl32.Text = "～"
        '
        'lbl31
        '
        Me.lbl31.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl31.Location = New System.Drawing.Point(387, 75)
        Me.lbl31.Name = "lbl31"
        Me.lbl31.Size = New System.Drawing.Size(31, 26)
        Me.lbl31.TabIndex = 30
        Me.lbl31.Text = "～"
        '
        'lbl30
        '
        Me.lbl30.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl30.Location = New System.Drawing.Point(387, 41)
        Me.lbl30.Name = "lbl30"
        Me.lbl30.Size = New System.Drawing.Size(31, 26)
        Me.lbl30.TabIndex = 29
        Me.lbl30.Text = "～"
        '
        'lbl29
        '
        Me.lbl29.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl29.Location = New System.Drawing.Point(387, 7)
        Me.lbl29.Name = "lbl29"
        Me.lbl29.Size = New System.Drawing.Size(31, 26)
        Me.lbl29.TabIndex = 28
        Me.lbl29.Text = "～"
        '
        'cmb34ENMM
        '
        Me.cmb34ENMM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb34ENMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb34ENMM.FormattingEnabled = True
        Me.cmb34ENMM.Location = New System.Drawing.Point(486, 104)
        Me.cmb34ENMM.Name = "cmb34ENMM"
        Me.cmb34ENMM.Size = New System.Drawing.Size(60, 35)
        Me.cmb34ENMM.TabIndex = 58
        '
        'cmb34ENHH
        '
        Me.cmb34ENHH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb34ENHH.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb34ENHH.FormattingEnabled = True
        Me.cmb34ENHH.Location = New System.Drawing.Point(420, 104)
        Me.cmb34ENHH.Name = "cmb34ENHH"
        Me.cmb34ENHH.Size = New System.Drawing.Size(60, 35)
        Me.cmb34ENHH.TabIndex = 57
        '
        'cmb33ENMM
        '
        Me.cmb33ENMM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb33ENMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb33ENMM.FormattingEnabled = True
        Me.cmb33ENMM.Location = New System.Drawing.Point(486, 70)
        Me.cmb33ENMM.Name = "cmb33ENMM"
        Me.cmb33ENMM.Size = New System.Drawing.Size(60, 35)
        Me.cmb33ENMM.TabIndex = 54
        '
        'cmb33ENHH
        '
        Me.cmb33ENHH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb33ENHH.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb33ENHH.FormattingEnabled = True
        Me.cmb33ENHH.Location = New System.Drawing.Point(420, 70)
        Me.cmb33ENHH.Name = "cmb33ENHH"
        Me.cmb33ENHH.Size = New System.Drawing.Size(60, 35)
        Me.cmb33ENHH.TabIndex = 53
        '
        'cmb32ENMM
        '
        Me.cmb32ENMM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb32ENMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb32ENMM.FormattingEnabled = True
        Me.cmb32ENMM.Location = New System.Drawing.Point(486, 36)
        Me.cmb32ENMM.Name = "cmb32ENMM"
        Me.cmb32ENMM.Size = New System.Drawing.Size(60, 35)
        Me.cmb32ENMM.TabIndex = 50
        '
        'cmb32ENHH
        '
        Me.cmb32ENHH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb32ENHH.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb32ENHH.FormattingEnabled = True
        Me.cmb32ENHH.Location = New System.Drawing.Point(420, 36)
        Me.cmb32ENHH.Name = "cmb32ENHH"
        Me.cmb32ENHH.Size = New System.Drawing.Size(60, 35)
        Me.cmb32ENHH.TabIndex = 49
        '
        'cmb34STMM
        '
        Me.cmb34STMM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb34STMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb34STMM.FormattingEnabled = True
        Me.cmb34STMM.Location = New System.Drawing.Point(325, 104)
        Me.cmb34STMM.Name = "cmb34STMM"
        Me.cmb34STMM.Size = New System.Drawing.Size(60, 35)
        Me.cmb34STMM.TabIndex = 56
        '
        'cmb34STHH
        '
        Me.cmb34STHH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb34STHH.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb34STHH.FormattingEnabled = True
        Me.cmb34STHH.Location = New System.Drawing.Point(259, 104)
        Me.cmb34STHH.Name = "cmb34STHH"
        Me.cmb34STHH.Size = New System.Drawing.Size(60, 35)
        Me.cmb34STHH.TabIndex = 55
        '
        'cmb33STMM
        '
        Me.cmb33STMM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb33STMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb33STMM.FormattingEnabled = True
        Me.cmb33STMM.Location = New System.Drawing.Point(325, 70)
        Me.cmb33STMM.Name = "cmb33STMM"
        Me.cmb33STMM.Size = New System.Drawing.Size(60, 35)
        Me.cmb33STMM.TabIndex = 52
        '
        'cmb33STHH
        '
        Me.cmb33STHH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb33STHH.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb33STHH.FormattingEnabled = True
        Me.cmb33STHH.Location = New System.Drawing.Point(259, 70)
        Me.cmb33STHH.Name = "cmb33STHH"
        Me.cmb33STHH.Size = New System.Drawing.Size(60, 35)
        Me.cmb33STHH.TabIndex = 51
        '
        'cmb32STMM
        '
        Me.cmb32STMM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb32STMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb32STMM.FormattingEnabled = True
        Me.cmb32STMM.Location = New System.Drawing.Point(325, 36)
        Me.cmb32STMM.Name = "cmb32STMM"
        Me.cmb32STMM.Size = New System.Drawing.Size(60, 35)
        Me.cmb32STMM.TabIndex = 48
        '
        'cmb32STHH
        '
        Me.cmb32STHH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb32STHH.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb32STHH.FormattingEnabled = True
        Me.cmb32STHH.Location = New System.Drawing.Point(259, 36)
        Me.cmb32STHH.Name = "cmb32STHH"
        Me.cmb32STHH.Size = New System.Drawing.Size(60, 35)
        Me.cmb32STHH.TabIndex = 47
        '
        'cmb31ENMM
        '
        Me.cmb31ENMM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb31ENMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb31ENMM.FormattingEnabled = True
        Me.cmb31ENMM.Location = New System.Drawing.Point(486, 2)
        Me.cmb31ENMM.Name = "cmb31ENMM"
        Me.cmb31ENMM.Size = New System.Drawing.Size(60, 35)
        Me.cmb31ENMM.TabIndex = 46
        '
        'cmb31ENHH
        '
        Me.cmb31ENHH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb31ENHH.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb31ENHH.FormattingEnabled = True
        Me.cmb31ENHH.Location = New System.Drawing.Point(420, 2)
        Me.cmb31ENHH.Name = "cmb31ENHH"
        Me.cmb31ENHH.Size = New System.Drawing.Size(60, 35)
        Me.cmb31ENHH.TabIndex = 45
        '
        'cmb31STMM
        '
        Me.cmb31STMM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb31STMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb31STMM.FormattingEnabled = True
        Me.cmb31STMM.Location = New System.Drawing.Point(325, 2)
        Me.cmb31STMM.Name = "cmb31STMM"
        Me.cmb31STMM.Size = New System.Drawing.Size(60, 35)
        Me.cmb31STMM.TabIndex = 44
        '
        'cmb31STHH
        '
        Me.cmb31STHH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb31STHH.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb31STHH.FormattingEnabled = True
        Me.cmb31STHH.Location = New System.Drawing.Point(259, 2)
        Me.cmb31STHH.Name = "cmb31STHH"
        Me.cmb31STHH.Size = New System.Drawing.Size(60, 35)
        Me.cmb31STHH.TabIndex = 43
        '
        'lbl12
        '
        Me.lbl12.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl12.Location = New System.Drawing.Point(1, 109)
        Me.lbl12.Name = "lbl12"
        Me.lbl12.Size = New System.Drawing.Size(258, 26)
        Me.lbl12.TabIndex = 3
        Me.lbl12.Text = "第三季節 第四時間帯"
        '
        'lbl11
        '
        Me.lbl11.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl11.Location = New System.Drawing.Point(1, 75)
        Me.lbl11.Name = "lbl11"
        Me.lbl11.Size = New System.Drawing.Size(258, 26)
        Me.lbl11.TabIndex = 2
        Me.lbl11.Text = "第三季節 第三時間帯"
        '
        'lbl10
        '
        Me.lbl10.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl10.Location = New System.Drawing.Point(1, 41)
        Me.lbl10.Name = "lbl10"
        Me.lbl10.Size = New System.Drawing.Size(258, 26)
        Me.lbl10.TabIndex = 1
        Me.lbl10.Text = "第三季節 第二時間帯"
        '
        'lbl09
        '
        Me.lbl09.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl09.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl09.Location = New System.Drawing.Point(1, 7)
        Me.lbl09.Name = "lbl09"
        Me.lbl09.Size = New System.Drawing.Size(258, 26)
        Me.lbl09.TabIndex = 0
        Me.lbl09.Text = "第三季節 第一時間帯"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lbl27)
        Me.Panel1.Controls.Add(Me.lbl26)
        Me.Panel1.Controls.Add(Me.lbl25)
        Me.Panel1.Controls.Add(Me.cmb24ENMM)
        Me.Panel1.Controls.Add(Me.cmb24ENHH)
        Me.Panel1.Controls.Add(Me.cmb23ENMM)
        Me.Panel1.Controls.Add(Me.cmb23ENHH)
        Me.Panel1.Controls.Add(Me.cmb22ENMM)
        Me.Panel1.Controls.Add(Me.cmb22ENHH)
        Me.Panel1.Controls.Add(Me.cmb24STMM)
        Me.Panel1.Controls.Add(Me.cmb24STHH)
        Me.Panel1.Controls.Add(Me.cmb23STMM)
        Me.Panel1.Controls.Add(Me.cmb23STHH)
        Me.Panel1.Controls.Add(Me.cmb22STMM)
        Me.Panel1.Controls.Add(Me.cmb22STHH)
        Me.Panel1.Controls.Add(Me.cmb21ENMM)
        Me.Panel1.Controls.Add(Me.cmb21ENHH)
        Me.Panel1.Controls.Add(Me.cmb21STMM)
        Me.Panel1.Controls.Add(Me.cmb21STHH)
        Me.Panel1.Controls.Add(Me.lbl08)
        Me.Panel1.Controls.Add(Me.lbl07)
        Me.Panel1.Controls.Add(Me.lbl06)
        Me.Panel1.Controls.Add(Me.lbl05)
        Me.Panel1.Location = New System.Drawing.Point(8, 171)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(567, 142)
        Me.Panel1.TabIndex = 35
        '
        'lbl27
        '
        Me.lbl27.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl27.Location = New System.Drawing.Point(387, 75)
        Me.lbl27.Name = "lbl27"
        Me.lbl27.Size = New System.Drawing.Size(31, 26)
        Me.lbl27.TabIndex = 30
        Me.lbl27.Text = "～"
        '
        'lbl26
        '
        Me.lbl26.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl26.Location = New System.Drawing.Point(387, 41)
        Me.lbl26.Name = "lbl26"
        Me.lbl26.Size = New System.Drawing.Size(31, 26)
        Me.lbl26.TabIndex = 29
        Me.lbl26.Text = "～"
        '
        'lbl25
        '
        Me.lbl25.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl25.Location = New System.Drawing.Point(387, 7)
        Me.lbl25.Name = "lbl25"
        Me.lbl25.Size = New System.Drawing.Size(31, 26)
        Me.lbl25.TabIndex = 28
        Me.lbl25.Text = "～"
        '
        'cmb24ENMM
        '
        Me.cmb24ENMM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb24ENMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb24ENMM.FormattingEnabled = True
        Me.cmb24ENMM.Location = New System.Drawing.Point(486, 104)
        Me.cmb24ENMM.Name = "cmb24ENMM"
        Me.cmb24ENMM.Size = New System.Drawing.Size(60, 35)
        Me.cmb24ENMM.TabIndex = 42
        '
        'cmb24ENHH
        '
        Me.cmb24ENHH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb24ENHH.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb24ENHH.FormattingEnabled = True
        Me.cmb24ENHH.Location = New System.Drawing.Point(420, 104)
        Me.cmb24ENHH.Name = "cmb24ENHH"
        Me.cmb24ENHH.Size = New System.Drawing.Size(60, 35)
        Me.cmb24ENHH.TabIndex = 41
        '
        'cmb23ENMM
        '
        Me.cmb23ENMM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb23ENMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb23ENMM.FormattingEnabled = True
        Me.cmb23ENMM.Location = New System.Drawing.Point(486, 70)
        Me.cmb23ENMM.Name = "cmb23ENMM"
        Me.cmb23ENMM.Size = New System.Drawing.Size(60, 35)
        Me.cmb23ENMM.TabIndex = 38
        '
        'cmb23ENHH
        '
        Me.cmb23ENHH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb23ENHH.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb23ENHH.FormattingEnabled = True
        Me.cmb23ENHH.Location = New System.Drawing.Point(420, 70)
        Me.cmb23ENHH.Name = "cmb23ENHH"
        Me.cmb23ENHH.Size = New System.Drawing.Size(60, 35)
        Me.cmb23ENHH.TabIndex = 37
        '
        'cmb22ENMM
        '
        Me.cmb22ENMM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb22ENMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb22ENMM.FormattingEnabled = True
        Me.cmb22ENMM.Location = New System.Drawing.Point(486, 36)
        Me.cmb22ENMM.Name = "cmb22ENMM"
        Me.cmb22ENMM.Size = New System.Drawing.Size(60, 35)
        Me.cmb22ENMM.TabIndex = 34
        '
        'cmb22ENHH
        '
        Me.cmb22ENHH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb22ENHH.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb22ENHH.FormattingEnabled = True
        Me.cmb22ENHH.Location = New System.Drawing.Point(420, 36)
        Me.cmb22ENHH.Name = "cmb22ENHH"
        Me.cmb22ENHH.Size = New System.Drawing.Size(60, 35)
        Me.cmb22ENHH.TabIndex = 33
        '
        'cmb24STMM
        '
        Me.cmb24STMM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb24STMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb24STMM.FormattingEnabled = True
        Me.cmb24STMM.Location = New System.Drawing.Point(325, 104)
        Me.cmb24STMM.Name = "cmb24STMM"
        Me.cmb24STMM.Size = New System.Drawing.Size(60, 35)
        Me.cmb24STMM.TabIndex = 40
        '
        'cmb24STHH
        '
        Me.cmb24STHH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb24STHH.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb24STHH.FormattingEnabled = True
        Me.cmb24STHH.Location = New System.Drawing.Point(259, 104)
        Me.cmb24STHH.Name = "cmb24STHH"
        Me.cmb24STHH.Size = New System.Drawing.Size(60, 35)
        Me.cmb24STHH.TabIndex = 39
        '
        'cmb23STMM
        '
        Me.cmb23STMM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb23STMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb23STMM.FormattingEnabled = True
        Me.cmb23STMM.Location = New System.Drawing.Point(325, 70)
        Me.cmb23STMM.Name = "cmb23STMM"
        Me.cmb23STMM.Size = New System.Drawing.Size(60, 35)
        Me.cmb23STMM.TabIndex = 36
        '
        'cmb23STHH
        '
        Me.cmb23STHH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb23STHH.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb23STHH.FormattingEnabled = True
        Me.cmb23STHH.Location = New System.Drawing.Point(259, 70)
        Me.cmb23STHH.Name = "cmb23STHH"
        Me.cmb23STHH.Size = New System.Drawing.Size(60, 35)
        Me.cmb23STHH.TabIndex = 35
        '
        'cmb22STMM
        '
        Me.cmb22STMM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb22STMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb22STMM.FormattingEnabled = True
        Me.cmb22STMM.Location = New System.Drawing.Point(325, 36)
        Me.cmb22STMM.Name = "cmb22STMM"
        Me.cmb22STMM.Size = New System.Drawing.Size(60, 35)
        Me.cmb22STMM.TabIndex = C_COMBOEACH_CNT
        '
        'cmb22STHH
        '
        Me.cmb22STHH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb22STHH.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb22STHH.FormattingEnabled = True
        Me.cmb22STHH.Location = New System.Drawing.Point(259, 36)
        Me.cmb22STHH.Name = "cmb22STHH"
        Me.cmb22STHH.Size = New System.Drawing.Size(60, 35)
        Me.cmb22STHH.TabIndex = 31
        '
        'cmb21ENMM
        '
        Me.cmb21ENMM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb21ENMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb21ENMM.FormattingEnabled = True
        Me.cmb21ENMM.Location = New System.Drawing.Point(486, 2)
        Me.cmb21ENMM.Name = "cmb21ENMM"
        Me.cmb21ENMM.Size = New System.Drawing.Size(60, 35)
        Me.cmb21ENMM.TabIndex = 30
        '
        'cmb21ENHH
        '
        Me.cmb21ENHH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb21ENHH.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb21ENHH.FormattingEnabled = True
        Me.cmb21ENHH.Location = New System.Drawing.Point(420, 2)
        Me.cmb21ENHH.Name = "cmb21ENHH"
        Me.cmb21ENHH.Size = New System.Drawing.Size(60, 35)
        Me.cmb21ENHH.TabIndex = 29
        '
        'cmb21STMM
        '
        Me.cmb21STMM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb21STMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb21STMM.FormattingEnabled = True
        Me.cmb21STMM.Location = New System.Drawing.Point(325, 2)
        Me.cmb21STMM.Name = "cmb21STMM"
        Me.cmb21STMM.Size = New System.Drawing.Size(60, 35)
        Me.cmb21STMM.TabIndex = 28
        '
        'cmb21STHH
        '
        Me.cmb21STHH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb21STHH.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb21STHH.FormattingEnabled = True
        Me.cmb21STHH.Location = New System.Drawing.Point(259, 2)
        Me.cmb21STHH.Name = "cmb21STHH"
        Me.cmb21STHH.Size = New System.Drawing.Size(60, 35)
        Me.cmb21STHH.TabIndex = 27
        '
        'lbl08
        '
        Me.lbl08.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl08.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl08.Location = New System.Drawing.Point(1, 109)
        Me.lbl08.Name = "lbl08"
        Me.lbl08.Size = New System.Drawing.Size(258, 26)
        Me.lbl08.TabIndex = 3
        Me.lbl08.Text = "第二季節 第四時間帯"
        '
        'lbl07
        '
        Me.lbl07.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl07.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl07.Location = New System.Drawing.Point(1, 75)
        Me.lbl07.Name = "lbl07"
        Me.lbl07.Size = New System.Drawing.Size(258, 26)
        Me.lbl07.TabIndex = 2
        Me.lbl07.Text = "第二季節 第三時間帯"
        '
        'lbl06
        '
        Me.lbl06.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl06.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl06.Location = New System.Drawing.Point(1, 41)
        Me.lbl06.Name = "lbl06"
        Me.lbl06.Size = New System.Drawing.Size(258, 26)
        Me.lbl06.TabIndex = 1
        Me.lbl06.Text = "第二季節 第二時間帯"
        '
        'lbl05
        '
        Me.lbl05.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl05.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl05.Location = New System.Drawing.Point(1, 7)
        Me.lbl05.Name = "lbl05"
        Me.lbl05.Size = New System.Drawing.Size(258, 26)
        Me.lbl05.TabIndex = 0
        Me.lbl05.Text = "第二季節 第一時間帯"
        '
        'lblTtl03
        '
        Me.lblTtl03.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTtl03.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTtl03.Location = New System.Drawing.Point(432, 2)
        Me.lblTtl03.Name = "lblTtl03"
        Me.lblTtl03.Size = New System.Drawing.Size(122, 26)
        Me.lblTtl03.TabIndex = 31
        Me.lblTtl03.Text = "終了時分"
        Me.lblTtl03.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTtl02
        '
        Me.lblTtl02.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTtl02.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTtl02.Location = New System.Drawing.Point(265, 2)
        Me.lblTtl02.Name = "lblTtl02"
        Me.lblTtl02.Size = New System.Drawing.Size(132, 26)
        Me.lblTtl02.TabIndex = 30
        Me.lblTtl02.Text = "開始時分"
        Me.lblTtl02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTtl01
        '
        Me.lblTtl01.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTtl01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTtl01.Location = New System.Drawing.Point(10, 2)
        Me.lblTtl01.Name = "lblTtl01"
        Me.lblTtl01.Size = New System.Drawing.Size(260, 26)
        Me.lblTtl01.TabIndex = 29
        Me.lblTtl01.Text = "季節帯、時間帯別"
        Me.lblTtl01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnl01
        '
        Me.pnl01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl01.Controls.Add(Me.lbl24)
        Me.pnl01.Controls.Add(Me.lbl23)
        Me.pnl01.Controls.Add(Me.lbl22)
        Me.pnl01.Controls.Add(Me.lbl21)
        Me.pnl01.Controls.Add(Me.cmb14ENMM)
        Me.pnl01.Controls.Add(Me.cmb14ENHH)
        Me.pnl01.Controls.Add(Me.cmb13ENMM)
        Me.pnl01.Controls.Add(Me.cmb13ENHH)
        Me.pnl01.Controls.Add(Me.cmb12ENMM)
        Me.pnl01.Controls.Add(Me.cmb12ENHH)
        Me.pnl01.Controls.Add(Me.cmb14STMM)
        Me.pnl01.Controls.Add(Me.cmb14STHH)
        Me.pnl01.Controls.Add(Me.cmb13STMM)
        Me.pnl01.Controls.Add(Me.cmb13STHH)
        Me.pnl01.Controls.Add(Me.cmb12STMM)
        Me.pnl01.Controls.Add(Me.cmb12STHH)
        Me.pnl01.Controls.Add(Me.cmb11ENMM)
        Me.pnl01.Controls.Add(Me.cmb11ENHH)
        Me.pnl01.Controls.Add(Me.cmb11STMM)
        Me.pnl01.Controls.Add(Me.cmb11STHH)
        Me.pnl01.Controls.Add(Me.lbl04)
        Me.pnl01.Controls.Add(Me.lbl03)
        Me.pnl01.Controls.Add(Me.lbl02)
        Me.pnl01.Controls.Add(Me.lbl01)
        Me.pnl01.Location = New System.Drawing.Point(8, 28)
        Me.pnl01.Name = "pnl01"
        Me.pnl01.Size = New System.Drawing.Size(567, 142)
        Me.pnl01.TabIndex = 10
        '
        'lbl24
        '
        Me.lbl24.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl24.Location = New System.Drawing.Point(387, 109)
        Me.lbl24.Name = "lbl24"
        Me.lbl24.Size = New System.Drawing.Size(31, 26)
        Me.lbl24.TabIndex = 31
        Me.lbl24.Text = "～"
        '
        'lbl23
        '
        Me.lbl23.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl23.Location = New System.Drawing.Point(387, 75)
        Me.lbl23.Name = "lbl23"
        Me.lbl23.Size = New System.Drawing.Size(31, 26)
        Me.lbl23.TabIndex = 30
        Me.lbl23.Text = "～"
        '
        'lbl22
        '
        Me.lbl22.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl22.Location = New System.Drawing.Point(387, 41)
        Me.lbl22.Name = "lbl22"
        Me.lbl22.Size = New System.Drawing.Size(31, 26)
        Me.lbl22.TabIndex = 29
        Me.lbl22.Text = "～"
        '
        'lbl21
        '
        Me.lbl21.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl21.Location = New System.Drawing.Point(387, 7)
        Me.lbl21.Name = "lbl21"
        Me.lbl21.Size = New System.Drawing.Size(31, 26)
        Me.lbl21.TabIndex = 28
        Me.lbl21.Text = "～"
        '
        'cmb14ENMM
        '
        Me.cmb14ENMM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb14ENMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb14ENMM.FormattingEnabled = True
        Me.cmb14ENMM.Location = New System.Drawing.Point(486, 104)
        Me.cmb14ENMM.Name = "cmb14ENMM"
        Me.cmb14ENMM.Size = New System.Drawing.Size(60, 35)
        Me.cmb14ENMM.TabIndex = 26
        '
        'cmb14ENHH
        '
        Me.cmb14ENHH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb14ENHH.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb14ENHH.FormattingEnabled = True
        Me.cmb14ENHH.Location = New System.Drawing.Point(420, 104)
        Me.cmb14ENHH.Name = "cmb14ENHH"
        Me.cmb14ENHH.Size = New System.Drawing.Size(60, 35)
        Me.cmb14ENHH.TabIndex = 25
        '
        'cmb13ENMM
        '
        Me.cmb13ENMM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb13ENMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb13ENMM.FormattingEnabled = True
        Me.cmb13ENMM.Location = New System.Drawing.Point(486, 70)
        Me.cmb13ENMM.Name = "cmb13ENMM"
        Me.cmb13ENMM.Size = New System.Drawing.Size(60, 35)
        Me.cmb13ENMM.TabIndex = 22
        '
        'cmb13ENHH
        '
        Me.cmb13ENHH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb13ENHH.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb13ENHH.FormattingEnabled = True
        Me.cmb13ENHH.Location = New System.Drawing.Point(420, 70)
        Me.cmb13ENHH.Name = "cmb13ENHH"
        Me.cmb13ENHH.Size = New System.Drawing.Size(60, 35)
        Me.cmb13ENHH.TabIndex = 21
        '
        'cmb12ENMM
        '
        Me.cmb12ENMM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb12ENMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb12ENMM.FormattingEnabled = True
        Me.cmb12ENMM.Location = New System.Drawing.Point(486, 36)
        Me.cmb12ENMM.Name = "cmb12ENMM"
        Me.cmb12ENMM.Size = New System.Drawing.Size(60, 35)
        Me.cmb12ENMM.TabIndex = 18
        '
        'cmb12ENHH
        '
        Me.cmb12ENHH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb12ENHH.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb12ENHH.FormattingEnabled = True
        Me.cmb12ENHH.Location = New System.Drawing.Point(420, 36)
        Me.cmb12ENHH.Name = "cmb12ENHH"
        Me.cmb12ENHH.Size = New System.Drawing.Size(60, 35)
        Me.cmb12ENHH.TabIndex = 17
        '
        'cmb14STMM
        '
        Me.cmb14STMM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb14STMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb14STMM.FormattingEnabled = True
        Me.cmb14STMM.Location = New System.Drawing.Point(325, 104)
        Me.cmb14STMM.Name = "cmb14STMM"
        Me.cmb14STMM.Size = New System.Drawing.Size(60, 35)
        Me.cmb14STMM.TabIndex = 24
        '
        'cmb14STHH
        '
        Me.cmb14STHH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb14STHH.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb14STHH.FormattingEnabled = True
        Me.cmb14STHH.Location = New System.Drawing.Point(259, 104)
        Me.cmb14STHH.Name = "cmb14STHH"
        Me.cmb14STHH.Size = New System.Drawing.Size(60, 35)
        Me.cmb14STHH.TabIndex = 23
        '
        'cmb13STMM
        '
        Me.cmb13STMM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb13STMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb13STMM.FormattingEnabled = True
        Me.cmb13STMM.Location = New System.Drawing.Point(325, 70)
        Me.cmb13STMM.Name = "cmb13STMM"
        Me.cmb13STMM.Size = New System.Drawing.Size(60, 35)
        Me.cmb13STMM.TabIndex = 20
        '
        'cmb13STHH
        '
        Me.cmb13STHH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb13STHH.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb13STHH.FormattingEnabled = True
        Me.cmb13STHH.Location = New System.Drawing.Point(259, 70)
        Me.cmb13STHH.Name = "cmb13STHH"
        Me.cmb13STHH.Size = New System.Drawing.Size(60, 35)
        Me.cmb13STHH.TabIndex = 19
        '
        'cmb12STMM
        '
        Me.cmb12STMM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb12STMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb12STMM.FormattingEnabled = True
        Me.cmb12STMM.Location = New System.Drawing.Point(325, 36)
        Me.cmb12STMM.Name = "cmb12STMM"
        Me.cmb12STMM.Size = New System.Drawing.Size(60, 35)
        Me.cmb12STMM.TabIndex = 16
        '
        'cmb12STHH
        '
        Me.cmb12STHH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb12STHH.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb12STHH.FormattingEnabled = True
        Me.cmb12STHH.Location = New System.Drawing.Point(259, 36)
        Me.cmb12STHH.Name = "cmb12STHH"
        Me.cmb12STHH.Size = New System.Drawing.Size(60, 35)
        Me.cmb12STHH.TabIndex = 15
        '
        'cmb11ENMM
        '
        Me.cmb11ENMM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb11ENMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb11ENMM.FormattingEnabled = True
        Me.cmb11ENMM.Location = New System.Drawing.Point(486, 2)
        Me.cmb11ENMM.Name = "cmb11ENMM"
        Me.cmb11ENMM.Size = New System.Drawing.Size(60, 35)
        Me.cmb11ENMM.TabIndex = 14
        '
        'cmb11ENHH
        '
        Me.cmb11ENHH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb11ENHH.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb11ENHH.FormattingEnabled = True
        Me.cmb11ENHH.Location = New System.Drawing.Point(420, 2)
        Me.cmb11ENHH.Name = "cmb11ENHH"
        Me.cmb11ENHH.Size = New System.Drawing.Size(60, 35)
        Me.cmb11ENHH.TabIndex = 13
        '
        'cmb11STMM
        '
        Me.cmb11STMM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb11STMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb11STMM.FormattingEnabled = True
        Me.cmb11STMM.Location = New System.Drawing.Point(325, 2)
        Me.cmb11STMM.Name = "cmb11STMM"
        Me.cmb11STMM.Size = New System.Drawing.Size(60, 35)
        Me.cmb11STMM.TabIndex = 12
        '
        'cmb11STHH
        '
        Me.cmb11STHH.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb11STHH.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb11STHH.FormattingEnabled = True
        Me.cmb11STHH.Location = New System.Drawing.Point(259, 2)
        Me.cmb11STHH.Name = "cmb11STHH"
        Me.cmb11STHH.Size = New System.Drawing.Size(60, 35)
        Me.cmb11STHH.TabIndex = 11
        '
        'lbl04
        '
        Me.lbl04.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl04.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl04.Location = New System.Drawing.Point(1, 109)
        Me.lbl04.Name = "lbl04"
        Me.lbl04.Size = New System.Drawing.Size(258, 26)
        Me.lbl04.TabIndex = 3
        Me.lbl04.Text = "第一季節 第四時間帯"
        '
        'lbl03
        '
        Me.lbl03.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl03.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl03.Location = New System.Drawing.Point(1, 75)
        Me.lbl03.Name = "lbl03"
        Me.lbl03.Size = New System.Drawing.Size(258, 26)
        Me.lbl03.TabIndex = 2
        Me.lbl03.Text = "第一季節 第三時間帯"
        '
        'lbl02
        '
        Me.lbl02.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl02.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl02.Location = New System.Drawing.Point(1, 41)
        Me.lbl02.Name = "lbl02"
        Me.lbl02.Size = New System.Drawing.Size(258, 26)
        Me.lbl02.TabIndex = 1
        Me.lbl02.Text = "第一季節 第二時間帯"
        '
        'lbl01
        '
        Me.lbl01.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl01.Location = New System.Drawing.Point(1, 7)
        Me.lbl01.Name = "lbl01"
        Me.lbl01.Size = New System.Drawing.Size(258, 26)
        Me.lbl01.TabIndex = 0
        Me.lbl01.Text = "第一季節 第一時間帯"
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Navy
        Me.btnCancel.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(6, 633)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(92, 33)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "戻る"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.Red
        Me.btnOK.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.White
        Me.btnOK.Location = New System.Drawing.Point(499, 633)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(98, 33)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "登録"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnGetNewVal
        '
        Me.btnGetNewVal.BackColor = System.Drawing.Color.Olive
        Me.btnGetNewVal.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnGetNewVal.ForeColor = System.Drawing.Color.White
        Me.btnGetNewVal.Location = New System.Drawing.Point(5, 0)
        Me.btnGetNewVal.Name = "btnGetNewVal"
        Me.btnGetNewVal.Size = New System.Drawing.Size(162, 28)
        Me.btnGetNewVal.TabIndex = 6
        Me.btnGetNewVal.Text = "現在値取得"
        Me.btnGetNewVal.UseVisualStyleBackColor = False
        '
        'cmbCHNO
        '
        Me.cmbCHNO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCHNO.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCHNO.FormattingEnabled = True
        Me.cmbCHNO.Location = New System.Drawing.Point(406, 2)
        Me.cmbCHNO.Name = "cmbCHNO"
        Me.cmbCHNO.Size = New System.Drawing.Size(188, 24)
        Me.cmbCHNO.TabIndex = 7
        '
        'lblTitle01
        '
        Me.lblTitle01.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTitle01.Location = New System.Drawing.Point(375, 1)
        Me.lblTitle01.Name = "lblTitle01"
        Me.lblTitle01.Size = New System.Drawing.Size(34, 26)
        Me.lblTitle01.TabIndex = C_COMBOEACH_CNT
        Me.lblTitle01.Text = "CH"
        Me.lblTitle01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLblMsg})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 665)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(600, 22)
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
        'txtBlinkMsg
        '
        Me.txtBlinkMsg.BackColor = System.Drawing.Color.Yellow
        Me.txtBlinkMsg.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBlinkMsg.Location = New System.Drawing.Point(50, 305)
        Me.txtBlinkMsg.Name = "txtBlinkMsg"
        Me.txtBlinkMsg.Size = New System.Drawing.Size(501, 23)
        Me.txtBlinkMsg.TabIndex = 10
        Me.txtBlinkMsg.TabStop = False
        Me.txtBlinkMsg.Text = "処理中です、しばらくお待ちください。"
        Me.txtBlinkMsg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtBlinkMsg.Visible = False
        '
        'btnALLEndTime
        '
        Me.btnALLEndTime.BackColor = System.Drawing.Color.Blue
        Me.btnALLEndTime.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnALLEndTime.ForeColor = System.Drawing.Color.White
        Me.btnALLEndTime.Location = New System.Drawing.Point(386, 635)
        Me.btnALLEndTime.Name = "btnALLEndTime"
        Me.btnALLEndTime.Size = New System.Drawing.Size(105, 29)
        Me.btnALLEndTime.TabIndex = 4
        Me.btnALLEndTime.Text = "終了一括"
        Me.btnALLEndTime.UseVisualStyleBackColor = False
        '
        'btnALLStartTime
        '
        Me.btnALLStartTime.BackColor = System.Drawing.Color.Blue
        Me.btnALLStartTime.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnALLStartTime.ForeColor = System.Drawing.Color.White
        Me.btnALLStartTime.Location = New System.Drawing.Point(263, 635)
        Me.btnALLStartTime.Name = "btnALLStartTime"
        Me.btnALLStartTime.Size = New System.Drawing.Size(123, 29)
        Me.btnALLStartTime.TabIndex = 3
        Me.btnALLStartTime.Text = "開始一括"
        Me.btnALLStartTime.UseVisualStyleBackColor = False
        '
        'cmbCommonMIN
        '
        Me.cmbCommonMIN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCommonMIN.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCommonMIN.FormattingEnabled = True
        Me.cmbCommonMIN.Location = New System.Drawing.Point(180, 636)
        Me.cmbCommonMIN.Name = "cmbCommonMIN"
        Me.cmbCommonMIN.Size = New System.Drawing.Size(50, 27)
        Me.cmbCommonMIN.TabIndex = 2
        '
        'lblTTLFUN
        '
        Me.lblTTLFUN.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTTLFUN.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTTLFUN.Location = New System.Drawing.Point(230, 636)
        Me.lblTTLFUN.Name = "lblTTLFUN"
        Me.lblTTLFUN.Size = New System.Drawing.Size(25, 26)
        Me.lblTTLFUN.TabIndex = 48
        Me.lblTTLFUN.Text = "分"
        Me.lblTTLFUN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbCommonHOUR
        '
        Me.cmbCommonHOUR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCommonHOUR.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCommonHOUR.FormattingEnabled = True
        Me.cmbCommonHOUR.Location = New System.Drawing.Point(105, 636)
        Me.cmbCommonHOUR.Name = "cmbCommonHOUR"
        Me.cmbCommonHOUR.Size = New System.Drawing.Size(50, 27)
        Me.cmbCommonHOUR.TabIndex = 1
        '
        'lblTTLJI
        '
        Me.lblTTLJI.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTTLJI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTTLJI.Location = New System.Drawing.Point(155, 636)
        Me.lblTTLJI.Name = "lblTTLJI"
        Me.lblTTLJI.Size = New System.Drawing.Size(25, 26)
        Me.lblTTLJI.TabIndex = 46
        Me.lblTTLJI.Text = "時"
        Me.lblTTLJI.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FrmKISETUBETUTimeSet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(600, 687)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnALLEndTime)
        Me.Controls.Add(Me.btnALLStartTime)
        Me.Controls.Add(Me.cmbCommonMIN)
        Me.Controls.Add(Me.lblTTLFUN)
        Me.Controls.Add(Me.cmbCommonHOUR)
        Me.Controls.Add(Me.lblTTLJI)
        Me.Controls.Add(Me.txtBlinkMsg)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.cmbCHNO)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnGetNewVal)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.lblTitle01)
        Me.Name = "FrmKISETUBETUTimeSet"
        Me.Text = "季節別時間帯設定"
        Me.pnlMain.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.pnl01.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
