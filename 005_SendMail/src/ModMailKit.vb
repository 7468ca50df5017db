' Loads SMTP settings from two INI files in G_MyPath and sends a plain-text message through
' MailKit. DoInitMailKitProc reads MAILINF_DEF.INI into the G_DEF globals and MAILINF.INI into the
' working globals. It copies the DEF values over when the -D switch was given and the working set
' is incomplete. DoSendMailKitEntry validates the settings and the recipient, then routes by
' G_SecureNo: 99 goes to DoSendMailKit2 (Auto TLS, login, optional BCC to the sender and an
' attachment), and any other value goes to DoSendMailKit with an explicit socket-option mapping.
' Failures return -1 and leave text in G_MailProcErrMsg.
Imports MailKit
Imports MailKit.Security
Imports MailKit.Net.Smtp
Imports MimeKit
Imports System.IO

Module ModMailKit

    Private Const C_MAILINF_INIFILE As String = "MAILINF.INI"
    Private Const C_MAILINF_INIFILE_DEF As String = "MAILINF_DEF.INI"
    Private Const C_ERRMSG_NOSENDERINF = "送信元の情報なし"
    Private Const C_ERRMSG_NOTOADDRESS = "送信先の指定なし"

    Public G_smtpHostName As String = ""
    Public G_smtpPort As Integer = 0
    Public G_smtpFrom As String = ""
    Public G_smtpAuthUser As String = ""
    Public G_smtpAuthPassword As String = ""
    ''' <summary>
    ''' The initial value 99 selects the DoSendMailKit2 route if MAILINF.INI gives no SecureNo.
    ''' </summary>
    Public G_SecureNo As Integer = 99

    ''' <summary>
    ''' These G_DEF values apply only if MAILINF_DEF.INI lacks the matching key; DoReadBaseInfDEF
    ''' passes each one as the default.
    ''' </summary>
    Public G_DEFsmtpHostName As String = "mail.example"
    Public G_DEFsmtpPort As Integer = 587
    Public G_DEFsmtpFrom As String = "sender@mail.example"
    Public G_DEFsmtpAuthUser As String = "sender@mail.example"
    Public G_DEFsmtpAuthPassword As String = "YOUR_SMTP_PASSWORD"
    Public G_DEFSecureNo As Integer = 99

    Public G_AttachedFile As String = ""
    Public G_BCC_Flag As Integer = 0
    Public G_UseDEF_Flag As Integer = 0
    Public G_Verbose As Integer = 0
    ''' <summary>
    ''' Holds the reason for the last -1 result: one of the two fixed messages or an exception
    ''' message.
    ''' </summary>
    Public G_MailProcErrMsg As String = ""
    Public G_SelectMailNo As Integer = 0
    Public G_SendFrPOP As String = ""
    Public G_SendFrPOPPORT As Integer = 0

    '================================================================================
    ' MailKit通信経路情報（この情報は、EXEの実行時カレントに置く）
    '================================================================================
    Public Sub DoInitMailKitProc()

        DoReadBaseInfDEF()  'コマンドラインによる処理の場合はDEFと本当の情報を読み込む
        DoReadBaseInf()

        ' Only host, From, user, password and port are copied, and only when the working set fails
        ' DoCheckSenderInf. G_SecureNo keeps the MAILINF.INI value. G_BCC_Flag is forced to 1, so
        ' the sender also receives a copy.
        If G_UseDEF_Flag = 1 Then
            If DoCheckSenderInf() = 0 Then  'DEF情報を読み込んだあとで不足があればデフォルトで読み込む
                G_smtpHostName = G_DEFsmtpHostName              'SMTPサーバー
                G_smtpFrom = G_DEFsmtpFrom                      'メールFrom
                G_smtpAuthUser = G_DEFsmtpAuthUser              'SMTPサーバーユーザー
                G_smtpAuthPassword = G_DEFsmtpAuthPassword      'SMTPサーバーパスワード
                G_smtpPort = G_DEFsmtpPort                      'SMTPサーバーポート
                G_BCC_Flag = 1
            End If
        End If

        If (G_Debug > 0) Then
            MsgBox("[DoInitMailKitProc]" & vbCrLf & "G_BCC_Flag=" & G_BCC_Flag.ToString & vbCrLf & "G_smtpHostName=" & G_smtpHostName & vbCrLf & "G_smtpFrom=" & G_smtpFrom & vbCrLf & "G_smtpAuthUser=" & G_smtpAuthUser & vbCrLf & "G_smtpAuthPassword=" & G_smtpAuthPassword)
        End If
    End Sub

    '================================================================================
    ' MailKit通信経路情報（EXEの実行時の情報（メール送信用））
    '================================================================================

    '2Key追加時の拡張個所：TBLKOUSIN.CSV←→メール経路情報
    Private Sub DoReadBaseInfDEF()
        Dim subINIFILE As String
        subINIFILE = G_MyPath & "\" & C_MAILINF_INIFILE_DEF

        Dim s As String = "MAIL"
        G_DEFsmtpFrom = KSPDoGetIniString2(s, "MailAdr", G_DEFsmtpFrom, subINIFILE)
        G_DEFsmtpAuthUser = KSPDoGetIniString2(s, "User", G_DEFsmtpAuthUser, subINIFILE)
        G_DEFsmtpAuthPassword = KSPDoGetIniString2(s, "PassWord", G_DEFsmtpAuthPassword, subINIFILE)
        G_DEFsmtpHostName = KSPDoGetIniString2(s, "SMTPServer", G_DEFsmtpHostName, subINIFILE)
        ' Val turns the INI text into a number. A non-numeric entry such as "abc" gives 0, not the
        ' previous default.
        G_DEFsmtpPort = Val(KSPDoGetIniString2(s, "SMTPPort", G_DEFsmtpPort.ToString, subINIFILE))
        G_DEFSecureNo = Val(KSPDoGetIniString2(s, "SecureNo", G_DEFSecureNo.ToString, subINIFILE))
    End Sub

    '2Key追加時の拡張個所：TBLKOUSIN.CSV←→メール経路情報
    Private Sub DoReadBaseInf()
        Dim subINIFILE As String
        subINIFILE = G_MyPath & "\" & C_MAILINF_INIFILE

        ' The fields are cleared first and the cleared values are passed as defaults. A key
        ' missing from MAILINF.INI therefore comes back empty, which DoCheckSenderInf detects,
        ' except the port, which falls back to 587. G_SecureNo is not reset, so a missing SecureNo
        ' keeps its prior value.
        G_smtpHostName = ""
        G_smtpFrom = ""
        G_smtpAuthUser = ""
        G_smtpAuthPassword = ""
        G_smtpPort = 587

        Dim s As String = "MAIL"
        G_SelectMailNo = Val(KSPDoGetIniString2(s, "SelectNo", G_SelectMailNo.ToString(), subINIFILE))       '送信経路ＳＥＥＫ（2Key追加時）ファイル内では連番にする
        G_smtpFrom = KSPDoGetIniString2(s, "MailAdr", G_smtpFrom, subINIFILE) 'メールの送信元 #サービスの場合はメールＩＤと同じ
        G_smtpAuthUser = KSPDoGetIniString2(s, "User", G_smtpAuthUser, subINIFILE)              'メール送信の場合であっても、設定をしないとＯＫにならない場合がある
        G_smtpAuthPassword = KSPDoGetIniString2(s, "PassWord", G_smtpAuthPassword, subINIFILE)      'メール送信の場合であっても、設定をしないとＯＫにならない場合がある
        G_smtpHostName = KSPDoGetIniString2(s, "SMTPServer", G_smtpHostName, subINIFILE)        'メールの送信サーバー
        G_smtpPort = Val(KSPDoGetIniString2(s, "SMTPPort", G_smtpPort.ToString(), subINIFILE))                'SMTPサーバーポート
        G_SecureNo = Val(KSPDoGetIniString2(s, "SecureNo", G_SecureNo.ToString(), subINIFILE))

        G_SendFrPOP = KSPDoGetIniString2(s, "POPServer", G_SendFrPOP, subINIFILE)        'POPサーバー（POP before SMTP時に使用:その他では使用されない）
        G_SendFrPOPPORT = Val(KSPDoGetIniString2(s, "POPPort", G_SendFrPOPPORT.ToString(), subINIFILE))          'POPサーバーポート（POP before SMTP時に使用:その他では使用されない）
    End Sub

    Private Function DoDBGDispBaseInf() As Integer

        ' With debugging off this returns 0, which lets DoSendMailKitEntry carry on.
        If G_Debug < 1 Then Return 0
        ' OK returns 0 and Cancel returns -1. The dialog shows the security number, From, user and
        ' password.
        If MsgBox(G_SecureNo.ToString & ":" & G_smtpFrom & "-" & G_smtpAuthUser & "-" & G_smtpAuthPassword, MsgBoxStyle.OkCancel, "KF-TEST") = MsgBoxResult.Ok Then
            DoDBGDispBaseInf = 0
        Else
            Call MsgBox("キャンセルしました。", , "SecureNo,from,ID,Pass")
            DoDBGDispBaseInf = -1
        End If

    End Function
    '======================================================================
    ' MailKitメール送信処理
    '　呼び出し前: sToAddress,sSubj,sBody
    Public Function DoSendMailKitEntry(sToAddress As String, sSubj As String, sBody As String, Optional sAttachFullPath As String = "") As Integer
        Dim rc As Integer = 0
        Dim ans As MsgBoxResult

        ' Callers see only -1 here; the reason is in G_MailProcErrMsg.
        If DoCheckSenderInf() = 0 Then
            G_MailProcErrMsg = C_ERRMSG_NOSENDERINF
            Return -1
        End If

        If sToAddress.Length < 1 Then
            G_MailProcErrMsg = C_ERRMSG_NOTOADDRESS
            Return -1
        End If

        If G_Debug > 0 Then
            Call MsgBox(sToAddress + vbCrLf + sSubj + vbCrLf + sBody, , "To,Subj,Body")
        End If

        ' A Cancel in the debug dialog gives -1, which is nonzero, so the entry returns 0 without
        ' sending anything.
        If DoDBGDispBaseInf() Then Return 0

        ' A nonzero result from KSPFileIsExist clears the path, while elsewhere a result of 0 is
        ' what allows a path to be used. A cleared path means no attachment is added later.
        If KSPFileIsExist(sAttachFullPath) Then
            sAttachFullPath = ""
        End If

        ' G_SecureNo comes from MAILINF.INI. Any value other than 99, including 0 to 4, takes the
        ' DoSendMailKit branch.
        If G_SecureNo = 99 Then
            If G_Debug > 0 Then
                ans = MsgBox("BeforeCall DoSendMailKit2():送信先=" & sToAddress & vbCrLf &
                         "タイトル=" & sSubj & vbCrLf &
                         "本文=" & sBody & vbCrLf &
                         "添付=" & sAttachFullPath,
                         MsgBoxStyle.YesNo)
                If ans <> MsgBoxResult.Yes Then Return 0
            End If
            rc = DoSendMailKit2(sToAddress, sSubj, sBody, sAttachFullPath)
        Else
            '下記ルーチンは使うな（NG）
            If G_Debug > 0 Then
                ans = MsgBox("BeforeCall DoSendMailKit():送信先=" & sToAddress & vbCrLf &
                         "タイトル=" & sSubj & vbCrLf &
                         "本文=" & sBody & vbCrLf &
                         "添付=" & sAttachFullPath,
                         MsgBoxStyle.YesNo)
                If ans <> MsgBoxResult.Yes Then Return 0
            End If
            ' DoSendMailKit takes no attachment, and it ignores G_BCC_Flag on this route.
            rc = DoSendMailKit(sToAddress, sSubj, sBody)
        End If

        Return rc

    End Function

    'Gmailなどでセキュリティー意識が厳しい場合に必要となる情報（MailKit）
    'この場合、暗号化されるので無意味になる情報はテーブルには作らない（4KEYでいいだろう）
    Private Function DoSendMailKit(sToAddress As String, sSubj As String, sBody As String) As Integer
        Dim rc As Integer = 0

        If DoCheckSenderInf() = 0 Then
            G_MailProcErrMsg = C_ERRMSG_NOSENDERINF
            Return -1
        End If

        If sToAddress.Length < 1 Then
            G_MailProcErrMsg = C_ERRMSG_NOTOADDRESS
            Return -1
        End If
        Try
            Dim message1 = New MimeMessage()
            ' The From address is used as both the display name and the mailbox.
            message1.From.Add(New MailboxAddress(G_smtpFrom, G_smtpFrom))
            Dim sendTo As String = sToAddress
            Dim s As String
            Dim p As Integer = 1
            Do
                ' Fields are read one at a time, and the first field of two characters or fewer
                ' ends the recipient list.
                s = KspGetField(p, sToAddress)
                If s.Length <= 2 Then Exit Do
                ' Each recipient gets the whole unsplit sToAddress string as its display name.
                message1.To.Add(New MailboxAddress(sendTo, s))
            Loop

            message1.Subject = sSubj

            Dim bodytext = New TextPart(MimeKit.Text.TextFormat.Plain)
            bodytext.Text = sBody
            message1.Body = bodytext

            Using mailer1 As SmtpClient = New MailKit.Net.Smtp.SmtpClient()

                ' Maps 0 to None, 1 to Auto, 2 to StartTls, 3 to SslOnConnect and 4 to
                ' StartTlsWhenAvailable; every other value falls back to None. For example,
                ' SecureNo 2 with port 587 opens plain text and upgrades with STARTTLS.
                Select Case G_SecureNo
                    Case 0
                        mailer1.Connect(G_smtpHostName, G_smtpPort, MailKit.Security.SecureSocketOptions.None)
                    Case 1
                        mailer1.Connect(G_smtpHostName, G_smtpPort, MailKit.Security.SecureSocketOptions.Auto)
                    Case 2
                        mailer1.Connect(G_smtpHostName, G_smtpPort, MailKit.Security.SecureSocketOptions.StartTls)
                    Case 3
                        mailer1.Connect(G_smtpHostName, G_smtpPort, MailKit.Security.SecureSocketOptions.SslOnConnect)
                    Case 4
                        mailer1.Connect(G_smtpHostName, G_smtpPort, MailKit.Security.SecureSocketOptions.StartTlsWhenAvailable)
                    Case Else
                        mailer1.Connect(G_smtpHostName, G_smtpPort, MailKit.Security.SecureSocketOptions.None)
                End Select

                ' DoCheckSenderInf already rejected an empty user above, so execution reaching
                ' this point always has a user to log in with.
                If G_smtpAuthUser.Length > 0 Then
                    mailer1.Authenticate(G_smtpAuthUser, G_smtpAuthPassword)
                End If

                mailer1.Send(message1)
                ' Passing True sends SMTP QUIT before the socket closes.
                mailer1.Disconnect(True)
            End Using

        Catch ex As Exception
            ' Connect, login or send errors, including a bad host or rejected credentials, end up
            ' here as -1.
            rc = -1
            G_MailProcErrMsg = ex.Message
        End Try

        Return rc

    End Function

    Private Function DoSendMailKit2(sToAddress As String, sSubj As String, sBody As String, Optional sAttachFilePath As String = "") As Integer
        Dim rc As Integer = 0

        If DoCheckSenderInf() = 0 Then
            G_MailProcErrMsg = C_ERRMSG_NOSENDERINF
            Return -1
        End If

        If sToAddress.Length < 1 Then
            G_MailProcErrMsg = C_ERRMSG_NOTOADDRESS
            Return -1
        End If
        Dim sendCnt As Integer = 0
        ' Declared outside the Try so that Finally can close the file even after a send failure.
        Dim attachStream As System.IO.Stream = Nothing
        Try
            Dim senderMailAddress As String = G_smtpFrom
            Dim message1 = New MimeMessage()
            ' As in DoSendMailKit, the From address serves as both the display name and the
            ' mailbox.
            message1.From.Add(New MailboxAddress(senderMailAddress, G_smtpFrom))
            Dim s As String
            Dim p As Integer = 1
            Do
                s = KspGetField(p, sToAddress)
                Dim sendAD As String = s
                If s.Length <= 2 Then Exit Do
                ' Here each recipient's display name is its own address field.
                message1.To.Add(New MailboxAddress(sendAD, s))
                sendCnt += 1
            Loop

            ' The BCC goes to the From address, giving the sender a hidden copy.
            If G_BCC_Flag > 0 Then
                message1.Bcc.Add(New MailboxAddress(G_smtpFrom, G_smtpFrom))
            End If

            message1.Subject = sSubj

            Dim bodytext = New TextPart(MimeKit.Text.TextFormat.Plain)
            bodytext.Text = sBody

            ' With a file present, the body becomes multipart/mixed: the text part first, then the
            ' file. The MIME type comes from the file extension, so "C:\d\report.pdf" goes out as
            ' application/pdf named "report.pdf", encoded in Base64.
            If sAttachFilePath <> "" Then
                If KSPFileIsExist(sAttachFilePath) = 0 Then
                    Dim mixedPart As Multipart = New Multipart("mixed")
                    mixedPart.Add(bodytext)
                    Dim mimeType As String = MimeTypes.GetMimeType(sAttachFilePath)
                    Dim attachment As MimePart = New MimePart(mimeType)
                    ' The stream stays open until Send reads it, because MimeContent reads lazily.
                    ' That is why it is closed in Finally rather than here.
                    attachStream = System.IO.File.OpenRead(sAttachFilePath)
                    attachment.Content = New MimeContent(attachStream, ContentEncoding.Default)
                    attachment.ContentDisposition = New ContentDisposition()
                    attachment.ContentTransferEncoding = ContentEncoding.Base64
                    attachment.FileName = System.IO.Path.GetFileName(sAttachFilePath)
                    mixedPart.Add(attachment)
                    message1.Body = mixedPart
                Else
                    message1.Body = bodytext
                End If
            Else
                message1.Body = bodytext
            End If

            Using mailer1 As SmtpClient = New MailKit.Net.Smtp.SmtpClient()

                ' This route ignores G_SecureNo; MailKit's Auto picks SSL or STARTTLS based on the
                ' port.
                mailer1.Connect(G_smtpHostName, G_smtpPort, MailKit.Security.SecureSocketOptions.Auto)

                ' Always logs in; DoCheckSenderInf has ensured a user and password are set.
                mailer1.Authenticate(G_smtpAuthUser, G_smtpAuthPassword)

                mailer1.Send(message1)
                mailer1.Disconnect(True)
            End Using

        Catch ex As Exception
            rc = -1
            G_MailProcErrMsg = ex.Message
        Finally
            ' Runs after the Using block has disconnected, whether the send worked or not.
            If attachStream IsNot Nothing Then attachStream.Dispose()
        End Try

        Return rc

    End Function

    ''' <summary>
    ''' Sends to a single address using a host, account and port fixed in the code, not the INI
    ''' values. As an Async Sub it returns to the caller at the first Await, so the caller cannot
    ''' wait for completion or see a failure; the Catch below absorbs all errors.
    ''' </summary>
    Private Async Sub DoSendMailKit1(sToAddress As String, sSubj As String, sBody As String)

        '同期手法 : StartTLS
        '         ポート : 587
        '         認証 : あり
        '         暗号化 : Auto
        Try
            Dim host As String = "relay.example"
            Dim user As String = "info@relay.example"
            Dim pass As String = "YOUR_PASSWORD"
            Dim port As Integer = 587

            Dim msg As MimeKit.MimeMessage = New MimeKit.MimeMessage()
            msg.From.Add(New MimeKit.MailboxAddress("Fromサンプル", user))
            msg.To.Add(New MimeKit.MailboxAddress("Toサンプル", sToAddress))
            msg.Subject = sSubj

            Dim bodyText As MimeKit.TextPart = New MimeKit.TextPart(MimeKit.Text.TextFormat.Plain)
            bodyText.Text = sBody
            msg.Body = bodyText

            Using smtp = New SmtpClient()
                ' Same sequence as the synchronous routes: connect with Auto TLS, log in, send,
                ' then QUIT and close.
                Await smtp.ConnectAsync(host, port, MailKit.Security.SecureSocketOptions.Auto)
                Await smtp.AuthenticateAsync(user, pass)
                Await smtp.SendAsync(msg)
                Await smtp.DisconnectAsync(True)
            End Using

        Catch ex As Exception
            Dim s As String = Err.Description
        End Try
    End Sub

End Module
