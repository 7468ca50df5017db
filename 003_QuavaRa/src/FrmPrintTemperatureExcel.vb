' Lets the user pick one channel and a date range, then calls MakeTemperatureExcel once per day in
' that range and reports each result. Load applies language strings first and then DoInit, because
' DoInit copies Loc_MSG9 to Loc_MSG11 into the channel list and the template names. The print
' button stores the channel number in the shared G_ShiteiNo and resets the shared
' G_ExcelTemperatureMakeCnt. DoGotoReadExcel2 then splits the range into month slices, and
' DoGotoReadExcel2Sub walks each slice day by day, logging failures to ListBox2 through
' DoDispText2.
Option Compare Text
Option Explicit On

Public Class FrmPrintTemperatureExcel
    ''' <summary>
    ''' Default messages, replaced by DoSwitchingLanguage when G_Language is nonzero.
    ''' </summary>
    Private Loc_MSG1 As String = "エクセル出力(温度データ)"
    Private Loc_MSG2 As String = "出力対象CH#を指定してください"
    Private Loc_MSG3 As String = "温度データの作成処理が完了しました。"
    Private Loc_MSG4 As String = "データ処理中..."
    Private Loc_MSG5 As String = " データOK"
    Private Loc_MSG6 As String = "データ処理完了."
    Private Loc_MSG7 As String = " データありません."
    Private Loc_MSG8 As String = "データ処理完了(NG)."
    Private Loc_MSG9 As String = "出力するチャネルを選択してください"
    ''' <summary>
    ''' Both names keep a leading backslash and are stored as entries 1 and 2 of
    ''' G_ExlFileTemperature in DoInit.
    ''' </summary>
    Private Loc_MSG10 As String = "\温度一覧表"
    Private Loc_MSG11 As String = "\温度一覧"

    Private Sub DoInit()

        Dim wDayTmp As Date

        Dim wNow As System.DateTime
        wNow = Now
        Dim wID As Integer

        Me.Icon = G_MyIcon
        Me.BackColor = G_bBackColoer  '#Mod20131119
        GroupBox3.ForeColor = G_bForeColor   '#Mod20131121
        lblStatus.ForeColor = G_bForeColor   '#Mod20131121

        ' The output folder is created here, so it exists before any day is processed.
        G_TemplateDir = My.Application.Info.DirectoryPath & "\Template"
        G_OutputDir = My.Application.Info.DirectoryPath & "\OutPut"
        If IO.Directory.Exists(G_OutputDir) = False Then
            IO.Directory.CreateDirectory(G_OutputDir)
        End If


        G_ExlFileTemperature(1) = Loc_MSG10 '"\温度一覧表"
        G_ExlFileTemperature(2) = Loc_MSG11 '"\温度一覧"

        '日付設定
        wDayTmp = DateSerial(wNow.Year, wNow.Month, wNow.Day)

        ' Both pickers start at today's midnight, so the default range is a single day.
        Dim wDate2 As Date = wDayTmp
        DateTimePicker1.Value = Format(wDayTmp, "yyyy/MM/dd")
        DateTimePicker2.Value = Format(wDate2, "yyyy/MM/dd")

        'ch情報取得
        ListBox1.Items.Add(Loc_MSG9) '"出力するチャネルを選択してください")
        ' Row 0 is the prompt, and row k is channel k with a two-digit prefix such as "07:".
        ' BtnPrint reads those two characters back.
        For wID = 1 To 99
            ListBox1.Items.Add(Format(wID, "00") & ":" & G_ChName(wID))
        Next

    End Sub
    Private Sub FrmPrintTemperatureExcel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblStatus.BackColor = Color.Transparent
        lblStatus.Text = ""
        ListBox1.HorizontalScrollbar = True
        ListBox1.Items.Clear()
        ListBox2.HorizontalScrollbar = True
        ListBox2.Items.Clear()

        ' Must run before DoInit so that the translated Loc_MSG9 to Loc_MSG11 are the ones copied.
        DoSwitchingLanguage()
        DoInit()
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()

    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        Dim wMSG1 As String = Loc_MSG1
        ' The prompt row, or no selection, gives Val a non-numeric string and so yields 0, which
        ' is rejected below.
        G_ShiteiNo = Val(Mid(ListBox1.SelectedItem, 1, 2))
        If G_ShiteiNo = 0 Then
            MsgBox(Loc_MSG2, MsgBoxStyle.Exclamation, wMSG1)  '"出力対象CH#を指定してください", MsgBoxStyle.Exclamation, wMSG1)
            Exit Sub
        End If

        ' Both buttons stay disabled until the whole range has run, so the work cannot be
        ' restarted or the form closed halfway.
        BtnPrint.Enabled = False
        BtnExit.Enabled = False
        lblStatus.Text = ""
        ListBox2.Items.Clear()

        ' The count rises once per day attempted, failed days included, so the completion message
        ' appears whenever at least one day was tried.
        G_ExcelTemperatureMakeCnt = 0
        DoGotoReadExcel2()
        If G_ExcelTemperatureMakeCnt > 0 Then MsgBox(Loc_MSG3, MsgBoxStyle.Information, wMSG1)  '"温度データの作成処理が完了しました。", MsgBoxStyle.Information, wMSG1)

        lblStatus.Text = ""
        BtnExit.Enabled = True
        BtnPrint.Enabled = True
    End Sub

    ''' <summary>
    ''' Picking a start date resets the end date to the same day, so the end must be set after the
    ''' start.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        Dim wDate1 As String = DateTimePicker1.Value
        DateTimePicker2.Value = wDate1
    End Sub

    Private Sub DoGotoReadExcel2()
        Dim wDateFrom As String    'FROM
        Dim wDateTo As String      'TO
        Dim wRDateFrom As DateTime   'FROM
        Dim wRDateTo As DateTime     'TO
        Dim wDDateTo As DateTime     'TO
        Dim wYr As Integer
        Dim wMH As Integer

        Try

            wDateFrom = DateTimePicker1.Value   'FROM
            wDateTo = DateTimePicker2.Value     'TO
            wRDateFrom = DateTime.Parse(wDateFrom)
            wRDateTo = DateTime.Parse(wDateTo)

            ' Example: from the 20th of month 11 to the 5th of month 2 of the next year gives the
            ' slices 20-30, 1-31, 1-31 and 1-5. If the end is before the start, no slice is made,
            ' or the day loop runs zero times.
            For wYr = wRDateFrom.Year To wRDateTo.Year
                G_SelectY = Format(wYr, "0000")

                For wMH = 1 To 12
                    G_SelectM = Format(wMH, "00")
                    If wYr = wRDateFrom.Year And wMH < wRDateFrom.Month Then Continue For
                    If wYr = wRDateTo.Year And wMH > wRDateTo.Month Then Continue For

                    If wYr = wRDateFrom.Year And wMH = wRDateFrom.Month Then
                        ' Zero-padded yyyy/MM/dd keeps every date 10 characters long, as
                        ' DoGotoReadExcel2Sub requires. The shared G_FromDate and G_ToDate hold
                        ' the current slice.
                        G_FromDate = wYr.ToString("0000") & "/" & wMH.ToString("00") & "/" & wRDateFrom.Day.ToString("00")
                    Else
                        G_FromDate = wYr.ToString("0000") & "/" & wMH.ToString("00") & "/01"
                    End If
                    If wYr = wRDateTo.Year And wMH = wRDateTo.Month Then
                        G_ToDate = wYr.ToString("0000") & "/" & wMH.ToString("00") & "/" & wRDateTo.Day.ToString("00")
                    Else
                        ' DateSerial rolls month 13 over to January of the next year, and one day
                        ' less gives the month's last day, e.g. 29 for month 2 of a leap year.
                        wDDateTo = DateSerial(wYr, wMH + 1, 1).AddDays(-1)
                        G_ToDate = wYr.ToString("0000") & "/" & wMH.ToString("00") & "/" & wDDateTo.Day.ToString("00")
                    End If

                    lblStatus.BackColor = Color.Yellow
                    DoGotoReadExcel2Sub(G_FromDate, G_ToDate)
                    lblStatus.BackColor = Color.Transparent

                Next wMH
            Next wYr

        Catch ex As Exception
        End Try
    End Sub
    Private Sub DoGotoReadExcel2Sub(ByVal sDateFrom As String, ByVal sDateTo As String)
        Dim wDay1 As Integer    'FROM
        Dim wDay2 As Integer      'TO
        Dim wFileCreateFrom As String   'FROM
        Dim wRC As Integer '戻り値
        Dim wBuf As String '内容
        Dim wDay As Integer

        Try

            ' Characters 0-7 are the "yyyy/MM/" prefix reused for each day, and characters 8-9 are
            ' the day number.
            If sDateFrom.Length <> 10 Then Exit Sub
            If sDateTo.Length <> 10 Then Exit Sub
            wDay1 = sDateFrom.Substring(8, 2)
            wDay2 = sDateTo.Substring(8, 2)

            For wDay = wDay1 To wDay2
                wFileCreateFrom = sDateFrom.Substring(0, 8) & wDay.ToString("00")

                ' Counted before the call, so a failing day still counts.
                G_ExcelTemperatureMakeCnt = G_ExcelTemperatureMakeCnt + 1   '#Add20140102

                lblStatus.Text = wFileCreateFrom & Loc_MSG4  '" データ処理中..."
                ' The inner Try lets one failing day be logged while the rest of the slice
                ' continues.
                Try
                    wRC = MakeTemperatureExcel(wFileCreateFrom)
                Catch exDay As Exception
                    DoDispText2(wFileCreateFrom & " " & exDay.Message)
                    wRC = -1
                End Try
                ' Only a return of 0 counts as success; any other value, or an exception (set to
                ' -1), is logged as no data.
                If wRC = 0 Then
                    wBuf = wFileCreateFrom & Loc_MSG5 '" データOK"
                    lblStatus.Text = wFileCreateFrom & Loc_MSG6 '" データ処理完了."
                Else
                    wBuf = wFileCreateFrom & Loc_MSG7  '" データありません."
                    DoDispText2(wBuf)
                    lblStatus.Text = wFileCreateFrom & Loc_MSG8 '" データ処理完了(NG)."
                End If
                ' Repaints the log during the long loop, which runs on the UI thread.
                ListBox2.Refresh()
            Next
        Catch ex As Exception
        End Try

    End Sub

    Public Sub DoDispText2(ByVal sMsg As String)
        ' Each log entry ends with CR LF.
        DoDispData2(sMsg & vbCrLf)
    End Sub

    Public Sub DoDispData2(ByVal str As String)

        ' Once the log passes 1000 entries it is emptied, and selecting the new last item scrolls
        ' it into view.
        If ListBox2.Items.Count > 1000 Then
            ListBox2.Items.Clear()
        End If
        ListBox2.Items.Add(str)
        ListBox2.SetSelected(ListBox2.Items.Count - 1, True)

    End Sub

    Private Sub DoSwitchingLanguage()

        ' A value of 0 keeps the built-in Japanese text.
        If G_Language = 0 Then
            Exit Sub
        End If

        '言語チェック

        Text = G_FRMPRINTTEMPERATUREEXCEL(0)
        BtnExit.Text = G_COMMON(0)
        BtnPrint.Text = G_COMMON(21)
        GroupBox3.Text = G_FRMPRINTTEMPERATUREEXCEL(12)

        ' Table entries 1-11 map to Loc_MSG1-11. Entry 0 is the title and entry 12 the group box
        ' caption.
        Loc_MSG1 = G_FRMPRINTTEMPERATUREEXCEL(1)
        Loc_MSG2 = G_FRMPRINTTEMPERATUREEXCEL(2)
        Loc_MSG3 = G_FRMPRINTTEMPERATUREEXCEL(3)
        Loc_MSG4 = G_FRMPRINTTEMPERATUREEXCEL(4)
        Loc_MSG5 = G_FRMPRINTTEMPERATUREEXCEL(5)
        Loc_MSG6 = G_FRMPRINTTEMPERATUREEXCEL(6)
        Loc_MSG7 = G_FRMPRINTTEMPERATUREEXCEL(7)
        Loc_MSG8 = G_FRMPRINTTEMPERATUREEXCEL(8)
        Loc_MSG9 = G_FRMPRINTTEMPERATUREEXCEL(9)
        Loc_MSG10 = G_FRMPRINTTEMPERATUREEXCEL(10)
        Loc_MSG11 = G_FRMPRINTTEMPERATUREEXCEL(11)

    End Sub
End Class
