Option Strict On
Option Explicit On

Imports System.Environment

Module KSPCmdLine
    Public Const KSDC_MaxCmdCnt As Integer = 10
    Public KSD_CmdCnt As Integer
    Public KSD_Cmd(KSDC_MaxCmdCnt) As String

    '--------------------------------------------------------------------------------------------------------------------
    'Return Value -> KSD_CmdCnt
    'Subroutine   : KSPGetCommandLine
    'Description  : Acquisition of the argument of a command line 

    '--------------------------------------------------------------------------------------------------------------------
    Public Function KSPGetCommandLine() As Integer
        ' Starts at -1 so the final count leaves out the program path at index 0. For example,
        ' "tool.exe a b" yields 2.
        Dim i As Integer = -1
        Dim loc_cmd As String
        For Each loc_cmd In GetCommandLineArgs()
            i = i + 1
            ' Only indices 0 to KSDC_MaxCmdCnt are stored. Further arguments are dropped but
            ' still raise the count.
            If i >= 0 And i <= KSDC_MaxCmdCnt Then
                KSD_Cmd(i) = loc_cmd
            End If
        Next
        KSD_CmdCnt = i
        KSPGetCommandLine = i
    End Function
    '--------------------------------------------------------------------------------------------------------------------
    'Return Value -> Extension of the file name (upper case)
    'Subroutine   : KSPGetFileExt

    '--------------------------------------------------------------------------------------------------------------------
    Public Function KSPGetFileExt(sFileName As String) As String
        KSPGetFileExt = ""
        Const sdot As String = "."

        Dim iLen As Integer = sFileName.Length
        ' Names shorter than five characters return an empty string.
        If iLen < 5 Then
            Return ""
        End If
        ' Takes the last three characters without looking for the dot. For example, "m03d05.txt"
        ' gives "TXT".
        KSPGetFileExt = sFileName.Substring(iLen - 3, 3).ToUpper
    End Function


End Module
