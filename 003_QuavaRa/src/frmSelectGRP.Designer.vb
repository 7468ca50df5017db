<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSelectGRP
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
        Me.btnLocation01 = New System.Windows.Forms.Button()
        Me.btnLocation02 = New System.Windows.Forms.Button()
        Me.btnLocation03 = New System.Windows.Forms.Button()
        Me.btnLocation04 = New System.Windows.Forms.Button()
        Me.btnLocation05 = New System.Windows.Forms.Button()
        Me.btnLocation06 = New System.Windows.Forms.Button()
        Me.btnLocation07 = New System.Windows.Forms.Button()
        Me.btnLocation08 = New System.Windows.Forms.Button()
        Me.btnLocation09 = New System.Windows.Forms.Button()
        Me.btnLocation10 = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLblMsg = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnLocation01
        '
        Me.btnLocation01.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnLocation01.Location = New System.Drawing.Point(9, 17)
        Me.btnLocation01.Name = "btnLocation01"
        Me.btnLocation01.Size = New System.Drawing.Size(444, 50)
        Me.btnLocation01.TabIndex = 0
        Me.btnLocation01.Text = "ロケーション０００００００００１"
        Me.btnLocation01.UseVisualStyleBackColor = True
        '
        'btnLocation02
        '
        Me.btnLocation02.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnLocation02.Location = New System.Drawing.Point(10, 71)
        Me.btnLocation02.Name = "btnLocation02"
        Me.btnLocation02.Size = New System.Drawing.Size(444, 50)
        Me.btnLocation02.TabIndex = 1
        Me.btnLocation02.Text = "ロケーション０００００００００２"
        Me.btnLocation02.UseVisualStyleBackColor = True
        '
        'btnLocation03
        '
        Me.btnLocation03.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnLocation03.Location = New System.Drawing.Point(10, 126)
        Me.btnLocation03.Name = "btnLocation03"
        Me.btnLocation03.Size = New System.Drawing.Size(444, 50)
        Me.btnLocation03.TabIndex = 2
        Me.btnLocation03.Text = "ロケーション０００００００００３"
        Me.btnLocation03.UseVisualStyleBackColor = True
        '
        'btnLocation04
        '
        Me.btnLocation04.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnLocation04.Location = New System.Drawing.Point(10, 182)
        Me.btnLocation04.Name = "btnLocation04"
        Me.btnLocation04.Size = New System.Drawing.Size(444, 50)
        Me.btnLocation04.TabIndex = 3
        Me.btnLocation04.Text = "ロケーション０００００００００４"
        Me.btnLocation04.UseVisualStyleBackColor = True
        '
        'btnLocation05
        '
        Me.btnLocation05.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnLocation05.Location = New System.Drawing.Point(10, 238)
        Me.btnLocation05.Name = "btnLocation05"
        Me.btnLocation05.Size = New System.Drawing.Size(444, 50)
        Me.btnLocation05.TabIndex = 4
        Me.btnLocation05.Text = "ロケーション０００００００００５"
        Me.btnLocation05.UseVisualStyleBackColor = True
        '
        'btnLocation06
        '
        Me.btnLocation06.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnLocation06.Location = New System.Drawing.Point(10, 292)
        Me.btnLocation06.Name = "btnLocation06"
        Me.btnLocation06.Size = New System.Drawing.Size(444, 50)
        Me.btnLocation06.TabIndex = 5
        Me.btnLocation06.Text = "ロケーション０００００００００６"
        Me.btnLocation06.UseVisualStyleBackColor = True
        '
        'btnLocation07
        '
        Me.btnLocation07.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnLocation07.Location = New System.Drawing.Point(10, 346)
        Me.btnLocation07.Name = "btnLocation07"
        Me.btnLocation07.Size = New System.Drawing.Size(444, 50)
        Me.btnLocation07.TabIndex = 6
        Me.btnLocation07.Text = "ロケーション０００００００００７"
        Me.btnLocation07.UseVisualStyleBackColor = True
        '
        'btnLocation08
        '
        Me.btnLocation08.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnLocation08.Location = New System.Drawing.Point(10, 400)
        Me.btnLocation08.Name = "btnLocation08"
        Me.btnLocation08.Size = New System.Drawing.Size(444, 50)
        Me.btnLocation08.TabIndex = 7
        Me.btnLocation08.Text = "ロケーション０００００００００８"
        Me.btnLocation08.UseVisualStyleBackColor = True
        '
        'btnLocation09
        '
        Me.btnLocation09.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnLocation09.Location = New System.Drawing.Point(10, 455)
        Me.btnLocation09.Name = "btnLocation09"
        Me.btnLocation09.Size = New System.Drawing.Size(444, 50)
        Me.btnLocation09.TabIndex = 8
        Me.btnLocation09.Text = "ロケーション０００００００００９"
        Me.btnLocation09.UseVisualStyleBackColor = True
        '
        'btnLocation10
        '
        Me.btnLocation10.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnLocation10.Location = New System.Drawing.Point(10, 509)
        Me.btnLocation10.Name = "btnLocation10"
        Me.btnLocation10.Size = New System.Drawing.Size(444, 50)
        Me.btnLocation10.TabIndex = 9
        Me.btnLocation10.Text = "ロケーション００００００００１０"
        Me.btnLocation10.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLblMsg})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 575)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(464, 22)
        Me.StatusStrip1.TabIndex = 41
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
        'FrmSelectGRP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(464, 597)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnLocation10)
        Me.Controls.Add(Me.btnLocation09)
        Me.Controls.Add(Me.btnLocation08)
        Me.Controls.Add(Me.btnLocation07)
        Me.Controls.Add(Me.btnLocation06)
        Me.Controls.Add(Me.btnLocation05)
        Me.Controls.Add(Me.btnLocation04)
        Me.Controls.Add(Me.btnLocation03)
        Me.Controls.Add(Me.btnLocation02)
        Me.Controls.Add(Me.btnLocation01)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSelectGRP"
        Me.Text = "ロケーション選択"
        Me.TopMost = True
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnLocation01 As Button
    Friend WithEvents btnLocation02 As Button
    Friend WithEvents btnLocation03 As Button
    Friend WithEvents btnLocation04 As Button
    Friend WithEvents btnLocation05 As Button
    Friend WithEvents btnLocation06 As Button
    Friend WithEvents btnLocation07 As Button
    Friend WithEvents btnLocation08 As Button
    Friend WithEvents btnLocation09 As Button
    Friend WithEvents btnLocation10 As Button
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripStatusLblMsg As ToolStripStatusLabel
End Class
