' Holds program-wide state that forms share, filled at startup from SYSTEM.INI in the program's
' own folder. Init must run before any of these values are read. It sets the program folder,
' starts logging under the given name, then loads the INI values, whose path depends on that
' folder.
Imports KSPFILEIO1

Module ModZIPOperationMain
    Public G_MyPath As String

    'Max line in List box
    Public Const GC_MAXLINE_LISTBOX As Integer = 1000
    ''' <summary>
    ''' Overwritten by InitDefault from MAXLINE_LISTBOX and clamped there to 10..5000.
    ''' </summary>
    Public G_MaxLine_Listbox As Integer = GC_MAXLINE_LISTBOX

    Public G_WinMaximizeFlag As Integer = 0      '1:Maxmum 
    Public G_TopMost As Integer = 0 '1:Topmost
    Public G_PosX_Adjust As Integer = 0
    Public G_PosY_Adjust As Integer = 0

    Public GC_INIFILE As String = "SYSTEM.INI"

    Public G_Debug As Integer = 0
    Public G_Debug2 As Integer = 0

    Public G_MYSCREENTYPE As Integer = 1


    'For Global Objects
    Public G_IF_ConfirmAuto As Integer = 0

    'For FrmMessageBox
    Public G_MSGBOX_Type As Integer = 1     '1:OK 2:OK or NO
    Public G_IF_Msg As String = ""
    Public G_IF_SUBFORMRESULT As Integer = 0
    Public G_MyIcon As Icon
    Public G_Language As Integer = 0        '0:日本語 1:英語

    Public G_ResultDisp As String = ""

    Public G_ProcMsg As String = ""


    Public Sub Init(strLogName As String)

        ' Must be set before InitDefault runs, because the INI path is built from it.
        G_MyPath = KSPMyAppDir()

        KSPLoggingInit_WithMainName(strLogName)

        InitDefault()

    End Sub

    Private Sub InitDefault()

        Dim strPath As String = G_MyPath & "\" & GC_INIFILE

        'SYSTEM
        Dim strSection As String = "SYSTEM"
        G_MyLOGLevelNow = Val(KSPDoGetIniString(strSection, "LogLevel", "5", strPath))
        G_WinMaximizeFlag = Val(KSPDoGetIniString(strSection, "DISPMAX", "1", strPath))
        G_MaxLine_Listbox = Val(KSPDoGetIniString(strSection, "MAXLINE_LISTBOX", GC_MAXLINE_LISTBOX.ToString, strPath))
        ' A non-numeric entry makes Val return 0, so the limit becomes 10, as an entry of 3 would.
        If G_MaxLine_Listbox < 10 Then G_MaxLine_Listbox = 10
        If G_MaxLine_Listbox > 5000 Then G_MaxLine_Listbox = 5000

        'Screen Type
        G_MYSCREENTYPE = Val(KSPDoGetIniString("SCREEN", "SCREEN", G_MYSCREENTYPE.ToString, strPath))

        Dim strSection_Debug As String = "DEBUG"
        G_Debug = Val(KSPDoGetIniString(strSection_Debug, "DEBUG", G_Debug.ToString, strPath))
        G_Debug2 = Val(KSPDoGetIniString(strSection_Debug, "DEBUG2", G_Debug2.ToString, strPath))

    End Sub

    Public Sub DoCenterForm(ByRef Fm As Form)
        KSPCenterForm(Fm)
    End Sub

End Module
