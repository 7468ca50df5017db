Option Strict Off
Option Explicit On
''' <summary>
''' Choice of the device link, TCP/IP or RS-232C. OK saves it to PROTOCOL.INI [COMSELECT] with
''' DoSaveCommSelect and hands it back in G_IF_TCP (G_IF_SUBFORMRESULT 1); G_TCP itself is left for
''' the caller, which may first close the link that is open.
''' </summary>
Public Class FrmCommSelect

    Private Sub FrmCommSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = G_MyIcon
        G_IF_SUBFORMRESULT = 0
        G_IF_TCP = G_TCP

        DoCenterForm(Me)
        If G_Language <> 0 Then
            Me.Text = "Communication Select"
            btnCancel.Text = "Exit"
            btnOK.Text = "Submit"
        End If
        rbTCP.Checked = G_TCP
        rbRS232C.Checked = Not G_TCP
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim bCurrent As Boolean = G_TCP

        G_IF_TCP = rbTCP.Checked
        G_TCP = G_IF_TCP
        Call DoSaveCommSelect()
        G_TCP = bCurrent
        G_IF_SUBFORMRESULT = 1

        Me.Close()
    End Sub
End Class
