' Fetches monthly data for a channel range, or without a channel in the second radio mode, across
' a year/month span and saves each month. Button5 walks channels and months and calls DoGet1MEco
' for each month. DoGet1MEco sends one command per day through FrmVelmelinEcoDataViewer, waits up
' to 30 on DoWaitUntilFlagChange, and then saves the month in two steps. Progress shows on
' FrmPopSts, and per-day state passes through shared globals such as G_CH and G_CurrentDate.
' Timer1 blinks lblMessage while it holds text.
Option Compare Text

Public Class FrmGetEcoData
    ''' <summary>
    ''' Toggled between 0 and 1 on each Timer1 tick to alternate the message label's background.
    ''' </summary>
    Dim Loc_BlinkFlag As Integer = 0
    Dim Loc_BaseTitle As String

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Loc_BaseTitle = Me.Text

        ' DoInit writes G_TCP and the connection globals into the title, so it runs after these
        ' two setting calls.
        Call DoInitComSetting()
        Call DoReadProtocolComSetting()
        Call DoInit()

        Call DoSwitchingLanguage()          '言語切替

        txtCh.Text = ""
        RadioButton1.Checked = True
        Timer1.Enabled = True
    End Sub

    Private Sub DoInit()
        Dim sMyNow As Date = Now

        Me.Icon = G_MyIcon                  'アイコン
        lblMessage.Text = ""

        Me.BackColor = G_bBackColoer        '背景色
        Label1.ForeColor = G_bForeColor     '文字色
        Label2.ForeColor = G_bForeColor
        Label3.ForeColor = G_bForeColor
        Label4.ForeColor = G_bForeColor
        Label5.ForeColor = G_bForeColor
        Label6.ForeColor = G_bForeColor
        Label9.ForeColor = G_bForeColor
        Label11.ForeColor = G_bForeColor
        RadioButton1.ForeColor = G_bForeColor
        RadioButton2.ForeColor = G_bForeColor

        txtYYYYFrom.Text = sMyNow.Year
        txtMMFrom.Text = sMyNow.Month
        txtYYYYTo.Text = sMyNow.Year
        txtMMTo.Text = sMyNow.Month

        ' If the title already holds a "(" suffix, DoDispCmdOnTitle("") cuts it off so the
        ' connection text is not appended twice.
        If InStr(Me.Text, "(") > 0 Then
            Call DoDispCmdOnTitle("")
        End If
        Dim sConn As String
        If G_TCP Then
            sConn = "(TCP/IP " & Format(G_SendIP, "") & " " & Format(G_SendPortNo, "")
        Else
            sConn = "(RS232C " & G_RS_Com & " " & G_RS_Disc

        End If
        ' The 30 shown here matches the wait passed to DoWaitUntilFlagChange in DoGet1MEco.
        sConn = sConn & " TimeOut:" & Format(30, "") & "Sec)"
        Me.Text = Me.Text & sConn

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        'データ取得開始

        Dim lGetFromY As Long = 0
        Dim lGetFromM As Long = 0
        Dim sGetFrom As String = ""
        Dim sGetToday As String = ""
        Dim idx As Long = 0

        Dim lCh As Long = 0
        Dim lChFrom As Long = 0
        Dim lChTo As Long = 0
        Dim sCH2GetPass As String

        Dim lGetY As Long = 0
        Dim lGetM As Long = 0
        Dim lGetToY As Long = 0
        Dim lGetToM As Long = 0

        Dim lTotalMonth As Long = 0

        Dim iGet1MRet As Integer = 0

        lblMessage.Text = ""

        txtCHFrom.Text = Trim(txtCHFrom.Text)
        txtCHTo.Text = Trim(txtCHTo.Text)
        ' Val turns an empty or non-numeric box into 0, and a missing end copies the other one:
        ' From "" and To "3" gives the range 3..3.
        lChFrom = Val(txtCHFrom.Text)
        lChTo = Val(txtCHTo.Text)
        If lChFrom <= 0 Then
            lChFrom = lChTo
        End If
        If lChTo <= 0 Then
            lChTo = lChFrom
        End If
        ' RadioButton1 needs a valid channel range. The other mode requires both boxes empty, so
        ' both bounds stay 0 and the channel loop runs once with lCh = 0.
        If RadioButton1.Checked = True Then
            If lChFrom <= 0 Or lChTo <= 0 Then
                lblMessage.Text = "CH#を指定してください。"
                Exit Sub
            End If
            If lChFrom > lChTo Then
                lblMessage.Text = "正しいCH#を指定してください。"
                Exit Sub
            End If
        Else
            If txtCHFrom.Text <> "" Or txtCHTo.Text <> "" Then
                lblMessage.Text = "CH#を指定する必要はありません。"
                Exit Sub
            End If
        End If

        Button5.Enabled = False
        BtnExit.Enabled = False


        If lChFrom > 0 Then
            txtCHFrom.Text = Format(lChFrom, "00")
        Else
            txtCHFrom.Text = ""
        End If
        If lChTo > 0 Then
            txtCHTo.Text = Format(lChTo, "00")
        Else
            txtCHTo.Text = ""
        End If



        lGetFromY = Val(txtYYYYFrom.Text)
        lGetFromM = Val(txtMMFrom.Text)

        lGetToY = Val(txtYYYYTo.Text)
        lGetToM = Val(txtMMTo.Text)

        ' Month count for the span, e.g. 2011/11 to 2012/02 gives (1*12)+(2-11)+1 = 4; DoGet1MEco
        ' later overwrites TotalNum with the day count.
        lTotalMonth = ((lGetToY - lGetFromY) * 12) + (lGetToM - lGetFromM) + 1   '全体月数(計算)

        FrmPopSts.TotalNum = lTotalMonth
        FrmPopSts.NowNum = 0
        FrmPopSts.NowMessage = "データ取得を開始します。"
        FrmPopSts.Show()

        For lCh = lChFrom To lChTo
            ' The start month is rebuilt for each channel, so every channel covers the same span.
            sGetFrom = Format(lGetFromY, "0000") & Format(lGetFromM, "00")
            sGetToday = Format(lGetToY, "0000") & Format(lGetToM, "00")

            ' Both strings are fixed-width YYYYMM, so string order matches date order; if From is
            ' after To, no month is fetched.
            Do While sGetToday >= sGetFrom
                idx += 1

                lGetY = Val(Mid(sGetFrom, 1, 4))
                lGetM = Val(Mid(sGetFrom, 5, 2))
                FrmPopSts.NowMessage = "(CH#" & Format(lCh, "00") & ")" & Format(lGetY, "0000") & "/" & Format(lGetM, "00") & "のデータを取得します。"

                iGet1MRet = DoGet1MEco(lCh, lGetY, lGetM)
                If iGet1MRet <> 0 Then
                    sCH2GetPass = "Ch#" & Format(lCh, "00") & " Year:" & Format(lGetY, "") & " Month:" & Format(lGetM, "00")
                    MsgBox("取得時エラー:" & sCH2GetPass, MsgBoxStyle.OkOnly, Me.Text)
                    Exit Do
                Else
                    ' Rolls December into January of the next year, e.g. 2011/12 becomes 2012/01.
                    If lGetM + 1 > 12 Then
                        lGetM = 1
                        lGetY = lGetY + 1
                    Else
                        lGetM = lGetM + 1
                    End If
                    sGetFrom = Format(lGetY, "0000") & Format(lGetM, "00")
                End If
            Loop
            ' Any nonzero result counts as True here, so one failed month also stops the remaining
            ' channels.
            If iGet1MRet Then
                Exit For
            End If
        Next

        ' The selection globals are set to the last requested month, day 01, only after a fully
        ' successful run.
        Select Case iGet1MRet
            Case 0  '正常終了
                G_SelectY = Format(lGetToY, "0000")
                G_SelectM = Format(lGetToM, "00")
                G_SelectD = Format(1, "00")

                FrmPopSts.NowMessage = "データ取得を終了しました。"
            Case -1 'タイムアウトエラー
                FrmPopSts.NowMessage = "データ取得中、タイムアウトエラーです。"
            Case -2     'その他エラー
                FrmPopSts.NowMessage = "データ取得中、その他エラーです。"
            Case Else   'ファイル書き込みエラー
                FrmPopSts.NowMessage = "データ取得後、ファイル書込エラーです。"
        End Select

        ' On failure the popup keeps its error text during KSPDelay, and then the text moves to
        ' lblMessage, where Timer1 blinks it.
        If iGet1MRet Then
            Call KSPDelay(3)
            lblMessage.Text = FrmPopSts.NowMessage
        End If

        My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Beep)

        FrmPopSts.Close()

        BtnExit.Enabled = True
        Button5.Enabled = True

    End Sub

    ''' <summary>
    ''' Returns 0 when every day was received and both saves succeeded; -1 on the first timeout, -2
    ''' on an empty command or three failed waits, -3 when a save fails. Only a 0 or -3 result
    ''' reaches the save step.
    ''' </summary>
    Private Function DoGet1MEco(ByVal lCh As Long, ByVal lGetY As Long, ByVal lGetM As Long) As Integer
        '１ヶ月毎エコサーベイデータ取得

        'DoGet1MEco = 0:パラメーター正常終了
        '           = -1:タイムアウトエラー
        '          -2:その他のエラー
        '          -3:ファイル書込エラー

        Dim sToday As String = Format(Today.Year, "0000") & Format(Today.Month, "00") & Format(Today.Day, "00")
        Dim lToday As Long
        Dim lTodayM As Long
        Dim iToday As Integer

        Dim sGetInit As String
        Dim lGetDay As Long
        Dim iGet1Month As Integer
        Dim idx As Integer
        Dim iSaveRet As Integer

        Dim iRet As Integer = -1                    '戻り値
        Dim iBlockSize As Integer = 1               'ブロックサイズ(なぜか、１固定)

        ' Split from the yyyyMMdd string built from Today, so the current-month check below
        ' compares numbers.
        lToday = Val(Mid(sToday, 1, 4))             '今年
        lTodayM = Val(Mid(sToday, 5, 2))            '今月
        iToday = Val(Mid(sToday, 7, 2))                '今日

        ' The collected data is cleared once per month, before any day is requested.
        Call DoBeOneGetDataInitAndDatAreaClear()

        iGet1Month = KSPRetNumberOfDate(lGetY, lGetM)       '取得月の総日数

        ' For the current month only days up to today are requested, e.g. on the 15th, 15 days
        ' instead of 30 or 31.
        If (lGetM = lTodayM) And (lGetY = lToday) Then
            If iGet1Month > iToday Then
                iGet1Month = iToday                     '今月の場合、取得日数は当日まで
            End If
        End If

        FrmPopSts.TotalNum = iGet1Month
        FrmPopSts.NowNum = 0

        ' Reset so that, after the day loop, a channel number from 1 to 99 left in G_CH replaces
        ' lCh for saving.
        G_CH = 0    '2012.2.20

        For lGetDay = 1 To iGet1Month   '対象月のの日数
            ' Per-day state is reset before each command is sent and waited on.
            G_CurrentDate = lGetDay
            G_DatPhase = 0

            FrmPopSts.lblMessage2.Text = Format(lGetDay, "00")
            FrmPopSts.NowNum = G_CurrentDate

            Call KSPDoEvents()

            G_DataGetFlag = 0
            ' The command builder follows the radio mode chosen in Button5_Click.
            If RadioButton1.Checked = True Then
                sGetInit = DoMakeGLCommand(lCh, lGetY, lGetM, lGetDay)         '商品コード(日付は先頭日)
                Call DoDispCmdOnTitle(sGetInit)
            Else
                sGetInit = DoMakeRMCommand(lCh, lGetY, lGetM, lGetDay)         '商品コード(日付は先頭日)
                Call DoDispCmdOnTitle(sGetInit)
            End If

            ' A timeout (-1) aborts the whole month at once; any other nonzero wait result is
            ' retried up to three times, after which the month ends with -2.
            For idx = 1 To 3
                ' An empty command ends the month at once with -2, and nothing is saved.
                If sGetInit <> "" Then
                    Call FrmVelmelinEcoDataViewer.DoSendBeOneCommandFF(sGetInit)                            'データの取得(1ヶ月分全部)
                Else
                    iRet = -2
                    Return iRet
                End If

                iSaveRet = DoWaitUntilFlagChange(30)

                If iSaveRet = 0 Then
                    Exit For
                Else
                    If iSaveRet = -1 Then
                        iRet = -1
                        Return iRet
                    End If
                End If

            Next
            ' Reached only when all three tries returned a nonzero, non-timeout result.
            If iSaveRet <> 0 Then
                iRet = -2
                Return iRet
            End If

            Call KSPDoEvents()

            ' Shows the channel number held in G_CH after each day.
            txtCh.Text = Format(G_CH, "00")
        Next

        FrmPopSts.NowMessage = Format(lGetY, "0000") & "/" & Format(lGetM, "00") & "のデータを保存します。"
        Call KSPDoEvents()

        '保存(全部)
        If (G_CH >= 1) And (G_CH <= 99) Then
            lCh = G_CH
        End If

        ' The second save runs only if the first returns 0; a failure in either one gives -3.
        iSaveRet = DoSave1MEco(iBlockSize, lGetY, lGetM, lCh)
        If iSaveRet = 0 Then
            iSaveRet = DoSave1MEco2(iBlockSize, lGetY, lGetM, lCh)
        End If

        If iSaveRet = 0 Then
            iRet = 0
        Else
            iRet = -3
        End If

        DoGet1MEco = iRet
    End Function

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        'Form 終了.
        Timer1.Enabled = False
        Me.Close()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' An empty message clears the highlight; otherwise the background alternates yellow and
        ' transparent on each tick.
        If lblMessage.Text = "" Then
            lblMessage.BackColor = Color.Transparent
        Else
            If Loc_BlinkFlag = 0 Then
                Loc_BlinkFlag = 1
                lblMessage.BackColor = Color.Yellow
            Else
                Loc_BlinkFlag = 0
                lblMessage.BackColor = Color.Transparent
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reads channel, year and month from the test boxes, fetches one month through
    ''' DoGet1MonthData, and saves it with block size 1. G_CurrentDate receives the month value.
    ''' </summary>
    Private Sub BtnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTest.Click
        Dim lCh As Long
        Dim lY As Long
        Dim lM As Long
        Dim lBlocksize As Long
        Dim iRet As Integer

        '==================================
        '保存処理先テスト
        '==================================
        BtnTest.Enabled = False

        Call DoBeOneGetDataInitAndDatAreaClear()

        lBlocksize = 1
        lCh = Val(TextBox1.Text)
        lY = Val(TextBox2.Text)
        lM = Val(TextBox3.Text)
        G_CurrentDate = lM

        Call DoGet1MonthData(lBlocksize, lY, lM, lCh)       '１ヶ月データ取得


        iRet = DoSave1MEco(lBlocksize, lY, lM, lCh)

        BtnTest.Enabled = True

    End Sub

    ''' <summary>
    ''' Runs DoSave1MEco with fixed arguments: block size 1, year 2011, month 3, channel 2.
    ''' </summary>
    Public Sub DoTest()
        Dim iRet As Integer

        iRet = DoSave1MEco(1, 2011, 3, 2)

    End Sub
    ''' <summary>
    ''' Keeps the title text before the first "(" and appends the command in parentheses, e.g. "X
    ''' (TCP/IP ...)" with "CMD" becomes "X (CMD)", which replaces the connection text. A title that
    ''' starts with "(" falls back to a fixed Japanese title.
    ''' </summary>
    Private Sub DoDispCmdOnTitle(ByVal sCmd2Disp As String)
        Dim idx As Integer
        Dim sTempTitle As String
        Dim sTempTitle2 As String

        sTempTitle = Me.Text
        idx = InStr(sTempTitle, "(")

        If idx > 0 Then
            If idx > 1 Then
                sTempTitle2 = Mid(sTempTitle, 1, idx - 1)
            Else
                sTempTitle2 = "温度データ取得"
            End If
        Else
            sTempTitle2 = sTempTitle
        End If

        If sCmd2Disp <> "" Then
            Me.Text = Trim(sTempTitle2) & " (" & sCmd2Disp & ")"
        Else
            Me.Text = Trim(sTempTitle2)
        End If
    End Sub

    Private Sub DoSwitchingLanguage()
        '========================================================================
        'フォームに表示される文字列をスイッチング（多言語対応）

        If G_Language = 0 Then          '日本語
            Exit Sub
        End If

    End Sub


End Class
