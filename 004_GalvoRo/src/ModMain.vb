' Holds the program's shared settings as public module fields and loads them from several
' ini-style files under the program folder when Init runs. It also saves chosen groups back, moves
' forms on screen, filters typed characters and works out the previous month. Init must run before
' anything reads the settings, because it sets G_MyPath and every reader and saver builds its file
' path from it. Each reader passes the field's current value as the fallback, so the initial value
' in a declaration is the setting's default. Each saver writes the same section and key names that
' the matching reader uses.
Option Strict Off
Option Explicit On

Module ModMain
    Public G_SpecialVersion As String = ""
    Public G_CompanyName As String = ""
    Public G_Preview As Integer = 1
    Public Const GC_MAXLINE_LISTBOX As Integer = 1000
    ''' <summary>
    ''' Starts at GC_MAXLINE_LISTBOX. InitDefault then replaces it with the MAXLINE_LISTBOX value
    ''' and keeps it within 10 to 5000.
    ''' </summary>
    Public G_MaxLine_Listbox As Integer = GC_MAXLINE_LISTBOX
    Public G_WinMaximizeFlag As Integer = 0
    Public G_CommScreenView As Integer = 0
    Public G_DispKOKISts As Integer = 0
    Public G_TemperatureOption As Integer = 1
    Public G_DataFormat As Integer = 1   '0=旧　1=新
    Public G_NewFormatCommentCnt As Integer = 1
    Public G_TopMost As Integer = 0
    Public G_PosX_Adjust As Integer = 0
    Public G_PosY_Adjust As Integer = 0
    Public Const GC_MAX_QUEUE As Integer = 1024
    Public Const GC_MAX_QUEUE_UDP As Integer = 4

    Public Const GC_START_MSG As String = "Start."
    Public Const GC_END_MSG As String = "End."
    Public Const GC_PROGRAM_TITLE As String = "地下タンク管理システム"
    ''' <summary>
    ''' These file names are plain fields, not constants. Each reader and saver joins one to
    ''' G_MyPath with a backslash, so a change made here before Init runs takes effect.
    ''' </summary>
    Public GC_INIFILECUSTOM As String = "CUSTOM.ini"
    Public GC_INIFILE As String = "DemandWatch.ini"
    Public GC_INIFILEOP As String = "DemandWatchOP.ini"
    Public GC_INIFILECOMPANYNAME As String = "Company.ini"
    Public Const GC_INIFILE_DATAFORMAT As String = "DATAFORMAT.ini"
    ''' <summary>
    ''' The base settings ([BASEINF]) are kept where the savers of FrmBaseInfSet write them.
    ''' </summary>
    Public Const GC_INIFILE_BASEINF As String = "EcoViewer_System.ini"
    Public G_Debug1 As Integer = 0
    Public G_Debug2 As Integer = 0
    Public G_Debug3 As Integer = 0
    Public G_SimulationMode As Integer = 0
    Public G_MYSCREENTYPE As Integer = 1
    Public G_MYSCREENBACKCOLORFLAG As Integer = 0
    ''' <summary>
    ''' Stays Nothing until Init runs. In VB, joining Nothing with "\" &amp; name gives "\name", so
    ''' a reader called before Init would look in the root of the current drive.
    ''' </summary>
    Public G_MyPath As String
    Public G_FileCodeType As String = "shift-jis"       '2018/04/18 add
    Public G_UseEcoDataFilter As Integer = 0
    Public G_PNL_MAIN_ADJTOP As Integer = 0

    ''' <summary>
    ''' Default pen colours, written as "R,G,B" text in the same form that DoGetRGBfromSTR parses
    ''' and DoRetRGBStr writes. Val ignores the spaces after the commas.
    ''' </summary>
    Private Loc_DefCOL As String = "255,255,255"
    Private Loc_DefCOL_DEMAND As String = "210, 210, 0"
    Private Loc_DefCOL_YOSOKU As String = "0, 0, 210"


    ''' <summary>
    ''' Startup entry point: it fixes the program folder, starts logging under strLogName and then
    ''' loads every settings group. Call it once, before any form reads the G_ fields.
    ''' </summary>
    Public Sub Init(ByVal strLogName As String)


        ' Must come first. Every reader below builds its path from G_MyPath.
        G_MyPath = KSPMyAppDir()
        KSPLoggingInit_WithMainName(strLogName)
        '初期値をセットする
        InitDefault()
        ' Reads the panel's vertical offset from DISPLAY.TXT, a separate file from the main ini.
        InitPNLMAINADJLOC()
        '初期値をセットする
        InitDefaultOP()
        ' Loads the special version text from SPVER.TXT. Without that file, G_SpecialVersion keeps
        ' its empty default.
        InitSPVERNo()
        InitDefaultCUSTOM()
        InitDefault_DataCompatible()

        DoReadKOKIExistFlag()
        DoReadONDOKOKIExistFlag()
        DoReadNumKOKIinOYAKI()
        DoReadOYAKIPULSECONST()
        DoReadChartIni()

        '初期値をセットする
        InitDefaultCompanyName()

        DoReadJUNJOControl()
        DoReadKUUCHOUKIControl()
        DoReadKEIHOUControl()
    End Sub

    ''' <summary>
    ''' Reads PANELMAIN/ADJTOP. Val turns missing or non-numeric text into 0, and "12px" into 12.
    ''' </summary>
    Private Sub InitPNLMAINADJLOC()
        Dim sFILE, sAPP, sKEY, sWRK As String
        Dim s As String

        sFILE = G_MyPath & "\DISPLAY.TXT"
        '---------------------------------------------------------------------------------------------------
        sAPP = "PANELMAIN"
        sKEY = "ADJTOP"
        sWRK = KSPDoGetIniString(sAPP, sKEY, G_PNL_MAIN_ADJTOP.ToString, sFILE)
        G_PNL_MAIN_ADJTOP = Val(sWRK)
        '---------------------------------------------------------------------------------------------------
    End Sub

    Private Sub InitSPVERNo()
        Dim sFILE, sAPP, sKEY, sWRK As String
        Dim s As String

        sFILE = G_MyPath & "\SPVER.TXT"
        '---------------------------------------------------------------------------------------------------
        sAPP = "VERSION"
        sKEY = "SPVER"
        sWRK = KSPDoGetIniString(sAPP, sKEY, G_SpecialVersion, sFILE)
        G_SpecialVersion = sWRK
        '---------------------------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Reads the main ini, DemandWatch.ini, by default. For the BASEINF group only it switches to
    ''' GC_INIFILE_BASEINF, then switches back before reading SCREEN, GRAPH, SIMULATION and DEBUG.
    ''' Several values are squeezed into fixed ranges as they are read.
    ''' </summary>
    Private Sub InitDefault()
        Dim sFILE, sAPP, sKEY, sWRK As String

        sFILE = G_MyPath & "\" & GC_INIFILE

        '---------------------------------------------------------------------------------------------------
        sAPP = "SYSTEM"
        sKEY = "LogLevel"
        sWRK = KSPDoGetIniString(sAPP, sKEY, "5", sFILE)
        ' The level is read only after KSPLoggingInit_WithMainName has run in Init, so logging is
        ' already active before this value takes effect.
        G_MyLOGLevelNow = Val(sWRK)
        '---------------------------------------------------------------------------------------------------
        sAPP = "SYSTEM"
        sKEY = "DISPMAX"
        sWRK = KSPDoGetIniString(sAPP, sKEY, "1", sFILE)
        G_WinMaximizeFlag = Val(sWRK)
        '---------------------------------------------------------------------------------------------------
        sAPP = "SYSTEM"
        sKEY = "MAXLINE_LISTBOX"
        sWRK = KSPDoGetIniString(sAPP, sKEY, GC_MAXLINE_LISTBOX.ToString, sFILE)
        G_MaxLine_Listbox = Val(sWRK)
        ' Clamps the list length: 3 becomes 10, 20000 becomes 5000, and unreadable text, which Val
        ' turns into 0, becomes 10.
        If G_MaxLine_Listbox < 10 Then G_MaxLine_Listbox = 10
        If G_MaxLine_Listbox > 5000 Then G_MaxLine_Listbox = 5000
        '---------------------------------------------------------------------------------------------------
        sAPP = "SYSTEM"
        sKEY = "COMMSCREENVIEW"
        sWRK = KSPDoGetIniString(sAPP, sKEY, G_CommScreenView.ToString, sFILE)
        G_CommScreenView = Val(sWRK)
        '---------------------------------------------------------------------------------------------------
        sAPP = "SYSTEM"
        sKEY = "DISPKOKISTS"
        sWRK = KSPDoGetIniString(sAPP, sKEY, G_DispKOKISts.ToString, sFILE)
        G_DispKOKISts = Val(sWRK)
        '---------------------------------------------------------------------------------------------------
        sAPP = "SYSTEM"
        sKEY = "TEMPOPTION"
        sWRK = KSPDoGetIniString2(sAPP, sKEY, G_TemperatureOption.ToString, sFILE)
        G_TemperatureOption = Val(sWRK)
        ' Any non-zero value, such as 2 or -1, becomes 1, so the option is strictly 0 or 1.
        If G_TemperatureOption <> 0 Then G_TemperatureOption = 1
        '---------------------------------------------------------------------------------------------------
        sAPP = "SYSTEM"
        sKEY = "DEMAND4CHECK"
        sWRK = KSPDoGetIniString2(sAPP, sKEY, G_UseDemand4Check.ToString, sFILE)
        G_UseDemand4Check = Val(sWRK)
        '---------------------------------------------------------------------------------------------------
        sAPP = "SYSTEM"
        sKEY = "USEECODATAFILTER"
        sWRK = KSPDoGetIniString2(sAPP, sKEY, G_UseEcoDataFilter.ToString, sFILE)
        G_UseEcoDataFilter = Val(sWRK)

        '---------------------------------------------------------------------------------------------------
        sFILE = G_MyPath & "\" & GC_INIFILE_BASEINF
        sAPP = "BASEINF"
        sKEY = "POWERFACTOR"
        sWRK = KSPDoGetIniString(sAPP, sKEY, G_RIKIRITU.ToString, sFILE)
        G_RIKIRITU = sWRK
        G_PowerRate = G_RIKIRITU / 100

        sKEY = "DEMANDMAX"
        sWRK = KSPDoGetIniString(sAPP, sKEY, G_DemandMax.ToString, sFILE)
        G_DemandMax = Val(sWRK)

        sKEY = "LASTDAYAUTOREAD"
        sWRK = KSPDoGetIniString(sAPP, sKEY, G_LastDayAutoRecv.ToString, sFILE)
        G_LastDayAutoRecv = Val(sWRK)
        If G_LastDayAutoRecv <> 0 Then G_LastDayAutoRecv = 1

        sKEY = "LASTDAYREADHOUR"
        sWRK = KSPDoGetIniString(sAPP, sKEY, G_LastDayAutoHOUR.ToString, sFILE)
        G_LastDayAutoHOUR = Val(sWRK)
        ' An hour above 23 falls back to 0, so 24 becomes 0.
        If G_LastDayAutoHOUR > 23 Then G_LastDayAutoHOUR = 0

        sKEY = "LASTDAYREADMINUTE"
        sWRK = KSPDoGetIniString(sAPP, sKEY, G_LastDayAutoMINU.ToString, sFILE)
        G_LastDayAutoMINU = Val(sWRK)
        ' A minute above 59 falls back to 15, not 0, so 75 becomes 15.
        If G_LastDayAutoMINU > 59 Then G_LastDayAutoMINU = 15

        sKEY = "LASTMONTHAUTOREAD"
        sWRK = KSPDoGetIniString(sAPP, sKEY, G_LastMonthAutoRecv.ToString, sFILE)
        G_LastMonthAutoRecv = Val(sWRK)
        If G_LastMonthAutoRecv <> 0 Then G_LastMonthAutoRecv = 1

        sKEY = "AUTOCONNECT"
        sWRK = KSPDoGetIniString(sAPP, sKEY, G_AutoConnect.ToString, sFILE)
        G_AutoConnect = Val(sWRK)
        If G_AutoConnect <> 0 Then G_AutoConnect = 1


        sKEY = "MONTHLYMAIL"
        sWRK = KSPDoGetIniString(sAPP, sKEY, G_MonthlyMail.ToString, sFILE)
        G_MonthlyMail = Val(sWRK)
        If G_MonthlyMail <> 0 Then G_MonthlyMail = 1

        sKEY = "MAILSENDOPTION"
        sWRK = KSPDoGetIniString2(sAPP, sKEY, G_MailSendOption.ToString, sFILE)
        G_MailSendOption = Val(sWRK)
        If G_MailSendOption <> 0 Then G_MailSendOption = 1

        sKEY = "ALARMMAIL"
        sWRK = KSPDoGetIniString2(sAPP, sKEY, G_AlarmMail.ToString, sFILE)
        G_AlarmMail = Val(sWRK)
        If G_AlarmMail <> 0 Then G_AlarmMail = 1


        sKEY = "LANONOFF"
        sWRK = KSPDoGetIniString2(sAPP, sKEY, G_LANModeOnOff.ToString, sFILE)
        G_LANModeOnOff = Val(sWRK)
        If G_LANModeOnOff <> 0 Then G_LANModeOnOff = 1

        sKEY = "AUTODISCONNHOUR"
        sWRK = KSPDoGetIniString(sAPP, sKEY, G_AutoDisConnHOUR.ToString, sFILE)
        G_AutoDisConnHOUR = Val(sWRK)

        sKEY = "AUTODISCONNMINU"
        sWRK = KSPDoGetIniString(sAPP, sKEY, G_AutoDisConnMINU.ToString, sFILE)
        G_AutoDisConnMINU = Val(sWRK)

        sKEY = "AUTOCONNECTHOUR"
        sWRK = KSPDoGetIniString(sAPP, sKEY, G_AutoConnectHOUR.ToString, sFILE)
        G_AutoConnectHOUR = Val(sWRK)
        sKEY = "AUTOCONNECTMINU"
        sWRK = KSPDoGetIniString(sAPP, sKEY, G_AutoConnectMINU.ToString, sFILE)
        G_AutoConnectMINU = Val(sWRK)

        ' The four connect and disconnect times are checked only after all four are read. Each
        ' accepts 0 to 99, so 99 stays 99 and 100 or -1 becomes 0.
        If G_AutoDisConnHOUR < 0 Or G_AutoDisConnHOUR > 99 Then G_AutoDisConnHOUR = 0
        If G_AutoDisConnMINU < 0 Or G_AutoDisConnMINU > 99 Then G_AutoDisConnMINU = 0
        If G_AutoConnectHOUR < 0 Or G_AutoConnectHOUR > 99 Then G_AutoConnectHOUR = 0
        If G_AutoConnectMINU < 0 Or G_AutoConnectMINU > 99 Then G_AutoConnectMINU = 0
        ' Switches back to the main ini. Without this line, the SCREEN, GRAPH, SIMULATION and
        ' DEBUG keys below would be read from the base settings file.
        sFILE = G_MyPath & "\" & GC_INIFILE

        '---------------------------------------------------------------------------------------------------
        sAPP = "SCREEN"
        sKEY = "SCREEN"
        sWRK = KSPDoGetIniString(sAPP, sKEY, G_MYSCREENTYPE.ToString, sFILE)
        G_MYSCREENTYPE = Val(sWRK)
        '---------------------------------------------------------------------------------------------------
        sAPP = "SCREEN"
        sKEY = "SCREENBACKCOLORFLAG"
        sWRK = KSPDoGetIniString(sAPP, sKEY, G_MYSCREENBACKCOLORFLAG.ToString, sFILE)
        G_MYSCREENBACKCOLORFLAG = Val(sWRK)
        '---------------------------------------------------------------------------------------------------
        sAPP = "GRAPH"
        sKEY = "DMDSCALE"
        sWRK = KSPDoGetIniString(sAPP, sKEY, G_Graph1Scale.ToString, sFILE)
        G_Graph1Scale = Val(sWRK)
        '---------------------------------------------------------------------------------------------------
        sAPP = "SIMULATION"
        sKEY = "MODE"
        sWRK = KSPDoGetIniString(sAPP, sKEY, G_SimulationMode.ToString, sFILE)
        G_SimulationMode = Val(sWRK)
        '---------------------------------------------------------------------------------------------------
        sAPP = "DEBUG"
        sKEY = "DEBUG"
        sWRK = KSPDoGetIniString(sAPP, sKEY, G_Debug1.ToString, sFILE)
        G_Debug1 = Val(sWRK)
        sKEY = "DEBUG2"
        sWRK = KSPDoGetIniString(sAPP, sKEY, G_Debug2.ToString, sFILE)
        G_Debug2 = Val(sWRK)
        sKEY = "DEBUG3"
        sWRK = KSPDoGetIniString(sAPP, sKEY, G_Debug3.ToString, sFILE)
        G_Debug3 = Val(sWRK)
        '---------------------------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Reads the USEMAIL and USEAUTOCOLLECT overrides from DemandWatchOP.ini. Only USEMAIL has a
    ''' matching saver, DoSaveUseMailForce.
    ''' </summary>
    Private Sub InitDefaultOP()
        Dim sFILE, sAPP, sKEY, sWRK As String

        sFILE = G_MyPath & "\" & GC_INIFILEOP

        '---------------------------------------------------------------------------------------------------
        sAPP = "SYSTEM"
        sKEY = "USEMAIL"
        sWRK = KSPDoGetIniString2(sAPP, sKEY, G_UseMail_force.ToString, sFILE)
        G_UseMail_force = Val(sWRK)
        '---------------------------------------------------------------------------------------------------
        sKEY = "USEAUTOCOLLECT"
        sWRK = KSPDoGetIniString2(sAPP, sKEY, G_UseAutoCollect_force.ToString, sFILE)
        G_UseAutoCollect_force = Val(sWRK)
        '---------------------------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Writes back just USEMAIL to the same file and section that InitDefaultOP reads.
    ''' </summary>
    Public Sub DoSaveUseMailForce()
        Dim sFILE, sAPP, sKEY As String

        sFILE = G_MyPath & "\" & GC_INIFILEOP

        '---------------------------------------------------------------------------------------------------
        sAPP = "SYSTEM"
        sKEY = "USEMAIL"
        KSPDoSetIniString(sAPP, sKEY, G_UseMail_force.ToString, sFILE)
    End Sub

    ''' <summary>
    ''' Runs late in Init, after the CUSTOM and data format readers. G_CompanyName keeps its empty
    ''' default when the key yields the fallback.
    ''' </summary>
    Private Sub InitDefaultCompanyName()
        Dim sFILE, sAPP, sKEY, sWRK As String

        sFILE = G_MyPath & "\" & GC_INIFILECOMPANYNAME

        '---------------------------------------------------------------------------------------------------
        sAPP = "COMPANY"
        sKEY = "NAME"
        sWRK = KSPDoGetIniString2(sAPP, sKEY, G_CompanyName, sFILE)
        G_CompanyName = sWRK
        '---------------------------------------------------------------------------------------------------
    End Sub


    ''' <summary>
    ''' Loads the screen layout, background pictures, line widths and pen colours from CUSTOM.ini.
    ''' Each colour is stored as "R,G,B" text and turned into a Color through DoGetRGBfromSTR.
    ''' SaveCUSTOMINI writes every key read here, under the same names.
    ''' </summary>
    Private Sub InitDefaultCUSTOM()
        Dim sFILE, sAPP, sKEY, sWRK As String
        ' The R, G and B parts are reused for every colour. Each DoGetRGBfromSTR call overwrites
        ' all three before the next FromArgb.
        Dim fR, fG, fB As Integer

        sFILE = G_MyPath & "\" & GC_INIFILECUSTOM

        '---------------------------------------------------------------------------------------------------
        sAPP = "SCREEN"
        sKEY = "SCREENTYPE"
        sWRK = KSPDoGetIniString(sAPP, sKEY, G_GamenType.ToString, sFILE)
        G_GamenType = Val(sWRK)
        '---------------------------------------------------------------------------------------------------
        sKEY = "SCREENTYPENEW"
        sWRK = KSPDoGetIniString(sAPP, sKEY, G_GamenTypeNew.ToString, sFILE)
        G_GamenTypeNew = Val(sWRK)
        '---------------------------------------------------------------------------------------------------
        sKEY = "DISPCALENDAR"
        sWRK = KSPDoGetIniString(sAPP, sKEY, G_CalendarShow.ToString, sFILE)
        G_CalendarShow = Val(sWRK)
        '---------------------------------------------------------------------------------------------------
        sKEY = "BACKPIC"
        sWRK = KSPDoGetIniString(sAPP, sKEY, G_GamenBackJpg, sFILE)
        G_GamenBackJpg = sWRK

        ' Reads one picture name per month from BACKPICMONTH01 to BACKPICMONTH12. The "00" format
        ' pads the number, so i = 3 gives BACKPICMONTH03. Only slots 1 to 12 of the array are
        ' used.
        For i = 1 To 12
            sKEY = "BACKPICMONTH" & i.ToString("00")
            sWRK = KSPDoGetIniString2(sAPP, sKEY, G_GamenBackPicJpg_Month(i), sFILE)
            G_GamenBackPicJpg_Month(i) = sWRK
        Next
        '---------------------------------------------------------------------------------------------------
        sKEY = "COMPANYETC"
        sWRK = KSPDoGetIniString2(sAPP, sKEY, G_CompanyEtc, sFILE)
        G_CompanyEtc = sWRK
        '---------------------------------------------------------------------------------------------------
        sKEY = "WAKUHABA"
        sWRK = KSPDoGetIniString2(sAPP, sKEY, G_SCREENTYPE1_WAKUWIDTH.ToString, sFILE)
        G_SCREENTYPE1_WAKUWIDTH = Val(sWRK)
        '---------------------------------------------------------------------------------------------------
        sKEY = "DMPENHABA"
        sWRK = KSPDoGetIniString2(sAPP, sKEY, G_WIDTH_DMPen.ToString, sFILE)
        G_WIDTH_DMPen = Val(sWRK)
        '---------------------------------------------------------------------------------------------------
        sKEY = "YSPENHABA"
        sWRK = KSPDoGetIniString2(sAPP, sKEY, G_WIDTH_YSPen.ToString, sFILE)
        G_WIDTH_YSPen = Val(sWRK)

        '---------------------------------------------------------------------------------------------------
        sKEY = "PENCOLOR_AREAWAKU"
        sWRK = KSPDoGetIniString2(sAPP, sKEY, Loc_DefCOL, sFILE)
        DoGetRGBfromSTR(fR, fG, fB, sWRK)
        ' Color.FromArgb throws when a part is outside 0 to 255. A stored "300,0,0" therefore
        ' stops the reading of the remaining CUSTOM keys.
        G_SCREENTYPE1_COL_AREAWAKUPEN = Color.FromArgb(fR, fG, fB)


        sKEY = "PENCOLOR_WAKU"
        sWRK = KSPDoGetIniString2(sAPP, sKEY, Loc_DefCOL, sFILE)
        DoGetRGBfromSTR(fR, fG, fB, sWRK)
        G_SCREENTYPE1_COL_WAKUPEN = Color.FromArgb(fR, fG, fB)

        sKEY = "PENCOLOR_HASEN"
        sWRK = KSPDoGetIniString2(sAPP, sKEY, Loc_DefCOL, sFILE)
        DoGetRGBfromSTR(fR, fG, fB, sWRK)
        G_SCREENTYPE1_COL_HASENPEN = Color.FromArgb(fR, fG, fB)

        sKEY = "PENCOLOR_DRAWLINE"
        sWRK = KSPDoGetIniString2(sAPP, sKEY, Loc_DefCOL, sFILE)
        DoGetRGBfromSTR(fR, fG, fB, sWRK)
        G_SCREENTYPE1_COL_DRAWLINEPEN = Color.FromArgb(fR, fG, fB)

        sKEY = "PENCOLOR_DRAWCHAR"
        sWRK = KSPDoGetIniString2(sAPP, sKEY, Loc_DefCOL, sFILE)
        DoGetRGBfromSTR(fR, fG, fB, sWRK)
        G_SCREENTYPE1_COL_DRAWCHARPEN = Color.FromArgb(fR, fG, fB)
        '---------------------------------------------------------------------------------------------------
        sKEY = "PENCOLOR_DEMAND"
        sWRK = KSPDoGetIniString2(sAPP, sKEY, Loc_DefCOL_DEMAND, sFILE)
        DoGetRGBfromSTR(fR, fG, fB, sWRK)
        G_COL_DMPen = Color.FromArgb(fR, fG, fB)
        '---------------------------------------------------------------------------------------------------
        sKEY = "PENCOLOR_YOSOKU"
        sWRK = KSPDoGetIniString2(sAPP, sKEY, Loc_DefCOL_YOSOKU, sFILE)
        DoGetRGBfromSTR(fR, fG, fB, sWRK)
        G_COL_YSPen = Color.FromArgb(fR, fG, fB)
        '---------------------------------------------------------------------------------------------------
        sKEY = "COMPANYETCCOLOR"
        ' The stored text for this colour is kept in G_CompanyEtcColorS as well as being turned
        ' into G_CompanyEtcCOL. The current text serves as the fallback.
        sWRK = G_CompanyEtcColorS
        sWRK = KSPDoGetIniString2(sAPP, sKEY, sWRK, sFILE)
        G_CompanyEtcColorS = sWRK
        DoGetRGBfromSTR(fR, fG, fB, G_CompanyEtcColorS)
        G_CompanyEtcCOL = Color.FromArgb(fR, fG, fB)
        '---------------------------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Splits comma text into three numbers. It passes the one cursor lPtr, starting at 1, to
    ''' KspGetField once per part, and Val turns each field into a number, so "210, 210, 0" gives
    ''' 210, 210 and 0. Where a part is missing, Val of the empty text gives 0.
    ''' </summary>
    Private Sub DoGetRGBfromSTR(ByRef intR As Integer, ByRef intG As Integer, ByRef intB As Integer, ByRef sWRK As String)
        Dim lPtr As Integer

        lPtr = 1
        intR = Val(KspGetField(lPtr, sWRK))
        intG = Val(KspGetField(lPtr, sWRK))
        intB = Val(KspGetField(lPtr, sWRK))

    End Sub

    ''' <summary>
    ''' Builds the "R,G,B" text that DoGetRGBfromSTR reads back. A colour of 210, 210, 0 gives
    ''' "210,210,0". The alpha part is dropped, so every colour reloads as opaque.
    ''' </summary>
    Private Function DoRetRGBStr(ByVal colMYCOL As System.Drawing.Color) As String

        Dim rR, rG, rB As Integer
        Dim s As String

        rR = colMYCOL.R
        rG = colMYCOL.G
        rB = colMYCOL.B

        DoRetRGBStr = rR.ToString & "," & rG.ToString & "," & rB.ToString

    End Function


    ''' <summary>
    ''' Writes every CUSTOM.ini key that InitDefaultCUSTOM reads, in the same order, so the values
    ''' stored in the G_ fields come back after a restart. Colours go through DoRetRGBStr.
    ''' </summary>
    Public Sub SaveCUSTOMINI()
        Dim sFILE, sAPP, sKEY, sWRK As String

        sFILE = G_MyPath & "\" & GC_INIFILECUSTOM

        '---------------------------------------------------------------------------------------------------
        sAPP = "SCREEN"
        sKEY = "SCREENTYPE"
        sWRK = G_GamenType.ToString
        KSPDoSetIniString(sAPP, sKEY, sWRK, sFILE)
        '---------------------------------------------------------------------------------------------------
        sKEY = "SCREENTYPENEW"
        sWRK = G_GamenTypeNew.ToString
        KSPDoSetIniString(sAPP, sKEY, sWRK, sFILE)
        '---------------------------------------------------------------------------------------------------
        sKEY = "DISPCALENDAR"
        sWRK = G_CalendarShow.ToString
        KSPDoSetIniString(sAPP, sKEY, sWRK, sFILE)
        '---------------------------------------------------------------------------------------------------
        sKEY = "BACKPIC"
        sWRK = G_GamenBackJpg
        KSPDoSetIniString(sAPP, sKEY, sWRK, sFILE)

        For i = 1 To 12
            sKEY = "BACKPICMONTH" & i.ToString("00")
            sWRK = G_GamenBackPicJpg_Month(i)
            KSPDoSetIniString(sAPP, sKEY, sWRK, sFILE)
        Next


        '---------------------------------------------------------------------------------------------------
        sKEY = "COMPANYETC"
        sWRK = G_CompanyEtc
        KSPDoSetIniString(sAPP, sKEY, sWRK, sFILE)
        '---------------------------------------------------------------------------------------------------
        sKEY = "WAKUHABA"
        sWRK = G_SCREENTYPE1_WAKUWIDTH.ToString
        KSPDoSetIniString(sAPP, sKEY, sWRK, sFILE)
        '---------------------------------------------------------------------------------------------------
        sKEY = "DMPENHABA"
        sWRK = G_WIDTH_DMPen.ToString
        KSPDoSetIniString(sAPP, sKEY, sWRK, sFILE)
        '---------------------------------------------------------------------------------------------------
        sKEY = "YSPENHABA"
        sWRK = G_WIDTH_YSPen.ToString
        KSPDoSetIniString(sAPP, sKEY, sWRK, sFILE)

        '---------------------------------------------------------------------------------------------------
        sKEY = "PENCOLOR_AREAWAKU"
        sWRK = DoRetRGBStr(G_SCREENTYPE1_COL_AREAWAKUPEN)
        KSPDoSetIniString(sAPP, sKEY, sWRK, sFILE)

        '---------------------------------------------------------------------------------------------------
        sKEY = "PENCOLOR_WAKU"
        sWRK = DoRetRGBStr(G_SCREENTYPE1_COL_WAKUPEN)
        KSPDoSetIniString(sAPP, sKEY, sWRK, sFILE)
        '---------------------------------------------------------------------------------------------------
        sKEY = "PENCOLOR_HASEN"
        sWRK = DoRetRGBStr(G_SCREENTYPE1_COL_HASENPEN)
        KSPDoSetIniString(sAPP, sKEY, sWRK, sFILE)
        '---------------------------------------------------------------------------------------------------
        sKEY = "PENCOLOR_DRAWLINE"
        sWRK = DoRetRGBStr(G_SCREENTYPE1_COL_DRAWLINEPEN)
        KSPDoSetIniString(sAPP, sKEY, sWRK, sFILE)
        '---------------------------------------------------------------------------------------------------
        sKEY = "PENCOLOR_DRAWCHAR"
        sWRK = DoRetRGBStr(G_SCREENTYPE1_COL_DRAWCHARPEN)
        KSPDoSetIniString(sAPP, sKEY, sWRK, sFILE)
        '---------------------------------------------------------------------------------------------------
        sKEY = "PENCOLOR_DEMAND"
        sWRK = DoRetRGBStr(G_COL_DMPen)
        KSPDoSetIniString(sAPP, sKEY, sWRK, sFILE)
        '---------------------------------------------------------------------------------------------------
        sKEY = "PENCOLOR_YOSOKU"
        sWRK = DoRetRGBStr(G_COL_YSPen)
        KSPDoSetIniString(sAPP, sKEY, sWRK, sFILE)
        '---------------------------------------------------------------------------------------------------
        sKEY = "COMPANYETCCOLOR"
        sWRK = DoRetRGBStr(G_CompanyEtcCOL)
        KSPDoSetIniString(sAPP, sKEY, sWRK, sFILE)
        '---------------------------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Reads DATAFORMAT and COMMENTCNT from DATAFORMAT.ini. G_DataFormat keeps its declared value
    ''' as the fallback.
    ''' </summary>
    Private Sub InitDefault_DataCompatible()
        Dim sFILE, sAPP, sKEY, sWRK As String

        sFILE = G_MyPath & "\" & GC_INIFILE_DATAFORMAT

        '---------------------------------------------------------------------------------------------------
        sAPP = "SYSTEM"
        sKEY = "DATAFORMAT"
        sWRK = KSPDoGetIniString(sAPP, sKEY, G_DataFormat.ToString, sFILE)
        G_DataFormat = Val(sWRK)
        '---------------------------------------------------------------------------------------------------
        sAPP = "SYSTEM"
        sKEY = "COMMENTCNT"
        sWRK = KSPDoGetIniString(sAPP, sKEY, G_NewFormatCommentCnt.ToString, sFILE)
        G_NewFormatCommentCnt = Val(sWRK)
        ' COMMENTCNT is kept within 1 to 100, but a value that is too large resets to 1 rather
        ' than 100, so 150 becomes 1 and 0 becomes 1.
        If G_NewFormatCommentCnt < 1 Then G_NewFormatCommentCnt = 1
        If G_NewFormatCommentCnt > 100 Then G_NewFormatCommentCnt = 1
        '---------------------------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Writes the fixed number 43 as SIMULATION/SIMULATIONCODE in the main ini. No reader in this
    ''' module reads that key.
    ''' </summary>
    Public Sub DoSaveEnableSendMailFlag()
        Dim sFILE, sAPP, sKEY As String
        Dim i As Integer

        sFILE = G_MyPath & "\" & GC_INIFILE

        '---------------------------------------------------------------------------------------------------
        sAPP = "SIMULATION"
        sKEY = "SIMULATIONCODE"
        i = 43
        KSPDoSetIniString(sAPP, sKEY, i.ToString, sFILE)
    End Sub

    ''' <summary>
    ''' The base settings FrmBaseInfSet edits beside those DoSaveRIKIRITU and DoSaveEtcBaseInf keep.
    ''' </summary>
    Public Sub DoSaveEtcBaseInf2()
        ' Saves the alarm mail flag and the four connect and disconnect times to the BASEINF
        ' section that InitDefault reads them from. The values are written unchecked, and
        ' InitDefault applies its range checks on the next start.
        Dim sFILE As String = G_MyPath & "\" & GC_INIFILE_BASEINF
        KSPDoSetIniString("BASEINF", "ALARMMAIL", G_AlarmMail.ToString, sFILE)
        KSPDoSetIniString("BASEINF", "AUTODISCONNHOUR", G_AutoDisConnHOUR.ToString, sFILE)
        KSPDoSetIniString("BASEINF", "AUTODISCONNMINU", G_AutoDisConnMINU.ToString, sFILE)
        KSPDoSetIniString("BASEINF", "AUTOCONNECTHOUR", G_AutoConnectHOUR.ToString, sFILE)
        KSPDoSetIniString("BASEINF", "AUTOCONNECTMINU", G_AutoConnectMINU.ToString, sFILE)
    End Sub

    ''' <summary>
    ''' Saves only the graph scale, to the same GRAPH/DMDSCALE key that InitDefault reads.
    ''' </summary>
    Public Sub DoSaveGraphParameter()
        Dim sFILE, sAPP, sKEY As String

        sFILE = G_MyPath & "\" & GC_INIFILE

        '---------------------------------------------------------------------------------------------------
        sAPP = "GRAPH"
        sKEY = "DMDSCALE"
        KSPDoSetIniString(sAPP, sKEY, G_Graph1Scale.ToString, sFILE)
    End Sub

    ''' <summary>
    ''' Hides the current form and shows the next one without blocking, so control returns at once.
    ''' The hidden form is not disposed. The result is always 0.
    ''' </summary>
    Public Function DoNextForm(ByVal fromFORM As System.Windows.Forms.Form, _
                               ByVal toFORM As System.Windows.Forms.Form) As Integer

        Dim kRET As Integer = 0

        fromFORM.Hide()

        kRET = DoFormModeless(toFORM)

        Return kRET
    End Function

    ''' <summary>
    ''' Closes and disposes the form, so the caller must not use it again. The result is always 0.
    ''' </summary>
    Public Function DoRetToMenuForm(ByVal myFORM As System.Windows.Forms.Form) As Integer
        Dim kRET As Integer = 0

        myFORM.Close()
        myFORM.Dispose()

        Return kRET
    End Function

    Public Function DoShowSubForm(ByVal frm1 As System.Windows.Forms.Form) As Integer

        Dim kRET As Integer = 0

        kRET = DoFormModal(frm1)

        Return kRET
    End Function

    ''' <summary>
    ''' ShowDialog blocks until the dialog closes. A form shown this way is not disposed
    ''' automatically when it closes, so Dispose follows here. A form passed in cannot be shown
    ''' again. The result is always 0.
    ''' </summary>
    Public Function DoFormModal(ByVal frm1 As System.Windows.Forms.Form) As Integer

        Dim kRET As Integer = 0

        frm1.ShowDialog()
        frm1.Dispose()

        Return kRET
    End Function

    Public Function DoFormModeless(ByVal frm1 As System.Windows.Forms.Form) As Integer

        Dim kRET As Integer = 0

        frm1.Show()

        Return kRET
    End Function

    ''' <summary>
    ''' Centres the form in the working area through DoSetCenterForm2.
    ''' </summary>
    Public Sub DoAdjustFormLocation(ByRef Fm As System.Windows.Forms.Form, _
                                    ByRef Pn As System.Windows.Forms.Panel)

        DoSetCenterForm2(Fm, Pn)
    End Sub

    ''' <summary>
    ''' Places the form at the bottom-right of the working area. A 1920 by 1040 working area with a
    ''' 400 by 300 form gives the location 1520, 740. The panel is placed as in DoSetCenterForm2.
    ''' </summary>
    Public Sub DoAdjustFormLocation2(ByRef Fm As System.Windows.Forms.Form, _
                                     ByRef Pn As System.Windows.Forms.Panel)
        Dim intWW As Integer
        Dim intWH As Integer

        intWW = System.Windows.Forms.SystemInformation.WorkingArea.Width
        intWH = System.Windows.Forms.SystemInformation.WorkingArea.Height

        With Fm
            .Location = New Point(intWW - Fm.Width, _
                                  intWH - Fm.Height)
            ' The panel is first centred and its top is then halved, so it sits a quarter of the
            ' spare height down. With a form 600 high and a panel 200 high, Top becomes 200 and
            ' then 100. "/" gives a Double that is rounded when stored.
            Pn.Top = (Fm.Height - Pn.Height) / 2
            Pn.Left = (Fm.Width - Pn.Width) / 2

            Pn.Top = Pn.Top / 2
            If G_TopMost <> 0 Then
                Fm.TopMost = True
            Else
                Fm.TopMost = False
            End If
        End With
    End Sub

    ''' <summary>
    ''' Centres the form in the working area using integer division, so (1920 - 801) \ 2 gives 559.
    ''' It then places the panel and applies the G_TopMost flag, as DoAdjustFormLocation2 does.
    ''' </summary>
    Private Sub DoSetCenterForm2(ByRef Fm As System.Windows.Forms.Form, _
                                 ByRef Pn As System.Windows.Forms.Panel)
        Dim intWW As Integer
        Dim intWH As Integer

        intWW = System.Windows.Forms.SystemInformation.WorkingArea.Width
        intWH = System.Windows.Forms.SystemInformation.WorkingArea.Height

        With Fm
            .Location = New Point((intWW - Fm.Width) \ 2, _
                                  (intWH - Fm.Height) \ 2)

            Pn.Top = (Fm.Height - Pn.Height) / 2
            Pn.Left = (Fm.Width - Pn.Width) / 2

            Pn.Top = Pn.Top / 2
            If G_TopMost <> 0 Then
                Fm.TopMost = True
            Else
                Fm.TopMost = False
            End If
        End With
    End Sub

    ''' <summary>
    ''' Fits the form to the primary screen's width and to its height less G_PosY_Adjust, using a
    ''' fixed single border. The panel and topmost handling match DoSetCenterForm2.
    ''' </summary>
    Private Sub DoSetCenterForm(ByRef Fm As System.Windows.Forms.Form, _
                                ByRef Pn As System.Windows.Forms.Panel)

        With Fm
            .FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
            .Top = G_PosX_Adjust
            .Left = G_PosY_Adjust
            .Width = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width
            .Height = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - G_PosY_Adjust
            Pn.Top = (Fm.Height - Pn.Height) / 2
            Pn.Left = (Fm.Width - Pn.Width) / 2

            Pn.Top = Pn.Top / 2
            If G_TopMost <> 0 Then
                Fm.TopMost = True
            Else
                Fm.TopMost = False
            End If
        End With


    End Sub

    ''' <summary>
    ''' Keystroke filter for whole numbers. A case with no body falls through to return the
    ''' character unchanged, and any other character gives vbNullChar.
    ''' </summary>
    Public Function fncCheckChrInt(ByVal c As Char) As Char
        Select Case c
            Case "0"c To "9"c  'Allow numeric
            Case Microsoft.VisualBasic.vbBack  'Allow control character
            Case ChrW(3), ChrW(22) 'Allow Copy / Paste
            Case Else
                Return vbNullChar
        End Select
        Return c
    End Function

    ''' <summary>
    ''' Accepts a digit only when some space-separated word in the tooltip text starts with it. A
    ''' tooltip of "1:Yes 2:No" lets 1 and 2 through and rejects 3. Full-width spaces count as
    ''' separators, and empty words from repeated spaces are skipped.
    ''' </summary>
    Public Function fncCheckChrToolTipText(ByVal c As Char, ByVal pstrToolTipText As String) As Char

        Dim i As Integer
        Dim sWRKS() As String

        Select Case c
            Case "0"c To "9"c  'Allow numeric
                sWRKS = pstrToolTipText.Replace("　", " ").Split(" ")
                For i = 0 To sWRKS.Length - 1
                    If sWRKS(i).Length > 0 Then
                        If sWRKS(i).Substring(0, 1) = c.ToString Then
                            Return c
                        End If
                    End If
                Next
                Return vbNullChar
            Case Microsoft.VisualBasic.vbBack  'Allow control character
            Case ChrW(3), ChrW(22) 'Allow Copy / Paste
            Case Else
                Return vbNullChar
        End Select
        Return c
    End Function

    ''' <summary>
    ''' Accepts digits and the point. Only the single typed character is checked, so the number of
    ''' points in the text is not limited here.
    ''' </summary>
    Public Function fncCheckChrSng(ByVal c As Char) As Char
        Select Case c
            Case "0"c To "9"c  'Allow numeric
            Case "."c  'Allow numeric
            Case Microsoft.VisualBasic.vbBack  'Allow control character
            Case ChrW(3), ChrW(22) 'Allow Copy / Paste
            Case Else
                Return vbNullChar
        End Select
        Return c
    End Function

    ''' <summary>
    ''' Accepts digits and the slash, which is enough to type a date such as 12/31.
    ''' </summary>
    Public Function fncCheckChrDay(ByVal c As Char) As Char
        Select Case c
            Case "0"c To "9"c  'Allow numeric
            Case "/"c  'Allow numeric
            Case Microsoft.VisualBasic.vbBack  'Allow control character
            Case ChrW(3), ChrW(22) 'Allow Copy / Paste
            Case Else
                Return vbNullChar
        End Select
        Return c
    End Function

    ''' <summary>
    ''' The order of the cases matters. The six rejected symbols lie inside the " " to "~" range, so
    ''' they must be tested before that range. Half-width katakana and the three listed half-width
    ''' marks also pass, while other characters, such as ､ and ･, get vbNullChar.
    ''' </summary>
    Public Function fncCheckChrHankaku(ByVal c As Char) As Char
        Select Case c
            Case "0"c To "9"c  'Allow numeric 48 to 57
            Case """"c, "&"c, "'"c, ">"c, "<"c, "?"c  'NG
                Return vbNullChar
            Case " "c To "~"c
                ' 32 to 126
            Case "ｦ"c To "ﾟ"c
                ' KATAKANA 65382 to 65439
            Case "｡"c, "｢"c, "｣"c 'MARU KAKKO OK
            Case Microsoft.VisualBasic.vbBack  'Allow control character
            Case ChrW(3), ChrW(22) 'Allow Copy / Paste
            Case Else
                Return vbNullChar
        End Select
        Return c  'Else 数字_記号_半角英字_控文字_仮名 
    End Function

    ''' <summary>
    ''' Lets everything through except the six symbols and the carriage return, so full-width text,
    ''' backspace and other control keys pass unchanged.
    ''' </summary>
    Public Function fncCheckChrZenkaku(ByVal c As Char) As Char
        Select Case c
            Case """"c, "&"c, "'"c, ">"c, "<"c, "?"c  'NG
                Return vbNullChar
            Case Microsoft.VisualBasic.vbCr
                Return vbNullChar
            Case Else
        End Select
        Return c  'Else 数字_記号_半角英字_控文字_仮名
    End Function

    ''' <summary>
    ''' Returns the previous month through both ByRef arguments. Month 5 of a year Y gives month 4
    ''' of Y, and month 1 of Y wraps to month 12 of Y - 1.
    ''' </summary>
    Public Sub DoRetZENGETU(ByRef intYYYY As Integer, ByRef intMM As Integer)

        intYYYY = Today.Year
        intMM = Today.Month
        intMM = intMM - 1
        If intMM < 1 Then
            intMM = 12
            intYYYY = intYYYY - 1
        End If
    End Sub
End Module
