' Parses the program's command line, prepares the mail settings and stores a send result in
' RES.INI next to the executable. DoGetCommandLine resets the option globals and then sets them
' from switches, so it has to run before DoMailInit: DoInitMailKitProc reads G_UseDEF_Flag and may
' set G_BCC_Flag, and a later parse would put both back to 0. DoCheckSenderInf is also called by
' the sending routines in ModMailKit.
Imports MailKit
Imports MailKit.Security
Imports MailKit.Net.Smtp
Imports MimeKit

Module ModMAILMAIN

    Private Const C_MAILINF_RESFILE As String = "RES.INI"      'このファイル名称のＩＮＩファイルをカレントに得置く

    Public Sub DoMailInit()
        '単に初期化！
        Call DoInitMailKitProc()

    End Sub

    '送信者情報のチェック（最低限必須な情報の有無の検査機能）
    'メール送信のパラメータをチェック
    Public Function DoCheckSenderInf() As Integer
        Dim rc As Integer = 1

        ' Returns 0 if any of host, user or password is empty. Port and From address are not
        ' checked, so a blank From still passes.
        If (G_smtpHostName = "") Or (G_smtpAuthUser = "") Or (G_smtpAuthPassword = "") Then
            rc = 0
        End If

        Return rc
    End Function

    Public Function DoReadMailResultInf() As String
        Dim inffile As String
        inffile = G_MyPath + "\" & C_MAILINF_RESFILE
        ' Reads key RES in section RES of RES.INI in G_MyPath. If the key or the file is absent,
        ' the result is an empty string.
        DoReadMailResultInf = KSPDoGetIniString2("RES", "RES", "", inffile)
    End Function

    Public Sub DoSaveMailResultInf(ByVal sRESULT As String)
        Dim inffile As String
        inffile = G_MyPath + "\" & C_MAILINF_RESFILE
        ' Writes the given text under the same section and key that DoReadMailResultInf reads, so
        ' the next read returns it.
        Call KSPDoSetIniString("RES", "RES", sRESULT, inffile)
    End Sub

    'コマンドラインの取り込み   ******************************************************************************************************
    Public Function DoGetCommandLine() As Integer
        Dim Param As String
        Dim cnt As Integer

        G_AttachedFile = ""
        G_BCC_Flag = 0
        G_UseDEF_Flag = 0
        G_Verbose = 0

        cnt = 0

        ' The first element is the program path and is skipped. For "SendMail.exe a b -BCC",
        ' KSD_Cmd(1)="a", KSD_Cmd(2)="b" and the result is 2.
        For Each Param In Environment.GetCommandLineArgs.Skip(1)
            ' パラメータ Param を処理します。
            If Param.Length >= 2 AndAlso (Param.Substring(0, 1) = "-" Or Param.Substring(0, 1) = "/") Then
                ' Only the second character of a switch picks the case, so "-V", "/v" and
                ' "-Verbose" all set G_Verbose. A switch with an unknown letter is ignored and is
                ' not counted as a positional argument.
                Select Case Param.Substring(1, 1).ToUpper
                    Case "A"    '-ATTACH
                        ' The path follows the letter with no separator: "-AC:\x.txt" gives
                        ' "C:\x.txt". The path is kept only if KSPFileIsExist returns 0; otherwise
                        ' G_AttachedFile stays empty.
                        If Param.Length > 2 Then
                            Dim subPath As String = Param.Substring(2, Param.Length - 2)
                            If KSPFileIsExist(subPath) = 0 Then
                                G_AttachedFile = subPath
                            End If
                        End If
                    Case "B"    '-BCC
                        ' Unlike the other switches, this needs the whole token after the prefix
                        ' to read BCC in any case, so "-B" or "-BX" does nothing.
                        If Param.Substring(1, Param.Length - 1).ToUpper = "BCC" Then
                            G_BCC_Flag = 1
                        End If
                    Case "D"    '-DEFAULT
                        G_UseDEF_Flag = 1
                    Case "V"    'VERBOSE
                        G_Verbose = 1
                End Select
            Else
                cnt += 1
                ' Only the first nine positional arguments are stored, in KSD_Cmd(1) to
                ' KSD_Cmd(9). Later ones are still counted, so 11 arguments store nine and return
                ' 11.
                If (cnt >= 0 And cnt < 10) Then KSD_Cmd(cnt) = Param
            End If
        Next

        KSD_CmdCnt = cnt
        DoGetCommandLine = cnt
    End Function


End Module
