''' <summary>
''' Shows one of four kinds of history records in a grid, page by page, and asks the connected unit
''' to send or delete a page of those records. The Load handler reads a global job number that picks
''' the title and colours and is then passed to every file-name, validation and parsing helper,
''' while Loc_PageNo doubles as the page combo index. The Get and Delete buttons each queue one
''' command, disable the controls and arm tmrWaitTimeOut, whose handler compares G_ProtocolResult
''' counters with baselines captured at start to decide whether to finish, wait longer or report a
''' timeout. After a finished Get, the received queue is written to the page's file and the grid is
''' reloaded from that file. G_SendRoutineEnableFlag is held at 0 from the button click until the
''' timer handler ends the operation.
''' </summary>
Public Class FrmRireki

#Region "変数定義"
    ''' <summary>
    ''' Empty record text handed to the row writer to produce filler rows with only a line number.
    ''' </summary>
    Private Loc_BlankLine As String = ""
    ''' <summary>
    ''' Minimum number of grid rows; a page with fewer valid lines is padded up to this count.
    ''' </summary>
    Private Const C_GRID_DUMMY_CNT As Integer = 30
    ''' <summary>
    ''' Cap on lines read from a file; the test runs before the count is raised, so up to 1001 data
    ''' rows can appear.
    ''' </summary>
    Private Const C_GRID_DISP_MAXCNT As Integer = 1000

    ''' <summary>
    ''' Every arm and re-arm of tmrWaitTimeOut in this form uses this 1000 ms interval, so the reply
    ''' is polled once a second.
    ''' </summary>
    Private Const C_WAITRCVORTIMEOUT_1STINTERVAL As Integer = 1000
    Private Const C_WAITRCVORTIMEOUT_INTERVAL As Integer = 100
    Private Const C_WAITRCVORTIMEOUTCNT As Integer = 80
    Private Loc_WaitRcvorTimeoutCNT As Integer = 0
    ''' <summary>
    ''' Baselines taken when a request starts; the timer compares G_ProtocolResult's
    ''' received-sequence count and OK/NG flags against these to detect anything new.
    ''' </summary>
    Private Loc_STXETXSeqCnt As Integer
    Private Loc_OKFlag As Integer = 0
    Private Loc_NGFlag As Integer = 0
    ''' <summary>
    ''' Also used as the cmbPAGE index, because item 0 of the combo is a blank entry and PAGEnn sits
    ''' at index nn.
    ''' </summary>
    Private Loc_PageNo As Integer = 1
    ''' <summary>
    ''' Values stored in Loc_SubJobNo to tell the timer handler whether it is finishing a Get or a
    ''' Delete.
    ''' </summary>
    Private Const C_JOB1_GETRIREKI As Integer = 1
    Private Const C_JOB2_CLRRIREKI As Integer = 2
    Private Loc_SubJobNo As Integer
    ''' <summary>
    ''' History kind chosen in Load; it is passed to every helper that builds file names, checks
    ''' lines or splits them into columns.
    ''' </summary>
    Private Loc_JobNo As Integer
    Private Loc_Title As String
    ''' <summary>
    ''' Colours are set in Load according to Loc_JobNo and applied by DoInitScreen and
    ''' DoDispInitDGV1.
    ''' </summary>
    Private Loc_BackColor_Form As System.Drawing.Color
    Private Loc_BackColor_Grid As System.Drawing.Color
    Private Loc_BackColor_OddLine As System.Drawing.Color
    Private Loc_ForeColor_OddLine As System.Drawing.Color
    ''' <summary>
    ''' These texts are replaced with English ones by DoSwitchingLanguage when G_Language is
    ''' non-zero.
    ''' </summary>
    Private Loc_MSG_01 As String = "読込中...."
    Private Loc_MSG_02 As String = "削除中...."
    Private Loc_MSG_03 As String = "警報履歴データを取得しました。"
    Private Loc_MSG_ERR01 As String = "データ処理に失敗しました。"
    Private Loc_MSGBOX_01 As String = "警報履歴はありません。"
    Private Loc_MSG_TITLE01 As String = "デマンド警報履歴"
    Private Loc_MSG_TITLE02 As String = "通信履歴"
    Private Loc_MSG_TITLE03 As String = "変更履歴"
    Private Loc_MSG_TITLE04 As String = "電源履歴"
#End Region


#Region "各初期化処理"


    ''' <summary>
    ''' 画面の初期化処理を行います（初期処理）
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DoInitScreen()
        ToolStripStatusLblMsg.Text = ""
        Me.Text = Loc_Title
        Me.BackColor = Loc_BackColor_Form
        Me.DataGridView1.BackColor = Loc_BackColor_Grid
        Loc_PageNo = 1
        cmbPAGE.Items.Clear()
        ' The blank first item keeps each item's index equal to its page number, for example index
        ' 3 is "PAGE03".
        cmbPAGE.Items.Add("")
        For IDX As Integer = 1 To GC_DMDRIREKI_PageMax
            cmbPAGE.Items.Add("PAGE" + IDX.ToString("00"))
        Next
        ' Loc_PageNo was set just above, so the SelectedIndexChanged handler this fires sees no
        ' change and skips a reload.
        cmbPAGE.SelectedIndex = Loc_PageNo
        ' The grid is prepared, setting its alternating colours, before the first page is read
        ' into it.
        Me.DoDispInitDGV1(Me.DataGridView1)
        Me.DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.DoDispScreen()
    End Sub

    ''' <summary>
    ''' 画面に表示します（初期処理）
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DoDispScreen()
        ' tmrBlink only flashes txtBlinkMSG while its text is non-empty, so setting and clearing
        ' it brackets the load.
        txtBlinkMSG.Text = G_MSG_PROCESSING_MSG
        Me.DoDispDataGridView(Me.DataGridView1, Loc_PageNo)
        txtBlinkMSG.Text = ""
        ToolStripStatusLblMsg.Text = ""
    End Sub

#End Region


#Region "form's events プロシージャ"
    ''' <summary>
    ''' 初期処理を行います
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FrmDMDRireki_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Icon = G_MyIcon
        Call DoCenterForm(Me) 'フォームの位置設定
        Call DoSwitchingLanguage()
        ' The global job number is taken once and reset to 0, so a later open that does not set it
        ' falls into Case Else.
        Loc_JobNo = G_IF_RIREKIJobNo
        G_IF_RIREKIJobNo = 0
        Select Case Loc_JobNo
            Case GC_IF_RIREKI_JOB1
                Loc_Title = Loc_MSG_TITLE01
                Loc_BackColor_Form = System.Drawing.Color.Gray
                Loc_BackColor_Grid = System.Drawing.Color.Black
                Loc_BackColor_OddLine = System.Drawing.Color.Silver
                Loc_ForeColor_OddLine = System.Drawing.Color.Black
            Case GC_IF_RIREKI_JOB2
                Loc_Title = Loc_MSG_TITLE02
                Loc_BackColor_Form = System.Drawing.Color.Navy
                Loc_BackColor_Grid = System.Drawing.Color.FromArgb(128, 255, 255)
                Loc_BackColor_OddLine = System.Drawing.Color.LightBlue
                Loc_ForeColor_OddLine = System.Drawing.Color.Black
            Case GC_IF_RIREKI_JOB3
                Loc_Title = Loc_MSG_TITLE03
                Loc_BackColor_Form = System.Drawing.Color.FromArgb(64, 64, 64)
                Loc_BackColor_Grid = System.Drawing.Color.Silver
                Loc_BackColor_OddLine = System.Drawing.Color.LightGreen
                Loc_ForeColor_OddLine = System.Drawing.Color.Black
            Case GC_IF_RIREKI_JOB4
                Loc_Title = Loc_MSG_TITLE04
                Loc_BackColor_Form = System.Drawing.Color.FromArgb(64, 64, 64)
                Loc_BackColor_Grid = System.Drawing.Color.Silver
                Loc_BackColor_OddLine = System.Drawing.Color.FromArgb(64, 64, 64)
                Loc_ForeColor_OddLine = System.Drawing.Color.Cyan
            Case Else
                ' An unknown job number falls back to job 1 and its title.
                Loc_JobNo = 1
                Loc_Title = Loc_MSG_TITLE01
                Loc_BackColor_Form = System.Drawing.Color.Gray
                Loc_BackColor_Grid = System.Drawing.Color.Black
                Loc_BackColor_OddLine = System.Drawing.Color.LightGray
        End Select
        ' Must come after the Select Case because DoInitScreen applies the title and colours
        ' chosen there.
        Call DoInitScreen()
        ' After one second tmrOneTime starts the 400 ms blink timer.
        tmrOneTime.Interval = 1000
        tmrOneTime.Enabled = True
    End Sub

    ''' <summary>
    ''' STXETXファイル表示ボタンをクリック（ファイルを選択表示）します
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnDisp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisp.Click
        Dim sInitDir As String = ""
        Dim sDefaultFileName As String = ""
        Dim sFileFilter As String
        Dim sMsg4Title As String = ""
        sFileFilter = ""
        ' The helper fills the initial folder, default file name, dialog title and filter through
        ' its ByRef arguments.
        Call DoRIREKI_PrepareOpenDialog(Loc_JobNo, Loc_PageNo, sInitDir, sDefaultFileName, sMsg4Title, sFileFilter)
        Dim strFileName As String
        strFileName = DoShowOpenDialog(sInitDir, sDefaultFileName, sMsg4Title, sFileFilter)
        ' An empty name means the dialog was cancelled, so the grid is left untouched.
        If strFileName = "" Then
            Exit Sub
        End If
        ' Shows the chosen file directly rather than rebuilding the path from the page number.
        Me.DoDispDataGridView_ByFullPath(Me.DataGridView1, strFileName)
        ToolStripStatusLblMsg.Text = strFileName
        ' The page number is taken from the file name and stored before the combo is set, so the
        ' change handler returns early and does not reload the page file over the file just shown.
        Loc_PageNo = DoCheckRIREKIFileName(Loc_JobNo, strFileName)
        cmbPAGE.SelectedIndex = Loc_PageNo
    End Sub

    ''' <summary>
    ''' DMD機からデマンドDMDデータ履歴（DMDRIREKI.TXT)を削除します
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnClrDMDRireki_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClrDMDRireki.Click
        ' A non-zero license result blocks the command.
        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) <> 0 Then
            Exit Sub
        End If
        ' Controls stay disabled until tmrWaitTimeOut_Tick re-enables them.
        Call DoControlOnOff(False)
        ' 2 is the value of C_JOB2_CLRRIREKI.
        Loc_SubJobNo = 2 'C_JOB2_CLRRIREKI
        ' Held at 0 for the whole operation; set back to 1 in every branch of tmrWaitTimeOut_Tick
        ' that ends it.
        G_SendRoutineEnableFlag = 0
        Loc_STXETXSeqCnt = 0
        Loc_OKFlag = 0
        Loc_NGFlag = 0
        ToolStripStatusLblMsg.Text = Loc_MSG_02
        Dim strCMD_CLRRIREKI As String
        strCMD_CLRRIREKI = DoMakeCMD_CLRRIREKI(Loc_JobNo, Loc_PageNo)
        ' Queues the delete command; tmrWaitTimeOut_Tick waits for this command queue to empty.
        Call DoSetQueueVelmeLinCMDREQ_OnlyOne(strCMD_CLRRIREKI)
        txtBlinkMSG.Text = G_MSG_DELETING_MSG
        ' The first check comes one second after the click.
        Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
        tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_1STINTERVAL
        tmrWaitTimeOut.Enabled = True
    End Sub

    ''' <summary>
    ''' DMD機からデマンドDMDデータ履歴（DMDRIREKI.TXT)を取得し、取得オーとをファイ累に保存します
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnGetDMDRireki_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetDMDRireki.Click
        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) <> 0 Then
            Exit Sub
        End If
        Call DoControlOnOff(False)
        ' Forces a page in 1..GC_DMDRIREKI_PageMax, so the command and the later save target a
        ' real page rather than the blank combo entry.
        Call DoNormalizePageNo()
        Loc_SubJobNo = C_JOB1_GETRIREKI
        G_SendRoutineEnableFlag = 0
        Loc_STXETXSeqCnt = 0
        Loc_OKFlag = 0
        Loc_NGFlag = 0
        ToolStripStatusLblMsg.Text = Loc_MSG_01
        Dim strCMD_CLRRIREKI As String
        strCMD_CLRRIREKI = DoMakeCMD_GETRIREKI(Loc_JobNo, Loc_PageNo)
        Call DoSetQueueVelmeLinCMDREQ_OnlyOne(strCMD_CLRRIREKI)
        txtBlinkMSG.Text = G_MSG_READING_MSG
        ' The MDD queue is emptied here so the entries later written by DoSaveDemandRireki are the
        ' ones received from this point on.
        Call DoClearQueueVelmeLinMDD()
        Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
        tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_1STINTERVAL
        tmrWaitTimeOut.Enabled = True
    End Sub

    ''' <summary>
    ''' フォームを閉じます（終了ボタンクリック）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' ページナンバーコンロールのチェンジイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbPAGE_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPAGE.SelectedIndexChanged
        Dim intPageNo As Integer
        intPageNo = cmbPAGE.SelectedIndex
        ' Skips the reload when the index was set in code to the page already stored in
        ' Loc_PageNo.
        If intPageNo = Loc_PageNo Then
            Exit Sub
        End If
        Loc_PageNo = intPageNo
        ' Choosing the blank entry gives page 0, which DoDispDataGridView shows as an empty grid.
        Call DoDispScreen()
    End Sub

    ''' <summary>
    ''' （一度だけイベント）初期処理中・・・などを点滅させます
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tmrOneTime_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrOneTime.Tick
        ' Starts the flashing of txtBlinkMSG at 400 ms per toggle.
        tmrBlink.Interval = 400
        tmrBlink.Enabled = True
    End Sub

    ''' <summary>
    ''' メインメッセージ文字列を点滅します
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tmrBlink_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrBlink.Tick
        ' An empty message is kept hidden; otherwise visibility flips on each tick.
        If txtBlinkMSG.Text = "" Then
            txtBlinkMSG.Visible = False
        Else
            If txtBlinkMSG.Visible = True Then
                txtBlinkMSG.Visible = False
            Else
                txtBlinkMSG.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' デマンド履歴を読込中…です
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tmrWaitTimeOut_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrWaitTimeOut.Tick
        Dim intRtn As Integer
        ' While the command is still queued the timer stays enabled and this check repeats next
        ' tick.
        intRtn = DoRetQueueCntVelmeLinCMDREQ()
        If intRtn > 0 Then
            Exit Sub
        End If
        tmrWaitTimeOut.Enabled = False
        ' A Delete ends as soon as its command has left the queue; no reply counters are checked.
        If Loc_SubJobNo = 2 Then  'C_JOB2_CLRRIREKI
            G_ProtocolResult.DoClearVelmeLinTimeOut()
            G_SendRoutineEnableFlag = 1
            txtBlinkMSG.Text = ""
            ToolStripStatusLblMsg.Text = ""
            Call DoControlOnOff(True)
            Exit Sub
        End If
        Dim intReceived1SeqCnt As Integer
        Dim intOKFlag As Integer
        Dim intNGFlag As Integer
        intReceived1SeqCnt = G_ProtocolResult.DoGetReceived1SeqCnt()
        intOKFlag = G_ProtocolResult.intVelmeLinOKFlag
        intNGFlag = G_ProtocolResult.intVelmeLinNGFlag
        ' Three outcomes: a final OK/NG result, a further received sequence with no result yet, or
        ' nothing new.
        If intReceived1SeqCnt > Loc_STXETXSeqCnt _
           Or intOKFlag > Loc_OKFlag _
           Or intNGFlag > Loc_NGFlag _
        Then
            ' A rise in either flag is the final answer; an NG rise leaves the status bar empty,
            ' an OK rise shows the acquired message, and both continue to the save step below.
            If intOKFlag > Loc_OKFlag _
            Or intNGFlag > Loc_NGFlag Then
                Dim strMSG As String
                If (intNGFlag > Loc_NGFlag) Then
                    strMSG = ""
                Else
                    strMSG = Loc_MSG_03
                End If
                txtBlinkMSG.Text = ""
                ToolStripStatusLblMsg.Text = strMSG
            Else
                '' 最大待ち時間内に2つ目のSTXETXまで到着=＞待ち時間を延長する。
                Loc_STXETXSeqCnt = intReceived1SeqCnt
                ' The wait restarts at the full one-second interval each time another sequence
                ' arrives.
                Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
                tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_1STINTERVAL
                tmrWaitTimeOut.Enabled = True
                G_ProtocolResult.DoSetVelmeLinTimeOut()
                Exit Sub
            End If
        Else
            ' With nothing new, only the protocol's own receive timeout ends the wait; the error
            ' box is shown for a Get only.
            If G_ProtocolResult.DoIsVelmeLinRecvTimeOut() Then
                txtBlinkMSG.Text = ""
                Dim sMsg As String = ""
                If Loc_SubJobNo = C_JOB1_GETRIREKI Then
                    sMsg = Loc_MSG_ERR01
                    MsgBox(sMsg, MsgBoxStyle.Exclamation, Me.Text)
                End If
                ToolStripStatusLblMsg.Text = sMsg
                G_SendRoutineEnableFlag = 1
                Call DoControlOnOff(True)
                Exit Sub
            Else
                ' 1回目の最大待ち時間を待つのか、2回目の最大待ち時間を待つのか、の判断(最大待機回数をカウント)
                Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
                tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_1STINTERVAL
                tmrWaitTimeOut.Enabled = True
                Exit Sub
            End If
        End If
        ' Reached only after an OK or NG rise; for example Loc_NGFlag 0 and intNGFlag 1 still
        ' saves and redisplays whatever the MDD queue holds.
        If Loc_SubJobNo = C_JOB1_GETRIREKI Then
            Dim iCnt As Integer
            ' The returned count includes empty entries, so a queue of only empty strings still
            ' counts as data.
            iCnt = DoSaveDemandRireki(Loc_PageNo)
            If iCnt > 0 Then
                Call DoDispScreen()
            Else
                Dim sMsg As String = ""
                sMsg = Loc_MSGBOX_01
                MsgBox(sMsg, MsgBoxStyle.Exclamation, Me.Text)
            End If
        End If
        ' Releases the send routine and controls for both the saved and the no-data cases.
        G_SendRoutineEnableFlag = 1
        Call DoControlOnOff(True)
    End Sub
#End Region

#Region "DataGridView1へのデータ表示を行うサブルーチン"
    ''' <summary>
    ''' DATAGRIDVIEW1へのデータ表示を行います（初期処理）
    ''' </summary>
    ''' <param name="DataGridView1"></param>
    ''' <remarks></remarks>
    Public Sub DoDispInitDGV1(ByVal DataGridView1 As DataGridView)
        DataGridView1.Enabled = True
        ' Removes any old rows so the first page loads into an empty grid.
        Call DataGridView1.Rows.Clear()
        DataGridView1.AllowUserToAddRows = False '自動行追加の禁止
        DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Loc_BackColor_OddLine '偶数行に色を設定
        DataGridView1.AlternatingRowsDefaultCellStyle.ForeColor = Loc_ForeColor_OddLine '偶数行の文字色を設定
    End Sub

    ''' <summary>
    ''' DATAGRIDVIEW1へのデータ表示を行います
    ''' </summary>
    ''' <param name="DataGridView1"></param>
    ''' <param name="intPageNo"></param>
    ''' <remarks></remarks>
    Public Sub DoDispDataGridView(ByRef DataGridView1 As DataGridView, ByVal intPageNo As Integer)
        ' A page outside 1..GC_DMDRIREKI_PageMax, such as 0 from the blank combo entry, shows 30
        ' blank rows instead of reading a file.
        If intPageNo < 1 _
        Or intPageNo > GC_DMDRIREKI_PageMax Then
            Call DoDisoGridView_Blank(DataGridView1)
            Exit Sub
        End If
        Dim intLineCnt As Integer
        Dim strFilePath As String
        strFilePath = DoRireki_MakeFileName(Loc_JobNo, intPageNo)
        intLineCnt = DoDispDataGridView_ByFullPath(DataGridView1, strFilePath)
        ' The padded rows remain, but with no valid lines the grid is rebuilt as blank rows
        ' numbered 01 to 30.
        If intLineCnt < 1 Then
            Call DoDisoGridView_Blank(DataGridView1)
        End If
    End Sub
    ''' <summary>
    ''' STXETXや履歴ファイルの内容をDATAGRIDVIEWに読込み、DATAGRIDVIEWに表示します
    ''' </summary>
    ''' <param name="DataGridView1"></param>
    ''' <param name="sFullPath"></param>
    ''' <remarks></remarks>
    Public Function DoDispDataGridView_ByFullPath(ByRef DataGridView1 As DataGridView, ByVal sFullPath As String) As Integer
        Dim intLineCnt As Integer = 0
        Dim intRtn As Integer
        Dim sr As System.IO.StreamReader = Nothing
        Dim sReadLine As String
        Dim iChk As Integer
        ' A non-zero result is taken to mean the file is not there, and a blank grid is shown.
        intRtn = KSPFileIsExist(sFullPath)
        If intRtn <> 0 Then
            Call DoDisoGridView_Blank(DataGridView1)
            Return intLineCnt
        End If
        Try
            ' Files are read as Shift-JIS text.
            sr = New System.IO.StreamReader(sFullPath, System.Text.Encoding.GetEncoding("shift_jis"))
        Catch ex As Exception
        End Try
        ' Clears the form's grid so the file's rows replace the previous page.
        Call DoClearGridView()
        intLineCnt = 0
        Try
            Do While sr.Peek() > -1
                If intLineCnt > C_GRID_DISP_MAXCNT Then
                    Exit Do
                End If
                sReadLine = sr.ReadLine()
                ' The length test comes first so Substring is never called on an empty line; empty
                ' lines still go to the validity check.
                If sReadLine.Length > 0 Then
                    If sReadLine.Substring(0, 1) = "#" Then '処理履歴のコメントなので読み飛ばし
                        Continue Do
                    End If
                End If
                ' A result of 0 accepts the line; only accepted lines are counted and numbered, so
                ' line numbers have no gaps for skipped lines.
                iChk = DoCheckIfValidLine(Loc_JobNo, sReadLine)
                If iChk = 0 Then
                    intLineCnt = intLineCnt + 1
                    Call DoDispDataGridView1Line(DataGridView1, intLineCnt, sReadLine)
                End If
            Loop
        Catch ex As Exception
        Finally
            ' The reader is closed in Finally even when reading stops on an exception, keeping the
            ' rows added so far.
            If sr IsNot Nothing Then
                sr.Close()
            End If
        End Try
        ' For example, 12 valid lines get blank rows 13 to 30; 30 or more valid lines get no
        ' padding.
        If intLineCnt < C_GRID_DUMMY_CNT Then
            ' Blank rows are numbered after the last data line until the grid holds 30 rows.
            For IDX As Integer = intLineCnt + 1 To C_GRID_DUMMY_CNT
                Call DoDispDataGridView1Line(DataGridView1, IDX, Loc_BlankLine)
            Next
        End If
        ' Returns only the count of data lines, not padding, so callers treat a value below 1 as
        ' an empty file.
        Return intLineCnt
    End Function
    ''' <summary>
    ''' ISTXETXや履歴ファイルの1レコードの行をデータグリッドビューの1行に表示します
    ''' </summary>
    ''' <param name="DataGridView1"></param>
    ''' <param name="intLineNo"></param>
    ''' <param name="sLine"></param>
    ''' <remarks></remarks>
    Public Sub DoDispDataGridView1Line(ByRef DataGridView1 As DataGridView, ByVal intLineNo As Integer, ByVal sLine As String)
        ' A line number below 1 acts as a clear request; DoDisoGridView_Blank relies on this with
        ' its first pass at 0.
        If intLineNo < 1 Then
            Call DoClearGridView()
            Exit Sub
        End If
        Dim sALARMNO As String = ""
        Dim sALDATE As String = ""
        Dim sALTIME As String = ""
        Dim intAddLine As Integer
        Dim IDX As Integer
        ' The helper splits the record into the three display fields through its ByRef arguments,
        ' depending on the history kind.
        Call DoGetPartsOfLine2Disp(Loc_JobNo, sLine, sALARMNO, sALDATE, sALTIME)
        DataGridView1.Rows.Add()
        ' The row just added is the last one, so its index is Count minus 1.
        intAddLine = DataGridView1.Rows.Count - 1 '行番号
        IDX = 0
        ' Column 0 holds the line number padded to two digits, for example 7 gives "07"; numbers
        ' above 99 print in full.
        DataGridView1.Rows.Item(intAddLine).Cells(IDX).Value = intLineNo.ToString("00")
        IDX = IDX + 1
        DataGridView1.Rows.Item(intAddLine).Cells(IDX).Value = sALARMNO
        IDX = IDX + 1
        DataGridView1.Rows.Item(intAddLine).Cells(IDX).Value = sALDATE
        IDX = IDX + 1
        DataGridView1.Rows.Item(intAddLine).Cells(IDX).Value = sALTIME
        IDX = IDX + 1
    End Sub
#End Region

#Region "Sub functions"

    ''' <summary>
    ''' グリッドビューをクリヤー
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DoClearGridView()
        ' Always acts on the form's own DataGridView1, whatever grid a caller was given.
        Me.DataGridView1.Rows.Clear()
    End Sub

    ''' <summary>
    ''' グリッドビューの30行に空白行を設定
    ''' </summary>
    ''' <param name="DataGridView1"></param>
    ''' <remarks></remarks>
    Private Sub DoDisoGridView_Blank(ByRef DataGridView1 As DataGridView)
        ' The pass at 0 clears the grid, then passes 1 to 30 add 30 blank rows numbered 01 to 30.
        For IDX As Integer = 0 To C_GRID_DUMMY_CNT
            Call DoDispDataGridView1Line(DataGridView1, IDX, Loc_BlankLine)
        Next
    End Sub


    ''' <summary>
    ''' 受信した履歴データをファイルに保存します
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function DoSaveDemandRireki(ByVal intPageNo As Integer) As Integer
        Dim iCnt As Integer = 0
        Dim strMyCurrent As String
        Dim strMyCurrent_YYYYMMDD As String
        Dim bOpenMode As Boolean
        ' Two names are built: the page's current file, which is written here, and a timestamped
        ' name used for the copy after writing.
        strMyCurrent = DoRireki_MakeFileName4Write(Loc_JobNo, intPageNo)
        strMyCurrent_YYYYMMDD = DoRireki_MakeFileName_YYYYMMDDHHmmSS(Loc_JobNo, intPageNo)
        bOpenMode = False '追記せず上書き
        ' Opened without append, so the page file is replaced; with nothing queued it is left
        ' empty.
        Dim swDMDRireki As New System.IO.StreamWriter(strMyCurrent, bOpenMode, System.Text.Encoding.GetEncoding("shift-jis"))
        Try
            Dim sRireki As String
            ' Drains the whole MDD queue; every item raises the count but only non-empty items are
            ' written, one per line.
            Do While DoRetQueueCntVelmeLinMDD() > 0
                iCnt = iCnt + 1
                sRireki = DoGetQueueVelmeLinMDD()
                If sRireki.Length > 0 Then
                    swDMDRireki.WriteLine(sRireki)
                End If
            Loop
        Catch ex As Exception
            ' A write error is logged and the loop stops; the writer is still closed below.
            Call KSPWrite_Logging(G_MyLOGLevelNow, 2, "ERR:frmDMDRireki.DoSaveDemandRireki:" & ex.Message)
        Finally
            swDMDRireki.Close()
        End Try
        If iCnt > 0 Then
            ' The copy is made only when something was dequeued, so an empty reply produces no
            ' timestamped file.
            Call KSPCopy1File_ByCheckExist(strMyCurrent_YYYYMMDD, strMyCurrent, 0)
        End If
        Return iCnt
    End Function

    ''' <summary>
    ''' ページナンバーの正規化
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DoNormalizePageNo()
        ' For example, 0 from the blank combo entry becomes page 1.
        If Loc_PageNo >= 1 _
        And Loc_PageNo <= GC_DMDRIREKI_PageMax _
        Then
            Exit Sub
        End If
        Loc_PageNo = 1
        ' Loc_PageNo is updated first, so the change handler returns without reloading the grid.
        cmbPAGE.SelectedIndex = Loc_PageNo
    End Sub

    ''' <summary>
    ''' コントロールのON/OFF
    ''' </summary>
    ''' <param name="bOnOff"></param>
    ''' <remarks></remarks>
    Private Sub DoControlOnOff(ByVal bOnOff As Boolean)
        ' btnCancel is never disabled, so the form can be closed during a wait.
        btnGetDMDRireki.Enabled = bOnOff
        btnClrDMDRireki.Enabled = bOnOff
        btnDisp.Enabled = bOnOff
        cmbPAGE.Enabled = bOnOff
    End Sub

    ''' <summary>
    ''' Langage対応
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DoSwitchingLanguage()
        ' With G_Language 0 the Japanese texts set in the field declarations stay in use.
        If G_Language = 0 Then
            Exit Sub
        End If
        ' Load calls this before choosing the title, so the English titles below are the ones
        ' DoInitScreen later puts in Me.Text.
        Me.Text = "History"
        Loc_MSG_TITLE01 = "Demand Alarm History"
        Loc_MSG_TITLE02 = "Communication History"
        Loc_MSG_TITLE03 = "Change History"
        Loc_MSG_TITLE04 = "Power History"
        Loc_MSG_01 = "Reading...."
        Loc_MSG_02 = "Deleting...."
        Loc_MSG_03 = "history data was acquired."
        Loc_MSG_ERR01 = "Data processing failed."
        Loc_MSGBOX_01 = "There is no alarm history."
        btnGetDMDRireki.Text = "Get History"
        btnClrDMDRireki.Text = "Del History"
        btnDisp.Text = "Disp"
        btnCancel.Text = "Exit"
        ' Assumes the grid was designed with at least four columns, in the order the row writer
        ' fills them.
        DataGridView1.Columns(0).HeaderText = "No"
        DataGridView1.Columns(1).HeaderText = "Date"
        DataGridView1.Columns(2).HeaderText = "time of occurrence"
        DataGridView1.Columns(3).HeaderText = "Occurrence state"
    End Sub
#End Region

End Class
