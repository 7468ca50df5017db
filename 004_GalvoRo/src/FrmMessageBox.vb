''' <summary>
''' Shows the message in G_IF_Msg as a modal-style prompt and passes the user's choice back to the
''' caller through G_IF_SUBFORMRESULT. On load the result is reset to 0, the form is centred,
''' English captions are applied when G_Language is not 0, and the button set is chosen from
''' G_MSGBOX_Type. Either OK button sets the result to 1 before closing, while Cancel closes and
''' leaves it at 0. The caller must fill G_IF_Msg and G_MSGBOX_Type before showing the form, and
''' read G_IF_SUBFORMRESULT after it closes.
''' </summary>
Public Class FrmMessageBox

    '==========================================================================
    '  ローカル Function: 画面初期化処理
    '==========================================================================
    Private Sub DoInitScreen()

        ' OKオンリーかOKCANCELか
        If G_MSGBOX_Type = 1 Then
            ' Type 1 shows only btnOKOnly, so the only way to answer is to confirm. Any other type
            ' value falls to the Else branch.
            btnOK.Visible = False
            btnOKOnly.Visible = True
            btnCancel.Visible = False
        Else
            ' Any value other than 1 gives the OK/Cancel pair. Cancel closes without calling
            ' DoSubmitProc, so the result stays at the 0 set in Load.
            btnOK.Visible = True
            btnOKOnly.Visible = False
            btnCancel.Visible = True
        End If

        DoDispScreen()

    End Sub

    '==========================================================================
    '  ローカル Function: 画面表示処理
    '==========================================================================
    Private Sub DoDispScreen()

        ' The text is read once during load, so changing G_IF_Msg later does not update the label.
        lblMsg.Text = G_IF_Msg

    End Sub

    '==========================================================================
    ' * ローカル Flow:フォーム FormClosed 処理
    '==========================================================================
    Private Sub FrmMessageBox_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    '==========================================================================
    ' * ローカル Flow:フォームアクティブ処理
    '==========================================================================
    Private Sub FrmMessageBox_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub

    '==========================================================================
    ' * ローカル Flow:フォームロード処理
    '==========================================================================
    Private Sub FrmMessageBox_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'アイコンを設定する
        Me.Icon = G_MyIcon

        ' サブフォーム制御フラグクリア
        G_IF_SUBFORMRESULT = 0

        ' フォームセンタリング
        DoCenterForm(Me)

        ' 言語対応
        DoSwitchingLanguage()

        ' 画面初期化処理
        DoInitScreen()

    End Sub

    '==========================================================================
    '  ローカル Function: 親へ渡す結果処理
    '==========================================================================
    Private Sub DoSubmitProc()

        ' 1 is the only value this form writes besides the 0 from Load. A caller that sees 1 knows
        ' an OK button was pressed.
        G_IF_SUBFORMRESULT = 1

    End Sub

    '==========================================================================
    ' * ローカル Flow:戻るボタンクリック処理
    '==========================================================================
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closing here leaves G_IF_SUBFORMRESULT at 0. Closing the form any other way has the same
        ' result.
        Me.Close()
    End Sub

    '==========================================================================
    ' * ローカル Flow:決定ボタンクリック処理
    '==========================================================================
    Private Sub btnOKOnly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOKOnly.Click
        DoSubmitProc()
        Me.Close()
    End Sub

    '==========================================================================
    ' * ローカル Flow:決定ボタンクリック処理
    '==========================================================================
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        DoSubmitProc()
        Me.Close()
    End Sub

    '==========================================================================
    ' * ローカル Function:言語対応内容表示
    ' 　　仮引数  : なし
    ' 　　戻り値  : なし
    '==========================================================================
    Private Sub DoSwitchingLanguage()

        ' 0 keeps the Japanese captions set in the designer. Any other value switches to English.
        If G_Language = 0 Then
            Exit Sub
        End If

        ' 画面タイトル
        Me.Text = "Message"

        ' コントロール類
        btnCancel.Text = "Exit"
        btnOK.Text = "Submit"

        btnOKOnly.Text = "Submit"
    End Sub

End Class
