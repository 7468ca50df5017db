''' <summary>
''' Edits a table of ON/OFF settings split into pages and moves it to and from the device. Each page
''' is held in Loc_JUNJOCTL as a 48-character string of "0"/"1" and has eight channels. Load copies
''' the strings from G_JUNJOCTL and derives the page count from G_NumKOKI. The page on screen is
''' decoded into Loc_CurrentPageOnOff and painted on 48 buttons and eight channel labels. Clicks
''' change only that buffer, and it is encoded back when the page changes or on Submit. Submit and
''' Get Current Val queue one command per page, and tmrWaitTimeOut steps through the pages with the
''' controls locked and G_SendRoutineEnableFlag at 0.
''' </summary>
Public Class FrmJUNJOCONTROL
    ''' <summary>
    ''' Number of toggle buttons per page, and the length a page string must have to be decoded.
    ''' </summary>
    Const C_BUTTON_ONOFF_CNT As Integer = 48
    ''' <summary>
    ''' Slot i holds btn i once DoButtonWARIATE has run, and slot 0 stays empty; every paint routine
    ''' depends on that mapping, so DoControlWARIATE must run before any of them.
    ''' </summary>
    Dim Loc_btnONOFF() As Button

    Const C_LABEL_CH_CNT As Integer = 8
    ''' <summary>
    ''' Slot i holds lblCH i, and slot 0 stays empty; the label texts are rewritten on every page
    ''' change.
    ''' </summary>
    Dim Loc_lblCHNO() As Label

    ''' <summary>
    ''' 1-based page shown in cmbPAGENO; the display routines reset any value outside
    ''' 1..Loc_MyPageCNT to 1.
    ''' </summary>
    Dim Loc_PageNo As Integer = 1
    ''' <summary>
    ''' Nonzero only while a read sequence runs; btnOK_Click zeroes it when starting a write.
    ''' </summary>
    Dim Loc_ReadPageNo As Integer = 0   '表示量読込ページ
    ''' <summary>
    ''' Nonzero only while a write sequence runs; btnGetNewVal_Click zeroes it when starting a read,
    ''' so tmrWaitTimeOut_Tick advances just one of the two sequences.
    ''' </summary>
    Dim Loc_WritPageNo As Integer = 0   '表示量書込ページ

    ''' <summary>
    ''' Working buffer for the page on screen, indexed 1..48; 0 means OFF, and any other value is
    ''' painted and encoded as ON.
    ''' </summary>
    Dim Loc_CurrentPageOnOff(C_BUTTON_ONOFF_CNT) As Integer

    ''' <summary>
    ''' One 48-character string per page, indexed 1..10, with slot 0 unused; it holds the local copy
    ''' until Submit copies it back to G_JUNJOCTL.
    ''' </summary>
    Dim Loc_JUNJOCTL(10) As String

    Const C_BUTTON_CONTENTS_OF As Integer = 0
    Const C_BUTTON_CONTENTS_ON As Integer = 1

    ''' <summary>
    ''' Set in Load to ceiling(G_NumKOKI / 8) capped at 10, e.g. 20 channels give (20+7)\8 = 3
    ''' pages.
    ''' </summary>
    Dim Loc_MyPageCNT As Integer

    Dim Loc_BUTTON_BACKCOLOR_OF As Color = Color.Black
    Dim Loc_BUTTON_BACKCOLOR_ON As Color = Color.FromArgb(0, 0, 200)

    Dim Loc_BUTTON_FORECOLOR_OF As Color = Color.White
    Dim Loc_BUTTON_FORECOLOR_ON As Color = Color.White

    Dim C_ON As String = "ON"
    Dim C_OF As String = "OFF"

    '==送信データがこない場合のタイムアウト用
    Const C_WAITRCVORTIMEOUT_1STINTERVAL As Integer = 1000
    ''' <summary>
    ''' Tick period used after the first page of a sequence; with 80 ticks, each later page gets
    ''' about 80 x 100 ms = 8 s.
    ''' </summary>
    Const C_WAITRCVORTIMEOUT_INTERVAL As Integer = 100
    ''' <summary>
    ''' Ticks allowed per page before it is treated as finished; the first page waits up to 80 x
    ''' 1000 ms.
    ''' </summary>
    Const C_WAITRCVORTIMEOUTCNT As Integer = 80
    ''' <summary>
    ''' Counts down once per tick and is reloaded to 80 whenever a new page command is queued.
    ''' </summary>
    Dim Loc_WaitRcvorTimeoutCNT As Integer = 0
    '==END

    Dim Loc_MSG_01 As String = "読込中...ページ:"
    Dim Loc_MSG_02 As String = "書込中...ページ:"
    Dim Loc_MSG_END01 As String = ""    '書込、読込無事完了
    Dim Loc_MSG_END02 As String = ""    '書込、読込タイムアウト
    Dim Loc_MSG_END03 As String = ""    'その他のエラー

    'botton1個1個のイベントに書くのが煩わしい为以下のSUBで共通化
    Private Sub DoOnOffProc(ByVal intButtonNo As Integer)
        ' A click flips the buffer value; a nonzero value other than 1 (from a digit such as "2"
        ' in the page string) counts as ON here and becomes OFF.
        If Loc_CurrentPageOnOff(intButtonNo) = C_BUTTON_CONTENTS_OF Then
            Loc_CurrentPageOnOff(intButtonNo) = C_BUTTON_CONTENTS_ON
        Else
            Loc_CurrentPageOnOff(intButtonNo) = C_BUTTON_CONTENTS_OF
        End If

        Call DoDispPageOnOffInf_Sub(intButtonNo)
    End Sub

    Private Sub DoSetInfCurrentPageOnOff()  '現在ページのON OFF情報を作成
        ' During Load this runs before Loc_MyPageCNT is computed, so the count is still 0 and the
        ' check sets Loc_PageNo to 1, which it already is.
        If Loc_PageNo < 1 Or Loc_PageNo > Loc_MyPageCNT Then
            Loc_PageNo = 1
        End If

        ' A page string with fewer than 48 characters decodes to all OFF; a longer one uses only
        ' its first 48 characters.
        If Loc_JUNJOCTL(Loc_PageNo).Length < C_BUTTON_ONOFF_CNT Then
            For intI As Integer = 1 To C_BUTTON_ONOFF_CNT
                Loc_CurrentPageOnOff(intI) = 0
            Next
        Else
            For intI As Integer = 1 To C_BUTTON_ONOFF_CNT
                ' Character intI-1 feeds button intI, e.g. "10..." gives button 1 ON and button 2
                ' OFF; Val turns a non-digit into 0, i.e. OFF.
                Loc_CurrentPageOnOff(intI) = CInt(Val(Loc_JUNJOCTL(Loc_PageNo).Substring(intI - 1, 1)))
            Next
        End If
    End Sub

    Private Sub DoInitScreen()
        ' Binds the control arrays first, because every later paint indexes Loc_btnONOFF and
        ' Loc_lblCHNO.
        Call DoControlWARIATE()
        Call DoSetBackColorButton()
        ToolStripStatusLblMsg.Text = ""
        txtBlinkMsg.Text = ""
        cmbPAGENO.Items.Clear()

        For intI As Integer = 1 To Loc_MyPageCNT
            ' Items are "Page01".."PageNN", so item index = page number - 1.
            cmbPAGENO.Items.Add("Page" & intI.ToString("00"))
        Next
        ' Selecting the current page fires SelectedIndexChanged, but its handler sees the same
        ' page number and returns without reloading.
        cmbPAGENO.SelectedIndex = Loc_PageNo - 1

        Call DoDispPageOnOffInf()
    End Sub

    Private Sub DoDispPageOnOffInf()
        If Loc_PageNo < 1 Or Loc_PageNo > Loc_MyPageCNT Then
            Loc_PageNo = 1
        End If

        ' First channel number of the page, e.g. page 2 gives (2-1)*8+1 = 9, so the labels read
        ' CH09 to CH16.
        Dim i_CHNO As Integer = (Loc_PageNo - 1) * C_LABEL_CH_CNT + 1
        For intI As Integer = 1 To C_LABEL_CH_CNT
            Loc_lblCHNO(intI).Text = "CH" & (i_CHNO - 1 + intI).ToString("00")
        Next

        ' The buttons are always repainted from Loc_CurrentPageOnOff, which holds all OFF when the
        ' stored page string is shorter than 48 characters.
        For intI As Integer = 1 To C_BUTTON_ONOFF_CNT
            Call DoDispPageOnOffInf_Sub(intI)
        Next
    End Sub

    Private Sub DoDispPageOnOffInf_Sub(ByVal intButtonNo As Integer)
        ' Only the value 0 paints OFF; every other value paints ON in the blue back colour.
        If Loc_CurrentPageOnOff(intButtonNo) = C_BUTTON_CONTENTS_OF Then
            Loc_btnONOFF(intButtonNo).BackColor = Loc_BUTTON_BACKCOLOR_OF
            Loc_btnONOFF(intButtonNo).ForeColor = Loc_BUTTON_FORECOLOR_OF
            Loc_btnONOFF(intButtonNo).Text = C_OF
        Else
            Loc_btnONOFF(intButtonNo).BackColor = Loc_BUTTON_BACKCOLOR_ON
            Loc_btnONOFF(intButtonNo).ForeColor = Loc_BUTTON_FORECOLOR_ON
            Loc_btnONOFF(intButtonNo).Text = C_ON

        End If
    End Sub

    Private Function DoGetScreenData() As Integer
        '見えているPageNoを確定する处理
        Loc_PageNo = cmbPAGENO.SelectedIndex + 1

        Loc_JUNJOCTL(Loc_PageNo) = DoGetCurPageInf(Loc_PageNo)

        ' Always 0, so the check in btnOK_Click never stops the submit.
        Return 0
    End Function

    Private Function DoGetCurPageInf(ByVal intPageNo As Integer) As String
        Dim strRetVal As String = ""
        ' Encodes the on-screen buffer, not the page named by intPageNo, so callers must pass the
        ' page whose buffer is loaded; every result is exactly 48 characters.
        For intI As Integer = 1 To C_BUTTON_ONOFF_CNT
            If Loc_CurrentPageOnOff(intI) = C_BUTTON_CONTENTS_OF Then
                strRetVal = strRetVal & "0"
            Else
                strRetVal = strRetVal & "1"
            End If
        Next

        Return strRetVal
    End Function

    Private Sub DoSetBackColorButton()

    End Sub

    Private Sub DoControlWARIATE()
        ' Upper bounds 8 and 48 give one spare slot 0, so index i matches the control numbered i.
        ReDim Loc_lblCHNO(C_LABEL_CH_CNT)
        ReDim Loc_btnONOFF(C_BUTTON_ONOFF_CNT)
        Call DoLabelWARIATE()
        Call DoButtonWARIATE()
    End Sub

    Private Sub DoLabelWARIATE()
        Dim intPtr As Integer = 0

        intPtr = intPtr + 1
        Loc_lblCHNO(intPtr) = lblCH01
        intPtr = intPtr + 1
        Loc_lblCHNO(intPtr) = lblCH02
        intPtr = intPtr + 1
        Loc_lblCHNO(intPtr) = lblCH03
        intPtr = intPtr + 1
        Loc_lblCHNO(intPtr) = lblCH04
        intPtr = intPtr + 1
        Loc_lblCHNO(intPtr) = lblCH05
        intPtr = intPtr + 1
        Loc_lblCHNO(intPtr) = lblCH06
        intPtr = intPtr + 1
        Loc_lblCHNO(intPtr) = lblCH07
        intPtr = intPtr + 1
        Loc_lblCHNO(intPtr) = lblCH08
    End Sub

    Private Sub DoButtonWARIATE()
        Dim intPtr As Integer = 0

        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn01
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn02
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn03
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn04
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn05
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn06
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn07
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn08
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn09
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn10
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn11
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn12
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn13
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn14
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn15
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn16
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn17
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn18
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn19
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn20
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn21
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn22
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn23
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn24
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn25
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn26
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn27
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn28
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn29
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn30
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn31
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn32
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn33
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn34
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn35
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn36
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn37
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn38
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn39
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn40
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn41
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn42
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn43
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn44
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn45
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn46
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn47
        intPtr = intPtr + 1
        Loc_btnONOFF(intPtr) = btn48
    End Sub

    Private Sub FrmJUNJOCONTROL_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Restores the flag that a read or write sequence sets to 0, in case the form closes
        ' before the sequence ends.
        G_SendRoutineEnableFlag = 1
    End Sub

    Private Sub FrmJUNJOCONTROL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = G_MyIcon
        Call DoCenterForm(Me)

        For intI As Integer = 1 To 10
            ' Copies all ten strings, even when fewer pages are in use, so the unused pages are
            ' carried back unchanged on Submit.
            Loc_JUNJOCTL(intI) = G_JUNJOCTL(intI)
        Next

        Loc_PageNo = 1
        Call DoSetInfCurrentPageOnOff()

        ' Integer division rounds up to whole pages of 8 channels, e.g. 9 channels give 16\8 = 2
        ' pages; more than 80 channels are capped at 10 pages.
        Loc_MyPageCNT = (G_NumKOKI + C_LABEL_CH_CNT - 1) \ C_LABEL_CH_CNT
        If Loc_MyPageCNT > 10 Then
            Loc_MyPageCNT = 10
        End If

        ' Must run before DoInitScreen, because that routine and later messages use the texts this
        ' sets.
        Call DoSwitchingLanguage()
        Call DoInitScreen()
        '点滅メッセージタイマー
        tmrBlink.Interval = 700
        ' tmrBlink toggles txtBlinkMsg every 700 ms while it has text.
        tmrBlink.Enabled = True
    End Sub

    Private Sub cmbPAGENO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPAGENO.SelectedIndexChanged
        Dim intNewPageNo As Integer = cmbPAGENO.SelectedIndex + 1
        ' Ignores changes that select the page already shown, such as the programmatic selection
        ' in DoInitScreen.
        If intNewPageNo = Loc_PageNo Then
            Exit Sub
        End If

        Call DoComboChange(intNewPageNo)
    End Sub

    Private Sub DoComboChange(ByVal intNewPageNo As Integer)
        ' Files the old page's buffer before switching; without this, toggles made on the old page
        ' would be lost when the new page is decoded.
        Loc_JUNJOCTL(Loc_PageNo) = DoGetCurPageInf(Loc_PageNo)

        Loc_PageNo = intNewPageNo
        Call DoSetInfCurrentPageOnOff()
        Call DoDispPageOnOffInf()
    End Sub

    Private Sub btnAllON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllON.Click
        For intI As Integer = 1 To C_BUTTON_ONOFF_CNT
            ' Repaints only buttons whose value changes; values other than 0 and 1 are forced to
            ' exactly ON.
            If Loc_CurrentPageOnOff(intI) <> C_BUTTON_CONTENTS_ON Then
                Loc_CurrentPageOnOff(intI) = C_BUTTON_CONTENTS_ON
                Call DoDispPageOnOffInf_Sub(intI)
            End If
        Next
    End Sub

    Private Sub btnAllOFF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllOFF.Click
        For intI As Integer = 1 To C_BUTTON_ONOFF_CNT
            If Loc_CurrentPageOnOff(intI) <> C_BUTTON_CONTENTS_OF Then
                Loc_CurrentPageOnOff(intI) = C_BUTTON_CONTENTS_OF
                Call DoDispPageOnOffInf_Sub(intI)
            End If
        Next
    End Sub

    Private Sub btnGetNewVal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetNewVal.Click

        ' A nonzero license result stops the read before any control is locked or any command is
        ' queued.
        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) <> 0 Then
            Exit Sub
        End If

        '現在値取得
        Call DoControlOnOff(False)
        G_SendRoutineEnableFlag = 0
        Loc_ReadPageNo = 1
        Loc_WritPageNo = 0

        ToolStripStatusLblMsg.Text = Loc_MSG_01 & Loc_ReadPageNo.ToString
        ' Only page 1 is requested here; tmrWaitTimeOut_Tick queues the request for each later
        ' page after the previous one completes.
        Dim strRet As String = DoMakeCMD_AGR(Loc_ReadPageNo)
        Call DoSetQueueVelmeLinCMDREQ_CheckMax(strRet)

        txtBlinkMsg.Text = G_MSG_READING_MSG

        For intI As Integer = 1 To C_BUTTON_ONOFF_CNT
            Loc_btnONOFF(intI).Enabled = False
        Next

        '==送信データがこない場合のタイムアウト用
        Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
        ' The first page gets the 1000 ms tick period; later pages switch to 100 ms in
        ' tmrWaitTimeOut_Tick.
        tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_1STINTERVAL
        tmrWaitTimeOut.Enabled = True
        '==END
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Files the current page's buffer under the page selected in the combo before anything is
        ' copied out.
        Dim intRet As Integer = DoGetScreenData()
        If intRet <> 0 Then
            Exit Sub
        End If

        Loc_JUNJOCTL(Loc_PageNo) = DoGetCurPageInf(Loc_PageNo)

        ' Only pages 1..Loc_MyPageCNT are copied back; higher entries of G_JUNJOCTL keep the
        ' values they had.
        For intI As Integer = 1 To Loc_MyPageCNT
            G_JUNJOCTL(intI) = Loc_JUNJOCTL(intI)
        Next
        ' The save happens before the license check, so the settings are stored even when the
        ' device write below is refused.
        Call DoSaveJUNJOControl()

        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) <> 0 Then
            Exit Sub
        End If

        Call DoControlOnOff(False)
        G_SendRoutineEnableFlag = 0
        Loc_ReadPageNo = 0
        Loc_WritPageNo = 1

        ToolStripStatusLblMsg.Text = Loc_MSG_02 & Loc_WritPageNo.ToString

        ' Sends page 1 with its stored string; tmrWaitTimeOut_Tick sends pages 2..Loc_MyPageCNT
        ' one at a time.
        Dim strRet As String = DoMakeCMD_AGW(Loc_WritPageNo, Loc_JUNJOCTL(Loc_WritPageNo))
        Call DoSetQueueVelmeLinCMDREQ_CheckMax(strRet)

        txtBlinkMsg.Text = G_MSG_WRITING_MSG

        '==送信データがこない場合のタイムアウト用
        Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
        tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_1STINTERVAL
        tmrWaitTimeOut.Enabled = True
        '==END

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btn01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn01.Click
        ' Each handler passes its own button number, which must match the slot DoButtonWARIATE
        ' gives that button.
        Call DoOnOffProc(1)
    End Sub

    Private Sub btn02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn02.Click
        Call DoOnOffProc(2)
    End Sub

    Private Sub btn03_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn03.Click
        Call DoOnOffProc(3)
    End Sub

    Private Sub btn04_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn04.Click
        Call DoOnOffProc(4)
    End Sub

    Private Sub btn05_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn05.Click
        Call DoOnOffProc(5)
    End Sub

    Private Sub btn06_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn06.Click
        Call DoOnOffProc(6)
    End Sub

    Private Sub btn07_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn07.Click
        Call DoOnOffProc(7)
    End Sub

    Private Sub btn08_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn08.Click
        Call DoOnOffProc(8)
    End Sub

    Private Sub btn09_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn09.Click
        Call DoOnOffProc(9)
    End Sub

    Private Sub btn10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn10.Click
        Call DoOnOffProc(10)
    End Sub

    Private Sub btn11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn11.Click
        Call DoOnOffProc(11)
    End Sub

    Private Sub btn12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn12.Click
        Call DoOnOffProc(12)
    End Sub

    Private Sub btn13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn13.Click
        Call DoOnOffProc(13)
    End Sub

    Private Sub btn14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn14.Click
        Call DoOnOffProc(14)
    End Sub

    Private Sub btn15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn15.Click
        Call DoOnOffProc(15)
    End Sub

    Private Sub btn16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn16.Click
        Call DoOnOffProc(16)
    End Sub

    Private Sub btn17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn17.Click
        Call DoOnOffProc(17)
    End Sub

    Private Sub btn18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn18.Click
        Call DoOnOffProc(18)
    End Sub

    Private Sub btn19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn19.Click
        Call DoOnOffProc(19)
    End Sub

    Private Sub btn20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn20.Click
        Call DoOnOffProc(20)
    End Sub

    Private Sub btn21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn21.Click
        Call DoOnOffProc(21)
    End Sub

    Private Sub btn22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn22.Click
        Call DoOnOffProc(22)
    End Sub

    Private Sub btn23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn23.Click
        Call DoOnOffProc(23)
    End Sub

    Private Sub btn24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn24.Click
        Call DoOnOffProc(24)
    End Sub

    Private Sub btn25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn25.Click
        Call DoOnOffProc(25)
    End Sub

    Private Sub btn26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn26.Click
        Call DoOnOffProc(26)
    End Sub

    Private Sub btn27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn27.Click
        Call DoOnOffProc(27)
    End Sub

    Private Sub btn28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn28.Click
        Call DoOnOffProc(28)
    End Sub

    Private Sub btn29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn29.Click
        Call DoOnOffProc(29)
    End Sub

    Private Sub btn30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn30.Click
        Call DoOnOffProc(30)
    End Sub

    Private Sub btn31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn31.Click
        Call DoOnOffProc(31)
    End Sub

    Private Sub btn32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn32.Click
        Call DoOnOffProc(32)
    End Sub

    Private Sub btn33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn33.Click
        Call DoOnOffProc(33)
    End Sub

    Private Sub btn34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn34.Click
        Call DoOnOffProc(34)
    End Sub

    Private Sub btn35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn35.Click
        Call DoOnOffProc(35)
    End Sub

    Private Sub btn36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn36.Click
        Call DoOnOffProc(36)
    End Sub

    Private Sub btn37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn37.Click
        Call DoOnOffProc(37)
    End Sub

    Private Sub btn38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn38.Click
        Call DoOnOffProc(38)
    End Sub

    Private Sub btn39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn39.Click
        Call DoOnOffProc(39)
    End Sub

    Private Sub btn40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn40.Click
        Call DoOnOffProc(40)
    End Sub

    Private Sub btn41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn41.Click
        Call DoOnOffProc(41)
    End Sub

    Private Sub btn42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn42.Click
        Call DoOnOffProc(42)
    End Sub

    Private Sub btn43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn43.Click
        Call DoOnOffProc(43)
    End Sub

    Private Sub btn44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn44.Click
        Call DoOnOffProc(44)
    End Sub

    Private Sub btn45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn45.Click
        Call DoOnOffProc(45)
    End Sub

    Private Sub btn46_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn46.Click
        Call DoOnOffProc(46)
    End Sub

    Private Sub btn47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn47.Click
        Call DoOnOffProc(47)
    End Sub

    Private Sub btn48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn48.Click
        Call DoOnOffProc(C_BUTTON_ONOFF_CNT)
    End Sub

    Private Sub tmrBlink_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrBlink.Tick
        ' An empty message stays hidden; otherwise visibility flips on every tick, which makes the
        ' text blink.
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

    Private Sub tmrWaitTimeOut_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrWaitTimeOut.Tick
        ' The countdown runs on every tick, so a page is abandoned after 80 ticks even if the
        ' queue never empties.
        Loc_WaitRcvorTimeoutCNT = Loc_WaitRcvorTimeoutCNT - 1

        '受信ｵｰ･ｱｲﾄﾞﾙ
        If DoRetQueueCntVelmeLinCMDREQ() > 0 AndAlso Loc_WaitRcvorTimeoutCNT > 0 Then
            Exit Sub
        End If

        '==受信データがこない場合の終了処理
        tmrWaitTimeOut.Enabled = False
        ' Drops any commands still queued, e.g. after a timeout, so they cannot mix with the next
        ' page's command.
        Call DoClearQueueVelmeLinCMDREQ()

        If Loc_ReadPageNo > 0 Then
            ' Takes whatever G_JUNJOCTL holds for the page once the wait ends, whether the queue
            ' drained or the count ran out.
            Loc_JUNJOCTL(Loc_ReadPageNo) = G_JUNJOCTL(Loc_ReadPageNo)

            Loc_ReadPageNo = Loc_ReadPageNo + 1
            If Loc_ReadPageNo > Loc_MyPageCNT Then
                '順序制御読み込み完了
                Loc_ReadPageNo = 0

                ' Reloads the page on screen from G_JUNJOCTL, so its buffer and buttons show the
                ' values just read.
                Loc_JUNJOCTL(Loc_PageNo) = G_JUNJOCTL(Loc_PageNo)
                Call DoSetInfCurrentPageOnOff()
                Call DoDispPageOnOffInf()

                ' Stores the pages just read, like Submit does after editing.
                Call DoSaveJUNJOControl()

                txtBlinkMsg.Text = ""
            Else
                ToolStripStatusLblMsg.Text = Loc_MSG_01 & Loc_ReadPageNo.ToString
                Dim strRet As String = DoMakeCMD_AGR(Loc_ReadPageNo)
                Call DoSetQueueVelmeLinCMDREQ_CheckMax(strRet)

                Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
                ' Pages after the first use the 100 ms period, so their timeout is about 8 s.
                tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_INTERVAL
                tmrWaitTimeOut.Enabled = True
            End If
        End If

        If Loc_WritPageNo > 0 Then

            ' Pages advance whether or not the previous write drained from the queue, e.g. with 3
            ' pages the writes go 1, 2, 3 and then the counter resets to 0.
            Loc_WritPageNo = Loc_WritPageNo + 1

            If Loc_WritPageNo > Loc_MyPageCNT Then
                Loc_WritPageNo = 0
                txtBlinkMsg.Text = ""

            Else
                ToolStripStatusLblMsg.Text = Loc_MSG_02 & Loc_WritPageNo.ToString

                Dim strRet As String = DoMakeCMD_AGW(Loc_WritPageNo, Loc_JUNJOCTL(Loc_WritPageNo))
                Call DoSetQueueVelmeLinCMDREQ_CheckMax(strRet)

                Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
                tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_INTERVAL
                tmrWaitTimeOut.Enabled = True
            End If
        End If


        ' Returns while either sequence still has a page pending; the steps below run once, after
        ' the last page.
        If Loc_ReadPageNo > 0 Or Loc_WritPageNo > 0 Then
            Exit Sub
        End If

        ' Restores the flag cleared at the start of the sequence and unlocks the controls,
        ' including the 48 toggle buttons.
        G_SendRoutineEnableFlag = 1
        ToolStripStatusLblMsg.Text = ""
        Call DoControlOnOff(True)
    End Sub

    Private Sub DoControlOnOff(ByVal bOnOff As Boolean)
        For intI As Integer = 1 To C_BUTTON_ONOFF_CNT
            ' The same flag drives all 48 toggles and the page, OK, Cancel and Get Current Val
            ' controls, so a sequence locks out every edit and page change.
            Loc_btnONOFF(intI).Enabled = bOnOff
        Next

        cmbPAGENO.Enabled = bOnOff

        btnOK.Enabled = bOnOff
        btnCancel.Enabled = bOnOff
        btnGetNewVal.Enabled = bOnOff

    End Sub

    Private Sub DoSwitchingLanguage()
        ' With language 0, the texts set in the designer stay as they are; any other value
        ' switches the captions and progress messages to English.
        If G_Language = 0 Then  '日本語
            Exit Sub
        End If

        ' These prefixes are shown in the status bar with the page number appended, e.g.
        ' "Reading...Page:2".
        Loc_MSG_01 = "Reading...Page:"
        Loc_MSG_02 = "Writing...Page:"

        Me.Text = "Order Control Setting"       '順序制御設定
        lbl01.Text = "Stage 1"
        lbl02.Text = "Stage 2"
        lbl03.Text = "Stage 3"
        lbl04.Text = "Stage 4"
        lbl05.Text = "Stage 5"
        lbl06.Text = "Stage 6"

        btnGetNewVal.Text = "Get Current Val"   '現在値取得
        btnCancel.Text = "Exit"      '戻る
        btnOK.Text = "Submit"             '登録

    End Sub

End Class
