<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDispBaseInfSet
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
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.txt3DPointDepth = New System.Windows.Forms.TextBox()
        Me.txt3DPointGapDepth = New System.Windows.Forms.TextBox()
        Me.txt3DRotation = New System.Windows.Forms.TextBox()
        Me.txt3DInclination = New System.Windows.Forms.TextBox()
        Me.cmbPointValDisp = New System.Windows.Forms.ComboBox()
        Me.cmbPointBorder = New System.Windows.Forms.ComboBox()
        Me.txtPointWidth = New System.Windows.Forms.TextBox()
        Me.cmbBarStyle = New System.Windows.Forms.ComboBox()
        Me.lbl10 = New System.Windows.Forms.Label()
        Me.lbl09 = New System.Windows.Forms.Label()
        Me.lbl08 = New System.Windows.Forms.Label()
        Me.lbl07 = New System.Windows.Forms.Label()
        Me.lbl06 = New System.Windows.Forms.Label()
        Me.lbl05 = New System.Windows.Forms.Label()
        Me.lbl04 = New System.Windows.Forms.Label()
        Me.lbl03 = New System.Windows.Forms.Label()
        Me.lbl02 = New System.Windows.Forms.Label()
        Me.cmb2D3D = New System.Windows.Forms.ComboBox()
        Me.lbl11 = New System.Windows.Forms.Label()
        Me.cmbDMDGraph1Scale = New System.Windows.Forms.ComboBox()
        Me.lbl01 = New System.Windows.Forms.Label()
        Me.btnSetDefault = New System.Windows.Forms.Button()
        Me.pnlMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Navy
        Me.btnCancel.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(0, 458)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(120, 35)
        Me.btnCancel.TabIndex = 11
        Me.btnCancel.Text = "戻る"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.Red
        Me.btnOK.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.White
        Me.btnOK.Location = New System.Drawing.Point(375, 458)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(118, 35)
        Me.btnOK.TabIndex = 10
        Me.btnOK.Text = "登録"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'pnlMain
        '
        Me.pnlMain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlMain.Controls.Add(Me.txt3DPointDepth)
        Me.pnlMain.Controls.Add(Me.txt3DPointGapDepth)
        Me.pnlMain.Controls.Add(Me.txt3DRotation)
        Me.pnlMain.Controls.Add(Me.txt3DInclination)
        Me.pnlMain.Controls.Add(Me.cmbPointValDisp)
        Me.pnlMain.Controls.Add(Me.cmbPointBorder)
        Me.pnlMain.Controls.Add(Me.txtPointWidth)
        Me.pnlMain.Controls.Add(Me.cmbBarStyle)
        Me.pnlMain.Controls.Add(Me.lbl10)
        Me.pnlMain.Controls.Add(Me.lbl09)
        Me.pnlMain.Controls.Add(Me.lbl08)
        Me.pnlMain.Controls.Add(Me.lbl07)
        Me.pnlMain.Controls.Add(Me.lbl06)
        Me.pnlMain.Controls.Add(Me.lbl05)
        Me.pnlMain.Controls.Add(Me.lbl04)
        Me.pnlMain.Controls.Add(Me.lbl03)
        Me.pnlMain.Controls.Add(Me.lbl02)
        Me.pnlMain.Controls.Add(Me.cmb2D3D)
        Me.pnlMain.Controls.Add(Me.lbl11)
        Me.pnlMain.Controls.Add(Me.cmbDMDGraph1Scale)
        Me.pnlMain.Controls.Add(Me.lbl01)
        Me.pnlMain.Location = New System.Drawing.Point(1, 2)
        Me.pnlMain.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(492, 456)
        Me.pnlMain.TabIndex = 10
        '
        'txt3DPointDepth
        '
        Me.txt3DPointDepth.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt3DPointDepth.Location = New System.Drawing.Point(295, 400)
        Me.txt3DPointDepth.Name = "txt3DPointDepth"
        Me.txt3DPointDepth.Size = New System.Drawing.Size(86, 34)
        Me.txt3DPointDepth.TabIndex = 9
        Me.txt3DPointDepth.Text = "999"
        Me.txt3DPointDepth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt3DPointGapDepth
        '
        Me.txt3DPointGapDepth.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt3DPointGapDepth.Location = New System.Drawing.Point(295, 360)
        Me.txt3DPointGapDepth.Name = "txt3DPointGapDepth"
        Me.txt3DPointGapDepth.Size = New System.Drawing.Size(86, 34)
        Me.txt3DPointGapDepth.TabIndex = 8
        Me.txt3DPointGapDepth.Text = "999"
        Me.txt3DPointGapDepth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt3DRotation
        '
        Me.txt3DRotation.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt3DRotation.Location = New System.Drawing.Point(295, 320)
        Me.txt3DRotation.Name = "txt3DRotation"
        Me.txt3DRotation.Size = New System.Drawing.Size(86, 34)
        Me.txt3DRotation.TabIndex = 7
        Me.txt3DRotation.Text = "999"
        Me.txt3DRotation.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt3DInclination
        '
        Me.txt3DInclination.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt3DInclination.Location = New System.Drawing.Point(295, 280)
        Me.txt3DInclination.Name = "txt3DInclination"
        Me.txt3DInclination.Size = New System.Drawing.Size(86, 34)
        Me.txt3DInclination.TabIndex = 6
        Me.txt3DInclination.Text = "999"
        Me.txt3DInclination.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbPointValDisp
        '
        Me.cmbPointValDisp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPointValDisp.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbPointValDisp.FormattingEnabled = True
        Me.cmbPointValDisp.Location = New System.Drawing.Point(295, 240)
        Me.cmbPointValDisp.Name = "cmbPointValDisp"
        Me.cmbPointValDisp.Size = New System.Drawing.Size(136, 35)
        Me.cmbPointValDisp.TabIndex = 5
        '
        'cmbPointBorder
        '
        Me.cmbPointBorder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPointBorder.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbPointBorder.FormattingEnabled = True
        Me.cmbPointBorder.Location = New System.Drawing.Point(295, 200)
        Me.cmbPointBorder.Name = "cmbPointBorder"
        Me.cmbPointBorder.Size = New System.Drawing.Size(136, 35)
        Me.cmbPointBorder.TabIndex = 4
        '
        'txtPointWidth
        '
        Me.txtPointWidth.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPointWidth.Location = New System.Drawing.Point(295, 160)
        Me.txtPointWidth.Name = "txtPointWidth"
        Me.txtPointWidth.Size = New System.Drawing.Size(86, 34)
        Me.txtPointWidth.TabIndex = 3
        Me.txtPointWidth.Text = "99.9"
        Me.txtPointWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbBarStyle
        '
        Me.cmbBarStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBarStyle.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbBarStyle.FormattingEnabled = True
        Me.cmbBarStyle.Location = New System.Drawing.Point(295, 120)
        Me.cmbBarStyle.Name = "cmbBarStyle"
        Me.cmbBarStyle.Size = New System.Drawing.Size(184, 35)
        Me.cmbBarStyle.TabIndex = 2
        '
        'lbl10
        '
        Me.lbl10.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl10.Location = New System.Drawing.Point(5, 405)
        Me.lbl10.Name = "lbl10"
        Me.lbl10.Size = New System.Drawing.Size(289, 26)
        Me.lbl10.TabIndex = 17
        Me.lbl10.Text = "ﾃﾞｰﾀﾎﾟｲﾝﾄの深度"
        '
        'lbl09
        '
        Me.lbl09.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl09.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl09.Location = New System.Drawing.Point(5, 365)
        Me.lbl09.Name = "lbl09"
        Me.lbl09.Size = New System.Drawing.Size(289, 27)
        Me.lbl09.TabIndex = 16
        Me.lbl09.Text = "ﾃﾞｰﾀ系列間の距離"
        '
        'lbl08
        '
        Me.lbl08.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl08.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl08.Location = New System.Drawing.Point(5, 325)
        Me.lbl08.Name = "lbl08"
        Me.lbl08.Size = New System.Drawing.Size(287, 27)
        Me.lbl08.TabIndex = 15
        Me.lbl08.Text = "回転角度(垂直軸)"
        '
        'lbl07
        '
        Me.lbl07.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl07.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl07.Location = New System.Drawing.Point(5, 285)
        Me.lbl07.Name = "lbl07"
        Me.lbl07.Size = New System.Drawing.Size(288, 27)
        Me.lbl07.TabIndex = 14
        Me.lbl07.Text = "回転角度(水平軸)"
        '
        'lbl06
        '
        Me.lbl06.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl06.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl06.Location = New System.Drawing.Point(5, 245)
        Me.lbl06.Name = "lbl06"
        Me.lbl06.Size = New System.Drawing.Size(288, 27)
        Me.lbl06.TabIndex = 13
        Me.lbl06.Text = "棒に値表示の有無"
        '
        'lbl05
        '
        Me.lbl05.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl05.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl05.Location = New System.Drawing.Point(5, 205)
        Me.lbl05.Name = "lbl05"
        Me.lbl05.Size = New System.Drawing.Size(252, 27)
        Me.lbl05.TabIndex = 12
        Me.lbl05.Text = "棒の枠色"
        '
        'lbl04
        '
        Me.lbl04.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl04.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl04.Location = New System.Drawing.Point(5, 165)
        Me.lbl04.Name = "lbl04"
        Me.lbl04.Size = New System.Drawing.Size(252, 27)
        Me.lbl04.TabIndex = 11
        Me.lbl04.Text = "棒の幅"
        '
        'lbl03
        '
        Me.lbl03.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl03.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl03.Location = New System.Drawing.Point(5, 125)
        Me.lbl03.Name = "lbl03"
        Me.lbl03.Size = New System.Drawing.Size(252, 27)
        Me.lbl03.TabIndex = 10
        Me.lbl03.Text = "バースタイル(3D)"
        '
        'lbl02
        '
        Me.lbl02.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl02.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl02.Location = New System.Drawing.Point(5, 85)
        Me.lbl02.Name = "lbl02"
        Me.lbl02.Size = New System.Drawing.Size(252, 27)
        Me.lbl02.TabIndex = 9
        Me.lbl02.Text = "2D/3D選択"
        '
        'cmb2D3D
        '
        Me.cmb2D3D.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb2D3D.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmb2D3D.FormattingEnabled = True
        Me.cmb2D3D.Location = New System.Drawing.Point(295, 80)
        Me.cmb2D3D.Name = "cmb2D3D"
        Me.cmb2D3D.Size = New System.Drawing.Size(86, 35)
        Me.cmb2D3D.TabIndex = 1
        '
        'lbl11
        '
        Me.lbl11.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl11.Location = New System.Drawing.Point(383, 17)
        Me.lbl11.Name = "lbl11"
        Me.lbl11.Size = New System.Drawing.Size(47, 27)
        Me.lbl11.TabIndex = 7
        Me.lbl11.Text = "kW"
        '
        'cmbDMDGraph1Scale
        '
        Me.cmbDMDGraph1Scale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDMDGraph1Scale.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbDMDGraph1Scale.FormattingEnabled = True
        Me.cmbDMDGraph1Scale.Location = New System.Drawing.Point(295, 15)
        Me.cmbDMDGraph1Scale.Name = "cmbDMDGraph1Scale"
        Me.cmbDMDGraph1Scale.Size = New System.Drawing.Size(86, 35)
        Me.cmbDMDGraph1Scale.TabIndex = 0
        '
        'lbl01
        '
        Me.lbl01.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl01.Location = New System.Drawing.Point(5, 19)
        Me.lbl01.Name = "lbl01"
        Me.lbl01.Size = New System.Drawing.Size(316, 27)
        Me.lbl01.TabIndex = 3
        Me.lbl01.Text = "ﾃﾞﾏﾝﾄﾞｸﾞﾗﾌ1ｽｹｰﾙ"
        '
        'btnSetDefault
        '
        Me.btnSetDefault.BackColor = System.Drawing.Color.Green
        Me.btnSetDefault.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSetDefault.ForeColor = System.Drawing.Color.White
        Me.btnSetDefault.Location = New System.Drawing.Point(207, 458)
        Me.btnSetDefault.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.btnSetDefault.Name = "btnSetDefault"
        Me.btnSetDefault.Size = New System.Drawing.Size(116, 35)
        Me.btnSetDefault.TabIndex = 12
        Me.btnSetDefault.Text = "初期値"
        Me.btnSetDefault.UseVisualStyleBackColor = False
        '
        'FrmDispBaseInfSet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(11.0!, 21.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(494, 493)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnSetDefault)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.pnlMain)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(6, 5, 6, 5)
        Me.Name = "FrmDispBaseInfSet"
        Me.Text = "表示関連基本設定"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents cmbDMDGraph1Scale As System.Windows.Forms.ComboBox
    Friend WithEvents lbl01 As System.Windows.Forms.Label
    Friend WithEvents lbl11 As System.Windows.Forms.Label
    Friend WithEvents lbl02 As System.Windows.Forms.Label
    Friend WithEvents cmb2D3D As System.Windows.Forms.ComboBox
    Friend WithEvents lbl07 As System.Windows.Forms.Label
    Friend WithEvents lbl06 As System.Windows.Forms.Label
    Friend WithEvents lbl05 As System.Windows.Forms.Label
    Friend WithEvents lbl04 As System.Windows.Forms.Label
    Friend WithEvents lbl03 As System.Windows.Forms.Label
    Friend WithEvents lbl08 As System.Windows.Forms.Label
    Friend WithEvents lbl09 As System.Windows.Forms.Label
    Friend WithEvents lbl10 As System.Windows.Forms.Label
    Friend WithEvents cmbBarStyle As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPointBorder As System.Windows.Forms.ComboBox
    Friend WithEvents txtPointWidth As System.Windows.Forms.TextBox
    Friend WithEvents cmbPointValDisp As System.Windows.Forms.ComboBox
    Friend WithEvents txt3DRotation As System.Windows.Forms.TextBox
    Friend WithEvents txt3DInclination As System.Windows.Forms.TextBox
    Friend WithEvents txt3DPointDepth As System.Windows.Forms.TextBox
    Friend WithEvents txt3DPointGapDepth As System.Windows.Forms.TextBox
    Friend WithEvents btnSetDefault As System.Windows.Forms.Button
End Class
