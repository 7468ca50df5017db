Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports Xunit
Imports SendMail
Imports Tests.Common

Namespace SendMailTests
    ''' <summary>SendMail started as its callers start it, from a copy in a scratch folder (its INI files live beside the exe).</summary>
    Public Class SendMailTests
        Implements IClassFixture(Of SmtpStandIn)
        ''' <summary>
        ''' Passed as the first argument of every run that should work; with any other first
        ''' argument, SendMail prints nothing, writes no RES.INI and sends nothing (see the last
        ''' test that uses "WRONG2017").
        ''' </summary>
        Private Const C_TOKEN As String = "YOUR_SMTP_PASSWORD2017"
        Private ReadOnly smtp As SmtpStandIn
        Private ReadOnly sApp As String

        Public Sub New(fx As SmtpStandIn)
            smtp = fx
            ' Throws away messages left by earlier tests, so that each Assert.Single or count
            ' below sees only this test's mail.
            smtp.Take()
            ' EnterTempDir also makes the scratch folder the current directory, so relative files
            ' like att.csv land there, outside the exe's folder.
            sApp = Path.Combine(EnterTempDir(), "app")
            Directory.CreateDirectory(sApp)
            Dim sBin = AppDomain.CurrentDomain.BaseDirectory
            For Each f In {"SendMail.exe", "SendMail.exe.config", "libkernel32.so"}
                File.Copy(Path.Combine(sBin, f), Path.Combine(sApp, f))
            Next
            MailInf("MAILINF.INI", "sender@mail.example", smtp.Port)
            MailInf("MAILINF_DEF.INI", "def@mail.example", smtp.Port)
        End Sub

        Private Sub MailInf(sName As String, sFrom As String, iPort As Integer)
            ' LF line ends, one [MAIL] section; the password is fixed and the host is loopback.
            File.WriteAllText(Path.Combine(sApp, sName), $"[MAIL]{vbLf}MailAdr={sFrom}{vbLf}User={sFrom}{vbLf}PassWord=pw{vbLf}SMTPServer=127.0.0.1{vbLf}SMTPPort={iPort}{vbLf}")
        End Sub

        Private Function Run(sArgs As String) As String
            ' Returns SendMail's standard output, or Nothing if it is still running after 60 s,
            ' which then fails any Assert.Equal against a string.
            Return RunProgram(Path.Combine(sApp, "SendMail.exe"), sArgs, 60000)
        End Function

        Private Function Res() As String
            Dim s = Path.Combine(sApp, "RES.INI")
            ' An empty string when the file is absent, so silent runs can be checked with
            ' Assert.Equal("", Res()).
            Return If(File.Exists(s), File.ReadAllText(s), "")
        End Function

        ' Return pressed on the display (XTest), as a user answers SendMail's result box
        Private Declare Function XOpenDisplay Lib "libX11.so.6" (pName As IntPtr) As IntPtr
        Private Declare Function XKeysymToKeycode Lib "libX11.so.6" (d As IntPtr, lSym As ULong) As Byte
        ''' <summary>
        ''' iDown 1 presses and 0 releases the key; delay 0 sends it at once.
        ''' </summary>
        Private Declare Function XTestFakeKeyEvent Lib "libXtst.so.6" (d As IntPtr, iCode As UInteger, iDown As Integer, lDelay As ULong) As Integer
        Private Declare Function XFlush Lib "libX11.so.6" (d As IntPtr) As Integer

        <Fact>
        Public Sub Arguments_SendOneMessageToTheList_WithBodyLinesAttachmentAndBcc()
            File.WriteAllText("att.csv", "1,2")
            Assert.Equal("0000", Run($"-A{Path.GetFullPath("att.csv")} -BCC {C_TOKEN} ""a@x.example,b@x.example"" ""Subj,line1,line2"""))
            Assert.Contains("RES=0000", Res())
            Dim m = Assert.Single(smtp.Take())
            Assert.Contains("Subject: Subj" & vbLf, m)
            Assert.Contains(vbLf & "line1" & vbLf & "line2" & vbLf, m)
            Assert.Contains("filename=att.csv", m)
            Assert.Contains("X-RcptTo: a@x.example, b@x.example, sender@mail.example" & vbLf, m)
        End Sub

        <Fact>
        Public Sub ParameterIni_SendsItsRecipientSubjectBodyLinesAndAttachment()
            File.WriteAllText("att.csv", "1,2")
            ' BODY02 is left out on purpose; the next asserts show "first" and "third" on adjacent
            ' lines, so a gap in the numbering is skipped.
            File.WriteAllText(Path.Combine(sApp, "job.INI"), $"[SENDMAIL]{vbLf}SENDTO=c@x.example{vbLf}SUBJECT=IniSubj{vbLf}BODY01=first{vbLf}BODY03=third{vbLf}ATTACH={Path.GetFullPath("att.csv")}{vbLf}")
            Assert.Equal("0000", Run(C_TOKEN & " job.INI"))
            Dim m = Assert.Single(smtp.Take())
            Assert.Contains("Subject: IniSubj" & vbLf, m)
            Assert.Contains(vbLf & "first" & vbLf & "third" & vbLf, m)
            Assert.Contains("filename=att.csv", m)
            Assert.Contains("X-RcptTo: c@x.example" & vbLf, m)
        End Sub

        <Fact>
        Public Sub MissingSender_IsAnError_UnlessDTakesTheDefaultsWithBcc()
            ' Leaves only an empty [MAIL] section, so there is no sender.
            File.WriteAllText(Path.Combine(sApp, "MAILINF.INI"), "[MAIL]" & vbLf)
            Assert.Equal("ERR:送信元の情報なし", Run($"{C_TOKEN} a@x.example ""S,b"""))
            ' With -D the sender comes from MAILINF_DEF.INI, and that address also receives the
            ' Bcc copy.
            Assert.Equal("0000", Run($"-D {C_TOKEN} a@x.example ""S,b"""))
            Dim m = Assert.Single(smtp.Take())
            Assert.Contains("X-MailFrom: def@mail.example" & vbLf, m)
            Assert.Contains("X-RcptTo: a@x.example, def@mail.example" & vbLf, m)
        End Sub

        <Fact>
        Public Sub TokenAlone_ShowsTheTestScreen_WhoseButtonSendsAndShowsRet0()
            Dim prc As Process = Nothing
            ' Nothing means SendMail was still running after 5 s, i.e. its screen stayed open; prc
            ' then holds it to kill.
            Assert.Null(RunProgram(Path.Combine(sApp, "SendMail.exe"), C_TOKEN, 5000, prc))   ' the screen stays open
            prc.Kill()
            ' the screen's button, in this process: settings as the screen's Load reads them
            G_MyPath = sApp
            DoMailInit()
            Dim sShown As String = Nothing
            ' The click shows a modal box. The timer keeps ticking inside the box's message loop,
            ' reads its text through reflection and closes it, so the click returns.
            Using fr As New FrmSendMailMain, tm As New System.Windows.Forms.Timer With {.Interval = 300}
                AddHandler tm.Tick, Sub()
                                        For Each f In Application.OpenForms.Cast(Of Form).ToArray()
                                            If f.GetType().Name = "MessageBoxForm" Then
                                                sShown = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
                                                f.Close()
                                            End If
                                        Next
                                    End Sub
                tm.Start()
                ' Calls the protected OnClick through reflection to raise the button's Click as a
                ' user click would.
                GetType(Button).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(fr.btnTest, {EventArgs.Empty})
            End Using
            Assert.Equal("RET=0", sShown)
            Assert.Contains("Subject: TESTTITLE" & vbLf, Assert.Single(smtp.Take()))
        End Sub

        <Fact>
        Public Sub Verbose_ResultBoxAnswered_EndsWithCode0EveryTime()
            Dim d = XOpenDisplay(IntPtr.Zero)
            Dim k = XKeysymToKeycode(d, &HFF0DUL)
            For i As Integer = 1 To 5   ' the crash at the end this guards against came in about 4 runs of 10
                Dim prc As Process = Nothing
                ' A wait of 0 returns Nothing at once and leaves SendMail running in prc.
                Assert.Null(RunProgram(Path.Combine(sApp, "SendMail.exe"), $"-V {C_TOKEN} a@x.example ""V,b""", 0, prc))
                PumpUntil(Function() File.Exists(Path.Combine(sApp, "RES.INI")), 30000)   ' sent: the box comes next
                ' The key may come before the box is up, so Return is pressed and released again
                ' each second, up to 30 times.
                For iTry As Integer = 1 To 30
                    XTestFakeKeyEvent(d, k, 1, 0) : XTestFakeKeyEvent(d, k, 0, 0) : XFlush(d)
                    If prc.WaitForExit(1000) Then Exit For
                Next
                Assert.True(prc.HasExited)
                Assert.Equal(0, prc.ExitCode)
                ' Removed so the next round's PumpUntil waits for that round's own result.
                File.Delete(Path.Combine(sApp, "RES.INI"))
            Next
            ' Five runs, one message each.
            Assert.Equal(5, smtp.Take().Length)
        End Sub

        <Fact>
        Public Sub UnreachableServer_GivesErr_AndAWrongTokenEndsSilently()
            ' FreePort stops its listener before returning, so nothing answers on this port.
            MailInf("MAILINF.INI", "sender@mail.example", SmtpStandIn.FreePort())
            Dim sOut = Run($"{C_TOKEN} a@x.example ""S,b""")
            Assert.StartsWith("ERR:", sOut)
            ' RES.INI holds the same ERR text that was printed.
            Assert.Contains("RES=" & sOut, Res())
            MailInf("MAILINF.INI", "sender@mail.example", smtp.Port)
            File.Delete(Path.Combine(sApp, "RES.INI"))
            Assert.Equal("", Run($"WRONG2017 a@x.example ""S,b"""))
            Assert.Equal("", Res())
            Assert.Empty(smtp.Take())
        End Sub

        <Fact>
        Public Sub NoSubject_OrAParameterFileNotNamedIni_EndSilently()
            ' The quoted argument begins with a comma, so the subject is empty.
            Assert.Equal("", Run($"{C_TOKEN} a@x.example "",b"""))
            ' Same content as a working parameter file; only the extension differs.
            File.WriteAllText(Path.Combine(sApp, "job.txt"), $"[SENDMAIL]{vbLf}SENDTO=c@x.example{vbLf}SUBJECT=S{vbLf}")
            Assert.Equal("", Run(C_TOKEN & " job.txt"))
            Assert.Equal("", Res())
            Assert.Empty(smtp.Take())
        End Sub

        <Fact>
        Public Sub ABodyFileThatCannotBeRead_OrAThirdArgument_EndSilently()
            ' The body part names a file that does not exist.
            Assert.Equal("", Run($"{C_TOKEN} a@x.example ""S,C:\missing\body.txt"""))
            ' The subject and body come as two separate arguments instead of one quoted argument.
            Assert.Equal("", Run($"{C_TOKEN} a@x.example S b"))
            Assert.Equal("", Res())
            Assert.Empty(smtp.Take())
        End Sub
    End Class
End Namespace
