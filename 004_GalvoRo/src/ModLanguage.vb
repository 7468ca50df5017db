''' <summary>
''' Decides whether the program runs in Japanese or English and, for English, overwrites shared
''' message strings and a code-to-label table with English text. G_Language is read from INI files
''' by DoInitLanguage_Default, may be switched to 1 by the license check inside DoInitLanguage, and
''' is later read by DoLanguage_RetYYYYMM to choose a date format. DoInitLanguage changes no text
''' when the language is still 0 after that check. The license check swaps in a backup MAC and a
''' cleared license flag for its own test, and puts the MAC back afterwards; the flag is restored
''' only when no English license turned up.
''' </summary>
Module ModLanguage

    ''' <summary>
    ''' Any nonzero value counts as English in both DoInitLanguage and DoLanguage_RetYYYYMM, not
    ''' just 1.
    ''' </summary>
    Public G_Language As Integer = 0        '0:日本語 1:英語
    ''' <summary>
    ''' Set to 1 only by DoInitLanguage_License, together with G_Language; nothing in this module
    ''' clears it again.
    ''' </summary>
    Public G_LanguageEnglishLicence As Integer = 0  '英語版発行

    '----------------------------------------------------------------------------------------
    '⦅機能⦆　DoInitLanguage
    '----------------------------------------------------------------------------------------
    Public Sub DoInitLanguage()
        '--------------------------------------------------------------------------------------------------
        '言語種別取得
        '--------------------------------------------------------------------------------------------------
        If (G_Language = 0) Then
            ' The license lookup runs only while the language is still Japanese; a value already
            ' nonzero (for example from the INI file) skips it.
            DoInitLanguage_License()
        End If

        ' Tested again because DoInitLanguage_License may have just changed G_Language to 1.
        If (G_Language = 0) Then
            Exit Sub
        End If

        ' The English texts are loaded only on this path, so a Japanese run keeps whatever these
        ' globals already hold.
        DoInitLanguage_CommonMSG()
        DoMakeCNTable_English()
        Call DoMakeCNTable2()

    End Sub

    '----------------------------------------------------------------------------------------
    '⦅機能⦆　DoInitLanguage_Default
    '----------------------------------------------------------------------------------------
    Public Sub DoInitLanguage_Default()
        Dim strFname As String
        Dim strAppObj As String
        Dim chkBuf As String

        ' Reads LANGUAGE from the SYSTEM section of the main INI file beside the program, passing
        ' the current G_Language as the fallback argument.
        strFname = G_MyPath + "\" + GC_INIFILE
        strAppObj = "SYSTEM"
        chkBuf = KSPDoGetIniString2(strAppObj, "LANGUAGE", _
                                    G_Language.ToString, strFname)
        ' Val reads the leading number and yields 0 for text that does not start with one, so
        ' "abc" gives Japanese; Convert.ToInt32 rounds a fraction to even, so "1.6" gives 2 and
        ' "2.5" gives 2.
        G_Language = Convert.ToInt32(Val(chkBuf))

        ' A result of 0 falls through to APPLICATION.INI, so that file can still select English
        ' when the main INI file says 0.
        If (G_Language = 0) Then
            DoInitLanguage_Default2()
        End If

    End Sub
    Public Sub DoInitLanguage_Default2()
        Dim strFname As String
        Dim strAppObj As String
        Dim chkBuf As String

        ' When reached from DoInitLanguage_Default, G_Language is 0 here, so "0" is the fallback
        ' argument passed for this second file.
        strFname = G_MyPath + "\APPLICATION.INI"
        strAppObj = "SYSTEM"
        chkBuf = KSPDoGetIniString2(strAppObj, "LANGUAGE", _
                                    G_Language.ToString, strFname)
        G_Language = Convert.ToInt32(Val(chkBuf))

    End Sub

    '----------------------------------------------------------------------------------------
    '⦅機能⦆　DoInitLanguage_License
    '----------------------------------------------------------------------------------------
    Private Sub DoInitLanguage_License()

        Dim strLicensedMAC_Save As String
        Dim intHaveLicense_Save As Integer
        Dim intFlag As Integer

        ' The global MAC and license flag are saved so this language test can borrow them and give
        ' them back for the rest of the license code.
        strLicensedMAC_Save = G_LicensedMAC
        intHaveLicense_Save = G_HaveLicense
        G_LicensedMAC = G_LicensedMAC_BACKUP
        ' Cleared so that a nonzero flag after the calls below can only come from those calls, not
        ' from a license state set earlier.
        G_HaveLicense = 0

        intFlag = DoLicenseCheck_CheckMAC()

        ' The MAC is put back straight after the MAC check, whatever its result.
        G_LicensedMAC = strLicensedMAC_Save

        ' Only a 0 result from the MAC check leads on to the English license lookup.
        If (intFlag = 0) Then
            intFlag = DoLicenseCheck_RetLicenceExistFlag(GC_APPLI_LICENSE_08ESE)
            ' The decision rests on G_HaveLicense after the lookup, not on the value the lookup
            ' returns.
            If (G_HaveLicense <> 0) Then
                'ライセンスあり
                G_LanguageEnglishLicence = 1
                G_Language = 1
            End If
        End If

        ' When the flag is still 0, the saved value comes back; when an English license was found,
        ' the flag set by the lookup is kept.
        If (G_HaveLicense = 0) Then
            G_HaveLicense = intHaveLicense_Save
        End If
    End Sub

    '----------------------------------------------------------------------------------------
    '⦅機能⦆　DoInitLanguage_CommonMSG
    '----------------------------------------------------------------------------------------
    Public Sub DoInitLanguage_CommonMSG()

        '--------------------------------------------------------------------------------------------------
        '共通メッセージ
        '--------------------------------------------------------------------------------------------------

        G_MSG_READING_MSG = "Reading, wait a moment please..."
        ' These busy-state texts are assigned one after another, overwriting whatever the globals
        ' held before.
        G_MSG_WRITING_MSG = "Writing, wait a moment please..."
        G_MSG_DELETING_MSG = "Deleting, wait a moment please..."
        G_MSG_PROCESSING_MSG = "Processing, wait a moment please..."

        ' EXECALM00 to EXECALM03 cover levels 0 to 3; levels 1 to 3 embed the same abbreviations
        ' that G_MSG_ALARM_01 to 03 get below.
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

        ' Two separate pairs are kept: Use/None and With/Without, each for its own kind of label.
        G_MSG_EXIS_MSG = "Use"
        G_MSG_NONE_MSG = "None"

        G_MSG_EXIS = "With"
        G_MSG_NONE = "Without"

        ' Three states for the data check setting: none, plain check and detailed check.
        G_MSG_DATACHECK_NO = "No Check"
        G_MSG_DATACHECK_YES = "Check"
        G_MSG_DATACHECK_YESDETAIL = "Check Detail"

        G_MSG_ERR01_NODATA = "There is no corresponding data."

    End Sub

    '----------------------------------------------------------------------------------------
    '⦅機能⦆　DoMakeCNTable_English
    '----------------------------------------------------------------------------------------
    Public Sub DoMakeCNTable_English()

        ' The item count stays 0 while the arrays are filled and gets its final value only at the
        ' end.
        G_CNTbl_ItemCnt = 0

        Dim iCnt As Integer = 0

        ' Entries start at index 1; index 0 is never written by this routine.
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 0
        ' Codes are not in display order: the table lists Pause (0) and Cont (99) first, then the
        ' percent codes, then the second codes.
        G_CNTbl_DSP(iCnt) = "Pause"

        iCnt += 1
        G_CNTbl_VAL(iCnt) = 99
        G_CNTbl_DSP(iCnt) = "Cont"

        ' Codes 10 to 59 are shown as the same number with a percent sign, so code 37 displays
        ' "37%".
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 10
        G_CNTbl_DSP(iCnt) = "10%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 11
        G_CNTbl_DSP(iCnt) = "11%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 12
        G_CNTbl_DSP(iCnt) = "12%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 13
        G_CNTbl_DSP(iCnt) = "13%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 14
        G_CNTbl_DSP(iCnt) = "14%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 15
        G_CNTbl_DSP(iCnt) = "15%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 16
        G_CNTbl_DSP(iCnt) = "16%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 17
        G_CNTbl_DSP(iCnt) = "17%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 18
        G_CNTbl_DSP(iCnt) = "18%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 19
        G_CNTbl_DSP(iCnt) = "19%"

        iCnt += 1
        G_CNTbl_VAL(iCnt) = 20
        G_CNTbl_DSP(iCnt) = "20%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 21
        G_CNTbl_DSP(iCnt) = "21%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 22
        G_CNTbl_DSP(iCnt) = "22%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 23
        G_CNTbl_DSP(iCnt) = "23%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 24
        G_CNTbl_DSP(iCnt) = "24%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 25
        G_CNTbl_DSP(iCnt) = "25%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 26
        G_CNTbl_DSP(iCnt) = "26%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 27
        G_CNTbl_DSP(iCnt) = "27%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 28
        G_CNTbl_DSP(iCnt) = "28%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 29
        G_CNTbl_DSP(iCnt) = "29%"

        iCnt += 1
        G_CNTbl_VAL(iCnt) = 30
        G_CNTbl_DSP(iCnt) = "30%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 31
        G_CNTbl_DSP(iCnt) = "31%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 32
        G_CNTbl_DSP(iCnt) = "32%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 33
        G_CNTbl_DSP(iCnt) = "33%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 34
        G_CNTbl_DSP(iCnt) = "34%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 35
        G_CNTbl_DSP(iCnt) = "35%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 36
        G_CNTbl_DSP(iCnt) = "36%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 37
        G_CNTbl_DSP(iCnt) = "37%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 38
        G_CNTbl_DSP(iCnt) = "38%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 39
        G_CNTbl_DSP(iCnt) = "39%"

        iCnt += 1
        G_CNTbl_VAL(iCnt) = 40
        G_CNTbl_DSP(iCnt) = "40%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 41
        G_CNTbl_DSP(iCnt) = "41%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 42
        G_CNTbl_DSP(iCnt) = "42%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 43
        G_CNTbl_DSP(iCnt) = "43%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 44
        G_CNTbl_DSP(iCnt) = "44%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 45
        G_CNTbl_DSP(iCnt) = "45%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 46
        G_CNTbl_DSP(iCnt) = "46%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 47
        G_CNTbl_DSP(iCnt) = "47%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 48
        G_CNTbl_DSP(iCnt) = "48%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 49
        G_CNTbl_DSP(iCnt) = "49%"

        iCnt += 1
        G_CNTbl_VAL(iCnt) = 50
        G_CNTbl_DSP(iCnt) = "50%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 51
        G_CNTbl_DSP(iCnt) = "51%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 52
        G_CNTbl_DSP(iCnt) = "52%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 53
        G_CNTbl_DSP(iCnt) = "53%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 54
        G_CNTbl_DSP(iCnt) = "54%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 55
        G_CNTbl_DSP(iCnt) = "55%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 56
        G_CNTbl_DSP(iCnt) = "56%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 57
        G_CNTbl_DSP(iCnt) = "57%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 58
        G_CNTbl_DSP(iCnt) = "58%"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 59
        G_CNTbl_DSP(iCnt) = "59%"

        ' Codes 1 to 9 mean 1 to 9 seconds directly, filling the gap below the percent codes.
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 1
        G_CNTbl_DSP(iCnt) = "1Sec"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 2
        G_CNTbl_DSP(iCnt) = "2Sec"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 3
        G_CNTbl_DSP(iCnt) = "3Sec"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 4
        G_CNTbl_DSP(iCnt) = "4Sec"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 5
        G_CNTbl_DSP(iCnt) = "5Sec"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 6
        G_CNTbl_DSP(iCnt) = "6Sec"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 7
        G_CNTbl_DSP(iCnt) = "7Sec"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 8
        G_CNTbl_DSP(iCnt) = "8Sec"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 9
        G_CNTbl_DSP(iCnt) = "9Sec"
        iCnt += 1
        ' From code 60 to 93 the seconds step by 5 and equal (code − 58) × 5: code 60 gives 10Sec,
        ' code 61 gives 15Sec, code 93 gives 175Sec.
        G_CNTbl_VAL(iCnt) = 60
        G_CNTbl_DSP(iCnt) = "10Sec"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 61
        G_CNTbl_DSP(iCnt) = "15Sec"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 62
        G_CNTbl_DSP(iCnt) = "20Sec"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 63
        G_CNTbl_DSP(iCnt) = "25Sec"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 64
        G_CNTbl_DSP(iCnt) = "30Sec"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 65
        G_CNTbl_DSP(iCnt) = "35Sec"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 66
        G_CNTbl_DSP(iCnt) = "40Sec"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 67
        G_CNTbl_DSP(iCnt) = "45Sec"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 68
        G_CNTbl_DSP(iCnt) = "50Sec"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 69
        G_CNTbl_DSP(iCnt) = "55Sec"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 70
        G_CNTbl_DSP(iCnt) = "60Sec"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 71
        G_CNTbl_DSP(iCnt) = "65Sec"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 72
        G_CNTbl_DSP(iCnt) = "70Sec"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 73
        G_CNTbl_DSP(iCnt) = "75Sec"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 74
        G_CNTbl_DSP(iCnt) = "80Sec"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 75
        G_CNTbl_DSP(iCnt) = "85Sec"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 76
        G_CNTbl_DSP(iCnt) = "90Sec"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 77
        G_CNTbl_DSP(iCnt) = "95Sec"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 78
        G_CNTbl_DSP(iCnt) = "100Sec"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 79
        G_CNTbl_DSP(iCnt) = "105Sec"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 80
        G_CNTbl_DSP(iCnt) = "110Sec"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 81
        G_CNTbl_DSP(iCnt) = "115Sec"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 82
        G_CNTbl_DSP(iCnt) = "120Sec"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 83
        G_CNTbl_DSP(iCnt) = "125Sec"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 84
        G_CNTbl_DSP(iCnt) = "130Sec"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 85
        G_CNTbl_DSP(iCnt) = "135Sec"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 86
        G_CNTbl_DSP(iCnt) = "140Sec"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 87
        G_CNTbl_DSP(iCnt) = "145Sec"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 88
        G_CNTbl_DSP(iCnt) = "150Sec"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 89
        G_CNTbl_DSP(iCnt) = "155Sec"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 90
        G_CNTbl_DSP(iCnt) = "160Sec"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 91
        G_CNTbl_DSP(iCnt) = "165Sec"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 92
        G_CNTbl_DSP(iCnt) = "170Sec"
        iCnt += 1
        G_CNTbl_VAL(iCnt) = 93
        G_CNTbl_DSP(iCnt) = "175Sec"

        ' The final count is 95 (Pause, Cont, 50 percent codes, 9 one-second codes and 34
        ' five-second codes), so both arrays need room up to index 95.
        G_CNTbl_ItemCnt = iCnt

    End Sub

    '----------------------------------------------------------------------------------------
    '⦅機能⦆　DoLanguage_RetYYYYMM
    '----------------------------------------------------------------------------------------
    Public Function DoLanguage_RetYYYYMM(ByVal intYear As Integer, _
                                         ByVal intMonth As Integer) As String

        ' Japanese returns the year, 年, the month, 月 and a space; any other language value returns
        ' year, slash, month and a space. The "0000" and "00" formats only pad with zeros, so a
        ' five-digit year keeps all its digits, and months outside 1 to 12 are printed as given,
        ' such as "00" or "13".
        If (G_Language = 0) Then
            DoLanguage_RetYYYYMM = _
                intYear.ToString("0000") + "年" + _
                intMonth.ToString("00") + "月 "
            Exit Function
        End If
        DoLanguage_RetYYYYMM = _
            intYear.ToString("0000") + "/" + _
            intMonth.ToString("00") + " "


    End Function

End Module
