' Loads a comma-separated file into the shared G_Chart_ds and draws it as a stacked column chart,
' with appearance settings kept in module fields that DoReadChartIni and DoSaveChartIni load from
' and store to CHART.INI. DoChartSetData must run before DoChartDisp, because DoChartDispSet binds
' to G_Chart_ds and reads its Tables(0). DoChartDisp rebuilds the chart in a fixed order: it
' clears the chart and recreates its chart area, adds the title, makes one series per data column
' after the first, sets the axes and legend, and then applies bar style and 3D settings, which
' need those series and that chart area to exist.
Option Explicit On

Imports System.Windows.Forms.DataVisualization.Charting

Module ModChart
    '#################################################################################
    '### カスタムチャート処理                                                      ###
    '#################################################################################

    Public G_Chart_ds As New DataSet

    '-- CHART.INI --
    Public G_GraphEngine As Integer = 1         '(将来用)
    ''' <summary>
    ''' Not read from or written to CHART.INI; any nonzero value shows the legend in DoChartHANREI.
    ''' </summary>
    Public G_HANREI As Integer = 0              '凡例の有効無効
    ''' <summary>
    ''' DoChartCustomAtr uses the Default drawing style for any value outside 1 to 4.
    ''' </summary>
    Public G_BarStyle As Integer = 1            '棒グラフのスタイル｛1:Cylinder,2:Emboss,3:LightToDark,4:Wedge}
    ''' <summary>
    ''' Stored and applied as text in the format "0.0", so only one decimal place survives a save
    ''' and reload.
    ''' </summary>
    Public G_PointWidth As Single = 0.3         '幅1=100%
    ''' <summary>
    ''' Chooses the series border colour in DoChartDispSet: 0 to 7 map to fixed colours (4 is green)
    ''' and any other value gives a transparent border.
    ''' </summary>
    Public G_PointBorder As Integer = 4         '外枠表示
    Public G_PointValDisp As Integer = 0        '数値表示｛0:無効,1:有効}
    ''' <summary>
    ''' DoChart3D turns 3D off when this is 0 and on for any other value.
    ''' </summary>
    Public G_3D As Integer = 1
    Public G_3D_Inclination As Integer = 30
    Public G_3D_Rotation As Integer = 30
    Public G_3D_PointGapDepth As Integer = 100
    Public G_3D_PointDepth As Integer = 300

    '* CSVファイルの文字コード *
    Public G_FileCodeType As String = "shift-jis"

    '************************************************************
    'INIファイルの読み込み(CHART.INI)
    Public Sub DoReadChartIni()
        Dim sINI_Path As String = G_MyPath & "\CHART.INI"
        Dim sSection As String = "CHART"

        ' Each key passes the field's current value as its default text. Val takes the leading
        ' number from the returned text, so "30" gives 30 and text with no leading digits gives 0.
        G_3D = Val(KSPDoGetIniString(sSection, "THREEDIMENSION", G_3D.ToString, sINI_Path))
        G_BarStyle = Val(KSPDoGetIniString(sSection, "BARSTYLE", G_BarStyle.ToString, sINI_Path))
        ' The default is formatted as "0.0", the same format DoSaveChartIni writes.
        G_PointWidth = Val(KSPDoGetIniString(sSection, "POINTWIDTH", G_PointWidth.ToString("0.0"), sINI_Path))
        G_PointBorder = Val(KSPDoGetIniString(sSection, "POINTBORDER", G_PointBorder.ToString, sINI_Path))
        G_PointValDisp = Val(KSPDoGetIniString(sSection, "POINTVALDISP", G_PointValDisp.ToString, sINI_Path))

        G_3D_Inclination = Val(KSPDoGetIniString(sSection, "INCLINATION3D", G_3D_Inclination.ToString, sINI_Path))
        G_3D_Rotation = Val(KSPDoGetIniString(sSection, "ROTATION3D", G_3D_Rotation.ToString, sINI_Path))
        G_3D_PointGapDepth = Val(KSPDoGetIniString(sSection, "POINTGAPDEPTH3D", G_3D_PointGapDepth.ToString, sINI_Path))
        G_3D_PointDepth = Val(KSPDoGetIniString(sSection, "POINTDEPTH3D", G_3D_PointDepth.ToString, sINI_Path))

    End Sub

    'INIファイルの書き込み(CHART.INI)
    Public Sub DoSaveChartIni()
        Dim sINI_Path As String = G_MyPath & "\CHART.INI"
        Dim sSection As String = "CHART"

        ' Writes the same nine keys DoReadChartIni reads; G_HANREI and G_GraphEngine are not
        ' stored.
        KSPDoSetIniString(sSection, "THREEDIMENSION", G_3D.ToString, sINI_Path)

        KSPDoSetIniString(sSection, "BARSTYLE", G_BarStyle.ToString, sINI_Path)
        KSPDoSetIniString(sSection, "POINTWIDTH", G_PointWidth.ToString("0.0"), sINI_Path)
        KSPDoSetIniString(sSection, "POINTBORDER", G_PointBorder.ToString, sINI_Path)
        KSPDoSetIniString(sSection, "POINTVALDISP", G_PointValDisp.ToString, sINI_Path)

        KSPDoSetIniString(sSection, "INCLINATION3D", G_3D_Inclination.ToString, sINI_Path)
        KSPDoSetIniString(sSection, "ROTATION3D", G_3D_Rotation.ToString, sINI_Path)
        KSPDoSetIniString(sSection, "POINTGAPDEPTH3D", G_3D_PointGapDepth.ToString, sINI_Path)
        KSPDoSetIniString(sSection, "POINTDEPTH3D", G_3D_PointDepth.ToString, sINI_Path)

    End Sub

#Region "=== チャート表示"
    '--------------------------------------------------------------------------------
    '■機能：チャートへデータCsvファイルセット
    '■戻値：なし
    '■備考：
    '--------------------------------------------------------------------------------
    Public Sub DoChartSetData(ByVal csvFileName As String)
        Dim FilePath As String
        Dim ParentPath As String = G_MyPath
        ' Path.Combine returns csvFileName alone when it is a rooted path, so callers may pass
        ' either a name relative to G_MyPath or a full path.
        FilePath = System.IO.Path.Combine(ParentPath, csvFileName)
        ' Clear drops only the rows and Tables.Clear drops the tables. After both, an
        ' unreadable file leaves the data set with no table at all.
        G_Chart_ds.Clear()
        G_Chart_ds.Tables.Clear()

        ' Only G_Chart_ds.Tables(0) is read later, so the table name is not used for lookup.
        Dim myDt As New DataTable("Table1")

        Try
            ' The encoding named in G_FileCodeType is used for decoding. Using closes the reader
            ' both on the early Exit Sub and when an exception jumps to Catch.
            Using hSTREAM As New System.IO.StreamReader(FilePath, System.Text.Encoding.GetEncoding(G_FileCodeType))
                ' 1行目の読み込み
                Dim sHead As String = hSTREAM.ReadLine()
                ' An empty file leaves with an empty table, so DoChartDispSet makes no series.
                If sHead Is Nothing Then
                    G_Chart_ds.Tables.Add(myDt)
                    Exit Sub
                End If
                '１行目からカラム名取得・カンマ区切り
                '例:"Hour","004-C-001_kW","004-C-002_kW","012-中-013_kW","012-中-014_kW","012-中-015_kW"
                Dim VAL1() As String = sHead.Split(New Char() {","c})
                Dim val1Def As String
                ' Column names come from the header split on every comma, with outer double quotes
                ' trimmed, so "Hour","A_kW" gives columns Hour and A_kW. A repeated name makes
                ' Columns.Add throw, which ends in the Catch with no table added.
                For Each val1Def In VAL1
                    'カラム名追加
                    myDt.Columns.Add(val1Def.Trim(New Char() {""""c})) 'DB002の項目分追加
                Next

                Dim sBuf As String = hSTREAM.ReadLine()
                While sBuf IsNot Nothing
                    ' Lines that are empty or only whitespace add no row.
                    If sBuf.Trim <> "" Then

                        Dim sSplitStr() As String = sBuf.Split(New Char() {","c})

                        Dim myRow As DataRow = myDt.NewRow()
                        ' Fields beyond the header's column count are dropped and missing ones
                        ' leave cells empty. With three header columns, "1,5" fills two cells and
                        ' "1,5,6,7" keeps only 1, 5 and 6.
                        Dim Datalen As Integer = Math.Min(sSplitStr.Length, myDt.Columns.Count)
                        For R As Integer = 0 To Datalen - 1
                            myRow(R) = sSplitStr(R).Trim(New Char() {""""c})
                        Next
                        'データ追加
                        myDt.Rows.Add(myRow)

                    End If
                    sBuf = hSTREAM.ReadLine
                End While
            End Using
            ' The table is added only after the whole file has been read, so a failure part way
            ' through leaves G_Chart_ds with no table for DoChartDispSet to read.
            G_Chart_ds.Tables.Add(myDt)

        Catch ex As Exception
            ' The message box is the only sign of failure; the caller gets no return value.
            MessageBox.Show("CSVファイルの読み込みに失敗しました。" & vbCrLf & ex.Message, _
            "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

    End Sub

    '--------------------------------------------------------------------------------
    '■機能：チャート表示
    '■戻値：なし
    '■備考：
    '--------------------------------------------------------------------------------
    Public Sub DoChartDisp(ByRef cht As Chart, ByVal sTitle As String)

        '01.チャート初期化
        DoChartClear(cht)

        '02.チャートタイトル作成
        DoChartTitle(cht, sTitle)

        '03.シリーズ作成
        DoChartDispSet(cht)

        '04.数値軸作成
        DoChartSetY(cht)

        '05.凡例作成 
        DoChartHANREI(cht)

        '06.項目軸作成 
        DoChartSetX(cht)

        '特有の属性設定
        DoChartCustomAtr(cht)

        'Default3Dの処理
        DoChart3D(cht)

    End Sub

    ''' <summary>
    ''' Takes effect at the next DoChartDisp and is kept in CHART.INI only if DoSaveChartIni runs
    ''' afterwards; G_3D and G_HANREI are left as they are.
    ''' </summary>
    Private Sub DoSetParameter()
        'チャートのパラメータの変更
        G_BarStyle = 2
        G_PointWidth = 0.5
        G_PointBorder = 4
        G_PointValDisp = 0
        G_3D_Inclination = 40 '2013.0718 menu add
        G_3D_Rotation = 40    '2013.0718 menu add
        G_3D_PointGapDepth = 100
        G_3D_PointDepth = 200
    End Sub
    ''' <summary>
    ''' Restores the values the fields are declared with; G_3D and G_HANREI are not touched.
    ''' </summary>
    Private Sub DoResetParameter()
        G_BarStyle = 1
        G_PointWidth = 0.3
        G_PointBorder = 4
        G_PointValDisp = 0
        G_3D_Inclination = 30
        G_3D_Rotation = 30
        G_3D_PointGapDepth = 100
        G_3D_PointDepth = 300
    End Sub


    'Chartに項目をセット
    Private Sub DoChartDispSet(ByRef cht As Chart)
        Dim intMaxCol As Integer
        Dim sColmunName As String
        Dim intIndex As Integer

        With cht
            .Series.Clear()
            .DataSource = G_Chart_ds

            ' Column 0 holds the X categories and each later column becomes a series. A header of
            ' Hour,A,B gives intMaxCol 2 and series A and B; a one-column table gives no series.
            intMaxCol = G_Chart_ds.Tables(0).Columns.Count - 1

            'Minimum 2000.12.28 修正
            For intIndex = 1 To intMaxCol '初め１段目を止めた
                '系列
                sColmunName = G_Chart_ds.Tables(0).Columns(intIndex).ColumnName.ToString
                'Charに追加
                .Series.Add(sColmunName)

                Select Case G_PointBorder
                    Case 0 : .Series(sColmunName).BorderColor = Color.Black
                    Case 1 : .Series(sColmunName).BorderColor = Color.Blue
                    Case 2 : .Series(sColmunName).BorderColor = Color.Red
                    Case 3 : .Series(sColmunName).BorderColor = Color.Magenta
                    Case 4 : .Series(sColmunName).BorderColor = Color.Green
                    Case 5 : .Series(sColmunName).BorderColor = Color.Cyan
                    Case 6 : .Series(sColmunName).BorderColor = Color.Yellow
                    Case 7 : .Series(sColmunName).BorderColor = Color.White
                    Case Else : .Series(sColmunName).BorderColor = Color.Transparent
                End Select

                ' In StackedColumn every series' value for the same X category is stacked into one
                ' bar.
                .Series(sColmunName).ChartType = SeriesChartType.StackedColumn
                .Series(sColmunName).XValueMember = G_Chart_ds.Tables(0).Columns(0).ColumnName.ToString
                .Series(sColmunName).YValueMembers = sColmunName

                ' Series were cleared before the loop and one is added per pass, so index intIndex
                ' - 1 is the series just added; the "#VALY" keyword puts each point's Y value in
                ' its label.
                If G_PointValDisp <> 0 Then .Series(intIndex - 1).Label = "#VALY"

            Next
        End With

    End Sub

#End Region

#Region "=== チャートの基本設定"
    '--------------------------------------------------------------------------------
    '■機能：Chart3D設定
    '■戻値：なし
    '■備考：
    '--------------------------------------------------------------------------------
    Public Sub DoChart3D(ByRef cht As Chart)

        With cht
            ' When 3D is off, the angle and depth settings are left untouched.
            If G_3D = 0 Then
                .ChartAreas(0).Area3DStyle.Enable3D = False
                Exit Sub
            End If
            .ChartAreas(0).Area3DStyle.Enable3D = True
            .ChartAreas(0).Area3DStyle.Inclination = G_3D_Inclination
            .ChartAreas(0).Area3DStyle.Rotation = G_3D_Rotation
            .ChartAreas(0).Area3DStyle.PointGapDepth = G_3D_PointGapDepth
            .ChartAreas(0).Area3DStyle.PointDepth = G_3D_PointDepth
        End With

    End Sub

    '--------------------------------------------------------------------------------
    '■機能：チャートへの基本設定
    '■戻値：なし
    '■備考：
    '--------------------------------------------------------------------------------
    Public Sub DoChartClear(ByRef cht As Chart)

        ' Recreates a single chart area so every later ChartAreas(0) refers to ChartArea1. Legends
        ' are not cleared or added here, so DoChartHANREI's Legends(0) has to come from the
        ' chart's own setup.
        With cht

            '01.グラフの内容を全て削除
            .Titles.Clear()
            .Series.Clear()
            .ChartAreas.Clear()
            .ChartAreas.Add("ChartArea1")
            .Annotations.Clear()

            'Chart全体のグラデーション設定
            .BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.TopBottom
            .BackColor = Color.LightGreen
            .BackSecondaryColor = Color.LightGray

            'ChartArea1のグラデーション設定 ※3Dの時に縁の部分だけ色がつく
            .ChartAreas(0).BackColor = Color.Aquamarine
            .ChartAreas("ChartArea1").BackGradientStyle = GradientStyle.TopBottom
            .ChartAreas("ChartArea1").BackColor = Color.LightGray
            .ChartAreas("ChartArea1").BackSecondaryColor = Color.AliceBlue

            'Chartをボ－ダーレスにする
            .BorderSkin.SkinStyle = BorderSkinStyle.None

        End With

    End Sub

    '--------------------------------------------------------------------------------
    '■機能：タイトルの作成
    '■戻値：なし
    '■備考：
    '--------------------------------------------------------------------------------
    Public Sub DoChartTitle(ByRef cht As Chart, ByVal sTitle As String)

        With cht
            ' Titles were cleared in DoChartClear, so Titles(0) is the title just added.
            .Titles.Add("")
            With .Titles(0)
                .Alignment = ContentAlignment.TopCenter
                .ForeColor = Color.Black
                .Font = New Font("ＭＳ Ｐ明朝", 12, FontStyle.Bold Or System.Drawing.FontStyle.Underline)
                .Text = sTitle
            End With

        End With
    End Sub

    '--------------------------------------------------------------------------------
    '■機能：凡例の作成
    '■戻値：なし
    '■備考：
    '--------------------------------------------------------------------------------
    Public Sub DoChartHANREI(ByRef cht As Chart)

        With cht
            ' Hides the legend when G_HANREI is 0; any other value shows it docked at the bottom.
            If G_HANREI = 0 Then
                .Legends(0).Enabled = False
                Exit Sub
            End If
            .Legends(0).Enabled = True
            .Legends(0).BorderColor = Color.White
            .Legends(0).BackColor = Color.YellowGreen
            .Legends(0).ShadowOffset = 4
            .Legends(0).Docking = Docking.Bottom '凡例を下に表示
            .Legends(0).Alignment = System.Drawing.StringAlignment.Center

        End With

    End Sub

    '--------------------------------------------------------------------------------
    '■機能：CustomAttribute
    '■戻値：なし
    '■備考：
    '--------------------------------------------------------------------------------
    Public Sub DoChartCustomAtr(ByRef cht As Chart)

        With cht
            ' A table with only the X column or no data yields no series, and this guard keeps
            ' Series(0) below from being out of range.
            If .Series.Count = 0 Then Exit Sub

            '-- Bar Style --
            Select Case G_BarStyle
                ' Only the first two series are styled. Series(1) is styled only when a second
                ' data column exists.
                Case 1
                    .Series(0)("DrawingStyle") = "Cylinder"
                    If .Series.Count > 1 Then .Series(1)("DrawingStyle") = "Cylinder"
                Case 2
                    .Series(0)("DrawingStyle") = "Emboss"
                    If .Series.Count > 1 Then .Series(1)("DrawingStyle") = "Emboss"
                Case 3
                    .Series(0)("DrawingStyle") = "LightToDark"
                    If .Series.Count > 1 Then .Series(1)("DrawingStyle") = "LightToDark"
                Case 4
                    .Series(0)("DrawingStyle") = "Wedge"
                    If .Series.Count > 1 Then .Series(1)("DrawingStyle") = "Wedge"
                Case Else
                    .Series(0)("DrawingStyle") = "Default"
                    If .Series.Count > 1 Then .Series(1)("DrawingStyle") = "Default"
            End Select

            '-- PointWidth --
            .Series(0)("PointWidth") = G_PointWidth.ToString("0.0") '棒幅を設定
            ' Only the first two series get this width; any further series keep the chart's
            ' default.
            If .Series.Count > 1 Then .Series(1)("PointWidth") = G_PointWidth.ToString("0.0") '棒幅を設定

        End With

    End Sub

    '--------------------------------------------------------------------------------
    '■機能：応答値軸の設定
    '■戻値：なし
    '■備考：
    '--------------------------------------------------------------------------------
    Private Sub DoChartSetY(ByRef cht As Chart)
        ' The Y axis title is a fixed "kWH", whatever the data columns hold.
        Dim axisType As Axis = cht.ChartAreas(0).AxisY
        With axisType
            .Title = "kWH"
            .TitleAlignment = System.Drawing.StringAlignment.Center
            .TextOrientation = TextOrientation.Auto        '文字の並び
            .TitleFont = New Font("ＭＳ Ｐ明朝", 12, FontStyle.Regular)
            .TitleForeColor = Color.Green
        End With
    End Sub

    '--------------------------------------------------------------------------------
    '■機能：項目(X)軸の設定
    '■戻値：なし
    '■備考：
    '--------------------------------------------------------------------------------
    Public Sub DoChartSetX(ByRef cht As Chart)
        ' A label interval of 1 labels every X category instead of letting the chart skip some.
        Dim axisType As Axis = cht.ChartAreas(0).AxisX
        With axisType
            '1 ごとに目盛りを表示
            .LabelStyle.Interval = 1
            '==　項目軸の設定  
            .Title = "CH"
            .TitleAlignment = System.Drawing.StringAlignment.Center
            .TextOrientation = TextOrientation.Auto        '文字の並び
            .TitleFont = New Font("ＭＳ Ｐ明朝", 12, FontStyle.Regular)
            .TitleForeColor = Color.Green

        End With

    End Sub

    ''' <summary>
    ''' Returns 0 on success and -2 if opening, writing or closing throws. The file is opened in
    ''' append mode, so repeated calls add to the end of the file, and one string from
    ''' DoChartWriteEcoViewerCSV_SUB is written for each of the intPointNum points.
    ''' </summary>
    Public Function DoChartWriteEcoViewerCSV(ByVal intGraphType As Integer, _
                                ByVal intPointNum As Integer, _
                                ByRef YVal1() As Double, ByRef YVal2() As Double) As Integer
        Dim strFilePath As String
        Dim strBuf As String
        Dim hStreamW As System.IO.StreamWriter = Nothing
        Dim intIndex As Integer
        Dim intErrFlg As Integer

        DoChartWriteEcoViewerCSV = 0
        strFilePath = "XXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXX"
        '-- ファイルのオープン --
        Try
            hStreamW = New System.IO.StreamWriter(strFilePath, True, System.Text.Encoding.GetEncoding(G_FileCodeType))
            ' intErrFlg stays 0 when the constructor throws, so the write and close steps are
            ' skipped instead of using a writer that was never created.
            intErrFlg = 1
        Catch ex As Exception
            DoChartWriteEcoViewerCSV = -2
        End Try

        Try
            If intErrFlg > 0 Then
                ' A count of 0 or less writes nothing, but the file is still opened and closed.
                For intIndex = 1 To intPointNum
                    strBuf = DoChartWriteEcoViewerCSV_SUB(intGraphType)
                    hStreamW.Write(strBuf)
                Next intIndex
            End If
        Catch ex As Exception
            DoChartWriteEcoViewerCSV = -2
        End Try

        Try
            If intErrFlg > 0 Then hStreamW.Close()
        Catch ex As Exception
            DoChartWriteEcoViewerCSV = -2
        End Try
    End Function

    ''' <summary>
    ''' Each path returns the empty string: cases 1 to 4 have no statements and reach the final
    ''' Return, and case 5 returns at once, so each write in the caller adds no text to the file.
    ''' </summary>
    Private Function DoChartWriteEcoViewerCSV_SUB(ByVal intGraphType As Integer) As String
        Dim strBuf As String = ""

        Select Case intGraphType
            Case 1  '* 工場全体 *
            Case 2  '* 部門別 *
            Case 3  '* 部門別 *
            Case 4        '* 回路別 *
            Case 5     '* 回路別 *
                Return ""
        End Select
        Return strBuf
    End Function

#End Region

End Module
