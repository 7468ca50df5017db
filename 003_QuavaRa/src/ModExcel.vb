' Fills Excel report templates with monthly energy data, saves them as .xls files, and keeps two
' output switches in EXCELOUT.INI. DoExelOutReadINI and DoExelOutSaveINI load and store G_ExcelOut
' and G_outPutLastFlag. ReadExcel, ReadExcel_OLD and ReadExcel2 read these switches to decide
' whether Excel is shown, whether the workbook is closed and whether Excel quits. Template names
' come from G_ExlFile, so DoExcelFileNameInit1 (report types 1–4) or DoExcelFileNameInit2 (slot 6)
' must fill it before a report runs. Output names come from DoMakeExcelOutFullPath and the
' selected year, month and group/channel globals. Each report builds zero-based Object arrays in
' memory and writes each block to a worksheet Range in one assignment, handing Range, sheet, book
' and application objects to MRComObject once used.
Imports System.IO


Module ModExcel

    ''' <summary>
    ''' Folder prefix for template workbooks, joined directly to a G_ExlFile entry that already
    ''' begins with "\", so it should carry no trailing separator.
    ''' </summary>
    Public G_TemplateDir As String
    ''' <summary>
    ''' Folder prefix for saved reports; the names appended to it (from
    ''' DoRetXLSNameWithLocationName, or "\DemmandList" in ReadExcel2) already begin with "\".
    ''' </summary>
    Public G_OutputDir As String

    ''' <summary>
    ''' Appended to template names built from G_ExlFile and to output names from
    ''' DoMakeExcelOutFullPath and ReadExcel2.
    ''' </summary>
    Const C_XLS_EXTNAME = ".xls"

    ''' <summary>
    ''' Looked up directly under G_MyPath by both the read and the save routine, which use the same
    ''' path and the ACTION section.
    ''' </summary>
    Const C_EXCELOUTINIFILE = "EXCELOUT.INI"
#Region "２次元アレイ"
    ''' <summary>
    ''' Slots 1–4 hold report template names, each starting with "\", set by DoExcelFileNameInit1
    ''' for the current G_Language. Slot 5 is set to an empty string and slot 6 to "\Template" by
    ''' DoExcelFileNameInit2. Slot 0 is never assigned here, and an index above 6 throws when read.
    ''' </summary>
    Private G_ExlFile(6) As String
#End Region

    ''' <summary>
    ''' In ReadExcel, 0 shows Excel while cells are filled; any other value keeps it hidden until
    ''' the save, after which the switch further down decides visibility and quitting. ReadExcel_OLD
    ''' and ReadExcel2 instead show Excel only when the value is above 0.
    ''' </summary>
    Public G_ExcelOut As Integer = 0
    ''' <summary>
    ''' Starts at 1. In ReadExcel, 0 closes the workbook after saving and becomes the default for
    ''' the quit decision. In ReadExcel_OLD, any value other than 1 closes the book and quits Excel.
    ''' </summary>
    Public G_outPutLastFlag As Integer = 1


    ''' <summary>
    ''' Loads both switches from EXCELOUT.INI, so values in the file replace the field initializers
    ''' before any report is made.
    ''' </summary>
    Public Sub DoInitExcelOut()
        DoExelOutReadINI()
    End Sub

    '========================================================================================
    '
    '   機能：EXCELOUT.INIを読み込む処理
    '
    '========================================================================================
    Public Sub DoExelOutReadINI()
        Dim StrfilePath As String
        Dim StrSection As String

        ' Builds the same path and section as DoExelOutSaveINI, so whatever that routine writes is
        ' what this one reads back.
        StrfilePath = G_MyPath & "\" & C_EXCELOUTINIFILE
        StrSection = "ACTION"

        ' Each key is passed together with the field's current value as text. Val turns the
        ' returned text into a number, giving 0 for empty or non-numeric text, so such an entry
        ' sets the switch to 0.
        G_outPutLastFlag = Val(KSPDoGetIniString2(StrSection, "OUTLASTFLAG", G_outPutLastFlag.ToString, StrfilePath))
        G_ExcelOut = Val(KSPDoGetIniString2(StrSection, "EXCELOUT", G_ExcelOut.ToString, StrfilePath))

    End Sub
    '========================================================================================
    '
    '   機能：EXCELOUT.INIに書き込む処理
    '
    '========================================================================================
    Public Sub DoExelOutSaveINI()
        Dim StrfilePath As String
        Dim StrSection As String

        StrfilePath = G_MyPath & "\" & C_EXCELOUTINIFILE
        StrSection = "ACTION"

        ' Writes both switches as decimal text under ACTION, using the same keys that
        ' DoExelOutReadINI reads.
        KSPDoSetIniString(StrSection, "OUTLASTFLAG", G_outPutLastFlag.ToString, StrfilePath)
        KSPDoSetIniString(StrSection, "EXCELOUT", G_ExcelOut.ToString, StrfilePath)

    End Sub

    '-----------------------------------------------------------------------

    Private Function DoMakeExcelOutFullPath(ByVal intXlsType As Integer) As String
        ' Result has the form G_OutputDir\<location>_<report
        ' name><G_SelectY><G_SelectM>[suffix].xls. The suffix is present only for group or channel
        ' selection.
        Dim strBufVALUE As String

        ' Refreshes G_ExlFile from the current G_Language. The name built here does not use
        ' G_ExlFile, but later ReadExcel calls open their templates through it.
        DoExcelFileNameInit1()

        ' Plain name without suffix, kept for any G_ShiteiType other than 2 or 4.
        strBufVALUE = G_OutputDir & DoRetXLSNameWithLocationName(intXlsType) & G_SelectY & G_SelectM & C_XLS_EXTNAME
        ' With G_ShiteiType = 2 and G_ShiteiNo = 3 the name ends in "_GROUP03.xls", and type 4
        ' gives "_CH03.xls". ToString("00") pads to two digits but never truncates, so 123 gives
        ' "_GROUP123".
        Select Case G_ShiteiType
            Case 2  'グループ
                strBufVALUE = G_OutputDir & DoRetXLSNameWithLocationName(intXlsType) & G_SelectY & G_SelectM & "_GROUP" & G_ShiteiNo.ToString("00") & C_XLS_EXTNAME
            Case 4  'チャネル
                strBufVALUE = G_OutputDir & DoRetXLSNameWithLocationName(intXlsType) & G_SelectY & G_SelectM & "_CH" & G_ShiteiNo.ToString("00") & C_XLS_EXTNAME
        End Select

        Return strBufVALUE

    End Function

    '---------------------------------------------------------
    '表名に　場所名を加えるルーチン
    '---------------------------------------------------------
    Private Function DoRetXLSNameWithLocationName(ByVal intXlsType As Integer) As String

        ' Starts with "\" so the caller can append it straight to G_OutputDir. The text for group
        ' G_CurrentGRPNo comes from DoMultiGRP_RetLocName and is followed by an underscore.
        Dim BufVALUE As String = "\" & DoMultiGRP_RetLocName(G_CurrentGRPNo) & "_"

        ' Japanese uses literal report names; any other language takes entries 9–12 of
        ' G_FRMPRINTECOEXCEL, in the same order as DoExcelFileNameInit1 uses them.
        If G_Language = E_LANG.JAPANESE Then
            Select Case intXlsType
                Case 1
                    BufVALUE &= "稼動時間状況一覧表"
                Case 2
                    BufVALUE &= "月間使用電力量状況グラフ"
                Case 3
                    BufVALUE &= "消費電力一覧表"
                Case 4
                    BufVALUE &= "制御電力一覧表"
            End Select
        Else
            ' A type outside 1–4 adds no report name, leaving only "\<location>_".
            Select Case intXlsType
                Case 1
                    BufVALUE &= G_FRMPRINTECOEXCEL(9)  '稼働時間状況一覧表
                Case 2
                    BufVALUE &= G_FRMPRINTECOEXCEL(10)  '月間使用電力量状況グラフ
                Case 3
                    BufVALUE &= G_FRMPRINTECOEXCEL(11)  '消費電力一覧表
                Case 4
                    BufVALUE &= G_FRMPRINTECOEXCEL(12)  '制御電力一覧表
            End Select

        End If

        Return BufVALUE
    End Function
    '==================================================================
    Public Sub DoExcelFileNameInit1()
        ' Must run before ReadExcel opens a type 1–4 template, because that path is G_TemplateDir
        ' & G_ExlFile(XlsType) & ".xls". The names match those in DoRetXLSNameWithLocationName, so
        ' a template and its output share the report name.
        If G_Language = E_LANG.JAPANESE Then
            G_ExlFile(1) = "\稼動時間状況一覧表"
            G_ExlFile(2) = "\月間使用電力量状況グラフ"
            G_ExlFile(3) = "\消費電力一覧表"
            G_ExlFile(4) = "\制御電力一覧表"

        Else
            G_ExlFile(1) = "\" & G_FRMPRINTECOEXCEL(9)  '稼働時間状況一覧表
            G_ExlFile(2) = "\" & G_FRMPRINTECOEXCEL(10)  '月間使用電力量状況グラフ
            G_ExlFile(3) = "\" & G_FRMPRINTECOEXCEL(11)  '消費電力一覧表
            G_ExlFile(4) = "\" & G_FRMPRINTECOEXCEL(12)  '制御電力一覧表
        End If

        ' Slot 5 is reset to an empty string on every call.
        G_ExlFile(5) = ""

    End Sub

    Public Sub DoExcelFileNameInit2()
        ' Only ReadExcel2 reads slot 6, through its local intLanguage fixed at 6, so this must run
        ' before ReadExcel2. DoExcelFileNameInit1 leaves slot 6 untouched.
        G_ExlFile(6) = "\Template"
    End Sub

    '========================================================================================
    '   Excel関連
    '       機能：  Excelアプリケーションを起動し、ブックを操作します｡
    '========================================================================================
    Public Sub ReadExcel(ByVal XlsType As Integer)
        '
        '   ローカル変数定義
        '
        Dim ExcelOutFlag As Integer = G_outPutLastFlag
        ' Declared outside the Try so the Catch block can reach it. It stays Nothing if creating
        ' Excel throws, and the Catch checks for that.
        Dim ExcelAppObj As Excel.Application = Nothing


        Try

            ' A new Excel instance is started on each call.
            ExcelAppObj = New Excel.Application
            Dim ExcelWrkbksObj As Excel.Workbooks = ExcelAppObj.Workbooks
            Dim ExcelWrkBookObj As Excel.Workbook
            Dim strBuf As String


            ' G_ExlFile(XlsType) must already be filled by DoExcelFileNameInit1. The refresh
            ' inside DoMakeExcelOutFullPath happens only after this open.
            strBuf = G_TemplateDir & G_ExlFile(XlsType) & C_XLS_EXTNAME
            ExcelWrkBookObj = ExcelWrkbksObj.Open(strBuf)

            Dim ExcelWksAllObj As Excel.Sheets = ExcelWrkBookObj.Worksheets
            ' Every write below goes to the first worksheet by position, so the template's data
            ' sheet must come first.
            Dim ExcelWksObj As Excel.Worksheet = ExcelWksAllObj.Item(1)

            '-------------------------------------------------------------------------------------
            '   phase 3+    出力先が選択された場合の処理
            '-------------------------------------------------------------------------------------
            '＊2011.04.12 prn 発明に対応するため変更
            If G_ExcelOut = 0 Then
                ' G_ExcelOut 0 lets the user watch the cells fill; any other value keeps Excel
                ' hidden through the save.
                ExcelAppObj.Visible = True
            Else
                ExcelAppObj.Visible = False
            End If
            ' Runs after the template opens and before any G_Eco* value below is read.
            DoGetEcoData()
            '-------------------------------------------------------------------------------------
            '   phase 4 - フルパス編集（c:\temp\test.xls等を設定する部分）
            '-------------------------------------------------------------------------------------
            Dim strExcelOutDir As String
            ' The output path is built before the data is written; building it also refreshes
            ' G_ExlFile.
            strExcelOutDir = DoMakeExcelOutFullPath(XlsType)
            Select Case XlsType
                Case 1  '稼働時間状況一覧表

                    ' Date block for B5:C95 (91 rows). Day d goes to row index (d−1)*3, so day 1
                    ' lands on row 5 and day 31 on row 95. The two rows after each date stay
                    ' Nothing and are written blank.
                    Dim mtxHIData(30 * 3, 2) As Object
                    ' Block for E5:BA97. For hour h, indexes 2h and 2h+1 hold its two values; hour
                    ' 23 uses 46 and 47 (columns AY, AZ). Index 48 holds the daily total in column
                    ' BA.
                    Dim mtxXYData(30 * 3 + 2, (24 * 2) + 1) As Object
                    ' Three-by-one block for the grand totals in BA98:BA100, directly below the
                    ' last day's three rows.
                    Dim mtxGOKEI(2, 0) As Object

                    Dim rangeObj As Excel.Range = _
                        ExcelWksObj.Range("B5:C95")


                    Dim intRecNo As Integer = 0

                    ' Fixed 31-pass loop: index 0–30 maps to day numbers 1–31 whatever the month
                    ' length.
                    Do While intRecNo <= 30

                        Dim intDay As Integer = intRecNo + 1
                        Dim intLineNoKey As Integer = intRecNo * 3

                        Dim intColCount As Integer = 0
                        ' Format with an empty format string gives plain number text, e.g. 7
                        ' becomes "7".
                        mtxHIData(intLineNoKey, intColCount) = Format(intDay, "")
                        intColCount = 1
                        mtxHIData(intLineNoKey, intColCount) = DoDayString(intDay)

                        ' Passes the report type, a step label and the day to
                        ' FrmPrintEcoExcel.DoDispStatus; −1 fills an index that does not apply.
                        FrmPrintEcoExcel.DoDispStatus(XlsType, "1.日付", intDay, -1)
                        intRecNo += 1
                    Loop

                    ' One bulk assignment writes the whole block. Excel puts element (r, c) at row
                    ' r and column c counted from the range's top-left cell, so the zero-based
                    ' indexes above are sheet offsets.
                    rangeObj.Value = mtxHIData

                    ' MRComObject takes the variable ByRef and sets it to Nothing, which is why
                    ' rangeObj is reassigned right after each release.
                    MRComObject(rangeObj)

                    rangeObj = ExcelWksObj.Range("E5:BA97")

                    intRecNo = 0
                    '------------------------------------------------
                    '   荷重値を転記する
                    '------------------------------------------------
                    Do While intRecNo <= 30
                        Dim intDay As Integer = intRecNo + 1
                        Dim intLineNoKey As Integer

                        Dim intHour As Integer = 0
                        ' Integer = Nothing is 0. The hour loop overwrites it, and its last value,
                        ' 47 after hour 23, is the base for the total column below.
                        Dim intColCount As Integer = Nothing
                        ' Post-tested loop, so hours 0–23 each run exactly once.
                        Do
                            '稼働時間
                            intLineNoKey = intRecNo * 3 + 0 '稼働時間の論理行№キー
                            ' Each hour takes two adjacent columns. For hour 5, indexes 10 and 11
                            ' (columns O and P) receive slots 1 and 2 of the source array; the
                            ' control and stop rows repeat the pattern one and two rows lower.
                            intColCount = intHour * 2
                            mtxXYData(intLineNoKey, intColCount) = G_EcoShiyouTimeSum(intDay, intHour, 1)
                            intColCount += 1
                            mtxXYData(intLineNoKey, intColCount) = G_EcoShiyouTimeSum(intDay, intHour, 2)
                            '制御時間
                            intLineNoKey = intRecNo * 3 + 1 '制御時間の論理行№キー
                            intColCount = intHour * 2
                            mtxXYData(intLineNoKey, intColCount) = G_EcoSeigyoTimeSum(intDay, intHour, 1)
                            intColCount += 1
                            mtxXYData(intLineNoKey, intColCount) = G_EcoSeigyoTimeSum(intDay, intHour, 2)
                            '停止時間
                            intLineNoKey = intRecNo * 3 + 2 '停止時間の論理行№キー
                            intColCount = intHour * 2
                            mtxXYData(intLineNoKey, intColCount) = G_EcoTeishiTimeSum(intDay, intHour, 1)
                            intColCount += 1
                            mtxXYData(intLineNoKey, intColCount) = G_EcoTeishiTimeSum(intDay, intHour, 2)
                            ' Reports the day index and hour index of the cell just filled.
                            FrmPrintEcoExcel.DoDispStatus(XlsType, "2.データ", intRecNo, intHour)
                            intHour += 1
                        Loop While intHour <= 23
                        '計の転記

                        '稼働時間
                        intLineNoKey = intRecNo * 3        '稼働時間の論理行№キー
                        ' 47 + 1 = 48, column BA, just right of hour 23's second column. The same
                        ' index serves all three rows of the day.
                        intColCount += 1
                        mtxXYData(intLineNoKey, intColCount) = G_EcoShiyouTimeKei(intDay)

                        intLineNoKey += 1                  '制御時間の論理行№キー
                        mtxXYData(intLineNoKey, intColCount) = G_EcoSeigyoTimeKei(intDay)

                        intLineNoKey += 1                  '停止時間の論理行№キー
                        mtxXYData(intLineNoKey, intColCount) = G_EcoTeishiTimeKei(intDay)


                        intRecNo += 1
                    Loop

                    '   最大値、最少値の出力
                    rangeObj.Value = mtxXYData
                    MRComObject(rangeObj)

                    '-------------------------------------------------------------------------------
                    '   稼働時間総合計を出力
                    '-------------------------------------------------------------------------------
                    rangeObj = ExcelWksObj.Range("BA98:BA100")
                    ' Grand totals for operating, control and stop time go to BA98, BA99 and BA100
                    ' in that order.
                    mtxGOKEI(0, 0) = G_EcoShiyouTimeGouKei
                    mtxGOKEI(1, 0) = G_EcoSeigyoTimeGouKei
                    mtxGOKEI(2, 0) = G_EcoTeishiTimeGouKei

                    rangeObj.Value = mtxGOKEI
                    MRComObject(rangeObj)

                    FrmPrintEcoExcel.DoDispStatus(XlsType, "3.合計", -1, -1)

                    '-------------------------------------------------------------------------------
                    '   その他の出力処理
                    '-------------------------------------------------------------------------------
                    rangeObj = ExcelWksObj.Range("B2")
                    ' B2, AI2 and BA2 receive G_Eco_Ch, G_Eco_ListTitle2 and G_Eco_Kikan. The
                    ' other report types write the same three values at cells suited to their own
                    ' width.
                    rangeObj.Value = G_Eco_Ch
                    MRComObject(rangeObj)
                    FrmPrintEcoExcel.DoDispStatus(XlsType, "4.チャネル名", -1, -1)

                    rangeObj = ExcelWksObj.Range("AI2")
                    rangeObj.Value = G_Eco_ListTitle2
                    MRComObject(rangeObj)
                    FrmPrintEcoExcel.DoDispStatus(XlsType, "5.タイトル２", -1, -1)

                    rangeObj = ExcelWksObj.Range("BA2")
                    rangeObj.Value = G_Eco_Kikan
                    MRComObject(rangeObj)
                    FrmPrintEcoExcel.DoDispStatus(XlsType, "6.期間", -1, -1)

                    '-------------------------------------------------------------------------------
                    '   タイトルの出力処理
                    '-------------------------------------------------------------------------------
                    Dim strWKTITLENAME As String
                    Dim shpTitle As Excel.Shape
                    strWKTITLENAME = "txtTitle"

                    ' Shapes.Item finds the title text box by name, so the template sheet must
                    ' contain a shape named "txtTitle". If it is absent the call throws and
                    ' control goes to the Catch below.
                    shpTitle = ExcelWksObj.Shapes.Item(strWKTITLENAME)
                    ' G_Eco_ListTitle is indexed by report type: 1 here, 2–4 in the other cases.
                    shpTitle.TextFrame.Characters().Text = G_Eco_ListTitle(1)
                    MRComObject(shpTitle)
                    FrmPrintEcoExcel.DoDispStatus(XlsType, "7.タイトル", -1, -1)
                    '-------------------------------------------------------------------------------

                Case 2  '月間使用電力量状況グラフ

                    '   ３行×３１列の二次元配列宣言
                    Dim mtxDMData(2, 30) As Object  '印字用カレントデータ格納領域
                    ' Suffix for the day labels: "日" in Japanese and nothing otherwise, so day 5
                    ' becomes "5日" or "5".
                    Dim strBufnichi As String
                    Dim rangeObj As Excel.Range

                    strBufnichi = "日"
                    If G_Language <> E_LANG.JAPANESE Then
                        strBufnichi = ""
                    End If

                    ' Three rows by 31 columns (C..AG). Row 59 holds labels, row 60 the
                    ' G_EcoSeigyoDenryokuKei value and row 61 the G_EcoShiyouDenryokuKei value.
                    ' Day d sits in array column d−1, so day 1 is in column C and day 31 in AG.
                    rangeObj = ExcelWksObj.Range("C59:AG61")
                    Dim intDay As Integer = 0  '印字行１とする
                    '--------------------------------------------------------

                    Do While intDay <= 30
                        Dim intWork As Integer = intDay + 1

                        mtxDMData(0, intDay) = Format(intWork, "") & strBufnichi
                        mtxDMData(1, intDay) = G_EcoSeigyoDenryokuKei(intWork) '制御電力量
                        mtxDMData(2, intDay) = G_EcoShiyouDenryokuKei(intWork) '稼働電力量

                        intDay += 1
                    Loop

                    rangeObj.Value = mtxDMData
                    MRComObject(rangeObj)
                    '--------------------------------------------------------
                    '   場所名称は「B2」に出力するようにする
                    '--------------------------------------------------------
                    rangeObj = ExcelWksObj.Range("B2")
                    rangeObj.Value = G_Eco_Ch
                    MRComObject(rangeObj)
                    '--------------------------------------------------------
                    '   年度をＸ列から出力するようにする
                    '--------------------------------------------------------
                    rangeObj = ExcelWksObj.Range("X2")
                    rangeObj.Value = G_Eco_ListTitle2
                    MRComObject(rangeObj)
                    '--------------------------------------------------------
                    '   測定日を最右列より出力する
                    '--------------------------------------------------------
                    rangeObj = ExcelWksObj.Range("AG2")
                    rangeObj.Value = G_Eco_Kikan
                    MRComObject(rangeObj)

                    '-------------------------------------------------------------------------------
                    '   タイトルの出力処理
                    '-------------------------------------------------------------------------------
                    Dim strWKTITLENAME As String
                    Dim shpTitle As Excel.Shape
                    strWKTITLENAME = "txtTitle"

                    shpTitle = ExcelWksObj.Shapes.Item(strWKTITLENAME)
                    shpTitle.TextFrame.Characters().Text = G_Eco_ListTitle(2)
                    MRComObject(shpTitle)
                    '-------------------------------------------------------------------------------

                Case 3  '消費電力一覧表
                    '  　1.開始日より終了日までの該当データの中で最大荷重値レコードを求めて
                    '    EXCELの所定のセルに転送する
                    Dim mtHIData(30, 2) As Object '稼働時間計(分)を連立時刻対応に合わせて60で除するためインデックスで0ベース--+++++

                    Dim mtKeLekiData(30, 23) As Object '稼働時間計(分)を連立時刻対応に合わせて60で除するためインデックスで0ベース--+++++

                    ' Dates take rows 5–35, one row per day, with the day number in B and the
                    ' weekday in C.
                    Dim rangeObj As Excel.Range = _
                   ExcelWksObj.Range("B5:C35")
                    Dim intDay As Integer = 0
                    Do While intDay <= 30
                        Dim intWork As Integer = intDay + 1
                        Dim intLineNoKey As Integer = intDay
                        Dim intColCount As Integer = 0
                        mtHIData(intLineNoKey, intColCount) = Format(intWork, "")
                        intColCount = 1
                        mtHIData(intLineNoKey, intColCount) = DoDayString(intWork)

                        intDay += 1
                    Loop
                    rangeObj.Value = mtHIData
                    MRComObject(rangeObj)

                    ' 24 hourly values per day, from column D (hour 0) through AA (hour 23), over
                    ' the same 31 rows.
                    rangeObj = ExcelWksObj.Range("D5:AA35")
                    intDay = 0
                    '------------------------------------------------
                    '   荷重値を転記する
                    '------------------------------------------------
                    Do While intDay <= 30
                        Dim intWork As Integer = intDay + 1

                        Dim intHour As Integer = 0
                        Do
                            ' Uses slot 0 of G_EcoShiyouDenryokuSum, while type 4 writes slots 1
                            ' and 2 of the same array.
                            mtKeLekiData(intDay, intHour) = G_EcoShiyouDenryokuSum(intWork, intHour, 0) '消費電力値

                            intHour += 1
                        Loop While intHour <= 23
                        intDay += 1
                    Loop

                    '   最大値、最少値の出力
                    rangeObj.Value = mtKeLekiData
                    MRComObject(rangeObj)

                    '------------------------------------------------------
                    rangeObj = ExcelWksObj.Range("B2")
                    rangeObj.Value = G_Eco_Ch
                    MRComObject(rangeObj)
                    '--------------------------------------------------------
                    '   年度をＵ列から出力するようにする
                    '--------------------------------------------------------
                    rangeObj = ExcelWksObj.Range("U2")
                    rangeObj.Value = G_Eco_ListTitle2
                    MRComObject(rangeObj)
                    '--------------------------------------------------------
                    '   測定日を最右列より出力する
                    '--------------------------------------------------------
                    rangeObj = ExcelWksObj.Range("AB2")
                    rangeObj.Value = G_Eco_Kikan
                    MRComObject(rangeObj)
                    '-------------------------------------------------------------------------------
                    '   タイトルの出力処理
                    '-------------------------------------------------------------------------------
                    Dim strWKTITLENAME As String
                    Dim shpTitle As Excel.Shape
                    strWKTITLENAME = "txtTitle"

                    shpTitle = ExcelWksObj.Shapes.Item(strWKTITLENAME)
                    shpTitle.TextFrame.Characters().Text = G_Eco_ListTitle(3)
                    MRComObject(shpTitle)
                    '-------------------------------------------------------------------------------

                Case 4  '制御電力一覧表

                    ' Two rows per day, so day d's date sits at index (d−1)*2 and day 31 at index
                    ' 60 (row 65). The arrays have type 1's sizes, and only the part that falls
                    ' inside B5:C66 and E5:AZ66 reaches the sheet.
                    Dim mtxHIData(30 * 3, 2) As Object
                    Dim mtxXYData(30 * 3 + 2, (24 * 2) + 1) As Object

                    Dim rangeObj As Excel.Range = _
                        ExcelWksObj.Range("B5:C66")

                    Dim intRecNo As Integer = 0
                    Do While intRecNo <= 30

                        Dim intDay As Integer = intRecNo + 1
                        Dim intLineNoKey As Integer = intRecNo * 2

                        Dim intColCount As Integer = 0
                        mtxHIData(intLineNoKey, intColCount) = Format(intDay, "")
                        intColCount = 1
                        mtxHIData(intLineNoKey, intColCount) = DoDayString(intDay)

                        intRecNo += 1
                    Loop

                    rangeObj.Value = mtxHIData

                    MRComObject(rangeObj)

                    ' 48 columns, E..AZ: hour h fills indexes 2h and 2h+1, and this type has no
                    ' total column.
                    rangeObj = ExcelWksObj.Range("E5:AZ66")

                    intRecNo = 0
                    '------------------------------------------------
                    '   荷重値を転記する
                    '------------------------------------------------
                    Do While intRecNo <= 30
                        Dim intDay As Integer = intRecNo + 1
                        Dim intLineNoKey As Integer

                        Dim intHour As Integer = 0
                        Dim intColCount As Integer = Nothing

                        Do

                            '稼働電力
                            intLineNoKey = intRecNo * 2 + 0 '稼働電力の論理行№キー
                            intColCount = intHour * 2
                            ' A day's first row takes G_EcoShiyouDenryokuSum slots 1 and 2; its
                            ' second row takes G_EcoSeigyoDenryokuSum slots 1 and 2.
                            mtxXYData(intLineNoKey, intColCount) = G_EcoShiyouDenryokuSum(intDay, intHour, 1)
                            intColCount += 1
                            mtxXYData(intLineNoKey, intColCount) = G_EcoShiyouDenryokuSum(intDay, intHour, 2)

                            '制御電力
                            intLineNoKey = intRecNo * 2 + 1 '制御電力の論理行№キー
                            intColCount = intHour * 2
                            mtxXYData(intLineNoKey, intColCount) = G_EcoSeigyoDenryokuSum(intDay, intHour, 1)
                            intColCount += 1
                            mtxXYData(intLineNoKey, intColCount) = G_EcoSeigyoDenryokuSum(intDay, intHour, 2)

                            intHour += 1
                        Loop While intHour <= 23
                        intRecNo += 1
                    Loop

                    '   最大値、最少値の出力
                    rangeObj.Value = mtxXYData
                    MRComObject(rangeObj)


                    '------------------------------------------------------
                    rangeObj = ExcelWksObj.Range("B2")
                    rangeObj.Value = G_Eco_Ch
                    MRComObject(rangeObj)
                    '--------------------------------------------------------
                    '   年度をＡＩ列から出力するようにする
                    '--------------------------------------------------------
                    rangeObj = ExcelWksObj.Range("AI2")
                    rangeObj.Value = G_Eco_ListTitle2
                    MRComObject(rangeObj)
                    '--------------------------------------------------------
                    '   測定日を最右列より出力する
                    '--------------------------------------------------------
                    rangeObj = ExcelWksObj.Range("BA2")
                    rangeObj.Value = G_Eco_Kikan
                    MRComObject(rangeObj)
                    '-------------------------------------------------------------------------------
                    '   タイトルの出力処理
                    '-------------------------------------------------------------------------------
                    Dim strWKTITLENAME As String
                    Dim shpTitle As Excel.Shape
                    strWKTITLENAME = "txtTitle"

                    shpTitle = ExcelWksObj.Shapes.Item(strWKTITLENAME)
                    shpTitle.TextFrame.Characters().Text = G_Eco_ListTitle(4)
                    MRComObject(shpTitle)
                    '-------------------------------------------------------------------------------

            End Select
            '-------------------------------------------------------------------------------------

            ExcelAppObj.DisplayAlerts = False
            '--------------------------------------------------------------------------
            '   Excel ファイルを保存します。
            '--------------------------------------------------------------------------
            KSPDoMakeCascadeDir2MakeFile(strExcelOutDir)
            ' Saving through the worksheet writes the workbook under the new name. With
            ' DisplayAlerts off, an existing file of that name is replaced without a prompt. An
            ' XlsType outside 1–4 matches no case but still reaches here and saves the template
            ' unchanged.
            ExcelWksObj.SaveAs(strExcelOutDir)
            ' Alerts are restored before the instance may be left running for the user.
            ExcelAppObj.DisplayAlerts = True

            '---------------------------------------------------------------------------
            '   ２．エクセルオブジェクト解放
            '---------------------------------------------------------------------------

            Select Case G_ExcelOut

                ' G_ExcelOut 0 leaves ExcelOutFlag at G_outPutLastFlag, so Excel quits only when
                ' that flag is 0.
                Case 0  'その他の場合

                ' G_ExcelOut 1: Excel stays hidden and the Quit below always runs.
                Case 1  '全てExcel上で処理を行う場合

                    ExcelOutFlag = 0  'Excel Quitの回避

                ' G_ExcelOut 2: Excel is made visible, and the Quit below still runs because
                ' ExcelOutFlag is 0.
                Case 2  '印刷範囲設定時にExcelの画面を出力したい場合


                    ExcelAppObj.Visible = True
                    ExcelOutFlag = 0 'Excel Quitの回避

                ' Any other value shows Excel and keeps it running unless G_outPutLastFlag is 0.
                ' Example: G_ExcelOut 3 with flag 1 leaves the saved report open on screen.
                Case Else '印刷範囲設定時にExcelの画面を出力したい場合


                    ExcelAppObj.Visible = True

            End Select


            ' Sheet and sheet collection are released before the workbook, child before parent.
            MRComObject(ExcelWksObj)
            MRComObject(ExcelWksAllObj)
            ' Closed without saving only when G_outPutLastFlag is 0; the SaveAs above has already
            ' written the file.
            If G_outPutLastFlag = 0 Then
                ExcelWrkBookObj.Close(False)
            End If
            MRComObject(ExcelWrkBookObj)

            ' ブックを全て閉じます。
            MRComObject(ExcelWrkbksObj)

            ' Excelを終了します。
            If ExcelOutFlag = 0 Then
                ' Trace: G_ExcelOut 0 with flag 1 leaves the visible instance running with the
                ' book open. G_ExcelOut 1 with flag 1 quits Excel even though the book was not
                ' closed.
                ExcelAppObj.Quit()
                KSPDoEvents()
            End If
            '
            ' 4.オブジェクトを解放する
            '   一つ一つを解放する事が望ましいのだがVB.NETではシャットダウンに
            '   時間がかかる。
            '

            MRComObject(ExcelAppObj)

        Catch ex As Exception
            ' Creation or any later Excel call may have failed. Only a hidden instance is quit, so
            ' one the user can already see is left running, and alerts go off first so Quit does
            ' not wait on a save prompt.
            If ExcelAppObj IsNot Nothing Then
                ' Reading Visible or calling Quit can itself throw if Excel is already gone. The
                ' empty Catch swallows that so the message below is still shown.
                Try
                    If Not ExcelAppObj.Visible Then
                        ExcelAppObj.DisplayAlerts = False
                        ExcelAppObj.Quit()
                    End If
                Catch
                End Try
                MRComObject(ExcelAppObj)
            End If
            ' The failure is shown to the user and is not passed on to the caller.
            MsgBox("ERR:" & ex.Message, , "ReadExcel")
        End Try

    End Sub

    '========================================================================================
    '   Excel関連
    '       機能：  Excelアプリケーションを起動し、ブックを操作します｡
    '========================================================================================
    Public Sub ReadExcel_OLD(ByVal XlsType As Integer)
        '
        '   ローカル変数定義
        '
        Dim ExcelAppObj As Excel.Application = New Excel.Application
        ' Same cell layout as ReadExcel for types 1–4, without progress reports or a Try block.
        ' Visibility depends on G_ExcelOut > 0, and closing and quitting depend only on
        ' G_outPutLastFlag.
        Dim ExcelWrkbksObj As Excel.Workbooks = ExcelAppObj.Workbooks
        Dim ExcelWrkBookObj As Excel.Workbook
        Dim strBuf As String


        strBuf = G_TemplateDir & G_ExlFile(XlsType) & C_XLS_EXTNAME
        ' Like ReadExcel, relies on G_ExlFile(XlsType) being filled before this open.
        ExcelWrkBookObj = ExcelWrkbksObj.Open(strBuf)

        Dim ExcelWksAllObj As Excel.Sheets = ExcelWrkBookObj.Worksheets
        Dim ExcelWksObj As Excel.Worksheet = ExcelWksAllObj.Item(1)

        '-------------------------------------------------------------------------------------
        '   phase 3+    出力先が選択された場合の処理
        '-------------------------------------------------------------------------------------
        '＊2011.04.12 prn 発明に対応するため変更
        If G_ExcelOut > 0 Then
            ' Only a positive G_ExcelOut shows Excel; otherwise the new instance keeps its default
            ' hidden state.
            ExcelAppObj.Visible = True
        End If
        DoGetEcoData()
        '-------------------------------------------------------------------------------------
        '   phase 4 - フルパス編集（c:\temp\test.xls等を設定する部分）
        '-------------------------------------------------------------------------------------
        Dim strExcelOutDir As String
        strExcelOutDir = DoMakeExcelOutFullPath(XlsType)
        Select Case XlsType
            Case 1  '稼働時間状況一覧表

                Dim mtxHIData(30 * 3, 2) As Object
                Dim mtxXYData(30 * 3 + 2, (24 * 2) + 1) As Object
                Dim mtxGOKEI(2, 0) As Object

                Dim rangeObj As Excel.Range = _
                    ExcelWksObj.Range("B5:C95")


                Dim intRecNo As Integer = 0

                ' Dates every third row from B5, matching ReadExcel type 1.
                Do While intRecNo <= 30

                    Dim intDay As Integer = intRecNo + 1
                    Dim intLineNoKey As Integer = intRecNo * 3

                    Dim intColCount As Integer = 0
                    mtxHIData(intLineNoKey, intColCount) = Format(intDay, "")
                    intColCount = 1
                    mtxHIData(intLineNoKey, intColCount) = DoDayString(intDay)

                    intRecNo += 1
                Loop

                rangeObj.Value = mtxHIData

                MRComObject(rangeObj)

                rangeObj = ExcelWksObj.Range("E5:BA97")

                intRecNo = 0
                '------------------------------------------------
                '   荷重値を転記する
                '------------------------------------------------
                Do While intRecNo <= 30
                    Dim intDay As Integer = intRecNo + 1
                    Dim intLineNoKey As Integer

                    Dim intHour As Integer = 0
                    Dim intColCount As Integer = Nothing
                    Do
                        '稼働時間
                        intLineNoKey = intRecNo * 3 + 0 '稼働時間の論理行№キー
                        intColCount = intHour * 2
                        mtxXYData(intLineNoKey, intColCount) = G_EcoShiyouTimeSum(intDay, intHour, 1)
                        intColCount += 1
                        mtxXYData(intLineNoKey, intColCount) = G_EcoShiyouTimeSum(intDay, intHour, 2)
                        '制御時間
                        intLineNoKey = intRecNo * 3 + 1 '制御時間の論理行№キー
                        intColCount = intHour * 2
                        mtxXYData(intLineNoKey, intColCount) = G_EcoSeigyoTimeSum(intDay, intHour, 1)
                        intColCount += 1
                        mtxXYData(intLineNoKey, intColCount) = G_EcoSeigyoTimeSum(intDay, intHour, 2)
                        '停止時間
                        intLineNoKey = intRecNo * 3 + 2 '停止時間の論理行№キー
                        intColCount = intHour * 2
                        mtxXYData(intLineNoKey, intColCount) = G_EcoTeishiTimeSum(intDay, intHour, 1)
                        intColCount += 1
                        mtxXYData(intLineNoKey, intColCount) = G_EcoTeishiTimeSum(intDay, intHour, 2)

                        intHour += 1
                    Loop While intHour <= 23
                    '計の転記

                    '稼働時間
                    intLineNoKey = intRecNo * 3        '稼働時間の論理行№キー
                    intColCount += 1
                    mtxXYData(intLineNoKey, intColCount) = G_EcoShiyouTimeKei(intDay)

                    intLineNoKey += 1                  '制御時間の論理行№キー
                    mtxXYData(intLineNoKey, intColCount) = G_EcoSeigyoTimeKei(intDay)

                    intLineNoKey += 1                  '停止時間の論理行№キー
                    mtxXYData(intLineNoKey, intColCount) = G_EcoTeishiTimeKei(intDay)


                    intRecNo += 1
                Loop

                '   最大値、最少値の出力
                rangeObj.Value = mtxXYData
                MRComObject(rangeObj)

                '-------------------------------------------------------------------------------
                '   稼働時間総合計を出力
                '-------------------------------------------------------------------------------
                rangeObj = ExcelWksObj.Range("BA98:BA100")
                mtxGOKEI(0, 0) = G_EcoShiyouTimeGouKei
                mtxGOKEI(1, 0) = G_EcoSeigyoTimeGouKei
                mtxGOKEI(2, 0) = G_EcoTeishiTimeGouKei

                rangeObj.Value = mtxGOKEI
                MRComObject(rangeObj)


                '-------------------------------------------------------------------------------
                '   その他の出力処理
                '-------------------------------------------------------------------------------
                rangeObj = ExcelWksObj.Range("B2")
                rangeObj.Value = G_Eco_Ch
                MRComObject(rangeObj)

                rangeObj = ExcelWksObj.Range("AI2")
                rangeObj.Value = G_Eco_ListTitle2
                MRComObject(rangeObj)

                rangeObj = ExcelWksObj.Range("BA2")
                rangeObj.Value = G_Eco_Kikan
                MRComObject(rangeObj)

                '-------------------------------------------------------------------------------
                '   タイトルの出力処理
                '-------------------------------------------------------------------------------
                Dim strWKTITLENAME As String
                Dim shpTitle As Excel.Shape
                strWKTITLENAME = "txtTitle"

                shpTitle = ExcelWksObj.Shapes.Item(strWKTITLENAME)
                shpTitle.TextFrame.Characters().Text = G_Eco_ListTitle(1)
                MRComObject(shpTitle)
                '-------------------------------------------------------------------------------

            Case 2  '月間使用電力量状況グラフ

                '   ３行×３１列の二次元配列宣言
                Dim mtxDMData(2, 30) As Object  '印字用カレントデータ格納領域
                Dim rangeObj As Excel.Range


                rangeObj = ExcelWksObj.Range("C59:AG61")
                Dim intDay As Integer = 0  '印字行１とする
                '--------------------------------------------------------

                Do While intDay <= 30
                    Dim intWork As Integer = intDay + 1

                    ' Day labels here always carry "日", whatever G_Language is.
                    mtxDMData(0, intDay) = Format(intWork, "") & "日"
                    mtxDMData(1, intDay) = G_EcoSeigyoDenryokuKei(intWork) '制御電力量
                    mtxDMData(2, intDay) = G_EcoShiyouDenryokuKei(intWork) '稼働電力量

                    intDay += 1
                Loop

                rangeObj.Value = mtxDMData
                MRComObject(rangeObj)
                '--------------------------------------------------------
                '   場所名称は「B2」に出力するようにする
                '--------------------------------------------------------
                rangeObj = ExcelWksObj.Range("B2")
                rangeObj.Value = G_Eco_Ch
                MRComObject(rangeObj)
                '--------------------------------------------------------
                '   年度をＸ列から出力するようにする
                '--------------------------------------------------------
                rangeObj = ExcelWksObj.Range("X2")
                rangeObj.Value = G_Eco_ListTitle2
                MRComObject(rangeObj)
                '--------------------------------------------------------
                '   測定日を最右列より出力する
                '--------------------------------------------------------
                rangeObj = ExcelWksObj.Range("AG2")
                rangeObj.Value = G_Eco_Kikan
                MRComObject(rangeObj)

                '-------------------------------------------------------------------------------
                '   タイトルの出力処理
                '-------------------------------------------------------------------------------
                Dim strWKTITLENAME As String
                Dim shpTitle As Excel.Shape
                strWKTITLENAME = "txtTitle"

                shpTitle = ExcelWksObj.Shapes.Item(strWKTITLENAME)
                shpTitle.TextFrame.Characters().Text = G_Eco_ListTitle(2)
                MRComObject(shpTitle)
                '-------------------------------------------------------------------------------

            Case 3  '消費電力一覧表
                '  　1.開始日より終了日までの該当データの中で最大荷重値レコードを求めて
                '    EXCELの所定のセルに転送する
                Dim mtHIData(30, 2) As Object '稼働時間計(分)を連立時刻対応に合わせて60で除するためインデックスで0ベース--+++++

                Dim mtKeLekiData(30, 23) As Object '稼働時間計(分)を連立時刻対応に合わせて60で除するためインデックスで0ベース--+++++

                Dim rangeObj As Excel.Range = _
               ExcelWksObj.Range("B5:C35")
                Dim intDay As Integer = 0
                Do While intDay <= 30
                    Dim intWork As Integer = intDay + 1
                    Dim intLineNoKey As Integer = intDay
                    Dim intColCount As Integer = 0
                    mtHIData(intLineNoKey, intColCount) = Format(intWork, "")
                    intColCount = 1
                    mtHIData(intLineNoKey, intColCount) = DoDayString(intWork)

                    intDay += 1
                Loop
                rangeObj.Value = mtHIData
                MRComObject(rangeObj)

                rangeObj = ExcelWksObj.Range("D5:AA35")
                intDay = 0
                '------------------------------------------------
                '   荷重値を転記する
                '------------------------------------------------
                Do While intDay <= 30
                    Dim intWork As Integer = intDay + 1

                    Dim intHour As Integer = 0
                    Do
                        mtKeLekiData(intDay, intHour) = G_EcoShiyouDenryokuSum(intWork, intHour, 0) '消費電力値

                        intHour += 1
                    Loop While intHour <= 23
                    intDay += 1
                Loop

                '   最大値、最少値の出力
                rangeObj.Value = mtKeLekiData
                MRComObject(rangeObj)

                '------------------------------------------------------

                rangeObj = ExcelWksObj.Range("B2")
                rangeObj.Value = G_Eco_Ch
                MRComObject(rangeObj)
                '--------------------------------------------------------
                '   年度をＵ列から出力するようにする
                '--------------------------------------------------------
                rangeObj = ExcelWksObj.Range("U2")
                rangeObj.Value = G_Eco_ListTitle2
                MRComObject(rangeObj)
                '--------------------------------------------------------
                '   測定日を最右列より出力する
                '--------------------------------------------------------
                rangeObj = ExcelWksObj.Range("AB2")
                rangeObj.Value = G_Eco_Kikan
                MRComObject(rangeObj)
                '-------------------------------------------------------------------------------
                '   タイトルの出力処理
                '-------------------------------------------------------------------------------
                Dim strWKTITLENAME As String
                Dim shpTitle As Excel.Shape
                strWKTITLENAME = "txtTitle"

                shpTitle = ExcelWksObj.Shapes.Item(strWKTITLENAME)
                shpTitle.TextFrame.Characters().Text = G_Eco_ListTitle(3)
                MRComObject(shpTitle)
                '-------------------------------------------------------------------------------

            Case 4  '制御電力一覧表

                Dim mtxHIData(30 * 3, 2) As Object
                Dim mtxXYData(30 * 3 + 2, (24 * 2) + 1) As Object

                Dim rangeObj As Excel.Range = _
                    ExcelWksObj.Range("B5:C66")

                Dim intRecNo As Integer = 0
                ' Two rows per day from B5, matching ReadExcel type 4.
                Do While intRecNo <= 30

                    Dim intDay As Integer = intRecNo + 1
                    Dim intLineNoKey As Integer = intRecNo * 2

                    Dim intColCount As Integer = 0
                    mtxHIData(intLineNoKey, intColCount) = Format(intDay, "")
                    intColCount = 1
                    mtxHIData(intLineNoKey, intColCount) = DoDayString(intDay)

                    intRecNo += 1
                Loop

                rangeObj.Value = mtxHIData

                MRComObject(rangeObj)

                rangeObj = ExcelWksObj.Range("E5:AZ66")

                intRecNo = 0
                '------------------------------------------------
                '   荷重値を転記する
                '------------------------------------------------
                Do While intRecNo <= 30
                    Dim intDay As Integer = intRecNo + 1
                    Dim intLineNoKey As Integer

                    Dim intHour As Integer = 0
                    Dim intColCount As Integer = Nothing

                    Do

                        '稼働電力
                        intLineNoKey = intRecNo * 2 + 0 '稼働電力の論理行№キー
                        intColCount = intHour * 2
                        mtxXYData(intLineNoKey, intColCount) = G_EcoShiyouDenryokuSum(intDay, intHour, 1)
                        intColCount += 1
                        mtxXYData(intLineNoKey, intColCount) = G_EcoShiyouDenryokuSum(intDay, intHour, 2)

                        '制御電力
                        intLineNoKey = intRecNo * 2 + 1 '制御電力の論理行№キー
                        intColCount = intHour * 2
                        mtxXYData(intLineNoKey, intColCount) = G_EcoSeigyoDenryokuSum(intDay, intHour, 1)
                        intColCount += 1
                        mtxXYData(intLineNoKey, intColCount) = G_EcoSeigyoDenryokuSum(intDay, intHour, 2)

                        intHour += 1
                    Loop While intHour <= 23
                    intRecNo += 1
                Loop

                '   最大値、最少値の出力
                rangeObj.Value = mtxXYData
                MRComObject(rangeObj)


                '------------------------------------------------------

                rangeObj = ExcelWksObj.Range("B2")
                rangeObj.Value = G_Eco_Ch
                MRComObject(rangeObj)
                '--------------------------------------------------------
                '   年度をＡＩ列から出力するようにする
                '--------------------------------------------------------
                rangeObj = ExcelWksObj.Range("AI2")
                rangeObj.Value = G_Eco_ListTitle2
                MRComObject(rangeObj)
                '--------------------------------------------------------
                '   測定日を最右列より出力する
                '--------------------------------------------------------
                rangeObj = ExcelWksObj.Range("BA2")
                rangeObj.Value = G_Eco_Kikan
                MRComObject(rangeObj)
                '-------------------------------------------------------------------------------
                '   タイトルの出力処理
                '-------------------------------------------------------------------------------
                Dim strWKTITLENAME As String
                Dim shpTitle As Excel.Shape
                strWKTITLENAME = "txtTitle"

                shpTitle = ExcelWksObj.Shapes.Item(strWKTITLENAME)
                shpTitle.TextFrame.Characters().Text = G_Eco_ListTitle(4)
                MRComObject(shpTitle)
                '-------------------------------------------------------------------------------

            Case 5  'その他の処理


        End Select
        '-------------------------------------------------------------------------------------

        ExcelAppObj.DisplayAlerts = False
        '--------------------------------------------------------------------------
        '   Excel ファイルを保存します。
        '--------------------------------------------------------------------------
        KSPDoMakeCascadeDir2MakeFile(strExcelOutDir)
        ExcelWksObj.SaveAs(strExcelOutDir)
        ExcelAppObj.DisplayAlerts = True
        '---------------------------------------------------------------------------
        '   ２．エクセルオブジェクト解放
        '---------------------------------------------------------------------------
        MRComObject(ExcelWksObj)
        MRComObject(ExcelWksAllObj)
        ' Any value other than 1 closes the book and, below, quits Excel; with 1 both stay open.
        If G_outPutLastFlag <> 1 Then
            ExcelWrkBookObj.Close(False)
        End If
        MRComObject(ExcelWrkBookObj)

        ' ブックを全て閉じます。
        MRComObject(ExcelWrkbksObj)

        ' Excelを終了します。
        If G_outPutLastFlag <> 1 Then
            ExcelAppObj.Quit()
            KSPDoEvents()
        End If
        '
        ' 4.オブジェクトを解放する
        '   一つ一つを解放する事が望ましいのだがVB.NETではシャットダウンに
        '   時間がかかる。
        '

        MRComObject(ExcelAppObj)

    End Sub

    '========================================================================================
    '   エクセル関連
    '       機能：  Excelアプリケーションを起動し、ブックを操作します｡
    '========================================================================================
    Public Sub ReadExcel2()
        '
        '   ローカル変数定義
        '
        Dim mtxXYData(30, 51) As Object '稼働時間配列TEMPLATE格納配列
        ' Index into G_ExlFile. Slot 6 is "\Template", set by DoExcelFileNameInit2, so the
        ' workbook opened is G_TemplateDir\Template.xls.
        Dim intLanguage As Integer = 6
        Dim ExcelAppObj As Excel.Application = New Excel.Application
        Dim ExcelWrkbksObj As Excel.Workbooks = ExcelAppObj.Workbooks
        Dim ExcelWrkBookObj As Excel.Workbook
        Dim strBuf As String

        Dim strOUTPUTFILE As String '出力先


        strBuf = G_TemplateDir & G_ExlFile(intLanguage) & C_XLS_EXTNAME
        ' Output is G_OutputDir\DemmandList<G_SelectY><G_SelectM>.xls, with no location or group
        ' part, so each run for the same month replaces the previous file.
        strOUTPUTFILE = G_OutputDir & "\DemmandList" & G_SelectY & G_SelectM & C_XLS_EXTNAME
        ExcelWrkBookObj = ExcelWrkbksObj.Open(strBuf)

        Dim ExcelWksAllObj As Excel.Sheets = ExcelWrkBookObj.Worksheets
        ' The four sheets are taken by position 1–4. The template must have at least four
        ' worksheets or Item throws, and nothing in this method catches it.
        Dim ExcelWksObj1 As Excel.Worksheet = ExcelWksAllObj.Item(1)
        Dim ExcelWksObj2 As Excel.Worksheet = ExcelWksAllObj.Item(2)
        Dim ExcelWksObj3 As Excel.Worksheet = ExcelWksAllObj.Item(3)
        Dim ExcelWksObj4 As Excel.Worksheet = ExcelWksAllObj.Item(4)


        Dim rangeObj As Excel.Range

        '-------------------------------------------------------------------------------------
        '   phase 3+    出力先が選択された場合の処理
        '-------------------------------------------------------------------------------------
        '＊2011.04.12 prn 発明に対応するため変更
        If G_ExcelOut > 0 Then
            ' Shown only when G_ExcelOut > 0; the same test decides at the end whether the book is
            ' closed and Excel quits.
            ExcelAppObj.Visible = True
        End If
        ' Runs before any G_DM* value below is read.
        DoGetDMData()
        '
        '指定期間より年月の日数を求める
        '
        Dim intLASTDAY As Integer = KSPRetNumberOfDate(Val(G_SelectY), Val(G_SelectM))
        Dim intLoopCount As Integer = intLASTDAY - 1
        ' A result of 0 or less falls back to 30, i.e. 31 days. Example: a 30-day month gives
        ' intLoopCount 29, so array row 30 (day 31) is never filled and that sheet row is written
        ' blank.
        If intLoopCount < 0 Then
            intLoopCount = 30
        End If

        Dim intDay As Integer

        Dim col As Integer
        Dim lin As Integer
        '------------------------------------------------------------------------------------------
        '   phase 1 - 該当TEMP LATEシートの出力処理
        '------------------------------------------------------------------------------------------
        Dim mtxDemandData(30, 2) As Object '稼働時間計(分)を連立時刻対応に合わせて60で除するためインデックスで0ベース--+++++
        Dim mtxSakugenData(30, 2) As Object '稼働時間計(分)を連立時刻対応に合わせて60で除するためインデックスで0ベース--+++++

        ' Sheet 1, B15:D45: the day label, then G_DMMAXData and G_DMSETData for that day, one row
        ' per day starting at row 15.
        rangeObj = ExcelWksObj1.Range("B15:D45")

        '-----------------------------------------------------------------------------------
        '   最大値、最少値の出力
        '-----------------------------------------------------------------------------------
        '------------------------------------------------
        '   荷重値を転記する
        '------------------------------------------------
        For intDay = 0 To intLoopCount
            Dim intWork As Integer = intDay + 1
            lin = intDay
            col = 0
            ' The "日" suffix is added whatever the language.
            mtxDemandData(lin, col) = Format(intWork, "") & "日"
            col = 1
            mtxDemandData(lin, col) = G_DMMAXData(intWork)
            col = 2
            mtxDemandData(lin, col) = G_DMSETData(intWork)

        Next

        rangeObj.Value = mtxDemandData

        MRComObject(rangeObj)

        ' Second block, F15:H45: the plain day number, then G_DMSHOUHIData and G_DMSAKUGENData.
        rangeObj = ExcelWksObj1.Range("F15:H45")

        '-----------------------------------------------------------------------------------
        '   最大値、最少値の出力
        '-----------------------------------------------------------------------------------
        '------------------------------------------------
        '   荷重値を転記する
        '------------------------------------------------
        For intDay = 0 To intLoopCount
            Dim intWork As Integer = intDay + 1

            lin = intDay
            col = 0
            mtxSakugenData(lin, col) = Format(intWork, "")
            col = 1
            mtxSakugenData(lin, col) = G_DMSHOUHIData(intWork)
            col = 2
            mtxSakugenData(lin, col) = G_DMSAKUGENData(intWork)
        Next

        rangeObj.Value = mtxSakugenData

        MRComObject(rangeObj)


        '------------------------------------------------------------------------------------------
        '   phase 2 - 該当TEMP LATEシートの出力処理
        '------------------------------------------------------------------------------------------
        rangeObj = ExcelWksObj2.Range("B5:BA35")
        '-------------------------------------------------------
        '   EXCELから読み込み
        '-------------------------------------------------------
        Dim mtxReadData2(31, 52) As Object

        ' Range.Value returns a new 1-based array (rows 1–31, columns 1–52) that replaces the one
        ' declared above, hence the +1 offsets when copying into the zero-based mtxXYData. Reading
        ' .Value yields displayed values, so any formula in B5:BA35 comes back as a constant when
        ' written.
        mtxReadData2 = rangeObj.Value
        For intDay = 0 To intLoopCount
            For col = 0 To 51
                ' Copies the template contents first, so cells this method does not set, such as
                ' columns C and E, keep what the template had.
                mtxXYData(intDay, col) = mtxReadData2(intDay + 1, col + 1)
            Next
        Next

        For intDay = 0 To intLoopCount
            Dim intWork As Integer = intDay + 1

            Dim intBaseLineKey As Integer

            lin = intDay
            col = 0

            ' Day number goes to B (index 0) and the weekday to D (index 2).
            mtxXYData(lin, col) = Format(intWork, "")

            col = 2

            mtxXYData(lin, col) = DoDayString(intWork)

            For intLoopCount2 = 0 To 23

                ' Hour h uses indexes 4+2h and 5+2h, i.e. F/G for hour 0 and AZ/BA for hour 23,
                ' filled from G_DMData slots 1 and 2.
                intBaseLineKey = 4 + intLoopCount2 * 2

                col = intBaseLineKey
                mtxXYData(lin, col) = G_DMData(intWork, intLoopCount2, 1)

                col = intBaseLineKey + 1
                mtxXYData(lin, col) = G_DMData(intWork, intLoopCount2, 2)

            Next
        Next

        '-------------------------------------------------------
        '   EXCELに出力する
        '-------------------------------------------------------
        rangeObj.Value = mtxXYData

        MRComObject(rangeObj)
        '----------------------------------------------------------------------------------------------------------
        '   phase 3-1 - 該当TEMP LATEシートのレイヤー３の出力処理
        '----------------------------------------------------------------------------------------------------------
        rangeObj = ExcelWksObj3.Range("B4:AC34")
        '-------------------------------------------------------
        '   EXCELから読み込み
        '-------------------------------------------------------
        Dim mtxWRKDmData3(30, 27) As Object
        Dim mtxReadData3(31, 28) As Object

        ' .Formula is read instead of .Value, so template formulas are written back as formulas by
        ' the assignment below; plain cells come back as their constants.
        mtxReadData3 = rangeObj.Formula

        For intDay = 0 To intLoopCount
            For col = 0 To 27
                mtxWRKDmData3(intDay, col) = mtxReadData3(intDay + 1, col + 1)
            Next
        Next

        '----------------------------------------------------------------------------------------------------------

        For intDay = 0 To intLoopCount
            Dim intWork As Integer = intDay + 1

            lin = intDay
            col = 0
            mtxWRKDmData3(lin, col) = Format(intWork, "")
            col = 2
            mtxWRKDmData3(lin, col) = DoDayString(intWork)
            '---------------------------------------------------------
            '   CO2原単位の出力
            '---------------------------------------------------------
            For intLoopCount2 = 0 To 23
                ' One column per hour, from index 4 (F) for hour 0 to index 27 (AC) for hour 23,
                ' filled from G_DMDataAve.
                col = 4 + intLoopCount2
                mtxWRKDmData3(lin, col) = G_DMDataAve(intWork, intLoopCount2)
            Next

        Next

        rangeObj.Value = mtxWRKDmData3

        MRComObject(rangeObj)
        '--------------------------------------------------------
        '   使用電力量の出力
        '--------------------------------------------------------
        '----------------------------------------------------------------------------------------------------------
        '   phase 4-1 - 該当TEMP LATEシートのレイヤー４の出力処理
        '----------------------------------------------------------------------------------------------------------
        rangeObj = ExcelWksObj4.Range("B4:BA96")

        ' Three rows per day over B4:BA96 (93 rows). The first row takes G_DMData, the second
        ' G_DMYosokuData, and the third keeps the formulas read from the template.
        Dim mtxWRKDmData4(30 * 3 + 2, 51) As Object
        Dim mtxReadData4(30 * 3 + 3, 52) As Object

        ' Read as formulas, as for sheet 3, so the untouched third row of each day keeps its
        ' formulas.
        mtxReadData4 = rangeObj.Formula

        '----------------------------------------------------------------------------------------------------------
        '   EXCELから読み込み

        '   何故?月単位で1日進めたのが影響しているのか?
        For intDay = 0 To intLoopCount
            For col = 0 To 51
                ' Day d's triple starts at index (d−1)*3 and the +1 shifts into the 1-based read
                ' array. Day 1's indexes 0–2 therefore come from array rows 1–3, which are sheet
                ' rows 4–6.
                lin = intDay * 3
                mtxWRKDmData4(lin, col) = mtxReadData4(lin + 1, col + 1)
                lin += 1
                mtxWRKDmData4(lin, col) = mtxReadData4(lin + 1, col + 1)
                lin += 1
                mtxWRKDmData4(lin, col) = mtxReadData4(lin + 1, col + 1)
            Next
        Next
        '----------------------------------------------------------------------------------------------------------
        For intDay = 0 To intLoopCount
            Dim intWork As Integer = intDay + 1

            Dim intLineKey As Integer = intDay * 3
            lin = intLineKey
            col = 0
            '   日付
            mtxWRKDmData4(lin, col) = Format(intWork, "")
            col = 2
            mtxWRKDmData4(lin, col) = DoDayString(intWork)

            For intHour = 0 To 23
                ' Hour h fills indexes 4+2h and 5+2h on both the first and second row of the day;
                ' e.g. hour 10 fills 24 and 25, columns Z and AA.
                col = 4 + intHour * 2
                mtxWRKDmData4(lin, col) = G_DMData(intWork, intHour, 1) '使用電力値
                col += 1
                mtxWRKDmData4(lin, col) = G_DMData(intWork, intHour, 2) '使用電力値
                col = 4 + intHour * 2
                mtxWRKDmData4(lin + 1, col) = G_DMYosokuData(intWork, intHour, 1) '予測電力値
                col += 1
                mtxWRKDmData4(lin + 1, col) = G_DMYosokuData(intWork, intHour, 2) '予測電力値
            Next
        Next

        rangeObj.Value = mtxWRKDmData4

        MRComObject(rangeObj)
        '-----------------------------------------------------------------------------------------------------------------------------------------------
        '   １．該当シートの最大最小予測使用量を求める
        '-----------------------------------------------------------------------------------------------------------------------------------------------

        rangeObj = ExcelWksObj1.Range("A3")
        ' G_DM_ListClient and G_DM_ListTitle are indexed by sheet number 1–4.
        rangeObj.Value = G_DM_ListClient(1)
        MRComObject(rangeObj)

        rangeObj = ExcelWksObj1.Range("J5")
        rangeObj.Value = G_DM_Kikan
        MRComObject(rangeObj)

        '-----------------------------------------------------------------------------------------------------------------------------------------------
        '   テンプレートに書き込む　最大使用量
        '-----------------------------------------------------------------------------------------------------------------------------------------------
        rangeObj = ExcelWksObj1.Range("J7")
        rangeObj.Value = G_DMMaxData_MaxValue
        MRComObject(rangeObj)

        '-----------------------------------------------------------------------------------------------------------------------------------------------
        '   テンプレートに書き込む　発生日時
        '-----------------------------------------------------------------------------------------------------------------------------------------------
        rangeObj = ExcelWksObj1.Range("T7")
        rangeObj.Value = G_DMMaxData_MaxDate
        MRComObject(rangeObj)

        rangeObj = ExcelWksObj1.Range("W7")
        rangeObj.Value = G_DMMaxData_MaxTime
        MRComObject(rangeObj)

        '-----------------------------------------------------------------------------------------------------------------------------------------------
        '   TEMPLATEに書き込む　使用料金計　EXCELに定義してある
        '-----------------------------------------------------------------------------------------------------------------------------------------------
        rangeObj = ExcelWksObj1.Range("J10")

        rangeObj.Value = G_DMSHOUHIDataSum

        MRComObject(rangeObj)

        rangeObj = ExcelWksObj1.Range("O10")

        rangeObj.Value = G_DMSAKUGENYosokuSum

        MRComObject(rangeObj)

        '-----------------------------------------------------------------------------
        '   その他の出力
        '-----------------------------------------------------------------------------
        rangeObj = ExcelWksObj2.Range("B2")
        rangeObj.Value = G_DM_ListClient(2)
        MRComObject(rangeObj)

        rangeObj = ExcelWksObj2.Range("T2")
        rangeObj.Value = G_DM_ListTitle(2)
        MRComObject(rangeObj)

        rangeObj = ExcelWksObj3.Range("B2")
        rangeObj.Value = G_DM_ListClient(3)
        MRComObject(rangeObj)

        rangeObj = ExcelWksObj3.Range("N2")
        rangeObj.Value = G_DM_ListTitle(3)
        MRComObject(rangeObj)

        rangeObj = ExcelWksObj4.Range("B1")
        rangeObj.Value = G_DM_ListClient(4)
        MRComObject(rangeObj)

        rangeObj = ExcelWksObj4.Range("W1")
        rangeObj.Value = G_DM_ListTitle(4)
        MRComObject(rangeObj)



        ' Alerts stay off through the delete and SaveAs below and are restored right after.
        ExcelAppObj.DisplayAlerts = False
        '---------------------------------------------------------------------------------
        '   ＥＸＣＥＬファイルに書き込み
        '---------------------------------------------------------------------------------
        If System.IO.File.Exists(strOUTPUTFILE) Then
            System.IO.File.Delete(strOUTPUTFILE)
        End If
        ' Saves the whole workbook, all four sheets, under the output name.
        ExcelWrkBookObj.SaveAs(strOUTPUTFILE)
        ExcelAppObj.DisplayAlerts = True
        '------------------------------------------------------------------------------
        '   エクセルオブジェクト解放
        '------------------------------------------------------------------------------
        MRComObject(ExcelWksObj1)
        MRComObject(ExcelWksObj2)
        MRComObject(ExcelWksObj3)
        MRComObject(ExcelWksObj4)
        MRComObject(ExcelWksAllObj)

        ' G_ExcelOut 0 or below closes the book and quits Excel; above 0, the visible instance
        ' stays open with the saved book.
        If G_ExcelOut <= 0 Then
            ExcelWrkBookObj.Close(False)
        End If
        MRComObject(ExcelWrkBookObj)

        ' ブックを全て解放します。
        MRComObject(ExcelWrkbksObj)

        ' Excelを解放します。
        If G_ExcelOut <= 0 Then
            ExcelAppObj.Quit()
            KSPDoEvents()
        End If

        MRComObject(ExcelAppObj)


    End Sub


    Public Sub NewExcelTest()

        ' 1.Excelアプリケーションオブジェクトを生成する
        Dim objApp As Excel.Application = New Excel.Application

        ' 2.ブックオブジェクトを生成し、追加する
        Dim objBooks As Excel.Workbooks = objApp.Workbooks
        ' Creates a blank workbook instead of opening a template.
        Dim objBook As Excel.Workbook = objBooks.Add

        ' 3.シートオブジェクトを取得する
        Dim objSheets As Excel.Sheets = objBook.Worksheets
        Dim objSheet As Excel.Worksheet = objSheets.Item(1)
        objApp.Visible = True

        ' 4.値を設定する

        Dim aryData(2, 0) As Object
        Dim objRange As Excel.Range = objSheet.Range("A5:A7")

        ' Strings are written as values; text starting with "=" is taken by Excel as a formula, so
        ' A7 sums A5 and A6.
        aryData(0, 0) = "10"
        aryData(1, 0) = "20"
        aryData(2, 0) = "=Sum(A5:A6)"
        objRange.Value = aryData

        Dim objCells As Excel.Range = objSheet.Cells

        Dim objRange2 As Excel.Range

        ' Cells(5, 3) is row 5, column 3, i.e. C5; C7 gets =C5+C6.
        objRange2 = objCells(5, 3)
        objRange2.Value = "12"
        ' objRange2 is released and set to Nothing before each reuse.
        MRComObject(objRange2)

        objRange2 = objCells(6, 3)
        objRange2.Value = "34"
        MRComObject(objRange2)

        objRange2 = objCells(7, 3)
        objRange2.Value = "=C5+C6"

        MRComObject(objCells)
        MRComObject(objRange2)

        MRComObject(objRange)

        ' ブックを保存する
        Dim strFilePath As String = My.Application.Info.DirectoryPath
        strFilePath &= "\Template\Test1.xls"
        objApp.DisplayAlerts = False
        ' Saves to Template\Test1.xls under the application folder, replacing a file of that name
        ' without a prompt because alerts are off.
        objSheet.SaveAs(strFilePath)
        objApp.DisplayAlerts = True

        ' 5.オブジェクトを解放する

        MRComObject(objSheet)
        MRComObject(objSheets)

        ' ブックを閉じます。
        objBook.Close(False)
        MRComObject(objBook)

        ' ブックを全て閉じます。
        MRComObject(objBooks)

        ' Excelを終了します。
        objApp.Quit()

        ' 一つ一つを解放する事が望ましいのだがVB.NETではシャットダウンに
        ' 時間がかかる。
        MRComObject(objApp)

        Dim dbINIT As Integer
        dbINIT = Environment.TickCount

        ' Polls every 500 ms for up to about 5 seconds, calling DoDoEvents each time, until no
        ' process named Excel remains. The check counts every Excel process on the machine, not
        ' only the one started here.
        Do While Environment.TickCount - dbINIT < 5000

            Call DoDoEvents()
            Threading.Thread.Sleep(500)

            If Diagnostics.Process.GetProcessesByName("Excel").Length = 0 Then
                MessageBox.Show("Excel.EXE は解放されました。")
                Exit Do
            End If
        Loop

        ' After the wait, any remaining Excel process triggers the still-running message. The
        ' inner check runs straight after and succeeds only if the last process exits in between.
        If Diagnostics.Process.GetProcessesByName("Excel").Length >= 1 Then
            MessageBox.Show("まだ Excel.EXE が起動しています。")

            If Diagnostics.Process.GetProcessesByName("Excel").Length = 0 Then
                MessageBox.Show("Excel.EXE は解放されました。")
            End If
        End If

    End Sub

    '========================================================
    '   処理目的：Excelのテンプレート読込
    '========================================================
    Public Sub ReadExcelTest()

        ' 1.Excelアプリケーションオブジェクトを生成する
        Dim objApp As Excel.Application = New Excel.Application

        ' Opens Template\Test2.xls under the application folder and later saves it back to the
        ' same path.
        Dim strFilePath As String = My.Application.Info.DirectoryPath
        strFilePath &= "\Template\Test2.xls"

        ' 2.ブックを開く
        Dim objBooks As Excel.Workbooks = objApp.Workbooks
        Dim objBook As Excel.Workbook = objBooks.Open(strFilePath)

        ' 3.シートオブジェクトを取得する
        Dim objSheets As Excel.Sheets = objBook.Worksheets
        Dim objSheet As Excel.Worksheet = objSheets.Item(1)
        objApp.Visible = True

        ' 4.値を設定する

        Dim aryData(2, 0) As Object
        Dim objRange As Excel.Range = objSheet.Range("A5:A7")

        ' A7 gets =A5+A6, so with 12 and 3 above it Excel shows 15.
        aryData(0, 0) = "12"
        aryData(1, 0) = "3"
        aryData(2, 0) = "=A5+A6"
        objRange.Value = aryData
        MRComObject(objRange)

        ' ブックを保存する
        objApp.DisplayAlerts = False
        ' SaveAs to the file that is already open overwrites it; alerts off suppress the replace
        ' prompt.
        objSheet.SaveAs(strFilePath)
        objApp.DisplayAlerts = True

        ' 5.オブジェクトを解放する

        MRComObject(objSheet)
        MRComObject(objSheets)

        ' ブックを閉じます。
        objBook.Close(False)
        MRComObject(objBook)

        ' ブックを全て閉じます。
        MRComObject(objBooks)

        ' Excelを終了します。
        objApp.Quit()

        ' 一つ一つを解放する事が望ましいのだがVB.NETではシャットダウンに
        ' 時間がかかる。
        MRComObject(objApp)

        Dim dbINIT As Integer
        dbINIT = Environment.TickCount

        ' Same 5-second wait for Excel processes to end as in NewExcelTest.
        Do While Environment.TickCount - dbINIT < 5000

            Call DoDoEvents()
            Threading.Thread.Sleep(500)

            If Diagnostics.Process.GetProcessesByName("Excel").Length = 0 Then
                MessageBox.Show("Excel.EXE は解放されました。")
                Exit Do
            End If
        Loop

        If Diagnostics.Process.GetProcessesByName("Excel").Length >= 1 Then
            MessageBox.Show("まだ Excel.EXE が起動しています。")

            If Diagnostics.Process.GetProcessesByName("Excel").Length = 0 Then
                MessageBox.Show("Excel.EXE は解放されました。")
            End If
        End If

    End Sub

    '
    ' .NETの管理外オブジェクト解放問題
    '   組み込まれたオブジェクト
    '   １．Split演算子
    '   ２．Format演算子
    '   ３．互換アプリケーションオブジェクト
    '
    Public Sub MRComObject(Of T As Class)(ByRef objCom As T, Optional ByVal force As Boolean = False)
        ' Accepts Nothing and returns at once, so callers may release variables that were never
        ' set.
        If objCom Is Nothing Then
            Return
        End If

        Dim iRc As Integer

        Try
            ' Non-COM objects are skipped, but the Finally still sets them to Nothing.
            If System.Runtime.InteropServices.Marshal.IsComObject(objCom) Then
                ' force drops every wrapper reference at once through FinalReleaseComObject.
                ' Otherwise ReleaseComObject removes one reference, and the object lives on while
                ' others remain. Every call in this module uses the default False.
                If force Then
                    System.Runtime.InteropServices.Marshal.FinalReleaseComObject(objCom) ' メモリから削除
                Else
                    iRc = System.Runtime.InteropServices.Marshal.ReleaseComObject(objCom)
                End If
            End If

        Finally
            ' Because the parameter is ByRef and typed T, the caller's own variable becomes
            ' Nothing even when the release throws; that exception still propagates after the
            ' Finally.
            objCom = Nothing
        End Try
    End Sub
    '----------------------------------------------------------------------------------------------------
    ' 機能：指定された日の曜日を返す
    '
    ' 返値：曜日
    '----------------------------------------------------------------------------------------------------
    Public Function DoDayString(ByVal DayNo As Integer) As String

        ' Year and month come from ModVelmeLin.G_SelectY and G_SelectM through Val. DateSerial
        ' rolls an out-of-range day into the next month (day 31 of a 30-day month gives the 1st of
        ' the next), so the weekday returned is for that date.
        Dim dtBUF As Date = DateSerial(Val(ModVelmeLin.G_SelectY), Val(ModVelmeLin.G_SelectM), DayNo)

        '-------------------------------------------------------------------------
        '   曜日の拡張 オリジナル曜日を記載
        '-------------------------------------------------------------------------
        Dim myWEEK As Integer = dtBUF.DayOfWeek
        Dim strWEEKNAME As String = ""

        ' Japanese gives one kanji (Sunday is "日"); any other language gives a three-letter
        ' English abbreviation such as "Sun".
        If G_Language = E_LANG.JAPANESE Then
            Select Case myWEEK
                Case DayOfWeek.Sunday
                    strWEEKNAME = "日"
                Case DayOfWeek.Monday
                    strWEEKNAME = "月"
                Case DayOfWeek.Tuesday
                    strWEEKNAME = "火"
                Case DayOfWeek.Wednesday
                    strWEEKNAME = "水"
                Case DayOfWeek.Thursday
                    strWEEKNAME = "木"
                Case DayOfWeek.Friday
                    strWEEKNAME = "金"
                Case DayOfWeek.Saturday
                    strWEEKNAME = "土"
            End Select
        Else
            Select Case myWEEK
                Case DayOfWeek.Sunday
                    strWEEKNAME = "Sun"
                Case DayOfWeek.Monday
                    strWEEKNAME = "Mon"
                Case DayOfWeek.Tuesday
                    strWEEKNAME = "Tue"
                Case DayOfWeek.Wednesday
                    strWEEKNAME = "Wed"
                Case DayOfWeek.Thursday
                    strWEEKNAME = "Thu"
                Case DayOfWeek.Friday
                    strWEEKNAME = "Fri"
                Case DayOfWeek.Saturday
                    strWEEKNAME = "Sat"
            End Select
        End If


        Return strWEEKNAME

    End Function


End Module
