' Lets the user edit the one client name kept in slot 1 of the shared G_ClientName array. Loading
' fills the name box and applies icon, captions and colours from globals. Submit stores the
' trimmed name, passes the slot to DoSetClient and closes the form. Delete blanks the slot, passes
' it to DoSetClient and rebuilds the list. Picking a list entry fills the number and name boxes,
' while entry 0 clears them.
Option Compare Text
Public Class FrmMasClient

    '----------------------------------------------------------------------------
    Private Sub DoInitListClient()
        Dim sIndex As Integer
        Me.lstClient.Items.Clear()
        Me.lstClient.Items.Add("新規登録..")
        For sIndex = 1 To 1
            If G_ClientName(sIndex) = "" Then
            Else
                Me.lstClient.Items.Add(Format(sIndex, "00") & ":" & G_ClientName(sIndex))
            End If
        Next sIndex
        ' After Clear the index is -1, so selecting entry 0 raises SelectedIndexChanged, which
        ' empties both text boxes.
        Me.lstClient.SelectedIndex = 0
    End Sub
    '----------------------------------------------------------------------------
    Private Sub FrmMasClient_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.txtClientName.Text = G_ClientName(1)
        Me.Icon = G_MyIcon
        Call DoSwitchingLanguage()
        Me.BackColor = G_bBackColoer
        Me.Label1.ForeColor = G_bForeColor
    End Sub
    '----------------------------------------------------------------------------
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstClient.SelectedIndexChanged
        If Me.lstClient.SelectedIndex = 0 Then
            Me.txtClientNo.Text = ""
            Me.txtClientName.Text = ""
        Else
            Dim ix As Integer
            ' Reads the two-digit prefix written by DoInitListClient, so "01:name" gives 1.
            ix = CInt(Val(Mid(CStr(Me.lstClient.SelectedItem), 1, 2)))
            Me.txtClientNo.Text = Format(ix, "")
            Me.txtClientName.Text = G_ClientName(ix)
        End If

    End Sub
    '----------------------------------------------------------------------------
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSubmit.Click
        Dim ix As Integer
        Dim sRecName As String

        ix = 1
        sRecName = Trim(Me.txtClientName.Text)

        ' With ix fixed at 1 this check passes, so the name is stored before the form closes.
        If ix > 99 Or ix < 1 Then
            MsgBox("ロケーション番号は１～９９までの数値を入力してください", MsgBoxStyle.Exclamation, Me.Text)
        Else
            G_ClientName(ix) = sRecName
            Call DoSetClient(ix)
        End If
        Me.Close()
    End Sub
    '----------------------------------------------------------------------------
    Private Sub CmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDelete.Click
        Dim ix As Integer
        Dim sRecName As String

        ix = 1
        sRecName = ""

        If ix > 99 Or ix < 1 Then
            MsgBox("ロケーション番号は１～９９までの数値を入力してください", MsgBoxStyle.Exclamation, Me.Text)
        Else
            G_ClientName(ix) = sRecName
            Call DoSetClient(ix)
            ' Rebuilding drops the now-empty slot and reselects entry 0, which clears the text
            ' boxes.
            Call DoInitListClient()
        End If

    End Sub
    '----------------------------------------------------------------------------
    Private Sub CmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExit.Click
        Me.Close()
    End Sub
    '----------------------------------------------------------------------------
    Private Sub DoSwitchingLanguage()

        ' A value of 0 keeps the Japanese designer captions; any other value loads captions from
        ' the global text tables.
        If G_Language = 0 Then
            ' 日本語
        Else
            Me.Text = G_FRMMASCLIENT(0)
            Me.Label1.Text = G_FRMMASCLIENT(1)
            Me.CmdSubmit.Text = G_COMMON(1)
            Me.CmdExit.Text = G_COMMON(0)
        End If

    End Sub
    '----------------------------------------------------------------------------
End Class
