''' <summary>
''' Lets the user edit display, pen, mail and data-folder settings held in global variables. On load
''' the globals are copied into the Loc_ fields and normalized into range, then shown in the
''' controls. OK reads the controls back and checks that each named image exists. It then writes the
''' fields back to the globals, calls SaveCUSTOMINI, DoSaveUseMailForce and DoSubmitGRP01Folder, and
''' sets G_IF_SUBFORMRESULT to 1. Cancel drops every edit except a browsed GRP01 folder, which is
''' applied only if the user confirms. Loc_MakeUpScreen keeps the screen-type handler from reacting
''' while the controls are first filled, and screen type 2 widens the form.
''' </summary>
Public Class FrmMaintenance

    '最大必要数
    Const C_NUM_MONTH As Integer = 12

    'Location変数
    Dim Loc_GamenType As Integer = 1
    ''' <summary>
    ''' Used as the cmbCALENDARSHOW index as it stands, with no range check.
    ''' </summary>
    Dim Loc_CalendarShow As Integer = 0
    Dim Loc_GamenBackJpg As String = ""
    ''' <summary>
    ''' Sized 0..C_NUM_MONTH; only indices 1 to 12 are read or written, and index 0 is unused.
    ''' </summary>
    Dim Loc_GamenBackPicJpg_Month(C_NUM_MONTH) As String
    ''' <summary>
    ''' Each width field is kept in 1..5 by DoNormalizeVal and shown as combo index width-1.
    ''' </summary>
    Dim Loc_SCREENTYPE1_WAKUWIDTH As Integer = 1
    Dim Loc_WIDTH_DMPen As Integer = 2
    Dim Loc_WIDTH_YSPen As Integer = 2
    ''' <summary>
    ''' Normalized to 0 or 1 so it can be used directly as the cmbMAIL index.
    ''' </summary>
    Dim Loc_UseMailforce As Integer = 1
    ''' <summary>
    ''' One colour that DoLocal2Global copies into five separate global pen colours.
    ''' </summary>
    Dim Loc_COL_GRAPH As Color = Color.White
    Dim Loc_COL_DMPen As Color = Color.White
    Dim Loc_COL_YSPen As Color = Color.White

    Const C_SENHABA_MIN As Integer = 1
    Const C_SENHABA_MAX As Integer = 5

    ''' <summary>
    ''' Filled in DoInitScreen so the twelve month text boxes can be handled in a loop, indexed
    ''' 1..12 like Loc_GamenBackPicJpg_Month.
    ''' </summary>
    Dim Loc_txtMONTHJPG() As TextBox

    ''' <summary>
    ''' While nonzero, cmbSCREENTYPE_SelectedIndexChanged ignores changes, so setting SelectedIndex
    ''' during DoDispScreen does not resize the form.
    ''' </summary>
    Dim Loc_MakeUpScreen As Integer '0:未 1:処理中
    Dim C_SCREENWIDHT_1 As Integer = 497
    ''' <summary>
    ''' The wider width is used only for screen type 2, which needs the monthly image boxes.
    ''' </summary>
    Dim C_SCREENWIDHT_2 As Integer = 822

    'GRP01親フォルダー場所
    Dim Loc_sDIR As String = ""

    '-----------------------------------------
    'GRP01のフォルダー場所を設定する
    '-----------------------------------------
    Private Sub DoSubmitGRP01Folder()
        ' Loc_sDIR is set only after a browsed folder passes the GRP01 name check, so an empty
        ' value means no new folder was chosen.
        If Loc_sDIR <> "" Then
            '採用場所を取る
            DoDataPath_SetParentFolder(Loc_sDIR)
            MsgBox("GRP01フォルダー場所を[" & Loc_sDIR & "]にしました。", MsgBoxStyle.Information, Me.Text)
        End If
    End Sub


    '-----------------------------------------
    'GLOBAL->LOCAL
    '-----------------------------------------
    Private Sub DoGlobal2Local()
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '画面タイプ
        'G_GamenType 0->0:OLD 1->1 2->2
        'G_GamenTypeNew 0->OLD 1->4 2->3
        Loc_GamenType = G_GamenType
        ' Turns the pair of globals into one local index 0..4 that matches cmbSCREENTYPE. For
        ' example, G_GamenType 0 with G_GamenTypeNew 1 gives 4, and an unknown G_GamenType such as
        ' 3 also gives 4.
        Select Case G_GamenType
            Case 0
                '旧タイプ
                Select Case G_GamenTypeNew
                    Case 1
                        Loc_GamenType = 4
                    Case 2
                        Loc_GamenType = 3
                    Case Else
                        Loc_GamenType = 0
                End Select

            Case 1
                Loc_GamenType = 1
            Case 2
                Loc_GamenType = 2
            Case Else
                Loc_GamenType = 4
        End Select
        Loc_CalendarShow = G_CalendarShow

        Loc_GamenBackJpg = G_GamenBackJpg
        ' Only months 1..12 are copied, which matches the array layout.
        For ii As Integer = 1 To 12
            Loc_GamenBackPicJpg_Month(ii) = G_GamenBackPicJpg_Month(ii)
        Next

        Loc_SCREENTYPE1_WAKUWIDTH = G_SCREENTYPE1_WAKUWIDTH
        Loc_WIDTH_DMPen = G_WIDTH_DMPen
        Loc_WIDTH_YSPen = G_WIDTH_YSPen
        Loc_UseMailforce = G_UseMail_force
        Loc_COL_GRAPH = G_SCREENTYPE1_COL_AREAWAKUPEN
        Loc_COL_DMPen = G_COL_DMPen
        Loc_COL_YSPen = G_COL_YSPen
        ' Normalization must come before DoDispScreen, which subtracts 1 from the widths to get
        ' combo indices; an out-of-range value would give an invalid SelectedIndex.
        DoNormalizeVal()
    End Sub

    '-----------------------------------------
    'LOCAL->GLOBAL
    '-----------------------------------------
    Private Sub DoLocal2Global()
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '画面タイプ
        'G_GamenType 0->0:OLD 1->1 2->2
        'G_GamenTypeNew 0->OLD 1->4 2->3

        Select Case Loc_GamenType
            ' Reverses the mapping in DoGlobal2Local, so local 3 becomes (0,2) and reads back as
            ' 3. Any other value, including 0, becomes (0,0).
            Case 1
                G_GamenType = 1
                G_GamenTypeNew = 0
            Case 2
                G_GamenType = 2
                G_GamenTypeNew = 0
            Case 3
                G_GamenType = 0
                G_GamenTypeNew = 2
            Case 4
                G_GamenType = 0
                G_GamenTypeNew = 1
            Case Else
                G_GamenType = 0
                G_GamenTypeNew = 0
        End Select
        G_CalendarShow = Loc_CalendarShow

        G_GamenBackJpg = Loc_GamenBackJpg
        For ii As Integer = 1 To 12
            G_GamenBackPicJpg_Month(ii) = Loc_GamenBackPicJpg_Month(ii)
        Next

        G_SCREENTYPE1_WAKUWIDTH = Loc_SCREENTYPE1_WAKUWIDTH
        G_WIDTH_DMPen = Loc_WIDTH_DMPen
        G_WIDTH_YSPen = Loc_WIDTH_YSPen
        G_UseMail_force = Loc_UseMailforce
        ' The single graph colour is written to all five graph-related pens.
        G_SCREENTYPE1_COL_AREAWAKUPEN = Loc_COL_GRAPH
        G_SCREENTYPE1_COL_WAKUPEN = Loc_COL_GRAPH
        G_SCREENTYPE1_COL_HASENPEN = Loc_COL_GRAPH
        G_SCREENTYPE1_COL_DRAWLINEPEN = Loc_COL_GRAPH
        G_SCREENTYPE1_COL_DRAWCHARPEN = Loc_COL_GRAPH

        G_COL_DMPen = Loc_COL_DMPen
        G_COL_YSPen = Loc_COL_YSPen


    End Sub

    '数値を正規化する
    Private Sub DoNormalizeVal()
        ' Any screen type outside 0..4 falls back to 0.
        If (Loc_GamenType < 0 Or Loc_GamenType > 4) Then
            Loc_GamenType = 0
        End If
        If (Loc_SCREENTYPE1_WAKUWIDTH < 1 Or Loc_SCREENTYPE1_WAKUWIDTH > 5) Then
            Loc_SCREENTYPE1_WAKUWIDTH = 1
        End If

        If (Loc_WIDTH_DMPen < 1 Or Loc_WIDTH_DMPen > 5) Then
            Loc_WIDTH_DMPen = 1
        End If
        If (Loc_WIDTH_YSPen < 1 Or Loc_WIDTH_YSPen > 5) Then
            Loc_WIDTH_YSPen = 1
        End If
        ' Any nonzero value becomes 1; for example, 2 becomes 1.
        If (Loc_UseMailforce <> 0) Then
            Loc_UseMailforce = 1
        End If
    End Sub

    ''' <summary>
    ''' Returns only the file name part. Any exception from GetFileName gives an empty string.
    ''' </summary>
    Private Function DoRetNameOnly(ByVal sFullPath As String) As String
        Dim sRet As String = ""
        Try
            sRet = System.IO.Path.GetFileName(sFullPath)
        Catch ex As Exception
            sRet = ""
        End Try
        DoRetNameOnly = sRet
    End Function

    'ファイル名(SUBDIR分離)からマイJPGパスを返す
    '-------------------------------------------
    Private Function DoRetMyJPGFullPath(ByVal sName As String) As String
        ' An empty name is returned unchanged rather than becoming a bare G_MyPath & "\".
        If sName = "" Then Return sName

        ' The folder the user typed is discarded, so "sub\a.jpg" becomes G_MyPath & "\a.jpg".
        Return G_MyPath & "\" & DoRetNameOnly(sName)
    End Function

    'Loc_txtMONTHJPG作成
    Private Sub DoInitScreen()
        ' ReDim gives indices 0..12, and index 0 is left empty.
        ReDim Loc_txtMONTHJPG(C_NUM_MONTH)
        Loc_txtMONTHJPG(1) = txtMONTH01
        Loc_txtMONTHJPG(2) = txtMonth02
        Loc_txtMONTHJPG(3) = txtMonth03
        Loc_txtMONTHJPG(4) = txtMonth04
        Loc_txtMONTHJPG(5) = txtMonth05
        Loc_txtMONTHJPG(6) = txtMonth06
        Loc_txtMONTHJPG(7) = txtMonth07
        Loc_txtMONTHJPG(8) = txtMonth08
        Loc_txtMONTHJPG(9) = txtMonth09
        Loc_txtMONTHJPG(10) = txtMonth10
        Loc_txtMONTHJPG(11) = txtMonth11
        Loc_txtMONTHJPG(12) = txtMonth12
        DoDispScreen()
        ' The flag is cleared only after the controls are filled, so later user changes to the
        ' screen type are handled.
        Loc_MakeUpScreen = 0
    End Sub
    '----------------------------------
    '初期表示
    '----------------------------------
    Private Sub DoDispScreen()

        ' Shows the parent data folder joined with the sub-folder name, the same path the folder
        ' dialog starts from.
        txtParentPath.Text = DoDataPath_RetParentFolder() & G_VelmeLinFileECO_ParentSubFolder

        cmbSCREENTYPE.SelectedIndex = Loc_GamenType
        cmbCALENDARSHOW.SelectedIndex = Loc_CalendarShow
        txtPICFILENAME.Text = Loc_GamenBackJpg
        For ii As Integer = 1 To 12
            Loc_txtMONTHJPG(ii).Text = Loc_GamenBackPicJpg_Month(ii)
        Next
        ' Width 1 maps to combo index 0; DoGetScreenData adds the 1 back.
        cmbWGRAPHAREA.SelectedIndex = Loc_SCREENTYPE1_WAKUWIDTH - 1
        cmbWDM.SelectedIndex = Loc_WIDTH_DMPen - 1
        cmbWYS.SelectedIndex = Loc_WIDTH_YSPen - 1
        cmbMAIL.SelectedIndex = Loc_UseMailforce
        lblCOLGRAPH.BackColor = Loc_COL_GRAPH
        lblCOLDM.BackColor = Loc_COL_DMPen
        lblCOLYS.BackColor = Loc_COL_YSPen

    End Sub

    '----------------------------------
    'スクリーンからデータを取得する
    '----------------------------------
    Private Function DoGetScreenData() As Integer
        Dim sSrc As String
        Loc_GamenType = cmbSCREENTYPE.SelectedIndex
        Loc_CalendarShow = cmbCALENDARSHOW.SelectedIndex
        ' Only the file name is kept, and its existence is checked under G_MyPath.
        Loc_GamenBackJpg = DoRetNameOnly(txtPICFILENAME.Text.Trim)
        sSrc = DoRetMyJPGFullPath(Loc_GamenBackJpg)
        ' A nonzero result from KSPFileIsExist aborts with a message and moves focus to the box at
        ' fault.
        If KSPFileIsExist(sSrc) <> 0 Then
            DoErrMSG0()
            txtPICFILENAME.Focus()
            Return -1
        End If

        ' Month images are read and checked only for screen type 2; for other types the month
        ' array keeps the values loaded from the globals. Empty month entries are allowed and skip
        ' the check.
        If Loc_GamenType = 2 Then


            For ii As Integer = 1 To 12
                Loc_GamenBackPicJpg_Month(ii) = DoRetNameOnly(Loc_txtMONTHJPG(ii).Text.Trim)
                If Loc_GamenBackPicJpg_Month(ii) <> "" Then
                    sSrc = DoRetMyJPGFullPath(Loc_GamenBackPicJpg_Month(ii))
                    If KSPFileIsExist(sSrc) <> 0 Then
                        DoErrMSG0()
                        Loc_txtMONTHJPG(ii).Focus()
                        Return -1
                    End If
                End If
            Next
        End If

        ' The inverse of the offsets in DoDispScreen, so the widths return to the 1..5 range.
        Loc_SCREENTYPE1_WAKUWIDTH = cmbWGRAPHAREA.SelectedIndex + 1
        Loc_WIDTH_DMPen = cmbWDM.SelectedIndex + 1
        Loc_WIDTH_YSPen = cmbWYS.SelectedIndex + 1
        Loc_UseMailforce = cmbMAIL.SelectedIndex
        Loc_COL_GRAPH = lblCOLGRAPH.BackColor
        Loc_COL_DMPen = lblCOLDM.BackColor
        Loc_COL_YSPen = lblCOLYS.BackColor
        ' Returns 0 on success; -1 means a message was shown and the form should stay open.
        Return 0
    End Function

    Private Sub DoAdjustScreenWidth()
        Select Case Loc_GamenType
            Case 2
                Me.Width = C_SCREENWIDHT_2
            Case Else
                Me.Width = C_SCREENWIDHT_1
        End Select
        ' Recentres the form after its width changes.
        DoCenterForm(Me)
    End Sub
    '--------------------------------
    'エラー表示
    '--------------------------------
    Private Sub DoErrMSG0()
        MsgBox("入力データが間違っています。", MsgBoxStyle.OkOnly, Me.Text)
    End Sub

    Private Sub FrmMaintenance_Activated(sender As Object, e As EventArgs) Handles Me.Activated


    End Sub

    Private Sub FrmMaintenance_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

    End Sub
    Private Sub FrmMaintenance_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Icon = G_MyIcon

        Loc_MakeUpScreen = 1
        ' Reset here and set to 1 only in btnOK_Click, so the caller can tell a submit apart from
        ' a cancel or close.
        G_IF_SUBFORMRESULT = 0
        Loc_sDIR = ""
        ' Must run before DoInitScreen, which displays the local fields.
        DoGlobal2Local()

        DoCenterForm(Me)
        DoSwitchingLanguage()
        DoInitScreen()
    End Sub

    Private Sub FrmMaintenance_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        DoAdjustScreenWidth()
    End Sub

    'Cancel
    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Dim iRet As Integer
        ' Cancel discards setting edits, but a GRP01 folder chosen through the browse button can
        ' still be applied if the user answers Yes.
        If Loc_sDIR <> "" Then
            iRet = MsgBox("GRP01フォルダー設定は有効しますか。", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text)
            If iRet = MsgBoxResult.Yes Then
                DoSubmitGRP01Folder()
            End If
        End If
        Me.Close()
    End Sub
    '-------------------------------------------
    ' OK
    '-------------------------------------------
    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        If DoGetScreenData() <> 0 Then Exit Sub
        ' The globals are updated before SaveCUSTOMINI and DoSaveUseMailForce are called, so those
        ' calls see the new values.
        DoLocal2Global()

        SaveCUSTOMINI()

        DoSaveUseMailForce()

        ' Does something only if a GRP01 folder was browsed and accepted.
        DoSubmitGRP01Folder()

        G_IF_SUBFORMRESULT = 1 '設定完了

        Me.Close()

    End Sub


    Private Sub btnSETGRAPH_Click(sender As System.Object, e As System.EventArgs) Handles btnSETGRAPH.Click
        ' The dialog opens on the current colour. On OK the field and label are updated at once,
        ' but the globals change only when OK is pressed on the form.
        ColorDialog1.Color = Loc_COL_GRAPH
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Loc_COL_GRAPH = ColorDialog1.Color
            lblCOLGRAPH.BackColor = Loc_COL_GRAPH
            Me.Refresh()
        End If
    End Sub

    Private Sub btnSETDM_Click(sender As System.Object, e As System.EventArgs) Handles btnSETDM.Click
        ColorDialog1.Color = Loc_COL_DMPen
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Loc_COL_DMPen = ColorDialog1.Color
            lblCOLDM.BackColor = Loc_COL_DMPen
            Me.Refresh()
        End If
    End Sub

    Private Sub btnSETYS_Click(sender As System.Object, e As System.EventArgs) Handles btnSETYS.Click
        ColorDialog1.Color = Loc_COL_YSPen
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Loc_COL_YSPen = ColorDialog1.Color
            lblCOLYS.BackColor = Loc_COL_YSPen
            Me.Refresh()
        End If
    End Sub

    'GRP01参照
    Private Sub btnGRP01REF_Click(sender As Object, e As EventArgs) Handles btnGRP01REF.Click

        'FOLDERDIALOG
        Using frm As FolderBrowserDialog = New FolderBrowserDialog()
            Dim sDir As String = DoDataPath_RetParentFolder()
            Dim sNameOnly As String = G_VelmeLinFileECO_ParentSubFolder


            frm.Description = "GRP01親フォルダを指定してください。"
            frm.RootFolder = System.Environment.SpecialFolder.Desktop
            ' The dialog opens on the folder currently shown in txtParentPath at load.
            frm.SelectedPath = DoDataPath_RetParentFolder() & G_VelmeLinFileECO_ParentSubFolder
            frm.ShowNewFolderButton = False

            If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                txtParentPath.Text = frm.SelectedPath
                ' For a selection ending in "\GRP01", sDir becomes its parent folder and sNameOnly
                ' becomes "GRP01". The name check is an exact, case-sensitive comparison.
                sDir = System.IO.Path.GetDirectoryName(frm.SelectedPath)
                sNameOnly = System.IO.Path.GetFileName(frm.SelectedPath)
                If sNameOnly <> "GRP01" Then
                    MsgBox("正しいGRP01を指定してください。", MsgBoxStyle.OkOnly, Me.Text)
                    Exit Sub
                End If

                '採用場所を取る
                Loc_sDIR = sDir
            Else
                Exit Sub
            End If
        End Using
    End Sub

    Private Sub cmbSCREENTYPE_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSCREENTYPE.SelectedIndexChanged
        If Loc_MakeUpScreen <> 0 Then Exit Sub
        ' Choosing the current type does nothing; otherwise the new type is recorded at once and
        ' the form width is adjusted.
        Select Case cmbSCREENTYPE.SelectedIndex
            Case Loc_GamenType
            Case Else
                Loc_GamenType = cmbSCREENTYPE.SelectedIndex
                DoAdjustScreenWidth()

        End Select
    End Sub
    '-------------------------------------
    'Change Language TEXT
    '-------------------------------------
    Private Sub DoSwitchingLanguage()
        ' Language 0 keeps the designer captions; any other value switches the title and the two
        ' buttons to English.
        If G_Language = 0 Then Exit Sub
        Me.Text = "Maintenance"

        btnCancel.Text = "Exit"
        btnOK.Text = "Submit"

    End Sub


End Class
