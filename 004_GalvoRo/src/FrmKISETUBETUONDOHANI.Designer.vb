<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmKISETUBETUONDOHANI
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
        Me.txtBlinkMsg = New System.Windows.Forms.TextBox()
        Me.lblTTL01 = New System.Windows.Forms.Label()
        Me.lstSETTEMP = New System.Windows.Forms.ListBox()
        Me.txtKISETU4LO = New System.Windows.Forms.TextBox()
        Me.txtKISETU3LO = New System.Windows.Forms.TextBox()
        Me.txtKISETU2LO = New System.Windows.Forms.TextBox()
        Me.txtKISETU4HI = New System.Windows.Forms.TextBox()
        Me.txtKISETU3HI = New System.Windows.Forms.TextBox()
        Me.txtKISETU2HI = New System.Windows.Forms.TextBox()
        Me.txtKISETU1LO = New System.Windows.Forms.TextBox()
        Me.txtKISETU1HI = New System.Windows.Forms.TextBox()
        Me.btnLOWLIMIT = New System.Windows.Forms.Button()
        Me.btnHIGHLIMIT = New System.Windows.Forms.Button()
        Me.btnKISETU4 = New System.Windows.Forms.Button()
        Me.btnKISETU3 = New System.Windows.Forms.Button()
        Me.btnKISETU2 = New System.Windows.Forms.Button()
        Me.btnKISETU1 = New System.Windows.Forms.Button()
        Me.btnAll = New System.Windows.Forms.Button()
        Me.cmbCHNO = New System.Windows.Forms.ComboBox()
        Me.btnGetNewVal = New System.Windows.Forms.Button()
        Me.lblTitle01 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLblMsg = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tmrOneTime = New System.Windows.Forms.Timer(Me.components)
        Me.tmrBlink = New System.Windows.Forms.Timer(Me.components)
        Me.tmrWaitTimeOut = New System.Windows.Forms.Timer(Me.components)
        Me.pnlMain.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlMain.Controls.Add(Me.txtBlinkMsg)
        Me.pnlMain.Controls.Add(Me.lblTTL01)
        Me.pnlMain.Controls.Add(Me.lstSETTEMP)
        Me.pnlMain.Controls.Add(Me.txtKISETU4LO)
        Me.pnlMain.Controls.Add(Me.txtKISETU3LO)
        Me.pnlMain.Controls.Add(Me.txtKISETU2LO)
        Me.pnlMain.Controls.Add(Me.txtKISETU4HI)
        Me.pnlMain.Controls.Add(Me.txtKISETU3HI)
        Me.pnlMain.Controls.Add(Me.txtKISETU2HI)
        Me.pnlMain.Controls.Add(Me.txtKISETU1LO)
        Me.pnlMain.Controls.Add(Me.txtKISETU1HI)
        Me.pnlMain.Controls.Add(Me.btnLOWLIMIT)
        Me.pnlMain.Controls.Add(Me.btnHIGHLIMIT)
        Me.pnlMain.Controls.Add(Me.btnKISETU4)
        Me.pnlMain.Controls.Add(Me.btnKISETU3)
        Me.pnlMain.Controls.Add(Me.btnKISETU2)
        Me.pnlMain.Controls.Add(Me.btnKISETU1)
        Me.pnlMain.Controls.Add(Me.btnAll)
        Me.pnlMain.Location = New System.Drawing.Point(2, 31)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(654, 184)
        Me.pnlMain.TabIndex = 0
        '
        'txtBlinkMsg
        '
        Me.txtBlinkMsg.BackColor = System.Drawing.Color.Yellow
        Me.txtBlinkMsg.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBlinkMsg.Location = New System.Drawing.Point(75, 79)
        Me.txtBlinkMsg.Name = "txtBlinkMsg"
        Me.txtBlinkMsg.Size = New System.Drawing.Size(501, 23)
        Me.txtBlinkMsg.TabIndex = 17
        Me.txtBlinkMsg.TabStop = False
        Me.txtBlinkMsg.Text = "処理中です、しばらくお待ちください。"
        Me.txtBlinkMsg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtBlinkMsg.Visible = False
        '
        'lblTTL01
        '
        Me.lblTTL01.AutoSize = True
        Me.lblTTL01.Location = New System.Drawing.Point(567, 6)
        Me.lblTTL01.Name = "lblTTL01"
        Me.lblTTL01.Size = New System.Drawing.Size(53, 12)
        Me.lblTTL01.TabIndex = 16
        Me.lblTTL01.Text = "制御温度"
        '
        'lstSETTEMP
        '
        Me.lstSETTEMP.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstSETTEMP.FormattingEnabled = True
        Me.lstSETTEMP.ItemHeight = 15
        Me.lstSETTEMP.Location = New System.Drawing.Point(549, 22)
        Me.lstSETTEMP.Name = "lstSETTEMP"
        Me.lstSETTEMP.ScrollAlwaysVisible = True
        Me.lstSETTEMP.Size = New System.Drawing.Size(96, 154)
        Me.lstSETTEMP.TabIndex = 15
        '
        'txtKISETU4LO
        '
        Me.txtKISETU4LO.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKISETU4LO.Location = New System.Drawing.Point(403, 133)
        Me.txtKISETU4LO.Name = "txtKISETU4LO"
        Me.txtKISETU4LO.ReadOnly = True
        Me.txtKISETU4LO.Size = New System.Drawing.Size(126, 28)
        Me.txtKISETU4LO.TabIndex = 16
        Me.txtKISETU4LO.Text = "+37.5_℃"
        Me.txtKISETU4LO.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtKISETU3LO
        '
        Me.txtKISETU3LO.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKISETU3LO.Location = New System.Drawing.Point(403, 103)
        Me.txtKISETU3LO.Name = "txtKISETU3LO"
        Me.txtKISETU3LO.ReadOnly = True
        Me.txtKISETU3LO.Size = New System.Drawing.Size(126, 28)
        Me.txtKISETU3LO.TabIndex = 14
        Me.txtKISETU3LO.Text = "+37.5_℃"
        Me.txtKISETU3LO.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtKISETU2LO
        '
        Me.txtKISETU2LO.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKISETU2LO.Location = New System.Drawing.Point(403, 73)
        Me.txtKISETU2LO.Name = "txtKISETU2LO"
        Me.txtKISETU2LO.ReadOnly = True
        Me.txtKISETU2LO.Size = New System.Drawing.Size(126, 28)
        Me.txtKISETU2LO.TabIndex = 12
        Me.txtKISETU2LO.Text = "+37.5_℃"
        Me.txtKISETU2LO.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtKISETU4HI
        '
        Me.txtKISETU4HI.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKISETU4HI.Location = New System.Drawing.Point(276, 133)
        Me.txtKISETU4HI.Name = "txtKISETU4HI"
        Me.txtKISETU4HI.ReadOnly = True
        Me.txtKISETU4HI.Size = New System.Drawing.Size(126, 28)
        Me.txtKISETU4HI.TabIndex = 15
        Me.txtKISETU4HI.Text = "+37.5_℃"
        Me.txtKISETU4HI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtKISETU3HI
        '
        Me.txtKISETU3HI.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKISETU3HI.Location = New System.Drawing.Point(276, 103)
        Me.txtKISETU3HI.Name = "txtKISETU3HI"
        Me.txtKISETU3HI.ReadOnly = True
        Me.txtKISETU3HI.Size = New System.Drawing.Size(126, 28)
        Me.txtKISETU3HI.TabIndex = 13
        Me.txtKISETU3HI.Text = "+37.5_℃"
        Me.txtKISETU3HI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtKISETU2HI
        '
        Me.txtKISETU2HI.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKISETU2HI.Location = New System.Drawing.Point(276, 73)
        Me.txtKISETU2HI.Name = "txtKISETU2HI"
        Me.txtKISETU2HI.ReadOnly = True
        Me.txtKISETU2HI.Size = New System.Drawing.Size(126, 28)
        Me.txtKISETU2HI.TabIndex = 11
        Me.txtKISETU2HI.Text = "+37.5_℃"
        Me.txtKISETU2HI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtKISETU1LO
        '
        Me.txtKISETU1LO.BackColor = System.Drawing.Color.LightBlue
        Me.txtKISETU1LO.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKISETU1LO.Location = New System.Drawing.Point(403, 43)
        Me.txtKISETU1LO.Name = "txtKISETU1LO"
        Me.txtKISETU1LO.ReadOnly = True
        Me.txtKISETU1LO.Size = New System.Drawing.Size(126, 28)
        Me.txtKISETU1LO.TabIndex = 10
        Me.txtKISETU1LO.Text = "+37.5_℃"
        Me.txtKISETU1LO.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtKISETU1HI
        '
        Me.txtKISETU1HI.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtKISETU1HI.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKISETU1HI.Location = New System.Drawing.Point(276, 43)
        Me.txtKISETU1HI.Name = "txtKISETU1HI"
        Me.txtKISETU1HI.ReadOnly = True
        Me.txtKISETU1HI.Size = New System.Drawing.Size(126, 28)
        Me.txtKISETU1HI.TabIndex = 9
        Me.txtKISETU1HI.Text = "+37.5_℃"
        Me.txtKISETU1HI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnLOWLIMIT
        '
        Me.btnLOWLIMIT.BackColor = System.Drawing.Color.Black
        Me.btnLOWLIMIT.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnLOWLIMIT.Location = New System.Drawing.Point(402, 10)
        Me.btnLOWLIMIT.Name = "btnLOWLIMIT"
        Me.btnLOWLIMIT.Size = New System.Drawing.Size(129, 32)
        Me.btnLOWLIMIT.TabIndex = 4
        Me.btnLOWLIMIT.Text = "下限温度"
        Me.btnLOWLIMIT.UseVisualStyleBackColor = False
        '
        'btnHIGHLIMIT
        '
        Me.btnHIGHLIMIT.BackColor = System.Drawing.Color.Black
        Me.btnHIGHLIMIT.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnHIGHLIMIT.Location = New System.Drawing.Point(275, 10)
        Me.btnHIGHLIMIT.Name = "btnHIGHLIMIT"
        Me.btnHIGHLIMIT.Size = New System.Drawing.Size(129, 32)
        Me.btnHIGHLIMIT.TabIndex = 3
        Me.btnHIGHLIMIT.Text = "上限温度"
        Me.btnHIGHLIMIT.UseVisualStyleBackColor = False
        '
        'btnKISETU4
        '
        Me.btnKISETU4.BackColor = System.Drawing.Color.Gray
        Me.btnKISETU4.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnKISETU4.Location = New System.Drawing.Point(3, 132)
        Me.btnKISETU4.Name = "btnKISETU4"
        Me.btnKISETU4.Size = New System.Drawing.Size(273, 32)
        Me.btnKISETU4.TabIndex = 8
        Me.btnKISETU4.Text = "第四季節 制御温度"
        Me.btnKISETU4.UseVisualStyleBackColor = False
        '
        'btnKISETU3
        '
        Me.btnKISETU3.BackColor = System.Drawing.Color.Gray
        Me.btnKISETU3.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnKISETU3.Location = New System.Drawing.Point(3, 102)
        Me.btnKISETU3.Name = "btnKISETU3"
        Me.btnKISETU3.Size = New System.Drawing.Size(273, 32)
        Me.btnKISETU3.TabIndex = 7
        Me.btnKISETU3.Text = "第三季節 制御温度"
        Me.btnKISETU3.UseVisualStyleBackColor = False
        '
        'btnKISETU2
        '
        Me.btnKISETU2.BackColor = System.Drawing.Color.Gray
        Me.btnKISETU2.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnKISETU2.Location = New System.Drawing.Point(3, 72)
        Me.btnKISETU2.Name = "btnKISETU2"
        Me.btnKISETU2.Size = New System.Drawing.Size(273, 32)
        Me.btnKISETU2.TabIndex = 6
        Me.btnKISETU2.Text = "第二季節 制御温度"
        Me.btnKISETU2.UseVisualStyleBackColor = False
        '
        'btnKISETU1
        '
        Me.btnKISETU1.BackColor = System.Drawing.Color.Gray
        Me.btnKISETU1.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnKISETU1.Location = New System.Drawing.Point(3, 42)
        Me.btnKISETU1.Name = "btnKISETU1"
        Me.btnKISETU1.Size = New System.Drawing.Size(273, 32)
        Me.btnKISETU1.TabIndex = 5
        Me.btnKISETU1.Text = "第一季節 制御温度"
        Me.btnKISETU1.UseVisualStyleBackColor = False
        '
        'btnAll
        '
        Me.btnAll.BackColor = System.Drawing.Color.Black
        Me.btnAll.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAll.Location = New System.Drawing.Point(3, 10)
        Me.btnAll.Name = "btnAll"
        Me.btnAll.Size = New System.Drawing.Size(273, 32)
        Me.btnAll.TabIndex = 2
        Me.btnAll.Text = "季節帯、時間帯別"
        Me.btnAll.UseVisualStyleBackColor = False
        '
        'cmbCHNO
        '
        Me.cmbCHNO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCHNO.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCHNO.FormattingEnabled = True
        Me.cmbCHNO.Location = New System.Drawing.Point(346, 3)
        Me.cmbCHNO.Name = "cmbCHNO"
        Me.cmbCHNO.Size = New System.Drawing.Size(188, 24)
        Me.cmbCHNO.TabIndex = 0
        '
        'btnGetNewVal
        '
        Me.btnGetNewVal.BackColor = System.Drawing.Color.Olive
        Me.btnGetNewVal.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnGetNewVal.ForeColor = System.Drawing.Color.White
        Me.btnGetNewVal.Location = New System.Drawing.Point(2, 1)
        Me.btnGetNewVal.Name = "btnGetNewVal"
        Me.btnGetNewVal.Size = New System.Drawing.Size(162, 28)
        Me.btnGetNewVal.TabIndex = 1
        Me.btnGetNewVal.Text = "現在値取得"
        Me.btnGetNewVal.UseVisualStyleBackColor = False
        '
        'lblTitle01
        '
        Me.lblTitle01.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTitle01.Location = New System.Drawing.Point(315, 2)
        Me.lblTitle01.Name = "lblTitle01"
        Me.lblTitle01.Size = New System.Drawing.Size(34, 26)
        Me.lblTitle01.TabIndex = 35
        Me.lblTitle01.Text = "CH"
        Me.lblTitle01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Navy
        Me.btnCancel.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(5, 217)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(92, 33)
        Me.btnCancel.TabIndex = 19
        Me.btnCancel.Text = "戻る"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.Red
        Me.btnOK.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.White
        Me.btnOK.Location = New System.Drawing.Point(437, 217)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(98, 33)
        Me.btnOK.TabIndex = 18
        Me.btnOK.Text = "書込"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLblMsg})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 250)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(657, 22)
        Me.StatusStrip1.TabIndex = 38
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
        'FrmKISETUBETUONDOHANI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(657, 272)
        Me.ControlBox = False
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.cmbCHNO)
        Me.Controls.Add(Me.btnGetNewVal)
        Me.Controls.Add(Me.lblTitle01)
        Me.Controls.Add(Me.pnlMain)
        Me.ForeColor = System.Drawing.Color.White
        Me.Name = "FrmKISETUBETUONDOHANI"
        Me.Text = "季節別制御温度範囲設定"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents cmbCHNO As System.Windows.Forms.ComboBox
    Friend WithEvents btnGetNewVal As System.Windows.Forms.Button
    Friend WithEvents lblTitle01 As System.Windows.Forms.Label
    Friend WithEvents txtKISETU1HI As System.Windows.Forms.TextBox
    Friend WithEvents btnLOWLIMIT As System.Windows.Forms.Button
    Friend WithEvents btnHIGHLIMIT As System.Windows.Forms.Button
    Friend WithEvents btnKISETU4 As System.Windows.Forms.Button
    Friend WithEvents btnKISETU3 As System.Windows.Forms.Button
    Friend WithEvents btnKISETU2 As System.Windows.Forms.Button
    Friend WithEvents btnKISETU1 As System.Windows.Forms.Button
    Friend WithEvents btnAll As System.Windows.Forms.Button
    Friend WithEvents lstSETTEMP As System.Windows.Forms.ListBox
    Friend WithEvents txtKISETU4LO As System.Windows.Forms.TextBox
    Friend WithEvents txtKISETU3LO As System.Windows.Forms.TextBox
    Friend WithEvents txtKISETU2LO As System.Windows.Forms.TextBox
    Friend WithEvents txtKISETU4HI As System.Windows.Forms.TextBox
    Friend WithEvents txtKISETU3HI As System.Windows.Forms.TextBox
    Friend WithEvents txtKISETU2HI As System.Windows.Forms.TextBox
    Friend WithEvents txtKISETU1LO As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLblMsg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblTTL01 As System.Windows.Forms.Label
    Friend WithEvents tmrOneTime As System.Windows.Forms.Timer
    Friend WithEvents tmrBlink As System.Windows.Forms.Timer
    Friend WithEvents tmrWaitTimeOut As System.Windows.Forms.Timer
    Friend WithEvents txtBlinkMsg As System.Windows.Forms.TextBox
End Class
