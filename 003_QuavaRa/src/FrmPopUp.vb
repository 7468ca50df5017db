' Shows a fixed message popup with the shared icon and colours. When G_Language is nonzero, the
' title and label come from the shared string tables.
Option Compare Text
Public Class FrmPopUp

    Private Sub FrmPopUp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.Icon = G_MyIcon

        DoSwitchingLanguage()
        Me.BackColor = G_bBackColoer
        Me.Label1.ForeColor = G_bForeColor

    End Sub
    Private Sub DoSwitchingLanguage()

        If G_Language = 0 Then
            Exit Sub
        End If

        Me.Text = G_FRMPOPUP(0)
        Me.Label1.Text = G_COMMON(20)

    End Sub
End Class
