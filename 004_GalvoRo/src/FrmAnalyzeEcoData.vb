' Checks one month of demand and eco data files and prints a text report into ListBox1, which can
' then be saved as a Shift-JIS text file or mailed. Choosing a date, or the one-shot timer after
' Load, runs DoAnalyze, which calls its steps in a fixed order: demand file check, a per-channel
' and per-day eco file grid, two channel rankings, a list of faulty files, a usage grid, and usage
' comparisons with the previous month and with the same month a year earlier. The steps share
' LocYear, LocMonth and global work arrays. The comparisons rely on DoAnalyze1 having filled the
' work arrays and on DoBackupECOCHK_ACTUAL having saved them before older months are reloaded.
' Saving and mailing both read back the ListBox lines, so they output whatever the last analysis
' printed.
Option Strict On

Public Class FrmAnalyzeEcoData

    'CSV出力関連
    Const C_FILEEXT As String = ".TXT"
    Private Const C_FILTER As String = "TXTファイル(*.TXT)|*.TXT"
    Private Const C_ANALYZETXTOUT_DEFAULTFILENAME As String = "ANALYZE"
    ''' <summary>
    ''' Encoding name passed to GetEncoding when DoSaveCSVFile_Sub writes the report, so both the
    ''' saved file and the mail attachment are Shift-JIS.
    ''' </summary>
    Const C_ENCODING As String = "shift_jis"

    '構成
    'Call Check Demand / Calc from beginning
    '   Analyze-1 (Crear File)"
    '   Analyze-2_1 (Real use Ranking)"
    '   Analyze-2_2 (Control Power Ranking)"
    '   Analyze-3 (Illegal format check on Eco)"
    '   Analyze-4_1
    '   Analyze-4_2  Check Usage when last month
    '   Analyze-4_3  Check Usage when last year
    '   Analyze-4   Actual work by CH by day in Month"
    '   Analyze-5 (Control Effect view)"

    Private LocYear As Integer  '画面コントロールの年
    ''' <summary>
    ''' LocYear and LocMonth are the state every analysis step reads; DoInitScreen, btnFormer,
    ''' btnNext and BtnDateSelect are the only places that change them.
    ''' </summary>
    Private LocMonth As Integer '画面コントロールの月
    Private LocDay As Integer   '画面コントロールの日（常に１日）

    'デマンド測定値異常CHECK用定数
    Const C_CHECKTYPE As Integer = 2                                    '検査タイプ(2=FREQUENTLY)
    Const C_MUSTNUMDAYS As Integer = 13                                 '異常と判断するしきい値（15分*4*13H（9:00-22:00と仮定））
    ''' <summary>
    ''' C_MUSTNUMDAYS and C_MUSTDIFDAYS gate the month comparisons in DoAnalyze4_ACTUALWORK2_SUB:
    ''' both months need at least 13 days with a file, and their day counts must differ by less than
    ''' 3, or the channel prints ×.
    ''' </summary>
    Const C_MUSTDIFDAYS = 3                                             'peak値の集計した数の差がこれより小さいことが条件
    Const C_HOBOONAJI = 5.0                                             '同等と判断する％

    '''<summary>
    ''' アナライズ処理
    ''' </summary>
    Private Sub DoAnalyze()
        '内容クリア
        ListBox1.Items.Clear()

        'ECOデータのチェック時用退避エリアのクリア
        Call DoClearECOCHK_ACTUAL_ALL()

        'Call demand file check part 1 and sucess then calc Min/Max
        Call DoAnalizeDemand1()

        'Call Part 1
        Call DoAnalyze1(LocYear, LocMonth)

        'Call Part 2_1
        '現在月データは保存しておく
        Call DoBackupECOCHK_ACTUAL()

        'Call Part 2_1
        Call DoAnalyze2(1)
        'Call Part 2_2
        Call DoAnalyze2(2)
        ''Call Part 3
        Call DoAnalyze3()
        ''Call Part 4
        Call DoAnalyze4_ACTUALWORK1(LocYear, LocMonth)
        ' ACTUALWORK1 must run before ACTUALWORK2 and ACTUALWORK3, because each of those clears
        ' the current work arrays and reloads them with an older month.
        Call DoAnalyze4_ACTUALWORK2(LocYear, LocMonth)
        ' ACTUALWORK3 starts with its own DoClearECOCHK_ACTUAL, so the previous-month data loaded
        ' by ACTUALWORK2 does not carry into the year comparison.
        Call DoAnalyze4_ACTUALWORK3(LocYear, LocMonth)
        ''Call Part 5
        Call DoAnalyze5()

    End Sub

    ''' <summary>
    ''' eco解析 part1:デマンドファイルの有無とファイルの正当性
    ''' </summary>
    Private Sub DoAnalizeDemand1()
        Dim ArrayMonth As Integer
        Dim ArrayDays As Integer
        Dim strMsg As String
        Dim iRet As Integer
        Dim bIsDir As Boolean
        Dim sLanguage As String

        ArrayDays = KSPDaysInMonth(LocYear, LocMonth)

        ' sLanguage is the year-month prefix that starts each heading line in this step.
        sLanguage = DoLanguage_RetYYYYMM(LocYear, LocMonth)
        strMsg = sLanguage & G_MSG_ANALY_01
        ListBox1.Items.Add(strMsg)

        ' The check type and directory flag go to DoDemandCheckDataFile. It returns 0 for a valid
        ' file, -1 when there is no file (× in the legend), and -2 to -5 for the specific faults
        ' named in G_MSG_ANALY_02 to 05.
        ArrayMonth = C_CHECKTYPE
        bIsDir = True
        iRet = DoDemandCheckDataFile(ArrayMonth, bIsDir, LocYear, LocMonth)

        '呼出元に合わせて返却値を出力するよう変更
        If iRet = 0 Then
            strMsg = "○"
        ElseIf iRet = -1 Then
            strMsg = "×"
        Else
            strMsg = "△"
            ' Any other nonzero code also prints △, but with no detail text.
            Select Case iRet
                Case -2
                    strMsg = strMsg & G_MSG_ANALY_02
                Case -3
                    strMsg = strMsg & G_MSG_ANALY_03
                Case -4
                    strMsg = strMsg & G_MSG_ANALY_04
                Case -5
                    strMsg = strMsg & G_MSG_ANALY_05
                Case Else
            End Select
        End If
        ListBox1.Items.Add(strMsg)
        strMsg = G_MSG_ANALY_06
        ListBox1.Items.Add(strMsg)

        ListBox1.Items.Add("")

        ' The G_DMD_ minimum and maximum values are read only when the check returned 0; for any
        ' other code, a single no-aggregate line replaces all four lines.
        If iRet <> 0 Then
            strMsg = G_MSG_ANALY_13
            ListBox1.Items.Add(strMsg)
        Else
            strMsg = sLanguage & G_MSG_ANALY_07
            ListBox1.Items.Add(strMsg)

            ' Each value line holds the date, the G_DMD_sMinJIGEN text, the demand and the
            ' predicted demand, both formatted to one decimal, so 123.45 prints as 123.5.
            strMsg = G_DMD_sMinYYYYMMDD & " " & G_DMD_sMinJIGEN & G_MSG_ANALY_08 & G_DMD_dblMinDM.ToString("0.0") & G_MSG_ANALY_09 & G_DMD_dblMinYS.ToString("0.0")
            ListBox1.Items.Add(strMsg)

            strMsg = sLanguage & G_MSG_ANALY_10

            ListBox1.Items.Add(strMsg)

            strMsg = G_DMD_sMaxYYYYMMDD & " " & G_DMD_sMaxJIGEN & G_MSG_ANALY_11 & G_DMD_dblMaxDM.ToString("0.0") & G_MSG_ANALY_12 & G_DMD_dblMaxYS.ToString("0.0")
            ListBox1.Items.Add(strMsg)
        End If

        ListBox1.Items.Add("")

    End Sub

    ''' <summary>
    ''' eco解析part1
    ''' </summary>
    ''' <param name="intYear"></param>
    ''' <param name="intMonth"></param>
    Private Sub DoAnalyze1(ByVal intYear As Integer, ByVal intMonth As Integer)
        Dim yoko As Integer
        Dim tate As Integer
        Dim strMsg As String
        Dim iRet As Integer
        Dim strFullPath As String
        Dim ArrayDays As Integer
        Dim strKaji As String

        ' The days of the month bound the inner loop, so a 30-day month prints 30 marks per
        ' channel even though the header lists 31 day numbers.
        ArrayDays = KSPDaysInMonth(intYear, intMonth)
        strKaji = DoLanguage_RetYYYYMM(intYear, intMonth)
        strMsg = strKaji & G_MSG_ANALY_14
        ListBox1.Items.Add(strMsg)

        ' Header of two-digit day numbers after a tab; each channel row appends one full-width
        ' mark per day, so each mark sits under one day number when a full-width character is two
        ' columns wide.
        strMsg = "  " & Chr(9) & "01020304050607080910111213141516171819202122232425262728293031"
        ListBox1.Items.Add(strMsg)

        ' Rows run over channels 1 to G_NumKOKI and columns over days; the file path for each cell
        ' is built from year, month, day and channel.
        For tate = 1 To G_NumKOKI
            strMsg = "CH" & tate.ToString("00") & Chr(9)
            For yoko = 1 To ArrayDays
                strFullPath = DoMakeVelmeLinFileFullPathECO(intYear, intMonth, yoko, tate)
                If G_Debug1 > 0 Then
                    DoLogForDebug("DoAnalyze1:EcoFile[" & strFullPath & "]")
                End If

                ' DoEcoCheckDataFile_ACTUALWORK also gets the channel and day. The month
                ' comparisons reload the work arrays through this same call, so this grid is what
                ' fills the data that DoBackupECOCHK_ACTUAL saves.
                iRet = DoEcoCheckDataFile_ACTUALWORK(tate, yoko, C_CHECKTYPE, strFullPath)
                ' 0 prints ○, -1 prints ×, -2 to -5 print △ and any other code prints ＿. For
                ' example, a day with a line-length fault (-3) shows △, and DoAnalyze3 later
                ' details it as △②.
                Select Case iRet
                    Case -1
                        strMsg = strMsg & "×"
                    Case 0
                        strMsg = strMsg & "○"
                    Case -2, -3, -4, -5
                        strMsg = strMsg & "△"
                    Case Else
                        strMsg = strMsg & "＿"
                End Select
            Next yoko
            ListBox1.Items.Add(strMsg)
        Next tate
        strMsg = G_MSG_ANALY_15
        ListBox1.Items.Add(strMsg)
    End Sub

    ''' <summary>
    ''' eco解析part2
    ''' </summary>
    ''' <param name="intSortType"></param>
    Private Sub DoAnalyze2(ByVal intSortType As Integer)
        Dim sSortTypeMsg As String
        Dim strMsg As String
        Dim tate As Integer

        ListBox1.Items.Add("")

        ' intSortType 1 titles the ranking by consumption plus control power, and 2 by control
        ' power alone; any other value prints an empty title line but is still passed to the sort.
        Select Case intSortType
            Case 1
                sSortTypeMsg = DoLanguage_RetYYYYMM(LocYear, LocMonth) & G_MSG_ANALY_16
            Case 2
                sSortTypeMsg = DoLanguage_RetYYYYMM(LocYear, LocMonth) & G_MSG_ANALY_17
            Case Else
                sSortTypeMsg = ""
        End Select
        ListBox1.Items.Add(sSortTypeMsg)

        'Call Part 2_1
        Call DoMakeEcoGraphDataMonthCompare(LocYear, LocMonth)
        ' The month data is rebuilt before every sort, so calling with 1 and then 2 gives two
        ' independent orderings of the same month.
        Call DoMakeEcoGraphDataMonthCompare_Sort(intSortType)
        'ソート済。
        For tate = 1 To 99
            ' After sorting, ataiY3 is printed as the CH number and ataiY and ataiY2 as the two
            ' kWh values for each rank. The list ends at the first rank with no channel or with
            ' the two values summing to zero or less, so a channel with 0.0 and 0.0 stops the list
            ' there.
            If ataiY3(tate) <= 0 Or (ataiY(tate) + ataiY2(tate) <= 0.0) Then
                '99件チェックしてきて情報がなかったら今のところ終わり
                If tate = 1 Then
                    ' Stopping at the first rank means no ranked channel exists, so the no-ranking
                    ' message is printed instead of a table.
                    sSortTypeMsg = G_MSG_ANALY_18
                    ListBox1.Items.Add(sSortTypeMsg)
                End If
                Exit For
            Else
                '見出し行
                If tate = 1 Then
                    ' The header is added only when the first rank has data, so an empty month
                    ' never shows column titles.
                    sSortTypeMsg = "CH#" & Chr(9) & G_MSG_ANALY_19 & Chr(9) & G_MSG_ANALY_20 & "     (kWH)"
                    ListBox1.Items.Add(sSortTypeMsg)
                End If
                ' Values use the pattern #####0.0, so 1234.56 prints as 1234.6 and 0.04 as 0.0.
                strMsg = ataiY3(tate).ToString("00") & Chr(9) & ataiY(tate).ToString("#####0.0") & Chr(9) & ataiY2(tate).ToString("#####0.0")
                ListBox1.Items.Add(strMsg)
            End If
        Next tate

    End Sub

    ''' <summary>
    ''' eco解析part3
    ''' </summary>
    Private Sub DoAnalyze3()
        Dim yoko As Integer
        Dim tate As Integer
        Dim NGNum As Integer
        Dim ArrayDays As Integer
        Dim strMsg As String
        Dim iRet As Integer
        Dim strFullPath As String
        Dim strRetMsg As String

        ListBox1.Items.Add("")

        ' NGNum counts flagged day files across all channels; it decides both whether the heading
        ' is printed and which closing line follows.
        NGNum = 0
        ArrayDays = KSPDaysInMonth(LocYear, LocMonth)
        For tate = 1 To G_NumKOKI
            strMsg = "CH" & tate.ToString("00") & Chr(9)
            For yoko = 1 To ArrayDays
                '検出内容
                strFullPath = DoMakeVelmeLinFileFullPathECO(LocYear, LocMonth, yoko, tate)
                ' Only the format codes -2 to -5 get a mark here; 0, -1 and any other code leave
                ' strRetMsg empty and are skipped, so missing files do not appear in this list.
                iRet = DoEcoCheckDataFile(C_CHECKTYPE, strFullPath)
                Select Case iRet
                    Case -2
                        strRetMsg = "△①"
                    Case -3
                        strRetMsg = "△②"
                    Case -4
                        strRetMsg = "△③"
                    Case -5
                        strRetMsg = "△④"
                    Case Else
                        strRetMsg = ""
                End Select
                ' The heading is emitted just before the first flagged file, so a month without
                ' faults prints only the OK line.
                If strRetMsg <> "" Then
                    'モンスター化回避
                    If NGNum = 0 Then
                        strMsg = DoLanguage_RetYYYYMM(LocYear, LocMonth) & G_MSG_ANALY_21
                        ListBox1.Items.Add(strMsg)
                    End If
                    ' Each entry is channel, day and mark; for example, channel 3, day 7 with code
                    ' -4 gives CH03 07, then the day label and △③.
                    strMsg = "CH" & tate.ToString("00") & " " & yoko.ToString("00") & G_MSG_ANALY_22 & strRetMsg
                    ListBox1.Items.Add(strMsg)
                    NGNum += 1
                End If
            Next yoko
        Next tate

        ' With no flagged files, the year-month OK message is printed; otherwise the legend for
        ' the four marks closes the list.
        If NGNum < 1 Then
            'OK
            strMsg = DoLanguage_RetYYYYMM(LocYear, LocMonth) & G_MSG_ANALY_23
            ListBox1.Items.Add(strMsg)
        Else
            strMsg = G_MSG_ANALY_24
            ListBox1.Items.Add(strMsg)
        End If

    End Sub

    ''' <summary>
    ''' eco解析part4 Sub1
    ''' </summary>
    ''' <param name="intYear"></param>
    ''' <param name="intMonth"></param>
    Private Sub DoAnalyze4_ACTUALWORK1(ByVal intYear As Integer, ByVal intMonth As Integer)
        Dim tateCH As Integer
        Dim yokoDay As Integer
        Dim ArrayDays As Integer
        Dim strMsg As String
        Dim iWorkPer As Integer

        Dim iRetHanni As Integer
        Dim iFileExist As Integer

        ArrayDays = KSPDaysInMonth(intYear, intMonth)

        ListBox1.Items.Add("")
        strMsg = G_MSG_ANALY_30
        ListBox1.Items.Add(strMsg)

        strMsg = "  " & Chr(9) & "01020304050607080910111213141516171819202122232425262728293031"
        ListBox1.Items.Add(strMsg)

        For tateCH = 1 To G_NumKOKI
            strMsg = "CH" & tateCH.ToString("00") & Chr(9)
            For yokoDay = 1 To ArrayDays
                ' A file-state value of 0 counts as a present file; any other value leaves
                ' iRetHanni at -1 and prints ×.
                iFileExist = G_VelmeLinECOCHK_NOW_ACTUALFILE(tateCH, yokoDay)
                ' Work is scaled to a percentage of G_MaxSecPerDay and rounded by CInt, so a value
                ' of half of G_MaxSecPerDay gives 50. CInt rounds halves to even, so 3.5 becomes 4
                ' and lands in the Dw band.
                iWorkPer = CInt((G_VelmeLinECOCHK_NOW_ACTUALWORK(tateCH, yokoDay) * 100) / G_MaxSecPerDay)
                iRetHanni = -1
                ' iRetHanni starts at 1 for a present file, so a negative percentage, which no
                ' band covers, still prints the no-use mark.
                If iFileExist = 0 Then
                    iRetHanni = 1           '正常
                    ' Bands on the integer percentage: 0 to 3 no use, 4 to 40 low, 41 to 65
                    ' normal, 66 to 97 high, and above 97 full; a value over 100 also counts as
                    ' full.
                    If iWorkPer >= 0 And iWorkPer <= 3 Then
                        iRetHanni = 1       'no
                    End If
                    If iWorkPer > 3 And iWorkPer <= 40 Then
                        iRetHanni = 2       'Dw
                    End If
                    If iWorkPer > 40 And iWorkPer <= 65 Then
                        iRetHanni = 3       '＿
                    End If
                    If iWorkPer > 65 And iWorkPer <= 97 Then
                        iRetHanni = 4       'UP
                    End If
                    If iWorkPer > 97 Then
                        iRetHanni = 5       'fu
                    End If
                End If
                Select Case iRetHanni
                    Case 1
                        strMsg = strMsg & G_MSG_ANALY_91 'no 
                    Case 2
                        strMsg = strMsg & G_MSG_ANALY_92  'Dw
                    Case 3
                        strMsg = strMsg & "＿" 'なみ
                    Case 4
                        strMsg = strMsg & G_MSG_ANALY_93  'Up
                    Case 5
                        strMsg = strMsg & G_MSG_ANALY_94  'fl
                    Case Else
                        strMsg = strMsg & "×"
                End Select
            Next yokoDay
            ListBox1.Items.Add(strMsg)
        Next tateCH
        strMsg = G_MSG_ANALY_36 '"none=未使用 Dw=かなり少 ＿=正常 Up=多い Fu=満杯"
        ListBox1.Items.Add(strMsg)

    End Sub

    ''' <summary>
    ''' eco解析part4 Sub2 
    ''' </summary>
    ''' <param name="intYear"></param>
    ''' <param name="intMonth"></param>
    Private Sub DoAnalyze4_ACTUALWORK2(ByVal intYear As Integer, ByVal intMonth As Integer)
        '先月ファイルは臨時領域に直接読み込むため先にクリア
        Call DoClearECOCHK_ACTUAL()
        '月を１個戻す
        intMonth = intMonth - 1
        ' Stepping back from January gives December of the previous year; only the local copies of
        ' the ByVal parameters change, not LocYear or LocMonth.
        If intMonth < 1 Then
            intMonth = 12
            intYear = intYear - 1
        End If

        ListBox1.Items.Add("")
        ListBox1.Items.Add(G_MSG_ANALY_31)

        ' The shared routine reloads the older month and prints one comparison mark per channel
        ' against the saved data.
        Call DoAnalyze4_ACTUALWORK2_SUB(intYear, intMonth)

    End Sub


    ''' <summary>
    ''' Loads the given month's eco files into the current work arrays, then compares each channel's
    ''' count of days with a file, and its summed work, against the BAC arrays. Callers clear the
    ''' current arrays first and pass the month to compare with.
    ''' </summary>
    Private Sub DoAnalyze4_ACTUALWORK2_SUB(ByVal intYear As Integer, ByVal intMonth As Integer)
        Dim ArrayDays As Integer
        Dim tateCH As Integer
        Dim yokoDay As Integer
        Dim sCurWork As String
        Dim strMsg As String
        Dim iDiff As Double
        Dim iRet As Integer
        '先月ファイルは臨時領域に直接読み込む
        ArrayDays = KSPDaysInMonth(intYear, intMonth)
        iDiff = 0.0

        For tateCH = 1 To G_NumKOKI
            For yokoDay = 1 To ArrayDays
                'ここで臨時読み込み
                strMsg = DoMakeVelmeLinFileFullPathECO(intYear, intMonth, yokoDay, tateCH)
                ' The return code is not inspected; the comparison reads only what this call
                ' leaves in the work arrays.
                iRet = DoEcoCheckDataFile_ACTUALWORK(tateCH, yokoDay, C_CHECKTYPE, strMsg)
            Next
        Next

        For tateCH = 1 To G_NumKOKI
            Dim iBacFileExist As Integer
            Dim iNowFileExist As Integer

            Dim iBacFileNum As Integer
            Dim iNowFileNum As Integer
            Dim iBacActualNum As Integer
            Dim iNowActualNum As Integer

            Dim iRetHanni As Integer
            Dim sCurCH As String
            iBacFileNum = 0
            iNowFileNum = 0
            iBacActualNum = 0
            iNowActualNum = 0
            sCurCH = "CH" & tateCH.ToString("00") & Chr(9)
            ' A day counts as present when its file-state value is 0, while work values are summed
            ' for every slot whether or not a file exists.
            For yokoDay = 1 To 31
                iBacFileExist = G_VelmeLinECOCHK_BAC_ACTUALFILE(tateCH, yokoDay)
                iNowFileExist = G_VelmeLinECOCHK_NOW_ACTUALFILE(tateCH, yokoDay)
                If iBacFileExist = 0 Then
                    iBacFileNum = iBacFileNum + 1
                End If
                If iNowFileExist = 0 Then
                    iNowFileNum = iNowFileNum + 1
                End If
                iBacActualNum = iBacActualNum + G_VelmeLinECOCHK_BAC_ACTUALWORK(tateCH, yokoDay)
                iNowActualNum = iNowActualNum + G_VelmeLinECOCHK_NOW_ACTUALWORK(tateCH, yokoDay)
            Next yokoDay
            ' Under the gate below, 20 and 18 days with files pass (a difference of 2), while 20
            ' and 17 fail (a difference of 3), and 12 and 12 fail the minimum; each failure leaves
            ' -1 and prints ×.
            iRetHanni = -1          '定義外
            'データの有り件数がC_MUSTNUMDAYS以上であること　かつ
            'データ有件数の差が3以上はないこと
            If iBacFileNum >= C_MUSTNUMDAYS And iNowFileNum >= C_MUSTNUMDAYS _
            And Math.Abs(iBacFileNum - iNowFileNum) < C_MUSTDIFDAYS Then
                ' iDiff is the BAC total minus the reloaded total. A positive value selects 3 (△,
                ' the legend's increase mark), and zero or negative selects 2 (▽), before the
                ' ratio test can override both with 1.
                iDiff = CDbl(iBacActualNum - iNowActualNum)
                If iDiff > 0 Then
                    iRetHanni = 3
                Else
                    iRetHanni = 2
                End If

                ' The ratio is the absolute work difference over the average count of days with a
                ' file. For example, 30 and 29 days give a base of 29.5, and a difference of 200
                ' gives about 6.78. That exceeds C_HOBOONAJI (5.0), so the channel keeps 2 or 3. A
                ' ratio at or below C_HOBOONAJI gives 1, shown as "＿".
                Dim dblKeisho As Double     'iDiffの2カ月平均に対する比率（平均に対する比率）
                Dim base As Double          '2カ月平均
                dblKeisho = 0.0
                base = CDbl(iBacFileNum + iNowFileNum) / 2    'baseは0にはならない。(上の条件)'C_MUSTNUMDAYSより大きいことが保証される
                If base > 0.0 Then
                    '先月比で同等とみなせる件数
                    dblKeisho = CDbl(Math.Abs(iDiff / base))
                End If
                If dblKeisho <= C_HOBOONAJI Then
                    iRetHanni = 1
                End If

            End If

            ' Only a gate failure leaves -1, so × here means too few or too uneven file days, not
            ' a single missing file.
            Select Case iRetHanni
                Case 1
                    sCurWork = sCurCH & "＿"
                Case 2
                    sCurWork = sCurCH & "▽"
                Case 3
                    sCurWork = sCurCH & "△"
                Case Else
                    sCurWork = sCurCH & "×"
            End Select
            ListBox1.Items.Add(sCurWork)

        Next tateCH

        strMsg = G_MSG_ANALY_37 '"＿=先月ほぼ同等 ▽=減少 △=増加"

        ListBox1.Items.Add(strMsg)

    End Sub

    ''' <summary>
    ''' eco解析part4 Sub13 前年比
    ''' </summary>
    ''' <param name="intYear"></param>
    ''' <param name="intMonth"></param>
    Private Sub DoAnalyze4_ACTUALWORK3(ByVal intYear As Integer, ByVal intMonth As Integer)

        '前年ファイルは臨時領域に直接読み込むため先にクリア
        Call DoClearECOCHK_ACTUAL()
        '年を１年戻す
        intYear = intYear - 1
        ' Only the year changes, so the same month one year earlier is compared; for example, a
        ' selected March is checked against the March before it.
        ListBox1.Items.Add("")
        ListBox1.Items.Add(G_MSG_ANALY_32) '"CH別　実沖出　前年比"

        ' Reuses the previous-month routine, so the same day-count gate and the 5.0 ratio
        ' threshold apply to the year comparison.
        Call DoAnalyze4_ACTUALWORK2_SUB(intYear, intMonth)

    End Sub

    ''' <summary>
    ''' eco解析part5
    ''' </summary>
    Private Sub DoAnalyze5()
        Dim strMsg As String

        ' Adds a blank separator and the part-5 message line, which end the report.
        ListBox1.Items.Add("")
        strMsg = G_MSG_ANALY_25
        ListBox1.Items.Add(strMsg)

    End Sub

    ''' <summary>
    ''' 画面初期設定
    ''' </summary>
    Private Sub DoInitScreen()
        Dim strToday As String        'day yyyy/mm/dd

        ' Screen type 1 hides the mail button, but tmrOneTime can still call DoMonthlyMailSend
        ' when G_IF_MONTHLYMAIL is set.
        If G_SpecialScreenType = 1 Then
            btnSendMail.Visible = False
        End If

        LocYear = Today.Year        '日付コントロールの日付もセット
        LocMonth = Today.Month - 1  'Analyzeは先月を対象とする
        ' Starting in January yields month 0, which wraps to December of the prior year.
        If LocMonth < 1 Then
            LocMonth = 12
            LocYear = LocYear - 1
        End If
        LocDay = 1

        ' Setting DateTimePicker1 here does not start an analysis; the one-shot timer started in
        ' Load does that.
        strToday = LocYear.ToString("0000") & "/" & LocMonth.ToString("00") & "/" & LocDay.ToString("00")
        DateTimePicker1.Value = CDate(strToday)     'ここで１日がセットされる

    End Sub

    ''' <summary>
    ''' Clearing G_IF_MONTHLYMAIL on close means the next time this form opens, it analyses without
    ''' the automatic mail-and-close step in tmrOneTime.
    ''' </summary>
    Private Sub FrmAnalyzeEcoData_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        '2016/04/21
        '月次メール用フォームがクローズしたら月次メールが起動かかろうがOFFする
        G_IF_MONTHLYMAIL = 0
    End Sub

    ''' <summary>
    ''' 分析画面表示
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub FrmAnalyzeEcoData_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Dim frm As Form
        Me.Icon = G_MyIcon

        txtBlinkMessage.Text = G_MSG_PROCESSING_MSG

        frm = Me
        DoCenterForm(frm)

        '言語切り替え処理
        Call DoSwitchingLanguage()

        '画面初期設定
        Call DoInitScreen()

        ' The blink timer stays off until an analysis starts; DoDispONWaitMessage enables it.
        tmrBlink.Interval = 600
        tmrBlink.Enabled = False

        ' A one-shot timer starts the first analysis about 0.8 s after Load, so the form can
        ' appear before the blocking analysis begins.
        tmrOneTime.Interval = 800
        tmrOneTime.Enabled = True


    End Sub

    ''' <summary>
    ''' 前ボタン押下処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub btnFormer_Click(sender As System.Object, e As System.EventArgs) Handles btnFormer.Click
        Dim strToday As String        'day yyyy/mm/dd

        ' Moves the selection back one month with year wrap, so January becomes December of the
        ' previous year. The rerun goes through BtnDateSelect, so the license checks still apply.
        LocMonth = LocMonth - 1
        If LocMonth < 1 Then
            LocMonth = 12
            LocYear = LocYear - 1
        End If
        LocDay = 1
        strToday = LocYear.ToString("0000") & "/" & LocMonth.ToString("00") & "/" & LocDay.ToString("00")
        DateTimePicker1.Value = CDate(strToday)     'ここで１日がセットされる
        ' The Enabled check skips the rerun while DoControlEnableDisable has the controls turned
        ' off.
        If BtnDateSelect.Enabled Then
            Call BtnDateSelect.PerformClick()
        End If

    End Sub

    ''' <summary>
    ''' 次ボタン押下処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub btnNext_Click(sender As System.Object, e As System.EventArgs) Handles btnNext.Click
        Dim strToday As String        'day yyyy/mm/dd

        ' Mirror of btnFormer: December wraps to January of the next year.
        LocMonth = LocMonth + 1
        If LocMonth > 12 Then
            LocMonth = 1
            LocYear = LocYear + 1
        End If
        LocDay = 1
        strToday = LocYear.ToString("0000") & "/" & LocMonth.ToString("00") & "/" & LocDay.ToString("00")
        DateTimePicker1.Value = CDate(strToday)     'ここで１日がセットされる
        If BtnDateSelect.Enabled Then
            Call BtnDateSelect.PerformClick()
        End If

    End Sub

    ''' <summary>
    ''' 年月日選択処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub BtnDateSelect_Click(sender As System.Object, e As System.EventArgs) Handles BtnDateSelect.Click
        Dim sTempYYYYMMDD As String
        Dim iRet As Integer

        ' A nonzero license result ends the handler silently and leaves the previous report in the
        ' list.
        iRet = DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1)
        If iRet <> 0 Then
            Exit Sub
        End If
        ' The picker value is formatted as eight digits and split by position (characters 0-3, 4-5
        ' and 6-7), so a month written 03 becomes 3 through Val and CInt.
        sTempYYYYMMDD = DateTimePicker1.Value.ToString("yyyyMMdd")
        LocYear = CInt(Val((sTempYYYYMMDD.Substring(0, 4))))
        LocMonth = CInt(Val(sTempYYYYMMDD.Substring(4, 2)))
        LocDay = CInt(Val(sTempYYYYMMDD.Substring(6, 2)))

        ' The second check depends on the chosen year and month; a nonzero result logs the
        ' trial-version message and skips the analysis.
        iRet = DoLicenseDOFUNCCHECK3(LocYear, LocMonth)
        If iRet <> 0 Then
            Call KSPLogging(G_TrialVer_Msg3)
            Exit Sub
        End If

        Call DoControlEnableDisable(False)
        ' DoDispONWaitMessage refreshes the label at once, because the blink timer cannot tick
        ' while DoAnalyze blocks the UI thread.
        DoDispONWaitMessage()
        Call DoAnalyze() 'すべてのアナライズ結果を統合
        DoDispOFWaitMessage()
        Call DoControlEnableDisable(True)

    End Sub

    ''' <summary>
    ''' 戻るボタン押下処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' 分析結果のファイル出力処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        ' A list with fewer than three lines is treated as having no analysis result; btnSendMail
        ' and DoMonthlyMailSend use the same limit.
        If ListBox1.Items.Count < 3 Then
            MsgBox("分析結果がありません。", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, Me.Text)
            Return
        End If
        ' 　ListBoxから値を取得して一覧ファイル出力処理を呼び出し
        Call DoSaveTXTFile()

    End Sub

    ''' <summary>
    ''' メール送信ボタン押下処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub btnSendMail_Click(sender As System.Object, e As System.EventArgs) Handles btnSendMail.Click
        Dim iListCnt As Integer
        Dim strYESNO As String
        Dim iRet As Integer
        Dim MyRetMsg As String
        Dim sMailSendTo As String

        iRet = DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1)
        If iRet <> 0 Then
            Exit Sub
        End If

        '最低これだけは情報がないとNG
        iListCnt = ListBox1.Items.Count
        If iListCnt < 3 Then
            MsgBox("メール送信する内容はありません。", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, Me.Text)
            Return
        End If

        ' The display form of the recipients is used only for this check and the confirmation
        ' text; DoMonthlyMailSend reads DoRetMailSendTo itself.
        sMailSendTo = DoRetMailSendTo4Disp()

        If sMailSendTo.Length < 1 Then
            MsgBox("メール送信する宛先を登録しておいてください。", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, Me.Text)
            Return
        End If

        strYESNO = "アナライズ内容を下記宛先へ送信しますが、" & vbCrLf _
        & "よろしいでしょうか。" & vbCrLf
        strYESNO = strYESNO & sMailSendTo
        iRet = MsgBox(strYESNO, MsgBoxStyle.OkCancel Or MsgBoxStyle.Information, Me.Text)
        ' Any answer other than OK cancels before anything is disabled or sent.
        If iRet <> MsgBoxResult.Ok Then
            Exit Sub
        End If

        ' Controls stay disabled while mail is sent and are re-enabled only after the result box
        ' is closed.
        Call DoControlEnableDisable(False)
        MyRetMsg = DoMonthlyMailSend()

        ' "0000" is the only success value. Any other string, including the not-licensed text from
        ' DoMonthlyMailSend, is shown in parentheses in the failure box.
        If MyRetMsg = "0000" Then
            strYESNO = "メール送信が完了しました。"
            MsgBox(strYESNO, MsgBoxStyle.Information, Me.Text)
        Else
            strYESNO = "メール送信に失敗しました。" & "(" & MyRetMsg & ")"
            MsgBox(strYESNO, MsgBoxStyle.Critical, Me.Text)
        End If

        Call DoControlEnableDisable(True)

    End Sub

    Private Sub tmrOneTime_Tick(sender As System.Object, e As System.EventArgs) Handles tmrOneTime.Tick
        ' Disabling first makes the timer fire only once.
        tmrOneTime.Enabled = False
        If BtnDateSelect.Enabled Then
            Call BtnDateSelect.PerformClick()
        End If

        ' In monthly-mail mode, the list is repainted, the report is mailed without confirmation
        ' and the form closes, and FormClosed then resets G_IF_MONTHLYMAIL.
        If G_IF_MONTHLYMAIL > 0 Then
            ListBox1.Refresh()
            Me.Refresh()
            Call DoMonthlyMailSend()
            Me.Close()
        End If
    End Sub

    Private Sub tmrBlink_Tick(sender As System.Object, e As System.EventArgs) Handles tmrBlink.Tick
        ' Toggles the wait text on each 600 ms tick while an analysis runs.
        If txtBlinkMessage.Visible Then
            txtBlinkMessage.Visible = False
        Else
            txtBlinkMessage.Visible = True
        End If
    End Sub

    Private Sub DoDispONWaitMessage()
        txtBlinkMessage.Visible = True
        tmrBlink.Enabled = True
        txtBlinkMessage.Refresh()
    End Sub
    ''' <summary>
    ''' Disables the timer and then hides the message, whatever state the last blink left it in.
    ''' </summary>
    Private Sub DoDispOFWaitMessage()
        tmrBlink.Enabled = False
        txtBlinkMessage.Visible = False
    End Sub

    ''' <summary>
    ''' 保存メイン
    ''' </summary>
    ''' <returns></returns>
    Function DoSaveTXTFile() As Integer
        Dim iRet As Integer
        Dim sMyName As String
        Dim sMyLocalCurDir As String
        Dim sMyApplicationDir As String
        Dim sMyFullName As String
        Dim sDefaultName As String
        Dim sExtName As String
        Dim sFilter As String

        ' The result stays -1 unless a file is written, so a cancelled dialog also returns -1.
        DoSaveTXTFile = -1
        ' The process current directory is saved here and restored on both exit paths, in addition
        ' to the directory handling inside DoShowSaveDialog.
        sMyLocalCurDir = System.IO.Directory.GetCurrentDirectory 'Environment.CurrentDirectory

        sMyApplicationDir = KSPMyAppDir()

        '保存ファイル名
        sDefaultName = DoMakeDefaultNameTXT()
        sExtName = C_FILEEXT
        sFilter = C_FILTER
        ' An empty string from the dialog means the user cancelled.
        sMyFullName = DoShowSaveDialog(sMyApplicationDir, sDefaultName, sExtName, sFilter)
        If sMyFullName.Length < 1 Then
            Environment.CurrentDirectory = sMyLocalCurDir
            Exit Function
        End If

        'データ保存処理
        iRet = DoSaveCSVFile_Sub(sMyFullName)
        ' DoSaveCSVFile_Sub returns the number of lines written, so a positive value is success
        ' and 0 is failure.
        If iRet > 0 Then
            sMyName = sMyFullName & vbCrLf & "の保存が完了しました。"
            MsgBox(sMyName, MsgBoxStyle.OkOnly, "TXTファイルの保存")
            DoSaveTXTFile = 0
        Else
            sMyName = "ファイル(" & sMyFullName & ")への保存が失敗しました。"
            MsgBox(sMyName, MsgBoxStyle.Critical, "TXTファイルの保存")
            DoSaveTXTFile = -1
        End If
        Environment.CurrentDirectory = sMyLocalCurDir

    End Function

    ''' <summary>
    ''' Writes every ListBox1 line in order to the given path in Shift-JIS, with the writer's
    ''' NewLine after each line.
    ''' </summary>
    Function DoSaveCSVFile_Sub(ByVal sMyFullName As String) As Integer
        Dim yoko As Integer
        Dim tate As Integer
        Dim iTmp As Integer
        Dim sw As System.IO.StreamWriter = Nothing

        Dim strMsg As String

        yoko = 0
        tate = 0

        Try
            ' The append argument False replaces any existing file content.
            sw = New System.IO.StreamWriter(sMyFullName, False, System.Text.Encoding.GetEncoding(C_ENCODING))
            iTmp = ListBox1.Items.Count
            ' tate becomes 1 only after the writer has opened, so the Catch closes the writer only
            ' when construction succeeded.
            tate = 1
            ' yoko indexes the items and ends equal to the number of lines written; 45 items leave
            ' yoko at 45.
            While iTmp > 0
                strMsg = ListBox1.Items(yoko).ToString
                sw.Write(strMsg & sw.NewLine)
                yoko = yoko + 1
                iTmp = iTmp - 1
            End While
            sw.Close()

        Catch ex As Exception
            Dim stErrMessage As String
            stErrMessage = ex.Message
            ' ファイルが開けませんでした。
            Call KSPWrite_Logging(G_MyLOGLevelNow, 2, "ERR:ModCSVOut.DoSaveCSVFile_Sub:" & stErrMessage)
            ' Resetting yoko makes the function return 0 on any failure, even after some lines
            ' were written.
            yoko = 0
            If tate > 0 Then
                sw.Close()
            End If

        End Try

        ' Returns the number of lines written, or 0 on an error. The caller treats any value above 0 as saved.
        DoSaveCSVFile_Sub = yoko

    End Function

    ''' <summary>
    ''' Analyze結果保存のデフォルト名設定
    ''' </summary>
    ''' <returns>保存時デフォルト名</returns>
    Function DoMakeDefaultNameTXT() As String
        ' The default name is a 14-digit local timestamp followed by ANALYZE; DoShowSaveDialog
        ' appends .TXT, giving names of the form yyyyMMddHHmmssANALYZE.TXT.
        DoMakeDefaultNameTXT = DoMakeDefaultName_Date() & C_ANALYZETXTOUT_DEFAULTFILENAME
    End Function

    Private Function DoMakeDefaultName_Date() As String
        Return DateTime.Now.ToString("yyyyMMddHHmmss")
    End Function

    ''' <summary>
    ''' 保存時ファイルダイアログ表示
    ''' </summary>
    ''' <param name="sDefaultDir">デフォルトのディレクトリ</param>
    ''' <param name="sDefaultFileName">デフォルトのファイル名</param>
    ''' <param name="SExtName">拡張子</param>
    ''' <returns>選択されたディレクトリ</returns>
    Function DoShowSaveDialog(ByVal sDefaultDir As String, ByVal sDefaultFileName As String, ByVal SExtName As String, ByVal sDefaultFilter As String) As String
        Dim sMyRet As String
        Dim sDirectory As String
        sMyRet = ""
        'カレントディレクトリを退避
        sDirectory = KSPGetCurrentDir()

        'SaveFileDialogクラスを作成
        Dim sfd As New System.Windows.Forms.SaveFileDialog()

        sfd.FileName = sDefaultFileName & SExtName
        'はじめのディレクトリ
        sfd.InitialDirectory = sDefaultDir
        'フィルター
        sfd.Filter = sDefaultFilter
        sfd.FilterIndex = 2
        sfd.Title = "保存先のファイルを選択してください"
        'ダイアログを閉じる前に現在のディレクトリを復元するようにする
        sfd.RestoreDirectory = True
        '既に存在するファイルを上書きしようとしたときに警告
        sfd.OverwritePrompt = True
        'パスが存在しないとき警告
        sfd.CheckPathExists = True

        ' Only OK returns the chosen path; any other result returns an empty string, which callers
        ' treat as cancel.
        If sfd.ShowDialog() = DialogResult.OK Then
            sMyRet = sfd.FileName
        Else
            sMyRet = ""
        End If
        'カレントディレクトリを復元
        Call KSpSetCurrentDir(sDirectory)
        Return sMyRet
    End Function

    Private Function DoMonthlyMailSend() As String
        Dim iMaxCnt As Integer
        Dim iCnt As Integer
        Dim sMailBody As String
        Dim sSubject As String        'メール題名
        Dim sMailSendTo As String
        Dim sAttachFile As String
        Dim MyRetMsg As String
        Dim sLine As String
        Dim iLicenseOK As Integer

        ' Returns an empty string without sending when the list has fewer than three lines or no
        ' recipient is set.
        iMaxCnt = ListBox1.Items.Count
        If iMaxCnt < 3 Then
            Return ""
        End If

        sMailSendTo = DoRetMailSendTo()
        If sMailSendTo.Length < 1 Then
            Return ""
        End If

        iCnt = 0

        sMailBody = ""


        ' The body takes list lines in order until its length passes 1500 characters, and the line
        ' that crosses the limit is kept. A 1490-character body plus a 30-character line ends at
        ' 1522, counting the line break.
        While iMaxCnt > 0
            sLine = ListBox1.Items(iCnt).ToString
            sMailBody = sMailBody & sLine & vbCrLf
            If sMailBody.Length > 1500 Then
                Exit While
            End If
            iCnt = iCnt + 1
            iMaxCnt = iMaxCnt - 1
        End While

        ' The attachment is written under G_MyPath as ANALYZE with no extension. It always holds
        ' the full list, while the mail body may be cut short.
        sAttachFile = G_MyPath & "\" & C_ANALYZETXTOUT_DEFAULTFILENAME
        DoSaveCSVFile_Sub(sAttachFile)


        sSubject = "月次メール"
        Call KSPLogging("DoMonthlyMailSend:" & sMailSendTo & "," & sSubject & "," & sAttachFile)

        '2016/04/06 メール送信はオプションへ
        MyRetMsg = ""
        ' With G_HaveMailLicense at 0, nothing is sent, and the returned text is shown by
        ' btnSendMail as the failure reason.
        iLicenseOK = G_HaveMailLicense
        If iLicenseOK = 0 Then
            MyRetMsg = "メール送信はオプションです。"
        Else
            MyRetMsg = DoSendMailProcedure(sMailSendTo, sSubject, sMailBody, sAttachFile)
        End If

        Return MyRetMsg

    End Function

    ''' <summary>
    ''' Switches all seven interactive controls together, so no second analysis, save or mail can
    ''' start while one is running.
    ''' </summary>
    Private Sub DoControlEnableDisable(ByVal bOnOff As Boolean)
        btnCancel.Enabled = bOnOff
        btnSave.Enabled = bOnOff
        btnSendMail.Enabled = bOnOff
        DateTimePicker1.Enabled = bOnOff
        BtnDateSelect.Enabled = bOnOff
        btnFormer.Enabled = bOnOff
        btnNext.Enabled = bOnOff
    End Sub

    Private Sub DoSwitchingLanguage()
        ' Language 0 keeps the designer captions and the current G_MSG_ANALY_ values; any other
        ' value replaces them with English text.
        If G_Language = 0 Then
            Exit Sub
        End If

        '画面ラベル:Title
        Me.Text = "Analyze"

        '画面ラベル:ボタン
        btnCancel.Text = "Exit"
        btnSave.Text = "SaveFile"
        btnSendMail.Text = "SendMail"
        btnNext.Text = "Next"
        btnFormer.Text = "Prev"
        BtnDateSelect.Text = "Analyze"

        ' The analysis steps concatenate these shared message strings, so this must run before the
        ' first analysis, as Load arranges.
        G_MSG_ANALY_01 = " Check Demand File"
        G_MSG_ANALY_02 = "     (Number of line NG)"
        G_MSG_ANALY_03 = "     (Length of line NG)"
        G_MSG_ANALY_04 = "     (Char NG)"
        G_MSG_ANALY_05 = "     (Time line NG)"
        G_MSG_ANALY_06 = "○=OK/×=No File/△=FileCorruption/InvalidContent"
        G_MSG_ANALY_07 = "MinimizeDemand"
        G_MSG_ANALY_08 = " Demand="
        G_MSG_ANALY_09 = " PredictionDemand="
        G_MSG_ANALY_10 = "MaxDemand"
        G_MSG_ANALY_11 = " Demand="
        G_MSG_ANALY_12 = " PredictionDemand="
        G_MSG_ANALY_13 = "No aggregate Min/Max for demand file is not exist or corupption."
        G_MSG_ANALY_14 = "Check Eco Data File"
        G_MSG_ANALY_15 = "○=OK/×=No FIle/△=File corrupted/invalid content"
        G_MSG_ANALY_16 = "CH Ranking by Amount of Power consumption and Control Power"
        G_MSG_ANALY_17 = "CH Ranking by Amount of Control Power only"
        G_MSG_ANALY_18 = "No ranking information"
        G_MSG_ANALY_19 = "Consumption"
        G_MSG_ANALY_20 = "Control Power"

        G_MSG_ANALY_21 = "Eco data corruption / content illegal file is as follows"
        G_MSG_ANALY_22 = "(Day):"
        G_MSG_ANALY_23 = "There is no illegal file /Eco data corruption."
        ' G_MSG_ANALY_24 explains the four marks DoAnalyze3 prints for codes -2 to -5.
        G_MSG_ANALY_24 = "△①=Number of line NG/△②=Length of line NG/△③=Char NG/△④=Invalid content"
        G_MSG_ANALY_25 = "Analyze part 5. . . Under construction"

        G_MSG_ANALY_30 = "Usage"
        G_MSG_ANALY_31 = "UsageChange(Comparison with the previous month)"
        G_MSG_ANALY_32 = "UsageChange(Comparison with the previous year)"
        ' These legends match the marks chosen in DoAnalyze4_ACTUALWORK1 and
        ' DoAnalyze4_ACTUALWORK2_SUB, including × for a missing file or a failed comparison gate.
        G_MSG_ANALY_36 = "Usage:None=NotUsedAtAll/Dw=Less/＿=Normal/Up=Many/Fu=FullOperation/×=NoFile"
        G_MSG_ANALY_37 = "UsageChange:＿=AlmostTheSame/▽=Less/△=More/×=NoFile"

        ' Two-character codes make each usage-grid cell two characters wide, matching the
        ' two-digit day numbers in the grid header.
        G_MSG_ANALY_91 = "No"
        G_MSG_ANALY_92 = "Dw"
        G_MSG_ANALY_93 = "Up"
        G_MSG_ANALY_94 = "Fu"


    End Sub

End Class
