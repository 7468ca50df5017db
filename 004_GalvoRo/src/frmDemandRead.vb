''' <summary>
''' Lets the user pick a range of months and then fetches demand data from the device one month at a
''' time, writing each month's received records to its own file. The OK button checks the license,
''' validates the text boxes and queues a DMM request for the first month. It then starts a 100 ms
''' poll timer, which waits for the send queue to drain and compares the protocol counters with the
''' values it saw on the previous tick to spot either progress or a receive timeout. When a month's
''' record count reaches its day count times 48, the tick saves that month, advances the
''' LocFR_Y/LocFR_M cursor and queues the next request. G_SendRoutineEnableFlag is held at 0 during
''' a run and set back to 1 at the end or when the form closes. The auto-receive globals read at
''' load make the form press OK by itself and close when it finishes.
''' </summary>
Public Class FrmDemandRead
    ''' <summary>
    ''' Holds the trimmed txtFr text. DoGetScreen accepts it only when it is 7 characters long with
    ''' "/" at index 4, which is a yyyy/mm form.
    ''' </summary>
    Private Loc_FRYYYYMMDD As String = ""      'yyyy/mm/dd
    Private Loc_TOYYYYMMDD As String = ""      'yyyy/mm/dd

    ''' <summary>
    ''' Parsed from txtFr by DoGetScreen. During a run the tick handler advances these as the cursor
    ''' for the month being fetched.
    ''' </summary>
    Private LocFR_Y As Integer
    Private LocFR_M As Integer
    Private LocFR_D As Integer
    Private LocTO_Y As Integer
    Private LocTO_M As Integer
    Private LocTO_D As Integer

    ''' <summary>
    ''' First holds the number of months in the range, used to size bar 1. It is then reset to 0 and
    ''' reused as the count of months already completed.
    ''' </summary>
    Private LocMonthCount As Integer
    ''' <summary>
    ''' These hold the last values read from G_ProtocolResult, so the next tick can tell whether any
    ''' counter has risen.
    ''' </summary>
    Private LocFormerMDCount As Integer
    Private LocFormerDKCount As Integer
    Private LocFormerA4ONCount As Integer

    Private C_SELECT_FR As Integer = 1
    Private C_SELECT_TO As Integer = 2

    Private C_SELECT_BAR1 As Integer = 1
    Private C_SELECT_BAR2 As Integer = 2

    ''' <summary>
    ''' Bar 1's maximum is the number of months. Bar 2's maximum is the current month's day count
    ''' times 48, which is also the record count that marks a month as complete.
    ''' </summary>
    Private Loc_ProgressBar1_MaxCount As Integer
    Private Loc_ProgressBar2_MaxCount As Integer

    Private Loc_bBackColor As Color = Color.FromArgb(64, 64, 90)
    '-------------------------------------------------------------------------
    Private Loc_LastDayorMonthAutoRecv As Integer = 0                           '2012/06/06
    '-------------------------------------------------------------------------
    Private Loc_ERR_MSG1 As String = "年月日(From)の指定が間違っています。"
    Private Loc_ERR_MSG2 As String = "年月日(To)の指定が間違っています。"
    Private Loc_NOTE_MSG1 As String = "取得するデマンドデータの範囲を指定してください。"
    Private Loc_NOTE_MSG2 As String = "デマンドデータ取得中です．．．"

    Private Loc_END_MSG1 As String = "デマンドデータ取得に失敗しました。"
    Private Loc_END_MSG2 As String = "デマンドデータ取得が完了しました。"

    ''' <summary>
    ''' Fills the boxes and calendars with a default range running from the 1st of the chosen month
    ''' to today's day number in that month.
    ''' </summary>
    Private Sub DoInitScreen()
        ToolStripStatusLblMsg.Text = Loc_NOTE_MSG1
        lblProgress1.Text = ""
        lblProgress2.Text = ""
        ProgressBar1.Visible = False
        ProgressBar2.Visible = False
        lblProgress1.Visible = False
        lblProgress2.Visible = False

        Dim Int_yyyy, Int_mm, Int_dd, intLastDD As Integer
        Dim Loc_strYYYYMM01 As String
        Dim Loc_strYYYYMMDD As String

        Int_yyyy = Today.Year
        Int_mm = Today.Month
        ' Unless last-day mode is on, steps back one month and wraps January to December of the
        ' previous year.
        If Loc_LastDayorMonthAutoRecv <> 1 Then      '2012/06/06
            Int_mm = Int_mm - 1
            If Int_mm < 1 Then
                Int_mm = 12
                Int_yyyy = Int_yyyy - 1
            End If
        End If
        Int_dd = 1
        intLastDD = Today.Day
        ' Clamps the day so CDate gets a real date. For example, on the 31st with a 30-day
        ' previous month, intLastDD becomes 30.
        If intLastDD > Date.DaysInMonth(Int_yyyy, Int_mm) Then intLastDD = Date.DaysInMonth(Int_yyyy, Int_mm)
        Loc_strYYYYMM01 = Int_yyyy.ToString("0000") & "/" & Int_mm.ToString("00") & "/" & Int_dd.ToString("00")
        Loc_strYYYYMMDD = Int_yyyy.ToString("0000") & "/" & Int_mm.ToString("00") & "/" & intLastDD.ToString("00")

        ' DoMakeYYYYMMDD4Disp shortens the date to yyyy/mm and also moves the matching calendar to
        ' the 1st (From) or the month end (To).
        txtFr.Text = DoMakeYYYYMMDD4Disp(C_SELECT_FR, Loc_strYYYYMM01)
        txtTo.Text = DoMakeYYYYMMDD4Disp(C_SELECT_TO, Loc_strYYYYMMDD)

        MonthCalendar1.SelectionStart = CDate(Loc_strYYYYMM01)
        MonthCalendar1.SelectionEnd = CDate(Loc_strYYYYMM01)        '2014/02/26

        MonthCalendar2.SelectionStart = CDate(Loc_strYYYYMMDD)
        MonthCalendar2.SelectionEnd = CDate(Loc_strYYYYMMDD)
    End Sub
    '------------------------------------------------------------------
    'called by btnOK_Click()
    '------------------------------------------------------------------
    Private Function DoGetScreen() As Integer
        ' Returns 0 when both boxes are valid. Otherwise it shows the From or To message, focuses
        ' that box and returns a distinct negative code, -1 to -7, for the check that failed.
        txtFr.Text = txtFr.Text.Trim
        txtTo.Text = txtTo.Text.Trim
        Loc_FRYYYYMMDD = txtFr.Text
        Loc_TOYYYYMMDD = txtTo.Text

        If Loc_FRYYYYMMDD.Length <> 7 Then
            Call DoErrMsg1()
            txtFr.Focus()
            Return -1
        End If
        If Loc_TOYYYYMMDD.Length <> 7 Then
            Call DoErrMsg2()
            txtTo.Focus()
            Return -2
        End If
        If Loc_FRYYYYMMDD.Substring(4, 1) <> "/" Then
            Call DoErrMsg1()
            txtFr.Focus()
            Return -3
        End If
        If Loc_TOYYYYMMDD.Substring(4, 1) <> "/" Then
            Call DoErrMsg2()
            txtTo.Focus()
            Return -4
        End If

        ' Val returns 0 for non-numeric text, so a bad year or month then fails the range checks
        ' below.
        LocFR_Y = Val(Loc_FRYYYYMMDD.Substring(0, 4))
        LocFR_M = Val(Loc_FRYYYYMMDD.Substring(5, 2))
        LocTO_Y = Val(Loc_TOYYYYMMDD.Substring(0, 4))
        LocTO_M = Val(Loc_TOYYYYMMDD.Substring(5, 2))

        If LocFR_Y < 2000 Or LocFR_M < 1 Or LocFR_M > 12 Then
            Call DoErrMsg1()
            txtFr.Focus()
            Return -5
        End If
        If LocTO_Y < 2000 Or LocTO_M < 1 Or LocTO_M > 12 Then
            Call DoErrMsg2()
            txtTo.Focus()
            Return -6
        End If
        '-------------------------------------------------
        Dim intWKFR As Integer = LocFR_Y * 100 + LocFR_M
        Dim intWKTO As Integer = LocTO_Y * 100 + LocTO_M

        ' A From month later than the To month is reported as a From error.
        If intWKFR > intWKTO Then
            Call DoErrMsg1()
            txtFr.Focus()
            Return -7
        End If
        Return 0
    End Function
    '---------------------------------------------
    Private Sub DoErrMsg1()
        MsgBox(Loc_ERR_MSG1, MsgBoxStyle.Exclamation, Me.Text)
    End Sub
    '--------------------------------------------
    Private Sub DoErrMsg2()
        MsgBox(Loc_ERR_MSG2, MsgBoxStyle.Exclamation, Text)
    End Sub
    '=========================================================================
    Private Sub FrmDemandRead_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Stops polling and sets the send flag back to 1, so closing the form mid-run does not
        ' leave the send routine disabled.
        tmrWaitTimeOut.Enabled = False
        G_SendRoutineEnableFlag = 1
    End Sub
    '==================================================================
    Private Sub FrmDemandRead_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Me.Icon = G_MyIcon
        Me.BackColor = Loc_bBackColor
        Call KSPCenterForm(Me)                          'Form Position Center STart
        Loc_LastDayorMonthAutoRecv = 0                  '2012/06/06
        '------------------------------------------------------------------------------
        If G_IF_LastMonthAutoRecv <> 0 Then             '2012/06/06
            Loc_LastDayorMonthAutoRecv = 2              '2012/06/06
            G_IF_LastMonthAutoRecv = 0                  '2012/06/06
        End If                                          '2012/06/06
        If G_IF_LastDayAutoRecv <> 0 Then               '2012/06/06
            Loc_LastDayorMonthAutoRecv = 1              '2012/06/06
            G_IF_LastDayAutoRecv = 0                    '2012/06/06
        End If                                          '2012/06/06
        ' Auto mode zeroes silent mode, so the end-of-run message box is skipped because it is
        ' shown only when G_IF_SILENTMODE is nonzero.
        If Loc_LastDayorMonthAutoRecv <> 0 Then         '2012/06/06
            G_IF_SILENTMODE = 0                         '2012/06/06
        End If                                          '2012/06/06
        '------------------------------------------------------------------------------

        'Setting default language
        Call DoSwitchingLanguage()

        Call DoInitScreen()

        ' Gives the form 500 ms to show before the auto-start check in tmrOneTime_Tick.
        tmrOneTime.Interval = 500
        tmrOneTime.Enabled = True
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As System.EventArgs) Handles btnOK.Click
        If DoLicenseDOFUNCCHECK(GC_LICENSE_BUNRUI1, G_License_UseMsgBox_FLag) <> 0 Then          'if ENABLE>> return 0
            Call KSPLogging(GC_NOLICENSE_MSG)
            Exit Sub
        End If

        ' Validation also fills LocFR_Y/M and LocTO_Y/M, which every later step relies on.
        If DoGetScreen() < 0 Then
            Exit Sub
        End If
        '2017/10/09 add start ----------------------------------------------------------------------------------------
        If DoLicenseDOFUNCCHECK3(LocTO_Y, LocTO_M) <> 0 Then         'if ENABLE>> return 0
            Call KSPLogging(G_TrialVer_Msg3)
            Exit Sub
        End If
        '2017/10/09 add end ------------------------------------------------------------------------------------------
        btnOK.Enabled = False

        ' Counts months inclusively. For example, From month 11 to month 2 of the next year gives
        ' 1*12 + (2-11) + 1 = 4.
        LocMonthCount = (LocTO_Y - LocFR_Y) * 12 + (LocTO_M - LocFR_M) + 1

        LocFormerMDCount = 0
        LocFormerDKCount = 0
        LocFormerA4ONCount = 0

        ' Empties the received-record queue so leftovers are not written into this month's file.
        Call DoClearQueueVelmeLinMDD()
        G_SendRoutineEnableFlag = 0

        Dim strCMD As String
        strCMD = DoMakeCMD_DMM(LocFR_Y, LocFR_M)
        Call DoSetQueueVelmeLinCMDREQ_CheckMax(strCMD)

        ToolStripStatusLblMsg.Text = Loc_NOTE_MSG2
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
        '=========================================================================
        '２つのプログレスバーの最大値を求める．
        '=========================================================================
        Dim iME As Integer = KSPDaysInMonth(LocFR_Y, LocFR_M)
        Loc_ProgressBar1_MaxCount = LocMonthCount
        Loc_ProgressBar2_MaxCount = iME * 48
        ' From here on LocMonthCount counts completed months for bar 1.
        LocMonthCount = 0

        Dim intNewCount As Integer = 0
        Call DoSetNewCount(C_SELECT_BAR1, intNewCount)          '2015/12/01
        Call DoSetNewCount(C_SELECT_BAR2, intNewCount)

        ' The first tick comes after 100 ms and waits while commands are still queued.
        tmrWaitTimeOut.Interval = 100
        tmrWaitTimeOut.Enabled = True
        picANIMATION.Visible = True
    End Sub
    '-----------------------------------------------------
    'tmrOneTime.Enabled = Trueで起動する
    '-----------------------------------------------------
    Private Sub tmrOneTime_Tick(sender As System.Object, e As System.EventArgs) Handles tmrOneTime.Tick
        ' Turns itself off first so it acts only once.
        tmrOneTime.Enabled = False
        If Loc_LastDayorMonthAutoRecv <> 0 Then
            btnOK.PerformClick()            '2012/06/06
        End If

    End Sub
    '------------------------------------------------------------------------------
    'Function：	タイマーでコマンドの送信完了待ち
    'Name：	    Private Sub tmrWaitTimeOut_Tick
    'arg1：	    nothing
    'arg2：	    nothing
    'return：	nothing
    'date：	    2010.03.31
    '------------------------------------------------------------------------------
    Private Sub tmrWaitTimeOut_Tick(sender As System.Object, e As System.EventArgs) Handles tmrWaitTimeOut.Tick
        Dim ProgressbarValue As Integer
        Dim Loc_strMSG As String
        Dim Loc_TimeoutFlag As Integer

        ' Does nothing until every queued command has been sent.
        If DoRetQueueCntVelmeLinCMDREQ() > 0 Then        'Send Continue
            Exit Sub
        End If
        '--------------------------------------------------------------------
        tmrWaitTimeOut.Enabled = False

        Loc_TimeoutFlag = 0
        Dim MDCntVelmeLin As Integer = G_ProtocolResult.intVelmeLinMDCount
        Dim DKFlag As Integer = G_ProtocolResult.intVelmeLinDKFlag
        Dim A4ONFlag As Integer = G_ProtocolResult.intVelmeLinA4ONFlag
        Dim RecvTimeoutCnt As Integer = G_ProtocolResult.intVelmeLinRecvTimeoutCnt
        ' A pass where any counter rose calls DoSetVelmeLinTimeOut. Only a pass with no rise checks
        ' for a receive timeout.
        If MDCntVelmeLin > LocFormerMDCount Or _
            DKFlag > LocFormerDKCount Or _
            A4ONFlag > LocFormerA4ONCount Then
            Call G_ProtocolResult.DoSetVelmeLinTimeOut()
        Else                                                'not change MCNT
            ' A tick with no rise in any counter and a receive timeout ends the run as a failure,
            ' without updating the stored counts.
            If G_ProtocolResult.DoIsVelmeLinRecvTimeOut() = True Then
                Loc_TimeoutFlag = 1
                GoTo DoProgressEnd
            End If
        End If
        ' Stores the counts that the next tick compares against.
        LocFormerMDCount = MDCntVelmeLin
        LocFormerDKCount = DKFlag
        LocFormerA4ONCount = A4ONFlag

        ' The month is still incomplete. Bar 2 shows the raw record count and polling resumes.
        If MDCntVelmeLin < Loc_ProgressBar2_MaxCount Then
            ProgressbarValue = MDCntVelmeLin
            Call DoSetNewCount(C_SELECT_BAR2, ProgressbarValue)      '2015/12/01

            tmrWaitTimeOut.Enabled = True
            Exit Sub
        Else
            ' The month is complete. Its records are saved, then the cursor moves to the next
            ' month, wrapping December to January of the next year.
            Call DoSaveDemandData(LocFR_Y, LocFR_M)
            LocFR_M = LocFR_M + 1
            If LocFR_M > 12 Then
                LocFR_M = 1
                LocFR_Y = LocFR_Y + 1
            End If

            ' More months remain. Bar 2 is resized for the new month, and the stored counts are
            ' reset to 0 so the new month is compared from zero.
            If (LocFR_Y * 100 + LocFR_M) <= (LocTO_Y * 100 + LocTO_M) Then
                Dim iME As Integer = KSPDaysInMonth(LocFR_Y, LocFR_M)
                Loc_ProgressBar2_MaxCount = iME * 48

                Call G_ProtocolResult.DoSetVelmeLinTimeOut()
                LocFormerMDCount = 0
                LocFormerDKCount = 0
                LocFormerA4ONCount = 0

                Call DoClearQueueVelmeLinMDD()
                Dim strCMD As String
                strCMD = DoMakeCMD_DMM(LocFR_Y, LocFR_M)
                Call DoSetQueueVelmeLinCMDREQ_CheckMax(strCMD)
                ' Bar 1 advances by one finished month and bar 2 restarts at 0.
                LocMonthCount = LocMonthCount + 1
                ProgressbarValue = LocMonthCount
                Call DoSetNewCount(C_SELECT_BAR1, ProgressbarValue)      '2015/12/01
                ProgressbarValue = 0
                Call DoSetNewCount(C_SELECT_BAR2, ProgressbarValue)
                tmrWaitTimeOut.Enabled = True
                Exit Sub
            End If
        End If
' Reached after a timeout or once the last month has been saved. On success both bars are forced
' to their maximum.
DoProgressEnd:
        If Loc_TimeoutFlag <> 0 Then
            Loc_strMSG = Loc_END_MSG1           'Timeout
        Else
            ProgressbarValue = Loc_ProgressBar1_MaxCount
            Call DoSetNewCount(C_SELECT_BAR1, ProgressbarValue)
            ProgressbarValue = Loc_ProgressBar2_MaxCount
            Call DoSetNewCount(C_SELECT_BAR2, ProgressbarValue)
            Loc_strMSG = Loc_END_MSG2          'Completed
        End If

        ToolStripStatusLblMsg.Text = Loc_strMSG
        picANIMATION.Visible = False
        ' The message box appears only when silent mode is nonzero. Auto mode clears it at load.
        If G_IF_SILENTMODE <> 0 Then
            MsgBox(Loc_strMSG, MsgBoxStyle.Exclamation, Me.Text)
        End If
        ' Sets the send routine flag back to 1 and restores the idle screen.
        G_SendRoutineEnableFlag = 1
        ProgressBar1.Visible = False
        ProgressBar2.Visible = False
        lblProgress1.Visible = False
        lblProgress2.Visible = False
        btnOK.Enabled = True
        btnCancel.Enabled = True
        ' In auto mode the form closes itself through Cancel, which also runs FormClosed.
        If Loc_LastDayorMonthAutoRecv <> 0 Then         '2012/06/06
            btnCancel.PerformClick()
        End If
    End Sub

    Private Sub MonthCalendar1_DateChanged(sender As System.Object, e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar1.DateChanged
        ' DoMakeYYYYMMDD4Disp also moves this calendar to the 1st of the picked month.
        txtFr.Text = DoMakeYYYYMMDD4Disp(C_SELECT_FR, MonthCalendar1.SelectionStart.ToString("yyyy/MM/dd"))
    End Sub

    Private Sub MonthCalendar2_DateChanged(sender As System.Object, e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar2.DateChanged
        txtTo.Text = DoMakeYYYYMMDD4Disp(C_SELECT_TO, MonthCalendar2.SelectionStart.ToString("yyyy/MM/dd"))
    End Sub

    ''' <summary>
    ''' Takes a yyyy/mm or yyyy/mm/dd string and returns its first 7 characters. It returns "" when
    ''' the length is neither 7 nor 10, or when the year is below 2000 or the month is outside 1 to
    ''' 12, and in that case the calendar is left as it was.
    ''' </summary>
    Private Function DoMakeYYYYMMDD4Disp(ByVal intSelectFrTo As Integer, _
                                         ByVal sDate As String) As String
        DoMakeYYYYMMDD4Disp = ""
        If sDate.Length = 10 Or sDate.Length = 7 Then
            Dim Int_yyyy, Int_mm, Int_dd As Integer

            Int_yyyy = Val(sDate.Substring(0, 4))
            Int_mm = Val(sDate.Substring(5, 2))
            If Int_yyyy < 2000 Or Int_mm < 1 Or Int_mm > 12 Then
                Exit Function
            End If
            Int_dd = 1
            Dim Loc_strYYYYMMDD As String

            ' From moves calendar 1 to day 01. To moves calendar 2 to the last day of its month,
            ' for example day 29 for February in a leap year.
            If intSelectFrTo = C_SELECT_FR Then
                Loc_strYYYYMMDD = Int_yyyy.ToString("0000") & "/" & Int_mm.ToString("00") & "/" & Int_dd.ToString("00")
                MonthCalendar1.SelectionStart = CDate(Loc_strYYYYMMDD)
                MonthCalendar1.SelectionEnd = CDate(Loc_strYYYYMMDD)        '2014/02/26
            Else
                Int_dd = KSPDaysInMonth(Int_yyyy, Int_mm)
                Loc_strYYYYMMDD = Int_yyyy.ToString("0000") & "/" & Int_mm.ToString("00") & "/" & Int_dd.ToString("00")
                MonthCalendar2.SelectionStart = CDate(Loc_strYYYYMMDD)
                MonthCalendar2.SelectionEnd = CDate(Loc_strYYYYMMDD)
            End If
            DoMakeYYYYMMDD4Disp = sDate.Substring(0, 7)
        End If
        Return DoMakeYYYYMMDD4Disp                '2010/11/24
    End Function

    ''' <summary>
    ''' Sets the label to "(count/max)" and the bar to count*100\max, capped at 100. For example,
    ''' 700 of 1440 gives 70000\1440 = 48. A maximum of 0 shows 100 instead of dividing by zero.
    ''' </summary>
    Private Sub DoSetNewCount(ByVal intSelectBar As Integer,
                              ByVal intNewCnt As Integer)
        Dim intPct As Integer

        If intSelectBar = C_SELECT_BAR1 Then
            lblProgress1.Text = "(" & intNewCnt.ToString & "/" & _
                Loc_ProgressBar1_MaxCount.ToString & ")"
            If Loc_ProgressBar1_MaxCount > 0 Then
                intPct = intNewCnt * 100 \ Loc_ProgressBar1_MaxCount
            Else
                intPct = 100
            End If
            If intPct > 100 Then
                intPct = 100
            End If
            Call KSPSetProgressBarValue(ProgressBar1, intPct)
        Else
            lblProgress2.Text = "(" & intNewCnt.ToString & "/" & _
                Loc_ProgressBar2_MaxCount.ToString & ")"
            If Loc_ProgressBar2_MaxCount > 0 Then
                intPct = intNewCnt * 100 \ Loc_ProgressBar2_MaxCount
            Else
                intPct = 100
            End If
            If intPct > 100 Then
                intPct = 100
            End If
            Call KSPSetProgressBarValue(ProgressBar2, intPct)
        End If
    End Sub

    ''' <summary>
    ''' Drains the received-record queue into the month's file, which is opened in Shift-JIS and
    ''' overwritten rather than appended.
    ''' </summary>
    Private Sub DoSaveDemandData(ByVal intY As Integer, ByVal intM As Integer)
        Dim sDemandData, strFileName As String

        strFileName = DoMakeVelmeLinFileFullPathDMD4Write(intY, intM)
        Dim sw As New System.IO.StreamWriter _
            (strFileName, False, System.Text.Encoding.GetEncoding("shift-jis"))

        Try
            While DoRetQueueCntVelmeLinMDD() > 0
                sDemandData = DoGetQueueVelmeLinMDD()
                ' Empty records are not written.
                If sDemandData.Length > 0 Then
                    sw.WriteLine(sDemandData)
                End If
            End While
        Catch ex As Exception
            Call KSPWrite_Logging(G_MyLOGLevelNow, 2, "ERR:frmDemandRead.DoSaveDemandData:" & ex.Message)
        Finally
            sw.Close()
        End Try
    End Sub

    ''' <summary>
    ''' G_Language 0 keeps the Japanese texts from the field initializers. Any other value replaces
    ''' the captions and messages with English, so this must run before any message is shown.
    ''' </summary>
    Private Sub DoSwitchingLanguage()
        If G_Language = 0 Then
            Exit Sub

        Else    'other language
            Me.Text = "Demand data acquisition"
            btnCancel.Text = "Exit"             '戻る
            btnOK.Text = "Start"

            Loc_ERR_MSG1 = "Designation of year, month, day (From) is incorrect."
            Loc_ERR_MSG2 = "Designation of year, month, day (To) is incorrect."
            Loc_NOTE_MSG1 = "Please specify the range of demand data to be acquired."
            Loc_NOTE_MSG2 = "Demand data is being acquired. . ."

            Loc_END_MSG1 = "Demand data acquisition failed."
            Loc_END_MSG2 = "Demand data acquisition is completed."
            Exit Sub

        End If

    End Sub

End Class
