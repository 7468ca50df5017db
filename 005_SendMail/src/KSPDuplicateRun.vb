' Checks whether another process with this process's name is running, and brings an existing
' instance's window to the front through user32 calls. KSPCheckDuplicateRun only counts matching
' processes. KspShowPrevProcess shows and activates the main window of the first match whose Id is
' not the current one. KspWakeupWindow does the same for a handle the caller already holds. The
' three share no state.
Imports System.Runtime.InteropServices
Module KSPDuplicateRun
    '■■■ Win32API関数とその定数の定義(ここから） ■■■
    '■ ShowWindow関数：[指定されたウィンドウの表示状態を設定する]
    Private Declare Auto Function ShowWindow Lib "USER32.DLL" (ByVal hWnd As IntPtr, ByVal nCmdShow As Integer) As Integer
    '【引数】
    '●hWnd：表示状態を変更するウィンドウのハンドル
    '●nCmdShow：ウィンドウをどのように表示するかを指定する
    '[lpCmdShowの値]
    Private Const SW_NORMAL = 1 '通常のウィンドウ
    Private Const SW_RESTORE = 9 '最小化または最大化されているウィンドウを、サイズを変更しないで通常の状態に戻す

    '■ SetForegroundWindow関数：[指定されたウィンドウを前面に持ってくる]
    Private Declare Auto Function SetForegroundWindow Lib "USER32.DLL" (ByVal hWnd As IntPtr) As Boolean
    '【引数】
    '●hWnd：前面に持ってくるウィンドウのハンドル

    'アプリケーションプログラムに戻り値を返します。
    Private Declare Function ShowWindowAsync Lib "user32.dll" _
        (ByVal hWnd As IntPtr, _
        ByVal nCmdShow As Integer) As Boolean

    '指定されたウィンドウが最小化されている場合に0以外を返します。
    Private Declare Function IsIconic Lib "user32.dll" _
        (ByVal hWnd As IntPtr) As Boolean
    '■■■ Win32API関数とその定数の定義（ここまで） ■■■

    Public Function KSPCheckDuplicateRun() As Integer
        Dim Procs() As Process
        Dim ProcsName As String

        ' The count includes the current process, so one match means no other instance; two or
        ' more gives -1, otherwise 0.
        ProcsName = Process.GetCurrentProcess.ProcessName
        Procs = Process.GetProcessesByName(ProcsName)

        If Procs.Length > 1 Then
            KSPCheckDuplicateRun = -1
        Else
            KSPCheckDuplicateRun = 0
        End If
    End Function

    Public Function KspShowPrevProcess() As Boolean
        Dim currentProcess As Process = Process.GetCurrentProcess()
        Dim runningProcess As Process
        Dim processes() As Process = _
           Process.GetProcessesByName(currentProcess.ProcessName)

        For Each runningProcess In processes

            ' Skipping our own Id makes the first remaining match a previous instance; True is
            ' returned there, and False only when every match is this process.
            If runningProcess.Id <> currentProcess.Id Then
                '現在アクティブでないプロセスの時

                ShowWindow(runningProcess.MainWindowHandle, SW_NORMAL)
                SetForegroundWindow(runningProcess.MainWindowHandle)
                KspShowPrevProcess = True
                Exit Function
            End If

        Next
        KspShowPrevProcess = False
    End Function
    Public Sub KspWakeupWindow(ByVal hWnd As IntPtr)

        ' Only a minimized window is restored (9 equals SW_RESTORE), so a maximized one keeps its
        ' size.
        If IsIconic(hWnd) Then
            ShowWindowAsync(hWnd, 9)
        End If

        SetForegroundWindow(hWnd)
    End Sub

End Module
