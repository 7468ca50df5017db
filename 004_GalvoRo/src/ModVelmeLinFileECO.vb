''' <summary>
''' Loads and validates two fixed-layout text formats: a monthly demand file with 48 half-hour lines
''' of two six-digit readings for each day, and per-channel daily files with a date line followed by
''' 48 time lines. The readers store accepted lines in the module-level buffers from index 1 and
''' skip lines that start with the comment mark. The demand checker also tracks the lowest and
''' highest reading pair. The daily-file checker totals a per-line stop-seconds field in
''' Loc_SumOfSTOPTimeSec, which DoEcoCheckDataFile_ACTUALWORK zeroes before the check and turns into
''' working seconds afterwards. DoReadVelmeLinFileDMD and DoDemandCheckDataFile share a
''' year/month/check-type cache, so repeat calls return 9999 without rereading, and per-channel
''' results in the NOW tables are copied to the BAC tables on request.
''' </summary>
Module ModVelmeLinFileECO
    ''' <summary>
    ''' Raw lines of one daily file as read by DoReadVelmeLinFileECO, stored at indices 1 to 500;
    ''' index 0 is never written by this module.
    ''' </summary>
    Public Const GC_VELMELINFILE_BUFMAX As Integer = 500
    Public G_VelmeLinFileBuf(GC_VELMELINFILE_BUFMAX) As String
    Public G_VelmeLinFileBufCnt As Integer = 0

    Public Const GC_DMD_NUMDAY As Integer = 31
    ''' <summary>
    ''' Per-day capacity of G_VelmeLinDMDBuf. Lines beyond 50 for a day are still counted in
    ''' G_VelmeLinDMDBufCnt but not stored.
    ''' </summary>
    Public Const GC_DMD_NUMDAT As Integer = 50
    ''' <summary>
    ''' Indexed (day, n) with day 1 to 31 and n from 1; row and column 0 are not used by the readers
    ''' here. Clearing only resets G_VelmeLinDMDBufCnt, so old strings beyond the current count stay
    ''' in place.
    ''' </summary>
    Public G_VelmeLinDMDBuf(GC_DMD_NUMDAY, GC_DMD_NUMDAT) As String
    ''' <summary>
    ''' Lines seen per day by the last DMD read or check; both zero days 1 to 31 before reading.
    ''' </summary>
    Public G_VelmeLinDMDBufCnt(GC_DMD_NUMDAY) As Integer

    Public GC_EcoIniName As String = "Eco.ini"

    ''' <summary>
    ''' Lowest and highest reading pairs found by DoDemandCheckDataFile, compared on the sum of the
    ''' two values. After a check they hold the file values divided by 10, e.g. fields 001234 and
    ''' 000567 become 123.4 and 56.7.
    ''' </summary>
    Public G_DMD_dblMinDM As Double = 999999
    Public G_DMD_dblMinYS As Double = 999999
    Public G_DMD_dblMaxDM As Double = -1
    Public G_DMD_dblMaxYS As Double = -1
    ''' <summary>
    ''' Date text (the first 8 characters, YY/MM/DD) and HH:MM slot of the line that set the
    ''' minimum; the Max pair below does the same for the maximum. They stay empty when no line
    ''' replaced the starting value.
    ''' </summary>
    Public G_DMD_sMinYYYYMMDD As String = ""
    Public G_DMD_sMinJIGEN As String = ""
    Public G_DMD_sMaxYYYYMMDD As String = ""
    Public G_DMD_sMaxJIGEN As String = ""

    '=========================================================================================
    'ECO差分ファイル定義
    '=========================================================================================
    Private Const C_ECOFILE_NUMLINE As Integer = 49
    ''' <summary>
    ''' Lines written by DoMakeVelmeLinFileComment and DoMakeVelmeLinFileComment2 start with this
    ''' mark, so all the readers here skip them.
    ''' </summary>
    Public Const GC_COMMENT_MARK As String = "#"
    Public Const GC_ECO_NUMDAY As Integer = 31
    ''' <summary>
    ''' Half-hour slots per day, 24 × 2 = 48, and the line count the demand check expects for each
    ''' day. DoIsNumeric also uses it as its lowest character code, which equals Asc("0"), so
    ''' changing it changes that test too.
    ''' </summary>
    Public Const GC_NumJIGEN As Integer = 48
    Public Const GC_JIGENMaxSec As Integer = 30 * 60
    ''' <summary>
    ''' Seconds in a day, 1440 × 60 = 86400, the figure from which stop seconds are subtracted.
    ''' </summary>
    Public G_MaxSecPerDay As Integer = 1440 * 60
    ''' <summary>
    ''' Running total of the last field of each accepted daily-file line.
    ''' DoEcoCheckDataFile1LineDetail adds to it and only DoEcoCheckDataFile_ACTUALWORK resets it,
    ''' so calling DoEcoCheckDataFile directly keeps adding to the previous total.
    ''' </summary>
    Private Loc_SumOfSTOPTimeSec As Integer
    '=========================================================================================
    '実績を記録する場合の配列
    '=========================================================================================
    Public G_VelmeLinECOCHK_NOW_ACTUALWORK(90, 31) As Integer
    ''' <summary>
    ''' Channel-by-day tables using rows 1 to 90 and columns 1 to 31: ACTUALFILE holds the code from
    ''' DoEcoCheckDataFile and ACTUALWORK the working seconds. The BAC pair is a copy made by
    ''' DoBackupECOCHK_ACTUAL.
    ''' </summary>
    Public G_VelmeLinECOCHK_NOW_ACTUALFILE(90, 31) As Integer
    Public G_VelmeLinECOCHK_BAC_ACTUALWORK(90, 31) As Integer
    Public G_VelmeLinECOCHK_BAC_ACTUALFILE(90, 31) As Integer

    'DMD ファイル読み込み
    Private Loc_DMD_FormerCheckType As Integer = -1
    ''' <summary>
    ''' Shared by DoReadVelmeLinFileDMD and DoDemandCheckDataFile. A read skips the month last read or
    ''' last checked in full without fault; a check skips only the same month and check type.
    ''' </summary>
    Private Loc_DMD_FormerYYYY As Integer = -1
    Private Loc_DMD_FormerMM As Integer = -1
    ''' <summary>
    ''' Returns 9999 for the month the cache above holds, 0 when the file is missing, -2
    ''' when it cannot be opened, and otherwise the number of non-comment lines of 8 or more
    ''' characters. An exception while reading ends the loop with the count so far.
    ''' </summary>
    Public Function DoReadVelmeLinFileDMD(ByVal intYear As Integer, ByVal intMonth As Integer) As Integer
        ' A match returns 9999 and leaves the buffers as the earlier read or full check filled
        ' them.
        If Loc_DMD_FormerYYYY = intYear And Loc_DMD_FormerMM = intMonth Then
            DoReadVelmeLinFileDMD = 9999
            Exit Function
        End If
        ' The month is cached before the file is opened, so a month whose file was missing or
        ' unreadable also returns 9999 on the next call. This lasts until another month is asked
        ' for or DoDemandCheckDataFile changes the cache.
        Loc_DMD_FormerYYYY = intYear
        Loc_DMD_FormerMM = intMonth
        Loc_DMD_FormerCheckType = -1


        Dim r As System.IO.StreamReader
        Dim intRet As Integer = 0
        Dim sFullPath As String
        Dim intCHNo As Integer

        ' Only the counts are reset; stale strings stay in G_VelmeLinDMDBuf but lie beyond the new
        ' counts.
        For intCHNo = 1 To GC_DMD_NUMDAY
            G_VelmeLinDMDBufCnt(intCHNo) = 0
        Next intCHNo

        sFullPath = DoMakeVelmeLinFileFullPathDMD(intYear, intMonth)

        ' A nonzero result from KSPFileIsExist is treated as a missing file.
        If KSPFileIsExist(sFullPath) <> 0 Then
            intRet = 0
            DoReadVelmeLinFileDMD = intRet
            Return intRet
        End If

        r = Nothing
        ' -2 marks the stream as not yet open. If the constructor throws, Finally skips Close on
        ' the Nothing reader and -2 is returned.
        intRet = -2
        Try
            Dim sWork As String = String.Empty
            Dim intDay As Integer
            Dim s1Line As String
            r = New System.IO.StreamReader(sFullPath, System.Text.Encoding.Default)
            ' From here the reader is open, so Finally closes it even when a later line throws.
            intRet = 0
            While r.Peek() >= 0
                s1Line = r.ReadLine()
                ' Lines under 8 characters, empty ones included, are skipped before any Substring
                ' call, which also keeps Substring(6, 2) in range.
                If s1Line.Length < 8 Then
                    Continue While
                End If
                If s1Line.Substring(0, 1) = GC_COMMENT_MARK Then
                    Continue While
                End If
                ' Counted before the day is checked, so lines with an unusable day still add to
                ' the return value.
                intRet += 1
                ' Characters 7 and 8 hold the day of a YY/MM/DD prefix, e.g. "24/05/17" gives 17.
                ' Val yields 0 for non-digits, which the range check rejects.
                intDay = Convert.ToInt32(Val(s1Line.Substring(6, 2)))
                If intDay < 1 Or intDay > GC_DMD_NUMDAY Then
                    Continue While
                End If
                G_VelmeLinDMDBufCnt(intDay) += 1

                If G_VelmeLinDMDBufCnt(intDay) <= GC_DMD_NUMDAT Then
                    G_VelmeLinDMDBuf(intDay, G_VelmeLinDMDBufCnt(intDay)) = s1Line
                End If
            End While

        Catch ex As Exception
        Finally
            ' intRet is non-negative only after the constructor succeeded, so Close is never
            ' called on Nothing.
            If intRet >= 0 Then
                r.Close()
            End If
        End Try

        DoReadVelmeLinFileDMD = intRet
    End Function

    '=========================================================================================
    'DMD　ファイル生成
    '=========================================================================================
    Public Function DoMakeVelmeLinFileFullPathDMD4Write(ByVal intYear As Integer, ByVal intMonth As Integer) As String
        ' Builds the same path as DoMakeVelmeLinFileFullPathDMD and passes it to
        ' KSPDoMakeCascadeDir2MakeFile2 before returning it. That call's result is discarded, so
        ' the path is returned whatever it reports.
        Dim wFullPath As String = DoMakeVelmeLinFileFullPathDMD(intYear, intMonth)
        Dim intRetMakeDir As Integer = KSPDoMakeCascadeDir2MakeFile2(wFullPath)
        Return wFullPath
    End Function
    ''' <summary>
    ''' Returns "" for a year before 2000 or a month outside 1 to 12. Otherwise the year becomes its
    ''' offset from 2000 and both parts are zero-padded to two digits: 2024 and 5 give DMD2405.TXT
    ''' under DoRetParentPath and G_VelmeLinFileDMD_ParentSubFolder. A year from 2100 on gives three
    ''' digits, e.g. DMD10005.TXT.
    ''' </summary>
    Public Function DoMakeVelmeLinFileFullPathDMD(ByVal intYear As Integer, ByVal intMonth As Integer) As String
        Dim wFullPath As String = ""
        If intYear < 2000 Then
            Return wFullPath
        End If

        intYear = intYear - 2000
        If intMonth < 1 Or intMonth > 12 Then
            Return wFullPath
        End If
        wFullPath = DoRetParentPath() + "\" + G_VelmeLinFileDMD_ParentSubFolder + "\DMD" + intYear.ToString("00") + intMonth.ToString("00") + ".TXT"
        Return wFullPath
    End Function

    ''' <summary>
    ''' Validates a whole monthly demand file and fills the DMD buffers and min/max globals. Returns
    ''' -99 for check number 0 and 9999 when this month and check number were the last run. Returns
    ''' -1 when the file is missing, and 0 when it exists and the check number is below 2 or every
    ''' line passes. Returns -3 for a short line or bad day, -4 for a separator or digit fault, -5
    ''' for a line out of slot order, and -2 when the reader cannot open or the line counts do not
    ''' fit the month.
    ''' </summary>
    Public Function DoDemandCheckDataFile(ByVal intCheckNo As Integer, ByVal bForce As Boolean, ByVal intYear As Integer, ByVal intMonth As Integer) As Integer
        Dim r As System.IO.StreamReader
        Dim intRet As Integer = 0
        Dim sFullPath As String

        If intCheckNo = 0 Then
            Return -99
        End If

        ' Forcing clears the shared cache so the comparison below cannot match.
        If bForce Then
            Loc_DMD_FormerCheckType = -1
            Loc_DMD_FormerYYYY = -1
            Loc_DMD_FormerMM = -1
        End If
        ' Needs both the same month and the same check number. A month cached by
        ' DoReadVelmeLinFileDMD has check type -1 and so never matches here.
        If Loc_DMD_FormerYYYY = intYear And Loc_DMD_FormerMM = intMonth And Loc_DMD_FormerCheckType = intCheckNo Then
            Return 9999
        End If

        Loc_DMD_FormerCheckType = intCheckNo
        Loc_DMD_FormerYYYY = intYear
        Loc_DMD_FormerMM = intMonth

        Dim intDay As Integer
        For intDay = 1 To GC_DMD_NUMDAY
            G_VelmeLinDMDBufCnt(intDay) = 0
        Next intDay

        sFullPath = DoMakeVelmeLinFileFullPathDMD(intYear, intMonth)
        If G_Debug1 > 0 Then
            DoLogForDebug("DoDemandCheckDataFile:DemandFile[" + sFullPath + "]")
        End If

        ' The cache keeps this month and check number, so a missing file is reported as 9999 on
        ' repeat calls until a forced call or a different month.
        If KSPFileIsExist(sFullPath) <> 0 Then
            intRet = -1
            DoDemandCheckDataFile = intRet
            Exit Function
        End If
        ' Check numbers below 2 only test that the file exists. Year and month are cleared so that
        ' the next call to either reader runs again.
        If intCheckNo < 2 Then
            intRet = 0
            Loc_DMD_FormerYYYY = -1
            Loc_DMD_FormerMM = -1
            DoDemandCheckDataFile = intRet
            Exit Function
        End If
        ' For a full check the year is restored only after every test passes. Any failure or
        ' exception therefore leaves the cache unmatched, and the file is checked again on the
        ' next call.
        Loc_DMD_FormerYYYY = -1
        G_DMD_dblMinDM = 999999
        G_DMD_dblMinYS = 999999
        ' Maximums start at 0 here rather than the declared -1, so lines whose two values sum to 0
        ' never set the Max date and slot.
        G_DMD_dblMaxDM = 0
        G_DMD_dblMaxYS = 0
        G_DMD_sMinYYYYMMDD = ""
        G_DMD_sMinJIGEN = ""
        G_DMD_sMaxYYYYMMDD = ""
        G_DMD_sMaxJIGEN = ""

        Dim intResult As Integer = 0

        r = Nothing
        ' Same open guard as in DoReadVelmeLinFileDMD.
        intRet = -2
        Try
            Dim sWork As String = String.Empty
            Dim s1Line As String
            Dim iLineCnt As Integer
            Dim dblDM As Double, dblYS As Double
            Dim iMoji As Integer
            Dim intJIKAN, intPUN As Integer
            Dim intChkJIKAN, intChkPUN As Integer

            r = New System.IO.StreamReader(sFullPath, System.Text.Encoding.Default)
            intRet = 0
            While r.Peek() >= 0
                s1Line = r.ReadLine()
                ' Empty lines are not skipped here: they are counted and then fail the length test
                ' with -3.
                If s1Line.Length > 0 Then
                    If s1Line.Substring(0, 1) = GC_COMMENT_MARK Then
                        Continue While
                    End If
                End If
                intRet += 1
                'データ正当性チェック
                If s1Line.Length < 30 Then
                    'データ長異常
                    intResult = -3
                    ' Exit Try still runs Finally, which closes the reader; intResult becomes the
                    ' return value after the min/max scaling below.
                    Exit Try
                End If

                ' Expected 0-based layout: YY/MM/DD at 0-7, tab at 8, HH:MM at 9-13, tab at 14,
                ' six digits at 15-20, tab at 21, six digits at 22-27, tab at 28, and at least one
                ' more character. An example is "24/05/17<tab>00:30<tab>001234<tab>000567<tab>x".
                If s1Line.Substring(8, 1) <> vbTab Or s1Line.Substring(14, 1) <> vbTab Or s1Line.Substring(21, 1) <> vbTab Or s1Line.Substring(28, 1) <> vbTab Then
                    'タブ位置異常
                    intResult = -4
                    Exit Try
                End If
                If s1Line.Substring(2, 1) <> "/" Or s1Line.Substring(5, 1) <> "/" Then
                    'スラッシュ位置異常
                    intResult = -4
                    Exit Try
                End If
                If s1Line.Substring(11, 1) <> ":" Then
                    'コロン位置異常
                    intResult = -4
                    Exit Try
                End If
                Dim iTimeChk As Integer
                ' Only the listed digit positions, written as 1-based minus 1, are tested.
                ' Separators were checked above and positions after 28 are not tested.
                For iMoji = 0 To s1Line.Length - 1
                    iTimeChk = 0
                    Select Case iMoji
                        Case 1 - 1, 2 - 1, 4 - 1, 5 - 1, 7 - 1, 8 - 1, 10 - 1, 11 - 1, 13 - 1, 14 - 1
                            iTimeChk = 1
                        Case 16 - 1, 17 - 1, 18 - 1, 19 - 1, 20 - 1, 21 - 1
                            iTimeChk = 1
                        Case 23 - 1, 24 - 1, 25 - 1, 26 - 1, 27 - 1, 28 - 1
                            iTimeChk = 1
                    End Select
                    If iTimeChk <> 0 Then
                        If s1Line.Substring(iMoji, 1) < "0" Or s1Line.Substring(iMoji, 1) > "9" Then
                            'データ異常
                            intResult = -4
                            Exit Try
                        End If
                    End If
                Next iMoji
                '時間チェック
                intDay = Convert.ToInt32(Val(s1Line.Substring(6, 2)))
                ' Only 1 to 31 is accepted and the day is not compared with the month's length
                ' here. The count tests at the end reject any day beyond it.
                If intDay < 1 Or intDay > GC_DMD_NUMDAY Then
                    intResult = -3
                    Exit Try
                End If

                ' The slot a line must carry comes from how many lines that day already has: count
                ' k requires hour k \ 2, with minute 30 when k is odd and 0 otherwise. With 3
                ' lines stored for day 17, the next must be 01:30. Each day's lines must therefore
                ' run 00:00, 00:30 and on in order, though lines of different days may interleave.
                iLineCnt = G_VelmeLinDMDBufCnt(intDay)
                intChkJIKAN = iLineCnt \ 2
                intChkPUN = iLineCnt Mod 2
                If intChkPUN <> 0 Then
                    intChkPUN = 30
                End If
                intJIKAN = Convert.ToInt32(Val(s1Line.Substring(9, 2)))
                intPUN = Convert.ToInt32(Val(s1Line.Substring(12, 2)))
                If intChkJIKAN <> intJIKAN Then
                    '時間設定異常
                    intResult = -5
                    Exit Try
                End If
                If intChkPUN <> intPUN Then
                    '時間設定異常
                    intResult = -5
                    Exit Try
                End If

                G_VelmeLinDMDBufCnt(intDay) += 1
                If G_VelmeLinDMDBufCnt(intDay) <= GC_DMD_NUMDAT Then
                    G_VelmeLinDMDBuf(intDay, G_VelmeLinDMDBufCnt(intDay)) = s1Line
                End If

                ' Val of the six-digit field, e.g. "001234" gives 1234; the division by 10 happens
                ' after the loop.
                dblDM = Val(s1Line.Substring(15, 6))
                dblYS = Val(s1Line.Substring(22, 6))
                '-------------------------------------------------------------------------------------------------
                'データ項目集計
                '最小値・最大値を求める
                If G_DMD_dblMinDM + G_DMD_dblMinYS > dblDM + dblYS Then
                    G_DMD_dblMinDM = dblDM
                    G_DMD_dblMinYS = dblYS
                    G_DMD_sMinYYYYMMDD = s1Line.Substring(0, 8)
                    G_DMD_sMinJIGEN = s1Line.Substring(9, 5)
                End If
                If G_DMD_dblMaxDM + G_DMD_dblMaxYS < dblDM + dblYS Then
                    G_DMD_dblMaxDM = dblDM
                    G_DMD_dblMaxYS = dblYS
                    G_DMD_sMaxYYYYMMDD = s1Line.Substring(0, 8)
                    G_DMD_sMaxJIGEN = s1Line.Substring(9, 5)
                End If

            End While
        Catch ex As Exception
        Finally
            If intRet >= 0 Then
                r.Close()
            End If
        End Try
        ' Scaling runs on every path past the file check, format failures included, so the globals
        ' then hold the partial result divided by 10. With no data lines the minimum reads
        ' 99999.9.
        G_DMD_dblMinDM = G_DMD_dblMinDM / 10
        G_DMD_dblMinYS = G_DMD_dblMinYS / 10
        G_DMD_dblMaxDM = G_DMD_dblMaxDM / 10
        G_DMD_dblMaxYS = G_DMD_dblMaxYS / 10


        '異常終了の場合
        If intResult <> 0 Then
            DoDemandCheckDataFile = intResult
            Exit Function
        End If

        Dim iNumOfDay As Integer
        Dim iNumOfDat As Integer
        '正常終了確認
        iNumOfDay = KSPDaysInMonth(intYear, intMonth)
        ' intRet counts every non-comment line read, so a read exception or a file that never
        ' opened (intRet -2) ends here with -2. For example, a 30-day month needs 30 × 48 = 1440
        ' lines.
        iNumOfDat = iNumOfDay * GC_NumJIGEN
        If intRet <> iNumOfDat Then
            intResult = -2
            DoDemandCheckDataFile = intResult
            Exit Function
        End If

        ' With the total equal to days × 48 and each of days 1 to days holding exactly 48, no line
        ' can belong to a later day.
        For intDay = 1 To iNumOfDay
            If G_VelmeLinDMDBufCnt(intDay) <> GC_NumJIGEN Then
                intResult = -2
                DoDemandCheckDataFile = intResult
                Exit Function
            End If
        Next intDay
        ' Only a full pass caches the year again. After that, this check with the same number and
        ' DoReadVelmeLinFileDMD both return 9999 for this month.
        Loc_DMD_FormerYYYY = intYear
        DoDemandCheckDataFile = intResult
    End Function

    ''' <summary>
    ''' Reads every non-empty, non-comment line of one daily file into G_VelmeLinFileBuf, with no
    ''' format test and no cache. Returns the line count, or -2 when the file cannot be opened; an
    ''' exception mid-file returns the count reached.
    ''' </summary>
    Public Function DoReadVelmeLinFileECO(ByVal sFullPath As String) As Integer
        Dim r As System.IO.StreamReader
        Dim intRet As Integer = 0

        ' Cleared first so that a failed open leaves the buffer count at 0.
        G_VelmeLinFileBufCnt = 0

        r = Nothing
        intRet = -2
        Try
            Dim s1Line As String
            r = New System.IO.StreamReader(sFullPath, System.Text.Encoding.Default)
            intRet = 0
            While r.Peek() >= 0
                s1Line = r.ReadLine()
                If s1Line.Length < 1 Then
                    Continue While
                End If
                If s1Line.Substring(0, 1) = GC_COMMENT_MARK Then
                    Continue While
                End If
                intRet += 1
                ' Stored from index 1. G_VelmeLinFileBufCnt equals the return value after each
                ' line.
                G_VelmeLinFileBuf(intRet) = s1Line
                G_VelmeLinFileBufCnt = intRet
            End While
        Catch ex As Exception
        Finally
            If intRet >= 0 Then
                r.Close()
            End If
        End Try

        DoReadVelmeLinFileECO = intRet
    End Function


    ''' <summary>
    ''' Builds the daily-file path and passes it to KSPDoMakeCascadeDir2MakeFile2, ignoring that
    ''' call's result.
    ''' </summary>
    Public Function DoMakeVelmeLinFileFullPathECO4Write(ByVal intYear As Integer, ByVal intMonth As Integer, ByVal intDay As Integer, ByVal intCHNo As Integer) As String
        Dim wFullPath As String = DoMakeVelmeLinFileFullPathECO(intYear, intMonth, intDay, intCHNo)
        Dim intRetMakeDir As Integer = KSPDoMakeCascadeDir2MakeFile2(wFullPath)
        Return wFullPath
    End Function
    ''' <summary>
    ''' Returns "" for a year before 2000, a month outside 1 to 12 or a day outside 1 to 31; the
    ''' channel is not checked. Year 2024, month 5, day 17 and channel 3 end the path in
    ''' \Y2024\DAY\CH03\m05d17.TXT, after DoRetParentPath and the two ECO subfolder settings.
    ''' </summary>
    Public Function DoMakeVelmeLinFileFullPathECO(ByVal intYear As Integer, ByVal intMonth As Integer, ByVal intDay As Integer, ByVal intCHNo As Integer) As String
        Dim wFullPath As String = ""
        If intYear < 2000 Then
            Return wFullPath
        End If

        If intMonth < 1 Or intMonth > 12 Then
            Return wFullPath
        End If
        If intDay < 1 Or intDay > 31 Then
            Return wFullPath
        End If
        wFullPath = DoRetParentPath() + G_VelmeLinFileECO_ParentSubFolder + "\" + G_VelmeLinFileECO_ParentSubFolder2 + "\Y" + intYear.ToString("0000") + "\DAY\CH" + intCHNo.ToString("00") + "\m" + intMonth.ToString("00") + "d" + intDay.ToString("00") + ".TXT"
        Return wFullPath
    End Function

    ''' <summary>
    ''' Runs DoEcoCheckDataFile on one channel-day and records its code and working seconds. When
    ''' the day is valid, intCHNo must be 0 to 90 or the array store throws; a day outside 1 to 31
    ''' only returns the code.
    ''' </summary>
    Public Function DoEcoCheckDataFile_ACTUALWORK(ByVal intCHNo As Integer, ByVal intDay As Integer, ByVal intCheckNo As Integer, ByVal sFullPath As String) As Integer
        Dim intRet As Integer
        ' Zeroed before the check so the total covers this file only. Lines accepted before a
        ' failing line still count.
        Loc_SumOfSTOPTimeSec = 0 '停止時間の合計値

        '文字データチェック
        intRet = DoEcoCheckDataFile(intCheckNo, sFullPath)

        '時間データの合計
        If intDay > 0 And intDay <= 31 Then
            G_VelmeLinECOCHK_NOW_ACTUALFILE(intCHNo, intDay) = intRet '====文字データチェック実績====

            '有効データ時間数集計
            G_VelmeLinECOCHK_NOW_ACTUALWORK(intCHNo, intDay) = G_MaxSecPerDay - Loc_SumOfSTOPTimeSec
            ' Working seconds are 86400 minus stop seconds, floored at 0, so stops totalling 3600
            ' give 82800. A missing file or a check number below 2 adds no stops, so that day
            ' records the full 86400.
            If G_VelmeLinECOCHK_NOW_ACTUALWORK(intCHNo, intDay) < 0 Then
                G_VelmeLinECOCHK_NOW_ACTUALWORK(intCHNo, intDay) = 0
            End If
        End If

        DoEcoCheckDataFile_ACTUALWORK = intRet
    End Function

    ''' <summary>
    ''' Validates one daily file line by line. Returns -99 for check number 0, -1 when the file is
    ''' missing, and 0 when it exists and the check number is 1 or less. Otherwise it returns the
    ''' first nonzero code from DoEcoCheckDataFile1LineDetail, -2 when the file cannot be opened or
    ''' does not hold 49 lines, or 0 when all 49 lines pass.
    ''' </summary>
    Public Function DoEcoCheckDataFile(ByVal intCheckNo As Integer, ByVal sFullPath As String) As Integer
        Dim intFileChk As Integer = 0

        If intCheckNo = 0 Then
            Return -99
        End If

        intFileChk = KSPFileIsExist(sFullPath)
        If intFileChk = 0 Then
            If intCheckNo <= 1 Then
                DoEcoCheckDataFile = 0
                Exit Function
            End If
        Else
            DoEcoCheckDataFile = -1
            Exit Function
        End If

        Dim r As System.IO.StreamReader
        Dim intRet As Integer
        intRet = 0

        r = Nothing
        intRet = -2
        intFileChk = 0
        Try
            Dim s1Line As String
            r = New System.IO.StreamReader(sFullPath, System.Text.Encoding.Default)
            intRet = 0
            While r.Peek() >= 0
                s1Line = r.ReadLine()
                If s1Line.Length < 1 Then
                    Continue While
                End If
                If s1Line.Substring(0, 1) = GC_COMMENT_MARK Then
                    Continue While
                End If

                ' intRet is the 0-based index of this data line: 0 is the date line and 1 to 48
                ' are the time lines. It advances only after a line passes, so it ends as the
                ' number of lines that passed.
                intFileChk = DoEcoCheckDataFile1LineDetail(intRet, s1Line)
                If intFileChk <> 0 Then
                    Exit While
                End If
                intRet += 1
            End While
        Catch ex As Exception
            ' An exception is logged and the last line code is kept; when that code is 0, the
            ' count test below decides the result.
            Logging.KSPWrite_Logging(Logging.G_MyLOGLevelNow, 2, "ERR:ModVelmeLinFileECO.DoEcoCheckDataFile:" + ex.Message)
        Finally
            If intRet >= 0 Then
                r.Close()
            End If
        End Try

        ' Runs only when no line failed. A failed open leaves intRet at -2 and too few lines leave
        ' it under 49, both giving -2; a 50th line is already rejected with -2 by the per-line
        ' check.
        If intFileChk = 0 Then
            If intRet <> C_ECOFILE_NUMLINE Then
                intFileChk = -2
            End If
        End If

        DoEcoCheckDataFile = intFileChk
    End Function

    ''' <summary>
    ''' Checks one daily-file line at 0-based index intLineNo and, for time lines, adds the last
    ''' field to Loc_SumOfSTOPTimeSec. Returns -2 for an index outside 0 to 48, -3 for a wrong
    ''' length and -4 for a misplaced separator or non-digit. Returns -5 for an hour over 23 or a
    ''' minute other than 0 or 30, and -6 when a conversion throws.
    ''' </summary>
    Public Function DoEcoCheckDataFile1LineDetail(ByVal intLineNo As Integer, ByVal s1Line As String) As Integer
        Dim intLineCnt As Integer
        Dim intRet As Integer = 0
        Try
            If intLineNo < 0 Or intLineNo >= C_ECOFILE_NUMLINE Then
                Return -2
            End If

            ' The date line is 8 characters, e.g. "24/05/17"; time lines are 28.
            If intLineNo = 0 Then
                If s1Line.Length <> 8 Then
                    Return -3
                End If
            Else
                If s1Line.Length <> 28 Then
                    Return -3
                End If
            End If

            If intLineNo = 0 Then
                ' 1-based positions: '/' at 3 and 6, digits everywhere else.
                For intLineCnt = 1 To s1Line.Length
                    Select Case intLineCnt
                        Case 3, 6
                            If s1Line.Substring(intLineCnt - 1, 1) <> "/" Then
                                Return -4
                            End If
                        Case Else
                            intRet = DoIsNumeric(Asc(s1Line.Substring(intLineCnt - 1, 1)))
                            If intRet <> 0 Then
                                '数値ではない
                                Return intRet
                            End If
                    End Select
                Next intLineCnt
                Return 0
            End If

            ' Time-line layout, 1-based: digits at 1-2, tab at 3, HH:MM at 4-8 with ':' at 6, then
            ' tabs at 9, 14, 19 and 24 around four 4-digit fields. An example is
            ' "01<tab>00:30<tab>0000<tab>0000<tab>0000<tab>0120".
            For intLineCnt = 1 To s1Line.Length
                Select Case intLineCnt
                    Case 6
                        If s1Line.Substring(intLineCnt - 1, 1) <> ":" Then
                            Return -4
                        End If
                    Case 3, 9, 14, 19, 24
                        If s1Line.Substring(intLineCnt - 1, 1) <> vbTab Then
                            Return -4
                        End If
                    Case Else
                        intRet = DoIsNumeric(Asc(s1Line.Substring(intLineCnt - 1, 1)))
                        If intRet <> 0 Then
                            '数値ではない
                            Return intRet
                        End If
                End Select
            Next intLineCnt

            '時・分のチェック
            Dim intFun As Integer
            Dim intByo As Integer
            ' Substring(3, 2) is the hour (1-based 4-5) and Substring(6, 2) the minute (7-8).
            ' Unlike the demand check, slots need not come in order here.
            intFun = Convert.ToInt32(Val(s1Line.Substring(3, 2)))
            If intFun > 23 Then
                Return -5
            End If
            intByo = Convert.ToInt32(Val(s1Line.Substring(6, 2)))
            If intByo = 0 Or intByo = 30 Then

            Else
                Return -5
            End If

            '手動　停止時間の取得
            Dim iSyuuriKI As Integer
            Dim iSyuuriJIKAN As Integer
            iSyuuriKI = Convert.ToInt32(s1Line.Substring(19, 4))
            ' The last field, 1-based 25-28, is added as seconds only after every test on the line
            ' has passed; e.g. "0120" adds 120.
            iSyuuriJIKAN = Convert.ToInt32(s1Line.Substring(24, 4))
            Loc_SumOfSTOPTimeSec += iSyuuriJIKAN

        Catch ex As Exception
            Logging.KSPWrite_Logging(Logging.G_MyLOGLevelNow, 2, "ERR:ModVelmeLinFileECO.DoEcoCheckDataFile1LineDetail:" + ex.Message)
            Return -6
        End Try
        Return 0
    End Function
    Private Function DoIsNumeric(ByVal int1MOJI As Integer) As Integer
        ' Takes a character code and accepts 48 to 57, the digits '0' to '9'. It returns -4
        ' otherwise, which callers pass through unchanged.
        If int1MOJI < GC_NumJIGEN Or int1MOJI > 57 Then
            Return -4
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Clears the NOW tables through DoClearECOCHK_ACTUAL, then the BAC tables; row and column 0
    ''' are left as they are.
    ''' </summary>
    Public Sub DoClearECOCHK_ACTUAL_ALL()
        Dim iChNo As Integer, intDay As Integer
        DoClearECOCHK_ACTUAL()
        For iChNo = 1 To 90
            For intDay = 1 To 31
                G_VelmeLinECOCHK_BAC_ACTUALWORK(iChNo, intDay) = 0
                G_VelmeLinECOCHK_BAC_ACTUALFILE(iChNo, intDay) = 0
            Next intDay
        Next iChNo
    End Sub
    ''' <summary>
    ''' Zeroes channels 1 to 90 and days 1 to 31 of the NOW tables only.
    ''' </summary>
    Public Sub DoClearECOCHK_ACTUAL()
        Dim iChNo As Integer, intDay As Integer
        For iChNo = 1 To 90
            For intDay = 1 To 31
                G_VelmeLinECOCHK_NOW_ACTUALWORK(iChNo, intDay) = 0
                G_VelmeLinECOCHK_NOW_ACTUALFILE(iChNo, intDay) = 0
            Next intDay
        Next iChNo
    End Sub
    ''' <summary>
    ''' Copies NOW into BAC cell by cell. NOW keeps its values, so clearing it afterwards takes a
    ''' separate call.
    ''' </summary>
    Public Sub DoBackupECOCHK_ACTUAL()
        Dim iChNo As Integer, intDay As Integer
        For iChNo = 1 To 90
            For intDay = 1 To 31
                G_VelmeLinECOCHK_BAC_ACTUALWORK(iChNo, intDay) = G_VelmeLinECOCHK_NOW_ACTUALWORK(iChNo, intDay)
                G_VelmeLinECOCHK_BAC_ACTUALFILE(iChNo, intDay) = G_VelmeLinECOCHK_NOW_ACTUALFILE(iChNo, intDay)
            Next intDay
        Next iChNo
    End Sub

    ''' <summary>
    ''' Tab-separated header: the mark, a KSPTime3 stamp, then column labels 1 to 6. It uses the
    ''' literal "#" rather than GC_COMMENT_MARK, so the two must be changed together.
    ''' </summary>
    Public Function DoMakeVelmeLinFileComment() As String
        Return "#" + KSPTime3() + vbTab + "1" + vbTab + "2" + vbTab + "3" + vbTab + "4" + vbTab + "5" + vbTab + "6"
    End Function
    ''' <summary>
    ''' Same column labels as DoMakeVelmeLinFileComment, without the time stamp.
    ''' </summary>
    Public Function DoMakeVelmeLinFileComment2() As String
        Return "#" + vbTab + "1" + vbTab + "2" + vbTab + "3" + vbTab + "4" + vbTab + "5" + vbTab + "6"
    End Function
End Module
