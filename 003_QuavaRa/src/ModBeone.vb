' Builds request strings for a device protocol, decodes its STX/ETX-framed replies one character
' at a time, and writes the collected half-hour readings to tab-separated text files. DoRcv1Proc
' takes each received character; when a frame ends, it dispatches on the frame's first letter. The
' handlers set shared flags (G_AKFlag, G_OKFlag, G_SetDataFlag, G_DataGetFlag, G_CH) or store
' records in G_Dat(day, slot) for the day in G_CurrentDate. Records are stored only after
' DoBeOneGetDataInitAndDatAreaClear has set G_DatPhase to 0 and while G_CurrentDate is a day from
' 1 to 31. A DK or OK reply ends collection by setting G_DatPhase to -1 and raising G_DataGetFlag,
' which DoWaitUntilFlagChange polls. The DoSave1M* routines turn G_Dat into files with one line
' per slot, and Option Compare Text makes every string comparison here case-insensitive, so
' lowercase reply letters match as well.
Option Compare Text

Module ModBeOne
    Public Const GC_COMM_EVENT As String = "#COMMEVENT#"


    Public G_SendIP As String
    Public G_SendPortNo As Long

    Public G_ConnectRS232C_Port As String
    Public G_RS232CBaudRate As Long
    Public G_RS232CDataBits As Long
    Public G_RS232CParity As Long
    Public G_RS232CStopBits As Long


    ''' <summary>
    ''' Frame delimiters: a reply runs from GC_STX to GC_ETX, and DoRcv1Proc never appends either
    ''' character to G_Buf.
    ''' </summary>
    Public Const GC_STX As String = ChrW(2)
    Public Const GC_ETX As String = ChrW(3)


    Private Const C_TAB As String = vbTab

    Public Const GC_IPADR_DEFAULT As String = "192.168.1.200"
    Public Const GC_IPPORT_DEFAULT As Long = 50000


    Public G_TCP As Boolean = False

    ''' <summary>
    ''' Receive state: in state 0 the next character only resets the frame state and is discarded;
    ''' in state 1 characters are collected into G_Buf until GC_ETX.
    ''' </summary>
    Public G_Phase As Integer = 0
    Public G_Buf As String
    Public G_BufPnt As Integer = 0
    Public G_AKFlag As Integer = 0
    Public G_OKFlag As Integer = 0
    ''' <summary>
    ''' Tracks an R followed by a digit in the incoming character stream: 0 is idle, 1 follows an R,
    ''' and 99 means a digit came after it. It stays 99 until DoWaitUntilFlagChange consumes it or
    ''' DoRcv1Proc_Sub clears it.
    ''' </summary>
    Public G_RnFlag As Integer = 0
    Public G_SetDataFlag As Integer = 0

    Public Const GC_MAXDATPHASE As Integer = 48
    Public Const GC_MAXDATE As Integer = 31
    ''' <summary>
    ''' Number of records stored for the current day. A value of -1 blocks storing, and
    ''' DoBeOneGetDataInitAndDatAreaClear sets it to 0. It stops at 48 because the handlers only
    ''' increment it while it is below 48.
    ''' </summary>
    Public G_DatPhase As Integer = -1
    ''' <summary>
    ''' Received records indexed by day (1 to 31) and half-hour slot (1 to 48); index 0 in either
    ''' dimension is neither cleared nor written here. Entries are Nothing until something writes
    ''' them.
    ''' </summary>
    Public G_Dat(GC_MAXDATE, GC_MAXDATPHASE) As String
    ''' <summary>
    ''' Day row that incoming M records are written to. While it is outside 1 to 31, records still
    ''' advance G_DatPhase but are dropped.
    ''' </summary>
    Public G_CurrentDate As Integer
    Public G_CH As Integer = 0
    Public Const GC_MAXDATCHAR As Integer = 48
    ''' <summary>
    ''' Exact frame length, without STX and ETX, of an MDD record: three letters plus the 14
    ''' characters that are stored.
    ''' </summary>
    Public Const GC_MDATA_LEN As Integer = 17


    ''' <summary>
    ''' Exact frame length of other M records: the letter M, one more character, and the 16
    ''' characters that are stored.
    ''' </summary>
    Public Const GC_MDDDATA_LEN As Integer = 17
    ''' <summary>
    ''' Raised to 1 by DK and OK replies. Nothing in this module sets it back to 0, so
    ''' DoWaitUntilFlagChange returns at once while it is still set.
    ''' </summary>
    Public G_DataGetFlag As Long
    ''' <summary>
    ''' Results of DoWaitUntilFlagChange, and of a month of requests (C_ERR_*).
    ''' </summary>
    Public Const C_RTN_OK As Integer = 0
    Public Const C_RTN_TIMEOUT As Integer = -1
    Public Const C_ERR_NO As Integer = 0
    Public Const C_ERR_TIMEOUT As Integer = -1
    Public Const C_ERR_ETC As Integer = -2
    Public Const C_ERR_OTHER_FILE As Integer = -3

    Public G_TCPOpenFlag As Integer = 0

    ''' <summary>
    ''' Result for the character just passed to DoRcv1Proc: reset to 0 on each call and set to -1 by
    ''' handlers that recognize a complete response.
    ''' </summary>
    Private Loc_Ret As Integer

    Public Const GC_COM_RETRYMAX As Integer = 3

    ''' <summary>
    ''' Polls the shared flags, calling ModGalvoRoDemandEcoViewer.DoDoEvents between checks. It
    ''' returns 0 when G_DataGetFlag is nonzero, -99 when G_RnFlag has reached 99 (resetting it to
    ''' 0), or -1 when the timeout elapses. Elapsed time is the difference of Environment.TickCount
    ''' readings in milliseconds, so 5 seconds gives a limit of 5000. G_DataGetFlag is checked
    ''' first, so it wins when both flags are set.
    ''' </summary>
    Public Function DoWaitUntilFlagChange(ByVal intTimeOutSec As Integer) As Integer
        Dim i, lLoopCount As Long
        Dim stime As Long

        i = intTimeOutSec
        i = i * 1000
        stime = Environment.TickCount
        lLoopCount = stime
        Do While lLoopCount - stime < i
            If G_DataGetFlag <> 0 Then
                DoWaitUntilFlagChange = 0
                Exit Function
            ElseIf G_RnFlag = 99 Then
                G_RnFlag = 0
                DoWaitUntilFlagChange = -99
                Exit Function
            Else
                ModGalvoRoDemandEcoViewer.DoDoEvents()
            End If
            lLoopCount = Environment.TickCount
        Loop
        DoWaitUntilFlagChange = -1
    End Function

    ''' <summary>
    ''' Prepares a new retrieval. G_DatPhase 0 allows records to be stored, while G_CurrentDate -1
    ''' keeps them from being stored until a day is chosen. Every slot for days 1 to 31 becomes an
    ''' empty string, which the save routines write as default values.
    ''' </summary>
    Public Sub DoBeOneGetDataInitAndDatAreaClear()
        Dim intD1 As Integer
        Dim intP1 As Integer
        G_CurrentDate = -1
        G_DatPhase = 0
        G_CH = 0
        For intD1 = 1 To GC_MAXDATE
            For intP1 = 1 To GC_MAXDATCHAR
                G_Dat(intD1, intP1) = ""

            Next intP1
        Next intD1
    End Sub

    ''' <summary>
    ''' Builds DMD, the leap digit, the last two year digits, then two-digit month and day; leap 1
    ''' with 2024-03-05 gives DMD1240305.
    ''' </summary>
    Public Function DoMakeDMDCommand(lLeapYear As Long, lY As Long, lM As Long, lD As Long) As String
        DoMakeDMDCommand = "DMD" & Format(lLeapYear, "0") & Mid(Format(lY, "0000"), 3, 2) & Format(lM, "00") & Format(lD, "00")
    End Function


    ''' <summary>
    ''' Channel, month and day are zero-padded to two digits and followed by BB and the two-digit
    ''' year; channel 1 on 2024-03-05 gives E101GL010305BB24.
    ''' </summary>
    Public Function DoMakeGLCommand(lCHNo As Long, lY As Long, lM As Long, lD As Long) As String
        DoMakeGLCommand = "E101GL" & Format(lCHNo, "00") & Format(lM, "00") & Format(lD, "00") & "BB" & Right(Format(lY, "0000"), 2)
    End Function

    ''' <summary>
    ''' Month, day, BB and the two-digit year; 2024-03-05 gives RM0305BB24.
    ''' </summary>
    Public Function DoMakeRMCommand(lCHNo As Long, lY As Long, lM As Long, lD As Long) As String
        DoMakeRMCommand = "RM" & Format(lM, "00") & Format(lD, "00") & "BB" & Right(Format(lY, "0000"), 2)
    End Function

    ''' <summary>
    ''' Same layout as DoMakeTLCommand, but the two letters before the year are AC when
    ''' KSPIsLeapYear reports a leap year and AA otherwise. For a non-leap result, channel 2 on
    ''' 2023-11-01 gives E101TL021101AA23.
    ''' </summary>
    Public Function DoMakeTLCommand1M(lCHNo As Long, lY As Long, lM As Long, lD As Long) As String
        Dim intY As Integer
        Dim sLeap As String

        intY = lY
        If KSPIsLeapYear(intY) Then
            sLeap = "AC"
        Else
            sLeap = "AA"
        End If

        DoMakeTLCommand1M = "E101TL" & Format(lCHNo, "00") & Format(lM, "00") & Format(lD, "00") & sLeap & Right(Format(lY, "0000"), 2)
    End Function

    ''' <summary>
    ''' Fixed BB marker; channel 2 on 2023-11-01 gives E101TL021101BB23.
    ''' </summary>
    Public Function DoMakeTLCommand(lCHNo As Long, lY As Long, lM As Long, lD As Long) As String
        DoMakeTLCommand = "E101TL" & Format(lCHNo, "00") & Format(lM, "00") & Format(lD, "00") & "BB" & Right(Format(lY, "0000"), 2)
    End Function

    ''' <summary>
    ''' No channel part; 2024-03-05 gives TM0305BB24.
    ''' </summary>
    Public Function DoMakeTMCommand(lY As Long, lM As Long, lD As Long) As String
        DoMakeTMCommand = "TM" & Format(lM, "00") & Format(lD, "00") & "BB" & Right(Format(lY, "0000"), 2)
    End Function

    ''' <summary>
    ''' Passes the year as four-digit text, such as 2024, to DoGetEcoDataDir along with group and
    ''' channel, and returns that folder unchanged.
    ''' </summary>
    Public Function DoMakeEcoFilePath(intGrp As Integer, intYear As Integer, intCH As Integer) As String
        Dim sFName As String = ""
        Dim sNen As String

        sNen = Right(Format(intYear, "0000"), 4)
        sFName = DoGetEcoDataDir(intGrp, sNen, intCH)

        DoMakeEcoFilePath = sFName
    End Function

    ''' <summary>
    ''' Builds the folder directly. Only the last digit of the group is used, and the year becomes
    ''' Y20 plus its last two digits. Group 1, 2024, March, channel 5 gives
    ''' C:\GRP1\EC1\Y2024\M03\CH05, and group 12 maps to GRP2.
    ''' </summary>
    Public Function DoMakeEcoFilePath2(intGrp As Integer, intYear As Integer, intMonth As Integer, intCH As Integer) As String
        Dim sFName As String = ""
        Dim sNen As String

        sNen = Right(Format(intYear, "0000"), 2)

        sFName = "C:\GRP" & Right(Format(intGrp, "00"), 1) & "\EC1\Y20" & Right(Format(intYear, "0000"), 2) & "\M" & Right(Format(intMonth, "00"), 2) & "\CH" & Right(Format(intCH, "00"), 2)

        DoMakeEcoFilePath2 = sFName
    End Function
    ''' <summary>
    ''' Appends a per-day file name to the DoMakeEcoFilePath folder; March 5 gives \m03d05.TXT.
    ''' </summary>
    Public Function DoMakeEcoFileName(intGrp As Integer, intYear As Integer, intMonth As Integer, intDate As Integer, intCH As Integer) As String
        Dim sFName As String = ""

        sFName = DoMakeEcoFilePath(intGrp, intYear, intCH) & "\m" & Right(Format(intMonth, "00"), 2) & "d" & Right(Format(intDate, "00"), 2)
        sFName = sFName & ".TXT"

        DoMakeEcoFileName = sFName
    End Function

    ''' <summary>
    ''' All days of a month share one MnLog.TXT in the month folder; the name depends only on group,
    ''' year, month and channel.
    ''' </summary>
    Public Function DoMakeEcoFileName2(intGrp As Integer, intYear As Integer, intMonth As Integer, intDate As Integer, intCH As Integer) As String
        Dim sFName As String = ""

        sFName = DoMakeEcoFilePath2(intGrp, intYear, intMonth, intCH) & "\MnLog.TXT"
        DoMakeEcoFileName2 = sFName
    End Function

    ''' <summary>
    ''' The year reaches DoGetEcoTempDir unpadded, as CStr gives it; month and day form names such
    ''' as m03d05.TXT.
    ''' </summary>
    Public Function DoMakeTemperatureFileNameNew(intYear As Integer, intMonth As Integer, intDate As Integer, intCH As Integer) As String
        DoMakeTemperatureFileNameNew = DoGetEcoTempDir(CStr(intYear), intCH) & "\m" & Format(intMonth, "00") & "d" & Format(intDate, "00") & ".TXT"
    End Function

    Public Function DoMakeDemandFilePath() As String
        Dim sDir As String
        sDir = DoRetDMDParentFolder()
        DoMakeDemandFilePath = sDir
    End Function

    ''' <summary>
    ''' One file per month: 2024 and March give DMD2403.TXT under the folder from
    ''' DoRetDMDParentFolder.
    ''' </summary>
    Public Function DoMakeDemandFileName(intY As Integer, intM As Integer) As String
        DoMakeDemandFileName = DoMakeDemandFilePath() & "\DMD" & Right(Format(intY, "0000"), 2) & Right(Format(intM, "00"), 2) & ".TXT"
    End Function

    ''' <summary>
    ''' Fills G_Dat for each day of the month from one local text file, reopening it for every day.
    ''' It returns 1 when the month has 31 days (reaching GC_MAXDATE) and 0 otherwise.
    ''' </summary>
    Public Function DoGet1MonthData(intGrp As Integer, intYear As Integer, intMonth As Integer, intCH As Integer) As Integer
        Dim sFullPath As String
        Dim intDayMax As Integer
        Dim intDay As Integer
        Dim sDATE As String
        Dim intRet As Integer = 0

        sFullPath = "C:\TEMP\TESTDATA.TXT"
        intDayMax = KSPRetNumberOfDate(intYear, intMonth)
        For intDay = 1 To intDayMax
            If intDay = GC_MAXDATE Then
                intRet = 1
            End If
            ' Key compared with the first field of each line, for example 20240305.
            sDATE = Format(intYear, "0000") & Format(intMonth, "00") & Format(intDay, "00")
            DoGet1MonthData_Sub(sFullPath, sDATE, intDay)
        Next intDay
        DoGet1MonthData = intRet
    End Function

    ''' <summary>
    ''' Scans the whole file for lines whose first field equals sDATE and stores them in order into
    ''' G_Dat(intDay, 1), (intDay, 2) and so on. Slot numbers therefore come from the order of
    ''' matching lines, not from any time in the line. If the file cannot be opened, the day is left
    ''' as it was.
    ''' </summary>
    Private Sub DoGet1MonthData_Sub(sFullPath As String, sDATE As String, intDay As Integer)
        Dim intPnt As Integer
        Dim intFld As Integer
        Dim strLoad As System.IO.StreamReader = Nothing
        Dim sData As String
        Dim sA1 As String
        Dim lDenki As Long
        Dim lS1 As Long
        Dim lS2 As Long
        Dim lS3 As Long
        Dim sTemp As String


        Try
            strLoad = New System.IO.StreamReader(sFullPath, System.Text.Encoding.GetEncoding("Shift-JIS"))
        Catch ex As Exception
            Exit Sub
        End Try

        intPnt = 0
        While strLoad.EndOfStream = False

            ' At most 48 matches per day, one per half-hour slot; any remaining lines are not
            ' read.
            If intPnt >= 48 Then
                Exit While
            End If

            sData = strLoad.ReadLine

            If sData.Length > 0 Then
                ' Lines starting with # are skipped as comments. An empty line is not skipped and
                ' simply fails the date match.
                If sData.Substring(0, 1) = "#" Then
                    Continue While
                End If
            End If
            intFld = 1
            sTemp = KspGetField(intFld, sData)
            If sTemp = sDATE Then
                intPnt = intPnt + 1
                sTemp = KspGetField(intFld, sData)
                sTemp = KspGetField(intFld, sData)
                sTemp = KspGetField(intFld, sData)
                sTemp = KspGetField(intFld, sData)
                sTemp = KspGetField(intFld, sData)
                sTemp = KspGetField(intFld, sData)
                sTemp = KspGetField(intFld, sData)

                ' The last value in sTemp is split again; its first sub-field is discarded and the
                ' next four become the stored values.
                intFld = 1
                sA1 = KspGetField_o(intFld, sTemp)
                sA1 = KspGetField_o(intFld, sTemp)
                ' The first two values are scaled by 10 and all four are formatted to four digits,
                ' so sub-values 12.3, 4.5, 67 and 89 are stored as 0123004500670089. A value of
                ' 10000 or more formats to five digits. The record is then not 16 characters long,
                ' and the save routines write defaults for that slot.
                lDenki = Val(sA1) * 10
                sA1 = KspGetField_o(intFld, sTemp)
                lS1 = Val(sA1) * 10
                sA1 = KspGetField_o(intFld, sTemp)
                lS2 = Val(sA1)
                sA1 = KspGetField_o(intFld, sTemp)
                lS3 = Val(sA1)
                G_Dat(intDay, intPnt) = Format(lDenki, "0000") & Format(lS1, "0000") & Format(lS2, "0000") & Format(lS3, "0000")
            End If
        End While

        strLoad.Close()
    End Sub

    ''' <summary>
    ''' Writes one file per day of the month, each holding a YY/MM/DD header and 48 slot lines built
    ''' from G_Dat. For the current month only days up to today are written; on the 10th, that is
    ''' days 1 to 10. A runtime error stops the loop and returns -1, keeping the days already
    ''' written. OpenMode.Output replaces an existing file's contents.
    ''' </summary>
    Public Function DoSave1MEco(intGrp As Integer, intYear As Integer, intMonth As Integer, intCH As Integer) As Integer
        Dim intY, intM, intD As Integer
        Dim intChAt As Integer
        Dim intPNT As Integer


        Dim intMAXDAY As Integer
        Dim intDate As Integer

        Dim intP As Integer

        Dim s1FileName As String

        Dim lY As Long
        Dim lM As Long
        Dim lD As Long

        Dim s1YMD As String


        DoSave1MEco = 0

        ' Today's date is turned into a yyyyMMdd string and parsed back into year, month and day
        ' for the cap below.
        s1YMD = Format(Today.Year, "0000") & Format(Today.Month, "00") & Format(Today.Day, "00")
        lY = Val(Mid(s1YMD, 1, 4))
        lM = Val(Mid(s1YMD, 5, 2))
        lD = Val(Mid(s1YMD, 7, 2))
        intD = CInt(Val(Mid(s1YMD, 7, 2)))

        On Error GoTo 1
        intChAt = 0
        intPNT = 1
        intMAXDAY = KSPRetNumberOfDate(intYear, intMonth)
        If intMonth = lM And intYear = lY Then
            If intMAXDAY > intD Then
                intMAXDAY = intD
            End If
        End If
        For intDate = 1 To intMAXDAY

            s1FileName = DoMakeEcoFileName(intGrp, intYear, intMonth, intDate, intCH)
            If s1FileName = "" Then
                DoSave1MEco = -1
                GoTo 2
            End If
            KSPDoMakeCascadeDir2MakeFile2(s1FileName)
            intY = FreeFile()
            FileOpen(intY, s1FileName, OpenMode.Output)


            Dim sTemp As String
            sTemp = Right(Format(intYear, "0000"), 2) & "/" & Right(Format(intMonth, "00"), 2) & "/" & Right(Format(intDate, "00"), 2)

            PrintLine(intY, sTemp)

            For intP = 1 To 48
                ' The slot line is built into s1FileName, reusing the name variable once the file
                ' is open.
                s1FileName = DoMake1EcoSaveData(intYear, intMonth, intDate, intP, G_Dat(intDate, intP))
                PrintLine(intY, s1FileName)
            Next intP
            FileClose(intY)
        Next intDate
2:
        Exit Function
1:
        DoSave1MEco = -1
        Resume 2

    End Function

    ''' <summary>
    ''' Saves every day of the month through DoSave1DTemperature, with no cap at today's date.
    ''' </summary>
    Public Function DoSave1MTemperature(intGrp As Integer, intYear As Integer, intMonth As Integer, intCH As Integer) As Integer
        Dim intMAXDAY As Integer
        Dim intDate As Integer

        DoSave1MTemperature = 0

        On Error GoTo 1
        intMAXDAY = KSPRetNumberOfDate(intYear, intMonth)

        For intDate = 1 To intMAXDAY

            ' A -1 from any day is kept as the result, and the remaining days are still saved.
            If DoSave1DTemperature(intGrp, intYear, intMonth, intDate, intCH) <> 0 Then
                DoSave1MTemperature = -1
            End If
        Next intDate
2:
        Exit Function
1:
        DoSave1MTemperature = -1
        Resume 2

    End Function
    ''' <summary>
    ''' Writes one day's file: a YY/MM/DD header, then 48 lines from DoMake1TemperatureSaveData. It
    ''' returns -1 when the name is empty or a runtime error occurs, and 0 otherwise.
    ''' </summary>
    Public Function DoSave1DTemperature(intGrp As Integer, intYear As Integer, intMonth As Integer, intDate As Integer, intCH As Integer) As Integer
        Dim intY As Integer
        Dim intP As Integer
        Dim s1FileName As String

        DoSave1DTemperature = 0

        On Error GoTo 1

        s1FileName = DoMakeTemperatureFileNameNew(intYear, intMonth, intDate, intCH)
        If s1FileName = "" Then
            DoSave1DTemperature = -1
            GoTo 2
        Else
            KSPDoMakeCascadeDir2MakeFile2(s1FileName)

            intY = FreeFile()
            FileOpen(intY, s1FileName, OpenMode.Output)

            Dim sTemp As String
            sTemp = Right(Format(intYear, "0000"), 2) & "/" & Right(Format(intMonth, "00"), 2) & "/" & Right(Format(intDate, "00"), 2)

            PrintLine(intY, sTemp)

            For intP = 1 To 48
                s1FileName = DoMake1TemperatureSaveData(intYear, intMonth, intDate, intP, G_Dat(intDate, intP))
                PrintLine(intY, s1FileName)
            Next intP
            FileClose(intY)

        End If

2:
        Exit Function
1:
        DoSave1DTemperature = -1
        Resume 2
    End Function

    ''' <summary>
    ''' Writes the whole month into one MnLog.TXT: a YY/MM header followed by 48 lines per day, so a
    ''' 30-day month gives 1441 lines. Unlike DoSave1MEco there is no cap at today's date; any
    ''' runtime error returns -1.
    ''' </summary>
    Public Function DoSave1MEco2(intGrp As Integer, intYear As Integer, intMonth As Integer, intCH As Integer) As Integer
        Dim intY As Integer
        Dim intP As Integer
        Dim intD As Integer
        Dim intMAXDAY As Integer
        Dim s1FileName As String
        Dim s1OutPutData As String


        DoSave1MEco2 = 0

        On Error GoTo 1


        intMAXDAY = KSPRetNumberOfDate(intYear, intMonth)

        ' intD is still 0 here, which does not matter because the file name does not depend on the
        ' day.
        s1FileName = DoMakeEcoFileName2(intGrp, intYear, intMonth, intD, intCH)
        If s1FileName = "" Then
            DoSave1MEco2 = -1
            GoTo 2
        End If
        KSPDoMakeCascadeDir2MakeFile2(s1FileName)
        intY = FreeFile()
        FileOpen(intY, s1FileName, OpenMode.Output)


        s1OutPutData = Right(Format(intYear, "0000"), 2) & "/" & Right(Format(intMonth, "00"), 2)
        PrintLine(intY, s1OutPutData)
        For intD = 1 To intMAXDAY
            For intP = 1 To GC_MAXDATCHAR
                s1OutPutData = DoMake1EcoSaveData(intYear, intMonth, intD, intP, G_Dat(intD, intP))
                PrintLine(intY, s1OutPutData)
            Next intP
        Next intD
        FileClose(intY)

2:
        Exit Function
1:
        DoSave1MEco2 = -1
        Resume 2
    End Function

    ''' <summary>
    ''' Builds one tab-separated line: day, slot time and four four-digit values. A 16-character
    ''' record is split into four 4-character fields. For day 5, slot 2 and 0123004500670089, the
    ''' line is 05, 00:30, 0123, 0045, 0067 and 0089 separated by tabs.
    ''' </summary>
    Private Function DoMake1EcoSaveData(intYear As Integer, intMonth As Integer, intDate As Integer, intTimeNo As Integer, sDat As String) As String
        Dim sDatWork As String
        Dim intRet As Integer

        Dim lDenki As Long
        Dim lSuiJ As Long
        Dim lSuiG As Long
        Dim lKadoJ As Long

        sDatWork = Right(Format(intDate, "00"), 2)
        sDatWork = sDatWork + C_TAB + DoRetTimeZoneOfBeone(intTimeNo)
        intRet = -1

        Try
            ' Any other length, including the empty string left by the clear routine, falls
            ' through to the defaults below. A Nothing entry throws on .Length and is caught, with
            ' the same result.
            If sDat.Length = 16 Then
                lDenki = Val(DoMakeEcoData(Mid(sDat, 1, 4)))
                lSuiJ = Val(DoMakeEcoData(Mid(sDat, 5, 4)))
                lSuiG = Val(DoMakeEcoData(Mid(sDat, 9, 4)))
                lKadoJ = Val(DoMakeEcoData(Mid(sDat, 13, 4)))

                ' Non-numeric fields read as 0 through Val. A record of all zeros is therefore
                ' written the same way as a missing one: 0000, 0000, 0000, 1800.
                If (lDenki = 0 And lSuiJ = 0 And lSuiG = 0 And lKadoJ = 0) Then
                    lDenki = 0
                    lSuiJ = 0
                    lSuiG = 0
                    lKadoJ = 1800
                End If

                sDatWork = sDatWork + C_TAB + Format(lDenki, "0000")
                sDatWork = sDatWork + C_TAB + Format(lSuiJ, "0000")
                sDatWork = sDatWork + C_TAB + Format(lSuiG, "0000")
                sDatWork = sDatWork + C_TAB + Format(lKadoJ, "0000")
                intRet = 0
            End If
        Catch ex As Exception
            intRet = -1
        End Try

        If intRet <> 0 Then
            sDatWork = sDatWork & C_TAB & "0000"
            sDatWork = sDatWork & C_TAB & "0000"
            sDatWork = sDatWork & C_TAB & "0000"
            sDatWork = sDatWork & C_TAB & "1800"
        End If
        DoMake1EcoSaveData = sDatWork
    End Function

    ''' <summary>
    ''' Returns its argument unchanged; fields written by the eco and temperature helpers pass
    ''' through it.
    ''' </summary>
    Private Function DoMakeEcoData(ByVal s1EcoData As String) As String
        DoMakeEcoData = s1EcoData
    End Function

    ''' <summary>
    ''' Same line layout as DoMake1EcoSaveData, but the four fields are copied as received, without
    ''' Val or reformatting. The default for a record that is not 16 characters is four 0000 fields.
    ''' </summary>
    Private Function DoMake1TemperatureSaveData(intYear As Integer, intMonth As Integer, intDate As Integer, intTimeNo As Integer, sDat As String) As String
        Dim sDatWork As String
        Dim intRet As Integer

        sDatWork = Right(Format(intDate, "00"), 2)
        sDatWork = sDatWork + C_TAB + DoRetTimeZoneOfBeone(intTimeNo)
        intRet = -1

        Try
            If sDat.Length = 16 Then
                sDatWork = sDatWork + C_TAB + DoMakeEcoData(Mid(sDat, 1, 4))
                sDatWork = sDatWork + C_TAB + DoMakeEcoData(Mid(sDat, 5, 4))
                sDatWork = sDatWork + C_TAB + DoMakeEcoData(Mid(sDat, 9, 4))
                sDatWork = sDatWork + C_TAB + DoMakeEcoData(Mid(sDat, 13, 4))

                intRet = 0
            End If
        Catch ex As Exception
            intRet = -1
        End Try

        If intRet <> 0 Then
            sDatWork = sDatWork & C_TAB & "0000"
            sDatWork = sDatWork & C_TAB & "0000"
            sDatWork = sDatWork & C_TAB & "0000"
            sDatWork = sDatWork & C_TAB & "0000"
        End If
        DoMake1TemperatureSaveData = sDatWork
    End Function


    ''' <summary>
    ''' Writes the month's demand file with no header: for each day, 48 lines from
    ''' DoMake1DemandSaveData, each carrying its own YY/MM/DD date. It returns -1 for an empty file
    ''' name or a runtime error while writing.
    ''' </summary>
    Public Function DoSave1MDemand(lGetY As Integer, lGetM As Integer) As Integer
        Dim intY, intD As Integer
        Dim intPNT As Integer
        Dim s1FileName As String

        Dim DayMax As Integer
        Dim DateNow As Integer

        Dim intPntMax As Integer

        s1FileName = DoMakeDemandFileName(lGetY, lGetM)
        If s1FileName = "" Then
            DoSave1MDemand = -1
            Exit Function
        End If
        ' This call runs before On Error is set, so an error raised here reaches the caller
        ' instead of becoming -1.
        KSPDoMakeCascadeDir2MakeFile2(s1FileName)

        On Error GoTo 1

        intY = FreeFile()
        FileOpen(intY, s1FileName, OpenMode.Output)


        DayMax = KSPRetNumberOfDate(lGetY, lGetM)
        Dim sTMP As String
        For DateNow = 1 To DayMax
            ' intPntMax restarts at 1 each day and steps with the inner loop, so it is the slot
            ' number 1 to 48 passed on.
            intPntMax = 1
            For intPnt = 1 To 48
                sTMP = DoMake1DemandSaveData(lGetY, lGetM, DateNow, intPntMax, G_Dat(DateNow, intPntMax))
                PrintLine(intY, sTMP)
                intPntMax = intPntMax + 1
            Next intPnt
        Next DateNow
        FileClose(intY)


        DoSave1MDemand = 0
2:
        Exit Function
1:
        DoSave1MDemand = -1
        Resume 2

    End Function


    ''' <summary>
    ''' For a 14-character record, as stored by DoRcv1Proc_M_D, writes characters 1-6, 7-12 and the
    ''' 13th; the 14th is not written. For 2024-03-05, slot 1 and 00123400567811, the line is
    ''' 24/03/05, 00:00, 001234, 005678, 1. Other lengths give 00000, 00000 and 9.
    ''' </summary>
    Private Function DoMake1DemandSaveData(intYear As Integer, intMonth As Integer, intDate As Integer, intTimeNo As Integer, sDat As String) As String
        Dim sDatWork As String
        Dim intRet As Integer
        Dim sTitleDate As String

        sTitleDate = Right(Format(intYear, "0000"), 2) & "/" & Right(Format(intMonth, "00"), 2) & "/" & Right(Format(intDate, "00"), 2)

        sDatWork = sTitleDate

        sDatWork = sDatWork + C_TAB + DoRetTimeZoneOfBeone(intTimeNo)
        intRet = -1

        Try
            If sDat.Length = 14 Then
                sDatWork = sDatWork + C_TAB + DoMakeDemandData(Mid(sDat, 1, 6))
                sDatWork = sDatWork + C_TAB + DoMakeDemandData(Mid(sDat, 7, 6))
                sDatWork = sDatWork + C_TAB + Mid(sDat, 13, 1)

                intRet = 0
            End If
        Catch ex As Exception
            intRet = -1
        End Try

        If intRet <> 0 Then
            sDatWork = sDatWork & C_TAB & "00000"
            sDatWork = sDatWork & C_TAB & "00000"
            sDatWork = sDatWork & C_TAB & "9"
        End If
        DoMake1DemandSaveData = sDatWork
    End Function


    ''' <summary>
    ''' Returns its argument unchanged; both six-character demand fields pass through it.
    ''' </summary>
    Private Function DoMakeDemandData(ByVal s1DemandData As String) As String
        DoMakeDemandData = s1DemandData
    End Function

    ''' <summary>
    ''' Converts a slot number from 1 to 48 into the start of its half hour. Slot 1 gives 00:00 and
    ''' slot 2 gives 00:30. For slot 48, 47 \ 2 is 23 and 47 Mod 2 is 1, giving 23:30.
    ''' </summary>
    Private Function DoRetTimeZoneOfBeone(intTimeNo As Integer) As String
        Dim intHour As Integer
        Dim intMin As Integer


        intHour = (intTimeNo - 1) \ 2
        intMin = (intTimeNo - 1) Mod 2
        If intMin <> 0 Then
            intMin = 30
        End If

        DoRetTimeZoneOfBeone = Right(Format(intHour, "00"), 2) & ":" & Right(Format(intMin, "00"), 2)
    End Function

    ''' <summary>
    ''' Processes one received character and returns -1 when it completed a recognized response (AK,
    ''' DK, OK, the E101 set codes or MP), and 0 otherwise. The G_RnFlag tracking below sees every
    ''' character, framed or not. Only a buffer of at least two characters is dispatched, by its
    ''' first letter; other first letters are ignored.
    ''' </summary>
    Public Function DoRcv1Proc(ByVal s1Chr As String) As Integer
        Loc_Ret = 0
        Select Case G_RnFlag
            Case 1
                ' After an R, the first digit sets 99; other characters leave the flag at 1, so R,
                ' x, 5 also reaches 99.
                If s1Chr >= "0" And s1Chr <= "9" Then
                    G_RnFlag = 99
                End If
            ' 99 is held here until DoWaitUntilFlagChange or DoRcv1Proc_Sub resets it.
            Case 99

            Case Else
                If s1Chr.ToUpper <> "R" Then
                    G_RnFlag = 0
                Else
                    G_RnFlag = 1
                End If
        End Select


        Select Case G_Phase
            ' The character arriving in phase 0 only clears state and is not stored. AK and DK
            ' replies set the phase back to 0, so the character after them is consumed here.
            Case 0
                DoRcv1Proc_Sub()
                G_Phase = 1
            Case 1
                ' STX restarts the frame, discarding any partial buffer and clearing the response
                ' flags and G_RnFlag.
                If (s1Chr = GC_STX) Then
                    DoRcv1Proc_Sub()
                    G_Phase = 1
                    Exit Function
                ElseIf s1Chr = GC_ETX Then
                    KSPWrite_Logging(G_MyLOGLevelNow, 4, "RECV:" & G_Buf)
                    If G_Buf.Length > 1 Then
                        Select Case Mid(G_Buf, 1, 1)
                            Case "A"
                                DoRcv1Proc_A()
                            Case "D"
                                DoRcv1Proc_D()
                            Case "E"
                                DoRcv1Proc_E()
                            Case "M"
                                DoRcv1Proc_M()
                            Case "O"
                                DoRcv1Proc_O()
                            Case "Y"
                                DoRcv1Proc_Y()
                        End Select
                    End If
                Else

                    G_Buf = G_Buf + s1Chr
                End If
        End Select
        DoRcv1Proc = Loc_Ret
    End Function

    ''' <summary>
    ''' An AK frame sets G_AKFlag and returns the receiver to phase 0.
    ''' </summary>
    Private Sub DoRcv1Proc_A()
        If G_Buf.Length >= 2 Then
            If Mid(G_Buf, 2, 1) = "K" Then
                G_AKFlag = 1
                Loc_Ret = -1
                G_Phase = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' DK ends a data transfer: G_DatPhase -1 stops further records being stored, and G_DataGetFlag
    ''' releases DoWaitUntilFlagChange.
    ''' </summary>
    Private Sub DoRcv1Proc_D()
        If G_Buf.Length >= 2 Then
            If Mid(G_Buf, 2, 1) = "K" Then
                G_DatPhase = -1
                G_OKFlag = 1
                Loc_Ret = -1
                G_Phase = 0
                G_DataGetFlag = 1
            End If
        End If
    End Sub
    ''' <summary>
    ''' Recognizes E101 followed by CN, SN, ZN or MM and a digit, mapping them to G_SetDataFlag 1,
    ''' 2, 3 and 21; E101SN0 gives 2. An E101 frame with any other two letters clears the flag,
    ''' while a known pair without a digit leaves it unchanged.
    ''' </summary>
    Private Sub DoRcv1Proc_E()
        If G_Buf.Length > 6 Then
            If Mid(G_Buf, 2, 1) = "1" And Mid(G_Buf, 3, 1) = "0" And Mid(G_Buf, 4, 1) = "1" Then
                If Mid(G_Buf, 5, 1) = "C" And Mid(G_Buf, 6, 1) = "N" Then
                    If Mid(G_Buf, 7, 1) >= "0" And Mid(G_Buf, 7, 1) <= "9" Then
                        G_SetDataFlag = 1
                        Loc_Ret = -1
                    End If
                ElseIf Mid(G_Buf, 5, 1) = "S" And Mid(G_Buf, 6, 1) = "N" Then
                    If Mid(G_Buf, 7, 1) >= "0" And Mid(G_Buf, 7, 1) <= "9" Then
                        G_SetDataFlag = 2
                        Loc_Ret = -1
                    End If
                ElseIf Mid(G_Buf, 5, 1) = "Z" And Mid(G_Buf, 6, 1) = "N" Then
                    If Mid(G_Buf, 7, 1) >= "0" And Mid(G_Buf, 7, 1) <= "9" Then
                        G_SetDataFlag = 3
                        Loc_Ret = -1
                    End If
                ElseIf Mid(G_Buf, 5, 1) = "M" And Mid(G_Buf, 6, 1) = "M" Then
                    If Mid(G_Buf, 7, 1) >= "0" And Mid(G_Buf, 7, 1) <= "9" Then
                        G_SetDataFlag = 21
                        Loc_Ret = -1
                    End If
                Else
                    G_SetDataFlag = 0
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Routes M frames by their second character: MD goes to DoRcv1Proc_M_D, MP to DoRcv1Proc_M_P,
    ''' and anything else to the 16-character record handler.
    ''' </summary>
    Private Sub DoRcv1Proc_M()
        Dim sTemp As String
        If G_Buf.Length >= 2 Then
            sTemp = Mid(G_Buf, 2, 1)
            Select Case sTemp
                Case "D"
                    DoRcv1Proc_M_D()
                Case "P"
                    DoRcv1Proc_M_P()
                Case Else
                    DoRcv1Proc_M_Else()
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Stores MDD records: a 17-character frame advances G_DatPhase and keeps its last 14
    ''' characters in the current day's slot. The 49th and later records are ignored, as are all
    ''' records while G_DatPhase is -1.
    ''' </summary>
    Private Sub DoRcv1Proc_M_D()
        Dim sDebug As String
        sDebug = "DEBUG:" & G_CurrentDate.ToString & ":" & G_Buf
        If G_Buf.Length >= 3 Then
            If Mid(G_Buf, 3, 1) = "D" Then
                If G_DatPhase >= 0 And G_DatPhase < 48 AndAlso G_Buf.Length = GC_MDATA_LEN Then
                    G_DatPhase = G_DatPhase + 1
                    If G_CurrentDate >= 1 And G_CurrentDate <= GC_MAXDATE Then
                        G_Dat(G_CurrentDate, G_DatPhase) = Right(G_Buf, 14)
                    End If
                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' Any MP frame longer than two characters sets G_SetDataFlag to 11.
    ''' </summary>
    Private Sub DoRcv1Proc_M_P()
        If G_Buf.Length > 2 Then
            If Mid(G_Buf, 2, 1) = "P" Then
                G_SetDataFlag = 11
                Loc_Ret = -1
            End If
        End If
    End Sub
    ''' <summary>
    ''' Stores other 17-character M frames, keeping the last 16 characters, the length
    ''' DoMake1EcoSaveData expects; slot numbers follow arrival order.
    ''' </summary>
    Private Sub DoRcv1Proc_M_Else()
        If G_DatPhase >= 0 And G_DatPhase < GC_MAXDATCHAR AndAlso G_Buf.Length = GC_MDDDATA_LEN Then
            G_DatPhase = G_DatPhase + 1
            If G_CurrentDate >= 1 And G_CurrentDate <= GC_MAXDATE Then
                G_Dat(G_CurrentDate, G_DatPhase) = Right(G_Buf, 16)
            End If
        End If

    End Sub

    ''' <summary>
    ''' OK has the same effect as DK except that the phase stays at 1, so the next character is not
    ''' discarded.
    ''' </summary>
    Private Sub DoRcv1Proc_O()
        If G_Buf.Length >= 2 Then
            If Mid(G_Buf, 2, 1) = "K" Then
                G_DatPhase = -1
                G_OKFlag = 1
                Loc_Ret = -1
                G_DataGetFlag = 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Y followed by two or three characters sets G_CH to their numeric value, so Y05 gives 5.
    ''' Other lengths leave G_CH unchanged.
    ''' </summary>
    Private Sub DoRcv1Proc_Y()
        If G_Buf.Length = 3 Or G_Buf.Length = 4 Then
            G_CH = Val(Right(G_Buf, G_Buf.Length - 1))
        End If
    End Sub

    ''' <summary>
    ''' Clears the frame buffer and the per-response flags; G_Phase, G_DataGetFlag, G_DatPhase, G_CH
    ''' and G_Dat are not touched.
    ''' </summary>
    Private Sub DoRcv1Proc_Sub()
        G_Buf = ""
        G_BufPnt = 0
        G_AKFlag = 0
        G_OKFlag = 0
        G_RnFlag = 0
        G_SetDataFlag = 0

    End Sub
    ''' <summary>
    ''' Public entry to the same reset of buffer and response flags.
    ''' </summary>
    Public Sub DoResetFlagEtc()
        DoRcv1Proc_Sub()
    End Sub
End Module
