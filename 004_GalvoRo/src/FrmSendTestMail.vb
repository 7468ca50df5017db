Option Strict Off
Option Explicit On
''' <summary>
''' Sends a test mail to the registered recipients through SendMail.exe (ModSendMail).
''' </summary>
Public Class FrmSendTestMail
    Inherits System.Windows.Forms.Form

    Public Sub New()
        DoInitSimpleForm(Me, "メール送信テスト", 1)
        Dim txtTo As TextBox = DoAddField(Me, 0, "宛先", DoRetMailSendTo())
        ' Read-only because recipients are edited in FrmSENDTO.
        txtTo.ReadOnly = True
        DoAddOKCancel(Me, 1, Sub()
                                 ' Recipients are fetched again when sending. A return of "0000"
                                 ' counts as sent; any other return is shown after the failure
                                 ' text.
                                 Dim sRet As String = DoSendMailProcedure(DoRetMailSendTo(), "テストメール", "テストメールです。")
                                 MsgBox(If(sRet = "0000", "送信しました。", "送信できませんでした。" & vbCrLf & sRet), MsgBoxStyle.Information, Me.Text)
                             End Sub, "送信")
    End Sub
End Class
