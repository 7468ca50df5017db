Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports GalvoRo
Imports Tests.Common

Namespace GalvoRoSettingsTests
    ''' <summary>
    ''' 004's PC-side settings, mail and FTP screens in the scratch program folder of 004's start-up
    ''' tests: each screen sets and saves, the start's own reading (FrmMain.DoInit) reads back.
    ''' </summary>
    Public Class SettingsTests
        Implements IDisposable
        ''' <summary>
        ''' Lets reflection reach non-public instance and static members such as DoInit, msgbox_text
        ''' and Timer.OnTick.
        ''' </summary>
        Private Const BF As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Static
        Private ReadOnly Loc_Dir As String
        ''' <summary>
        ''' The texts of every message box that Answering closed, in order; tests compare the whole
        ''' list.
        ''' </summary>
        Private ReadOnly Loc_Msgs As New List(Of String)

        Public Sub New()
            Loc_Dir = GalvoRoTests.GalvoRoTests.Setup()
            ' Running the start's reading once loads the shared globals from this folder before
            ' any test changes them.
            Restart()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            G_HaveMailLicense = 0 : G_HaveLicense = 0
            G_CurrentFolderNo = 0
            ' These globals stay set across tests in the same process, so they are reset here.
            G_AutoConnect = 0 : G_FTPHost = ""   ' the next start in another folder would take them as its defaults
        End Sub

        ''' <summary>What the start reads: DoInit, the licence, the masters of the location.</summary>
        Private Shared Sub Restart()
            ' The form is never shown; only its reading methods run, and Using disposes it
            ' afterwards.
            Using fr As New FrmMain
                GetType(FrmMain).GetMethod("DoInit", BF).Invoke(fr, Nothing)
                GetType(FrmMain).GetMethod("DoInitLicenseProc", BF).Invoke(fr, Nothing)
            End Using
            DoDemandEcoViewerInit()
        End Sub

        Private Shared Function Boxes(frm As Form) As TextBox()
            ' Only top-level controls are returned, in the order of the form's Controls
            ' collection; the tests depend on that order when they index boxes.
            Return frm.Controls.OfType(Of TextBox)().ToArray()
        End Function

        Private Shared Function Btn(frm As Form, sText As String) As Button
            ' First throws when no button has that text, so a wrong caption fails the test at
            ' once.
            Return frm.Controls.OfType(Of Button)().First(Function(b) b.Text = sText)
        End Function

        ''' <summary>
        ''' Runs press (which fills screens and presses their buttons) while message boxes are
        ''' recorded and closed and any other dialog but frm is handed once to answer; then waits
        ''' until frm closes.
        ''' </summary>
        Private Sub Answering(frm As Form, press As Action, Optional answer As Action(Of Form) = Nothing)
            ' The timer fires every 100 ms while a dialog stays open, and the set makes sure each
            ' dialog is given to answer only once.
            Dim answered As New HashSet(Of Form)
            Using tmr As New Timer With {.Interval = 100}
                AddHandler tmr.Tick, Sub()
                                         For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                             ' The screen under test, the main window, and forms
                                             ' that are disposed or hidden are left alone.
                                             If f Is frm OrElse TypeOf f Is FrmMain OrElse f.IsDisposed OrElse Not f.Visible OrElse answered.Contains(f) Then Continue For
                                             ' Message boxes are recognised by their type name.
                                             ' The text is read from the private field msgbox_text
                                             ' before closing, which ends the modal loop of the
                                             ' code that opened the box.
                                             If f.GetType().Name = "MessageBoxForm" Then
                                                 Loc_Msgs.Add(CStr(f.GetType().GetField("msgbox_text", BF).GetValue(f)))
                                                 f.Close()
                                             ElseIf answer IsNot Nothing Then
                                                 answered.Add(f)
                                                 ' BeginInvoke queues answer on the dialog's thread,
                                                 ' so the tick returns before answer runs and
                                                 ' possibly presses a button.
                                                 f.BeginInvoke(answer, f)
                                             End If
                                         Next
                                     End Sub
                tmr.Start()
                ' If press opens a modal dialog, it blocks until that dialog closes. The timer was
                ' started first so that its ticks still run inside that modal loop.
                press()
                Dim tEnd = Now.AddSeconds(20)
                ' Waits at most 20 s. When frm is Nothing, as in the multi-location test, the loop
                ' ends at once after press.
                Do Until frm Is Nothing OrElse frm.IsDisposed OrElse Not frm.Visible OrElse Now > tEnd
                    Application.DoEvents()
                    Threading.Thread.Sleep(20)
                Loop
            End Using
        End Sub

        ''' <summary>Shows frm, runs press and waits until frm closes.</summary>
        Private Sub RunScreen(frm As Form, press As Action, Optional answer As Action(Of Form) = Nothing)
            frm.Show()
            Answering(frm, press, answer)
            ' The screen is disposed once it has closed or the wait has run out.
            frm.Dispose()
        End Sub

        <Fact>
        Public Sub BaseDisplayMaintenanceAndCommSettings_SavedAndReadAtStart()
            G_HaveMailLicense = 1   ' the mail settings of the base screen are open with the mail licence
            Dim fb As New FrmBaseInfSet
            RunScreen(fb, Sub()
                              fb.txtNumKOKI.Text = "12" : fb.txtRIKIRITU.Text = "85" : fb.txtHOURDisConn.Text = "22"
                              fb.cmbAutoConnect.SelectedIndex = 1 : fb.cmbAlarmMail.SelectedIndex = 1
                              fb.btnOK.PerformClick()
                          End Sub)
            Dim fd As New FrmDispBaseInfSet
            RunScreen(fd, Sub()
                              ' The scale is chosen by item text, so the test does not depend on
                              ' where "300" sits in the list.
                              fd.cmbDMDGraph1Scale.SelectedIndex = fd.cmbDMDGraph1Scale.Items.IndexOf("300")
                              fd.txt3DRotation.Text = "45"
                              fd.btnOK.PerformClick()
                          End Sub)
            ' An empty file gives the picture name a real file in the program folder.
            File.WriteAllText(Path.Combine(Loc_Dir, "back.jpg"), "")
            Dim fm As New FrmMaintenance
            RunScreen(fm, Sub()
                              fm.cmbCALENDARSHOW.SelectedIndex = 1
                              fm.txtPICFILENAME.Text = "back.jpg"   ' a picture of the program folder
                              fm.btnOK.PerformClick()
                          End Sub)
            Dim fg As New FrmGetDataParaSet
            RunScreen(fg, Sub()
                              fg.txtRcvTimeOut.Text = "12" : fg.txtRetryUntilSkip.Text = "3"
                              fg.btnOK.PerformClick()
                          End Sub)
            ' Clearing the globals first means the values checked after Restart can only come from
            ' the saved files.
            G_KOKISUU00 = 0 : G_RIKIRITU = 0 : G_AutoDisConnHOUR = 0 : G_AutoConnect = 0 : G_AlarmMail = 0
            G_Graph1Scale = 0 : G_3D_Rotation = 0 : G_CalendarShow = 0 : G_GamenBackJpg = "" : G_Recv_EcoDataTimeOut_Cnt = 0
            Restart()
            ' txtNumKOKI sets both G_NumKOKI and G_KOKISUU00 to 12.
            Assert.Equal({12, 12, 85, 22, 1, 1}, {G_NumKOKI, G_KOKISUU00, CInt(G_RIKIRITU), G_AutoDisConnHOUR, G_AutoConnect, G_AlarmMail})
            ' The timeout typed as "12" is read back as 120, which is ten times the entered value.
            Assert.Equal({300, 45, 1, 120, 3}, {G_Graph1Scale, G_3D_Rotation, G_CalendarShow, G_Recv_EcoDataTimeOut_Cnt, G_RecvData_RetryCntToSkip})
            Assert.Equal("back.jpg", G_GamenBackJpg)
            ' None of the four screens showed a message box while saving.
            Assert.Empty(Loc_Msgs)
        End Sub

        <Fact>
        Public Sub BaseSettings_ALongNumber_IsRefusedWithTheMessage()
            ' The value before the attempt is kept, to show that a refused save leaves it
            ' unchanged.
            Dim iKOKI As Integer = G_KOKISUU00
            Dim fb As New FrmBaseInfSet
            RunScreen(fb, Sub()
                              ' Eleven nines are more than Integer.MaxValue, which is 2147483647.
                              fb.txtNumKOKI.Text = "99999999999"
                              fb.btnOK.PerformClick()
                              ' After the refusal the screen stays open, so Close ends Answering's
                              ' wait.
                              fb.Close()
                          End Sub)
            Assert.Equal({"正しい子機数を入れてください。"}, Loc_Msgs)
            Assert.Equal(iKOKI, G_KOKISUU00)
        End Sub

        <Fact>
        Public Sub ComPortLanAndLinkChoice_SavedAndReadAtStart_PingAnswers()
            Dim fc As New FrmCOMMPORTSet
            RunScreen(fc, Sub()
                              ' Baud indexes 3 and 4 are read back as 38400 and 57600.
                              fc.cmbCOMPORT.Text = "/dev/ttyS1" : fc.cmbOYAKIBAUD.SelectedIndex = 3 : fc.cmbRS485BAUD.SelectedIndex = 4
                              fc.btnOK.PerformClick()
                          End Sub)
            Dim fl As New FrmLANSet
            Dim pinged As String() = Nothing
            RunScreen(fl, Sub()
                              fl.txtIPADR.Text = "127.0.0.1" : fl.txtPortNo.Text = "50001"
                              fl.btnPING.PerformClick()
                              ' The ping lines are copied before OK closes the form and takes the
                              ' list with it.
                              pinged = fl.lstDISP.Items.Cast(Of String)().ToArray()
                              fl.btnOK.PerformClick()
                          End Sub)
            Dim fs As New FrmCommSelect
            RunScreen(fs, Sub()
                              fs.rbTCP.Checked = True
                              fs.btnOK.PerformClick()
                          End Sub)
            G_ConnectRS232C_Port = "" : G_RS232CBaudRate = 0 : G_RS485BaudRate = 0 : G_IP00 = "" : G_PORT00 = 0 : G_TCP = False
            Restart()
            Assert.Equal({"/dev/ttyS1", "38400", "57600", "127.0.0.1", "50001", "True"}, {G_ConnectRS232C_Port, G_RS232CBaudRate.ToString, G_RS485BaudRate.ToString, DoMultiGRP_RetIP(), DoMultiGRP_RetPORT().ToString, G_TCP.ToString})
            ' Four reply lines from loopback are expected from one ping.
            Assert.Equal(4, pinged.Count(Function(x) x.StartsWith("Reply from 127.0.0.1")))
        End Sub

        <Fact>
        Public Sub MultiLocation_SetFromTheMainWindow_ChangesTheGroup_ReadAtStart()
            Using fr As New FrmMain
                fr.Show()
                ' Passing Nothing as frm makes Answering return right after press. The menu's
                ' dialog is modal, so press returns only after answer has pressed OK.
                Answering(Nothing, Sub() fr.マルチＧＲＰ設定ToolStripMenuItem.PerformClick(),
                          Sub(f)
                              Dim t = Boxes(f)
                              ' The boxes are taken in control order as name, IP and port; combo
                              ' index 1 selects location 1.
                              t(0).Text = "Site1" : t(1).Text = "127.0.0.1" : t(2).Text = "50001"
                              f.Controls.OfType(Of ComboBox)().First().SelectedIndex = 1
                              Btn(f, "OK").PerformClick()
                          End Sub)
                Assert.Equal({"1", "127.0.0.1", "50001"}, {G_CurrentFolderNo.ToString, fr.txtIPAdr.Text, fr.txtPortNo.Text})
                ' The window title ends with the location name in 【】 brackets.
                Assert.EndsWith("【Site1】", fr.Text)
            End Using
            G_CurrentFolderNo = 0 : G_FolderLocName(1) = ""
            Restart()
            Assert.Equal({"1", "Site1", "127.0.0.1", "50001"}, {G_CurrentFolderNo.ToString, G_FolderLocName(1), DoMultiGRP_RetIP(), DoMultiGRP_RetPORT().ToString})
        End Sub

        <Fact>
        Public Sub Masters_LocationChannelGroup_SavedToEcoIniAndReadAtStart()
            Directory.CreateDirectory("C:/GRP01")   ' the data folder of the main location
            Dim fl As New FrmMasClient
            RunScreen(fl, Sub()
                              fl.txtClientName.Text = "本社"
                              fl.CmdSubmit.PerformClick()
                          End Sub)
            Dim fc As New FrmMasChannel
            RunScreen(fc, Sub()
                              fc.txtChNo.Text = "1" : fc.txtChName.Text = "空調1"
                              ' Button1 registers the channel, and BtnRegExit closes the screen.
                              fc.Button1.PerformClick()
                              fc.BtnRegExit.PerformClick()
                          End Sub)
            Dim fg As New FrmMasGroup
            RunScreen(fg, Sub()
                              ' Index 1 picks channel 1, and Button1 adds it to the group, which
                              ' becomes G_GroupCh(1, 1) = 1.
                              fg.ComboCh.SelectedIndex = 1
                              fg.Button1.PerformClick()
                              fg.txtGroupName.Text = "1F"
                              fg.CmdSubmit.PerformClick()
                          End Sub)
            G_ClientName(1) = "" : G_ChName(1) = "" : G_GroupName(1) = "" : G_GroupCh(1, 1) = 0
            Restart()
            Assert.Equal({"本社", "空調1", "1F", "1"}, {G_ClientName(1), G_ChName(1), G_GroupName(1), G_GroupCh(1, 1).ToString})
        End Sub

        <Fact>
        Public Sub Mail_AccountAndRecipientsReadAtStart_TestMailReachesTheSmtpStandIn()
            Using smtp As New SmtpStandIn
                For Each f In {"SendMail.exe", "SendMail.exe.config", "libkernel32.so"}
                    File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, f), Path.Combine(Loc_Dir, f))
                Next
                Dim fb As New FrmMailBaseInfSet
                RunScreen(fb, Sub()
                                  Dim t = Boxes(fb)
                                  ' The boxes are taken in control order as server, user,
                                  ' password, sender address and port.
                                  t(0).Text = "127.0.0.1" : t(1).Text = "user" : t(2).Text = "pw" : t(3).Text = "pc@x.example" : t(4).Text = smtp.Port.ToString
                                  Btn(fb, "OK").PerformClick()
                              End Sub)
                Dim ft As New FrmSENDTO
                RunScreen(ft, Sub()
                                  ' Boxes 0 and 2 become G_SendTo(1) and G_SendTo(3); the mail
                                  ' lists the two recipients joined with ", ".
                                  Boxes(ft)(0).Text = "a@x.example" : Boxes(ft)(2).Text = "b@x.example"
                                  Btn(ft, "OK").PerformClick()
                              End Sub)
                G_SendFrSMTP = "" : G_SendTo(1) = "" : G_SendTo(3) = ""
                Restart()
                G_HaveMailLicense = 1   ' the test begins behind the mail licence
                Dim fm As New FrmSendTestMail
                RunScreen(fm, Sub() Btn(fm, "送信").PerformClick())
                Assert.Equal({"送信しました。"}, Loc_Msgs)
                Dim m = Assert.Single(smtp.Take())
                Assert.Contains("X-MailFrom: pc@x.example" & vbLf, m)
                Assert.Contains("X-RcptTo: a@x.example, b@x.example" & vbLf, m)
            End Using
        End Sub

        <Fact>
        Public Sub Ftp_SettingsReadAtStart_AtTheSetTimeYesterdaysDataReachTheFtpStandIn()
            ' FreePort supplies a free port for the FTP stub as well.
            Dim iPort = SmtpStandIn.FreePort()
            Dim sRoot = Path.Combine(Loc_Dir, "ftproot")
            Directory.CreateDirectory(Path.Combine(sRoot, "up"))
            Dim psi As New ProcessStartInfo("/usr/bin/python3", $"""{Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "stubs", "ftp", "ftpd.py")}"" {iPort} ""{sRoot}"" user pw")
            psi.UseShellExecute = False
            psi.RedirectStandardOutput = True
            Dim prc = Process.Start(psi)
            Try
                ' Reading the stub's first line waits until it is ready to accept logins.
                prc.StandardOutput.ReadLine()   ' "ready"
                ' Near the end of a minute the test waits for the next one. At 12:00:55 it sleeps
                ' (61-55)=6 s until 12:01:01, so the HH:mm typed below is still current when the
                ' timer fires.
                If Now.Second > 50 Then Threading.Thread.Sleep((61 - Now.Second) * 1000)
                Dim ff As New FrmFTPSet
                RunScreen(ff, Sub()
                                  Dim t = Boxes(ff)
                                  ' The upload time is set to the current minute, which the timer
                                  ' tick below then matches.
                                  t(0).Text = "127.0.0.1" : t(1).Text = iPort.ToString : t(2).Text = "user" : t(3).Text = "pw" : t(4).Text = "up" : t(5).Text = Now.ToString("HH:mm")
                                  Btn(ff, "OK").PerformClick()
                              End Sub)
                G_FTPHost = "" : G_FTPPort = 21
                Restart()
                Dim d = Today.AddDays(-1)
                For Each s In {DoMakeVelmeLinFileFullPathDMD(d.Year, d.Month), DoMakeVelmeLinFileFullPathECO(d.Year, d.Month, d.Day, 1)}
                    ' Backslashes become slashes so the paths work on this platform. Each file
                    ' holds "data of " and its own local name.
                    MakeFile(s.Replace("\", "/"), "data of " & Path.GetFileName(s.Replace("\", "/")))
                Next
                G_HaveLicense = 1   ' the upload is behind the FTP menu's licence check: the test begins behind it
                Using fr As New FrmMain
                    ' Timer.OnTick is protected, so reflection fires tmrFTPStart once without
                    ' waiting for its interval.
                    GetType(Timer).GetMethod("OnTick", BF).Invoke(fr.tmrFTPStart, {EventArgs.Empty})   ' the timer's second
                End Using
                ' For a yesterday of 2024-03-05 the names are DMD2403.TXT and CH01_m03d05.TXT.
                Dim sDMD = "DMD" & d.ToString("yyMM") & ".TXT", sECO = "CH01_m" & d.ToString("MM") & "d" & d.ToString("dd") & ".TXT"
                Assert.Equal({sECO, sDMD}, Directory.GetFiles(Path.Combine(sRoot, "up")).Select(Function(x) Path.GetFileName(x)).OrderBy(Function(x) x).ToArray())
                ' Substring(5) drops "CH01_". The local file was named m03d05.TXT, and it is
                ' uploaded under the CH01_ name.
                Assert.Equal("data of " & sECO.Substring(5), File.ReadAllText(Path.Combine(sRoot, "up", sECO)))
            Finally
                ' The FTP stub is stopped even when an assertion fails.
                prc.Kill()
            End Try
        End Sub

        <Fact>
        Public Sub Licence_AFileForAnotherPCsMACIsRefused_ThisPCsIsTakenButGrantsNothingWithoutItsDecoder()
            ' The MAC returned for index 0 names this PC's licence file.
            Dim sMAC = KSP_MACADR.KSPDoRetSelectedMACADR(0)
            Dim sKey = New String("K"c, 50), sLic = New String("L"c, 64)
            ' A file for a foreign MAC is tried first, and then one for this PC's MAC.
            For Each m In {"00-11-22-33-44-55", sMAC}
                File.WriteAllText(Path.Combine(Loc_Dir, m & ".TXT"), $"[MAC]{vbLf}ADR01={m}{vbLf}[SYSTEM]{vbLf}KEY={sKey}{vbLf}LIC={sLic}{vbLf}")
                Dim fl As New FrmLicense
                RunScreen(fl, Sub()
                                  ' btnREF opens FrmLicense2, and answer fills it with the file
                                  ' path for this round.
                                  fl.btnREF.PerformClick()
                                  fl.txtKEY.Text = sKey
                                  fl.btnOK.PerformClick()
                                  ' A refused licence leaves the screen open, so Cancel closes it
                                  ' and Answering can return.
                                  If Not fl.IsDisposed Then fl.btnCancel.PerformClick()
                              End Sub,
                          Sub(f)
                              Dim f2 = CType(f, FrmLicense2)
                              f2.txtLICFILE.Text = Path.Combine(Loc_Dir, m & ".TXT")
                              f2.btnOK.PerformClick()
                          End Sub)
            Next
            ' The first message comes from the foreign file and the other two from this PC's file,
            ' in that order.
            Assert.Equal({"指定ライセンスファイルは本PCのライセンス情報ではありません。", "ライセンス情報が間違っています。", "更新情報を保存しました。"}, Loc_Msgs)
            Assert.Contains("LIC=" & sLic, File.ReadAllText(Path.Combine(Loc_Dir, "LIC.INI")))
            Restart()
            ' Even after the file is saved and read at start, the licence flag stays 0.
            Assert.Equal(0, G_HaveLicense)
        End Sub
    End Class
End Namespace
