<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGlaphSetting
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
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.lblColoer7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rbLine = New System.Windows.Forms.RadioButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.rbBar = New System.Windows.Forms.RadioButton()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblColoer6 = New System.Windows.Forms.Label()
        Me.lblColoer5 = New System.Windows.Forms.Label()
        Me.lblColoer4 = New System.Windows.Forms.Label()
        Me.lblColoer3 = New System.Windows.Forms.Label()
        Me.lblColoer2 = New System.Windows.Forms.Label()
        Me.lblColoer1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(9, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(290, 34)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "グラフ設定"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button7)
        Me.GroupBox1.Controls.Add(Me.lblColoer7)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.Button6)
        Me.GroupBox1.Controls.Add(Me.Button5)
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.lblColoer6)
        Me.GroupBox1.Controls.Add(Me.lblColoer5)
        Me.GroupBox1.Controls.Add(Me.lblColoer4)
        Me.GroupBox1.Controls.Add(Me.lblColoer3)
        Me.GroupBox1.Controls.Add(Me.lblColoer2)
        Me.GroupBox1.Controls.Add(Me.lblColoer1)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.GroupBox1.Location = New System.Drawing.Point(19, 49)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(271, 301)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(211, 43)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(44, 23)
        Me.Button7.TabIndex = 37
        Me.Button7.Text = "設定"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'lblColoer7
        '
        Me.lblColoer7.AutoSize = True
        Me.lblColoer7.BackColor = System.Drawing.Color.White
        Me.lblColoer7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblColoer7.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblColoer7.Location = New System.Drawing.Point(161, 45)
        Me.lblColoer7.Name = "lblColoer7"
        Me.lblColoer7.Size = New System.Drawing.Size(44, 18)
        Me.lblColoer7.TabIndex = 36
        Me.lblColoer7.Text = "　　"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(6, 47)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(127, 16)
        Me.Label9.TabIndex = 35
        Me.Label9.Text = "フォーム文字色"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbLine)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.rbBar)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 228)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(258, 68)
        Me.GroupBox2.TabIndex = 34
        Me.GroupBox2.TabStop = False
        '
        'rbLine
        '
        Me.rbLine.AutoSize = True
        Me.rbLine.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbLine.Location = New System.Drawing.Point(145, 16)
        Me.rbLine.Name = "rbLine"
        Me.rbLine.Size = New System.Drawing.Size(94, 20)
        Me.rbLine.TabIndex = 32
        Me.rbLine.TabStop = True
        Me.rbLine.Text = "線グラフ"
        Me.rbLine.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(6, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(93, 16)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "グラフ表示"
        '
        'rbBar
        '
        Me.rbBar.AutoSize = True
        Me.rbBar.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbBar.Location = New System.Drawing.Point(145, 42)
        Me.rbBar.Name = "rbBar"
        Me.rbBar.Size = New System.Drawing.Size(94, 20)
        Me.rbBar.TabIndex = 33
        Me.rbBar.TabStop = True
        Me.rbBar.Text = "棒グラフ"
        Me.rbBar.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(211, 193)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(44, 23)
        Me.Button6.TabIndex = 30
        Me.Button6.Text = "設定"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(211, 163)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(44, 23)
        Me.Button5.TabIndex = 29
        Me.Button5.Text = "設定"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(211, 133)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(44, 23)
        Me.Button4.TabIndex = 28
        Me.Button4.Text = "設定"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(211, 103)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(44, 23)
        Me.Button3.TabIndex = 27
        Me.Button3.Text = "設定"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(211, 73)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(44, 23)
        Me.Button2.TabIndex = 26
        Me.Button2.Text = "設定"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(211, 13)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(44, 23)
        Me.Button1.TabIndex = 25
        Me.Button1.Text = "設定"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'lblColoer6
        '
        Me.lblColoer6.AutoSize = True
        Me.lblColoer6.BackColor = System.Drawing.Color.White
        Me.lblColoer6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblColoer6.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblColoer6.Location = New System.Drawing.Point(161, 195)
        Me.lblColoer6.Name = "lblColoer6"
        Me.lblColoer6.Size = New System.Drawing.Size(44, 18)
        Me.lblColoer6.TabIndex = 24
        Me.lblColoer6.Text = "　　"
        '
        'lblColoer5
        '
        Me.lblColoer5.AutoSize = True
        Me.lblColoer5.BackColor = System.Drawing.Color.White
        Me.lblColoer5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblColoer5.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblColoer5.Location = New System.Drawing.Point(161, 165)
        Me.lblColoer5.Name = "lblColoer5"
        Me.lblColoer5.Size = New System.Drawing.Size(44, 18)
        Me.lblColoer5.TabIndex = 23
        Me.lblColoer5.Text = "　　"
        '
        'lblColoer4
        '
        Me.lblColoer4.AutoSize = True
        Me.lblColoer4.BackColor = System.Drawing.Color.White
        Me.lblColoer4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblColoer4.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblColoer4.Location = New System.Drawing.Point(161, 135)
        Me.lblColoer4.Name = "lblColoer4"
        Me.lblColoer4.Size = New System.Drawing.Size(44, 18)
        Me.lblColoer4.TabIndex = 22
        Me.lblColoer4.Text = "　　"
        '
        'lblColoer3
        '
        Me.lblColoer3.AutoSize = True
        Me.lblColoer3.BackColor = System.Drawing.Color.White
        Me.lblColoer3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblColoer3.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblColoer3.Location = New System.Drawing.Point(161, 105)
        Me.lblColoer3.Name = "lblColoer3"
        Me.lblColoer3.Size = New System.Drawing.Size(44, 18)
        Me.lblColoer3.TabIndex = 21
        Me.lblColoer3.Text = "　　"
        '
        'lblColoer2
        '
        Me.lblColoer2.AutoSize = True
        Me.lblColoer2.BackColor = System.Drawing.Color.White
        Me.lblColoer2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblColoer2.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblColoer2.Location = New System.Drawing.Point(161, 75)
        Me.lblColoer2.Name = "lblColoer2"
        Me.lblColoer2.Size = New System.Drawing.Size(44, 18)
        Me.lblColoer2.TabIndex = 20
        Me.lblColoer2.Text = "　　"
        '
        'lblColoer1
        '
        Me.lblColoer1.AutoSize = True
        Me.lblColoer1.BackColor = System.Drawing.Color.White
        Me.lblColoer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblColoer1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblColoer1.Location = New System.Drawing.Point(161, 15)
        Me.lblColoer1.Name = "lblColoer1"
        Me.lblColoer1.Size = New System.Drawing.Size(44, 18)
        Me.lblColoer1.TabIndex = 19
        Me.lblColoer1.Text = "　　"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 197)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(110, 16)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "グラフ文字色"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 167)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 16)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "グラフ基準線"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 137)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(127, 16)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "グラフバー色２"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 107)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(127, 16)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "グラフバー色１"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 16)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "グラフ背景色"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 16)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "フォーム背景色"
        '
        'BtnExit
        '
        Me.BtnExit.BackColor = System.Drawing.Color.Blue
        Me.BtnExit.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnExit.ForeColor = System.Drawing.Color.White
        Me.BtnExit.Location = New System.Drawing.Point(98, 348)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(112, 40)
        Me.BtnExit.TabIndex = 31
        Me.BtnExit.Text = "戻る"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'FrmGlaphSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(308, 395)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label7)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmGlaphSetting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "グラフ設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblColoer6 As System.Windows.Forms.Label
    Friend WithEvents lblColoer5 As System.Windows.Forms.Label
    Friend WithEvents lblColoer4 As System.Windows.Forms.Label
    Friend WithEvents lblColoer3 As System.Windows.Forms.Label
    Friend WithEvents lblColoer2 As System.Windows.Forms.Label
    Friend WithEvents lblColoer1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents rbLine As System.Windows.Forms.RadioButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbBar As System.Windows.Forms.RadioButton
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents lblColoer7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
