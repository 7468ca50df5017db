''' <summary>
''' A form that lists the lines held in G_VelmeLinFileBuf, with the caption suffixed by G_IF_Msg and
''' G_IF_Msg2 shown in the status bar. On load it sets the icon and caption, centers itself, applies
''' the language, and then fills the list.
''' </summary>
Public Class FrmDispSingleList
    Private Sub DoInitScreen()

        ToolStripStatusLblMsg.Text = G_IF_Msg2

        Call DoDispData()

    End Sub

    '/// <summary>
    '/// 初期処理（FrmDispSingleListロード時の初期処理）を行う。
    '/// </summary>
    '/// <remarks></remarks>
    Private Sub FrmDispSingleList_Load( _
      ByVal sender As System.Object, _
      ByVal e As System.EventArgs _
    ) Handles MyBase.Load

        'タスクトレイアイコン
        Me.Icon = G_MyIcon
        ' Any non-zero G_Language makes DoSwitchingLanguage overwrite this caption, so that method
        ' re-appends G_IF_Msg itself.
        Me.Text = Me.Text & "(" & G_IF_Msg & ")"

        '画面の中央に位置する
        Call DoCenterForm(Me)

        '2012.10.05
        Call DoSwitchingLanguage()

        '/*************************/
        '/* 画面表示初期処理      */
        '/*************************/
        '2012.09.24
        Call DoInitScreen()


    End Sub

    '/// <summary>
    '///「戻る」ボタンを押下する。
    '/// </summary>
    '/// <param name="sender"></param>
    '/// <param name="e"></param>
    '/// <remarks></remarks>
    Private Sub btnOK_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
    ) Handles btnOK.Click
        '//2012.09.25
        Me.Close()

    End Sub

    Private Sub DoDispData()

        Dim iWl_i As Integer

        ' Clearing first keeps a repeated call from adding the lines twice.
        lstDisp.Items.Clear()

        ' The buffer is read from index 1, so a count of zero leaves the list empty.
        For iWl_i = 1 To G_VelmeLinFileBufCnt
            lstDisp.Items.Add(G_VelmeLinFileBuf(iWl_i))
        Next

    End Sub

    '/// <summary>
    '/// 言語設定
    '/// </summary>
    '/// <remarks></remarks>
    Private Sub DoSwitchingLanguage()
        '//2012.10.05

        '日本語処理
        If G_Language = 0 Then
            ' A value of 0 keeps the designer's Japanese texts, and any other value switches to
            ' English.
            Exit Sub
        End If

        '英語処理
        Me.Text = "RawData(" & G_IF_Msg & ")"

        Me.btnOK.Text = "Exit"

    End Sub

End Class
