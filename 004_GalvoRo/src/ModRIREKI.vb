' Builds, recognizes and parses paged history text files for four record kinds: COM errors
' (GC_IF_RIREKI_JOB2), setting changes (JOB3), power-on (JOB4) and, for any other job number,
' demand alarms. Each public dispatcher selects by job number and calls a per-kind routine, which
' takes that kind's prefix, extension, name length, page limit or record length from the module's
' settings. A name is made of path, prefix, a two-digit page and ".TXT", and DoCheckRIREKIFileName
' reverses this to recover the page. Lines are checked with DoCheckIfValidLine and split into
' date, time and status text for display.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System

Module ModRIREKI
    ''' <summary>
    ''' This is the highest page number for each kind. An out-of-range page becomes 1 when a name is
    ''' built and 0 when a name is checked.
    ''' </summary>
    Public GC_PWRRIREKI_PageMax As Integer = 16
    Public GC_DMDRIREKI_PageMax As Integer = 16
    Public GC_COMRIREKI_PageMax As Integer = 16
    Public GC_UPDRIREKI_PageMax As Integer = 16
    Public GC_PWRRIREKI_FilePart As String = "PWR_Rireki_"
    Public GC_DMDRIREKI_FilePart As String = "DMN_Rireki_"
    Public GC_COMRIREKI_FilePart As String = "COM_Rireki_"
    Public GC_UPDRIREKI_FilePart As String = "HEN_Rireki_"
    Public GC_PWRRIREKI_FileExt As String = ".TXT"
    Public GC_DMDRIREKI_FileExt As String = ".TXT"
    Public GC_COMRIREKI_FileExt As String = ".TXT"
    Public GC_UPDRIREKI_FileExt As String = ".TXT"

    ''' <summary>
    ''' This is the length of a bare file name: an 11-character prefix, two page digits and a
    ''' 4-character extension, so "DMN_Rireki_03.TXT" has 17 characters. DoCheckRIREKIFileName_Sub
    ''' requires exactly this length.
    ''' </summary>
    Public GC_PWRRIREKI_FILENAMELEN As Integer = 17
    Public GC_DMDRIREKI_FILENAMELEN As Integer = 17
    Public GC_COMRIREKI_FILENAMELEN As Integer = 17
    Public GC_UPDRIREKI_FILENAMELEN As Integer = 17

    ''' <summary>
    ''' This is the exact length of one record line of each kind; the validity checks and the line
    ''' parsers reject every other length.
    ''' </summary>
    Public GC_PWRRIREKI_DATALEN As Integer = 13
    Public GC_DMDRIREKI_DATALEN As Integer = 17
    Public GC_COMRIREKI_DATALEN As Integer = 15
    Public GC_UPDRIREKI_DATALEN As Integer = 15

''' <summary>
''' Unknown job numbers, such as 0, get the demand alarm file name, as in every dispatcher in this
''' module.
''' </summary>
Public Function DoRireki_MakeFileName(ByVal intJobNo As Integer, _
                                      ByVal intPageNo As Integer) As String
    ' 履歴ファイル名 - 書込み用ファイル名を作成
    Dim sFullName As String : sFullName = ""
    
    Select Case intJobNo
        Case GC_IF_RIREKI_JOB2
            ' COMエラー履歴ファイル
            sFullName = DoCOMRireki_MakeFileName(intPageNo)

        Case GC_IF_RIREKI_JOB3
            ' 変更設定履歴ファイル
            sFullName = DoUPDRireki_MakeFileName(intPageNo)

        Case GC_IF_RIREKI_JOB4
            ' 電源投入履歴ファイル
            sFullName = DoPWRRireki_MakeFileName(intPageNo)

        Case Else
            ' デマンド警報履歴ファイル
            sFullName = DoDMDRireki_MakeFileName(intPageNo)

    End Select

    DoRireki_MakeFileName = sFullName

End Function

''' <summary>
''' The timestamped names have an underscore and the KSPToday2 and KSPTime text after the page
''' digits. They are therefore at least 18 characters from the prefix on, and DoCheckRIREKIFileName
''' returns 0 for them.
''' </summary>
Public Function DoRireki_MakeFileName_YYYYMMDDHHmmSS(ByVal intJobNo As Integer, _
                                                     ByVal intPageNo As Integer) As String
' 履歴ファイル名 - ファイル名にYYYYMMDDhhmmssを含む
    Dim sFullName As String : sFullName = ""
    
    Select Case intJobNo
        Case GC_IF_RIREKI_JOB2
            ' COMエラー履歴ファイル
            sFullName = DoCOMRireki_MakeFileName_YYYYMMDDHHmmSS(intPageNo)

        Case GC_IF_RIREKI_JOB3
            ' 変更設定履歴ファイル
            sFullName = DoUPDRireki_MakeFileName_YYYYMMDDHHmmSS(intPageNo)

        Case GC_IF_RIREKI_JOB4
            ' 電源投入履歴ファイル
            sFullName = DoPWRRireki_MakeFileName_YYYYMMDDHHmmSS(intPageNo)

        Case Else
            ' デマンド警報履歴ファイル
            sFullName = DoDMDRireki_MakeFileName_YYYYMMDDHHmmSS(intPageNo)

    End Select

    DoRireki_MakeFileName_YYYYMMDDHHmmSS = sFullName

End Function

''' <summary>
''' This dispatches like DoRireki_MakeFileName, but through the 4Write builders, which run the
''' directory-creation step before returning the name.
''' </summary>
Public Function DoRireki_MakeFileName4Write(ByVal intJobNo As Integer, _
                                            ByVal intPageNo As Integer) As String
' 履歴ファイル名 - ファイル名にYYYYMMDDhhmmssを含まないで、該当ディレクトリが
'                   存在しないときは連鎖的にディレクトリを作成する

    Dim sFullName As String : sFullName = ""
    
    Select Case intJobNo
        Case GC_IF_RIREKI_JOB2
            ' COMエラー履歴ファイル
            sFullName = DoCOMRireki_MakeFileName4Write(intPageNo)

        Case GC_IF_RIREKI_JOB3
            ' 変更設定履歴ファイル
            sFullName = DoUPDRireki_MakeFileName4Write(intPageNo)

        Case GC_IF_RIREKI_JOB4
            ' 電源投入履歴ファイル
            sFullName = DoPWRRireki_MakeFileName4Write(intPageNo)

        Case Else
            ' デマンド警報履歴ファイル
            sFullName = DoDMDRireki_MakeFileName4Write(intPageNo)

    End Select

    DoRireki_MakeFileName4Write = sFullName

End Function

Public Function DoDMDRireki_MakeFileName(ByVal intPageNo As Integer) As String
' デマンド警報履歴(DMN_Rireki_XX.TXT)ファイル名作成 - 書込み用ファイル名を作成
    Dim sName As String : sName = ""

    ' An out-of-range page silently becomes page 1, so both 0 and 17 give "DMN_Rireki_01.TXT".
    If intPageNo < 1 Or intPageNo > GC_DMDRIREKI_PageMax Then
        intPageNo = 1
    End If
    ' ToString("00") pads the page to two digits: page 5 gives "DMN_Rireki_05.TXT", appended
    ' directly to the text from DoRetPath_DMDRIREKI.
    sName = DoRetPath_DMDRIREKI() & GC_DMDRIREKI_FilePart & _
            intPageNo.ToString("00") & GC_DMDRIREKI_FileExt

    DoDMDRireki_MakeFileName = sName

End Function

Public Function DoDMDRireki_MakeFileName_YYYYMMDDHHmmSS(ByVal intPageNo As Integer) As String
    ' デマンド警報履歴(DMN_Rireki_XX.TXT)ファイル名作成 - ファイル名にYYYYMMDDhhmmssを含む
    Dim sName As String : sName = ""

    If intPageNo < 1 Or intPageNo > GC_DMDRIREKI_PageMax Then
        intPageNo = 1
    End If
    ' The underscore and the KSPToday2 and KSPTime strings go between the page digits and the
    ' extension.
    sName = DoRetPath_DMDRIREKI() & GC_DMDRIREKI_FilePart & _
            intPageNo.ToString("00") & "_" & _
            KSPToday2() & KSPTime() & GC_DMDRIREKI_FileExt
    DoDMDRireki_MakeFileName_YYYYMMDDHHmmSS = sName

End Function

Public Function DoDMDRireki_MakeFileName4Write(ByVal intPageNo As Integer) As String
    ' デマンド警報履歴(DMN_Rireki_XX.TXT)ファイル名作成 - 
    '   書込み用ファイル名を作成
    ' 該当フォルダがないときのみ新規に作成する
    Dim sName As String : sName = ""
    Dim sts As Integer

    If intPageNo < 1 Or intPageNo > GC_DMDRIREKI_PageMax Then
        intPageNo = 1
    End If

    ' ファイル名生成
    sName = DoDMDRireki_MakeFileName(intPageNo)

    ' ファイルパスがなければ生成
    sts = KSPDoMakeCascadeDir2MakeFile2(sName)

    DoDMDRireki_MakeFileName4Write = sName

End Function

Public Function DoCOMRireki_MakeFileName(ByVal intPageNo As Integer) As String
' COM履歴(COM_Rireki_XX.TXT)ファイル名作成 - 書込み用ファイル名を作成
    Dim sName As String : sName = ""

    ' The same clamping and layout as the demand alarm builders, using the COM prefix and page
    ' limit.
    If intPageNo < 1 Or intPageNo > GC_COMRIREKI_PageMax Then
        intPageNo = 1
    End If
    sName = DoRetPath_COMRIREKI() & GC_COMRIREKI_FilePart & _
            intPageNo.ToString("00") & GC_COMRIREKI_FileExt

    DoCOMRireki_MakeFileName = sName

End Function

Public Function DoCOMRireki_MakeFileName_YYYYMMDDHHmmSS(ByVal intPageNo As Integer) As String
    ' COM履歴(COM_Rireki_XX.TXT)ファイル名作成 - ファイル名にYYYYMMDDhhmmssを含む
    Dim sName As String : sName = ""

    If intPageNo < 1 Or intPageNo > GC_COMRIREKI_PageMax Then
        intPageNo = 1
    End If
    sName = DoRetPath_COMRIREKI() & GC_COMRIREKI_FilePart & _
            intPageNo.ToString("00") & "_" & _
            KSPToday2() & KSPTime() & GC_COMRIREKI_FileExt
    DoCOMRireki_MakeFileName_YYYYMMDDHHmmSS = sName

End Function

Public Function DoCOMRireki_MakeFileName4Write(ByVal intPageNo As Integer) As String
    ' COM履歴(COM_Rireki_XX.TXT)ファイル名作成 - 
    '   書込み用ファイル名を作成
    ' 該当フォルダがないときのみ新規に作成する
    Dim sName As String : sName = ""
    Dim sts As Integer

    If intPageNo < 1 Or intPageNo > GC_COMRIREKI_PageMax Then
        intPageNo = 1
    End If

    ' ファイル名生成
    sName = DoCOMRireki_MakeFileName(intPageNo)

    ' ファイルパスがなければ生成
    sts = KSPDoMakeCascadeDir2MakeFile2(sName)

    DoCOMRireki_MakeFileName4Write = sName

End Function

Public Function DoUPDRireki_MakeFileName(ByVal intPageNo As Integer) As String
    ' 変更設定履歴(HEN_Rireki_XX.TXT)ファイル名作成 - 書込み用ファイル名を作成
    Dim sName As String : sName = ""

    If intPageNo < 1 Or intPageNo > GC_UPDRIREKI_PageMax Then
        intPageNo = 1
    End If
    sName = DoRetPath_UPDRIREKI() & GC_UPDRIREKI_FilePart & _
            intPageNo.ToString("00") & GC_UPDRIREKI_FileExt

    DoUPDRireki_MakeFileName = sName

End Function

Public Function DoUPDRireki_MakeFileName_YYYYMMDDHHmmSS(ByVal intPageNo As Integer) As String
    ' 変更設定履歴(HEN_Rireki_XX.TXT)ファイル名作成 - ファイル名にYYYYMMDDhhmmssを含む
    Dim sName As String : sName = ""

    If intPageNo < 1 Or intPageNo > GC_UPDRIREKI_PageMax Then
        intPageNo = 1
    End If
    sName = DoRetPath_UPDRIREKI() & GC_UPDRIREKI_FilePart & _
            intPageNo.ToString("00") & "_" & _
            KSPToday2() & KSPTime() & GC_UPDRIREKI_FileExt
    DoUPDRireki_MakeFileName_YYYYMMDDHHmmSS = sName

End Function

Public Function DoUPDRireki_MakeFileName4Write(ByVal intPageNo As Integer) As String
    ' 変更設定履歴(HEN_Rireki_XX.TXT)ファイル名作成 - 
    '   書込み用ファイル名を作成
    ' 該当フォルダがないときのみ新規に作成する
    Dim sName As String : sName = ""
    Dim sts As Integer

    If intPageNo < 1 Or intPageNo > GC_UPDRIREKI_PageMax Then
        intPageNo = 1
    End If

    ' ファイル名生成
    sName = DoUPDRireki_MakeFileName(intPageNo)

    ' ファイルパスがなければ生成
    sts = KSPDoMakeCascadeDir2MakeFile2(sName)

    DoUPDRireki_MakeFileName4Write = sName

End Function

Public Function DoPWRRireki_MakeFileName(ByVal intPageNo As Integer) As String
    ' 電源投入履歴(PWR_Rireki_XX.TXT)ファイル名作成 - 書込み用ファイル名を作成
    Dim sName As String : sName = ""

    If intPageNo < 1 Or intPageNo > GC_PWRRIREKI_PageMax Then
        intPageNo = 1
    End If
    sName = DoRetPath_PWRRIREKI() & GC_PWRRIREKI_FilePart & _
            intPageNo.ToString("00") & GC_PWRRIREKI_FileExt

    DoPWRRireki_MakeFileName = sName

End Function

Public Function DoPWRRireki_MakeFileName_YYYYMMDDHHmmSS(ByVal intPageNo As Integer) As String
    ' 電源投入履歴(PWR_Rireki_XX.TXT)ファイル名作成 - ファイル名にYYYYMMDDhhmmssを含む
    Dim sName As String : sName = ""

    If intPageNo < 1 Or intPageNo > GC_PWRRIREKI_PageMax Then
        intPageNo = 1
    End If
    sName = DoRetPath_PWRRIREKI() & GC_PWRRIREKI_FilePart & _
            intPageNo.ToString("00") & "_" & _
            KSPToday2() & KSPTime() & GC_PWRRIREKI_FileExt
    DoPWRRireki_MakeFileName_YYYYMMDDHHmmSS = sName

End Function

Public Function DoPWRRireki_MakeFileName4Write(ByVal intPageNo As Integer) As String
    ' 電源投入履歴(PWR_Rireki_XX.TXT)ファイル名作成 - 
    '   書込み用ファイル名を作成
    ' 該当フォルダがないときのみ新規に作成する
    Dim sName As String : sName = ""
    Dim sts As Integer

    If intPageNo < 1 Or intPageNo > GC_PWRRIREKI_PageMax Then
        intPageNo = 1
    End If

    ' ファイル名生成
    sName = DoPWRRireki_MakeFileName(intPageNo)

    ' ファイルパスがなければ生成
    sts = KSPDoMakeCascadeDir2MakeFile2(sName)

    DoPWRRireki_MakeFileName4Write = sName

End Function

''' <summary>
''' Each job number chooses the prefix, extension, name length and page limit of its kind; the check
''' itself is done by DoCheckRIREKIFileName_Sub.
''' </summary>
Public Function DoCheckRIREKIFileName(ByVal intJobNo As Integer, _
                                      ByVal isFullPath As String) As Integer
    ' ファイル名が履歴ファイル名の形式と一致するかを調べる
    ' 返り値 - 0:履歴ファイル名と一致しない
    '         n:Page番号(1-履歴ページMAX)

    Dim i As Integer : i = 0  ' 返り値
    
    Select Case intJobNo
        Case GC_IF_RIREKI_JOB2
            i = DoCheckRIREKIFileName_Sub(isFullPath, _
                                          GC_COMRIREKI_FilePart, _
                                          GC_COMRIREKI_FileExt, _
                                          GC_COMRIREKI_FILENAMELEN, _
                                          GC_COMRIREKI_PageMax)
        Case GC_IF_RIREKI_JOB3
            i = DoCheckRIREKIFileName_Sub(isFullPath, _
                                          GC_UPDRIREKI_FilePart, _
                                          GC_UPDRIREKI_FileExt, _
                                          GC_UPDRIREKI_FILENAMELEN, _
                                          GC_UPDRIREKI_PageMax)
        Case GC_IF_RIREKI_JOB4
            i = DoCheckRIREKIFileName_Sub(isFullPath, _
                                          GC_PWRRIREKI_FilePart, _
                                          GC_PWRRIREKI_FileExt, _
                                          GC_PWRRIREKI_FILENAMELEN, _
                                          GC_PWRRIREKI_PageMax)
        Case Else
            ' デマンド警報履歴ファイル
            i = DoCheckRIREKIFileName_Sub(isFullPath, _
                                          GC_DMDRIREKI_FilePart, _
                                          GC_DMDRIREKI_FileExt, _
                                          GC_DMDRIREKI_FILENAMELEN, _
                                          GC_DMDRIREKI_PageMax)
    End Select

    DoCheckRIREKIFileName = i

End Function

Public Function DoCheckRIREKIFileName_Sub(ByVal isFullPath As String, _
                                          ByVal sRIREKI_FilePart As String, _
                                          ByVal sRIREKI_FileExt As String, _
                                          ByVal intRIREKI_FILENAMELEN As Integer, _
                                          ByVal intRIREKI_PageMax As Integer) As Integer
    ' ファイル名が履歴ファイル名の形式と一致するかを調べる
    ' 返り値 - 0:履歴ファイル名と一致しない
    '         n:Page番号(1-履歴ページMAX)
    Dim sName As String
    Dim intTmp As Integer
    Dim i As Integer : i = 0  ' 返り値
    
    ' A path shorter than a bare name cannot contain one, so it is rejected at once.
    If isFullPath.Length < intRIREKI_FILENAMELEN Then Return i
    sName = ""
    ' Only the first occurrence of the prefix is used. If a directory name also contains the
    ' prefix, the tail runs past the bare name and the length test below rejects it.
    intTmp = isFullPath.IndexOf(sRIREKI_FilePart)
    If intTmp >= 0 Then
        sName = isFullPath.Substring(intTmp, isFullPath.Length - intTmp)
    Else
        Return i
    End If
    ' The tail from the prefix to the end must be exactly the bare name, so timestamped names or
    ' any text after the extension fail here.
    If sName.Length <> intRIREKI_FILENAMELEN Then
        Return i
    End If
    intTmp = sRIREKI_FileExt.Length
    ' The last characters must equal the configured extension, compared with the VB string
    ' operator.
    If sName.Substring(sName.Length - intTmp, intTmp) <> sRIREKI_FileExt Then
        Return i
    End If
    intTmp = sRIREKI_FilePart.Length
    If sName.Substring(0, intTmp) <> sRIREKI_FilePart Then
        Return i
    End If
    ' Val reads the two page characters: "...\COM_Rireki_07.TXT" gives 7, non-numeric text gives
    ' 0, and "1x" gives 1.
    i = CInt(Val(sName.Substring(intTmp, 2)))
    ' Pages above the limit, such as 17, and negatives, such as "-1", become 0. "00" also yields
    ' 0, the same value as no match.
    If i < 0 Or i > intRIREKI_PageMax Then
        i = 0
    End If
    DoCheckRIREKIFileName_Sub = i
End Function

''' <summary>
''' Each job number sends the line to the parser for its layout, and unknown numbers are parsed as
''' demand alarm lines.
''' </summary>
Public Sub DoGetPartsOfLine2Disp(ByVal intJobNo As Integer, _
                                 ByVal s1Line As String, _
                                 ByRef sYYYYMMDD As String, _
                                 ByRef sHHMM As String, _
                                 ByRef sSTATUS As String)
    ' 1行を解析してYYYYMMDDとHH:MMとWORDに分ける
    Select Case intJobNo
        Case GC_IF_RIREKI_JOB2
            DoGetPartsOfLine2Disp_COMRIREKI(s1Line, _
                                            sYYYYMMDD, _
                                            sHHMM, _
                                            sSTATUS)

        Case GC_IF_RIREKI_JOB3
            DoGetPartsOfLine2Disp_UPDRIREKI(s1Line, _
                                            sYYYYMMDD, _
                                            sHHMM, _
                                            sSTATUS)

        Case GC_IF_RIREKI_JOB4
            DoGetPartsOfLine2Disp_PWRRIREKI(s1Line, _
                                            sYYYYMMDD, _
                                            sHHMM, _
                                            sSTATUS)

        Case Else
            ' デマンド警報履歴ファイル
            DoGetPartsOfLine2Disp_DMDRIREKI(s1Line, _
                                            sYYYYMMDD, _
                                            sHHMM, _
                                            sSTATUS)

    End Select

End Sub

Public Sub DoGetPartsOfLine2Disp_DMDRIREKI(ByVal s1Line As String, _
                                           ByRef sYYYYMMDD As String, _
                                           ByRef sHHMM As String, _
                                           ByRef sSTATUS As String)
    ' 1行を解析してYYYYMMDDとHH:MMとWORDに分ける - DMDの場合
    Dim sT As String
    ' Demand alarm layout: character 0 is the record type, characters 1 to 10 are two digits each
    ' of year, month, day, hour and minute, and three two-character alarm codes follow at 11, 13
    ' and 15. For example, "22403150930A100A3" gives "2024/03/15", "09:30", and the A1 text
    ' followed by a space and the A3 text; the "00" adds nothing.
    If s1Line.Length = GC_DMDRIREKI_DATALEN Then
        ' Only two year digits are stored, so "20" is prefixed and a stored "24" is shown as 2024.
        sYYYYMMDD = "20" & s1Line.Substring(1, 2) & _
                    "/" & s1Line.Substring(3, 2) & _
                    "/" & s1Line.Substring(5, 2)
        sHHMM = s1Line.Substring(7, 2) & ":" & s1Line.Substring(9, 2)
        sSTATUS = DoConvertAlarm2Word(s1Line.Substring(11, 2))
        sT = DoConvertAlarm2Word(s1Line.Substring(13, 2))
        ' A code that converts to empty text is skipped, so no separator is added for it.
        If sT.Length <> 0 Then
            sSTATUS = sSTATUS & Space(1) & sT
        End If
        sT = DoConvertAlarm2Word(s1Line.Substring(15, 2))
        If sT.Length <> 0 Then
            sSTATUS = sSTATUS & Space(1) & sT
        End If
    Else
        ' A line of any other length clears all three outputs instead of failing in Substring.
        sYYYYMMDD = "" : sHHMM = "" : sSTATUS = ""
    End If

End Sub

Public Sub DoGetPartsOfLine2Disp_COMRIREKI(ByVal s1Line As String, _
                                           ByRef sYYYYMMDD As String, _
                                           ByRef sHHMM As String, _
                                           ByRef sSTATUS As String)
    ' 1行を解析してYYYYMMDDとHH:MMとWORDに分ける - COMERの場合
    Dim sT As String
    ' The COM layout matches the demand layout up to position 10, then has two error codes at 11
    ' and 13; "01" and "02" there give "CH01 CH02".
    If s1Line.Length = GC_COMRIREKI_DATALEN Then
        sYYYYMMDD = "20" & s1Line.Substring(1, 2) & _
                    "/" & s1Line.Substring(3, 2) & _
                    "/" & s1Line.Substring(5, 2)
        sHHMM = s1Line.Substring(7, 2) & ":" & s1Line.Substring(9, 2)
        sSTATUS = DoConvertComErr2Word(s1Line.Substring(11, 2))
        ' DoConvertComErr2Word returns text for every two-character code, so this second code is
        ' always appended.
        sT = DoConvertComErr2Word(s1Line.Substring(13, 2))
        If sT.Length <> 0 Then
            sSTATUS = sSTATUS & Space(1) & sT
        End If
    Else
        sYYYYMMDD = "" : sHHMM = "" : sSTATUS = ""
    End If

End Sub

Public Sub DoGetPartsOfLine2Disp_UPDRIREKI(ByVal s1Line As String, _
                                           ByRef sYYYYMMDD As String, _
                                           ByRef sHHMM As String, _
                                           ByRef sSTATUS As String)
    '--------------------------------------------------------------------------
    ' 1行を解析してYYYYMMDDとHH:MMとWORDに分ける - 変更設定履歴の場合
    '   ・目標設定時：　nnAyyyy/mm/dd/hh:mmmm
    '                   nn      :算定日1/2/3
    '       ----- B 冷房目標設定有効
    '       ----- C 暖房目標設定有効
    '       ----- D 冷房目標設定無効
    '       ----- E 暖房目標設定無効
    '       ----- F 目標未設定
    '   ・自動制御時：　xxyyyy/mm/dd/hh:mm
    '                   xx=ooooo
    '                     B:冷房自動温度設定有効
    '                     C:暖房自動温度設定有効
    '                     D:冷房自動温度設定無効
    '                     E:暖房自動温度設定無効
    '                     F:自動温度未設定
    '   複数の場合、間にカンマ(,)を挿入する

    If s1Line.Length = GC_UPDRIREKI_DATALEN Then
        ' Positions 7 and 8 hold the two characters shown in the time column, position 9 holds the
        ' mode flag, and positions 10 to 14 hold five setting codes.
        sYYYYMMDD = "20" & s1Line.Substring(1, 2) & _
                    "/" & s1Line.Substring(3, 2) & _
                    "/" & s1Line.Substring(5, 2)
        ' The flag "A" adds the target label after those two characters. Any other flag shows them
        ' alone, with no colon.
        If s1Line.Substring(9, 1) = "A" Then
            ' 目標設定モードのとき
            sHHMM = s1Line.Substring(7, 2) & "目標"
        Else
            ' 自動制御モードのとき
            sHHMM = s1Line.Substring(7, 2)
        End If
        ' The five codes are converted together; "B0F00" gives "AG,AC".
        sSTATUS = DoConvertUPD2Word(s1Line.Substring(10, 5))
    Else
        sYYYYMMDD = "" : sHHMM = "" : sSTATUS = ""
    End If

End Sub

Public Sub DoGetPartsOfLine2Disp_PWRRIREKI(ByVal s1Line As String, _
                                           ByRef sYYYYMMDD As String, _
                                           ByRef sHHMM As String, _
                                           ByRef sSTATUS As String)
    ' 1行を解析してYYYYMMDDとHH:MMとWORDに分ける - 電源投入履歴の場合
    If s1Line.Length = GC_PWRRIREKI_DATALEN Then
        ' A power-on line carries a single code at positions 11 and 12 after the same date and
        ' time fields.
        sYYYYMMDD = "20" & s1Line.Substring(1, 2) & _
                    "/" & s1Line.Substring(3, 2) & _
                    "/" & s1Line.Substring(5, 2)
        sHHMM = s1Line.Substring(7, 2) & ":" & s1Line.Substring(9, 2)
        sSTATUS = DoConvertPWR2Word(s1Line.Substring(11, 2))
    Else
        sYYYYMMDD = "" : sHHMM = "" : sSTATUS = ""
    End If

End Sub

Public Function DoCheckIfValidLine(ByVal intJobno As Integer, _
                                   ByVal sLine As String) As Integer
    ' 読み込んだ1行が有効データか調べる  0=有効 その他=無効
    Dim i As Integer
    ' The parsers check only the length, so the leading record-type character is checked only
    ' here. Power-on lines start with "1", demand alarm lines with "2", setting changes with "4",
    ' and COM errors with "5". A line is valid when 0 is returned and invalid when -1 is returned.
    Select Case intJobno
        Case GC_IF_RIREKI_JOB2
            i = DoCheckIfValidLine_COMRIREKI(sLine)

        Case GC_IF_RIREKI_JOB3
            i = DoCheckIfValidLine_UPDRIREKI(sLine)

        Case GC_IF_RIREKI_JOB4
            i = DoCheckIfValidLine_PWRRIREKI(sLine)

        Case Else
            ' デマンド警報履歴ファイル
            i = DoCheckIfValidLine_DMDRIREKI(sLine)

    End Select

    DoCheckIfValidLine = i

End Function

Private Function DoCheckIfValidLine_PWRRIREKI(ByVal sLine As String) As Integer
    ' 読み込んだ1行が有効データか調べる  0=有効 その他=無効 - 電源投入の場合
    Dim i As Integer : i = -1 ' エラー
    If sLine.Length <> GC_PWRRIREKI_DATALEN Then Return i
    If sLine.Substring(0, 1) <> "1" Then Return i

    DoCheckIfValidLine_PWRRIREKI = 0

End Function

Private Function DoCheckIfValidLine_DMDRIREKI(ByVal sLine As String) As Integer
    ' 読み込んだ1行が有効データか調べる  0=有効 その他=無効 - デマンド警報の場合
    Dim i As Integer : i = -1 ' エラー
    If sLine.Length <> GC_DMDRIREKI_DATALEN Then Return i
    If sLine.Substring(0, 1) <> "2" Then Return i

    DoCheckIfValidLine_DMDRIREKI = 0

End Function

Private Function DoCheckIfValidLine_UPDRIREKI(ByVal sLine As String) As Integer
    ' 読み込んだ1行が有効データか調べる  0=有効 その他=無効 - 変更設定履歴の場合
    Dim i As Integer : i = -1 ' エラー
    If sLine.Length <> GC_UPDRIREKI_DATALEN Then Return i
    If sLine.Substring(0, 1) <> "4" Then Return i

    DoCheckIfValidLine_UPDRIREKI = 0

End Function

Private Function DoCheckIfValidLine_COMRIREKI(ByVal sLine As String) As Integer
    ' 読み込んだ1行が有効データか調べる  0=有効 その他=無効 - COMエラーの場合
    Dim i As Integer : i = -1 ' エラー
    If sLine.Length <> GC_COMRIREKI_DATALEN Then Return i
    If sLine.Substring(0, 1) <> "5" Then Return i

    DoCheckIfValidLine_COMRIREKI = 0

End Function

''' <summary>
''' Unlike the name builders, this does not clamp the page. The default name has no extension, which
''' comes back separately in sExtName.
''' </summary>
Public Sub DoRIREKI_PrepareOpenDialog(ByVal intJobNo As Integer, _
                                      ByVal intPageNo As Integer, _
                                      ByRef sDefaultDir As String, _
                                      ByRef sDefaultFileName As String, _
                                      ByRef sExtName As String, _
                                      ByRef sDefaultFilter As String)
    ' Setting Dialog default Dir and file name and ext name
    Select Case intJobNo
        Case GC_IF_RIREKI_JOB2
            sDefaultDir = DoRetPath_COMRIREKI()
            sDefaultFileName = GC_COMRIREKI_FilePart & intPageNo.ToString("00")
            sExtName = GC_COMRIREKI_FileExt
            ' The filter uses the "description|pattern" form of file dialogs and matches .TXT
            ' files whose names start with the kind's prefix letters.
            sDefaultFilter = "通信エラー履歴ファイル(COM*.TXT)|COM*.TXT"

        Case GC_IF_RIREKI_JOB3
            sDefaultDir = DoRetPath_UPDRIREKI()
            sDefaultFileName = GC_UPDRIREKI_FilePart & intPageNo.ToString("00")
            sExtName = GC_UPDRIREKI_FileExt
            sDefaultFilter = "変更設定履歴ファイル(HEN*.TXT)|HEN*.TXT"

        Case GC_IF_RIREKI_JOB4
            sDefaultDir = DoRetPath_PWRRIREKI()
            sDefaultFileName = GC_PWRRIREKI_FilePart & intPageNo.ToString("00")
            sExtName = GC_PWRRIREKI_FileExt
            sDefaultFilter = "電源履歴ファイル(PWR*.TXT)|PWR*.TXT"

        Case Else
            sDefaultDir = DoRetPath_DMDRIREKI()
            sDefaultFileName = GC_DMDRIREKI_FilePart & intPageNo.ToString("00")
            sExtName = GC_DMDRIREKI_FileExt
            sDefaultFilter = "デマンド警報履歴ファイル(DMN*.TXT)|DMN*.TXT"

    End Select

End Sub

Public Function DoConvertAlarm2Word(ByVal sAlKIGOU As String) As String
    ' デマンド警報記号をWORD(日本語)に変換
    Dim sBuf As String : sBuf = ""

    If sAlKIGOU.Length <> 2 Then Return sBuf

    ' "00" gives empty text, "A2" gives the G_MSG_ALARM_02 text, and an unknown code such as "B7"
    ' is shown as "(B7)".
    Select Case sAlKIGOU
        Case "00"
            ' 正常は表示しない

        Case "A1"
            ' トリップ警報
            sBuf = G_MSG_ALARM_01

        Case "A2"
            ' スイッチオフ警報
            sBuf = G_MSG_ALARM_02

        Case "A3"
            ' デマンド警報
            sBuf = G_MSG_ALARM_03

        Case Else
            ' その他
            sBuf = "(" & sAlKIGOU & ")"

    End Select
    DoConvertAlarm2Word = sBuf

End Function

Public Function DoConvertComErr2Word(ByVal s2ComEr As String) As String
    '--------------------------------------------------------------------------
    ' COMエラーコードをWORD(日本語)に変換
    Dim sBuf As String : sBuf = ""

    ' Any two characters are accepted, so "03" becomes "CH03"; every other length gives empty
    ' text.
    If s2ComEr.Length <> 2 Then Return sBuf
    sBuf = "CH" & s2ComEr
    DoConvertComErr2Word = sBuf

End Function

Public Function DoConvertUPD2Word(ByVal s5UPDSET As String) As String
    '--------------------------------------------------------------------------
    ' 変更設定コードをWORD(日本語)に変換
    '   nnAyyyy/mm/dd/hh:mmmm
    '               nn      :算定日1/2/3
    '       ----- A 目標設定モード
    '       ----- B 冷房目標設定有効
    '       ----- C 暖房目標設定有効
    '       ----- D 冷房目標設定無効
    '       ----- E 暖房目標設定無効
    '       ----- F 目標未設定
    '
    Dim sBuf As String

    sBuf = ""
    If s5UPDSET.Length <> 5 Then Return sBuf

    ' Each of the five positions is mapped on its own. Characters other than B to F, such as "0",
    ' are skipped.
    For i As Integer = 1 To 5
        Dim sT As String
        Dim s1 As String

        sT = ""
        s1 = s5UPDSET.Substring(i - 1, 1)
        If s1 = "B" Then
            ' 冷房目標設定有効
            sT = "AG"
        ElseIf s1 = "C" Then
            ' 暖房目標設定有効
            sT = "ON"
        ElseIf s1 = "D" Then
            ' 冷房目標設定無効
            sT = "AF"
        ElseIf s1 = "E" Then
            ' 暖房目標設定無効
            sT = "CN"
        ElseIf s1 = "F" Then
            '目標未設定
            sT = "AC"
        End If
        ' Commas go only between entries, so a single match has no comma and no match gives an
        ' empty string.
        If sT.Length > 0 Then
            If sBuf.Length > 0 Then
                sBuf = sBuf & "," & sT
            Else
                sBuf = sBuf & sT
            End If
        End If
    Next

    DoConvertUPD2Word = sBuf

End Function

Public Function DoConvertPWR2Word(ByVal s2PWR As String) As String
    '--------------------------------------------------------------------------
    ' 電源履歴コードをWORD(日本語)に変換
    Dim sBuf As String : sBuf = ""

    If s2PWR.Length <> 2 Then Return sBuf

    ' Only the exact code "ON" has a label; every other two-character code gives empty text.
    If s2PWR = "ON" Then
        sBuf = "電源再投入"

    End If

    DoConvertPWR2Word = sBuf

End Function

End Module
