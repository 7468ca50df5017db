' Shows a grid list for one measuring channel and one date, loaded on demand. On load, the
' language texts are applied first, then the channel combo box is built, and a one-shot timer
' starts the first load by clicking BtnDateSelect. BtnDateSelect_Click locks every input, stores
' the picked date and channel in G_SelectY, G_SelectM, G_SelectD and G_SelectCh, and has clGlaph
' fill DataGridView1. The previous and next buttons shift the picker by one day and then reuse the
' same click. Option Compare Text makes string comparisons here text-based rather than binary.
Option Compare Text

Public Class frmEcoList

    ''' <summary>
    ''' Held as a field rather than a constant because DoSwitchingLanguage may overwrite it before
    ''' it is shown.
    ''' </summary>
    Private C_MSG1 As String = "データ読込中です、暫くお待ちください．．．．"
    ''' <summary>
    ''' Becomes combo box item 0, so it must be translated before DoInitScreen adds it.
    ''' </summary>
    Private Loc_CombMsg As String = "チャンネル"

    ''' <summary>
    ''' Fills the combo box so that each item's index equals its channel number: index 0 is the
    ''' label, and index 5 reads "05:" followed by G_ChName(5).
    ''' </summary>
    Private Sub DoInitScreen()
        Dim Loc_DateTime As Date
        Dim litem As Integer

        Loc_DateTime = Now
        '-----------------------------------------------------------------------------
        'フォームの初期化
        '-----------------------------------------------------------------------------
        Me.Icon = G_MyIcon                                '/// ICON設定
        Me.BackColor = G_bBackColoer                '/// デフォルト背景色設定
        Me.Text = ModLang.DoGetListName()

        '計測ﾁｬﾝﾈﾙｺﾝﾎﾞボックス構築
        ComboBox1.Items.Add(Loc_CombMsg)
        For litem = 1 To 99
            ComboBox1.Items.Add(Format$(litem, "00") & ":" & G_ChName(litem))
        Next litem
        ' Preselects channel 1 so the automatic first load has a channel to show.
        ComboBox1.SelectedIndex = 1

    End Sub

    Private Sub frmEcoList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The previous and next buttons are shown only in display type 0, the only type in which
        ' they move the date.
        If G_MyDispListType = 0 Then
            btnFormer.Visible = True
            btnNext.Visible = True
        Else
            btnFormer.Visible = False
            btnNext.Visible = False
        End If

        ' Must run before DoInitScreen, which reads Loc_CombMsg.
        Call DoSwitchingLanguage()
        Call DoInitScreen()
        ' The first load waits one second on a timer, so it starts only after Load has returned.
        tmrOneTime.Interval = 1000
        tmrOneTime.Enabled = True
    End Sub

    '--------------------------------------------------------------------------------------
    '1度だけ，パーツをクリックする
    '--------------------------------------------------------------------------------------
    Private Sub tmrOneTime_Tick(sender As Object, e As EventArgs) Handles tmrOneTime.Tick
        ' Disabled first so that the tick runs only once.
        tmrOneTime.Enabled = False

        'メッセージ点滅タイマー起動
        tmrBlink.Interval = 700
        tmrBlink.Enabled = True

        '選択ボタンをクリック
        BtnDateSelect.PerformClick()

    End Sub

    '---------------------------------------------------------------------------------------
    '点滅処理
    '---------------------------------------------------------------------------------------
    Private Sub tmrBlink_Tick(sender As Object, e As EventArgs) Handles tmrBlink.Tick

        ' An empty message keeps the label hidden while the timer goes on ticking, which is the
        ' state after each load finishes.
        If txtBlinkMsg.Text = "" Then
            txtBlinkMsg.Visible = False
            Exit Sub
        End If

        If txtBlinkMsg.Visible Then
            txtBlinkMsg.Visible = False
        Else
            txtBlinkMsg.Visible = True
        End If

    End Sub

    Private Sub btnFormer_Click(sender As Object, e As EventArgs) Handles btnFormer.Click
        Dim StrArg As String
        Dim nYear As Integer
        Dim nMonth As Integer
        Dim nDay As Integer
        Dim date_Former As Date
        Dim daysInMonthDate_Former As Integer


        '年月日の取得
        StrArg = DateTimePicker1.Value.ToString("yyyy/MM/dd")
        ' Guards the fixed positions used by the Substring calls below.
        If StrArg.Length <> 10 Then Exit Sub

        '年
        nYear = Convert.ToInt32(Val(StrArg.Substring(0, 4)))
        '月
        nMonth = Convert.ToInt32(Val(StrArg.Substring(5, 2)))
        '日
        nDay = Convert.ToInt32(Val(StrArg.Substring(8, 2)))
        date_Former = New DateTime(nYear, nMonth, nDay)

        daysInMonthDate_Former = DateTime.DaysInMonth(date_Former.Year, date_Former.Month)

        '/// 日ごと
        Select Case G_MyDispListType
            ' Only type 0 steps back a day; any other type reloads the same date.
            Case 0
                nDay -= 1
                ' Day 0 borrows from the previous month: day 1 of March becomes the last day of
                ' February, 28 or 29 via DaysInMonth, and 1 January becomes 31 December of the
                ' year before.
                If nDay < 1 Then
                    nMonth -= 1
                    If nMonth < 1 Then
                        nMonth = 12
                        nYear -= 1
                    End If
                    daysInMonthDate_Former = DateTime.DaysInMonth(nYear, nMonth)
                    nDay = daysInMonthDate_Former
                End If
        End Select

        ' A disabled select button means a load is in progress, so the date is left unchanged.
        If BtnDateSelect.Enabled Then
            DateTimePicker1.Value = Convert.ToDateTime(nYear.ToString("0000") & "/" _
                                                     & nMonth.ToString("00") & "/" _
                                                     & nDay.ToString("00"))
            '選択ボタンをクリック
            BtnDateSelect.PerformClick()
        End If
    End Sub

    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        Dim StrArg As String
        Dim nYear As Integer
        Dim nMonth As Integer
        Dim nDay As Integer
        Dim date_Next As Date
        Dim daysInMonthDate_Next As Integer

        '年月日の取得
        StrArg = DateTimePicker1.Value.ToString("yyyy/MM/dd")
        If StrArg.Length <> 10 Then Exit Sub

        '年
        nYear = Convert.ToInt32(Val(StrArg.Substring(0, 4)))
        '月
        nMonth = Convert.ToInt32(Val(StrArg.Substring(5, 2)))
        '日
        nDay = Convert.ToInt32(Val(StrArg.Substring(8, 2)))
        date_Next = New DateTime(nYear, nMonth, nDay)

        ' The length of the current month decides the rollover: with 30 days, day 30 plus 1 gives
        ' 31 > 30, so the date moves to day 1 of the next month.
        daysInMonthDate_Next = DateTime.DaysInMonth(date_Next.Year, date_Next.Month)
        Select Case G_MyDispListType
            Case 0
                nDay += 1
                If nDay > daysInMonthDate_Next Then
                    '/// 月末日超えたら，
                    nDay = 1
                    '/// 月も超えたら
                    nMonth += 1
                    ' 31 December rolls over to 1 January of the next year.
                    If nMonth > 12 Then
                        nMonth = 1
                        nYear += 1
                    End If
                End If
        End Select

        If BtnDateSelect.Enabled Then
            DateTimePicker1.Value = Convert.ToDateTime(nYear.ToString("0000") & "/" _
                                                     & nMonth.ToString("00") & "/" _
                                                     & nDay.ToString("00"))
            '選択ボタンをクリック
            BtnDateSelect.PerformClick()
        End If
    End Sub

    Private Sub BtnDateSelect_Click(sender As Object, e As EventArgs) Handles BtnDateSelect.Click
        Dim SelectCh As Integer

        ' Refresh paints the message at once, because the load below runs on the UI thread.
        txtBlinkMsg.Text = C_MSG1
        txtBlinkMsg.Visible = True
        txtBlinkMsg.Refresh()
        ' Every input is locked until the load ends, so no second load can start; the previous and
        ' next buttons are touched only while they are visible.
        btnEnd.Enabled = False
        BtnDateSelect.Enabled = False
        If btnFormer.Visible Then
            btnFormer.Enabled = False
        End If

        If btnNext.Visible Then
            btnNext.Enabled = False
        End If

        ComboBox1.Enabled = False
        DateTimePicker1.Enabled = False

        '選択日付の取得
        G_SelectY = DateTimePicker1.Value.Year.ToString("0000")
        G_SelectM = DateTimePicker1.Value.Month.ToString("00")
        G_SelectD = DateTimePicker1.Value.Day.ToString("00")
        ' Index 0 is the label item and -1 means nothing is selected; neither is a channel, so
        ' the list is loaded only for an index that is a channel number.
        SelectCh = ComboBox1.SelectedIndex

        If SelectCh >= 1 Then
            G_SelectCh = SelectCh

            DoDataListView()
        End If

        ' Clearing the text also stops the blink timer from showing the message again.
        txtBlinkMsg.Text = ""
        txtBlinkMsg.Visible = False

        btnEnd.Enabled = True
        ComboBox1.Enabled = True
        DateTimePicker1.Enabled = True
        BtnDateSelect.Enabled = True
        If btnFormer.Visible Then
            btnFormer.Enabled = True
        End If

        If btnNext.Visible Then
            btnNext.Enabled = True
        End If
    End Sub

    Private Sub btnEnd_Click(sender As Object, e As EventArgs) Handles btnEnd.Click
        Me.Close()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Called only after BtnDateSelect_Click has stored the selected date and channel in the
    ''' globals.
    ''' </summary>
    Private Sub DoDataListView()
        clGlaph.DoVeiwListEco(DataGridView1)
    End Sub

    Private Sub DoSwitchingLanguage()
        ' Language 0 keeps the built-in Japanese texts; any other value takes the replacements
        ' from G_COMMON.
        If G_Language = 0 Then Exit Sub

        BtnDateSelect.Text = G_COMMON(9)
        btnEnd.Text = G_COMMON(0)
        C_MSG1 = G_COMMON(11)
        Loc_CombMsg = G_COMMON(15)
    End Sub

End Class
