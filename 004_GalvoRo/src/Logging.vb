' Writes timestamped lines to numbered log files that rotate by size, using a layout read from an
' INI file in the application directory. Initialisation clears the AdmLogs slot table. It creates
' a default INI when KSPFileIsExist reports none, then loads each slot's base name, byte limit,
' generation count and current generation. Writers build the path
' '<dir>\<Loc_MyName>_<FileName>-<generation>.log', append one line, then call KSPLogManagement.
' That method moves the slot to its next generation once the file passes its limit and saves that
' generation back to the INI. All state is module-level, and until an init call fills it every
' slot's FileName is empty, so KSPWrite_Logging writes nothing.
Option Explicit On
Option Strict On

Imports System.Runtime.CompilerServices

Module Logging

    '**********************************************************************
    '-----------------------------------------------------------------------
    ' Public Definition(public Constant)
    '-----------------------------------------------------------------------
    ' GT_wLog(PKG)
    '-----------------------------------------------------------------------
    Public Enum GT_wLog
        ''' <summary>
        ''' Each value is both an index into AdmLogs and the N of a 'LogN' key under [LogIDName], so
        ''' Mainlog reads Log1 and ErrLog reads Log2; KSPWrite_Err_Log and DoGetEventLogFName depend
        ''' on ErrLog and EventLog landing in those slots.
        ''' </summary>
        Mainlog = 1                         'Log Files Group Number
        ErrLog = 2                          'Log Files Group Number
        ComLog = 3                          'Log Files Group Number
        EventLog = 4                        'Log Files Group Number
        DebugLog = 5                        'Log Files Group Number
    End Enum

    ''' <summary>
    ''' Upper bound of AdmLogs, so the table has indexes 0 to 40; the reader fills from index 1 up
    ''' to the INI's LogFiles count and never touches index 0.
    ''' </summary>
    Public Const GC_LogFiles_MAX As Integer = 40


    ''' <summary>
    ''' One log slot: Filesize is the byte limit that triggers rotation, FileGeneration the number
    ''' of files cycled through, and NowGeneration the suffix of the file being written, kept
    ''' between 1 and FileGeneration.
    ''' </summary>
    Private Structure T_AdmLogs
        Public IDName As String
        Public FileName As String
        Public Filesize As Integer
        Public FileGeneration As Integer
        Public NowGeneration As Integer
    End Structure

    ''' <summary>
    ''' Field order and 16-bit widths follow the Win32 SYSTEMTIME layout that GetSystemTime fills by
    ''' reference.
    ''' </summary>
    Private Structure T_SystemTime
        Public wYear As Short
        Public wMonth As Short
        Public wDayOfWeek As Short
        Public wDay As Short
        Public wHour As Short
        Public wMinute As Short
        Public wSecond As Short
        Public wMilliseconds As Short
    End Structure


    Private Const LoggingIniName_def As String = "Logging.ini"
    Private Const C_MasterLogID As Integer = 1
    Private Const C_FatalLogID As Integer = 2

    ''' <summary>
    ''' KSPWrite_Logging drops any message whose level is greater than this, so with the default of
    ''' 5, levels up to 5 are written.
    ''' </summary>
    Public G_MyLOGLEVELLimit As Integer = 5
    ''' <summary>
    ''' Level passed by KSPLogging for every message; raising it above G_MyLOGLEVELLimit silences
    ''' KSPLogging, while KSPWrite_Master_Log calls with a lower level still get through.
    ''' </summary>
    Public G_MyLOGLevelNow As Integer = 5
    Public G_MyLOGLevelAlways As Integer = 0

    ''' <summary>
    ''' INI name relative to the application directory; it starts blank so KSPLoggingInfoInicial can
    ''' tell whether KSPLoggingInit_WithMainName has already chosen one.
    ''' </summary>
    Private Loc_LoggingININame As String = ""
    Private Loc_LogCounter As Integer = 1
    Dim AdmLogs(GC_LogFiles_MAX) As T_AdmLogs
    ''' <summary>
    ''' Prefix for every log file name; with plain KSPLoggingInit it stays empty, so files are named
    ''' like '_MainLog-1.log'.
    ''' </summary>
    Private Loc_MyName As String = ""

    Dim SystemTime As T_SystemTime          'GetSystemTime

    Private Declare Sub GetSystemTime Lib "kernel32" (ByRef lpSystemTime As T_SystemTime)
    Private Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)

    ''' <summary>
    ''' Win32 profile API; Auto picks the Unicode or ANSI entry point, and the value is copied into
    ''' the StringBuilder, cut to fit nSize.
    ''' </summary>
    Private Declare Auto Function GetPrivateProfileString Lib "kernel32" _
        (ByVal lpApplicationName As String, _
         ByVal lpKeyName As String, _
         ByVal lpDefault As String, _
         ByVal lpReturnedString As System.Text.StringBuilder, _
         ByVal nSize As UInteger, _
         ByVal lpFileName As String) As Integer
    Private Declare Auto Function GetPrivateProfileInt Lib "kernel32" _
        (ByVal lpApplicationName As String, _
         ByVal lpKeyName As String, _
         ByVal nDefault As Integer, _
         ByVal lpFileName As String) As Integer
    Private Declare Auto Function WritePrivateProfileString Lib "kernel32" _
        (ByVal lpApplicationName As String, _
         ByVal lpKeyName As String, _
         ByVal lpString As String, _
         ByVal lpFileName As String) As Integer

    ' ... END ... Declare Commands.

    Private Const sLogIni0 As String = "[LogFilesInfo]"
    ''' <summary>
    ''' LogFiles sets how many LogN keys KSPReadLoggingIni reads; the profile APIs trim the spaces
    ''' around '=' so these lines parse as written.
    ''' </summary>
    Private Const sLogIni1 As String = "LogFiles = 5"
    Private Const sLogIni2 As String = ""

    Private Const sLogIni3 As String = "[LogIDName]"
    ''' <summary>
    ''' Each LogN value names the section holding that slot's settings, and N must match the GT_wLog
    ''' value the code uses for that log.
    ''' </summary>
    Private Const sLogIni4 As String = "Log1 = MainLog"
    Private Const sLogIni5 As String = "Log2 = ErrLog"
    Private Const sLogIni6 As String = "Log3 = CommLog"
    Private Const sLogIni7 As String = "Log4 = EventLog"
    Private Const sLogIni8 As String = "Log5 = DebugLog"
    Private Const sLogIni9 As String = ""

    ''' <summary>
    ''' Each log section gives FileName, LogUnit (B, K, M or G for KSPUnitToNum), LogSize as a
    ''' multiplier, LogGeneration as the number of files in the cycle, and NowGeneration, which
    ''' KSPWrite_ini_LogGene rewrites on rotation; M with 1 allows about 1,048,576 bytes per file.
    ''' </summary>
    Private Const sLogIni10 As String = "[MainLog]"
    Private Const sLogIni11 As String = "FileName = MainLog"
    Private Const sLogIni12 As String = "LogUnit = M"
    Private Const sLogIni13 As String = "LogSize = 1"
    Private Const sLogIni14 As String = "LogGeneration =5"
    Private Const sLogIni15 As String = "NowGeneration =1"
    Private Const sLogIni16 As String = ""

    Private Const sLogIni17 As String = "[DebugLog]"
    Private Const sLogIni18 As String = "FileName = DebugLog"
    Private Const sLogIni19 As String = "LogUnit = M"
    Private Const sLogIni20 As String = "LogSize = 1"
    Private Const sLogIni21 As String = "LogGeneration = 5"
    Private Const sLogIni22 As String = "NowGeneration =1"
    Private Const sLogIni23 As String = ""

    Private Const sLogIni24 As String = "[ErrLog]"
    Private Const sLogIni25 As String = "FileName = ErrLog"
    Private Const sLogIni26 As String = "LogUnit = M"
    Private Const sLogIni27 As String = "LogSize = 1"
    Private Const sLogIni28 As String = "LogGeneration = 5"
    Private Const sLogIni29 As String = "NowGeneration =1"
    Private Const sLogIni30 As String = ""

    Private Const sLogIni31 As String = "[CommLog]"
    Private Const sLogIni32 As String = "FileName = CommLog"
    Private Const sLogIni33 As String = "LogUnit = M"
    Private Const sLogIni34 As String = "LogSize = 1"
    Private Const sLogIni35 As String = "LogGeneration = 5"
    Private Const sLogIni36 As String = "NowGeneration =1"
    Private Const sLogIni37 As String = ""

    Private Const sLogIni38 As String = "[EventLog]"
    Private Const sLogIni39 As String = "FileName = EventLog"
    Private Const sLogIni40 As String = "LogUnit = M"
    Private Const sLogIni41 As String = "LogSize = 1"
    Private Const sLogIni42 As String = "LogGeneration = 5"
    Private Const sLogIni43 As String = "NowGeneration =1"

    '-----------------------------------------------------------------------
    ' Private Definition(Private Constant)
    '-----------------------------------------------------------------------

    Dim sLogIni() As String = {sLogIni0, sLogIni1, sLogIni2, sLogIni3, sLogIni4, sLogIni5, sLogIni6, sLogIni7, sLogIni8, sLogIni9, _
                                 sLogIni10, sLogIni11, sLogIni12, sLogIni13, sLogIni14, sLogIni15, sLogIni16, _
                                 sLogIni17, sLogIni18, sLogIni19, sLogIni20, sLogIni21, sLogIni22, sLogIni23, _
                                 sLogIni24, sLogIni25, sLogIni26, sLogIni27, sLogIni28, sLogIni29, sLogIni30, _
                                 sLogIni31, sLogIni32, sLogIni33, sLogIni34, sLogIni35, sLogIni36, sLogIni37, _
                                 sLogIni38, sLogIni39, sLogIni40, sLogIni41, sLogIni42, sLogIni43}

    '-----------------------------------------------------------------------
    ' FUNCTIONS and SUBS
    '-----------------------------------------------------------------------

    '2014.01.06.ADD ------------------------------------------------------------------------------- START
    Public Sub KSPLoggingInit()
        ' Clearing comes first because KSPLoggingInfoInicial also settles the INI name that
        ' KSPReadLoggingIni then opens.
        Call KSPLoggingInfoInicial()
        Call KSPReadLoggingIni()
    End Sub
    Public Sub KSPLoggingInit_WithMainName(strMainName As String)
        ' Both values must be set before KSPLoggingInit, since the default 'Logging.ini' is only
        ' used when the name is blank; for example 'App' gives 'App_Logging.ini' and log files
        ' like 'App_MainLog-1.log'.
        Loc_MyName = strMainName
        Loc_LoggingININame = strMainName & "_Logging.ini"
        Call KSPLoggingInit()
    End Sub
    '2014.01.06.ADD ------------------------------------------------------------------------------- E N D

    '------------------------------------------------------------
    '名前  :KSPLogging(ByVal strMsg As String)
    '内容  :Main Logging Write
    '作成  :2005/01/31(4月１日テスト稼動にて追加)
    '------------------------------------------------------------
    Public Sub KSPLogging(ByVal MsgString As String)
        ' Always targets the Mainlog slot at G_MyLOGLevelNow, so whether a line is written depends
        ' on that level against G_MyLOGLEVELLimit and on the slot having a FileName.
        Call KSPWrite_Logging(G_MyLOGLevelNow, CType(GT_wLog.Mainlog, Integer), MsgString)
    End Sub   '********** End KSPLogging.

    ''' <summary>
    ''' Writes the built-in sLogIni template, but returns at once when KSPFileIsExist gives 0, which
    ''' this module treats as the file being present, so an existing INI with its edits and saved
    ''' NowGeneration values is left as it is.
    ''' </summary>
    Private Sub DoPrepareLoggingIni(sLogIniFullPath As String)
        Dim intFileEx As Integer
        Dim bFalse As Boolean
        Dim i As Integer
        Dim objSW As System.IO.StreamWriter

        intFileEx = KSPFileIsExist(sLogIniFullPath)
        If intFileEx = 0 Then
            Exit Sub
        End If

        bFalse = False

        ' Append is False so the file is written from scratch, line by line in Shift_JIS.
        objSW = New System.IO.StreamWriter(sLogIniFullPath, bFalse, System.Text.Encoding.GetEncoding("shift_jis"))
        For i = 0 To sLogIni.Length - 1
            objSW.WriteLine(sLogIni(i))
        Next
        objSW.Close()
    End Sub


    '-----------------------------------------------------------------------
    ' LEVEL      : User Defined Function or vb Function
    ' DESCRIPTION:  This Function 'Logging.ini Read and Initialize" Procedure 
    '-----------------------------------------------------------------------
    Public Sub KSPLoggingInfoInicial()
        Dim cnt As Integer

        ' Resets every slot from 0 to GC_LogFiles_MAX, so slots the INI does not list keep an
        ' empty FileName, which KSPWrite_Logging treats as logging off; a repeat init also
        ' discards in-memory generations before the INI is reread.
        For cnt = 0 To GC_LogFiles_MAX
            AdmLogs(cnt).IDName = ""
            AdmLogs(cnt).FileName = ""
            AdmLogs(cnt).Filesize = 0
            AdmLogs(cnt).FileGeneration = 0
            AdmLogs(cnt).NowGeneration = 0
        Next

        ' Only fills in the default when blank, so a name chosen by KSPLoggingInit_WithMainName
        ' survives.
        If Trim(Loc_LoggingININame) = "" Then
            Loc_LoggingININame = LoggingIniName_def
        End If
    End Sub   '********** End KSPLoggingInfoInicial.

    '-----------------------------------------------------------------------
    ' LEVEL      : User Defined Function or vb Function
    ' DESCRIPTION:  This Function 'Logging.ini Read and Initialize" Procedure 
    '-----------------------------------------------------------------------
    <MethodImplAttribute(MethodImplOptions.NoOptimization Or MethodImplOptions.NoInlining)> Public Sub KSPReadLoggingIni()
        Dim cnt As Integer
        Dim pbytes As Integer

        Dim KeyValue As New System.Text.StringBuilder(256)
        Dim strFullPath As String
        Dim iReturn As Integer
        Dim iClacBase As Integer


        '2014.01.06.ADD ------------------------------------------------------------------------------- START
        strFullPath = My.Application.Info.DirectoryPath & "\" & Loc_LoggingININame
        ' Runs before any read so that on a first start the template exists and the reads below
        ' get its values rather than the fallbacks.
        DoPrepareLoggingIni(strFullPath)
        '2014.01.06.ADD ------------------------------------------------------------------------------- E N D

        'NoofLogFiles
        iReturn = GetPrivateProfileInt("LogFilesInfo", "LogFiles", 0, strFullPath)

        '　ログファイルのユニットの設定
        For cnt = 1 To iReturn
            '１．ＩＤネームの読み込み
            pbytes = GetPrivateProfileString("LogIDName", "Log" & CStr(cnt), "", _
                                               KeyValue, CType(KeyValue.Capacity, UInteger), strFullPath)
            ' KeyValue is reused and overwritten by every read; an empty result means LogN is
            ' absent, and the slot is left blank.
            AdmLogs(cnt).IDName = KeyValue.ToString

            If AdmLogs(cnt).IDName <> "" Then
                '２．ログファイル名setting.
                pbytes = GetPrivateProfileString(AdmLogs(cnt).IDName, "FileName", "", _
                                                   KeyValue, CType(KeyValue.Capacity, UInteger), strFullPath)
                ' A missing FileName stays empty, which keeps the slot off in KSPWrite_Logging
                ' even though its other settings are still read.
                AdmLogs(cnt).FileName = KeyValue.ToString

                '　ログファイルユニット解析から、最大サイズの計算
                pbytes = GetPrivateProfileString(AdmLogs(cnt).IDName, "LogUnit", "K", _
                                                  KeyValue, CType(KeyValue.Capacity, UInteger), strFullPath)
                ' Unit letter times LogSize, e.g. "M" and 2 give 2,097,152 bytes. A product past
                ' Integer.MaxValue (2,147,483,647) is capped there.
                iClacBase = KSPUnitToNum(KeyValue.ToString)
                ' LogUnit falls back to K and LogSize to 1, so a section with neither yields a
                ' 1,024-byte limit.
                AdmLogs(cnt).Filesize = CInt(Math.Min(CLng(iClacBase) * _
                        GetPrivateProfileInt(AdmLogs(cnt).IDName, "LogSize", 1, strFullPath), Integer.MaxValue))

                ' LogGeneration falls back to 1, which makes every rotation wrap straight back to
                ' file 1 and empty it.
                AdmLogs(cnt).FileGeneration = _
                        GetPrivateProfileInt(AdmLogs(cnt).IDName, "LogGeneration", 1, strFullPath)
                AdmLogs(cnt).NowGeneration = _
                          GetPrivateProfileInt(AdmLogs(cnt).IDName, "NowGeneration", 1, strFullPath)

                ' Keeps the saved generation within 1..FileGeneration; for example LogGeneration 5
                ' with a NowGeneration of 7, or of 0, restarts at 1.
                If AdmLogs(cnt).FileGeneration < AdmLogs(cnt).NowGeneration Or
                    AdmLogs(cnt).NowGeneration < 1 Then
                    AdmLogs(cnt).NowGeneration = 1
                End If

            End If
        Next cnt

    End Sub   '********** End KSPReadLoggingIni.

    ''' <summary>
    ''' Same Mainlog target as KSPLogging, but the caller chooses the level tested against
    ''' G_MyLOGLEVELLimit.
    ''' </summary>
    Public Sub KSPWrite_Master_Log(intLogLevel As Integer, MsgString As String)
        Call KSPWrite_Logging(intLogLevel, CType(GT_wLog.Mainlog, Integer), MsgString)
    End Sub


    '-----------------------------------------------------------------------
    ' DESCRIPTION:  This Function Logging
    '-----------------------------------------------------------------------
    <MethodImplAttribute(MethodImplOptions.NoOptimization Or MethodImplOptions.NoInlining)> Public Sub KSPWrite_Logging(intLogLevel As Integer, Index As Integer, MsgString As String)
        Dim iFile As Integer
        Dim strFileName As String
        Dim strLogMsg As String

        ' The level filter runs first, so filtered messages cost no file access.
        If intLogLevel > G_MyLOGLEVELLimit Then
            Exit Sub
        End If

        ' Empty FileName marks a slot the INI did not configure, which includes index 0 and
        ' indexes above LogFiles.
        If (AdmLogs(Index).FileName = "") Then                              'No-logging LogID
            Exit Sub
        End If

        ' Path follows the slot's current generation: Loc_MyName 'App', FileName 'MainLog' and
        ' generation 2 give '<dir>\App_MainLog-2.log'.
        strFileName = My.Application.Info.DirectoryPath & "\" & _
                      Loc_MyName & "_" & _
                      AdmLogs(Index).FileName & "-" & CStr(AdmLogs(Index).NowGeneration) & ".log"

        On Error GoTo KSPWRITERR
        iFile = FreeFile()

        ' The file is opened and closed on every call, so no handle is held between messages and
        ' the line is on disk before the size check.
        FileOpen(iFile, strFileName, OpenMode.Append)

        ' Line format is date, time, the '(mmm)' milliseconds with no space before them, a space,
        ' then the message; the milliseconds come from GetSystemTime and the rest from Today and
        ' TimeOfDay.
        strLogMsg = CStr(Today) & " " & CStr(TimeOfDay) & _
                    KSPGet_SystemTimeForLOG() & _
                    " " & MsgString

        PrintLine(iFile, strLogMsg)
        FileClose(iFile)
        ' The rotation check runs after the close so FileLen includes the line just written.
        Call KSPLogManagement(Index)
        Exit Sub


' Any failure from opening to closing lands here: the file is closed if a number was taken, the
' error is dropped, and no rotation check runs.
KSPWRITERR:
        ' GoTo -1 clears the active error so that the following Resume Next covers the FileClose
        ' inside this handler.
        On Error GoTo -1
        On Error Resume Next
        If iFile <> 0 Then FileClose(iFile)
        On Error GoTo 0
    End Sub   '********** End KSPWrite_Logging.

    '-----------------------------------------------------------------------
    ' DESCRIPTION:  This Function Logging
    '-----------------------------------------------------------------------
    <MethodImplAttribute(MethodImplOptions.NoOptimization Or MethodImplOptions.NoInlining)> Public Sub KSPWrite_Err_Log(ByRef strFnctionName As String, _
                                   ByRef errNumber As Integer, _
                                   ByRef SockState As Integer, _
                                   Optional ByRef Index As String = "")
        Dim iFile As Integer
        Dim strFileName As String
        Dim strLogMsg As String

        ' Always uses the ErrLog slot and, unlike KSPWrite_Logging, applies no level filter and no
        ' empty-FileName check.
        strFileName = My.Application.Info.DirectoryPath & "\" & _
                      Loc_MyName & "_" & _
                      AdmLogs(GT_wLog.ErrLog).FileName & "-" & CStr(AdmLogs(GT_wLog.ErrLog).NowGeneration) & ".log"

        On Error GoTo KSPWRITERR
        ' A nonzero KSPFileIsExist result is taken to mean the file is missing, and KSPFileCreate
        ' makes it before the append.
        If KSPFileIsExist(strFileName) <> 0 Then
            Call KSPFileCreate(strFileName)
        End If
        iFile = FreeFile()
        FileOpen(iFile, strFileName, OpenMode.Append)

        ' Fields are ';'-separated: date, time, a space, the '(mmm)' milliseconds, function name,
        ' ErrNumber, SockState, then Index.
        strLogMsg = CStr(Today) & " " & CStr(TimeOfDay) & " " & _
                    KSPGet_SystemTimeForLOG() & ";" & strFnctionName & ";" & _
                    "ErrNumber=" & CStr(errNumber) & ";" & _
                    "SockState=" & CStr(SockState) & ";" & Index


        If Index <> "" Then
            PrintLine(iFile, strLogMsg)
        Else
            ' With no Index the line would end in a bare ';', so the last character is cut:
            ' '...;SockState=3;' becomes '...;SockState=3'.
            PrintLine(iFile, Left(strLogMsg, Len(strLogMsg) - CType(1, Integer)))
        End If
        FileClose(iFile)

        ' Size check and possible rotation happen only after a successful write, as in
        ' KSPWrite_Logging.
        Call KSPLogManagement(CType(GT_wLog.ErrLog, Integer))
        Exit Sub


' Same handler as KSPWrite_Logging: close if possible, drop the error, skip rotation.
KSPWRITERR:
        On Error GoTo -1
        On Error Resume Next
        If iFile <> 0 Then FileClose(iFile)
        On Error GoTo 0
    End Sub

    '-----------------------------------------------------------------------
    ' LEVEL      : System Control Procedure
    ' DESCRIPTION: This Function Control All Log Management
    '-----------------------------------------------------------------------
    <MethodImplAttribute(MethodImplOptions.NoOptimization Or MethodImplOptions.NoInlining)> Private Sub KSPLogManagement(ByRef LogID As Integer)
        Dim iFile As Integer
        Dim lgth As Integer
        Dim i As Integer
        Dim strFileName As String

        ' Checks the file just written, named from the generation in use before any change below.
        strFileName = My.Application.Info.DirectoryPath & "\" & _
                      Loc_MyName & "_" & _
                      AdmLogs(LogID).FileName & "-" & CStr(AdmLogs(LogID).NowGeneration) & ".log"

        On Error GoTo KSPLOGMANAGERR

        ' FileLen returns a Long that is narrowed to Integer; any error here, such as a missing
        ' file, leaves through the handler with nothing changed.
        lgth = CType(FileLen(strFileName), Integer)
        ' Rotation starts only once the size is strictly above Filesize, and the check follows the
        ' write, so a file ends slightly past its limit.
        If lgth > AdmLogs(LogID).Filesize Then
            'File size oversize, so change old "AdmLogs(LogID).NowGeneration"
            AdmLogs(LogID).NowGeneration = AdmLogs(LogID).NowGeneration + CType(1, Integer)
            ' Wraps past the last generation back to 1, the value of GT_wLog.Mainlog; with
            ' FileGeneration 5, generation 5 overflowing moves to 1.
            If AdmLogs(LogID).NowGeneration > AdmLogs(LogID).FileGeneration Then
                AdmLogs(LogID).NowGeneration = CType(GT_wLog.Mainlog, Integer)
            End If
            ' The new generation is saved to the INI before the file is reset, so after a restart
            ' KSPReadLoggingIni resumes on the same file.
            i = KSPWrite_ini_LogGene(Loc_LoggingININame, LogID)
            'Create New Log file
            iFile = FreeFile()
            strFileName = _
                My.Application.Info.DirectoryPath & "\" & _
                Loc_MyName & "_" & _
                AdmLogs(LogID).FileName & "-" & _
                CStr(AdmLogs(LogID).NowGeneration) & ".log"
            ' Output mode empties any file left from an earlier cycle, so that generation's old
            ' contents are lost and the next write starts from 0 bytes.
            FileOpen(iFile, strFileName, OpenMode.Output)
            FileClose(iFile)
        End If
        Exit Sub


' Errors are dropped; the slot keeps whatever generation was set before the failure.
KSPLOGMANAGERR:
        On Error GoTo 0
    End Sub   '******************************************** End KSPLogManagement.

    '-----------------------------------------------------------------------
    ' LEVEL      : All ini File Control Procedure
    ' DESCRIPTION: This Function Write "Logging.ini" Generation Point
    '-----------------------------------------------------------------------
    <MethodImplAttribute(MethodImplOptions.NoOptimization Or MethodImplOptions.NoInlining)> Private Function KSPWrite_ini_LogGene(ByRef FileName As String, ByRef log_no As Integer) As Integer
        Dim iret As Integer
        Dim strIniFileName As String

        iret = 0
        ' Uses the same application directory as KSPReadLoggingIni, so FileName must be the bare
        ' INI name held in Loc_LoggingININame.
        strIniFileName = My.Application.Info.DirectoryPath & "\" & FileName
        On Error GoTo WRITEINIERR
        ' Writes NowGeneration under the slot's IDName section and returns the API result, nonzero
        ' on success and 0 on failure.
        iret = WritePrivateProfileString(AdmLogs(log_no).IDName, "NowGeneration", CStr(AdmLogs(log_no).NowGeneration), strIniFileName)
        Return iret
' On a thrown error the function ends with its default value of 0.
WRITEINIERR:
        On Error GoTo 0
    End Function    '*************************************** End KSPWrite_ini_LogGene.

    '-----------------------------------------------------------------------
    ' DESCRIPTION:  This Function Convert Log Unit to Bytes
    '-----------------------------------------------------------------------
    Private Function KSPUnitToNum(ByRef Unit As String) As Integer

        ' Any unit not exactly one character long, including an empty string, counts as K (1,024).
        If Len(Unit) <> 1 Then
            KSPUnitToNum = 1024
            Exit Function
        End If

        ' Comparisons are case-sensitive; a single character other than B, K, M or G matches no
        ' branch, and the function returns its default of 0.
        If Unit = "B" Then
            KSPUnitToNum = 1
        ElseIf Unit = "K" Then
            KSPUnitToNum = 1024
        ElseIf Unit = "M" Then
            KSPUnitToNum = 1024 * 1024
        ElseIf Unit = "G" Then
            KSPUnitToNum = 1024 * 1024 * 1024
        End If

    End Function   '****************************************** End KSPUnitToNum.

    ''' <summary>
    ''' Only the milliseconds field is used, zero-padded to three digits, so 7 becomes '(007)'; the
    ''' module-level SystemTime is refilled on each call.
    ''' </summary>
    Public Function KSPGet_SystemTimeForLOG() As String
        Dim MESSTR As String
        Call GetSystemTime(SystemTime)
        MESSTR = "(" & SystemTime.wMilliseconds.ToString("000") & ")"
        KSPGet_SystemTimeForLOG = MESSTR
    End Function '********** End of KSPGet_SystemTimeForLOG().

    <MethodImplAttribute(MethodImplOptions.NoOptimization Or MethodImplOptions.NoInlining)> Public Function DoGetEventLogFName() As String
        Dim intLogID As Integer
        Dim sReturnFName As String

        sReturnFName = ""
        intLogID = GT_wLog.EventLog
        ' Returns an empty string when the EventLog slot has no FileName, the same test
        ' KSPWrite_Logging uses to skip writing.
        If AdmLogs(intLogID).FileName = "" Then                              'No-logging LogID
            Return sReturnFName
        End If

        ' Built as "<dir>\<Loc_MyName>_<FileName>-<NowGeneration>.log".
        sReturnFName = _
            My.Application.Info.DirectoryPath & "\" & _
            Loc_MyName & "_" & _
            AdmLogs(intLogID).FileName & "-" & CStr(AdmLogs(intLogID).NowGeneration) & ".log"

        ' The path reflects NowGeneration at call time, so after KSPLogManagement rotates the
        ' EventLog slot callers must ask again.
        Return sReturnFName
    End Function

End Module
