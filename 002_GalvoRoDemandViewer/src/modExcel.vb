''' <summary>
''' Fills Excel report templates with monthly energy and demand figures held in module-level globals
''' and saves them as new .xls files. ReadExcel handles four single-sheet report types chosen by
''' number, loading data through DoGetEcoData, while ReadExcel2 fills a four-sheet demand workbook
''' after DoGetDMData. Template names live in the shared G_ExlFile array, which DoExcelFileNameInit1
''' (slots 1–4) and DoExcelFileNameInit2 (slot 6) must fill before the matching reader opens its
''' template. Each reader stages values in 2-D Object arrays and writes each block to a Range in one
''' assignment, then hands every COM reference to MRComObject. The two test routines run the same
''' open, write, save and release sequence and then watch for Excel processes to end.
''' </summary>
Module ModExcel

    ''' <summary>
    ''' When 1, ReadExcel skips closing the workbook and quitting Excel, so the saved report stays
    ''' open on screen; any other value closes both.
    ''' </summary>
    Public G_outPutLastFlag As Integer = 0

    'テンプレートフォルダ、Excelの名称
    Public sTemplateDir As String          '保存テンプレートのファイルパス
    Public sOutputDir As String           '指定EXCELの出力先
    ''' <summary>
    ''' Indexed by report type: slots 1 to 4 hold template names set by DoExcelFileNameInit1 and
    ''' slot 6 the one set by DoExcelFileNameInit2; slots 0 and 5 are not set in this module.
    ''' </summary>
    Public G_ExlFile(6) As String    'Excelテンプレートファイル名

    Private Const C_XLS_EXTNAME As String = ".xls"

    ''' <summary>
    ''' Builds the output path from the output folder, the location-prefixed title, the selected
    ''' year and month strings and, for G_ShiteiType 2 or 4, a two-digit group or channel suffix;
    ''' for example type 4 with G_ShiteiNo 3 ends in "_CH03.xls", while any other G_ShiteiType keeps
    ''' the plain year-month name.
    ''' </summary>
    Private Function DoMakeExcelOutFullPath(ByVal intXlsType As Integer) As String
        Dim fullPath As String           'フルにしたパス
        ' Refreshes the template names for the current group as a side effect; the output name
        ' itself comes from DoRetXLSNameWithLocationName, which puts an underscore between
        ' location and title that the template names lack.
        DoExcelFileNameInit1()
        fullPath = sOutputDir & DoRetXLSNameWithLocationName(intXlsType) & G_SelectY & G_SelectM & C_XLS_EXTNAME
        Select Case G_ShiteiType
            Case 2
                fullPath = sOutputDir & DoRetXLSNameWithLocationName(intXlsType) & G_SelectY & G_SelectM & "_GROUP" & G_ShiteiNo.ToString("00") & C_XLS_EXTNAME
            Case 4
                fullPath = sOutputDir & DoRetXLSNameWithLocationName(intXlsType) & G_SelectY & G_SelectM & "_CH" & G_ShiteiNo.ToString("00") & C_XLS_EXTNAME
        End Select

        Return fullPath
    End Function

    ''' <summary>
    ''' Returns a backslash plus the current group's location name, an underscore and a fixed report
    ''' title for types 1 to 4; any other type gets only the backslash, location and underscore.
    ''' </summary>
    Private Function DoRetXLSNameWithLocationName(ByVal intXlsType As Integer) As String
        Dim strRet As String
        strRet = "\" & DoMultiGRP_RetLocName(G_CurrentGRPNo) & "_"
        Select Case intXlsType
            Case 1
                strRet = strRet & "稼動時間状況一覧表"
            Case 2
                strRet = strRet & "月間使用電力量状況グラフ"
            Case 3
                strRet = strRet & "消費電力一覧表"
            Case 4
                strRet = strRet & "制御電力一覧表"
        End Select
        Return strRet
    End Function


    ''' <summary>
    ''' Sets template names for report types 1 to 4 from the current group's location name, with no
    ''' separator between location and title; it must run again whenever G_CurrentGRPNo changes,
    ''' because ReadExcel opens G_ExlFile(XlsType) before anything refreshes it.
    ''' </summary>
    Public Sub DoExcelFileNameInit1()

        'File 名の特徴値を登録
        G_ExlFile(1) = "\" & DoMultiGRP_RetLocName(G_CurrentGRPNo) & "稼動時間状況一覧表"
        G_ExlFile(2) = "\" & DoMultiGRP_RetLocName(G_CurrentGRPNo) & "月間使用電力量状況グラフ"
        G_ExlFile(3) = "\" & DoMultiGRP_RetLocName(G_CurrentGRPNo) & "消費電力一覧表"
        G_ExlFile(4) = "\" & DoMultiGRP_RetLocName(G_CurrentGRPNo) & "制御電力一覧表"

    End Sub
    ''' <summary>
    ''' Sets the slot read by ReadExcel2 (index 6), so it has to be called before ReadExcel2.
    ''' </summary>
    Public Sub DoExcelFileNameInit2()
        'File 名の特徴値を登録
        G_ExlFile(6) = "\Template"
    End Sub
    ''' <summary>
    ''' Opens the template for report type XlsType, loads the monthly figures with DoGetEcoData,
    ''' writes them into the first worksheet and saves the result under the path from
    ''' DoMakeExcelOutFullPath; types 1 to 4 each have their own cell layout.
    ''' </summary>
    Public Sub ReadExcel(ByVal XlsType As Integer)

        Dim i, j As Integer
        Dim xls As New Excel.Application()    'エクセルオブジェクト
        Dim sheet1 As Excel.Worksheet = Nothing
        Dim books As Excel.Workbooks = xls.Workbooks
        Dim Xlsfile As String
        Dim saveFile As String

        'Excelの処理をオブジェクト化
        Xlsfile = sTemplateDir & G_ExlFile(XlsType) & C_XLS_EXTNAME
        Dim book1 As Excel.Workbook = books.Open(Xlsfile)
        Dim sheets As Excel.Sheets = book1.Worksheets
        sheet1 = sheets(1)

        ' Excel is shown before the data is loaded and written, so the user watches the sheet fill
        ' in.
        xls.Visible = True
        Call DoGetEcoData()

        saveFile = DoMakeExcelOutFullPath(XlsType)

        Select Case XlsType
            Case 1
                Dim RowI, ColI As Integer             ' インデックス番号
                ' Type 1 gives each day a block of three rows (used, controlled and stopped time),
                ' so day numbers sit at every third array row: day 1 at row 0, day 31 at row 90.
                Dim valDayCal(90, 2) As Object       ' 日付置き場
                Dim valDataCal(92, 49) As Object      ' 出力する値を一時置き場

                Dim valMaxDenryouSum(2, 0) As Object       ' 出力する値を一時置き場
                Dim ObjText As String
                Dim actSh As Excel.Shape

                Dim rng1 As Excel.Range

                ' B5:C95 is 91 rows by 2 columns; the third column of valDayCal falls outside the
                ' range and is dropped, and the two rows between day entries are written as empty
                ' cells.
                rng1 = sheet1.Range("B5:C95")             '稼動時間マスタ比較

                For i = 0 To 30
                    RowI = i + 1
                    ColI = i * 3
                    valDayCal(ColI, 0) = Format(RowI, "")
                    valDayCal(ColI, 1) = DoDayString(RowI)
                Next i
                rng1.Value = valDayCal
                MRComObject(rng1, False)

                ' E5:BA97 is 93 rows by 49 columns, matching array rows 0–92 and columns 0–48;
                ' array column 49 is never filled and lies outside the range.
                rng1 = sheet1.Range("E5:BA97")            '集計結果書き込み部位
                For i = 0 To 30
                    RowI = i + 1
                    For j = 0 To 23
                        ' In this loop ColI picks the array row (day block plus 0, 1 or 2) and
                        ' RowI the array column (two per hour). Example: day 2 (i = 1), hour 5
                        ' writes rows 3, 4 and 5 in columns 10 and 11, which land on sheet rows 8
                        ' to 10, columns O and P.
                        ColI = i * 3
                        RowI = j * 2
                        valDataCal(ColI, RowI) = G_EcoShiyouTimeSum(i + 1, j, 1)
                        RowI = RowI + 1
                        valDataCal(ColI, RowI) = G_EcoShiyouTimeSum(i + 1, j, 2)

                        ColI = ColI + 1
                        RowI = j * 2
                        valDataCal(ColI, RowI) = G_EcoSeigyoTimeSum(i + 1, j, 1)
                        RowI = RowI + 1
                        valDataCal(ColI, RowI) = G_EcoSeigyoTimeSum(i + 1, j, 2)

                        ColI = ColI + 1
                        RowI = j * 2
                        valDataCal(ColI, RowI) = G_EcoTeishiTimeSum(i + 1, j, 1)
                        RowI = RowI + 1
                        valDataCal(ColI, RowI) = G_EcoTeishiTimeSum(i + 1, j, 2)
                    Next j

                    ' After the hour loop RowI is 47 (hour 23, second value), so the increment
                    ' puts the three day totals in column 48, the last one in the range, which is
                    ' sheet column BA.
                    ColI = i * 3
                    RowI = RowI + 1
                    valDataCal(ColI, RowI) = G_EcoShiyouTimeKei(i + 1)
                    ColI = ColI + 1
                    valDataCal(ColI, RowI) = G_EcoSeigyoTimeKei(i + 1)
                    ColI = ColI + 1
                    valDataCal(ColI, RowI) = G_EcoTeishiTimeKei(i + 1)
                Next i

                rng1.Value = valDataCal
                MRComObject(rng1, False)

                ' The three month-wide totals go in BA98:BA100, directly below the daily total
                ' column.
                rng1 = sheet1.Range("BA98:BA100")            '集計結果書き込み部位
                valMaxDenryouSum(0, 0) = G_EcoShiyouTimeGouKei
                valMaxDenryouSum(1, 0) = G_EcoSeigyoTimeGouKei
                valMaxDenryouSum(2, 0) = G_EcoTeishiTimeGouKei
                rng1.Value = valMaxDenryouSum
                MRComObject(rng1, False)

                ' Header cells receive the channel text, a second title and the period text; the
                ' same three values recur in every report type at different cell addresses.
                rng1 = sheet1.Range("B2")            '集計時間（月間）
                rng1.Value = G_Eco_Ch
                MRComObject(rng1, False)
                rng1 = sheet1.Range("AI2")            '集計時間（月間）
                rng1.Value = G_Eco_ListTitle2
                MRComObject(rng1, False)
                rng1 = sheet1.Range("BA2")            '集計時間（月間）
                rng1.Value = G_Eco_Kikan
                MRComObject(rng1, False)


                ' Excel limits sheet names to 31 characters and disallows some characters, so
                ' G_Eco_Ch must meet those rules or this assignment raises an error.
                sheet1.Name = G_Eco_Ch

                ObjText = "txtTitle"    'タイトル

                ' The template must contain a shape named "txtTitle"; its text becomes the title
                ' for this report type, taken from G_Eco_ListTitle at the same index.
                actSh = sheet1.Shapes.Item(ObjText)
                actSh.TextFrame.Characters.Text = G_Eco_ListTitle(1)
                MRComObject(actSh)

            Case 2
                Dim RowI As Integer             ' インデックス番号
                ' Type 2 lays days out across 31 columns: row 0 holds the day label, row 1 the
                ' daily controlled figure and row 2 the daily used figure, filling C59:AG61
                ' exactly (3 rows by 31 columns).
                Dim valYosokuCal(2, 30) As Object    ' データ置き場
                Dim ObjText As String
                Dim actSh As Excel.Shape
                Dim rng1 As Excel.Range
                rng1 = sheet1.Range("C59:AG61")            '月間計算のデータ
                For i = 0 To 30
                    RowI = i + 1
                    valYosokuCal(0, i) = Format(RowI, "") & "日"
                    valYosokuCal(1, i) = G_EcoSeigyoDenryokuKei(RowI)
                    valYosokuCal(2, i) = G_EcoShiyouDenryokuKei(RowI)
                Next i
                rng1.Value = valYosokuCal
                MRComObject(rng1, False)

                rng1 = sheet1.Range("B2")            '集計時間（月間）
                rng1.Value = G_Eco_Ch
                MRComObject(rng1, False)
                rng1 = sheet1.Range("X2")            '集計時間（月間）
                rng1.Value = G_Eco_ListTitle2
                MRComObject(rng1, False)
                rng1 = sheet1.Range("AG2")            '集計時間（月間）
                rng1.Value = G_Eco_Kikan
                MRComObject(rng1, False)

                sheet1.Name = G_Eco_Ch

                ObjText = "txtTitle"    'タイトル

                actSh = sheet1.Shapes.Item(ObjText)
                actSh.TextFrame.Characters.Text = G_Eco_ListTitle(2)
                MRComObject(actSh)
            Case 3
                Dim RowI, ColI As Integer             ' インデックス番号、表示のためのカウント、書き込みするために配列用カウント、行、列
                ' Type 3 uses one row per day; valDataCal holds 31 days by 24 hours and matches
                ' D5:AA35 exactly, while the day table's third column again falls outside B5:C35.
                Dim valDayCal(30, 2) As Object       ' 出力する値を一時置き場
                Dim valDataCal(30, 23) As Object      ' 出力する値を一時置き場
                Dim ObjText As String
                Dim actSh As Excel.Shape
                Dim rng1 As Excel.Range

                rng1 = sheet1.Range("B5:C35")             '消費電力マスタ比較

                For i = 0 To 30
                    RowI = i + 1
                    ColI = i
                    valDayCal(ColI, 0) = Format(RowI, "")
                    valDayCal(ColI, 1) = DoDayString(RowI)
                Next i
                rng1.Value = valDayCal
                MRComObject(rng1, False)

                rng1 = sheet1.Range("D5:AA35")            '集計結果書き込み部位
                For i = 0 To 30
                    RowI = i + 1
                    For j = 0 To 23
                        ' Only component 0 of the third index is written for this report, one
                        ' value per hour.
                        valDataCal(i, j) = G_EcoShiyouDenryokuSum(RowI, j, 0)
                    Next j
                Next i
                rng1.Value = valDataCal
                MRComObject(rng1, False)

                rng1 = sheet1.Range("B2")            '集計時間（月間）
                rng1.Value = G_Eco_Ch
                MRComObject(rng1, False)
                rng1 = sheet1.Range("U2")            '集計時間（月間）
                rng1.Value = G_Eco_ListTitle2
                MRComObject(rng1, False)
                rng1 = sheet1.Range("AB2")            '対象データ期間
                rng1.Value = G_Eco_Kikan
                MRComObject(rng1, False)

                sheet1.Name = G_Eco_Ch

                ObjText = "txtTitle"    'タイトル
                actSh = sheet1.Shapes.Item(ObjText)
                actSh.TextFrame.Characters.Text = G_Eco_ListTitle(3)
                MRComObject(actSh)

            Case 4
                Dim RowI, ColI As Integer             ' インデックス番号、表示のためのカウント、書き込みするために配列用カウント、行、列
                Dim ddColI As Integer             ' インデックス番号、表示のためのカウント、書き込みするために配列用カウント、行、列
                ' Type 4 gives each day two rows (used, then controlled power) with two columns
                ' per hour, so day entries sit at every second array row: day 31 at row 60, sheet
                ' row 65.
                Dim valDayCal(90, 2) As Object       ' 出力する値を一時置き場
                Dim valDataCal(92, 49) As Object      ' 出力する値を一時置き場
                Dim ObjText As String
                Dim actSh As Excel.Shape
                Dim rng1 As Excel.Range

                rng1 = sheet1.Range("B5:C66")             '稼動時間マスタ比較
                For i = 0 To 30
                    RowI = i + 1
                    ColI = i * 2
                    valDayCal(ColI, 0) = Format(RowI, "")
                    valDayCal(ColI, 1) = DoDayString(RowI)
                Next i
                rng1.Value = valDayCal
                MRComObject(rng1, False)

                ' E5:AZ66 is 62 rows by 48 columns, so only array rows 0–61 and columns 0–47 reach
                ' the sheet. Example: day 3 (i = 2), hour 0 writes rows 4 and 5, columns 0 and 1,
                ' landing on sheet rows 9 and 10, columns E and F.
                rng1 = sheet1.Range("E5:AZ66")            '集計結果書き込み部位
                For i = 0 To 30
                    RowI = i + 1
                    For j = 0 To 23
                        ColI = i * 2
                        ddColI = j * 2
                        valDataCal(ColI, ddColI) = G_EcoShiyouDenryokuSum(RowI, j, 1)
                        ddColI = ddColI + 1
                        valDataCal(ColI, ddColI) = G_EcoShiyouDenryokuSum(RowI, j, 2)
                        ColI = ColI + 1
                        ddColI = j * 2
                        valDataCal(ColI, ddColI) = G_EcoSeigyoDenryokuSum(RowI, j, 1)
                        ddColI = ddColI + 1
                        valDataCal(ColI, ddColI) = G_EcoSeigyoDenryokuSum(RowI, j, 2)
                    Next j
                Next i
                rng1.Value = valDataCal
                MRComObject(rng1, False)

                rng1 = sheet1.Range("B2")            '集計時間（月間）
                rng1.Value = G_Eco_Ch
                MRComObject(rng1, False)
                rng1 = sheet1.Range("AI2")            '集計時間（月間）
                rng1.Value = G_Eco_ListTitle2
                MRComObject(rng1, False)
                rng1 = sheet1.Range("BA2")            '集計時間（月間）
                rng1.Value = G_Eco_Kikan
                MRComObject(rng1, False)

                sheet1.Name = G_Eco_Ch

                ObjText = "txtTitle"    'タイトル

                actSh = sheet1.Shapes.Item(ObjText)
                actSh.TextFrame.Characters.Text = G_Eco_ListTitle(4)
                MRComObject(actSh)

            Case 5

        End Select

        ' Alerts are suppressed so SaveAs overwrites an existing file without a prompt; SaveAs
        ' called on the sheet saves its whole workbook under saveFile.
        xls.DisplayAlerts = False
        sheet1.SaveAs(saveFile)
        xls.DisplayAlerts = True

        'Excelの処理をオブジェクト化

        MRComObject(sheet1)
        MRComObject(sheets)

        ' With G_outPutLastFlag equal to 1 the workbook stays open and Excel keeps running for the
        ' user, and only the .NET references are released; otherwise the book is closed without
        ' saving again, since SaveAs has already written it.
        If G_outPutLastFlag <> 1 Then book1.Close(False)
        MRComObject(book1)
        MRComObject(books)

        If G_outPutLastFlag <> 1 Then
            xls.Quit()
            KSPDoEvents()
        End If
        MRComObject(xls)

    End Sub


    ''' <summary>
    ''' Builds the demand-list workbook: opens template slot 6, loads demand data with DoGetDMData,
    ''' fills four worksheets with daily, hourly, averaged and forecast figures plus header cells,
    ''' and saves under a "_DemmandList" name with the selected year and month. Excel is neither
    ''' closed nor quit here, so the saved workbook stays visible after the references are released.
    ''' </summary>
    Public Sub ReadExcel2()
        Const C_Sck_Template As Integer = 6

        ' Rows per month table; every staging buffer is sized for 31 days (index 0 to 30), and
        ' sheet 4 uses three rows per day (93).
        Const GridRow As Integer = 31

        Dim i, j As Integer
        Dim xls As New Excel.Application()    'エクセルオブジェクト

        Dim books As Excel.Workbooks = xls.Workbooks
        Dim Xlsfile As String, saveFile As String

        'Excelの処理をオブジェクト化
        Xlsfile = sTemplateDir & G_ExlFile(C_Sck_Template) & C_XLS_EXTNAME
        saveFile = sOutputDir & "\" & DoMultiGRP_RetLocName(G_CurrentGRPNo) & "_DemmandList" & G_SelectY & G_SelectM & C_XLS_EXTNAME

        Dim book1 As Excel.Workbook = books.Open(Xlsfile)
        Dim sheets As Excel.Sheets = book1.Worksheets
        Dim sheet1 As Excel.Worksheet = sheets(1)
        Dim sheet2 As Excel.Worksheet = sheets(2)
        Dim sheet3 As Excel.Worksheet = sheets(3)
        Dim sheet4 As Excel.Worksheet = sheets(4)

        Dim RowI, ColI As Integer             ' インデックス番号
        Dim mRowI As Integer
        Dim DayCal As Integer
        Dim GoukeiDayMax As Integer
        Dim valKeiCal1(GridRow - 1, 2) As Object   ' 出力する値を一時置き場
        Dim valKeiCal2(GridRow - 1, 2) As Object   ' 出力する値を一時置き場
        Dim Sheet2Cal(GridRow - 1, 51) As Object   ' Sheet2に出力する値を一時置き場
        Dim Sheet2HeadCal(GridRow, 52) As Object   ' Sheet2の項目読み込みの値を一時置き場
        Dim Sheet3Cal(GridRow - 1, 27) As Object   ' Sheet3に出力する値を一時置き場
        Dim Sheet3HeadCal(GridRow, 28) As Object   ' Sheet3の項目読み込みの値を一時置き場
        Dim Sheet4Cal(GridRow * 3 - 1, 51) As Object   ' Sheet4に出力する値を一時置き場
        Dim Sheet4HeadCal(GridRow * 3, 52) As Object   ' Sheet4の項目読み込みの値を一時置き場
        Dim rng1 As Excel.Range

        xls.Visible = True

        Call DoGetDMData()

        ' The value from KSPRetNumberOfDate bounds every day loop below: indices 0 to DayCal − 1
        ' cover days 1 to DayCal, and buffer rows past that stay empty, so blank cells are written
        ' over those template rows.
        DayCal = KSPRetNumberOfDate(Val(G_SelectY), Val(G_SelectM))

        GoukeiDayMax = DayCal - 1
        ' A result of zero or less falls back to 30, so all 31 buffer rows are filled.
        If GoukeiDayMax < 0 Then GoukeiDayMax = 30


        ' B15:D45 is 31 rows by 3 columns: day label, G_DMMAXData and G_DMSETData, each indexed by
        ' day number 1 to 31.
        rng1 = sheet1.Range("B15:D45")             'デマンド実績テーブル

        For i = 0 To GoukeiDayMax
            ColI = i + 1
            RowI = i
            j = 0
            valKeiCal1(RowI, j) = Format(ColI, "") & "日"
            j = 1
            valKeiCal1(RowI, j) = G_DMMAXData(ColI)
            j = 2
            valKeiCal1(RowI, j) = G_DMSETData(ColI)
        Next i
        rng1.Value = valKeiCal1
        MRComObject(rng1, False)

        ' Same shape at F15:H45: plain day number, G_DMSHOUHIData and G_DMSAKUGENData.
        rng1 = sheet1.Range("F15:H45")             'デマンド消費・抑制テーブル

        For i = 0 To GoukeiDayMax
            ColI = i + 1
            RowI = i
            j = 0
            valKeiCal2(RowI, j) = Format(ColI, "")
            j = 1
            valKeiCal2(RowI, j) = G_DMSHOUHIData(ColI)
            j = 2
            valKeiCal2(RowI, j) = G_DMSAKUGENData(ColI)
        Next i
        rng1.Value = valKeiCal2
        MRComObject(rng1, False)

        ' Reading Range.Value returns a 1-based 2-D array, hence the +1 on both indices when
        ' copying into the 0-based buffer; the copy keeps the template content of the columns this
        ' routine does not overwrite.
        rng1 = sheet2.Range("B5:BA35")             '稼動表見出し部分読込
        Sheet2HeadCal = rng1.Value
        For RowI = 0 To GoukeiDayMax
            For ColI = 0 To 51
                Sheet2Cal(RowI, ColI) = Sheet2HeadCal(RowI + 1, ColI + 1)
            Next ColI
        Next RowI
        ' Column 0 gets the day number, column 2 the weekday, and hour k fills columns 4 + 2k and
        ' 5 + 2k with components 1 and 2 of G_DMData; hour 0 lands in sheet columns F and G, hour
        ' 23 in AZ and BA.
        For i = 0 To GoukeiDayMax
            ColI = i + 1
            RowI = i
            j = 0
            Sheet2Cal(RowI, j) = Format(ColI, "")
            j = 2
            Sheet2Cal(RowI, j) = DoDayString(ColI)
            For k As Integer = 0 To 23
                j = 4 + k * 2
                Sheet2Cal(RowI, j) = G_DMData(ColI, k, 1)
                j = j + 1
                Sheet2Cal(RowI, j) = G_DMData(ColI, k, 2)
            Next k
        Next i
        rng1.Value = Sheet2Cal
        MRComObject(rng1, False)


        rng1 = sheet3.Range("B4:AC34")             '消費表見出し部分読込
        ' Formula returns formulas as text, so copied formula cells are written back as formulas;
        ' sheet 2 above is read through Value, which keeps only their results.
        Sheet3HeadCal = rng1.Formula
        For RowI = 0 To GoukeiDayMax
            For ColI = 0 To 27
                Sheet3Cal(RowI, ColI) = Sheet3HeadCal(RowI + 1, ColI + 1)
            Next ColI
        Next RowI
        ' One row per day: hour k's average from G_DMDataAve goes in column 4 + k, so hour 23 uses
        ' column 27, the last of B4:AC34.
        For i = 0 To GoukeiDayMax
            ColI = i + 1
            RowI = i
            j = 0
            Sheet3Cal(RowI, j) = Format(ColI, "")
            j = 2
            Sheet3Cal(RowI, j) = DoDayString(ColI)
            For k As Integer = 0 To 23
                j = 4 + k
                Sheet3Cal(RowI, j) = G_DMDataAve(ColI, k)
            Next k
        Next i
        rng1.Value = Sheet3Cal
        MRComObject(rng1, False)

        ' Sheet 4 has three rows per day in B4:BA96 (93 rows); all three template rows are copied,
        ' then row i*3 gets the actual values and row i*3+1 the forecast values from
        ' G_DMYosokuData, while the third row keeps the template content. Example: day 2 (i = 1)
        ' uses buffer rows 3 to 5, sheet rows 7 to 9.
        rng1 = sheet4.Range("B4:BA96")             '稼動表-制御表予測見出し部分読込
        Sheet4HeadCal = rng1.Formula
        For RowI = 0 To GoukeiDayMax
            For ColI = 0 To 51
                mRowI = RowI * 3
                Sheet4Cal(mRowI, ColI) = Sheet4HeadCal(mRowI + 1, ColI + 1)
                mRowI = mRowI + 1
                Sheet4Cal(mRowI, ColI) = Sheet4HeadCal(mRowI + 1, ColI + 1)
                mRowI = mRowI + 1
                Sheet4Cal(mRowI, ColI) = Sheet4HeadCal(mRowI + 1, ColI + 1)
            Next ColI
        Next RowI
        For i = 0 To GoukeiDayMax
            ColI = i + 1
            RowI = i * 3
            j = 0
            Sheet4Cal(RowI, j) = Format(ColI, "")
            j = 2
            Sheet4Cal(RowI, j) = DoDayString(ColI)
            For k As Integer = 0 To 23
                j = 4 + k * 2
                Sheet4Cal(RowI, j) = G_DMData(ColI, k, 1)
                j = j + 1
                Sheet4Cal(RowI, j) = G_DMData(ColI, k, 2)

                j = 4 + k * 2
                Sheet4Cal(RowI + 1, j) = G_DMYosokuData(ColI, k, 1)
                j = j + 1
                Sheet4Cal(RowI + 1, j) = G_DMYosokuData(ColI, k, 2)

            Next k
        Next i
        rng1.Value = Sheet4Cal
        MRComObject(rng1, False)


        ' Summary cells on sheet 1: client text, period, the month's maximum demand with its date
        ' and time, and the two monthly sums.
        rng1 = sheet1.Range("A3")            'Sheet1 中央契約電力
        rng1.Value = G_DM_ListClient(1)
        MRComObject(rng1, False)

        rng1 = sheet1.Range("J5")            'Sheet1 集計時間（月間）
        rng1.Value = G_DM_Kikan
        MRComObject(rng1, False)

        rng1 = sheet1.Range("J7")            'Sheet1 最大需

        rng1.Value = G_DMMaxData_MaxValue
        MRComObject(rng1, False)

        rng1 = sheet1.Range("T7")            'Sheet1 最大需

        rng1.Value = G_DMMaxData_MaxDate
        MRComObject(rng1, False)

        rng1 = sheet1.Range("W7")            'Sheet1 最大需

        rng1.Value = G_DMMaxData_MaxTime
        MRComObject(rng1, False)

        rng1 = sheet1.Range("J10")            'Sheet1 消費電力 デマンド
        rng1.Value = G_DMSHOUHIDataSum
        MRComObject(rng1, False)

        rng1 = sheet1.Range("O10")            'Sheet1 デマンド抑制 デマンド
        rng1.Value = G_DMSAKUGENYosokuSum
        MRComObject(rng1, False)


        ' Each of sheets 2 to 4 gets the client text and title from the array entry with its own
        ' sheet number.
        rng1 = sheet2.Range("B2")            'Sheet2 地区名
        rng1.Value = G_DM_ListClient(2)
        MRComObject(rng1, False)

        rng1 = sheet2.Range("T2")            'Sheet2 単位
        rng1.Value = G_DM_ListTitle(2)
        MRComObject(rng1, False)

        rng1 = sheet3.Range("B2")            'Sheet3 地区名
        rng1.Value = G_DM_ListClient(3)
        MRComObject(rng1, False)

        rng1 = sheet3.Range("N2")            'Sheet3 単位
        rng1.Value = G_DM_ListTitle(3)
        MRComObject(rng1, False)

        rng1 = sheet4.Range("B1")            'Sheet4 地区名
        rng1.Value = G_DM_ListClient(4)
        MRComObject(rng1, False)

        rng1 = sheet4.Range("W1")            'Sheet4 単位
        rng1.Value = G_DM_ListTitle(4)
        MRComObject(rng1, False)


        ' Any existing output file is deleted first and alerts are off, so SaveAs writes without a
        ' confirmation prompt; xlNoChange keeps the workbook's access mode.
        xls.DisplayAlerts = False
        If System.IO.File.Exists(saveFile) Then
            System.IO.File.Delete(saveFile)
        End If
        book1.SaveAs(saveFile, AccessMode:=Excel.XlSaveAsAccessMode.xlNoChange)
        xls.DisplayAlerts = True

        'Excelの処理をオブジェクト化
        MRComObject(sheet1)
        MRComObject(sheet2)
        MRComObject(sheet3)
        MRComObject(sheet4)

        MRComObject(sheets)
        MRComObject(book1)
        MRComObject(books)
        MRComObject(xls)

    End Sub

    ''' <summary>
    ''' Test routine: builds a new workbook, writes two numbers and a SUM formula into A5:A7 as one
    ''' array and the same pattern into C5:C7 cell by cell, saves it as Test1.xls under the
    ''' application's Template folder, then closes, quits and releases everything. The attribute
    ''' turns off JIT inlining and optimization for the method.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining Or System.Runtime.CompilerServices.MethodImplOptions.NoOptimization)> _
    Public Sub NewExcelTest()
        Dim xls1 As New Excel.Application()    'エクセルオブジェクト
        Dim books As Excel.Workbooks = xls1.Workbooks
        Dim book1 As Excel.Workbook

        book1 = books.Add

        'ファイルのあるパスを指定する
        Dim xlsFile As String

        Dim sheets As Excel.Sheets = book1.Worksheets
        Dim sheet1 As Excel.Worksheet = sheets(1)

        Dim rng1 As Excel.Range     'Range
        Dim rng2 As Excel.Range     'Range
        Dim rng0 As Excel.Range     'Object値

        Const Max_Row As Integer = 2
        Dim valData1(Max_Row, 0) As Object     ' 集計結果書き込み時の値並べ

        Dim nowDtTm As Integer

        xls1.Visible = True

        'セルに文字をセットする
        rng2 = sheet1.Range("A5:A7")             '文字列 集計時間（月間）の表目

        ' Excel parses these strings as it would typed input, so A5 and A6 become numbers and A7 a
        ' formula that yields 30.
        valData1(0, 0) = "10"
        valData1(1, 0) = "20"
        valData1(2, 0) = "=Sum(A5:A6)"

        rng2.Value = valData1

        rng0 = sheet1.Cells

        ' Cells.Item takes row then column, so (5, 3) is C5.
        rng1 = rng0.Item(5, 3)    'Range
        rng1.Value = "12"
        MRComObject(rng1, False)
        rng1 = rng0.Item(6, 3)    'Range
        rng1.Value = "34"
        MRComObject(rng1, False)
        rng1 = rng0.Item(7, 3)    'Range
        rng1.Value = "=C5+C6"
        MRComObject(rng0, False)
        MRComObject(rng1, False)
        MRComObject(rng2, False)

        'Excelファイルの保存場所を指定する
        xlsFile = My.Application.Info.DirectoryPath & "\Template\Test1.xls"

        xls1.DisplayAlerts = False
        sheet1.SaveAs(xlsFile)
        xls1.DisplayAlerts = True


        'Excelの処理をオブジェクト化

        MRComObject(sheet1)
        MRComObject(sheets)
        book1.Close(False)
        MRComObject(book1)
        MRComObject(books)
        xls1.Quit()
        MRComObject(xls1)

        ' Polls every 500 ms for up to 5 seconds until no process named Excel remains; the count
        ' covers every Excel process on the machine, not only the one started here.
        nowDtTm = Environment.TickCount
        Do While Environment.TickCount - nowDtTm < 5000
            Application.DoEvents()
            'processes は起動中の「.exe」の数を返す
            System.Threading.Thread.Sleep(500)
            If Diagnostics.Process.GetProcessesByName("Excel").Length = 0 Then
                'excel.exeの数が0なら
                '起動中のExcel.exeはない
                System.Windows.Forms.MessageBox.Show("Excel.EXE は解放されました。")
                Exit Do
            End If
        Loop
        'Excel.exeの数を表示
        If Diagnostics.Process.GetProcessesByName("Excel").Length >= 1 Then
            ' The inner re-check runs right after the user dismisses this message, giving Excel
            ' that extra time to exit.
            System.Windows.Forms.MessageBox.Show("まだ Excel.EXE が起動しています。")
            If Diagnostics.Process.GetProcessesByName("Excel").Length = 0 Then
                'excel.exeの数が0なら
                '起動中のExcel.exeはない
                System.Windows.Forms.MessageBox.Show("Excel.EXE は解放されました。")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Test routine: opens Test2.xls from the Template folder, writes 12, 3 and the formula =A5+A6
    ''' into A5:A7, saves over the same file, closes, quits and releases, then runs the same
    ''' five-second check for remaining Excel processes.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining Or System.Runtime.CompilerServices.MethodImplOptions.NoOptimization)> _
    Public Sub ReadExcelTest()
        Dim xls1 As New Excel.Application()    'エクセルオブジェクト
        Dim books As Excel.Workbooks = xls1.Workbooks
        Dim book1 As Excel.Workbook

        Const Max_Row As Integer = 2
        Dim valData2(Max_Row, 0) As Object     ' 集計結果書き込み時の値並べ


        'ファイルのあるパスを指定する
        Dim xlsFile As String

        'Excelファイルを開く
        xlsFile = My.Application.Info.DirectoryPath & "\Template\Test2.xls"
        book1 = books.Open(xlsFile)

        Dim sheets As Excel.Sheets = book1.Worksheets
        Dim sheet1 As Excel.Worksheet = sheets(1)

        Dim rng1 As Excel.Range     'Range

        Dim nowDtTm As Integer

        xls1.Visible = True

        'セルに文字をセットする
        rng1 = sheet1.Range("A5:A7")             '文字列 集計時間（月間）の表目

        valData2(0, 0) = "12"
        valData2(1, 0) = "3"
        valData2(2, 0) = "=A5+A6"

        rng1.Value = valData2
        MRComObject(rng1, False)

        xls1.DisplayAlerts = False
        ' With alerts off, saving under the file's own path overwrites it without a prompt.
        sheet1.SaveAs(xlsFile)
        xls1.DisplayAlerts = True

        'Excelの処理をオブジェクト化

        MRComObject(sheet1)
        MRComObject(sheets)

        book1.Close(False)
        MRComObject(book1)
        MRComObject(books)
        xls1.Quit()
        MRComObject(xls1)

        nowDtTm = Environment.TickCount
        Do While Environment.TickCount - nowDtTm < 5000
            Application.DoEvents()
            'processes は起動中の「.exe」の数を返す
            System.Threading.Thread.Sleep(500)
            If Diagnostics.Process.GetProcessesByName("Excel").Length = 0 Then
                'excel.exeの数が0なら
                '起動中のExcel.exeはない
                System.Windows.Forms.MessageBox.Show("Excel.EXE は解放されました。")
                Exit Do
            End If
        Loop
        'Excel.exeの数を表示
        If Diagnostics.Process.GetProcessesByName("Excel").Length >= 1 Then
            System.Windows.Forms.MessageBox.Show("まだ Excel.EXE が起動しています。")
            If Diagnostics.Process.GetProcessesByName("Excel").Length = 0 Then
                'excel.exeの数が0なら
                '起動中のExcel.exeはない
                System.Windows.Forms.MessageBox.Show("Excel.EXE は解放されました。")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Releases one COM reference, or with force all of them through FinalReleaseComObject, and the
    ''' Finally block sets the caller's variable to Nothing through ByRef even when the release
    ''' throws; non-COM objects are only cleared. ByRef is what lets callers reuse rng1 for the next
    ''' range right after releasing it.
    ''' </summary>
    Public Sub MRComObject(Of T As Class)(ByRef objCom As T, Optional ByVal force As Boolean = False)

        If objCom Is Nothing Then Return

        Try
            If System.Runtime.InteropServices.Marshal.IsComObject(objCom) Then
                If force Then
                    System.Runtime.InteropServices.Marshal.FinalReleaseComObject(objCom)
                Else
                    Dim cnt As Integer = System.Runtime.InteropServices.Marshal.ReleaseComObject(objCom)
                End If
            End If

        Finally
            objCom = Nothing ' nothingのほうがしっくりとくる
        End Try
    End Sub

    '日付の対象曜日を拾う
    Public Function DoDayString(ByVal DayNo As Integer) As Object
        Dim DyObj As Date
        ' DateSerial rolls an out-of-range day into the next month, so day 31 in a 30-day month
        ' yields the weekday of the next month's first day; ReadExcel always asks for days 1 to
        ' 31, so short months get such weekdays in those rows.
        DyObj = DateSerial(Val(G_SelectY), Val(G_SelectM), DayNo)
        DoDayString = ""
        ' Maps the weekday to its one-character Japanese name; each of the seven DayOfWeek values
        ' has a case.
        Select Case DyObj.DayOfWeek
            Case DayOfWeek.Sunday
                DoDayString = "日"
            Case DayOfWeek.Monday
                DoDayString = "月"
            Case DayOfWeek.Tuesday
                DoDayString = "火"
            Case DayOfWeek.Wednesday
                DoDayString = "水"
            Case DayOfWeek.Thursday
                DoDayString = "木"
            Case DayOfWeek.Friday
                DoDayString = "金"
            Case DayOfWeek.Saturday
                DoDayString = "土"
        End Select
    End Function

End Module
