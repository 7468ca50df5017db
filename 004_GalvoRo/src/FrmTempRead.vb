''' <summary>
''' Downloads temperature records for a range of channels and dates, one request per channel-day,
''' and writes each reply to its own file. DoGetScreen checks the From/To dates and the channel
''' range and loads them into the LocFR_/LocTO_ fields. DoRequestTEMPData_Start then queues the
''' first command and starts the 100 ms tmrWaitTimeOut. On each tick,
''' DoRequestTEMPData_Next_FirstSub evaluates the reply, and DoRequestTEMPData_Next moves to the
''' next day or channel and queues its command. Rn replies hand control to tmrRnRetryTimer, which
''' restarts the current request, and every run ends in DoEndProc, which logs the counts and
''' re-enables the controls. When G_IF_ECOREAD_SCREENTYPE is nonzero, a 37-slot calendar of buttons
''' shows the file state of each day and the day being read; an automatic flag at open presets the
''' range, starts the run after one second and closes the form at the end.
''' </summary>
Public Class FrmTempRead
    ''' <summary>
    ''' Highest calendar slot: a month whose first day falls in the seventh weekday column (offset
    ''' 6) and has 31 days ends in slot 6 + 31 = 37, so every button loop runs 1 to 37 and index 0
    ''' of the arrays is not used.
    ''' </summary>
    Private Const C_BUTTON_ONOFF_CNT As Integer = 37                               '非表示との比較用に37に変更
    ''' <summary>
    ''' Calendar buttons by slot, filled by DoControlWARIATE in the order btn01 to btn37; slots 1,
    ''' 8, 15, 22, 29 and 36 form the first weekday column.
    ''' </summary>
    Private Loc_btnONOFF() As Button
    ''' <summary>
    ''' Day of month shown in each slot, or -1 for an empty slot; DoDispSelectedMMCH rebuilds it for
    ''' each month shown, and the file checks and colouring use it to map slots back to days.
    ''' </summary>
    Private Loc_Calendar(37) As Integer                                             '1～36
    ''' <summary>
    ''' Result of DoTempCheckDataFile per slot: 0 means the file was found, -1 means none, -2 to -5
    ''' are drawn with the pale yellow colours, and -99 means not yet checked.
    ''' </summary>
    Private Loc_DataFileFlg(37) As Integer                                          '1～36
    ''' <summary>
    ''' Passed unchanged to every DoTempCheckDataFile call; the Load handler sets it to 2 before any
    ''' check runs.
    ''' </summary>
    Private Loc_DataCheckFlag As Integer = 0

    Private Loc_BUTTON_BACKCOLOR_NORMAL As Color = Color.Black                      'ノーマル
    Private Loc_BUTTON_FORECOLOR_NORMAL As Color = Color.FromArgb(0, 200, 0)
    Private Loc_BUTTON_FORECOLOR_NORMAL_W As Color = Color.FromArgb(200, 0, 0)

    Private Loc_BUTTON_BACKCOLOR_DATEXIST As Color = Color.FromArgb(0, 220, 0)      'データ有り
    Private Loc_BUTTON_FORECOLOR_DATEXIST As Color = Color.FromArgb(0, 0, 0)
    Private Loc_BUTTON_FORECOLOR_DATEXIST_W As Color = Color.FromArgb(120, 0, 0)

    Private Loc_BUTTON_BACKCOLOR_NODAT As Color = Color.FromArgb(180, 0, 0)         'データ無し
    Private Loc_BUTTON_FORECOLOR_NODAT As Color = Color.FromArgb(0, 0, 0)
    Private Loc_BUTTON_FORECOLOR_NODAT_W As Color = Color.FromArgb(60, 0, 0)
    Private Loc_BUTTON_BACKCOLOR_PROCESSING As Color = Color.FromArgb(255, 255, 0)  '処理中
    Private Loc_BUTTON_FORECOLOR_PROCESSING As Color = Color.FromArgb(0, 0, 0)
    Private Loc_BUTTON_FORECOLOR_PROCESSING_W As Color = Color.FromArgb(120, 0, 0)
    Private Loc_BUTTON_BACKCOLOR_DATNG As Color = Color.FromArgb(255, 255, 128)     'データ有無色
    Private Loc_BUTTON_FORECOLOR_DATNG2 As Color = Color.FromArgb(0, 0, 0)
    Private Loc_BUTTON_FORECOLOR_DATNG3 As Color = Color.FromArgb(0, 0, 255)
    Private Loc_BUTTON_FORECOLOR_DATNG4 As Color = Color.FromArgb(255, 0, 0)
    Private Loc_BUTTON_FORECOLOR_DATNG5 As Color = Color.FromArgb(255, 0, 255)

    Private LocCurrent_Y As Integer
    Private LocCurrent_M As Integer
    Private LocCurrent_D As Integer
    Private LocCurrent_CHNo As Integer
    '
    Private Loc_FRYYYYMMDD As String = ""
    Private Loc_TOYYYYMMDD As String = ""
    ''' <summary>
    ''' Start date kept apart from LocFR_Y/M/D, which move as days are read; each new channel
    ''' restarts its days from this saved date.
    ''' </summary>
    Private LocFR_Y_SAVE As Integer
    Private LocFR_M_SAVE As Integer
    Private LocFR_D_SAVE As Integer
    ''' <summary>
    ''' Current read position. DoGetScreen loads the From date and the first channel that exists,
    ''' and DoRequestTEMPData_Next advances it one day at a time.
    ''' </summary>
    Private LocFR_Y As Integer
    Private LocFR_M As Integer
    Private LocFR_D As Integer
    Private LocFR_CHNO As Integer
    '
    Private LocTO_Y As Integer
    Private LocTO_M As Integer
    Private LocTO_D As Integer
    Private LocTO_CHNO As Integer
    'CH数及び日数算出用
    Private LocCHCount As Integer
    Private LocDayCount As Integer
    ''' <summary>
    ''' Countdown set to 80 with each request and lowered on every wait tick that finds the command
    ''' queue empty; the protocol's receive timeout is only consulted after it reaches 0.
    ''' </summary>
    Private Loc_WaitRcvorTimeoutCNT As Integer
    ''' <summary>
    ''' Timeouts in a row on the current day; going past G_RecvData_RetryCntToSkip clears it and
    ''' counts one error.
    ''' </summary>
    Private LocERRetryCount As Integer
    ''' <summary>
    ''' Days given up after too many timeouts; more than G_RecvData_RetrySkipMaxCnt of them ends the
    ''' run.
    ''' </summary>
    Private LocERSkipCount As Integer
    ''' <summary>
    ''' Totals shown and logged at the end: LocERCount counts days whose retries ran out plus Rn
    ''' retry overruns, and LocRNCount counts Rn replies, capped at 99999.
    ''' </summary>
    Private LocERCount As Integer
    Private LocRNCount As Integer
    ''' <summary>
    ''' Passed to the result log. It is set to 1 when a run starts and when the time limit stops it,
    ''' and to 0 when DoEndProc is reached from an error, a timeout or normal completion.
    ''' </summary>
    Private LocInComplete As Integer = 0
    '
    Private LocFormerMDCount As Integer
    Private LocFormerOKCount As Integer
    '
    Private C_SELECT_FR As Integer = 1                                      'BarSelect
    Private C_SELECT_TO As Integer = 2
    Private C_SELECT_BAR1 As Integer = 1
    Private C_SELECT_BAR2 As Integer = 2
    '
    Private Loc_ProgressBar1_MaxCount As Integer
    Private Loc_ProgressBar2_MaxCount As Integer

    ''' <summary>
    ''' Replaced by English texts in DoSwitchingLanguage when G_Language is nonzero, which is why
    ''' that method runs before any of these are copied into controls.
    ''' </summary>
    Private Loc_MyTitle As String = "温度データ取得"                      'for multi Language
    Private Loc_MyTitle1 As String = "(通常/常に温度データを取得)"
    Private Loc_MyTitle2 As String = "(既存はスキップ)"
    Private Loc_AddTitleMsg As String = ""
    '
    Private Const C_FORMSIZE_HEIGHT_1 As Integer = 390
    Private Const C_FORMSIZE_HEIGHT_2 As Integer = 730
    '
    Private Loc_bBackColor As Color = Color.FromArgb(100, 100, 120)
    ''' <summary>
    ''' Set to 1 when the first day's file already existed at start in skip mode. In that case no
    ''' command was sent, so the first wait tick skips reply evaluation and moves straight to the
    ''' next day.
    ''' </summary>
    Private Loc_FirstTimeSkip As Integer = 0
    ''' <summary>
    ''' Days saved to file during the run, shown as the acquired count.
    ''' </summary>
    Private Loc_GetTotalCount As Integer = 0
    Private Loc_RnRetryCount As Integer = 0
    Private Const C_RnRETRYMAX As Integer = 3
    '
    Private Loc_LastDayorMonthAutoRecv As Integer = 0
    Private Const C_LASTDAY_AUTOREAD_TITLE As String = "(前日データ自動取得)"
    Private Const C_LASTMON_AUTOREAD_TITLE As String = "(前月データ自動取得)"
    Private Const C_LASTMONUNTILLASTDAY_AUTOREAD_TITLE As String = "(前月から前日自動取得)"
    '
    Private Loc_MSG01 As String = "取得する温度データの範囲(CH#,年月日を指定してください。"  'for multi Language
    Private Loc_READINGMSG As String = "取得中..CH:"
    Private Loc_MSG_01 As String = "温度データ取得に失敗しました。"
    Private Loc_MSG_02 As String = "温度データ取得が完了しました。"
    Private Loc_MSG_03 As String = "取得数="
    Private Loc_MSG_04 As String = "Rnエラー数="
    Private Loc_MSG_05 As String = "エラー数="
    Private pf16 As Font = New Font("MS GOTHIC", 16)

    ''' <summary>
    ''' Fills Loc_DataFileFlg from the files on disk for the month and channel in the calendar. A
    ''' day below 1 clears all flags and checks every slot holding a day. A positive day rechecks
    ''' only the slot showing that day and leaves the others as they were. Cancel and the calendar
    ''' buttons are disabled while the checks run, and nothing happens when the calendar screen is
    ''' off.
    ''' </summary>
    Private Sub DoCheckDataFile(ByVal intYYYY As Integer, ByVal intMM As Integer, _
                                ByVal intSelectedDay As Integer, ByVal intCHNo As Integer)                                             '指定したCHNoのYYYYMMを処理する()
        If G_IF_ECOREAD_SCREENTYPE = 0 Then Exit Sub
        DoControlEnableDisable(False)                                           'コントロールをDisable設定
        Dim Loc_DD As Integer
        If intSelectedDay < 1 Then
            DoClearFileCheckFlg()                                               'フラグをすべてクリア
            For Loc_PX As Integer = 1 To C_BUTTON_ONOFF_CNT
                If Loc_Calendar(Loc_PX) > 0 Then
                    Loc_DD = Loc_Calendar(Loc_PX)
                    Dim strVelmeLinFile As String
                    strVelmeLinFile = DoMakeVelmeLinFileFullPathTEMP(intYYYY, intMM, Loc_DD, intCHNo)
                    Loc_DataFileFlg(Loc_PX) = DoTempCheckDataFile(Loc_DataCheckFlag, strVelmeLinFile)
                End If
            Next
        Else
            For Loc_PX As Integer = 1 To C_BUTTON_ONOFF_CNT
                If Loc_Calendar(Loc_PX) = intSelectedDay Then
                    Loc_DD = Loc_Calendar(Loc_PX)
                    Dim strVelmeLinFile As String
                    strVelmeLinFile = DoMakeVelmeLinFileFullPathTEMP(intYYYY, intMM, Loc_DD, intCHNo)
                    Loc_DataFileFlg(Loc_PX) = DoTempCheckDataFile(Loc_DataCheckFlag, strVelmeLinFile)
                End If
            Next
        End If
        DoControlEnableDisable(True)
    End Sub
    '
    Private Sub DoClearFileCheckFlg()
        ' -99 makes DoDispSetButtonColor_byCheckDataFileFlag draw the slot in the normal black
        ' colours.
        For Loc_PX As Integer = 1 To C_BUTTON_ONOFF_CNT
            Loc_DataFileFlg(Loc_PX) = -99                               '-99:クリア状態
        Next
    End Sub
    '
    Private Sub DoControlEnableDisable(ByVal bONOF As Boolean)
        ' Relies on Loc_btnONOFF having been filled by DoControlWARIATE, which DoInitScreen does
        ' during Load.
        btnCancel.Enabled = bONOF
        For Loc_PX As Integer = 1 To C_BUTTON_ONOFF_CNT
            Loc_btnONOFF(Loc_PX).Enabled = bONOF
        Next
    End Sub
    '
    Private Sub DoInitScreen()
        Dim sDateFR As String
        Dim sDateTO As String
        Dim Loc_CH As Integer
        Dim iYYYY_FR, iMM_FR, iDD_FR As Integer
        Dim iYYYY_TO, iMM_TO, iDD_TO As Integer
        '
        DoDispTitle()                                                           'タイトル表示
        ToolStripStatusLblMsg.Text = Loc_MSG01                                  '操作説明を設定
        '
        DoControlWARIATE()                                                      '初期制御割り当て
        lblProgress1.Text = ""
        lblProgress2.Text = ""
        ProgressBar1.Visible = False
        ProgressBar2.Visible = False
        lblProgress1.Visible = False
        lblProgress2.Visible = False
        cmbFRCHNO.Items.Clear()                                             'Combo Clear
        cmbTOCHNO.Items.Clear()
        ' Item index + 1 is the channel number, which DoGetScreen relies on when it reads
        ' SelectedIndex; the default selection covers every channel from the first to the last.
        For LocCH As Integer = 1 To G_NumKOKI                               'Combo Set ()
            cmbFRCHNO.Items.Add(LocCH.ToString("00") & ":" & G_ChName(LocCH))
            cmbTOCHNO.Items.Add(LocCH.ToString("00") & ":" & G_ChName(LocCH))
        Next
        cmbFRCHNO.SelectedIndex = 0                                         'From CH
        cmbTOCHNO.SelectedIndex = cmbTOCHNO.Items.Count - 1                 'To CH
        '
        iYYYY_FR = Today.Year
        iYYYY_TO = iYYYY_FR
        iMM_FR = Today.Month
        iMM_TO = iMM_FR
        iDD_FR = 1
        ' The default range is day 1 of this month to yesterday. On the first of a month To moves
        ' back into the previous month, and for a manual open From moves to day 1 of that month
        ' as well.
        iDD_TO = Today.Day
        ' For example, on the 15th of a month To becomes the 14th. On the 1st, To becomes the last
        ' day of the previous month (found by KSPRetNumberOfDate), and in January the year also
        ' drops by one.
        iDD_TO = iDD_TO - 1
        If iDD_TO < 1 Then
            iMM_TO = iMM_TO - 1
            If iMM_TO < 1 Then
                iMM_TO = 12
                iYYYY_TO = iYYYY_TO - 1
            End If
            iDD_TO = KSPRetNumberOfDate(iYYYY_TO, iMM_TO)
            If Loc_LastDayorMonthAutoRecv = 0 Then
                iYYYY_FR = iYYYY_TO
                iMM_FR = iMM_TO
            End If
        End If
        ' Automatic modes override the manual default. Case 1 makes From equal To (yesterday),
        ' case 2 covers the whole calendar month before the current one, and case 3 runs from day
        ' 1 of that month to yesterday. On the 1st of a month To already points at the previous
        ' month's last day, so case 3 then covers the same days as case 2.
        Select Case Loc_LastDayorMonthAutoRecv                                  '前日分の自動処理の場合の
            Case 1                                                              'Case REad Yesterday:翌日の指定は日付は設定
                Me.Text = Me.Text & C_LASTDAY_AUTOREAD_TITLE
                iYYYY_FR = iYYYY_TO
                iMM_FR = iMM_TO
                iDD_FR = iDD_TO
            Case 2                                                              'Case REad LastMonth:翌月の指定は月は設定
                Me.Text = Me.Text & C_LASTMON_AUTOREAD_TITLE
                ' In automatic mode the first-of-month step above leaves iMM_FR on the current
                ' month, so this always steps back exactly one month.
                iMM_FR = iMM_FR - 1
                If iMM_FR < 1 Then
                    iMM_FR = 12
                    iYYYY_FR = iYYYY_FR - 1
                End If
                iDD_FR = 1
                iYYYY_TO = iYYYY_FR
                iMM_TO = iMM_FR
                iDD_TO = KSPRetNumberOfDate(iYYYY_TO, iMM_TO)
            Case 3
                Me.Text = Me.Text & C_LASTMONUNTILLASTDAY_AUTOREAD_TITLE
                iMM_FR = iMM_FR - 1
                If iMM_FR < 1 Then
                    iMM_FR = 12
                    iYYYY_FR = iYYYY_FR - 1
                End If
                iDD_FR = 1
        End Select
        '
        sDateFR = iYYYY_FR.ToString("0000") & "/" & iMM_FR.ToString("00") & "/" & iDD_FR.ToString("00")
        sDateTO = iYYYY_TO.ToString("0000") & "/" & iMM_TO.ToString("00") & "/" & iDD_TO.ToString("00")

        DateTimePicker1.Value = Convert.ToDateTime(sDateFR)                 'From Date
        DateTimePicker2.Value = Convert.ToDateTime(sDateTO)                 'To Date
        '
        Loc_CH = 1
        ' A start day of -1 marks no slot as being read.
        DoDispSelectedMMCH(iYYYY_FR, iMM_FR, -1, Loc_CH)
    End Sub
    '
    Private Function DoGetScreen() As Integer
        ' Checks the pickers and combos and, on success, loads the LocFR_/LocTO_ fields,
        ' LocCHCount and the saved From date that the read loop works from. Each failure shows its
        ' message (when message boxes are enabled), focuses the control at fault and returns its
        ' own code from -1 to -9; 0 lets the run start. In a .NET custom format '/' stands for the
        ' culture's date separator, so the Substring(4, 1) checks reject any other separator.
        Loc_FRYYYYMMDD = DateTimePicker1.Value.ToString("yyyy/MM/dd")               'From
        Loc_TOYYYYMMDD = DateTimePicker2.Value.ToString("yyyy/MM/dd")               'To
        If Loc_FRYYYYMMDD.Length <> 10 Then
            DoErrMsg1()                                                             'From Err
            DateTimePicker1.Focus()
            Return -1
        End If
        If Loc_TOYYYYMMDD.Length <> 10 Then
            DoErrMsg2()
            DateTimePicker2.Focus()
            Return -2
        End If
        If Loc_FRYYYYMMDD.Substring(4, 1) <> "/" Then
            DoErrMsg1()                                                             'From Err
            DateTimePicker1.Focus()
            Return -3
        End If
        If Loc_TOYYYYMMDD.Substring(4, 1) <> "/" Then
            DoErrMsg2()
            DateTimePicker2.Focus()
            Return -4
        End If

        'Date FROM
        LocFR_Y = Val(Loc_FRYYYYMMDD.Substring(0, 4))
        LocFR_M = Val(Loc_FRYYYYMMDD.Substring(5, 2))
        LocFR_D = Val(Loc_FRYYYYMMDD.Substring(8, 2))
        '
        LocTO_Y = Val(Loc_TOYYYYMMDD.Substring(0, 4))
        LocTO_M = Val(Loc_TOYYYYMMDD.Substring(5, 2))
        LocTO_D = Val(Loc_TOYYYYMMDD.Substring(8, 2))
        If LocFR_Y < 2000 Or LocFR_M < 1 Or LocFR_M > 12 Then              'Err
            DoErrMsg1()
            DateTimePicker1.Focus()
            Return -5
        End If
        If LocTO_Y < 2000 Or LocTO_M < 1 Or LocTO_M > 12 Then              'Err
            DoErrMsg2()
            DateTimePicker2.Focus()
            Return -6
        End If
        Dim intFROMYM As Integer
        Dim intTOYM As Integer
        ' Year and month are packed as Y * 100 + M, so one integer comparison orders them: months
        ' never exceed 12, so a later year always gives a larger value.
        intFROMYM = LocFR_Y * 100 + LocFR_M
        intTOYM = LocTO_Y * 100 + LocTO_M
        ' Within one month the days are compared as well.
        If intFROMYM > intTOYM Or (intFROMYM = intTOYM And LocFR_D > LocTO_D) Then 'Err(FROM>TO)
            DoErrMsg1()
            DateTimePicker1.Focus()
            Return -7
        End If
        'CH Check
        LocFR_CHNO = cmbFRCHNO.SelectedIndex + 1
        LocTO_CHNO = cmbTOCHNO.SelectedIndex + 1
        ' Counts every channel between the two combos, including those without the exist flag that
        ' the read loop skips; this total becomes the maximum of progress bar 1.
        LocCHCount = LocTO_CHNO - LocFR_CHNO + 1                                'Total Count
        If LocCHCount < 1 Then
            DoErrMsg3()
            cmbFRCHNO.Focus()
            Return -8
        End If
        ' Kept so that each later channel restarts at the From date after LocFR_Y/M/D have moved
        ' on.
        LocFR_Y_SAVE = LocFR_Y
        LocFR_M_SAVE = LocFR_M
        LocFR_D_SAVE = LocFR_D
        'Check CH-> Existing()
        Do While LocFR_CHNO <= G_NumKOKI And LocFR_CHNO <= LocTO_CHNO
            If G_ONDOKOKI_ExistFlag(LocFR_CHNO) = 0 Then                        'なし?
                LocFR_CHNO = LocFR_CHNO + 1
            Else                                                                'あり
                Exit Do
            End If
        Loop
        If LocFR_CHNO > G_NumKOKI Or LocFR_CHNO > LocTO_CHNO Then               '範囲にない場合
            DoErrMsg3()
            cmbFRCHNO.Focus()
            Return -9
        End If
        '
        Return 0                                                                'OK
    End Function
    '
    Private Sub DoDispTitle()
        Me.Text = Loc_MyTitle & Loc_AddTitleMsg
    End Sub
    '
    Private Sub DoErrMsg1()
        ' Message boxes appear only when G_IF_SILENTMODE is nonzero. The Load handler sets it to 0
        ' for automatic runs, so a validation failure then leaves only the return code.
        If G_IF_SILENTMODE = 0 Then Exit Sub
        MsgBox("年月日(From)の指定が間違っています。", MsgBoxStyle.Exclamation, Me.Text)
    End Sub
    '
    Private Sub DoErrMsg2()
        If G_IF_SILENTMODE = 0 Then Exit Sub
        MsgBox("年月日(To)の指定が間違っています。", MsgBoxStyle.Exclamation, Me.Text)
    End Sub
    '
    Private Sub DoErrMsg3()
        If G_IF_SILENTMODE = 0 Then Exit Sub
        MsgBox("CH(範囲)の指定が間違っています。", MsgBoxStyle.Exclamation, Me.Text)
    End Sub
    '
    Private Sub DoControlWARIATE()
        ' Maps btn01 to btn37 onto slots 1 to 37 in order and re-creates the array on each call;
        ' this must run before any code touches Loc_btnONOFF.
        ReDim Loc_btnONOFF(C_BUTTON_ONOFF_CNT)
        Dim intCount As Integer = 0
        intCount = intCount + 1
        Loc_btnONOFF(intCount) = btn01
        intCount = intCount + 1
        Loc_btnONOFF(intCount) = btn02
        intCount = intCount + 1
        Loc_btnONOFF(intCount) = btn03
        intCount = intCount + 1
        Loc_btnONOFF(intCount) = btn04
        intCount = intCount + 1
        Loc_btnONOFF(intCount) = btn05
        intCount = intCount + 1
        Loc_btnONOFF(intCount) = btn06
        intCount = intCount + 1
        Loc_btnONOFF(intCount) = btn07
        intCount = intCount + 1
        Loc_btnONOFF(intCount) = btn08
        intCount = intCount + 1
        Loc_btnONOFF(intCount) = btn09
        intCount = intCount + 1
        Loc_btnONOFF(intCount) = btn10
        intCount = intCount + 1
        Loc_btnONOFF(intCount) = btn11
        intCount = intCount + 1
        Loc_btnONOFF(intCount) = btn12
        intCount = intCount + 1
        Loc_btnONOFF(intCount) = btn13
        intCount = intCount + 1
        Loc_btnONOFF(intCount) = btn14
        intCount = intCount + 1
        Loc_btnONOFF(intCount) = btn15
        intCount = intCount + 1
        Loc_btnONOFF(intCount) = btn16
        intCount = intCount + 1
        Loc_btnONOFF(intCount) = btn17
        intCount = intCount + 1
        Loc_btnONOFF(intCount) = btn18
        intCount = intCount + 1
        Loc_btnONOFF(intCount) = btn19
        intCount = intCount + 1
        Loc_btnONOFF(intCount) = btn20
        intCount = intCount + 1
        Loc_btnONOFF(intCount) = btn21
        intCount = intCount + 1
        Loc_btnONOFF(intCount) = btn22
        intCount = intCount + 1
        Loc_btnONOFF(intCount) = btn23
        intCount = intCount + 1
        Loc_btnONOFF(intCount) = btn24
        intCount = intCount + 1
        Loc_btnONOFF(intCount) = btn25
        intCount = intCount + 1
        Loc_btnONOFF(intCount) = btn26
        intCount = intCount + 1
        Loc_btnONOFF(intCount) = btn27
        intCount = intCount + 1
        Loc_btnONOFF(intCount) = btn28
        intCount = intCount + 1
        Loc_btnONOFF(intCount) = btn29
        intCount = intCount + 1
        Loc_btnONOFF(intCount) = btn30
        intCount = intCount + 1
        Loc_btnONOFF(intCount) = btn31
        intCount = intCount + 1
        Loc_btnONOFF(intCount) = btn32
        intCount = intCount + 1
        Loc_btnONOFF(intCount) = btn33
        intCount = intCount + 1
        Loc_btnONOFF(intCount) = btn34
        intCount = intCount + 1
        Loc_btnONOFF(intCount) = btn35
        intCount = intCount + 1
        Loc_btnONOFF(intCount) = btn36
        intCount = intCount + 1
        Loc_btnONOFF(intCount) = btn37
    End Sub
    Private Sub FrmTempRead_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Stops both request timers so that no tick runs against a closed form, and sets
        ' G_SendRoutineEnableFlag back to 1 after DoRequestTEMPData_Start cleared it.
        KSPLogging("Temp Read Form End...")
        tmrRnRetryTimer.Enabled = False
        tmrWaitTimeOut.Enabled = False
        G_SendRoutineEnableFlag = 1
    End Sub
    Private Sub FrmTempRead_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = G_MyIcon
        Me.BackColor = Loc_bBackColor

        ' The three automatic flags are read in order, and each later one overrides the mode:
        ' month (2), then day (1), then month-until-day (3). Each global flag is cleared, so it
        ' triggers only one automatic run.
        Loc_LastDayorMonthAutoRecv = 0
        If G_IF_LastMonthAutoRecv <> 0 Then
            Loc_LastDayorMonthAutoRecv = 2
            G_IF_LastMonthAutoRecv = 0                                                              'Auto End
        End If
        If G_IF_LastDayAutoRecv <> 0 Then
            Loc_LastDayorMonthAutoRecv = 1
            G_IF_LastDayAutoRecv = 0                                                                'Auto End
        End If
        If G_IF_LastMonthUntilDayAutoRecv <> 0 Then
            Loc_LastDayorMonthAutoRecv = 3
            G_IF_LastMonthUntilDayAutoRecv = 0                                                                'Auto End
        End If
        ' Automatic runs turn off every message box, so no step waits for a click.
        If Loc_LastDayorMonthAutoRecv <> 0 Then
            G_IF_SILENTMODE = 0                                                                     '手動終了
        End If

        '
        Loc_DataCheckFlag = 2
        '
        DoSwitchingLanguage()
        DoSetSizeByMode()
        '
        KSPCenterForm(Me)
        DoInitScreen()                                         'スクリーン初期設定

        '
        tmrOneTime.Interval = 1000
        tmrOneTime.Enabled = True

        '
        Dim Loc_Macadr As String
        Dim strPortInf As String
        ' The selected MAC address, the network group address and port, and the serial settings
        ' are combined with the title into one text used only for the start log line.
        Loc_Macadr = KSP_MACADR.KSPDoRetSelectedMACADR(0)
        strPortInf = DoMakeLicenseInfForTitleBar(Me.Text, _
                                                "2.18.0", _
                                                 Loc_Macadr, _
                                                 DoMultiGRP_RetIP(), _
                                                 DoMultiGRP_RetPORT(), _
                                                 G_ConnectRS232C_Port, _
                                                 G_RS232CBaudRate)

        KSPLogging("Temp Read Form Start..." & strPortInf)
    End Sub
    Private Sub FrmTempRead_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Reapplies the height and layout of the current mode, so the form height returns to that
        ' value after any resize.
        DoSetSizeByMode()
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        'License Chech
        If DoLicenseDOFUNCCHECK(GC_LICENSE_BUNRUI1, G_License_UseMsgBox_FLag) = 0 Then                          'ダウンロード可能ならば
        Else
            KSPLogging(GC_NOLICENSE_MSG)
            Exit Sub
        End If

        KSPLogging("Temp Read Start...")
        'receive Data
        Dim intRet As Integer
        intRet = DoGetScreen()                                                  'スクリーンデータ取得
        If intRet <> 0 Then Exit Sub                                            'Error終了
        DoEnableDisable(False)                                                  'ボタン類のEnableFlagをオフ
        ' Every counter restarts for each run. Loc_RnRetryCount = 0 tells DoRequestTEMPData_Start
        ' that this is a fresh start and not an Rn retry.
        LocERCount = 0
        LocRNCount = 0
        Loc_GetTotalCount = 0
        LocERRetryCount = 0
        LocERSkipCount = 0
        Loc_RnRetryCount = 0
        LocInComplete = 1                                                       'キャンセルされない場合
        DoAutoTempRead_WriteStartTime()                                         'Log
        DoRequestTEMPData_Start()                                               '温度データ問い合わせスタート
    End Sub
    '
    Private Sub btnCHSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCHSet.Click
        ' Shows FrmCHSet modally, so this form waits until it closes, and disposes it afterwards.
        G_IF_ONDOKOKI_Flag = 1
        Dim frmSet As New FrmCHSet
        frmSet.ShowDialog()                                           '設定変更あればShowMainにて再度Setupが走る。
        frmSet.Dispose()
    End Sub
    '
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' DoEndProc also clicks this button to close the form after an automatic run.
        Me.Close()
    End Sub
    '
    Private Sub tmrOneTime_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrOneTime.Tick
        ' Disabled first so the tick runs only once. The btnOK.Enabled check keeps a run that is
        ' already in progress from being restarted.
        tmrOneTime.Enabled = False
        If Loc_LastDayorMonthAutoRecv <> 0 Then                                             'Last Day/month Auto Recv?
            If btnOK.Enabled = True Then
                btnOK.PerformClick()
            End If
        End If
    End Sub
    '
    Private Sub tmrRnRetryTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrRnRetryTimer.Tick
        ' Fires 1500 ms after an Rn reply. Within the limit it resends the current channel-day
        ' through DoRequestTEMPData_Start, which keeps the progress maximums because
        ' Loc_RnRetryCount is now above 0.
        tmrRnRetryTimer.Enabled = False
        ' Loc_RnRetryCount is reset at the start of a run and with each new request, so the limit
        ' of C_RnRETRYMAX (3) covers each request, not the whole form.
        Loc_RnRetryCount = Loc_RnRetryCount + 1
        If Loc_RnRetryCount <= C_RnRETRYMAX Then
            DoRequestTEMPData_Start()
            Exit Sub
        End If
        '
        Dim Loc_Ret As Integer
        ' Past the limit the run ends as failed with code 2, and one more error is counted.
        Loc_Ret = 2                                                                 'TimeOut End
        LocInComplete = 0                                                           '強制終了の場合は０
        LocERCount = LocERCount + 1
        DoEndProc(Loc_Ret)
    End Sub
    'WaitTimer
    Private Sub tmrWaitTimeOut_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrWaitTimeOut.Tick
        ' Polls every 100 ms. While commands remain in the request queue nothing else happens, so
        ' the countdown only runs after the command has left the queue.
        If DoRetQueueCntVelmeLinCMDREQ() > 0 Then Exit Sub
        ' The timer is stopped while the reply is evaluated and restarted only for results that
        ' mean keep waiting, so ticks cannot pile up behind DoEndProc or a message box.
        tmrWaitTimeOut.Enabled = False
        Loc_WaitRcvorTimeoutCNT = Loc_WaitRcvorTimeoutCNT - 1
        Dim intCAN As Integer
        ' The time-of-day limit is checked before every evaluation. Reaching it ends the run as
        ' failed (code 1) and leaves LocInComplete at 1 for the log.
        intCAN = DoCheckIfTimeToQuitReadProc()
        If intCAN <> 0 Then
            LocInComplete = 1
            Dim intEndRet As Integer
            intEndRet = 1
            DoEndProc(intEndRet)
            Exit Sub
        End If
        Dim Loc_Ret As Integer
        Loc_Ret = DoRequestTEMPData_Next()
        '
        If Loc_Ret > 90 Then
            If Loc_Ret <> 91 Then                                                           '継続中(91:Rn Errorはリトライタイマーで継続)
                tmrWaitTimeOut.Enabled = True
                Exit Sub
            End If
        Else
            LocInComplete = 0                                                           '強制終了の場合は０
            DoEndProc(Loc_Ret)
        End If
    End Sub
    Private Sub DoSetNewCount(ByVal intSelectBar As Integer, ByVal intNewCnt As Integer)
        ' Shows count/max on the label and the percentage on the bar, using integer division
        ' capped at 100. For example, 5 of 16 gives 500 \ 16 = 31, and a maximum of 0 shows 100.
        Dim Loc_RATE As Integer
        If intSelectBar = C_SELECT_BAR1 Then
            lblProgress1.Text = "(" & intNewCnt.ToString & "/" & Loc_ProgressBar1_MaxCount.ToString() & ")"
            If Loc_ProgressBar1_MaxCount > 0 Then
                Loc_RATE = intNewCnt * 100 \ Loc_ProgressBar1_MaxCount
            Else
                Loc_RATE = 100
            End If
            If Loc_RATE > 100 Then Loc_RATE = 100
            KSPSetProgressBarValue(ProgressBar1, Loc_RATE)
        Else
            lblProgress2.Text = "(" & intNewCnt.ToString & "/" & Loc_ProgressBar2_MaxCount.ToString() & ")"
            If Loc_ProgressBar2_MaxCount > 0 Then
                Loc_RATE = intNewCnt * 100 \ Loc_ProgressBar2_MaxCount
            Else
                Loc_RATE = 100
            End If
            If Loc_RATE > 100 Then Loc_RATE = 100
            KSPSetProgressBarValue(ProgressBar2, Loc_RATE)
        End If
    End Sub
    '
    '
    'データリクエスト(START)
    Private Sub DoRequestTEMPData_Start()
        ' Counts the days per channel in the From..To range, then sets up the progress bars and
        ' sends the first request. In skip mode the request is held back when the first day's file
        ' already exists. tmrRnRetryTimer_Tick also calls this to resend at the current position.
        LocDayCount = 0
        If LocFR_Y = LocTO_Y And LocFR_M = LocTO_M Then                 'Same Year&MM
            LocDayCount = KSPDaysInMonth(LocFR_Y, LocFR_M)
            ' Within one month the two subtractions leave To day minus From day plus one, so 5 to
            ' 20 gives 16.
            LocDayCount = LocDayCount - (LocFR_D - 1)
            LocDayCount = LocDayCount - (KSPDaysInMonth(LocFR_Y, LocFR_M) - LocTO_D)
        Else                                                            'If Different YYYYMM
            ' Adds the partial first and last months to the whole months in between. For example,
            ' from day 30 of a 31-day month to day 2 two months later, with a 28-day month
            ' between, the total is 2 + 28 + 2 = 32.
            Dim intAnalyzeY As Integer = LocFR_Y
            Dim intAnalyzeM As Integer = LocFR_M
            Dim intNumMonth As Integer
            Dim intMonthDayCount As Integer
            ' Number of calendar months touched, counting both ends, so months two apart give 3.
            intNumMonth = (LocTO_Y - LocFR_Y) * 12 + (LocTO_M - LocFR_M) + 1
            For px As Integer = intNumMonth To 1 Step -1
                intMonthDayCount = KSPDaysInMonth(intAnalyzeY, intAnalyzeM)
                If intAnalyzeM = LocFR_M And intAnalyzeY = LocFR_Y Then                                 '最初のYYYY/MMが一致の場合
                    intMonthDayCount = intMonthDayCount - (LocFR_D - 1)
                End If
                If intAnalyzeM = LocTO_M And intAnalyzeY = LocTO_Y Then                                 '最終のYYYY/MMが一致の場合

                    intMonthDayCount = intMonthDayCount - (KSPDaysInMonth(intAnalyzeY, intAnalyzeM) - LocTO_D)
                End If
                If intMonthDayCount < 0 Then
                    intMonthDayCount = 0
                End If
                LocDayCount = LocDayCount + intMonthDayCount
                '
                intAnalyzeM = intAnalyzeM + 1                                                   '次の月へ
                If intAnalyzeM > 12 Then
                    intAnalyzeM = 1
                    intAnalyzeY = intAnalyzeY + 1
                End If
            Next
        End If
        LocFormerMDCount = 0
        LocFormerOKCount = 0
        ' Clears received lines left by any earlier request, so they are not mixed into this
        ' reply.
        DoClearQueueVelmeLinMDD()
        G_SendRoutineEnableFlag = 0                                                     '送受信ルーチンへ一旦コントロールを返すように、先頭への戻り先を０に設定
        '
        Dim Loc_CMD As String
        ' The command is built even when skip mode holds it back, because the debug status text
        ' shows it.
        Loc_CMD = DoMakeTLCommand(LocFR_CHNO, LocFR_Y, LocFR_M, LocFR_D)                '一度だけ出すコマンド
        DoDispToolStripStatus_ReadingData(LocFR_Y, LocFR_M, LocFR_D, LocFR_CHNO)
        If G_Debug1 <> 0 Then
            ToolStripStatusLblMsg.Text = Loc_CMD & "(Rn=" & LocRNCount.ToString          'データCH位置を表示
        End If
        '
        lblProgress1.Text = ""
        lblProgress2.Text = ""
        ProgressBar1.Minimum = 0                                                        '0 ProgressBar(Minまで
        ProgressBar1.Maximum = 100                                                      '0 ProgressBar(Minまで
        ProgressBar2.Minimum = 0                                                        '0 ProgressBar(Minまで
        ProgressBar2.Maximum = 100                                                      '0 ProgressBar(Minまで
        ProgressBar1.Visible = True
        ProgressBar2.Visible = True
        lblProgress1.Visible = True
        lblProgress2.Visible = True

        DoDispSelectedMMCH(LocFR_Y, LocFR_M, LocFR_D, LocFR_CHNO)                       'Selection Change

        ' On the first start of a run the totals move into the maximums before LocCHCount and
        ' LocDayCount are reset. From here on both fields are reused as the running position
        ' within the range. An Rn retry keeps the maximums and the channel position, and takes
        ' the day position from the days still left.
        If Loc_RnRetryCount = 0 Then
            Loc_ProgressBar1_MaxCount = LocCHCount
            Loc_ProgressBar2_MaxCount = LocDayCount
            LocCHCount = 0
            LocDayCount = 0                                                             '9:準備完了
        Else
            LocDayCount = Loc_ProgressBar2_MaxCount - LocDayCount
        End If
        DoSetNewCount(C_SELECT_BAR1, LocCHCount)
        DoSetNewCount(C_SELECT_BAR2, LocDayCount)

        ' 80 countdown steps at a 100 ms interval: at least about 8 seconds of empty-queue polling
        ' before the protocol's own receive timeout is asked.
        Loc_WaitRcvorTimeoutCNT = 80
        tmrWaitTimeOut.Interval = 100
        tmrWaitTimeOut.Enabled = True                                       'タイマースタートさせる(繰り返し)
        '
        If G_IF_ECOREAD_TYPE = 0 Then                                       'Force Read
            DoSetQueueVelmeLinCMDREQ_CheckMax(Loc_CMD)                       '一度だけ出すコマンド
            Loc_FirstTimeSkip = 0                                           '第一回目Skip不要セット
        Else                                                                'Not Exist Skip Read : ダウンロードするDATA
            Dim strVelmeLinFile As String
            strVelmeLinFile = DoMakeVelmeLinFileFullPathTEMP(LocFR_Y, LocFR_M, LocFR_D, LocFR_CHNO)
            Dim intRet As Integer
            intRet = DoTempCheckDataFile(Loc_DataCheckFlag, strVelmeLinFile)
            If intRet = 0 Then                                                      '存在する場合は、最初のデータは不要
                Loc_FirstTimeSkip = 1                                               '第一回目Skipするようにセット
            Else
                DoSetQueueVelmeLinCMDREQ_CheckMax(Loc_CMD)                           '一度だけ出すコマンド
                Loc_FirstTimeSkip = 0                                               '第一回目Skip不要セット
            End If
        End If
    End Sub

    '
    '
    '次のHourDataをRequest
    Private Function DoRequestTEMPData_Next() As Integer
        ' Called on each wait tick once the command has left the queue. It first evaluates the
        ' reply for the current channel-day, unless that day was skipped, and applies the timeout
        ' retry rules. It then advances to the next day to read, queues its command and returns
        ' 99. It returns 0 when the last channel is done, or passes on any nonzero FirstSub result
        ' other than a retried timeout.
        Dim Loc_DecFlag As Boolean = True
        Dim Loc_Ret As Integer
        If Loc_FirstTimeSkip = 0 Then
            Loc_Ret = DoRequestTEMPData_Next_FirstSub()             'FirstTimeReadFuncSub()
            If Loc_Ret <> 0 Then
                ' A timeout (1) retries the same day: Loc_DecFlag becomes False, so the loop below
                ' is skipped and the same command is queued again. After more than
                ' G_RecvData_RetryCntToSkip tries in a row the day counts as an error and is
                ' skipped, unless that setting is 9999. With the setting at 2, the third timeout
                ' skips the day.
                If Loc_Ret = 1 Then                                 'タイムアウトの場合の
                    LocERRetryCount = LocERRetryCount + 1
                    If LocERRetryCount > G_RecvData_RetryCntToSkip Then
                        LocERRetryCount = 0
                        LocERCount = LocERCount + 1
                        If G_RecvData_RetryCntToSkip = 9999 Then
                            Loc_DecFlag = False
                        Else
                            Loc_DecFlag = True
                            LocERSkipCount = LocERSkipCount + 1
                        End If
                    Else
                        Loc_DecFlag = False
                    End If
                    ' Checked on every timeout, so the run ends with 1 once more than
                    ' G_RecvData_RetrySkipMaxCnt days have been skipped.
                    If LocERSkipCount > G_RecvData_RetrySkipMaxCnt Then
                        Return Loc_Ret                          'エラー終了
                    End If
                    Loc_Ret = 0
                Else
                    Return Loc_Ret                              'エラー終了
                End If
            End If
        End If
        ' Cleared on every call, so only the first tick after a start can skip evaluation.
        Loc_FirstTimeSkip = 0                                       'Skip設定ある場合に対応
        '
        Dim Loc_FR_CHNO As Integer
        Dim Loc_FR_YYYY As Integer
        Dim Loc_FR_MM As Integer
        Dim Loc_FR_DD As Integer
        ' Position before advancing; it is used to refresh that day's file flag and, below, to
        ' decide whether the calendar must be redrawn.
        Loc_FR_YYYY = LocFR_Y                                       '戻すためのSAVE
        Loc_FR_MM = LocFR_M
        Loc_FR_DD = LocFR_D
        Loc_FR_CHNO = LocFR_CHNO
        '
        DoCheckDataFile(Loc_FR_YYYY, Loc_FR_MM, Loc_FR_DD, Loc_FR_CHNO)         'FileDateCheck
        DoDispSetButtonColor_byCheckDataFileFlag(-1)                            'FileCheckNO
        '
        Do While Loc_DecFlag
            LocDayCount = LocDayCount + 1
            If LocDayCount >= Loc_ProgressBar2_MaxCount Then
                Do
                    If LocFR_CHNO >= LocTO_CHNO Then                                    '    Find Next CH
                        DoSetNewCount(C_SELECT_BAR1, Loc_ProgressBar1_MaxCount)
                        DoSetNewCount(C_SELECT_BAR2, Loc_ProgressBar2_MaxCount)
                        Return 0                                                        '終了
                    Else
                        LocFR_CHNO = LocFR_CHNO + 1
                    End If
                Loop While G_ONDOKOKI_ExistFlag(LocFR_CHNO) = 0
                LocCHCount = LocCHCount + 1
                LocDayCount = 0
                DoSetNewCount(C_SELECT_BAR1, LocCHCount)
                DoSetNewCount(C_SELECT_BAR2, LocDayCount)
                LocFR_Y = LocFR_Y_SAVE
                LocFR_M = LocFR_M_SAVE
                LocFR_D = LocFR_D_SAVE
            Else
                Dim Loc_DD As Integer
                Loc_DD = KSPDaysInMonth(LocFR_Y, LocFR_M)
                LocFR_D = LocFR_D + 1
                If LocFR_D > Loc_DD Then
                    LocFR_D = 1
                    LocFR_M = LocFR_M + 1
                    If LocFR_M > 12 Then
                        LocFR_M = 1
                        LocFR_Y = LocFR_Y + 1
                    End If
                End If
                DoSetNewCount(C_SELECT_BAR2, LocDayCount)
            End If
            If G_IF_ECOREAD_TYPE = 0 Then                                       'Force Read
                Exit Do
            Else                                                                'Not Exist Skip Read : ダウンロードするDATA
                Dim strVelmeLinFile As String
                strVelmeLinFile = DoMakeVelmeLinFileFullPathTEMP(LocFR_Y, LocFR_M, LocFR_D, LocFR_CHNO)
                Dim intRet As Integer
                intRet = DoTempCheckDataFile(Loc_DataCheckFlag, strVelmeLinFile)
                If intRet = 0 Then                                              '存在する場合は、スキップ
                ElseIf intRet = -1 Then                                         'ファイル無し。
                    Exit Do
                Else
                    Exit Do
                End If
            End If
        Loop
        ' The calendar is redrawn only when the month or channel changed; otherwise only the
        ' marked day changes.
        If LocFR_M <> Loc_FR_MM Or LocFR_CHNO <> Loc_FR_CHNO Then
            DoDispSelectedMMCH(LocFR_Y, LocFR_M, LocFR_D, LocFR_CHNO)           'Selection Change
        Else
            DoDispSetButtonColor_byCheckDataFileFlag(LocFR_D)                   'FileCheckNO
        End If
        LocFormerMDCount = 0
        LocFormerOKCount = 0
        ' Drops lines from the previous reply, so DoSaveTempData for the new day writes only its
        ' own data.
        DoClearQueueVelmeLinMDD()                                                    'DDのクリア
        Dim Loc_CMD As String
        Loc_CMD = DoMakeTLCommand(LocFR_CHNO, LocFR_Y, LocFR_M, LocFR_D)         '一度だけ出すコマンド
        DoDispToolStripStatus_ReadingData(LocFR_Y, LocFR_M, LocFR_D, LocFR_CHNO)
        If G_Debug1 > 0 Then
            ToolStripStatusLblMsg.Text = Loc_CMD & "(Rn=" & LocRNCount.ToString          'データCH位置を表示
        End If
        DoSetQueueVelmeLinCMDREQ_CheckMax(Loc_CMD)                                    '一度だけ出すコマンド
        ' Each new request restarts the wait countdown and the Rn retry count.
        Loc_WaitRcvorTimeoutCNT = 80
        Loc_RnRetryCount = 0
        '
        Return 99
    End Function
    '
    Private Function DoRequestTEMPData_Next_FirstSub() As Integer
        ' Evaluates the reply to the last request. Returns 0 when a day was saved, 1 for a
        ' timeout or a day that could not be saved, 2 when the reply ended without data, and 91
        ' to 94 while the caller should keep waiting.
        Dim Loc_MDCount As Integer = G_ProtocolResult.intVelmeLinMDCount                         '現在のデータの数を受け取り
        Dim Loc_OKFlag As Integer = G_ProtocolResult.intVelmeLinOKFlag                           'OKの回数（前回のチェック用）
        Dim Loc_RNFlag As Integer = G_ProtocolResult.intVelmeLinRnFlag                           'Rnの回数（前回のチェック用）
        '
        If Loc_RNFlag Then
            LocRNCount = LocRNCount + 1
            If LocRNCount > 99999 Then LocRNCount = 99999
            If Loc_RnRetryCount + 1 > C_RnRETRYMAX Then
                Return 1                                                                        'TimeOut(後処理中)
            End If
            'Delay To Start 1.5sec
            tmrRnRetryTimer.Interval = 1500
            tmrRnRetryTimer.Enabled = True
            Return 91                                                                           'Rn発生として、継続
        End If
        ' New data lines without a new OK mean the reply is still arriving, so this calls
        ' DoSetVelmeLinTimeOut and returns 92.
        If Loc_MDCount > LocFormerMDCount Then                                                  'まだ新しい認識したデータありの場合は、
            If Loc_OKFlag <= LocFormerOKCount Then                                              'OKComplete受信まちの場合
                '
                G_ProtocolResult.DoSetVelmeLinTimeOut()
                Return 92                                                                       'Rcv OK wait(後処理中)
            End If
        Else                                                                                    'まだデータがない場合は継続で戻り
            ' With no new data, this keeps waiting while the local countdown lasts (93), then
            ' until the protocol reports its receive timeout (94), at which point it returns 1.
            If Loc_WaitRcvorTimeoutCNT > 0 Then
                Return 93                                                                       'wait More(継続中)
            Else
                If G_ProtocolResult.DoIsVelmeLinRecvTimeOut() Then
                    Return 1                                                                    'TimeOut
                Else
                    Return 94                                                                   'TimeOutまではまだ(継続中)
                End If
            End If
        End If
        ' Reached only with both new data and a new OK; the snapshots are updated before saving.
        LocFormerMDCount = Loc_MDCount                                                          '今回のデータの数を退避
        LocFormerOKCount = Loc_OKFlag                                                           '今回のデータのOK
        ' An OK with an empty line queue is a reply without data and ends the run (2). A failed
        ' save returns 1, so it goes through the same retry rules as a missed reply.
        If DoRetQueueCntVelmeLinMDD() > 0 Then
            Try
                DoSaveTempData(LocFR_Y, LocFR_M, LocFR_D, LocFR_CHNO)
            Catch ex As Exception
                Return 1                                                                        'TimeOut
            End Try
            Loc_GetTotalCount = Loc_GetTotalCount + 1
        Else
            Return 2                                                                            'No Data終了
        End If
        Return 0                                                                                '継続
    End Function
    Private Sub DoEndProc(ByVal intRet As Integer)
        ' Common end of every run: 0 means success and fills both bars, and any other code reports
        ' failure. It restores G_SendRoutineEnableFlag, writes the counts to the status bar and
        ' the result log, shows a box only when message boxes are enabled, re-enables the controls
        ' and, for automatic runs, closes the form.
        G_SendRoutineEnableFlag = 1
        Dim Loc_MSG As String = ""
        Dim Loc_MSG2 As String = ""
        Dim iCNT As Integer
        If intRet = 0 Then
            iCNT = Loc_ProgressBar1_MaxCount : DoSetNewCount(C_SELECT_BAR1, iCNT)       'メーターマックス
            iCNT = Loc_ProgressBar2_MaxCount : DoSetNewCount(C_SELECT_BAR2, iCNT)       'メーターマックス
        End If
        '
        If intRet <> 0 Then
            Loc_MSG = Loc_MSG_01
        Else
            Loc_MSG = Loc_MSG_02
        End If
        Loc_MSG2 = Loc_MSG_03 & Loc_GetTotalCount.ToString
        Loc_MSG2 = Loc_MSG2 & vbCrLf & Loc_MSG_04 & LocRNCount.ToString
        Loc_MSG2 = Loc_MSG2 & vbCrLf & Loc_MSG_05 & LocERCount.ToString
        '
        ToolStripStatusLblMsg.Text = Loc_MSG & Loc_MSG2 & "(Rn=" & LocRNCount.ToString & ")"             'データCH位置を表示
        ' LocInComplete is logged with the counts: 1 after a time-limit stop, 0 after every other
        ' ending.
        DoAutoTempRead_WriteResult(Loc_GetTotalCount, _
                                    LocERCount, _
                                    LocRNCount, _
                                    LocInComplete)                                              'Log
        KSPLogging(Loc_MSG)
        KSPLogging(Loc_MSG2)

        If G_IF_SILENTMODE = 0 Then
            '(Mode WindowCLose)
        Else
            If intRet <> 0 Then
                MsgBox(Loc_MSG & vbCrLf & Loc_MSG2, MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(Loc_MSG & vbCrLf & Loc_MSG2, MsgBoxStyle.Information, Me.Text)
            End If
        End If
        ProgressBar1.Visible = False
        ProgressBar2.Visible = False
        lblProgress1.Visible = False
        lblProgress2.Visible = False
        DoEnableDisable(True)                                                               'ボタン類のEnableFlagをオンにする
        KSPLogging("Temp Read End...")

        'Error, TimeOut, End, ESC
        If Loc_LastDayorMonthAutoRecv <> 0 Then
            btnCancel.PerformClick()                                                         'Auto Recv End Close(ESC)
        End If

    End Sub
    '
    '
    Private Sub DoSaveTempData(ByVal intY As Integer, ByVal intM As Integer, ByVal intD As Integer, ByVal intCHNo As Integer)
        Dim Loc_DestFileName As String
        Loc_DestFileName = DoMakeVelmeLinFileFullPathTEMP4Write(intY, intM, intD, intCHNo)
        ' Overwrites any existing file for that day, written as Shift-JIS. A failure to open or
        ' write the file is logged and passed on to the caller.
        Dim oStreamWriter As System.IO.StreamWriter = Nothing
        Try
            oStreamWriter = New System.IO.StreamWriter(Loc_DestFileName, False, System.Text.Encoding.GetEncoding("shift-jis"))
            Dim Loc_DataStr As String
            ' Drains the received-line queue into the file and skips empty lines.
            Do While DoRetQueueCntVelmeLinMDD() > 0
                Loc_DataStr = DoGetQueueVelmeLinMDD()
                If Loc_DataStr.Length > 0 Then
                    oStreamWriter.WriteLine(Loc_DataStr)
                End If
            Loop
        Catch ex As Exception
            KSPWrite_Logging(G_MyLOGLevelNow, 2, "ERR:frmTempRead.DoSaveTempData:" & ex.Message)
            Throw
        Finally
            ' Closed in Finally, so the file is released when writing fails as well.
            If oStreamWriter IsNot Nothing Then oStreamWriter.Close()
        End Try
        '
    End Sub
    '
    Private Sub DoDispToolStripStatus_ReadingData(ByVal intY As Integer, ByVal intM As Integer, ByVal intD As Integer, ByVal intCHNO As Integer)
        ' The text is built from the current LocFR_ position fields. The retry count appears while
        ' the same day is being retried, and the ER and Rn counts appear once they are nonzero.
        If LocERRetryCount > 0 Then
            ToolStripStatusLblMsg.Text = Loc_READINGMSG & LocFR_CHNO.ToString("00") & " " & LocFR_Y.ToString("0000") & "/" & LocFR_M.ToString("00") & "/" & LocFR_D.ToString("00") & "_Retry=" & LocERRetryCount.ToString     'データCH位置
        Else
            ToolStripStatusLblMsg.Text = Loc_READINGMSG & LocFR_CHNO.ToString("00") & " " & LocFR_Y.ToString("0000") & "/" & LocFR_M.ToString("00") & "/" & LocFR_D.ToString("00")     'データCH位置を表示
        End If
        If LocERCount > 0 Then
            ToolStripStatusLblMsg.Text = ToolStripStatusLblMsg.Text & " ER=" & LocERCount.ToString                                 'errorがある場合に表示
        End If
        If LocRNCount > 0 Then
            ToolStripStatusLblMsg.Text = ToolStripStatusLblMsg.Text & " Rn=" & LocRNCount.ToString                                 'errorがある場合に表示
        End If
    End Sub
    '
    Private Function DoDispSelectedMMCH(ByVal intYYYY As Integer, ByVal intMM As Integer, ByVal intStartDD As Integer, ByVal intCHNO As Integer) As Integer
        ' Lays out the calendar for one month and channel, checks every day's file and marks
        ' intStartDD as being read (-1 marks none). It returns -1 without changes when the
        ' calendar screen is off or the year is below 2000, and 0 otherwise.
        If G_IF_ECOREAD_SCREENTYPE = 0 Then Return -1
        Dim Loc_DD As Integer
        Dim intXYCnt As Integer
        If intYYYY < 2000 Then Return -1
        lblNowCHNo.Text = "CH" & intCHNO.ToString("00")
        lblNowYYYYMM.Text = intYYYY.ToString("0000") & "/" & (intMM).ToString("00")
        DoClearFileCheckFlg()
        For Loc_DD = 1 To C_BUTTON_ONOFF_CNT                                                 '最大
            Loc_Calendar(Loc_DD) = -1
        Next
        '開始年月日までのButtonを消す
        Dim Loc_Week As Integer                                                     '0:日、1:月Start
        Dim Loc_DayCount As Integer                                                 '月の日数
        '
        Loc_Week = KSPRetWeek(intYYYY, intMM, 1)
        Loc_DayCount = KSPRetNumberOfDate(intYYYY, intMM)
        For Loc_X As Integer = 1 To Loc_DayCount
            Loc_Calendar(Loc_X + Loc_Week) = Loc_X
        Next
        '
        For Loc_X As Integer = 1 To C_BUTTON_ONOFF_CNT                                              '最大
            If Loc_Calendar(Loc_X) > 0 Then                                         '日数がある場合表示
                Loc_btnONOFF(Loc_X).Text = Loc_Calendar(Loc_X).ToString("00")       '日数のSetting
                Loc_btnONOFF(Loc_X).Visible = True
            Else
                Loc_btnONOFF(Loc_X).Visible = False
            End If
        Next
        intXYCnt = -1
        ' A negative day makes DoCheckDataFile clear the flags and check every slot.
        DoCheckDataFile(intYYYY, intMM, intXYCnt, intCHNO)                          'Check Datafile For Loc_Calendarに該当する日付全てに対して。
        DoDispSetButtonColor_byCheckDataFileFlag(intStartDD)                        '現在processing中のFlag
        Return 0
    End Function
    '
    Private Sub DoDispSetButtonColor_byCheckDataFileFlag(ByVal intProcessingDay As Integer)            '処理中データの色は？
        ' Colours each day slot from its file flag; the slot holding intProcessingDay gets the
        ' yellow being-read colours whatever its flag. Slots 1, 8, 15, 22, 29 and 36 form the
        ' first weekday column and slots 7, 14, 21, 28 and 35 the last, and both columns get
        ' red-tinted foregrounds.
        If G_IF_ECOREAD_SCREENTYPE = 0 Then Exit Sub                                                    '画面なし
        For Loc_X As Integer = 1 To C_BUTTON_ONOFF_CNT                                                             '最大
            If Loc_Calendar(Loc_X) >= 1 Then                                                            '日
                Dim intDataFlg As Integer
                intDataFlg = Loc_DataFileFlg(Loc_X)
                If Loc_Calendar(Loc_X) = intProcessingDay Then                              '読込中
                    intDataFlg = 99                                                         '読込中
                End If
                Select Case intDataFlg
                    Case -99                                                                'クリアー
                        Select Case Loc_X
                            Case 7, 14, 21, 28, 35
                                Loc_btnONOFF(Loc_X).BackColor = Loc_BUTTON_BACKCOLOR_NORMAL
                                Loc_btnONOFF(Loc_X).ForeColor = Loc_BUTTON_FORECOLOR_NORMAL_W       'ForeOrange
                            Case 1, 8, 15, 22, 29, 36
                                Loc_btnONOFF(Loc_X).BackColor = Loc_BUTTON_BACKCOLOR_NORMAL
                                Loc_btnONOFF(Loc_X).ForeColor = Loc_BUTTON_FORECOLOR_NORMAL_W       'ForeOrange
                            Case Else
                                Loc_btnONOFF(Loc_X).BackColor = Loc_BUTTON_BACKCOLOR_NORMAL
                                Loc_btnONOFF(Loc_X).ForeColor = Loc_BUTTON_FORECOLOR_NORMAL         'ForeNormal
                        End Select
                    Case -1                                                                     'なし
                        Select Case Loc_X
                            Case 7, 14, 21, 28, 35
                                Loc_btnONOFF(Loc_X).BackColor = Loc_BUTTON_BACKCOLOR_NODAT
                                Loc_btnONOFF(Loc_X).ForeColor = Loc_BUTTON_FORECOLOR_NODAT_W       'ForeOrange
                            Case 1, 8, 15, 22, 29, 36
                                Loc_btnONOFF(Loc_X).BackColor = Loc_BUTTON_BACKCOLOR_NODAT
                                Loc_btnONOFF(Loc_X).ForeColor = Loc_BUTTON_FORECOLOR_NODAT_W       'ForeOrange
                            Case Else
                                Loc_btnONOFF(Loc_X).BackColor = Loc_BUTTON_BACKCOLOR_NODAT
                                Loc_btnONOFF(Loc_X).ForeColor = Loc_BUTTON_FORECOLOR_NODAT         'ForeNormal
                        End Select
                    Case 0                                                                      'ある
                        Select Case Loc_X
                            Case 7, 14, 21, 28, 35
                                Loc_btnONOFF(Loc_X).BackColor = Loc_BUTTON_BACKCOLOR_DATEXIST
                                Loc_btnONOFF(Loc_X).ForeColor = Loc_BUTTON_FORECOLOR_DATEXIST_W       'ForeOrange
                            Case 1, 8, 15, 22, 29, 36
                                Loc_btnONOFF(Loc_X).BackColor = Loc_BUTTON_BACKCOLOR_DATEXIST
                                Loc_btnONOFF(Loc_X).ForeColor = Loc_BUTTON_FORECOLOR_DATEXIST_W       'ForeOrange
                            Case Else
                                Loc_btnONOFF(Loc_X).BackColor = Loc_BUTTON_BACKCOLOR_DATEXIST
                                Loc_btnONOFF(Loc_X).ForeColor = Loc_BUTTON_FORECOLOR_DATEXIST         'ForeNormal
                        End Select
                    Case 99                                                                     '処理中
                        Select Case Loc_X
                            Case 7, 14, 21, 28, 35
                                Loc_btnONOFF(Loc_X).BackColor = Loc_BUTTON_BACKCOLOR_PROCESSING
                                Loc_btnONOFF(Loc_X).ForeColor = Loc_BUTTON_FORECOLOR_PROCESSING_W       'ForeOrange
                            Case 1, 8, 15, 22, 29, 36
                                Loc_btnONOFF(Loc_X).BackColor = Loc_BUTTON_BACKCOLOR_PROCESSING
                                Loc_btnONOFF(Loc_X).ForeColor = Loc_BUTTON_FORECOLOR_PROCESSING_W       'ForeOrange
                            Case Else
                                Loc_btnONOFF(Loc_X).BackColor = Loc_BUTTON_BACKCOLOR_PROCESSING
                                Loc_btnONOFF(Loc_X).ForeColor = Loc_BUTTON_FORECOLOR_PROCESSING         'ForeNormal
                        End Select
                    ' The flags -2 to -5 share the pale yellow back colour and differ only by
                    ' foreground; any other value falls back to the normal colours.
                    Case Else
                        Dim intXXX As Integer
                        intXXX = 0
                        Select Case Loc_X
                            Case 1, 7, 8, 14, 15, 21, 22, 28, 29, 35, 36
                                intXXX = 1
                            Case Else
                                intXXX = 1
                        End Select
                        '土日以外で、存在しない場合（異常な場合はOrange)
                        If intXXX Then
                            Select Case Loc_DataFileFlg(Loc_X)
                                Case -2
                                    Loc_btnONOFF(Loc_X).BackColor = Loc_BUTTON_BACKCOLOR_DATNG
                                    Loc_btnONOFF(Loc_X).ForeColor = Loc_BUTTON_FORECOLOR_DATNG2 'Orange
                                Case -3
                                    Loc_btnONOFF(Loc_X).BackColor = Loc_BUTTON_BACKCOLOR_DATNG
                                    Loc_btnONOFF(Loc_X).ForeColor = Loc_BUTTON_FORECOLOR_DATNG3 'Blue
                                Case -4
                                    Loc_btnONOFF(Loc_X).BackColor = Loc_BUTTON_BACKCOLOR_DATNG
                                    Loc_btnONOFF(Loc_X).ForeColor = Loc_BUTTON_FORECOLOR_DATNG4 'Pink
                                Case -5
                                    Loc_btnONOFF(Loc_X).BackColor = Loc_BUTTON_BACKCOLOR_DATNG
                                    Loc_btnONOFF(Loc_X).ForeColor = Loc_BUTTON_FORECOLOR_DATNG5 'Purple
                                Case Else
                                    Loc_btnONOFF(Loc_X).BackColor = Loc_BUTTON_BACKCOLOR_NORMAL
                                    Loc_btnONOFF(Loc_X).ForeColor = Loc_BUTTON_FORECOLOR_NORMAL 'ForeNormal
                            End Select
                        Else
                        End If
                End Select
            End If
        Next
    End Sub
    '
    Private Sub DoEnableDisable(ByVal bOnOff As Boolean)
        '
        btnCHSet.Enabled = bOnOff
        ' btnOK stays disabled for the whole run, which also keeps tmrOneTime_Tick from starting a
        ' second run.
        btnOK.Enabled = bOnOff
        cmbFRCHNO.Enabled = bOnOff
        cmbTOCHNO.Enabled = bOnOff
        DateTimePicker1.Enabled = bOnOff
        DateTimePicker2.Enabled = bOnOff
        '
        '
    End Sub
    '
    Private Function DoCheckIfTimeToQuitReadProc() As Integer
        '時間指定してない場合、 Return 0
        If G_IF_TIMESPECIFIED = 0 Then
            Return 0
        End If
        ' Compares the clock only with the end time G_TIMESPECIFIED_HOURTO:G_TIMESPECIFIED_MINUTO.
        ' With an end of 06:30, 06:29 returns 0, while 06:30, 07:05 and any later hour return -1.
        Dim intHour As Integer
        Dim intMin As Integer
        intHour = TimeOfDay.Hour
        intMin = TimeOfDay.Minute
        If intHour > G_TIMESPECIFIED_HOURTO Then
            Return -1
        ElseIf intHour = G_TIMESPECIFIED_HOURTO Then
            If intMin >= G_TIMESPECIFIED_MINUTO Then
                Return -1
            End If
        End If
        Return 0
    End Function
    '
    Private Sub DoSetSizeByMode()
        '
        If G_IF_ECOREAD_SCREENTYPE = 0 Then
            ' Screen type 0 hides the calendar and uses the short height. Otherwise the calendar
            ' panel sits 5 pixels below pnlMain with OK and Cancel below it. Loc_AddTitleMsg
            ' chosen here is the text that DoDispTitle appends to the title.
            Loc_AddTitleMsg = Loc_MyTitle1
            Me.Height = C_FORMSIZE_HEIGHT_1
            pnlMainCalendar.Visible = False
        Else
            Loc_AddTitleMsg = Loc_MyTitle2
            Me.Height = C_FORMSIZE_HEIGHT_2
            pnlMainCalendar.Top = pnlMain.Top + pnlMain.Height + 5
            btnOK.Top = pnlMainCalendar.Top + pnlCalendar.Height + 42
            btnCancel.Top = btnOK.Top
            pnlMainCalendar.Visible = True
        End If
    End Sub
    '
    '
    Private Sub DoSwitchingLanguage()
        '
        If G_Language = 0 Then Exit Sub
        '
        lblTtl01.Font = pf16
        ' Any nonzero G_Language switches to the English texts and puts the pf16 font on the
        ' weekday headers; 0 keeps the Japanese defaults from the field initialisers.
        lblTtl02.Font = pf16
        lblTtl03.Font = pf16
        lblTtl04.Font = pf16
        lblTtl05.Font = pf16
        lblTtl06.Font = pf16
        lblTtl07.Font = pf16
        Loc_MyTitle = "Temparature Data Acquisition"              'Form Title
        Loc_MyTitle1 = "Normal/Always acquire data"           'Mode
        Loc_MyTitle2 = "(skip on exist)"
        '
        Loc_MSG01 = "Please specify the range(CH#, year, month, day)."  '操作説明
        Loc_READINGMSG = "Acquiring..CH:"   '読込中..
        '
        Loc_MSG_01 = "Failed to acquire data."     'エラーメッセージ
        Loc_MSG_02 = "Acquisition of data was completed."        '終了メッセージ
        Loc_MSG_03 = "Numb acquired="
        Loc_MSG_04 = "Numb of Rn-Err="
        Loc_MSG_05 = "Numb of Err="
        '
        lblTtl01.Text = "Sun"
        lblTtl02.Text = "Mon"
        lblTtl03.Text = "Tue"
        lblTtl04.Text = "Wed"
        lblTtl05.Text = "Thu"
        lblTtl06.Text = "Fri"
        lblTtl07.Text = "Sat"           'Week
        lblTitle.Text = "AcquisitionStatus"
        btnCancel.Text = "Exit"
        btnOK.Text = "Start"

    End Sub
    '
End Class
