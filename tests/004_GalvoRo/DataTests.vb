Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports GalvoRo
Imports Tests.Common

Namespace GalvoRoDataTests
    ''' <summary>
    ''' 004's data screens on a month of demand, eco and temperature files made in the scratch
    ''' program and working folder of 004's start-up tests (the month before this one).
    ''' </summary>
    Public Class DataTests
        Implements IClassFixture(Of SmtpStandIn), IDisposable
        Private ReadOnly Loc_Smtp As SmtpStandIn
        Private ReadOnly Loc_Dir As String
        ''' <summary>
        ''' The first day of the month before this one. In January it falls in December of the year
        ''' before, since AddMonths(-1) crosses the year.
        ''' </summary>
        Private ReadOnly Loc_Day As Date = New Date(Today.Year, Today.Month, 1).AddMonths(-1)
        Private ReadOnly Loc_Seen As New List(Of String)
        ''' <summary>
        ''' Filled by StartAnswering from the file box of a save dialog before that box is
        ''' overwritten.
        ''' </summary>
        Private Loc_SaveName As String = ""   ' the name a save dialog came with

        Public Sub New(fx As SmtpStandIn)
            Loc_Smtp = fx
            ' Drains mails left by earlier tests, so Mails counts only what this test sends.
            fx.Take()
            Loc_Dir = GalvoRoTests.GalvoRoTests.Setup()
            G_MyPath = Loc_Dir
            ' Called after G_MyPath is set, so the data file paths resolve under the scratch
            ' folder.
            DoDataPath_Init()
            ' Three channels, matching the eco files written below.
            G_NumKOKI = 3
            Dim y As Integer = Loc_Day.Year, m As Integer = Loc_Day.Month
            Dim sDMD As New Text.StringBuilder
            ' Each day of the month gets one eco file per channel 1-3 with a date line and 48
            ' half-hour rows. The demand rows of every day are gathered into one month file.
            For d As Integer = 1 To Date.DaysInMonth(y, m)
                For ch As Integer = 1 To 3
                    Dim sEco As New Text.StringBuilder(Loc_Day.AddDays(d - 1).ToString("yy/MM/dd") & vbCrLf)
                    For s As Integer = 0 To 47
                        ' Row: day, time, 100×ch, 10×ch, 0900, 0000. For example s=3 gives
                        ' "01:30", and ch=2 gives 0200 and 0020.
                        sEco.Append($"{d:00}{vbTab}{s \ 2:00}:{(s Mod 2) * 30:00}{vbTab}{100 * ch:0000}{vbTab}{10 * ch:0000}{vbTab}0900{vbTab}0000{vbCrLf}")
                    Next
                    File.WriteAllText(DoMakeVelmeLinFileFullPathECO4Write(y, m, d, ch), sEco.ToString())
                Next
                For s As Integer = 0 To 47
                    ' Demand values are 1000+s and 1100+s, six digits wide. s=0 gives 001000 and
                    ' 001100, which the daily report shows as 100.0 and 110.0.
                    sDMD.Append($"{Loc_Day.AddDays(d - 1):yy/MM/dd}{vbTab}{s \ 2:00}:{(s Mod 2) * 30:00}{vbTab}{1000 + s:000000}{vbTab}{1100 + s:000000}{vbTab}0{vbCrLf}")
                Next
            Next
            File.WriteAllText(DoMakeVelmeLinFileFullPathDMD4Write(y, m), sDMD.ToString())
            ' Temperature data exists only for day 1 of CH02: 48 equal rows that the raw view
            ' shows as 22.0, 22.5, 23.0 and 23.5.
            Dim sTemp As New Text.StringBuilder(Loc_Day.ToString("yy/MM/dd") & vbCrLf)
            For s As Integer = 0 To 47
                sTemp.Append($"01{vbTab}{s \ 2:00}:{(s Mod 2) * 30:00}{vbTab}1220{vbTab}1225{vbTab}1230{vbTab}1235{vbCrLf}")
            Next
            File.WriteAllText(DoMakeVelmeLinFileFullPathTEMP4Write(y, m, 1, 2), sTemp.ToString())
        End Sub

        ''' <summary>
        ''' Every 200 ms the top open form goes to answer, which acts at once or posts what opens a
        ''' dialog. Message boxes are recorded in Loc_Seen and closed; a save dialog gets sSaveAs.
        ''' </summary>
        Private Function StartAnswering(answer As Action(Of Form), Optional sSaveAs As String = "") As Timer
            Dim tmr As New Timer With {.Interval = 200}
            AddHandler tmr.Tick, Sub()
                                     ' The last visible open form is the one most recently shown,
                                     ' which is the one waiting for input.
                                     Dim f As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Visible)
                                     ' A Tag marks a form as already handled, so a box or dialog
                                     ' still closing is not handled twice. Callbacks can set it to
                                     ' stop further calls.
                                     If f Is Nothing OrElse f.Tag IsNot Nothing Then Exit Sub
                                     Select Case f.GetType().Name
                                         Case "MessageBoxForm"
                                             f.Tag = "seen"
                                             ' The message text is read through reflection from
                                             ' the box's non-public field. Unlike ControlTests,
                                             ' which notes titles, this keeps the text.
                                             Loc_Seen.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                                             f.Close()
                                         Case "DialogForm"
                                             f.Tag = "seen"
                                             ' The file-name box is taken as the last ComboBox of
                                             ' exactly that type, which leaves out subclasses. Its
                                             ' proposed name is kept before sSaveAs replaces it.
                                             Loc_SaveName = f.Controls.OfType(Of ComboBox)().Last(Function(c) c.GetType() Is GetType(ComboBox)).Text
                                             f.Controls.OfType(Of ComboBox)().Last(Function(c) c.GetType() Is GetType(ComboBox)).Text = sSaveAs
                                             ' Whichever of Save or Open is visible is pressed,
                                             ' and the press is posted.
                                             Click(f, If(Btn(f, "Save"), Btn(f, "Open")))
                                         Case Else
                                             ' Called on every tick while this form is on top and
                                             ' untagged, so callbacks keep their own step state to
                                             ' act only once.
                                             answer(f)
                                     End Select
                                 End Sub
            tmr.Start()
            Return tmr
        End Function

        ''' <summary>Shows frm modally, answering the forms that open (StartAnswering).</summary>
        Private Sub ShowAnswered(frm As Form, answer As Action(Of Form), Optional sSaveAs As String = "")
            Dim tmr As Timer = StartAnswering(answer, sSaveAs)
            Try
                frm.ShowDialog()
            Finally
                ' Stopped even if the dialog throws, so no timer goes on answering into the next
                ' test.
                tmr.Stop()
            End Try
        End Sub

        ''' <summary>The helper programs beside 004, SendMail set to the SMTP stand-in.</summary>
        Private Sub CopyHelpers(ParamArray sExes() As String)
            For Each f In sExes
                For Each sFile In {f, f & ".config"}
                    ' Each helper and its .config are copied from the test output folder,
                    ' overwriting older copies.
                    File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, sFile), Path.Combine(Loc_Dir, sFile), True)
                Next
            Next
            File.WriteAllText(Path.Combine(Loc_Dir, "MAILINF.INI"), $"[MAIL]{vbLf}MailAdr=galvoro@x.example{vbLf}User=u{vbLf}PassWord=pw{vbLf}SMTPServer=127.0.0.1{vbLf}SMTPPort={Loc_Smtp.Port}{vbLf}")
            SetMailBehindLicence()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            G_HaveLicense = 0 : G_HaveMailLicense = 0
            G_AutoConnect = 0   ' the next start in another folder would take it as its default
        End Sub

        ''' <summary>Recipient and sender, the licence and the mail licence: tests begin behind the check.</summary>
        Private Shared Sub SetMailBehindLicence()
            G_HaveLicense = 1
            G_HaveMailLicense = 1
            ' Only the first recipient is set, and all other slots are cleared.
            For i As Integer = 1 To GC_SENDTO_MAX
                G_SendTo(i) = If(i = 1, "boss@x.example", "")
            Next
            G_SendFrSMTP = "127.0.0.1" : G_FromUser = "u" : G_FromPassword = "pw" : G_FromMailAdr = "galvoro@x.example"
        End Sub

        ''' <summary>The mails the SMTP stand-in stored, waiting up to 5 s for iCount of them.</summary>
        Private Function Mails(iCount As Integer) As MimeKit.MimeMessage()
            Dim l As New List(Of String)
            For i As Integer = 1 To 25
                l.AddRange(Loc_Smtp.Take())
                If l.Count >= iCount Then Exit For
                Threading.Thread.Sleep(200)
            Next
            ' Each stored mail is raw text, parsed by MimeKit from its UTF-8 bytes.
            Return l.Select(Function(m) MimeKit.MimeMessage.Load(New MemoryStream(Text.Encoding.UTF8.GetBytes(m)))).ToArray()
        End Function

        ''' <summary>Posts a click, so that a dialog it opens runs its own loop.</summary>
        Private Shared Sub Click(f As Form, btn As Button)
            ' The click runs later from the message loop. A modal dialog it opens then runs its
            ' own loop, in which the answer timer keeps ticking.
            f.BeginInvoke(New Action(AddressOf btn.PerformClick))
        End Sub

        ''' <summary>The visible button of that text on c or inside it.</summary>
        Private Shared Function Btn(c As Control, sText As String) As Button
            ' Depth-first over child controls; the first visible match wins, and the result is
            ' Nothing when none matches.
            For Each x As Control In c.Controls
                If TypeOf x Is Button AndAlso x.Visible AndAlso x.Text = sText Then Return CType(x, Button)
                Dim b As Button = Btn(x, sText)
                If b IsNot Nothing Then Return b
            Next
            Return Nothing
        End Function

        <Fact>
        Public Sub RawViews_DemandAndTemperatureDayFromTheirCalendars_TemperatureSavedAsCsv()
            ' -1 means not started yet. 0 means the day was set and the display asked for. A count
            ' above 0 means the view was read.
            Dim nDMD As Integer = -1, nTEMP As Integer = -1, sRow As String = ""
            Dim sCsv As String = Path.Combine(Loc_Dir, "t.CSV")
            Using cal As New FrmCalenderSelectDMD
                ShowAnswered(cal, Sub(f)
                                      ' First tick on the calendar: set the day and post a click
                                      ' on 表示.
                                      If f Is cal AndAlso nDMD < 0 Then
                                          nDMD = 0
                                          cal.Controls.OfType(Of DateTimePicker)().First().Value = Loc_Day
                                          Click(f, Btn(cal, "表示"))
                                      ElseIf f Is cal Then
                                          f.Close()
                                      ElseIf TypeOf f Is FrmDispDataDMD AndAlso CType(f, FrmDispDataDMD).lstDisp.Items.Count > 0 Then
                                          nDMD = CType(f, FrmDispDataDMD).lstDisp.Items.Count
                                          f.Close()
                                      End If
                                  End Sub)
            End Using
            Assert.Equal(48, nDMD)
            Using cal As New FrmCalenderSelectTEMP
                ShowAnswered(cal, Sub(f)
                                      If f Is cal AndAlso nTEMP < 0 Then
                                          nTEMP = 0
                                          cal.Controls.OfType(Of DateTimePicker)().First().Value = Loc_Day
                                          ' The channel box set to 2, the only channel with
                                          ' temperature data.
                                          cal.Controls.OfType(Of NumericUpDown)().First().Value = 2
                                          Click(f, Btn(cal, "表示"))
                                      ElseIf f Is cal Then
                                          f.Close()
                                      ElseIf TypeOf f Is FrmDispDataTEMP AndAlso nTEMP = 0 AndAlso CType(f, FrmDispDataTEMP).DataGridView1.Rows.Count > 0 Then
                                          nTEMP = CType(f, FrmDispDataTEMP).DataGridView1.Rows.Count
                                          sRow = String.Join(",", CType(f, FrmDispDataTEMP).DataGridView1.Rows(0).Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value))
                                          ' The month box is moved to the next month without
                                          ' reading it. In December the index is 0. The saved name
                                          ' must still follow the day that was read.
                                          CType(f, FrmDispDataTEMP).cmbMM.SelectedIndex = Loc_Day.Month Mod 12   ' the next month, not read
                                          ' The save dialog this opens is answered with sCsv by
                                          ' StartAnswering.
                                          Click(f, CType(f, FrmDispDataTEMP).btnSaveCSV)
                                      ElseIf TypeOf f Is FrmDispDataTEMP AndAlso File.Exists(sCsv) Then
                                          f.Close()
                                      End If
                                  End Sub, sCsv)
            End Using
            ' At least 48, since the grid may hold more rows than the data.
            Assert.True(nTEMP >= 48, nTEMP.ToString)
            Assert.Equal("00:00,22.0,22.5,23.0,23.5", sRow)   ' 時分, +00分 .. +22分
            Dim sLines = File.ReadAllLines(sCsv)
            ' A header line and 48 data rows. sLines(1) is 00:00, so sLines(2) is 00:30.
            Assert.Equal(49, sLines.Length)
            Assert.Contains(Loc_Day.ToString("yyyyMM") & "01CH02", Loc_SaveName)   ' named by the day read
            Assert.Equal("""00:30"",""22.0"",""22.5"",""23.0"",""23.5""", sLines(2))
            ' A completion box followed the save.
            Assert.Contains(Loc_Seen, Function(s) s.Contains("の保存が完了しました。"))
        End Sub

        <Fact>
        Public Sub ChannelGraph_WritesGraphCsvDrawsTheMonthAndSavesJpg()
            Dim sJpg As String = Path.Combine(Loc_Dir, "g.JPG")
            Dim nSeries As Integer = 0
            Using frm As New FrmEcoGraph
                ShowAnswered(frm, Sub(f)
                                      ' Waits until the chart has series, then saves its picture
                                      ' once; once the JPG exists the graph is closed.
                                      If f Is frm AndAlso frm.Chart1.Series.Count > 0 AndAlso nSeries = 0 Then
                                          nSeries = frm.Chart1.Series.Count
                                          Click(f, frm.btnSaveGraphPicture)
                                      ElseIf f Is frm AndAlso File.Exists(sJpg) Then
                                          f.Close()
                                      End If
                                  End Sub, sJpg)
            End Using
            ' Two series, matching the two columns of graph.csv's header.
            Assert.Equal(2, nSeries)
            Dim sCsv = File.ReadAllLines(Path.Combine(Loc_Dir, "graph.csv"), Text.Encoding.GetEncoding("shift_jis"))
            Assert.Equal(",使用,制御", sCsv(0))
            Assert.Equal(31, sCsv.Length)
            Assert.StartsWith("03,", sCsv(1))
            ' A JPEG file begins with the bytes FF D8.
            Assert.Equal({&HFF, &HD8}, File.ReadAllBytes(sJpg).Take(2).Select(Function(b) CInt(b)))
        End Sub

        <Fact>
        Public Sub Analysis_MonthlyMailMode_AnalysesSendsTheListThroughSendMailAndCloses()
            CopyHelpers("SendMail.exe")
            ' In monthly-mail mode the screen analyses, mails and closes by itself; the empty
            ' answer never closes it, so ShowDialog returns only if it does.
            G_IF_MONTHLYMAIL = 1
            Using frm As New FrmAnalyzeEcoData
                ShowAnswered(frm, Sub(f)
                                  End Sub)
                Assert.True(frm.ListBox1.Items.Count > 20)
            End Using
            ' Cleared here as well as in Dispose, so the mail-licence flag is reset before the
            ' assertions can fail.
            G_HaveMailLicense = 0
            Assert.True(Loc_Seen.Count = 0, String.Join(" / ", Loc_Seen))   ' unattended: no box, no command shown
            Dim msg = Assert.Single(Mails(1))
            Assert.Equal("月次メール", msg.Subject)
            Assert.Contains("デマンドファイルのチェック", msg.TextBody)
            Assert.Equal("ANALYZE", Assert.Single(msg.Attachments).ContentDisposition.FileName)
        End Sub

        <Fact>
        Public Sub Analysis_UsageDoubledSinceTheMonthBefore_ShowsAnIncrease()
            ' the month before last month: each channel stopped for half of every day (48 x 900 s)
            Dim tPrev As Date = Loc_Day.AddMonths(-1)
            For d As Integer = 1 To Date.DaysInMonth(tPrev.Year, tPrev.Month)
                For ch As Integer = 1 To 3
                    Dim sEco As New Text.StringBuilder(tPrev.AddDays(d - 1).ToString("yy/MM/dd") & vbCrLf)
                    For s As Integer = 0 To 47
                        sEco.Append($"{d:00}{vbTab}{s \ 2:00}:{(s Mod 2) * 30:00}{vbTab}{100 * ch:0000}{vbTab}{10 * ch:0000}{vbTab}0900{vbTab}0900{vbCrLf}")
                    Next
                    File.WriteAllText(DoMakeVelmeLinFileFullPathECO4Write(tPrev.Year, tPrev.Month, d, ch), sEco.ToString())
                Next
            Next
            G_HaveLicense = 1   ' the analysis is behind the licence check: the test begins behind it
            Dim sItems As String() = {}
            Using frm As New FrmAnalyzeEcoData
                ShowAnswered(frm, Sub(f)
                                      ' The list is taken once G_MSG_ANALY_37 appears in it, then
                                      ' the screen is closed.
                                      If f Is frm AndAlso frm.ListBox1.Items.Contains(G_MSG_ANALY_37) Then
                                          sItems = frm.ListBox1.Items.Cast(Of Object).Select(Function(x) x.ToString()).ToArray()
                                          f.Close()
                                      End If
                                  End Sub)
            End Using
            ' 使用変化(前月比): △ = more than the month before
            Dim iFrom As Integer = Array.IndexOf(sItems, G_MSG_ANALY_31)
            ' The three rows after the G_MSG_ANALY_31 heading, one per channel, each marked △.
            Assert.Equal({"CH01" & vbTab & "△", "CH02" & vbTab & "△", "CH03" & vbTab & "△"}, sItems.Skip(iFrom + 1).Take(3))
        End Sub

        <Fact>
        Public Sub DailyReport_DayFromTheCalendar_PreviewOfItsHalfHours()
            Dim bPreview As Boolean = False, bAsked As Boolean = False
            G_HaveLicense = 1   ' the calendar's day is behind the licence check: the test begins behind it
            Using cal As New FrmCalenderSelectDMRep
                ShowAnswered(cal, Sub(f)
                                      If f Is cal AndAlso Not bAsked Then
                                          bAsked = True
                                          ' The calendar opens on the current month. Stepping back
                                          ' one month brings Loc_Day's month, and the "01" button
                                          ' is that day.
                                          cal.btnFormerMonth.PerformClick()
                                          Click(f, Btn(cal, "01"))
                                      ElseIf f Is cal AndAlso bPreview Then
                                          f.Close()
                                      ElseIf TypeOf f Is PrintPreviewDialog Then
                                          ' A preview with a document shows the report was built.
                                          bPreview = CType(f, PrintPreviewDialog).Document IsNot Nothing
                                          f.Close()
                                      End If
                                  End Sub)
            End Using
            Assert.True(bPreview)
            Assert.Empty(Loc_Seen)
            ' the 48 half hours of day 1 (tenths of kW in the file)
            Assert.Equal(Enumerable.Range(0, 48).Select(Function(s) (1000 + s) / 10).ToArray(), G_IF_DMD1DAY_DMD.Skip(1).Take(48).OrderBy(Function(v) v).ToArray())
            ' 1100/10 = 110.0, the smallest of the second column.
            Assert.Equal(110.0, G_IF_DMD1DAY_YDM.Skip(1).Take(48).Min())
        End Sub

        <Fact>
        Public Sub Monthly_AskedCollectedAndMailed_OnceAcrossRestarts()
            ' ZIPOPE.exe is left out: its month mode waits for a click on its result box
            CopyHelpers("SendMail.exe")
            Dim prcUnit As Process = Nothing
            Dim iPort As Integer = StartUnit(prcUnit)
            Dim sIni = Function(s As String) Path.Combine(Loc_Dir, s)
            File.WriteAllText(sIni("PROTOCOL.INI"), $"[COMSELECT]{vbLf}COM_TCP=1{vbLf}[TCPIP]{vbLf}IPADR=127.0.0.1{vbLf}PORTNO={iPort}{vbLf}[RETRY]{vbLf}RECVTIMEOUT=10{vbLf}")
            File.WriteAllText(sIni("EcoViewer_System.ini"), $"[BASEINF]{vbLf}NUMBER_AC=2{vbLf}AUTOCONNECT=1{vbLf}LASTMONTHAUTOREAD=1{vbLf}MONTHLYMAIL=1{vbLf}")
            ' Both run dates are old, so the month collection and the monthly mail are both due on
            ' start.
            File.WriteAllText(sIni("EVENT.ini"), $"[AUTOUPDATE]{vbLf}LASTMONTHEXECDATE=20170101{vbLf}MONTHLYMAILEXECDATE=20170101{vbLf}")
            ' The month's demand and eco files are deleted, so the collection has to fetch them
            ' from the unit again.
            File.Delete(DoMakeVelmeLinFileFullPathDMD(Loc_Day.Year, Loc_Day.Month))
            For d As Integer = 1 To Date.DaysInMonth(Loc_Day.Year, Loc_Day.Month)
                For ch As Integer = 1 To 3
                    File.Delete(DoMakeVelmeLinFileFullPathECO(Loc_Day.Year, Loc_Day.Month, d, ch))
                Next
            Next
            Dim sToday As String = Today.ToString("yyyyMMdd")
            ' After 150 s any form other than the main window is closed, so a stuck step fails the
            ' test instead of hanging it.
            Dim tLimit As Date = Now.AddSeconds(150)
            Dim tmr As Timer = StartAnswering(Sub(f)
                                                  If Now > tLimit AndAlso Not TypeOf f Is FrmMain Then f.Close()
                                                  ' The question is answered yes once (its Tag stops
                                                  ' repeats) and recorded, so the restart below can
                                                  ' show that it was not asked again.
                                                  If TypeOf f Is FrmConfirm Then
                                                      f.Tag = "yes"
                                                      Loc_Seen.Add("FrmConfirm")
                                                      Click(f, Btn(f, "はい"))
                                                  End If
                                              End Sub)
            Try
                Using fr As New FrmMain
                    fr.Show()
                    ' behind the licence check: the collection option and the mail licence
                    G_LastMonAutoRecvOPTION2 = 1
                    SetMailBehindLicence()
                    ' the unit's live demand may cross an alarm limit: only the monthly mail is wanted here
                    G_OYAKIALARMMAILONOFF = 0 : G_PCALARMMAILONOFF = 0
                    ' Waits up to 120 s for the mail date to reach today, the last step of the
                    ' run. Its result is not asserted; the checks below fail if the run did not
                    ' finish.
                    PumpUntil(Function() File.ReadAllText(sIni("EVENT.ini")).Contains("MONTHLYMAILEXECDATE=" & sToday), 120000)
                    fr.Close()
                End Using
                Assert.Contains("LASTMONTHEXECDATE=" & sToday, File.ReadAllText(sIni("EVENT.ini")))
                ' The fetched demand file again has 48 rows for every day of the month.
                Assert.Equal(Date.DaysInMonth(Loc_Day.Year, Loc_Day.Month) * 48, File.ReadAllLines(DoMakeVelmeLinFileFullPathDMD(Loc_Day.Year, Loc_Day.Month)).Length)
                Dim m = Assert.Single(Mails(1))
                Assert.Equal("月次メール", m.Subject)
                Assert.Contains("エコデータ破損／内容不正ファイルはありません。", m.TextBody)
                For d As Integer = 1 To Date.DaysInMonth(Loc_Day.Year, Loc_Day.Month)
                    ' NUMBER_AC=2, so channel 2 is the last fetched channel; DoEcoCheckDataFile
                    ' returns 0 for each of its days.
                    Assert.Equal(0, DoEcoCheckDataFile(2, DoMakeVelmeLinFileFullPathECO(Loc_Day.Year, Loc_Day.Month, d, 2)))
                Next

                ' a new start reads EVENT.ini back: neither the question nor the mails come again
                Loc_Seen.Clear()
                ' The in-memory dates are set old, so only what the new start reads from EVENT.ini
                ' can keep it from running again.
                G_LastMonthExecYYYYMM = 201701 : G_MonthlyMailExecYYYYMM = 201701
                Using fr As New FrmMain
                    fr.Show()
                    G_LastMonAutoRecvOPTION2 = 1
                    SetMailBehindLicence()
                    ' Pumps messages for 3 s with no exit condition, giving the start time to ask
                    ' or to mail.
                    PumpUntil(Function() False, 3000)
                    fr.Close()
                End Using
                Assert.Empty(Loc_Seen)
                Assert.Empty(Mails(0))
            Finally
                tmr.Stop()
                G_HaveMailLicense = 0
                G_LastMonAutoRecvOPTION2 = 0
                G_OYAKIALARMMAILONOFF = 1 : G_PCALARMMAILONOFF = 1
                If Not prcUnit.HasExited Then prcUnit.Kill()
            End Try
        End Sub

        <Fact>
        Public Sub TemperatureDaysAndHistoryPage_ReadFromTheUnit()
            Dim prcUnit As Process = Nothing
            Dim iPort As Integer = StartUnit(prcUnit)
            File.WriteAllText(Path.Combine(Loc_Dir, "PROTOCOL.INI"), $"[COMSELECT]{vbLf}COM_TCP=1{vbLf}[TCPIP]{vbLf}IPADR=127.0.0.1{vbLf}PORTNO={iPort}{vbLf}[RETRY]{vbLf}RECVTIMEOUT=10{vbLf}")
            File.WriteAllText(Path.Combine(Loc_Dir, "EcoViewer_System.ini"), $"[BASEINF]{vbLf}NUMBER_AC=2{vbLf}AUTOCONNECT=1{vbLf}")
            ' Page 1 of the demand history is saved here; the save dialog is answered with this
            ' path.
            Dim sHist As String = Path.GetFullPath(DoRetPath_DMDRIREKI() & "DMN_Rireki_01.TXT")
            Dim iStep As Integer = 0, iRows As Integer = 0, iRowsShown As Integer = 0
            Try
                Using fr As New FrmMain
                    fr.Show()
                    SetMailBehindLicence()   ' before the start's AUTOCONNECT, which is behind the licence check
                    ' The start-up step must finish before the reading screens open.
                    PumpUntil(Function() Not fr.tmrOneTime.Enabled, 5000)
                    ' 温度データ取得, channel 1, the first two days of last month
                    G_IF_SILENTMODE = C_IF_SILENTMODE_1 : G_IF_ECOREAD_SCREENTYPE = 1 : G_IF_ECOREAD_TYPE = 1
                    G_ONDOKOKI_ExistFlag(1) = 1   ' CH有無 (FrmCHSet): channel 1 has a temperature unit
                    Using ft As New FrmTempRead
                        ShowAnswered(ft, Sub(f)
                                             ' First tick: channel 1 to 1, the first two days of
                                             ' last month, OK posted. The screen is closed once a
                                             ' box has reported the end.
                                             If f Is ft AndAlso iStep = 0 Then
                                                 iStep = 1
                                                 ft.cmbFRCHNO.SelectedIndex = 0 : ft.cmbTOCHNO.SelectedIndex = 0
                                                 ft.DateTimePicker1.Value = Loc_Day : ft.DateTimePicker2.Value = Loc_Day.AddDays(1)
                                                 Click(f, ft.btnOK)
                                             ElseIf f Is ft AndAlso Loc_Seen.Count > 0 Then
                                                 f.Close()
                                             End If
                                         End Sub)
                    End Using
                    ' デマンド履歴: get page 1, show the saved file, clear the page on the unit, get it again
                    G_IF_RIREKIJobNo = GC_IF_RIREKI_JOB1
                    iStep = 0
                    Using fh As New FrmRireki
                        ShowAnswered(fh, Sub(f)
                                             ' The form acts only while it is on top and its get
                                             ' button is enabled, i.e. between exchanges, so each
                                             ' idle tick moves one step.
                                             If f IsNot fh OrElse Not fh.btnGetDMDRireki.Enabled Then Exit Sub
                                             iStep += 1
                                             Select Case iStep
                                                 Case 1 : Click(f, fh.btnGetDMDRireki)
                                                 Case 2
                                                     ' Rows as received from the unit; the grid is then
                                                     ' emptied and refilled from the saved file by
                                                     ' btnDisp.
                                                     iRows = fh.DataGridView1.Rows.Count
                                                     fh.DataGridView1.Rows.Clear()
                                                     Click(f, fh.btnDisp)
                                                 ' After counting the shown rows the page is cleared
                                                 ' on the unit, and step 4 gets it again.
                                                 Case 3 : iRowsShown = fh.DataGridView1.Rows.Count : Click(f, fh.btnClrDMDRireki)
                                                 Case 4 : Click(f, fh.btnGetDMDRireki)
                                                 Case Else : f.Close()
                                             End Select
                                         End Sub, sHist)
                    End Using
                    fr.Close()
                End Using
            Finally
                If Not prcUnit.HasExited Then prcUnit.Kill()
            End Try
            For d As Integer = 1 To 2
                ' Both days were written to channel 1's temperature files, and DoTempCheckDataFile
                ' returns 0 for each.
                Assert.Equal(0, DoTempCheckDataFile(2, DoMakeVelmeLinFileFullPathTEMP(Loc_Day.Year, Loc_Day.Month, d, 1)))
            Next
            Assert.True(iRows > 0, iRows.ToString)
            ' The file shown again has as many rows as the unit sent.
            Assert.Equal(iRows, iRowsShown)
            ' the cleared page comes back empty
            Assert.Equal({"警報履歴はありません。"}, Loc_Seen.Where(Function(x) x.Contains("履歴")))
            ' The empty page leaves an empty history file.
            Assert.Equal("", File.ReadAllText(sHist))
        End Sub

        <Fact>
        Public Sub EcoDirectSlave_DaysOfTheConnectedChannel_ReadWithRM()
            Dim prcUnit As Process = Nothing
            Dim iPort As Integer = StartUnit(prcUnit)
            File.WriteAllText(Path.Combine(Loc_Dir, "PROTOCOL.INI"), $"[COMSELECT]{vbLf}COM_TCP=1{vbLf}[TCPIP]{vbLf}IPADR=127.0.0.1{vbLf}PORTNO={iPort}{vbLf}[RETRY]{vbLf}RECVTIMEOUT=10{vbLf}")
            File.WriteAllText(Path.Combine(Loc_Dir, "EcoViewer_System.ini"), $"[BASEINF]{vbLf}NUMBER_AC=2{vbLf}AUTOCONNECT=1{vbLf}")
            ' One second back, so a file written at the start still counts as newer, while the
            ' constructor's files count as older.
            Dim iStep As Integer = 0, tStart As Date = Now.AddSeconds(-1)
            Try
                Using fr As New FrmMain
                    fr.Show()
                    SetMailBehindLicence()   ' before the start's AUTOCONNECT, which is behind the licence check
                    PumpUntil(Function() Not fr.tmrOneTime.Enabled, 5000)
                    ' Drives the FrmEcoRead the menu opens: on the first tick it sets day 1 as
                    ' both ends and posts OK, and it closes the screen once a box has come.
                    Dim tmr As Timer = StartAnswering(Sub(f)
                                                          If Not TypeOf f Is FrmEcoRead Then Exit Sub
                                                          Dim fe = CType(f, FrmEcoRead)
                                                          If iStep = 0 Then
                                                              iStep = 1
                                                              fe.DateTimePicker1.Value = Loc_Day : fe.DateTimePicker2.Value = Loc_Day
                                                              Click(f, fe.btnOK)
                                                          ElseIf Loc_Seen.Count > 0 Then
                                                              f.Close()
                                                          End If
                                                      End Sub)
                    ' The menu's handler is called directly. tmr is stopped right after, so the
                    ' reading screen has been driven and closed before the call returns.
                    Invoke(fr, "エコデータ取得子機直接ToolStripMenuItem_Click", fr, EventArgs.Empty)
                    tmr.Stop()
                    fr.Close()
                End Using
            Finally
                If Not prcUnit.HasExited Then prcUnit.Kill()
            End Try
            ' the unit's answer to RM names channel 1: only its day is written
            Assert.Contains(Loc_Seen, Function(s) s.Contains("取得数=1"))
            Assert.Equal(0, DoEcoCheckDataFile(2, DoMakeVelmeLinFileFullPathECO(Loc_Day.Year, Loc_Day.Month, 1, 1)))
            Assert.True(File.GetLastWriteTime(DoMakeVelmeLinFileFullPathECO(Loc_Day.Year, Loc_Day.Month, 1, 1)) > tStart)
            ' Channel 2's file for that day still dates from the constructor, so the read wrote
            ' only channel 1's day.
            Assert.True(File.GetLastWriteTime(DoMakeVelmeLinFileFullPathECO(Loc_Day.Year, Loc_Day.Month, 1, 2)) < tStart)
        End Sub

        <Fact>
        Public Sub DailyAutoRead_AtTheSetMinute_ReadsYesterdayOnce()
            Dim prcUnit As Process = Nothing
            Dim iPort As Integer = StartUnit(prcUnit)
            Dim sIni = Function(s As String) Path.Combine(Loc_Dir, s)
            ' The read minute is set 5 s ahead. tYest is the day before tAt's date, the day the
            ' read must fetch.
            Dim tAt As Date = Now.AddSeconds(5), tYest As Date = tAt.Date.AddDays(-1), sAt As String = tAt.ToString("yyyyMMdd")
            File.WriteAllText(sIni("PROTOCOL.INI"), $"[COMSELECT]{vbLf}COM_TCP=1{vbLf}[TCPIP]{vbLf}IPADR=127.0.0.1{vbLf}PORTNO={iPort}{vbLf}[RETRY]{vbLf}RECVTIMEOUT=10{vbLf}")
            File.WriteAllText(sIni("EcoViewer_System.ini"), $"[BASEINF]{vbLf}NUMBER_AC=2{vbLf}AUTOCONNECT=1{vbLf}LASTDAYAUTOREAD=1{vbLf}LASTDAYREADHOUR={tAt.Hour}{vbLf}LASTDAYREADMINUTE={tAt.Minute}{vbLf}")
            ' Only the daily run date is old. The month and mail dates are already today's, so
            ' those runs stay idle.
            File.WriteAllText(sIni("EVENT.ini"), $"[AUTOUPDATE]{vbLf}LASTDAYEXECDATE=20170101{vbLf}LASTMONTHEXECDATE={sAt}{vbLf}MONTHLYMAILEXECDATE={sAt}{vbLf}")
            For ch As Integer = 1 To 3
                File.Delete(DoMakeVelmeLinFileFullPathECO(tYest.Year, tYest.Month, tYest.Day, ch))
            Next
            Dim iForms As Integer = 0
            Dim tmr As Timer = StartAnswering(Sub(f)
                                                  ' what is left open past its minute is recorded and closed
                                                  If Now > tAt.AddSeconds(50) AndAlso Not TypeOf f Is FrmMain Then Loc_Seen.Add("LEFT " & f.GetType().Name) : f.Close()
                                                  ' Each demand-read or eco-read screen is counted
                                                  ' once, since its Tag is set at the first sight.
                                                  If TypeOf f Is FrmDemandRead OrElse TypeOf f Is FrmEcoRead Then f.Tag = "seen" : iForms += 1
                                              End Sub)
            Try
                Using fr As New FrmMain
                    fr.Show()
                    SetMailBehindLicence()
                    G_LastDayAutoRecvOPTION1 = 1   ' the daily read's option, behind the licence check too
                    G_OYAKIALARMMAILONOFF = 0 : G_PCALARMMAILONOFF = 0
                    ' Waits until channel 2's file exists and no eco-read screen is left. The 2 s
                    ' pump that follows gives a second run room to show.
                    PumpUntil(Function() File.Exists(DoMakeVelmeLinFileFullPathECO(tYest.Year, tYest.Month, tYest.Day, 2)) AndAlso Not Application.OpenForms.OfType(Of FrmEcoRead).Any(), 40000)
                    PumpUntil(Function() False, 2000)
                    fr.Close()
                End Using
            Finally
                tmr.Stop()
                G_OYAKIALARMMAILONOFF = 1 : G_PCALARMMAILONOFF = 1 : G_LastDayAutoRecvOPTION1 = 0
                If Not prcUnit.HasExited Then prcUnit.Kill()
            End Try
            Assert.DoesNotContain(Loc_Seen, Function(s) s.StartsWith("LEFT "))
            ' Two reading screens in all, which the test takes as a single run at the set minute.
            Assert.Equal(2, iForms)
            Assert.Contains("LASTDAYEXECDATE=" & sAt, File.ReadAllText(sIni("EVENT.ini")))
            ' NUMBER_AC=2, so channels 1 and 2 are fetched for yesterday and pass
            ' DoEcoCheckDataFile.
            For ch As Integer = 1 To 2
                Assert.Equal(0, DoEcoCheckDataFile(2, DoMakeVelmeLinFileFullPathECO(tYest.Year, tYest.Month, tYest.Day, ch)))
            Next
        End Sub
    End Class
End Namespace
