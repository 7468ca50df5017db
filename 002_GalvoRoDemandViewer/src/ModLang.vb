''' <summary>
''' Holds the screen text tables and list titles, filled according to G_Language from ModLanguage,
''' so that value must be set before InitLANG runs. For English, InitLANG loads the COMMON,
''' FRMLICENSE and FRMLICENSE2 tables from LANGUAGE.INI and sets English list titles. Japanese
''' titles come only from InitLANGDefault. DoGetListName combines G_Language with G_ListType to
''' choose the list heading.
''' </summary>
Module ModLang

#Region "言語設定"
    '*** 画面用多言語ファイル用 ***
    Public G_ListType As Integer = 0 'List Type(0:日別,1:週別,2:月別･･･）

    ''' <summary>
    ''' Upper bound 10 gives slots 0 to 10, but only slots 1 to 9 are assigned, by InitLANG or
    ''' InitLANGDefault.
    ''' </summary>
    Public G_Lang_ListTitle() As String = New String(10) {}
    '' リストエリア　タイトル

    'コモンメッセージ用
    Public G_COMMON(15) As String
    ''' <summary>
    ''' Each MAX constant must equal its array's upper bound, because the loops run 0 To MAX
    ''' inclusive. G_COMMON(15) has 16 slots, read from keys TEXT00 to TEXT15. A MAX above the bound
    ''' throws IndexOutOfRangeException, and one below it leaves the top slots unfilled.
    ''' </summary>
    Public Const GC_COMMON_MAX As Integer = 15  '最大数

    Public G_FRMVELMELINECODATAVIEWER(10) As String
    Public Const GC_FRMVELMELINECODATAVIEWER_MAX As Integer = 10  '最大数

    Public G_FRMCALENDERSELECT(15) As String
    Public Const GC_FRMCALENDERSELECT_MAX As Integer = 15  '最大数

    Public G_FRMDISPDATAECO(5) As String
    Public Const GC_FRMDISPDATAECO_MAX As Integer = 5  '最大数

    Public G_FRMGRAPHSETTING(10) As String
    Public Const GC_FRMGRAPHSETTING_MAX As Integer = 10  '最大数

    '"BAの英語化　ライセンスメッセージ"
    Public G_FRMLICENSE(10) As String
    Public Const GC_FRMLICENSE_MAX As Integer = 10  '最大数

    '"BAの英語化　ライセンスメッセージ2"
    Public G_FRMLICENSE2(5) As String
    Public Const GC_FRMLICENSE2_MAX As Integer = 5  '最大数

    Public Sub InitLANGClear()
        Dim strPath As String
        Dim strSection As String
        Dim intCnt As Integer

        ' The ini file is looked up in the G_MyPath folder.
        strPath = G_MyPath & "\" & "LANGUAGE.INI"

        '"COMMON用多言語情報"
        For intCnt = 0 To GC_COMMON_MAX
            G_COMMON(intCnt) = ""
        Next intCnt

        For intCnt = 0 To GC_FRMLICENSE_MAX
            G_FRMLICENSE(intCnt) = ""
        Next intCnt

        For intCnt = 0 To GC_FRMLICENSE2_MAX
            G_FRMLICENSE2(intCnt) = ""
        Next intCnt

        '"COMMON用多言語情報"
        strSection = "COMMON"
        For intCnt = 0 To GC_COMMON_MAX
            ' ToString("00") pads the index to two digits, so slot 7 reads key "TEXT07" in the
            ' named section.
            G_COMMON(intCnt) = DoGetIniString2(strSection, "TEXT" & intCnt.ToString("00"), "", strPath)
        Next intCnt

        strSection = "FRMLICENSE"
        For intCnt = 0 To GC_FRMLICENSE_MAX
            G_FRMLICENSE(intCnt) = DoGetIniString2(strSection, "TEXT" & intCnt.ToString("00"), "", strPath)
        Next intCnt

        strSection = "FRMLICENSE2"
        For intCnt = 0 To GC_FRMLICENSE2_MAX
            G_FRMLICENSE2(intCnt) = DoGetIniString2(strSection, "TEXT" & intCnt.ToString("00"), "", strPath)
        Next intCnt

    End Sub

    '----------------------------------
    ' 言語ファイル画面設定情報を取得
    '----------------------------------
    Public Sub InitLANG()

        ' Japanese (0) returns before anything is loaded, so the tables keep their previous
        ' contents and the titles must come from InitLANGDefault.
        If (G_Language = 0) Then
            Exit Sub
        End If

        Call InitLANGClear()

        ' These titles overwrite, in English, the same slots InitLANGDefault fills in Japanese.
        G_Lang_ListTitle(1) = "Power Consumption (kW)"
        G_Lang_ListTitle(2) = "Controlled Power (kW)"
        G_Lang_ListTitle(3) = "Operating Time (seconds)"
        G_Lang_ListTitle(4) = "Control Time (seconds)"
        G_Lang_ListTitle(5) = "Stop Time (seconds)"
        G_Lang_ListTitle(6) = "+00min"
        G_Lang_ListTitle(7) = "+07 min"
        G_Lang_ListTitle(8) = "+15 min"
        G_Lang_ListTitle(9) = "+22 min"
    End Sub

    Public Sub InitLANGDefault()
        '--------------------------------------------------
        '  日本語の場合用にデフォルトのリスト用タイトルを設定する
        '--------------------------------------------------

        G_Lang_ListTitle(1) = "使用電力(kw)"
        G_Lang_ListTitle(2) = "制御電力(kw)"
        G_Lang_ListTitle(3) = "稼働時間(秒)"
        G_Lang_ListTitle(4) = "制御時間(秒)"
        G_Lang_ListTitle(5) = "停止時間(秒)"
        G_Lang_ListTitle(6) = "+00分"
        G_Lang_ListTitle(7) = "+07分"
        G_Lang_ListTitle(8) = "+15分"
        G_Lang_ListTitle(9) = "+22分"
    End Sub

    ''' <summary>
    ''' Both languages map list types 0 to 3 to the same four views: daily, weekly and monthly eco
    ''' data, and daily temperature data.
    ''' </summary>
    Public Function DoGetListName() As String
        If G_Language = 0 Then
            Select Case G_ListType
                Case 0
                    Return "エコデータ日別表示"
                Case 1
                    Return "エコデータ週別表示"
                Case 2
                    Return "エコデータ月別表示"
                Case 3
                    Return "温度データ日別表示"
                ' Any G_ListType outside 0 to 3 yields an empty title.
                Case Else
                    Return ""
            End Select
        Else
            Select Case G_ListType
                Case 0
                    Return "Daily Eco Data View"
                Case 1
                    Return "Weekly Eco Data View"
                Case 2
                    Return "Monthly Eco Data View"
                Case 3
                    Return "Daily Temperature Data View"
                Case Else
                    Return ""
            End Select
        End If
    End Function

#End Region


End Module
