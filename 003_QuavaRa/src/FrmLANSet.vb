Option Compare Text
Imports System.Windows.Forms

Public Class FrmLANSet

  Private Loc_IP As String
  Private Loc_PortNo As Integer


  Private Sub DoInitScreen()
    txtIPADR.Text = G_SendIP
    txtPortNo.Text = CStr(G_SendPortNo)

  End Sub

  ''' <summary>
  ''' Copies the screen into Loc_IP and Loc_PortNo. Returns -1 with focus on the address box when
  ''' the trimmed address is empty, -1 with focus on the port box when the port is not 1-65535, else 0.
  ''' </summary>
  Private Function DoGetScreenData() As Integer
    Loc_IP = txtIPADR.Text.Trim
    If Loc_IP = "" Then
      MsgBox("", MsgBoxStyle.Exclamation, Me.Text)
      txtIPADR.Focus()
      Return -1
    End If
    ' The port must be a whole number from 1 to 65535.
    Dim port As Integer
    If Not Integer.TryParse(txtPortNo.Text.Trim, port) OrElse port < 1 OrElse port > 65535 Then
      MsgBox("", MsgBoxStyle.Exclamation, Me.Text)
      txtPortNo.Focus()
      Return -1
    End If
    Loc_PortNo = port
    Return 0
  End Function

  Private Sub FrmLANSet_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

  End Sub

  Private Sub FrmLANSet_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    Me.Icon = G_MyIcon
    Me.BackColor = G_bBackColoer
    Me.ForeColor = G_bForeColor
    DoCenterForm(Me)
    Call DoSwitchingLanguage()

    Call DoInitScreen()
  End Sub

  Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
    '戻る
    Me.Close()
  End Sub

  Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click

    ' Globals change only after validation passes.
    If DoGetScreenData() <> 0 Then Return

    G_SendIP = Loc_IP
    G_SendPortNo = Loc_PortNo

    '設定反映
    Call DoSaveLANSet()

    Me.Close()

  End Sub

  Private Sub DoSwitchingLanguage()
    If G_Language = 0 Then Return '日本語

    Me.Text = "LAN/Ether setting"
    btnCancel.Text = "Exit"
    btnOK.Text = "Submit"
    lbl01.Text = "IP Address"
    lbl02.Text = "Port No."


  End Sub
End Class
