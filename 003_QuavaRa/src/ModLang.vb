Option Strict On
Option Explicit On
''' <summary>
''' Holds the per-screen texts, loaded from LANGUAGE.INI only when G_Language is not 0.
''' </summary>
Module ModLang
    ''' <summary>
    ''' InitLANGDefault joins this file name to G_MyPath with a backslash, so the INI is looked up
    ''' in the folder held in G_MyPath.
    ''' </summary>
    Private Const C_LANG_INI As String = "LANGUAGE.INI"
    ''' <summary>
    ''' Each _MAX value is the last index, not a count: 25 gives 26 entries, 0 to 25, read from keys
    ''' TEXT00 to TEXT25.
    ''' </summary>
    Public Const GC_COMMON_MAX As Integer = 25
    ''' <summary>
    ''' Literal bounds such as 25 here must equal their _MAX constant. The load and clear loops run
    ''' from 0 to _MAX, so a larger constant would index past the array.
    ''' </summary>
    Public G_COMMON(25) As String '汎用
    ''' <summary>
    ''' DoGetListName reads this value. 0 to 3 each pick a list name, and any other value yields an
    ''' empty name.
    ''' </summary>
    Public G_ListType As Integer '⇒OLD:Demand
    ''' <summary>
    ''' This array has no _MAX constant, and neither InitLANGClear nor InitLANGDefault touches it,
    ''' so the INI cannot change these titles. Entries 0 and 10 are never assigned.
    ''' </summary>
    Public G_Lang_ListTitle(10) As String
    Public Const GC_FRMLICENSE_MAX As Integer = 10
    Public G_FRMLICENSE(10) As String 'frmLicense.vb
    Public Const GC_FRMLICENSE2_MAX As Integer = 5
    Public G_FRMLICENSE2(5) As String 'frmLicense.vb
    Public Const GC_FRMVELMELINECODATAVIEWER_MAX As Integer = 60
    ''' <summary>
    ''' This array is sized from its constant, so raising GC_FRMVELMELINECODATAVIEWER_MAX grows the
    ''' array and both of its loops together. The arrays sized with a literal do not do that.
    ''' </summary>
    Public G_FRMVELMELINECODATAVIEWER(GC_FRMVELMELINECODATAVIEWER_MAX) As String '基本画面
    Public Const GC_FRMCALENDERSELECT_MAX As Integer = 15
    Public G_FRMCALENDERSELECT(GC_FRMCALENDERSELECT_MAX) As String 'カレンダー
    Public Const GC_FRMDISPDATAECO_MAX As Integer = 5
    Public G_FRMDISPDATAECO(5) As String 'エコデータ表示
    Public Const GC_FRMGRAPHSETTING_MAX As Integer = 10
    Public G_FRMGRAPHSETTING(10) As String 'エコグラフ表示画面
    Public Const GC_FRMMASCHANNEL_MAX As Integer = 10
    Public G_FRMMASCHANNEL(10) As String 'チャンネル登録
    Public Const GC_FRMMASCLIENT_MAX As Integer = 5
    Public G_FRMMASCLIENT(5) As String 'client登録
    Public Const GC_FRMMASGROUP_MAX As Integer = 10
    Public G_FRMMASGROUP(10) As String 'グループ登録
    Public Const GC_FRMMASINV_MAX As Integer = 5
    Public G_FRMMASINV(5) As String 'インバーター登録
    Public Const GC_FRMPOPUP_MAX As Integer = 5
    Public G_FRMPOPUP(5) As String 'POPUP
    Public Const GC_FRMPRINTECOEXCEL_MAX As Integer = 25
    Public G_FRMPRINTECOEXCEL(25) As String 'エコデータExcel出力
    Public Const GC_FRMPRINTTEMPERATUREEXCEL_MAX As Integer = 12
    Public G_FRMPRINTTEMPERATUREEXCEL(GC_FRMPRINTTEMPERATUREEXCEL_MAX) As String '温度データExcel出力

    ''' <summary>
    ''' Each call rereads the INI into the same arrays, so it can run again after G_Language changes
    ''' to another non-zero value. Switching back to 0 leaves the earlier texts in place, because
    ''' the guard returns before anything is cleared.
    ''' </summary>
    Public Sub InitLANG()
        ' In Japanese (0) nothing here runs, and the arrays stay unset.
        If G_Language = 0 Then Exit Sub

        ' The built-in list titles are set first. The INI texts are then cleared and reloaded, and
        ' that does not touch G_Lang_ListTitle.
        Call InitLANGDefault0()
        Call InitLANGClear()

        Call InitLANGDefault()
    End Sub

    ''' <summary>
    ''' Fills one array per INI section, where each section is named after its array without the G_
    ''' prefix. Each loop includes its _MAX index. Every section writes a separate array, so their
    ''' order does not matter.
    ''' </summary>
    Private Sub InitLANGDefault()
        ' The same path is passed to every read, so one file supplies all sections.
        Dim strDir As String = G_MyPath & "\" & C_LANG_INI
        Dim strSection As String
        Dim i As Integer

        strSection = "COMMON"
        For i = 0 To GC_COMMON_MAX
            ' Keys are "TEXT" plus a two-digit index, so i = 7 reads TEXT07 in [COMMON]. A missing
            ' key yields "".
            G_COMMON(i) = DoGetIniString2(strSection, "TEXT" & i.ToString("00"), "", strDir)
        Next

        strSection = "FRMVELMELINECODATAVIEWER"
        ' The "00" format only pads to at least two digits. Index 60 reads TEXT60, but a bound of
        ' 100 or more would read a three-digit key such as TEXT100.
        For i = 0 To GC_FRMVELMELINECODATAVIEWER_MAX
            G_FRMVELMELINECODATAVIEWER(i) = DoGetIniString2(strSection, "TEXT" & i.ToString("00"), "", strDir)
        Next

        strSection = "FRMCALENDERSELECT"
        For i = 0 To GC_FRMCALENDERSELECT_MAX
            G_FRMCALENDERSELECT(i) = DoGetIniString2(strSection, "TEXT" & i.ToString("00"), "", strDir)
        Next

        strSection = "FRMDISPDATAECO"
        For i = 0 To GC_FRMDISPDATAECO_MAX
            G_FRMDISPDATAECO(i) = DoGetIniString2(strSection, "TEXT" & i.ToString("00"), "", strDir)
        Next

        strSection = "FRMGRAPHSETTING"
        For i = 0 To GC_FRMGRAPHSETTING_MAX
            G_FRMGRAPHSETTING(i) = DoGetIniString2(strSection, "TEXT" & i.ToString("00"), "", strDir)
        Next

        strSection = "FRMLICENSE"
        For i = 0 To GC_FRMLICENSE_MAX
            G_FRMLICENSE(i) = DoGetIniString2(strSection, "TEXT" & i.ToString("00"), "", strDir)
        Next

        strSection = "FRMLICENSE2"
        For i = 0 To GC_FRMLICENSE2_MAX
            G_FRMLICENSE2(i) = DoGetIniString2(strSection, "TEXT" & i.ToString("00"), "", strDir)
        Next

        strSection = "FRMMASCHANNEL"
        For i = 0 To GC_FRMMASCHANNEL_MAX
            G_FRMMASCHANNEL(i) = DoGetIniString2(strSection, "TEXT" & i.ToString("00"), "", strDir)
        Next

        strSection = "FRMMASCLIENT"
        For i = 0 To GC_FRMMASCLIENT_MAX
            G_FRMMASCLIENT(i) = DoGetIniString2(strSection, "TEXT" & i.ToString("00"), "", strDir)
        Next

        strSection = "FRMMASGROUP"
        For i = 0 To GC_FRMMASGROUP_MAX
            G_FRMMASGROUP(i) = DoGetIniString2(strSection, "TEXT" & i.ToString("00"), "", strDir)
        Next

        strSection = "FRMMASINV"
        For i = 0 To GC_FRMMASINV_MAX
            G_FRMMASINV(i) = DoGetIniString2(strSection, "TEXT" & i.ToString("00"), "", strDir)
        Next

        strSection = "FRMPOPUP"
        For i = 0 To GC_FRMPOPUP_MAX
            G_FRMPOPUP(i) = DoGetIniString2(strSection, "TEXT" & i.ToString("00"), "", strDir)
        Next

        strSection = "FRMPRINTECOEXCEL"
        For i = 0 To GC_FRMPRINTECOEXCEL_MAX
            G_FRMPRINTECOEXCEL(i) = DoGetIniString2(strSection, "TEXT" & i.ToString("00"), "", strDir)
        Next

        strSection = "FRMPRINTTEMPERATUREEXCEL"
        ' With a bound of 12 this reads 13 keys, TEXT00 to TEXT12.
        For i = 0 To GC_FRMPRINTTEMPERATUREEXCEL_MAX
            G_FRMPRINTTEMPERATUREEXCEL(i) = DoGetIniString2(strSection, "TEXT" & i.ToString("00"), "", strDir)
        Next

    End Sub

    ''' <summary>
    ''' The check repeats the one in InitLANG, so a direct call in Japanese mode leaves the titles
    ''' unset. These titles are fixed English text and do not come from the INI.
    ''' </summary>
    Private Sub InitLANGDefault0()
        If G_Language = 0 Then Exit Sub
        ' Only indexes 1 to 9 are set, and 6 to 9 are minute-offset headings.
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

    ''' <summary>
    ''' Walks the same arrays and bounds as InitLANGDefault. An array added to one of them needs a
    ''' matching loop in the other, so that both cover the same entries.
    ''' </summary>
    Private Sub InitLANGClear()
        Dim i As Integer

        ' 25 is the same value as GC_COMMON_MAX.
        For i = 0 To 25
            G_COMMON(i) = ""
        Next

        For i = 0 To GC_FRMVELMELINECODATAVIEWER_MAX
            G_FRMVELMELINECODATAVIEWER(i) = ""
        Next

        For i = 0 To GC_FRMCALENDERSELECT_MAX
            G_FRMCALENDERSELECT(i) = ""
        Next

        For i = 0 To GC_FRMDISPDATAECO_MAX
            G_FRMDISPDATAECO(i) = ""
        Next

        For i = 0 To GC_FRMGRAPHSETTING_MAX
            G_FRMGRAPHSETTING(i) = ""
        Next

        For i = 0 To GC_FRMLICENSE_MAX
            G_FRMLICENSE(i) = ""
        Next

        For i = 0 To GC_FRMLICENSE2_MAX
            G_FRMLICENSE2(i) = ""
        Next

        For i = 0 To GC_FRMMASCHANNEL_MAX
            G_FRMMASCHANNEL(i) = ""
        Next

        For i = 0 To GC_FRMMASCLIENT_MAX
            G_FRMMASCLIENT(i) = ""
        Next

        For i = 0 To GC_FRMMASGROUP_MAX
            G_FRMMASGROUP(i) = ""
        Next

        For i = 0 To GC_FRMMASINV_MAX
            G_FRMMASINV(i) = ""
        Next

        For i = 0 To GC_FRMPOPUP_MAX
            G_FRMPOPUP(i) = ""
        Next

        For i = 0 To GC_FRMPRINTECOEXCEL_MAX
            G_FRMPRINTECOEXCEL(i) = ""
        Next

        For i = 0 To GC_FRMPRINTTEMPERATUREEXCEL_MAX
            G_FRMPRINTTEMPERATUREEXCEL(i) = ""
        Next

    End Sub

    ''' <summary>
    ''' Handles G_ListType 0 to 3. Any other value returns "", and any non-zero G_Language gives the
    ''' English name.
    ''' </summary>
    Public Function DoGetListName() As String
        ' Japanese names are returned only for G_Language = 0. For example, G_Language = 1 with
        ' G_ListType = 2 returns "Monthly Eco Data View".
        If G_Language = 0 Then
            Select Case G_ListType
                Case 0 : Return "エコデータ日別表示"
                Case 1 : Return "エコデータ週別表示"
                Case 2 : Return "エコデータ月別表示"
                Case 3 : Return "温度データ日別表示"
            End Select
        Else
            Select Case G_ListType
                Case 0 : Return "Daily Eco Data View"
                Case 1 : Return "Weekly Eco Data View"
                Case 2 : Return "Monthly Eco Data View"
                Case 3 : Return "Daily Temperature Data View"
            End Select
        End If
        ' Reached when no Case matched in either branch, for example G_ListType = 4 or -1.
        Return ""
    End Function
End Module
