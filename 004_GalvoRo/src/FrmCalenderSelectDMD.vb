Option Strict Off
Option Explicit On
''' <summary>
''' Picks the day whose demand data FrmDispDataDMD shows (G_IF_YYYY/MM/DD, G_IF_FullPath); stays
''' open for the next day until 閉じる.
''' </summary>
Public Class FrmCalenderSelectDMD
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' The picker starts on yesterday, the last full day of data.
    ''' </summary>
    Protected Loc_dtpDay As New DateTimePicker With {.Format = DateTimePickerFormat.Short, .Width = 150, .Location = New Point(12, 12), .Value = Today.AddDays(-1)}
    Protected Loc_btnDisp As New Button With {.Text = "表示", .Size = New Size(100, 26), .Location = New Point(170, 60)}

    Public Sub New()
        DoInitSimpleForm(Me, "デマンドデータ表示", 2)
        Dim btnClose As New Button With {.Text = "閉じる", .Size = New Size(100, 26), .Location = New Point(310, 60)}
        AddHandler Loc_btnDisp.Click, AddressOf DoDispData
        AddHandler btnClose.Click, Sub() Me.Close()
        Me.Controls.AddRange({Loc_dtpDay, Loc_btnDisp, btnClose})
        ' These two properties make Enter run DoDispData and Esc close the form.
        Me.AcceptButton = Loc_btnDisp
        Me.CancelButton = btnClose
    End Sub

    Private Sub DoDispData()
        ' The date goes into the globals before DoRetFullPath runs, because the overrides build
        ' the path from G_IF_YYYY/MM/DD rather than from parameters.
        G_IF_YYYY = Loc_dtpDay.Value.Year
        G_IF_MM = Loc_dtpDay.Value.Month
        G_IF_DD = Loc_dtpDay.Value.Day
        G_IF_FullPath = DoRetFullPath()
        ' A nonzero result is treated as no file. The message is shown and no display form is
        ' created.
        If KSPFileIsExist(G_IF_FullPath) <> 0 Then
            MsgBox(G_MSG_ERR01_NODATA, MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        ' Using disposes the display form once its dialog closes, and this picker stays open for
        ' another day.
        Using frm As Form = DoNewDispForm()
            frm.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Demand files are per month, so only year and month go into the path. Subclasses change the
    ''' file here without copying DoDispData.
    ''' </summary>
    Protected Overridable Function DoRetFullPath() As String
        Return DoMakeVelmeLinFileFullPathDMD(G_IF_YYYY, G_IF_MM)
    End Function

    Protected Overridable Function DoNewDispForm() As Form
        Return New FrmDispDataDMD
    End Function
End Class
