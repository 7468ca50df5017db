' Builds chart series and list rows from two sets of shared meter data, and draws them. The eco
' set holds power used and controlled, running, control and stop seconds, and four temperature
' readings per channel and half-hour. The demand set holds half-hourly values, each with a paired
' second value. The DoMake routines read the global arrays, fold the two half-hour slots into one
' value per hour, weekday, day or month, and store the results in ataiY to ataiY4; the Drow
' routines then scale these and paint them with GDI+ in a PictureBox paint event. GraphType picks
' the range and layout, ListType picks the list, and G_SelectY/M/D, G_SelectLevel, G_SelectNo and
' G_SelectCh pick the data; all must be set before drawing or listing. The eco painter expects its
' series to be built already, while the demand painters run their own builders first.
Option Explicit On

Partial Public Class ClsGlaphView
    'グラフ用データ　整数２で１データ
    Dim ataiY(50) As Double 'Yの値
    ''' <summary>
    ''' ataiY and ataiY2 are the two main series; ataiY through ataiY4 each have 51 slots, 0 to 50.
    ''' The index means hour 0–23, weekday offset 0–6, day 1–31 or month 1–12, depending on which
    ''' builder filled them. Builders that start at 1 leave slot 0 as an earlier run left it.
    ''' </summary>
    Dim ataiY2(50) As Double 'Yの値
    ''' <summary>
    ''' ataiY3 and ataiY4 hold the extra series: the prior year's month for the comparison charts,
    ''' the second half-hour of each hour in the demand day view, and the two temperature readings
    ''' in the temperature chart.
    ''' </summary>
    Dim ataiY3(50) As Double 'Yの値
    Dim ataiY4(50) As Double 'Yの値

    ''' <summary>
    ''' Read by all three painters: 0 is the day view (hours 0–23), 1 week, 2 month, 3 year, 4 this
    ''' month against the same month a year earlier. Only DrowGlaphEco routes 5 to the temperature
    ''' chart; the demand painters treat 5 and any unknown value as the day view.
    ''' </summary>
    Dim GraphType As Integer = 0 'グラフの種類
    ''' <summary>
    ''' Chooses the list in DoVeiwListEco and the caption in DoGetListName: 0 daily, 1 weekly, 2
    ''' monthly, 3 temperature. DoVeiwListEco treats unknown values as daily, but DoGetListName
    ''' returns an empty caption for them. The rows are staged in ListData, whose 1501 rows fit a
    ''' 31-day month of 48 half-hours, 1488 rows.
    ''' </summary>
    Dim ListType As Integer = 0 'リストの種類

    ''//エコ用リストデータ====================
    Dim ListData(1500, 100) As String

    'デマンドグラフのＹ軸を変えても設定を引き継ぐ為に記録
    Dim Loc_FormerCharY As Integer = 0

    '##################################################################################
    '##  　◇◇◇◇◇◇◇◇◇　エコ関連 ここから　◇◇◇◇◇◇◇　  ##################################
    '##################################################################################
    Public Sub DoSetGraphType(ByVal iGType As Integer)
        GraphType = iGType
    End Sub
    Public Function DoGetGraphType() As Integer
        Return GraphType
    End Function
    Public Sub DoSetListType(ByVal iGType As Integer)
        ListType = iGType
    End Sub
    Public Function DoGetListName() As String
        ' Only 0 to 3 have a caption; any other ListType yields an empty string, not the daily
        ' caption.
        If ListType = 0 Then
            Return "エコデータ日別表示"
        ElseIf ListType = 1 Then
            Return "エコデータ週別表示"
        ElseIf ListType = 2 Then
            Return "エコデータ月別表示"
        ElseIf ListType = 3 Then
            Return "温度データ日別表示"
        Else
            Return ""
        End If
    End Function


    '指定した日付の１日を集計
    Public Sub DoMakeEcoGlaphData()
        Dim MyDate As Date
        ' The selection strings are joined with slashes and parsed with Date.Parse, so an invalid
        ' combination, such as day 31 in a 30-day month, throws before any data is read. The data
        ' for this one day is loaded first, and the arrays are then indexed by Val of the month
        ' and day strings.
        MyDate = Date.Parse(G_SelectY & "/" & G_SelectM & "/" & G_SelectD)

        'データ読み込み
        DoECReadDate(MyDate)

        Dim dbShiyou As Double
        Dim dbSeigyo As Double

        ' Each hour t sums both half-hour slots, h = 1 and 2, over the channels chosen below. Used
        ' power goes to ataiY(t) and controlled power to ataiY2(t). The sums are reset per hour,
        ' so each slot holds one hour's total only.
        For t As Integer = 0 To 23 '時間まわす
            dbShiyou = 0
            dbSeigyo = 0

            For h As Integer = 1 To 2 '時まわす

                ' G_SelectLevel picks the channels. 0 adds channels 1 through 99; 1 adds the
                ' G_GroupChCount(G_SelectNo) channels listed in G_GroupCh; 2 takes channel
                ' G_SelectNo alone. Any other level matches no branch, so both sums stay 0. The
                ' same three-way choice recurs in every eco builder below.
                If G_SelectLevel = 0 Then
                    '全体なら全データ
                    For i As Integer = 1 To 99
                        dbShiyou += G_EcoShiyouDenryokuVal(i, Val(G_SelectM), Val(G_SelectD), t, h)
                        dbSeigyo += G_EcoSeigyoDenryokuVal(i, Val(G_SelectM), Val(G_SelectD), t, h)
                    Next
                ElseIf G_SelectLevel = 1 Then
                    'グループの中の全データ
                    For i As Integer = 1 To G_GroupChCount(G_SelectNo)
                        dbShiyou += G_EcoShiyouDenryokuVal(G_GroupCh(G_SelectNo, i), Val(G_SelectM), Val(G_SelectD), t, h)
                        dbSeigyo += G_EcoSeigyoDenryokuVal(G_GroupCh(G_SelectNo, i), Val(G_SelectM), Val(G_SelectD), t, h)
                    Next
                ElseIf G_SelectLevel = 2 Then
                    '対象１つだけ
                    dbShiyou += G_EcoShiyouDenryokuVal(G_SelectNo, Val(G_SelectM), Val(G_SelectD), t, h)
                    dbSeigyo += G_EcoSeigyoDenryokuVal(G_SelectNo, Val(G_SelectM), Val(G_SelectD), t, h)
                    '↑選んだCHの3分データ合計
                End If
            Next
            ' Worked example: at level 2, if channel 5 holds 1.2 and 0.8 in the two slots of hour
            ' 9, ataiY(9) becomes 2.0.
            ataiY(t) = dbShiyou
            ataiY2(t) = dbSeigyo
        Next
    End Sub

    '指定した週の１週間を集計
    Public Sub DoMakeEcoGlaphDataWeek()
        Dim WeekDate As Date
        WeekDate = Date.Parse(G_SelectY & "/" & G_SelectM & "/" & G_SelectD)

        Dim dbShiyou As Double
        Dim dbSeigyo As Double
        ' DoGetWeekHeadDate gives the first day of the week that holds the selected date. The
        ' seven results are stored by offset from that day, so ataiY(0..6) are positions in the
        ' week, not days of the month.
        Dim MyDate As Date, WeekStart As Date = DoGetWeekHeadDate(WeekDate)

        For d As Integer = 0 To 6 '日まわす
            ' Each day is loaded separately and indexed by its own Month and Day. A week that
            ' crosses a month end therefore reads every day from its own month rather than from
            ' the selected one.
            MyDate = WeekStart.AddDays(d)
            dbShiyou = 0
            dbSeigyo = 0
            'データ読み込み
            DoECReadDate(MyDate)
            For t As Integer = 0 To 23 '時間まわす
                For h As Integer = 1 To 2 '時まわす
                    If G_SelectLevel = 0 Then
                        '全体なら全データ
                        For i As Integer = 1 To 99
                            dbShiyou += G_EcoShiyouDenryokuVal(i, MyDate.Month, MyDate.Day, t, h)
                            dbSeigyo += G_EcoSeigyoDenryokuVal(i, MyDate.Month, MyDate.Day, t, h)
                        Next
                    ElseIf G_SelectLevel = 1 Then
                        'グループの中の全データ
                        For i As Integer = 1 To G_GroupChCount(G_SelectNo)
                            dbShiyou += G_EcoShiyouDenryokuVal(G_GroupCh(G_SelectNo, i), MyDate.Month, MyDate.Day, t, h)
                            dbSeigyo += G_EcoSeigyoDenryokuVal(G_GroupCh(G_SelectNo, i), MyDate.Month, MyDate.Day, t, h)
                        Next
                    ElseIf G_SelectLevel = 2 Then
                        '対象１つだけ
                        dbShiyou += G_EcoShiyouDenryokuVal(G_SelectNo, MyDate.Month, MyDate.Day, t, h)
                        dbSeigyo += G_EcoSeigyoDenryokuVal(G_SelectNo, MyDate.Month, MyDate.Day, t, h)
                        '↑選んだCHの3分データ合計
                    End If
                Next
            Next
            ' One value per day: the total of all 48 half-hour slots of the chosen channels. This
            ' matches the 0–6 columns that DrowGlaphEco draws for GraphType 1.
            ataiY(d) = dbShiyou
            ataiY2(d) = dbSeigyo
        Next
    End Sub

    '指定した月の全部を集計
    Public Sub DoMakeEcoGlaphDataMonth()
        Dim HidukeA As String
        Dim MyDate As Date
        MyDate = Date.Parse(G_SelectY & "/" & G_SelectM & "/" & G_SelectD)

        ' DD is the length of the selected month, 28 to 31. The loop fills ataiY(1..DD) and
        ' ataiY2(1..DD), and the painter's month view draws the same 1..DD range.
        Dim DD As Integer = Date.DaysInMonth(MyDate.Year, MyDate.Month)

        Dim dtNow As Date

        Dim dbShiyou As Double
        Dim dbSeigyo As Double

        For d As Integer = 1 To DD 'ひまわす
            ' The date is rebuilt for each day with a two-digit day, parsed back and loaded before
            ' the arrays are read. Its Month and Day then index the data.
            HidukeA = MyDate.Year.ToString & "/" & MyDate.Month.ToString & "/" & Format(d, "00")
            dtNow = Date.Parse(HidukeA)
            'データ読み込み
            DoECReadDate(dtNow)

            dbShiyou = 0
            dbSeigyo = 0
            For t As Integer = 0 To 23 '時間まわす
                For h As Integer = 1 To 2 '時まわす

                    If G_SelectLevel = 0 Then
                        '全体なら全データ
                        For i As Integer = 1 To 99
                            dbShiyou += G_EcoShiyouDenryokuVal(i, dtNow.Month, dtNow.Day, t, h)
                            dbSeigyo += G_EcoSeigyoDenryokuVal(i, dtNow.Month, dtNow.Day, t, h)
                        Next
                    ElseIf G_SelectLevel = 1 Then
                        'グループの中の全データ
                        For i As Integer = 1 To G_GroupChCount(G_SelectNo)
                            dbShiyou += G_EcoShiyouDenryokuVal(G_GroupCh(G_SelectNo, i), dtNow.Month, dtNow.Day, t, h)
                            dbSeigyo += G_EcoSeigyoDenryokuVal(G_GroupCh(G_SelectNo, i), dtNow.Month, dtNow.Day, t, h)
                        Next
                    ElseIf G_SelectLevel = 2 Then
                        '対象１つだけ
                        dbShiyou += G_EcoShiyouDenryokuVal(G_SelectNo, dtNow.Month, dtNow.Day, t, h)
                        dbSeigyo += G_EcoSeigyoDenryokuVal(G_SelectNo, dtNow.Month, dtNow.Day, t, h)
                        '↑選んだCHの3分データ合計
                    End If
                Next
            Next
            ' Slot d holds the whole day's total for day d of the month, e.g. ataiY(15) is the
            ' used power summed over all 48 slots of the 15th.
            ataiY(d) = dbShiyou
            ataiY2(d) = dbSeigyo
        Next
    End Sub

    '指定した月の比較用 一年前の一ヶ月を集計
    Public Sub DoMakeEcoGlaphDataLastYearMonth()
        Dim HidukeA As String
        Dim MyDate1 As Date
        Dim MyDate5 As Date


        Dim dbShiyou As Double
        Dim dbSeigyo As Double

        MyDate1 = Date.Parse(G_SelectY & "/" & G_SelectM & "/" & G_SelectD)
        ' Only the year and month of MyDate5 are used below. AddYears(-1) on a 29 February gives
        ' 28 February, so the month stays the same.
        MyDate5 = MyDate1.AddYears(-1)

        Dim DD As Integer = Date.DaysInMonth(MyDate5.Year, MyDate5.Month)

        Dim MyDate2 As Date

        For D1 As Integer = 1 To DD 'ひまわす
            HidukeA = MyDate5.Year.ToString & "/" & MyDate5.Month.ToString & "/" & Format(D1, "00")
            ' Each prior-year day is loaded with DoECReadDateLY and read from the LY arrays, so
            ' the current year's data is left alone. The results go to ataiY3 and ataiY4, which
            ' DrowGlaphEco draws as the comparison lines when GraphType is 4.
            MyDate2 = Date.Parse(HidukeA)
            'データ読み込み
            DoECReadDateLY(MyDate2)

            dbShiyou = 0
            dbSeigyo = 0

            For t As Integer = 0 To 23 '時間まわす
                For h As Integer = 1 To 2 '時まわす

                    If G_SelectLevel = 0 Then
                        '全体なら全データ
                        For i As Integer = 1 To 99
                            dbShiyou += G_EcoShiyouDenryokuValLY(i, MyDate2.Month, MyDate2.Day, t, h)
                            dbSeigyo += G_EcoSeigyoDenryokuValLY(i, MyDate2.Month, MyDate2.Day, t, h)
                        Next
                    ElseIf G_SelectLevel = 1 Then
                        'グループの中の全データ
                        For i As Integer = 1 To G_GroupChCount(G_SelectNo)
                            dbShiyou += G_EcoShiyouDenryokuValLY(G_GroupCh(G_SelectNo, i), MyDate2.Month, MyDate2.Day, t, h)
                            dbSeigyo += G_EcoSeigyoDenryokuValLY(G_GroupCh(G_SelectNo, i), MyDate2.Month, MyDate2.Day, t, h)
                        Next
                    ElseIf G_SelectLevel = 2 Then
                        '対象１つだけ
                        dbShiyou += G_EcoShiyouDenryokuValLY(G_SelectNo, MyDate2.Month, MyDate2.Day, t, h)
                        dbSeigyo += G_EcoSeigyoDenryokuValLY(G_SelectNo, MyDate2.Month, MyDate2.Day, t, h)
                        '↑選んだCHの3分データ合計
                    End If
                Next
            Next
            ' Same total per day as the current-month builder, but into the comparison slots 1..DD
            ' of the prior-year month.
            ataiY3(D1) = dbShiyou
            ataiY4(D1) = dbSeigyo
        Next
    End Sub



    '指定した年の全部を集計
    Public Sub DoMakeEcoGlaphDataYear()

        'データ読み込みされていない場合もあるから一度全部読み込み
        Dim MyDate As Date
        ' Only MyDate.Year is used below; the selected month and day only have to form a valid
        ' date for the parse to succeed.
        MyDate = Date.Parse(G_SelectY & "/" & G_SelectM & "/" & G_SelectD)

        Dim dbShiyou As Double
        Dim dbSeigyo As Double


        Dim HidukeA As String
        Dim DD As Integer
        Dim dtNow As Date

        ' Twelve passes, one per month. Each starts from zero sums and walks every day of that
        ' month, so ataiY(1..12) hold monthly totals.
        For M As Integer = 1 To 12 'つきNのループ


            '月の日数
            DD = Date.DaysInMonth(MyDate.Year, M)

            dbShiyou = 0
            dbSeigyo = 0

            For D As Integer = 1 To DD 'ひまわす
                HidukeA = MyDate.Year.ToString & "/" & Format(M, "00") & "/" & Format(D, "00")
                dtNow = Date.Parse(HidukeA)

                'データ読み込み
                If G_SelectLevel = 0 Then
                    ' Every day is loaded before it is summed. At level 0 the whole day is loaded;
                    ' at levels 1 and 2, DoECReadDateCh is called once for each channel that the
                    ' sums below read.
                    DoECReadDate(dtNow)
                ElseIf G_SelectLevel = 1 Then
                    For i As Integer = 1 To G_GroupChCount(G_SelectNo)
                        DoECReadDateCh(dtNow, G_GroupCh(G_SelectNo, i))
                    Next
                ElseIf G_SelectLevel = 2 Then
                    DoECReadDateCh(dtNow, G_SelectNo)
                End If


                For t As Integer = 0 To 23 '時間まわす
                    For h As Integer = 1 To 2 '時まわす

                        If G_SelectLevel = 0 Then
                            '全体なら全データ
                            For i As Integer = 1 To 99
                                dbShiyou += G_EcoShiyouDenryokuVal(i, dtNow.Month, dtNow.Day, t, h)
                                dbSeigyo += G_EcoSeigyoDenryokuVal(i, dtNow.Month, dtNow.Day, t, h)
                            Next
                        ElseIf G_SelectLevel = 1 Then
                            'グループの中の全データ
                            For i As Integer = 1 To G_GroupChCount(G_SelectNo)
                                dbShiyou += G_EcoShiyouDenryokuVal(G_GroupCh(G_SelectNo, i), dtNow.Month, dtNow.Day, t, h)
                                dbSeigyo += G_EcoSeigyoDenryokuVal(G_GroupCh(G_SelectNo, i), dtNow.Month, dtNow.Day, t, h)
                            Next
                        ElseIf G_SelectLevel = 2 Then
                            '対象１つだけ
                            dbShiyou += G_EcoShiyouDenryokuVal(G_SelectNo, dtNow.Month, dtNow.Day, t, h)
                            dbSeigyo += G_EcoSeigyoDenryokuVal(G_SelectNo, dtNow.Month, dtNow.Day, t, h)
                            '↑選んだCHの3分データ合計
                        End If
                    Next
                Next
            Next

            ' A month's value covers every half-hour of every day in it; for January that is 31 ×
            ' 48 = 1488 slots per chosen channel.
            ataiY(M) = dbShiyou
            ataiY2(M) = dbSeigyo
        Next
    End Sub

    '指定した日の温度を集計
    Public Sub DoMakeEcoGlaphDataTemp()
        Dim dbGentaiRyo As Double = 0 '原体量
        Dim dbShiyourou As Double = 0 '使用量
        Dim dbGentaiOndo As Double = 0 '原体温度
        Dim dbShiyouOndo As Double = 0 '使用温度
        ' nCount is the number of readings added into each sum, used below to turn the sums into
        ' means.
        Dim nCount As Integer = 0 '足しあげたカウント数。
        Dim MyDate As Date
        MyDate = Date.Parse(G_SelectY & "/" & G_SelectM & "/" & G_SelectD)

        ' The day being charted is the selected date. Unlike the power builders, this routine does
        ' not load any data itself, so G_EcoTempData must already hold that day.
        For T As Integer = 0 To 23 '時間まわす
            dbGentaiRyo = 0 '原体量
            dbShiyourou = 0 '使用量
            dbGentaiOndo = 0 '原体温度
            dbShiyouOndo = 0 '使用温度
            nCount = 0 '足しあげたカウント数。

            For H As Integer = 1 To 2 '時まわす

                If G_SelectLevel = 0 Then
                    '全体なら全データ
                    For i As Integer = 1 To 99
                        ' nCount rises once per channel per half-hour. So level 0 gives 2 × 99 =
                        ' 198 per hour, a three-channel group gives 6, and level 2 gives 2.
                        nCount += 1
                        ' The last index picks one of the four readings; indexes 1 to 4 go to
                        ' ataiY, ataiY2, ataiY3 and ataiY4 in that order.
                        dbGentaiRyo += G_EcoTempData(i, MyDate.Month, MyDate.Day, T, H, 1)
                        dbShiyourou += G_EcoTempData(i, MyDate.Month, MyDate.Day, T, H, 2)
                        dbGentaiOndo += G_EcoTempData(i, MyDate.Month, MyDate.Day, T, H, 3)
                        dbShiyouOndo += G_EcoTempData(i, MyDate.Month, MyDate.Day, T, H, 4)
                    Next
                ElseIf G_SelectLevel = 1 Then
                    'グループの中の全データ
                    For i As Integer = 1 To G_GroupChCount(G_SelectNo)
                        nCount += 1
                        dbGentaiRyo += G_EcoTempData(G_GroupCh(G_SelectNo, i), MyDate.Month, MyDate.Day, T, H, 1)
                        dbShiyourou += G_EcoTempData(G_GroupCh(G_SelectNo, i), MyDate.Month, MyDate.Day, T, H, 2)
                        dbGentaiOndo += G_EcoTempData(G_GroupCh(G_SelectNo, i), MyDate.Month, MyDate.Day, T, H, 3)
                        dbShiyouOndo += G_EcoTempData(G_GroupCh(G_SelectNo, i), MyDate.Month, MyDate.Day, T, H, 4)
                    Next
                ElseIf G_SelectLevel = 2 Then
                    '対象１つだけ
                    nCount += 1
                    dbGentaiRyo += G_EcoTempData(G_SelectNo, MyDate.Month, MyDate.Day, T, H, 1)
                    dbShiyourou += G_EcoTempData(G_SelectNo, MyDate.Month, MyDate.Day, T, H, 2)
                    dbGentaiOndo += G_EcoTempData(G_SelectNo, MyDate.Month, MyDate.Day, T, H, 3)
                    dbShiyouOndo += G_EcoTempData(G_SelectNo, MyDate.Month, MyDate.Day, T, H, 4)
                End If
            Next
            ' With more than one reading, each hour stores the mean: at level 2, slot values 20.0
            ' and 22.0 give 21.0. With nCount 0, for an empty group or an unknown level, the zero
            ' sums are stored as they are instead of being divided by zero.
            If nCount > 1 Then
                '複数持ち
                ataiY(T) = dbGentaiRyo / nCount
                ataiY2(T) = dbShiyourou / nCount

                ataiY3(T) = dbGentaiOndo / nCount
                ataiY4(T) = dbShiyouOndo / nCount
            Else
                '単数持ち
                ataiY(T) = dbGentaiRyo
                ataiY2(T) = dbShiyourou

                ataiY3(T) = dbGentaiOndo
                ataiY4(T) = dbShiyouOndo
            End If
        Next
    End Sub

    '全体系グラフをpictへ描く
    Public Sub DrowGlaphEco(ByVal MyDeviceNo As Integer, ByRef pict As PictureBox, ByRef e As System.Windows.Forms.PaintEventArgs)
        'MyDeviceNo　はループに使ってるセンサーNo
        Dim str As String
        ' Paints the eco chart for the current GraphType from ataiY to ataiY4. It builds no data,
        ' so the matching DoMake routine must have run before the paint event.
        Dim i As Integer, t As Integer
        Dim x As Integer, y As Integer
        Dim dx As Double
        Dim stSize As SizeF
        '
        '枠の大きさを計算
        Dim w2 As Integer
        Dim w3 As Integer
        Dim w4 As Integer
        Dim w5 As Integer
        Dim w6 As Integer
        Dim w7 As Integer
        Dim w8 As Integer
        Dim yMAx As Integer = 100
        Dim x0 As Integer, y0 As Integer
        Dim iBaseX As Integer, iBaseY As Integer
        '
        Dim penHakkoX As Pen, penHakko2X As Pen
        '
        Dim nKijunStartY As Integer, nKijunEndY As Integer
        Dim intTimeOTU As Integer
        Dim p1 As Integer, p0 As Integer
        Dim sStartX As Integer, sStartY As Integer
        Dim MOJI As String
        Dim sSBTitle As String, sSBYTitle As String
        Dim IX As Integer
        Dim iToAtai As Integer
        Dim ix2 As Integer

        '実績
        Dim MyDate2 As Date
        '前年
        Dim MyDate3 As Date

        ' iCHXStart to iCHXEnd is the range of array slots drawn as columns. The 0–23 default is
        ' the hourly day view, and each GraphType below sets its own range.
        Dim iCHXEnd As Integer = 23
        Dim iCHXStart As Integer = 0
        '==========================================================================
        'Drave Waku
        '==========================================================================
        'グラフ表示エリア　左上
        Dim GGG2 As Integer = pict.Width
        Dim HHH2 As Integer = pict.Height
        Dim GGG As Integer = 0
        Dim HHH As Integer = 0

        '表示エリアの枠作成
        x0 = 50
        y0 = 20

        w2 = 5
        w7 = 0 'グラフの幅の調整

        '表示エリアの幅
        w5 = GGG2 - x0 * 2
        w6 = HHH2 - y0 * 2

        '枠外の大きさを引いた実際に描画する幅
        w3 = w5 - w2 * 2
        w8 = w6 - w7 * 2

        'グラフの原点
        iBaseX = x0 + w2
        ' The plot box leaves 50 px left and right and 20 px top and bottom, and bars start a
        ' further 5 px in. Example: an 800 × 400 PictureBox gives w5 700, w3 690, w6 and w8 360,
        ' the origin at x 55, and iBaseY 380.
        iBaseY = y0 + w7 + w8
        '==========================================================================
        'Drave Waku
        '==========================================================================
        Dim CCount2 As Integer = iCHXEnd - iCHXStart + 1

        ' i is fixed at 1, so the axis-scaling block below runs on every paint.
        i = 1 '最初のメータだけ書く

        '描画用設定
        Dim fntMoji As New Font("MSゴシック", 8)
        ' Brushes and pens take their colours from the globals and are disposed at the end of the
        ' routine and on the temperature early exit.
        Dim bBack As New SolidBrush(G_bBackColoer)
        Dim bGlaph As New SolidBrush(G_bGlaphBackColoer)
        Dim bGlaphBar As New SolidBrush(G_bBarColoer)
        Dim bGlaphBar2 As New SolidBrush(G_bBarColoer2)
        Dim penKijunBar As New Pen(G_bKijunBarColoer)
        Dim bMoji As New SolidBrush(G_bStringColoer)
        Dim sf As New StringFormat()
        sSBYTitle = ""
        sSBTitle = ""

        MyDate2 = Date.Parse(G_SelectY & "/" & G_SelectM & "/" & G_SelectD)
        ' The same date a year earlier is only used for the comparison view, to size the columns
        ' from the longer of the two months.
        MyDate3 = MyDate2.AddYears(-1)

        '比較用の折れ線
        penHakkoX = New Pen(G_bBarColoer)
        penHakko2X = New Pen(G_bBarColoer2)

        sStartY = 0
        intTimeOTU = 0
        sStartX = 0

        ' Each GraphType sets the title, the x-axis caption and the column range; the week title
        ' also carries the week number from DoGetWeekNum.
        If GraphType = 1 Then
            'エコグラフ(週別)
            sSBTitle = "エコグラフ" & "（" & G_SelectY & "年" & G_SelectM & "月" & "　第" & DoGetWeekNum(MyDate2).ToString & "週目）" & "(" & G_SelectName & ")"
            sSBYTitle = "（日）"

            ' Week columns are offsets 0–6 from the week's first day, matching the slots filled by
            ' DoMakeEcoGlaphDataWeek.
            iCHXEnd = 6
            iCHXStart = 0

        ElseIf GraphType = 2 Then
            'エコグラフ(月別)
            sSBTitle = "エコグラフ" & "（" & G_SelectY & "年" & G_SelectM & "月" & "）" & "(" & G_SelectName & ")"
            sSBYTitle = "（日）"

            iCHXStart = 1
            iCHXEnd = Date.DaysInMonth(MyDate2.Year, MyDate2.Month)

        ElseIf GraphType = 3 Then
            'エコグラフ(年別)
            sSBTitle = "エコグラフ" & "（" & G_SelectY & "年" & "）" & "(" & G_SelectName & ")"
            sSBYTitle = "（月）"

            iCHXStart = 1
            iCHXEnd = 12

        ElseIf GraphType = 4 Then
            'エコグラフ(比較表示)

            sSBTitle = "エコグラフ" & "（" & G_SelectY & "年" & G_SelectM & "月" & "）" & "(" & G_SelectName & ")"
            sSBYTitle = "（日）"

            iCHXStart = 1
            iCHXEnd = Date.DaysInMonth(MyDate2.Year, MyDate2.Month)
            ' Comparison columns run to the longer of the two months. A 28-day February compared
            ' with a 29-day one a year earlier gives 29 columns.
            If iCHXEnd < Date.DaysInMonth(MyDate3.Year, MyDate3.Month) Then
                iCHXEnd = Date.DaysInMonth(MyDate3.Year, MyDate3.Month)
            End If

        ElseIf GraphType = 5 Then
            '温度グラフ
            Call DrowGlaphEcoTemp(MyDeviceNo, pict, e)
            ' The temperature chart is drawn by DrowGlaphEcoTemp in full. The objects created
            ' above are disposed here, because Exit Sub skips the disposal at the end.
            fntMoji.Dispose() : bBack.Dispose() : bGlaph.Dispose() : bGlaphBar.Dispose() : bGlaphBar2.Dispose() : penKijunBar.Dispose() : bMoji.Dispose() : sf.Dispose() : penHakkoX.Dispose() : penHakko2X.Dispose()
            Exit Sub
        Else
            'エコグラフ(日別)
            sSBTitle = "エコグラフ" & "（" & G_SelectY & "年" & G_SelectM & "月" & G_SelectD & "日）(" & G_SelectName & ")"
            sSBYTitle = "（時）"

            iCHXEnd = 23
            iCHXStart = 0
        End If
        ' Recomputed because the branch above may have changed the range, e.g. 7 columns for a
        ' week and 12 for a year.
        CCount2 = iCHXEnd - iCHXStart + 1

        '幅が取れないときの補正
        If w5 < 1 Then
            ' A PictureBox smaller than the margins would give zero or negative sizes. Clamping to
            ' 1 keeps the column width and the pixels-per-unit factor positive.
            w5 = 1
        End If
        If w6 < 1 Then
            w6 = 1
        End If
        If w3 < 1 Then
            w3 = 1
        End If
        If w8 < 1 Then
            w8 = 1
        End If

        '縦の目盛の調整
        ix2 = 5

        If i = 1 Then
            '１つめのCHを描くタイミングで計算
            yMAx = 1
            For t = iCHXStart To iCHXEnd
                ' Bars are stacked, so the axis must reach the sum of used and controlled power in
                ' a column, not the larger of the two.
                If yMAx < ataiY(t) + ataiY2(t) Then
                    yMAx = ataiY(t) + ataiY2(t)
                End If

                ' In the comparison view, the prior year's combined value also counts toward the
                ' axis top, so the line stays inside the box.
                If GraphType = 4 Then
                    If yMAx < ataiY3(t) + ataiY4(t) Then
                        yMAx = ataiY3(t) + ataiY4(t)
                    End If
                End If

            Next
            ' The axis top is the next step above the peak, with the step chosen by the peak's
            ' size. A peak of 7300 gives 10000, 240 gives 300, 73 gives 100 and 8 gives 10. The
            ' peak starts at 1, so an all-zero chart still gets an axis of 10. yMAx is an Integer,
            ' so each peak is rounded when stored.
            If yMAx > 10000 Then
                yMAx = (Int(yMAx / 10000) + 1) * 10000
            ElseIf yMAx > 5000 Then
                yMAx = (Int(yMAx / 5000) + 1) * 5000
            ElseIf yMAx > 1000 Then
                yMAx = (Int(yMAx / 1000) + 1) * 1000
            ElseIf yMAx > 500 Then
                yMAx = (Int(yMAx / 500) + 1) * 500
            ElseIf yMAx > 100 Then
                yMAx = (Int(yMAx / 100) + 1) * 100
            ElseIf yMAx > 50 Then
                yMAx = (Int(yMAx / 100) + 1) * 100
            Else
                yMAx = (Int(yMAx / 10) + 1) * 10
            End If

        End If

        'グラフ1CHの幅
        p1 = Math.Floor(w3 / CCount2)

        'グラフ縦軸の1ポイントの幅
        dx = w8 / yMAx

        ' Columns are p1 = floor(w3 / column count) px wide, and w9 leaves 4 px on each side of a
        ' bar. With w3 690 and 24 hours, p1 is 28 and the bar width w4 is 20. dx converts values
        ' to pixels, e.g. 360 px over an axis of 300 gives 1.2 px per unit.
        Dim w9 = 4

        'グラフの幅から外枠を引いたもの
        w4 = p1 - w9 * 2

        '************************************************************************
        '描画

        '背景色
        e.Graphics.FillRectangle(bBack, GGG, HHH, GGG2, HHH2)

        '表示エリアの枠作成
        e.Graphics.FillRectangle(bGlaph, GGG + x0, HHH + y0, w5, w6)

        'ｘ軸の文字（右端）
        str = sSBYTitle
        ' The x-axis caption sits at the bottom-right corner of the plot box, just past the last
        ' column.
        e.Graphics.DrawString(str, fntMoji, bMoji, (GGG + x0 + w5), (HHH + y0 + w6), sf)
        'ｙ軸の表題（左上）
        str = "（kwh）"
        ' The text height is measured so the unit caption sits just above the top-left corner of
        ' the box.
        stSize = e.Graphics.MeasureString(str, fntMoji)
        e.Graphics.DrawString(str, fntMoji, bMoji, (GGG + x0), (HHH + y0 - stSize.Height), sf)
        'グラフの表題
        str = sSBTitle
        stSize = e.Graphics.MeasureString(str, fntMoji)
        ' The title is centred on the PictureBox width and sits directly above the plot box.
        e.Graphics.DrawString(str, fntMoji, bMoji, GGG2 / 2 - stSize.Width / 2, (HHH + y0) - stSize.Height, sf)

        'ｙ軸目盛（左端）
        For t = 0 To ix2
            ' Six labels and grid lines are drawn, at fifths of the axis: 0, 60, 120, 180, 240 and
            ' 300 for an axis of 300. iToAtai is an Integer, so a fifth that is not a whole number
            ' is rounded.
            iToAtai = yMAx / ix2 * t 'Kwh数値
            str = iToAtai.ToString
            stSize = e.Graphics.MeasureString(str, fntMoji)
            x = x0 - stSize.Width
            ' Screen y grows downward, so a value's line sits its pixel height above the baseline
            ' iBaseY.
            y = iBaseY - Math.Floor(iToAtai * dx)
            e.Graphics.DrawString(str, fntMoji, bMoji, x, y - stSize.Height / 2, sf)

            e.Graphics.DrawLine(penKijunBar, x0, y, x0 + w5, y)
        Next

        '棒グラフの掃き出し
        For IX = iCHXStart To iCHXEnd

            ' p0 is the bar's left edge: the origin, plus whole column widths for the column's
            ' position in the range, plus the 4 px inset.
            p0 = iBaseX + p1 * (IX - iCHXStart) + w9

            ' Heights are floored to whole pixels, so a value worth less than one pixel draws as a
            ' flat bar.
            nKijunStartY = Math.Floor(ataiY(IX) * dx)
            nKijunEndY = Math.Floor(ataiY2(IX) * dx)

            '横軸表題（下）
            MOJI = ""
            If GraphType = 1 Then
                Dim dtWeekHead As Date = DoGetWeekHeadDate(MyDate2)
                ' Week columns are labelled with the day of the month of each offset. A week
                ' starting on the 29th of a 30-day month is labelled 29, 30, 01, 02 and so on.
                MOJI = dtWeekHead.AddDays(IX).Day.ToString("00")
            Else
                ' Other views label a column with its raw index: the hour, the day or the month
                ' number.
                MOJI = Format(IX, "")
            End If

            '制御電力
            e.Graphics.FillRectangle(bGlaphBar2, p0, iBaseY - nKijunEndY - nKijunStartY, w4, nKijunEndY)
            e.Graphics.DrawRectangle(penKijunBar, p0, iBaseY - nKijunEndY - nKijunStartY, w4, nKijunEndY)
            '使用電力
            e.Graphics.FillRectangle(bGlaphBar, p0, iBaseY - nKijunStartY, w4, nKijunStartY)
            e.Graphics.DrawRectangle(penKijunBar, p0, iBaseY - nKijunStartY, w4, nKijunStartY)

            If GraphType = 4 Then
                '比較表示なら折れ線グラフで比較対象を入れる

                Dim nKijunStartX2 As Integer = Math.Floor(ataiY3(IX) * dx)
                Dim nKijunEndY2 As Integer = Math.Floor(ataiY4(IX) * dx)

                ' The prior-year values are drawn as two polylines. From the second column on,
                ' each point is joined to the one saved from the previous column: sStartY for
                ' ataiY3 and intTimeOTU for ataiY4, both at x sStartX. The first column only
                ' stores its point, because there is nothing to join it to.
                If iCHXStart <> IX Then
                    e.Graphics.DrawLine(penHakko2X, p0, iBaseY - nKijunStartX2, sStartX, iBaseY - sStartY)
                    e.Graphics.DrawLine(penHakkoX, p0, iBaseY - nKijunEndY2, sStartX, iBaseY - intTimeOTU)
                End If
                sStartX = p0
                sStartY = nKijunStartX2
                intTimeOTU = nKijunEndY2
            End If


            '横軸表題（下）
            e.Graphics.DrawString(MOJI, fntMoji, bMoji, p0 - 2, iBaseY, sf)
        Next

        ' All GDI objects made in this routine are released here, once per paint.
        fntMoji.Dispose() : bBack.Dispose() : bGlaph.Dispose() : bGlaphBar.Dispose() : bGlaphBar2.Dispose() : penKijunBar.Dispose() : bMoji.Dispose() : sf.Dispose() : penHakkoX.Dispose() : penHakko2X.Dispose()
    End Sub
    '温度用をpictへ描く
    Public Sub DrowGlaphEcoTemp(ByVal MyDeviceNo As Integer, ByRef pict As PictureBox, ByRef e As System.Windows.Forms.PaintEventArgs)
        'MyDeviceNo　はループに使ってるセンサーNo
        Dim iGlaphA As Integer = 10
        'マイナス温度
        Dim iMNum As Integer = 0
        ' iGlaphA becomes the top of the axis above zero, iMNum the lowest value below zero, and
        ' yMAx the whole span in degrees that w8 pixels must cover.
        Dim yMAx As Integer = 0

        Dim str As String
        Dim i As Integer, t As Integer
        Dim x As Integer, y As Integer
        Dim dx As Double
        Dim stSize As SizeF
        '
        '枠の大きさを計算
        Dim w2 As Integer
        Dim w3 As Integer
        Dim w4 As Integer
        Dim w5 As Integer
        Dim w6 As Integer
        Dim w7 As Integer
        Dim w8 As Integer
        Dim x0 As Integer, y0 As Integer
        Dim iBaseX As Integer, iBaseY As Integer, iLabelY As Integer
        '
        Dim nKijunStartY As Integer, nKijunEndY As Integer
        Dim iGenDa As Integer, iGenKe As Integer
        Dim p1 As Integer, p0 As Integer
        Dim MOJI As String
        Dim sSBTitle As String, sSBYTitle As String
        Dim IX As Integer
        Dim iToAtai As Integer
        Dim ix2 As Integer

        '対象日
        Dim MyDate2 As Date

        Dim iCHXEnd As Integer = 23
        Dim iCHXStart As Integer = 0
        '==========================================================================
        'Drave Waku
        '==========================================================================
        'グラフ表示エリア　左上
        Dim GGG2 As Integer = pict.Width
        Dim HHH2 As Integer = pict.Height
        Dim GGG As Integer = 0
        Dim HHH As Integer = 0

        '表示エリアの枠作成
        x0 = 50
        y0 = 20

        w2 = 5
        w7 = 0 'グラフの幅の調整

        '表示エリアの幅
        w5 = GGG2 - x0 * 2
        w6 = HHH2 - y0 * 2

        '枠外の大きさを引いた実際に描画する幅
        w3 = w5 - w2 * 2
        w8 = w6 - w7 * 2

        'グラフの原点
        iBaseX = x0 + w2
        ' iLabelY keeps this first baseline, so hour labels stay at the bottom of the box after
        ' iBaseY is raised below to make room for negative values.
        iBaseY = y0 + w7 + w8
        '横軸表題の位置
        iLabelY = y0 + w7 + w8
        '==========================================================================
        'Drave Waku
        '==========================================================================
        Dim CCount2 As Integer = iCHXEnd - iCHXStart + 1

        i = 1 '最初のメータだけ書く

        '描画用設定
        Dim fntMoji As New Font("MSゴシック", 8)
        Dim bBack As New SolidBrush(G_bBackColoer)
        Dim bGlaph As New SolidBrush(G_bGlaphBackColoer)
        Dim bGlaphBar As New SolidBrush(G_bBarColoer)
        Dim bGlaphBar2 As New SolidBrush(G_bBarColoer2)
        Dim penKijunBar As New Pen(G_bKijunBarColoer)
        Dim bMoji As New SolidBrush(G_bStringColoer)
        Dim sf As New StringFormat()
        sSBYTitle = ""
        sSBTitle = ""

        MyDate2 = Date.Parse(G_SelectY & "/" & G_SelectM & "/" & G_SelectD)

        ' The temperature chart always shows the selected day's 24 hours, whatever GraphType
        ' holds.
        sSBTitle = "温度グラフ" & "（" & G_SelectY & "年" & G_SelectM & "月" & G_SelectD & "日）" & "(" & G_SelectName & ")"
        sSBYTitle = "（時）"

        iCHXEnd = 23
        iCHXStart = 0

        CCount2 = iCHXEnd - iCHXStart + 1

        '幅が取れないときの補正
        If w5 < 1 Then
            w5 = 1
        End If
        If w6 < 1 Then
            w6 = 1
        End If
        If w3 < 1 Then
            w3 = 1
        End If
        If w8 < 1 Then
            w8 = 1
        End If

        '縦の目盛の調整
        ix2 = 5

        If i = 1 Then
            '１つめのCHを描くタイミングで計算
            iGlaphA = 1
            ' All four readings share one axis, so the highest and lowest values are taken over
            ' every reading of every hour. Both bounds are Integers, so each value is rounded as
            ' it is stored.
            For t = iCHXStart To iCHXEnd
                If iGlaphA < ataiY(t) Then
                    iGlaphA = ataiY(t)
                End If
                If iGlaphA < ataiY2(t) Then
                    iGlaphA = ataiY2(t)
                End If
                If iGlaphA < ataiY3(t) Then
                    iGlaphA = ataiY3(t)
                End If
                If iGlaphA < ataiY4(t) Then
                    iGlaphA = ataiY4(t)
                End If
                'マイナス温度作成
                If iMNum > ataiY(t) Then
                    iMNum = ataiY(t)
                End If
                If iMNum > ataiY2(t) Then
                    iMNum = ataiY2(t)
                End If
                If iMNum > ataiY3(t) Then
                    iMNum = ataiY3(t)
                End If
                If iMNum > ataiY4(t) Then
                    iMNum = ataiY4(t)
                End If
            Next

            ' The top is rounded up by a step chosen by its size: a peak of 23 gives (2 + 1) × 10
            ' = 30, and 320 gives 400.
            If iGlaphA > 1000 Then
                iGlaphA = (Int(iGlaphA / 1000) + 1) * 1000
            ElseIf iGlaphA > 500 Then
                iGlaphA = (Int(iGlaphA / 500) + 1) * 500
            ElseIf iGlaphA > 100 Then
                iGlaphA = (Int(iGlaphA / 100) + 1) * 100
            ElseIf iGlaphA > 50 Then
                iGlaphA = (Int(iGlaphA / 100) + 1) * 100
            Else
                iGlaphA = (Int(iGlaphA / 10) + 1) * 10
            End If

            ' Int rounds toward negative infinity, so the low end is moved at least one step
            ' further below zero. A lowest value of -15 gives (−2 − 1) × 10 = −30.
            If iMNum > 0 Then
                iMNum = 0
            ElseIf iMNum < -1000 Then
                iMNum = (Int(iMNum / 1000) - 1) * 1000
            ElseIf iMNum < -500 Then
                iMNum = (Int(iMNum / 500) - 1) * 500
            ElseIf iMNum < -100 Then
                iMNum = (Int(iMNum / 100) - 1) * 100
            ElseIf iMNum < -50 Then
                iMNum = (Int(iMNum / 100) - 1) * 50
            Else
                iMNum = (Int(iMNum / 10) - 1) * 10
            End If
        End If

        ' The span is the positive top plus the size of the negative part. A top of 30 with a low
        ' end of -30 gives 60 units over the w8 pixels.
        yMAx = iGlaphA + Math.Abs(iMNum)

        'グラフ1CHの幅
        p1 = Math.Floor(w3 / CCount2)

        'グラフ縦軸の1ポイントの幅
        dx = w8 / yMAx

        ' Each hour column holds four bars side by side, one per reading, so the inner width is
        ' split in four: a 28 px column gives (28 − 8) / 4 = 5 px bars. After this, iBaseY is
        ' moved up by |iMNum| × dx pixels, since iMNum is negative, so zero sits above the room
        ' left for negative values.
        Dim w9 = 4

        'グラフの幅から外枠を引いたもの
        w4 = (p1 - w9 * 2) / 4

        'マイナス分を足す
        iBaseY = iBaseY + dx * iMNum

        '************************************************************************
        '描画

        '背景色
        e.Graphics.FillRectangle(bBack, GGG, HHH, GGG2, HHH2)

        '表示エリアの枠作成
        e.Graphics.FillRectangle(bGlaph, GGG + x0, HHH + y0, w5, w6)

        'ｘ軸の文字（右端）
        str = sSBYTitle
        ' The captions use the unshifted box, so they stay at its corners whatever the zero line's
        ' position.
        e.Graphics.DrawString(str, fntMoji, bMoji, (GGG + x0 + w5), (HHH + y0 + w6), sf)
        'ｙ軸の表題（左上）
        str = "（℃）"
        stSize = e.Graphics.MeasureString(str, fntMoji)
        e.Graphics.DrawString(str, fntMoji, bMoji, (GGG + x0), (HHH + y0 - stSize.Height), sf)
        'グラフの表題
        str = sSBTitle
        stSize = e.Graphics.MeasureString(str, fntMoji)
        e.Graphics.DrawString(str, fntMoji, bMoji, GGG2 / 2 - stSize.Width / 2, (HHH + y0) - stSize.Height, sf)

        'ｙ軸目盛（左端）
        For t = 0 To ix2
            ' Positive labels divide the top iGlaphA into fifths above the raised zero line; the
            ' negative part is labelled separately below.
            iToAtai = iGlaphA / ix2 * t '温度数値
            str = iToAtai.ToString
            stSize = e.Graphics.MeasureString(str, fntMoji)
            x = x0 - stSize.Width
            y = iBaseY - Math.Floor(iToAtai * dx)
            e.Graphics.DrawString(str, fntMoji, bMoji, x, y - stSize.Height / 2, sf)

            e.Graphics.DrawLine(penKijunBar, x0, y, x0 + w5, y)

        Next

        'マイナス温度用
        If iMNum < 0 Then
            ' Only when there is a negative part: four steps from 0 down to iMNum, drawn below the
            ' zero line with the same grid pen.
            For t = 0 To 4
                iToAtai = iMNum / 4 * t '温度数値
                str = iToAtai.ToString
                stSize = e.Graphics.MeasureString(str, fntMoji)
                x = x0 - stSize.Width
                y = iBaseY - Math.Floor(iToAtai * dx)
                e.Graphics.DrawString(str, fntMoji, bMoji, x, y - stSize.Height / 2, sf)

                e.Graphics.DrawLine(penKijunBar, x0, y, x0 + w5, y)

            Next
        End If

        '棒グラフの掃き出し
        For IX = iCHXStart To iCHXEnd

            p0 = iBaseX + p1 * (IX - iCHXStart) + w9

            ' The four heights are scaled with the same dx and floored to whole pixels.
            nKijunStartY = Math.Floor(ataiY(IX) * dx)
            nKijunEndY = Math.Floor(ataiY2(IX) * dx)
            iGenDa = Math.Floor(ataiY3(IX) * dx)
            iGenKe = Math.Floor(ataiY4(IX) * dx)

            '横軸表題（下）
            MOJI = ""
            MOJI = Format(IX, "")

            '原体量
            e.Graphics.FillRectangle(bGlaphBar, p0, iBaseY - nKijunStartY, w4, nKijunStartY)
            ' The four bars sit left to right in reading order at p0, p0 + w4, p0 + 2·w4 and p0 +
            ' 3·w4, all with the same brush and outline pen.
            e.Graphics.DrawRectangle(penKijunBar, p0, iBaseY - nKijunStartY, w4, nKijunStartY)

            '使用量
            e.Graphics.FillRectangle(bGlaphBar, p0 + w4, iBaseY - nKijunEndY, w4, nKijunEndY)
            e.Graphics.DrawRectangle(penKijunBar, p0 + w4, iBaseY - nKijunEndY, w4, nKijunEndY)

            '原体温度
            e.Graphics.FillRectangle(bGlaphBar, p0 + w4 + w4, iBaseY - iGenDa, w4, iGenDa)
            e.Graphics.DrawRectangle(penKijunBar, p0 + w4 + w4, iBaseY - iGenDa, w4, iGenDa)

            '使用温度
            e.Graphics.FillRectangle(bGlaphBar, p0 + w4 + w4 + w4, iBaseY - iGenKe, w4, iGenKe)
            e.Graphics.DrawRectangle(penKijunBar, p0 + w4 + w4 + w4, iBaseY - iGenKe, w4, iGenKe)

            '横軸表題（下）
            e.Graphics.DrawString(MOJI, fntMoji, bMoji, p0 - 2, iLabelY, sf)
        Next
        ' Releases every GDI object this routine created.
        fntMoji.Dispose() : bBack.Dispose() : bGlaph.Dispose() : bGlaphBar.Dispose() : bGlaphBar2.Dispose() : penKijunBar.Dispose() : bMoji.Dispose() : sf.Dispose()

    End Sub
    '##################################################################################
    '##  　◇◇◇◇◇◇◇◇◇　デマンド関連　ここから　◇◇◇◇◇◇◇　  ###################################
    '##################################################################################
    Public Sub DoMakeDmdGlaphData()
        '１ヶ月のデータを読む
        DoDMRead()

        ' Loads the month with DoDMRead, then adds each day's 48 half-hour demand values into
        ' ataiY(d) and the paired values into ataiY2(d). Val turns each stored string into a
        ' number, so an empty or non-numeric entry counts as 0.
        Dim dbGenriyo As Double
        Dim dbShiyoryo As Double
        ' Days 1 to 31 are read whatever the month's length; the painters then draw only up to the
        ' month's real length.
        For d As Integer = 1 To 31 '日まわす
            dbGenriyo = 0
            dbShiyoryo = 0
            For t As Integer = 0 To 24 - 1 '時間まわす
                For h As Integer = 1 To 2 '時まわす

                    dbGenriyo += Val(G_DMData(d, t, h))
                    dbShiyoryo += Val(G_DMYosokuData(d, t, h))
                Next
            Next
            ataiY(d) = dbGenriyo
            ataiY2(d) = dbShiyoryo
        Next
    End Sub
    Public Sub DoMakeDmdGlaphDataMax()
        '１ヶ月のデータを読む
        DoDMRead()

        ' Per day, keeps the largest half-hour demand value and the paired value from that same
        ' slot. So ataiY2(d) is the partner of the peak, not the day's own maximum of the second
        ' series.
        Dim dbGenriyoMax As Double
        Dim dbShiyoryoMax As Double
        For d As Integer = 1 To 31 '日まわす
            dbGenriyoMax = 0
            dbShiyoryoMax = 0
            For t As Integer = 0 To 24 - 1 '時間まわす
                For h As Integer = 1 To 2 '時まわす
                    ' The strict < keeps the first slot when two are equal, and a day with no
                    ' value above 0 keeps 0 with its partner 0.
                    If dbGenriyoMax < Val(G_DMData(d, t, h)) Then
                        dbGenriyoMax = Val(G_DMData(d, t, h))
                        dbShiyoryoMax = Val(G_DMYosokuData(d, t, h))
                    End If
                Next
            Next
            ataiY(d) = dbGenriyoMax
            ataiY2(d) = dbShiyoryoMax
        Next
    End Sub

    Public Sub DoMakeDmdGlaphDataLastYear()
        ' Clears the shared demand arrays and loads the same month one year earlier. The daily
        ' totals go to ataiY3 and ataiY4, leaving the current-year series in ataiY and ataiY2 as
        ' they were.
        DoDmDataInit()
        DoDMRead2(Val(G_SelectY) - 1, Val(G_SelectM))

        Dim dbGenriyo As Double
        Dim dbShiyoryo As Double
        For d As Integer = 1 To 31 '日まわす
            dbGenriyo = 0
            dbShiyoryo = 0
            For t As Integer = 0 To 24 - 1 '時間まわす
                For h As Integer = 1 To 2 '時まわす

                    dbGenriyo += Val(G_DMData(d, t, h))
                    dbShiyoryo += Val(G_DMYosokuData(d, t, h))
                Next
            Next
            ataiY3(d) = dbGenriyo
            ataiY4(d) = dbShiyoryo
        Next
        ' The shared arrays still hold last year's month at this point; DoDMRead reloads them, so
        ' later readers do not see the prior-year data.
        DoDMRead() '読み込みをし直しておく
    End Sub
    Public Sub DoMakeDmdGlaphDataLastYearMax()
        ' Same prior-year load as above, but each day keeps its peak half-hour and that slot's
        ' paired value, with the same tie and zero rules as DoMakeDmdGlaphDataMax.
        DoDmDataInit()
        DoDMRead2(Val(G_SelectY) - 1, Val(G_SelectM))

        Dim dbGenriyoMax As Double
        Dim dbShiyoryoMax As Double
        For d As Integer = 1 To 31 '日まわす
            dbGenriyoMax = 0
            dbShiyoryoMax = 0
            For t As Integer = 0 To 24 - 1 '時間まわす
                For h As Integer = 1 To 2 '時まわす

                    If dbGenriyoMax < Val(G_DMData(d, t, h)) Then
                        dbGenriyoMax = Val(G_DMData(d, t, h))
                        dbShiyoryoMax = Val(G_DMYosokuData(d, t, h))
                    End If
                Next
            Next
            ataiY3(d) = dbGenriyoMax
            ataiY4(d) = dbShiyoryoMax
        Next
        DoDMRead() '読み込みをし直しておく
    End Sub

    Public Sub DoMakeDmdGlaphDataDay()
        ' Per hour of the selected day, adds the two half-hour values. Val(G_SelectD) picks the
        ' day row of the loaded month, so '05' reads day 5.
        DoDMRead()

        Dim dbGenriyo As Double
        Dim dbShiyoryo As Double
        For t As Integer = 0 To 24 - 1 '時間まわす
            dbGenriyo = 0
            dbShiyoryo = 0
            For h As Integer = 1 To 2 '時まわす

                dbGenriyo += Val(G_DMData(Val(G_SelectD), t, h))
                dbShiyoryo += Val(G_DMYosokuData(Val(G_SelectD), t, h))
            Next
            ataiY(t) = dbGenriyo
            ataiY2(t) = dbShiyoryo
        Next

    End Sub
    ''' <summary>
    ''' Keeps the two half-hours of each hour apart: the first goes to ataiY and ataiY2, the second
    ''' to ataiY3 and ataiY4. The day views of DrowGlaphDmd and DrowGlaphDmdLine then draw two bars
    ''' or two points per hour.
    ''' </summary>
    Public Sub DoMakeDmdGlaphDataDay2()
        '１ヶ月のデータを読む
        DoDMRead()

        For t As Integer = 0 To 24 - 1 '時間まわす

            ' Example: for hour 13, ataiY(13) is the 13:00 slot and ataiY3(13) the 13:30 slot.
            ataiY(t) = Val(G_DMData(Val(G_SelectD), t, 1))
            ataiY2(t) = Val(G_DMYosokuData(Val(G_SelectD), t, 1))

            ataiY3(t) = Val(G_DMData(Val(G_SelectD), t, 2))
            ataiY4(t) = Val(G_DMYosokuData(Val(G_SelectD), t, 2))
        Next

    End Sub
    '一年間を集計
    Public Sub DoMakeDmdGlaphDataYear()

        ' For each month of the selected year, the shared arrays are cleared and that month is
        ' loaded, then all 31 day rows are added into the month's slot 1–12. The final DoDMRead
        ' reloads the arrays afterwards.
        Dim dbGenriyo As Double
        Dim dbShiyoryo As Double
        '１月から12月まで
        For S As Integer = 1 To 12 '月ぶんループ
            dbGenriyo = 0
            dbShiyoryo = 0

            '一旦クリア
            DoDmDataInit()
            '一月ぶんのデータを読む
            DoDMRead2(Val(G_SelectY), S)

            For d As Integer = 1 To 31 '日まわす

                For t As Integer = 0 To 24 - 1 '時間まわす
                    For h As Integer = 1 To 2 '時まわす

                        dbGenriyo += Val(G_DMData(d, t, h))
                        dbShiyoryo += Val(G_DMYosokuData(d, t, h))
                    Next
                Next
            Next
            ataiY(S) = dbGenriyo
            ataiY2(S) = dbShiyoryo
        Next
        DoDMRead()
    End Sub
    ''' <summary>
    ''' Like the yearly totals, but each month keeps its single highest half-hour value and that
    ''' slot's paired value, with ties kept at the first slot found.
    ''' </summary>
    Public Sub DoMakeDmdGlaphDataYearMax()

        Dim dbGenriyoMax As Double
        Dim dbShiyoryoMax As Double

        '１月から12月まで
        For S As Integer = 1 To 12 '月ぶんループ
            dbGenriyoMax = 0
            dbShiyoryoMax = 0

            '一旦クリア
            DoDmDataInit()
            '一月ぶんのデータを読む
            DoDMRead2(Val(G_SelectY), S)

            For d As Integer = 1 To 31 '日まわす

                For t As Integer = 0 To 24 - 1 '時間まわす
                    For h As Integer = 1 To 2 '時まわす

                        If dbGenriyoMax < Val(G_DMData(d, t, h)) Then
                            dbGenriyoMax = Val(G_DMData(d, t, h))
                            dbShiyoryoMax = Val(G_DMYosokuData(d, t, h))
                        End If
                    Next
                Next
            Next
            ataiY(S) = dbGenriyoMax
            ataiY2(S) = dbShiyoryoMax
        Next
        DoDMRead()
    End Sub

    Public Sub DoMakeDmdGlaphDataWeek()
        Dim dtKensaku As Date
        Dim dtDay As Date
        Dim dtWeekHead As Date
        Dim YY As Integer = 0
        Dim MM As Integer = 0

        Dim dbGenriyo As Double
        Dim dbShiyoryo As Double

        dtKensaku = Date.Parse(G_SelectY & "/" & G_SelectM & "/" & G_SelectD)
        ' The seven days are counted from the week's first day and stored by offset 0–6, as the
        ' week columns expect.
        dtWeekHead = DoGetWeekHeadDate(dtKensaku)

        For d As Integer = 0 To 6 '日まわす
            dtDay = dtWeekHead.AddDays(d)
            dbGenriyo = 0
            dbShiyoryo = 0

            ' Before a day is read, the month that holds it is loaded, so a week that crosses a
            ' month or year end reads each day from its own month.
            If YY <> dtDay.Year Or MM <> dtDay.Month Then
                DoDmDataInit()
                DoDMRead2(dtDay.Year, dtDay.Month)
            End If

            For t As Integer = 0 To 24 - 1 '時間まわす
                For h As Integer = 1 To 2 '時まわす

                    ' The day row is dtDay.Day inside the month just loaded, not the selected day.
                    dbGenriyo += Val(G_DMData(dtDay.Day, t, h))
                    dbShiyoryo += Val(G_DMYosokuData(dtDay.Day, t, h))
                Next
            Next
            ataiY(d) = dbGenriyo
            ataiY2(d) = dbShiyoryo
        Next
        ' The week's months replaced the shared demand arrays; DoDMRead reloads them when the week
        ' is done.
        DoDMRead()
    End Sub
    Public Sub DoMakeDmdGlaphDataWeekMax()
        Dim dtKensaku As Date
        Dim dtDay As Date
        Dim dtWeekHead As Date
        Dim YY As Integer = 0
        Dim MM As Integer = 0

        Dim dbGenriyoMax As Double
        Dim dbShiyoryoMax As Double

        dtKensaku = Date.Parse(G_SelectY & "/" & G_SelectM & "/" & G_SelectD)
        dtWeekHead = DoGetWeekHeadDate(dtKensaku)

        For d As Integer = 0 To 6 '日まわす
            dtDay = dtWeekHead.AddDays(d)
            dbGenriyoMax = 0
            dbShiyoryoMax = 0

            ' Same per-day month load as in DoMakeDmdGlaphDataWeek, so each day of a week that
            ' crosses a month end is read from its own month.
            If YY <> dtDay.Year Or MM <> dtDay.Month Then
                DoDmDataInit()
                DoDMRead2(dtDay.Year, dtDay.Month)
            End If

            For t As Integer = 0 To 24 - 1 '時間まわす
                For h As Integer = 1 To 2 '時まわす
                    ' Peak half-hour per day, paired with that slot's second value, with the same
                    ' tie rule as the other Max builders.
                    If dbGenriyoMax < Val(G_DMData(dtDay.Day, t, h)) Then
                        dbGenriyoMax = Val(G_DMData(dtDay.Day, t, h))
                        dbShiyoryoMax = Val(G_DMYosokuData(dtDay.Day, t, h))
                    End If
                Next
            Next
            ataiY(d) = dbGenriyoMax
            ataiY2(d) = dbShiyoryoMax
        Next
        DoDMRead()
    End Sub


    ''' <summary>
    ''' Paints the demand bar chart. Unlike the eco painter, it first runs a builder for the chosen
    ''' view: a Max builder, so each column shows a peak half-hour value, or DoMakeDmdGlaphDataDay2
    ''' for the half-hour values of a day. The layout, margins and disposal follow DrowGlaphEco.
    ''' </summary>
    Public Sub DrowGlaphDmd(ByVal MyDeviceNo As Integer, ByRef pict As PictureBox, ByRef e As System.Windows.Forms.PaintEventArgs)
        'MyDeviceNo　はループに使ってるセンサーNo
        Dim iGlaphA As Integer = 100

        Dim str As String
        Dim i As Integer, t As Integer
        Dim x As Integer, y As Integer
        Dim dx As Double
        Dim stSize As SizeF
        '
        '枠の大きさを計算
        Dim w2 As Integer
        Dim w3 As Integer
        Dim w4 As Integer
        Dim w5 As Integer
        Dim w6 As Integer
        Dim w7 As Integer
        Dim w8 As Integer
        Dim x0 As Integer, y0 As Integer
        Dim iBaseX As Integer, iBaseY As Integer
        '
        Dim penHakkoX As Pen, penHakko2X As Pen
        '
        Dim nKijunStartY As Integer, nKijunEndY As Integer
        Dim nHalfStartY As Integer, nHalfEndY As Integer
        Dim wHalf As Integer
        Dim intTimeOTU As Integer
        Dim p1 As Integer, p0 As Integer
        Dim sStartX As Integer, sStartY As Integer
        Dim MOJI As String
        Dim sSBTitle As String, sSBYTitle As String
        Dim IX As Integer
        Dim iToAtai As Integer
        Dim ix2 As Integer
        Dim i3 As Integer

        '実績
        Dim MyDate2 As Date
        '前年
        Dim MyDate3 As Date

        ' The default 1–31 range is replaced in each branch below; the day view falls back to
        ' hours 0–23.
        Dim iCHXEnd As Integer = 31
        Dim iCHXStart As Integer = 1
        '==========================================================================
        'Drave Waku
        '==========================================================================
        'グラフ表示エリア　左上
        Dim GGG2 As Integer = pict.Width
        Dim HHH2 As Integer = pict.Height
        Dim GGG As Integer = 0
        Dim HHH As Integer = 0

        '表示エリアの枠作成
        x0 = 50
        y0 = 20

        w2 = 5
        w7 = 0 'グラフの幅の調整

        '表示エリアの幅
        w5 = GGG2 - x0 * 2
        w6 = HHH2 - y0 * 2

        '枠外の大きさを引いた実際に描画する幅
        w3 = w5 - w2 * 2
        w8 = w6 - w7 * 2

        'グラフの原点
        iBaseX = x0 + w2
        iBaseY = y0 + w7 + w8
        '==========================================================================
        'Drave Waku
        '==========================================================================
        Dim CCount2 As Integer = iCHXEnd - iCHXStart + 1

        i = 1 '最初のメータだけ書く

        '描画用設定
        Dim fntMoji As New Font("MSゴシック", 8)
        Dim bBack As New SolidBrush(G_bBackColoer)
        Dim bGlaph As New SolidBrush(G_bGlaphBackColoer)
        Dim bGlaphBar As New SolidBrush(G_bBarColoer)
        Dim bGlaphBar2 As New SolidBrush(G_bBarColoer2)
        Dim penKijunBar As New Pen(G_bKijunBarColoer)
        Dim bMoji As New SolidBrush(G_bStringColoer)
        Dim sf As New StringFormat()
        sSBYTitle = ""
        sSBTitle = ""

        MyDate2 = Date.Parse(G_SelectY & "/" & G_SelectM & "/" & G_SelectD)
        MyDate3 = MyDate2.AddYears(-1)

        '比較用の折れ線
        penHakkoX = New Pen(G_bBarColoer)
        penHakko2X = New Pen(G_bBarColoer2)

        sStartY = 0
        intTimeOTU = 0
        sStartX = 0

        If GraphType = 1 Then
            'デマンドグラフ(週別)
            sSBTitle = "デマンドグラフ" & "（" & G_SelectY & "年" & G_SelectM & "月" & "　第" & DoGetWeekNum(MyDate2).ToString & "週目）"
            sSBYTitle = "（日）"

            iCHXEnd = 6
            iCHXStart = 0
            ' Each branch builds its own data, so paint order does not depend on an earlier DoMake
            ' call.
            Call DoMakeDmdGlaphDataWeekMax()

        ElseIf GraphType = 2 Then
            'デマンドグラフ(月別)
            sSBTitle = "デマンドグラフ" & "（" & G_SelectY & "年" & G_SelectM & "月" & "）"
            sSBYTitle = "（日）"

            iCHXStart = 1
            iCHXEnd = Date.DaysInMonth(MyDate2.Year, MyDate2.Month)
            Call DoMakeDmdGlaphDataMax()

        ElseIf GraphType = 3 Then
            'デマンドグラフ(年別)
            sSBTitle = "デマンドグラフ" & "（" & G_SelectY & "年" & "）"
            sSBYTitle = "（月）"

            iCHXStart = 1
            iCHXEnd = 12
            Call DoMakeDmdGlaphDataYearMax()


        ElseIf GraphType = 4 Then
            'デマンドグラフ(比較表示)

            sSBTitle = "デマンドグラフ" & "（" & G_SelectY & "年" & G_SelectM & "月）"
            sSBYTitle = "（日）"

            iCHXStart = 1
            iCHXEnd = Date.DaysInMonth(MyDate2.Year, MyDate2.Month)
            If iCHXEnd < Date.DaysInMonth(MyDate3.Year, MyDate3.Month) Then
                iCHXEnd = Date.DaysInMonth(MyDate3.Year, MyDate3.Month)
            End If

            Call DoMakeDmdGlaphDataMax()
            ' The current-year peaks are built first. The prior-year builder then fills only
            ' ataiY3 and ataiY4 and reloads the shared arrays, leaving ataiY and ataiY2 as they
            ' were.
            Call DoMakeDmdGlaphDataLastYearMax()
        Else
            'デマンドグラフ(日別)
            sSBTitle = "デマンドグラフ" & "（" & G_SelectY & "年" & G_SelectM & "月" & G_SelectD & "日）"
            iCHXEnd = 23
            iCHXStart = 0
            ' The day view sets no x-axis caption, so the empty string set above is drawn.
            Call DoMakeDmdGlaphDataDay2()
        End If
        CCount2 = iCHXEnd - iCHXStart + 1

        '幅が取れないときの補正
        If w5 < 1 Then
            w5 = 1
        End If
        If w6 < 1 Then
            w6 = 1
        End If
        If w3 < 1 Then
            w3 = 1
        End If
        If w8 < 1 Then
            w8 = 1
        End If

        '縦の目盛の調整
        ix2 = 5

        If i = 1 Then
            '１つめのCHを描くタイミングで計算
            iGlaphA = 1
            For t = iCHXStart To iCHXEnd
                If iGlaphA < ataiY(t) Then
                    iGlaphA = ataiY(t)
                End If
                If iGlaphA < ataiY2(t) Then
                    iGlaphA = ataiY2(t)
                End If
                ' The axis must also hold the comparison line's prior-year peaks, and in the day
                ' view both half-hour series, since the second half-hours are drawn from ataiY3.
                If GraphType = 4 AndAlso iGlaphA < ataiY3(t) Then iGlaphA = ataiY3(t)
                If GraphType = 0 Then '日別データのとき

                    If iGlaphA < ataiY3(t) Then
                        iGlaphA = ataiY3(t)
                    End If
                    If iGlaphA < ataiY4(t) Then
                        iGlaphA = ataiY4(t)
                    End If
                End If

            Next

            i3 = 0
            ' i3 is the power of ten just below the peak, between 10 and 100000; the top is the
            ' next multiple of i3 above the peak.
            If iGlaphA > 100000 Then
                i3 = 100000
            ElseIf iGlaphA > 10000 Then
                i3 = 10000
            ElseIf iGlaphA > 1000 Then
                i3 = 1000
            ElseIf iGlaphA > 100 Then
                i3 = 100
            Else
                i3 = 10
            End If

            ' A peak of 430 gives i3 = 100 and a top of 500; 23000 gives a top of 30000.
            iGlaphA = (Int(iGlaphA / i3) + 1) * i3

            '目盛の数を決める（幅が狭ければ詰めて書く）
            ix2 = iGlaphA \ i3
            ' One grid line per i3 step; with fewer than five steps, the steps are halved. A top
            ' of 300 gives 3 steps, doubled to 6, with labels every 50.
            If iGlaphA < i3 * 5 Then
                ix2 = ix2 * 2
            End If

        End If

        'グラフ1CHの幅
        p1 = Math.Floor(w3 / CCount2)

        'グラフ縦軸の1ポイントの幅
        dx = w8 / iGlaphA

        ' Bar sizing as in the eco chart: 4 px each side inside a column of p1 pixels.
        Dim w9 = 4

        'グラフの幅から外枠を引いたもの
        w4 = p1 - w9 * 2

        '************************************************************************
        '描画

        '背景色
        e.Graphics.FillRectangle(bBack, GGG, HHH, GGG2, HHH2)

        '表示エリアの枠作成
        e.Graphics.FillRectangle(bGlaph, GGG + x0, HHH + y0, w5, w6)

        'ｘ軸の文字（右端）
        str = sSBYTitle
        e.Graphics.DrawString(str, fntMoji, bMoji, (GGG + x0 + w5), (HHH + y0 + w6), sf)
        'ｙ軸の表題（左上）
        str = "（kw）"
        stSize = e.Graphics.MeasureString(str, fntMoji)
        e.Graphics.DrawString(str, fntMoji, bMoji, (GGG + x0), (HHH + y0 - stSize.Height), sf)
        'グラフの表題
        str = sSBTitle
        stSize = e.Graphics.MeasureString(str, fntMoji)
        e.Graphics.DrawString(str, fntMoji, bMoji, GGG2 / 2 - stSize.Width / 2, (HHH + y0) - stSize.Height, sf)

        'ｙ軸目盛（左端）
        For t = 0 To ix2
            iToAtai = iGlaphA / ix2 * t 'Kw数値
            str = iToAtai.ToString
            stSize = e.Graphics.MeasureString(str, fntMoji)
            x = x0 - stSize.Width
            y = iBaseY - Math.Floor(iToAtai * dx)
            e.Graphics.DrawString(str, fntMoji, bMoji, x, y - stSize.Height / 2, sf)

            '点線（目盛ごとの横の線）
            penKijunBar.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
            e.Graphics.DrawLine(penKijunBar, x0, y, x0 + w5, y)

            ' Grid lines are dashed, and the pen is set back to solid because the bar outlines
            ' below use the same pen.
            penKijunBar.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid

        Next

        '棒グラフの掃き出し
        For IX = iCHXStart To iCHXEnd

            ' The left edge of a column follows the same formula as the eco chart, so labels and
            ' bars line up.
            p0 = iBaseX + p1 * (IX - iCHXStart) + w9

            nKijunStartY = Math.Floor(ataiY(IX) * dx)
            nKijunEndY = Math.Floor(ataiY2(IX) * dx)

            '横軸表題（下）
            MOJI = ""
            If GraphType = 1 Then
                Dim dtWeekHead As Date = DoGetWeekHeadDate(MyDate2)
                MOJI = dtWeekHead.AddDays(IX).Day.ToString("00")
            Else
                MOJI = Format(IX, "")
            End If

            ' In the day view each hour column is split into two half-width bars: the first
            ' half-hour from ataiY and the second from ataiY3, both in the same colour.
            If GraphType = 0 Then
                '日別は30分ごとに２本
                wHalf = w4 / 2
                nHalfStartY = Math.Floor(ataiY3(IX) * dx)
                nHalfEndY = Math.Floor(ataiY4(IX) * dx)

                e.Graphics.FillRectangle(bGlaphBar, p0, iBaseY - nKijunStartY, wHalf, nKijunStartY)
                e.Graphics.DrawRectangle(penKijunBar, p0, iBaseY - nKijunStartY, wHalf, nKijunStartY)

                e.Graphics.FillRectangle(bGlaphBar, p0 + wHalf, iBaseY - nHalfStartY, wHalf, nHalfStartY)
                e.Graphics.DrawRectangle(penKijunBar, p0 + wHalf, iBaseY - nHalfStartY, wHalf, nHalfStartY)
            Else
                e.Graphics.FillRectangle(bGlaphBar, p0, iBaseY - nKijunStartY, w4, nKijunStartY)
                e.Graphics.DrawRectangle(penKijunBar, p0, iBaseY - nKijunStartY, w4, nKijunStartY)
            End If

            ' In the comparison view, only the prior-year peak ataiY3 is drawn as a line, joined
            ' to the point saved from the previous column.
            If GraphType = 4 Then
                '比較表示なら折れ線グラフで比較対象を入れる
                Dim nKijunStartX2 As Integer = Math.Floor(ataiY3(IX) * dx)
                Dim nKijunEndY2 As Integer = Math.Floor(ataiY4(IX) * dx)

                If iCHXStart <> IX Then
                    e.Graphics.DrawLine(penHakko2X, p0, iBaseY - nKijunStartX2, sStartX, iBaseY - sStartY)
                End If
                sStartX = p0
                sStartY = nKijunStartX2
                intTimeOTU = nKijunEndY2
            End If
            '横軸表題（下）
            e.Graphics.DrawString(MOJI, fntMoji, bMoji, p0 - 2, iBaseY, sf)
        Next

        ' Releases all pens, brushes, the font and the string format made for this paint.
        fntMoji.Dispose() : bBack.Dispose() : bGlaph.Dispose() : bGlaphBar.Dispose() : bGlaphBar2.Dispose() : penKijunBar.Dispose() : bMoji.Dispose() : sf.Dispose() : penHakkoX.Dispose() : penHakko2X.Dispose()
    End Sub

    ''' <summary>
    ''' Draws the same demand data as DrowGlaphDmd, but as points joined by lines. Each value gets a
    ''' 10 px square marker. In every view except the day view, each point can also carry its value
    ''' when bDispVal is True.
    ''' </summary>
    Public Sub DrowGlaphDmdLine(ByVal MyDeviceNo As Integer, ByVal bDispVal As Boolean, ByRef pict As PictureBox, ByRef e As System.Windows.Forms.PaintEventArgs)
        'MyDeviceNo　はループに使ってるセンサーNo
        Dim iGlaphA As Integer = 100

        Dim str As String
        Dim i As Integer, t As Integer
        Dim x As Integer, y As Integer
        Dim dEnd As Double
        Dim dx As Double
        Dim stSize As SizeF
        '枠の大きさを計算
        Dim w2 As Integer, w3 As Integer, w4 As Integer, w5 As Integer, w6 As Integer, w7 As Integer, w8 As Integer
        Dim x0 As Integer, y0 As Integer
        Dim iBaseX As Integer, iBaseY As Integer
        Dim penHakkoX As Pen, penHakko2X As Pen
        Dim nKijunStartY As Integer, nKijunEndY As Integer
        Dim nHalfStartY As Integer, nHalfEndY As Integer
        Dim wHalf As Integer
        Dim p1 As Integer, p0 As Integer
        Dim sStartX As Integer, sStartY As Integer, sStartY2 As Integer
        '前年の値
        Dim ZenY1 As Integer, ZenY2 As Integer
        Dim MOJI As String
        Dim sSBTitle As String, sSBYTitle As String
        Dim IX As Integer
        Dim iToAtai As Integer
        Dim ix2 As Integer
        Dim i3 As Integer
        '点の大きさ
        Dim iPointSize As Integer, iPointHalf As Integer
        '横軸表題の位置
        Dim iMojiY As Integer

        '実績
        Dim MyDate2 As Date
        '前年
        Dim MyDate3 As Date

        Dim iCHXEnd As Integer = 31
        Dim iCHXStart As Integer = 1
        '==========================================================================
        'Drave Waku
        '==========================================================================
        'グラフ表示エリア　左上
        Dim GGG2 As Integer = pict.Width
        Dim HHH2 As Integer = pict.Height
        Dim GGG As Integer = 0
        Dim HHH As Integer = 0

        '表示エリアの枠作成
        x0 = 50
        ' The top margin is 30 px, not 20, leaving room for value labels above points near the top
        ' of the axis.
        y0 = 30

        w2 = 5
        w7 = 0 'グラフの幅の調整

        '表示エリアの幅
        w5 = GGG2 - x0 * 2
        w6 = HHH2 - y0 * 2

        '枠外の大きさを引いた実際に描画する幅
        w3 = w5 - w2 * 2
        w8 = w6 - w7 * 2

        'グラフの原点
        iBaseX = x0 + w2
        iBaseY = y0 + w7 + w8

        Dim CCount2 As Integer = iCHXEnd - iCHXStart + 1

        i = 1 '最初のメータだけ書く

        '描画用設定
        Dim fntMoji As New Font("MSゴシック", 8)
        Dim bBack As New SolidBrush(G_bBackColoer)
        Dim bGlaph As New SolidBrush(G_bGlaphBackColoer)
        Dim bGlaphBar As New SolidBrush(G_bBarColoer)
        Dim bGlaphBar2 As New SolidBrush(G_bBarColoer2)
        Dim penKijunBar As New Pen(G_bKijunBarColoer)
        Dim bMoji As New SolidBrush(G_bStringColoer)
        Dim sf As New StringFormat()
        sSBYTitle = ""
        sSBTitle = ""

        MyDate2 = Date.Parse(G_SelectY & "/" & G_SelectM & "/" & G_SelectD)
        MyDate3 = MyDate2.AddYears(-1)

        '折れ線
        penHakkoX = New Pen(G_bBarColoer)
        penHakko2X = New Pen(G_bBarColoer2)

        sStartY = 0
        sStartY2 = 0
        ZenY1 = 0
        ZenY2 = 0
        sStartX = 0

        iPointSize = 10
        ' Markers are centred on the point by moving them back by half their size, 5 px.
        iPointHalf = iPointSize / 2

        ' Reset at every paint, so the overlap check for value labels starts from a clean state
        ' and does not use the previous paint's last label.
        Loc_FormerCharY = 0

        If GraphType = 1 Then
            'デマンドグラフ(週別)
            sSBTitle = "デマンドグラフ(週別)" & "（" & G_SelectY & "年" & G_SelectM & "月　第" & DoGetWeekNum(MyDate2).ToString & "週目）"
            sSBYTitle = "（日）"

            iCHXEnd = 6
            iCHXStart = 0
            Call DoMakeDmdGlaphDataWeekMax()

        ElseIf GraphType = 2 Then
            'デマンドグラフ(月別)
            sSBTitle = "デマンドグラフ(月別)" & "（" & G_SelectY & "年" & G_SelectM & "月" & "）"
            sSBYTitle = "（日）"

            iCHXStart = 1
            iCHXEnd = Date.DaysInMonth(MyDate2.Year, MyDate2.Month)
            Call DoMakeDmdGlaphDataMax()

        ElseIf GraphType = 3 Then
            'デマンドグラフ(年別)
            sSBTitle = "デマンドグラフ(年別)" & "（" & G_SelectY & "年" & "）"
            sSBYTitle = "（月）"

            iCHXStart = 1
            iCHXEnd = 12
            Call DoMakeDmdGlaphDataYearMax()


        ElseIf GraphType = 4 Then
            'デマンドグラフ(比較表示)

            sSBTitle = "デマンドグラフ(比較表示)" & "（" & G_SelectY & "年" & G_SelectM & "月" & "）"
            sSBYTitle = "（日）"

            iCHXStart = 1
            iCHXEnd = Date.DaysInMonth(MyDate2.Year, MyDate2.Month)
            If iCHXEnd < Date.DaysInMonth(MyDate3.Year, MyDate3.Month) Then
                iCHXEnd = Date.DaysInMonth(MyDate3.Year, MyDate3.Month)
            End If

            Call DoMakeDmdGlaphDataMax()
            ' As in the bar chart, the current-year peaks are built before the prior-year builder,
            ' which fills only ataiY3 and ataiY4.
            Call DoMakeDmdGlaphDataLastYearMax()
        Else
            'デマンドグラフ(日別)
            sSBTitle = "デマンドグラフ(日別)" & "（" & G_SelectY & "年" & G_SelectM & "月" & G_SelectD & "日）"
            iCHXEnd = 23
            iCHXStart = 0
            Call DoMakeDmdGlaphDataDay2()
        End If

        CCount2 = iCHXEnd - iCHXStart + 1

        '幅が取れないときの補正
        If w5 < 1 Then
            w5 = 1
        End If
        If w6 < 1 Then
            w6 = 1
        End If
        If w3 < 1 Then
            w3 = 1
        End If
        If w8 < 1 Then
            w8 = 1
        End If

        '縦の目盛の調整
        ix2 = 5

        If i = 1 Then
            '１つめのCHを描くタイミングで計算
            iGlaphA = 1
            For t = iCHXStart To iCHXEnd
                If iGlaphA < ataiY(t) Then
                    iGlaphA = ataiY(t)
                End If
                If iGlaphA < ataiY2(t) Then
                    iGlaphA = ataiY2(t)
                End If
                ' Both extra series count toward the axis top here, in the day view and in the
                ' comparison view.
                If GraphType = 0 Or GraphType = 4 Then
                    If iGlaphA < ataiY3(t) Then
                        iGlaphA = ataiY3(t)
                    End If
                    If iGlaphA < ataiY4(t) Then
                        iGlaphA = ataiY4(t)
                    End If
                End If

            Next

            ' The smallest step is 100, not 10: a peak of 40 gives a top of 100, with 1 step
            ' doubled to 2 and labels at 0, 50 and 100.
            i3 = 0
            If iGlaphA > 100000 Then
                i3 = 100000
            ElseIf iGlaphA > 10000 Then
                i3 = 10000
            ElseIf iGlaphA > 1000 Then
                i3 = 1000
            Else
                i3 = 100
            End If

            iGlaphA = (Int(iGlaphA / i3) + 1) * i3

            '目盛の数を決める（幅が狭ければ詰めて書く）
            ix2 = iGlaphA \ i3
            If iGlaphA < i3 * 5 Then
                ix2 = ix2 * 2
            End If
        End If

        'グラフ1CHの幅
        p1 = Math.Floor(w3 / CCount2)
        'グラフ縦軸の1ポイントの幅
        dx = w8 / iGlaphA

        ' w4 is only used in the day view, to place the second half-hour point half a bar width to
        ' the right.
        Dim w9 As Integer = 4

        'グラフの幅から外枠を引いたもの
        w4 = p1 - w9 * 2

        '背景色
        e.Graphics.FillRectangle(bBack, GGG, HHH, GGG2, HHH2)

        '表示エリアの枠作成
        e.Graphics.FillRectangle(bGlaph, GGG + x0, HHH + y0, w5, w6)

        'ｘ軸の文字（右端）
        str = sSBYTitle
        e.Graphics.DrawString(str, fntMoji, bMoji, (GGG + x0 + w5), (HHH + y0 + w6), sf)

        'ｙ軸の表題（左上）
        str = "（kw）"
        stSize = e.Graphics.MeasureString(str, fntMoji)
        e.Graphics.DrawString(str, fntMoji, bMoji, (GGG + x0), (HHH + y0 - stSize.Height), sf)

        'グラフの表題
        str = sSBTitle
        stSize = e.Graphics.MeasureString(str, fntMoji)
        e.Graphics.DrawString(str, fntMoji, bMoji, GGG2 / 2 - stSize.Width / 2, (HHH + y0) - stSize.Height, sf)

        'ｙ軸目盛（左端）
        For t = 0 To ix2
            iToAtai = iGlaphA / ix2 * t 'Kw数値
            str = iToAtai.ToString
            stSize = e.Graphics.MeasureString(str, fntMoji)
            x = x0 - stSize.Width
            y = iBaseY - Math.Floor(iToAtai * dx)

            e.Graphics.DrawString(str, fntMoji, bMoji, x, y - stSize.Height / 2, sf)

            e.Graphics.DrawLine(penKijunBar, x0, y, x0 + w5, y)
        Next

        '==========================================================================
        '折れ線グラフ
        '==========================================================================
        dEnd = 0
        ' dEnd carries the previous column's value to the label routine; it is reset for each
        ' paint.
        For IX = iCHXStart To iCHXEnd

            'Xの表示座標
            p0 = iBaseX + p1 * (IX - iCHXStart) + w9

            'Ｙの表示座標
            nKijunStartY = Math.Floor(ataiY(IX) * dx)
            nKijunEndY = Math.Floor(ataiY2(IX) * dx)

            '横軸表題（下）
            MOJI = ""
            If GraphType = 1 Then
                Dim dtWeekHead As Date = DoGetWeekHeadDate(MyDate2)
                MOJI = dtWeekHead.AddDays(IX).Day.ToString("00")
            Else
                MOJI = Format(IX, "")
            End If

            ' Day view: two points per hour, at p0 for the first half-hour and at p0 + wHalf for
            ' the second, with one line running through them in time order.
            If GraphType = 0 Then
                '日別は30分ごとに２点
                wHalf = w4 / 2
                nHalfStartY = Math.Floor(ataiY3(IX) * dx)
                nHalfEndY = Math.Floor(ataiY4(IX) * dx)

                e.Graphics.FillRectangle(bGlaphBar, p0 - iPointHalf, iBaseY - nKijunStartY - iPointHalf, iPointSize, iPointSize)
                e.Graphics.DrawRectangle(penKijunBar, p0 - iPointHalf, iBaseY - nKijunStartY - iPointHalf, iPointSize, iPointSize)

                e.Graphics.FillRectangle(bGlaphBar, p0 + wHalf - iPointHalf, iBaseY - nHalfStartY - iPointHalf, iPointSize, iPointSize)
                e.Graphics.DrawRectangle(penKijunBar, p0 + wHalf - iPointHalf, iBaseY - nHalfStartY - iPointHalf, iPointSize, iPointSize)

                ' This joins the previous hour's second point, saved in sStartX and sStartY, to
                ' this hour's first point; the first hour has nothing before it.
                If iCHXStart <> IX Then
                    e.Graphics.DrawLine(penHakko2X, p0, iBaseY - nKijunStartY, sStartX, iBaseY - sStartY)
                End If
                sStartX = p0
                ' p0 moves to the second point here, so the joining segment and the hour label
                ' both use the second half-hour's x.
                p0 = p0 + wHalf
                ZenY1 = nKijunStartY
                ZenY2 = nKijunEndY

                ' The segment inside the hour runs from the first half-hour point (old sStartX,
                ' ZenY1) to the second; the second point's height is then saved for the next hour.
                e.Graphics.DrawLine(penHakko2X, p0, iBaseY - nHalfStartY, sStartX, iBaseY - ZenY1)

                sStartX = p0
                sStartY = nHalfStartY
                sStartY2 = nHalfEndY
            Else
                ' Other views: one marker per column, joined to the previous column's point.
                e.Graphics.FillRectangle(bGlaphBar, p0 - iPointHalf, iBaseY - nKijunStartY - iPointHalf, iPointSize, iPointSize)
                e.Graphics.DrawRectangle(penKijunBar, p0 - iPointHalf, iBaseY - nKijunStartY - iPointHalf, iPointSize, iPointSize)

                If iCHXStart <> IX Then
                    e.Graphics.DrawLine(penHakko2X, p0, iBaseY - nKijunStartY, sStartX, iBaseY - sStartY)
                End If

                'Ｙの値を描く
                If bDispVal = True Then
                    ' The previous value is ataiY(IX − 1) only from column 2 on; columns 0 and 1
                    ' pass 0.
                    If IX > 1 Then
                        dEnd = ataiY(IX - 1)
                    Else
                        dEnd = 0
                    End If

                    '点に値を書く
                    DoDrawMOJIVal(p0, iBaseY - nKijunStartY, ataiY(IX), dEnd, e)
                End If

                ' In the comparison view, sStartX still holds the previous column's x after this,
                ' because the prior-year segments below need it. It is updated only after they are
                ' drawn.
                If GraphType <> 4 Then sStartX = p0 '比較表示は前年の折れ線を引いてから
                sStartY = nKijunStartY
                sStartY2 = nKijunEndY
            End If

            ' The prior-year series are drawn as two polylines, ataiY3 in the second bar colour
            ' and ataiY4 in the first. Each joins the previous column's height, kept in ZenY1 and
            ' ZenY2, to this column's.
            If GraphType = 4 Then
                '前年の折れ線
                Dim p3Zen1 As Integer = Math.Floor(ataiY3(IX) * dx)
                Dim p3Zen2 As Integer = Math.Floor(ataiY4(IX) * dx)

                If iCHXStart <> IX Then
                    e.Graphics.DrawLine(penHakko2X, p0, iBaseY - p3Zen1, sStartX, iBaseY - ZenY1)
                    e.Graphics.DrawLine(penHakkoX, p0, iBaseY - p3Zen2, sStartX, iBaseY - ZenY2)
                End If
                sStartX = p0
                ZenY1 = p3Zen1
                ZenY2 = p3Zen2
            End If

            '横軸表題（下）
            iMojiY = 6
            ' Labels are drawn 6 px below the baseline so they do not overlap the markers of zero
            ' values.
            e.Graphics.DrawString(MOJI, fntMoji, bMoji, p0 - 2, iBaseY + iMojiY, sf)
        Next
        fntMoji.Dispose() : bBack.Dispose() : bGlaph.Dispose() : bGlaphBar.Dispose() : bGlaphBar2.Dispose() : penKijunBar.Dispose() : bMoji.Dispose() : sf.Dispose() : penHakkoX.Dispose() : penHakko2X.Dispose()

    End Sub
    '点の値をpictへ描く
    Private Sub DoDrawMOJIVal(ByVal intX As Integer, ByVal intY As Integer, ByVal dblVal As Double, ByVal dblFormerVal As Double, ByRef e As System.Windows.Forms.PaintEventArgs)

        ' Zero or negative values get no label.
        If dblVal <= 0 Then Exit Sub
        Dim fntMoji As New Font("MSゴシック", 7)
        Dim MOJI As String
        Dim i As Integer
        Dim stSize As Size

        '文字の大きさを調べる------------------------------------------------------
        MOJI = dblVal.ToString
        '文字数に応じた文字の幅を取得
        stSize = TextRenderer.MeasureText(e.Graphics, MOJI, fntMoji)

        ' The label goes 20 px above the point. If that is within 20 px of the last label's y, it
        ' moves to 7 px below the point instead. Example: last label at 100, point at 115 gives
        ' 95, only 5 px away, so the label is drawn at 122.
        i = intY - 20

        If Math.Abs(Loc_FormerCharY - i) <= 20 Then
            i = intY + 7
        End If
        Loc_FormerCharY = i

        ' TextRenderer is used for both measuring and drawing, so the cyan box drawn next matches
        ' the text's size.
        TextRenderer.DrawText(e.Graphics, MOJI, fntMoji, New Point(intX, i), G_bStringColoer)

        'rectangleを描く
        e.Graphics.DrawRectangle(Pens.Cyan, intX, i, stSize.Width, stSize.Height)
        ' The 7-point font is created on every call and released here.
        fntMoji.Dispose()

    End Sub


    '##################################################################################
    '##  　◇◇◇◇◇◇◇◇◇　リスト関連 ここから　◇◇◇◇◇◇◇　  ##################################
    '##################################################################################
    'エコ用　各日時のデータをマッピング
    Public Sub DoVeiwListEco(ByRef dgv As System.Windows.Forms.DataGridView)
        ' Rebuilds the grid in order: clear the columns, add the columns for ListType, fill
        ' ListData, then add the rows. The rows call CreateCells(dgv), which takes its cells from
        ' the columns already added, so the columns must exist first.
        dgv.Columns.Clear()
        dgv.RowHeadersWidth = 150
        ' The 150 px row header holds the time label, or the date and time label for the week and
        ' month lists.
        If ListType = 1 Then
            '//週別
            'カラム作成
            dgv.Columns.Add("c1", "使用電力(kw)")
            dgv.Columns.Add("c2", "制御電力(kw)")
            dgv.Columns.Add("c3", "稼働時間(秒)")
            dgv.Columns.Add("c4", "制御時間(秒)")
            dgv.Columns.Add("c5", "停止時間(秒)")
            DoMakeListDataEcoWeek()

            DoVeiwListEcoWeek(dgv)
        ElseIf ListType = 2 Then
            '//月別
            'カラム作成
            dgv.Columns.Add("c1", "使用電力(kw)")
            dgv.Columns.Add("c2", "制御電力(kw)")
            dgv.Columns.Add("c3", "稼働時間(秒)")
            dgv.Columns.Add("c4", "制御時間(秒)")
            dgv.Columns.Add("c5", "停止時間(秒)")
            DoMakeListDataEcoMonth()
            DoVeiwListEcoMonth(dgv)
        ElseIf ListType = 3 Then
            '//温度
            dgv.Columns.Add("c1", "+00分")
            dgv.Columns.Add("c2", "+07分")
            dgv.Columns.Add("c3", "+15分")
            dgv.Columns.Add("c4", "+22分")
            DoMakeListDataEcoTemp()
            DoVeiwListEcoTemp(dgv)
        Else
            '//日別
            'カラム作成
            dgv.Columns.Add("c1", "使用電力(kw)")
            dgv.Columns.Add("c2", "制御電力(kw)")
            dgv.Columns.Add("c3", "稼働時間(秒)")
            dgv.Columns.Add("c4", "制御時間(秒)")
            dgv.Columns.Add("c5", "停止時間(秒)")
            DoMakeListDataEcoDay()
            DoVeiwListEcoDay(dgv)
        End If
    End Sub
    ''' <summary>
    ''' 48 rows, one per half-hour. ListData row h holds the values for that half-hour, and ListData
    ''' columns 1–4 go into cells 0–3.
    ''' </summary>
    Public Sub DoVeiwListEcoTemp(ByRef dgv As System.Windows.Forms.DataGridView)
        Dim sji As Integer = 0
        Dim Time As String

        For h As Integer = 0 To 47
            Dim row As New System.Windows.Forms.DataGridViewRow()
            row.CreateCells(dgv)

            '時間
            If h Mod 2 = 0 Then
                ' Even rows are on the hour and odd rows on the half: row 19 is labelled 09:30.
                Time = ((h \ 2)).ToString("00") & ":00"
            Else
                Time = ((h \ 2)).ToString("00") & ":30"
            End If
            row.HeaderCell.Value = Time


            sji = 0
            For i2 As Integer = 1 To 4
                row.Cells(sji).Value = ListData(h, i2)
                sji += 1

            Next
            '行追加
            dgv.Rows.Add(row)
        Next

    End Sub

    ''' <summary>
    ''' Shows the 48 rows filled by DoMakeListDataEcoDay, five values each, with the same time
    ''' labels as the temperature list.
    ''' </summary>
    Public Sub DoVeiwListEcoDay(ByRef dgv As System.Windows.Forms.DataGridView)

        Dim sji As Integer = 0
        Dim Time As String

        For h As Integer = 0 To 47
            Dim row As New System.Windows.Forms.DataGridViewRow()
            row.CreateCells(dgv)

            If h Mod 2 = 0 Then
                Time = ((h \ 2)).ToString("00") & ":00"
            Else
                Time = ((h \ 2)).ToString("00") & ":30"
            End If
            row.HeaderCell.Value = Time

            sji = 0
            For i2 As Integer = 1 To 5
                ' ListData columns are counted from 1, while grid cells are counted from 0, hence
                ' the separate sji counter.
                row.Cells(sji).Value = ListData(h, i2)
                sji += 1
            Next
            '行追加
            dgv.Rows.Add(row)
        Next

    End Sub

    Private Sub DoMakeListDataEcoDay()
        Dim iSakujvar As Integer = 0
        ' The year's eco data is reloaded only when the selected year differs from the one last
        ' read into G_ReadY.
        If G_SelectY <> G_ReadY Then
            '読込されて無かったら読み込む
            Call DoECRead()
        End If

        Dim dbShiyoryo As Double '制御電力
        Dim iSeigyoTime As Integer
        Dim dbGenriyo As Double '使用電力
        Dim iKadouTime As Integer
        Dim iTeisiTime As Integer

        For t As Integer = 0 To 23 '時間まわす
            For h As Integer = 1 To 2  '時まわす
                dbGenriyo = 0
                dbShiyoryo = 0
                iKadouTime = 0
                iSeigyoTime = 0
                iTeisiTime = 0

                '選んだch 特定の時に
                dbGenriyo = G_EcoShiyouDenryokuNamaVal(G_SelectCh, Val(G_SelectM), Val(G_SelectD), t, h)
                dbShiyoryo = G_EcoSeigyoDenryokuNamaVal(G_SelectCh, Val(G_SelectM), Val(G_SelectD), t, h)

                ' The list takes channel G_SelectCh alone, not the channel set chosen by
                ' G_SelectLevel, and reads the NamaVal arrays, not the ones the charts add up.
                iKadouTime = G_EcoShiyouTimeSec(G_SelectCh, Val(G_SelectM), Val(G_SelectD), t, h)
                iSeigyoTime = G_EcoSeigyoTimeSec(G_SelectCh, Val(G_SelectM), Val(G_SelectD), t, h)
                iTeisiTime = G_EcoTeishiTimeSec(G_SelectCh, Val(G_SelectM), Val(G_SelectD), t, h)
                ' The row index is t × 2 + h − 1, so 09:30 lands in row 19, the same row the
                ' viewer labels 09:30.
                ListData(iSakujvar, 1) = dbGenriyo.ToString
                ListData(iSakujvar, 2) = dbShiyoryo.ToString
                ListData(iSakujvar, 3) = iKadouTime.ToString
                ListData(iSakujvar, 4) = iSeigyoTime.ToString
                ListData(iSakujvar, 5) = iTeisiTime.ToString
                iSakujvar += 1
            Next
        Next
    End Sub

    ''' <summary>
    ''' Shows 7 × 48 = 336 rows. Each header joins the day's yyyy/MM/dd date and the half-hour time,
    ''' and the rows come from ListData in the order DoMakeListDataEcoWeek wrote them.
    ''' </summary>
    Public Sub DoVeiwListEcoWeek(ByRef dgv As System.Windows.Forms.DataGridView)
        Dim sji As Integer = 0
        Dim iUpdateDate As Date
        Dim bbb As String
        Dim ddd As Date
        Dim iWeekHeadDate As Date
        Dim Time As String
        Dim br As Integer, h As Integer
        Dim row As System.Windows.Forms.DataGridViewRow
        Dim i2 As Integer

        iUpdateDate = Date.Parse(G_SelectY & "/" & G_SelectM & "/" & G_SelectD)
        '週の先頭
        iWeekHeadDate = DoGetWeekHeadDate(iUpdateDate)

        For br = 0 To 6
            ddd = iWeekHeadDate.AddDays(br)
            bbb = ddd.ToString("yyyy/MM/dd")
            For h = 0 To 47
                row = New System.Windows.Forms.DataGridViewRow()
                row.CreateCells(dgv)

                If h Mod 2 = 0 Then
                    Time = ((h \ 2)).ToString("00") & ":00"
                Else
                    Time = ((h \ 2)).ToString("00") & ":30"
                End If
                row.HeaderCell.Value = bbb & " " & Time


                sji = 0
                For i2 = 1 To 5
                    ' The row for day br and half-hour h is br × 48 + h, e.g. the third day at
                    ' 12:00 is row 2 × 48 + 24 = 120.
                    row.Cells(sji).Value = ListData(br * 48 + h, i2)
                    sji += 1
                Next
                '行追加
                dgv.Rows.Add(row)
            Next
        Next

    End Sub
    ''' <summary>
    ''' Fills 336 ListData rows, seven days of 48 half-hours, for channel G_SelectCh, starting at
    ''' the week's first day.
    ''' </summary>
    Private Sub DoMakeListDataEcoWeek()
        Dim iSakujvar As Integer = 0
        Dim iUpdateDate As Date
        Dim dtMonth As Integer
        Dim dbShiyoryo As Double '制御電力
        Dim iSeigyoTime As Integer
        Dim dbGenriyo As Double '使用電力
        Dim iKadouTime As Integer
        Dim iTeisiTime As Integer

        Dim ddd As Date
        Dim iWeekHeadDate As Date

        iUpdateDate = Date.Parse(G_SelectY & "/" & G_SelectM & "/" & G_SelectD)

        '日にちを取得
        dtMonth = Date.DaysInMonth(iUpdateDate.Year, iUpdateDate.Month)

        '週の先頭
        iWeekHeadDate = DoGetWeekHeadDate(iUpdateDate)

        If G_SelectY <> G_ReadY Then
            '読込されて無かったら読み込む
            Call DoECRead()
        End If
        '==============================================================================================
        '週範囲ループ
        '---------------------------------------------------------------------------------------------
        For br As Integer = 0 To 6

            ddd = iWeekHeadDate.AddDays(br)

            ' G_SelectY is set to each day's year for a while, so a week that crosses a year end
            ' loads the other year's eco data before reading that day.
            G_SelectY = ddd.Year.ToString("0000")
            If G_SelectY <> G_ReadY Then
                '読込されて無かったら読み込む
                Call DoECRead()
            End If
            '---------------------------------------------------------------------------------------------
            For bi As Integer = 0 To 23 '時間のループ
                For h As Integer = 1 To 2 '時のループ

                    dbGenriyo = 0
                    dbShiyoryo = 0
                    iKadouTime = 0
                    iSeigyoTime = 0
                    iTeisiTime = 0

                    ' Each day is indexed by its own month and day, so a week that crosses a month
                    ' end reads correctly.
                    dbGenriyo = G_EcoShiyouDenryokuNamaVal(G_SelectCh, ddd.Month, ddd.Day, bi, h)
                    dbShiyoryo = G_EcoSeigyoDenryokuNamaVal(G_SelectCh, ddd.Month, ddd.Day, bi, h)

                    iKadouTime = G_EcoShiyouTimeSec(G_SelectCh, ddd.Month, ddd.Day, bi, h)
                    iSeigyoTime = G_EcoSeigyoTimeSec(G_SelectCh, ddd.Month, ddd.Day, bi, h)
                    iTeisiTime = G_EcoTeishiTimeSec(G_SelectCh, ddd.Month, ddd.Day, bi, h)

                    ListData(iSakujvar, 1) = dbGenriyo.ToString
                    ListData(iSakujvar, 2) = dbShiyoryo.ToString
                    ListData(iSakujvar, 3) = iKadouTime.ToString
                    ListData(iSakujvar, 4) = iSeigyoTime.ToString
                    ListData(iSakujvar, 5) = iTeisiTime.ToString
                    iSakujvar += 1

                Next
            Next
        Next
        ' G_SelectY is set back to the selected date's year, and that year is reloaded if the last
        ' read was a different one. Other code that reads the selection or the eco arrays then
        ' sees the selected year again.
        G_SelectY = iUpdateDate.Year.ToString("0000")
        If G_SelectY <> G_ReadY Then
            '読込されて無かったら読み込む
            Call DoECRead()
        End If
    End Sub
    ''' <summary>
    ''' Shows one row per half-hour for every day of the selected month: up to 31 × 48 = 1488 rows,
    ''' within ListData's 1501.
    ''' </summary>
    Public Sub DoVeiwListEcoMonth(ByRef dgv As System.Windows.Forms.DataGridView)
        Dim sji As Integer = 0
        Dim iUpdateDate As Date
        Dim dtMonth As Integer
        Dim bbb As String
        Dim Time As String
        Dim iMonthDate As Date
        Dim h As Integer
        Dim row As System.Windows.Forms.DataGridViewRow
        Dim i2 As Integer

        iUpdateDate = Date.Parse(G_SelectY & "/" & G_SelectM & "/" & G_SelectD)

        '日にちを取得
        dtMonth = Date.DaysInMonth(iUpdateDate.Year, iUpdateDate.Month)

        For iDay As Integer = 1 To dtMonth
            ' The header date is rebuilt from the year, month and day number, so it shows the real
            ' date of each block of 48 rows.
            iMonthDate = Date.Parse(iUpdateDate.Year.ToString & "/" & iUpdateDate.Month.ToString & "/" & iDay.ToString)
            bbb = iMonthDate.ToString("yyyy/MM/dd")
            For h = 0 To 47
                row = New System.Windows.Forms.DataGridViewRow()
                row.CreateCells(dgv)

                If h Mod 2 = 0 Then
                    Time = ((h \ 2)).ToString("00") & ":00"
                Else
                    Time = ((h \ 2)).ToString("00") & ":30"
                End If
                row.HeaderCell.Value = bbb & " " & Time

                sji = 0
                For i2 = 1 To 5
                    ' Day iDay starts at row (iDay − 1) × 48, matching the order in which
                    ' DoMakeListDataEcoMonth writes its rows.
                    row.Cells(sji).Value = ListData((iDay - 1) * 48 + h, i2)
                    sji += 1
                Next
                '行追加
                dgv.Rows.Add(row)
            Next h
        Next iDay
    End Sub
    ''' <summary>
    ''' Fills ListData with every half-hour of every day of the selected month for channel
    ''' G_SelectCh, five values per row.
    ''' </summary>
    Private Sub DoMakeListDataEcoMonth()
        Dim iSakujvar As Integer = 0
        Dim iUpdateDate As Date
        Dim dtMonth As Integer
        Dim dbShiyoryo As Double '制御電力
        Dim iSeigyoTime As Integer
        Dim dbGenriyo As Double '使用電力
        Dim iKadouTime As Integer
        Dim iTeisiTime As Integer

        Dim ddd As Date

        Dim ss As String

        iUpdateDate = Date.Parse(G_SelectY & "/" & G_SelectM & "/" & G_SelectD)

        '日にちを取得
        dtMonth = Date.DaysInMonth(iUpdateDate.Year, iUpdateDate.Month)


        If G_SelectY <> G_ReadY Then
            '読込されて無かったら読み込む
            Call DoECRead()
        End If

        '==============================================================================================
        '月範囲ループ
        '---------------------------------------------------------------------------------------------
        For br As Integer = 1 To dtMonth
            '一ヶ月のできごと
            ss = iUpdateDate.Year.ToString & "/" & iUpdateDate.Month.ToString & "/" & br.ToString
            ' Only the parsed day number is used below; the month index comes from Val(G_SelectM).
            ddd = Date.Parse(ss)
            '---------------------------------------------------------------------------------------------
            For bi As Integer = 0 To 23 '時間のループ
                For h As Integer = 1 To 2 '時のループ
                    dbGenriyo = 0
                    dbShiyoryo = 0
                    iKadouTime = 0
                    iSeigyoTime = 0
                    iTeisiTime = 0

                    dbGenriyo = G_EcoShiyouDenryokuNamaVal(G_SelectCh, Val(G_SelectM), ddd.Day, bi, h)
                    dbShiyoryo = G_EcoSeigyoDenryokuNamaVal(G_SelectCh, Val(G_SelectM), ddd.Day, bi, h)

                    iKadouTime = G_EcoShiyouTimeSec(G_SelectCh, Val(G_SelectM), ddd.Day, bi, h)
                    iSeigyoTime = G_EcoSeigyoTimeSec(G_SelectCh, Val(G_SelectM), ddd.Day, bi, h)
                    iTeisiTime = G_EcoTeishiTimeSec(G_SelectCh, Val(G_SelectM), ddd.Day, bi, h)

                    ' Values are stored as text; the viewers put them into the grid cells exactly
                    ' as they are.
                    ListData(iSakujvar, 1) = dbGenriyo.ToString
                    ListData(iSakujvar, 2) = dbShiyoryo.ToString
                    ListData(iSakujvar, 3) = iKadouTime.ToString
                    ListData(iSakujvar, 4) = iSeigyoTime.ToString
                    ListData(iSakujvar, 5) = iTeisiTime.ToString

                    iSakujvar += 1
                Next
            Next
        Next
    End Sub
End Class
