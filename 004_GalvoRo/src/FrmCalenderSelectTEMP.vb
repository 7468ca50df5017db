Option Strict Off
Option Explicit On
''' <summary>
''' Picks the day and channel whose temperature data FrmDispDataTEMP shows (G_IF_YYYY/MM/DD/CHNO).
''' </summary>
Public Class FrmCalenderSelectTEMP
    Inherits FrmCalenderSelectDMD
    Private Loc_numCH As New NumericUpDown With {.Minimum = 1, .Maximum = GC_ALLCH_MAX, .Width = 60, .Location = New Point(270, 12)}

    Public Sub New()
        Me.Text = "温度データ表示"
        Me.Controls.Add(Loc_numCH)
    End Sub

    Protected Overrides Function DoNewDispForm() As Form
        G_IF_CHNO = CInt(Loc_numCH.Value)
        Return New FrmDispDataTEMP
    End Function
End Class
