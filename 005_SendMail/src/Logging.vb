''' <summary>
''' Appends timestamped lines to several rotating log files in the executable's folder, driven by a
''' table loaded from an INI file. KSPLoggingInit, or KSPLoggingInit_WithMainName which first sets
''' the name prefix and INI name, clears the AdmLogs table and then reads the INI, first writing it
''' from the built-in sLogIni text when KSPBAS1.KSPFileIsExist reports nonzero. The writers append
''' to &lt;MyName&gt;_&lt;FileName&gt;-&lt;generation&gt;.log. KSPLogManagement then checks the file
''' size, advances the generation with wrap-around, saves it back to the INI and empties the next
''' file. A log's table index is the position of its LogN key in [LogIDName], and the GT_wLog values
''' rely on that.
''' </summary>
Module Logging
    Private Loc_LoggingININame As String = "" 'ファイル名：実行PATHで指定
    Private Loc_LogCounter As Integer = 1

    '-----------------------------------------------------------------------
    '「不要」に設定された場合は、書いても記録されません。
    'レベル指定：0が最高レベル
    '「必要」に設定された場合、記録されます。
    '-----------------------------------------------------------------------
    Public G_MyLOGLEVELLimit As Integer = 5
    ''' <summary>
    ''' KSPLogging passes this level; it equals the default limit of 5, so those messages are
    ''' written unless G_MyLOGLEVELLimit is set lower.
    ''' </summary>
    Public G_MyLOGLevelNow As Integer = 5
    Public G_MyLOGLevelAlways As Integer = 0

    'ログID
    Enum GT_wLog
        ''' <summary>
        ''' These values are AdmLogs indexes; each points at the intended file only when the INI
        ''' lists that log under the matching LogN key, e.g. ErrLog must be Log2.
        ''' </summary>
        Mainlog = 1
        ErrLog = 2
        ComLog = 3
        EventLog = 4
        DebugLog = 5
    End Enum

    Private Const C_MasterLogID As Integer = 1
    Private Const C_FatalLogID As Integer = 2

    Public Const GC_LogFiles_MAX As Integer = 40 'ログファイル(MAX)

    Private Structure T_AdmLogs '（Logging.iniから読み込みログテーブルを作成する
        Dim IDName As String 'Name：ログID名の項目
        Dim FileName As String 'ファイル名　FileName*
        Dim Filesize As Integer '１ファイル・サイズ(byte)
        Dim FileGeneration As Integer 'FileGeneration Integer(保持する世代数)
        Dim NowGeneration As Integer 'NowGeneration　Integer(現在記録中の世代番号i　1≦i≦保持する世代数)
    End Structure
    ''' <summary>
    ''' Indexes run from 0 to 40; KSPReadLoggingIni fills from 1, so slot 0 stays blank.
    ''' </summary>
    Private AdmLogs(GC_LogFiles_MAX) As T_AdmLogs 'ログ記録管理テーブル
    Private Loc_MyName As String = ""

    Private Const LoggingIniName_def As String = "Logging.ini" 'ファイル名：実行PATHで指定
    ''' <summary>
    ''' Default INI content. Its [LogIDName] order puts MainLog, ErrLog, CommLog, EventLog and
    ''' DebugLog at indexes 1 to 5, and unit M with LogSize 1 gives 1,048,576-byte files kept over
    ''' five generations.
    ''' </summary>
    Private sLogIni() As String = {"[LogFilesInfo]", _
                                   "LogFiles = 5", _
                                   "", _
                                   "[LogIDName]", _
                                   "Log1 = MainLog", _
                                   "Log2 = ErrLog", _
                                   "Log3 = CommLog", _
                                   "Log4 = EventLog", _
                                   "Log5 = DebugLog", _
                                   "", _
                                   "[MainLog]", _
                                   "FileName = MainLog", _
                                   "LogUnit = M", _
                                   "LogSize = 1", _
                                   "LogGeneration =5", _
                                   "NowGeneration =1", _
                                   "", _
                                   "[DebugLog]", _
                                   "FileName = DebugLog", _
                                   "LogUnit = M", _
                                   "LogSize = 1", _
                                   "LogGeneration = 5", _
                                   "NowGeneration =1", _
                                   "", _
                                   "[ErrLog]", _
                                   "FileName = ErrLog", _
                                   "LogUnit = M", _
                                   "LogSize = 1", _
                                   "LogGeneration = 5", _
                                   "NowGeneration =1", _
                                   "", _
                                   "[CommLog]", _
                                   "FileName = CommLog", _
                                   "LogUnit = M", _
                                   "LogSize = 1", _
                                   "LogGeneration = 5", _
                                   "NowGeneration =1", _
                                   "", _
                                   "[EventLog]", _
                                   "FileName = EventLog", _
                                   "LogUnit = M", _
                                   "LogSize = 1", _
                                   "LogGeneration = 5", _
                                   "NowGeneration =1"}

    '日付取得用Win32API関数の定義　 Dec. 15, 2006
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
    ''' <summary>
    ''' Shared buffer, overwritten by each KSPGet_SystemTimeForLOG call.
    ''' </summary>
    Private SystemTime As T_SystemTime
    Private Declare Sub GetSystemTime Lib "kernel32" (ByRef lpSystemTime As T_SystemTime)
    Private Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Int32)
    '---------------------------------------------------------------------------
    'INIファイル操作用Win32API関数の定義
    '---------------------------------------------------------------------------
    Private Declare Auto Function GetPrivateProfileString Lib "kernel32" (ByVal lpApplicationName As String, _
                                                                          ByVal lpKeyName As String, _
                                                                          ByVal lpDefault As String, _
                                                                          ByVal lpReturnedString As System.Text.StringBuilder, _
                                                                          ByVal nSize As UInt32, _
                                                                          ByVal lpFileName As String) As Int32

    Private Declare Auto Function GetPrivateProfileInt Lib "kernel32" (ByVal lpApplicationName As String, _
                                                                       ByVal lpKeyName As String, _
                                                                       ByVal nDefault As Int32, _
                                                                       ByVal lpFileName As String) As Int32
    Private Declare Auto Function WritePrivateProfileString Lib "kernel32" (ByVal lpApplicationName As String, _
                                                                            ByVal lpKeyName As String, _
                                                                            ByVal lpString As String, _
                                                                            ByVal lpFileName As String) As Int32
    '
    '機能：INIファイル初期設定(Winhostの管理用）
    '概要：
    'パラメータ：
    '戻り値：
    '編集履歴：2015/03/26 統一
    Public Sub KSPLoggingInit()
        'Logging テーブル初期化
        KSPLoggingInfoInicial()

        'Logging.iniから読み込み
        KSPReadLoggingIni()

    End Sub

    '
    '機能：INIファイル初期設定(Winhostの管理用）
    '概要：
    'パラメータ：
    '戻り値：
    '編集履歴：2015/03/26 統一
    Public Sub KSPLoggingInit_WithMainName(strMainName As String)
        ' Both names are set before KSPLoggingInit runs, because KSPLoggingInfoInicial substitutes
        ' Logging.ini only while the INI name is still blank; the same name also prefixes every
        ' log file path.
        Loc_MyName = strMainName

        Loc_LoggingININame = strMainName & "_Logging.ini"

        'Logging テーブル初期化
        KSPLoggingInit()
    End Sub
    '---------------------------------------------------------------------------
    '機能:制御ログを記録する(標準)              Dec. 14, 2006
    '     ID=1番,レベル‥今動作中のレベル
    '引数:
    '出力:
    '備考:
    '---------------------------------------------------------------------------
    Public Sub KSPLogging(ByVal MsgString As String)

        ' Always goes to index 1 at the current level.
        KSPWrite_Logging(G_MyLOGLevelNow, GT_wLog.Mainlog, MsgString)

    End Sub
    Private Sub DoPrepareLoggingIni(ByVal sLogIniFullPath As String)
        ' Append is False, so the file is written from scratch in Shift_JIS with the sLogIni
        ' lines; nothing is written when the check returns 0.
        If KSPBAS1.KSPFileIsExist(sLogIniFullPath) <> 0 Then
            Dim FAppend As Boolean = False
            Dim sw As New System.IO.StreamWriter(sLogIniFullPath, FAppend, System.Text.Encoding.GetEncoding("shift_jis"))

            Dim sOut As String
            For Each sOut In sLogIni
                sw.WriteLine(sOut)
            Next sOut
            sw.Close()
        End If
    End Sub
    '---------------------------------------------------------------------------
    '機能:ログ用INIファイルを初期設定する               Dec. 14, 2006
    '引数:
    '出力:
    '備考:
    '---------------------------------------------------------------------------
    Public Sub KSPLoggingInfoInicial()

        Dim LogID As Integer

        'ログ記録テーブル(Logging.iniのログ情報）を初期化
        For LogID = 0 To GC_LogFiles_MAX

            AdmLogs(LogID).IDName = ""
            AdmLogs(LogID).FileName = ""
            AdmLogs(LogID).Filesize = 0
            AdmLogs(LogID).FileGeneration = 0
            AdmLogs(LogID).NowGeneration = 0

        Next

        ' Keeps a name already set by KSPLoggingInit_WithMainName; calling only KSPLoggingInit
        ' gives Logging.ini.
        If Trim(Loc_LoggingININame) = "" Then
            Loc_LoggingININame = LoggingIniName_def
        End If

    End Sub
    '---------------------------------------------------------------------------
    '機能:ログ用INIファイルを読み込む              Dec. 14, 2006
    '引数:
    '出力:
    '備考:
    '---------------------------------------------------------------------------
    Public Sub KSPReadLoggingIni()


        Dim lFilesize As Integer
        Dim LogFiles As Integer '記録用ログ数
        Dim sBuf As New System.Text.StringBuilder(256)
        Dim IniFileFullPath As String

        ' The INI and the log files are both placed in the executable's folder, not the working
        ' directory.
        IniFileFullPath = My.Application.Info.DirectoryPath & "\" & Loc_LoggingININame
        DoPrepareLoggingIni(IniFileFullPath)

        '記録用ログ数を得る（[LogFilesInfo]の'LogFiles'項目）
        LogFiles = GetPrivateProfileInt("LogFilesInfo", "LogFiles", 0, IniFileFullPath)

        For index As Integer = 1 To LogFiles
            GetPrivateProfileString("LogIDName", "Log" & index, "", sBuf, sBuf.Capacity, IniFileFullPath)
            ' The value of LogN names the INI section that holds this log's settings; an empty
            ' value leaves the slot blank and so disables index N.
            AdmLogs(index).IDName = sBuf.ToString
            If AdmLogs(index).IDName <> "" Then
                GetPrivateProfileString(AdmLogs(index).IDName, "FileName", "", sBuf, sBuf.Capacity, IniFileFullPath)
                AdmLogs(index).FileName = sBuf.ToString
                GetPrivateProfileString(AdmLogs(index).IDName, "LogUnit", "K", sBuf, sBuf.Capacity, IniFileFullPath)
                lFilesize = KSPUnitToNum(sBuf.ToString)
                ' Unit defaults to K and LogSize to 1. A size past Integer.MaxValue is capped there.
                AdmLogs(index).Filesize = CInt(Math.Min(CLng(lFilesize) * GetPrivateProfileInt(AdmLogs(index).IDName, "LogSize", 1, IniFileFullPath), Integer.MaxValue))
                AdmLogs(index).FileGeneration = GetPrivateProfileInt(AdmLogs(index).IDName, "LogGeneration", 1, IniFileFullPath)
                AdmLogs(index).NowGeneration = GetPrivateProfileInt(AdmLogs(index).IDName, "NowGeneration", 1, IniFileFullPath)
                ' A stored generation outside 1 to LogGeneration restarts at 1; e.g. LogGeneration
                ' 5 with NowGeneration 7 becomes 1.
                If (AdmLogs(index).FileGeneration < AdmLogs(index).NowGeneration) Or (AdmLogs(index).NowGeneration < 1) Then
                    AdmLogs(index).NowGeneration = 1
                End If
            End If
        Next index

    End Sub
    '---------------------------------------------------------------------------
    '機能:制御ログを記録する(標準)              Dec. 14, 2006
    '     ID=1番,レベル‥今動作中のレベルに同じ
    '引数:
    'ByVal intLogLevel As Integer   =　制御ログのログレベル
    'ByVal MsgString As String		=　制御ログ
    '出力:
    '備考:
    '---------------------------------------------------------------------------
    Public Sub KSPWrite_Master_Log(ByVal intLogLevel As Integer, ByVal MsgString As String)

        KSPWrite_Logging(intLogLevel, GT_wLog.Mainlog, MsgString)

    End Sub
    '---------------------------------------------------------------------------
    '機能:指定されたログへメッセージを記録する(標準)              Dec. 14, 2006
    '　　　指定されたログに制御ログを記録する(標準)
    '     -idで指定されたログIDへ、メッセージ(-msg)を記録する
    '     Logging.iniに記載されたログIDのみ有効
    '引数:
    'ByVal intLogLevel As Integer   =　制御ログのログレベル
    'ByVal Index As Integer	        =　制御ログのログテーブルのIndex
    'ByVal MsgString As String		=　制御ログ
    '出力:
    '備考:
    '---------------------------------------------------------------------------
    Public Sub KSPWrite_Logging(ByVal intLogLevel As Integer, ByVal Index As Integer, ByVal MsgString As String)

        Dim FileNum As Integer
        Dim strPath As String
        Dim OutString As String

        ' Lower numbers are more important; with the limit at 5, level 6 is dropped while levels 0
        ' to 5 are written.
        If intLogLevel > G_MyLOGLEVELLimit Then
            '指定されたレベルより、指定メッセージのレベルが小さい場合、
            '記録しない
            Exit Sub
        End If

        ' A blank FileName means this index was not loaded from the INI, which also covers calls
        ' made before KSPReadLoggingIni.
        If AdmLogs(Index).FileName = "" Then
            Exit Sub
        End If

        '出力ファイルPATH生成
        strPath = My.Application.Info.DirectoryPath & "\" & Loc_MyName & "_" & AdmLogs(Index).FileName & "-" & CStr(AdmLogs(Index).NowGeneration) & ".log"

        '例外条件のハンドリング
        On Error GoTo EndFunc

        'FILE操作
        FileNum = FreeFile()
        FileOpen(FileNum, strPath, OpenMode.Append)

        ' The line holds the date, the time, the milliseconds as (nnn) with no space before them,
        ' and then the message.
        OutString = CStr(Today) & " " & CStr(TimeOfDay) & KSPGet_SystemTimeForLOG() & " " & MsgString
        PrintLine(FileNum, OutString)
        FileClose(FileNum)

        ' Rotation is checked after the append, so a file can pass Filesize by up to the length of
        ' its last line.
        KSPLogManagement(Index)

EndFunc:
        ' This point is also reached on success, where Err.Number is 0 and the file is already
        ' closed. After an error the handler is cleared, and Resume Next lets the close run even
        ' if it fails too.
        If Err.Number <> 0 And FileNum <> 0 Then
            On Error GoTo -1
            On Error Resume Next
            FileClose(FileNum)
        End If
    End Sub
    '---------------------------------------------------------------------------
    '機能:エラーログを記録する                  Dec. 14, 2006
    '　　　指定されたログに制御ログを記録する(標準)
    '     Logging.iniに記載されたログIDのみ有効
    '引数:
    'ByVal strFnctionName As String 　=　ファンクション名
    'ByVal errNumber As Integer		=　errNumber
    'ByVal SockState As Integer		=　SockState
    'ByVal Index As String			=　Index
    '出力:
    '備考:
    '---------------------------------------------------------------------------
    Public Sub KSPWrite_Err_Log(ByRef strFnctionName As String, ByRef errNumber As Integer, ByRef SockState As Integer, Optional ByRef Index As String = "")

        Dim FileNum As Integer
        Dim strPath As String
        Dim OutString As String

        strPath = My.Application.Info.DirectoryPath & "\" & Loc_MyName & "_" & AdmLogs(GT_wLog.ErrLog).FileName & "-" & CStr(AdmLogs(GT_wLog.ErrLog).NowGeneration) & ".log"

        '例外条件のハンドリング
        On Error GoTo EndFunc

        ' This writes whatever G_MyLOGLEVELLimit is set to and always uses table index 2; the file
        ' is created first when KSPBAS1.KSPFileIsExist returns False.
        If KSPBAS1.KSPFileIsExist(strPath) = False Then
            KSPBAS1.KSPFileCreate(strPath)
        End If

        'FILE操作
        FileNum = FreeFile()
        FileOpen(FileNum, strPath, OpenMode.Append)
        ' Example: function Send, errNumber 5, SockState 0 and Index 3 give a line ending
        ' ;Send;ErrNumber=5;;SockState=0;3.
        OutString = CStr(Today) & " " & CStr(TimeOfDay) & " " & KSPGet_SystemTimeForLOG() & ";" & strFnctionName & ";ErrNumber=" & CStr(errNumber) & ";;SockState=" & CStr(SockState) & ";" & Index

        If Index <> "" Then
            PrintLine(FileNum, OutString)
        Else
            ' With no Index, the trailing semicolon is cut, so the line ends ;SockState=0.
            PrintLine(FileNum, Left(OutString, Len(OutString) - 1))
        End If
        FileClose(FileNum)

        ' 2 is GT_wLog.ErrLog, the same slot the path above was built from.
        KSPLogManagement(2)

EndFunc:
        If Err.Number <> 0 And FileNum <> 0 Then
            On Error GoTo -1
            On Error Resume Next
            FileClose(FileNum)
        End If
    End Sub
    '
    '機能：ログファイル容量を超える場合、ログテーブル・ファイルを管理する
    '概要：
    'パラメータ：
    '戻り値：
    '編集履歴：2015/03/26 統一
    Private Sub KSPLogManagement(ByRef LogID As Integer)
        Dim strPath As String

        On Error GoTo EndFunc

        strPath = My.Application.Info.DirectoryPath & "\" & Loc_MyName & "_" & AdmLogs(LogID).FileName & "-" & CStr(AdmLogs(LogID).NowGeneration) & ".log"

        ' A file at or under the limit needs no rotation; a missing file or any other error jumps
        ' to EndFunc and the sub returns without a message.
        If FileLen(strPath) <= AdmLogs(LogID).Filesize Then
            Exit Sub
        End If

        ' Example with LogGeneration 5: generation 3 moves to 4, while generation 5 moves to 6 and
        ' wraps to 1 below.
        AdmLogs(LogID).NowGeneration = AdmLogs(LogID).NowGeneration + 1

        '今世代≧世代数の場合、
        If AdmLogs(LogID).NowGeneration > AdmLogs(LogID).FileGeneration Then
            '   今世代 ＝ 1
            AdmLogs(LogID).NowGeneration = 1
        End If
        '  Logging.iniの対応する項目を更新する

        KSPWrite_ini_LogGene(Loc_LoggingININame, LogID)

        'ファイルメイクアップ
        Dim File_handler As Integer
        ' The new generation is saved before its file is touched. Opening in Output mode truncates
        ' that generation's earlier contents, so rotation overwrites its oldest lines.
        File_handler = FreeFile()
        strPath = My.Application.Info.DirectoryPath & "\" & Loc_MyName & "_" & AdmLogs(LogID).FileName & "-" & CStr(AdmLogs(LogID).NowGeneration) & ".log"
        FileOpen(File_handler, strPath, OpenMode.Output)
        FileClose(File_handler)

EndFunc:
    End Sub
    '
    '機能：Logging.iniの対応する項目を更新する
    '概要：
    'パラメータ：
    '戻り値：
    '編集履歴：2015/03/26 統一
    Private Function KSPWrite_ini_LogGene(ByRef FileName As String, ByRef log_no As Integer) As Integer

        Dim Ret As Integer
        Dim strPath As String

        Ret = 0

        strPath = My.Application.Info.DirectoryPath & "\" & FileName

        '例外条件のハンドリング
        On Error GoTo EndFunc

        ' Saving NowGeneration under the log's own section lets KSPReadLoggingIni resume the same
        ' file after a restart. The result is the API's return value, or 0 when an error skips the
        ' assignment.
        Ret = WritePrivateProfileString(AdmLogs(log_no).IDName, "NowGeneration", CStr(AdmLogs(log_no).NowGeneration), strPath)

        KSPWrite_ini_LogGene = Ret

EndFunc:

    End Function
    '---------------------------------------------------------------------------
    '機能:ログサイズの単位を読み換える           Dec. 14, 2006
    '引数:ByRef Unit As String
    '出力:
    'Integer
    '備考:
    '---------------------------------------------------------------------------
    Private Function KSPUnitToNum(ByRef Unit As String) As Integer
        ' Matching is case-sensitive on a single letter. Any other length gives 1024, and a single
        ' letter other than B, K, M or G returns 0; that makes Filesize 0, so every later write
        ' rotates.
        If Len(Unit) <> 1 Then
            KSPUnitToNum = 1024
        Else
            Select Case Unit
                Case "B"
                    KSPUnitToNum = 1
                Case "K"
                    ' K, M and G give 1,024, 1,048,576 and 1,073,741,824 bytes.
                    KSPUnitToNum = (2 ^ (10 * 1))
                Case "M"
                    KSPUnitToNum = (2 ^ (10 * 2))
                Case "G"
                    KSPUnitToNum = (2 ^ (10 * 3))
            End Select
        End If
    End Function
    '---------------------------------------------------------------------------
    '機能:ログ・ファイル記録のFUNCTIONNAMEを整える       Dec. 14, 2006
    '引数:
    '出力:
    'String 　ログ名：ログウィンドウに表示 (2006/12/15)
    '備考:
    '---------------------------------------------------------------------------
    Public Function KSPGet_SystemTimeForLOG() As String
        Dim STime As String
        'Win32API関数でシステム時刻を取得
        GetSystemTime(SystemTime)

        ' Only the millisecond field is used, padded to three digits, so 7 becomes (007); the date
        ' and time come from Today and TimeOfDay.
        STime = "(" & SystemTime.wMilliseconds.ToString("000") & ")"

        KSPGet_SystemTimeForLOG = STime
    End Function
    '
    '機能：環境ファイルに現在のイベント・ログファイルを読み込む
    '概要：
    'パラメータ：
    '戻り値：
    '編集履歴：2015/03/27 統一
    Public Function DoGetEventLogFName() As String
        Dim sStat As String
        Dim LogID As Integer

        sStat = ""

        LogID = GT_wLog.EventLog
        ' Returns an empty string when slot 4 has no FileName, such as before the INI is read or
        ' when fewer than four logs are listed.
        If AdmLogs(LogID).FileName = "" Then
            DoGetEventLogFName = sStat
            Exit Function
        End If

        ' This path has the same Loc_MyName & "_" prefix as the one KSPWrite_Logging builds.
        sStat = My.Application.Info.DirectoryPath & "\" & Loc_MyName & "_" & AdmLogs(LogID).FileName & "-" & CStr(AdmLogs(LogID).NowGeneration) & ".log"

        DoGetEventLogFName = sStat
    End Function

End Module
