' Writes timestamped lines to a set of rotating log files whose names, size limits and generation
' counts come from an INI file beside the executable. KSPLoggingInit, optionally reached through
' KSPLoggingInit_WithMainName, clears the AdmLogs table, writes the INI from the sLogIni template
' when needed, and loads each configured log into the slot that matches its LogN number. The
' writers pick a slot by index and append to <dir>\<Loc_MyName>_<FileName>-<NowGeneration>.log.
' They then call KSPLogManagement, which advances and saves NowGeneration once the file passes its
' size limit. Errors inside the writers are skipped with Resume Next instead of being raised to
' the caller.
Option Strict On
Option Explicit On
Imports System.IO
Imports System.Text
Imports Microsoft.VisualBasic.FileIO
Module Logging
    ''' <summary>
    ''' Highest slot index in AdmLogs, so the array holds GC_LogFiles_MAX + 1 elements; the INI
    ''' reader starts at slot 1 and never fills slot 0.
    ''' </summary>
    Public Const GC_LogFiles_MAX As Integer = 40
    Private Const LoggingIniName_def As String = "Logging.ini"

    Private Const C_MasterLogID As Integer = 1
    Private Const C_FatalLogID As Integer = 2

    ''' <summary>
    ''' These values are AdmLogs slot numbers and line up with Log1..Log5 in the default INI, so
    ''' ErrLog = 2 points at the slot loaded from the Log2 = ErrLog key.
    ''' </summary>
    Public Enum GT_wLog
        Mainlog = 1
        ErrLog
        ComLog
        EventLog
        DebugLog
    End Enum
    'Set Logging Define
    '[LogFilesInfo]
    'LogFiles = NNNN
    '[LogIDName]
    'LogN = IDName
    '[IDName]
    'FileName=
    'LogUnit=B,K,M,G
    'LogSize=
    'LogGeneration=
    'NowGeneration=

    Public G_MyLOGLEVELLimit As Integer = 5
    ''' <summary>
    ''' KSPLogging writes at this level. With the limit also at 5 it passes the check in
    ''' KSPWrite_Logging, which drops only levels greater than G_MyLOGLEVELLimit.
    ''' </summary>
    Public G_MyLOGLevelNow As Integer = 5
    Public G_MyLOGLevelAlways As Integer = 0

    ''' <summary>
    ''' The field layout matches the Win32 SYSTEMTIME structure that GetSystemTime fills; only
    ''' wMilliseconds is read.
    ''' </summary>
    Private Structure T_SystemTime
        Dim wYear As Short
        Dim wMonth As Short
        Dim wDayOfWeek As Short
        Dim wDay As Short
        Dim wHour As Short
        Dim wMinute As Short
        Dim wSecond As Short
        Dim wMilliseconds As Short
    End Structure
    Private Declare Sub GetSystemTime Lib "kernel32" (ByRef lpSystemTime As T_SystemTime)
    Private Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)

    ''' <summary>
    ''' Filesize is in bytes (unit factor times LogSize), and NowGeneration is the generation being
    ''' written, cycling from 1 to FileGeneration.
    ''' </summary>
    Private Structure T_AdmLogs
        Dim IDName As String
        Dim FileName As String
        Dim Filesize As Integer
        Dim FileGeneration As Integer
        Dim NowGeneration As Integer
    End Structure
    Private Declare Auto Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileString" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As System.Text.StringBuilder, ByVal nSize As UInt32, ByVal lpFileName As String) As Integer
    Private Declare Auto Function GetPrivateProfileInt Lib "kernel32" Alias "GetPrivateProfileInt" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal nDefault As Integer, ByVal lpFileName As String) As Integer
    Private Declare Auto Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileString" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    Private Loc_LoggingININame As String = ""
    Private Loc_LogCounter As Integer = 1

    Private AdmLogs(GC_LogFiles_MAX) As T_AdmLogs

    Private Loc_MyName As String = ""
    ''' <summary>
    ''' DoPrepareLoggingIni writes this template out; every section in it asks for 1 MB files kept
    ''' in 5 generations.
    ''' </summary>
    Private sLogIni() As String = {"[LogFilesInfo]",
    "LogFiles = 5",
    "",
    "[LogIDName]",
    "Log1 = MainLog",
    "Log2 = ErrLog",
    "Log3 = CommLog",
    "Log4 = EventLog",
    "Log5 = DebugLog",
    "",
    "[MainLog]",
    "FileName = MainLog",
    "LogUnit = M",
    "LogSize = 1",
    "LogGeneration =5",
    "NowGeneration =1",
    "",
    "[DebugLog]",
    "FileName = DebugLog",
    "LogUnit = M",
    "LogSize = 1",
    "LogGeneration = 5",
    "NowGeneration =1",
    "",
    "[ErrLog]",
    "FileName = ErrLog",
    "LogUnit = M",
    "LogSize = 1",
    "LogGeneration = 5",
    "NowGeneration =1",
    "",
    "[CommLog]",
    "FileName = CommLog",
    "LogUnit = M",
    "LogSize = 1",
    "LogGeneration = 5",
    "NowGeneration =1",
    "",
    "[EventLog]",
    "FileName = EventLog",
    "LogUnit = M",
    "LogSize = 1",
    "LogGeneration = 5",
    "NowGeneration =1"
    }
    '*********************************************************************************************************************************
    'sub        :  KSPLoggingInit

    'Description:  Start Prosessing of This Procedure
    '*********************************************************************************************************************************

    Public Sub KSPLoggingInit()
        KSPLoggingInfoInicial()
        KSPReadLoggingIni()
    End Sub

    ''' <summary>
    ''' The name must be set before KSPLoggingInit runs. It prefixes every log file name and makes
    ''' the INI &lt;name&gt;_Logging.ini, which KSPLoggingInfoInicial keeps because it only fills in
    ''' a blank name.
    ''' </summary>
    Public Sub KSPLoggingInit_WithMainName(strMainName As String)
        Loc_MyName = strMainName
        Loc_LoggingININame = strMainName & "_Logging.ini"
        Call KSPLoggingInit()
    End Sub

    ''' <summary>
    ''' Goes to the MainLog slot at G_MyLOGLevelNow, so raising that level above the limit silences
    ''' these calls.
    ''' </summary>
    Sub KSPLogging(MsgString As String)
        KSPWrite_Logging(G_MyLOGLevelNow, GT_wLog.Mainlog, MsgString)
    End Sub

    ''' <summary>
    ''' Writes the template only when KSPFileIsExist returns nonzero, with append False so any file
    ''' at that path is replaced; a zero result leaves the existing INI untouched.
    ''' </summary>
    Private Sub DoPrepareLoggingIni(sLogIniFullPath As String)
        If KSPFileIsExist(sLogIniFullPath) <> 0 Then
            Dim writer As New System.IO.StreamWriter(sLogIniFullPath, False, System.Text.Encoding.GetEncoding("shift_jis"))
            For Each s As String In sLogIni
                writer.WriteLine(s)
            Next
            writer.Close()
        End If
    End Sub

    ''' <summary>
    ''' Resets all slots so that a log missing from a re-read INI keeps a blank FileName, which
    ''' makes KSPWrite_Logging skip it.
    ''' </summary>
    Public Sub KSPLoggingInfoInicial()
        Dim LogNo As Integer
        '--------------------------------------------------------------------------------

        For LogNo = 0 To GC_LogFiles_MAX
            AdmLogs(LogNo).IDName = ""
            AdmLogs(LogNo).FileName = ""
            AdmLogs(LogNo).Filesize = 0
            AdmLogs(LogNo).FileGeneration = 0
            AdmLogs(LogNo).NowGeneration = 0
        Next
        If Trim(Loc_LoggingININame) = "" Then
            Loc_LoggingININame = LoggingIniName_def
        End If
    End Sub

    Public Sub KSPReadLoggingIni()
        Dim Filesize As Integer
        Dim LogNo As Integer
        Dim MaxNum As Integer
        Dim RetString As New Text.StringBuilder(256)
        Const cDefault As String = "FACE"

        Dim LoCalFullPath As String

        LoCalFullPath = My.Application.Info.DirectoryPath & "\" & Loc_LoggingININame
        DoPrepareLoggingIni(LoCalFullPath)

        ' LogFiles sets how many Log1..LogN keys are read; when the key is missing the count is 0
        ' and no log is configured.
        MaxNum = GetPrivateProfileInt("LogFilesInfo", "LogFiles", 0, LoCalFullPath)
        LogNo = 1
        Do While LogNo <= MaxNum
            ' An absent LogN key reads as empty, so that slot stays unconfigured.
            GetPrivateProfileString("LogIDName", "Log" & LogNo, "", RetString, Convert.ToUInt32(RetString.Capacity), LoCalFullPath)
            AdmLogs(LogNo).IDName = RetString.ToString()
            If AdmLogs(LogNo).IDName <> "" Then
                GetPrivateProfileString(AdmLogs(LogNo).IDName, "FileName", "", RetString, Convert.ToUInt32(RetString.Capacity), LoCalFullPath)
                AdmLogs(LogNo).FileName = RetString.ToString()
                GetPrivateProfileString(AdmLogs(LogNo).IDName, "LogUnit", "K", RetString, Convert.ToUInt32(RetString.Capacity), LoCalFullPath)
                Filesize = KSPUnitToNum(RetString.ToString())
                ' The byte size is the unit factor times LogSize, computed in Long and clamped to
                ' Integer.MaxValue. LogUnit M with LogSize 1 gives 1048576, while G with LogSize 3
                ' gives 3221225472, which is clamped to 2147483647.
                AdmLogs(LogNo).Filesize = CInt(Math.Min(CLng(Filesize) * GetPrivateProfileInt(AdmLogs(LogNo).IDName, "LogSize", 1, LoCalFullPath), Integer.MaxValue))
                AdmLogs(LogNo).FileGeneration = GetPrivateProfileInt(AdmLogs(LogNo).IDName, "LogGeneration", 1, LoCalFullPath)
                AdmLogs(LogNo).NowGeneration = GetPrivateProfileInt(AdmLogs(LogNo).IDName, "NowGeneration", 1, LoCalFullPath)
                ' Keeps NowGeneration within 1..FileGeneration: with LogGeneration 5, a stored
                ' NowGeneration of 7 or 0 restarts at 1.
                If AdmLogs(LogNo).FileGeneration < AdmLogs(LogNo).NowGeneration Or AdmLogs(LogNo).NowGeneration < 1 Then
                    AdmLogs(LogNo).NowGeneration = 1
                End If
            End If
            LogNo = LogNo + 1
        Loop
    End Sub

    ''' <summary>
    ''' Slot 1 is the MainLog slot.
    ''' </summary>
    Public Sub KSPWrite_Master_Log(intLogLevel As Integer, MsgString As String)
        KSPWrite_Logging(intLogLevel, 1, MsgString)
    End Sub

    ''' <summary>
    ''' Index selects the AdmLogs slot, as listed in GT_wLog. Messages above G_MyLOGLEVELLimit, or
    ''' for a slot with no FileName, are dropped without notice.
    ''' </summary>
    Public Sub KSPWrite_Logging(intLogLevel As Integer, Index As Integer, MsgString As String)


        Dim reswcNotShor As Integer
        Dim FullPath As String

        Dim sFileWriteTimeString As String
        '   MainLog,ErrLog,ComLog,EventLog,DebugLog
        If intLogLevel > G_MyLOGLEVELLimit Then Exit Sub

        If AdmLogs(Index).FileName = "" Then Exit Sub
        FullPath = My.Application.Info.DirectoryPath & "\" & Loc_MyName & "_" & AdmLogs(Index).FileName & "-" & AdmLogs(Index).NowGeneration & ".log"

        ' From here Resume Next skips any failing statement. A file that cannot be opened lets the
        ' following writes fail and be skipped as well, and the caller never sees an error.
        On Error GoTo LBL_Exit_KSPWrite_Logging
        reswcNotShor = FreeFile()
        FileOpen(reswcNotShor, FullPath, OpenMode.Append)


        ' The line is the local date, a space, the local time, the UTC millisecond part as (mmm),
        ' a space and the message.
        sFileWriteTimeString = Today & " " & TimeOfDay & KSPGet_SystemTimeForLOG() & " " & MsgString
        PrintLine(reswcNotShor, sFileWriteTimeString)
        FileClose(reswcNotShor)

        ' Rotation is checked after the write, so the line that pushes a file past its limit stays
        ' in the old generation.
        KSPLogManagement(Index)
        Exit Sub
LBL_Exit_KSPWrite_Logging:
        Resume Next
    End Sub
    '
    '   MainLog,ErrLog,ComLog,EventLog,DebugLog
    Public Sub KSPWrite_Err_Log(ByRef strFnctionName As String, ByRef errNumber As Integer,
                                ByRef SockState As Integer, Optional ByRef Index As String = "")
        ' Always targets the ErrLog slot and skips both the level check and the blank-FileName
        ' check that KSPWrite_Logging applies.
        Dim reswcNotShor As Integer
        Dim FullPath As String

        Dim sFileWriteTimeString As String
        FullPath = My.Application.Info.DirectoryPath & "\" & Loc_MyName & "_" & AdmLogs(GT_wLog.ErrLog).FileName &
                   "-" & AdmLogs(GT_wLog.ErrLog).NowGeneration & ".log"
        On Error GoTo LBL_Exit_KSPWrite_Err_Log

        ' KSPFileCreate is called whenever KSPFileIsExist returns nonzero, before the file is
        ' opened in append mode.
        If KSPFileIsExist(FullPath) <> 0 Then
            KSPFileCreate(FullPath)
        End If

        reswcNotShor = FreeFile()
        FileOpen(reswcNotShor, FullPath, OpenMode.Append)

        ' Builds date time (mmm);function;ErrNumber=n;;SockState=s;Index. With an empty Index the
        ' line ends in ';', which the Else branch strips by dropping the last character.
        sFileWriteTimeString = Today & " " & TimeOfDay & " " & KSPGet_SystemTimeForLOG() & ";" _
                              & strFnctionName & ";ErrNumber=" & CStr(errNumber) & ";" & ";SockState=" & CStr(SockState) & ";" & Index
        If Index <> "" Then
            PrintLine(reswcNotShor, sFileWriteTimeString)
        Else
            PrintLine(reswcNotShor, Left(sFileWriteTimeString, Len(sFileWriteTimeString) - 1))
        End If
        FileClose(reswcNotShor)
        KSPLogManagement(GT_wLog.ErrLog)
        Exit Sub

LBL_Exit_KSPWrite_Err_Log:
        Resume Next
    End Sub


    'Method: Determine the Change of  Logging File.
    Private Sub KSPLogManagement(ByRef LogID As Integer)
        ' Once the current generation file is larger than Filesize, NowGeneration moves to the
        ' next number, wraps after FileGeneration, is saved to the INI, and the file for the new
        ' generation is emptied.
        Dim Fn As Integer
        Dim FullPath As String

        FullPath = My.Application.Info.DirectoryPath & "\" & Loc_MyName & "_" & AdmLogs(LogID).FileName &
                   "-" & AdmLogs(LogID).NowGeneration & ".log"

        On Error GoTo LBL_Exit_KSPLogManagement

        ' Example: with Filesize 1048576, FileGeneration 5, NowGeneration 5 and a 1048600-byte
        ' file, the generation goes to 6, wraps to 1, and the -1.log file is truncated for the
        ' next write.
        If FileLen(FullPath) > AdmLogs(LogID).Filesize Then
            AdmLogs(LogID).NowGeneration = AdmLogs(LogID).NowGeneration + 1

            If AdmLogs(LogID).NowGeneration > AdmLogs(LogID).FileGeneration Then
                AdmLogs(LogID).NowGeneration = 1
            End If

            ' Saving before truncating means a restart reads the new generation from the INI and
            ' carries on in the file that was just emptied.
            Call KSPWrite_ini_LogGene(Loc_LoggingININame, LogID)

            Fn = FreeFile()
            FullPath = My.Application.Info.DirectoryPath & "\" & Loc_MyName & "_" &
                       AdmLogs(LogID).FileName &
                   "-" & AdmLogs(LogID).NowGeneration & ".log"

            ' OpenMode.Output creates or truncates the file, so whatever that generation held
            ' before is discarded when it is reused.
            FileOpen(Fn, FullPath, OpenMode.Output)
            FileClose(Fn)

        End If
        Exit Sub
LBL_Exit_KSPLogManagement:
        Resume Next
    End Sub

    'Return Value -> Return Code
    '**********************************************************************************************************************************
    ' Description:Write of Log-Data-Generation Number
    '**********************************************************************************************************************************
    Private Function KSPWrite_ini_LogGene(ByRef FileName As String, ByRef log_no As Integer) As Integer
        ' Returns the WritePrivateProfileString result, which is nonzero on success; if an error
        ' is skipped by Resume Next, res stays 0 and 0 is returned.
        Dim res As Integer
        Dim strFileName As String
        res = 0
        strFileName = My.Application.Info.DirectoryPath & "\" & FileName

        On Error GoTo Exit_KSPWrite_ini_LogGene

        res = WritePrivateProfileString(AdmLogs(log_no).IDName, "NowGeneration", CStr(AdmLogs(log_no).NowGeneration), strFileName)
        KSPWrite_ini_LogGene = res
        Exit Function

Exit_KSPWrite_ini_LogGene:
        Resume Next
    End Function

    '*********************************************************************************************************************************
    'Return Value -> Return Code
    'Function     :  KSPUnitToNum
    '*********************************************************************************************************************************
    Private Function KSPUnitToNum(ByRef Unit As String) As Integer
        Dim Num As Integer

        ' A value that is not exactly one character gives 1024. A single character other than B,
        ' K, M or G gives 0, which makes that log's limit 0, so every write to it triggers
        ' rotation.
        If Len(Unit) <> 1 Then
            KSPUnitToNum = 1024
            Exit Function
        End If

        If Unit = "B" Then
            Num = 1
        ElseIf Unit = "K" Then
            Num = 1024
        ElseIf Unit = "M" Then
            Num = 1024 * 1024
        ElseIf Unit = "G" Then
            Num = 1024 * 1024 * 1024
        End If

        KSPUnitToNum = Num
    End Function

    ''' <summary>
    ''' A module-level buffer that every call to KSPGet_SystemTimeForLOG reuses.
    ''' </summary>
    Private SystemTime As T_SystemTime
    Public Function KSPGet_SystemTimeForLOG() As String
        '*******************************************************************************
        'Return Value "(mmm)" : milliseconds of the system time
        '*******************************************************************************
        Dim Ret_val As String
        Dim Param_Format As String = "000" 'Format "000"
        ' GetSystemTime returns UTC, and only the millisecond field is used, formatted to three
        ' digits, so 7 ms becomes (007).
        GetSystemTime(SystemTime)
        Ret_val = "(" & SystemTime.wMilliseconds.ToString(Param_Format) & ")"
        Return (Ret_val)
    End Function

    ''' <summary>
    ''' Returns the full path of the EventLog file now being written, built the same way the writers
    ''' build it, or an empty string when EventLog has no FileName.
    ''' </summary>
    Public Function DoGetEventLogFName() As String
        Dim Ret_val As String
        Dim nLogID As Integer

        Ret_val = ""
        nLogID = GT_wLog.EventLog
        If AdmLogs(nLogID).FileName = "" Then Return (Ret_val)
        Ret_val = My.Application.Info.DirectoryPath & "\" & Loc_MyName & "_" & AdmLogs(nLogID).FileName & "-"
        Ret_val = Ret_val & AdmLogs(nLogID).NowGeneration & ".log"

        Return (Ret_val)
    End Function
End Module
