Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports GalvoRo
Imports Tests.Common

Namespace GalvoRoProtocolTests
    ''' <summary>
    ''' 004's main window against the master-unit stand-in (stubs/device, started on a free loopback
    ''' port), in the scratch program folder the start-up tests of 004 use.
    ''' </summary>
    Public Class ProtocolTests
        Implements IDisposable

        Private Loc_Unit As Process
        Private Loc_Port As Integer
        Private ReadOnly Loc_Dir As String
        Private ReadOnly Loc_Main As FrmMain

        ''' <summary>
        ''' Program folder and settings (TCP to the stand-in, 1 s reply time, the debug panel and the
        ''' comm screen), the stand-in, and the main window once its one-shot start has run.
        ''' </summary>
        Public Sub New()
            Loc_Dir = GalvoRoTests.GalvoRoTests.Setup()
            Loc_Port = SmtpStandIn.FreePort()
            StartUnit()
            ' PROTOCOL.INI selects TCP and points it at loopback on the port chosen above; each
            ' ini file is written before FrmMain is created, so its start reads these values.
            File.WriteAllText(Path.Combine(Loc_Dir, "PROTOCOL.INI"), "[COMSELECT]" & vbCrLf & "COM_TCP=1" & vbCrLf & "[TCPIP]" & vbCrLf & "IPADR=127.0.0.1" & vbCrLf &
                              "PORTNO=" & Loc_Port & vbCrLf & "[RETRY]" & vbCrLf & "RECVTIMEOUT=10" & vbCrLf)
            File.WriteAllText(Path.Combine(Loc_Dir, "DemandWatch.ini"), "[DEBUG]" & vbCrLf & "DEBUG2=1" & vbCrLf & "[SYSTEM]" & vbCrLf & "COMMSCREENVIEW=1" & vbCrLf)
            File.WriteAllText(Path.Combine(Loc_Dir, GC_INIFILE_BASEINF), "[BASEINF]" & vbCrLf & "ALARMMAIL=1" & vbCrLf)
            Loc_Main = New FrmMain
            Loc_Main.Show()
            ' FrmMain does its start through the one-shot timer tmrOneTime. Waiting up to 5000 ms
            ' for that timer to turn off means the start has run before any test presses a button.
            PumpUntil(Function() Not Loc_Main.tmrOneTime.Enabled, 5000)
        End Sub

        Private Sub StartUnit()
            RunProgram("Device.exe", Loc_Port.ToString, 1000, Loc_Unit)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Loc_Main.Close()
            ' ToList takes a copy first, because closing a form changes Application.OpenForms
            ' while the loop is still walking it.
            For Each f In Application.OpenForms.OfType(Of FrmComm)().ToList()
                f.Close()
            Next
            ' G_CommScreenView is shared state, and the next test in the same process would
            ' otherwise start with the comm screen still set.
            G_CommScreenView = 0
            If Not Loc_Unit.HasExited Then Loc_Unit.Kill()
            ' the schedule back to its defaults, which the next start writes as its settings
            G_AutoDisConnHOUR = 0 : G_AutoDisConnMINU = 0 : G_AutoConnectHOUR = 0 : G_AutoConnectMINU = 0
            ' The tests set the licence flag themselves, so each one starts without the licence.
            G_HaveLicense = 0
        End Sub

        ''' <summary>Waits for the next status record of the unit and its display.</summary>
        Private Function NextStatus() As Boolean
            ' The counter is read before the wait, so only a record that arrives after this call
            ' can satisfy it.
            Dim n As Integer = G_DMWatchRecvCnt
            ' Both parts must hold: a new record has been counted, and lblTime shows that record's
            ' time, so the form has redrawn. The wait gives up after 8000 ms and returns False.
            Return PumpUntil(Function() G_DMWatchRecvCnt > n AndAlso Loc_Main.lblTime.Text = G_DMDisp.dmTime, 8000)
        End Function

        Private Sub TickSystem()
            ' tmrSystem_Tick is non-public, so reflection calls it once, right now. Each call
            ' stands for one tick of tmrSystem without waiting for the real timer.
            GetType(FrmMain).GetMethod("tmrSystem_Tick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Loc_Main, {Loc_Main.tmrSystem, EventArgs.Empty})
        End Sub

        <Fact>
        Public Sub Connect_MonitorUpdates_Disconnect_ReconnectAfterError_Scheduled()
            G_HaveLicense = 1   ' the reopen and the scheduled connect are behind 接続's licence check: the test begins behind it
            Loc_Main.BtnRSOpen.PerformClick()
            ' The flag is already 1 straight after the click, so the open completes inside the
            ' click handler.
            Assert.Equal(1, G_TCPOpenFlag)
            Assert.True(NextStatus())
            Assert.Equal(Now.ToString("yyyy/MM/dd"), Loc_Main.lblDate.Text)
            ' The demand values are shown with one decimal and a " kw" unit, and the remaining
            ' time in txtZan as two-digit hours and minutes.
            Assert.Matches("^\d+\.\d kw$", Loc_Main.txtDMVal.Text)
            Assert.Matches("^\d+\.\d kw$", Loc_Main.txtYSVal.Text)
            Assert.Matches("^[0-2]\d:[0-5]\d$", Loc_Main.txtZan.Text)
            Assert.Matches("^\d+\.\d kwh$", Loc_Main.txtTotalVal.Text)
            Assert.Equal("ON", Loc_Main.lblKOKISts01.Text)
            Assert.True(G_DMDataCount > 0)
            ' The newest stored record, at index G_DMDataCount, holds the displayed time with its
            ' colons removed.
            Assert.Equal(G_DMDisp.dmTime.Replace(":", ""), G_DMData(G_DMDataCount).dmTime6)

            Loc_Main.BtnRSClose.PerformClick()
            Assert.Equal(0, G_TCPOpenFlag)
            ' Closing enables the open button and the link choice again.
            Assert.True(Loc_Main.BtnRSOpen.Enabled AndAlso Loc_Main.cmbTCPRS232C.Enabled)

            ' the unit goes away: the send fails, the link closes and opens again 30 s later
            Loc_Main.BtnRSOpen.PerformClick()
            Loc_Unit.Kill()
            Loc_Unit.WaitForExit()
            ' The failed send is given up to 15 s to close the link on its own.
            Assert.True(PumpUntil(Function() G_TCPOpenFlag = 0, 15000))
            StartUnit()
            ' Thirty direct ticks cover the 30-second reopen delay, with each tick counted as one
            ' second.
            For i As Integer = 1 To 30
                TickSystem()
            Next
            Assert.Equal(1, G_TCPOpenFlag)
            Assert.True(NextStatus())

            ' scheduled disconnect now, then connect now
            G_AutoDisConnHOUR = Now.Hour : G_AutoDisConnMINU = Now.Minute : G_AutoConnectHOUR = 99
            TickSystem()
            Assert.Equal(0, G_TCPOpenFlag)
            G_AutoConnectHOUR = Now.Hour : G_AutoConnectMINU = Now.Minute
            TickSystem()
            ' Both schedules are moved to hour 99 so that no later tick can act on them; Dispose
            ' then zeroes them.
            G_AutoDisConnHOUR = 99 : G_AutoConnectHOUR = 99
            Assert.Equal(1, G_TCPOpenFlag)
        End Sub

        <Fact>
        Public Sub Alarm_PredictionOverTheLimits_BlinksItsLamp_MailsThroughSendMailWhenLicensed()
            Loc_Main.BtnRSOpen.PerformClick()
            Assert.True(NextStatus())
            ' limits of the unit set below today's demand: 10 / 20 / 30 kW
            DoSetQueueVelmeLinCMDREQ_CheckMax(DoMakeCMD_MPW(10, 20, 30, 5, 10, 15, 5))
            Assert.True(PumpUntil(Function() G_ProtocolResult.intVelmeLinAKFlag = 1, 5000))
            Assert.True(NextStatus())
            ' Alarm level "3" is shown as 限界, and lamp lblAlm3 is the one expected to blink.
            Assert.Equal("3", G_DMWatch.strALF)
            Assert.Equal("限界", Loc_Main.txtAlmSts.Text)
            ' alarm mail set, but no mail licence in this trial
            Assert.Equal("【限界】警報発生、メール送信なし。", Loc_Main.lblStsLeft.Text)
            ' The set collects the distinct ARGB colours of lblAlm3 while the form is pumped, and
            ' stops as soon as a second colour appears or 3 s pass. Exactly two colours, one of
            ' them yellow, means the lamp alternates between yellow and one other colour.
            Dim seen As New HashSet(Of Integer)
            PumpUntil(Function()
                          seen.Add(Loc_Main.lblAlm3.BackColor.ToArgb())
                          Return seen.Count > 1
                      End Function, 3000)
            Assert.Contains(Drawing.Color.Yellow.ToArgb(), seen)
            Assert.Equal(2, seen.Count)
            Assert.NotEqual(Drawing.Color.Yellow, Loc_Main.lblAlm1.BackColor)

            Using smtp As New SmtpStandIn
                ' SendMail.exe, its config and its library are copied into the program folder,
                ' where the program starts it from.
                For Each f In {"SendMail.exe", "SendMail.exe.config", "libkernel32.so"}
                    File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, f), Path.Combine(Loc_Dir, f))
                Next
                File.WriteAllText(Path.Combine(Loc_Dir, "MAILINF.INI"), $"[MAIL]{vbLf}MailAdr=pc@x.example{vbLf}User=u{vbLf}PassWord=pw{vbLf}SMTPServer=127.0.0.1{vbLf}SMTPPort={smtp.Port}{vbLf}")
                ' The recipient is appended after the ALARMMAIL=1 that the constructor wrote, so
                ' both sit in the same base file.
                File.AppendAllText(Path.Combine(Loc_Dir, GC_INIFILE_BASEINF), "[SENDTO]" & vbCrLf & "ADDRESS01=a@x.example" & vbCrLf)
                ' Reloading the mail settings here lets the running window use them without a
                ' restart.
                DoReadMailBaseInf()
                G_HaveMailLicense = 1   ' the test begins behind the mail licence
                ' The Finally clears the mail licence even when an assertion fails, so the next
                ' test starts without it.
                Try
                    Assert.True(NextStatus())
                    Assert.EndsWith("警報メールを送信しました。", Loc_Main.lblStsLeft.Text)
                    ' Each subject is a UTF-8 base64 encoded word. The regex takes out the base64
                    ' text, and it is decoded back to the plain subject.
                    Dim subjects = smtp.Take().Select(Function(m) Text.Encoding.UTF8.GetString(Convert.FromBase64String(
                                       Text.RegularExpressions.Regex.Match(m, "Subject: =\?utf-8\?b\?([^?]+)\?=").Groups(1).Value)))
                    Assert.Contains("【警報】限界警報", subjects)
                Finally
                    G_HaveMailLicense = 0
                End Try
            End Using
        End Sub

        <Fact>
        Public Sub ManualSendBox_SendsTheTypedCommands_TheCommScreenShowsEveryReplyFrame()
            ' The comm screen opened at start because of COMMSCREENVIEW=1; Single also checks that
            ' exactly one is open.
            Dim fComm As FrmComm = Application.OpenForms.OfType(Of FrmComm)().Single()   ' shown at the start
            Loc_Main.BtnRSOpen.PerformClick()
            ' The send box is part of the debug panel that the constructor turned on through
            ' DemandWatch.ini.
            Assert.True(Loc_Main.BtnSend.Visible)
            Loc_Main.txtSend.Text = "E101CHW0302010000"
            Loc_Main.BtnSend.PerformClick()
            Loc_Main.txtSend.Text = "E101CHR"
            Loc_Main.BtnSend.PerformClick()
            ' The reply to the read, E101CH0302010000 (checked below), carries the values written
            ' by the first command, and it sets both globals.
            Assert.True(PumpUntil(Function() G_OYAKINumKOKI = 3 AndAlso G_ONDOTUKIKOKI = 2, 8000))
            ' An unknown command is answered with R1, which sets intVelmeLinRnFlag.
            Loc_Main.txtSend.Text = "ZZTOP99"
            Loc_Main.BtnSend.PerformClick()
            Assert.True(PumpUntil(Function() G_ProtocolResult.intVelmeLinRnFlag = 1, 5000))
            ' Every reply frame reaches lstDisp2 with an "RCV:" prefix, the error reply included.
            Assert.True(PumpUntil(Function() fComm.lstDisp2.Items.Contains("RCV:R1"), 5000))
            Assert.Contains("RCV:E101CH0302010000", fComm.lstDisp2.Items.Cast(Of String)())
        End Sub
        ''' <summary>
        ''' The replies of a command sent are counted from zero, and its records become the lines of
        ''' the data files: a month of demand, a day of a slave (header first), a table page.
        ''' </summary>
        <Fact>
        Public Sub Replies_AreCountedPerCommand_AndTheirRecordsBecomeFileLines()
            ' The brackets become STX (2) and ETX (3), and each character goes to the receive
            ' parser as one byte, with no socket involved.
            Dim feed = Sub(s As String)
                           For Each c As Char In s.Replace("[", ChrW(2)).Replace("]", ChrW(3))
                               DoAnalyzeRcv1Proc(CByte(AscW(c)))
                           Next
                       End Sub
            ' Emptying the queue first means the dequeues below return only this test's records.
            DoClearQueueVelmeLinMDD()
            DoMakeVelmeLinSendFrame(DoMakeCMD_DMM(2024, 2))
            feed("[MDD00123400130020][MDD00100000110001][DK]")
            ' Two MDD records are counted and DK sets its flag. DoGetReceived1SeqCnt counts all
            ' three frames.
            Assert.Equal({2, 1, 3}, {G_ProtocolResult.intVelmeLinMDCount, G_ProtocolResult.intVelmeLinDKFlag, G_ProtocolResult.DoGetReceived1SeqCnt()})
            ' Both records are dequeued in order, and index 1 picks the second one.
            Assert.Equal("24/02/01" & vbTab & "00:30" & vbTab & "001000" & vbTab & "001100" & vbTab & "0", {DoGetQueueVelmeLinMDD(), DoGetQueueVelmeLinMDD()}(1))
            ' The DK frame ends the command, so no reply is pending any more.
            Assert.False(G_ProtocolResult.DoIsVelmeLinReplyPending())

            ' Making a new send frame resets the record count to 0 and marks a reply as pending;
            ' the frame is the command between STX and ETX.
            Assert.Equal(ChrW(2) & "E101GL030305BB24" & ChrW(3), DoMakeVelmeLinSendFrame(DoMakeCMD_GL_New2(2024, 3, 5, 3)))
            Assert.Equal(0, G_ProtocolResult.intVelmeLinMDCount)
            Assert.True(G_ProtocolResult.DoIsVelmeLinReplyPending())
            feed("[Y03][M0172003400340013][OK]")
            ' The Y header is queued as the date line first, and the M record follows as a
            ' tab-separated line.
            Assert.Equal({"24/03/05", "05" & vbTab & "00:00" & vbTab & "0172" & vbTab & "0034" & vbTab & "0034" & vbTab & "0013"}, {DoGetQueueVelmeLinMDD(), DoGetQueueVelmeLinMDD()})
            ' The channel number 3 comes from the command's last argument.
            Assert.Equal({3, 1}, {G_ProtocolResult.intVelmeLinCHNO, G_ProtocolResult.intVelmeLinOKFlag})

            DoMakeVelmeLinSendFrame(DoMakeCMD_E101ONR(2))
            feed("[E101ON0210101010][OK]")
            ' The ON reply is stored under index 2, the number the read command asked for.
            Assert.Equal("10101010", ModVelmeLinCONTROL.G_KUUCHOUKICTL(2))
            DoMakeVelmeLinSendFrame("XYZ")
            feed("[R1]")
            ' An R1 reply sets the Rn flag, and the OK flag stays 0.
            Assert.Equal({1, 0}, {G_ProtocolResult.intVelmeLinRnFlag, G_ProtocolResult.intVelmeLinOKFlag})
        End Sub
    End Class
End Namespace
