Option Strict Off
Option Explicit On
''' <summary>
''' The hidden settings dialog of FrmCHSet (double-click on its hidden label): nothing is known of
''' its settings, so it only opens and closes.
''' </summary>
Public Class FrmSecretSet
    Inherits System.Windows.Forms.Form

    Public Sub New()
        DoInitSimpleForm(Me, "設定", 0)
        DoAddOKCancel(Me, 0, Sub()
                             End Sub)
    End Sub
End Class
