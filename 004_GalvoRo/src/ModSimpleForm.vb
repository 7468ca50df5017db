Option Strict Off
Option Explicit On
''' <summary>
''' Builds the plain settings dialogs of GalvoRo that have no designer (FrmSENDTO, FrmMailBaseInfSet,
''' FrmFTPSet, FrmSetMultiGRPInf ...): a caption, labelled rows and OK / キャンセル.
''' </summary>
Module ModSimpleForm
    Private Const C_ROWHEIGHT As Integer = 28
    Private Const C_LEFTLABEL As Integer = 12
    Private Const C_LEFTFIELD As Integer = 170

    Public Sub DoInitSimpleForm(ByVal frm As Form, ByVal sTitle As String, ByVal intRows As Integer)
        frm.Text = sTitle
        frm.Icon = G_MyIcon
        frm.FormBorderStyle = FormBorderStyle.FixedDialog
        frm.MaximizeBox = False
        frm.MinimizeBox = False
        frm.StartPosition = FormStartPosition.CenterScreen
        frm.ClientSize = New Size(C_LEFTFIELD + 260, (intRows + 2) * C_ROWHEIGHT)
    End Sub

    ''' <summary>
    ''' A label and a text box on row intRow (0 = top).
    ''' </summary>
    Public Function DoAddField(ByVal frm As Form, ByVal intRow As Integer, ByVal sCaption As String, ByVal sValue As String, Optional ByVal bPassword As Boolean = False) As TextBox
        Dim lbl As New Label With {.Text = sCaption, .AutoSize = True, .Location = New Point(C_LEFTLABEL, 12 + intRow * C_ROWHEIGHT)}
        Dim txt As New TextBox With {.Text = sValue, .Width = 240, .Location = New Point(C_LEFTFIELD, 8 + intRow * C_ROWHEIGHT)}
        If bPassword Then txt.UseSystemPasswordChar = True
        frm.Controls.Add(lbl)
        frm.Controls.Add(txt)
        Return txt
    End Function

    ''' <summary>
    ''' OK (runs okProc, then closes with G_IF_SUBFORMRESULT = 1) and キャンセル (closes with 0).
    ''' </summary>
    Public Sub DoAddOKCancel(ByVal frm As Form, ByVal intRow As Integer, ByVal okProc As Action, Optional ByVal sOKText As String = "OK")
        Dim btnOK As New Button With {.Text = sOKText, .Size = New Size(100, 26), .Location = New Point(C_LEFTFIELD, 8 + intRow * C_ROWHEIGHT)}
        Dim btnCancel As New Button With {.Text = "キャンセル", .Size = New Size(100, 26), .Location = New Point(C_LEFTFIELD + 140, 8 + intRow * C_ROWHEIGHT)}
        AddHandler btnOK.Click, Sub()
                                    okProc()
                                    G_IF_SUBFORMRESULT = 1
                                    frm.Close()
                                End Sub
        AddHandler btnCancel.Click, Sub() frm.Close()
        frm.Controls.Add(btnOK)
        frm.Controls.Add(btnCancel)
        frm.AcceptButton = btnOK
        frm.CancelButton = btnCancel
        G_IF_SUBFORMRESULT = 0
    End Sub
End Module
