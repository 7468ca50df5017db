Option Strict Off
Option Explicit On
''' <summary>
''' Shared VelmeLin connection and tag settings, readable from any form in the program.
''' </summary>
Partial Module ModVelmeLin

    Public G_BLU_GRPIP As String           '//VelmeLin GRPIPアドレス
    Public G_BLU_GRPUserInfo As String     '//VelmeLinログイン情報（ユーザ名称/タグ名称)
    Public G_BLU_TAGIP As String           '//VelmeLin グループタグIP(表示しない))
    Public G_BLU_Str_TagName As String     '//VelmeLin タグ名称
    Public G_BLU_Tag_DecPnt As Short       '//VelmeLin タグ少数点位置
    Public G_BLU_TagDataSU As Short        '//VelmeLin パラメータ数
    Public G_BLU_TagCPUNum As Short        '//VelmeLin パラメータCPU番号
    Public G_BLU_TagPelNum As Short        '//VelmeLin パラメータPEl番号
    Public G_BLU_MainDmd As Double         '//VelmeLin メイン目標デマンド
    ''' <summary>
    ''' VB array bounds are inclusive, so this holds ten entries, indices 0 to 9.
    ''' </summary>
    Public G_BLU_TagParam(9) As BLU_TAG_Param_Str        'VelmeLin TAG PARAM

    Public Const C_FLAG_OFF As Integer = 0
    Public Const C_FLAG_ON As Integer = 1
    Public Const C_MENUOPTIONS_USE As Integer = 1   '[SYSTEM] MENUOPT: graph and list menus shown
    Public Const C_OPTION_ENABLE As Integer = 1     '[SYSTEM] Debug: maintenance menu shown
    ''' <summary>
    ''' List types, as ClsGlaphView.DoSetListType and DoGetListName number them.
    ''' </summary>
    Public Const C_LIST_TYPE_DAY As Integer = 0
    Public Const C_LIST_TYPE_WEEK As Integer = 1
    Public Const C_LIST_TYPE_MONTH As Integer = 2
    Public Const C_LIST_TYPE_TEMP As Integer = 3
    Public G_MyDispListType As Integer = C_LIST_TYPE_DAY
    Public G_Use30 As Integer = 0                   '1: day graph in 30-minute bars
    Public G_ECO_Version As String = ""
    Public G_bBackColorTreeView As Color = System.Drawing.Color.FromArgb(64, 64, 64)

    ''' <summary>
    ''' Bunrui names as FrmMasBunrui saves them (DoSetBunrui: [Bunrui] NameNN).
    ''' </summary>
    Public Sub DoInitMasBunrui()
        For bi As Integer = 1 To GC_Bunrui_Max
            G_BunruiName(bi) = DoGetIniString2("Bunrui", "Name" + Format(bi, "00"), "", G_MyIniPath)
        Next
    End Sub

    ''' <summary>
    ''' The device link as FrmLANSet and the COM setting save it (PROTOCOL.INI [TCPIP], [RS232C]);
    ''' values not saved there stay as DoInitComSetting read them.
    ''' </summary>
    Public Sub DoReadProtocolComSetting()
        Dim sIni As String = G_MyPath & "\" & GC_PROTOCOL_INIFILE
        G_TCP_IPADR = KSPDoGetIniString2("TCPIP", "IPADR", G_TCP_IPADR, sIni)
        G_TCP_PORTNO = Val(KSPDoGetIniString2("TCPIP", "PORTNO", G_TCP_PORTNO.ToString, sIni))
        G_RS_Com = KSPDoGetIniString2("RS232C", "COMPORT", G_RS_Com, sIni)
        G_RS_Disc = KSPDoGetIniString2("RS232C", "BAUDRATE", G_RS_Disc, sIni)
    End Sub

    ''' <summary>
    ''' One VelmeLin tag parameter: the fields of G_BLU_Str_TagName .. G_BLU_TagPelNum for one tag.
    ''' </summary>
    Public Structure BLU_TAG_Param_Str
        Public Str_TagName As String
        Public Tag_DecPnt As Short
        Public TagDataSU As Short
        Public TagCPUNum As Short
        Public TagPelNum As Short
    End Structure

End Module
