<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmKEIHOUControlPercent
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
        Me.btnAllSTOP = New System.Windows.Forms.Button()
        Me.btnAllCONT = New System.Windows.Forms.Button()
        Me.lbl04 = New System.Windows.Forms.Label()
        Me.lbl03 = New System.Windows.Forms.Label()
        Me.lbl02 = New System.Windows.Forms.Label()
        Me.cmbPAGENO = New System.Windows.Forms.ComboBox()
        Me.pnlCH = New System.Windows.Forms.Panel()
        Me.cmbCTL38 = New System.Windows.Forms.ComboBox()
        Me.cmbCTL37 = New System.Windows.Forms.ComboBox()
        Me.cmbCTL36 = New System.Windows.Forms.ComboBox()
        Me.cmbCTL35 = New System.Windows.Forms.ComboBox()
        Me.cmbCTL34 = New System.Windows.Forms.ComboBox()
        Me.cmbCTL33 = New System.Windows.Forms.ComboBox()
        Me.cmbCTL32 = New System.Windows.Forms.ComboBox()
        Me.cmbCTL31 = New System.Windows.Forms.ComboBox()
        Me.cmbCTL28 = New System.Windows.Forms.ComboBox()
        Me.cmbCTL27 = New System.Windows.Forms.ComboBox()
        Me.cmbCTL26 = New System.Windows.Forms.ComboBox()
        Me.cmbCTL25 = New System.Windows.Forms.ComboBox()
        Me.cmbCTL24 = New System.Windows.Forms.ComboBox()
        Me.cmbCTL23 = New System.Windows.Forms.ComboBox()
        Me.cmbCTL22 = New System.Windows.Forms.ComboBox()
        Me.cmbCTL21 = New System.Windows.Forms.ComboBox()
        Me.cmbCTL18 = New System.Windows.Forms.ComboBox()
        Me.cmbCTL17 = New System.Windows.Forms.ComboBox()
        Me.cmbCTL16 = New System.Windows.Forms.ComboBox()
        Me.cmbCTL15 = New System.Windows.Forms.ComboBox()
        Me.cmbCTL14 = New System.Windows.Forms.ComboBox()
        Me.cmbCTL13 = New System.Windows.Forms.ComboBox()
        Me.cmbCTL12 = New System.Windows.Forms.ComboBox()
        Me.cmbCTL11 = New System.Windows.Forms.ComboBox()
        Me.cmbCTL08 = New System.Windows.Forms.ComboBox()
        Me.cmbCTL07 = New System.Windows.Forms.ComboBox()
        Me.cmbCTL06 = New System.Windows.Forms.ComboBox()
        Me.cmbCTL05 = New System.Windows.Forms.ComboBox()
        Me.cmbCTL04 = New System.Windows.Forms.ComboBox()
        Me.cmbCTL03 = New System.Windows.Forms.ComboBox()
        Me.cmbCTL02 = New System.Windows.Forms.ComboBox()
        Me.cmbCTL01 = New System.Windows.Forms.ComboBox()
        Me.lblCH01 = New System.Windows.Forms.Label()
        Me.lblCH02 = New System.Windows.Forms.Label()
        Me.lblCH03 = New System.Windows.Forms.Label()
        Me.lblCH04 = New System.Windows.Forms.Label()
        Me.lblCH05 = New System.Windows.Forms.Label()
        Me.lblCH06 = New System.Windows.Forms.Label()
        Me.lblCH07 = New System.Windows.Forms.Label()
        Me.lblCH08 = New System.Windows.Forms.Label()
        Me.btnGetNewVal = New System.Windows.Forms.Button()
        Me.lbl01 = New System.Windows.Forms.Label()
        Me.txtBlinkMsg = New System.Windows.Forms.TextBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLblMsg = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tmrOneTime = New System.Windows.Forms.Timer(Me.components)
        Me.tmrBlink = New System.Windows.Forms.Timer(Me.components)
        Me.tmrWaitTimeOut = New System.Windows.Forms.Timer(Me.components)
        Me.pnlMain.SuspendLayout()
        Me.pnlCH.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlMain.Controls.Add(Me.cmbCommonCTL)
        Me.pnlMain.Controls.Add(Me.btnAllSet)
        Me.pnlMain.Controls.Add(Me.btnAllSTOP)
        Me.pnlMain.Controls.Add(Me.btnAllCONT)
        Me.pnlMain.Controls.Add(Me.lbl04)
        Me.pnlMain.Controls.Add(Me.lbl03)
        Me.pnlMain.Controls.Add(Me.lbl02)
        Me.pnlMain.Controls.Add(Me.cmbPAGENO)
        Me.pnlMain.Controls.Add(Me.pnlCH)
        Me.pnlMain.Controls.Add(Me.btnGetNewVal)
        Me.pnlMain.Controls.Add(Me.lbl01)
        Me.pnlMain.Location = New System.Drawing.Point(3, 4)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(901, 275)
        Me.pnlMain.TabIndex = 10
        '
        'cmbCommonCTL
        '
        Me.cmbCommonCTL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCommonCTL.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCommonCTL.FormattingEnabled = True
        Me.cmbCommonCTL.Location = New System.Drawing.Point(328, 12)
        Me.cmbCommonCTL.Name = "cmbCommonCTL"
        Me.cmbCommonCTL.Size = New System.Drawing.Size(89, 24)
        Me.cmbCommonCTL.TabIndex = 3
        '
        'btnAllSet
        '
        Me.btnAllSet.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnAllSet.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAllSet.ForeColor = System.Drawing.Color.White
        Me.btnAllSet.Location = New System.Drawing.Point(418, 11)
        Me.btnAllSet.Name = "btnAllSet"
        Me.btnAllSet.Size = New System.Drawing.Size(71, 28)
        Me.btnAllSet.TabIndex = 4
        Me.btnAllSet.Text = "一括"
        Me.btnAllSet.UseVisualStyleBackColor = False
        '
        'btnAllSTOP
        '
        Me.btnAllSTOP.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnAllSTOP.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAllSTOP.ForeColor = System.Drawing.Color.White
        Me.btnAllSTOP.Location = New System.Drawing.Point(600, 11)
        Me.btnAllSTOP.Name = "btnAllSTOP"
        Me.btnAllSTOP.Size = New System.Drawing.Size(87, 28)
        Me.btnAllSTOP.TabIndex = 6
        Me.btnAllSTOP.Text = "全休止"
        Me.btnAllSTOP.UseVisualStyleBackColor = False
        '
        'btnAllCONT
        '
        Me.btnAllCONT.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnAllCONT.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAllCONT.ForeColor = System.Drawing.Color.White
        Me.btnAllCONT.Location = New System.Drawing.Point(514, 11)
        Me.btnAllCONT.Name = "btnAllCONT"
        Me.btnAllCONT.Size = New System.Drawing.Size(87, 28)
        Me.btnAllCONT.TabIndex = 5
        Me.btnAllCONT.Text = "全連続"
        Me.btnAllCONT.UseVisualStyleBackColor = False
        '
        'lbl04
        '
        Me.lbl04.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl04.ForeColor = System.Drawing.Color.Silver
        Me.lbl04.Location = New System.Drawing.Point(4, 226)
        Me.lbl04.Name = "lbl04"
        Me.lbl04.Size = New System.Drawing.Size(132, 28)
        Me.lbl04.TabIndex = 25
        Me.lbl04.Text = "増加"
        Me.lbl04.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl03
        '
        Me.lbl03.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl03.ForeColor = System.Drawing.Color.Silver
        Me.lbl03.Location = New System.Drawing.Point(4, 182)
        Me.lbl03.Name = "lbl03"
        Me.lbl03.Size = New System.Drawing.Size(131, 28)
        Me.lbl03.TabIndex = 24
        Me.lbl03.Text = "限界警報"
        Me.lbl03.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl02
        '
        Me.lbl02.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl02.ForeColor = System.Drawing.Color.Silver
        Me.lbl02.Location = New System.Drawing.Point(4, 138)
        Me.lbl02.Name = "lbl02"
        Me.lbl02.Size = New System.Drawing.Size(131, 28)
        Me.lbl02.TabIndex = 23
        Me.lbl02.Text = "警戒警報"
        Me.lbl02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbPAGENO
        '
        Me.cmbPAGENO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPAGENO.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbPAGENO.FormattingEnabled = True
        Me.cmbPAGENO.Location = New System.Drawing.Point(703, 8)
        Me.cmbPAGENO.Name = "cmbPAGENO"
        Me.cmbPAGENO.Size = New System.Drawing.Size(167, 35)
        Me.cmbPAGENO.TabIndex = 7
        '
        'pnlCH
        '
        Me.pnlCH.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlCH.Controls.Add(Me.cmbCTL38)
        Me.pnlCH.Controls.Add(Me.cmbCTL37)
        Me.pnlCH.Controls.Add(Me.cmbCTL36)
        Me.pnlCH.Controls.Add(Me.cmbCTL35)
        Me.pnlCH.Controls.Add(Me.cmbCTL34)
        Me.pnlCH.Controls.Add(Me.cmbCTL33)
        Me.pnlCH.Controls.Add(Me.cmbCTL32)
        Me.pnlCH.Controls.Add(Me.cmbCTL31)
        Me.pnlCH.Controls.Add(Me.cmbCTL28)
        Me.pnlCH.Controls.Add(Me.cmbCTL27)
        Me.pnlCH.Controls.Add(Me.cmbCTL26)
        Me.pnlCH.Controls.Add(Me.cmbCTL25)
        Me.pnlCH.Controls.Add(Me.cmbCTL24)
        Me.pnlCH.Controls.Add(Me.cmbCTL23)
        Me.pnlCH.Controls.Add(Me.cmbCTL22)
        Me.pnlCH.Controls.Add(Me.cmbCTL21)
        Me.pnlCH.Controls.Add(Me.cmbCTL18)
        Me.pnlCH.Controls.Add(Me.cmbCTL17)
        Me.pnlCH.Controls.Add(Me.cmbCTL16)
        Me.pnlCH.Controls.Add(Me.cmbCTL15)
        Me.pnlCH.Controls.Add(Me.cmbCTL14)
        Me.pnlCH.Controls.Add(Me.cmbCTL13)
        Me.pnlCH.Controls.Add(Me.cmbCTL12)
        Me.pnlCH.Controls.Add(Me.cmbCTL11)
        Me.pnlCH.Controls.Add(Me.cmbCTL08)
        Me.pnlCH.Controls.Add(Me.cmbCTL07)
        Me.pnlCH.Controls.Add(Me.cmbCTL06)
        Me.pnlCH.Controls.Add(Me.cmbCTL05)
        Me.pnlCH.Controls.Add(Me.cmbCTL04)
        Me.pnlCH.Controls.Add(Me.cmbCTL03)
        Me.pnlCH.Controls.Add(Me.cmbCTL02)
        Me.pnlCH.Controls.Add(Me.cmbCTL01)
        Me.pnlCH.Controls.Add(Me.lblCH01)
        Me.pnlCH.Controls.Add(Me.lblCH02)
        Me.pnlCH.Controls.Add(Me.lblCH03)
        Me.pnlCH.Controls.Add(Me.lblCH04)
        Me.pnlCH.Controls.Add(Me.lblCH05)
        Me.pnlCH.Controls.Add(Me.lblCH06)
        Me.pnlCH.Controls.Add(Me.lblCH07)
        Me.pnlCH.Controls.Add(Me.lblCH08)
        Me.pnlCH.Location = New System.Drawing.Point(138, 50)
        Me.pnlCH.Name = "pnlCH"
        Me.pnlCH.Size = New System.Drawing.Size(728, 217)
        Me.pnlCH.TabIndex = 10
        '
        'cmbCTL38
        '
        Me.cmbCTL38.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCTL38.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCTL38.FormattingEnabled = True
        Me.cmbCTL38.Location = New System.Drawing.Point(627, 172)
        Me.cmbCTL38.Name = "cmbCTL38"
        Me.cmbCTL38.Size = New System.Drawing.Size(89, 32)
        Me.cmbCTL38.TabIndex = 42
        '
        'cmbCTL37
        '
        Me.cmbCTL37.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCTL37.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCTL37.FormattingEnabled = True
        Me.cmbCTL37.Location = New System.Drawing.Point(538, 172)
        Me.cmbCTL37.Name = "cmbCTL37"
        Me.cmbCTL37.Size = New System.Drawing.Size(89, 32)
        Me.cmbCTL37.TabIndex = 41
        '
        'cmbCTL36
        '
        Me.cmbCTL36.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCTL36.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCTL36.FormattingEnabled = True
        Me.cmbCTL36.Location = New System.Drawing.Point(449, 172)
        Me.cmbCTL36.Name = "cmbCTL36"
        Me.cmbCTL36.Size = New System.Drawing.Size(89, 32)
        Me.cmbCTL36.TabIndex = 40
        '
        'cmbCTL35
        '
        Me.cmbCTL35.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCTL35.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCTL35.FormattingEnabled = True
        Me.cmbCTL35.Location = New System.Drawing.Point(360, 172)
        Me.cmbCTL35.Name = "cmbCTL35"
        Me.cmbCTL35.Size = New System.Drawing.Size(89, 32)
        Me.cmbCTL35.TabIndex = 39
        '
        'cmbCTL34
        '
        Me.cmbCTL34.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCTL34.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCTL34.FormattingEnabled = True
        Me.cmbCTL34.Location = New System.Drawing.Point(271, 172)
        Me.cmbCTL34.Name = "cmbCTL34"
        Me.cmbCTL34.Size = New System.Drawing.Size(89, 32)
        Me.cmbCTL34.TabIndex = 38
        '
        'cmbCTL33
        '
        Me.cmbCTL33.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCTL33.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCTL33.FormattingEnabled = True
        Me.cmbCTL33.Location = New System.Drawing.Point(182, 172)
        Me.cmbCTL33.Name = "cmbCTL33"
        Me.cmbCTL33.Size = New System.Drawing.Size(89, 32)
        Me.cmbCTL33.TabIndex = 37
        '
        'cmbCTL32
        '
        Me.cmbCTL32.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCTL32.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCTL32.FormattingEnabled = True
        Me.cmbCTL32.Location = New System.Drawing.Point(93, 172)
        Me.cmbCTL32.Name = "cmbCTL32"
        Me.cmbCTL32.Size = New System.Drawing.Size(89, 32)
        Me.cmbCTL32.TabIndex = 36
        '
        'cmbCTL31
        '
        Me.cmbCTL31.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCTL31.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCTL31.FormattingEnabled = True
        Me.cmbCTL31.Location = New System.Drawing.Point(4, 172)
        Me.cmbCTL31.Name = "cmbCTL31"
        Me.cmbCTL31.Size = New System.Drawing.Size(89, 32)
        Me.cmbCTL31.TabIndex = 35
        '
        'cmbCTL28
        '
        Me.cmbCTL28.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCTL28.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCTL28.FormattingEnabled = True
        Me.cmbCTL28.Location = New System.Drawing.Point(627, 128)
        Me.cmbCTL28.Name = "cmbCTL28"
        Me.cmbCTL28.Size = New System.Drawing.Size(89, 32)
        Me.cmbCTL28.TabIndex = 34
        '
        'cmbCTL27
        '
        Me.cmbCTL27.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCTL27.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCTL27.FormattingEnabled = True
        Me.cmbCTL27.Location = New System.Drawing.Point(538, 128)
        Me.cmbCTL27.Name = "cmbCTL27"
        Me.cmbCTL27.Size = New System.Drawing.Size(89, 32)
        Me.cmbCTL27.TabIndex = 33
        '
        'cmbCTL26
        '
        Me.cmbCTL26.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCTL26.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCTL26.FormattingEnabled = True
        Me.cmbCTL26.Location = New System.Drawing.Point(449, 128)
        Me.cmbCTL26.Name = "cmbCTL26"
        Me.cmbCTL26.Size = New System.Drawing.Size(89, 32)
        Me.cmbCTL26.TabIndex = 32
        '
        'cmbCTL25
        '
        Me.cmbCTL25.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCTL25.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCTL25.FormattingEnabled = True
        Me.cmbCTL25.Location = New System.Drawing.Point(360, 128)
        Me.cmbCTL25.Name = "cmbCTL25"
        Me.cmbCTL25.Size = New System.Drawing.Size(89, 32)
        Me.cmbCTL25.TabIndex = 31
        '
        'cmbCTL24
        '
        Me.cmbCTL24.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCTL24.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCTL24.FormattingEnabled = True
        Me.cmbCTL24.Location = New System.Drawing.Point(271, 128)
        Me.cmbCTL24.Name = "cmbCTL24"
        Me.cmbCTL24.Size = New System.Drawing.Size(89, 32)
        Me.cmbCTL24.TabIndex = 30
        '
        'cmbCTL23
        '
        Me.cmbCTL23.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCTL23.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCTL23.FormattingEnabled = True
        Me.cmbCTL23.Location = New System.Drawing.Point(182, 128)
        Me.cmbCTL23.Name = "cmbCTL23"
        Me.cmbCTL23.Size = New System.Drawing.Size(89, 32)
        Me.cmbCTL23.TabIndex = 29
        '
        'cmbCTL22
        '
        Me.cmbCTL22.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCTL22.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCTL22.FormattingEnabled = True
        Me.cmbCTL22.Location = New System.Drawing.Point(93, 128)
        Me.cmbCTL22.Name = "cmbCTL22"
        Me.cmbCTL22.Size = New System.Drawing.Size(89, 32)
        Me.cmbCTL22.TabIndex = 28
        '
        'cmbCTL21
        '
        Me.cmbCTL21.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCTL21.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCTL21.FormattingEnabled = True
        Me.cmbCTL21.Location = New System.Drawing.Point(4, 128)
        Me.cmbCTL21.Name = "cmbCTL21"
        Me.cmbCTL21.Size = New System.Drawing.Size(89, 32)
        Me.cmbCTL21.TabIndex = 27
        '
        'cmbCTL18
        '
        Me.cmbCTL18.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCTL18.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCTL18.FormattingEnabled = True
        Me.cmbCTL18.Location = New System.Drawing.Point(627, 84)
        Me.cmbCTL18.Name = "cmbCTL18"
        Me.cmbCTL18.Size = New System.Drawing.Size(89, 32)
        Me.cmbCTL18.TabIndex = 26
        '
        'cmbCTL17
        '
        Me.cmbCTL17.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCTL17.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCTL17.FormattingEnabled = True
        Me.cmbCTL17.Location = New System.Drawing.Point(538, 84)
        Me.cmbCTL17.Name = "cmbCTL17"
        Me.cmbCTL17.Size = New System.Drawing.Size(89, 32)
        Me.cmbCTL17.TabIndex = 25
        '
        'cmbCTL16
        '
        Me.cmbCTL16.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCTL16.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCTL16.FormattingEnabled = True
        Me.cmbCTL16.Location = New System.Drawing.Point(449, 84)
        Me.cmbCTL16.Name = "cmbCTL16"
        Me.cmbCTL16.Size = New System.Drawing.Size(89, 32)
        Me.cmbCTL16.TabIndex = 24
        '
        'cmbCTL15
        '
        Me.cmbCTL15.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCTL15.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCTL15.FormattingEnabled = True
        Me.cmbCTL15.Location = New System.Drawing.Point(360, 84)
        Me.cmbCTL15.Name = "cmbCTL15"
        Me.cmbCTL15.Size = New System.Drawing.Size(89, 32)
        Me.cmbCTL15.TabIndex = 23
        '
        'cmbCTL14
        '
        Me.cmbCTL14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCTL14.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCTL14.FormattingEnabled = True
        Me.cmbCTL14.Location = New System.Drawing.Point(271, 84)
        Me.cmbCTL14.Name = "cmbCTL14"
        Me.cmbCTL14.Size = New System.Drawing.Size(89, 32)
        Me.cmbCTL14.TabIndex = 22
        '
        'cmbCTL13
        '
        Me.cmbCTL13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCTL13.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCTL13.FormattingEnabled = True
        Me.cmbCTL13.Location = New System.Drawing.Point(182, 84)
        Me.cmbCTL13.Name = "cmbCTL13"
        Me.cmbCTL13.Size = New System.Drawing.Size(89, 32)
        Me.cmbCTL13.TabIndex = 21
        '
        'cmbCTL12
        '
        Me.cmbCTL12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCTL12.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCTL12.FormattingEnabled = True
        Me.cmbCTL12.Location = New System.Drawing.Point(93, 84)
        Me.cmbCTL12.Name = "cmbCTL12"
        Me.cmbCTL12.Size = New System.Drawing.Size(89, 32)
        Me.cmbCTL12.TabIndex = 20
        '
        'cmbCTL11
        '
        Me.cmbCTL11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCTL11.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCTL11.FormattingEnabled = True
        Me.cmbCTL11.ItemHeight = 24
        Me.cmbCTL11.Location = New System.Drawing.Point(4, 84)
        Me.cmbCTL11.Name = "cmbCTL11"
        Me.cmbCTL11.Size = New System.Drawing.Size(89, 32)
        Me.cmbCTL11.TabIndex = 19
        '
        'cmbCTL08
        '
        Me.cmbCTL08.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCTL08.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCTL08.FormattingEnabled = True
        Me.cmbCTL08.ItemHeight = 24
        Me.cmbCTL08.Location = New System.Drawing.Point(626, 40)
        Me.cmbCTL08.Name = "cmbCTL08"
        Me.cmbCTL08.Size = New System.Drawing.Size(89, 32)
        Me.cmbCTL08.TabIndex = 18
        '
        'cmbCTL07
        '
        Me.cmbCTL07.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCTL07.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCTL07.FormattingEnabled = True
        Me.cmbCTL07.ItemHeight = 24
        Me.cmbCTL07.Location = New System.Drawing.Point(537, 40)
        Me.cmbCTL07.Name = "cmbCTL07"
        Me.cmbCTL07.Size = New System.Drawing.Size(89, 32)
        Me.cmbCTL07.TabIndex = 17
        '
        'cmbCTL06
        '
        Me.cmbCTL06.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCTL06.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCTL06.FormattingEnabled = True
        Me.cmbCTL06.ItemHeight = 24
        Me.cmbCTL06.Location = New System.Drawing.Point(448, 40)
        Me.cmbCTL06.Name = "cmbCTL06"
        Me.cmbCTL06.Size = New System.Drawing.Size(89, 32)
        Me.cmbCTL06.TabIndex = 16
        '
        'cmbCTL05
        '
        Me.cmbCTL05.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCTL05.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCTL05.FormattingEnabled = True
        Me.cmbCTL05.ItemHeight = 24
        Me.cmbCTL05.Location = New System.Drawing.Point(359, 40)
        Me.cmbCTL05.Name = "cmbCTL05"
        Me.cmbCTL05.Size = New System.Drawing.Size(89, 32)
        Me.cmbCTL05.TabIndex = 15
        '
        'cmbCTL04
        '
        Me.cmbCTL04.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCTL04.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCTL04.FormattingEnabled = True
        Me.cmbCTL04.ItemHeight = 24
        Me.cmbCTL04.Location = New System.Drawing.Point(270, 40)
        Me.cmbCTL04.Name = "cmbCTL04"
        Me.cmbCTL04.Size = New System.Drawing.Size(89, 32)
        Me.cmbCTL04.TabIndex = 14
        '
        'cmbCTL03
        '
        Me.cmbCTL03.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCTL03.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCTL03.FormattingEnabled = True
        Me.cmbCTL03.ItemHeight = 24
        Me.cmbCTL03.Location = New System.Drawing.Point(181, 40)
        Me.cmbCTL03.Name = "cmbCTL03"
        Me.cmbCTL03.Size = New System.Drawing.Size(89, 32)
        Me.cmbCTL03.TabIndex = 13
        '
        'cmbCTL02
        '
        Me.cmbCTL02.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCTL02.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCTL02.FormattingEnabled = True
        Me.cmbCTL02.ItemHeight = 24
        Me.cmbCTL02.Location = New System.Drawing.Point(92, 40)
        Me.cmbCTL02.Name = "cmbCTL02"
        Me.cmbCTL02.Size = New System.Drawing.Size(89, 32)
        Me.cmbCTL02.TabIndex = 12
        '
        'cmbCTL01
        '
        Me.cmbCTL01.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCTL01.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCTL01.FormattingEnabled = True
        Me.cmbCTL01.ItemHeight = 24
        Me.cmbCTL01.Location = New System.Drawing.Point(3, 40)
        Me.cmbCTL01.Name = "cmbCTL01"
        Me.cmbCTL01.Size = New System.Drawing.Size(89, 32)
        Me.cmbCTL01.TabIndex = 11
        '
        'lblCH01
        '
        Me.lblCH01.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCH01.ForeColor = System.Drawing.Color.White
        Me.lblCH01.Location = New System.Drawing.Point(16, 8)
        Me.lblCH01.Name = "lblCH01"
        Me.lblCH01.Size = New System.Drawing.Size(64, 28)
        Me.lblCH01.TabIndex = 42
        Me.lblCH01.Text = "CH99"
        Me.lblCH01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCH02
        '
        Me.lblCH02.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCH02.ForeColor = System.Drawing.Color.White
        Me.lblCH02.Location = New System.Drawing.Point(104, 7)
        Me.lblCH02.Name = "lblCH02"
        Me.lblCH02.Size = New System.Drawing.Size(64, 28)
        Me.lblCH02.TabIndex = 41
        Me.lblCH02.Text = "CH99"
        Me.lblCH02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCH03
        '
        Me.lblCH03.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCH03.ForeColor = System.Drawing.Color.White
        Me.lblCH03.Location = New System.Drawing.Point(193, 8)
        Me.lblCH03.Name = "lblCH03"
        Me.lblCH03.Size = New System.Drawing.Size(64, 28)
        Me.lblCH03.TabIndex = 40
        Me.lblCH03.Text = "CH99"
        Me.lblCH03.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCH04
        '
        Me.lblCH04.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCH04.ForeColor = System.Drawing.Color.White
        Me.lblCH04.Location = New System.Drawing.Point(282, 8)
        Me.lblCH04.Name = "lblCH04"
        Me.lblCH04.Size = New System.Drawing.Size(64, 28)
        Me.lblCH04.TabIndex = 39
        Me.lblCH04.Text = "CH99"
        Me.lblCH04.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCH05
        '
        Me.lblCH05.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCH05.ForeColor = System.Drawing.Color.White
        Me.lblCH05.Location = New System.Drawing.Point(373, 7)
        Me.lblCH05.Name = "lblCH05"
        Me.lblCH05.Size = New System.Drawing.Size(64, 28)
        Me.lblCH05.TabIndex = 38
        Me.lblCH05.Text = "CH99"
        Me.lblCH05.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCH06
        '
        Me.lblCH06.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCH06.ForeColor = System.Drawing.Color.White
        Me.lblCH06.Location = New System.Drawing.Point(460, 7)
        Me.lblCH06.Name = "lblCH06"
        Me.lblCH06.Size = New System.Drawing.Size(64, 28)
        Me.lblCH06.TabIndex = 37
        Me.lblCH06.Text = "CH99"
        Me.lblCH06.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCH07
        '
        Me.lblCH07.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCH07.ForeColor = System.Drawing.Color.White
        Me.lblCH07.Location = New System.Drawing.Point(550, 7)
        Me.lblCH07.Name = "lblCH07"
        Me.lblCH07.Size = New System.Drawing.Size(63, 28)
        Me.lblCH07.TabIndex = 36
        Me.lblCH07.Text = "CH99"
        Me.lblCH07.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCH08
        '
        Me.lblCH08.BackColor = System.Drawing.Color.Transparent
        Me.lblCH08.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCH08.ForeColor = System.Drawing.Color.White
        Me.lblCH08.Location = New System.Drawing.Point(639, 7)
        Me.lblCH08.Name = "lblCH08"
        Me.lblCH08.Size = New System.Drawing.Size(60, 28)
        Me.lblCH08.TabIndex = 35
        Me.lblCH08.Text = "CH99"
        Me.lblCH08.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnGetNewVal
        '
        Me.btnGetNewVal.BackColor = System.Drawing.Color.Olive
        Me.btnGetNewVal.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnGetNewVal.ForeColor = System.Drawing.Color.White
        Me.btnGetNewVal.Location = New System.Drawing.Point(133, 7)
        Me.btnGetNewVal.Name = "btnGetNewVal"
        Me.btnGetNewVal.Size = New System.Drawing.Size(182, 37)
        Me.btnGetNewVal.TabIndex = 2
        Me.btnGetNewVal.Text = "現在値取得"
        Me.btnGetNewVal.UseVisualStyleBackColor = False
        '
        'lbl01
        '
        Me.lbl01.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl01.ForeColor = System.Drawing.Color.Silver
        Me.lbl01.Location = New System.Drawing.Point(4, 94)
        Me.lbl01.Name = "lbl01"
        Me.lbl01.Size = New System.Drawing.Size(131, 28)
        Me.lbl01.TabIndex = 2
        Me.lbl01.Text = "注意警報"
        Me.lbl01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBlinkMsg
        '
        Me.txtBlinkMsg.BackColor = System.Drawing.Color.Yellow
        Me.txtBlinkMsg.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBlinkMsg.Location = New System.Drawing.Point(218, 288)
        Me.txtBlinkMsg.Name = "txtBlinkMsg"
        Me.txtBlinkMsg.ReadOnly = True
        Me.txtBlinkMsg.Size = New System.Drawing.Size(458, 22)
        Me.txtBlinkMsg.TabIndex = 10
        Me.txtBlinkMsg.TabStop = False
        Me.txtBlinkMsg.Text = "あああああああああああああ"
        Me.txtBlinkMsg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtBlinkMsg.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Navy
        Me.btnCancel.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(3, 279)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(134, 35)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "戻る"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.Red
        Me.btnOK.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.White
        Me.btnOK.Location = New System.Drawing.Point(772, 279)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(134, 35)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "登録"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLblMsg})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 312)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(911, 22)
        Me.StatusStrip1.TabIndex = 32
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
        'FrmKEIHOUControlPercent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(911, 334)
        Me.ControlBox = False
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.txtBlinkMsg)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "FrmKEIHOUControlPercent"
        Me.Text = "警報制御率設定"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlCH.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents lbl03 As System.Windows.Forms.Label
    Friend WithEvents lbl02 As System.Windows.Forms.Label
    Friend WithEvents cmbPAGENO As System.Windows.Forms.ComboBox
    Friend WithEvents pnlCH As System.Windows.Forms.Panel
    Friend WithEvents lblCH01 As System.Windows.Forms.Label
    Friend WithEvents lblCH02 As System.Windows.Forms.Label
    Friend WithEvents lblCH03 As System.Windows.Forms.Label
    Friend WithEvents lblCH04 As System.Windows.Forms.Label
    Friend WithEvents lblCH05 As System.Windows.Forms.Label
    Friend WithEvents lblCH06 As System.Windows.Forms.Label
    Friend WithEvents lblCH07 As System.Windows.Forms.Label
    Friend WithEvents lblCH08 As System.Windows.Forms.Label
    Friend WithEvents btnGetNewVal As System.Windows.Forms.Button
    Friend WithEvents lbl01 As System.Windows.Forms.Label
    Friend WithEvents txtBlinkMsg As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lbl04 As System.Windows.Forms.Label
    Friend WithEvents cmbCTL38 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCTL37 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCTL36 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCTL35 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCTL34 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCTL33 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCTL32 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCTL31 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCTL28 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCTL27 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCTL26 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCTL25 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCTL24 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCTL23 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCTL22 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCTL21 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCTL18 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCTL17 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCTL16 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCTL15 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCTL14 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCTL13 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCTL12 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCTL11 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCTL08 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCTL07 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCTL06 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCTL05 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCTL04 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCTL03 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCTL02 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCTL01 As System.Windows.Forms.ComboBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLblMsg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tmrOneTime As System.Windows.Forms.Timer
    Friend WithEvents tmrBlink As System.Windows.Forms.Timer
    Friend WithEvents tmrWaitTimeOut As System.Windows.Forms.Timer
    Friend WithEvents btnAllSTOP As System.Windows.Forms.Button
    Friend WithEvents btnAllCONT As System.Windows.Forms.Button
    Friend WithEvents cmbCommonCTL As System.Windows.Forms.ComboBox
    Friend WithEvents btnAllSet As System.Windows.Forms.Button
End Class
