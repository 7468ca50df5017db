<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTimeSet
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblTitle02 = New System.Windows.Forms.Label()
        Me.lblTtl01 = New System.Windows.Forms.Label()
        Me.txtPCHHMMSS = New System.Windows.Forms.TextBox()
        Me.txtPCYYYYMMDD = New System.Windows.Forms.TextBox()
        Me.txtHHMMSS = New System.Windows.Forms.TextBox()
        Me.txtYYYYMMDD = New System.Windows.Forms.TextBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.tmrSystem = New System.Windows.Forms.Timer(Me.components)
        Me.txtEvent = New System.Windows.Forms.TextBox()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblTitle02)
        Me.Panel1.Controls.Add(Me.lblTtl01)
        Me.Panel1.Controls.Add(Me.txtPCHHMMSS)
        Me.Panel1.Controls.Add(Me.txtPCYYYYMMDD)
        Me.Panel1.Controls.Add(Me.txtHHMMSS)
        Me.Panel1.Controls.Add(Me.txtYYYYMMDD)
        Me.Panel1.Location = New System.Drawing.Point(4, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(420, 202)
        Me.Panel1.TabIndex = 0
        '
        'lblTitle02
        '
        Me.lblTitle02.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle02.Location = New System.Drawing.Point(34, 110)
        Me.lblTitle02.Name = "lblTitle02"
        Me.lblTitle02.Size = New System.Drawing.Size(340, 27)
        Me.lblTitle02.TabIndex = 7
        Me.lblTitle02.Text = "パソコン現在時刻"
        Me.lblTitle02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTtl01
        '
        Me.lblTtl01.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTtl01.Location = New System.Drawing.Point(6, 21)
        Me.lblTtl01.Name = "lblTtl01"
        Me.lblTtl01.Size = New System.Drawing.Size(400, 27)
        Me.lblTtl01.TabIndex = 6
        Me.lblTtl01.Text = "親機/中継器現在年月日時刻"
        Me.lblTtl01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPCHHMMSS
        '
        Me.txtPCHHMMSS.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPCHHMMSS.Location = New System.Drawing.Point(221, 139)
        Me.txtPCHHMMSS.Name = "txtPCHHMMSS"
        Me.txtPCHHMMSS.Size = New System.Drawing.Size(155, 34)
        Me.txtPCHHMMSS.TabIndex = 3
        Me.txtPCHHMMSS.Text = "09:20:51"
        Me.txtPCHHMMSS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPCYYYYMMDD
        '
        Me.txtPCYYYYMMDD.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPCYYYYMMDD.Location = New System.Drawing.Point(32, 139)
        Me.txtPCYYYYMMDD.Name = "txtPCYYYYMMDD"
        Me.txtPCYYYYMMDD.Size = New System.Drawing.Size(188, 34)
        Me.txtPCYYYYMMDD.TabIndex = 2
        Me.txtPCYYYYMMDD.Text = "2017/01/31"
        Me.txtPCYYYYMMDD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtHHMMSS
        '
        Me.txtHHMMSS.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHHMMSS.Location = New System.Drawing.Point(221, 55)
        Me.txtHHMMSS.Name = "txtHHMMSS"
        Me.txtHHMMSS.Size = New System.Drawing.Size(155, 34)
        Me.txtHHMMSS.TabIndex = 1
        Me.txtHHMMSS.Text = "09:30:51"
        Me.txtHHMMSS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtYYYYMMDD
        '
        Me.txtYYYYMMDD.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtYYYYMMDD.Location = New System.Drawing.Point(32, 55)
        Me.txtYYYYMMDD.Name = "txtYYYYMMDD"
        Me.txtYYYYMMDD.Size = New System.Drawing.Size(187, 34)
        Me.txtYYYYMMDD.TabIndex = 0
        Me.txtYYYYMMDD.Text = "2017/01/31"
        Me.txtYYYYMMDD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Navy
        Me.btnCancel.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(5, 210)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(124, 41)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "戻る"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.Red
        Me.btnOK.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.White
        Me.btnOK.Location = New System.Drawing.Point(301, 210)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(124, 41)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "設定"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'txtEvent
        '
        Me.txtEvent.Location = New System.Drawing.Point(177, 231)
        Me.txtEvent.Name = "txtEvent"
        Me.txtEvent.Size = New System.Drawing.Size(36, 19)
        Me.txtEvent.TabIndex = 6
        Me.txtEvent.Visible = False
        '
        'FrmTimeSet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(429, 260)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtEvent)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FrmTimeSet"
        Me.Text = "時刻設定"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle02 As System.Windows.Forms.Label
    Friend WithEvents lblTtl01 As System.Windows.Forms.Label
    Friend WithEvents txtPCHHMMSS As System.Windows.Forms.TextBox
    Friend WithEvents txtPCYYYYMMDD As System.Windows.Forms.TextBox
    Friend WithEvents txtHHMMSS As System.Windows.Forms.TextBox
    Friend WithEvents txtYYYYMMDD As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents tmrSystem As System.Windows.Forms.Timer
    Friend WithEvents txtEvent As System.Windows.Forms.TextBox
End Class
