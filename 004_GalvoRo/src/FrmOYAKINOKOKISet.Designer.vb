<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOYAKINOKOKISet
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
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnGetNewVal = New System.Windows.Forms.Button()
        Me.tmrWaitTimeOut = New System.Windows.Forms.Timer(Me.components)
        Me.tmrBlink = New System.Windows.Forms.Timer(Me.components)
        Me.lbl01 = New System.Windows.Forms.Label()
        Me.txtBlinkMsg = New System.Windows.Forms.TextBox()
        Me.txtOYAKINOKOKISUU = New System.Windows.Forms.TextBox()
        Me.lbl02 = New System.Windows.Forms.Label()
        Me.lbl03 = New System.Windows.Forms.Label()
        Me.lbl04 = New System.Windows.Forms.Label()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.txtFUNSHAKOKI = New System.Windows.Forms.TextBox()
        Me.txtIPPANFUKAKOKI = New System.Windows.Forms.TextBox()
        Me.txtPOWERKOKI = New System.Windows.Forms.TextBox()
        Me.txtONDOTUKIKOKI = New System.Windows.Forms.TextBox()
        Me.lbl05 = New System.Windows.Forms.Label()
        Me.pnlMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Navy
        Me.btnCancel.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(3, 306)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(94, 34)
        Me.btnCancel.TabIndex = 8
        Me.btnCancel.Text = "戻る"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.Red
        Me.btnOK.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.White
        Me.btnOK.Location = New System.Drawing.Point(360, 306)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(103, 34)
        Me.btnOK.TabIndex = 6
        Me.btnOK.Text = "登録"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnGetNewVal
        '
        Me.btnGetNewVal.BackColor = System.Drawing.Color.Olive
        Me.btnGetNewVal.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnGetNewVal.ForeColor = System.Drawing.Color.White
        Me.btnGetNewVal.Location = New System.Drawing.Point(127, 303)
        Me.btnGetNewVal.Name = "btnGetNewVal"
        Me.btnGetNewVal.Size = New System.Drawing.Size(207, 37)
        Me.btnGetNewVal.TabIndex = 7
        Me.btnGetNewVal.Text = "現在値取得"
        Me.btnGetNewVal.UseVisualStyleBackColor = False
        '
        'tmrWaitTimeOut
        '
        '
        'tmrBlink
        '
        '
        'lbl01
        '
        Me.lbl01.AutoSize = True
        Me.lbl01.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl01.ForeColor = System.Drawing.Color.Silver
        Me.lbl01.Location = New System.Drawing.Point(22, 45)
        Me.lbl01.Name = "lbl01"
        Me.lbl01.Size = New System.Drawing.Size(317, 27)
        Me.lbl01.TabIndex = 2
        Me.lbl01.Text = "空調機制御子機 最大数"
        Me.lbl01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBlinkMsg
        '
        Me.txtBlinkMsg.BackColor = System.Drawing.Color.Yellow
        Me.txtBlinkMsg.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBlinkMsg.Location = New System.Drawing.Point(43, 129)
        Me.txtBlinkMsg.Name = "txtBlinkMsg"
        Me.txtBlinkMsg.Size = New System.Drawing.Size(372, 22)
        Me.txtBlinkMsg.TabIndex = 10
        Me.txtBlinkMsg.TabStop = False
        Me.txtBlinkMsg.Text = "あああああああああああああ"
        Me.txtBlinkMsg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOYAKINOKOKISUU
        '
        Me.txtOYAKINOKOKISUU.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtOYAKINOKOKISUU.Location = New System.Drawing.Point(365, 40)
        Me.txtOYAKINOKOKISUU.Name = "txtOYAKINOKOKISUU"
        Me.txtOYAKINOKOKISUU.Size = New System.Drawing.Size(61, 34)
        Me.txtOYAKINOKOKISUU.TabIndex = 1
        Me.txtOYAKINOKOKISUU.Text = "999"
        Me.txtOYAKINOKOKISUU.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl02
        '
        Me.lbl02.AutoSize = True
        Me.lbl02.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl02.ForeColor = System.Drawing.Color.Silver
        Me.lbl02.Location = New System.Drawing.Point(22, 90)
        Me.lbl02.Name = "lbl02"
        Me.lbl02.Size = New System.Drawing.Size(288, 27)
        Me.lbl02.TabIndex = 11
        Me.lbl02.Text = "温度対応子機 最大数"
        Me.lbl02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl03
        '
        Me.lbl03.AutoSize = True
        Me.lbl03.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl03.ForeColor = System.Drawing.Color.Silver
        Me.lbl03.Location = New System.Drawing.Point(22, 135)
        Me.lbl03.Name = "lbl03"
        Me.lbl03.Size = New System.Drawing.Size(288, 27)
        Me.lbl03.TabIndex = 12
        Me.lbl03.Text = "電力計測子機 最大数"
        Me.lbl03.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl04
        '
        Me.lbl04.AutoSize = True
        Me.lbl04.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl04.ForeColor = System.Drawing.Color.Silver
        Me.lbl04.Location = New System.Drawing.Point(22, 180)
        Me.lbl04.Name = "lbl04"
        Me.lbl04.Size = New System.Drawing.Size(288, 27)
        Me.lbl04.TabIndex = 13
        Me.lbl04.Text = "一般負荷装置 最大数"
        Me.lbl04.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlMain
        '
        Me.pnlMain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlMain.Controls.Add(Me.txtBlinkMsg)
        Me.pnlMain.Controls.Add(Me.txtFUNSHAKOKI)
        Me.pnlMain.Controls.Add(Me.txtIPPANFUKAKOKI)
        Me.pnlMain.Controls.Add(Me.txtPOWERKOKI)
        Me.pnlMain.Controls.Add(Me.txtONDOTUKIKOKI)
        Me.pnlMain.Controls.Add(Me.lbl05)
        Me.pnlMain.Controls.Add(Me.lbl04)
        Me.pnlMain.Controls.Add(Me.lbl03)
        Me.pnlMain.Controls.Add(Me.lbl02)
        Me.pnlMain.Controls.Add(Me.txtOYAKINOKOKISUU)
        Me.pnlMain.Controls.Add(Me.lbl01)
        Me.pnlMain.Location = New System.Drawing.Point(3, 3)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(462, 297)
        Me.pnlMain.TabIndex = 0
        '
        'txtFUNSHAKOKI
        '
        Me.txtFUNSHAKOKI.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtFUNSHAKOKI.Location = New System.Drawing.Point(365, 220)
        Me.txtFUNSHAKOKI.Name = "txtFUNSHAKOKI"
        Me.txtFUNSHAKOKI.Size = New System.Drawing.Size(61, 34)
        Me.txtFUNSHAKOKI.TabIndex = 5
        Me.txtFUNSHAKOKI.Text = "999"
        Me.txtFUNSHAKOKI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIPPANFUKAKOKI
        '
        Me.txtIPPANFUKAKOKI.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtIPPANFUKAKOKI.Location = New System.Drawing.Point(365, 175)
        Me.txtIPPANFUKAKOKI.Name = "txtIPPANFUKAKOKI"
        Me.txtIPPANFUKAKOKI.Size = New System.Drawing.Size(61, 34)
        Me.txtIPPANFUKAKOKI.TabIndex = 4
        Me.txtIPPANFUKAKOKI.Text = "999"
        Me.txtIPPANFUKAKOKI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPOWERKOKI
        '
        Me.txtPOWERKOKI.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPOWERKOKI.Location = New System.Drawing.Point(365, 130)
        Me.txtPOWERKOKI.Name = "txtPOWERKOKI"
        Me.txtPOWERKOKI.Size = New System.Drawing.Size(61, 34)
        Me.txtPOWERKOKI.TabIndex = 3
        Me.txtPOWERKOKI.Text = "999"
        Me.txtPOWERKOKI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtONDOTUKIKOKI
        '
        Me.txtONDOTUKIKOKI.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtONDOTUKIKOKI.Location = New System.Drawing.Point(365, 85)
        Me.txtONDOTUKIKOKI.Name = "txtONDOTUKIKOKI"
        Me.txtONDOTUKIKOKI.Size = New System.Drawing.Size(61, 34)
        Me.txtONDOTUKIKOKI.TabIndex = 2
        Me.txtONDOTUKIKOKI.Text = "999"
        Me.txtONDOTUKIKOKI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl05
        '
        Me.lbl05.AutoSize = True
        Me.lbl05.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl05.ForeColor = System.Drawing.Color.Silver
        Me.lbl05.Location = New System.Drawing.Point(22, 225)
        Me.lbl05.Name = "lbl05"
        Me.lbl05.Size = New System.Drawing.Size(259, 27)
        Me.lbl05.TabIndex = 14
        Me.lbl05.Text = "水噴射装置 最大数"
        Me.lbl05.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FrmOYAKINOKOKISet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(466, 340)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnGetNewVal)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "FrmOYAKINOKOKISet"
        Me.Text = "各種子機ＣＨ数設定"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnGetNewVal As System.Windows.Forms.Button
    Friend WithEvents tmrWaitTimeOut As System.Windows.Forms.Timer
    Friend WithEvents tmrBlink As System.Windows.Forms.Timer
    Friend WithEvents lbl01 As System.Windows.Forms.Label
    Friend WithEvents txtBlinkMsg As System.Windows.Forms.TextBox
    Friend WithEvents txtOYAKINOKOKISUU As System.Windows.Forms.TextBox
    Friend WithEvents lbl02 As System.Windows.Forms.Label
    Friend WithEvents lbl03 As System.Windows.Forms.Label
    Friend WithEvents lbl04 As System.Windows.Forms.Label
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents txtFUNSHAKOKI As System.Windows.Forms.TextBox
    Friend WithEvents txtIPPANFUKAKOKI As System.Windows.Forms.TextBox
    Friend WithEvents txtPOWERKOKI As System.Windows.Forms.TextBox
    Friend WithEvents txtONDOTUKIKOKI As System.Windows.Forms.TextBox
    Friend WithEvents lbl05 As System.Windows.Forms.Label

End Class
