Option Strict On
Option Explicit On

Imports System

Module ModLanguageWORD

    ''' <summary>
    ''' This is an upper bound, not a count. VB declares G_COMMON(25) with 26 elements, indices 0 to
    ''' 25, and the COMMON loader fills every one.
    ''' </summary>
    Public Const GC_COMMON_MAX As Integer = 25

    ''' <summary>
    ''' A general text table whose index matches the two-digit number in the TEXTnn key names.
    ''' </summary>
    Public G_COMMON(GC_COMMON_MAX) As String
    ''' <summary>
    ''' Master switch for every loader below. When it is 0, each loader returns at once and all
    ''' texts keep their current values, which start as "". Any other value allows reading.
    ''' </summary>
    Public GL_ReadWORDFlag As Integer = 1
    ''' <summary>
    ''' This is a public variable rather than a Const, so other code can assign a different file
    ''' name before the loaders run.
    ''' </summary>
    Public GC_LANGUAGEINIFILE As String = "LanguageGALVORO.INI"
    '   COMMON-----------------------
    Public GL_btnGetNewVal As String = ""
    ''' <summary>
    ''' These button captions are read only from the COMMON section, so form loaders never overwrite
    ''' them.
    ''' </summary>
    Public GL_btnAllSet As String = ""
    Public GL_btnAllON As String = ""
    Public GL_btnAllOFF As String = ""
    Public GL_btnCancel As String = ""
    Public GL_btnOK As String = ""
    Public GL_btnAllCONT As String = ""
    Public GL_btnAllSTOP As String = ""

    '   その他------------------------
    Public GL_TITLE As String = ""
    ''' <summary>
    ''' The title, message and label globals are shared by every form loader. Each loader overwrites
    ''' them from its own section, so they hold the text of whichever form was loaded last. A form
    ''' must copy them to its controls before another loader runs.
    ''' </summary>
    Public GL_MSG_01 As String = ""
    Public GL_MSG_02 As String = ""
    Public GL_MSG_END01 As String = ""
    Public GL_MSG_END02 As String = ""
    Public GL_MSG_END03 As String = ""
    Public GL_lblTtl01 As String = ""
    Public GL_lblTtl04 As String = ""
    Public GL_lblttl05 As String = ""
    Public GL_lblTTl6 As String = ""

    Public GL_lbl01 As String = ""
    Public GL_lbl02 As String = ""
    Public GL_lbl03 As String = ""
    Public GL_lbl04 As String = ""
    Public GL_lbl05 As String = ""
    Public GL_lbl06 As String = ""
    Public GL_lbl07 As String = ""
    Public GL_lbl08 As String = ""
    Public GL_lbl09 As String = ""
    Public GL_lbl10 As String = ""
    Public GL_lbl11 As String = ""
    Public GL_lbl12 As String = ""
    Public GL_lbl13 As String = ""
    Public GL_lbl14 As String = ""
    Public GL_lbl15 As String = ""
    Public GL_lbl16 As String = ""


    ''' <summary>
    ''' Startup entry point. It loads only the COMMON section; each form's section is loaded by its
    ''' own loader.
    ''' </summary>
    Public Sub DoLanguageWORD_INIT()
        DoLanguageWORD_COMMON()

    End Sub
    Private Sub DoLanguageWORD_COMMON()
        ' Each loader repeats this early return, so clearing GL_ReadWORDFlag disables all INI
        ' reading at once.
        If (GL_ReadWORDFlag = 0) Then Return
        Dim sFullPath As String = ModMain.G_MyPath & "\" & GC_LANGUAGEINIFILE
        Dim sSection As String = "COMMON"

        ' Current values are passed as defaults, so a key missing from the INI keeps the earlier
        ' caption. On first load, that earlier caption is "".
        GL_btnGetNewVal = KSPBAS1.KSPDoGetIniString2(sSection, "btnGetNewVal", GL_btnGetNewVal, sFullPath)
        GL_btnCancel = KSPBAS1.KSPDoGetIniString2(sSection, "btnCancel", GL_btnCancel, sFullPath)
        GL_btnOK = KSPBAS1.KSPDoGetIniString2(sSection, "btnOK", GL_btnOK, sFullPath)
        GL_btnAllSet = KSPBAS1.KSPDoGetIniString2(sSection, "btnAllSet", GL_btnAllSet, sFullPath)
        GL_btnAllON = KSPBAS1.KSPDoGetIniString2(sSection, "btnAllON", GL_btnAllON, sFullPath)
        GL_btnAllOFF = KSPBAS1.KSPDoGetIniString2(sSection, "btnAllOFF", GL_btnAllOFF, sFullPath)
        GL_btnAllCONT = KSPBAS1.KSPDoGetIniString2(sSection, "btnAllCONT", GL_btnAllCONT, sFullPath)
        GL_btnAllSTOP = KSPBAS1.KSPDoGetIniString2(sSection, "btnAllSTOP", GL_btnAllSTOP, sFullPath)

        sSection = "COMMON"
        ' Loops from 0 to GC_COMMON_MAX inclusive, matching the array bounds, so it reads 26 keys.
        For i As Integer = 0 To GC_COMMON_MAX
            ' Unlike the button reads, the default here is "", so a missing key blanks that entry
            ' even if it held text before. The "00" format builds key names TEXT00 through TEXT25.
            G_COMMON(i) = KSPBAS1.KSPDoGetIniString2(sSection, "TEXT" & i.ToString("00"), "", sFullPath)
        Next i

    End Sub

    ''' <summary>
    ''' Builds the path and the FrmMain section name but reads no keys, so calling it changes no
    ''' global.
    ''' </summary>
    Public Sub DoLanguageWORD_FrmMain()
        If (GL_ReadWORDFlag = 0) Then Return
        Dim sFullPath As String = ModMain.G_MyPath & "\" & GC_LANGUAGEINIFILE
        Dim sSection As String = "FrmMain"
    End Sub

    ''' <summary>
    ''' Reads the title, lbl01 to lbl04 and five message keys from this form's section. Labels lbl05
    ''' and above are not touched, so they keep whatever another loader left in them.
    ''' </summary>
    Public Sub DoLanguageWORD_FrmKEIHOUControlPercent()
        If (GL_ReadWORDFlag = 0) Then Return
        Dim sFullPath As String = ModMain.G_MyPath & "\" & GC_LANGUAGEINIFILE
        Dim sSection As String = "FrmKEIHOUControlPercent"

        GL_TITLE = KSPBAS1.KSPDoGetIniString2(sSection, "TITLE", GL_TITLE, sFullPath)
        GL_lbl01 = KSPBAS1.KSPDoGetIniString2(sSection, "lbl01", GL_lbl01, sFullPath)
        GL_lbl02 = KSPBAS1.KSPDoGetIniString2(sSection, "lbl02", GL_lbl02, sFullPath)
        GL_lbl03 = KSPBAS1.KSPDoGetIniString2(sSection, "lbl03", GL_lbl03, sFullPath)
        GL_lbl04 = KSPBAS1.KSPDoGetIniString2(sSection, "lbl04", GL_lbl04, sFullPath)

        GL_MSG_01 = KSPBAS1.KSPDoGetIniString2(sSection, "MSG_01", GL_MSG_01, sFullPath)
        GL_MSG_02 = KSPBAS1.KSPDoGetIniString2(sSection, "MSG_02", GL_MSG_02, sFullPath)
        GL_MSG_END01 = KSPBAS1.KSPDoGetIniString2(sSection, "MSG_END01", GL_MSG_END01, sFullPath)
        GL_MSG_END02 = KSPBAS1.KSPDoGetIniString2(sSection, "MSG_END02", GL_MSG_END02, sFullPath)
        GL_MSG_END03 = KSPBAS1.KSPDoGetIniString2(sSection, "MSG_END03", GL_MSG_END03, sFullPath)

    End Sub
    ''' <summary>
    ''' Same pattern with only lbl01 to lbl03. lbl04 and higher keep the text set by an earlier
    ''' loader, so this form must not display them.
    ''' </summary>
    Public Sub DoLanguageWORD_FrmKEIHOUCTLOnOF()
        If (GL_ReadWORDFlag = 0) Then Return
        Dim sFullPath As String = ModMain.G_MyPath & "\" & GC_LANGUAGEINIFILE
        Dim sSection As String = "FrmKEIHOUCTLOnOF"

        GL_TITLE = KSPBAS1.KSPDoGetIniString2(sSection, "TITLE", GL_TITLE, sFullPath)
        GL_lbl01 = KSPBAS1.KSPDoGetIniString2(sSection, "lbl01", GL_lbl01, sFullPath)
        GL_lbl02 = KSPBAS1.KSPDoGetIniString2(sSection, "lbl02", GL_lbl02, sFullPath)
        GL_lbl03 = KSPBAS1.KSPDoGetIniString2(sSection, "lbl03", GL_lbl03, sFullPath)

        GL_MSG_01 = KSPBAS1.KSPDoGetIniString2(sSection, "MSG_01", GL_MSG_01, sFullPath)
        GL_MSG_02 = KSPBAS1.KSPDoGetIniString2(sSection, "MSG_02", GL_MSG_02, sFullPath)
        GL_MSG_END01 = KSPBAS1.KSPDoGetIniString2(sSection, "MSG_END01", GL_MSG_END01, sFullPath)
        GL_MSG_END02 = KSPBAS1.KSPDoGetIniString2(sSection, "MSG_END02", GL_MSG_END02, sFullPath)
        GL_MSG_END03 = KSPBAS1.KSPDoGetIniString2(sSection, "MSG_END03", GL_MSG_END03, sFullPath)

    End Sub

    ''' <summary>
    ''' The widest loader. It also reads lblTtl01, lblTtl04, lblttl05 and lblTTl6, and the full
    ''' lbl01 to lbl16 range. The key names are passed with exactly the mixed case shown.
    ''' </summary>
    Public Sub DoLanguageWORD_FrmKISETUBETUControl()
        If (GL_ReadWORDFlag = 0) Then Return
        Dim sFullPath As String = ModMain.G_MyPath & "\" & GC_LANGUAGEINIFILE
        Dim sSection As String = "FrmKISETUBETUControl"

        GL_TITLE = KSPBAS1.KSPDoGetIniString2(sSection, "TITLE", GL_TITLE, sFullPath)
        ' These four title globals are set only here, so other forms never see them change.
        GL_lblTtl01 = KSPBAS1.KSPDoGetIniString2(sSection, "lblTtl01", GL_lblTtl01, sFullPath)
        GL_lblTtl04 = KSPBAS1.KSPDoGetIniString2(sSection, "lblTtl04", GL_lblTtl04, sFullPath)
        GL_lblttl05 = KSPBAS1.KSPDoGetIniString2(sSection, "lblttl05", GL_lblttl05, sFullPath)
        GL_lblTTl6 = KSPBAS1.KSPDoGetIniString2(sSection, "lblTTl6", GL_lblTTl6, sFullPath)


        GL_lbl01 = KSPBAS1.KSPDoGetIniString2(sSection, "lbl01", GL_lbl01, sFullPath)
        GL_lbl02 = KSPBAS1.KSPDoGetIniString2(sSection, "lbl02", GL_lbl02, sFullPath)
        GL_lbl03 = KSPBAS1.KSPDoGetIniString2(sSection, "lbl03", GL_lbl03, sFullPath)
        GL_lbl04 = KSPBAS1.KSPDoGetIniString2(sSection, "lbl04", GL_lbl04, sFullPath)
        GL_lbl05 = KSPBAS1.KSPDoGetIniString2(sSection, "lbl05", GL_lbl05, sFullPath)
        GL_lbl06 = KSPBAS1.KSPDoGetIniString2(sSection, "lbl06", GL_lbl06, sFullPath)
        GL_lbl07 = KSPBAS1.KSPDoGetIniString2(sSection, "lbl07", GL_lbl07, sFullPath)
        GL_lbl08 = KSPBAS1.KSPDoGetIniString2(sSection, "lbl08", GL_lbl08, sFullPath)
        GL_lbl09 = KSPBAS1.KSPDoGetIniString2(sSection, "lbl09", GL_lbl09, sFullPath)
        GL_lbl10 = KSPBAS1.KSPDoGetIniString2(sSection, "lbl10", GL_lbl10, sFullPath)
        GL_lbl11 = KSPBAS1.KSPDoGetIniString2(sSection, "lbl11", GL_lbl11, sFullPath)
        GL_lbl12 = KSPBAS1.KSPDoGetIniString2(sSection, "lbl12", GL_lbl12, sFullPath)
        GL_lbl13 = KSPBAS1.KSPDoGetIniString2(sSection, "lbl13", GL_lbl13, sFullPath)
        GL_lbl14 = KSPBAS1.KSPDoGetIniString2(sSection, "lbl14", GL_lbl14, sFullPath)
        GL_lbl15 = KSPBAS1.KSPDoGetIniString2(sSection, "lbl15", GL_lbl15, sFullPath)
        GL_lbl16 = KSPBAS1.KSPDoGetIniString2(sSection, "lbl16", GL_lbl16, sFullPath)

        ' Every form loader reads the same five message keys, and a missing key keeps the message
        ' from the previously loaded form.
        GL_MSG_01 = KSPBAS1.KSPDoGetIniString2(sSection, "MSG_01", GL_MSG_01, sFullPath)
        GL_MSG_02 = KSPBAS1.KSPDoGetIniString2(sSection, "MSG_02", GL_MSG_02, sFullPath)
        GL_MSG_END01 = KSPBAS1.KSPDoGetIniString2(sSection, "MSG_END01", GL_MSG_END01, sFullPath)
        GL_MSG_END02 = KSPBAS1.KSPDoGetIniString2(sSection, "MSG_END02", GL_MSG_END02, sFullPath)
        GL_MSG_END03 = KSPBAS1.KSPDoGetIniString2(sSection, "MSG_END03", GL_MSG_END03, sFullPath)

    End Sub

    ''' <summary>
    ''' The section read is "FrmKUUCHOUKIONOF", which is spelled differently from this method's
    ''' name, so the INI file must use the section spelling. Only lbl01 is read among the labels.
    ''' </summary>
    Public Sub DoLanguageWORD_FrmKUUCOUKIONOFF()
        If (GL_ReadWORDFlag = 0) Then Return
        Dim sFullPath As String = ModMain.G_MyPath & "\" & GC_LANGUAGEINIFILE
        Dim sSection As String = "FrmKUUCHOUKIONOF"

        GL_TITLE = KSPBAS1.KSPDoGetIniString2(sSection, "TITLE", GL_TITLE, sFullPath)
        GL_lbl01 = KSPBAS1.KSPDoGetIniString2(sSection, "lbl01", GL_lbl01, sFullPath)

        GL_MSG_01 = KSPBAS1.KSPDoGetIniString2(sSection, "MSG_01", GL_MSG_01, sFullPath)
        GL_MSG_02 = KSPBAS1.KSPDoGetIniString2(sSection, "MSG_02", GL_MSG_02, sFullPath)
        GL_MSG_END01 = KSPBAS1.KSPDoGetIniString2(sSection, "MSG_END01", GL_MSG_END01, sFullPath)
        GL_MSG_END02 = KSPBAS1.KSPDoGetIniString2(sSection, "MSG_END02", GL_MSG_END02, sFullPath)
        GL_MSG_END03 = KSPBAS1.KSPDoGetIniString2(sSection, "MSG_END03", GL_MSG_END03, sFullPath)

    End Sub

End Module
