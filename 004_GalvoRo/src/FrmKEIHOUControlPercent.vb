''' <summary>
''' Edits a table of two-digit setting values for up to 12 pages, with 32 values on each page, held
''' in the global string array G_KEIHOUCTLPERCENT. On load the stored table is read and split into
''' Loc_CurrentPageCTL, and a one-shot timer then fills the combo boxes and shows page 1. Switching
''' pages copies the combos into the array for the old page and loads the combos for the new page.
''' OK packs the array back into the global strings and saves it, then queues one write command for
''' page 1; tmrWaitTimeOut polls for each reply and queues the next page. The refresh button reads
''' pages the same way. G_SendRoutineEnableFlag is held at 0 while an exchange runs.
''' </summary>
Public Class FrmKEIHOUControlPercent

#Region "定数宣言"

    ''' <summary>
    ''' Each page has 32 combo values, stored as 32 two-digit fields, which makes 64 characters per
    ''' page string.
    ''' </summary>
    Private Const C_COMBO_CTL_CNT As Integer = 32
    Private Const C_LABEL_CH_CNT As Integer = 8

    ''' <summary>
    ''' These are list positions in each combo, not stored values. The all-STOP and all-CONT buttons
    ''' select the first and second table entries.
    ''' </summary>
    Private Const C_COMBO_SELECTEDINDEX_STOP As Integer = 0
    Private Const C_COMBO_SELECTEDINDEX_CONT As Integer = 1

    ''' <summary>
    ''' The first wait after queuing a command is 1000 ms, and later polling ticks are 100 ms.
    ''' </summary>
    Private Const C_WAITRCVORTIMEOUT_1STINTERVAL As Integer = 1000
    Private Const C_WAITRCVORTIMEOUT_INTERVAL As Integer = 100
    Private Const C_WAITRCVORTIMEOUTCNT As Integer = 80

#End Region

#Region "変数宣言"
    Private Loc_cmbCTL() As ComboBox
    Private Loc_lblCHNO() As Label
    Private Loc_PageNo As Integer = 1
    Private Loc_ReadPageNo As Integer = 0
    Private Loc_WritPageNo As Integer = 0
    ''' <summary>
    ''' Indexed from 1 to 12 for the page and from 1 to 32 for the field. Row 0 and column 0 are
    ''' never used.
    ''' </summary>
    Private Loc_CurrentPageCTL(12, C_COMBO_CTL_CNT) As Integer
    ''' <summary>
    ''' Equals the number of pages, which is G_NumKOKI divided by 8 and rounded up, capped at 12 to
    ''' fit Loc_CurrentPageCTL.
    ''' </summary>
    Private Loc_MyPageCNT As Integer

    ''' <summary>
    ''' Stays False until tmrOneTime has filled the combos. This keeps the SelectedIndex assignment
    ''' in DoInitScreen from running the page-change handler against empty combos.
    ''' </summary>
    Private Loc_EnableComboChange As Boolean = False

    ''' <summary>
    ''' Loc_STXETXSeqCnt and Loc_AKFlag are set to 0 when a read or write starts. tmrWaitTimeOut
    ''' treats a protocol value above these as a received reply.
    ''' </summary>
    Private Loc_STXETXSeqCnt As Integer
    Private Loc_AKFlag As Integer

    Private Loc_WaitRcvorTimeoutCNT As Integer = 0

    Private Loc_MSG_01 As String = "読込中....ページ:"
    Private Loc_MSG_02 As String = "書込中....ページ:"
    Private Loc_MSG_END01 As String = "データ取得に失敗しました。"
    Private Loc_MSG_END02 As String = "データ書込に失敗しました。"
    Private Loc_MSG_END03 As String = "データ処理に失敗しました。"

#End Region

#Region "変数変換"

    ''' <summary>
    ''' Splits each page string into 32 integers by two-character offsets. For example, "0102..."
    ''' gives field 1 = 1 and field 2 = 2. Field 32 reads from offset 62, so each page string needs
    ''' at least 64 characters. Val turns non-numeric text into 0.
    ''' </summary>
    Private Sub DoSetVal2LocalVar()

        Dim intWKPageNo As Integer
        Dim intWKCHNO As Integer

        For intWKPageNo = 1 To Loc_MyPageCNT
            For intWKCHNO = 1 To C_COMBO_CTL_CNT
                Loc_CurrentPageCTL(intWKPageNo, intWKCHNO) = CInt(Val(G_KEIHOUCTLPERCENT(intWKPageNo).Substring((intWKCHNO - 1) * 2, 2)))
            Next
        Next

    End Sub

    ''' <summary>
    ''' Reverses DoSetVal2LocalVar by joining 32 zero-padded fields per page. For example, 5 becomes
    ''' "05". A value of 100 or more would produce three digits and shift every later field.
    ''' </summary>
    Private Sub DoSetVal2GlobalVar()

        Dim intWKPageNo As Integer
        Dim intWKCHNO As Integer
        Dim strWKCTL As String

        For intWKPageNo = 1 To Loc_MyPageCNT
            strWKCTL = ""
            For intWKCHNO = 1 To C_COMBO_CTL_CNT
                strWKCTL = strWKCTL & Loc_CurrentPageCTL(intWKPageNo, intWKCHNO).ToString("00")
            Next
            G_KEIHOUCTLPERCENT(intWKPageNo) = strWKCTL
        Next

    End Sub

#End Region

#Region "初期処理"

    ''' <summary>
    ''' Setting SelectedIndex here raises cmbPAGENO_SelectedIndexChanged, but that handler exits
    ''' because Loc_EnableComboChange is still False.
    ''' </summary>
    Private Sub DoInitScreen()

        Dim intWKCHNO As Integer
        Dim intWKPageNo As Integer

        Call DoControlWARIATE()

        ToolStripStatusLblMsg.Text = ""
        txtBlinkMsg.Text = ""

        For intWKCHNO = 1 To C_LABEL_CH_CNT
            Loc_lblCHNO(intWKCHNO).Text = ""
        Next

        cmbPAGENO.Items.Clear()

        For intWKPageNo = 1 To Loc_MyPageCNT
            cmbPAGENO.Items.Add("Page" & intWKPageNo.ToString("00"))
        Next

        cmbPAGENO.SelectedIndex = Loc_PageNo - 1

    End Sub

    ''' <summary>
    ''' Gives every combo the same list: table entries 1 to G_CNTbl_ItemCnt at positions 0 to
    ''' count-1. DoGetScreen and DoSetScreen depend on this offset of one. Controls stay disabled
    ''' and the wait message blinks while the lists fill.
    ''' </summary>
    Private Sub DoInitScreen2()

        Dim intWKCHNO As Integer, intWKCTLIndex As Integer

        Call DoControlOnOff(False)

        Call DoDispONWaitMessage()

        For intWKCHNO = 1 To C_COMBO_CTL_CNT
            Loc_cmbCTL(intWKCHNO).Items.Clear()
            For intWKCTLIndex = 1 To G_CNTbl_ItemCnt
                Loc_cmbCTL(intWKCHNO).Items.Add(G_CNTbl_DSP(intWKCTLIndex))
            Next
        Next

        cmbCommonCTL.Items.Clear()

        For intWKCTLIndex = 1 To G_CNTbl_ItemCnt
            cmbCommonCTL.Items.Add(G_CNTbl_DSP(intWKCTLIndex))
        Next

        ' Selecting index 0 requires the table to hold at least one entry.
        cmbCommonCTL.SelectedIndex = 0

        Call DoDispOFWaitMessage()

        Call DoControlOnOff(True)

    End Sub

    ''' <summary>
    ''' A page number out of range falls back to page 1. An unselected combo (index -1) passes 0 to
    ''' DoConvIndex2CNNo.
    ''' </summary>
    Private Sub DoGetScreen(ByVal intPageNo As Integer)

        Dim intWKCHNO As Integer

        If intPageNo < 1 Or intPageNo > Loc_MyPageCNT Then
            intPageNo = 1
        End If

        For intWKCHNO = 1 To C_COMBO_CTL_CNT
            Loc_CurrentPageCTL(intPageNo, intWKCHNO) = DoConvIndex2CNNo(Loc_cmbCTL(intWKCHNO).SelectedIndex + 1)
        Next

    End Sub

    Private Sub DoSetScreen(ByVal intPageNo As Integer)

        Dim intWKCHNO As Integer, intCHNO As Integer

        If intPageNo < 1 Or intPageNo > Loc_MyPageCNT Then
            intPageNo = 1
        End If

        ' Each page labels 8 channels. For page 2, intCHNO is 9, so the labels read CH09 through
        ' CH16.
        intCHNO = (intPageNo - 1) * C_LABEL_CH_CNT + 1
        For intWKCHNO = 1 To C_LABEL_CH_CNT
            Loc_lblCHNO(intWKCHNO).Text = "CH" & (intCHNO - 1 + intWKCHNO).ToString("00")
        Next

        For intWKCHNO = 1 To C_COMBO_CTL_CNT
            ' The -1 here undoes the +1 that DoGetScreen adds before converting.
            Loc_cmbCTL(intWKCHNO).SelectedIndex = DoConvCNNo2Index(Loc_CurrentPageCTL(intPageNo, intWKCHNO)) - 1
        Next

    End Sub

    ''' <summary>
    ''' The arrays are sized with upper bounds 8 and 32 so they can be used from index 1, like the
    ''' other per-page arrays.
    ''' </summary>
    Private Sub DoControlWARIATE()

        '***************************************************************************
        '      CONTROL 割り付け
        '***************************************************************************
        ReDim Loc_lblCHNO(C_LABEL_CH_CNT)
        ReDim Loc_cmbCTL(C_COMBO_CTL_CNT)

        Call DoLabelWARIATE()
        Call DoComboWARIATE()

    End Sub

    Private Sub DoLabelWARIATE()

        Dim intIndex As Integer = 0

        intIndex += 1 : Loc_lblCHNO(intIndex) = lblCH01
        intIndex += 1 : Loc_lblCHNO(intIndex) = lblCH02
        intIndex += 1 : Loc_lblCHNO(intIndex) = lblCH03
        intIndex += 1 : Loc_lblCHNO(intIndex) = lblCH04
        intIndex += 1 : Loc_lblCHNO(intIndex) = lblCH05
        intIndex += 1 : Loc_lblCHNO(intIndex) = lblCH06
        intIndex += 1 : Loc_lblCHNO(intIndex) = lblCH07
        intIndex += 1 : Loc_lblCHNO(intIndex) = lblCH08

    End Sub

    ''' <summary>
    ''' The assignment order fixes which control holds which field. Fields 1-8 are cmbCTL01-08,
    ''' fields 9-16 are cmbCTL11-18, fields 17-24 are cmbCTL21-28, and fields 25-32 are cmbCTL31-38.
    ''' </summary>
    Private Sub DoComboWARIATE()

        Dim intIndex As Integer = 0

        intIndex += 1 : Loc_cmbCTL(intIndex) = cmbCTL01
        intIndex += 1 : Loc_cmbCTL(intIndex) = cmbCTL02
        intIndex += 1 : Loc_cmbCTL(intIndex) = cmbCTL03
        intIndex += 1 : Loc_cmbCTL(intIndex) = cmbCTL04
        intIndex += 1 : Loc_cmbCTL(intIndex) = cmbCTL05
        intIndex += 1 : Loc_cmbCTL(intIndex) = cmbCTL06
        intIndex += 1 : Loc_cmbCTL(intIndex) = cmbCTL07
        intIndex += 1 : Loc_cmbCTL(intIndex) = cmbCTL08
        intIndex += 1 : Loc_cmbCTL(intIndex) = cmbCTL11
        intIndex += 1 : Loc_cmbCTL(intIndex) = cmbCTL12
        intIndex += 1 : Loc_cmbCTL(intIndex) = cmbCTL13
        intIndex += 1 : Loc_cmbCTL(intIndex) = cmbCTL14
        intIndex += 1 : Loc_cmbCTL(intIndex) = cmbCTL15
        intIndex += 1 : Loc_cmbCTL(intIndex) = cmbCTL16
        intIndex += 1 : Loc_cmbCTL(intIndex) = cmbCTL17
        intIndex += 1 : Loc_cmbCTL(intIndex) = cmbCTL18
        intIndex += 1 : Loc_cmbCTL(intIndex) = cmbCTL21
        intIndex += 1 : Loc_cmbCTL(intIndex) = cmbCTL22
        intIndex += 1 : Loc_cmbCTL(intIndex) = cmbCTL23
        intIndex += 1 : Loc_cmbCTL(intIndex) = cmbCTL24
        intIndex += 1 : Loc_cmbCTL(intIndex) = cmbCTL25
        intIndex += 1 : Loc_cmbCTL(intIndex) = cmbCTL26
        intIndex += 1 : Loc_cmbCTL(intIndex) = cmbCTL27
        intIndex += 1 : Loc_cmbCTL(intIndex) = cmbCTL28
        intIndex += 1 : Loc_cmbCTL(intIndex) = cmbCTL31
        intIndex += 1 : Loc_cmbCTL(intIndex) = cmbCTL32
        intIndex += 1 : Loc_cmbCTL(intIndex) = cmbCTL33
        intIndex += 1 : Loc_cmbCTL(intIndex) = cmbCTL34
        intIndex += 1 : Loc_cmbCTL(intIndex) = cmbCTL35
        intIndex += 1 : Loc_cmbCTL(intIndex) = cmbCTL36
        intIndex += 1 : Loc_cmbCTL(intIndex) = cmbCTL37
        intIndex += 1 : Loc_cmbCTL(intIndex) = cmbCTL38


    End Sub

#End Region

#Region "フォーム"

    ''' <summary>
    ''' Turns the global send routine back on whenever the form closes, including through Cancel.
    ''' </summary>
    Private Sub FrmKEIHOUControlPercent_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        'データ送信ルーチン　許可フラグ
        G_SendRoutineEnableFlag = 1

    End Sub

    Private Sub FrmKEIHOUControlPercent_Load(sender As Object, e As EventArgs) Handles Me.Load

        '=====================================================
        'フォームの初期設定
        '=====================================================
        Me.Icon = G_MyIcon

        'フォームを中央に移動
        Call KSPCenterForm(Me)

        'コンボボックス値変更可否
        Loc_EnableComboChange = False

        'Page No
        Loc_PageNo = 1

        ' This is a ceiling division by 8. For example, G_NumKOKI = 20 gives (20+7)\8 = 3 pages.
        Loc_MyPageCNT = (G_NumKOKI + 8 - 1) \ 8
        If Loc_MyPageCNT > 12 Then Loc_MyPageCNT = 12

        ' The stored table must be read and split before DoInitScreen builds the page list from
        ' Loc_MyPageCNT.
        Call DoReadKEIHOUControlPercent()

        '==============================================
        ' 変数 変換
        '==============================================
        Call DoSetVal2LocalVar()

        '==============================================
        ' 言語切替
        '==============================================
        Call DoSwitchingLanguage()

        '初期処理
        Call DoInitScreen()

        tmrBlink.Interval = 700
        tmrBlink.Enabled = False

        ' Combo filling is deferred to tmrOneTime, which first fires 1000 ms after load.
        tmrOneTime.Interval = C_WAITRCVORTIMEOUT_1STINTERVAL
        tmrOneTime.Enabled = True

    End Sub

    Private Sub btnAllSet_Click(sender As Object, e As EventArgs) Handles btnAllSet.Click

        Dim intSelectedIndex As Integer, intWKCNT As Integer

        ' If no common entry is selected, -1 is copied into every combo and clears them all.
        intSelectedIndex = cmbCommonCTL.SelectedIndex

        For intWKCNT = 1 To C_COMBO_CTL_CNT
            Loc_cmbCTL(intWKCNT).SelectedIndex = intSelectedIndex
        Next

    End Sub

    Private Sub btnAllSTOP_Click(sender As Object, e As EventArgs) Handles btnAllSTOP.Click

        Dim intWKCNT As Integer

        For intWKCNT = 1 To C_COMBO_CTL_CNT
            Loc_cmbCTL(intWKCNT).SelectedIndex = C_COMBO_SELECTEDINDEX_STOP
        Next

    End Sub

    Private Sub btnAllCONT_Click(sender As Object, e As EventArgs) Handles btnAllCONT.Click

        Dim intWKCNT As Integer

        For intWKCNT = 1 To C_COMBO_CTL_CNT
            Loc_cmbCTL(intWKCNT).SelectedIndex = C_COMBO_SELECTEDINDEX_CONT
        Next

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Pages that are not on screen were already captured when the user switched pages. Only the
    ''' visible page still has to be read back from the combos before packing.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        '***************************************************************************
        '   OKボタンクリック時　処理
        '***************************************************************************
        Dim strSendCMD As String, strMSG As String

        strMSG = "登録が完了しました。"

        Call DoGetScreen(Loc_PageNo)

        Call DoSetVal2GlobalVar()

        ' The local save happens before the debug and license checks, so it still happens if the
        ' device write is skipped or fails.
        Call DoSaveKEIHOUControlPercent()

        ' With G_Debug3 below 0, only the local save is done and the completion message appears.
        ' Nothing is sent.
        If G_Debug3 < 0 Then
            MsgBox(strMSG, vbOKOnly + vbInformation, Text)
            Exit Sub
        End If

        '---------------------------------------------------------------------
        ' ライセンス判定
        '---------------------------------------------------------------------
        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) <> 0 Then
            Exit Sub
        End If

        Call DoControlOnOff(False)

        'データ送信ルーチン　許可フラグ
        G_SendRoutineEnableFlag = 0

        ' A nonzero Loc_WritPageNo with Loc_ReadPageNo at 0 tells tmrWaitTimeOut that a write is
        ' in progress.
        Loc_ReadPageNo = 0
        Loc_WritPageNo = 1

        Loc_STXETXSeqCnt = 0
        Loc_AKFlag = 0

        ToolStripStatusLblMsg.Text = Loc_MSG_02 & Loc_WritPageNo.ToString

        ' The timer sends the later pages the same way; reads use DoMakeCMD_E101ACR.
        strSendCMD = DoMakeCMD_E101ACW(Loc_WritPageNo, G_KEIHOUCTLPERCENT(Loc_WritPageNo))

        ' tmrWaitTimeOut keeps waiting while this queued command is still pending.
        Call DoSetQueueVelmeLinCMDREQ_OnlyOne(strSendCMD)

        txtBlinkMsg.Text = G_MSG_WRITING_MSG

        Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT

        tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_1STINTERVAL
        tmrWaitTimeOut.Enabled = True

    End Sub

    Private Sub btnGetNewVal_Click(sender As Object, e As EventArgs) Handles btnGetNewVal.Click

        Dim strSendCMD As String

        '---------------------------------------------------------------------
        ' 一覧画面/データ取得　のライセンス判定処理
        '---------------------------------------------------------------------
        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) <> 0 Then
            Exit Sub
        End If

        Call DoControlOnOff(False)

        'データ送信ルーチン　許可フラグ
        G_SendRoutineEnableFlag = 0

        ' Setting Loc_ReadPageNo to 1 starts read mode. When the last page finishes,
        ' tmrWaitTimeOut splits G_KEIHOUCTLPERCENT again, shows it and saves it.
        Loc_ReadPageNo = 1
        Loc_WritPageNo = 0

        Loc_STXETXSeqCnt = 0
        Loc_AKFlag = 0

        ToolStripStatusLblMsg.Text = Loc_MSG_01 & Loc_ReadPageNo.ToString

        strSendCMD = DoMakeCMD_E101ACR(Loc_ReadPageNo)

        Call DoSetQueueVelmeLinCMDREQ_OnlyOne(strSendCMD)

        txtBlinkMsg.Text = G_MSG_READING_MSG

        Call DoDispONWaitMessage()

        Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT

        tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_1STINTERVAL
        tmrWaitTimeOut.Enabled = True

    End Sub

    Private Sub cmbPAGENO_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPAGENO.SelectedIndexChanged

        Dim intWKPageno As Integer

        If Loc_EnableComboChange = False Then
            Exit Sub
        End If

        intWKPageno = cmbPAGENO.SelectedIndex + 1

        ' The combos must be saved under the old page number before Loc_PageNo changes. Otherwise
        ' the edits would be lost or stored under the wrong page.
        Call DoGetScreen(Loc_PageNo)

        Loc_PageNo = intWKPageNo

        Call DoSetScreen(Loc_PageNo)

    End Sub

#End Region

#Region "タイマー"

    ''' <summary>
    ''' Runs only once because it disables itself first. It then enables page switching after the
    ''' combos have items to select.
    ''' </summary>
    Private Sub tmrOneTime_Tick(sender As Object, e As EventArgs) Handles tmrOneTime.Tick

        tmrOneTime.Enabled = False

        Call DoInitScreen2()

        Call DoSetScreen(Loc_PageNo)

        Loc_EnableComboChange = True

    End Sub

    Private Sub tmrBlink_Tick(sender As Object, e As EventArgs) Handles tmrBlink.Tick

        ' Toggles the message every 700 ms. An empty message stays hidden.
        If txtBlinkMsg.Visible = True Then
            txtBlinkMsg.Visible = False
        Else
            If txtBlinkMsg.Text = "" Then Exit Sub
            txtBlinkMsg.Visible = True
        End If

    End Sub

    Private Sub tmrWaitTimeOut_Tick(sender As Object, e As EventArgs) Handles tmrWaitTimeOut.Tick

        Dim strSendCMD As String
        Dim intSTXETXSeqCnt As Integer
        Dim intAKFlag As Integer
        Dim strMSG As String

        ' While the command is still queued, the timer returns and checks again on its next tick.
        If DoRetQueueCntVelmeLinCMDREQ() > 0 Then Exit Sub

        tmrWaitTimeOut.Enabled = False

        intSTXETXSeqCnt = G_ProtocolResult.DoGetReceived1SeqCnt
        intAKFlag = G_ProtocolResult.intVelmeLinAKFlag

        ' A higher sequence count or AK flag means a reply arrived. With neither, a receive
        ' timeout shows an error for the current mode and re-enables the controls. With no timeout
        ' flag either, the code falls through to the advance steps below.
        If intSTXETXSeqCnt > Loc_STXETXSeqCnt Or intAKFlag > Loc_AKFlag Then
            'Nothing To Do
        ElseIf G_ProtocolResult.DoIsVelmeLinRecvTimeOut Then
            txtBlinkMsg.Text = ""
            If Loc_ReadPageNo > 0 Then
                strMSG = Loc_MSG_END01
            ElseIf Loc_WritPageNo > 0 Then
                strMSG = Loc_MSG_END02
            Else
                strMSG = Loc_MSG_END03
            End If
            ToolStripStatusLblMsg.Text = strMSG
            MsgBox(strMSG, vbOKOnly + vbExclamation, Text)
            Call DoControlOnOff(True)
            Exit Sub
        End If

        ' In read mode with 3 pages, pages 1, 2 and 3 are requested in turn. After the third reply
        ' the counter reaches 4, which exceeds 3, and the results are applied and saved.
        If Loc_ReadPageNo > 0 Then
            Loc_ReadPageNo += 1
            If Loc_ReadPageNo > Loc_MyPageCNT Then
                Loc_ReadPageNo = 0
                Loc_WritPageNo = 0

                Call DoSetVal2LocalVar()

                Call DoSetScreen(Loc_PageNo)

                Call DoSaveKEIHOUControlPercent()

                txtBlinkMsg.Text = ""
            Else
                ToolStripStatusLblMsg.Text = Loc_MSG_01 & Loc_ReadPageNo.ToString
                strSendCMD = DoMakeCMD_E101ACR(Loc_ReadPageNo)
                Call DoSetQueueVelmeLinCMDREQ_OnlyOne(strSendCMD)
                Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
                tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_INTERVAL
                tmrWaitTimeOut.Enabled = True
            End If
        End If
        ' The read block leaves Loc_WritPageNo at 0, so this write block runs only in write mode.
        ' Each tick therefore advances only one mode.
        If Loc_WritPageNo > 0 Then
            Loc_WritPageNo += 1
            If Loc_WritPageNo > Loc_MyPageCNT Then
                Loc_ReadPageNo = 0
                Loc_WritPageNo = 0
                txtBlinkMsg.Text = ""
            Else
                ToolStripStatusLblMsg.Text = Loc_MSG_02 & Loc_WritPageNo.ToString
                ' Each page is sent from its own string in G_KEIHOUCTLPERCENT, which btnOK packed
                ' before the first send.
                strSendCMD = DoMakeCMD_E101ACW(Loc_WritPageNo, G_KEIHOUCTLPERCENT(Loc_WritPageNo))
                Call DoSetQueueVelmeLinCMDREQ_OnlyOne(strSendCMD)
                Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
                tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_INTERVAL
                tmrWaitTimeOut.Enabled = True
            End If
        End If

        'メッセージ終了？
        If Loc_ReadPageNo > 0 Or Loc_WritPageNo > 0 Then
        Else
            'データ送信ルーチン　許可フラグ
            G_SendRoutineEnableFlag = 1

            'テキスト表示(処理中メッセージ表示)を止める
            ToolStripStatusLblMsg.Text = ""
            ' Runs only once both page counters are 0, meaning every page has been handled. It
            ' re-enables the send routine and the controls.
            Call DoControlOnOff(True)
        End If

    End Sub

#End Region

#Region "特定処理"

    Private Sub DoDispONWaitMessage()

        txtBlinkMsg.Text = G_MSG_PROCESSING_MSG
        txtBlinkMsg.Visible = True
        tmrBlink.Enabled = True
        ' Refresh paints the message immediately, because the combo-filling loop that follows
        ' blocks the UI thread.
        txtBlinkMsg.Refresh()

    End Sub

    Private Sub DoDispOFWaitMessage()

        tmrBlink.Enabled = False
        txtBlinkMsg.Text = ""
        txtBlinkMsg.Visible = False

    End Sub

    ''' <summary>
    ''' Affects only the channel combos, the page list, OK, Cancel and the refresh button. The
    ''' common combo and the all-set buttons stay enabled.
    ''' </summary>
    Private Sub DoControlOnOff(ByVal bOnOff As Boolean)

        Dim intWKCHNO As Integer

        For intWKCHNO = 1 To C_COMBO_CTL_CNT
            Loc_cmbCTL(intWKCHNO).Enabled = bOnOff
        Next

        cmbPAGENO.Enabled = bOnOff
        btnOK.Enabled = bOnOff
        btnCancel.Enabled = bOnOff
        btnGetNewVal.Enabled = bOnOff

    End Sub

    Private Sub DoSwitchingLanguage()

        ' Language 0 keeps the Japanese text from the designer and the field initialisers. Other
        ' languages must have their GL_ values set by the next call before they are copied.
        If G_Language = 0 Then Exit Sub

        '定数設定
        Call DoLanguageWORD_FrmKEIHOUControlPercent()

        'ラベル
        Me.Text = GL_TITLE

        Me.lbl01.Text = GL_lbl01
        Me.lbl02.Text = GL_lbl02
        Me.lbl03.Text = GL_lbl03
        Me.lbl04.Text = GL_lbl04

        Me.btnGetNewVal.Text = GL_btnGetNewVal

        Me.btnCancel.Text = GL_btnCancel
        Me.btnOK.Text = GL_btnOK

        Me.btnAllSet.Text = GL_btnAllSet
        Me.btnAllCONT.Text = GL_btnAllCONT
        Me.btnAllSTOP.Text = GL_btnAllSTOP

        'アウトメッセージ
        Loc_MSG_01 = GL_MSG_01
        Loc_MSG_02 = GL_MSG_02
        Loc_MSG_END01 = GL_MSG_END01
        Loc_MSG_END02 = GL_MSG_END02
        Loc_MSG_END03 = GL_MSG_END03

    End Sub

#End Region

End Class
