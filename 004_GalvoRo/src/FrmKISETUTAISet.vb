' Edits eight month/day settings for each device channel and keeps them in step with the shared
' per-channel strings G_KISETUTAI and with the devices. The English labels call these settings
' four season zones, each with a start and an end. Each G_KISETUTAI(I) string is parsed into the
' 1-based grids Loc_StrEndMM and Loc_StrEndDD. The grids are shown for the selected channel
' through the Loc_ComboMM and Loc_ComboDD control arrays, and the strings are rebuilt from the
' grids on submit. Reading and writing go one channel at a time: a button queues the command for
' channel 1, then tmrWaitTImeOut checks the protocol result and queues each next channel until
' G_NumKOKI is passed. While a sequence runs, the controls are disabled and
' G_SendRoutineEnableFlag is 0; a normal finish restores both, and closing the form restores the
' flag.
#Region "Imports(using in this source)"
Option Strict On
Imports System
Imports System.Threading
Imports System.Diagnostics
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Data.SqlClient
#End Region

Public Class FrmKISETUTAISet

#Region "Const Values"

    ''' <summary>
    ''' Number of month/day slots per channel. Several loops below hard-code 8, and the arrays are
    ''' bounded at 8, so all of these must change together.
    ''' </summary>
    Private Const C_COMBOEACH_CNT As Integer = 8

#End Region

#Region "Var."

    ''' <summary>
    ''' Control arrays filled by DoComboWARIATE with indices 1..8; index 0 stays Nothing. Slot J
    ''' here matches column J of the grids below and the J-th 4-character group of a G_KISETUTAI
    ''' string.
    ''' </summary>
    Private Loc_ComboMM() As ComboBox
    Private Loc_ComboDD() As ComboBox
    Private Loc_CHNO As Integer = 1
    ''' <summary>
    ''' Month and day per channel (first index 1..99) and slot (second index 1..8); index 0 on
    ''' either axis is unused. G_NumKOKI must stay at or below 99, or the loops index past the
    ''' bound.
    ''' </summary>
    Private Loc_StrEndMM(99, 8) As Integer
    Private Loc_StrEndDD(99, 8) As Integer
    ''' <summary>
    ''' Channel currently being read or written in a running sequence. A value of 0 means that
    ''' direction is idle, and at most one of the two is non-zero at a time.
    ''' </summary>
    Private Loc_ReadCHNo As Integer = 0
    Private Loc_WritCHNo As Integer = 0
    ''' <summary>
    ''' Baselines for the received-frame count and AK flag. The buttons set both to 0 when a
    ''' sequence starts, and tmrWaitTImeOut treats any larger protocol value as a reply.
    ''' </summary>
    Private Loc_STXETXSeqCnt As Integer
    Private Loc_AKFlag As Integer

    '1秒ｳｪｲﾄ
    Private Const C_WAITRCVORTIMEOUT_1STINTERVAL As Integer = 1000
    '0.1秒
    Private Const C_WAITRCVORTIMEOUT_INTERVAL As Integer = 100

    '80回(100msの場合：8秒）（このCNT回数で応答なし or TimeOutやめる)
    Private Const C_WAITRCVORTIMEOUTCNT As Integer = 80
    Private Loc_WaitRcvorTimeoutCNT As Integer = 0

    ''' <summary>
    ''' Blocks cmbCHNO_SelectedIndexChanged until tmrOneTime has finished the second screen build.
    ''' Without it, filling the channel list would copy half-initialised combos over a channel's
    ''' stored values.
    ''' </summary>
    Private Loc_EnableComboChange As Boolean = False

    Private Loc_MSG_01 As String = "読込中....CH:"
    Private Loc_MSG_02 As String = "書込中....CH:"
    Private Loc_MSG_END01 As String = "データ取得に失敗しました。"
    Private Loc_MSG_END02 As String = "データ書込に失敗しました。"
    Private Loc_MSG_END03 As String = "データ処理に失敗しました。"

    Private pf16 As Font = New Font("MS GOTHIC", 16.0!, FontStyle.Bold)

#End Region

#Region "Sub DoInit()"

    ''' <summary>
    ''' Zeroes the used part of both grids, so channels above G_NumKOKI read as month 0 and day 0.
    ''' </summary>
    Private Sub DoInit()

        For I As Integer = 1 To 99
            For J As Integer = 1 To C_COMBOEACH_CNT
                Loc_StrEndMM(I, J) = 0
                Loc_StrEndDD(I, J) = 0
            Next
        Next

    End Sub
#End Region

#Region "Sub DoSetToLocal()"

    ''' <summary>
    ''' Parses each channel string into the grids. Each slot takes 4 characters, MM then DD: slot J
    ''' starts at (J-1)*4. For example, "0315" in slot 1 gives month 3 and day 15. Val returns 0 for
    ''' non-numeric text. Each string must have at least 32 characters, or Substring throws.
    ''' </summary>
    Private Sub DoSetToLocal()

        Dim SW01 As Integer
        Dim SW02 As Integer

        '機器台数分だけセットする
        For I As Integer = 1 To G_NumKOKI
            For J As Integer = 1 To C_COMBOEACH_CNT

                SW01 = CInt(Val(G_KISETUTAI(I).Substring((J - 1) * 4, 2)))
                SW02 = CInt(Val(G_KISETUTAI(I).Substring(((J - 1) * 4) + 2, 2)))

                Loc_StrEndMM(I, J) = SW01
                Loc_StrEndDD(I, J) = SW02

            Next
        Next

    End Sub
#End Region

#Region "Sub DoGetFromLocal()"

    ''' <summary>
    ''' Inverse of DoSetToLocal. Each value is written with two digits, so month 3 and day 5 become
    ''' "0305", and a channel always yields a 32-character string. A value of 100 or more would
    ''' widen the string and shift the later slots.
    ''' </summary>
    Private Sub DoGetFromLocal()

        Dim SingleString As String

        '機器台数分だけセットする
        For I As Integer = 1 To G_NumKOKI
            SingleString = ""
            For J As Integer = 1 To C_COMBOEACH_CNT
                SingleString = SingleString + Loc_StrEndMM(I, J).ToString("00")
                SingleString = SingleString + Loc_StrEndDD(I, J).ToString("00")
            Next
            G_KISETUTAI(I) = SingleString
        Next

    End Sub
#End Region

#Region "Function()"
    ''' <summary>
    ''' 対象ComboのMMに変化があったときの動作（必要に依りDDを自動補正する)
    ''' </summary>
    ''' <param name="intIx"></param>
    ''' <remarks></remarks>
    Private Sub DoComboMM(ByVal intIx As Integer)

        DoAdjustMMDD(intIx)

    End Sub
    ''' <summary>
    ''' 対象ComboのDDに変化があったときの動作（必要に依りMMDDを自動補正する)
    ''' </summary>
    ''' <param name="intIx"></param>
    ''' <remarks></remarks>
    Private Sub DoComboDD(ByVal intIx As Integer)

        DoAdjustMMDD(intIx)

    End Sub

    ''' <summary>
    ''' Shared by both the month and day handlers. Combo indices equal the values, because items run
    ''' "00".."12" and "00".."31". The day is clamped to the month's maximum: month 4 with day 31
    ''' becomes day 30. A day index of -1 (no selection) passes through unchanged.
    ''' </summary>
    Private Sub DoAdjustMMDD(ByVal intIx As Integer)

        Dim intMM As Integer
        Dim intMMMaxDay As Integer
        Dim intDD As Integer

        intMM = Loc_ComboMM(intIx).SelectedIndex + 0
        intMMMaxDay = DoRetMaxDay_ByMonthOnly(intMM)

        intDD = Loc_ComboDD(intIx).SelectedIndex + 0
        If intDD > intMMMaxDay Then
            intDD = intMMMaxDay
        End If

        Loc_ComboDD(intIx).SelectedIndex = intDD - 0

    End Sub

    ''' <summary>
    ''' 指定月が最大何日間あるか
    ''' </summary>
    ''' <param name="intMM"></param>
    ''' <returns>2月のみ29固定とする</returns>
    ''' <remarks></remarks>
    Private Function DoRetMaxDay_ByMonthOnly(ByVal intMM As Integer) As Integer

        ' Month 0 (unset) and any value outside 1..11 fall to Case Else, so they allow 31 days,
        ' and December gets 31 the same way. February is fixed at 29 with no year involved.
        Dim intMMMaxDay As Integer = 31

        Select Case intMM
            Case 1
                intMMMaxDay = 31
            Case 2
                intMMMaxDay = 29
            Case 3
                intMMMaxDay = 31
            Case 4
                intMMMaxDay = 30
            Case 5
                intMMMaxDay = 31
            Case 6
                intMMMaxDay = 30
            Case 7
                intMMMaxDay = 31
            Case 8
                intMMMaxDay = 31
            Case 9
                intMMMaxDay = 30
            Case 10
                intMMMaxDay = 31
            Case 11
                intMMMaxDay = 30
            Case Else
                intMMMaxDay = 31
        End Select

        Return intMMMaxDay

    End Function
#End Region

#Region "Sub DoInitScreen()"

    ''' <summary>
    ''' Runs twice: once from Load and again from tmrOneTime. Each run rebuilds the control arrays,
    ''' the channel list and the combo items, then shows Loc_CHNO.
    ''' </summary>
    Private Sub DoInitScreen()

        ToolStripStatusLblMsg.Text = ""

        'ｺﾝﾄﾛｰﾙ配列を設定
        DoControlWARIATE()

        '機番
        cmbCHNO.Items.Clear()
        For I As Integer = 1 To G_NumKOKI
            cmbCHNO.Items.Add(I.ToString("00") + ":" + G_ChName(I))
        Next
        ' Fires cmbCHNO_SelectedIndexChanged. The handler ignores it while Loc_EnableComboChange
        ' is False.
        cmbCHNO.SelectedIndex = Loc_CHNO - 1

        'ComboMMDD
        DoDispComboMMDD()

        '値をセット
        DoChangeDispComboMMDD_ByCHNo(Loc_CHNO)

    End Sub
#End Region

#Region "sub DoDispComboMMDD()"

    ''' <summary>
    ''' Clearing the items resets each selection to -1, which fires the month/day handlers.
    ''' DoAdjustMMDD then sees -1 and leaves it as it is.
    ''' </summary>
    Private Sub DoDispComboMMDD()

        Dim I As Integer
        Dim J As Integer

        For I = 1 To C_COMBOEACH_CNT
            Loc_ComboMM(I).Items.Clear()
            For J = 0 To 12
                Loc_ComboMM(I).Items.Add(J.ToString("00"))
            Next
        Next

        For I = 1 To C_COMBOEACH_CNT
            Loc_ComboDD(I).Items.Clear()
            For J = 0 To 31
                Loc_ComboDD(I).Items.Add(J.ToString("00"))
            Next
        Next

    End Sub

#End Region

#Region "sub DoChangeDispComboMMDD_ByCHNo(int)"

    ''' <summary>
    ''' Shows one channel's grid values. Out-of-range values (for example Val of a bad string giving
    ''' 45 as a month) are reset to 0 in the grid before they are used as a SelectedIndex, which
    ''' would otherwise throw. All months are set before the days. Each month change re-clamps the
    ''' old day shown, and then each day set is clamped against its new month.
    ''' </summary>
    Private Sub DoChangeDispComboMMDD_ByCHNo(ByVal intCHNo As Integer)

        '値をセット
        For intIx As Integer = 1 To 8
            If Loc_StrEndMM(intCHNo, intIx) < 0 Or _
               Loc_StrEndMM(intCHNo, intIx) > 12 Then
                Loc_StrEndMM(intCHNo, intIx) = 0
            End If
            Loc_ComboMM(intIx).SelectedIndex = Loc_StrEndMM(intCHNo, intIx) - 0
        Next

        For intIx As Integer = 1 To 8
            If Loc_StrEndDD(intCHNo, intIx) < 0 Or _
               Loc_StrEndDD(intCHNo, intIx) > 31 Then
                Loc_StrEndDD(intCHNo, intIx) = 0
            End If
            Loc_ComboDD(intIx).SelectedIndex = Loc_StrEndDD(intCHNo, intIx) - 0
        Next

    End Sub
#End Region

#Region "sub DoGetScreen()"

    ''' <summary>
    ''' Always returns 0. Its use is to resync Loc_CHNO with the channel list before the screen is
    ''' saved into the grids.
    ''' </summary>
    Private Function DoGetScreen() As Integer

        Dim intCHNo As Integer = cmbCHNO.SelectedIndex + 1
        Loc_CHNO = intCHNo
        DoGetScreen_ByCHNO(intCHNo)

        Return 0

    End Function
#End Region

#Region "sub DoGetScreen_ByCHNO(int)"

    ''' <summary>
    ''' Copies the eight combos back into the grids for the given channel. A combo with no selection
    ''' stores -1, which DoChangeDispComboMMDD_ByCHNo later resets to 0.
    ''' </summary>
    Private Sub DoGetScreen_ByCHNO(ByVal intCHNo As Integer)

        '画面値をセット
        For intIx As Integer = 1 To 8
            Loc_StrEndMM(intCHNo, intIx) = Loc_ComboMM(intIx).SelectedIndex + 0
        Next
        For intIx As Integer = 1 To 8
            Loc_StrEndDD(intCHNo, intIx) = Loc_ComboDD(intIx).SelectedIndex + 0
        Next

    End Sub
#End Region

#Region "コントロールの配列に割り当て関連"

    Private Sub DoControlWARIATE()

        ReDim Loc_ComboMM(8)
        ReDim Loc_ComboDD(8)
        DoComboWARIATE()

    End Sub

    ''' <summary>
    ''' Fixes the slot order: cmb1S, cmb1E, cmb2S, cmb2E, cmb3S, cmb3E, cmb4S, cmb4E. The order of
    ''' the substrings in G_KISETUTAI follows it, so reordering these lines changes how stored
    ''' strings are read.
    ''' </summary>
    Private Sub DoComboWARIATE()

        Dim intIx As Integer = 0

        intIx += 1
        Loc_ComboMM(intIx) = cmb1SMM
        Loc_ComboDD(intIx) = cmb1SDD

        intIx += 1
        Loc_ComboMM(intIx) = cmb1EMM
        Loc_ComboDD(intIx) = cmb1EDD

        intIx += 1
        Loc_ComboMM(intIx) = cmb2SMM
        Loc_ComboDD(intIx) = cmb2SDD

        intIx += 1
        Loc_ComboMM(intIx) = cmb2EMM
        Loc_ComboDD(intIx) = cmb2EDD

        intIx += 1
        Loc_ComboMM(intIx) = cmb3SMM
        Loc_ComboDD(intIx) = cmb3SDD

        intIx += 1
        Loc_ComboMM(intIx) = cmb3EMM
        Loc_ComboDD(intIx) = cmb3EDD

        intIx += 1
        Loc_ComboMM(intIx) = cmb4SMM
        Loc_ComboDD(intIx) = cmb4SDD

        intIx += 1
        Loc_ComboMM(intIx) = cmb4EMM
        Loc_ComboDD(intIx) = cmb4EDD

    End Sub
#End Region

#Region "EventProcess"
    ''' <summary>
    ''' Form Closed Event.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FrmKISETUTAISet_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        'データ送信許可
        G_SendRoutineEnableFlag = 1

    End Sub
    ''' <summary>
    ''' Form Load.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FrmKISETUTAISet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Channel changes stay ignored until tmrOneTime_Tick sets this back to True.
        Loc_EnableComboChange = False

        'Icon設定
        Me.Icon = G_MyIcon
        'Formを中央に配置する
        DoCenterForm(Me)

        '初期値をセット
        Loc_CHNO = 1
        ' Order matters here. The grids are zeroed, the stored strings are read, and then they are
        ' parsed. The language switch must come before DoInitScreen so the channel list and labels
        ' are built afterwards.
        DoInit()

        '登録されている値をセット
        DoReadKISETUTAI()

        '初期画面をセットする
        DoSetToLocal()

        '言語対応
        DoSwitchingLanguage()

        '初期処理
        DoInitScreen()

        ' Gives the form time to appear before the second DoInitScreen run and before
        ' channel-change events are allowed.
        tmrOneTime.Interval = 400
        tmrOneTime.Enabled = True

    End Sub
    ''' <summary>
    ''' 戻る
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Close()

    End Sub
    ''' <summary>
    ''' 登録
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Dim SingleString As String
        Dim MessageBoxMsg As String
        Dim intRet As Integer

        MessageBoxMsg = "登録が完了しました。"
        ' The screen is stored into the current channel and all strings are rebuilt and saved
        ' before the license check. A failed check still keeps the local edits and only skips
        ' sending to the devices.
        intRet = DoGetScreen()

        DoGetFromLocal()
        DoSaveKISETUTAI()

        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) <> 0 Then
            Exit Sub
        End If

        ' Disables every control so the user cannot edit or start a second sequence until
        ' tmrWaitTImeOut finishes.
        DoControlOnOff(False)

        'データ送信拒否
        G_SendRoutineEnableFlag = 0

        ' Setting the write counter to 1 and the read counter to 0 makes tmrWaitTImeOut run the
        ' write branch.
        Loc_ReadCHNo = 0
        Loc_WritCHNo = 1
        Loc_STXETXSeqCnt = 0
        Loc_AKFlag = 0

        ToolStripStatusLblMsg.Text = (Loc_MSG_02 + Loc_WritCHNo.ToString)

        '設定を書きこむ
        SingleString = DoMakeCMD_SNW(Loc_WritCHNo, G_KISETUTAI(Loc_WritCHNo))
        DoSetQueueVelmeLinCMDREQ_OnlyOne(SingleString)

        txtBlinkMsg.Text = G_MSG_WRITING_MSG

        'データ受信タイムアウトタイマー開始
        Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
        ' The first wait is 1 second. Later channels use the 100 ms interval that tmrWaitTImeOut
        ' sets.
        tmrWaitTImeOut.Interval = C_WAITRCVORTIMEOUT_1STINTERVAL
        tmrWaitTImeOut.Enabled = True

    End Sub
    ''' <summary>
    ''' 現在値取得
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnGetNewVal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGetNewVal.Click

        Dim SingleString As String

        If DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1) <> 0 Then
            Exit Sub
        End If

        DoControlOnOff(False)

        'データ送信拒否
        G_SendRoutineEnableFlag = 0

        ' Starts a read sequence from channel 1. When it ends, the read-back strings are parsed
        ' and replace any unsaved edits on screen.
        Loc_ReadCHNo = 1
        Loc_WritCHNo = 0
        Loc_STXETXSeqCnt = 0
        Loc_AKFlag = 0

        ToolStripStatusLblMsg.Text = (Loc_MSG_01 + Loc_ReadCHNo.ToString)

        SingleString = DoMakeCMD_SNR(Loc_ReadCHNo)

        DoSetQueueVelmeLinCMDREQ_OnlyOne(SingleString)

        'メッセージ表示する 
        txtBlinkMsg.Text = G_MSG_READING_MSG
        txtBlinkMsg.Visible = True

        'データ受信タイムアウトタイマー開始
        Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
        tmrWaitTImeOut.Interval = C_WAITRCVORTIMEOUT_1STINTERVAL
        tmrWaitTImeOut.Enabled = True

    End Sub
#Region "srcipts in only EnableComboChange is true"

    Private Sub cmbCHNO_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCHNO.SelectedIndexChanged

        'イベント時Enableでない（Falseの)は除外する
        If Loc_EnableComboChange = False Then
            ' Filling or clearing the list at start-up must not save the screen into a channel.
            Exit Sub
        End If

        Dim WKchno As Integer
        Dim NEWchno As Integer

        ' Loc_CHNO still holds the channel that was shown, so the edits on screen are saved to it
        ' before the new channel is displayed. Edits to several channels therefore stay in memory
        ' until Submit.
        WKchno = Loc_CHNO
        NEWchno = cmbCHNO.SelectedIndex + 1

        '機器が変化していない場合は除外する
        If NEWchno = WKchno Then
            Exit Sub
        End If

        '機番に変化があったとき、状態を保存し該当場所へ行く
        DoGetScreen_ByCHNO(WKchno)
        Loc_CHNO = NEWchno
        DoChangeDispComboMMDD_ByCHNo(NEWchno)

    End Sub
    ''' <summary>
    ''' 時刻を修正する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmb1SMM_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb1SMM.SelectedIndexChanged

        ' Slot numbers in these sixteen handlers must match the order in DoComboWARIATE. Unlike
        ' cmbCHNO, they are not gated by Loc_EnableComboChange and run on every selection change,
        ' including programmatic ones.
        Dim intIx As Integer = 1

        DoComboMM(intIx)

    End Sub

    Private Sub cmb1EMM_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb1EMM.SelectedIndexChanged

        Dim intIx As Integer = 2

        DoComboMM(intIx)

    End Sub

    Private Sub cmb2SMM_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb2SMM.SelectedIndexChanged

        Dim intIx As Integer = 3

        DoComboMM(intIx)

    End Sub

    Private Sub cmb2EMM_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb2EMM.SelectedIndexChanged

        Dim intIx As Integer = 4

        DoComboMM(intIx)

    End Sub

    Private Sub cmb3SMM_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb3SMM.SelectedIndexChanged

        Dim intIx As Integer = 5

        DoComboMM(intIx)

    End Sub

    Private Sub cmb3EMM_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb3EMM.SelectedIndexChanged

        Dim intIx As Integer = 6

        DoComboMM(intIx)

    End Sub

    Private Sub cmb4SMM_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb4SMM.SelectedIndexChanged

        Dim intIx As Integer = 7

        DoComboMM(intIx)

    End Sub

    Private Sub cmb4EMM_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb4EMM.SelectedIndexChanged

        Dim intIx As Integer = 8

        DoComboMM(intIx)

    End Sub

    ''' <summary>
    ''' A day change runs the same clamp as a month change. Picking day 31 while the month is 2
    ''' snaps back to 29.
    ''' </summary>
    Private Sub cmb1SDD_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb1SDD.SelectedIndexChanged

        Dim intIx As Integer = 1

        DoComboDD(intIx)

    End Sub

    Private Sub cmb1EDD_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb1EDD.SelectedIndexChanged

        Dim intIx As Integer = 2

        DoComboDD(intIx)

    End Sub

    Private Sub cmb2SDD_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb2SDD.SelectedIndexChanged

        Dim intIx As Integer = 3

        DoComboDD(intIx)

    End Sub

    Private Sub cmb2EDD_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb2EDD.SelectedIndexChanged

        Dim intIx As Integer = 4

        DoComboDD(intIx)

    End Sub

    Private Sub cmb3SDD_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb3SDD.SelectedIndexChanged

        Dim intIx As Integer = 5

        DoComboDD(intIx)

    End Sub

    Private Sub cmb3EDD_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb3EDD.SelectedIndexChanged

        Dim intIx As Integer = 6

        DoComboDD(intIx)

    End Sub

    Private Sub cmb4SDD_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb4SDD.SelectedIndexChanged

        Dim intIx As Integer = 7

        DoComboDD(intIx)

    End Sub

    Private Sub cmb4EDD_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb4EDD.SelectedIndexChanged

        Dim intIx As Integer = 8

        DoComboDD(intIx)

    End Sub

#End Region

#End Region

#Region "Timer Process"

    Private Sub tmrOneTime_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrOneTime.Tick

        ' Disabled first so that this runs only once.
        tmrOneTime.Enabled = False

        '初期処理
        DoInitScreen()

        'combo値変更イベントを許可開始
        Loc_EnableComboChange = True

        ' Empty text keeps the blink hidden. The buttons set a message to start blinking, and
        ' clearing it stops the blink.
        txtBlinkMsg.Text = ""
        tmrBlink.Interval = 700
        tmrBlink.Enabled = True

    End Sub
    'Blink
    Private Sub tmrBlink_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrBlink.Tick

        ' A visible message is hidden on each tick. A hidden one reappears only if it still has
        ' text, so clearing the text ends the blink within one 700 ms tick.
        If txtBlinkMsg.Visible = True Then
            txtBlinkMsg.Visible = False
        Else
            If txtBlinkMsg.Text = "" Then
            Else
                txtBlinkMsg.Visible = True
            End If
        End If

    End Sub
    'データ受信タイムアウトタイマー
    Private Sub tmrWaitTImeOut_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrWaitTImeOut.Tick

        Dim Received1SeqCnt As Integer
        Dim AKFlag As Integer
        Dim Loc_MSG_END As String
        Dim SingleString As String

        '通信中は終わるまで待つ
        If DoRetQueueCntVelmeLinCMDREQ() > 0 Then
            ' The timer stays enabled while commands are queued, so it checks again on the next
            ' tick.
            Return
        End If

        tmrWaitTImeOut.Enabled = False

        Received1SeqCnt = G_ProtocolResult.DoGetReceived1SeqCnt
        AKFlag = G_ProtocolResult.intVelmeLinAKFlag

        ' A reply is counted when the received-frame count or the AK flag rises above the
        ' baseline. Any outcome that is not a reported timeout falls through and moves on to the
        ' next channel.
        If Received1SeqCnt > Loc_STXETXSeqCnt Or _
            AKFlag > Loc_AKFlag Then
            'STXETXを受信した場合,その回数がLoc_STXETXSeqCntより大きい場合
            'またはAKを受信した場合、その回数がLoc_AKFlagより大きい場合、次処理に廻る
        ElseIf G_ProtocolResult.DoIsVelmeLinRecvTimeOut Then

            'タイムアウトの場合-----終了処理

            'メッセージ非表示にする
            txtBlinkMsg.Text = ""
            ' The failure text depends on which counter is still non-zero. The sequence stops
            ' here, the controls are re-enabled, and the counters keep their values.
            If Loc_ReadCHNo > 0 Then
                '読込中の場合
                Loc_MSG_END = Loc_MSG_END01
            ElseIf Loc_WritCHNo > 0 Then
                Loc_MSG_END = Loc_MSG_END02
            Else
                Loc_MSG_END = Loc_MSG_END03
            End If

            ToolStripStatusLblMsg.Text = Loc_MSG_END

            MsgBox(Loc_MSG_END, MsgBoxStyle.Exclamation, Me.Text)

            DoControlOnOff(True)

            Exit Sub

        End If

        ' Read path. With G_NumKOKI = 3, replies advance the counter from 1 to 2 and 3, queuing a
        ' read each time. On 4 the sequence ends.
        If Loc_ReadCHNo > 0 Then

            Loc_ReadCHNo = Loc_ReadCHNo + 1

            If Loc_ReadCHNo > G_NumKOKI Then

                '読込完了
                Loc_ReadCHNo = 0
                Loc_WritCHNo = 0

                ' Re-parses G_KISETUTAI for every channel, refreshes the channel on screen and
                ' saves it. Both counters are already 0, so the write branch below is skipped.
                DoSetToLocal()

                '機番
                DoChangeDispComboMMDD_ByCHNo(Loc_CHNO)
                DoSaveKISETUTAI()

                'メッセージ非表示にする
                txtBlinkMsg.Text = ""

            Else

                ToolStripStatusLblMsg.Text = (Loc_MSG_01 + Loc_ReadCHNo.ToString)

                '次を読みこむ
                SingleString = DoMakeCMD_SNR(Loc_ReadCHNo)
                DoSetQueueVelmeLinCMDREQ_OnlyOne(SingleString)

                'データ受信タイムアウトタイマー開始
                Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
                ' Every channel after the first uses the shorter 100 ms interval.
                tmrWaitTImeOut.Interval = C_WAITRCVORTIMEOUT_INTERVAL
                tmrWaitTImeOut.Enabled = True

            End If

        End If

        ' Write path, same stepping as the read path. Each channel sends its own string, built
        ' earlier by DoGetFromLocal in btnOK_Click.
        If Loc_WritCHNo > 0 Then

            Loc_WritCHNo = Loc_WritCHNo + 1

            If Loc_WritCHNo > G_NumKOKI Then

                '書き込み完了

                Loc_ReadCHNo = 0
                Loc_WritCHNo = 0

                'メッセージ非表示にする
                txtBlinkMsg.Text = ""

            Else

                ToolStripStatusLblMsg.Text = Loc_MSG_02 + Loc_WritCHNo.ToString

                '次を書きこむ
                SingleString = DoMakeCMD_SNW(Loc_WritCHNo, G_KISETUTAI(Loc_WritCHNo))
                DoSetQueueVelmeLinCMDREQ_OnlyOne(SingleString)

                'データ受信タイムアウトタイマー開始
                Loc_WaitRcvorTimeoutCNT = C_WAITRCVORTIMEOUTCNT
                tmrWaitTImeOut.Interval = C_WAITRCVORTIMEOUT_INTERVAL
                tmrWaitTImeOut.Enabled = True

            End If

        End If

        ' Runs only when both counters are 0, meaning the whole sequence finished without a
        ' timeout. Sending is allowed again and the controls are re-enabled.
        If Loc_ReadCHNo > 0 Or Loc_WritCHNo > 0 Then
        Else

            'データ送信許可
            G_SendRoutineEnableFlag = 1

            '通信終了
            ToolStripStatusLblMsg.Text = ""

            '操作可能にする
            DoControlOnOff(True)

        End If

    End Sub
#End Region

#Region "Private Function()"

    ''' <summary>
    ''' Covers every input that could change the grids or start a sequence. The array part needs
    ''' DoControlWARIATE to have run first.
    ''' </summary>
    Private Sub DoControlOnOff(ByVal bOnOff As Boolean)

        For I As Integer = 1 To C_COMBOEACH_CNT
            Loc_ComboMM(I).Enabled = bOnOff
            Loc_ComboDD(I).Enabled = bOnOff
        Next

        cmbCHNO.Enabled = bOnOff

        btnOK.Enabled = bOnOff
        btnCancel.Enabled = bOnOff
        btnGetNewVal.Enabled = bOnOff

    End Sub

    Private Sub DoSwitchingLanguage()

        ' Language 0 keeps the designer's Japanese texts. Any other value switches the messages
        ' and labels to English and the labels to the 16-point bold font.
        If G_Language = 0 Then
            Exit Sub
        End If

        'フォントサイズ
        lbl21.Font = pf16
        lbl21.ForeColor = Color.White
        lbl22.Font = pf16
        lbl23.Font = pf16
        lbl24.Font = pf16
        lbl01.Font = pf16
        lbl02.Font = pf16
        lbl03.Font = pf16
        lbl04.Font = pf16

        '変数
        Loc_MSG_01 = "Reading....CH:"
        ' These replace the status and failure texts used by the buttons and tmrWaitTImeOut, so
        ' this must run before any sequence starts.
        Loc_MSG_02 = "Writing....CH:"
        Loc_MSG_END01 = "Data acquisition failed."
        Loc_MSG_END02 = "Data write failed."
        Loc_MSG_END03 = "Data processing failed."

        'ラベル名称
        Me.Text = "Season Zone Setting"
        lbl21.Text = "St Mon"
        lbl22.Text = "St Day"
        lbl23.Text = "EndMon"
        lbl24.Text = "EndDay"
        lbl01.Text = "1st season zone"
        lbl02.Text = "2nd season zone"
        lbl03.Text = "3rd season zone"
        lbl04.Text = "4th season zone"
        btnGetNewVal.Text = "Get Current Val"
        btnCancel.Text = "Exit"
        btnOK.Text = "Submit"

    End Sub

#End Region

End Class
