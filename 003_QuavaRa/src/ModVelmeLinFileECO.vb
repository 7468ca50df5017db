' Builds paths for monthly demand files and per-day, per-channel eco files, reads them line by
' line into module-wide string buffers, and validates their fixed-column layout. Demand lines go
' into G_VelmeLinDMDBuf, indexed by day and by the line's order within that day, while eco lines
' go into the flat G_VelmeLinFileBuf. DoDemandCheckDataFile and DoReadVelmeLinFileDMD share a
' private cache of year, month, check type and a filled flag, so running the full check and then
' the reader for the same month reuses the buffer the check filled. The full demand check also
' records the lowest and highest lines by the sum of their two numeric fields. Lines starting with
' "#" are skipped as comments by both readers and both checkers.
Option Compare Text
Option Explicit On

Module ModVelmeLinFileECO
    Public G_VelmeLinFile_ParentFolder As String = "C:"
    Public G_VelmeLinFileECO_ParentSubFolder2 As String = "EC1" 'ECO

    ''' <summary>
    ''' Upper bound of G_VelmeLinFileBuf, so the array has 501 slots (0 to 500);
    ''' DoReadVelmeLinFileECO fills from slot 1.
    ''' </summary>
    Public Const GC_VELMELINFILE_BUFMAX As Integer = 500
    Public G_VelmeLinFileBuf(GC_VELMELINFILE_BUFMAX) As String
    Public G_VelmeLinFileBufCnt As Integer = 0

    ''' <summary>
    ''' Bounds of the demand buffer: days 1 to 31 and up to 50 lines per day; index 0 of both
    ''' dimensions stays unused because day numbers and per-day counts start at 1.
    ''' </summary>
    Public Const GC_DMD_NUMDAY As Integer = 31
    Public Const GC_DMD_NUMDAT As Integer = 50
    ''' <summary>
    ''' A valid eco file has one date header line plus 48 data lines whose times are on the hour or
    ''' half hour.
    ''' </summary>
    Private Const C_ECOFILE_NUMLINE As Integer = 49
    Public G_VelmeLinDMDBuf(GC_DMD_NUMDAY, GC_DMD_NUMDAT) As String
    ''' <summary>
    ''' Number of lines seen for each day in the last read or check; it can exceed 50, but only the
    ''' first 50 are stored.
    ''' </summary>
    Public G_VelmeLinDMDBufCnt(GC_DMD_NUMDAY) As Integer
    Public GC_EcoIniName As String = "Eco.ini"

    ''' <summary>
    ''' Results of the last full demand check: the lowest and highest lines by DM+YS sum, stored
    ''' divided by 10, with the date part and the HH:MM part of those lines.
    ''' </summary>
    Public G_DMD_dblMinDM As Double = 999999
    Public G_DMD_dblMinYS As Double = 999999
    Public G_DMD_dblMaxDM As Double = -1
    Public G_DMD_dblMaxYS As Double = -1
    Public G_DMD_sMinYYYYMMDD As String = ""
    Public G_DMD_sMinJIGEN As String = ""
    Public G_DMD_sMaxYYYYMMDD As String = ""
    Public G_DMD_sMaxJIGEN As String = ""

    ''' <summary>
    ''' Cache shared by DoReadVelmeLinFileDMD and DoDemandCheckDataFile; -1 means nothing recorded,
    ''' and BufFilled lets the reader skip a month already loaded.
    ''' </summary>
    Private Loc_DMD_FormerCheckType As Integer = -1
    Private Loc_DMD_FormerYYYY As Integer = -1
    Private Loc_DMD_FormerMM As Integer = -1
    Private Loc_DMD_BufFilled As Boolean = False

    ''' <summary>
    ''' Reads one month of demand lines into G_VelmeLinDMDBuf(day, n), with n starting at 1 for each
    ''' day. The year/month cache is shared with DoDemandCheckDataFile, so after a successful full
    ''' check of the same month this returns 9999 without reading. Passing bForce True to DoDemandCheckDataFile clears
    ''' that cache.
    ''' </summary>
    Public Function DoReadVelmeLinFileDMD(ByVal intYear As Integer, ByVal intMonth As Integer) As Integer
        '===========================================================================
        'Function:  velmelin File(DMD)のデータを読み込む。G_VelmeLinDMDBuf()配列に入れる
        'Argument:  intYear           - (I)  年
        '           intMonth          - (I)  月
        'Return:    >=0               - Read Count
        '           9999              - Already Read
        '           -2                - File Open Error
        '===========================================================================
        '
        If (Loc_DMD_FormerYYYY = intYear) And (Loc_DMD_FormerMM = intMonth) And Loc_DMD_BufFilled Then
            Return 9999
        End If
        ' The cache is recorded before reading, so a missing file or a failed open still marks the
        ' month as loaded and a second call returns 9999; FormerCheckType -1 makes the next
        ' DoDemandCheckDataFile run its check again.
        Loc_DMD_FormerCheckType = -1
        Loc_DMD_FormerYYYY = intYear
        Loc_DMD_FormerMM = intMonth
        Loc_DMD_BufFilled = True

        Dim sr As System.IO.StreamReader
        Dim intReadCnt As Integer = 0
        Dim sFullPath As String
        Dim ii As Integer

        '変数初期化
        For ii = 1 To GC_DMD_NUMDAY
            ' Only the counts are reset; old line text stays in G_VelmeLinDMDBuf but lies beyond
            ' the new counts.
            G_VelmeLinDMDBufCnt(ii) = 0
        Next

        sFullPath = DoMakeVelmeLinFileFullPathDMD(intYear, intMonth)
        ' A nonzero result from KSPFileIsExist returns 0 lines, with the counts already cleared.
        If KSPFileIsExist(sFullPath) <> 0 Then
            Return intReadCnt
        End If

        sr = Nothing
        ' -2 stays the result unless the StreamReader opens; the Finally block uses intReadCnt >=
        ' 0 to know there is a reader to close.
        intReadCnt = -2

        Try
            sr = New System.IO.StreamReader(sFullPath, System.Text.Encoding.Default)
            intReadCnt = 0
            Dim intDay As Integer
            Dim sLine As String
            Do While sr.Peek() >= 0
                sLine = sr.ReadLine()
                ' Lines shorter than 8 characters are skipped without being counted, since the day
                ' is read from characters 6 and 7.
                If sLine.Length >= 8 Then
                    If sLine.Length > 0 Then
                        If sLine.Substring(0, 1) = "#" Then
                            GoTo Line_Continue
                        End If
                    End If
                    ' The count includes lines whose day is out of range and lines past the
                    ' 50-per-day limit, so it can be larger than the number stored.
                    intReadCnt = intReadCnt + 1
                    ' Val reads the two characters after the second slash, so "24/05/17..." gives
                    ' day 17; a value outside 1 to 31 drops the line.
                    intDay = CInt(Val(sLine.Substring(6, 2)))
                    If (intDay < 1) Or (intDay > GC_DMD_NUMDAY) Then
                        GoTo Line_Continue
                    End If
                    G_VelmeLinDMDBufCnt(intDay) += 1
                    If G_VelmeLinDMDBufCnt(intDay) <= GC_DMD_NUMDAT Then
                        G_VelmeLinDMDBuf(intDay, G_VelmeLinDMDBufCnt(intDay)) = sLine
                    End If
                End If
                '次回のループのために
Line_Continue:
            Loop

        Catch ex As Exception
        Finally
            ' A read error is swallowed, so the lines counted before it are returned as a normal
            ' result.
            If intReadCnt >= 0 Then
                sr.Close()
            End If
        End Try
        Return intReadCnt
    End Function

    ''' <summary>
    ''' Builds the same path as DoMakeVelmeLinFileFullPathDMD and also creates its folders; an
    ''' invalid year or month still returns "".
    ''' </summary>
    Public Function DoMakeVelmeLinFileFullPathDMD4Write(ByVal intYear As Integer, ByVal intMonth As Integer) As String
        '===========================================================================
        'Function:  Demand Data File FullPathをつくる（深いディレクトリもつくる）
        'Argument:   intYear           - (I)  年(2000年〜)
        '            intMonth          - (I)  月(1月〜12月)
        'Return:    ""            - Year,Month Error
        '===========================================================================
        Dim strRtn As String
        Dim intRet As Integer
        ' An invalid year or month gives "" here, and that path is still passed on; the result is
        ' returned whatever KSPDoMakeCascadeDir2MakeFile2 reports in intRet.
        strRtn = DoMakeVelmeLinFileFullPathDMD(intYear, intMonth)
        intRet = KSPDoMakeCascadeDir2MakeFile2(strRtn)
        Return strRtn
    End Function

    ''' <summary>
    ''' Names the file after the year minus 2000 and the month, each at least two digits: 2024 and 5
    ''' give DoRetDMDParentFolder() &amp; "\DMD2405.TXT", while 2100 gives "\DMD10005.TXT" since
    ''' ToString("00") does not truncate.
    ''' </summary>
    Public Function DoMakeVelmeLinFileFullPathDMD(ByVal intYear As Integer, ByVal intMonth As Integer) As String
        '===========================================================================
        'Function:  Demand Data File FullPathをつくる
        'Argument:   intYear           - (I)  年(2000年〜)
        '            intMonth          - (I)  月(1月〜12月)
        'Return:    ""            - Year,Month Error
        '===========================================================================
        Dim sRet As String = ""      '戻り値

        If intYear < 2000 Then Return sRet
        intYear = intYear - 2000
        If (intMonth < 1) Or (intMonth > 12) Then Return sRet
        sRet = DoRetDMDParentFolder() & "\DMD" & intYear.ToString("00") & intMonth.ToString("00") & ".TXT"
        Return sRet
    End Function

    ''' <summary>
    ''' Validates a monthly demand file and refills the day buffers. Results are cached by year,
    ''' month and check type, and the year/month cache is shared with DoDemandCheckDataFile's reader
    ''' counterpart, DoReadVelmeLinFileDMD.
    ''' </summary>
    Public Function DoDemandCheckDataFile(ByVal intCheckNo As Integer, ByVal bForce As Boolean, _
                              ByVal intYear As Integer, ByVal intMonth As Integer) As Integer
        '===========================================================================
        'Function:  DemandデータFileのチェックを行う
        'Argument:  intCheckNo  - (I)  0:None  1:Check File Exists 2:Full Check
        '           bForce      - (I)  True:Force Check  False:Second or Later Check
        '           intYear     - (I)  年
        '           intMonth    - (I)  月
        'Return:     0   - Normal End
        '           9999 - Already Checked
        '           -99  - Try 0 Check
        '           -1   - File Not Found
        '           -2   - Data Count Error
        '           -3   - Data Length Error
        '           -4   - Data Format Error
        '           -5   - Data Time Error
        '===========================================================================
        '
        If intCheckNo = 0 Then Return -99
        ' bForce clears all three cache keys so the comparison below cannot match, forcing a new
        ' check.
        If bForce Then
            Loc_DMD_FormerCheckType = -1
            Loc_DMD_FormerYYYY = -1
            Loc_DMD_FormerMM = -1
        End If
        ' A repeat call for the same month and check type returns 9999 whatever the earlier result
        ' was, including -1 or a format error, until bForce is set or another month or type is
        ' checked.
        If (Loc_DMD_FormerYYYY = intYear) And (Loc_DMD_FormerMM = intMonth) And (Loc_DMD_FormerCheckType = intCheckNo) Then
            Return 9999
        End If
        Loc_DMD_FormerCheckType = intCheckNo
        Loc_DMD_FormerYYYY = intYear
        Loc_DMD_FormerMM = intMonth
        ' The day buffer is about to be refilled by this check, so the reader must not reuse it
        ' unless the check ends with every day complete.
        Loc_DMD_BufFilled = False

        Dim sr As System.IO.StreamReader
        Dim ii As Integer
        For ii = 1 To GC_DMD_NUMDAY
            G_VelmeLinDMDBufCnt(ii) = 0
        Next
        Dim intReadCnt As Integer = 0
        Dim intNumDay As Integer
        Dim intNumLine As Integer
        Dim intRtn As Integer
        Dim sFullPath As String = DoMakeVelmeLinFileFullPathDMD(intYear, intMonth)

        If KSPFileIsExist(sFullPath) <> 0 Then
            Return -1
        End If
        ' Any type below 2 other than 0 only tests existence; 2 or more runs the full line check
        ' below.
        If intCheckNo < 2 Then
            Return 0
        End If

        'Check Full
        G_DMD_dblMinDM = 999999
        ' Min starts high and max at 0 so the first data line replaces both; the sums are
        ' compared, so the min sentinel is 1999998.
        G_DMD_dblMinYS = 999999
        G_DMD_dblMaxDM = 0
        G_DMD_dblMaxYS = 0
        G_DMD_sMinYYYYMMDD = ""
        G_DMD_sMinJIGEN = ""
        G_DMD_sMaxYYYYMMDD = ""
        G_DMD_sMaxJIGEN = ""
        intRtn = 0
        sr = Nothing
        ' -2 stays only if the reader fails to open, which also tells the Finally block not to
        ' close it.
        intReadCnt = -2

        Dim dblDM As Double
        Dim dblYS As Double
        Dim intHH As Integer
        Dim intMM As Integer
        Dim intDay As Integer
        Dim intExpHH As Integer
        Dim intExpMM As Integer
        Dim intChk As Integer
        Dim intCnt As Integer
        Dim sLine As String
        Try
            sr = New System.IO.StreamReader(sFullPath, System.Text.Encoding.Default)
            intReadCnt = 0
            Do While sr.Peek() >= 0
                sLine = sr.ReadLine()
                If sLine.Length > 0 Then
                    If sLine.Substring(0, 1) = "#" Then
                        GoTo Line_Continue
                    End If
                End If
                ' Blank lines are counted as data and then fail the length test with -3, unlike
                ' the reader, which skips them.
                intReadCnt = intReadCnt + 1
                ' A data line is at least 30 characters: date in 0-7, tab, HH:MM in 9-13, tab, six
                ' digits in 15-20, tab, six digits in 22-27, tab, then at least one more character
                ' that is not checked.
                If sLine.Length < 30 Then
                    intRtn = -3
                    Exit Try
                End If

                'Format Check
                If (sLine.Substring(8, 1) <> vbTab) Or (sLine.Substring(14, 1) <> vbTab) Or _
                   (sLine.Substring(21, 1) <> vbTab) Or (sLine.Substring(28, 1) <> vbTab) Then
                    intRtn = -4
                    Exit Try
                End If
                If (sLine.Substring(2, 1) <> "/") Or (sLine.Substring(5, 1) <> "/") Then
                    intRtn = -4
                    Exit Try
                End If
                If sLine.Substring(11, 1) <> ":" Then
                    intRtn = -4
                    Exit Try
                End If
                ' Digits are required only at the listed positions; the separators were tested
                ' above, and characters from 29 on are not examined.
                For ii = 0 To sLine.Length - 1
                    intChk = 0
                    Select Case ii
                        Case 0, 1, 3, 4, 6, 7, 9, 10, 12, 13
                            intChk = 1
                        Case 15, 16, 17, 18, 19, 20
                            intChk = 1
                        Case 22, 23, 24, 25, 26, 27
                            intChk = 1
                    End Select
                    If (intChk <> 0) AndAlso ((sLine.Substring(ii, 1) < "0") Or (sLine.Substring(ii, 1) > "9")) Then
                        intRtn = -4
                        Exit Try
                    End If
                Next

                ' Day comes from characters 6-7 as in DoReadVelmeLinFileDMD; these are digits by
                ' now, so 00 or 32 and above give -3.
                intDay = CInt(Val(sLine.Substring(6, 2)))
                If (intDay < 1) Or (intDay > GC_DMD_NUMDAY) Then
                    intRtn = -3
                    Exit Try
                End If

                '時限のチェック(30分毎)
                intCnt = G_VelmeLinDMDBufCnt(intDay)
                ' The nth line for a day, counted from 0, must be at hour n\2 and at minute 30
                ' when n is odd: n = 3 must be 01:30, and the 48th line (n = 47) must be 23:30.
                ' Order is enforced within each day only, so days may interleave.
                intExpHH = intCnt \ 2
                intExpMM = intCnt Mod 2
                If intExpMM <> 0 Then
                    intExpMM = 30
                End If
                intHH = CInt(Val(sLine.Substring(9, 2)))
                intMM = CInt(Val(sLine.Substring(12, 2)))
                If intExpHH <> intHH Then
                    intRtn = -5
                    Exit Try
                End If
                If intExpMM <> intMM Then
                    intRtn = -5
                    Exit Try
                End If

                ' The count still grows past 50 so the per-day check below sees the excess, but
                ' only the first 50 lines are stored.
                G_VelmeLinDMDBufCnt(intDay) += 1
                If G_VelmeLinDMDBufCnt(intDay) <= GC_DMD_NUMDAT Then
                    G_VelmeLinDMDBuf(intDay, G_VelmeLinDMDBufCnt(intDay)) = sLine
                End If

                'Min/Max
                dblDM = Val(sLine.Substring(15, 6))
                ' Both six-digit fields are parsed with Val, e.g. "001234" gives 1234; ties keep
                ' the earlier line because the comparisons are strict.
                dblYS = Val(sLine.Substring(22, 6))
                If G_DMD_dblMinDM + G_DMD_dblMinYS > dblDM + dblYS Then
                    G_DMD_dblMinDM = dblDM
                    G_DMD_dblMinYS = dblYS
                    G_DMD_sMinYYYYMMDD = sLine.Substring(0, 8)
                    G_DMD_sMinJIGEN = sLine.Substring(9, 5)
                End If
                If G_DMD_dblMaxDM + G_DMD_dblMaxYS < dblDM + dblYS Then
                    G_DMD_dblMaxDM = dblDM
                    G_DMD_dblMaxYS = dblYS
                    G_DMD_sMaxYYYYMMDD = sLine.Substring(0, 8)
                    G_DMD_sMaxJIGEN = sLine.Substring(9, 5)
                End If
                '次回のループのために
Line_Continue:
            Loop

        Catch ex As Exception
        Finally
            ' Exceptions are swallowed without changing intRtn, so a read error mid-file falls
            ' through to the count check.
            If intReadCnt >= 0 Then
                sr.Close()
            End If
        End Try

        ' The division runs even when the check failed, so the min/max fields then reflect only
        ' the lines before the failure; a stored 1234 becomes 123.4, and with no data line they
        ' end as 99999.9 and 0.
        G_DMD_dblMinDM /= 10
        G_DMD_dblMinYS /= 10
        G_DMD_dblMaxDM /= 10
        G_DMD_dblMaxYS /= 10

        If intRtn <> 0 Then
            Return intRtn
        End If

        'Data Count Check
        intNumDay = KSPDaysInMonth(intYear, intMonth)
        ' Every day needs exactly 48 lines: with intNumDay 30 from KSPDaysInMonth the file needs
        ' 1440 lines, and lines for days past intNumDay cannot make up for a short day, since each
        ' day 1 to intNumDay is also checked.
        intNumLine = intNumDay * 48
        If intReadCnt <> intNumLine Then
            intRtn = -2
            Return intRtn
        End If
        For ii = 1 To intNumDay
            If G_VelmeLinDMDBufCnt(ii) <> 48 Then
                intRtn = -2
                Return intRtn
            End If
        Next
        ' Set only after all counts match, so any earlier return leaves the reader to reload the
        ' file.
        Loc_DMD_BufFilled = True
        Return intRtn
    End Function

    ''' <summary>
    ''' Reads every non-blank, non-"#" line into G_VelmeLinFileBuf from index 1. Index 0 is never
    ''' written, and the buffer holds at most 500 lines.
    ''' </summary>
    Public Function DoReadVelmeLinFileECO(ByVal sFullPath As String) As Integer
        '===========================================================================
        'Function:  velmelin File(ECO)のデータを読み込む。G_VelmeLinFileBuf()配列に入れる
        'Argument:  sFullPath()        - (I)  Read File FullPath
        'Return:    >=0               - Read Count
        '           -2                - File Open Error
        '===========================================================================
        '
        Dim sr As System.IO.StreamReader
        Dim intReadCnt As Integer = 0

        '変数初期化
        G_VelmeLinFileBufCnt = 0

        sr = Nothing
        ' The count was reset first, so a failed open leaves G_VelmeLinFileBufCnt at 0 and returns
        ' -2; an empty path makes the StreamReader constructor throw and ends the same way.
        intReadCnt = -2

        Try
            sr = New System.IO.StreamReader(sFullPath, System.Text.Encoding.Default)
            intReadCnt = 0
            Dim sLine As String
            Dim lcnt As Integer
            Do While sr.Peek() >= 0
                sLine = sr.ReadLine()
                '空行があるときの処理
                If sLine.Length >= 1 Then
                    If sLine.Length > 0 Then
                        If sLine.Substring(0, 1) = "#" Then
                            GoTo Line_Continue
                        End If
                    End If
                    ' The buffer index is the running count of stored lines, so slot 0 is skipped.
                    intReadCnt = intReadCnt + 1
                    lcnt = intReadCnt
                    G_VelmeLinFileBuf(lcnt) = sLine
                    G_VelmeLinFileBufCnt = lcnt
                End If
                '次回のループのために
Line_Continue:
            Loop

        Catch ex As Exception
        Finally
            ' A read error is swallowed, and the number of lines stored so far is returned.
            If intReadCnt >= 0 Then
                sr.Close()
            End If
        End Try
        'Error時の設定
        Return intReadCnt
    End Function

    ''' <summary>
    ''' Builds the same path as DoMakeVelmeLinFileFullPathECO and also creates its folders.
    ''' </summary>
    Public Function DoMakeVelmeLinFileFullPathECO4Write(ByVal intYear As Integer, ByVal intMonth As Integer, _
                              ByVal intDay As Integer, ByVal intCHNo As Integer) As String
        '===========================================================================
        'Function:  Velmelin Data File FullPathをつくる（深いディレクトリもつくる）ファイルのないディレクトリを作成する
        'Argument:   intYear           - (I)  年(0000年〜)
        '            intMonth          - (I)  月(1月〜12月)
        '            intDay          - (I)  日(1日〜31日)
        '            intCHNo  - (I)  チャンネル
        'Return:    ""            - Year,Month Error
        '           "C:\SEAJET3Data\EC1..." - Normal End
        '===========================================================================
        Dim strRtn As String
        Dim intRet As Integer
        ' The path is returned whatever KSPDoMakeCascadeDir2MakeFile2 reports in intRet, and an
        ' invalid date still yields "".
        strRtn = DoMakeVelmeLinFileFullPathECO(intYear, intMonth, intDay, intCHNo)
        intRet = KSPDoMakeCascadeDir2MakeFile2(strRtn)
        Return strRtn
    End Function
    ''' <summary>
    ''' The year is kept in full, and the day is checked only against 1 to 31, not the month's
    ''' length: 2024, 5, 17 and channel 3 give DoRetECOParentFolder() &amp;
    ''' "\EC1\Y2024\DAY\CH03\m05d17.TXT" with the default subfolder. The channel is not
    ''' range-checked, so 123 gives "CH123".
    ''' </summary>
    Public Function DoMakeVelmeLinFileFullPathECO(ByVal intYear As Integer, ByVal intMonth As Integer, _
                              ByVal intDay As Integer, ByVal intCHNo As Integer) As String
        '===========================================================================
        'Function:  Velmelin Data File FullPathをつくる
        'Argument:   intYear           - (I)  年(0000年〜)
        '            intMonth          - (I)  月(1月〜12月)
        '            intDay          - (I)  日(1日〜31日)
        '            intCHNo  - (I)  チャンネル
        'Return:    ""            - Year,Month Error
        '           "C:\SEAJET3Data\EC1..." - Normal End
        '===========================================================================
        Dim sRet As String = ""      '戻り値

        If intYear < 2000 Then Return sRet
        If (intMonth < 1) Or (intMonth > 12) Then Return sRet
        If (intDay < 1) Or (intDay > GC_DMD_NUMDAY) Then Return sRet
        sRet = DoRetECOParentFolder() & "\" & G_VelmeLinFileECO_ParentSubFolder2 & "\Y" & intYear.ToString("0000") & "\DAY\CH" & intCHNo.ToString("00") & "\m" & intMonth.ToString("00") & "d" & intDay.ToString("00") & ".TXT"
        Return sRet

    End Function


    ''' <summary>
    ''' Besides the listed codes it can return -5 or -6 passed up from
    ''' DoEcoCheckDataFile1LineDetail. Unlike the demand check, it keeps no cache, and blank lines
    ''' are skipped rather than counted.
    ''' </summary>
    Public Function DoEcoCheckDataFile(ByVal intCheckNo As Integer, ByVal sFullPath As String) As Integer
        '===========================================================================
        'Function:  EcoデータFileのチェックを行う
        'Argument:  intCheckNo  - (I)  0:None  1:Check File Exists 2:Full Check
        '           sFullPath   - (I)  Check File FullPath
        'Return:     0   - Normal End
        '           -99  - Try 0 Check
        '           -1   - File Not Found
        '           -2   - Data Count Error
        '           -3   - Data Length Error
        '           -4   - Data Format Error
        '===========================================================================
        '
        If intCheckNo = 0 Then Return -99
        Dim sr As System.IO.StreamReader
        Dim intReadCnt As Integer
        Dim intRtn As Integer = 0

        intRtn = KSPFileIsExist(sFullPath)
        ' Type 1 stops after the existence test; any nonzero result from KSPFileIsExist is
        ' reported as -1.
        If intRtn = 0 Then
            If intCheckNo <= 1 Then
                Return 0
            End If
        Else
            intRtn = -1
            Return intRtn
        End If

        'Check Full
        intReadCnt = 0
        sr = Nothing
        intReadCnt = -2
        intRtn = 0
        Try
            sr = New System.IO.StreamReader(sFullPath, System.Text.Encoding.Default)
            intReadCnt = 0
            Dim sLine As String
            Do While sr.Peek() >= 0
                sLine = sr.ReadLine()
                If sLine.Length >= 1 Then
                    If sLine.Length > 0 Then
                        If sLine.Substring(0, 1) = "#" Then
                            GoTo Line_Continue
                        End If
                    End If
                    ' intReadCnt is this line's 0-based index among non-comment lines, so the
                    ' first one is checked as the date header, and a 50th such line gets -2 from
                    ' the range test there.
                    intRtn = DoEcoCheckDataFile1LineDetail(intReadCnt, sLine)
                    If intRtn <> 0 Then
                        Exit Do
                    End If
                    intReadCnt = intReadCnt + 1

                End If
                '次回のループのために
Line_Continue:
            Loop

        Catch ex As Exception
            Call KSPWrite_Logging(G_MyLOGLevelNow, 2, "ERR:ModVelmeLinFileECO.DoEcoCheckDataFile:" & ex.Message)
        Finally
            If intReadCnt >= 0 Then
                sr.Close()
            End If
        End Try

        If intRtn = 0 Then
            ' A file whose lines all pass but that is short, e.g. a header and 47 lines, fails
            ' here with -2; exactly 49 counted lines are needed.
            If intReadCnt <> C_ECOFILE_NUMLINE Then
                Return -2
            End If
        End If
        Return intRtn
    End Function
    Public Function DoEcoCheckDataFile1LineDetail(ByVal intLineNo As Integer, ByVal s1Line As String) As Integer
        Dim intRtn As Integer
        Dim ii As Integer = 0
        Dim intDayMM As Integer
        Dim intHourHH As Integer

        Try
            ' Index 49 or more means the file holds more than one header plus 48 lines.
            If (intLineNo < 0) Or (intLineNo >= C_ECOFILE_NUMLINE) Then
                intRtn = -2
                GoTo GOMAKE
            End If


            If intLineNo = 0 Then
                If s1Line.Length <> 8 Then
                    intRtn = -3
                    GoTo GOMAKE
                End If
            Else
                If s1Line.Length <> 28 Then
                    intRtn = -3
                    GoTo GOMAKE
                End If
            End If


            'Format Check
            If intLineNo = 0 Then
                ' Positions here are 1-based, hence Substring(ii - 1, 1); slashes at 3 and 6 match
                ' 0-based 2 and 5 in the demand file.
                For ii = 1 To s1Line.Length
                    Select Case ii
                        Case 3, 6
                            If s1Line.Substring(ii - 1, 1) <> "/" Then
                                intRtn = -4
                                GoTo GOMAKE
                            End If
                        Case Else
                            ' DoIsNumeric returns -4 for a non-digit, so that code becomes the
                            ' result directly.
                            intRtn = DoIsNumeric(Asc(s1Line.Substring(ii - 1, 1)))
                            If intRtn <> 0 Then
                                GoTo GOMAKE
                            End If
                    End Select
                Next
            Else
                For ii = 1 To s1Line.Length
                    Select Case ii
                        Case 6
                            If s1Line.Substring(ii - 1, 1) <> ":" Then
                                intRtn = -4
                                GoTo GOMAKE
                            End If
                        ' Tabs at 1-based 3, 9, 14, 19 and 24 leave two digits, HH:MM, and four
                        ' four-digit fields, e.g. "01", tab, "12:30", tab, "0001", tab, "0002",
                        ' tab, "0003", tab, "0004".
                        Case 3, 9, 14, 19, 24
                            If s1Line.Substring(ii - 1, 1) <> vbTab Then
                                intRtn = -4
                                GoTo GOMAKE
                            End If
                        Case Else
                            intRtn = DoIsNumeric(Asc(s1Line.Substring(ii - 1, 1)))
                            If intRtn <> 0 Then
                                GoTo GOMAKE
                            End If
                    End Select
                Next

                ' Substring(3, 2) is the hour after the first tab; digits are already ensured, so
                ' 24 to 99 give -5.
                intHourHH = CInt(Val(s1Line.Substring(3, 2)))
                If intHourHH > 23 Then
                    intRtn = -5
                    GoTo GOMAKE
                End If
                intDayMM = CInt(Val(s1Line.Substring(6, 2)))

                ' The minute field, held in intDayMM, must be 00 or 30; hour and minute are not
                ' compared with the line's index, unlike in the demand check.
                If (intDayMM = 0) Or (intDayMM = 30) Then
                Else
                    intRtn = -5
                    GoTo GOMAKE
                End If
            End If

        Catch ex As Exception
            Call KSPWrite_Logging(G_MyLOGLevelNow, 2, "ERR:ModVelmeLinFileECO.DoEcoCheckDataFile1LineDetail:" & ex.Message)
            ' Any exception becomes -6 after being logged.
            intRtn = -6
            GoTo GOMAKE
        End Try

        ' Reached only when every test passed; each failure jumps to GOMAKE with its code in
        ' intRtn.
        Return 0

GOMAKE:
        Return intRtn
    End Function
    Private Function DoIsNumeric(ByVal int1MOJI As Integer) As Integer

        ' Compares character codes from Asc, so only "0" to "9" pass; anything else gives -4.
        If (int1MOJI < Asc("0")) Or (int1MOJI > Asc("9")) Then Return -4

        Return 0
    End Function

End Module
