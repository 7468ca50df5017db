' Edits the settings string G_KOKISet for one child-device channel at a time. The string is split
' into eleven integer slots in Loc_Value, shown in eleven text boxes and one toggle button, and
' rebuilt from the slots in the same fixed layout. Getting a channel's values, or writing one
' item, queues a command and starts tmrWaitTimeOut. That timer polls until the send queue is empty
' and the protocol OK flag changes or times out, then reloads or stores the slots and calls
' DoSaveKOKISet. The controls stay disabled and G_SendRoutineEnableFlag stays 0 for the whole
' exchange.
Option Explicit On

Public Class FrmKOKISet
    '************************************************
    '子機設定
    '************************************************

    '----------------------------------
    'コントロール
    Private Const C_NUMCTL As Integer = 11          '最大数
    Private Const C_SPECIALNO = 11

    '****  プレードの色  ****
    '<<通常時>>
    '　黒バック、白文字
    '<<モード：ON時>> (G_GAMENMODE}
    '　青バック、白文字

    Private Loc_btnCMD() As System.Windows.Forms.Button
    ''' <summary>
    ''' After DoControlWARIATE these arrays are indexed 1 to C_NUMCTL and element 0 is left empty;
    ''' slot n of Loc_btnCMD, Loc_txtVAL and Loc_Value always refers to the same setting.
    ''' </summary>
    Private Loc_txtVAL() As System.Windows.Forms.TextBox
    '--- コントロールと 色
    Private Loc_BUTTON_BACKCOLOR_OF As System.Drawing.Color = System.Drawing.Color.Black    'ボタンの色 普通
    ''' <summary>
    ''' These colours are applied only to btnKOUGOCTLMode, in DoDispOnOffInf_Sub; the two text
    ''' colours are both white, so only the back colour shows the state.
    ''' </summary>
    Private Loc_BUTTON_BACKCOLOR_ON As System.Drawing.Color = System.Drawing.Color.FromArgb(0, 0, 200)   'ボタンの色 選択時
    Private Loc_BUTTON_FORECOLOR_OF As System.Drawing.Color = System.Drawing.Color.White    'ボタンの文字色 普通
    Private Loc_BUTTON_FORECOLOR_ON As System.Drawing.Color = System.Drawing.Color.White    'ボタンの文字色 選択時

    ''' <summary>
    ''' Texts of btnKOUGOCTLMode; DoSwitchingLanguage leaves them the same in both languages.
    ''' </summary>
    Private C_ON As String = "ON"
    Private C_OF As String = "OFF"

    '---読込、書込用
    Private Loc_ReadCHNo As Integer = 0
    ''' <summary>
    ''' The button handlers set one of these to the channel and the other to 0, and
    ''' tmrWaitTimeOut_Tick branches on which one is nonzero to pick read or write handling.
    ''' </summary>
    Private Loc_WritCHNo As Integer = 0 '設定書込み対象CHNO 
    '書込み中かどうか...
    Private Const C_WAITRCVORTIMEOUT_1STINTERVAL As Integer = 100
    ''' <summary>
    ''' All intervals are 100 ms, and C_WAITRCVORTIMEOUTCNT is the number of wait ticks a write may
    ''' take before it is taken as done.
    ''' </summary>
    Private Const C_WAITRCVORTIMEOUT_1STINTERVALWRITE As Integer = 100
    Private Const C_WAITRCVORTIMEOUT_INTERVAL As Integer = 100
    Private Const C_WAITRCVORTIMEOUTCNT As Integer = 30
    ''' <summary>
    ''' Counts down once per wait tick, but only on ticks where the command queue is already empty.
    ''' </summary>
    Private Loc_WaitRcvorTimeoutCNT As Integer = 0
    '---データ関連
    Private Loc_CHNO As Integer = 1     'CH番号
    ''' <summary>
    ''' Indices 0 to 11, with 0 unused; slots 1 to 10 hold the numeric fields and slot 11 holds the
    ''' alternate-control flag as 0 or 1.
    ''' </summary>
    Private Loc_Value(11) As Integer '表示用

    ''' <summary>
    ''' The toggle button changes only this flag, so Loc_Value(11) follows it only when DoGetScreen
    ''' runs; a load goes the other way, through DoSetValueGlobal2LocalAll.
    ''' </summary>
    Private Loc_KOUGOCTLModeOnOff As Boolean    '交互制御モード on/off

    ''' <summary>
    ''' Stays False until tmrOneTime_Tick has loaded the data, so setting SelectedIndex in
    ''' DoInitScreen does not copy slots back into G_KOKISet.
    ''' </summary>
    Private Loc_EnableComboChange As Boolean = False

    '--- メッセージ類 日本語のみ
    Private LocFormerOKCount As Integer
    ''' <summary>
    ''' Japanese defaults; DoSwitchingLanguage overwrites all four when G_Language is not 0.
    ''' </summary>
    Private Loc_MSG_01 As String = "読込中..."
    Private Loc_MSG_02 As String = "書込中..."
    Private Loc_MSG_ERR01 As String = "データ取得に失敗しました。"
    Private Loc_MSG_END01 As String = "データ取得が完了しました。"

    ''' <summary>
    ''' Applied only to btnGetNewVal, and only in English mode.
    ''' </summary>
    Private pf12 As New System.Drawing.Font("MS GOTHIC", 12)    'ボタン用の font



    ''' <summary>
    ''' Fills slots 1 to 10 through DoSetValueGlobal2Local, then sets slot 11 and
    ''' Loc_KOUGOCTLModeOnOff from the optional 37th character.
    ''' </summary>
    Private Sub DoSetValueGlobal2LocalAll()
        '--- 子機設定 2*0  - 2*5まで の設定値の他に交互制御ON/OFFがある G_KOKISet(n)の長さは37となる

        'グローバルからローカルへ設定値をコピー
        Call DoSetValueGlobal2Local()

        '交互制御ON/OFF
        Dim mVal As Integer
        mVal = 10
        ' A 36-character string has no flag character and reads as off; for a 37-character string,
        ' Val of character 36 gives the flag, and any nonzero digit means on.
        If G_KOKISet(Loc_CHNO).Length > 36 Then
            mVal = mVal + 1
            Loc_Value(mVal) = Val(G_KOKISet(Loc_CHNO).Substring(36, 1))
        Else
            mVal = mVal + 1
            Loc_Value(mVal) = 0
        End If
        If Loc_Value(mVal) = 0 Then
            Loc_KOUGOCTLModeOnOff = False
        Else
            Loc_KOUGOCTLModeOnOff = True
        End If

    End Sub

    ''' <summary>
    ''' Zeroes slots 1 to 11, then parses the current channel's string into slots 1 to 10; slot 11
    ''' is left at 0 for the caller to set.
    ''' </summary>
    Private Sub DoSetValueGlobal2Local()
        'グローバルからローカルへ設定値をコピー

        Dim mCnt As Integer
        Dim nn As Integer

        For mCnt = 1 To C_NUMCTL
            Loc_Value(mCnt) = 0
        Next

        ' An out-of-range channel leaves every slot at 0.
        If Loc_CHNO < 1 Or Loc_CHNO > G_NumKOKI Then Exit Sub
        ' A string of any length other than 36 or 37 is replaced in G_KOKISet with a 37-character
        ' default, so every Substring below stays in range.
        If G_KOKISet(Loc_CHNO).Length = 36 Or G_KOKISet(Loc_CHNO).Length = 37 Then
        Else
            G_KOKISet(Loc_CHNO) = "0090054001800015001500100003000000000"
        End If
        nn = 0
        ' Slots do not follow string order: the fields at offsets 0, 4, 8, 12, 16, 20, 24 and 28
        ' go to slots 1, 2, 6, 4, 5, 3, 7 and 8. DoSetValueLocal2Global and
        ' DoRetItemNoFromButtonNo use the same swap of slots 3 and 6.
        nn = nn + 1 : Loc_Value(nn) = Val(G_KOKISet(Loc_CHNO).Substring(0 * 4, 4))       '1st開始時間
        nn = nn + 1 : Loc_Value(nn) = Val(G_KOKISet(Loc_CHNO).Substring(1 * 4, 4))       '2nd開始時間
        nn = nn + 1 : Loc_Value(nn) = Val(G_KOKISet(Loc_CHNO).Substring(5 * 4, 4))       'CTLevel
        nn = nn + 1 : Loc_Value(nn) = Val(G_KOKISet(Loc_CHNO).Substring(3 * 4, 4))       'Defro Start Time
        nn = nn + 1 : Loc_Value(nn) = Val(G_KOKISet(Loc_CHNO).Substring(4 * 4, 4))       'Defro Recover Time
        nn = nn + 1 : Loc_Value(nn) = Val(G_KOKISet(Loc_CHNO).Substring(2 * 4, 4))       'FeedBackTime
        nn = nn + 1 : Loc_Value(nn) = Val(G_KOKISet(Loc_CHNO).Substring(6 * 4, 4))       '制御確認
        nn = nn + 1 : Loc_Value(nn) = Val(G_KOKISet(Loc_CHNO).Substring(7 * 4, 4))       '裏設定データ
        ' The two 2-character fields at offsets 32 and 34 go to slots 9 and 10.
        nn = nn + 1 : Loc_Value(nn) = Val(G_KOKISet(Loc_CHNO).Substring(4 * 2 * 4, 2))   'DSP設定値 割値 
        nn = nn + 1 : Loc_Value(nn) = Val(G_KOKISet(Loc_CHNO).Substring(4 * 2 * 4 + 2, 2))   '電流値 調整 

    End Sub

    ''' <summary>
    ''' Rebuilds the 37-character string from slots 1 to 11 in the exact inverse of the layout
    ''' DoSetValueGlobal2Local reads. The 4-digit fields must stay within 0 to 9999 and the 2-digit
    ''' ones within 0 to 99 for the offsets to line up on the next read.
    ''' </summary>
    Private Sub DoSetValueLocal2Global()
        '動作中CHNO に対して 設定値を 表示のものにする
        '　交互制御ON/OFFも含む

        If Loc_CHNO < 1 Or Loc_CHNO > G_NumKOKI Then Exit Sub
        ' Any nonzero flag becomes 1 so that it fits its single character.
        If Loc_Value(11) <> 0 Then Loc_Value(11) = 1
        ' Example: slots 1 to 11 = 45, 270, 10, 15, 15, 180, 3, 0, 0, 0, 1 give "0045" "0270"
        ' "0180" "0015" "0015" "0010" "0003" "0000" "00" "00" "1".
        G_KOKISet(Loc_CHNO) = Loc_Value(1).ToString("0000") & _
                                Loc_Value(2).ToString("0000") & _
                                Loc_Value(6).ToString("0000") & _
                                Loc_Value(4).ToString("0000") & _
                                Loc_Value(5).ToString("0000") & _
                                Loc_Value(3).ToString("0000") & _
                                Loc_Value(7).ToString("0000") & _
                                Loc_Value(8).ToString("0000") & _
                                Loc_Value(9).ToString("00") & _
                                Loc_Value(10).ToString("00") & _
                                Loc_Value(11).ToString("0")

    End Sub

    ''' <summary>
    ''' Only button number 1, the alternate-control button, flips a state; any number then has its
    ''' display refreshed, which does nothing for numbers other than 1.
    ''' </summary>
    Private Sub DoOnOffProc(ByVal intButtonNo As Integer)
        '表示のON/OFFをかえる

        Dim intCHNO As Integer
        intCHNO = intButtonNo


        If intCHNO = 1 Then '交互制御 on/off
            If Loc_KOUGOCTLModeOnOff = True Then
                Loc_KOUGOCTLModeOnOff = False
            Else
                Loc_KOUGOCTLModeOnOff = True
            End If

        Else


        End If

        Call DoDispOnOffInf_Sub(intButtonNo)
    End Sub

    Private Sub DoClearLocal()
        Dim nn As Integer
        For nn = 1 To C_NUMCTL
            Loc_Value(nn) = 0
        Next
    End Sub


    ''' <summary>
    ''' DoControlWARIATE must run first, because the loop at the end writes through Loc_txtVAL.
    ''' </summary>
    Private Sub DoInitScreen()

        Dim nn As Integer

        Call DoControlWARIATE()
        ToolStripStatusLblMsg.Text = ""
        cmbCHNO.Items.Clear()
        ' Each item reads "NN:name", so item index i is channel i+1.
        For nn = 1 To G_NumKOKI
            cmbCHNO.Items.Add(nn.ToString("00") & ":" & G_ChName(nn))
        Next

        ' With no channels the item count is 0, Loc_CHNO ends at 0, and no item is selected.
        If Loc_CHNO < 1 Then Loc_CHNO = 1
        If Loc_CHNO > cmbCHNO.Items.Count Then Loc_CHNO = cmbCHNO.Items.Count

        If Loc_CHNO > 0 Then
            cmbCHNO.SelectedIndex = Loc_CHNO - 1
        End If

        For nn = 1 To C_NUMCTL
            Loc_txtVAL(nn).Text = ""
        Next

    End Sub

    Private Sub DoDispScreen()
        Dim nn As Integer
        For nn = 1 To C_NUMCTL
            Call DoDispScreenEach(nn)
        Next
    End Sub

    ''' <summary>
    ''' Writes one slot to its text box; slot 11 has no numeric display and updates the toggle
    ''' button instead.
    ''' </summary>
    Private Sub DoDispScreenEach(ByVal intCnt As Integer)
        Dim mVal As Integer
        Dim nCHNO As Integer
        nCHNO = intCnt

        Select Case nCHNO
            Case 1, 2
                ' Slots 1 and 2 are shown doubled; for example, a stored 90 is shown as 180, and
                ' DoGetScreen halves it again.
                mVal = Loc_Value(nCHNO) * 2
                Loc_txtVAL(nCHNO).Text = mVal.ToString("0")
            Case 9, 10
                ' These boxes show slots 9 and 10, so DoGetScreen reads the shown values back.
                Loc_txtVAL(nCHNO).Text = Loc_Value(nCHNO).ToString("0")
            Case 11
                Call DoDispOnOffInf_Sub(1)
            Case Else
                Loc_txtVAL(nCHNO).Text = Loc_Value(nCHNO).ToString("0")
        End Select
    End Sub

    ''' <summary>
    ''' Paints btnKOUGOCTLMode from Loc_KOUGOCTLModeOnOff; only button number 1 is handled.
    ''' </summary>
    Private Sub DoDispOnOffInf_Sub(ByVal intButtonNo As Integer)

        Dim intCHNO As Integer
        intCHNO = intButtonNo

        If intCHNO = 1 Then '交互制御 on/off
            If Loc_KOUGOCTLModeOnOff = False Then
                btnKOUGOCTLMode.BackColor = Loc_BUTTON_BACKCOLOR_OF
                btnKOUGOCTLMode.ForeColor = Loc_BUTTON_FORECOLOR_OF
                btnKOUGOCTLMode.Text = C_OF
            Else
                btnKOUGOCTLMode.BackColor = Loc_BUTTON_BACKCOLOR_ON
                btnKOUGOCTLMode.ForeColor = Loc_BUTTON_FORECOLOR_ON
                btnKOUGOCTLMode.Text = C_ON
            End If

        Else

        End If
    End Sub

    ''' <summary>
    ''' Reads every text box back into Loc_Value and redisplays it, so the boxes show the normalised
    ''' values. Slot 11 is taken from the toggle flag, not from txt11. The result is always 0.
    ''' </summary>
    Private Function DoGetScreen() As Integer
        Dim retSts As Integer
        Dim nn As Integer
        Dim mVal As Integer

        retSts = 0

        For nn = 1 To C_NUMCTL
            Select Case nn
                Case 1, 2
                    Loc_txtVAL(nn).Text = Loc_txtVAL(nn).Text.Trim
                    ' Val takes the leading number, so blank or non-numeric text gives 0. Integer
                    ' division then halves it: "181" gives 90, shown again as "180", and "181.6"
                    ' rounds to 182 and gives 91.
                    Loc_Value(nn) = CInt(Val(Loc_txtVAL(nn).Text)) \ 2
                    Call DoDispScreenEach(nn)
                Case 11

                    If Loc_KOUGOCTLModeOnOff = True Then
                        Loc_Value(nn) = 1
                    Else
                        Loc_Value(nn) = 0
                    End If
                Case Else
                    ' Val is rounded to Integer on assignment, so "7.5" stores 8.
                    Loc_Value(nn) = Val(Loc_txtVAL(nn).Text)
                    Call DoDispScreenEach(nn)
            End Select
        Next

        DoGetScreen = retSts

    End Function

    ''' <summary>
    ''' ReDim with C_NUMCTL gives indices 0 to 11, so slots 1 to 11 can be used directly.
    ''' </summary>
    Private Sub DoControlWARIATE()
        'コントロールの布石

        ReDim Loc_btnCMD(C_NUMCTL)
        ReDim Loc_txtVAL(C_NUMCTL)

        Call DoCtlWARIATE()

    End Sub

    ''' <summary>
    ''' Binds the designer controls btn01 to btn11 and txt01 to txt11 to slots 1 to 11 in order.
    ''' </summary>
    Private Sub DoCtlWARIATE()
        Dim intCnt As Integer

        intCnt = 0
        intCnt = intCnt + 1 : Loc_btnCMD(intCnt) = btn01 : Loc_txtVAL(intCnt) = txt01
        intCnt = intCnt + 1 : Loc_btnCMD(intCnt) = btn02 : Loc_txtVAL(intCnt) = txt02
        intCnt = intCnt + 1 : Loc_btnCMD(intCnt) = btn03 : Loc_txtVAL(intCnt) = txt03
        intCnt = intCnt + 1 : Loc_btnCMD(intCnt) = btn04 : Loc_txtVAL(intCnt) = txt04
        intCnt = intCnt + 1 : Loc_btnCMD(intCnt) = btn05 : Loc_txtVAL(intCnt) = txt05
        intCnt = intCnt + 1 : Loc_btnCMD(intCnt) = btn06 : Loc_txtVAL(intCnt) = txt06
        intCnt = intCnt + 1 : Loc_btnCMD(intCnt) = btn07 : Loc_txtVAL(intCnt) = txt07
        intCnt = intCnt + 1 : Loc_btnCMD(intCnt) = btn08 : Loc_txtVAL(intCnt) = txt08
        intCnt = intCnt + 1 : Loc_btnCMD(intCnt) = btn09 : Loc_txtVAL(intCnt) = txt09
        intCnt = intCnt + 1 : Loc_btnCMD(intCnt) = btn10 : Loc_txtVAL(intCnt) = txt10
        intCnt = intCnt + 1 : Loc_btnCMD(intCnt) = btn11 : Loc_txtVAL(intCnt) = txt11



    End Sub


    ''' <summary>
    ''' Restores the send flag and clears the channel set by a read, even if the form is closed
    ''' mid-exchange.
    ''' </summary>
    Private Sub FrmKOKISet_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        G_SendRoutineEnableFlag = 1
        G_ProtocolResult.intVelmeLinCHNO = 0
    End Sub

    Private Sub FrmKOKISet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = G_MyIcon
        Call DoCenterForm(Me)

        ' Blocks combo handling until tmrOneTime_Tick has filled the slots.
        Loc_EnableComboChange = False

        Loc_CHNO = 1
        Call DoClearLocal()     'メモリファイルを クリア。
        ' Runs before DoInitScreen, so the English title and button texts are in place before the
        ' screen is filled.
        Call DoSwitchingLanguage()

        Call DoInitScreen()


        txtBlinkMsg.Text = G_MSG_READING_MSG
        txtBlinkMsg.Refresh()

        tmrBlink.Interval = 600
        tmrBlink.Enabled = True

        ' The data load is deferred one second to tmrOneTime_Tick, so the form and its blinking
        ' "reading" message are shown first.
        tmrOneTime.Interval = 1000
        tmrOneTime.Enabled = True

    End Sub

    ''' <summary>
    ''' Starts a read of the current channel: the slots are refreshed from the stored string, a read
    ''' command is queued, and tmrWaitTimeOut takes over.
    ''' </summary>
    Private Sub btnGetNewVal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetNewVal.Click

        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) <> 0 Then Exit Sub

        If Loc_CHNO < 1 Or Loc_CHNO > G_NumKOKI Then Exit Sub

        Call DoControlOnOff(False)
        Call DoSetValueGlobal2LocalAll()

        ' Held at 0 until tmrWaitTimeOut_Tick ends the exchange or the form closes; both set it
        ' back to 1.
        G_SendRoutineEnableFlag = 0
        Loc_ReadCHNo = Loc_CHNO
        Loc_WritCHNo = 0
        ' The timer treats any change of G_ProtocolResult.intVelmeLinOKFlag from this value as the
        ' reply.
        LocFormerOKCount = 0
        ToolStripStatusLblMsg.Text = Loc_MSG_01
        G_ProtocolResult.intVelmeLinCHNO = Loc_ReadCHNo
        Dim strCMD As String
        strCMD = DoMakeCMD_E101XA7(Loc_CHNO)
        Call DoSetQueueVelmeLinCMDREQ_CheckMax(strCMD)

        txtBlinkMsg.Text = G_MSG_READING_MSG
        txtBlinkMsg.Refresh()

        Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
        tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_1STINTERVAL
        tmrWaitTimeOut.Enabled = True
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        'メニュー制御　e.g. btnCancel_Click　は必ず記載すること（便宜上）
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sends one item for the current channel. All boxes are read first, so the value sent is the
    ''' normalised one, e.g. half of what is typed for slots 1 and 2.
    ''' </summary>
    Private Sub DoButtonSetCommonProc(ByVal intButtonNo As Integer)
        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) <> 0 Then Exit Sub

        If Loc_CHNO < 1 Or Loc_CHNO > G_NumKOKI Then Exit Sub

        Call DoGetScreen()

        Dim intItem As Integer
        Dim intVal As Integer
        Dim strCMD As String
        strCMD = ""

        ' The button number is mapped to the protocol item number; an unmapped number returns
        ' before any control is disabled.
        intItem = DoRetItemNoFromButtonNo(intButtonNo)
        If intItem < 0 Then Exit Sub

        Call DoControlOnOff(False)

        Loc_txtVAL(1).Focus()
        intVal = 0
        ' Button 11 sends the toggle state as 0 or 1, not the value in txt11.
        If intButtonNo = 11 Then
            If Loc_KOUGOCTLModeOnOff = True Then
                intVal = 1
            Else
                intVal = 0
            End If
            strCMD = DoMakeCMD_E101XAn(Loc_CHNO, intItem, intVal)
        Else
            intVal = Loc_Value(intButtonNo)
            strCMD = DoMakeCMD_E101XAn(Loc_CHNO, intItem, intVal)
        End If

        Call DoControlOnOff(False)
        ' Marks a write, so on completion tmrWaitTimeOut_Tick copies Loc_Value into G_KOKISet and
        ' saves it.
        G_SendRoutineEnableFlag = 0
        Loc_ReadCHNo = 0
        Loc_WritCHNo = Loc_CHNO
        LocFormerOKCount = 0
        ToolStripStatusLblMsg.Text = Loc_MSG_02
        Call DoSetQueueVelmeLinCMDREQ_CheckMax(strCMD)

        txtBlinkMsg.Text = G_MSG_WRITING_MSG
        txtBlinkMsg.Refresh()

        Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
        tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_1STINTERVALWRITE
        tmrWaitTimeOut.Enabled = True

    End Sub
    ''' <summary>
    ''' Each numbered button passes its own slot number, 1 to 11, to DoButtonSetCommonProc.
    ''' </summary>
    Private Sub btn01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn01.Click
        Dim intCHNO As Integer
        intCHNO = 1
        Call DoButtonSetCommonProc(intCHNO)
    End Sub

    Private Sub btn02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn02.Click
        Dim intCHNO As Integer
        intCHNO = 2
        Call DoButtonSetCommonProc(intCHNO)
    End Sub

    Private Sub btn03_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn03.Click
        Dim intCHNO As Integer
        intCHNO = 3
        Call DoButtonSetCommonProc(intCHNO)
    End Sub

    Private Sub btn04_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn04.Click
        Dim intCHNO As Integer
        intCHNO = 4
        Call DoButtonSetCommonProc(intCHNO)
    End Sub

    Private Sub btn05_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn05.Click
        Dim intCHNO As Integer
        intCHNO = 5
        Call DoButtonSetCommonProc(intCHNO)
    End Sub

    Private Sub btn06_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn06.Click
        Dim intCHNO As Integer
        intCHNO = 6
        Call DoButtonSetCommonProc(intCHNO)
    End Sub

    Private Sub btn07_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn07.Click
        Dim intCHNO As Integer
        intCHNO = 7
        Call DoButtonSetCommonProc(intCHNO)
    End Sub

    Private Sub btn08_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn08.Click
        Dim intCHNO As Integer
        intCHNO = 8
        Call DoButtonSetCommonProc(intCHNO)
    End Sub

    Private Sub btn09_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn09.Click
        Dim intCHNO As Integer
        intCHNO = 9
        Call DoButtonSetCommonProc(intCHNO)
    End Sub

    Private Sub btn10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn10.Click
        Dim intCHNO As Integer
        intCHNO = 10
        Call DoButtonSetCommonProc(intCHNO)
    End Sub

    Private Sub btn11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn11.Click
        Dim intCHNO As Integer
        intCHNO = 11
        Call DoButtonSetCommonProc(intCHNO)
    End Sub

    ''' <summary>
    ''' Only toggles the on-screen state; nothing is sent until btn11 is pressed.
    ''' </summary>
    Private Sub btnKOUGOCTLMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKOUGOCTLMode.Click
        Dim intCHNO As Integer
        intCHNO = 1
        Call DoOnOffProc(intCHNO)
    End Sub


    ''' <summary>
    ''' Switching channels stores the current slots into the old channel's string, then loads and
    ''' shows the new channel.
    ''' </summary>
    Private Sub cmbCHNO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCHNO.SelectedIndexChanged

        If Loc_EnableComboChange = False Then Exit Sub

        Dim intCHNO As Integer
        intCHNO = cmbCHNO.SelectedIndex + 1

        ' Reselecting the same channel does nothing, so the slots are not rewritten.
        If Loc_CHNO = intCHNO Then Exit Sub

        ' Stores Loc_Value as it stands; text typed but not yet read by DoGetScreen is not
        ' included.
        Call DoSetValueLocal2Global()
        Loc_CHNO = intCHNO
        Call DoSetValueGlobal2LocalAll()
        Call DoDispScreen()

    End Sub

    ''' <summary>
    ''' Disables itself first, so the initial load runs once.
    ''' </summary>
    Private Sub tmrOneTime_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrOneTime.Tick
        tmrOneTime.Enabled = False
        Call DoReadKOKISet()
        Call DoSetValueGlobal2LocalAll()

        Call DoDispScreen()

        txtBlinkMsg.Text = ""
        txtBlinkMsg.Refresh()

        Loc_EnableComboChange = True

    End Sub
    ''' <summary>
    ''' Toggles visibility every 600 ms while there is text, and hides the box once the text is
    ''' cleared.
    ''' </summary>
    Private Sub tmrBlink_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrBlink.Tick
        If txtBlinkMsg.Text = "" Then
            txtBlinkMsg.Visible = False
            Exit Sub
        End If

        If txtBlinkMsg.Visible = True Then
            txtBlinkMsg.Visible = False
        Else
            txtBlinkMsg.Visible = True
        End If
    End Sub


    ''' <summary>
    ''' Polls the exchange. While commands are still queued it returns with the timer still enabled,
    ''' so it ticks again.
    ''' </summary>
    Private Sub tmrWaitTimeOut_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrWaitTimeOut.Tick
        If DoRetQueueCntVelmeLinCMDREQ() > 0 Then Exit Sub
        tmrWaitTimeOut.Enabled = False

        Dim intOKCount As Integer
        intOKCount = G_ProtocolResult.intVelmeLinOKFlag
        ' Example for a write: starting at 30, the 30th tick after the queue empties brings the
        ' count to 0, and the OK value is forced below.
        Loc_WaitRcvorTimeoutCNT = Loc_WaitRcvorTimeoutCNT - 1

        If Loc_WritCHNo > 0 Then
            If Loc_WaitRcvorTimeoutCNT < 1 Then
                ' A write with no reply after 30 ticks of 100 ms, about 3 s, is taken as done. A
                ' read has no such limit and relies on DoIsVelmeLinRecvTimeOut.
                intOKCount = 1	'とりあえず書込の場合、次に進む
            End If
        End If

        Dim strMSG As String
        strMSG = ""

        ' LocFormerOKCount was set to 0 when the exchange started, so an unchanged value means no
        ' reply yet.
        If LocFormerOKCount = intOKCount Then
            ' On protocol timeout, only a read shows the failure message; a write just re-enables
            ' the controls without saving.
            If G_ProtocolResult.DoIsVelmeLinRecvTimeOut() = True Then
                txtBlinkMsg.Text = ""
                ToolStripStatusLblMsg.Text = ""
                If Loc_ReadCHNo > 0 Then
                    strMSG = Loc_MSG_ERR01
                    ToolStripStatusLblMsg.Text = strMSG
                    MsgBox(strMSG, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
                End If
                G_SendRoutineEnableFlag = 1
                Call DoControlOnOff(True)
                Exit Sub
            End If
            ' No reply and no timeout: the timer is re-armed for another 100 ms.
            tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_INTERVAL
            tmrWaitTimeOut.Enabled = True
            Exit Sub
        Else
            ' A reply arrived: a read reloads the slots from the channel's string and redisplays
            ' them, and a write stores the slots into it.
            If Loc_ReadCHNo > 0 Then
                strMSG = Loc_MSG_END01
                ToolStripStatusLblMsg.Text = strMSG
                '読込の場合
                Call DoSetValueGlobal2LocalAll()
                Call DoDispScreen()
            Else
                ToolStripStatusLblMsg.Text = ""
                Call DoSetValueLocal2Global()
            End If
            ' Both the read and the write branch save the settings before the controls are
            ' re-enabled.
            DoSaveKOKISet()
        End If

        txtBlinkMsg.Text = ""
        G_SendRoutineEnableFlag = 1
        Call DoControlOnOff(True)
    End Sub

    ''' <summary>
    ''' Enables or disables every slot button plus the toggle, exit and read buttons together, so no
    ''' second exchange can start while one is pending.
    ''' </summary>
    Private Sub DoControlOnOff(ByVal bOnOff As Boolean)
        Dim nn As Integer

        For nn = 1 To C_NUMCTL
            Loc_btnCMD(nn).Enabled = bOnOff
        Next
        btnKOUGOCTLMode.Enabled = bOnOff
        btnCancel.Enabled = bOnOff
        btnGetNewVal.Enabled = bOnOff

    End Sub

    ''' <summary>
    ''' Maps a button number to the item number used by DoMakeCMD_E101XAn. Buttons 3 and 6 swap like
    ''' their slots, e.g. button 3 gives item 6. Anything outside 1 to 11 gives -1.
    ''' </summary>
    Private Function DoRetItemNoFromButtonNo(ByVal intButtonNo As Integer) As Integer
        '変換
        Dim retVal As Integer
        Select Case intButtonNo
            Case 1
                retVal = 1
            Case 2
                retVal = 2
            Case 3
                retVal = 6
            Case 4
                retVal = 4
            Case 5
                retVal = 5
            Case 6
                retVal = 3
            Case 7
                retVal = 8
            Case 8
                retVal = 9
            Case 9
                retVal = 11
            Case 10
                retVal = 13
            Case 11
                retVal = 14
            Case Else
                retVal = -1
        End Select

        DoRetItemNoFromButtonNo = retVal
    End Function

    ''' <summary>
    ''' Japanese (G_Language 0) keeps the designer texts; any other value switches the messages, the
    ''' title and the labels of some buttons to English.
    ''' </summary>
    Private Sub DoSwitchingLanguage()
        If G_Language = 0 Then Exit Sub ' 0: Japaneseであればサブルーチンを抜ける

        btnGetNewVal.Font = pf12    'ボタン用の font

        '表示メッセージ・・・ドキュメント 英字をメッセージにセット
        Loc_MSG_01 = "Reading..."       '読込中...
        Loc_MSG_02 = "Writing..."       '書込中...
        Loc_MSG_ERR01 = "Data acquisition failed."                     'データ取得に失敗しました。
        Loc_MSG_END01 = "Data acquisition is complete."        'データ取得が完了しました。


        Me.Text = "SlaveDevice setting change"


        lbl14.Text = "min"
        lbl15.Text = "min"

        btn07.Text = "Control Confirm val"
        btn08.Text = "(hidden)set data"
        btn09.Text = "DSP set division val"
        btn10.Text = "Adjust CurrentValue"
        btn11.Text = "Alternate control mode"

        btnGetNewVal.Text = "Get Current Val"

        btnCancel.Text = "Exit"

    End Sub
End Class
