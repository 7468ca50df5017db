<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPULSECONST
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
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnGetNewVal = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.lbl07 = New System.Windows.Forms.Label()
        Me.lbl06 = New System.Windows.Forms.Label()
        Me.cmbCLOCKMODE = New System.Windows.Forms.ComboBox()
        Me.cmbACTIONMODE = New System.Windows.Forms.ComboBox()
        Me.txtBlinkMsg = New System.Windows.Forms.TextBox()
        Me.txtMAXGRP = New System.Windows.Forms.TextBox()
        Me.txtCYCLETIME = New System.Windows.Forms.TextBox()
        Me.txtPULSECONST = New System.Windows.Forms.TextBox()
        Me.txtCT = New System.Windows.Forms.TextBox()
        Me.lbl05 = New System.Windows.Forms.Label()
        Me.lbl04 = New System.Windows.Forms.Label()
        Me.lbl03 = New System.Windows.Forms.Label()
        Me.lbl02 = New System.Windows.Forms.Label()
        Me.txtPT = New System.Windows.Forms.TextBox()
        Me.lbl01 = New System.Windows.Forms.Label()
        Me.tmrBlink = New System.Windows.Forms.Timer(Me.components)
        Me.tmrWaitTimeOut = New System.Windows.Forms.Timer(Me.components)
        Me.pnlMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Navy
        Me.btnCancel.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(2, 315)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(94, 34)
        Me.btnCancel.TabIndex = 10
        Me.btnCancel.Text = "戻る"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnGetNewVal
        '
        Me.btnGetNewVal.BackColor = System.Drawing.Color.Olive
        Me.btnGetNewVal.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnGetNewVal.ForeColor = System.Drawing.Color.White
        Me.btnGetNewVal.Location = New System.Drawing.Point(119, 316)
        Me.btnGetNewVal.Name = "btnGetNewVal"
        Me.btnGetNewVal.Size = New System.Drawing.Size(207, 32)
        Me.btnGetNewVal.TabIndex = 9
        Me.btnGetNewVal.Text = "現在値取得"
        Me.btnGetNewVal.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.Red
        Me.btnOK.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.White
        Me.btnOK.Location = New System.Drawing.Point(358, 315)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(104, 34)
        Me.btnOK.TabIndex = 8
        Me.btnOK.Text = "登録"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'pnlMain
        '
        Me.pnlMain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlMain.Controls.Add(Me.lbl07)
        Me.pnlMain.Controls.Add(Me.lbl06)
        Me.pnlMain.Controls.Add(Me.cmbCLOCKMODE)
        Me.pnlMain.Controls.Add(Me.cmbACTIONMODE)
        Me.pnlMain.Controls.Add(Me.txtBlinkMsg)
        Me.pnlMain.Controls.Add(Me.txtMAXGRP)
        Me.pnlMain.Controls.Add(Me.txtCYCLETIME)
        Me.pnlMain.Controls.Add(Me.txtPULSECONST)
        Me.pnlMain.Controls.Add(Me.txtCT)
        Me.pnlMain.Controls.Add(Me.lbl05)
        Me.pnlMain.Controls.Add(Me.lbl04)
        Me.pnlMain.Controls.Add(Me.lbl03)
        Me.pnlMain.Controls.Add(Me.lbl02)
        Me.pnlMain.Controls.Add(Me.txtPT)
        Me.pnlMain.Controls.Add(Me.lbl01)
        Me.pnlMain.Location = New System.Drawing.Point(2, 4)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(462, 311)
        Me.pnlMain.TabIndex = 0
        '
        'lbl07
        '
        Me.lbl07.AutoSize = True
        Me.lbl07.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl07.ForeColor = System.Drawing.Color.Silver
        Me.lbl07.Location = New System.Drawing.Point(30, 260)
        Me.lbl07.Name = "lbl07"
        Me.lbl07.Size = New System.Drawing.Size(157, 27)
        Me.lbl07.TabIndex = 16
        Me.lbl07.Text = "時計モード"
        Me.lbl07.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl06
        '
        Me.lbl06.AutoSize = True
        Me.lbl06.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl06.ForeColor = System.Drawing.Color.Silver
        Me.lbl06.Location = New System.Drawing.Point(30, 220)
        Me.lbl06.Name = "lbl06"
        Me.lbl06.Size = New System.Drawing.Size(157, 27)
        Me.lbl06.TabIndex = 15
        Me.lbl06.Text = "動作モード"
        Me.lbl06.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbCLOCKMODE
        '
        Me.cmbCLOCKMODE.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCLOCKMODE.FormattingEnabled = True
        Me.cmbCLOCKMODE.Items.AddRange(New Object() {"50Hz", "60Hz", "外部"})
        Me.cmbCLOCKMODE.Location = New System.Drawing.Point(255, 255)
        Me.cmbCLOCKMODE.Name = "cmbCLOCKMODE"
        Me.cmbCLOCKMODE.Size = New System.Drawing.Size(170, 35)
        Me.cmbCLOCKMODE.TabIndex = 7
        '
        'cmbACTIONMODE
        '
        Me.cmbACTIONMODE.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbACTIONMODE.FormattingEnabled = True
        Me.cmbACTIONMODE.Items.AddRange(New Object() {"有線１", "有線２", "搬送１", "搬送２"})
        Me.cmbACTIONMODE.Location = New System.Drawing.Point(255, 215)
        Me.cmbACTIONMODE.Name = "cmbACTIONMODE"
        Me.cmbACTIONMODE.Size = New System.Drawing.Size(170, 35)
        Me.cmbACTIONMODE.TabIndex = 6
        '
        'txtBlinkMsg
        '
        Me.txtBlinkMsg.BackColor = System.Drawing.Color.Yellow
        Me.txtBlinkMsg.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBlinkMsg.Location = New System.Drawing.Point(43, 141)
        Me.txtBlinkMsg.Name = "txtBlinkMsg"
        Me.txtBlinkMsg.Size = New System.Drawing.Size(372, 22)
        Me.txtBlinkMsg.TabIndex = 0
        Me.txtBlinkMsg.TabStop = False
        Me.txtBlinkMsg.Text = "あああああああああああああ"
        Me.txtBlinkMsg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMAXGRP
        '
        Me.txtMAXGRP.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMAXGRP.Location = New System.Drawing.Point(325, 175)
        Me.txtMAXGRP.Name = "txtMAXGRP"
        Me.txtMAXGRP.Size = New System.Drawing.Size(100, 34)
        Me.txtMAXGRP.TabIndex = 5
        Me.txtMAXGRP.Text = "99"
        Me.txtMAXGRP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCYCLETIME
        '
        Me.txtCYCLETIME.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCYCLETIME.Location = New System.Drawing.Point(325, 135)
        Me.txtCYCLETIME.Name = "txtCYCLETIME"
        Me.txtCYCLETIME.Size = New System.Drawing.Size(100, 34)
        Me.txtCYCLETIME.TabIndex = 4
        Me.txtCYCLETIME.Text = "9999"
        Me.txtCYCLETIME.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPULSECONST
        '
        Me.txtPULSECONST.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPULSECONST.Location = New System.Drawing.Point(325, 95)
        Me.txtPULSECONST.Name = "txtPULSECONST"
        Me.txtPULSECONST.Size = New System.Drawing.Size(100, 34)
        Me.txtPULSECONST.TabIndex = 3
        Me.txtPULSECONST.Text = "99999"
        Me.txtPULSECONST.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCT
        '
        Me.txtCT.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCT.Location = New System.Drawing.Point(325, 55)
        Me.txtCT.Name = "txtCT"
        Me.txtCT.Size = New System.Drawing.Size(100, 34)
        Me.txtCT.TabIndex = 2
        Me.txtCT.Text = "9999"
        Me.txtCT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl05
        '
        Me.lbl05.AutoSize = True
        Me.lbl05.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl05.ForeColor = System.Drawing.Color.Silver
        Me.lbl05.Location = New System.Drawing.Point(30, 180)
        Me.lbl05.Name = "lbl05"
        Me.lbl05.Size = New System.Drawing.Size(145, 27)
        Me.lbl05.TabIndex = 14
        Me.lbl05.Text = "最大GROUP"
        Me.lbl05.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl04
        '
        Me.lbl04.AutoSize = True
        Me.lbl04.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl04.ForeColor = System.Drawing.Color.Silver
        Me.lbl04.Location = New System.Drawing.Point(30, 140)
        Me.lbl04.Name = "lbl04"
        Me.lbl04.Size = New System.Drawing.Size(215, 27)
        Me.lbl04.TabIndex = 13
        Me.lbl04.Text = "サイクルタイム"
        Me.lbl04.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl03
        '
        Me.lbl03.AutoSize = True
        Me.lbl03.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl03.ForeColor = System.Drawing.Color.Silver
        Me.lbl03.Location = New System.Drawing.Point(30, 100)
        Me.lbl03.Name = "lbl03"
        Me.lbl03.Size = New System.Drawing.Size(157, 27)
        Me.lbl03.TabIndex = 12
        Me.lbl03.Text = "パルス定数"
        Me.lbl03.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl02
        '
        Me.lbl02.AutoSize = True
        Me.lbl02.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl02.ForeColor = System.Drawing.Color.Silver
        Me.lbl02.Location = New System.Drawing.Point(30, 60)
        Me.lbl02.Name = "lbl02"
        Me.lbl02.Size = New System.Drawing.Size(71, 27)
        Me.lbl02.TabIndex = 11
        Me.lbl02.Text = "CT値"
        Me.lbl02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPT
        '
        Me.txtPT.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPT.Location = New System.Drawing.Point(325, 15)
        Me.txtPT.Name = "txtPT"
        Me.txtPT.Size = New System.Drawing.Size(100, 34)
        Me.txtPT.TabIndex = 1
        Me.txtPT.Text = "9999"
        Me.txtPT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl01
        '
        Me.lbl01.AutoSize = True
        Me.lbl01.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl01.ForeColor = System.Drawing.Color.Silver
        Me.lbl01.Location = New System.Drawing.Point(30, 20)
        Me.lbl01.Name = "lbl01"
        Me.lbl01.Size = New System.Drawing.Size(71, 27)
        Me.lbl01.TabIndex = 2
        Me.lbl01.Text = "PT値"
        Me.lbl01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tmrBlink
        '
        '
        'tmrWaitTimeOut
        '
        '
        'FrmPULSECONST
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(466, 350)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnGetNewVal)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "FrmPULSECONST"
        Me.Text = "パルス定数設定"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnGetNewVal As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents txtBlinkMsg As System.Windows.Forms.TextBox
    Friend WithEvents txtMAXGRP As System.Windows.Forms.TextBox
    Friend WithEvents txtCYCLETIME As System.Windows.Forms.TextBox
    Friend WithEvents txtPULSECONST As System.Windows.Forms.TextBox
    Friend WithEvents txtCT As System.Windows.Forms.TextBox
    Friend WithEvents lbl05 As System.Windows.Forms.Label
    Friend WithEvents lbl04 As System.Windows.Forms.Label
    Friend WithEvents lbl03 As System.Windows.Forms.Label
    Friend WithEvents lbl02 As System.Windows.Forms.Label
    Friend WithEvents txtPT As System.Windows.Forms.TextBox
    Friend WithEvents lbl01 As System.Windows.Forms.Label
    Friend WithEvents tmrBlink As System.Windows.Forms.Timer
    Friend WithEvents tmrWaitTimeOut As System.Windows.Forms.Timer
    Friend WithEvents cmbACTIONMODE As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCLOCKMODE As System.Windows.Forms.ComboBox
    Friend WithEvents lbl07 As System.Windows.Forms.Label
    Friend WithEvents lbl06 As System.Windows.Forms.Label
End Class
