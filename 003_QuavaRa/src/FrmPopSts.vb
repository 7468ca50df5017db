' Shows progress for a long job. The caller writes TotalNum, NowNum and NowMessage, and a 100 ms
' timer copies them onto the bar and label, so the caller never touches the controls directly.
Option Compare Text
Public Class FrmPopSts
    Public TotalNum As Long
    Public NowNum As Long
    Public NowMessage As String
    Private Sub FrmPopSts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.BackColor = G_bBackColoer
        Me.Label1.ForeColor = G_bForeColor
        Me.LblMessage.ForeColor = G_bForeColor

        Me.PBar.Maximum = TotalNum
        Me.PBar.Value = 0
        LblMessage.Text = NowMessage

        DoSwitchingLanguage()

        TimDataGet.Interval = 100
        TimDataGet.Enabled = True

    End Sub

    Private Sub TimDataGet_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimDataGet.Tick
        ' Maximum is refreshed before Value on every tick so a changed TotalNum applies first.
        ' NowNum must stay within 0..TotalNum, or ProgressBar.Value throws.
        Me.PBar.Maximum = TotalNum
        Me.PBar.Value = NowNum
        LblMessage.Text = NowMessage
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        FrmGetEcoData.DoTest()
    End Sub

    Private Sub DoSwitchingLanguage()

        If G_Language = 0 Then
            Exit Sub
        End If

    End Sub
End Class
