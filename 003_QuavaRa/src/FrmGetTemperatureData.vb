' Fetches temperature data from a connected device one month at a time and saves each month, for a
' channel range and a year/month range entered on this form. Button5_Click checks and fills in the
' inputs, then walks each channel and each month in range and calls DoGet1MTemperature.
' DoGet1MTemperature sends one command per day index, waits for each reply, and then writes the
' month through DoSave1MTemperature. FrmPopSts shows progress and is shared by both methods. The
' title shows the link settings on load and the current command while fetching, and Timer1 blinks
' any error left in lblMessage.
Option Compare Text

Public Class FrmGetTemperatureData
    ''' <summary>
    ''' Seconds each reply may take; it is passed to DoWaitUntilFlagChange and also shown in the
    ''' title by DoInit.
    ''' </summary>
    Private Const C_DoGet1MTemperature_TIMEOUT_Sec As Integer = 30
    ''' <summary>
    ''' Timer1_Tick toggles this between 0 and 1 to alternate lblMessage's background.
    ''' </summary>
    Private Loc_BlinkFlag As Integer = 0
    Private Loc_BaseTitle As String

    Private Sub FrmGetTemperatureData_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Loc_BaseTitle = Me.Text

        DoInit()

        DoSwitchingLanguage()
        txtCh.Text = ""
        Timer1.Enabled = True
    End Sub

    Private Sub DoInit()
        Dim nowDate As Date = Now

        Me.Icon = G_MyIcon

        Me.lblMessage.Text = ""

        Me.BackColor = G_bBackColoer
        Me.Label1.ForeColor = G_bForeColor
        Me.Label2.ForeColor = G_bForeColor
        Me.Label3.ForeColor = G_bForeColor
        Me.Label4.ForeColor = G_bForeColor
        Me.Label5.ForeColor = G_bForeColor
        Me.Label6.ForeColor = G_bForeColor
        Me.Label9.ForeColor = G_bForeColor
        Me.Label11.ForeColor = G_bForeColor
        Me.Label12.ForeColor = G_bForeColor
        Me.RadioButton1.ForeColor = G_bForeColor
        Me.RadioButton2.ForeColor = G_bForeColor

        ' Both ranges default to the current month, so a run with untouched date fields fetches
        ' one month.
        txtYYYYFrom.Text = nowDate.Year
        txtMMFrom.Text = nowDate.Month

        txtYYYYTo.Text = nowDate.Year
        txtMMTo.Text = nowDate.Month


        Dim loc_Str As String
        ' An earlier bracketed suffix is cut off first, so the link details are never appended
        ' twice.
        If InStr(Me.Text, "(") > 0 Then
            DoDispCmdOnTitle("")
        End If
        If G_TCP Then
            loc_Str = "(TCP/IP " & Format(G_SendIP, "") & " " & Format(G_SendPortNo, "")
        Else
            loc_Str = "(RS232C " & G_RS_Com & " " & G_RS_Disc
        End If
        loc_Str = loc_Str & " TimeOut:" & Format(C_DoGet1MTemperature_TIMEOUT_Sec, "") & "Sec)"
        Me.Text = Me.Text & loc_Str

    End Sub


    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        ' A nonzero license result ends the click silently, before any validation or fetching.
        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) <> 0 Then
            Exit Sub
        End If

        Dim i As Long
        Dim Loc_ChFrom As Long = 0
        Dim Loc_ChTo As Long = 0
        Dim Loc_CurrCh As Long = 0
        Dim w_Length As Long
        Dim Buf_work As String = ""
        Dim Buf_MainCh As String = ""
        Dim w_Year As Long
        Dim w_Month As Long
        Dim Loc_YearFrom As Long = 0
        Dim Loc_MonthFrom As Long = 0
        Dim Loc_YearTo As Long = 0
        Dim Loc_MonthTo As Long = 0
        Dim w_Flag As Integer = 0
        Dim Loc_Msg As String = ""

        Me.lblMessage.Text = ""

        Me.txtChFrom.Text = Trim(Me.txtChFrom.Text)
        ' With RadioButton1 a start channel is required. With RadioButton2 the start channel must
        ' be empty, and that mode builds a TM command without a channel.
        If Me.RadioButton1.Checked Then
            If Me.txtChFrom.Text = "" Then
                lblMessage.Text = "CH#を指定してください。"
                Exit Sub
            End If
        Else
            If Me.txtChFrom.Text <> "" Then
                lblMessage.Text = "CH#を指定する必要はありません。"
                Exit Sub
            End If
        End If

        Loc_YearFrom = Val(Me.txtYYYYFrom.Text)
        Loc_MonthFrom = Val(Me.txtMMFrom.Text)
        Loc_CurrCh = 0
        Loc_ChFrom = Val(Me.txtChFrom.Text)
        Loc_ChTo = Val(Me.txtCHTo.Text)
        Loc_YearTo = Val(Me.txtYYYYTo.Text)
        Loc_MonthTo = Val(Me.txtMMTo.Text)
        Dim Loc_TotalNum As Long = 0

        ' Val turns an empty or non-numeric field into 0, and each missing bound takes the other
        ' bound's value. Example: an empty From year with a To year of 2024 gives 2024 to 2024. If
        ' both channel fields are empty, the channel loop still runs once, with channel 0.
        If Loc_YearFrom <= 0 Then
            Loc_YearFrom = Loc_YearTo
        End If
        If Loc_YearTo <= 0 Then
            Loc_YearTo = Loc_YearFrom
        End If
        If Loc_MonthFrom <= 0 Then
            Loc_MonthFrom = Loc_MonthTo
        End If
        If Loc_MonthTo <= 0 Then
            Loc_MonthTo = Loc_MonthFrom
        End If
        If Loc_ChFrom <= 0 Then
            Loc_ChFrom = Loc_ChTo
        End If
        If Loc_ChTo <= 0 Then
            Loc_ChTo = Loc_ChFrom
        End If
        If Loc_YearFrom = 0 And Loc_YearTo = 0 Then
            lblMessage.Text = "年を指定してください。"
            Exit Sub
        End If
        If ((Loc_MonthFrom < 1 Or Loc_MonthFrom > 12) Or (Loc_MonthTo < 1 Or Loc_MonthTo > 12)) Then
            lblMessage.Text = "月を指定してください。"
            Exit Sub
        End If
        ' From here every path runs to the end of the method, where both buttons are enabled
        ' again.
        Me.Button5.Enabled = False
        Me.BtnExit.Enabled = False
        ' Channels are written back zero-padded to two digits, so 3 becomes "03".
        If Loc_ChFrom > 0 Then
            Me.txtChFrom.Text = Format(Loc_ChFrom, "00")
        Else
            Me.txtChFrom.Text = ""
        End If
        If Loc_ChTo > 0 Then
            Me.txtCHTo.Text = Format(Loc_ChTo, "00")
        Else
            Me.txtCHTo.Text = ""
        End If

        FrmPopSts.TotalNum = 1
        FrmPopSts.NowNum = 0
        FrmPopSts.NowMessage = "データ取得を開始します。"
        FrmPopSts.Show()


        For i = Loc_ChFrom To Loc_ChTo
            Buf_MainCh = Format(Loc_YearFrom, "0000") & Format(Loc_MonthFrom, "00")
            Buf_work = Format(Loc_YearTo, "0000") & Format(Loc_MonthTo, "00")
            ' Year and month are compared as fixed-width YYYYMM strings, which puts them in
            ' numeric order. Example: 2023/11 to 2024/02 runs 202311, 202312, 202401 and 202402,
            ' then stops at 202403. A start later than the end gives no iterations, and w_Flag
            ' stays 0.
            Do While Buf_work >= Buf_MainCh
                '年月分ループ
                Loc_TotalNum = Loc_TotalNum + 1
                w_Year = Val(Mid(Buf_MainCh, 1, 4))
                w_Month = Val(Mid(Buf_MainCh, 5, 2))
                FrmPopSts.NowMessage = Format(w_Year, "0000") & "/" & Format(w_Month, "00") & "のデータを取得します。"
                w_Flag = DoGet1MTemperature(i, w_Year, w_Month)
                If w_Flag <> 0 Then
                    Loc_Msg = "Ch#" & Format(i, "00") & " Year:" & Format(w_Year, "") & " Month:" & Format(w_Month, "00")
                    MsgBox("取得時エラー:" & Loc_Msg, MsgBoxStyle.OkOnly, Me.Text)
                    ' A failed month ends this channel, and the check after the loop skips all
                    ' remaining channels.
                    Exit Do
                Else
                    ' December rolls over to January of the next year.
                    If w_Month + 1 > 12 Then
                        w_Month = 1
                        w_Year = w_Year + 1
                    Else
                        w_Month = w_Month + 1
                    End If
                    Buf_MainCh = Format(w_Year, "0000") & Format(w_Month, "00")
                End If
            Loop
            If w_Flag <> 0 Then
                Exit For
            End If
        Next

        ' Any result that no case matches, such as C_ERR_OTHER_FILE from DoGet1MTemperature, falls
        ' to Case Else.
        Select Case w_Flag
            Case 0
                FrmPopSts.NowMessage = "データ取得を終了しました。"
            Case C_ERR_TIMEOUT
                FrmPopSts.NowMessage = "データ取得中、タイムアウトエラーです。"
            Case C_ERR_ETC
                FrmPopSts.NowMessage = "データ取得中、その他エラーです。"
            Case Else
                FrmPopSts.NowMessage = "データ取得後、ファイル書込エラーです。"
        End Select
        ' On failure the error text stays in the progress form during KSPDelay and is then copied
        ' to lblMessage, where Timer1 blinks it.
        If w_Flag <> 0 Then
            Call KSPDelay(3)
            Me.lblMessage.Text = FrmPopSts.NowMessage
        End If
        My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Beep)
        FrmPopSts.Close()
        Me.BtnExit.Enabled = True
        Me.Button5.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns C_ERR_NO once every day index of the month has been answered and the month saved.
    ''' Returns C_ERR_TIMEOUT or C_ERR_ETC when fetching stops early, or C_ERR_OTHER_FILE when
    ''' saving fails.
    ''' </summary>
    Private Function DoGet1MTemperature(ByVal lCh As Long, ByVal lGetY As Long, ByVal lGetM As Long) As Integer
        Dim w_Rtn As Integer
        Dim Loc_Command As String = ""
        Dim Loc_Case As Integer
        Dim Loc_SaveOpt As Integer
        Dim Loc_RtnErr As Integer

        Dim i As Long


        ' A Loc_Case of 2 makes channel mode build each day's command with DoMakeTLCommand.
        Loc_Case = 2
        w_Rtn = C_ERR_TIMEOUT
        Loc_SaveOpt = 1

        Call DoBeOneGetDataInitAndDatAreaClear()


        Dim Loc_L_Long As Integer

        ' The count that KSPRetNumberOfDate returns for this year and month sets how many day
        ' indexes are requested and the progress total.
        Loc_L_Long = KSPRetNumberOfDate(lGetY, lGetM)

        FrmPopSts.TotalNum = Loc_L_Long
        FrmPopSts.NowNum = 0
        Call KSPDoEvents()

        ' G_CH is shared state reset before the loop. After each reply its value is shown in
        ' txtCh, and a final value from 1 to 99 replaces lCh for the save.
        G_CH = 0

        For i = 1 To Loc_L_Long
            ' Per-day globals are set before each send, and G_DataGetFlag is cleared to 0 ahead of
            ' the wait below.
            G_CurrentDate = i
            G_DatPhase = 0
            FrmPopSts.NowNum = G_CurrentDate
            FrmPopSts.NowMessage = "(Ch#" & Format(lCh, "00") & ")" & Format(lGetY, "0000") & "/" & Format(lGetM, "00") & "のデータを取得中"
            FrmPopSts.lblMessage2.Text = Format(i, "00")
            Call KSPDoEvents()
            G_DataGetFlag = 0

            If Me.RadioButton1.Checked Then
                Select Case Loc_Case
                    Case 0
                        Loc_Command = DoMakeTLCommand1M(lCh, lGetY, lGetM, i)
                        Loc_Case = 1
                        DoDispCmdOnTitle(Loc_Command)
                    Case 1
                        DoDispCmdOnTitle("")

                    Case 2
                        Loc_Command = DoMakeTLCommand(lCh, lGetY, lGetM, i)
                        DoDispCmdOnTitle(Loc_Command)

                    Case Else
                        DoDispCmdOnTitle("")
                End Select

            Else
                Loc_Command = DoMakeTMCommand(lGetY, lGetM, i)
                DoDispCmdOnTitle(Loc_Command)

            End If

            Dim j As Integer
            ' A command is sent up to three times. Only results other than OK or timeout are
            ' retried. A timeout aborts the month at once. After three such results, the month
            ' ends with C_ERR_ETC.
            For j = 1 To 3
                ' An empty command counts as a general error and ends the month without sending
                ' anything.
                If Loc_Command <> "" Then
                    FrmVelmelinEcoDataViewer.DoSendBeOneCommand(Loc_Command)
                Else
                    w_Rtn = C_ERR_ETC
                    GoTo DoGet1MTemperature_Exit
                End If


                Loc_RtnErr = DoWaitUntilFlagChange(C_DoGet1MTemperature_TIMEOUT_Sec)
                If Loc_RtnErr = C_RTN_OK Then
                    Exit For
                ElseIf Loc_RtnErr = C_RTN_TIMEOUT Then
                    w_Rtn = C_ERR_TIMEOUT
                    GoTo DoGet1MTemperature_Exit
                End If
            Next
            If Loc_RtnErr <> C_RTN_OK Then
                w_Rtn = C_ERR_ETC
                GoTo DoGet1MTemperature_Exit
            End If

            Call KSPDoEvents()
            Me.txtCh.Text = Format(G_CH, "00")
        Next

        ' Example: in TM mode with lCh 0, a G_CH of 5 after the replies saves under channel 5,
        ' while a G_CH of 0 keeps lCh.
        If G_CH >= 1 And G_CH <= 99 Then
            lCh = G_CH
        End If
        Dim Loc_Rtn As Integer

        ' The save runs only after every day index succeeded, and any nonzero result from it
        ' becomes C_ERR_OTHER_FILE.
        Loc_Rtn = DoSave1MTemperature(Loc_SaveOpt, lGetY, lGetM, lCh)

        If Loc_Rtn = 0 Then
            w_Rtn = C_ERR_NO
        Else
            w_Rtn = C_ERR_OTHER_FILE
        End If

DoGet1MTemperature_Exit:

        Return w_Rtn
    End Function

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Timer1.Enabled = False
        Me.Close()
    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' An empty message clears the highlight. Otherwise each tick flips the background, so a
        ' message left by Button5_Click blinks yellow until it is replaced.
        If Me.lblMessage.Text = "" Then
            Me.lblMessage.BackColor = Color.Transparent
            Exit Sub
        End If

        If Loc_BlinkFlag = 0 Then
            Loc_BlinkFlag = 1
            Me.lblMessage.BackColor = Color.Yellow
        Else
            Loc_BlinkFlag = 0
            Me.lblMessage.BackColor = Color.Transparent
        End If
    End Sub

    Private Sub DoDispCmdOnTitle(ByVal sCmd2Disp As String)

        Dim strWork As String
        Dim pos As Integer
        strWork = Me.Text
        ' Everything from the first "(" onward is dropped and the command is appended. Example:
        ' "Title (TCP/IP ...)" with command X becomes "Title (X)", and an empty command leaves
        ' "Title". A "(" in position 1 leaves no base text, so a fixed title is used.
        pos = InStr(strWork, "(")
        Dim BaseTitle As String
        If pos > 0 Then
            If pos > 1 Then
                BaseTitle = Mid(strWork, 1, pos - 1)
            Else
                BaseTitle = "温度データ取得"
            End If
        Else
            BaseTitle = strWork
        End If
        If sCmd2Disp <> "" Then

            Me.Text = Trim(BaseTitle) & " (" & sCmd2Disp & ")"
        Else
            Me.Text = Trim(BaseTitle)
        End If

    End Sub

    Private Sub DoSwitchingLanguage()
        If G_Language = 0 Then
        End If
    End Sub

End Class
