<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmYOUBICTLSET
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.btnGETDATA = New System.Windows.Forms.Button()
        Me.lstCTL = New System.Windows.Forms.ListBox()
        Me.cmbPAGE = New System.Windows.Forms.ComboBox()
        Me.btnCHNO08 = New System.Windows.Forms.Button()
        Me.btnCHNO07 = New System.Windows.Forms.Button()
        Me.btnCHNO06 = New System.Windows.Forms.Button()
        Me.btnCHNO05 = New System.Windows.Forms.Button()
        Me.btnCHNO04 = New System.Windows.Forms.Button()
        Me.btnCHNO03 = New System.Windows.Forms.Button()
        Me.btnCHNO02 = New System.Windows.Forms.Button()
        Me.btnCHNO01 = New System.Windows.Forms.Button()
        Me.btnCHNAME08 = New System.Windows.Forms.Button()
        Me.btnCHNAME07 = New System.Windows.Forms.Button()
        Me.btnCHNAME06 = New System.Windows.Forms.Button()
        Me.btnCHNAME05 = New System.Windows.Forms.Button()
        Me.btnCHNAME04 = New System.Windows.Forms.Button()
        Me.btnCHNAME03 = New System.Windows.Forms.Button()
        Me.btnCHNAME02 = New System.Windows.Forms.Button()
        Me.btnCHNAME01 = New System.Windows.Forms.Button()
        Me.btnCHNAME00 = New System.Windows.Forms.Button()
        Me.btnCHNO00 = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.CTL1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CTL2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ALARMCTL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLblMsg = New System.Windows.Forms.ToolStripStatusLabel()
        Me.txtBlinkMsg = New System.Windows.Forms.TextBox()
        Me.tmrWaitTimeOut = New System.Windows.Forms.Timer(Me.components)
        Me.tmrBlink = New System.Windows.Forms.Timer(Me.components)
        Me.pnlMain.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.Silver
        Me.pnlMain.Controls.Add(Me.btnGETDATA)
        Me.pnlMain.Controls.Add(Me.lstCTL)
        Me.pnlMain.Controls.Add(Me.cmbPAGE)
        Me.pnlMain.Controls.Add(Me.btnCHNO08)
        Me.pnlMain.Controls.Add(Me.btnCHNO07)
        Me.pnlMain.Controls.Add(Me.btnCHNO06)
        Me.pnlMain.Controls.Add(Me.btnCHNO05)
        Me.pnlMain.Controls.Add(Me.btnCHNO04)
        Me.pnlMain.Controls.Add(Me.btnCHNO03)
        Me.pnlMain.Controls.Add(Me.btnCHNO02)
        Me.pnlMain.Controls.Add(Me.btnCHNO01)
        Me.pnlMain.Controls.Add(Me.btnCHNAME08)
        Me.pnlMain.Controls.Add(Me.btnCHNAME07)
        Me.pnlMain.Controls.Add(Me.btnCHNAME06)
        Me.pnlMain.Controls.Add(Me.btnCHNAME05)
        Me.pnlMain.Controls.Add(Me.btnCHNAME04)
        Me.pnlMain.Controls.Add(Me.btnCHNAME03)
        Me.pnlMain.Controls.Add(Me.btnCHNAME02)
        Me.pnlMain.Controls.Add(Me.btnCHNAME01)
        Me.pnlMain.Controls.Add(Me.btnCHNAME00)
        Me.pnlMain.Controls.Add(Me.btnCHNO00)
        Me.pnlMain.Controls.Add(Me.DataGridView1)
        Me.pnlMain.Location = New System.Drawing.Point(2, 3)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(796, 308)
        Me.pnlMain.TabIndex = 0
        '
        'btnGETDATA
        '
        Me.btnGETDATA.BackColor = System.Drawing.Color.Green
        Me.btnGETDATA.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnGETDATA.ForeColor = System.Drawing.Color.White
        Me.btnGETDATA.Location = New System.Drawing.Point(6, 3)
        Me.btnGETDATA.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.btnGETDATA.Name = "btnGETDATA"
        Me.btnGETDATA.Size = New System.Drawing.Size(152, 37)
        Me.btnGETDATA.TabIndex = 1
        Me.btnGETDATA.Text = "取得"
        Me.btnGETDATA.UseVisualStyleBackColor = False
        '
        'lstCTL
        '
        Me.lstCTL.BackColor = System.Drawing.Color.Gray
        Me.lstCTL.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstCTL.ForeColor = System.Drawing.Color.White
        Me.lstCTL.FormattingEnabled = True
        Me.lstCTL.ItemHeight = 21
        Me.lstCTL.Location = New System.Drawing.Point(704, 42)
        Me.lstCTL.Name = "lstCTL"
        Me.lstCTL.Size = New System.Drawing.Size(86, 256)
        Me.lstCTL.TabIndex = 28
        '
        'cmbPAGE
        '
        Me.cmbPAGE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPAGE.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbPAGE.FormattingEnabled = True
        Me.cmbPAGE.Location = New System.Drawing.Point(520, 8)
        Me.cmbPAGE.Name = "cmbPAGE"
        Me.cmbPAGE.Size = New System.Drawing.Size(177, 29)
        Me.cmbPAGE.TabIndex = 2
        '
        'btnCHNO08
        '
        Me.btnCHNO08.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnCHNO08.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCHNO08.Location = New System.Drawing.Point(6, 273)
        Me.btnCHNO08.Name = "btnCHNO08"
        Me.btnCHNO08.Size = New System.Drawing.Size(62, 28)
        Me.btnCHNO08.TabIndex = 25
        Me.btnCHNO08.UseVisualStyleBackColor = False
        '
        'btnCHNO07
        '
        Me.btnCHNO07.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnCHNO07.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCHNO07.Location = New System.Drawing.Point(6, 244)
        Me.btnCHNO07.Name = "btnCHNO07"
        Me.btnCHNO07.Size = New System.Drawing.Size(62, 28)
        Me.btnCHNO07.TabIndex = 23
        Me.btnCHNO07.UseVisualStyleBackColor = False
        '
        'btnCHNO06
        '
        Me.btnCHNO06.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnCHNO06.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCHNO06.Location = New System.Drawing.Point(6, 215)
        Me.btnCHNO06.Name = "btnCHNO06"
        Me.btnCHNO06.Size = New System.Drawing.Size(62, 28)
        Me.btnCHNO06.TabIndex = 21
        Me.btnCHNO06.UseVisualStyleBackColor = False
        '
        'btnCHNO05
        '
        Me.btnCHNO05.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnCHNO05.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCHNO05.Location = New System.Drawing.Point(6, 186)
        Me.btnCHNO05.Name = "btnCHNO05"
        Me.btnCHNO05.Size = New System.Drawing.Size(62, 28)
        Me.btnCHNO05.TabIndex = 19
        Me.btnCHNO05.UseVisualStyleBackColor = False
        '
        'btnCHNO04
        '
        Me.btnCHNO04.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnCHNO04.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCHNO04.Location = New System.Drawing.Point(6, 157)
        Me.btnCHNO04.Name = "btnCHNO04"
        Me.btnCHNO04.Size = New System.Drawing.Size(62, 28)
        Me.btnCHNO04.TabIndex = 17
        Me.btnCHNO04.UseVisualStyleBackColor = False
        '
        'btnCHNO03
        '
        Me.btnCHNO03.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnCHNO03.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCHNO03.Location = New System.Drawing.Point(6, 128)
        Me.btnCHNO03.Name = "btnCHNO03"
        Me.btnCHNO03.Size = New System.Drawing.Size(62, 28)
        Me.btnCHNO03.TabIndex = 15
        Me.btnCHNO03.UseVisualStyleBackColor = False
        '
        'btnCHNO02
        '
        Me.btnCHNO02.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnCHNO02.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCHNO02.Location = New System.Drawing.Point(6, 99)
        Me.btnCHNO02.Name = "btnCHNO02"
        Me.btnCHNO02.Size = New System.Drawing.Size(62, 28)
        Me.btnCHNO02.TabIndex = 13
        Me.btnCHNO02.UseVisualStyleBackColor = False
        '
        'btnCHNO01
        '
        Me.btnCHNO01.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnCHNO01.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCHNO01.Location = New System.Drawing.Point(6, 70)
        Me.btnCHNO01.Name = "btnCHNO01"
        Me.btnCHNO01.Size = New System.Drawing.Size(62, 28)
        Me.btnCHNO01.TabIndex = 11
        Me.btnCHNO01.UseVisualStyleBackColor = False
        '
        'btnCHNAME08
        '
        Me.btnCHNAME08.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnCHNAME08.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCHNAME08.Location = New System.Drawing.Point(70, 273)
        Me.btnCHNAME08.Name = "btnCHNAME08"
        Me.btnCHNAME08.Size = New System.Drawing.Size(207, 28)
        Me.btnCHNAME08.TabIndex = 26
        Me.btnCHNAME08.UseVisualStyleBackColor = False
        '
        'btnCHNAME07
        '
        Me.btnCHNAME07.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnCHNAME07.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCHNAME07.Location = New System.Drawing.Point(70, 244)
        Me.btnCHNAME07.Name = "btnCHNAME07"
        Me.btnCHNAME07.Size = New System.Drawing.Size(207, 28)
        Me.btnCHNAME07.TabIndex = 24
        Me.btnCHNAME07.UseVisualStyleBackColor = False
        '
        'btnCHNAME06
        '
        Me.btnCHNAME06.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnCHNAME06.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCHNAME06.Location = New System.Drawing.Point(70, 215)
        Me.btnCHNAME06.Name = "btnCHNAME06"
        Me.btnCHNAME06.Size = New System.Drawing.Size(207, 28)
        Me.btnCHNAME06.TabIndex = 22
        Me.btnCHNAME06.UseVisualStyleBackColor = False
        '
        'btnCHNAME05
        '
        Me.btnCHNAME05.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnCHNAME05.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCHNAME05.Location = New System.Drawing.Point(70, 186)
        Me.btnCHNAME05.Name = "btnCHNAME05"
        Me.btnCHNAME05.Size = New System.Drawing.Size(207, 28)
        Me.btnCHNAME05.TabIndex = 20
        Me.btnCHNAME05.UseVisualStyleBackColor = False
        '
        'btnCHNAME04
        '
        Me.btnCHNAME04.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnCHNAME04.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCHNAME04.Location = New System.Drawing.Point(70, 157)
        Me.btnCHNAME04.Name = "btnCHNAME04"
        Me.btnCHNAME04.Size = New System.Drawing.Size(207, 28)
        Me.btnCHNAME04.TabIndex = 18
        Me.btnCHNAME04.UseVisualStyleBackColor = False
        '
        'btnCHNAME03
        '
        Me.btnCHNAME03.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnCHNAME03.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCHNAME03.Location = New System.Drawing.Point(70, 128)
        Me.btnCHNAME03.Name = "btnCHNAME03"
        Me.btnCHNAME03.Size = New System.Drawing.Size(207, 28)
        Me.btnCHNAME03.TabIndex = 16
        Me.btnCHNAME03.UseVisualStyleBackColor = False
        '
        'btnCHNAME02
        '
        Me.btnCHNAME02.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnCHNAME02.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCHNAME02.Location = New System.Drawing.Point(70, 99)
        Me.btnCHNAME02.Name = "btnCHNAME02"
        Me.btnCHNAME02.Size = New System.Drawing.Size(207, 28)
        Me.btnCHNAME02.TabIndex = 14
        Me.btnCHNAME02.UseVisualStyleBackColor = False
        '
        'btnCHNAME01
        '
        Me.btnCHNAME01.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnCHNAME01.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCHNAME01.Location = New System.Drawing.Point(70, 70)
        Me.btnCHNAME01.Name = "btnCHNAME01"
        Me.btnCHNAME01.Size = New System.Drawing.Size(207, 28)
        Me.btnCHNAME01.TabIndex = 12
        Me.btnCHNAME01.UseVisualStyleBackColor = False
        '
        'btnCHNAME00
        '
        Me.btnCHNAME00.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnCHNAME00.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCHNAME00.Location = New System.Drawing.Point(70, 42)
        Me.btnCHNAME00.Name = "btnCHNAME00"
        Me.btnCHNAME00.Size = New System.Drawing.Size(207, 28)
        Me.btnCHNAME00.TabIndex = 8
        Me.btnCHNAME00.Text = "CH名"
        Me.btnCHNAME00.UseVisualStyleBackColor = False
        '
        'btnCHNO00
        '
        Me.btnCHNO00.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnCHNO00.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCHNO00.Location = New System.Drawing.Point(6, 42)
        Me.btnCHNO00.Name = "btnCHNO00"
        Me.btnCHNO00.Size = New System.Drawing.Size(62, 28)
        Me.btnCHNO00.TabIndex = 7
        Me.btnCHNO00.Text = "CH#"
        Me.btnCHNO00.UseVisualStyleBackColor = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.ColumnHeadersHeight = 29
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CTL1, Me.CTL2, Me.ALARMCTL})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DataGridView1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.DataGridView1.Location = New System.Drawing.Point(278, 40)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("ＭＳ ゴシック", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowHeadersWidth = 40
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.Size = New System.Drawing.Size(420, 261)
        Me.DataGridView1.TabIndex = 27
        '
        'CTL1
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.CTL1.DefaultCellStyle = DataGridViewCellStyle5
        Me.CTL1.HeaderText = "制御率１"
        Me.CTL1.Name = "CTL1"
        Me.CTL1.ReadOnly = True
        Me.CTL1.Width = 140
        '
        'CTL2
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.CTL2.DefaultCellStyle = DataGridViewCellStyle6
        Me.CTL2.HeaderText = "制御率２"
        Me.CTL2.Name = "CTL2"
        Me.CTL2.ReadOnly = True
        Me.CTL2.Width = 140
        '
        'ALARMCTL
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ALARMCTL.DefaultCellStyle = DataGridViewCellStyle7
        Me.ALARMCTL.HeaderText = "警報制御"
        Me.ALARMCTL.Name = "ALARMCTL"
        Me.ALARMCTL.ReadOnly = True
        Me.ALARMCTL.Width = 140
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Navy
        Me.btnCancel.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(3, 312)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(103, 33)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "戻る"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.Red
        Me.btnOK.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.White
        Me.btnOK.Location = New System.Drawing.Point(599, 312)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(103, 33)
        Me.btnOK.TabIndex = 30
        Me.btnOK.Text = "書込"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLblMsg})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 348)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(800, 22)
        Me.StatusStrip1.TabIndex = 21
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
        Me.txtBlinkMsg.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBlinkMsg.Location = New System.Drawing.Point(161, 319)
        Me.txtBlinkMsg.Name = "txtBlinkMsg"
        Me.txtBlinkMsg.Size = New System.Drawing.Size(372, 22)
        Me.txtBlinkMsg.TabIndex = 10
        Me.txtBlinkMsg.TabStop = False
        Me.txtBlinkMsg.Text = "あああああああああああああ"
        Me.txtBlinkMsg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtBlinkMsg.Visible = False
        '
        'tmrWaitTimeOut
        '
        '
        'tmrBlink
        '
        '
        'FrmYOUBICTLSET
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(800, 370)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtBlinkMsg)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "FrmYOUBICTLSET"
        Me.Text = "曜日制御データ設定"
        Me.pnlMain.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLblMsg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents btnCHNO08 As System.Windows.Forms.Button
    Friend WithEvents btnCHNO07 As System.Windows.Forms.Button
    Friend WithEvents btnCHNO06 As System.Windows.Forms.Button
    Friend WithEvents btnCHNO05 As System.Windows.Forms.Button
    Friend WithEvents btnCHNO04 As System.Windows.Forms.Button
    Friend WithEvents btnCHNO03 As System.Windows.Forms.Button
    Friend WithEvents btnCHNO02 As System.Windows.Forms.Button
    Friend WithEvents btnCHNO01 As System.Windows.Forms.Button
    Friend WithEvents btnCHNAME08 As System.Windows.Forms.Button
    Friend WithEvents btnCHNAME07 As System.Windows.Forms.Button
    Friend WithEvents btnCHNAME06 As System.Windows.Forms.Button
    Friend WithEvents btnCHNAME05 As System.Windows.Forms.Button
    Friend WithEvents btnCHNAME04 As System.Windows.Forms.Button
    Friend WithEvents btnCHNAME03 As System.Windows.Forms.Button
    Friend WithEvents btnCHNAME02 As System.Windows.Forms.Button
    Friend WithEvents btnCHNAME01 As System.Windows.Forms.Button
    Friend WithEvents btnCHNAME00 As System.Windows.Forms.Button
    Friend WithEvents btnCHNO00 As System.Windows.Forms.Button
    Friend WithEvents CTL1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CTL2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ALARMCTL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnGETDATA As System.Windows.Forms.Button
    Friend WithEvents lstCTL As System.Windows.Forms.ListBox
    Friend WithEvents cmbPAGE As System.Windows.Forms.ComboBox
    Friend WithEvents txtBlinkMsg As System.Windows.Forms.TextBox
    Friend WithEvents tmrWaitTimeOut As System.Windows.Forms.Timer
    Friend WithEvents tmrBlink As System.Windows.Forms.Timer

End Class
