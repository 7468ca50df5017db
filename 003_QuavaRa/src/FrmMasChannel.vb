' Edits the names of channels 1 to 99 held in the shared G_ChName array, listing them under a
' title row so that a row's index equals its channel number. Selecting a row fills the number and
' name boxes. Button1 stores the typed name and sets the parallel G_ChClient, G_ChGroup and
' G_ChBunrui entries to 1, Button2 blanks the name and zeroes them, and both rebuild the list.
' BtnRegExit calls DoSetCh for every channel and then DoCountNumKOKI_ByCHName, while BtnInitExit
' calls DoInitMasCh.
Option Compare Text


Public Class FrmMasChannel

    ''' <summary>
    ''' Japanese defaults, kept when G_Language is 0 and otherwise replaced by DoSwitchingLanguage.
    ''' </summary>
    Private Loc_Ttl_ChLst As String = "チャンネル一覧"
    Private Loc_Msg01 As String = "ロケーション名を選択してください"
    Private Loc_Msg02 As String = "グループを選択してください"
    Private Loc_Msg03 As String = "分類を選択してください"
    Private Loc_Msg04 As String = "Ch番号は１～９９までの数値を入力してください"
    Private Loc_Msg05 As String = "Ch名を入力してください"

    Private Sub DoInitList()
        Dim sch As Integer

        Me.LstCh.Items.Clear()
        Me.LstCh.Items.Add(Loc_Ttl_ChLst)

        For sch = 1 To 99
            ' Zero-padding keeps the number in the first two characters, which the selection
            ' handler reads back, e.g. channel 7 shows as "07:" plus its name.
            Me.LstCh.Items.Add(Format(sch, "00") & ":" & G_ChName(sch))
        Next sch
        Call DoBtnEnabled(True)
        ' Selecting the title row makes the selection handler clear both text boxes.
        Me.LstCh.SelectedIndex = 0
    End Sub

    Private Sub FrmMasChannel_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = G_MyIcon
        Me.BackColor = G_bBackColoer
        Me.Label3.ForeColor = G_bForeColor
        Me.Label4.ForeColor = G_bForeColor

        '言語切り替え
        Call DoSwitchingLanguage()
        ' Runs after DoSwitchingLanguage so the title row uses the translated text.
        Call DoInitList()
    End Sub

    Private Sub LstCh_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LstCh.SelectedIndexChanged
        Dim iNumCh As Integer

        If Me.LstCh.SelectedIndex = 0 Then
            Me.txtChNo.Text = ""
            Me.txtChName.Text = ""
            Exit Sub
        End If

        ' For a row such as "07:..." this yields 7.
        iNumCh = Val(Mid(Me.LstCh.SelectedItem, 1, 2))

        Me.txtChNo.Text = Format(iNumCh, "")
        Me.txtChName.Text = G_ChName(iNumCh)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim iNumCh As Integer
        Dim sName As String
        Dim sGrp As String
        Dim sBun As String
        Dim stmp As String

        ' Val gives 0 for non-numeric text, so such input fails the range check below.
        iNumCh = Val(Me.txtChNo.Text)
        sName = Trim(Me.txtChName.Text)
        ' These String variables hold "1" after the assignment.
        sGrp = 1
        sBun = 1
        stmp = 1
        If iNumCh > 99 Or iNumCh < 1 Then
            MsgBox(Loc_Msg04, MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If

        If sName = "" Then
            MsgBox(Loc_Msg05, MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If

        G_ChName(iNumCh) = sName
        G_ChClient(iNumCh) = sGrp
        G_ChGroup(iNumCh) = sBun
        G_ChBunrui(iNumCh) = stmp

        Call DoInitList()

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim iNumCh As Integer
        Dim sName As String

        iNumCh = Val(Me.txtChNo.Text)
        sName = ""

        ' Only the number is checked; clearing needs no name.
        If iNumCh > 99 Or iNumCh < 1 Then
            MsgBox(Loc_Msg04, MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If

        G_ChName(iNumCh) = sName
        G_ChGroup(iNumCh) = 0
        G_ChClient(iNumCh) = 0
        G_ChBunrui(iNumCh) = 0

        Call DoInitList()
    End Sub

    Private Sub BtnInitExit_Click(sender As Object, e As EventArgs) Handles BtnInitExit.Click
        ' Disabling the buttons first blocks further clicks while the closing work runs.
        Call DoBtnEnabled(False)
        Call DoInitMasCh()
        Me.Close()

    End Sub

    Private Sub BtnRegExit_Click(sender As Object, e As EventArgs) Handles BtnRegExit.Click
        Dim n As Integer

        Call DoBtnEnabled(False)
        For n = 1 To 99
            Call DoSetCh(n)
        Next n
        Call DoCountNumKOKI_ByCHName()

        Me.Close()

    End Sub

    Private Sub DoBtnEnabled(ByVal iSts As Boolean)
        Me.Button1.Enabled = iSts
        Me.Button2.Enabled = iSts
        Me.BtnInitExit.Enabled = iSts
        Me.BtnRegExit.Enabled = iSts

    End Sub
  '言語切り替え処理
    Private Sub DoSwitchingLanguage()
        If G_Language = 0 Then Exit Sub

        Me.Text = G_FRMMASCHANNEL(0)
        'ボタン
        Me.BtnRegExit.Text = G_COMMON(1)
        Me.BtnInitExit.Text = G_COMMON(0)
        Me.Button1.Text = G_COMMON(17)
        Me.Button2.Text = G_COMMON(18)
        'ラベル
        Me.Label3.Text = G_FRMMASCHANNEL(1)
        Me.Label4.Text = G_FRMMASCHANNEL(2)

        Loc_Ttl_ChLst = G_FRMMASCHANNEL(3)
        Loc_Msg01 = G_FRMMASCHANNEL(4)
        Loc_Msg02 = G_FRMMASCHANNEL(5)
        Loc_Msg03 = G_FRMMASCHANNEL(6)
        Loc_Msg04 = G_FRMMASCHANNEL(7)
        Loc_Msg05 = G_FRMMASCHANNEL(8)

    End Sub

End Class
