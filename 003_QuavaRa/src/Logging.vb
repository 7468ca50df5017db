' Writes timestamped text lines to a set of size-limited, rotating log files described by an INI
' file next to the executable. Initialization clears the slot table and then fills it from the
' INI. Each numbered Log entry there names a section holding a slot's file name, size limit and
' generation count, and the GT_wLog values are those slot numbers. Every write appends to <exe
' dir>\<app name>_<FileName>-<generation>.log and then checks the file's length. Once the limit is
' passed it moves to the next generation, records it back in the INI and empties that file. The
' app name and INI name must be set before initialization, which KSPLoggingInit_WithMainName does,
' and file errors in the write and rotation paths end the call silently.
Option Compare Text
Option Explicit On

Imports System.Text
Imports System.IO

Module Logging
    '********************************************************************
    '*
    '* KSP LOGGING LIBRARY for VB6
    '*          Ver. 3.00
    '*
    '********************************************************************
    Public Enum GT_wLog
        ''' <summary>
        ''' Each value is also an index into AdmLogs, so the INI's Log1 to Log5 entries must be
        ''' listed in this order for these names to reach the intended files.
        ''' </summary>
        Mainlog = 1
        ErrLog = 2
        ComLog = 3
        EventLog = 4
        DebugLog = 5
    End Enum

    ''' <summary>
    ''' Upper bound of AdmLogs, giving slots 0 through 40; reading the INI fills slots from 1
    ''' upward.
    ''' </summary>
    Public Const GC_LogFiles_MAX = 40
    Const C_MasterLogID As Integer = 1
    Const C_FatalLogID As Integer = 2
    Private Const LoggingIniName_def As String = "Logging.ini"
    'レベル制限
    Public G_MyLOGLEVELLimit As Integer = 5  'ログレベル上限
    Public G_MyLOGLevelNow As Integer = 5    'ログレベル 
    Public G_MyLOGLevelAlways As Integer = 0    'ログレベル 

#Region "LOGに使用する変数"
    '-------------------------------------------------------------
    '  LOGに使用する変数
    '-------------------------------------------------------------
    Private Structure T_AdmLogs
        ''' <summary>
        ''' Section name from the INI. FileName is the base name placed in the path and Filesize is
        ''' the byte limit before rotation. FileGeneration is how many numbered files rotate, and
        ''' NowGeneration is the one being written, kept between 1 and FileGeneration.
        ''' </summary>
        Dim IDName As String
        Dim FileName As String
        Dim Filesize As Integer
        Dim FileGeneration As Integer
        Dim NowGeneration As Integer
    End Structure
    Private Declare Sub GetSystemTime Lib "kernel32" (ByRef lpSystemTime As T_SystemTime)
    Private Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)
    ''' <summary>
    ''' Field order and 16-bit widths follow the Win32 SYSTEMTIME layout that GetSystemTime fills by
    ''' reference, so reordering fields would scramble the values.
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

    Private SystemTime As T_SystemTime

    '------------------------
    Private Loc_LoggingININame As String = ""           'Logging.iniへのパス
    Private Loc_LogCounter As Integer = 1
    Private AdmLogs(GC_LogFiles_MAX) As T_AdmLogs 'ログファイル構造体
    Private Loc_MyName As String = ""                   'Appの名称
#End Region

    '********************************************************************
    '*	SYSTEM TIMER for LOG
    '********************************************************************
    Public Function KSPGet_SystemTimeForLOG() As String
        ' GetSystemTime reports UTC, but only the millisecond field is used, giving a non-padded
        ' suffix such as "(7)" or "(123)" that follows the local date and time.
        GetSystemTime(SystemTime)
        Dim strTime As String = "(" & CStr(SystemTime.wMilliseconds) & ")"
        Return strTime
    End Function
    '********************************************************************
    '*
    '*	DoGetEventLogFName()
    '*	    Get the Eventlog File Name
    '*
    '********************************************************************
    Public Function DoGetEventLogFName() As String
        Dim i As Integer
        Dim rtnene As String = ""
        i = GT_wLog.EventLog
        ' Returns an empty string when the EventLog slot was not configured in the INI or
        ' initialization has not run.
        If AdmLogs(i).FileName = "" Then
            Return rtnene
        End If
        ' With app name App, FileName Event and generation 2 this gives <exe dir>\App_Event-2.log,
        ' the same pattern the writers use.
        rtnene = My.Application.Info.DirectoryPath & "\" & Loc_MyName & "_" & AdmLogs(i).FileName & "-" & CStr(AdmLogs(i).NowGeneration) & ".log"
        Return rtnene
    End Function

    '********************************************************************
    '*	KSPLoggingInit()
    '*
    '*  KSP LOGGING INICIALIZE
    '********************************************************************
    Public Sub KSPLoggingInit()
        ' Order matters: the reset step also supplies the default INI name that the read step then
        ' opens.
        KSPLoggingInfoInicial()
        KSPReadLoggingIni()
    End Sub
    ' アプリケーション名指定
    Public Sub KSPLoggingInit_WithMainName(ByVal strMainName As String)
        ' Both values must be set before KSPLoggingInit, since the INI name is only defaulted when
        ' blank and every log path embeds Loc_MyName.
        Loc_MyName = strMainName
        Loc_LoggingININame = strMainName & "_Logging.ini"
        'ログファイル初期化
        KSPLoggingInit()
    End Sub
    '********************************************************************
    '*	KSPLogging( MsgString : String )
    '*
    '*	    KSP LOGGING WRITE TO 1
    '********************************************************************
    Public Sub KSPLogging(ByVal MsgString As String)
        'シーケンスログへの書込み
        KSPWrite_Logging(G_MyLOGLevelNow, GT_wLog.Mainlog, MsgString)
    End Sub
    ''' <summary>
    ''' 　書き込み処理
    ''' </summary>
    Public Sub KSPWrite_Master_Log(ByVal intLogLevel As Integer, ByVal MsgString As String)
        'シーケンスログへの書込み
        KSPWrite_Logging(intLogLevel, GT_wLog.Mainlog, MsgString)
    End Sub

    '********************************************************************
    '*	KSPWrite_Err_Log(Inames, ErrNumber, SockState, Index)
    '*
    '*  KSP ERROR LOGGING WRITE
    '********************************************************************
    Public Sub KSPWrite_Err_Log(ByRef strFnctionName As String, _
                                ByRef errNumber As Integer, _
                                ByRef SockState As Integer, _
                                Optional ByRef Index As String = "")
        Dim F As Integer
        Dim Filepath, writestr As String
        '
        Filepath = My.Application.Info.DirectoryPath & "\" & Loc_MyName & "_" & AdmLogs(GT_wLog.ErrLog).FileName & "-" & CStr(AdmLogs(GT_wLog.ErrLog).NowGeneration) & ".log"
        On Error GoTo DefaultHandler

        If KSPBAS1.KSPFileIsExist(Filepath) Then
            KSPBAS1.KSPFileCreate(Filepath)
        End If

        F = FreeFile()
        FileOpen(F, Filepath, OpenMode.Append)
        ' Fields are separated by semicolons, for example date time
        ' (ms);Func;ErrNumber=5;SockState=0;idx.
        writestr = Today & " " & TimeOfDay & " " & KSPGet_SystemTimeForLOG() & ";" & _
                        strFnctionName & ";ErrNumber=" & CStr(errNumber) & ";SockState=" & CStr(SockState) & ";" & _
                        Index
        ' With no Index the line would end in a dangling semicolon, so the last character is cut
        ' off.
        If Index <> "" Then
            PrintLine(F, writestr)
        Else
            PrintLine(F, Left(writestr, Len(writestr) - 1))
        End If

        FileClose(F)

        ' Rotation is checked after the file is closed, so FileLen sees the length including the
        ' new line.
        KSPLogManagement(GT_wLog.ErrLog)
        Exit Sub

DefaultHandler:
        ' GoTo -1 clears the active error so the Resume Next that follows takes effect, and a
        ' failing FileClose cannot raise again inside the handler.
        On Error GoTo -1
        On Error Resume Next
        If F <> 0 Then FileClose(F)
        Exit Sub

    End Sub

    '********************************************************************
    '*	KSPLoggingInfoInicial()
    '*
    '*	    KSP LOGGING INFO INIT
    '********************************************************************
    Public Sub KSPLoggingInfoInicial()
        Dim Index As Integer
        'ログファイル情報の初期化
        For Index = 0 To GC_LogFiles_MAX
            AdmLogs(Index).IDName = ""
            AdmLogs(Index).FileName = ""
            AdmLogs(Index).Filesize = 0
            AdmLogs(Index).FileGeneration = 0
            AdmLogs(Index).NowGeneration = 0
        Next Index
        'ログINIファイル名初期化
        If Trim(Loc_LoggingININame) = "" Then
            Loc_LoggingININame = LoggingIniName_def
        End If
    End Sub

    '********************************************************************
    '*	KSPReadLoggingIni()
    '*
    '*	    KSP LOGGING INFO INI FILE READ 
    '********************************************************************
    'ログファイル情報をIniファイルから読み込み
    Public Sub KSPReadLoggingIni()
        Dim Index As Integer
        Dim udata, number As String
        Dim result As Integer
        Dim nint, csunit As Integer

        ' One 256-character buffer is reused for every string read, so longer INI values come back
        ' cut short.
        Dim RtnString As New StringBuilder(256)
        number = My.Application.Info.DirectoryPath & "\" & Loc_LoggingININame
        'Log数を読込み
        nint = GetPrivateProfileInt("LogFilesInfo", "LogFiles", 0, number)
        ' The loop counter is the slot number, so the LogN entry fills AdmLogs(N).
        For Index = 1 To nint
            'LogIDをログファイル情報の配列の添字とする
            result = GetPrivateProfileString("LogIDName", "Log" & Index, "", RtnString, _
                                Convert.ToUInt32(RtnString.Capacity), number)
            AdmLogs(Index).IDName = RtnString.ToString
            'ログファイル名を読込み
            If AdmLogs(Index).IDName <> "" Then
                result = GetPrivateProfileString(AdmLogs(Index).IDName, "FileName", "", RtnString, _
                                    Convert.ToUInt32(RtnString.Capacity), number)
                AdmLogs(Index).FileName = RtnString.ToString
                result = GetPrivateProfileString(AdmLogs(Index).IDName, "LogUnit", "K", RtnString, _
                                    Convert.ToUInt32(RtnString.Capacity), number)
                udata = RtnString.ToString

                'ログファイルサイズをINIファイル情報の配列に格納
                csunit = KSPUnitToNum(udata)
                ' Example: LogUnit=M and LogSize=5 give 5 * 1048576 = 5242880 bytes. A product
                ' past Integer.MaxValue is capped there.
                AdmLogs(Index).Filesize = CInt(Math.Min(CLng(csunit) * GetPrivateProfileInt(AdmLogs(Index).IDName, "LogSize", 1, number), Integer.MaxValue))
                'ログファイルの世代をINIファイル情報の配列に格納
                AdmLogs(Index).FileGeneration = GetPrivateProfileInt(AdmLogs(Index).IDName, "LogGeneration", 1, number)
                AdmLogs(Index).NowGeneration = GetPrivateProfileInt(AdmLogs(Index).IDName, "NowGeneration", 1, number)
                ' A stored generation outside 1 to FileGeneration, such as NowGeneration=5 with
                ' LogGeneration=3, restarts at 1.
                If (AdmLogs(Index).FileGeneration < AdmLogs(Index).NowGeneration) Or _
                            (AdmLogs(Index).NowGeneration < 1) Then
                    AdmLogs(Index).NowGeneration = 1
                End If
            End If
        Next Index
    End Sub

    '********************************************************************
    '*	KSPWrite_Logging( LogLevel : Integer, Index : Integer, Msg : String )
    '*
    '*	    KSP LOGGING WRITE TO LogID at 1
    '********************************************************************
    Public Sub KSPWrite_Logging(ByVal intLogLevel As Integer, ByVal Index As Integer, ByVal MsgString As String)
        Dim F As Integer
        Dim Filepath, writestr As String

        If intLogLevel > G_MyLOGLEVELLimit Then Exit Sub
        ' Slots with no configured file name, including unread ones, are skipped without error.
        If AdmLogs(Index).FileName = "" Then Exit Sub

        Filepath = My.Application.Info.DirectoryPath & "\" & Loc_MyName & "_" & AdmLogs(Index).FileName & "-" & CStr(AdmLogs(Index).NowGeneration) & ".log"
        On Error GoTo DefaultHandler

        F = FreeFile()
        FileOpen(F, Filepath, OpenMode.Append)
        ' The time is followed directly by the millisecond suffix, then a space and the message.
        writestr = Today & " " & TimeOfDay & KSPGet_SystemTimeForLOG() & " " & MsgString
        PrintLine(F, writestr)
        FileClose(F)

        KSPLogManagement(Index)
        Exit Sub

DefaultHandler:
        On Error GoTo -1
        On Error Resume Next
        If F <> 0 Then FileClose(F)
        Exit Sub
    End Sub

    '********************************************************************
    '*	KSPLogManagement( LogID : Integer )
    '*
    '*  KSP LOGGING MANAGEMENT 
    '********************************************************************
    Private Sub KSPLogManagement(ByRef LogID As Integer)
        Dim F, res As Integer
        Dim Filepath As String
        Filepath = My.Application.Info.DirectoryPath & "\" & Loc_MyName & "_" & AdmLogs(LogID).FileName & "-" & CStr(AdmLogs(LogID).NowGeneration) & ".log"
        On Error GoTo DefaultHandler

        ' A file at exactly the limit is kept; rotation happens only once the length exceeds
        ' Filesize, so a file can grow by up to one line past it.
        If FileLen(Filepath) <= AdmLogs(LogID).Filesize Then
            Exit Sub
        End If
        AdmLogs(LogID).NowGeneration += 1
        ' Example: with LogGeneration=3, generation 3 advances to 4 and wraps back to 1.
        If AdmLogs(LogID).NowGeneration > AdmLogs(LogID).FileGeneration Then AdmLogs(LogID).NowGeneration = 1

        ' The new generation is saved to the INI so a restart resumes in the same file; the result
        ' is not checked.
        res = KSPWrite_ini_LogGene(Loc_LoggingININame, LogID)
        F = FreeFile()
        Filepath = My.Application.Info.DirectoryPath & "\" & Loc_MyName & "_" & AdmLogs(LogID).FileName & "-" & CStr(AdmLogs(LogID).NowGeneration) & ".log"
        ' Opening for Output creates or empties the next file, so an older generation is
        ' overwritten and later appends start from zero length.
        FileOpen(F, Filepath, OpenMode.Output)
        FileClose(F)

' Success also falls through to this label; any error, such as FileLen on a missing file, ends the
' method silently.
DefaultHandler:
    End Sub

    '********************************************************************
    '*	KSPUnitToNum(Unit : String) As Integer 
    '*
    '********************************************************************
    Private Function KSPUnitToNum(ByRef Unit As String) As Integer
        ' Unit strings of any other length, including empty, count as kilobytes.
        If Len(Unit) <> 1 Then
            KSPUnitToNum = 1024
            Exit Function
        End If
        ' Option Compare Text makes these tests case-insensitive, so "m" matches "M". Any other
        ' single character leaves the result at 0, which sets the size limit to 0, so every write
        ' rotates that log.
        If Unit = "B" Then
            KSPUnitToNum = 1
        ElseIf Unit = "K" Then
            KSPUnitToNum = 1024
        ElseIf Unit = "M" Then
            KSPUnitToNum = 1048576
        ElseIf Unit = "G" Then
            KSPUnitToNum = 1073741824
        End If
    End Function

    '********************************************************************
    '*	KSPWrite_ini_LogGene(FileName : String, log_no : Integer) 
    '*
    '*  INIへのLOG_GENを更新
    '********************************************************************
    Private Function KSPWrite_ini_LogGene(ByRef FileName As String, ByRef log_no As Integer) As Integer
        Dim Filepath As String
        Dim ret As Integer = 0
        Filepath = My.Application.Info.DirectoryPath & "\" & FileName

        On Error GoTo DefaultHandler

        ' NowGeneration is converted to text implicitly. The Win32 call returns nonzero on
        ' success, and an error that reaches the handler returns 0.
        ret = WritePrivateProfileString(AdmLogs(log_no).IDName, "NowGeneration", AdmLogs(log_no).NowGeneration, Filepath)

        Return ret
DefaultHandler:
    End Function

    ''' <summary>
    ''' Copies the value, or lpDefault when the key is absent, into lpReturnedString, up to nSize
    ''' characters.
    ''' </summary>
    Private Declare Auto Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileString" ( _
                                            ByVal lpApplicationName As String, _
                                            ByVal lpKeyName As String, _
                                            ByVal lpDefault As String, _
                                            ByVal lpReturnedString As StringBuilder, _
                                            ByVal nSize As UInteger, _
                                            ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' Returns nDefault when the key or file is missing.
    ''' </summary>
    Private Declare Auto Function GetPrivateProfileInt Lib "kernel32" Alias "GetPrivateProfileInt" ( _
                                        ByVal lpApplicationName As String, _
                                        ByVal lpKeyName As String, _
                                        ByVal nDefault As Integer, _
                                        ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' Creates the file, section or key if absent and replaces an existing value.
    ''' </summary>
    Private Declare Auto Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileString" ( _
                                        ByVal lpApplicationName As String, _
                                        ByVal lpKeyName As String, _
                                        ByVal lpString As String, _
                                        ByVal lpFileName As String) As Integer

End Module
