Imports System.Text
Module ModVelmeLin
    '変数定義
    Public clGlaph As ClsGlaphView '初期処理用のクラス

    ''' <summary>
    ''' Array bounds for the master tables. VB arrays declared with bound N hold indexes 0..N, and
    ''' the loops below use 1..N, so slot 0 of each master array stays unused. GC_Client_Max = 1
    ''' matches the single iteration in DoInitMasClient.
    ''' </summary>
    Public Const GC_Client_Max As Integer = 1
    ''' <summary>
    ''' Group, channel and classification bounds are all 99. The loops in this module hard-code 99
    ''' rather than reading these constants, so changing a value here would not change the loop
    ''' ranges.
    ''' </summary>
    Public Const GC_Group_Max As Integer = 99
    Public Const GC_Ch_Max As Integer = 99
    Public Const GC_Bunrui_Max As Integer = 99

    ''' <summary>
    ''' Fixed root for the energy data tree and for the preferred location of Eco.ini. DoMainInitEco
    ''' copies it into G_EcoDirName, which DoGetEcoDataDir then uses for every channel path.
    ''' </summary>
    Public Const GC_ECO_Dir As String = "C:\GRP01"

    Public Const GC_DefaultClientNo As Integer = 1

#Region "システム変数"
    ''' <summary>
    ''' Screen settings file, kept beside the executable. It holds the chart colours and the demand
    ''' graph type; DoInitColSetting reads it and DoSetIniColoer and DoSetIniDMDGraphType write it.
    ''' </summary>
    Public Const GC_MyScreenIniName As String = "DemandViewer_Screen.ini"

    ''' <summary>
    ''' System settings file, kept beside the executable and resolved by DoMainPreInit. It holds the
    ''' serial and TCP settings, external program paths, read-time thresholds and the SYSTEM flags.
    ''' </summary>
    Public Const GC_INIFILE As String = "DemandViewer_System.ini"

    ''' <summary>
    ''' Icon handed in by the caller of either main init routine, so that forms opened later can
    ''' share it.
    ''' </summary>
    Public G_MyIcon As Icon

    'INIファイル操作用API
    Private Declare Auto Function GetPrivateProfileString Lib "kernel32" _
    (ByVal lpApplicationName As String, _
     ByVal lpKeyName As String, _
     ByVal lpDefault As String, _
     ByVal lpReturnedString As StringBuilder, _
     ByVal nSize As UInt32, _
     ByVal lpFileName As String _
    ) As Integer
    ''' <summary>
    ''' Declared alongside the other two profile APIs, but every read in this module goes through
    ''' GetPrivateProfileString.
    ''' </summary>
    Private Declare Auto Function GetPrivateProfileInt Lib "kernel32" _
    (ByVal lpApplicationName As String, _
     ByVal lpKeyName As String, _
     ByVal nDefault As Int32, _
     ByVal lpFileName As String _
    ) As Integer
    ''' <summary>
    ''' Used both by the explicit save routines and by DoGetIniString, which calls it to write a
    ''' default back whenever a key reads as empty.
    ''' </summary>
    Private Declare Auto Function WritePrivateProfileString Lib "kernel32" _
    (ByVal lpApplicationName As String, _
     ByVal lpKeyName As String, _
     ByVal lpString As String, _
     ByVal lpFileName As String _
    ) As Integer
#End Region

#Region "定数"
    Public Const GC_READTIMESTRING As String = "READ_START"

    ''' <summary>
    ''' Final multiplier applied to both power results in DoCalcPowerCA and DoCalcPowerUA. Changing
    ''' it scales every stored energy value read afterwards.
    ''' </summary>
    Public G_AdjustValue As Double = 0.5
    ''' <summary>
    ''' The 1.732 factor in both power formulas. It is a Public variable rather than a Const despite
    ''' the GC_ prefix, so other code could reassign it.
    ''' </summary>
    Public GC_SQRT3 As Double = 1.732


#End Region

#Region "マスタ"
    'クライアントマスタ
    Public G_ClientName(GC_Client_Max) As String
    'グループマスタ
    Public G_GroupName(GC_Group_Max) As String
    ''' <summary>
    ''' G_GroupCh(group, slot) holds a channel number. DoInitMasGroup fills slots from 1 upward
    ''' without gaps, and G_GroupChCount(group) says how many of those slots are valid; slot 0 is
    ''' never used.
    ''' </summary>
    Public G_GroupCh(GC_Group_Max, GC_Ch_Max) As Integer
    Public G_GroupChCount(GC_Group_Max) As Integer
    'チャネル分類マスタ
    Public G_BunruiName(GC_Bunrui_Max) As String
    '配線マスタ(ch,)
    Public G_ChName(GC_Ch_Max) As String
    ''' <summary>
    ''' Per-channel master links, indexed 1..99: the group, client and classification numbers read
    ''' from the Ch section. An unconfigured channel reads as 0 in all three.
    ''' </summary>
    Public G_ChGroup(GC_Ch_Max) As Integer
    Public G_ChClient(GC_Ch_Max) As Integer
    Public G_ChBunrui(GC_Ch_Max) As Integer

#End Region

#Region "画面変数"
    ''' <summary>
    ''' Current selection shared by the reading and display routines. G_SelectGrp chooses the group
    ''' directory tree for the energy file lookups.
    ''' </summary>
    Public G_SelectClient As Integer = 1
    Public G_SelectGrp As Integer = 1
    Public G_SelectCh As Integer = 1
    Public G_ReadY As String = ""
    Public G_ReadGrp As String = ""
    ''' <summary>
    ''' The year, month and day are held as zero-padded strings ("yyyy", "MM", "dd") taken from the
    ''' clock at module load. File names and the string comparisons in ReadDMText depend on that
    ''' padding, so assign them with the same widths.
    ''' </summary>
    Public G_SelectY As String = Format(Now(), "yyyy")
    Public G_SelectM As String = Format(Now(), "MM")
    Public G_SelectD As String = Format(Now(), "dd")
    Public G_SelectName As String = ""
    ''' <summary>
    ''' Scope switch for DoMakeEcDyspData: 0 totals every channel, 1 the channels of group
    ''' G_SelectNo, 2 the single channel G_SelectNo.
    ''' </summary>
    Public G_SelectLevel As Integer = 0
    Public G_SelectNo As Integer = 0
#End Region

    Public G_StsBarSize As Integer = 0
    Public G_NowSts As String = ""
    Public G_ToolStripSize As Integer = 0

    Private GC_MyIniName As String = "Eco.ini"
    ''' <summary>
    ''' Resolved at start-up. G_MyIniPath comes from DoMakeMyIniPath, G_MyScreenIniPath from the
    ''' main init routines, and G_SystemIniPath from DoMainPreInit.
    ''' </summary>
    Public G_MyIniPath As String = ""
    Public G_MyScreenIniPath As String = ""
    Public G_SystemIniPath As String = ""

#Region "デマンド画面共通"

    ''' <summary>
    ''' Demand values for one month, indexed (day 1..31, hour 0..23, half). Half 1 is the :00 slot
    ''' and half 2 the :30 slot; index 0 of day and half is unused. Values are stored as "0.0"
    ''' strings, so every consumer converts them back with Val.
    ''' </summary>
    Public G_DMData(31, 23, 2) As String
    ''' <summary>
    ''' Hourly mean of the two halves, written by DoGetDMData.
    ''' </summary>
    Public G_DMDataAve(31, 23) As String
    Public G_DMYosokuData(31, 23, 2) As String
    Public G_DMFlagData(31, 23, 2) As String
    ''' <summary>
    ''' Per-day strings rebuilt by DoGetDMData for days 1..31: the peak value, the contract value,
    ''' the sum of hourly means, and forecast minus actual.
    ''' </summary>
    Public G_DMMAXData(31) As String
    Public G_DMSETData(31) As String
    Public G_DMSHOUHIData(31) As String
    Public G_DMSAKUGENData(31) As String
    Public G_DMSHOUHIDataSum As String

    Public G_DMSAKUGENYosokuSum As String
    Public G_DMMaxData_MaxValue As String
    Public G_DMMaxData_MaxDate As String
    Public G_DMMaxData_MaxTime As String
    Public G_DM_Kikan As String
    Public G_DM_ListTitle(4) As String
    Public G_DM_ListClient(4) As String
#End Region

#Region "帳票用集計変数"
    ''' <summary>
    ''' Flag set to 1 by ReadEcoText for each (channel, month, day, hour, half) slot it stored.
    ''' There is no year index, so only one year's files can be held at a time, and each load
    ''' overwrites slots. Each of these five-dimensional arrays has 100*13*32*24*3 = 2,995,200
    ''' elements.
    ''' </summary>
    Public G_EcoDataExists(99, 12, 31, 23, 2) As Integer

    ''' <summary>
    ''' Per-slot energy data: the rounded text, the computed energy, the raw currents taken from the
    ''' file divided by 10, and the times in seconds. Every array shares the channel, month, day,
    ''' hour, half indexing.
    ''' </summary>
    Public G_EcoShiyouDenryoku(99, 12, 31, 23, 2) As String
    Public G_EcoSeigyoDenryoku(99, 12, 31, 23, 2) As String
    Public G_EcoShiyouDenryokuVal(99, 12, 31, 23, 2) As Double
    Public G_EcoSeigyoDenryokuVal(99, 12, 31, 23, 2) As Double
    Public G_EcoShiyouDenryokuNamaVal(99, 12, 31, 23, 2) As Double
    Public G_EcoSeigyoDenryokuNamaVal(99, 12, 31, 23, 2) As Double
    '前年比用'
    Public G_EcoShiyouDenryokuValLY(99, 12, 31, 23, 2) As Double
    ''' <summary>
    ''' Filled only by ReadEcoTextLY from the previous year's files. It is indexed by the same month
    ''' and day numbers as the current-year arrays, so comparisons line up by calendar position.
    ''' </summary>
    Public G_EcoSeigyoDenryokuValLY(99, 12, 31, 23, 2) As Double
    '
    Public G_EcoShiyouTime(99, 12, 31, 23, 2) As String
    ''' <summary>
    ''' Slot times are kept as "m:ss" text for display and as whole seconds for summing.
    ''' </summary>
    Public G_EcoSeigyoTime(99, 12, 31, 23, 2) As String
    Public G_EcoTeishiTime(99, 12, 31, 23, 2) As String
    Public G_EcoShiyouTimeSec(99, 12, 31, 23, 2) As Integer
    Public G_EcoSeigyoTimeSec(99, 12, 31, 23, 2) As Integer
    Public G_EcoTeishiTimeSec(99, 12, 31, 23, 2) As Integer

    ''' <summary>
    ''' Totals built by DoGetEcoData across all selected channels, indexed (day, hour, half). There
    ''' is no month index, so when the range covers several months the same day number in each month
    ''' adds into one cell.
    ''' </summary>
    Public G_EcoShiyouDenryokuSum(31, 23, 2) As String
    Public G_EcoSeigyoDenryokuSum(31, 23, 2) As String
    Public G_EcoShiyouDenryokuValSum(31, 23, 2) As Double
    Public G_EcoSeigyoDenryokuValSum(31, 23, 2) As Double
    Public G_EcoShiyouTimeSum(31, 23, 2) As String
    Public G_EcoSeigyoTimeSum(31, 23, 2) As String
    Public G_EcoTeishiTimeSum(31, 23, 2) As String
    Public G_EcoShiyouTimeSecSum(31, 23, 2) As Integer
    Public G_EcoSeigyoTimeSecSum(31, 23, 2) As Integer
    Public G_EcoTeishiTimeSecSum(31, 23, 2) As Integer

    ''' <summary>
    ''' Per-day and whole-range totals produced by DoGetEcoData. Totals are text, and an empty
    ''' string means a zero time.
    ''' </summary>
    Public G_EcoShiyouDenryokuKei(31) As String
    Public G_EcoSeigyoDenryokuKei(31) As String
    Public G_EcoShiyouTimeGouKei As String
    Public G_EcoSeigyoTimeGouKei As String
    Public G_EcoTeishiTimeGouKei As String
    Public G_EcoShiyouTimeKei(31) As String
    Public G_EcoSeigyoTimeKei(31) As String
    Public G_EcoTeishiTimeKei(31) As String

    ''' <summary>
    ''' Report captions set at the end of DoGetEcoData.
    ''' </summary>
    Public G_Eco_Kikan As String
    Public G_Eco_ListTitle(4) As String
    Public G_Eco_Ch As String
    Public G_Eco_ListTitle2 As String
#End Region

#Region "指定した日時ロケーション等の確定"
    ''' <summary>
    ''' Report range and scope consumed by DoGetEcoData and DoGetDMData. The dates must be strings
    ''' that Date.Parse accepts. G_ShiteiType picks the scope: 1 location, 2 group, 3
    ''' classification, 4 channel. G_ShiteiNo is the index within that scope.
    ''' </summary>
    Public G_FromDate As String
    Public G_ToDate As String
    Public G_ShiteiType As Integer
    Public G_ShiteiNo As Integer
#End Region

#Region "カラー定義"
    ''' <summary>
    ''' Built-in colours. DoInitColSetting overwrites each one from the screen ini and writes these
    ''' values back as defaults when a key is absent.
    ''' </summary>
    Public G_bBackColoer As Color = System.Drawing.Color.FromArgb(64, 64, 90)        '背景色'
    Public G_bForeColor As Color = System.Drawing.Color.FromArgb(200, 200, 200)      '文字色'
    Public G_bGlaphBackColoer As Color = System.Drawing.Color.FromArgb(0, 0, 64)     'グラフバック色'
    Public G_bBarColoer As Color = System.Drawing.Color.FromArgb(128, 128, 64)       'グラフバー色'
    Public G_bBarColoer2 As Color = System.Drawing.Color.FromArgb(255, 0, 255)       '外気カラー
    Public G_bKijunBarColoer As Color = System.Drawing.Color.FromArgb(224, 255, 255) '基準線色'
    Public G_bStringColoer As Color = System.Drawing.Color.FromArgb(0, 250, 250)     '文字色'
#End Region

    ''' <summary>
    ''' Executables started by DoShellEcoUTIL and DoShellDemUTIL. The main init routines may replace
    ''' them from the system ini.
    ''' </summary>
    Public G_Eco_UTIL_Path As String = "C:\N_ONELOG\N_ONE_LOG.exe"
    Public G_Dem_UTIL_Path As String = "C:\eco_vigilo\N_OEN_VIWER.exe"
    Public G_Dem_Command As String = "DMD"

    ''' <summary>
    ''' Contract demand value. It is read from the Demand/Cont key and copied as "0.0" text into
    ''' every day of G_DMSETData.
    ''' </summary>
    Public G_DmdCont As Double = 0

    ''' <summary>
    ''' Serial and TCP defaults. DoInitComSetting replaces them from the system ini, and
    ''' DoSetComSetting writes only the two serial values back.
    ''' </summary>
    Public G_RS_Com As String = "COM1"
    Public G_RS_Disc As String = "38400,n,8,2"
    Public G_TCP_IPADR As String = "192.168.1.200"
    Public G_TCP_PORTNO As Integer = 50000

    ''' <summary>
    ''' 1 selects two-digit group folder names (GRP01), any other value one-digit names (GRP1), in
    ''' the directory helpers and in DoMakeEcoDataDir.
    ''' </summary>
    Public G_EcoDirType As Integer = 1

    'デマンドトップメニュー表示用の通信
    Public G_DmdDyspMaxDemandVal As String = ""
    ''' <summary>
    ''' Top-menu demand summary, filled by DoMakeDyspData after each demand file load and cleared by
    ''' DoDmDataInit.
    ''' </summary>
    Public G_DmdDyspMaxDemandDayTime As String = ""
    Public G_DmdDyspSeigyoVal As String = ""
    Public G_DmdDyspYosokuVal As String = ""
    Public G_DmdDyspSyoueneVal As String = ""
    Public G_DmdDyspKeiyakuVal As String = ""

    ''' <summary>
    ''' G_DmdDyspgrDemand(day, column). DoMakeDyspData fills columns 1..8: date, day peak, time of
    ''' peak, forecast at the peak, day sum, forecast sum, reduction, and alarm text.
    ''' </summary>
    Public G_DmdDyspgrDemandCount As Integer = 0
    Public G_DmdDyspgrDemand(31, 10) As String

    '省エネトップメニュー表示用の通信
    Public G_EcoDyspShouhiVal As String = ""
    ''' <summary>
    ''' Top-menu energy summary, filled by DoMakeEcDyspData and cleared by DoEcDataInit.
    ''' </summary>
    Public G_EcoDyspSeigyoVal As String = ""
    Public G_EcoDyspSeigyoRitu As String = ""
    Public G_EcoDyspKadouTime As String = ""
    Public G_EcoDyspSeigyoTime As String = ""
    Public G_EcoDyspTeishiTime As String = ""

    ''' <summary>
    ''' G_EcoDyspgrEcoData(row, column) holds rows 1..G_EcoDyspgrEcoDataCount and columns 1..7 per
    ''' named channel: name, usage, control, control ratio, running time, control time and stop
    ''' time.
    ''' </summary>
    Public G_EcoDyspgrEcoDataCount As Integer = 0
    Public G_EcoDyspgrEcoData(99, 10) As String


    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '２ch制御設定用

    'インバータ　V0
    Public G_VoH As Double = 210

    '電力量補正値
    Public G_PowerRate As Double = 0.92

    '四捨五入(1)orカット(0)
    Public G_RoundOff As Integer = 1

    '温度
    Public G_EcoTempData(99, 12, 31, 23, 2, 4) As Double

    ''' <summary>
    ''' Year whose temperature files DoTempRead last loaded into G_EcoTempData.
    ''' </summary>
    Public G_ReadTempY As Integer = 0

    Public G_FileReadCount As Integer = 0


    'System.ini用
    Public G_SYS_SYS_READ As Integer = 0
    ''' <summary>
    ''' SYSTEM section flags that DoMainPreInit fills from the system ini. G_DebugFlag decides
    ''' whether missing keys get written back.
    ''' </summary>
    Public G_SYS_MENUOPT As Integer = 0
    Public G_SYS_SPLASH As Integer = 0
    ''' <summary>
    ''' Defaults to 1 when the SYSTEM/PROTECTKIT key is absent.
    ''' </summary>
    Public G_SYS_PROTECTKIT As Integer = 1 'プロテクトキット使用フラグ
    Public G_SYS_SPLASH_NAME_ECO As String = ""
    Public G_SYS_SPLASH_NAME_DEM As String = ""
    Public G_DebugFlag As Integer = 0

    Public G_CopyrightText1 As String = ""
    ''' <summary>
    ''' Status text shown while data is loading, plus the splash image name, which DoMainPreInit
    ''' resolves to a path beside the executable.
    ''' </summary>
    Public G_CopyrightText2 As String = "データの読み込み中です"

    Public G_CopyrightImageName As String = "Splash.jpg"
    Public G_CopyrightImagePath As String = ""

    ''' <summary>
    ''' Elapsed-time thresholds from the ReadTime section of the system ini, read in DoMainInitEco.
    ''' Per the notes beside them, the first controls the loading message and the second the
    ''' progress bar.
    ''' </summary>
    Public G_ReadTime1 As Integer = 10 '以上経過すると読込中メッセージ表示
    Public G_ReadTime2 As Integer = 40 '以上経過すると読込中バー表示

    ''' <summary>
    ''' G_LineBar stores the demand graph type, read from LineBar/Type in the screen ini and saved
    ''' by DoSetIniDMDGraphType.
    ''' </summary>
    Public G_ReadTimeFlag As Integer = 0
    Public G_ReadOKFlag As Integer = 0
    Public G_LineBar As Integer = 0
    Public G_DEM_Version As String = ""


#Region "デマンド・省エネメイン処理"

    ''' <summary>
    ''' デマンドメイン初期処理
    ''' </summary>

    Public Sub DoMainInitDmd(ByVal iIcon As System.Drawing.Icon)

        Dim wKey As String

        ' Call order matters here. G_MyScreenIniPath must be set before DoInitColSetting reads it.
        ' G_SystemIniPath must already hold a value from DoMainPreInit, because DoInitComSetting
        ' and the reads just below use it.
        G_MyScreenIniPath = My.Application.Info.DirectoryPath & "\" & GC_MyScreenIniName                      '追加
        G_MyIcon = iIcon

        ' A new chart helper replaces any earlier instance each time a main init routine runs.
        clGlaph = New ClsGlaphView

        'マイイニシャルファイルのパスを固定する
        DoMakeMyIniPath()

        'クライアントマスタ
        DoInitMasClient()

        '色設定
        DoInitColSetting()

        ' Empties the demand arrays and the top-menu values, so screens show nothing until
        ' DoDMRead loads a month.
        DoDmDataInit()

        'シリアル通信設定
        DoInitComSetting()

        ' DoGetIniString writes the current default back when the key is empty. A first run
        ' therefore fills the system ini with these values.
        G_Dem_Command = DoGetIniString("CMD", "Dem_Command", G_Dem_Command, G_SystemIniPath)
        G_Dem_UTIL_Path = DoGetIniString("Dem_UTIL", "EXE", G_Dem_UTIL_Path, G_SystemIniPath)

        ' The default is written as a whole number. Val turns a missing or non-numeric value into
        ' 0.
        G_DmdCont = Val(DoGetIniString("Demand", "Cont", Format(G_DmdCont, "0"), G_MyIniPath))


        ' Read from Eco.ini after DoMakeMyIniPath has fixed that file's path. It decides the GRP
        ' folder naming style used by the directory helpers.
        G_EcoDirType = Val(DoGetIniString("ECO", "DirType", Format(G_EcoDirType, "0"), G_MyIniPath))

    End Sub

    ''' <summary>
    ''' Energy-side start-up. The order sets the data root first, then the ini path that depends on
    ''' it, then the masters, communication, inverter and colour settings. All of them read the
    ''' paths fixed earlier in this routine or by DoMainPreInit.
    ''' </summary>
    Public Sub DoMainInitEco(ByVal iIcon As System.Drawing.Icon)
        Dim wKey As String

        G_MyScreenIniPath = My.Application.Info.DirectoryPath & "\" & GC_MyScreenIniName

        G_MyIcon = iIcon


        '2010/04/14 追加
        clGlaph = New ClsGlaphView

        ' The type is forced to 1 here, so the data root is always GC_ECO_Dir on this path,
        ' whatever Eco.ini says.
        G_EcoDirType = 1

        If G_EcoDirType = 1 Then
            ' G_EcoDirName must be set before DoMakeMyIniPath runs. Its last step builds
            ' G_MyIniPath from this root, and DoGetEcoDataDir uses the same root for every channel
            ' folder.
            G_EcoDirName = GC_ECO_Dir
        Else
            G_EcoDirName = "C:\GRP1"
        End If

        'マイイニシャルファイルのパスを固定する
        DoMakeMyIniPath()

        '省エネ用テンポラリ初期化
        DoEcDataInit()

        'クライアントマスタ
        DoInitMasClient()

        'グループマスタ
        DoInitMasGroup()

        'chマスタ
        DoInitMasCh()

        '通信設定ファイル読み込み
        DoInitComSetting()
        ' Loads the voltage and power-rate factors used by DoCalcPowerCA and DoCalcPowerUA. It
        ' must run before any energy file is read, or the stored energies would use the built-in
        ' defaults.
        DoInitInv()

        'チャート色設定読込
        DoInitColSetting()

        G_Eco_UTIL_Path = DoGetIniString("Eco_UTIL", "EXE", G_Eco_UTIL_Path, G_SystemIniPath)

        ' Val turns a non-numeric threshold into 0.
        G_ReadTime1 = Val(DoGetIniString("ReadTime", "Time1", Format(G_ReadTime1, "0"), G_SystemIniPath))
        G_ReadTime2 = Val(DoGetIniString("ReadTime", "Time2", Format(G_ReadTime2, "0"), G_SystemIniPath))

    End Sub

    ''' <summary>
    ''' Prefers Eco.ini under GC_ECO_Dir. If it is absent, KSPDoMakeCascadeDir2MakeFile2 is called
    ''' with that path; a 0 return leads to copying the executable-side Eco.ini there when one
    ''' exists, and any other return points at the executable-side file. The final assignment then
    ''' always replaces the result with Eco.ini under G_EcoDirName, so the branch above matters only
    ''' for its file side effects.
    ''' </summary>
    Private Sub DoMakeMyIniPath()
        Dim wStr As String
        '省エネシステム用の設定ファイル

        wStr = GC_ECO_Dir & "\" & GC_MyIniName

        Dim wStr2 As String

        wStr2 = My.Application.Info.DirectoryPath & "\" & GC_MyIniName

        Dim wRetInt As Integer

        wRetInt = 0

        If System.IO.File.Exists(wStr) Then
            G_MyIniPath = wStr
        Else

            wRetInt = KSPDoMakeCascadeDir2MakeFile2(wStr)

            If wRetInt = 0 Then
                If System.IO.File.Exists(wStr2) = True Then
                    System.IO.File.Copy(wStr2, wStr)
                End If

                G_MyIniPath = wStr
            Else
                G_MyIniPath = wStr2
            End If

        End If

        ' The effective settings path is the one built from G_EcoDirName. With DoMainInitEco that
        ' equals the GC_ECO_Dir path checked above.
        wStr = G_EcoDirName & "\" & GC_MyIniName

        'マイイニシャルファイルのパスを固定する
        G_MyIniPath = wStr


    End Sub


    ''' <summary>
    ''' デマンド画面表示用データ　クリア
    ''' </summary>
    ''' <remarks>デマンド画面表示用データをクリアする</remarks>
    Public Sub DoDmDataInit()
        'デマンド画面表示用データの初期化
        Dim wi As Integer
        Dim wx As Integer
        Dim wy As Integer

        ' Clears every index including the unused 0 entries, and clears grid columns 0..10 for
        ' each day. The per-day arrays derived by DoGetDMData are not reset here; DoGetDMData
        ' rewrites them whenever it runs.
        For wi = 0 To 31
            For wy = 0 To 23
                For wx = 0 To 2
                    G_DMData(wi, wy, wx) = ""
                    G_DMYosokuData(wi, wy, wx) = ""
                    G_DMFlagData(wi, wy, wx) = ""
                Next
            Next
            For wx = 0 To 10
                G_DmdDyspgrDemand(wi, wx) = ""
            Next wx
        Next

        G_DmdDyspMaxDemandVal = ""
        G_DmdDyspSeigyoVal = ""
        G_DmdDyspYosokuVal = ""
        G_DmdDyspSyoueneVal = ""
        G_DmdDyspMaxDemandDayTime = ""
        ' A count of 0 marks the demand grid as empty until DoMakeDyspData rebuilds it.
        G_DmdDyspgrDemandCount = 0

    End Sub

    ''' <summary>
    ''' Resets the per-slot energy arrays before a new year or day is loaded, so slots absent from
    ''' the new files read as zero or empty. The loops touch 2,995,200 cells in each of 13 arrays.
    ''' The raw-current arrays are not reset; in this module they are read only for slots whose
    ''' G_EcoDataExists flag is 1, and that flag is reset here.
    ''' </summary>
    Public Sub DoEcFileDataInit()
        Dim wPi As Integer
        Dim wPx As Integer
        Dim wPy As Integer
        Dim wPh As Integer
        Dim wPls As Integer

        For wPi = 0 To 99
            For wPy = 0 To 12
                For wPx = 0 To 31
                    For wPh = 0 To 23
                        For wPls = 0 To 2
                            G_EcoDataExists(wPi, wPy, wPx, wPh, wPls) = 0
                            G_EcoShiyouDenryoku(wPi, wPy, wPx, wPh, wPls) = ""
                            G_EcoSeigyoDenryoku(wPi, wPy, wPx, wPh, wPls) = ""
                            G_EcoShiyouTime(wPi, wPy, wPx, wPh, wPls) = ""
                            G_EcoSeigyoTime(wPi, wPy, wPx, wPh, wPls) = ""
                            G_EcoTeishiTime(wPi, wPy, wPx, wPh, wPls) = ""
                            G_EcoShiyouDenryokuVal(wPi, wPy, wPx, wPh, wPls) = 0
                            G_EcoSeigyoDenryokuVal(wPi, wPy, wPx, wPh, wPls) = 0
                            G_EcoShiyouDenryokuValLY(wPi, wPy, wPx, wPh, wPls) = 0
                            G_EcoSeigyoDenryokuValLY(wPi, wPy, wPx, wPh, wPls) = 0
                            G_EcoShiyouTimeSec(wPi, wPy, wPx, wPh, wPls) = 0
                            G_EcoSeigyoTimeSec(wPi, wPy, wPx, wPh, wPls) = 0
                            G_EcoTeishiTimeSec(wPi, wPy, wPx, wPh, wPls) = 0
                        Next
                    Next
                Next
            Next
        Next

    End Sub

    ''' <summary>
    ''' Resets the energy top-menu texts and grid rows 0..99 before DoMakeEcDyspData fills them
    ''' again.
    ''' </summary>
    Public Sub DoEcDataInit()
        Dim wi As Integer
        Dim wx As Integer

        G_EcoDyspShouhiVal = ""
        G_EcoDyspSeigyoVal = ""
        G_EcoDyspSeigyoRitu = ""
        G_EcoDyspKadouTime = ""
        G_EcoDyspSeigyoTime = ""
        G_EcoDyspTeishiTime = ""

        For wi = 0 To 99
            For wx = 0 To 10
                G_EcoDyspgrEcoData(wi, wx) = ""
            Next wx
        Next
        G_EcoDyspgrEcoDataCount = 0

    End Sub

    ''' <summary>
    ''' マスタデータの初期化
    ''' </summary>
    Public Sub DoInitMasClient()
        ' A single pass for client 1, reading key Name01 of the Client section. With an empty
        ' default, a missing key is written back with an empty value and the name stays empty.
        Dim ci As Integer
        Dim wKey As String


        For ci = 1 To 1
            G_ClientName(ci) = ""
            wKey = "Name" + Format(ci, "00")
            G_ClientName(ci) = DoGetIniString("Client", wKey, "", G_MyIniPath)
        Next

        Exit Sub

    End Sub

    ''' <summary>
    ''' The first pass empties every group. The second reads Name&lt;gg&gt; and then
    ''' ch&lt;gg&gt;&lt;ss&gt; keys in slot order; for example, group 3 slot 7 reads key "ch0307".
    ''' Reading a group stops at the first key that is missing or 0. So if ch0301=5, ch0302=12 and
    ''' ch0303 is absent, G_GroupChCount(3) = 2, and any later slots are ignored.
    ''' </summary>
    Public Sub DoInitMasGroup()
        Dim gi As Integer
        Dim gci As Integer
        Dim wChNo As Integer

        wChNo = 0

        For gi = 1 To 99
            G_GroupName(gi) = ""
            G_GroupChCount(gi) = 0
            For gci = 1 To 99
                G_GroupCh(gi, gci) = 0
            Next
        Next

        For gi = 1 To 99
            G_GroupName(gi) = DoGetIniString("Group", "Name" + Format(gi, "00"), "", G_MyIniPath)

            For gci = 1 To 99
                ' Val("") is 0, so a missing key ends the group. DoGetIniString also writes that
                ' empty key into the file on the way.
                wChNo = Val(DoGetIniString("Group", "ch" + Format(gi, "00") + Format(gci, "00"), "", G_MyIniPath))
                If wChNo = 0 Then
                    Exit For
                End If
                G_GroupChCount(gi) = G_GroupChCount(gi) + 1
                G_GroupCh(gi, gci) = wChNo

            Next

        Next
    End Sub

    ''' <summary>
    ''' Reads four keys per channel for 99 channels. Missing numeric keys become 0 through Val, and
    ''' a first run writes all 396 keys back with empty values.
    ''' </summary>
    Public Sub DoInitMasCh()
        Dim ii As Integer


        For ii = 1 To 99
            G_ChClient(ii) = Val(DoGetIniString("Ch", "ClientNo" + Format(ii, "00"), "", G_MyIniPath))
            G_ChGroup(ii) = Val(DoGetIniString("Ch", "GroupNo" + Format(ii, "00"), "", G_MyIniPath))
            G_ChBunrui(ii) = Val(DoGetIniString("Ch", "BunruiNo" + Format(ii, "00"), "", G_MyIniPath))
            G_ChName(ii) = DoGetIniString("Ch", "Name" + Format(ii, "00"), "", G_MyIniPath)
        Next

        Exit Sub

    End Sub

    ''' <summary>
    ''' The port number default is an Integer passed where a String is expected, so VB converts it
    ''' implicitly. Val turns a non-numeric stored value into 0.
    ''' </summary>
    Public Sub DoInitComSetting()
        G_RS_Disc = DoGetIniString("RS232C", "ComDisc", G_RS_Disc, G_SystemIniPath)
        G_RS_Com = DoGetIniString("RS232C", "ComPort", G_RS_Com, G_SystemIniPath)
        G_TCP_IPADR = DoGetIniString("TCP", "IPADR", G_TCP_IPADR, G_SystemIniPath)
        G_TCP_PORTNO = Val(DoGetIniString("TCP", "PORTNO", G_TCP_PORTNO, G_SystemIniPath))

    End Sub

    ''' <summary>
    ''' The defaults are written with ToString(), for example "210" and "0.92". Val reads them back
    ''' with a period as the decimal separator.
    ''' </summary>
    Public Sub DoInitInv()
        G_VoH = Val(DoGetIniString("Inv", "Vo", G_VoH.ToString(), G_MyIniPath))
        G_PowerRate = Val(DoGetIniString("Inv", "PowRate", G_PowerRate.ToString(), G_MyIniPath))

    End Sub


#Region "系統色設定データの取得"
    ''------------------------------------------------------------------------------------------------------------
    Public Sub DoInitColSetting()
        ' Reads seven colours as R, G, B triplets from the "Coloer" section of the screen ini (key
        ' names spelled as the code has them), then the graph type. Each default is the colour's
        ' current component, so a missing key keeps the built-in colour and writes it back. A
        ' component outside 0..255 makes Color.FromArgb throw ArgumentException.
        Dim rgbR As Integer
        Dim rgbG As Integer
        Dim rgbB As Integer
        ' Declared as Object but holding the screen ini path string; it is passed to a String
        ' parameter below.
        Dim FilePath As Object

        FilePath = G_MyScreenIniPath

        ' 背景色
        rgbR = Val(DoGetIniString("Coloer", "BackColoer_R", Format(G_bBackColoer.R, "0"), FilePath))
        rgbG = Val(DoGetIniString("Coloer", "BackColoer_G", Format(G_bBackColoer.G, "0"), FilePath))
        rgbB = Val(DoGetIniString("Coloer", "BackColoer_B", Format(G_bBackColoer.B, "0"), FilePath))
        G_bBackColoer = Color.FromArgb(rgbR, rgbG, rgbB)

        ' 文字色
        rgbR = Val(DoGetIniString("Coloer", "ForeColor_R", Format(G_bForeColor.R, "0"), FilePath))
        rgbG = Val(DoGetIniString("Coloer", "ForeColor_G", Format(G_bForeColor.G, "0"), FilePath))
        rgbB = Val(DoGetIniString("Coloer", "ForeColor_B", Format(G_bForeColor.B, "0"), FilePath))
        G_bForeColor = Color.FromArgb(rgbR, rgbG, rgbB)

        ' グラフバック色
        rgbR = Val(DoGetIniString("Coloer", "GlaphBackColoer_R", Format(G_bGlaphBackColoer.R, "0"), FilePath))
        rgbG = Val(DoGetIniString("Coloer", "GlaphBackColoer_G", Format(G_bGlaphBackColoer.G, "0"), FilePath))
        rgbB = Val(DoGetIniString("Coloer", "GlaphBackColoer_B", Format(G_bGlaphBackColoer.B, "0"), FilePath))
        G_bGlaphBackColoer = Color.FromArgb(rgbR, rgbG, rgbB)

        ' グラフバー色
        rgbR = Val(DoGetIniString("Coloer", "BarColoer_R", Format(G_bBarColoer.R, "0"), FilePath))
        rgbG = Val(DoGetIniString("Coloer", "BarColoer_G", Format(G_bBarColoer.G, "0"), FilePath))
        rgbB = Val(DoGetIniString("Coloer", "BarColoer_B", Format(G_bBarColoer.B, "0"), FilePath))
        G_bBarColoer = Color.FromArgb(rgbR, rgbG, rgbB)

        ' グラフ色
        rgbR = Val(DoGetIniString("Coloer", "BarColoer2_R", Format(G_bBarColoer2.R, "0"), FilePath))
        rgbG = Val(DoGetIniString("Coloer", "BarColoer2_G", Format(G_bBarColoer2.G, "0"), FilePath))
        rgbB = Val(DoGetIniString("Coloer", "BarColoer2_B", Format(G_bBarColoer2.B, "0"), FilePath))
        G_bBarColoer2 = Color.FromArgb(rgbR, rgbG, rgbB)

        ' 基準線色
        rgbR = Val(DoGetIniString("Coloer", "KijunBarColoer_R", Format(G_bKijunBarColoer.R, "0"), FilePath))
        rgbG = Val(DoGetIniString("Coloer", "KijunBarColoer_G", Format(G_bKijunBarColoer.G, "0"), FilePath))
        rgbB = Val(DoGetIniString("Coloer", "KijunBarColoer_B", Format(G_bKijunBarColoer.B, "0"), FilePath))
        G_bKijunBarColoer = Color.FromArgb(rgbR, rgbG, rgbB)


        '文字色
        rgbR = Val(DoGetIniString("Coloer", "StringColoer_R", Format(G_bStringColoer.R, "0"), FilePath))
        rgbG = Val(DoGetIniString("Coloer", "StringColoer_G", Format(G_bStringColoer.G, "0"), FilePath))
        rgbB = Val(DoGetIniString("Coloer", "StringColoer_B", Format(G_bStringColoer.B, "0"), FilePath))
        G_bStringColoer = Color.FromArgb(rgbR, rgbG, rgbB)

        ' Graph type 0 is the built-in default when LineBar/Type is absent.
        G_LineBar = Val(DoGetIniString("LineBar", "Type", Format(G_LineBar, "0"), FilePath))
    End Sub
#End Region

#Region "系統色設定データのセット"
    ''' <summary>
    ''' Saves only the serial port name and its settings string. TCP values changed at run time are
    ''' not written back by this routine.
    ''' </summary>
    Public Sub DoSetComSetting()
        DoSetIniString("RS232C", "ComPort", G_RS_Com, G_SystemIniPath)
        DoSetIniString("RS232C", "ComDisc", G_RS_Disc, G_SystemIniPath)

    End Sub
#End Region

#Region "デマンド設定データのセット"
    ''------------------------------------------------------------------------------------------------------------
    Public Sub DoSetDmdCont(ByVal iVal As Double)
        ' Saved as a whole number, so for example 123.6 is stored as "124". DoMainInitDmd reads it
        ' back through Val.
        DoSetIniString("Demand", "Cont", Format(iVal, "0"), G_MyIniPath)

    End Sub
#End Region

    Public Sub DoSetClient(ByVal iNo As Integer)
        Dim wKey As String
        wKey = "Name" & Format(iNo, "00")
        ' Writes Name<nn> of the Client section from the in-memory name, the same key
        ' DoInitMasClient reads.
        DoSetIniString("Client", wKey, G_ClientName(iNo), G_MyIniPath)
    End Sub

    Public Sub DoSetInv()
        ' Written with two decimals, so the default voltage is stored as "210.00" and the rate as
        ' "0.92".
        DoSetIniString("Inv", "Vo", G_VoH.ToString("0.00"), G_MyIniPath)
        DoSetIniString("Inv", "PowRate", G_PowerRate.ToString("0.00"), G_MyIniPath)

    End Sub

    Public Sub DoSetGroup(ByVal iNo As Integer)
        Dim wKey As String
        Dim i As Integer

        wKey = "Name" & Format(iNo, "00")
        ' Saves the group name and then all 99 slot keys, including zero slots. Because
        ' DoInitMasGroup stops at the first 0, a zero left in the middle of a group cuts off every
        ' slot after it on the next load.
        DoSetIniString("Group", wKey, G_GroupName(iNo), G_MyIniPath)

        For i = 1 To 99
            wKey = "ch" & Format(iNo, "00") & Format(i, "00")
            ' The Integer slot value is converted to text implicitly, so an empty slot is stored
            ' as "0".
            DoSetIniString("Group", wKey, G_GroupCh(iNo, i), G_MyIniPath)
        Next
    End Sub

    Public Sub DoSetGroupName(ByVal iNo As Integer)
        Dim wKey As String

        wKey = "Name" & Format(iNo, "00")
        ' Updates only the group's name key and leaves its channel slots untouched.
        DoSetIniString("Group", wKey, G_GroupName(iNo), G_MyIniPath)

    End Sub
    Public Sub DoSetGroupCh(ByVal iNo As Integer, ByVal Chno As Integer)
        Dim wKey As String

        wKey = "ch" & Format(iNo, "00") & Format(Chno, "00")
        ' Updates one slot key ch<group><slot>. Writing 0 into a middle slot ends that group's
        ' list at that point on the next DoInitMasGroup.
        DoSetIniString("Group", wKey, G_GroupCh(iNo, Chno), G_MyIniPath)


    End Sub

    Public Sub DoSetBunrui(ByVal iNo As Integer)
        Dim wKey As String

        wKey = "Name" + Format(iNo, "00")
        ' Saves the classification name under Bunrui/Name<nn>. DoInitMasCh reads only the
        ' channel's classification number, not this name.
        DoSetIniString("Bunrui", wKey, G_BunruiName(iNo), G_MyIniPath)
    End Sub

    Public Sub DoSetCh(ByVal iNo As Integer)
        Dim wKey As String

        wKey = "ClientNo" + Format(iNo, "00")
        ' Format with no pattern writes the plain integer, matching the Val reads in DoInitMasCh.
        DoSetIniString("Ch", wKey, Format(G_ChClient(iNo)), G_MyIniPath)

        wKey = "GroupNo" + Format(iNo, "00")
        DoSetIniString("Ch", wKey, Format(G_ChGroup(iNo)), G_MyIniPath)

        wKey = "BunruiNo" + Format(iNo, "00")
        DoSetIniString("Ch", wKey, Format(G_ChBunrui(iNo)), G_MyIniPath)

        wKey = "Name" + Format(iNo, "00")
        DoSetIniString("Ch", wKey, G_ChName(iNo), G_MyIniPath)

        Exit Sub

    End Sub

#Region "色の取得"
    ''' <summary>
    ''' Cname is the key stem. "BackColoer", for example, writes BackColoer_R, BackColoer_G and
    ''' BackColoer_B, so it must match the stems DoInitColSetting reads.
    ''' </summary>
    Public Sub DoSetIniColoer(ByVal Cname As String, ByVal ColR As Integer, ByVal ColG As Integer, ByVal ColB As Integer)

        Dim FilePath As Object = G_MyScreenIniPath

        DoSetIniString("Coloer", Cname & "_R", Format(ColR, "0"), FilePath)
        DoSetIniString("Coloer", Cname & "_G", Format(ColG, "0"), FilePath)
        DoSetIniString("Coloer", Cname & "_B", Format(ColB, "0"), FilePath)

    End Sub
#End Region

#Region "デマンドグラフタイプ設定"
    ''' <summary>
    ''' Stores the graph type in the same screen ini key that DoInitColSetting reads into G_LineBar.
    ''' </summary>
    Public Sub DoSetIniDMDGraphType(ByVal intLineBar As Integer)

        Dim FilePath As Object = G_MyScreenIniPath
        DoSetIniString("LineBar", "Type", Format(intLineBar, "0"), FilePath)
    End Sub
#End Region


#Region "データディレクトリ操作関数"

    ''' <summary>
    ''' Builds the year folder from a group number: G_EcoDirType 1 gives "C:\GRP03\EC1\Y" &amp; year
    ''' for group 3, and any other type gives "C:\GRP3\EC1\Y" &amp; year. GetFullPath normalises the
    ''' result.
    ''' </summary>
    Public Function DoGetEcoDataDirYear(ByVal Grp As Integer, ByVal year As String) As String

        If G_EcoDirType = 1 Then
            DoGetEcoDataDirYear = System.IO.Path.GetFullPath("C:\GRP" + Format(Grp, "00") & "\EC1\Y" & year)
        Else
            DoGetEcoDataDirYear = System.IO.Path.GetFullPath("C:\GRP" + Format(Grp, "0") & "\EC1\Y" & year)
        End If
    End Function

    ''' <summary>
    ''' Grp is not used. The channel folder is built from G_EcoDirName, so readers and the web
    ''' import routines all follow whatever root the init routine set.
    ''' </summary>
    Public Function DoGetEcoDataDir(ByVal Grp As Integer, ByVal year As String, ByVal ch As Integer) As String
        DoGetEcoDataDir = DoGetEcoDataDir3(G_EcoDirName, year, ch)
    End Function


    Public Function DoGetEcoDataDir1(ByVal Grp As Integer, ByVal year As String, ByVal ch As Integer) As String
        ' Two-digit group variant of the channel path, built without GetFullPath.
        DoGetEcoDataDir1 = "C:\GRP" + Format(Grp, "00") & "\EC1\Y" & year & "\DAY\CH" & Format(ch, "00")
    End Function

    Public Function DoGetEcoDataDir2(ByVal Grp As Integer, ByVal year As String, ByVal ch As Integer) As String
        ' One-digit group variant of the channel path.
        DoGetEcoDataDir2 = "C:\GRP" + Format(Grp, "0") & "\EC1\Y" & year & "\DAY\CH" & Format(ch, "00")
    End Function

    Public Function DoGetEcoDataDir3(ByVal RootDir As String, ByVal year As String, ByVal ch As Integer) As String
        ' Layout of each channel's daily files: RootDir "C:\GRP01" with channel 7 gives
        ' "C:\GRP01\EC1\Y" & year & "\DAY\CH07".
        DoGetEcoDataDir3 = System.IO.Path.GetFullPath(RootDir & "\EC1\Y" & year & "\DAY\CH" & Format(ch, "00"))
    End Function

    Public Sub DoMakeEcoDataDir(ByVal Grp As Integer, ByVal year As String, ByVal ch As Integer)
        ' Creates the group-numbered tree chosen by G_EcoDirType, while DoGetEcoDataDir reads from
        ' G_EcoDirName. The two agree only when G_EcoDirName names the same GRP folder.
        If G_EcoDirType = 1 Then
            DoMakeEcoDataDir1(Grp, year, ch)
        Else
            DoMakeEcoDataDir2(Grp, year, ch)
        End If
    End Sub

    ''' <summary>
    ''' Creates the two-digit tree level by level from GRPnn down to CHnn. A level that already
    ''' exists is left as it is.
    ''' </summary>
    Public Sub DoMakeEcoDataDir1(ByVal Grp As Integer, ByVal year As String, ByVal ch As Integer)
        Dim wStr As String

        '「GRP*」フォルダー
        wStr = "C:\GRP" + Format(Grp, "00")
        If System.IO.Directory.Exists(wStr) = False Then
            System.IO.Directory.CreateDirectory(System.IO.Path.GetFullPath(wStr))
        End If

        '「EC1」フォルダー
        wStr = "C:\GRP" + Format(Grp, "00") & "\EC1"
        If System.IO.Directory.Exists(wStr) = False Then
            System.IO.Directory.CreateDirectory(System.IO.Path.GetFullPath(wStr))
        End If

        '「Y****」フォルダー
        wStr = "C:\GRP" + Format(Grp, "00") & "\EC1\Y" & year
        If System.IO.Directory.Exists(wStr) = False Then
            System.IO.Directory.CreateDirectory(System.IO.Path.GetFullPath(wStr))
        End If

        '「DAY」フォルダー
        wStr = "C:\GRP" + Format(Grp, "00") & "\EC1\Y" & year & "\DAY"
        If System.IO.Directory.Exists(wStr) = False Then
            System.IO.Directory.CreateDirectory(System.IO.Path.GetFullPath(wStr))
        End If

        '「CH**」フォルダー
        wStr = "C:\GRP" + Format(Grp, "00") & "\EC1\Y" & year & "\DAY\CH" & Format(ch, "00")
        If System.IO.Directory.Exists(wStr) = False Then
            System.IO.Directory.CreateDirectory(System.IO.Path.GetFullPath(wStr))
        End If

    End Sub

    ''' <summary>
    ''' Same steps as DoMakeEcoDataDir1 with one-digit group folders, and without GetFullPath.
    ''' </summary>
    Public Sub DoMakeEcoDataDir2(ByVal Grp As Integer, ByVal year As String, ByVal ch As Integer)
        Dim wStr As String

        '「GRP*」フォルダー
        wStr = "C:\GRP" + Format(Grp, "0")
        If System.IO.Directory.Exists(wStr) = False Then
            System.IO.Directory.CreateDirectory(wStr)
        End If

        '「EC1」フォルダー
        wStr = "C:\GRP" + Format(Grp, "0") & "\EC1"
        If System.IO.Directory.Exists(wStr) = False Then
            System.IO.Directory.CreateDirectory(wStr)
        End If

        '「Y****」フォルダー
        wStr = "C:\GRP" + Format(Grp, "0") & "\EC1\Y" & year
        If System.IO.Directory.Exists(wStr) = False Then
            System.IO.Directory.CreateDirectory(wStr)
        End If

        '「DAY」フォルダー
        wStr = "C:\GRP" + Format(Grp, "0") & "\EC1\Y" & year & "\DAY"
        If System.IO.Directory.Exists(wStr) = False Then
            System.IO.Directory.CreateDirectory(wStr)
        End If

        '「CH**」フォルダー
        wStr = "C:\GRP" + Format(Grp, "0") & "\EC1\Y" & year & "\DAY\CH" & Format(ch, "00")
        If System.IO.Directory.Exists(wStr) = False Then
            System.IO.Directory.CreateDirectory(wStr)
        End If

    End Sub

    ''' <summary>
    ''' Same level-by-level creation under an arbitrary root, matching the layout DoGetEcoDataDir3
    ''' builds.
    ''' </summary>
    Public Sub DoMakeEcoDataDir3(ByVal RootDir As String, ByVal year As String, ByVal ch As Integer)
        Dim wStr As String

        '「GRP*」フォルダー
        wStr = RootDir
        If System.IO.Directory.Exists(wStr) = False Then
            System.IO.Directory.CreateDirectory(wStr)
        End If

        '「EC1」フォルダー
        wStr = RootDir & "\EC1"
        If System.IO.Directory.Exists(wStr) = False Then
            System.IO.Directory.CreateDirectory(wStr)
        End If

        '「Y****」フォルダー
        wStr = RootDir & "\EC1\Y" & year
        If System.IO.Directory.Exists(wStr) = False Then
            System.IO.Directory.CreateDirectory(wStr)
        End If

        '「DAY」フォルダー
        wStr = RootDir & "\EC1\Y" & year & "\DAY"
        If System.IO.Directory.Exists(wStr) = False Then
            System.IO.Directory.CreateDirectory(wStr)
        End If

        '「CH**」フォルダー
        wStr = RootDir & "\EC1\Y" & year & "\DAY\CH" & Format(ch, "00")
        If System.IO.Directory.Exists(wStr) = False Then
            System.IO.Directory.CreateDirectory(wStr)
        End If

    End Sub

#End Region


#Region "集計用テンポラリの初期化"
    ''' <summary>
    ''' Called at the start of DoGetEcoData. It empties the per-day totals, the whole-range times
    ''' and the day/hour/half sums so each report starts from zero.
    ''' </summary>
    Public Sub DoEcoDataInitVal1()

        Dim wi As Integer
        Dim wi1 As Integer
        Dim wi2 As Integer

        G_EcoShiyouTimeGouKei = ""
        G_EcoSeigyoTimeGouKei = ""
        G_EcoTeishiTimeGouKei = ""

        For wi = 0 To 31
            G_EcoShiyouDenryokuKei(wi) = ""
            G_EcoSeigyoDenryokuKei(wi) = ""
            G_EcoShiyouTimeKei(wi) = ""
            G_EcoSeigyoTimeKei(wi) = ""
            G_EcoTeishiTimeKei(wi) = ""

            For wi1 = 0 To 23
                For wi2 = 0 To 2
                    G_EcoShiyouDenryokuSum(wi, wi1, wi2) = ""
                    G_EcoSeigyoDenryokuSum(wi, wi1, wi2) = ""
                    G_EcoShiyouDenryokuValSum(wi, wi1, wi2) = 0
                    G_EcoSeigyoDenryokuValSum(wi, wi1, wi2) = 0
                    G_EcoShiyouTimeSum(wi, wi1, wi2) = ""
                    G_EcoSeigyoTimeSum(wi, wi1, wi2) = ""
                    G_EcoTeishiTimeSum(wi, wi1, wi2) = ""
                    G_EcoShiyouTimeSecSum(wi, wi1, wi2) = 0
                    G_EcoSeigyoTimeSecSum(wi, wi1, wi2) = 0
                    G_EcoTeishiTimeSecSum(wi, wi1, wi2) = 0
                Next
            Next

        Next

    End Sub

    ''' <summary>
    ''' Clears only the day/hour/half sums and leaves the per-day and whole-range totals as they
    ''' are.
    ''' </summary>
    Public Sub DoEcoDataInitVal2()
        Dim wi As Integer
        Dim wi2 As Integer
        Dim wi3 As Integer

        For wi = 0 To 31
            For wi2 = 0 To 23
                For wi3 = 0 To 2


                    G_EcoShiyouDenryokuSum(wi, wi2, wi3) = ""
                    G_EcoSeigyoDenryokuSum(wi, wi2, wi3) = ""
                    G_EcoShiyouDenryokuValSum(wi, wi2, wi3) = 0
                    G_EcoSeigyoDenryokuValSum(wi, wi2, wi3) = 0
                    G_EcoShiyouTimeSum(wi, wi2, wi3) = ""
                    G_EcoSeigyoTimeSum(wi, wi2, wi3) = ""
                    G_EcoTeishiTimeSum(wi, wi2, wi3) = ""
                    G_EcoShiyouTimeSecSum(wi, wi2, wi3) = 0
                    G_EcoSeigyoTimeSecSum(wi, wi2, wi3) = 0
                    G_EcoTeishiTimeSecSum(wi, wi2, wi3) = 0
                Next

            Next

        Next

    End Sub

#End Region

#Region "データの読込"

    ''' <summary>
    ''' 指定条件のEcoデータの読込
    ''' </summary>
    Public Sub DoGetEcoData()
        ' Builds the report totals for G_FromDate..G_ToDate. For each year it reloads that year's
        ' files, then walks channels filtered by G_ShiteiType, months and days inside the range,
        ' and both halves of every hour. It adds the per-slot values into the sum arrays and keeps
        ' per-day and whole-range running totals.
        Dim sDateW, eDateW As Date
        Dim wi, wy, wD, wM, wLs As Integer
        Dim wDw As Integer
        Dim wchNo As Integer
        Dim wLoop As Integer
        Dim wShiyouSum(31), wSeigyoSum(31) As Double
        Dim wShiyouAll, wSeigyoAll As Double
        Dim wShiyoJikanAll, wSeigyoJikanAll, wTeishiJikanAll As Integer

        Dim wShiyoJikanSum(31), wSeigyoJikanSum(31), wTeishiJikanSum(31) As Integer
        Dim wYear, wWchno As Integer

        Dim wShiyouSumOnce As Double
        Dim wSeigyoSumOnce As Double

        Dim wShiyoJikanSumOnce As Integer
        Dim wSeigyoJikanSumOnce As Integer
        Dim wTeishiJikanSumOnce As Integer

        ' Date.Parse throws if either stored date string cannot be parsed, and nothing here
        ' catches it.
        sDateW = Date.Parse(G_FromDate)
        eDateW = Date.Parse(G_ToDate)

        DoEcoDataInitVal1()

        wShiyouSumOnce = 0
        wSeigyoSumOnce = 0
        wShiyoJikanSumOnce = 0
        wSeigyoJikanSumOnce = 0
        wTeishiJikanSumOnce = 0


        wShiyoJikanAll = 0
        wSeigyoJikanAll = 0
        wTeishiJikanAll = 0

        ' G_SelectY must be set before DoECRead, because DoECRead1 takes the year to load from it.
        ' After the loop it holds the end year.
        For wy = sDateW.Year To eDateW.Year
            G_SelectY = Format(wy, "0000")

            DoECRead()

            For wchNo = 1 To 99
                Dim wch2 As Integer
                Dim wc3 As Integer

                ' Location scope (1) applies no channel filter, so all 99 channels count. Any type
                ' outside 1..4 skips every channel and leaves the sums at zero.
                Select Case G_ShiteiType
                    Case 1 'ロケーション指定の場合

                    Case 2 'グループ指定の場合
                        ' Group scope scans the group's valid slots for the current channel
                        ' number. A channel not listed jumps to the next channel.
                        wch2 = G_GroupChCount(G_ShiteiNo) 'グラフ表示チャネル数
                        wc3 = 0
                        For wLoop = 1 To wch2
                            wWchno = G_GroupCh(G_ShiteiNo, wLoop) 'グループ指定の該当するchNo
                            If wchNo = wWchno Then
                                wc3 = 1
                            End If

                        Next

                        If wc3 = 0 Then
                            GoTo NextCh
                        End If

                    Case 3 'チャネル分類指定の場合
                        ' Classification scope keeps only channels whose G_ChBunrui equals
                        ' G_ShiteiNo. Unconfigured channels read as classification 0.
                        If G_ChBunrui(wchNo) <> G_ShiteiNo Then 'チャネル分類指定時、ch選択条件が一致しない
                            GoTo NextCh
                        End If
                    Case 4 'Ch指定の場合
                        If wchNo <> G_ShiteiNo Then
                            GoTo NextCh
                        End If
                    Case Else
                        GoTo NextCh
                End Select


                For wM = 1 To 12
                    ' Month limits apply only in the first and last year. For a range starting in
                    ' month 11 of one year and ending in month 2 of the next, the first year uses
                    ' months 11..12 and the second months 1..2.
                    If (wy = sDateW.Year And wM < sDateW.Month) Then GoTo NextMonth
                    If (wy = eDateW.Year And wM > eDateW.Month) Then GoTo NextMonth

                    For wD = 1 To 31
                        ' Days run 1..31 in every month. A non-existent date such as day 30 of
                        ' month 2 reads cells that DoEcFileDataInit left at zero, so it adds
                        ' nothing.
                        If (wy = sDateW.Year And wM = sDateW.Month And wD < sDateW.Day) Then GoTo NextDay
                        If (wy = eDateW.Year And wM = eDateW.Month And wD > eDateW.Day) Then GoTo NextDay
                        ' G_SelectM is updated as a side effect and is left at the last month
                        ' processed.
                        G_SelectM = Format(wM, "00")

                        wShiyouSumOnce = 0
                        wSeigyoSumOnce = 0

                        wShiyoJikanSumOnce = 0
                        wSeigyoJikanSumOnce = 0
                        wTeishiJikanSumOnce = 0

                        For wLs = 0 To 23

                            ' Halves 1 and 2 only; index 0 of the source arrays is never filled.
                            For wDw = 1 To 2

                                wShiyouSumOnce += G_EcoShiyouDenryokuVal(wchNo, wM, wD, wLs, wDw)
                                wSeigyoSumOnce += G_EcoSeigyoDenryokuVal(wchNo, wM, wD, wLs, wDw)

                                wShiyoJikanSumOnce += G_EcoShiyouTimeSec(wchNo, wM, wD, wLs, wDw)
                                wSeigyoJikanSumOnce += G_EcoSeigyoTimeSec(wchNo, wM, wD, wLs, wDw)
                                wTeishiJikanSumOnce += G_EcoTeishiTimeSec(wchNo, wM, wD, wLs, wDw)

                                ' Usage sum index 0 collects the plain hourly total, while indexes
                                ' 1 and 2 collect each half multiplied by 2. For halves of 0.30
                                ' and 0.25 this gives [0] 0.55, [1] 0.60 and [2] 0.50. The control
                                ' sum has no index-0 total.
                                G_EcoShiyouDenryokuValSum(wD, wLs, 0) += G_EcoShiyouDenryokuVal(wchNo, wM, wD, wLs, wDw)
                                G_EcoShiyouDenryokuValSum(wD, wLs, wDw) += G_EcoShiyouDenryokuVal(wchNo, wM, wD, wLs, wDw) * 2
                                G_EcoSeigyoDenryokuValSum(wD, wLs, wDw) += G_EcoSeigyoDenryokuVal(wchNo, wM, wD, wLs, wDw) * 2

                                G_EcoShiyouTimeSecSum(wD, wLs, wDw) += G_EcoShiyouTimeSec(wchNo, wM, wD, wLs, wDw)
                                G_EcoSeigyoTimeSecSum(wD, wLs, wDw) += G_EcoSeigyoTimeSec(wchNo, wM, wD, wLs, wDw)
                                G_EcoTeishiTimeSecSum(wD, wLs, wDw) += G_EcoTeishiTimeSec(wchNo, wM, wD, wLs, wDw)

                                ' The text forms are recomputed after every addition so they
                                ' always match the running value. DoCalcRoundToStr2 leaves a zero
                                ' cell blank.
                                G_EcoShiyouDenryokuSum(wD, wLs, wDw) = DoCalcRoundToStr2(G_EcoShiyouDenryokuValSum(wD, wLs, wDw))          '消費電力（数値）'
                                G_EcoSeigyoDenryokuSum(wD, wLs, wDw) = DoCalcRoundToStr2(G_EcoSeigyoDenryokuValSum(wD, wLs, wDw))          '制御電力（数値）'

                                ' DoGetTimeFormatForSec returns "" for 0 seconds, so slots with no
                                ' time also show blank.
                                G_EcoShiyouTimeSum(wD, wLs, wDw) = DoGetTimeFormatForSec(G_EcoShiyouTimeSecSum(wD, wLs, wDw))            '消費時間（数値）'
                                G_EcoSeigyoTimeSum(wD, wLs, wDw) = DoGetTimeFormatForSec(G_EcoSeigyoTimeSecSum(wD, wLs, wDw))            '制御時間（数値）'
                                G_EcoTeishiTimeSum(wD, wLs, wDw) = DoGetTimeFormatForSec(G_EcoTeishiTimeSecSum(wD, wLs, wDw))            '停止時間（数値）'

                                G_EcoShiyouDenryokuSum(wD, wLs, 0) = DoCalcRoundToStr2(G_EcoShiyouDenryokuValSum(wD, wLs, 0))
                            Next
                        Next

                        ' These day totals are indexed by day number only. With a multi-month or
                        ' multi-channel range, day 5 accumulates the 5th of every month for every
                        ' selected channel.
                        wShiyouSum(wD) += wShiyouSumOnce
                        wSeigyoSum(wD) += wSeigyoSumOnce

                        ' DoCalcRoundToStr shows zero as "0.00", unlike the blank used for the
                        ' slot sums.
                        G_EcoShiyouDenryokuKei(wD) = DoCalcRoundToStr(wShiyouSum(wD))
                        G_EcoSeigyoDenryokuKei(wD) = DoCalcRoundToStr(wSeigyoSum(wD))

                        wShiyoJikanSum(wD) += wShiyoJikanSumOnce
                        wSeigyoJikanSum(wD) += wSeigyoJikanSumOnce
                        wTeishiJikanSum(wD) += wTeishiJikanSumOnce

                        G_EcoShiyouTimeKei(wD) = DoGetTimeFormatForSec(wShiyoJikanSum(wD))
                        G_EcoSeigyoTimeKei(wD) = DoGetTimeFormatForSec(wSeigyoJikanSum(wD))
                        G_EcoTeishiTimeKei(wD) = DoGetTimeFormatForSec(wTeishiJikanSum(wD))

                        wShiyouAll += wShiyouSumOnce
                        wSeigyoAll += wSeigyoSumOnce

                        wShiyoJikanAll += wShiyoJikanSumOnce
                        wSeigyoJikanAll += wSeigyoJikanSumOnce
                        wTeishiJikanAll += wTeishiJikanSumOnce

' The skip labels sit just before each Next, so a GoTo continues with the next day, month or
' channel rather than leaving the loops.
NextDay:
                    Next

NextMonth:
                Next

NextCh:
            Next

        Next


        '消費・制御時間（数値）'

        G_EcoShiyouTimeGouKei = DoGetTimeFormatForSec(wShiyoJikanAll)
        ' Whole-range time totals across every selected channel and day.
        G_EcoSeigyoTimeGouKei = DoGetTimeFormatForSec(wSeigyoJikanAll)
        G_EcoTeishiTimeGouKei = DoGetTimeFormatForSec(wTeishiJikanAll)

        G_Eco_Kikan = "(" & sDateW.ToString("yyyy年MM月dd日") & "～" & eDateW.ToString("yyyy年MM月dd日") & ")"
        ' The monthly title is set only when the start and end fall in the same year and month;
        ' otherwise it is cleared.
        If sDateW.Year = eDateW.Year And sDateW.Month = eDateW.Month Then
            G_Eco_ListTitle2 = sDateW.ToString("yyyy年MM月度")
        Else
            G_Eco_ListTitle2 = ""
        End If

        ' Chooses the name shown on the report for the selected scope and falls back to a label
        ' with the two-digit number when the name is blank. A type outside 1..4 leaves G_Eco_Ch as
        ' it was.
        Select Case G_ShiteiType
            Case 1 'ロケーション指定の場合
                G_Eco_Ch = G_ClientName(G_ShiteiNo)

                If Trim(G_Eco_Ch) = "" Then
                    G_Eco_Ch = "ロケーション" & Format(G_ShiteiNo, "00")
                End If
            Case 2 'グループ指定の場合
                G_Eco_Ch = G_GroupName(G_ShiteiNo)
                If Trim(G_Eco_Ch) = "" Then
                    G_Eco_Ch = "グループ" & Format(G_ShiteiNo, "00")
                End If
            Case 3 'チャネル分類指定の場合
                G_Eco_Ch = G_BunruiName(G_ShiteiNo)
                If Trim(G_Eco_Ch) = "" Then
                    G_Eco_Ch = "分類" & Format(G_ShiteiNo, "00")
                End If
            Case 4 'Ch指定の場合
                G_Eco_Ch = G_ChName(G_ShiteiNo)
                If Trim(G_Eco_Ch) = "" Then
                    G_Eco_Ch = "Ch" & Format(G_ShiteiNo, "00")
                End If
        End Select

        ' Report titles use indexes 1..4; index 0 is not set.
        G_Eco_ListTitle(1) = "稼動時間状況一覧表　【日別】"
        G_Eco_ListTitle(2) = "チャネル別電力使用量状況グラフ　【月間】"
        G_Eco_ListTitle(3) = "消費電力一覧表　【日別】"
        G_Eco_ListTitle(4) = "制御電力一覧表　【日別】"
    End Sub

    ''' <summary>
    ''' Writes sample master data. The client, group and channel records are saved to Eco.ini, but
    ''' the classification name is set in memory only. DoSetGroup also writes all 99 slot keys from
    ''' the current G_GroupCh values.
    ''' </summary>
    Public Sub DoSetTestValueEco()
        G_ClientName(1) = "サンプル商事"
        DoSetClient(1)
        G_GroupName(1) = "川崎支店"
        G_BunruiName(1) = "大型冷蔵庫"
        G_ChName(1) = "冷蔵庫"
        G_ChGroup(1) = 1
        G_ChClient(1) = 1
        G_ChBunrui(1) = 1

        DoSetGroup(1)

        DoSetCh(1)
    End Sub

    ''' <summary>
    ''' 使用時間とCONTを指定された時間で読み込みをおこなう
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub DoECReadNowData()

        ' Finds the newest day with any file at or before the selected date and loads that day
        ' only. If the selected year yields nothing, it retries from the last day of the previous
        ' year. On success the selection strings move to the day that was found. For example, a
        ' selection of day 10 whose newest file is day 8 leaves G_SelectD "08".
        Dim wYear As Integer
        Dim wMonth As Integer
        Dim wDay As Integer


        wYear = Val(G_SelectY)
        wMonth = Val(G_SelectM)
        wDay = Val(G_SelectD)

        Dim wRetInt As Integer

        wRetInt = -1

        ' The month and day are passed ByRef, so DoECReadNewData rewrites them to the day it
        ' found.
        wRetInt = DoECReadNewData(wYear, wMonth, wDay)

        '一度目の読込で該当データがなかった場合'
        If wRetInt < 0 Then
            '年を1つ減らして再検索する'
            wYear = wYear - 1
            wMonth = 12
            wDay = 31
            ' The second call clears the arrays again through DoEcFileDataInit, so only the
            ' fallback day's data remains.
            wRetInt = DoECReadNewData(wYear, wMonth, wDay)
        End If

        ' When both searches return -1, the selection strings keep their original values.
        If wRetInt > 0 Then
            G_SelectY = wYear.ToString("0000")
            G_SelectM = wMonth.ToString("00")
            G_SelectD = wDay.ToString("00")
        End If

    End Sub

    ''' <summary>
    ''' Read（ディレクトリ検索型）<br/>
    ''' </summary>
    ''' <param name="iY"></param>
    ''' <param name="iM"></param>
    ''' <param name="iD"></param>
    ''' <returns>-1:該当データなし 1:成功</returns>
    ''' <remarks></remarks>
    Public Function DoECReadNewData(ByRef iY As Integer, ByRef iM As Integer, ByRef iD As Integer) As Integer

        ' Walks backwards day by day from (iM, iD) and reads every channel's file for each day. It
        ' stops at the first day where any channel had a file and returns 1 with iM and iD set to
        ' that day; otherwise it returns -1. Starting at month 3 day 2, it checks 3/2, 3/1, then
        ' month 2 from day 31 down, since impossible days simply have no file.
        Dim Fname As String
        Dim wDataFolder As String
        Dim wCh As Integer

        Dim wY As String
        Dim wD As Integer
        Dim wM As Integer
        Dim Mi As Integer
        Dim Di As Integer

        Dim wRead As Integer

        Fname = ""
        wDataFolder = ""

        wY = iY.ToString("0000")
        wM = iM
        wD = iD

        wRead = -1

        DoEcFileDataInit()

        ' The year-folder check is built from G_SelectGrp, while the files are read from the
        ' G_EcoDirName tree. For data to be found, both must name the same folder.
        If System.IO.Directory.Exists(DoGetEcoDataDirYear(G_SelectGrp, wY)) = False Then
            '該当年の記録がない場合は何もしない
        Else

            ' Months run downward. wD is reset to 31 after the first month, so only the starting
            ' month begins partway through.
            For Mi = wM To 1 Step -1

                For Di = wD To 1 Step -1

                    For wCh = 1 To 99

                        wDataFolder = DoGetEcoDataDir(G_SelectGrp, wY, wCh)


                        If System.IO.Directory.Exists(wDataFolder) = True Then
                            Fname = wDataFolder & "\m" & Format(Mi, "00") & "d" & Format(Di, "00") & ".TXT"
                            If (System.IO.File.Exists(Fname)) Then
                                wRead = 1
                                ' DoEvents lets the UI process messages between files during the
                                ' scan.
                                My.Application.DoEvents()
                                ReadEcoText(wCh, Fname, Mi)
                                My.Application.DoEvents()

                            End If
                        End If
                    Next

                    ' The check comes after the channel loop, so every channel's file for the
                    ' found day is loaded before the search stops.
                    If wRead = 1 Then
                        iM = Mi
                        iD = Di
                        GoTo Exitprc
                    End If
                Next
                ' Every month after the starting one is searched from day 31.
                wD = 31
            Next



        End If
Exitprc:
        DoECReadNewData = wRead

    End Function


    Public Sub DoECRead()
        ' Log entries bracket the full-year load for timing.
        KSPWrite_Logging(5, 5, "DoECRead:データ読込開始")
        DoECRead1()
        KSPWrite_Logging(5, 5, "DoECRead:データ読込終了")
    End Sub

    ''' <summary>
    ''' Reads one date for all 99 channels without clearing anything first, so slots absent from the
    ''' files keep whatever values they already held.
    ''' </summary>
    Public Sub DoECReadDate(ByVal iDate As Date)
        Dim Fname As String
        Dim wDataFolder As String
        Dim wCh As Integer

        Fname = ""
        wDataFolder = ""

        For wCh = 1 To 99
            DoECReadDateCh(iDate, wCh)
        Next
    End Sub

    ''' <summary>
    ''' The year selects the folder and the month selects the array index. The day index comes from
    ''' the first field of each file row, not from iDate.
    ''' </summary>
    Public Sub DoECReadDateCh(ByVal iDate As Date, ByVal c As Integer)
        Dim Fname As String
        Dim wDataFolder As String

        Fname = ""
        wDataFolder = ""

        wDataFolder = DoGetEcoDataDir(G_SelectGrp, iDate.Year.ToString("0000"), c)

        If System.IO.Directory.Exists(wDataFolder) = True Then
            Fname = wDataFolder & "\m" & iDate.Month.ToString("00") & "d" & iDate.Day.ToString("00") & ".TXT"
            If (System.IO.File.Exists(Fname)) Then
                My.Application.DoEvents()
                ReadEcoText(c, Fname, iDate.Month)
                My.Application.DoEvents()
            End If
        End If

    End Sub


    ''' <summary>
    ''' The caller passes the earlier year's date. Results go into the LY arrays at that date's
    ''' month and day positions.
    ''' </summary>
    Public Sub DoECReadDateLY(ByVal iDate As Date)
        Dim Fname As String
        Dim wDataFolder As String
        Dim wCh As Integer

        Fname = ""
        wDataFolder = ""
        For wCh = 1 To 99
            '前年分'
            wDataFolder = DoGetEcoDataDir(G_SelectGrp, iDate.Year.ToString("0000"), wCh)

            If System.IO.Directory.Exists(wDataFolder) = True Then
                Fname = wDataFolder & "\m" & iDate.Month.ToString("00") & "d" & iDate.Day.ToString("00") & ".TXT"
                If (System.IO.File.Exists(Fname)) Then
                    My.Application.DoEvents()
                    ReadEcoTextLY(wCh, Fname, iDate.Month)
                    My.Application.DoEvents()
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clears the arrays, then for every month, day and channel reads the selected year's file into
    ''' the current arrays and the previous year's file into the LY arrays. That is 12*31*99 =
    ''' 36,828 combinations, each with up to two folder checks.
    ''' </summary>
    Public Sub DoECRead1()
        Dim Fname As String
        Dim wDataFolder As String
        Dim wCh As Integer
        Dim Mi As Integer
        Dim Di As Integer

        Fname = ""
        wDataFolder = ""

        DoEcFileDataInit()

        For Mi = 1 To 12
            For Di = 1 To 31
                For wCh = 1 To 99
                    '今年分'
                    wDataFolder = DoGetEcoDataDir(G_SelectGrp, G_SelectY, wCh)

                    If System.IO.Directory.Exists(wDataFolder) = True Then
                        Fname = wDataFolder & "\m" & Format(Mi, "00") & "d" & Format(Di, "00") & ".TXT"
                        If (System.IO.File.Exists(Fname)) Then
                            My.Application.DoEvents()
                            ReadEcoText(wCh, Fname, Mi)
                            My.Application.DoEvents()
                        End If
                    End If

                    '前年分'
                    wDataFolder = DoGetEcoDataDir(G_SelectGrp, (Val(G_SelectY) - 1).ToString("0000"), wCh)

                    If System.IO.Directory.Exists(wDataFolder) = True Then
                        Fname = wDataFolder & "\m" & Format(Mi, "00") & "d" & Format(Di, "00") & ".TXT"
                        If (System.IO.File.Exists(Fname)) Then
                            My.Application.DoEvents()
                            ReadEcoTextLY(wCh, Fname, Mi)
                            My.Application.DoEvents()
                        End If
                    End If
                Next
            Next
        Next
        ' Records which year and group the arrays now hold.
        G_ReadY = G_SelectY
        G_ReadGrp = G_SelectGrp
    End Sub

    ''' <summary>
    ''' Loads every C:\GRP* folder for the selected year and the year before into the same arrays.
    ''' The arrays have no group index, so when two folders hold the same channel number, the folder
    ''' read later overwrites matching slots, and GetDirectories does not guarantee an order.
    ''' </summary>
    Public Sub DoECRead2()
        Dim Fname As String
        Dim wDataFolder As String
        Dim wCh As Integer

        Fname = ""
        wDataFolder = ""

        Dim di As New System.IO.DirectoryInfo("C:\")

        DoEcFileDataInit()

        Dim subdi As System.IO.DirectoryInfo

        Dim wMi As Integer
        Dim wDi As Integer
        Dim wMii As Integer
        Dim wDii As Integer

        For Each subdi In di.GetDirectories("GRP*")

            For wCh = 1 To 99
                wDataFolder = DoGetEcoDataDir3(subdi.FullName, G_SelectY, wCh)

                If System.IO.Directory.Exists(wDataFolder) = True Then

                    For wMi = 1 To 12
                        For wDi = 1 To 31
                            Fname = wDataFolder & "\m" & Format(wMi, "00") & "d" & Format(wDi, "00") & ".TXT"
                            If (System.IO.File.Exists(Fname)) Then
                                My.Application.DoEvents()
                                ReadEcoText(wCh, Fname, wMi)
                                My.Application.DoEvents()
                            End If
                        Next
                    Next
                End If

                '前年分'
                wDataFolder = DoGetEcoDataDir3(subdi.FullName, (Val(G_SelectY) - 1).ToString("0000"), wCh)

                If System.IO.Directory.Exists(wDataFolder) = True Then

                    For wMii = 1 To 12
                        For wDii = 1 To 31
                            Fname = wDataFolder & "\m" & Format(wMii, "00") & "d" & Format(wDii, "00") & ".TXT"
                            If (System.IO.File.Exists(Fname)) Then
                                My.Application.DoEvents()
                                ReadEcoTextLY(wCh, Fname, wMii)
                                My.Application.DoEvents()
                            End If
                        Next
                    Next
                End If

            Next
        Next
        G_ReadY = G_SelectY
        G_ReadGrp = G_SelectGrp

    End Sub

    ''' <summary>
    ''' Parses one day file of tab-separated rows: day, "HH:MM", two readings in tenths, control
    ''' seconds and stop seconds. For example, "05 13:30 125 80 300 60" yields day 5, hour 13, half
    ''' 2, 12.5 and 8.0, control 300, stop 60, and running time 1800-300-60 = 1440 seconds. Energies
    ''' and text forms are then stored in that slot.
    ''' </summary>
    Public Sub ReadEcoText(ByVal ch As Integer, ByVal Fname As String, ByVal wMno As Integer)
        Dim wY As Integer
        Dim wF As Integer
        Dim wJikan As Integer
        Dim wStop As Integer
        Dim wCo As Integer
        Dim wCs As Double
        Dim wCoPow As Double

        Dim wCoNama As Double
        Dim wCsNama As Double

        Dim tparser As Microsoft.VisualBasic.FileIO.TextFieldParser


        ' The file is decoded as Shift_JIS.
        tparser = New Microsoft.VisualBasic.FileIO.TextFieldParser(Fname, System.Text.Encoding.GetEncoding("Shift_JIS"))  '日本語を読み込むときは指定する

        Try

            tparser.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited '区切り文字形式を指定
            tparser.SetDelimiters(vbTab)    '区切文字がタブの場合

            'フィールドを読み込む
            Dim currentFields As String()
            Dim wCCH As String

            While Not tparser.EndOfData '最後の行になるまで返す',
                currentFields = tparser.ReadFields() '現在の行を取得し、次の行に下がる',
                ' Rows with fewer than six fields are ignored, and so are rows whose first field
                ' starts with "#".
                If currentFields.Length >= 6 Then
                    wCCH = currentFields(0).ToString()

                    If wCCH.Length > 0 Then
                        If wCCH.Substring(0, 1) = "#" Then Continue While
                    End If

                    ' Val reads the leading digits, so "05" gives day 5. The day and hour become
                    ' array indexes directly, and a day above 31 or an hour above 23 throws
                    ' IndexOutOfRangeException.
                    wY = Val(currentFields(0).ToString()) '日'
                    ' The time field must be at least five characters; a shorter one makes
                    ' Substring throw. Exceptions propagate to the caller, with the parser still
                    ' disposed by the Finally block.
                    wF = Val(currentFields(1).Substring(0, 2)) '時限'

                    ' Both readings are stored in the file in tenths.
                    wCsNama = Val(currentFields(2).ToString()) / 10
                    wCoNama = Val(currentFields(3).ToString()) / 10
                    wCo = Val(currentFields(4).ToString()) '制御時間取得'
                    wStop = Val(currentFields(5).ToString()) '停止時間取得'
                    ' A half-hour slot is 1800 seconds, and running time is whatever control and
                    ' stop time leave. If control plus stop exceeds 1800, the result is negative
                    ' and feeds the usage energy and time text as is.
                    wJikan = 900 * 2 - wCo - wStop '稼働時間取得'
#If QUAVARA Then
                    ' When QUAVARA is defined, DoAdjVal receives the three times ByRef before the
                    ' energy calculations.
                    DoAdjVal(wCo, wStop, wJikan, 0, ch) '制御時間調整'
#End If

                    ' Usage energy uses running and stop time; control energy uses the difference
                    ' between the readings over the control time.
                    wCs = DoCalcPowerUA(wCsNama, wCoNama, wJikan, wStop)
                    wCoPow = DoCalcPowerCA(wCsNama, wCoNama, wCo)


                    Dim wCoTimespan As TimeSpan
                    Dim wStopTimespan As TimeSpan
                    Dim wJikanTimespan As TimeSpan

                    ' The TimeSpans exist only to split seconds into minutes and seconds for
                    ' display.
                    wCoTimespan = New TimeSpan(0, 0, wCo)
                    wStopTimespan = New TimeSpan(0, 0, wStop)
                    wJikanTimespan = New TimeSpan(0, 0, wJikan)

                    ' Minute "00" fills half 1 and "30" fills half 2. A row with any other minute
                    ' is parsed but stored nowhere.
                    If currentFields(1).Substring(3, 2) = "00" Then
                        G_EcoDataExists(ch, wMno, wY, wF, 1) = 1

                        G_EcoShiyouDenryoku(ch, wMno, wY, wF, 1) = DoCalcRoundToStr(wCs)
                        G_EcoSeigyoDenryoku(ch, wMno, wY, wF, 1) = DoCalcRoundToStr(wCoPow)
                        ' Slot times never exceed 1800 seconds, so minutes:seconds covers them.
                        ' For example, 1440 seconds becomes "24:00" and 300 becomes "5:00".
                        G_EcoShiyouTime(ch, wMno, wY, wF, 1) = Format(wJikanTimespan.Minutes, "0") & ":" & Format(wJikanTimespan.Seconds, "00")
                        G_EcoSeigyoTime(ch, wMno, wY, wF, 1) = Format(wCoTimespan.Minutes, "0") & ":" & Format(wCoTimespan.Seconds, "00")
                        G_EcoTeishiTime(ch, wMno, wY, wF, 1) = Format(wStopTimespan.Minutes, "0") & ":" & Format(wStopTimespan.Seconds, "00")
                        G_EcoShiyouDenryokuVal(ch, wMno, wY, wF, 1) = wCs
                        G_EcoSeigyoDenryokuVal(ch, wMno, wY, wF, 1) = wCoPow
                        ' Raw readings are kept alongside the computed energies so DoMakeCsvFile
                        ' can write the original values back out.
                        G_EcoShiyouDenryokuNamaVal(ch, wMno, wY, wF, 1) = wCsNama
                        G_EcoSeigyoDenryokuNamaVal(ch, wMno, wY, wF, 1) = wCoNama
                        G_EcoShiyouTimeSec(ch, wMno, wY, wF, 1) = wJikan
                        G_EcoSeigyoTimeSec(ch, wMno, wY, wF, 1) = wCo
                        G_EcoTeishiTimeSec(ch, wMno, wY, wF, 1) = wStop



                    ElseIf currentFields(1).Substring(3, 2) = "30" Then

                        G_EcoDataExists(ch, wMno, wY, wF, 2) = 1

                        G_EcoShiyouDenryoku(ch, wMno, wY, wF, 2) = DoCalcRoundToStr(wCs)
                        G_EcoSeigyoDenryoku(ch, wMno, wY, wF, 2) = DoCalcRoundToStr(wCoPow)
                        G_EcoShiyouTime(ch, wMno, wY, wF, 2) = Format(wJikanTimespan.Minutes, "0") & ":" & Format(wJikanTimespan.Seconds, "00")
                        G_EcoSeigyoTime(ch, wMno, wY, wF, 2) = Format(wCoTimespan.Minutes, "0") & ":" & Format(wCoTimespan.Seconds, "00")
                        G_EcoTeishiTime(ch, wMno, wY, wF, 2) = Format(wStopTimespan.Minutes, "0") & ":" & Format(wStopTimespan.Seconds, "00")
                        G_EcoShiyouDenryokuVal(ch, wMno, wY, wF, 2) = wCs
                        G_EcoSeigyoDenryokuVal(ch, wMno, wY, wF, 2) = wCoPow
                        G_EcoShiyouDenryokuNamaVal(ch, wMno, wY, wF, 2) = wCsNama
                        G_EcoSeigyoDenryokuNamaVal(ch, wMno, wY, wF, 2) = wCoNama
                        G_EcoShiyouTimeSec(ch, wMno, wY, wF, 2) = wJikan
                        G_EcoSeigyoTimeSec(ch, wMno, wY, wF, 2) = wCo
                        G_EcoTeishiTimeSec(ch, wMno, wY, wF, 2) = wStop

                    End If
                End If
            End While
        Finally
            ' Disposing in Finally releases the file even when a row throws.
            If Not tparser Is Nothing Then tparser.Dispose()

        End Try
    End Sub

    ''' <summary>
    ''' Uses the same parsing and energy formulas as ReadEcoText, but keeps only the two energies,
    ''' in the last-year arrays. No existence flag, time text or raw values are stored.
    ''' </summary>
    Public Sub ReadEcoTextLY(ByVal ch As Integer, ByVal Fname As String, ByVal wMno As Integer)
        Dim wY As Integer
        Dim wF As Integer
        Dim wJikan As Integer
        Dim wStop As Integer
        Dim wCo As Integer
        Dim wCs As Double
        Dim wCoPow As Double

        Dim wCoNama As Double
        Dim wCsNama As Double

        Dim tparser As Microsoft.VisualBasic.FileIO.TextFieldParser

        tparser = New Microsoft.VisualBasic.FileIO.TextFieldParser(Fname, System.Text.Encoding.GetEncoding("Shift_JIS"))  '日本語を読み込むときは指定する

        Try

            tparser.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited                           '区切り文字形式を指定
            tparser.SetDelimiters(vbTab)             '区切文字がタブの場合

            'フィールドを読み込む
            Dim currentFields As String()
            Dim wCCH As String

            While Not tparser.EndOfData                           '最後の行になるまで返す',
                currentFields = tparser.ReadFields()              '現在の行を取得し、次の行に下がる',
                If currentFields.Length >= 6 Then
                    wCCH = currentFields(0).ToString()

                    If wCCH.Length > 0 Then
                        If wCCH.Substring(0, 1) = "#" Then Continue While
                    End If

                    wY = Val(currentFields(0).ToString())         '日'
                    wF = Val(currentFields(1).Substring(0, 2))          '時限'

                    wCsNama = Val(currentFields(2).ToString()) / 10
                    wCoNama = Val(currentFields(3).ToString()) / 10
                    wCo = Val(currentFields(4).ToString())              '制御時間取得'

                    wStop = Val(currentFields(5).ToString())              '停止時間取得'
                    wJikan = 900 * 2 - wCo - wStop                      '稼働時間取得'
#If QUAVARA Then
                    DoAdjVal(wCo, wStop, wJikan, 0, ch) '制御時間調整'
#End If

                    wCs = DoCalcPowerUA(wCsNama, wCoNama, wJikan, wStop)
                    wCoPow = DoCalcPowerCA(wCsNama, wCoNama, wCo)


                    Dim wCoTimespan As TimeSpan
                    Dim wStopTimespan As TimeSpan
                    Dim wJikanTimespan As TimeSpan

                    wCoTimespan = New TimeSpan(0, 0, wCo)
                    wStopTimespan = New TimeSpan(0, 0, wStop)
                    wJikanTimespan = New TimeSpan(0, 0, wJikan)

                    If currentFields(1).Substring(3, 2) = "00" Then

                        G_EcoShiyouDenryokuValLY(ch, wMno, wY, wF, 1) = wCs
                        G_EcoSeigyoDenryokuValLY(ch, wMno, wY, wF, 1) = wCoPow



                    ElseIf currentFields(1).Substring(3, 2) = "30" Then

                        G_EcoShiyouDenryokuValLY(ch, wMno, wY, wF, 2) = wCs
                        G_EcoSeigyoDenryokuValLY(ch, wMno, wY, wF, 2) = wCoPow

                    End If
                End If
            End While
        Finally
            If Not tparser Is Nothing Then tparser.Dispose()

        End Try
    End Sub

#End Region

#Region "温度データ"

    ''' <summary>
    ''' Clears the temperature array, then reads every month, day and channel file for G_SelectY
    ''' from the fixed temperature tree. No previous-year data is loaded.
    ''' </summary>
    Public Sub DoTempRead()
        Dim Fname As String
        Dim wDataFolder As String
        Dim wCh As Integer
        Dim Mi As Integer
        Dim Di As Integer

        Fname = ""
        wDataFolder = ""

        DoEcTempInit()

        For Mi = 1 To 12
            For Di = 1 To 31
                For wCh = 1 To 99
                    wDataFolder = DoGetEcoTempDir(G_SelectY, wCh)

                    If System.IO.Directory.Exists(wDataFolder) = True Then
                        Fname = wDataFolder & "\m" & Format(Mi, "00") & "d" & Format(Di, "00") & ".TXT"
                        If (System.IO.File.Exists(Fname)) Then
                            My.Application.DoEvents()
                            ReadEcoTempText(wCh, Fname, Mi)
                            My.Application.DoEvents()
                        End If
                    End If
                Next
            Next
        Next
        G_ReadTempY = Val(G_SelectY)

    End Sub

    Public Function DoGetEcoTempDir(ByVal year As String, ByVal ch As Integer) As String

        ' Example: channel 4 maps to C:\ECDAT\TEMP\Y<year>\DAY\CH04. The temperature root is fixed
        ' and independent of the group settings.
        DoGetEcoTempDir = System.IO.Path.GetFullPath("C:\ECDAT\TEMP\Y" & year & "\DAY\CH" & Format(ch, "00"))

    End Function

    ''' <summary>
    ''' Resets 2,995,200 * 5 = 14,976,000 cells, covering all five readings per slot.
    ''' </summary>
    Public Sub DoEcTempInit()
        Dim wPi As Integer
        Dim wPx As Integer
        Dim wPy As Integer
        Dim wPh As Integer
        Dim wPls As Integer
        Dim wPn As Integer

        For wPi = 0 To 99
            For wPy = 0 To 12
                For wPx = 0 To 31
                    For wPh = 0 To 23
                        For wPls = 0 To 2
                            For wPn = 0 To 4
                                G_EcoTempData(wPi, wPy, wPx, wPh, wPls, wPn) = 0
                            Next
                        Next
                    Next
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Parses rows of day, "HH:MM" and four encoded readings. Index 0 gets the average of the
    ''' usable readings and indexes 1..4 each reading. For "1253 1248 0000 1260" the readings are
    ''' 25.3, 24.8, 0 and 26.0, and the average of the three usable ones is 76.1/3, about 25.37.
    ''' </summary>
    Public Sub ReadEcoTempText(ByVal ch As Integer, ByVal Fname As String, ByVal wMno As Integer)
        Dim wY As Integer
        Dim wF As Integer

        Dim wT1 As Double
        Dim wT2 As Double
        Dim wT3 As Double
        Dim wT4 As Double
        Dim wT5 As Double

        wY = 0
        wF = 0
        wT1 = 0
        wT2 = 0
        wT3 = 0
        wT4 = 0
        wT5 = 0

        ' Each file read is logged with its name.
        KSPWrite_Logging(5, 5, "ReadEcoTempText:読込開始:" & Fname)

        Using tparser As New Microsoft.VisualBasic.FileIO.TextFieldParser(Fname, System.Text.Encoding.GetEncoding("Shift_JIS"))
            tparser.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited        '区切り文字形式を指定
            tparser.SetDelimiters(vbTab)            '区切文字がタブの場合'


            'フィールドを読み込む
            Dim currentFields As String()
            Dim wCCH As String

            While Not tparser.EndOfData '最後の行になるまで返す
                currentFields = tparser.ReadFields() '現在の行を取得し、次の行に下がる
                ' Same row rules as the energy reader: at least six fields, and "#" rows skipped.
                If currentFields.Length >= 6 Then
                    wCCH = currentFields(0).ToString()
                    If wCCH.Length > 0 Then
                        If wCCH.Substring(0, 1) = "#" Then Continue While
                    End If

                    wY = Val(currentFields(0).ToString()) '日
                    wF = Val(currentFields(1).Substring(0, 2)) '時限

                    wT1 = DoCalcTempStrAbe(currentFields(2).ToString, currentFields(3).ToString, currentFields(4).ToString, currentFields(5).ToString)

                    wT2 = DoCalcTempStr(currentFields(2).ToString)
                    wT3 = DoCalcTempStr(currentFields(3).ToString)
                    wT4 = DoCalcTempStr(currentFields(4).ToString)
                    wT5 = DoCalcTempStr(currentFields(5).ToString)

                    ' Only minutes "00" and "30" are stored, into halves 1 and 2.
                    If currentFields(1).Substring(3, 2) = "00" Then

                        G_EcoTempData(ch, wMno, wY, wF, 1, 0) = wT1
                        G_EcoTempData(ch, wMno, wY, wF, 1, 1) = wT2
                        G_EcoTempData(ch, wMno, wY, wF, 1, 2) = wT3
                        G_EcoTempData(ch, wMno, wY, wF, 1, 3) = wT4
                        G_EcoTempData(ch, wMno, wY, wF, 1, 4) = wT5

                    ElseIf currentFields(1).Substring(3, 2) = "30" Then

                        G_EcoTempData(ch, wMno, wY, wF, 2, 0) = wT1
                        G_EcoTempData(ch, wMno, wY, wF, 2, 1) = wT2
                        G_EcoTempData(ch, wMno, wY, wF, 2, 2) = wT3
                        G_EcoTempData(ch, wMno, wY, wF, 2, 3) = wT4
                        G_EcoTempData(ch, wMno, wY, wF, 2, 4) = wT5


                    End If
                End If
            End While
        End Using
    End Sub

    ''' <summary>
    ''' Decodes by subtracting 1000 and dividing by 10, so "1253" gives 25.3 and "0950" gives -5.0.
    ''' The exact strings "0000" and "1800" return Nothing, which is 0.0 for a Double. The match is
    ''' exact, so padded variants are decoded normally.
    ''' </summary>
    Public Function DoCalcTempStr(ByVal iData As String) As Double

        DoCalcTempStr = Nothing

        If iData = "0000" Or iData = "1800" Then
            Exit Function
        End If

        DoCalcTempStr = Val(iData) - 1000
        DoCalcTempStr = DoCalcTempStr / 10

    End Function


    ''' <summary>
    ''' Averages only the readings that are not "0000" or "1800". With all four excluded, wCount
    ''' stays 0 and the result is Nothing, that is 0.0.
    ''' </summary>
    Public Function DoCalcTempStrAbe(ByVal iData1 As String, ByVal iData2 As String, ByVal iData3 As String, ByVal iData4 As String) As Double
        Dim wD(4) As String
        Dim wi As Integer
        Dim wSum As Double
        Dim wCount As Integer
        wSum = 0
        wCount = 0
        DoCalcTempStrAbe = Nothing

        wD(1) = iData1
        wD(2) = iData2
        wD(3) = iData3
        wD(4) = iData4

        For wi = 1 To 4
            If wD(wi) = "0000" Or wD(wi) = "1800" Then

            Else
                wCount = wCount + 1
                wSum = wSum + DoCalcTempStr(wD(wi))

            End If
        Next

        If wCount <> 0 Then
            DoCalcTempStrAbe = wSum / wCount
        End If

    End Function

#End Region

#Region "デマンド用データの読込"

    ''' <summary>
    ''' Derives the month report from G_DMData for G_SelectY/G_SelectM: hourly means, per-day peak,
    ''' sum and reduction, the month peak with its date and time, and the titles. Days 1..31 are
    ''' always processed, so days past the month end or with no data produce zeros.
    ''' </summary>
    Public Sub DoGetDMData()
        Dim wDsB, wDsE As Date
        Dim wDmd1, wDmd2, wDmd3, wDmd4 As Double
        Dim wDi As Integer
        Dim wi As Integer
        Dim wMax As Double
        Dim wIti As Integer
        Dim wKStr As String

        Dim wMonthSumOnce As Double
        Dim wMonthSakugenSumOnce As Double

        wMonthSumOnce = 0
        wMonthSakugenSumOnce = 0

        wMax = 0
        wIti = 0
        wKStr = ""

        ' DateSerial rolls month 13 into January of the next year, so the end date is correct for
        ' month 12 as well.
        wDsB = DateSerial(Val(G_SelectY), Val(G_SelectM), 1)                    '指定日の１日の日付を取得
        wDsE = DateSerial(Val(G_SelectY), Val(G_SelectM) + 1, 1).AddDays(-1)    '指定日の月末の日付を取得

        Dim wDmdYosoku1 As Double
        Dim wDmdYosoku2 As Double
        Dim wDmdYosoku3 As Double
        Dim wDmdYosoku4 As Double


        For wDi = 1 To 31
            wDmd3 = 0

            wDmdYosoku3 = 0

            ' The per-day peak starts at "0" and is compared through Val of its own text. Peaks
            ' use Math.Abs, so a negative value counts by magnitude.
            G_DMMAXData(wDi) = "0"
            For wi = 0 To 23
                wDmd1 = Val(G_DMData(wDi, wi, 1))                                                 '前半時間デマンド
                wDmd2 = Val(G_DMData(wDi, wi, 2))                                                 '後半時間デマンド
                wDmdYosoku1 = Val(G_DMYosokuData(wDi, wi, 1))
                wDmdYosoku2 = Val(G_DMYosokuData(wDi, wi, 2))

                ' Hourly mean of the two halves: 120.0 and 140.0 give 130.0.
                wDmd4 = (wDmd1 + wDmd2) / 2

                ' The day's actual and forecast are sums of hourly means. With forecast hours
                ' summing to 3000.0 and actual to 2800.0, the reduction is 200.0.
                wDmd3 = wDmd3 + ((wDmd1 + wDmd2) / 2)
                wDmdYosoku3 = wDmdYosoku3 + ((wDmdYosoku1 + wDmdYosoku2) / 2)

                wIti = wIti + 1
                If Val(G_DMMAXData(wDi)) < Math.Abs(wDmd1) Then
                    G_DMMAXData(wDi) = Format(Math.Abs(wDmd1), "0.0")
                End If
                If Val(G_DMMAXData(wDi)) < Math.Abs(wDmd2) Then
                    G_DMMAXData(wDi) = Format(Math.Abs(wDmd2), "0.0")
                End If
                ' The strict comparison keeps the first occurrence on ties. If every value is 0,
                ' the peak date and time keep whatever a previous call left.
                If wMax < Math.Abs(wDmd1) Then
                    wMax = Math.Abs(wDmd1)
                    ' Format with an empty pattern writes the plain number, for example 7 for the
                    ' month.
                    G_DMMaxData_MaxDate = Format(wDsB.Month, "") & "月" & Format(wDi, "") & "日"
                    G_DMMaxData_MaxTime = Format(wi, "") & ":00"
                End If
                If wMax < Math.Abs(wDmd2) Then
                    wMax = Math.Abs(wDmd2)
                    G_DMMaxData_MaxDate = Format(wDsB.Month, "") & "月" & Format(wDi, "") & "日"
                    G_DMMaxData_MaxTime = Format(wi, "") & ":30"
                End If

                G_DMDataAve(wDi, wi) = Format((wDmd4), "0.0")
            Next

            ' Every day gets the same contract value.
            G_DMSETData(wDi) = Format(G_DmdCont, "0.0")
            G_DMSHOUHIData(wDi) = Format(wDmd3, "0.0")
            G_DMSAKUGENData(wDi) = Format(wDmdYosoku3 - wDmd3, "0.0")

            wMonthSumOnce = wMonthSumOnce + wDmd3
            wMonthSakugenSumOnce = wMonthSakugenSumOnce + wDmdYosoku3

        Next

        ' The same name-with-fallback choice as DoGetEcoData, held in wKStr for the list captions.
        Select Case G_ShiteiType
            Case 1 'ロケーション指定の場合
                wKStr = G_ClientName(G_ShiteiNo)
                If Trim(wKStr) = "" Then
                    wKStr = "ロケーション" & Format(G_ShiteiNo, "00")
                End If
            Case 2 'グループ指定の場合
                wKStr = G_GroupName(G_ShiteiNo)
                If Trim(wKStr) = "" Then
                    wKStr = "グループ" & Format(G_ShiteiNo, "00")
                End If
            Case 3 'チャネル分類指定の場合
                wKStr = G_BunruiName(G_ShiteiNo)
                If Trim(wKStr) = "" Then
                    wKStr = "分類" & Format(G_ShiteiNo, "00")
                End If
            Case 4 'Ch指定の場合
                wKStr = G_ChName(G_ShiteiNo)
                If Trim(wKStr) = "" Then
                    wKStr = "Ch" & Format(G_ShiteiNo, "00")
                End If
        End Select
        G_DMSHOUHIDataSum = Format(wMonthSumOnce, "0.00")
        G_DMSAKUGENYosokuSum = Format(wMonthSakugenSumOnce, "0.00")
        G_DMMaxData_MaxValue = Format(wMax, "0.00")
        ' The period text begins with a literal apostrophe before the first date.
        G_DM_Kikan = "'" & wDsB.ToString("yyyy年MM月dd日") & "～" & wDsE.ToString("yyyy年MM月dd日")

        ' Titles 2..4 are set here; index 1 is not touched.
        G_DM_ListTitle(2) = wDsB.ToString("yyyy年MM月度") & " デマンド記録一覧表    （開始日 " & wDsB.ToString("yyyy年MM月dd日") & "）"
        G_DM_ListTitle(3) = wDsB.ToString("yyyy年MM月度") & " 消費電力一覧表    （開始日 " & wDsB.ToString("yyyy年MM月dd日") & "）"
        G_DM_ListTitle(4) = wDsB.ToString("yyyy年MM月度") & " デマンド比較一覧表    （開始日 " & wDsB.ToString("yyyy年MM月dd日") & "）"

        G_DM_ListClient(1) = wKStr
        G_DM_ListClient(2) = wKStr
        G_DM_ListClient(3) = wKStr
        G_DM_ListClient(4) = wKStr


    End Sub
#End Region

    ''' <summary>
    ''' Sample client name, saved to Eco.ini through DoSetClient.
    ''' </summary>
    Public Sub DoSetTestValueDmd()
        G_ClientName(1) = "サンプル商事"
        G_ChClient(1) = 1
        DoSetClient(1)
    End Sub

    ''' <summary>
    ''' デマンドトークファイル読み込み
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>結果を返す、0:成功　-1:失敗</remarks>
    Public Function DoDMRead() As Integer
        ' Builds the month file name from the last two digits of G_SelectY and the two-digit
        ' month, for example "DMD" & yy & "07.TXT" under DoRetDMDParentFolder. A missing file
        ' clears the demand arrays and returns -1.
        Dim Fname As String
        Dim wRet As Integer
        Dim wDataFolder As String

        wRet = 0
        wDataFolder = DoRetDMDParentFolder()

        Fname = ""
        Fname = wDataFolder & "\DMD" & G_SelectY.Substring(2) & G_SelectM & ".TXT"


        If System.IO.File.Exists(Fname) = True Then

            ' ReadDMText clears the arrays before parsing. A parse failure therefore returns -1
            ' with only the rows read before the failure in place.
            If ReadDMText(Fname) < 0 Then
                wRet = -1
            End If

        Else
            DoDmDataInit()  'ファイルの無い月は空にする
            wRet = -1
        End If

        DoDMRead = wRet
    End Function

    ''' <summary>
    ''' Like DoDMRead, but the year and month come from the arguments and rows are not filtered. A
    ''' missing file returns -1 without clearing the arrays.
    ''' </summary>
    Public Function DoDMRead2(ByVal iy As Integer, ByVal im As Integer) As Integer
        Dim Fname As String
        Dim wRet As Integer
        Dim wDataFolder As String

        wRet = 0
        wDataFolder = DoRetDMDParentFolder()

        Fname = ""
        Fname = wDataFolder & "\DMD" & iy.ToString("0000").Substring(2) & im.ToString("00") & ".TXT"

        If System.IO.File.Exists(Fname) = True Then

            If ReadDMText2(Fname) < 0 Then
                wRet = -1
            End If

        Else
            wRet = -1
        End If

        DoDMRead2 = wRet
    End Function


    ''' <summary>
    ''' Parses tab rows of "yy/MM/dd", "HH:MM", value in tenths, forecast in tenths and alarm flag.
    ''' Only rows of the selected year and month are kept. Any exception, including a row with
    ''' exactly four fields reaching field 4, ends the read with -1.
    ''' </summary>
    Public Function ReadDMText(ByVal Fname As String) As Integer
        Dim wDate As Integer
        Dim wChs As Integer
        Dim wData As Double
        Dim wDataB As Double
        Dim wDataA As Double
        Dim iYosoku As Double

        ReadDMText = 0

        Try

            DoDmDataInit()

            Using tparser As New Microsoft.VisualBasic.FileIO.TextFieldParser(Fname, System.Text.Encoding.GetEncoding("Shift_JIS"))  '日本語を読み込むときは指定する
                tparser.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited        '区切り文字形式を指定
                tparser.SetDelimiters(vbTab)             '区切文字がタブの場合
                'フィールドを読み込む

                Dim currentFields As String()
                Dim wCCH As String
                Dim wMY As String
                Dim wMM As String

                While Not tparser.EndOfData
                    currentFields = tparser.ReadFields()
                    If currentFields.Length >= 4 Then
                        wCCH = currentFields(0).ToString()

                        '先頭#はコメント行'
                        If wCCH.Length > 0 Then
                            If wCCH.Substring(0, 1) = "#" Then Continue While
                        End If

                        ' The two-digit year is prefixed with "20", and the month is compared as
                        ' two-character text. Both must match the zero-padded selection strings.
                        wMY = "20" & currentFields(0).Substring(0, 2)
                        wMM = currentFields(0).Substring(3, 2)

                        If G_SelectY = wMY And G_SelectM = wMM Then
                            ' The day comes from the text after the second slash and the hour from
                            ' the first two characters of the time. Both become array indexes
                            ' directly.
                            wDate = Val(currentFields(0).Substring(6))
                            wChs = Val(currentFields(1).Substring(0, 2))
                            iYosoku = Val(currentFields(3).ToString) / 10

                            ' The :00 row stores its value as the first half as is.
                            If currentFields(1).Substring(3, 2) = "00" Then
                                wData = Val(currentFields(2).ToString) / 10
                                G_DMData(wDate, wChs, 1) = Format(wData, "0.0")

                                G_DMYosokuData(wDate, wChs, 1) = Format(iYosoku, "0.0")
                                G_DMFlagData(wDate, wChs, 1) = currentFields(4).ToString

                            ElseIf currentFields(1).Substring(3, 2) = "30" Then
                                ' The :30 row's value is taken as the hourly mean, and the second
                                ' half is derived from it: with a first half of 120.0 and a :30
                                ' value of 130.0, the second half is 260.0 - 120.0 = 140.0,
                                ' floored at 0. If the :30 row comes before its :00 row, the first
                                ' half reads as 0 and the second half becomes twice the file
                                ' value.
                                wDataA = Val(G_DMData(wDate, wChs, 1))
                                wDataB = Val(currentFields(2).ToString) / 10
                                wData = wDataB * 2 - wDataA
                                If wData < 0 Then
                                    wData = 0
                                End If
                                G_DMData(wDate, wChs, 2) = Format(wData, "0.0")
                                G_DMYosokuData(wDate, wChs, 2) = Format(iYosoku, "0.0")

                                G_DMFlagData(wDate, wChs, 2) = currentFields(4).ToString
                            End If
                        End If
                    End If
                End While
            End Using
            ' The top-menu summary is rebuilt only after a successful parse.
            DoMakeDyspData()
        Catch ex As Exception
            ReadDMText = -1

        End Try
    End Function

    ''' <summary>
    ''' The same parsing as ReadDMText without the year and month filter. Every row in the file
    ''' lands in the arrays by day number alone.
    ''' </summary>
    Public Function ReadDMText2(ByVal Fname As String) As Integer
        Dim wDate As Integer
        Dim wChs As Integer
        Dim wData As Double
        Dim wDataB As Double
        Dim wDataA As Double
        Dim iYosoku As Double

        ReadDMText2 = 0

        Try

            DoDmDataInit()

            Using tparser As New Microsoft.VisualBasic.FileIO.TextFieldParser(Fname, System.Text.Encoding.GetEncoding("Shift_JIS"))  '日本語を読み込むときは指定する
                tparser.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited        '区切り文字形式を指定
                tparser.SetDelimiters(vbTab)             '区切文字がタブの場合
                'フィールドを読み込む

                Dim currentFields As String()
                Dim wCCH As String

                While Not tparser.EndOfData
                    currentFields = tparser.ReadFields()
                    If currentFields.Length >= 4 Then
                        wCCH = currentFields(0).ToString()

                        '先頭#はコメント行'
                        If wCCH.Length > 0 Then
                            If wCCH.Substring(0, 1) = "#" Then Continue While
                        End If

                        wDate = Val(currentFields(0).Substring(6))
                        wChs = Val(currentFields(1).Substring(0, 2))
                        iYosoku = Val(currentFields(3).ToString) / 10

                        If currentFields(1).Substring(3, 2) = "00" Then
                            wData = Val(currentFields(2).ToString) / 10
                            G_DMData(wDate, wChs, 1) = Format(wData, "0.0")

                            G_DMYosokuData(wDate, wChs, 1) = Format(iYosoku, "0.0")
                            G_DMFlagData(wDate, wChs, 1) = currentFields(4).ToString

                        ElseIf currentFields(1).Substring(3, 2) = "30" Then
                            wDataA = Val(G_DMData(wDate, wChs, 1))
                            wDataB = Val(currentFields(2).ToString) / 10
                            wData = wDataB * 2 - wDataA
                            If wData < 0 Then
                                wData = 0
                            End If
                            G_DMData(wDate, wChs, 2) = Format(wData, "0.0")
                            G_DMYosokuData(wDate, wChs, 2) = Format(iYosoku, "0.0")

                            G_DMFlagData(wDate, wChs, 2) = currentFields(4).ToString
                        End If
                    End If
                End While
            End Using
            DoMakeDyspData()
        Catch ex As Exception
            ReadDMText2 = -1

        End Try
    End Function

    ''' <summary>
    ''' Splits a downloaded tab file into per-channel, per-day files in the layout ReadEcoText
    ''' reads. Each row needs at least seven fields, with field 0 as yyyymmdd. Rows are buffered
    ''' until the target file name changes, then written. Rows for one day and channel must
    ''' therefore be consecutive, because a later batch for the same target replaces the file.
    ''' </summary>
    Public Sub DoReadWebEcoDataFile(ByVal fname As String)
        Dim wRec As String
        Dim wDataFolder As String
        Dim wFname As String
        Dim wFnamePre As String

        Dim wYear As String
        Dim wMi As String
        Dim wDi As String
        Dim wGrp As Integer


        wDataFolder = ""
        wFname = ""
        wFnamePre = ""
        wYear = ""
        wMi = ""
        wDi = ""
        wGrp = 0
        wRec = ""

        Using tparser As New Microsoft.VisualBasic.FileIO.TextFieldParser(fname, System.Text.Encoding.GetEncoding("Shift_JIS"))  '日本語を読み込むときは指定する
            tparser.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited        '区切り文字形式を指定
            tparser.SetDelimiters(vbTab)             '区切文字がタブの場合
            'フィールドを読み込む

            Dim currentFields As String()
            Dim wCCH As String

            While Not tparser.EndOfData
                currentFields = tparser.ReadFields()
                If currentFields.Length >= 7 Then
                    wCCH = currentFields(0).ToString()

                    '先頭#はコメント行'
                    If wCCH.Length > 0 Then
                        If wCCH.Substring(0, 1) = "#" Then Continue While
                    End If

                    If currentFields(0).Length = 8 Then
                        'ファイル名決定
                        wYear = currentFields(0).Substring(0, 4)
                        wMi = currentFields(0).Substring(4, 2)
                        wDi = currentFields(0).Substring(6, 2)
                        ' Field 1, held in wGrp, is used as the channel number for the folder.
                        wGrp = Val(currentFields(1))
                        wDataFolder = DoGetEcoDataDir(G_SelectGrp, wYear, wGrp)

                        If System.IO.Directory.Exists(wDataFolder) = False Then
                            ' Creates the tree through DoMakeEcoDataDir when the
                            ' G_EcoDirName-based folder is missing. The two trees coincide only
                            ' when G_EcoDirName names the selected group's folder.
                            DoMakeEcoDataDir(G_SelectGrp, wYear, wGrp)
                        End If
                        wFname = wDataFolder & "\m" & wMi & "d" & wDi & ".TXT"

                        If wFnamePre <> wFname Then
                            If wFnamePre <> "" Then
                                DoWiteTextFile(wFnamePre, wRec)
                                wRec = ""
                            End If
                        End If
                        ' Output row: two-digit day, then fields 2..6 (time and four values),
                        ' giving the six fields ReadEcoText expects.
                        wRec = wRec & wDi & vbTab


                        wRec = wRec & currentFields(2) & vbTab
                        wRec = wRec & currentFields(3) & vbTab
                        wRec = wRec & currentFields(4) & vbTab
                        wRec = wRec & currentFields(5) & vbTab
                        wRec = wRec & currentFields(6) & vbCrLf
                        wFnamePre = wFname

                    End If

                End If
            End While

            ' Writes the last buffered file, which the name-change check never reaches.
            If wFnamePre <> "" Then
                DoWiteTextFile(wFnamePre, wRec)
                wRec = ""
            End If
        End Using

    End Sub

    ''' <summary>
    ''' Converts comma rows into a single day file per row. Field 0 is yyyymmdd, field 4 the channel
    ''' and field 7 a packed string of 48 slots of 32 characters, of which the first 16 hold four
    ''' 4-digit values. Each row replaces that day's file entirely.
    ''' </summary>
    Public Sub DoReadWeb1DayEcoDataFile(ByVal fname As String)
        Dim wRec As String
        Dim wDataFolder As String
        Dim wFname As String
        Dim wFnamePre As String

        Dim wYear As String
        Dim wMi As String
        Dim wDi As String
        Dim wCch As Integer

        Dim wHi As String
        Dim wHi2 As String

        Dim wLs As Integer


        wDataFolder = ""
        wFname = ""
        wFnamePre = ""
        wYear = ""
        wMi = ""
        wDi = ""
        wCch = 0
        wRec = ""

        Using tparser As New Microsoft.VisualBasic.FileIO.TextFieldParser(fname, System.Text.Encoding.GetEncoding("Shift_JIS"))  '日本語を読み込むときは指定する
            tparser.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited        '区切り文字形式を指定
            tparser.SetDelimiters(",")             '区切文字がコンマの場合
            'フィールドを読み込む

            Dim currentFields As String()
            Dim wCCHStr As String
            Dim wdt As String
            Dim wrec2 As String
            Dim w1d As String

            Dim wp As Integer

            While Not tparser.EndOfData
                currentFields = tparser.ReadFields()
                If currentFields.Length >= 11 Then
                    wCCHStr = currentFields(0).ToString()

                    '先頭#はコメント行'
                    If wCCHStr.Length > 0 Then
                        If wCCHStr.Substring(0, 1) = "#" Then Continue While
                    End If

                    If currentFields(0).Length = 8 Then
                        'ファイル名決定
                        wYear = currentFields(0).Substring(0, 4)
                        wMi = currentFields(0).Substring(4, 2)
                        wDi = currentFields(0).Substring(6, 2)
                        wCch = Val(currentFields(4))
                        wDataFolder = DoGetEcoDataDir(G_SelectGrp, wYear, wCch)

                        If System.IO.Directory.Exists(wDataFolder) = False Then
                            DoMakeEcoDataDir(G_SelectGrp, wYear, wCch)
                        End If
                        wFname = wDataFolder & "\m" & wMi & "d" & wDi & ".TXT"

                        wdt = currentFields(7)
                        w1d = ""
                        wrec2 = ""
                        ' The "yy/MM/dd" header line has one field, so ReadEcoText skips it as a
                        ' short row.
                        w1d = w1d & wYear.Substring(2, 2) & "/"
                        w1d = w1d & wMi & "/"
                        w1d = w1d & wDi & vbCrLf

                        For wp = 0 To 47
                            w1d = w1d & wDi & vbTab

                            ' Even slot numbers are :00 and odd ones :30. Slot 27, for example,
                            ' gives "13:30" and starts at character 27*32 = 864.
                            If wp Mod 2 = 0 Then
                                wHi = (wp / 2).ToString("00")
                                wHi2 = "00"
                            Else
                                wHi = ((wp - 1) / 2).ToString("00")
                                wHi2 = "30"
                            End If

                            w1d = w1d & wHi & ":" & wHi2 & vbTab

                            wLs = wp * 32
                            ' The packed string must hold at least 47*32 + 16 = 1520 characters,
                            ' or Substring throws for the last slot.
                            w1d = w1d & wdt.Substring(wLs, 4) & vbTab
                            w1d = w1d & wdt.Substring(wLs + 4, 4) & vbTab
                            w1d = w1d & wdt.Substring(wLs + 8, 4) & vbTab
                            w1d = w1d & wdt.Substring(wLs + 12, 4) & vbCrLf

                        Next

                        DoWiteTextFile(wFname, w1d)
                    End If

                End If
            End While

        End Using

    End Sub

    ''' <summary>
    ''' Rebuilds monthly DMD&lt;yy&gt;&lt;MM&gt;.TXT files from tab rows with at least six fields,
    ''' where field 0 is yyyymmdd. Each output row is "yy/MM/dd", field 1, then fields 3..5, which
    ''' gives the date, time, value, forecast and flag layout that ReadDMText parses. Field 2 is
    ''' dropped.
    ''' </summary>
    Public Sub DoReadWebDmdDataFile(ByVal fname As String)
        Dim wRec As String
        Dim wDataFolder As String
        Dim wFname As String
        Dim wFnamePre As String

        Dim wYear As String
        Dim wYY As String
        Dim wMi As String
        Dim wDi As String
        Dim wGrp As Integer


        wDataFolder = ""
        wFname = ""
        wFnamePre = ""
        wYear = ""
        wYY = ""
        wMi = ""
        wDi = ""
        wGrp = 0
        wRec = ""

        Using tparser As New Microsoft.VisualBasic.FileIO.TextFieldParser(fname, System.Text.Encoding.GetEncoding("Shift_JIS"))     '日本語を読み込むときは指定する
            tparser.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited       '区切り文字形式を指定
            tparser.SetDelimiters(vbTab)             '区切文字がタブの場合


            'フィールドを読み込む
            Dim currentFields As String()
            Dim wCCH As String

            While Not tparser.EndOfData
                currentFields = tparser.ReadFields()
                If currentFields.Length >= 6 Then
                    wCCH = currentFields(0).ToString()

                    '先頭#はコメント行'
                    If wCCH.Length > 0 Then
                        If wCCH.Substring(0, 1) = "#" Then Continue While
                    End If

                    If currentFields(0).Length = 8 Then
                        'ファイル名決定
                        wYear = currentFields(0).Substring(0, 4)
                        wYY = currentFields(0).Substring(2, 2)
                        wMi = currentFields(0).Substring(4, 2)
                        wDi = currentFields(0).Substring(6, 2)
                        wDataFolder = DoRetDMDParentFolder()

                        If System.IO.Directory.Exists(wDataFolder) = False Then
                            System.IO.Directory.CreateDirectory(DoRetDMDParentFolder())
                        End If
                        wFname = wDataFolder & "\DMD" & wYY & wMi & ".TXT"

                        ' Rows are buffered per month file and written when the month changes. A
                        ' month that appears again later in the input overwrites what was written
                        ' for it earlier.
                        If wFnamePre <> wFname Then
                            If wFnamePre <> "" Then
                                DoWiteTextFile(wFnamePre, wRec)
                                wRec = ""
                            End If

                        End If

                        wRec = wRec & wYY & "/" & wMi & "/" & wDi & vbTab
                        wRec = wRec & currentFields(1) & vbTab
                        wRec = wRec & currentFields(3) & vbTab
                        wRec = wRec & currentFields(4) & vbTab
                        wRec = wRec & currentFields(5) & vbCrLf
                        wFnamePre = wFname

                    End If

                End If
            End While

            ' Flushes the final month's buffer.
            If wFnamePre <> "" Then
                DoWiteTextFile(wFnamePre, wRec)
                wRec = ""
            End If
        End Using


    End Sub

    ''' <summary>
    ''' Reads the same packed comma rows as DoReadWeb1DayEcoDataFile and writes every one of the 48
    ''' slots per row to csvPath as an upload line. The file is overwritten and the number of lines
    ''' written is returned. Slot values "0125", "0080", "0300" and "0060" give the data block
    ''' 0.0o12.5o8.0o1440o300o60o0.0o0.0o0.0o0.0.
    ''' </summary>
    Public Function DoReadWeb1DayEcoDataFileToUpCsv(ByVal csvPath As String, ByVal wCLNo As String, ByVal wEQNo As String, ByVal wChiikiNo As String, ByVal fname As String) As Integer
        Dim wRec As String
        Dim wCch As Integer

        Dim wHi As String
        Dim wHi2 As String

        Dim wLs As Integer
        Dim wCo As Integer
        Dim wStop As Integer

        Dim wRet As Integer

        wCch = 0
        wRec = ""
        wRet = 0

        Using tparser As New Microsoft.VisualBasic.FileIO.TextFieldParser(fname, System.Text.Encoding.GetEncoding("Shift_JIS")), sw As New System.IO.StreamWriter(csvPath, False, System.Text.Encoding.GetEncoding("Shift_JIS"))  '日本語を読み込むときは指定する
            tparser.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited        '区切り文字形式を指定
            tparser.SetDelimiters(",")             '区切文字がコンマの場合
            'フィールドを読み込む

            Dim currentFields As String()
            Dim wCCHStr As String
            Dim wdt As String

            Dim wp As Integer

            While Not tparser.EndOfData
                currentFields = tparser.ReadFields()
                If currentFields.Length >= 11 Then
                    wCCHStr = currentFields(0).ToString()

                    '先頭#はコメント行'
                    If wCCHStr.Length > 0 Then
                        If wCCHStr.Substring(0, 1) = "#" Then Continue While
                    End If

                    If currentFields(0).Length = 8 Then
                        wCch = Val(currentFields(4))
                        wdt = currentFields(7)

                        For wp = 0 To 47
                            If wp Mod 2 = 0 Then
                                wHi = (wp / 2).ToString("00")
                                wHi2 = "00"
                            Else
                                wHi = ((wp - 1) / 2).ToString("00")
                                wHi2 = "30"
                            End If

                            wLs = wp * 32
                            ' Control and stop seconds sit at offsets 8 and 12 of the slot. The
                            ' running time written below is 1800 minus both.
                            wCo = Val(wdt.Substring(wLs + 8, 4))        '制御時間'
                            wStop = Val(wdt.Substring(wLs + 12, 4))     '停止時間'

                            '書き込み作成 データ行（DoMakeCsvFileと同じ形式）'
                            wRec = currentFields(0) & "," & wHi & wHi2 & "00,"
                            wRec = wRec & wCLNo & "," & wEQNo & "," & wCch.ToString("00") & "," & wChiikiNo & ",1101,"
                            wRec = wRec & "0.0o" & Format(Val(wdt.Substring(wLs, 4)) / 10, "0.0") & "o" & Format(Val(wdt.Substring(wLs + 4, 4)) / 10, "0.0") & "o"
                            wRec = wRec & (900 * 2 - wCo - wStop).ToString & "o" & wCo.ToString & "o" & wStop.ToString & "o0.0o0.0o0.0o0.0,EcoViewer"
                            sw.Write(wRec & vbCrLf)
                            wRet += 1
                        Next
                    End If

                End If
            End While
        End Using

        DoReadWeb1DayEcoDataFileToUpCsv = wRet
    End Function

#Region "CSVファイル作成処理"
    ''' <summary>
    ''' Writes upload lines for every stored slot. Channels run from wchNo to wchNoT (0 means no
    ''' bound), years from wYYYY1 to wYYYY2, and the first and last years are limited by wMMF and
    ''' wMMT (0 means no bound). Each channel-day file is read just before its slots are written,
    ''' and only slots whose exists flag is 1 produce a line. For example, wchNo "3" with wchNoT "0"
    ''' covers channels 3..99.
    ''' </summary>
    Public Function DoMakeCsvFile(ByVal csvPath As String, ByVal wCLNo As String, ByVal wEQNo As String, ByVal wChiikiNo As String, ByVal wchNo As String, ByVal wchNoT As String, ByVal wYYYY1 As String, ByVal wYYYY2 As String, ByVal wMMF As String, ByVal wMMT As String) As Integer

        Dim RECCnt As Integer
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
        ' The output file is created before the argument check, so a reversed year range still
        ' leaves an empty file and returns -1.
        Dim sw As New System.IO.StreamWriter(csvPath, False, enc)

        Dim Tdy As Date
        Dim w_recstr As String

        Dim w_strDate As String
        Dim w_chno As String
        Dim w_strTime As String
        Dim w_recCkbn As String
        Dim w_recdata As String
        Dim w_recsibt As String

        Dim wYYYY1I As Integer
        Dim wYYYY2I As Integer

        Dim wChi As Integer
        Dim wYi As Integer
        Dim wM As Integer
        Dim wD As Integer
        Dim wLs As Integer
        Dim wDw As Integer

        Dim wY As String

        '初期処理'
        w_recstr = ""
        w_strDate = ""
        w_strTime = ""
        w_chno = ""
        w_recCkbn = "1101"
        w_recdata = ""
        w_recsibt = "EcoViewer"

        RECCnt = 0

        wY = ""

        wYYYY1I = Val(wYYYY1)
        wYYYY2I = Val(wYYYY2)

        If wYYYY1I > wYYYY2I Then
            sw.Close()
            Return -1
        End If

        For wChi = 1 To 99
            If Val(wchNo) <> 0 And wChi < Val(wchNo) Then
                GoTo NextLoop
            End If

            If Val(wchNoT) <> 0 And wChi > Val(wchNoT) Then
                GoTo NextLoop
            End If

            For wYi = wYYYY1I To wYYYY2I
                wY = wYi.ToString("0000")
                ' G_SelectY follows the year being processed and is left at the last year.
                If G_SelectY <> wY And Trim(wY) <> "0000" Then

                    G_SelectY = wY
                End If

                For wM = 1 To 12
                    If wYi = wYYYY1I And Val(wMMF) <> 0 And Val(wMMF) > wM Then
                        GoTo NextMonth
                    End If

                    If wYi = wYYYY2I And Val(wMMT) <> 0 And Val(wMMT) < wM Then
                        GoTo NextMonth
                    End If

                    ' Only real calendar days are visited here, unlike the fixed 1..31 loops used
                    ' elsewhere.
                    For wD = 1 To Date.DaysInMonth(wYi, wM)

                        Tdy = Date.Parse(wY & "/" & wM.ToString & "/" & wD.ToString)

                        ' The flags have no year: those of the same day of an earlier year are cleared first.
                        For wLs = 0 To 23
                            G_EcoDataExists(wChi, wM, wD, wLs, 1) = 0
                            G_EcoDataExists(wChi, wM, wD, wLs, 2) = 0
                        Next
                        ' Reads one channel's file for the date from the G_EcoDirName tree, which
                        ' sets the flags tested below.
                        DoECReadDateCh(Tdy, wChi)


                        For wLs = 0 To 23
                            For wDw = 1 To 2
                                If G_EcoDataExists(wChi, wM, wD, wLs, wDw) = 1 Then

                                    ' Channel 7 at hour 9, half 2, produces date yyyyMMdd, time
                                    ' "093000" and channel "07".
                                    w_strDate = wY & wM.ToString("00") & wD.ToString("00")

                                    If wDw = 1 Then
                                        w_strTime = wLs.ToString("00") & "0000"
                                    Else
                                        w_strTime = wLs.ToString("00") & "3000"
                                    End If

                                    w_chno = wChi.ToString("00")

                                    '電力・数量'
                                    w_recdata = ""
                                    w_recdata = w_recdata & "0.0o"
                                    ' Writes the raw readings kept by ReadEcoText, not the
                                    ' computed energies, using the same "o"-separated layout as
                                    ' DoReadWeb1DayEcoDataFileToUpCsv.
                                    w_recdata = w_recdata & Format(G_EcoShiyouDenryokuNamaVal(wChi, wM, wD, wLs, wDw), "0.0") & "o"
                                    w_recdata = w_recdata & Format(G_EcoSeigyoDenryokuNamaVal(wChi, wM, wD, wLs, wDw), "0.0") & "o"
                                    '状態   
                                    w_recdata = w_recdata & G_EcoShiyouTimeSec(wChi, wM, wD, wLs, wDw).ToString & "o"     '消費時間'
                                    w_recdata = w_recdata & G_EcoSeigyoTimeSec(wChi, wM, wD, wLs, wDw).ToString & "o"    '制御時間'
                                    w_recdata = w_recdata & G_EcoTeishiTimeSec(wChi, wM, wD, wLs, wDw).ToString & "o"        '停止時間'
                                    '温度 初期化'
                                    w_recdata = w_recdata & "0.0o"
                                    w_recdata = w_recdata & "0.0o"
                                    w_recdata = w_recdata & "0.0o"
                                    w_recdata = w_recdata & "0.0"

                                    '書き込み作成 データ行'
                                    w_recstr = ""
                                    w_recstr = w_recstr & w_strDate & ","           '年月日'
                                    w_recstr = w_recstr & w_strTime & ","           '時分秒'
                                    w_recstr = w_recstr & wCLNo & ","               'クライアント'
                                    w_recstr = w_recstr & wEQNo & ","               '機器番号'
                                    w_recstr = w_recstr & w_chno & ","              'チャネルNo'
                                    w_recstr = w_recstr & wChiikiNo & ","           '地域No'
                                    w_recstr = w_recstr & w_recCkbn & ","           'データ区分'
                                    w_recstr = w_recstr & w_recdata & ","           'データ'
                                    w_recstr = w_recstr & w_recsibt            '優先度'


                                    ' Each line ends with CRLF. The count returned equals the
                                    ' number of lines written.
                                    sw.Write(w_recstr)
                                    sw.Write(vbCrLf)

                                    'ループカウンター++'
                                    RECCnt = RECCnt + 1
                                End If
                            Next
                        Next
                    Next
NextMonth:
                Next
            Next
NextLoop:
        Next


        '☆出力ファイルをクローズする
        sw.Close()

        'コマンド終了
        DoMakeCsvFile = RECCnt

    End Function

#End Region

#Region "TEXTファイル作成処理"
    ''' <summary>
    ''' Replaces the file entirely: any existing file is deleted, then the whole text is written in
    ''' one pass.
    ''' </summary>
    Public Sub DoWiteTextFile(ByVal Fname As String, ByVal sText As String)
        If System.IO.File.Exists(Fname) = True Then
            System.IO.File.Delete(Fname)
        End If

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift-JIS")

        Dim sw As New System.IO.StreamWriter(Fname, False, enc)
        sw.Write(sText)
        sw.Close()

    End Sub

#End Region

#Region "INI操作関連"

    ''' <summary>
    ''' Reads a key with an empty API default. An empty result, whether the key is missing or
    ''' present with no value, writes iDef back and returns it, so a key can never stay empty. The
    ''' value is trimmed, and the 256-character buffer caps it at 255 characters. On an error the
    ''' function returns Nothing. For example, a missing ComPort with default "COM1" is written and
    ''' returned as "COM1".
    ''' </summary>
    Public Function DoGetIniString(ByVal iSec As String, ByVal iKey As String, ByVal iDef As String, ByVal iniFllPath As String) As String
        On Error GoTo L1
        Dim rtn As Integer
        Dim buffer As New StringBuilder(256)
        Dim ss As String

        ss = iDef

        rtn = GetPrivateProfileString(iSec, iKey, "", buffer, Convert.ToUInt32(buffer.Capacity), iniFllPath)
        ss = buffer.ToString()

        If ss = "" Then
            rtn = WritePrivateProfileString(iSec, iKey, iDef, iniFllPath)
            ss = iDef
        End If

        DoGetIniString = Trim(ss)

L0:
        On Error GoTo 0
        Exit Function
L1:
        Resume L0
    End Function

    ''' <summary>
    ''' Read-only variant: iDef is passed as the API default and nothing is written. A missing key
    ''' returns iDef, while a key present with an empty value returns "".
    ''' </summary>
    Public Function DoGetIniString2(ByVal iSec As String, ByVal iKey As String, ByVal iDef As String, ByVal iniFllPath As String) As String
        On Error GoTo L1
        Dim rtn As Integer
        Dim buffer As New StringBuilder(256)
        Dim ss As String

        ss = iDef

        rtn = GetPrivateProfileString(iSec, iKey, ss, buffer, Convert.ToUInt32(buffer.Capacity), iniFllPath)
        ss = buffer.ToString()

        DoGetIniString2 = Trim(ss)

L0:
        On Error GoTo 0
        Exit Function
L1:
        Resume L0
    End Function

    ''' <summary>
    ''' The Long default is passed as text and the string result is converted back to Long. A
    ''' non-numeric stored value raises a conversion error, which the handler turns into a return of
    ''' 0.
    ''' </summary>
    Public Function DoGetIniStringLng(ByVal iSec As String, ByVal iKey As String, ByVal iDef As Long, ByVal iniFllPath As String) As Long
        On Error GoTo L1
        DoGetIniStringLng = DoGetIniString(iSec, iKey, iDef, iniFllPath)

L0:
        On Error GoTo 0
        Exit Function
L1:
        Resume L0

    End Function

    ''' <summary>
    ''' WritePrivateProfileString creates the file, section or key as needed. Its return value and
    ''' any error are ignored.
    ''' </summary>
    Public Sub DoSetIniString(ByVal iSec As String, ByVal iKey As String, ByVal iStr As String, ByVal iniFllPath As String)
        On Error GoTo L1
        Dim rtn As Integer
        Dim ss As String

        ss = iStr
        rtn = WritePrivateProfileString(iSec, iKey, ss, iniFllPath)

L0:
        On Error GoTo 0
        Exit Sub
L1:
        Resume L0
    End Sub

    ''' <summary>
    ''' The Long value is converted to text before writing.
    ''' </summary>
    Public Sub DoSetIniStringLng(ByVal iSec As String, ByVal iKey As String, ByVal iStr As Long, ByVal iniFllPath As String)
        On Error GoTo L1
        Dim rtn As Integer
        Dim ss As String

        ss = iStr
        rtn = WritePrivateProfileString(iSec, iKey, ss, iniFllPath)

L0:
        On Error GoTo 0
        Exit Sub
L1:
        Resume L0
    End Sub


#End Region

#Region "システムIni設定ファイル読み込み・処理"

    ''' <summary>
    ''' Must run before either main init routine, since they read G_SystemIniPath. The Debug key is
    ''' read without writing. With Debug = 1, missing SYSTEM keys are written back with defaults;
    ''' otherwise they are only read. Values are converted to Integer on assignment, so a
    ''' non-numeric stored number raises a conversion error here.
    ''' </summary>
    Public Sub DoMainPreInit()
        G_DEM_Version = " Ver."
        G_DEM_Version = G_DEM_Version & "1.4.1"

        G_SystemIniPath = My.Application.Info.DirectoryPath & "\" & GC_INIFILE

        G_DebugFlag = DoGetIniString2("SYSTEM", "Debug", G_DebugFlag, G_SystemIniPath)

        G_CopyrightImagePath = My.Application.Info.DirectoryPath & "\" & G_CopyrightImageName

        If G_DebugFlag = 1 Then
            G_SYS_MENUOPT = DoGetIniString("SYSTEM", "MENUOPT", G_SYS_MENUOPT, G_SystemIniPath)
            G_SYS_SPLASH = DoGetIniString("SYSTEM", "SPLASH", G_SYS_SPLASH, G_SystemIniPath)
            G_SYS_PROTECTKIT = DoGetIniString("SYSTEM", "PROTECTKIT", G_SYS_PROTECTKIT, G_SystemIniPath)
            G_SYS_SPLASH_NAME_ECO = DoGetIniString("SYSTEM", "SPLASH_NAME_ECO", G_SYS_SPLASH_NAME_ECO, G_SystemIniPath)
            G_SYS_SPLASH_NAME_DEM = DoGetIniString("SYSTEM", "SPLASH_NAME_DEM", G_SYS_SPLASH_NAME_DEM, G_SystemIniPath)

        Else

            G_SYS_MENUOPT = DoGetIniString2("SYSTEM", "MENUOPT", G_SYS_MENUOPT, G_SystemIniPath)
            G_SYS_SPLASH = DoGetIniString2("SYSTEM", "SPLASH", G_SYS_SPLASH, G_SystemIniPath)
            G_SYS_PROTECTKIT = DoGetIniString2("SYSTEM", "PROTECTKIT", G_SYS_PROTECTKIT, G_SystemIniPath)
            G_SYS_SPLASH_NAME_ECO = DoGetIniString2("SYSTEM", "SPLASH_NAME_ECO", G_SYS_SPLASH_NAME_ECO, G_SystemIniPath)
            G_SYS_SPLASH_NAME_DEM = DoGetIniString2("SYSTEM", "SPLASH_NAME_DEM", G_SYS_SPLASH_NAME_DEM, G_SystemIniPath)

        End If

        ' Marks the system ini as read.
        G_SYS_SYS_READ = 1

    End Sub

#End Region

#Region "共通処理"

    ''' <summary>
    ''' Weekday counts Sunday as 1, so moving back by weekday - 1 days lands on the Sunday that
    ''' starts the week. A Wednesday, with weekday 4, moves back 3 days.
    ''' </summary>
    Public Function DoGetWeekHeadDate(ByVal iDate As Date) As Date
        Dim wY As Integer

        '曜日番号取得'
        wY = Weekday(iDate, FirstDayOfWeek.Sunday)
        DoGetWeekHeadDate = iDate.AddDays(1 - wY)
    End Function

    ''' <summary>
    ''' Week number within the month, with weeks starting on Sunday. If the 1st is a Thursday
    ''' (weekday 5), day 10 gives 5 + 10 - 2 = 13 and 13 \ 7 + 1 = 2, the week running from Sunday
    ''' the 4th to Saturday the 10th.
    ''' </summary>
    Public Function DoGetWeekNum(ByVal iDate As Date) As Integer
        Dim wCount1 As Integer
        Dim wCount2 As Integer
        Dim wDate As Date
        Dim wKBi As Integer

        wDate = Date.Parse(iDate.Year.ToString & "/" & iDate.Month.ToString & "/1")
        wKBi = Weekday(wDate, FirstDayOfWeek.Sunday)
        wCount1 = wKBi + iDate.Day - 2
        wCount2 = (wCount1) \ 7 + 1

        DoGetWeekNum = wCount2

    End Function

    ''' <summary>
    ''' Flags 2, 3 and 4 map to the three alarm texts. Any other value, including 0, 1 and flags
    ''' that Val reads as 0, maps to the normal-operation text.
    ''' </summary>
    Public Function DoGetFlagString(ByVal flagdata As Integer) As String
        Dim wResult As String
        wResult = ""

        Select Case flagdata
            Case 2
                wResult = "この時限は注意警報実行"
            Case 3
                wResult = "この時限は警戒警報実行"
            Case 4
                wResult = "この時限は限界警報実行"
            Case Else
                wResult = "この時限は通常動作"
        End Select

        DoGetFlagString = wResult
    End Function


    ''' <summary>
    ''' デマンドトークファイル読み込み
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>結果を返す、0:成功　-1:失敗</remarks>
    Public Function ReadDMTextGetYM(ByVal Fname As String) As Integer
        ' Sets G_SelectY and G_SelectM from every non-comment row with at least four fields, so
        ' the last such row wins. It returns 0, or -1 on an exception, in which case values from
        ' earlier rows remain. The Exit Function inside Using still disposes the parser.
        Dim wCCH As String

        ReadDMTextGetYM = 0

        Try

            Using tparser As New Microsoft.VisualBasic.FileIO.TextFieldParser(Fname, System.Text.Encoding.GetEncoding("Shift_JIS"))     '日本語を読み込むときは指定する
                tparser.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited        '区切り文字形式を指定
                tparser.SetDelimiters(vbTab)             '区切文字がタブの場合

                'フィールドを読み込む
                Dim currentFields As String()
                While Not tparser.EndOfData
                    currentFields = tparser.ReadFields()
                    If currentFields.Length >= 4 Then
                        wCCH = currentFields(0).ToString()
                        '先頭#はコメント行
                        If wCCH.Length > 0 Then
                            If wCCH.Substring(0, 1) = "#" Then Continue While
                        End If

                        G_SelectY = "20" & currentFields(0).Substring(0, 2)
                        G_SelectM = currentFields(0).Substring(3, 2)

                    End If
                End While

                Exit Function
            End Using

        Catch ex As Exception
            ReadDMTextGetYM = -1
        End Try
    End Function

#End Region

    ''' <summary>
    ''' EurekaOneLogを起動する
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub DoShellEcoUTIL()

        ' Shell with Wait = True blocks the calling thread until the started program exits. A
        ' missing executable shows its path in a message box instead.
        If System.IO.File.Exists(G_Eco_UTIL_Path) Then
            Dim pid As Integer = Shell(G_Eco_UTIL_Path, AppWinStyle.NormalFocus, True)

        Else
            MsgBox("プログラムが見つかりません：" & G_Eco_UTIL_Path)

        End If


    End Sub

    ''' <summary>
    ''' リモートデマンドを起動する
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub DoShellDemUTIL()

        ' Same launch-and-wait behaviour for the demand utility.
        If System.IO.File.Exists(G_Dem_UTIL_Path) Then
            Dim pid As Integer = Shell(G_Dem_UTIL_Path, AppWinStyle.NormalFocus, True)
        Else
            MsgBox("プログラムが見つかりません：" & G_Dem_UTIL_Path)

        End If
    End Sub

#If Not QUAVARA Then ' 003 (QuavaRa) builds these from its ModVelmeLinCALC
    ''' <summary>
    ''' 秒から時間に変換
    ''' </summary>
    ''' <param name="iSec">秒</param>
    ''' <returns>時間文字列（時：分）</returns>
    ''' <remarks></remarks>
    Public Function DoCngSecToMin(ByVal iSec As Integer) As String
        ' Gives "H:MM" when at least one hour is present, otherwise whole minutes only, and always
        ' drops seconds. 3725 seconds gives "1:02" and 125 gives "2". TimeSpan.Hours excludes
        ' whole days, so 90000 seconds gives "1:00".
        Dim wk As System.TimeSpan

        wk = New System.TimeSpan(0, 0, iSec)

        If wk.Hours > 0 Then
            DoCngSecToMin = wk.Hours.ToString() & ":" & wk.Minutes.ToString("00")
        Else
            DoCngSecToMin = wk.Minutes.ToString("0")
        End If
    End Function

#End If
#Region "計算処理集"

#If Not QUAVARA Then ' 003 (QuavaRa) builds these from its ModVelmeLinCALC
    ''' <summary>
    ''' 制御電力量の計算
    ''' </summary>
    Public Function DoCalcPowerCA(ByVal wUA As Double, ByVal wCA As Double, ByVal wCsec As Double) As Double
        ' Control energy is the reading difference over the control seconds, as a fraction of
        ' 1800, divided by 1000, made absolute, then multiplied by 1.732, G_VoH, G_PowerRate and
        ' G_AdjustValue. With 12.5, 8.0 and 300 seconds: 4.5*300/1800 = 0.75, /1000 = 0.00075,
        ' times 167.3112 (the product of the default factors) = 0.12548, stored as "0.13".
        Dim wA As Double

        wA = (wUA - wCA) * wCsec / 1800
        wA = wA / 1000

        DoCalcPowerCA = Math.Abs(wA) * GC_SQRT3 * G_VoH * G_PowerRate * G_AdjustValue
    End Function

    ''' <summary>
    ''' 使用電力量の計算
    ''' </summary>
    Public Function DoCalcPowerUA(ByVal wUA As Double, ByVal wCA As Double, ByVal wUsec As Double, ByVal wStopsec As Double) As Double
        ' Usage energy weights the first reading by running seconds and the second by stop
        ' seconds, with each share divided by 1800. With 12.5 over 1440 seconds and 8.0 over 60
        ' seconds: 10 + 0.2667 = 10.2667, /1000, times 167.3112 = 1.7177, stored as "1.72". Unlike
        ' the control formula, no absolute value is taken.
        Dim wA As Double

        wA = wUA * wUsec / 1800
        wA = wA + wCA * wStopsec / 1800
        wA = wA / 1000

        DoCalcPowerUA = wA * GC_SQRT3 * G_VoH * G_PowerRate * G_AdjustValue
    End Function

    ''' <summary>
    ''' Energy in thousands from a reading and a number of seconds, without the 1.732 and
    ''' G_AdjustValue factors. With 10 and 1800 seconds at the defaults: 10*210*0.92*0.5/1000 =
    ''' 0.966.
    ''' </summary>
    Public Function DoCalcPower(ByVal wA As Double, ByVal wS As Double) As Double
        Dim wH As Double
        Dim wW As Double

        wH = wS / 3600
        wW = wA * G_VoH * G_PowerRate * wH

        DoCalcPower = wW / 1000
    End Function

    ''' <summary>
    ''' 小数点以下2桁に丸める（四捨五入またはカット）
    ''' </summary>
    Public Function DoCalcRound(ByVal wA As Double) As Double
        ' Rounds to two decimals through a times-100 step. With G_RoundOff 1, midpoints round away
        ' from zero, so 0.125 gives 0.13. Any other value floors, so 0.129 gives 0.12 and -0.121
        ' gives -0.13.
        Dim wB As Double

        wB = wA * 100

        If G_RoundOff = 1 Then
            DoCalcRound = Math.Round(wB, MidpointRounding.AwayFromZero) / 100
        Else
            DoCalcRound = Math.Floor(wB) / 100
        End If
    End Function

    ''' <summary>
    ''' Zero formats as "0.00".
    ''' </summary>
    Public Function DoCalcRoundToStr(ByVal wA As Double) As String
        DoCalcRoundToStr = DoCalcRound(wA).ToString("0.00")
    End Function

    ''' <summary>
    ''' Zero becomes an empty string so blank report cells stay blank.
    ''' </summary>
    Public Function DoCalcRoundToStr2(ByVal wA As Double) As String
        If wA = 0 Then
            DoCalcRoundToStr2 = ""
        Else
            DoCalcRoundToStr2 = DoCalcRound(wA).ToString("0.00")
        End If
    End Function

    Public Function DoIfZeroSp(ByVal wA As Double, ByVal RetStr As String) As String
        If wA = 0 Then
            DoIfZeroSp = ""
        Else
            DoIfZeroSp = RetStr
        End If
    End Function

    ''' <summary>
    ''' 秒を時間文字列（時:分:秒）に変換
    ''' </summary>
    Public Function DoGetTimeFormatForSec(ByVal iSec As Long) As String
        ' Splits seconds into hours, minutes and seconds. Zero gives "", under an hour gives
        ' "MM:SS" (75 gives "01:15"), and otherwise "H:MM:SS" with uncapped hours (3725 gives
        ' "1:02:05"). Subtracting the remainder before each division keeps the Long divisions
        ' exact.
        Dim wH As Long
        Dim wM As Long
        Dim wS As Long
        Dim wT As Long

        wT = iSec
        wH = 0
        wM = 0

        wS = wT Mod 60
        wT = wT - wS
        wT = wT / 60

        wM = wT Mod 60
        wT = wT - wM
        wH = wT / 60

        If wH = 0 And wM = 0 And wS = 0 Then
            DoGetTimeFormatForSec = ""
        ElseIf wH = 0 Then
            DoGetTimeFormatForSec = Format(wM, "00") & ":" & Format(wS, "00")
        Else
            DoGetTimeFormatForSec = Format(wH, "0") & ":" & Format(wM, "00") & ":" & Format(wS, "00")
        End If
    End Function
#End If

    ''' <summary>
    ''' デマンドトップメニュー表示用データの作成
    ''' </summary>
    Public Sub DoMakeDyspData()
        ' Scans all 31 days and 24 hours of G_DMData, including empty ones. It keeps the month
        ' peak with its day and time, per-day peak details, and sums of hourly means for actual
        ' and forecast, which feed the top-menu values and grid rows. wCount always reaches 744,
        ' so the summary block at the end always runs.
        Dim wCount As Integer
        Dim wDayCount As Integer
        Dim wAve As Double
        Dim wDmd1 As Double
        Dim wDmd2 As Double
        Dim wDayMax As Double
        Dim wMax As Double
        Dim wDaySum As Double
        Dim wSum As Double
        Dim wDayYosokuSum As Double
        Dim wYosokuSum As Double
        Dim wDaySakugen As Double
        Dim wSakugen As Double
        Dim wYosokuAve As Double
        Dim wYosoku1 As Double
        Dim wYosoku2 As Double
        Dim wDay As Integer
        Dim wHour As Integer

        wMax = 0
        wSum = 0
        wYosokuSum = 0
        wCount = 0

        For wDay = 1 To 31
            wDayMax = 0
            wDaySum = 0
            wDayYosokuSum = 0
            wDayCount = 0

            For wHour = 0 To 23
                wCount = wCount + 1
                wDayCount = wDayCount + 1

                wDmd1 = Val(G_DMData(wDay, wHour, 1))
                wYosoku1 = Val(G_DMYosokuData(wDay, wHour, 1))
                wDmd2 = Val(G_DMData(wDay, wHour, 2))
                wYosoku2 = Val(G_DMYosokuData(wDay, wHour, 2))

                wAve = (wDmd1 + wDmd2) / 2
                wYosokuAve = (wYosoku1 + wYosoku2) / 2

                '最大デマンド
                If wMax < wDmd1 Or wMax < wDmd2 Then
                    If wDmd1 < wDmd2 Then
                        wMax = wDmd2
                        G_DmdDyspMaxDemandDayTime = wDay.ToString("0") & "日 " & wHour.ToString("0") & ":30"
                    Else
                        wMax = wDmd1
                        G_DmdDyspMaxDemandDayTime = wDay.ToString("0") & "日 " & wHour.ToString("0") & ":00"
                    End If
                End If

                '日毎の最大デマンド
                If wDayMax < wDmd1 Or wDayMax < wDmd2 Then
                    If wDmd1 < wDmd2 Then
                        wDayMax = wDmd2
                        G_DmdDyspgrDemand(wDay, 3) = wHour.ToString("0") & ":30"
                        G_DmdDyspgrDemand(wDay, 4) = wYosoku2.ToString("0.0")
                        ' The flag text is converted through Val and CInt, so a missing flag gives
                        ' 0 and the normal-operation text.
                        G_DmdDyspgrDemand(wDay, 8) = DoGetFlagString(CInt(Val(G_DMFlagData(wDay, wHour, 2))))
                    Else
                        wDayMax = wDmd1
                        G_DmdDyspgrDemand(wDay, 3) = wHour.ToString("0") & ":00"
                        G_DmdDyspgrDemand(wDay, 4) = wYosoku1.ToString("0.0")
                        G_DmdDyspgrDemand(wDay, 8) = DoGetFlagString(CInt(Val(G_DMFlagData(wDay, wHour, 1))))
                    End If
                End If

                wSum += wAve
                wYosokuSum += wYosokuAve
                wDaySum += wAve
                wDayYosokuSum += wYosokuAve
            Next

            ' Every day gets 24 hours counted, so each day 1..31 receives a date label, even days
            ' past the month's end.
            If wDayCount > 0 Then
                G_DmdDyspgrDemand(wDay, 1) = G_SelectY & "年" & G_SelectM & "月" & wDay.ToString("00") & "日"
                G_DmdDyspgrDemand(wDay, 2) = wDayMax.ToString("0.0")
                G_DmdDyspgrDemand(wDay, 5) = wDaySum.ToString("0.0")
                G_DmdDyspgrDemand(wDay, 6) = wDayYosokuSum.ToString("0.0")
                wDaySakugen = wDayYosokuSum - wDaySum
                G_DmdDyspgrDemand(wDay, 7) = wDaySakugen.ToString("0.0")

                ' A day whose peak stayed 0 gets fixed placeholders for the time, the forecast and
                ' the alarm text.
                If wDayMax = 0 Then
                    G_DmdDyspgrDemand(wDay, 3) = "0:00"
                    G_DmdDyspgrDemand(wDay, 4) = "0.0"
                    G_DmdDyspgrDemand(wDay, 8) = DoGetFlagString(1)
                End If
            Else
                G_DmdDyspgrDemand(wDay, 1) = ""
            End If
        Next

        If wCount > 0 Then
            G_DmdDyspMaxDemandVal = wMax.ToString("0.0")
            G_DmdDyspSeigyoVal = wSum.ToString("0.0")
            G_DmdDyspYosokuVal = wYosokuSum.ToString("0.0")
            ' Reduction is forecast minus actual, so it is negative when actual exceeds forecast.
            wSakugen = wYosokuSum - wSum
            G_DmdDyspSyoueneVal = wSakugen.ToString("0.0")
        End If
    End Sub

    ''' <summary>
    ''' 省エネトップメニュー表示用データの作成
    ''' </summary>
    Public Sub DoMakeEcDyspData()
        ' Summarises the selected month and day of the loaded year at the scope set by
        ' G_SelectLevel: totals for the top menu, plus one grid row per channel with a name.
        Dim wChName(99) As String
        Dim wCount As Integer
        Dim wChCount(99) As Integer
        Dim wRow As Integer
        Dim wSeigyoSum As Double
        Dim wChSeigyo(99) As Double
        Dim wRitu As Double
        Dim wChRitu(99) As Double
        Dim wSeigyoTime As Double
        Dim wChSeigyoTime(99) As Double
        Dim wShiyouSum As Double
        Dim wChShiyou(99) As Double
        Dim wShiyouTime As Double
        Dim wChShiyouTime(99) As Double
        Dim wTeishiTime As Double
        Dim wChTeishiTime(99) As Double

        Dim wH As Integer
        Dim wLs As Integer
        Dim wCh As Integer
        Dim wI As Integer
        Dim wU As Integer

        wCount = 0
        wShiyouSum = 0
        wSeigyoSum = 0
        wRitu = 0
        wShiyouTime = 0
        wSeigyoTime = 0
        wTeishiTime = 0
        wRow = 0

        G_EcoDyspgrEcoDataCount = 0

        For wH = 0 To 23
            For wLs = 1 To 2
                If G_SelectLevel = 0 Then
                    For wCh = 1 To 99
                        wCount = wCount + 1
                        ' Level 0 adds all 99 channels, and every channel takes its name from
                        ' G_ChName. Only channels with a non-empty name become grid rows.
                        wShiyouSum += G_EcoShiyouDenryokuVal(wCh, Val(G_SelectM), Val(G_SelectD), wH, wLs)
                        wSeigyoSum += G_EcoSeigyoDenryokuVal(wCh, Val(G_SelectM), Val(G_SelectD), wH, wLs)
                        wShiyouTime += G_EcoShiyouTimeSec(wCh, Val(G_SelectM), Val(G_SelectD), wH, wLs)
                        wSeigyoTime += G_EcoSeigyoTimeSec(wCh, Val(G_SelectM), Val(G_SelectD), wH, wLs)
                        wTeishiTime += G_EcoTeishiTimeSec(wCh, Val(G_SelectM), Val(G_SelectD), wH, wLs)

                        wChCount(wCh) += 1
                        wChName(wCh) = G_ChName(wCh)
                        wChShiyou(wCh) += G_EcoShiyouDenryokuVal(wCh, Val(G_SelectM), Val(G_SelectD), wH, wLs)
                        wChSeigyo(wCh) += G_EcoSeigyoDenryokuVal(wCh, Val(G_SelectM), Val(G_SelectD), wH, wLs)
                        ' The ratio is control / (usage + control) * 100 and is recomputed after
                        ' each slot, so its last value covers the whole day. Usage 3.0 with
                        ' control 1.0 gives 25.
                        If wChShiyou(wCh) + wChSeigyo(wCh) = 0 Then
                            wChRitu(wCh) = 0
                        Else
                            wChRitu(wCh) = wChSeigyo(wCh) / (wChShiyou(wCh) + wChSeigyo(wCh)) * 100
                        End If
                        wChShiyouTime(wCh) += G_EcoShiyouTimeSec(wCh, Val(G_SelectM), Val(G_SelectD), wH, wLs)
                        wChSeigyoTime(wCh) += G_EcoSeigyoTimeSec(wCh, Val(G_SelectM), Val(G_SelectD), wH, wLs)
                        wChTeishiTime(wCh) += G_EcoTeishiTimeSec(wCh, Val(G_SelectM), Val(G_SelectD), wH, wLs)
                    Next
                ElseIf G_SelectLevel = 1 Then
                    ' Level 1 walks the group's valid slots. A channel listed twice in one group
                    ' is added twice.
                    For wI = 1 To G_GroupChCount(G_SelectNo)
                        wCount = wCount + 1
                        wShiyouSum += G_EcoShiyouDenryokuVal(G_GroupCh(G_SelectNo, wI), Val(G_SelectM), Val(G_SelectD), wH, wLs)
                        wSeigyoSum += G_EcoSeigyoDenryokuVal(G_GroupCh(G_SelectNo, wI), Val(G_SelectM), Val(G_SelectD), wH, wLs)
                        wShiyouTime += G_EcoShiyouTimeSec(G_GroupCh(G_SelectNo, wI), Val(G_SelectM), Val(G_SelectD), wH, wLs)
                        wSeigyoTime += G_EcoSeigyoTimeSec(G_GroupCh(G_SelectNo, wI), Val(G_SelectM), Val(G_SelectD), wH, wLs)
                        wTeishiTime += G_EcoTeishiTimeSec(G_GroupCh(G_SelectNo, wI), Val(G_SelectM), Val(G_SelectD), wH, wLs)

                        wChCount(G_GroupCh(G_SelectNo, wI)) += 1
                        wChName(G_GroupCh(G_SelectNo, wI)) = G_ChName(G_GroupCh(G_SelectNo, wI))
                        wChShiyou(G_GroupCh(G_SelectNo, wI)) += G_EcoShiyouDenryokuVal(G_GroupCh(G_SelectNo, wI), Val(G_SelectM), Val(G_SelectD), wH, wLs)
                        wChSeigyo(G_GroupCh(G_SelectNo, wI)) += G_EcoSeigyoDenryokuVal(G_GroupCh(G_SelectNo, wI), Val(G_SelectM), Val(G_SelectD), wH, wLs)
                        If wChShiyou(G_GroupCh(G_SelectNo, wI)) + wChSeigyo(G_GroupCh(G_SelectNo, wI)) = 0 Then
                            wChRitu(G_GroupCh(G_SelectNo, wI)) = 0
                        Else
                            wChRitu(G_GroupCh(G_SelectNo, wI)) = wChSeigyo(G_GroupCh(G_SelectNo, wI)) / (wChShiyou(G_GroupCh(G_SelectNo, wI)) + wChSeigyo(G_GroupCh(G_SelectNo, wI))) * 100
                        End If
                        wChShiyouTime(G_GroupCh(G_SelectNo, wI)) += G_EcoShiyouTimeSec(G_GroupCh(G_SelectNo, wI), Val(G_SelectM), Val(G_SelectD), wH, wLs)
                        wChSeigyoTime(G_GroupCh(G_SelectNo, wI)) += G_EcoSeigyoTimeSec(G_GroupCh(G_SelectNo, wI), Val(G_SelectM), Val(G_SelectD), wH, wLs)
                        wChTeishiTime(G_GroupCh(G_SelectNo, wI)) += G_EcoTeishiTimeSec(G_GroupCh(G_SelectNo, wI), Val(G_SelectM), Val(G_SelectD), wH, wLs)
                    Next
                ElseIf G_SelectLevel = 2 Then
                    ' Level 2 adds only to the totals. No channel name is set, so the grid ends
                    ' with zero rows.
                    wCount = wCount + 1
                    wShiyouSum += G_EcoShiyouDenryokuVal(G_SelectNo, Val(G_SelectM), Val(G_SelectD), wH, wLs)
                    wSeigyoSum += G_EcoSeigyoDenryokuVal(G_SelectNo, Val(G_SelectM), Val(G_SelectD), wH, wLs)
                    wShiyouTime += G_EcoShiyouTimeSec(G_SelectNo, Val(G_SelectM), Val(G_SelectD), wH, wLs)
                    wSeigyoTime += G_EcoSeigyoTimeSec(G_SelectNo, Val(G_SelectM), Val(G_SelectD), wH, wLs)
                    wTeishiTime += G_EcoTeishiTimeSec(G_SelectNo, Val(G_SelectM), Val(G_SelectD), wH, wLs)
                End If
            Next
        Next

        ' At level 1 with an empty group, wCount stays 0 and the previous top-menu texts stay in
        ' place.
        If wCount > 0 Then
            G_EcoDyspShouhiVal = DoCalcRoundToStr(wShiyouSum)
            G_EcoDyspSeigyoVal = DoCalcRoundToStr(wSeigyoSum)

            If wShiyouSum + wSeigyoSum = 0 Then
                wRitu = 0
            Else
                wRitu = wSeigyoSum / (wShiyouSum + wSeigyoSum) * 100
            End If

            G_EcoDyspSeigyoRitu = DoCalcRoundToStr(wRitu)
            ' Times are shown as "H:MM" or whole minutes through DoCngSecToMin, which drops
            ' seconds.
            G_EcoDyspKadouTime = DoCngSecToMin(CInt(wShiyouTime))
            G_EcoDyspSeigyoTime = DoCngSecToMin(CInt(wSeigyoTime))
            G_EcoDyspTeishiTime = DoCngSecToMin(CInt(wTeishiTime))

            wRow = 0
            ' Rows are packed from 1 in channel order. Rows beyond the new count keep old content
            ' unless DoEcDataInit cleared them first.
            For wU = 1 To 99
                If wChName(wU) <> "" Then
                    wRow = wRow + 1
                    G_EcoDyspgrEcoData(wRow, 1) = wChName(wU)
                    G_EcoDyspgrEcoData(wRow, 2) = DoCalcRoundToStr(wChShiyou(wU))
                    G_EcoDyspgrEcoData(wRow, 3) = DoCalcRoundToStr(wChSeigyo(wU))
                    G_EcoDyspgrEcoData(wRow, 4) = DoCalcRoundToStr(wChRitu(wU))
                    G_EcoDyspgrEcoData(wRow, 5) = DoCngSecToMin(CInt(wChShiyouTime(wU)))
                    G_EcoDyspgrEcoData(wRow, 6) = DoCngSecToMin(CInt(wChSeigyoTime(wU)))
                    G_EcoDyspgrEcoData(wRow, 7) = DoCngSecToMin(CInt(wChTeishiTime(wU)))
                End If
            Next
            G_EcoDyspgrEcoDataCount = wRow
        End If
    End Sub

#End Region

#End Region

End Module
