<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmKEIHOUCTLOnOF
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.btnAllOFF = New System.Windows.Forms.Button()
        Me.btnAllON = New System.Windows.Forms.Button()
        Me.lbl03 = New System.Windows.Forms.Label()
        Me.lbl02 = New System.Windows.Forms.Label()
        Me.cmbPAGENO = New System.Windows.Forms.ComboBox()
        Me.pnlCH = New System.Windows.Forms.Panel()
        Me.btn24 = New System.Windows.Forms.Button()
        Me.btn23 = New System.Windows.Forms.Button()
        Me.btn22 = New System.Windows.Forms.Button()
        Me.btn21 = New System.Windows.Forms.Button()
        Me.btn20 = New System.Windows.Forms.Button()
        Me.btn19 = New System.Windows.Forms.Button()
        Me.btn18 = New System.Windows.Forms.Button()
        Me.btn17 = New System.Windows.Forms.Button()
        Me.btn16 = New System.Windows.Forms.Button()
        Me.btn15 = New System.Windows.Forms.Button()
        Me.btn14 = New System.Windows.Forms.Button()
        Me.btn13 = New System.Windows.Forms.Button()
        Me.btn12 = New System.Windows.Forms.Button()
        Me.btn11 = New System.Windows.Forms.Button()
        Me.btn10 = New System.Windows.Forms.Button()
        Me.btn09 = New System.Windows.Forms.Button()
        Me.lblCH01 = New System.Windows.Forms.Label()
        Me.lblCH02 = New System.Windows.Forms.Label()
        Me.lblCH03 = New System.Windows.Forms.Label()
        Me.lblCH04 = New System.Windows.Forms.Label()
        Me.lblCH05 = New System.Windows.Forms.Label()
        Me.lblCH06 = New System.Windows.Forms.Label()
        Me.lblCH07 = New System.Windows.Forms.Label()
        Me.lblCH08 = New System.Windows.Forms.Label()
        Me.btn08 = New System.Windows.Forms.Button()
        Me.btn07 = New System.Windows.Forms.Button()
        Me.btn06 = New System.Windows.Forms.Button()
        Me.btn05 = New System.Windows.Forms.Button()
        Me.btn04 = New System.Windows.Forms.Button()
        Me.btn03 = New System.Windows.Forms.Button()
        Me.btn02 = New System.Windows.Forms.Button()
        Me.btn01 = New System.Windows.Forms.Button()
        Me.btnGetNewVal = New System.Windows.Forms.Button()
        Me.lbl01 = New System.Windows.Forms.Label()
        Me.txtBlinkMsg = New System.Windows.Forms.TextBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLblMsg = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tmrWaitTimeOut = New System.Windows.Forms.Timer(Me.components)
        Me.tmrBlink = New System.Windows.Forms.Timer(Me.components)
        Me.pnlMain.SuspendLayout()
        Me.pnlCH.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlMain.Controls.Add(Me.btnAllOFF)
        Me.pnlMain.Controls.Add(Me.btnAllON)
        Me.pnlMain.Controls.Add(Me.lbl03)
        Me.pnlMain.Controls.Add(Me.lbl02)
        Me.pnlMain.Controls.Add(Me.cmbPAGENO)
        Me.pnlMain.Controls.Add(Me.pnlCH)
        Me.pnlMain.Controls.Add(Me.btnGetNewVal)
        Me.pnlMain.Controls.Add(Me.lbl01)
        Me.pnlMain.Location = New System.Drawing.Point(2, 3)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(722, 236)
        Me.pnlMain.TabIndex = 10
        '
        'btnAllOFF
        '
        Me.btnAllOFF.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnAllOFF.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAllOFF.ForeColor = System.Drawing.Color.White
        Me.btnAllOFF.Location = New System.Drawing.Point(416, 7)
        Me.btnAllOFF.Name = "btnAllOFF"
        Me.btnAllOFF.Size = New System.Drawing.Size(107, 37)
        Me.btnAllOFF.TabIndex = 4
        Me.btnAllOFF.Text = "全OFF"
        Me.btnAllOFF.UseVisualStyleBackColor = False
        '
        'btnAllON
        '
        Me.btnAllON.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnAllON.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAllON.ForeColor = System.Drawing.Color.White
        Me.btnAllON.Location = New System.Drawing.Point(316, 7)
        Me.btnAllON.Name = "btnAllON"
        Me.btnAllON.Size = New System.Drawing.Size(100, 37)
        Me.btnAllON.TabIndex = 3
        Me.btnAllON.Text = "全ON"
        Me.btnAllON.UseVisualStyleBackColor = False
        '
        'lbl03
        '
        Me.lbl03.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl03.ForeColor = System.Drawing.Color.Silver
        Me.lbl03.Location = New System.Drawing.Point(4, 179)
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
        Me.lbl02.Location = New System.Drawing.Point(4, 137)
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
        Me.cmbPAGENO.Location = New System.Drawing.Point(535, 8)
        Me.cmbPAGENO.Name = "cmbPAGENO"
        Me.cmbPAGENO.Size = New System.Drawing.Size(168, 35)
        Me.cmbPAGENO.TabIndex = 5
        '
        'pnlCH
        '
        Me.pnlCH.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlCH.Controls.Add(Me.btn24)
        Me.pnlCH.Controls.Add(Me.btn23)
        Me.pnlCH.Controls.Add(Me.btn22)
        Me.pnlCH.Controls.Add(Me.btn21)
        Me.pnlCH.Controls.Add(Me.btn20)
        Me.pnlCH.Controls.Add(Me.btn19)
        Me.pnlCH.Controls.Add(Me.btn18)
        Me.pnlCH.Controls.Add(Me.btn17)
        Me.pnlCH.Controls.Add(Me.btn16)
        Me.pnlCH.Controls.Add(Me.btn15)
        Me.pnlCH.Controls.Add(Me.btn14)
        Me.pnlCH.Controls.Add(Me.btn13)
        Me.pnlCH.Controls.Add(Me.btn12)
        Me.pnlCH.Controls.Add(Me.btn11)
        Me.pnlCH.Controls.Add(Me.btn10)
        Me.pnlCH.Controls.Add(Me.btn09)
        Me.pnlCH.Controls.Add(Me.lblCH01)
        Me.pnlCH.Controls.Add(Me.lblCH02)
        Me.pnlCH.Controls.Add(Me.lblCH03)
        Me.pnlCH.Controls.Add(Me.lblCH04)
        Me.pnlCH.Controls.Add(Me.lblCH05)
        Me.pnlCH.Controls.Add(Me.lblCH06)
        Me.pnlCH.Controls.Add(Me.lblCH07)
        Me.pnlCH.Controls.Add(Me.lblCH08)
        Me.pnlCH.Controls.Add(Me.btn08)
        Me.pnlCH.Controls.Add(Me.btn07)
        Me.pnlCH.Controls.Add(Me.btn06)
        Me.pnlCH.Controls.Add(Me.btn05)
        Me.pnlCH.Controls.Add(Me.btn04)
        Me.pnlCH.Controls.Add(Me.btn03)
        Me.pnlCH.Controls.Add(Me.btn02)
        Me.pnlCH.Controls.Add(Me.btn01)
        Me.pnlCH.Location = New System.Drawing.Point(138, 50)
        Me.pnlCH.Name = "pnlCH"
        Me.pnlCH.Size = New System.Drawing.Size(565, 178)
        Me.pnlCH.TabIndex = 10
        '
        'btn24
        '
        Me.btn24.AutoEllipsis = True
        Me.btn24.BackColor = System.Drawing.Color.Black
        Me.btn24.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn24.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn24.ForeColor = System.Drawing.Color.White
        Me.btn24.Location = New System.Drawing.Point(490, 123)
        Me.btn24.Name = "btn24"
        Me.btn24.Size = New System.Drawing.Size(68, 36)
        Me.btn24.TabIndex = 34
        Me.btn24.Text = "OFF"
        Me.btn24.UseVisualStyleBackColor = False
        '
        'btn23
        '
        Me.btn23.AutoEllipsis = True
        Me.btn23.BackColor = System.Drawing.Color.Black
        Me.btn23.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn23.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn23.ForeColor = System.Drawing.Color.White
        Me.btn23.Location = New System.Drawing.Point(421, 123)
        Me.btn23.Name = "btn23"
        Me.btn23.Size = New System.Drawing.Size(68, 36)
        Me.btn23.TabIndex = 33
        Me.btn23.Text = "OFF"
        Me.btn23.UseVisualStyleBackColor = False
        '
        'btn22
        '
        Me.btn22.AutoEllipsis = True
        Me.btn22.BackColor = System.Drawing.Color.Black
        Me.btn22.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn22.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn22.ForeColor = System.Drawing.Color.White
        Me.btn22.Location = New System.Drawing.Point(352, 123)
        Me.btn22.Name = "btn22"
        Me.btn22.Size = New System.Drawing.Size(68, 36)
        Me.btn22.TabIndex = 32
        Me.btn22.Text = "OFF"
        Me.btn22.UseVisualStyleBackColor = False
        '
        'btn21
        '
        Me.btn21.AutoEllipsis = True
        Me.btn21.BackColor = System.Drawing.Color.Black
        Me.btn21.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn21.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn21.ForeColor = System.Drawing.Color.White
        Me.btn21.Location = New System.Drawing.Point(283, 124)
        Me.btn21.Name = "btn21"
        Me.btn21.Size = New System.Drawing.Size(68, 36)
        Me.btn21.TabIndex = 31
        Me.btn21.Text = "OFF"
        Me.btn21.UseVisualStyleBackColor = False
        '
        'btn20
        '
        Me.btn20.AutoEllipsis = True
        Me.btn20.BackColor = System.Drawing.Color.Black
        Me.btn20.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn20.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn20.ForeColor = System.Drawing.Color.White
        Me.btn20.Location = New System.Drawing.Point(214, 124)
        Me.btn20.Name = "btn20"
        Me.btn20.Size = New System.Drawing.Size(68, 36)
        Me.btn20.TabIndex = 30
        Me.btn20.Text = "OFF"
        Me.btn20.UseVisualStyleBackColor = False
        '
        'btn19
        '
        Me.btn19.AutoEllipsis = True
        Me.btn19.BackColor = System.Drawing.Color.Black
        Me.btn19.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn19.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn19.ForeColor = System.Drawing.Color.White
        Me.btn19.Location = New System.Drawing.Point(145, 124)
        Me.btn19.Name = "btn19"
        Me.btn19.Size = New System.Drawing.Size(68, 36)
        Me.btn19.TabIndex = 29
        Me.btn19.Text = "OFF"
        Me.btn19.UseVisualStyleBackColor = False
        '
        'btn18
        '
        Me.btn18.AutoEllipsis = True
        Me.btn18.BackColor = System.Drawing.Color.Black
        Me.btn18.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn18.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn18.ForeColor = System.Drawing.Color.White
        Me.btn18.Location = New System.Drawing.Point(76, 124)
        Me.btn18.Name = "btn18"
        Me.btn18.Size = New System.Drawing.Size(68, 36)
        Me.btn18.TabIndex = 28
        Me.btn18.Text = "OFF"
        Me.btn18.UseVisualStyleBackColor = False
        '
        'btn17
        '
        Me.btn17.AutoEllipsis = True
        Me.btn17.BackColor = System.Drawing.Color.Black
        Me.btn17.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn17.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn17.ForeColor = System.Drawing.Color.White
        Me.btn17.Location = New System.Drawing.Point(7, 124)
        Me.btn17.Name = "btn17"
        Me.btn17.Size = New System.Drawing.Size(68, 36)
        Me.btn17.TabIndex = 27
        Me.btn17.Text = "OFF"
        Me.btn17.UseVisualStyleBackColor = False
        '
        'btn16
        '
        Me.btn16.AutoEllipsis = True
        Me.btn16.BackColor = System.Drawing.Color.Black
        Me.btn16.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn16.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn16.ForeColor = System.Drawing.Color.White
        Me.btn16.Location = New System.Drawing.Point(490, 80)
        Me.btn16.Name = "btn16"
        Me.btn16.Size = New System.Drawing.Size(68, 36)
        Me.btn16.TabIndex = 26
        Me.btn16.Text = "OFF"
        Me.btn16.UseVisualStyleBackColor = False
        '
        'btn15
        '
        Me.btn15.AutoEllipsis = True
        Me.btn15.BackColor = System.Drawing.Color.Black
        Me.btn15.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn15.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn15.ForeColor = System.Drawing.Color.White
        Me.btn15.Location = New System.Drawing.Point(421, 80)
        Me.btn15.Name = "btn15"
        Me.btn15.Size = New System.Drawing.Size(68, 36)
        Me.btn15.TabIndex = 25
        Me.btn15.Text = "OFF"
        Me.btn15.UseVisualStyleBackColor = False
        '
        'btn14
        '
        Me.btn14.AutoEllipsis = True
        Me.btn14.BackColor = System.Drawing.Color.Black
        Me.btn14.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn14.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn14.ForeColor = System.Drawing.Color.White
        Me.btn14.Location = New System.Drawing.Point(352, 80)
        Me.btn14.Name = "btn14"
        Me.btn14.Size = New System.Drawing.Size(68, 36)
        Me.btn14.TabIndex = 24
        Me.btn14.Text = "OFF"
        Me.btn14.UseVisualStyleBackColor = False
        '
        'btn13
        '
        Me.btn13.AutoEllipsis = True
        Me.btn13.BackColor = System.Drawing.Color.Black
        Me.btn13.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn13.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn13.ForeColor = System.Drawing.Color.White
        Me.btn13.Location = New System.Drawing.Point(283, 81)
        Me.btn13.Name = "btn13"
        Me.btn13.Size = New System.Drawing.Size(68, 36)
        Me.btn13.TabIndex = 23
        Me.btn13.Text = "OFF"
        Me.btn13.UseVisualStyleBackColor = False
        '
        'btn12
        '
        Me.btn12.AutoEllipsis = True
        Me.btn12.BackColor = System.Drawing.Color.Black
        Me.btn12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn12.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn12.ForeColor = System.Drawing.Color.White
        Me.btn12.Location = New System.Drawing.Point(214, 81)
        Me.btn12.Name = "btn12"
        Me.btn12.Size = New System.Drawing.Size(68, 36)
        Me.btn12.TabIndex = 22
        Me.btn12.Text = "OFF"
        Me.btn12.UseVisualStyleBackColor = False
        '
        'btn11
        '
        Me.btn11.AutoEllipsis = True
        Me.btn11.BackColor = System.Drawing.Color.Black
        Me.btn11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn11.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn11.ForeColor = System.Drawing.Color.White
        Me.btn11.Location = New System.Drawing.Point(145, 81)
        Me.btn11.Name = "btn11"
        Me.btn11.Size = New System.Drawing.Size(68, 36)
        Me.btn11.TabIndex = 21
        Me.btn11.Text = "OFF"
        Me.btn11.UseVisualStyleBackColor = False
        '
        'btn10
        '
        Me.btn10.AutoEllipsis = True
        Me.btn10.BackColor = System.Drawing.Color.Black
        Me.btn10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn10.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn10.ForeColor = System.Drawing.Color.White
        Me.btn10.Location = New System.Drawing.Point(76, 81)
        Me.btn10.Name = "btn10"
        Me.btn10.Size = New System.Drawing.Size(68, 36)
        Me.btn10.TabIndex = 20
        Me.btn10.Text = "OFF"
        Me.btn10.UseVisualStyleBackColor = False
        '
        'btn09
        '
        Me.btn09.AutoEllipsis = True
        Me.btn09.BackColor = System.Drawing.Color.Black
        Me.btn09.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn09.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn09.ForeColor = System.Drawing.Color.White
        Me.btn09.Location = New System.Drawing.Point(7, 81)
        Me.btn09.Name = "btn09"
        Me.btn09.Size = New System.Drawing.Size(68, 36)
        Me.btn09.TabIndex = 19
        Me.btn09.Text = "OFF"
        Me.btn09.UseVisualStyleBackColor = False
        '
        'lblCH01
        '
        Me.lblCH01.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCH01.ForeColor = System.Drawing.Color.White
        Me.lblCH01.Location = New System.Drawing.Point(10, 8)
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
        Me.lblCH02.Location = New System.Drawing.Point(79, 7)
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
        Me.lblCH03.Location = New System.Drawing.Point(148, 8)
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
        Me.lblCH04.Location = New System.Drawing.Point(217, 8)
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
        Me.lblCH05.Location = New System.Drawing.Point(285, 7)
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
        Me.lblCH06.Location = New System.Drawing.Point(354, 7)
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
        Me.lblCH07.Location = New System.Drawing.Point(424, 7)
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
        Me.lblCH08.Location = New System.Drawing.Point(494, 7)
        Me.lblCH08.Name = "lblCH08"
        Me.lblCH08.Size = New System.Drawing.Size(60, 28)
        Me.lblCH08.TabIndex = 35
        Me.lblCH08.Text = "CH99"
        Me.lblCH08.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn08
        '
        Me.btn08.AutoEllipsis = True
        Me.btn08.BackColor = System.Drawing.Color.Black
        Me.btn08.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn08.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn08.ForeColor = System.Drawing.Color.White
        Me.btn08.Location = New System.Drawing.Point(490, 36)
        Me.btn08.Name = "btn08"
        Me.btn08.Size = New System.Drawing.Size(68, 36)
        Me.btn08.TabIndex = 18
        Me.btn08.Text = "OFF"
        Me.btn08.UseVisualStyleBackColor = False
        '
        'btn07
        '
        Me.btn07.AutoEllipsis = True
        Me.btn07.BackColor = System.Drawing.Color.Black
        Me.btn07.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn07.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn07.ForeColor = System.Drawing.Color.White
        Me.btn07.Location = New System.Drawing.Point(421, 36)
        Me.btn07.Name = "btn07"
        Me.btn07.Size = New System.Drawing.Size(68, 36)
        Me.btn07.TabIndex = 17
        Me.btn07.Text = "OFF"
        Me.btn07.UseVisualStyleBackColor = False
        '
        'btn06
        '
        Me.btn06.AutoEllipsis = True
        Me.btn06.BackColor = System.Drawing.Color.Black
        Me.btn06.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn06.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn06.ForeColor = System.Drawing.Color.White
        Me.btn06.Location = New System.Drawing.Point(352, 36)
        Me.btn06.Name = "btn06"
        Me.btn06.Size = New System.Drawing.Size(68, 36)
        Me.btn06.TabIndex = 16
        Me.btn06.Text = "OFF"
        Me.btn06.UseVisualStyleBackColor = False
        '
        'btn05
        '
        Me.btn05.AutoEllipsis = True
        Me.btn05.BackColor = System.Drawing.Color.Black
        Me.btn05.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn05.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn05.ForeColor = System.Drawing.Color.White
        Me.btn05.Location = New System.Drawing.Point(283, 37)
        Me.btn05.Name = "btn05"
        Me.btn05.Size = New System.Drawing.Size(68, 36)
        Me.btn05.TabIndex = 15
        Me.btn05.Text = "OFF"
        Me.btn05.UseVisualStyleBackColor = False
        '
        'btn04
        '
        Me.btn04.AutoEllipsis = True
        Me.btn04.BackColor = System.Drawing.Color.Black
        Me.btn04.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn04.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn04.ForeColor = System.Drawing.Color.White
        Me.btn04.Location = New System.Drawing.Point(214, 37)
        Me.btn04.Name = "btn04"
        Me.btn04.Size = New System.Drawing.Size(68, 36)
        Me.btn04.TabIndex = 14
        Me.btn04.Text = "OFF"
        Me.btn04.UseVisualStyleBackColor = False
        '
        'btn03
        '
        Me.btn03.AutoEllipsis = True
        Me.btn03.BackColor = System.Drawing.Color.Black
        Me.btn03.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn03.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn03.ForeColor = System.Drawing.Color.White
        Me.btn03.Location = New System.Drawing.Point(145, 37)
        Me.btn03.Name = "btn03"
        Me.btn03.Size = New System.Drawing.Size(68, 36)
        Me.btn03.TabIndex = 13
        Me.btn03.Text = "OFF"
        Me.btn03.UseVisualStyleBackColor = False
        '
        'btn02
        '
        Me.btn02.AutoEllipsis = True
        Me.btn02.BackColor = System.Drawing.Color.Black
        Me.btn02.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn02.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn02.ForeColor = System.Drawing.Color.White
        Me.btn02.Location = New System.Drawing.Point(76, 37)
        Me.btn02.Name = "btn02"
        Me.btn02.Size = New System.Drawing.Size(68, 36)
        Me.btn02.TabIndex = 12
        Me.btn02.Text = "OFF"
        Me.btn02.UseVisualStyleBackColor = False
        '
        'btn01
        '
        Me.btn01.AutoEllipsis = True
        Me.btn01.BackColor = System.Drawing.Color.Black
        Me.btn01.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn01.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn01.ForeColor = System.Drawing.Color.White
        Me.btn01.Location = New System.Drawing.Point(7, 37)
        Me.btn01.Name = "btn01"
        Me.btn01.Size = New System.Drawing.Size(68, 36)
        Me.btn01.TabIndex = 11
        Me.btn01.Text = "OFF"
        Me.btn01.UseVisualStyleBackColor = False
        '
        'btnGetNewVal
        '
        Me.btnGetNewVal.BackColor = System.Drawing.Color.Olive
        Me.btnGetNewVal.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnGetNewVal.ForeColor = System.Drawing.Color.White
        Me.btnGetNewVal.Location = New System.Drawing.Point(134, 7)
        Me.btnGetNewVal.Name = "btnGetNewVal"
        Me.btnGetNewVal.Size = New System.Drawing.Size(173, 37)
        Me.btnGetNewVal.TabIndex = 2
        Me.btnGetNewVal.Text = "現在値取得"
        Me.btnGetNewVal.UseVisualStyleBackColor = False
        '
        'lbl01
        '
        Me.lbl01.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl01.ForeColor = System.Drawing.Color.Silver
        Me.lbl01.Location = New System.Drawing.Point(4, 93)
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
        Me.txtBlinkMsg.Location = New System.Drawing.Point(176, 248)
        Me.txtBlinkMsg.Name = "txtBlinkMsg"
        Me.txtBlinkMsg.Size = New System.Drawing.Size(372, 22)
        Me.txtBlinkMsg.TabIndex = 10
        Me.txtBlinkMsg.TabStop = False
        Me.txtBlinkMsg.Text = "あああああああああああああ"
        Me.txtBlinkMsg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Navy
        Me.btnCancel.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(1, 242)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(114, 35)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "戻る"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.Red
        Me.btnOK.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.White
        Me.btnOK.Location = New System.Drawing.Point(605, 242)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(118, 35)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "登録"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLblMsg})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 275)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(725, 22)
        Me.StatusStrip1.TabIndex = 29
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
        'FrmKEIHOUCTLOnOF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Maroon
        Me.ClientSize = New System.Drawing.Size(725, 297)
        Me.ControlBox = False
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.txtBlinkMsg)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "FrmKEIHOUCTLOnOF"
        Me.Text = "警報制御ON/OFF設定"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlCH.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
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
    Friend WithEvents btn08 As System.Windows.Forms.Button
    Friend WithEvents btn07 As System.Windows.Forms.Button
    Friend WithEvents btn06 As System.Windows.Forms.Button
    Friend WithEvents btn05 As System.Windows.Forms.Button
    Friend WithEvents btn04 As System.Windows.Forms.Button
    Friend WithEvents btn03 As System.Windows.Forms.Button
    Friend WithEvents btn02 As System.Windows.Forms.Button
    Friend WithEvents btn01 As System.Windows.Forms.Button
    Friend WithEvents btnGetNewVal As System.Windows.Forms.Button
    Friend WithEvents lbl01 As System.Windows.Forms.Label
    Friend WithEvents txtBlinkMsg As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLblMsg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tmrWaitTimeOut As System.Windows.Forms.Timer
    Friend WithEvents tmrBlink As System.Windows.Forms.Timer
    Friend WithEvents lbl03 As System.Windows.Forms.Label
    Friend WithEvents lbl02 As System.Windows.Forms.Label
    Friend WithEvents btn24 As System.Windows.Forms.Button
    Friend WithEvents btn23 As System.Windows.Forms.Button
    Friend WithEvents btn22 As System.Windows.Forms.Button
    Friend WithEvents btn21 As System.Windows.Forms.Button
    Friend WithEvents btn20 As System.Windows.Forms.Button
    Friend WithEvents btn19 As System.Windows.Forms.Button
    Friend WithEvents btn18 As System.Windows.Forms.Button
    Friend WithEvents btn17 As System.Windows.Forms.Button
    Friend WithEvents btn16 As System.Windows.Forms.Button
    Friend WithEvents btn15 As System.Windows.Forms.Button
    Friend WithEvents btn14 As System.Windows.Forms.Button
    Friend WithEvents btn13 As System.Windows.Forms.Button
    Friend WithEvents btn12 As System.Windows.Forms.Button
    Friend WithEvents btn11 As System.Windows.Forms.Button
    Friend WithEvents btn10 As System.Windows.Forms.Button
    Friend WithEvents btn09 As System.Windows.Forms.Button
    Friend WithEvents btnAllOFF As System.Windows.Forms.Button
    Friend WithEvents btnAllON As System.Windows.Forms.Button
End Class
