<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMaintenance
    Inherits System.Windows.Forms.Form

    'Form は dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.btnGRP01REF = New System.Windows.Forms.Button()
        Me.txtParentPath = New System.Windows.Forms.TextBox()
        Me.lbl11 = New System.Windows.Forms.Label()
        Me.cmbMAIL = New System.Windows.Forms.ComboBox()
        Me.lbl10 = New System.Windows.Forms.Label()
        Me.lbl09 = New System.Windows.Forms.Label()
        Me.cmbCALENDARSHOW = New System.Windows.Forms.ComboBox()
        Me.btnSETYS = New System.Windows.Forms.Button()
        Me.btnSETDM = New System.Windows.Forms.Button()
        Me.btnSETGRAPH = New System.Windows.Forms.Button()
        Me.lblCOLYS = New System.Windows.Forms.Label()
        Me.lblCOLDM = New System.Windows.Forms.Label()
        Me.lblCOLGRAPH = New System.Windows.Forms.Label()
        Me.lbl08 = New System.Windows.Forms.Label()
        Me.lbl07 = New System.Windows.Forms.Label()
        Me.cmbWYS = New System.Windows.Forms.ComboBox()
        Me.cmbWDM = New System.Windows.Forms.ComboBox()
        Me.cmbWGRAPHAREA = New System.Windows.Forms.ComboBox()
        Me.lbl06 = New System.Windows.Forms.Label()
        Me.lbl05 = New System.Windows.Forms.Label()
        Me.lbl04 = New System.Windows.Forms.Label()
        Me.lbl03 = New System.Windows.Forms.Label()
        Me.cmbSCREENTYPE = New System.Windows.Forms.ComboBox()
        Me.lbl02 = New System.Windows.Forms.Label()
        Me.lbl01 = New System.Windows.Forms.Label()
        Me.txtPICFILENAME = New System.Windows.Forms.TextBox()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.pnl12Month = New System.Windows.Forms.Panel()
        Me.lbl32 = New System.Windows.Forms.Label()
        Me.lbl31 = New System.Windows.Forms.Label()
        Me.lbl30 = New System.Windows.Forms.Label()
        Me.lbl29 = New System.Windows.Forms.Label()
        Me.lbl28 = New System.Windows.Forms.Label()
        Me.lbl27 = New System.Windows.Forms.Label()
        Me.lbl26 = New System.Windows.Forms.Label()
        Me.lbl25 = New System.Windows.Forms.Label()
        Me.lbl24 = New System.Windows.Forms.Label()
        Me.lbl23 = New System.Windows.Forms.Label()
        Me.lbl22 = New System.Windows.Forms.Label()
        Me.lbl21 = New System.Windows.Forms.Label()
        Me.txtMonth12 = New System.Windows.Forms.TextBox()
        Me.txtMonth11 = New System.Windows.Forms.TextBox()
        Me.txtMonth10 = New System.Windows.Forms.TextBox()
        Me.txtMonth09 = New System.Windows.Forms.TextBox()
        Me.txtMonth08 = New System.Windows.Forms.TextBox()
        Me.txtMonth07 = New System.Windows.Forms.TextBox()
        Me.txtMonth06 = New System.Windows.Forms.TextBox()
        Me.txtMonth05 = New System.Windows.Forms.TextBox()
        Me.txtMonth04 = New System.Windows.Forms.TextBox()
        Me.txtMonth03 = New System.Windows.Forms.TextBox()
        Me.txtMonth02 = New System.Windows.Forms.TextBox()
        Me.txtMONTH01 = New System.Windows.Forms.TextBox()
        Me.lblTTL01 = New System.Windows.Forms.Label()
        Me.pnlMain.SuspendLayout()
        Me.pnl12Month.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Navy
        Me.btnCancel.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(3, 461)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(100, 35)
        Me.btnCancel.TabIndex = 12
        Me.btnCancel.Text = "戻る"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.Red
        Me.btnOK.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.White
        Me.btnOK.Location = New System.Drawing.Point(367, 461)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(110, 35)
        Me.btnOK.TabIndex = 11
        Me.btnOK.Text = "登録"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'pnlMain
        '
        Me.pnlMain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlMain.Controls.Add(Me.btnGRP01REF)
        Me.pnlMain.Controls.Add(Me.txtParentPath)
        Me.pnlMain.Controls.Add(Me.lbl11)
        Me.pnlMain.Controls.Add(Me.cmbMAIL)
        Me.pnlMain.Controls.Add(Me.lbl10)
        Me.pnlMain.Controls.Add(Me.lbl09)
        Me.pnlMain.Controls.Add(Me.cmbCALENDARSHOW)
        Me.pnlMain.Controls.Add(Me.btnSETYS)
        Me.pnlMain.Controls.Add(Me.btnSETDM)
        Me.pnlMain.Controls.Add(Me.btnSETGRAPH)
        Me.pnlMain.Controls.Add(Me.lblCOLYS)
        Me.pnlMain.Controls.Add(Me.lblCOLDM)
        Me.pnlMain.Controls.Add(Me.lblCOLGRAPH)
        Me.pnlMain.Controls.Add(Me.lbl08)
        Me.pnlMain.Controls.Add(Me.lbl07)
        Me.pnlMain.Controls.Add(Me.cmbWYS)
        Me.pnlMain.Controls.Add(Me.cmbWDM)
        Me.pnlMain.Controls.Add(Me.cmbWGRAPHAREA)
        Me.pnlMain.Controls.Add(Me.lbl06)
        Me.pnlMain.Controls.Add(Me.lbl05)
        Me.pnlMain.Controls.Add(Me.lbl04)
        Me.pnlMain.Controls.Add(Me.lbl03)
        Me.pnlMain.Controls.Add(Me.cmbSCREENTYPE)
        Me.pnlMain.Controls.Add(Me.lbl02)
        Me.pnlMain.Controls.Add(Me.lbl01)
        Me.pnlMain.Controls.Add(Me.txtPICFILENAME)
        Me.pnlMain.Location = New System.Drawing.Point(2, 7)
        Me.pnlMain.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(476, 452)
        Me.pnlMain.TabIndex = 0
        '
        'btnGRP01REF
        '
        Me.btnGRP01REF.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnGRP01REF.ForeColor = System.Drawing.Color.Black
        Me.btnGRP01REF.Location = New System.Drawing.Point(423, 418)
        Me.btnGRP01REF.Name = "btnGRP01REF"
        Me.btnGRP01REF.Size = New System.Drawing.Size(46, 23)
        Me.btnGRP01REF.TabIndex = 22
        Me.btnGRP01REF.Text = "参照"
        Me.btnGRP01REF.UseVisualStyleBackColor = True
        '
        'txtParentPath
        '
        Me.txtParentPath.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtParentPath.Location = New System.Drawing.Point(147, 418)
        Me.txtParentPath.Name = "txtParentPath"
        Me.txtParentPath.Size = New System.Drawing.Size(276, 22)
        Me.txtParentPath.TabIndex = 21
        Me.txtParentPath.Text = "XXXXXXXXXXXXXXXXXXXX"
        '
        'lbl11
        '
        Me.lbl11.AutoSize = True
        Me.lbl11.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl11.Location = New System.Drawing.Point(8, 422)
        Me.lbl11.Name = "lbl11"
        Me.lbl11.Size = New System.Drawing.Size(137, 15)
        Me.lbl11.TabIndex = 20
        Me.lbl11.Text = "GRP01フォルダー"
        '
        'cmbMAIL
        '
        Me.cmbMAIL.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbMAIL.FormattingEnabled = True
        Me.cmbMAIL.Items.AddRange(New Object() {"0:OFF", "1:ON"})
        Me.cmbMAIL.Location = New System.Drawing.Point(207, 380)
        Me.cmbMAIL.Name = "cmbMAIL"
        Me.cmbMAIL.Size = New System.Drawing.Size(77, 27)
        Me.cmbMAIL.TabIndex = 10
        '
        'lbl10
        '
        Me.lbl10.AutoSize = True
        Me.lbl10.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl10.Location = New System.Drawing.Point(8, 384)
        Me.lbl10.Name = "lbl10"
        Me.lbl10.Size = New System.Drawing.Size(169, 19)
        Me.lbl10.TabIndex = 19
        Me.lbl10.Text = "メールオプション"
        '
        'lbl09
        '
        Me.lbl09.AutoSize = True
        Me.lbl09.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl09.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl09.Location = New System.Drawing.Point(8, 344)
        Me.lbl09.Name = "lbl09"
        Me.lbl09.Size = New System.Drawing.Size(189, 19)
        Me.lbl09.TabIndex = 18
        Me.lbl09.Text = "カレンダー表示有無"
        '
        'cmbCALENDARSHOW
        '
        Me.cmbCALENDARSHOW.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCALENDARSHOW.FormattingEnabled = True
        Me.cmbCALENDARSHOW.Items.AddRange(New Object() {"無", "有"})
        Me.cmbCALENDARSHOW.Location = New System.Drawing.Point(207, 340)
        Me.cmbCALENDARSHOW.Name = "cmbCALENDARSHOW"
        Me.cmbCALENDARSHOW.Size = New System.Drawing.Size(103, 27)
        Me.cmbCALENDARSHOW.TabIndex = 9
        '
        'btnSETYS
        '
        Me.btnSETYS.BackColor = System.Drawing.Color.Maroon
        Me.btnSETYS.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSETYS.Location = New System.Drawing.Point(251, 301)
        Me.btnSETYS.Name = "btnSETYS"
        Me.btnSETYS.Size = New System.Drawing.Size(60, 27)
        Me.btnSETYS.TabIndex = 8
        Me.btnSETYS.Text = "設定"
        Me.btnSETYS.UseVisualStyleBackColor = False
        '
        'btnSETDM
        '
        Me.btnSETDM.BackColor = System.Drawing.Color.Maroon
        Me.btnSETDM.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSETDM.Location = New System.Drawing.Point(251, 261)
        Me.btnSETDM.Name = "btnSETDM"
        Me.btnSETDM.Size = New System.Drawing.Size(60, 27)
        Me.btnSETDM.TabIndex = 7
        Me.btnSETDM.Text = "設定"
        Me.btnSETDM.UseVisualStyleBackColor = False
        '
        'btnSETGRAPH
        '
        Me.btnSETGRAPH.BackColor = System.Drawing.Color.Maroon
        Me.btnSETGRAPH.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSETGRAPH.Location = New System.Drawing.Point(251, 221)
        Me.btnSETGRAPH.Name = "btnSETGRAPH"
        Me.btnSETGRAPH.Size = New System.Drawing.Size(60, 27)
        Me.btnSETGRAPH.TabIndex = 6
        Me.btnSETGRAPH.Text = "設定"
        Me.btnSETGRAPH.UseVisualStyleBackColor = False
        '
        'lblCOLYS
        '
        Me.lblCOLYS.BackColor = System.Drawing.Color.Yellow
        Me.lblCOLYS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCOLYS.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCOLYS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblCOLYS.Location = New System.Drawing.Point(207, 300)
        Me.lblCOLYS.Name = "lblCOLYS"
        Me.lblCOLYS.Size = New System.Drawing.Size(42, 27)
        Me.lblCOLYS.TabIndex = 16
        '
        'lblCOLDM
        '
        Me.lblCOLDM.BackColor = System.Drawing.Color.Yellow
        Me.lblCOLDM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCOLDM.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCOLDM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblCOLDM.Location = New System.Drawing.Point(207, 260)
        Me.lblCOLDM.Name = "lblCOLDM"
        Me.lblCOLDM.Size = New System.Drawing.Size(42, 27)
        Me.lblCOLDM.TabIndex = 15
        '
        'lblCOLGRAPH
        '
        Me.lblCOLGRAPH.BackColor = System.Drawing.Color.Yellow
        Me.lblCOLGRAPH.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCOLGRAPH.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCOLGRAPH.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblCOLGRAPH.Location = New System.Drawing.Point(207, 220)
        Me.lblCOLGRAPH.Name = "lblCOLGRAPH"
        Me.lblCOLGRAPH.Size = New System.Drawing.Size(42, 27)
        Me.lblCOLGRAPH.TabIndex = 14
        '
        'lbl08
        '
        Me.lbl08.AutoSize = True
        Me.lbl08.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl08.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl08.Location = New System.Drawing.Point(8, 304)
        Me.lbl08.Name = "lbl08"
        Me.lbl08.Size = New System.Drawing.Size(189, 19)
        Me.lbl08.TabIndex = 13
        Me.lbl08.Text = "予測デマンド線の色"
        '
        'lbl07
        '
        Me.lbl07.AutoSize = True
        Me.lbl07.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl07.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl07.Location = New System.Drawing.Point(8, 264)
        Me.lbl07.Name = "lbl07"
        Me.lbl07.Size = New System.Drawing.Size(169, 19)
        Me.lbl07.TabIndex = 12
        Me.lbl07.Text = "実デマンド線の色"
        '
        'cmbWYS
        '
        Me.cmbWYS.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbWYS.FormattingEnabled = True
        Me.cmbWYS.Items.AddRange(New Object() {"1", "2", "3", "4", "5"})
        Me.cmbWYS.Location = New System.Drawing.Point(207, 180)
        Me.cmbWYS.Name = "cmbWYS"
        Me.cmbWYS.Size = New System.Drawing.Size(77, 27)
        Me.cmbWYS.TabIndex = 5
        '
        'cmbWDM
        '
        Me.cmbWDM.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbWDM.FormattingEnabled = True
        Me.cmbWDM.Items.AddRange(New Object() {"1", "2", "3", "4", "5"})
        Me.cmbWDM.Location = New System.Drawing.Point(207, 140)
        Me.cmbWDM.Name = "cmbWDM"
        Me.cmbWDM.Size = New System.Drawing.Size(77, 27)
        Me.cmbWDM.TabIndex = 4
        '
        'cmbWGRAPHAREA
        '
        Me.cmbWGRAPHAREA.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbWGRAPHAREA.FormattingEnabled = True
        Me.cmbWGRAPHAREA.Items.AddRange(New Object() {"1", "2", "3", "4", "5"})
        Me.cmbWGRAPHAREA.Location = New System.Drawing.Point(207, 100)
        Me.cmbWGRAPHAREA.Name = "cmbWGRAPHAREA"
        Me.cmbWGRAPHAREA.Size = New System.Drawing.Size(77, 27)
        Me.cmbWGRAPHAREA.TabIndex = 3
        '
        'lbl06
        '
        Me.lbl06.AutoSize = True
        Me.lbl06.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl06.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl06.Location = New System.Drawing.Point(8, 224)
        Me.lbl06.Name = "lbl06"
        Me.lbl06.Size = New System.Drawing.Size(129, 19)
        Me.lbl06.TabIndex = 8
        Me.lbl06.Text = "グラフ線の色"
        '
        'lbl05
        '
        Me.lbl05.AutoSize = True
        Me.lbl05.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl05.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl05.Location = New System.Drawing.Point(8, 184)
        Me.lbl05.Name = "lbl05"
        Me.lbl05.Size = New System.Drawing.Size(169, 19)
        Me.lbl05.TabIndex = 7
        Me.lbl05.Text = "予測デマンド線幅"
        '
        'lbl04
        '
        Me.lbl04.AutoSize = True
        Me.lbl04.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl04.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl04.Location = New System.Drawing.Point(8, 144)
        Me.lbl04.Name = "lbl04"
        Me.lbl04.Size = New System.Drawing.Size(149, 19)
        Me.lbl04.TabIndex = 6
        Me.lbl04.Text = "実デマンド線幅"
        '
        'lbl03
        '
        Me.lbl03.AutoSize = True
        Me.lbl03.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl03.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl03.Location = New System.Drawing.Point(8, 104)
        Me.lbl03.Name = "lbl03"
        Me.lbl03.Size = New System.Drawing.Size(169, 19)
        Me.lbl03.TabIndex = 5
        Me.lbl03.Text = "グラフエリア枠幅"
        '
        'cmbSCREENTYPE
        '
        Me.cmbSCREENTYPE.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbSCREENTYPE.FormattingEnabled = True
        Me.cmbSCREENTYPE.Items.AddRange(New Object() {"基本画面(従来)", "着せ替え画像使用", "毎月着せ替え画像", "基本画面(従来その2)", "基本画面(新版)"})
        Me.cmbSCREENTYPE.Location = New System.Drawing.Point(207, 20)
        Me.cmbSCREENTYPE.Name = "cmbSCREENTYPE"
        Me.cmbSCREENTYPE.Size = New System.Drawing.Size(256, 27)
        Me.cmbSCREENTYPE.TabIndex = 1
        '
        'lbl02
        '
        Me.lbl02.AutoSize = True
        Me.lbl02.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl02.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl02.Location = New System.Drawing.Point(6, 64)
        Me.lbl02.Name = "lbl02"
        Me.lbl02.Size = New System.Drawing.Size(149, 19)
        Me.lbl02.TabIndex = 3
        Me.lbl02.Text = "画像ファイル名"
        '
        'lbl01
        '
        Me.lbl01.AutoSize = True
        Me.lbl01.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl01.Location = New System.Drawing.Point(6, 24)
        Me.lbl01.Name = "lbl01"
        Me.lbl01.Size = New System.Drawing.Size(109, 19)
        Me.lbl01.TabIndex = 2
        Me.lbl01.Text = "画面タイプ"
        '
        'txtPICFILENAME
        '
        Me.txtPICFILENAME.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPICFILENAME.Location = New System.Drawing.Point(207, 60)
        Me.txtPICFILENAME.Name = "txtPICFILENAME"
        Me.txtPICFILENAME.Size = New System.Drawing.Size(256, 26)
        Me.txtPICFILENAME.TabIndex = 2
        Me.txtPICFILENAME.Text = "XXXXXXXXXXXXXXXXXXXX"
        '
        'pnl12Month
        '
        Me.pnl12Month.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl12Month.Controls.Add(Me.lbl32)
        Me.pnl12Month.Controls.Add(Me.lbl31)
        Me.pnl12Month.Controls.Add(Me.lbl30)
        Me.pnl12Month.Controls.Add(Me.lbl29)
        Me.pnl12Month.Controls.Add(Me.lbl28)
        Me.pnl12Month.Controls.Add(Me.lbl27)
        Me.pnl12Month.Controls.Add(Me.lbl26)
        Me.pnl12Month.Controls.Add(Me.lbl25)
        Me.pnl12Month.Controls.Add(Me.lbl24)
        Me.pnl12Month.Controls.Add(Me.lbl23)
        Me.pnl12Month.Controls.Add(Me.lbl22)
        Me.pnl12Month.Controls.Add(Me.lbl21)
        Me.pnl12Month.Controls.Add(Me.txtMonth12)
        Me.pnl12Month.Controls.Add(Me.txtMonth11)
        Me.pnl12Month.Controls.Add(Me.txtMonth10)
        Me.pnl12Month.Controls.Add(Me.txtMonth09)
        Me.pnl12Month.Controls.Add(Me.txtMonth08)
        Me.pnl12Month.Controls.Add(Me.txtMonth07)
        Me.pnl12Month.Controls.Add(Me.txtMonth06)
        Me.pnl12Month.Controls.Add(Me.txtMonth05)
        Me.pnl12Month.Controls.Add(Me.txtMonth04)
        Me.pnl12Month.Controls.Add(Me.txtMonth03)
        Me.pnl12Month.Controls.Add(Me.txtMonth02)
        Me.pnl12Month.Controls.Add(Me.txtMONTH01)
        Me.pnl12Month.Controls.Add(Me.lblTTL01)
        Me.pnl12Month.Location = New System.Drawing.Point(484, 3)
        Me.pnl12Month.Name = "pnl12Month"
        Me.pnl12Month.Size = New System.Drawing.Size(319, 461)
        Me.pnl12Month.TabIndex = 13
        '
        'lbl32
        '
        Me.lbl32.AutoSize = True
        Me.lbl32.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl32.Location = New System.Drawing.Point(10, 365)
        Me.lbl32.Name = "lbl32"
        Me.lbl32.Size = New System.Drawing.Size(29, 19)
        Me.lbl32.TabIndex = 28
        Me.lbl32.Text = "12"
        '
        'lbl31
        '
        Me.lbl31.AutoSize = True
        Me.lbl31.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl31.Location = New System.Drawing.Point(10, 335)
        Me.lbl31.Name = "lbl31"
        Me.lbl31.Size = New System.Drawing.Size(29, 19)
        Me.lbl31.TabIndex = 27
        Me.lbl31.Text = "11"
        '
        'lbl30
        '
        Me.lbl30.AutoSize = True
        Me.lbl30.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl30.Location = New System.Drawing.Point(10, 305)
        Me.lbl30.Name = "lbl30"
        Me.lbl30.Size = New System.Drawing.Size(29, 19)
        Me.lbl30.TabIndex = 26
        Me.lbl30.Text = "10"
        '
        'lbl29
        '
        Me.lbl29.AutoSize = True
        Me.lbl29.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl29.Location = New System.Drawing.Point(10, 275)
        Me.lbl29.Name = "lbl29"
        Me.lbl29.Size = New System.Drawing.Size(29, 19)
        Me.lbl29.TabIndex = 25
        Me.lbl29.Text = "09"
        '
        'lbl28
        '
        Me.lbl28.AutoSize = True
        Me.lbl28.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl28.Location = New System.Drawing.Point(10, 245)
        Me.lbl28.Name = "lbl28"
        Me.lbl28.Size = New System.Drawing.Size(29, 19)
        Me.lbl28.TabIndex = 24
        Me.lbl28.Text = "08"
        '
        'lbl27
        '
        Me.lbl27.AutoSize = True
        Me.lbl27.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl27.Location = New System.Drawing.Point(10, 215)
        Me.lbl27.Name = "lbl27"
        Me.lbl27.Size = New System.Drawing.Size(29, 19)
        Me.lbl27.TabIndex = 23
        Me.lbl27.Text = "07"
        '
        'lbl26
        '
        Me.lbl26.AutoSize = True
        Me.lbl26.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl26.Location = New System.Drawing.Point(10, 185)
        Me.lbl26.Name = "lbl26"
        Me.lbl26.Size = New System.Drawing.Size(29, 19)
        Me.lbl26.TabIndex = 22
        Me.lbl26.Text = "06"
        '
        'lbl25
        '
        Me.lbl25.AutoSize = True
        Me.lbl25.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl25.Location = New System.Drawing.Point(10, 155)
        Me.lbl25.Name = "lbl25"
        Me.lbl25.Size = New System.Drawing.Size(29, 19)
        Me.lbl25.TabIndex = 21
        Me.lbl25.Text = "05"
        '
        'lbl24
        '
        Me.lbl24.AutoSize = True
        Me.lbl24.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl24.Location = New System.Drawing.Point(10, 125)
        Me.lbl24.Name = "lbl24"
        Me.lbl24.Size = New System.Drawing.Size(29, 19)
        Me.lbl24.TabIndex = 20
        Me.lbl24.Text = "04"
        '
        'lbl23
        '
        Me.lbl23.AutoSize = True
        Me.lbl23.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl23.Location = New System.Drawing.Point(10, 95)
        Me.lbl23.Name = "lbl23"
        Me.lbl23.Size = New System.Drawing.Size(29, 19)
        Me.lbl23.TabIndex = 19
        Me.lbl23.Text = "03"
        '
        'lbl22
        '
        Me.lbl22.AutoSize = True
        Me.lbl22.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl22.Location = New System.Drawing.Point(10, 65)
        Me.lbl22.Name = "lbl22"
        Me.lbl22.Size = New System.Drawing.Size(29, 19)
        Me.lbl22.TabIndex = 18
        Me.lbl22.Text = "02"
        '
        'lbl21
        '
        Me.lbl21.AutoSize = True
        Me.lbl21.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl21.Location = New System.Drawing.Point(10, 35)
        Me.lbl21.Name = "lbl21"
        Me.lbl21.Size = New System.Drawing.Size(29, 19)
        Me.lbl21.TabIndex = 17
        Me.lbl21.Text = "01"
        '
        'txtMonth12
        '
        Me.txtMonth12.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMonth12.Location = New System.Drawing.Point(43, 360)
        Me.txtMonth12.Name = "txtMonth12"
        Me.txtMonth12.Size = New System.Drawing.Size(256, 26)
        Me.txtMonth12.TabIndex = 42
        Me.txtMonth12.Text = "XXXXXXXXXXXXXXXXXXXX"
        '
        'txtMonth11
        '
        Me.txtMonth11.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMonth11.Location = New System.Drawing.Point(43, 330)
        Me.txtMonth11.Name = "txtMonth11"
        Me.txtMonth11.Size = New System.Drawing.Size(256, 26)
        Me.txtMonth11.TabIndex = 41
        Me.txtMonth11.Text = "XXXXXXXXXXXXXXXXXXXX"
        '
        'txtMonth10
        '
        Me.txtMonth10.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMonth10.Location = New System.Drawing.Point(43, 300)
        Me.txtMonth10.Name = "txtMonth10"
        Me.txtMonth10.Size = New System.Drawing.Size(256, 26)
        Me.txtMonth10.TabIndex = 40
        Me.txtMonth10.Text = "XXXXXXXXXXXXXXXXXXXX"
        '
        'txtMonth09
        '
        Me.txtMonth09.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMonth09.Location = New System.Drawing.Point(43, 270)
        Me.txtMonth09.Name = "txtMonth09"
        Me.txtMonth09.Size = New System.Drawing.Size(256, 26)
        Me.txtMonth09.TabIndex = 39
        Me.txtMonth09.Text = "XXXXXXXXXXXXXXXXXXXX"
        '
        'txtMonth08
        '
        Me.txtMonth08.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMonth08.Location = New System.Drawing.Point(43, 240)
        Me.txtMonth08.Name = "txtMonth08"
        Me.txtMonth08.Size = New System.Drawing.Size(256, 26)
        Me.txtMonth08.TabIndex = 38
        Me.txtMonth08.Text = "XXXXXXXXXXXXXXXXXXXX"
        '
        'txtMonth07
        '
        Me.txtMonth07.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMonth07.Location = New System.Drawing.Point(43, 210)
        Me.txtMonth07.Name = "txtMonth07"
        Me.txtMonth07.Size = New System.Drawing.Size(256, 26)
        Me.txtMonth07.TabIndex = 37
        Me.txtMonth07.Text = "XXXXXXXXXXXXXXXXXXXX"
        '
        'txtMonth06
        '
        Me.txtMonth06.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMonth06.Location = New System.Drawing.Point(43, 180)
        Me.txtMonth06.Name = "txtMonth06"
        Me.txtMonth06.Size = New System.Drawing.Size(256, 26)
        Me.txtMonth06.TabIndex = 36
        Me.txtMonth06.Text = "XXXXXXXXXXXXXXXXXXXX"
        '
        'txtMonth05
        '
        Me.txtMonth05.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMonth05.Location = New System.Drawing.Point(43, 150)
        Me.txtMonth05.Name = "txtMonth05"
        Me.txtMonth05.Size = New System.Drawing.Size(256, 26)
        Me.txtMonth05.TabIndex = 35
        Me.txtMonth05.Text = "XXXXXXXXXXXXXXXXXXXX"
        '
        'txtMonth04
        '
        Me.txtMonth04.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMonth04.Location = New System.Drawing.Point(43, 120)
        Me.txtMonth04.Name = "txtMonth04"
        Me.txtMonth04.Size = New System.Drawing.Size(256, 26)
        Me.txtMonth04.TabIndex = 34
        Me.txtMonth04.Text = "XXXXXXXXXXXXXXXXXXXX"
        '
        'txtMonth03
        '
        Me.txtMonth03.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMonth03.Location = New System.Drawing.Point(43, 90)
        Me.txtMonth03.Name = "txtMonth03"
        Me.txtMonth03.Size = New System.Drawing.Size(256, 26)
        Me.txtMonth03.TabIndex = 33
        Me.txtMonth03.Text = "XXXXXXXXXXXXXXXXXXXX"
        '
        'txtMonth02
        '
        Me.txtMonth02.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMonth02.Location = New System.Drawing.Point(43, 60)
        Me.txtMonth02.Name = "txtMonth02"
        Me.txtMonth02.Size = New System.Drawing.Size(256, 26)
        Me.txtMonth02.TabIndex = 32
        Me.txtMonth02.Text = "XXXXXXXXXXXXXXXXXXXX"
        '
        'txtMONTH01
        '
        Me.txtMONTH01.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMONTH01.Location = New System.Drawing.Point(43, 30)
        Me.txtMONTH01.Name = "txtMONTH01"
        Me.txtMONTH01.Size = New System.Drawing.Size(256, 26)
        Me.txtMONTH01.TabIndex = 31
        Me.txtMONTH01.Text = "XXXXXXXXXXXXXXXXXXXX"
        '
        'lblTTL01
        '
        Me.lblTTL01.AutoSize = True
        Me.lblTTL01.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTTL01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTTL01.Location = New System.Drawing.Point(72, 4)
        Me.lblTTL01.Name = "lblTTL01"
        Me.lblTTL01.Size = New System.Drawing.Size(189, 19)
        Me.lblTTL01.TabIndex = 4
        Me.lblTTL01.Text = "毎月画像ファイル名"
        '
        'FrmMaintenance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(14.0!, 27.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(806, 498)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnl12Month)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.pnlMain)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.Margin = New System.Windows.Forms.Padding(7)
        Me.Name = "FrmMaintenance"
        Me.Text = "メンテナンス用設定"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.pnl12Month.ResumeLayout(False)
        Me.pnl12Month.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents lbl02 As System.Windows.Forms.Label
    Friend WithEvents lbl01 As System.Windows.Forms.Label
    Friend WithEvents txtPICFILENAME As System.Windows.Forms.TextBox
    Friend WithEvents cmbSCREENTYPE As System.Windows.Forms.ComboBox
    Friend WithEvents lbl06 As System.Windows.Forms.Label
    Friend WithEvents lbl05 As System.Windows.Forms.Label
    Friend WithEvents lbl04 As System.Windows.Forms.Label
    Friend WithEvents lbl03 As System.Windows.Forms.Label
    Friend WithEvents cmbWYS As System.Windows.Forms.ComboBox
    Friend WithEvents cmbWDM As System.Windows.Forms.ComboBox
    Friend WithEvents cmbWGRAPHAREA As System.Windows.Forms.ComboBox
    Friend WithEvents lbl08 As System.Windows.Forms.Label
    Friend WithEvents lbl07 As System.Windows.Forms.Label
    Friend WithEvents btnSETYS As System.Windows.Forms.Button
    Friend WithEvents btnSETDM As System.Windows.Forms.Button
    Friend WithEvents btnSETGRAPH As System.Windows.Forms.Button
    Friend WithEvents lblCOLYS As System.Windows.Forms.Label
    Friend WithEvents lblCOLDM As System.Windows.Forms.Label
    Friend WithEvents lblCOLGRAPH As System.Windows.Forms.Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents pnl12Month As System.Windows.Forms.Panel
    Friend WithEvents txtMonth12 As System.Windows.Forms.TextBox
    Friend WithEvents txtMonth11 As System.Windows.Forms.TextBox
    Friend WithEvents txtMonth10 As System.Windows.Forms.TextBox
    Friend WithEvents txtMonth09 As System.Windows.Forms.TextBox
    Friend WithEvents txtMonth08 As System.Windows.Forms.TextBox
    Friend WithEvents txtMonth07 As System.Windows.Forms.TextBox
    Friend WithEvents txtMonth06 As System.Windows.Forms.TextBox
    Friend WithEvents txtMonth05 As System.Windows.Forms.TextBox
    Friend WithEvents txtMonth04 As System.Windows.Forms.TextBox
    Friend WithEvents txtMonth03 As System.Windows.Forms.TextBox
    Friend WithEvents txtMonth02 As System.Windows.Forms.TextBox
    Friend WithEvents txtMONTH01 As System.Windows.Forms.TextBox
    Friend WithEvents lblTTL01 As System.Windows.Forms.Label
    Friend WithEvents lbl21 As System.Windows.Forms.Label
    Friend WithEvents lbl32 As System.Windows.Forms.Label
    Friend WithEvents lbl31 As System.Windows.Forms.Label
    Friend WithEvents lbl30 As System.Windows.Forms.Label
    Friend WithEvents lbl29 As System.Windows.Forms.Label
    Friend WithEvents lbl28 As System.Windows.Forms.Label
    Friend WithEvents lbl27 As System.Windows.Forms.Label
    Friend WithEvents lbl26 As System.Windows.Forms.Label
    Friend WithEvents lbl25 As System.Windows.Forms.Label
    Friend WithEvents lbl24 As System.Windows.Forms.Label
    Friend WithEvents lbl23 As System.Windows.Forms.Label
    Friend WithEvents lbl22 As System.Windows.Forms.Label
    Friend WithEvents lbl09 As System.Windows.Forms.Label
    Friend WithEvents cmbCALENDARSHOW As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMAIL As System.Windows.Forms.ComboBox
    Friend WithEvents lbl10 As System.Windows.Forms.Label
    Friend WithEvents btnGRP01REF As System.Windows.Forms.Button
    Friend WithEvents txtParentPath As System.Windows.Forms.TextBox
    Friend WithEvents lbl11 As System.Windows.Forms.Label
End Class
