' Lets the user view, import and save this PC's license data (MAC address, key and license string)
' kept in LIC.INI beside the program. Load reads the INI into the Loc_ fields and snapshots them
' into the Loc_BAC_ copies, applies translated captions, then fills the text boxes. OK validates
' the boxes, copies them back into the fields and rewrites the INI only when a value differs from
' the snapshot. Reference imports a license string from a second dialog through shared G_IF_
' globals, and Output writes the current fields to a user-chosen text file in the same INI layout.
' Text comparison makes every string <> test in this class case-insensitive.
Option Compare Text

Public Class FrmLicense
    ''****************************************************************************
    ''*    機能(function)  　：　ライセンス情報設定。
    ''*    返り値(Ret code)  ：　なし
    ''****************************************************************************
    ''履歴(history)
    ''V1.00  00.00.00　XXXX:NEW

    '***************************************************************************************
    'モジュール内変数宣言(Module-Local Variable definitions)
    '***************************************************************************************
    Private Loc_MACADR As String = ""
    Private Loc_KEY As String = ""
    Private Loc_LIC As String = ""
    ''' <summary>
    ''' Snapshot of the values as loaded, compared on OK so that an unchanged form never rewrites
    ''' the INI.
    ''' </summary>
    Private Loc_BAC_MACADR As String = ""
    Private Loc_BAC_KEY As String = ""
    Private Loc_BAC_LIC As String = ""
    ''' <summary>
    ''' Exact lengths required after trimming; 17 fits six two-digit groups plus five separators,
    ''' 2*6+5.
    ''' </summary>
    Private Const C_MACADR_LEN As Integer = 17
    Private Const C_KEY_LEN As Integer = 50
    Private Const C_LIC_LEN As Integer = 64
    Private Loc_ERRMSG_01 As String = "MACアドレス情報が間違っています。"
    Private Loc_ERRMSG_02 As String = "キー情報が間違っています。"
    Private Loc_ERRMSG_03 As String = "ライセンス情報が間違っています。"
    Private Loc_MSG_01 As String = "更新情報を保存しました。"
    Private Loc_TrialExpire As String = "試用期限"

#Region "Initial form"
    '-------------------------------------------------------------------------------
    '   ライセンス情報取得
    '-------------------------------------------------------------------------------
    Private Sub DoGetLICInf()
        ' Each current field (empty on first load) is passed as the third argument for both keys.
        Dim Local_INIFILE As String = G_MyPath & "\LIC.INI"
        Dim Local_SECTION As String

        Local_SECTION = "MAC"
        Loc_MACADR = KSPDoGetIniString(Local_SECTION, "ADR01", Loc_MACADR, Local_INIFILE)

        Local_SECTION = "SYSTEM"
        Loc_KEY = KSPDoGetIniString(Local_SECTION, "KEY", Loc_KEY, Local_INIFILE)
        Loc_LIC = KSPDoGetIniString(Local_SECTION, "LIC", Loc_LIC, Local_INIFILE)

        ' Taken only here, once per form load, so OK compares against the values read from the
        ' file.
        Loc_BAC_MACADR = Loc_MACADR
        Loc_BAC_KEY = Loc_KEY
        Loc_BAC_LIC = Loc_LIC

    End Sub

    '-------------------------------------------------------------------------------
    '   ライセンス情報設定
    '-------------------------------------------------------------------------------
    Private Sub DoSetLICInf()
        Dim Local_INIFILE As String = G_MyPath & "\LIC.INI"
        Dim Local_SECTION As String

        Local_SECTION = "MAC"
        KSPDoSetIniString(Local_SECTION, "ADR01", Loc_MACADR, Local_INIFILE)

        Local_SECTION = "SYSTEM"
        KSPDoSetIniString(Local_SECTION, "KEY", Loc_KEY, Local_INIFILE)
        KSPDoSetIniString(Local_SECTION, "LIC", Loc_LIC, Local_INIFILE)

    End Sub

    '-------------------------------------------------------------------------------
    '   画面初期化
    '-------------------------------------------------------------------------------
    Private Sub DoInitScreen()

        ' Must run after DoSwitchingLanguage, which replaces Text and Loc_TrialExpire; in the
        ' other order the suffix would be lost or left untranslated.
        Text = Text & " (" & Loc_TrialExpire & ":" & CStr(20261231) & ")"
        DoDispScreen()

    End Sub

    '-------------------------------------------------------------------------------
    '   画面表示
    '-------------------------------------------------------------------------------
    Private Sub DoDispScreen()

        txtMACADR.Text = Loc_MACADR
        txtKEY.Text = Loc_KEY
        txtLICENSE.Text = Loc_LIC

    End Sub

    '-------------------------------------------------------------------------------
    '   画面情報取得
    '-------------------------------------------------------------------------------
    Private Function DoGetScreen() As Integer
        Dim RetCD As Integer = -1

        ' Trimmed text is written back, so the boxes show exactly what is checked and stored.
        txtMACADR.Text = txtMACADR.Text.Trim
        txtKEY.Text = txtKEY.Text.Trim
        txtLICENSE.Text = txtLICENSE.Text.Trim

        ' Checks run MAC, then key, then license; only the first failure is reported and focused,
        ' and the fields stay unchanged until all three pass.
        If txtMACADR.Text.Length <> C_MACADR_LEN Then
            DoErrMsg1()
            txtMACADR.Focus()
            Return RetCD
        End If

        If txtKEY.Text.Length <> C_KEY_LEN Then
            DoErrMsg2()
            txtKEY.Focus()
            Return RetCD
        End If

        If txtLICENSE.Text.Length <> C_LIC_LEN Then
            DoErrMsg3()
            txtLICENSE.Focus()
            Return RetCD
        End If

        Loc_MACADR = txtMACADR.Text
        Loc_KEY = txtKEY.Text
        Loc_LIC = txtLICENSE.Text

        Return 0
    End Function

    '-------------------------------------------------------------------------------
    '   エラーメッセージ表示
    '-------------------------------------------------------------------------------
    Private Sub DoErrMsg1()
        ' The caption is the form title, which includes the trial suffix once the screen is
        ' initialised.
        MsgBox(Loc_ERRMSG_01, vbOKOnly, Text)
    End Sub

    Private Sub DoErrMsg2()
        MsgBox(Loc_ERRMSG_02, vbOKOnly, Text)
    End Sub

    Private Sub DoErrMsg3()
        MsgBox(Loc_ERRMSG_03, vbOKOnly, Text)
    End Sub
#End Region

#Region "Load form"
    Private Sub FrmLicense_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Icon = G_MyIcon

        KSPCenterForm(Me)

        ' Load order matters: fields first, then captions, then the title suffix and box contents.
        DoGetLICInf()

        DoSwitchingLanguage()

        DoInitScreen()

    End Sub
#End Region

    Private Sub btnLicInfOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLicInfOut.Click
        Dim Local_DIR As String = System.Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        Dim Local_FNAME As String = "LIC"
        Dim Local_EXT As String = ".TXT"
        Dim Local_FILTER As String = "TXTファイル(*.TXT)|*.TXT"

        Dim Local_ret As String

        ' An empty result ends the handler without writing anything.
        Local_ret = DoShowSaveDialog(Local_DIR, Local_FNAME, Local_EXT, Local_FILTER)
        If Local_ret = "" Then
            Exit Sub
        End If

        Dim Local_INIFILE As String
        Dim Local_SECTION As String

        Local_INIFILE = Local_ret

        Local_SECTION = "SYSTEM"
        ' Writes the fields, not the boxes, so unsaved edits are not exported.
        KSPDoSetIniString(Local_SECTION, "KEY", Loc_KEY, Local_INIFILE)
        KSPDoSetIniString(Local_SECTION, "LIC", Loc_LIC, Local_INIFILE)

        Local_SECTION = "MAC"
        KSPDoSetIniString(Local_SECTION, "ADR01", Loc_MACADR, Local_INIFILE)

    End Sub

    '-------------------------------------------------------------------------------
    '   キャンセルボタン押下
    '-------------------------------------------------------------------------------
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click

        Me.Close()

    End Sub

    '-------------------------------------------------------------------------------
    '   ＯＫボタン押下
    '-------------------------------------------------------------------------------
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        Dim RetCD As Integer

        RetCD = DoGetScreen()
        If RetCD <> 0 Then
            Exit Sub
        End If

        ' Because of text comparison, a change only in letter case is not treated as a change and
        ' is not saved.
        If Loc_MACADR <> Loc_BAC_MACADR _
        Or Loc_KEY <> Loc_BAC_KEY _
        Or Loc_LIC <> Loc_BAC_LIC Then
            DoSetLICInf()

            MsgBox(Loc_MSG_01, vbOKOnly, Text)
        End If

        ' Closes whether or not anything was saved; a validation failure above keeps the form open
        ' instead.
        Me.Close()

    End Sub

    Private Sub btnREF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnREF.Click

        '============================
        ' ライセンスファイル表示
        '============================
        subLICENSEFILE()
        ' FrmLicense2 reports its result through globals; 0 is the only value acted on.
        If G_IF_OKCANCEL = 0 Then
            ' Checked against the loaded MAC field, not the box text; on a match only the license
            ' is taken, and DoDispScreen also resets any unsaved edits in the MAC and key boxes.
            If Loc_MACADR <> G_IF_MACADR Then
                MsgBox("指定ライセンスファイルは本PCのライセンス情報ではありません。", vbOKOnly, Text)
            Else
                Loc_LIC = G_IF_LIC
                DoDispScreen()
            End If
        End If
    End Sub

    '-------------------------------------------------------------------------------
    '   ライセンスファイル表示
    '-------------------------------------------------------------------------------
    Private Sub subLICENSEFILE()
        Dim FrmB As New FrmLicense2
        FrmB.ShowDialog()
        ' A form shown with ShowDialog is not disposed when closed, so it is released here.
        FrmB.Dispose()

    End Sub


#Region "Switching language"
    Private Sub DoSwitchingLanguage()

        ' Language 0 keeps the Japanese defaults set in the field declarations.
        If G_Language = 0 Then Exit Sub

        Text = G_FRMLICENSE(0)
        Loc_TrialExpire = G_FRMLICENSE(9)

        lblTtl01.Text = G_FRMLICENSE(1)
        lblTtl02.Text = G_FRMLICENSE(2)
        lblTtl03.Text = G_FRMLICENSE(3)

        btnREF.Text = G_COMMON(14)
        btnOK.Text = G_COMMON(1)
        btnCancel.Text = G_COMMON(0)
        btnLicInfOut.Text = G_FRMLICENSE(4)

        Loc_ERRMSG_01 = G_FRMLICENSE(5)
        Loc_ERRMSG_02 = G_FRMLICENSE(6)
        Loc_ERRMSG_03 = G_FRMLICENSE(7)
        Loc_MSG_01 = G_FRMLICENSE(8)

    End Sub
#End Region

End Class
