' Edits and transfers per-channel start and end times for 4 seasons × 4 time zones. The form has
' 32 hour combos and 32 minute combos, and they show one channel at a time, chosen through
' cmbCHNO, from the Loc_StrEndHH and Loc_StrEndMI arrays. DoGetScreen_ByCHNO moves screen values
' into those arrays and DoChangeDispComboHHMI_ByCHNo moves them back out; Loc_CHNO records which
' channel the combos currently hold. Reading or writing runs as a chain: a button queues one ZNR
' or ZNW command for channel 1, and tmrWaitTimeOut_Tick polls the command queue and
' G_ProtocolResult, then queues the next channel until G_NumKOKI channels are done or a receive
' timeout stops it. While a chain runs, the controls are disabled and G_SendRoutineEnableFlag is
' 0; it returns to 1 when the chain completes normally or the form closes.
Imports GalvoRo.ModVelmeLinCONTROL
Imports GalvoRo.ModVelmeLinProtocol
Imports GalvoRo.ModDemandWatch
Imports GalvoRo.ModIF
Imports GalvoRo.ModLanguage

Partial Public Class FrmKISETUBETUTimeSet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies one channel's stored times into the 32 combo pairs. Hour values are used directly as
    ''' combo indexes, so the hour combos must list 0 to 23 in order. A stored hour outside that
    ''' range is reset to 0 in the array itself, not only on screen. Because this sets
    ''' SelectedIndex, each combo's SelectedIndexChanged handler fires for every selection that
    ''' actually changes.
    ''' </summary>
    Private Sub DoChangeDispComboHHMI_ByCHNo(ByVal intCHNo As Integer)
        Dim intIxLOOPCNT As Integer
        Dim intIxHH As Integer
        Dim intIxMM As Integer

        For intIxLOOPCNT = 1 To C_COMBOEACH_CNT
            If (Loc_StrEndHH(intCHNo, intIxLOOPCNT) < 0 Or Loc_StrEndHH(intCHNo, intIxLOOPCNT) > 23) Then
                Loc_StrEndHH(intCHNo, intIxLOOPCNT) = 0
            End If
            ' After the range check the hour is also a valid combo index, so an hour of 7 selects
            ' item 7.
            intIxHH = Loc_StrEndHH(intCHNo, intIxLOOPCNT)
            Loc_ComboHH(intIxLOOPCNT).SelectedIndex = intIxHH

        Next intIxLOOPCNT

        For intIxLOOPCNT = 1 To C_COMBOEACH_CNT
            ' DoRetIxByMinute gives a 1-based index, which becomes a 0-based combo index. For
            ' example, an index of 3 selects item 2, while 0 or 5 falls back to 1 and selects item
            ' 0.
            intIxMM = DoRetIxByMinute(Loc_StrEndMI(intCHNo, intIxLOOPCNT))
            If (intIxMM < 1 Or intIxMM > 4) Then
                intIxMM = 1
            End If
            Loc_ComboMI(intIxLOOPCNT).SelectedIndex = intIxMM - 1

        Next intIxLOOPCNT

    End Sub

    ''' <summary>
    ''' Maps the 0-based cmbCHNO selection to a 1-based channel and records it as the channel the
    ''' combos belong to. It then stores the screen into that channel's slots. It always returns 0;
    ''' btnOK_Click keeps the value but does not test it.
    ''' </summary>
    Private Function DoGetScreen() As Integer
        Dim intCHNo As Integer

        intCHNo = cmbCHNO.SelectedIndex + 1

        Loc_CHNO = intCHNo

        DoGetScreen_ByCHNO(intCHNo)

        Return 0

    End Function

    ''' <summary>
    ''' Reverse of DoChangeDispComboHHMI_ByCHNo: writes the combos into row intCHNo of Loc_StrEndHH
    ''' and Loc_StrEndMI. The caller must pass the channel the combos are currently showing,
    ''' otherwise one channel's edits are stored under another.
    ''' </summary>
    Private Sub DoGetScreen_ByCHNO(ByVal intCHNo As Integer)
        Dim intIxLOOPCNT As Integer
        Dim intIxHH As Integer
        Dim intIxMM As Integer


        For intIxLOOPCNT = 1 To C_COMBOEACH_CNT
            ' The hour index is stored as the hour value. A combo with no selection yields -1,
            ' which the range check on display turns back into 0.
            Loc_StrEndHH(intCHNo, intIxLOOPCNT) = Loc_ComboHH(intIxLOOPCNT).SelectedIndex

        Next intIxLOOPCNT

        For intIxLOOPCNT = 1 To C_COMBOEACH_CNT

            ' Converted back to the 1-based index that DoRetMinuteByIx takes; for example, minute
            ' item 2 becomes index 3.
            intIxMM = Loc_ComboMI(intIxLOOPCNT).SelectedIndex + 1

            Loc_StrEndMI(intCHNo, intIxLOOPCNT) = DoRetMinuteByIx(intIxMM)

        Next intIxLOOPCNT

    End Sub


    ''' <summary>
    ''' Builds the slot tables. ReDim to 32 gives indexes 0 to 32; slot 0 is never filled, so every
    ''' loop over the combos starts at 1. ReDim drops any earlier contents, so this must run before
    ''' any code that reads Loc_ComboHH or Loc_ComboMI.
    ''' </summary>
    Private Sub DoControlWARIATE()


        ReDim Loc_ComboHH(32)
        ReDim Loc_ComboMI(32)

        DoComboWARIATE()
    End Sub

    ''' <summary>
    ''' Fills the slots in season, time-zone, start/end order. For season s and time zone t, the
    ''' start combo goes at (s-1)*8 + (t-1)*2 + 1 and the end combo one after it. For example,
    ''' cmb23ST* lands at (2-1)*8 + (3-1)*2 + 1 = 13 and cmb23EN* at 14. The per-combo handlers and
    ''' the batch loop depend on this exact order.
    ''' </summary>
    Private Sub DoComboWARIATE()
        Dim intIxALLCTL As Integer

        intIxALLCTL = 0

        ' Each HH and MM combo of one time shares a slot number, so Loc_ComboHH(k) and
        ' Loc_ComboMI(k) always describe the same time.
        intIxALLCTL = intIxALLCTL + 1
        Loc_ComboHH(intIxALLCTL) = cmb11STHH
        Loc_ComboMI(intIxALLCTL) = cmb11STMM
        intIxALLCTL = intIxALLCTL + 1
        Loc_ComboHH(intIxALLCTL) = cmb11ENHH
        Loc_ComboMI(intIxALLCTL) = cmb11ENMM
        intIxALLCTL = intIxALLCTL + 1
        Loc_ComboHH(intIxALLCTL) = cmb12STHH
        Loc_ComboMI(intIxALLCTL) = cmb12STMM
        intIxALLCTL = intIxALLCTL + 1
        Loc_ComboHH(intIxALLCTL) = cmb12ENHH
        Loc_ComboMI(intIxALLCTL) = cmb12ENMM
        intIxALLCTL = intIxALLCTL + 1
        Loc_ComboHH(intIxALLCTL) = cmb13STHH
        Loc_ComboMI(intIxALLCTL) = cmb13STMM
        intIxALLCTL = intIxALLCTL + 1
        Loc_ComboHH(intIxALLCTL) = cmb13ENHH
        Loc_ComboMI(intIxALLCTL) = cmb13ENMM
        intIxALLCTL = intIxALLCTL + 1
        Loc_ComboHH(intIxALLCTL) = cmb14STHH
        Loc_ComboMI(intIxALLCTL) = cmb14STMM
        intIxALLCTL = intIxALLCTL + 1
        Loc_ComboHH(intIxALLCTL) = cmb14ENHH
        Loc_ComboMI(intIxALLCTL) = cmb14ENMM

        intIxALLCTL = intIxALLCTL + 1
        Loc_ComboHH(intIxALLCTL) = cmb21STHH
        Loc_ComboMI(intIxALLCTL) = cmb21STMM
        intIxALLCTL = intIxALLCTL + 1
        Loc_ComboHH(intIxALLCTL) = cmb21ENHH
        Loc_ComboMI(intIxALLCTL) = cmb21ENMM
        intIxALLCTL = intIxALLCTL + 1
        Loc_ComboHH(intIxALLCTL) = cmb22STHH
        Loc_ComboMI(intIxALLCTL) = cmb22STMM
        intIxALLCTL = intIxALLCTL + 1
        Loc_ComboHH(intIxALLCTL) = cmb22ENHH
        Loc_ComboMI(intIxALLCTL) = cmb22ENMM
        intIxALLCTL = intIxALLCTL + 1
        Loc_ComboHH(intIxALLCTL) = cmb23STHH
        Loc_ComboMI(intIxALLCTL) = cmb23STMM
        intIxALLCTL = intIxALLCTL + 1
        Loc_ComboHH(intIxALLCTL) = cmb23ENHH
        Loc_ComboMI(intIxALLCTL) = cmb23ENMM
        intIxALLCTL = intIxALLCTL + 1
        Loc_ComboHH(intIxALLCTL) = cmb24STHH
        Loc_ComboMI(intIxALLCTL) = cmb24STMM
        intIxALLCTL = intIxALLCTL + 1
        Loc_ComboHH(intIxALLCTL) = cmb24ENHH
        Loc_ComboMI(intIxALLCTL) = cmb24ENMM

        intIxALLCTL = intIxALLCTL + 1
        Loc_ComboHH(intIxALLCTL) = cmb31STHH
        Loc_ComboMI(intIxALLCTL) = cmb31STMM
        intIxALLCTL = intIxALLCTL + 1
        Loc_ComboHH(intIxALLCTL) = cmb31ENHH
        Loc_ComboMI(intIxALLCTL) = cmb31ENMM
        intIxALLCTL = intIxALLCTL + 1
        Loc_ComboHH(intIxALLCTL) = cmb32STHH
        Loc_ComboMI(intIxALLCTL) = cmb32STMM
        intIxALLCTL = intIxALLCTL + 1
        Loc_ComboHH(intIxALLCTL) = cmb32ENHH
        Loc_ComboMI(intIxALLCTL) = cmb32ENMM
        intIxALLCTL = intIxALLCTL + 1
        Loc_ComboHH(intIxALLCTL) = cmb33STHH
        Loc_ComboMI(intIxALLCTL) = cmb33STMM
        intIxALLCTL = intIxALLCTL + 1
        Loc_ComboHH(intIxALLCTL) = cmb33ENHH
        Loc_ComboMI(intIxALLCTL) = cmb33ENMM
        intIxALLCTL = intIxALLCTL + 1
        Loc_ComboHH(intIxALLCTL) = cmb34STHH
        Loc_ComboMI(intIxALLCTL) = cmb34STMM
        intIxALLCTL = intIxALLCTL + 1
        Loc_ComboHH(intIxALLCTL) = cmb34ENHH
        Loc_ComboMI(intIxALLCTL) = cmb34ENMM

        intIxALLCTL = intIxALLCTL + 1
        Loc_ComboHH(intIxALLCTL) = cmb41STHH
        Loc_ComboMI(intIxALLCTL) = cmb41STMM
        intIxALLCTL = intIxALLCTL + 1
        Loc_ComboHH(intIxALLCTL) = cmb41ENHH
        Loc_ComboMI(intIxALLCTL) = cmb41ENMM
        intIxALLCTL = intIxALLCTL + 1
        Loc_ComboHH(intIxALLCTL) = cmb42STHH
        Loc_ComboMI(intIxALLCTL) = cmb42STMM
        intIxALLCTL = intIxALLCTL + 1
        Loc_ComboHH(intIxALLCTL) = cmb42ENHH
        Loc_ComboMI(intIxALLCTL) = cmb42ENMM
        intIxALLCTL = intIxALLCTL + 1
        Loc_ComboHH(intIxALLCTL) = cmb43STHH
        Loc_ComboMI(intIxALLCTL) = cmb43STMM
        intIxALLCTL = intIxALLCTL + 1
        Loc_ComboHH(intIxALLCTL) = cmb43ENHH
        Loc_ComboMI(intIxALLCTL) = cmb43ENMM
        intIxALLCTL = intIxALLCTL + 1
        Loc_ComboHH(intIxALLCTL) = cmb44STHH
        Loc_ComboMI(intIxALLCTL) = cmb44STMM
        intIxALLCTL = intIxALLCTL + 1
        Loc_ComboHH(intIxALLCTL) = cmb44ENHH
        Loc_ComboMI(intIxALLCTL) = cmb44ENMM


    End Sub

    ''' <summary>
    ''' Sets back to 1 the send-enable flag that the read and write chains set to 0, including when
    ''' the form closes mid-chain or after a timeout.
    ''' </summary>
    Private Sub FrmKISETUBETUTimeSet_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        G_SendRoutineEnableFlag = 1
    End Sub
    Private Sub FrmKISETUBETUTimeSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Channel switches are ignored until tmrOneTime fires, so selector changes made during
        ' start-up do not run the save-and-redisplay in cmbCHNO_SelectedIndexChanged.
        Loc_EnableComboChange = False
        Icon = G_MyIcon
        ModDemandWatch.DoCenterForm(Me)

        ' The combos start out as channel 1, which matches the rule that the selector index plus
        ' one is the channel.
        Loc_CHNO = 1
        DoInit()

        ' The settings file is re-read only when G_IF_SimpleRegScreen is 0.
        If (G_IF_SimpleRegScreen = 0) Then
            ModSETTEIFileOpe.DoReadKISETUBETUJIKANTAI()
        End If

        DoSetToLocal()

        DoSwitchingLanguage()
        ' The blink timer is configured here but only started by DoDispONWaitMessage when a
        ' transfer begins.
        tmrBlink.Interval = 700

        tmrBlink.Enabled = False

        ' Defers DoInitScreen by 300 ms to tmrOneTime_Tick, after Load has returned.
        tmrOneTime.Interval = 300
        tmrOneTime.Enabled = True
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Saves the edited times, then writes them channel by channel. First the screen is pulled into
    ''' the current channel's slots, then DoGetFromLocal runs and the settings file is saved. The
    ''' file is therefore updated even when the debug flag or the license check stops the send. With
    ''' G_Debug3 non-zero, only the completion message in strRegComp appears and nothing is queued.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim intRetCode As Integer
        Dim strCMD As String
        Dim strRegComp As String
        strRegComp = "登録が完了しました。"

        intRetCode = DoGetScreen()
        DoGetFromLocal()

        ModSETTEIFileOpe.DoSaveKISETUBETUJIKANTAI()

        If (G_Debug3 <> 0) Then
            MsgBox(strRegComp, MsgBoxStyle.Information, Me.Text)
            Return
        End If

        ' A non-zero license result ends here, after the save but before any command is queued.
        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) <> 0 Then Return

        ' From here until the chain ends, the controls stay disabled and the send-enable flag
        ' stays 0.
        DoControlOnOff(False)
        G_SendRoutineEnableFlag = 0

        ' Read number 0 and write number 1 put tmrWaitTimeOut_Tick into write mode, starting at
        ' channel 1.
        Loc_ReadCHNo = 0

        Loc_WritCHNo = 1

        ' Baselines for the receive sequence count and the ACK flag; the timer treats any value
        ' above them as a reply.
        Loc_STXETXSeqCnt = 0
        Loc_AKFlag = 0

        ' The status shows the write message followed by the channel number, here 1.
        ToolStripStatusLblMsg.Text = Loc_MSG_02 & Loc_WritCHNo.ToString

        ' Only channel 1 is queued here; the timer queues each later channel after the previous
        ' one finishes.
        strCMD = DoMakeCMD_ZNW(Loc_WritCHNo, G_KISETUJIKANTAI(Loc_WritCHNo))

        ModQueueVelmeLinCMDREQ.DoSetQueueVelmeLinCMDREQ_OnlyOne(strCMD)

        txtBlinkMsg.Text = G_MSG_WRITING_MSG
        DoDispONWaitMessage()
        ' The first wait uses C_WAITRCVORTIMEOUT_1STINTERVAL; the timer switches to
        ' C_WAITRCVORTIMEOUT_INTERVAL for later channels.
        Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
        tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_1STINTERVAL
        tmrWaitTimeOut.Enabled = True

    End Sub

    ''' <summary>
    ''' Starts a read chain: read number 1 and write number 0 put the timer in read mode from
    ''' channel 1. Unlike btnOK_Click, nothing is saved first. When the chain finishes, DoSetToLocal
    ''' runs and the combos are redisplayed from the local arrays, replacing unsaved edits on
    ''' screen.
    ''' </summary>
    Private Sub btnGetNewVal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetNewVal.Click
        Dim intCHNo As Integer
        Dim strCMD As String

        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) <> 0 Then Return

        DoControlOnOff(False)

        G_SendRoutineEnableFlag = 0

        Loc_ReadCHNo = 1
        Loc_WritCHNo = 0

        Loc_STXETXSeqCnt = 0
        Loc_AKFlag = 0

        ToolStripStatusLblMsg.Text = Loc_MSG_01 & Loc_ReadCHNo.ToString

        strCMD = DoMakeCMD_ZNR(Loc_ReadCHNo)

        ModQueueVelmeLinCMDREQ.DoSetQueueVelmeLinCMDREQ_OnlyOne(strCMD)

        txtBlinkMsg.Text = G_MSG_READING_MSG
        DoDispONWaitMessage()
        Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
        tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_1STINTERVAL
        tmrWaitTimeOut.Enabled = True

    End Sub

    ''' <summary>
    ''' Applies the common hour and minute selections to every start time; the end-time button does
    ''' the same with flag 1.
    ''' </summary>
    Private Sub btnALLStartTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnALLStartTime.Click
        Dim intIxHOUR As Integer
        Dim intIxMIN As Integer

        intIxHOUR = cmbCommonHOUR.SelectedIndex
        intIxMIN = cmbCommonMIN.SelectedIndex

        DoStartEndTimeBatchOperation_Common(intIxHOUR, intIxMIN, 0)
    End Sub
    Private Sub btnALLEndTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnALLEndTime.Click
        Dim intIxHOUR As Integer
        Dim intIxMIN As Integer

        intIxHOUR = cmbCommonHOUR.SelectedIndex
        intIxMIN = cmbCommonMIN.SelectedIndex

        DoStartEndTimeBatchOperation_Common(intIxHOUR, intIxMIN, 1)
    End Sub

    ''' <summary>
    ''' Sets one side of all 16 season/time-zone rows to the same time. A flag of 0 picks the start
    ''' combo of each pair and any other value the end combo. Row n uses slot (n-1)*2 + 1 for start
    ''' or (n-1)*2 + 2 for end; for example, row 6 with the end flag gives 5*2 + 2 = 12, which is
    ''' cmb22EN*. Index values are copied straight across, so the common combos must list the same
    ''' items in the same order as the per-slot combos.
    ''' </summary>
    Private Sub DoStartEndTimeBatchOperation_Common(ByVal intIxHOUR As Integer, ByVal intIxMIN As Integer, ByVal intSTARTEBDFlag As Integer)
        Dim intStartIx As Integer
        Dim intEndIx As Integer
        Dim intIxLOOPCNT As Integer
        Dim intIxKI As Integer
        Dim intIxComboEach As Integer

        intStartIx = 1
        intEndIx = 16
        '最重要 combo数はｽﾀｰﾄｴﾝﾄﾞじ数でなく
        '時刻入力項目数なので
        '指数2か所を計算によりはじく(要は１とする事)

        If (intSTARTEBDFlag = 0) Then
            intIxComboEach = 1
        Else
            intIxComboEach = 2
        End If


        For intIxLOOPCNT = intStartIx To intEndIx
            intIxKI = (intIxLOOPCNT - 1) * 2 + intIxComboEach

            ' Each change raises that combo's SelectedIndexChanged, so DoComboHH runs for every
            ' slot whose selection actually changes.
            Loc_ComboHH(intIxKI).SelectedIndex = intIxHOUR
        Next intIxLOOPCNT

        For intIxLOOPCNT = intStartIx To intEndIx
            intIxKI = (intIxLOOPCNT - 1) * 2 + intIxComboEach

            ' Minutes are set in a second pass, so every hour handler has already run before any
            ' minute handler does.
            Loc_ComboMI(intIxKI).SelectedIndex = intIxMIN
        Next intIxLOOPCNT
    End Sub


    ''' <summary>
    ''' Switches the combos to another channel. The screen is saved under the old channel in
    ''' Loc_CHNO before Loc_CHNO is updated; reversing these steps would file the edits under the
    ''' new channel. For example, going from channel 1 to 3 stores the combos in row 1, then shows
    ''' row 3. Choosing the channel already shown does nothing.
    ''' </summary>
    Private Sub cmbCHNO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCHNO.SelectedIndexChanged
        Dim intCHNo As Integer
        Dim intIxCHNo As Integer

        ' Stays blocked until tmrOneTime_Tick has run DoInitScreen.
        If Loc_EnableComboChange = False Then Return

        intCHNo = Loc_CHNO

        intIxCHNo = cmbCHNO.SelectedIndex + 1

        If (intIxCHNo = intCHNo) Then
            Return
        End If

        DoGetScreen_ByCHNO(intCHNo)


        Loc_CHNO = intIxCHNo

        DoChangeDispComboHHMI_ByCHNo(intIxCHNo)

    End Sub
    ''' <summary>
    ''' Each handler passes its combo's fixed slot number from DoComboWARIATE to DoComboHH; the two
    ''' must stay in step. These handlers also fire when code sets SelectedIndex, as in the batch
    ''' buttons and channel switching.
    ''' </summary>
    Private Sub cmb11STHH_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb11STHH.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 1
        DoComboHH(intIxALLCTL)
    End Sub
    Private Sub cmb11ENHH_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb11ENHH.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 2
        DoComboHH(intIxALLCTL)
    End Sub
    Private Sub cmb12STHH_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb12STHH.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 3
        DoComboHH(intIxALLCTL)
    End Sub
    Private Sub cmb12ENHH_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb12ENHH.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 4
        DoComboHH(intIxALLCTL)
    End Sub
    Private Sub cmb13STHH_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb13STHH.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 5
        DoComboHH(intIxALLCTL)
    End Sub
    Private Sub cmb13ENHH_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb13ENHH.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 6
        DoComboHH(intIxALLCTL)
    End Sub
    Private Sub cmb14STHH_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb14STHH.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 7
        DoComboHH(intIxALLCTL)
    End Sub
    Private Sub cmb14ENHH_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb14ENHH.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 8
        DoComboHH(intIxALLCTL)
    End Sub
    Private Sub cmb21STHH_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb21STHH.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 9
        DoComboHH(intIxALLCTL)
    End Sub
    Private Sub cmb21ENHH_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb21ENHH.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 10
        DoComboHH(intIxALLCTL)
    End Sub
    Private Sub cmb22STHH_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb22STHH.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 11
        DoComboHH(intIxALLCTL)
    End Sub
    Private Sub cmb22ENHH_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb22ENHH.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 12
        DoComboHH(intIxALLCTL)
    End Sub
    Private Sub cmb23STHH_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb23STHH.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 13
        DoComboHH(intIxALLCTL)
    End Sub
    Private Sub cmb23ENHH_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb23ENHH.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 14
        DoComboHH(intIxALLCTL)
    End Sub
    Private Sub cmb24STHH_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb24STHH.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 15
        DoComboHH(intIxALLCTL)
    End Sub
    Private Sub cmb24ENHH_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb24ENHH.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 16
        DoComboHH(intIxALLCTL)
    End Sub
    Private Sub cmb31STHH_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb31STHH.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 17
        DoComboHH(intIxALLCTL)
    End Sub
    Private Sub cmb31ENHH_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb31ENHH.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 18
        DoComboHH(intIxALLCTL)
    End Sub
    Private Sub cmb32STHH_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb32STHH.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 19
        DoComboHH(intIxALLCTL)
    End Sub
    Private Sub cmb32ENHH_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb32ENHH.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 20
        DoComboHH(intIxALLCTL)
    End Sub
    Private Sub cmb33STHH_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb33STHH.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 21
        DoComboHH(intIxALLCTL)
    End Sub
    Private Sub cmb33ENHH_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb33ENHH.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 22
        DoComboHH(intIxALLCTL)
    End Sub
    Private Sub cmb34STHH_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb34STHH.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 23
        DoComboHH(intIxALLCTL)
    End Sub
    Private Sub cmb34ENHH_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb34ENHH.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 24
        DoComboHH(intIxALLCTL)
    End Sub
    Private Sub cmb41STHH_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb41STHH.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 25
        DoComboHH(intIxALLCTL)
    End Sub
    Private Sub cmb41ENHH_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb41ENHH.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 26
        DoComboHH(intIxALLCTL)
    End Sub
    Private Sub cmb42STHH_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb42STHH.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 27
        DoComboHH(intIxALLCTL)
    End Sub
    Private Sub cmb42ENHH_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb42ENHH.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 28
        DoComboHH(intIxALLCTL)
    End Sub
    Private Sub cmb43STHH_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb43STHH.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 29
        DoComboHH(intIxALLCTL)
    End Sub
    Private Sub cmb43ENHH_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb43ENHH.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 30
        DoComboHH(intIxALLCTL)
    End Sub
    Private Sub cmb44STHH_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb44STHH.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 31
        DoComboHH(intIxALLCTL)
    End Sub
    ''' <summary>
    ''' The last slot, 32nd in DoComboWARIATE's order, is passed as C_COMBOEACH_CNT rather than a
    ''' literal.
    ''' </summary>
    Private Sub cmb44ENHH_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb44ENHH.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = C_COMBOEACH_CNT
        DoComboHH(intIxALLCTL)
    End Sub

    ''' <summary>
    ''' The minute handlers use the same slot numbering and forward to DoComboMM.
    ''' </summary>
    Private Sub cmb11STMM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb11STMM.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 1
        DoComboMM(intIxALLCTL)
    End Sub
    Private Sub cmb11ENMM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb11ENMM.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 2
        DoComboMM(intIxALLCTL)
    End Sub
    Private Sub cmb12STMM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb12STMM.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 3
        DoComboMM(intIxALLCTL)
    End Sub
    Private Sub cmb12ENMM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb12ENMM.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 4
        DoComboMM(intIxALLCTL)
    End Sub
    Private Sub cmb13STMM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb13STMM.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 5
        DoComboMM(intIxALLCTL)
    End Sub
    Private Sub cmb13ENMM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb13ENMM.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 6
        DoComboMM(intIxALLCTL)
    End Sub
    Private Sub cmb14STMM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb14STMM.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 7
        DoComboMM(intIxALLCTL)
    End Sub
    Private Sub cmb14ENMM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb14ENMM.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 8
        DoComboMM(intIxALLCTL)
    End Sub
    Private Sub cmb21STMM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb21STMM.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 9
        DoComboMM(intIxALLCTL)
    End Sub
    Private Sub cmb21ENMM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb21ENMM.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 10
        DoComboMM(intIxALLCTL)
    End Sub
    Private Sub cmb22STMM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb22STMM.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 11
        DoComboMM(intIxALLCTL)
    End Sub
    Private Sub cmb22ENMM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb22ENMM.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 12
        DoComboMM(intIxALLCTL)
    End Sub
    Private Sub cmb23STMM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb23STMM.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 13
        DoComboMM(intIxALLCTL)
    End Sub
    Private Sub cmb23ENMM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb23ENMM.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 14
        DoComboMM(intIxALLCTL)
    End Sub
    Private Sub cmb24STMM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb24STMM.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 15
        DoComboMM(intIxALLCTL)
    End Sub
    Private Sub cmb24ENMM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb24ENMM.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 16
        DoComboMM(intIxALLCTL)
    End Sub
    Private Sub cmb31STMM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb31STMM.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 17
        DoComboMM(intIxALLCTL)
    End Sub
    Private Sub cmb31ENMM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb31ENMM.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 18
        DoComboMM(intIxALLCTL)
    End Sub
    Private Sub cmb32STMM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb32STMM.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 19
        DoComboMM(intIxALLCTL)
    End Sub
    Private Sub cmb32ENMM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb32ENMM.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 20
        DoComboMM(intIxALLCTL)
    End Sub
    Private Sub cmb33STMM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb33STMM.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 21
        DoComboMM(intIxALLCTL)
    End Sub
    Private Sub cmb33ENMM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb33ENMM.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 22
        DoComboMM(intIxALLCTL)
    End Sub
    Private Sub cmb34STMM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb34STMM.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 23
        DoComboMM(intIxALLCTL)
    End Sub
    Private Sub cmb34ENMM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb34ENMM.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 24
        DoComboMM(intIxALLCTL)
    End Sub
    Private Sub cmb41STMM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb41STMM.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 25
        DoComboMM(intIxALLCTL)
    End Sub
    Private Sub cmb41ENMM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb41ENMM.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 26
        DoComboMM(intIxALLCTL)
    End Sub
    Private Sub cmb42STMM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb42STMM.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 27
        DoComboMM(intIxALLCTL)
    End Sub
    Private Sub cmb42ENMM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb42ENMM.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 28
        DoComboMM(intIxALLCTL)
    End Sub
    Private Sub cmb43STMM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb43STMM.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 29
        DoComboMM(intIxALLCTL)
    End Sub
    Private Sub cmb43ENMM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb43ENMM.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 30
        DoComboMM(intIxALLCTL)
    End Sub
    Private Sub cmb44STMM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb44STMM.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = 31
        DoComboMM(intIxALLCTL)
    End Sub
    Private Sub cmb44ENMM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb44ENMM.SelectedIndexChanged
        Dim intIxALLCTL As Integer
        intIxALLCTL = C_COMBOEACH_CNT
        DoComboMM(intIxALLCTL)
    End Sub

    ''' <summary>
    ''' One-shot timer: it disables itself first so it runs once, then initialises the screen and
    ''' allows channel switching.
    ''' </summary>
    Private Sub tmrOneTime_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrOneTime.Tick

        tmrOneTime.Enabled = False

        DoInitScreen()

        Loc_EnableComboChange = True
    End Sub

    ''' <summary>
    ''' Toggles the wait message. Once the text is cleared, the tick hides the box and never shows
    ''' it again, which is how the chains stop the blinking without stopping this timer.
    ''' </summary>
    Private Sub tmrBlink_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrBlink.Tick
        If (txtBlinkMsg.Visible) Then
            txtBlinkMsg.Visible = False
        Else
            If (txtBlinkMsg.Text = "") Then Return
            txtBlinkMsg.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Drives both transfer chains. While the queue still holds the command, it returns and keeps
    ''' polling. Once the queue is empty, it stops itself and checks for a reply or a receive
    ''' timeout. It then advances whichever of Loc_ReadCHNo and Loc_WritCHNo is non-zero and queues
    ''' the next channel. After the last channel, both numbers are 0 and the controls and send flag
    ''' are restored.
    ''' </summary>
    Private Sub tmrWaitTimeOut_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrWaitTimeOut.Tick
        Dim intQueueCnt As Integer
        Dim intSTXCountRCV As Integer
        Dim intACKFlagSend As Integer

        Dim strCMD As String
        Dim strMSG As String

        intQueueCnt = ModQueueVelmeLinCMDREQ.DoRetQueueCntVelmeLinCMDREQ()

        ' Not sent yet; the timer stays enabled and checks again on the next tick.
        If (intQueueCnt > 0) Then
            Return
        End If

        tmrWaitTimeOut.Enabled = False

        ' The protocol layer's receive sequence count and ACK flag, compared with the baselines
        ' set when the chain started.
        intSTXCountRCV = G_ProtocolResult.DoGetReceived1SeqCnt()
        intACKFlagSend = G_ProtocolResult.intVelmeLinAKFlag

        ' A count or flag above its baseline means a reply arrived; the empty branch only skips
        ' the timeout test.
        If (intSTXCountRCV > Loc_STXETXSeqCnt Or intACKFlagSend > Loc_AKFlag) Then
        ElseIf (G_ProtocolResult.DoIsVelmeLinRecvTimeOut()) Then
            ' On a timeout, the text is cleared so the blinking ends and the message names the
            ' failed mode (read, write, or neither). The chain then stops with the controls
            ' re-enabled. G_SendRoutineEnableFlag is left at 0 here until FormClosed sets it.
            txtBlinkMsg.Text = ""

            If (Loc_ReadCHNo > 0) Then
                strMSG = Loc_MSG_END01
            ElseIf (Loc_WritCHNo > 0) Then
                strMSG = Loc_MSG_END02
            Else
                strMSG = Loc_MSG_END03

            End If
            ToolStripStatusLblMsg.Text = strMSG
            MsgBox(strMSG, MsgBoxStyle.Exclamation, Me.Text)
            DoControlOnOff(True)
            Return
        End If

        ' Reached on a reply, or when neither a reply nor a timeout is reported; either way the
        ' chain moves on. With G_NumKOKI = 3, channels 1, 2 and 3 are queued in turn; after
        ' channel 3 the number becomes 4, which ends the chain.
        If (Loc_ReadCHNo > 0) Then
            Loc_ReadCHNo = Loc_ReadCHNo + 1
            If (Loc_ReadCHNo > G_NumKOKI) Then
                Loc_ReadCHNo = 0
                Loc_WritCHNo = 0
                ' When the read chain is done, the local data is refreshed, the shown channel is
                ' redisplayed, and the settings file is saved.
                DoSetToLocal()
                DoChangeDispComboHHMI_ByCHNo(Loc_CHNO)

                ModSETTEIFileOpe.DoSaveKISETUBETUJIKANTAI()

                txtBlinkMsg.Text = ""
            Else


                ' For the next read, the status shows the channel, one ZNR command is queued for
                ' it, and the timer restarts at the regular interval.
                ToolStripStatusLblMsg.Text = Loc_MSG_01 & Loc_ReadCHNo.ToString
                strCMD = DoMakeCMD_ZNR(Loc_ReadCHNo)
                ModQueueVelmeLinCMDREQ.DoSetQueueVelmeLinCMDREQ_OnlyOne(strCMD)
                Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
                tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_INTERVAL
                tmrWaitTimeOut.Enabled = True
            End If
        End If

        ' Write mode mirrors the read branch, with no save at the end because btnOK_Click saved
        ' before sending. In read mode Loc_WritCHNo is 0, so this block is skipped.
        If (Loc_WritCHNo > 0) Then
            Loc_WritCHNo = Loc_WritCHNo + 1
            If (Loc_WritCHNo > G_NumKOKI) Then
                Loc_ReadCHNo = 0
                Loc_WritCHNo = 0
                txtBlinkMsg.Text = ""
            Else
                ToolStripStatusLblMsg.Text = Loc_MSG_02 & Loc_WritCHNo.ToString
                ' Each channel sends its own G_KISETUJIKANTAI entry.
                strCMD = DoMakeCMD_ZNW(Loc_WritCHNo, G_KISETUJIKANTAI(Loc_WritCHNo))
                ModQueueVelmeLinCMDREQ.DoSetQueueVelmeLinCMDREQ_OnlyOne(strCMD)
                Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
                tmrWaitTimeOut.Interval = C_WAITRCVORTIMEOUT_INTERVAL
                tmrWaitTimeOut.Enabled = True
            End If
        End If

        ' A chain still running has re-enabled the timer; only a finished chain falls through to
        ' restore the form.
        If (Loc_ReadCHNo > 0 Or Loc_WritCHNo > 0) Then
            Return
        End If

        G_SendRoutineEnableFlag = 1
        ToolStripStatusLblMsg.Text = ""
        DoControlOnOff(True)
    End Sub
    ''' <summary>
    ''' Toggles only the three action buttons and leaves the combos and channel selector alone,
    ''' unlike DoControlOnOff.
    ''' </summary>
    Private Sub DoControlEnableDisable(ByVal bOnOff As Boolean)
        btnGetNewVal.Enabled = bOnOff
        btnOK.Enabled = bOnOff
        btnCancel.Enabled = bOnOff
    End Sub
    ''' <summary>
    ''' Refresh repaints the message box at once instead of waiting for the next paint.
    ''' </summary>
    Private Sub DoDispONWaitMessage()
        txtBlinkMsg.Visible = True
        tmrBlink.Enabled = True
        txtBlinkMsg.Refresh()
    End Sub
    ''' <summary>
    ''' Stops the blink timer before hiding the box, so the box stays hidden.
    ''' </summary>
    Private Sub DoDispOFWaitMessage()
        tmrBlink.Enabled = False
        txtBlinkMsg.Visible = False
    End Sub

    ''' <summary>
    ''' Enables or disables all 32 combo pairs together with the channel selector and the three
    ''' action buttons. The common hour and minute combos and the two batch buttons are not in this
    ''' list.
    ''' </summary>
    Private Sub DoControlOnOff(ByVal bOnOff As Boolean)
        Dim intIxALLCNT As Integer

        For intIxALLCNT = 1 To C_COMBOEACH_CNT
            Loc_ComboHH(intIxALLCNT).Enabled = bOnOff
            Loc_ComboMI(intIxALLCNT).Enabled = bOnOff
        Next intIxALLCNT

        cmbCHNO.Enabled = bOnOff
        btnOK.Enabled = bOnOff
        btnCancel.Enabled = bOnOff
        btnGetNewVal.Enabled = bOnOff

    End Sub
    Private Sub DoSimpleForm()
    End Sub

    ''' <summary>
    ''' Shows the simple variant modally; ShowDialog does not dispose a form when it closes, so it
    ''' is disposed here.
    ''' </summary>
    Private Sub subKISETUBETUTimeSetSimple()
        Dim frmSimple As FrmKISETUBETUTimeSetSimple

        frmSimple = New FrmKISETUBETUTimeSetSimple()
        frmSimple.ShowDialog()
        frmSimple.Dispose()
    End Sub

    ''' <summary>
    ''' Applies English texts when G_Language is non-zero. At 0, the form keeps its designer texts
    ''' and the Loc_MSG_* fields keep whatever they already hold.
    ''' </summary>
    Private Sub DoSwitchingLanguage()
        If (G_Language = 0) Then Return

        Loc_MSG_01 = "Reading....CH:"
        Loc_MSG_02 = "Writing....CH:"
        Loc_MSG_END01 = "Data acquisition failed."
        Loc_MSG_END02 = "Data write failed."
        Loc_MSG_END03 = "Data processing failed."
        Me.Text = "Seasonal Time Zone Setting"

        lblTtl01.Text = "By Season,Time zone"
        lblTtl02.Text = "StartTime"
        lblTtl03.Text = "EndTime"

        ' lbl01 to lbl16 follow the same season/time-zone order as the slot pairs in
        ' DoComboWARIATE: lblN labels slots 2N-1 and 2N.
        lbl01.Text = "Season 1 Timezone 1"
        lbl02.Text = "Season 1 Timezone 2"
        lbl03.Text = "Season 1 Timezone 3"
        lbl04.Text = "Season 1 Timezone 4"

        lbl05.Text = "Season 2 Timezone 1"
        lbl06.Text = "Season 2 Timezone 2"
        lbl07.Text = "Season 2 Timezone 3"
        lbl08.Text = "Season 2 Timezone 4"

        lbl09.Text = "Season 3 Timezone 1"
        lbl10.Text = "Season 3 Timezone 2"
        lbl11.Text = "Season 3 Timezone 3"
        lbl12.Text = "Season 3 Timezone 4"

        lbl13.Text = "Season 4 Timezone 1"
        lbl14.Text = "Season 4 Timezone 2"
        lbl15.Text = "Season 4 Timezone 3"
        lbl16.Text = "Season 4 Timezone 4"

        lblTTLJI.Text = "H"
        lblTTLFUN.Text = "M"

        btnALLStartTime.Text = "StartALL"
        btnALLEndTime.Text = "End ALL"
        btnGetNewVal.Text = "Get Current Val"
        btnCancel.Text = "Exit"
        btnOK.Text = "Submit"
    End Sub

End Class
