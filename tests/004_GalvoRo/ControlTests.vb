Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports GalvoRo
Imports Tests.Common

Namespace GalvoRoControlTests
    ''' <summary>
    ''' 004's control and master-unit screens against the master-unit stand-in (stubs/device), through
    ''' the main window's link, in the scratch program folder of 004's start-up tests.
    ''' </summary>
    Public Class ControlTests
        Implements IDisposable

        ''' <summary>
        ''' Scratch program folder returned by Setup; Connect writes the settings files here, and
        ''' FrmMain reads them on start.
        ''' </summary>
        Private Loc_Dir As String
        Private Loc_Unit As Process
        Private Loc_Main As FrmMain
        ''' <summary>
        ''' Titles of the message boxes that Loc_Answer closed. Tests assert it empty, or equal to
        ''' the screen's own title once per expected box, to show which refusals were raised.
        ''' </summary>
        Private ReadOnly Loc_Msgs As New List(Of String)
        ''' <summary>
        ''' A Windows Forms timer ticks on the UI thread only while messages are pumped, by
        ''' PumpUntil or by a box's own modal loop. A box shown from a click is therefore closed
        ''' from inside its own loop, and the click returns.
        ''' </summary>
        Private ReadOnly Loc_Answer As New Timer With {.Interval = 150}

        Public Sub New()
            ' xUnit builds a new instance for every test, so each test gets its own folder from
            ' Setup and its own answer timer.
            Loc_Dir = GalvoRoTests.GalvoRoTests.Setup()
            ' message boxes are noted (their titles) and closed
            AddHandler Loc_Answer.Tick, Sub()
                                            ' The forms are copied to a list first, because Close
                                            ' removes a form from OpenForms while the loop walks
                                            ' it.
                                            For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                                ' The box is matched by its type name. Only a box
                                                ' that is already visible is noted, so its title is
                                                ' taken once it is set.
                                                If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                                                    Loc_Msgs.Add(f.Text)
                                                    f.Close()
                                                End If
                                            Next
                                        End Sub
            ' Started here rather than in Connect, so boxes raised while the main window starts
            ' are also closed and noted.
            Loc_Answer.Start()
        End Sub

        ''' <summary>The stand-in on a free port, the settings pointing at it, and the main window, connected.</summary>
        Private Sub Connect(Optional iPort As Integer = 0)
            If iPort = 0 Then
                iPort = StartUnit(Loc_Unit)
            End If
            ' Both files are written before FrmMain is made, because its start-up reads them.
            File.WriteAllText(Path.Combine(Loc_Dir, "EcoViewer_System.ini"), "[BASEINF]" & vbCrLf & "NUMBER_AC=10" & vbCrLf)
            ' TCP is selected, aimed at the loopback address and the chosen port, with a receive
            ' timeout of 10.
            File.WriteAllText(Path.Combine(Loc_Dir, "PROTOCOL.INI"), "[COMSELECT]" & vbCrLf & "COM_TCP=1" & vbCrLf & "[TCPIP]" & vbCrLf & "IPADR=127.0.0.1" & vbCrLf &
                              "PORTNO=" & iPort & vbCrLf & "[RETRY]" & vbCrLf & "RECVTIMEOUT=10" & vbCrLf)
            Loc_Main = New FrmMain
            Loc_Main.Show()
            ' Waits up to 5 s for the main window's one-time start-up timer to stop, so the
            ' licence flag and the open click come after that step. The result is not checked.
            PumpUntil(Function() Not Loc_Main.tmrOneTime.Enabled, 5000)
            ' the trial refuses these writes once it has ended: the tests begin behind the licence check
            G_HaveLicense = 1
            ' The link is opened with the button, as a user would. The assertion stops the test
            ' here if the port could not be opened, before any screen exchange.
            Loc_Main.BtnRSOpen.PerformClick()
            Assert.Equal(1, G_TCPOpenFlag)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' The timer is stopped first, so it no longer closes forms while the main window and
            ' the unit go down.
            Loc_Answer.Stop()
            ' Loc_Main stays Nothing in tests that never call Connect, such as the settings round
            ' trip.
            If Loc_Main IsNot Nothing Then Loc_Main.Close()
            If Loc_Unit IsNot Nothing AndAlso Not Loc_Unit.HasExited Then Loc_Unit.Kill()
            ' These globals outlive the test instance inside the test process, so the licence flag
            ' is put back for the next test.
            G_HaveLicense = 0
            ' the defaults the next start reads its settings with
            G_KOKISUU00 = 10 : G_CHUUIKW = 0 : G_KEIKAIKW = 0 : G_GENKAIKW = 0
        End Sub

        ''' <summary>Presses a button of a screen and waits until its exchange with the unit is over.</summary>
        Private Shared Function Exchange(btn As Button, tmr As Timer) As Boolean
            ' The click starts the screen's exchange. The screen's wait timer runs while a reply
            ' is awaited.
            btn.PerformClick()
            ' True only once the screen's wait timer has stopped and the command queue holds
            ' nothing, within 30 s; false on timeout. Callers assert the result, so a hung
            ' exchange fails the test rather than blocking it.
            Return PumpUntil(Function() Not tmr.Enabled AndAlso DoRetQueueCntVelmeLinCMDREQ() = 0, 30000)
        End Function

        <Fact>
        Public Sub Settings_SavedAndReadBack_DefaultsWhenAbsent()
            ' The save and read routines work under G_MyPath, so they are aimed at the scratch
            ' folder before the first read.
            G_MyPath = Loc_Dir
            ' No settings file exists yet, so these reads fall back to defaults; channel 7 serves
            ' as the sample.
            DoReadKOKIExistFlag()
            DoReadONDOKOKIExistFlag()
            DoReadKOKISet()
            DoReadKISETUBETUONDO()
            DoReadYOUBIControlExeSet()
            DoReadYOUBIControlDataSet()
            ' Defaults for channel 7: the KOKI flag is 1 and the ONDOKOKI flag is 0.
            Assert.Equal({1, 0}, {G_KOKI_ExistFlag(7), G_ONDOKOKI_ExistFlag(7)})
            Assert.Equal({GC_KOKISet_DEFAULT, GC_KISETUBETUONDO_DEFAULT, "0000000", StrDup(48, "0"c)}, {G_KOKISet(7), G_KISETUBETUONDO(7), G_YOUBICTLEXE(7), G_YOUBICTLDATA(7)})

            ' Only the first 4 characters of the default are replaced, so the string keeps the
            ' default's length and layout.
            G_KOKI_ExistFlag(7) = 0 : G_ONDOKOKI_ExistFlag(7) = 1 : G_KOKISet(7) = "1234" & GC_KOKISet_DEFAULT.Substring(4)
            ' "+250-180" replaces the first two 4-character fields of the default, and the rest
            ' stays as it was.
            G_KISETUBETUONDO(7) = "+250-180" & GC_KISETUBETUONDO_DEFAULT.Substring(8) : G_YOUBICTLEXE(7) = "0111110" : G_YOUBICTLDATA(7) = StrDup(48, "9"c)
            G_OYAKINumKOKI = 12 : G_FUNSHAKOKI = 3 : G_PCT_PT = 66 : G_PCT_CLOCKMODE = 1 : G_NumKOKI = 17
            G_CHUUIKW = 350.5 : G_KEIKAIKW = 400 : G_GENKAIKW = 450 : G_KEIHOUENDMM = 7
            DoSaveKOKIExistFlag() : DoSaveONDOKOKIExistFlag() : DoSaveKOKISet() : DoSaveKISETUBETUONDO()
            DoSaveYOUBIControlExeSet() : DoSaveYOUBIControlDataSet() : DoSaveNumKOKIinOYAKI() : DoSaveOYAKIPULSECONST()
            DoSaveNumKOKI() : DoSaveAlarmOptionInf()
            ' Every global is overwritten with a value that was not saved (5, empty, 0). The later
            ' reads can only pass if they take the values back from the files.
            G_KOKI_ExistFlag(7) = 5 : G_ONDOKOKI_ExistFlag(7) = 5 : G_KOKISet(7) = "" : G_KISETUBETUONDO(7) = "" : G_YOUBICTLEXE(7) = "" : G_YOUBICTLDATA(7) = ""
            G_OYAKINumKOKI = 0 : G_FUNSHAKOKI = 0 : G_PCT_PT = 0 : G_PCT_CLOCKMODE = 0 : G_NumKOKI = 0
            G_CHUUIKW = 0 : G_KEIKAIKW = 0 : G_GENKAIKW = 0 : G_KEIHOUENDMM = 0

            DoReadKOKIExistFlag() : DoReadONDOKOKIExistFlag() : DoReadKOKISet() : DoReadKISETUBETUONDO()
            DoReadYOUBIControlExeSet() : DoReadYOUBIControlDataSet() : DoReadNumKOKIinOYAKI() : DoReadOYAKIPULSECONST()
            ' The alarm values come back through DoInitALARMOPTIONDefault. The assertion below
            ' needs them restored from the saved file, not left at the zeros set above.
            DoReadNumKOKI() : DoInitALARMOPTIONDefault()
            Assert.Equal({0, 1}, {G_KOKI_ExistFlag(7), G_ONDOKOKI_ExistFlag(7)})
            Assert.Equal({"1234" & GC_KOKISet_DEFAULT.Substring(4), "+250-180" & GC_KISETUBETUONDO_DEFAULT.Substring(8), "0111110", StrDup(48, "9"c)},
                         {G_KOKISet(7), G_KISETUBETUONDO(7), G_YOUBICTLEXE(7), G_YOUBICTLDATA(7)})
            Assert.Equal({12, 3, 66, 1, 17}, {G_OYAKINumKOKI, G_FUNSHAKOKI, G_PCT_PT, G_PCT_CLOCKMODE, G_NumKOKI})
            ' 350.5 checks that the fractional part survives the save and the read.
            Assert.Equal({350.5, 400, 450, 7}, {G_CHUUIKW, G_KEIKAIKW, G_GENKAIKW, G_KEIHOUENDMM})
        End Sub

        <Fact>
        Public Sub AirConOnOff_Sequence_Alarm_AlarmRate_ReadChangeWriteReadBack()
            Connect()
            Using f As New FrmKUUCHOUKIONOF
                f.Show()
                Assert.True(Exchange(f.btnGetNewVal, f.tmrWaitTimeOut))
                Assert.Equal({"11111111", "11111111"}, {G_KUUCHOUKICTL(1), G_KUUCHOUKICTL(2)})
                Assert.Equal("ON", f.btn01.Text)
                ' Toggles channel 1 on the screen only; nothing is sent until btnOK.
                f.btn01.PerformClick()
                Assert.True(Exchange(f.btnOK, f.tmrWaitTimeOut))
                ' The global is emptied so the next read can only pass if the unit sent back the
                ' written page.
                G_KUUCHOUKICTL(1) = ""
                Assert.True(Exchange(f.btnGetNewVal, f.tmrWaitTimeOut))
                ' Only the first character of page 1 flips to 0; page 2 stays as the unit had it.
                Assert.Equal({"01111111", "11111111"}, {G_KUUCHOUKICTL(1), G_KUUCHOUKICTL(2)})
                Assert.Equal("OFF", f.btn01.Text)
                ' The write is also kept on disk, in CONTROL.INI under the PAGE01 key.
                Assert.Contains("PAGE01=01111111", File.ReadAllText(Path.Combine(Loc_Dir, "CONTROL.INI")))
            End Using
            Using f As New FrmJUNJOCONTROL
                f.Show()
                Assert.True(Exchange(f.btnGetNewVal, f.tmrWaitTimeOut))
                ' btn09 sets the ninth position of page 1; the expected page is 8 zeros, then 1,
                ' then 39 zeros (48 characters).
                f.btn09.PerformClick()
                Assert.True(Exchange(f.btnOK, f.tmrWaitTimeOut))
                ' Both pages are cleared, so page 2's 48 zeros must come from the unit too.
                G_JUNJOCTL(1) = "" : G_JUNJOCTL(2) = ""
                Assert.True(Exchange(f.btnGetNewVal, f.tmrWaitTimeOut))
                Assert.Equal({StrDup(8, "0"c) & "1" & StrDup(39, "0"c), StrDup(48, "0"c)}, {G_JUNJOCTL(1), G_JUNJOCTL(2)})
            End Using
            Using f As New FrmKEIHOUCTLOnOF
                f.Show()
                Assert.True(Exchange(f.btnGetNewVal, f.tmrWaitTimeOut))
                ' btn24 sets the 24th character, as the expected 23 zeros followed by 1 show.
                f.btn24.PerformClick()
                Assert.True(Exchange(f.btnOK, f.tmrWaitTimeOut))
                G_KEIHOUCTL(1) = ""
                Assert.True(Exchange(f.btnGetNewVal, f.tmrWaitTimeOut))
                Assert.Equal(StrDup(23, "0"c) & "1", G_KEIHOUCTL(1))
            End Using
            Using f As New FrmKEIHOUControlPercent
                f.Show()
                ' The screen's one-time timer fills it on start and is awaited before the read;
                ' the 3 s limit is not asserted.
                PumpUntil(Function() Not f.tmrOneTime.Enabled, 3000)
                Assert.True(Exchange(f.btnGetNewVal, f.tmrWaitTimeOut))
                ' Index 1 is the second page. btnAllCONT then fills that page only, giving 64
                ' nines while page 1 stays 64 zeros.
                f.cmbPAGENO.SelectedIndex = 1
                f.btnAllCONT.PerformClick()
                Assert.True(Exchange(f.btnOK, f.tmrWaitTimeOut))
                G_KEIHOUCTLPERCENT(2) = ""
                Assert.True(Exchange(f.btnGetNewVal, f.tmrWaitTimeOut))
                Assert.Equal({StrDup(64, "0"c), StrDup(64, "9"c)}, {G_KEIHOUCTLPERCENT(1), G_KEIHOUCTLPERCENT(2)})
            End Using
            ' No message box came up during any of the four screens.
            Assert.Empty(Loc_Msgs)
        End Sub

        <Fact>
        Public Sub SeasonalControl_Seasons_TimeBands_TemperatureRanges_ReadChangeWriteReadBack()
            Connect()
            ' seasonal control: read, the simple form sets every channel to 10 %, the full form writes
            Using f As New FrmKISETUBETUControl
                f.Show()
                ' The first read of the full seasonal screen gives channel index 10 as 64 zeros.
                PumpUntil(Function() Not f.tmrOneTime.Enabled, 3000)
                Assert.True(Exchange(f.btnGetNewVal, f.tmrWaitTimeOut))
                Assert.Equal(StrDup(64, "0"c), G_KISETUBETUCTL(10))
            End Using
            Using f As New FrmKISETUBETUControlSimple
                f.Show()
                PumpUntil(Function() Not f.tmrOneTime.Enabled, 3000)
                ' The simple screen's OK sends nothing itself; it only prepares the values and
                ' sets G_IF_SimpleRegScreenRet, which is checked next.
                f.btnOK.PerformClick()
            End Using
            Assert.Equal(1, G_IF_SimpleRegScreenRet)
            ' The flag is set before the full screen is made; its OK then writes, and the
            ' read-back of 32 times "10" shows which values were sent.
            G_IF_SimpleRegScreen = 1
            Using f As New FrmKISETUBETUControl
                f.Show()
                PumpUntil(Function() Not f.tmrOneTime.Enabled, 3000)
                Assert.True(Exchange(f.btnOK, f.tmrWaitTimeOut))
                G_KISETUBETUCTL(10) = ""
                Assert.True(Exchange(f.btnGetNewVal, f.tmrWaitTimeOut))
                ' The expected string is 32 channels of "10", 64 characters in all.
                Assert.Equal(String.Concat(Enumerable.Repeat("10", 32)), G_KISETUBETUCTL(10))
            End Using
            ' seasons: the last season of CH01 ends on 12/30
            Using f As New FrmKISETUTAISet
                f.Show()
                PumpUntil(Function() Not f.tmrOneTime.Enabled, 3000)
                ' tmrWaitTImeOut is this screen's wait timer, spelled as the form declares it.
                Assert.True(Exchange(f.btnGetNewVal, f.tmrWaitTImeOut))
                ' The 32-character season string is eight MMDD values, a start and an end for each
                ' season: 0101-0331, 0401-0630, 0701-0930, 1001-1230. Index 30 of the fourth-end
                ' box gives the last group, 1230.
                f.cmb4EDD.SelectedIndex = 30
                Assert.True(Exchange(f.btnOK, f.tmrWaitTImeOut))
                G_KISETUTAI(1) = ""
                Assert.True(Exchange(f.btnGetNewVal, f.tmrWaitTImeOut))
                Assert.Equal("01010331040106300701093010011230", G_KISETUTAI(1))
            End Using
            ' time bands: the simple form sets them, the full form writes; then band 1 of CH01 from 08:00
            Dim sSimple As String
            Using f As New FrmKISETUBETUTimeSetSimple
                f.Show()
                PumpUntil(Function() Not f.tmrOneTime.Enabled, 3000)
                f.btnOK.PerformClick()
                ' The simple screen's bands for CH02 are kept before the full screen writes, to
                ' compare after the read-back.
                sSimple = G_KISETUJIKANTAI(2)
            End Using
            G_IF_SimpleRegScreen = 1
            Using f As New FrmKISETUBETUTimeSet
                f.Show()
                PumpUntil(Function() Not f.tmrOneTime.Enabled, 3000)
                ' Index 8 of the start-hour box gives "08", which the read-back shows as the first
                ' 4 characters "0800" of CH01's bands.
                f.cmb11STHH.SelectedIndex = 8
                Assert.True(Exchange(f.btnOK, f.tmrWaitTimeOut))
                G_KISETUJIKANTAI(1) = "" : G_KISETUJIKANTAI(2) = ""
                Assert.True(Exchange(f.btnGetNewVal, f.tmrWaitTimeOut))
                ' CH02 was not edited, so after the round trip it still holds what the simple
                ' screen set.
                Assert.Equal(sSimple, G_KISETUJIKANTAI(2))
                Assert.Equal("0800", G_KISETUJIKANTAI(1).Substring(0, 4))
            End Using
            ' temperature ranges of CH02
            Using f As New FrmKISETUBETUONDOHANI
                f.Show()
                PumpUntil(Function() Not f.tmrOneTime.Enabled, 3000)
                ' The channel is chosen before the read, so the read and the write both apply to
                ' CH02.
                f.cmbCHNO.SelectedIndex = 1
                Assert.True(Exchange(f.btnGetNewVal, f.tmrWaitTimeOut))
                ' "+25.0" is stored as "+250", without the decimal point. The other seven
                ' untouched fields come back as "-000", eight 4-character fields in all.
                f.txtKISETU1HI.Text = "+25.0"
                Assert.True(Exchange(f.btnOK, f.tmrWaitTimeOut))
                G_KISETUBETUONDO(2) = ""
                Assert.True(Exchange(f.btnGetNewVal, f.tmrWaitTimeOut))
                Assert.Equal("+250" & String.Concat(Enumerable.Repeat("-000", 7)), G_KISETUBETUONDO(2))
            End Using
            Assert.Empty(Loc_Msgs)
        End Sub

        ''' <summary>The simple seasonal screens set the ticked channels only: CH02, unticked, keeps its settings.</summary>
        <Fact>
        Public Sub SimpleSeasonalScreens_UntickedChannel_KeepsItsSettings()
            Connect()
            ' A sentinel of 64 fives, which the simple screens do not produce, so any write to
            ' CH02 would show.
            G_KISETUBETUCTL(2) = StrDup(64, "5"c)
            Dim sBands As String = Nothing
            Using f As New FrmKISETUBETUControlSimple
                f.Show()
                PumpUntil(Function() Not f.tmrOneTime.Enabled, 3000)
                ' Item 1 is CH02. Only it is unticked, and CH01 still receives the 32 times "10"
                ' that is checked below.
                f.CheckedListBox1.SetItemChecked(1, False)
                f.btnOK.PerformClick()
            End Using
            Using f As New FrmKISETUBETUTimeSetSimple
                f.Show()
                PumpUntil(Function() Not f.tmrOneTime.Enabled, 3000)
                ' Taken after the screen has loaded and before OK, so it is CH02's bands as read
                ' from the settings file.
                sBands = G_KISETUJIKANTAI(2)   ' as read from the settings file
                f.CheckedListBox1.SetItemChecked(1, False)
                f.btnOK.PerformClick()
            End Using
            ' Neither simple screen talks to the unit, so the globals are checked directly without
            ' any exchange.
            Assert.Equal(String.Concat(Enumerable.Repeat("10", 32)), G_KISETUBETUCTL(1))
            Assert.Equal({StrDup(64, "5"c), sBands}, {G_KISETUBETUCTL(2), G_KISETUJIKANTAI(2)})
            Assert.Empty(Loc_Msgs)
        End Sub

        <Fact>
        Public Sub WeekdayRunAndData_AlarmConditions_ReadChangeWriteReadBack()
            Connect()
            ' weekday control run: Monday of CH01
            Using f As New FrmYOUBICTLEXESET
                f.Show()
                Assert.True(Exchange(f.btnGETDATA, f.tmrWaitTimeOut))
                Assert.Equal("0000000", G_YOUBICTLEXE(1))
                ' The selection is cleared first, so btnEXE acts on that one cell only: row 1 of
                ' column 0, which becomes the second character of "0100000".
                f.DataGridView1.ClearSelection()
                f.DataGridView1.Rows(1).Cells(0).Selected = True
                f.btnEXE.PerformClick()
                Assert.True(Exchange(f.btnOK, f.tmrWaitTimeOut))
                G_YOUBICTLEXE(1) = ""
                Assert.True(Exchange(f.btnGETDATA, f.tmrWaitTimeOut))
                Assert.Equal("0100000", G_YOUBICTLEXE(1))
            End Using
            ' weekday control data: first cell of page 1 to 10 %
            Using f As New FrmYOUBICTLSET
                f.Show()
                Assert.True(Exchange(f.btnGETDATA, f.tmrWaitTimeOut))
                ' DoConvVal2CNDSP2 gives 10 in the form the grid shows. It comes back as "10" in
                ' the first two of the 48 characters.
                f.DataGridView1.Rows(0).Cells(0).Value = DoConvVal2CNDSP2(10)
                Assert.True(Exchange(f.btnOK, f.tmrWaitTimeOut))
                G_YOUBICTLDATA(1) = ""
                Assert.True(Exchange(f.btnGETDATA, f.tmrWaitTimeOut))
                Assert.Equal("10" & StrDup(46, "0"c), G_YOUBICTLDATA(1))
            End Using
            ' alarm conditions: an empty field is refused with its box and nothing is written; the limit
            ' from 450 to 480 kW; the write closes the form
            Using f As New FrmAlarmOptionSet
                f.Show()
                Assert.True(Exchange(f.btnGetNewVal, f.tmrWaitTimeOut))
                Assert.Equal("450", f.txtGENKAIKW.Text)
                ' With the field empty, OK must refuse. One box with the screen's title comes up,
                ' OK stays enabled, and G_CHUUIKW keeps the 350 that was read.
                f.txtCHUUIKW.Text = ""
                f.btnOK.PerformClick()
                Assert.Equal({f.Text}, Loc_Msgs)
                Assert.True(f.btnOK.Enabled AndAlso G_CHUUIKW = 350)
                ' The refusal's box is cleared so the final empty check covers only the valid
                ' write.
                Loc_Msgs.Clear()
                f.txtCHUUIKW.Text = "350"
                f.txtGENKAIKW.Text = "480"
                f.btnOK.PerformClick()
                ' A successful write closes the screen; the wait allows up to 15 s.
                Assert.True(PumpUntil(Function() Not f.Visible, 15000))
            End Using
            ' Cleared so the second screen's read has to bring 480 back from the unit.
            G_GENKAIKW = 0
            Using f As New FrmAlarmOptionSet
                f.Show()
                Assert.True(Exchange(f.btnGetNewVal, f.tmrWaitTimeOut))
                Assert.Equal({350, 400, 480}, {G_CHUUIKW, G_KEIKAIKW, G_GENKAIKW})
                Assert.Equal("480", f.txtGENKAIKW.Text)
            End Using
            ' The write is also saved in ALARMOPTION.INI, written with one decimal place.
            Assert.Contains("GENKAIKW=480.0", File.ReadAllText(Path.Combine(Loc_Dir, "ALARMOPTION.INI")))
            Assert.Empty(Loc_Msgs)
        End Sub

        ''' <summary>
        ''' 警報条件 opened from the menu right after a status record, while the reply to the next status
        ''' page waits to be read: the screen asks the unit and shows its limits.
        ''' </summary>
        <Fact>
        Public Sub AlarmConditions_OpenedWhileTheStatusPollRuns_ShowTheUnitsLimits()
            Connect()
            ' Zeroed so the values shown must come from the unit, not from memory.
            G_CHUUIKW = 0 : G_KEIKAIKW = 0 : G_GENKAIKW = 0
            ' in the screen: 現在値取得, then what it shows once its wait is over
            Dim bAsked As Boolean = False
            Dim sShown As String = Nothing
            ' The screen opens from a posted menu click, so it is driven from this timer. The
            ' first tick asks for the values; a later tick, once the wait timer is off, reads the
            ' three boxes and closes the screen.
            Dim tmr As New Timer With {.Interval = 100}
            AddHandler tmr.Tick, Sub()
                                     For Each f In Application.OpenForms.OfType(Of FrmAlarmOptionSet)().ToList()
                                         If Not bAsked Then
                                             bAsked = True
                                             f.btnGetNewVal.PerformClick()
                                         ElseIf Not f.tmrWaitTimeOut.Enabled Then
                                             sShown = String.Join("/", f.txtCHUUIKW.Text, f.txtKEIKAIKW.Text, f.txtGENKAIKW.Text)
                                             f.Close()
                                         End If
                                     Next
                                 End Sub
            Dim n As Integer = G_DMWatchRecvCnt
            ' Waits for a new status record whose next reply is already pending but not read yet.
            ' This is the state the menu must be opened in.
            Assert.True(PumpUntil(Function() G_DMWatchRecvCnt > n AndAlso G_ProtocolResult.DoIsVelmeLinReplyPending(), 8000))
            ' Blocking the UI thread keeps that pending reply unread when the posted click runs.
            Threading.Thread.Sleep(300)   ' that reply is not read yet when the menu is clicked
            tmr.Start()
            ' BeginInvoke posts the click, so it runs from the message loop that PumpUntil keeps
            ' going, and the screen's timer then gets ticks.
            Loc_Main.BeginInvoke(Sub() Loc_Main.警報条件設定ToolStripMenuItem.PerformClick())
            Assert.True(PumpUntil(Function() sShown IsNot Nothing, 15000))
            tmr.Stop()
            Assert.Equal("350/400/450", sShown)
        End Sub

        ''' <summary>
        ''' 警報条件 with a unit whose reply to the read comes two seconds after it, inside the receive
        ''' window: the screen waits for it and shows the unit's limits.
        ''' </summary>
        <Fact>
        Public Sub AlarmConditions_AReplyAfterTheFirstSecond_IsWaitedFor()
            Dim iUnit = StartUnit(Loc_Unit)
            ' Port 0 lets the system pick a free port; Connect is given it below.
            Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
            l.Start()
            Dim enc = Text.Encoding.GetEncoding(28591)
            Dim t As New Threading.Thread(Sub()
                                              Try
                                                  Dim app = l.AcceptTcpClient().GetStream()
                                                  Dim unit = New Net.Sockets.TcpClient("127.0.0.1", iUnit).GetStream()
                                                  Dim t2 As New Threading.Thread(Sub()
                                                                                     Try
                                                                                         unit.CopyTo(app)
                                                                                     Catch ex As Exception
                                                                                     End Try
                                                                                 End Sub) With {.IsBackground = True}
                                                  t2.Start()
                                                  Dim sFrame As String = ""
                                                  Do
                                                      Dim b As Integer = app.ReadByte()
                                                      If b < 0 Then Exit Do
                                                      sFrame &= ChrW(b)
                                                      ' Byte 3 ends a frame. A frame containing "MPR" is
                                                      ' held 2 s before it is forwarded, so its reply
                                                      ' reaches the program about two seconds late.
                                                      If b = 3 Then
                                                          If sFrame.Contains("MPR") Then Threading.Thread.Sleep(2000)
                                                          ' sFrame.Length is used as the byte count, so this
                                                          ' relies on enc turning each character built by ChrW
                                                          ' back into one byte.
                                                          unit.Write(enc.GetBytes(sFrame), 0, sFrame.Length)
                                                          sFrame = ""
                                                      End If
                                                  Loop
                                              Catch ex As Exception
                                              End Try
                                          End Sub) With {.IsBackground = True}
            t.Start()
            Connect(CType(l.LocalEndpoint, Net.IPEndPoint).Port)
            ' The receive window is a shared global. It is widened to 50 here and restored in
            ' Finally, so later tests see the old value.
            Dim iWindow = G_Recv_EcoDataTimeOut_Cnt
            G_Recv_EcoDataTimeOut_Cnt = 50
            Try
                G_CHUUIKW = 0 : G_KEIKAIKW = 0 : G_GENKAIKW = 0
                Using f As New FrmAlarmOptionSet
                    f.Show()
                    Assert.True(Exchange(f.btnGetNewVal, f.tmrWaitTimeOut))
                    ' The late reply was waited for, not dropped: all three limits are shown.
                    Assert.Equal("350/400/450", String.Join("/", f.txtCHUUIKW.Text, f.txtKEIKAIKW.Text, f.txtGENKAIKW.Text))
                End Using
            Finally
                G_Recv_EcoDataTimeOut_Cnt = iWindow
                l.Stop()
            End Try
        End Sub

        <Fact>
        Public Sub MasterUnit_Clock_SlaveCounts_PulseConstants_SlaveSettings_Reset_LogClear()
            Connect()
            ' clock: the unit runs 5 hours behind until 登録 sets it to this PC's time
            DoSetQueueVelmeLinCMDREQ_CheckMax("JGOY" & Now.AddHours(-5).ToString("yyMMddHHmmss"))
            ' MinValue stands for no status date yet, so the comparisons below fail until a status
            ' record has arrived.
            Dim unitClock = Function() If(G_DMWatch.strYYYYMMDD = "", Date.MinValue, Date.ParseExact(G_DMWatch.strYYYYMMDD & G_DMWatch.strHHMMSS, "yyyyMMddHHmmss", Nothing))
            ' Waits until the unit reports a clock within a minute of five hours ago.
            Assert.True(PumpUntil(Function() Math.Abs((unitClock() - Now.AddHours(-5)).TotalMinutes) < 1, 15000))
            Using f As New FrmTimeSet
                f.Show()
                ' The OK sends this PC's time; the next wait watches for the status clock to reach
                ' it.
                f.btnOK.PerformClick()
            End Using
            Assert.True(PumpUntil(Function() Math.Abs((unitClock() - Now).TotalMinutes) < 1, 15000))
            ' slave counts: temperature units 0 -> 3
            Using f As New FrmOYAKINOKOKISet
                f.Show()
                Assert.True(Exchange(f.btnGetNewVal, f.tmrWaitTimeOut))
                Assert.Equal({10, 0}, {G_OYAKINumKOKI, G_ONDOTUKIKOKI})
                f.txtONDOTUKIKOKI.Text = "3"
                f.btnOK.PerformClick()
                ' A successful write closes the screen, which is what this waits for.
                Assert.True(PumpUntil(Function() Not f.Visible, 15000))
            End Using
            ' pulse constants: cycle time 30 -> 60
            Using f As New FrmPULSECONST
                f.Show()
                Assert.True(Exchange(f.btnGetNewVal, f.tmrWaitTimeOut))
                Assert.Equal("30", f.txtCYCLETIME.Text)
                f.txtCYCLETIME.Text = "60"
                f.btnOK.PerformClick()
                Assert.True(PumpUntil(Function() Not f.Visible, 15000))
            End Using
            ' slave settings: defrost start of CH01 -> 25
            Using f As New frmKOKISet
                f.Show()
                PumpUntil(Function() Not f.tmrOneTime.Enabled, 3000)
                Assert.True(Exchange(f.btnGetNewVal, f.tmrWaitTimeOut))
                ' CH01 starts with the default slave settings.
                Assert.Equal(GC_KOKISet_DEFAULT, G_KOKISet(1))
                f.txt04.Text = "25"
                ' btn04 writes this one field only. The read-back holds it zero-padded in
                ' characters 12-15, so "25" becomes "0025".
                Assert.True(Exchange(f.btn04, f.tmrWaitTimeOut))
                G_KOKISet(1) = ""
                Assert.True(Exchange(f.btnGetNewVal, f.tmrWaitTimeOut))
                Assert.Equal("0025", G_KOKISet(1).Substring(12, 4))
            End Using
            ' Both globals are zeroed and re-read through their screens, so the 3 and the 60 below
            ' must come from the unit.
            G_ONDOTUKIKOKI = 0 : G_PCT_CYCLETIME = 0
            Using f As New FrmOYAKINOKOKISet
                f.Show()
                Assert.True(Exchange(f.btnGetNewVal, f.tmrWaitTimeOut))
            End Using
            Using f As New FrmPULSECONST
                f.Show()
                Assert.True(Exchange(f.btnGetNewVal, f.tmrWaitTimeOut))
            End Using
            Assert.Equal({3, 60}, {G_ONDOTUKIKOKI, G_PCT_CYCLETIME})
            ' reset: the unit is back to its factory settings
            Using f As New FrmOYAKIRESET
                f.Show()
                f.btnOK.PerformClick()
                Assert.True(PumpUntil(Function() Not f.Visible, 15000))
            End Using
            Using f As New FrmOYAKINOKOKISet
                f.Show()
                Assert.True(Exchange(f.btnGetNewVal, f.tmrWaitTimeOut))
                ' After the reset, the count of 3 is gone and the unit reports 0 again.
                Assert.Equal(0, G_ONDOTUKIKOKI)
            End Using
            ' log clear: a history page is empty afterwards
            Using f As New FrmOYAKILOGCLEAR
                f.Show()
                f.btnOK.PerformClick()
                Assert.True(PumpUntil(Function() Not f.Visible, 15000))
            End Using
            ' History page 1 is asked for after the clear. The test takes the unit's NG answer,
            ' flag 1, as the sign that the page is empty.
            DoSetQueueVelmeLinCMDREQ_CheckMax(DoMakeCMD_GETRIREKI(1, 1))
            Assert.True(PumpUntil(Function() G_ProtocolResult.intVelmeLinNGFlag = 1, 5000))
        End Sub

        ''' <summary>A number past the Integer range typed into a setting is refused with the error box.</summary>
        <Fact>
        Public Sub NumberPastTheIntegerRange_IsRefusedWithTheErrorBox()
            Connect()
            ' Shared check: type a value and press OK, then expect exactly one box titled as the
            ' screen while the screen stays open.
            Dim refused = Sub(f As Form, txt As TextBox, btn As Button)
                              f.Show()
                              ' 3000000000 is above Integer.MaxValue (2147483647).
                              txt.Text = "3000000000"
                              btn.PerformClick()
                              Assert.Equal({f.Text}, Loc_Msgs)
                              Assert.True(f.Visible)
                              Loc_Msgs.Clear()
                          End Sub
            Using f As New FrmOYAKINOKOKISet
                refused(f, f.txtONDOTUKIKOKI, f.btnOK)
            End Using
            Using f As New FrmPULSECONST
                refused(f, f.txtCYCLETIME, f.btnOK)
            End Using
            Using f As New FrmAlarmOptionSet
                f.Show()
                ' The other boxes are filled by a read first, so the typed value is the only fault
                ' on the screen.
                Assert.True(Exchange(f.btnGetNewVal, f.tmrWaitTimeOut))   ' the other boxes filled
                refused(f, f.txtKEIHOUENDMM, f.btnOK)
            End Using
        End Sub

        <Fact>
        Public Sub RefusedOrUnansweredCommand_ShowsTheFailure_ChangesNothing()
            ' a unit that answers no command, or, once told, refuses every one (R1)
            Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
            l.Start()
            Dim bAnswer As Boolean = False
            ' Fake unit: it swallows every byte. Once bAnswer is true, it answers each frame end
            ' (byte 3) with the four bytes 2, "R", "1", 3.
            Dim t As New Threading.Thread(Sub()
                                              Try
                                                  Dim st = l.AcceptTcpClient().GetStream()
                                                  Do
                                                      Dim b As Integer = st.ReadByte()
                                                      If b < 0 Then Exit Do
                                                      If b = 3 AndAlso bAnswer Then st.Write({2, AscW("R"c), AscW("1"c), 3}, 0, 4)
                                                  Loop
                                              Catch ex As Exception
                                              End Try
                                          End Sub) With {.IsBackground = True}
            t.Start()
            Connect(CType(l.LocalEndpoint, Net.IPEndPoint).Port)
            Try
                ' Sentinel to show that the failed read changes nothing.
                G_KUUCHOUKICTL(1) = "10101010"
                Using f As New FrmKUUCHOUKIONOF
                    f.Show()
                    Assert.True(Exchange(f.btnGetNewVal, f.tmrWaitTimeOut))
                    ' The failed read is reported in the status strip. The global, the button text
                    ' and OK stay as they were before the read.
                    Assert.Equal("データ取得に失敗しました。", f.ToolStripStatusLblMsg.Text)
                    Assert.Equal("10101010", G_KUUCHOUKICTL(1))
                    Assert.Equal("ON", f.btn01.Text)
                    Assert.True(f.btnOK.Enabled)
                    ' From here on each command gets the R1 refusal, so the write fails after an
                    ' answer instead of after a timeout.
                    bAnswer = True
                    f.btn01.PerformClick()
                    Assert.True(Exchange(f.btnOK, f.tmrWaitTimeOut))
                    Assert.Equal("データ書込に失敗しました。", f.ToolStripStatusLblMsg.Text)
                    ' Two boxes, both titled as the screen: one for the failed read and one for
                    ' the refused write.
                    Assert.Equal({f.Text, f.Text}, Loc_Msgs)
                End Using
                ' The R1 answer leaves intVelmeLinRnFlag at 1.
                Assert.Equal(1, G_ProtocolResult.intVelmeLinRnFlag)
            Finally
                l.Stop()
            End Try
        End Sub
    End Class
End Namespace
