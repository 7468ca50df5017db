''' <summary>
''' A settings dialog for the slave-device count, the power factor, the automatic previous-day and
''' previous-month acquisition, the mail switches, startup auto-connect and the daily disconnect and
''' reconnect times. On load it saves the current monthly-mail choice, sets the language-dependent
''' labels, then fills the controls from global variables. While filling them it also rewrites some
''' of those globals, clamping them to 0 or 1 or zeroing them. OK runs DoGetScreenData, which checks
''' every field and writes the globals only when all checks pass, then calls the save routines. If
''' monthly mail has just been switched on, it also clears the previous month's event data.
''' </summary>
Public Class FrmBaseInfSet

    ''' <summary>
    ''' The hour fields share C_ERR_MSG3 and the minute fields share C_ERR_MSG4, so the return code
    ''' of DoGetScreenData is what tells fields with the same message apart.
    ''' </summary>
    Const C_ERR_MSG1 As String = "正しい子機数を入れてください。"
    Const C_ERR_MSG2 As String = "正しい力率を入れてください。"
    Const C_ERR_MSG3 As String = "正しい「時」を入れてください。"
    Const C_ERR_MSG4 As String = "正しい「分」を入れてください。"

    ''' <summary>
    ''' Captured in the Load handler before DoInitScreen runs, because DoInitScreen may force
    ''' G_MonthlyMail to 0. btnOK_Click compares against it to spot a change from off to on.
    ''' </summary>
    Dim Loc_MonthlyMail As Integer = 0                  ' 月次メール選択(初期値)退避

    ''' <summary>
    ''' Writes globals as well as controls: flags become 0 or 1 so they can serve as combo indexes,
    ''' and features whose option flag is 0 are reset to 0.
    ''' </summary>
    Private Sub DoInitScreen()
        '----------------------------------------
        ' 画面初期表示
        '----------------------------------------
        If G_LastDayAutoRecvOPTION1 > 0 And G_LastMonAutoRecvOPTION2 > 0 Then
            Me.Text &= "  (AUTO-ON)"
        End If
        ' With the option off, the day values are zeroed so the disabled controls show "none" and
        ' 0:0, and OK then writes those zeros back.
        If G_LastDayAutoRecvOPTION1 = 0 Then
            G_LastDayAutoRecv = 0
            G_LastDayAutoHOUR = 0
            G_LastDayAutoMINU = 0
        End If
        If G_LastMonAutoRecvOPTION2 = 0 Then
            G_LastMonthAutoRecv = 0
        End If
        ' 子機数
        txtNumKOKI.Text = G_KOKISUU00.ToString
        ' 力率
        txtRIKIRITU.Text = G_RIKIRITU.ToString
        ' 時前日データ自動取得
        txtHOUR.Text = G_LastDayAutoHOUR.ToString
        ' 分前日データ自動取得
        txtMINUTE.Text = G_LastDayAutoMINU.ToString
        ' 時切断時間
        txtHOURDisConn.Text = G_AutoDisConnHOUR.ToString
        ' 分切断時間
        txtMINUDisConn.Text = G_AutoDisConnMINU.ToString
        ' 時接続時間
        txtHOURConnect.Text = G_AutoConnectHOUR.ToString
        ' 分接続時間
        txtMINUConnect.Text = G_AutoConnectMINU.ToString
        ' 前日データ自動取得
        cmbLastDayAutoRead.Items.Clear()
        ' Item order is the contract: index 0 means off and index 1 means on, so SelectedIndex
        ' maps straight onto the stored flag.
        cmbLastDayAutoRead.Items.Add(G_MSG_NONE_MSG)
        cmbLastDayAutoRead.Items.Add(G_MSG_EXIS_MSG)
        ' Any nonzero value, such as 2 or -1, becomes 1, which keeps SelectedIndex inside the two
        ' items; an index out of range would throw.
        If G_LastDayAutoRecv <> 0 Then G_LastDayAutoRecv = 1
        cmbLastDayAutoRead.SelectedIndex = G_LastDayAutoRecv
        ' 前月データ自動取得
        cmbLastMonthAutoRead.Items.Clear()
        cmbLastMonthAutoRead.Items.Add(G_MSG_NONE_MSG)
        cmbLastMonthAutoRead.Items.Add(G_MSG_EXIS_MSG)
        If G_LastMonthAutoRecv <> 0 Then G_LastMonthAutoRecv = 1
        cmbLastMonthAutoRead.SelectedIndex = G_LastMonthAutoRecv
        ' 月次メール自動送信
        cmbMonthlyMail.Items.Clear()
        cmbMonthlyMail.Items.Add(G_MSG_NONE_MSG)
        cmbMonthlyMail.Items.Add(G_MSG_EXIS_MSG)
        ' アラームメール自動送信
        cmbAlarmMail.Items.Clear()
        cmbAlarmMail.Items.Add(G_MSG_NONE_MSG)
        cmbAlarmMail.Items.Add(G_MSG_EXIS_MSG)
        ' Without a mail license, both mail flags are forced to 0 and the combos are locked, so OK
        ' can only store 0 for them.
        Select Case G_HaveMailLicense      ' ライセンスを持っているか
            Case 0                      ' ライセンス無し
                G_MonthlyMail = 0       ' 初期値 無し
                cmbMonthlyMail.SelectedIndex = G_MonthlyMail
                cmbMonthlyMail.Enabled = False      ' SelectedIndex変更後
                G_AlarmMail = 0       ' 初期値 無し
                cmbAlarmMail.SelectedIndex = G_AlarmMail
                cmbAlarmMail.Enabled = False      ' SelectedIndex変更後

            Case Else                   ' ライセンス有
                If G_MonthlyMail <> 0 Then G_MonthlyMail = 1
                cmbMonthlyMail.SelectedIndex = G_MonthlyMail
                cmbMonthlyMail.Enabled = True      ' SelectedIndex変更後

                If G_AlarmMail <> 0 Then G_AlarmMail = 1
                cmbAlarmMail.SelectedIndex = G_AlarmMail
                cmbAlarmMail.Enabled = True      ' SelectedIndex変更後
        End Select
        ' 起動時自動接続
        cmbAutoConnect.Items.Clear()
        cmbAutoConnect.Items.Add(G_MSG_NONE_MSG)
        cmbAutoConnect.Items.Add(G_MSG_EXIS_MSG)
        ' Clamped the same way as the acquisition flags so that the index stays 0 or 1.
        If G_AutoConnect <> 0 Then G_AutoConnect = 1
        cmbAutoConnect.SelectedIndex = G_AutoConnect
        '------------------------------
        ' オプション 
        '------------------------------
        ' 前日データ自動取得不可
        If G_LastDayAutoRecvOPTION1 = 0 Then    ' 不可
            cmbLastDayAutoRead.Enabled = False      ' SelectedIndex変更後
            txtHOUR.Enabled = False
            txtMINUTE.Enabled = False
        End If
        ' 前月データ自動取得ができるか？
        If G_LastMonAutoRecvOPTION2 = 0 Then    ' 不可
            cmbLastMonthAutoRead.Enabled = False    ' SelectedIndex変更後
        End If
    End Sub

    ''' <summary>
    ''' Returns 0 on success, or -1 to -9 for the first field that fails; a failure shows a message
    ''' and moves focus to that field, and no global is touched until every check has passed.
    ''' </summary>
    Private Function DoGetScreenData() As Integer
        '----------------------------------------
        '入力データ収集
        '----------------------------------------
        Dim KOKISUU00 As Integer    ' 子機数
        Dim RIKIRITU As Integer     ' 力率
        Dim LastDayAutoHourVal As Integer
        Dim LastDayAutoMINUVal As Integer
        Dim HourDisConnVal As Integer   ' 「切断」にする時間 時
        Dim MINUDisConnVal As Integer   ' 「切断」にする時間 分
        Dim HourConnectVal As Integer   ' 「接続」にする時間 時
        Dim MINUConnectVal As Integer   ' 「接続」にする時間 分

        '子機数
        KOKISUU00 = ValToInt(txtNumKOKI.Text.Trim)
        ' 力率
        RIKIRITU = ValToInt(txtRIKIRITU.Text.Trim)
        '時 前日データ自動取得時刻
        LastDayAutoHourVal = ValToInt(txtHOUR.Text.Trim)
        '分 前日データ自動取得時刻
        LastDayAutoMINUVal = ValToInt(txtMINUTE.Text.Trim)
        '時 「切断」にする時間
        HourDisConnVal = ValToInt(txtHOURDisConn.Text.Trim)
        '分 「切断」にする時間
        MINUDisConnVal = ValToInt(txtMINUDisConn.Text.Trim)
        '時 「接続」にする時間
        HourConnectVal = ValToInt(txtHOURConnect.Text.Trim)
        '分 「接続」にする時間
        MINUConnectVal = ValToInt(txtMINUConnect.Text.Trim)

        '
        ' 入力チェック
        '
        ' --子機数
        If KOKISUU00 < 1 Then
            MsgBox(C_ERR_MSG1, MsgBoxStyle.Exclamation, Me.Text)
            Me.txtNumKOKI.Focus()
            Return -1
        End If
        ' The accepted range is 1 to 89; 0 returns -1 and 90 returns -2.
        If KOKISUU00 > 89 Then
            MsgBox(C_ERR_MSG1, MsgBoxStyle.Exclamation, Me.Text)
            Me.txtNumKOKI.Focus()
            Return -2
        End If
        ' -- 力率
        If RIKIRITU < 1 Then
            MsgBox(C_ERR_MSG2, MsgBoxStyle.Exclamation, Me.Text)
            Me.txtRIKIRITU.Focus()
            Return -3
        End If
        ' --数値型データ
        '時 前日データ自動取得時刻
        If LastDayAutoHourVal < 0 OrElse LastDayAutoHourVal > 23 Then
            MsgBox(C_ERR_MSG3, MsgBoxStyle.Exclamation, Me.Text)
            Me.txtHOUR.Focus()
            Return -4
        End If
        ' 分
        If LastDayAutoMINUVal < 0 OrElse LastDayAutoMINUVal > 59 Then
            MsgBox(C_ERR_MSG4, MsgBoxStyle.Exclamation, Me.Text)
            Me.txtMINUTE.Focus()
            Return -5
        End If
        ' 接続時間

        '時 「切断」にする時間
        If HourDisConnVal < 0 OrElse HourDisConnVal > 23 Then
            MsgBox(C_ERR_MSG3, MsgBoxStyle.Exclamation, Me.Text)
            Me.txtHOURDisConn.Focus()
            Return -6
        End If
        '分 「切断」にする時間
        If MINUDisConnVal < 0 OrElse MINUDisConnVal > 59 Then
            MsgBox(C_ERR_MSG4, MsgBoxStyle.Exclamation, Me.Text)
            Me.txtMINUDisConn.Focus()
            Return -7
        End If
        '時 「接続」にする時間
        If HourConnectVal < 0 OrElse HourConnectVal > 23 Then
            MsgBox(C_ERR_MSG3, MsgBoxStyle.Exclamation, Me.Text)
            Me.txtHOURConnect.Focus()
            Return -8
        End If
        '分 「接続」にする時間
        If MINUConnectVal < 0 OrElse MINUConnectVal > 59 Then
            MsgBox(C_ERR_MSG4, MsgBoxStyle.Exclamation, Me.Text)
            Me.txtMINUConnect.Focus()
            Return -9
        End If
        '
        ' 収集
        '
        'Set変数 のデータをメモリへ
        G_LastDayAutoHOUR = LastDayAutoHourVal
        G_LastDayAutoMINU = LastDayAutoMINUVal
        'コンボボックスの番号をメモリへ
        G_LastDayAutoRecv = cmbLastDayAutoRead.SelectedIndex
        G_LastMonthAutoRecv = cmbLastMonthAutoRead.SelectedIndex
        G_AutoConnect = cmbAutoConnect.SelectedIndex    ' 起動時自動接続
        G_MonthlyMail = cmbMonthlyMail.SelectedIndex    ' 月次メール自動送信
        G_AlarmMail = cmbAlarmMail.SelectedIndex        ' アラームメール自動送信
        ' 切断する時刻,再接続する時刻をメモリ内へ
        G_AutoDisConnHOUR = HourDisConnVal
        G_AutoDisConnMINU = MINUDisConnVal
        G_AutoConnectHOUR = HourConnectVal
        G_AutoConnectMINU = MINUConnectVal

        ' The same count goes into both G_KOKISUU00 and G_NumKOKI.
        G_KOKISUU00 = KOKISUU00
        ' 子機数
        G_NumKOKI = KOKISUU00
        ' 力率
        G_RIKIRITU = RIKIRITU
        ' 力率
        G_PowerRate = G_RIKIRITU / 100.0

        Return 0
    End Function

    ''' <summary>
    ''' Val reads the leading numeric part of the text. The result is clamped before CInt, so
    ''' "9999999999" yields Integer.MaxValue instead of raising an overflow, and CInt rounds halves
    ''' to even ("2.5" gives 2, "3.5" gives 4).
    ''' </summary>
    Private Function ValToInt(ByVal s As String) As Integer
        Dim v As Double = Val(s)
        If v > Integer.MaxValue Then Return Integer.MaxValue
        If v < Integer.MinValue Then Return Integer.MinValue
        Return CInt(v)
    End Function

    Private Sub FrmKOKISet_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        '----------------------------------------
        ' 画面クローズ処理
        '----------------------------------------
    End Sub

    ''' <summary>
    ''' The order matters: Loc_MonthlyMail is saved first, then DoSwitchingLanguage sets the title,
    ''' then DoInitScreen may append "(AUTO-ON)" to it.
    ''' </summary>
    Private Sub FrmKOKISet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '----------------------------------------
        ' 画面ロード処理
        '----------------------------------------
        '
        Me.Icon = G_MyIcon
        DoCenterForm(Me)            ' 画面の中央化
        Loc_MonthlyMail = G_MonthlyMail         ' 月次メール選択(初期値)を退避
        '-- 表示文字の切り分け
        DoSwitchingLanguage()
        '-- 初期画面表示
        DoInitScreen()

    End Sub

    ''' <summary>
    ''' Closes without calling DoGetScreenData, so edits are not stored, although DoInitScreen has
    ''' already normalized some globals on load.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        '----------------------------------------
        'キャンセルボタン押下
        '----------------------------------------
        '
        Me.Close()
    End Sub

    ''' <summary>
    ''' The save routines run only after DoGetScreenData has put the validated values into the
    ''' globals.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        '----------------------------------------
        'OKボタン押下
        '----------------------------------------
        Dim Ret As Integer
        '入力データ収集
        Ret = DoGetScreenData()
        ' On a validation failure the dialog stays open, with focus already moved to the bad
        ' field.
        If Ret <> 0 Then Exit Sub
        ' 子機数他、保存
        Call DoSaveNumKOKI()
        Call DoSaveRIKIRITU()
        ' その他設定項目保存
        DoSaveEtcBaseInf()
        DoSaveEtcBaseInf2()
        ' 月次メール「送信」にした時の処理
        If (Loc_MonthlyMail = 0) And (G_MonthlyMail = 1) Then
            ' 前月データを取得した瞬間(20XXXYY1;0000)の
            ' 年月のファイルにすでに内容がある場合は、
            ' 内容をクリアする。
            ' 無いと取得した瞬間に月次メールを送信してしまうため
            Call DoSaveEventInf1_LastMonthCLEAR()
        End If
        ' 画面クローズ
        Me.Close()

    End Sub

    ''' <summary>
    ''' An 18-point font applied only to the English labels; with Japanese, the designer font is
    ''' kept.
    ''' </summary>
    Dim pf18 As New Font("MS GOTHIC", 18)

    Private Sub DoSwitchingLanguage()
        ' Any nonzero G_Language switches to the English texts; 0 leaves the designer's text
        ' untouched.
        If G_Language <> 0 Then
            With Me
                .Text = "Configuration"
            End With
            lbl01.Text = "Number of SlaveDevice"
            lbl02.Text = "Power factor"
            lbl03.Text = "Auto on the prev day"
            lbl04.Text = "Acquisition time"
            lbl05.Text = "Auto on the prev month"
            lbl06.Text = "Monthly mail"
            lbl07.Text = "Auto connect at startup"
            lbl08.Text = "Disconnect time"
            lbl09.Text = "Reconnect time"
            lbl10.Text = "Send Alarm mail"
            lbl22.Text = "H"
            lbl23.Text = "M"
            lbl24.Text = "H"
            lbl25.Text = "M"
            lbl26.Text = "H"
            lbl27.Text = "M"

            ' Only the captions change; the buttons' handlers stay the same.
            Me.btnCancel.Text = "Exit"
            Me.btnOK.Text = "Submit"

            lbl01.Font = pf18
            lbl02.Font = pf18
            lbl03.Font = pf18
            lbl04.Font = pf18
            lbl05.Font = pf18
            lbl06.Font = pf18
            lbl07.Font = pf18
            lbl08.Font = pf18
            lbl09.Font = pf18
            lbl10.Font = pf18
        End If
    End Sub

End Class
