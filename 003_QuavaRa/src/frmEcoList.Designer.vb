<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEcoList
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
        Me.components = New System.ComponentModel.Container
        Me.BtnDateSelect = New System.Windows.Forms.Button
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.tmrOneTime = New System.Windows.Forms.Timer(Me.components)
        Me.btnEnd = New System.Windows.Forms.Button
        Me.txtBlinkMsg = New System.Windows.Forms.TextBox
        Me.tmrBlink = New System.Windows.Forms.Timer(Me.components)
        Me.btnFormer = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnDateSelect
        '
        Me.BtnDateSelect.BackColor = System.Drawing.Color.Green
        Me.BtnDateSelect.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnDateSelect.ForeColor = System.Drawing.Color.White
        Me.BtnDateSelect.Location = New System.Drawing.Point(377, 4)
        Me.BtnDateSelect.Name = "BtnDateSelect"
        Me.BtnDateSelect.Size = New System.Drawing.Size(82, 28)
        Me.BtnDateSelect.TabIndex = 2
        Me.BtnDateSelect.Text = "選択"
        Me.BtnDateSelect.UseVisualStyleBackColor = False
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(244, 9)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(116, 19)
        Me.DateTimePicker1.TabIndex = 1
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(1, 37)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.Size = New System.Drawing.Size(658, 563)
        Me.DataGridView1.TabIndex = 4
        '
        'ComboBox1
        '
        Me.ComboBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(1, 9)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(240, 21)
        Me.ComboBox1.TabIndex = 0
        '
        'tmrOneTime
        '
        '
        'btnEnd
        '
        Me.btnEnd.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnEnd.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnEnd.ForeColor = System.Drawing.Color.White
        Me.btnEnd.Location = New System.Drawing.Point(579, 4)
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.Size = New System.Drawing.Size(77, 29)
        Me.btnEnd.TabIndex = 3
        Me.btnEnd.Text = "戻る"
        Me.btnEnd.UseVisualStyleBackColor = False
        '
        'txtBlinkMsg
        '
        Me.txtBlinkMsg.BackColor = System.Drawing.Color.Yellow
        Me.txtBlinkMsg.Location = New System.Drawing.Point(92, 245)
        Me.txtBlinkMsg.Name = "txtBlinkMsg"
        Me.txtBlinkMsg.Size = New System.Drawing.Size(444, 19)
        Me.txtBlinkMsg.TabIndex = 5
        Me.txtBlinkMsg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtBlinkMsg.Visible = False
        '
        'tmrBlink
        '
        '
        'btnFormer
        '
        Me.btnFormer.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnFormer.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnFormer.ForeColor = System.Drawing.Color.White
        Me.btnFormer.Location = New System.Drawing.Point(468, 4)
        Me.btnFormer.Name = "btnFormer"
        Me.btnFormer.Size = New System.Drawing.Size(42, 29)
        Me.btnFormer.TabIndex = 6
        Me.btnFormer.Text = "＜"
        Me.btnFormer.UseVisualStyleBackColor = False
        '
        'btnNext
        '
        Me.btnNext.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnNext.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnNext.ForeColor = System.Drawing.Color.White
        Me.btnNext.Location = New System.Drawing.Point(508, 4)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(42, 29)
        Me.btnNext.TabIndex = 7
        Me.btnNext.Text = "＞"
        Me.btnNext.UseVisualStyleBackColor = False
        '
        'frmEcoList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Olive
        Me.ClientSize = New System.Drawing.Size(660, 612)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnFormer)
        Me.Controls.Add(Me.txtBlinkMsg)
        Me.Controls.Add(Me.btnEnd)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.BtnDateSelect)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Name = "frmEcoList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "trmEcoList"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnDateSelect As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents tmrOneTime As System.Windows.Forms.Timer
    Friend WithEvents btnEnd As System.Windows.Forms.Button
    Friend WithEvents txtBlinkMsg As System.Windows.Forms.TextBox
    Friend WithEvents tmrBlink As System.Windows.Forms.Timer
    Friend WithEvents btnFormer As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button


End Class
