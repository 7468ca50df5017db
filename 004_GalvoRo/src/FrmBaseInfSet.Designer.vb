<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBaseInfSet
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
        Me.cmbAlarmMail = New System.Windows.Forms.ComboBox()
        Me.lbl10 = New System.Windows.Forms.Label()
        Me.lbl09 = New System.Windows.Forms.Label()
        Me.lbl08 = New System.Windows.Forms.Label()
        Me.lbl27 = New System.Windows.Forms.Label()
        Me.lbl26 = New System.Windows.Forms.Label()
        Me.txtMINUConnect = New System.Windows.Forms.TextBox()
        Me.txtHOURConnect = New System.Windows.Forms.TextBox()
        Me.lbl25 = New System.Windows.Forms.Label()
        Me.lbl24 = New System.Windows.Forms.Label()
        Me.txtMINUDisConn = New System.Windows.Forms.TextBox()
        Me.txtHOURDisConn = New System.Windows.Forms.TextBox()
        Me.cmbMonthlyMail = New System.Windows.Forms.ComboBox()
        Me.lbl06 = New System.Windows.Forms.Label()
        Me.cmbAutoConnect = New System.Windows.Forms.ComboBox()
        Me.lbl07 = New System.Windows.Forms.Label()
        Me.lbl23 = New System.Windows.Forms.Label()
        Me.lbl22 = New System.Windows.Forms.Label()
        Me.txtMINUTE = New System.Windows.Forms.TextBox()
        Me.txtHOUR = New System.Windows.Forms.TextBox()
        Me.lbl04 = New System.Windows.Forms.Label()
        Me.cmbLastMonthAutoRead = New System.Windows.Forms.ComboBox()
        Me.lbl05 = New System.Windows.Forms.Label()
        Me.cmbLastDayAutoRead = New System.Windows.Forms.ComboBox()
        Me.lbl11 = New System.Windows.Forms.Label()
        Me.lbl03 = New System.Windows.Forms.Label()
        Me.txtRIKIRITU = New System.Windows.Forms.TextBox()
        Me.lbl02 = New System.Windows.Forms.Label()
        Me.lbl01 = New System.Windows.Forms.Label()
        Me.txtNumKOKI = New System.Windows.Forms.TextBox()
        Me.pnlMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Navy
        Me.btnCancel.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(2, 489)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(110, 35)
        Me.btnCancel.TabIndex = 14
        Me.btnCancel.Text = "戻る"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.Red
        Me.btnOK.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.White
        Me.btnOK.Location = New System.Drawing.Point(352, 489)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(118, 35)
        Me.btnOK.TabIndex = 13
        Me.btnOK.Text = "登録"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'pnlMain
        '
        Me.pnlMain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlMain.Controls.Add(Me.cmbAlarmMail)
        Me.pnlMain.Controls.Add(Me.lbl10)
        Me.pnlMain.Controls.Add(Me.lbl09)
        Me.pnlMain.Controls.Add(Me.lbl08)
        Me.pnlMain.Controls.Add(Me.lbl27)
        Me.pnlMain.Controls.Add(Me.lbl26)
        Me.pnlMain.Controls.Add(Me.txtMINUConnect)
        Me.pnlMain.Controls.Add(Me.txtHOURConnect)
        Me.pnlMain.Controls.Add(Me.lbl25)
        Me.pnlMain.Controls.Add(Me.lbl24)
        Me.pnlMain.Controls.Add(Me.txtMINUDisConn)
        Me.pnlMain.Controls.Add(Me.txtHOURDisConn)
        Me.pnlMain.Controls.Add(Me.cmbMonthlyMail)
        Me.pnlMain.Controls.Add(Me.lbl06)
        Me.pnlMain.Controls.Add(Me.cmbAutoConnect)
        Me.pnlMain.Controls.Add(Me.lbl07)
        Me.pnlMain.Controls.Add(Me.lbl23)
        Me.pnlMain.Controls.Add(Me.lbl22)
        Me.pnlMain.Controls.Add(Me.txtMINUTE)
        Me.pnlMain.Controls.Add(Me.txtHOUR)
        Me.pnlMain.Controls.Add(Me.lbl04)
        Me.pnlMain.Controls.Add(Me.cmbLastMonthAutoRead)
        Me.pnlMain.Controls.Add(Me.lbl05)
        Me.pnlMain.Controls.Add(Me.cmbLastDayAutoRead)
        Me.pnlMain.Controls.Add(Me.lbl11)
        Me.pnlMain.Controls.Add(Me.lbl03)
        Me.pnlMain.Controls.Add(Me.txtRIKIRITU)
        Me.pnlMain.Controls.Add(Me.lbl02)
        Me.pnlMain.Controls.Add(Me.lbl01)
        Me.pnlMain.Controls.Add(Me.txtNumKOKI)
        Me.pnlMain.Location = New System.Drawing.Point(3, 2)
        Me.pnlMain.Margin = New System.Windows.Forms.Padding(8, 7, 8, 7)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(465, 487)
        Me.pnlMain.TabIndex = 0
        '
        'cmbAlarmMail
        '
        Me.cmbAlarmMail.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAlarmMail.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbAlarmMail.FormattingEnabled = True
        Me.cmbAlarmMail.Location = New System.Drawing.Point(288, 285)
        Me.cmbAlarmMail.Name = "cmbAlarmMail"
        Me.cmbAlarmMail.Size = New System.Drawing.Size(98, 35)
        Me.cmbAlarmMail.TabIndex = 7
        '
        'lbl10
        '
        Me.lbl10.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl10.Location = New System.Drawing.Point(5, 290)
        Me.lbl10.Name = "lbl10"
        Me.lbl10.Size = New System.Drawing.Size(274, 27)
        Me.lbl10.TabIndex = 28
        Me.lbl10.Text = "アラームメール送信"
        '
        'lbl09
        '
        Me.lbl09.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl09.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl09.Location = New System.Drawing.Point(5, 437)
        Me.lbl09.Name = "lbl09"
        Me.lbl09.Size = New System.Drawing.Size(281, 27)
        Me.lbl09.TabIndex = 27
        Me.lbl09.Text = "「接続」にする時分"
        '
        'lbl08
        '
        Me.lbl08.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl08.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl08.Location = New System.Drawing.Point(5, 397)
        Me.lbl08.Name = "lbl08"
        Me.lbl08.Size = New System.Drawing.Size(281, 27)
        Me.lbl08.TabIndex = 26
        Me.lbl08.Text = "「切断」にする時分"
        '
        'lbl27
        '
        Me.lbl27.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl27.Location = New System.Drawing.Point(418, 437)
        Me.lbl27.Name = "lbl27"
        Me.lbl27.Size = New System.Drawing.Size(38, 27)
        Me.lbl27.TabIndex = 25
        Me.lbl27.Text = "分"
        '
        'lbl26
        '
        Me.lbl26.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl26.Location = New System.Drawing.Point(332, 437)
        Me.lbl26.Name = "lbl26"
        Me.lbl26.Size = New System.Drawing.Size(38, 27)
        Me.lbl26.TabIndex = 24
        Me.lbl26.Text = "時"
        '
        'txtMINUConnect
        '
        Me.txtMINUConnect.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMINUConnect.Location = New System.Drawing.Point(373, 432)
        Me.txtMINUConnect.Name = "txtMINUConnect"
        Me.txtMINUConnect.Size = New System.Drawing.Size(44, 34)
        Me.txtMINUConnect.TabIndex = 12
        Me.txtMINUConnect.Text = "15"
        Me.txtMINUConnect.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHOURConnect
        '
        Me.txtHOURConnect.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHOURConnect.Location = New System.Drawing.Point(287, 432)
        Me.txtHOURConnect.Name = "txtHOURConnect"
        Me.txtHOURConnect.Size = New System.Drawing.Size(44, 34)
        Me.txtHOURConnect.TabIndex = 11
        Me.txtHOURConnect.Text = "0"
        Me.txtHOURConnect.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl25
        '
        Me.lbl25.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl25.Location = New System.Drawing.Point(418, 397)
        Me.lbl25.Name = "lbl25"
        Me.lbl25.Size = New System.Drawing.Size(38, 27)
        Me.lbl25.TabIndex = 21
        Me.lbl25.Text = "分"
        '
        'lbl24
        '
        Me.lbl24.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl24.Location = New System.Drawing.Point(332, 397)
        Me.lbl24.Name = "lbl24"
        Me.lbl24.Size = New System.Drawing.Size(38, 27)
        Me.lbl24.TabIndex = 20
        Me.lbl24.Text = "時"
        '
        'txtMINUDisConn
        '
        Me.txtMINUDisConn.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMINUDisConn.Location = New System.Drawing.Point(373, 392)
        Me.txtMINUDisConn.Name = "txtMINUDisConn"
        Me.txtMINUDisConn.Size = New System.Drawing.Size(44, 34)
        Me.txtMINUDisConn.TabIndex = 10
        Me.txtMINUDisConn.Text = "15"
        Me.txtMINUDisConn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHOURDisConn
        '
        Me.txtHOURDisConn.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHOURDisConn.Location = New System.Drawing.Point(287, 392)
        Me.txtHOURDisConn.Name = "txtHOURDisConn"
        Me.txtHOURDisConn.Size = New System.Drawing.Size(44, 34)
        Me.txtHOURDisConn.TabIndex = 9
        Me.txtHOURDisConn.Text = "0"
        Me.txtHOURDisConn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbMonthlyMail
        '
        Me.cmbMonthlyMail.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMonthlyMail.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbMonthlyMail.FormattingEnabled = True
        Me.cmbMonthlyMail.Location = New System.Drawing.Point(288, 245)
        Me.cmbMonthlyMail.Name = "cmbMonthlyMail"
        Me.cmbMonthlyMail.Size = New System.Drawing.Size(98, 35)
        Me.cmbMonthlyMail.TabIndex = 6
        '
        'lbl06
        '
        Me.lbl06.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl06.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl06.Location = New System.Drawing.Point(5, 250)
        Me.lbl06.Name = "lbl06"
        Me.lbl06.Size = New System.Drawing.Size(274, 27)
        Me.lbl06.TabIndex = 17
        Me.lbl06.Text = "月次メール自動送信"
        '
        'cmbAutoConnect
        '
        Me.cmbAutoConnect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAutoConnect.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbAutoConnect.FormattingEnabled = True
        Me.cmbAutoConnect.Location = New System.Drawing.Point(288, 336)
        Me.cmbAutoConnect.Name = "cmbAutoConnect"
        Me.cmbAutoConnect.Size = New System.Drawing.Size(98, 35)
        Me.cmbAutoConnect.TabIndex = 8
        '
        'lbl07
        '
        Me.lbl07.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl07.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl07.Location = New System.Drawing.Point(5, 341)
        Me.lbl07.Name = "lbl07"
        Me.lbl07.Size = New System.Drawing.Size(301, 27)
        Me.lbl07.TabIndex = 15
        Me.lbl07.Text = "起動時自動接続"
        '
        'lbl23
        '
        Me.lbl23.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl23.Location = New System.Drawing.Point(419, 155)
        Me.lbl23.Name = "lbl23"
        Me.lbl23.Size = New System.Drawing.Size(38, 27)
        Me.lbl23.TabIndex = 14
        Me.lbl23.Text = "分"
        '
        'lbl22
        '
        Me.lbl22.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl22.Location = New System.Drawing.Point(333, 155)
        Me.lbl22.Name = "lbl22"
        Me.lbl22.Size = New System.Drawing.Size(38, 27)
        Me.lbl22.TabIndex = 13
        Me.lbl22.Text = "時"
        '
        'txtMINUTE
        '
        Me.txtMINUTE.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMINUTE.Location = New System.Drawing.Point(374, 150)
        Me.txtMINUTE.Name = "txtMINUTE"
        Me.txtMINUTE.Size = New System.Drawing.Size(44, 34)
        Me.txtMINUTE.TabIndex = 4
        Me.txtMINUTE.Text = "15"
        Me.txtMINUTE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHOUR
        '
        Me.txtHOUR.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHOUR.Location = New System.Drawing.Point(288, 150)
        Me.txtHOUR.Name = "txtHOUR"
        Me.txtHOUR.Size = New System.Drawing.Size(44, 34)
        Me.txtHOUR.TabIndex = 3
        Me.txtHOUR.Text = "0"
        Me.txtHOUR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl04
        '
        Me.lbl04.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl04.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl04.Location = New System.Drawing.Point(4, 155)
        Me.lbl04.Name = "lbl04"
        Me.lbl04.Size = New System.Drawing.Size(276, 27)
        Me.lbl04.TabIndex = 10
        Me.lbl04.Text = "取得時分"
        Me.lbl04.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbLastMonthAutoRead
        '
        Me.cmbLastMonthAutoRead.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLastMonthAutoRead.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbLastMonthAutoRead.FormattingEnabled = True
        Me.cmbLastMonthAutoRead.Location = New System.Drawing.Point(288, 190)
        Me.cmbLastMonthAutoRead.Name = "cmbLastMonthAutoRead"
        Me.cmbLastMonthAutoRead.Size = New System.Drawing.Size(98, 35)
        Me.cmbLastMonthAutoRead.TabIndex = 5
        '
        'lbl05
        '
        Me.lbl05.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl05.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl05.Location = New System.Drawing.Point(5, 195)
        Me.lbl05.Name = "lbl05"
        Me.lbl05.Size = New System.Drawing.Size(281, 27)
        Me.lbl05.TabIndex = 8
        Me.lbl05.Text = "前月データ自動取得"
        '
        'cmbLastDayAutoRead
        '
        Me.cmbLastDayAutoRead.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLastDayAutoRead.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbLastDayAutoRead.FormattingEnabled = True
        Me.cmbLastDayAutoRead.Location = New System.Drawing.Point(288, 110)
        Me.cmbLastDayAutoRead.Name = "cmbLastDayAutoRead"
        Me.cmbLastDayAutoRead.Size = New System.Drawing.Size(98, 35)
        Me.cmbLastDayAutoRead.TabIndex = 2
        '
        'lbl11
        '
        Me.lbl11.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl11.Location = New System.Drawing.Point(393, 55)
        Me.lbl11.Name = "lbl11"
        Me.lbl11.Size = New System.Drawing.Size(38, 27)
        Me.lbl11.TabIndex = 6
        Me.lbl11.Text = "%"
        '
        'lbl03
        '
        Me.lbl03.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl03.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl03.Location = New System.Drawing.Point(5, 115)
        Me.lbl03.Name = "lbl03"
        Me.lbl03.Size = New System.Drawing.Size(281, 27)
        Me.lbl03.TabIndex = 5
        Me.lbl03.Text = "前日データ自動取得"
        '
        'txtRIKIRITU
        '
        Me.txtRIKIRITU.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtRIKIRITU.Location = New System.Drawing.Point(288, 50)
        Me.txtRIKIRITU.Name = "txtRIKIRITU"
        Me.txtRIKIRITU.Size = New System.Drawing.Size(99, 34)
        Me.txtRIKIRITU.TabIndex = 1
        Me.txtRIKIRITU.Text = "92"
        Me.txtRIKIRITU.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl02
        '
        Me.lbl02.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl02.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl02.Location = New System.Drawing.Point(5, 55)
        Me.lbl02.Name = "lbl02"
        Me.lbl02.Size = New System.Drawing.Size(277, 27)
        Me.lbl02.TabIndex = 4
        Me.lbl02.Text = "力率"
        '
        'lbl01
        '
        Me.lbl01.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbl01.Location = New System.Drawing.Point(5, 15)
        Me.lbl01.Name = "lbl01"
        Me.lbl01.Size = New System.Drawing.Size(278, 27)
        Me.lbl01.TabIndex = 3
        Me.lbl01.Text = "子機数"
        '
        'txtNumKOKI
        '
        Me.txtNumKOKI.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtNumKOKI.Location = New System.Drawing.Point(288, 10)
        Me.txtNumKOKI.Name = "txtNumKOKI"
        Me.txtNumKOKI.Size = New System.Drawing.Size(99, 34)
        Me.txtNumKOKI.TabIndex = 0
        Me.txtNumKOKI.Text = "10"
        Me.txtNumKOKI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'FrmBaseInfSet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(471, 527)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "FrmBaseInfSet"
        Me.Text = "基本設定"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents lbl01 As System.Windows.Forms.Label
    Friend WithEvents txtNumKOKI As System.Windows.Forms.TextBox
    Friend WithEvents txtRIKIRITU As System.Windows.Forms.TextBox
    Friend WithEvents lbl02 As System.Windows.Forms.Label
    Friend WithEvents lbl23 As System.Windows.Forms.Label
    Friend WithEvents lbl22 As System.Windows.Forms.Label
    Friend WithEvents txtMINUTE As System.Windows.Forms.TextBox
    Friend WithEvents txtHOUR As System.Windows.Forms.TextBox
    Friend WithEvents lbl04 As System.Windows.Forms.Label
    Friend WithEvents cmbLastMonthAutoRead As System.Windows.Forms.ComboBox
    Friend WithEvents lbl05 As System.Windows.Forms.Label
    Friend WithEvents cmbLastDayAutoRead As System.Windows.Forms.ComboBox
    Friend WithEvents lbl11 As System.Windows.Forms.Label
    Friend WithEvents lbl03 As System.Windows.Forms.Label
    Friend WithEvents cmbAutoConnect As System.Windows.Forms.ComboBox
    Friend WithEvents lbl07 As System.Windows.Forms.Label
    Friend WithEvents cmbMonthlyMail As System.Windows.Forms.ComboBox
    Friend WithEvents lbl06 As System.Windows.Forms.Label
    Friend WithEvents lbl09 As System.Windows.Forms.Label
    Friend WithEvents lbl08 As System.Windows.Forms.Label
    Friend WithEvents lbl27 As System.Windows.Forms.Label
    Friend WithEvents lbl26 As System.Windows.Forms.Label
    Friend WithEvents txtMINUConnect As System.Windows.Forms.TextBox
    Friend WithEvents txtHOURConnect As System.Windows.Forms.TextBox
    Friend WithEvents lbl25 As System.Windows.Forms.Label
    Friend WithEvents lbl24 As System.Windows.Forms.Label
    Friend WithEvents txtMINUDisConn As System.Windows.Forms.TextBox
    Friend WithEvents txtHOURDisConn As System.Windows.Forms.TextBox
    Friend WithEvents cmbAlarmMail As System.Windows.Forms.ComboBox
    Friend WithEvents lbl10 As System.Windows.Forms.Label
End Class
