''' <summary>
''' Lets the user choose which slave channels are present, in one of two modes fixed when the form
''' loads: normal mode works on G_KOKI_ExistFlag, and temperature mode works on
''' G_ONDOKOKI_ExistFlag. On load, the shared request flag is copied into Loc_ONDOKOKI_Flag and
''' reset. The list then gets one checkbox per channel from 1 to G_NumKOKI, ticked from that mode's
''' array. OK requires at least one tick, writes the ticks back as 1 or 0, and calls the matching
''' save routine before closing. Cancel closes without writing.
''' </summary>
Public Class FrmCHSet

    'Add Ver2.5.7 Start ONDOKOKI ＣＨ有無設定
    Dim Loc_ONDOKOKI_Flag As Integer = 0
    ''' <summary>
    ''' Window titles for the two modes are fields rather than constants because DoSwitchingLanguage
    ''' may overwrite both before Load picks one.
    ''' </summary>
    Dim Loc_MyTitle_NORMAL As String = "子機有無セット"
    Dim Loc_MyTitle_ONDOKOKI As String = "温度子機有無セット"
    'Add Ver2.5.7 End

    '****************************************************************
    '* データ表示
    '****************************************************************
    Private Sub DoInitScreen()
        Dim wCnt As Integer

        For wCnt = 1 To G_NumKOKI Step 1
            ' Channel numbers are 1-based while list items are 0-based, so channel n sits at index
            ' n-1; e.g. channel 3 named X shows as "03.X".
            CheckedListBox1.Items.Add(wCnt.ToString("00") & "." & G_ChName(wCnt))
        Next

        '現在値表示
        Call DoDispScreen()

    End Sub

    Private Sub DoDispScreen()

        Dim wCnt As Integer

        For wCnt = 1 To G_NumKOKI
            ' The ticks mirror whichever flag array this mode owns; the other array is not read
            ' here.
            If Loc_ONDOKOKI_Flag = 0 Then
                If G_KOKI_ExistFlag(wCnt) Then
                    CheckedListBox1.SetItemChecked(wCnt - 1, True)
                Else
                    CheckedListBox1.SetItemChecked(wCnt - 1, False)
                End If
            Else
                If G_ONDOKOKI_ExistFlag(wCnt) Then
                    CheckedListBox1.SetItemChecked(wCnt - 1, True)
                Else
                    CheckedListBox1.SetItemChecked(wCnt - 1, False)
                End If
            End If
        Next

    End Sub

    Private Function DoGetScreen() As Integer

        Dim wCnt As Integer
        Dim wOKCnt As Integer
        Dim wItemChk As Boolean

        wOKCnt = 0
        For wCnt = 1 To G_NumKOKI
            wItemChk = CheckedListBox1.GetItemChecked(wCnt - 1)
            If wItemChk Then
                wOKCnt = wOKCnt + 1
            End If
        Next

        ' With nothing ticked, the method returns -2 before touching any flag array, so the stored
        ' settings stay as they were and btnOK keeps the form open.
        If wOKCnt < 1 Then
            MsgBox("少なくとも１CHを指定してくだささい。", MsgBoxStyle.OkOnly, Me.Text)
            btnCheckALOn.Focus()
            Return -2
        End If

        ' Every channel is rewritten, so an unticked box clears a channel that was present before.
        For wCnt = 1 To G_NumKOKI
            wItemChk = CheckedListBox1.GetItemChecked(wCnt - 1)
            'Chg Ver2.5.7 Start

            If Loc_ONDOKOKI_Flag = 0 Then
                If wItemChk Then
                    G_KOKI_ExistFlag(wCnt) = 1
                    wOKCnt = wOKCnt + 1
                Else
                    G_KOKI_ExistFlag(wCnt) = 0
                End If
            Else
                If wItemChk Then
                    G_ONDOKOKI_ExistFlag(wCnt) = 1
                    wOKCnt = wOKCnt + 1
                Else
                    G_ONDOKOKI_ExistFlag(wCnt) = 0
                End If
            End If
            'Chg Ver2.5.7 End
        Next

        Return 0

    End Function

    Private Sub FrmCHSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = G_MyIcon

        Call DoCenterForm(Me)

        ' This runs before the title is chosen below, because it replaces both title fields when
        ' G_Language is not 0.
        Call DoSwitchingLanguage()

        'Add Ver2.5.7 Start ONDOKOKI ＣＨ有無設定
        '温度子機処理フラグ取得
        Loc_ONDOKOKI_Flag = G_IF_ONDOKOKI_Flag
        ' The shared request flag is consumed here and reset to 0, so a caller must set it before
        ' each opening, and later openings default to normal mode.
        G_IF_ONDOKOKI_Flag = 0

        Call DoInitScreen()

        If Loc_ONDOKOKI_Flag = 0 Then
            Me.Text = Loc_MyTitle_NORMAL
        Else
            Me.Text = Loc_MyTitle_ONDOKOKI
        End If
        'Add Ver2.5.7 End

    End Sub

    ''' <summary>
    ''' Double-clicking this label opens FrmSecretSet modally and disposes it once it is closed.
    ''' </summary>
    Private Sub lblSecretFunc_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSecretFunc.DoubleClick
        Dim wfrmSecretSet As New FrmSecretSet
        wfrmSecretSet.ShowDialog()
        wfrmSecretSet.Dispose()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        If DoGetScreen() <> 0 Then
            Exit Sub
        End If

        If Loc_ONDOKOKI_Flag = 0 Then
            ' Saving happens only after DoGetScreen has written the ticks into the flag array of
            ' the same mode.
            Call DoSaveKOKIExistFlag()
        Else
            Call DoSaveONDOKOKIExistFlag()
        End If

        Me.Close()

    End Sub

    Private Sub btnCheckALOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckALOff.Click
        Dim wcnt As Integer
        For wcnt = 1 To G_NumKOKI
            CheckedListBox1.SetItemChecked(wcnt - 1, False)
        Next
    End Sub

    Private Sub btnCheckALOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckALOn.Click
        Dim wcnt As Integer
        For wcnt = 1 To G_NumKOKI
            CheckedListBox1.SetItemChecked(wcnt - 1, True)
        Next
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    'Add Ver2.7.0 Start ENGLISH
    ''' <summary>
    ''' ENGLISH
    ''' ラベル・タイトル名などの表示を切り替える
    ''' </summary>
    Private Sub DoSwitchingLanguage()

        If G_Language = 0 Then Exit Sub

        Loc_MyTitle_NORMAL = "SlaveDevive Setting"
        Loc_MyTitle_ONDOKOKI = "Temperature SlaveDevice Setting"

        'Label
        btnCheckALOff.Text = "All Check Off"
        btnCheckALOn.Text = "All Check On"
        btnCancel.Text = "Exit"
        btnOK.Text = "OK"

    End Sub
    'Add Ver2.7.0 End ENGLISH

End Class
