''' <summary>
''' Dialog that picks eight control-rate values, a first and a second value for each of four time
''' zones, and applies them to the channels ticked in a checked list. Load fills the channel list
''' with every channel ticked. A one-shot timer then fills the eight combos and the common combo
''' from the G_CNTbl_DSP table about a second later. On OK, DoGetScreen checks the screen and
''' records the ticked channels and their converted values, and DoFromLocal2Global then writes a
''' digit string into G_KISETUBETUCTL for each ticked channel. G_IF_SimpleRegScreenRet ends as 1
''' after a successful OK and 0 otherwise, and closing the form clears G_IF_SimpleRegScreen.
''' </summary>
Public Class FrmKISETUBETUControlSimple

    '-------------------------------
    'コンボボックスコントロール
    '-------------------------------
    Const C_COMBOCTL_CNT As Integer = 8

    ''' <summary>
    ''' Filled by DoComboWARIATE at indexes 1 to 8, with slot 0 left empty; odd slots hold the first
    ''' value and even slots the second value of time zones 1 to 4 in turn.
    ''' </summary>
    Dim Loc_ComboCTL() As ComboBox

    ''' <summary>
    ''' Converted value per channel and combo, both indexed from 1; sized for at most 99 channels,
    ''' so G_NumKOKI above 99 would index past the bounds.
    ''' </summary>
    Dim Loc_EachChCTl(99, C_COMBOCTL_CNT) As Integer
    ''' <summary>
    ''' Set to 1 for a ticked channel and 0 for an unticked one by DoGetScreen, and read again by
    ''' DoFromLocal2Global.
    ''' </summary>
    Dim Loc_CHNoCheck(99) As Integer
    ''' <summary>
    ''' False at load, True once the one-shot timer has filled the combos.
    ''' </summary>
    Dim Loc_EnableComboChange As Boolean = False
    ''' <summary>
    ''' 16-point font given to the labels only when DoSwitchingLanguage switches to English.
    ''' </summary>
    Dim pf16 As System.Drawing.Font = New System.Drawing.Font("MS GOTHIC", 16)

    '----------------------------------
    Private Sub DoFromLocal2Global()    'ローカル変数をグローバル変数にコピー
        '----------------------------------
        Dim CH_Cnt As Integer
        Dim KISETUBETU_CNT As Integer
        Dim strCTL As String

        For CH_Cnt = 1 To G_NumKOKI
            strCTL = ""
            ' The same eight values are appended once for each of the four passes, so each string
            ' holds 32 fields; if all eight combos convert to 5, the result is "05" repeated 32
            ' times, 64 characters in all.
            For KISETUBETU_CNT = 1 To 4
                For loop_Combo = 1 To C_COMBOCTL_CNT
                    ' Format "00" pads to at least two digits, so 7 becomes "07".
                    strCTL = strCTL & Loc_EachChCTl(CH_Cnt, loop_Combo).ToString("00")
                Next
            Next
            ' Only checked channels are rewritten; unchecked ones keep their stored settings.
            If Loc_CHNoCheck(CH_Cnt) > 0 Then G_KISETUBETUCTL(CH_Cnt) = strCTL
        Next
    End Sub

    '---------------------------------------------------------------
    '項目初期化
    '---------------------------------------------------------------
    Private Sub DoInitScreen()
        Dim CH_Cnt As Integer

        ToolStripStatusLblMsg.Text = ""

        DoControlWARIATE()

        For CH_Cnt = 1 To G_NumKOKI
            CheckedListBox1.Items.Add(CH_Cnt.ToString("00") & "." & G_ChName(CH_Cnt))
            ' The item index is the channel number minus one, and DoGetScreen and the All On/All
            ' Off buttons rely on this when they read or set the ticks.
            CheckedListBox1.SetItemChecked(CH_Cnt - 1, True)
        Next

    End Sub

    '----------------------------------------------------------------
    '項目初期化２
    '----------------------------------------------------------------
    Private Sub DoInitScreen2()
        Dim combo_cnt As Integer

        ' Only OK and Cancel are disabled during the fill; the combos stay enabled.
        DoControlEnableDisable(False)
        ' Shown before the fill starts so the user sees the wait message while the combos are
        ' loaded.
        DoDispONWaitMessage()

        For loop_Combo = 1 To C_COMBOCTL_CNT
            Loc_ComboCTL(loop_Combo).Items.Clear()
            For combo_cnt = 1 To G_CNTbl_ItemCnt
                Loc_ComboCTL(loop_Combo).Items.Add(G_CNTbl_DSP(combo_cnt))
            Next
            ' Each combo starts on its third item, so the table must hold at least three entries
            ' or this assignment throws.
            Loc_ComboCTL(loop_Combo).SelectedIndex = 2
        Next

        cmbCommonCTL.Items.Clear()
        For combo_cnt = 1 To G_CNTbl_ItemCnt
            cmbCommonCTL.Items.Add(G_CNTbl_DSP(combo_cnt))
        Next
        ' The common combo starts on the first item, unlike the eight per-zone combos.
        cmbCommonCTL.SelectedIndex = 0


        DoDispOFWaitMessage()
        DoControlEnableDisable(True)

    End Sub

    '-----------------------------------------------------
    Private Function DoGetScreen() As Integer
        '-----------------------------------------------------
        Dim Loc_ComboCnt As Integer = 0
        Dim Loc_CbIndex As Integer
        Dim Loc_CHNO As Integer
        Dim CH_Check As Boolean

        '1) 全項目の最低入力チェック
        For loop_Combo = 1 To C_COMBOCTL_CNT
            ' Returns -1 before any channel flag is touched, so Loc_CHNoCheck keeps its earlier
            ' values; this is also the result when OK is pressed before the one-shot timer has
            ' filled the combos.
            If Loc_ComboCTL(loop_Combo).SelectedIndex < 0 Then
                Loc_ComboCTL(loop_Combo).Focus()
                Return -1
            End If
        Next

        '2) CHが１つも選ばれてなかったらエラー
        Loc_ComboCnt = 0
        For Loc_CHNO = 1 To G_NumKOKI
            CH_Check = CheckedListBox1.GetItemChecked(Loc_CHNO - 1)
            If CH_Check Then
                Loc_CHNoCheck(Loc_CHNO) = 1
                Loc_ComboCnt += 1
            Else
                Loc_CHNoCheck(Loc_CHNO) = 0
            End If
        Next
        ' The flags for all channels are already written even when this returns -2, because step 2
        ' runs to completion first.
        If Loc_ComboCnt < 1 Then
            btnCheckALOn.Focus()
            Return -2
        End If

        '3)CHごとの制御電力サーチ
        For Loc_CHNO = 1 To G_NumKOKI
            If Loc_CHNoCheck(Loc_CHNO) > 0 Then
                For loop_ComboCTL = 1 To C_COMBOCTL_CNT
                    ' Adding 1 turns the 0-based combo position back into the 1-based table index
                    ' the item came from in DoInitScreen2; the default third item gives 3.
                    Loc_CbIndex = Loc_ComboCTL(loop_ComboCTL).SelectedIndex + 1
                    ' Unticked channels are skipped and keep whatever values they held before.
                    Loc_EachChCTl(Loc_CHNO, loop_ComboCTL) = DoConvIndex2CNNo(Loc_CbIndex)
                Next
            End If
        Next

        DoGetScreen = 0

    End Function


    '---------------------------------------------------------
    Private Sub DoControlWARIATE()
        '---------------------------------------------------------

        ReDim Loc_ComboCTL(C_COMBOCTL_CNT)

        ' Must follow the ReDim, because DoComboWARIATE writes into slots 1 to 8 of the new array.
        DoComboWARIATE()

    End Sub
    '---------------------------------------------------------
    Private Sub DoComboWARIATE()
        '---------------------------------------------------------
        Dim Loc_CNT As Integer = 0

        Loc_CNT = Loc_CNT + 1
        ' Assignment order fixes each combo's slot, and DoFromLocal2Global writes the values in
        ' this slot order.
        Loc_ComboCTL(Loc_CNT) = cmb11FIRST
        Loc_CNT = Loc_CNT + 1
        Loc_ComboCTL(Loc_CNT) = cmb11SECND

        Loc_CNT = Loc_CNT + 1
        Loc_ComboCTL(Loc_CNT) = cmb12FIRST
        Loc_CNT = Loc_CNT + 1
        Loc_ComboCTL(Loc_CNT) = cmb12SECND

        Loc_CNT = Loc_CNT + 1
        Loc_ComboCTL(Loc_CNT) = cmb13FIRST
        Loc_CNT = Loc_CNT + 1
        Loc_ComboCTL(Loc_CNT) = cmb13SECND

        Loc_CNT = Loc_CNT + 1
        Loc_ComboCTL(Loc_CNT) = cmb14FIRST
        Loc_CNT = Loc_CNT + 1
        Loc_ComboCTL(Loc_CNT) = cmb14SECND
    End Sub
    '-------------------------------------------------------------
    Private Sub FrmKISETUBETUControlSimple_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        '-------------------------------------------------------------
        G_IF_SimpleRegScreen = 0
    End Sub

    '-------------------------------------------------------------
    Private Sub FrmKISETUBETUControlSimple_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '-------------------------------------------------------------
        Me.Icon = G_MyIcon
        DoCenterForm(Me)

        ' Reset here so that closing the form any way other than a successful OK reports 0.
        G_IF_SimpleRegScreenRet = 0
        Loc_EnableComboChange = False

        DoSwitchingLanguage()

        '----------------------------------
        '画面表示。
        '---------------------------------
        Call DoInitScreen()

        tmrBlink.Interval = 700
        tmrBlink.Enabled = False

        tmrOneTime.Interval = 1000
        ' The combo fill is deferred to tmrOneTime, so the form first shows with empty combos for
        ' about a second.
        tmrOneTime.Enabled = True


    End Sub
    '-------------------------------------------------------------
    '登録をクリック
    '-------------------------------------------------------------
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' DoGetScreen returns only 0, -1 or -2; each error shows a message and keeps the form open
        ' with the focus set by DoGetScreen.
        Select Case DoGetScreen()
            Case 0  '正常
                '続行
            Case -1
                MsgBox("制御率を正しく指定してください。", MsgBoxStyle.Exclamation, Me.Text)
                Exit Sub
            Case -2
                MsgBox("設定するCHを指定してください。", MsgBoxStyle.Exclamation, Me.Text)
                Exit Sub
            Case Else
                MsgBox("未入力項目があります。", MsgBoxStyle.Exclamation, Me.Text)
                Exit Sub
        End Select

        ' Set only after valid input, so a rejected input leaves it at 0. Cancel resets it to 0.
        G_IF_SimpleRegScreenRet = 1

        'ローカル変数のコピー
        DoFromLocal2Global()

        '画面を消去します。
        Me.Close()

    End Sub
    '-------------------------------------------------------------
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        '-------------------------------------------------------------
        G_IF_SimpleRegScreenRet = 0

        Me.Close()

    End Sub

    Private Sub btnCheckALOff_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCheckALOff.Click

        For chcnt = 1 To G_NumKOKI
            ' The item index is the channel number minus one, matching the order used in
            ' DoInitScreen.
            CheckedListBox1.SetItemChecked(chcnt - 1, False)
        Next

    End Sub

    Private Sub btnCheckALOn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCheckALOn.Click


        For chcnt = 1 To G_NumKOKI
            CheckedListBox1.SetItemChecked(chcnt - 1, True)
        Next

    End Sub

    Private Sub btnAllSet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAllSet.Click
        Dim nSelectCommonCTL As Integer

        ' This is -1 when nothing is chosen in the common combo; assigning -1 clears all eight
        ' combos, and DoGetScreen then rejects the screen with -1.
        nSelectCommonCTL = cmbCommonCTL.SelectedIndex

        For loop_Combo = 1 To C_COMBOCTL_CNT
            Loc_ComboCTL(loop_Combo).SelectedIndex = nSelectCommonCTL
        Next
    End Sub

    Private Sub tmrOneTime_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrOneTime.Tick
        ' The timer is turned off first so that the fill runs only once.
        tmrOneTime.Enabled = False
        DoInitScreen2()
        Loc_EnableComboChange = True

    End Sub

    Private Sub tmrBlink_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrBlink.Tick
        ' While the timer is enabled, this shows or hides the message on every tick.
        If txtBlinkMsg.Visible = True Then
            txtBlinkMsg.Visible = False
        Else
            txtBlinkMsg.Visible = True
        End If
    End Sub

    '------------------------------------------------------
    Private Sub DoDispONWaitMessage()
        '------------------------------------------------------

        txtBlinkMsg.Visible = True
        tmrBlink.Enabled = True

        ' Refresh paints the message at once; because DoInitScreen2 fills the combos inside the
        ' same handler, the message would otherwise not be painted until the fill ended.
        txtBlinkMsg.Refresh()

    End Sub
    '-------------------------
    Private Sub DoDispOFWaitMessage()
        '-------------------------

        tmrBlink.Enabled = False
        txtBlinkMsg.Visible = False

    End Sub

    '------------------------------------------------------
    Private Sub DoControlOnOff(ByVal bOnOff As Boolean)
        '------------------------------------------------------

        '季節別制御対応
        For loop_Combo = 1 To C_COMBOCTL_CNT
            ' Unlike DoControlEnableDisable, this also enables or disables the eight combos as
            ' well as the two buttons.
            Loc_ComboCTL(loop_Combo).Enabled = bOnOff
        Next

        btnOK.Enabled = bOnOff
        btnCancel.Enabled = bOnOff

    End Sub
    Private Sub DoControlEnableDisable(ByVal bOnOff As Boolean)

        btnOK.Enabled = bOnOff
        btnCancel.Enabled = bOnOff

    End Sub

    Private Sub DoSwitchingLanguage()

        ' Language 0 keeps the designer texts; any other value switches to the English captions
        ' and the 16-point font.
        If G_Language = 0 Then Exit Sub

        lblTtl04.Font = pf16
        lblttl05.Font = pf16

        lbl01.Font = pf16
        lbl02.Font = pf16
        lbl03.Font = pf16
        lbl04.Font = pf16
        lblTtl01.Font = pf16
        lblTTl6.Font = pf16

        Me.Text = "Seasonal Control Setting/Normal Setting(Simplified Version)"

        lblTtl01.Text = "By season, time zone"
        lblTtl04.Text = "1st time"
        lblttl05.Text = "2nd time"
        lblTTl6.Text = "ControlRate(%)"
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
