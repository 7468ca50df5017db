<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMasChannel
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtChName = New System.Windows.Forms.TextBox()
        Me.LstCh = New System.Windows.Forms.ListBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtChNo = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.BtnInitExit = New System.Windows.Forms.Button()
        Me.BtnRegExit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button1.Location = New System.Drawing.Point(319, 5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 24)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "登録"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtChName
        '
        Me.txtChName.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtChName.Location = New System.Drawing.Point(127, 32)
        Me.txtChName.Name = "txtChName"
        Me.txtChName.Size = New System.Drawing.Size(189, 22)
        Me.txtChName.TabIndex = 2
        '
        'LstCh
        '
        Me.LstCh.FormattingEnabled = True
        Me.LstCh.ItemHeight = 12
        Me.LstCh.Location = New System.Drawing.Point(12, 59)
        Me.LstCh.Name = "LstCh"
        Me.LstCh.Size = New System.Drawing.Size(382, 292)
        Me.LstCh.TabIndex = 3
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button2.Location = New System.Drawing.Point(319, 30)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 24)
        Me.Button2.TabIndex = 5
        Me.Button2.Text = "削除"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "チャンネル番号"
        '
        'txtChNo
        '
        Me.txtChNo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtChNo.Location = New System.Drawing.Point(127, 6)
        Me.txtChNo.Name = "txtChNo"
        Me.txtChNo.Size = New System.Drawing.Size(189, 22)
        Me.txtChNo.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 37)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(97, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "チャンネル名"
        '
        'BtnInitExit
        '
        Me.BtnInitExit.BackColor = System.Drawing.Color.Blue
        Me.BtnInitExit.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnInitExit.ForeColor = System.Drawing.Color.White
        Me.BtnInitExit.Location = New System.Drawing.Point(12, 356)
        Me.BtnInitExit.Name = "BtnInitExit"
        Me.BtnInitExit.Size = New System.Drawing.Size(109, 40)
        Me.BtnInitExit.TabIndex = 0
        Me.BtnInitExit.Text = "戻る"
        Me.BtnInitExit.UseVisualStyleBackColor = False
        '
        'BtnRegExit
        '
        Me.BtnRegExit.BackColor = System.Drawing.Color.Red
        Me.BtnRegExit.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnRegExit.ForeColor = System.Drawing.Color.White
        Me.BtnRegExit.Location = New System.Drawing.Point(271, 356)
        Me.BtnRegExit.Name = "BtnRegExit"
        Me.BtnRegExit.Size = New System.Drawing.Size(122, 40)
        Me.BtnRegExit.TabIndex = 15
        Me.BtnRegExit.Text = "登録"
        Me.BtnRegExit.UseVisualStyleBackColor = False
        '
        'FrmMasChannel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(407, 398)
        Me.Controls.Add(Me.BtnRegExit)
        Me.Controls.Add(Me.BtnInitExit)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtChNo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.LstCh)
        Me.Controls.Add(Me.txtChName)
        Me.Controls.Add(Me.Button1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmMasChannel"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "チャンネルマスタ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtChName As System.Windows.Forms.TextBox
    Friend WithEvents LstCh As ListBox
    Friend WithEvents Button2 As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents txtChNo As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents BtnInitExit As Button
    Friend WithEvents BtnRegExit As Button
End Class
