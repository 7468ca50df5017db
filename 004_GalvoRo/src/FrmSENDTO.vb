Option Strict Off
Option Explicit On
''' <summary>
''' The eight mail recipients G_SendTo(1..8), saved by 003's DoSaveMailSendToInf.
''' </summary>
Public Class FrmSENDTO
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Slot 0 stays unused, so box i pairs with G_SendTo(i) for each i from 1 to GC_SENDTO_MAX.
    ''' </summary>
    Private Loc_txtSendTo(GC_SENDTO_MAX) As TextBox

    Public Sub New()
        DoInitSimpleForm(Me, "メール宛先設定", GC_SENDTO_MAX)
        For i As Integer = 1 To GC_SENDTO_MAX
            ' Rows count from 0, so recipient 1 sits on row 0 with the label "宛先01".
            Loc_txtSendTo(i) = DoAddField(Me, i - 1, "宛先" & i.ToString("00"), G_SendTo(i))
        Next
        DoAddOKCancel(Me, GC_SENDTO_MAX, Sub()
                                             For i As Integer = 1 To GC_SENDTO_MAX
                                                 ' The trimmed text goes back into G_SendTo first,
                                                 ' because the save writes these globals.
                                                 G_SendTo(i) = Loc_txtSendTo(i).Text.Trim
                                             Next
                                             DoSaveMailSendToInf()
                                         End Sub)
    End Sub
End Class
