' Shows the contents of two data files side by side in a left and a right list, each chosen by its
' own year, month, day and channel fields, so that two days or two channels can be compared. Load
' copies the shared G_IF_ date and channel into both panels' Loc_ fields, fills the combos, and
' starts a one-second one-shot timer that reads G_IF_FullPath into both lists. The previous and
' next buttons then step a panel's day (rolling over month and year) or its channel, and trigger
' that panel's reload. Every read goes through DoReadAndDisp, which loads one file into the shared
' G_VelmeLinFileBuf and copies it into the chosen list or lists, with a blinking wait message
' shown meanwhile.
Option Compare Text
Public Class FrmDispDataECO
    ''' <summary>
    ''' Wait text shown blinking during a read; DoSwitchingLanguage replaces it with G_COMMON(11)
    ''' when G_Language is not 0.
    ''' </summary>
    Private C_MSG1 As String = "データ読込中です、しばらくお待ちください．．．"
    ''' <summary>
    ''' Left panel's current selection, copied from the G_IF_ values in Load, so these starting
    ''' numbers only hold until the form loads.
    ''' </summary>
    Private Loc_YYYY As Integer = 2017
    Private Loc_MM As Integer = 1
    Private Loc_DD As Integer = 1
    Private Loc_CHNO As Integer = 1
    ''' <summary>
    ''' Right panel's selection, kept apart from the left one so each panel can be moved on its own.
    ''' </summary>
    Private Loc_YYYY2 As Integer = 2017
    Private Loc_MM2 As Integer = 1
    Private Loc_DD2 As Integer = 1
    Private Loc_CHNO2 As Integer = 1
    ''' <summary>
    ''' Number of items the left day combo is filled with; recomputed by KSPRetNumberOfDate whenever
    ''' the left year or month changes.
    ''' </summary>
    Private Loc_NumDayPerMonth As Integer = 31
    Private Loc_NumDayPerMonth2 As Integer = 31
    ''' <summary>
    ''' Set to 0 while Load fills the controls and to 1 at the end of DoInitScreen; the year
    ''' TextChanged handlers do nothing while it is 0.
    ''' </summary>
    Private Loc_EnableTextChangedProc As Integer = 0
    ''' <summary>
    ''' Status text put in lblMSG during a read when G_Debug is 0; replaced by G_COMMON(12) in
    ''' DoSwitchingLanguage.
    ''' </summary>
    Private MSG1 As String = "処理中です、しばらく待ちください．．．"

    '==============================================================
    '  概要  ：　画面項目の初期化
    '  戻り値：　
    '  備考  ：  
    '==============================================================
    Private Sub DoInitScreen()

        txtBlinkMSG.Text = ""
        lblMSG.Text = ""
        'コンボの再セット

        cmbMM.Items.Clear()
        For I As Integer = 1 To 12
            cmbMM.Items.Add(I.ToString("00"))
            cmbMM2.Items.Add(I.ToString("00"))
        Next
        ' The day combos are filled from Loc_NumDayPerMonth and Loc_NumDayPerMonth2, so Load must
        ' compute those before calling this.
        Call DoRefillComboDD()
        Call DoRefillComboDD2()
        cmbCHNO.Items.Clear()
        ' Channels run 1 to G_NumKOKI, shown as "01", "02" and so on, so item index is channel
        ' minus 1.
        For I As Integer = 1 To G_NumKOKI
            cmbCHNO.Items.Add(I.ToString("00"))
            cmbCHNO2.Items.Add(I.ToString("00"))
        Next

        '初期値をセット
        txtYYYY.Text = Loc_YYYY.ToString("0000")
        cmbMM.Text = Loc_MM.ToString("00")
        cmbDD.Text = Loc_DD.ToString("00")
        cmbCHNO.Text = Loc_CHNO.ToString("00")
        txtYYYY2.Text = Loc_YYYY2.ToString("0000")
        cmbMM2.Text = Loc_MM2.ToString("00")
        cmbDD2.Text = Loc_DD2.ToString("00")
        cmbCHNO2.Text = Loc_CHNO2.ToString("00")

        ' Set last so that writing txtYYYY and txtYYYY2 above does not run the year handlers and
        ' refill the day combos.
        Loc_EnableTextChangedProc = 1 '以降、年が変更されたときの処理を可能とする
    End Sub
    '==============================================================
    '  概要  ：　画面情報の取得(左パネル)
    '  戻り値：　0:正常以外はエラー有り
    '  備考  ：  画面項目の読込 및 内容のチェックを行う
    '==============================================================
    Private Function DoGetScreen1() As Integer
        Dim intYYYY As Integer
        Dim intMM As Integer
        Dim intDD As Integer
        Dim intCHNO As Integer

        ' Val reads the leading number of the text, so "3x" gives 3 and empty or non-numeric text
        ' gives 0, which then fails the range checks below.
        intYYYY = Val(txtYYYY.Text.Trim)
        intMM = Val(cmbMM.Text.Trim)
        intDD = Val(cmbDD.Text.Trim)
        intCHNO = Val(cmbCHNO.Text.Trim)

        ' Each failed check returns its own code (-1 year, -2 month, -3 day, -4 channel); callers
        ' only test for non-zero and stop quietly. The day is only checked against 31, not against
        ' the month's length.
        If intYYYY < 2000 Then Return (-1)
        If intMM < 1 Or intMM > 12 Then Return (-2)
        If intDD < 1 Or intDD > 31 Then Return (-3)
        If intCHNO < 1 Or intCHNO > G_NumKOKI Then Return (-4)

        ' The Loc_ fields are only overwritten once every value has passed, so a failed check
        ' leaves the previous selection in place.
        Loc_YYYY = intYYYY
        Loc_MM = intMM
        Loc_DD = intDD
        Loc_CHNO = intCHNO

        Return (0)
    End Function
    '==============================================================
    '  概要  ：　画面情報の取得(右パネル)
    '  戻り値：　0:正常以外はエラー有り
    '  備考  ：  画面項目の読込 および内容のチェックを行う
    '==============================================================
    Private Function DoGetScreen2() As Integer
        Dim intYYYY As Integer
        Dim intMM As Integer
        Dim intDD As Integer
        Dim intCHNO As Integer

        intYYYY = Val(txtYYYY2.Text.Trim)
        intMM = Val(cmbMM2.Text.Trim)
        intDD = Val(cmbDD2.Text.Trim)
        intCHNO = Val(cmbCHNO2.Text.Trim)

        If intYYYY < 2000 Then Return (-1)
        If intMM < 1 Or intMM > 12 Then Return (-2)
        If intDD < 1 Or intDD > 31 Then Return (-3)
        If intCHNO < 1 Or intCHNO > G_NumKOKI Then Return (-4)

        Loc_YYYY2 = intYYYY
        Loc_MM2 = intMM
        Loc_DD2 = intDD
        Loc_CHNO2 = intCHNO

        Return (0)
    End Function
    '==============================================================
    '  概要  ：　日付の再セット
    '  戻り値：　
    '  備考  ：  年が変更されると2月の日数も影響を受けるため
    '==============================================================
    Private Sub DoRefillComboDD()
        cmbDD.Items.Clear()
        ' Items are "01" up to the day count, so a day's item index is day minus 1; the current
        ' day selection is cleared along with the items.
        For I As Integer = 1 To Loc_NumDayPerMonth
            cmbDD.Items.Add(I.ToString("00"))
        Next
    End Sub
    '==============================================================
    '  概要  ：　日付の再セット(右パネル用)
    '  戻り値：　
    '  備考  ：  年が変更されると2月の日数も影響を受けるため
    '==============================================================
    Private Sub DoRefillComboDD2()
        cmbDD2.Items.Clear()
        For I As Integer = 1 To Loc_NumDayPerMonth2
            cmbDD2.Items.Add(I.ToString("00"))
        Next
    End Sub

    '==============================================================
    '  概要  ：　年の変更への対応(左パネル)
    '==============================================================
    Private Sub txtYYYY_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtYYYY.TextChanged
        If Loc_EnableTextChangedProc = 0 Then Return '初期表示中はこれ以降の処理を行わない

        txtYYYY.Text = txtYYYY.Text.Trim
        Try
            ' Only a four-character year is acted on, so partial typing such as "201" leaves the
            ' day list unchanged.
            If txtYYYY.Text.Length <> 4 Then Exit Sub
            ' Loc_YYYY is updated before the day count is asked for, so the new year is the one
            ' used; an exception anywhere in here is swallowed and leaves the earlier steps
            ' applied.
            Loc_YYYY = Convert.ToInt32(Val(txtYYYY.Text.Trim))
            ' Uses the month already in Loc_MM, which the navigation buttons update before they
            ' write the year text.
            Loc_NumDayPerMonth = KSPRetNumberOfDate(Loc_YYYY, Loc_MM)
            Call DoRefillComboDD()
        Catch ex As Exception
            'エラーとなった場合は何もしない
        End Try
    End Sub
    '==============================================================
    '  概要  ：　年の変更への対応(右パネル)
    '==============================================================
    Private Sub txtYYYY2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtYYYY2.TextChanged
        If Loc_EnableTextChangedProc = 0 Then Return '初期表示中はこれ以降の処理を行わない

        txtYYYY2.Text = txtYYYY2.Text.Trim
        Try
            If txtYYYY2.Text.Length <> 4 Then Exit Sub
            Loc_YYYY2 = Convert.ToInt32(Val(txtYYYY2.Text.Trim))
            Loc_NumDayPerMonth2 = KSPRetNumberOfDate(Loc_YYYY2, Loc_MM2)
            Call DoRefillComboDD2()
        Catch ex As Exception
            'エラーとなった場合は何もしない
        End Try
    End Sub

#Region "フォームのイベント処理"
    '==============================================================
    '  概要  ：　クローズイベント
    '==============================================================
    Private Sub FrmDispData2_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub
    '==============================================================
    '  概要  ：　初期表示
    '==============================================================
    Private Sub FrmDispData2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '中央表示
        Me.Icon = G_MyIcon
        Me.BackColor = G_bBackColoer
        Me.ForeColor = G_bForeColor
        Call DoCenterForm(Me)
        ' Both panels start on the same date and channel given by the G_IF_ globals.
        Loc_YYYY = G_IF_YYYY
        Loc_MM = G_IF_MM
        Loc_DD = G_IF_DD
        Loc_CHNO = G_IF_CHNO

        Loc_YYYY2 = G_IF_YYYY
        Loc_MM2 = G_IF_MM
        Loc_DD2 = G_IF_DD
        Loc_CHNO2 = G_IF_CHNO
        ' Computed before DoInitScreen, whose day-combo refill depends on these counts.
        Loc_NumDayPerMonth = KSPRetNumberOfDate(Loc_YYYY, Loc_MM)
        Loc_NumDayPerMonth2 = KSPRetNumberOfDate(Loc_YYYY2, Loc_MM2)
        Loc_EnableTextChangedProc = 0

        ' Run before DoInitScreen and before any read, so the wait and status texts are already in
        ' the chosen language when first shown.
        Call DoSwitchingLanguage()
        Call DoInitScreen()

        ' A one-shot delay: the first read happens one second after Load rather than inside it,
        ' and fills both lists.
        tmrOneTIme.Interval = 1000
        tmrOneTIme.Enabled = True

        ' Blinking stays off until DoDispWaitON starts it for a read.
        tmrBlink.Interval = 700
        tmrBlink.Enabled = False

    End Sub
#End Region

#Region "表示データの制御"
    '==============================================================
    '  概要  ：　前ボタンクリック(左パネル)
    '==============================================================
    Private Sub btnLeftFormer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLeftFormer.Click
        ' Reads and checks the left fields first, so a value typed by hand becomes the starting
        ' point of the step; invalid input makes the button do nothing.
        If DoGetScreen1() <> 0 Then Exit Sub

        ' With the channel box checked the button steps the channel and keeps the date; otherwise
        ' it steps the date and keeps the channel.
        If chkCH.Checked = True Then
            If Loc_CHNO <= 1 Then Exit Sub
            Loc_CHNO = Loc_CHNO - 1
            Try
                ' Channel n is item n-1; setting the index also updates the combo text that
                ' DoGetScreen1 reads.
                cmbCHNO.SelectedIndex = Loc_CHNO - 1
            Catch ex As Exception
                'エラーとなった場合は何もしない
            End Try
        Else
            '日付＝１から前へ行く場合の処理
            Loc_DD = Loc_DD - 1
            If Loc_DD < 1 Then
                Loc_MM = Loc_MM - 1
                If Loc_MM < 1 Then
                    Loc_MM = 12
                    Loc_YYYY = Loc_YYYY - 1
                End If
                ' Example: from 2017-03-01 the day becomes 0, the month 2, and the day becomes the
                ' count KSPRetNumberOfDate returns for 2017 and month 2; from January 1 the month
                ' wraps to 12 of the previous year.
                Loc_NumDayPerMonth = KSPRetNumberOfDate(Loc_YYYY, Loc_MM)
                Loc_DD = Loc_NumDayPerMonth
                Call DoRefillComboDD()
            End If
            ' The year text is written before the combo indices because its TextChanged handler
            ' may refill cmbDD, which would otherwise clear the day chosen below.
            txtYYYY.Text = Loc_YYYY.ToString("0000")
            Try
                ' Loc_MM already holds the new month, so the month combo's handler exits at once
                ' and does not refill the days again; an out-of-range index is ignored.
                cmbMM.SelectedIndex = Loc_MM - 1
                cmbDD.SelectedIndex = Loc_DD - 1
            Catch ex As Exception
                'エラーとなった場合は何もしない
            End Try
        End If

        ' The reload runs only while its button is enabled, so stepping just moves the fields when
        ' reloading is not allowed.
        If btnReRead.Enabled = True Then
            Call btnReRead.PerformClick()
        End If

    End Sub
    '==============================================================
    '  概要  ：　次ボタンクリック(左パネル)
    '==============================================================
    Private Sub btnLeftNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLeftNext.Click
        ' Same validation as the previous button; the step starts from what is on screen.
        If DoGetScreen1() <> 0 Then Exit Sub

        If chkCH.Checked = True Then
            If Loc_CHNO >= G_NumKOKI Then Exit Sub
            Loc_CHNO = Loc_CHNO + 1
            Try
                cmbCHNO.SelectedIndex = Loc_CHNO - 1
            Catch ex As Exception
                'エラーとなった場合は何もしない
            End Try
        Else
            '日付＝末日から次へ行く場合の処理
            Loc_DD = Loc_DD + 1
            ' Compared with the stored day count for the current month; for example, December 31
            ' becomes January 1 of the next year.
            If Loc_DD > Loc_NumDayPerMonth Then
                Loc_MM = Loc_MM + 1
                If Loc_MM > 12 Then
                    Loc_MM = 1
                    Loc_YYYY = Loc_YYYY + 1
                End If
                Loc_NumDayPerMonth = KSPRetNumberOfDate(Loc_YYYY, Loc_MM)
                Loc_DD = 1
                Call DoRefillComboDD()
            End If
            txtYYYY.Text = Loc_YYYY.ToString("0000")
            Try
                cmbMM.SelectedIndex = Loc_MM - 1
                cmbDD.SelectedIndex = Loc_DD - 1
            Catch ex As Exception
                'エラーとなった場合は何もしない
            End Try
        End If

        If btnReRead.Enabled = True Then
            Call btnReRead.PerformClick()
        End If

    End Sub
    '==============================================================
    '  概要  ：　前ボタンクリック(右パネル)
    '==============================================================
    Private Sub btnRightFormer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRightFormer.Click
        ' Right-panel copy of the previous button, using the second set of fields, chkCH2 and
        ' btnReRead2.
        If DoGetScreen2() <> 0 Then Exit Sub

        If chkCH2.Checked = True Then
            If Loc_CHNO2 <= 1 Then Exit Sub
            Loc_CHNO2 = Loc_CHNO2 - 1
            Try
                cmbCHNO2.SelectedIndex = Loc_CHNO2 - 1
            Catch ex As Exception
                'エラーとなった場合は何もしない
            End Try
        Else
            '日付＝１から前へ行く場合の処理
            Loc_DD2 = Loc_DD2 - 1
            If Loc_DD2 < 1 Then
                Loc_MM2 = Loc_MM2 - 1
                If Loc_MM2 < 1 Then
                    Loc_MM2 = 12
                    Loc_YYYY2 = Loc_YYYY2 - 1
                End If
                Loc_NumDayPerMonth2 = KSPRetNumberOfDate(Loc_YYYY2, Loc_MM2)
                Loc_DD2 = Loc_NumDayPerMonth2
                Call DoRefillComboDD2()
            End If
            txtYYYY2.Text = Loc_YYYY2.ToString("0000")
            Try
                cmbMM2.SelectedIndex = Loc_MM2 - 1
                cmbDD2.SelectedIndex = Loc_DD2 - 1
            Catch ex As Exception
                'エラーとなった場合は何もしない
            End Try
        End If

        If btnReRead2.Enabled = True Then
            Call btnReRead2.PerformClick()
        End If

    End Sub
    '==============================================================
    '  概要  ：　次ボタンクリック(右パネル)
    '==============================================================
    Private Sub btnRightNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRightNext.Click
        ' Right-panel copy of the next button, with the same order of writing year, then month and
        ' day indices.
        If DoGetScreen2() <> 0 Then Exit Sub

        If chkCH2.Checked = True Then
            If Loc_CHNO2 >= G_NumKOKI Then Exit Sub
            Loc_CHNO2 = Loc_CHNO2 + 1
            Try
                cmbCHNO2.SelectedIndex = Loc_CHNO2 - 1
            Catch ex As Exception
                'エラーとなった場合は何もしない
            End Try
        Else
            '日付＝末日から次へ行く場合の処理
            Loc_DD2 = Loc_DD2 + 1
            If Loc_DD2 > Loc_NumDayPerMonth2 Then
                Loc_MM2 = Loc_MM2 + 1
                If Loc_MM2 > 12 Then
                    Loc_MM2 = 1
                    Loc_YYYY2 = Loc_YYYY2 + 1
                End If
                Loc_NumDayPerMonth2 = KSPRetNumberOfDate(Loc_YYYY2, Loc_MM2)
                Loc_DD2 = 1
                Call DoRefillComboDD2()
            End If
            txtYYYY2.Text = Loc_YYYY2.ToString("0000")
            Try
                cmbMM2.SelectedIndex = Loc_MM2 - 1
                cmbDD2.SelectedIndex = Loc_DD2 - 1
            Catch ex As Exception
                'エラーとなった場合は何もしない
            End Try

        End If

        If btnReRead2.Enabled = True Then
            Call btnReRead2.PerformClick()
        End If

    End Sub

    ' ３．表示内容の処理
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
    '再読込
    Private Sub btnReRead_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReRead.Click
        If DoGetScreen1() <> 0 Then Exit Sub

        Dim intDispSelect As Integer
        Dim sWithoutExt As String
        ' The file path is built from the validated left fields; the returned path is passed on
        ' unchanged to the reader.
        sWithoutExt = DoMakeVelmeLinFileFullPathECO(Loc_YYYY, Loc_MM, Loc_DD, Loc_CHNO)
        ' 1 limits the display to the left list; the right list keeps what it showed.
        intDispSelect = 1
        Call DoReadAndDisp(intDispSelect, sWithoutExt)

    End Sub
    Private Sub btnReRead2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReRead2.Click
        If DoGetScreen2() <> 0 Then Exit Sub

        Dim intDispSelect As Integer
        Dim sWithoutExt As String
        sWithoutExt = DoMakeVelmeLinFileFullPathECO(Loc_YYYY2, Loc_MM2, Loc_DD2, Loc_CHNO2)
        intDispSelect = 2
        Call DoReadAndDisp(intDispSelect, sWithoutExt)

    End Sub
    Private Sub cmbMM_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMM.SelectedIndexChanged
        Dim intMM As Integer
        ' Items start at "01", so index 0 is month 1.
        intMM = cmbMM.SelectedIndex + 1
        ' Skipping an unchanged month matters because the navigation buttons set SelectedIndex
        ' after already updating Loc_MM; without this the days would be rebuilt a second time.
        If Loc_MM = intMM Then Exit Sub

        Loc_MM = intMM
        Loc_NumDayPerMonth = KSPRetNumberOfDate(Loc_YYYY, Loc_MM)
        Call DoRefillComboDD()
    End Sub
    Private Sub cmbMM2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMM2.SelectedIndexChanged
        Dim intMM2 As Integer
        intMM2 = cmbMM2.SelectedIndex + 1
        If Loc_MM2 = intMM2 Then Exit Sub

        Loc_MM2 = intMM2
        Loc_NumDayPerMonth2 = KSPRetNumberOfDate(Loc_YYYY2, Loc_MM2)
        Call DoRefillComboDD2()
    End Sub
    '一発表示用のタイマー処理
    Private Sub tmrOneTIme_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrOneTIme.Tick
        ' Disabled first so the initial read happens only once.
        tmrOneTIme.Enabled = False
        ' 3 falls to Case Else in DoReadAndDisp and fills both lists from the path given at
        ' startup, not from the panels' fields.
        Call DoReadAndDisp(3, G_IF_FullPath)
    End Sub
    Private Sub tmrBlink_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrBlink.Tick
        ' An empty message means no read is running, so the box is hidden and stays hidden.
        If txtBlinkMSG.Text = "" Then
            txtBlinkMSG.Visible = False
            Exit Sub
        End If
        ' Each tick flips visibility, giving a 700 ms on/off blink.
        If txtBlinkMSG.Visible = True Then
            txtBlinkMSG.Visible = False
        Else
            txtBlinkMSG.Visible = True
        End If
    End Sub

    '==============================================================
    '  概要  ：　ファイルの読込と一覧表示の処理
    '  備考  ：  intDispSelect => 1:左側一覧にのみ表示
    '                             2:右側一覧にのみ表示
    '                             3:両方に表示
    '==============================================================
    Private Sub DoReadAndDisp(ByVal intDispSelect As Integer, ByVal sFullPath As String)

        ' In debug mode the path being read is shown instead of the status text and is left on
        ' screen afterwards.
        If G_Debug = 0 Then
            lblMSG.Text = MSG1
        Else
            lblMSG.Text = sFullPath
        End If

        Call DoDispWaitON()
        ' The file is read into the shared buffer G_VelmeLinFileBuf; each list copies from it, so
        ' only the last file read is in memory.
        Call DoReadVelmeLinFileECO(sFullPath)

        ' Any value other than 1 or 2 fills both lists from the same buffer.
        Select Case (intDispSelect)
            Case 1
                Call DoDispData()
            Case 2
                Call DoDispData2()
            Case Else
                Call DoDispData()
                Call DoDispData2()
        End Select
        ' Also called from DoDispData, so the wait message may be cleared twice; clearing again
        ' has no further effect.
        Call DoDispWaitOF()

        If G_Debug = 0 Then
            lblMSG.Text = ""
        End If

    End Sub
    '==============================================================
    '  概要  ：　メモリ上のデータの表示(左側)
    '==============================================================
    Private Sub DoDispData()
        lstDisp.Items.Clear()

        ' The buffer is read from index 1 to G_VelmeLinFileBufCnt, so index 0 is never shown and a
        ' count of 0 leaves the list empty.
        For I As Integer = 1 To G_VelmeLinFileBufCnt
            lstDisp.Items.Add(G_VelmeLinFileBuf(I))
        Next
        Call DoDispWaitOF()
    End Sub
    '==============================================================
    '  概要  ：　メモリ上のデータの表示(右側)
    '==============================================================
    Private Sub DoDispData2()
        lstDisp2.Items.Clear()

        For I As Integer = 1 To G_VelmeLinFileBufCnt
            lstDisp2.Items.Add(G_VelmeLinFileBuf(I))
        Next
    End Sub
#End Region

    Private Sub DoDispWaitON()
        ' Shows the text and starts blinking; DoDispWaitOF undoes all three settings.
        txtBlinkMSG.Text = C_MSG1
        txtBlinkMSG.Visible = True
        tmrBlink.Enabled = True
    End Sub
    Private Sub DoDispWaitOF()
        txtBlinkMSG.Text = ""
        txtBlinkMSG.Visible = False
        tmrBlink.Enabled = False
    End Sub

    Private Sub DoSwitchingLanguage()
        ' With G_Language 0 the captions set in the designer are kept; otherwise every caption and
        ' both message texts are taken from G_FRMDISPDATAECO and G_COMMON by fixed index.
        If G_Language = 0 Then Exit Sub

        Me.Text = G_FRMDISPDATAECO(0)
        btnOK.Text = G_COMMON(0)
        btnLeftFormer.Text = G_COMMON(7)
        btnLeftNext.Text = G_COMMON(8)
        chkCH.Text = G_FRMDISPDATAECO(1)
        btnRightFormer.Text = G_COMMON(7)
        btnRightNext.Text = G_COMMON(8)
        chkCH2.Text = G_FRMDISPDATAECO(1)
        lblTitle.Text = G_FRMDISPDATAECO(2)
        lbl01.Text = G_COMMON(4)
        lbl02.Text = G_COMMON(5)
        lbl03.Text = G_COMMON(6)
        btnReRead.Text = G_FRMDISPDATAECO(3)
        Label4.Text = G_COMMON(4)
        Label3.Text = G_COMMON(5)
        Label2.Text = G_COMMON(6)
        btnReRead2.Text = G_FRMDISPDATAECO(3)
        ' Changing these fields here makes every later wait and status message use the selected
        ' language.
        C_MSG1 = G_COMMON(11)

        MSG1 = G_COMMON(12)

    End Sub

End Class
