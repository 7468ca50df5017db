<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmKISETUBETUTimeSetSimple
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
        Me.lblTtl03 = New System.Windows.Forms.Label
        Me.lblTtl02 = New System.Windows.Forms.Label
        Me.lblTtl01 = New System.Windows.Forms.Label
        Me.pnl01 = New System.Windows.Forms.Panel
        Me.txtBlinkMsg = New System.Windows.Forms.TextBox
        Me.lbl24 = New System.Windows.Forms.Label
        Me.lbl23 = New System.Windows.Forms.Label
        Me.lbl22 = New System.Windows.Forms.Label
        Me.lbl21 = New System.Windows.Forms.Label
        Me.cmb14ENMM = New System.Windows.Forms.ComboBox
        Me.cmb14ENHH = New System.Windows.Forms.ComboBox
        Me.cmb13ENMM = New System.Windows.Forms.ComboBox
        Me.cmb13ENHH = New System.Windows.Forms.ComboBox
        Me.cmb12ENMM = New System.Windows.Forms.ComboBox
        Me.cmb12ENHH = New System.Windows.Forms.ComboBox
        Me.cmb14STMM = New System.Windows.Forms.ComboBox
        Me.cmb14STHH = New System.Windows.Forms.ComboBox
        Me.cmb13STMM = New System.Windows.Forms.ComboBox
        Me.cmb13STHH = New System.Windows.Forms.ComboBox
        Me.cmb12STMM = New System.Windows.Forms.ComboBox
        Me.cmb12STHH = New System.Windows.Forms.ComboBox
        Me.cmb11ENMM = New System.Windows.Forms.ComboBox
        Me.cmb11ENHH = New System.Windows.Forms.ComboBox
        Me.cmb11STMM = New System.Windows.Forms.ComboBox
        Me.cmb11STHH = New System.Windows.Forms.ComboBox
        Me.lbl04 = New System.Windows.Forms.Label
        Me.lbl03 = New System.Windows.Forms.Label
        Me.lbl02 = New System.Windows.Forms.Label
        Me.lbl01 = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLblMsg = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblTitle = New System.Windows.Forms.Label
        Me.tmrOneTime = New System.Windows.Forms.Timer(Me.components)
        Me.tmrBlink = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnCheckALOn = New System.Windows.Forms.Button
        Me.btnCheckALOff = New System.Windows.Forms.Button
        Me.CheckedListBox1 = New System.Windows.Forms.CheckedListBox
        Me.btnALLEndTime = New System.Windows.Forms.Button
        Me.btnALLStartTime = New System.Windows.Forms.Button
        Me.cmbCommonMIN = New System.Windows.Forms.ComboBox
        Me.lblTTLFUN = New System.Windows.Forms.Label
        Me.cmbCommonHOUR = New System.Windows.Forms.ComboBox
        Me.lblTitle01 = New System.Windows.Forms.Label
        Me.pnlMain.SuspendLayout()
        Me.pnl01.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlMain.Controls.Add(Me.lblTtl03)
        Me.pnlMain.Controls.Add(Me.lblTtl02)
        Me.pnlMain.Controls.Add(Me.lblTtl01)
        Me.pnlMain.Controls.Add(Me.pnl01)
        Me.pnlMain.Location = New System.Drawing.Point(1, 1)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(588, 181)
        Me.pnlMain.TabIndex = 10
        '
        'lblTtl03
        '
        Me.lblTtl03.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTtl03.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTtl03.Location = New System.Drawing.Point(435, 4)
        Me.lblTtl03.Name = "lblTtl03"
        Me.lblTtl03.Size = New System.Drawing.Size(117, 26)
        Me.lblTtl03.TabIndex = 31
        Me.lblTtl03.Text = "終了時分"
        Me.lblTtl03.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTtl02
        '
        Me.lblTtl02.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTtl02.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTtl02.Location = New System.Drawing.Point(271, 4)
        Me.lblTtl02.Name = "lblTtl02"
        Me.lblTtl02.Size = New System.Drawing.Size(120, 26)
        Me.lblTtl02.TabIndex = 30
        Me.lblTtl02.Text = "開始時分"
        Me.lblTtl02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTtl01
        '
        Me.lblTtl01.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTtl01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTtl01.Location = New System.Drawing.Point(26, 4)
        Me.lblTtl01.Name = "lblTtl01"
        Me.lblTtl01.Size = New System.Drawing.Size(212, 26)
        Me.lblTtl01.TabIndex = 29
        Me.lblTtl01.Text = "季節帯、時間帯別"
        '
        'pnl01
        '
        Me.pnl01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl01.Controls.Add(Me.txtBlinkMsg)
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
        Me.pnl01.Location = New System.Drawing.Point(8, 30)
        Me.pnl01.Name = "pnl01"
        Me.pnl01.Size = New System.Drawing.Size(567, 142)
        Me.pnl01.TabIndex = 10
        '
        'txtBlinkMsg
        '
        Me.txtBlinkMsg.BackColor = System.Drawing.Color.Yellow
        Me.txtBlinkMsg.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBlinkMsg.Location = New System.Drawing.Point(31, 58)
        Me.txtBlinkMsg.Name = "txtBlinkMsg"
        Me.txtBlinkMsg.Size = New System.Drawing.Size(501, 23)
        Me.txtBlinkMsg.TabIndex = 10
        Me.txtBlinkMsg.TabStop = False
        Me.txtBlinkMsg.Text = "処理中です、しばらくお待ちください。"
        Me.txtBlinkMsg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtBlinkMsg.Visible = False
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
        Me.btnCancel.Location = New System.Drawing.Point(1, 183)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(87, 33)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "戻る"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.Red
        Me.btnOK.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.White
        Me.btnOK.Location = New System.Drawing.Point(505, 183)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(86, 33)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "登録"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLblMsg})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 218)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(798, 22)
        Me.StatusStrip1.TabIndex = 34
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
        Me.lblTitle.Location = New System.Drawing.Point(598, 186)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(193, 26)
        Me.lblTitle.TabIndex = 35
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
        Me.Panel1.Location = New System.Drawing.Point(591, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(206, 181)
        Me.Panel1.TabIndex = 10
        '
        'btnCheckALOn
        '
        Me.btnCheckALOn.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnCheckALOn.ForeColor = System.Drawing.Color.White
        Me.btnCheckALOn.Location = New System.Drawing.Point(102, 1)
        Me.btnCheckALOn.Name = "btnCheckALOn"
        Me.btnCheckALOn.Size = New System.Drawing.Size(98, 27)
        Me.btnCheckALOn.TabIndex = 8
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
        Me.btnCheckALOff.TabIndex = 7
        Me.btnCheckALOff.Text = "全てチェックOff"
        Me.btnCheckALOff.UseVisualStyleBackColor = False
        '
        'CheckedListBox1
        '
        Me.CheckedListBox1.FormattingEnabled = True
        Me.CheckedListBox1.HorizontalScrollbar = True
        Me.CheckedListBox1.Location = New System.Drawing.Point(1, 31)
        Me.CheckedListBox1.Name = "CheckedListBox1"
        Me.CheckedListBox1.Size = New System.Drawing.Size(198, 144)
        Me.CheckedListBox1.TabIndex = 6
        '
        'btnALLEndTime
        '
        Me.btnALLEndTime.BackColor = System.Drawing.Color.Blue
        Me.btnALLEndTime.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnALLEndTime.ForeColor = System.Drawing.Color.White
        Me.btnALLEndTime.Location = New System.Drawing.Point(367, 186)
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
        Me.btnALLStartTime.Location = New System.Drawing.Point(260, 186)
        Me.btnALLStartTime.Name = "btnALLStartTime"
        Me.btnALLStartTime.Size = New System.Drawing.Size(105, 29)
        Me.btnALLStartTime.TabIndex = 3
        Me.btnALLStartTime.Text = "開始一括"
        Me.btnALLStartTime.UseVisualStyleBackColor = False
        '
        'cmbCommonMIN
        '
        Me.cmbCommonMIN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCommonMIN.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCommonMIN.FormattingEnabled = True
        Me.cmbCommonMIN.Location = New System.Drawing.Point(180, 186)
        Me.cmbCommonMIN.Name = "cmbCommonMIN"
        Me.cmbCommonMIN.Size = New System.Drawing.Size(50, 27)
        Me.cmbCommonMIN.TabIndex = 2
        '
        'lblTTLFUN
        '
        Me.lblTTLFUN.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTTLFUN.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTTLFUN.Location = New System.Drawing.Point(230, 186)
        Me.lblTTLFUN.Name = "lblTTLFUN"
        Me.lblTTLFUN.Size = New System.Drawing.Size(25, 26)
        Me.lblTTLFUN.TabIndex = 54
        Me.lblTTLFUN.Text = "分"
        Me.lblTTLFUN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbCommonHOUR
        '
        Me.cmbCommonHOUR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCommonHOUR.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCommonHOUR.FormattingEnabled = True
        Me.cmbCommonHOUR.Location = New System.Drawing.Point(105, 186)
        Me.cmbCommonHOUR.Name = "cmbCommonHOUR"
        Me.cmbCommonHOUR.Size = New System.Drawing.Size(50, 27)
        Me.cmbCommonHOUR.TabIndex = 1
        '
        'lblTitle01
        '
        Me.lblTitle01.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTitle01.Location = New System.Drawing.Point(155, 186)
        Me.lblTitle01.Name = "lblTitle01"
        Me.lblTitle01.Size = New System.Drawing.Size(25, 26)
        Me.lblTitle01.TabIndex = 52
        Me.lblTitle01.Text = "時"
        Me.lblTitle01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FrmKISETUBETUTimeSetSimple
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Green
        Me.ClientSize = New System.Drawing.Size(798, 240)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnALLEndTime)
        Me.Controls.Add(Me.btnALLStartTime)
        Me.Controls.Add(Me.cmbCommonMIN)
        Me.Controls.Add(Me.lblTTLFUN)
        Me.Controls.Add(Me.cmbCommonHOUR)
        Me.Controls.Add(Me.lblTitle01)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "FrmKISETUBETUTimeSetSimple"
        Me.Text = "季節別時間帯設定(簡易版)"
        Me.pnlMain.ResumeLayout(False)
        Me.pnl01.ResumeLayout(False)
        Me.pnl01.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents lblTtl03 As System.Windows.Forms.Label
    Friend WithEvents lblTtl02 As System.Windows.Forms.Label
    Friend WithEvents lblTtl01 As System.Windows.Forms.Label
    Friend WithEvents pnl01 As System.Windows.Forms.Panel
    Friend WithEvents lbl24 As System.Windows.Forms.Label
    Friend WithEvents lbl23 As System.Windows.Forms.Label
    Friend WithEvents lbl22 As System.Windows.Forms.Label
    Friend WithEvents lbl21 As System.Windows.Forms.Label
    Friend WithEvents cmb14ENMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb14ENHH As System.Windows.Forms.ComboBox
    Friend WithEvents cmb13ENMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb13ENHH As System.Windows.Forms.ComboBox
    Friend WithEvents cmb12ENMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb12ENHH As System.Windows.Forms.ComboBox
    Friend WithEvents cmb14STMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb14STHH As System.Windows.Forms.ComboBox
    Friend WithEvents cmb13STMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb13STHH As System.Windows.Forms.ComboBox
    Friend WithEvents cmb12STMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb12STHH As System.Windows.Forms.ComboBox
    Friend WithEvents cmb11ENMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb11ENHH As System.Windows.Forms.ComboBox
    Friend WithEvents cmb11STMM As System.Windows.Forms.ComboBox
    Friend WithEvents cmb11STHH As System.Windows.Forms.ComboBox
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
    Friend WithEvents btnALLEndTime As System.Windows.Forms.Button
    Friend WithEvents btnALLStartTime As System.Windows.Forms.Button
    Friend WithEvents cmbCommonMIN As System.Windows.Forms.ComboBox
    Friend WithEvents lblTTLFUN As System.Windows.Forms.Label
    Friend WithEvents cmbCommonHOUR As System.Windows.Forms.ComboBox
    Friend WithEvents lblTitle01 As System.Windows.Forms.Label
End Class
