' Connects the main window to the unit over a serial port or a TCP socket, and runs a timer-driven
' engine that sends queued commands and polled status requests, shows replies and the unit's
' status, and handles the scheduled connect/disconnect, daily read, FTP upload and alarm mail.
' Each timer only sets a hidden text box to C_EVENT, and that box's TextChanged handler clears it
' and does the work, so the work runs on the UI thread one step at a time. Bytes received on
' either link are fed one at a time to DoAnalyzeRcv1Proc. G_ProtocolResult then hands back whole
' frames, and a change in G_DMWatchRecvCnt triggers the display refresh. G_TCP picks the transport
' for every send, G_TCPOpenFlag and G_VelmeLinConnectFlag track the link, and the Loc_PILOT_ flags
' set by the send and receive paths are consumed by tmrBlink. DoStartLinkTimers must run before
' any of this ticks, and the menu handlers further down open modal screens and then refresh the
' window from the globals those screens may change.
Option Strict Off
Option Explicit On

Imports System.Net.Sockets
Imports System.Text


Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The five port settings come from the G_ globals that the COM port screens edit; since they
    ''' are assigned only here, a changed setting takes effect on the next successful open. The
    ''' DataReceived handler is attached before Open so the first bytes after opening are not
    ''' missed.
    ''' </summary>
    Private Function DoRsOpen() As Integer
        Try
            Dim sMsg As String

            ' The port settings below are assigned after this check. An open port or a failed
            ' open returns -1; a new open returns 0.
            If SerialPortVelmeLin.IsOpen = True Then
                DoDispText("接続済です")

                Return -1
            End If

            SerialPortVelmeLin.PortName = G_ConnectRS232C_Port
            SerialPortVelmeLin.BaudRate = G_RS232CBaudRate
            SerialPortVelmeLin.DataBits = G_RS232CDataBits
            SerialPortVelmeLin.Parity = G_RS232CParity
            SerialPortVelmeLin.StopBits = G_RS232CStopBits
            sMsg = "COMポートオープン"
            Call KSPLogging(sMsg)
            DoDispText(sMsg)

            ' Handler設定
            AddHandler SerialPortVelmeLin.DataReceived, AddressOf SerialPortVelmeLin_DataReceived

            ' Open throws when the port is missing or busy; the catch below logs the message,
            ' shows it and returns -1.
            SerialPortVelmeLin.Open()

            ' DoTCPOpen makes the same call after connecting, so both transports start the reply
            ' parser from the same state.
            G_ProtocolResult.DoClearAnalyzePhaseNo()

            Return 0
        Catch ex As Exception
            ' Level 2 is the level every error in this file is logged at.
            KSPWrite_Logging(G_MyLOGLevelNow, 2, "ERR:frmMain.DoRsOpen:" & ex.Message)
            DoDispText("DoRSOpenErr:" & ex.Message)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Bytes from the serial port go to the reply parser one by one (runs on the port's thread).
    ''' </summary>
    Private Sub SerialPortVelmeLin_DataReceived(sender As Object, e As System.IO.Ports.SerialDataReceivedEventArgs)
        Try
            ' Only the bytes buffered at this moment are read; bytes that arrive later raise
            ' another DataReceived. n is then reassigned to the count Read really returned, which
            ' can be smaller than the count asked for.
            Dim n As Integer = SerialPortVelmeLin.BytesToRead
            Dim ReadBin(n - 1) As Byte
            n = SerialPortVelmeLin.Read(ReadBin, 0, n)
            ' This flag is set here on the port's thread and read and cleared by tmrBlink_Tick on
            ' the UI thread, which turns it into the RCV pilot lamp.
            Loc_PILOT_Receiving = 1
            For i As Integer = 0 To n - 1
                ' Here DoAnalyzeRcv1Proc runs on the serial port's thread, whereas
                ' DoTCP_DataReceive calls it on the UI thread.
                Call DoAnalyzeRcv1Proc(ReadBin(i))
            Next
        Catch ex As Exception
            KSPWrite_Logging(G_MyLOGLevelNow, 2, "ERR:frmMain.SerialPortVelmeLin_DataReceived:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The port is closed and disposed only when it is open; the function returns 0 in every case.
    ''' </summary>
    Private Function DoRsClose() As Integer
        Dim sMsg As String
        If SerialPortVelmeLin.IsOpen = True Then
            sMsg = "COMポートクローズ"

            Call KSPLogging(sMsg)
            DoDispText(sMsg)

            SerialPortVelmeLin.Close()
            SerialPortVelmeLin.Dispose()
        End If
        Return 0
    End Function

    ''' <summary>
    ''' A closed port is opened on demand, and DoRsOpen's result is not checked: if the open fails,
    ''' the Write below throws and the catch logs and shows the error instead of sending.
    ''' </summary>
    Private Sub DoSendRS232C(ByVal buff As String)

        If SerialPortVelmeLin.IsOpen = False Then
            DoRsOpen()
        End If

        Loc_Rcv = ""

        Try
            ' データ送信 
            Dim SendByte As Byte()

            Loc_PILOT_Sending = 1

            ' The frame is encoded with G_encSjis, while DoSendTCP uses Encoding.Default, so the
            ' two transports encode the same command text with different encoders.
            SendByte = G_encSjis.GetBytes(buff)
            SerialPortVelmeLin.Write(SendByte, 0, SendByte.Length)

        Catch ex As Exception
            KSPWrite_Logging(G_MyLOGLevelNow, 2, "ERR:frmMain.DoSendRS232C:" & ex.Message)
            Call DoDispText("DoSendRS232C:" & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The address and port are read from DoMultiGRP_RetIP and DoMultiGRP_RetPORT at each open, so
    ''' changes made in the LAN screen apply from the next open. Connect is synchronous and blocks
    ''' the UI thread until it connects or fails.
    ''' </summary>
    Private Sub DoTCPOpen()
        Call DoDispText("TCP Open")

        Dim intPORTNO As Integer = 0
        Dim strIPAdr1 As String = ""

        intPORTNO = DoMultiGRP_RetPORT()
        strIPAdr1 = DoMultiGRP_RetIP()

        Try
            ' Each open creates a new TcpClient, and DoTCPClose drops the stream reference when it
            ' closes the client.
            objTcpClient = New TcpClient

            objTcpClient.Connect(strIPAdr1, intPORTNO)

            objNetStream = objTcpClient.GetStream

            ' G_TCPOpenFlag = 1 is what DoTCP_DataReceive, DoSendTCP and DoTCPClose test before
            ' touching objNetStream and objTcpClient.
            G_TCPOpenFlag = 1
            G_RxData = ""
            G_ProtocolResult.DoClearAnalyzePhaseNo()

            Call DoDispText("TCP Opened.")

            ' tmrTCP is enabled only here and disabled in DoTCPClose, so DoTCP_DataReceive is
            ' polled only while a socket is open.
            tmrTCP.Enabled = True

            Exit Sub
        Catch ex As Exception
            KSPWrite_Logging(G_MyLOGLevelNow, 2, "ERR:frmMain.DoTCPOpen:" & ex.Message)
            ' DoTCPClose also resets the buttons and flags, so a failed connect leaves the window
            ' in the closed state.
            Call DoTCPClose()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Close is attempted only when G_TCPOpenFlag is nonzero. The buttons and both flags are reset
    ''' either way, which lets this also serve as the cleanup after a failed DoTCPOpen or a read or
    ''' write error.
    ''' </summary>
    Private Sub DoTCPClose()
        tmrTCP.Enabled = False

        Try
            If (G_TCPOpenFlag) Then
                objTcpClient.Close()
                objNetStream = Nothing
            End If
        Catch ex As Exception
            KSPWrite_Logging(G_MyLOGLevelNow, 2, "ERR:frmMain.DoTCPClose:" & ex.Message)
        End Try

        BtnRSOpen.Enabled = True
        BtnRSClose.Enabled = False

        ' With G_VelmeLinConnectFlag at 0, tmrBlink and DoDispConnectStatus show the not-connected
        ' state until a new status record sets it back to 1.
        G_VelmeLinConnectFlag = 0

        G_TCPOpenFlag = 0
    End Sub

    ''' <summary>
    ''' The loop reads while data is available, then decides whether to wait.
    ''' NetworkStream.ReadTimeout defaults to Timeout.Infinite (-1), which is nonzero, so with that
    ''' default the method returns as soon as the buffered bytes are drained, or at once when none
    ''' are waiting. The DoEvents wait branch is reached only when ReadTimeout is 0.
    ''' </summary>
    Private Sub DoTCP_DataReceive()
        ' The buffer holds 256 bytes; a larger burst is read over several passes of the loop.
        Dim ReadBin(255) As Byte

        If (G_TCPOpenFlag = 0) Then
            Return
        End If

        Try
            Dim RcvLen As Integer
            Dim i As Integer
            Dim RcvDataFlag As Boolean
            RcvDataFlag = False

            While True
                If objNetStream.DataAvailable Then
                    Loc_PILOT_Receiving = 1

                    RcvDataFlag = True
                    ' Each Read returns between 1 and 256 bytes, and only that many bytes are
                    ' passed to the parser.
                    RcvLen = objNetStream.Read(ReadBin, 0, ReadBin.Length)

                    For i = 0 To RcvLen - 1
                        Call DoAnalyzeRcv1Proc(ReadBin(i))
                    Next
                Else
                    If (objNetStream.ReadTimeout <> 0) Then
                        Return
                    End If
                    If RcvDataFlag Then
                        Return
                    End If
                    ' DoEvents keeps the window responsive while waiting; none runs once data has
                    ' been read, so no screen's ShowDialog starts inside a receive (Mono fires no
                    ' timer again while its tick is still running).
                    System.Windows.Forms.Application.DoEvents()
                End If
            End While

        Catch ex As Exception
            Call DoDispText(ex.Message)
            KSPWrite_Logging(G_MyLOGLevelNow, 2, "ERR:frmMain.DoTCP_DataReceive:" & ex.Message)
            Call DoTCPClose()
            ' tmrSystem_Tick counts this down once a second, so after an error a reopen is tried
            ' about 30 seconds later.
            Loc_TCPOPEN_REQUESTFlag = 30

        End Try

    End Sub

    ''' <summary>
    ''' Returns 0 when the write succeeds and -1 when it throws. If the on-demand open fails,
    ''' objNetStream stays Nothing and the Write throws into the same catch, which closes the link
    ''' and schedules the 30-second reopen.
    ''' </summary>
    Private Function DoSendTCP(ByVal buff As String) As Integer
        Dim SendBin As Byte()

        If G_TCPOpenFlag = 0 Then
            Call DoTCPOpen()
            System.Windows.Forms.Application.DoEvents()
        End If

        Dim intRET As Integer = 0

        Try

            ' データ送信 
            Loc_PILOT_Sending = 1
            ' Encoding.Default is the system's default code page encoding, so the bytes sent
            ' depend on the machine's locale settings.
            SendBin = System.Text.Encoding.Default.GetBytes(buff)

            objNetStream.Write(SendBin, 0, SendBin.Length)
        Catch ex As Exception
            Call DoDispText(ex.Message)
            KSPWrite_Logging(G_MyLOGLevelNow, 2, "ERR:frmMain.DoSendTCP:" & ex.Message)
            Call DoTCPClose()
            Loc_TCPOPEN_REQUESTFlag = 30
            intRET = -1
        End Try

        DoSendTCP = intRET

    End Function

#Region "通信エンジン"
    ''' <summary>
    ''' Holds the value of G_DMWatchRecvCnt that the receive check last acted on; the display is
    ''' refreshed only when the counter has moved past it.
    ''' </summary>
    Private Loc_DMWatchRecvCntLast As Integer = 0

    ''' <summary>
    ''' Sends one command on the open link, framed STX ... ETX; its replies are awaited from now.
    ''' </summary>
    Private Sub DoSendVelmeLinCMD(ByVal sCMD As String)
        ' The transport is chosen on every call from G_TCP, and the send result is not used here.
        ' The echo goes through DoDispSendRecvText, so an STX (0x02) shows as "<2>" and an ETX
        ' (0x03) shows as "<3>".
        Dim sFrame As String = DoMakeVelmeLinSendFrame(sCMD)
        If G_TCP = True Then
            DoSendTCP(sFrame)
        Else
            DoSendRS232C(sFrame)
        End If
        DoDispSendRecvText("SND:" & sFrame)
    End Sub

    ''' <summary>
    ''' After the one-shot start: the link timers run from here on; the link opens when
    ''' [BASEINF] AUTOCONNECT asks for it and the licence check of 接続 lets it.
    ''' </summary>
    Private Sub DoStartLinkTimers()
        ' The send engine ticks every 100 ms, the receive check and blink every 500 ms, and the
        ' system and FTP checks every second. tmrTCP gets its interval here but is enabled only by
        ' DoTCPOpen.
        tmrTCP.Interval = 100
        tmrVelmeLinSEND.Interval = 100
        tmrVelmeLinRECV.Interval = 500
        tmrBlink.Interval = 500
        tmrSystem.Interval = 1000
        tmrVelmeLinSEND.Enabled = True
        tmrVelmeLinRECV.Enabled = True
        tmrBlink.Enabled = True
        tmrSystem.Enabled = True
        tmrFTPStart.Interval = 1000
        tmrFTPStart.Enabled = True
        ' The open button's click handler is called directly, so an automatic connect follows the
        ' same path as a manual one.
        If G_AutoConnect <> 0 AndAlso DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) = 0 Then BtnRSOpen_Click(BtnRSOpen, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Setting Text raises TextChanged synchronously on the UI thread. The comparison skips the
    ''' assignment when the box still holds C_EVENT, so no repeated change event is raised.
    ''' </summary>
    Private Sub tmrTCP_Tick(sender As System.Object, e As System.EventArgs) Handles tmrTCP.Tick
        If txtEventTCP.Text <> C_EVENT Then txtEventTCP.Text = C_EVENT
    End Sub

    Private Sub txtEventTCP_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtEventTCP.TextChanged
        ' Clearing the box on the next line raises TextChanged again with "", and this check
        ' ignores that second call.
        If txtEventTCP.Text <> C_EVENT Then Exit Sub
        txtEventTCP.Text = ""
        DoTCP_DataReceive()
    End Sub

    Private Sub tmrVelmeLinSEND_Tick(sender As System.Object, e As System.EventArgs) Handles tmrVelmeLinSEND.Tick
        If txtEventVelmeLinSND.Text <> C_EVENT Then txtEventVelmeLinSND.Text = C_EVENT
    End Sub

    ''' <summary>
    ''' The send loop: every frame received since the last tick goes to the comm screen; the next
    ''' queued command goes out once the last one is answered (or its time is up). While the screens
    ''' leave the link to it (G_SendRoutineEnableFlag), every C_TMRVelmeLinSEND_RTNCNT ticks it asks
    ''' the status pages 1..Loc_VelmeLinReqPageMax, one page at a time while no command is queued,
    ''' so a screen's command waits for one page at most.
    ''' </summary>
    Private Sub txtEventVelmeLinSND_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtEventVelmeLinSND.TextChanged
        If txtEventVelmeLinSND.Text <> C_EVENT Then Exit Sub
        txtEventVelmeLinSND.Text = ""
        ' While IsOpen() is false, nothing is drained or sent, and the polling counters stay where
        ' they are.
        If Not IsOpen() Then Exit Sub
        ' The frames parsed since the last tick are taken from G_ProtocolResult and shown in the
        ' comm screen's second pane.
        For Each sFrame As String In G_ProtocolResult.DoTakeRecvFrames()
            DoDispText2("RCV:" & sFrame)
        Next
        ' Queued commands come before polling, and only one is sent per tick, only after the
        ' previous reply is no longer pending. The status-page requests below do not check for a
        ' pending reply.
        If DoRetQueueCntVelmeLinCMDREQ() > 0 Then
            If G_ProtocolResult.DoIsVelmeLinReplyPending() Then Exit Sub
            DoSendVelmeLinCMD(DoGetQueueVelmeLinCMDREQ())
            Exit Sub
        End If
        ' With G_SendRoutineEnableFlag at 0, polling stops, but queued commands are still sent by
        ' the branch above.
        If G_SendRoutineEnableFlag = 0 Then Exit Sub
        ' Example with Loc_VelmeLinReqPageMax = 3 and C_TMRVelmeLinSEND_RTNCNT = 10: three ticks
        ' send pages 1, 2 and 3 (the page becomes 4), ten more ticks count up the idle counter,
        ' and the tenth resets the page to 1. One cycle takes 13 ticks, about 1.3 s at 100 ms per
        ' tick.
        If Loc_VelmeLinReqPage <= Loc_VelmeLinReqPageMax Then
            DoSendVelmeLinCMD(DoMakeCMD_DMW(Loc_VelmeLinReqPage))
            Loc_VelmeLinReqPage += 1
            Exit Sub
        End If
        Loc_VelmeLinSendTimerCNT += 1
        If Loc_VelmeLinSendTimerCNT < C_TMRVelmeLinSEND_RTNCNT Then Exit Sub
        Loc_VelmeLinSendTimerCNT = 0
        ' Loc_VelmeLinSendCycleCnt counts completed polling cycles.
        Loc_VelmeLinSendCycleCnt += 1
        Loc_VelmeLinReqPage = 1
    End Sub

    Private Sub tmrVelmeLinRECV_Tick(sender As System.Object, e As System.EventArgs) Handles tmrVelmeLinRECV.Tick
        If txtEventVelmeLinRCV.Text <> C_EVENT Then txtEventVelmeLinRCV.Text = C_EVENT
    End Sub

    ''' <summary>
    ''' A new status record of the unit refreshes the main window (txtDataUpdate).
    ''' </summary>
    Private Sub txtEventVelmeLinRCV_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtEventVelmeLinRCV.TextChanged
        If txtEventVelmeLinRCV.Text <> C_EVENT Then Exit Sub
        txtEventVelmeLinRCV.Text = ""
        ' Several records arriving within one 500 ms tick produce a single refresh, because only a
        ' change in the counter is checked, not how far it moved.
        If G_DMWatchRecvCnt = Loc_DMWatchRecvCntLast Then Exit Sub
        Loc_DMWatchRecvCntLast = G_DMWatchRecvCnt
        ' LoctmrVelmeLinRECVCnt counts refreshes; DoAlarmMailProc runs its PC-side check on every
        ' third one and resets the count.
        LoctmrVelmeLinRECVCnt += 1
        ' Assigning C_EVENT raises txtDataUpdate_TextChanged at once, in this same call.
        txtDataUpdate.Text = C_EVENT
    End Sub

    ''' <summary>
    ''' Shows the last status of the unit: figures, graph, alarm lamps, slave states; alarm mail.
    ''' In the alarm test (chkALARMMAILTEST) the prediction is the one set with +/-.
    ''' </summary>
    Private Sub txtDataUpdate_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtDataUpdate.TextChanged
        If txtDataUpdate.Text <> C_EVENT Then Exit Sub
        txtDataUpdate.Text = ""
        ' A status record having arrived is what marks the link as connected; tmrBlink and
        ' DoDispConnectStatus read this flag.
        G_VelmeLinConnectFlag = 1
        DoDispConnectSTS(1)
        DoSetMaxDemandVal()
        DoDmDisp()
        DoCHECKAndDispALARM()
        DoDispKOKISTs()
        ' The mail step runs after the display calls and takes G_DMWatch.strALF as the unit's
        ' alarm flag. Val turns an empty or non-numeric strALF into 0, which is outside 1 to 3, so
        ' no unit alarm is raised.
        DoAlarmMailProc(CInt(Val(G_DMWatch.strALF)), G_DMDisp.DmVal, If(G_DBG_ALARMDBGMode, G_DBG_YSVal, G_DMDisp.YsVal))
    End Sub

    ''' <summary>
    ''' Blinks the alarm lamp of Loc_BlinkSelect (1 注意, 2 警戒, 3 限界), lights the SND/RCV pilots
    ''' after traffic and colours the connection box.
    ''' </summary>
    Private Sub tmrBlink_Tick(sender As System.Object, e As System.EventArgs) Handles tmrBlink.Tick
        ' The selected lamp toggles on each 500 ms tick. For example, when Loc_BlinkSelect changes
        ' to 2, lamp 2 turns to the alarm colour on that tick, then to normal, then to alarm
        ' again. The other lamps, or all three when the value is 0 or above 3, stay normal. Lamp 3
        ' uses its own alarm colour.
        Dim lblAlm() As Label = {lblAlm1, lblAlm2, lblAlm3}
        For i As Integer = 1 To 3
            Dim colAlarm As Color = If(i = 3, Loc_ALARMCOL_BACKALARM_GK, Loc_ALARMCOL_BACKALARM)
            If i = Loc_BlinkSelect AndAlso (Loc_BlinkSelectLast <> Loc_BlinkSelect OrElse lblAlm(i - 1).BackColor <> colAlarm) Then
                lblAlm(i - 1).BackColor = colAlarm
            Else
                lblAlm(i - 1).BackColor = Loc_ALARMCOL_BACKNORMAL
            End If
        Next
        Loc_BlinkSelectLast = Loc_BlinkSelect

        ' Traffic since the last tick reloads the counter, and it counts down only on ticks
        ' without new traffic. With C_PILOT_SNDRCV_DEFCNT = 4, the lamp stays lit on the traffic
        ' tick and four more ticks, about 2.5 s in all.
        If Loc_PILOT_Sending <> 0 Then Loc_PILOT_SND_BLINKCNT = C_PILOT_SNDRCV_DEFCNT
        If Loc_PILOT_Receiving <> 0 Then Loc_PILOT_RCV_BLINKCNT = C_PILOT_SNDRCV_DEFCNT
        ToolStripStatusLblSND.ForeColor = If(Loc_PILOT_SND_BLINKCNT > 0, Loc_PILOT_COLOR_SND_ON, Loc_PILOT_COLOR_SND_OF)
        ToolStripStatusLblRCV.ForeColor = If(Loc_PILOT_RCV_BLINKCNT > 0, Loc_PILOT_COLOR_RCV_ON, Loc_PILOT_COLOR_RCV_OF)
        If Loc_PILOT_Sending = 0 AndAlso Loc_PILOT_SND_BLINKCNT > 0 Then Loc_PILOT_SND_BLINKCNT -= 1
        If Loc_PILOT_Receiving = 0 AndAlso Loc_PILOT_RCV_BLINKCNT > 0 Then Loc_PILOT_RCV_BLINKCNT -= 1
        ' The flags are cleared here, so each tick sees only the traffic that happened since the
        ' previous tick.
        Loc_PILOT_Sending = 0
        Loc_PILOT_Receiving = 0

        ' There are three colour states: link closed, link open with no status record yet
        ' (G_VelmeLinConnectFlag 0), and link open with a record received.
        If Not IsOpen() Then
            txtCONNECTSTS.BackColor = Loc_CONNECTCOL_BACKOF
            txtCONNECTSTS.ForeColor = Loc_CONNECTCOL_FOREOF
        ElseIf G_VelmeLinConnectFlag = 0 Then
            txtCONNECTSTS.BackColor = Loc_CONNECTCOL_BACKON
            txtCONNECTSTS.ForeColor = Loc_CONNECTCOL_FOREON
        Else
            txtCONNECTSTS.BackColor = Loc_CONNECTCOL_BACKNORMAL
            txtCONNECTSTS.ForeColor = Loc_CONNECTCOL_FORENORMAL
        End If
    End Sub

    ''' <summary>
    ''' Every second: the scheduled connect/disconnect, then the scheduled jobs (a read in the same
    ''' minute finds the link open), the reopen of a TCP link C_TCPOPENREQ_CNT seconds after an
    ''' error (behind the licence check of 接続), the connection status.
    ''' </summary>
    Private Sub tmrSystem_Tick(sender As System.Object, e As System.EventArgs) Handles tmrSystem.Tick
        Loc_SystemCnt += 1
        ' Both event boxes are set every second, so their handlers run before the reopen countdown
        ' below within the same tick.
        txtEVENTCheckConDiscon.Text = C_EVENT
        txtEventSystem.Text = C_EVENT
        ' The countdown acts once. If any condition fails on the tick it reaches 0, it stays at 0
        ' and no further reopen is tried from here.
        If Loc_TCPOPEN_REQUESTFlag > 0 Then
            Loc_TCPOPEN_REQUESTFlag -= 1
            If Loc_TCPOPEN_REQUESTFlag = 0 AndAlso G_TCP = True AndAlso Not IsOpen() AndAlso DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) = 0 Then
                Call DoDispText("TCP Reopen")
                DoBtnRSOpen_Click()
            End If
        End If
        DoDispConnectStatus()
    End Sub

    ''' <summary>
    ''' The daily read of yesterday's data at [BASEINF] LASTDAYREADHOUR:LASTDAYREADMINUTE, once a day;
    ''' like 基本設定, it is off without option 1.
    ''' </summary>
    Private Sub txtEventSystem_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtEventSystem.TextChanged
        If txtEventSystem.Text <> C_EVENT Then Exit Sub
        txtEventSystem.Text = ""
        ' G_LastDayAutoRecv must be exactly 1 and G_LastDayAutoRecvOPTION1 nonzero; otherwise no
        ' daily read happens at all.
        If G_LastDayAutoRecv <> 1 OrElse G_LastDayAutoRecvOPTION1 = 0 Then Exit Sub
        If Now.Hour <> G_LastDayAutoHOUR OrElse Now.Minute <> G_LastDayAutoMINU Then Exit Sub
        ' This handler fires on every second of the matching minute. The only check against
        ' running again later in that minute is this comparison with today's KSPToday2 value.
        If G_LastDayExecYYYYMMDD = CInt(KSPToday2()) Then Exit Sub
        ' DoSaveEventInf1_LastDay is called before the two reads.
        DoSaveEventInf1_LastDay()
        ' Each read opens a modal screen after presetting the G_IF_ globals: demand first, then
        ' the eco data.
        DoConfirmAutoDataRead_DailyDemand()
        DoConfirmAutoDataRead_DailyEco()
    End Sub

    ''' <summary>
    ''' At [BASEINF] AUTODISCONNHOUR:MINU the link closes; at AUTOCONNECTHOUR:MINU it opens again
    ''' when AUTOCONNECT is set or the schedule closed it, and the licence check of 接続 lets it.
    ''' Each runs once in its minute.
    ''' </summary>
    Private Sub txtEVENTCheckConDiscon_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtEVENTCheckConDiscon.TextChanged
        ' Each Static keeps the HHMM value of the minute its action last ran. The initial -1
        ' matches no HHMM value, so the first matching minute always runs.
        Static intDisConnDone As Integer = -1
        Static intConnectDone As Integer = -1
        If txtEVENTCheckConDiscon.Text <> C_EVENT Then Exit Sub
        txtEVENTCheckConDiscon.Text = ""
        ' The time is packed as HHMM: 9:05 gives 905 and 23:59 gives 2359, compared with the
        ' configured hour * 100 + minute.
        Dim intMinute As Integer = Now.Hour * 100 + Now.Minute
        If intMinute = G_AutoDisConnHOUR * 100 + G_AutoDisConnMINU AndAlso intMinute <> intDisConnDone AndAlso IsOpen() Then
            intDisConnDone = intMinute
            BtnRSClose_Click(BtnRSClose, EventArgs.Empty)
            ' A scheduled disconnect sets this marker, so the connect time reopens the link even
            ' when G_AutoConnect is 0; the connect branch clears it again.
            Loc_SystemAutoConDisConCnt = 1
        End If
        If intMinute = G_AutoConnectHOUR * 100 + G_AutoConnectMINU AndAlso intMinute <> intConnectDone AndAlso (G_AutoConnect <> 0 OrElse Loc_SystemAutoConDisConCnt <> 0) AndAlso Not IsOpen() Then
            intConnectDone = intMinute
            Loc_SystemAutoConDisConCnt = 0
            If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) = 0 Then BtnRSOpen_Click(BtnRSOpen, EventArgs.Empty)
        End If
    End Sub

    Private Sub tmrFTPStart_Tick(sender As System.Object, e As System.EventArgs) Handles tmrFTPStart.Tick
        txtEventFTPStart.Text = C_EVENT
    End Sub

    ''' <summary>
    ''' At the FTP time ([FTP] HOUR:MINUTE), once a day, yesterday's collected data go to the FTP
    ''' server when one is set and the licence check of the FTP menu lets it.
    ''' </summary>
    Private Sub txtEventFTPStart_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtEventFTPStart.TextChanged
        ' The date is recorded before the licence check, so a refused check still counts as
        ' today's run and no retry follows that day. The initial 0 matches no KSPToday2 value.
        Static intDoneYYYYMMDD As Integer = 0
        If txtEventFTPStart.Text <> C_EVENT Then Exit Sub
        txtEventFTPStart.Text = ""
        ' An empty G_FTPHost turns the upload off entirely.
        If G_FTPHost = "" OrElse Now.Hour <> G_FTPHour OrElse Now.Minute <> G_FTPMinute Then Exit Sub
        If intDoneYYYYMMDD = CInt(KSPToday2()) Then Exit Sub
        intDoneYYYYMMDD = CInt(KSPToday2())
        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) <> 0 Then Exit Sub
        ' The data sent is yesterday's, and the string that DoFTPUploadCollectedData returns is
        ' shown on the comm screen.
        Call DoDispText("FTP:" & DoFTPUploadCollectedData(Today.AddDays(-1)))
    End Sub
#End Region

    ''' <summary>
    ''' The three alarm limits are shown from the G_ values with " kW" appended; subAlarmOptionSet
    ''' calls this after its screen closes.
    ''' </summary>
    Private Sub DoDispDemandAlarmLimit()
        Me.txtLimitCHUUI.Text = G_CHUUIKW & " kW"
        Me.txtLimitKEIKAI.Text = G_KEIKAIKW & " kW"
        Me.txtLimitGENKAI.Text = G_GENKAIKW & " kW"
    End Sub


    ''' <summary>
    ''' 0 shows Loc_NotConnect_Msg; any other value shows Loc_Connecting_Msg.
    ''' </summary>
    Private Sub DoDispConnectSTS(ByVal intSTS As Integer)
        If intSTS = 0 Then
            Me.txtCONNECTSTS.Text = Loc_NotConnect_Msg
        Else
            Me.txtCONNECTSTS.Text = Loc_Connecting_Msg
        End If
    End Sub

    ''' <summary>
    ''' A closed port forces G_VelmeLinConnectFlag to 0. An open port with flag 0 shows "Connecting".
    ''' </summary>
    Private Sub DoDispConnectStatus()
        ' With Option Strict Off, a False result of IsOpen() compares equal to 0 here.
        If IsOpen() = 0 Then
            Me.lblStsRight.Text = "NotConnect"
            G_VelmeLinConnectFlag = 0
            Call DoDispConnectSTS(G_VelmeLinConnectFlag)
        Else
            If G_VelmeLinConnectFlag = 0 Then
                Me.lblStsRight.Text = "Connecting"
            Else
                Me.lblStsRight.Text = "Connected"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses Asc, the code in the current code page, and escapes codes below 32 and above 122 as
    ''' hexadecimal. For example, "A{" gives "A&lt;7B&gt;", and "{|}~" are escaped as well.
    ''' </summary>
    Private Function DoRetDispWords(ByVal strW As String) As String
        Dim strRET As String = ""
        Dim i As Integer
        Dim ASCCODE As Integer
        For i = 1 To strW.Length
            ASCCODE = Asc(Mid(strW, i, 1))
            If ASCCODE < 32 Or ASCCODE > 122 Then
                strRET = strRET & "<" & Hex(ASCCODE) & ">"
            Else
                strRET = strRET & Mid(strW, i, 1)
            End If
        Next

        Return strRET
    End Function

    ''' <summary>
    ''' Only control codes below 32 are escaped, e.g. CR LF shows as "&lt;D&gt;&lt;A&gt;". Other
    ''' characters, including double-byte ones, are shown as they are.
    ''' </summary>
    Public Sub DoDispSendRecvText(ByVal sMsg1 As String)
        Dim i As Int32
        Dim btWord As Integer
        Dim sMsg2 As String
        sMsg2 = ""
        For i = 1 To sMsg1.Length
            ' AscW gives the UTF-16 code unit, so only values below 32 are escaped; for example, a
            ' CR (13) gives "<D>".
            btWord = AscW(Mid(sMsg1, i, 1))
            If btWord < 32 Then
                sMsg2 = sMsg2 & "<" & Hex(btWord) & ">"
            Else
                sMsg2 = sMsg2 & Mid(sMsg1, i, 1)
            End If
        Next

        Call DoDispText(sMsg2)
    End Sub

    ''' <summary>
    ''' When the comm screen is hidden (G_CommScreenView 0), the text is only logged at level 4, and
    ''' only if G_Debug1 &gt; 0. When it is shown, the text is logged at level 3 and shown in
    ''' FrmComm's first pane.
    ''' </summary>
    Public Sub DoDispText(ByVal sMsg As String)
        If G_CommScreenView = 0 Then
            If G_Debug1 > 0 Then
                KSPWrite_Logging(G_MyLOGLevelNow, 4, sMsg)
            End If
            Exit Sub
        End If

        KSPWrite_Logging(G_MyLOGLevelNow, 3, sMsg)
        Call FrmComm.DoDisp1(sMsg)
    End Sub

    ''' <summary>
    ''' Receive frames are neither logged nor shown while the comm screen is hidden; when it is
    ''' shown, they are logged at level 4 and shown in the second pane.
    ''' </summary>
    Public Sub DoDispText2(ByVal sMsg As String)
        If G_CommScreenView = 0 Then
            Exit Sub
        End If

        KSPWrite_Logging(G_MyLOGLevelNow, 4, sMsg)

        Call FrmComm.DoDisp2(sMsg)
    End Sub

    ''' <summary>
    ''' Drawing happens only in picGraph_Paint, so resetting clGlaph's init flag and calling Refresh
    ''' is enough to redraw the graph from scratch.
    ''' </summary>
    Private Sub DoInitGraph()
        clGlaph.SetInitFlag(False)
        Call Me.picGraph.Refresh()
    End Sub

    Private Sub DoDrawGraph()
        Call Me.picGraph.Refresh()
    End Sub

    Private Sub picGraph_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picGraph.Paint
        Call clGlaph.DrawGraphDmdWatch(Me.picGraph, e)
    End Sub

    ''' <summary>
    ''' Each menu handler below follows the same pattern: create the screen, block in ShowDialog
    ''' until it closes, dispose it, and in some cases refresh the main window from globals the
    ''' screen may have changed.
    ''' </summary>
    Private Sub subIDPASSSet()
        Dim objFORM As FrmIDPASS
        objFORM = New FrmIDPASS
        objFORM.ShowDialog()
        objFORM.Dispose()
    End Sub

    Private Sub subFTPSet()
        Dim objFORM As FrmFTPSet
        objFORM = New FrmFTPSet
        objFORM.ShowDialog()
        objFORM.Dispose()
    End Sub

    Private Sub subMAINTENANCE()
        Dim objFORM As FrmMaintenance
        objFORM = New FrmMaintenance
        objFORM.ShowDialog()
        objFORM.Dispose()
        ' A nonzero G_IF_SUBFORMRESULT from the maintenance screen leads to the restart message
        ' and a close of the main window.
        If G_IF_SUBFORMRESULT <> 0 Then
            MsgBox("設定を有効にするため、本プログラムを再起動してください。", MsgBoxStyle.OkOnly, Me.Text)
            Me.Close()
        End If

        Call DoDispFolderStatus()
    End Sub

    Private Sub subPULSECONSTSet()
        Dim objFORM As FrmPULSECONST
        objFORM = New FrmPULSECONST
        objFORM.ShowDialog()
        objFORM.Dispose()
    End Sub

    Private Sub subOYAKILOGCLEAR()
        Dim objFORM As FrmOYAKILOGCLEAR
        objFORM = New FrmOYAKILOGCLEAR
        objFORM.ShowDialog()
        objFORM.Dispose()
    End Sub

    Private Sub subOYAKISHOKIKA()
        Dim objFORM As FrmOYAKIRESET
        objFORM = New FrmOYAKIRESET
        objFORM.ShowDialog()
        objFORM.Dispose()
    End Sub

    Private Sub subOYAKINOKOKISet()
        Dim objFORM As FrmOYAKINOKOKISet
        objFORM = New FrmOYAKINOKOKISet
        objFORM.ShowDialog()
        objFORM.Dispose()
    End Sub

    Private Sub subDispBaseInf()
        Dim objFORM As FrmDispBaseInfSet
        objFORM = New FrmDispBaseInfSet
        objFORM.ShowDialog()
        objFORM.Dispose()
    End Sub

    Private Sub subDispMasterLocation()
        Dim objFORM As FrmMasClient
        objFORM = New FrmMasClient
        objFORM.ShowDialog()
        objFORM.Dispose()
    End Sub

    Private Sub subDispMasterGroup()
        Dim objFORM As FrmMasGroup
        objFORM = New FrmMasGroup
        objFORM.ShowDialog()
        objFORM.Dispose()
    End Sub

    Private Sub subDispMasterCH()
        Dim objFORM As FrmMasChannel
        objFORM = New FrmMasChannel
        objFORM.ShowDialog()
        objFORM.Dispose()
    End Sub

    Private Sub subMultiGRPInf()
        Dim objFORM As FrmSetMultiGRPInf
        objFORM = New FrmSetMultiGRPInf
        objFORM.ShowDialog()
        objFORM.Dispose()
    End Sub

    Private Sub subLicenseReg()
        Dim objFORM As FrmLicense
        objFORM = New FrmLicense
        objFORM.ShowDialog()
        objFORM.Dispose()
    End Sub

    Private Sub subCommBaseInf()
        Dim objFORM As FrmGetDataParaSet
        objFORM = New FrmGetDataParaSet
        objFORM.ShowDialog()
        objFORM.Dispose()
    End Sub

    Private Sub subAnalyzeEcoData()
        Dim objFORM As FrmAnalyzeEcoData
        objFORM = New FrmAnalyzeEcoData
        objFORM.ShowDialog()
        objFORM.Dispose()
    End Sub

    Private Sub subCHCompareGraph()
        Dim objFORM As FrmEcoGraph
        objFORM = New FrmEcoGraph
        objFORM.ShowDialog()
        objFORM.Dispose()
    End Sub

    Private Sub subDemandRead()
        Dim objFORM As FrmDemandRead
        objFORM = New FrmDemandRead
        objFORM.ShowDialog()
        objFORM.Dispose()
    End Sub

    Private Sub subJUDENDENRYOKUDaily()
        Dim objFORM As FrmCalenderSelectDMRep
        objFORM = New FrmCalenderSelectDMRep
        objFORM.ShowDialog()
        objFORM.Dispose()
    End Sub

    Private Sub subEcoRead()
        Dim objFORM As FrmEcoRead
        objFORM = New FrmEcoRead
        objFORM.ShowDialog()
        objFORM.Dispose()
    End Sub

    Private Sub subTempRead()
        Dim objFORM As FrmTempRead
        objFORM = New FrmTempRead
        objFORM.ShowDialog()
        objFORM.Dispose()
    End Sub

    Private Sub subSendTestMail()
        Dim objFORM As FrmSendTestMail
        objFORM = New FrmSendTestMail
        objFORM.ShowDialog()
        objFORM.Dispose()
    End Sub

    ''' <summary>
    ''' The KOKI count is saved before the screen opens and reloaded from DoMultiGRP_KOKISUU
    ''' afterwards. The status colours are rebuilt only when the count changed, for example going
    ''' from 4 to 6.
    ''' </summary>
    Private Sub subKOKISet()
        Dim objFORM As FrmBaseInfSet
        Dim intSaveNumKoki As Integer
        intSaveNumKoki = G_NumKOKI

        objFORM = New FrmBaseInfSet
        objFORM.ShowDialog()
        objFORM.Dispose()

        G_NumKOKI = DoMultiGRP_KOKISUU()

        If intSaveNumKoki <> G_NumKOKI Then
            Call DoDispKOKISTs_ColorInit()
            Call DoDispKOKISTs()
        End If

        Call DoDispTitle()
    End Sub

    Private Sub subCommSelect()
        Dim objFORM As FrmCommSelect
        objFORM = New FrmCommSelect
        objFORM.ShowDialog()
        objFORM.Dispose()

        ' The labels are refilled from the same globals and functions that DoRsOpen and DoTCPOpen
        ' read at open time.
        Me.txtRSComm.Text = G_ConnectRS232C_Port
        Me.txtBaudRate.Text = G_RS232CBaudRate.ToString

        Me.txtIPAdr.Text = DoMultiGRP_RetIP()
        Me.txtPortNo.Text = DoMultiGRP_RetPORT().ToString
        Call DoDispTitle()
    End Sub

    Private Sub subLANSet()
        Dim bIsOpen As Boolean

        Dim objFORM As FrmLANSet
        objFORM = New FrmLANSet
        objFORM.ShowDialog()
        objFORM.Dispose()

        Me.txtIPAdr.Text = DoMultiGRP_RetIP()
        Me.txtPortNo.Text = DoMultiGRP_RetPORT().ToString

        Call DoDispTitle()

        ' G_IF_SUBFORMRESULT nonzero means the screen changed something; it is reset to 0 here. An
        ' open link is then closed through the close button, so the next open uses the new
        ' address.
        If (G_IF_SUBFORMRESULT = 0) Then
            Exit Sub
        End If
        G_IF_SUBFORMRESULT = 0

        bIsOpen = IsOpen()
        If bIsOpen Then
            If Me.BtnRSClose.Enabled Then
                Me.BtnRSClose.PerformClick()
            End If
        End If
    End Sub

    Private Sub subCOMMPORTSet()
        Dim bIsOpen As Boolean

        Dim objFORM As FrmCOMMPORTSet
        objFORM = New FrmCOMMPORTSet
        objFORM.ShowDialog()
        objFORM.Dispose()

        Me.txtRSComm.Text = G_ConnectRS232C_Port
        Me.txtBaudRate.Text = G_RS232CBaudRate.ToString


        Call DoDispTitle()

        ' Same as the LAN screen: because DoRsOpen reads the port settings only at open time, an
        ' open port is closed so the next open uses them.
        If (G_IF_SUBFORMRESULT = 0) Then
            Exit Sub
        End If
        G_IF_SUBFORMRESULT = 0


        bIsOpen = IsOpen()
        If bIsOpen Then
            If Me.BtnRSClose.Enabled Then
                Me.BtnRSClose.PerformClick()
            End If
        End If
    End Sub

    Private Sub subSENDTO()
        Dim objFORM As FrmSENDTO
        objFORM = New FrmSENDTO
        objFORM.ShowDialog()
        objFORM.Dispose()
    End Sub

    Private Sub subMailBaseInfSet()
        Dim objFORM As FrmMailBaseInfSet
        objFORM = New FrmMailBaseInfSet
        objFORM.ShowDialog()
        objFORM.Dispose()
    End Sub

    Private Sub subTimeSet()
        Dim objFORM As FrmTimeSet
        objFORM = New FrmTimeSet
        objFORM.ShowDialog()
        objFORM.Dispose()
    End Sub

    Private Sub subAlarmOptionSet()
        Dim objFORM As FrmAlarmOptionSet
        objFORM = New FrmAlarmOptionSet
        objFORM.ShowDialog()
        objFORM.Dispose()

        Call DoDispDemandAlarmLimit()
    End Sub

    Private Sub subJUNJOCtlSet()
        Dim objFORM As FrmJUNJOCONTROL
        objFORM = New FrmJUNJOCONTROL
        objFORM.ShowDialog()
        objFORM.Dispose()
    End Sub

    Private Sub subKISETUTAISet()
        Dim objFORM As FrmKISETUTAISet
        objFORM = New FrmKISETUTAISet
        objFORM.ShowDialog()
        objFORM.Dispose()
    End Sub

    Private Sub subKISETUBETUTimeSet()
        Dim objFORM As FrmKISETUBETUTimeSet
        objFORM = New FrmKISETUBETUTimeSet
        objFORM.ShowDialog()
        objFORM.Dispose()
    End Sub

    Private Sub subKISETUBETUTimeSetSimple()
        Dim objFORM As FrmKISETUBETUTimeSetSimple
        objFORM = New FrmKISETUBETUTimeSetSimple
        objFORM.ShowDialog()
        objFORM.Dispose()
    End Sub

    Private Sub subKISETUBETUControlSet()
        Dim objFORM As FrmKISETUBETUControl
        objFORM = New FrmKISETUBETUControl
        objFORM.ShowDialog()
        objFORM.Dispose()
    End Sub

    Private Sub subKISETUBETUControlSetSimple()
        Dim objFORM As FrmKISETUBETUControlSimple
        objFORM = New FrmKISETUBETUControlSimple
        objFORM.ShowDialog()
        objFORM.Dispose()
    End Sub

    Private Sub subKUUCHOUKICTLOnOfSet()
        Dim objFORM As FrmKUUCHOUKIONOF
        objFORM = New FrmKUUCHOUKIONOF
        objFORM.ShowDialog()
        objFORM.Dispose()
    End Sub

    Private Sub subKEIHOUCTLOnOfSet()
        Dim objFORM As FrmKEIHOUCTLOnOF
        objFORM = New FrmKEIHOUCTLOnOF
        objFORM.ShowDialog()
        objFORM.Dispose()
    End Sub

    Private Sub subKEIHOUCTLPercentSet()
        Dim objFORM As FrmKEIHOUControlPercent
        objFORM = New FrmKEIHOUControlPercent
        objFORM.ShowDialog()
        objFORM.Dispose()
    End Sub

    Private Sub subDispNAMADataDemand()
        Dim objFORM As FrmCalenderSelectDMD
        objFORM = New FrmCalenderSelectDMD
        objFORM.ShowDialog()
        objFORM.Dispose()
    End Sub

    Private Sub subDispNAMADataEco()
        Dim objFORM As FrmCalenderSelect
        objFORM = New FrmCalenderSelect
        objFORM.ShowDialog()
        objFORM.Dispose()
    End Sub

    Private Sub subDispNAMADataTemp()
        Dim objFORM As FrmCalenderSelectTEMP
        objFORM = New FrmCalenderSelectTEMP
        objFORM.ShowDialog()
        objFORM.Dispose()
    End Sub

    Private Sub subDispDMDALRireki()
        ' The job number is set before the shared FrmRireki is created; the four history handlers
        ' differ only in this value.
        G_IF_RIREKIJobNo = GC_IF_RIREKI_JOB1
        Dim objFORM As FrmRireki
        objFORM = New FrmRireki
        objFORM.ShowDialog()
        objFORM.Dispose()
    End Sub

    Private Sub subDispCOMERRireki()
        G_IF_RIREKIJobNo = GC_IF_RIREKI_JOB2
        Dim objFORM As FrmRireki
        objFORM = New FrmRireki
        objFORM.ShowDialog()
        objFORM.Dispose()
    End Sub

    Private Sub subDispUPDRireki()
        G_IF_RIREKIJobNo = GC_IF_RIREKI_JOB3
        Dim objFORM As FrmRireki
        objFORM = New FrmRireki
        objFORM.ShowDialog()
        objFORM.Dispose()
    End Sub

    Private Sub subDispPWRRireki()
        G_IF_RIREKIJobNo = GC_IF_RIREKI_JOB4
        Dim objFORM As FrmRireki
        objFORM = New FrmRireki
        objFORM.ShowDialog()
        objFORM.Dispose()
    End Sub

    Private Sub subKOKISetChange()
        Dim objFORM As FrmKOKISet
        objFORM = New FrmKOKISet
        objFORM.ShowDialog()
        objFORM.Dispose()
    End Sub

    Private Sub subYOUBICTLEXESet()
        Dim objFORM As FrmYOUBICTLEXESET
        objFORM = New FrmYOUBICTLEXESET
        objFORM.ShowDialog()
        objFORM.Dispose()
    End Sub

    Private Sub subYOUBICTLDataSet()
        Dim objFORM As FrmYOUBICTLSET
        objFORM = New FrmYOUBICTLSET
        objFORM.ShowDialog()
        objFORM.Dispose()
    End Sub

    Private Sub subKISETUBETUONDOHANISet()
        Dim objFORM As FrmKISETUBETUONDOHANI
        objFORM = New FrmKISETUBETUONDOHANI
        objFORM.ShowDialog()
        objFORM.Dispose()
    End Sub
    ''' <summary>
    ''' When G_AlarmMail is 0, everything is skipped, including the blink selection and the reset of
    ''' LoctmrVelmeLinRECVCnt below.
    ''' </summary>
    Private Sub DoAlarmMailProc(ByVal intFlagAlarm As Integer, ByVal dblVDM As Double, ByVal dblVYS As Double)
        Dim sRET As String
        If G_AlarmMail = 0 Then
            Exit Sub
        End If

        Dim iChk1 As Integer
        Dim iAl1 As Integer
        Dim iRetFlag As Integer

        ' "0000" is the success code that both mail branches compare against.
        sRET = "0000"

        ' Only unit alarm flags 1 to 3 select a lamp and lead to mail; 0 or any other value skips
        ' this block.
        If intFlagAlarm >= 1 And intFlagAlarm <= 3 Then
            Loc_BlinkSelect = intFlagAlarm

            If G_OYAKIALARMMAILONOFF > 0 And G_HaveMailLicense > 0 Then

                sRET = DoSendMail_ByAlarm(intFlagAlarm, dblVDM, dblVYS)

                If sRET = "0000" Then
                    Me.lblStsLeft.Text = DoRetAlarmTypeFromNo(intFlagAlarm) & "警報メールを送信しました。"

                Else
                    Me.lblStsLeft.Text = DoRetAlarmTypeFromNo(intFlagAlarm) & "警報メールの送信に失敗しました。(" & sRET & ")"

                    KSPWrite_Logging(G_MyLOGLevelNow, 2, "ERR:frmMain.DoAlarmMailProc:" & sRET)

                End If
            Else
                Me.lblStsLeft.Text = DoRetAlarmTypeFromNo(intFlagAlarm) & "警報発生、" & "メール送信なし。"

            End If
        End If


        ' The PC-side check runs only once LoctmrVelmeLinRECVCnt reaches 3, and the count restarts
        ' here even when PC alarm mail is switched off.
        If LoctmrVelmeLinRECVCnt >= 3 Then

            ' The count is reset before the PC mail switch is checked, so the PC-side check runs
            ' on every third refresh only while G_PCALARMMAILONOFF is set.
            LoctmrVelmeLinRECVCnt = 0

            If G_PCALARMMAILONOFF = 0 Then
                Exit Sub
            End If

            iChk1 = G_AlarmCheck.DoAlarmCheck_SetAndCheckVal(dblVDM, dblVYS)

            iRetFlag = G_AlarmCheck.DoAlarmCheck_RetAlarmFlag()

            ' Example: a return of 1002 gives iAl1 = 2, so mail is sent with 1002 and the label
            ' names alarm type 2. Any return of 1000 or below gives 0, and no PC mail is sent.
            iAl1 = iRetFlag - 1000
            If iAl1 <= 0 Then
                iAl1 = 0
            End If
            ' The PC-side result replaces any lamp selection made from the unit flag earlier in
            ' this same call.
            Loc_BlinkSelect = iChk1


            If iAl1 > 0 Then

                If G_PCALARMMAILONOFF > 0 And G_HaveMailLicense > 0 Then

                    sRET = DoSendMail_ByAlarm(iRetFlag, dblVDM, dblVYS)

                    If sRET = "0000" Then
                        Me.lblStsLeft.Text = DoRetAlarmTypeFromNo(iAl1) & "【PC】警報メールを送信しました。"

                    Else
                        Me.lblStsLeft.Text = DoRetAlarmTypeFromNo(iAl1) & "【PC】警報メールの送信に失敗しました。(" & sRET & ")"

                        KSPWrite_Logging(G_MyLOGLevelNow, 2, "ERR【PC】:frmMain.DoAlarmMailProc:" & sRET)

                    End If
                Else
                    Me.lblStsLeft.Text = DoRetAlarmTypeFromNo(iAl1) & "【PC】警報発生、" & "メール送信なし。"

                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' The G_IF_ globals are preset before the read screen opens; the daily demand read uses TYPE
    ''' 0, and the daily eco read uses TYPE 1 with CONNECTTYPE 0.
    ''' </summary>
    Private Sub DoConfirmAutoDataRead_DailyDemand()
        G_IF_ECOREAD_SCREENTYPE = 1
        G_IF_ECOREAD_TYPE = 0
        G_IF_LastDayAutoRecv = 1
        G_IF_LastMonthAutoRecv = 0

        Call subDemandRead()

    End Sub

    Private Sub DoConfirmAutoDataRead_DailyEco()
        G_IF_ECOREAD_SCREENTYPE = 1
        G_IF_ECOREAD_TYPE = 1
        G_IF_LastDayAutoRecv = 1
        G_IF_LastMonthAutoRecv = 0

        G_IF_ECOREAD_CONNECTTYPE = 0

        Call subEcoRead()

    End Sub

    ''' <summary>
    ''' Returns 1 only when the monthly confirmation returned nonzero and G_LastMonAutoRecvOPTION2
    ''' is set, and then only after the reads, the ZIP, the mail attempt and the save have all run.
    ''' Otherwise it returns 0.
    ''' </summary>
    Private Function DoConfirmAndExecAutoDataRead() As Integer
        Dim intRET As Integer
        Dim intRetFlag As Integer
        intRET = 0

        intRetFlag = 0

        intRetFlag = DoConfirmAutoDataRead_Monthly()

        If intRetFlag <> 0 Then


            ' Without option 2, a confirmed monthly read is only logged as an error, and 0 is
            ' returned.
            If G_LastMonAutoRecvOPTION2 = 0 Then
                KSPWrite_Logging(G_MyLOGLevelNow, 2, "ERR:frmMain.前月データ自動取得：オプション機能付いていません。")
                Return intRET
            End If

            Call DoConfirmAutoDataRead_MonthlyDemand()

            Call DoConfirmAutoDataRead_MonthlyEco()

            Dim NumKOKI As Integer
            Dim DateYYYY As Integer
            Dim DateMM As Integer
            Dim intAllCnt As Integer
            Dim intGotCnt As Integer
            Dim strShori As String

            NumKOKI = G_NumKOKI
            ' DoRetZENGETU fills DateYYYY and DateMM, which pick the month of eco data to be
            ' zipped and mailed.
            DoRetZENGETU(DateYYYY, DateMM)

            ' The ZIP path is G_MyPath plus "\ECODATA", the KSPTime3 string and ".ZIP", stored in
            ' G_ZipFullPath, which DoExecAutoSendMonthlyData then reads.
            G_ZipFullPath = G_MyPath & "\ECODATA" & KSPTime3() & ".ZIP"

            Dim strRetMSG As String
            Dim intPos1 As Integer
            strRetMSG = DoZIP_EcoData(NumKOKI, DateYYYY, DateMM, G_ZipFullPath)
            intPos1 = 1
            ' The two fields are parsed with Val, so a missing or non-numeric field becomes 0, and
            ' a got count below 1 makes DoExecAutoSendMonthlyData skip the mail.
            intGotCnt = CInt(Val(KspGetField(intPos1, strRetMSG)))
            intAllCnt = CInt(Val(KspGetField(intPos1, strRetMSG)))

            strShori = "GotCnt=" & intGotCnt.ToString & " AllCnt=" & intAllCnt.ToString

            Call DoExecAutoSendMonthlyData(intGotCnt, intAllCnt, DateYYYY, DateMM)

            ' The month is saved as done whatever the mail result was.
            DoSaveEventInf1_LastMonth()
            intRET = 1
        End If

        DoConfirmAndExecAutoDataRead = intRET
    End Function

    ''' <summary>
    ''' Returns 0 only when DoSendMailMOnthly returns "0000". Every precondition that is not met,
    ''' such as no mail licence, G_MonthlyMail 0, a got count below 1, a path shorter than 3
    ''' characters or no recipient, returns -1 before sending.
    ''' </summary>
    Private Function DoExecAutoSendMonthlyData(ByVal intGotCnt As Integer, ByVal intAllCnt As Integer, ByVal intYYYY As Integer, ByVal intMM As Integer) As Integer
        Dim intRET As Integer

        intRET = -1

        Dim iLicence As Integer

        iLicence = G_HaveMailLicense

        If iLicence = 0 Then
            Return intRET
        End If

        If G_MonthlyMail = 0 Then
            Return intRET
        End If

        If intGotCnt < 1 Then
            Return intRET
        End If

        If G_ZipFullPath.Length < 3 Then
            Return intRET
        End If

        If KSPFileIsExist(G_ZipFullPath) Then
            Return intRET
        End If

        Dim strSendToAdrs As String
        Dim strRetErrCode As String
        strSendToAdrs = DoRetMailSendTo()
        If strSendToAdrs.Length < 1 Then
            Return intRET
        End If
        strRetErrCode = DoSendMailMOnthly(intYYYY, intMM, strSendToAdrs, G_ZipFullPath)

        If strRetErrCode = "0000" Then
            intRET = 0
        End If

        Return intRET

    End Function

    ''' <summary>
    ''' G_IF_ConfirmAuto is reset first, and FrmConfirm is shown only when G_LastMonthAutoRecv is 1
    ''' and the current YYYYMM differs from G_LastMonthExecYYYYMM. The result is whatever the screen
    ''' left in G_IF_ConfirmAuto, or 0 when no screen was shown.
    ''' </summary>
    Private Function DoConfirmAutoDataRead_Monthly() As Integer
        G_IF_ConfirmAuto = 0
        If G_LastMonthAutoRecv = 1 Then

            Dim intKSPToday2YYYYMM As Integer
            intKSPToday2YYYYMM = KSPToday2YYYYMM()

            If intKSPToday2YYYYMM = G_LastMonthExecYYYYMM Then
            Else
                Dim objFORMCFM As FrmConfirm
                objFORMCFM = New FrmConfirm
                objFORMCFM.ShowDialog()
                objFORMCFM.Dispose()

            End If
        End If

        Return G_IF_ConfirmAuto

    End Function

    ''' <summary>
    ''' Unlike the daily demand read, the monthly demand read presets G_IF_ECOREAD_TYPE to 1, and
    ''' the last-month flag replaces the last-day flag.
    ''' </summary>
    Private Sub DoConfirmAutoDataRead_MonthlyDemand()
        G_IF_ECOREAD_SCREENTYPE = 1
        G_IF_ECOREAD_TYPE = 1
        G_IF_LastDayAutoRecv = 0
        G_IF_LastMonthAutoRecv = 1

        Call subDemandRead()

    End Sub

    Private Sub DoConfirmAutoDataRead_MonthlyEco()
        G_IF_ECOREAD_SCREENTYPE = 1
        G_IF_ECOREAD_TYPE = 1
        G_IF_LastDayAutoRecv = 0
        G_IF_LastMonthAutoRecv = 1

        G_IF_ECOREAD_CONNECTTYPE = 0

        Call subEcoRead()

    End Sub

    ''' <summary>
    ''' Runs at most once per month: it needs the mail licence and G_MonthlyMail, skips when
    ''' G_MonthlyMailExecYYYYMM already equals this month, and otherwise opens the analysis screen
    ''' with G_IF_MONTHLYMAIL set to 1 before saving the event.
    ''' </summary>
    Private Sub DoExecAutoMonthlyMail()

        Dim iLicence As Integer

        iLicence = G_HaveMailLicense

        If iLicence = 0 Then
            Exit Sub
        End If

        If G_MonthlyMail = 0 Then
            Exit Sub
        End If

        Dim intMailExecYYYYMM As Integer = KSPToday2YYYYMM()


        If intMailExecYYYYMM = G_MonthlyMailExecYYYYMM Then
            Exit Sub
        End If

        G_IF_MONTHLYMAIL = 1
        Call subAnalyzeEcoData()


        Call DoSaveEventInf1_MonthlyMail()

    End Sub

    ''' <summary>
    ''' Does nothing when group folder 0 is already current. Otherwise it saves the new current
    ''' group, sets the parent data folder, and then refreshes the title and the folder status.
    ''' </summary>
    Private Sub DoSetCurrentGRP00()
        If G_CurrentFolderNo = 0 Then
            Exit Sub
        End If

        G_CurrentFolderNo = 0
        DoDataPath_SaveInf_CurrentGRP()
        DoDataPath_SetParentFolder()

        Call DoDispTitle()

        Call DoDispFolderStatus()
    End Sub
    Private Sub DoInitLicenseProc()
        Dim strMACADRSS As String
        Dim strMACADRSS1 As String
        Dim strMACADRSS1B As String
        Dim iLicence As Integer
        Dim iLicence2 As Integer

        ' The MAC address at index 0 of KSP_MACADR's selection is passed through KSPDoCryptHex and
        ' saved to G_MyPath before the licence is initialised and checked.
        strMACADRSS = KSP_MACADR.KSPGetMacAddr()

        KSP_MACADR.KSPSaveMacAddress(G_MyPath)

        strMACADRSS1B = KSP_MACADR.KSPDoRetSelectedMACADR(0)

        strMACADRSS1 = KSPCrypt.KSPDoCryptHex(1, strMACADRSS1B)

        KSP_MACADR.KSPSaveCryptHexMacAddress(G_MyPath, strMACADRSS1)

        DoLicenceInit()

        iLicence = DoLicenseCheck(GC_APPLI_LICENSE_01ECS)
        iLicence2 = G_HaveMailLicense

        If iLicence2 <> 0 Then
        End If


        ' DoSaveEnableSendMailFlag runs last, after DoLicenseCheck, which comes after
        ' DoLicenceInit.
        DoSaveEnableSendMailFlag()
    End Sub

    Private Sub DoControlEnableDisable(ByVal bOnOff As Boolean)
        ' Enables or disables the whole toolbar at once.
        Me.ToolStrip1.Enabled = bOnOff
    End Sub


    ''' <summary>
    ''' Builds the same previous-month eco ZIP as the monthly path, into a new G_ZipFullPath, but
    ''' does not mail it.
    ''' </summary>
    Private Sub btnTEST_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTEST.Click
        Dim NumKOKI As Integer
        Dim DateYYYY As Integer
        Dim DateMM As Integer

        NumKOKI = G_NumKOKI
        DoRetZENGETU(DateYYYY, DateMM)

        G_ZipFullPath = G_MyPath & "\ECODATA" & KSPTime3() & ".ZIP"

        Dim strRetMSG As String

        strRetMSG = DoZIP_EcoData(NumKOKI, DateYYYY, DateMM, G_ZipFullPath)
    End Sub
End Class
