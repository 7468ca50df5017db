''' <summary>
''' Asks the user to confirm initialising the base unit's settings, then queues one command built by
''' DoMakeCMD_EP and polls for the outcome on a timer. btnOK_Click pauses the send routine through
''' G_SendRoutineEnableFlag, zeroes the received-sequence and AK baselines, marks a reset as in
''' progress with Loc_WritPageNo = 1 and starts tmrWaitTimeOut. Each tick waits until the command
''' queue is empty, then compares G_ProtocolResult's counters with those baselines to decide between
''' success, a receive timeout and further polling. Success, or a timeout during the reset, sets
''' sending back to 1 and closes the form, while tmrBlink flashes the status text meanwhile.
''' </summary>
Public Class FrmOYAKIRESET
    Private C_TITLE As String = "親機設定の初期化"
    Private C_MSG1 As String = "親機設定データを初期化します。"
    Private C_MSG2 As String = "よろしいですか。"

    Private Loc_STXETXSeqCnt As Integer
    Private Loc_AKFlag As Integer
    ''' <summary>
    ''' Nonzero while a reset is in flight: set to 1 when OK is pressed and cleared to 0 once it
    ''' succeeds or times out, which selects the messages and close behaviour in
    ''' tmrWaitTimeOut_Tick.
    ''' </summary>
    Private Loc_WritPageNo As Integer = 0

    ''' <summary>
    ''' The first tick waits one second after queuing the command; later ticks poll every 100 ms.
    ''' </summary>
    Private Const C_WAITRCVORTIMEOUT_1STINTERVAL As Integer = 1000 '最初の１秒待つ
    Private Const C_WAITRCVORTIMEOUT_INTERVAL As Integer = 100 '受信電文読込み待ちタイムアウト間隔
    Private Const C_WAITRCVORTIMEOUTCNT As Integer = 80
    Private Loc_WaitRcvorTimeoutCNT As Integer = 0

    Private Loc_MSG_00 As String = "処理が完了しました。"
    Private Loc_MSG_02 As String = "書込中....ページ:"

    Private Loc_MSG_END01 As String = "データ取得に失敗しました。"
    Private Loc_MSG_END02 As String = "データ書込に失敗しました。"
    Private Loc_MSG_END03 As String = "データ処理に失敗しました。"


#Region "画面制御"
    Private Sub DoInitScreen()
        '画面初期化
        txtBlinkMsg.Visible = False
        txtBlinkMsg.Text = ""

        DoDispScreen()

    End Sub
    Private Sub DoDispScreen()

    End Sub

#End Region

#Region "フォームイベント"
    Private Sub FrmOYAKIRESET_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
    End Sub

    Private Sub FrmOYAKIRESET_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
    End Sub

    Private Sub FrmOYAKIRESET_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '---------------------------------------------------
        Me.Icon = G_MyIcon
        '---------------------------------------------------

        '明示的にスタート位置を設定
        Call DoCenterForm(Me)


        '---------------------------------------------------
        Me.Text = C_TITLE
        ' DoSwitchingLanguage must run after these assignments, because for a nonzero G_Language
        ' it overwrites the title and label with English text, and lbl01 then shows only the first
        ' sentence.
        lbl01.Text = C_MSG1 & vbCrLf & C_MSG2
        Call DoSwitchingLanguage()
        '------------------------------------------------------

        Call DoInitScreen()

        'ラベル点滅設定
        With Me.tmrBlink
            ' Visibility toggles every 700 ms, so a non-empty message flashes with a period of 1.4
            ' seconds.
            .Interval = 700
            .Enabled = True
        End With

    End Sub
#End Region

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        '１．ライセンスチェック
        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) <> 0 Then
            ' A nonzero license result stops here, before OK is disabled or anything is queued.
            Exit Sub
        End If

        Call DoControlOnOff(False)

        ' Sending stays held at 0 until tmrWaitTimeOut_Tick sets it back to 1 on success or on a
        ' timeout during the reset.
        G_SendRoutineEnableFlag = 0

        ' Baselines for the tick's progress test: with both at 0, any received sequence count or
        ' AK flag above 0, such as a count of 1, is taken as the reply.
        Loc_STXETXSeqCnt = 0
        Loc_AKFlag = 0
        Loc_WritPageNo = 1

        '初期化サブルーチンをコールするコマンドを生成し、キューに登録する。
        Dim strSourceCMD As String
        strSourceCMD = DoMakeCMD_EP()
        ' The queue count reported for this request keeps tmrWaitTimeOut_Tick returning early
        ' until it drops to 0.
        Call DoSetQueueVelmeLinCMDREQ_OnlyOne(strSourceCMD)

        txtBlinkMsg.Text = G_MSG_WRITING_MSG
        txtBlinkMsg.Visible = True

        'GCM応答待ちタイムアウト設定
        Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
        tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_1STINTERVAL
        tmrWaitTimeOut.Enabled = True

    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub tmrBlink_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrBlink.Tick
        'メッセージラベル点滅

        '無メッセージの場合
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

    Private Sub tmrWaitTimeOut_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrWaitTimeOut.Tick
        'ＧＣＭ応答待ちタイムアウト


        '書込待ち中の場合
        If DoRetQueueCntVelmeLinCMDREQ() > 0 Then
            ' The timer stays enabled here, so the check repeats on the next tick until the queued
            ' command has left the queue.
            Exit Sub
        End If

        tmrWaitTimeOut.Enabled = False

        '書込要求中の時
        Dim intWaitRcvorTimeoutCNT As Integer

        Dim Loc_STXETXSeqCnt2 As Integer
        Dim Loc_AKFlag2 As Integer


        Loc_STXETXSeqCnt2 = G_ProtocolResult.DoGetReceived1SeqCnt()
        Loc_AKFlag2 = G_ProtocolResult.intVelmeLinAKFlag
        ' Either a newer received frame or a raised AK flag counts as completion.
        If Loc_STXETXSeqCnt2 > Loc_STXETXSeqCnt Or Loc_AKFlag2 > Loc_AKFlag Then
            intWaitRcvorTimeoutCNT = 0
        Else
            '応答がない場合
            If G_ProtocolResult.DoIsVelmeLinRecvTimeOut = True Then

                '処理中メッセージ消去
                Me.txtBlinkMsg.Text = ""
                txtBlinkMsg.Visible = False

                If Loc_WritPageNo > 0 Then

                    ' A receive timeout while a reset is in progress shows the write error,
                    ' resumes sending and closes the form.
                    G_SendRoutineEnableFlag = 1
                    MsgBox(Loc_MSG_END02, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, Me.Text)
                    Loc_WritPageNo = 0
                    Me.Close()

                Else
                    Dim Loc_MSG_END As String

                    ' In this branch Loc_WritPageNo is not above 0, so the data-processing message
                    ' is chosen and the form stays open with OK re-enabled.
                    If Loc_WritPageNo > 0 Then
                        Loc_MSG_END = Loc_MSG_END02
                    Else
                        Loc_MSG_END = Loc_MSG_END03
                    End If

                    '書込中にエラーの場合
                    MsgBox(Loc_MSG_END, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, Me.Text)

                    Call DoControlOnOff(True)

                End If

            Else
                '受信データ待ち
                '--------------------------------------------------------
                Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
                '--------------------------------------------------------
                tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_INTERVAL
                ' Neither a reply nor a timeout yet, so polling continues every 100 ms.
                tmrWaitTimeOut.Enabled = True

            End If

            Exit Sub
        End If


        '送信中止している場合は送信再開する。
        G_SendRoutineEnableFlag = 1

        ' After Close returns, the lines below still run, clearing the message and re-enabling OK.
        If Loc_WritPageNo > 0 Then
            Loc_WritPageNo = 0
            MsgBox(Loc_MSG_00, MsgBoxStyle.OkOnly, Me.Text)
            Me.Close()
        End If

        '初期化中メッセージ消去
        txtBlinkMsg.Text = ""
        txtBlinkMsg.Visible = False

        Call DoControlOnOff(True)


    End Sub

    Private Sub DoControlOnOff(ByVal bOnOff As Boolean)
        ' Only the OK button is toggled; Cancel stays enabled during the reset so the form can
        ' still be closed.
        btnOK.Enabled = bOnOff


    End Sub

    Private Sub DoSwitchingLanguage()
        '----------------------------------------------------
        '言語切替
        If G_Language <> 0 Then

            ' Any nonzero G_Language selects English; otherwise the Japanese defaults from the
            ' field initialisers remain.
            Loc_MSG_00 = "Processing completed."
            Loc_MSG_02 = "Writing....Page:"

            Loc_MSG_END01 = "Data acquisition failed."
            Loc_MSG_END02 = "Data write failed."
            Loc_MSG_END03 = "Data processing failed."

            Me.Text = "Initializing the base unit settings"

            lbl01.Text = "The base unit setting data is initialized."

            btnCancel.Text = "Exit"
            btnOK.Text = "Submit"
        End If
    End Sub
End Class
