<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDmdCont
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
        Me.CmdSubmit = New System.Windows.Forms.Button()
        Me.txtDmdCont = New System.Windows.Forms.TextBox()
        Me.lstClient = New System.Windows.Forms.ListBox()
        Me.CmdDelete = New System.Windows.Forms.Button()
        Me.txtClientNo = New System.Windows.Forms.TextBox()
        Me.lblGno = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CmdExit = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'CmdSubmit
        '
        Me.CmdSubmit.BackColor = System.Drawing.Color.Red
        Me.CmdSubmit.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdSubmit.ForeColor = System.Drawing.Color.White
        Me.CmdSubmit.Location = New System.Drawing.Point(339, 91)
        Me.CmdSubmit.Name = "CmdSubmit"
        Me.CmdSubmit.Size = New System.Drawing.Size(134, 43)
        Me.CmdSubmit.TabIndex = 0
        Me.CmdSubmit.Text = "登録"
        Me.CmdSubmit.UseVisualStyleBackColor = False
        '
        'txtDmdCont
        '
        Me.txtDmdCont.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDmdCont.Location = New System.Drawing.Point(185, 34)
        Me.txtDmdCont.MaxLength = 64
        Me.txtDmdCont.Name = "txtDmdCont"
        Me.txtDmdCont.Size = New System.Drawing.Size(240, 28)
        Me.txtDmdCont.TabIndex = 1
        Me.txtDmdCont.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lstClient
        '
        Me.lstClient.FormattingEnabled = True
        Me.lstClient.ItemHeight = 12
        Me.lstClient.Location = New System.Drawing.Point(12, 317)
        Me.lstClient.Name = "lstClient"
        Me.lstClient.Size = New System.Drawing.Size(317, 244)
        Me.lstClient.TabIndex = 2
        '
        'CmdDelete
        '
        Me.CmdDelete.Location = New System.Drawing.Point(254, 288)
        Me.CmdDelete.Name = "CmdDelete"
        Me.CmdDelete.Size = New System.Drawing.Size(75, 19)
        Me.CmdDelete.TabIndex = 3
        Me.CmdDelete.Text = "削除"
        Me.CmdDelete.UseVisualStyleBackColor = True
        '
        'txtClientNo
        '
        Me.txtClientNo.Location = New System.Drawing.Point(76, 292)
        Me.txtClientNo.Name = "txtClientNo"
        Me.txtClientNo.Size = New System.Drawing.Size(172, 19)
        Me.txtClientNo.TabIndex = 4
        '
        'lblGno
        '
        Me.lblGno.AutoSize = True
        Me.lblGno.Location = New System.Drawing.Point(13, 295)
        Me.lblGno.Name = "lblGno"
        Me.lblGno.Size = New System.Drawing.Size(43, 12)
        Me.lblGno.TabIndex = 6
        Me.lblGno.Text = "客先No"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 24)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "契約デマンド"
        '
        'CmdExit
        '
        Me.CmdExit.BackColor = System.Drawing.Color.Blue
        Me.CmdExit.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdExit.ForeColor = System.Drawing.Color.White
        Me.CmdExit.Location = New System.Drawing.Point(177, 91)
        Me.CmdExit.Name = "CmdExit"
        Me.CmdExit.Size = New System.Drawing.Size(110, 43)
        Me.CmdExit.TabIndex = 8
        Me.CmdExit.Text = "戻る"
        Me.CmdExit.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(437, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 24)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "kw"
        '
        'FrmDmdCont
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(492, 146)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CmdExit)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblGno)
        Me.Controls.Add(Me.txtClientNo)
        Me.Controls.Add(Me.CmdDelete)
        Me.Controls.Add(Me.lstClient)
        Me.Controls.Add(Me.txtDmdCont)
        Me.Controls.Add(Me.CmdSubmit)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmDmdCont"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "契約デマンド設定"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CmdSubmit As System.Windows.Forms.Button
    Friend WithEvents txtDmdCont As System.Windows.Forms.TextBox
    Friend WithEvents lstClient As System.Windows.Forms.ListBox
    Friend WithEvents CmdDelete As System.Windows.Forms.Button
    Friend WithEvents txtClientNo As System.Windows.Forms.TextBox
    Friend WithEvents lblGno As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmdExit As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
