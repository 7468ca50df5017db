<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDispDataECO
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
    'Windows フォーム デザイナーを使用して変更できます。  コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.txtBlinkMSG = New System.Windows.Forms.TextBox()
        Me.lstDisp2 = New System.Windows.Forms.ListBox()
        Me.lstDisp = New System.Windows.Forms.ListBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.tmrOneTIme = New System.Windows.Forms.Timer(Me.components)
        Me.tmrBlink = New System.Windows.Forms.Timer(Me.components)
        Me.pnlOPE1 = New System.Windows.Forms.Panel()
        Me.btnReRead = New System.Windows.Forms.Button()
        Me.cmbCHNO = New System.Windows.Forms.ComboBox()
        Me.cmbDD = New System.Windows.Forms.ComboBox()
        Me.cmbMM = New System.Windows.Forms.ComboBox()
        Me.txtYYYY = New System.Windows.Forms.TextBox()
        Me.lbl04 = New System.Windows.Forms.Label()
        Me.lbl03 = New System.Windows.Forms.Label()
        Me.lbl02 = New System.Windows.Forms.Label()
        Me.lbl01 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnReRead2 = New System.Windows.Forms.Button()
        Me.cmbCHNO2 = New System.Windows.Forms.ComboBox()
        Me.cmbDD2 = New System.Windows.Forms.ComboBox()
        Me.cmbMM2 = New System.Windows.Forms.ComboBox()
        Me.txtYYYY2 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblMSG = New System.Windows.Forms.Label()
        Me.btnLeftFormer = New System.Windows.Forms.Button()
        Me.btnLeftNext = New System.Windows.Forms.Button()
        Me.btnRightNext = New System.Windows.Forms.Button()
        Me.btnRightFormer = New System.Windows.Forms.Button()
        Me.chkCH2 = New System.Windows.Forms.CheckBox()
        Me.chkCH = New System.Windows.Forms.CheckBox()
        Me.pnlMain.SuspendLayout()
        Me.pnlOPE1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.Aqua
        Me.pnlMain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlMain.Controls.Add(Me.txtBlinkMSG)
        Me.pnlMain.Controls.Add(Me.lstDisp2)
        Me.pnlMain.Controls.Add(Me.lstDisp)
        Me.pnlMain.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlMain.Location = New System.Drawing.Point(2, 37)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(904, 590)
        Me.pnlMain.TabIndex = 0
        '
        'txtBlinkMSG
        '
        Me.txtBlinkMSG.BackColor = System.Drawing.Color.Yellow
        Me.txtBlinkMSG.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBlinkMSG.Location = New System.Drawing.Point(201, 254)
        Me.txtBlinkMSG.Name = "txtBlinkMSG"
        Me.txtBlinkMSG.Size = New System.Drawing.Size(460, 23)
        Me.txtBlinkMSG.TabIndex = 1
        Me.txtBlinkMSG.Text = "データ読込中です、しばらくお待ちください．．．"
        Me.txtBlinkMSG.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtBlinkMSG.Visible = False
        '
        'lstDisp2
        '
        Me.lstDisp2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lstDisp2.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstDisp2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lstDisp2.FormattingEnabled = True
        Me.lstDisp2.HorizontalScrollbar = True
        Me.lstDisp2.ItemHeight = 16
        Me.lstDisp2.Location = New System.Drawing.Point(455, 2)
        Me.lstDisp2.Name = "lstDisp2"
        Me.lstDisp2.Size = New System.Drawing.Size(442, 580)
        Me.lstDisp2.TabIndex = 2
        '
        'lstDisp
        '
        Me.lstDisp.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lstDisp.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstDisp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lstDisp.FormattingEnabled = True
        Me.lstDisp.HorizontalScrollbar = True
        Me.lstDisp.ItemHeight = 16
        Me.lstDisp.Location = New System.Drawing.Point(2, 2)
        Me.lstDisp.Name = "lstDisp"
        Me.lstDisp.Size = New System.Drawing.Size(442, 580)
        Me.lstDisp.TabIndex = 0
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.Blue
        Me.btnOK.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.White
        Me.btnOK.Location = New System.Drawing.Point(377, 635)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(154, 37)
        Me.btnOK.TabIndex = 12
        Me.btnOK.Text = "戻る"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'tmrOneTIme
        '
        '
        'tmrBlink
        '
        '
        'pnlOPE1
        '
        Me.pnlOPE1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlOPE1.Controls.Add(Me.btnReRead)
        Me.pnlOPE1.Controls.Add(Me.cmbCHNO)
        Me.pnlOPE1.Controls.Add(Me.cmbDD)
        Me.pnlOPE1.Controls.Add(Me.cmbMM)
        Me.pnlOPE1.Controls.Add(Me.txtYYYY)
        Me.pnlOPE1.Controls.Add(Me.lbl04)
        Me.pnlOPE1.Controls.Add(Me.lbl03)
        Me.pnlOPE1.Controls.Add(Me.lbl02)
        Me.pnlOPE1.Controls.Add(Me.lbl01)
        Me.pnlOPE1.Location = New System.Drawing.Point(7, 3)
        Me.pnlOPE1.Name = "pnlOPE1"
        Me.pnlOPE1.Size = New System.Drawing.Size(440, 33)
        Me.pnlOPE1.TabIndex = 21
        '
        'btnReRead
        '
        Me.btnReRead.BackColor = System.Drawing.Color.Red
        Me.btnReRead.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnReRead.ForeColor = System.Drawing.Color.White
        Me.btnReRead.Location = New System.Drawing.Point(347, 1)
        Me.btnReRead.Name = "btnReRead"
        Me.btnReRead.Size = New System.Drawing.Size(88, 27)
        Me.btnReRead.TabIndex = 29
        Me.btnReRead.Text = "再読込"
        Me.btnReRead.UseVisualStyleBackColor = False
        '
        'cmbCHNO
        '
        Me.cmbCHNO.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCHNO.FormattingEnabled = True
        Me.cmbCHNO.Location = New System.Drawing.Point(287, 1)
        Me.cmbCHNO.Name = "cmbCHNO"
        Me.cmbCHNO.Size = New System.Drawing.Size(46, 27)
        Me.cmbCHNO.TabIndex = 28
        Me.cmbCHNO.Text = "99"
        '
        'cmbDD
        '
        Me.cmbDD.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbDD.FormattingEnabled = True
        Me.cmbDD.Location = New System.Drawing.Point(154, 1)
        Me.cmbDD.Name = "cmbDD"
        Me.cmbDD.Size = New System.Drawing.Size(46, 27)
        Me.cmbDD.TabIndex = 27
        Me.cmbDD.Text = "99"
        '
        'cmbMM
        '
        Me.cmbMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbMM.FormattingEnabled = True
        Me.cmbMM.Location = New System.Drawing.Point(83, 1)
        Me.cmbMM.Name = "cmbMM"
        Me.cmbMM.Size = New System.Drawing.Size(46, 27)
        Me.cmbMM.TabIndex = 26
        Me.cmbMM.Text = "99"
        '
        'txtYYYY
        '
        Me.txtYYYY.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtYYYY.Location = New System.Drawing.Point(2, 1)
        Me.txtYYYY.Name = "txtYYYY"
        Me.txtYYYY.Size = New System.Drawing.Size(52, 26)
        Me.txtYYYY.TabIndex = 25
        Me.txtYYYY.Text = "2017"
        Me.txtYYYY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl04
        '
        Me.lbl04.BackColor = System.Drawing.Color.Transparent
        Me.lbl04.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl04.ForeColor = System.Drawing.Color.Silver
        Me.lbl04.Location = New System.Drawing.Point(238, 3)
        Me.lbl04.Name = "lbl04"
        Me.lbl04.Size = New System.Drawing.Size(47, 22)
        Me.lbl04.TabIndex = 24
        Me.lbl04.Text = "CH#"
        Me.lbl04.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl03
        '
        Me.lbl03.BackColor = System.Drawing.Color.Transparent
        Me.lbl03.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl03.ForeColor = System.Drawing.Color.Silver
        Me.lbl03.Location = New System.Drawing.Point(201, 3)
        Me.lbl03.Name = "lbl03"
        Me.lbl03.Size = New System.Drawing.Size(28, 22)
        Me.lbl03.TabIndex = 23
        Me.lbl03.Text = "日"
        Me.lbl03.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl02
        '
        Me.lbl02.BackColor = System.Drawing.Color.Transparent
        Me.lbl02.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl02.ForeColor = System.Drawing.Color.Silver
        Me.lbl02.Location = New System.Drawing.Point(130, 3)
        Me.lbl02.Name = "lbl02"
        Me.lbl02.Size = New System.Drawing.Size(25, 22)
        Me.lbl02.TabIndex = 22
        Me.lbl02.Text = "月"
        Me.lbl02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl01
        '
        Me.lbl01.BackColor = System.Drawing.Color.Transparent
        Me.lbl01.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl01.ForeColor = System.Drawing.Color.Silver
        Me.lbl01.Location = New System.Drawing.Point(55, 3)
        Me.lbl01.Name = "lbl01"
        Me.lbl01.Size = New System.Drawing.Size(32, 22)
        Me.lbl01.TabIndex = 21
        Me.lbl01.Text = "年"
        Me.lbl01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.btnReRead2)
        Me.Panel1.Controls.Add(Me.cmbCHNO2)
        Me.Panel1.Controls.Add(Me.cmbDD2)
        Me.Panel1.Controls.Add(Me.cmbMM2)
        Me.Panel1.Controls.Add(Me.txtYYYY2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Location = New System.Drawing.Point(459, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(440, 33)
        Me.Panel1.TabIndex = 22
        '
        'btnReRead2
        '
        Me.btnReRead2.BackColor = System.Drawing.Color.Red
        Me.btnReRead2.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnReRead2.ForeColor = System.Drawing.Color.White
        Me.btnReRead2.Location = New System.Drawing.Point(347, 1)
        Me.btnReRead2.Name = "btnReRead2"
        Me.btnReRead2.Size = New System.Drawing.Size(88, 27)
        Me.btnReRead2.TabIndex = 29
        Me.btnReRead2.Text = "再読込"
        Me.btnReRead2.UseVisualStyleBackColor = False
        '
        'cmbCHNO2
        '
        Me.cmbCHNO2.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCHNO2.FormattingEnabled = True
        Me.cmbCHNO2.Location = New System.Drawing.Point(287, 1)
        Me.cmbCHNO2.Name = "cmbCHNO2"
        Me.cmbCHNO2.Size = New System.Drawing.Size(46, 27)
        Me.cmbCHNO2.TabIndex = 28
        Me.cmbCHNO2.Text = "99"
        '
        'cmbDD2
        '
        Me.cmbDD2.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbDD2.FormattingEnabled = True
        Me.cmbDD2.Location = New System.Drawing.Point(154, 1)
        Me.cmbDD2.Name = "cmbDD2"
        Me.cmbDD2.Size = New System.Drawing.Size(46, 27)
        Me.cmbDD2.TabIndex = 27
        Me.cmbDD2.Text = "99"
        '
        'cmbMM2
        '
        Me.cmbMM2.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbMM2.FormattingEnabled = True
        Me.cmbMM2.Location = New System.Drawing.Point(83, 1)
        Me.cmbMM2.Name = "cmbMM2"
        Me.cmbMM2.Size = New System.Drawing.Size(46, 27)
        Me.cmbMM2.TabIndex = 26
        Me.cmbMM2.Text = "99"
        '
        'txtYYYY2
        '
        Me.txtYYYY2.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtYYYY2.Location = New System.Drawing.Point(2, 1)
        Me.txtYYYY2.Name = "txtYYYY2"
        Me.txtYYYY2.Size = New System.Drawing.Size(52, 26)
        Me.txtYYYY2.TabIndex = 25
        Me.txtYYYY2.Text = "2017"
        Me.txtYYYY2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Silver
        Me.Label1.Location = New System.Drawing.Point(238, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 22)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "CH#"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Silver
        Me.Label2.Location = New System.Drawing.Point(201, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(28, 22)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "日"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Silver
        Me.Label3.Location = New System.Drawing.Point(130, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(25, 22)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "月"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Silver
        Me.Label4.Location = New System.Drawing.Point(55, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 22)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "年"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.ForeColor = System.Drawing.Color.White
        Me.lblTitle.Location = New System.Drawing.Point(834, 631)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(53, 12)
        Me.lblTitle.TabIndex = 23
        Me.lblTitle.Text = "（比較用）"
        '
        'lblMSG
        '
        Me.lblMSG.ForeColor = System.Drawing.Color.White
        Me.lblMSG.Location = New System.Drawing.Point(3, 666)
        Me.lblMSG.Name = "lblMSG"
        Me.lblMSG.Size = New System.Drawing.Size(356, 12)
        Me.lblMSG.TabIndex = 24
        Me.lblMSG.Text = "lblMSG"
        '
        'btnLeftFormer
        '
        Me.btnLeftFormer.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnLeftFormer.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnLeftFormer.ForeColor = System.Drawing.Color.Silver
        Me.btnLeftFormer.Location = New System.Drawing.Point(173, 629)
        Me.btnLeftFormer.Name = "btnLeftFormer"
        Me.btnLeftFormer.Size = New System.Drawing.Size(73, 30)
        Me.btnLeftFormer.TabIndex = 25
        Me.btnLeftFormer.Text = "＜前"
        Me.btnLeftFormer.UseVisualStyleBackColor = False
        '
        'btnLeftNext
        '
        Me.btnLeftNext.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnLeftNext.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnLeftNext.ForeColor = System.Drawing.Color.Silver
        Me.btnLeftNext.Location = New System.Drawing.Point(246, 629)
        Me.btnLeftNext.Name = "btnLeftNext"
        Me.btnLeftNext.Size = New System.Drawing.Size(73, 30)
        Me.btnLeftNext.TabIndex = 26
        Me.btnLeftNext.Text = "次＞"
        Me.btnLeftNext.UseVisualStyleBackColor = False
        '
        'btnRightNext
        '
        Me.btnRightNext.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnRightNext.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRightNext.ForeColor = System.Drawing.Color.Silver
        Me.btnRightNext.Location = New System.Drawing.Point(668, 629)
        Me.btnRightNext.Name = "btnRightNext"
        Me.btnRightNext.Size = New System.Drawing.Size(73, 30)
        Me.btnRightNext.TabIndex = 28
        Me.btnRightNext.Text = "次＞"
        Me.btnRightNext.UseVisualStyleBackColor = False
        '
        'btnRightFormer
        '
        Me.btnRightFormer.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnRightFormer.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRightFormer.ForeColor = System.Drawing.Color.Silver
        Me.btnRightFormer.Location = New System.Drawing.Point(595, 629)
        Me.btnRightFormer.Name = "btnRightFormer"
        Me.btnRightFormer.Size = New System.Drawing.Size(73, 30)
        Me.btnRightFormer.TabIndex = 27
        Me.btnRightFormer.Text = "＜前"
        Me.btnRightFormer.UseVisualStyleBackColor = False
        '
        'chkCH2
        '
        Me.chkCH2.AutoSize = True
        Me.chkCH2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkCH2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkCH2.Location = New System.Drawing.Point(744, 635)
        Me.chkCH2.Name = "chkCH2"
        Me.chkCH2.Size = New System.Drawing.Size(78, 19)
        Me.chkCH2.TabIndex = 29
        Me.chkCH2.Text = "CH操作"
        Me.chkCH2.UseVisualStyleBackColor = True
        '
        'chkCH
        '
        Me.chkCH.AutoSize = True
        Me.chkCH.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkCH.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkCH.Location = New System.Drawing.Point(85, 635)
        Me.chkCH.Name = "chkCH"
        Me.chkCH.Size = New System.Drawing.Size(78, 19)
        Me.chkCH.TabIndex = 30
        Me.chkCH.Text = "CH操作"
        Me.chkCH.UseVisualStyleBackColor = True
        '
        'FrmDispDataECO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(907, 680)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkCH)
        Me.Controls.Add(Me.chkCH2)
        Me.Controls.Add(Me.btnRightNext)
        Me.Controls.Add(Me.btnRightFormer)
        Me.Controls.Add(Me.btnLeftNext)
        Me.Controls.Add(Me.btnLeftFormer)
        Me.Controls.Add(Me.lblMSG)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlOPE1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "FrmDispDataECO"
        Me.Text = "エコデータ(生データ)表示"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.pnlOPE1.ResumeLayout(False)
        Me.pnlOPE1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents lstDisp As System.Windows.Forms.ListBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents tmrOneTIme As System.Windows.Forms.Timer
    Friend WithEvents txtBlinkMSG As System.Windows.Forms.TextBox
    Friend WithEvents tmrBlink As System.Windows.Forms.Timer
    Friend WithEvents pnlOPE1 As System.Windows.Forms.Panel
    Friend WithEvents btnReRead As System.Windows.Forms.Button
    Friend WithEvents cmbCHNO As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDD As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMM As System.Windows.Forms.ComboBox
    Friend WithEvents txtYYYY As System.Windows.Forms.TextBox
    Friend WithEvents lbl04 As System.Windows.Forms.Label
    Friend WithEvents lbl03 As System.Windows.Forms.Label
    Friend WithEvents lbl02 As System.Windows.Forms.Label
    Friend WithEvents lbl01 As System.Windows.Forms.Label
    Friend WithEvents lstDisp2 As System.Windows.Forms.ListBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnReRead2 As System.Windows.Forms.Button
    Friend WithEvents cmbCHNO2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDD2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMM2 As System.Windows.Forms.ComboBox
    Friend WithEvents txtYYYY2 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblMSG As System.Windows.Forms.Label
    Friend WithEvents btnLeftFormer As System.Windows.Forms.Button
    Friend WithEvents btnLeftNext As System.Windows.Forms.Button
    Friend WithEvents btnRightNext As System.Windows.Forms.Button
    Friend WithEvents btnRightFormer As System.Windows.Forms.Button
    Friend WithEvents chkCH2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCH As System.Windows.Forms.CheckBox
End Class
