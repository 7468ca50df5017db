''' <summary>
''' Popup form; on load it takes the shared icon and colors.
''' </summary>
Public Class FrmPopUp

    Private Sub FrmPopUp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = G_MyIcon
        Me.BackColor = G_bBackColoer
        Me.Label1.ForeColor = G_bForeColor
    End Sub
End Class
