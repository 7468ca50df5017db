Imports System.IO
Imports System.Reflection
Imports Xunit
Imports GalvoRoDemandViewer
Imports Tests.Common

Namespace GalvoRoDemandViewerTests
    ''' <summary>
    ''' The jobs of 002 (demand viewer), run through its forms and modules in a scratch working folder
    ''' that holds its "C:\..." data folders.
    ''' </summary>
    Public Class DemandViewerTests
        ''' <summary>
        ''' Sets the group-0 paths and a fresh ClsGlaphView before any form is created, so graph
        ''' state from an earlier test does not carry over into this one.
        ''' </summary>
        Private Shared Function Setup() As String
            Dim sDir = EnterTempDir()
            Directory.CreateDirectory("C:/GRP01")
            G_MyPath = sDir
            G_CurrentGRPNo = 0
            G_MyIniPath = "C:\GRP01\Eco.ini"
            G_MyScreenIniPath = Path.Combine(sDir, "DemandViewer_Screen.ini")
            clGlaph = New ClsGlaphView
            Return sDir
        End Function

        ''' <summary>A month file with day 1 at 100.0 kW (predicted 120.0) in every half-hour.</summary>
        Private Shared Sub DmdFile(dt As Date)
            Dim sb As New Text.StringBuilder()
            For i As Integer = 0 To 47
                ' Writes one line per half hour: the date fixed to day 1, the time from 00:00 in
                ' steps of 30 minutes (i = 3 gives "01:30"), demand "01000" and prediction "01200"
                ' in 0.1 kW (100.0 and 120.0 kW), then flag 0.
                sb.Append(dt.ToString("yy/MM/01") & vbTab & (i \ 2).ToString("00") & ":" & ((i Mod 2) * 30).ToString("00") & vbTab & "01000" & vbTab & "01200" & vbTab & "0" & vbCrLf)
            Next
            ' The file is named DMD plus yyMM, the name the viewer and the fetch job both use.
            MakeFile("C:/ECDMLOG/DMD" & dt.ToString("yyMM") & ".TXT", sb.ToString())
        End Sub

        <Fact>
        Public Sub Start_ShowsTheMonthGraphOfTheCurrentMonth()
            Setup()
            DmdFile(Now)
            G_SelectY = Now.ToString("yyyy") : G_SelectM = Now.ToString("MM") : G_SelectD = Now.ToString("dd")
            Using fr As New FrmVelmelinDemandViewer, bmp As New Bitmap(600, 400), g = Graphics.FromImage(bmp)
                fr.Show()
                Assert.Equal(2, clGlaph.DoGetGraphType())
                ' The day-1 demand from the file, 01000 in 0.1 kW, is held as the text "100.0".
                Assert.Equal("100.0", G_DMData(1, 0, 1))
                Invoke(fr, "PictureBox1_Paint", fr.PictureBox1, New PaintEventArgs(g, New Rectangle(0, 0, 600, 400)))
                Assert.Equal(G_bGlaphBackColoer.ToArgb(), bmp.GetPixel(300, 120).ToArgb())
            End Using
        End Sub

        <Fact>
        Public Sub MonthWithoutFile_ShowsAnEmptyGraph()
            Setup()
            DmdFile(#11/1/2026#)
            Using fr As New FrmVelmelinDemandViewer
                fr.Show()
                G_LineBar = 1   '棒グラフ
                Dim Day1Bar = Function()
                                  Using bmp As New Bitmap(fr.PictureBox1.Width, fr.PictureBox1.Height), g = Graphics.FromImage(bmp)
                                      Invoke(fr, "PictureBox1_Paint", fr.PictureBox1, New PaintEventArgs(g, New Rectangle(Point.Empty, bmp.Size)))
                                      Return bmp.GetPixel(65, bmp.Height - 25).ToArgb()
                                  End Using
                              End Function
                ' Only November 2026 has a file. November's day-1 bar gets the bar colour, while
                ' August, with no file, shows only background at the same pixel.
                fr.DateTimePicker1.Value = #11/10/2026#
                Assert.Equal(G_bBarColoer.ToArgb(), Day1Bar())
                fr.DateTimePicker1.Value = #8/10/2026#
                Assert.Equal(G_bGlaphBackColoer.ToArgb(), Day1Bar())
            End Using
        End Sub

        <Fact>
        Public Sub Summary_OfThePickedMonth_IsShownOnTheMainWindow()
            Setup()
            DmdFile(#2/1/2024#)
            Using fr As New FrmVelmelinDemandViewer
                fr.Show()
                fr.DateTimePicker1.Value = #2/10/2024#
                ' All 48 slots are equal, so the first one, day 1 at 0:00, is reported as the
                ' maximum. Totals: 48 x 100.0 kW x 0.5 h = 2400.0 kWh actual, 48 x 120.0 x 0.5 =
                ' 2880.0 kWh predicted, and 480.0 kWh saving.
                Assert.Equal("最大デマンド(kW): 100.0  1日 0:00", fr.lblMaxDemandVal.Text)
                Assert.Equal({"実績合計(kWh): 2400.0", "予測合計(kWh): 2880.0", "削減量(kWh): 480.0"}, {fr.lblSeigyoVal.Text, fr.lblYosokuVal.Text, fr.lblSyoueneVal.Text})
                ' One row per day of February 2024, a leap year, even though only day 1 has data.
                Assert.Equal(29, fr.grDmdData.Rows.Count)
                Assert.Equal({"2024年02月01日", "100.0", "0:00", "120.0", "2400.0", "2880.0", "480.0", "この時限は通常動作"},
                             fr.grDmdData.Rows(0).Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value)).ToArray())
            End Using
        End Sub

        <Fact>
        Public Sub Fetch_WritesTheMonthFromTheUnit_AndAnRReplyIsReported()
            Setup()
            Dim prc As Process = Nothing
            Dim iPort = StartUnit(prc)
            Dim main = GalvoRoDemandViewer.My.MyProject.Forms.FrmVelmelinDemandViewer
            Try
                ' COM_TCP=1 selects the TCP link. The address and port are set in globals before
                ' DoCOM_Init reads them.
                MakeFile("PROTOCOL.INI", "[COMSELECT]" & vbCrLf & "COM_TCP=1" & vbCrLf)
                G_TCP_IPADR = "127.0.0.1" : G_TCP_PORTNO = iPort
                Invoke(main, "DoCOM_Init")
                ' Year and month are passed as Long so the reflective call finds a matching
                ' parameter list.
                Assert.Equal(0, Invoke(GalvoRoDemandViewer.My.MyProject.Forms.FrmGetDmdData, "DoGet1M", 2024L, 2L))
                Dim lines = File.ReadAllLines("C:/ECDMLOG/DMD2402.TXT")
                ' 29 days x 48 half hours, with the last line being the 29th at 23:30.
                Assert.Equal(29 * 48, lines.Length)
                Assert.StartsWith("24/02/29" & vbTab & "23:30" & vbTab, lines(29 * 48 - 1))
                Assert.DoesNotContain(lines, Function(s) s.EndsWith("00000" & vbTab & "00000" & vbTab & "9"))

                G_DataGetFlag = 0
                main.DoSendBeOneCommand("XYZ")
                ' A command the unit does not know sets the flag to -99 within the wait.
                Assert.Equal(-99, DoWaitUntilFlagChange(10))

                ' a unit that refuses the day three times: the month ends as "other error", unsaved
                main.Dispose()   ' its link stays open: the program's next window links anew
                main = GalvoRoDemandViewer.My.MyProject.Forms.FrmVelmelinDemandViewer
                G_TCP_PORTNO = StartRefusingUnit()
                Invoke(main, "DoCOM_Init")
                ' Against a unit that refuses every request, the month returns -2 and no month
                ' file is written.
                Assert.Equal(-2, Invoke(GalvoRoDemandViewer.My.MyProject.Forms.FrmGetDmdData, "DoGet1M", 2024L, 3L))
                Assert.False(File.Exists("C:/ECDMLOG/DMD2403.TXT"))
            Finally
                ' Runs even when an assertion fails, so the unit process and the window do not
                ' outlive the test.
                prc.Kill()
                main.Close()
            End Try
        End Sub

        <Fact>
        Public Sub Settings_AreSavedToEcoIni_AndReadAtStart()
            Setup()
            Using f As New FrmDmdCont
                f.Show() : f.txtDmdCont.Text = "350" : f.CmdSubmit.PerformClick()
            End Using
            Using f As New FrmMasInv
                f.Show() : f.txtVo.Text = "200" : f.txtPowRate.Text = "0.85" : f.CmdSubmit.PerformClick()
            End Using
            ' The globals are zeroed so that the values seen afterwards can only have come from
            ' Eco.ini when the main window starts.
            G_DmdCont = 0 : G_VoH = 0 : G_PowerRate = 0
            Using fr As New FrmVelmelinDemandViewer
                fr.Show()
            End Using
            Assert.Equal({350.0, 200.0, 0.85}, {G_DmdCont, G_VoH, G_PowerRate})
        End Sub

        <Fact>
        Public Sub GraphSettings_AreSaved_AndAppliedAtStart()
            Setup()
            G_LineBar = 0
            Using f As New FrmGlaphSetting
                f.Show() : f.rbBar.Checked = True : f.BtnExit.PerformClick()
            End Using
            ' Writes RGB 1, 2, 3 under ForeColor. DoInitColSetting then reads back both the bar
            ' choice and this colour.
            DoSetIniColoer("ForeColor", 1, 2, 3)   'as the colour buttons save
            G_LineBar = 0
            DoInitColSetting()
            Assert.Equal(1, G_LineBar)
            Assert.Equal(Color.FromArgb(1, 2, 3), G_bForeColor)
        End Sub

        <Fact>
        Public Sub ExcelList_IsWrittenFromTheTemplate()
            Setup()
            DmdFile(#2/1/2024#)
            G_SelectY = "2024" : G_SelectM = "02"
            Using fr As New FrmVelmelinDemandViewer
                Invoke(fr, "OutExcelToolStripMenuItem_Click", Nothing, EventArgs.Empty)
            End Using
            ' The list goes to OutPut under the program's base directory, named by the group-0
            ' location name and yyyyMM.
            Dim sOut = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "OutPut", DoMultiGRP_RetLocName(0) & "_DemmandList202402.xls")
            Try
                Dim book = New Microsoft.Office.Interop.Excel.Application().Workbooks.Open(sOut)
                Dim sheet As Microsoft.Office.Interop.Excel.Worksheet = book.Worksheets(1)
                ' Row 15 holds day 1: its label in B and its demand in kW in C.
                Assert.Equal("1日", sheet.Range("B15").Value)
                Assert.Equal(100.0, CDbl(sheet.Range("C15").Value))
            Finally
                File.Delete(sOut)
                ' The OutPut folder is removed only when it is empty, so files left by other runs
                ' stay.
                If Directory.GetFiles(Path.GetDirectoryName(sOut)).Length = 0 Then Directory.Delete(Path.GetDirectoryName(sOut))
            End Try
        End Sub
    End Class
End Namespace
