' Shared helper routines for a mail-sending program: clock and calendar values, resolving and
' splitting Windows paths, file and directory operations, comma- and space-separated field
' parsing, INI access through kernel32, WinForms window placement and waits that keep messages
' flowing. Most file helpers catch exceptions and return an Integer, 0 on success and a negative
' code on failure. KSPFileCopy shows the usual chain: it checks the source with KSPFileIsExist,
' then calls KSPDoMakeCascadeDir2MakeFile, which calls KSPDoSplitDir to fill the module-level
' G_KSPSTRWRK array and then builds each parent directory from it. Because that array and its
' count are shared, each split overwrites the previous one, and callers must read the parts before
' splitting again.
Imports System.Runtime.InteropServices
Imports System.Text

Module KSPBAS1
    ''' <summary>
    ''' Maximum number of path parts KSPDoSplitDir stores; reaching it stops the split with code -1.
    ''' </summary>
    Public Const GC_KSPSTRWRK_MAXCNT As Integer = 20
    ''' <summary>
    ''' Declared with upper bound GC_KSPSTRWRK_MAXCNT, so it holds indexes 0 to 20; KSPDoSplitDir
    ''' fills only 1 to G_KSPSTRWRK_Cnt and leaves index 0 alone. Parts are stored right to left:
    ''' the file name or last folder at 1 and the drive at the highest index.
    ''' </summary>
    Public G_KSPSTRWRK() As String = New System.String(GC_KSPSTRWRK_MAXCNT) {}
    ''' <summary>
    ''' Number of valid entries in G_KSPSTRWRK from the latest KSPDoSplitDir call; each call resets
    ''' it to 0 first.
    ''' </summary>
    Public G_KSPSTRWRK_Cnt As Integer = 0

    ''' <summary>
    ''' KSPMakeFullpath_Check1 returns these two keywords unchanged (the match ignores case) and
    ''' does not turn them into paths.
    ''' </summary>
    Public Const KSDC_SHUTDOWN As String = "SHUTDOWN"
    Public Const KSDC_REBOOT As String = "REBOOT"

    ''' <summary>
    ''' CharSet.Auto selects the Unicode entry point on Windows NT systems. The caller supplies the
    ''' StringBuilder as the output buffer and its capacity as nSize.
    ''' </summary>
    <DllImport("kernel32", EntryPoint:="GetPrivateProfileString", CharSet:=CharSet.Auto, SetLastError:=True)>
    Private Function GetPrivateProfileString(<MarshalAs(UnmanagedType.LPTStr)> ByVal lpApplicationName As String,
                                             <MarshalAs(UnmanagedType.LPTStr)> ByVal lpKeyName As String,
                                             <MarshalAs(UnmanagedType.LPTStr)> ByVal lpDefault As String,
                                             <MarshalAs(UnmanagedType.LPTStr)> ByVal lpReturnedString As StringBuilder,
                                             ByVal nSize As UInteger,
                                             <MarshalAs(UnmanagedType.LPTStr)> ByVal lpFileName As String) As Integer
    End Function

    ''' <summary>
    ''' Returns the integer value of a key, or nDefault when the key is missing.
    ''' </summary>
    <DllImport("kernel32", EntryPoint:="GetPrivateProfileInt", CharSet:=CharSet.Auto, SetLastError:=True)>
    Private Function GetPrivateProfileInt(<MarshalAs(UnmanagedType.LPTStr)> ByVal lpApplicationName As String,
                                          <MarshalAs(UnmanagedType.LPTStr)> ByVal lpKeyName As String,
                                          ByVal nDefault As Integer,
                                          <MarshalAs(UnmanagedType.LPTStr)> ByVal lpFileName As String) As Integer
    End Function

    ''' <summary>
    ''' A nonzero return means the write succeeded; the wrappers below ignore it.
    ''' </summary>
    <DllImport("kernel32", EntryPoint:="WritePrivateProfileString", CharSet:=CharSet.Auto, SetLastError:=True)>
    Private Function WritePrivateProfileString(<MarshalAs(UnmanagedType.LPTStr)> ByVal lpApplicationName As String,
                                               <MarshalAs(UnmanagedType.LPTStr)> ByVal lpKeyName As String,
                                               <MarshalAs(UnmanagedType.LPTStr)> ByVal lpString As String,
                                               <MarshalAs(UnmanagedType.LPTStr)> ByVal lpFileName As String) As Integer
    End Function

    ''' <summary>
    ''' Writes, for each interface whose status is Up (loopback included), its name, description,
    ''' every unicast address, every gateway address and the MAC address to the console.
    ''' PhysicalAddress.ToString prints the MAC as hex digits with no separators.
    ''' </summary>
    Public Sub KSPNetworkINF()
        Dim n() As System.Net.NetworkInformation.NetworkInterface
        n = System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()

        Dim f As Integer
        For f = 0 To n.Length - 1
            ' Interfaces that are down, testing or in any other state are skipped entirely.
            If n(f).OperationalStatus = System.Net.NetworkInformation.OperationalStatus.Up Then
                Console.WriteLine(n(f).Name)
                Console.WriteLine(n(f).Description)

                Dim types As System.Net.NetworkInformation.IPInterfaceProperties = n(f).GetIPProperties()

                'IPv4,IPv6アドレスの取得
                Dim ipInfo As System.Net.NetworkInformation.UnicastIPAddressInformationCollection = types.UnicastAddresses
                For Each info As System.Net.NetworkInformation.UnicastIPAddressInformation In ipInfo
                    Console.WriteLine(info.Address.ToString())
                Next

                'デフォルトゲートウェイの取得
                Dim gwAddrInfo As System.Net.NetworkInformation.GatewayIPAddressInformationCollection = types.GatewayAddresses
                For Each gwi As System.Net.NetworkInformation.GatewayIPAddressInformation In gwAddrInfo
                    Console.WriteLine(gwi.Address.ToString())
                Next

                '物理アドレス取得
                Console.WriteLine(n(f).GetPhysicalAddress().ToString())
            End If
        Next f
    End Sub

    ''' <summary>
    ''' DNS host name of the local machine; it can differ in case or length from
    ''' KSPGetCurrentMyMachineName, which returns the NetBIOS name.
    ''' </summary>
    Public Function DoRetSystemHostName() As String
        Return System.Net.Dns.GetHostName()
    End Function

    ''' <summary>
    ''' Full path of the running executable, file name included, unlike KSPMyAppDir which returns
    ''' only the folder.
    ''' </summary>
    Public Function KSPGetCurrentMyApp() As String
        Return System.Windows.Forms.Application.ExecutablePath
    End Function

    Public Function KSPGetCurrentMyMachineName() As String
        Return System.Environment.MachineName
    End Function
    Public Function KSPGetCurrentDir() As String
        Return System.IO.Directory.GetCurrentDirectory()
    End Function

    ''' <summary>
    ''' Changes the process-wide working directory, which every relative path resolved later depends
    ''' on, such as the GetFullPath call in KSPFileIsExist.
    ''' </summary>
    Public Sub KSPSetCurrentDirToMyAppDir()
        KSpSetCurrentDir(KSPMyAppDir())
    End Sub
    ''' <summary>
    ''' Both statements set the same process working directory; an invalid or missing folder makes
    ''' either one throw, and this routine does not catch it.
    ''' </summary>
    Public Sub KSpSetCurrentDir(ByVal sDir As String)
        System.Environment.CurrentDirectory = sDir
        System.IO.Directory.SetCurrentDirectory(sDir)
    End Sub

    ''' <summary>
    ''' Folder of the application; KSPMakeFullpath_Check1 appends a backslash to it before using it
    ''' as a prefix.
    ''' </summary>
    Public Function KSPMyAppDir() As String
        Dim strRet As String = My.Application.Info.DirectoryPath

        Return strRet
    End Function

    ''' <summary>
    ''' Yesterday as an eight-digit yyyyMMdd string, computed from local time so a month or year
    ''' boundary rolls back correctly.
    ''' </summary>
    Public Function KSPLastDay() As String
        Dim dtNow As DateTime = DateTime.Now
        Return dtNow.AddDays(-1).ToString("yyyyMMdd")
    End Function

    ''' <summary>
    ''' Today.ToString follows the current culture, so the format, and whether a midnight time is
    ''' shown, depends on the machine's regional settings.
    ''' </summary>
    Public Function KSPToday() As String
        Dim strRet As String = Today.ToString
        Return strRet
    End Function

    ''' <summary>
    ''' Eight-digit yyyyMMdd string, zero-padded, the same layout as KSPLastDay but for today.
    ''' </summary>
    Public Function KSPToday2() As String
        Dim strRet As String = Format(Today.Year, "0000") & Format(Today.Month, "00") & Format(Today.Day, "00")
        Return strRet
    End Function

    ''' <summary>
    ''' Packs the date as an Integer: year times 10000 plus month times 100 plus day, so month 3 and
    ''' day 7 add 307 after the year. Values sort and compare in date order.
    ''' </summary>
    Public Function KSPToday2YYYYMMDD() As Integer
        Dim strRet As Integer = Today.Year * 10000 + Today.Month * 100 + Today.Day
        Return strRet
    End Function

    ''' <summary>
    ''' Year times 100 plus month, for example month 11 adds 11 to the year times 100; no day part.
    ''' </summary>
    Public Function KSPToday2YYYYMM() As Integer
        Dim strRet As Integer = Today.Year * 100 + Today.Month
        Return strRet
    End Function

    ''' <summary>
    ''' In a .NET custom format the slash is the current culture's date separator, so on some
    ''' cultures the output uses a different separator than '/'.
    ''' </summary>
    Public Function KSPToday3() As String
        Dim strRet As String = System.DateTime.Now.ToString("yyyy/MM/dd")
        Return strRet
    End Function

    ''' <summary>
    ''' Six-digit HHmmss string built from the current time of day.
    ''' </summary>
    Public Function KSPTime() As String
        Dim strRet As String = Format(TimeOfDay.Hour, "00") & Format(TimeOfDay.Minute, "00") & Format(TimeOfDay.Second, "00")
        Return strRet
    End Function

    Public Function KSPTime2() As String
        ' The colons are the culture's time separator in a .NET custom format string.
        Dim strRet As String = System.DateTime.Now.ToString("HH:mm:ss")
        Return strRet
    End Function


    ''' <summary>
    ''' Fourteen-digit timestamp yyyyMMddHHmmss with no separators, usable in file names.
    ''' </summary>
    Public Function KSPTime3() As String
        Dim strRet As String = System.DateTime.Now.ToString("yyyyMMddHHmmss")
        Return strRet
    End Function


    ''' <summary>
    ''' DateTime.DaysInMonth throws ArgumentOutOfRangeException for a month outside 1 to 12;
    ''' KSPRetNumberOfDate returns 0 instead.
    ''' </summary>
    Public Function KSPDaysInMonth(intYYYY As Integer, intMM As Integer) As Integer
        Return DateTime.DaysInMonth(intYYYY, intMM)
    End Function

    ''' <summary>
    ''' Resolves a name without adding the application folder to a bare relative name (flag 0), so
    ''' input can be checked as typed.
    ''' </summary>
    Public Function KSPMakeFullpath_ForCheckInput(ByVal sFileName As String) As String
        Dim intFlag As Integer
        intFlag = 0
        Return KSPMakeFullpath_Check1(sFileName, intFlag)
    End Function
    ''' <summary>
    ''' Resolves a name, putting the application folder in front of a bare relative name (flag 1).
    ''' </summary>
    Public Function KSPMakeFullpath(ByVal sFileName As String) As String
        Dim intFlag As Integer
        intFlag = 1
        Return KSPMakeFullpath_Check1(sFileName, intFlag)
    End Function
    Public Function KSPMakeFullpath_Check1(ByVal sFileName As String, ByVal intFlag As Integer) As String
        Dim strRet As String
        Dim strWrk As String
        Dim sMyAppDir As String

        Try
            If sFileName Is Nothing Then
                strRet = ""
                Return strRet
            End If
            If sFileName.Length > "https://".Length Then
                If sFileName.Substring(0, "http://".Length) = "http://" Then
                    strRet = sFileName
                    Return strRet
                End If
                If sFileName.Substring(0, "https://".Length) = "https://" Then
                    strRet = sFileName
                    Return strRet
                End If
            End If
        Catch ex As Exception
            strRet = ""
            Return strRet
        End Try

        ' ToUpper makes "shutdown" and "Reboot" match as well.
        If sFileName.ToUpper = KSDC_SHUTDOWN Then
            strRet = sFileName
            Return strRet
        End If
        If sFileName.ToUpper = KSDC_REBOOT Then
            strRet = sFileName
            Return strRet
        End If

        ' Example: application folder D:\App and input D:\App\log\a.txt give log\a.txt. This
        ' happens before the flag is checked, so KSPMakeFullpath also returns the shortened
        ' relative form for such input.
        sMyAppDir = KSPMyAppDir() & "\"
        If sFileName.Length > sMyAppDir.Length Then
            If sFileName.Substring(0, sMyAppDir.Length) = sMyAppDir Then
                strWrk = sFileName.Substring(sMyAppDir.Length, sFileName.Length - sMyAppDir.Length)
                strRet = strWrk
                Return strRet
            End If
        End If

        ' Checking that the length is over one allows Substring(1, 1) to read the second character
        ' where a drive colon would be.
        If sFileName.Length > 1 Then
            strWrk = ""
            ' Examples: C:x, .\x and \x are all returned as they are, whatever the flag.
            If sFileName.Substring(1, 1) = ":" Or
               sFileName.Substring(0, 1) = "." Or
               sFileName.Substring(0, 1) = "\" Then
                strWrk = sFileName
            Else
                ' With flag 1 and the folder D:\App, the name mail.ini becomes D:\App\mail.ini.
                If intFlag = 0 Then
                    strWrk = sFileName
                Else
                    strWrk = sMyAppDir & sFileName
                End If
            End If
            strRet = strWrk
        Else
            ' A one-character or empty name does not resolve to anything.
            strRet = ""
        End If
        Return strRet
    End Function

    ''' <summary>
    ''' Scans from the right for the last backslash and returns what follows it: C:\dir\f.txt gives
    ''' f.txt. A path ending in a backslash, a name with no backslash, and any string shorter than
    ''' three characters all return an empty string.
    ''' </summary>
    Public Function KSPRetFileNameOnly(ByVal sFullPath As String) As String
        Dim strRet As String
        Dim strWrk As String
        Dim intLen As Integer
        Dim n As Integer     'For

        intLen = sFullPath.Length

        ' A Nothing argument throws at the Length call above; there is no Try here.
        If intLen < 3 Then
            strRet = ""
            Return strRet
        End If

        ' Mid is 1-based, so n runs from the last character down to the first.
        For n = intLen To 1 Step -1
            strWrk = Mid(sFullPath, n, 1)
            If strWrk = "\" Then
                If n = intLen Then
                    strRet = ""
                    Return strRet
                Else
                    strRet = Mid(sFullPath, n + 1, intLen - n)
                    Return strRet
                End If
            End If
        Next n

        strRet = ""
        Return strRet
    End Function

    ''' <summary>
    ''' Splits a path at backslashes from the right into G_KSPSTRWRK(1..Cnt) and returns 0 when the
    ''' leftmost part is a drive such as "C:". Tracing C:\a\b.txt gives 1 = b.txt, 2 = a, 3 = C:
    ''' with a count of 3. The result is -1 when the 20-part limit ends the loop first, and -2 when
    ''' the leftmost part is not a drive letter and colon, as with the relative path a\b, whose
    ''' leftmost part is a.
    ''' </summary>
    Public Function KSPDoSplitDir(ByVal sDir As String) As Integer
        Dim intRet As Integer
        Dim intRetCode As Integer
        Dim intP As Integer
        Dim strWrk As String
        Dim strDir As String

        intRetCode = 0
        ' Resets the shared count so that stale parts from an earlier call are never counted.
        G_KSPSTRWRK_Cnt = 0

        strDir = sDir

        ' Stays -1 unless the loop reaches the backslash-free left end and sets it to 0.
        intRetCode = -1
        Do
            ' Stops before storing a 21st part, which would be past the array's upper bound.
            If G_KSPSTRWRK_Cnt < GC_KSPSTRWRK_MAXCNT Then
            Else
                Exit Do
            End If

            'Find :
            intP = InStrRev(strDir, "\")
            ' A trailing backslash is removed and the loop runs again, so C:\a\ splits the same
            ' way as C:\a.
            If intP > 0 Then
                If intP = strDir.Length Then
                    If strDir.Length = 1 Then
                        'ROOT
                        strDir = ""
                    Else
                        strDir = Mid(strDir, 1, strDir.Length - 1)
                    End If
                Else
                    ' Saves the text after the last backslash and keeps everything before it for
                    ' the next pass.
                    G_KSPSTRWRK_Cnt = G_KSPSTRWRK_Cnt + 1
                    G_KSPSTRWRK(G_KSPSTRWRK_Cnt) = Mid(strDir, intP + 1, strDir.Length - intP)
                    If intP > 1 Then
                        strDir = Mid(strDir, 1, intP - 1)
                    Else
                        strDir = ""
                    End If
                End If
            Else
                ' With no backslash left, the remainder is either a drive like "C:", a drive
                ' followed by a name like "C:x", or a plain name.
                intP = InStrRev(strDir, ":")
                If intP > 0 Then
                    ' "C:" is stored as a single part.
                    If intP = strDir.Length Then
                        G_KSPSTRWRK_Cnt = G_KSPSTRWRK_Cnt + 1
                        G_KSPSTRWRK(G_KSPSTRWRK_Cnt) = strDir
                    Else
                        'ROOT
                        G_KSPSTRWRK_Cnt = G_KSPSTRWRK_Cnt + 1
                        G_KSPSTRWRK(G_KSPSTRWRK_Cnt) = Mid(strDir, intP + 1, strDir.Length - intP)
                        ' For C:x the parts stored are x and then C:, where the second store is
                        ' guarded by the count limit.
                        If intP > 1 Then
                            'ROOT以外
                            If G_KSPSTRWRK_Cnt < GC_KSPSTRWRK_MAXCNT Then
                                G_KSPSTRWRK_Cnt = G_KSPSTRWRK_Cnt + 1
                                If Mid(strDir, intP, 1) = ":" Then
                                    G_KSPSTRWRK(G_KSPSTRWRK_Cnt) = Mid(strDir, 1, intP)
                                Else
                                    G_KSPSTRWRK(G_KSPSTRWRK_Cnt) = Mid(strDir, 1, intP - 1)
                                End If
                            End If
                        Else
                        End If
                    End If
                Else
                    ' A remainder with no colon, such as the a in a\b, is stored as it is and
                    ' later fails the drive check.
                    G_KSPSTRWRK_Cnt = G_KSPSTRWRK_Cnt + 1
                    G_KSPSTRWRK(G_KSPSTRWRK_Cnt) = strDir
                    strDir = ""
                End If
                intRetCode = 0
                Exit Do
            End If
        Loop


        ' The highest-index part must be at least two characters long with a colon as its second
        ' character; anything else becomes -2, even after a -1 from the loop.
        If G_KSPSTRWRK_Cnt > 0 Then
            If G_KSPSTRWRK(G_KSPSTRWRK_Cnt).Length < 2 Then
                intRetCode = -2
            Else
                If Mid(G_KSPSTRWRK(G_KSPSTRWRK_Cnt), 2, 1) <> ":" Then
                    intRetCode = -2
                End If
            End If
        End If

        '通常=0、エラー=0以外
        intRet = intRetCode
        Return intRet
    End Function

    ''' <summary>
    ''' Creates each folder on the way to a file, left to right, from the parts KSPDoSplitDir
    ''' stores. Errors from the split (-1, -2) are returned unchanged, and a CreateDirectory failure
    ''' gives -3.
    ''' </summary>
    Public Function KSPDoMakeCascadeDir2MakeFile(ByVal sFileFullPath As String) As Integer
        Dim intRet As Integer
        Dim intRetCode As Integer
        Dim i As Integer
        Dim intC As Integer
        Dim sDir As String

        intRetCode = 0
        intRetCode = KSPDoSplitDir(sFileFullPath)
        ' With a count of 2 or less (drive plus file, as in C:\f.txt) there is no folder to
        ' create, and 0 is returned.
        If intRetCode = 0 And G_KSPSTRWRK_Cnt > 2 Then
            sDir = ""
            ' Starts just below the drive part, since index Cnt holds the drive and index 1 holds
            ' the file name, which the loop never reaches because it stops at 2.
            intC = G_KSPSTRWRK_Cnt - 1
            ' Example C:\x\y\f.txt has parts f.txt, y, x, C: (count 4), so i goes 3 then 2 and
            ' builds C:\x and then C:\x\y.
            For i = intC To 2 Step -1
                If i = G_KSPSTRWRK_Cnt Then
                    '指定したファイル名部分はスルー
                Else
                    ' The first pass joins the drive with the top folder; each later pass appends
                    ' one more folder, so sDir grows one level at a time.
                    If i = intC Then
                        sDir = sDir & G_KSPSTRWRK(i + 1) & "\" & G_KSPSTRWRK(i)
                    Else
                        sDir = sDir & "\" & G_KSPSTRWRK(i)
                    End If
                    If System.IO.Directory.Exists("") = False Then
                        Try
                            ' CreateDirectory does nothing for a folder that already exists, so
                            ' repeated calls are harmless; only a real failure reaches the Catch.
                            System.IO.Directory.CreateDirectory(sDir)
                        Catch ex As Exception
                            intRetCode = -3
                            Exit For
                        End Try
                    End If
                End If
            Next i
        End If

        intRet = intRetCode
        Return intRet
    End Function

    ''' <summary>
    ''' Creates the file's whole folder chain in one CreateDirectory call on the path part from
    ''' KSPDoSplitFileName. It accepts relative paths, unlike the drive-only
    ''' KSPDoMakeCascadeDir2MakeFile.
    ''' </summary>
    Public Function KSPDoMakeCascadeDir2MakeFile2(ByVal sFileFullPath As String) As Integer
        Dim intRet As Integer
        Dim sPath As String
        Dim sFile As String
        Dim sExt As String
        Dim intRetCode As Integer

        Dim i As Integer
        Dim intC As Integer
        Dim sDir As String

        sPath = ""
        sFile = ""
        sExt = ""
        intRetCode = 0
        ' Only sPath is used; the file name and extension outputs are discarded.
        KSPDoSplitFileName(sFileFullPath, sPath, sFile, sExt)

        Try
            ' The full path lets Mono map "\" separators (MONO_IOMAP) in a relative path too.
            System.IO.Directory.CreateDirectory(System.IO.Path.GetFullPath(sPath))
        Catch ex As Exception
            ' A bare file name leaves sPath empty, and GetFullPath throws on an empty string, so
            ' such input returns -3.
            intRetCode = -3
        End Try

        intRet = intRetCode
        Return intRet
    End Function

    ''' <summary>
    ''' Splits a path into folder, base name and extension, none of which keeps its separator.
    ''' C:\dir\f.txt gives C:\dir, f and txt. The extension comes from the last dot; the name comes
    ''' from the last backslash, or from the last colon when there is no backslash.
    ''' </summary>
    Public Sub KSPDoSplitFileName(ByVal istrFullPath As String, ByRef oPath As String, ByRef oFile As String, ByRef oExt As String)
        Dim intP As Integer
        Dim strWrk As String
        Dim strWrk2 As String

        oPath = ""
        oFile = ""
        oExt = ""

        strWrk = istrFullPath
        '拡張子
        intP = InStrRev(strWrk, ".")
        ' InStrRev returns 0 when there is no dot, and then the whole string counts as
        ' name-and-path with an empty extension.
        If intP > 0 Then
            ' A trailing dot, as in f., gives an empty extension and drops the dot.
            If intP = strWrk.Length Then
                '最後が.で終わっていたら拡張子なし
                oExt = ""
                If strWrk.Length = 1 Then
                    strWrk2 = ""
                Else
                    strWrk2 = Mid(strWrk, 1, strWrk.Length - 1)
                End If
            Else
                ' Everything after the last dot; for .txt the part before it is empty and oFile
                ' and oPath stay empty.
                oExt = Mid(strWrk, intP + 1, strWrk.Length - intP)
                If intP > 1 Then
                    strWrk2 = Mid(strWrk, 1, intP - 1)
                Else
                    strWrk2 = ""
                End If
            End If
        Else
            oExt = ""
            strWrk2 = strWrk
        End If

        strWrk = strWrk2
        ' An empty remainder leaves all three outputs as the empty strings set at the top.
        If strWrk <> "" Then
            'ディレクトリ部と　ファイル

            'ファイル名
            intP = InStrRev(strWrk, "\")
            ' A colon counts as the separator only without a backslash: C:f gives path C and name
            ' f, and the colon is dropped.
            If intP <= 0 Then
                '区切り文字を:とする
                intP = InStrRev(strWrk, ":")
            End If
            ' A remainder ending in the separator is treated as a folder, with an empty file name.
            If intP > 0 Then
                If intP = strWrk.Length Then
                    '最後が\で終わっていたらディレクトリ
                    oFile = ""
                    If strWrk.Length = 1 Then
                        oPath = ""
                    Else
                        oPath = Mid(strWrk, 1, strWrk.Length - 1)
                    End If
                Else
                    oFile = Mid(strWrk, intP + 1, strWrk.Length - intP)
                    If intP > 1 Then
                        oPath = Mid(strWrk, 1, intP - 1)
                    Else
                        oPath = ""
                    End If
                End If
            Else
                '拡張子なしのファイル名
                oFile = strWrk
                oPath = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Formats an Integer as upper-case hex and keeps its last intLen digits. 255 with length 4
    ''' gives 00FF, because "00000000FF" is cut to its last four characters. When intLen is at least
    ''' the padded length, the whole padded string is returned, 10 characters for 255 even if 12
    ''' were asked for.
    ''' </summary>
    Public Function KSPInt2Hex(ByVal iIntVal As Integer, ByVal intLen As Integer) As String
        Dim strRet As String
        Dim strWk As String
        Dim intL As Integer

        ' The eight leading zeros cover the widest result, since Hex of a negative Integer is
        ' eight digits (FFFFFFFF for -1).
        strWk = "00000000" & Hex(iIntVal)
        intL = strWk.Length
        ' A length of 0 gives an empty string, because Mid starts past the end with a count of
        ' zero.
        If intLen < intL Then
            strRet = Mid(strWk, intL - intLen + 1, intLen)
        Else
            strRet = strWk
        End If

        Return strRet
    End Function

    ''' <summary>
    ''' Reads one field from a 1-based position: skips characters below 0x20 (tab, CR, LF and other
    ''' control codes), then gathers characters up to the next one. Space is not a separator here.
    ''' intLoc is ByRef and is left 1-based at the stopping character, so repeated calls walk the
    ''' line: for TAB a b TAB c d, the first call from 1 returns ab with intLoc 4, and the next
    ''' returns cd with intLoc 7, one past the end.
    ''' </summary>
    Public Function KSPGetFieldSkipSPCTAB(ByRef intLoc As Integer, ByRef sDAT As String) As String
        Dim strRet As String
        Dim strWrk As String
        Dim intL As Integer
        Dim ib As Integer

        Dim intR As Integer
        Dim intP As Integer
        Dim strC1 As String

        strRet = ""
        strWrk = sDAT
        intL = sDAT.Length

        ' A start past the end returns an empty string and leaves intLoc unchanged.
        If intLoc > intL Then
            KSPGetFieldSkipSPCTAB = strRet
            Exit Function
        End If

        'INSTRの位置を0ベースにする
        If intLoc > 0 Then
            intLoc = intLoc - 1
        Else
            intLoc = 0
        End If

        intR = 0
        '制御復キャラクタをスキップ
        Do While intLoc < intL
            ib = Asc(sDAT.Substring(intLoc, 1))
            ' intR switches from skipping (0) to collecting (1) at the first printable character,
            ' so only leading control codes are skipped.
            If intR = 0 Then
                '制御文字をスキップ
                If ib < &H20 Then
                    intLoc = intLoc + 1
                Else
                    intR = 1
                End If
            Else
                If ib < &H20 Then
                    Exit Do
                End If
                strRet = strRet & Chr(ib)
                intLoc = intLoc + 1
            End If
        Loop

        'ベースを1ベースにする
        intLoc = intLoc + 1
        ' The position is capped at one past the end, the same end marker the check at the top
        ' tests for.
        If intLoc > intL Then
            intLoc = intL + 1
        End If
        KSPGetFieldSkipSPCTAB = strRet

        Return KSPGetFieldSkipSPCTAB
    End Function


    ''' <summary>
    ''' Reads one comma-separated field starting at the 1-based position Loc and moves Loc past the
    ''' comma that ends it, so a caller loops until Loc passes the last printable character. For
    ''' "x",y a call from 1 returns x with Loc 5, and the next returns y. A field starting with a
    ''' quote keeps commas inside the quotes, so "a,b",c gives a,b.
    ''' </summary>
    Public Function KspGetField(ByRef Loc As Integer, ByVal lin As String) As String
        ' extract/ parse CSV record lyn as of location Loc
        '1ベース
        Dim s As Integer
        Dim intI As Integer
        Dim intR As Integer
        Dim intP As Integer
        Dim strC1 As String = ""

        ' do not translate end of line etc.
        ' strip off the end of line stuff at the end
        Dim n As Integer
        n = lin.Length

        ' s becomes the position of the last character at or above 0x20, so trailing CR, LF or
        ' tabs are not part of the last field; if every character is below 0x20, s ends at 0.
        For s = n To 1 Step -1
            Dim c As Integer
            c = Asc(lin.Substring(s - 1, 1))
            If c >= &H20 Then
                Exit For
            End If
        Next s

        KspGetField = ""
        ' Past the last printable character nothing is returned and Loc is left unchanged, the
        ' caller's end condition.
        If Loc > s Then
            Return KspGetField
        End If

        ' Without another comma the field runs to s; setting intP to s + 1 lets the plain branch
        ' take Mid(Loc, s + 1 - Loc).
        intP = InStr(Loc, lin, ",")
        If intP < 1 Then
            intP = s + 1
        End If

        ' Two commas in a row give an empty field, and Loc moves past the second comma.
        If intP = Loc Then
            Loc = Loc + 1
            Return KspGetField
        End If

        intI = InStr(Loc, lin, Chr(34))
        If intP = intI + 1 Then
            Loc = intP + 1
            Return ""
        End If

        ' The quoted branch runs only when the first quote found lies inside the current field; a
        ' quote after the comma belongs to a later field.
        If intI >= Loc And intI <= intP Then
            ' first nonblank character is "
            intI = intI + 1
            If intI < s Then
                intR = InStr(intI, lin, Chr(34))

                If intR = intI Then
                    strC1 = ""
                End If

                ' Takes the text between the quotes and then steps Loc past the comma that follows
                ' the closing quote, or to s + 1 when none is left.
                If intR > intI Then
                    strC1 = Mid(lin, intI, intR - intI)
                    Loc = intR + 1
                    intP = InStr(Loc, lin, ",")
                Else
                    ' Unterminated quote: the field runs from after the quote to the next comma,
                    ' or to s when there is none, as in the existing example.
                    intP = InStr(intI, lin, ",")
                    If intP > 0 Then
                        'First X character is a doublequote -> In0123,HiHoHe"Ga,Hi,Ho,He
                        strC1 = Mid(lin, intI, intP - intI)
                        Loc = intP + 1
                        Return strC1
                    End If
                    intP = s
                    strC1 = Mid(lin, intI, intP - intI + 1)
                    Loc = intP + 1
                    Return strC1
                End If
                If intP > 0 Then
                    Loc = intP + 1
                Else
                    Loc = s + 1
                End If
            End If
            Return strC1

        Else
            ' not a " to start with
            If intP > Loc Then
                ' Plain field: the characters from Loc up to the comma, the comma itself not
                ' included.
                strC1 = Mid(lin, Loc, intP - Loc)
                Loc = intP + 1
            Else
                '最後のColumn
                intP = s
                strC1 = Mid(lin, Loc, intP - Loc + 1)
                Loc = intP + 1
            End If
            Return strC1
        End If

    End Function

    ''' <summary>
    ''' Follows the same steps as KspGetField but searches for a lower-case "o" where KspGetField
    ''' searches for a comma; only the unterminated-quote branch below still searches for a comma.
    ''' </summary>
    Public Function KspGetField_o(ByRef Loc As Integer, ByVal lin As String) As String
        ' extract/ parse CSV record lyn as of location Loc
        '1ベース
        Dim s As Integer
        Dim intI As Integer
        Dim intR As Integer
        Dim intP As Integer
        Dim strC1 As String = ""

        ' do not translate end of line etc.
        ' strip off the end of line stuff at the end
        Dim n As Integer
        n = lin.Length

        For s = n To 1 Step -1
            Dim c As Integer
            c = Asc(lin.Substring(s - 1, 1))
            If c >= &H20 Then
                Exit For
            End If
        Next s

        KspGetField_o = ""
        If Loc > s Then
            Return KspGetField_o
        End If

        intP = InStr(Loc, lin, "o")
        If intP < 1 Then
            intP = s + 1
        End If

        If intP = Loc Then
            Loc = Loc + 1
            Return KspGetField_o
        End If

        intI = InStr(Loc, lin, Chr(34))
        If intP = intI + 1 Then
            Loc = intP + 1
            Return ""
        End If

        If intI >= Loc And intI <= intP Then
            ' first nonblank character is "
            intI = intI + 1
            If intI < s Then
                intR = InStr(intI, lin, Chr(34))

                If intR = intI Then
                    strC1 = ""
                End If

                If intR > intI Then
                    strC1 = Mid(lin, intI, intR - intI)
                    Loc = intR + 1
                    intP = InStr(Loc, lin, "o")
                Else
                    intP = InStr(intI, lin, ",")
                    If intP > 0 Then
                        'First X character is a doublequote -> In0123,HiHoHe"Ga,Hi,Ho,He
                        strC1 = Mid(lin, intI, intP - intI)
                        Loc = intP + 1
                        Return strC1
                    End If
                    intP = s
                    strC1 = Mid(lin, intI, intP - intI + 1)
                    Loc = intP + 1
                    Return strC1
                End If
                If intP > 0 Then
                    Loc = intP + 1
                Else
                    Loc = s + 1
                End If
            End If
            Return strC1

        Else
            ' not a " to start with
            If intP > Loc Then
                strC1 = Mid(lin, Loc, intP - Loc)
                Loc = intP + 1
            Else
                '最後のColumn
                intP = s
                strC1 = Mid(lin, Loc, intP - Loc + 1)
                Loc = intP + 1
            End If
            Return strC1
        End If

    End Function


    ''' <summary>
    ''' Space-separated version of KspGetField: skips any run of leading spaces, then ends the field
    ''' at the next space. A field in quotes keeps its inner spaces, and "a b" c returns a b first.
    ''' </summary>
    Public Function KspGetField_Space(ByRef Loc As Integer, ByVal lin As String) As String
        ' extract/ parse CSV record lyn as of location Loc
        '1ベース
        Dim s As Integer
        Dim intI As Integer
        Dim intR As Integer
        Dim intP As Integer
        Dim strC1 As String = ""

        ' do not translate end of line etc.
        ' strip off the end of line stuff at the end
        Dim n As Integer
        n = lin.Length

        For s = n To 1 Step -1
            Dim c As Integer
            c = Asc(lin.Substring(s - 1, 1))
            If c >= &H20 Then
                Exit For
            End If
        Next s

        KspGetField_Space = ""
' Jumping back here rechecks the end condition after each skipped space, so a line with only
' trailing spaces left returns an empty string with Loc past s.
LABEL_NEXT_TAB:
        If Loc > s Then
            Return KspGetField_Space
        End If
        '先頭のBLANKをスキップ
        If Mid(lin, Loc, 1) = " " Then
            Loc = Loc + 1
            GoTo LABEL_NEXT_TAB

        End If

        ' After the skip, a space found at Loc is impossible, so the empty-field branch below
        ' applies only to the comma variants' logic.
        intP = InStr(Loc, lin, " ")
        If intP < 1 Then
            intP = s + 1
        End If

        If intP = Loc Then
            Loc = Loc + 1
            Return KspGetField_Space
        End If

        intI = InStr(Loc, lin, Chr(34))
        If intP = intI + 1 Then
            Loc = intP + 1
            Return ""
        End If

        If intI >= Loc And intI <= intP Then
            ' first nonblank character is "
            intI = intI + 1
            If intI < s Then
                intR = InStr(intI, lin, Chr(34))

                If intR = intI Then
                    strC1 = ""
                End If

                If intR > intI Then
                    strC1 = Mid(lin, intI, intR - intI)
                    Loc = intR + 1
                    intP = InStr(Loc, lin, " ")
                Else
                    ' The unterminated-quote case here ends at a comma, not a space, just as in
                    ' KspGetField.
                    intP = InStr(intI, lin, ",")
                    If intP > 0 Then
                        'First X character is a doublequote -> In0123,HiHoHe"Ga,Hi,Ho,He
                        strC1 = Mid(lin, intI, intP - intI)
                        Loc = intP + 1
                        Return strC1
                    End If
                    intP = s
                    strC1 = Mid(lin, intI, intP - intI + 1)
                    Loc = intP + 1
                    Return strC1
                End If
                If intP > 0 Then
                    Loc = intP + 1
                Else
                    Loc = s + 1
                End If
            End If
            Return strC1

        Else
            ' not a " to start with
            If intP > Loc Then
                strC1 = Mid(lin, Loc, intP - Loc)
                Loc = intP + 1
            Else
                '最後のColumn
                intP = s
                strC1 = Mid(lin, Loc, intP - Loc + 1)
                Loc = intP + 1
            End If
            Return strC1
        End If

    End Function

    ''' <summary>
    ''' True only for at least four characters with a colon second and a backslash third, as in
    ''' C:\x. Bare C:\ (three characters), UNC paths, relative paths and Nothing give False.
    ''' </summary>
    Public Function KSPIsFullPath(ByVal sFileName As String) As Boolean
        Dim blnRet As Boolean
        Dim strW As String
        Dim strW2 As String
        Dim strW3 As String

        If sFileName Is Nothing Then
            blnRet = False
        Else
            ' The length check lets Substring(1, 1) and Substring(2, 1) read without going past
            ' the end.
            If sFileName.Length < 4 Then
                blnRet = False
            Else
                'D:\
                strW = sFileName.Substring(1, 1)
                strW2 = sFileName.Substring(2, 1)
                If strW = ":" Then
                    If strW2 = "\" Then
                        blnRet = True
                    Else
                        blnRet = False
                    End If
                Else
                    blnRet = False
                End If
            End If
        End If

        KSPIsFullPath = blnRet
    End Function

    ''' <summary>
    ''' Returns 1 when at least one file in the folder matches the pattern and 0 otherwise. A
    ''' missing or inaccessible folder makes Directory.GetFiles throw, and nothing here catches it.
    ''' </summary>
    Public Function KSPIsAnyFileInFolder(ByVal sFolderName As String, ByVal sWildCard As String) As Integer
        Dim intRet As Integer
        Dim sArray() As String
        Dim d As Integer

        intRet = 0


        ' GetFiles lists only the given folder, not its subfolders.
        sArray = System.IO.Directory.GetFiles(sFolderName, sWildCard)

        For d = 0 To sArray.Length - 1
            Dim sX As String
            sX = sArray(d)
            intRet = 1
            Exit For
        Next d
        KSPIsAnyFileInFolder = intRet
    End Function

    Public Function KSPGetFiles(ByVal sFullPath As String) As Integer

        Dim DirInfo As New System.IO.DirectoryInfo(sFullPath)

        KSPGetFiles = 0
    End Function

    Public Function KSPFileIsReadOnly(ByVal sFullPath As String) As Integer
        KSPFileIsReadOnly = 0
    End Function

    ''' <summary>
    ''' File size in bytes, -1 when the file is missing (a folder path also counts as missing for
    ''' File.Exists), and -2 when any step throws.
    ''' </summary>
    Public Function KSPFileSize(ByVal sFullPath As String) As Long
        Dim lngRet As Long
        Dim lngWrk As Long

        lngWrk = 0
        Try
            If System.IO.File.Exists(sFullPath) = True Then
                Dim fileInfo As New System.IO.FileInfo(sFullPath)
                'ファイルの行数を取得にはファイルを読む必要がある
                lngWrk = fileInfo.Length   ' バイト
            Else
                lngWrk = -1
            End If
        Catch ex As Exception
            lngWrk = -2
        End Try

        lngRet = lngWrk

        KSPFileSize = lngRet
    End Function

    ''' <summary>
    ''' Creation time formatted in the current culture, or an empty string when the file is missing
    ''' or reading it fails.
    ''' </summary>
    Public Function KSPFileCreationTime(ByVal sFullPath As String) As String
        Dim strRet As String
        Dim strWrk As String

        strWrk = ""
        Try
            If System.IO.File.Exists(sFullPath) = True Then
                strWrk = System.IO.File.GetCreationTime(sFullPath).ToString
            Else
                strWrk = ""
            End If
        Catch ex As Exception
            strWrk = ""
        End Try

        strRet = strWrk

        KSPFileCreationTime = strRet
    End Function

    ''' <summary>
    ''' Returns 0 when the file exists, -1 when it does not, and -2 when the path cannot be resolved
    ''' (GetFullPath throws on an empty or invalid path). Callers test for 0 to mean present.
    ''' </summary>
    Public Function KSPFileIsExist(ByVal sFullPath As String) As Integer
        Dim intRet As Integer
        Dim intWrk As Integer

        intWrk = 0
        Try
            ' The full path lets Mono map "\" separators (MONO_IOMAP) in a relative path too.
            If System.IO.File.Exists(System.IO.Path.GetFullPath(sFullPath)) = False Then
                intWrk = -1
            End If
        Catch ex As Exception
            intWrk = -2
        End Try

        intRet = intWrk

        KSPFileIsExist = intRet
    End Function

    ''' <summary>
    ''' Returns the name (without folder) of the first file in sPath matching the wildcard, or an
    ''' empty string when nothing matches or the folder cannot be read.
    ''' </summary>
    Public Function KSPFileIsExistWildCard(ByVal sPath As String, ByVal sFName As String) As String
        'dir 1.mp3 2.mp3 3.mp3
        Dim strRet As String
        Dim strWrk As String

        Try
            Dim DirInfo As New System.IO.DirectoryInfo(sPath)
            Dim fNameData As System.IO.FileInfo
            ' Enumeration order comes from the file system, so with several matches which name is
            ' returned is not fixed.
            For Each fNameData In DirInfo.GetFiles(sFName)
                If fNameData.Name <> "" Then
                    strRet = fNameData.Name
                    Return strRet
                End If
            Next
            strRet = ""
        Catch ex As Exception
            strRet = ""
        End Try

        KSPFileIsExistWildCard = strRet
    End Function

    ''' <summary>
    ''' Copies a file and builds the destination's folders first. It returns -2 when the source is
    ''' missing, the split or folder code (-1, -2, -3) from KSPDoMakeCascadeDir2MakeFile without
    ''' copying, -11 when File.Copy fails, and 0 on success.
    ''' </summary>
    Public Function KSPFileCopy(ByVal sFullPathFr As String, ByVal sFullPathTo As String) As Integer
        '0=OK,
        '-2設定元なし

        Dim intRet As Integer
        Dim intWrk As Integer

        intWrk = 0
        ' KSPFileIsExist returns 0 for an existing file, so any nonzero value, including -2 for an
        ' unresolvable path, counts as missing.
        If KSPFileIsExist(sFullPathFr) <> 0 Then
            KSPFileCopy = -2
            Exit Function
        End If

        ' The destination must start with a drive letter; a relative destination gets -2 from the
        ' split, and no copy is attempted.
        intWrk = KSPDoMakeCascadeDir2MakeFile(sFullPathTo)
        If intWrk = 0 Then
            If KSPFileIsExist(sFullPathTo) = 0 Then
                ' The delete result is ignored; if the old file cannot be removed, the overwriting
                ' copy below still tries.
                KSPFileDelete(sFullPathTo)
            End If
            Try
                ' Overwrite is True, so the copy succeeds even when the delete above failed but
                ' the file can still be written.
                System.IO.File.Copy(sFullPathFr, sFullPathTo, True)
            Catch ex As Exception
                intWrk = -11
            End Try
        End If

        intRet = intWrk

        KSPFileCopy = intRet
    End Function

    ''' <summary>
    ''' The destination comes first in the arguments. With flag 0, an existing destination returns 1
    ''' and nothing is copied; any other flag always overwrites. Returns 0 when copied and -1 on
    ''' failure. Unlike KSPFileCopy it creates no folders.
    ''' </summary>
    Public Function KSPCopy1File_ByCheckExist(ByVal desFullPath As String,
                                   ByVal srcFullPath As String,
                                   ByVal intFlag As Integer
                                   ) As Integer

        Dim intRet As Integer
        Dim intWrk As Integer

        intWrk = 0
        Try

            ' The check repeats intFlag = 0 in its own condition; only flag 0 reaches the
            ' existence test.
            If intFlag = 0 Then
                If KSPFileIsExist(desFullPath) = 0 And intFlag = 0 Then
                    KSPCopy1File_ByCheckExist = 1
                    Exit Function
                End If
            End If
            '必ず上書きする
            System.IO.File.Copy(srcFullPath, desFullPath, True)
        Catch ex As Exception
            intWrk = -1
            ' Logs the exception message with a severity argument of 2 through the program's
            ' logging routine before returning -1.
            KSPWrite_Logging(G_MyLOGLevelNow, 2, "ERR:ModFileCopy.DoFileCopy1File:" & ex.Message)
        End Try

        intRet = intWrk

        KSPCopy1File_ByCheckExist = intRet

    End Function


    ''' <summary>
    ''' Returns 0 or -1. File.Delete does not throw for a file that does not exist, so a missing
    ''' file also returns 0.
    ''' </summary>
    Public Function KSPFileDelete(ByVal sFullPath As String) As Integer
        Dim intRet As Integer
        Dim intWrk As Integer

        intWrk = 0
        Try
            System.IO.File.Delete(sFullPath)
        Catch ex As Exception
            intWrk = -1
        End Try

        intRet = intWrk

        KSPFileDelete = intRet
    End Function

    ''' <summary>
    ''' File.Move with two arguments fails when the destination already exists, which returns -1
    ''' here; nothing is overwritten.
    ''' </summary>
    Public Function KSPFileMove(ByVal sFullPathFr As String, ByVal sFullPathTo As String) As Integer
        Dim intRet As Integer
        Dim intWrk As Integer

        intWrk = 0
        Try
            System.IO.File.Move(sFullPathFr, sFullPathTo)
        Catch ex As Exception
            intWrk = -1
        End Try

        intRet = intWrk

        KSPFileMove = intRet
    End Function

    ''' <summary>
    ''' File.Create makes an empty file, or cuts an existing one to zero length, and Close releases
    ''' the handle at once so other code can open it.
    ''' </summary>
    Public Function KSPFileCreate(ByVal sFullPath As String) As Integer
        Dim intRet As Integer
        Dim intWrk As Integer

        intWrk = 0
        Try
            System.IO.File.Create(sFullPath).Close()
        Catch ex As Exception
            intWrk = -1
        End Try

        intRet = intWrk

        KSPFileCreate = intRet
    End Function

    ''' <summary>
    ''' Builds the drive-rooted folder chain and then creates an empty file; the first nonzero code
    ''' is returned, -1 to -3 from the folders or -1 from creation.
    ''' </summary>
    Public Function KSPFileCreateWithMakeDirCascade(ByVal sFullName As String) As Integer
        Dim intRet As Integer
        Dim intWrk As Integer
        intWrk = 0

        intWrk = KSPDoMakeCascadeDir2MakeFile(sFullName)
        If intWrk = 0 Then
            intWrk = KSPFileCreate(sFullName)
        End If
        Return intWrk
    End Function

    ''' <summary>
    ''' Builds folders, then replaces the file's content with sContents followed by a line break
    ''' written by PrintLine. Returns -11 on a write failure, or the folder code when folder
    ''' creation fails.
    ''' </summary>
    Public Function KSPFileCreateWithContents(ByVal sFullPath As String, ByVal sContents As String) As Integer
        Dim intRet As Integer
        Dim intWrk As Integer
        Dim FileID As Integer


        intWrk = 0
        intWrk = KSPDoMakeCascadeDir2MakeFile(sFullPath)
        If intWrk = 0 Then
            Try

                ' FreeFile gives an unused VB runtime file number; OpenMode.Output truncates any
                ' existing file.
                FileID = FreeFile()
                FileOpen(FileID, sFullPath, OpenMode.Output)
                PrintLine(FileID, sContents)
                FileClose(FileID)

            Catch ex As Exception
                Try
                    ' Closing again in the Catch releases the number if the failure came after
                    ' FileOpen; the inner Catch absorbs the error raised when it was never opened.
                    FileClose(FileID)
                Catch
                End Try
                intWrk = -11
            End Try
        End If

        intRet = intWrk

        KSPFileCreateWithContents = intRet
    End Function


    ''' <summary>
    ''' File.Replace moves the contents of sFullPathFr over sFullPathTo, saves the previous
    ''' sFullPathTo to the backup path, and removes sFullPathFr. The destination must already exist,
    ''' otherwise the call throws and -1 is returned.
    ''' </summary>
    Public Function KSPFileReplace(ByVal sFullPathFr As String, ByVal sFullPathTo As String, ByVal sFullPathBackup As String) As Integer
        Dim intRet As Integer
        Dim intWrk As Integer

        intWrk = 0
        Try
            System.IO.File.Replace(sFullPathFr, sFullPathTo, sFullPathBackup)
        Catch ex As Exception
            intWrk = -1
        End Try

        intRet = intWrk

        KSPFileReplace = intRet
    End Function

    ''' <summary>
    ''' Directory.Delete without the recursive flag succeeds only on an empty folder; a folder with
    ''' contents returns -1.
    ''' </summary>
    Public Function KSPDirDelete(ByVal sFullPath As String) As Integer
        Dim intRet As Integer
        Dim intWrk As Integer

        intWrk = 0
        Try
            System.IO.Directory.Delete(sFullPath)
        Catch ex As Exception
            intWrk = -1
        End Try

        intRet = intWrk

        KSPDirDelete = intRet
    End Function

    ''' <summary>
    ''' Deletes the folder together with all files and subfolders; any failure returns -1.
    ''' </summary>
    Public Function KSPDirDeleteAll(ByVal sFullPath As String) As Integer
        Dim intRet As Integer
        Dim intWrk As Integer

        intWrk = 0
        Try
            My.Computer.FileSystem.DeleteDirectory(sFullPath, FileIO.DeleteDirectoryOption.DeleteAllContents)
        Catch ex As Exception
            intWrk = -1
        End Try

        intRet = intWrk

        KSPDirDeleteAll = intRet
    End Function

    ''' <summary>
    ''' Copies a whole folder tree. This CopyDirectory overload does not overwrite, so an existing
    ''' file at the destination makes it throw and return -1.
    ''' </summary>
    Public Function KSPDirCopyAll(ByVal sFullPathFr As String, ByVal sFullPathTo As String) As Integer
        Dim intRet As Integer
        Dim intWrk As Integer
        intWrk = 0
        Try
            My.Computer.FileSystem.CopyDirectory(sFullPathFr, sFullPathTo)
        Catch ex As Exception
            intWrk = -1
        End Try
        intRet = intWrk
        KSPDirCopyAll = intRet
    End Function

    '
    ' Extensions for VB.NET Runtime FileSystem Object
    '
    Public Sub KSP_AddTextFile(ByVal sFileFullPath As String, ByVal sMsg As String)
        Dim FileID As Integer
        Try

            ' Append mode creates the file when it is missing and adds sMsg plus a line break at
            ' the end. Failures are swallowed and the caller is not told.
            FileID = FreeFile()
            FileOpen(FileID, sFileFullPath, OpenMode.Append)
            PrintLine(FileID, sMsg)
            FileClose(FileID)

        Catch ex As Exception
            Try
                FileClose(FileID)
            Catch
            End Try
        Finally
        End Try
    End Sub


    ''' <summary>
    ''' Replaces the file's contents with sMsg encoded as Shift_JIS, with no trailing line break
    ''' added. Exceptions from opening or writing go to the caller.
    ''' </summary>
    Public Sub Ksp_WriteTextFile(ByVal sFileFullPath As String, ByVal sMsg As String)
        Dim sw = New System.IO.StreamWriter(sFileFullPath, False, System.Text.Encoding.GetEncoding("shift_jis"))
        '返却する文字列
        Dim rStr As String = ""

        sw.Write(sMsg)
        sw.Close()
    End Sub

    ''' <summary>
    ''' Same as Ksp_WriteTextFile but adds to the end of the file, creating it when missing.
    ''' </summary>
    Public Sub Ksp_WriteTextFile_Append(ByVal sFileFullPath As String, ByVal sMsg As String)
        Dim sw = New System.IO.StreamWriter(sFileFullPath, True, System.Text.Encoding.GetEncoding("shift_jis"))
        '返却する文字列
        Dim rStr As String = ""

        sw.Write(sMsg)
        sw.Close()
    End Sub

    ''' <summary>
    ''' Writes sMsg(1) to sMsg(intNumLine), one per line in Shift_JIS, replacing the file. Element 0
    ''' is never written, so the array must have at least intNumLine + 1 elements.
    ''' </summary>
    Public Sub Ksp_WriteTextFile_Lines(ByVal sFileFullPath As String, ByRef sMsg() As String, ByVal intNumLine As Integer)
        Dim sw = New System.IO.StreamWriter(sFileFullPath, False, System.Text.Encoding.GetEncoding("shift_jis"))
        '返却する文字列
        Dim rStr As String = ""

        ' With intNumLine at 0 or below the loop does not run and the file is left empty.
        For line As Integer = 1 To intNumLine
            sw.WriteLine(sMsg(line))
        Next line

        sw.Close()
    End Sub

    ''' <summary>
    ''' Reads a value through kernel32 into a 256-character buffer, so longer values are cut short.
    ''' When the result is empty, whether the key is missing or present with an empty value, the
    ''' default is written back to the INI file and returned, which seeds the file on first use.
    ''' Surrounding spaces are trimmed.
    ''' </summary>
    Public Function KSPDoGetIniString(ByVal iSec As String, ByVal iKey As String, ByVal iDef As String, ByVal iniFllPath As String) As String
        Dim strRet As String
        Dim outValues As StringBuilder

        ' Any run-time error jumps to L1 and returns to L0, so the function ends without a value
        ' set and returns Nothing.
        On Error GoTo L1

        outValues = New StringBuilder(256)

        Dim strDef As String
        Dim strWrk As String
        Dim intRetCode As Integer

        strDef = iDef
        ' An empty default is passed so that a missing key shows as an empty result and can be
        ' told apart for the write-back below.
        intRetCode = GetPrivateProfileString(iSec,
                                              iKey,
                                              "",
                                              outValues,
                                              CUInt(outValues.Capacity),
                                              iniFllPath)

        strWrk = outValues.ToString
        ' Both a missing key and an empty value lead here, so an empty value in the file is
        ' replaced by the default.
        If strWrk = "" Then
            WritePrivateProfileString(iSec, iKey, strDef, iniFllPath)
            strWrk = strDef
        End If
        strRet = Trim(strWrk)

        KSPDoGetIniString = strRet
L0:
        On Error GoTo 0
        Exit Function

L1:
        Resume L0
    End Function

    ''' <summary>
    ''' Like KSPDoGetIniString but hands the default to the API and never writes to the file, so a
    ''' missing key returns the trimmed default and the INI file stays as it is.
    ''' </summary>
    Public Function KSPDoGetIniString2(ByVal iSec As String, ByVal iKey As String, ByVal iDef As String, ByVal iniFllPath As String) As String
        Dim strRet As String
        Dim outValues As StringBuilder

        On Error GoTo L1

        outValues = New StringBuilder(256)

        Dim strDef As String
        Dim strWrk As String


        strDef = iDef
        GetPrivateProfileString(iSec,
                                              iKey,
                                              strDef,
                                              outValues,
                                              CUInt(outValues.Capacity),
                                              iniFllPath)

        strRet = Trim(outValues.ToString)

        KSPDoGetIniString2 = strRet
L0:
        On Error GoTo 0
        Exit Function

L1:
        Resume L0
    End Function

    ''' <summary>
    ''' Writes one key, creating the section, key or file as needed. Both a failed API call and any
    ''' run-time error are ignored, so the caller gets no signal.
    ''' </summary>
    Public Sub KSPDoSetIniString(ByVal iSec As String, ByVal iKey As String, ByVal iStr As String, ByVal iniFllPath As String)
        On Error GoTo L1

        Dim sVal As String
        Dim strWrk As String
        strWrk = iStr
        sVal = strWrk


        WritePrivateProfileString(iSec, iKey, sVal, iniFllPath)
L0:
        On Error GoTo 0
        Exit Sub

L1:
        Resume L0
    End Sub

    ''' <summary>
    ''' Centers the form horizontally on the primary screen's working area and puts it against the
    ''' top (y = 0). A working width of 1920 and a form width of 800 give x = 560.
    ''' </summary>
    Public Sub KSPTopCenterForm(ByVal Fm As System.Windows.Forms.Form)
        Dim intLX As Integer
        Dim intLY As Integer

        intLX = System.Windows.Forms.SystemInformation.WorkingArea.Width
        intLY = System.Windows.Forms.SystemInformation.WorkingArea.Height
        Fm.Location = New System.Drawing.Point((intLX - Fm.Width) \ 2, 0)
    End Sub

    ''' <summary>
    ''' Centers the form in both directions on the primary working area; the taskbar area is left
    ''' out because WorkingArea excludes it. Integer division with a backslash truncates odd
    ''' differences.
    ''' </summary>
    Public Sub KSPCenterForm(ByRef Fm As System.Windows.Forms.Form)
        Dim intLX As Integer
        Dim intLY As Integer

        intLX = System.Windows.Forms.SystemInformation.WorkingArea.Width
        intLY = System.Windows.Forms.SystemInformation.WorkingArea.Height
        Fm.Location = New System.Drawing.Point((intLX - Fm.Width) \ 2, (intLY - Fm.Height) \ 2)
    End Sub


    ''' <summary>
    ''' Centers the form on screen and then centers the panel within the form's outer size. The
    ''' Double result is converted to Integer on assignment with round-half-to-even, so (600 - 201)
    ''' / 2 = 199.5 becomes 200.
    ''' </summary>
    Public Sub KSPCenterForm_withPanelDialog(ByRef Fm As System.Windows.Forms.Form, ByRef Pn As System.Windows.Forms.Panel)
        Call KSPCenterForm(Fm)
        Pn.Top = (Fm.Height - Pn.Height) / 2.0#
        Pn.Left = (Fm.Width - Pn.Width) / 2.0#
    End Sub

    ''' <summary>
    ''' Maximizes the form and centers the panel against the screen's working area instead of the
    ''' form's own size.
    ''' </summary>
    Public Sub KSPCenterForm_withPanelAndTitle(ByRef Fm As System.Windows.Forms.Form, ByRef Pn As System.Windows.Forms.Panel, ByVal intTitleHeight As Integer)
        Dim intLX As Integer
        Dim intLY As Integer

        intLX = System.Windows.Forms.SystemInformation.WorkingArea.Width
        intLY = System.Windows.Forms.SystemInformation.WorkingArea.Height

        Fm.WindowState = System.Windows.Forms.FormWindowState.Maximized

        Pn.Top = (intLY - Pn.Height) / 2.0#
        Pn.Left = (intLX - Pn.Width) / 2.0#
    End Sub

    ''' <summary>
    ''' Maximizes first, so that KSPCenterForm_withPanel2 measures the panel position against the
    ''' maximized form size.
    ''' </summary>
    Public Sub KSPCenterForm_withPanel(ByRef Fm As System.Windows.Forms.Form, ByRef Pn As System.Windows.Forms.Panel)
        Fm.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Call KSPCenterForm_withPanel2(Fm, Pn)
    End Sub

    ''' <summary>
    ''' Centers the panel inside the form's full outer size, which includes the border and title
    ''' bar, so the panel sits slightly lower than the middle of the client area.
    ''' </summary>
    Public Sub KSPCenterForm_withPanel2(ByRef Fm As System.Windows.Forms.Form, ByRef Pn As System.Windows.Forms.Panel)
        Pn.Top = (Fm.Height - Pn.Height) / 2.0#
        Pn.Left = (Fm.Width - Pn.Width) / 2.0#
    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the form closes; the form is then disposed, so the same instance
    ''' cannot be shown again. Always returns 0.
    ''' </summary>
    Public Function KSPFormModal(ByVal frm1 As System.Windows.Forms.Form) As Integer
        Dim intRet As Integer

        intRet = 0

        frm1.ShowDialog()
        frm1.Dispose()

        KSPFormModal = intRet
    End Function

    ''' <summary>
    ''' Shows the form and returns 0 at once; the caller keeps ownership of the open form.
    ''' </summary>
    Public Function KSPFormModeless(ByVal frm1 As System.Windows.Forms.Form) As Integer
        Dim intRet As Integer

        intRet = 0

        frm1.Show()

        KSPFormModeless = intRet
    End Function


    Private Sub DoListBoxClear(ByVal ListBox1 As System.Windows.Forms.ListBox)
        ListBox1.Items.Clear()
    End Sub

    ''' <summary>
    ''' Adds a line and selects it so the list scrolls to the newest entry. Once the count exceeds
    ''' intMaxLine, the list is cleared before the add, so with a limit of 100 the list grows to 101
    ''' lines and then restarts at one.
    ''' </summary>
    Private Sub DoDispListBox(ByVal ListBox1 As System.Windows.Forms.ListBox, ByVal intMaxLine As Integer, ByVal sLine As String)

        If ListBox1.Items.Count > intMaxLine Then
            ListBox1.Items.Clear()
        End If
        ListBox1.Items.Add(sLine)
        ListBox1.SetSelected(ListBox1.Items.Count - 1, True)

    End Sub


    ''' <summary>
    ''' Sets a progress bar value, going through intVal + 1 and then intVal when the value rises,
    ''' and sets it directly when it falls or stays the same. A value above Maximum is rejected by
    ''' the ProgressBar itself.
    ''' </summary>
    Public Sub KSPSetProgressBarValue(ByVal pb As System.Windows.Forms.ProgressBar, ByVal intVal As Integer)

        If pb.Value < intVal Then

            ' Below Maximum, intVal + 1 is still within range, so the two-step assignment is
            ' allowed.
            If intVal < pb.Maximum Then
                pb.Value = intVal + 1
                pb.Value = intVal
            Else
                ' At Maximum, the limit is raised by one so that intVal + 1 is valid, and then
                ' restored; this leaves the value at intVal equal to the original Maximum.
                pb.Maximum = pb.Maximum + 1
                pb.Value = intVal + 1
                pb.Value = intVal
                pb.Maximum = pb.Maximum - 1
            End If
        Else
            pb.Value = intVal

        End If
        pb.Refresh()

    End Sub

    Public Sub KSPMostPriorityMe()

    End Sub

    ''' <summary>
    ''' Processes pending window messages so the UI stays responsive during the busy waits below; it
    ''' can run event handlers, including re-entrant ones, before it returns.
    ''' </summary>
    Public Sub KSPDoEvents()
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Blocks the calling thread with no message processing, unlike KSPDelayMSEC.
    ''' </summary>
    Public Sub KSPSleep(ByVal intMsec As Integer)
        System.Threading.Thread.Sleep(intMsec)
    End Sub

    ''' <summary>
    ''' Waits on Environment.TickCount, pumping window messages through KSPDoEvents. Zero or
    ''' negative returns at once.
    ''' </summary>
    Public Sub KSPDelayMSEC(ByVal intMSec As Integer)
        Dim lngWaitStart As Long
        Dim lngWaitFor As Long
        Dim lngWrk As Long

        Try

            ' Values are held as Long, so the subtraction in the loop test cannot overflow
            ' Integer.
            lngWaitFor = intMSec
            lngWaitStart = Environment.TickCount()
            lngWrk = lngWaitStart

            Do While (lngWrk - lngWaitStart < lngWaitFor)
                ' Environment.TickCount wraps from its largest to its most negative value after
                ' about 24.9 days of uptime; a reading below the start shows the wrap and ends the
                ' wait early.
                If lngWrk < lngWaitStart Then
                    Exit Do
                End If

                Call KSPDoEvents()
                lngWrk = Environment.TickCount()
            Loop
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Waits intSec seconds as separate one-second slices, each timed from its own TickCount start,
    ''' while pumping messages. Values below 1 return at once.
    ''' </summary>
    Public Sub KSPDelay(ByVal intSec As Integer)
        Dim lngWaitStart As Long
        Dim lngWaitFor As Long
        Dim lngWrk As Long
        Dim intCnt As Integer

        If intSec < 1 Then
            Exit Sub
        End If

        Try

            ' A counter wrap ends only the current one-second slice; the remaining slices still
            ' run.
            For intCnt = 1 To intSec
                lngWaitFor = 1000
                lngWaitStart = Environment.TickCount()
                lngWrk = lngWaitStart

                Do While (lngWrk - lngWaitStart < lngWaitFor)
                    If lngWrk < lngWaitStart Then
                        Exit Do
                    End If

                    Call KSPDoEvents()
                    lngWrk = Environment.TickCount()
                Loop
            Next intCnt
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Gregorian rule: divisible by 4 is a leap year, except years divisible by 100, which are leap
    ''' years only when they are also divisible by 400.
    ''' </summary>
    Public Function KSPIsLeapYear(ByVal intYear As Integer) As Boolean
        Dim blnRet As Boolean

        '閏年判定

        If intYear Mod 4 = 0 Then
            '4で割り切れる年
            If intYear Mod 100 = 0 Then
                '100で割り切れる年
                If intYear Mod 400 = 0 Then
                    blnRet = True
                Else
                    blnRet = False
                End If
            Else
                blnRet = True
            End If
        Else
            blnRet = False
        End If
        Return blnRet
    End Function


    ''' <summary>
    ''' Days in the month, with February taken from KSPIsLeapYear. A month outside 1 to 12 returns 0
    ''' and does not throw.
    ''' </summary>
    Public Function KSPRetNumberOfDate(ByVal intY As Integer, ByVal intM As Integer) As Integer
        Dim intRet As Integer
        Dim intWrk As Integer
        intWrk = intM
        Select Case intWrk
            Case 1
                intRet = 31
            Case 2
                If KSPIsLeapYear(intY) = True Then
                    intRet = 29
                Else
                    intRet = 28
                End If
            Case 3
                intRet = 31
            Case 4
                intRet = 30
            Case 5
                intRet = 31
            Case 6
                intRet = 30
            Case 7
                intRet = 31
            Case 8
                intRet = 31
            Case 9
                intRet = 30
            Case 10
                intRet = 31
            Case 11
                intRet = 30
            Case 12
                intRet = 31
            ' Any month outside 1 to 12, including 0 and negatives, falls through to this case.
            Case Else
                intRet = 0
        End Select
        Return intRet
    End Function


    ''' <summary>
    ''' Returns the day of the week as the DayOfWeek number, 0 for Sunday up to 6 for Saturday. An
    ''' impossible date, such as day 31 in a 30-day month, makes the DateTime constructor throw, and
    ''' nothing here catches it.
    ''' </summary>
    Public Function KSPRetWeek(ByVal intYYYY As Integer, ByVal intMM As Integer, ByVal intDD As Integer) As Integer
        Dim i As Integer
        Dim M As Date
        Dim intWrk As Integer
        Dim s As Integer

        ' The fixed time of day has no effect on DayOfWeek.
        M = New DateTime(intYYYY, intMM, intDD, 12, 30, 30)
        intWrk = M.DayOfWeek

        KSPRetWeek = M.DayOfWeek

    End Function

    Public Sub KSPDoSendkeys()

    End Sub

End Module
