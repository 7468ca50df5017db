Option Strict Off
Option Explicit On
''' <summary>
''' Picks the day and channel whose temperature data FrmDispDataTEMP shows (G_IF_YYYY/MM/DD/CHNO,
''' G_IF_FullPath).
''' </summary>
Public Class FrmCalenderSelectTEMP
    Inherits FrmCalenderSelectDMD
    ''' <summary>
    ''' The channel box only accepts values from 1 to GC_ALLCH_MAX.
    ''' </summary>
    Protected Loc_numCH As New NumericUpDown With {.Minimum = 1, .Maximum = GC_ALLCH_MAX, .Width = 60, .Location = New Point(250, 12)}

    ''' <summary>
    ''' The base constructor has already built the form, so this only renames it and adds the
    ''' channel box.
    ''' </summary>
    Public Sub New()
        Me.Text = "温度データ表示"
        Me.Controls.Add(New Label With {.Text = "CH", .AutoSize = True, .Location = New Point(210, 16)})
        Me.Controls.Add(Loc_numCH)
    End Sub

    Protected Overrides Function DoRetFullPath() As String
        ' The channel is stored here because DoDispData calls this override after the date globals
        ' are set. Temperature files are per day and channel.
        G_IF_CHNO = CInt(Loc_numCH.Value)
        Return DoMakeVelmeLinFileFullPathTEMP(G_IF_YYYY, G_IF_MM, G_IF_DD, G_IF_CHNO)
    End Function

    Protected Overrides Function DoNewDispForm() As Form
        Return New FrmDispDataTEMP
    End Function
End Class
