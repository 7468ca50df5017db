Option Strict Off
Option Explicit On
''' <summary>
''' Mail account: SMTP server and port, user, password, sender address (MAILINF.INI, which SendMail.exe
''' reads beside the program) and MAILSENDOPTION (1 = SendMail.exe uses its own settings).
''' </summary>
Public Class FrmMailBaseInfSet
    Inherits System.Windows.Forms.Form

    Public Sub New()
        DoInitSimpleForm(Me, "メール基本設定", 6)
        Dim txtSMTP As TextBox = DoAddField(Me, 0, "SMTPサーバー", G_SendFrSMTP)
        Dim txtUser As TextBox = DoAddField(Me, 1, "ユーザー", G_FromUser)
        Dim txtPass As TextBox = DoAddField(Me, 2, "パスワード", G_FromPassword, True)
        Dim txtAdr As TextBox = DoAddField(Me, 3, "送信元アドレス", G_FromMailAdr)
        Dim txtPort As TextBox = DoAddField(Me, 4, "SMTPポート", G_SendFrSMTPPort.ToString)
        ' The box sits at y = 8 + 5 * 28 = 148. It is checked for any nonzero G_MailSendOption.
        Dim chkOption As New CheckBox With {.Text = "SendMailの設定を使う", .AutoSize = True, .Checked = (G_MailSendOption <> 0), .Location = New Point(170, 8 + 5 * 28)}
        Me.Controls.Add(chkOption)
        DoAddOKCancel(Me, 6, Sub()
                                 G_SendFrSMTP = txtSMTP.Text.Trim
                                 G_FromUser = txtUser.Text.Trim
                                 ' Unlike the other fields, the password is kept exactly as typed,
                                 ' spaces included.
                                 G_FromPassword = txtPass.Text
                                 G_FromMailAdr = txtAdr.Text.Trim
                                 ' Val reads the leading number, so non-numeric text gives port 0.
                                 G_SendFrSMTPPort = Val(txtPort.Text)
                                 ' The option is stored as 1 or 0, so any other nonzero value read
                                 ' earlier is saved back as 1.
                                 G_MailSendOption = If(chkOption.Checked, 1, 0)
                                 DoSaveMailBaseInf()
                             End Sub)
    End Sub
End Class
