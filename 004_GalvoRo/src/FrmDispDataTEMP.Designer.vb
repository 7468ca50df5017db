<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDispDataTEMP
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.lblTitleRight = New System.Windows.Forms.Label()
        Me.lblTitleLeft = New System.Windows.Forms.Label()
        Me.txtBlinkMSG = New System.Windows.Forms.TextBox()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.JIHUN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DATA1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DATA2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DATA3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DATA4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.tmrOneTIme = New System.Windows.Forms.Timer(Me.components)
        Me.tmrBlink = New System.Windows.Forms.Timer(Me.components)
        Me.pnlOPE1 = New System.Windows.Forms.Panel()
        Me.btnReRead = New System.Windows.Forms.Button()
        Me.cmbCHNO = New System.Windows.Forms.ComboBox()
        Me.cmbDD = New System.Windows.Forms.ComboBox()
        Me.cmbMM = New System.Windows.Forms.ComboBox()
        Me.txtYYYY = New System.Windows.Forms.TextBox()
        Me.lbl04 = New System.Windows.Forms.Label()
        Me.lbl03 = New System.Windows.Forms.Label()
        Me.lbl02 = New System.Windows.Forms.Label()
        Me.lbl01 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnReRead2 = New System.Windows.Forms.Button()
        Me.cmbCHNO2 = New System.Windows.Forms.ComboBox()
        Me.cmbDD2 = New System.Windows.Forms.ComboBox()
        Me.cmbMM2 = New System.Windows.Forms.ComboBox()
        Me.txtYYYY2 = New System.Windows.Forms.TextBox()
        Me.lbl08 = New System.Windows.Forms.Label()
        Me.lbl07 = New System.Windows.Forms.Label()
        Me.lbl06 = New System.Windows.Forms.Label()
        Me.lbl05 = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblMSG = New System.Windows.Forms.Label()
        Me.btnLeftFormer = New System.Windows.Forms.Button()
        Me.btnLeftNext = New System.Windows.Forms.Button()
        Me.btnRightNext = New System.Windows.Forms.Button()
        Me.btnRightFormer = New System.Windows.Forms.Button()
        Me.chkCH2 = New System.Windows.Forms.CheckBox()
        Me.chkCH = New System.Windows.Forms.CheckBox()
        Me.btnSaveCSV = New System.Windows.Forms.Button()
        Me.btnNAMADisp = New System.Windows.Forms.Button()
        Me.pnlMain.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlOPE1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.Aqua
        Me.pnlMain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlMain.Controls.Add(Me.lblTitleRight)
        Me.pnlMain.Controls.Add(Me.lblTitleLeft)
        Me.pnlMain.Controls.Add(Me.txtBlinkMSG)
        Me.pnlMain.Controls.Add(Me.DataGridView2)
        Me.pnlMain.Controls.Add(Me.DataGridView1)
        Me.pnlMain.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlMain.Location = New System.Drawing.Point(2, 37)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(904, 590)
        Me.pnlMain.TabIndex = 0
        '
        'lblTitleRight
        '
        Me.lblTitleRight.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitleRight.Location = New System.Drawing.Point(457, 570)
        Me.lblTitleRight.Name = "lblTitleRight"
        Me.lblTitleRight.Size = New System.Drawing.Size(441, 17)
        Me.lblTitleRight.TabIndex = 54
        Me.lblTitleRight.Text = "99999999999999999999"
        Me.lblTitleRight.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTitleLeft
        '
        Me.lblTitleLeft.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitleLeft.Location = New System.Drawing.Point(6, 570)
        Me.lblTitleLeft.Name = "lblTitleLeft"
        Me.lblTitleLeft.Size = New System.Drawing.Size(441, 17)
        Me.lblTitleLeft.TabIndex = 53
        Me.lblTitleLeft.Text = "99999999999999999999"
        Me.lblTitleLeft.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtBlinkMSG
        '
        Me.txtBlinkMSG.BackColor = System.Drawing.Color.Yellow
        Me.txtBlinkMSG.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBlinkMSG.Location = New System.Drawing.Point(201, 254)
        Me.txtBlinkMSG.Name = "txtBlinkMSG"
        Me.txtBlinkMSG.Size = New System.Drawing.Size(460, 23)
        Me.txtBlinkMSG.TabIndex = 1
        Me.txtBlinkMSG.Text = "データ読込中です、しばらくお待ちください．．．"
        Me.txtBlinkMSG.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtBlinkMSG.Visible = False
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToOrderColumns = True
        Me.DataGridView2.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DataGridView2.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView2.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DataGridView2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView2.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView2.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DataGridView2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.DataGridView2.Location = New System.Drawing.Point(454, 3)
        Me.DataGridView2.MultiSelect = False
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.RowHeadersVisible = False
        Me.DataGridView2.RowTemplate.Height = 21
        Me.DataGridView2.Size = New System.Drawing.Size(446, 565)
        Me.DataGridView2.TabIndex = 52
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "時分"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 60
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "+00分"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 90
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "+07分"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.Width = 90
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "+15分"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.Width = 90
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "+22分"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Width = 95
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.JIHUN, Me.DATA1, Me.DATA2, Me.DATA3, Me.DATA4})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DataGridView1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.DataGridView1.Location = New System.Drawing.Point(3, 3)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.Size = New System.Drawing.Size(446, 565)
        Me.DataGridView1.TabIndex = 51
        '
        'JIHUN
        '
        Me.JIHUN.HeaderText = "時分"
        Me.JIHUN.Name = "JIHUN"
        Me.JIHUN.ReadOnly = True
        Me.JIHUN.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.JIHUN.Width = 60
        '
        'DATA1
        '
        Me.DATA1.HeaderText = "+00分"
        Me.DATA1.Name = "DATA1"
        Me.DATA1.ReadOnly = True
        Me.DATA1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DATA1.Width = 90
        '
        'DATA2
        '
        Me.DATA2.HeaderText = "+07分"
        Me.DATA2.Name = "DATA2"
        Me.DATA2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DATA2.Width = 90
        '
        'DATA3
        '
        Me.DATA3.HeaderText = "+15分"
        Me.DATA3.Name = "DATA3"
        Me.DATA3.ReadOnly = True
        Me.DATA3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DATA3.Width = 90
        '
        'DATA4
        '
        Me.DATA4.HeaderText = "+22分"
        Me.DATA4.Name = "DATA4"
        Me.DATA4.Width = 95
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnOK.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.White
        Me.btnOK.Location = New System.Drawing.Point(399, 629)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(114, 37)
        Me.btnOK.TabIndex = 12
        Me.btnOK.Text = "戻る"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'tmrOneTIme
        '
        '
        'tmrBlink
        '
        '
        'pnlOPE1
        '
        Me.pnlOPE1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlOPE1.Controls.Add(Me.btnReRead)
        Me.pnlOPE1.Controls.Add(Me.cmbCHNO)
        Me.pnlOPE1.Controls.Add(Me.cmbDD)
        Me.pnlOPE1.Controls.Add(Me.cmbMM)
        Me.pnlOPE1.Controls.Add(Me.txtYYYY)
        Me.pnlOPE1.Controls.Add(Me.lbl04)
        Me.pnlOPE1.Controls.Add(Me.lbl03)
        Me.pnlOPE1.Controls.Add(Me.lbl02)
        Me.pnlOPE1.Controls.Add(Me.lbl01)
        Me.pnlOPE1.Location = New System.Drawing.Point(7, 3)
        Me.pnlOPE1.Name = "pnlOPE1"
        Me.pnlOPE1.Size = New System.Drawing.Size(440, 33)
        Me.pnlOPE1.TabIndex = 21
        '
        'btnReRead
        '
        Me.btnReRead.BackColor = System.Drawing.Color.Red
        Me.btnReRead.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnReRead.ForeColor = System.Drawing.Color.White
        Me.btnReRead.Location = New System.Drawing.Point(357, 1)
        Me.btnReRead.Name = "btnReRead"
        Me.btnReRead.Size = New System.Drawing.Size(78, 27)
        Me.btnReRead.TabIndex = 29
        Me.btnReRead.Text = "再読込"
        Me.btnReRead.UseVisualStyleBackColor = False
        '
        'cmbCHNO
        '
        Me.cmbCHNO.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCHNO.FormattingEnabled = True
        Me.cmbCHNO.Location = New System.Drawing.Point(287, 1)
        Me.cmbCHNO.Name = "cmbCHNO"
        Me.cmbCHNO.Size = New System.Drawing.Size(46, 27)
        Me.cmbCHNO.TabIndex = 28
        Me.cmbCHNO.Text = "99"
        '
        'cmbDD
        '
        Me.cmbDD.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbDD.FormattingEnabled = True
        Me.cmbDD.Location = New System.Drawing.Point(154, 1)
        Me.cmbDD.Name = "cmbDD"
        Me.cmbDD.Size = New System.Drawing.Size(46, 27)
        Me.cmbDD.TabIndex = 27
        Me.cmbDD.Text = "99"
        '
        'cmbMM
        '
        Me.cmbMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbMM.FormattingEnabled = True
        Me.cmbMM.Location = New System.Drawing.Point(83, 1)
        Me.cmbMM.Name = "cmbMM"
        Me.cmbMM.Size = New System.Drawing.Size(46, 27)
        Me.cmbMM.TabIndex = 26
        Me.cmbMM.Text = "99"
        '
        'txtYYYY
        '
        Me.txtYYYY.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtYYYY.Location = New System.Drawing.Point(2, 1)
        Me.txtYYYY.Name = "txtYYYY"
        Me.txtYYYY.Size = New System.Drawing.Size(52, 26)
        Me.txtYYYY.TabIndex = 25
        Me.txtYYYY.Text = "2017"
        Me.txtYYYY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl04
        '
        Me.lbl04.BackColor = System.Drawing.Color.Transparent
        Me.lbl04.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl04.ForeColor = System.Drawing.Color.Silver
        Me.lbl04.Location = New System.Drawing.Point(238, 3)
        Me.lbl04.Name = "lbl04"
        Me.lbl04.Size = New System.Drawing.Size(47, 22)
        Me.lbl04.TabIndex = 24
        Me.lbl04.Text = "CH#"
        Me.lbl04.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl03
        '
        Me.lbl03.BackColor = System.Drawing.Color.Transparent
        Me.lbl03.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl03.ForeColor = System.Drawing.Color.Silver
        Me.lbl03.Location = New System.Drawing.Point(201, 3)
        Me.lbl03.Name = "lbl03"
        Me.lbl03.Size = New System.Drawing.Size(28, 22)
        Me.lbl03.TabIndex = 23
        Me.lbl03.Text = "日"
        Me.lbl03.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl02
        '
        Me.lbl02.BackColor = System.Drawing.Color.Transparent
        Me.lbl02.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl02.ForeColor = System.Drawing.Color.Silver
        Me.lbl02.Location = New System.Drawing.Point(130, 3)
        Me.lbl02.Name = "lbl02"
        Me.lbl02.Size = New System.Drawing.Size(25, 22)
        Me.lbl02.TabIndex = 22
        Me.lbl02.Text = "月"
        Me.lbl02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl01
        '
        Me.lbl01.BackColor = System.Drawing.Color.Transparent
        Me.lbl01.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl01.ForeColor = System.Drawing.Color.Silver
        Me.lbl01.Location = New System.Drawing.Point(55, 3)
        Me.lbl01.Name = "lbl01"
        Me.lbl01.Size = New System.Drawing.Size(32, 22)
        Me.lbl01.TabIndex = 21
        Me.lbl01.Text = "年"
        Me.lbl01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.btnReRead2)
        Me.Panel1.Controls.Add(Me.cmbCHNO2)
        Me.Panel1.Controls.Add(Me.cmbDD2)
        Me.Panel1.Controls.Add(Me.cmbMM2)
        Me.Panel1.Controls.Add(Me.txtYYYY2)
        Me.Panel1.Controls.Add(Me.lbl08)
        Me.Panel1.Controls.Add(Me.lbl07)
        Me.Panel1.Controls.Add(Me.lbl06)
        Me.Panel1.Controls.Add(Me.lbl05)
        Me.Panel1.Location = New System.Drawing.Point(459, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(440, 33)
        Me.Panel1.TabIndex = 22
        '
        'btnReRead2
        '
        Me.btnReRead2.BackColor = System.Drawing.Color.Red
        Me.btnReRead2.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnReRead2.ForeColor = System.Drawing.Color.White
        Me.btnReRead2.Location = New System.Drawing.Point(357, 1)
        Me.btnReRead2.Name = "btnReRead2"
        Me.btnReRead2.Size = New System.Drawing.Size(78, 27)
        Me.btnReRead2.TabIndex = 29
        Me.btnReRead2.Text = "再読込"
        Me.btnReRead2.UseVisualStyleBackColor = False
        '
        'cmbCHNO2
        '
        Me.cmbCHNO2.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCHNO2.FormattingEnabled = True
        Me.cmbCHNO2.Location = New System.Drawing.Point(287, 1)
        Me.cmbCHNO2.Name = "cmbCHNO2"
        Me.cmbCHNO2.Size = New System.Drawing.Size(46, 27)
        Me.cmbCHNO2.TabIndex = 28
        Me.cmbCHNO2.Text = "99"
        '
        'cmbDD2
        '
        Me.cmbDD2.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbDD2.FormattingEnabled = True
        Me.cmbDD2.Location = New System.Drawing.Point(154, 1)
        Me.cmbDD2.Name = "cmbDD2"
        Me.cmbDD2.Size = New System.Drawing.Size(46, 27)
        Me.cmbDD2.TabIndex = 27
        Me.cmbDD2.Text = "99"
        '
        'cmbMM2
        '
        Me.cmbMM2.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbMM2.FormattingEnabled = True
        Me.cmbMM2.Location = New System.Drawing.Point(83, 1)
        Me.cmbMM2.Name = "cmbMM2"
        Me.cmbMM2.Size = New System.Drawing.Size(46, 27)
        Me.cmbMM2.TabIndex = 26
        Me.cmbMM2.Text = "99"
        '
        'txtYYYY2
        '
        Me.txtYYYY2.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtYYYY2.Location = New System.Drawing.Point(2, 1)
        Me.txtYYYY2.Name = "txtYYYY2"
        Me.txtYYYY2.Size = New System.Drawing.Size(52, 26)
        Me.txtYYYY2.TabIndex = 25
        Me.txtYYYY2.Text = "2017"
        Me.txtYYYY2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl08
        '
        Me.lbl08.BackColor = System.Drawing.Color.Transparent
        Me.lbl08.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl08.ForeColor = System.Drawing.Color.Silver
        Me.lbl08.Location = New System.Drawing.Point(238, 3)
        Me.lbl08.Name = "lbl08"
        Me.lbl08.Size = New System.Drawing.Size(47, 22)
        Me.lbl08.TabIndex = 24
        Me.lbl08.Text = "CH#"
        Me.lbl08.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl07
        '
        Me.lbl07.BackColor = System.Drawing.Color.Transparent
        Me.lbl07.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl07.ForeColor = System.Drawing.Color.Silver
        Me.lbl07.Location = New System.Drawing.Point(201, 3)
        Me.lbl07.Name = "lbl07"
        Me.lbl07.Size = New System.Drawing.Size(28, 22)
        Me.lbl07.TabIndex = 23
        Me.lbl07.Text = "日"
        Me.lbl07.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl06
        '
        Me.lbl06.BackColor = System.Drawing.Color.Transparent
        Me.lbl06.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl06.ForeColor = System.Drawing.Color.Silver
        Me.lbl06.Location = New System.Drawing.Point(130, 3)
        Me.lbl06.Name = "lbl06"
        Me.lbl06.Size = New System.Drawing.Size(25, 22)
        Me.lbl06.TabIndex = 22
        Me.lbl06.Text = "月"
        Me.lbl06.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl05
        '
        Me.lbl05.BackColor = System.Drawing.Color.Transparent
        Me.lbl05.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl05.ForeColor = System.Drawing.Color.Silver
        Me.lbl05.Location = New System.Drawing.Point(55, 3)
        Me.lbl05.Name = "lbl05"
        Me.lbl05.Size = New System.Drawing.Size(32, 22)
        Me.lbl05.TabIndex = 21
        Me.lbl05.Text = "年"
        Me.lbl05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTitle
        '
        Me.lblTitle.ForeColor = System.Drawing.Color.White
        Me.lblTitle.Location = New System.Drawing.Point(815, 631)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(88, 12)
        Me.lblTitle.TabIndex = 23
        Me.lblTitle.Text = "（比較用）"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMSG
        '
        Me.lblMSG.ForeColor = System.Drawing.Color.White
        Me.lblMSG.Location = New System.Drawing.Point(3, 666)
        Me.lblMSG.Name = "lblMSG"
        Me.lblMSG.Size = New System.Drawing.Size(356, 12)
        Me.lblMSG.TabIndex = 24
        Me.lblMSG.Text = "lblMSG"
        '
        'btnLeftFormer
        '
        Me.btnLeftFormer.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnLeftFormer.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnLeftFormer.ForeColor = System.Drawing.Color.Silver
        Me.btnLeftFormer.Location = New System.Drawing.Point(277, 629)
        Me.btnLeftFormer.Name = "btnLeftFormer"
        Me.btnLeftFormer.Size = New System.Drawing.Size(56, 30)
        Me.btnLeftFormer.TabIndex = 25
        Me.btnLeftFormer.Text = "＜前"
        Me.btnLeftFormer.UseVisualStyleBackColor = False
        '
        'btnLeftNext
        '
        Me.btnLeftNext.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnLeftNext.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnLeftNext.ForeColor = System.Drawing.Color.Silver
        Me.btnLeftNext.Location = New System.Drawing.Point(332, 629)
        Me.btnLeftNext.Name = "btnLeftNext"
        Me.btnLeftNext.Size = New System.Drawing.Size(56, 30)
        Me.btnLeftNext.TabIndex = 26
        Me.btnLeftNext.Text = "次＞"
        Me.btnLeftNext.UseVisualStyleBackColor = False
        '
        'btnRightNext
        '
        Me.btnRightNext.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnRightNext.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRightNext.ForeColor = System.Drawing.Color.Silver
        Me.btnRightNext.Location = New System.Drawing.Point(578, 629)
        Me.btnRightNext.Name = "btnRightNext"
        Me.btnRightNext.Size = New System.Drawing.Size(56, 30)
        Me.btnRightNext.TabIndex = 28
        Me.btnRightNext.Text = "次＞"
        Me.btnRightNext.UseVisualStyleBackColor = False
        '
        'btnRightFormer
        '
        Me.btnRightFormer.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnRightFormer.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRightFormer.ForeColor = System.Drawing.Color.Silver
        Me.btnRightFormer.Location = New System.Drawing.Point(523, 629)
        Me.btnRightFormer.Name = "btnRightFormer"
        Me.btnRightFormer.Size = New System.Drawing.Size(56, 30)
        Me.btnRightFormer.TabIndex = 27
        Me.btnRightFormer.Text = "＜前"
        Me.btnRightFormer.UseVisualStyleBackColor = False
        '
        'chkCH2
        '
        Me.chkCH2.AutoSize = True
        Me.chkCH2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkCH2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkCH2.Location = New System.Drawing.Point(638, 635)
        Me.chkCH2.Name = "chkCH2"
        Me.chkCH2.Size = New System.Drawing.Size(78, 19)
        Me.chkCH2.TabIndex = 29
        Me.chkCH2.Text = "CH操作"
        Me.chkCH2.UseVisualStyleBackColor = True
        '
        'chkCH
        '
        Me.chkCH.AutoSize = True
        Me.chkCH.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkCH.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkCH.Location = New System.Drawing.Point(197, 635)
        Me.chkCH.Name = "chkCH"
        Me.chkCH.Size = New System.Drawing.Size(78, 19)
        Me.chkCH.TabIndex = 30
        Me.chkCH.Text = "CH操作"
        Me.chkCH.UseVisualStyleBackColor = True
        '
        'btnSaveCSV
        '
        Me.btnSaveCSV.BackColor = System.Drawing.Color.Green
        Me.btnSaveCSV.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSaveCSV.ForeColor = System.Drawing.Color.White
        Me.btnSaveCSV.Location = New System.Drawing.Point(1, 629)
        Me.btnSaveCSV.Name = "btnSaveCSV"
        Me.btnSaveCSV.Size = New System.Drawing.Size(86, 29)
        Me.btnSaveCSV.TabIndex = 31
        Me.btnSaveCSV.Text = "CSV保存"
        Me.btnSaveCSV.UseVisualStyleBackColor = False
        '
        'btnNAMADisp
        '
        Me.btnNAMADisp.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnNAMADisp.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnNAMADisp.ForeColor = System.Drawing.Color.White
        Me.btnNAMADisp.Location = New System.Drawing.Point(87, 629)
        Me.btnNAMADisp.Name = "btnNAMADisp"
        Me.btnNAMADisp.Size = New System.Drawing.Size(96, 29)
        Me.btnNAMADisp.TabIndex = 32
        Me.btnNAMADisp.Text = "生データ"
        Me.btnNAMADisp.UseVisualStyleBackColor = False
        '
        'FrmDispDataTEMP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(907, 680)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnNAMADisp)
        Me.Controls.Add(Me.btnSaveCSV)
        Me.Controls.Add(Me.chkCH)
        Me.Controls.Add(Me.chkCH2)
        Me.Controls.Add(Me.btnRightNext)
        Me.Controls.Add(Me.btnRightFormer)
        Me.Controls.Add(Me.btnLeftNext)
        Me.Controls.Add(Me.btnLeftFormer)
        Me.Controls.Add(Me.lblMSG)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlOPE1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "FrmDispDataTEMP"
        Me.Text = "温度データ表示"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlOPE1.ResumeLayout(False)
        Me.pnlOPE1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents tmrOneTIme As System.Windows.Forms.Timer
    Friend WithEvents txtBlinkMSG As System.Windows.Forms.TextBox
    Friend WithEvents tmrBlink As System.Windows.Forms.Timer
    Friend WithEvents pnlOPE1 As System.Windows.Forms.Panel
    Friend WithEvents btnReRead As System.Windows.Forms.Button
    Friend WithEvents cmbCHNO As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDD As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMM As System.Windows.Forms.ComboBox
    Friend WithEvents txtYYYY As System.Windows.Forms.TextBox
    Friend WithEvents lbl04 As System.Windows.Forms.Label
    Friend WithEvents lbl03 As System.Windows.Forms.Label
    Friend WithEvents lbl02 As System.Windows.Forms.Label
    Friend WithEvents lbl01 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnReRead2 As System.Windows.Forms.Button
    Friend WithEvents cmbCHNO2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDD2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMM2 As System.Windows.Forms.ComboBox
    Friend WithEvents txtYYYY2 As System.Windows.Forms.TextBox
    Friend WithEvents lbl08 As System.Windows.Forms.Label
    Friend WithEvents lbl07 As System.Windows.Forms.Label
    Friend WithEvents lbl06 As System.Windows.Forms.Label
    Friend WithEvents lbl05 As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblMSG As System.Windows.Forms.Label
    Friend WithEvents btnLeftFormer As System.Windows.Forms.Button
    Friend WithEvents btnLeftNext As System.Windows.Forms.Button
    Friend WithEvents btnRightNext As System.Windows.Forms.Button
    Friend WithEvents btnRightFormer As System.Windows.Forms.Button
    Friend WithEvents chkCH2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCH As System.Windows.Forms.CheckBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents btnSaveCSV As System.Windows.Forms.Button
    Friend WithEvents lblTitleRight As System.Windows.Forms.Label
    Friend WithEvents lblTitleLeft As System.Windows.Forms.Label
    Friend WithEvents btnNAMADisp As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents JIHUN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DATA1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DATA2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DATA3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DATA4 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
