<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmKOKISet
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
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.btnKOUGOCTLMode = New System.Windows.Forms.Button()
        Me.txtBlinkMsg = New System.Windows.Forms.TextBox()
        Me.btn11 = New System.Windows.Forms.Button()
        Me.btn10 = New System.Windows.Forms.Button()
        Me.btn09 = New System.Windows.Forms.Button()
        Me.btn08 = New System.Windows.Forms.Button()
        Me.btn07 = New System.Windows.Forms.Button()
        Me.btn06 = New System.Windows.Forms.Button()
        Me.btn05 = New System.Windows.Forms.Button()
        Me.btn04 = New System.Windows.Forms.Button()
        Me.btn03 = New System.Windows.Forms.Button()
        Me.btn02 = New System.Windows.Forms.Button()
        Me.lbl21 = New System.Windows.Forms.Label()
        Me.lbl20 = New System.Windows.Forms.Label()
        Me.lbl19 = New System.Windows.Forms.Label()
        Me.lbl18 = New System.Windows.Forms.Label()
        Me.txt11 = New System.Windows.Forms.TextBox()
        Me.txt10 = New System.Windows.Forms.TextBox()
        Me.txt09 = New System.Windows.Forms.TextBox()
        Me.txt08 = New System.Windows.Forms.TextBox()
        Me.btn01 = New System.Windows.Forms.Button()
        Me.lblCHNO = New System.Windows.Forms.Label()
        Me.cmbCHNO = New System.Windows.Forms.ComboBox()
        Me.btnGetNewVal = New System.Windows.Forms.Button()
        Me.lbl17 = New System.Windows.Forms.Label()
        Me.lbl16 = New System.Windows.Forms.Label()
        Me.lbl15 = New System.Windows.Forms.Label()
        Me.lbl14 = New System.Windows.Forms.Label()
        Me.lbl13 = New System.Windows.Forms.Label()
        Me.lbl12 = New System.Windows.Forms.Label()
        Me.txt07 = New System.Windows.Forms.TextBox()
        Me.txt06 = New System.Windows.Forms.TextBox()
        Me.txt05 = New System.Windows.Forms.TextBox()
        Me.txt04 = New System.Windows.Forms.TextBox()
        Me.txt03 = New System.Windows.Forms.TextBox()
        Me.txt02 = New System.Windows.Forms.TextBox()
        Me.lbl11 = New System.Windows.Forms.Label()
        Me.txt01 = New System.Windows.Forms.TextBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLblMsg = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tmrOneTime = New System.Windows.Forms.Timer(Me.components)
        Me.tmrBlink = New System.Windows.Forms.Timer(Me.components)
        Me.tmrWaitTimeOut = New System.Windows.Forms.Timer(Me.components)
        Me.pnlMain.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlMain.Controls.Add(Me.btnKOUGOCTLMode)
        Me.pnlMain.Controls.Add(Me.txtBlinkMsg)
        Me.pnlMain.Controls.Add(Me.btn11)
        Me.pnlMain.Controls.Add(Me.btn10)
        Me.pnlMain.Controls.Add(Me.btn09)
        Me.pnlMain.Controls.Add(Me.btn08)
        Me.pnlMain.Controls.Add(Me.btn07)
        Me.pnlMain.Controls.Add(Me.btn06)
        Me.pnlMain.Controls.Add(Me.btn05)
        Me.pnlMain.Controls.Add(Me.btn04)
        Me.pnlMain.Controls.Add(Me.btn03)
        Me.pnlMain.Controls.Add(Me.btn02)
        Me.pnlMain.Controls.Add(Me.lbl21)
        Me.pnlMain.Controls.Add(Me.lbl20)
        Me.pnlMain.Controls.Add(Me.lbl19)
        Me.pnlMain.Controls.Add(Me.lbl18)
        Me.pnlMain.Controls.Add(Me.txt11)
        Me.pnlMain.Controls.Add(Me.txt10)
        Me.pnlMain.Controls.Add(Me.txt09)
        Me.pnlMain.Controls.Add(Me.txt08)
        Me.pnlMain.Controls.Add(Me.btn01)
        Me.pnlMain.Controls.Add(Me.lblCHNO)
        Me.pnlMain.Controls.Add(Me.cmbCHNO)
        Me.pnlMain.Controls.Add(Me.btnGetNewVal)
        Me.pnlMain.Controls.Add(Me.lbl17)
        Me.pnlMain.Controls.Add(Me.lbl16)
        Me.pnlMain.Controls.Add(Me.lbl15)
        Me.pnlMain.Controls.Add(Me.lbl14)
        Me.pnlMain.Controls.Add(Me.lbl13)
        Me.pnlMain.Controls.Add(Me.lbl12)
        Me.pnlMain.Controls.Add(Me.txt07)
        Me.pnlMain.Controls.Add(Me.txt06)
        Me.pnlMain.Controls.Add(Me.txt05)
        Me.pnlMain.Controls.Add(Me.txt04)
        Me.pnlMain.Controls.Add(Me.txt03)
        Me.pnlMain.Controls.Add(Me.txt02)
        Me.pnlMain.Controls.Add(Me.lbl11)
        Me.pnlMain.Controls.Add(Me.txt01)
        Me.pnlMain.Location = New System.Drawing.Point(2, 3)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(512, 446)
        Me.pnlMain.TabIndex = 10
        '
        'btnKOUGOCTLMode
        '
        Me.btnKOUGOCTLMode.AutoEllipsis = True
        Me.btnKOUGOCTLMode.BackColor = System.Drawing.Color.Black
        Me.btnKOUGOCTLMode.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnKOUGOCTLMode.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnKOUGOCTLMode.ForeColor = System.Drawing.Color.White
        Me.btnKOUGOCTLMode.Location = New System.Drawing.Point(318, 403)
        Me.btnKOUGOCTLMode.Name = "btnKOUGOCTLMode"
        Me.btnKOUGOCTLMode.Size = New System.Drawing.Size(108, 32)
        Me.btnKOUGOCTLMode.TabIndex = 31
        Me.btnKOUGOCTLMode.Text = "OFF"
        Me.btnKOUGOCTLMode.UseVisualStyleBackColor = False
        '
        'txtBlinkMsg
        '
        Me.txtBlinkMsg.BackColor = System.Drawing.Color.Yellow
        Me.txtBlinkMsg.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBlinkMsg.Location = New System.Drawing.Point(75, 212)
        Me.txtBlinkMsg.Name = "txtBlinkMsg"
        Me.txtBlinkMsg.Size = New System.Drawing.Size(372, 22)
        Me.txtBlinkMsg.TabIndex = 23
        Me.txtBlinkMsg.Text = "あああああああああああああ"
        Me.txtBlinkMsg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtBlinkMsg.Visible = False
        '
        'btn11
        '
        Me.btn11.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn11.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn11.ForeColor = System.Drawing.Color.White
        Me.btn11.Location = New System.Drawing.Point(8, 400)
        Me.btn11.Name = "btn11"
        Me.btn11.Size = New System.Drawing.Size(304, 34)
        Me.btn11.TabIndex = 32
        Me.btn11.Text = "交互制御モード"
        Me.btn11.UseVisualStyleBackColor = False
        '
        'btn10
        '
        Me.btn10.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn10.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn10.ForeColor = System.Drawing.Color.White
        Me.btn10.Location = New System.Drawing.Point(8, 365)
        Me.btn10.Name = "btn10"
        Me.btn10.Size = New System.Drawing.Size(304, 34)
        Me.btn10.TabIndex = 30
        Me.btn10.Text = "電流値 調整"
        Me.btn10.UseVisualStyleBackColor = False
        '
        'btn09
        '
        Me.btn09.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn09.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn09.ForeColor = System.Drawing.Color.White
        Me.btn09.Location = New System.Drawing.Point(8, 330)
        Me.btn09.Name = "btn09"
        Me.btn09.Size = New System.Drawing.Size(304, 34)
        Me.btn09.TabIndex = 28
        Me.btn09.Text = "DSP 設定 割値"
        Me.btn09.UseVisualStyleBackColor = False
        '
        'btn08
        '
        Me.btn08.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn08.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn08.ForeColor = System.Drawing.Color.White
        Me.btn08.Location = New System.Drawing.Point(8, 295)
        Me.btn08.Name = "btn08"
        Me.btn08.Size = New System.Drawing.Size(304, 34)
        Me.btn08.TabIndex = 26
        Me.btn08.Text = "裏　設定データ"
        Me.btn08.UseVisualStyleBackColor = False
        '
        'btn07
        '
        Me.btn07.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn07.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn07.ForeColor = System.Drawing.Color.White
        Me.btn07.Location = New System.Drawing.Point(8, 260)
        Me.btn07.Name = "btn07"
        Me.btn07.Size = New System.Drawing.Size(304, 34)
        Me.btn07.TabIndex = 24
        Me.btn07.Text = "制御　確認値"
        Me.btn07.UseVisualStyleBackColor = False
        '
        'btn06
        '
        Me.btn06.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn06.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn06.ForeColor = System.Drawing.Color.White
        Me.btn06.Location = New System.Drawing.Point(8, 225)
        Me.btn06.Name = "btn06"
        Me.btn06.Size = New System.Drawing.Size(304, 34)
        Me.btn06.TabIndex = 22
        Me.btn06.Text = "Feed Back Time"
        Me.btn06.UseVisualStyleBackColor = False
        '
        'btn05
        '
        Me.btn05.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn05.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn05.ForeColor = System.Drawing.Color.White
        Me.btn05.Location = New System.Drawing.Point(8, 190)
        Me.btn05.Name = "btn05"
        Me.btn05.Size = New System.Drawing.Size(304, 34)
        Me.btn05.TabIndex = 20
        Me.btn05.Text = "Defro Recover Time"
        Me.btn05.UseVisualStyleBackColor = False
        '
        'btn04
        '
        Me.btn04.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn04.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn04.ForeColor = System.Drawing.Color.White
        Me.btn04.Location = New System.Drawing.Point(8, 155)
        Me.btn04.Name = "btn04"
        Me.btn04.Size = New System.Drawing.Size(304, 34)
        Me.btn04.TabIndex = 18
        Me.btn04.Text = "Defro Start Time"
        Me.btn04.UseVisualStyleBackColor = False
        '
        'btn03
        '
        Me.btn03.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn03.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn03.ForeColor = System.Drawing.Color.White
        Me.btn03.Location = New System.Drawing.Point(8, 120)
        Me.btn03.Name = "btn03"
        Me.btn03.Size = New System.Drawing.Size(304, 34)
        Me.btn03.TabIndex = 16
        Me.btn03.Text = "CT Level"
        Me.btn03.UseVisualStyleBackColor = False
        '
        'btn02
        '
        Me.btn02.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn02.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn02.ForeColor = System.Drawing.Color.White
        Me.btn02.Location = New System.Drawing.Point(8, 85)
        Me.btn02.Name = "btn02"
        Me.btn02.Size = New System.Drawing.Size(304, 34)
        Me.btn02.TabIndex = 14
        Me.btn02.Text = "2nd Start Time"
        Me.btn02.UseVisualStyleBackColor = False
        '
        'lbl21
        '
        Me.lbl21.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl21.ForeColor = System.Drawing.Color.White
        Me.lbl21.Location = New System.Drawing.Point(427, 400)
        Me.lbl21.Name = "lbl21"
        Me.lbl21.Size = New System.Drawing.Size(46, 28)
        Me.lbl21.TabIndex = 34
        Me.lbl21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl20
        '
        Me.lbl20.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl20.ForeColor = System.Drawing.Color.White
        Me.lbl20.Location = New System.Drawing.Point(427, 365)
        Me.lbl20.Name = "lbl20"
        Me.lbl20.Size = New System.Drawing.Size(46, 28)
        Me.lbl20.TabIndex = 33
        Me.lbl20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl19
        '
        Me.lbl19.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl19.ForeColor = System.Drawing.Color.White
        Me.lbl19.Location = New System.Drawing.Point(427, 330)
        Me.lbl19.Name = "lbl19"
        Me.lbl19.Size = New System.Drawing.Size(46, 28)
        Me.lbl19.TabIndex = 32
        Me.lbl19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl18
        '
        Me.lbl18.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl18.ForeColor = System.Drawing.Color.White
        Me.lbl18.Location = New System.Drawing.Point(427, 295)
        Me.lbl18.Name = "lbl18"
        Me.lbl18.Size = New System.Drawing.Size(68, 28)
        Me.lbl18.TabIndex = 31
        Me.lbl18.Text = "Sec"
        Me.lbl18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt11
        '
        Me.txt11.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt11.Location = New System.Drawing.Point(376, 406)
        Me.txt11.Name = "txt11"
        Me.txt11.Size = New System.Drawing.Size(108, 34)
        Me.txt11.TabIndex = 10
        Me.txt11.TabStop = False
        Me.txt11.Text = "99"
        Me.txt11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt11.Visible = False
        '
        'txt10
        '
        Me.txt10.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt10.Location = New System.Drawing.Point(318, 365)
        Me.txt10.Name = "txt10"
        Me.txt10.Size = New System.Drawing.Size(108, 34)
        Me.txt10.TabIndex = 29
        Me.txt10.Text = "99"
        Me.txt10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt09
        '
        Me.txt09.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt09.Location = New System.Drawing.Point(318, 330)
        Me.txt09.Name = "txt09"
        Me.txt09.Size = New System.Drawing.Size(108, 34)
        Me.txt09.TabIndex = 27
        Me.txt09.Text = "99"
        Me.txt09.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt08
        '
        Me.txt08.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt08.Location = New System.Drawing.Point(318, 295)
        Me.txt08.Name = "txt08"
        Me.txt08.Size = New System.Drawing.Size(108, 34)
        Me.txt08.TabIndex = 25
        Me.txt08.Text = "99"
        Me.txt08.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btn01
        '
        Me.btn01.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btn01.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn01.ForeColor = System.Drawing.Color.White
        Me.btn01.Location = New System.Drawing.Point(8, 50)
        Me.btn01.Name = "btn01"
        Me.btn01.Size = New System.Drawing.Size(304, 34)
        Me.btn01.TabIndex = 12
        Me.btn01.Text = "1st Start Time"
        Me.btn01.UseVisualStyleBackColor = False
        '
        'lblCHNO
        '
        Me.lblCHNO.AutoSize = True
        Me.lblCHNO.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCHNO.ForeColor = System.Drawing.Color.White
        Me.lblCHNO.Location = New System.Drawing.Point(239, 8)
        Me.lblCHNO.Name = "lblCHNO"
        Me.lblCHNO.Size = New System.Drawing.Size(42, 27)
        Me.lblCHNO.TabIndex = 25
        Me.lblCHNO.Text = "CH"
        '
        'cmbCHNO
        '
        Me.cmbCHNO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCHNO.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCHNO.FormattingEnabled = True
        Me.cmbCHNO.Location = New System.Drawing.Point(284, 9)
        Me.cmbCHNO.Name = "cmbCHNO"
        Me.cmbCHNO.Size = New System.Drawing.Size(203, 24)
        Me.cmbCHNO.TabIndex = 2
        '
        'btnGetNewVal
        '
        Me.btnGetNewVal.BackColor = System.Drawing.Color.Olive
        Me.btnGetNewVal.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnGetNewVal.ForeColor = System.Drawing.Color.White
        Me.btnGetNewVal.Location = New System.Drawing.Point(8, 4)
        Me.btnGetNewVal.Name = "btnGetNewVal"
        Me.btnGetNewVal.Size = New System.Drawing.Size(198, 35)
        Me.btnGetNewVal.TabIndex = 1
        Me.btnGetNewVal.Text = "現在値取得"
        Me.btnGetNewVal.UseVisualStyleBackColor = False
        '
        'lbl17
        '
        Me.lbl17.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl17.ForeColor = System.Drawing.Color.White
        Me.lbl17.Location = New System.Drawing.Point(426, 260)
        Me.lbl17.Name = "lbl17"
        Me.lbl17.Size = New System.Drawing.Size(46, 28)
        Me.lbl17.TabIndex = 20
        Me.lbl17.Text = "A"
        Me.lbl17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl16
        '
        Me.lbl16.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl16.ForeColor = System.Drawing.Color.White
        Me.lbl16.Location = New System.Drawing.Point(427, 225)
        Me.lbl16.Name = "lbl16"
        Me.lbl16.Size = New System.Drawing.Size(73, 28)
        Me.lbl16.TabIndex = 19
        Me.lbl16.Text = "Sec"
        Me.lbl16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl15
        '
        Me.lbl15.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl15.ForeColor = System.Drawing.Color.White
        Me.lbl15.Location = New System.Drawing.Point(427, 190)
        Me.lbl15.Name = "lbl15"
        Me.lbl15.Size = New System.Drawing.Size(78, 28)
        Me.lbl15.TabIndex = 18
        Me.lbl15.Text = "分"
        Me.lbl15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl14
        '
        Me.lbl14.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl14.ForeColor = System.Drawing.Color.White
        Me.lbl14.Location = New System.Drawing.Point(427, 155)
        Me.lbl14.Name = "lbl14"
        Me.lbl14.Size = New System.Drawing.Size(78, 28)
        Me.lbl14.TabIndex = 17
        Me.lbl14.Text = "分"
        Me.lbl14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl13
        '
        Me.lbl13.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl13.ForeColor = System.Drawing.Color.White
        Me.lbl13.Location = New System.Drawing.Point(427, 120)
        Me.lbl13.Name = "lbl13"
        Me.lbl13.Size = New System.Drawing.Size(79, 28)
        Me.lbl13.TabIndex = 16
        Me.lbl13.Text = "1/10A"
        Me.lbl13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl12
        '
        Me.lbl12.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl12.ForeColor = System.Drawing.Color.White
        Me.lbl12.Location = New System.Drawing.Point(427, 85)
        Me.lbl12.Name = "lbl12"
        Me.lbl12.Size = New System.Drawing.Size(58, 28)
        Me.lbl12.TabIndex = 15
        Me.lbl12.Text = "Sec"
        Me.lbl12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt07
        '
        Me.txt07.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt07.Location = New System.Drawing.Point(318, 260)
        Me.txt07.Name = "txt07"
        Me.txt07.Size = New System.Drawing.Size(108, 34)
        Me.txt07.TabIndex = 23
        Me.txt07.Text = "99"
        Me.txt07.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt06
        '
        Me.txt06.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt06.Location = New System.Drawing.Point(318, 225)
        Me.txt06.Name = "txt06"
        Me.txt06.Size = New System.Drawing.Size(108, 34)
        Me.txt06.TabIndex = 21
        Me.txt06.Text = "99"
        Me.txt06.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt05
        '
        Me.txt05.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt05.Location = New System.Drawing.Point(318, 190)
        Me.txt05.Name = "txt05"
        Me.txt05.Size = New System.Drawing.Size(108, 34)
        Me.txt05.TabIndex = 19
        Me.txt05.Text = "99"
        Me.txt05.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt04
        '
        Me.txt04.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt04.Location = New System.Drawing.Point(318, 155)
        Me.txt04.Name = "txt04"
        Me.txt04.Size = New System.Drawing.Size(108, 34)
        Me.txt04.TabIndex = 17
        Me.txt04.Text = "99"
        Me.txt04.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt03
        '
        Me.txt03.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt03.Location = New System.Drawing.Point(318, 120)
        Me.txt03.Name = "txt03"
        Me.txt03.Size = New System.Drawing.Size(108, 34)
        Me.txt03.TabIndex = 15
        Me.txt03.Text = "999999"
        Me.txt03.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt02
        '
        Me.txt02.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt02.Location = New System.Drawing.Point(318, 85)
        Me.txt02.Name = "txt02"
        Me.txt02.Size = New System.Drawing.Size(108, 34)
        Me.txt02.TabIndex = 13
        Me.txt02.Text = "999999"
        Me.txt02.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl11
        '
        Me.lbl11.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl11.ForeColor = System.Drawing.Color.White
        Me.lbl11.Location = New System.Drawing.Point(427, 50)
        Me.lbl11.Name = "lbl11"
        Me.lbl11.Size = New System.Drawing.Size(58, 28)
        Me.lbl11.TabIndex = 1
        Me.lbl11.Text = "Sec"
        Me.lbl11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt01
        '
        Me.txt01.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt01.Location = New System.Drawing.Point(318, 50)
        Me.txt01.Name = "txt01"
        Me.txt01.Size = New System.Drawing.Size(108, 34)
        Me.txt01.TabIndex = 11
        Me.txt01.Text = "999999"
        Me.txt01.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Navy
        Me.btnCancel.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(196, 452)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(125, 39)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "戻る"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLblMsg})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 493)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(515, 22)
        Me.StatusStrip1.TabIndex = 21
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
        'tmrOneTime
        '
        '
        'tmrBlink
        '
        '
        'tmrWaitTimeOut
        '
        '
        'FrmKOKISet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Green
        Me.ClientSize = New System.Drawing.Size(515, 515)
        Me.ControlBox = False
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "FrmKOKISet"
        Me.Text = "子機設定変更"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents txtBlinkMsg As System.Windows.Forms.TextBox
    Friend WithEvents btnGetNewVal As System.Windows.Forms.Button
    Friend WithEvents lbl17 As System.Windows.Forms.Label
    Friend WithEvents lbl16 As System.Windows.Forms.Label
    Friend WithEvents lbl15 As System.Windows.Forms.Label
    Friend WithEvents lbl14 As System.Windows.Forms.Label
    Friend WithEvents lbl13 As System.Windows.Forms.Label
    Friend WithEvents lbl12 As System.Windows.Forms.Label
    Friend WithEvents txt07 As System.Windows.Forms.TextBox
    Friend WithEvents txt06 As System.Windows.Forms.TextBox
    Friend WithEvents txt05 As System.Windows.Forms.TextBox
    Friend WithEvents txt04 As System.Windows.Forms.TextBox
    Friend WithEvents txt03 As System.Windows.Forms.TextBox
    Friend WithEvents txt02 As System.Windows.Forms.TextBox
    Friend WithEvents lbl11 As System.Windows.Forms.Label
    Friend WithEvents txt01 As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLblMsg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblCHNO As System.Windows.Forms.Label
    Friend WithEvents cmbCHNO As System.Windows.Forms.ComboBox
    Friend WithEvents tmrOneTime As System.Windows.Forms.Timer
    Friend WithEvents tmrBlink As System.Windows.Forms.Timer
    Friend WithEvents lbl21 As System.Windows.Forms.Label
    Friend WithEvents lbl20 As System.Windows.Forms.Label
    Friend WithEvents lbl19 As System.Windows.Forms.Label
    Friend WithEvents lbl18 As System.Windows.Forms.Label
    Friend WithEvents txt11 As System.Windows.Forms.TextBox
    Friend WithEvents txt10 As System.Windows.Forms.TextBox
    Friend WithEvents txt09 As System.Windows.Forms.TextBox
    Friend WithEvents txt08 As System.Windows.Forms.TextBox
    Friend WithEvents btn11 As System.Windows.Forms.Button
    Friend WithEvents btn10 As System.Windows.Forms.Button
    Friend WithEvents btn09 As System.Windows.Forms.Button
    Friend WithEvents btn08 As System.Windows.Forms.Button
    Friend WithEvents btn07 As System.Windows.Forms.Button
    Friend WithEvents btn06 As System.Windows.Forms.Button
    Friend WithEvents btn05 As System.Windows.Forms.Button
    Friend WithEvents btn04 As System.Windows.Forms.Button
    Friend WithEvents btn03 As System.Windows.Forms.Button
    Friend WithEvents btn02 As System.Windows.Forms.Button
    Friend WithEvents btn01 As System.Windows.Forms.Button
    Friend WithEvents btnKOUGOCTLMode As System.Windows.Forms.Button
    Friend WithEvents tmrWaitTimeOut As System.Windows.Forms.Timer
End Class
