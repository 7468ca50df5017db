' Starts the command interpreter named by the ComSpec environment variable in two ways.
' DoCMDPrompt opens it in its own visible window and returns at once without waiting.
' DoCMDPrompt_Sample runs one directory listing in a hidden window, captures all of its standard
' output and prints that text to the console.
Imports System
Imports System.Diagnostics


Module ModCMDPROMPT

    '+------------------------------------------------------------------------------+
    '|   ＤＯＳプロンプトの使用                                                     |
    '+------------------------------------------------------------------------------+

    Public Sub DoCMDPrompt()
        Dim cmd As New Process()
        cmd.StartInfo.FileName = Environment.GetEnvironmentVariable("ComSpec")  ' prompt
        cmd.StartInfo.UseShellExecute = False                                  ' shell/cmd 機能の使用
        cmd.StartInfo.RedirectStandardOutput = False                           '   出力の読み取り
        cmd.StartInfo.RedirectStandardInput = False                            '   入力の書き込み
        cmd.StartInfo.CreateNoWindow = False                                   '   新しいウィンドウ
        cmd.StartInfo.Arguments = ""                                           ' 動作条件の設定
        cmd.Start()
        ' Close frees only this Process object; the command window it started keeps running on its
        ' own.
        cmd.Close()
    End Sub

    '得られた情報を変数に取得
    Public Sub DoCMDPrompt_Sample()
        Dim p As New Process()
        p.StartInfo.FileName = Environment.GetEnvironmentVariable("ComSpec")
        p.StartInfo.UseShellExecute = False                   ' shell/cmd 機能の使用
        p.StartInfo.RedirectStandardOutput = True             '   出力の読み取り
        p.StartInfo.RedirectStandardInput = False             '   入力の書き込み
        p.StartInfo.CreateNoWindow = True                     '   見えないウィンドウ
        p.StartInfo.Arguments = "/c dir c:\ /w"               ' 動作条件の設定
        p.Start()

        '-- 得られた情報を変数に取得 --
        Dim strStdOut As String = p.StandardOutput.ReadToEnd()
        ' ReadToEnd above blocks until the child closes its output, and it comes before
        ' WaitForExit so a child with a full output pipe is never left waiting on a reader that is
        ' itself waiting for exit.
        p.WaitForExit()
        p.Close()

        '-- 出力表示 --
        Console.WriteLine(strStdOut)
    End Sub

End Module
