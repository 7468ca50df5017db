''' <summary>
''' Lets the user set four time bands, each with a start and end hour and minute, and apply them to
''' any checked subset of channels. Load resets the local arrays and calls file reading and language
''' setup, then a one-shot timer fills the eight combo pairs and the channel list. Odd combo slots
''' hold band starts and even slots hold band ends, and the batch buttons copy one common hour and
''' minute into every start or every end. On OK, DoGetScreen checks the input and copies the combos
''' into per-channel arrays, DoGetFromLocal packs them into G_KISETUJIKANTAI for checked channels,
''' and G_IF_SimpleRegScreenRet reports 1 for OK or 0 for Exit.
''' </summary>
Public Class FrmKISETUBETUTimeSetSimple

    '季節別時間帯設定フォーム（簡易版）'2022/04/01

    Private Const C_COMBOEACH_CNT = 8                                       '１つのラインのコンボの数
    ''' <summary>
    ''' Filled by DoComboWARIATE; slot 0 stays Nothing, and slots 1 to 8 alternate between the start
    ''' and end of bands 1 to 4.
    ''' </summary>
    Private Loc_ComboHH() As ComboBox                                       '時のコンボ
    Private Loc_ComboMI() As ComboBox                                       '分のコンボ
    ''' <summary>
    ''' Indexed by channel (1 to 99) and combo slot (1 to 8), with row and column 0 unused, so
    ''' channel numbers must stay at or below 99.
    ''' </summary>
    Private Loc_StrEndHH(99, C_COMBOEACH_CNT) As Integer                    '設定時間（時）[ﾁｬﾝﾈﾙ/何番目]
    ''' <summary>
    ''' Holds actual minutes (0, 29, 30 or 59), not combo indexes.
    ''' </summary>
    Private Loc_StrEndMI(99, C_COMBOEACH_CNT) As Integer                    '設定時間（分）[ﾁｬﾝﾈﾙ/何番目]

    Private Const C_NUM_MI = 4                                              '分の選択肢の数
    ''' <summary>
    ''' Index 0 is unused; entries 1 to 4 are set in DoInit and must stay in the same order as the
    ''' cases in DoRetMinuteByIx.
    ''' </summary>
    Private Loc_MINUTE(C_NUM_MI) As String                                  '分の選択肢
    Private Loc_CHNoCheck(99) As Integer                                    '設定対象CHとしてチェックされたか(1:チェック 0:チェックされてない)
    ''' <summary>
    ''' Becomes True only after DoInitScreen has filled the combos.
    ''' </summary>
    Private Loc_EnableComboChange As Boolean = False

    Private Const C_STATIMEBATCHFlag = 0                                    '開始時間一括操作フラグ
    Private Const C_ENDTIMEBATCHFlag = 1                                    '終了時間一括操作フラグ

    Private pf16 As New Font("MS GOTHIC", 16)


    'ローカルの設定値を共通テーブルへ反映'再発行処理(2022/04/01)
    Private Sub DoGetFromLocal()

        Dim i As Integer
        Dim w_kido As Integer
        Dim w_joutai As Integer
        Dim w_STR As String

        'CH数分ループ
        For i = 1 To G_NumKOKI

            ' Only checked channels are stored below; unchecked ones keep their time bands.
            w_STR = ""
            ' The four outer passes append the same eight HHMM pairs, so each channel gets four
            ' identical 32-character blocks, 128 characters in all; e.g. band 1 from 08:00 to
            ' 17:59 makes the string begin "08001759".
            For w_kido = 1 To 4

                For w_joutai = 1 To C_COMBOEACH_CNT

                    w_STR = w_STR & Loc_StrEndHH(i, w_joutai).ToString("00")
                    w_STR = w_STR & Loc_StrEndMI(i, w_joutai).ToString("00")


                Next

            Next

            If Loc_CHNoCheck(i) > 0 Then G_KISETUJIKANTAI(i) = w_STR

        Next


    End Sub


    '初期処理(LOCAL)'再発行処理(2022/04/01)
    Private Sub DoInit()


        Dim i As Integer
        Dim w_joutai As Integer

        Loc_MINUTE(1) = "00"
        Loc_MINUTE(2) = "29"
        Loc_MINUTE(3) = "30"
        Loc_MINUTE(4) = "59"

        'ここはローカルへ
        For i = 1 To 99

            For w_joutai = 1 To C_COMBOEACH_CNT

                ' Every channel is cleared here, but DoGetScreen later overwrites only checked
                ' rows, and DoGetFromLocal writes out only checked rows.
                Loc_StrEndHH(i, w_joutai) = 0
                Loc_StrEndMI(i, w_joutai) = 0

            Next

        Next

    End Sub


    '分数を受け取りインデックスを返す'2022/04/01
    Private Function DoRetIxByMinute(ByVal intMinute As Integer) As Integer

        Dim i As Integer

        '設定された分数でコンボの選択No決定
        For i = 1 To C_NUM_MI

            ' Val then CInt turns "29" into 29; e.g. 30 returns 3, while 15 matches nothing and
            ' falls back to index 1.
            If intMinute = CInt(Val(Loc_MINUTE(i))) Then
                Return i
            End If

        Next

        '該当なし、先頭(00分)とする

        Return 1

    End Function


    'インデックスを受け取り分数を返す'2022/04/01
    Private Function DoRetMinuteByIx(ByVal intIx As Integer) As Integer

        Dim w_Ret As Integer = 0

        'ローカル分数設定
        Select Case intIx

            ' Reverse of the minute list: any index outside 1 to 3, including 0 or 5, yields 59.
            Case 1
                w_Ret = 0

            Case 2
                w_Ret = 29

            Case 3
                w_Ret = 30

            Case Else
                w_Ret = 59

        End Select

        Return w_Ret

    End Function


    '初期処理(画面)'再発行処理(2022/04/01)
    Private Sub DoInitScreen()

        Dim j As Integer
        Dim k As Integer
        Dim l As Integer


        ToolStripStatusLblMsg.Text = ""

        '時間、分のコンボを変えることで開始/終了時の両方が連動するコンボを制御'2022/04/01

        Call DoControlWARIATE()

        '時間と分のコンボボックスに数値を入れる
        'コンボボックス又はフィールド配列にすると管理し易い


        '時(設定項目１～８)

        '初期化

        For j = 1 To C_COMBOEACH_CNT

            ' Clearing first keeps a repeat call from doubling the items; hour item k sits at
            ' index k, so SelectedIndex equals the hour.
            Loc_ComboHH(j).Items.Clear()

            For k = 0 To 23

                Loc_ComboHH(j).Items.Add(k.ToString("00")) '時間
            Next

            If (j Mod 2) <> 0 Then
                '開始時間は00を初期値とする
                'Mod:割ったあまりを返す
                '奇数の場合、開始時間となる
                Loc_ComboHH(j).SelectedIndex = 0
            Else
                '終了時間は23を初期値とする
                '偶数の場合、終了時間となる
                Loc_ComboHH(j).SelectedIndex = 23

            End If

        Next

        '分(設定項目１～８)

        '初期化
        For j = 1 To C_COMBOEACH_CNT

            Loc_ComboMI(j).Items.Clear()

            For l = 1 To C_NUM_MI
                Loc_ComboMI(j).Items.Add(Loc_MINUTE(l))
            Next

            If (j Mod 2) <> 0 Then

                '開始時間は 00を初期値とする
                'Mod:割ったあまりを返す
                '奇数の場合、開始時間となる
                Loc_ComboMI(j).SelectedIndex = 0
            Else
                '終了時間は59を初期値とする
                '偶数の場合、終了時間となる
                Loc_ComboMI(j).SelectedIndex = 3
            End If


        Next

        '---

        Dim i As Integer
        For i = 1 To G_NumKOKI
            ' Item i-1 stands for channel i; DoGetScreen and the All On/Off buttons rely on this
            ' offset. Every channel starts checked.
            CheckedListBox1.Items.Add(i.ToString("00") & "." & G_ChName(i))
            CheckedListBox1.SetItemChecked(i - 1, True)
        Next

        '計測時間'2024/11/01

        '時(簡易設定用)
        cmbCommonHOUR.Items.Clear()
        For i = 0 To 23
            cmbCommonHOUR.Items.Add(i.ToString("00")) '時間
        Next

        cmbCommonHOUR.SelectedIndex = 0

        '分(一括用)
        cmbCommonMIN.Items.Clear()
        For i = 1 To C_NUM_MI
            cmbCommonMIN.Items.Add(Loc_MINUTE(i))
        Next

        ' The common minute combo uses the same item order as the band minute combos, so the batch
        ' operation can copy its index directly.
        cmbCommonMIN.SelectedIndex = 0


    End Sub

    '画面の値取得
    Private Function DoGetScreen() As Integer

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim w_cnt As Integer
        Dim w_Ix As Integer
        Dim w_Checked As Boolean

        '開始／終了時分の入力チェック
        For j = 1 To C_COMBOEACH_CNT

            ' Returns -1 at the first combo without a selection, after moving focus to it.
            If Loc_ComboHH(j).SelectedIndex < 0 Then
                Loc_ComboHH(j).Focus()
                Return -1
            End If

            If Loc_ComboMI(j).SelectedIndex < 0 Then
                Loc_ComboMI(j).Focus()
                Return -1
            End If

        Next

        '設定対象CHのチェック
        w_cnt = 0
        For i = 1 To G_NumKOKI

            w_Checked = CheckedListBox1.GetItemChecked(i - 1)
            If w_Checked Then
                Loc_CHNoCheck(i) = 1
                w_cnt = w_cnt + 1
            Else
                Loc_CHNoCheck(i) = 0
            End If

        Next

        ' Returns -2 when no channel is checked; Loc_CHNoCheck has already been rewritten for
        ' every channel by this point.
        If w_cnt < 1 Then
            btnCheckALOn.Focus()
            Return -2
        End If

        'チェックされたCHへ画面の値を反映
        For i = 1 To G_NumKOKI

            If Loc_CHNoCheck(i) > 0 Then

                For j = 1 To C_COMBOEACH_CNT
                    ' The stored hour is the combo index, which equals the hour because the items
                    ' run from 00 to 23.
                    Loc_StrEndHH(i, j) = Loc_ComboHH(j).SelectedIndex
                Next

                For k = 1 To C_COMBOEACH_CNT
                    ' Converts the 0-based combo index to the 1-based index that DoRetMinuteByIx
                    ' expects; e.g. SelectedIndex 2 gives 3 and then 30 minutes.
                    w_Ix = Loc_ComboMI(k).SelectedIndex + 1
                    Loc_StrEndMI(i, k) = DoRetMinuteByIx(w_Ix)
                Next

            End If

        Next

        Return 0

    End Function

    '---8区分のコンボを制御するオブジェクト制御'2022/04/01
    Private Sub DoControlWARIATE()

        '初期化
        ReDim Loc_ComboHH(C_COMBOEACH_CNT)
        ' Size 9 lets the 1-based slots 1 to 8 fit. This must run before DoGetScreen or the batch
        ' operation touches the combo arrays.
        ReDim Loc_ComboMI(C_COMBOEACH_CNT)

        Call DoComboWARIATE()


    End Sub

    '---8区分のコンボオブジェクト'2022/04/01
    Private Sub DoComboWARIATE()

        Dim j As Integer

        j = 0

        '共通区分１開始
        j = j + 1
        ' The start of band n lands in slot 2n-1 and its end in slot 2n; DoInitScreen's odd/even
        ' defaults and the batch slot formula depend on this layout.
        Loc_ComboHH(j) = cmb11STHH
        Loc_ComboMI(j) = cmb11STMM

        '共通区分１終了
        j = j + 1
        Loc_ComboHH(j) = cmb11ENHH
        Loc_ComboMI(j) = cmb11ENMM

        '共通区分２開始
        j = j + 1
        Loc_ComboHH(j) = cmb12STHH
        Loc_ComboMI(j) = cmb12STMM
        '共通区分２終了
        j = j + 1
        Loc_ComboHH(j) = cmb12ENHH
        Loc_ComboMI(j) = cmb12ENMM
        '共通区分３開始
        j = j + 1
        Loc_ComboHH(j) = cmb13STHH
        Loc_ComboMI(j) = cmb13STMM
        '共通区分３終了
        j = j + 1
        Loc_ComboHH(j) = cmb13ENHH
        Loc_ComboMI(j) = cmb13ENMM
        '共通区分４開始
        j = j + 1
        Loc_ComboHH(j) = cmb14STHH
        Loc_ComboMI(j) = cmb14STMM
        '共通区分４終了
        j = j + 1
        Loc_ComboHH(j) = cmb14ENHH
        Loc_ComboMI(j) = cmb14ENMM

    End Sub

    '閉じた後
    Private Sub FrmKISETUBETUTimeSetSimple_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        ' Cleared on every close, whether through OK, Exit or the window's close box.
        G_IF_SimpleRegScreen = 0

    End Sub

    '初期処理
    Private Sub FrmKISETUBETUTimeSetSimple_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Loc_EnableComboChange = False

        'アイコン設定
        Me.Icon = G_MyIcon


        '座標決定
        Call DoCenterForm(Me)

        '初期処理(LOCAL)'再発行処理(2022/04/01)
        Call DoInit()

        'ファイル読込み'再発行処理(2022/04/30)
        Call DoReadKISETUBETUJIKANTAI()

        '多言語対応'2021/07/11
        Call DoSwitchingLanguage()


        'タイマーセット
        tmrBlink.Interval = 700
        tmrBlink.Enabled = False

        tmrOneTime.Interval = 300
        ' Screen setup is deferred to tmrOneTime, which fires once about 300 ms after load.
        tmrOneTime.Enabled = True


    End Sub


    '登録(再発行)
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        Dim w_Ret As Integer

        '値取得
        w_Ret = DoGetScreen()

        ' Any nonzero result shows a message and keeps the form open with nothing stored.
        ' DoGetFromLocal must follow a zero result because it reads the arrays that DoGetScreen
        ' has just filled.
        Select Case w_Ret

            '正常
            Case 0

            '開始／終了時分に入力がない
            Case -1
                MsgBox("開始／終了時分を正しく指定してください。", vbExclamation, Me.Text)
                Exit Sub

            '設定するCHを指定してください(2022/03/16)
            Case -2
                MsgBox("設定するCHを指定してください。", vbExclamation, Me.Text)
                Exit Sub

            '未入力項目がある
            Case Else
                MsgBox("未入力項目があります。", vbExclamation, Me.Text)
                Exit Sub

        End Select

        'データ取得
        Call DoGetFromLocal()

        '戻り値返却
        G_IF_SimpleRegScreenRet = 1

        '画面を閉じる
        Close()


    End Sub


    '戻る'2024/05/16
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click

        '戻り値返却
        G_IF_SimpleRegScreenRet = 0

        '画面を閉じる
        Close()

    End Sub


    'チェックボタン消す'2024/05/16
    Private Sub btnCheckALOff_Click(sender As Object, e As EventArgs) Handles btnCheckALOff.Click

        Dim i As Integer

        For i = 1 To G_NumKOKI
            ' Index i-1 maps to channel i, as built in DoInitScreen.
            CheckedListBox1.SetItemChecked(i - 1, False)
        Next

    End Sub

    'チェックボタン付ける'2024/05/16
    Private Sub btnCheckALOn_Click(sender As Object, e As EventArgs) Handles btnCheckALOn.Click

        Dim i As Integer

        For i = 1 To G_NumKOKI
            CheckedListBox1.SetItemChecked(i - 1, True)
        Next

    End Sub

    '計測開始一括'2024/11/01
    Private Sub btnALLStartTime_Click(sender As Object, e As EventArgs) Handles btnALLStartTime.Click

        Dim w_IxHH As Integer
        Dim w_IxMI As Integer

        '時分(一括用)
        w_IxHH = cmbCommonHOUR.SelectedIndex
        ' Passes indexes, not values: the hour index equals the hour, and the minute index follows
        ' the Loc_MINUTE order.
        w_IxMI = cmbCommonMIN.SelectedIndex

        '開始時刻一括操作
        Call DoStartEndTimeBatchOperation_Common(w_IxHH, w_IxMI, C_STATIMEBATCHFlag)

    End Sub

    '計測終了一括'2024/11/01
    Private Sub btnALLEndTime_Click(sender As Object, e As EventArgs) Handles btnALLEndTime.Click

        Dim w_IxHH As Integer
        Dim w_IxMI As Integer

        '時分(一括用)
        w_IxHH = cmbCommonHOUR.SelectedIndex
        w_IxMI = cmbCommonMIN.SelectedIndex

        '終了時刻一括操作
        Call DoStartEndTimeBatchOperation_Common(w_IxHH, w_IxMI, C_ENDTIMEBATCHFlag)

    End Sub

    '開始時間/終了時間一括操作'2024/11/01
    Private Sub DoStartEndTimeBatchOperation_Common(ByVal intIxHOUR As Integer, ByVal intIxMIN As Integer, ByVal intSTARTEBDFlag As Integer)

        Dim j As Integer
        Dim w_cnt As Integer
        Dim w_Ix, w_Start, w_End As Integer


        w_Start = 1
        w_End = 4

        If intSTARTEBDFlag = C_STATIMEBATCHFlag Then

            w_Ix = 1

        Else

            w_Ix = 2

        End If

        For w_cnt = w_Start To w_End

            ' Maps band w_cnt to its slot; e.g. the end flag gives w_Ix 2, so band 3 writes slot
            ' 6, while the start flag writes slots 1, 3, 5 and 7.
            j = ((w_cnt - 1) * 2) + w_Ix

            ' Relies on DoInitScreen having filled Loc_ComboHH through the one-shot timer.
            Loc_ComboHH(j).SelectedIndex = intIxHOUR

        Next

        For w_cnt = w_Start To w_End

            j = ((w_cnt - 1) * 2) + w_Ix

            Loc_ComboMI(j).SelectedIndex = intIxMIN

        Next

    End Sub

    '初回表示処理
    Private Sub tmrOneTime_Tick(sender As Object, e As EventArgs) Handles tmrOneTime.Tick

        ' Disabled first so the tick runs only once; otherwise DoInitScreen would repeat every 300
        ' ms.
        tmrOneTime.Enabled = False

        '初期処理(画面)
        Call DoInitScreen()


        Loc_EnableComboChange = True

    End Sub


    '処理中メッセージの点滅用'2024/05/16
    Private Sub tmrBlink_Tick(sender As Object, e As EventArgs) Handles tmrBlink.Tick

        ' Toggles visibility on each 700 ms tick, so the message blinks while the timer is
        ' enabled.
        If txtBlinkMsg.Visible = True Then
            txtBlinkMsg.Visible = False
        Else
            txtBlinkMsg.Visible = True
        End If

    End Sub

    '多言語対応'2021/07/11'2022/08/16
    Private Sub DoSwitchingLanguage()

        Dim w_INS As Integer
        ' A value of 0 keeps the Japanese texts; any other value switches the captions to English
        ' and the listed labels to 16 pt MS GOTHIC.
        w_INS = G_Language

        '言語判定
        If w_INS = 0 Then

            '日本語
            Exit Sub

        End If

        lbl01.Font = pf16
        lbl02.Font = pf16
        lbl03.Font = pf16
        lbl04.Font = pf16

        lblTtl01.Font = pf16
        lblTtl02.Font = pf16
        lblTtl03.Font = pf16

        Me.Text = "Seasonal Time Zone Setting(Simplified Version)"

        lblTtl01.Text = "By Season,Time Zone"
        lblTtl02.Text = "1st time"
        lblTtl03.Text = "2nd time"

        lbl01.Text = "AllSeason TimeZone 1"
        lbl02.Text = "AllSeason TimeZone 2"
        lbl03.Text = "AllSeason TimeZone 3"
        lbl04.Text = "AllSeason TimeZone 4"

        lblTitle.Text = "(All CH Common)"

        btnCheckALOff.Text = "All Off"
        btnCheckALOn.Text = "All On"

        btnCancel.Text = "Exit"
        btnOK.Text = "Submit"

    End Sub


End Class
