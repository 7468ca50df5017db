' Lets the user edit channel groups on a working copy of the global group master, and writes the
' changes back to it only when the user submits. Load copies the global arrays into the Loc_
' arrays, then lists up to 99 groups in one combo box and all named channels in another. Picking a
' group fills its name and channel list, and the add, remove and delete-group buttons change only
' the local copy. Submit writes back just the group names and channel slots that differ, calling
' DoSetGroupName or DoSetGroupCh for each, then runs DoInitMasGroup. Cancel runs DoInitMasGroup
' without copying anything back.
Option Compare Text

Public Class FrmMasGroup

#Region "-- Variable Declearation --"
    ''' <summary>
    ''' Group slot being edited. It is set from the group combo box, or to LocNewGrpNo when the
    ''' first ("new") entry is chosen.
    ''' </summary>
    Dim LocGrpNo As Integer = 0
    ''' <summary>
    ''' First slot, from 1, whose name is empty. DoInitList sets it. If all 99 names are filled, it
    ''' keeps its previous value, which starts at 0.
    ''' </summary>
    Dim LocNewGrpNo As Integer = 0
    ''' <summary>
    ''' Number of non-zero channels in the current group, counted by DoChList and CmdDelete. Button1
    ''' writes the next channel at this index plus one, which assumes the channels are packed from
    ''' slot 1.
    ''' </summary>
    Dim LocChCount As Integer = 0
    Dim LocChNo As Integer = 0

    ''' <summary>
    ''' Local copies indexed 1 to 99; index 0 is not used. A row of Loc_GroupCh holds channel
    ''' numbers, and 0 marks an empty slot.
    ''' </summary>
    Dim Loc_GroupName(99) As String
    Dim Loc_GroupCh(99, 99) As Integer
    Dim Loc_GroupChCount(99) As Integer

    Dim Loc_MSG01 As String = "新規登録.."
    Dim Loc_MSG02 As String = "チャンネルを選択.."
    Dim Loc_MSG03 As String = "グループ番号は１～９９までの数値を入力してください"
    Dim Loc_MSG04 As String = "グループ名を入力してください"
    Dim Loc_MSG05 As String = "グループに含まれるチャンネル.."
    Dim Loc_MSG06 As String = ""

#End Region

#Region "-- Grobal Procedures --"
    Private Sub DoInitMyGroup()
        'グループマスタのローカル変数に退避
        For GIdx = 1 To 99
            ' Copies every slot, empty ones too, so the later comparison in CmdSubmit_Click finds
            ' only the user's edits.
            Loc_GroupName(GIdx) = G_GroupName(GIdx)
            For ChIdx = 1 To 99
                Loc_GroupCh(GIdx, ChIdx) = G_GroupCh(GIdx, ChIdx)
                Loc_GroupChCount(GIdx) = G_GroupChCount(GIdx)
            Next ChIdx
        Next GIdx
    End Sub

    '最初の実行時にコンボボックス、チャンネルの初期化をする

    Private Sub FrmMasGroup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = G_MyIcon
        Me.BackColor = G_bBackColoer
        Label1.ForeColor = G_bForeColor
        Label2.ForeColor = G_bForeColor
        Label3.ForeColor = G_bForeColor

        Call DoInitMyGroup()
        ' Must run before DoInitList, because DoInitList and DoChList put Loc_MSG01, Loc_MSG02 and
        ' Loc_MSG05 in as the header rows.
        Call DoSwitchingLanguage()
        Call DoInitList()
    End Sub

#End Region

#Region "-- Local Procedures --"

    Private Sub LstGroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LstGroup.SelectedIndexChanged
        'リストのインデックスが変わった時（削除に使う）
        If LstGroup.SelectedIndex = 0 Then
            LocChNo = 0
        Else
            ' Items below the header look like "05Name", so the first two characters give the
            ' channel number, here 5.
            LocChNo = Val(Mid(LstGroup.SelectedItem, 1, 2))
        End If
    End Sub

    Private Sub DoChList(ByVal wNo As Integer)
        Dim i As Integer

        LstGroup.Items.Clear()
        LstGroup.Items.Add(Loc_MSG05)
        LocChCount = 0
        For i = 1 To 99
            If Loc_GroupCh(wNo, i) <> 0 Then
                LocChCount = LocChCount + 1
                ' The channel number gets two digits and no separator, so channel 5 with name "A"
                ' shows as "05A".
                LstGroup.Items.Add(Format(Loc_GroupCh(wNo, i), "00") & G_ChName(Loc_GroupCh(wNo, i)))
            End If
        Next
        LstGroup.SelectedIndex = 0
    End Sub

    Private Sub DoInitList()
        Dim i As Integer

        ComboGroup.Items.Clear()
        ComboGroup.Items.Add(Loc_MSG01)

        ' Stops at the first empty name, so groups stored after a gap are not listed.
        For i = 1 To 99
            If Loc_GroupName(i) <> "" Then
                ComboGroup.Items.Add(Format(i, "00") & ":" & Loc_GroupName(i))
            Else
                LocNewGrpNo = i
                Exit For
            End If
        Next
        ComboGroup.SelectedIndex = 0

        ComboCh.Items.Clear()
        ComboCh.Items.Add(Loc_MSG02)
        For i = 1 To 99
            If G_ChName(i) <> "" Then
                ComboCh.Items.Add(Format(i, "00") & ":" & G_ChName(i))
            End If
        Next
        ComboCh.SelectedIndex = 0

        Call BtnSts(True)
    End Sub

    Private Sub ComboGroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboGroup.SelectedIndexChanged
        If ComboGroup.SelectedIndex = 0 Then
            LocGrpNo = LocNewGrpNo
        Else
            ' Items look like "03:Name", and Val of the first two characters gives 3.
            LocGrpNo = Val(Mid(ComboGroup.SelectedItem, 1, 2))
        End If
        txtGroupName.Text = Loc_GroupName(LocGrpNo)
        Call DoChList(LocGrpNo)
    End Sub

    Private Sub CmdSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSubmit.Click

        Dim wName As String

        Call BtnSts(False)

        wName = Trim(txtGroupName.Text)

        ' Stores the name only for a new group that has a non-blank name. In every other case the
        ' channels placed in the free slot LocNewGrpNo are cleared, so a new group without a name
        ' is dropped.
        If ComboGroup.SelectedIndex = 0 And LocNewGrpNo = LocGrpNo And Trim(wName) <> "" Then       '新規登録
            Loc_GroupName(LocGrpNo) = wName
        Else
            '消去
            For ChIdx = 1 To 99
                Loc_GroupCh(LocNewGrpNo, ChIdx) = 0
            Next
        End If

        ' Because of Option Compare Text, a name that differs only in letter case, such as "abc"
        ' against "ABC", counts as equal and is not stored.
        If wName <> "" And Loc_GroupName(LocGrpNo) <> wName Then
            Loc_GroupName(LocGrpNo) = wName
        End If

        ' Writes back only the entries that changed, so DoSetGroupName and DoSetGroupCh run once
        ' for each changed group name or channel slot.
        For GIdx = 1 To 99
            If G_GroupName(GIdx) <> Loc_GroupName(GIdx) Then
                G_GroupName(GIdx) = Loc_GroupName(GIdx)
                DoSetGroupName(GIdx)
            End If

            For ChIdx = 1 To 99
                If G_GroupCh(GIdx, ChIdx) <> Loc_GroupCh(GIdx, ChIdx) Then
                    G_GroupCh(GIdx, ChIdx) = Loc_GroupCh(GIdx, ChIdx)
                    DoSetGroupCh(GIdx, ChIdx)
                End If
            Next ChIdx
        Next GIdx

        Call DoInitMasGroup()

        Me.Close()
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Call BtnSts(False)

        Call DoInitMasGroup()

        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim i, j As Long
        Dim TmpGroupName(99) As String
        Dim TmpGroupCh(99, 99) As Long
        j = 0
        Call BtnSts(False)
        ' Does nothing when the selected slot has no name, for example on the empty "new" slot.
        If Loc_GroupName(LocGrpNo) = "" Then GoTo Button3_Click_Exit
        Loc_GroupName(LocGrpNo) = ""

        For ChIdx = 1 To 99
            Loc_GroupCh(LocGrpNo, ChIdx) = 0
        Next

        j = 0
        ' Moves groups LocGrpNo+1 to 99 down one slot, so the list stays free of gaps. Only names
        ' and channel rows move.
        For GIdx = LocGrpNo To 98
            Loc_GroupName(GIdx) = Loc_GroupName(GIdx + 1)

            For ChIdx = 1 To 99
                Loc_GroupCh(GIdx, ChIdx) = Loc_GroupCh(GIdx + 1, ChIdx)
            Next ChIdx
        Next GIdx

        Loc_GroupName(99) = ""
        For ChIdx = 1 To 99
            Loc_GroupCh(99, ChIdx) = 0
        Next ChIdx

        Call DoInitList()
Button3_Click_Exit:
        Call BtnSts(True)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim ChNo As Integer

        Call BtnSts(False)

        If ComboCh.SelectedIndex = 0 Then GoTo Button1_Click_Exit

        ChNo = Val(Mid(ComboCh.SelectedItem, 1, 2))

        ' A channel already in the group is not added twice.
        For i = 1 To 99
            If Loc_GroupCh(LocGrpNo, i) = ChNo Then
                GoTo Button1_Click_Exit
            End If
        Next
        LocChCount += 1
        Loc_GroupCh(LocGrpNo, LocChCount) = ChNo
        Call DoChList(LocGrpNo)
Button1_Click_Exit:

        Call BtnSts(True)
    End Sub

    Private Sub CmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDelete.Click
        Dim i, j As Long
        Dim TmpGrpCh(99) As Long
        j = 0

        Call BtnSts(False)
        If LocChNo = 0 Then GoTo CmdDelete_Click_Exit

        For i = 1 To 99
            TmpGrpCh(i) = 0
        Next

        j = 0
        For i = 1 To 99
            ' Copies the channels that stay, in order, into TmpGrpCh and clears the row. For
            ' example, [4,7,9] with channel 7 removed becomes [4,9] and the count becomes 2.
            If Loc_GroupCh(LocGrpNo, i) <> LocChNo And Loc_GroupCh(LocGrpNo, i) <> 0 Then
                j += 1
                TmpGrpCh(j) = Loc_GroupCh(LocGrpNo, i)
                Loc_GroupCh(LocGrpNo, i) = 0
            Else
                Loc_GroupCh(LocGrpNo, i) = 0
            End If
        Next

        Loc_GroupChCount(LocGrpNo) = 0
        LocChCount = 0
        For i = 1 To 99
            If TmpGrpCh(i) <> 0 Then
                Loc_GroupChCount(LocGrpNo) += 1
                LocChCount += 1
            End If
            Loc_GroupCh(LocGrpNo, i) = TmpGrpCh(i)

        Next
        Call DoChList(LocGrpNo)

CmdDelete_Click_Exit:
        Call BtnSts(True)
    End Sub

    ''' <summary>
    ''' Handlers turn the buttons off while they run and back on at their exit label. Submit and
    ''' Cancel leave them off because the form closes.
    ''' </summary>
    Private Sub BtnSts(ByVal bFlag As Boolean)
        BtnCancel.Enabled = bFlag
        Button1.Enabled = bFlag
        CmdDelete.Enabled = bFlag
        CmdSubmit.Enabled = bFlag
        Button3.Enabled = bFlag
    End Sub

    '言語切り替え
    Private Sub DoSwitchingLanguage()

        ' Language 0 keeps the Japanese texts from the designer and the field defaults. Any other
        ' value loads the texts from the G_FRMMASGROUP and G_COMMON tables.
        If G_Language = 0 Then
            Exit Sub
        End If

        Me.Text = G_FRMMASGROUP(0)
        CmdSubmit.Text = G_COMMON(1)
        BtnCancel.Text = G_COMMON(0)
        Button3.Text = G_COMMON(17)

        Button1.Text = G_COMMON(19)
        CmdDelete.Text = G_COMMON(18)

        Label2.Text = G_FRMMASGROUP(1)
        Label1.Text = G_FRMMASGROUP(2)
        Label3.Text = G_FRMMASGROUP(3)

        Loc_MSG01 = G_FRMMASGROUP(4)
        Loc_MSG02 = G_FRMMASGROUP(5)
        Loc_MSG03 = G_FRMMASGROUP(6)
        Loc_MSG04 = G_FRMMASGROUP(7)
        Loc_MSG05 = G_FRMMASGROUP(8)

    End Sub


#End Region

End Class
