''' <summary>
''' Edits control data for pages of eight channels, where each page is eight grid rows of three
''' items held as 24 integers in Loc_YOUBICTLDATA and exchanged with
''' ModVelmeLinCONTROL.G_YOUBICTLDATA as one 48-character string of two-digit values. On load the
''' stored set is converted into the local array and shown. The page combo, the CH number and name
''' buttons and lstCTL let the user select grid cells and assign a control ID to them. btnGETDATA
''' and btnOK queue the request for page 1, and tmrWaitTimeOut then waits for each reply, queues the
''' next page and, after the last page, restores the controls and G_SendRoutineEnableFlag. The grid
''' always shows Loc_PageNo, so DoGetScreen must copy the grid back before that page number changes.
''' </summary>
Public Class FrmYOUBICTLSET

    'ページコントロールの配列
    Private Loc_btnPageCHNO() As System.Windows.Forms.Button
    Private Loc_btnPageCHNM() As System.Windows.Forms.Button
    'アプリ内保持用
    Private Loc_YOUBICTLDATA(12, 24) As Integer    '1開始(PAGE NOも) 【単位は制御率】
    ''' <summary>
    ''' Number of eight-channel pages, fixed on load. It bounds the combo entries,
    ''' DoConvLocalToGlobal_All and both transfer sequences.
    ''' </summary>
    Private Loc_PageCnt As Integer
    ''' <summary>
    ''' The page whose 24 slots the grid currently shows and edits.
    ''' </summary>
    Private Loc_PageNo As Integer = 1
    '選択されているセル(行N, 列(項目))
    Private Loc_SelectedCell(C_GRID_CNT, 3) As Integer


    Private Loc_BlankLine As String = ""

    ''' <summary>
    ''' Rows per grid page; one row per channel of the page.
    ''' </summary>
    Private Const C_GRID_CNT As Integer = 8
    Private Loc_BackColor_Grid As Color
    Private Loc_BackColor_OddLine As Color
    Private Loc_ForeColor_OddLine As Color
    Private Loc_BackColor_Button As Color
    Private Loc_ForeColor_Button As Color


    '取得中状態（0:未取得, 1:取得中）
    Private Loc_ReadPageNo As Integer = 0
    ''' <summary>
    ''' Page being written, 0 when idle. Each start button zeroes the other counter, so only one
    ''' sequence runs at a time.
    ''' </summary>
    Private Loc_WritPageNo As Integer = 0
    '取得・書込時 応答待ちタイムアウトタイマの値（msec）
    Private Const C_WAITRCVORTIMEOUT_1STINTERVAL As Integer = 1000
    ''' <summary>
    ''' Tick interval used after the first request of a sequence; the first request waits
    ''' C_WAITRCVORTIMEOUT_1STINTERVAL.
    ''' </summary>
    Private Const C_WAITRCVORTIMEOUT_INTERVAL As Integer = 100
    '応答待ちタイムアウトカウンタ
    Private Const C_WAITRCVORTIMEOUTCNT As Integer = (80)
    ''' <summary>
    ''' Reset to C_WAITRCVORTIMEOUTCNT whenever a request is queued and decremented on every
    ''' tmrWaitTimeOut tick.
    ''' </summary>
    Private Loc_WaitRcvorTimeoutCNT As Integer = 0

    ' 言語対応
    Private Loc_MSG_01 As String = "読込中...ページ:"
    Private Loc_MSG_02 As String = "書込中...ページ:"

    Private Loc_MSG_03 As String = ""
    Private Loc_MSG_04 As String = ""
    Private Loc_MSG_05 As String = ""
    Private Loc_MSG_06 As String = ""

    ''' <summary>
    ''' Only pages whose global string is exactly 48 characters are decoded; any other page keeps
    ''' its current local values, which are zero right after DoClearLocal on load.
    ''' </summary>
    Private Sub DoConvGlobalToLocal_All()
        Dim intSetNo As Integer
        For intSetNo = 1 To 12
            If ModVelmeLinCONTROL.G_YOUBICTLDATA(intSetNo).Length = (24 * 2) Then
                DoConvGlobalToLocal_ByPageNo(intSetNo)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Decodes one page: slot n is the two characters at offset (n-1)*2, so "0512..." gives slot 1
    ''' = 5 and slot 2 = 12. Text that Val cannot read as a number yields 0.
    ''' </summary>
    Private Sub DoConvGlobalToLocal_ByPageNo(ByVal intPageNo As Integer)
        Dim intChNo As Integer
        Dim intIdx2 As Integer
        Dim intVal As Integer
        For intChNo = 1 To 24
            intIdx2 = (intChNo - 1) * 2
            intVal = CInt(Val(ModVelmeLinCONTROL.G_YOUBICTLDATA(intPageNo).Substring(intIdx2, 2)))
            ' Negative results such as "-1" become 0, so every stored slot is 0..99.
            If intVal < 0 Or intVal > 99 Then
                intVal = 0
            End If
            Loc_YOUBICTLDATA(intPageNo, intChNo) = intVal
        Next
    End Sub
    ''' <summary>
    ''' Rebuilds the strings of pages 1..Loc_PageCnt only; pages above that keep whatever global
    ''' string they had.
    ''' </summary>
    Private Sub DoConvLocalToGlobal_All()
        Dim intSetNo As Integer
        For intSetNo = 1 To Loc_PageCnt
            DoConvLocalToGlobal_ByPageNo(intSetNo)
        Next
    End Sub
    ''' <summary>
    ''' Encodes only the page shown in the grid; page numbers outside 1..12 are ignored.
    ''' </summary>
    Private Sub DoConvLocalToGlobal()
        If Loc_PageNo < 1 Or Loc_PageNo > 12 Then Exit Sub
        DoConvLocalToGlobal_ByPageNo(Loc_PageNo)
    End Sub
    ''' <summary>
    ''' Encodes one page by appending each slot as two digits, e.g. 7 becomes "07"; 24 slots give
    ''' the 48 characters the decoders check for. Values outside 0..99 are written as "00".
    ''' </summary>
    Private Sub DoConvLocalToGlobal_ByPageNo(ByVal intPageNo As Integer)
        Dim intChNo As Integer
        Dim intVal As Integer
        ' Emptied first, because the loop below builds the string by appending.
        ModVelmeLinCONTROL.G_YOUBICTLDATA(intPageNo) = ""
        For intChNo = 1 To 24
            intVal = Loc_YOUBICTLDATA(intPageNo, intChNo)
            If intVal < 0 Or intVal > 99 Then
                intVal = 0
            End If
            ModVelmeLinCONTROL.G_YOUBICTLDATA(intPageNo) &= intVal.ToString("00")
        Next
    End Sub

    ''' <summary>
    ''' Zeros every page and slot, so pages without a valid global string show 0.
    ''' </summary>
    Private Sub DoClearLocal()
        Dim intCHNo As Integer
        Dim intPageNo As Integer

        For intPageNo = 1 To 12
            For intCHNo = 1 To 24
                Loc_YOUBICTLDATA(intPageNo, intCHNo) = 0
            Next
        Next
    End Sub

    ''' <summary>
    ''' Builds the screen for Loc_PageNo: button arrays and labels first, then the page combo and
    ''' control list, then the grid rows and their values.
    ''' </summary>
    Private Sub DoInitScreen()

        txtBlinkMsg.Text = ""
        ToolStripStatusLblMsg.Text = ""

        '----------------------------------------------------------
        'ページ
        DoControlWARIATE()
        ' Relies on the button arrays that DoControlWARIATE has just filled.
        DoDispCHNoAndName_ByPageNo(Loc_PageNo)
        cmbPAGE.Items.Clear()

        Dim intDispStart As Integer  'CH# 終了
        Dim intCHSt As Integer
        Dim strY As String
        For intCnt As Integer = 1 To Loc_PageCnt
            ' Combo entry n covers channels (n-1)*8+1 to n*8, e.g. entry 2 reads CH09～CH16.
            intCHSt = (intCnt - 1) * 8 + 1
            intDispStart = intCHSt + 8 - 1
            strY = "CH" & intCHSt.ToString("00") & "～CH" & intDispStart.ToString("00")
            cmbPAGE.Items.Add(strY)
        Next
        ' Selecting the entry fires cmbPAGE_SelectedIndexChanged, which returns at once because
        ' the selected page equals Loc_PageNo, so no grid read happens before the grid rows exist.
        cmbPAGE.SelectedIndex = Loc_PageNo - 1


        lstCTL.Items.Clear()
        ' List position i (0-based) holds display entry i+1; lstCTL_SelectedIndexChanged reverses
        ' this through DoConvIndex2CNNo.
        For intCnt As Integer = 1 To G_CNTbl_ItemCnt
            lstCTL.Items.Add(G_CNTbl_DSP2(intCnt))
        Next


        '----------------------------------------------------------
        DoDispInitDGV1(DataGridView1)
        ' Needs the eight rows created by DoDispInitDGV1 on the line above.
        DoDisp()

    End Sub

    ''' <summary>
    ''' Copies the grid's three cells per row back into the slots of Loc_PageNo, converting each
    ''' displayed text to its stored value with DoConvCNDSP2Val2.
    ''' </summary>
    Private Function DoGetScreen() As Integer
        Dim intLineNo As Integer
        Dim intColIdx As Integer
        Dim intIdx As Integer
        Dim intX As Integer
        Dim intPageNo As Integer

        intPageNo = Loc_PageNo

        For intLineNo = 1 To C_GRID_CNT
            intColIdx = intLineNo - 1
            intX = 0
            ' Row intLineNo fills slots intIdx+1..intIdx+3, e.g. row 3 fills slots 7, 8 and 9.
            intIdx = (intLineNo - 1) * 3
            'CH#
            'IOトレンドのIDに変換
            Loc_YOUBICTLDATA(intPageNo, intIdx + 1) = DoConvCNDSP2Val2(DataGridView1.Rows(intColIdx).Cells(intX).Value.ToString)
            intX += 1
            Loc_YOUBICTLDATA(intPageNo, intIdx + 2) = DoConvCNDSP2Val2(DataGridView1.Rows(intColIdx).Cells(intX).Value.ToString)
            intX += 1
            Loc_YOUBICTLDATA(intPageNo, intIdx + 3) = DoConvCNDSP2Val2(DataGridView1.Rows(intColIdx).Cells(intX).Value.ToString)
            intX += 1

        Next

        ' The only return value, which btnOK_Click tests.
        Return 0
    End Function

    ''' <summary>
    ''' Writes the selected cells, rows and columns to the console, then rebuilds Loc_SelectedCell
    ''' as a 1-based (row, item) map holding 1 for each selected cell and 0 elsewhere.
    ''' </summary>
    Private Sub DoGetCellSelectedInf()
        Dim cell As DataGridViewCell
        Dim rw As DataGridViewRow
        Dim col As DataGridViewColumn
        Dim intlinno As Integer
        Dim intItemNo As Integer
        Console.WriteLine("選択されているセル")
        For Each cell In DataGridView1.SelectedCells
            Console.WriteLine("{0}, {1}", cell.ColumnIndex, cell.RowIndex)
        Next

        Console.WriteLine("選択されている行")
        For Each rw In DataGridView1.SelectedRows
            Console.WriteLine(rw.Index)
        Next

        Console.WriteLine("選択されている列")
        For Each col In DataGridView1.SelectedColumns
            Console.WriteLine(col.Index)
        Next
        '
        For intlinno = 1 To C_GRID_CNT   ' 8
            For intItemNo = 1 To 3
                Loc_SelectedCell(intlinno, intItemNo) = 0
            Next
        Next
        ' RowIndex and ColumnIndex are 0-based, so the cell at row 0, column 2 marks
        ' Loc_SelectedCell(1, 3).
        For Each cell In DataGridView1.SelectedCells
            intlinno = cell.RowIndex + 1
            intItemNo = cell.ColumnIndex + 1
            Loc_SelectedCell(intlinno, intItemNo) = 1
        Next


    End Sub
    ''' <summary>
    ''' チャンネル番号ボタン・チャンネル名ボタンを配列に割り当て
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DoControlWARIATE()

        ' Upper bound C_GRID_CNT gives 9 elements: index 0 holds the 00 buttons and indices 1..8
        ' hold one button per grid row.
        ReDim Loc_btnPageCHNO(C_GRID_CNT)

        ReDim Loc_btnPageCHNM(C_GRID_CNT)
        DoButtonWARIATE1()
        DoButtonWARIATE2()
        DoButtonColor1()
        DoButtonColor2()

    End Sub
    Private Sub DoButtonWARIATE1()
        Dim intCnt As Integer = 0
        Loc_btnPageCHNO(intCnt) = btnCHNO00
        intCnt += 1
        Loc_btnPageCHNO(intCnt) = btnCHNO01
        intCnt += 1
        Loc_btnPageCHNO(intCnt) = btnCHNO02
        intCnt += 1
        Loc_btnPageCHNO(intCnt) = btnCHNO03
        intCnt += 1
        Loc_btnPageCHNO(intCnt) = btnCHNO04
        intCnt += 1
        Loc_btnPageCHNO(intCnt) = btnCHNO05
        intCnt += 1
        Loc_btnPageCHNO(intCnt) = btnCHNO06
        intCnt += 1
        Loc_btnPageCHNO(intCnt) = btnCHNO07
        intCnt += 1
        Loc_btnPageCHNO(intCnt) = btnCHNO08
    End Sub
    Private Sub DoButtonWARIATE2()
        Dim intCnt As Integer = 0
        Loc_btnPageCHNM(intCnt) = btnCHNAME00
        intCnt += 1
        Loc_btnPageCHNM(intCnt) = btnCHNAME01
        intCnt += 1
        Loc_btnPageCHNM(intCnt) = btnCHNAME02
        intCnt += 1
        Loc_btnPageCHNM(intCnt) = btnCHNAME03
        intCnt += 1
        Loc_btnPageCHNM(intCnt) = btnCHNAME04
        intCnt += 1
        Loc_btnPageCHNM(intCnt) = btnCHNAME05
        intCnt += 1
        Loc_btnPageCHNM(intCnt) = btnCHNAME06
        intCnt += 1
        Loc_btnPageCHNM(intCnt) = btnCHNAME07
        intCnt += 1
        Loc_btnPageCHNM(intCnt) = btnCHNAME08
    End Sub
    Private Sub DoButtonColor1()
        ' Starts at 1, so the 00 buttons keep the colours set on the form.
        For intCnt As Integer = 1 To 8
            Loc_btnPageCHNO(intCnt).BackColor = Loc_BackColor_Button
            Loc_btnPageCHNO(intCnt).ForeColor = Loc_ForeColor_Button
        Next
    End Sub
    Private Sub DoButtonColor2()
        For intCnt As Integer = 1 To 8
            Loc_btnPageCHNM(intCnt).BackColor = Loc_BackColor_Button
            Loc_btnPageCHNM(intCnt).ForeColor = Loc_ForeColor_Button
        Next
    End Sub


    ''' <summary>
    ''' Sets the flag back to 1 on close; the transfer sequences set it to 0 while they run.
    ''' </summary>
    Private Sub FrmYOUBICTLSET_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        G_SendRoutineEnableFlag = 1
    End Sub


    Private Sub FrmYOUBICTLSET_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Icon = ModDemandWatch.G_MyIcon
        DoCenterForm(CType(Me, Form))
        ' 
        Loc_PageCnt = (G_NumKOKI + 8 - 1) \ 8
        ' Loc_PageCnt on the line above is G_NumKOKI rounded up to whole pages of 8, e.g. 20 gives
        ' (20+7)\8 = 3. The form opens on page 1.
        Loc_PageNo = 1   '初期値は1

        ' These colours must be set before DoInitScreen, because DoButtonColor1/2 and
        ' DoDispInitDGV1 read them.
        Loc_BackColor_Button = Color.FromArgb(100, 100, 100)
        Loc_ForeColor_Button = Color.FromArgb(220, 220, 220)

        Loc_BackColor_Grid = Color.FromArgb(160, 220, 160)
        Loc_BackColor_OddLine = Color.White
        Loc_ForeColor_OddLine = Color.Black

        ' The local array is cleared before the stored set is read and decoded, so pages whose
        ' string is not 48 characters show zeros.
        DoClearLocal()
        DoReadYOUBIControlDataSet()
        DoConvGlobalToLocal_All()

        DoSwitchingLanguage()

        DoInitScreen()

        ' Drives the on/off flashing of txtBlinkMsg while it has text.
        tmrBlink.Interval = 700
        tmrBlink.Enabled = True

    End Sub

    ''' <summary>
    ''' Polls the device exchange. It does nothing while requests are still queued or while neither
    ''' a reply nor a receive timeout has arrived, so the timer keeps ticking until one of them
    ''' does.
    ''' </summary>
    Private Sub tmrWaitTimeOut_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrWaitTimeOut.Tick

        'まず、取得中であればタイムアウトカウンタをデクリメント（※0になると、タイムアウト判定となる）
        Loc_WaitRcvorTimeoutCNT -= 1

        '電文送信中は何もしない
        If DoRetQueueCntVelmeLinCMDREQ() > 0 Then
            Exit Sub
        End If

        ' A nonzero received sequence count or a receive timeout both end the wait for the current
        ' page.
        If G_ProtocolResult.DoGetReceived1SeqCnt <> 0 OrElse G_ProtocolResult.DoIsVelmeLinRecvTimeOut() Then
            ' OK
        Else
            Exit Sub
        End If
        ' The timer stays stopped unless a next request is queued below, which restarts it.
        tmrWaitTimeOut.Enabled = False

        'キュークリア
        DoClearQueueVelmeLinCMDREQ()

        ' Read sequence: a page is passed over even when its reply did not leave a 48-character
        ' string, e.g. after a timeout, and it then keeps its earlier local values.
        If Loc_ReadPageNo > 0 Then
            ' The page just answered, when it is 48 characters long, is taken from G_YOUBICTLDATA
            ' into the local array before the page number advances.
            If ModVelmeLinCONTROL.G_YOUBICTLDATA(Loc_ReadPageNo).Length = (24 * 2) Then
                DoConvGlobalToLocal_ByPageNo(Loc_ReadPageNo)
            End If

            Loc_ReadPageNo += 1
            ' With Loc_PageCnt = 3, btnGETDATA requests page 1, and the ticks request pages 2 and
            ' 3; after the page 3 reply the counter becomes 4 and the sequence ends.
            If Loc_ReadPageNo > Loc_PageCnt Then
                'グローバルに取り込まれたデータをローカルに変換して、セーブする
                DoConvGlobalToLocal_All()

                ' Every page is decoded again before saving, so the saved set and the grid agree
                ' with all replies received.
                DoSaveYOUBIControlDataSet()

                DoDisp()

                txtBlinkMsg.Text = ""
                Loc_ReadPageNo = 0
            Else
                ' Shows the page number that is about to be requested.
                ToolStripStatusLblMsg.Text = Loc_MSG_01 & Loc_ReadPageNo.ToString

                '要求コマンド生成
                Dim strDMND As String
                strDMND = DoMakeCMD_E101HCR(Loc_ReadPageNo)

                'コマンドキューに入れる
                DoSetQueueVelmeLinCMDREQ_CheckMax(strDMND)

                ' タイムアウトタイマのセット 
                Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
                ' Requests after the first poll every 100 ms, with the counter reset for the new
                ' page.
                tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_INTERVAL
                tmrWaitTimeOut.Enabled = True
            End If
        End If

        ' Write sequence: the reply's content is not checked here; any reply or receive timeout
        ' moves on to the next page.
        If Loc_WritPageNo > 0 Then
            Loc_WritPageNo += 1
            If Loc_WritPageNo > Loc_PageCnt Then

                txtBlinkMsg.Text = ""
                Loc_WritPageNo = 0
            Else

                ToolStripStatusLblMsg.Text = Loc_MSG_02 & Loc_WritPageNo.ToString


                '書込コマンド生成
                Dim strDMND As String
                ' Sends the 48-character string that btnOK_Click built for this page with
                ' DoConvLocalToGlobal_All.
                strDMND = DoMakeCMD_E101HCW(Loc_WritPageNo, G_YOUBICTLDATA(Loc_WritPageNo))

                'コマンドキューに入れる
                DoSetQueueVelmeLinCMDREQ_CheckMax(strDMND)

                ' タイムアウトタイマのセット 
                Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
                tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_INTERVAL
                tmrWaitTimeOut.Enabled = True
            End If
        End If
        ' A sequence is still running, so the controls and the send flag stay as they are.
        If Loc_ReadPageNo > 0 Or Loc_WritPageNo > 0 Then
            Exit Sub
        End If
        '全てのページの取得が終わったら
        ' タイムアウトタイマは止まってます。
        G_SendRoutineEnableFlag = 1

        'コントロール　復活
        ToolStripStatusLblMsg.Text = ""

        ' Reached in the same tick in which the last page finished, since that branch has already
        ' set its counter to 0.
        DoControlOnOff(True)

    End Sub

    ''' <summary>
    ''' While the text is non-empty, each 700 ms tick toggles visibility; an empty text hides the
    ''' box and stops the flashing.
    ''' </summary>
    Private Sub tmrBlink_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrBlink.Tick
        If txtBlinkMsg.Text = "" Then
            txtBlinkMsg.Visible = False
            Exit Sub
        End If
        If txtBlinkMsg.Visible = True Then
            txtBlinkMsg.Visible = False
        Else
            txtBlinkMsg.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Assigns the control ID for the chosen list entry to every selected cell of the current page,
    ''' then redraws the grid from the local array.
    ''' </summary>
    Private Sub lstCTL_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstCTL.SelectedIndexChanged
        '選択中のセルに、選択された制御種別IDを
        'ローカル変数に保持
        Dim intCtlTypeID As Integer
        Dim i1 As Integer
        Dim intIdx1 As Integer
        Dim intIdx2 As Integer
        '
        intIdx1 = lstCTL.SelectedIndex + 1
        intCtlTypeID = DoConvIndex2CNNo(intIdx1)
        '
        DoGetCellSelectedInf()

        For intlinno As Integer = 1 To C_GRID_CNT   ' 8
            For intItemNo As Integer = 1 To 3
                If Loc_SelectedCell(intlinno, intItemNo) <> 0 Then
                    ' Selected row 2, item 3 gives slot (2-1)*3+3 = 6.
                    i1 = (intlinno - 1) * 3
                    intIdx2 = i1 + intItemNo
                    Loc_YOUBICTLDATA(Loc_PageNo, intIdx2) = intCtlTypeID
                End If
            Next
        Next
        DoDisp()
    End Sub
    ''' <summary>
    ''' Switches the grid to another page after saving the grid's edits into the page being left.
    ''' </summary>
    Private Sub cmbPAGE_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPAGE.SelectedIndexChanged
        Dim intPageNo As Integer
        intPageNo = cmbPAGE.SelectedIndex + 1
        ' Re-selecting the shown page changes nothing, which also covers the selection made in
        ' DoInitScreen.
        If intPageNo = Loc_PageNo Then
            Exit Sub
        End If

        'ローカルに取り込み
        DoGetScreen()
        'ローカルから画面へ
        Loc_PageNo = intPageNo
        ' DoGetScreen ran while Loc_PageNo still named the old page, so the edits went to that
        ' page. Only now does Loc_PageNo change, and DoDisp loads the new page.
        DoDispCHNoAndName_ByPageNo(intPageNo)
        DoDisp()
        ' Clears the selection, so a later list choice does not land on the new page's rows by
        ' accident.
        DoGridSelectedOFF_All()
    End Sub

    ''' <summary>
    ''' Starts reading all pages from the device, one read request per page, with
    ''' tmrWaitTimeOut_Tick requesting the rest.
    ''' </summary>
    Private Sub btnGETDATA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGETDATA.Click

        'ライセンスチェック
        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) <> 0 Then
            Exit Sub
        End If

        ' 
        DoControlOnOff(False)
        ' Cleared for the whole sequence and set back to 1 by tmrWaitTimeOut_Tick at the end or
        ' when the form closes.
        G_SendRoutineEnableFlag = 0

        ' Read counter at page 1 and write counter at 0, so the tick runs only the read branch.
        Loc_ReadPageNo = 1
        Loc_WritPageNo = 0
        ToolStripStatusLblMsg.Text = Loc_MSG_01 & Loc_ReadPageNo.ToString

        '要求コマンド生成
        Dim strDMND As String
        strDMND = DoMakeCMD_E101HCR(Loc_ReadPageNo)

        'コマンドキューに入れる
        DoSetQueueVelmeLinCMDREQ_CheckMax(strDMND)

        'BLINKテキストをON
        txtBlinkMsg.Text = G_MSG_READING_MSG

        Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
        '取得時は、1000msec間隔
        tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_1STINTERVAL  '
        ' The first reply is awaited 1000 ms before polling; later pages poll every 100 ms.
        tmrWaitTimeOut.Enabled = True

    End Sub


    ''' <summary>
    ''' Saves the grid, encodes every page, stores the set and then writes all pages to the device
    ''' in order.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim intRet As Integer

        'ローカルに取り込み
        intRet = DoGetScreen()
        ' DoGetScreen returns 0.
        If intRet <> 0 Then
            Exit Sub
        End If

        'グローバルに書き込んで、データをセーブ
        DoConvLocalToGlobal_All()
        '
        DoSaveYOUBIControlDataSet()
        'ライセンスチェック
        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) <> 0 Then
            ' The data is already encoded and saved at this point, so a failed licence check skips
            ' only the device write.
            Exit Sub
        End If
        ' 
        DoControlOnOff(False)

        G_SendRoutineEnableFlag = 0
        '
        Loc_ReadPageNo = 0
        ' Write counter at page 1 and read counter at 0, so the tick runs only the write branch.
        Loc_WritPageNo = 1
        ToolStripStatusLblMsg.Text = Loc_MSG_02 & Loc_WritPageNo.ToString


        '書込コマンド生成
        Dim strDMND As String
        ' Page 1's string comes from DoConvLocalToGlobal_All just above.
        strDMND = DoMakeCMD_E101HCW(Loc_WritPageNo, G_YOUBICTLDATA(Loc_WritPageNo))

        'コマンドキューに入れる
        DoSetQueueVelmeLinCMDREQ_CheckMax(strDMND)

        'BLINKテキストをON
        txtBlinkMsg.Text = G_MSG_WRITING_MSG

        Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
        '書込時は、1000msec間隔
        tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_1STINTERVAL
        ' As with reading, the first reply is awaited 1000 ms before polling.
        tmrWaitTimeOut.Enabled = True

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The number passed is the grid row, 1..8; 0 means every row of the page.
    ''' </summary>
    Private Sub btnCHNO00_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCHNO00.Click
        Dim intNo As Integer = 0
        DoButtonCHProc(intNo)

    End Sub

    Private Sub btnCHNO01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCHNO01.Click
        Dim intNo As Integer = 1
        DoButtonCHProc(intNo)
    End Sub

    Private Sub btnCHNO02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCHNO02.Click
        Dim intNo As Integer = 2
        DoButtonCHProc(intNo)
    End Sub

    Private Sub btnCHNO03_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCHNO03.Click
        Dim intNo As Integer = 3
        DoButtonCHProc(intNo)
    End Sub

    Private Sub btnCHNO04_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCHNO04.Click
        Dim intNo As Integer = 4
        DoButtonCHProc(intNo)
    End Sub

    Private Sub btnCHNO05_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCHNO05.Click
        Dim intNo As Integer = 5
        DoButtonCHProc(intNo)
    End Sub

    Private Sub btnCHNO06_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCHNO06.Click
        Dim intNo As Integer = 6
        DoButtonCHProc(intNo)
    End Sub

    Private Sub btnCHNO07_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCHNO07.Click
        Dim intNo As Integer = 7
        DoButtonCHProc(intNo)
    End Sub

    Private Sub btnCHNO08_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCHNO08.Click
        Dim intNo As Integer = 8
        DoButtonCHProc(intNo)
    End Sub
    ''' <summary>
    ''' The name buttons select the same rows as the number buttons with the same suffix.
    ''' </summary>
    Private Sub btnCHNAME00_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCHNAME00.Click
        Dim intNo As Integer = 0
        DoButtonCHProc(intNo)
    End Sub
    Private Sub btnCHNAME01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCHNAME01.Click
        Dim intNo As Integer = 1
        DoButtonCHProc(intNo)
    End Sub

    Private Sub btnCHNAME02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCHNAME02.Click
        Dim intNo As Integer = 2
        DoButtonCHProc(intNo)
    End Sub

    Private Sub btnCHNAME03_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCHNAME03.Click
        Dim intNo As Integer = 3
        DoButtonCHProc(intNo)
    End Sub

    Private Sub btnCHNAME04_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCHNAME04.Click
        Dim intNo As Integer = 4
        DoButtonCHProc(intNo)
    End Sub

    Private Sub btnCHNAME05_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCHNAME05.Click
        Dim intNo As Integer = 5
        DoButtonCHProc(intNo)
    End Sub

    Private Sub btnCHNAME06_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCHNAME06.Click
        Dim intNo As Integer = 6
        DoButtonCHProc(intNo)
    End Sub

    Private Sub btnCHNAME07_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCHNAME07.Click
        Dim intNo As Integer = 7
        DoButtonCHProc(intNo)
    End Sub

    Private Sub btnCHNAME08_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCHNAME08.Click
        Dim intNo As Integer = 8
        DoButtonCHProc(intNo)

    End Sub

    ''' <summary>
    ''' Replaces the grid selection with the three cells of row intNo, or with all 24 cells when
    ''' intNo is 0, ready for a choice in lstCTL.
    ''' </summary>
    Private Sub DoButtonCHProc(ByVal intNo As Integer)
        DoGridSelectedOFF_All()

        If intNo = 0 Then
            For intcnt As Integer = 1 To 8
                DataGridView1.Item(0, intcnt - 1).Selected = True
                DataGridView1.Item(1, intcnt - 1).Selected = True
                DataGridView1.Item(2, intcnt - 1).Selected = True
            Next


        Else
            DataGridView1.Item(0, intNo - 1).Selected = True
            DataGridView1.Item(1, intNo - 1).Selected = True
            DataGridView1.Item(2, intNo - 1).Selected = True
        End If

    End Sub
    Private Sub DoDisp()
        DoDispDataGridView(DataGridView1)
    End Sub

    ''' <summary>
    ''' Labels the eight row buttons with the channel numbers and names of the given page; page
    ''' numbers outside 1..Loc_PageCnt leave the labels unchanged.
    ''' </summary>
    Private Sub DoDispCHNoAndName_ByPageNo(ByVal intPageNo As Integer)
        'intPageNo : 1開始
        If intPageNo < 1 Or intPageNo > Loc_PageCnt Then Exit Sub

        Dim intCHSt As Integer
        intCHSt = (intPageNo - 1) * 8 + 1

        For intCnt As Integer = 1 To 8
            ' Page 2 gives intCHSt = 9, so row 1 shows "09" with G_ChName(9) and row 8 shows "16".
            Dim intCHNo As Integer = intCHSt + intCnt - 1
            Loc_btnPageCHNO(intCnt).Text = intCHNo.ToString("00")
            Loc_btnPageCHNM(intCnt).Text = G_ChName(intCHNo)
        Next

    End Sub
    ''' <summary>
    ''' 初期表示
    ''' </summary>
    ''' <param name="DataGridView1"></param>
    ''' <remarks></remarks>
    Public Sub DoDispInitDGV1(ByVal DataGridView1 As System.Windows.Forms.DataGridView)

        'データグリッド初期設定

        DataGridView1.Enabled = True
        ' The parameter shadows the form's field of the same name; the form passes its own grid.
        DataGridView1.Rows.Clear()

        '列ヘッダーの高さ
        DataGridView1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.EnableResizing
        ' The heights are set before DoDispGridView_Blank adds rows, so all eight rows are created
        ' at 29 pixels.
        DataGridView1.ColumnHeadersHeight = 29

        '行の高さ
        DataGridView1.RowTemplate.Height = 29
        DataGridView1.RowTemplate.MinimumHeight = 29
        ' Without the extra input row, the grid holds exactly the eight rows that row indices 0..7
        ' refer to.
        DataGridView1.AllowUserToAddRows = False


        DataGridView1.BackgroundColor = Loc_BackColor_Grid
        DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Loc_BackColor_OddLine
        DataGridView1.AlternatingRowsDefaultCellStyle.ForeColor = Loc_ForeColor_OddLine

        'データグリッドビューに表示するレコードを作成
        DoDispGridView_Blank(DataGridView1)

        'ソート禁止
        For Each column As System.Windows.Forms.DataGridViewColumn In DataGridView1.Columns
            ' Sorting is blocked so that row order stays tied to slot numbers.
            column.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Next

    End Sub

    ''' <summary>
    ''' Deselects the three data cells of all eight rows.
    ''' </summary>
    Private Sub DoGridSelectedOFF_All()
        For intcnt As Integer = 1 To 8
            DataGridView1.Item(0, intcnt - 1).Selected = False
            DataGridView1.Item(1, intcnt - 1).Selected = False
            DataGridView1.Item(2, intcnt - 1).Selected = False
        Next
    End Sub

    ''' <summary>
    ''' データグリッドビューに表示
    ''' </summary>
    ''' <param name="DataGridView1"></param>
    ''' <remarks></remarks>
    Public Sub DoDispDataGridView(ByRef DataGridView1 As System.Windows.Forms.DataGridView)
        Dim intCHLineNo As Integer

        ' Redraws the eight rows of the current page from Loc_YOUBICTLDATA.
        For intCHLineNo = 1 To C_GRID_CNT
            'CH
            DoDispDataGridView1Line(DataGridView1, intCHLineNo)
        Next
    End Sub

    ''' <summary>
    ''' データグリッドビュー、1行に表示
    ''' </summary>
    ''' <param name="DataGridView1"></param>
    ''' <param name="intCHLineNo">CH行番号(1開始)</param>
    ''' <remarks></remarks>
    Public Sub DoDispDataGridView1Line(ByRef DataGridView1 As System.Windows.Forms.DataGridView, ByVal intCHLineNo As Integer)


        Dim intLineIdx As Integer 'グリッドビューのカレント行インデックス(0開始)
        Dim intColIdx As Integer 'グリッドビューのカレント列インデックス(0開始)
        Dim intIdx1 As Integer

        Dim strTEMP As String

        ' Grid row intLineIdx shows slots (intCHLineNo-1)*3+1 to +3 of Loc_PageNo, the same
        ' mapping DoGetScreen reads back.
        intLineIdx = intCHLineNo - 1

        'カラム更新
        intColIdx = 0


        intIdx1 = (intCHLineNo - 1) * 3  '未使用なしのときは 3

        '制御率表示IDに変換
        strTEMP = DoConvVal2CNDSP2(Loc_YOUBICTLDATA(Loc_PageNo, intIdx1 + 1))
        ' Each slot value is shown as its display text through DoConvVal2CNDSP2.
        DataGridView1.Rows(intLineIdx).Cells(intColIdx).Value = strTEMP
        intColIdx += 1
        strTEMP = DoConvVal2CNDSP2(Loc_YOUBICTLDATA(Loc_PageNo, intIdx1 + 2))
        DataGridView1.Rows(intLineIdx).Cells(intColIdx).Value = strTEMP
        intColIdx += 1
        strTEMP = DoConvVal2CNDSP2(Loc_YOUBICTLDATA(Loc_PageNo, intIdx1 + 3))
        DataGridView1.Rows(intLineIdx).Cells(intColIdx).Value = strTEMP
        intColIdx += 1


    End Sub
    ''' <summary>
    ''' データグリッドビューのレコードをクリア
    ''' </summary>
    ''' <param name="DataGridView1"></param>
    ''' <remarks></remarks>
    Private Sub DoClearGridView(ByRef DataGridView1 As System.Windows.Forms.DataGridView)
        ' Removes every row.
        DataGridView1.Rows.Clear()
    End Sub

    ''' <summary>
    ''' データグリッドビューに空白のレコードを表示
    ''' </summary>
    ''' <param name="DataGridView1"></param>
    ''' <remarks></remarks>
    Private Sub DoDispGridView_Blank(ByRef DataGridView1 As System.Windows.Forms.DataGridView)
        Dim intLineNo As Integer
        Dim intRowIdx As Integer
        For intLineNo = 1 To C_GRID_CNT
            DataGridView1.Rows.Add()
            ' Rows.Count - 1 is the row just added, which holds because the grid has no extra
            ' input row at the end.
            intRowIdx = DataGridView1.Rows.Count - 1

            Dim intX As Integer
            intX = 0
            'CH#
            DataGridView1.Rows(intRowIdx).Cells(intX).Value = ""
            intX += 1
            DataGridView1.Rows(intRowIdx).Cells(intX).Value = ""
            intX += 1
            DataGridView1.Rows(intRowIdx).Cells(intX).Value = ""
            intX += 1
        Next

    End Sub

    Private Sub DoControlOnOff(ByVal bOnOff As Boolean)
        ' Covers indices 0..8, so the 00 buttons are switched as well.
        For intcnt As Integer = 0 To 8
            Loc_btnPageCHNO(intcnt).Enabled = bOnOff
            Loc_btnPageCHNM(intcnt).Enabled = bOnOff
        Next

        cmbPAGE.Enabled = bOnOff
        btnGETDATA.Enabled = bOnOff
        btnOK.Enabled = bOnOff

    End Sub

    ''' <summary>
    ''' With G_Language 0 the Japanese texts set on the form and in the fields remain; any other
    ''' value switches the messages, title, buttons and column headers to English.
    ''' </summary>
    Private Sub DoSwitchingLanguage()
        'ロード時点の言語設定に応じて表示文字列変更
        If G_Language = 0 Then  ' 日本語はデフォルトなので変更不要
            Exit Sub
        End If

        ' メッセージ
        Loc_MSG_01 = "Reading...Page:"
        Loc_MSG_02 = "Writing...Page:"

        ' タイトル
        Me.Text = "Day-of-week control data setting"

        ' コントロール
        Me.btnGETDATA.Text = "Get Ctl Data"
        Me.btnCancel.Text = "Exit"
        Me.btnOK.Text = "Submit"


        ' Column order matches item order in each row: items 1, 2 and 3 of a channel.
        Me.DataGridView1.Columns.Item(0).HeaderText = "Ctl Rate 1"
        Me.DataGridView1.Columns.Item(1).HeaderText = "Ctl Rate 2"
        Me.DataGridView1.Columns.Item(2).HeaderText = "Alarm Ctl"
    End Sub

End Class
