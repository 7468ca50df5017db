''' <summary>
''' Edits three data-acquisition receive settings held in program-wide globals: a receive timeout, a
''' retry count before skipping, and a maximum skip count. On load, the form applies the English
''' texts when the language setting asks for them, then copies the globals into local fields and the
''' three text boxes. When OK is pressed, the form trims and range-checks the boxes and writes the
''' globals back only if every check passes. The save routine then runs and the form closes. Cancel
''' and the restore-defaults button never touch the globals.
''' </summary>
Public Class FrmGetDataParaSet
    Private Const C_SKIPCOUNT_MSG = "(999=スキップなし)エコデータ取得中にエラー発生時、スキップまでの時間"
    ''' <summary>
    ''' Timeout in the unit the user edits, seconds by the English label. The global holds ten times
    ''' this value.
    ''' </summary>
    Private Loc_Recv_TimeOut_Cnt As Integer
    Private Loc_RecvData_RetryCntToSkip As Integer               'データ受信でのエラー時リトライ回数(スキップまで)
    Private Loc_RecvData_RetrySkipMaxCnt As Integer              '〃の回数のMAXｶｳﾝﾀ
    Private pf14 As New Font("MS GOTHIC", 14)
    Private Sub DoInitScreen()
        ToolStripStatusLblMsg.Text = ""
        DoDispScreen()
    End Sub

    ''' <summary>
    ''' The timeout is shown after integer division by 10, so a stored 85 displays as 8, and
    ''' pressing OK would save it back as 80.
    ''' </summary>
    Private Sub DoDispScreen()
        '-------------------------------------------------------------------------------
        '   機能：画面表示
        '   引数：なし
        '   戻値：なし
        '-------------------------------------------------------------------------------
        Loc_Recv_TimeOut_Cnt = G_Recv_EcoDataTimeOut_Cnt \ 10
        Loc_RecvData_RetryCntToSkip = G_RecvData_RetryCntToSkip              'データ受信でのエラー時リトライ回数(スキップまで)
        Loc_RecvData_RetrySkipMaxCnt = G_RecvData_RetrySkipMaxCnt             '〃の回数のMAXｶｳﾝﾀ


        txtRcvTimeOut.Text = Loc_Recv_TimeOut_Cnt.ToString
        txtRetryUntilSkip.Text = Loc_RecvData_RetryCntToSkip.ToString
        txtSkipMaxCnt.Text = Loc_RecvData_RetrySkipMaxCnt.ToString
    End Sub

    ''' <summary>
    ''' Checks run in screen order and stop at the first bad box, which gets the message and the
    ''' focus. The globals are written only after all checks pass, so a rejected entry leaves them
    ''' unchanged.
    ''' </summary>
    Private Function DoGetScreen() As Integer
        '-------------------------------------------------------------------------------
        '   機能：画面値チェック
        '   引数：なし
        '   戻値：0=OK other=NG
        '-------------------------------------------------------------------------------
        DoGetScreen = -1

        ' The trimmed text is written back, so the box shows exactly the value that is checked.
        txtRcvTimeOut.Text = txtRcvTimeOut.Text.Trim
        txtRetryUntilSkip.Text = txtRetryUntilSkip.Text.Trim
        txtSkipMaxCnt.Text = txtSkipMaxCnt.Text.Trim

        ' Only emptiness is tested for the timeout here; bad text in it is caught later by its
        ' range check.
        If txtRcvTimeOut.Text = "" Then
            DoDispErrBox1()
            txtRcvTimeOut.Focus()
            Exit Function
        End If



        If txtRetryUntilSkip.Text = "" OrElse Not IsNumeric(txtRetryUntilSkip.Text) Then
            DoDispErrBox1()
            txtRetryUntilSkip.Focus()
            Exit Function
        End If
        If txtSkipMaxCnt.Text = "" OrElse Not IsNumeric(txtSkipMaxCnt.Text) Then
            DoDispErrBox1()
            txtSkipMaxCnt.Focus()
            Exit Function
        End If

        ' Val reads only the leading number, so text such as "abc" becomes 0. That is rejected for
        ' the timeout by the range check and for the two counts by the numeric check above.
        Loc_Recv_TimeOut_Cnt = Val(txtRcvTimeOut.Text)
        Loc_RecvData_RetryCntToSkip = Val(txtRetryUntilSkip.Text)
        Loc_RecvData_RetrySkipMaxCnt = Val(txtSkipMaxCnt.Text)

        ' The timeout must be 3 to 60000 and is saved as 30 to 600000. Both counts accept 0.
        If Loc_Recv_TimeOut_Cnt < 3 Or Loc_Recv_TimeOut_Cnt > 60000 Then
            DoDispErrBox1()
            txtRcvTimeOut.Focus()
            Exit Function
        End If

        If Loc_RecvData_RetryCntToSkip < 0 Or Loc_RecvData_RetryCntToSkip > 60000 Then
            DoDispErrBox1()
            txtRetryUntilSkip.Focus()
            Exit Function
        End If
        If Loc_RecvData_RetrySkipMaxCnt < 0 Or Loc_RecvData_RetrySkipMaxCnt > 60000 Then
            DoDispErrBox1()
            txtSkipMaxCnt.Focus()
            Exit Function
        End If
        ' The value is multiplied by 10 to undo the display division: an entry of 5 is stored as
        ' 50.
        G_Recv_EcoDataTimeOut_Cnt = Loc_Recv_TimeOut_Cnt * 10
        G_RecvData_RetryCntToSkip = Loc_RecvData_RetryCntToSkip  'データ受信でのエラー時リトライ回数(スキップまで)
        G_RecvData_RetrySkipMaxCnt = Loc_RecvData_RetrySkipMaxCnt           '〃の回数のMAXｶｳﾝﾀ

        DoGetScreen = 0

    End Function


    ''' <summary>
    ''' One message serves every rejected box; the caller chooses which box gets the focus.
    ''' </summary>
    Private Sub DoDispErrBox1()
        MsgBox("正しい値を入れてください。", MsgBoxStyle.Exclamation, Me.Text)
    End Sub

    '    '-------------------------------------------------------------------------------
    'テキストボックス　フォカス取得時
    Private Sub TextBox_Enter(sender As Object, e As System.EventArgs) Handles txtRcvTimeOut.Enter, txtRetryUntilSkip.Enter, txtSkipMaxCnt.Enter
        '-------------------------------------------------------------------------------
        CType(sender, TextBox).SelectAll()
        ' SelectAll on entry means typing replaces the old value instead of appending to it.
        CType(sender, TextBox).BackColor = Color.White
    End Sub
    '    '-------------------------------------------------------------------------------
    'テキストボックス　キーダウン時
    Private Sub TextBox_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtRcvTimeOut.KeyDown, txtRetryUntilSkip.KeyDown, txtSkipMaxCnt.KeyDown
        '-------------------------------------------------------------------------------
        Select Case e.KeyCode
            ' Enter and Down act like Tab to move to the next control; Up sends Shift+Tab to move
            ' back.
            Case Keys.Return, Keys.Down
                SendKeys.Send("{TAB}")
            Case Keys.Up
                SendKeys.Send("+{TAB}")
            ' Escape is caught but does nothing.
            Case Keys.Escape
        End Select
    End Sub

    '    '-------------------------------------------------------------------------------
    'フォーム(画面)　キーダウン時
    Private Sub Form_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        '-------------------------------------------------------------------------------
        Select Case e.KeyCode
            ' These function keys are marked handled so they go no further; F5, F7, F8, F11 and
            ' F12 are not listed and pass through.
            Case Keys.F1
                e.Handled = True
            Case Keys.F2
                e.Handled = True
            Case Keys.F3
                e.Handled = True
            Case Keys.F4
                e.Handled = True
            Case Keys.F6
                e.Handled = True
            Case Keys.F9
                e.Handled = True
            Case Keys.F10
                e.Handled = True
        End Select
    End Sub

    '    '-------------------------------------------------------------------------------
    'フォーム(画面)　クローズ時
    Private Sub FrmGetDataParaSet_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        '-------------------------------------------------------------------------------
        pf14.Dispose()
    End Sub


    Private Sub FrmGetDataParaSet_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Icon = G_MyIcon
        DoCenterForm(Me)


        ' Language switching runs before the values are filled in, and it changes only texts and
        ' fonts.
        DoSwitchingLanguage()
        DoInitScreen()
    End Sub

    Private Sub btnSetBack_Click(sender As System.Object, e As System.EventArgs) Handles btnSetBack.Click
        ' 80 is the stored form of the 8-second default. Retries and maximum skips both default to
        ' 0. Only the boxes change here; the globals change when OK is pressed.
        txtRcvTimeOut.Text = "8"
        txtRetryUntilSkip.Text = "0"              'データ受信でのエラー時リトライ回数(スキップまで)
        txtSkipMaxCnt.Text = "0"             '〃の回数のMAXｶｳﾝﾀ
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        Dim i As Integer

        ' A nonzero result means a box was rejected, so the form stays open for correction and
        ' nothing is saved.
        i = DoGetScreen()
        If i <> 0 Then
            Exit Sub
        End If
        ' Runs only after DoGetScreen has updated the globals, so it sees the new values.
        DoSaveProtocolRetryTimeoutVal()
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        ' Closes without reading the boxes, so any edits are discarded.
        Me.Close()
    End Sub
    Private Sub DoSwitchingLanguage()
        '------------------------------------------------------------------------
        '言語切替
        '------------------------------------------------------------------------

        If G_Language = 0 Then
            ' Language 0 keeps the designer's texts and fonts.
            Exit Sub
        End If
        ' Every relabelled control shares the single pf14 font, which is disposed when the form
        ' closes.
        btnSetBack.Font = pf14
        lbl01.Font = pf14 : lbl02.Font = pf14 : lbl03.Font = pf14 : lbl21.Font = pf14 : lbl22.Font = pf14 : lbl23.Font = pf14
        Me.Text = "Data acquisition parameter setting"

        lbl01.Text = "Timeout"
        lbl02.Text = "Numb of retries until skip" : lbl03.Text = "Maximum skip count"
        lbl21.Text = "Sec" : lbl22.Text = "times" : lbl23.Text = "times"
        btnSetBack.Text = "Restore to specified val"
        btnCancel.Text = "Exit"
        btnOK.Text = "OK"

    End Sub
End Class
