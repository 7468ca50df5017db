''' <summary>
''' Shows a dialog that either checks a typed ID and password against the values held in ModIDPASS
''' or, on first use, registers new ones. On load, the form picks its mode from
''' ModIDPASS.DoIsFirstTimeIDPASS, copies the stored values into local fields and lays out the
''' screen for that mode. OK trims and validates the input. In authentication mode it then compares
''' the input with the globals; in registration mode it checks the confirmation, writes the values
''' back and saves them. Skip saves with G_ID2 set to "NOID2". OK and Skip report success through
''' ModIF.G_IF_SUBFORMRESULT = 1, while Cancel ends the whole application.
''' </summary>
Public Class FrmIDPASS

    '----------------------------------------------------------------------
    '   定数
    '----------------------------------------------------------------------
    Const C_TITLE_REGIST    As String = "ID/パスワード登録"
    Const C_TITLE_AUTH      As String = "認証"

    '----------------------------------------------------------------------
    '   ローカル変数
    '----------------------------------------------------------------------
    Private Loc_ID          As String = ""
    Private Loc_Password    As String = ""
    Private Loc_Password2   As String = ""
    ''' <summary>
    ''' Any nonzero value selects the registration layout and logic; only zero means authentication.
    ''' </summary>
    Private Loc_RegistMode  As Integer = 0      ' 0...AUTH, 1...REGIST

    ' グローバルエリア　--> ローカルエリア
    Private Sub DoGlobal2Local()
        ' DoGetScreenData later overwrites the ID and password with the typed text.
        Loc_ID = ModIDPASS.G_ID
        Loc_Password = ModIDPASS.G_Password
        Loc_Password2 = ModIDPASS.G_Password2
    End Sub

    ' ローカルエリア --> グローバルエリア
    Private Sub DoLocal2Global()
        ' Called only after DoCheckInput passes, so DoSaveIDPASSInf persists the validated values.
        ModIDPASS.G_ID = Loc_ID
        ModIDPASS.G_Password = Loc_Password
        ModIDPASS.G_Password2 = Loc_Password2
    End Sub

    ' 初期化
    Private Sub DoInitScreen()

        ' The confirmation box and Skip are shown only when registering, so DoCheckInput's
        ' confirmation check is never reached while that box is hidden.
        If Loc_RegistMode <> 0 Then
            Me.Text = C_TITLE_REGIST
            Me.btnSKIP.Visible = True
            Me.lbl03.Visible = True
            Me.txtPasswordConfirm.Visible = True
            Me.btnOK.Text = "登録"
        Else
            Me.Text = C_TITLE_AUTH
            Me.btnSKIP.Visible = False
            Me.lbl03.Visible = False
            Me.txtPasswordConfirm.Visible = False
            Me.btnOK.Text = "決定"
        End If

        ' All boxes are cleared, so stored values are never displayed.
        Me.txtUserID.Text = ""
        Me.txtPassword.Text = ""
        Me.txtPasswordConfirm.Text = ""

    End Sub

    ' 画面からデータ取込み
    Private Function DoGetScreenData() As Integer

        ' ID
        Loc_ID = Me.txtUserID.Text.Trim

        ' Password
        Loc_Password = Me.txtPassword.Text.Trim

        ' Input is trimmed first, so whitespace-only entries such as "   " count as empty; the
        ' caller only tests for a nonzero result.
        If Loc_ID = "" Then
            DoERRMSG1()
            Me.txtUserID.Focus()
            Return -1
        End If

        If Loc_Password = "" Then
            DoERRMSG1()
            Me.txtPassword.Focus()
            Return -2
        End If

        Return 0

    End Function

    ' 画面入力チェック
    Private Function DoCheckInput() As Integer

        ' The password is re-read from its box here, and on a mismatch focus goes to the first
        ' password box rather than the confirmation box.
        Loc_Password2 = Me.txtPasswordConfirm.Text.Trim

        If Loc_Password2 = "" Then
            DoERRMSG1()
            Me.txtPasswordConfirm.Focus()
            Return -3
        End If

        Loc_Password = Me.txtPassword.Text.Trim

        If Loc_Password <> Loc_Password2 Then
            DoERRMSG2()
            Me.txtPassword.Focus()
            Return -4
        End If

        Return 0

    End Function

    ' 入力エラーメッセージ　（正しいアイテムを入力してください。）
    Private Sub DoERRMSG1()

        MsgBox("正しいアイテムを入力してください。", MsgBoxStyle.Critical, Me.Text)

    End Sub

    ' 入力エラーメッセージ　（入力したパスワードは一致しません。）
    Private Sub DoERRMSG2()

        MsgBox("入力したパスワードは一致しません。", MsgBoxStyle.Critical, Me.Text)

    End Sub

    ' 入力エラーメッセージ　（ID/Passwordエラー。再入力して下さい。）
    Private Sub DoERRMSG10()

        MsgBox("IDまたはパスワードが間違っています。", MsgBoxStyle.Critical, Me.Text)

    End Sub

    ' Form load
    Private Sub FrmIDPASS_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = ModDemandWatch.G_MyIcon

        ' The result defaults to cancel, so closing the window any other way leaves 0.
        ModIF.G_IF_SUBFORMRESULT = 0            ' 0: Cancel,  1: OK

        Loc_RegistMode = ModIDPASS.DoIsFirstTimeIDPASS()        ' 0: Maybe not 1st time.  OTHERS: First time.

        ' Center Form
        ModDemandWatch.DoCenterForm(Me)

        ' ローカルエリアにコピー
        DoGlobal2Local()

        ' 初期化
        DoInitScreen()


    End Sub

    ' OK Button
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        ' In authentication mode, a mismatch keeps the form open. The comparison is against the
        ' globals directly, not the local copies.
        If DoGetScreenData() <> 0 Then Exit Sub

        If Loc_RegistMode = 0 Then
            If Loc_ID <> ModIDPASS.G_ID Or Loc_Password <> ModIDPASS.G_Password Then
                DoERRMSG10()
                Me.txtUserID.Focus()
                Exit Sub
            End If
        Else
            ' A failed confirmation exits before anything is written or saved.
            If DoCheckInput() <> 0 Then Exit Sub

            ' ローカルエリアにコピー
            DoLocal2Global()

            ' ID2 => ID
            ModIDPASS.G_ID2 = "ID"

            ' 新規　ID/PASSを保存する
            ModIDPASS.DoSaveIDPASSInf()

        End If

        ' 認証成功
        ModIF.G_IF_SUBFORMRESULT = 1

        ' Function Close
        Me.Close()

    End Sub

    ' SKIP Button
    Private Sub btnSKIP_Click(sender As Object, e As EventArgs) Handles btnSKIP.Click

        ' ID2 => NOID2
        ModIDPASS.G_ID2 = "NOID2"

        ' 新規　ID/PASSを保存する
        ModIDPASS.DoSaveIDPASSInf()

        ' 認証成功
        ModIF.G_IF_SUBFORMRESULT = 1

        ' Function Close
        Me.Close()

    End Sub

    ' Cancel button
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        End
    End Sub
End Class
