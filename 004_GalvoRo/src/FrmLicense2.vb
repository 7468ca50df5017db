' Lets the user pick or drag in a license INI file, reads its MAC address, key and license values,
' and hands them to the caller through shared globals. Loading resets G_IF_OKCANCEL to -1 and
' clears the G_IF_ values, so the caller sees a cancel unless OK succeeds. btnOK_Click reads the
' chosen file through DoGetLICInf_ByName into the three Loc_ fields and checks their exact
' lengths. Only then does it copy the values out and set G_IF_OKCANCEL to 0. DoGetLICInf and
' DoSetLICInf read and write the same three entries in LIC.INI under G_MyPath.
Option Strict On
Option Explicit On
Option Compare Binary


Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.ComponentModel
Imports Microsoft.VisualBasic
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.DBNull
Imports System.Data.SqlClient

Public Class FrmLicense2

    ''' <summary>
    ''' These three fields are filled by DoGetLICInf_ByName, checked in btnOK_Click and written out
    ''' by DoSetLICInf, so each of those steps works on the last file read.
    ''' </summary>
    Dim Loc_MACADR As String = ""
    Dim Loc_KEY As String = ""
    Dim Loc_LIC As String = ""

    ''' <summary>
    ''' Exact required lengths, not maximums: a 17-character value such as 00-1A-2B-3C-4D-5E passes,
    ''' while 16 or 18 characters fail.
    ''' </summary>
    Const C_MACADR_LEN As Integer = 17
    Const C_KEY_LEN As Integer = 50
    Const C_LIC_LEN As Integer = 64

    Dim Loc_ERRMSG_01 As String = "MACアドレスまたはキー情報が間違っています。"
    Const C_FILEEXT As String = ".TXT"
    Const C_FILTER As String = "INIファイル(*.INI)|*.INI|テキストファイル(*.TXT)|*.TXT"

    '==============================================================================
    '	機能：指定されたiniファイルからライセンス情報を取得する
    ' 
    ' 	戻値：なし
    '
    '	備考：
    '	   コモンダイアログで得たファイル名をセットすることもできる
    '==============================================================================
    Private Sub DoGetLICInf_ByName(ByVal sFileFullPath As String)

        ' The fields are cleared first, and each cleared value is passed as the default argument
        ' of the INI read that follows.
        Loc_MACADR = ""
        Loc_KEY = ""
        Loc_LIC = ""

        'LICファイル記載のMACADRを取得
        Loc_MACADR = KSPDoGetIniString2("MAC", "ADR01", Loc_MACADR, sFileFullPath)

        'LICファイル記載のKEYを取得
        Loc_KEY = KSPDoGetIniString2("SYSTEM", "KEY", Loc_KEY, sFileFullPath)

        'LICファイル記載のLICを取得
        Loc_LIC = KSPDoGetIniString2("SYSTEM", "LIC", Loc_LIC, sFileFullPath)

    End Sub
    '==============================================================================
    '	機能：LIC.iniファイルからライセンス情報を取得する
    ' 
    ' 	戻値：なし
    '
    '	備考：
    '	   新規登録時、すでにライセンス情報が登録済みならここから取得する
    '==============================================================================
    Private Sub DoGetLICInf()

        Dim sFileName As String

        'LIC.INI
        sFileName = G_MyPath & "\LIC.INI"

        ' Always reads LIC.INI from the G_MyPath folder, through the same code that reads a
        ' user-chosen file.
        DoGetLICInf_ByName(sFileName)

    End Sub

    ''' <summary>
    ''' Writes the current field values back to LIC.INI under the same section and key names that
    ''' DoGetLICInf_ByName reads; KEY and LIC share the SYSTEM section.
    ''' </summary>
    Private Sub DoSetLICInf()
        Dim sFileName As String
        Dim sSection As String

        'LIC.INI 
        '   MACADRを書込
        sFileName = G_MyPath & "\LIC.INI"
        sSection = "MAC"
        KSPDoSetIniString(sSection, "ADR01", Loc_MACADR, sFileName)

        'LIC.INI 
        '   KEYを書込
        sSection = "SYSTEM"
        KSPDoSetIniString(sSection, "KEY", Loc_KEY, sFileName)

        'LIC.INI 
        '   LICを書込
        KSPDoSetIniString(sSection, "LIC", Loc_LIC, sFileName)

    End Sub

    Private Sub DoInitScreen()

        txtLICFILE.Text = ""

    End Sub
    Private Sub txtLICFILE_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtLICFILE.DragDrop

        'ファイルがドロップされたとき、カーソル下のファイル名を表示
        '（e.Dataの形式は、e.Data.GetDataPresent(DataFormats.FileDrop)がtrueのとき、string[]となります）
        Dim fileName As String() = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        'ファイルが存在するときは、ファイル名を表示する
        If System.IO.File.Exists(fileName(0).ToString) Then
            'ファイルのときは、フルパスのファイル名を取得する
            txtLICFILE.Text = fileName(0).ToString
        End If
    End Sub
    Private Sub txtLICFILE_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtLICFILE.DragEnter
        'コントロール内にカーソルが入ったとき

        'ドラッグされたデータ形式を調べ、ファイルのときはコピーとする
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Only file drops get the Copy effect; any other data gets None, so it cannot be
            ' dropped.
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    Private Sub FrmLicense2_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'アイコン設定
        Me.Icon = G_MyIcon

        '位置調節
        KSPCenterForm(Me)

        ' These globals are reset here so that closing the window without pressing OK leaves the
        ' cancel value of -1 and empty strings for the caller.
        G_IF_OKCANCEL = -1
        G_IF_MACADR = ""
        G_IF_KEY = ""
        G_IF_LIC = ""

        '言語対応
        DoSwitchingLanguage()

        '画面クリア
        DoInitScreen()

    End Sub
    Private Sub txtLICFILE_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLICFILE.MouseEnter
        Me.lblHint.Visible = True
    End Sub

    Private Sub txtLICFILE_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLICFILE.MouseLeave
        Me.lblHint.Visible = False
    End Sub

    Private Sub btnREF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnREF.Click
        Dim sFileName As String

        sFileName = DoOpenDialogFile()

        If sFileName <> "" Then
            ' The box is filled only when the dialog returned a path; on cancel it keeps its
            ' previous text.
            txtLICFILE.Text = KSPMakeFullpath_ForCheckInput(sFileName)
        End If

    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Dim iMACADRLen As Integer
        Dim iKEYLen As Integer
        Dim iLICLen As Integer

        Dim sFileName As String

        ' The trimmed box text is read directly as the INI path, whether it was typed, dropped or
        ' picked.
        sFileName = Me.txtLICFILE.Text.Trim()

        DoGetLICInf_ByName(sFileName)

        iMACADRLen = Loc_MACADR.Length()
        iKEYLen = Loc_KEY.Length()
        iLICLen = Loc_LIC.Length()

        ' All three lengths must match at once; a mismatch in any one value shows the same
        ' message, and the user stays on the form.
        If Loc_MACADR.Length() = C_MACADR_LEN And _
            Loc_KEY.Length() = C_KEY_LEN And _
            Loc_LIC.Length() = C_LIC_LEN Then

            'テストOK
        Else
            MsgBox(Loc_ERRMSG_01, MsgBoxStyle.OkOnly, Me.Text)
            txtLICFILE.Focus()
            Exit Sub
        End If

        ' The MAC address is uppercased only when it is handed out; its length was already checked
        ' on the value as read.
        G_IF_MACADR = Loc_MACADR.ToUpper
        G_IF_KEY = Loc_KEY
        G_IF_LIC = Loc_LIC
        ' 0 tells the caller that valid license data is in the G_IF_ globals.
        G_IF_OKCANCEL = 0
        Me.Close()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        G_IF_OKCANCEL = -1
        Me.Close()

    End Sub

    '==============================================================================
    ' 機能：ダイアログでファイルを開く
    '
    '   引数：なし
    '
    '   戻値：デフォルトがキャンセルなら""
    '   
    '==============================================================================
    Private Function DoOpenDialogFile() As String

        ' Starts as an empty string, which is returned when the dialog is cancelled or the file
        ' check fails.
        DoOpenDialogFile = ""

        'カレントディレクトリの退避
        Dim oldCurrentDirectory As String = Directory.GetCurrentDirectory()

        'タイトル作成
        Dim sTitle As String = "ライセンス情報ファイルを選択"

        'デスクトップフォルダの取得
        Dim sFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)

        'デフォルトファイル名
        Dim sDefaultFileName As String = "LIC"

        'デフォルト拡張子
        Dim sDefaultExt As String = C_FILEEXT

        'フィルタ
        Dim sFilter As String = C_FILTER

        Dim sFileName As String
        Dim sErrMessage As String
        Dim iRtn As Integer

        Dim msgStyle As MsgBoxStyle = MsgBoxStyle.Critical Or MsgBoxStyle.ApplicationModal

        'ファイル名の取得
        sFileName = KSPShowOpenDialog(sFolder,
                                        sDefaultFileName,
                                        sDefaultExt,
                                        sFilter)

        ' The saved directory is restored right after the dialog, before any early exit, because
        ' the dialog can change the process current directory.
        System.Environment.CurrentDirectory = oldCurrentDirectory

        If sFileName.Length < 1 Then
            Exit Function
        End If

        iRtn = KSPFileIsExist(sFileName)

        ' A non-zero result is reported as a missing file and returns an empty string, so
        ' btnREF_Click leaves the box unchanged.
        If iRtn <> 0 Then
            sErrMessage = "ファイルがありません。(" & sFileName & ")"
            MsgBox(sErrMessage, msgStyle, sTitle)
            Exit Function
        End If

        DoOpenDialogFile = sFileName

    End Function

    '==============================================================================
    '	機能：言語に応じて表示を変える
    ' 
    ' 	戻値：なし
    '
    '	備考：
    '==============================================================================
    Private Sub DoSwitchingLanguage()

        ' A value of 0 keeps the Japanese designer text; any other value switches the captions to
        ' English.
        If G_Language = 0 Then
            Exit Sub
        End If

        Me.Text = "License Information Registration"
        Me.lblTtl01.Text = "License File"
        Me.btnREF.Text = "Ref"
        Me.btnOK.Text = "Submit"
        Me.btnCancel.Text = "Exit"

    End Sub
End Class
