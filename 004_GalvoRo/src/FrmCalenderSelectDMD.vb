Option Strict Off
Option Explicit On
''' <summary>
''' Picks the day whose demand data FrmDispDataDMD shows (G_IF_YYYY/MM/DD).
''' </summary>
Public Class FrmCalenderSelectDMD
    Inherits System.Windows.Forms.Form
    Protected Loc_Calendar As New MonthCalendar With {.MaxSelectionCount = 1, .Location = New Point(12, 12)}

    Public Sub New()
        DoInitSimpleForm(Me, "デマンドデータ表示", 7)
        Me.Controls.Add(Loc_Calendar)
        DoAddOKCancel(Me, 7, AddressOf DoDispData, "表示")
    End Sub

    Private Sub DoDispData()
        G_IF_YYYY = Loc_Calendar.SelectionStart.Year
        G_IF_MM = Loc_Calendar.SelectionStart.Month
        G_IF_DD = Loc_Calendar.SelectionStart.Day
        Using frm As Form = DoNewDispForm()
            frm.ShowDialog()
        End Using
    End Sub

    Protected Overridable Function DoNewDispForm() As Form
        Return New FrmDispDataDMD
    End Function
End Class
