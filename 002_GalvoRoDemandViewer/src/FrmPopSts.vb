''' <summary>
''' Progress popup: the caller sets TotalNum and NowMessage before showing it, then updates NowNum
''' and NowMessage while a 100 ms timer copies them into the bar and label.
''' </summary>
Public Class FrmPopSts
    Public TotalNum As Long
    Public NowNum As Long
    Public NowMessage As String

    Private Sub FrmPopSts_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = G_MyIcon
        Me.BackColor = G_bBackColoer
        Me.Label1.ForeColor = G_bForeColor
        Me.LblMessage.ForeColor = G_bForeColor

        Me.PBar.Maximum = TotalNum
        Me.PBar.Value = 0
        Me.LblMessage.Text = NowMessage

        Me.TimDataGet.Interval = 100
        Me.TimDataGet.Enabled = True
    End Sub

    Private Sub TimDataGet_Tick(sender As Object, e As EventArgs) Handles TimDataGet.Tick
        Me.PBar.Maximum = TotalNum
        ' NowNum must stay within 0 to TotalNum, since ProgressBar rejects a Value above Maximum.
        Me.PBar.Value = NowNum
        Me.LblMessage.Text = NowMessage
    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub
End Class
