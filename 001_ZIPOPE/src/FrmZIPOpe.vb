' Runs as a command-line ZIP tool with a form: startup arguments are parsed into fields and
' checked against a passphrase. The arguments then choose one of four modes: archive one month, or
' one day, of eco data files per channel; zip a folder; add a single file; or show the form for
' its manual test buttons. In eco mode the Load handler sizes the form, fills the progress labels
' and starts a one-shot timer, and the timer tick runs the archive loop, shows the summary and
' exits. Archive work calls the DoARC_ routines in order: open, add a directory and the files, add
' the DMD file and a generated Readme, then close.
Imports ZIPOPE.ModEcoData

Public Class FrmZIPOpe
    Private Const C_Title As String = "ZIPOperation"
    Private Const C_Me As String = "ZIPOPE"

    ''' <summary>
    ''' The passphrase is compared with the switch value after it has been uppercased, so only an
    ''' all-uppercase constant can ever match. It is the word 004 (ModZIP.DoZIP_EcoData) passes.
    ''' </summary>
    Private Const C_NINSHOU_WORD As String = "YOUR_ZIP_PASSWORD2021"

    ''' <summary>
    ''' Number of arguments from KSPGetCommandLine; one argument opens the interactive form, more
    ''' starts an unattended run.
    ''' </summary>
    Private Loc_ParCount As Integer = 0

    ''' <summary>
    ''' Argument values with the two-character switch stripped: Z is the archive path, F a folder to
    ''' zip, A a single file, and E is parsed into the date fields below.
    ''' </summary>
    Private Loc_Aarg As String = ""
    Private Loc_Earg As String = ""
    Private Loc_Farg As String = ""
    Private Loc_Zarg As String = ""

    ''' <summary>
    ''' Set only by DoAnalyzeEarg; Loc_ParEcoFlag becomes 1 only when channel, year and month are
    ''' all in range, and Loc_ParDD stays 0 when no day was given.
    ''' </summary>
    Private Loc_ParEcoFlag As Integer = 0
    Private Loc_ParYYYY As Integer = 0
    Private Loc_ParMM As Integer = 0
    Private Loc_ParDD As Integer = 0
    Private Loc_ParCH As Integer = 0

    ''' <summary>
    ''' While zero, the timer tick shows the summary in FrmMessageBox before the process exits.
    ''' </summary>
    Private Loc_ParMSGBOX As Integer = 0

    Private Loc_bBackColor As Color = Color.FromArgb(64, 64, 90)

    ''' <summary>
    ''' Denominators for DoSetNewCount: bar 1 counts channels, bar 2 the days of the month.
    ''' </summary>
    Private Loc_ProgressBar1_MaxCount As Integer
    Private Loc_ProgressBar2_MaxCount As Integer
    Private Const C_SELECT_BAR1 As Integer = 1
    Private Const C_SELECT_BAR2 As Integer = 2

    Private Const C_SCREEN_HEIGHT_S As Integer = 322
    Private Const C_SCREEN_HEIGHT_L As Integer = 527

    ''' <summary>
    ''' Results of DoProcEcoDataZIP; they are reset at its start and read by the summary text and
    ''' the console line.
    ''' </summary>
    Private Loc_Cnt_All As Integer = 0
    Private Loc_Cnt_Done As Integer = 0
    Private Loc_Cnt_NoFile As Integer = 0
    Private Loc_Cnt_Lost As Integer = 0

    Private Loc_DMDCnt_Done As Integer = 0

    Private Loc_FirstTime As Integer
    ''' <summary>
    ''' Walks channels 1..Loc_ParCH and, within each, the days of the month (or only the requested
    ''' day), adding each existing eco file to the -Z archive, then the month's DMD file and a
    ''' Readme summary. It returns without building G_ResultDisp if the archive can't be opened, the
    ''' blank directory can't be added or the DMD add fails.
    ''' </summary>
    Private Sub DoProcEcoDataZIP()
        Dim i As Integer
        Dim j As Integer

        Dim ic As Integer
        Dim iyyyy As Integer
        Dim imm As Integer
        Dim idd As Integer

        Dim sZIP As String

        Dim idaysofmonth As Integer

        '(1)カウンタ設定
        ic = Loc_ParCH
        iyyyy = Loc_ParYYYY
        imm = Loc_ParMM
        idd = Loc_ParDD
        sZIP = Loc_Zarg

        ' Upper bound of the day loop; it is replaced by the requested day when one was given.
        idaysofmonth = KSPDaysInMonth(iyyyy, imm)

        Loc_Cnt_All = 0
        Loc_Cnt_Done = 0
        Loc_Cnt_NoFile = 0
        Loc_Cnt_Lost = 0

        Loc_DMDCnt_Done = 0

        '(2)ZIPファイル作成
        If DoARC_OpenZIP(sZIP) >= 0 Then
            Dim jfirst As Integer
            Dim jlast As Integer

            Dim kfirst As Integer

            jfirst = 1
            jlast = ic

            For j = jfirst To jlast
                ' With a day given, both loop bounds become that day, so day 15 adds at most one
                ' file per channel and Loc_Cnt_All ends equal to the channel count.
                kfirst = 1
                If idd > 0 Then
                    kfirst = idd
                    idaysofmonth = idd
                End If

                ' The directory entry is added once, before the first channel's files; a failure
                ' closes the archive and aborts the whole run.
                If j = jfirst Then
                    If DoARC_AddBlankDIR2ZIP(DoRetEcoFolderFullpathInZIP(iyyyy, jlast)) < 0 Then
                        DoARC_CloseZIP()
                        Exit Sub
                    End If
                End If

                For i = kfirst To idaysofmonth
                    Loc_Cnt_All += 1

                    Dim s1 As String
                    Dim s2 As String

                    s1 = DoRetEcoFileFullpath(iyyyy, imm, i, j)
                    s2 = DoRetEcoFileFullpathInZIP(iyyyy, imm, i, j)

                    ' A nonzero result is counted as a missing file, matching the = 0 existence
                    ' test used for the DMD file below; progress bar 2 advances only when an add
                    ' was attempted.
                    If KSPFileIsExist(s1) Then
                        Loc_Cnt_NoFile += 1
                    Else

                        If DoARC_AddFile2ZIP(s2, s1) < 0 Then
                            Loc_Cnt_Lost += 1
                        Else
                            Loc_Cnt_Done += 1
                        End If

                        DoSetNewCount(C_SELECT_BAR2, i)
                        Me.Refresh()

                    End If

                Next
                ' Updated after all days of channel j; with 3 channels and j = 2 the bar shows
                ' (2/3) and 66 percent.
                DoSetNewCount(C_SELECT_BAR1, j)
            Next

            Dim sDMDFullName As String
            Dim sDMDFullNameInZIP As String
            sDMDFullName = DoRetDMDFileFullpath(iyyyy, imm)
            ' The DMD file goes directly under the archive's top directory, not into a channel
            ' folder.
            sDMDFullNameInZIP = G_EcoData_TopMostDirInZIP & DoRetDMDFileName(iyyyy, imm)

            ' A missing DMD file is skipped, leaving Loc_DMDCnt_Done at 0; a failed add closes the
            ' archive before the Readme is written.
            If KSPFileIsExist(sDMDFullName) = 0 Then
                If DoARC_AddFile2ZIP(sDMDFullNameInZIP, sDMDFullName) < 0 Then
                    Loc_DMDCnt_Done = 0
                    DoARC_CloseZIP()
                    Exit Sub
                Else
                    Loc_DMDCnt_Done = 1
                End If

            End If

            ' The same summary becomes both the dialog text and the Readme content.
            G_ResultDisp = lblTTL.Text & vbCrLf & vbCrLf &
                      "全Ecoファイル数" & Loc_Cnt_All.ToString & vbCrLf &
                      "ZIP化したファイル数＝" & Loc_Cnt_Done.ToString & vbCrLf &
                      "存在しないファイル数＝" & Loc_Cnt_NoFile.ToString & vbCrLf &
                      "ZIP化できなかったファイル数＝" & Loc_Cnt_Lost.ToString & vbCrLf &
                      "ZIP化したDMDファイル数＝" & Loc_DMDCnt_Done.ToString & vbCrLf
            ' Added before closing, so the archive carries its own counts.
            DoARC_AddOwnNewFile2ZIP(G_EcoData_TopMostDirInZIP & "Readme.TXT", G_ResultDisp)

            DoARC_CloseZIP()

        End If

    End Sub
    ''' <summary>
    ''' Clears the process message that is later written to the console.
    ''' </summary>
    Private Sub DoInit()
        G_ProcMsg = ""
        Loc_FirstTime = 1

        Init(C_Me)
    End Sub
    ''' <summary>
    ''' Returns every parsed value to its default, so a new parse starts from zeros and empty
    ''' strings.
    ''' </summary>
    Private Sub DoInitLocalVar()
        Loc_ParCount = 0

        Loc_Aarg = ""
        Loc_Earg = ""
        Loc_Farg = ""
        Loc_Zarg = ""

        Loc_ParEcoFlag = 0
        Loc_ParYYYY = 0
        Loc_ParMM = 0
        Loc_ParDD = 0
        Loc_ParCH = 0

    End Sub
    ''' <summary>
    ''' Returns True only when a -P or /P argument matches the passphrase and, if more than one
    ''' argument was given, a -Z archive path is also present. Arguments shorter than three
    ''' characters, or not starting with - or /, are ignored, and a repeated switch overwrites the
    ''' earlier value. Example: "-E0320210615" yields switch E and value "0320210615".
    ''' </summary>
    Private Function DoGetStartupParameter() As Boolean
        Const C_CMDLINE_FIRSTCHAR As String = "-"
        Const C_CMDLINE_FIRSTCHAR2 As String = "/"
        Dim i As Integer

        Dim bParNinsou As Boolean = False

        Dim sFirstChar As String
        Dim sSecondChar As String
        Dim sParValue As String

        DoInitLocalVar()

        Loc_ParCount = KSPGetCommandLine()
        ' End terminates the process, so the Return after it is never reached.
        If Loc_ParCount < 1 Then
            End
            Return (bParNinsou)
        End If

        For i = 1 To Loc_ParCount

            If KSD_Cmd(i).Length < 3 Then
                Continue For
            End If
            ' File paths (-A, -F, -Z) keep their case; the passphrase is compared uppercased.
            sParValue = KSD_Cmd(i).Substring(2, KSD_Cmd(i).Length - 2)

            '最初の文字のチェック
            sFirstChar = KSD_Cmd(i).Substring(0, 1)
            If sFirstChar <> C_CMDLINE_FIRSTCHAR And sFirstChar <> C_CMDLINE_FIRSTCHAR2 Then
                Continue For
            End If

            sSecondChar = KSD_Cmd(i).Substring(1, 1).ToUpper
            Select Case sSecondChar
                Case "A"
                    Loc_Aarg = sParValue
                Case "E"
                    Loc_Earg = sParValue
                    DoAnalyzeEarg(Loc_Earg)
                Case "F"
                    Loc_Farg = sParValue
                Case "P"
                    If sParValue.ToUpper <> C_NINSHOU_WORD Then
                        Continue For
                    Else
                        bParNinsou = True
                    End If
                Case "Z"
                    Loc_Zarg = sParValue
            End Select
        Next

        ' A lone passphrase argument is enough to open the form; any unattended run also needs a
        ' target archive.
        If Loc_ParCount <> 1 Then
            If Loc_Zarg = "" Then
                bParNinsou = False
            End If
        End If

        Return (bParNinsou)
    End Function
    Private Sub DoInitScreen()
        lblTTL.Text = ""
        lblTTLProgress1.Text = ""
        lblTTLProgress2.Text = ""

        lblProgress1.Text = ""
        lblProgress2.Text = ""

        DoDispTitle()
    End Sub
    Private Sub DoDispTitle()
        Me.Text = C_Title & " Ver.1.0.0"
    End Sub
    Private Sub FrmZIPOpe_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' A negative result means another instance was detected, and End quits at once.
        If KSPCheckDuplicateRun() < 0 Then
            End
            Return
        End If

        DoInit()
        DoInitScreen()

        ' A failed or missing passphrase ends the process without any message.
        If Not (DoGetStartupParameter()) Then
            End
            Exit Sub
        End If

        ' Eco mode: the form is shown small, on top and with buttons disabled, and the work is
        ' deferred to the timer so the form can paint first.
        If Loc_ParEcoFlag Then
            Dim sMsg As String

            Me.WindowState = FormWindowState.Normal
            Me.Height = C_SCREEN_HEIGHT_S
            KSPCenterForm(Me)

            Me.TopMost = True

            DoCOntrolEnableDisable(False)

            sMsg = "エコデータ " & Loc_ParYYYY.ToString("0000") &
                    "/" & Loc_ParMM.ToString("00")
            If Loc_ParDD > 0 Then
                sMsg = sMsg & "/" & Loc_ParDD.ToString("00")
            End If
            lblTTL.Text = sMsg

            lblTTLProgress1.Text = "Channel"
            lblTTLProgress2.Text = "Day"

            lblProgress1.Text = ""
            lblProgress2.Text = ""

            Loc_ProgressBar1_MaxCount = Loc_ParCH
            ' Uses days in the month, not the requested day, so a single-day run for day 15 in a
            ' 30-day month shows (15/30) and 50 percent.
            Loc_ProgressBar2_MaxCount = KSPDaysInMonth(Loc_ParYYYY, Loc_ParMM)

            DoSetNewCount(C_SELECT_BAR1, 0)
            DoSetNewCount(C_SELECT_BAR2, 0)

            Me.Refresh()

            ' Gives the form 400 ms to paint before the tick starts the work.
            tmrOneTime.Interval = 400
            tmrOneTime.Enabled = True

            Exit Sub
        End If

        If Loc_ParCount = 1 Then
            Me.WindowState = FormWindowState.Normal
            KSPCenterForm(Me)
            Exit Sub
        End If

        ' Folder zipping wins over the single-file add when both -F and -A are given; with
        ' neither, nothing is archived and the process still writes G_ProcMsg and ends.
        If Loc_Farg <> "" Then
            DoMakeZip_byDIR(Loc_Farg, Loc_Zarg)
        Else
            If Loc_Aarg <> "" Then
                DoARC_AddFile2ZIP1__(Loc_Zarg, Loc_Aarg)
            End If
        End If

        Console.Write(G_ProcMsg)
        End

    End Sub

    Private Sub tmrOneTime_Tick(sender As Object, e As EventArgs) Handles tmrOneTime.Tick
        ' Disabled first so the tick runs only once.
        tmrOneTime.Enabled = False
        DoProcEcoDataZIP()
        If Loc_ParMSGBOX = 0 Then
            G_IF_Msg = G_ResultDisp
            Dim fr As FrmMessageBox = New FrmMessageBox
            fr.ShowDialog()
            fr.Dispose()
        End If
        ' The console line is "done,all", for example "28,30", written just before the process
        ' ends.
        G_ProcMsg = Loc_Cnt_Done.ToString & "," & Loc_Cnt_All.ToString
        Console.Write(G_ProcMsg)
        End
    End Sub

    ''' <summary>
    ''' Manual test with fixed source and target paths; the button stays disabled during the call so
    ''' it can't be clicked again mid-run.
    ''' </summary>
    Private Sub btnMakeZip_Click(sender As Object, e As EventArgs) Handles btnMakeZip.Click
        Dim sFromDIR As String = "C:\GRP01\EC1"
        Dim sToZipFullpath As String = "C:\TEMP\GRP01EC1.zip"

        btnMakeZip.Enabled = False

        DoMakeZip_byDIR(sFromDIR, sToZipFullpath)
        btnMakeZip.Enabled = True
    End Sub

    ''' <summary>
    ''' Manual extraction test with fixed paths; the button is disabled while it runs.
    ''' </summary>
    Private Sub btnExtractZIP_Click(sender As Object, e As EventArgs) Handles btnExtractZIP.Click
        Dim sFromDIR As String = "C:\TEMP\GRP01EC1.zip"
        Dim sToExtractDirPath As String = "C:\TEMP"

        btnExtractZIP.Enabled = False

        DoExtractZip(sFromDIR, sToExtractDirPath)
        btnExtractZIP.Enabled = True
    End Sub

    ''' <summary>
    ''' Manual test of the archive call sequence using a fixed year and month and two channel/day
    ''' pairs; it runs only when the first source file exists.
    ''' </summary>
    Private Sub btnMakeZIPEcoData_Click(sender As Object, e As EventArgs) Handles btnMakeZIPEcoData.Click
        Dim iret As Integer = 0
        Dim iyyyy As Integer = 2021
        Dim imm As Integer = 6

        Dim isel As Integer

        Dim sFromFile1dot1 As String
        Dim sFromFile1dot2 As String

        Dim sToZipFullpath As String = "C:\TEMP\TEST.ZIP"

        Dim sToFolderFullpath1dot1 As String
        Dim sToFileFullpath1dot1 As String

        Dim sToFolderFullpath1dot2 As String
        Dim sToFileFullpath1dot2_BIS As String

        Dim ich As Integer
        Dim idd As Integer

        idd = 1
        ich = 1
        sFromFile1dot1 = DoRetEcoFileFullpath(iyyyy, imm, ich, idd)

        sToFolderFullpath1dot1 = DoRetEcoFolderFullpathInZIP(iyyyy, idd)
        sToFileFullpath1dot1 = DoRetEcoFileFullpathInZIP(iyyyy, imm, ich, idd)

        idd = 2
        ich = 2
        sFromFile1dot2 = DoRetEcoFileFullpath(iyyyy, imm, ich, idd)

        sToFolderFullpath1dot2 = DoRetEcoFolderFullpathInZIP(iyyyy, idd)
        sToFileFullpath1dot2_BIS = DoRetEcoFileFullpathInZIP(iyyyy, imm, ich, idd)

        If KSPFileIsExist(sFromFile1dot1) = 0 Then
            MsgBox(sFromFile1dot1 & vbCrLf & sToFolderFullpath1dot1 & vbCrLf & sToFileFullpath1dot1 & vbCrLf, vbOKOnly, Me.Text)
            ' isel is fixed at 2, so the step-by-step path runs and case 1 is not taken.
            isel = 2


            Select Case isel
                Case 1
                    iret = DoAddFileWithDIR2ZIP(sToZipFullpath, sToFolderFullpath1dot1, sToFileFullpath1dot1, sFromFile1dot1)
                Case 2
                    iret = DoARC_OpenZIP(sToZipFullpath)
                    If iret < 0 Then
                        ' Each step has its own negative code (-11 open, -12/-13 directories,
                        ' -21/-22 files), shown in the DEBUG2 box together with G_ZIPErrMsg.
                        iret = -11
                        GoTo EndofZIPPROC_TEST
                    End If

                    iret = DoARC_AddBlankDIR2ZIP(sToFolderFullpath1dot1)    'フォルダ作成(区切り文字付き)
                    If iret < 0 Then
                        iret = -12
                        GoTo EndofZIPPROC_TEST
                    End If

                    iret = DoARC_AddBlankDIR2ZIP(sToFolderFullpath1dot2)    'フォルダ作成
                    If iret < 0 Then
                        iret = -13
                        GoTo EndofZIPPROC_TEST
                    End If

                    iret = DoARC_AddFile2ZIP(sToFileFullpath1dot1, sFromFile1dot1)
                    If iret < 0 Then
                        iret = -21
                        GoTo EndofZIPPROC_TEST
                    End If

                    iret = DoARC_AddFile2ZIP(sToFileFullpath1dot2_BIS, sFromFile1dot2)
                    If iret < 0 Then
                        iret = -22
                        GoTo EndofZIPPROC_TEST
                    End If

                    DoARC_CloseZIP()
EndofZIPPROC_TEST:

            End Select
            MsgBox("RET=" & iret.ToString & ":" & G_ZIPErrMsg, vbOKOnly, "DEBUG2")

        End If

    End Sub

    ''' <summary>
    ''' Shows "(n/max)" and sets the bar to n*100\max using integer division, clamped to 100; a max
    ''' of 0 shows a full bar instead of dividing by zero.
    ''' </summary>
    Private Sub DoSetNewCount(ByVal intSelectBar As Integer, ByVal intNewCnt As Integer)

        Dim iValue As Integer

        If intSelectBar = C_SELECT_BAR1 Then
            lblProgress1.Text = "(" & intNewCnt.ToString & "/" & Loc_ProgressBar1_MaxCount.ToString & ")"

            If Loc_ProgressBar1_MaxCount > 0 Then
                iValue = (intNewCnt * 100) \ Loc_ProgressBar1_MaxCount
            Else
                iValue = 100
            End If
            If iValue > 100 Then
                iValue = 100
            End If
            KSPSetProgressBarValue(ProgressBar1, iValue)
        Else
            lblProgress2.Text = "(" & intNewCnt.ToString & "/" & Loc_ProgressBar2_MaxCount.ToString & ")"

            If Loc_ProgressBar2_MaxCount > 0 Then
                iValue = (intNewCnt * 100) \ Loc_ProgressBar2_MaxCount
            Else
                iValue = 100
            End If
            If iValue > 100 Then
                iValue = 100
            End If
            KSPSetProgressBarValue(ProgressBar2, iValue)

        End If

    End Sub

    ''' <summary>
    ''' Parses the E value as two digits of channel, four of year, two of month and an optional two
    ''' of day. Example: "0320210615" gives channel 3, year 2021, month 6, day 15. Val turns
    ''' non-numeric text into 0, which then fails the range checks.
    ''' </summary>
    Private Sub DoAnalyzeEarg(ByVal sEARG As String)
        Const C_CH_IDX As Integer = 0
        Const C_CH_LEN As Integer = 2
        Const C_YYYY_IDX As Integer = 2
        Const C_YYYY_LEN As Integer = 4
        Const C_MM_IDX As Integer = 6
        Const C_MM_LEN As Integer = 2
        Const C_DD_IDX As Integer = 8
        Const C_DD_LEN As Integer = 2

        Loc_ParEcoFlag = 0
        Loc_ParYYYY = 0
        Loc_ParMM = 0
        Loc_ParDD = 0
        Loc_ParCH = 0

        ' Any other length leaves every value at 0 and the flag off.
        If sEARG.Length = 8 Or sEARG.Length = 10 Then
            Loc_ParCH = Val(sEARG.Substring(C_CH_IDX, C_CH_LEN))
            Loc_ParYYYY = Val(sEARG.Substring(C_YYYY_IDX, C_YYYY_LEN))
            Loc_ParMM = Val(sEARG.Substring(C_MM_IDX, C_MM_LEN))

            If sEARG.Length = 10 Then
                Loc_ParDD = Val(sEARG.Substring(C_DD_IDX, C_DD_LEN))
                ' An out-of-range day leaves the flag at 0 even though channel, year and month are
                ' already stored.
                If Loc_ParDD < 1 Or Loc_ParDD > 31 Then
                    Exit Sub
                End If
            End If

            ' The flag is set only for channel 1..99, year 2000..2999 and month 1..12; a day past
            ' the month's end is not checked here.
            If Loc_ParCH < 1 Or Loc_ParCH > 99 Then
            Else
                If Loc_ParYYYY < 2000 Or Loc_ParYYYY > 2999 Then
                Else
                    If Loc_ParMM < 1 Or Loc_ParMM > 12 Then
                    Else
                        Loc_ParEcoFlag = 1
                    End If
                End If
            End If

        End If

    End Sub
    ''' <summary>
    ''' Locks or unlocks the three test buttons; the eco run calls it with False.
    ''' </summary>
    Private Sub DoCOntrolEnableDisable(ByVal bOnOff As Boolean)

        btnMakeZip.Enabled = bOnOff
        btnMakeZIPEcoData.Enabled = bOnOff
        btnExtractZIP.Enabled = bOnOff

    End Sub
End Class
