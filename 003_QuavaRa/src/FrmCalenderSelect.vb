' Calendar picker: lays the days of the chosen year and month onto a fixed grid of 37 buttons,
' optionally checks each day's data file for the chosen channel, colors the buttons by the result,
' and opens FrmDispDataECO for the day clicked. The selection lives in Loc_YYYY, Loc_MM and
' Loc_CHNO. Every change goes through DoGetScreen (validate and commit) and then
' DoDispSelectedMMCH (rebuild grid, check files, recolor). Loc_Preparing mutes the combo box
' handlers while the controls are filled, DoControlWARIATE must run before anything touches
' Loc_btnONOFF, and the clicked day leaves the form through the G_IF_ globals.
Option Compare Text

Public Class FrmCalenderSelect

    ''' <summary>
    ''' 37 cells is 31 days plus a start offset of up to 6; indexes run 1 to 37, and index 0 of
    ''' every array sized by this constant is never used.
    ''' </summary>
    Private Const C_BUTTON_ONOFF_CNT As Integer = 37
    ''' <summary>
    ''' Filled by DoControlWARIATE so that Loc_btnONOFF(n) is btnNN; it stays Nothing until then.
    ''' </summary>
    Private Loc_btnONOFF() As System.Windows.Forms.Button

    ''' <summary>
    ''' Colors by check result: NORMAL for unchecked cells (-99), DATEXIST for result 0, NODAT for
    ''' -1, and the DATNG back color with one fore color each for -2 to -5; the _W fore colors go to
    ''' the first and seventh button of each row of seven.
    ''' </summary>
    Private Loc_BUTTON_BACKCOLOR_NORMAL As System.Drawing.Color = System.Drawing.Color.Black
    Private Loc_BUTTON_FORECOLOR_NORMAL As System.Drawing.Color = System.Drawing.Color.FromArgb(0, 200, 0)
    Private Loc_BUTTON_FORECOLOR_NORMAL_W As System.Drawing.Color = System.Drawing.Color.FromArgb(200, 0, 0)
    Private Loc_BUTTON_BACKCOLOR_DATEXIST As System.Drawing.Color = System.Drawing.Color.FromArgb(0, 220, 0)
    Private Loc_BUTTON_FORECOLOR_DATEXIST As System.Drawing.Color = System.Drawing.Color.FromArgb(0, 0, 0)
    Private Loc_BUTTON_FORECOLOR_DATEXIST_W As System.Drawing.Color = System.Drawing.Color.FromArgb(120, 0, 0)
    Private Loc_BUTTON_BACKCOLOR_NODAT As System.Drawing.Color = System.Drawing.Color.FromArgb(180, 0, 0)
    Private Loc_BUTTON_FORECOLOR_NODAT As System.Drawing.Color = System.Drawing.Color.FromArgb(0, 0, 0)
    Private Loc_BUTTON_FORECOLOR_NODAT_W As System.Drawing.Color = System.Drawing.Color.FromArgb(60, 0, 0)

    Private Loc_BUTTON_BACKCOLOR_DATNG As System.Drawing.Color = System.Drawing.Color.FromArgb(255, 0, 130)
    Private Loc_BUTTON_FORECOLOR_DATNG2 As System.Drawing.Color = System.Drawing.Color.FromArgb(0, 0, 0)
    Private Loc_BUTTON_FORECOLOR_DATNG3 As System.Drawing.Color = System.Drawing.Color.FromArgb(0, 0, 255)
    Private Loc_BUTTON_FORECOLOR_DATNG4 As System.Drawing.Color = System.Drawing.Color.FromArgb(128, 0, 0)
    Private Loc_BUTTON_FORECOLOR_DATNG5 As System.Drawing.Color = System.Drawing.Color.FromArgb(0, 0, 160)

    ''' <summary>
    ''' Placeholders only; the Load handler overwrites year and month with today's date and the
    ''' channel with 1.
    ''' </summary>
    Private Loc_YYYY As Integer = 2017
    Private Loc_MM As Integer = 1
    Private Loc_CHNO As Integer = 1
    ''' <summary>
    ''' Day number shown by each cell, or -1 for a blank cell before day 1 or after the month's last
    ''' day; rebuilt by DoDispSelectedMMCH.
    ''' </summary>
    Private Loc_Calendar(C_BUTTON_ONOFF_CNT) As Integer
    ''' <summary>
    ''' Per-cell result of DoEcoCheckDataFile, or -99 after DoClearFileCheckFlg, meaning not yet
    ''' checked; the value picks the button colors.
    ''' </summary>
    Private Loc_DataFileFlg(C_BUTTON_ONOFF_CNT) As Integer
    ''' <summary>
    ''' Equals cmbDataCheck.SelectedIndex (0, 1 or 2) and is passed as the mode to
    ''' DoEcoCheckDataFile.
    ''' </summary>
    Private Loc_DataCheckFlag As Integer = 0  'ファイルの存否チェック無
    ''' <summary>
    ''' Nonzero while the form is being filled; the three SelectedIndexChanged handlers then return
    ''' at once, so programmatic selections do not trigger a rebuild. DoInitScreen clears it at its
    ''' end.
    ''' </summary>
    Private Loc_Preparing As Integer = 1

    Private Const C_MSG_WAITAMINUTE As String = "処理中です、しばらくお待ちください．．．"

    ' cmbDataCheck
    Private Loc_cmbDataCheck1 As String = "チェック無"
    Private Loc_cmbDataCheck2 As String = "チェック有"
    Private Loc_cmbDataCheck3 As String = "チェック有(詳細)"

    ''' <summary>
    ''' Message 1 is for an empty path, 2 for when the clicked day's file check stops the display,
    ''' and 3 to 5 for an invalid year, month and channel in DoGetScreen.
    ''' </summary>
    Private Loc_ErrMsg1 As String = "指定が間違っています。"
    Private Loc_ErrMsg2 As String = "指定年月日の指定CH番号のエコデータはありません。"
    Private Loc_ErrMsg3 As String = "指定「年」が間違っています。"
    Private Loc_ErrMsg4 As String = "指定「月」が間違っています。"
    Private Loc_ErrMsg5 As String = "指定「CH#」が間違っています。"

    ''' <summary>
    ''' Fills Loc_DataFileFlg for every cell that holds a day: it builds that day's path for the
    ''' current year, month and channel and stores DoEcoCheckDataFile's result for the current mode.
    ''' Controls are disabled and the wait message is shown for the whole loop, and blank cells keep
    ''' -99 from the reset. It does not recolor; callers follow it with
    ''' DoDispSetButtonColor_byCheckDataFileFlag.
    ''' </summary>
    Private Sub DoCheckDataFile()

        Dim intDD As Integer
        Dim strFullPath As String

        Call DoDispProcessingONOFF(True)

        Call DoControlEnableDisable(False)
        Call DoClearFileCheckFlg()

        For intBtnIdx = 1 To C_BUTTON_ONOFF_CNT
            If Loc_Calendar(intBtnIdx) > 0 Then
                intDD = Loc_Calendar(intBtnIdx)
                strFullPath = DoMakeVelmeLinFileFullPathECO(Loc_YYYY, Loc_MM, intDD, Loc_CHNO)
                ' In debug mode the status bar shows each path, and DoDispProcessingONOFF(False)
                ' leaves the last one there in that mode.
                If G_Debug > 0 Then ToolStripStatusLblMsg.Text = strFullPath
                Loc_DataFileFlg(intBtnIdx) = DoEcoCheckDataFile(Loc_DataCheckFlag, strFullPath)
            End If
        Next

        Call DoControlEnableDisable(True)

        Call DoDispProcessingONOFF(False)

    End Sub

    ''' <summary>
    ''' Handles a click on cell intBtnNo. It does nothing when DoLicenseCANDOFUNC returns True or
    ''' the index is outside 1 to 37. Otherwise it copies the selection into the G_IF_ globals,
    ''' builds the data path, and opens the display form only when the path is non-empty and
    ''' KSPFileIsExist returns False.
    ''' </summary>
    Private Sub DoCalenderBtnOpe(ByVal intBtnNo As Integer)

        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) Then Exit Sub

        If intBtnNo < 1 Or intBtnNo > C_BUTTON_ONOFF_CNT Then
            Exit Sub
        End If

        ' G_IF_DD comes from the cell's day number; blank cells hold -1 but are hidden, so they
        ' cannot be clicked. These globals are set before the modal form opens and are not reset
        ' afterwards.
        G_IF_YYYY = Loc_YYYY
        G_IF_MM = Loc_MM
        G_IF_DD = Loc_Calendar(intBtnNo)
        G_IF_CHNO = Loc_CHNO

        G_IF_FullPath = DoMakeVelmeLinFileFullPathECO(G_IF_YYYY, G_IF_MM, G_IF_DD, G_IF_CHNO)
        ' An empty path is treated as an invalid selection.
        If G_IF_FullPath.Length < 1 Then
            MsgBox(Loc_ErrMsg1, MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If

        ' When KSPFileIsExist returns True, the no-data message is shown and the form is not
        ' opened.
        If KSPFileIsExist(G_IF_FullPath) Then
            MsgBox(Loc_ErrMsg2, MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If

        Call subFormDispData()

    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the form closes; Dispose then releases it, because a form shown with
    ''' ShowDialog is not disposed on close.
    ''' </summary>
    Private Sub subFormDispData()

        Dim objForm As FrmDispDataECO
        objForm = New FrmDispDataECO()
        objForm.ShowDialog()
        objForm.Dispose()

    End Sub

    ''' <summary>
    ''' -99 marks a cell as unchecked, and DoDispSetButtonColor_byCheckDataFileFlag paints such
    ''' cells in the normal colors. Index 0 is left alone.
    ''' </summary>
    Private Sub DoClearFileCheckFlg()

        For intBtnIdx = 1 To C_BUTTON_ONOFF_CNT
            Loc_DataFileFlg(intBtnIdx) = -99
        Next

    End Sub

    ''' <summary>
    ''' Turns every input on or off together, including all 37 day buttons, so nothing can change
    ''' the selection while DoCheckDataFile loops.
    ''' </summary>
    Private Sub DoControlEnableDisable(ByVal bONOF As Boolean)
        Me.cmbDataCheck.Enabled = bONOF
        Me.txtYYYY.Enabled = bONOF
        Me.cmbMM.Enabled = bONOF
        Me.cmbCHNO.Enabled = bONOF
        Me.btnFormerMonth.Enabled = bONOF
        Me.btnNextMonth.Enabled = bONOF
        Me.btnCancel.Enabled = bONOF
        For intBtnIdx = 1 To C_BUTTON_ONOFF_CNT
            Loc_btnONOFF(intBtnIdx).Enabled = bONOF
        Next
    End Sub

    ''' <summary>
    ''' Fills the controls from Loc_YYYY, Loc_MM, Loc_CHNO and Loc_DataCheckFlag, sets an
    ''' out-of-range month or channel back to 1, then builds the grid. DoControlWARIATE goes first
    ''' because setting txtYYYY.Text can raise TextChanged, which may reach code using Loc_btnONOFF.
    ''' Call it with Loc_Preparing nonzero; it clears the flag only after every combo box has its
    ''' selection.
    ''' </summary>
    Private Sub DoInitScreen()

        ' 配列変位の設定
        Call DoControlWARIATE()

        '各ボタンの前景・背景色を設定する
        DoSetBackColorButton()

        '   ファイル存否チェック後に戻る際に「ファイルチェック中メッセージ」が表示された状態で
        '   戻ってしまうため
        ToolStripStatusLblMsg.Text = ""

        ' -------------------------------------------
        ' txtYYYY
        ' -------------------------------------------
        txtYYYY.Text = Loc_YYYY.ToString("0000")

        ' -------------------------------------------
        ' cmbDataCheck
        ' -------------------------------------------
        cmbDataCheck.Items.Clear()
        cmbDataCheck.Items.Add(Loc_cmbDataCheck1)
        cmbDataCheck.Items.Add(Loc_cmbDataCheck2)
        cmbDataCheck.Items.Add(Loc_cmbDataCheck3)
        ' Index 0, 1 or 2 matches the order of the three Add calls.
        cmbDataCheck.SelectedIndex = Loc_DataCheckFlag

        ' -------------------------------------------
        ' cmbMM
        ' -------------------------------------------
        cmbMM.Items.Clear()
        For intMM = 1 To 12
            cmbMM.Items.Add(intMM.ToString("00"))
        Next
        ' A month outside 1 to 12 falls back to January, so SelectedIndex stays within the 12
        ' items.
        If Loc_MM < 1 Or Loc_MM > 12 Then
            Loc_MM = 1
        End If
        cmbMM.SelectedIndex = Loc_MM - 1

        ' -------------------------------------------
        ' cmbCHNO
        ' -------------------------------------------
        cmbCHNO.Items.Clear()
        ' One two-digit entry per channel from 1 to G_NumKOKI, so item index equals channel minus
        ' 1.
        For intCH = 1 To G_NumKOKI
            cmbCHNO.Items.Add(intCH.ToString("00"))
        Next
        If Loc_CHNO < 1 Or Loc_CHNO > G_NumKOKI Then
            Loc_CHNO = 1
        End If
        cmbCHNO.SelectedIndex = Loc_CHNO - 1

        ' -------------------------------------------
        ' カレンダーボタン
        ' -------------------------------------------
        Call DoDispSelectedMMCH(Loc_YYYY, Loc_MM, Loc_CHNO)

        ' From here on, the combo box handlers react to user changes.
        Loc_Preparing = 0

    End Sub

    ''' <summary>
    ''' Reads year, month and channel from the controls, validates them, and commits them to
    ''' Loc_YYYY, Loc_MM and Loc_CHNO only if all three pass. It returns 0 on success, or -1, -2 or
    ''' -3 for the first invalid field after showing a message and focusing that control. Val reads
    ''' leading digits only, so "2018x" gives 2018 and empty text gives 0.
    ''' </summary>
    Private Function DoGetScreen() As Integer
        ' - 0:NORMAL       - 

        Dim intYYYY As Integer
        Dim intMM As Integer
        Dim intCHNO As Integer

        intYYYY = Val(txtYYYY.Text.Trim())
        intMM = Val(cmbMM.Text.Trim())
        intCHNO = Val(cmbCHNO.Text.Trim())

        If intYYYY < 2000 Then
            MsgBox(Loc_ErrMsg3, MsgBoxStyle.Exclamation, Me.Text)
            txtYYYY.Focus()
            DoGetScreen = -1
            Exit Function
        ElseIf intMM < 1 Or intMM > 12 Then
            MsgBox(Loc_ErrMsg4, MsgBoxStyle.Exclamation, Me.Text)
            cmbMM.Focus()
            DoGetScreen = -2
            Exit Function
        ElseIf intCHNO < 1 Or intCHNO > G_NumKOKI Then
            MsgBox(Loc_ErrMsg5, MsgBoxStyle.Exclamation, Me.Text)
            cmbCHNO.Focus()
            DoGetScreen = -3
            Exit Function
        End If

        Loc_YYYY = intYYYY
        Loc_MM = intMM
        Loc_CHNO = intCHNO

        DoGetScreen = 0

    End Function

    Private Sub DoSetBackColorButton()

    End Sub

    ''' <summary>
    ''' Allocates Loc_btnONOFF(0 To 37) and binds btn01 to btn37 to indexes 1 to 37 in order,
    ''' leaving index 0 as Nothing. Every index the other methods use depends on this order.
    ''' </summary>
    Private Sub DoControlWARIATE()

        Dim intIdx As Integer = 0

        ReDim Loc_btnONOFF(C_BUTTON_ONOFF_CNT)


        intIdx = intIdx + 1 : Loc_btnONOFF(intIdx) = btn01
        intIdx = intIdx + 1 : Loc_btnONOFF(intIdx) = btn02
        intIdx = intIdx + 1 : Loc_btnONOFF(intIdx) = btn03
        intIdx = intIdx + 1 : Loc_btnONOFF(intIdx) = btn04
        intIdx = intIdx + 1 : Loc_btnONOFF(intIdx) = btn05
        intIdx = intIdx + 1 : Loc_btnONOFF(intIdx) = btn06
        intIdx = intIdx + 1 : Loc_btnONOFF(intIdx) = btn07
        intIdx = intIdx + 1 : Loc_btnONOFF(intIdx) = btn08
        intIdx = intIdx + 1 : Loc_btnONOFF(intIdx) = btn09
        intIdx = intIdx + 1 : Loc_btnONOFF(intIdx) = btn10
        intIdx = intIdx + 1 : Loc_btnONOFF(intIdx) = btn11
        intIdx = intIdx + 1 : Loc_btnONOFF(intIdx) = btn12
        intIdx = intIdx + 1 : Loc_btnONOFF(intIdx) = btn13
        intIdx = intIdx + 1 : Loc_btnONOFF(intIdx) = btn14
        intIdx = intIdx + 1 : Loc_btnONOFF(intIdx) = btn15
        intIdx = intIdx + 1 : Loc_btnONOFF(intIdx) = btn16
        intIdx = intIdx + 1 : Loc_btnONOFF(intIdx) = btn17
        intIdx = intIdx + 1 : Loc_btnONOFF(intIdx) = btn18
        intIdx = intIdx + 1 : Loc_btnONOFF(intIdx) = btn19
        intIdx = intIdx + 1 : Loc_btnONOFF(intIdx) = btn20
        intIdx = intIdx + 1 : Loc_btnONOFF(intIdx) = btn21
        intIdx = intIdx + 1 : Loc_btnONOFF(intIdx) = btn22
        intIdx = intIdx + 1 : Loc_btnONOFF(intIdx) = btn23
        intIdx = intIdx + 1 : Loc_btnONOFF(intIdx) = btn24
        intIdx = intIdx + 1 : Loc_btnONOFF(intIdx) = btn25
        intIdx = intIdx + 1 : Loc_btnONOFF(intIdx) = btn26
        intIdx = intIdx + 1 : Loc_btnONOFF(intIdx) = btn27
        intIdx = intIdx + 1 : Loc_btnONOFF(intIdx) = btn28
        intIdx = intIdx + 1 : Loc_btnONOFF(intIdx) = btn29
        intIdx = intIdx + 1 : Loc_btnONOFF(intIdx) = btn30
        intIdx = intIdx + 1 : Loc_btnONOFF(intIdx) = btn31
        intIdx = intIdx + 1 : Loc_btnONOFF(intIdx) = btn32
        intIdx = intIdx + 1 : Loc_btnONOFF(intIdx) = btn33
        intIdx = intIdx + 1 : Loc_btnONOFF(intIdx) = btn34
        intIdx = intIdx + 1 : Loc_btnONOFF(intIdx) = btn35
        intIdx = intIdx + 1 : Loc_btnONOFF(intIdx) = btn36
        intIdx = intIdx + 1 : Loc_btnONOFF(intIdx) = btn37

    End Sub

    ''' <summary>
    ''' Trimming inside the handler re-raises TextChanged when spaces were removed; the second pass
    ''' sees no change and carries on. Only a four-character text of 2000 or more commits the year
    ''' and rebuilds the grid, so partial typing such as "201" is ignored. There is no Loc_Preparing
    ''' guard, so programmatic assignments also land here.
    ''' </summary>
    Private Sub txtYYYY_TextChanged(sender As Object, e As EventArgs) Handles txtYYYY.TextChanged

        Dim intYYYY As Integer
        txtYYYY.Text = txtYYYY.Text.Trim()

        If txtYYYY.Text.Length <> 4 Then
            Exit Sub
        End If

        intYYYY = Val(txtYYYY.Text)
        If intYYYY < 2000 Then
            Exit Sub
        End If

        Loc_YYYY = intYYYY
        Call DoDispSelectedMMCH(Loc_YYYY, Loc_MM, Loc_CHNO)

    End Sub

    Private Sub FrmCalenderSelect_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    ''' <summary>
    ''' Each load resets the mode to 0 and the selection to today's year and month on channel 1.
    ''' DoSwitchingLanguage runs before DoInitScreen because DoInitScreen copies Loc_cmbDataCheck1
    ''' to 3 into the combo box.
    ''' </summary>
    Private Sub FrmCalenderSelect_Load(sender As Object, e As EventArgs) Handles Me.Load

        Me.Icon = G_MyIcon
        Me.BackColor = G_bBackColoer
        Me.ForeColor = G_bForeColor

        ' Set before DoInitScreen so that its combo box selections are ignored by the change
        ' handlers.
        Loc_Preparing = 1

        Loc_DataCheckFlag = 0

        Call DoCenterForm(Me)

        Loc_YYYY = Today.Year
        Loc_MM = Today.Month
        Loc_CHNO = 1

        ' 言語切替
        Call DoSwitchingLanguage()

        Call DoInitScreen()

    End Sub

    'txtBlinkMSG.Visible = True/False をBlinkさせるTimerイベント
    Private Sub tmrBlink_Tick(sender As Object, e As EventArgs) Handles tmrBlink.Tick

        ' Empty text means the wait message is off, so the label is kept hidden instead of
        ' toggled.
        If txtBlinkMSG.Text = "" Then
            txtBlinkMSG.Visible = False
            Exit Sub
        End If

        If txtBlinkMSG.Visible = True Then
            txtBlinkMSG.Visible = False
        Else
            txtBlinkMSG.Visible = True
        End If

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Validates and commits the screen first, then advances one month, rolling December into
    ''' January of the next year (2017/12 becomes 2018/01). When the year changes, assigning
    ''' txtYYYY.Text raises TextChanged, which already rebuilds with the new Loc_MM. Setting
    ''' cmbMM.SelectedIndex raises its handler, which returns because the index now equals Loc_MM,
    ''' and the explicit DoDispSelectedMMCH call rebuilds once more.
    ''' </summary>
    Private Sub btnNextMonth_Click(sender As Object, e As EventArgs) Handles btnNextMonth.Click

        Dim intNextMM As Integer
        Dim intMto As Integer = DoGetScreen()
        If intMto <> 0 Then
            Exit Sub
        End If

        ' Read after DoGetScreen has accepted the text, so it is at least 2000 here.
        Dim intYYYY As Integer = Val(txtYYYY.Text)

        intNextMM = Val(cmbMM.Text)
        intNextMM = intNextMM + 1
        If intNextMM > 12 Then
            intNextMM = 1
            intYYYY = intYYYY + 1
        End If

        If intYYYY < 2000 Then
            Exit Sub
        End If

        Loc_YYYY = intYYYY
        Loc_MM = intNextMM

        txtYYYY.Text = Loc_YYYY.ToString("0000")
        cmbMM.SelectedIndex = Loc_MM - 1

        '　エコデータボタンの表示・非表示等設定
        Call DoDispSelectedMMCH(Loc_YYYY, Loc_MM, Loc_CHNO)

    End Sub

    ''' <summary>
    ''' Mirrors btnNextMonth but goes back one month, so 2017/01 becomes 2016/12. A step that would
    ''' fall below 2000 (from 2000/01) leaves the selection as it is.
    ''' </summary>
    Private Sub btnFormerMonth_Click(sender As Object, e As EventArgs) Handles btnFormerMonth.Click

        Dim intFormerMM As Integer
        Dim intMto As Integer = DoGetScreen()
        If intMto <> 0 Then
            Exit Sub
        End If

        Dim intYYYY As Integer = Val(txtYYYY.Text)

        intFormerMM = Val(cmbMM.Text)
        intFormerMM = intFormerMM - 1
        If intFormerMM < 1 Then
            intFormerMM = 12
            intYYYY = intYYYY - 1
        End If

        If intYYYY < 2000 Then
            Exit Sub
        End If

        Loc_YYYY = intYYYY
        Loc_MM = intFormerMM

        txtYYYY.Text = Loc_YYYY.ToString("0000")
        cmbMM.SelectedIndex = Loc_MM - 1

        '　エコデータボタンの表示・非表示等設定
        Call DoDispSelectedMMCH(Loc_YYYY, Loc_MM, Loc_CHNO)

    End Sub

    ''' <summary>
    ''' Each btn01 to btn37 handler passes its own number, the same index DoControlWARIATE gave that
    ''' button in Loc_btnONOFF.
    ''' </summary>
    Private Sub btn01_Click(sender As Object, e As EventArgs) Handles btn01.Click
        Dim intBtnNo As Integer = 1
        Call DoCalenderBtnOpe(intBtnNo)
    End Sub

    Private Sub btn02_Click(sender As Object, e As EventArgs) Handles btn02.Click
        Dim intBtnNo As Integer = 2
        Call DoCalenderBtnOpe(intBtnNo)
    End Sub

    Private Sub btn03_Click(sender As Object, e As EventArgs) Handles btn03.Click
        Dim intBtnNo As Integer = 3
        Call DoCalenderBtnOpe(intBtnNo)
    End Sub

    Private Sub btn04_Click(sender As Object, e As EventArgs) Handles btn04.Click
        Dim intBtnNo As Integer = 4
        Call DoCalenderBtnOpe(intBtnNo)
    End Sub

    Private Sub btn05_Click(sender As Object, e As EventArgs) Handles btn05.Click
        Dim intBtnNo As Integer = 5
        Call DoCalenderBtnOpe(intBtnNo)
    End Sub

    Private Sub btn06_Click(sender As Object, e As EventArgs) Handles btn06.Click
        Dim intBtnNo As Integer = 6
        Call DoCalenderBtnOpe(intBtnNo)
    End Sub

    Private Sub btn07_Click(sender As Object, e As EventArgs) Handles btn07.Click
        Dim intBtnNo As Integer = 7
        Call DoCalenderBtnOpe(intBtnNo)
    End Sub

    Private Sub btn08_Click(sender As Object, e As EventArgs) Handles btn08.Click
        Dim intBtnNo As Integer = 8
        Call DoCalenderBtnOpe(intBtnNo)
    End Sub

    Private Sub btn09_Click(sender As Object, e As EventArgs) Handles btn09.Click
        Dim intBtnNo As Integer = 9
        Call DoCalenderBtnOpe(intBtnNo)
    End Sub

    Private Sub btn10_Click(sender As Object, e As EventArgs) Handles btn10.Click
        Dim intBtnNo As Integer = 10
        Call DoCalenderBtnOpe(intBtnNo)
    End Sub

    Private Sub btn11_Click(sender As Object, e As EventArgs) Handles btn11.Click
        Dim intBtnNo As Integer = 11
        Call DoCalenderBtnOpe(intBtnNo)
    End Sub

    Private Sub btn12_Click(sender As Object, e As EventArgs) Handles btn12.Click
        Dim intBtnNo As Integer = 12
        Call DoCalenderBtnOpe(intBtnNo)
    End Sub
    Private Sub btn13_Click(sender As Object, e As EventArgs) Handles btn13.Click
        Dim intBtnNo As Integer = 13
        Call DoCalenderBtnOpe(intBtnNo)
    End Sub

    Private Sub btn14_Click(sender As Object, e As EventArgs) Handles btn14.Click
        Dim intBtnNo As Integer = 14
        Call DoCalenderBtnOpe(intBtnNo)
    End Sub

    Private Sub btn15_Click(sender As Object, e As EventArgs) Handles btn15.Click
        Dim intBtnNo As Integer = 15
        Call DoCalenderBtnOpe(intBtnNo)
    End Sub

    Private Sub btn16_Click(sender As Object, e As EventArgs) Handles btn16.Click
        Dim intBtnNo As Integer = 16
        Call DoCalenderBtnOpe(intBtnNo)
    End Sub
    Private Sub btn17_Click(sender As Object, e As EventArgs) Handles btn17.Click
        Dim intBtnNo As Integer = 17
        Call DoCalenderBtnOpe(intBtnNo)
    End Sub
    Private Sub btn18_Click(sender As Object, e As EventArgs) Handles btn18.Click
        Dim intBtnNo As Integer = 18
        Call DoCalenderBtnOpe(intBtnNo)
    End Sub
    Private Sub btn19_Click(sender As Object, e As EventArgs) Handles btn19.Click
        Dim intBtnNo As Integer = 19
        Call DoCalenderBtnOpe(intBtnNo)
    End Sub
    Private Sub btn20_Click(sender As Object, e As EventArgs) Handles btn20.Click
        Dim intBtnNo As Integer = 20
        Call DoCalenderBtnOpe(intBtnNo)
    End Sub
    Private Sub btn21_Click(sender As Object, e As EventArgs) Handles btn21.Click
        Dim intBtnNo As Integer = 21
        Call DoCalenderBtnOpe(intBtnNo)
    End Sub

    Private Sub btn22_Click(sender As Object, e As EventArgs) Handles btn22.Click
        Dim intBtnNo As Integer = 22
        Call DoCalenderBtnOpe(intBtnNo)
    End Sub
    Private Sub btn23_Click(sender As Object, e As EventArgs) Handles btn23.Click
        Dim intBtnNo As Integer = 23
        Call DoCalenderBtnOpe(intBtnNo)
    End Sub

    Private Sub btn24_Click(sender As Object, e As EventArgs) Handles btn24.Click
        Dim intBtnNo As Integer = 24
        Call DoCalenderBtnOpe(intBtnNo)
    End Sub
    Private Sub btn25_Click(sender As Object, e As EventArgs) Handles btn25.Click
        Dim intBtnNo As Integer = 25
        Call DoCalenderBtnOpe(intBtnNo)
    End Sub
    Private Sub btn26_Click(sender As Object, e As EventArgs) Handles btn26.Click
        Dim intBtnNo As Integer = 26
        Call DoCalenderBtnOpe(intBtnNo)
    End Sub
    Private Sub btn27_Click(sender As Object, e As EventArgs) Handles btn27.Click
        Dim intBtnNo As Integer = 27
        Call DoCalenderBtnOpe(intBtnNo)
    End Sub
    Private Sub btn28_Click(sender As Object, e As EventArgs) Handles btn28.Click
        Dim intBtnNo As Integer = 28
        Call DoCalenderBtnOpe(intBtnNo)
    End Sub
    Private Sub btn29_Click(sender As Object, e As EventArgs) Handles btn29.Click
        Dim intBtnNo As Integer = 29
        Call DoCalenderBtnOpe(intBtnNo)
    End Sub

    Private Sub btn30_Click(sender As Object, e As EventArgs) Handles btn30.Click
        Dim intBtnNo As Integer = 30
        Call DoCalenderBtnOpe(intBtnNo)
    End Sub

    Private Sub btn31_Click(sender As Object, e As EventArgs) Handles btn31.Click
        Dim intBtnNo As Integer = 31
        Call DoCalenderBtnOpe(intBtnNo)
    End Sub

    Private Sub btn32_Click(sender As Object, e As EventArgs) Handles btn32.Click
        Dim intBtnNo As Integer = 32
        Call DoCalenderBtnOpe(intBtnNo)
    End Sub

    Private Sub btn33_Click(sender As Object, e As EventArgs) Handles btn33.Click
        Dim intBtnNo As Integer = 33
        Call DoCalenderBtnOpe(intBtnNo)
    End Sub

    Private Sub btn34_Click(sender As Object, e As EventArgs) Handles btn34.Click
        Dim intBtnNo As Integer = 34
        Call DoCalenderBtnOpe(intBtnNo)
    End Sub
    Private Sub btn35_Click(sender As Object, e As EventArgs) Handles btn35.Click
        Dim intBtnNo As Integer = 35
        Call DoCalenderBtnOpe(intBtnNo)
    End Sub

    Private Sub btn36_Click(sender As Object, e As EventArgs) Handles btn36.Click
        Dim intBtnNo As Integer = 36
        Call DoCalenderBtnOpe(intBtnNo)
    End Sub

    Private Sub btn37_Click(sender As Object, e As EventArgs) Handles btn37.Click
        Dim intBtnNo As Integer = 37
        Call DoCalenderBtnOpe(intBtnNo)
    End Sub

    ''' <summary>
    ''' Skipped during initialisation and when the chosen month equals Loc_MM, which is the case
    ''' after btnNextMonth or btnFormerMonth set the index themselves. Otherwise DoGetScreen commits
    ''' the new month together with the year and channel on screen; if validation fails, the grid
    ''' stays on the old month.
    ''' </summary>
    Private Sub cmbMM_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbMM.SelectedIndexChanged

        If Loc_Preparing Then Exit Sub

        Dim intIdxMM As Integer = cmbMM.SelectedIndex + 1
        If intIdxMM = Loc_MM Then Exit Sub

        Dim intMto As Integer = DoGetScreen()
        If intMto <> 0 Then
            Exit Sub
        End If

        '　エコデータボタンの表示・非表示等設定
        Call DoDispSelectedMMCH(Loc_YYYY, Loc_MM, Loc_CHNO)

    End Sub

    ''' <summary>
    ''' Same pattern for the channel: the day numbers do not depend on it, but the rebuild reruns
    ''' the file check, so the colors follow the new channel.
    ''' </summary>
    Private Sub cmbCHNO_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCHNO.SelectedIndexChanged

        If Loc_Preparing Then Exit Sub

        Dim intIdxCH As Integer = cmbCHNO.SelectedIndex + 1
        If intIdxCH = Loc_CHNO Then Exit Sub

        Dim intMto As Integer = DoGetScreen()
        If intMto <> 0 Then
            Exit Sub
        End If

        '　エコデータボタンの表示・非表示等設定
        Call DoDispSelectedMMCH(Loc_YYYY, Loc_MM, Loc_CHNO)

    End Sub

    ''' <summary>
    ''' Choosing a different mode stores it before DoCheckDataFile, which passes it to
    ''' DoEcoCheckDataFile, then reruns the check for the current month. All three modes recolor the
    ''' same way, while any other index, such as -1 with nothing selected, skips the recolor.
    ''' Reselecting the current mode does nothing.
    ''' </summary>
    Private Sub cmbDataCheck_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbDataCheck.SelectedIndexChanged

        If Loc_Preparing Then Exit Sub

        Dim intDataChk As Integer = cmbDataCheck.SelectedIndex

        ' 選択されていた項目の場合は終了する
        If Loc_DataCheckFlag = intDataChk Then
            Exit Sub
        End If

        'エコデータファイルの存否チェック
        Loc_DataCheckFlag = intDataChk
        Call DoCheckDataFile()

        ' ボタン色設定(選択されていた項目に切り替わった場合)
        Select Case Loc_DataCheckFlag
            Case 0
                Call DoDispSetButtonColor_byCheckDataFileFlag()

            Case 1
                Call DoDispSetButtonColor_byCheckDataFileFlag()

            Case 2
                Call DoDispSetButtonColor_byCheckDataFileFlag()
        End Select

    End Sub

    ''' <summary>
    ''' Paints each cell that holds a day from its Loc_DataFileFlg value: -99 normal, 0 data
    ''' present, -1 no data, -2 to -5 the DATNG back color with a fore color per code, and anything
    ''' else normal. Blank cells are skipped and keep their old colors, which never show because
    ''' DoDispSelectedMMCH hides them.
    ''' </summary>
    Private Sub DoDispSetButtonColor_byCheckDataFileFlag()

        For intBtnIdx = 1 To C_BUTTON_ONOFF_CNT

            If Loc_Calendar(intBtnIdx) < 1 Then
                GoTo PostProcessing
            End If

            Select Case Loc_DataFileFlg(intBtnIdx)
                Case -99
                    Select Case intBtnIdx
                        ' Positions whose index mod 7 is 0 (7 to 35) or 1 (1 to 36) are the last
                        ' and first cells of each row of seven, and both get the _W fore color.
                        Case 7, 14, 21, 28, 35
                            Loc_btnONOFF(intBtnIdx).BackColor = Loc_BUTTON_BACKCOLOR_NORMAL
                            Loc_btnONOFF(intBtnIdx).ForeColor = Loc_BUTTON_FORECOLOR_NORMAL_W
                        Case 1, 8, 15, 22, 29, 36
                            Loc_btnONOFF(intBtnIdx).BackColor = Loc_BUTTON_BACKCOLOR_NORMAL
                            Loc_btnONOFF(intBtnIdx).ForeColor = Loc_BUTTON_FORECOLOR_NORMAL_W
                        Case Else
                            Loc_btnONOFF(intBtnIdx).BackColor = Loc_BUTTON_BACKCOLOR_NORMAL
                            Loc_btnONOFF(intBtnIdx).ForeColor = Loc_BUTTON_FORECOLOR_NORMAL
                    End Select

                Case -1
                    Select Case intBtnIdx
                        Case 7, 14, 21, 28, 35
                            Loc_btnONOFF(intBtnIdx).BackColor = Loc_BUTTON_BACKCOLOR_NODAT
                            Loc_btnONOFF(intBtnIdx).ForeColor = Loc_BUTTON_FORECOLOR_NODAT_W
                        Case 1, 8, 15, 22, 29, 36
                            Loc_btnONOFF(intBtnIdx).BackColor = Loc_BUTTON_BACKCOLOR_NODAT
                            Loc_btnONOFF(intBtnIdx).ForeColor = Loc_BUTTON_FORECOLOR_NODAT_W
                        Case Else
                            Loc_btnONOFF(intBtnIdx).BackColor = Loc_BUTTON_BACKCOLOR_NODAT
                            Loc_btnONOFF(intBtnIdx).ForeColor = Loc_BUTTON_FORECOLOR_NODAT
                    End Select

                Case 0
                    Select Case intBtnIdx
                        Case 7, 14, 21, 28, 35
                            Loc_btnONOFF(intBtnIdx).BackColor = Loc_BUTTON_BACKCOLOR_DATEXIST
                            Loc_btnONOFF(intBtnIdx).ForeColor = Loc_BUTTON_FORECOLOR_DATEXIST_W
                        Case 1, 8, 15, 22, 29, 36
                            Loc_btnONOFF(intBtnIdx).BackColor = Loc_BUTTON_BACKCOLOR_DATEXIST
                            Loc_btnONOFF(intBtnIdx).ForeColor = Loc_BUTTON_FORECOLOR_DATEXIST_W
                        Case Else
                            Loc_btnONOFF(intBtnIdx).BackColor = Loc_BUTTON_BACKCOLOR_DATEXIST
                            Loc_btnONOFF(intBtnIdx).ForeColor = Loc_BUTTON_FORECOLOR_DATEXIST
                    End Select

                Case Else
                    ' bFlag becomes 1 in every branch, so the code below runs for every position,
                    ' and the code value alone picks the colors.
                    Dim bFlag As Integer = 0
                    Select Case intBtnIdx
                        Case 7, 14, 21, 28, 35
                            bFlag = 1
                        Case 1, 8, 15, 22, 29, 36
                            bFlag = 1
                        Case Else
                            bFlag = 1
                    End Select
                    If bFlag Then
                        Select Case Loc_DataFileFlg(intBtnIdx)
                            Case -2
                                Loc_btnONOFF(intBtnIdx).BackColor = Loc_BUTTON_BACKCOLOR_DATNG
                                Loc_btnONOFF(intBtnIdx).ForeColor = Loc_BUTTON_FORECOLOR_DATNG2
                            Case -3
                                Loc_btnONOFF(intBtnIdx).BackColor = Loc_BUTTON_BACKCOLOR_DATNG
                                Loc_btnONOFF(intBtnIdx).ForeColor = Loc_BUTTON_FORECOLOR_DATNG3

                            Case -4
                                Loc_btnONOFF(intBtnIdx).BackColor = Loc_BUTTON_BACKCOLOR_DATNG
                                Loc_btnONOFF(intBtnIdx).ForeColor = Loc_BUTTON_FORECOLOR_DATNG4

                            Case -5
                                Loc_btnONOFF(intBtnIdx).BackColor = Loc_BUTTON_BACKCOLOR_DATNG
                                Loc_btnONOFF(intBtnIdx).ForeColor = Loc_BUTTON_FORECOLOR_DATNG5
                            Case Else
                                Loc_btnONOFF(intBtnIdx).BackColor = Loc_BUTTON_BACKCOLOR_NORMAL
                                Loc_btnONOFF(intBtnIdx).ForeColor = Loc_BUTTON_FORECOLOR_NORMAL
                        End Select
                    End If
            End Select

' Jump target for blank cells, so they skip painting and go to the next index.
PostProcessing:
        Next ' intBtnIdx

    End Sub

    ''' <summary>
    ''' Rebuilds the grid from Loc_YYYY and Loc_MM: it clears the flags, marks all cells -1, places
    ''' the days, sets text and visibility, then checks files and recolors. It returns 0, or -1 if
    ''' intYYYY is below 2000 and -2 if cmbMM.Text is not a month from 1 to 12, in both cases
    ''' leaving the buttons untouched. Callers pass Loc_YYYY, Loc_MM and Loc_CHNO.
    ''' </summary>
    Private Function DoDispSelectedMMCH(ByVal intYYYY As Integer, ByVal intMM As Integer, ByVal intCHNO As Integer) As Integer
        ' - 0:NORMAL       - 

        If intYYYY < 2000 Then
            DoDispSelectedMMCH = -1
            Exit Function
        End If

        Dim intMM1 As Integer = Val(cmbMM.Text.Trim())
        Dim intCHNO1 As Integer = Val(cmbCHNO.Text.Trim())
        If intMM1 < 1 Or intMM1 > 12 Then
            DoDispSelectedMMCH = -2
            Exit Function
        End If

        Call DoClearFileCheckFlg()

        For intI = 1 To C_BUTTON_ONOFF_CNT
            Loc_Calendar(intI) = -1
        Next

        Dim intDayCtr As Integer = 1
        ' Day d goes to cell d + intWD. With an offset of 3 and a 30-day month, days 1 to 30 fill
        ' cells 4 to 33, and cells 1 to 3 and 34 to 37 stay -1 and hidden. The offset must be 0 to
        ' 6 for day 31 to stay within the 37 cells.
        Dim intWD = KSPRetWeek(Me.Loc_YYYY, Me.Loc_MM, intDayCtr)
        Dim intGetuEndDay = KSPRetNumberOfDate(Me.Loc_YYYY, Me.Loc_MM)
        For intI = 1 To intGetuEndDay
            Loc_Calendar(intI + intWD) = intI
        Next

        For intI = 1 To C_BUTTON_ONOFF_CNT
            If Loc_Calendar(intI) > 0 Then
                ' Two-digit day text, so day 5 shows as 05.
                Me.Loc_btnONOFF(intI).Text = Loc_Calendar(intI).ToString("00")
                Me.Loc_btnONOFF(intI).Visible = True
            Else
                Me.Loc_btnONOFF(intI).Visible = False
            End If
        Next

        Call DoCheckDataFile()
        Call DoDispSetButtonColor_byCheckDataFileFlag()

        DoDispSelectedMMCH = 0

    End Function

    ''' <summary>
    ''' Shows or hides the wait message in the blinking label and, outside debug mode, in the status
    ''' bar. Refresh repaints the label at once, so the message appears before DoCheckDataFile's
    ''' loop keeps the form busy. In debug mode the status bar is left for the file paths.
    ''' </summary>
    Private Sub DoDispProcessingONOFF(ByVal bOnOff As Boolean)
        If bOnOff Then
            ' On
            txtBlinkMSG.Text = C_MSG_WAITAMINUTE
            txtBlinkMSG.Visible = True
            txtBlinkMSG.Refresh()
            If G_Debug = 0 Then
                ToolStripStatusLblMsg.Text = C_MSG_WAITAMINUTE
            Else
                ToolStripStatusLblMsg.Text = ""
            End If
        Else
            ' OFF
            txtBlinkMSG.Text = ""
            txtBlinkMSG.Visible = False
            If G_Debug = 0 Then
                ToolStripStatusLblMsg.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' With G_Language 0, the built-in Japanese text stays. Otherwise captions, combo box entries
    ''' and error messages come from G_FRMCALENDERSELECT indexes 0 to 15 and from G_COMMON.
    ''' </summary>
    Private Sub DoSwitchingLanguage()

        If G_Language = 0 Then Exit Sub

        Me.Text = G_FRMCALENDERSELECT(0)
        Me.btnCancel.Text = G_COMMON(0)
        Me.btnFormerMonth.Text = G_COMMON(2)
        Me.btnNextMonth.Text = G_COMMON(3)
        Me.lbl01.Text = G_COMMON(5)
        Me.lbl02.Text = G_COMMON(6)

        Me.lblTtl01.Text = G_FRMCALENDERSELECT(1)
        Me.lblTtl02.Text = G_FRMCALENDERSELECT(2)
        Me.lblTtl03.Text = G_FRMCALENDERSELECT(3)
        Me.lblTtl04.Text = G_FRMCALENDERSELECT(4)
        Me.lblTtl05.Text = G_FRMCALENDERSELECT(5)
        Me.lblTtl06.Text = G_FRMCALENDERSELECT(6)
        Me.lblTtl07.Text = G_FRMCALENDERSELECT(7)

        ' These are only stored here; DoInitScreen puts them into cmbDataCheck, so it must run
        ' after this method.
        Loc_cmbDataCheck1 = G_FRMCALENDERSELECT(8)
        Loc_cmbDataCheck2 = G_FRMCALENDERSELECT(9)
        Loc_cmbDataCheck3 = G_FRMCALENDERSELECT(10)

        ' ErrMsg
        Loc_ErrMsg1 = G_FRMCALENDERSELECT(11)
        Loc_ErrMsg2 = G_FRMCALENDERSELECT(12)
        Loc_ErrMsg3 = G_FRMCALENDERSELECT(13)
        Loc_ErrMsg4 = G_FRMCALENDERSELECT(14)
        Loc_ErrMsg5 = G_FRMCALENDERSELECT(15)

    End Sub

End Class
