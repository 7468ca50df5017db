''' <summary>
''' Edits eight temperature values per channel, laid out as four seasons each with an upper and a
''' lower box, and exchanges them with the device and a settings file. Values are picked from a list
''' of preset temperatures and written into whichever boxes are highlighted, and the highlight is
''' tracked only by each box's back colour. The working string Loc_KISETUBETUONDO holds eight
''' four-character fields. It is copied between the screen and the shared array G_KISETUBETUONDO
''' when the channel changes, on submit and after a read. A read or write queues a command, disables
''' the buttons and suspends the shared send routine, then tmrWaitTimeOut polls until the queue
''' drains and either reports failure or refreshes the screen and resumes the send routine.
''' </summary>
Public Class FrmKISETUBETUONDOHANI

    ''' <summary>
    ''' Back colours that mark a box as unselected or selected. DoInitScreen captures them from two
    ''' designer text boxes, and DoDispSelectText compares against them to decide which boxes a list
    ''' click may overwrite.
    ''' </summary>
    Private Loc_TextNormalCol As System.Drawing.Color
    Private Loc_TextSelectCol As System.Drawing.Color

    ''' <summary>
    ''' Selection codes passed to DoDispAtrSelectText_byText: 1 to 8 pick one box, 0 picks none, 11
    ''' to 14 pick one season's pair, 41 picks the odd (upper) boxes, 42 the even (lower) boxes and
    ''' 99 all eight.
    ''' </summary>
    Private Const C_TEXTBOXNONE As Integer = 0
    Private Const C_TEXTBOXLINE1 As Integer = 11
    Private Const C_TEXTBOXLINE2 As Integer = 12
    Private Const C_TEXTBOXLINE3 As Integer = 13
    Private Const C_TEXTBOXLINE4 As Integer = 14
    Private Const C_TEXTBOXLEFT As Integer = 41
    Private Const C_TEXTBOXRIGH As Integer = 42
    Private Const C_TEXTBOXALL As Integer = 99


    ''' <summary>
    ''' Channel currently shown; DoNormalizeCHNO keeps it in 1..G_NumKOKI, and it matches the combo
    ''' as SelectedIndex + 1.
    ''' </summary>
    Private Loc_CHNO As Integer
    ''' <summary>
    ''' Working copy of the channel's values: eight four-character fields, 32 characters in all,
    ''' sliced by DoSetScreen and rebuilt by DoGetScreenALL.
    ''' </summary>
    Private Loc_KISETUBETUONDO As String = ""
    ''' <summary>
    ''' Stays False through Load so that filling and selecting the channel combo does not run the
    ''' save-and-switch handler; tmrOneTime sets it True.
    ''' </summary>
    Private Loc_EnableComboChange As Boolean = False

    '送信確認中の再表示要求処理(コマンド複数送信されると前後関係が保証されないが、そんな厳密な事が必要ないため)
    Private Loc_ReadCHNo As Integer = 0
    Private Loc_WritCHNo As Integer = 0

    ''' <summary>
    ''' Baselines, zeroed before each command, against which tmrWaitTimeOut_Tick compares the
    ''' protocol's received-sequence count and acknowledge flag to tell that a reply arrived.
    ''' </summary>
    Private Loc_STXETXSeqCnt As Integer
    Private Loc_AKFlag As Integer

    '受信待ち TimeOut
    Private Const C_WAITRCVORTIMEOUT_1STINTERVAL As Integer = 1000            '1秒
    Private Const C_WAITRCVORTIMEOUT_INTERVAL As Integer = 100                '0.1秒
    Private Const C_WAITRCVORTIMEOUTCNT As Integer = 80                       '80 * 0.1 = 8 Sec
    ''' <summary>
    ''' Loaded with C_WAITRCVORTIMEOUTCNT each time a read or write is started.
    ''' </summary>
    Private Loc_WaitRcvorTimeoutCNT As Integer = 0

    ''' <summary>
    ''' Japanese defaults, which DoSwitchingLanguage replaces with English when G_Language is not 0.
    ''' END01, END02 and END03 are the read, write and other failure texts.
    ''' </summary>
    Private Loc_MSG_01 As String = "読込中....CH:"
    Private Loc_MSG_02 As String = "書込中....CH:"
    Private Loc_MSG_END01 As String = "データ取得に失敗しました。"
    Private Loc_MSG_END02 As String = "データ書込に失敗しました。"
    Private Loc_MSG_END03 As String = "データ処理に失敗しました。"

    '0: 選択状態にかかわらずセット
    '1: 選択中の項目のみセット
    Private Const C_SETTEXT_FORCE As Integer = 0
    Private Const C_SETTEXT_SELEC As Integer = 1


    Private pf16 As System.Drawing.Font = New System.Drawing.Font("MS GOTHIC", 16)

    ''' <summary>
    ''' Clamps Loc_CHNO into 1..G_NumKOKI. The lower bound is applied last, so with G_NumKOKI of 0
    ''' the result is still 1. Example: 9 with eight channels becomes 8, and 0 becomes 1.
    ''' </summary>
    Private Sub DoNormalizeCHNO()
        '入力チェック(一応)
        If (Loc_CHNO > G_NumKOKI) Then
            Loc_CHNO = G_NumKOKI
        End If
        If (Loc_CHNO < 1) Then
            Loc_CHNO = 1
        End If
    End Sub
    ''' <summary>
    ''' Same clamp, applied to a caller's variable passed by reference.
    ''' </summary>
    Private Sub DoNormalizeCHNO2(ByRef intCHNO As Integer)
        '入力チェック(一応)
        If (intCHNO > G_NumKOKI) Then
            intCHNO = G_NumKOKI
        End If
        If (intCHNO < 1) Then
            intCHNO = 1
        End If
    End Sub

    ''' <summary>
    ''' Loads the working string from the shared array for the clamped current channel.
    ''' </summary>
    Private Sub DoSetKISETUBETUONDO2Local()
        DoNormalizeCHNO()
        Loc_KISETUBETUONDO = G_KISETUBETUONDO(Loc_CHNO)
    End Sub
    ''' <summary>
    ''' intCHNO is a by-value copy, so the clamp only changes which array slot receives the working
    ''' string, not the caller's variable.
    ''' </summary>
    Private Sub DoSetKISETUBETUONDOFromLocal(intCHNO As Integer)
        DoNormalizeCHNO2(intCHNO)
        G_KISETUBETUONDO(intCHNO) = Loc_KISETUBETUONDO
    End Sub

    Private Sub DoInitScreen()
        ToolStripStatusLblMsg.Text = ""

        ' The colours must be read before the call below repaints every box with the normal
        ' colour; read afterwards, the selected colour would be lost.
        Loc_TextNormalCol = txtKISETU1HI.BackColor
        Loc_TextSelectCol = txtKISETU1LO.BackColor

        '初期表示
        DoDispAtrSelectText_byText(C_TEXTBOXNONE) '初期表示
        DoInitScreen1()
        DoInitScreen3()
        DoSetScreen()


    End Sub

    ''' <summary>
    ''' Fills the temperature list from +40.0 down to -50.0 in display order. The resolution depends
    ''' on the band: 0.1 from +35.9 to -34.9, 0.2 at 36 and -35, 0.5 from 37 to 39 and from -36 to
    ''' -45, and whole degrees at 40 and from -46 to -50.
    ''' </summary>
    Private Sub DoInitScreen1()
        lstSETTEMP.Items.Clear()

        For i = 40 To -50 Step -1
            Select Case (i)
                Case 40
                    DoInitScreen1_0(i)
                Case 38, 37, 39
                    DoInitScreen1_05(i)
                Case 36
                    DoInitScreen1_02468(i)

                Case 1 To 35
                    DoInitScreen1_0_9(i)

                ' Zero gets two rows: +00.9 to +00.0 from the call above, then -00.1 to -00.9 from
                ' DoInitScreen1_0_9MINUS, since formatting 0 yields no minus sign.
                Case 0
                    DoInitScreen1_0_9(i)
                    DoInitScreen1_0_9MINUS()

                Case -34 To -1
                    DoInitScreen1_0_9(i)

                Case -35
                    DoInitScreen1_02468(i)
                Case -45 To -36
                    DoInitScreen1_05(i)
                Case -50 To -46
                    DoInitScreen1_0(i)

            End Select
        Next

    End Sub

    ''' <summary>
    ''' Adds one whole-degree item such as "+40.0_℃" or "-47.0_℃". Negative numbers carry their own
    ''' sign from ToString, so the explicit plus is added only above zero.
    ''' </summary>
    Private Sub DoInitScreen1_0(intVAL As Integer)
        Dim sPlus As String
        sPlus = ""
        If (intVAL > 0) Then
            sPlus = "+"
        End If
        lstSETTEMP.Items.Add(sPlus + intVAL.ToString("00") + ".0_℃")

    End Sub

    ''' <summary>
    ''' Adds two half-degree items. For zero and above the decimals run 5 then 0, and for negatives
    ''' 0 then 5, so the list keeps descending: 37 gives "+37.5_℃", "+37.0_℃" and -36 gives
    ''' "-36.0_℃", "-36.5_℃".
    ''' </summary>
    Private Sub DoInitScreen1_05(intVAL As Integer)
        Dim iStart As Integer = 0
        Dim iEnd As Integer = 5
        Dim iStep As Integer = 5
        Dim sPlus As String
        sPlus = ""
        If (intVAL >= 0) Then
            iStart = 5
            iEnd = 0
            iStep = -5
            sPlus = "+"
        End If

        For i = iStart To iEnd Step iStep
            lstSETTEMP.Items.Add(sPlus + intVAL.ToString("00") + "." + (i).ToString + "_℃")
        Next
    End Sub

    ''' <summary>
    ''' Same pattern in steps of 0.2: 36 gives +36.8 down to +36.0, and -35 gives -35.0 to -35.8.
    ''' </summary>
    Private Sub DoInitScreen1_02468(intVAL As Integer)
        Dim iStart As Integer = 0
        Dim iEnd As Integer = 8
        Dim iStep As Integer = 2
        Dim sPlus As String
        sPlus = ""
        If (intVAL >= 0) Then
            iStart = 8
            iEnd = 0
            iStep = -2
            sPlus = "+"
        End If

        For i = iStart To iEnd Step iStep
            lstSETTEMP.Items.Add(sPlus + intVAL.ToString("00") + "." + (i).ToString + "_℃")
        Next
    End Sub


    ''' <summary>
    ''' Same pattern in steps of 0.1, ten items per degree; for example 12 gives +12.9 to +12.0 and
    ''' -3 gives -03.0 to -03.9.
    ''' </summary>
    Private Sub DoInitScreen1_0_9(intVAL As Integer)
        Dim iStart As Integer = 0
        Dim iEnd As Integer = 9
        Dim iStep As Integer = 1
        Dim sPlus As String
        sPlus = ""
        If (intVAL >= 0) Then
            iStart = 9
            iEnd = 0
            iStep = -1
            sPlus = "+"
        End If

        For i = iStart To iEnd Step iStep
            lstSETTEMP.Items.Add(sPlus + intVAL.ToString("00") + "." + (i).ToString + "_℃")
        Next
    End Sub

    ''' <summary>
    ''' Supplies the -00.1 to -00.9 items that the zero row cannot produce, written with an explicit
    ''' minus before "00".
    ''' </summary>
    Private Sub DoInitScreen1_0_9MINUS()
        Dim iVAL As Integer = 0
        Dim iStart As Integer = 1
        Dim iEnd As Integer = 9
        Dim iStep As Integer = 1
        Dim sPlus As String

        sPlus = "-"

        For i = iStart To iEnd Step iStep
            lstSETTEMP.Items.Add(sPlus + iVAL.ToString("00") + "." + (i).ToString + "_℃")
        Next
    End Sub


    ''' <summary>
    ''' Fills the channel combo as "NN:name" for channels 1 to G_NumKOKI and selects Loc_CHNO. With
    ''' no channels, the second clamp brings Loc_CHNO to 0 and no item is selected.
    ''' </summary>
    Private Sub DoInitScreen3()

        cmbCHNO.Items.Clear()
        For i = 1 To G_NumKOKI
            cmbCHNO.Items.Add(i.ToString("00") + ":" + G_ChName(i))
        Next

        If (Loc_CHNO < 1) Then
            Loc_CHNO = 1
        End If
        If (Loc_CHNO > cmbCHNO.Items.Count) Then
            Loc_CHNO = cmbCHNO.Items.Count
        End If
        If (Loc_CHNO > 0) Then
            ' Raises SelectedIndexChanged, but during Load the handler returns at once because
            ' Loc_EnableComboChange is still False.
            cmbCHNO.SelectedIndex = CInt(Loc_CHNO - 1)
        End If

    End Sub

    Private Sub DoFocusSelect()
        lstSETTEMP.Focus()
    End Sub

    ''' <summary>
    ''' Shows the working string in all eight boxes, regardless of selection.
    ''' </summary>
    Private Sub DoSetScreen()
        DoNormalizeCHNO()

        ' A string that fails DoTempCheckONDOHANI is replaced by eight "-000" fields before
        ' slicing, so the Substring calls below get 32 characters.
        If (DoTempCheckONDOHANI(Loc_KISETUBETUONDO) <> 0) Then
            Loc_KISETUBETUONDO = "-000-000-000-000-000-000-000-000"
        End If


        For i = 1 To 8
            Dim j As Integer
            ' Field i starts at (i - 1) * 4: box 1 takes characters 0 to 3 and box 8 takes 28 to
            ' 31, matching the box order of DoGetSelectText.
            j = (i - 1) * 4
            DoDispSelectText(i, DoTempConv1VAL3(Loc_KISETUBETUONDO.Substring(j, 4)) + "_℃", 0)
        Next

    End Sub

    '季節帯、時間帯別
    Private Sub DoSetScreenSelect(sVal As String)

        ' Offers the same text to all eight boxes with flag 1, so only the highlighted ones
        ' change.
        For i = 1 To 8
            DoDispSelectText(i, sVal, 1)
        Next

    End Sub

    ''' <summary>
    ''' Builds the stored form of the eight boxes in box order by concatenating DoTempConv1VAL of
    ''' each. A box shorter than GC_DISPONDO_MinLen counts as -00.0. The result becomes
    ''' Loc_KISETUBETUONDO.
    ''' </summary>
    Private Function DoGetScreenALL() As String
        Dim sVAL As String
        Dim sVAL0 As String
        sVAL = ""
        For i = 1 To 8
            sVAL0 = DoGetSelectText(i)
            If (sVAL0.Length < GC_DISPONDO_MinLen) Then
                sVAL0 = "-00.0"
            End If
            sVAL += DoTempConv1VAL(sVAL0)
        Next

        Return sVAL
    End Function
    ''' <summary>
    ''' Same walk as DoGetScreenALL but through DoTempConv1VAL2; its result is used only as the data
    ''' of the write command in btnOK_Click.
    ''' </summary>
    Private Function DoGetScreenALL2() As String
        Dim sVAL As String
        Dim sVAL0 As String
        sVAL = ""
        For i = 1 To 8
            sVAL0 = DoGetSelectText(i)
            If (sVAL0.Length < GC_DISPONDO_MinLen) Then
                sVAL0 = "-00.0"
            End If
            sVAL += DoTempConv1VAL2(sVAL0)
        Next

        Return sVAL
    End Function
    ''' <summary>
    ''' Maps 1..8 to season 1 upper, season 1 lower, and so on up to season 4 lower; any other
    ''' number yields an empty string.
    ''' </summary>
    Private Function DoGetSelectText(intSelNo As Integer) As String
        Dim s As String
        s = ""
        Select Case (intSelNo)
            Case 1
                s = txtKISETU1HI.Text
            Case 2
                s = txtKISETU1LO.Text
            Case 3
                s = txtKISETU2HI.Text
            Case 4
                s = txtKISETU2LO.Text
            Case 5
                s = txtKISETU3HI.Text
            Case 6
                s = txtKISETU3LO.Text
            Case 7
                s = txtKISETU4HI.Text

            Case 8
                s = txtKISETU4LO.Text
        End Select

        Return s
    End Function

    ''' <summary>
    ''' A box whose back colour equals the selected colour is written whatever the flag; other boxes
    ''' are written only when intFlag is 0. iFlag is a local copy, so forcing it to 0 does not
    ''' affect later calls. The text passes through DoTemp_Conv4Disp first.
    ''' </summary>
    Private Sub DoDispSelectText(intSelNo As Integer, sDISPVAL As String, intFlag As Integer)
        ' intFlag 0         : 選択状態にかかわらずセット
        ' intFlag 1         : 選択中の項目のみセット

        Dim iFlag As Integer
        iFlag = intFlag
        Select Case (intSelNo)
            Case 1
                If (txtKISETU1HI.BackColor = Loc_TextSelectCol) Then
                    iFlag = 0
                End If
                If (iFlag = 0) Then
                    txtKISETU1HI.Text = DoTemp_Conv4Disp(sDISPVAL)
                End If
            Case 2
                If (txtKISETU1LO.BackColor = Loc_TextSelectCol) Then
                    iFlag = 0
                End If
                If (iFlag = 0) Then
                    txtKISETU1LO.Text = DoTemp_Conv4Disp(sDISPVAL)
                End If
            Case 3
                If (txtKISETU2HI.BackColor = Loc_TextSelectCol) Then
                    iFlag = 0
                End If
                If (iFlag = 0) Then
                    txtKISETU2HI.Text = DoTemp_Conv4Disp(sDISPVAL)
                End If
            Case 4
                If (txtKISETU2LO.BackColor = Loc_TextSelectCol) Then
                    iFlag = 0
                End If
                If (iFlag = 0) Then
                    txtKISETU2LO.Text = DoTemp_Conv4Disp(sDISPVAL)
                End If
            Case 5
                If (txtKISETU3HI.BackColor = Loc_TextSelectCol) Then
                    iFlag = 0
                End If
                If (iFlag = 0) Then
                    txtKISETU3HI.Text = DoTemp_Conv4Disp(sDISPVAL)
                End If
            Case 6
                If (txtKISETU3LO.BackColor = Loc_TextSelectCol) Then
                    iFlag = 0
                End If
                If (iFlag = 0) Then
                    txtKISETU3LO.Text = DoTemp_Conv4Disp(sDISPVAL)
                End If
            Case 7
                If (txtKISETU4HI.BackColor = Loc_TextSelectCol) Then
                    iFlag = 0
                End If
                If (iFlag = 0) Then
                    txtKISETU4HI.Text = DoTemp_Conv4Disp(sDISPVAL)
                End If
            Case 8
                If (txtKISETU4LO.BackColor = Loc_TextSelectCol) Then
                    iFlag = 0
                End If
                If (iFlag = 0) Then
                    txtKISETU4LO.Text = DoTemp_Conv4Disp(sDISPVAL)
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Recolours all eight boxes from one code. Each box starts as normal and becomes selected if
    ''' any rule matches; for example, code 42 selects boxes 2, 4, 6 and 8, and code 12 selects 3
    ''' and 4. Focus then moves to the list, so the next click there applies to the new selection.
    ''' </summary>
    Private Sub DoDispAtrSelectText_byText(intSelNo As Integer)
        Dim xCol As System.Drawing.Color

        For i = 1 To 8

            xCol = Loc_TextNormalCol

            If ((intSelNo = i) Or (intSelNo = C_TEXTBOXALL)) Then
                xCol = Loc_TextSelectCol
            End If

            If ((intSelNo = C_TEXTBOXLEFT) And ((i = 1) Or (i = 3) Or (i = 5) Or (i = 7))) Then
                xCol = Loc_TextSelectCol
            End If
            If ((intSelNo = C_TEXTBOXRIGH) And ((i = 2) Or (i = 4) Or (i = 6) Or (i = 8))) Then
                xCol = Loc_TextSelectCol
            End If

            If ((intSelNo = C_TEXTBOXLINE1) And ((i = 1) Or (i = 2))) Then
                xCol = Loc_TextSelectCol
            End If
            If ((intSelNo = C_TEXTBOXLINE2) And ((i = 3) Or (i = 4))) Then
                xCol = Loc_TextSelectCol
            End If
            If ((intSelNo = C_TEXTBOXLINE3) And ((i = 5) Or (i = 6))) Then
                xCol = Loc_TextSelectCol
            End If
            If ((intSelNo = C_TEXTBOXLINE4) And ((i = 7) Or (i = 8))) Then
                xCol = Loc_TextSelectCol
            End If

            Select Case (i)
                Case 1
                    txtKISETU1HI.BackColor = xCol
                Case 2
                    txtKISETU1LO.BackColor = xCol
                Case 3
                    txtKISETU2HI.BackColor = xCol
                Case 4
                    txtKISETU2LO.BackColor = xCol
                Case 5
                    txtKISETU3HI.BackColor = xCol
                Case 6
                    txtKISETU3LO.BackColor = xCol
                Case 7
                    txtKISETU4HI.BackColor = xCol
                Case 8
                    txtKISETU4LO.BackColor = xCol
            End Select
        Next

        DoFocusSelect()

    End Sub

    ''' <summary>
    ''' Starts blinking the wait message; Refresh paints it immediately rather than at the next
    ''' repaint.
    ''' </summary>
    Private Sub DoDispONWaitMessage()
        txtBlinkMsg.Visible = True
        tmrBlink.Enabled = True
        txtBlinkMsg.Refresh()

    End Sub

    Private Sub DoDispOFWaitMessage()
        tmrBlink.Enabled = False
        txtBlinkMsg.Visible = False

    End Sub

    ''' <summary>
    ''' Each box click selects only that box and clears any group selection.
    ''' </summary>
    Private Sub txtKISETU1HI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKISETU1HI.Click

        Dim intSelNo As Integer
        intSelNo = 1
        DoDispAtrSelectText_byText(intSelNo)

    End Sub

    Private Sub txtKISETU1LO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKISETU1LO.Click

        Dim intSelNo As Integer
        intSelNo = 2
        DoDispAtrSelectText_byText(intSelNo)

    End Sub

    Private Sub txtKISETU2HI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKISETU2HI.Click


        Dim intSelNo As Integer
        intSelNo = 3
        DoDispAtrSelectText_byText(intSelNo)

    End Sub

    Private Sub txtKISETU2LO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKISETU2LO.Click

        Dim intSelNo As Integer
        intSelNo = 4
        DoDispAtrSelectText_byText(intSelNo)

    End Sub

    Private Sub txtKISETU3HI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKISETU3HI.Click

        Dim intSelNo As Integer
        intSelNo = 5
        DoDispAtrSelectText_byText(intSelNo)

    End Sub

    Private Sub txtKISETU3LO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKISETU3LO.Click

        Dim intSelNo As Integer
        intSelNo = 6
        DoDispAtrSelectText_byText(intSelNo)

    End Sub

    Private Sub txtKISETU4HI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKISETU4HI.Click
        Dim intSelNo As Integer
        intSelNo = 7
        DoDispAtrSelectText_byText(intSelNo)
    End Sub

    Private Sub txtKISETU4LO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKISETU4LO.Click
        Dim intSelNo As Integer
        intSelNo = 8
        DoDispAtrSelectText_byText(intSelNo)
    End Sub

    ''' <summary>
    ''' Re-enables the shared send routine, even if the form closes while a read or write has it set
    ''' to 0.
    ''' </summary>
    Private Sub FrmKISETUBETUONDOHANI_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        G_SendRoutineEnableFlag = 1
    End Sub

    ''' <summary>
    ''' Order matters: the shared values are prepared, channel 1 is copied into the working string,
    ''' texts are switched, and only then does DoInitScreen display it. Channel-change handling
    ''' stays off until tmrOneTime fires one second later.
    ''' </summary>
    Private Sub FrmKISETUBETUONDOHANI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = G_MyIcon
        DoCenterForm(Me)

        DoInitONDOSETTEI()
        Loc_EnableComboChange = False
        Loc_CHNO = 1
        DoSetKISETUBETUONDO2Local()


        DoSwitchingLanguage()
        DoInitScreen()


        tmrBlink.Interval = 700
        tmrBlink.Enabled = False

        '最初の通信を待つため長めにタイマーセット
        tmrOneTime.Interval = C_WAITRCVORTIMEOUT_1STINTERVAL
        tmrOneTime.Enabled = True

    End Sub

    Private Sub tmrOneTime_Tick(sender As Object, e As EventArgs) Handles tmrOneTime.Tick
        '最初の通信を待つため長めにタイマーセットしてからのタイムアップ処理
        tmrOneTime.Enabled = False
        ' From here on, a combo change saves the current boxes and loads the new channel.
        Loc_EnableComboChange = True    'cmbCHNO_SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Toggles the message every 700 ms. Once its text is empty the label stays hidden on later
    ''' ticks, although the timer keeps running; the completion paths end the blink this way.
    ''' </summary>
    Private Sub tmrBlink_Tick(sender As Object, e As EventArgs) Handles tmrBlink.Tick
        If (txtBlinkMsg.Visible = True) Then
            txtBlinkMsg.Visible = False
        Else
            If (txtBlinkMsg.Text = "") Then
            Else
                txtBlinkMsg.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Polls until the queued command has gone, then settles the outcome.
    ''' </summary>
    Private Sub tmrWaitTimeOut_Tick(sender As Object, e As EventArgs) Handles tmrWaitTimeOut.Tick
        'Timeout処理 

        If (DoRetQueueCntVelmeLinCMDREQ() > 0) Then
            Exit Sub
        End If

        ' Reaching here means the command queue is empty; the timer is stopped so the outcome is
        ' handled once.
        tmrWaitTimeOut.Enabled = False

        Dim i As Integer
        Dim j As Integer
        i = G_ProtocolResult.DoGetReceived1SeqCnt()
        j = G_ProtocolResult.intVelmeLinAKFlag
        ' A rise of either protocol counter above the baselines zeroed when sending counts as a
        ' reply. When neither counter rose and no timeout is reported, control still falls through
        ' to the completion handling below.
        If (i > Loc_STXETXSeqCnt) Or (j > Loc_AKFlag) Then
            '1個付近読込OK  未解析 
        Else
            If (G_ProtocolResult.DoIsVelmeLinRecvTimeOut()) Then
                'TimeOut

                txtBlinkMsg.Text = ""
                Dim msg As String
                ' The failure text depends on which operation was pending: read, write, or
                ' neither.
                If (Loc_ReadCHNo > 0) Then
                    msg = Loc_MSG_END01
                Else
                    If (Loc_WritCHNo > 0) Then
                        msg = Loc_MSG_END02
                    Else
                        msg = Loc_MSG_END03
                    End If
                End If
                ToolStripStatusLblMsg.Text = msg
                MsgBox(msg, MsgBoxStyle.Exclamation, Me.Text)
                DoControlOnOff(True)
                Exit Sub
            End If
        End If

        If (Loc_ReadCHNo > 0) Then
            '読込完了
            Loc_KISETUBETUONDO = G_KISETUBETUONDO(Loc_ReadCHNo)
            Loc_ReadCHNo = 0
            Loc_WritCHNo = 0
            DoSetScreen()
            'ファイル書込
            DoSaveKISETUBETUONDO()


            txtBlinkMsg.Text = ""
        End If
        If (Loc_WritCHNo > 0) Then
            '書込完了
            Loc_ReadCHNo = 0
            Loc_WritCHNo = 0
            txtBlinkMsg.Text = ""
        End If

        If ((Loc_ReadCHNo > 0) Or (Loc_WritCHNo > 0)) Then
            Exit Sub
        End If

        'VelmeLin再表示処理
        G_SendRoutineEnableFlag = 1

        ' Clears the status text and re-enables the buttons after the shared send routine has been
        ' resumed.
        ToolStripStatusLblMsg.Text = ""
        DoControlOnOff(True)

        'TimeOut処理 END  通信OK
    End Sub


    Private Sub btnGetNewVal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetNewVal.Click
        Dim s As String
        Dim iCHNO As Integer
        ' Combo index 0 is channel 1.
        iCHNO = cmbCHNO.SelectedIndex + 1

        Loc_CHNO = iCHNO
        DoNormalizeCHNO()

        ' A nonzero license result cancels the read before any state or control is changed.
        If (DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) <> 0) Then
            Exit Sub
        End If

        DoControlOnOff(False)

        ' Suspends the shared send routine until tmrWaitTimeOut_Tick finishes.
        G_SendRoutineEnableFlag = 0

        ' A nonzero Loc_ReadCHNo marks a pending read, and Loc_WritCHNo is cleared so the
        ' completion handler takes the read path.
        Loc_ReadCHNo = Loc_CHNO
        Loc_WritCHNo = 0

        Loc_STXETXSeqCnt = 0
        Loc_AKFlag = 0

        ToolStripStatusLblMsg.Text = Loc_MSG_01 + Loc_ReadCHNo.ToString()
        s = DoMakeCMD_TMR(Loc_ReadCHNo)
        DoSetQueueVelmeLinCMDREQ_OnlyOne(s)

        txtBlinkMsg.Text = G_MSG_READING_MSG
        DoDispONWaitMessage()

        '受信待ちTimeOut処理
        Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
        ' The first check waits one second to give the reply time to arrive.
        tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_1STINTERVAL
        tmrWaitTimeOut.Enabled = True
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Dim sCMD As String
        Dim msg As String
        Dim sTMWDATA2 As String

        msg = "登録が完了しました。"

        ' Stored and send forms are built from the same boxes. The stored form goes to the shared
        ' array for Loc_CHNO and to the settings file before the debug and license checks, so it
        ' is kept even when the device write is skipped.
        Loc_KISETUBETUONDO = DoGetScreenALL()
        sTMWDATA2 = DoGetScreenALL2()
        DoSetKISETUBETUONDOFromLocal(Loc_CHNO)
        'ファイル書込
        DoSaveKISETUBETUONDO()

        ' With G_Debug3 set, only the completion message is shown and nothing is sent.
        If (G_Debug3 <> 0) Then
            MsgBox(msg, MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        If (DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) <> 0) Then
            Exit Sub
        End If

        DoControlOnOff(False)

        G_SendRoutineEnableFlag = 0

        Loc_ReadCHNo = 0
        ' Marks a pending write so the completion handler takes the write path.
        Loc_WritCHNo = Loc_CHNO

        Loc_STXETXSeqCnt = 0
        Loc_AKFlag = 0

        ToolStripStatusLblMsg.Text = Loc_MSG_02 + Loc_WritCHNo.ToString()
        ' The command carries the DoGetScreenALL2 form, not the stored form.
        sCMD = DoMakeCMD_TMW(Loc_WritCHNo, sTMWDATA2)
        DoSetQueueVelmeLinCMDREQ_OnlyOne(sCMD)

        txtBlinkMsg.Text = G_MSG_WRITING_MSG
        DoDispONWaitMessage()

        '受信待ちTimeOut処理
        Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
        tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_1STINTERVAL
        tmrWaitTimeOut.Enabled = True
    End Sub

    ''' <summary>
    ''' Rereads the settings file and closes; nothing from the boxes is saved on this path.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        '設定ファイルからの再読込
        DoReadKISETUBETUONDO()
        Close()
    End Sub

    ''' <summary>
    ''' The group buttons select all boxes, the upper column, the lower column, or one season's
    ''' pair.
    ''' </summary>
    Private Sub btnAll_Click(sender As Object, e As EventArgs) Handles btnAll.Click
        DoDispAtrSelectText_byText(C_TEXTBOXALL)
    End Sub

    Private Sub btnHIGHLIMIT_Click(sender As Object, e As EventArgs) Handles btnHIGHLIMIT.Click
        DoDispAtrSelectText_byText(C_TEXTBOXLEFT)
    End Sub

    Private Sub btnLOWLIMIT_Click(sender As Object, e As EventArgs) Handles btnLOWLIMIT.Click
        DoDispAtrSelectText_byText(C_TEXTBOXRIGH)
    End Sub

    Private Sub btnKISETU1_Click(sender As Object, e As EventArgs) Handles btnKISETU1.Click
        DoDispAtrSelectText_byText(C_TEXTBOXLINE1)
    End Sub
    Private Sub btnKISETU2_Click(sender As Object, e As EventArgs) Handles btnKISETU2.Click
        DoDispAtrSelectText_byText(C_TEXTBOXLINE2)
    End Sub
    Private Sub btnKISETU3_Click(sender As Object, e As EventArgs) Handles btnKISETU3.Click
        DoDispAtrSelectText_byText(C_TEXTBOXLINE3)
    End Sub
    Private Sub btnKISETU4_Click(sender As Object, e As EventArgs) Handles btnKISETU4.Click
        DoDispAtrSelectText_byText(C_TEXTBOXLINE4)
    End Sub

    ''' <summary>
    ''' Writes the clicked preset, such as "+25.3_℃", into every highlighted box; unhighlighted
    ''' boxes keep their text.
    ''' </summary>
    Private Sub lstSETTEMP_Click(sender As Object, e As EventArgs) Handles lstSETTEMP.Click
        Dim iSelIDX As Integer
        Dim sSELText As String

        iSelIDX = lstSETTEMP.SelectedIndex
        sSELText = lstSETTEMP.SelectedItem.ToString()

        DoSetScreenSelect(sSELText)
    End Sub

    Private Sub lstSETTEMP_DoubleClick(sender As Object, e As EventArgs) Handles lstSETTEMP.DoubleClick
    End Sub

    Private Sub lstSETTEMP_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstSETTEMP.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Before switching, the boxes are saved into the shared array under the old channel, so edits
    ''' survive moving between channels. The new channel's values are then loaded and shown.
    ''' </summary>
    Private Sub cmbCHNO_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCHNO.SelectedIndexChanged
        If (Loc_EnableComboChange = False) Then
            Exit Sub
        End If

        Dim iNOW As Integer
        Dim iNEW As Integer
        iNOW = Loc_CHNO
        iNEW = cmbCHNO.SelectedIndex + 1
        If (iNEW = iNOW) Then
            '同じなら何もしない
            Exit Sub
        End If
        Loc_KISETUBETUONDO = DoGetScreenALL()
        DoSetKISETUBETUONDOFromLocal(iNOW)

        Loc_CHNO = iNEW
        DoSetKISETUBETUONDO2Local()

        DoSetScreen()
    End Sub

    ''' <summary>
    ''' Enables or disables the three action buttons together, around a pending command.
    ''' </summary>
    Private Sub DoControlOnOff(ByVal bOnOff As Boolean)
        btnOK.Enabled = bOnOff
        btnCancel.Enabled = bOnOff
        btnGetNewVal.Enabled = bOnOff

    End Sub
    ''' <summary>
    ''' Same effect as DoControlOnOff.
    ''' </summary>
    Private Sub DoControlEnableDisable(ByVal bOnOff As Boolean)
        btnGetNewVal.Enabled = bOnOff
        btnOK.Enabled = bOnOff
        btnCancel.Enabled = bOnOff

    End Sub

    ''' <summary>
    ''' G_Language 0 keeps the Japanese texts set at declaration; any other value switches the
    ''' messages, title and button captions to English.
    ''' </summary>
    Private Sub DoSwitchingLanguage()

        If (G_Language = 0) Then
        Else
            Loc_MSG_01 = "Reading....CH:"
            Loc_MSG_02 = "Writing....CH:"
            Loc_MSG_END01 = "Data acquisition failed."
            Loc_MSG_END02 = "Data write failed."
            Loc_MSG_END03 = "Data processing failed."

            Text = "Seasonal control setting (normal control)"
            btnGetNewVal.Text = "Get Current Val"
            btnCancel.Text = "Exit"
            btnOK.Text = "Submit"
        End If

    End Sub
End Class
