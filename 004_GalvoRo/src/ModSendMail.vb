' Sends mail by starting an external SendMail executable from the program folder with a command
' line built here. It also builds recipient lists from slots of G_SendTo. DoSendMailMOnthly only
' composes a subject and passes it to DoSendMailProcedure. DoSendMailProcedure checks in turn that
' the executable exists, that the sender settings are filled in when G_MailSendOption is 0, and
' that G_HaveMailLicense is nonzero. Each failed check returns a message instead of sending;
' otherwise the result of DoExecProc5MULTIRedirect is returned.
Option Strict On
Option Explicit On

Imports System.Net.Mail


Module ModSendMail
    Private Const C_SEMDMAIL_PROCESS As String = "SendMail.exe"

    Public Function DoSendMailMOnthly(ByVal intYYYY As Integer _
                            , ByVal intMM As Integer _
                            , ByVal sSendTo As String _
                            , ByVal sAttachFullPath As String _
    ) As String
        '****************************************
        '（内容）<必須>
        ''' <summary>
        ''' 
        ''' </summary>
        ''' <param name="sAttachFullPath">CSV添付ファイル場所</param>
        ''' <returns></returns>
        ''' <remarks>
        ''' 前提 : SendMailプロセスがインストール済
        '''
        ''' </remarks>
        '（引数説明）
        ' 戻り        : ""=正常

        '*********************************************
        Dim sRet As String = ""
        Dim sTITLE, sMailBody As String
        ' The month is written without zero padding, so intMM = 6 appears as 6月, not 06月. The body
        ' stays empty, so the mail carries only the subject and any attachment.
        sTITLE = "月次データ(" & intYYYY.ToString & "年" & intMM.ToString & "月)"
        sMailBody = ""
        sRet = DoSendMailProcedure(sSendTo, sTITLE, sMailBody, sAttachFullPath)
        DoSendMailMOnthly = sRet
        Exit Function
        '∬∬∬END PROCEDURE∬∬∬
    End Function

    Public Function DoSendMailProcedure(ByVal sSendTo As String _
                                     , ByVal sTitle As String _
                                     , ByVal sMailBody As String _
                                     , Optional ByVal sAttachFullPath As String = "" _
    ) As String
        '****************************************
        '（内容）<必須>
        ''' <summary>
        ''' 
        ''' </summary>
        ''' <param name="sSendTo"></param>
        ''' <param name="sTITLE"></param>
        ''' <param name="sMailBody"></param>
        ''' <param name="sAttachFullPath">CSV添付ファイル場所</param>
        ''' <returns></returns>
        ''' <remarks>
        ''' 前提 : SendMailプロセスがインストール済
        '''
        ''' </remarks>
        '（引数説明）
        ' 戻り        : ""=正常

        '*********************************************
        Dim sCommand As String '送信先情報         '2016/06/11:ADD
        Dim lVerNoSMTP As Integer
        Dim sTextFromTo As String          '2016/06/11:MOVE
        Dim sProcess As String
        Dim lResult As Integer
        Dim sRet As String
        '------------------------------
        sProcess = G_MyPath & "\" & C_SEMDMAIL_PROCESS
        ' A nonzero result is treated as the executable being absent, and the function returns
        ' before any setting is checked.
        lResult = KSPFileIsExist(sProcess)
        If lResult <> 0 Then
            DoSendMailProcedure = "メール送信処理はオプションです(モジュールなし)"
            Exit Function
        End If

        sRet = ""

        '▼メール基本情報はあるかな↓
        If G_MailSendOption = 0 AndAlso (G_SendFrSMTP = "" Or G_FromUser = "" Or G_FromPassword = "" Or G_FromMailAdr = "") Then
            sRet = "メール基本情報が不足です。"
            DoSendMailProcedure = sRet
            Exit Function
        End If
        '▼メール送信のライセンスはあるかな↓
        If G_HaveMailLicense = 0 Then
            sRet = "メール送信はオプションです。"
            DoSendMailProcedure = sRet
            Exit Function
        End If

        lVerNoSMTP = 2017
        '
        'ARG:OK

        '▼3回目SMTPへの引き渡し文字列↓
        sCommand = """" & "YOUR_SMTP_PASSWORD" & lVerNoSMTP.ToString("0000") & """"       'ARG:OK
        sTextFromTo = """" & sSendTo & """"
        '1 文面
        ''2015/04/21:UPD ↓------------------------------------LN START
        Dim sFullMailBody As String '＝件名＋本文
        ' The subject and body travel as one quoted argument joined by a comma; subject T with an
        ' empty body gives "T,".
        sFullMailBody = """" & sTitle & "," & sMailBody & """"

        Dim sSPC As String = Space(1)
        ' -D is always the first argument. -A with the path is added only when the path is longer
        ' than three characters and KSPFileIsExist returns 0. Otherwise the mail goes out without
        ' an attachment and no error is returned.
        Dim sDispFLAG As String : sDispFLAG = "-D"
        '添付ファイルが存在するか?
        If sAttachFullPath.Length > 3 Then
            '添付ファイルが存在する
            If KSPFileIsExist(sAttachFullPath) = 0 Then
                ' Quoted: Mono splits the arguments as a shell does, where "\" outside quotes escapes.
                sDispFLAG = sDispFLAG & sSPC & """-A" & sAttachFullPath & """"
            End If
        End If

        ' The final argument order is -D, the optional -A path, the quoted token with the
        ' four-digit number, the quoted recipients, and then the quoted subject and body, each
        ' separated by one space.
        sCommand = sDispFLAG & sSPC & sCommand & sSPC & sTextFromTo & sSPC & sFullMailBody      'ARG:OK
        ' The command line is shown only in debug mode, and only when an attachment path was
        ' passed.
        If sAttachFullPath.Length > 3 AndAlso G_Debug1 > 0 Then
            MsgBox("ARG[" & sCommand & "]")
        End If
        sRet = DoExecProc5MULTIRedirect(sProcess, sCommand)
        DoSendMailProcedure = sRet
        Exit Function
    End Function

    Public Function DoRetMailSendTo() As String
        '****************************************
        '（内容）<必須>
        '   送信先情報を取り出す
        '（引数説明）
        ' 戻り        : 送信先(複数)データ
        '       ↓複数コの場合"hoge,hoo,foo"と返る
        '*********************************************
        Dim l As Integer
        Dim ls As String
        ls = ""
        l = 1
        ' Reads slots 1 to 8 of G_SendTo (slot 0 is never read), trims each one, skips blanks and
        ' joins the rest with commas and no leading comma. Slots " a ", "", "b" give "a,b"; if
        ' every slot is blank the result is "".
        Do While l <= 8
            If G_SendTo(l).Trim <> "" Then
                If ls = "" Then
                    ls = ls & G_SendTo(l).Trim
                Else
                    ls = ls & "," & G_SendTo(l).Trim '複数対応(KEY,VAL)
                End If
            End If
            l = l + 1
        Loop
        DoRetMailSendTo = ls
        Exit Function
        '∬∬∬END PROCEDURE∬∬∬
    End Function

    Public Function DoRetMailSendTo4Disp() As String
        '****************************************
        '（内容）<必須>
        '   送信先情報をDISPLAY用にして取り出す("aa@bb.cd\r\nff@gg.hh\r\n,,,")
        '（引数説明）
        ' 戻り        : 送信先(複数)データ
        '*********************************************
        Dim l As Integer
        Dim ls As String
        ls = ""
        l = 1
        Do While l <= 8
            If G_SendTo(l).Trim <> "" Then
                ' Every kept address, including the last, is followed by CRLF. Addresses a and b
                ' give a CRLF b CRLF; no addresses give "".
                ls = ls & G_SendTo(l).Trim & vbCrLf '複数対応(KEY,VAL)
            End If
            l = l + 1
        Loop
        DoRetMailSendTo4Disp = ls
        Exit Function
        '∬∬∬END PROCEDURE∬∬∬
    End Function


End Module
