Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms
Imports System.Reflection
Imports Xunit
Imports QuavaRa
Imports Tests.Common

Namespace QuavaRaTests
    ''' <summary>
    ''' The jobs of 003 (eco data viewer), run through its forms and modules in a scratch working
    ''' folder that holds the program's INI files (G_MyPath) and its "C:\..." data folders.
    ''' </summary>
    Public Class QuavaRaTests
        ''' <summary>
        ''' Prepares each test. It enters a fresh scratch folder and points the screen and system
        ''' INI files there, while Eco.ini and the eco folder go under "C:\GRP01". It clears the
        ''' read and licence flags, gives the control time offsets a new array of 100 zeros, reloads
        ''' the client, group and channel masters, and makes a new graph view, so state drawn or
        ''' adjusted by one test does not reach the next. It returns the scratch folder for tests
        ''' that need full paths.
        ''' </summary>
        Private Shared Function Setup() As String
            Dim sDir = EnterTempDir()
            Directory.CreateDirectory("C:/GRP01")
            G_MyPath = sDir
            G_CurrentGRPNo = 0
            G_EcoDirName = "C:\GRP01"
            G_MyIniPath = "C:\GRP01\Eco.ini"
            G_MyScreenIniPath = Path.Combine(sDir, "DemandViewer_Screen.ini")
            G_SystemIniPath = Path.Combine(sDir, "DemandViewer_System.ini")
            G_ReadY = "" : G_ReadTempY = 0 : G_ReadTimeFlag = 0 : G_SelectLevel = 0 : G_HaveLicense = 0 : G_EcoSeigyoTimeADJUST = New Integer(99) {}
            DoInitMasClient() : DoInitMasGroup() : DoInitMasCh()
            clGlaph = New ClsGlaphView
            Return sDir
        End Function

        ''' <summary>
        ''' A day file of 48 half-hour records with the same four values, as the acquisition writes it:
        ''' eco (sRoot "C:/GRP01/EC1") consumption and control current x10, control and stop seconds;
        ''' temperature (sRoot "C:/ECDAT/TEMP") four sensors, 1000 + 10 x degrees.
        ''' </summary>
        Private Shared Sub DayFile(sRoot As String, iCh As Integer, dt As Date, ParamArray sValues As String())
            ' The header line is the date as yy/MM/dd, for example "26/12/01" for 2026/12/01.
            Dim sb As New System.Text.StringBuilder(dt.ToString("yy/MM/dd") & vbCrLf)
            For i As Integer = 0 To 47
                ' Record i gets the day, then the half hour i \ 2 : (i Mod 2) * 30, so i = 3 gives
                ' "01:30" and i = 47 gives "23:30"; the values follow, tab-separated, in the order
                ' given.
                sb.Append(dt.ToString("dd") & vbTab & (i \ 2).ToString("00") & ":" & ((i Mod 2) * 30).ToString("00") & vbTab & String.Join(vbTab, sValues) & vbCrLf)
            Next
            ' The name puts "d" between month and day: for 12/01, "1201" becomes "12d01", giving
            ' ".../Y2026/DAY/CH01/m12d01.TXT" for channel 1.
            MakeFile(sRoot & "/Y" & dt.ToString("yyyy") & "/DAY/CH" & iCh.ToString("00") & "/m" & dt.ToString("MMdd").Insert(2, "d") & ".TXT", sb.ToString())
        End Sub

        ''' <summary>
        ''' Answers the modal dialogs a job opens, from a timer of the test's thread: a file dialog gets
        ''' File (else keeps its own) and its accept button, a message box its first button, its text kept.
        ''' </summary>
        Private Class DialogDriver
            Implements IDisposable
            ''' <summary>
            ''' The timer belongs to the test's thread, so it ticks only while that thread pumps
            ''' messages, which a modal dialog's own loop does; a dialog opened by a job is
            ''' therefore answered from inside that job's call.
            ''' </summary>
            Private WithEvents Tm As New Timer With {.Interval = 200}
            ''' <summary>
            ''' Left empty, the file dialog keeps the name it already shows.
            ''' </summary>
            Public File As String
            Public ReadOnly Messages As New List(Of String)
            ''' <summary>Reads a modal form of the program once it is filled (Nothing until then); kept with the messages, the form is then closed.</summary>
            Public OnModal As Func(Of Form, String)
            ''' <summary>
            ''' The timer starts here, so the driver must be created before the call that opens a
            ''' dialog and kept alive until that call returns.
            ''' </summary>
            Public Sub New(Optional sFile As String = "")
                File = sFile
                Tm.Start()
            End Sub
            Private Sub Tm_Tick(sender As Object, e As EventArgs) Handles Tm.Tick
                ' A copy of the open forms is walked, because clicking or closing a form changes
                ' Application.OpenForms during the loop.
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                    Select Case f.GetType().Name
                        Case "MessageBoxForm"
                            ' The text is taken by reflection from a non-public field before the
                            ' first button closes the box, so tests can compare it afterwards.
                            Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                            f.Controls.OfType(Of Button).First().PerformClick()
                        Case "DialogForm"
                            ' Only controls whose type is exactly ComboBox are kept, which leaves
                            ' derived combo boxes out; the second of these receives the file name.
                            Dim cbs = f.Controls.OfType(Of ComboBox).Where(Function(c) c.GetType() Is GetType(ComboBox)).ToList()
                            If File <> "" AndAlso cbs.Count > 1 Then cbs(1).Text = File
                            ' The first button captioned Save, Open or OK accepts the dialog;
                            ' First throws if no button has one of those captions.
                            f.Controls.OfType(Of Button).First(Function(b) b.Text = "Save" OrElse b.Text = "Open" OrElse b.Text = "OK").PerformClick()
                        Case Else
                            ' A modal form goes to OnModal; Nothing means it is not filled yet, so
                            ' it stays open and is tried again at the next tick. A callback that
                            ' clicks the form's own OK and returns "" still adds an empty message,
                            ' as the licence test expects.
                            Dim sRead = If(f.Modal AndAlso OnModal IsNot Nothing, OnModal(f), Nothing)
                            If sRead IsNot Nothing Then
                                Messages.Add(sRead)
                                f.Close()
                            End If
                    End Select
                Next
            End Sub
            ''' <summary>
            ''' Only the timer is released; forms left open are not touched.
            ''' </summary>
            Public Sub Dispose() Implements IDisposable.Dispose
                Tm.Dispose()
            End Sub
        End Class

        <Fact>
        Public Sub Graphs_SumTheDayFiles_AndEveryGraphTypeDraws()
            Setup()
            ' Channel 1 has a file for 12/01 and channel 2 one for 12/02, so the month bars below
            ' get one day from each channel.
            DayFile("C:/GRP01/EC1", 1, #12/1/2026#, "0100", "0050", "0600", "0000")
            DayFile("C:/GRP01/EC1", 2, #12/2/2026#, "0100", "0050", "0600", "0000")
            Using fr As New FrmVelmelinEcoDataViewer, bmp As New Bitmap(800, 500), g = Graphics.FromImage(bmp)
                fr.DateTimePicker1.Value = #12/1/2026#
                ' Each graph type from 0 to 6 re-reads the date and draws into an off-screen
                ' bitmap; the loop asserts nothing and passes as long as no type throws.
                For iType As Integer = 0 To 6
                    clGlaph.DoSetGraphType(iType)
                    ' The private click handler is called by reflection, since the form is never
                    ' shown.
                    Invoke(fr, "BtnDateSelect_Click", Nothing, EventArgs.Empty)
                    clGlaph.DrawGraphEco(1, fr.PictureBox1, New PaintEventArgs(g, New Rectangle(0, 0, 800, 500)))
                Next
                clGlaph.DoSetGraphType(2)
                Invoke(fr, "BtnDateSelect_Click", Nothing, EventArgs.Empty)
                ' month bars: 48 half hours of 1.0 A (line 210 V) per channel and day; the info tab shows the day
                Dim ataiY = CType(GetType(ClsGlaphView).GetField("ataiY", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(clGlaph), Double())
                Assert.Equal({53.54, 53.54, 0}, {Math.Round(ataiY(1), 2), Math.Round(ataiY(2), 2), ataiY(3)})
                Assert.Equal("53.54/13.38", fr.lblShouhiVal.Text & "/" & fr.lblSeigyoVal.Text)
                ' tree: location, groups and their channels; picking channel 02 graphs it alone
                G_GroupName(1) = "A棟" : G_GroupCh(1, 1) = 2 : G_GroupChCount(1) = 1 : G_ChName(2) = "冷蔵庫"
                Invoke(fr, "DoInitTreeView")
                ' The node path is location, then group, then channel.
                fr.TreeView1.SelectedNode = fr.TreeView1.Nodes(0).Nodes(0).Nodes(0)
                Invoke(fr, "TreeView1_AfterSelect", Nothing, Nothing)
                Invoke(fr, "BtnDateSelect_Click", Nothing, EventArgs.Empty)
                ' With channel 02 picked, day 1 (channel 1's data) drops to 0 and day 2 keeps
                ' 53.54; the group node shows number and name as "01:A棟", and the channel node
                ' shows "02:冷蔵庫".
                Assert.Equal("01:A棟/02:冷蔵庫 0 53.54", fr.TreeView1.Nodes(0).Nodes(0).Text & "/" & fr.TreeView1.SelectedNode.Text & " " & ataiY(1) & " " & Math.Round(ataiY(2), 2))
            End Using
        End Sub

        <Fact>
        Public Sub ListViews_DayWeekMonthAndTemperature()
            Setup()
            DayFile("C:/GRP01/EC1", 1, #12/1/2026#, "0100", "0050", "0600", "0000")
            ' Temperatures come back as 1000 + 10 × degrees: (1250 − 1000) / 10 = 25 and (950 −
            ' 1000) / 10 = −5, while a zero reading stays 0.
            DayFile("C:/ECDAT/TEMP", 1, #12/1/2026#, "1250", "1260", "0000", "0950")
            Dim sOut As String = ""
            ' Each list type from day to temperature is shown in turn; both the global list type
            ' and the graph view's list type are set before the form is made.
            For iType As Integer = C_LIST_TYPE_DAY To C_LIST_TYPE_TEMP
                G_MyDispListType = iType
                clGlaph.DoSetListType(iType)
                Using f As New frmEcoList
                    f.Show()
                    f.DateTimePicker1.Value = #12/1/2026#
                    Invoke(f, "BtnDateSelect_Click", Nothing, EventArgs.Empty)
                    ' Only the first row and the row count are compared.
                    Dim r = f.DataGridView1.Rows(0)
                    ' Row counts are 48 half hours plus the grid's new row: 49 for the day, 7 × 48
                    ' + 1 = 337 for the week and 31 × 48 + 1 = 1489 for the month. The week's
                    ' first row is all zeros, because 11/29 has no file. The currents 0100 and
                    ' 0050 show as 10 and 5.
                    sOut &= f.Text & ":" & f.DataGridView1.Rows.Count & ":" & String.Join(",", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value)) & "|"
                End Using
            Next
            ' 48 half hours a day (and the grid's new row): day, the week from Sunday 11/29, the whole month
            Assert.Equal("エコデータ日別表示:49:10,5,1200,600,0|エコデータ週別表示:337:0,0,0,0,0|" &
                         "エコデータ月別表示:1489:10,5,1200,600,0|温度データ日別表示:49:25,26,0,-5|", sOut)
        End Sub

        <Fact>
        Public Sub SaveScreen_LoadAnotherFolder_ImportExternalData()
            Dim sDir = Setup()
            ' A one-record day file of channel 3 in a second folder, "Other", for the data input
            ' menu to read.
            MakeFile("Other/EC1/Y2026/DAY/CH03/m12d01.TXT", "26/12/01" & vbCrLf & "01" & vbTab & "00:00" & vbTab & "0100" & vbTab & "0050" & vbTab & "0600" & vbTab & "0000" & vbCrLf)
            Dim sTimes = {"00:00", "00:30", "01:00"}
            ' The log has a "#date" header line and three records of channel 2 on 20261202, at
            ' 00:00, 00:30 and 01:00.
            MakeFile("C:/ECDMLOG/ECDAT01.TXT", "#date" & vbTab & "ch" & vbCrLf & String.Concat(sTimes.Select(Function(t) "20261202" & vbTab & "2" & vbTab & t & vbTab & "0200" & vbTab & "0050" & vbTab & "0600" & vbTab & "0000" & vbCrLf)))
            Using fr As New FrmVelmelinEcoDataViewer
                fr.DateTimePicker1.Value = #12/1/2026#
                clGlaph.DoSetGraphType(2)
                Using dlg As New DialogDriver(Path.Combine(sDir, "Screen.JPG"))
                    ' The screen is saved as Screen.JPG through the driven save dialog, and
                    ' DoSaveMyScreen returns 0.
                    Assert.Equal(0, Invoke(fr, "DoSaveMyScreen"))
                    ' A JPEG file starts with the bytes FF D8, so these two show that an image in
                    ' that format was written.
                    Assert.Equal({&HFF, &HD8}, File.ReadAllBytes("Screen.JPG").Take(2).Select(Function(b) CInt(b)))
                    G_EcoDirName = Path.Combine(sDir, "Other")
                    ' With File cleared, the data input dialog keeps its own selection, and
                    ' G_EcoDirName now names the "Other" folder.
                    dlg.File = ""
                    Invoke(fr, "DataInputToolStripMenuItem_Click", Nothing, EventArgs.Empty)
                    ' The value lands at the indices of the file's channel 3, December and day 1.
                    Assert.Equal(1.12, Math.Round(G_EcoShiyouDenryokuVal(3, 12, 1, 0, 1), 2))
                    dlg.File = Path.Combine(sDir, "C:/ECDMLOG/ECDAT01.TXT")
                    ' The folder is set back before the import, so the log's records land under
                    ' C:\GRP01.
                    G_EcoDirName = "C:\GRP01"
                    Invoke(fr, "DoReadWebFile")
                End Using
            End Using
            ' every record of the day, not only its first
            Assert.Equal(sTimes.Select(Function(t) "02" & vbTab & t & vbTab & "0200" & vbTab & "0050" & vbTab & "0600" & vbTab & "0000"), File.ReadAllLines("C:/GRP01/EC1/Y2026/DAY/CH02/m12d02.TXT"))
        End Sub

        <Fact>
        Public Sub ExcelReports_EcoTemperatureAndDemand_AreWrittenFromTheTemplates()
            Setup()
            DayFile("C:/GRP01/EC1", 1, #12/1/2026#, "0100", "0050", "0600", "0000")
            DayFile("C:/ECDAT/TEMP", 1, #12/1/2026#, "1250", "1260", "0000", "0950")
            MakeFile("C:/ECDMLOG/DMD2612.TXT", "26/12/01" & vbTab & "00:00" & vbTab & "01000" & vbTab & "01200" & vbTab & "0" & vbCrLf)
            ' Reports go to OutPut under the test's base directory rather than the scratch folder,
            ' so Finally deletes every file there whose name contains 2026.
            Dim sOut = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "OutPut")
            Try
                Using dlg As New DialogDriver
                    Using f As New FrmPrintEcoExcel
                        f.Show()
                        f.DateTimePicker1.Value = #12/1/2026# : f.DateTimePicker2.Value = #12/31/2026#
                        f.RadioButton1.Checked = True
                        ' All four print sets are ticked, one for each expected eco workbook.
                        f.chkPrintSet1.Checked = True : f.chkPrintSet2.Checked = True : f.chkPrintSet3.Checked = True : f.chkPrintSet4.Checked = True
                        Invoke(f, "BtnPrint_Click", Nothing, EventArgs.Empty)
                    End Using
                    Using f As New FrmPrintTemperatureExcel
                        f.Show()
                        f.DateTimePicker1.Value = #12/1/2026# : f.DateTimePicker2.Value = #12/1/2026#
                        f.ListBox1.SelectedIndex = 1
                        Invoke(f, "BtnPrint_Click", Nothing, EventArgs.Empty)
                    End Using
                    Using f As New FrmPrintDmdExcel
                        f.Show()
                        f.txtYYYY.Text = "2026" : f.txtMM.Text = "12"
                        Invoke(f, "Button5_Click", Nothing, EventArgs.Empty)
                    End Using
                End Using
                ' the eco reports stay behind the licence: a trial refuses them from its last day on
                Dim sEco = {"メインロケーション_制御電力一覧表202612.xls", "メインロケーション_月間使用電力量状況グラフ202612.xls",
                            "メインロケーション_消費電力一覧表202612.xls", "メインロケーション_稼動時間状況一覧表202612.xls"}
                ' KSPToday2 is compared with the trial's last day as a number through Val; on or
                ' after that day, no eco workbook is expected.
                If Val(KSPToday2()) >= C_LIMIT_FOR_TRIALVER Then sEco = {}
                Assert.Equal(sEco.Concat({"DemmandList202612.xls", "温度一覧表20261201_CH01.xls"}).OrderBy(Function(x) x),
                             Directory.GetFiles(sOut, "*2026*").Select(Function(x) Path.GetFileName(x)).OrderBy(Function(x) x))
                ' The workbooks are read through Excel automation, so Excel must be installed for
                ' this test to run.
                Dim xl As New Microsoft.Office.Interop.Excel.Application
                If sEco.Length > 0 Then
                    ' sEco(2) is the consumption list; its D5 holds 2.23.
                    Assert.Equal(2.23, xl.Workbooks.Open(Path.Combine(sOut, sEco(2))).Worksheets(1).Range("D5").Value)
                End If
                ' The temperature sheet shows the channel in F1 and the four readings in C3:F3 as
                ' 25, 26, 0 and −5, matching the day file written above.
                Assert.Equal({"CH01", "25", "26", "0", "-5"}, CType(xl.Workbooks.Open(Path.Combine(sOut, "温度一覧表20261201_CH01.xls")).Worksheets(1).Range("C3:F3").Value, Object(,)).Cast(Of Object).
                             Select(Function(x) CStr(x)).Prepend(CStr(xl.Workbooks.Open(Path.Combine(sOut, "温度一覧表20261201_CH01.xls")).Worksheets(1).Range("F1").Value)))
                ' The demand workbook's second sheet holds 100 in F5.
                Assert.Equal(100.0, xl.Workbooks.Open(Path.Combine(sOut, "DemmandList202612.xls")).Worksheets(2).Range("F5").Value)
            Finally
                For Each s In Directory.GetFiles(sOut, "*2026*")
                    File.Delete(s)
                Next
            End Try
        End Sub

        <Fact>
        Public Sub DataCheckCalendar_MarksTheDaysWithFiles_AndShowsADayRaw()
            Setup()
            DayFile("C:/GRP01/EC1", 1, #12/1/2026#, "0100", "0050", "0600", "0000")
            Using dlg As New DialogDriver, f As New FrmCalenderSelect
                ' The day view is read only once its list holds two lines, the date line and the
                ' first record; until then Nothing keeps the view open.
                dlg.OnModal = Function(fm) If(CType(fm, FrmDispDataECO).lstDisp.Items.Count < 2, Nothing, String.Join("|", CType(fm, FrmDispDataECO).lstDisp.Items.Cast(Of Object).Take(2)))
                f.Show()
                ' Year and month are placed in the form's private fields by reflection before the
                ' month is shown.
                f.GetType().GetField("Loc_YYYY", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, 2026)
                f.GetType().GetField("Loc_MM", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, 12)
                f.cmbMM.Text = "12"
                Invoke(f, "DoDispSelectedMMCH", 2026, 12, 1)
                f.cmbDataCheck.SelectedIndex = 1
                ' 2026/12/01 is a Tuesday: the third cell of the first week
                Dim flg = CType(f.GetType().GetField("Loc_DataFileFlg", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), Integer())
                ' flg(3) is the cell for 12/01, which has a file, and holds 0; flg(4), for 12/02
                ' with no file, holds −1.
                Assert.Equal({0, -1}, {flg(3), flg(4)})
                ' Pressing cell 3 opens the day view, whose first two lines the driver joins into
                ' Messages.
                Invoke(f, "DoCalenderBtnOpe", 3)
                ' the day view stays behind the licence: a trial refuses it from its last day on
                Assert.Equal(If(Val(KSPToday2()) < C_LIMIT_FOR_TRIALVER, "26/12/01|01" & vbTab & "00:00" & vbTab & "0100" & vbTab & "0050" & vbTab & "0600" & vbTab & "0000", G_TrialVer_Msg2),
                             String.Join("|", dlg.Messages))
            End Using
        End Sub

        <Fact>
        Public Sub Masters_AreSavedToEcoIni_AndReadBack()
            Setup()
            Using f As New FrmMasClient
                ' Each master form saves through its own button; the globals are wiped below and
                ' read back from the INI files.
                f.Show() : f.txtClientName.Text = "本社" : f.CmdSubmit.PerformClick()
            End Using
            Using f As New FrmMasChannel
                f.Show() : f.txtChNo.Text = "1" : f.txtChName.Text = "冷蔵庫" : f.Button1.PerformClick() : f.BtnRegExit.PerformClick()
            End Using
            Using f As New FrmMasGroup
                ' ComboCh index 1 puts channel 1 into the group, which reads back as "1".
                f.Show() : f.txtGroupName.Text = "A棟" : f.ComboCh.SelectedIndex = 1 : f.Button1.PerformClick() : f.CmdSubmit.PerformClick()
            End Using
            Using f As New FrmMasBunrui
                f.Show() : f.txtBunruiNo.Text = "2" : f.txtBunruiName.Text = "照明" : f.Button1.PerformClick()
            End Using
            Using f As New FrmMasInv
                f.Show() : f.txtVo.Text = "200" : f.txtPowRate.Text = "0.9" : f.CmdSubmit.PerformClick()
            End Using
            ' The colour is set before the graph setting form saves it.
            G_bBackColoer = Color.FromArgb(1, 2, 3)
            Using dlg As New DialogDriver, f As New FrmGlaphSetting
                f.Show() : f.Button1.PerformClick()
            End Using
            ' read back as the start does
            G_ClientName(1) = "" : G_ChName(1) = "" : G_GroupName(1) = "" : G_GroupCh(1, 1) = 0 : G_BunruiName(2) = "" : G_VoH = 0 : G_bBackColoer = Color.Black
            DoInitMasClient() : DoInitMasGroup() : DoInitMasCh() : DoInitMasBunrui() : DoInitInv() : DoInitColSetting()
            ' The expected order is client, channel, group, the group's first channel, category 2,
            ' voltage, power rate and the colour's RGB.
            Assert.Equal({"本社", "冷蔵庫", "A棟", "1", "照明", "200", "0.9", "1,2,3"},
                         {G_ClientName(1), G_ChName(1), G_GroupName(1), CStr(G_GroupCh(1, 1)), G_BunruiName(2), CStr(G_VoH), CStr(G_PowerRate), G_bBackColoer.R & "," & G_bBackColoer.G & "," & G_bBackColoer.B})

            ' location select: the second location's masters and data folder, saved as the current one
            MakeFile("FOLDER.INI", "[FOLDER]" & vbCrLf & "IP01=127.0.0.1" & vbCrLf & "PORT01=50000" & vbCrLf & "NAME01=本社" & vbCrLf &
                     "IP02=127.0.0.1" & vbCrLf & "PORT02=50001" & vbCrLf & "NAME02=支社" & vbCrLf)
            ' The second location's master file names channel 1 "空調".
            MakeFile("C:/GRPMULTI/02/GRP01/Eco.ini", "[Ch]" & vbCrLf & "Name01=空調" & vbCrLf)
            DoDataPath_InitDefault()
            Using dlg As New DialogDriver, fr As New FrmVelmelinEcoDataViewer
                dlg.OnModal = Function(fm)
                                  ' cmbGRP index 2 picks the second location.
                                  CType(fm, FrmGRPSelect).cmbGRP.SelectedIndex = 2
                                  CType(fm, FrmGRPSelect).btnOK.PerformClick()
                                  Return ""
                              End Function
                Invoke(fr, "ToolStripMenuItem2_Click", Nothing, EventArgs.Empty)
                ' The tree root shows the new location's name, and the channel name comes from
                ' that location's Eco.ini.
                Assert.Equal("支社/空調", fr.TreeView1.Nodes(0).Text & "/" & G_ChName(1))
            End Using
            ' The choice is written back to FOLDER.INI as the current location.
            Assert.Contains("CURRENTFOLDERNO=2", File.ReadAllText("FOLDER.INI"))
        End Sub

        <Fact>
        Public Sub InvSettings_AnEmptyVoltage_IsRefusedAndNotSaved()
            Setup()
            ' This is the voltage Setup loaded, kept for comparison after the refusal.
            Dim dVo = G_VoH
            Using dlg As New DialogDriver, f As New FrmMasInv
                f.Show() : f.txtVo.Text = "" : f.txtPowRate.Text = "0.9" : f.CmdSubmit.PerformClick()
                ' Exactly one message appears, the request for a number.
                Assert.Equal({"数値を入力してください"}, dlg.Messages)
            End Using
            ' Re-reading from the file shows the earlier voltage was left in place.
            DoInitInv()
            Assert.Equal(dVo, G_VoH)
        End Sub

        <Fact>
        Public Sub GroupMaster_NameBoxLeftEmpty_KeepsTheGroupAndTheLaterOnes()
            Setup()
            G_ChName(1) = "A" : G_ChName(2) = "B"
            G_GroupName(1) = "A棟" : G_GroupCh(1, 1) = 1 : G_GroupName(2) = "B棟" : G_GroupCh(2, 1) = 2
            ' Both groups are written to the file first, so the form loads them when it opens.
            DoSetGroupName(1) : DoSetGroupCh(1, 1) : DoSetGroupName(2) : DoSetGroupCh(2, 1)
            Using f As New FrmMasGroup
                f.Show() : f.ComboGroup.SelectedIndex = 1 : f.txtGroupName.Text = "" : f.CmdSubmit.PerformClick()
            End Using
            Using f As New FrmMasGroup
                f.Show()
                ' Group 1 keeps its name, and the reopened form's group list still has 3 items.
                Assert.Equal("A棟 3", G_GroupName(1) & " " & f.ComboGroup.Items.Count)
            End Using
        End Sub

        <Fact>
        Public Sub LinkSettings_AreRead_AndLicenceRegistrationStaysInForce()
            Dim sDir = Setup()
            Using f As New FrmLANSet
                f.Show() : f.txtIPADR.Text = "127.0.0.1" : f.txtPortNo.Text = "50123" : f.btnOK.PerformClick()
            End Using
            Using f As New FrmCOMMPORTSet
                ' The port name is typed rather than picked, and baud index 1 reads back as 9600.
                f.Show() : f.cmbCOMPORT.Text = "/dev/ttyS1" : f.cmbOYAKIBAUD.SelectedIndex = 1 : f.btnOK.PerformClick()
            End Using
            ' G_TCP is cleared, so the TCP choice made in the driven dialog is what sets it.
            G_TCP = False
            Using dlg As New DialogDriver, fr As New FrmVelmelinEcoDataViewer
                dlg.OnModal = Function(fm)
                                  CType(fm, FrmCommSelect).rbTCP.Checked = True
                                  CType(fm, FrmCommSelect).btnOK.PerformClick()
                                  Return ""
                              End Function
                Invoke(fr, "通信選択ToolStripMenuItem_Click", Nothing, EventArgs.Empty)
            End Using
            ' the link as the next start reads it (DemandViewer_System.ini gives 192.168.1.200 and COM1)
            G_TCP = False : G_TCP_IPADR = "192.168.1.200" : G_RS_Com = "COM1"
            ' These readers load the saved link; the globals were set to other values first, so
            ' the assertion shows that the file's settings took effect.
            DoReadCommSelect() : DoReadProtocolComSetting()
            Assert.Equal("True 127.0.0.1:50123 /dev/ttyS1 9600", G_TCP & " " & G_TCP_IPADR & ":" & G_TCP_PORTNO & " " & G_RS_Com & " " & G_RS_Disc)

            ' licence: a file of this PC is taken through FrmLicense2 and registered; the check at the
            ' next start still refuses it, since nothing here decodes a licence
            KSP_MACADR.KSPSaveMacAddress(sDir)
            ' The key section is appended to the LIC.INI that KSPSaveMacAddress leaves in the
            ' scratch folder.
            MakeFile("LIC.INI", File.ReadAllText("LIC.INI") & "[SYSTEM]" & vbCrLf & "KEY=" & New String("k"c, 50) & vbCrLf)
            ' The licence file carries the same 50-character key, a 64-character LIC value and
            ' this PC's first address in lower case.
            MakeFile("LIC.TXT", "[SYSTEM]" & vbCrLf & "KEY=" & New String("k"c, 50) & vbCrLf & "LIC=" & New String("1"c, 64) & vbCrLf &
                     "[MAC]" & vbCrLf & "ADR01=" & KSP_MACADR.KSPDoRetSelectedMACADR(0).ToLower & vbCrLf)
            Using dlg As New DialogDriver, f As New FrmLicense
                dlg.OnModal = Function(fm)
                                  CType(fm, FrmLicense2).txtLICFILE.Text = Path.Combine(sDir, "LIC.TXT")
                                  CType(fm, FrmLicense2).btnOK.PerformClick()
                                  Return ""
                              End Function
                f.Show() : f.btnREF.PerformClick() : f.btnOK.PerformClick()
                ' The empty first message is OnModal's result for FrmLicense2; the second is the
                ' save notice.
                Assert.Equal({"", "更新情報を保存しました。"}, dlg.Messages)
            End Using
            ' The LIC value from the file was copied into LIC.INI.
            Assert.Contains("LIC=" & New String("1"c, 64), File.ReadAllText("LIC.INI"))
            DoLicenceInit()
            Assert.Equal(-1, DoLicenseCheck(GC_APPLI_LICENSE_03ECV))
            Assert.Equal(0, G_HaveLicense)
        End Sub

        <Fact>
        Public Sub Acquisition_WritesTheDayFilesFromTheUnit()
            Setup()
            Dim prc As Process = Nothing
            ' StartUnit runs a separate process and returns its port; prc receives that process so
            ' Finally can kill it.
            Dim sPort = StartUnit(prc).ToString()
            ' The program's default main form is used, because DoCOM_Init is called on it.
            Dim main = QuavaRa.My.MyProject.Forms.FrmVelmelinEcoDataViewer
            Try
                ' PROTOCOL.INI selects TCP at the unit's local port; DoReadCommSelect loads it and
                ' DoCOM_Init opens the link, in that order.
                MakeFile("PROTOCOL.INI", "[COMSELECT]" & vbCrLf & "COM_TCP=1" & vbCrLf & "[TCPIP]" & vbCrLf & "IPADR=127.0.0.1" & vbCrLf & "PORTNO=" & sPort & vbCrLf)
                DoReadCommSelect()
                Invoke(main, "DoCOM_Init")
                Using f As New FrmGetEcoData
                    f.Show()
                    ' The arguments are Long: channel 3, year 2026 and month 2, matching the CH03
                    ' folders checked below.
                    Assert.Equal(0, Invoke(f, "DoGet1MEco", 3L, 2026L, 2L))
                End Using
                Using f As New FrmGetTemperatureData
                    f.Show()
                    Assert.Equal(C_ERR_NO, Invoke(f, "DoGet1MTemperature", 3L, 2026L, 2L))
                End Using
                ' a unit that refuses the day three times: the month ends as an error, unsaved
                MakeFile("PROTOCOL.INI", "[COMSELECT]" & vbCrLf & "COM_TCP=1" & vbCrLf & "[TCPIP]" & vbCrLf & "IPADR=127.0.0.1" & vbCrLf & "PORTNO=" & StartRefusingUnit() & vbCrLf)
                DoReadCommSelect()
                Invoke(main, "DoCOM_Init")
                Using f As New FrmGetEcoData
                    f.Show()
                    ' Against the refusing unit, the eco job returns −2 and the temperature job
                    ' returns C_ERR_ETC.
                    Assert.Equal(-2, Invoke(f, "DoGet1MEco", 4L, 2026L, 2L))
                End Using
                Using f As New FrmGetTemperatureData
                    f.Show()
                    Assert.Equal(C_ERR_ETC, Invoke(f, "DoGet1MTemperature", 4L, 2026L, 2L))
                End Using
            Finally
                prc.Kill()
                main.Close()
            End Try
            ' a day file for each of the 28 days: its date and 48 half-hour records
            For Each sDay In {"C:/GRP01/EC1/Y2026/DAY/CH03", "C:/ECDAT/TEMP/Y2026/DAY/CH03"}
                ' February 2026 has 28 days, hence 28 files in each folder.
                Assert.Equal(28, Directory.GetFiles(sDay, "m02d*.TXT").Length)
                Dim sLines = File.ReadAllLines(sDay & "/m02d28.TXT")
                ' 49 lines are the date line plus 48 records; index 48 is the last record, 23:30
                ' on the 28th.
                Assert.Equal({"26/02/28", "49"}, {sLines(0), CStr(sLines.Length)})
                Assert.StartsWith("28" & vbTab & "23:30" & vbTab, sLines(48))
            Next
        End Sub

        <Fact>
        Public Sub Maintenance_ControlTimeExcelSettingsUploadCsvAndMonthSplit()
            Dim sDir = Setup()
            G_ChName(1) = "A"
            Using f As New FrmSeigyoTImeAdj
                ' lstCH index 1 is channel 1, which gets a +120 s offset.
                f.Show() : f.lstCH.SelectedIndex = 1 : f.txtCTLTIMEADJ.Text = "120" : f.btnSet.PerformClick() : f.btnSubmit.PerformClick()
            End Using
            Using f As New FrmMente
                f.Show() : f.txtPASSWORD.Text = "GalvoRo" : f.txtG_ExcelOut.Text = "1" : f.txtG_outPutLastFlag.Text = "1" : f.btnSubmit.PerformClick()
            End Using
            ' These are cleared, so the readers must take the values from the files.
            G_EcoSeigyoTimeADJUST(1) = 0 : G_ExcelOut = 0
            DoReadSeigyoTimeADJUST() : DoInitExcelOut()
            Assert.Equal("120 1 1", G_EcoSeigyoTimeADJUST(1) & " " & DoRetSeigyoTimeADJFLAG() & " " & G_ExcelOut)
            ' The offset is reset so it does not shift the day files read later.
            G_EcoSeigyoTimeADJUST(1) = 0

            ' month file split: each record goes to the day file of its own day
            MakeFile("MONTH.TXT", "05" & vbTab & "00:30" & vbTab & "1" & vbTab & "2" & vbTab & "3" & vbTab & "4" & vbCrLf)
            Using f As New FrmDataSepalate
                ' A November 2026 month file for channel 2: its record for day 05 goes to m11d05,
                ' with each value padded to four digits.
                f.Show() : f.txtFilePath.Text = Path.Combine(sDir, "MONTH.TXT") : f.txtCh.Text = "02" : f.txtYYYY.Text = "2026" : f.txtMM.Text = "11" : f.BtnStart.PerformClick()
            End Using
            ' no file chosen: its error is shown and both buttons come back
            Using dlg As New DialogDriver, f As New FrmDataSepalate
                f.Show() : f.txtFilePath.Text = "" : f.BtnStart.PerformClick()
                ' With no path the start fails, and the test expects both buttons enabled again
                ' and one message shown.
                Assert.True(f.BtnStart.Enabled AndAlso f.BtnFileSelect.Enabled AndAlso dlg.Messages.Count = 1)
            End Using
            Assert.Contains(vbTab & "0001" & vbTab & "0002" & vbTab & "0003" & vbTab & "0004", File.ReadAllText("C:/GRP01/EC1/Y2026/DAY/CH02/m11d05.TXT"))

            ' upload CSVs: of the day files, and of a backup day file (ECDAYDAT), whose day files are left alone
            DayFile("C:/GRP01/EC1", 1, #12/1/2026#, "0100", "0050", "0600", "0000")
            ' The backup row has date 20261203 and, in its fifth field, channel 4. Then come 48
            ' blocks of 32 characters, each 0200, 0050, 0600 and 0000 followed by sixteen zeros,
            ' and three closing fields.
            MakeFile("ECDAYDAT.csv", "20261203,0,0,0,4,0,0," & String.Concat(Enumerable.Repeat("0200005006000000" & New String("0"c, 16), 48)) & ",0,0,0" & vbCrLf)
            Dim sOut = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "OutPut")
            Try
                Using dlg As New DialogDriver
                    Using f As New FrmOutputCsv
                        f.Show() : f.txtChNo.Text = "01" : f.txtChNoTo.Text = "01" : f.txtYYYYFrom.Text = "2026" : f.txtYYYYTo.Text = "2026" : f.txtMMFrom.Text = "12" : f.txtMMTo.Text = "12"
                        f.BtnMakeCsv.PerformClick()
                    End Using
                    Using f As New FrmOutputCsv2
                        f.Show() : f.txtFileName.Text = Path.Combine(sDir, "ECDAYDAT.csv") : f.BtnMakeCsv.PerformClick()
                    End Using
                    ' to the December of the next year, which has no day file
                    Using f As New FrmOutputCsv
                        ' The range runs to 2027/12, where no day file exists, yet the message
                        ' still reports 48 records.
                        f.Show() : f.txtChNo.Text = "01" : f.txtChNoTo.Text = "01" : f.txtYYYYFrom.Text = "2026" : f.txtYYYYTo.Text = "2027" : f.txtMMFrom.Text = "12" : f.txtMMTo.Text = "12"
                        f.BtnMakeCsv.PerformClick()
                    End Using
                    Assert.Equal({"48件のレコードを書き込みました", "48件のレコードを書き込みました", "48件のレコードを書き込みました"}, dlg.Messages.Take(3).ToArray())
                End Using
                ' An upload row holds date, time and fields joined by "o": 0100 shows as 10.0,
                ' 0050 as 5.0, then 1200 and 600.
                Assert.Equal("20261201,000000,100,12,01,1301,1101,0.0o10.0o5.0o1200o600o0o0.0o0.0o0.0o0.0,EcoViewer", File.ReadAllLines(Path.Combine(sOut, "Upload_01Ch.csv"))(0))
                Dim sUpB = File.ReadAllLines(Path.Combine(sOut, "UploadB.csv"))
                ' UploadB has 48 lines for 12/03; 0200 shows as 20.0, and the last line starts at
                ' 23:30.
                Assert.Equal({"48", "20261203,000000,100,12,04,1301,1101,0.0o20.0o5.0o1200o600o0o0.0o0.0o0.0o0.0,EcoViewer", "20261203,233000"},
                             {CStr(sUpB.Length), sUpB(0), sUpB(47).Substring(0, 15)})
                ' Exporting the backup file creates no channel 4 day folder.
                Assert.False(Directory.Exists("C:/GRP01/EC1/Y2026/DAY/CH04"))
            Finally
                For Each s In Directory.GetFiles(sOut, "Upload*.csv")
                    File.Delete(s)
                Next
            End Try
        End Sub

        <Fact>
        Public Sub ControlTimeOffset_MovesTheControlTimeAndItsFigures()
            Setup()
            G_ChName(1) = "A" : G_ChName(2) = "B"
            ' Channel 2 has control 600 s and stop 300 s in each of 48 records.
            DayFile("C:/GRP01/EC1", 2, #12/1/2026#, "0100", "0050", "0600", "0300")
            Using dlg As New DialogDriver, fr As New FrmVelmelinEcoDataViewer
                fr.DateTimePicker1.Value = #12/1/2026#
                clGlaph.DoSetGraphType(2)
                Invoke(fr, "BtnDateSelect_Click", Nothing, EventArgs.Empty)
                ' Before the change: a record's 600 s shows as 10:00, and the day's 48 × 600 =
                ' 28800 s as 8:00.
                Dim sBefore = G_EcoSeigyoTime(2, 12, 1, 0, 1) & " " & fr.lblSeigyoTime.Text & " " & fr.lblSeigyoVal.Text
                ' 右クリック 制御時間調整: CH02 +120 s
                dlg.OnModal = Function(fm)
                                  Dim f = CType(fm, FrmSeigyoTImeAdj)
                                  ' lstCH index 2 is channel 2, given +120 s.
                                  f.lstCH.ClearSelected() : f.lstCH.SelectedIndex = 2 : f.txtCTLTIMEADJ.Text = "120" : f.btnSet.PerformClick() : f.btnSubmit.PerformClick()
                                  Return ""
                              End Function
                Invoke(fr, "制御時間調整ToolStripMenuItem_Click", Nothing, EventArgs.Empty)
                ' the handler re-reads through BtnDateSelect.PerformClick, which a form not shown ignores
                Invoke(fr, "BtnDateSelect_Click", Nothing, EventArgs.Empty)
                ' After +120 s per record: 720 s = 12:00, 48 × 720 = 34560 s = 9:36, and 13.38 ×
                ' 720 / 600 = 16.056, shown as 16.06.
                Assert.Equal("10:00 8:00 13.38 / 12:00 9:36 16.06", sBefore & " / " & G_EcoSeigyoTime(2, 12, 1, 0, 1) & " " & fr.lblSeigyoTime.Text & " " & fr.lblSeigyoVal.Text)
            End Using
        End Sub

        <Fact>
        Public Sub EcoReportTotals_AGroupCountsEachChannelOnce_ACategoryTakesItsChannels()
            Setup()
            ' 48 records of 1200 s usage a channel and day
            DayFile("C:/GRP01/EC1", 1, #12/1/2026#, "0100", "0050", "0600", "0000")
            DayFile("C:/GRP01/EC1", 2, #12/1/2026#, "0100", "0050", "0600", "0000")
            G_FromDate = "2026/12/01" : G_ToDate = "2026/12/31"
            ' Group 1 holds channels 1 and 2; channel 2 is also in category 3.
            G_GroupCh(1, 1) = 1 : G_GroupCh(1, 2) = 2 : G_GroupChCount(1) = 2 : G_ChBunrui(2) = 3
            ' Type 2 with number 1 selects group 1; type 3 with number 3 below selects category 3.
            G_ShiteiType = 2 : G_ShiteiNo = 1
            DoGetEcoData()
            Dim sGroup = G_EcoShiyouTimeGouKei
            G_ShiteiType = 3 : G_ShiteiNo = 3
            DoGetEcoData()
            ' 48 × 1200 = 57600 s per channel, so the group gives 2 × 57600 = 115200 and the
            ' category, holding only channel 2, gives 57600.
            Assert.Equal(DoGetTimeFormatForSec(2 * 57600) & " " & DoGetTimeFormatForSec(57600), sGroup & " " & G_EcoShiyouTimeGouKei)
        End Sub

        <Fact>
        Public Sub ControlTimeOffset_LargerThanTheStopTime_EndsTheStopAtZero()
            ' control 600 s, stop 300 s, usage 900 s: +1200 s moves control up to 1800 - usage
            G_EcoSeigyoTimeADJUST(2) = 1200
            ' The expected result puts control and usage at 900 each, filling the 1800 s half
            ' hour, with stop ending at 0 rather than below it.
            Dim iCtl = 600, iStop = 300, iUse = 0
            DoAdjVal(iCtl, iStop, iUse, 0, 2)
            ' The offset is reset so later tests see none.
            G_EcoSeigyoTimeADJUST(2) = 0
            Assert.Equal("900 0 900", iCtl & " " & iStop & " " & iUse)
        End Sub

        <Fact>
        Public Sub TenLocations_ThePickerShowsThem_AndTheTenthStaysCurrent()
            Setup()
            ' Location 10 is named current, and ten are listed, with IP 127.0.0.i, port 50000 and
            ' name Li.
            MakeFile("FOLDER.INI", "[SYSTEM]" & vbCrLf & "CURRENTFOLDERNO=10" & vbCrLf & "[FOLDER]" & vbCrLf &
                     String.Concat(Enumerable.Range(1, 10).Select(Function(i) $"IP{i:00}=127.0.0.{i}{vbCrLf}PORT{i:00}=50000{vbCrLf}NAME{i:00}=L{i}{vbCrLf}")))
            DoDataPath_ReadInf_CurrentGRP()
            Dim sCurrent = G_CurrentGRPNo & " " & DoMultiGRP_RetLocName(G_CurrentGRPNo)
            Using f As New FrmSelectGRP
                f.Show()
                ' The current number and its name are 10 and L10, and the picker shows ten visible
                ' buttons.
                Assert.Equal("10 L10 10", sCurrent & " " & f.Controls.OfType(Of Button).Count(Function(b) b.Visible))
            End Using
            ' These globals are reset, because Setup does not clear G_FolderInfNum.
            G_CurrentGRPNo = 0 : G_FolderInfNum = 0
        End Sub

        <Theory>
        <InlineData(5000, 0)>
        <InlineData(5004, 0)>
        <InlineData(9100, 0)>
        <InlineData(5003, -1)>
        <InlineData(4999, -1)>
        Public Sub LicenceNumber_GrantsThisProgramByItsBitOrAll(iNo As Integer, iExpected As Integer)
            ' The licence number is set directly; the check for this program returns 0 when
            ' granted and −1 when refused.
            G_LicensedNo = iNo
            Dim iRet = DoLicenseCheck_RetLicenceExistFlag(GC_APPLI_LICENSE_03ECV)
            ' The flags are cleared before the assertion, so a failing case leaves no licence
            ' behind for other tests.
            G_HaveLicense = 0 : G_HaveMailLicense = 0
            Assert.Equal(iExpected, iRet)
        End Sub
    End Class
End Namespace
