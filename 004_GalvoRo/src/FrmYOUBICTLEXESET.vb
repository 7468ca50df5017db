''' <summary>
''' Edits, per channel, a table of seven day-of-week control-execution flags (rows Sunday to
''' Saturday) and exchanges it with the devices one channel at a time. Each channel's setting is
''' held globally in G_YOUBICTLEXE as a string of seven digit characters, and locally in
''' Loc_YOUBICTLEXE as 0/1 integers. Load converts the strings to integers, and the OK button
''' converts them back and saves them. The grid shows only the channel picked in lstCH, and the Exec
''' and Disable buttons set that channel's selected rows to 1 or 0. Get Data and OK each start a
''' read or write sequence that tmrWaitTimeOut drives channel by channel, with
''' G_SendRoutineEnableFlag held at 0 and the buttons disabled until the last channel finishes.
''' </summary>
Public Class FrmYOUBICTLEXESET
    '
    'EcoView 制御設定(YOUBICTLEXE)画面
    '

#Region "定数定義"

    Const C_GRID_CNT As Integer = 7    '列数


#End Region

#Region "変数定義"

    Dim Loc_BlankLine As String = ""

    Dim Loc_BackColor_Grid As System.Drawing.Color
    Dim Loc_BackColor_OddLine As System.Drawing.Color
    Dim Loc_ForeColor_OddLine As System.Drawing.Color

    ''' <summary>
    ''' Indexed as (channel, day), with channel 1 to 99 and day 1 to 7, Sunday first. The shown code
    ''' never uses index 0 of either dimension. After conversion each value is 0, shown with the
    ''' STS01 text, or 1, shown with STS02.
    ''' </summary>
    Dim Loc_YOUBICTLEXE(99, C_GRID_CNT) As Integer

    ''' <summary>
    ''' The 1-based channel currently shown in the grid. It is the channel index used by
    ''' DoEXEorClear and by the grid display routines.
    ''' </summary>
    Dim Loc_CHNO As Integer = 1      'CH

    ''' <summary>
    ''' One entry per grid row 1 to 7. An entry is nonzero when that row had a selected cell at the
    ''' last DoGetDataGridViewSelected, and the value stored is the row number itself.
    ''' </summary>
    Dim Loc_SeletectedRow(C_GRID_CNT) As Integer      '選択された行

    ''' <summary>
    ''' Channel whose read reply (Loc_ReadCHNo) or write reply (Loc_WritCHNo) is being awaited, with
    ''' 0 meaning that sequence is idle. Each button handler sets one of them to 1 and the other to
    ''' 0.
    ''' </summary>
    Dim Loc_ReadCHNo As Integer = 0
    Dim Loc_WritCHNo As Integer = 0


    ''' <summary>
    ''' The first poll after a button starts a sequence waits 1000 ms. Every later poll in the same
    ''' sequence uses the 100 ms interval.
    ''' </summary>
    Const C_WAITRCVORTIMEOUT_1STINTERVAL As Integer = 1000    '受信またはタイムアウトによる待ち時間(ms)
    Const C_WAITRCVORTIMEOUT_INTERVAL As Integer = 100    '受信またはタイムアウトによる待ち時間(ms)
    ''' <summary>
    ''' Reloaded into Loc_WaitRcvorTimeoutCNT on every send, and decremented on every tick.
    ''' </summary>
    Const C_WAITRCVORTIMEOUTCNT As Integer = 80
    Dim Loc_WaitRcvorTimeoutCNT As Integer = 0

    'Language
    Dim Loc_MSG_01 As String = "読込中...CH:"  'OK
    Dim Loc_MSG_02 As String = "書込中...CH:"  'OK
    ''' <summary>
    ''' Grid cell texts: STS01 is shown for a flag of 0 and STS02 for 1. These and the header texts
    ''' are replaced with English by DoSwitchingLanguage.
    ''' </summary>
    Dim Loc_MSG_STS01 As String = "解除"        '
    Dim Loc_MSG_STS02 As String = "実行"        '
    Dim Loc_MSG_HEADER00 As String = "曜日制御実行設定"       'Title
    Dim Loc_MSG_HEADER01 As String = "日曜日 制御 実行 設定"
    Dim Loc_MSG_HEADER02 As String = "月曜日 制御 実行 設定"
    Dim Loc_MSG_HEADER03 As String = "火曜日 制御 実行 設定"
    Dim Loc_MSG_HEADER04 As String = "水曜日 制御 実行 設定"
    Dim Loc_MSG_HEADER05 As String = "木曜日 制御 実行 設定"
    Dim Loc_MSG_HEADER06 As String = "金曜日 制御 実行 設定"
    Dim Loc_MSG_HEADER07 As String = "土曜日 制御 実行 設定"

#End Region

    ''' <summary>
    ''' Only channels whose global string is exactly seven characters are converted. Any other
    ''' length leaves that channel's local flags as they were, which is all 0 right after
    ''' DoClearLocal.
    ''' </summary>
    Private Sub DoConvGlobalToLocal_All()
        For i As Integer = 1 To G_NumKOKI
            If G_YOUBICTLEXE(i).Length = C_GRID_CNT Then DoConvGlobalToLocal_ByCHNo(i)
        Next
    End Sub

    ''' <summary>
    ''' The string for intCHNo must hold at least C_GRID_CNT characters. Both callers check the
    ''' length first.
    ''' </summary>
    Private Sub DoConvGlobalToLocal_ByCHNo(ByVal intCHNo As Integer)
        For j As Integer = 1 To C_GRID_CNT
            Dim i As Integer
            ' Each character goes through Val, and any nonzero result becomes 1. For "0102000",
            ' day 2 gets 1 from '1' and day 4 gets 1 from '2', while the rest get 0. A non-numeric
            ' character gives Val 0, so it becomes 0.
            i = CInt(Val(G_YOUBICTLEXE(intCHNo).Substring(j - 1, 1)))
            If i <> 0 Then i = 1
            Loc_YOUBICTLEXE(intCHNo, j) = i
        Next
    End Sub

    Private Sub DoConvLocalToGlobal_All()
        For i As Integer = 1 To G_NumKOKI
            DoConvLocalToGlobal(i)
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the channel's string from scratch, one digit per day, writing anything outside 0..1
    ''' as 0. Flags 1,0,0,0,0,0,1 therefore give "1000001". Channels outside 1..G_NumKOKI are left
    ''' untouched.
    ''' </summary>
    Private Sub DoConvLocalToGlobal(ByVal intCHNo As Integer)
        If intCHNo < 1 Or intCHNo > G_NumKOKI Then Exit Sub
        G_YOUBICTLEXE(intCHNo) = ""
        For j As Integer = 1 To C_GRID_CNT
            Dim i As Integer
            i = Loc_YOUBICTLEXE(intCHNo, j)
            If i < 0 Or i > 1 Then i = 0
            G_YOUBICTLEXE(intCHNo) &= i.ToString
        Next
    End Sub

    ''' <summary>
    ''' Zeroes days 1 to 7 of channels 1 to 99, so a channel whose global string is skipped at load
    ''' shows every day with the 0 text.
    ''' </summary>
    Private Sub DoClearLocal()
        For intCHNo As Integer = 1 To 99
            For i As Integer = 1 To C_GRID_CNT
                Loc_YOUBICTLEXE(intCHNo, i) = 0
            Next
        Next
    End Sub

    Private Sub DoInitScreen()

        txtBlinkMsg.Text = ""
        ToolStripStatusLblMsg.Text = ""


        'CBにCHデータをセットする
        lstCH.Items.Clear()
        For i As Integer = 1 To G_NumKOKI
            lstCH.Items.Add("CH" & i.ToString("00"))

        Next

        ' Loc_CHNO is set to 1 before index 0 is selected, so the SelectedIndexChanged handler
        ' sees no change and returns early. That is why the channel label is filled by the
        ' explicit call below.
        Loc_CHNO = 1
        lstCH.SelectedIndex = Loc_CHNO - 1
        Call DoDispCHName_ByListBoxSelectedItem()

        Loc_BackColor_Grid = Color.FromArgb(160, 220, 160)
        Loc_BackColor_OddLine = Color.White
        Loc_ForeColor_OddLine = Color.Black

        ' The seven grid rows must exist before DoDispData writes cell values into rows 0 to 6, so
        ' the grid is initialised first.
        DoDispInitDGV1(DataGridView1)
        DoDispData()

    End Sub

    ''' <summary>
    ''' Returns 0 unconditionally, so btnOK_Click always continues past its check.
    ''' </summary>
    Private Function DoGetScreen() As Integer

        Return 0

    End Function

    Private Sub FrmYOUBICTLEXESET_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Cancel stays enabled during a sequence, so the form can close mid-sequence. This line
        ' restores the flag that the read and write sequences set to 0.
        G_SendRoutineEnableFlag = 1
    End Sub

    Private Sub FrmYOUBICTLEXESET_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = G_MyIcon

        Call DoCenterForm(Me)

        Call DoClearLocal()

        ' The global strings are read before they are converted. The language texts must be set
        ' before DoInitScreen writes the headers and cell texts into the grid.
        Call DoReadYOUBIControlExeSet()      '曜日制御実行設定 読込
        Call DoConvGlobalToLocal_All()
        Call DoSwitchingLanguage()
        Call DoInitScreen()
        tmrBlink.Interval = 700
        tmrBlink.Enabled = True     'OK
    End Sub

    ''' <summary>
    ''' Polls for the outcome of the command queued for the current channel. It keeps waiting while
    ''' the send queue still holds requests, or while neither a received sequence nor a receive
    ''' timeout is reported. Once either appears, it stops the timer, clears the queue, moves to the
    ''' next channel, queues that channel's command and restarts the timer at 100 ms. A timeout
    ''' therefore advances to the next channel just as a reply does.
    ''' </summary>
    Private Sub tmrWaitTimeOut_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrWaitTimeOut.Tick

        Loc_WaitRcvorTimeoutCNT = Loc_WaitRcvorTimeoutCNT - 1     '回数減ずる

        If DoRetQueueCntVelmeLinCMDREQ() > 0 Then Exit Sub        '送信キュー
        If G_ProtocolResult.DoGetReceived1SeqCnt() <> 0 OrElse _
        G_ProtocolResult.DoIsVelmeLinRecvTimeOut() = True Then
        Else
            Exit Sub
        End If

        tmrWaitTimeOut.Enabled = False

        Call DoClearQueueVelmeLinCMDREQ()      '送信キュー
        If Loc_ReadCHNo > 0 Then
            ' Uses whatever G_YOUBICTLEXE holds for the channel at this point. A string shorter
            ' than seven characters leaves the local flags unchanged, and a longer one is
            ' converted from its first seven characters.
            If G_YOUBICTLEXE(Loc_ReadCHNo).Length >= C_GRID_CNT Then Call DoConvGlobalToLocal_ByCHNo(Loc_ReadCHNo)
            Loc_ReadCHNo = Loc_ReadCHNo + 1
            ' After the last channel, all channels are converted again (exact seven-character
            ' strings only), saved and redisplayed, and Loc_ReadCHNo returns to 0. With G_NumKOKI
            ' = 3, reads go to CH1, CH2 and CH3, and the tick that finishes CH3 ends the sequence
            ' here.
            If Loc_ReadCHNo > G_NumKOKI Then
                Call DoConvGlobalToLocal_All()
                Call DoSaveYOUBIControlExeSet()      '曜日制御実行設定 書込
                DoDispData()
                txtBlinkMsg.Text = ""
                Loc_ReadCHNo = 0
            Else
                ToolStripStatusLblMsg.Text = Loc_MSG_01 & Loc_ReadCHNo.ToString
                Dim tmpCMD As String = DoMakeCMD_E101HSR(Loc_ReadCHNo)
                Call DoSetQueueVelmeLinCMDREQ_CheckMax(tmpCMD)      '送信キュー
                Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
                tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_INTERVAL
                tmrWaitTimeOut.Enabled = True
            End If
        End If
        ' The write sequence sends the global string built by btnOK_Click. When a channel finishes
        ' it stores nothing and only moves to the next channel.
        If Loc_WritCHNo > 0 Then
            Loc_WritCHNo = Loc_WritCHNo + 1
            If Loc_WritCHNo > G_NumKOKI Then
                txtBlinkMsg.Text = ""
                Loc_WritCHNo = 0
            Else
                If G_Debug1 > 0 Then
                End If
                ToolStripStatusLblMsg.Text = Loc_MSG_02 & Loc_WritCHNo.ToString
                Dim tmpCMD As String = DoMakeCMD_E101HSW(Loc_WritCHNo, G_YOUBICTLEXE(Loc_WritCHNo))
                Call DoSetQueueVelmeLinCMDREQ_CheckMax(tmpCMD)      '送信キュー
                Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
                tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_INTERVAL
                tmrWaitTimeOut.Enabled = True
            End If
        End If
        ' The flag and the controls are restored only when neither sequence is active. While
        ' another channel has just been queued, the timer stays running.
        If Loc_ReadCHNo <= 0 And Loc_WritCHNo <= 0 Then
            G_SendRoutineEnableFlag = 1
            ToolStripStatusLblMsg.Text = ""
            DoControlOnOff(True)
        End If
    End Sub

    ''' <summary>
    ''' Makes the message blink at the 700 ms interval set in Load while it has text, and keeps an
    ''' empty message hidden.
    ''' </summary>
    Private Sub tmrBlink_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrBlink.Tick
        If txtBlinkMsg.Text = "" Then
            txtBlinkMsg.Visible = False
        Else
            If txtBlinkMsg.Visible = True Then
                txtBlinkMsg.Visible = False
            Else
                txtBlinkMsg.Visible = True
            End If
        End If
    End Sub

    '---------------------------------------------------------------------
    'ListBox チェンジイベント
    '---------------------------------------------------------------------
    Private Sub lstCH_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstCH.SelectedIndexChanged

        If lstCH.Items.Count <= 0 Then
            lblCH.Text = ""
            Exit Sub
        End If
        If lstCH.SelectedItems.Count <= 0 Then
            lblCH.Text = ""
            Exit Sub
        End If

        Dim intSelectedIdx As Integer = -1

        ' The last selected entry wins. List entry i-1 is channel i, as built in DoInitScreen.
        For i As Integer = 1 To G_NumKOKI
            If (lstCH.GetSelected(i - 1)) Then
                intSelectedIdx = i
            End If
        Next

        ' Reselecting the channel already shown returns here without redrawing the grid or
        ' clearing its selection.
        If Loc_CHNO = intSelectedIdx Then
            Exit Sub
        End If

        Loc_CHNO = intSelectedIdx

        DoDispCHName_ByListBoxSelectedItem()
        DoDispData()
        Call DoGridSelectedOFF_All()

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Dim nRet As Integer = DoGetScreen()
        If nRet <> 0 Then
            Exit Sub
        End If

        ' Conversion and save run before the license check. A failed check therefore still leaves
        ' the edited flags in G_YOUBICTLEXE but sends nothing to the devices.
        Call DoConvLocalToGlobal_All()
        Call DoSaveYOUBIControlExeSet()      '曜日制御実行設定 書込

        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) <> 0 Then Exit Sub

        Call DoControlOnOff(False)

        G_SendRoutineEnableFlag = 0
        Loc_ReadCHNo = 0
        ' Writing starts at CH1 here, and the tick handler sends CH2 onward. This first wait uses
        ' the 1000 ms interval.
        Loc_WritCHNo = 1
        ToolStripStatusLblMsg.Text = Loc_MSG_02 & Loc_WritCHNo.ToString  'OK
        Dim tmpCMD As String = DoMakeCMD_E101HSW(Loc_WritCHNo, G_YOUBICTLEXE(Loc_WritCHNo))
        Call DoSetQueueVelmeLinCMDREQ_CheckMax(tmpCMD)      '送信キュー
        txtBlinkMsg.Text = G_MSG_WRITING_MSG
        Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
        tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_1STINTERVAL
        tmrWaitTimeOut.Enabled = True
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnGETDATA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGETDATA.Click

        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) <> 0 Then Exit Sub

        Call DoControlOnOff(False)

        G_SendRoutineEnableFlag = 0
        ' Reading starts at CH1 here, and the tick handler requests the following channels and
        ' converts each result.
        Loc_ReadCHNo = 1
        Loc_WritCHNo = 0
        ToolStripStatusLblMsg.Text = Loc_MSG_01 & Loc_ReadCHNo.ToString  'OK
        Dim tmpCMD As String = DoMakeCMD_E101HSR(Loc_ReadCHNo)
        Call DoSetQueueVelmeLinCMDREQ_CheckMax(tmpCMD)      '送信キュー
        txtBlinkMsg.Text = G_MSG_READING_MSG
        Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
        tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_1STINTERVAL
        tmrWaitTimeOut.Enabled = True
    End Sub

    Private Sub btnEXE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXE.Click
        Dim EXEorClear As Integer = 1
        Call DoEXEorClear(EXEorClear)
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        Dim EXEorClear As Integer = 0
        Call DoEXEorClear(EXEorClear)
    End Sub

    ''' <summary>
    ''' Applies 1 (Exec) or 0 (Disable) to every grid row that has any selected cell, for the shown
    ''' channel only. The redisplay that follows also clears the grid selection.
    ''' </summary>
    Private Sub DoEXEorClear(ByVal intExeOrClear As Integer)

        Call DoGetDataGridViewSelected()

        For i As Integer = 1 To C_GRID_CNT
            If Loc_SeletectedRow(i) <> 0 Then
                Loc_YOUBICTLEXE(Loc_CHNO, i) = intExeOrClear
            End If
        Next
        Call DoDispData()

    End Sub

    ''' <summary>
    ''' Rebuilds the grid: it clears the rows, adds seven blank rows, then labels the row headers
    ''' Sunday to Saturday. The headers must come after the blank rows because they index rows 0 to
    ''' 6 directly.
    ''' </summary>
    Public Sub DoDispInitDGV1(ByVal DataGridView1 As DataGridView)

        DataGridView1.Enabled = True
        'DataGrid初期化
        DataGridView1.Rows.Clear()

        DataGridView1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        DataGridView1.ColumnHeadersHeight = 29
        DataGridView1.RowTemplate.Height = 29
        DataGridView1.RowTemplate.MinimumHeight = 29

        DataGridView1.AllowUserToAddRows = False

        DataGridView1.BackgroundColor = Loc_BackColor_Grid

        DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Loc_BackColor_OddLine
        DataGridView1.AlternatingRowsDefaultCellStyle.ForeColor = Loc_ForeColor_OddLine

        Call DoDispGridView_Blank(DataGridView1)
        Call DoDispRowHeader(DataGridView1)

        Dim Column As DataGridViewColumn      'Each column 
        ' Sorting is turned off so that grid row i-1 always matches day i in Loc_YOUBICTLEXE.
        For Each Column In DataGridView1.Columns
            Column.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

    End Sub

    Private Sub DoDispRowHeader(ByVal DataGridView1 As DataGridView)

        DataGridView1.TopLeftHeaderCell.Value = Loc_MSG_HEADER00

        Dim cntLine As Integer = 0

        cntLine = cntLine + 1
        DataGridView1.Rows(cntLine - 1).HeaderCell.Value = Loc_MSG_HEADER01
        cntLine = cntLine + 1
        DataGridView1.Rows(cntLine - 1).HeaderCell.Value = Loc_MSG_HEADER02
        cntLine = cntLine + 1
        DataGridView1.Rows(cntLine - 1).HeaderCell.Value = Loc_MSG_HEADER03
        cntLine = cntLine + 1
        DataGridView1.Rows(cntLine - 1).HeaderCell.Value = Loc_MSG_HEADER04
        cntLine = cntLine + 1
        DataGridView1.Rows(cntLine - 1).HeaderCell.Value = Loc_MSG_HEADER05
        cntLine = cntLine + 1
        DataGridView1.Rows(cntLine - 1).HeaderCell.Value = Loc_MSG_HEADER06
        cntLine = cntLine + 1
        DataGridView1.Rows(cntLine - 1).HeaderCell.Value = Loc_MSG_HEADER07

    End Sub

    ''' <summary>
    ''' Deselects the first cell of each of the seven rows and zeroes Loc_SeletectedRow, so the
    ''' shown channel starts with no rows marked.
    ''' </summary>
    Private Sub DoGridSelectedOFF_All()
        '全てのGridをクリア
        For i As Integer = 1 To C_GRID_CNT
            DataGridView1.Item(0, i - 1).Selected = False
            Loc_SeletectedRow(i) = 0
        Next
    End Sub

    Public Sub DoDispDataGridView(ByRef DataGridView1 As DataGridView)
        For i As Integer = 1 To C_GRID_CNT
            Call DoDispDataGridView1Line(DataGridView1, i)
        Next

    End Sub

    ''' <summary>
    ''' Row intLineNo-1, column 0 shows STS01 for a flag of 0 and STS02 for any other value.
    ''' </summary>
    Public Sub DoDispDataGridView1Line(ByRef DataGridView1 As DataGridView, ByVal intLineNo As Integer)

        Dim intLine As Integer
        Dim cntGrid As Integer

        intLine = intLineNo - 1
        cntGrid = 0

        If Loc_YOUBICTLEXE(Loc_CHNO, intLineNo) = 0 Then
            DataGridView1.Rows.Item(intLine).Cells(cntGrid).Value = Loc_MSG_STS01
        Else
            DataGridView1.Rows.Item(intLine).Cells(cntGrid).Value = Loc_MSG_STS02
        End If

    End Sub
    Private Sub DoClearGridView(ByRef DataGridView1 As DataGridView)
        DataGridView1.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Adds seven rows with an empty first cell. The row header and display routines rely on these
    ''' rows existing.
    ''' </summary>
    Private Sub DoDispGridView_Blank(ByRef DataGridView1 As DataGridView)

        For cntLine As Integer = 1 To C_GRID_CNT
            Dim intLine As Integer
            DataGridView1.Rows.Add()
            intLine = DataGridView1.Rows.Count - 1
            Dim cntGrid As Integer = 0
            DataGridView1.Rows.Item(intLine).Cells(cntGrid).Value = ""
            cntGrid = cntGrid + 1
        Next

    End Sub

    ''' <summary>
    ''' Cancel is not in this list, so the form stays closable while a sequence runs.
    ''' </summary>
    Private Sub DoControlOnOff(ByVal bOnOff As Boolean)
        btnOK.Enabled = bOnOff
        btnGETDATA.Enabled = bOnOff
        btnEXE.Enabled = bOnOff
        btnClear.Enabled = bOnOff
        lstCH.Enabled = bOnOff

    End Sub

    Private Sub DoDispData()
        DoDispDataGridView(DataGridView1)
        Call DoGridSelectedOFF_All()
    End Sub

    ''' <summary>
    ''' When the third entry is selected, the label shows "CH03:" followed by G_ChName(3).
    ''' </summary>
    Private Sub DoDispCHName_ByListBoxSelectedItem()

        If lstCH.Items.Count <= 0 Then
            lblCH.Text = ""
            Exit Sub
        End If
        If lstCH.SelectedItems.Count <= 0 Then
            lblCH.Text = ""
            Exit Sub
        End If
        Dim intSelectedIdx As Integer = -1

        For i As Integer = 1 To G_NumKOKI
            If (lstCH.GetSelected(i - 1)) Then
                intSelectedIdx = i
            End If
        Next

        If intSelectedIdx > 0 Then
            lblCH.Text = "CH" & intSelectedIdx.ToString("00") & ":" & G_ChName(intSelectedIdx)
        Else
            lblCH.Text = ""
        End If

    End Sub

    Private Sub DoGetDataGridViewSelected()

        For i As Integer = 1 To C_GRID_CNT
            Loc_SeletectedRow(i) = 0
        Next

        ' A selected cell in row index 2 sets Loc_SeletectedRow(3) = 3 (Tuesday). Several selected
        ' cells in one row mark that row only once.
        For Each dc As DataGridViewCell In DataGridView1.SelectedCells
            Dim i As Integer = dc.RowIndex + 1
            Loc_SeletectedRow(i) = i
        Next

    End Sub

    Private Sub DoSwitchingLanguage()
        ' G_Language 0 keeps the Japanese defaults, and any other value switches every text on the
        ' form to English.
        If G_Language = 0 Then Exit Sub

        Loc_MSG_01 = "Reading...CH:"
        Loc_MSG_02 = "Writing...CH:"
        Loc_MSG_STS01 = "Disable"
        Loc_MSG_STS02 = "Exec"
        Loc_MSG_HEADER00 = "Day of Week Ctl Exec"
        Loc_MSG_HEADER01 = "Sun control exec"
        Loc_MSG_HEADER02 = "Mon control exec"
        Loc_MSG_HEADER03 = "Tue control exec"
        Loc_MSG_HEADER04 = "Wed control exec"
        Loc_MSG_HEADER05 = "Thu control exec"
        Loc_MSG_HEADER06 = "Fri control exec"
        Loc_MSG_HEADER07 = "Sat control exec"

        Me.Text = "Day of Week Control Execution Setting"
        btnEXE.Text = "Exec"
        btnClear.Text = "Disable"
        btnGETDATA.Text = "Get Data"
        btnCancel.Text = "Exit"
        btnOK.Text = "Submit"
        DataGridView1.Columns(0).HeaderText = "Execution"

    End Sub


End Class
