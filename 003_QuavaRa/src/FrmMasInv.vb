Option Explicit On
Option Strict On

Public Class FrmMasInv

    ''' <summary>
    ''' Shows the current globals; theme colors and the language are applied after the fields are
    ''' filled.
    ''' </summary>
    Private Sub FrmMasInv_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtVo.Text = G_VoH.ToString
        txtPowRate.Text = G_PowerRate.ToString
        Me.Icon = G_MyIcon
        DoSwitchingLanguage()
        Me.BackColor = G_bBackColoer
        Me.Label1.ForeColor = G_bForeColor
        Me.Label2.ForeColor = G_bForeColor
        Me.Label3.ForeColor = G_bForeColor

    End Sub

    Private Sub CmdExit_Click(sender As Object, e As EventArgs) Handles CmdExit.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles CmdSubmit.Click
        Dim LocV As Integer
        Dim LocP As String
        ' Val reads only the leading number and gives 0 for text it cannot parse; CInt then
        ' rounds, so "230.6" becomes 231.
        LocV = CInt(Val(txtVo.Text))
        LocP = CStr(Val(txtPowRate.Text))
        ' A zero or unreadable voltage or power factor is rejected and the globals stay unchanged.
        If LocV = 0 Or CDbl(LocP) = 0 Then
            MsgBox("数値を入力してください", vbExclamation, Me.Text)
            Exit Sub
        Else
            G_VoH = LocV
            G_PowerRate = CDbl(LocP)
            DoSetInv()
        End If
        ' Runs only after the values were accepted, so the dialog stays open after the warning.
        Me.Close()
    End Sub

    Private Sub DoSwitchingLanguage()
        ' Language 0 keeps the designer's Japanese captions.
        If G_Language = 0 Then Return
        Me.Text = G_FRMMASINV(0)
        Me.CmdSubmit.Text = G_COMMON(1)
        Me.CmdExit.Text = G_COMMON(0)
        Me.Label1.Text = G_FRMMASINV(1)
        Me.Label2.Text = G_FRMMASINV(2)
    End Sub


End Class
