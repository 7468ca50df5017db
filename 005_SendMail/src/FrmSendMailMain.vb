' Sends one plain-text mail through MailKit, either headlessly from command-line arguments or by
' hand from the form's test button. On load, the first argument is checked and the remaining ones
' are parsed into recipient, subject and body, taken either from an INI file or from a
' comma-separated string. DoSendMailKitEntry then sends the mail, the result code is written to
' the console and saved, and the process ends. The Loc_ fields hold the parsed mail between the
' parsing routines and the send call, so DoClearPar must run before they are refilled.
Imports System.IO
Imports System.Text
Imports MailKit
Imports MailKit.Net.Smtp
Imports MimeKit

Public Class FrmSendMailMain
    '初期表示
    Private Sub DoInitScreen()
        Call DoDispTitle()
        lblMSG.Text = ""
    End Sub
    ' タイトル表示
    Private Sub DoDispTitle()
        Me.Text = "メール送信 Ver.1.2.0"
    End Sub
    ''' <summary>
    ''' Caps the body lines at ten, both for BODY01 to BODY10 in the INI file and for the CSV fields
    ''' after the subject; Loc_BodySub has indexes 0 to 10, and index 0 is never filled.
    ''' </summary>
    Private Const C_BODYCnt As Integer = 10
    Dim Loc_SendTo As String
    Dim Loc_Subj As String
    Dim Loc_BodySub(C_BODYCnt) As String
    Dim Loc_Body As String
    Dim Loc_BodyReadErr As Boolean = False
    Dim Loc_SIMULATIONCODE As Integer = 0
    Private Const C_ENABLESENDMAIL As Integer = 43

    '初回処理
    Private Sub FrmSendMailMain_Activated(sender As System.Object, e As System.EventArgs) Handles Me.Activated

        ' Load sets this to 1, so the form is centered only on its first activation; later
        ' activations find 0 and skip it.
        If Loc_FirstTime Then
            Loc_FirstTime = 0
            Call KSPCenterForm(Me)
        End If

    End Sub

    Private Loc_FirstTime As Integer


    ' フォームロード時処理
    Private Sub FrmSendMailMain_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim sProcess As String = ""
        Dim sPar1 As String = ""
        Dim sPar2 As String = ""
        Loc_FirstTime = 1

        '重起動の場合は終了する
        If KSPCheckDuplicateRun() < 0 Then   '自分のプロセスの数が2個以上はＮＧ
            End
        End If

        ' COMMAND LINEを読み込む
        Dim CmdCnt As Integer
        ' DoGetCommandLine returns the argument count and fills KSD_Cmd from index 1; with no
        ' arguments the process ends at once.
        CmdCnt = DoGetCommandLine()
        If CmdCnt < 1 Then
            End
        End If
        Call Init("SENDMAIL")
        Call DoMailInit()

        ' 起動フラグを取得
        Call DoReadEnableSendMailFlag()

        Call DoInitScreen()

        ' The first argument must be exactly "YOUR_SMTP_PASSWORD2017", as GalvoRo passes it,
        ' otherwise the process ends. An empty first argument also ends the process.
        sProcess = KSD_Cmd(1)
        If sProcess.Length > 0 Then
            If sProcess <> "YOUR_SMTP_PASSWORD2017" Then   'プロセス①チェック
                End
            End If
        Else
            End
        End If

        ' A lone first argument leaves the form open for manual use through btnTest; with any
        ' further argument, every path below reaches End.
        If CmdCnt = 1 Then
            Me.WindowState = FormWindowState.Normal
            Exit Sub
        End If

        Try
            ' With two arguments only a file name follows, so sPar2 stays empty; with three or
            ' more, only the second and third are read.
            If CmdCnt = 2 Then
                sPar1 = KSD_Cmd(2)
                sPar2 = ""
            Else
                sPar1 = KSD_Cmd(2)
                sPar2 = KSD_Cmd(3)
            End If

        Catch ex As Exception
            Exit Sub
        End Try

        ' Example: arguments "key file.INI" give 2, then 1 for INI mode; "key addr subj,line" give
        ' 3, then 2 for CSV mode; four or more give 3, which DoGetParameter rejects.
        CmdCnt = CmdCnt - 1   'プロセス①を減算したパラメータ（１かそれ以外か）を送る

        If DoGetParameter(CmdCnt, sPar1, sPar2) < 0 Then
            End
        End If

        ' Cleared first so that an empty message after the send means success, which chooses
        ' between the "0000" and "ERR:" result strings.
        G_MailProcErrMsg = ""
        Call DoSendMailKitEntry(Loc_SendTo, Loc_Subj, Loc_Body, G_AttachedFile)

        If G_MailProcErrMsg = "" Then

            Dim strRetCode As String = "0000"   '0000は正常
            Call DoSaveMailResultInf(strRetCode)
            ' The result code goes both to stdout for the calling process and to
            ' DoSaveMailResultInf, so each carries the same text.
            Console.Write(strRetCode)

        Else

            Dim strRetCode As String = "ERR:" + G_MailProcErrMsg
            Call DoSaveMailResultInf(strRetCode)
            Console.Write(strRetCode)

        End If

        If G_Verbose > 0 Then
            If G_MailProcErrMsg = "" Then
                MsgBox("メール送信OK", MsgBoxStyle.OkOnly, "メール送信")
            Else
                MsgBox("メール送信NG:" + G_MailProcErrMsg, MsgBoxStyle.OkOnly, "メール送信")
            End If
            ' Mono は End で結果ボックスのフォームを後始末し、持ち主のこのフォームを並べ直す(そのフォントが解放済みだと落ちる)ので、並べ直さない
            Me.SuspendLayout()
        End If

        End

    End Sub


    '起動フラグ確認
    Public Sub DoReadEnableSendMailFlag()
        Dim strIniFile As String = G_MyPath + "\" + "DemandWatch.ini"
        Dim strPath As String = "SIMULATION"
        Dim S01 As String = "SIMULATIONCODE"

        ' Val turns a missing or non-numeric value into 0, the default also given when the key is
        ' absent.
        Loc_SIMULATIONCODE = Convert.ToInt32(Val(KSPDoGetIniString(strPath, S01, "0", strIniFile)))

    End Sub

    Private Function DoGetParameter(ByVal intParCnt As Integer, ByVal sPar1 As String, ByVal sPar2 As String) As Integer

        DoGetParameter = 0

        ' Returns 0 on success and -1 on failure; any count other than 1 or 2 is rejected without
        ' reading the parameters.
        Select Case intParCnt
            Case 1
                DoGetParameter = DoGetParameter1(intParCnt, sPar1, sPar2)
            Case 2
                DoGetParameter = DoGetParameter2(intParCnt, sPar1, sPar2)
            Case Else
                DoGetParameter = -1
        End Select

    End Function

    Private Function DoGetParameter1(ByVal intParCnt As Integer, ByVal sPar1 As String, ByVal sPar2 As String) As Integer

        DoGetParameter1 = 0
        ' KSPGetFileExt is compared with "INI" in upper case, so the returned value decides
        ' whether a lower-case extension passes.
        If KSPGetFileExt(sPar1) <> "INI" Then
            DoGetParameter1 = -1
        End If

        DoGetSENDPAR(sPar1)
    End Function


    Private Function DoGetParameter2(ByVal intParCnt As Integer, ByVal sPar1 As String, ByVal sPar2 As String) As Integer

        DoGetParameter2 = 0
        Call DoClearPar()
        Loc_SendTo = sPar1

        Dim stCSV() As String

        ' Split always yields at least one element, so the subject is always set (it may be
        ' empty). Example: "Hello,Line1,Line2" gives subject "Hello" and body "Line1" CRLF
        ' "Line2". A comma inside the body text starts a new line, and fields past the tenth body
        ' field are dropped.
        stCSV = sPar2.Split(","c)   '引数②を分割
        Dim nEleCount As Integer    'CSVデータの数を格納
        nEleCount = stCSV.Length

        If nEleCount > 0 Then     'データがなければ終了
            Loc_Subj = stCSV(0)    'インデックスを0からにするため(タイトル)
        End If

        Dim i As Integer

        If nEleCount > 1 Then     'データがなければ終了
            nEleCount = nEleCount - 1
            If nEleCount > C_BODYCnt Then
                nEleCount = C_BODYCnt
            End If
            For i = 1 To nEleCount      'インデックスを0からにするため(複数行可の本文)
                If i = 1 Then
                    Loc_Body += stCSV(i)
                Else
                    Loc_Body += Chr(13) + Chr(10) + stCSV(i)
                End If
            Next
        End If

        ' Runs after the CSV body is built, so a body that is a single path field is replaced by
        ' that file's contents.
        Call DoSetBodyIfFile()

        ' The address, the subject, and a successful body-file read are all required; an empty
        ' body is allowed.
        If Loc_SendTo.Length < 1 Then
            DoGetParameter2 = -1
        ElseIf Loc_Subj.Length < 1 Then
            DoGetParameter2 = -1
        ElseIf Loc_BodyReadErr Then
            DoGetParameter2 = -1
        Else
            DoGetParameter2 = 0
        End If

    End Function

    Private Sub DoSetBodyIfFile()

        '***　メール本文が\\SENDMAILBEX\INPUT\CBL**.TXT形式ならば内容を本文とする

        If Loc_Body.Length < 4 Then
            Exit Sub
        End If


        ' A body shaped like "X:\..." is taken as a file path. The file is read as Shift_JIS, and
        ' every line gets a trailing CRLF. Loc_Body is cleared first, and a failed read marks the
        ' parameters as invalid.
        If Loc_Body.Substring(1, 1) = ":" And Loc_Body.Substring(2, 1) = "\" Then
            Dim sFile As String = Loc_Body
            Loc_Body = ""
            Try
                Dim fTXTRead As New StreamReader(sFile, Encoding.GetEncoding("shift_jis"))
                Do While fTXTRead.Peek() > -1
                    'ファイルを一行ずつ読み込む
                    Loc_Body += fTXTRead.ReadLine + vbCrLf
                Loop
                fTXTRead.Close()
            Catch ex As Exception
                Loc_BodyReadErr = True
            End Try
        End If
    End Sub

    Private Sub DoGetSENDPAR(ByVal sFile As String)

        Call DoClearPar()

        If sFile Is Nothing Then
            Exit Sub
        End If
        If sFile.Length < 5 Then
            Exit Sub
        End If

        Dim sIniFile As String

        ' A colon in the second character is read as an absolute drive path; anything else is
        ' resolved against G_MyPath.
        If sFile.Substring(1, 1) = ":" Then
            sIniFile = sFile
        Else
            sIniFile = G_MyPath + "\" + sFile
        End If

        Dim strPath As String = "SENDMAIL"
        Dim C01 As String = "SENDTO"
        Dim C02 As String = "SUBJECT"
        Dim C03 As String = "BODY"
        Dim C05 As String = "ATTACH"
        Dim S01 As String

        Loc_SendTo = KSPDoGetIniString(strPath, C01, "", sIniFile)
        Loc_Subj = KSPDoGetIniString(strPath, C02, "", sIniFile)

        ' Keys are built as BODY01 to BODY10; each non-empty one is appended after a CRLF, so
        ' empty or missing keys leave no blank lines.
        For Cnt As Integer = 1 To C_BODYCnt
            S01 = C03 + Cnt.ToString("00")
            Loc_BodySub(Cnt) = KSPDoGetIniString(strPath, S01, "", sIniFile)
            If Loc_BodySub(Cnt).Length > 0 Then
                Loc_Body += Chr(13) + Chr(10) + Loc_BodySub(Cnt)
            End If
        Next

        ' The current G_AttachedFile is passed as the default, so it is kept when the INI file has
        ' no ATTACH key.
        G_AttachedFile = KSPDoGetIniString(strPath, C05, G_AttachedFile, sIniFile)

    End Sub
    ''' <summary>
    ''' Loc_BodyReadErr and G_AttachedFile are not reset here, so they keep whatever value they
    ''' already had.
    ''' </summary>
    Private Sub DoClearPar()
        Loc_SendTo = ""
        Loc_Subj = ""
        Loc_Body = ""
        For Cnt As Integer = 1 To C_BODYCnt
            Loc_BodySub(Cnt) = ""
        Next
    End Sub

    Public Sub DoSendMailKitTEST(ByVal sToAddress As String, ByVal sSubj As String, ByVal sBody As String)

        Dim message = New MimeMessage

        'From（送信元）
        Dim from = New MailboxAddress(G_smtpFrom, G_smtpFrom)
        message.From.Add(from)

        'To（送信先）
        Dim strc As String = sToAddress
        Dim [to] = New MailboxAddress(strc, sToAddress)
        message.To.Add([to])

        'タイトル
        message.Subject = sSubj

        '本文
        Dim body = New TextPart(MimeKit.Text.TextFormat.Plain)
        body.Text = sBody
        message.Body = body

        'SMTPサーバーへ接続して送信
        Using client = New SmtpClient()

            lblMSG.Text = "MailKit:DoSendMailKitTEST (1)........."

            ' G_SecureNo selects the TLS mode: 0 none, 1 auto, 2 STARTTLS, 3 SSL on connect, 4
            ' STARTTLS when available; 99 also uses auto, and any other value connects without
            ' TLS.
            Select Case G_SecureNo
                Case 0
                    lblMSG.Text = "DoSendMailKitTEST (1)-0.." + G_smtpHostName
                    client.Connect(G_smtpHostName, CInt(G_smtpPort), MailKit.Security.SecureSocketOptions.None, Nothing)
                Case 1
                    client.Connect(G_smtpHostName, CInt(G_smtpPort), MailKit.Security.SecureSocketOptions.Auto, Nothing)
                Case 2
                    client.Connect(G_smtpHostName, CInt(G_smtpPort), MailKit.Security.SecureSocketOptions.StartTls, Nothing)
                Case 3
                    client.Connect(G_smtpHostName, CInt(G_smtpPort), MailKit.Security.SecureSocketOptions.SslOnConnect, Nothing)
                Case 4
                    client.Connect(G_smtpHostName, CInt(G_smtpPort), MailKit.Security.SecureSocketOptions.StartTlsWhenAvailable, Nothing)
                    '**** ローカルのテスト ****
                Case 99
                    lblMSG.Text = "MailKit:DoSendMailKitTEST (1)-99........." + G_smtpHostName
                    client.Connect(G_smtpHostName, CInt(G_smtpPort), MailKit.Security.SecureSocketOptions.Auto, Nothing)
                Case Else
                    client.Connect(G_smtpHostName, CInt(G_smtpPort), MailKit.Security.SecureSocketOptions.None, Nothing)

            End Select

            ' Authentication is skipped when no user name is configured, for servers that relay
            ' without login.
            If G_smtpAuthUser.Length > 0 Then

                lblMSG.Text = "MailKit:DoSendMailKitTEST (2)........."
                client.Authenticate(G_smtpAuthUser, G_smtpAuthPassword)
            End If

            lblMSG.Text = "MailKit:DoSendMailKitTEST (3)........."
            ' No exception is caught here, so a failed connect, login or send goes back to the
            ' caller; Disconnect(True) sends QUIT before the client is disposed.
            client.Send(message)
            client.Disconnect(True)
        End Using
    End Sub

    ''' <summary>
    ''' Being Async Sub, this returns to its caller at the first Await, and errors are only reported
    ''' in lblMSG through Err.Description.
    ''' </summary>
    Public Async Sub DoSendMailKitTEST1(ByVal sToAddress As String, ByVal sSubj As String, ByVal sBody As String)

        Dim smtph As String
        smtph = "mail.example"
        Dim sMailfrom As String
        sMailfrom = "info@mail.example"
        Dim sPassward As String
        sPassward = "YOUR_SMTP_PASSWORD"
        Dim iportno As Integer
        iportno = 587

        lblMSG.Text = "MailKit:DoSendMailKitTEST Start........."

        Try
            Dim message = New MimeMessage

            'From（送信元）
            Dim from = New MailboxAddress("Fromサンプル", sMailfrom)
            message.From.Add(from)

            'To（送信先）
            Dim [to] = New MailboxAddress("Toサンプル", sToAddress)
            message.To.Add([to])

            'タイトル
            message.Subject = sSubj

            '本文
            Dim body = New TextPart(MimeKit.Text.TextFormat.Plain)
            body.Text = sBody
            message.Body = body

            'SMTPサーバーへ接続して送信
            lblMSG.Text = "MailKit:DoSendMailKitTEST StartSend........."
            Using client = New SmtpClient()

                lblMSG.Text = "MailKit:DoSendMailKitTEST (1)........."

                ' This uses the fixed host, port and account set above, not the G_smtp settings
                ' used by DoSendMailKitTEST.
                Await client.ConnectAsync(smtph, CInt(iportno), MailKit.Security.SecureSocketOptions.Auto)   'ローカルのテスト
                lblMSG.Text = "MailKit:DoSendMailKitTEST (2)........."
                Await client.AuthenticateAsync(sMailfrom, sPassward)

                lblMSG.Text = "MailKit:DoSendMailKitTEST (3)........."
                Await client.SendAsync(message)
                lblMSG.Text = "MailKit:DoSendMailKitTEST (4)........."
                Await client.DisconnectAsync(True)
            End Using
            lblMSG.Text = "送信しました。"
        Catch
            lblMSG.Text = Err.Description
        End Try

    End Sub

    Private Sub btnTest_Click(sender As Object, e As EventArgs) Handles btnTest.Click

        ' The button stays disabled while the send runs synchronously on the UI thread, so a
        ' second click cannot start a second send.
        btnTest.Enabled = False

        Loc_SendTo = txtSendTo.Text.Trim
        Loc_Subj = txtSubject.Text.Trim
        Loc_Body = txtBody.Text.Trim

        '　送信
        If Loc_SendTo.Length >= 1 Then
            If Loc_Subj.Length >= 1 Then
                Dim iRet As Integer = 0
                Dim sFilename As String = ""

                ' No attachment is passed; the return value of DoSendMailKitEntry is shown as is,
                ' and nothing happens when the address or subject is empty.
                iRet = DoSendMailKitEntry(Loc_SendTo, Loc_Subj, Loc_Body, sFilename)

                MsgBox("RET=" + iRet.ToString(), MsgBoxStyle.OkOnly, Text)

            End If
        End If

        btnTest.Enabled = True

    End Sub

End Class
