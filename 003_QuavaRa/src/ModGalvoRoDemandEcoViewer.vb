' Holds the viewer's shared global state (paths, VelmeLin tag settings, calendar and control-time
' tables, INI file names and automatic-retrieval defaults) and the helpers that run start-up,
' place forms and ask for a save path. DoDemandEcoViewerInit has to run before
' InitDefaultCompanyName's lookup because it sets G_MyPath, which that lookup builds its path
' from; it also records and encrypts the machine's MAC address before the licence check. The form
' helpers read SystemInformation.WorkingArea and G_TopMost to place, size and layer a form and its
' main panel. With Option Compare Text, string comparisons in this module ignore case.
Option Compare Text
Option Strict Off
Option Explicit On
Module ModGalvoRoDemandEcoViewer
    Public G_MyPath As String                                  'My パス名称
    Public G_RunPath As String                                 '実行パス名称

    Public G_VelmelinAPIDLLName As String                       'VelmeLinAPIDLL名称
    Public G_VelmelinAPIPath As String                          '//VelmeLinAPI格納パス名称
    Public G_Velmelin_UserName As String                      'VelmeLin ユーザ名称
    Public G_Velmelin_Tag_Name As String                      'VelmeLin TAG 名称
    Public G_Velmelin_DecPnt As Short                           'VelmeLin タグ少数点位置
    Public G_Velmelin_DataSU As Short                           'VelmeLin パラメータ数
    Public G_Velmelin_CPUNum As Short                           'VelmeLin CPU番号
    Public G_Velmelin_PELNum As Short                           'VelmeLin PEL番号

    Public G_idxForm As Short

    ''' <summary>
    ''' VB array bounds are inclusive, so each of these holds seven entries, indexes 0 to 6.
    ''' </summary>
    Public P_YoubiName(6) As String              '曜日名称
    Public P_YoubiColor(6) As Integer            '曜日色
    Public p_HdayFlag As Boolean                 '休日フラグ
    Public p_SYukuHoliday As Boolean             '祝日フラグ
    Public p_HolidayName As String               '祝日名称
    ''' <summary>
    ''' 31 slots, indexes 0 to 30.
    ''' </summary>
    Public P_HolidayAry(30) As String            '1ヶ月祝日データ
    Public p_DayYoubi As Integer                 '1日曜日０＝日曜　
    Public P_HolidayNum As Short                 '祝日数
    Public G_SeigyoTimeNum As Short              '制御時間数
    Public G_WorkDayMax As Integer               '作業最大日数
    Public G_WorkHourMax As Integer              '作業時間数[H]×INTV/60
    Public P_WorkDayMax As Integer               '対象期間の最大日数
    Public G_OBJChange As Boolean                 'OBJECT CHANGE　のイベント発行を禁止

    Public P_GaikiDispFlag As Boolean            '外気温表示フラグ
    Public P_YukukaKyusouFlag As Boolean         '夕方休相希望フラグ

    ''' <summary>
    ''' Each of these four tables is 21 by 7 entries, since both bounds are inclusive.
    ''' </summary>
    Public P_SeigyoStartTime(20, 6) As String         '//制御開始時刻  多次元（０＝共通）
    Public P_SeigyoOffTime(20, 6) As String           '//OFF通知時刻
    Public P_SeigyoOnTime(20, 6) As String            '//ON通知時刻
    Public P_SeigyoEndTime(20, 6) As String           '//制御終了時刻
    Public P_WorkYoteiSu(6) As String            '//作業予定数
    Public G_DmdLimit As Integer                 ' デマンド目標デフォルト限界値

    Public G_CBMONTHPtn As Short         'CBMONTh DROPDOWM PattenNum 0=Under 1=All

    Public G_f_ECOListHozon As Boolean   'ECO_LISTの保存をした@
    Public G_f_UsedECOGet As Boolean '使われたeco@@=True
    Public G_ECONoHyoji As Boolean '使われたeco@@=True
    Public G_SeigyoNo2 As Integer
    Public G_SeigyoNo2CbIdx As Integer

    Public Sub DoDoEvents()

        System.Windows.Forms.Application.DoEvents()

    End Sub


    Public G_CompanyName As String = ""
    Public Const GC_COMMENT_MARK As String = "#"

    Public G_Debug As Integer
    '    ... 1=DEBUG ON

    Public Const GC_DoGet1MEco_TIMEOUT_Sec As Integer = 30 'second
    Public Const GC_DoGet1M_TIMEOUT_Sec As Integer = 30 'second
    '-----------
    Public G_TopMost As Integer = 0
    Public G_PosX_Adjust As Integer = 0
    Public G_PosY_Adjust As Integer = 0


    ''' <summary>
    ''' Keeps this default of 10 unless DoCountNumKOKI_ByCHName finds an empty G_ChName entry.
    ''' </summary>
    Public G_NumKOKI As Integer = 10
    Public Const GC_SENDTO_MAX As Integer = 8
    ''' <summary>
    ''' Sized from GC_SENDTO_MAX, so it holds nine entries, indexes 0 to 8.
    ''' </summary>
    Public G_SendTo(GC_SENDTO_MAX) As String

    Public Const GC_MAILINF_INIFILE As String = "MAILINF.INI"
    Public Const GC_ALMOPTION_INIFILE As String = "ALARMOPTION.INI"
    Public Const GC_CONTROL_INIFILE As String = "CONTROL.INI"

    Public GC_PROTOCOL_INIFILE As String = "PROTOCOL.INI"

    Public G_RS485BaudRate As Integer = 19200
    Public G_RIKIRITU As Integer = 92
    Public G_LastDayAutoRecv As Integer = 1 '自動計測する日が月始めか月末か
    Public G_LastDayAutoHOUR As Integer = 0 '自動取得時刻
    Public G_LastDayAutoMINU As Integer = 15 	'分
    Public G_LastMonthAutoRecv As Integer = 1 	'月次データを自動取得するか否か
    Public G_MonthlyMail As Integer = 0 	'通報メールを送信するか否か
    Public G_AutoConnect As Integer = 0

    ''' <summary>
    ''' G_MyPath is set first because InitDefaultCompanyName builds its INI path from it, and the
    ''' MAC address is saved both as read and hex-encrypted before DoLicenceInit and DoLicenseCheck
    ''' run; intLicenseAppliNo goes straight to the licence check.
    ''' </summary>
    Public Sub DoDemandEcoViewerInit(ByVal strLogName As String, ByVal intLicenseAppliNo As Integer)
        G_MyPath = KSPMyAppDir()
        Call DoDataPath_ReadInf_CurrentGRP()
        Call KSPLoggingInit_WithMainName(strLogName)
        Call DoReadCommSelect()
        Dim sTrmp As String
        Dim g_EncryHexMacAdress As String
        sTrmp = KSP_MACADR.KSPGetMacAddr
        Call KSP_MACADR.KSPSaveMacAddress(KSPMyAppDir())

        ' Only the entry at index 0 of the selected MAC addresses is encrypted and saved.
        Dim g_MacAddress As String = KSP_MACADR.KSPDoRetSelectedMACADR(0)
        g_EncryHexMacAdress = KSPCrypt.KSPDoCryptHex(1, g_MacAddress)
        'create file encrypto 
        KSP_MACADR.KSPSaveCryptHexMacAddress(G_MyPath, g_EncryHexMacAdress)
        'required New file Mac address Encrypto hex
        Call DoLicenceInit()
        Call DoLicenseCheck(intLicenseAppliNo)
        'we can change company name if necessary
        Call InitDefaultCompanyName()
    End Sub
    Public GC_INIFILECOMPANYNAME As String = "Company.ini"
    ''' <summary>
    ''' Reads NAME from the COMPANY section of Company.ini in the application folder, passing the
    ''' current G_CompanyName as the fallback value.
    ''' </summary>
    Private Sub InitDefaultCompanyName()
        'we can change company name if necessary
        Dim sIniFile As String
        Dim SectionName As String
        sIniFile = G_MyPath & "\" & GC_INIFILECOMPANYNAME 'IniFileName
        SectionName = "COMPANY"
        G_CompanyName = KSPDoGetIniString2(SectionName, "NAME", G_CompanyName, sIniFile)
    End Sub
    ''' <summary>
    ''' Centres the form in the working area through DoSetCenterForm2, unlike DoAdjustFormLocation2,
    ''' which puts it in the bottom-right corner.
    ''' </summary>
    Public Sub DoAdjustFormLocation(ByRef Fm As Form, ByRef Pn As Panel)
        Call DoSetCenterForm2(Fm, Pn)
    End Sub

    Public Sub DoAdjustFormLocation2(ByRef Fm As Form, ByRef Pn As Panel)
        '===========================================================================
        'Purpose:   Form Adjust
        'Arg:      Fm　Object of Form
        '          Pn  Object of Panel
        '===========================================================================
        Dim intWWW As Integer
        Dim intHHH As Integer

        intWWW = SystemInformation.WorkingArea.Width
        intHHH = SystemInformation.WorkingArea.Height
        ' Puts the form's bottom-right corner at the working area's bottom-right: a 1920x1040
        ' working area and an 800x600 form give location (1120, 440).
        Fm.Location = New System.Drawing.Point(intWWW - Fm.Width, intHHH - Fm.Height)
        ' With Option Strict Off, / yields a Double rounded to even on assignment: a 200-high
        ' panel in a 601-high form gives 200.5, stored as 200, then halved to 100, so the panel
        ' sits at a quarter of the free height rather than the centre.
        Pn.Top = (Fm.Height - Pn.Height) / 2
        Pn.Left = (Fm.Width - Pn.Width) / 2
        Pn.Top = (Pn.Top / 2)
        ' G_TopMost is an Integer, so any nonzero value makes the form topmost.
        If G_TopMost Then
            Fm.TopMost = True
        Else
            Fm.TopMost = False
        End If
    End Sub


    Private Sub DoSetCenterForm2(ByRef Fm As Form, ByRef Pn As Panel)
        Dim intWWW As Integer
        Dim intHHH As Integer

        intWWW = SystemInformation.WorkingArea.Width
        intHHH = SystemInformation.WorkingArea.Height
        ' Integer division truncates, so a 1000-wide form in a 1920-wide working area starts at x
        ' 460, and an odd leftover drops its half pixel.
        Fm.Location = New System.Drawing.Point((intWWW - Fm.Width) \ 2, (intHHH - Fm.Height) \ 2)
        Pn.Top = (Fm.Height - Pn.Height) / 2
        Pn.Left = (Fm.Width - Pn.Width) / 2
        Pn.Top = (Pn.Top / 2)
        If G_TopMost Then
            Fm.TopMost = True
        Else
            Fm.TopMost = False
        End If
    End Sub

    Private Sub DoSetCenterForm(ByRef Fm As Form, ByRef Pn As Panel)
        Fm.FormBorderStyle = FormBorderStyle.FixedSingle
        Fm.Top = G_PosX_Adjust
        Fm.Left = G_PosY_Adjust
        ' Sizes from the primary screen's full bounds rather than the working area used by the
        ' other helpers, with height reduced by G_PosY_Adjust.
        Fm.Width = Screen.PrimaryScreen.Bounds.Width
        Fm.Height = Screen.PrimaryScreen.Bounds.Height - G_PosY_Adjust
        Pn.Top = (Fm.Height - Pn.Height) / 2
        Pn.Left = (Fm.Width - Pn.Width) / 2
        Pn.Top = (Pn.Top / 2)
        If G_TopMost Then
            Fm.TopMost = True
        Else
            Fm.TopMost = False
        End If

    End Sub

    Public Sub DoAdjustForm(ByRef Fm As Form, ByRef Pn As Panel, ByVal intTitleHeight As Integer, ByVal intBottomHeight As Integer)
        Dim intWWW As Integer
        Dim intHHH As Integer
        intWWW = SystemInformation.WorkingArea.Width
        intHHH = SystemInformation.WorkingArea.Height
        Fm.WindowState = FormWindowState.Maximized

        ' The form is maximised, but the panel is placed from the working-area size, shifted down
        ' by half the title height and up by half the bottom height: height 1040, panel 600, title
        ' 40, bottom 20 gives 220 + 20 - 10 = 230.
        Pn.Top = CInt((intHHH - Pn.Height) / 2) + intTitleHeight \ 2 - intBottomHeight \ 2
        Pn.Left = ((intWWW - Pn.Width) / 2)

    End Sub

    Public Sub DoCenterForm(ByRef Fm As Form)

        Dim intWWW As Integer
        Dim intHHH As Integer
        intWWW = SystemInformation.WorkingArea.Width
        intHHH = SystemInformation.WorkingArea.Height
        ' Centres the form against the working area's size, with coordinates counted from 0.
        Fm.Top = (intHHH - Fm.Height) / 2
        Fm.Left = (intWWW - Fm.Width) / 2

    End Sub

    ''' <summary>
    ''' Counts channels as the slots before the first empty G_ChName entry, scanning 1 to 99: names
    ''' in 1 to 3 with 4 empty give G_NumKOKI = 3. An entry that is Nothing also compares equal to
    ''' "", and if none of 1 to 99 is empty, G_NumKOKI keeps its previous value.
    ''' </summary>
    Public Sub DoCountNumKOKI_ByCHName()
        For ii As Integer = 1 To 99
            If G_ChName(ii) = "" Then
                G_NumKOKI = ii - 1
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns the chosen full path, or an empty string on cancel; the process current directory is
    ''' saved before and restored after the dialog.
    ''' </summary>
    Public Function DoShowSaveDialog(ByVal sDefaultDir As String, ByVal sDefaultFileName As String, ByVal SExtName As String, ByVal sDefaultFilter As String) As String
        Dim sRtn As String = ""
        Dim saveFileDialog1 As SaveFileDialog
        Dim sOldCurrentDir As String

        sOldCurrentDir = KSpGetCurrentDir()

        '新しいSaveFileDialogオブジェクトを作成する
        saveFileDialog1 = New SaveFileDialog()

        ' SExtName is concatenated directly onto the name, so it has to carry its own leading dot.
        saveFileDialog1.FileName = sDefaultFileName & SExtName
        saveFileDialog1.InitialDirectory = sDefaultDir
        saveFileDialog1.Filter = _
                sDefaultFilter
        ' FilterIndex is 1-based, so this preselects the second pair in sDefaultFilter, which
        ' needs at least two entries for that choice to apply.
        saveFileDialog1.FilterIndex = 2
        saveFileDialog1.Title = "保存先のファイルを選択してください"
        saveFileDialog1.RestoreDirectory = True
        ' Asks before overwriting an existing file and rejects paths whose folder does not exist.
        saveFileDialog1.OverwritePrompt = True
        saveFileDialog1.CheckPathExists = True

        'ダイアログを表示する
        If saveFileDialog1.ShowDialog() = DialogResult.OK Then
            'OKボタンがクリックされたとき、選択されたファイル名を返す
            sRtn = saveFileDialog1.FileName
        Else
            sRtn = ""
        End If

        Call KSpSetCurrentDir(sOldCurrentDir)

        Return sRtn
    End Function
End Module
