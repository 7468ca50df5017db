' Edits time bands per numbered entry. Each entry's band is stored in G_KISETUJIKANTAI as a string
' of C_COMBOEACH_CNT four-character HHMM blocks. DoSetToLocal unpacks these strings into the
' Loc_StrEndHH and Loc_StrEndMI arrays. DoGetFromLocal packs the arrays back into strings, so it
' should run only after DoSetToLocal has filled them. Minutes are limited to the four values in
' Loc_MINUTE. DoInit must therefore run before DoInitScreen fills the minute combo boxes from that
' list.
Partial Public Class FrmKISETUBETUTimeSet
    Inherits System.Windows.Forms.Form

    ' ************************************************************
    '　概要: 初期処理
    ' 引数1: 
    '  戻値: 
    '   備考:
    ' ************************************************************
    Private Sub DoInit()
        '-----------
        '分の設定
        '-----------
        Dim IX As Integer
        ' These index positions 1–4 are shared by the minute combo lists and DoRetIxByMinute.
        ' DoRetMinuteByIx hard-codes the same 0/29/30/59 mapping, so the two must stay in step.
        Loc_MINUTE(1) = "00"
        Loc_MINUTE(2) = "29"
        Loc_MINUTE(3) = "30"
        Loc_MINUTE(4) = "59"

        '-----------
        '初期化
        '-----------
        For N = 1 To 99
            ' Clears all 99 rows regardless of G_NumKOKI. Rows are 1-based, so row 0 is never
            ' touched here.
            For IX = 1 To C_COMBOEACH_CNT
                Loc_StrEndHH(N, IX) = 0
                Loc_StrEndMI(N, IX) = 0
            Next
        Next
    End Sub

    ' ************************************************************
    '　概要: スタート/エンドタイムをローカル変数へセットする
    ' 引数1: 
    '  戻値: 
    '   備考:
    ' ************************************************************
    Private Sub DoSetToLocal()
        For N = 1 To G_NumKOKI
            For IX = 1 To C_COMBOEACH_CNT
                'スタート/エンドタイムをローカル変数へセットする
                Loc_StrEndHH(N, IX) = Val(G_KISETUJIKANTAI(N).Substring((IX - 1) * 4, 2))
                Loc_StrEndMI(N, IX) = Val(G_KISETUJIKANTAI(N).Substring((IX - 1) * 4 + 2, 2))
            Next
        Next
    End Sub

    ' ************************************************************
    '　概要: スタート/エンドタイムをローカル変数→グローバル変数へセットする
    ' 引数1: 
    '  戻値: 
    '   備考:
    ' ************************************************************
    Private Sub DoGetFromLocal()
        For N = 1 To G_NumKOKI
            Dim StrTime As String
            StrTime = ""
            For IX = 1 To C_COMBOEACH_CNT
                ' Rebuilds the same layout with each field zero-padded to two digits, so hour 8
                ' and minute 0 become "0800".
                StrTime &= CStr(Loc_StrEndHH(N, IX).ToString("00"))
                StrTime &= CStr(Loc_StrEndMI(N, IX).ToString("00"))
            Next
            ' Only entries 1..G_NumKOKI are overwritten; higher rows of the global keep their old
            ' strings.
            G_KISETUJIKANTAI(N) = StrTime
        Next
    End Sub

    ' ************************************************************
    '　概要: 分からインデックスを返す
    ' 引数1: 
    '  戻値: 
    '   備考:
    ' ************************************************************
    Private Function DoRetIxByMinute(ByVal intMinute As Integer) As Integer

        For N = 1 To 4
            ' Val turns the stored text into a number, so minute 29 matches "29" and returns index
            ' 2.
            If intMinute = CInt(Val(Loc_MINUTE(N))) Then
                Return N
            End If
        Next
        ' A minute not in the list, such as 15, falls back to index 1, meaning "00".
        Return 1
    End Function

    ' ************************************************************
    '　概要: インデックスから分を返す
    ' 引数1: 
    '  戻値: 
    '   備考:
    ' ************************************************************
    Private Function DoRetMinuteByIx(ByVal intIx As Integer) As Integer

        'Ixに応じて分をセットする
        Dim IXNEW As Integer
        IXNEW = 0
        Select Case intIx
            Case 1
                IXNEW = 0
            Case 2
                IXNEW = 29
            Case 3
                IXNEW = 30
            Case Else
                ' Any other index, including 0 or 5, maps to 59.
                IXNEW = 59
        End Select
        Return IXNEW
    End Function

    ' ************************************************************
    '　概要: 
    ' 引数1: 
    '  戻値: 
    '   備考:
    ' ************************************************************
    Private Sub DoComboHH(ByVal intIx As Integer)
        DoAdjustHHMM(intIx)
    End Sub
    ' ************************************************************
    '　概要: 
    ' 引数1: 
    '  戻値: 
    '   備考:
    ' ************************************************************
    Private Sub DoComboMM(ByVal intIx As Integer)
        DoAdjustHHMM(intIx)
    End Sub
    ' ************************************************************
    '　概要: 
    ' 引数1: 
    '  戻値: 
    '   備考:
    ' ************************************************************
    Private Sub DoAdjustHHMM(ByVal intIx As Integer)
    End Sub

    ' ************************************************************
    '　概要: 初期セット
    ' 引数1: 
    '  戻値: 
    '   備考:
    ' ************************************************************
    Private Sub DoInitScreen()
        Dim N As Integer

        'ステータスメッセージクリア
        ToolStripStatusLblMsg.Text = ""
        DoControlWARIATE()


        '号機コンボボックスへセット
        cmbCHNO.Items.Clear()
        For N = 1 To G_NumKOKI
            cmbCHNO.Items.Add(N.ToString("00") & ":" & G_ChName(N))
        Next
        ' Loc_CHNO is 1-based while SelectedIndex is 0-based. A value outside 1..G_NumKOKI makes
        ' this assignment throw.
        cmbCHNO.SelectedIndex = Loc_CHNO - 1

        '時コンボボックスの初期セット
        For L = 1 To C_COMBOEACH_CNT
            Loc_ComboHH(L).Items.Clear()
            ' Hour items 0–23 sit at the list index equal to the hour, so an hour value can be
            ' used directly as SelectedIndex.
            For N = 0 To 23
                Loc_ComboHH(L).Items.Add(N.ToString("00"))
            Next
        Next
        '分コンボボックスの初期セット
        For L = 1 To C_COMBOEACH_CNT
            Loc_ComboMI(L).Items.Clear()
            ' Minute items follow Loc_MINUTE order, so a combo's list index equals the
            ' DoRetIxByMinute result minus 1.
            For N = 1 To 4
                Loc_ComboMI(L).Items.Add(Loc_MINUTE(N))
            Next
        Next

        '時間設定
        DoChangeDispComboHHMI_ByCHNo(Loc_CHNO)

        '時刻一括設定のコンボセット
        cmbCommonHOUR.Items.Clear()
        For N = 0 To 23
            cmbCommonHOUR.Items.Add(N.ToString("00"))
        Next
        ' The bulk-setting combos start at 00:00.
        cmbCommonHOUR.SelectedIndex = 0
        cmbCommonMIN.Items.Clear()
        For N = 1 To 4
            cmbCommonMIN.Items.Add(Loc_MINUTE(N))
        Next
        cmbCommonMIN.SelectedIndex = 0

    End Sub

End Class
