' Edits the per-channel control-time offsets in G_EcoSeigyoTimeADJUST through a list where row 0
' applies a value to every channel and row n shows channel n. Load snapshots the global array into
' Loc_EcoSeigyoTimeADJUST. btnSet writes straight into the globals. Submit persists the globals
' with DoSaveSeigyoTimeADJUST, while Exit copies the snapshot back, so the edits are dropped.
Option Compare Text

Public Class FrmSeigyoTImeAdj
    ''' <summary>
    ''' Snapshot of the global offsets taken on Load; index 0 is never copied, matching the 1-based
    ''' channel numbers.
    ''' </summary>
    Private Loc_EcoSeigyoTimeADJUST(99) As Integer
    Private Const C_CTLTIMEADJ_LIMIT As Integer = 1800

    Private Loc_Ttl_ChLst As String = "全てのチャンネル"
    Private Loc_Title As String = ""
    Private Loc_NumCH As Integer = 0
    ''' <summary>
    ''' Returns the parsed value, or -9999 for anything outside -1800..1800. The magnitude test on
    ''' the raw Val result runs first, so a huge entry is rejected before CInt could overflow;
    ''' "1801" passes that test and is caught by the range test. Val gives 0 for text like "abc",
    ''' and CInt rounds, so "12.6" becomes 13.
    ''' </summary>
    Private Function DoCheckVal(ByVal sNewVal As String) As Integer
        Dim nVal As Integer

        If Math.Abs(Val(sNewVal)) > C_CTLTIMEADJ_LIMIT + 1 Then
            DoCheckVal = -9999
            Exit Function
        End If

        nVal = CInt(Val(sNewVal))

        If nVal < -1800 Or nVal > C_CTLTIMEADJ_LIMIT Then
            DoCheckVal = -9999
        Else
            DoCheckVal = nVal
        End If
    End Function
    Private Sub DoLocal2Global()
        Dim i As Integer

        For i = 1 To 99
            G_EcoSeigyoTimeADJUST(i) = Loc_EcoSeigyoTimeADJUST(i)
        Next i
    End Sub
    Private Sub DoGlobal2Local()
        Dim i As Integer

        For i = 1 To 99
            Loc_EcoSeigyoTimeADJUST(i) = G_EcoSeigyoTimeADJUST(i)
        Next i
    End Sub
    ''' <summary>
    ''' Puts a sign column (a space for zero or positive) in front of the padded magnitude: -5 with
    ''' width 4 gives "-   5".
    ''' </summary>
    Public Function DoFormatInt(ByVal intValue As Integer, ByVal intMojiLen As Integer) As String
        Dim sSign As String
        Dim sValue As String

        If intValue < 0 Then
            sSign = "-"
        Else
            sSign = " "
        End If

        sValue = Math.Abs(intValue).ToString.PadLeft(intMojiLen)

        DoFormatInt = sSign & sValue
    End Function
    ''' <summary>
    ''' Counts names from channel 1 up to the first empty one, so names in 1..3 and 5 give 3.
    ''' </summary>
    Private Function DoRetNumCH() As Integer

        Dim intNumCH As Integer
        Dim intCnt As Integer

        intNumCH = 0
        For intCnt = 1 To 99
            If G_ChName(intCnt) = "" Then
                Exit For
            End If
            intNumCH = intNumCH + 1
        Next
        DoRetNumCH = intNumCH
    End Function
    Private Sub DoInitScreen()
        '初期化
        Loc_Title = Text

        txtCTLTIMEADJ.Text = G_EcoSeigyoTimeADJUST(1).ToString

        DispTitle()
        DoDispAdjValAll()
        lstCH.SelectedIndex = 0

        DoBtnEnabled(True)
    End Sub
    Private Sub DoDispAdjValAll()
        Dim nCnt As Integer
        Dim intNumCH As Integer

        lstCH.Items.Clear()
        ' Row 0 is the all-channels entry, so row n below is channel n; btnSet relies on this to
        ' map a selected index to a channel.
        lstCH.Items.Add(Loc_Ttl_ChLst)

        intNumCH = DoRetNumCH()
        '当該データを表示
        For nCnt = 1 To intNumCH
            lstCH.Items.Add(Format(nCnt, "00") & ":" & DoFormatInt(G_EcoSeigyoTimeADJUST(nCnt), 4) & ":" & G_ChName(nCnt))
        Next
        lstCH.Refresh()
    End Sub
    Private Sub DispTitle()
        Text = Loc_Title & " CH数=" & Loc_NumCH.ToString("00")
    End Sub
    Private Sub DoErrMSG1()
        MsgBox("調整値が間違っています。", MsgBoxStyle.Critical, Text)
    End Sub
    Private Sub FrmSeigyoTImeAdj_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        KSPCenterForm(Me)

        ' Counted before DoInitScreen because DispTitle reads Loc_NumCH for the caption.
        Loc_NumCH = DoRetNumCH()

        ' Must run before any edit, since btnExit restores this snapshot.
        DoGlobal2Local()

        DoSwitchingLanguage()

        DoInitScreen()
    End Sub

    Private Sub btnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmit.Click

        DoSaveSeigyoTimeADJUST()

        Me.Close()
    End Sub
    Private Sub btnSet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSet.Click
        Dim sNewVal As String
        Dim intNewVal As Integer
        Dim intNumCH As Integer

        sNewVal = txtCTLTIMEADJ.Text.Trim
        intNewVal = DoCheckVal(sNewVal)

        ' DoCheckVal's -9999 falls below -1800, so every invalid entry is rejected here.
        If intNewVal > C_CTLTIMEADJ_LIMIT Or intNewVal < -1800 Then
            DoErrMSG1()
            txtCTLTIMEADJ.Focus()
            txtCTLTIMEADJ.SelectAll()
            Exit Sub
        End If

        intNumCH = lstCH.SelectedItems.Count

        If intNumCH < 1 Then
            MsgBox("設定するCHを選択してください。", MsgBoxStyle.Critical, Text)
            Exit Sub
        End If

        btnSet.Enabled = False

        ' Selecting row 0 sets every channel and ends the loop. Rebuilding the list clears the
        ' selection, and any other selected rows add nothing.
        Dim arrSelIdx(lstCH.SelectedIndices.Count - 1) As Integer
        ' The indices are copied out so the loop does not enumerate the live selection while items
        ' are replaced or the list is rebuilt.
        lstCH.SelectedIndices.CopyTo(arrSelIdx, 0)
        For Each intLstIdx As Integer In arrSelIdx
            Dim intSetCh As Integer
            Dim intLstemm As Integer = intLstIdx

            intSetCh = intLstIdx
            '一括設定
            If intLstIdx = 0 Then
                intNumCH = DoRetNumCH()
                For intSetCh = 1 To intNumCH
                    G_EcoSeigyoTimeADJUST(intSetCh) = intNewVal
                Next
                DoDispAdjValAll()
                Exit For
            End If

            G_EcoSeigyoTimeADJUST(intSetCh) = intNewVal
            lstCH.Items(intLstemm) = Format(intSetCh, "00") & ":" & DoFormatInt(G_EcoSeigyoTimeADJUST(intSetCh), 4) & ":" & G_ChName(intSetCh)
        Next
        ' Leaves row 0 as the only selection, so pressing Set again without reselecting applies to
        ' all channels.
        lstCH.ClearSelected()
        lstCH.SetSelected(0, True)


        btnSet.Enabled = True
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Restores the values taken on Load, undoing every Set made while the form was open;
        ' Submit saves the current globals without this copy.
        DoLocal2Global()

        Me.Close()
    End Sub
    Private Sub DoBtnEnabled(ByVal bONOFF As Boolean)
        btnExit.Enabled = bONOFF
        btnSubmit.Enabled = bONOFF
    End Sub
    Private Sub DoSwitchingLanguage()
        If G_Language = 0 Then
            Exit Sub
        End If
    End Sub

End Class
