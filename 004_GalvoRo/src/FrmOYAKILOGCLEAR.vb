' Asks the user to confirm, then sends one clear-log command to the base unit and waits for its
' reply by polling a timer. btnOK_Click sets G_SendRoutineEnableFlag to 0, queues the command from
' DoMakeCMD_CL, and starts tmrWaitTimeOut. Each tick first waits for the send queue to empty. It
' then compares the STX/ETX sequence count and AK flag in G_ProtocolResult against the baselines
' zeroed at the click. A reply, or a receive timeout reported by G_ProtocolResult, ends the wait
' with a message. Otherwise the timer is re-armed. tmrBlink flashes the status text every 700 ms
' while that text is not empty.
Imports System.Threading.Thread

Public Class FrmOYAKILOGCLEAR
    '==========================================================================
    '  ローカル定数
    '==========================================================================

    Private C_TITLE As String = "親機ログのクリア"
    ''' <summary>
    ''' Load joins C_MSG1 and C_MSG2 with a newline into lbl01. In English mode, lbl01 is replaced
    ''' by a single sentence.
    ''' </summary>
    Private C_MSG1 As String = "親機ログをクリアします。"
    Private C_MSG2 As String = "よろしいですか。"

    '==========================================================================
    ' ＢｅＬｉｎｋｓコントロール用
    '==========================================================================

    Private Loc_STXETXSeqCnt As Integer
    ''' <summary>
    ''' Loc_STXETXSeqCnt and Loc_AKFlag hold the values that the G_ProtocolResult counters must
    ''' exceed to count as a reply. Both are reset to 0 before each send.
    ''' </summary>
    Private Loc_AKFlag As Integer
    ''' <summary>
    ''' Set to 1 when the clear command is sent and back to 0 once its outcome has been reported.
    ''' </summary>
    Private Loc_WritPageNo As Integer = 0

    '==========================================================================
    '   通信異常・タイムアウト時の再起動
    '==========================================================================
    Private Const C_WAITRCVORTIMEOUT_1STINTERVAL As Integer = 1000
    ''' <summary>
    ''' Later ticks of tmrWaitTimeOut run at 100 ms, after the first 1000 ms wait.
    ''' </summary>
    Private Const C_WAITRCVORTIMEOUT_INTERVAL As Integer = 100 '100msecタイマ利用
    ''' <summary>
    ''' 8000 \ 100 = 80, i.e. 80 ticks of 100 ms, giving 8 seconds.
    ''' </summary>
    Private Const C_WAITRCVORTIMEOUTCNT As Integer = 8000 \ C_WAITRCVORTIMEOUT_INTERVAL
    Private Loc_WaitRcvorTimeoutCNT As Integer = 0

    '==========================================================================
    ' ローカル Declaration
    '==========================================================================
    Private Loc_MSG_00 As String = "処理が完了しました。"
    ''' <summary>
    ''' DoSwitchingLanguage overwrites these texts with English during Load when G_Language is not
    ''' 0.
    ''' </summary>
    Private Loc_MSG_02 As String = "書込中...." & "ページ:"
    Private Loc_MSG_END01 As String = "データ取得に失敗しました。"
    Private Loc_MSG_END02 As String = "データ書込に失敗しました。"
    Private Loc_MSG_END03 As String = "データ処理に失敗しました。"

    '==========================================================================
    ' */ ローカル Function:画面初期化処理
    ' 　　仮引数  : なし
    ' 　　戻り値  : なし
    '==========================================================================
    Private Sub DoInitScreen()

        '画面毎入力項目クリア
        txtBlinkMsg.Visible = False
        ' An empty text makes tmrBlink_Tick keep the box hidden, so nothing flashes until a send
        ' sets a status message.
        txtBlinkMsg.Text = ""

        '画面表示
        DoDispScreen()

    End Sub

    '==========================================================================
    ' */ ローカル Function:画面表示処理
    ' 　　仮引数  : なし
    ' 　　戻り値  : なし
    '==========================================================================
    Private Sub DoDispScreen()

    End Sub

    '==========================================================================
    ' * ローカル Flow:フォームアクティブ処理
    '==========================================================================
    Private Sub FrmOYAKILOGCLEAR_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub

    '==========================================================================
    ' * ローカル Flow:フォームクロース処理
    '==========================================================================
    Private Sub FrmOYAKILOGCLEAR_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    '==========================================================================
    ' * ローカル Flow:フォームロード処理
    ' 　　仮引数  : なし
    ' 　　戻り値  : なし
    '==========================================================================
    Private Sub FrmOYAKILOGCLEAR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'アイコンを設定する
        Me.Icon = G_MyIcon

        'フォームセンタリング
        DoCenterForm(Me)

        'タイトルバー表示
        Me.Text = C_TITLE
        '画面を表示する
        lbl01.Text = C_MSG1 & vbNewLine & C_MSG2

        ' 言語対応
        DoSwitchingLanguage()

        '画面初期化
        DoInitScreen()

        ' Every 700 ms the status text toggles visibility, but only while it holds text.
        tmrBlink.Interval = 700
        tmrBlink.Enabled = True

    End Sub

    '==========================================================================
    ' * ローカル Flow:決定ボタンクリック処理
    ' 　　仮引数  : なし
    ' 　　戻り値  : なし
    '==========================================================================
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' A True result from DoLicenseCANDOFUNC returns before anything is disabled or queued.
        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) Then
            Exit Sub
        End If

        ' OK stays disabled while a reply is awaited, so a second command cannot be queued.
        ' tmrWaitTimeOut_Tick re-enables it.
        DoControlOnOff(False)

        '通信制御は稼働
        G_SendRoutineEnableFlag = 0

        ' Zero baselines mean any positive sequence count or AK flag read after the send counts as
        ' a reply.
        Loc_STXETXSeqCnt = 0
        Loc_AKFlag = 0

        Dim strCMD As String

        Loc_WritPageNo = 1

        ' DoSetQueueVelmeLinCMDREQ_OnlyOne queues this single command. tmrWaitTimeOut_Tick then
        ' waits until DoRetQueueCntVelmeLinCMDREQ reports the queue empty.
        strCMD = DoMakeCMD_CL()
        DoSetQueueVelmeLinCMDREQ_OnlyOne(strCMD)

        txtBlinkMsg.Text = G_MSG_WRITING_MSG
        txtBlinkMsg.Visible = True

        Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
        ' The first check comes 1000 ms after sending. Retries then switch to the 100 ms interval.
        tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_1STINTERVAL
        tmrWaitTimeOut.Enabled = True

    End Sub

    '==========================================================================
    ' * ローカル Flow:戻るボタンクリック処理
    ' 　　仮引数  : なし
    ' 　　戻り値  : なし
    '==========================================================================
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.Close()

    End Sub

    '==========================================================================
    ' * ローカル Flow:文字点滅タイマー処理
    '==========================================================================
    Private Sub tmrBlink_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrBlink.Tick

        ' An empty text forces the box hidden and skips the toggle, which is how clearing the text
        ' stops the flashing.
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

    '==========================================================================
    ' * ローカル Flow:タイムアウトタイマー処理
    '==========================================================================
    Private Sub tmrWaitTimeOut_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrWaitTimeOut.Tick

        ' The timer stays enabled, so the check repeats at the current interval until the command
        ' has left the queue.
        If DoRetQueueCntVelmeLinCMDREQ() > 0 Then
            '次COMMANDを投入中・・・
            Exit Sub
        End If
        ' Stopped here so that only the retry branch below re-arms it. Every other outcome ends
        ' the polling.
        tmrWaitTimeOut.Enabled = False

        '受信中・・・・
        ' ＳＴＸ／ＥＴＸの回数を調べて抜ける
        Dim ReadSTXETXSeqCnt As Integer = G_ProtocolResult.DoGetReceived1SeqCnt
        Dim ReadAKFlag As Integer = G_ProtocolResult.intVelmeLinAKFlag

        ' Or evaluates both sides, and either increase counts as a reply. For example, a sequence
        ' count of 1 against the baseline 0 succeeds even if the AK flag is still 0.
        If ReadSTXETXSeqCnt > Loc_STXETXSeqCnt Or ReadAKFlag > Loc_AKFlag Then
            '受信成功
        Else
            'タイムアウト

            If G_ProtocolResult.DoIsVelmeLinRecvTimeOut Then
                ' Clearing the text also stops tmrBlink from showing it again.
                txtBlinkMsg.Text = ""
                txtBlinkMsg.Visible = False
                ' On a receive timeout during a clear, the write-failure message is shown, sending
                ' resumes and the form closes.
                If Loc_WritPageNo > 0 Then
                    Loc_WritPageNo = 0
                    G_SendRoutineEnableFlag = 1
                    MsgBox(Loc_MSG_END02, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, Me.Text)
                    Me.Close()
                    Exit Sub
                End If

                '通信リトライは出来ない・・・
                Dim strMsg As String

                If Loc_WritPageNo > 0 Then
                    strMsg = Loc_MSG_END02
                Else
                    strMsg = Loc_MSG_END03
                End If

                MsgBox(strMsg, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, Me.Text)
                DoControlOnOff(True)
                Exit Sub

            Else
                ' WAIT UNTIL CRC END CHECK NEXT
                Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
                ' No reply and no timeout yet, so polling resumes at 100 ms until G_ProtocolResult
                ' reports one of them.
                tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_INTERVAL
                tmrWaitTimeOut.Enabled = True
                '次にリトライ
                Exit Sub
            End If
        End If

        'ＯＫ
        G_SendRoutineEnableFlag = 1
        ' Only a pending clear shows the completion message and closes the form.
        If Loc_WritPageNo > 0 Then
            Loc_WritPageNo = 0
            MsgBox(Loc_MSG_00, MsgBoxStyle.OkOnly, Me.Text)
            Me.Close()
        End If

        ' The status text is cleared and OK re-enabled so the form is usable again whenever this
        ' line is reached.
        txtBlinkMsg.Text = ""
        txtBlinkMsg.Visible = False
        DoControlOnOff(True)

    End Sub

    '==========================================================================
    ' * ローカル Function:ボタン類制御処理
    '==========================================================================
    Private Sub DoControlOnOff(bOnOff As Boolean)

        ' btnOK is the only control switched here. btnCancel stays enabled during the wait.
        btnOK.Enabled = bOnOff

    End Sub

    '==========================================================================
    ' * ローカル Function:言語対応内容表示
    ' 　　仮引数  : なし
    ' 　　戻り値  : なし
    '==========================================================================
    Private Sub DoSwitchingLanguage()

        ' 0 keeps the Japanese texts from the declarations. Any other value replaces the messages
        ' and captions with English.
        If G_Language = 0 Then
            Exit Sub
        End If

        '画面内部
        Loc_MSG_00 = "Processing completed."
        Loc_MSG_02 = "Writing...."
        Loc_MSG_END01 = "Data acquisition failed."
        Loc_MSG_END02 = "Data write failed."
        Loc_MSG_END03 = "Data processing failed."

        ' 画面タイトル
        Me.Text = "Do Clear Log of the base unit"
        ' Replaces the two-line C_MSG1/C_MSG2 text that Load put in lbl01.
        lbl01.Text = "The base unit LOG data is cleared."

        ' コントロール類
        btnCancel.Text = "Exit"
        btnOK.Text = "Submit"

    End Sub

End Class
