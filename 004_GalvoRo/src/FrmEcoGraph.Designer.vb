<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEcoGraph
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
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.pnlControl = New System.Windows.Forms.Panel()
        Me.btnSaveGraphPicture = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnFormer = New System.Windows.Forms.Button()
        Me.BtnDateSelect = New System.Windows.Forms.Button()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.txtBlinkMessage = New System.Windows.Forms.TextBox()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tmrOneTime = New System.Windows.Forms.Timer(Me.components)
        Me.tmrBlink = New System.Windows.Forms.Timer(Me.components)
        Me.pnlControl.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlControl
        '
        Me.pnlControl.BackColor = System.Drawing.Color.Maroon
        Me.pnlControl.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlControl.Controls.Add(Me.btnSaveGraphPicture)
        Me.pnlControl.Controls.Add(Me.btnNext)
        Me.pnlControl.Controls.Add(Me.btnFormer)
        Me.pnlControl.Controls.Add(Me.BtnDateSelect)
        Me.pnlControl.Controls.Add(Me.DateTimePicker1)
        Me.pnlControl.Controls.Add(Me.btnCancel)
        Me.pnlControl.Location = New System.Drawing.Point(4, 4)
        Me.pnlControl.Name = "pnlControl"
        Me.pnlControl.Size = New System.Drawing.Size(925, 37)
        Me.pnlControl.TabIndex = 0
        '
        'btnSaveGraphPicture
        '
        Me.btnSaveGraphPicture.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveGraphPicture.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSaveGraphPicture.ForeColor = System.Drawing.Color.White
        Me.btnSaveGraphPicture.Location = New System.Drawing.Point(649, 2)
        Me.btnSaveGraphPicture.Name = "btnSaveGraphPicture"
        Me.btnSaveGraphPicture.Size = New System.Drawing.Size(156, 28)
        Me.btnSaveGraphPicture.TabIndex = 17
        Me.btnSaveGraphPicture.Text = "グラフ画像保存"
        Me.btnSaveGraphPicture.UseVisualStyleBackColor = False
        '
        'btnNext
        '
        Me.btnNext.BackColor = System.Drawing.Color.Blue
        Me.btnNext.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnNext.ForeColor = System.Drawing.Color.White
        Me.btnNext.Location = New System.Drawing.Point(311, 2)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(57, 27)
        Me.btnNext.TabIndex = 16
        Me.btnNext.Text = "次>"
        Me.btnNext.UseVisualStyleBackColor = False
        '
        'btnFormer
        '
        Me.btnFormer.BackColor = System.Drawing.Color.Blue
        Me.btnFormer.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnFormer.ForeColor = System.Drawing.Color.White
        Me.btnFormer.Location = New System.Drawing.Point(254, 2)
        Me.btnFormer.Name = "btnFormer"
        Me.btnFormer.Size = New System.Drawing.Size(57, 27)
        Me.btnFormer.TabIndex = 15
        Me.btnFormer.Text = "<前"
        Me.btnFormer.UseVisualStyleBackColor = False
        '
        'BtnDateSelect
        '
        Me.BtnDateSelect.BackColor = System.Drawing.Color.Red
        Me.BtnDateSelect.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnDateSelect.ForeColor = System.Drawing.Color.White
        Me.BtnDateSelect.Location = New System.Drawing.Point(139, 3)
        Me.BtnDateSelect.Name = "BtnDateSelect"
        Me.BtnDateSelect.Size = New System.Drawing.Size(86, 27)
        Me.BtnDateSelect.TabIndex = 14
        Me.BtnDateSelect.Text = "選択"
        Me.BtnDateSelect.UseVisualStyleBackColor = False
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CalendarFont = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DateTimePicker1.Location = New System.Drawing.Point(9, 6)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(131, 19)
        Me.DateTimePicker1.TabIndex = 13
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Navy
        Me.btnCancel.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(814, -1)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(97, 34)
        Me.btnCancel.TabIndex = 12
        Me.btnCancel.Text = "戻る"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'pnlMain
        '
        Me.pnlMain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlMain.Controls.Add(Me.txtBlinkMessage)
        Me.pnlMain.Controls.Add(Me.Chart1)
        Me.pnlMain.Location = New System.Drawing.Point(5, 41)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(924, 570)
        Me.pnlMain.TabIndex = 1
        '
        'txtBlinkMessage
        '
        Me.txtBlinkMessage.BackColor = System.Drawing.Color.Yellow
        Me.txtBlinkMessage.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBlinkMessage.Location = New System.Drawing.Point(210, 272)
        Me.txtBlinkMessage.Name = "txtBlinkMessage"
        Me.txtBlinkMessage.Size = New System.Drawing.Size(501, 23)
        Me.txtBlinkMessage.TabIndex = 3
        Me.txtBlinkMessage.Text = "処理中です、しばらくお待ちください。"
        Me.txtBlinkMessage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtBlinkMessage.Visible = False
        '
        'Chart1
        '
        ChartArea1.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Legend1.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend1)
        Me.Chart1.Location = New System.Drawing.Point(6, 3)
        Me.Chart1.Name = "Chart1"
        Series1.ChartArea = "ChartArea1"
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.Chart1.Series.Add(Series1)
        Me.Chart1.Size = New System.Drawing.Size(909, 558)
        Me.Chart1.TabIndex = 0
        Me.Chart1.Text = "Chart1"
        '
        'tmrOneTime
        '
        '
        'tmrBlink
        '
        '
        'FrmEcoGraph
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(932, 621)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlControl)
        Me.Name = "FrmEcoGraph"
        Me.Text = "グラフ表示"
        Me.pnlControl.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlControl As System.Windows.Forms.Panel
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnFormer As System.Windows.Forms.Button
    Friend WithEvents BtnDateSelect As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents tmrOneTime As System.Windows.Forms.Timer
    Friend WithEvents tmrBlink As System.Windows.Forms.Timer
    Friend WithEvents txtBlinkMessage As System.Windows.Forms.TextBox
    Friend WithEvents btnSaveGraphPicture As System.Windows.Forms.Button
End Class
