' Starts external programs and stops running ones, through System.Diagnostics.Process and the VB
' Shell function. The start routines differ in how long they wait for the program, how the
' argument is quoted, and whether standard output is captured and returned. The stop routines find
' processes by name and either ask each one to close or end each one at once. The routines share
' no state.
Option Compare Text

Module ModProcess

    Public Sub DoExecProc1(ByVal sProcName As String)
        Dim p As System.Diagnostics.Process
        p = System.Diagnostics.Process.Start(sProcName)
        ' Blocks the calling thread with no time limit, so a program that never exits hangs the
        ' caller.
        p.WaitForExit()
    End Sub

    Public Sub DoExecProc2(ByVal sProcName As String, intMSecWait As Integer)
        Dim p As System.Diagnostics.Process
        p = System.Diagnostics.Process.Start(sProcName)
        ' Returns when the program exits or after intMSecWait milliseconds, whichever comes first;
        ' on timeout the program keeps running.
        p.WaitForExit(intMSecWait)
        If p.HasExited() = True Then
        End If
    End Sub

    Public Sub DoExecProc2WithArg(ByVal sProcName As String, ByVal sArg As String, intMSecWait As Integer)
        Try
            Dim p As System.Diagnostics.Process
            Dim start As New System.Diagnostics.ProcessStartInfo()
            start.FileName = sProcName
            start.Arguments = sArg
            p = System.Diagnostics.Process.Start(start)
            p.WaitForExit(intMSecWait)
            If p.HasExited() = True Then
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Sub DoExecProc3(ByVal sProcName As String, intMSecWait As Integer)
        ' The double quotes keep a path containing spaces as one command; with Wait True the call
        ' returns when the program ends or after intMSecWait milliseconds.
        Shell("""" + sProcName + """", AppWinStyle.MinimizedFocus, True, intMSecWait)
    End Sub

    Public Sub DoExecProc4(ByVal sProcName As String)
        Dim start As New System.Diagnostics.ProcessStartInfo()
        Dim p As System.Diagnostics.Process
        start.FileName = sProcName
        p = System.Diagnostics.Process.Start(start)
    End Sub

    Public Sub DoExecProc5(ByVal sProcName As String, ByVal sArg As String)
        Dim start As New System.Diagnostics.ProcessStartInfo
        start.FileName = sProcName                  '実行ファイル（パスも可）
        ' Quoting makes all of sArg a single argument, so C:\My Data\a.csv is not split at the
        ' space.
        start.Arguments = """" + sArg + """"        '引数
        System.Diagnostics.Process.Start(start)
    End Sub

    'Multiple Instance 
    Public Sub DoExecProc5MULTI(ByVal sProcName As String, ByVal sArg As String)
        Try
            Dim start As New System.Diagnostics.ProcessStartInfo
            start.FileName = sProcName                  '実行ファイル（パスも可）
            start.Arguments = sArg        '引数
            System.Diagnostics.Process.Start(start)
        Catch ex As Exception
            Dim sReport As String = ex.Message
            Throw
        End Try
    End Sub

    'Multiple Instance + Redirect
    Public Function DoExecProc5MULTIRedirect(ByVal sProcName As String, ByVal sArg As String) As String
        Dim sReturnMsg As String = ""
        Try
            Dim p As System.Diagnostics.Process
            Dim start As New System.Diagnostics.ProcessStartInfo

            start.FileName = sProcName                  '実行ファイル（パスも可）
            start.UseShellExecute = False    '実行ファイル直接起動の為、シェルを使った起動を行わない
            start.CreateNoWindow = True     'コンソールを表示しない
            start.RedirectStandardOutput = True 'リダイレクト指定するので
            start.Arguments = sArg        '引数

            p = System.Diagnostics.Process.Start(start)
            ' ReadToEnd blocks until the program closes its output, normally when it exits, so
            ' this call also waits for it to finish.
            sReturnMsg = p.StandardOutput.ReadToEnd
            p.Dispose()
            ' Collapses CR CR LF to a bare LF, so "a" CR CR LF "b" becomes "a" LF "b"; ordinary CR
            ' LF endings are left as they are.
            sReturnMsg = sReturnMsg.Replace(vbCr + vbCrLf, vbLf)
        Catch ex As Exception
            Dim sReport As String = ex.Message
            ' Any failure to start or read gives an empty string, so callers cannot tell an error
            ' from a program that printed nothing.
            sReturnMsg = ""
        End Try
        Return sReturnMsg
    End Function

    Public Sub DoExecProc6(ByVal sProcName As String, ByVal sArg As String)
        Dim p As New System.Diagnostics.Process()
        p.StartInfo.FileName = sProcName
        p.StartInfo.Arguments = """" + sArg + """"
        Dim flag As Boolean = p.Start()
    End Sub

    Public Sub DoStopProcess(ByVal sProcName As String)
        Dim localProcList As System.Diagnostics.Process()
        Dim localProcess As System.Diagnostics.Process
        localProcList = System.Diagnostics.Process.GetProcessesByName(sProcName)
        For Each localProcess In localProcList
            localProcess.CloseMainWindow()
            ' Processes are waited on one after another, so three matches can hold the caller for
            ' up to 30 seconds.
            localProcess.WaitForExit(10000)
            If (localProcess.HasExited() = True) Then
            End If
        Next
    End Sub
    Public Sub DoKillProcess(ByVal sProcName As String)
        Dim localProcList As System.Diagnostics.Process()
        Dim localProcess As System.Diagnostics.Process
        localProcList = System.Diagnostics.Process.GetProcessesByName(sProcName)
        For Each localProcess In localProcList
            localProcess.Kill()
        Next
    End Sub
End Module
