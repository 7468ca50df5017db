''' <summary>
''' Edits the shared values G_VoH and G_PowerRate: loading fills both boxes from them and applies
''' the shared icon and colors, and submitting parses the boxes, stores nonzero results, calls
''' DoSetInv and closes.
''' </summary>
Public Class FrmMasInv

    Private Sub FrmMasInv_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '初期化
        Me.txtVo.Text = G_VoH.ToString
        Me.txtPowRate.Text = G_PowerRate.ToString

        Me.Icon = G_MyIcon
        Me.BackColor = G_bBackColoer
        Me.Label1.ForeColor = G_bForeColor
        Me.Label2.ForeColor = G_bForeColor
        Me.Label3.ForeColor = G_bForeColor
    End Sub

    Private Sub CmdExit_Click(sender As Object, e As EventArgs) Handles CmdExit.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles CmdSubmit.Click
        Dim wnVo As Integer
        Dim wnPowRate As String
        ' Val reads only a leading number, so "abc" or an empty box gives 0 and triggers the
        ' warning.
        wnVo = Val(Me.txtVo.Text)
        wnPowRate = Val(Me.txtPowRate.Text)

        If wnVo = 0 Or wnPowRate = 0 Then
            MsgBox("数値を入力してください", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, Me.Text)
            Exit Sub
        Else
            ' Both globals are written before DoSetInv runs.
            G_VoH = wnVo
            G_PowerRate = wnPowRate
            '値設定
            DoSetInv()
        End If

        ' This runs only after the values were accepted, so the dialog stays open after the warning.
        Me.Close()
    End Sub

End Class
