' Edits five shared count settings, each limited to 0–99, and reads them from or writes them to
' the connected device through a queued command. On load the globals are copied into backup
' fields, the texts may switch to English, and the values are shown; Cancel copies the backup back
' into the globals before closing. Submit and Get Current Val both disable the buttons, clear the
' global send flag, mark a read or write as pending, queue one command and start the wait timer.
' The wait timer polls until the send queue is empty, then checks the shared protocol result for a
' reply or a receive timeout and finishes the pending operation either way. The send flag goes
' back to 1 on a reply and whenever the form closes.
Option Strict Off
Option Explicit On
Public Class FrmOYAKINOKOKISet
    '---------------------------------------------------------------------------
    'クラス名　：FrmOYAKINOKOKISet
    '
    '機能　　　：各種子機ＣＨ数設定メニュー画面クラス
    '
    '---------------------------------------------------------------------------

    ''[ローカル変数領域]-----------------------------------------------

    Dim Loc_OYAKINumKOKI_BACKUP As Integer = 0
    Dim Loc_ONDOTUKIKOKI_BACKUP As Integer = 0
    Dim Loc_POWERKOKI_BACKUP As Integer = 0
    Dim Loc_IPPANFUKAKOKI_BACKUP As Integer = 0
    Dim Loc_FUNSHAKOKI_BACKUP As Integer = 0
    ''' <summary>
    ''' Baselines for the reply check in tmrWaitTimeOut_Tick. Both are reset to 0 before each
    ''' request, and a received count or AK flag above them counts as an answer.
    ''' </summary>
    Dim Loc_STXETXSeqCnt As Integer
    Dim Loc_AKFlag As Integer
    ''' <summary>
    ''' A nonzero value marks which operation is pending. The wait timer uses it to pick the
    ''' completion path and the failure message, and clears both on completion or timeout.
    ''' </summary>
    Dim Loc_ReadPageNo As Integer = 0
    Dim Loc_WritPageNo As Integer = 0

    ''' <summary>
    ''' The first check waits 1 s after queueing. Later checks run every 0.1 s until a reply or a
    ''' receive timeout.
    ''' </summary>
    Private Const C_WAITRCVORTIMEOUT_1STINTERVAL As Integer = 1000  '1秒
    Private Const C_WAITRCVORTIMEOUT_INTERVAL As Integer = 100  '0.1秒
    Private Const C_WAITRCVORTIMEOUTCNT As Integer = 80 '0.1sec*80回(8秒)
    Dim Loc_WaitRcvorTimeoutCNT As Integer = 0

    ''' <summary>
    ''' Japanese defaults, replaced with English by DoSwitchingLanguage when G_Language is not 0.
    ''' </summary>
    Dim Loc_MSG_00 As String = "登録が完了しました。"
    Dim Loc_MSG_01 As String = "読込中....ページ:"
    Dim Loc_MSG_02 As String = "書込中....ページ:"
    Dim Loc_MSG_ERR01 As String = "正しい値を入れてください。"
    Dim Loc_MSG_END01 As String = "データ取得に失敗しました。"
    Dim Loc_MSG_END02 As String = "データ書込に失敗しました。"
    Dim Loc_MSG_END03 As String = "データ処理に失敗しました。"

    ''[ローカル関数領域]-----------------------------------------------

    Private Sub DoGlobal2Local()
        '-------------------------------------------------------------
        '機能:大域変数をバックアップする
        '引数: なし
        '戻値: なし
        '-------------------------------------------------------------
        Loc_OYAKINumKOKI_BACKUP = G_OYAKINumKOKI
        Loc_ONDOTUKIKOKI_BACKUP = G_ONDOTUKIKOKI
        Loc_POWERKOKI_BACKUP = G_POWERKOKI
        Loc_IPPANFUKAKOKI_BACKUP = G_IPPANFUKAKOKI
        Loc_FUNSHAKOKI_BACKUP = G_FUNSHAKOKI
    End Sub

    ''' <summary>
    ''' Only Cancel calls this. It undoes edits stored by DoGetScreen and returns the globals to the
    ''' values captured at load or at the last successful read.
    ''' </summary>
    Private Sub DoLocal2Global()
        '-------------------------------------------------------------
        '機能:バックアップを大域変数に書き込む
        '引数: なし
        '戻値: なし
        '-------------------------------------------------------------
        G_OYAKINumKOKI = Loc_OYAKINumKOKI_BACKUP
        G_ONDOTUKIKOKI = Loc_ONDOTUKIKOKI_BACKUP
        G_POWERKOKI = Loc_POWERKOKI_BACKUP
        G_IPPANFUKAKOKI = Loc_IPPANFUKAKOKI_BACKUP
        G_FUNSHAKOKI = Loc_FUNSHAKOKI_BACKUP

    End Sub


    Private Sub DoInitScreen()
        '-------------------------------------------------------------
        '機能:画面初期化
        '引数: なし
        '戻値: なし
        '-------------------------------------------------------------
        txtBlinkMsg.Visible = False
        txtBlinkMsg.Text = ""
        DoDispScreen()
    End Sub
    ''' <summary>
    ''' Negative globals are clamped to 0 in place before display, so showing the screen also
    ''' changes the shared values. The backup taken beforehand keeps the unclamped numbers, and
    ''' Cancel restores those.
    ''' </summary>
    Private Sub DoDispScreen()
        '-------------------------------------------------------------
        '機能:画面表示
        '引数: なし
        '戻値: なし
        '-------------------------------------------------------------
        If G_OYAKINumKOKI < 0 Then G_OYAKINumKOKI = 0 '初期化する
        If G_ONDOTUKIKOKI < 0 Then G_ONDOTUKIKOKI = 0
        If G_POWERKOKI < 0 Then G_POWERKOKI = 0
        If G_IPPANFUKAKOKI < 0 Then G_IPPANFUKAKOKI = 0
        If G_FUNSHAKOKI < 0 Then G_FUNSHAKOKI = 0
        txtOYAKINOKOKISUU.Text = G_OYAKINumKOKI.ToString
        txtONDOTUKIKOKI.Text = G_ONDOTUKIKOKI.ToString
        txtPOWERKOKI.Text = G_POWERKOKI.ToString
        txtIPPANFUKAKOKI.Text = G_IPPANFUKAKOKI.ToString
        txtFUNSHAKOKI.Text = G_FUNSHAKOKI.ToString

    End Sub


    ''' <summary>
    ''' Parses the five boxes and stores them in the globals only when every one is within 0–99. The
    ''' fields are checked in screen order; the first bad one shows the message, gets focus and
    ''' returns -1. For example, 5, 100, 3, 0, 0 stops at the second box.
    ''' </summary>
    Private Function DoGetScreen() As Integer
        '-------------------------------------------------------------
        '機能:画面取込
        '引数: なし
        '戻値: 0=OK, -1=NG
        '-------------------------------------------------------------
        Dim Loc_OYAKINumKOKI As Integer
        Dim Loc_ONDOTUKIKOKI As Integer
        Dim Loc_POWERKOKI As Integer
        Dim Loc_IPPANFUKAKOKI As Integer
        Dim Loc_FUNSHAKOKI As Integer
        Try
            Loc_OYAKINumKOKI = Val(txtOYAKINOKOKISUU.Text.Trim())
            Loc_ONDOTUKIKOKI = Val(txtONDOTUKIKOKI.Text.Trim())
            Loc_POWERKOKI = Val(txtPOWERKOKI.Text.Trim())
            Loc_IPPANFUKAKOKI = Val(txtIPPANFUKAKOKI.Text.Trim())
            Loc_FUNSHAKOKI = Val(txtFUNSHAKOKI.Text.Trim())
        Catch ex As OverflowException
            Call DoErrMsg01()
            Return -1
        End Try

        ' Val gives 0 for blank or non-numeric text, so such a field passes as 0, and "12abc"
        ' reads as 12. With Option Strict Off the Double is rounded to Integer, so "2.5" becomes
        ' 2. A value past the Integer range is refused with the error message.
        If (Loc_OYAKINumKOKI < 0 Or Loc_OYAKINumKOKI > 99) Then
            Call DoErrMsg01()
            txtOYAKINOKOKISUU.Focus()
            Return -1
        End If
        If (Loc_ONDOTUKIKOKI < 0 Or Loc_ONDOTUKIKOKI > 99) Then
            Call DoErrMsg01()
            txtONDOTUKIKOKI.Focus()
            Return -1
        End If
        If (Loc_POWERKOKI < 0 Or Loc_POWERKOKI > 99) Then
            Call DoErrMsg01()
            txtPOWERKOKI.Focus()
            Return -1
        End If
        If (Loc_IPPANFUKAKOKI < 0 Or Loc_IPPANFUKAKOKI > 99) Then
            Call DoErrMsg01()
            txtIPPANFUKAKOKI.Focus()
            Return -1
        End If
        If (Loc_FUNSHAKOKI < 0 Or Loc_FUNSHAKOKI > 99) Then
            Call DoErrMsg01()
            txtFUNSHAKOKI.Focus()
            Return -1
        End If
        ' Reached only after all five checks pass, so a rejected entry never leaves the globals
        ' partly updated.
        G_OYAKINumKOKI = Loc_OYAKINumKOKI
        G_ONDOTUKIKOKI = Loc_ONDOTUKIKOKI
        G_POWERKOKI = Loc_POWERKOKI
        G_IPPANFUKAKOKI = Loc_IPPANFUKAKOKI
        G_FUNSHAKOKI = Loc_FUNSHAKOKI


        Return 0
    End Function


    Private Sub DoErrMsg01()
        MsgBox(Loc_MSG_ERR01, MsgBoxStyle.OkOnly, Text)

    End Sub

    '-------------------------------------------------------------
    '機能:フォームアクティベート処理
    '引数:sender - イベントソース
    '           :e - イベントの根拠
    '戻値:なし
    '-------------------------------------------------------------
    Private Sub FrmOYAKINOKOKISet_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub


    '-------------------------------------------------------------
    '機能:フォームクローズ
    '引数:sender - イベントソース
    '           :e - イベントの根拠
    '戻値:なし
    '-------------------------------------------------------------
    Private Sub FrmOYAKINOKOKISet_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Re-enables the shared sending routine however the form closes, including after a timeout
        ' that left the flag at 0.
        G_SendRoutineEnableFlag = 1 '送信可にする
    End Sub

    '-------------------------------------------------------------
    '機能:フォームロード時処理
    '引数:sender - イベントソース
    '           :e - イベントの根拠
    '戻値:なし
    '-------------------------------------------------------------
    Private Sub FrmOYAKINOKOKISet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = G_MyIcon

        Call DoCenterForm(Me)

        '各種変数の初期化
        DoGlobal2Local()

        '2007.04.04 各言語対応
        Call DoSwitchingLanguage()
        '画面初期化
        Call DoInitScreen()

        ' Toggles the status text every 700 ms for the whole life of the form. When the text is
        ' empty, the tick just hides the box.
        tmrBlink.Interval = 700
        tmrBlink.Enabled = True
        Return

    End Sub


    '-------------------------------------------------------------
    '機能:登録クリック
    '引数:sender - イベントソース
    '           :e - イベントの根拠
    '戻値:なし
    '-------------------------------------------------------------
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim nRtn As Integer
        Dim Loc_HairetuNNN As String

        '画面取込
        nRtn = DoGetScreen()
        ' On success DoGetScreen has already written the globals. A failed license check below
        ' therefore leaves the screen values in them until Cancel restores the backup.
        If nRtn <> 0 Then
            Exit Sub
        End If

        'ライセンスチェック
        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) <> 0 Then
            Exit Sub
        End If

        '操作禁止
        Call DoControlOnOff(False)
        ' Cleared until a reply arrives or the form closes. A timeout does not set it back.
        G_SendRoutineEnableFlag = 0 '送信禁止にする
        Loc_STXETXSeqCnt = 0
        Loc_AKFlag = 0
        ' Marks a write as pending. On reply, the wait timer saves, confirms and closes the form
        ' instead of redisplaying.
        Loc_WritPageNo = 1

        '送信コマンド生成
        Loc_HairetuNNN = DoMakeCMD_E101CHW(G_OYAKINumKOKI, G_ONDOTUKIKOKI, _
                                                    G_POWERKOKI, _
                                                    G_IPPANFUKAKOKI, _
                                                    G_FUNSHAKOKI)

        'Beに送信queueセット
        Call DoSetQueueVelmeLinCMDREQ_OnlyOne(Loc_HairetuNNN)
        txtBlinkMsg.Text = G_MSG_WRITING_MSG
        txtBlinkMsg.Visible = True
        Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
        ' The longer first interval gives the queued command time to go out before polling starts.
        tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_1STINTERVAL
        tmrWaitTimeOut.Enabled = True
    End Sub


    '-------------------------------------------------------------
    '機能:現在値取得クリック
    '引数:sender - イベントソース
    '           :e - イベントの根拠
    '戻値:なし
    '-------------------------------------------------------------
    Private Sub btnGetNewVal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetNewVal.Click
        Dim Loc_HairetuNNN As String

        'ライセンスチェック
        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) <> 0 Then
            Exit Sub
        End If

        '操作禁止
        Call DoControlOnOff(False)
        G_SendRoutineEnableFlag = 0 '送信禁止にする
        Loc_STXETXSeqCnt = 0
        Loc_AKFlag = 0
        ' Marks a read as pending. No box is parsed, so any unsaved edits on screen are
        ' overwritten when the reply redisplays the globals.
        Loc_ReadPageNo = 1

        '送信コマンド生成
        Loc_HairetuNNN = DoMakeCMD_E101CHR()
        'Beに送信queueセット
        Call DoSetQueueVelmeLinCMDREQ_OnlyOne(Loc_HairetuNNN)
        txtBlinkMsg.Text = G_MSG_READING_MSG
        txtBlinkMsg.Visible = True
        Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
        tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_1STINTERVAL
        tmrWaitTimeOut.Enabled = True
    End Sub


    '-------------------------------------------------------------
    '機能:戻るクリック
    '引数:sender - イベントソース
    '           :e - イベントの根拠
    '戻値:なし
    '-------------------------------------------------------------
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        ' Restores the backup before closing, discarding anything DoGetScreen stored since the
        ' load or the last successful read.
        Call DoLocal2Global()

        Me.Close()
    End Sub

    '-------------------------------------------------------------
    '機能:ブリンク
    '引数:sender - イベントソース
    '           :e - イベントの根拠
    '戻値:なし
    '-------------------------------------------------------------
    Private Sub tmrBlink_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrBlink.Tick
        ' Empty text means nothing is pending, so the box stays hidden instead of toggling.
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

    '-------------------------------------------------------------
    '機能:不定周期(0.1秒毎)で起動 応答受信完了を待って処理
    '引数:sender - イベントソース
    '           :e - イベントの根拠
    '戻値:なし
    '-------------------------------------------------------------
    Private Sub tmrWaitTimeOut_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrWaitTimeOut.Tick
        Dim Loc_Cnt01 As Integer
        ' This local hides the field of the same name. That is why the comparison below reaches
        ' the baseline through Me.Loc_AKFlag.
        Dim Loc_AKFlag As Integer
        Dim msgtext As String

        ' While the command is still waiting in the send queue, nothing is checked. The timer
        ' stays enabled at its current interval and tries again.
        If DoRetQueueCntVelmeLinCMDREQ() > 0 Then
            Exit Sub
        End If

        ' Stopped so a slow MsgBox or completion step cannot be re-entered by further ticks. Each
        ' path below either re-enables the timer or ends the wait.
        tmrWaitTimeOut.Enabled = False '一旦タイマーを遮断する

        Loc_Cnt01 = G_ProtocolResult.DoGetReceived1SeqCnt()
        Loc_AKFlag = G_ProtocolResult.intVelmeLinAKFlag

        ' Either a newer received sequence count or a raised AK flag counts as an answer. For
        ' example, with the baseline at 0, a received count of 1 jumps to the completion block
        ' even if the AK flag is 0.
        If Loc_Cnt01 > Me.Loc_STXETXSeqCnt Or Loc_AKFlag > Me.Loc_AKFlag Then
            '正常データ受信時処理
            GoTo Label01
        End If

        'タイムアウト判定
        If G_ProtocolResult.DoIsVelmeLinRecvTimeOut() Then
            ' On a receive timeout, a pending read is reported ahead of a write and both markers
            ' are cleared. The buttons come back, but the send flag stays 0.
            txtBlinkMsg.Text = ""
            txtBlinkMsg.Visible = False
            If Loc_ReadPageNo > 0 Then
                msgtext = Loc_MSG_END01
            ElseIf Loc_WritPageNo > 0 Then
                msgtext = Loc_MSG_END02
            Else
                msgtext = Loc_MSG_END03
            End If
            Loc_ReadPageNo = 0
            Loc_WritPageNo = 0
            MsgBox(msgtext, MsgBoxStyle.Exclamation, Text)


            Call DoControlOnOff(True)
            Exit Sub
        End If

        '待ちタイムアウトに達してない場合
        Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
        tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_INTERVAL
        tmrWaitTimeOut.Enabled = True
        Exit Sub

Label01:
        G_SendRoutineEnableFlag = 1 '送信可にする

        ' For a read, the values now in the globals become the new backup, so Cancel no longer
        ' returns to those seen at load. They are then saved and shown.
        If Loc_ReadPageNo > 0 Then
            Loc_ReadPageNo = 0
            Call DoGlobal2Local()
            Call DoSaveNumKOKIinOYAKI()
            Call DoDispScreen()
        End If
        ' A write that is answered ends with the confirmation message and closes the form. Closing
        ' also raises FormClosed, which sets the send flag again.
        If Loc_WritPageNo > 0 Then
            Loc_WritPageNo = 0
            Call DoSaveNumKOKIinOYAKI()
            MsgBox(Loc_MSG_00, MsgBoxStyle.OkOnly, Text)
            Me.Close()
        End If
        txtBlinkMsg.Text = ""
        txtBlinkMsg.Visible = False
        Call DoControlOnOff(True)

    End Sub

    ''' <summary>
    ''' Turned off while a request is pending. This stops a second command being queued and keeps
    ''' Cancel from restoring the backup mid-transfer.
    ''' </summary>
    Private Sub DoControlOnOff(ByVal bOnOff As Boolean)

        btnOK.Enabled = bOnOff
        btnCancel.Enabled = bOnOff
        btnGetNewVal.Enabled = bOnOff

    End Sub

    ''' <summary>
    ''' Runs once from Load, before the screen is initialised. A G_Language of 0 keeps the Japanese
    ''' texts from the field initialisers; any other value switches messages, caption, labels and
    ''' button texts to English.
    ''' </summary>
    Private Sub DoSwitchingLanguage()
        '-------------------------------------------------------------
        '機能:各言語別に表示を切り替える
        '引数:なし
        '戻値:なし
        '-------------------------------------------------------------

        If G_Language = 0 Then Exit Sub

        '-------------------------------------------------------------
        'メッセージ類設定
        '-------------------------------------------------------------
        Loc_MSG_00 = "Registration has been completed." '"登録が完了しました。"
        Loc_MSG_01 = "Reading....Page:" '"読込中....ページ:"
        Loc_MSG_02 = "Writing....Page:" '"書込中....ページ:"
        Loc_MSG_ERR01 = "Enter the correct value." '"正しい値を入れてください。"
        Loc_MSG_END01 = "Data acquisition failed." '"データ取得に失敗しました。"
        Loc_MSG_END02 = "Data write failed." '"データ書込に失敗しました。"
        Loc_MSG_END03 = "Data processing failed." '"データ処理に失敗しました。"

        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '表題（フォームのタイトル）文字列設定
        Text = "Number of Control SubEquipt setting" '"各種子機ＣＨ数設定"
        '/////////////
        lbl01.Text = "MaxCH:AC to Control" '"空調機制御子機最大数"
        '/////////////
        lbl02.Text = "MaxCH:TemperatureEquipt" '"温度対応子機最大数"

        '/////////////
        lbl03.Text = "MaxCH:PowerMeasure" '"電力計測子機最大数"

        '/////////////
        lbl04.Text = "MaxCH:GeneralLoad Equipt" '"一般負荷装置最大数"
        '/////////////
        lbl05.Text = "MaxCH:Water Inject Dev" '"水噴射装置最大数"
        '/////////////
        btnGetNewVal.Text = "Get Current Val" '"現在値取得"
        btnCancel.Text = "Exit" '"戻る"
        btnOK.Text = "Submit" '"登録"

    End Sub
End Class
