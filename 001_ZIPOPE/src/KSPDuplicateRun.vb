''' <summary>
''' Detects other running copies of this executable by process name, and brings the window of such a
''' copy, or a given window, to the foreground through user32 calls.
''' </summary>
Module KSPDuplicateRun
    Private Const SW_NORMAL As Integer = 1
    Private Const SW_RESTORE As Integer = 9

    <System.Runtime.InteropServices.DllImport("USER32.DLL", CharSet:=System.Runtime.InteropServices.CharSet.Auto)>
    Private Function ShowWindow(ByVal hWnd As IntPtr, ByVal nCmdShow As Integer) As Integer

    End Function

    <System.Runtime.InteropServices.DllImport("USER32.DLL", CharSet:=System.Runtime.InteropServices.CharSet.Auto)>
    Private Function SetForegroundWindow(ByVal hWnd As IntPtr) As Boolean

    End Function

    'winAPI
    <System.Runtime.InteropServices.DllImport("user32.dll")>
    Private Function ShowWindowAsync(hWnd As IntPtr, nCmdShow As Integer) As Boolean

    End Function

    <System.Runtime.InteropServices.DllImport("user32.dll")>
    Private Function IsIconic(hWnd As IntPtr) As Boolean

    End Function


    ''' <summary>
    ''' Returns -1 when more than one process shares the current process name, counting the current
    ''' process itself; otherwise returns 0.
    ''' </summary>
    Public Function KSPCheckDuplicateRun() As Integer
        Dim myCurPro As Process = Process.GetCurrentProcess
        Dim procRunning As Process()
        'Use ProcessName 
        procRunning = Process.GetProcessesByName(myCurPro.ProcessName)
        If procRunning.Length > 1 Then
            Return (-1)
        End If
        Return (0)
    End Function

    Public Function KspShowPrevProcess() As Boolean
        '-------------------------------------------------------------------------------
        'Return  False - No other process found
        'Return  True  - Other process shown
        '-------------------------------------------------------------------------------
        Dim myCurPro As Process = Process.GetCurrentProcess
        Dim procRunning As Process()
        Dim evitePro As Integer = myCurPro.Id
        'Use ProcessName 
        procRunning = Process.GetProcessesByName(myCurPro.ProcessName)


        ' Returns after the first process whose Id differs from the current one. A copy that has
        ' no main window passes a zero handle to ShowWindow.
        For Each viticimePro As Process In procRunning
            If (viticimePro.Id <> evitePro) Then
                ShowWindow(viticimePro.MainWindowHandle, SW_NORMAL)
                SetForegroundWindow(viticimePro.MainWindowHandle)
                Return True
            End If
        Next
        Return False
    End Function


    Public Sub KspWakeupWindow(hWnd As IntPtr)
        ' Restores the window only when it is minimized, using the async call so this thread does
        ' not wait on the target's thread, and then requests the foreground in either case.
        If IsIconic(hWnd) Then
            ShowWindowAsync(hWnd, SW_RESTORE)
        End If

        SetForegroundWindow(hWnd)

    End Sub

End Module
