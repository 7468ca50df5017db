<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPrintEcoExcel
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkPrintSet4 = New System.Windows.Forms.CheckBox()
        Me.chkPrintSet3 = New System.Windows.Forms.CheckBox()
        Me.chkPrintSet2 = New System.Windows.Forms.CheckBox()
        Me.chkPrintSet1 = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.pnlDayStatus = New System.Windows.Forms.Panel()
        Me.lblDaySts31 = New System.Windows.Forms.Label()
        Me.lblDaySts30 = New System.Windows.Forms.Label()
        Me.lblDaySts29 = New System.Windows.Forms.Label()
        Me.lblDaySts28 = New System.Windows.Forms.Label()
        Me.lblDaySts27 = New System.Windows.Forms.Label()
        Me.lblDaySts26 = New System.Windows.Forms.Label()
        Me.lblDaySts25 = New System.Windows.Forms.Label()
        Me.lblDaySts24 = New System.Windows.Forms.Label()
        Me.lblDaySts23 = New System.Windows.Forms.Label()
        Me.lblDaySts22 = New System.Windows.Forms.Label()
        Me.lblDaySts21 = New System.Windows.Forms.Label()
        Me.lblDaySts20 = New System.Windows.Forms.Label()
        Me.lblDaySts19 = New System.Windows.Forms.Label()
        Me.lblDaySts18 = New System.Windows.Forms.Label()
        Me.lblDaySts17 = New System.Windows.Forms.Label()
        Me.lblDaySts16 = New System.Windows.Forms.Label()
        Me.lblDaySts15 = New System.Windows.Forms.Label()
        Me.lblDaySts14 = New System.Windows.Forms.Label()
        Me.lblDaySts13 = New System.Windows.Forms.Label()
        Me.lblDaySts12 = New System.Windows.Forms.Label()
        Me.lblDaySts11 = New System.Windows.Forms.Label()
        Me.lblDaySts10 = New System.Windows.Forms.Label()
        Me.lblDaySts09 = New System.Windows.Forms.Label()
        Me.lblDaySts08 = New System.Windows.Forms.Label()
        Me.lblDaySts07 = New System.Windows.Forms.Label()
        Me.lblDaySts06 = New System.Windows.Forms.Label()
        Me.lblDaySts05 = New System.Windows.Forms.Label()
        Me.lblDaySts04 = New System.Windows.Forms.Label()
        Me.lblDaySts03 = New System.Windows.Forms.Label()
        Me.lblDaySts02 = New System.Windows.Forms.Label()
        Me.lblDaySts01 = New System.Windows.Forms.Label()
        Me.tmrOneTime = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.Stlbl1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StSpace = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StRootDir = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StTime = New System.Windows.Forms.ToolStripStatusLabel()
        Me.picANIMATION = New System.Windows.Forms.PictureBox()
        Me.tmrDISP = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.pnlDayStatus.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.picANIMATION, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(37, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "期間"
        Me.Label2.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(93, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 12)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "～"
        '
        'ListBox1
        '
        Me.ListBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(7, 158)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(572, 225)
        Me.ListBox1.TabIndex = 5
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(17, 86)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(61, 16)
        Me.RadioButton4.TabIndex = 2
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "Ch指定"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(17, 56)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(85, 16)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "グループ指定"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(17, 26)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(71, 16)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "全体指定"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(23, 53)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(184, 19)
        Me.DateTimePicker2.TabIndex = 4
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(23, 15)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(184, 19)
        Me.DateTimePicker1.TabIndex = 3
        '
        'BtnExit
        '
        Me.BtnExit.BackColor = System.Drawing.Color.Blue
        Me.BtnExit.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnExit.ForeColor = System.Drawing.Color.White
        Me.BtnExit.Location = New System.Drawing.Point(7, 383)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(126, 46)
        Me.BtnExit.TabIndex = 24
        Me.BtnExit.Text = "戻る"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkPrintSet4)
        Me.GroupBox1.Controls.Add(Me.chkPrintSet3)
        Me.GroupBox1.Controls.Add(Me.chkPrintSet2)
        Me.GroupBox1.Controls.Add(Me.chkPrintSet1)
        Me.GroupBox1.Location = New System.Drawing.Point(142, 30)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(212, 123)
        Me.GroupBox1.TabIndex = 25
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "印刷する帳票"
        '
        'chkPrintSet4
        '
        Me.chkPrintSet4.AutoSize = True
        Me.chkPrintSet4.Checked = True
        Me.chkPrintSet4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrintSet4.Location = New System.Drawing.Point(28, 97)
        Me.chkPrintSet4.Name = "chkPrintSet4"
        Me.chkPrintSet4.Size = New System.Drawing.Size(108, 16)
        Me.chkPrintSet4.TabIndex = 3
        Me.chkPrintSet4.Text = "制御電力一覧表"
        Me.chkPrintSet4.UseVisualStyleBackColor = True
        '
        'chkPrintSet3
        '
        Me.chkPrintSet3.AutoSize = True
        Me.chkPrintSet3.Checked = True
        Me.chkPrintSet3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrintSet3.Location = New System.Drawing.Point(28, 71)
        Me.chkPrintSet3.Name = "chkPrintSet3"
        Me.chkPrintSet3.Size = New System.Drawing.Size(108, 16)
        Me.chkPrintSet3.TabIndex = 2
        Me.chkPrintSet3.Text = "消費電力一覧表"
        Me.chkPrintSet3.UseVisualStyleBackColor = True
        '
        'chkPrintSet2
        '
        Me.chkPrintSet2.AutoSize = True
        Me.chkPrintSet2.Checked = True
        Me.chkPrintSet2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrintSet2.Location = New System.Drawing.Point(28, 45)
        Me.chkPrintSet2.Name = "chkPrintSet2"
        Me.chkPrintSet2.Size = New System.Drawing.Size(157, 16)
        Me.chkPrintSet2.TabIndex = 1
        Me.chkPrintSet2.Text = "月間使用電力量状況グラフ"
        Me.chkPrintSet2.UseVisualStyleBackColor = True
        '
        'chkPrintSet1
        '
        Me.chkPrintSet1.AutoSize = True
        Me.chkPrintSet1.Checked = True
        Me.chkPrintSet1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrintSet1.Location = New System.Drawing.Point(28, 19)
        Me.chkPrintSet1.Name = "chkPrintSet1"
        Me.chkPrintSet1.Size = New System.Drawing.Size(132, 16)
        Me.chkPrintSet1.TabIndex = 0
        Me.chkPrintSet1.Text = "稼動時間状況一覧表"
        Me.chkPrintSet1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButton2)
        Me.GroupBox2.Controls.Add(Me.RadioButton1)
        Me.GroupBox2.Controls.Add(Me.RadioButton4)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 30)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(132, 123)
        Me.GroupBox2.TabIndex = 26
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "印刷指定"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.GroupBox4)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.DateTimePicker2)
        Me.GroupBox3.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Location = New System.Drawing.Point(358, 30)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(225, 123)
        Me.GroupBox3.TabIndex = 27
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "期間"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.RadioButton6)
        Me.GroupBox4.Controls.Add(Me.RadioButton7)
        Me.GroupBox4.Location = New System.Drawing.Point(19, 78)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(197, 39)
        Me.GroupBox4.TabIndex = 29
        Me.GroupBox4.TabStop = False
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(13, 17)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(71, 16)
        Me.RadioButton6.TabIndex = 0
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = "合算出力"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Location = New System.Drawing.Point(116, 17)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(76, 16)
        Me.RadioButton7.TabIndex = 2
        Me.RadioButton7.TabStop = True
        Me.RadioButton7.Text = "月ごと出力"
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'BtnPrint
        '
        Me.BtnPrint.BackColor = System.Drawing.Color.Red
        Me.BtnPrint.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnPrint.ForeColor = System.Drawing.Color.White
        Me.BtnPrint.Location = New System.Drawing.Point(453, 383)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(126, 46)
        Me.BtnPrint.TabIndex = 28
        Me.BtnPrint.Text = "出力開始"
        Me.BtnPrint.UseVisualStyleBackColor = False
        '
        'pnlDayStatus
        '
        Me.pnlDayStatus.Controls.Add(Me.lblDaySts31)
        Me.pnlDayStatus.Controls.Add(Me.lblDaySts30)
        Me.pnlDayStatus.Controls.Add(Me.lblDaySts29)
        Me.pnlDayStatus.Controls.Add(Me.lblDaySts28)
        Me.pnlDayStatus.Controls.Add(Me.lblDaySts27)
        Me.pnlDayStatus.Controls.Add(Me.lblDaySts26)
        Me.pnlDayStatus.Controls.Add(Me.lblDaySts25)
        Me.pnlDayStatus.Controls.Add(Me.lblDaySts24)
        Me.pnlDayStatus.Controls.Add(Me.lblDaySts23)
        Me.pnlDayStatus.Controls.Add(Me.lblDaySts22)
        Me.pnlDayStatus.Controls.Add(Me.lblDaySts21)
        Me.pnlDayStatus.Controls.Add(Me.lblDaySts20)
        Me.pnlDayStatus.Controls.Add(Me.lblDaySts19)
        Me.pnlDayStatus.Controls.Add(Me.lblDaySts18)
        Me.pnlDayStatus.Controls.Add(Me.lblDaySts17)
        Me.pnlDayStatus.Controls.Add(Me.lblDaySts16)
        Me.pnlDayStatus.Controls.Add(Me.lblDaySts15)
        Me.pnlDayStatus.Controls.Add(Me.lblDaySts14)
        Me.pnlDayStatus.Controls.Add(Me.lblDaySts13)
        Me.pnlDayStatus.Controls.Add(Me.lblDaySts12)
        Me.pnlDayStatus.Controls.Add(Me.lblDaySts11)
        Me.pnlDayStatus.Controls.Add(Me.lblDaySts10)
        Me.pnlDayStatus.Controls.Add(Me.lblDaySts09)
        Me.pnlDayStatus.Controls.Add(Me.lblDaySts08)
        Me.pnlDayStatus.Controls.Add(Me.lblDaySts07)
        Me.pnlDayStatus.Controls.Add(Me.lblDaySts06)
        Me.pnlDayStatus.Controls.Add(Me.lblDaySts05)
        Me.pnlDayStatus.Controls.Add(Me.lblDaySts04)
        Me.pnlDayStatus.Controls.Add(Me.lblDaySts03)
        Me.pnlDayStatus.Controls.Add(Me.lblDaySts02)
        Me.pnlDayStatus.Controls.Add(Me.lblDaySts01)
        Me.pnlDayStatus.Location = New System.Drawing.Point(55, -2)
        Me.pnlDayStatus.Name = "pnlDayStatus"
        Me.pnlDayStatus.Size = New System.Drawing.Size(485, 20)
        Me.pnlDayStatus.TabIndex = 61
        '
        'lblDaySts31
        '
        Me.lblDaySts31.AutoSize = True
        Me.lblDaySts31.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDaySts31.ForeColor = System.Drawing.Color.Black
        Me.lblDaySts31.Location = New System.Drawing.Point(455, 6)
        Me.lblDaySts31.Name = "lblDaySts31"
        Me.lblDaySts31.Size = New System.Drawing.Size(16, 11)
        Me.lblDaySts31.TabIndex = 91
        Me.lblDaySts31.Text = "●"
        Me.lblDaySts31.Visible = False
        '
        'lblDaySts30
        '
        Me.lblDaySts30.AutoSize = True
        Me.lblDaySts30.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDaySts30.ForeColor = System.Drawing.Color.Red
        Me.lblDaySts30.Location = New System.Drawing.Point(440, 6)
        Me.lblDaySts30.Name = "lblDaySts30"
        Me.lblDaySts30.Size = New System.Drawing.Size(16, 11)
        Me.lblDaySts30.TabIndex = 90
        Me.lblDaySts30.Text = "●"
        Me.lblDaySts30.Visible = False
        '
        'lblDaySts29
        '
        Me.lblDaySts29.AutoSize = True
        Me.lblDaySts29.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDaySts29.ForeColor = System.Drawing.Color.Red
        Me.lblDaySts29.Location = New System.Drawing.Point(425, 6)
        Me.lblDaySts29.Name = "lblDaySts29"
        Me.lblDaySts29.Size = New System.Drawing.Size(16, 11)
        Me.lblDaySts29.TabIndex = 89
        Me.lblDaySts29.Text = "●"
        Me.lblDaySts29.Visible = False
        '
        'lblDaySts28
        '
        Me.lblDaySts28.AutoSize = True
        Me.lblDaySts28.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDaySts28.ForeColor = System.Drawing.Color.Red
        Me.lblDaySts28.Location = New System.Drawing.Point(410, 6)
        Me.lblDaySts28.Name = "lblDaySts28"
        Me.lblDaySts28.Size = New System.Drawing.Size(16, 11)
        Me.lblDaySts28.TabIndex = 88
        Me.lblDaySts28.Text = "●"
        Me.lblDaySts28.Visible = False
        '
        'lblDaySts27
        '
        Me.lblDaySts27.AutoSize = True
        Me.lblDaySts27.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDaySts27.ForeColor = System.Drawing.Color.Red
        Me.lblDaySts27.Location = New System.Drawing.Point(395, 6)
        Me.lblDaySts27.Name = "lblDaySts27"
        Me.lblDaySts27.Size = New System.Drawing.Size(16, 11)
        Me.lblDaySts27.TabIndex = 87
        Me.lblDaySts27.Text = "●"
        Me.lblDaySts27.Visible = False
        '
        'lblDaySts26
        '
        Me.lblDaySts26.AutoSize = True
        Me.lblDaySts26.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDaySts26.ForeColor = System.Drawing.Color.Red
        Me.lblDaySts26.Location = New System.Drawing.Point(380, 6)
        Me.lblDaySts26.Name = "lblDaySts26"
        Me.lblDaySts26.Size = New System.Drawing.Size(16, 11)
        Me.lblDaySts26.TabIndex = 86
        Me.lblDaySts26.Text = "●"
        Me.lblDaySts26.Visible = False
        '
        'lblDaySts25
        '
        Me.lblDaySts25.AutoSize = True
        Me.lblDaySts25.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDaySts25.ForeColor = System.Drawing.Color.Red
        Me.lblDaySts25.Location = New System.Drawing.Point(365, 6)
        Me.lblDaySts25.Name = "lblDaySts25"
        Me.lblDaySts25.Size = New System.Drawing.Size(16, 11)
        Me.lblDaySts25.TabIndex = 85
        Me.lblDaySts25.Text = "●"
        Me.lblDaySts25.Visible = False
        '
        'lblDaySts24
        '
        Me.lblDaySts24.AutoSize = True
        Me.lblDaySts24.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDaySts24.ForeColor = System.Drawing.Color.Red
        Me.lblDaySts24.Location = New System.Drawing.Point(350, 6)
        Me.lblDaySts24.Name = "lblDaySts24"
        Me.lblDaySts24.Size = New System.Drawing.Size(16, 11)
        Me.lblDaySts24.TabIndex = 84
        Me.lblDaySts24.Text = "●"
        Me.lblDaySts24.Visible = False
        '
        'lblDaySts23
        '
        Me.lblDaySts23.AutoSize = True
        Me.lblDaySts23.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDaySts23.ForeColor = System.Drawing.Color.Red
        Me.lblDaySts23.Location = New System.Drawing.Point(335, 6)
        Me.lblDaySts23.Name = "lblDaySts23"
        Me.lblDaySts23.Size = New System.Drawing.Size(16, 11)
        Me.lblDaySts23.TabIndex = 83
        Me.lblDaySts23.Text = "●"
        Me.lblDaySts23.Visible = False
        '
        'lblDaySts22
        '
        Me.lblDaySts22.AutoSize = True
        Me.lblDaySts22.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDaySts22.ForeColor = System.Drawing.Color.Red
        Me.lblDaySts22.Location = New System.Drawing.Point(320, 6)
        Me.lblDaySts22.Name = "lblDaySts22"
        Me.lblDaySts22.Size = New System.Drawing.Size(16, 11)
        Me.lblDaySts22.TabIndex = 82
        Me.lblDaySts22.Text = "●"
        Me.lblDaySts22.Visible = False
        '
        'lblDaySts21
        '
        Me.lblDaySts21.AutoSize = True
        Me.lblDaySts21.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDaySts21.ForeColor = System.Drawing.Color.Black
        Me.lblDaySts21.Location = New System.Drawing.Point(305, 6)
        Me.lblDaySts21.Name = "lblDaySts21"
        Me.lblDaySts21.Size = New System.Drawing.Size(16, 11)
        Me.lblDaySts21.TabIndex = 81
        Me.lblDaySts21.Text = "●"
        Me.lblDaySts21.Visible = False
        '
        'lblDaySts20
        '
        Me.lblDaySts20.AutoSize = True
        Me.lblDaySts20.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDaySts20.ForeColor = System.Drawing.Color.Red
        Me.lblDaySts20.Location = New System.Drawing.Point(290, 6)
        Me.lblDaySts20.Name = "lblDaySts20"
        Me.lblDaySts20.Size = New System.Drawing.Size(16, 11)
        Me.lblDaySts20.TabIndex = 80
        Me.lblDaySts20.Text = "●"
        Me.lblDaySts20.Visible = False
        '
        'lblDaySts19
        '
        Me.lblDaySts19.AutoSize = True
        Me.lblDaySts19.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDaySts19.ForeColor = System.Drawing.Color.Red
        Me.lblDaySts19.Location = New System.Drawing.Point(275, 6)
        Me.lblDaySts19.Name = "lblDaySts19"
        Me.lblDaySts19.Size = New System.Drawing.Size(16, 11)
        Me.lblDaySts19.TabIndex = 79
        Me.lblDaySts19.Text = "●"
        Me.lblDaySts19.Visible = False
        '
        'lblDaySts18
        '
        Me.lblDaySts18.AutoSize = True
        Me.lblDaySts18.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDaySts18.ForeColor = System.Drawing.Color.Red
        Me.lblDaySts18.Location = New System.Drawing.Point(260, 6)
        Me.lblDaySts18.Name = "lblDaySts18"
        Me.lblDaySts18.Size = New System.Drawing.Size(16, 11)
        Me.lblDaySts18.TabIndex = 78
        Me.lblDaySts18.Text = "●"
        Me.lblDaySts18.Visible = False
        '
        'lblDaySts17
        '
        Me.lblDaySts17.AutoSize = True
        Me.lblDaySts17.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDaySts17.ForeColor = System.Drawing.Color.Red
        Me.lblDaySts17.Location = New System.Drawing.Point(245, 6)
        Me.lblDaySts17.Name = "lblDaySts17"
        Me.lblDaySts17.Size = New System.Drawing.Size(16, 11)
        Me.lblDaySts17.TabIndex = 77
        Me.lblDaySts17.Text = "●"
        Me.lblDaySts17.Visible = False
        '
        'lblDaySts16
        '
        Me.lblDaySts16.AutoSize = True
        Me.lblDaySts16.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDaySts16.ForeColor = System.Drawing.Color.Red
        Me.lblDaySts16.Location = New System.Drawing.Point(230, 6)
        Me.lblDaySts16.Name = "lblDaySts16"
        Me.lblDaySts16.Size = New System.Drawing.Size(16, 11)
        Me.lblDaySts16.TabIndex = 76
        Me.lblDaySts16.Text = "●"
        Me.lblDaySts16.Visible = False
        '
        'lblDaySts15
        '
        Me.lblDaySts15.AutoSize = True
        Me.lblDaySts15.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDaySts15.ForeColor = System.Drawing.Color.Red
        Me.lblDaySts15.Location = New System.Drawing.Point(215, 6)
        Me.lblDaySts15.Name = "lblDaySts15"
        Me.lblDaySts15.Size = New System.Drawing.Size(16, 11)
        Me.lblDaySts15.TabIndex = 75
        Me.lblDaySts15.Text = "●"
        Me.lblDaySts15.Visible = False
        '
        'lblDaySts14
        '
        Me.lblDaySts14.AutoSize = True
        Me.lblDaySts14.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDaySts14.ForeColor = System.Drawing.Color.Red
        Me.lblDaySts14.Location = New System.Drawing.Point(200, 6)
        Me.lblDaySts14.Name = "lblDaySts14"
        Me.lblDaySts14.Size = New System.Drawing.Size(16, 11)
        Me.lblDaySts14.TabIndex = 74
        Me.lblDaySts14.Text = "●"
        Me.lblDaySts14.Visible = False
        '
        'lblDaySts13
        '
        Me.lblDaySts13.AutoSize = True
        Me.lblDaySts13.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDaySts13.ForeColor = System.Drawing.Color.Red
        Me.lblDaySts13.Location = New System.Drawing.Point(185, 6)
        Me.lblDaySts13.Name = "lblDaySts13"
        Me.lblDaySts13.Size = New System.Drawing.Size(16, 11)
        Me.lblDaySts13.TabIndex = 73
        Me.lblDaySts13.Text = "●"
        Me.lblDaySts13.Visible = False
        '
        'lblDaySts12
        '
        Me.lblDaySts12.AutoSize = True
        Me.lblDaySts12.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDaySts12.ForeColor = System.Drawing.Color.Red
        Me.lblDaySts12.Location = New System.Drawing.Point(170, 6)
        Me.lblDaySts12.Name = "lblDaySts12"
        Me.lblDaySts12.Size = New System.Drawing.Size(16, 11)
        Me.lblDaySts12.TabIndex = 72
        Me.lblDaySts12.Text = "●"
        Me.lblDaySts12.Visible = False
        '
        'lblDaySts11
        '
        Me.lblDaySts11.AutoSize = True
        Me.lblDaySts11.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDaySts11.ForeColor = System.Drawing.Color.Black
        Me.lblDaySts11.Location = New System.Drawing.Point(155, 6)
        Me.lblDaySts11.Name = "lblDaySts11"
        Me.lblDaySts11.Size = New System.Drawing.Size(16, 11)
        Me.lblDaySts11.TabIndex = 71
        Me.lblDaySts11.Text = "●"
        Me.lblDaySts11.Visible = False
        '
        'lblDaySts10
        '
        Me.lblDaySts10.AutoSize = True
        Me.lblDaySts10.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDaySts10.ForeColor = System.Drawing.Color.Red
        Me.lblDaySts10.Location = New System.Drawing.Point(140, 6)
        Me.lblDaySts10.Name = "lblDaySts10"
        Me.lblDaySts10.Size = New System.Drawing.Size(16, 11)
        Me.lblDaySts10.TabIndex = 70
        Me.lblDaySts10.Text = "●"
        Me.lblDaySts10.Visible = False
        '
        'lblDaySts09
        '
        Me.lblDaySts09.AutoSize = True
        Me.lblDaySts09.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDaySts09.ForeColor = System.Drawing.Color.Red
        Me.lblDaySts09.Location = New System.Drawing.Point(125, 6)
        Me.lblDaySts09.Name = "lblDaySts09"
        Me.lblDaySts09.Size = New System.Drawing.Size(16, 11)
        Me.lblDaySts09.TabIndex = 69
        Me.lblDaySts09.Text = "●"
        Me.lblDaySts09.Visible = False
        '
        'lblDaySts08
        '
        Me.lblDaySts08.AutoSize = True
        Me.lblDaySts08.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDaySts08.ForeColor = System.Drawing.Color.Red
        Me.lblDaySts08.Location = New System.Drawing.Point(110, 6)
        Me.lblDaySts08.Name = "lblDaySts08"
        Me.lblDaySts08.Size = New System.Drawing.Size(16, 11)
        Me.lblDaySts08.TabIndex = 68
        Me.lblDaySts08.Text = "●"
        Me.lblDaySts08.Visible = False
        '
        'lblDaySts07
        '
        Me.lblDaySts07.AutoSize = True
        Me.lblDaySts07.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDaySts07.ForeColor = System.Drawing.Color.Red
        Me.lblDaySts07.Location = New System.Drawing.Point(95, 6)
        Me.lblDaySts07.Name = "lblDaySts07"
        Me.lblDaySts07.Size = New System.Drawing.Size(16, 11)
        Me.lblDaySts07.TabIndex = 67
        Me.lblDaySts07.Text = "●"
        Me.lblDaySts07.Visible = False
        '
        'lblDaySts06
        '
        Me.lblDaySts06.AutoSize = True
        Me.lblDaySts06.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDaySts06.ForeColor = System.Drawing.Color.Red
        Me.lblDaySts06.Location = New System.Drawing.Point(80, 6)
        Me.lblDaySts06.Name = "lblDaySts06"
        Me.lblDaySts06.Size = New System.Drawing.Size(16, 11)
        Me.lblDaySts06.TabIndex = 66
        Me.lblDaySts06.Text = "●"
        Me.lblDaySts06.Visible = False
        '
        'lblDaySts05
        '
        Me.lblDaySts05.AutoSize = True
        Me.lblDaySts05.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDaySts05.ForeColor = System.Drawing.Color.Red
        Me.lblDaySts05.Location = New System.Drawing.Point(65, 6)
        Me.lblDaySts05.Name = "lblDaySts05"
        Me.lblDaySts05.Size = New System.Drawing.Size(16, 11)
        Me.lblDaySts05.TabIndex = 65
        Me.lblDaySts05.Text = "●"
        Me.lblDaySts05.Visible = False
        '
        'lblDaySts04
        '
        Me.lblDaySts04.AutoSize = True
        Me.lblDaySts04.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDaySts04.ForeColor = System.Drawing.Color.Red
        Me.lblDaySts04.Location = New System.Drawing.Point(50, 6)
        Me.lblDaySts04.Name = "lblDaySts04"
        Me.lblDaySts04.Size = New System.Drawing.Size(16, 11)
        Me.lblDaySts04.TabIndex = 64
        Me.lblDaySts04.Text = "●"
        Me.lblDaySts04.Visible = False
        '
        'lblDaySts03
        '
        Me.lblDaySts03.AutoSize = True
        Me.lblDaySts03.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDaySts03.ForeColor = System.Drawing.Color.Red
        Me.lblDaySts03.Location = New System.Drawing.Point(35, 6)
        Me.lblDaySts03.Name = "lblDaySts03"
        Me.lblDaySts03.Size = New System.Drawing.Size(16, 11)
        Me.lblDaySts03.TabIndex = 63
        Me.lblDaySts03.Text = "●"
        Me.lblDaySts03.Visible = False
        '
        'lblDaySts02
        '
        Me.lblDaySts02.AutoSize = True
        Me.lblDaySts02.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDaySts02.ForeColor = System.Drawing.Color.Red
        Me.lblDaySts02.Location = New System.Drawing.Point(20, 6)
        Me.lblDaySts02.Name = "lblDaySts02"
        Me.lblDaySts02.Size = New System.Drawing.Size(16, 11)
        Me.lblDaySts02.TabIndex = 62
        Me.lblDaySts02.Text = "●"
        Me.lblDaySts02.Visible = False
        '
        'lblDaySts01
        '
        Me.lblDaySts01.AutoSize = True
        Me.lblDaySts01.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDaySts01.ForeColor = System.Drawing.Color.Red
        Me.lblDaySts01.Location = New System.Drawing.Point(5, 6)
        Me.lblDaySts01.Name = "lblDaySts01"
        Me.lblDaySts01.Size = New System.Drawing.Size(16, 11)
        Me.lblDaySts01.TabIndex = 61
        Me.lblDaySts01.Text = "●"
        Me.lblDaySts01.Visible = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Stlbl1, Me.StSpace, Me.StRootDir, Me.StTime})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 429)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(586, 22)
        Me.StatusStrip1.TabIndex = 62
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'Stlbl1
        '
        Me.Stlbl1.BackColor = System.Drawing.Color.Silver
        Me.Stlbl1.Name = "Stlbl1"
        Me.Stlbl1.Size = New System.Drawing.Size(51, 17)
        Me.Stlbl1.Text = "メッセージ"
        '
        'StSpace
        '
        Me.StSpace.BackColor = System.Drawing.Color.Silver
        Me.StSpace.Name = "StSpace"
        Me.StSpace.Size = New System.Drawing.Size(403, 17)
        Me.StSpace.Spring = True
        '
        'StRootDir
        '
        Me.StRootDir.BackColor = System.Drawing.Color.Silver
        Me.StRootDir.Name = "StRootDir"
        Me.StRootDir.Size = New System.Drawing.Size(0, 17)
        '
        'StTime
        '
        Me.StTime.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.StTime.BackColor = System.Drawing.Color.Silver
        Me.StTime.Name = "StTime"
        Me.StTime.Size = New System.Drawing.Size(117, 17)
        Me.StTime.Text = "yyyy/MM/dd hh:mm"
        '
        'picANIMATION
        '
        Me.picANIMATION.Image = My.Resources.Resources.update_00
        Me.picANIMATION.Location = New System.Drawing.Point(159, 388)
        Me.picANIMATION.Name = "picANIMATION"
        Me.picANIMATION.Size = New System.Drawing.Size(270, 37)
        Me.picANIMATION.TabIndex = 63
        Me.picANIMATION.TabStop = False
        Me.picANIMATION.Visible = False
        '
        'tmrDISP
        '
        Me.tmrDISP.Interval = 500
        '
        'FrmPrintEcoExcel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(586, 451)
        Me.Controls.Add(Me.picANIMATION)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.pnlDayStatus)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.ListBox1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmPrintEcoExcel"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "エクセル出力"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.pnlDayStatus.ResumeLayout(False)
        Me.pnlDayStatus.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.picANIMATION, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkPrintSet4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrintSet3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrintSet2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrintSet1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents pnlDayStatus As System.Windows.Forms.Panel
    Friend WithEvents lblDaySts31 As System.Windows.Forms.Label
    Friend WithEvents lblDaySts30 As System.Windows.Forms.Label
    Friend WithEvents lblDaySts29 As System.Windows.Forms.Label
    Friend WithEvents lblDaySts28 As System.Windows.Forms.Label
    Friend WithEvents lblDaySts27 As System.Windows.Forms.Label
    Friend WithEvents lblDaySts26 As System.Windows.Forms.Label
    Friend WithEvents lblDaySts25 As System.Windows.Forms.Label
    Friend WithEvents lblDaySts24 As System.Windows.Forms.Label
    Friend WithEvents lblDaySts23 As System.Windows.Forms.Label
    Friend WithEvents lblDaySts22 As System.Windows.Forms.Label
    Friend WithEvents lblDaySts21 As System.Windows.Forms.Label
    Friend WithEvents lblDaySts20 As System.Windows.Forms.Label
    Friend WithEvents lblDaySts19 As System.Windows.Forms.Label
    Friend WithEvents lblDaySts18 As System.Windows.Forms.Label
    Friend WithEvents lblDaySts17 As System.Windows.Forms.Label
    Friend WithEvents lblDaySts16 As System.Windows.Forms.Label
    Friend WithEvents lblDaySts15 As System.Windows.Forms.Label
    Friend WithEvents lblDaySts14 As System.Windows.Forms.Label
    Friend WithEvents lblDaySts13 As System.Windows.Forms.Label
    Friend WithEvents lblDaySts12 As System.Windows.Forms.Label
    Friend WithEvents lblDaySts11 As System.Windows.Forms.Label
    Friend WithEvents lblDaySts10 As System.Windows.Forms.Label
    Friend WithEvents lblDaySts09 As System.Windows.Forms.Label
    Friend WithEvents lblDaySts08 As System.Windows.Forms.Label
    Friend WithEvents lblDaySts07 As System.Windows.Forms.Label
    Friend WithEvents lblDaySts06 As System.Windows.Forms.Label
    Friend WithEvents lblDaySts05 As System.Windows.Forms.Label
    Friend WithEvents lblDaySts04 As System.Windows.Forms.Label
    Friend WithEvents lblDaySts03 As System.Windows.Forms.Label
    Friend WithEvents lblDaySts02 As System.Windows.Forms.Label
    Friend WithEvents lblDaySts01 As System.Windows.Forms.Label
    Friend WithEvents tmrOneTime As System.Windows.Forms.Timer
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents Stlbl1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StSpace As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StRootDir As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StTime As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents picANIMATION As PictureBox
    Friend WithEvents tmrDISP As Timer
End Class
