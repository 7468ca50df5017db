<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEcoRead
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
        Me.picANIMATION = New System.Windows.Forms.PictureBox()
        Me.lblCNSTRAIGHTCHNO = New System.Windows.Forms.Label()
        Me.btnCHSet = New System.Windows.Forms.Button()
        Me.lbl00 = New System.Windows.Forms.Label()
        Me.lbl02 = New System.Windows.Forms.Label()
        Me.cmbTOCHNO = New System.Windows.Forms.ComboBox()
        Me.cmbFRCHNO = New System.Windows.Forms.ComboBox()
        Me.lblProgress2 = New System.Windows.Forms.Label()
        Me.lblProgress1 = New System.Windows.Forms.Label()
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.lbl01 = New System.Windows.Forms.Label()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLblMsg = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tmrWaitTimeOut = New System.Windows.Forms.Timer(Me.components)
        Me.pnlMainCalendar = New System.Windows.Forms.Panel()
        Me.lblTtl07 = New System.Windows.Forms.Label()
        Me.lblTtl06 = New System.Windows.Forms.Label()
        Me.lblTtl05 = New System.Windows.Forms.Label()
        Me.lblTtl04 = New System.Windows.Forms.Label()
        Me.lblTtl03 = New System.Windows.Forms.Label()
        Me.lblTtl02 = New System.Windows.Forms.Label()
        Me.lblTtl01 = New System.Windows.Forms.Label()
        Me.pnlCalendar = New System.Windows.Forms.Panel()
        Me.lblNowCHNo = New System.Windows.Forms.Label()
        Me.lblNowYYYYMM = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.btn37 = New System.Windows.Forms.Button()
        Me.btn36 = New System.Windows.Forms.Button()
        Me.btn35 = New System.Windows.Forms.Button()
        Me.btn34 = New System.Windows.Forms.Button()
        Me.btn33 = New System.Windows.Forms.Button()
        Me.btn32 = New System.Windows.Forms.Button()
        Me.btn31 = New System.Windows.Forms.Button()
        Me.btn30 = New System.Windows.Forms.Button()
        Me.btn29 = New System.Windows.Forms.Button()
        Me.btn28 = New System.Windows.Forms.Button()
        Me.btn27 = New System.Windows.Forms.Button()
        Me.btn26 = New System.Windows.Forms.Button()
        Me.btn25 = New System.Windows.Forms.Button()
        Me.btn24 = New System.Windows.Forms.Button()
        Me.btn23 = New System.Windows.Forms.Button()
        Me.btn22 = New System.Windows.Forms.Button()
        Me.btn21 = New System.Windows.Forms.Button()
        Me.btn20 = New System.Windows.Forms.Button()
        Me.btn19 = New System.Windows.Forms.Button()
        Me.btn18 = New System.Windows.Forms.Button()
        Me.btn17 = New System.Windows.Forms.Button()
        Me.btn16 = New System.Windows.Forms.Button()
        Me.btn15 = New System.Windows.Forms.Button()
        Me.btn14 = New System.Windows.Forms.Button()
        Me.btn13 = New System.Windows.Forms.Button()
        Me.btn12 = New System.Windows.Forms.Button()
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
        Me.btn01 = New System.Windows.Forms.Button()
        Me.tmrRnRetryTimer = New System.Windows.Forms.Timer(Me.components)
        Me.tmrOneTime = New System.Windows.Forms.Timer(Me.components)
        Me.pnlMain.SuspendLayout()
        CType(Me.picANIMATION, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.pnlMainCalendar.SuspendLayout()
        Me.pnlCalendar.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlMain.Controls.Add(Me.picANIMATION)
        Me.pnlMain.Controls.Add(Me.lblCNSTRAIGHTCHNO)
        Me.pnlMain.Controls.Add(Me.btnCHSet)
        Me.pnlMain.Controls.Add(Me.lbl00)
        Me.pnlMain.Controls.Add(Me.lbl02)
        Me.pnlMain.Controls.Add(Me.cmbTOCHNO)
        Me.pnlMain.Controls.Add(Me.cmbFRCHNO)
        Me.pnlMain.Controls.Add(Me.lblProgress2)
        Me.pnlMain.Controls.Add(Me.lblProgress1)
        Me.pnlMain.Controls.Add(Me.ProgressBar2)
        Me.pnlMain.Controls.Add(Me.ProgressBar1)
        Me.pnlMain.Controls.Add(Me.lbl01)
        Me.pnlMain.Controls.Add(Me.DateTimePicker2)
        Me.pnlMain.Controls.Add(Me.DateTimePicker1)
        Me.pnlMain.Location = New System.Drawing.Point(2, 3)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(410, 280)
        Me.pnlMain.TabIndex = 0
        '
        'picANIMATION
        '
        Me.picANIMATION.Image = My.Resources.Resources.update_00
        Me.picANIMATION.Location = New System.Drawing.Point(72, 41)
        Me.picANIMATION.Name = "picANIMATION"
        Me.picANIMATION.Size = New System.Drawing.Size(270, 37)
        Me.picANIMATION.TabIndex = 24
        Me.picANIMATION.TabStop = False
        Me.picANIMATION.Visible = False
        '
        'lblCNSTRAIGHTCHNO
        '
        Me.lblCNSTRAIGHTCHNO.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblCNSTRAIGHTCHNO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCNSTRAIGHTCHNO.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCNSTRAIGHTCHNO.Location = New System.Drawing.Point(99, 16)
        Me.lblCNSTRAIGHTCHNO.Name = "lblCNSTRAIGHTCHNO"
        Me.lblCNSTRAIGHTCHNO.Size = New System.Drawing.Size(60, 29)
        Me.lblCNSTRAIGHTCHNO.TabIndex = 23
        Me.lblCNSTRAIGHTCHNO.Text = "999"
        Me.lblCNSTRAIGHTCHNO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCNSTRAIGHTCHNO.Visible = False
        '
        'btnCHSet
        '
        Me.btnCHSet.BackColor = System.Drawing.Color.Gray
        Me.btnCHSet.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCHSet.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnCHSet.Location = New System.Drawing.Point(366, 46)
        Me.btnCHSet.Name = "btnCHSet"
        Me.btnCHSet.Size = New System.Drawing.Size(35, 38)
        Me.btnCHSet.TabIndex = 3
        Me.btnCHSet.Text = "+"
        Me.btnCHSet.UseVisualStyleBackColor = False
        '
        'lbl00
        '
        Me.lbl00.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl00.ForeColor = System.Drawing.Color.White
        Me.lbl00.Location = New System.Drawing.Point(4, 18)
        Me.lbl00.Name = "lbl00"
        Me.lbl00.Size = New System.Drawing.Size(37, 25)
        Me.lbl00.TabIndex = 21
        Me.lbl00.Text = "CH"
        '
        'lbl02
        '
        Me.lbl02.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl02.ForeColor = System.Drawing.Color.White
        Me.lbl02.Location = New System.Drawing.Point(210, 23)
        Me.lbl02.Name = "lbl02"
        Me.lbl02.Size = New System.Drawing.Size(20, 16)
        Me.lbl02.TabIndex = 20
        Me.lbl02.Text = "～"
        '
        'cmbTOCHNO
        '
        Me.cmbTOCHNO.FormattingEnabled = True
        Me.cmbTOCHNO.Location = New System.Drawing.Point(234, 20)
        Me.cmbTOCHNO.Name = "cmbTOCHNO"
        Me.cmbTOCHNO.Size = New System.Drawing.Size(167, 20)
        Me.cmbTOCHNO.TabIndex = 2
        '
        'cmbFRCHNO
        '
        Me.cmbFRCHNO.FormattingEnabled = True
        Me.cmbFRCHNO.Location = New System.Drawing.Point(41, 20)
        Me.cmbFRCHNO.Name = "cmbFRCHNO"
        Me.cmbFRCHNO.Size = New System.Drawing.Size(167, 20)
        Me.cmbFRCHNO.TabIndex = 1
        '
        'lblProgress2
        '
        Me.lblProgress2.ForeColor = System.Drawing.Color.White
        Me.lblProgress2.Location = New System.Drawing.Point(149, 264)
        Me.lblProgress2.Name = "lblProgress2"
        Me.lblProgress2.Size = New System.Drawing.Size(102, 12)
        Me.lblProgress2.TabIndex = 17
        Me.lblProgress2.Text = "(1111/9999)"
        Me.lblProgress2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblProgress1
        '
        Me.lblProgress1.ForeColor = System.Drawing.Color.White
        Me.lblProgress1.Location = New System.Drawing.Point(156, 233)
        Me.lblProgress1.Name = "lblProgress1"
        Me.lblProgress1.Size = New System.Drawing.Size(88, 12)
        Me.lblProgress1.TabIndex = 16
        Me.lblProgress1.Text = "(111/999)"
        Me.lblProgress1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ProgressBar2
        '
        Me.ProgressBar2.ForeColor = System.Drawing.Color.Navy
        Me.ProgressBar2.Location = New System.Drawing.Point(7, 248)
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(391, 15)
        Me.ProgressBar2.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar2.TabIndex = 15
        Me.ProgressBar2.Value = 100
        '
        'ProgressBar1
        '
        Me.ProgressBar1.ForeColor = System.Drawing.Color.Navy
        Me.ProgressBar1.Location = New System.Drawing.Point(7, 217)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(391, 15)
        Me.ProgressBar1.TabIndex = 14
        Me.ProgressBar1.Value = 100
        '
        'lbl01
        '
        Me.lbl01.AutoSize = True
        Me.lbl01.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl01.ForeColor = System.Drawing.Color.White
        Me.lbl01.Location = New System.Drawing.Point(184, 136)
        Me.lbl01.Name = "lbl01"
        Me.lbl01.Size = New System.Drawing.Size(41, 27)
        Me.lbl01.TabIndex = 6
        Me.lbl01.Text = "～"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.CalendarFont = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DateTimePicker2.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(99, 170)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(215, 34)
        Me.DateTimePicker2.TabIndex = 5
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CalendarFont = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DateTimePicker1.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(99, 88)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(215, 34)
        Me.DateTimePicker1.TabIndex = 4
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Navy
        Me.btnCancel.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(5, 283)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(100, 39)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "戻る"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.Red
        Me.btnOK.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.White
        Me.btnOK.Location = New System.Drawing.Point(281, 283)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(130, 39)
        Me.btnOK.TabIndex = 6
        Me.btnOK.Text = "取得開始"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLblMsg})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 669)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(414, 22)
        Me.StatusStrip1.TabIndex = 30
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
        'tmrWaitTimeOut
        '
        '
        'pnlMainCalendar
        '
        Me.pnlMainCalendar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlMainCalendar.Controls.Add(Me.lblTtl07)
        Me.pnlMainCalendar.Controls.Add(Me.lblTtl06)
        Me.pnlMainCalendar.Controls.Add(Me.lblTtl05)
        Me.pnlMainCalendar.Controls.Add(Me.lblTtl04)
        Me.pnlMainCalendar.Controls.Add(Me.lblTtl03)
        Me.pnlMainCalendar.Controls.Add(Me.lblTtl02)
        Me.pnlMainCalendar.Controls.Add(Me.lblTtl01)
        Me.pnlMainCalendar.Controls.Add(Me.pnlCalendar)
        Me.pnlMainCalendar.Location = New System.Drawing.Point(2, 324)
        Me.pnlMainCalendar.Name = "pnlMainCalendar"
        Me.pnlMainCalendar.Size = New System.Drawing.Size(410, 342)
        Me.pnlMainCalendar.TabIndex = 10
        '
        'lblTtl07
        '
        Me.lblTtl07.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblTtl07.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTtl07.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTtl07.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTtl07.Location = New System.Drawing.Point(337, 6)
        Me.lblTtl07.Name = "lblTtl07"
        Me.lblTtl07.Size = New System.Drawing.Size(50, 25)
        Me.lblTtl07.TabIndex = 13
        Me.lblTtl07.Text = "土"
        Me.lblTtl07.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTtl06
        '
        Me.lblTtl06.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblTtl06.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTtl06.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTtl06.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTtl06.Location = New System.Drawing.Point(285, 6)
        Me.lblTtl06.Name = "lblTtl06"
        Me.lblTtl06.Size = New System.Drawing.Size(50, 25)
        Me.lblTtl06.TabIndex = 12
        Me.lblTtl06.Text = "金"
        Me.lblTtl06.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTtl05
        '
        Me.lblTtl05.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblTtl05.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTtl05.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTtl05.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTtl05.Location = New System.Drawing.Point(231, 6)
        Me.lblTtl05.Name = "lblTtl05"
        Me.lblTtl05.Size = New System.Drawing.Size(50, 25)
        Me.lblTtl05.TabIndex = 11
        Me.lblTtl05.Text = "木"
        Me.lblTtl05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTtl04
        '
        Me.lblTtl04.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblTtl04.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTtl04.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTtl04.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTtl04.Location = New System.Drawing.Point(179, 6)
        Me.lblTtl04.Name = "lblTtl04"
        Me.lblTtl04.Size = New System.Drawing.Size(50, 25)
        Me.lblTtl04.TabIndex = 10
        Me.lblTtl04.Text = "水"
        Me.lblTtl04.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTtl03
        '
        Me.lblTtl03.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblTtl03.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTtl03.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTtl03.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTtl03.Location = New System.Drawing.Point(125, 6)
        Me.lblTtl03.Name = "lblTtl03"
        Me.lblTtl03.Size = New System.Drawing.Size(50, 25)
        Me.lblTtl03.TabIndex = 9
        Me.lblTtl03.Text = "火"
        Me.lblTtl03.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTtl02
        '
        Me.lblTtl02.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblTtl02.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTtl02.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTtl02.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTtl02.Location = New System.Drawing.Point(73, 6)
        Me.lblTtl02.Name = "lblTtl02"
        Me.lblTtl02.Size = New System.Drawing.Size(50, 25)
        Me.lblTtl02.TabIndex = 8
        Me.lblTtl02.Text = "月"
        Me.lblTtl02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTtl01
        '
        Me.lblTtl01.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblTtl01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTtl01.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTtl01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblTtl01.Location = New System.Drawing.Point(20, 6)
        Me.lblTtl01.Name = "lblTtl01"
        Me.lblTtl01.Size = New System.Drawing.Size(50, 25)
        Me.lblTtl01.TabIndex = 7
        Me.lblTtl01.Text = "日"
        Me.lblTtl01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlCalendar
        '
        Me.pnlCalendar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlCalendar.Controls.Add(Me.lblNowCHNo)
        Me.pnlCalendar.Controls.Add(Me.lblNowYYYYMM)
        Me.pnlCalendar.Controls.Add(Me.lblTitle)
        Me.pnlCalendar.Controls.Add(Me.btn37)
        Me.pnlCalendar.Controls.Add(Me.btn36)
        Me.pnlCalendar.Controls.Add(Me.btn35)
        Me.pnlCalendar.Controls.Add(Me.btn34)
        Me.pnlCalendar.Controls.Add(Me.btn33)
        Me.pnlCalendar.Controls.Add(Me.btn32)
        Me.pnlCalendar.Controls.Add(Me.btn31)
        Me.pnlCalendar.Controls.Add(Me.btn30)
        Me.pnlCalendar.Controls.Add(Me.btn29)
        Me.pnlCalendar.Controls.Add(Me.btn28)
        Me.pnlCalendar.Controls.Add(Me.btn27)
        Me.pnlCalendar.Controls.Add(Me.btn26)
        Me.pnlCalendar.Controls.Add(Me.btn25)
        Me.pnlCalendar.Controls.Add(Me.btn24)
        Me.pnlCalendar.Controls.Add(Me.btn23)
        Me.pnlCalendar.Controls.Add(Me.btn22)
        Me.pnlCalendar.Controls.Add(Me.btn21)
        Me.pnlCalendar.Controls.Add(Me.btn20)
        Me.pnlCalendar.Controls.Add(Me.btn19)
        Me.pnlCalendar.Controls.Add(Me.btn18)
        Me.pnlCalendar.Controls.Add(Me.btn17)
        Me.pnlCalendar.Controls.Add(Me.btn16)
        Me.pnlCalendar.Controls.Add(Me.btn15)
        Me.pnlCalendar.Controls.Add(Me.btn14)
        Me.pnlCalendar.Controls.Add(Me.btn13)
        Me.pnlCalendar.Controls.Add(Me.btn12)
        Me.pnlCalendar.Controls.Add(Me.btn11)
        Me.pnlCalendar.Controls.Add(Me.btn10)
        Me.pnlCalendar.Controls.Add(Me.btn09)
        Me.pnlCalendar.Controls.Add(Me.btn08)
        Me.pnlCalendar.Controls.Add(Me.btn07)
        Me.pnlCalendar.Controls.Add(Me.btn06)
        Me.pnlCalendar.Controls.Add(Me.btn05)
        Me.pnlCalendar.Controls.Add(Me.btn04)
        Me.pnlCalendar.Controls.Add(Me.btn03)
        Me.pnlCalendar.Controls.Add(Me.btn02)
        Me.pnlCalendar.Controls.Add(Me.btn01)
        Me.pnlCalendar.Location = New System.Drawing.Point(12, 32)
        Me.pnlCalendar.Name = "pnlCalendar"
        Me.pnlCalendar.Size = New System.Drawing.Size(382, 301)
        Me.pnlCalendar.TabIndex = 10
        '
        'lblNowCHNo
        '
        Me.lblNowCHNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNowCHNo.ForeColor = System.Drawing.Color.Cyan
        Me.lblNowCHNo.Location = New System.Drawing.Point(226, 250)
        Me.lblNowCHNo.Name = "lblNowCHNo"
        Me.lblNowCHNo.Size = New System.Drawing.Size(74, 20)
        Me.lblNowCHNo.TabIndex = 39
        Me.lblNowCHNo.Text = "CH01"
        Me.lblNowCHNo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNowYYYYMM
        '
        Me.lblNowYYYYMM.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNowYYYYMM.ForeColor = System.Drawing.Color.Cyan
        Me.lblNowYYYYMM.Location = New System.Drawing.Point(296, 250)
        Me.lblNowYYYYMM.Name = "lblNowYYYYMM"
        Me.lblNowYYYYMM.Size = New System.Drawing.Size(74, 20)
        Me.lblNowYYYYMM.TabIndex = 38
        Me.lblNowYYYYMM.Text = "YYYY/MM"
        Me.lblNowYYYYMM.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Cyan
        Me.lblTitle.Location = New System.Drawing.Point(123, 281)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(206, 14)
        Me.lblTitle.TabIndex = 37
        Me.lblTitle.Text = "(取得ステータス)"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn37
        '
        Me.btn37.BackColor = System.Drawing.Color.Gray
        Me.btn37.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn37.ForeColor = System.Drawing.Color.Black
        Me.btn37.Location = New System.Drawing.Point(56, 244)
        Me.btn37.Name = "btn37"
        Me.btn37.Size = New System.Drawing.Size(54, 50)
        Me.btn37.TabIndex = 47
        Me.btn37.Text = "01"
        Me.btn37.UseVisualStyleBackColor = False
        '
        'btn36
        '
        Me.btn36.BackColor = System.Drawing.Color.Gray
        Me.btn36.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn36.ForeColor = System.Drawing.Color.Black
        Me.btn36.Location = New System.Drawing.Point(3, 244)
        Me.btn36.Name = "btn36"
        Me.btn36.Size = New System.Drawing.Size(54, 50)
        Me.btn36.TabIndex = 46
        Me.btn36.Text = "01"
        Me.btn36.UseVisualStyleBackColor = False
        '
        'btn35
        '
        Me.btn35.BackColor = System.Drawing.Color.Gray
        Me.btn35.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn35.ForeColor = System.Drawing.Color.Black
        Me.btn35.Location = New System.Drawing.Point(321, 195)
        Me.btn35.Name = "btn35"
        Me.btn35.Size = New System.Drawing.Size(54, 50)
        Me.btn35.TabIndex = 45
        Me.btn35.Text = "01"
        Me.btn35.UseVisualStyleBackColor = False
        '
        'btn34
        '
        Me.btn34.BackColor = System.Drawing.Color.Gray
        Me.btn34.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn34.ForeColor = System.Drawing.Color.Black
        Me.btn34.Location = New System.Drawing.Point(268, 195)
        Me.btn34.Name = "btn34"
        Me.btn34.Size = New System.Drawing.Size(54, 50)
        Me.btn34.TabIndex = 44
        Me.btn34.Text = "01"
        Me.btn34.UseVisualStyleBackColor = False
        '
        'btn33
        '
        Me.btn33.BackColor = System.Drawing.Color.Gray
        Me.btn33.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn33.ForeColor = System.Drawing.Color.Black
        Me.btn33.Location = New System.Drawing.Point(215, 195)
        Me.btn33.Name = "btn33"
        Me.btn33.Size = New System.Drawing.Size(54, 50)
        Me.btn33.TabIndex = 43
        Me.btn33.Text = "01"
        Me.btn33.UseVisualStyleBackColor = False
        '
        'btn32
        '
        Me.btn32.BackColor = System.Drawing.Color.Gray
        Me.btn32.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn32.ForeColor = System.Drawing.Color.Black
        Me.btn32.Location = New System.Drawing.Point(162, 195)
        Me.btn32.Name = "btn32"
        Me.btn32.Size = New System.Drawing.Size(54, 50)
        Me.btn32.TabIndex = 42
        Me.btn32.Text = "01"
        Me.btn32.UseVisualStyleBackColor = False
        '
        'btn31
        '
        Me.btn31.BackColor = System.Drawing.Color.Gray
        Me.btn31.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn31.ForeColor = System.Drawing.Color.Black
        Me.btn31.Location = New System.Drawing.Point(109, 195)
        Me.btn31.Name = "btn31"
        Me.btn31.Size = New System.Drawing.Size(54, 50)
        Me.btn31.TabIndex = 41
        Me.btn31.Text = "01"
        Me.btn31.UseVisualStyleBackColor = False
        '
        'btn30
        '
        Me.btn30.BackColor = System.Drawing.Color.Gray
        Me.btn30.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn30.ForeColor = System.Drawing.Color.Black
        Me.btn30.Location = New System.Drawing.Point(56, 195)
        Me.btn30.Name = "btn30"
        Me.btn30.Size = New System.Drawing.Size(54, 50)
        Me.btn30.TabIndex = 40
        Me.btn30.Text = "01"
        Me.btn30.UseVisualStyleBackColor = False
        '
        'btn29
        '
        Me.btn29.BackColor = System.Drawing.Color.Gray
        Me.btn29.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn29.ForeColor = System.Drawing.Color.Black
        Me.btn29.Location = New System.Drawing.Point(3, 195)
        Me.btn29.Name = "btn29"
        Me.btn29.Size = New System.Drawing.Size(54, 50)
        Me.btn29.TabIndex = 39
        Me.btn29.Text = "01"
        Me.btn29.UseVisualStyleBackColor = False
        '
        'btn28
        '
        Me.btn28.BackColor = System.Drawing.Color.Gray
        Me.btn28.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn28.ForeColor = System.Drawing.Color.Black
        Me.btn28.Location = New System.Drawing.Point(321, 146)
        Me.btn28.Name = "btn28"
        Me.btn28.Size = New System.Drawing.Size(54, 50)
        Me.btn28.TabIndex = 38
        Me.btn28.Text = "01"
        Me.btn28.UseVisualStyleBackColor = False
        '
        'btn27
        '
        Me.btn27.BackColor = System.Drawing.Color.Gray
        Me.btn27.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn27.ForeColor = System.Drawing.Color.Black
        Me.btn27.Location = New System.Drawing.Point(268, 146)
        Me.btn27.Name = "btn27"
        Me.btn27.Size = New System.Drawing.Size(54, 50)
        Me.btn27.TabIndex = 37
        Me.btn27.Text = "01"
        Me.btn27.UseVisualStyleBackColor = False
        '
        'btn26
        '
        Me.btn26.BackColor = System.Drawing.Color.Gray
        Me.btn26.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn26.ForeColor = System.Drawing.Color.Black
        Me.btn26.Location = New System.Drawing.Point(215, 146)
        Me.btn26.Name = "btn26"
        Me.btn26.Size = New System.Drawing.Size(54, 50)
        Me.btn26.TabIndex = 36
        Me.btn26.Text = "01"
        Me.btn26.UseVisualStyleBackColor = False
        '
        'btn25
        '
        Me.btn25.BackColor = System.Drawing.Color.Gray
        Me.btn25.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn25.ForeColor = System.Drawing.Color.Black
        Me.btn25.Location = New System.Drawing.Point(162, 146)
        Me.btn25.Name = "btn25"
        Me.btn25.Size = New System.Drawing.Size(54, 50)
        Me.btn25.TabIndex = 35
        Me.btn25.Text = "01"
        Me.btn25.UseVisualStyleBackColor = False
        '
        'btn24
        '
        Me.btn24.BackColor = System.Drawing.Color.Gray
        Me.btn24.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn24.ForeColor = System.Drawing.Color.Black
        Me.btn24.Location = New System.Drawing.Point(109, 146)
        Me.btn24.Name = "btn24"
        Me.btn24.Size = New System.Drawing.Size(54, 50)
        Me.btn24.TabIndex = 34
        Me.btn24.Text = "01"
        Me.btn24.UseVisualStyleBackColor = False
        '
        'btn23
        '
        Me.btn23.BackColor = System.Drawing.Color.Gray
        Me.btn23.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn23.ForeColor = System.Drawing.Color.Black
        Me.btn23.Location = New System.Drawing.Point(56, 146)
        Me.btn23.Name = "btn23"
        Me.btn23.Size = New System.Drawing.Size(54, 50)
        Me.btn23.TabIndex = 33
        Me.btn23.Text = "01"
        Me.btn23.UseVisualStyleBackColor = False
        '
        'btn22
        '
        Me.btn22.BackColor = System.Drawing.Color.Gray
        Me.btn22.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn22.ForeColor = System.Drawing.Color.Black
        Me.btn22.Location = New System.Drawing.Point(3, 146)
        Me.btn22.Name = "btn22"
        Me.btn22.Size = New System.Drawing.Size(54, 50)
        Me.btn22.TabIndex = 32
        Me.btn22.Text = "01"
        Me.btn22.UseVisualStyleBackColor = False
        '
        'btn21
        '
        Me.btn21.BackColor = System.Drawing.Color.Gray
        Me.btn21.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn21.ForeColor = System.Drawing.Color.Black
        Me.btn21.Location = New System.Drawing.Point(321, 97)
        Me.btn21.Name = "btn21"
        Me.btn21.Size = New System.Drawing.Size(54, 50)
        Me.btn21.TabIndex = 31
        Me.btn21.Text = "01"
        Me.btn21.UseVisualStyleBackColor = False
        '
        'btn20
        '
        Me.btn20.BackColor = System.Drawing.Color.Gray
        Me.btn20.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn20.ForeColor = System.Drawing.Color.Black
        Me.btn20.Location = New System.Drawing.Point(268, 97)
        Me.btn20.Name = "btn20"
        Me.btn20.Size = New System.Drawing.Size(54, 50)
        Me.btn20.TabIndex = 30
        Me.btn20.Text = "01"
        Me.btn20.UseVisualStyleBackColor = False
        '
        'btn19
        '
        Me.btn19.BackColor = System.Drawing.Color.Gray
        Me.btn19.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn19.ForeColor = System.Drawing.Color.Black
        Me.btn19.Location = New System.Drawing.Point(215, 97)
        Me.btn19.Name = "btn19"
        Me.btn19.Size = New System.Drawing.Size(54, 50)
        Me.btn19.TabIndex = 29
        Me.btn19.Text = "01"
        Me.btn19.UseVisualStyleBackColor = False
        '
        'btn18
        '
        Me.btn18.BackColor = System.Drawing.Color.Gray
        Me.btn18.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn18.ForeColor = System.Drawing.Color.Black
        Me.btn18.Location = New System.Drawing.Point(162, 97)
        Me.btn18.Name = "btn18"
        Me.btn18.Size = New System.Drawing.Size(54, 50)
        Me.btn18.TabIndex = 28
        Me.btn18.Text = "01"
        Me.btn18.UseVisualStyleBackColor = False
        '
        'btn17
        '
        Me.btn17.BackColor = System.Drawing.Color.Gray
        Me.btn17.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn17.ForeColor = System.Drawing.Color.Black
        Me.btn17.Location = New System.Drawing.Point(109, 97)
        Me.btn17.Name = "btn17"
        Me.btn17.Size = New System.Drawing.Size(54, 50)
        Me.btn17.TabIndex = 27
        Me.btn17.Text = "01"
        Me.btn17.UseVisualStyleBackColor = False
        '
        'btn16
        '
        Me.btn16.BackColor = System.Drawing.Color.Gray
        Me.btn16.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn16.ForeColor = System.Drawing.Color.Black
        Me.btn16.Location = New System.Drawing.Point(56, 97)
        Me.btn16.Name = "btn16"
        Me.btn16.Size = New System.Drawing.Size(54, 50)
        Me.btn16.TabIndex = 26
        Me.btn16.Text = "01"
        Me.btn16.UseVisualStyleBackColor = False
        '
        'btn15
        '
        Me.btn15.BackColor = System.Drawing.Color.Gray
        Me.btn15.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn15.ForeColor = System.Drawing.Color.Black
        Me.btn15.Location = New System.Drawing.Point(3, 97)
        Me.btn15.Name = "btn15"
        Me.btn15.Size = New System.Drawing.Size(54, 50)
        Me.btn15.TabIndex = 25
        Me.btn15.Text = "01"
        Me.btn15.UseVisualStyleBackColor = False
        '
        'btn14
        '
        Me.btn14.BackColor = System.Drawing.Color.Gray
        Me.btn14.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn14.ForeColor = System.Drawing.Color.Black
        Me.btn14.Location = New System.Drawing.Point(321, 48)
        Me.btn14.Name = "btn14"
        Me.btn14.Size = New System.Drawing.Size(54, 50)
        Me.btn14.TabIndex = 24
        Me.btn14.Text = "01"
        Me.btn14.UseVisualStyleBackColor = False
        '
        'btn13
        '
        Me.btn13.BackColor = System.Drawing.Color.Gray
        Me.btn13.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn13.ForeColor = System.Drawing.Color.Black
        Me.btn13.Location = New System.Drawing.Point(268, 48)
        Me.btn13.Name = "btn13"
        Me.btn13.Size = New System.Drawing.Size(54, 50)
        Me.btn13.TabIndex = 23
        Me.btn13.Text = "01"
        Me.btn13.UseVisualStyleBackColor = False
        '
        'btn12
        '
        Me.btn12.BackColor = System.Drawing.Color.Gray
        Me.btn12.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn12.ForeColor = System.Drawing.Color.Black
        Me.btn12.Location = New System.Drawing.Point(215, 48)
        Me.btn12.Name = "btn12"
        Me.btn12.Size = New System.Drawing.Size(54, 50)
        Me.btn12.TabIndex = 22
        Me.btn12.Text = "01"
        Me.btn12.UseVisualStyleBackColor = False
        '
        'btn11
        '
        Me.btn11.BackColor = System.Drawing.Color.Gray
        Me.btn11.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn11.ForeColor = System.Drawing.Color.Black
        Me.btn11.Location = New System.Drawing.Point(162, 48)
        Me.btn11.Name = "btn11"
        Me.btn11.Size = New System.Drawing.Size(54, 50)
        Me.btn11.TabIndex = 21
        Me.btn11.Text = "01"
        Me.btn11.UseVisualStyleBackColor = False
        '
        'btn10
        '
        Me.btn10.BackColor = System.Drawing.Color.Gray
        Me.btn10.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn10.ForeColor = System.Drawing.Color.Black
        Me.btn10.Location = New System.Drawing.Point(109, 48)
        Me.btn10.Name = "btn10"
        Me.btn10.Size = New System.Drawing.Size(54, 50)
        Me.btn10.TabIndex = 20
        Me.btn10.Text = "01"
        Me.btn10.UseVisualStyleBackColor = False
        '
        'btn09
        '
        Me.btn09.BackColor = System.Drawing.Color.Gray
        Me.btn09.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn09.ForeColor = System.Drawing.Color.Black
        Me.btn09.Location = New System.Drawing.Point(56, 48)
        Me.btn09.Name = "btn09"
        Me.btn09.Size = New System.Drawing.Size(54, 50)
        Me.btn09.TabIndex = 19
        Me.btn09.Text = "01"
        Me.btn09.UseVisualStyleBackColor = False
        '
        'btn08
        '
        Me.btn08.BackColor = System.Drawing.Color.Gray
        Me.btn08.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn08.ForeColor = System.Drawing.Color.Black
        Me.btn08.Location = New System.Drawing.Point(3, 48)
        Me.btn08.Name = "btn08"
        Me.btn08.Size = New System.Drawing.Size(54, 50)
        Me.btn08.TabIndex = 18
        Me.btn08.Text = "01"
        Me.btn08.UseVisualStyleBackColor = False
        '
        'btn07
        '
        Me.btn07.BackColor = System.Drawing.Color.Gray
        Me.btn07.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn07.ForeColor = System.Drawing.Color.Black
        Me.btn07.Location = New System.Drawing.Point(321, -1)
        Me.btn07.Name = "btn07"
        Me.btn07.Size = New System.Drawing.Size(54, 50)
        Me.btn07.TabIndex = 17
        Me.btn07.Text = "01"
        Me.btn07.UseVisualStyleBackColor = False
        '
        'btn06
        '
        Me.btn06.BackColor = System.Drawing.Color.Gray
        Me.btn06.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn06.ForeColor = System.Drawing.Color.Black
        Me.btn06.Location = New System.Drawing.Point(268, -1)
        Me.btn06.Name = "btn06"
        Me.btn06.Size = New System.Drawing.Size(54, 50)
        Me.btn06.TabIndex = 16
        Me.btn06.Text = "01"
        Me.btn06.UseVisualStyleBackColor = False
        '
        'btn05
        '
        Me.btn05.BackColor = System.Drawing.Color.Gray
        Me.btn05.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn05.ForeColor = System.Drawing.Color.Black
        Me.btn05.Location = New System.Drawing.Point(215, -1)
        Me.btn05.Name = "btn05"
        Me.btn05.Size = New System.Drawing.Size(54, 50)
        Me.btn05.TabIndex = 15
        Me.btn05.Text = "01"
        Me.btn05.UseVisualStyleBackColor = False
        '
        'btn04
        '
        Me.btn04.BackColor = System.Drawing.Color.Gray
        Me.btn04.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn04.ForeColor = System.Drawing.Color.Black
        Me.btn04.Location = New System.Drawing.Point(162, -1)
        Me.btn04.Name = "btn04"
        Me.btn04.Size = New System.Drawing.Size(54, 50)
        Me.btn04.TabIndex = 14
        Me.btn04.Text = "01"
        Me.btn04.UseVisualStyleBackColor = False
        '
        'btn03
        '
        Me.btn03.BackColor = System.Drawing.Color.Gray
        Me.btn03.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn03.ForeColor = System.Drawing.Color.Black
        Me.btn03.Location = New System.Drawing.Point(109, -1)
        Me.btn03.Name = "btn03"
        Me.btn03.Size = New System.Drawing.Size(54, 50)
        Me.btn03.TabIndex = 13
        Me.btn03.Text = "01"
        Me.btn03.UseVisualStyleBackColor = False
        '
        'btn02
        '
        Me.btn02.BackColor = System.Drawing.Color.Gray
        Me.btn02.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn02.ForeColor = System.Drawing.Color.Black
        Me.btn02.Location = New System.Drawing.Point(56, -1)
        Me.btn02.Name = "btn02"
        Me.btn02.Size = New System.Drawing.Size(54, 50)
        Me.btn02.TabIndex = 12
        Me.btn02.Text = "01"
        Me.btn02.UseVisualStyleBackColor = False
        '
        'btn01
        '
        Me.btn01.BackColor = System.Drawing.Color.Gray
        Me.btn01.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn01.ForeColor = System.Drawing.Color.Black
        Me.btn01.Location = New System.Drawing.Point(3, -1)
        Me.btn01.Name = "btn01"
        Me.btn01.Size = New System.Drawing.Size(54, 50)
        Me.btn01.TabIndex = 11
        Me.btn01.Text = "01"
        Me.btn01.UseVisualStyleBackColor = False
        '
        'tmrRnRetryTimer
        '
        '
        'tmrOneTime
        '
        '
        'FrmEcoRead
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Green
        Me.ClientSize = New System.Drawing.Size(414, 691)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlMainCalendar)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "FrmEcoRead"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        CType(Me.picANIMATION, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.pnlMainCalendar.ResumeLayout(False)
        Me.pnlCalendar.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLblMsg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl01 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblProgress2 As System.Windows.Forms.Label
    Friend WithEvents lblProgress1 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents tmrWaitTimeOut As System.Windows.Forms.Timer
    Friend WithEvents lbl00 As System.Windows.Forms.Label
    Friend WithEvents lbl02 As System.Windows.Forms.Label
    Friend WithEvents cmbTOCHNO As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFRCHNO As System.Windows.Forms.ComboBox
    Friend WithEvents pnlMainCalendar As System.Windows.Forms.Panel
    Friend WithEvents lblTtl07 As System.Windows.Forms.Label
    Friend WithEvents lblTtl06 As System.Windows.Forms.Label
    Friend WithEvents lblTtl05 As System.Windows.Forms.Label
    Friend WithEvents lblTtl04 As System.Windows.Forms.Label
    Friend WithEvents lblTtl03 As System.Windows.Forms.Label
    Friend WithEvents lblTtl02 As System.Windows.Forms.Label
    Friend WithEvents lblTtl01 As System.Windows.Forms.Label
    Friend WithEvents pnlCalendar As System.Windows.Forms.Panel
    Friend WithEvents btn37 As System.Windows.Forms.Button
    Friend WithEvents btn36 As System.Windows.Forms.Button
    Friend WithEvents btn35 As System.Windows.Forms.Button
    Friend WithEvents btn34 As System.Windows.Forms.Button
    Friend WithEvents btn33 As System.Windows.Forms.Button
    Friend WithEvents btn32 As System.Windows.Forms.Button
    Friend WithEvents btn31 As System.Windows.Forms.Button
    Friend WithEvents btn30 As System.Windows.Forms.Button
    Friend WithEvents btn29 As System.Windows.Forms.Button
    Friend WithEvents btn28 As System.Windows.Forms.Button
    Friend WithEvents btn27 As System.Windows.Forms.Button
    Friend WithEvents btn26 As System.Windows.Forms.Button
    Friend WithEvents btn25 As System.Windows.Forms.Button
    Friend WithEvents btn24 As System.Windows.Forms.Button
    Friend WithEvents btn23 As System.Windows.Forms.Button
    Friend WithEvents btn22 As System.Windows.Forms.Button
    Friend WithEvents btn21 As System.Windows.Forms.Button
    Friend WithEvents btn20 As System.Windows.Forms.Button
    Friend WithEvents btn19 As System.Windows.Forms.Button
    Friend WithEvents btn18 As System.Windows.Forms.Button
    Friend WithEvents btn17 As System.Windows.Forms.Button
    Friend WithEvents btn16 As System.Windows.Forms.Button
    Friend WithEvents btn15 As System.Windows.Forms.Button
    Friend WithEvents btn14 As System.Windows.Forms.Button
    Friend WithEvents btn13 As System.Windows.Forms.Button
    Friend WithEvents btn12 As System.Windows.Forms.Button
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
    Friend WithEvents lblNowYYYYMM As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents tmrRnRetryTimer As System.Windows.Forms.Timer
    Friend WithEvents lblNowCHNo As System.Windows.Forms.Label
    Friend WithEvents tmrOneTime As System.Windows.Forms.Timer
    Friend WithEvents btnCHSet As System.Windows.Forms.Button
    Friend WithEvents lblCNSTRAIGHTCHNO As System.Windows.Forms.Label
    Friend WithEvents picANIMATION As System.Windows.Forms.PictureBox
End Class
