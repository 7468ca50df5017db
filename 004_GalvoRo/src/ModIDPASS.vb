Option Strict On
Option Explicit On


Module ModIDPASS
    ''' <summary>
    ''' These credential globals are shared across the program. DoReadIDPASSInf fills them from
    ''' ID.INI and DoSaveIDPASSInf writes them back.
    ''' </summary>
    Public G_ID As String = ""
    Public G_ID2 As String = ""
    Public G_Password As String = ""
    Public G_Password2 As String = ""

    Public Const GC_IDPAS_INIFILE As String = "ID.INI"
    Public Const GC_ID_NEEDINP As String = "ID"
    Public Const GC_ID_NONEEDINP As String = "NOID2"

    ''' <summary>
    ''' Returns -1 when ID.INI is missing, with all credentials cleared. Returns 0 when its ID2 key
    ''' equals "NOID2", and 1 for any other ID2 value, including an empty one.
    ''' </summary>
    Public Function DoIsNeedIDPASS() As Integer
        'ID.INIのID2がNOID2なら      ..0
        'ID.INI＝ない                ..-1
        '       ＝それ以外            ..1

        Dim sFullPath As String = ModMain.G_MyPath & "\" & GC_IDPAS_INIFILE
        Dim retCODE As Integer

        ' A nonzero return from KSPFileIsExist is taken to mean the file is absent.
        retCODE = KSPBAS1.KSPFileIsExist(sFullPath)
        If (retCODE <> 0) Then
            DoClearIDPASS()
            Return -1
        End If

        ' Clearing first makes the read defaults empty, so any key missing from the file leaves
        ' its global as "" rather than an earlier value.
        DoClearIDPASS()

        '   ID.INIがあるよう
        DoReadIDPASSInf()
        If (G_ID2 = GC_ID_NONEEDINP) Then
            Return 0

        Else
            Return (1)

        End If

    End Function

    ''' <summary>
    ''' Relies on G_ID2 having been loaded already, for example by DoIsNeedIDPASS. It returns 0 only
    ''' when ID2 holds exactly "ID".
    ''' </summary>
    Public Function DoIsFirstTimeIDPASS() As Integer
        'ID2が"ID"なら..0、それ以外..1

        If (G_ID2 = GC_ID_NEEDINP) Then
            Return 0
        Else
            Return 1
        End If
    End Function

    Public Sub DoReadIDPASSInf()
        '   ID.INIにIDの書き込みがあればそれがG_IDになる
        '   書き込みがなければ前に設定された値がG_ID

        'ID.INI
        Dim sFullPath As String = ModMain.G_MyPath & "\" & GC_IDPAS_INIFILE
        Dim sSection As String

        sSection = "IDPASS"
        ' Each current value is passed as the default, so a key missing from the file keeps the
        ' value already in memory.
        G_ID = KSPBAS1.KSPDoGetIniString2(sSection, GC_ID_NEEDINP, G_ID, sFullPath)
        G_ID2 = KSPBAS1.KSPDoGetIniString2(sSection, "ID2", G_ID2, sFullPath)
        G_Password = KSPBAS1.KSPDoGetIniString2(sSection, "PASSWORD", G_Password, sFullPath)
        G_Password2 = KSPBAS1.KSPDoGetIniString2(sSection, "PASSWORD2", G_Password2, sFullPath)

    End Sub

    Private Sub DoClearIDPASS()
        G_ID = ""
        G_ID2 = ""
        G_Password = ""
        G_Password2 = ""
    End Sub

    ''' <summary>
    ''' Writes all four globals, both passwords included, to the IDPASS section, so a later
    ''' DoReadIDPASSInf reloads exactly these values.
    ''' </summary>
    Public Sub DoSaveIDPASSInf()
        '   ID、パスワードをTEXTに残したい場合書き込み
        'ID.INI

        Dim sFullPath As String = ModMain.G_MyPath & "\" & GC_IDPAS_INIFILE
        Dim sSection As String

        sSection = "IDPASS"
        KSPBAS1.KSPDoSetIniString(sSection, GC_ID_NEEDINP, G_ID, sFullPath)
        KSPBAS1.KSPDoSetIniString(sSection, "ID2", G_ID2, sFullPath)
        KSPBAS1.KSPDoSetIniString(sSection, "PASSWORD", G_Password, sFullPath)
        KSPBAS1.KSPDoSetIniString(sSection, "PASSWORD2", G_Password2, sFullPath)

    End Sub

End Module
