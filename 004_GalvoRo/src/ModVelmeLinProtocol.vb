Option Strict Off
Option Explicit On
''' <summary>
''' Link state and reply parser of the master-unit protocol (the family of 003's ModBeOne).
''' Every command goes out as STX(0x02) + ASCII command + ETX(0x03) (DoMakeVelmeLinSendFrame); every
''' reply frame comes back the same way and is counted and classified by its first letters:
'''   AK            a write was taken                 OK / DK    end of the data of a read
'''   NG            nothing to send (empty history)   R&lt;n&gt;       the command was refused
'''   A4ON          the unit is busy (demand reads)   Y&lt;ch&gt;     channel of the data that follows
'''   MDD dddddd yyyyyy f s    one half hour of demand (0.1 kW), prediction, status   (DMM)
'''   M pppp pppp tttt tttt    one half hour of a slave (GL, RM) or temperatures (TL)
'''   E101&lt;XX&gt;&lt;NN&gt;&lt;data&gt;       a table page or channel NN of a read command ..R (CH and PC: no NN)
'''   MP&lt;data&gt;                the alarm limits and times (MPR)
'''   &lt;history line&gt;          one line of a history page (GETRIREKI)
''' The periodic status (the main window's monitor) is asked page by page, "DMW"&lt;NN&gt;, NN = 1..9:
'''   DMW01 yyyyMMdd HHmmss dddddd yyyyyy zzzz gg aa f eeeeeee ttttttt + 20 status characters
'''         clock of the unit, demand and prediction of the running half hour (0.1 kW), seconds left
'''         in it, control group, alarm code (zz, A1-A3, E1-E3), alarm level (0-3), today's saving and
'''         today's received energy (0.1 kWh)
'''   DMWnn + 20 status characters (nn = 02..09)
''' The 20 status characters are two per slave, slaves (NN-1)*10+1 .. NN*10: first 0 off, 1 ON,
''' 3 Cnt, F none; second G AL1, H AL2, 4 Cut, 6 Def, 7 Cnt, 8 Out, 9 Ker, A off, E Cer, * no unit.
''' Counters and the receive time-out are per command: sending a command clears them.
''' </summary>
Module ModVelmeLinProtocol
    Public Const C_VelmeLinConnectFlag_0 As Integer = 0

    Public G_ProtocolResult As New ClsVelmeLinProtocolResult
    Public G_SendRoutineEnableFlag As Integer = 0
    Public G_VelmeLinConnectFlag As Integer = 0
    Public G_CONNECTSTRIGHT_CHNO As Integer = 0
    Public G_RxData As String = ""
    Public G_encSjis As System.Text.Encoding = System.Text.Encoding.GetEncoding("shift_jis")
    ''' <summary>Number of periodic status records (page 1) received; the main window follows it.</summary>
    Public G_DMWatchRecvCnt As Integer = 0

    Public G_Recv_EcoDataTimeOut_Cnt As Integer = 80        '0.1秒単位
    Public G_RecvData_RetryCntToSkip As Integer = 3
    Public G_RecvData_RetrySkipMaxCnt As Integer = 10

    Private Const C_PROTOCOL_SECTION As String = "RETRY"
    Public Const GC_DMWATCH_CMD As String = "DMW"
    Private Const C_KOKISTS_PERPAGE As Integer = 10

    ''' <summary>
    ''' Counters of the replies received, and the receive time-out window.
    ''' </summary>
    Public Class ClsVelmeLinProtocolResult
        Public intVelmeLinAKFlag As Integer = 0
        Public intVelmeLinOKFlag As Integer = 0
        Public intVelmeLinNGFlag As Integer = 0
        Public intVelmeLinRnFlag As Integer = 0
        Public intVelmeLinDKFlag As Integer = 0
        Public intVelmeLinA4ONFlag As Integer = 0
        Public intVelmeLinMDCount As Integer = 0
        Public intVelmeLinCHNO As Integer = 0
        Public intVelmeLinRecvTimeoutCnt As Integer = 0

        Friend Loc_Phase As Integer = 0                 '0:STX待ち 1:ETX待ち
        Friend Loc_Frame As New System.Text.StringBuilder
        Friend Loc_SendCMD As String = ""               '応答を待つコマンド
        Friend ReadOnly Loc_RecvFrames As New Queue(Of String)   '通信画面へまだ出していないフレーム
        Friend Loc_ReplyPendingUntil As Date = Date.MinValue
        Private Loc_Received1SeqCnt As Integer = 0
        Private Loc_TimeOutAt As Date = Date.MinValue

        Public Sub DoClearAnalyzePhaseNo()
            Loc_Phase = 0
            Loc_Frame.Length = 0
            Loc_ReplyPendingUntil = Date.MinValue
        End Sub

        ''' <summary>
        ''' True while the last command sent has neither been answered to its end nor timed out.
        ''' </summary>
        Public Function DoIsVelmeLinReplyPending() As Boolean
            Return Now < Loc_ReplyPendingUntil
        End Function

        ''' <summary>
        ''' The frames received since the last call, oldest first, refusals (R&lt;n&gt;) included.
        ''' </summary>
        Public Function DoTakeRecvFrames() As String()
            SyncLock Loc_RecvFrames
                DoTakeRecvFrames = Loc_RecvFrames.ToArray()
                Loc_RecvFrames.Clear()
            End SyncLock
        End Function

        ''' <summary>
        ''' A command goes out: its replies are counted from zero and its receive window starts.
        ''' </summary>
        Public Sub DoStartCMD(ByVal sCMD As String)
            Loc_SendCMD = sCMD
            intVelmeLinAKFlag = 0
            intVelmeLinOKFlag = 0
            intVelmeLinNGFlag = 0
            intVelmeLinRnFlag = 0
            intVelmeLinDKFlag = 0
            intVelmeLinA4ONFlag = 0
            intVelmeLinMDCount = 0
            Loc_Received1SeqCnt = 0
            DoSetVelmeLinTimeOut()
            Loc_ReplyPendingUntil = Loc_TimeOutAt
        End Sub

        Public Sub DoCountReceived1Seq()
            Loc_Received1SeqCnt += 1
        End Sub

        Public Function DoGetReceived1SeqCnt() As Integer
            Return Loc_Received1SeqCnt
        End Function

        ''' <summary>
        ''' Starts the receive window of G_Recv_EcoDataTimeOut_Cnt tenths of a second.
        ''' </summary>
        Public Sub DoSetVelmeLinTimeOut()
            Loc_TimeOutAt = Now.AddMilliseconds(G_Recv_EcoDataTimeOut_Cnt * 100)
        End Sub

        Public Sub DoClearVelmeLinTimeOut()
            Loc_TimeOutAt = Date.MinValue
        End Sub

        ''' <summary>
        ''' The reply to the last command is complete: its window closes and the next may go out.
        ''' </summary>
        Friend Sub DoEndReply()
            DoClearVelmeLinTimeOut()
            Loc_ReplyPendingUntil = Date.MinValue
        End Sub

        ''' <summary>
        ''' The command was refused (R&lt;n&gt;): its reply ends as one whose time is up.
        ''' </summary>
        Friend Sub DoEndReplyRefused()
            Loc_TimeOutAt = Now
            Loc_ReplyPendingUntil = Date.MinValue
        End Sub

        ''' <summary>
        ''' Tenths of a second left in the receive window; 0 when none is running or it has passed.
        ''' </summary>
        Public Function DoGetVelmeLinTimeOut() As Integer
            If Loc_TimeOutAt = Date.MinValue OrElse Now >= Loc_TimeOutAt Then Return 0
            Return CInt(Math.Ceiling((Loc_TimeOutAt - Now).TotalMilliseconds / 100))
        End Function

        Public Function DoIsVelmeLinRecvTimeOut() As Boolean
            If Loc_TimeOutAt = Date.MinValue OrElse Now < Loc_TimeOutAt Then Return False
            intVelmeLinRecvTimeoutCnt += 1
            Loc_TimeOutAt = Date.MinValue
            Return True
        End Function
    End Class

    ''' <summary>
    ''' Clears the counters and queues and reads the retry and time-out values and the unit's TCP
    ''' address (PROTOCOL.INI).
    ''' </summary>
    Public Sub DoInitVelmeLinProtocol()
        Dim sFILE As String = G_MyPath & "\" & GC_PROTOCOL_INIFILE
        G_ProtocolResult = New ClsVelmeLinProtocolResult
        DoClearQueueVelmeLinCMDREQ()
        DoClearQueueVelmeLinMDD()
        G_SendRoutineEnableFlag = 1
        G_Recv_EcoDataTimeOut_Cnt = Val(KSPDoGetIniString(C_PROTOCOL_SECTION, "RECVTIMEOUT", G_Recv_EcoDataTimeOut_Cnt.ToString, sFILE))
        G_RecvData_RetryCntToSkip = Val(KSPDoGetIniString(C_PROTOCOL_SECTION, "RETRYCNTTOSKIP", G_RecvData_RetryCntToSkip.ToString, sFILE))
        G_RecvData_RetrySkipMaxCnt = Val(KSPDoGetIniString(C_PROTOCOL_SECTION, "RETRYSKIPMAXCNT", G_RecvData_RetrySkipMaxCnt.ToString, sFILE))
        ' the unit's address, where 003's DoSaveLANSet keeps it
        G_IP00 = KSPDoGetIniString2("TCPIP", "IPADR", G_IP00, sFILE)
        G_PORT00 = Val(KSPDoGetIniString2("TCPIP", "PORTNO", G_PORT00.ToString, sFILE))
        ' the COM port, where 003's DoSaveCOMSet keeps it
        G_ConnectRS232C_Port = KSPDoGetIniString2("RS232C", "COMPORT", "" & G_ConnectRS232C_Port, sFILE)
        G_RS232CBaudRate = Val(KSPDoGetIniString2("RS232C", "BAUDRATE", G_RS232CBaudRate.ToString, sFILE))
        G_RS485BaudRate = Val(KSPDoGetIniString2("RS232C", "RS485BAUD", G_RS485BaudRate.ToString, sFILE))
    End Sub

    Public Sub DoSaveProtocolRetryTimeoutVal()
        Dim sFILE As String = G_MyPath & "\" & GC_PROTOCOL_INIFILE
        KSPDoSetIniString(C_PROTOCOL_SECTION, "RECVTIMEOUT", G_Recv_EcoDataTimeOut_Cnt.ToString, sFILE)
        KSPDoSetIniString(C_PROTOCOL_SECTION, "RETRYCNTTOSKIP", G_RecvData_RetryCntToSkip.ToString, sFILE)
        KSPDoSetIniString(C_PROTOCOL_SECTION, "RETRYSKIPMAXCNT", G_RecvData_RetrySkipMaxCnt.ToString, sFILE)
    End Sub

    ''' <summary>
    ''' The bytes of one command as they go on the line; from here on its replies are awaited.
    ''' </summary>
    Public Function DoMakeVelmeLinSendFrame(ByVal sCMD As String) As String
        G_ProtocolResult.DoStartCMD(sCMD)
        Return GC_STX & sCMD & GC_ETX
    End Function

    ''' <summary>
    ''' One received byte: STX opens a frame, ETX closes it and hands it to DoAnalyzeFrame.
    ''' </summary>
    Public Sub DoAnalyzeRcv1Proc(ByVal b As Byte)
        With G_ProtocolResult
            If b = 2 Then
                .Loc_Phase = 1
                .Loc_Frame.Length = 0
            ElseIf .Loc_Phase = 1 Then
                If b = 3 Then
                    .Loc_Phase = 0
                    DoAnalyzeFrame(.Loc_Frame.ToString)
                Else
                    .Loc_Frame.Append(ChrW(b))
                End If
            End If
        End With
    End Sub

    Private Sub DoAnalyzeFrame(ByVal sFrame As String)
        G_VelmeLinConnectFlag = 1
        With G_ProtocolResult
            Dim sCMD As String = .Loc_SendCMD
            If Not sFrame Like "R#" Then .DoCountReceived1Seq()
            SyncLock .Loc_RecvFrames
                .Loc_RecvFrames.Enqueue(sFrame)
            End SyncLock
            If sFrame = "AK" Then
                .intVelmeLinAKFlag += 1
                .DoEndReply()
            ElseIf sFrame = "OK" Then
                .intVelmeLinOKFlag += 1
                .DoEndReply()
            ElseIf sFrame = "DK" Then
                .intVelmeLinDKFlag += 1
                .DoEndReply()
            ElseIf sFrame = "NG" Then
                .intVelmeLinNGFlag += 1
                .DoEndReply()
            ElseIf sFrame = "A4ON" Then
                .intVelmeLinA4ONFlag += 1
            ElseIf sFrame Like "R#" Then
                .intVelmeLinRnFlag += 1
                .DoEndReplyRefused()
            ElseIf sFrame Like "Y##" OrElse sFrame Like "Y###" Then
                .intVelmeLinCHNO = CInt(Mid(sFrame, 2))
                If sCMD.StartsWith("RM") Then G_CONNECTSTRIGHT_CHNO = .intVelmeLinCHNO
            ElseIf sFrame.StartsWith(GC_DMWATCH_CMD) Then
                DoAnalyzeDMWatch(sFrame)
                .DoEndReply()
            ElseIf sFrame Like "MDD*" AndAlso sFrame.Length = 17 Then
                DoSetQueueVelmeLinMDD(DoMakeDemandLine(sCMD, .intVelmeLinMDCount, sFrame))
                .intVelmeLinMDCount += 1
            ElseIf sFrame Like "M################" Then
                DoAnalyzeDayRecord(sCMD, .intVelmeLinMDCount, sFrame)
                .intVelmeLinMDCount += 1
            ElseIf sFrame.StartsWith("E101") AndAlso sFrame.Length > 6 Then
                DoAnalyzeTable(Mid(sFrame, 5, 2), Mid(sFrame, 7))
            ElseIf sFrame.StartsWith("MP") AndAlso sFrame.Length = 28 Then
                G_CHUUIKW = Val(Mid(sFrame, 3, 6)) / 10
                G_KEIKAIKW = Val(Mid(sFrame, 9, 6)) / 10
                G_GENKAIKW = Val(Mid(sFrame, 15, 6)) / 10
                G_CHUUIEXEMM = Val(Mid(sFrame, 21, 2))
                G_KEIKAIEXEMM = Val(Mid(sFrame, 23, 2))
                G_GENKAISTOPMM = Val(Mid(sFrame, 25, 2))
                G_KEIHOUENDMM = Val(Mid(sFrame, 27, 2))
            ElseIf sCMD.StartsWith("GETRIREKI") Then
                DoSetQueueVelmeLinMDD(sFrame)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Record k (from 0) of a month of demand (DMMyyMM) as a line of the DMDyymm.TXT file:
    ''' "yy/MM/dd" TAB "HH:MM" TAB demand TAB prediction TAB status.
    ''' </summary>
    Private Function DoMakeDemandLine(ByVal sCMD As String, ByVal k As Integer, ByVal sFrame As String) As String
        Return Mid(sCMD, 4, 2) & "/" & Mid(sCMD, 6, 2) & "/" & (k \ 48 + 1).ToString("00") & vbTab & DoMakeJIGEN(k Mod 48 + 1) _
               & vbTab & Mid(sFrame, 4, 6) & vbTab & Mid(sFrame, 10, 6) & vbTab & Mid(sFrame, 16, 1)
    End Function

    ''' <summary>
    ''' Record k (from 0) of one day of a slave (GL, RM: eco data) or of a temperature unit (TL), as
    ''' the lines of its day file: "yy/MM/dd" first, then "dd" TAB "HH:MM" TAB four values.
    ''' </summary>
    Private Sub DoAnalyzeDayRecord(ByVal sCMD As String, ByVal k As Integer, ByVal sFrame As String)
        Dim sMMDDBBYY As String = Right(sCMD, 8)                 'E101GLccMMDDBBYY / RMMMDDBBYY / E101TLccMMDDBBYY
        Dim intD As Integer = CInt(Val(Mid(sMMDDBBYY, 3, 2)))
        If k >= 48 Then Exit Sub
        If k = 0 Then DoSetQueueVelmeLinMDD(Right(sMMDDBBYY, 2) & "/" & Left(sMMDDBBYY, 2) & "/" & Mid(sMMDDBBYY, 3, 2))
        If sCMD.StartsWith("E101TL") Then
            DoSetQueueVelmeLinMDD(intD.ToString("00") & vbTab & DoMakeJIGEN(k + 1) & vbTab & Mid(sFrame, 2, 4) & vbTab _
                                  & Mid(sFrame, 6, 4) & vbTab & Mid(sFrame, 10, 4) & vbTab & Mid(sFrame, 14, 4))
        Else
            DoSetQueueVelmeLinMDD(DoMakeEcoDataToSave(intD, k + 1, sFrame))
        End If
    End Sub

    ''' <summary>
    ''' A table read back from the unit: XX names the table, then page or channel NN and its data.
    ''' </summary>
    Private Sub DoAnalyzeTable(ByVal sXX As String, ByVal sRest As String)
        Dim intNo As Integer = CInt(Val(Left(sRest, 2)))
        Dim sData As String = Mid(sRest, 3)
        Select Case sXX
            Case "CH"
                G_OYAKINumKOKI = Val(Mid(sRest, 1, 2))
                G_ONDOTUKIKOKI = Val(Mid(sRest, 3, 2))
                G_POWERKOKI = Val(Mid(sRest, 5, 2))
                G_IPPANFUKAKOKI = Val(Mid(sRest, 7, 2))
                G_FUNSHAKOKI = Val(Mid(sRest, 9, 2))
                Exit Sub
            Case "PC"
                G_PCT_PT = Val(Mid(sRest, 1, 4))
                G_PCT_CT = Val(Mid(sRest, 5, 4))
                G_PCT_PULSECONST = Val(Mid(sRest, 9, 4))
                G_PCT_CYCLETIME = Val(Mid(sRest, 13, 4))
                G_PCT_MAXGRP = Val(Mid(sRest, 17, 4))
                G_PCT_ACTIONMODE = Val(Mid(sRest, 21, 4))
                G_PCT_CLOCKMODE = Val(Mid(sRest, 25, 4))
                Exit Sub
        End Select
        If intNo < 1 OrElse intNo > GC_ALLCH_MAX Then Exit Sub
        Select Case sXX
            Case "AG" : If intNo <= GC_JUNJOCTL_PAGECNT Then G_JUNJOCTL(intNo) = sData
            Case "ON" : If intNo <= GC_KUUCHOUKICTL_PAGECNT Then G_KUUCHOUKICTL(intNo) = sData
            Case "AF" : If intNo <= GC_KEIHOUCTL_PAGECNT Then G_KEIHOUCTL(intNo) = sData
            Case "AC" : If intNo <= GC_KEIHOUCTLPERCENT_PAGECNT Then G_KEIHOUCTLPERCENT(intNo) = sData
            Case "HC" : If intNo <= GC_YOUBICTLDATA_PAGECNT Then G_YOUBICTLDATA(intNo) = sData
            Case "CN" : G_KISETUBETUCTL(intNo) = sData
            Case "SN" : G_KISETUTAI(intNo) = sData
            Case "ZN" : G_KISETUJIKANTAI(intNo) = sData
            Case "TM" : G_KISETUBETUONDO(intNo) = sData
            Case "HS" : G_YOUBICTLEXE(intNo) = sData
            Case "XA" : G_KOKISet(intNo) = sData
        End Select
    End Sub

    ''' <summary>
    ''' A page of the periodic status (see the top of this module).
    ''' </summary>
    Private Sub DoAnalyzeDMWatch(ByVal sFrame As String)
        Dim intPage As Integer = CInt(Val(Mid(sFrame, 4, 2)))
        Dim i As Integer
        If intPage < 1 OrElse sFrame.Length < 5 + C_KOKISTS_PERPAGE * 2 Then Exit Sub
        If intPage = 1 AndAlso sFrame.Length >= 74 Then
            Dim s As String = Mid(sFrame, 6)
            Dim intZan As Integer = CInt(Val(Mid(s, 27, 4)))
            G_DMWatch.strYYYYMMDD = Mid(s, 1, 8)
            G_DMWatch.strHHMMSS = Mid(s, 9, 6)
            G_DMWatch.strALM = Mid(s, 33, 2)
            G_DMWatch.strALF = Mid(s, 35, 1)
            G_DMDisp.dmDate = Mid(s, 1, 4) & "/" & Mid(s, 5, 2) & "/" & Mid(s, 7, 2)
            G_DMDisp.dmTime = Mid(s, 9, 2) & ":" & Mid(s, 11, 2) & ":" & Mid(s, 13, 2)
            G_DMDisp.DmVal = Val(Mid(s, 15, 6)) / 10
            G_DMDisp.YsVal = Val(Mid(s, 21, 6)) / 10
            G_DMDisp.TimZan = (intZan \ 60).ToString("00") & ":" & (intZan Mod 60).ToString("00")
            G_DMDisp.ALMGRP = Mid(s, 31, 2)
            G_DMDisp.ALMSTS = DoRetDemandSTS(CInt(Val(G_DMWatch.strALF)))
            G_DMDisp.DmShoEne = Val(Mid(s, 36, 7)) / 10
            G_DMDisp.DmTotal = Val(Mid(s, 43, 7)) / 10
            G_DMWatchRecvCnt += 1
        End If
        Dim sSts As String = Right(sFrame, C_KOKISTS_PERPAGE * 2)
        For i = 1 To C_KOKISTS_PERPAGE
            Dim intKoki As Integer = (intPage - 1) * C_KOKISTS_PERPAGE + i
            If intKoki > GC_KOKISTS_MAX Then Exit For
            G_KokiStsSTR2(intKoki) = Mid(sSts, i * 2 - 1, 2)
            G_KokiSts(intKoki) = If(Left(G_KokiStsSTR2(intKoki), 1) = "1", 1, 0)
        Next
    End Sub

    ''' <summary>
    ''' Time of half-hour slot 1..48: 1 gives "00:00", 48 gives "23:30".
    ''' </summary>
    Public Function DoMakeJIGEN(ByVal intJIGENNo As Integer) As String
        Return ((intJIGENNo - 1) \ 2).ToString("00") & ":" & If((intJIGENNo - 1) Mod 2 = 0, "00", "30")
    End Function
End Module
