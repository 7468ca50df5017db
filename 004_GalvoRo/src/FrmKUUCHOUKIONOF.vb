' Edits and transfers ON/OFF settings for up to ten pages of eight channels each, with each page
' held as a string of '0'/'1' characters. On load the strings are copied from G_KUUCHOUKICTL, and
' the shown page is unpacked into an integer array that drives the eight buttons. Switching pages
' packs that array back into the page's string before the new page is unpacked. OK packs the
' current page, copies the strings back to the globals and saves them; unless debug mode or the
' license check stops it, it then writes each page to the device one command at a time, and the
' get button reads each page the same way. tmrWaitTimeOut ticks drive that page-by-page sequence,
' using Loc_ReadPageNo and Loc_WritPageNo as the state and holding G_SendRoutineEnableFlag at 0
' until the sequence ends.
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting
Imports Microsoft.VisualBasic.FileIO
Imports GalvoRo.ModVelmeLinProtocol
Imports GalvoRo.ModMessage
Imports GalvoRo.ModMakeVelmeLinCMD
Imports GalvoRo.ModVelmeLinCONTROL


Public Class FrmKUUCHOUKIONOF
    '▽↓2021/05/18 変更
    Private Const C_BUTTON_ONOFF_CNT As Integer = 8
    '△↑2021/05/18 変更
    Private Loc_btnONOFF() As System.Windows.Forms.Button

    '▽↓2021/05/18 変更
    Private Const C_LABEL_CH_CNT As Integer = 8
    '△↑2021/05/18 変更
    Private Loc_lblCHNO() As System.Windows.Forms.Label

    ''' <summary>
    ''' Current page, 1 to Loc_MyPageCNT; DoSetInfCurrentPageOnOff and DoDispPageOnOffInf reset it
    ''' to 1 when it falls outside that range.
    ''' </summary>
    Private Loc_PageNo As Integer = 1                       'ＤＢ上のページNO
    ''' <summary>
    ''' Loc_ReadPageNo and Loc_WritPageNo form the transfer state: each start sets one of them and
    ''' zeroes the other, it names the page whose command was last queued, and both at zero means no
    ''' transfer is running.
    ''' </summary>
    Private Loc_ReadPageNo As Integer = 0                   'リード中のページNO(0=リード中でない
    Private Loc_WritPageNo As Integer = 0                   'ライト中のページNO(0=ライト中でない
    '▽↓2021/05/18 変更
    Private Loc_CurrentPageOnOff(C_BUTTON_ONOFF_CNT) As Integer
    '△↑2021/05/18 変更
    Private Loc_KUUCHOUKICTL(10) As String                  '作業領域
    ''' <summary>
    ''' Channel count G_NumKOKI divided by 8 and rounded up, capped at 10 because the string array
    ''' holds pages 1 to 10; for example, 20 channels give (20+7)\8 = 3 pages.
    ''' </summary>
    Private Loc_MyPageCNT As Integer       'ページ数
    ''' <summary>
    ''' OFF buttons are drawn white on black, ON buttons white on dark blue.
    ''' </summary>
    Private Loc_BUTTON_BACKCOLOR_OF As System.Drawing.Color = Color.Black
    Private Loc_BUTTON_BACKCOLOR_ON As System.Drawing.Color = Color.FromArgb(0, 0, 200)
    Private Loc_BUTTON_FORECOLOR_OF As System.Drawing.Color = Color.White
    Private Loc_BUTTON_FORECOLOR_ON As System.Drawing.Color = Color.White
    Private C_ON As String = "ON"
    Private C_OF As String = "OFF"
    ''' <summary>
    ''' Values stored in Loc_CurrentPageOnOff; the painting and packing code treats any nonzero
    ''' value as ON.
    ''' </summary>
    Private Const C_BUTTON_CONTENTS_OF = 0
    Private Const C_BUTTON_CONTENTS_ON = 1
    ''' <summary>
    ''' Baseline reply count and acknowledgement flag; each transfer start sets both to 0, and the
    ''' timer treats a received count or flag above them as a reply.
    ''' </summary>
    Private Loc_STXETXSeqCnt As Integer         'ENQ送信時のSTX～ETX受信総数
    Private Loc_AKFlag As Integer               'ACK受信フラグ

    ''' <summary>
    ''' The first wait after a transfer starts is 1000 ms; each later page is polled every 100 ms.
    ''' </summary>
    Private Const C_WAITRCVORTIMEOUT_1STINTERVAL As Integer = 1000    'リード・ライト開始待ち間隔時間
    Private Const C_WAITRCVORTIMEOUT_INTERVAL As Integer = 100        'リード・ライト間隔時間
    Private Const C_WAITRCVORTIMEOUTCNT As Integer = 80     'データ受信TimeOutCnt待ち

    Private Loc_WaitRcvorTimeoutCNT As Integer = 0
    Private Loc_MSG_01 As String = "読込中....ページ:"
    Private Loc_MSG_02 As String = "書込中....ページ:"
    Private Loc_MSG_END01 As String = "データ取得に失敗しました。"
    Private Loc_MSG_END02 As String = "データ書込に失敗しました。"
    Private Loc_MSG_END03 As String = "データ処理に失敗しました。"

    ''' <summary>
    ''' Toggles one button's state, where 0 becomes 1 and any other value becomes 0, then repaints
    ''' only that button.
    ''' </summary>
    Private Sub DoOnOffProc(intButtonNo As Integer)
        If Loc_CurrentPageOnOff(intButtonNo) = 0 Then
            Loc_CurrentPageOnOff(intButtonNo) = 1
        Else
            Loc_CurrentPageOnOff(intButtonNo) = 0
        End If
        DoDispPageOnOffInf_Sub(intButtonNo)
    End Sub

    ''' <summary>
    ''' Unpacks the current page's string into Loc_CurrentPageOnOff, with character i setting button
    ''' i through Val. For example, '10100000' turns buttons 1 and 3 ON, a non-digit character gives
    ''' 0, and a digit such as '2' is kept as 2 and shown as ON. A string shorter than 8 characters
    ''' sets every button OFF, and characters past the eighth are ignored.
    ''' </summary>
    Private Sub DoSetInfCurrentPageOnOff()
        Dim i As Integer
        If Loc_PageNo < 1 Or Loc_PageNo > Loc_MyPageCNT Then
            Loc_PageNo = 1
        End If

        If Loc_KUUCHOUKICTL(Loc_PageNo).Length < C_BUTTON_ONOFF_CNT Then
            For i = 1 To C_BUTTON_ONOFF_CNT
                Loc_CurrentPageOnOff(i) = C_BUTTON_CONTENTS_OF
            Next
        Else
            For i = 1 To C_BUTTON_ONOFF_CNT
                Loc_CurrentPageOnOff(i) = CInt(Val(Loc_KUUCHOUKICTL(Loc_PageNo).Substring(i - 1, 1)))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Binds the control arrays first, because the label and button painting below indexes into
    ''' them, then lists pages as Page01, Page02 and so on. Setting SelectedIndex raises
    ''' SelectedIndexChanged, which returns at once because the index already matches Loc_PageNo.
    ''' </summary>
    Private Sub DoInitScreen()
        DoControlWARIATE()

        Me.ToolStripStatusLblMsg.Text = ""
        Me.txtBlinkMsg.Text = ""

        Me.cmbPAGENO.Items.Clear()
        For i As Integer = 1 To Loc_MyPageCNT
            Me.cmbPAGENO.Items.Add("Page" & i.ToString("00"))
        Next
        Me.cmbPAGENO.SelectedIndex = Loc_PageNo - 1
        DoDispPageOnOffInf()
    End Sub

    'DBから読んだ内容(Loc_PageNo)を画面に表示する
    Private Sub DoDispPageOnOffInf()
        Dim i As Integer
        Dim intBaseChNo As Integer
        Dim intChNo As Integer

        If Loc_PageNo < 1 Or Loc_PageNo > Loc_MyPageCNT Then
            Loc_PageNo = 1
        End If
        ' Labels number channels consecutively across pages; page 3 gives base 17 and labels CH17
        ' to CH24.
        intBaseChNo = (Loc_PageNo - 1) * C_LABEL_CH_CNT + 1
        For i = 1 To C_LABEL_CH_CNT
            intChNo = intBaseChNo - 1 + i
            Loc_lblCHNO(i).Text = "CH" & intChNo.ToString("00")
        Next

        ' The buttons are always repainted from Loc_CurrentPageOnOff, which holds all OFF when the
        ' stored string is shorter than 8 characters.
        For i = 1 To C_BUTTON_ONOFF_CNT
            DoDispPageOnOffInf_Sub(i)
        Next
    End Sub

    ''' <summary>
    ''' Paints one button from its stored state: 0 is OFF and any other value is ON.
    ''' </summary>
    Private Sub DoDispPageOnOffInf_Sub(intButtonNo As Integer)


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

    ''' <summary>
    ''' Takes the page from the combo and packs the shown states into that page's string; it always
    ''' returns 0, so the caller's failure check never stops OK.
    ''' </summary>
    Private Function DoGetScreenData() As Integer
        Loc_PageNo = Me.cmbPAGENO.SelectedIndex + 1
        Loc_KUUCHOUKICTL(Loc_PageNo) = DoGetCurPageInf(Loc_PageNo)

        Return 0
    End Function

    ''' <summary>
    ''' Packs the eight button states into an 8-character string, '0' for 0 and '1' for any other
    ''' value, in the layout DoSetInfCurrentPageOnOff reads; intPageNo plays no part in building it.
    ''' </summary>
    Private Function DoGetCurPageInf(intPageNo As Integer) As String
        Dim i As Integer
        Dim strRet As String = ""


        For i = 1 To C_BUTTON_ONOFF_CNT
            If Loc_CurrentPageOnOff(i) = 0 Then
                strRet = strRet & "0"
            Else
                strRet = strRet & "1"
            End If
        Next

        Return strRet
    End Function

    ''' <summary>
    ''' Resizes both arrays to indexes 0 to 8, then fills slots 1 to 8 with the designer controls;
    ''' this must run before any painting or DoControlOnOff call.
    ''' </summary>
    Private Sub DoControlWARIATE()
        '▽↓2021/05/18 変更
        ReDim Loc_lblCHNO(C_LABEL_CH_CNT)
        ReDim Loc_btnONOFF(C_BUTTON_ONOFF_CNT)
        '△↑2021/05/18 変更
        DoLabelWARIATE()
        DoButtonWARIATE()
    End Sub

    Private Sub DoLabelWARIATE()
        Dim i As Integer
        i = 0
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


    Private Sub DoButtonWARIATE()
        Dim i As Integer
        i = 0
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
    End Sub

    ''' <summary>
    ''' Sets G_SendRoutineEnableFlag back to 1 whenever the form closes, whatever state a transfer
    ''' left it in.
    ''' </summary>
    Private Sub FrmKUUCHOUKIONOF_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        '↓▽2017/11/12
        G_SendRoutineEnableFlag = 1
        '↑△2017/11/12
    End Sub

    ''' <summary>
    ''' The page strings are copied so that edits stay local until OK. DoSetInfCurrentPageOnOff runs
    ''' while Loc_MyPageCNT is still 0, so its range check resets the page to 1, the page already
    ''' chosen. Language texts are applied before DoInitScreen, and the blink timer starts last.
    ''' </summary>
    Private Sub FrmKUUCHOUKIONOF_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        Me.Icon = G_MyIcon
        DoCenterForm(Me)

        Dim i As Integer
        For i = 1 To 10
            Loc_KUUCHOUKICTL(i) = G_KUUCHOUKICTL(i)
        Next
        Loc_PageNo = 1
        DoSetInfCurrentPageOnOff()
        '▽↓2021/05/18 変更
        Loc_MyPageCNT = (G_NumKOKI + C_LABEL_CH_CNT - 1) \ C_LABEL_CH_CNT
        '△↑2021/05/18 変更
        If Loc_MyPageCNT > 10 Then
            Loc_MyPageCNT = 10
        End If
        DoSwitchingLanguage()

        DoInitScreen()
        Me.tmrBlink.Interval = 700
        Me.tmrBlink.Enabled = True
    End Sub

    ''' <summary>
    ''' Ignores events where the chosen page is already current, which covers the event raised while
    ''' DoInitScreen sets the index.
    ''' </summary>
    Private Sub cmbPAGENO_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbPAGENO.SelectedIndexChanged
        Dim intWkPageNo = Me.cmbPAGENO.SelectedIndex + 1
        If intWkPageNo = Loc_PageNo Then
            Exit Sub
        End If

        DoComboChange(intWkPageNo)
    End Sub

    ''' <summary>
    ''' The outgoing page's states are packed into its string before Loc_PageNo changes; without
    ''' this step, edits on the old page would be lost once the new page is unpacked and shown.
    ''' </summary>
    Private Sub DoComboChange(ByVal intNewPageNo As Integer)

        Loc_KUUCHOUKICTL(Loc_PageNo) = DoGetCurPageInf(Loc_PageNo)
        Loc_PageNo = intNewPageNo
        DoSetInfCurrentPageOnOff()

        DoDispPageOnOffInf()
    End Sub

    ''' <summary>
    ''' Sets all eight states to 1, repainting only the buttons whose value was not already 1.
    ''' </summary>
    Private Sub btnAllON_Click(sender As Object, e As System.EventArgs) Handles btnAllON.Click
        For i As Integer = 1 To C_BUTTON_ONOFF_CNT
            If Loc_CurrentPageOnOff(i) <> 1 Then
                Loc_CurrentPageOnOff(i) = 1
                DoDispPageOnOffInf_Sub(i)
            End If
        Next
    End Sub

    Private Sub btnAllOFF_Click(sender As Object, e As System.EventArgs) Handles btnAllOFF.Click
        For i As Integer = 1 To C_BUTTON_ONOFF_CNT
            If Loc_CurrentPageOnOff(i) <> 0 Then
                Loc_CurrentPageOnOff(i) = 0
                DoDispPageOnOffInf_Sub(i)
            End If
        Next
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only pages 1 to Loc_MyPageCNT go back to G_KUUCHOUKICTL, and they are saved before the debug
    ''' and license checks, so an OK that stops there still keeps the edits. Otherwise the controls
    ''' are disabled, the send routine flag is cleared, and only the page 1 write is queued here;
    ''' tmrWaitTimeOut writes the remaining pages.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As System.EventArgs) Handles btnOK.Click
        Dim i As Integer
        Dim intRet As Integer
        Dim strWkCmd As String

        intRet = DoGetScreenData()
        If intRet <> 0 Then
            Exit Sub
        End If

        Loc_KUUCHOUKICTL(Loc_PageNo) = DoGetCurPageInf(Loc_PageNo)
        For i = 1 To Loc_MyPageCNT
            G_KUUCHOUKICTL(i) = Loc_KUUCHOUKICTL(i)
        Next
        DoSaveKUUCHOUKIControl()
        If G_Debug3 <> 0 Then
            Exit Sub
        End If

        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) <> 0 Then
            Exit Sub
        End If
        DoControlOnOff(False)
        '↓▽2017/11/13
        G_SendRoutineEnableFlag = 0
        '↑△2017/11/13

        Loc_ReadPageNo = 0
        Loc_WritPageNo = 1  'まず１ページ目を書き込む 以降9回まで繰り返し

        Loc_STXETXSeqCnt = 0
        Loc_AKFlag = 0

        Me.ToolStripStatusLblMsg.Text = Loc_MSG_02 & Loc_WritPageNo.ToString
        ' The write command carries the page number and that page's 8-character string.
        strWkCmd = DoMakeCMD_E101ONW(Loc_WritPageNo, Loc_KUUCHOUKICTL(Loc_WritPageNo))
        DoSetQueueVelmeLinCMDREQ_OnlyOne(strWkCmd)

        Me.txtBlinkMsg.Text = G_MSG_WRITING_MSG   'データ書込中.....
        Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
        Me.tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_1STINTERVAL  'WAIT（起動時は長め）

        Me.tmrWaitTimeOut.Enabled = True

    End Sub

    ''' <summary>
    ''' Starts a read of all pages in the same way as OK: only the page 1 read is queued here, and
    ''' the timer requests each later page.
    ''' </summary>
    Private Sub btnGetNewVal_Click(sender As Object, e As System.EventArgs) Handles btnGetNewVal.Click
        Dim strWkCmd As String

        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) <> 0 Then
            Exit Sub
        End If

        DoControlOnOff(False)
        '↓▽2017/11/13
        G_SendRoutineEnableFlag = 0
        '↑△2017/11/13

        Loc_ReadPageNo = 1  'まず１ページ目を読み込む 以降9回まで繰り返し
        Loc_WritPageNo = 0

        Loc_STXETXSeqCnt = 0
        Loc_AKFlag = 0

        Me.ToolStripStatusLblMsg.Text = Loc_MSG_01 & Loc_ReadPageNo.ToString
        strWkCmd = DoMakeCMD_E101ONR(Loc_ReadPageNo)
        DoSetQueueVelmeLinCMDREQ_OnlyOne(strWkCmd)
        Me.txtBlinkMsg.Text = G_MSG_READING_MSG   'データ読込中.....
        Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
        Me.tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_1STINTERVAL  'WAIT（起動時は長め）

        Me.tmrWaitTimeOut.Enabled = True

    End Sub

    Private Sub btn01_Click(sender As Object, e As System.EventArgs) Handles btn01.Click
        Dim intButtonNo As Integer = 1
        DoOnOffProc(intButtonNo)
    End Sub

    Private Sub btn02_Click(sender As Object, e As System.EventArgs) Handles btn02.Click
        Dim intButtonNo As Integer = 2
        DoOnOffProc(intButtonNo)
    End Sub

    Private Sub btn03_Click(sender As Object, e As System.EventArgs) Handles btn03.Click
        Dim intButtonNo As Integer = 3
        DoOnOffProc(intButtonNo)
    End Sub

    Private Sub btn04_Click(sender As Object, e As System.EventArgs) Handles btn04.Click
        Dim intButtonNo As Integer = 4
        DoOnOffProc(intButtonNo)
    End Sub

    Private Sub btn05_Click(sender As Object, e As System.EventArgs) Handles btn05.Click
        Dim intButtonNo As Integer = 5
        DoOnOffProc(intButtonNo)
    End Sub

    Private Sub btn06_Click(sender As Object, e As System.EventArgs) Handles btn06.Click
        Dim intButtonNo As Integer = 6
        DoOnOffProc(intButtonNo)
    End Sub

    Private Sub btn07_Click(sender As Object, e As System.EventArgs) Handles btn07.Click
        Dim intButtonNo As Integer = 7
        DoOnOffProc(intButtonNo)
    End Sub

    Private Sub btn08_Click(sender As Object, e As System.EventArgs) Handles btn08.Click
        Dim intButtonNo As Integer = 8
        DoOnOffProc(intButtonNo)
    End Sub

    ''' <summary>
    ''' Blinks the status text every 700 ms by toggling its visibility; empty text keeps the box
    ''' hidden, so clearing the text ends the blinking.
    ''' </summary>
    Private Sub tmrBlink_Tick(sender As Object, e As System.EventArgs) Handles tmrBlink.Tick
        If Me.txtBlinkMsg.Text = "" Then
            Me.txtBlinkMsg.Visible = False
        ElseIf Me.txtBlinkMsg.Visible = True Then
            Me.txtBlinkMsg.Visible = False
        Else
            Me.txtBlinkMsg.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Runs one step of the read or write sequence for each reply. While the command queue is not
    ''' empty, the timer keeps ticking and the step waits. Once the queue empties, the timer stops
    ''' and is restarted only when another page is queued.
    ''' </summary>
    Private Sub tmrWaitTimeOut_Tick(sender As Object, e As System.EventArgs) Handles tmrWaitTimeOut.Tick
        Dim WkintRecSeq As Integer
        Dim WkintAKFlag As Integer
        Dim strCMD As String
        Dim strMSG As String
        '▽↓2021/05/18 変更
        Dim i As Integer
        '△↑2021/05/18 変更

        'リード・ライトサブルーチンが起動中なら抜ける
        If DoRetQueueCntVelmeLinCMDREQ() > 0 Then
            Exit Sub
        End If

        Me.tmrWaitTimeOut.Enabled = False

        WkintRecSeq = G_ProtocolResult.DoGetReceived1SeqCnt()
        WkintAKFlag = G_ProtocolResult.intVelmeLinAKFlag

        ' Only a receive timeout with no reply count or acknowledgement above the baseline aborts;
        ' every other case moves on to the next page. The failure message depends on which
        ' transfer was running.
        If WkintRecSeq > Loc_STXETXSeqCnt Or WkintAKFlag > Loc_AKFlag Then
        Else
            If G_ProtocolResult.DoIsVelmeLinRecvTimeOut() Then
                Me.txtBlinkMsg.Text = ""
                If Loc_ReadPageNo > 0 Then
                    strMSG = Loc_MSG_END01
                ElseIf Loc_WritPageNo > 0 Then
                    strMSG = Loc_MSG_END02
                Else
                    strMSG = Loc_MSG_END03

                End If
                Me.ToolStripStatusLblMsg.Text = strMSG
                MsgBox(strMSG, MsgBoxStyle.Exclamation, Me.Text)

                ' The controls come back here, but G_SendRoutineEnableFlag stays 0 until a later
                ' transfer finishes or the form closes.
                DoControlOnOff(True)
                Exit Sub
            End If

        End If

        ' After the last page is read, all ten page strings are copied from the globals, the
        ' current page is reshown and the result is saved. For example, reading page 3 of 3 pages
        ' moves Loc_ReadPageNo to 4. Otherwise the next page read is queued at the 100 ms
        ' interval.
        If Loc_ReadPageNo > 0 Then

            ' The reply for this page is taken from G_KUUCHOUKICTL at the same index.
            Loc_KUUCHOUKICTL(Loc_ReadPageNo) = G_KUUCHOUKICTL(Loc_ReadPageNo)

            Loc_ReadPageNo = Loc_ReadPageNo + 1   'リード対象をインクリ
            If Loc_ReadPageNo > Loc_MyPageCNT Then
                Loc_ReadPageNo = 0
                Loc_WritPageNo = 0
                ' C_BUTTON_ONOFF_CNT + 2 equals 10, matching the ten page slots, only while the
                ' button count is 8.
                For i = 1 To C_BUTTON_ONOFF_CNT + 2
                    Loc_KUUCHOUKICTL(i) = G_KUUCHOUKICTL(i)
                Next
                'DB上の情報
                DoSetInfCurrentPageOnOff()
                'データを画面に表示する
                DoDispPageOnOffInf()
                '読込内容を退避する
                DoSaveKUUCHOUKIControl()
                Me.txtBlinkMsg.Text = ""
            Else
                Me.ToolStripStatusLblMsg.Text = Loc_MSG_01 & Loc_ReadPageNo.ToString

                strCMD = DoMakeCMD_E101ONR(Loc_ReadPageNo)
                DoSetQueueVelmeLinCMDREQ_OnlyOne(strCMD)
                Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
                Me.tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_INTERVAL  'WAIT
                Me.tmrWaitTimeOut.Enabled = True
            End If
        End If

        ' The write branch follows the same pattern with Loc_KUUCHOUKICTL as the source; finishing
        ' the last page only clears the state and the blinking text.
        If Loc_WritPageNo > 0 Then
            Loc_WritPageNo = Loc_WritPageNo + 1   'ライト対象をインクリ
            If Loc_WritPageNo > Loc_MyPageCNT Then

                Loc_ReadPageNo = 0
                Loc_WritPageNo = 0
                Me.txtBlinkMsg.Text = ""
            Else
                Me.ToolStripStatusLblMsg.Text = Loc_MSG_02 & Loc_WritPageNo.ToString

                strCMD = DoMakeCMD_E101ONW(Loc_WritPageNo, Loc_KUUCHOUKICTL(Loc_WritPageNo))
                DoSetQueueVelmeLinCMDREQ_OnlyOne(strCMD)
                Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT

                Me.tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_INTERVAL  'WAIT
                Me.tmrWaitTimeOut.Enabled = True
            End If

        End If

        ' A newly queued page leaves the rest of the work to a later tick; only when both counters
        ' are zero is the send routine re-enabled and the controls restored.
        If Loc_ReadPageNo > 0 Or Loc_WritPageNo > 0 Then
            Exit Sub
        End If

        '↓▽2017/11/03
        G_SendRoutineEnableFlag = 1
        '↑△2017/11/03
        Me.ToolStripStatusLblMsg.Text = ""
        DoControlOnOff(True)

    End Sub

    ''' <summary>
    ''' Enables or disables the eight toggle buttons, OK, Cancel and the get button together; All
    ''' ON, All OFF and the page combo are left unchanged.
    ''' </summary>
    Private Sub DoControlOnOff(ByVal bOnOff As Boolean)
        Dim i As Integer

        For i = 1 To C_BUTTON_ONOFF_CNT
            Loc_btnONOFF(i).Enabled = bOnOff
        Next

        Me.btnOK.Enabled = bOnOff
        Me.btnCancel.Enabled = bOnOff


        Me.btnGetNewVal.Enabled = bOnOff

    End Sub
    ''' <summary>
    ''' Language 0 keeps the designer texts; any other value loads translated texts and replaces the
    ''' form labels along with the progress and failure messages used during transfers.
    ''' </summary>
    Private Sub DoSwitchingLanguage()
        If G_Language = 0 Then
            Exit Sub
        End If
        DoLanguageWORD_FrmKUUCOUKIONOFF()
        Me.Text = GL_TITLE
        Me.lbl01.Text = GL_lbl01
        Me.btnGetNewVal.Text = GL_btnGetNewVal
        Me.btnAllON.Text = GL_btnAllON
        Me.btnAllOFF.Text = GL_btnAllOFF
        Me.btnCancel.Text = GL_btnCancel
        Me.btnOK.Text = GL_btnOK

        Loc_MSG_01 = GL_MSG_01
        Loc_MSG_02 = GL_MSG_02
        Loc_MSG_END01 = GL_MSG_END01
        Loc_MSG_END02 = GL_MSG_END02
        Loc_MSG_END03 = GL_MSG_END03
    End Sub
End Class
