''' <summary>
''' A form for editing 32 two-digit control codes for each channel, held as one packed string per
''' channel in G_KISETUBETUCTL, and for reading them from or writing them to the device one channel
''' at a time. On load the global strings are parsed into Loc_EachChCTl and the combo boxes are
''' mapped into Loc_ComboCTL. tmrOneTime fills the combos one second later and shows the current
''' channel. Switching channel first stores the visible combos back. OK saves all rows and starts a
''' write sequence, and the read button starts a read sequence; in both, tmrWaitTimeOut queues one
''' command per channel and moves on once the queue drains. G_SendRoutineEnableFlag is cleared while
''' a sequence runs and set again when it completes or the form closes.
''' </summary>
Public Class FrmKISETUBETUControl


    ''' <summary>
    ''' Number of control combos per channel. Each code takes two characters of a channel's string,
    ''' so every string in G_KISETUBETUCTL must be at least 64 characters.
    ''' </summary>
    Const C_COMBOCTL_CNT As Integer = 32
    Dim Loc_ComboCTL() As ComboBox
    ''' <summary>
    ''' Row is the channel (1 to G_NumKOKI) and column is the combo (1 to 32); index 0 is unused on
    ''' both axes. G_NumKOKI must not exceed 99.
    ''' </summary>
    Dim Loc_EachChCTl(99, C_COMBOCTL_CNT) As Integer
    Dim Loc_CHNO As Integer
    ''' <summary>
    ''' Stays False until tmrOneTime has filled the combos, so cmbCHNO_SelectedIndexChanged ignores
    ''' the selections made during initialisation.
    ''' </summary>
    Dim Loc_EnableComboChange As Boolean = False

    'ON / OFF
    Dim C_ON As String = "ON"
    Dim C_OF As String = "OFF"

    Const C_COMBO_SELECTEDINDEX_STOP As Integer = 0
    Const C_COMBO_SELECTEDINDEX_CONT As Integer = 1

    ''' <summary>
    ''' The channel currently being read or written; zero means that kind of sequence is not
    ''' running, and the buttons start only one kind at a time.
    ''' </summary>
    Dim Loc_ReadCHNo As Integer = 0
    Dim Loc_WritCHNo As Integer = 0
    ''' <summary>
    ''' Baselines compared with G_ProtocolResult in tmrWaitTimeOut to detect a response; both are
    ''' reset to zero when a sequence starts.
    ''' </summary>
    Dim Loc_STXETXSeqCnt As Integer
    Dim Loc_AKFlag As Integer

    ''' <summary>
    ''' The first command of a sequence is checked after 1000 ms, and each later channel's command
    ''' is polled every 100 ms.
    ''' </summary>
    Const C_WAITRCVORTIMEOUT_1STINTERVAL As Integer = 1000
    Const C_WAITRCVORTIMEOUT_INTERVAL As Integer = 100
    Const C_WAITRCVORTIMEOUTCNT As Integer = 80
    Dim Loc_WaitRcvorTimeoutCNT As Integer = 0

    'Multi Language Support Var
    Dim Loc_MSG_01 As String = "読込中....CH:"
    ''' <summary>
    ''' These default texts are replaced by DoSwitchingLanguage when G_Language is not zero; the
    ''' read and write ones are followed by the channel number in the status bar.
    ''' </summary>
    Dim Loc_MSG_02 As String = "書込中....CH:"
    Dim Loc_MSG_END01 As String = "データ取得に失敗しました。"
    Dim Loc_MSG_END02 As String = "データ書込に失敗しました。"
    Dim Loc_MSG_END03 As String = "データ処理に失敗しました。"

    ''' <summary>
    ''' Used only for two title labels when a non-Japanese language is shown.
    ''' </summary>
    Private pf16 As New Font("MS GOTHIC", 16)


    ''' <summary>
    ''' Splits each channel's string into 32 numbers, two characters per combo: combo jj starts at
    ''' character (jj-1)*2, so jj=3 reads characters 4 and 5. Val gives 0 for non-numeric text, and
    ''' a string shorter than 64 characters makes Substring throw.
    ''' </summary>
    Private Sub DoSetKISETUBETUControl2Local()
        Dim ii As Integer
        Dim jj As Integer

        For ii = 1 To G_NumKOKI
            For jj = 1 To C_COMBOCTL_CNT
                Loc_EachChCTl(ii, jj) = CInt(Val(G_KISETUBETUCTL(ii).Substring((jj - 1) * 2, 2)))
            Next
        Next
    End Sub

    ''' <summary>
    ''' Packs each row back with format "00", so 7 becomes "07". A value above 99 would take three
    ''' characters and shift every later field.
    ''' </summary>
    Private Sub DoSetKISETUBETUControlFromLocal()
        Dim ii As Integer
        Dim jj As Integer
        Dim wkstr As String

        For ii = 1 To G_NumKOKI
            wkstr = ""
            For jj = 1 To C_COMBOCTL_CNT
                wkstr = wkstr & Loc_EachChCTl(ii, jj).ToString("00")
            Next
            G_KISETUBETUCTL(ii) = wkstr
        Next
    End Sub

    ''' <summary>
    ''' DoControlWARIATE must run first because DoInitScreen3 and every later routine use
    ''' Loc_ComboCTL.
    ''' </summary>
    Private Sub DoInitScreen()
        ToolStripStatusLblMsg.Text = ""
        DoControlWARIATE()
        DoInitScreen3()
    End Sub

    Private Sub DoInitScreen3()
        Dim ii As Integer

        'chno
        cmbCHNO.Items.Clear()
        For ii = 1 To G_NumKOKI
            cmbCHNO.Items.Add(ii.ToString("00") & ":" & G_ChName(ii))
        Next

        ' Clamps Loc_CHNO to the list. With no channels the count is 0, so the value goes 1 then
        ' 0, and the last check skips the selection.
        If Loc_CHNO < 1 Then
            Loc_CHNO = 1
        End If
        If Loc_CHNO > cmbCHNO.Items.Count Then
            Loc_CHNO = cmbCHNO.Items.Count
        End If

        If Loc_CHNO > 0 Then
            ' This raises SelectedIndexChanged, but the handler returns at once because
            ' Loc_EnableComboChange is still False during load.
            cmbCHNO.SelectedIndex = Loc_CHNO - 1
        End If
    End Sub

    ''' <summary>
    ''' Fills all 32 combos and the bulk combo with the same 1-based G_CNTbl_DSP list, so item k of
    ''' the table sits at index k-1. The buttons are disabled while filling. G_CNTbl_ItemCnt must be
    ''' at least 1, or setting SelectedIndex to 0 throws.
    ''' </summary>
    Private Sub DoInitScreen2()
        Dim ii As Integer
        Dim jj As Integer

        DoControlEnableDisable(False)
        DoDispONWaitMessage()


        '制御用コンボの中身を全部作る
        For ii = 1 To C_COMBOCTL_CNT
            Loc_ComboCTL(ii).Items.Clear()
            For jj = 1 To G_CNTbl_ItemCnt
                Loc_ComboCTL(ii).Items.Add(G_CNTbl_DSP(jj))
            Next
        Next

        '一括コンボの中身を全部作る
        cmbCommonCTL.Items.Clear()
        For ii = 1 To G_CNTbl_ItemCnt
            cmbCommonCTL.Items.Add(G_CNTbl_DSP(ii))
        Next
        cmbCommonCTL.SelectedIndex = 0



        DoDispOFWaitMessage()
        DoControlEnableDisable(True)
    End Sub

    ''' <summary>
    ''' The channel is clamped to 1..G_NumKOKI. DoConvCNNo2Index gives a 1-based list position,
    ''' which is shifted to the 0-based SelectedIndex: position 1 selects the first item, and 0
    ''' gives -1, which clears the combo.
    ''' </summary>
    Private Sub DoSetScreen(ByVal intCHNo As Integer)
        Dim ii As Integer


        If intCHNo < 1 Then
            intCHNo = 1
        End If
        If intCHNo > G_NumKOKI Then
            intCHNo = G_NumKOKI
        End If

        '制御用コンボをLocalからセットする
        For ii = 1 To C_COMBOCTL_CNT
            Loc_ComboCTL(ii).SelectedIndex = DoConvCNNo2Index(Loc_EachChCTl(intCHNo, ii)) - 1
        Next
    End Sub

    ''' <summary>
    ''' The reverse of DoSetScreen. An empty combo (index -1) passes 0 to DoConvIndex2CNNo. The row
    ''' is also packed straight into G_KISETUBETUCTL, so switching channel updates the global string
    ''' even without OK.
    ''' </summary>
    Private Sub DoGetScreen(ByVal intCHNo As Integer)
        Dim ii As Integer

        Dim wkstr As String

        If intCHNo < 1 Then
            intCHNo = 1
        End If
        If intCHNo > G_NumKOKI Then
            intCHNo = G_NumKOKI
        End If

        '制御用コンボをLocalに取る
        For ii = 1 To C_COMBOCTL_CNT
            Loc_EachChCTl(intCHNo, ii) = DoConvIndex2CNNo(Loc_ComboCTL(ii).SelectedIndex + 1)
        Next

        'Global Var へ Setする
        wkstr = ""
        For ii = 1 To C_COMBOCTL_CNT
            wkstr = wkstr & Loc_EachChCTl(intCHNo, ii).ToString("00")
        Next
        G_KISETUBETUCTL(intCHNo) = wkstr
    End Sub

    ''' <summary>
    ''' 33 slots, with slot 0 unused, so combos are addressed 1..32 like the columns of
    ''' Loc_EachChCTl.
    ''' </summary>
    Private Sub DoControlWARIATE()
        ReDim Loc_ComboCTL(C_COMBOCTL_CNT)
        DoComboWARIATE()
    End Sub

    ''' <summary>
    ''' This order sets the column each combo stores: cmb11FIRST is 1, cmb11SECND is 2, and so on to
    ''' cmb44SECND at 32. Reordering would move codes between fields of the packed string.
    ''' </summary>
    Private Sub DoComboWARIATE()
        Dim ii As Integer

        ii = 0
        ii = ii + 1
        Loc_ComboCTL(ii) = cmb11FIRST
        ii = ii + 1
        Loc_ComboCTL(ii) = cmb11SECND
        ii = ii + 1
        Loc_ComboCTL(ii) = cmb12FIRST
        ii = ii + 1
        Loc_ComboCTL(ii) = cmb12SECND
        ii = ii + 1
        Loc_ComboCTL(ii) = cmb13FIRST
        ii = ii + 1
        Loc_ComboCTL(ii) = cmb13SECND
        ii = ii + 1
        Loc_ComboCTL(ii) = cmb14FIRST
        ii = ii + 1
        Loc_ComboCTL(ii) = cmb14SECND

        ii = ii + 1
        Loc_ComboCTL(ii) = cmb21FIRST
        ii = ii + 1
        Loc_ComboCTL(ii) = cmb21SECND
        ii = ii + 1
        Loc_ComboCTL(ii) = cmb22FIRST
        ii = ii + 1
        Loc_ComboCTL(ii) = cmb22SECND
        ii = ii + 1
        Loc_ComboCTL(ii) = cmb23FIRST
        ii = ii + 1
        Loc_ComboCTL(ii) = cmb23SECND
        ii = ii + 1
        Loc_ComboCTL(ii) = cmb24FIRST
        ii = ii + 1
        Loc_ComboCTL(ii) = cmb24SECND

        ii = ii + 1
        Loc_ComboCTL(ii) = cmb31FIRST
        ii = ii + 1
        Loc_ComboCTL(ii) = cmb31SECND
        ii = ii + 1
        Loc_ComboCTL(ii) = cmb32FIRST
        ii = ii + 1
        Loc_ComboCTL(ii) = cmb32SECND
        ii = ii + 1
        Loc_ComboCTL(ii) = cmb33FIRST
        ii = ii + 1
        Loc_ComboCTL(ii) = cmb33SECND
        ii = ii + 1
        Loc_ComboCTL(ii) = cmb34FIRST
        ii = ii + 1
        Loc_ComboCTL(ii) = cmb34SECND

        ii = ii + 1
        Loc_ComboCTL(ii) = cmb41FIRST
        ii = ii + 1
        Loc_ComboCTL(ii) = cmb41SECND
        ii = ii + 1
        Loc_ComboCTL(ii) = cmb42FIRST
        ii = ii + 1
        Loc_ComboCTL(ii) = cmb42SECND
        ii = ii + 1
        Loc_ComboCTL(ii) = cmb43FIRST
        ii = ii + 1
        Loc_ComboCTL(ii) = cmb43SECND
        ii = ii + 1
        Loc_ComboCTL(ii) = cmb44FIRST
        ii = ii + 1
        Loc_ComboCTL(ii) = cmb44SECND

    End Sub

    ''' <summary>
    ''' Restores sending even if the form closes while a sequence is still running.
    ''' </summary>
    Private Sub FrmKISETUBETUControl_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        '送信を可にする
        G_SendRoutineEnableFlag = 1

    End Sub

    ''' <summary>
    ''' Order matters: the data is loaded and parsed, the language applied and the combos mapped.
    ''' Filling the combos is deferred to tmrOneTime so the form can appear first.
    ''' </summary>
    Private Sub FrmKISETUBETUControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Me.Icon = G_MyIcon
        DoCenterForm(Me)

        Loc_EnableComboChange = False
        Loc_CHNO = 1

        ' When G_IF_SimpleRegScreen is not zero, the strings already in G_KISETUBETUCTL are used
        ' as they are.
        If G_IF_SimpleRegScreen = 0 Then
            DoReadKISETUBETUControl()
        End If

        DoSetKISETUBETUControl2Local()

        DoSwitchingLanguage()

        DoInitScreen()

        'Blink
        tmrBlink.Interval = 700
        tmrBlink.Enabled = False

        'OneTime(Load)
        tmrOneTime.Interval = C_WAITRCVORTIMEOUT_1STINTERVAL
        tmrOneTime.Enabled = True

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Channel switching has already written edits into G_KISETUBETUCTL, so the routine that
        ' Load uses to fill the globals is called again before closing.
        DoReadKISETUBETUControl()
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim wkString As String

        Dim strMessage As String
        strMessage = "登録が完了しました。"

        '現在画面値をローカルにセット
        DoGetScreen(Loc_CHNO)

        'Global Var へセット
        DoSetKISETUBETUControlFromLocal()

        '保存
        DoSaveKISETUBETUControl()

        ' In this debug mode the data is saved and confirmed, but nothing is sent to the device.
        If ModMain.G_Debug3 Then
            MsgBox(strMessage, MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        'Check LICENSE
        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) Then
            Exit Sub
        End If

        'Write
        DoControlOnOff(False)

        '送信を不可にする
        G_SendRoutineEnableFlag = 0

        ' A write index of 1 with the read index at 0 puts tmrWaitTimeOut in write mode. Only
        ' channel 1 is queued here; the timer chains the rest.
        Loc_ReadCHNo = 0
        Loc_WritCHNo = 1

        Loc_STXETXSeqCnt = 0
        Loc_AKFlag = 0
        ToolStripStatusLblMsg.Text = Loc_MSG_02 & Loc_WritCHNo.ToString()
        wkString = DoMakeCMD_CNW(Loc_WritCHNo, G_KISETUBETUCTL(Loc_WritCHNo))
        DoSetQueueVelmeLinCMDREQ_OnlyOne(wkString)

        txtBlinkMsg.Text = G_MSG_WRITING_MSG
        DoDispONWaitMessage()                   '送信中.

        Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
        tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_1STINTERVAL
        tmrWaitTimeOut.Enabled = True
    End Sub

    Private Sub btnGetNewVal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetNewVal.Click
        'Check LICENSE
        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) Then
            Exit Sub
        End If

        'Read
        DoControlOnOff(False)

        '送信を不可にする
        G_SendRoutineEnableFlag = 0

        ' Read mode: channel 1 is requested here, and tmrWaitTimeOut requests the following
        ' channels.
        Loc_ReadCHNo = 1
        Loc_WritCHNo = 0

        Loc_STXETXSeqCnt = 0
        Loc_AKFlag = 0
        ToolStripStatusLblMsg.Text = Loc_MSG_01 & Loc_ReadCHNo.ToString()
        Dim wkString As String
        wkString = DoMakeCMD_CNR(Loc_ReadCHNo)
        DoSetQueueVelmeLinCMDREQ_OnlyOne(wkString)

        txtBlinkMsg.Text = G_MSG_READING_MSG
        DoDispONWaitMessage()           '受信中.

        Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
        tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_1STINTERVAL
        tmrWaitTimeOut.Enabled = True

    End Sub

    ''' <summary>
    ''' Applies the bulk combo's index to the 32 combos of the displayed channel only. The values
    ''' reach Loc_EachChCTl and the global string only through DoGetScreen, when the channel is
    ''' switched or OK is pressed.
    ''' </summary>
    Private Sub btnAllSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllSet.Click
        Dim CommonSelIdx As Integer
        Dim ii As Integer


        CommonSelIdx = cmbCommonCTL.SelectedIndex

        '制御用コンボ
        For ii = 1 To C_COMBOCTL_CNT
            Loc_ComboCTL(ii).SelectedIndex = CommonSelIdx
        Next


    End Sub

    Private Sub cmbCHNO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCHNO.SelectedIndexChanged
        Dim ChNo As Integer

        If Loc_EnableComboChange = False Then
            Exit Sub
        End If

        ' DoGetScreen must run while Loc_CHNO still names the old channel, or that channel's edits
        ' would be lost when the new one is displayed.
        ChNo = cmbCHNO.SelectedIndex + 1

        '現在画面値をローカルにセット
        DoGetScreen(Loc_CHNO)
        '   現在値変更( Loc_CHNO <- CHNO )
        Loc_CHNO = ChNo

        '一覧画面
        '   セット
        DoSetScreen(Loc_CHNO)

    End Sub

    ''' <summary>
    ''' Fires once, 1000 ms after load. Enabling the channel handler comes last so the initial fill
    ''' and display cannot trigger it.
    ''' </summary>
    Private Sub tmrOneTime_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrOneTime.Tick
        'Timer Stop
        tmrOneTime.Enabled = False
        '初期化
        DoInitScreen2()
        DoSetScreen(Loc_CHNO)

        Loc_EnableComboChange = True

    End Sub

    ''' <summary>
    ''' Toggles visibility every 700 ms. An empty text keeps the message hidden, which is how the
    ''' end of a sequence stops the blinking while the timer keeps running.
    ''' </summary>
    Private Sub tmrBlink_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrBlink.Tick
        If txtBlinkMsg.Visible Then
            txtBlinkMsg.Visible = False
        Else
            If txtBlinkMsg.Text = "" Then
                Exit Sub
            End If
            txtBlinkMsg.Visible = True
        End If
    End Sub

    Private Sub tmrWaitTimeOut_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrWaitTimeOut.Tick
        Dim MaxNoRcvSeqCnt As Integer
        Dim wkRcvAKFlag As Integer
        Dim wkstr As String


        ' While the command is still queued, the tick returns with the timer still enabled, so it
        ' polls again.
        If DoRetQueueCntVelmeLinCMDREQ() > 0 Then
            Exit Sub
        End If

        tmrWaitTimeOut.Enabled = False

        MaxNoRcvSeqCnt = G_ProtocolResult.DoGetReceived1SeqCnt()
        wkRcvAKFlag = G_ProtocolResult.intVelmeLinAKFlag
        ' A received sequence count or AK flag above its baseline counts as a response, and
        ' control falls through to advance to the next channel.
        If (MaxNoRcvSeqCnt > Loc_STXETXSeqCnt) Or (wkRcvAKFlag > Loc_AKFlag) Then
            'Setting時のように途中で終わっている（送り中に終わっている場合）
            '   何も処理しない
        Else
            ' With no response, a receive timeout aborts the sequence with a message chosen by
            ' mode; otherwise the timer is re-armed to keep waiting.
            If G_ProtocolResult.DoIsVelmeLinRecvTimeOut() Then
                'TimeOutしている
                txtBlinkMsg.Text = ""

                If Loc_ReadCHNo > 0 Then
                    'Read
                    wkstr = Loc_MSG_END01
                Else
                    If Loc_WritCHNo > 0 Then
                        'Write
                        wkstr = Loc_MSG_END02
                    Else
                        wkstr = Loc_MSG_END03
                    End If
                End If

                ToolStripStatusLblMsg.Text = wkstr
                MsgBox(wkstr, MsgBoxStyle.Exclamation, Me.Text)
                DoControlOnOff(True)
                Exit Sub
            Else
                tmrWaitTimeOut.Enabled = True
                Exit Sub
            End If
        End If

        ' Advances the read. For example, with G_NumKOKI = 3, after channel 3 answers the index
        ' becomes 4, which is above 3, so the sequence ends: the globals are re-parsed, shown and
        ' saved.
        If Loc_ReadCHNo > 0 Then
            Loc_ReadCHNo = Loc_ReadCHNo + 1
            If Loc_ReadCHNo > G_NumKOKI Then            '全部取り込んだ
                Loc_ReadCHNo = 0
                Loc_WritCHNo = 0

                'Local Data更新
                DoSetKISETUBETUControl2Local()

                DoSetScreen(Loc_CHNO)

                '更新値だけFileに書き戻す
                DoSaveKISETUBETUControl()

                txtBlinkMsg.Text = ""

            Else
                ToolStripStatusLblMsg.Text = Loc_MSG_01 & Loc_ReadCHNo.ToString()
                wkstr = DoMakeCMD_CNR(Loc_ReadCHNo)
                DoSetQueueVelmeLinCMDREQ_OnlyOne(wkstr)

                Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
                tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_INTERVAL
                tmrWaitTimeOut.Enabled = True
            End If
        End If

        ' Advances the write the same way. No save is needed at the end because btnOK_Click saved
        ' before sending.
        If Loc_WritCHNo > 0 Then
            Loc_WritCHNo = Loc_WritCHNo + 1
            If Loc_WritCHNo > G_NumKOKI Then            '全部処理した
                Loc_ReadCHNo = 0
                Loc_WritCHNo = 0

                txtBlinkMsg.Text = ""

            Else
                ToolStripStatusLblMsg.Text = Loc_MSG_02 & Loc_WritCHNo.ToString()
                wkstr = DoMakeCMD_CNW(Loc_WritCHNo, G_KISETUBETUCTL(Loc_WritCHNo))
                DoSetQueueVelmeLinCMDREQ_OnlyOne(wkstr)


                Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
                tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_INTERVAL
                tmrWaitTimeOut.Enabled = True
            End If
        End If

        ' While either index still names a channel, the next tick handles it. Sending and the
        ' controls are restored only when both are zero.
        If (Loc_ReadCHNo > 0) Or (Loc_WritCHNo > 0) Then
            Exit Sub
        End If

        '送信を可にする
        G_SendRoutineEnableFlag = 1

        ToolStripStatusLblMsg.Text = ""
        DoControlOnOff(True)

    End Sub


    Private Sub DoDispONWaitMessage()          '受信中.
        txtBlinkMsg.Visible = True
        tmrBlink.Enabled = True
        txtBlinkMsg.Refresh()
    End Sub

    Private Sub DoDispOFWaitMessage()
        tmrBlink.Enabled = False
        txtBlinkMsg.Visible = False
    End Sub

    ''' <summary>
    ''' Unlike DoControlEnableDisable, this also locks the combos and the channel selector while a
    ''' sequence runs.
    ''' </summary>
    Private Sub DoControlOnOff(ByVal bOnOff As Boolean)
        Dim ii As Integer

        '制御用コンボボックス
        For ii = 1 To C_COMBOCTL_CNT
            Loc_ComboCTL(ii).Enabled = bOnOff
        Next

        cmbCHNO.Enabled = bOnOff
        btnOK.Enabled = bOnOff
        btnCancel.Enabled = bOnOff
        btnGetNewVal.Enabled = bOnOff

    End Sub

    Private Sub DoControlEnableDisable(ByVal bOnOff As Boolean)
        btnGetNewVal.Enabled = bOnOff
        btnOK.Enabled = bOnOff
        btnCancel.Enabled = bOnOff
    End Sub

    '==========================================

    Private Sub DoSimpleForm()
    End Sub

    ''' <summary>
    ''' Dispose is called explicitly because a form shown with ShowDialog is not disposed when it
    ''' closes.
    ''' </summary>
    Private Sub subKISETUBETUControlSimple()
        Dim FKS As New FrmKISETUBETUControlSimple

        FKS.ShowDialog()
        FKS.Dispose()
    End Sub

    ''' <summary>
    ''' For any non-zero G_Language, texts from the GL_ variables set by
    ''' DoLanguageWORD_FrmKISETUBETUControl replace the Japanese designer texts.
    ''' </summary>
    Private Sub DoSwitchingLanguage()

        If G_Language = 0 Then              '日本語表示の場合
            Exit Sub
        End If

        '文字列設定
        DoLanguageWORD_FrmKISETUBETUControl()

        lblTtl04.Font = pf16
        lblttl05.Font = pf16

        Me.Text = GL_TITLE


        btnAllSet.Text = GL_btnAllSet
        btnGetNewVal.Text = GL_btnGetNewVal
        btnCancel.Text = GL_btnCancel
        btnOK.Text = GL_btnOK

        lblTtl01.Text = GL_lblTtl01
        lblTtl04.Text = GL_lblTtl04
        lblttl05.Text = GL_lblttl05
        lblTTl6.Text = GL_lblTTl6

        lbl01.Text = GL_lbl01
        lbl02.Text = GL_lbl02
        lbl03.Text = GL_lbl03
        lbl04.Text = GL_lbl04
        lbl05.Text = GL_lbl05
        lbl06.Text = GL_lbl06
        lbl07.Text = GL_lbl07
        lbl08.Text = GL_lbl08
        lbl09.Text = GL_lbl09
        lbl10.Text = GL_lbl10
        lbl11.Text = GL_lbl11
        lbl12.Text = GL_lbl12
        lbl13.Text = GL_lbl13
        lbl14.Text = GL_lbl14
        lbl15.Text = GL_lbl15
        lbl16.Text = GL_lbl16

        ' Replacing the message fields here makes the status and error messages of later read and
        ' write sequences use the chosen language.
        Loc_MSG_01 = GL_MSG_01
        Loc_MSG_02 = GL_MSG_02
        Loc_MSG_END01 = GL_MSG_END01
        Loc_MSG_END02 = GL_MSG_END02
        Loc_MSG_END03 = GL_MSG_END03

    End Sub


End Class
