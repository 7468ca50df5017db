' Turns an encoded alarm flag into a mail title and body and passes them to DoSendMailProcedure,
' with DoRetMailSendTo supplying the recipients.
Option Explicit On
Option Strict On

Module ModAlarmMail

    Public G_OYAKIALARMMAILONOFF As Integer = 1
    Public G_PCALARMMAILONOFF As Integer = 1

    Public G_OYATITLE As String = "【警報】"
    Public G_PCTITLE As String = "【PC警報】"

    Public G_ALARM1_TITLE As String = "注意警報"
    Public G_ALARM2_TITLE As String = "警戒警報"
    Public G_ALARM3_TITLE As String = "限界警報"

    Public Function DoSendMail_ByAlarm(ByVal intFlagAlarm As Integer, _
                                       ByVal dblVDM As Double, ByVal dblVYS As Double) As String
        Dim intRetAlarmTopFlg As Integer
        Dim intRetAlarmFlg As Integer
        Dim strRetVal As String
        Dim sSendTo As String
        Dim sTitle As String
        Dim sBody As String
        Dim tmpMailAttach As String

        ' Splits the flag from DoAlarmCheck_RetAlarmFlag: 1003 gives a top part of 1 and level 3,
        ' while a plain 2 gives top part 0 and level 2.
        intRetAlarmTopFlg = intFlagAlarm \ GC_BASE_ALARMVAL_BYOWNCALC
        intRetAlarmFlg = intFlagAlarm Mod GC_BASE_ALARMVAL_BYOWNCALC

        sSendTo = DoRetMailSendTo()

        ' With no recipients nothing is sent, and a fixed message is returned in place of the
        ' procedure's result.
        If sSendTo.Length < 1 Then
            Return "送信先設定なし"
        End If

        tmpMailAttach = ""

        sBody = "実デマンド値 = " & dblVDM.ToString("0.0") & vbCrLf & _
            "予測デマンド値 = " & dblVYS.ToString("0.0")

        ' A top part above 0 selects G_PCTITLE, otherwise G_OYATITLE is used; a level outside 1 to
        ' 3 leaves the prefix alone as the title, and 1003 yields G_PCTITLE followed by
        ' G_ALARM3_TITLE.
        If intRetAlarmTopFlg > 0 Then
            sTitle = G_PCTITLE
            tmpMailAttach = ""
        Else
            sTitle = G_OYATITLE
        End If
        Select Case intRetAlarmFlg
            Case 1
                sTitle = sTitle & G_ALARM1_TITLE
            Case 2
                sTitle = sTitle & G_ALARM2_TITLE
            Case 3
                sTitle = sTitle & G_ALARM3_TITLE
        End Select
        Call KSPLogging("DoSendMail_ByAlarm:" & sTitle & "," & sBody & "," & sSendTo)
        ' History is appended after the log call, so the log line holds only the title, the two
        ' readings and the recipients.
        sBody = sBody & vbCrLf & vbCrLf & G_AlarmCheck.DoRetAlarmHistVal
        strRetVal = DoSendMailProcedure(sSendTo, sTitle, sBody, tmpMailAttach)

        Return strRetVal
    End Function
    ''' <summary>
    ''' Sends the given text unchanged with no attachment and returns DoSendMailProcedure's result.
    ''' </summary>
    Public Function DoSendTestMail(ByVal sSendTo As String, sTitle As String, sMailBody As String) As String
        Dim strRetVal As String

        strRetVal = DoSendMailProcedure(sSendTo, sTitle, sMailBody, "")

        Return strRetVal
    End Function


End Module
