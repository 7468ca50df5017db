''' <summary>
''' Reads per-day data files from remote units, one request per day and per channel, over a chosen
''' date range and channel range, and can show the current month as a grid of day buttons coloured
''' by each day's file-check result. OK validates the screen through DoGetScreen, resets the
''' counters and calls DoRequestECOData_Start, which queues the first request and starts
''' tmrWaitTimeOut. Each tick of that timer passes the reply to DoRequestECOData_Next, which saves
''' it through DoRequestECOData_Next_FirstSub and DoSaveEcoData, moves the LocFR_* cursor to the
''' next day or channel and queues the next request. The run ends when DoEndProc receives a final
''' code. An Rn reply instead arms tmrRnRetryTimer, which restarts the current day through
''' DoRequestECOData_Start. The auto modes read one-shot global flags in Load, press OK from
''' tmrOneTime and close the form when the run ends.
''' </summary>
Public Class FrmEcoRead

    '0-BUTTON ON/OFF list
    Const C_BUTTON_ONOFF_CNT As Integer = 37
    ''' <summary>
    ''' Calendar buttons, filled by DoControlWARIATE so that slot n holds btnNN for n from 1 to 37.
    ''' Index 0 stays empty, so every loop over the slots starts at 1. DoControlWARIATE must run
    ''' before any method that touches the buttons.
    ''' </summary>
    Private Loc_btnONOFF() As Button
    ''' <summary>
    ''' Maps each button slot to its day of the month, or to -1 for a blank slot. DoDispSelectedMMCH
    ''' places day d at slot d plus the weekday value of the 1st. Thirty-seven slots hold a 31-day
    ''' month that starts after an offset of up to 6.
    ''' </summary>
    Private Loc_Calendar(C_BUTTON_ONOFF_CNT) As Integer
    ''' <summary>
    ''' File-check result for each calendar slot, as returned by DoEcoCheckDataFile. -99 means not
    ''' checked yet, 0 and -1 get the exists and missing colours, and -2 to -5 each get their own
    ''' text colour on the NG background.
    ''' </summary>
    Private Loc_DataFileFlg(C_BUTTON_ONOFF_CNT) As Integer
    ''' <summary>
    ''' Passed unchanged to every DoEcoCheckDataFile call. Load sets it to 2 before any check runs.
    ''' </summary>
    Private Loc_DataCheckFlag As Integer = 0

    ''' <summary>
    ''' Each colour state has a normal text colour and a _W text colour. The _W colour is used for
    ''' the slots in the first grid column (1, 8, 15, ...) and the last grid column (7, 14, 21,
    ''' ...), which sit under the Sun and Sat labels in English mode.
    ''' </summary>
    Private Loc_BUTTON_BACKCOLOR_NORMAL As Color = Color.Black
    Private Loc_BUTTON_FORECOLOR_NORMAL As Color = Color.FromArgb(0, 200, 0)  '通常文字色
    Private Loc_BUTTON_FORECOLOR_NORMAL_W As Color = Color.FromArgb(200, 0, 0)  '通常文字色

    ''' <summary>
    ''' Colours for days whose file check returned 0.
    ''' </summary>
    Private Loc_BUTTON_BACKCOLOR_DATEXIST As Color = Color.FromArgb(0, 220, 0)
    Private Loc_BUTTON_FORECOLOR_DATEXIST As Color = Color.FromArgb(0, 0, 0)
    Private Loc_BUTTON_FORECOLOR_DATEXIST_W As Color = Color.FromArgb(120, 0, 0)

    ''' <summary>
    ''' Colours for days whose file check returned -1.
    ''' </summary>
    Private Loc_BUTTON_BACKCOLOR_NODAT As Color = Color.FromArgb(180, 0, 0)
    Private Loc_BUTTON_FORECOLOR_NODAT As Color = Color.FromArgb(0, 0, 0)
    Private Loc_BUTTON_FORECOLOR_NODAT_W As Color = Color.FromArgb(60, 0, 0)

    ''' <summary>
    ''' Colours for the day now being requested. This state overrides the stored flag of that slot.
    ''' </summary>
    Private Loc_BUTTON_BACKCOLOR_PROCESSING As Color = Color.FromArgb(255, 255, 0)
    Private Loc_BUTTON_FORECOLOR_PROCESSING As Color = Color.FromArgb(0, 0, 0)
    Private Loc_BUTTON_FORECOLOR_PROCESSING_W As Color = Color.FromArgb(120, 0, 0)

    ''' <summary>
    ''' One background is shared by the check results -2 to -5. Text colours DATNG2 to DATNG5 pick
    ''' the result by number.
    ''' </summary>
    Private Loc_BUTTON_BACKCOLOR_DATNG As Color = Color.FromArgb(255, 255, 128)
    Private Loc_BUTTON_FORECOLOR_DATNG2 As Color = Color.FromArgb(0, 0, 0)
    Private Loc_BUTTON_FORECOLOR_DATNG3 As Color = Color.FromArgb(0, 0, 255)
    Private Loc_BUTTON_FORECOLOR_DATNG4 As Color = Color.FromArgb(255, 0, 0)
    Private Loc_BUTTON_FORECOLOR_DATNG5 As Color = Color.FromArgb(255, 0, 255)

    '++時刻指定の終了時間通過後のチェック用
    Private LocCurrent_Y As Integer
    Private LocCurrent_M As Integer
    Private LocCurrent_D As Integer
    Private LocCurrent_CHNo As Integer

    '0-SCREEN DEFAULT
    Private Loc_FRYYYYMMDD As String = ""
    Private Loc_TOYYYYMMDD As String = ""
    ''' <summary>
    ''' Start date of the range. Each time the cursor moves on to a new channel, it is reset to this
    ''' date.
    ''' </summary>
    Private LocFR_Y_SAVE As Integer
    Private LocFR_M_SAVE As Integer
    Private LocFR_D_SAVE As Integer
    ''' <summary>
    ''' Cursor holding the date and channel of the request now outstanding. DoGetScreen sets it
    ''' first, and DoRequestECOData_Next moves it forward one day or one channel at a time.
    ''' </summary>
    Private LocFR_Y As Integer
    Private LocFR_M As Integer
    Private LocFR_D As Integer
    Private LocFR_CHNO As Integer
    ''' <summary>
    ''' Inclusive end of the date range and of the channel range.
    ''' </summary>
    Private LocTO_Y As Integer
    Private LocTO_M As Integer
    Private LocTO_D As Integer
    Private LocTO_CHNO As Integer
    ''' <summary>
    ''' DoGetScreen stores the channel span here. DoRequestECOData_Start then copies it into
    ''' Loc_ProgressBar1_MaxCount and reuses this field to count the channels finished.
    ''' </summary>
    Private LocCHCount As Integer
    ''' <summary>
    ''' Filled by DoRequestECOData_Start with the days per channel, then copied into
    ''' Loc_ProgressBar2_MaxCount. After that it counts the days finished on the current channel.
    ''' </summary>
    Private LocDayCount As Integer

    '0-DOWNLOAD処理用
    Private Loc_WaitRcvorTimeoutCNT As Integer
    ''' <summary>
    ''' Consecutive failures on the current day. It is cleared once it passes
    ''' G_RecvData_RetryCntToSkip and that day is skipped.
    ''' </summary>
    Private LocERRetryCount As Integer
    ''' <summary>
    ''' Days skipped after their retries ran out. The run ends as soon as this passes
    ''' G_RecvData_RetrySkipMaxCnt.
    ''' </summary>
    Private LocERSkipCount As Integer
    ''' <summary>
    ''' Total error count, shown in the status bar and written to the result record.
    ''' </summary>
    Private LocERCount As Integer
    ''' <summary>
    ''' Rn replies seen during the run, capped at 99999.
    ''' </summary>
    Private LocRNCount As Integer
    ''' <summary>
    ''' Passed to DoAutoEcoRead_WriteResult. It is C_TRUE from the start of a run and on a
    ''' time-window stop, and C_FALSE on a normal end or when the Rn retries run out.
    ''' </summary>
    Private LocInComplete As Integer = 0
    ''' <summary>
    ''' Snapshots of the G_ProtocolResult MD and OK counters from the last accepted reply. Comparing
    ''' the live counters against them shows whether a new reply came in since then.
    ''' </summary>
    Private LocFormerMDCount As Integer
    Private LocFormerOKCount As Integer

    '0-プログレスバーコントロール用
    Private C_SELECT_FR As Integer = 1
    Private C_SELECT_TO As Integer = 2
    ''' <summary>
    ''' Selects which bar DoSetNewCount updates: 1 for channels, 2 for days.
    ''' </summary>
    Private C_SELECT_BAR1 As Integer = 1
    Private C_SELECT_BAR2 As Integer = 2
    ''' <summary>
    ''' Totals behind the two bars: the channel span and the days per channel.
    ''' </summary>
    Private Loc_ProgressBar1_MaxCount As Integer
    Private Loc_ProgressBar2_MaxCount As Integer

    '0-Form関連
    Private Loc_MyTitle As String = "エコデータ取得"
    ''' <summary>
    ''' DoSetSizeByMode copies one of these into Loc_AddTitleMsg. Title1 is used without the
    ''' calendar, Title2 with it, and Title1 plus Title3 for a direct connection.
    ''' </summary>
    Private Loc_MyTitle1 As String = "(通常/常にエコデータを取得)"
    Private Loc_MyTitle2 As String = "(既存はスキップ)"
    Private Loc_MyTitle3 As String = "(子機直接接続)"

    Private Loc_AddTitleMsg As String = ""
    ''' <summary>
    ''' Form height without the calendar panel (1) and with it (2).
    ''' </summary>
    Private Const C_FORMSIZE_HEIGHT_1 As Integer = 390
    Private Const C_FORMSIZE_HEIGHT_2 As Integer = 730

    '0-カレンダーコントロール関連
    Private Loc_bBackColor As Color = Color.FromArgb(30, 50, 40)

    '++Rn連続受信対応+++
    Private Loc_FirstTimeSkip As Integer = 0
    ''' <summary>
    ''' Number of day files written in this run.
    ''' </summary>
    Private Loc_GetTotalCount As Integer = 0
    ''' <summary>
    ''' Rn restarts made for the current day. DoRequestECOData_Next clears it when a new day is
    ''' requested.
    ''' </summary>
    Private Loc_RnRetryCount As Integer = 0
    ''' <summary>
    ''' Auto mode set in Load: 1 for the previous day, 2 for the previous month, 3 for the previous
    ''' month up to yesterday. C_NIL means manual use.
    ''' </summary>
    Private Loc_LastDayorMonthAutoRecv As Integer = 0 '13M対応
    ''' <summary>
    ''' DoRequestECOData_Next_FirstSub checks the next retry number against this limit before it
    ''' arms tmrRnRetryTimer.
    ''' </summary>
    Private Const C_RnRETRYMAX As Integer = 3 'Rnエラー対応(3回)

    '0-言語切り替え変数
    Private Loc_MSG01 As String = "取得するエコデータの範囲(CH#,年月日を指定してください。"
    ''' <summary>
    ''' DoSwitchingLanguage replaces these messages with English text when G_Language is not 0.
    ''' </summary>
    Private Loc_READINGMSG As String = "取得中..CH:"
    Private Loc_MSG_01 As String = "エコデータ取得に失敗しました。"
    Private Loc_MSG_02 As String = "エコデータ取得が完了しました。"
    Private Loc_MSG_03 As String = "取得数="
    Private Loc_MSG_04 As String = "Rnエラー数="
    Private Loc_MSG_05 As String = "エラー数="

    ''' <summary>
    ''' DoInitScreen appends one of these to the caption, chosen by the auto mode.
    ''' </summary>
    Private Const C_LASTDAY_AUTOREAD_TITLE As String = "(前日データ自動取得)"
    Private Const C_LASTMON_AUTOREAD_TITLE As String = "(前月データ自動取得)"
    Private Const C_LASTMONUNTILLASTDAY_AUTOREAD_TITLE As String = "(前月から前日自動取得)"

    ''' <summary>
    ''' Font given to the seven weekday labels in the non-default language.
    ''' </summary>
    Private pf16 As New Font("MS GOTHIC", 16)


    ''' <summary>
    ''' Fills Loc_DataFileFlg from the file on disk for each day of the month shown. The file path
    ''' comes from DoMakeVelmeLinFileFullPathECO and the result from DoEcoCheckDataFile.
    ''' Loc_Calendar must already describe the same month, because the calendar slots give the days
    ''' to check. The method does nothing on the screen type without a calendar, and it disables
    ''' Cancel and the day buttons while the checks run.
    ''' </summary>
    Private Sub DoCheckDataFile(ByVal intYYYY As Integer, _
                                ByVal intMM As Integer, _
                                ByVal intSelectedDay As Integer, _
                                ByVal intInCHNo As Integer)
        '指定月のカレンダチェック(ファイル存在チェック)
        If G_IF_ECOREAD_SCREENTYPE = 0 Then
            Return
        End If

        Dim intCHNo As Integer = intInCHNo
        ' With a direct connection, the file is looked up under the channel reported by the
        ' connected unit, not under the channel passed in.
        If G_IF_ECOREAD_CONNECTTYPE <> 0 Then
            intCHNo = G_CONNECTSTRIGHT_CHNO
        End If

        '全てのコントロールを無効とする
        DoControlEnableDisable(False)
        ' A day below 1 (callers pass -1) clears all flags and rechecks the whole month. This
        ' happens each time DoDispSelectedMMCH redraws the calendar.
        If intSelectedDay < 1 Then
            '初期化
            DoClearFileCheckFlg() '最初にクリア
            For i As Integer = 1 To C_BUTTON_ONOFF_CNT
                ' Blank slots hold -1 and keep their -99 flag.
                If Loc_Calendar(i) < 1 Then
                    Continue For
                End If
                Dim intDD As Integer = Loc_Calendar(i)
                '指定年月日のファイル存在チェック
                Dim LocFilePath As String = DoMakeVelmeLinFileFullPathECO(intYYYY, intMM, intDD, intCHNo)

                Dim intRet As Integer = DoEcoCheckDataFile(Loc_DataCheckFlag, LocFilePath)
                Loc_DataFileFlg(i) = intRet
            Next
        Else
            '選択日付のみチェックを行う
            For i As Integer = 1 To C_BUTTON_ONOFF_CNT
                ' Only the slot holding the given day is rechecked. DoRequestECOData_Next uses
                ' this after a day was saved, and the other slots keep their earlier flags.
                If Loc_Calendar(i) <> intSelectedDay Then
                    Continue For
                End If
                Dim intDD As Integer = Loc_Calendar(i)
                '指定年月日のファイル存在チェック
                Dim LocFilePath As String = DoMakeVelmeLinFileFullPathECO(intYYYY, intMM, intDD, intCHNo)

                Dim intRet As Integer = DoEcoCheckDataFile(Loc_DataCheckFlag, LocFilePath)
                Loc_DataFileFlg(i) = intRet
            Next
        End If

        '全てのコントロールを有効とする
        DoControlEnableDisable(True)
        Return

    End Sub

    ''' <summary>
    ''' Sets every slot to -99, which DoDispSetButtonColor_byCheckDataFileFlag draws in the normal
    ''' colours.
    ''' </summary>
    Private Sub DoClearFileCheckFlg()
        '初期化
        For i As Integer = 1 To C_BUTTON_ONOFF_CNT
            Loc_DataFileFlg(i) = -99  '未初期化中
        Next

    End Sub

    ''' <summary>
    ''' Toggles Cancel and all 37 day buttons, so the form cannot be closed while a month of files
    ''' is being checked. It needs Loc_btnONOFF to be filled.
    ''' </summary>
    Private Sub DoControlEnableDisable(ByVal bONOF As Boolean)
        '全てのコントロールを有効／無効とする

        btnCancel.Enabled = bONOF

        For i As Integer = 1 To C_BUTTON_ONOFF_CNT
            Loc_btnONOFF(i).Enabled = bONOF
        Next

    End Sub

    ''' <summary>
    ''' Builds the default screen: the caption, the button array, the channel lists, a default date
    ''' range and the calendar. Load calls it after DoSwitchingLanguage and DoSetSizeByMode, so the
    ''' translated strings and Loc_AddTitleMsg are already set.
    ''' </summary>
    Private Sub DoInitScreen()

        DoDispTitle()
        '0-SCREEN DEFAULT
        ToolStripStatusLblMsg.Text = Loc_MSG01

        ' Must run before DoDispSelectedMMCH at the end of this method, which uses the button
        ' array.
        DoControlWARIATE()
        lblProgress1.Text = ""
        lblProgress2.Text = ""

        ProgressBar1.Visible = False
        ProgressBar2.Visible = False
        lblProgress1.Visible = False
        lblProgress2.Visible = False

        '開始、終了CH
        cmbFRCHNO.Items.Clear()
        cmbTOCHNO.Items.Clear()
        ' Item index i-1 stands for channel i, for example "03:" plus G_ChName(3) at index 2.
        ' DoGetScreen relies on this when it adds 1 to SelectedIndex.
        Dim intCHNo_START As Integer = 1
        With cmbFRCHNO
            For i As Integer = intCHNo_START To G_NumKOKI
                Dim LocStr As String = i.ToString("00") + ":" + G_ChName(i)
                .Items.Add(LocStr)
            Next
        End With
        With cmbTOCHNO
            For i As Integer = intCHNo_START To G_NumKOKI
                Dim LocStr As String = i.ToString("00") + ":" + G_ChName(i)
                .Items.Add(LocStr)
            Next
        End With
        '++子機直接接続か通常の子機アクセスかで変える

        Select Case G_IF_ECOREAD_CONNECTTYPE
            ' In normal mode the whole channel range is preselected, from the first channel to the
            ' last.
            Case 0
                lblCNSTRAIGHTCHNO.Visible = False
                cmbFRCHNO.SelectedIndex = 0 '最初の示
                cmbTOCHNO.SelectedIndex = cmbTOCHNO.Items.Count - 1

                cmbFRCHNO.Visible = True
                cmbTOCHNO.Visible = True
                lbl02.Visible = True
            ' With a direct connection both lists are hidden and set to index 0, so the range is
            ' CH1 to CH1. The channel actually used comes from G_CONNECTSTRIGHT_CHNO.
            Case Else
                lblCNSTRAIGHTCHNO.Visible = True
                DoDispCONNECTSTREIGHTCHNO()
                cmbFRCHNO.SelectedIndex = 0
                cmbTOCHNO.SelectedIndex = 0
                cmbFRCHNO.Visible = False
                cmbTOCHNO.Visible = False
                lbl02.Visible = False
                btnCHSet.Visible = False
        End Select

        '開始、終了年月日
        Dim LocYYYYMMDDFR As String
        Dim LocYYYYMMDDTO As String
        Dim Loc_Y As Integer
        Dim Loc_M As Integer
        Dim Loc_D As Integer
        Dim Loc_TO_Y As Integer
        Dim Loc_TO_M As Integer
        Dim Loc_TO_D As Integer

        ' The default range runs from the 1st of this month to yesterday.
        Loc_Y = Today.Year
        Loc_TO_Y = Loc_Y
        Loc_M = Today.Month
        Loc_TO_M = Loc_M
        Loc_D = 1
        Loc_TO_D = Today.Day
        Loc_TO_D = Loc_TO_D - 1
        ' On the 1st of a month, yesterday falls in the previous month. For today on 2024/03/01
        ' this gives To = 2024/02 with its last day from KSPRetNumberOfDate, and the year steps
        ' back when January rolls to December.
        If Loc_TO_D < 1 Then
            Loc_TO_M = Loc_TO_M - 1
            If Loc_TO_M < 1 Then
                Loc_TO_M = 12
                Loc_TO_Y = Loc_TO_Y - 1
            End If
            Loc_TO_D = KSPRetNumberOfDate(Loc_TO_Y, Loc_TO_M)
            ' In manual mode From moves to the same month, so it does not end up after To. For
            ' today on 2024/03/01 the range becomes 2024/02/01 to the last day of February.
            If Loc_LastDayorMonthAutoRecv = C_NIL Then
                Loc_Y = Loc_TO_Y
                Loc_M = Loc_TO_M
            End If
        End If
        ' Mode 1 reads only yesterday, mode 2 the whole previous month, and mode 3 from the 1st of
        ' the previous month to yesterday. With no mode set, From is the 1st of To's month.
        Select Case Loc_LastDayorMonthAutoRecv
            Case 1 '前日データ自動取得
                Text = Text + C_LASTDAY_AUTOREAD_TITLE '←最後に入れる事！（手動で返還後の文字を入力しておくこと)
                Loc_Y = Loc_TO_Y
                Loc_M = Loc_TO_M
                Loc_D = Loc_TO_D
            Case 2 '前月データ自動取得
                Text = Text + C_LASTMON_AUTOREAD_TITLE '←最後に入れる事！（手動で返還後の文字を入力しておくこと)
                Loc_M = Loc_M - 1
                If Loc_M < 1 Then
                    Loc_M = 12
                    Loc_Y = Loc_Y - 1
                End If
                Loc_D = 1
                Loc_TO_Y = Loc_Y
                Loc_TO_M = Loc_M
                Loc_TO_D = KSPRetNumberOfDate(Loc_TO_Y, Loc_TO_M)
            Case 3 '前月から前日自動取得
                Text = Text + C_LASTMONUNTILLASTDAY_AUTOREAD_TITLE '←最後に入れる事！（手動で返還後の文字を入力しておくこと)
                Loc_M = Loc_M - 1
                If Loc_M < 1 Then
                    Loc_M = 12
                    Loc_Y = Loc_Y - 1
                End If
                Loc_D = 1
        End Select

        ' Both dates are built as yyyy/MM/dd strings and parsed with Convert.ToDateTime to set the
        ' pickers.
        LocYYYYMMDDFR = Loc_Y.ToString("0000") + "/" + Loc_M.ToString("00") + "/" + Loc_D.ToString("00")
        LocYYYYMMDDTO = Loc_TO_Y.ToString("0000") + "/" + Loc_TO_M.ToString("00") + "/" + Loc_TO_D.ToString("00")

        DateTimePicker1.Value = Convert.ToDateTime(LocYYYYMMDDFR) '最初は１日日付
        DateTimePicker2.Value = Convert.ToDateTime(LocYYYYMMDDTO)
        Dim intStartDD As Integer = 1
        ' The third argument is the day to highlight, and -1 highlights none. The fourth argument
        ' is the channel, so the calendar first shows CH01 for the From month.
        DoDispSelectedMMCH(Loc_Y, Loc_M, -1, intStartDD)

    End Sub

    Private Function DoGetScreen() As Integer
        'From
        Loc_FRYYYYMMDD = DateTimePicker1.Value.ToString("yyyy/MM/dd")

        'To
        Loc_TOYYYYMMDD = DateTimePicker2.Value.ToString("yyyy/MM/dd")
        ' In a .NET format string "/" stands for the culture's date separator, so these length and
        ' separator checks accept only output like 2024/05/03.
        If Loc_FRYYYYMMDD.Length <> 10 Then
            DoErrMsg1()
            DateTimePicker1.Focus() '入力エラーコントロールにフォーカスを設定
            Return -1
        End If
        If Loc_TOYYYYMMDD.Length <> 10 Then
            DoErrMsg2()
            DateTimePicker2.Focus() '入力エラーコントロールにフォーカスを設定
            Return -2
        End If

        If Loc_FRYYYYMMDD.Substring(4, 1) <> "/" Then
            DoErrMsg1()
            DateTimePicker1.Focus() '入力エラーコントロールにフォーカスを設定
            Return -3
        End If
        If Loc_TOYYYYMMDD.Substring(4, 1) <> "/" Then
            DoErrMsg2()
            DateTimePicker2.Focus() '入力エラーコントロールにフォーカスを設定
            Return -4
        End If

        ' Fixed positions: the year at 0 to 3, the month at 5 to 6 and the day at 8 to 9.
        LocFR_Y = Convert.ToInt32(Val(Loc_FRYYYYMMDD.Substring(0, 4)))
        LocFR_M = Convert.ToInt32(Val(Loc_FRYYYYMMDD.Substring(5, 2)))
        LocFR_D = Convert.ToInt32(Val(Loc_FRYYYYMMDD.Substring(8, 2)))
        LocTO_Y = Convert.ToInt32(Val(Loc_TOYYYYMMDD.Substring(0, 4)))
        LocTO_M = Convert.ToInt32(Val(Loc_TOYYYYMMDD.Substring(5, 2)))
        LocTO_D = Convert.ToInt32(Val(Loc_TOYYYYMMDD.Substring(8, 2)))
        ' Only the year floor and the month range are checked. The day comes from a picker
        ' DateTime, so it is already a real date.
        If LocFR_Y < 2000 Or LocFR_M < 1 Or LocFR_M > 12 Then
            DoErrMsg1()
            DateTimePicker1.Focus() '入力エラーコントロールにフォーカスを設定
            Return -5
        End If
        If LocTO_Y < 2000 Or LocTO_M < 1 Or LocTO_M > 12 Then
            DoErrMsg2()
            DateTimePicker2.Focus() '入力エラーコントロールにフォーカスを設定
            Return -6
        End If
        ' The range is compared by full date, for example 2024/05/03 as 20240503 against 20240502.
        If LocFR_Y * 10000 + LocFR_M * 100 + LocFR_D > LocTO_Y * 10000 + LocTO_M * 100 + LocTO_D Then
            DoErrMsg1()
            DateTimePicker1.Focus() '入力エラーコントロールにフォーカスを設定
            Return -7
        End If

        'From CH
        LocFR_CHNO = cmbFRCHNO.SelectedIndex + 1
        LocTO_CHNO = cmbTOCHNO.SelectedIndex + 1
        LocCHCount = LocTO_CHNO - LocFR_CHNO + 1
        ' A To channel before the From channel leaves a count below 1 and fails with -8.
        If LocCHCount < 1 Then
            DoErrMsg3()
            cmbFRCHNO.Focus() '入力エラーコントロールにフォーカスを設定
            Return -8
        End If

        ' The start date is saved before the search below, so DoRequestECOData_Next can restart
        ' each channel from it.
        LocFR_Y_SAVE = LocFR_Y
        LocFR_M_SAVE = LocFR_M
        LocFR_D_SAVE = LocFR_D

        '存在するCHまで進める
        While LocFR_CHNO <= G_NumKOKI And LocFR_CHNO <= LocTO_CHNO
            If G_KOKI_ExistFlag(LocFR_CHNO) <> C_FALSE Then
                Exit While
            Else
                LocFR_CHNO = LocFR_CHNO + 1
            End If
        End While
        ' If no channel in the range exists, the method fails with -9.
        If LocFR_CHNO <= G_NumKOKI And LocFR_CHNO <= LocTO_CHNO Then
            '処理対象あり
        Else
            DoErrMsg3()
            cmbFRCHNO.Focus() '入力エラーコントロールにフォーカスを設定
            Return -9
        End If

        Return 0
    End Function

    ''' <summary>
    ''' Replaces the whole caption. DoInitScreen appends the auto-mode suffix only after this call,
    ''' so a later call drops that suffix.
    ''' </summary>
    Private Sub DoDispTitle()
        Me.Text = "(F" + G_UseEcoDataFilter.ToString + ")" + Loc_MyTitle + Loc_AddTitleMsg

    End Sub

    ''' <summary>
    ''' Shows the directly connected channel as two digits, or blank when it is not positive. Load
    ''' and OK reset it to C_NIL.
    ''' </summary>
    Private Sub DoDispCONNECTSTREIGHTCHNO()
        Try
            If G_CONNECTSTRIGHT_CHNO > 0 Then
                lblCNSTRAIGHTCHNO.Text = G_CONNECTSTRIGHT_CHNO.ToString("00")
            Else
                lblCNSTRAIGHTCHNO.Text = ""
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Like the other two error boxes, this shows only when G_IF_SILENTMODE is not C_FALSE. Load
    ''' sets it to C_FALSE in the auto modes, so input errors there only return their code.
    ''' </summary>
    Private Sub DoErrMsg1()
        If G_IF_SILENTMODE = C_FALSE Then
            Return
        End If
        MsgBox("年月日(From)の指定が間違っています。", MsgBoxStyle.Exclamation, Me.Text)
    End Sub

    ''' <summary>
    ''' Error box for the To date.
    ''' </summary>
    Private Sub DoErrMsg2()
        If G_IF_SILENTMODE = C_FALSE Then
            Return
        End If
        MsgBox("年月日(To)の指定が間違っています。", MsgBoxStyle.Exclamation, Me.Text)
    End Sub

    ''' <summary>
    ''' Error box for the channel range. DoGetScreen returns -8 or -9 with it.
    ''' </summary>
    Private Sub DoErrMsg3()
        If G_IF_SILENTMODE = C_FALSE Then
            Return
        End If
        MsgBox("CH(範囲)の指定が間違っています。", MsgBoxStyle.Exclamation, Me.Text)
    End Sub

    ''' <summary>
    ''' Creates a new array with indexes 0 to 37 on each call and fills slots 1 to 37 with btn01 to
    ''' btn37 in order.
    ''' </summary>
    Private Sub DoControlWARIATE()

        'ボタンをアレイに代入
        ReDim Loc_btnONOFF(C_BUTTON_ONOFF_CNT) '1から開始設定
        Dim CNT As Integer = 0

        CNT = CNT + 1
        Loc_btnONOFF(CNT) = btn01
        CNT = CNT + 1
        Loc_btnONOFF(CNT) = btn02
        CNT = CNT + 1
        Loc_btnONOFF(CNT) = btn03
        CNT = CNT + 1
        Loc_btnONOFF(CNT) = btn04
        CNT = CNT + 1
        Loc_btnONOFF(CNT) = btn05
        CNT = CNT + 1
        Loc_btnONOFF(CNT) = btn06
        CNT = CNT + 1
        Loc_btnONOFF(CNT) = btn07
        CNT = CNT + 1
        Loc_btnONOFF(CNT) = btn08
        CNT = CNT + 1
        Loc_btnONOFF(CNT) = btn09
        CNT = CNT + 1
        Loc_btnONOFF(CNT) = btn10
        CNT = CNT + 1
        Loc_btnONOFF(CNT) = btn11
        CNT = CNT + 1
        Loc_btnONOFF(CNT) = btn12
        CNT = CNT + 1
        Loc_btnONOFF(CNT) = btn13
        CNT = CNT + 1
        Loc_btnONOFF(CNT) = btn14
        CNT = CNT + 1
        Loc_btnONOFF(CNT) = btn15
        CNT = CNT + 1
        Loc_btnONOFF(CNT) = btn16
        CNT = CNT + 1
        Loc_btnONOFF(CNT) = btn17
        CNT = CNT + 1
        Loc_btnONOFF(CNT) = btn18
        CNT = CNT + 1
        Loc_btnONOFF(CNT) = btn19
        CNT = CNT + 1
        Loc_btnONOFF(CNT) = btn20
        CNT = CNT + 1
        Loc_btnONOFF(CNT) = btn21
        CNT = CNT + 1
        Loc_btnONOFF(CNT) = btn22
        CNT = CNT + 1
        Loc_btnONOFF(CNT) = btn23
        CNT = CNT + 1
        Loc_btnONOFF(CNT) = btn24
        CNT = CNT + 1
        Loc_btnONOFF(CNT) = btn25
        CNT = CNT + 1
        Loc_btnONOFF(CNT) = btn26
        CNT = CNT + 1
        Loc_btnONOFF(CNT) = btn27
        CNT = CNT + 1
        Loc_btnONOFF(CNT) = btn28
        CNT = CNT + 1
        Loc_btnONOFF(CNT) = btn29
        CNT = CNT + 1
        Loc_btnONOFF(CNT) = btn30
        CNT = CNT + 1
        Loc_btnONOFF(CNT) = btn31
        CNT = CNT + 1
        Loc_btnONOFF(CNT) = btn32
        CNT = CNT + 1
        Loc_btnONOFF(CNT) = btn33
        CNT = CNT + 1
        Loc_btnONOFF(CNT) = btn34
        CNT = CNT + 1
        Loc_btnONOFF(CNT) = btn35
        CNT = CNT + 1
        Loc_btnONOFF(CNT) = btn36
        CNT = CNT + 1
        Loc_btnONOFF(CNT) = btn37

    End Sub


    ''' <summary>
    ''' Stops both timers so no tick runs after closing, sets G_SendRoutineEnableFlag back to C_TRUE
    ''' after DoRequestECOData_Start cleared it, and resets the connection type to 0 for the next
    ''' opening.
    ''' </summary>
    Private Sub FrmEcoRead_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Logging.KSPLogging("Eco Read Form End...")
        tmrRnRetryTimer.Enabled = False
        'WAIT TIMEOUT
        tmrWaitTimeOut.Enabled = False
        '
        G_SendRoutineEnableFlag = C_TRUE
        '
        G_IF_ECOREAD_CONNECTTYPE = 0

    End Sub

    ''' <summary>
    ''' The order matters. The auto flags come first, then the language strings, then the size and
    ''' title suffix, and only then DoInitScreen, which reads all of them.
    ''' </summary>
    Private Sub FrmEcoRead_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Icon = G_MyIcon
        Me.BackColor = Loc_bBackColor

        ' The direct-connection channel starts unknown on every opening.
        G_CONNECTSTRIGHT_CHNO = C_NIL

        '13M連続取得対応
        Loc_LastDayorMonthAutoRecv = C_NIL
        ' Each one-shot global flag is consumed and cleared. Later checks overwrite earlier ones,
        ' so if several flags are set, mode 3 wins over 1 and 1 wins over 2.
        If G_IF_LastMonthAutoRecv <> 0 Then
            Loc_LastDayorMonthAutoRecv = 2
            G_IF_LastMonthAutoRecv = 0
        End If
        If G_IF_LastDayAutoRecv <> 0 Then
            Loc_LastDayorMonthAutoRecv = 1
            G_IF_LastDayAutoRecv = 0
        End If
        If G_IF_LastMonthUntilDayAutoRecv <> 0 Then
            Loc_LastDayorMonthAutoRecv = 3
            G_IF_LastMonthUntilDayAutoRecv = 0
        End If
        ' Auto modes turn off all message boxes, including the final result box in DoEndProc.
        If Loc_LastDayorMonthAutoRecv <> C_NIL Then
            G_IF_SILENTMODE = C_FALSE
        End If

        'CHECK DATA FILE USED VelmeLinPROTOCOL
        Loc_DataCheckFlag = 2

        '言語モードに合わせて調整
        DoSwitchingLanguage()
        'サイズ調整
        DoSetSizeByMode()

        '画面中央位置とする
        KSPCenterForm(Me)
        ' DoInitScreen appends the auto-mode suffix to the caption, so it runs after
        ' DoSetSizeByMode has set Loc_AddTitleMsg.
        DoInitScreen()

        '自動処理->IF_SILENTMODE,IF_ECOREAD_CONNECTTYPE,IF_ECOREAD_SCREENTYPEを設定しておくこと。
        tmrOneTime.Interval = 1000
        ' tmrOneTime fires once after 1000 ms. In an auto mode it presses OK.
        tmrOneTime.Enabled = True

        Dim LocMACADR As String = KSP_MACADR.KSPDoRetSelectedMACADR(0)
        ' Builds caption and connection details for the start line in the log.
        Dim LocLicenseInf As String = DoMakeLicenseInfForTitleBar(Me.Text, "2.18.0", LocMACADR, DoMultiGRP_RetIP(), DoMultiGRP_RetPORT(), G_ConnectRS232C_Port, G_RS232CBaudRate)
        Logging.KSPLogging("Eco Read Form Start..." + LocLicenseInf)

    End Sub

    ''' <summary>
    ''' DoSetSizeByMode sets Height again on every resize, so any height change made by the user is
    ''' undone.
    ''' </summary>
    Private Sub FrmEcoRead_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        'サイズ調整
        DoSetSizeByMode()
    End Sub

    ''' <summary>
    ''' Starts a run: the license check, screen validation, the trial-period check on the To month,
    ''' locking the inputs, clearing all counters and writing the start record. It then calls
    ''' DoRequestECOData_Start, and from there on the timers drive the run.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If DoLicenseDOFUNCCHECK(GC_LICENSE_BUNRUI1, G_License_UseMsgBox_FLag) <> 0 Then
            Logging.KSPLogging(GC_NOLICENSE_MSG)
            Return
        End If
        Logging.KSPLogging("Eco Read Start...")

        Dim intRet As Integer
        '入力チェック
        intRet = DoGetScreen()
        If intRet <> 0 Then
            Return
        End If


        '未ライセンスは1年目待ってはいけない
        If DoLicenseDOFUNCCHECK3(LocTO_Y, LocTO_M) <> 0 Then
            Logging.KSPLogging(G_TrialVer_Msg3)
            Return
        End If

        ' Cancel stays enabled, so a run can still be closed. FormClosed stops the timers.
        DoEnableDisable(False)

        G_CONNECTSTRIGHT_CHNO = C_NIL
        LocERCount = C_NIL
        LocRNCount = C_NIL
        Loc_GetTotalCount = C_NIL
        LocERRetryCount = C_NIL
        LocERSkipCount = C_NIL
        Loc_RnRetryCount = C_NIL
        ' The run counts as incomplete until DoEndProc or the Rn timer records otherwise.
        LocInComplete = C_TRUE
        'At Start Write Log Result,not complete
        DoAutoEcoRead_WriteStartTime()

        If G_IF_ECOREAD_CONNECTTYPE <> 0 Then
            G_CONNECTSTRIGHT_CHNO = C_NIL
        End If

        ' The animation stays visible until DoEndProc hides it.
        DoRequestECOData_Start()
        picANIMATION.Visible = True

    End Sub

    ''' <summary>
    ''' Opens the channel setup modally with G_IF_ONDOKOKI_Flag set to 0, then rebuilds the caption.
    ''' </summary>
    Private Sub btnCHSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCHSet.Click
        'CHSET
        G_IF_ONDOKOKI_Flag = 0
        Dim frm As New FrmCHSet
        frm.ShowDialog()
        frm.Dispose()

        '=====CH SET BUTTON CLICK=======
        DoDispTitle()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs once only. In an auto mode it presses OK, but only if OK is enabled, that is, when no
    ''' run is active.
    ''' </summary>
    Private Sub tmrOneTime_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrOneTime.Tick
        tmrOneTime.Enabled = False
        If Loc_LastDayorMonthAutoRecv = C_NIL Then
        Else
            If btnOK.Enabled = True Then
                btnOK.PerformClick()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Armed for 1500 ms when DoRequestECOData_Next_FirstSub sees an Rn reply. Code 91 left
    ''' tmrWaitTimeOut off, so polling stays paused until DoRequestECOData_Start here requeues the
    ''' current day and restarts it.
    ''' </summary>
    Private Sub tmrRnRetryTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrRnRetryTimer.Tick
        'Rnリトライタイマー
        tmrRnRetryTimer.Enabled = False
        Loc_RnRetryCount = Loc_RnRetryCount + 1

        ' DoRequestECOData_Start recomputes the day total from the current cursor and zeroes both
        ' counters. The bar totals and positions are saved before it and restored after it, so
        ' progress carries on from where it was.
        If Loc_RnRetryCount <= C_RnRETRYMAX Then
            Dim intCHPos As Integer = LocCHCount
            Dim intDayPos As Integer = LocDayCount
            Dim intMax1 As Integer = Loc_ProgressBar1_MaxCount
            Dim intMax2 As Integer = Loc_ProgressBar2_MaxCount
            DoRequestECOData_Start()
            Loc_ProgressBar1_MaxCount = intMax1
            Loc_ProgressBar2_MaxCount = intMax2
            LocCHCount = intCHPos
            LocDayCount = intDayPos
            DoSetNewCount(C_SELECT_BAR1, LocCHCount)
            DoSetNewCount(C_SELECT_BAR2, LocDayCount)
            Return
        End If
        ' Past the Rn limit, the run ends with code 2 and one more error counted.
        Dim intRet As Integer
        intRet = 2
        LocInComplete = C_FALSE
        LocERCount = LocERCount + 1 'With Rn.Recv Error Count
        DoEndProc(intRet)

    End Sub

    ''' <summary>
    ''' Polls every 100 ms after a request is queued, and does nothing while the command queue is
    ''' not empty. It stops itself before each evaluation and restarts only for codes above 90 other
    ''' than 91.
    ''' </summary>
    Private Sub tmrWaitTimeOut_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrWaitTimeOut.Tick
        If DoRetQueueCntVelmeLinCMDREQ() > C_NIL Then
            Return
        End If

        '1-Check.
        tmrWaitTimeOut.Enabled = False '1回のみチェックする
        ' DoRequestECOData_Start and DoRequestECOData_Next set this countdown to 80. It is
        ' decremented only once the queue is empty, so a reply gets about 80 polls of 100 ms (8 s)
        ' before DoRequestECOData_Next_FirstSub gives up waiting.
        Loc_WaitRcvorTimeoutCNT = Loc_WaitRcvorTimeoutCNT - 1
        Dim intRet As Integer
        Dim intRet2 As Integer
        ' Past the set end time, the run stops as incomplete with code 1, before the reply is even
        ' checked.
        intRet = DoCheckIfTimeToQuitReadProc()
        If intRet <> C_NIL Then
            LocInComplete = C_TRUE
            'Time Over
            intRet2 = 1
            DoEndProc(intRet2)
            Return
        End If

        '==============================================================
        intRet = DoRequestECOData_Next()
        ' 99 means the next request was sent, and 92 to 94 mean keep waiting, so polling resumes.
        ' 91 hands control to tmrRnRetryTimer. Codes up to 90 are final: 0 means all done, 1 means
        ' the error limit was reached and 2 means no data was received.
        If intRet > 90 Then
            'Over 90
            If intRet <> 91 Then
                tmrWaitTimeOut.Enabled = True
            End If

        Else
            LocInComplete = C_FALSE
            'Complete
            DoEndProc(intRet)
        End If
        '==============================================================

        Return

    End Sub

    ''' <summary>
    ''' Shows "(n/max)" and sets the bar to n*100\max using integer division, capped at 100. For
    ''' example, 3 of 7 gives 300\7 = 42. A max of 0 shows 100 percent.
    ''' </summary>
    Private Sub DoSetNewCount(ByVal intSelectBar As Integer, _
                              ByVal intNewCnt As Integer)
        Dim intPercent1 As Integer
        If intSelectBar = C_SELECT_BAR1 Then
            lblProgress1.Text = "(" + intNewCnt.ToString + "/" + Loc_ProgressBar1_MaxCount.ToString + ")"
            If Loc_ProgressBar1_MaxCount > 0 Then
                intPercent1 = (intNewCnt * 100) \ Loc_ProgressBar1_MaxCount
            Else
                intPercent1 = 100
            End If
            If intPercent1 > 100 Then
                intPercent1 = 100
            End If
            KSPSetProgressBarValue(ProgressBar1, intPercent1)
        Else
            lblProgress2.Text = "(" + intNewCnt.ToString + "/" + Loc_ProgressBar2_MaxCount.ToString + ")"
            If Loc_ProgressBar2_MaxCount > 0 Then
                intPercent1 = (intNewCnt * 100) \ Loc_ProgressBar2_MaxCount
            Else
                intPercent1 = 100
            End If
            If intPercent1 > 100 Then
                intPercent1 = 100
            End If
            KSPSetProgressBarValue(ProgressBar2, intPercent1)
        End If

    End Sub

    ''' <summary>
    ''' Sets up a run from the current cursor: the per-channel day total, the bars, the calendar and
    ''' the wait timer. It then queues the first request, or with skip mode and an existing file,
    ''' queues none. tmrRnRetryTimer also calls it to resend the current day, which is why the retry
    ''' counters are not reset here.
    ''' </summary>
    Private Sub DoRequestECOData_Start()
        Dim LocSendStr As String
        'START COMMAND
        'Time Start.
        '1 Cycle Process.

        'プログレスバー処理用に日数を計算しておく
        LocDayCount = C_NIL
        ' Within one month the total is To day minus From day plus 1. For example, the 5th to the
        ' 20th gives 16.
        If LocFR_Y = LocTO_Y And LocFR_M = LocTO_M Then
            LocDayCount = KSPDaysInMonth(LocFR_Y, LocFR_M)
            LocDayCount = LocDayCount - (LocFR_D - 1)
            LocDayCount = LocDayCount - (KSPDaysInMonth(LocFR_Y, LocFR_M) - LocTO_D)
        Else
            Dim LocTmpDate_Y As Integer = LocFR_Y
            Dim LocTmpDate_M As Integer = LocFR_M
            ' Across months, each month adds its days, minus the days before From in the first
            ' month and the days after To in the last. For example, 2024/01/30 to 2024/03/02 gives
            ' 2 from January, all of February and 2 from March.
            Dim intMonthCount As Integer = (LocTO_Y - LocFR_Y) * 12 + (LocTO_M - LocFR_M) + 1
            For i As Integer = intMonthCount To 1 Step -1
                Dim intDayTmp As Integer = KSPDaysInMonth(LocTmpDate_Y, LocTmpDate_M)
                If LocTmpDate_M = LocFR_M And LocTmpDate_Y = LocFR_Y Then
                    intDayTmp = intDayTmp - (LocFR_D - 1)
                End If
                If LocTmpDate_M = LocTO_M And LocTmpDate_Y = LocTO_Y Then
                    intDayTmp = intDayTmp - (KSPDaysInMonth(LocTmpDate_Y, LocTmpDate_M) - LocTO_D)
                End If
                If intDayTmp < C_NIL Then
                    intDayTmp = C_NIL
                End If
                LocDayCount = LocDayCount + intDayTmp

                LocTmpDate_M = LocTmpDate_M + 1
                If LocTmpDate_M > 12 Then
                    LocTmpDate_M = 1
                    LocTmpDate_Y = LocTmpDate_Y + 1
                End If
            Next
        End If

        ' Zeroed baselines make any MD and OK counts from the first reply count as new.
        LocFormerMDCount = C_NIL
        LocFormerOKCount = C_NIL
        'retry countは初期化しない
        DoClearQueueVelmeLinMDD()

        ' Stays C_FALSE for the whole run. DoEndProc and FormClosed set it back to C_TRUE.
        G_SendRoutineEnableFlag = C_FALSE
        ' The normal command carries the channel. In direct mode the RM command carries only the
        ' date, and the channel comes from the connected unit.
        LocSendStr = DoMakeCMD_GL_New2(LocFR_Y, LocFR_M, LocFR_D, LocFR_CHNO)
        If G_IF_ECOREAD_CONNECTTYPE <> 0 Then
            LocSendStr = DoMakeRMCommand_CONNECTKOKISTRIGHT(LocFR_Y, LocFR_M, LocFR_D)
        End If

        DoDispToolStripStatus_ReadingData(LocFR_Y, LocFR_M, LocFR_D, LocFR_CHNO)
        If G_Debug1 <> 0 Then
            '0-デバッグ用
            ToolStripStatusLblMsg.Text = LocSendStr + "(Rn=" + LocRNCount.ToString
        End If

        lblProgress1.Text = ""
        lblProgress2.Text = ""

        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = 100
        ProgressBar2.Minimum = 0
        ProgressBar2.Maximum = 100

        ProgressBar1.Visible = True
        ProgressBar2.Visible = True
        lblProgress1.Visible = True
        lblProgress2.Visible = True
        ' Draws the From month with the From day shown as the day being processed.
        DoDispSelectedMMCH(LocFR_Y, LocFR_M, LocFR_D, LocFR_CHNO)

        ' Totals are copied before the counters are zeroed. The counters then count finished
        ' channels and days.
        Loc_ProgressBar1_MaxCount = LocCHCount
        Loc_ProgressBar2_MaxCount = LocDayCount
        LocCHCount = C_NIL
        LocDayCount = C_NIL
        Dim intValue As Integer

        intValue = 0
        DoSetNewCount(C_SELECT_BAR1, intValue)
        DoSetNewCount(C_SELECT_BAR2, intValue)

        '1-リードタイムアウトタイマーセット
        Loc_WaitRcvorTimeoutCNT = 80 '初期化
        ' 100 ms polling with the countdown of 80 set just above.
        tmrWaitTimeOut.Interval = 100
        tmrWaitTimeOut.Enabled = True
        '----------------------------------------
        If G_IF_ECOREAD_TYPE = 0 Then
            '1-sending command
            DoSetQueueVelmeLinCMDREQ_CheckMax(LocSendStr)
            Loc_FirstTimeSkip = C_FALSE
        Else
            ' Skip mode: when the first day's file check returns 0, nothing is sent.
            ' Loc_FirstTimeSkip then makes DoRequestECOData_Next skip reply handling and move
            ' straight on.
            Dim intRet As Integer
            Dim LocFilePath As String = DoMakeVelmeLinFileFullPathECO(LocFR_Y, LocFR_M, LocFR_D, LocFR_CHNO)
            intRet = DoEcoCheckDataFile(Loc_DataCheckFlag, LocFilePath)

            If intRet = 0 Then
                '1-File Exist.
                Loc_FirstTimeSkip = C_TRUE
            Else
                '1-sending command
                DoSetQueueVelmeLinCMDREQ_CheckMax(LocSendStr)
                Loc_FirstTimeSkip = C_FALSE
            End If
        End If

    End Sub
    '
    Private Function DoRequestECOData_Next() As Integer
        ' When blFlag is False the day loop below is skipped, so the cursor stays on the same day
        ' and the same request is sent again.
        Dim blFlag As Boolean = True
        Dim intRet As Integer
        If Loc_FirstTimeSkip = C_FALSE Then
            intRet = DoRequestECOData_Next_FirstSub()
            ' A result of 0 means the day's data was saved.
            If intRet = 0 Then
                'SKIP
            Else
                ' 1 means a failed day. Each failure is resent until the count passes
                ' G_RecvData_RetryCntToSkip. Then the error count rises and the day is skipped,
                ' except with the value 9999, where the day keeps being retried. For example, with
                ' a limit of 2, failures 1 and 2 resend the day and failure 3 skips it.
                If intRet = 1 Then
                    LocERRetryCount = LocERRetryCount + 1
                    If LocERRetryCount > G_RecvData_RetryCntToSkip Then
                        LocERRetryCount = C_NIL
                        LocERCount = LocERCount + 1 'エラー件数を表示する
                        If G_RecvData_RetryCntToSkip = 9999 Then
                            blFlag = False
                        Else
                            blFlag = True
                            LocERSkipCount = LocERSkipCount + 1
                        End If
                    Else
                        blFlag = False
                    End If
                    ' Too many skipped days end the run with 1.
                    If LocERSkipCount > G_RecvData_RetrySkipMaxCnt Then
                        Return intRet '終了
                    End If
                    ' Cleared so the code below sends the next or repeated request.
                    intRet = C_NIL
                Else
                    ' 2 (no data) ends the run. 91 to 94 go back to the timer as wait states.
                    Return intRet '終了
                End If
            End If

        End If

        ' Consumed once, so only the first day of a run can skip reply handling.
        Loc_FirstTimeSkip = C_FALSE
        Dim intYYYY As Integer
        Dim intMM As Integer
        Dim intDD As Integer
        Dim intCHNo As Integer
        'Start.
        intYYYY = LocFR_Y
        ' Month and channel before advancing. They are compared afterwards to decide between
        ' redrawing the whole calendar and recolouring one day.
        intMM = LocFR_M
        intDD = LocFR_D
        intCHNo = LocFR_CHNO

        ' Rechecks only the day just finished, whose file may now exist, and recolours with no day
        ' highlighted.
        DoCheckDataFile(intYYYY, intMM, intDD, intCHNo)

        DoDispSetButtonColor_byCheckDataFileFlag(-1)

        ' Moves forward one day, or on to the next channel after the last day. In skip mode it
        ' keeps going past days whose file check returns 0.
        Do While blFlag
            LocDayCount = LocDayCount + 1
            ' Day count 0 is the first day. With 3 days per channel, finishing day 3 brings the
            ' count to 3, which switches the channel.
            If LocDayCount >= Loc_ProgressBar2_MaxCount Then
                'CH++
                Do
                    If LocFR_CHNO >= LocTO_CHNO Then
                        '終了
                        DoSetNewCount(C_SELECT_BAR1, Loc_ProgressBar1_MaxCount)
                        DoSetNewCount(C_SELECT_BAR2, Loc_ProgressBar2_MaxCount)
                        Return 0 '既に全CH処理済み
                    End If
                    LocFR_CHNO = LocFR_CHNO + 1
                Loop While G_KOKI_ExistFlag(LocFR_CHNO) = C_FALSE
                LocCHCount = LocCHCount + 1
                LocDayCount = C_NIL
                DoSetNewCount(C_SELECT_BAR1, LocCHCount)
                DoSetNewCount(C_SELECT_BAR2, LocDayCount)
                '年月日を開始日に戻す
                LocFR_Y = LocFR_Y_SAVE
                LocFR_M = LocFR_M_SAVE
                LocFR_D = LocFR_D_SAVE
            Else
                Dim intNum As Integer
                ' Rolls the cursor across month and year ends, for example from 2024/12/31 to
                ' 2025/01/01.
                intNum = KSPDaysInMonth(LocFR_Y, LocFR_M) 'End Of MM
                'ボタンＤT++
                LocFR_D = LocFR_D + 1
                If LocFR_D > intNum Then
                    LocFR_D = 1
                    LocFR_M = LocFR_M + 1
                    If LocFR_M > 12 Then
                        LocFR_M = 1
                        LocFR_Y = LocFR_Y + 1
                    End If
                End If
                DoSetNewCount(C_SELECT_BAR2, LocDayCount)
            End If

            If G_IF_ECOREAD_TYPE = 0 Then
                '0-DATA FILE CHECK.NOT REQUIRED.
                Exit Do
            Else
                '0-check data file exist, if exist continue.
                Dim intRet2 As Integer
                ' The run continues past days whose file check returns 0. The first other result
                ' stops here, and that day is requested.
                Dim LocFilePath As String = DoMakeVelmeLinFileFullPathECO(LocFR_Y, LocFR_M, LocFR_D, LocFR_CHNO)
                intRet2 = DoEcoCheckDataFile(Loc_DataCheckFlag, LocFilePath)
                If intRet2 <> 0 Then
                    Exit Do
                End If
            End If

        Loop

        ' A new month or channel needs a full redraw. Otherwise only the new day is highlighted.
        If LocFR_M <> intMM Or LocFR_CHNO <> intCHNo Then
            DoDispSelectedMMCH(LocFR_Y, LocFR_M, LocFR_D, LocFR_CHNO)
        Else
            DoDispSetButtonColor_byCheckDataFileFlag(LocFR_D)
        End If
        ' Per-day state is reset so the next reply is judged from zero.
        LocFormerMDCount = C_NIL
        LocFormerOKCount = C_NIL
        Loc_RnRetryCount = C_NIL
        DoClearQueueVelmeLinMDD()
        Dim LocSendStr As String
        LocSendStr = DoMakeCMD_GL_New2(LocFR_Y, LocFR_M, LocFR_D, LocFR_CHNO)
        If G_IF_ECOREAD_CONNECTTYPE <> 0 Then
            LocSendStr = DoMakeRMCommand_CONNECTKOKISTRIGHT(LocFR_Y, LocFR_M, LocFR_D)
        End If
        DoDispToolStripStatus_ReadingData(LocFR_Y, LocFR_M, LocFR_D, LocFR_CHNO)
        If G_Debug1 > 0 Then
            '0-デバッグ用
            ToolStripStatusLblMsg.Text = LocSendStr + "(Rn=" + LocRNCount.ToString
        End If
        DoSetQueueVelmeLinCMDREQ_CheckMax(LocSendStr) 'SEND NEXT COMMAND
        ' A fresh wait countdown for the new request.
        Loc_WaitRcvorTimeoutCNT = 80 '初期化

        '次のコマンド送信済み
        Return 99
    End Function

    ''' <summary>
    ''' Judges the current reply from the G_ProtocolResult counters. It returns 0 when the day was
    ''' saved, 91 when an Rn retry is armed, 92 when an MD came without the OK count advancing, 93
    ''' while the countdown runs, 94 when the countdown is over with no receive timeout flagged, 1
    ''' on Rn overflow or receive timeout, and 2 when the reply advanced with no MD lines queued.
    ''' </summary>
    Private Function DoRequestECOData_Next_FirstSub() As Integer
        Dim intMDCount As Integer = G_ProtocolResult.intVelmeLinMDCount
        Dim intOKFlag As Integer = G_ProtocolResult.intVelmeLinOKFlag
        Dim intRnFlag As Integer = G_ProtocolResult.intVelmeLinRnFlag

        ' An Rn reply is handled before anything else, whatever the MD and OK counts.
        If intRnFlag <> C_FALSE Then
            LocRNCount = LocRNCount + 1
            If LocRNCount > 99999 Then
                LocRNCount = 99999
            End If
            ' Only the next retry number is tested here. tmrRnRetryTimer performs the increment
            ' when it fires.
            Dim intRnRetryCount As Integer = Loc_RnRetryCount + 1
            If intRnRetryCount > C_RnRETRYMAX Then
                Return 1 'リトライ回数超過ならERR処理
            End If
            tmrRnRetryTimer.Interval = 1500
            tmrRnRetryTimer.Enabled = True
            Return 91
        End If

        ' Counts above their baselines mean new replies since the last accepted day.
        If intMDCount > LocFormerMDCount Then 'MD受信あり
            'MD受信
            If intOKFlag <= LocFormerOKCount Then
                'TIMEOVER
                G_ProtocolResult.DoSetVelmeLinTimeOut()
                Return 92 'Time Over
            Else
                'Nextが進んだ
            End If
        Else
            '0-MD受信無し
            'Time out
            If Loc_WaitRcvorTimeoutCNT > C_NIL Then
                '0-timeout event wait
                Return 93
            Else
                ' After the countdown, a flagged receive timeout fails the day. Otherwise polling
                ' continues with 94.
                If G_ProtocolResult.DoIsVelmeLinRecvTimeOut() Then
                    Return 1 '処理終了
                Else
                    Return 94
                End If
            End If
        End If

        ' The baselines move only when a reply is accepted. After 92, 93 or 94 they keep their old
        ' values, so later polls compare against the same point.
        LocFormerMDCount = intMDCount
        LocFormerOKCount = intOKFlag

        '１．保留中のMD受信情報を保存する
        If DoRetQueueCntVelmeLinMDD() > C_NIL Then
            ' The queued MD lines are written to the file for the cursor day and channel, which is
            ' this day's data.
            DoSaveEcoData(LocFR_Y, LocFR_M, LocFR_D, LocFR_CHNO)
            Loc_GetTotalCount = Loc_GetTotalCount + 1
        Else
            Return 2
        End If

        Return 0
    End Function
    '
    Private Sub DoEndProc(ByVal intRet As Integer)

        ' Final handler for every end code: 0 is success and anything else is failure. It fills
        ' the bars on success, reports the counts in the status bar and the log, writes the result
        ' record, unlocks the inputs and, in an auto mode, closes the form.
        G_SendRoutineEnableFlag = C_TRUE
        Dim strNG As String = ""
        Dim strMSG1 As String = ""
        Dim intValue As Integer
        If intRet = 0 Then
            intValue = Loc_ProgressBar1_MaxCount
            DoSetNewCount(C_SELECT_BAR1, intValue)
            intValue = Loc_ProgressBar2_MaxCount
            DoSetNewCount(C_SELECT_BAR2, intValue)
        End If

        If intRet <> 0 Then
            strNG = Loc_MSG_01
        Else
            strNG = Loc_MSG_02
        End If
        strMSG1 = Loc_MSG_03 + Loc_GetTotalCount.ToString
        strMSG1 = strMSG1 + vbCrLf + Loc_MSG_04 + LocRNCount.ToString
        strMSG1 = strMSG1 + vbCrLf + Loc_MSG_05 + LocERCount.ToString
        ' Status text: success or failure, then the numbers of files, Rn replies and errors.
        ToolStripStatusLblMsg.Text = strNG + strMSG1 + "(Rn=" + LocRNCount.ToString + ")"

        'INSERT INTO AUTO RESULT
        DoAutoEcoRead_WriteResult(Loc_GetTotalCount, LocERCount, LocRNCount, LocInComplete)

        Logging.KSPLogging(strNG)
        Logging.KSPLogging(strMSG1)

        picANIMATION.Visible = False

        '自動処理では最後はＭＳＧを出す
        If G_IF_SILENTMODE <> C_FALSE Then
            ' Result box shown only outside silent mode. The auto modes never show it.
            If intRet <> 0 Then
                'エラー
                MsgBox(strNG + vbCrLf + strMSG1, MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(strNG + vbCrLf + strMSG1, MsgBoxStyle.Information, Me.Text)
            End If
        End If
        ProgressBar1.Visible = False
        ProgressBar2.Visible = False
        lblProgress1.Visible = False
        lblProgress2.Visible = False

        ' Unlocks the inputs so another run can be started.
        DoEnableDisable(True)
        Logging.KSPLogging("Eco Read End...")

        '13M連続読込対応
        If Loc_LastDayorMonthAutoRecv <> C_NIL Then
            ' In an auto mode the form closes itself, which runs the FormClosed cleanup.
            btnCancel.PerformClick()
        End If

    End Sub

    ''' <summary>
    ''' Drains the MD line queue into a new Shift-JIS file for the day and channel given, replacing
    ''' any existing file. Empty lines are dropped. Write errors are logged, and the file is closed
    ''' in every case.
    ''' </summary>
    Private Sub DoSaveEcoData(ByVal intY As Integer, _
                              ByVal intM As Integer, _
                              ByVal intD As Integer, _
                              ByVal intSelectCHNo As Integer)

        Dim intCHNo As Integer = intSelectCHNo
        ' In direct mode the channel comes from the connected unit. A channel outside 1 to 90
        ' returns before any file is created, and the queue is left as it is.
        If G_IF_ECOREAD_CONNECTTYPE <> 0 Then '直接子機つなぎ
            intCHNo = G_CONNECTSTRIGHT_CHNO
            If intCHNo < 1 Or intCHNo > 90 Then
                Return
            End If
            DoDispCONNECTSTREIGHTCHNO()
        End If
        Dim LocFilePath As String = DoMakeVelmeLinFileFullPathECO4Write(intY, intM, intD, intCHNo)

        'Create New
        Dim objOutputData As IO.StreamWriter
        ' Append is False, so an existing file for that day is overwritten.
        objOutputData = New System.IO.StreamWriter(LocFilePath, False, System.Text.Encoding.GetEncoding("shift-jis"))

        Try
            'SAVE DATA
            Do While DoRetQueueCntVelmeLinMDD() > C_NIL

                Dim LocStr As String = DoGetQueueVelmeLinMDD()
                If LocStr.Length > C_NIL Then
                    objOutputData.WriteLine(LocStr)
                End If

            Loop

        Catch ex As Exception
            Logging.KSPWrite_Logging(Logging.G_MyLOGLevelNow, 2, "ERR:frmEcoRead.DoSaveEcoData:" + ex.Message)

        Finally
            objOutputData.Close()

        End Try

    End Sub
    ''' <summary>
    ''' Shows the cursor read from the LocFR_* fields, for example "(1)Acquiring..CH:03
    ''' 2024/05/03_Retry=1 ER=2 Rn=1". Retry, ER and Rn appear only when they are above C_NIL.
    ''' </summary>
    Private Sub DoDispToolStripStatus_ReadingData(ByVal intY As Integer, _
                                                  ByVal intM As Integer, _
                                                  ByVal intD As Integer, _
                                                  ByVal intCHNO As Integer)

        Dim LocMsg As String = "(" + G_UseEcoDataFilter.ToString + ")" + Loc_READINGMSG

        If LocERRetryCount > C_NIL Then
            ToolStripStatusLblMsg.Text = LocMsg + LocFR_CHNO.ToString("00") + " " + LocFR_Y.ToString("0000") + "/" + LocFR_M.ToString("00") + "/" + LocFR_D.ToString("00") & "_Retry=" + LocERRetryCount.ToString

        Else
            ToolStripStatusLblMsg.Text = LocMsg + LocFR_CHNO.ToString("00") + " " + LocFR_Y.ToString("0000") + "/" + LocFR_M.ToString("00") + "/" + LocFR_D.ToString("00")
        End If
        If LocERCount > C_NIL Then
            ToolStripStatusLblMsg.Text = ToolStripStatusLblMsg.Text + " ER=" + LocERCount.ToString
        End If
        If LocRNCount > C_NIL Then
            ToolStripStatusLblMsg.Text = ToolStripStatusLblMsg.Text + " Rn=" + LocRNCount.ToString
        End If

    End Sub

    ''' <summary>
    ''' Redraws the calendar for one month and channel. It lays out the days, hides the unused
    ''' slots, rechecks every day's file and colours the buttons, highlighting intStartDD. It
    ''' returns -1 without any change on the screen type without a calendar, or when the year is
    ''' before 2000.
    ''' </summary>
    Private Function DoDispSelectedMMCH(ByVal intYYYY As Integer, _
                                        ByVal intMM As Integer, _
                                        ByVal intStartDD As Integer, _
                                        ByVal intCHNo As Integer) As Integer
        If G_IF_ECOREAD_SCREENTYPE = 0 Then
            Return -1
        End If

        '前処理
        If intYYYY < 2000 Then
            Return -1
        End If

        lblNowCHNo.Text = "CH" + intCHNo.ToString("00")

        lblNowYYYYMM.Text = intYYYY.ToString("0000") + "/" + intMM.ToString("00")

        '初期化
        DoClearFileCheckFlg() '最初にクリア
        ' All slots start blank, so day numbers from a previous month do not remain.
        For i As Integer = 1 To C_BUTTON_ONOFF_CNT
            Loc_Calendar(i) = -1
        Next

        'LINE NO、DATE
        Dim dayNumberPerMonth As Integer
        Dim intFirstDayWeek As Integer

        ' The weekday value of the 1st is the slot offset, so it must be 0 to 6 for a 31-day month
        ' to fit in 37 slots. For example, an offset of 3 puts days 1 to 31 in slots 4 to 34.
        intFirstDayWeek = KSPRetWeek(intYYYY, intMM, 1)
        dayNumberPerMonth = KSPRetNumberOfDate(intYYYY, intMM)
        For i As Integer = 1 To dayNumberPerMonth
            Loc_Calendar(i + intFirstDayWeek) = i
        Next

        'Display.
        For i As Integer = 1 To C_BUTTON_ONOFF_CNT
            If Loc_Calendar(i) > 0 Then
                Loc_btnONOFF(i).Text = Loc_Calendar(i).ToString("00")
                Loc_btnONOFF(i).Visible = True
            Else
                Loc_btnONOFF(i).Visible = False
            End If
        Next

        Dim intDD As Integer
        intDD = -1 'FOR ALL DD
        DoCheckDataFile(intYYYY, intMM, intDD, intCHNo)

        'Set color by flag.
        DoDispSetButtonColor_byCheckDataFileFlag(intStartDD)
        Return 0

    End Function


    ''' <summary>
    ''' Colours each day button by its file-check flag, with the column rule for the first and last
    ''' grid columns. A slot whose day equals intProcessingDay is drawn as being processed, whatever
    ''' its flag. Pass -1 to highlight no day.
    ''' </summary>
    Private Sub DoDispSetButtonColor_byCheckDataFileFlag(ByVal intProcessingDay As Integer)
        '0-データファイルが存在しないは赤表示
        '0-データファイルが存在するは緑表示
        '1-データファイルOUTOFDATANGEは青表示

        'A.clear all color.
        'B.set exist color.

        If G_IF_ECOREAD_SCREENTYPE = 0 Then
            Return
        End If
        '0-データファイルが存在する
        '-1-データファイルが存在しない
        Dim intDos As Integer

        For i As Integer = 1 To C_BUTTON_ONOFF_CNT 'BUTTON ON/OFF ONLY.
            If Loc_Calendar(i) < 1 Then
                Continue For
            End If
            intDos = Loc_DataFileFlg(i)
            If Loc_Calendar(i) = intProcessingDay Then
                intDos = 99
            End If
            ' -99 gives normal colours, -1 the missing colours, 0 the exists colours and 99 the
            ' processing colours. Any other value falls through to the NG colours below.
            Select Case intDos
                Case -99 '未初期化
                    Select Case i
                        Case 7, 14, 21, 28, 35
                            Loc_btnONOFF(i).BackColor = Loc_BUTTON_BACKCOLOR_NORMAL
                            Loc_btnONOFF(i).ForeColor = Loc_BUTTON_FORECOLOR_NORMAL_W
                        Case 1, 8, 15, 22, 29, 36
                            Loc_btnONOFF(i).BackColor = Loc_BUTTON_BACKCOLOR_NORMAL
                            Loc_btnONOFF(i).ForeColor = Loc_BUTTON_FORECOLOR_NORMAL_W
                        Case Else
                            Loc_btnONOFF(i).BackColor = Loc_BUTTON_BACKCOLOR_NORMAL
                            Loc_btnONOFF(i).ForeColor = Loc_BUTTON_FORECOLOR_NORMAL
                    End Select
                Case -1 'ファイル無し
                    Select Case i
                        Case 7, 14, 21, 28, 35
                            Loc_btnONOFF(i).BackColor = Loc_BUTTON_BACKCOLOR_NODAT
                            Loc_btnONOFF(i).ForeColor = Loc_BUTTON_FORECOLOR_NODAT_W
                        Case 1, 8, 15, 22, 29, 36
                            Loc_btnONOFF(i).BackColor = Loc_BUTTON_BACKCOLOR_NODAT
                            Loc_btnONOFF(i).ForeColor = Loc_BUTTON_FORECOLOR_NODAT_W

                        Case Else
                            Loc_btnONOFF(i).BackColor = Loc_BUTTON_BACKCOLOR_NODAT
                            Loc_btnONOFF(i).ForeColor = Loc_BUTTON_FORECOLOR_NODAT
                    End Select

                Case 0 'ファイル有り
                    Select Case i
                        Case 7, 14, 21, 28, 35
                            Loc_btnONOFF(i).BackColor = Loc_BUTTON_BACKCOLOR_DATEXIST
                            Loc_btnONOFF(i).ForeColor = Loc_BUTTON_FORECOLOR_DATEXIST_W
                        Case 1, 8, 15, 22, 29, 36
                            Loc_btnONOFF(i).BackColor = Loc_BUTTON_BACKCOLOR_DATEXIST
                            Loc_btnONOFF(i).ForeColor = Loc_BUTTON_FORECOLOR_DATEXIST_W

                        Case Else
                            Loc_btnONOFF(i).BackColor = Loc_BUTTON_BACKCOLOR_DATEXIST
                            Loc_btnONOFF(i).ForeColor = Loc_BUTTON_FORECOLOR_DATEXIST
                    End Select

                Case 99 '処理中
                    Select Case i
                        Case 7, 14, 21, 28, 35
                            Loc_btnONOFF(i).BackColor = Loc_BUTTON_BACKCOLOR_PROCESSING
                            Loc_btnONOFF(i).ForeColor = Loc_BUTTON_FORECOLOR_PROCESSING_W
                        Case 1, 8, 15, 22, 29, 36
                            Loc_btnONOFF(i).BackColor = Loc_BUTTON_BACKCOLOR_PROCESSING
                            Loc_btnONOFF(i).ForeColor = Loc_BUTTON_FORECOLOR_PROCESSING_W

                        Case Else
                            Loc_btnONOFF(i).BackColor = Loc_BUTTON_BACKCOLOR_PROCESSING
                            Loc_btnONOFF(i).ForeColor = Loc_BUTTON_FORECOLOR_PROCESSING
                    End Select

                Case Else
                    Dim intsw As Integer = C_FALSE
                    Select Case i
                        Case 1, 7, 8, 14, 15, 21, 22, 28, 29, 35, 36
                            intsw = C_TRUE
                        Case Else
                            intsw = C_TRUE
                    End Select
                    If intsw <> C_FALSE Then
                        ' The results -2 to -5 share the NG background, each with its own text
                        ' colour. Any other value is drawn as normal.
                        Select Case Loc_DataFileFlg(i)
                            Case -2
                                Loc_btnONOFF(i).BackColor = Loc_BUTTON_BACKCOLOR_DATNG
                                Loc_btnONOFF(i).ForeColor = Loc_BUTTON_FORECOLOR_DATNG2
                            Case -3
                                Loc_btnONOFF(i).BackColor = Loc_BUTTON_BACKCOLOR_DATNG
                                Loc_btnONOFF(i).ForeColor = Loc_BUTTON_FORECOLOR_DATNG3
                            Case -4
                                Loc_btnONOFF(i).BackColor = Loc_BUTTON_BACKCOLOR_DATNG
                                Loc_btnONOFF(i).ForeColor = Loc_BUTTON_FORECOLOR_DATNG4
                            Case -5
                                Loc_btnONOFF(i).BackColor = Loc_BUTTON_BACKCOLOR_DATNG
                                Loc_btnONOFF(i).ForeColor = Loc_BUTTON_FORECOLOR_DATNG5
                            Case Else
                                Loc_btnONOFF(i).BackColor = Loc_BUTTON_BACKCOLOR_NORMAL
                                Loc_btnONOFF(i).ForeColor = Loc_BUTTON_FORECOLOR_NORMAL
                        End Select
                    End If

            End Select
        Next


        Return

    End Sub


    ''' <summary>
    ''' Locks or unlocks the run inputs. Cancel is left alone, so the form can still be closed
    ''' during a run.
    ''' </summary>
    Private Sub DoEnableDisable(ByVal bOnOff As Boolean)

        btnCHSet.Enabled = bOnOff
        btnOK.Enabled = bOnOff
        cmbFRCHNO.Enabled = bOnOff
        cmbTOCHNO.Enabled = bOnOff
        DateTimePicker1.Enabled = bOnOff
        DateTimePicker2.Enabled = bOnOff
    End Sub

    ''' <summary>
    ''' Returns -1 once the current time reaches the set end hour and minute, otherwise C_NIL. For
    ''' example, with an end time of 06:30, 06:29 continues while 06:30 and 07:15 stop. With no time
    ''' set, it always returns C_NIL.
    ''' </summary>
    Private Function DoCheckIfTimeToQuitReadProc() As Integer
        '++No Time specified then return immediately.
        If G_IF_TIMESPECIFIED = C_FALSE Then
            Return C_NIL 	'No Time specified all data read
        End If

        '-1=TIME OVER
        '0-TIME STILL OK FOR CONTINUING PROCESS
        Dim intHour As Integer = TimeOfDay.Hour()
        Dim intMinute As Integer = TimeOfDay.Minute()

        '++1)Hour is over.
        If intHour > G_TIMESPECIFIED_HOURTO Then
            ' Any later hour stops the run.
            Return -1
        End If

        '++2)If same hour then check minute.
        If intHour = G_TIMESPECIFIED_HOURTO And intMinute >= G_TIMESPECIFIED_MINUTO Then
            Return -1
        End If

        Return C_NIL

    End Function
    ''' <summary>
    ''' Sets the height, the calendar panel and the button positions for the screen type, and picks
    ''' the caption suffix. Load calls it before DoInitScreen, and Resize calls it again.
    ''' </summary>
    Private Sub DoSetSizeByMode()
        If G_IF_ECOREAD_SCREENTYPE = 0 Then
            Loc_AddTitleMsg = Loc_MyTitle1
            Me.Height = C_FORMSIZE_HEIGHT_1
            pnlMainCalendar.Visible = False
        Else
            Loc_AddTitleMsg = Loc_MyTitle2
            Me.Height = C_FORMSIZE_HEIGHT_2
            ' The calendar panel goes 5 pixels below the main panel. OK and Cancel go 42 pixels
            ' below the calendar.
            pnlMainCalendar.Top = pnlMain.Top + pnlMain.Height + 5
            btnOK.Top = pnlMainCalendar.Top + pnlCalendar.Height + 42
            btnCancel.Top = btnOK.Top
            pnlMainCalendar.Visible = True
        End If
        ' A direct connection overrides the suffix whatever the screen type.
        If G_IF_ECOREAD_CONNECTTYPE <> 0 Then
            Loc_AddTitleMsg = Loc_MyTitle1 + Loc_MyTitle3
        End If

    End Sub

    ''' <summary>
    ''' With G_Language at 0 the Japanese strings stay. Otherwise English strings and labels replace
    ''' them. This must run before DoSetSizeByMode and DoInitScreen, which read these strings.
    ''' </summary>
    Private Sub DoSwitchingLanguage()

        If G_Language = 0 Then
            Return
        End If

        '0-言語切り替え処理
        lblTtl01.Font = pf16
        lblTtl02.Font = pf16
        lblTtl03.Font = pf16
        lblTtl04.Font = pf16
        lblTtl05.Font = pf16
        lblTtl06.Font = pf16
        lblTtl07.Font = pf16

        Loc_MyTitle = "Eco Data Acquisition"
        Loc_MyTitle1 = "Normal/Always acquire data"
        Loc_MyTitle2 = "(skip on exist)"

        Loc_MSG01 = "Please specify the range(CH#, year, month, day)."
        Loc_READINGMSG = "Acquiring..CH:"

        Loc_MSG_01 = "Failed to acquire data."
        Loc_MSG_02 = "Acquisition of data was completed."
        Loc_MSG_03 = "Numb acquired="
        Loc_MSG_04 = "Numb of Rn-Err="
        Loc_MSG_05 = "Numb of Err="

        lblTtl01.Text = "Sun"
        lblTtl02.Text = "Mon"
        lblTtl03.Text = "Tue"
        lblTtl04.Text = "Wed"
        lblTtl05.Text = "Thu"
        lblTtl06.Text = "Fri"
        lblTtl07.Text = "Sat"
        lblTitle.Text = "AcquisitionStatus"

        btnCancel.Text = "Exit"
        btnOK.Text = "Start"


    End Sub
End Class
