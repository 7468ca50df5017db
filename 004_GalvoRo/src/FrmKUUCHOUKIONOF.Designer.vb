<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmKUUCHOUKIONOF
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
        Me.btnAllOFF = New System.Windows.Forms.Button()
        Me.btnAllON = New System.Windows.Forms.Button()
        Me.cmbPAGENO = New System.Windows.Forms.ComboBox()
        Me.pnlCH = New System.Windows.Forms.Panel()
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
        Me.pnlMain.Controls.Add(Me.cmbPAGENO)
        Me.pnlMain.Controls.Add(Me.pnlCH)
        Me.pnlMain.Controls.Add(Me.btnGetNewVal)
        Me.pnlMain.Controls.Add(Me.lbl01)
        Me.pnlMain.Location = New System.Drawing.Point(1, 2)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(722, 145)
        Me.pnlMain.TabIndex = 10
        '
        'btnAllOFF
        '
        Me.btnAllOFF.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnAllOFF.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAllOFF.ForeColor = System.Drawing.Color.White
        Me.btnAllOFF.Location = New System.Drawing.Point(423, 7)
        Me.btnAllOFF.Name = "btnAllOFF"
        Me.btnAllOFF.Size = New System.Drawing.Size(105, 37)
        Me.btnAllOFF.TabIndex = 4
        Me.btnAllOFF.Text = "全OFF"
        Me.btnAllOFF.UseVisualStyleBackColor = False
        '
        'btnAllON
        '
        Me.btnAllON.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnAllON.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAllON.ForeColor = System.Drawing.Color.White
        Me.btnAllON.Location = New System.Drawing.Point(325, 7)
        Me.btnAllON.Name = "btnAllON"
        Me.btnAllON.Size = New System.Drawing.Size(98, 37)
        Me.btnAllON.TabIndex = 3
        Me.btnAllON.Text = "全ON"
        Me.btnAllON.UseVisualStyleBackColor = False
        '
        'cmbPAGENO
        '
        Me.cmbPAGENO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPAGENO.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbPAGENO.FormattingEnabled = True
        Me.cmbPAGENO.Location = New System.Drawing.Point(531, 8)
        Me.cmbPAGENO.Name = "cmbPAGENO"
        Me.cmbPAGENO.Size = New System.Drawing.Size(173, 35)
        Me.cmbPAGENO.TabIndex = 5
        '
        'pnlCH
        '
        Me.pnlCH.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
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
        Me.pnlCH.Size = New System.Drawing.Size(565, 85)
        Me.pnlCH.TabIndex = 10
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
        Me.btnGetNewVal.Location = New System.Drawing.Point(136, 7)
        Me.btnGetNewVal.Name = "btnGetNewVal"
        Me.btnGetNewVal.Size = New System.Drawing.Size(186, 37)
        Me.btnGetNewVal.TabIndex = 2
        Me.btnGetNewVal.Text = "現在値取得"
        Me.btnGetNewVal.UseVisualStyleBackColor = False
        '
        'lbl01
        '
        Me.lbl01.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl01.ForeColor = System.Drawing.Color.Silver
        Me.lbl01.Location = New System.Drawing.Point(7, 90)
        Me.lbl01.Name = "lbl01"
        Me.lbl01.Size = New System.Drawing.Size(123, 28)
        Me.lbl01.TabIndex = 2
        Me.lbl01.Text = "制御"
        Me.lbl01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtBlinkMsg
        '
        Me.txtBlinkMsg.BackColor = System.Drawing.Color.Yellow
        Me.txtBlinkMsg.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBlinkMsg.Location = New System.Drawing.Point(178, 160)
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
        Me.btnCancel.Location = New System.Drawing.Point(2, 152)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(114, 39)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "戻る"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.Red
        Me.btnOK.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.White
        Me.btnOK.Location = New System.Drawing.Point(589, 152)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(134, 39)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "登録"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLblMsg})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 192)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(724, 22)
        Me.StatusStrip1.TabIndex = 26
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
        'FrmKUUCHOUKIONOF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Blue
        Me.ClientSize = New System.Drawing.Size(724, 214)
        Me.ControlBox = False
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.txtBlinkMsg)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "FrmKUUCHOUKIONOF"
        Me.Text = "空調機制御ON/OFF設定"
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
    Friend WithEvents btnAllOFF As System.Windows.Forms.Button
    Friend WithEvents btnAllON As System.Windows.Forms.Button
End Class
