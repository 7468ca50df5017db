Option Strict Off
Option Explicit On
''' <summary>
''' Asks before the monthly automatic collection: G_IF_ConfirmAuto = 1 (yes) or 0 (no).
''' </summary>
Public Class FrmConfirm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        DoInitSimpleForm(Me, "確認", 1)
        Me.Controls.Add(New Label With {.Text = "前月のデータを取得します。よろしいですか？", .AutoSize = True, .Location = New Point(12, 12)})
        G_IF_ConfirmAuto = 0
        DoAddOKCancel(Me, 1, Sub() G_IF_ConfirmAuto = 1, "はい")
    End Sub
End Class
