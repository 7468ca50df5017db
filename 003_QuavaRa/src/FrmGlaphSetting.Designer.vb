Option Compare Text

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
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.lblColoer7 = New System.Windows.Forms.Label()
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
        Me.Button7 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label7
        '
        Me.Label7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(19, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(290, 35)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "グラフ設定"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Button8)
        Me.GroupBox1.Controls.Add(Me.lblColoer7)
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
        Me.GroupBox1.Location = New System.Drawing.Point(19, 49)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(290, 241)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(6, 46)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(127, 16)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "フォーム文字色"
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(189, 41)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(44, 26)
        Me.Button8.TabIndex = 26
        Me.Button8.Text = "設定"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'lblColoer7
        '
        Me.lblColoer7.AutoSize = True
        Me.lblColoer7.BackColor = System.Drawing.Color.White
        Me.lblColoer7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblColoer7.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblColoer7.Location = New System.Drawing.Point(139, 46)
        Me.lblColoer7.Name = "lblColoer7"
        Me.lblColoer7.Size = New System.Drawing.Size(44, 18)
        Me.lblColoer7.TabIndex = 25
        Me.lblColoer7.Text = "　　"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(189, 203)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(44, 26)
        Me.Button6.TabIndex = 6
        Me.Button6.Text = "設定"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(189, 171)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(44, 26)
        Me.Button5.TabIndex = 5
        Me.Button5.Text = "設定"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(189, 139)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(44, 26)
        Me.Button4.TabIndex = 4
        Me.Button4.Text = "設定"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(189, 107)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(44, 26)
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "設定"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(189, 75)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(44, 26)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "設定"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(189, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(44, 26)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "設定"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'lblColoer6
        '
        Me.lblColoer6.AutoSize = True
        Me.lblColoer6.BackColor = System.Drawing.Color.White
        Me.lblColoer6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblColoer6.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblColoer6.Location = New System.Drawing.Point(139, 206)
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
        Me.lblColoer5.Location = New System.Drawing.Point(139, 174)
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
        Me.lblColoer4.Location = New System.Drawing.Point(139, 142)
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
        Me.lblColoer3.Location = New System.Drawing.Point(139, 110)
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
        Me.lblColoer2.Location = New System.Drawing.Point(139, 78)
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
        Me.lblColoer1.Location = New System.Drawing.Point(139, 14)
        Me.lblColoer1.Name = "lblColoer1"
        Me.lblColoer1.Size = New System.Drawing.Size(44, 18)
        Me.lblColoer1.TabIndex = 19
        Me.lblColoer1.Text = "　　"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 206)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(110, 16)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "グラフ文字色"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 174)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 16)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "グラフ基準線"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 142)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(127, 16)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "グラフバー色２"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 110)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(127, 16)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "グラフバー色１"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 16)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "グラフ背景色"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 16)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "フォーム背景色"
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.Blue
        Me.Button7.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button7.ForeColor = System.Drawing.Color.White
        Me.Button7.Location = New System.Drawing.Point(108, 296)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(111, 42)
        Me.Button7.TabIndex = 0
        Me.Button7.Text = "戻る"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'FrmGlaphSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(329, 345)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label7)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmGlaphSetting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "グラフ設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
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
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents lblColoer7 As System.Windows.Forms.Label
End Class
