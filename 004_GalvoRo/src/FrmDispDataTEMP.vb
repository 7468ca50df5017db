' Shows two day files side by side for comparison, each in its own grid, where each file is chosen
' by year, month, day and channel. The left side uses the Loc_ fields, DataGridView1 and
' lblTitleLeft; the right side uses the matching *2 fields, DataGridView2 and lblTitleRight. Every
' read goes through DoReadVelmeLinFileTEMP into the shared G_VelmeLinFileBuf and
' G_VelmeLinFileBufCnt, which DoDispDataGridView then copies into the chosen grid, so each read
' replaces what the previous read left there. On load the form takes its start date, channel and
' file from the G_IF_ globals, and a one-shot timer then fills both grids from G_IF_FullPath. Prev
' and Next step the day or the channel and reload that side, and the left file can be saved as CSV
' or opened in a modal raw-data form.
Imports VB = Microsoft.VisualBasic

Public Class FrmDispDataTEMP

    ' ************************************************************************************************
    '   F o r m   L o c a l   P a r a m e t e r s
    ' ************************************************************************************************
    Private Loc_YYYY As Integer = 2017
    ''' <summary>
    ''' Month and day are 1-based here, while the combo boxes are 0-based, so the code converts with
    ''' SelectedIndex = value - 1 and SelectedIndex + 1 throughout.
    ''' </summary>
    Private Loc_MM As Integer = 1
    Private Loc_DD As Integer = 1
    ''' <summary>
    ''' Channel numbers run from 1 to G_NumKOKI, which is the same range the CH combos are filled
    ''' with in DoInitScreen.
    ''' </summary>
    Private Loc_CHNO As Integer = 1
    ''' <summary>
    ''' Path of the file last shown in the left grid, or empty if nothing has been loaded yet; Save
    ''' CSV and Disp Raw exit at once while it is empty.
    ''' </summary>
    Private Loc_FullPath As String = ""
    ' The default CSV name of the file in Loc_FullPath, made when it is read: the month and year
    ' boxes change Loc_MM and Loc_YYYY before any reload.
    Private Loc_CSVName As String = ""

    ''' <summary>
    ''' Right-side copies of the left-side fields. Only DoGetScreen2, the right-hand buttons, cmbMM2
    ''' and txtYYYY2 change them.
    ''' </summary>
    Private Loc_YYYY2 As Integer = 2017
    Private Loc_MM2 As Integer = 1
    Private Loc_DD2 As Integer = 1
    Private Loc_CHNO2 As Integer = 1
    Private Loc_FullPath2 As String = ""

    ''' <summary>
    ''' Number of days in month Loc_MM of year Loc_YYYY, as returned by KSPRetNumberOfDate. It sets
    ''' how many entries cmbDD holds and where Next rolls over to the following month.
    ''' </summary>
    Private Loc_NumDayPerMonth As Integer = 31  ' Num of Days
    Private Loc_NumDayPerMonth2 As Integer = 31  ' Num of Days
    ''' <summary>
    ''' Stays 0 while the form is loading so that the year text written in DoInitScreen does not run
    ''' the TextChanged handlers; it is set to 1 at the end of DoInitScreen.
    ''' </summary>
    Private Loc_EnableTextChangedProc As Integer = 0

    ''' <summary>
    ''' Passed for buffer index 0 in DoDispDataGridView and never assigned elsewhere in this form.
    ''' </summary>
    Private Loc_BlankLine As String = ""

    Private Const C_GRID_DUMMY_CNT = 48 ' ダミーデータライン数
    Private Const C_GRID_DISP_MAXCNT = 100  ' 画面表示するラインの最大数

    ''' <summary>
    ''' These three fields act as parameters for DoDispInitDGV1: DoInitScreen sets them right before
    ''' initialising each grid, which is how the two grids end up with different colours.
    ''' </summary>
    Private Loc_BackColor_Grid As Color
    Private Loc_BackColor_OddLine As Color
    Private Loc_ForeColor_OddLine As Color

    ' =================================================================================
    '   D o   I n i t   S c r e e n
    ' =================================================================================
    Private Sub DoInitScreen()

        txtBlinkMSG.Text = ""

        lblMSG.Text = ""

        lblTitleLeft.Text = ""
        lblTitleRight.Text = ""

        ' Only the month and channel lists are filled here. The day lists are built by
        ' DoRefillComboDD and DoRefillComboDD2 from the day counts worked out in Form_Load, so
        ' those counts must exist before this runs.
        cmbMM.Items.Clear()
        For xx As Integer = 1 To 12
            cmbMM.Items.Add(xx.ToString("00"))
            cmbMM2.Items.Add(xx.ToString("00"))
        Next

        DoRefillComboDD()
        DoRefillComboDD2()


        '
        cmbCHNO.Items.Clear()
        For xx As Integer = 1 To G_NumKOKI
            cmbCHNO.Items.Add(xx.ToString("00"))
            cmbCHNO2.Items.Add(xx.ToString("00"))
        Next

        '
        txtYYYY.Text = Loc_YYYY.ToString("0000")
        cmbMM.Text = Loc_MM.ToString("00")
        cmbDD.Text = Loc_DD.ToString("00")
        cmbCHNO.Text = Loc_CHNO.ToString("00")

        txtYYYY2.Text = Loc_YYYY2.ToString("0000")
        cmbMM2.Text = Loc_MM2.ToString("00")
        cmbDD2.Text = Loc_DD2.ToString("00")
        cmbCHNO2.Text = Loc_CHNO2.ToString("00")

        '
        Loc_BackColor_Grid = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(160, Byte), Integer))
        Loc_BackColor_OddLine = Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(160, Byte), Integer))
        Loc_ForeColor_OddLine = Color.Black
        DoDispInitDGV1(DataGridView1)

        Loc_BackColor_Grid = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(220, Byte), Integer))
        Loc_BackColor_OddLine = Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(220, Byte), Integer))
        Loc_ForeColor_OddLine = Color.Black
        DoDispInitDGV1(DataGridView2)

        Loc_EnableTextChangedProc = 1
    End Sub
    ''' <summary>
    ''' Reads the left date and channel boxes with Val, so blank or non-numeric text gives 0. It
    ''' returns -1 for a year below 2000, -2 for a month outside 1 to 12, -3 for a day outside 1 to
    ''' 31 and -4 for a channel outside 1 to G_NumKOKI. The Loc_ fields change only when all checks
    ''' pass and 0 is returned. The day is checked against 31, not against the length of the chosen
    ''' month.
    ''' </summary>
    Private Function DoGetScreen1() As Integer

        Dim xx_YYYY As Integer
        Dim xx_MM As Integer
        Dim xx_DD As Integer
        Dim xx_CHNO As Integer

        xx_YYYY = Val(txtYYYY.Text.Trim())
        xx_MM = Val(cmbMM.Text.Trim())
        xx_DD = Val(cmbDD.Text.Trim())
        xx_CHNO = Val(cmbCHNO.Text.Trim())

        If xx_YYYY < 2000 Then
            Return -1
        End If

        If xx_MM < 1 Or xx_MM > 12 Then
            Return -2
        End If

        If xx_DD < 1 Or xx_DD > 31 Then
            Return -3
        End If

        If xx_CHNO < 1 Or xx_CHNO > G_NumKOKI Then
            Return -4
        End If

        '
        Loc_YYYY = xx_YYYY
        Loc_MM = xx_MM
        Loc_DD = xx_DD
        Loc_CHNO = xx_CHNO

        '
        Return 0

    End Function
    ''' <summary>
    ''' Same checks and return codes as DoGetScreen1, applied to the right-hand boxes and the *2
    ''' fields.
    ''' </summary>
    Private Function DoGetScreen2() As Integer

        Dim xx_YYYY As Integer
        Dim xx_MM As Integer
        Dim xx_DD As Integer
        Dim xx_CHNO As Integer

        xx_YYYY = Val(txtYYYY2.Text.Trim())
        xx_MM = Val(cmbMM2.Text.Trim())
        xx_DD = Val(cmbDD2.Text.Trim())
        xx_CHNO = Val(cmbCHNO2.Text.Trim())

        If xx_YYYY < 2000 Then
            Return -1
        End If

        If xx_MM < 1 Or xx_MM > 12 Then
            Return -2
        End If

        If xx_DD < 1 Or xx_DD > 31 Then
            Return -3
        End If

        If xx_CHNO < 1 Or xx_CHNO > G_NumKOKI Then
            Return -4
        End If

        '
        Loc_YYYY2 = xx_YYYY
        Loc_MM2 = xx_MM
        Loc_DD2 = xx_DD
        Loc_CHNO2 = xx_CHNO

        '
        Return 0

    End Function

    ''' <summary>
    ''' Rebuilds the day list from Loc_NumDayPerMonth, so that count must be updated first; for a
    ''' 30-day month the list ends at "30". Callers that then set cmbDD.SelectedIndex depend on this
    ''' running before they do.
    ''' </summary>
    Private Sub DoRefillComboDD()

        cmbDD.Items.Clear()
        For xx As Integer = 1 To Loc_NumDayPerMonth
            cmbDD.Items.Add(xx.ToString("00"))
        Next

    End Sub
    Private Sub DoRefillComboDD2()

        cmbDD2.Items.Clear()
        For xx As Integer = 1 To Loc_NumDayPerMonth2
            cmbDD2.Items.Add(xx.ToString("00"))
        Next

    End Sub

    ' ================================================================================
    '       TEXT CHANGED PROC
    ' ================================================================================
    Private Sub txtYYYY_TextChanged(sender As Object, e As EventArgs) Handles txtYYYY.TextChanged

        ' Ignored until DoInitScreen has finished so that the start-up values are not processed
        ' here.
        If Loc_EnableTextChangedProc = 0 Then
            Exit Sub
        End If

        txtYYYY.Text = txtYYYY.Text.Trim()

        Try
            ' The year is taken only once four characters are present: typing 2, 20 and 202 does
            ' nothing, and 2024 recomputes the day count for the current Loc_MM. Any exception
            ' from the conversion or the day-count call is swallowed and the previous values are
            ' kept.
            If txtYYYY.Text.Length = 4 Then
                Loc_YYYY = Val(txtYYYY.Text.Trim())
                Loc_NumDayPerMonth = KSPRetNumberOfDate(Loc_YYYY, Loc_MM)
                DoRefillComboDD()
            End If
        Catch ex As Exception

        End Try

    End Sub
    Private Sub txtYYYY2_TextChanged(sender As Object, e As EventArgs) Handles txtYYYY2.TextChanged

        If Loc_EnableTextChangedProc = 0 Then
            Exit Sub
        End If

        txtYYYY2.Text = txtYYYY2.Text.Trim()

        Try
            ' Right-hand copy of the left year handler, working on Loc_YYYY2, Loc_MM2 and cmbDD2.
            If txtYYYY2.Text.Length = 4 Then
                Loc_YYYY2 = Val(txtYYYY2.Text.Trim())
                Loc_NumDayPerMonth2 = KSPRetNumberOfDate(Loc_YYYY2, Loc_MM2)
                DoRefillComboDD2()
            End If
        Catch ex As Exception

        End Try

    End Sub
    ' ************************************************************************************************
    '   F o r m _ L o a d
    ' ************************************************************************************************
    Private Sub FrmDispData2_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    ''' <summary>
    ''' Start-up order matters here: the G_IF_ values and day counts are set before DoInitScreen
    ''' builds the day combos, and the language switch runs before the screen texts are filled.
    ''' </summary>
    Private Sub FrmDispData2_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        '
        Me.Icon = G_MyIcon

        ' FORM CENTERING
        DoCenterForm(Me)

        Loc_FullPath = ""
        Loc_FullPath2 = ""

        Loc_YYYY = G_IF_YYYY
        Loc_MM = G_IF_MM
        Loc_DD = G_IF_DD
        Loc_CHNO = G_IF_CHNO
        Loc_YYYY2 = G_IF_YYYY
        Loc_MM2 = G_IF_MM
        Loc_DD2 = G_IF_DD
        Loc_CHNO2 = G_IF_CHNO

        '
        Loc_NumDayPerMonth = KSPRetNumberOfDate(Loc_YYYY, Loc_MM)
        Loc_NumDayPerMonth2 = KSPRetNumberOfDate(Loc_YYYY2, Loc_MM2)

        ' Keeps the year TextChanged handlers inactive while DoInitScreen writes the initial
        ' values.
        Loc_EnableTextChangedProc = 0

        DoSwitchingLanguage() ' for Multi Language

        DoInitScreen()

        ' ONE TIME PROCESSING 
        Me.tmrOneTIme.Interval = 1000
        Me.tmrOneTIme.Enabled = True

        ' Blink Timer 
        Me.tmrBlink.Interval = 700
        Me.tmrBlink.Enabled = False

    End Sub


    ' ================================================================================
    '       EVENT PROCEDURES
    ' ================================================================================
    Private Sub btnLeftFormer_Click(sender As Object, e As EventArgs) Handles btnLeftFormer.Click
        '
        If DoGetScreen1() <> 0 Then
            Exit Sub
        End If

        If chkCH.Checked = True Then
            If Loc_CHNO <= 1 Then
                Exit Sub
            Else
                Loc_CHNO -= 1
                Try
                    cmbCHNO.SelectedIndex = Loc_CHNO - 1
                Catch ex As Exception

                End Try
            End If
        Else
            ' Going back from the 1st moves to the last day of the previous month. For example,
            ' 2018/01/01 gives MM 0, which wraps to 12, with YYYY 2017, and DD becomes the count
            ' KSPRetNumberOfDate returns for 2017/12. The day list is rebuilt before the index is
            ' set so that the new last day exists in cmbDD.
            Loc_DD -= 1
            If Loc_DD < 1 Then
                Loc_MM -= 1
                If Loc_MM < 1 Then
                    Loc_MM = 12
                    Loc_YYYY -= 1
                End If
                Loc_NumDayPerMonth = KSPRetNumberOfDate(Loc_YYYY, Loc_MM)
                Loc_DD = Loc_NumDayPerMonth
                DoRefillComboDD()
            End If

            ' The boxes are updated before the reload below, because btnReRead_Click reads the
            ' date back from the boxes through DoGetScreen1. Setting cmbMM.SelectedIndex raises
            ' cmbMM_SelectedIndexChanged, which exits early because Loc_MM already holds the new
            ' month.
            txtYYYY.Text = Loc_YYYY.ToString("0000")
            Try
                cmbMM.SelectedIndex = Loc_MM - 1
                cmbDD.SelectedIndex = Loc_DD - 1
            Catch ex As Exception

            End Try
        End If

        ' Reload only when the button is enabled, so no read starts while DoControlOnOff has the
        ' controls switched off.
        If btnReRead.Enabled Then
            btnReRead.PerformClick()
        End If

    End Sub
    ''' <summary>
    ''' Mirror of the left Prev button. In channel mode it stops at G_NumKOKI; otherwise it moves
    ''' forward one day, and passing the month's last day goes to the 1st of the next month, with
    ''' December 31 rolling over to January 1 of the next year.
    ''' </summary>
    Private Sub btnLeftNext_Click(sender As Object, e As EventArgs) Handles btnLeftNext.Click
        '
        If DoGetScreen1() <> 0 Then
            Exit Sub
        End If

        If chkCH.Checked = True Then
            If Loc_CHNO >= G_NumKOKI Then
                Exit Sub
            Else
                Loc_CHNO += 1
                Try
                    cmbCHNO.SelectedIndex = Loc_CHNO - 1
                Catch ex As Exception

                End Try
            End If
        Else
            Loc_DD += 1
            If Loc_DD > Loc_NumDayPerMonth Then
                Loc_MM += 1
                If Loc_MM > 12 Then
                    Loc_MM = 1
                    Loc_YYYY += 1
                End If
                Loc_NumDayPerMonth = KSPRetNumberOfDate(Loc_YYYY, Loc_MM)
                Loc_DD = 1
                DoRefillComboDD()
            End If

            txtYYYY.Text = Loc_YYYY.ToString("0000")
            Try
                cmbMM.SelectedIndex = Loc_MM - 1
                cmbDD.SelectedIndex = Loc_DD - 1
            Catch ex As Exception

            End Try
        End If

        If btnReRead.Enabled Then
            btnReRead.PerformClick()
        End If

    End Sub
    ''' <summary>
    ''' Right-side Prev: same steps as the left Prev, applied to the *2 fields and controls and
    ''' ending with a reload of the right grid.
    ''' </summary>
    Private Sub btnRightFormer_Click(sender As Object, e As EventArgs) Handles btnRightFormer.Click
        '
        If DoGetScreen2() <> 0 Then
            Exit Sub
        End If

        If chkCH2.Checked = True Then
            If Loc_CHNO2 <= 1 Then
                Exit Sub
            Else
                Loc_CHNO2 -= 1
                Try
                    cmbCHNO2.SelectedIndex = Loc_CHNO2 - 1
                Catch ex As Exception

                End Try
            End If
        Else
            Loc_DD2 -= 1
            If Loc_DD2 < 1 Then
                Loc_MM2 -= 1
                If Loc_MM2 < 1 Then
                    Loc_MM2 = 12
                    Loc_YYYY2 -= 1
                End If
                Loc_NumDayPerMonth2 = KSPRetNumberOfDate(Loc_YYYY2, Loc_MM2)
                Loc_DD2 = Loc_NumDayPerMonth2
                DoRefillComboDD2()
            End If

            txtYYYY2.Text = Loc_YYYY2.ToString("0000")
            Try
                cmbMM2.SelectedIndex = Loc_MM2 - 1
                cmbDD2.SelectedIndex = Loc_DD2 - 1
            Catch ex As Exception

            End Try
        End If

        If btnReRead2.Enabled Then
            btnReRead2.PerformClick()
        End If

    End Sub
    ''' <summary>
    ''' Right-side Next: same steps as the left Next, applied to the *2 fields and controls.
    ''' </summary>
    Private Sub btnRightNext_Click(sender As Object, e As EventArgs) Handles btnRightNext.Click
        '
        If DoGetScreen2() <> 0 Then
            Exit Sub
        End If

        If chkCH2.Checked = True Then
            If Loc_CHNO2 >= G_NumKOKI Then
                Exit Sub
            Else
                Loc_CHNO2 += 1
                Try
                    cmbCHNO2.SelectedIndex = Loc_CHNO2 - 1
                Catch ex As Exception

                End Try
            End If
        Else
            Loc_DD2 += 1
            If Loc_DD2 > Loc_NumDayPerMonth2 Then
                Loc_MM2 += 1
                If Loc_MM2 > 12 Then
                    Loc_MM2 = 1
                    Loc_YYYY2 += 1
                End If
                Loc_NumDayPerMonth2 = KSPRetNumberOfDate(Loc_YYYY2, Loc_MM2)
                Loc_DD2 = 1
                DoRefillComboDD2()
            End If

            txtYYYY2.Text = Loc_YYYY2.ToString("0000")
            Try
                cmbMM2.SelectedIndex = Loc_MM2 - 1
                cmbDD2.SelectedIndex = Loc_DD2 - 1
            Catch ex As Exception

            End Try
        End If

        If btnReRead2.Enabled Then
            btnReRead2.PerformClick()
        End If

    End Sub
    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        '
        Me.Close()

    End Sub

    ''' <summary>
    ''' Builds the left file path from the validated boxes and shows it in the left grid only
    ''' (select 1). Invalid boxes leave the grid unchanged.
    ''' </summary>
    Private Sub btnReRead_Click(sender As Object, e As EventArgs) Handles btnReRead.Click
        Dim sFullPath As String
        Dim intDispSelect As Integer


        '
        If DoGetScreen1() <> 0 Then
            Exit Sub
        End If

        '
        sFullPath = DoMakeVelmeLinFileFullPathTEMP(Loc_YYYY, Loc_MM, Loc_DD, Loc_CHNO)

        '
        intDispSelect = 1
        DoReadAndDisp(intDispSelect, sFullPath)

    End Sub
    ''' <summary>
    ''' Builds the right file path from the validated right-hand boxes and shows it in the right
    ''' grid only (select 2).
    ''' </summary>
    Private Sub btnReRead2_Click(sender As Object, e As EventArgs) Handles btnReRead2.Click
        Dim sFullPath As String
        Dim intDispSelect As Integer


        '
        If DoGetScreen2() <> 0 Then
            Exit Sub
        End If

        '
        sFullPath = DoMakeVelmeLinFileFullPathTEMP(Loc_YYYY2, Loc_MM2, Loc_DD2, Loc_CHNO2)

        '
        intDispSelect = 2
        DoReadAndDisp(intDispSelect, sFullPath)

    End Sub

    ''' <summary>
    ''' The file at Loc_FullPath is read again because the shared buffer may hold the right-hand
    ''' file by now. The buttons stay disabled from the read until the save ends, and an empty
    ''' result shows the no-data message instead of saving.
    ''' </summary>
    Private Sub btnSaveCSV_Click(sender As Object, e As EventArgs) Handles btnSaveCSV.Click
        Dim intRet As Integer
        Dim sFName As String

        ' CHECK FILE EXISTANCE
        If Loc_FullPath.Length < 1 Then
            Exit Sub
        End If

        DoControlOnOff(False)

        '
        intRet = DoReadVelmeLinFileTEMP(Loc_FullPath)

        '
        If G_VelmeLinFileBufCnt > 0 Then
            ' DEFAULT NAME OF THE FILE READ
            sFName = Loc_CSVName

            ' Save CSV 
            DoSaveTEMPCSV(sFName)

        Else
            MsgBox(G_MSG_ERR01_NODATA, MsgBoxStyle.Exclamation, Me.Text)
        End If

        DoControlOnOff(True)

    End Sub
    ''' <summary>
    ''' Reads the left file into the shared buffer again, then passes a date and channel caption in
    ''' G_IF_Msg and the path in G_IF_Msg2 to FrmDispSingleList, which is opened modally while the
    ''' buttons are disabled. The caption is built from the current Loc_ fields.
    ''' </summary>
    Private Sub btnNAMADisp_Click(sender As Object, e As EventArgs) Handles btnNAMADisp.Click

        ' CHECK FILE EXISTANCE
        If Loc_FullPath.Length < 1 Then
            Exit Sub
        End If

        DoControlOnOff(False)

        DoReadVelmeLinFileTEMP(Loc_FullPath)

        '
        If G_VelmeLinFileBufCnt > 0 Then
            ' Display Data 
            G_IF_Msg = Loc_YYYY.ToString("0000") & "/" & Loc_MM.ToString("00") & "/" & Loc_DD.ToString("00")
            G_IF_Msg = G_IF_Msg & " CH" & Loc_CHNO.ToString("00")
            G_IF_Msg2 = Loc_FullPath
            Call subFormDispSingleData()
        Else
            MsgBox(G_MSG_ERR01_NODATA, MsgBoxStyle.Exclamation, Me.Text)
        End If

        DoControlOnOff(True)

    End Sub

    Private Sub cmbMM_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbMM.SelectedIndexChanged

        Dim xxMM As Integer

        ' SelectedIndex is -1 when nothing is selected, which gives 0 here.
        xxMM = cmbMM.SelectedIndex + 1

        ' Stops when the month did not change, which happens when the Prev and Next handlers have
        ' already set Loc_MM before moving the combo.
        If Loc_MM = xxMM Then
            Exit Sub
        End If

        Loc_MM = xxMM

        ' Recomputes the day count for the new month and rebuilds the day list, which also clears
        ' the day selection, so the day has to be chosen again.
        Loc_NumDayPerMonth = KSPRetNumberOfDate(Loc_YYYY, Loc_MM)
        DoRefillComboDD()

    End Sub
    ''' <summary>
    ''' Right-hand copy of cmbMM_SelectedIndexChanged, working on the *2 fields and cmbDD2.
    ''' </summary>
    Private Sub cmbMM2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbMM2.SelectedIndexChanged

        Dim xxMM As Integer

        xxMM = cmbMM2.SelectedIndex + 1

        If Loc_MM2 = xxMM Then
            Exit Sub
        End If

        Loc_MM2 = xxMM

        Loc_NumDayPerMonth2 = KSPRetNumberOfDate(Loc_YYYY2, Loc_MM2)
        DoRefillComboDD2()

    End Sub

    ' ======================================================================================================
    '   O n e   T I M E   P r o c e s s i n g 
    ' ======================================================================================================
    Private Sub tmrOneTIme_Tick(sender As Object, e As EventArgs) Handles tmrOneTIme.Tick

        Dim sFullPath As String
        Dim intDispSelect As Integer

        '
        Me.tmrOneTIme.Enabled = False

        '
        sFullPath = G_IF_FullPath
        intDispSelect = 3
        DoReadAndDisp(intDispSelect, sFullPath)

    End Sub
    Private Sub tmrBlink_Tick(sender As Object, e As EventArgs) Handles tmrBlink.Tick

        ' While a message is set, each 700 ms tick flips its visibility to make it blink; with no
        ' message the box stays hidden.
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

    ' ======================================================================================================
    '   R E A D   A N D   D I S P    P R O C E D U R E  
    ' ======================================================================================================
    Private Sub DoReadAndDisp(intDispSelect As Integer, sFullPath As String)
        ' **********************************************************************
        '               D I S P L A Y   P R O C E S S I N G 
        ' **********************************************************************
        '   intDispSelect 
        '       1=Left , 2=Right 3=Both
        '
        Dim intRet As Integer
        Dim sLineBuf As String


        '
        If G_Debug1 = 0 Then
            lblMSG.Text = G_MSG_PROCESSING_MSG
        Else
            lblMSG.Text = sFullPath
        End If
        DoDispWaitON()


        '   READ CSV FILE 
        intRet = DoReadVelmeLinFileTEMP(sFullPath)

        '
        If G_VelmeLinFileBufCnt > 0 Then
            ' DATA EXISTS 
            sLineBuf = G_VelmeLinFileBuf(1)
        Else
            ' NO DATA 
            sLineBuf = ""
        End If

        '
        Select Case intDispSelect
            Case 1
                '
                Loc_FullPath = sFullPath
                Loc_CSVName = DoMakeDefaultNameTEMPCSV(Loc_YYYY, Loc_MM, Loc_DD, Loc_CHNO)
                DoDispData()
                lblTitleLeft.Text = sLineBuf
            Case 2
                '
                Loc_FullPath2 = sFullPath
                DoDispData2()
                lblTitleRight.Text = sLineBuf
            Case Else
                '
                Loc_FullPath = sFullPath
                Loc_CSVName = DoMakeDefaultNameTEMPCSV(Loc_YYYY, Loc_MM, Loc_DD, Loc_CHNO)
                Loc_FullPath2 = sFullPath
                '
                DoDispData()
                lblTitleLeft.Text = sLineBuf
                DoDispData2()
                lblTitleRight.Text = sLineBuf
        End Select

        '
        DoDispWaitOF()

        '
        If G_Debug1 = 0 Then
            lblMSG.Text = ""
        End If

    End Sub
    Private Sub DoDispData()

        DoDispDataGridView(DataGridView1)

    End Sub
    Private Sub DoDispData2()

        DoDispDataGridView(DataGridView2)

    End Sub
    ''' <summary>
    ''' Shows the reading message and starts the blink timer; DoDispWaitOF clears the text and stops
    ''' the timer again.
    ''' </summary>
    Private Sub DoDispWaitON()

        txtBlinkMSG.Text = G_MSG_READING_MSG
        txtBlinkMSG.Visible = True
        tmrBlink.Enabled = True

    End Sub
    Private Sub DoDispWaitOF()

        txtBlinkMSG.Text = ""
        txtBlinkMSG.Visible = False
        tmrBlink.Enabled = False

    End Sub
    ''' <summary>
    ''' Sets only the look of the grid and clears its rows. Because AllowUserToAddRows is False,
    ''' Rows.Count - 1 is always the last row added by the code.
    ''' </summary>
    Sub DoDispInitDGV1(DataGridView1 As DataGridView)


        DataGridView1.Enabled = True
        DataGridView1.Rows.Clear()
        DataGridView1.AllowUserToAddRows = False

        DataGridView1.BackgroundColor = Loc_BackColor_Grid
        DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Loc_BackColor_OddLine
        DataGridView1.AlternatingRowsDefaultCellStyle.ForeColor = Loc_ForeColor_OddLine

    End Sub
    Sub DoDispDataGridView(ByRef DataGridView1 As DataGridView)


        DoClearGridView(DataGridView1)

        '
        If G_VelmeLinFileBufCnt > 0 Then
            '
            For xx As Integer = 0 To G_VelmeLinFileBufCnt
                If xx > 0 Then
                    DoDispDataGridView1Line(DataGridView1, xx, G_VelmeLinFileBuf(xx))
                Else
                    DoDispDataGridView1Line(DataGridView1, xx, Loc_BlankLine)
                End If
            Next
        Else
            ' NO DATA 
            DoDispGridView_Blank(DataGridView1)
        End If


    End Sub
    ''' <summary>
    ''' Splits one line with DoGetPartsOfTEMPLine2Disp into six ByRef parts and adds one row holding
    ''' five of them in columns 0 to 4, so the grid needs at least five columns. A line number below
    ''' 1 clears the grid, and a line whose xx_0 part comes back empty adds no row.
    ''' </summary>
    Sub DoDispDataGridView1Line(ByRef DataGridView1 As DataGridView, intLineNo As Integer, sLine As String)

        If intLineNo < 1 Then
            DoClearGridView(DataGridView1)
            Exit Sub
        End If

        '
        Dim xx_MD As String = ""
        Dim xx_0 As String = ""
        Dim xx_7 As String = ""
        Dim xx_15 As String = ""
        Dim xx_22 As String = ""
        Dim xx_D As String = ""

        Dim intRowTgt As Integer
        Dim intColTgt As Integer

        '
        DoGetPartsOfTEMPLine2Disp(xx_MD, xx_0, xx_7, xx_15, xx_22, xx_D, sLine)

        ' Datal Line Select 
        If xx_0 = "" Then
            Exit Sub
        End If

        'Addline 
        DataGridView1.Rows.Add()
        intRowTgt = DataGridView1.Rows.Count - 1

        '
        intColTgt = 0

        ' CH0
        DataGridView1.Rows(intRowTgt).Cells(intColTgt).Value = xx_0
        intColTgt += 1

        ' CH1
        DataGridView1.Rows(intRowTgt).Cells(intColTgt).Value = xx_7
        intColTgt += 1

        ' CH2
        DataGridView1.Rows(intRowTgt).Cells(intColTgt).Value = xx_15
        intColTgt += 1

        ' CH3
        DataGridView1.Rows(intRowTgt).Cells(intColTgt).Value = xx_22
        intColTgt += 1

        ' CH4
        DataGridView1.Rows(intRowTgt).Cells(intColTgt).Value = xx_D
        intColTgt += 1

    End Sub
    Private Sub DoClearGridView(ByRef DataGridView1 As DataGridView)

        DataGridView1.Rows.Clear()

    End Sub
    ''' <summary>
    ''' Adds C_GRID_DUMMY_CNT rows, 48 of them, with five empty cells each, so that a file with no
    ''' data still shows a grid of blank rows.
    ''' </summary>
    Private Sub DoDispGridView_Blank(ByRef DataGridView1 As DataGridView)
        '
        Dim xx As Integer
        Dim intRowTgt As Integer
        Dim intColTgt As Integer

        '
        For xx = 1 To C_GRID_DUMMY_CNT

            '
            DataGridView1.Rows.Add()
            intRowTgt = DataGridView1.Rows.Count - 1

            '
            intColTgt = 0

            ' CH00
            DataGridView1.Rows(intRowTgt).Cells(intColTgt).Value = ""
            intColTgt += 1

            ' CH01
            DataGridView1.Rows(intRowTgt).Cells(intColTgt).Value = ""
            intColTgt += 1

            ' CH02
            DataGridView1.Rows(intRowTgt).Cells(intColTgt).Value = ""
            intColTgt += 1

            ' CH03
            DataGridView1.Rows(intRowTgt).Cells(intColTgt).Value = ""
            intColTgt += 1

            ' CH04
            DataGridView1.Rows(intRowTgt).Cells(intColTgt).Value = ""
            intColTgt += 1

        Next

    End Sub
    ''' <summary>
    ''' ShowDialog blocks until the raw-data form closes, and the form is disposed right afterwards
    ''' because a form shown modally is not disposed when it closes.
    ''' </summary>
    Private Sub subFormDispSingleData()

        Dim sf As FrmDispSingleList

        sf = New FrmDispSingleList

        sf.ShowDialog()
        sf.Dispose()

    End Sub
    ''' <summary>
    ''' Used around each file read and each modal display to switch the reload, step, save and raw
    ''' buttons on or off together. The Prev and Next handlers check btnReRead.Enabled against this
    ''' state before reloading.
    ''' </summary>
    Private Sub DoControlOnOff(bOnOff As Boolean)

        btnSaveCSV.Enabled = bOnOff
        btnNAMADisp.Enabled = bOnOff

        '
        btnReRead.Enabled = bOnOff
        btnReRead2.Enabled = bOnOff

        btnLeftFormer.Enabled = bOnOff
        btnLeftNext.Enabled = bOnOff
        btnRightFormer.Enabled = bOnOff
        btnRightNext.Enabled = bOnOff

    End Sub
    ' **********************************************************************
    '            Switching Language  
    ' **********************************************************************
    Private Sub DoSwitchingLanguage()

        ' Language 0 keeps the texts set in the designer; any other value replaces them with the
        ' English texts below.
        If G_Language = 0 Then
            ' Japanese
            Exit Sub
        End If

        ' English
        '
        Me.Text = "Disp Temperature Data"
        lblTitle.Text = "For Compare"
        lbl01.Text = "Y"
        lbl02.Text = "M"
        lbl03.Text = "D"
        lbl04.Text = "CH#"
        lbl05.Text = "Y"
        lbl06.Text = "M"
        lbl07.Text = "D"
        lbl08.Text = "CH#"
        chkCH.Text = "CH Ope"
        chkCH2.Text = "CH Ope"
        btnLeftFormer.Text = "Prev"
        btnLeftNext.Text = "Next"
        btnRightFormer.Text = "Prev"
        btnRightNext.Text = "Next"
        btnReRead.Text = "Reload"
        btnReRead2.Text = "Reload"
        btnSaveCSV.Text = "SaveCSV"
        btnNAMADisp.Text = "Disp Raw"
        btnOK.Text = "Exit"

    End Sub

End Class
