''' <summary>
''' A dialog for choosing the current group number, kept in the shared G_CurrentGRPNo. On load it
''' fills the combo box with two-digit numbers from 0 to GC_GRPNO_MAX, normalizes the incoming
''' number, remembers it, selects it and shows that group's name. Each combo change writes the
''' shared number at once. OK stores the normalized selection and Cancel restores the remembered
''' one; on close the current-group info is saved only when the number differs from the one at
''' opening.
''' </summary>
Public Class FrmGRPSelect

    ''' <summary>
    ''' Stays -1 until DoInitScreen records the number in effect at opening; Cancel restores it and
    ''' FormClosed compares against it.
    ''' </summary>
    Private Loc_GrpNo As Integer = -1

    'GRP番号の正規化
    Private Function DoNormalizeGRPNo(ByVal intGRPNo As Integer) As Integer

        ' A negative number, including SelectedIndex -1 when nothing is selected, or one above
        ' G_FolderInfNum falls back to 0; with G_FolderInfNum 3, 5 becomes 0.
        If intGRPNo < 0 Then
            intGRPNo = 0
        End If
        If intGRPNo > G_FolderInfNum Then
            intGRPNo = 0
        End If

        Return intGRPNo
    End Function

    'GRP選択の初期動作
    Private Sub DoInitScreen()

        cmbGRP.Items.Clear()

        '使用可能な番号(0～)をコンボボックスにセットする
        For loc_Cnt As Integer = 0 To GC_GRPNO_MAX
            cmbGRP.Items.Add(loc_Cnt.ToString("00"))
        Next

        G_CurrentGRPNo = Me.DoNormalizeGRPNo(G_CurrentGRPNo)

        '呼出し時におけるGRP番号
        Loc_GrpNo = G_CurrentGRPNo

        '読み込まれたGRPを設定する
        cmbGRP.SelectedIndex = G_CurrentGRPNo

        ' Called directly because the SelectedIndexChanged handler exits without redisplay when
        ' the index equals G_CurrentGRPNo.
        DoDispScreen()
    End Sub

    'GRP名を表示
    Private Sub DoDispScreen()

        txtLocName.Text = DoMultiGRP_RetLocName(G_CurrentGRPNo)

    End Sub

    Private Sub FrmGRPSelect_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        'フォーム終了時におけるGRPチェック
        If G_CurrentGRPNo = Loc_GrpNo Then Exit Sub

        '現在のGRP情報をセーブする
        DoDataPath_SaveInf_CurrentGRP()
    End Sub

    Private Sub FrmGRPSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Icon = G_MyIcon

        Me.BackColor = G_bBackColoer
        Me.ForeColor = G_bForeColor

        DoCenterForm(Me)

        '言語切り替え
        DoSwitchingLanguage()

        DoInitScreen()
    End Sub

    '戻る
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        ' Needed because combo changes have already overwritten the shared number.
        G_CurrentGRPNo = Loc_GrpNo

        Me.Close()
    End Sub

    '登録
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Dim loc_SelNo As Integer = 0

        loc_SelNo = CInt(cmbGRP.SelectedIndex)

        '現在のGRP番号
        G_CurrentGRPNo = Me.DoNormalizeGRPNo(loc_SelNo)

        Me.Close()
    End Sub

    'コンボボックスでのGRP選択
    Private Sub cmbGRP_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbGRP.SelectedIndexChanged

        Dim loc_SelNo As Integer = 0

        loc_SelNo = cmbGRP.SelectedIndex

        loc_SelNo = Me.DoNormalizeGRPNo(loc_SelNo)
        ' Also skips the event raised while DoInitScreen sets SelectedIndex to the number already
        ' current.
        If loc_SelNo = G_CurrentGRPNo Then
            Exit Sub
        End If

        'GRPが切り替わった
        G_CurrentGRPNo = loc_SelNo
        DoDispScreen()

    End Sub

    '言語リソースファイルのセット
    Private Sub DoSwitchingLanguage()

        If G_Language = 0 Then Exit Sub

        '日本語以外の時

    End Sub
End Class
