''' <summary>
''' Decides the display language, where 0 is Japanese and 1 is English, and fills the English common
''' messages. DoInitLanguage switches to English when the ModLicense check grants the English
''' license; it then loads the English messages. DoInitLanguage_Default instead reads the language
''' number from the system ini. The license step temporarily replaces ModLicense's shared MAC and
''' license flag, then restores them.
''' </summary>
Module ModLanguage

#Region "Language情報"
    '*** 日本語/英語対応ここから ***
    Public G_Language As Integer = 0 '0:Japanese,1:English
    Public G_LanguageEnglishLicence As Integer = 0 'Language英語化を使用できるライセンスがある場合1

    Public Sub DoInitLanguage()

        '***ライセンス有無確認後Language情報取得***
        If G_Language = 0 Then
            Call DoInitLanguage_License()
        End If

        ' This is still 0 when no license was found, so the Japanese messages are left unchanged.
        If G_Language = 0 Then Exit Sub

        Call DoInitLanguage_CommonMSG()

    End Sub

    Public Sub DoInitLanguage_Default()
        Dim strSection As String
        Dim strPath As String
        Dim strWork As String

        strPath = G_MyPath & "\" & "DemandViewer_System.ini"

        'メインのシステムフォルダから読込むこと！

        strSection = "SYSTEM"
        strWork = G_Language.ToString
        ' The current G_Language is passed as the fallback text. Val keeps only a leading number,
        ' so text such as "1" gives English and non-numeric text gives 0.
        G_Language = Convert.ToInt32(Val(KSPDoGetIniString2(strSection, "LANGUAGE", strWork, strPath)))

    End Sub

    Private Sub DoInitLanguage_License()
        'G_Languageの値をライセンス有無により設定する。
        'G_Language:0:Japanese/1:English

        Dim strLICENCENO_BACKUP As String
        Dim intHaveLicense_BACKUP As Integer

        Dim intRet As Integer
        intRet = 0


        '*** ライセンスNoはエコサーベイＳを使用 ***
        strLICENCENO_BACKUP = ModLicense.G_LicensedMAC
        intHaveLicense_BACKUP = ModLicense.G_HaveLicense

        ' The check runs against the backup MAC with the license flag cleared, so the flag tested
        ' below reflects only this query.
        ModLicense.G_LicensedMAC = ModLicense.G_LicensedMAC_BACKUP
        ModLicense.G_HaveLicense = 0

        intRet = ModLicense.DoLicenseCheck_CheckMAC()
        ' The MAC is restored right away, whatever the check returned.
        ModLicense.G_LicensedMAC = strLICENCENO_BACKUP

        ' The English license flag is queried only when the MAC check returns 0.
        If intRet = 0 Then
            intRet = ModLicense.DoLicenseCheck_RetLicenceExistFlag(ModLicense.GC_APPLI_LICENSE_08ESE)

            If ModLicense.G_HaveLicense <> 0 Then
                G_LanguageEnglishLicence = 1
                G_Language = 1
            End If
        End If

        ' The earlier flag is put back only when nothing was granted. A granted license leaves the
        ' new nonzero flag in place.
        If ModLicense.G_HaveLicense = 0 Then
            ModLicense.G_HaveLicense = intHaveLicense_BACKUP
        End If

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

    Public Function DoLanguage_RetYYYYMM(ByVal intYear As Integer, ByVal intMonth As Integer) As String
        If G_Language = 0 Then
            ' For example, year 7 and month 3 give "0007年03月 " in Japanese and "0007/03 " in
            ' English, each with a trailing space.
            Return intYear.ToString("0000") & "年" & intMonth.ToString("00") & "月 "
        End If
        Return intYear.ToString("0000") & "/" & intMonth.ToString("00") & " "
    End Function

#End Region

End Module
