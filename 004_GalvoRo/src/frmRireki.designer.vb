<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmRireki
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.btnClrDMDRireki = New System.Windows.Forms.Button()
        Me.btnGetDMDRireki = New System.Windows.Forms.Button()
        Me.txtBlinkMSG = New System.Windows.Forms.TextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ALARMNO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ALDATE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ALTIME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ALARM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLblMsg = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tmrOneTime = New System.Windows.Forms.Timer(Me.components)
        Me.tmrBlink = New System.Windows.Forms.Timer(Me.components)
        Me.btnDisp = New System.Windows.Forms.Button()
        Me.cmbPAGE = New System.Windows.Forms.ComboBox()
        Me.tmrWaitTimeOut = New System.Windows.Forms.Timer(Me.components)
        Me.pnlMain.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.btnClrDMDRireki)
        Me.pnlMain.Controls.Add(Me.btnGetDMDRireki)
        Me.pnlMain.Controls.Add(Me.txtBlinkMSG)
        Me.pnlMain.Controls.Add(Me.DataGridView1)
        Me.pnlMain.Location = New System.Drawing.Point(4, 3)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(491, 510)
        Me.pnlMain.TabIndex = 10
        '
        'btnClrDMDRireki
        '
        Me.btnClrDMDRireki.BackColor = System.Drawing.Color.Red
        Me.btnClrDMDRireki.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnClrDMDRireki.ForeColor = System.Drawing.Color.White
        Me.btnClrDMDRireki.Location = New System.Drawing.Point(246, 0)
        Me.btnClrDMDRireki.Name = "btnClrDMDRireki"
        Me.btnClrDMDRireki.Size = New System.Drawing.Size(243, 37)
        Me.btnClrDMDRireki.TabIndex = 4
        Me.btnClrDMDRireki.Text = "履歴削除"
        Me.btnClrDMDRireki.UseVisualStyleBackColor = False
        '
        'btnGetDMDRireki
        '
        Me.btnGetDMDRireki.BackColor = System.Drawing.Color.Green
        Me.btnGetDMDRireki.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnGetDMDRireki.ForeColor = System.Drawing.Color.White
        Me.btnGetDMDRireki.Location = New System.Drawing.Point(1, 0)
        Me.btnGetDMDRireki.Name = "btnGetDMDRireki"
        Me.btnGetDMDRireki.Size = New System.Drawing.Size(243, 37)
        Me.btnGetDMDRireki.TabIndex = 3
        Me.btnGetDMDRireki.Text = "履歴取得"
        Me.btnGetDMDRireki.UseVisualStyleBackColor = False
        '
        'txtBlinkMSG
        '
        Me.txtBlinkMSG.BackColor = System.Drawing.Color.Yellow
        Me.txtBlinkMSG.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBlinkMSG.Location = New System.Drawing.Point(66, 245)
        Me.txtBlinkMSG.Name = "txtBlinkMSG"
        Me.txtBlinkMSG.ReadOnly = True
        Me.txtBlinkMSG.Size = New System.Drawing.Size(359, 20)
        Me.txtBlinkMSG.TabIndex = 10
        Me.txtBlinkMSG.TabStop = False
        Me.txtBlinkMSG.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtBlinkMSG.Visible = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ALARMNO, Me.ALDATE, Me.ALTIME, Me.ALARM})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DataGridView1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.DataGridView1.Location = New System.Drawing.Point(3, 38)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.Size = New System.Drawing.Size(484, 464)
        Me.DataGridView1.TabIndex = 10
        Me.DataGridView1.TabStop = False
        '
        'ALARMNO
        '
        Me.ALARMNO.HeaderText = "通し#"
        Me.ALARMNO.Name = "ALARMNO"
        Me.ALARMNO.ReadOnly = True
        Me.ALARMNO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ALARMNO.Width = 60
        '
        'ALDATE
        '
        Me.ALDATE.HeaderText = "年月日"
        Me.ALDATE.Name = "ALDATE"
        Me.ALDATE.ReadOnly = True
        Me.ALDATE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ALDATE.Width = 120
        '
        'ALTIME
        '
        Me.ALTIME.HeaderText = "発生時刻"
        Me.ALTIME.Name = "ALTIME"
        Me.ALTIME.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ALTIME.Width = 90
        '
        'ALARM
        '
        Me.ALARM.HeaderText = "発生状態"
        Me.ALARM.Name = "ALARM"
        Me.ALARM.ReadOnly = True
        Me.ALARM.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ALARM.Width = 192
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Navy
        Me.btnCancel.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(404, 512)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(94, 37)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "戻る"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLblMsg})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 552)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(499, 22)
        Me.StatusStrip1.TabIndex = 42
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
        'btnDisp
        '
        Me.btnDisp.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnDisp.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDisp.ForeColor = System.Drawing.Color.White
        Me.btnDisp.Location = New System.Drawing.Point(5, 512)
        Me.btnDisp.Name = "btnDisp"
        Me.btnDisp.Size = New System.Drawing.Size(147, 37)
        Me.btnDisp.TabIndex = 2
        Me.btnDisp.Text = "ﾌｧｲﾙ表示"
        Me.btnDisp.UseVisualStyleBackColor = False
        '
        'cmbPAGE
        '
        Me.cmbPAGE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPAGE.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbPAGE.FormattingEnabled = True
        Me.cmbPAGE.Location = New System.Drawing.Point(179, 512)
        Me.cmbPAGE.Name = "cmbPAGE"
        Me.cmbPAGE.Size = New System.Drawing.Size(187, 35)
        Me.cmbPAGE.TabIndex = 1
        '
        'FrmRireki
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(499, 574)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmbPAGE)
        Me.Controls.Add(Me.btnDisp)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "FrmRireki"
        Me.Text = "デマンド履歴"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLblMsg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txtBlinkMSG As System.Windows.Forms.TextBox
    Friend WithEvents tmrOneTime As System.Windows.Forms.Timer
    Friend WithEvents tmrBlink As System.Windows.Forms.Timer
    Friend WithEvents btnClrDMDRireki As System.Windows.Forms.Button
    Friend WithEvents btnGetDMDRireki As System.Windows.Forms.Button
    Friend WithEvents btnDisp As System.Windows.Forms.Button
    Friend WithEvents cmbPAGE As System.Windows.Forms.ComboBox
    Friend WithEvents tmrWaitTimeOut As System.Windows.Forms.Timer
    Friend WithEvents ALARMNO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ALDATE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ALTIME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ALARM As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
