''' <summary>
''' Fetches data one month at a time over a year/month range the user enters, and saves each month
''' once all of its days have arrived. Button5_Click walks the months from start to end and calls
''' DoGet1M for each one. DoGet1M sends one command per day, waits for each reply, retries where
''' needed, then saves and returns a status code. Button5_Click turns that code into a message on
''' the shared progress form FrmPopSts, and the first nonzero code stops the walk. Form load records
''' the base caption before DoInit extends it, and starts Timer1, which blinks lblMessage whenever
''' it holds text.
''' </summary>
Public Class FrmGetDmdData
    'ブリンクフラグ
    Private Loc_BlinkFlag As Integer = 0
    ''' <summary>
    ''' Holds the caption as designed, captured before DoInit appends the connection details, so the
    ''' suffix is never built onto an already extended caption.
    ''' </summary>
    Private Loc_BaseTitle As String

    Private Sub DoInit()


        Dim LocNowTime As Date = Now

        '色を設定
        Me.Icon = G_MyIcon
        Me.BackColor = G_bBackColoer
        Me.Label1.ForeColor = G_bForeColor
        Me.Label2.ForeColor = G_bForeColor
        Me.Label3.ForeColor = G_bForeColor
        Me.Label4.ForeColor = G_bForeColor
        Me.Label5.ForeColor = G_bForeColor
        Me.Label6.ForeColor = G_bForeColor
        Me.lblMessage.Text = ""

        '初期値設定
        txtYYYYFrom.Text = LocNowTime.Year
        txtMMFrom.Text = LocNowTime.Month
        txtYYYYTo.Text = LocNowTime.Year
        txtMMTo.Text = LocNowTime.Month

        ' The "(" test stops the connection suffix from being appended a second time if the
        ' caption already carries it.
        If InStr(Me.Text, "(") <= 0 Then
            Dim strSerial As String
            If G_TCP = True Then
                strSerial = "(TCP/IP " & Format$(G_SendIP, "") & " " & Format$(G_SendPortNo, "")
            Else
                strSerial = "(RS232C " & G_RS_Com & " " & G_RS_Disc
            End If
            ' The 30 seconds shown matches the wait passed to DoWaitUntilFlagChange for each daily
            ' command.
            strSerial = strSerial & " TimeOut:" & Format$(30, "") & "Sec)"
            Me.Text = Loc_BaseTitle & strSerial
        End If
    End Sub

    ''' <summary>
    ''' Returns 0 when every day got a 0 result and the save returned 0. Returns -1 on a timeout, -2
    ''' when the command is empty or a day fails three sends, and -3 when the save returns nonzero.
    ''' </summary>
    Private Function DoGet1M(lGetY As Long, lGetM As Long) As Integer

        Dim strNowY As String = Format$(Today.Year, "0000")
        Dim strNowM As String = Format$(Today.Month, "00")
        Dim strNowDD As String = Format$(Today.Day, "00")
        Dim strNow As String = strNowY & strNowM & strNowDD
        ' strNow is zero-padded YYYYMMDD, so characters 5-6 give the month and 7-8 the day as
        ' numbers.
        Dim nNowMM As Long = CLng(Val(Mid$(strNow, 5, 2)))
        Dim nNowDD As Integer = CInt(Val(Mid$(strNow, 7, 2)))
        Dim nWork As Integer
        Dim nRet As Integer
        Dim nMaxDD As Integer
        Dim i As Long
        Dim strGetCommand As String
        Dim nCurrent As Integer
        Dim nLeap As Long


        nRet = -1

        'データ取得初期化
        DoBeOneGetDataInitAndDatAreaClear()


        '１ヶ月分のデータを取得する

        '１．月の最大日数を求める
        nMaxDD = KSPRetNumberOfDate(lGetY, lGetM)

        '当月の場合１．最大値を当日までとする
        If lGetM = nNowMM And lGetY = Val(strNowY) Then
            ' For the current month the loop stops at today: in a 31-day month on day 15, nMaxDD
            ' becomes 15 and only 15 days are requested.
            If nMaxDD > nNowDD Then
                nMaxDD = nNowDD
            End If
        End If

        '進捗表示スタート！
        FrmPopSts.TotalNum = nMaxDD
        FrmPopSts.NowNum = 0

        ' The flag, 1 or 0, is passed to DoMakeDMDCommand with each day's request.
        If KSPIsLeapYear(lGetY) = True Then
            nLeap = 1
        Else
            nLeap = 0
        End If

        '２．月から日をＬｏｏｐ
        For i = 1 To nMaxDD
            '進捗表示
            G_CurrentDate = i
            G_DatPhase = 0

            ' NowNum mirrors the day number, so the progress count reaches TotalNum on the last
            ' day of the loop.
            FrmPopSts.NowNum = G_CurrentDate
            KSPDoEvents()

            'データ取得フラグの初期化
            G_DataGetFlag = 0
            'データ取得コマンド
            strGetCommand = DoMakeDMDCommand(nLeap, lGetY, lGetM, i)


            'コマンド送信
            nCurrent = 1
            Do
                If strGetCommand <> "" Then
                    '日データコマンド送信
                    'データ取得
                    FrmVelmelinDemandViewer.DoSendBeOneCommand(strGetCommand)
                Else
                    nRet = -2
                    GoTo Exit_Function
                End If

                'データ待ち(OK、NG)
                nWork = DoWaitUntilFlagChange(30)

                ' A result of 0 ends the retries for this day. A result of -1 (timeout) aborts the
                ' whole month. Any other result sends the same command again, up to three sends
                ' per day; a third such result ends the month with -2.
                If nWork = 0 Then Exit Do

                If nWork = -1 Then
                    nRet = -1 'タイムアウトの場合...
                    GoTo Exit_Function
                End If

                nCurrent = nCurrent + 1

            Loop While nCurrent <= 3

            ' A nonzero nWork here means all three sends were used without a 0 result.
            If nWork <> 0 Then
                nRet = -2
                GoTo Exit_Function
            End If

        Next i

        '保存譜書表示
        FrmPopSts.NowMessage = Format$(lGetY, "0000") & "/" & Format$(lGetM, "00") & "のデータを保存します。"
        KSPDoEvents()


        '保存する
        nWork = DoSave1MDemand(lGetY, lGetM)
        ' The save runs only after every day in the range was fetched; any earlier failure jumps
        ' past it.
        If nWork = 0 Then
            nRet = 0
        Else
            nRet = -3
        End If

Exit_Function:

        DoGet1M = nRet
    End Function


    ''' <summary>
    ''' Order matters: the caption is captured, then DoInit extends it, then Timer1 starts.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        Loc_BaseTitle = Me.Text

        'RS232Cのコメント設定を行う（暫定的）
        DoInitComSetting()

        ''画面関連初期化
        DoInit()

        'タイマーをスタートする
        Timer1.Enabled = True

    End Sub


    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        'データ取得ボタンを押すとデータを取得する
        '１．開始年月の設定取得
        '２．終了年月の設定取得
        '３．１日ずつLoopで取得(ｺｰﾙｽｸﾘｰﾝ)
        '４．データ保存(Excel形式で指定場所)

        '■ライセンスエラー->終了
        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) <> 0 Then Exit Sub

        Dim lGetYStart As Long = 0
        Dim lGetMStart As Long = 0
        Dim strGetFrom As String
        Dim strGetTo As String
        Dim lGetY As Long
        Dim lGetM As Long
        Dim lGetTotal As Long
        Dim lGetCount As Long
        Dim lGetYEnd As Long = 0
        Dim lGetMEnd As Long = 0

        Dim nRet As Integer

        strGetFrom = ""
        strGetTo = ""
        lGetY = 0
        lGetM = 0
        lGetTotal = 0
        lGetCount = 0
        nRet = 0


        'データ取得ボタン押下後データ取得中は押せなくする
        Button5.Enabled = False
        ' Both buttons stay disabled until the end of the handler, so no second fetch or close can
        ' start while the month loop is running.
        BtnEnd.Enabled = False
        lblMessage.Text = ""


        '１．開始年月の設定取得
        lGetYStart = Val(txtYYYYFrom.Text)
        ' Val returns 0 for text that does not begin with a number.
        lGetMStart = Val(txtMMFrom.Text)

        '２．終了年月の設定取得
        lGetYEnd = Val(txtYYYYTo.Text)
        lGetMEnd = Val(txtMMTo.Text)


        '■開始年月
        strGetFrom = Format$(lGetYStart, "0000") & Format$(lGetMStart, "00")
        '■終了年月
        strGetTo = Format$(lGetYEnd, "0000") & Format$(lGetMEnd, "00")
        '■全部のデータ数（月数）//1個増やすはInclude。
        lGetTotal = (lGetYEnd - lGetYStart) * 12 + (lGetMEnd - lGetMStart) + 1


        '進捗表示スタート！
        FrmPopSts.TotalNum = lGetTotal
        ' TotalNum is the inclusive month count: from month 11 of one year to month 2 of the next
        ' gives 12 + (2 - 11) + 1 = 4.
        FrmPopSts.NowNum = 0
        FrmPopSts.NowMessage = "データ取得を開始します。"
        FrmPopSts.Show()

Again:
        ' Both strings are zero-padded YYYYMM, so plain string comparison orders them by month,
        ' and the walk ends once strGetFrom passes strGetTo.
        If strGetTo < strGetFrom Then GoTo ExitSub

        lGetCount = lGetCount + 1

        '■取得エリア表示
        lGetY = Val(Mid$(strGetFrom, 1, 4))
        lGetM = Val(Mid$(strGetFrom, 5, 2))

        FrmPopSts.NowMessage = Format(lGetY, "0000") & "/" & Format$(lGetM, "00") & "のデータを取得します。"


        nRet = DoGet1M(lGetY, lGetM)

        ' Any nonzero code stops the walk, and the later months are not fetched.
        If nRet <> 0 Then
            'エラー発生
            GoTo ExitSub
        End If

        'フル帰宅
        If lGetM + 1 > 12 Then
            lGetM = 1
            lGetY = lGetY + 1
        Else
            lGetM = lGetM + 1
        End If

        strGetFrom = Format$(lGetY, "0000") & Format$(lGetM, "00")

        GoTo Again


ExitSub:

        '正常終了
        Select Case nRet
            Case 0
                ' The last fetched month is the end of the range.
                G_SelectY = Mid$(strGetTo, 1, 4) 'タイトル表示用
                G_SelectM = Mid$(strGetTo, 5, 2) 'タイトル表示用

                DoDMRead() '終わったら１回読み込み

                FrmPopSts.NowMessage = "データ取得を終了しました。"

            Case -1
                'エラー終了
                FrmPopSts.NowMessage = "データ取得中、タイムアウトエラーです。"

            Case -2
                'エラー終了
                FrmPopSts.NowMessage = "データ取得中、その他エラーです。"

            ' Catches -3 from DoGet1M.
            Case Else 'ファイル書込エラー
                'エラー終了
                FrmPopSts.NowMessage = "データ取得後、ファイル書込エラーです。"

        End Select

        If nRet <> 0 Then
            ' The error stays on the progress form through KSPDelay(3) before that form closes. It
            ' then moves to lblMessage, where Timer1 blinks it until the next fetch clears it.
            KSPDelay(3)
            Me.lblMessage.Text = FrmPopSts.NowMessage

        End If

        My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Beep)

        FrmPopSts.Close()


        Me.Button5.Enabled = True
        Me.BtnEnd.Enabled = True


    End Sub

    Private Sub BtnEnd_Click(sender As System.Object, e As System.EventArgs) Handles BtnEnd.Click

        Timer1.Enabled = False
        Me.Close()

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' An empty message resets the background, so a cleared label is never left yellow
        ' mid-blink.
        If Me.lblMessage.Text = "" Then
            Me.lblMessage.BackColor = Color.Transparent
            Exit Sub
        End If

        '点滅
        If Loc_BlinkFlag = 0 Then
            Loc_BlinkFlag = 1
            Me.lblMessage.BackColor = Color.Yellow
        Else
            Loc_BlinkFlag = 0
            Me.lblMessage.BackColor = Color.Transparent
        End If
    End Sub

    Private Sub BtnTest_Click(sender As Object, e As EventArgs) Handles BtnTest.Click
        '■テスト

        DoTest()

    End Sub

    Private Sub DoTest()
        Dim nRet As Integer

        ' Saves a fixed month directly without fetching, and the result code is not used.
        nRet = DoSave1MDemand(2011, 3)

    End Sub

End Class
