Module KSPCmdLine
    ''' <summary>
    ''' Holds 11 slots (0 to 10); slot 0 is the program path.
    ''' </summary>
    Public KSD_Cmd(KSDC_MaxCmdCnt) As String
    Public KSD_CmdCnt As Integer
    Public Const KSDC_MaxCmdCnt = 10

    '
    '機能：コマンドラインパラメータを取得する
    '概要：
    'パラメータ：
    '戻り値：
    '編集履歴：2012/08/19 新規
    '
    Public Function KSPGetCommandLine() As Integer
        Dim sArg As String
        Dim iIndex As Integer

        iIndex = -1

        'コマンドラインを取得(System.Environment.GetCommandLineArgs()関数を使用）
        For Each sArg In System.Environment.GetCommandLineArgs
            iIndex = iIndex + 1
            ' Arguments past the tenth are counted but not stored, so KSD_CmdCnt can exceed 10.
            If iIndex >= 0 And iIndex <= KSDC_MaxCmdCnt Then
                KSD_Cmd(iIndex) = sArg
            End If
        Next sArg
        ' Index of the last argument: the program path plus two arguments gives 2.
        KSD_CmdCnt = iIndex

        KSPGetCommandLine = iIndex
    End Function

    '
    '機能：ファイル名の拡張子を取得する
    '概要：
    'パラメータ：
    '戻り値：
    '編集履歴：2012/08/24 新規
    '
    Public Function KSPGetFileExt(ByVal sFileName As String) As String
        Dim sExt As String
        Dim iLen As Integer

        sExt = ""
        iLen = sFileName.Length

        ' Names shorter than 5 characters return an empty string.
        If iLen < 5 Then
            KSPGetFileExt = sExt
            Exit Function
        End If

        ' Takes the last three characters without looking for a dot: "mail.eml" gives "EML".
        sExt = sFileName.Substring(iLen - 3, 3).ToUpper

        KSPGetFileExt = sExt
    End Function
End Module
