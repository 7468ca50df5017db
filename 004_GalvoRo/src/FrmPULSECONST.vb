' Dialog that edits seven pulse-constant settings held in the shared G_PCT_* globals and reads
' them from or writes them to a device through a request queue. On load it copies the globals into
' the Loc_PCT_* snapshot, switches language and shows the values. Cancel and a timed-out write
' copy that snapshot back. OK validates the screen into the globals and queues a write; the read
' button queues a read. Both pause the shared send routine and start tmrWaitTimeOut, whose ticks
' wait for the queue to empty and then choose between a new reply, a protocol timeout or more
' polling, while FormClosed turns sending back on.
Option Explicit On

Public Class FrmPULSECONST
    ''' <summary>
    ''' Snapshot of the G_PCT_* globals, taken at load and again after a completed read; copying it
    ''' back undoes values that a validated OK press stored in the globals.
    ''' </summary>
    Dim Loc_PCT_PT           As Integer = 0          '//PT値 PULSECONST用
    Dim Loc_PCT_CT           As Integer = 0          '//CT値 PULSECONST用
    Dim Loc_PCT_PULSECONST   As Integer = 0          '//PULSECONST値 PULSECONST用
    Dim Loc_PCT_CYCLETIME    As Integer = 0          '//CYCLETIME値 PULSECONST用
    Dim Loc_PCT_MAXGRP       As Integer = 0          '//MAXGRP値 PULSECONST用
    Dim Loc_PCT_ACTIONMODE   As Integer = 0          '//動作モード PULSECONST用
    Dim Loc_PCT_CLOCKMODE    As Integer = 0          '//時計モード PULSECONST用

    ''' <summary>
    ''' Inclusive upper bounds used by validation, with 0 as the lower bound: PT, CT and CYCLETIME
    ''' accept 0..9999, PULSECONST 0..99999 and MAXGRP 0..99.
    ''' </summary>
    Private Const C_2DIGITSVAL As Integer = 99
    Private Const C_4DIGITSVAL As Integer = 9999
    Private Const C_5DIGITSVAL As Integer = 99999

    ''' <summary>
    ''' Baselines reset to 0 before each request; tmrWaitTimeOut_Tick treats a reply as new when the
    ''' received sequence count or AK flag rises above them.
    ''' </summary>
    Private Loc_STXETXSeqCnt As Integer              '//ブロードキャストシーケンス用
    Private Loc_AKFlag       As Integer              '//応答フラグ用
    ''' <summary>
    ''' Nonzero marks a pending read or write; the button handlers set them to 1 and
    ''' tmrWaitTimeOut_Tick clears them and uses them to pick the completion or failure action.
    ''' </summary>
    Private Loc_ReadPageNo   As Integer = 0
    Private Loc_WritPageNo   As Integer = 0

    '//応答wait用
    '//           timer   
    Private Const C_WAITRCVORTIMEOUT_1STINTERVAL As Integer = 1000      'msec
    ''' <summary>
    ''' The first tick comes 1000 ms after queuing; once the queue is empty and neither a reply nor
    ''' a timeout is seen, polling continues every 100 ms.
    ''' </summary>
    Private Const C_WAITRCVORTIMEOUT_INTERVAL    As Integer = 100      'msec
    Private Const C_WAITRCVORTIMEOUTCNT          As Integer = 80
    Private Loc_WaitRcvorTimeoutCNT As Integer = 0
    '//msgコード定義
    Dim Loc_MSG_00          As String = "登録が完了しました。"
    Dim Loc_MSG_01          As String = "読込中....ページ:"
    Dim Loc_MSG_02          As String = "書込中....ページ:"
    Dim Loc_MSG_ERR01       As String = "正しい値を入れてください。"
    '//メッセージコード定義
    Dim Loc_MSG_END01       As String = "データ取得に失敗しました。"
    Dim Loc_MSG_END02       As String = "データ書込に失敗しました。"
    Dim Loc_MSG_END03       As String = "データ処理に失敗しました。"

    '//プライベート 機能 -----------------------------------
    Private Sub DoCopyLoc2Global()
        ' Puts the snapshot back into the globals, so they again hold the values from load or from
        ' the last completed read.
        G_PCT_PT = Loc_PCT_PT
        G_PCT_CT = Loc_PCT_CT
        G_PCT_PULSECONST = Loc_PCT_PULSECONST
        G_PCT_CYCLETIME = Loc_PCT_CYCLETIME
        G_PCT_MAXGRP = Loc_PCT_MAXGRP
        G_PCT_ACTIONMODE = Loc_PCT_ACTIONMODE
        G_PCT_CLOCKMODE = Loc_PCT_CLOCKMODE
    End Sub
    Private Sub DoCopyGlobal2Loc()
        ' Takes the snapshot; called at load before any screen edits and after a read completes.
        Loc_PCT_PT = G_PCT_PT
        Loc_PCT_CT = G_PCT_CT
        Loc_PCT_PULSECONST = G_PCT_PULSECONST
        Loc_PCT_CYCLETIME = G_PCT_CYCLETIME
        Loc_PCT_MAXGRP = G_PCT_MAXGRP
        Loc_PCT_ACTIONMODE = G_PCT_ACTIONMODE
        Loc_PCT_CLOCKMODE = G_PCT_CLOCKMODE
    End Sub
    Private Sub DoNormalizeVal()

        '//PT値 PULSECONST用
        If (G_PCT_PT < 0 Or G_PCT_PT > C_4DIGITSVAL) Then
            G_PCT_PT = 0
        End If
        '//CT値 PULSECONST用
        If (Loc_PCT_CT < 0 Or Loc_PCT_CT > C_4DIGITSVAL) Then
            Loc_PCT_CT = 0
        End If
        '//PULSECONST値 PULSECONST用
        If (Loc_PCT_PULSECONST < 0 Or Loc_PCT_PULSECONST > C_5DIGITSVAL) Then
            Loc_PCT_PULSECONST = 0
        End If
        '//CYCLETIME値 PULSECONST用
        If (G_PCT_CYCLETIME < 0 Or G_PCT_CYCLETIME > C_4DIGITSVAL) Then
            G_PCT_CYCLETIME = 0
        End If
        '//MAXGRP値 PULSECONST用
        If (Loc_PCT_MAXGRP < 0 Or Loc_PCT_MAXGRP > C_2DIGITSVAL) Then
            Loc_PCT_MAXGRP = 0
        End If
        '//動作モード PULSECONST用
        If (G_PCT_ACTIONMODE < 0 Or G_PCT_ACTIONMODE > cmbACTIONMODE.Items.Count - 1) Then
            G_PCT_ACTIONMODE = 0
        End If
        '//時計モード PULSECONST用
        If (G_PCT_CLOCKMODE < 0 Or G_PCT_CLOCKMODE > cmbCLOCKMODE.Items.Count - 1) Then
            G_PCT_CLOCKMODE = 0
        End If
    End Sub
    ''' <summary>
    ''' Emptying the blink text makes tmrBlink keep the label hidden until a request sets a message.
    ''' </summary>
    Private Sub DoInitScreen()

        txtBlinkMsg.Visible = False
        txtBlinkMsg.Text = ""

        '//画面へ
        DoDispScreen()
    End Sub
    ''' <summary>
    ''' Shows the G_PCT_* globals in the text boxes and combo selections; called at load and after a
    ''' read completes.
    ''' </summary>
    Private Sub DoDispScreen()

        DoNormalizeVal()

        '//PT値 PULSECONST用
        txtPT.Text = (G_PCT_PT).ToString()
        '//CT値 PULSECONST用
        txtCT.Text = (G_PCT_CT).ToString()
        '//PULSECONST値 PULSECONST用
        txtPULSECONST.Text = (G_PCT_PULSECONST).ToString()
        '//CYCLETIME値 PULSECONST用
        txtCYCLETIME.Text = (G_PCT_CYCLETIME).ToString()
        '//MAXGRP値 PULSECONST用
        txtMAXGRP.Text = (G_PCT_MAXGRP).ToString()
        '//動作モード PULSECONST用
        cmbACTIONMODE.SelectedIndex = (G_PCT_ACTIONMODE)     '//文字をセット
        '//時計モード PULSECONST用
        cmbCLOCKMODE.SelectedIndex = (G_PCT_CLOCKMODE)     '//文字をセット

    End Sub
    ''' <summary>
    ''' Returns -1 at the first failing field, after showing the error and focusing that control, or
    ''' 0 after storing all seven values; the globals change only when every field passes.
    ''' </summary>
    Private Function DoGetScreen() As Integer

        Dim Loc_PT As Integer
        Dim Loc_CT As Integer
        Dim Loc_PULSECONST As Integer
        Dim Loc_CYCLETIME As Integer
        Dim Loc_MAXGRP As Integer
        Dim Loc_ACTIONMODE As Integer
        Dim Loc_CLOCKMODE As Integer

        ' Val reads only the leading number: empty or non-numeric text gives 0, and "12abc" gives
        ' 12. CInt rounds halves to even, so "2.5" gives 2, and text beyond the Integer range such
        ' as "3000000000" is first limited to the Integer range.
        Loc_PT = CInt(Math.Max(Math.Min(Val(txtPT.Text.Trim), Integer.MaxValue), Integer.MinValue))
        Loc_CT = CInt(Math.Max(Math.Min(Val(txtCT.Text.Trim), Integer.MaxValue), Integer.MinValue))
        Loc_PULSECONST = CInt(Math.Max(Math.Min(Val(txtPULSECONST.Text.Trim), Integer.MaxValue), Integer.MinValue))
        Loc_CYCLETIME = CInt(Math.Max(Math.Min(Val(txtCYCLETIME.Text.Trim), Integer.MaxValue), Integer.MinValue))
        Loc_MAXGRP = CInt(Math.Max(Math.Min(Val(txtMAXGRP.Text.Trim), Integer.MaxValue), Integer.MinValue))

        ' SelectedIndex is -1 when nothing is selected, which the mode checks below reject.
        Loc_ACTIONMODE = cmbACTIONMODE.SelectedIndex     '//選択中のインデックスを取得
        Loc_CLOCKMODE = cmbCLOCKMODE.SelectedIndex     '//選択中のインデックスを取得

        '//以上かを判定 入力値チェック
        '//PT値 PULSECONST用
        If (Loc_PT < 0 Or Loc_PT > C_4DIGITSVAL) Then
            DoErrMsg01()
            txtPT.Focus()
            Return -1
        End If
        '//CT値 PULSECONST用
        If (Loc_CT < 0 Or Loc_CT > C_4DIGITSVAL) Then
            DoErrMsg01()
            txtCT.Focus()
            Return -1
        End If
        '//PULSECONST値 PULSECONST用
        If (Loc_PULSECONST < 0 Or Loc_PULSECONST > C_5DIGITSVAL) Then
            DoErrMsg01()
            txtPULSECONST.Focus()
            Return -1
        End If
        '//CYCLETIME値 PULSECONST用
        If (Loc_CYCLETIME < 0 Or Loc_CYCLETIME > C_4DIGITSVAL) Then
            DoErrMsg01()
            txtCYCLETIME.Focus()
            Return -1
        End If
        '//MAXGRP値 PULSECONST用
        If (Loc_MAXGRP < 0 Or Loc_MAXGRP > C_2DIGITSVAL) Then
            DoErrMsg01()
            txtMAXGRP.Focus()
            Return -1
        End If
        '//動作モード PULSECONST用
        If (Loc_ACTIONMODE < 0 Or Loc_ACTIONMODE > C_2DIGITSVAL) Then
            DoErrMsg01()
            cmbACTIONMODE.Focus()
            Return -1
        End If
        '//時計モード PULSECONST用
        If (Loc_CLOCKMODE < 0 Or Loc_CLOCKMODE > C_2DIGITSVAL) Then
            DoErrMsg01()
            cmbCLOCKMODE.Focus()
            Return -1
        End If

        '//画面から取得した時は入力値のチェックをして
        '//グローバル変数に格納する
        '//PT値 PULSECONST用
        G_PCT_PT = Loc_PT
        '//CT値 PULSECONST用
        G_PCT_CT = Loc_CT
        '//PULSECONST値 PULSECONST用
        G_PCT_PULSECONST = Loc_PULSECONST
        '//CYCLETIME値 PULSECONST用
        G_PCT_CYCLETIME = Loc_CYCLETIME
        '//MAXGRP値 PULSECONST用
        G_PCT_MAXGRP = Loc_MAXGRP
        '//動作モード PULSECONST用
        G_PCT_ACTIONMODE = Loc_ACTIONMODE
        '//時計モード PULSECONST用
        G_PCT_CLOCKMODE = Loc_CLOCKMODE

        Return 0

    End Function
    Private Sub DoErrMsg01()
        MsgBox(Loc_MSG_ERR01, MsgBoxStyle.OkOnly, Text)
    End Sub

    '//イベントコントロール -----------------------------------

    Private Sub FrmPULSECONST_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub
    ''' <summary>
    ''' Runs on every close, including Cancel, a completed write and a timed-out write, and resumes
    ''' the send routine paused by the request buttons.
    ''' </summary>
    Private Sub FrmPULSECONST_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        '//送信再開
        G_SendRoutineEnableFlag = 1
    End Sub

    Private Sub FrmPULSECONST_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = G_MyIcon
        DoCenterForm(CType(Me, Form))

        DoCopyGlobal2Loc()
        ' Runs before DoInitScreen because clearing and refilling the combo lists would drop a
        ' selection made earlier.
        DoSwitchingLanguage()
        DoInitScreen()


        ' The blink timer runs for the life of the form and toggles the label only while it has
        ' text.
        tmrBlink.Interval = 700
        tmrBlink.Enabled = True
    End Sub
    ''' <summary>
    ''' Validates the screen into the globals, then queues one write command built from them and
    ''' waits on tmrWaitTimeOut.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Dim RetVal As Integer
        RetVal = DoGetScreen()
        If (0 <> RetVal) Then
            Return
        End If

        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) <> 0 Then
            Exit Sub
        End If

        '//操作中　コントロール不能
        DoControlOnOff(False)

        '//送信一時停止
        G_SendRoutineEnableFlag = 0
        '//一応 初期化
        Loc_STXETXSeqCnt = 0
        Loc_AKFlag = 0

        ' Marks a write as pending, so the tick shows the success message and closes, or on
        ' timeout restores the snapshot and closes.
        Loc_WritPageNo = 1


        Dim Loc_CMD As String
        '//MakeCMDをする    
        Loc_CMD = DoMakeCMD_PCTW(G_PCT_PT, G_PCT_CT, G_PCT_PULSECONST, G_PCT_CYCLETIME, G_PCT_MAXGRP, G_PCT_ACTIONMODE, G_PCT_CLOCKMODE)

        '//リクエストキューへ登録する   
        DoSetQueueVelmeLinCMDREQ_OnlyOne(Loc_CMD)

        txtBlinkMsg.Text = G_MSG_WRITING_MSG
        txtBlinkMsg.Visible = True
        '//応答wait
        '//リクエストがキューにある間
        Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT

        '//timerスタート
        tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_1STINTERVAL '//最初の一回
        ' Each tick returns early while the request is still queued, so this first 1000 ms
        ' interval repeats until the queue empties.
        tmrWaitTimeOut.Enabled = True

    End Sub

    ''' <summary>
    ''' Queues one read command and waits on tmrWaitTimeOut; unlike OK, nothing is read from the
    ''' screen first.
    ''' </summary>
    Private Sub btnGetNewVal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetNewVal.Click

        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) <> 0 Then
            Exit Sub
        End If

        '//操作中　コントロール不能
        DoControlOnOff(False)
        '//現在値取得
        DoSaveOYAKIPULSECONST()

        '//送信一時停止
        G_SendRoutineEnableFlag = 0
        '//一応 初期化
        Loc_STXETXSeqCnt = 0
        Loc_AKFlag = 0

        ' Marks a read as pending, so the tick copies, saves and shows the read values when a
        ' reply arrives.
        Loc_ReadPageNo = 1

        Dim Loc_CMD As String
        '//MakeCMDをする    
        Loc_CMD = DoMakeCMD_PCTR()

        '//リクエストキューへ登録する   
        DoSetQueueVelmeLinCMDREQ_OnlyOne(Loc_CMD)

        txtBlinkMsg.Text = G_MSG_READING_MSG
        txtBlinkMsg.Visible = True
        '//応答wait
        '//リクエストがキューにある間
        Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
        '//timerスタート
        tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_1STINTERVAL '//最初の一回
        tmrWaitTimeOut.Enabled = True

    End Sub

    ''' <summary>
    ''' Undoes any values a validated OK press stored in the globals, then closes; FormClosed
    ''' resumes sending.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        DoCopyLoc2Global()
        Close()

    End Sub

    ''' <summary>
    ''' With text present the label toggles every 700 ms, so it shows half the time; empty text
    ''' hides it on the next tick.
    ''' </summary>
    Private Sub tmrBlink_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrBlink.Tick

        If (txtBlinkMsg.Text = "") Then
            txtBlinkMsg.Visible = False
            Return
        End If

        If (txtBlinkMsg.Visible = True) Then
            txtBlinkMsg.Visible = False '//Labelを消す
        Else
            txtBlinkMsg.Visible = True  '//Labelを表示する
        End If
    End Sub
    Private Sub tmrWaitTimeOut_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrWaitTimeOut.Tick

        Dim RcvSeq As Integer
        Dim RcvFlag As Integer

        ' The timer stays enabled at its current interval while the request waits in the queue.
        If (DoRetQueueCntVelmeLinCMDREQ() > 0) Then
            Return
        End If

        '//一旦、timerを止める
        tmrWaitTimeOut.Enabled = False

        RcvSeq = G_ProtocolResult.DoGetReceived1SeqCnt()
        RcvFlag = G_ProtocolResult.intVelmeLinAKFlag

        ' Either counter rising above its baseline of 0 counts as a reply, and handling falls
        ' through to the completion code below.
        If ((RcvSeq > Loc_STXETXSeqCnt) Or _
            (RcvFlag > Loc_AKFlag)) Then
            '//新しい応答電文が来た場合
            Dim iret As Integer
            iret = 0
        Else
            '//新しい応答がまだ、来ていない場合

            If (G_ProtocolResult.DoIsVelmeLinRecvTimeOut) Then
                '//応答タイムアウトした場合

                txtBlinkMsg.Text = ""
                txtBlinkMsg.Visible = False

                ' A write that times out shows a message, puts G_PCT_* back and closes the dialog,
                ' and FormClosed turns sending back on. Only reads reach the messages below.
                If (Loc_WritPageNo > 0) Then
                    Loc_WritPageNo = 0
                    MsgBox(Loc_MSG_END02, MsgBoxStyle.Exclamation, Text)
                    DoCopyLoc2Global()
                    Me.Close()
                    Exit Sub
                End If
                Dim sMsg As String = vbNullString
                If (Loc_ReadPageNo > 0) Then
                    sMsg = Loc_MSG_END01
                ElseIf (Loc_WritPageNo > 0) Then
                    sMsg = Loc_MSG_END02
                Else
                    sMsg = Loc_MSG_END03
                End If
                MsgBox(sMsg, MsgBoxStyle.Exclamation, Text)

                ' The buttons come back after a read timeout so the user can try again.
                DoControlOnOff(True)

                Exit Sub
            Else
                '//まだ、タイムアウトしていない場合
                '//timerスタート
                Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
                tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_INTERVAL '//それ以降の時
                tmrWaitTimeOut.Enabled = True
                Exit Sub
            End If

        End If

        ' Sending resumes here for both a completed read and a completed write.
        G_SendRoutineEnableFlag = 1  '//送信再開
        '//既に受信メッセージがハンドリングされているので
        '//クリアする
        If (Loc_ReadPageNo > 0) Then
            Loc_ReadPageNo = 0

            '//取得した値を取りだして

            '//OPへ反映
            DoCopyGlobal2Loc()
            '// 設定保存
            DoSaveOYAKIPULSECONST()
            DoDispScreen()

        End If
        ' A completed write confirms and closes the dialog.
        If (Loc_WritPageNo > 0) Then
            Loc_WritPageNo = 0
            MsgBox(Loc_MSG_00, MsgBoxStyle.OkOnly, Me.Text)
            Me.Close()
        End If

        txtBlinkMsg.Text = ""
        txtBlinkMsg.Visible = False

        DoControlOnOff(True)

    End Sub

#Region "プライベート　機能"

    ''' <summary>
    ''' Only OK and the read button are switched; Cancel stays usable while a request is pending.
    ''' </summary>
    Private Sub DoControlOnOff(ByVal bOnOff As Boolean)

        btnOK.Enabled = bOnOff
        btnGetNewVal.Enabled = bOnOff

    End Sub
    Private Sub DoSwitchingLanguage()

        ' Language 0 keeps the designer's Japanese texts and combo items; any other value switches
        ' to English.
        If (G_Language = 0) Then
            Return
        End If

        '//msgコード定義
        Loc_MSG_00 = "Registration has been completed."
        Loc_MSG_01 = "Reading....Page:"
        Loc_MSG_02 = "Writing....Page:"
        Loc_MSG_ERR01 = "Enter the correct value."
        '//メッセージコード定義
        Loc_MSG_END01 = "Data acquisition failed."
        Loc_MSG_END02 = "Data write failed."
        Loc_MSG_END03 = "Data processing failed."

        Text = "Pulse Const Set"
        lbl01.Text = "PT value"
        lbl02.Text = "CT value"
        lbl03.Text = "Pulse constant"
        lbl04.Text = "Cycle Time"
        lbl05.Text = "Max Group"
        lbl06.Text = "Action Mode"
        lbl07.Text = "Clock Mode"

        ' Refilling sets the mode ranges that DoNormalizeVal reads through Items.Count: four
        ' action modes (indexes 0..3) and three clock modes (0..2).
        cmbACTIONMODE.Items.Clear()
        cmbACTIONMODE.Items.Add("Wired1")
        cmbACTIONMODE.Items.Add("Wired2")
        cmbACTIONMODE.Items.Add("Transport1")
        cmbACTIONMODE.Items.Add("Transport2")
        cmbCLOCKMODE.Items.Clear()
        cmbCLOCKMODE.Items.Add("50Hz")
        cmbCLOCKMODE.Items.Add("60Hz")
        cmbCLOCKMODE.Items.Add("External")

        btnGetNewVal.Text = "Get Current Val"
        btnCancel.Text = "Exit"
        btnOK.Text = "Submit"
    End Sub

#End Region

End Class
