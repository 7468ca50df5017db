''' <summary>
''' Edits channel groups on a private working copy of the group names and group-to-channel table,
''' which is loaded from the G_ globals when the form opens. The group combo, channel combo, member
''' list and tree view all redraw from that copy after each add, remove or group delete. Submit
''' compares the copy with the globals slot by slot and calls DoSetGroupName or DoSetGroupCh only
''' for slots that differ; Cancel drops the copy. Both then call DoInitMasGroup and close. BtnSts
''' disables the buttons while a handler runs.
''' </summary>
Public Class FrmMasGroup

    ''' <summary>
    ''' Group slot being edited; it equals LocNewGrpNo while the combo shows the new-entry
    ''' placeholder.
    ''' </summary>
    Dim LocGrpNo As Integer = 0
    ''' <summary>
    ''' First slot with an empty name, found by DoInitList; if all 99 names are filled it keeps its
    ''' previous value.
    ''' </summary>
    Dim LocNewGrpNo As Integer = 0 '新規用
    ''' <summary>
    ''' Count of non-zero channel slots in the shown group, set by DoChList; Button1_Click writes
    ''' the next channel to slot LocChCount + 1.
    ''' </summary>
    Dim LocChCount As Integer = 0
    ''' <summary>
    ''' Channel picked in LstGroup, or 0 when the placeholder row is selected.
    ''' </summary>
    Dim LocChNo As Integer = 0
    ''' <summary>
    ''' Working copies are indexed 1 to 99; index 0 is never used.
    ''' </summary>
    Dim Loc_GroupName(99) As String
    Dim Loc_GroupCh(99, 99) As Integer
    Dim Loc_GroupChCount(99) As Integer

    Dim Loc_bBackColorTreeView As Color

    Dim Loc_MSG_01 As String = "グループに含まれるチャンネル.."
    Dim Loc_MSG_02 As String = "新規登録.."
    Dim Loc_MSG_03 As String = "チャンネルを選択.."

    ''' <summary>
    ''' Row 0 is a placeholder and each later row is the two-digit channel number followed directly
    ''' by its name, with no colon, because LstGroup_SelectedIndexChanged reads the number back from
    ''' the first two characters.
    ''' </summary>
    Private Sub DoChList(ByVal wNo As Integer)
        LstGroup.Items.Clear()
        LstGroup.Items.Add(Loc_MSG_01)
        LocChCount = 0
        For Cnt = 1 To 99
            If Loc_GroupCh(wNo, Cnt) <> 0 Then
                LocChCount = LocChCount + 1
                LstGroup.Items.Add(Format(Loc_GroupCh(wNo, Cnt), "00") & G_ChName(Loc_GroupCh(wNo, Cnt)))
            End If
        Next Cnt
        LstGroup.SelectedIndex = 0
    End Sub

    Private Sub DoInitMyGroup()
        For Cnt = 1 To 99
            Loc_GroupName(Cnt) = G_GroupName(Cnt)
            For Cnt01 = 1 To 99
                Loc_GroupCh(Cnt, Cnt01) = G_GroupCh(Cnt, Cnt01)
                Loc_GroupChCount(Cnt) = G_GroupChCount(Cnt)
            Next Cnt01
        Next Cnt
    End Sub

    ''' <summary>
    ''' Group names are listed only up to the first empty slot, so groups must stay packed from slot
    ''' 1; Button3_Click keeps them that way.
    ''' </summary>
    Private Sub DoInitList()
        Dim Cnt As Integer
        ComboGroup.Items.Clear()
        ComboGroup.Items.Add(Loc_MSG_02)
        For Cnt = 1 To 99
            If Loc_GroupName(Cnt) <> "" Then
                ComboGroup.Items.Add(Format(Cnt, "00") & ":" & Loc_GroupName(Cnt))
            Else
                LocNewGrpNo = Cnt
                Exit For
            End If
        Next Cnt
        ' LocNewGrpNo is set before this selection, so when ComboGroup_SelectedIndexChanged runs,
        ' it opens the new-group slot.
        ComboGroup.SelectedIndex = 0

        ComboCh.Items.Clear()
        ComboCh.Items.Add(Loc_MSG_03)
        For Cnt = 1 To 99
            If G_ChName(Cnt) <> "" Then
                ComboCh.Items.Add(Format(Cnt, "00") & ":" & G_ChName(Cnt))
            End If
        Next Cnt
        ComboCh.SelectedIndex = 0
        BtnSts(True)
    End Sub

    ''' <summary>
    ''' DoInitMyGroup and DoSwitchingLanguage must run before DoInitList, which reads the copied
    ''' names and adds the language-dependent placeholder texts.
    ''' </summary>
    Private Sub FrmMasGroup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = G_MyIcon
        BackColor = G_bBackColoer
        Loc_bBackColorTreeView = G_bBackColoer

        lbl02.ForeColor = G_bForeColor
        lbl01.ForeColor = G_bForeColor
        lbl03.ForeColor = G_bForeColor

        DoInitMyGroup()

        DoSwitchingLanguage()

        DoInitList()

        DoDispTreeView()

    End Sub

    Private Sub LstGroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LstGroup.SelectedIndexChanged
        If LstGroup.SelectedIndex = 0 Then
            LocChNo = 0
        Else
            LocChNo = Val(Mid(LstGroup.SelectedItem.ToString, 1, 2))
        End If

    End Sub

    ''' <summary>
    ''' Sorts the leading run of non-zero slots in ascending order with an exchange sort; for
    ''' example 5, 2, 9, 0 gives a run of 3 that becomes 2, 5, 9.
    ''' </summary>
    Private Sub DoSortCHInsideGroup(ByVal intGrpNo As Integer)
        Dim TmpGrp As Integer = 0
        For Cnt = 1 To 99
            If Loc_GroupCh(intGrpNo, Cnt) = 0 Then
                Exit For
            Else
                TmpGrp = TmpGrp + 1
            End If
        Next Cnt
        ' A run of 0 or 1 entries is already in order.
        If TmpGrp <= 1 Then
            Exit Sub
        End If
        For Cnt = 1 To TmpGrp - 1
            For Inner = Cnt + 1 To TmpGrp
                If Loc_GroupCh(intGrpNo, Cnt) > Loc_GroupCh(intGrpNo, Inner) Then
                    Dim bufCh As Integer
                    bufCh = Loc_GroupCh(intGrpNo, Cnt)
                    Loc_GroupCh(intGrpNo, Cnt) = Loc_GroupCh(intGrpNo, Inner)
                    Loc_GroupCh(intGrpNo, Inner) = bufCh
                End If
            Next Inner
        Next Cnt
    End Sub

    ''' <summary>
    ''' Adds the channel chosen in ComboCh to the selected group unless it is the placeholder or
    ''' already present.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        BtnSts(False)
        Dim CHNo As Integer

        If ComboCh.SelectedIndex = 0 Then
        Else
            CHNo = Val(Mid(ComboCh.SelectedItem.ToString, 1, 2))
            For Cnt = 1 To 99
                If Loc_GroupCh(LocGrpNo, Cnt) = CHNo Then
                    ' On a duplicate the handler jumps past the update, and the buttons are still
                    ' re-enabled.
                    GoTo DoExit
                End If
            Next Cnt
            ' Deletes compact the slots, so slot LocChCount + 1 is free; a group holding 3
            ' channels gets the new one in slot 4, and then the group is sorted.
            LocChCount = LocChCount + 1
            Loc_GroupCh(LocGrpNo, LocChCount) = CHNo
            DoSortCHInsideGroup(LocGrpNo)
            DoChList(LocGrpNo)
            Call DoDispTreeView()
        End If
DoExit:
        BtnSts(True)
    End Sub

    ''' <summary>
    ''' The globals are left untouched, so all staged edits are lost.
    ''' </summary>
    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        BtnSts(False)
        Call DoInitMasGroup()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Deletes the whole selected group; nothing happens when the selected slot has no name, as
    ''' with the new-group entry.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim bufName() As String = New String(99) {}
        Dim bufCh(,) As Long = New Long(99, 99) {}
        Dim bufChCnt As Long = 0
        BtnSts(False)
        If Loc_GroupName(LocGrpNo) = "" Then
        Else
            Loc_GroupName(LocGrpNo) = ""
            For Cnt = 1 To 99
                Loc_GroupCh(LocGrpNo, Cnt) = 0
            Next Cnt
            bufChCnt = 0
            ' Shifts every later group down one slot so the names stay packed; deleting group 2 of
            ' 4 moves 3 to 2 and 4 to 3, and slot 4 receives the empty slot 5.
            For Cnt = LocGrpNo To 99 - 1
                Loc_GroupName(Cnt) = Loc_GroupName(Cnt + 1)
                For CntIN = 1 To 99
                    Loc_GroupCh(Cnt, CntIN) = Loc_GroupCh(Cnt + 1, CntIN)
                Next CntIN
            Next Cnt
            Loc_GroupName(99) = ""
            For CntIN = 1 To 99
                Loc_GroupCh(99, CntIN) = 0
            Next CntIN
            ' Rebuilding the lists also moves the selection back to the new-group entry.
            DoInitList()
            Call DoDispTreeView()
        End If
        BtnSts(True)
    End Sub

    Private Sub CmdSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSubmit.Click
        BtnSts(False)
        Dim Mtxt As String = Trim(txtGroupName.Text)
        Dim Cnt As Integer

        ' A non-empty name typed while the new-group entry is selected names that slot. Otherwise
        ' any channels staged in the new-group slot are cleared, so no unnamed slot keeps members.
        If ComboGroup.SelectedIndex = 0 And LocNewGrpNo = LocGrpNo And Not Mtxt = "" Then
            Loc_GroupName(LocGrpNo) = Mtxt
        Else
            For Cnt = 1 To 99
                Loc_GroupCh(LocNewGrpNo, Cnt) = 0
            Next Cnt
        End If

        ' Renames the selected group; an empty text box leaves the name as it was.
        If Mtxt <> "" And Loc_GroupName(LocGrpNo) <> Mtxt Then
            Loc_GroupName(LocGrpNo) = Mtxt
        End If

        ' Writes back only the slots whose values differ from the globals, and each change is
        ' handed to DoSetGroupName or DoSetGroupCh.
        For Cnt = 1 To 99
            If G_GroupName(Cnt) <> Loc_GroupName(Cnt) Then
                G_GroupName(Cnt) = Loc_GroupName(Cnt)
                Call DoSetGroupName(Cnt)
            End If
            For Cnt01 = 1 To 99
                If G_GroupCh(Cnt, Cnt01) <> Loc_GroupCh(Cnt, Cnt01) Then
                    G_GroupCh(Cnt, Cnt01) = Loc_GroupCh(Cnt, Cnt01)
                    Call DoSetGroupCh(Cnt, Cnt01)
                End If
            Next Cnt01
        Next Cnt
        Call DoInitMasGroup()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Removes LocChNo from the selected group by copying the other members into bufCh in their
    ''' order and writing them back packed from slot 1; removing 7 from 3, 7, 9 leaves 3, 9 and a
    ''' count of 2.
    ''' </summary>
    Private Sub CmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDelete.Click
        Dim bufCh(99) As Long
        Dim bufChCnt As Long = 0

        BtnSts(False)

        If LocChNo = 0 Then
        Else
            For Cnt = 1 To 99
                bufCh(Cnt) = 0
            Next Cnt
            bufChCnt = 0
            For Cnt = 1 To 99
                If (Loc_GroupCh(LocGrpNo, Cnt) <> LocChNo) And (Loc_GroupCh(LocGrpNo, Cnt) <> 0) Then
                    bufChCnt = bufChCnt + 1
                    bufCh(bufChCnt) = Loc_GroupCh(LocGrpNo, Cnt)
                    Loc_GroupCh(LocGrpNo, Cnt) = 0
                Else
                    Loc_GroupCh(LocGrpNo, Cnt) = 0

                End If
            Next Cnt
            Loc_GroupChCount(LocGrpNo) = 0
            LocChCount = 0
            For Cnt = 1 To 99
                If bufCh(Cnt) <> 0 Then
                    Loc_GroupChCount(LocGrpNo) += 1
                    LocChCount = LocChCount + 1
                End If
                Loc_GroupCh(LocGrpNo, Cnt) = bufCh(Cnt)
            Next Cnt

            DoChList(LocGrpNo)

            Call DoDispTreeView()

        End If

        BtnSts(True)

    End Sub

    Private Sub ComboGroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboGroup.SelectedIndexChanged
        If ComboGroup.SelectedIndex = 0 Then
            LocGrpNo = LocNewGrpNo
        Else
            ' Combo entries start with the two-digit group number.
            LocGrpNo = Val(Mid(ComboGroup.SelectedItem.ToString, 1, 2))
        End If
        ' The new-group slot has an empty name, so the text box is cleared.
        txtGroupName.Text = Loc_GroupName(LocGrpNo)

        DoChList(LocGrpNo)

    End Sub

    ''' <summary>
    ''' Rebuilds the tree from the working copy: one root labelled by DoMultiGRP_RetLocName, one
    ''' node per group up to the first empty name, and one child per channel.
    ''' </summary>
    Private Sub DoDispTreeView()
        Dim chkCnt As Integer
        Dim GCnt As Integer
        Dim strAll As String = ""
        Dim strGCH As String = ""
        Dim strwk As String = ""
        Dim strwk2 As String = ""
        TreeView1.BackColor = Loc_bBackColorTreeView
        TreeView1.ForeColor = Color.White
        TreeView1.Nodes.Clear()
        With TreeView1
            Dim intCount As Integer = 1
            strAll = DoMultiGRP_RetLocName(G_CurrentFolderNo)
            .Nodes.Add(strAll)
            Dim RootNode As TreeNode = .Nodes(intCount - 1)

            GCnt = 1
            Do While (1)
                ' Group names come from Loc_GroupName and the channels from Loc_GroupCh, so both
                ' follow the working copy.
                If Loc_GroupName(GCnt) = "" Then
                    Exit Do
                Else
                    strGCH = GCnt.ToString("00") & ":"
                    strwk = strGCH & Loc_GroupName(GCnt)
                    RootNode.Nodes.Add(strwk)
                    Dim intCountIn As Integer = GCnt
                    ' Groups are added one by one from slot 1, so node index GCnt - 1 is the node
                    ' just added.
                    Dim ChildNode As TreeNode = .Nodes(intCount - 1). _
                    Nodes(intCountIn - 1)

                    chkCnt = 1
                    Do While (1)
                        If Loc_GroupCh(GCnt, chkCnt) <> 0 Then
                            ' Listing stops at the first member whose channel has no global name.
                            If G_ChName(Loc_GroupCh(GCnt, chkCnt)) = "" Then
                                Exit Do
                            End If
                            strGCH = Loc_GroupCh(GCnt, chkCnt).ToString("00") & ":"
                            strwk2 = strGCH & G_ChName(Loc_GroupCh(GCnt, chkCnt))
                            ChildNode.Nodes.Add(strwk2)
                        End If
                        chkCnt = chkCnt + 1
                        If chkCnt > 99 Then
                            Exit Do
                        End If
                    Loop
                End If
                GCnt = GCnt + 1
                If GCnt > 99 Then
                    Exit Do
                End If
            Loop
        End With
        TreeView1.Refresh()
        TreeView1.ExpandAll()

    End Sub

    Private Sub TreeView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView1.Click
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
    End Sub

    ''' <summary>
    ''' Enables or disables all five action buttons together.
    ''' </summary>
    Private Sub BtnSts(ByVal bFlag As Boolean)
        BtnCancel.Enabled = bFlag
        Button1.Enabled = bFlag
        CmdDelete.Enabled = bFlag
        CmdSubmit.Enabled = bFlag
        Button3.Enabled = bFlag
    End Sub

    Private Sub DoSwitchingLanguage()
        ' Only G_Language 0 keeps the designer texts and the default messages; any other value
        ' switches to the English texts.
        If G_Language = 0 Then
        Else
            Loc_MSG_01 = "CH included in GRP"
            Loc_MSG_02 = "New Regist.."
            Loc_MSG_03 = "Select Channel"

            Me.Text = "Group Master Registration"

            lbl01.Text = "Group Select"
            lbl02.Text = "Group Name"
            lbl03.Text = "CHannel Select"

            Button3.Text = "DEL"
            Button1.Text = "ADD"
            CmdDelete.Text = "DEL"
            BtnCancel.Text = "Exit"
            CmdSubmit.Text = "Submit"
        End If

    End Sub


End Class
