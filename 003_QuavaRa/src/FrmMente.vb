' A password-protected maintenance dialog for two Excel output settings. On load, the global
' values are copied into form fields and shown in text boxes. On submit, the password is checked,
' the boxes are read back into the fields, copied to the globals and saved through
' DoExelOutSaveINI, and the form closes. Closing any other way leaves the globals as they were,
' because only submit copies the fields back.
Option Compare Text
Option Explicit On
Option Strict On

Public Class FrmMente
    ''' <summary>
    ''' These are working copies of the globals; DoGlobal2Local overwrites these initial values on
    ''' load.
    ''' </summary>
    Dim Loc_ExcelOut As Integer = 2
    Dim Loc_outPutLastFlag As Integer = 0
    Const C_PASSWORD As String = "GalvoRo"
    Const C_MeTitle As String = "メンテナンス"
    Const C_ToolTip1 As String = "Excel出力時、Excel画面を　0(Default)=表示する/1=表示しない／2=経過を表示しない"
    Const C_ToolTip2 As String = "最後に、0=Excelを閉じる／1=閉じない"
    Private Sub DoGlobal2Local()
        Loc_ExcelOut = G_ExcelOut                   'Excel出力時、Excel画面を　0(Default)=表示する/1=表示しない
        Loc_outPutLastFlag = G_outPutLastFlag       '最後に、0=Excelを閉じる／1=閉じない
    End Sub
    Private Sub DoLocal2Global()
        G_ExcelOut = Loc_ExcelOut                   'Excel出力時、Excel画面を　0(Default)=表示する/1=表示しない
        G_outPutLastFlag = Loc_outPutLastFlag       '最後に、0=Excelを閉じる／1=閉じない
    End Sub

    Private Sub DoInitScreen()
        Me.Icon = G_MyIcon
        Me.BackColor = G_bBackColoer
        txtG_ExcelOut.Text = Loc_ExcelOut.ToString                   'Excel出力時、Excel画面を　0(Default)=表示する/1=表示しない
        txtG_outPutLastFlag.Text = Loc_outPutLastFlag.ToString       '最後に、0=Excelを閉じる／1=閉じない

    End Sub
    Dim Loc_PASSWORD As String
    Private Sub DoGetScreenPASS()
        Loc_PASSWORD = txtPASSWORD.Text.Trim
    End Sub
    Private Function DoGetScreen() As Integer
        ' Val reads only the leading number, so "1abc" becomes 1 and non-numeric text becomes 0;
        ' no range check is made on either value.
        Loc_ExcelOut = CInt(Val(txtG_ExcelOut.Text.Trim))                   'Excel出力時、Excel画面を　0(Default)=表示する/1=表示しない
        Loc_outPutLastFlag = CInt(Val(txtG_outPutLastFlag.Text.Trim))       '最後に、0=Excelを閉じる／1=閉じない
        Return 0
    End Function
    Private Sub DoErrMSG1()
        MsgBox("パスワードが間違っています。", vbExclamation, C_MeTitle)
    End Sub
    Private Sub DoErrMSG2()
        MsgBox("入力が間違っています。", vbExclamation, C_MeTitle)
    End Sub


    Private Sub FrmMente_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        KSPCenterForm(Me)               '画面の位置調整
        ' This must run before DoInitScreen, which displays these fields.
        DoGlobal2Local()        'GLOBAL -> LOCAL　ロード
        DoSwitchingLanguage()
        DoInitScreen()

    End Sub

    Private Sub btnSubmit_Click(sender As Object, e As EventArgs) Handles btnSubmit.Click
        Dim LocF As Integer
        ' Disabled to block repeat clicks; every early exit re-enables it, while success closes
        ' the form.
        btnSubmit.Enabled = False
        DoGetScreenPASS()
        ' Because of Option Compare Text, this comparison ignores letter case.
        If Loc_PASSWORD <> C_PASSWORD Then
            DoErrMSG1()
            txtPASSWORD.Focus()
            btnSubmit.Enabled = True
            Exit Sub
        End If
        LocF = DoGetScreen()
        If LocF < 0 Then
            DoErrMSG2()
            txtPASSWORD.Focus()
            btnSubmit.Enabled = True
            Exit Sub
        End If
        ' The globals change only after the password check has passed.
        DoLocal2Global()
        DoExelOutSaveINI()
        Me.Close()
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
    Private Sub DoSwitchingLanguage()
        If G_Language = 0 Then Return           '日本語選択


    End Sub

   
End Class
