' Decides whether the program runs in Japanese (0) or English (1) and loads the English message
' texts when needed. The number is read from ini files, and a license check can still switch a
' Japanese setting to English. DoInitLanguage acts on whatever G_Language holds when it is called.
Option Strict On
Option Explicit On
Module ModLanguage
    Public G_Language As Integer = 0 '0:JP 1:EN
    Public Enum E_LANG
        JAPANESE = 0
        ENGLISH = 1
    End Enum
    Public G_LanguageEnglishLicence As Integer = 0

    Public Sub DoInitLanguage()
        If G_Language = 0 Then
            Call DoInitLanguage_License()
        End If

        ' Japanese keeps the existing message texts, and only English overwrites them through
        ' DoInitLanguage_CommonMSG.
        If G_Language = 0 Then Exit Sub

        Call DoInitLanguage_CommonMSG()

    End Sub

    Public Sub DoInitLanguage_Default()
        Dim strBuf As String
        Dim strDir As String = G_MyPath & "\EcoViewer_System.ini"

        ' The current G_Language is the default when the key is absent, and Val turns non-numeric
        ' text into 0, which is Japanese.
        strBuf = KSPDoGetIniString2("SYSTEM", "LANGUAGE", G_Language.ToString, strDir)
        G_Language = CInt(Val(strBuf))

        ' A Japanese result from the system ini is checked again against APPLICATION.INI, which
        ' can still select English.
        If G_Language = 0 Then Call DoInitLanguage_Default2()

    End Sub

    Public Sub DoInitLanguage_Default2()
        Dim strBuf As String
        Dim strDir As String = G_MyPath & "\APPLICATION.INI"

        strBuf = KSPDoGetIniString2("SYSTEM", "LANGUAGE", G_Language.ToString, strDir)
        G_Language = CInt(Val(strBuf))
    End Sub

    Private Sub DoInitLanguage_License()
        Dim str As String = G_LicensedMAC
        Dim tLicense As Integer = G_HaveLicense
        Dim bRet As Integer

        ' The MAC check runs against the backup MAC with the license flag cleared, and
        ' G_LicensedMAC is restored straight afterwards.
        G_LicensedMAC = G_LicensedMAC_BACKUP
        G_HaveLicense = 0
        bRet = DoLicenseCheck_CheckMAC() 'PC確認
        G_LicensedMAC = str

        If bRet = 0 Then
            bRet = DoLicenseCheck_RetLicenceExistFlag(GC_APPLI_LICENSE_08ESE)
            ' English is enabled by the license flag that the lookup sets, not by the lookup's
            ' return value.
            If G_HaveLicense <> 0 Then
                G_LanguageEnglishLicence = 1
                G_Language = 1
            End If
        End If
        ' If no English license was found, the earlier flag is put back, so the check leaves
        ' G_HaveLicense unchanged.
        If G_HaveLicense = 0 Then G_HaveLicense = tLicense
    End Sub

    Public Sub DoInitLanguage_CommonMSG()
        G_MSG_READING_MSG = "Reading, wait a moment please..."
        G_MSG_WRITING_MSG = "Writing, wait a moment please..."
        G_MSG_DELETING_MSG = "Deleting, wait a moment please..."
        G_MSG_PROCESSING_MSG = "Processing, wait a moment please..."
        G_MSG_MAIN_ALRMGRP = "AlarmGrp_"
        G_MSG_MAIN_ZANMIN = "min"
        G_MSG_MAIN_ZANSEC = "sec"
        G_MSG_MAIN_EXECALM00 = "Normal"
        G_MSG_MAIN_EXECALM01 = "Run'g Alm[Caut]"
        G_MSG_MAIN_EXECALM02 = "Run'g Alm[Warn]"
        G_MSG_MAIN_EXECALM03 = "Run'g Alm[Limi]"
        G_MSG_ALARM_01 = "Caut"
        G_MSG_ALARM_02 = "Warn"
        G_MSG_ALARM_03 = "Limi"

        G_MSG_EXIS_MSG = "Use"
        G_MSG_NONE_MSG = "None"

        G_MSG_EXIS = "With"
        G_MSG_NONE = "Without"

        G_MSG_DATACHECK_NO = "No Check"
        G_MSG_DATACHECK_YES = "Check"
        G_MSG_DATACHECK_YESDETAIL = "Check Detail"
        G_MSG_ERR01_NODATA = "There is no corresponding data."

    End Sub

    ''' <summary>
    ''' Both forms give a four-digit year and a two-digit month, e.g. month 3 becomes 03, and both
    ''' end with a space.
    ''' </summary>
    Public Function DoLanguage_RetYYYYMM(ByVal intYear As Integer, ByVal intMonth As Integer) As String
        If G_Language = 0 Then
            Return intYear.ToString("0000") & "年" & intMonth.ToString("00") & "月 "
        Else
            Return intYear.ToString("0000") & "/" & intMonth.ToString("00") & " "
        End If
    End Function
End Module
