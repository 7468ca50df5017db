''' <summary>
''' Edits a grid of 24 ON/OFF buttons per page, for up to 12 pages, where each page is stored as a
''' string of digit characters in Loc_KEIHOUCTL, copied from G_KEIHOUCTL at load. Only the shown
''' page is decoded into Loc_CurrentPageOnOff; clicks toggle that array, and a page change first
''' packs the array back into the old page's string and then decodes the new one. OK writes the
''' strings back to G_KEIHOUCTL and saves them, while Get starts a read; each then queues a command
''' for page 1. tmrWaitTimeOut waits for the queue to drain and for a response or timeout, then
''' queues the next page until every page is done. Control arrays are 1-based and index 0 is never
''' used.
''' </summary>
Public Class FrmKEIHOUCTLOnOF

    ''' <summary>
    ''' Buttons per page, and the shortest page string that is decoded character by character; a
    ''' shorter string decodes as all OFF.
    ''' </summary>
    Const C_BUTTON_ONOFF_CNT As Integer = 24
    ''' <summary>
    ''' Filled by DoButtonWARIATE with btn01..btn24 at indices 1-24, so every loop over it runs from
    ''' 1.
    ''' </summary>
    Dim Loc_btnONOFF() As Button

    Const C_LABEL_CH_CNT As Integer = 8
    Dim Loc_lblCHNO() As Label


    ''' <summary>
    ''' Page on screen, 1-based, so it equals the combo index plus 1; any value outside
    ''' 1..Loc_MyPageCNT is reset to 1 before use.
    ''' </summary>
    Dim Loc_PageNo As Integer = 1       'Combo
    ''' <summary>
    ''' A nonzero value means a read sequence is running and names the page being read; zero means
    ''' no read is running, and the timer tick uses this and Loc_WritPageNo to pick its next step
    ''' and error text.
    ''' </summary>
    Dim Loc_ReadPageNo As Integer = 0   'Read中PageNo
    Dim Loc_WritPageNo As Integer = 0   'Writing中PageNo

    ''' <summary>
    ''' Indices 1-24 hold the shown page; 0 is drawn as OFF and any nonzero value as ON, so a "2"
    ''' read from a string shows ON and packs back as "1".
    ''' </summary>
    Dim Loc_CurrentPageOnOff(24) As Integer       '最新の状態

    ''' <summary>
    ''' Working copy indexed 1-12; it reaches G_KEIHOUCTL only when OK is pressed.
    ''' </summary>
    Dim Loc_KEIHOUCTL(12) As String
    ''' <summary>
    ''' Page count derived from G_NumKOKI at load, with 8 entries per page and a cap of 12.
    ''' </summary>
    Dim Loc_MyPageCNT As Integer

    Dim Loc_BUTTON_BACKCOLOR_OF As System.Drawing.Color = System.Drawing.Color.Black
    Dim Loc_BUTTON_BACKCOLOR_ON As System.Drawing.Color = System.Drawing.Color.FromArgb(0, 0, 200)

    Dim Loc_BUTTON_FORECOLOR_OF As System.Drawing.Color = System.Drawing.Color.White
    Dim Loc_BUTTON_FORECOLOR_ON As System.Drawing.Color = System.Drawing.Color.White

    Dim C_ON As String = "ON"
    Dim C_OF As String = "OFF"

    Const C_BUTTON_CONTENTS_OF As Integer = 0
    Const C_BUTTON_CONTENTS_ON As Integer = 1

    ''' <summary>
    ''' Compared in the timer tick with the received sequence count; a larger received count is
    ''' taken as a response.
    ''' </summary>
    Dim Loc_STXETXSeqCnt As Integer    'ControlOFF時のSeq
    ''' <summary>
    ''' Compared the same way with the protocol's ack flag.
    ''' </summary>
    Dim Loc_AKFlag As Integer

    ''' <summary>
    ''' The first wait after a user action lasts 1000 ms; later pages poll every 100 ms.
    ''' </summary>
    Const C_WAITRCVORTIMEOUT_1STINTERVAL As Integer = 1000
    Const C_WAITRCVORTIMEOUT_INTERVAL As Integer = 100
    Const C_WAITRCVORTIMEOUTCNT As Integer = 80
    ''' <summary>
    ''' Reset to 80 each time a command is queued, and tested in the timer tick together with the
    ''' protocol timeout.
    ''' </summary>
    Dim Loc_WaitRcvorTimeoutCNT As Integer = 0

    Dim Loc_MSG_01 As String = "読込中....ページ:"
    Dim Loc_MSG_02 As String = "書込中....ページ:"

    Dim Loc_MSG_END01 As String = "データ取得に失敗しました。"
    Dim Loc_MSG_END02 As String = "データ書込に失敗しました。"
    Dim Loc_MSG_END03 As String = "データ処理に失敗しました。"

    ''' <summary>
    ''' Toggles the flag: 0 becomes 1 and any other value becomes 0; only this button is repainted,
    ''' and the page string is updated later on a page change or OK.
    ''' </summary>
    Private Sub DoOnOffProc(ByVal intButtonNo As Integer)
        If Loc_CurrentPageOnOff(intButtonNo) = 0 Then
            Loc_CurrentPageOnOff(intButtonNo) = 1
        Else
            Loc_CurrentPageOnOff(intButtonNo) = 0
        End If
        DoDispPageOnOffInf_Sub(intButtonNo)
    End Sub

    '最新のON/OFF状態を文字列から変換作成
    Private Sub DoSetInfCurrentPageOnOff()
        ' During Load this runs before Loc_MyPageCNT is set, so the count is still 0 and the test
        ' is true; the reset gives page 1, which Load has already chosen.
        If Loc_PageNo < 1 Or Loc_PageNo > Loc_MyPageCNT Then
            Loc_PageNo = 1
        End If
        Dim intButtonNo As Integer
        Dim intLEN As Integer = Loc_KEIHOUCTL(Loc_PageNo).Length
        ' Example: "1010" followed by 20 zeros gives button 1 ON, button 2 OFF and button 3 ON;
        ' characters past the 24th are ignored, and non-digit characters give 0, which is OFF.
        If intLEN < C_BUTTON_ONOFF_CNT Then
            For intButtonNo = 1 To C_BUTTON_ONOFF_CNT
                Loc_CurrentPageOnOff(intButtonNo) = 0
            Next
        Else
            For intButtonNo = 1 To C_BUTTON_ONOFF_CNT
                Loc_CurrentPageOnOff(intButtonNo) = Val(Loc_KEIHOUCTL(Loc_PageNo).Substring(intButtonNo - 1, 1))
            Next
        End If

    End Sub

    ''' <summary>
    ''' DoControlWARIATE must run first, because the display routines index the label and button
    ''' arrays it fills.
    ''' </summary>
    Private Sub DoInitScreen()
        DoControlWARIATE()

        DoSetBackColorButton()
        ToolStripStatusLblMsg.Text = ""

        txtBlinkMsg.Text = ""
        cmbPAGENO.Items.Clear()
        Dim i As Integer
        For i = 1 To Loc_MyPageCNT
            cmbPAGENO.Items.Add("Page" & i.ToString("00"))
        Next

        ' Setting SelectedIndex raises SelectedIndexChanged, but the handler sees the same page
        ' number and returns, so no page swap happens; at least one page must exist, or setting
        ' the index on the empty combo fails.
        cmbPAGENO.SelectedIndex = Loc_PageNo - 1

        DoDispPageOnOffInf()
    End Sub

    Private Sub DoDispPageOnOffInf()
        Dim i As Integer
        Dim intCHNO As Integer
        Dim strCHNO As String

        If Loc_PageNo < 1 Or Loc_PageNo > Loc_MyPageCNT Then
            Loc_PageNo = 1
        End If

        ' Labels are numbered 8 per page; for page 2, intCHNO is 9 and the labels read CH09 to
        ' CH16.
        intCHNO = (Loc_PageNo - 1) * 8 + 1
        For i = 1 To 8
            strCHNO = "CH" & (intCHNO - 1 + i).ToString("00")
            Loc_lblCHNO(i).Text = strCHNO
        Next

        ' The buttons are always redrawn from Loc_CurrentPageOnOff, which holds all OFF when the
        ' string is shorter than 24 characters.
        '各ボタンの表示処理
        For i = 1 To C_BUTTON_ONOFF_CNT
            DoDispPageOnOffInf_Sub(i)
        Next
    End Sub

    Private Sub DoDispPageOnOffInf_Sub(ByVal intButtonNo As Integer)
        If Loc_CurrentPageOnOff(intButtonNo) = 0 Then
            Loc_btnONOFF(intButtonNo).BackColor = Loc_BUTTON_BACKCOLOR_OF
            Loc_btnONOFF(intButtonNo).ForeColor = Loc_BUTTON_FORECOLOR_OF
            Loc_btnONOFF(intButtonNo).Text = C_OF
        Else
            Loc_btnONOFF(intButtonNo).BackColor = Loc_BUTTON_BACKCOLOR_ON
            Loc_btnONOFF(intButtonNo).ForeColor = Loc_BUTTON_FORECOLOR_ON
            Loc_btnONOFF(intButtonNo).Text = C_ON
        End If

    End Sub

    ''' <summary>
    ''' Reads the page from the combo and packs the on-screen flags into that page's string; it
    ''' always returns 0, so OK goes on.
    ''' </summary>
    Private Function DoGetScreenData() As Integer

        Loc_PageNo = cmbPAGENO.SelectedIndex + 1
        Loc_KEIHOUCTL(Loc_PageNo) = DoGetCurPageInf(Loc_PageNo)

        Return 0
    End Function


    ''' <summary>
    ''' Builds one character per button from Loc_CurrentPageOnOff; for example, buttons 1 and 3 ON
    ''' give "101" followed by 21 zeros.
    ''' </summary>
    Private Function DoGetCurPageInf(ByVal intPageNo As Integer) As String
        Dim str As String = ""
        For intButtonNo As Integer = 1 To C_BUTTON_ONOFF_CNT
            If Loc_CurrentPageOnOff(intButtonNo) = 0 Then
                str = str + "0"
            Else
                str = str + "1"
            End If
        Next
        Return str
    End Function

    Private Sub DoSetBackColorButton()
    End Sub

    Private Sub DoControlWARIATE()
        ' ReDim takes upper bounds, giving 9 labels and 25 buttons so that indices 1-8 and 1-24
        ' are valid.
        ReDim Loc_lblCHNO(C_LABEL_CH_CNT)
        ReDim Loc_btnONOFF(C_BUTTON_ONOFF_CNT)

        DoLabelWARIATE()
        DoButtonWARIATE()
    End Sub

    ''' <summary>
    ''' The slot order gives label 1 the first channel of the page, matching the CHnn text set in
    ''' DoDispPageOnOffInf.
    ''' </summary>
    Private Sub DoLabelWARIATE()
        Dim i As Integer = 0

        i = i + 1
        Loc_lblCHNO(i) = lblCH01
        i = i + 1
        Loc_lblCHNO(i) = lblCH02
        i = i + 1
        Loc_lblCHNO(i) = lblCH03
        i = i + 1
        Loc_lblCHNO(i) = lblCH04
        i = i + 1
        Loc_lblCHNO(i) = lblCH05
        i = i + 1
        Loc_lblCHNO(i) = lblCH06
        i = i + 1
        Loc_lblCHNO(i) = lblCH07
        i = i + 1
        Loc_lblCHNO(i) = lblCH08

    End Sub

    ''' <summary>
    ''' Slot n holds btn(n), matching the number each click handler passes to DoOnOffProc.
    ''' </summary>
    Private Sub DoButtonWARIATE()
        Dim i As Integer = 0

        i = i + 1
        Loc_btnONOFF(i) = btn01
        i = i + 1
        Loc_btnONOFF(i) = btn02
        i = i + 1
        Loc_btnONOFF(i) = btn03
        i = i + 1
        Loc_btnONOFF(i) = btn04
        i = i + 1
        Loc_btnONOFF(i) = btn05
        i = i + 1
        Loc_btnONOFF(i) = btn06
        i = i + 1
        Loc_btnONOFF(i) = btn07
        i = i + 1
        Loc_btnONOFF(i) = btn08
        i = i + 1
        Loc_btnONOFF(i) = btn09
        i = i + 1
        Loc_btnONOFF(i) = btn10
        i = i + 1
        Loc_btnONOFF(i) = btn11
        i = i + 1
        Loc_btnONOFF(i) = btn12
        i = i + 1
        Loc_btnONOFF(i) = btn13
        i = i + 1
        Loc_btnONOFF(i) = btn14
        i = i + 1
        Loc_btnONOFF(i) = btn15
        i = i + 1
        Loc_btnONOFF(i) = btn16
        i = i + 1
        Loc_btnONOFF(i) = btn17
        i = i + 1
        Loc_btnONOFF(i) = btn18
        i = i + 1
        Loc_btnONOFF(i) = btn19
        i = i + 1
        Loc_btnONOFF(i) = btn20
        i = i + 1
        Loc_btnONOFF(i) = btn21
        i = i + 1
        Loc_btnONOFF(i) = btn22
        i = i + 1
        Loc_btnONOFF(i) = btn23
        i = i + 1
        Loc_btnONOFF(i) = btn24
    End Sub

    ''' <summary>
    ''' Runs however the form closes (Cancel, window close, or Me.Close), so the global send routine
    ''' is always switched back on.
    ''' </summary>
    Private Sub FrmKEIHOUCTLOnOF_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        '戻る処理
        G_SendRoutineEnableFlag = C_ENABLE
    End Sub

    ''' <summary>
    ''' The order matters: the strings are copied before decoding, and the page count is set before
    ''' DoInitScreen fills the combo.
    ''' </summary>
    Private Sub FrmKEIHOUCTLOnOF_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        Me.Icon = G_MyIcon
        DoCenterForm(Me)

        For i = 1 To 12
            Loc_KEIHOUCTL(i) = G_KEIHOUCTL(i)
        Next i

        Loc_PageNo = 1

        DoSetInfCurrentPageOnOff()

        ' Ceiling division by 8: G_NumKOKI 20 gives (20+7)\8 = 3 pages, 16 gives 2, and 0 gives 0.
        Loc_MyPageCNT = (G_NumKOKI + (C_BUTTON_ONOFF_CNT \ 3) - 1) \ (C_BUTTON_ONOFF_CNT \ 3)
        If Loc_MyPageCNT > 12 Then
            Loc_MyPageCNT = 12
        End If

        '言語設定 2011.11.14
        DoSwitchingLanguage()

        DoInitScreen()

        ' Blinks the message every 700 ms; the tick hides the box while its text is empty.
        tmrBlink.Interval = 700
        tmrBlink.Enabled = True

    End Sub

    Private Sub cmbPAGENO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPAGENO.SelectedIndexChanged
        Dim intNewPageNo As Integer

        intNewPageNo = cmbPAGENO.SelectedIndex + 1
        ' Skips both the programmatic selection in DoInitScreen and re-selecting the same page, so
        ' the shown flags are not re-packed and re-decoded for no reason.
        If intNewPageNo = Loc_PageNo Then
            Exit Sub
        End If

        DoComboChange(intNewPageNo)

    End Sub

    Private Sub DoComboChange(ByVal intNewPageNo As Integer)
        ' The old page must be packed before Loc_PageNo changes; otherwise the edits would be
        ' written into the new page's slot or lost.
        Loc_KEIHOUCTL(Loc_PageNo) = DoGetCurPageInf(Loc_PageNo)
        Loc_PageNo = intNewPageNo
        DoSetInfCurrentPageOnOff()
        DoDispPageOnOffInf()
    End Sub

    ''' <summary>
    ''' Only buttons that change are repainted.
    ''' </summary>
    Private Sub btnAllON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllON.Click
        Dim intI As Integer
        For intI = 1 To C_BUTTON_ONOFF_CNT
            If Loc_CurrentPageOnOff(intI) <> 1 Then
                Loc_CurrentPageOnOff(intI) = 1
                DoDispPageOnOffInf_Sub(intI)
            End If
        Next
    End Sub

    Private Sub btnAllOFF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllOFF.Click
        Dim intI As Integer
        For intI = 1 To C_BUTTON_ONOFF_CNT
            If Loc_CurrentPageOnOff(intI) <> 0 Then
                Loc_CurrentPageOnOff(intI) = 0
                DoDispPageOnOffInf_Sub(intI)
            End If
        Next
    End Sub


    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Dim intRtn As Integer
        Dim StrPageCTL As String
        Dim StrCMD As String

        intRtn = DoGetScreenData()
        If intRtn <> 0 Then
            Exit Sub
        End If

        ' The shown page is packed again just before the copy-out, so its latest clicks are
        ' included.
        Loc_KEIHOUCTL(Loc_PageNo) = DoGetCurPageInf(Loc_PageNo)

        Dim i As Integer
        ' Only the pages in use are copied back; global entries past Loc_MyPageCNT keep their
        ' values.
        For i = 1 To Loc_MyPageCNT
            G_KEIHOUCTL(i) = Loc_KEIHOUCTL(i)
        Next

        ' The save happens before the license check, so the values are stored locally even when
        ' the device write below is refused.
        DoSaveKEIHOUControl()

        ' A nonzero result stops here, leaving all controls enabled.
        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) <> 0 Then Exit Sub

        ' Controls stay disabled until the timer tick finishes the whole sequence or reports a
        ' timeout.
        DoControlOnOff(False)

        'プロトコル一括送信解除
        G_SendRoutineEnableFlag = C_DISABLE

        Loc_ReadPageNo = 0
        ' Only page 1 is queued here; tmrWaitTimeOut_Tick queues pages 2 onward one at a time.
        Loc_WritPageNo = 1

        ToolStripStatusLblMsg.Text = Loc_MSG_02 & Loc_WritPageNo.ToString()
        StrPageCTL = Loc_KEIHOUCTL(Loc_WritPageNo)
        StrCMD = DoMakeCMD_E101AFW2(Loc_WritPageNo, StrPageCTL)
        DoSetQueueVelmeLinCMDREQ_CheckMax(StrCMD)

        txtBlinkMsg.Text = G_MSG_WRITING_MSG
        txtBlinkMsg.Visible = True

        Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT

        tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_1STINTERVAL
        tmrWaitTimeOut.Enabled = True


    End Sub

    ''' <summary>
    ''' Reads every page from the device in turn; the results reach the screen only after the last
    ''' page is read.
    ''' </summary>
    Private Sub btnGetNewVal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetNewVal.Click
        '取得

        Dim intButtonNo As Integer

        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) <> 0 Then Exit Sub

        DoControlOnOff(False)

        'プロトコル一括送信解除
        G_SendRoutineEnableFlag = C_DISABLE


        ' Loc_WritPageNo is set to zero so that the timer tick follows only the read branch.
        Loc_ReadPageNo = 1
        Loc_WritPageNo = 0

        ToolStripStatusLblMsg.Text = Loc_MSG_01 & Loc_ReadPageNo.ToString()
        Dim StrCMD As String = DoMakeCMD_E101AFR(Loc_ReadPageNo)
        DoSetQueueVelmeLinCMDREQ_CheckMax(StrCMD)

        txtBlinkMsg.Text = G_MSG_READING_MSG
        txtBlinkMsg.Visible = True

        For intButtonNo = 1 To C_BUTTON_ONOFF_CNT
            Loc_btnONOFF(intButtonNo).Enabled = False
        Next


        Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT

        tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_1STINTERVAL
        tmrWaitTimeOut.Enabled = True

    End Sub

    ''' <summary>
    ''' Each handler passes its own button number, matching the slot filled in DoButtonWARIATE.
    ''' </summary>
    Private Sub btn01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn01.Click
        Dim intButtonNo As Integer = 1
        DoOnOffProc(intButtonNo)
    End Sub

    Private Sub btn02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn02.Click
        Dim intButtonNo As Integer = 2
        DoOnOffProc(intButtonNo)
    End Sub

    Private Sub btn03_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn03.Click
        Dim intButtonNo As Integer = 3
        DoOnOffProc(intButtonNo)
    End Sub

    Private Sub btn04_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn04.Click
        Dim intButtonNo As Integer = 4
        DoOnOffProc(intButtonNo)
    End Sub

    Private Sub btn05_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn05.Click
        Dim intButtonNo As Integer = 5
        DoOnOffProc(intButtonNo)
    End Sub

    Private Sub btn06_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn06.Click
        Dim intButtonNo As Integer = 6
        DoOnOffProc(intButtonNo)
    End Sub

    Private Sub btn07_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn07.Click
        Dim intButtonNo As Integer = 7
        DoOnOffProc(intButtonNo)
    End Sub

    Private Sub btn08_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn08.Click
        Dim intButtonNo As Integer = 8
        DoOnOffProc(intButtonNo)
    End Sub


    Private Sub btn09_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn09.Click
        Dim intButtonNo As Integer = 9
        DoOnOffProc(intButtonNo)
    End Sub

    Private Sub btn10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn10.Click
        Dim intButtonNo As Integer = 10
        DoOnOffProc(intButtonNo)
    End Sub

    Private Sub btn11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn11.Click
        Dim intButtonNo As Integer = 11
        DoOnOffProc(intButtonNo)
    End Sub

    Private Sub btn12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn12.Click
        Dim intButtonNo As Integer = 12
        DoOnOffProc(intButtonNo)
    End Sub

    Private Sub btn13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn13.Click
        Dim intButtonNo As Integer = 13
        DoOnOffProc(intButtonNo)
    End Sub

    Private Sub btn14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn14.Click
        Dim intButtonNo As Integer = 14
        DoOnOffProc(intButtonNo)
    End Sub

    Private Sub btn15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn15.Click
        Dim intButtonNo As Integer = 15
        DoOnOffProc(intButtonNo)
    End Sub

    Private Sub btn16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn16.Click
        Dim intButtonNo As Integer = 16
        DoOnOffProc(intButtonNo)
    End Sub

    Private Sub btn17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn17.Click
        Dim intButtonNo As Integer = 17
        DoOnOffProc(intButtonNo)
    End Sub

    Private Sub btn18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn18.Click
        Dim intButtonNo As Integer = 18
        DoOnOffProc(intButtonNo)
    End Sub

    Private Sub btn19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn19.Click
        Dim intButtonNo As Integer = 19
        DoOnOffProc(intButtonNo)
    End Sub

    Private Sub btn20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn20.Click
        Dim intButtonNo As Integer = 20
        DoOnOffProc(intButtonNo)
    End Sub

    Private Sub btn21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn21.Click
        Dim intButtonNo As Integer = 21
        DoOnOffProc(intButtonNo)
    End Sub

    Private Sub btn22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn22.Click
        Dim intButtonNo As Integer = 22
        DoOnOffProc(intButtonNo)
    End Sub

    Private Sub btn23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn23.Click
        Dim intButtonNo As Integer = 23
        DoOnOffProc(intButtonNo)
    End Sub

    Private Sub btn24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn24.Click
        Dim intButtonNo As Integer = 24
        DoOnOffProc(intButtonNo)
    End Sub

    ''' <summary>
    ''' With empty text the box stays hidden on every tick; otherwise its visibility flips each
    ''' tick.
    ''' </summary>
    Private Sub tmrBlink_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrBlink.Tick
        Dim blnFlgOnOff As Boolean
        If txtBlinkMsg.Text = "" Then
            txtBlinkMsg.Visible = False
            Exit Sub
        End If

        blnFlgOnOff = txtBlinkMsg.Visible
        If blnFlgOnOff = True Then
            txtBlinkMsg.Visible = False
        Else
            txtBlinkMsg.Visible = True
        End If
    End Sub

    Private Sub tmrWaitTimeOut_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrWaitTimeOut.Tick
        Dim intRcvAKorNaKCNT As Integer
        Dim intQueueCnt As Integer
        Dim StrCMD As String
        Dim strMSG As String
        Dim intVelmeLinAKFlag As Integer
        intQueueCnt = DoRetQueueCntVelmeLinCMDREQ()
        ' While commands are still queued, the timer keeps running and the tick is tried again
        ' after the current interval.
        If intQueueCnt > 0 Then Exit Sub

        tmrWaitTimeOut.Enabled = False

        intRcvAKorNaKCNT = G_ProtocolResult.DoGetReceived1SeqCnt()
        intVelmeLinAKFlag = G_ProtocolResult.intVelmeLinAKFlag

        ' A higher received sequence count or a higher ack flag than the stored values counts as a
        ' response, and the sequence goes on.
        If intRcvAKorNaKCNT > Loc_STXETXSeqCnt Then
            '応答あり
        ElseIf intVelmeLinAKFlag > Loc_AKFlag Then

        Else
            ' With no response and a receive timeout, the error for the current sequence is shown,
            ' the controls are re-enabled, and the sequence stops with the timer off.
            If G_ProtocolResult.DoIsVelmeLinRecvTimeOut() = True Then

                txtBlinkMsg.Text = ""

                If Loc_ReadPageNo > 0 Then
                    strMSG = Loc_MSG_END01
                ElseIf Loc_WritPageNo > 0 Then
                    strMSG = Loc_MSG_END02
                Else
                    strMSG = Loc_MSG_END03
                End If

                ToolStripStatusLblMsg.Text = strMSG

                '書込中....エラー
                MsgBox(strMSG, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)

                DoControlOnOff(True)


                Exit Sub
            End If
        End If

        ' With a nonzero protocol timeout and the counter at or below zero, the tick returns here
        ' with the timer already stopped.
        If G_ProtocolResult.DoGetVelmeLinTimeOut() > 0 AndAlso Loc_WaitRcvorTimeoutCNT <= 0 Then
            Exit Sub
        End If

        tmrWaitTimeOut.Enabled = False

        ' Clears leftover queued requests before the next page's command is queued.
        DoClearQueueVelmeLinCMDREQ()

        If Loc_ReadPageNo > 0 Then
            ' Copies the global entry for the page just requested into the working copy before
            ' moving to the next page.
            Loc_KEIHOUCTL(Loc_ReadPageNo) = G_KEIHOUCTL(Loc_ReadPageNo)

            Loc_ReadPageNo = Loc_ReadPageNo + 1

            If Loc_ReadPageNo > Loc_MyPageCNT Then
                Loc_ReadPageNo = 0
                ' After the last page, only the shown page is re-decoded and redrawn, and the
                ' pages read are then saved.
                Loc_KEIHOUCTL(Loc_PageNo) = G_KEIHOUCTL(Loc_PageNo)
                DoSetInfCurrentPageOnOff()
                DoDispPageOnOffInf()

                DoSaveKEIHOUControl()

                txtBlinkMsg.Text = ""

            Else
                ToolStripStatusLblMsg.Text = Loc_MSG_01 & Loc_ReadPageNo.ToString()
                StrCMD = DoMakeCMD_E101AFR(Loc_ReadPageNo)
                DoSetQueueVelmeLinCMDREQ_CheckMax(StrCMD)
                Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
                ' Later pages poll at 100 ms, since the first 1000 ms wait applies only to the
                ' command queued by the button.
                tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_INTERVAL
                tmrWaitTimeOut.Enabled = True
            End If

        End If

        If Loc_WritPageNo > 0 Then

            Dim StrPageCTL As String
            ' Example with 3 pages: OK queues page 1, and later ticks queue pages 2 and 3; the
            ' next tick takes the counter to 4, which is over the count, so it becomes 0.
            Loc_WritPageNo = Loc_WritPageNo + 1

            If Loc_WritPageNo > Loc_MyPageCNT Then

                Loc_WritPageNo = 0
                txtBlinkMsg.Text = ""

            Else
                ToolStripStatusLblMsg.Text = Loc_MSG_02 & Loc_WritPageNo.ToString()
                StrPageCTL = Loc_KEIHOUCTL(Loc_WritPageNo)
                StrCMD = DoMakeCMD_E101AFW2(Loc_WritPageNo, StrPageCTL)
                DoSetQueueVelmeLinCMDREQ_CheckMax(StrCMD)
                Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
                tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_INTERVAL
                tmrWaitTimeOut.Enabled = True
            End If
        End If

        ' While either sequence still has a page queued, the form stays busy.
        If Loc_ReadPageNo > 0 Or Loc_WritPageNo > 0 Then
            Exit Sub
        End If

        ' Both sequences are finished, so the controls come back and the status text is cleared.
        DoControlOnOff(True)
        ToolStripStatusLblMsg.Text = ""

        'プロトコル一括送信解除
        G_SendRoutineEnableFlag = C_DISABLE

    End Sub

    ''' <summary>
    ''' Switches the 24 buttons and OK, Cancel and Get together; the All ON and All OFF buttons and
    ''' the page combo are left as they are.
    ''' </summary>
    Private Sub DoControlOnOff(ByVal bOnOff As Boolean)
        Dim intI As Integer
        For intI = 1 To C_BUTTON_ONOFF_CNT
            Loc_btnONOFF(intI).Enabled = bOnOff
        Next

        btnOK.Enabled = bOnOff
        btnCancel.Enabled = bOnOff
        btnGetNewVal.Enabled = bOnOff

    End Sub

    Private Sub DoSwitchingLanguage()
        ' The Japanese texts come from the designer and the field defaults, so they need no
        ' override.
        If G_Language = C_LANG_JPN Then Exit Sub

        DoLanguageWORD_FrmKEIHOUCTLOnOF()

        Me.Text = GL_TITLE

        lbl01.Text = GL_lbl01
        lbl02.Text = GL_lbl02
        lbl03.Text = GL_lbl03
        btnGetNewVal.Text = GL_btnGetNewVal
        btnCancel.Text = GL_btnCancel
        btnOK.Text = GL_btnOK
        btnAllON.Text = GL_btnAllON
        btnAllOFF.Text = GL_btnAllOFF

        ' The status and error texts are replaced here too, so later messages built from these
        ' fields use the chosen language.
        Loc_MSG_01 = GL_MSG_01
        Loc_MSG_02 = GL_MSG_02

        Loc_MSG_END01 = GL_MSG_END01
        Loc_MSG_END02 = GL_MSG_END02
        Loc_MSG_END03 = GL_MSG_END03

    End Sub

End Class
