' Lets the user pick a date range, a target (everything, one group, one category or one channel)
' and which of four Excel reports to produce, then runs ReadExcel once per checked report, or once
' per calendar month when monthly output is chosen. Selections are handed over through shared
' globals (G_FromDate, G_ToDate, G_ShiteiType, G_ShiteiNo, G_SelectY, G_SelectM), set just before
' each ReadExcel call. On load, the defaults and label array are set up, texts are swapped for the
' active language, and the radio buttons are clicked. A one-shot timer then turns on the per-day
' display of whether data files exist for the chosen month.
Option Compare Text

Public Class FrmPrintEcoExcel

    ''' <summary>
    ''' Target kind chosen by the radio buttons (1 everything, 2 group, 3 category, 4 channel);
    ''' copied into G_ShiteiType before each run.
    ''' </summary>
    Private SelRadio As Integer
    ''' <summary>
    ''' 0 means the whole range goes to one ReadExcel call per report; 1 means the range is split
    ''' into calendar months.
    ''' </summary>
    Private SelMonthType As Integer

    'データ存在チェック表示用
    Private Const C_MAX_DAY As Integer = 31
    ''' <summary>
    ''' Indexed by day number 1 to 31 once DoLabelWARIATE has filled it; element 0 stays empty.
    ''' </summary>
    Private lblDayFileStst() As Label


    Private C_DAYFILESTST_MOJI As String = "●"
    ''' <summary>
    ''' Day-mark colours: light green when every per-unit file check for that day returned 0, red
    ''' when none did, yellow when only some did.
    ''' </summary>
    Private C_DAYFILESTS_COL_EXIST As Color = Color.LightGreen
    Private C_DAYFILESTS_COL_BOTH As Color = Color.Yellow
    Private C_DAYFILESTS_COL_NONEXIST As Color = Color.Red

    ''' <summary>
    ''' Stays 0 during loading so that picker changes made by DoInit do not start the file scan;
    ''' tmrOneTime sets it to 1.
    ''' </summary>
    Private Loc_EnableToDispFileExistStatus As Integer = 0

    '日替わり用
    Private Loc_AllTotalOutMsg As String = "全体の集計を出力します"
    Private Loc_GroupOutMsg As String = "出力するグループを選択してください"
    Private Loc_CategoryOutMsg As String = "出力する分類を選択してください"
    Private Loc_CHOutMsg As String = "出力するチャネルを選択してください"
    Private Loc_EndMsg As String = "Excel出力処理が完了しました。"
    Private Loc_XLSName1 As String = "稼動時間状況一覧表"
    Private Loc_XLSName2 As String = "月間使用電力量状況グラフ"
    Private Loc_XLSName3 As String = "消費電力一覧表"
    Private Loc_XLSName4 As String = "制御電力一覧表"

#Region "FORM INITIALIZE"

    ''' <summary>
    ''' Sets colours and the template and output folders, creating the output folder if needed, then
    ''' preselects the whole previous month.
    ''' </summary>
    Private Sub DoInit()

        Dim DtNow As Date = Now

        Me.Icon = G_MyIcon
        Me.BackColor = G_bBackColoer

        Me.GroupBox1.ForeColor = G_bForeColor
        Me.GroupBox2.ForeColor = G_bForeColor
        Me.GroupBox3.ForeColor = G_bForeColor
        Me.GroupBox4.ForeColor = G_bForeColor

        G_TemplateDir = My.Application.Info.DirectoryPath & "\Template"
        G_OutputDir = My.Application.Info.DirectoryPath & "\OutPut"

        If System.IO.Directory.Exists(G_OutputDir) = False Then
            'フォルダ該当なし（作る）
            System.IO.Directory.CreateDirectory(G_OutputDir)
        End If
        '
        DoExcelFileNameInit1()

        ' When the current month is January, the month becomes 12 of the previous year, so the
        ' range is December 1 to December 31 of that year.
        Dim Y1, M1 As Integer
        Y1 = DtNow.Year
        M1 = DtNow.Month - 1
        If M1 < 1 Then
            M1 = 12
            Y1 = Y1 - 1
        End If

        Dim D1 As Date = DateSerial(Y1, M1, 1)
        ' Day 1 of the following month minus one day gives the last day; DateSerial carries month
        ' 13 into January of the next year.
        Dim D2 As Date = DateSerial(Y1, M1 + 1, 1).AddDays(-1)
        DateTimePicker1.Value = (Format(D1, "yyyy/MM/dd"))
        DateTimePicker2.Value = (Format(D2, "yyyy/MM/dd"))

    End Sub

    ''' <summary>
    ''' Must run after DoInit and DoSwitchingLanguage; it builds the day-label array before anything
    ''' indexes it.
    ''' </summary>
    Private Sub DoInitScreen()

        Stlbl1.Text = ""
        '
        DoLabelWARIATE()
        Dim ix As Integer
        For ix = 1 To C_MAX_DAY
            lblDayFileStst(ix).Text = C_DAYFILESTST_MOJI
        Next
        ' With the enable flag still 0 here, this call only hides the status panel.
        DoDispFileExistStatus()

        DoDispDateTime()

    End Sub

    Private Sub DoDispDateTime()

        StTime.Text = ""

    End Sub

    ''' <summary>
    ''' Shows the panel but hides every day mark, so that only the days in the current range are
    ''' shown again by the caller.
    ''' </summary>
    Private Sub DoVisibleOffAllDayFileSts()

        pnlDayStatus.Visible = True

        Dim ix As Integer
        For ix = 1 To C_MAX_DAY
            lblDayFileStst(ix).Visible = False
        Next
    End Sub
#End Region

#Region "データが存在する家庭のチェック"
    ''' <summary>
    ''' Colours one mark per day in the selected range by checking every unit's data file for that
    ''' day; runs only when both pickers fall in the same month, otherwise the panel stays hidden.
    ''' </summary>
    Private Sub DoDispFileExistStatus()

        Dim intChk As Integer
        Dim year As Integer
        Dim month As Integer

        pnlDayStatus.Visible = False

        ' Skipped until tmrOneTime fires, so the file checks do not run during form loading.
        If Loc_EnableToDispFileExistStatus = 0 Then Exit Sub

        Dim Moto As DateTime = System.DateTime.Parse(DateTimePicker1.Value)
        Dim Saki As DateTime = System.DateTime.Parse(DateTimePicker2.Value)

        If Moto.Year = Saki.Year And Moto.Month = Saki.Month Then

            Dim kikan As String
            Dim sDay As Integer = Moto.Day
            Dim eday As Integer = Saki.Day
            If sDay < 1 Then
                sDay = 1
            End If
            If sDay > eday Then Exit Sub
            '
            year = Moto.Year
            month = Moto.Month
            ' The end day is capped at the month length reported by KSPDaysInMonth, so only labels
            ' for real days are touched.
            Dim EndDayInMonth As Integer = KSPDaysInMonth(year, month)
            If eday > EndDayInMonth Then
                eday = EndDayInMonth
            End If
            DoVisibleOffAllDayFileSts()
            For i As Integer = sDay To eday
                If i >= sDay AndAlso i <= eday Then
                    '
                    Dim cntFileExist As Integer = G_NumKOKI
                    For ix As Integer = 1 To G_NumKOKI

                        kikan = DoMakeVelmeLinFileFullPathECO(year, month, i, ix)
                        'ファイルの存在確認
                        intChk = DoEcoCheckDataFile(1, kikan)
                        If intChk = 0 Then
                            cntFileExist = cntFileExist - 1
                        End If
                    Next
                    If cntFileExist = 0 Then
                        lblDayFileStst(i).ForeColor = C_DAYFILESTS_COL_EXIST
                    Else
                        If cntFileExist = G_NumKOKI Then
                            lblDayFileStst(i).ForeColor = C_DAYFILESTS_COL_NONEXIST
                        Else
                            lblDayFileStst(i).ForeColor = C_DAYFILESTS_COL_BOTH
                        End If
                    End If
                    lblDayFileStst(i).Visible = True
                End If
            Next i
        End If


    End Sub
    Private Sub DoLabelWARIATE()
        Dim ix As Integer

        ' ReDim gives indexes 0 to 31, so a day number can be used as the index directly.
        ReDim lblDayFileStst(C_MAX_DAY)

        ix = 0
        ix = ix + 1 : lblDayFileStst(ix) = lblDaySts01
        ix = ix + 1 : lblDayFileStst(ix) = lblDaySts02
        ix = ix + 1 : lblDayFileStst(ix) = lblDaySts03
        ix = ix + 1 : lblDayFileStst(ix) = lblDaySts04
        ix = ix + 1 : lblDayFileStst(ix) = lblDaySts05
        ix = ix + 1 : lblDayFileStst(ix) = lblDaySts06
        ix = ix + 1 : lblDayFileStst(ix) = lblDaySts07
        ix = ix + 1 : lblDayFileStst(ix) = lblDaySts08
        ix = ix + 1 : lblDayFileStst(ix) = lblDaySts09
        ix = ix + 1 : lblDayFileStst(ix) = lblDaySts10
        ix = ix + 1 : lblDayFileStst(ix) = lblDaySts11
        ix = ix + 1 : lblDayFileStst(ix) = lblDaySts12
        ix = ix + 1 : lblDayFileStst(ix) = lblDaySts13
        ix = ix + 1 : lblDayFileStst(ix) = lblDaySts14
        ix = ix + 1 : lblDayFileStst(ix) = lblDaySts15
        ix = ix + 1 : lblDayFileStst(ix) = lblDaySts16
        ix = ix + 1 : lblDayFileStst(ix) = lblDaySts17
        ix = ix + 1 : lblDayFileStst(ix) = lblDaySts18
        ix = ix + 1 : lblDayFileStst(ix) = lblDaySts19
        ix = ix + 1 : lblDayFileStst(ix) = lblDaySts20
        '
        ix = ix + 1 : lblDayFileStst(ix) = lblDaySts21
        ix = ix + 1 : lblDayFileStst(ix) = lblDaySts22
        ix = ix + 1 : lblDayFileStst(ix) = lblDaySts23
        ix = ix + 1 : lblDayFileStst(ix) = lblDaySts24
        ix = ix + 1 : lblDayFileStst(ix) = lblDaySts25
        ix = ix + 1 : lblDayFileStst(ix) = lblDaySts26
        ix = ix + 1 : lblDayFileStst(ix) = lblDaySts27
        ix = ix + 1 : lblDayFileStst(ix) = lblDaySts28
        ix = ix + 1 : lblDayFileStst(ix) = lblDaySts29
        ix = ix + 1 : lblDayFileStst(ix) = lblDaySts30
        ix = ix + 1 : lblDayFileStst(ix) = lblDaySts31

    End Sub
#End Region


#Region "EVENT PROCEDURE"
    '印刷ボタン
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        GotoReadExcel(1)
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        GotoReadExcel(2)
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        GotoReadExcel(3)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        GotoReadExcel(4)
    End Sub
    ''' <summary>
    ''' 戻るボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        '
        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) <> 0 Then
            Exit Sub
        End If
        '
        Dim tFROM_DATET As String
        Dim Ayear1, Amonth1 As Integer
        'ファイルデータを取得
        '年月ごとは、年月の範囲個数分発生
        tFROM_DATET = DateTimePicker1.Value
        Dim FromDate As DateTime = System.DateTime.Parse(tFROM_DATET)
        Ayear1 = FromDate.Year
        Amonth1 = FromDate.Month
        '
        If DoLicenseDOFUNCCHECK3(Ayear1, Amonth1) <> 0 Then
            KSPLogging(G_TrialVer_Msg3)
            Exit Sub
        End If

        'GLOBAL VARIABLE INITIAL
        tmrDISP.Interval = 500
        tmrDISP.Enabled = True
        '
        Dim pSet1 As Integer
        Dim pSet2 As Integer
        Dim pSet3 As Integer
        Dim pSet4 As Integer
        pSet1 = 0
        pSet2 = 0
        pSet3 = 0
        pSet4 = 0
        ' Exit and Print are disabled until the synchronous report run returns.
        Btnsts(False)
        If chkPrintSet1.Checked = True Then
            pSet1 = 1
        End If
        If chkPrintSet2.Checked = True Then
            pSet2 = 1
        End If
        If chkPrintSet3.Checked = True Then
            pSet3 = 1
        End If
        If chkPrintSet4.Checked = True Then
            pSet4 = 1
        End If
        ' Each checkbox becomes a 1/0 flag, and one ReadExcel call is made per checked report.
        GotoReadExcel2(pSet1, pSet2, pSet3, pSet4)
        Me.TopMost = True
        Btnsts(True)
        Me.picANIMATION.Visible = False
        Call DoClearStatus()
        Call DoRefreshDISP()
        tmrDISP.Enabled = False
        ' G_ShiteiNo is 0 when GotoReadExcel2 stopped for lack of a target, so the completion
        ' message then stays hidden.
        If G_ShiteiNo <> 0 Then MsgBox(Loc_EndMsg, MsgBoxStyle.Information, Me.Text)

    End Sub

    ''' <summary>
    ''' Refills the list for the chosen target kind. Item 0 is always a prompt, and items 1 to 99
    ''' start with a two-digit number, so "05:name" parses back to 5 in GotoReadExcel2.
    ''' </summary>
    Private Sub RadioSelect(ByVal rIndex As Integer)

        Dim wGroupNo, wBunruiNo, wChNo As Integer


        SelRadio = rIndex

        ListBox1.Items.Clear()

        Select Case rIndex

            Case 1
                ListBox1.Items.Add(Loc_AllTotalOutMsg)
            Case 2
                ListBox1.Items.Add(Loc_GroupOutMsg)

                For wGroupNo = 1 To 99
                    ListBox1.Items.Add(Format(wGroupNo, "00") & ":" & G_GroupName(wGroupNo))
                Next

            Case 3
                ListBox1.Items.Add(Loc_CategoryOutMsg)

                For wBunruiNo = 1 To 99
                    ListBox1.Items.Add(Format(wBunruiNo, "00") & ":" & G_BunruiName(wBunruiNo))
                Next

            Case 4
                '

                ListBox1.Items.Add(Loc_CHOutMsg)

                For wChNo = 1 To 99
                    ListBox1.Items.Add(Format(wChNo, "00") & ":" & G_ChName(wChNo))
                Next


        End Select

    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        RadioSelect(1)
    End Sub
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        RadioSelect(2)
    End Sub
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RadioSelect(3)
    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        RadioSelect(4)
    End Sub
    '日時指定区間　ラジオボタンチェンジ
    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        ' Sets a single combined range (month total).
        SelMonthType = 0
    End Sub

    Private Sub RadioButton7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
        ' Sets per-month output; the load handler clicks this button, so monthly output is the
        ' default.
        SelMonthType = 1
    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        DoDateTimePicker1Proc()
    End Sub

    ''' <summary>
    ''' Moves the end picker to the last day of the start picker's month. That change raises
    ''' DateTimePicker2_ValueChanged, which refreshes the day marks.
    ''' </summary>
    Private Sub DoDateTimePicker1Proc()
        Dim tmpTime As DateTime = System.DateTime.Parse(DateTimePicker1.Value)
        Dim lYear As Integer = tmpTime.Year
        Dim lMonth As Integer = tmpTime.Month
        Dim EndDayInMonth As Integer = KSPDaysInMonth(lYear, lMonth)
        Dim tmpTime2 As DateTime = DateSerial(lYear, lMonth, EndDayInMonth)

        DateTimePicker2.Value = (Format(tmpTime2, "yyyy/MM/dd"))
    End Sub
    Private Sub DateTimePicker2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker2.ValueChanged
        ' Each end-date change redraws the per-day existence marks.
        DoDispFileExistStatus()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Reset before DoInit sets the pickers, so the existence scan stays off during loading.
        Loc_EnableToDispFileExistStatus = 0

        DoInit()

        ' Must precede DoInitScreen and the radio clicks, because RadioSelect fills the list from
        ' the localized prompt strings.
        DoSwitchingLanguage()

        DoInitScreen()
        RadioButton1.PerformClick()

        RadioButton7.PerformClick()

        '"データファイル有無"チェックOneTime　ON
        tmrOneTime.Interval = 400
        tmrOneTime.Enabled = True

    End Sub

    Private Sub tmrOneTime_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrOneTime.Tick
        tmrOneTime.Enabled = False

        Loc_EnableToDispFileExistStatus = 1
        '"データファイル有無"チェック
        DoDispFileExistStatus()

    End Sub

    Private Sub tmrDISP_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrDISP.Tick
        DoRefreshDISP()
    End Sub


    ''' <summary>
    ''' Runs one report for the picker range as it stands, without splitting it into months.
    ''' </summary>
    Private Sub GotoReadExcel(ByVal iType As Integer)

        G_FromDate = DateTimePicker1.Value
        G_ToDate = DateTimePicker2.Value

        G_ShiteiType = SelRadio
        ' The first two characters of the selected item give the target number. The prompt line
        ' has no leading digits, so Val returns 0 and the user is asked to choose.
        G_ShiteiNo = Val(Mid(ListBox1.SelectedItem, 1, 2))
        If G_ShiteiType = 1 Then
            G_ShiteiNo = 1
            '
        End If
        If G_ShiteiNo = 0 Then
            MsgBox("出力対象を指定してください")
            Exit Sub
        End If

        Call ReadExcel(iType)

    End Sub
    ''' <summary>
    ''' Puts the target into the globals, then runs the flagged reports either once for the whole
    ''' range or once for each calendar month the range touches.
    ''' </summary>
    Private Sub GotoReadExcel2(ByVal t1 As Integer, ByVal t2 As Integer, ByVal t3 As Integer, ByVal t4 As Integer)

        Dim FromDate As DateTime
        Dim ToDate As DateTime
        Dim tFROM_DATET As String
        Dim tEND_DATET As String
        'ファイルデータを取得
        '年月ごとは、年月の範囲個数分発生
        tFROM_DATET = DateTimePicker1.Value
        tEND_DATET = DateTimePicker2.Value
        FromDate = System.DateTime.Parse(tFROM_DATET)
        ToDate = System.DateTime.Parse(tEND_DATET)


        G_ShiteiType = SelRadio
        G_ShiteiNo = Val(Mid(ListBox1.SelectedItem, 1, 2))
        If G_ShiteiType = 1 Then
            G_ShiteiNo = 1
            '
        End If
        If G_ShiteiNo = 0 Then
            MsgBox("出力対象を指定してください")
            Exit Sub
        End If
        ' Example: a range from the 15th of March to the 10th of May in the same year gives three
        ' runs, for March 15–31, April 1–30 and May 1–10.
        If SelMonthType = 1 Then
            '月単位に出力
            Dim tTmpDt As DateTime
            Dim tDY, tDM As Integer
            For tDY = FromDate.Year To ToDate.Year
                G_SelectY = Format(tDY, "0000")
                For tDM = 1 To 12
                    G_SelectM = Format(tDM, "00")
                    ' Months before the start month in the first year, and months after the end
                    ' month in the last year, are skipped.
                    If tDY = FromDate.Year And tDM < FromDate.Month Then
                        'NOP
                    ElseIf tDY = ToDate.Year And tDM > ToDate.Month Then
                        'NOP
                    Else
                        ' Only the first and last months keep the picked day; the months between
                        ' run from day 1 to month end.
                        If tDY = FromDate.Year And tDM = FromDate.Month Then
                            G_FromDate = tDY.ToString("0000") + "/" + tDM.ToString("00") + "/" + FromDate.Day.ToString("00")
                        Else
                            G_FromDate = tDY.ToString("0000") + "/" + tDM.ToString("00") + "/" + "01"
                        End If
                        If tDY = ToDate.Year And tDM = ToDate.Month Then
                            G_ToDate = tDY.ToString("0000") + "/" + tDM.ToString("00") + "/" + ToDate.Day.ToString("00")
                        Else
                            ' For December, month 13 rolls into January of the next year, so one
                            ' day earlier is the 31st.
                            tTmpDt = DateSerial(tDY, tDM + 1, 1).AddDays(-1)
                            G_ToDate = tDY.ToString("0000") + "/" + tDM.ToString("00") + "/" + tTmpDt.Day.ToString("00")
                        End If
                        If t1 = 1 Then Call ReadExcel(1)
                        If t2 = 1 Then Call ReadExcel(2)
                        If t3 = 1 Then Call ReadExcel(3)
                        If t4 = 1 Then Call ReadExcel(4)
                        '
                    End If
                Next
            Next
        Else
            ' In combined mode, the picker strings are passed to ReadExcel unchanged.
            G_FromDate = tFROM_DATET
            G_ToDate = tEND_DATET
            If t1 = 1 Then Call ReadExcel(1)
            If t2 = 1 Then Call ReadExcel(2)
            If t3 = 1 Then Call ReadExcel(3)
            If t4 = 1 Then Call ReadExcel(4)
        End If
    End Sub

#End Region

#Region "ボタンの有効化・無効化"
    ''' <summary>
    ''' Enables or disables the Exit and Print buttons together.
    ''' </summary>
    Private Sub Btnsts(ByVal bSts As Boolean)
        BtnExit.Enabled = bSts
        BtnPrint.Enabled = bSts
    End Sub
#End Region

#Region "FLASH MESSAGE"
    Private Sub DoClearStatus()
        Stlbl1.Text = ""
    End Sub

    ''' <summary>
    ''' Forces an immediate repaint so status text shows while the UI thread is busy.
    ''' </summary>
    Private Sub DoRefreshDISP()
        StatusStrip1.Refresh()
        Call Me.Update()
    End Sub
    ''' <summary>
    ''' 出力中
    ''' </summary>
    ''' <param name="xlsType"></param>
    ''' <param name="sPhase"></param>
    ''' <param name="intMonth"></param>
    ''' <param name="intDay"></param>
    ''' <remarks></remarks>
    Public Sub DoDispStatus(ByVal xlsType As Integer, _
                            ByVal sPhase As String, _
                            ByVal intMonth As Integer, _
                            ByVal intDay As Integer)

        ' Builds "name:phase,month,day" and leaves a field empty when its number is 0 or less. For
        ' example, report 3 with phase "R", month 4 and day 0 gives the third report name followed
        ' by ":R,4,".
        Dim sSTATUS As String

        sSTATUS = ":" & sPhase & ","
        If intMonth > 0 Then
            sSTATUS = sSTATUS & intMonth.ToString
        Else
            'NOP
        End If
        sSTATUS = sSTATUS & ","
        If intDay > 0 Then
            sSTATUS = sSTATUS & intDay.ToString
        Else
            'NOP
        End If

        Stlbl1.Text = DoRetXLSName(xlsType) & sSTATUS

    End Sub


    Private Function DoRetXLSName(ByVal xlsType As Integer) As String

        Dim rSTR As String


        ' Any value other than 1 to 3 falls to the fourth report name.
        Select Case xlsType

            Case 1
                rSTR = Loc_XLSName1
            Case 2
                rSTR = Loc_XLSName2
            Case 3
                rSTR = Loc_XLSName3
            Case Else
                rSTR = Loc_XLSName4

        End Select

        DoRetXLSName = rSTR

    End Function
#End Region

#Region "LANGUAGE-SWITCHING"
    ''' <summary>
    ''' Language 0 keeps the Japanese texts from the designer and field defaults; any other value
    ''' replaces them with entries from the resource arrays.
    ''' </summary>
    Private Sub DoSwitchingLanguage()

        If G_Language = 0 Then
            Exit Sub
        End If
        '日本語リソースをローカルに退避する
        '言語スイッチ後のリソース
        '0("データ読込み中")
        '1("エクセル設定")
        '2("エクセル出力")
        '3("設定作成")
        '4("分類名称設定")
        '5("出力先設定")
        'COMMONリソース
        '0("戻る")
        '1("実行")
        '2("印刷")
        '
        'FRMPRINTECOEXCEL リソース
        '0	"エクセル出力"
        '1	"月合算"
        '2	"月単位"
        '3	"印刷指定"
        '4	"印刷項目"
        '5	"期間"
        '6	"全体"
        '7	"グループ"
        '8	"Ｃｈ"
        '9	"稼働時間状況一覧表"
        '10	"月間使用電力量状況グラフ別表"
        '11	"消費電力一覧表"
        '12	"制御電力一覧表"
        'コメント
        '13	"全体の集計を出力します"
        '14	"出力するグループを選択してください"
        '15	"出力する分類を選択してください"
        '16	"出力するチャネルを選択してください"
        '17	"稼動時間状況一覧表"
        '18	"月間使用電力量状況グラフ"
        '19	"消費電力一覧表"
        '20	"制御電力一覧表"
        '21  "Excel出力処理が完了しました。"

        Me.Text = G_FRMPRINTECOEXCEL(0)

        Me.BtnExit.Text = G_COMMON(0)
        Me.BtnPrint.Text = G_COMMON(21)


        Me.RadioButton6.Text = G_FRMPRINTECOEXCEL(1)
        Me.RadioButton7.Text = G_FRMPRINTECOEXCEL(2)


        Me.GroupBox2.Text = G_FRMPRINTECOEXCEL(3)
        Me.GroupBox1.Text = G_FRMPRINTECOEXCEL(4)
        Me.GroupBox3.Text = G_FRMPRINTECOEXCEL(5)

        Me.RadioButton1.Text = G_FRMPRINTECOEXCEL(6)
        Me.RadioButton2.Text = G_FRMPRINTECOEXCEL(7)
        Me.RadioButton4.Text = G_FRMPRINTECOEXCEL(8)


        ' Each call moves the checkboxes another 10 pixels left, so this runs once per form load.
        chkPrintSet1.Left = chkPrintSet1.Left - 10
        chkPrintSet2.Left = chkPrintSet2.Left - 10
        chkPrintSet3.Left = chkPrintSet3.Left - 10
        chkPrintSet4.Left = chkPrintSet4.Left - 10

        Me.chkPrintSet1.Text = G_FRMPRINTECOEXCEL(9)
        Me.chkPrintSet2.Text = G_FRMPRINTECOEXCEL(10)
        Me.chkPrintSet3.Text = G_FRMPRINTECOEXCEL(11)
        Me.chkPrintSet4.Text = G_FRMPRINTECOEXCEL(12)


        ' These overwrite the field defaults and are used by the next RadioSelect and DoDispStatus
        ' calls.
        Loc_AllTotalOutMsg = G_FRMPRINTECOEXCEL(13)
        Loc_GroupOutMsg = G_FRMPRINTECOEXCEL(14)
        Loc_CategoryOutMsg = G_FRMPRINTECOEXCEL(15)
        Loc_CHOutMsg = G_FRMPRINTECOEXCEL(16)

        Loc_XLSName1 = G_FRMPRINTECOEXCEL(17)
        Loc_XLSName2 = G_FRMPRINTECOEXCEL(18)
        Loc_XLSName3 = G_FRMPRINTECOEXCEL(19)
        Loc_XLSName4 = G_FRMPRINTECOEXCEL(20)

        Loc_EndMsg = G_FRMPRINTECOEXCEL(21)


    End Sub
#End Region

End Class
