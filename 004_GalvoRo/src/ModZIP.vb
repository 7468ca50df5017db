Option Strict On
Option Explicit On

Module ModZIP
    Private Const C_ZIPOPE_PROCESS As String = "ZIPOPE.exe"

    Public G_ZipFullPath As String = ""

    ''' <summary>
    ''' Runs the archive helper from the program folder and returns the runner's result unchanged.
    ''' </summary>
    Public Function DoZIP_EcoData(ByVal intMaxCHno As Integer _
                        , ByVal intYYYY As Integer _
                        , ByVal intMM As Integer _
                        , ByVal sZipFullPath As String _
    ) As String
        '****************************************
        '（内容）
        ''' <summary>
        ''' 
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks>
        ''' zip にまとめるファイルは追加する。
        ''' ファイル出力サイレントプロセスはすでにインストールされている事を前提として実行する
        ''' </remarks>
        '（引数説明）
        ' 戻り値      : 正常："",エラーがあればそのメッセージを返らす。
        '*********************************************
        Dim sRet As String
        Dim sCommand As String
        Dim sProcess As String
        Dim sSPC As String
        Dim intVer As Integer
        '
        sProcess = G_MyPath & "\" & C_ZIPOPE_PROCESS
        sSPC = Space(1)
        ' This is appended to the -P value, so changing it changes the password passed to the
        ' helper.
        intVer = 2021

        ' ToString("00") pads but never truncates, so 100 or more channels widens the -E field and
        ' shifts the year and month after it.
        ' The zip path is quoted: Mono splits the arguments as a shell does ("\" escapes).
        sCommand = "-PYOUR_ZIP_PASSWORD" & intVer.ToString & " ""-Z" & sZipFullPath & """ -E" & intMaxCHno.ToString("00") & intYYYY.ToString("0000") & intMM.ToString("00") & ""   'ARG:OK
        '       ZIPOPE -P(パスワード)&ver,-ZD20140207.ZIP->zipFile名,-E10201406->制御CH数10 2014年6月
        sRet = DoExecProc5MULTIRedirect(sProcess, sCommand)
        DoZIP_EcoData = sRet
        Exit Function
        '∬∬∬END PROCEDURE∬∬∬
    End Function
End Module
