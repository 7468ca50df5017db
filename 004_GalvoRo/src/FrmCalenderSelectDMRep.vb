' Shows one month as a grid of 37 day buttons, optionally coloured by whether data exists for each
' day. Clicking a day loads that day's half-hourly records from the month's file into the shared
' G_IF_DMD1DAY_* arrays and then opens Frm93Print modally. DoDispSelectedMM lays the month out in
' Loc_Calendar, DoCheckDataFile fills Loc_DataFileFlg from it, and
' DoDispSetButtonColor_byDataFileExistFlag paints from both, so these three must run in that
' order. Year and month come from txtYYYY and cmbMM, through DoGetScreen or the Prev/Next buttons,
' and are kept in Loc_YYYY and Loc_MM. Loc_Preparing stays 1 during Load so the combo handlers
' ignore the changes made while the controls are filled.
Imports GalvoRo.ModLicense
Imports GalvoRo.ModMain
Imports GalvoRo.KSPBAS1

Public Class FrmCalenderSelectDMRep

    ''' <summary>
    ''' Number of grid cells. Day d sits in cell d plus the month's start offset, so an offset of 6
    ''' and a 31-day month reach exactly cell 37. Arrays sized with this constant run 0 to 37, and
    ''' only 1 to 37 are used.
    ''' </summary>
    Private Const C_BUTTON_ONOFF_CNT As Integer = 37

    '所有、ＣＨによる切り替わり時、扱うボタンのアレイ
    Private Loc_btnONOFF() As Button

    '制御満
    Dim Loc_BUTTON_BACKCOLOR_NORMAL As Color = Color.Black  '黒
    ''' <summary>
    ''' Colours used when no data check is done. The _W foreground applies to the Saturday and
    ''' Sunday columns.
    ''' </summary>
    Dim Loc_BUTTON_FORECOLOR_NORMAL As Color = Color.FromArgb(0, 200, 0)
    Dim Loc_BUTTON_FORECOLOR_NORMAL_W As Color = Color.FromArgb(200, 0, 0)

    ''' <summary>
    ''' Colours for a cell whose day has data, that is Loc_DataFileFlg = 1.
    ''' </summary>
    Dim Loc_BUTTON_BACKCOLOR_DATEXIST As Color = Color.FromArgb(0, 220, 0)
    Dim Loc_BUTTON_FORECOLOR_DATEXIST As Color = Color.FromArgb(0, 0, 0)
    Dim Loc_BUTTON_FORECOLOR_DATEXIST_W As Color = Color.FromArgb(120, 0, 0)

    ''' <summary>
    ''' Colours for a cell whose day has no data, that is Loc_DataFileFlg = -1.
    ''' </summary>
    Dim Loc_BUTTON_BACKCOLOR_NODAT As Color = Color.FromArgb(180, 0, 0)
    Dim Loc_BUTTON_FORECOLOR_NODAT As Color = Color.FromArgb(0, 0, 0)
    Dim Loc_BUTTON_FORECOLOR_NODAT_W As Color = Color.FromArgb(60, 0, 0)

    '--
    Dim Loc_BUTTON_BACKCOLOR_DATNG As Color = Color.FromArgb(255, 0, 130)
    Dim Loc_BUTTON_FORECOLOR_DATNG2 As Color = Color.FromArgb(0, 0, 0) '黒
    Dim Loc_BUTTON_FORECOLOR_DATNG3 As Color = Color.FromArgb(0, 0, 255) '青
    Dim Loc_BUTTON_FORECOLOR_DATNG4 As Color = Color.FromArgb(255, 0, 0)
    Dim Loc_BUTTON_FORECOLOR_DATNG5 As Color = Color.FromArgb(255, 0, 255)

    '年月日
    Dim Loc_YYYY As Integer = 2017
    ''' <summary>
    ''' Only a default. Load overwrites both the year and the month with today's before anything is
    ''' drawn.
    ''' </summary>
    Dim Loc_MM As Integer = 1

    '選択された年月にカレンダー
    Dim Loc_Calendar(C_BUTTON_ONOFF_CNT) As Integer

    'フラグをいのチェックの結果がはったデータファイル（ボタン操作された時チェック）し、
    '編集していく
    Dim Loc_DataFileFlg(C_BUTTON_ONOFF_CNT) As Integer
    ''' <summary>
    ''' 0 means no data check and 1 means check. It doubles as the cmbDataCheck index, because
    ''' DoInitScreen sets SelectedIndex from it. Per cell, Loc_DataFileFlg holds 1 for data, -1 for
    ''' none, and 0 for unchecked or blank.
    ''' </summary>
    Dim Loc_DataCheckFlag As Integer = 0

    '画面準備中に1
    Dim Loc_Preparing As Integer = 1

    ''' <summary>
    ''' Japanese defaults. DoSwitchingLanguage replaces them when G_Language is non-zero.
    ''' </summary>
    Dim Loc_ERR_MSG1 As String = "指定「年」が間違っています。"
    Dim Loc_ERR_MSG2 As String = "指定「月」が間違っています。"
    Dim Loc_ERR_MSG3 As String = "指定「CH#」が間違っています。"
    Dim Loc_ERR_MSG4 As String = "指定が間違っています。"
    Dim Loc_ERR_MSG5 As String = "指定年月日のデータはありません。"

    ''' <summary>
    ''' Applied to lbl01 and lbl02 only in the English layout.
    ''' </summary>
    Dim pf16 As Font = New Font("MS GOTHIC", 16)

    '--------------------------

    Private Function DoReadFileDMD(ByVal intYear As Integer, ByVal intMonth As Integer, ByVal intDay As Integer) As Integer

        ' Fields of one record line, in the order they are read: first field, time, then the
        ' values stored as DMD, YDM and flag. The FLD numbers do not follow that order.
        Dim STR_FLD1 As String
        Dim STR_FLD2 As String
        Dim STR_FLD3 As String
        Dim STR_FLD4 As String
        Dim STR_FLD5 As String
        Dim STR_FLD1Index As Integer
        Dim STR_HM As String
        Dim PWalk As Integer
        ' The path depends only on year and month. The day is selected later by filtering each
        ' line.
        Dim sFullPath As String = DoMakeVelmeLinFileFullPathDMD(intYear, intMonth)

        ' If the file is missing, the result is 0 and the G_IF_DMD1DAY_* arrays keep whatever they
        ' held before.
        DoReadFileDMD = 0

        '万が一ないなら逃げる
        If KSPFileIsExist(sFullPath) <> 0 Then
            Exit Function
        End If

        ' Clears all 48 half-hour slots. A flag of -1 marks a slot for which no record was read.
        For PWalk = 1 To 48
            G_IF_DMD1DAY_DMD(PWalk) = 0
            G_IF_DMD1DAY_YDM(PWalk) = 0
            G_IF_DMD1DAY_FLG(PWalk) = -1
        Next PWalk

        Dim sr As System.IO.StreamReader = Nothing
        ' Set to -2 before opening, so that if the StreamReader constructor throws, Finally skips
        ' Close on the still-Nothing reader.
        DoReadFileDMD = -2

        Try
            'すべてのファイルを読み込み（いまのところはShift JIS）
            sr = New System.IO.StreamReader(sFullPath, System.Text.Encoding.Default)

            ' Once the file is open, the result is 0 or higher, so Finally closes it even if a
            ' later line throws. The exception is swallowed and the count reached so far is
            ' returned.
            DoReadFileDMD = 0
            Dim sTmpData As String = String.Empty

            ' 行読み込み終端(NULL列の場合)までループする
            While sr.Peek() >= 0

                'まずは１行を読み込み
                Dim strReadData As String = sr.ReadLine()

                ' Lines shorter than 8 characters are skipped. This also guarantees that
                ' Substring(6, 2) below stays in range.
                If (strReadData.Length >= 8) Then

                    If (strReadData.Substring(0, 1) = "#") Then
                        'まずはファーストキャラがシャープ（コメント行）だったら何もしないよ
                    Else

                        ' The seventh and eighth characters give the day. If they are "05", the
                        ' line belongs to day 5. Non-numeric text gives 0 through Val and so
                        ' matches no day.
                        Dim sCH As Integer = Convert.ToInt32(Val(strReadData.Substring(6, 2)))

                        '該当しているとき
                        If sCH = intDay Then

                            'データをカウント
                            DoReadFileDMD = DoReadFileDMD + 1
                            ' The count rises for every line of the requested day, but lines after
                            ' the 48th are not stored. The returned count can therefore exceed 48.
                            If DoReadFileDMD < 1 Or DoReadFileDMD > 48 Then Continue While

                            STR_FLD1Index = 1
                            ' STR_FLD1Index is passed to each KSPGetFieldSkipSPCTAB call in turn,
                            ' reading the fields space- or tab-separated in line order. The third
                            ' field goes to DMD, the fourth to YDM and the fifth to the flag.
                            STR_FLD1 = KSPGetFieldSkipSPCTAB(STR_FLD1Index, strReadData)
                            STR_HM = KSPGetFieldSkipSPCTAB(STR_FLD1Index, strReadData)
                            STR_FLD2 = KSPGetFieldSkipSPCTAB(STR_FLD1Index, strReadData)
                            STR_FLD4 = KSPGetFieldSkipSPCTAB(STR_FLD1Index, strReadData)
                            STR_FLD3 = KSPGetFieldSkipSPCTAB(STR_FLD1Index, strReadData)

                            ' A time that DoChkJIHUN rejects leaves the line counted but unstored.
                            ' Two lines with the same half-hour overwrite each other, so the later
                            ' one wins.
                            PWalk = DoChkJIHUN(STR_HM)
                            If PWalk >= 1 Then
                                ' Both values are scaled down by 10, so a field "1234" becomes
                                ' 123.4 before it is stored.
                                G_IF_DMD1DAY_DMD(PWalk) = Val(STR_FLD2) / 10
                                G_IF_DMD1DAY_YDM(PWalk) = Val(STR_FLD4) / 10
                                G_IF_DMD1DAY_FLG(PWalk) = Convert.ToInt32(Val(STR_FLD3))
                            End If

                        End If
                    End If '以上が通常データの時に作動するね
                End If '固定長チェック
            End While 'カレントまで
        Catch ex As Exception
        Finally                         'fixed
            ' A result of -2 means the reader was never created.
            If DoReadFileDMD >= 0 Then
                sr.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Maps "HH:MM" to a half-hour slot from 1 to 48 as hour*2+1, plus 1 when minutes are 30 or
    ''' more. For example, "01:30" gives 1*2+1 = 3, then 4; "00:00" gives 1; "23:59" gives 48. It
    ''' returns -1 for a wrong length, -2 for an hour outside 0-23 and -3 for minutes outside 0-59.
    ''' </summary>
    Private Function DoChkJIHUN(ByVal sHM As String) As Integer
        'つぎ・いれた時分を時分から時分に変換し突っ込む
        Dim intHOUR As Integer
        Dim intMIN As Integer

        'チェック
        If sHM.Length <> 5 Then
            '例：01:30（１時半）
            '時分なので必ず５文字（時は0-23範囲）
            '時分の区切りは必ずコロン「:」
            Return -1
        End If

        ' Only positions 0-1 and 3-4 are parsed and the separator is not checked, so "01-30"
        ' yields the same slot as "01:30". Non-digits become 0 through Val.
        intHOUR = Convert.ToInt32(Val(sHM.Substring(0, 2)))
        intMIN = Convert.ToInt32(Val(sHM.Substring(3, 2)))
        If intHOUR < 0 Or intHOUR > 23 Then
            '時間外（時は0-23範囲）
            Return -2
        End If
        If intMIN < 0 Or intMIN > 59 Then
            Return -3
        End If

        '計算でＩＮＤＥＸ出してしまうストーリーへ、つぎの３０分後からはじめる（「36:00」になる）
        '１日は、0:00-0:29,0:30-0:59,1:00-1:29,1:30-1:59,.....,23:30-23:59の４８指標
        DoChkJIHUN = intHOUR * 2 + 1
        If intMIN >= 30 Then DoChkJIHUN = DoChkJIHUN + 1
        If DoChkJIHUN < 1 Or DoChkJIHUN > 48 Then
            '時間外（時は0-23範囲）
            Return -4
        End If


    End Function

    ''' <summary>
    ''' Handles a click on grid cell intBtnNo. It copies year, month and that cell's day into the
    ''' G_IF_* globals, reads the day into the DMD1DAY arrays, and opens Frm93Print only when at
    ''' least one line for the day was found. Each failure shows a message and stops before the form
    ''' opens.
    ''' </summary>
    Private Sub DoCalenderBtnOpe(ByVal intBtnNo As Integer)

        '免許ぶんかい１以上でないと使えないんだな
        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) <> 0 Then
            Exit Sub '免許ない
        End If

        If intBtnNo < 1 Or intBtnNo > C_BUTTON_ONOFF_CNT Then Exit Sub

        G_IF_YYYY = Loc_YYYY
        G_IF_MM = Loc_MM
        ' A blank cell holds -1. That day then matches no line in the file, and the "no data"
        ' message appears.
        G_IF_DD = Loc_Calendar(intBtnNo)

        G_IF_FullPath = DoMakeVelmeLinFileFullPathDMD(G_IF_YYYY, G_IF_MM)
        ' An empty path is reported with the generic wrong-selection message.
        If G_IF_FullPath.Length < 1 Then
            MsgBox(Loc_ERR_MSG4, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
            Exit Sub
        End If

        ' This check runs first so that a missing file gets its own message before any reading.
        If KSPFileIsExist(G_IF_FullPath) <> 0 Then
            MsgBox(Loc_ERR_MSG5, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
            Exit Sub
        End If

        ' The return is the number of lines found for that day. Zero, meaning a file exists but
        ' has no lines for the day, produces the same "no data" message as a missing file.
        Dim CNT As Integer = DoReadFileDMD(G_IF_YYYY, G_IF_MM, G_IF_DD)
        If CNT < 1 Then

            MsgBox(Loc_ERR_MSG5, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
            Exit Sub

        End If

        '集計表示画面へ
        Call subFormDispData()

        Exit Sub

    End Sub

    ''' <summary>
    ''' Recomputes Loc_DataFileFlg for the whole grid according to Loc_DataCheckFlag. It runs
    ''' synchronously, with the processing message shown and the inputs disabled, and it only sets
    ''' flags; callers must recolour afterwards.
    ''' </summary>
    Private Sub DoCheckDataFile()

        ' The processing text is shown and the inputs are disabled before the work starts, and
        ' both are undone at the end.
        DoDispProcessingONOFF(True)

        Call DoCOntrolEnableDisable(False)

        ' Every branch clears the flags first. The check-off and unexpected values therefore leave
        ' every cell at 0, which paints with the normal colours.
        Select Case Loc_DataCheckFlag
            Case 0
                'ためにしてあとでデータチェックを見て強制改竄するため初期化
                Call DoClearFileCheckFlg()
            Case 1
                'データの存在する日付でなければ色が賀わるシステムAとしての動作
                'いっくにデータチェック
                '色反映する
                'まず初期化
                Call DoClearFileCheckFlg()

                Dim WRK_Line As Integer
                Dim WRK_CHCnt As Integer

                ' After this call, the loop reads G_VelmeLinDMDBufCnt by day of month. A count
                ' above 0 marks the cell's day as having data.
                WRK_CHCnt = DoReadVelmeLinFileDMD(Loc_YYYY, Loc_MM)
                If G_Debug1 > 0 Then ToolStripStatusLblMsg.Text = DoMakeVelmeLinFileFullPathDMD(Loc_YYYY, Loc_MM)

                For WRK_Line = 1 To C_BUTTON_ONOFF_CNT
                    ' Blank cells, holding -1, keep flag 0 and are skipped by the painter anyway.
                    If Loc_Calendar(WRK_Line) > 0 Then

                        Dim WRK_DD As Integer = Loc_Calendar(WRK_Line)
                        ' G_VelmeLinDMDBufCnt is indexed by day of month, not by grid cell.
                        If G_VelmeLinDMDBufCnt(WRK_DD) > 0 Then
                            Loc_DataFileFlg(WRK_Line) = 1
                        Else
                            Loc_DataFileFlg(WRK_Line) = -1
                        End If
                    End If
                Next WRK_Line

            Case Else
                '無視
                DoClearFileCheckFlg()
        End Select

        Call DoCOntrolEnableDisable(True)

        Call DoDispProcessingONOFF(False)

    End Sub


    ''' <summary>
    ''' Shows the summary form modally and disposes it once it closes. Frm93Print opens while the
    ''' G_IF_* values and DMD1DAY arrays are still set by DoCalenderBtnOpe.
    ''' </summary>
    Private Sub subFormDispData()
        Dim WRK_Form As Frm93Print = New Frm93Print

        WRK_Form.ShowDialog()
        WRK_Form.Dispose()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Sets every cell to 0, meaning unchecked. The painter then uses the normal colours for all
    ''' cells.
    ''' </summary>
    Private Sub DoClearFileCheckFlg()
        'とりあえずオール初期化
        '一応データ内容を不明にする

        Dim WRK_Line As Integer
        For WRK_Line = 1 To C_BUTTON_ONOFF_CNT
            Loc_DataFileFlg(WRK_Line) = 0
        Next WRK_Line


    End Sub

    ''' <summary>
    ''' Enables or disables every input, including all 37 day buttons, together. Loc_btnONOFF must
    ''' already be filled by DoControlWARIATE.
    ''' </summary>
    Private Sub DoCOntrolEnableDisable(ByVal bONOF As Boolean)
        cmbDataCheck.Enabled = bONOF
        txtYYYY.Enabled = bONOF
        cmbMM.Enabled = bONOF
        btnFormerMonth.Enabled = bONOF
        btnNextMonth.Enabled = bONOF

        btnCancel.Enabled = bONOF

        Dim WRK_Line As Integer
        For WRK_Line = 1 To C_BUTTON_ONOFF_CNT
            Loc_btnONOFF(WRK_Line).Enabled = bONOF
        Next WRK_Line
    End Sub
    ''' <summary>
    ''' Builds the screen once during Load: button array, year text, check combo, month combo, then
    ''' the first grid. Loc_Preparing is cleared only at the end, so the combo index changes made
    ''' here do not trigger their handlers.
    ''' </summary>
    Private Sub DoInitScreen()

        If G_SpecialScreenType = 1 Then
            Me.BackColor = G_FormBack
        End If

        ' Must come before the year text is set. Setting txtYYYY.Text can raise
        ' txtYYYY_TextChanged, which reaches DoDispSelectedMM and indexes Loc_btnONOFF.
        Call DoControlWARIATE()
        DoSetBackColorButton()

        ToolStripStatusLblMsg.Text = ""

        txtYYYY.Text = Loc_YYYY.ToString("0000")

        cmbDataCheck.Items.Clear()
        cmbDataCheck.Items.Add(G_MSG_DATACHECK_NO)
        cmbDataCheck.Items.Add(G_MSG_DATACHECK_YES)
        ' Item 0 corresponds to check off and item 1 to check on, matching the values
        ' DoCheckDataFile switches on.
        cmbDataCheck.SelectedIndex = Loc_DataCheckFlag

        cmbMM.Items.Clear()
        Dim WRK_CNT As Integer
        For WRK_CNT = 1 To 12
            cmbMM.Items.Add(WRK_CNT.ToString("00"))
        Next WRK_CNT

        ' Keeps SelectedIndex within the 12 items. A stray month falls back to January.
        If Loc_MM < 1 Or Loc_MM > 12 Then Loc_MM = 1
        cmbMM.SelectedIndex = Loc_MM - 1

        ' The grid is drawn explicitly here because the cmbMM handler is suppressed while
        ' Loc_Preparing is 1.
        DoDispSelectedMM(Loc_YYYY, Loc_MM)

        Loc_Preparing = 0

    End Sub

    ''' <summary>
    ''' Validates the year text and month combo and, only if both pass, stores them in Loc_YYYY and
    ''' Loc_MM. It returns 0 on success, the function default because nothing is assigned, -1 for a
    ''' year below 2000 and -2 for a month outside 1-12. Each error shows a message and focuses the
    ''' offending control.
    ''' </summary>
    Private Function DoGetScreen() As Integer

        Dim WRK_YYYY As Integer
        Dim WRK_MM As Integer
        WRK_YYYY = Convert.ToInt32(Val(txtYYYY.Text.Trim))
        WRK_MM = Convert.ToInt32(Val(cmbMM.Text.Trim))

        If WRK_YYYY < 2000 Then
            MsgBox(Loc_ERR_MSG1, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
            txtYYYY.Focus()
            Return -1
        End If
        If WRK_MM < 1 Or WRK_MM > 12 Then
            MsgBox(Loc_ERR_MSG2, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
            cmbMM.Focus()
            Return -2
        End If

        Loc_YYYY = WRK_YYYY
        Loc_MM = WRK_MM

    End Function

    Private Sub DoSetBackColorButton()

    End Sub

    ''' <summary>
    ''' Fills a 1-based array so that button btnNN is cell NN. Index 0 stays Nothing. Cell numbering
    ''' runs left to right in rows of seven, with column ((n-1) Mod 7)+1 under the Sun..Sat
    ''' headings.
    ''' </summary>
    Private Sub DoControlWARIATE()
        ReDim Loc_btnONOFF(C_BUTTON_ONOFF_CNT)
        Dim WRK_Line As Integer = 0

        WRK_Line = WRK_Line + 1
        Loc_btnONOFF(WRK_Line) = btn01
        WRK_Line = WRK_Line + 1
        Loc_btnONOFF(WRK_Line) = btn02
        WRK_Line = WRK_Line + 1
        Loc_btnONOFF(WRK_Line) = btn03
        WRK_Line = WRK_Line + 1
        Loc_btnONOFF(WRK_Line) = btn04
        WRK_Line = WRK_Line + 1
        Loc_btnONOFF(WRK_Line) = btn05
        WRK_Line = WRK_Line + 1
        Loc_btnONOFF(WRK_Line) = btn06
        WRK_Line = WRK_Line + 1
        Loc_btnONOFF(WRK_Line) = btn07
        WRK_Line = WRK_Line + 1
        Loc_btnONOFF(WRK_Line) = btn08
        WRK_Line = WRK_Line + 1
        Loc_btnONOFF(WRK_Line) = btn09
        WRK_Line = WRK_Line + 1
        Loc_btnONOFF(WRK_Line) = btn10
        WRK_Line = WRK_Line + 1
        Loc_btnONOFF(WRK_Line) = btn11
        WRK_Line = WRK_Line + 1
        Loc_btnONOFF(WRK_Line) = btn12
        WRK_Line = WRK_Line + 1
        Loc_btnONOFF(WRK_Line) = btn13
        WRK_Line = WRK_Line + 1
        Loc_btnONOFF(WRK_Line) = btn14
        WRK_Line = WRK_Line + 1
        Loc_btnONOFF(WRK_Line) = btn15
        WRK_Line = WRK_Line + 1
        Loc_btnONOFF(WRK_Line) = btn16
        WRK_Line = WRK_Line + 1
        Loc_btnONOFF(WRK_Line) = btn17
        WRK_Line = WRK_Line + 1
        Loc_btnONOFF(WRK_Line) = btn18
        WRK_Line = WRK_Line + 1
        Loc_btnONOFF(WRK_Line) = btn19
        WRK_Line = WRK_Line + 1
        Loc_btnONOFF(WRK_Line) = btn20
        WRK_Line = WRK_Line + 1
        Loc_btnONOFF(WRK_Line) = btn21
        WRK_Line = WRK_Line + 1
        Loc_btnONOFF(WRK_Line) = btn22
        WRK_Line = WRK_Line + 1
        Loc_btnONOFF(WRK_Line) = btn23
        WRK_Line = WRK_Line + 1
        Loc_btnONOFF(WRK_Line) = btn24
        WRK_Line = WRK_Line + 1
        Loc_btnONOFF(WRK_Line) = btn25
        WRK_Line = WRK_Line + 1
        Loc_btnONOFF(WRK_Line) = btn26
        WRK_Line = WRK_Line + 1
        Loc_btnONOFF(WRK_Line) = btn27
        WRK_Line = WRK_Line + 1
        Loc_btnONOFF(WRK_Line) = btn28
        WRK_Line = WRK_Line + 1
        Loc_btnONOFF(WRK_Line) = btn29
        WRK_Line = WRK_Line + 1
        Loc_btnONOFF(WRK_Line) = btn30
        WRK_Line = WRK_Line + 1
        Loc_btnONOFF(WRK_Line) = btn31
        WRK_Line = WRK_Line + 1
        Loc_btnONOFF(WRK_Line) = btn32
        WRK_Line = WRK_Line + 1
        Loc_btnONOFF(WRK_Line) = btn33
        WRK_Line = WRK_Line + 1
        Loc_btnONOFF(WRK_Line) = btn34
        WRK_Line = WRK_Line + 1
        Loc_btnONOFF(WRK_Line) = btn35
        WRK_Line = WRK_Line + 1
        Loc_btnONOFF(WRK_Line) = btn36
        WRK_Line = WRK_Line + 1
        Loc_btnONOFF(WRK_Line) = btn37
    End Sub


    ''' <summary>
    ''' Redraws as soon as the year box holds four characters worth 2000 or more. Partial input such
    ''' as "201", or text such as "20ab" (Val gives 20), returns without change. The month comes
    ''' from Loc_MM, and there is no Loc_Preparing check here.
    ''' </summary>
    Private Sub txtYYYY_TextChanged(sender As Object, e As EventArgs) Handles txtYYYY.TextChanged
        '年の文字数が４桁程度になれば入ってはいれる奴としていいかな？
        txtYYYY.Text = txtYYYY.Text.Trim
        If txtYYYY.Text.Length <> 4 Then Exit Sub
        '1個でも入ってきたあたりでなんかチェックしてみるか（数値か？）
        Dim WRK_YYYY As Integer
        WRK_YYYY = Convert.ToInt32(Val(txtYYYY.Text))
        If WRK_YYYY < 2000 Then Exit Sub

        Loc_YYYY = WRK_YYYY

        Call DoDispSelectedMM(Loc_YYYY, Loc_MM) 'あーらカレンダー変わりまーす

    End Sub

    Private Sub FrmCalenderSelectDMRep_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    ''' <summary>
    ''' Load order: suppress handlers, turn the data check on, centre the form, take today's year
    ''' and month, apply the language, then build the screen and clear Loc_Preparing.
    ''' </summary>
    Private Sub FrmCalenderSelectDMRep_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = G_MyIcon

        Loc_Preparing = 1
        ' Data checking is on when the form opens, so the first grid is coloured by data presence.
        Loc_DataCheckFlag = 1

        Call DoCenterForm(Me)

        Loc_YYYY = Today.Year
        Loc_MM = Today.Month

        Call DoSwitchingLanguage()

        Call DoInitScreen()

    End Sub

    ''' <summary>
    ''' Blinks txtBlinkMSG by toggling its visibility on each tick while it has text, and keeps it
    ''' hidden while it is empty.
    ''' </summary>
    Private Sub tmrBlink_Tick(sender As Object, e As EventArgs) Handles tmrBlink.Tick

        '空白だったら常に表示はしない
        If txtBlinkMSG.Text = "" Then
            txtBlinkMSG.Visible = False
            Exit Sub
        End If

        'TRUEだったらFALSへ（消す）
        If txtBlinkMSG.Visible = True Then
            txtBlinkMSG.Visible = False
        Else
            'FALSEだったらTRUEへ（表示）
            txtBlinkMSG.Visible = True
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Close()
    End Sub

    ''' <summary>
    ''' Advances one month from the values currently in the boxes, wrapping December to January of
    ''' the next year: 2017/12 becomes 2018/01. DoGetScreen first rejects invalid input with its own
    ''' message.
    ''' </summary>
    Private Sub btnNextMonth_Click(sender As Object, e As EventArgs) Handles btnNextMonth.Click

        Dim WRK_YYYY As Integer
        Dim WRK_MM As Integer

        Dim RetCD As Integer = DoGetScreen()
        If RetCD <> 0 Then
            Exit Sub
        End If

        WRK_YYYY = Convert.ToInt32(Val(txtYYYY.Text.Trim))
        WRK_MM = Convert.ToInt32(Val(cmbMM.Text))

        WRK_MM = WRK_MM + 1
        If WRK_MM > 12 Then
            WRK_MM = 1
            WRK_YYYY = WRK_YYYY + 1
        End If

        ' A year below 2000 leaves everything unchanged without a message.
        If WRK_YYYY < 2000 Then
            Exit Sub
        End If

        Loc_YYYY = WRK_YYYY
        ' Loc_MM is updated before the combo index is set. cmbMM_SelectedIndexChanged then sees
        ' the same month and returns instead of redrawing again.
        Loc_MM = WRK_MM

        ' Setting the text can raise txtYYYY_TextChanged, which draws from the already updated
        ' Loc_YYYY and Loc_MM. The explicit call below then draws once more.
        txtYYYY.Text = Loc_YYYY.ToString("0000")
        cmbMM.SelectedIndex = Loc_MM - 1

        Call DoDispSelectedMM(Loc_YYYY, Loc_MM) 'あーらカレンダー変わりまーす

    End Sub

    ''' <summary>
    ''' Goes back one month, wrapping January to December of the previous year. From 2000/01 the
    ''' result 1999/12 fails the year floor, so nothing changes.
    ''' </summary>
    Private Sub btnFormerMonth_Click(sender As Object, e As EventArgs) Handles btnFormerMonth.Click

        Dim WRK_YYYY As Integer
        Dim WRK_MM As Integer

        Dim RetCD As Integer = DoGetScreen()
        If RetCD <> 0 Then
            Exit Sub
        End If

        WRK_YYYY = Convert.ToInt32(Val(txtYYYY.Text.Trim))
        WRK_MM = Convert.ToInt32(Val(cmbMM.Text))

        WRK_MM = WRK_MM - 1
        If WRK_MM < 1 Then
            WRK_MM = 12
            WRK_YYYY = WRK_YYYY - 1
        End If

        If WRK_YYYY < 2000 Then

            Exit Sub
        End If

        Loc_YYYY = WRK_YYYY
        Loc_MM = WRK_MM

        txtYYYY.Text = Loc_YYYY.ToString("0000")
        cmbMM.SelectedIndex = Loc_MM - 1

        Call DoDispSelectedMM(Loc_YYYY, Loc_MM) 'あーらカレンダー変わりまーす
    End Sub

    ''' <summary>
    ''' Each of the 37 button handlers passes its own cell number, 1 to 37, to DoCalenderBtnOpe.
    ''' </summary>
    Private Sub btn01_Click(sender As Object, e As EventArgs) Handles btn01.Click

        Dim WRK_No As Integer = 1
        Call DoCalenderBtnOpe(WRK_No)

    End Sub

    Private Sub btn02_Click(sender As Object, e As EventArgs) Handles btn02.Click

        Dim WRK_No As Integer = 2
        Call DoCalenderBtnOpe(WRK_No)

    End Sub

    Private Sub btn03_Click(sender As Object, e As EventArgs) Handles btn03.Click

        Dim WRK_No As Integer = 3
        Call DoCalenderBtnOpe(WRK_No)

    End Sub

    Private Sub btn04_Click(sender As Object, e As EventArgs) Handles btn04.Click

        Dim WRK_No As Integer = 4
        Call DoCalenderBtnOpe(WRK_No)

    End Sub

    Private Sub btn05_Click(sender As Object, e As EventArgs) Handles btn05.Click

        Dim WRK_No As Integer = 5
        Call DoCalenderBtnOpe(WRK_No)

    End Sub

    Private Sub btn06_Click(sender As Object, e As EventArgs) Handles btn06.Click

        Dim WRK_No As Integer = 6
        Call DoCalenderBtnOpe(WRK_No)

    End Sub

    Private Sub btn07_Click(sender As Object, e As EventArgs) Handles btn07.Click

        Dim WRK_No As Integer = 7
        Call DoCalenderBtnOpe(WRK_No)

    End Sub

    Private Sub btn08_Click(sender As Object, e As EventArgs) Handles btn08.Click

        Dim WRK_No As Integer = 8
        Call DoCalenderBtnOpe(WRK_No)

    End Sub

    Private Sub btn09_Click(sender As Object, e As EventArgs) Handles btn09.Click

        Dim WRK_No As Integer = 9
        Call DoCalenderBtnOpe(WRK_No)

    End Sub

    Private Sub btn10_Click(sender As Object, e As EventArgs) Handles btn10.Click

        Dim WRK_No As Integer = 10
        Call DoCalenderBtnOpe(WRK_No)

    End Sub

    Private Sub btn11_Click(sender As Object, e As EventArgs) Handles btn11.Click

        Dim WRK_No As Integer = 11
        Call DoCalenderBtnOpe(WRK_No)

    End Sub

    Private Sub btn12_Click(sender As Object, e As EventArgs) Handles btn12.Click

        Dim WRK_No As Integer = 12
        Call DoCalenderBtnOpe(WRK_No)

    End Sub

    Private Sub btn13_Click(sender As Object, e As EventArgs) Handles btn13.Click

        Dim WRK_No As Integer = 13
        Call DoCalenderBtnOpe(WRK_No)

    End Sub

    Private Sub btn14_Click(sender As Object, e As EventArgs) Handles btn14.Click

        Dim WRK_No As Integer = 14
        Call DoCalenderBtnOpe(WRK_No)

    End Sub

    Private Sub btn15_Click(sender As Object, e As EventArgs) Handles btn15.Click

        Dim WRK_No As Integer = 15
        Call DoCalenderBtnOpe(WRK_No)

    End Sub

    Private Sub btn16_Click(sender As Object, e As EventArgs) Handles btn16.Click

        Dim WRK_No As Integer = 16
        Call DoCalenderBtnOpe(WRK_No)

    End Sub

    Private Sub btn17_Click(sender As Object, e As EventArgs) Handles btn17.Click

        Dim WRK_No As Integer = 17
        Call DoCalenderBtnOpe(WRK_No)

    End Sub

    Private Sub btn18_Click(sender As Object, e As EventArgs) Handles btn18.Click

        Dim WRK_No As Integer = 18
        Call DoCalenderBtnOpe(WRK_No)

    End Sub

    Private Sub btn19_Click(sender As Object, e As EventArgs) Handles btn19.Click

        Dim WRK_No As Integer = 19
        Call DoCalenderBtnOpe(WRK_No)

    End Sub

    Private Sub btn20_Click(sender As Object, e As EventArgs) Handles btn20.Click

        Dim WRK_No As Integer = 20
        Call DoCalenderBtnOpe(WRK_No)

    End Sub

    Private Sub btn21_Click(sender As Object, e As EventArgs) Handles btn21.Click

        Dim WRK_No As Integer = 21
        Call DoCalenderBtnOpe(WRK_No)

    End Sub

    Private Sub btn22_Click(sender As Object, e As EventArgs) Handles btn22.Click

        Dim WRK_No As Integer = 22
        Call DoCalenderBtnOpe(WRK_No)

    End Sub

    Private Sub btn23_Click(sender As Object, e As EventArgs) Handles btn23.Click

        Dim WRK_No As Integer = 23
        Call DoCalenderBtnOpe(WRK_No)

    End Sub

    Private Sub btn24_Click(sender As Object, e As EventArgs) Handles btn24.Click

        Dim WRK_No As Integer = 24
        Call DoCalenderBtnOpe(WRK_No)

    End Sub

    Private Sub btn25_Click(sender As Object, e As EventArgs) Handles btn25.Click

        Dim WRK_No As Integer = 25
        Call DoCalenderBtnOpe(WRK_No)

    End Sub

    Private Sub btn26_Click(sender As Object, e As EventArgs) Handles btn26.Click

        Dim WRK_No As Integer = 26
        Call DoCalenderBtnOpe(WRK_No)

    End Sub

    Private Sub btn27_Click(sender As Object, e As EventArgs) Handles btn27.Click

        Dim WRK_No As Integer = 27
        Call DoCalenderBtnOpe(WRK_No)

    End Sub

    Private Sub btn28_Click(sender As Object, e As EventArgs) Handles btn28.Click

        Dim WRK_No As Integer = 28
        Call DoCalenderBtnOpe(WRK_No)

    End Sub

    Private Sub btn29_Click(sender As Object, e As EventArgs) Handles btn29.Click

        Dim WRK_No As Integer = 29
        Call DoCalenderBtnOpe(WRK_No)

    End Sub

    Private Sub btn30_Click(sender As Object, e As EventArgs) Handles btn30.Click

        Dim WRK_No As Integer = 30
        Call DoCalenderBtnOpe(WRK_No)

    End Sub

    Private Sub btn31_Click(sender As Object, e As EventArgs) Handles btn31.Click

        Dim WRK_No As Integer = 31
        Call DoCalenderBtnOpe(WRK_No)

    End Sub

    Private Sub btn32_Click(sender As Object, e As EventArgs) Handles btn32.Click

        Dim WRK_No As Integer = 32
        Call DoCalenderBtnOpe(WRK_No)

    End Sub

    Private Sub btn33_Click(sender As Object, e As EventArgs) Handles btn33.Click

        Dim WRK_No As Integer = 33
        Call DoCalenderBtnOpe(WRK_No)

    End Sub

    Private Sub btn34_Click(sender As Object, e As EventArgs) Handles btn34.Click

        Dim WRK_No As Integer = 34
        Call DoCalenderBtnOpe(WRK_No)

    End Sub

    Private Sub btn35_Click(sender As Object, e As EventArgs) Handles btn35.Click

        Dim WRK_No As Integer = 35
        Call DoCalenderBtnOpe(WRK_No)

    End Sub

    Private Sub btn36_Click(sender As Object, e As EventArgs) Handles btn36.Click

        Dim WRK_No As Integer = 36
        Call DoCalenderBtnOpe(WRK_No)

    End Sub

    Private Sub btn37_Click(sender As Object, e As EventArgs) Handles btn37.Click

        Dim WRK_No As Integer = C_BUTTON_ONOFF_CNT
        Call DoCalenderBtnOpe(WRK_No)

    End Sub

    ''' <summary>
    ''' Reacts only to user changes made after setup and only when the month actually differs from
    ''' Loc_MM. It then validates and stores both boxes through DoGetScreen before redrawing.
    ''' </summary>
    Private Sub cmbMM_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbMM.SelectedIndexChanged

        If Loc_Preparing <> 0 Then Exit Sub
        If (cmbMM.SelectedIndex + 1) = Loc_MM Then Exit Sub

        Dim RetCD As Integer = DoGetScreen()
        If RetCD <> 0 Then Exit Sub

        Call DoDispSelectedMM(Loc_YYYY, Loc_MM)

    End Sub

    ''' <summary>
    ''' Switching the data check recomputes Loc_DataFileFlg for the current grid and repaints it
    ''' without re-laying out the days.
    ''' </summary>
    Private Sub cmbDataCheck_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbDataCheck.SelectedIndexChanged

        If Loc_Preparing <> 0 Then Exit Sub

        Dim WRK_DataCheckFlag As Integer = cmbDataCheck.SelectedIndex
        If Loc_DataCheckFlag = WRK_DataCheckFlag Then Exit Sub
        Loc_DataCheckFlag = WRK_DataCheckFlag

        '今日はひづけ変更もへんこうてんも一切ない奴なのね
        Call DoCheckDataFile()

        ' Both selectable values repaint the same way, since the colours follow the flags that
        ' DoCheckDataFile has just set. Any other index only recomputes the flags.
        Select Case Loc_DataCheckFlag
            Case 0
                Call DoDispSetButtonColor_byDataFileExistFlag()
            Case 1
                Call DoDispSetButtonColor_byDataFileExistFlag()
        End Select

    End Sub

    ''' <summary>
    ''' Paints each visible cell from its flag: -1 gives the no-data colours, 1 the data colours,
    ''' and 0 falls through both cases to the normal colours. In every case, the Sunday column (1,
    ''' 8, …, 36) and the Saturday column (7, 14, …, 35) use the _W foreground. For example, cell 15
    ''' with flag 1 gets background (0,220,0) and foreground (120,0,0).
    ''' </summary>
    Private Sub DoDispSetButtonColor_byDataFileExistFlag()

        Dim WRK_DD As Integer
        For WRK_DD = 1 To C_BUTTON_ONOFF_CNT
            ' Blank cells are skipped and keep their previous colours, but they are hidden anyway.
            If Loc_Calendar(WRK_DD) < 1 Then Continue For '表示なしのはなにもおなじい  
            Select Case Loc_DataFileFlg(WRK_DD)

                Case -1 'データなし
                    Select Case WRK_DD
                        Case 7, 14, 21, 28, 35 '土曜につける色としてはこうだな
                            Loc_btnONOFF(WRK_DD).BackColor = Loc_BUTTON_BACKCOLOR_NODAT
                            Loc_btnONOFF(WRK_DD).ForeColor = Loc_BUTTON_FORECOLOR_NODAT_W
                            Continue For
                        Case 1, 8, 15, 22, 29, 36 '日曜につける色としてはこうだな
                            Loc_btnONOFF(WRK_DD).BackColor = Loc_BUTTON_BACKCOLOR_NODAT
                            Loc_btnONOFF(WRK_DD).ForeColor = Loc_BUTTON_FORECOLOR_NODAT_W
                            Continue For
                        Case Else
                            Loc_btnONOFF(WRK_DD).BackColor = Loc_BUTTON_BACKCOLOR_NODAT
                            Loc_btnONOFF(WRK_DD).ForeColor = Loc_BUTTON_FORECOLOR_NODAT
                            Continue For
                    End Select

                Case 1 'データ存在
                    Select Case WRK_DD
                        Case 7, 14, 21, 28, 35 '土曜につける色としてはこうだな
                            Loc_btnONOFF(WRK_DD).BackColor = Loc_BUTTON_BACKCOLOR_DATEXIST
                            Loc_btnONOFF(WRK_DD).ForeColor = Loc_BUTTON_FORECOLOR_DATEXIST_W
                            Continue For
                        Case 1, 8, 15, 22, 29, 36 '日曜につける色としてはこうだな
                            Loc_btnONOFF(WRK_DD).BackColor = Loc_BUTTON_BACKCOLOR_DATEXIST
                            Loc_btnONOFF(WRK_DD).ForeColor = Loc_BUTTON_FORECOLOR_DATEXIST_W
                            Continue For
                        Case Else
                            Loc_btnONOFF(WRK_DD).BackColor = Loc_BUTTON_BACKCOLOR_DATEXIST
                            Loc_btnONOFF(WRK_DD).ForeColor = Loc_BUTTON_FORECOLOR_DATEXIST
                            Continue For
                    End Select

            End Select

            'データチェックなし
            Select Case WRK_DD
                ' Only reached when the flag is 0, because the -1 and 1 cases above end with
                ' Continue For.
                Case 7, 14, 21, 28, 35 '土曜につける色としてはこうだな
                    Loc_btnONOFF(WRK_DD).BackColor = Loc_BUTTON_BACKCOLOR_NORMAL
                    Loc_btnONOFF(WRK_DD).ForeColor = Loc_BUTTON_FORECOLOR_NORMAL_W
                    Continue For
                Case 1, 8, 15, 22, 29, 36 '日曜につける色としてはこうだな
                    Loc_btnONOFF(WRK_DD).BackColor = Loc_BUTTON_BACKCOLOR_NORMAL
                    Loc_btnONOFF(WRK_DD).ForeColor = Loc_BUTTON_FORECOLOR_NORMAL_W
                    Continue For
                Case Else
                    Loc_btnONOFF(WRK_DD).BackColor = Loc_BUTTON_BACKCOLOR_NORMAL
                    Loc_btnONOFF(WRK_DD).ForeColor = Loc_BUTTON_FORECOLOR_NORMAL
                    Continue For
            End Select


        Next WRK_DD

    End Sub


    ''' <summary>
    ''' Lays the month onto the grid and shows or hides buttons, then reruns the data check and
    ''' repaints. The layout is computed from Loc_YYYY and Loc_MM. intYYYY is used only for the year
    ''' floor, and the month check reads cmbMM's text. Returns 0 after drawing, -1 or -2 without
    ''' touching the grid.
    ''' </summary>
    Private Function DoDispSelectedMM(ByVal intYYYY As Integer, ByVal intMM As Integer) As Integer

        If intYYYY < 2000 Then Return -1

        Dim WRK_MM As Integer

        WRK_MM = Convert.ToInt32(Val(cmbMM.Text.Trim))
        If WRK_MM < 1 Or WRK_MM > 12 Then Return -2

        'まず初期ぶつ

        Call DoClearFileCheckFlg()
        Dim WRK_Line As Integer
        For WRK_Line = 1 To C_BUTTON_ONOFF_CNT
            ' -1 marks a blank cell. Such cells are hidden below and ignored by the check and
            ' painter.
            Loc_Calendar(WRK_Line) = -1
        Next WRK_Line

        '指定年月のStartDateを求める
        Dim WRK_StartDate As Integer
        '指定年月日の曜日は何曜日
        WRK_StartDate = 1
        ' The offset KSPRetWeek returns for day 1 shifts every day. Because cells 1, 8, … are
        ' under the Sunday heading, an offset of 0 puts day 1 in the Sunday column.
        Dim WRK_StartWeek As Integer = KSPRetWeek(Loc_YYYY, Loc_MM, WRK_StartDate)

        Dim winCurHireDate As Integer
        winCurHireDate = KSPRetNumberOfDate(Loc_YYYY, Loc_MM)

        Dim winCUR As Integer
        For winCUR = 1 To winCurHireDate

            ' With an offset of 3 and a 31-day month, days 1 to 31 fill cells 4 to 34, and cells
            ' 1-3 and 35-37 stay blank.
            Loc_Calendar(winCUR + WRK_StartWeek) = winCUR
        Next winCUR

        For WRK_Line = 1 To C_BUTTON_ONOFF_CNT

            '表示制御なら表示へ
            If Loc_Calendar(WRK_Line) > 0 Then

                ' Days are shown with two digits, so day 5 displays as "05".
                Loc_btnONOFF(WRK_Line).Text = Loc_Calendar(WRK_Line).ToString("00")
                Loc_btnONOFF(WRK_Line).Visible = True

            Else
                Loc_btnONOFF(WRK_Line).Visible = False
            End If

        Next WRK_Line

        ' Must follow the layout, because the check reads the day in each cell, and must precede
        ' painting, because the painter reads the flags.
        Call DoCheckDataFile()

        Call DoDispSetButtonColor_byDataFileExistFlag()

        Return 0

    End Function

    ''' <summary>
    ''' Shows or hides the processing message. The status bar text is changed only when G_Debug1 is
    ''' 0, so in debug mode the path written by DoCheckDataFile stays visible.
    ''' </summary>
    Private Sub DoDispProcessingONOFF(ByVal bOnOff As Boolean)

        If bOnOff Then

            txtBlinkMSG.Text = G_MSG_PROCESSING_MSG
            txtBlinkMSG.Visible = True
            ' Refresh paints the message immediately, since the check runs synchronously on the UI
            ' thread before the next normal repaint.
            txtBlinkMSG.Refresh()
            If G_Debug1 = 0 Then
                ToolStripStatusLblMsg.Text = "処理中です、しばらくお待ちください．．．"

            Else
                ToolStripStatusLblMsg.Text = ""
            End If

        Else
            txtBlinkMSG.Text = ""
            txtBlinkMSG.Visible = False
            If G_Debug1 = 0 Then ToolStripStatusLblMsg.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' With G_Language 0 the Japanese designer texts and messages are kept. Otherwise, messages,
    ''' title, labels and buttons are replaced with English.
    ''' </summary>
    Private Sub DoSwitchingLanguage()

        If G_Language = 0 Then Exit Sub

        Loc_ERR_MSG1 = "the selected YEAR is invalid."
        Loc_ERR_MSG2 = "the selected MONTH is invalid."
        Loc_ERR_MSG3 = "the selected CH No is invalid."
        Loc_ERR_MSG4 = "Wrong selected."
        Loc_ERR_MSG5 = "No data at the selected year/month/dayh"

        lbl01.Font = pf16
        lbl02.Font = pf16


        Me.Text = "Received Power DailyReport"
        lbl01.Text = "(Y)"
        lbl02.Text = "(M)"

        ' Headings run Sunday to Saturday, matching cell columns 1 to 7 and the weekend cells the
        ' painter colours.
        lblTtl01.Text = "Sun"
        lblTtl02.Text = "Mon"
        lblTtl03.Text = "Tue"
        lblTtl04.Text = "Wed"
        lblTtl05.Text = "Thu"
        lblTtl06.Text = "Fri"
        lblTtl07.Text = "Sat"

        btnFormerMonth.Text = "Prev"
        btnNextMonth.Text = "Next"
        btnCancel.Text = "Exit"


    End Sub


End Class
