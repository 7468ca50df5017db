' Event handlers for the main eco data viewer form: date navigation, graph and list view
' switching, the menu and toolbar commands, and a timed automatic reload. Most commands follow one
' pattern: call DoCheckReadHaita and stop on a negative result, set G_ReadOKFlag ON, do the work
' (often a modal dialog), then set the flag OFF or hand off to BtnDateSelect_Click.
' BtnDateSelect_Click is the central reload path. It copies the picker date into G_SelectY,
' G_SelectM and G_SelectD, calls DoReadEcoFile, and repaints PictureBox1. Because it disables
' BtnDateSelect while it runs, the repeated "If BtnDateSelect.Enabled Then PerformClick" checks
' skip a reload while another is in progress. Option Compare Text makes string "=" comparisons
' here, such as the "READ_START" test, ignore case.
Option Compare Text

Imports System.IO
Imports Excel = Microsoft.Office.Interop.Excel

Imports Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.Drawing

Partial Public Class FrmVelmelinEcoDataViewer
    Inherits System.Windows.Forms.Form

#Region "画面項目イベント"
    ''' <summary>
    ''' Moves the picker back one step for the current graph type, then reloads. Type 0 moves back
    ''' one day, types 2 and 6 move to the first day of the previous month, and any other type
    ''' leaves the date unchanged but still reloads. Example for type 0 on 2024/03/01: the day
    ''' becomes 0, so the month becomes 2, and DaysInMonth(2024, 2) = 29 gives 2024/02/29. Example
    ''' for type 2 on 2024/01/15: the result is 2023/12/01.
    ''' </summary>
    Private Sub btnFormer_Click(sender As Object, e As System.EventArgs) Handles btnFormer.Click
        Dim strDate As String
        Dim wDate As Date
        Dim intMonth As Integer
        Dim intDay As Integer
        Dim intYear As Integer
        Dim intDaysInYear As Integer

        ' The parts are read by fixed positions (year at 0, month at 5, day at 8), so any text
        ' that is not ten characters long ends the handler without a change.
        strDate = DateTimePicker1.Value.ToString("yyyy/MM/dd")
        If (strDate.Length <> 10) Then
            Exit Sub
        End If
        intYear = Val(strDate.Substring(0, 4))
        intMonth = Val(strDate.Substring(5, 2))
        intDay = Val(strDate.Substring(8, 2))
        wDate = New Date(intYear, intMonth, intDay)
        ' intDaysInYear holds the day count of the picker's month. It is recomputed for the
        ' earlier month when the day goes below 1.
        intDaysInYear = DateTime.DaysInMonth(wDate.Year, wDate.Month)
        Select Case Loc_MyDispGraphType
            Case 0
                intDay = intDay - 1
                If (intDay < 1) Then
                    intMonth = intMonth - 1
                    If (intMonth < 1) Then
                        intMonth = 12
                        intYear = intYear - 1
                    End If
                    intDaysInYear = DateTime.DaysInMonth(intYear, intMonth)
                    intDay = intDaysInYear
                End If
            Case 2
                intDay = 1
                intMonth = intMonth - 1
                If (intMonth < 1) Then
                    intMonth = 12
                    intYear = intYear - 1
                End If
            Case 6
                intDay = 1
                intMonth = intMonth - 1
                If (intMonth < 1) Then
                    intMonth = 12
                    intYear = intYear - 1
                End If
        End Select


        ' The new date is set only when no reload is running, because BtnDateSelect is disabled
        ' for the length of BtnDateSelect_Click.
        If (BtnDateSelect.Enabled = True) Then
            ' The date is rebuilt as zero-padded "yyyy/MM/dd" text and parsed with
            ' Convert.ToDateTime, which uses the current culture.
            DateTimePicker1.Value = Convert.ToDateTime(intYear.ToString("0000") & "/" & intMonth.ToString("00") & "/" & intDay.ToString("00"))
            BtnDateSelect.PerformClick()
        End If

    End Sub

    ''' <summary>
    ''' Mirror of btnFormer_Click going forward. Type 0 adds one day and rolls over at the end of
    ''' the month, and types 2 and 6 jump to the first day of the next month. Example for type 0 on
    ''' 2023/12/31: the day becomes 32, which is more than 31, so the result is 2024/01/01. Example
    ''' for type 6 on 2024/12/20: the result is 2025/01/01. Other types reload the same date.
    ''' </summary>
    Private Sub btnNext_Click(sender As Object, e As System.EventArgs) Handles btnNext.Click
        Dim strDate As String
        Dim wDate As Date
        Dim intMonth As Integer
        Dim intDay As Integer
        Dim intYear As Integer
        Dim intDaysInYear As Integer

        strDate = DateTimePicker1.Value.ToString("yyyy/MM/dd")
        If (strDate.Length <> 10) Then
            Exit Sub
        End If
        intYear = Val(strDate.Substring(0, 4))
        intMonth = Val(strDate.Substring(5, 2))
        intDay = Val(strDate.Substring(8, 2))
        wDate = New Date(intYear, intMonth, intDay)
        ' The day count of the current month is the rollover limit for type 0. Example: 2023/02/28
        ' gives 29 > 28, so the result is 2023/03/01.
        intDaysInYear = DateTime.DaysInMonth(wDate.Year, wDate.Month)

        Select Case Loc_MyDispGraphType
            Case 0
                intDay = intDay + 1
                If (intDay > intDaysInYear) Then
                    intDay = 1
                    intMonth = intMonth + 1
                    If (intMonth > 12) Then
                        intMonth = 1
                        intYear = intYear + 1
                    End If
                End If
            Case 2
                intDay = 1
                intMonth = intMonth + 1
                If (intMonth > 12) Then
                    intMonth = 1
                    intYear = intYear + 1
                End If
            Case 6
                intDay = 1
                intMonth = intMonth + 1
                If (intMonth > 12) Then
                    intMonth = 1
                    intYear = intYear + 1
                End If
        End Select

        If (BtnDateSelect.Enabled = True) Then
            DateTimePicker1.Value = Convert.ToDateTime(intYear.ToString("0000") & "/" & intMonth.ToString("00") & "/" & intDay.ToString("00"))
            BtnDateSelect.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Reloads and redraws the data for the picked date. A negative DoCheckReadHaita result aborts
    ''' the reload. The handler sets G_ReadOKFlag ON for the whole read and OFF at the end, which
    ''' also stops the timer-driven read in TimDispDayTime_Tick from starting while this one runs.
    ''' </summary>
    Private Sub BtnDateSelect_Click(sender As Object, e As System.EventArgs) Handles BtnDateSelect.Click

        If (DoCheckReadHaita() < 0) Then Exit Sub
        G_ReadOKFlag = C_FLAG_ON

        ' The navigation buttons are only touched when visible, so a hidden button stays as it
        ' was.
        If (btnFormer.Visible = True) Then
            btnFormer.Enabled = False
        End If
        If (btnNext.Visible = True) Then
            btnNext.Enabled = False
        End If
        ' All inputs that could start another reload or open a dialog are disabled while the read
        ' runs on the UI thread. The handler itself relies on BtnDateSelect being disabled to skip
        ' nested PerformClick calls.
        ToolStrip1.Enabled = False
        MenuStrip1.Enabled = False
        BtnDateSelect.Enabled = False
        DateTimePicker1.Enabled = False
        ' Centers the wait label vertically over the graph. Refresh paints it at once, because the
        ' read that follows blocks the message loop.
        txtWAIT.Top = PictureBox1.Top + (PictureBox1.Height / 2) - (txtWAIT.Height / 2)
        txtWAIT.Visible = True
        txtWAIT.Refresh()

        ' DoReadEcoFile is called after these three zero-padded strings are set from the picker.
        ' Example: 2024-03-05 gives "2024", "03", "05".
        G_SelectY = DateTimePicker1.Value.Year.ToString("0000")
        G_SelectM = DateTimePicker1.Value.Month.ToString("00")
        G_SelectD = DateTimePicker1.Value.Day.ToString("00")
        DoReadEcoFile()
        ' Refresh raises PictureBox1_Paint, which draws the graph and calls DoDyspDataEco, so
        ' DoDyspDataEco runs once in Paint and again on the next line.
        PictureBox1.Refresh()
        DoDyspDataEco()

        txtWAIT.Visible = False
        ' Controls are re-enabled in roughly reverse order. G_ReadOKFlag goes OFF last.
        If (btnFormer.Visible = True) Then
            btnFormer.Enabled = True
        End If
        If (btnNext.Visible = True) Then
            btnNext.Enabled = True
        End If
        BtnDateSelect.Enabled = True
        DateTimePicker1.Enabled = True
        MenuStrip1.Enabled = True
        ToolStrip1.Enabled = True
        G_ReadOKFlag = C_FLAG_OFF

    End Sub

    ''' <summary>
    ''' Opens FrmDataSepalate modally. It has no Handles clause.
    ''' </summary>
    Private Sub BtnDataSeparate_Click(sender As Object, e As System.EventArgs)
        FrmDataSepalate.ShowDialog()
    End Sub


    Private Sub BtnTest_Click(sender As Object, e As System.EventArgs) Handles BtnTest.Click

        ' Shows the results of DoGetWeekHeadDate and DoGetWeekNum for the current time in two
        ' message boxes.
        MsgBox(DoGetWeekHeadDate(Now))
        MsgBox(DoGetWeekNum(Now))

    End Sub


    ''' <summary>
    ''' Graph-type codes passed to clGlaph.DoSetGraphType match those the View menu handlers store
    ''' in Loc_MyDispGraphType: 0 day, 1 week, 2 month, 3 year.
    ''' </summary>
    Private Sub BtnDay_Click(sender As Object, e As System.EventArgs)
        clGlaph.DoSetGraphType(0)
        If (BtnDateSelect.Enabled = True) Then
            BtnDateSelect.PerformClick()
        End If
    End Sub

    Private Sub BtnWeek_Click(sender As Object, e As System.EventArgs)
        clGlaph.DoSetGraphType(1)
        If (BtnDateSelect.Enabled = True) Then
            BtnDateSelect.PerformClick()
        End If
    End Sub

    Private Sub BtnYear_Click(sender As Object, e As System.EventArgs)
        clGlaph.DoSetGraphType(3)
        If (BtnDateSelect.Enabled = True) Then
            BtnDateSelect.PerformClick()
        End If
    End Sub

    Private Sub btnMonth_Click(sender As Object, e As System.EventArgs)
        clGlaph.DoSetGraphType(2)
        If (BtnDateSelect.Enabled = True) Then
            BtnDateSelect.PerformClick()
        End If
    End Sub

    Private Sub FrmVelmeLinEcoDataViewer_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Every exit command calls Me.Close, so this end-of-run log entry is written however the
        ' form is closed.
        KSPLogging(GC_END_MSG)
    End Sub

    ''' <summary>
    ''' Startup sequence. It sets the title and icons, starts the one-second clock timer, builds the
    ''' tree, runs the COM, Excel-output, viewer and language initialisers, sets menu visibility,
    ''' lays out the controls, and sets the picker date. The first data read is not done here:
    ''' tmrOneTime fires one second later to select the month graph and reload, after the form has
    ''' been shown.
    ''' </summary>
    Private Sub FrmVelmeLinEcoDataViewer_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        Me.Text = G_SYS_SPLASH_NAME_ECO
        Me.Text = Me.Text & G_ECO_Version
        ' The tray icon's tooltip reuses the full title, product name plus version.
        NotifyIcon1.Text = Me.Text
        NotifyIcon1.Icon = G_MyIcon
        Me.Icon = G_MyIcon

        G_StsBarSize = 0
        G_ToolStripSize = ToolStrip1.Height

        TimDispDayTime.Interval = 1000
        TimDispDayTime.Enabled = True
        Stlbl1.Text = ""

        DoInitTreeView()
        TreeView1.ExpandAll()

        DoCOM_Init()
        DoInitExcelOut()

        DoDemandEcoViewerInit(C_Me, GC_APPLI_LICENSE_03ECV)
        Call DoInitLanguage()
        Call DoInitLanguage_Default()
        Call DoInitScreen_ColorSPECIAL()
        Call DoSwitchingLanguage()

        ' With menu options on, six items are made visible. With them off, only the Graph and
        ' ViewList items are hidden, and the other four keep their designer state.
        If (G_SYS_MENUOPT = C_MENUOPTIONS_USE) Then
            GraphToolStripMenuItem.Visible = True
            ViewListToolStripMenuItem.Visible = True
            データ取得ToolStripMenuItem.Visible = True
            通信選択ToolStripMenuItem.Visible = True
            ComSettingToolStripMenuItem.Visible = True
            LAN設定ToolStripMenuItem1.Visible = True
        Else
            GraphToolStripMenuItem.Visible = False
            ViewListToolStripMenuItem.Visible = False
        End If

        ' OneDayDataToUpCsvToolStripMenuItem is only made visible in debug mode; otherwise it
        ' keeps its designer state.
        If (G_DebugFlag = C_OPTION_ENABLE) Then
            MenteToolStripMenuItem.Visible = True
            OneDayDataToUpCsvToolStripMenuItem.Visible = True
        Else
            MenteToolStripMenuItem.Visible = False
        End If


        DoLocateControlWhenReSize()

        ' The picker starts at DoGetMyDate rather than at today's date.
        DateTimePicker1.Value = DoGetMyDate()

        tmrOneTime.Interval = 1000
        tmrOneTime.Enabled = True
        DoDispTitle()

        KSPLogging(GC_START_MSG)

    End Sub

    ''' <summary>
    ''' Keeps the right-aligned date controls in place and redraws the graph at the new size.
    ''' </summary>
    Private Sub FrmVelmeLinEcoDataViewer_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        DoLocateControlWhenReSize()
        PictureBox1.Refresh()
        DoDyspDataEco()
    End Sub
    ''' <summary>
    ''' Chains controls from right to left, starting 15 pixels inside the form's right edge. Example
    ''' with a form width of 1000, BtnDateSelect width 75, picker width 120 and next and previous
    ''' button widths 30: BtnDateSelect.Left = 910, picker 790, btnNext 760, btnFormer 730, and
    ''' btnSaveGraph sits 2 pixels further left of btnFormer.
    ''' </summary>
    Private Sub DoLocateControlWhenReSize()
        BtnDateSelect.Left = Me.Width - BtnDateSelect.Width - 15
        DateTimePicker1.Left = BtnDateSelect.Left - DateTimePicker1.Width
        btnNext.Left = DateTimePicker1.Left - btnNext.Width
        btnFormer.Left = btnNext.Left - btnFormer.Width
        btnSaveGraph.Left = btnFormer.Left - btnSaveGraph.Width - 2
    End Sub

    Private Sub PictureBox1_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint
        ' G_Use30 = 1 selects the DrawGraphEco2 renderer; any other value uses DrawGraphEco. Both
        ' get the same arguments.
        If (G_Use30 = 1) Then
            clGlaph.DrawGraphEco2(1, PictureBox1, e)
        Else
            clGlaph.DrawGraphEco(1, PictureBox1, e)
        End If
        DoDyspDataEco()

    End Sub


    ''' <summary>
    ''' One-shot startup action. The timer disables itself first so it never ticks again. It then
    ''' hides ToolStripMenuItem2 and shows the month graph (type 2) for the picked date.
    ''' </summary>
    Private Sub tmrOneTime_Tick(sender As Object, e As System.EventArgs) Handles tmrOneTime.Tick
        tmrOneTime.Enabled = False
        ToolStripMenuItem2.Visible = False
        Loc_MyDispGraphType = 2
        DoSetGraphType(Loc_MyDispGraphType)
        If (BtnDateSelect.Enabled = True) Then
            BtnDateSelect.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Runs every second. It updates the clock text and drives the timed-read state in
    ''' G_ReadTimeFlag. The flag goes from OFF to ON when the minute equals G_ReadTime1 or
    ''' G_ReadTime2. It goes from ON to 2, starting a read, only while G_ReadOKFlag is OFF. Outside
    ''' those minutes only the value 3 goes back to OFF.
    ''' </summary>
    Private Sub TimDispDayTime_Tick(sender As Object, e As System.EventArgs) Handles TimDispDayTime.Tick
        Dim nowtm As Date

        StTime.Text = Format(Now, "yyyy/MM/dd HH:mm")

        nowtm = Now

        ' Because the flag is only raised from OFF, later ticks in the same matching minute do not
        ' re-arm it once it has moved to 2.
        If (nowtm.Minute = G_ReadTime1 Or Now.Minute = G_ReadTime2) Then
            If (G_ReadTimeFlag = C_FLAG_OFF) Then
                G_ReadTimeFlag = C_FLAG_ON
            End If
        Else
            If (G_ReadTimeFlag = 3) Then
                G_ReadTimeFlag = C_FLAG_OFF
            End If
        End If
        ' The read is not called directly. Writing "READ_START" to the hidden text box raises
        ' txtEventReadTime_TextChanged, which does the read.
        If (G_ReadOKFlag = C_FLAG_OFF And G_ReadTimeFlag = C_FLAG_ON) Then
            G_ReadTimeFlag = 2
            txtEventReadTime.Text = "READ_START"
        End If

    End Sub


    ''' <summary>
    ''' Does a timed reload for the picked date. Unlike BtnDateSelect_Click, it does not disable
    ''' controls or change G_ReadOKFlag.
    ''' </summary>
    Private Sub txtEventReadTime_TextChanged(sender As Object, e As System.EventArgs) Handles txtEventReadTime.TextChanged
        If (txtEventReadTime.Text = "READ_START") Then
            G_SelectY = DateTimePicker1.Value.Year.ToString("0000")
            G_SelectM = DateTimePicker1.Value.Month.ToString("00")
            G_SelectD = DateTimePicker1.Value.Day.ToString("00")
            DoReadEcoFile()
            PictureBox1.Refresh()
            DoDyspDataEco()
            ' Clearing the text raises TextChanged again. That second call does nothing because
            ' the text no longer equals "READ_START".
            txtEventReadTime.Text = ""
        End If
    End Sub

#End Region
#Region "Menuイベント"

    ''' <summary>
    ''' Opens the graph settings dialog under the usual DoCheckReadHaita and G_ReadOKFlag guard,
    ''' then repaints so the new settings show. No data is reread.
    ''' </summary>
    Private Sub SetGlaphToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles SetGlaphToolStripMenuItem.Click
        Dim iRet As Integer

        iRet = DoCheckReadHaita()
        If (iRet >= 0) Then

            G_ReadOKFlag = C_FLAG_ON
            FrmGlaphSetting.ShowDialog()
            PictureBox1.Refresh()
            G_ReadOKFlag = C_FLAG_OFF
        End If

    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The export dialog may change G_SelectY, G_SelectM and G_SelectD. They are saved first and
    ''' restored afterwards, and the graph is then reloaded for the restored date.
    ''' </summary>
    Private Sub OutExcelToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles OutExcelToolStripMenuItem.Click
        Dim strY As String
        Dim strM As String
        Dim strD As String
        Dim FrmPrintEcoFrm As FrmPrintEcoExcel
        Dim iRet As Integer

        strY = G_SelectY
        strM = G_SelectM
        strD = G_SelectD

        iRet = DoCheckReadHaita()
        If (iRet >= 0) Then
            G_ReadOKFlag = C_FLAG_ON
            ' This uses the FrmPrintEcoExcel form reference itself, not a new instance, and
            ' disposes it after the dialog closes.
            FrmPrintEcoFrm = FrmPrintEcoExcel
            FrmPrintEcoFrm.ShowDialog()
            FrmPrintEcoFrm.Dispose()
            G_SelectY = strY
            G_SelectM = strM
            G_SelectD = strD
            G_ReadOKFlag = C_FLAG_OFF
            If (BtnDateSelect.Enabled = True) Then
                BtnDateSelect.PerformClick()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Same save, run, restore and reload sequence as the eco export, but on a new
    ''' FrmPrintTemperatureExcel. It is gated by the GC_LICENSE_BUNRUI1 license check before the
    ''' read guard.
    ''' </summary>
    Private Sub Excelへ出力温度データToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles Excelへ出力温度データToolStripMenuItem.Click
        Dim strY As String
        Dim strM As String
        Dim strD As String
        Dim FrmPrintTemperatureFrm As FrmPrintTemperatureExcel
        Dim iRet As Integer

        strY = G_SelectY
        strM = G_SelectM
        strD = G_SelectD

        If (DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) <> C_LIC_OK) Then Exit Sub

        iRet = DoCheckReadHaita()
        If (iRet >= 0) Then
            G_ReadOKFlag = C_FLAG_ON
            FrmPrintTemperatureFrm = New FrmPrintTemperatureExcel
            FrmPrintTemperatureFrm.ShowDialog()
            FrmPrintTemperatureFrm.Dispose()
            G_SelectY = strY
            G_SelectM = strM
            G_SelectD = strD
            G_ReadOKFlag = C_FLAG_OFF
            If (BtnDateSelect.Enabled = True) Then
                BtnDateSelect.PerformClick()
            End If
        End If

    End Sub
    ''' <summary>
    ''' After the client master dialog, the tree is rebuilt so that changes to it show. The group
    ''' and channel handlers do the same; the FrmMasBunrui handler does not rebuild the tree.
    ''' </summary>
    Private Sub MasClientToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles MasClientToolStripMenuItem.Click
        Dim iRet As Integer

        iRet = DoCheckReadHaita()
        If (iRet >= 0) Then
            G_ReadOKFlag = C_FLAG_ON
            FrmMasClient.ShowDialog()
            DoInitTreeView()
            G_ReadOKFlag = C_FLAG_OFF
        End If

    End Sub

    Private Sub MasGroupToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles MasGroupToolStripMenuItem.Click
        Dim iRet As Integer

        iRet = DoCheckReadHaita()
        If (iRet >= 0) Then

            G_ReadOKFlag = C_FLAG_ON
            FrmMasGroup.ShowDialog()
            DoInitTreeView()
            G_ReadOKFlag = C_FLAG_OFF
        End If
    End Sub

    Private Sub MasBunruiToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles MasBunruiToolStripMenuItem.Click
        Dim iRet As Integer

        iRet = DoCheckReadHaita()
        If (iRet >= 0) Then

            G_ReadOKFlag = C_FLAG_ON
            FrmMasBunrui.ShowDialog()
            G_ReadOKFlag = C_FLAG_OFF
        End If

    End Sub


    Private Sub MasChToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles MasChToolStripMenuItem.Click
        Dim iRet As Integer

        iRet = DoCheckReadHaita()
        If (iRet >= 0) Then

            G_ReadOKFlag = C_FLAG_ON
            FrmMasChannel.ShowDialog()
            DoInitTreeView()
            ' G_ReadOKFlag is set OFF only when this second DoCheckReadHaita returns zero or more;
            ' otherwise the flag keeps the ON value set above.
            iRet = DoCheckReadHaita()
            If (iRet >= 0) Then
                G_ReadOKFlag = C_FLAG_OFF
            End If
        End If

    End Sub


    Private Sub ToolStripMenuItem1_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Switches the data folder. On OK it stores the new path, recomputes the ini path, reloads
    ''' every master and setting, clears G_ReadY, rebuilds the tree, rereads the data and redraws. A
    ''' cancelled dialog changes nothing but still clears G_ReadOKFlag.
    ''' </summary>
    Private Sub DataInputToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles DataInputToolStripMenuItem.Click
        Dim fbDlg As FolderBrowserDialog
        Dim iRet As Integer

        iRet = DoCheckReadHaita()
        If (iRet >= 0) Then

            G_ReadOKFlag = C_FLAG_ON
            fbDlg = New FolderBrowserDialog()

            fbDlg.SelectedPath = G_EcoDirName
            If fbDlg.ShowDialog() = DialogResult.OK Then
                G_EcoDirName = fbDlg.SelectedPath
                ' DoRetECOIniname is called after G_EcoDirName has taken the new path.
                G_MyIniPath = DoRetECOIniname()

                DoEcDataInit()
                DoEcFileDataInit()
                DoInitMasClient()
                DoInitMasGroup()
                DoInitMasCh()
                DoInitInv()
                DoInitColSetting()

                G_ReadY = ""
                DoInitTreeView()
                DoReadEcoFile()

                PictureBox1.Refresh()
                DoDyspDataEco()
            End If
            fbDlg.Dispose()
            G_ReadOKFlag = C_FLAG_OFF
        End If
    End Sub
    Private Sub WebDataInputToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles WebDataInputToolStripMenuItem.Click
        Dim iRet As Integer

        iRet = DoCheckReadHaita()
        If (iRet >= 0) Then
            G_ReadOKFlag = C_FLAG_ON

            ' DoReadWebFile runs between G_ReadOKFlag ON and OFF. No repaint or reload follows it
            ' here.
            DoReadWebFile()
            G_ReadOKFlag = C_FLAG_OFF

        End If

    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As System.EventArgs)
        ' Has no Handles clause. It forwards to the data-folder menu command.
        DataInputToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ComSettingToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ComSettingToolStripMenuItem.Click
        Dim iRet As Integer

        iRet = DoCheckReadHaita()
        If (iRet >= 0) Then

            G_ReadOKFlag = C_FLAG_ON
            ' After the port settings dialog, DoDispTitle redraws the title. No data is reread.
            FrmCOMMPORTSet.ShowDialog()
            DoDispTitle()
            G_ReadOKFlag = C_FLAG_OFF
        End If

    End Sub

    Private Sub 通信選択ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles 通信選択ToolStripMenuItem.Click
        Dim iRet As Integer

        iRet = DoCheckReadHaita()
        If (iRet >= 0) Then

            G_ReadOKFlag = C_FLAG_ON
            FrmCommSelect.ShowDialog()
            ' After the selection dialog, G_TCP is copied from G_IF_TCP and the title is redrawn.
            G_TCP = G_IF_TCP
            DoDispTitle()
            G_ReadOKFlag = C_FLAG_OFF
        End If

    End Sub

    Private Sub LAN設定ToolStripMenuItem1_Click(sender As Object, e As System.EventArgs) Handles LAN設定ToolStripMenuItem1.Click
        Dim iRet As Integer

        iRet = DoCheckReadHaita()
        If (iRet >= 0) Then

            G_ReadOKFlag = C_FLAG_ON
            FrmLANSet.ShowDialog()
            DoDispTitle()
            G_ReadOKFlag = C_FLAG_OFF
        End If

    End Sub
    ''' <summary>
    ''' Changes the current group. Data is reinitialised and reloaded only if G_CurrentGRPNo differs
    ''' after FrmGRPSelect closes; otherwise only the title is redrawn.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItem2.Click
        Dim OriginalGRPNo As Integer
        Dim iRet As Integer

        iRet = DoCheckReadHaita()
        If (iRet >= 0) Then
            G_ReadOKFlag = C_FLAG_ON
            OriginalGRPNo = G_CurrentGRPNo
            FrmGRPSelect.ShowDialog()
            DoDispTitle()
            If (OriginalGRPNo <> G_CurrentGRPNo) Then
                DoMainInitEco_Sub()
                ' G_ReadOKFlag is set OFF before PerformClick, so BtnDateSelect_Click starts with
                ' the flag OFF and manages it itself.
                G_ReadOKFlag = C_FLAG_OFF
                If (BtnDateSelect.Enabled = True) Then
                    BtnDateSelect.PerformClick()
                End If
            Else
                G_ReadOKFlag = C_FLAG_OFF
            End If

        End If

    End Sub

    ''' <summary>
    ''' After a location change: data root, masters, offsets and tree of the new G_CurrentGRPNo.
    ''' </summary>
    Private Sub DoMainInitEco_Sub()
        ' The folder comes from DoRetECOParentFolder for the new group, and the ini path is
        ' computed after it. Unlike the data-folder command, this also reloads the Bunrui master
        ' and the control-time adjustments.
        G_EcoDirName = DoRetECOParentFolder()
        G_MyIniPath = DoRetECOIniname()
        DoEcDataInit()
        DoEcFileDataInit()
        DoInitMasClient()
        DoInitMasGroup()
        DoInitMasCh()
        DoInitMasBunrui()
        DoInitInv()
        DoInitColSetting()
        DoReadSeigyoTimeADJUST()
        G_ReadY = ""
        DoInitTreeView()
    End Sub

    Private Sub OneDayDataToUpCsvToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles OneDayDataToUpCsvToolStripMenuItem.Click
        ' Opens FrmOutputCsv2 with no DoCheckReadHaita guard and no flag change.
        FrmOutputCsv2.ShowDialog()
    End Sub

    Private Sub Excelへ出力デマンドデータToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles Excelへ出力デマンドデータToolStripMenuItem.Click
        FrmPrintDmdExcel.ShowDialog()
    End Sub

    Private Sub MakeCSVFileToolStripMenuItem_Click(sender As Object, e As System.EventArgs)
        FrmOutputCsv.ShowDialog()
    End Sub

    Private Sub Data1dayLoadToolStripMenuItem_Click(sender As Object, e As System.EventArgs)
        DoReadWeb1DayFile()
    End Sub

    ''' <summary>
    ''' Loads one day of data from a chosen text file. The file name must start with "ECDAYDAT"
    ''' (case ignored). On a match, the path is shown in the status label, FrmPopUp is shown without
    ''' blocking while DoReadWeb1DayEcoDataFile and DoECRead run, and the graph is then redrawn.
    ''' </summary>
    Private Sub DoReadWeb1DayFile()
        Dim OFD1 As OpenFileDialog

        ' Reuses the form's OpenFileDialog1, so the title, filter and folder set here stay on it
        ' for later uses.
        OFD1 = OpenFileDialog1
        With OFD1
            .Title = "外部バックアップデータの選択"
            .FileName = ""
            .FilterIndex = 1
            .Filter = "テキストファイル(*.TXT)|*.TXT"
            .InitialDirectory = DoRetDMDParentFolder()
            If (.ShowDialog() = DialogResult.OK) Then
                If (System.IO.Path.GetFileName(.FileName).StartsWith("ECDAYDAT", StringComparison.CurrentCultureIgnoreCase)) Then
                    Stlbl1.Text = .FileName
                    FrmPopUp.Show()
                    DoReadWeb1DayEcoDataFile(.FileName)
                    DoECRead()
                    FrmPopUp.Close()
                Else
                    MsgBox("ECDAYDATファイルを選択してください。")
                    ' A wrong file name returns before the redraw. A cancelled dialog still falls
                    ' through to the redraw below.
                    Exit Sub
                End If
            End If
        End With

        OFD1 = Nothing
        PictureBox1.Refresh()
        DoDyspDataEco()

    End Sub
    ''' <summary>
    ''' Gated by the GC_LICENSE_BUNRUI1 license check and the read guard. After FrmGetEcoData
    ''' closes, the picker is reset to DoGetMyDate and the graph is repainted. BtnDateSelect is not
    ''' clicked, so the data is not reread here.
    ''' </summary>
    Private Sub エコデータ取得ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles エコデータ取得ToolStripMenuItem.Click
        Dim FrmGetEco As FrmGetEcoData
        Dim iRet As Integer

        If (DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) <> C_LIC_OK) Then Exit Sub

        iRet = DoCheckReadHaita()
        If (iRet >= 0) Then

            G_ReadOKFlag = C_FLAG_ON
            FrmGetEco = FrmGetEcoData
            FrmGetEco.ShowDialog()
            FrmGetEco.Dispose()
            DateTimePicker1.Value = DoGetMyDate()

            PictureBox1.Refresh()
            DoDyspDataEco()
            G_ReadOKFlag = C_FLAG_OFF
        End If
    End Sub

    ''' <summary>
    ''' Runs the temperature fetch dialog without the DoCheckReadHaita guard or G_ReadOKFlag, then
    ''' resets the picker to DoGetMyDate.
    ''' </summary>
    Private Sub 温度データ取得ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles 温度データ取得ToolStripMenuItem.Click
        Dim FrmTemp As FrmGetTemperatureData

        FrmTemp = New FrmGetTemperatureData
        FrmTemp.ShowDialog()
        DateTimePicker1.Value = DoGetMyDate()


        FrmTemp.Dispose()

    End Sub

#End Region


    Private Sub ToolStripButton2_Click(sender As Object, e As System.EventArgs) Handles ToolStripButton2.Click

        ' Toolbar shortcut that goes through the eco Excel export menu handler, with its guards.
        OutExcelToolStripMenuItem.PerformClick()

    End Sub


    Private Sub ToolStripButton1_Click_1(sender As Object, e As System.EventArgs) Handles ToolStripButton1.Click
        ' Toolbar shortcut for the month view.
        ViewMonthToolStripMenuItem.PerformClick()

    End Sub
    ''' <summary>
    ''' Graph type 6 requires the GC_LICENSE_BUNRUI1 license as well as the read guard. btnFormer
    ''' and btnNext step this type by whole months.
    ''' </summary>
    Private Sub ToolStripButton5_Click(sender As Object, e As System.EventArgs) Handles ToolStripButton5.Click
        If (DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) <> C_LIC_OK) Then Exit Sub

        If (DoCheckReadHaita() < 0) Then Exit Sub

        G_ReadOKFlag = C_FLAG_ON
        ' Loc_MyDispGraphType is kept on the form because btnFormer_Click and btnNext_Click choose
        ' their step size from it.
        Loc_MyDispGraphType = 6
        DoSetGraphType(Loc_MyDispGraphType)
        If (BtnDateSelect.Enabled = True) Then
            BtnDateSelect.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Opens the calendar selection dialog on a new instance and disposes it afterwards. Nothing is
    ''' reloaded.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As System.EventArgs) Handles ToolStripButton3.Click
        Dim FrmSel As FrmCalenderSelect

        FrmSel = New FrmCalenderSelect
        FrmSel.ShowDialog()
        FrmSel.Dispose()
    End Sub

    Private Sub ライセンス登録ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ライセンス登録ToolStripMenuItem.Click
        subLicenseReg()

    End Sub

    Private Sub subLicenseReg()
        Dim FrmLicenseReg As FrmLicense

        FrmLicenseReg = New FrmLicense()
        FrmLicenseReg.ShowDialog()
        FrmLicenseReg.Dispose()

    End Sub

    ''' <summary>
    ''' Day and week views switch type without the DoCheckReadHaita guard or setting G_ReadOKFlag.
    ''' The month, year, comparison and temperature views below do both before reloading.
    ''' </summary>
    Private Sub ViewDateToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ViewDateToolStripMenuItem.Click
        Loc_MyDispGraphType = 0
        DoSetGraphType(Loc_MyDispGraphType)
        If (BtnDateSelect.Enabled = True) Then
            BtnDateSelect.PerformClick()
        End If
    End Sub

    Private Sub ViewWeekToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ViewWeekToolStripMenuItem.Click
        Loc_MyDispGraphType = 1
        DoSetGraphType(Loc_MyDispGraphType)
        If (BtnDateSelect.Enabled = True) Then
            BtnDateSelect.PerformClick()
        End If
    End Sub

    Private Sub ViewMonthToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ViewMonthToolStripMenuItem.Click
        If (DoCheckReadHaita() < 0) Then Exit Sub

        ' BtnDateSelect_Click ends by setting G_ReadOKFlag OFF.
        G_ReadOKFlag = C_FLAG_ON
        Loc_MyDispGraphType = 2
        DoSetGraphType(Loc_MyDispGraphType)
        If (BtnDateSelect.Enabled = True) Then
            BtnDateSelect.PerformClick()
        End If
    End Sub

    Private Sub ViewYearToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ViewYearToolStripMenuItem.Click
        If (DoCheckReadHaita() < 0) Then Exit Sub

        G_ReadOKFlag = C_FLAG_ON
        Loc_MyDispGraphType = 3
        DoSetGraphType(Loc_MyDispGraphType)
        If (BtnDateSelect.Enabled = True) Then
            BtnDateSelect.PerformClick()
        End If
    End Sub

    Private Sub ViewHikakuToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ViewHikakuToolStripMenuItem.Click
        If (DoCheckReadHaita() < 0) Then Exit Sub


        G_ReadOKFlag = C_FLAG_ON
        Loc_MyDispGraphType = 4
        DoSetGraphType(Loc_MyDispGraphType)
        If (BtnDateSelect.Enabled = True) Then
            BtnDateSelect.PerformClick()
        End If
    End Sub

    Private Sub CH別月比較ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles CH別月比較ToolStripMenuItem.Click
        ' Forwards to ToolStripButton5, so the same license check and guard apply.
        ToolStripButton5.PerformClick()
    End Sub

    Private Sub ViewTempToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ViewTempToolStripMenuItem.Click
        If (DoCheckReadHaita() < 0) Then Exit Sub

        G_ReadOKFlag = C_FLAG_ON
        Loc_MyDispGraphType = 5  'Temp表示
        DoSetGraphType(Loc_MyDispGraphType)
        If (BtnDateSelect.Enabled = True) Then
            BtnDateSelect.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' The list views share frmEcoList. Each sets the list type both in G_MyDispListType and in
    ''' clGlaph before the dialog opens, then reloads the graph once the dialog closes.
    ''' </summary>
    Private Sub ViewListDayToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ViewListDayToolStripMenuItem.Click
        If (DoCheckReadHaita() < 0) Then Exit Sub

        G_ReadOKFlag = C_FLAG_ON
        G_MyDispListType = C_LIST_TYPE_DAY
        clGlaph.DoSetListType(G_MyDispListType)

        frmEcoList.ShowDialog()
        frmEcoList.Dispose()

        If (BtnDateSelect.Enabled = True) Then
            BtnDateSelect.PerformClick()
        End If
    End Sub

    Private Sub ViewListMonthToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ViewListMonthToolStripMenuItem.Click
        If (DoCheckReadHaita() < 0) Then Exit Sub

        G_ReadOKFlag = C_FLAG_ON
        G_MyDispListType = C_LIST_TYPE_MONTH
        clGlaph.DoSetListType(G_MyDispListType)

        frmEcoList.ShowDialog()
        frmEcoList.Dispose()

        If (BtnDateSelect.Enabled = True) Then
            BtnDateSelect.PerformClick()
        End If
    End Sub

    Private Sub ViewListWeekToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ViewListWeekToolStripMenuItem.Click
        If (DoCheckReadHaita() < 0) Then Exit Sub

        G_ReadOKFlag = C_FLAG_ON
        G_MyDispListType = C_LIST_TYPE_WEEK
        clGlaph.DoSetListType(G_MyDispListType)

        frmEcoList.ShowDialog()
        frmEcoList.Dispose()

        If (BtnDateSelect.Enabled = True) Then
            BtnDateSelect.PerformClick()
        End If
    End Sub

    Private Sub 温度表示ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles 温度表示ToolStripMenuItem.Click
        If (DoCheckReadHaita() < 0) Then Exit Sub

        G_ReadOKFlag = C_FLAG_ON
        G_MyDispListType = C_LIST_TYPE_TEMP
        clGlaph.DoSetListType(G_MyDispListType)

        frmEcoList.ShowDialog()
        frmEcoList.Dispose()

        If (BtnDateSelect.Enabled = True) Then
            BtnDateSelect.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Opens FrmMasInv and then redraws from the data already loaded, without rereading it.
    ''' </summary>
    Private Sub InvToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles InvToolStripMenuItem.Click
        If (DoCheckReadHaita() < 0) Then Exit Sub

        G_ReadOKFlag = C_FLAG_ON
        FrmMasInv.ShowDialog()
        PictureBox1.Refresh()
        DoDyspDataEco()
        G_ReadOKFlag = C_FLAG_OFF
    End Sub

    ''' <summary>
    ''' Opens a new FrmOutputCsv and disposes it afterwards.
    ''' </summary>
    Private Sub MakeUpCsvDataToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles MakeUpCsvDataToolStripMenuItem.Click
        Dim frmCfm As FrmOutputCsv
        Dim iRet As Integer

        iRet = DoCheckReadHaita()
        If (iRet >= 0) Then
            G_ReadOKFlag = C_FLAG_ON
            frmCfm = New FrmOutputCsv
            frmCfm.ShowDialog()
            frmCfm.Dispose()
            G_ReadOKFlag = C_FLAG_OFF
        End If

    End Sub

    Private Sub ReadWebOneDayDataToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ReadWebOneDayDataToolStripMenuItem.Click
        Dim iRet As Integer

        iRet = DoCheckReadHaita()
        If (iRet >= 0) Then
            G_ReadOKFlag = C_FLAG_ON

            ' Same file load as the one-day menu path, here wrapped in the DoCheckReadHaita guard
            ' and the G_ReadOKFlag bracket.
            DoReadWeb1DayFile()
            G_ReadOKFlag = C_FLAG_OFF

        End If

    End Sub

    Private Sub ReadMonthDataToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ReadMonthDataToolStripMenuItem.Click
        Dim iRet As Integer

        iRet = DoCheckReadHaita()
        If (iRet >= 0) Then
            G_ReadOKFlag = C_FLAG_ON

            FrmDataSepalate.ShowDialog()
            G_ReadOKFlag = C_FLAG_OFF

        End If

    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As System.EventArgs) Handles ToolStripButton4.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Edits the per-channel control-time adjustments and reloads only if one of them changed.
    ''' Indices 1 to 99 of G_EcoSeigyoTimeADJUST are copied before the dialog and compared after it;
    ''' index 0 is not checked. This handler does not set G_ReadOKFlag.
    ''' </summary>
    Private Sub 制御時間調整ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 制御時間調整ToolStripMenuItem.Click
        Dim i As Integer
        Dim MAXCH As Integer = 99
        Dim wkADJUST(MAXCH) As Integer
        Dim bChanged As Boolean

        If (DoCheckReadHaita() < 0) Then Exit Sub

        For i = 1 To MAXCH
            wkADJUST(i) = G_EcoSeigyoTimeADJUST(i)
        Next i

        FrmSeigyoTImeAdj.ShowDialog()
        FrmSeigyoTImeAdj.Dispose()

        bChanged = False
        ' The loop stops at the first difference. Example: if only channel 5 went from 0 to 10,
        ' the loop exits at i = 5 with bChanged True. With no difference the handler returns
        ' without a redraw.
        For i = 1 To MAXCH
            If (wkADJUST(i) <> G_EcoSeigyoTimeADJUST(i)) Then
                bChanged = True
                Exit For
            End If
        Next i
        If (bChanged = False) Then Exit Sub

        DoDispTitle()
        If (BtnDateSelect.Enabled = True) Then
            BtnDateSelect.PerformClick()
        End If
    End Sub

    Private Sub 終了ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 終了ToolStripMenuItem.Click
        Me.Close()
    End Sub


End Class
