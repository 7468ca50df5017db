<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCalenderSelectDMRep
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
        Me.lblTtl07 = New System.Windows.Forms.Label()
        Me.lblTtl06 = New System.Windows.Forms.Label()
        Me.lblTtl05 = New System.Windows.Forms.Label()
        Me.lblTtl04 = New System.Windows.Forms.Label()
        Me.lblTtl03 = New System.Windows.Forms.Label()
        Me.lblTtl02 = New System.Windows.Forms.Label()
        Me.lblTtl01 = New System.Windows.Forms.Label()
        Me.pnlCalendar = New System.Windows.Forms.Panel()
        Me.txtBlinkMSG = New System.Windows.Forms.TextBox()
        Me.cmbDataCheck = New System.Windows.Forms.ComboBox()
        Me.btnNextMonth = New System.Windows.Forms.Button()
        Me.btnFormerMonth = New System.Windows.Forms.Button()
        Me.btn37 = New System.Windows.Forms.Button()
        Me.btn36 = New System.Windows.Forms.Button()
        Me.btn35 = New System.Windows.Forms.Button()
        Me.btn34 = New System.Windows.Forms.Button()
        Me.btn33 = New System.Windows.Forms.Button()
        Me.btn32 = New System.Windows.Forms.Button()
        Me.btn31 = New System.Windows.Forms.Button()
        Me.btn30 = New System.Windows.Forms.Button()
        Me.btn29 = New System.Windows.Forms.Button()
        Me.btn28 = New System.Windows.Forms.Button()
        Me.btn27 = New System.Windows.Forms.Button()
        Me.btn26 = New System.Windows.Forms.Button()
        Me.btn25 = New System.Windows.Forms.Button()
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
        Me.btn08 = New System.Windows.Forms.Button()
        Me.btn07 = New System.Windows.Forms.Button()
        Me.btn06 = New System.Windows.Forms.Button()
        Me.btn05 = New System.Windows.Forms.Button()
        Me.btn04 = New System.Windows.Forms.Button()
        Me.btn03 = New System.Windows.Forms.Button()
        Me.btn02 = New System.Windows.Forms.Button()
        Me.btn01 = New System.Windows.Forms.Button()
        Me.lbl02 = New System.Windows.Forms.Label()
        Me.cmbMM = New System.Windows.Forms.ComboBox()
        Me.txtYYYY = New System.Windows.Forms.TextBox()
        Me.lbl01 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLblMsg = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tmrBlink = New System.Windows.Forms.Timer(Me.components)
        Me.pnlMain.SuspendLayout()
        Me.pnlCalendar.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlMain.Controls.Add(Me.lblTtl07)
        Me.pnlMain.Controls.Add(Me.lblTtl06)
        Me.pnlMain.Controls.Add(Me.lblTtl05)
        Me.pnlMain.Controls.Add(Me.lblTtl04)
        Me.pnlMain.Controls.Add(Me.lblTtl03)
        Me.pnlMain.Controls.Add(Me.lblTtl02)
        Me.pnlMain.Controls.Add(Me.lblTtl01)
        Me.pnlMain.Controls.Add(Me.pnlCalendar)
        Me.pnlMain.Controls.Add(Me.lbl02)
        Me.pnlMain.Controls.Add(Me.cmbMM)
        Me.pnlMain.Controls.Add(Me.txtYYYY)
        Me.pnlMain.Controls.Add(Me.lbl01)
        Me.pnlMain.Location = New System.Drawing.Point(1, 1)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(495, 406)
        Me.pnlMain.TabIndex = 1
        '
        'lblTtl07
        '
        Me.lblTtl07.BackColor = System.Drawing.Color.Maroon
        Me.lblTtl07.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTtl07.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTtl07.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTtl07.Location = New System.Drawing.Point(400, 42)
        Me.lblTtl07.Name = "lblTtl07"
        Me.lblTtl07.Size = New System.Drawing.Size(62, 30)
        Me.lblTtl07.TabIndex = 13
        Me.lblTtl07.Text = "土"
        Me.lblTtl07.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTtl06
        '
        Me.lblTtl06.BackColor = System.Drawing.Color.Maroon
        Me.lblTtl06.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTtl06.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTtl06.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTtl06.Location = New System.Drawing.Point(337, 42)
        Me.lblTtl06.Name = "lblTtl06"
        Me.lblTtl06.Size = New System.Drawing.Size(62, 30)
        Me.lblTtl06.TabIndex = 12
        Me.lblTtl06.Text = "金"
        Me.lblTtl06.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTtl05
        '
        Me.lblTtl05.BackColor = System.Drawing.Color.Maroon
        Me.lblTtl05.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTtl05.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTtl05.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTtl05.Location = New System.Drawing.Point(275, 42)
        Me.lblTtl05.Name = "lblTtl05"
        Me.lblTtl05.Size = New System.Drawing.Size(62, 30)
        Me.lblTtl05.TabIndex = 11
        Me.lblTtl05.Text = "木"
        Me.lblTtl05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTtl04
        '
        Me.lblTtl04.BackColor = System.Drawing.Color.Maroon
        Me.lblTtl04.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTtl04.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTtl04.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTtl04.Location = New System.Drawing.Point(212, 42)
        Me.lblTtl04.Name = "lblTtl04"
        Me.lblTtl04.Size = New System.Drawing.Size(62, 30)
        Me.lblTtl04.TabIndex = 10
        Me.lblTtl04.Text = "水"
        Me.lblTtl04.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTtl03
        '
        Me.lblTtl03.BackColor = System.Drawing.Color.Maroon
        Me.lblTtl03.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTtl03.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTtl03.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTtl03.Location = New System.Drawing.Point(149, 42)
        Me.lblTtl03.Name = "lblTtl03"
        Me.lblTtl03.Size = New System.Drawing.Size(62, 30)
        Me.lblTtl03.TabIndex = 9
        Me.lblTtl03.Text = "火"
        Me.lblTtl03.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTtl02
        '
        Me.lblTtl02.BackColor = System.Drawing.Color.Maroon
        Me.lblTtl02.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTtl02.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTtl02.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTtl02.Location = New System.Drawing.Point(86, 42)
        Me.lblTtl02.Name = "lblTtl02"
        Me.lblTtl02.Size = New System.Drawing.Size(62, 30)
        Me.lblTtl02.TabIndex = 8
        Me.lblTtl02.Text = "月"
        Me.lblTtl02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTtl01
        '
        Me.lblTtl01.BackColor = System.Drawing.Color.Maroon
        Me.lblTtl01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTtl01.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTtl01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTtl01.Location = New System.Drawing.Point(23, 42)
        Me.lblTtl01.Name = "lblTtl01"
        Me.lblTtl01.Size = New System.Drawing.Size(62, 30)
        Me.lblTtl01.TabIndex = 7
        Me.lblTtl01.Text = "日"
        Me.lblTtl01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlCalendar
        '
        Me.pnlCalendar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlCalendar.Controls.Add(Me.txtBlinkMSG)
        Me.pnlCalendar.Controls.Add(Me.cmbDataCheck)
        Me.pnlCalendar.Controls.Add(Me.btnNextMonth)
        Me.pnlCalendar.Controls.Add(Me.btnFormerMonth)
        Me.pnlCalendar.Controls.Add(Me.btn37)
        Me.pnlCalendar.Controls.Add(Me.btn36)
        Me.pnlCalendar.Controls.Add(Me.btn35)
        Me.pnlCalendar.Controls.Add(Me.btn34)
        Me.pnlCalendar.Controls.Add(Me.btn33)
        Me.pnlCalendar.Controls.Add(Me.btn32)
        Me.pnlCalendar.Controls.Add(Me.btn31)
        Me.pnlCalendar.Controls.Add(Me.btn30)
        Me.pnlCalendar.Controls.Add(Me.btn29)
        Me.pnlCalendar.Controls.Add(Me.btn28)
        Me.pnlCalendar.Controls.Add(Me.btn27)
        Me.pnlCalendar.Controls.Add(Me.btn26)
        Me.pnlCalendar.Controls.Add(Me.btn25)
        Me.pnlCalendar.Controls.Add(Me.btn24)
        Me.pnlCalendar.Controls.Add(Me.btn23)
        Me.pnlCalendar.Controls.Add(Me.btn22)
        Me.pnlCalendar.Controls.Add(Me.btn21)
        Me.pnlCalendar.Controls.Add(Me.btn20)
        Me.pnlCalendar.Controls.Add(Me.btn19)
        Me.pnlCalendar.Controls.Add(Me.btn18)
        Me.pnlCalendar.Controls.Add(Me.btn17)
        Me.pnlCalendar.Controls.Add(Me.btn16)
        Me.pnlCalendar.Controls.Add(Me.btn15)
        Me.pnlCalendar.Controls.Add(Me.btn14)
        Me.pnlCalendar.Controls.Add(Me.btn13)
        Me.pnlCalendar.Controls.Add(Me.btn12)
        Me.pnlCalendar.Controls.Add(Me.btn11)
        Me.pnlCalendar.Controls.Add(Me.btn10)
        Me.pnlCalendar.Controls.Add(Me.btn09)
        Me.pnlCalendar.Controls.Add(Me.btn08)
        Me.pnlCalendar.Controls.Add(Me.btn07)
        Me.pnlCalendar.Controls.Add(Me.btn06)
        Me.pnlCalendar.Controls.Add(Me.btn05)
        Me.pnlCalendar.Controls.Add(Me.btn04)
        Me.pnlCalendar.Controls.Add(Me.btn03)
        Me.pnlCalendar.Controls.Add(Me.btn02)
        Me.pnlCalendar.Controls.Add(Me.btn01)
        Me.pnlCalendar.Location = New System.Drawing.Point(9, 72)
        Me.pnlCalendar.Name = "pnlCalendar"
        Me.pnlCalendar.Size = New System.Drawing.Size(472, 326)
        Me.pnlCalendar.TabIndex = 6
        '
        'txtBlinkMSG
        '
        Me.txtBlinkMSG.BackColor = System.Drawing.Color.Yellow
        Me.txtBlinkMSG.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBlinkMSG.Location = New System.Drawing.Point(55, 127)
        Me.txtBlinkMSG.Name = "txtBlinkMSG"
        Me.txtBlinkMSG.ReadOnly = True
        Me.txtBlinkMSG.Size = New System.Drawing.Size(359, 20)
        Me.txtBlinkMSG.TabIndex = 45
        Me.txtBlinkMSG.TabStop = False
        Me.txtBlinkMSG.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtBlinkMSG.Visible = False
        '
        'cmbDataCheck
        '
        Me.cmbDataCheck.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDataCheck.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbDataCheck.FormattingEnabled = True
        Me.cmbDataCheck.Location = New System.Drawing.Point(209, 284)
        Me.cmbDataCheck.Name = "cmbDataCheck"
        Me.cmbDataCheck.Size = New System.Drawing.Size(185, 32)
        Me.cmbDataCheck.TabIndex = 43
        '
        'btnNextMonth
        '
        Me.btnNextMonth.BackColor = System.Drawing.Color.Green
        Me.btnNextMonth.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnNextMonth.ForeColor = System.Drawing.Color.White
        Me.btnNextMonth.Location = New System.Drawing.Point(394, 283)
        Me.btnNextMonth.Name = "btnNextMonth"
        Me.btnNextMonth.Size = New System.Drawing.Size(71, 35)
        Me.btnNextMonth.TabIndex = 42
        Me.btnNextMonth.Text = "次月"
        Me.btnNextMonth.UseVisualStyleBackColor = False
        '
        'btnFormerMonth
        '
        Me.btnFormerMonth.BackColor = System.Drawing.Color.Green
        Me.btnFormerMonth.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnFormerMonth.ForeColor = System.Drawing.Color.White
        Me.btnFormerMonth.Location = New System.Drawing.Point(138, 283)
        Me.btnFormerMonth.Name = "btnFormerMonth"
        Me.btnFormerMonth.Size = New System.Drawing.Size(71, 35)
        Me.btnFormerMonth.TabIndex = 41
        Me.btnFormerMonth.Text = "前月"
        Me.btnFormerMonth.UseVisualStyleBackColor = False
        '
        'btn37
        '
        Me.btn37.BackColor = System.Drawing.Color.Gray
        Me.btn37.Font = New System.Drawing.Font("ＭＳ ゴシック", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn37.ForeColor = System.Drawing.Color.Black
        Me.btn37.Location = New System.Drawing.Point(74, 263)
        Me.btn37.Name = "btn37"
        Me.btn37.Size = New System.Drawing.Size(64, 52)
        Me.btn37.TabIndex = 36
        Me.btn37.Text = "01"
        Me.btn37.UseVisualStyleBackColor = False
        '
        'btn36
        '
        Me.btn36.BackColor = System.Drawing.Color.Gray
        Me.btn36.Font = New System.Drawing.Font("ＭＳ ゴシック", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn36.ForeColor = System.Drawing.Color.Black
        Me.btn36.Location = New System.Drawing.Point(11, 263)
        Me.btn36.Name = "btn36"
        Me.btn36.Size = New System.Drawing.Size(64, 52)
        Me.btn36.TabIndex = 35
        Me.btn36.Text = "01"
        Me.btn36.UseVisualStyleBackColor = False
        '
        'btn35
        '
        Me.btn35.BackColor = System.Drawing.Color.Gray
        Me.btn35.Font = New System.Drawing.Font("ＭＳ ゴシック", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn35.ForeColor = System.Drawing.Color.Black
        Me.btn35.Location = New System.Drawing.Point(389, 212)
        Me.btn35.Name = "btn35"
        Me.btn35.Size = New System.Drawing.Size(64, 52)
        Me.btn35.TabIndex = 34
        Me.btn35.Text = "01"
        Me.btn35.UseVisualStyleBackColor = False
        '
        'btn34
        '
        Me.btn34.BackColor = System.Drawing.Color.Gray
        Me.btn34.Font = New System.Drawing.Font("ＭＳ ゴシック", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn34.ForeColor = System.Drawing.Color.Black
        Me.btn34.Location = New System.Drawing.Point(326, 212)
        Me.btn34.Name = "btn34"
        Me.btn34.Size = New System.Drawing.Size(64, 52)
        Me.btn34.TabIndex = 33
        Me.btn34.Text = "01"
        Me.btn34.UseVisualStyleBackColor = False
        '
        'btn33
        '
        Me.btn33.BackColor = System.Drawing.Color.Gray
        Me.btn33.Font = New System.Drawing.Font("ＭＳ ゴシック", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn33.ForeColor = System.Drawing.Color.Black
        Me.btn33.Location = New System.Drawing.Point(263, 212)
        Me.btn33.Name = "btn33"
        Me.btn33.Size = New System.Drawing.Size(64, 52)
        Me.btn33.TabIndex = 32
        Me.btn33.Text = "01"
        Me.btn33.UseVisualStyleBackColor = False
        '
        'btn32
        '
        Me.btn32.BackColor = System.Drawing.Color.Gray
        Me.btn32.Font = New System.Drawing.Font("ＭＳ ゴシック", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn32.ForeColor = System.Drawing.Color.Black
        Me.btn32.Location = New System.Drawing.Point(200, 212)
        Me.btn32.Name = "btn32"
        Me.btn32.Size = New System.Drawing.Size(64, 52)
        Me.btn32.TabIndex = 31
        Me.btn32.Text = "01"
        Me.btn32.UseVisualStyleBackColor = False
        '
        'btn31
        '
        Me.btn31.BackColor = System.Drawing.Color.Gray
        Me.btn31.Font = New System.Drawing.Font("ＭＳ ゴシック", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn31.ForeColor = System.Drawing.Color.Black
        Me.btn31.Location = New System.Drawing.Point(137, 212)
        Me.btn31.Name = "btn31"
        Me.btn31.Size = New System.Drawing.Size(64, 52)
        Me.btn31.TabIndex = 30
        Me.btn31.Text = "01"
        Me.btn31.UseVisualStyleBackColor = False
        '
        'btn30
        '
        Me.btn30.BackColor = System.Drawing.Color.Gray
        Me.btn30.Font = New System.Drawing.Font("ＭＳ ゴシック", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn30.ForeColor = System.Drawing.Color.Black
        Me.btn30.Location = New System.Drawing.Point(74, 212)
        Me.btn30.Name = "btn30"
        Me.btn30.Size = New System.Drawing.Size(64, 52)
        Me.btn30.TabIndex = 29
        Me.btn30.Text = "01"
        Me.btn30.UseVisualStyleBackColor = False
        '
        'btn29
        '
        Me.btn29.BackColor = System.Drawing.Color.Gray
        Me.btn29.Font = New System.Drawing.Font("ＭＳ ゴシック", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn29.ForeColor = System.Drawing.Color.Black
        Me.btn29.Location = New System.Drawing.Point(11, 212)
        Me.btn29.Name = "btn29"
        Me.btn29.Size = New System.Drawing.Size(64, 52)
        Me.btn29.TabIndex = 28
        Me.btn29.Text = "01"
        Me.btn29.UseVisualStyleBackColor = False
        '
        'btn28
        '
        Me.btn28.BackColor = System.Drawing.Color.Gray
        Me.btn28.Font = New System.Drawing.Font("ＭＳ ゴシック", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn28.ForeColor = System.Drawing.Color.Black
        Me.btn28.Location = New System.Drawing.Point(389, 161)
        Me.btn28.Name = "btn28"
        Me.btn28.Size = New System.Drawing.Size(64, 52)
        Me.btn28.TabIndex = 27
        Me.btn28.Text = "01"
        Me.btn28.UseVisualStyleBackColor = False
        '
        'btn27
        '
        Me.btn27.BackColor = System.Drawing.Color.Gray
        Me.btn27.Font = New System.Drawing.Font("ＭＳ ゴシック", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn27.ForeColor = System.Drawing.Color.Black
        Me.btn27.Location = New System.Drawing.Point(326, 161)
        Me.btn27.Name = "btn27"
        Me.btn27.Size = New System.Drawing.Size(64, 52)
        Me.btn27.TabIndex = 26
        Me.btn27.Text = "01"
        Me.btn27.UseVisualStyleBackColor = False
        '
        'btn26
        '
        Me.btn26.BackColor = System.Drawing.Color.Gray
        Me.btn26.Font = New System.Drawing.Font("ＭＳ ゴシック", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn26.ForeColor = System.Drawing.Color.Black
        Me.btn26.Location = New System.Drawing.Point(263, 161)
        Me.btn26.Name = "btn26"
        Me.btn26.Size = New System.Drawing.Size(64, 52)
        Me.btn26.TabIndex = 25
        Me.btn26.Text = "01"
        Me.btn26.UseVisualStyleBackColor = False
        '
        'btn25
        '
        Me.btn25.BackColor = System.Drawing.Color.Gray
        Me.btn25.Font = New System.Drawing.Font("ＭＳ ゴシック", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn25.ForeColor = System.Drawing.Color.Black
        Me.btn25.Location = New System.Drawing.Point(200, 161)
        Me.btn25.Name = "btn25"
        Me.btn25.Size = New System.Drawing.Size(64, 52)
        Me.btn25.TabIndex = 24
        Me.btn25.Text = "01"
        Me.btn25.UseVisualStyleBackColor = False
        '
        'btn24
        '
        Me.btn24.BackColor = System.Drawing.Color.Gray
        Me.btn24.Font = New System.Drawing.Font("ＭＳ ゴシック", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn24.ForeColor = System.Drawing.Color.Black
        Me.btn24.Location = New System.Drawing.Point(137, 161)
        Me.btn24.Name = "btn24"
        Me.btn24.Size = New System.Drawing.Size(64, 52)
        Me.btn24.TabIndex = 23
        Me.btn24.Text = "01"
        Me.btn24.UseVisualStyleBackColor = False
        '
        'btn23
        '
        Me.btn23.BackColor = System.Drawing.Color.Gray
        Me.btn23.Font = New System.Drawing.Font("ＭＳ ゴシック", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn23.ForeColor = System.Drawing.Color.Black
        Me.btn23.Location = New System.Drawing.Point(74, 161)
        Me.btn23.Name = "btn23"
        Me.btn23.Size = New System.Drawing.Size(64, 52)
        Me.btn23.TabIndex = 22
        Me.btn23.Text = "01"
        Me.btn23.UseVisualStyleBackColor = False
        '
        'btn22
        '
        Me.btn22.BackColor = System.Drawing.Color.Gray
        Me.btn22.Font = New System.Drawing.Font("ＭＳ ゴシック", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn22.ForeColor = System.Drawing.Color.Black
        Me.btn22.Location = New System.Drawing.Point(11, 161)
        Me.btn22.Name = "btn22"
        Me.btn22.Size = New System.Drawing.Size(64, 52)
        Me.btn22.TabIndex = 21
        Me.btn22.Text = "01"
        Me.btn22.UseVisualStyleBackColor = False
        '
        'btn21
        '
        Me.btn21.BackColor = System.Drawing.Color.Gray
        Me.btn21.Font = New System.Drawing.Font("ＭＳ ゴシック", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn21.ForeColor = System.Drawing.Color.Black
        Me.btn21.Location = New System.Drawing.Point(389, 110)
        Me.btn21.Name = "btn21"
        Me.btn21.Size = New System.Drawing.Size(64, 52)
        Me.btn21.TabIndex = 20
        Me.btn21.Text = "01"
        Me.btn21.UseVisualStyleBackColor = False
        '
        'btn20
        '
        Me.btn20.BackColor = System.Drawing.Color.Gray
        Me.btn20.Font = New System.Drawing.Font("ＭＳ ゴシック", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn20.ForeColor = System.Drawing.Color.Black
        Me.btn20.Location = New System.Drawing.Point(326, 110)
        Me.btn20.Name = "btn20"
        Me.btn20.Size = New System.Drawing.Size(64, 52)
        Me.btn20.TabIndex = 19
        Me.btn20.Text = "01"
        Me.btn20.UseVisualStyleBackColor = False
        '
        'btn19
        '
        Me.btn19.BackColor = System.Drawing.Color.Gray
        Me.btn19.Font = New System.Drawing.Font("ＭＳ ゴシック", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn19.ForeColor = System.Drawing.Color.Black
        Me.btn19.Location = New System.Drawing.Point(263, 110)
        Me.btn19.Name = "btn19"
        Me.btn19.Size = New System.Drawing.Size(64, 52)
        Me.btn19.TabIndex = 18
        Me.btn19.Text = "01"
        Me.btn19.UseVisualStyleBackColor = False
        '
        'btn18
        '
        Me.btn18.BackColor = System.Drawing.Color.Gray
        Me.btn18.Font = New System.Drawing.Font("ＭＳ ゴシック", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn18.ForeColor = System.Drawing.Color.Black
        Me.btn18.Location = New System.Drawing.Point(200, 110)
        Me.btn18.Name = "btn18"
        Me.btn18.Size = New System.Drawing.Size(64, 52)
        Me.btn18.TabIndex = 17
        Me.btn18.Text = "01"
        Me.btn18.UseVisualStyleBackColor = False
        '
        'btn17
        '
        Me.btn17.BackColor = System.Drawing.Color.Gray
        Me.btn17.Font = New System.Drawing.Font("ＭＳ ゴシック", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn17.ForeColor = System.Drawing.Color.Black
        Me.btn17.Location = New System.Drawing.Point(137, 110)
        Me.btn17.Name = "btn17"
        Me.btn17.Size = New System.Drawing.Size(64, 52)
        Me.btn17.TabIndex = 16
        Me.btn17.Text = "01"
        Me.btn17.UseVisualStyleBackColor = False
        '
        'btn16
        '
        Me.btn16.BackColor = System.Drawing.Color.Gray
        Me.btn16.Font = New System.Drawing.Font("ＭＳ ゴシック", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn16.ForeColor = System.Drawing.Color.Black
        Me.btn16.Location = New System.Drawing.Point(74, 110)
        Me.btn16.Name = "btn16"
        Me.btn16.Size = New System.Drawing.Size(64, 52)
        Me.btn16.TabIndex = 15
        Me.btn16.Text = "01"
        Me.btn16.UseVisualStyleBackColor = False
        '
        'btn15
        '
        Me.btn15.BackColor = System.Drawing.Color.Gray
        Me.btn15.Font = New System.Drawing.Font("ＭＳ ゴシック", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn15.ForeColor = System.Drawing.Color.Black
        Me.btn15.Location = New System.Drawing.Point(11, 110)
        Me.btn15.Name = "btn15"
        Me.btn15.Size = New System.Drawing.Size(64, 52)
        Me.btn15.TabIndex = 14
        Me.btn15.Text = "01"
        Me.btn15.UseVisualStyleBackColor = False
        '
        'btn14
        '
        Me.btn14.BackColor = System.Drawing.Color.Gray
        Me.btn14.Font = New System.Drawing.Font("ＭＳ ゴシック", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn14.ForeColor = System.Drawing.Color.Black
        Me.btn14.Location = New System.Drawing.Point(389, 59)
        Me.btn14.Name = "btn14"
        Me.btn14.Size = New System.Drawing.Size(64, 52)
        Me.btn14.TabIndex = 13
        Me.btn14.Text = "01"
        Me.btn14.UseVisualStyleBackColor = False
        '
        'btn13
        '
        Me.btn13.BackColor = System.Drawing.Color.Gray
        Me.btn13.Font = New System.Drawing.Font("ＭＳ ゴシック", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn13.ForeColor = System.Drawing.Color.Black
        Me.btn13.Location = New System.Drawing.Point(326, 59)
        Me.btn13.Name = "btn13"
        Me.btn13.Size = New System.Drawing.Size(64, 52)
        Me.btn13.TabIndex = 12
        Me.btn13.Text = "01"
        Me.btn13.UseVisualStyleBackColor = False
        '
        'btn12
        '
        Me.btn12.BackColor = System.Drawing.Color.Gray
        Me.btn12.Font = New System.Drawing.Font("ＭＳ ゴシック", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn12.ForeColor = System.Drawing.Color.Black
        Me.btn12.Location = New System.Drawing.Point(263, 59)
        Me.btn12.Name = "btn12"
        Me.btn12.Size = New System.Drawing.Size(64, 52)
        Me.btn12.TabIndex = 11
        Me.btn12.Text = "01"
        Me.btn12.UseVisualStyleBackColor = False
        '
        'btn11
        '
        Me.btn11.BackColor = System.Drawing.Color.Gray
        Me.btn11.Font = New System.Drawing.Font("ＭＳ ゴシック", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn11.ForeColor = System.Drawing.Color.Black
        Me.btn11.Location = New System.Drawing.Point(200, 59)
        Me.btn11.Name = "btn11"
        Me.btn11.Size = New System.Drawing.Size(64, 52)
        Me.btn11.TabIndex = 10
        Me.btn11.Text = "01"
        Me.btn11.UseVisualStyleBackColor = False
        '
        'btn10
        '
        Me.btn10.BackColor = System.Drawing.Color.Gray
        Me.btn10.Font = New System.Drawing.Font("ＭＳ ゴシック", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn10.ForeColor = System.Drawing.Color.Black
        Me.btn10.Location = New System.Drawing.Point(137, 59)
        Me.btn10.Name = "btn10"
        Me.btn10.Size = New System.Drawing.Size(64, 52)
        Me.btn10.TabIndex = 9
        Me.btn10.Text = "01"
        Me.btn10.UseVisualStyleBackColor = False
        '
        'btn09
        '
        Me.btn09.BackColor = System.Drawing.Color.Gray
        Me.btn09.Font = New System.Drawing.Font("ＭＳ ゴシック", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn09.ForeColor = System.Drawing.Color.Black
        Me.btn09.Location = New System.Drawing.Point(74, 59)
        Me.btn09.Name = "btn09"
        Me.btn09.Size = New System.Drawing.Size(64, 52)
        Me.btn09.TabIndex = 8
        Me.btn09.Text = "01"
        Me.btn09.UseVisualStyleBackColor = False
        '
        'btn08
        '
        Me.btn08.BackColor = System.Drawing.Color.Gray
        Me.btn08.Font = New System.Drawing.Font("ＭＳ ゴシック", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn08.ForeColor = System.Drawing.Color.Black
        Me.btn08.Location = New System.Drawing.Point(11, 59)
        Me.btn08.Name = "btn08"
        Me.btn08.Size = New System.Drawing.Size(64, 52)
        Me.btn08.TabIndex = 7
        Me.btn08.Text = "01"
        Me.btn08.UseVisualStyleBackColor = False
        '
        'btn07
        '
        Me.btn07.BackColor = System.Drawing.Color.Gray
        Me.btn07.Font = New System.Drawing.Font("ＭＳ ゴシック", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn07.ForeColor = System.Drawing.Color.Black
        Me.btn07.Location = New System.Drawing.Point(389, 8)
        Me.btn07.Name = "btn07"
        Me.btn07.Size = New System.Drawing.Size(64, 52)
        Me.btn07.TabIndex = 6
        Me.btn07.Text = "01"
        Me.btn07.UseVisualStyleBackColor = False
        '
        'btn06
        '
        Me.btn06.BackColor = System.Drawing.Color.Gray
        Me.btn06.Font = New System.Drawing.Font("ＭＳ ゴシック", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn06.ForeColor = System.Drawing.Color.Black
        Me.btn06.Location = New System.Drawing.Point(326, 8)
        Me.btn06.Name = "btn06"
        Me.btn06.Size = New System.Drawing.Size(64, 52)
        Me.btn06.TabIndex = 5
        Me.btn06.Text = "01"
        Me.btn06.UseVisualStyleBackColor = False
        '
        'btn05
        '
        Me.btn05.BackColor = System.Drawing.Color.Gray
        Me.btn05.Font = New System.Drawing.Font("ＭＳ ゴシック", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn05.ForeColor = System.Drawing.Color.Black
        Me.btn05.Location = New System.Drawing.Point(263, 8)
        Me.btn05.Name = "btn05"
        Me.btn05.Size = New System.Drawing.Size(64, 52)
        Me.btn05.TabIndex = 4
        Me.btn05.Text = "01"
        Me.btn05.UseVisualStyleBackColor = False
        '
        'btn04
        '
        Me.btn04.BackColor = System.Drawing.Color.Gray
        Me.btn04.Font = New System.Drawing.Font("ＭＳ ゴシック", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn04.ForeColor = System.Drawing.Color.Black
        Me.btn04.Location = New System.Drawing.Point(200, 8)
        Me.btn04.Name = "btn04"
        Me.btn04.Size = New System.Drawing.Size(64, 52)
        Me.btn04.TabIndex = 3
        Me.btn04.Text = "01"
        Me.btn04.UseVisualStyleBackColor = False
        '
        'btn03
        '
        Me.btn03.BackColor = System.Drawing.Color.Gray
        Me.btn03.Font = New System.Drawing.Font("ＭＳ ゴシック", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn03.ForeColor = System.Drawing.Color.Black
        Me.btn03.Location = New System.Drawing.Point(137, 8)
        Me.btn03.Name = "btn03"
        Me.btn03.Size = New System.Drawing.Size(64, 52)
        Me.btn03.TabIndex = 2
        Me.btn03.Text = "01"
        Me.btn03.UseVisualStyleBackColor = False
        '
        'btn02
        '
        Me.btn02.BackColor = System.Drawing.Color.Gray
        Me.btn02.Font = New System.Drawing.Font("ＭＳ ゴシック", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn02.ForeColor = System.Drawing.Color.Black
        Me.btn02.Location = New System.Drawing.Point(74, 8)
        Me.btn02.Name = "btn02"
        Me.btn02.Size = New System.Drawing.Size(64, 52)
        Me.btn02.TabIndex = 1
        Me.btn02.Text = "01"
        Me.btn02.UseVisualStyleBackColor = False
        '
        'btn01
        '
        Me.btn01.BackColor = System.Drawing.Color.Gray
        Me.btn01.Font = New System.Drawing.Font("ＭＳ ゴシック", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn01.ForeColor = System.Drawing.Color.Black
        Me.btn01.Location = New System.Drawing.Point(11, 8)
        Me.btn01.Name = "btn01"
        Me.btn01.Size = New System.Drawing.Size(64, 52)
        Me.btn01.TabIndex = 0
        Me.btn01.Text = "01"
        Me.btn01.UseVisualStyleBackColor = False
        '
        'lbl02
        '
        Me.lbl02.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl02.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl02.Location = New System.Drawing.Point(210, 6)
        Me.lbl02.Name = "lbl02"
        Me.lbl02.Size = New System.Drawing.Size(43, 24)
        Me.lbl02.TabIndex = 3
        Me.lbl02.Text = "月"
        '
        'cmbMM
        '
        Me.cmbMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbMM.FormattingEnabled = True
        Me.cmbMM.Location = New System.Drawing.Point(143, 1)
        Me.cmbMM.Name = "cmbMM"
        Me.cmbMM.Size = New System.Drawing.Size(65, 35)
        Me.cmbMM.TabIndex = 2
        Me.cmbMM.Text = "99"
        '
        'txtYYYY
        '
        Me.txtYYYY.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtYYYY.Location = New System.Drawing.Point(15, 1)
        Me.txtYYYY.Name = "txtYYYY"
        Me.txtYYYY.Size = New System.Drawing.Size(81, 34)
        Me.txtYYYY.TabIndex = 1
        Me.txtYYYY.Text = "2017"
        Me.txtYYYY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl01
        '
        Me.lbl01.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl01.Location = New System.Drawing.Point(97, 6)
        Me.lbl01.Name = "lbl01"
        Me.lbl01.Size = New System.Drawing.Size(43, 24)
        Me.lbl01.TabIndex = 0
        Me.lbl01.Text = "年"
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Navy
        Me.btnCancel.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(183, 408)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(118, 44)
        Me.btnCancel.TabIndex = 40
        Me.btnCancel.Text = "戻る"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLblMsg})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 451)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(497, 22)
        Me.StatusStrip1.TabIndex = 41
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
        'tmrBlink
        '
        '
        'FrmCalenderSelectDMRep
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Purple
        Me.ClientSize = New System.Drawing.Size(497, 473)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "FrmCalenderSelectDMRep"
        Me.Text = "受電電力日報"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.pnlCalendar.ResumeLayout(False)
        Me.pnlCalendar.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents lblTtl07 As System.Windows.Forms.Label
    Friend WithEvents lblTtl06 As System.Windows.Forms.Label
    Friend WithEvents lblTtl05 As System.Windows.Forms.Label
    Friend WithEvents lblTtl04 As System.Windows.Forms.Label
    Friend WithEvents lblTtl03 As System.Windows.Forms.Label
    Friend WithEvents lblTtl02 As System.Windows.Forms.Label
    Friend WithEvents lblTtl01 As System.Windows.Forms.Label
    Friend WithEvents pnlCalendar As System.Windows.Forms.Panel
    Friend WithEvents cmbDataCheck As System.Windows.Forms.ComboBox
    Friend WithEvents btnNextMonth As System.Windows.Forms.Button
    Friend WithEvents btnFormerMonth As System.Windows.Forms.Button
    Friend WithEvents btn37 As System.Windows.Forms.Button
    Friend WithEvents btn36 As System.Windows.Forms.Button
    Friend WithEvents btn35 As System.Windows.Forms.Button
    Friend WithEvents btn34 As System.Windows.Forms.Button
    Friend WithEvents btn33 As System.Windows.Forms.Button
    Friend WithEvents btn32 As System.Windows.Forms.Button
    Friend WithEvents btn31 As System.Windows.Forms.Button
    Friend WithEvents btn30 As System.Windows.Forms.Button
    Friend WithEvents btn29 As System.Windows.Forms.Button
    Friend WithEvents btn28 As System.Windows.Forms.Button
    Friend WithEvents btn27 As System.Windows.Forms.Button
    Friend WithEvents btn26 As System.Windows.Forms.Button
    Friend WithEvents btn25 As System.Windows.Forms.Button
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
    Friend WithEvents btn08 As System.Windows.Forms.Button
    Friend WithEvents btn07 As System.Windows.Forms.Button
    Friend WithEvents btn06 As System.Windows.Forms.Button
    Friend WithEvents btn05 As System.Windows.Forms.Button
    Friend WithEvents btn04 As System.Windows.Forms.Button
    Friend WithEvents btn03 As System.Windows.Forms.Button
    Friend WithEvents btn02 As System.Windows.Forms.Button
    Friend WithEvents btn01 As System.Windows.Forms.Button
    Friend WithEvents lbl02 As System.Windows.Forms.Label
    Friend WithEvents cmbMM As System.Windows.Forms.ComboBox
    Friend WithEvents txtYYYY As System.Windows.Forms.TextBox
    Friend WithEvents lbl01 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLblMsg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tmrBlink As System.Windows.Forms.Timer
    Friend WithEvents txtBlinkMSG As System.Windows.Forms.TextBox
End Class
