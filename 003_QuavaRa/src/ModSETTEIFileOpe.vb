' Writes application settings held in shared G_ globals to INI files in the G_MyPath folder, and
' reads some of them back, through KSPBAS1.KSPDoSetIniString and KSPDoGetIniString with section,
' key, value or default, and file path. Basic and mail settings go to EcoViewer_System.ini,
' communication settings to the file named by GC_PROTOCOL_INIFILE, alarm thresholds to
' ALARMOPTION.INI, and page and per-channel control strings to CONTROL.INI. Each control-string
' Read routine uses its Save routine's section and key names. It replaces any value whose length
' differs from a fixed width with a default of that width. The per-channel routines loop 1 to
' G_NumKOKI, so that count must be set and the arrays sized before they run.
Option Compare Text
Option Explicit On

Imports System

Module ModSETTEIFileOpe
    Public Sub DoSaveNumKOKI()
        '//////////////////////////////////////////////////////////////////
        Dim FILENAMEINI As String = G_MyPath & "\" & "EcoViewer_System.ini"
        Dim keyname1 As String = "BASEINF"
        ' G_NumKOKI is stored as decimal text under NUMBER_AC; the per-channel Save and Read loops
        ' below take their upper bound from it.
        KSPBAS1.KSPDoSetIniString(keyname1, "NUMBER_AC", G_NumKOKI.ToString, FILENAMEINI)
    End Sub
    Public Sub DoSaveRIKIRITU()
        '//////////////////////////////////////////////////////////////////
        Dim FILENAMEINI As String = G_MyPath & "\" & "EcoViewer_System.ini"
        Dim keyname1 As String = "BASEINF"
        KSPBAS1.KSPDoSetIniString(keyname1, "POWERFACTOR", G_RIKIRITU.ToString, FILENAMEINI)
    End Sub
    Public Sub DoSaveEtcBaseInf()
        '//////////////////////////////////////////////////////////////////
        Dim FILENAMEINI As String = G_MyPath & "\" & "EcoViewer_System.ini"
        Dim keyname1 As String = "BASEINF"
        ' Each value is written with its own ToString, so the stored form follows the global's
        ' type and any reader must parse that same form back.
        KSPBAS1.KSPDoSetIniString(keyname1, "LASTDAYAUTOREAD", G_LastDayAutoRecv.ToString, FILENAMEINI)
        KSPBAS1.KSPDoSetIniString(keyname1, "LASTDAYREADHOUR", G_LastDayAutoHOUR.ToString, FILENAMEINI)
        KSPBAS1.KSPDoSetIniString(keyname1, "LASTDAYREADMINUTE", G_LastDayAutoMINU.ToString, FILENAMEINI)
        KSPBAS1.KSPDoSetIniString(keyname1, "LASTMONTHAUTOREAD", G_LastMonthAutoRecv.ToString, FILENAMEINI)
        KSPBAS1.KSPDoSetIniString(keyname1, "MONTHLYMAIL", G_MonthlyMail.ToString, FILENAMEINI)
        KSPBAS1.KSPDoSetIniString(keyname1, "AUTOCONNECT", G_AutoConnect.ToString, FILENAMEINI)
    End Sub
    Public Sub DoSaveCommSelect()
        '//////////////////////////////////////////////////////////////////
        Dim FILENAMEINI As String = G_MyPath & "\" & GC_PROTOCOL_INIFILE
        Dim keyname1 As String = "COMSELECT"
        Dim TEMPNUMERIC As Integer
        ' The Boolean is stored as 1 or 0 so that DoReadCommSelect can read it back with an
        ' integer parse.
        If G_TCP = True Then
            TEMPNUMERIC = 1
        Else
            TEMPNUMERIC = 0
        End If
        KSPBAS1.KSPDoSetIniString(keyname1, "COM_TCP", TEMPNUMERIC.ToString, FILENAMEINI)

    End Sub
    Public Sub DoReadCommSelect()
        '//////////////////////////////////////////////////////////////////
        Dim FILENAMEINI As String = G_MyPath & "\" & GC_PROTOCOL_INIFILE
        Dim keyname1 As String = "COMSELECT"
        Dim TEMPNUMERIC As Integer
        TEMPNUMERIC = 0
        ' The current 0 is passed as the default text; if the stored text does not parse, TryParse
        ' leaves TEMPNUMERIC at 0. So anything other than exactly 1, such as 2 or an empty value,
        ' sets G_TCP to False.
        Integer.TryParse(KSPBAS1.KSPDoGetIniString(keyname1, "COM_TCP", TEMPNUMERIC.ToString, FILENAMEINI), TEMPNUMERIC)
        If TEMPNUMERIC = 1 Then
            G_TCP = True
        Else
            G_TCP = False
        End If
    End Sub
    Public Sub DoSaveCOMSet()
        '//////////////////////////////////////////////////////////////////
        Dim FILENAMEINI As String = G_MyPath & "\" & GC_PROTOCOL_INIFILE
        Dim keyname1 As String = "RS232C"
        ' The port is written without conversion, while the two baud rates are converted with
        ' ToString.
        KSPBAS1.KSPDoSetIniString(keyname1, "COMPORT", G_ConnectRS232C_Port, FILENAMEINI)
        KSPBAS1.KSPDoSetIniString(keyname1, "BAUDRATE", G_RS232CBaudRate.ToString, FILENAMEINI)
        KSPBAS1.KSPDoSetIniString(keyname1, "RS485BAUD", G_RS485BaudRate.ToString, FILENAMEINI)
    End Sub
    Public Sub DoSaveLANSet()
        '//////////////////////////////////////////////////////////////////
        Dim FILENAMEINI As String = G_MyPath & "\" & GC_PROTOCOL_INIFILE
        Dim keyname1 As String = "TCPIP"
        KSPBAS1.KSPDoSetIniString(keyname1, "IPADR", G_SendIP, FILENAMEINI)
        KSPBAS1.KSPDoSetIniString(keyname1, "PORTNO", G_SendPortNo.ToString, FILENAMEINI)
    End Sub
    '////////////////////////////////////////////////////////////////////////
    Public Sub DoSaveMailSendToInf()
        '////////////////////////////////////////////////////////////////////////////
        Dim FILENAMEINI As String = G_MyPath & "\" & "EcoViewer_System.ini"
        Dim keyname1 As String = "SENDTO"
        ' Keys use two-digit padding, so idx 3 becomes ADDRESS03; only entries 1 to 8 of G_SendTo
        ' are written, and element 0 is skipped.
        For idx As Integer = 1 To 8
            KSPBAS1.KSPDoSetIniString(keyname1, "ADDRESS" & idx.ToString("00"), G_SendTo(idx), FILENAMEINI)
        Next
    End Sub
    '////////////////////////////////////////////////////////////////////////
    Public Sub DoSaveAlarmOptionInf()
        '////////////////////////////////////////////////////////////////////////////
        Dim FILENAMEINI As String = G_MyPath & "\" & "ALARMOPTION.INI"
        Dim keyname1 As String = "ALARMOPTION"
        ' The three kW thresholds are written with one decimal place, so 12.34 becomes 12.3 and 5
        ' becomes 5.0. The first key keeps the G_ prefix, so a reader must use G_CHUUIKW exactly.
        KSPBAS1.KSPDoSetIniString(keyname1, "G_CHUUIKW", G_CHUUIKW.ToString("0.0"), FILENAMEINI)
        KSPBAS1.KSPDoSetIniString(keyname1, "KEIKAIKW", G_KEIKAIKW.ToString("0.0"), FILENAMEINI)
        KSPBAS1.KSPDoSetIniString(keyname1, "GENKAIKW", G_GENKAIKW.ToString("0.0"), FILENAMEINI)
        KSPBAS1.KSPDoSetIniString(keyname1, "CHUUIEXEMM", G_CHUUIEXEMM.ToString, FILENAMEINI)
        KSPBAS1.KSPDoSetIniString(keyname1, "KEIKAIEXEMM", G_KEIKAIEXEMM.ToString, FILENAMEINI)
        KSPBAS1.KSPDoSetIniString(keyname1, "GENKAISTOPMM", G_GENKAISTOPMM.ToString, FILENAMEINI)
        KSPBAS1.KSPDoSetIniString(keyname1, "KEIHOUENDMM", G_KEIHOUENDMM.ToString, FILENAMEINI) '2023/07/29
    End Sub
    '■2023/8/20
    Public Sub DoSaveJUNJOControl()
        '////////////////////////////////////////////////////////////////////////////
        Dim FILENAMEINI As String = G_MyPath & "\" & "CONTROL.INI"
        Dim keyname1 As String = "JUNJOCTL"
        ' Pages 1 to 10 are stored as PAGE01 to PAGE10 under JUNJOCTL, the same keys
        ' DoReadJUNJOControl looks up.
        For idx As Integer = 1 To 10
            KSPBAS1.KSPDoSetIniString(keyname1, "PAGE" & idx.ToString("00"), G_JUNJOCTL(idx), FILENAMEINI)
        Next
    End Sub
    Public Sub DoReadJUNJOControl()
        '////////////////////////////////////////////////////////////////////////////
        Dim FILENAMEINI As String = G_MyPath & "\" & "CONTROL.INI"
        Dim keyname1 As String = "JUNJOCTL"
        Dim temp As String
        ' A string of 48 zero characters is both the default handed to the INI read and the
        ' fallback below.
        temp = StrDup(48, "0"c)
        For idx As Integer = 1 To 10
            G_JUNJOCTL(idx) = KSPBAS1.KSPDoGetIniString(keyname1, "PAGE" & idx.ToString("00"), temp, FILENAMEINI)
            ' Any stored value that is not exactly 48 characters long, such as a 47-character or
            ' empty entry, is discarded whole for the all-zero default rather than padded or
            ' trimmed.
            If G_JUNJOCTL(idx).Length <> 48 Then G_JUNJOCTL(idx) = temp
        Next
    End Sub


    Public Sub DoSaveKEIHOUControl()
        '////////////////////////////////////////////////////////////////////////////
        Dim FILENAMEINI As String = G_MyPath & "\" & "CONTROL.INI"
        Dim keyname1 As String = "ALARMCTL"
        ' This section has 12 pages, two more than JUNJOCTL and KUUCHOUKICTL, so G_KEIHOUCTL must
        ' have indexes up to 12.
        For idx As Integer = 1 To 12
            KSPBAS1.KSPDoSetIniString(keyname1, "PAGE" & idx.ToString("00"), G_KEIHOUCTL(idx), FILENAMEINI)
        Next
    End Sub
    Public Sub DoReadKEIHOUControl()
        '////////////////////////////////////////////////////////////////////////////
        Dim FILENAMEINI As String = G_MyPath & "\" & "CONTROL.INI"
        Dim keyname1 As String = "ALARMCTL"
        Dim temp As String
        temp = StrDup(24, "0"c)
        For idx As Integer = 1 To 12
            G_KEIHOUCTL(idx) = KSPBAS1.KSPDoGetIniString(keyname1, "PAGE" & idx.ToString("00"), temp, FILENAMEINI)
            ' Same width check as the other control reads, here with a width of 24 characters.
            If G_KEIHOUCTL(idx).Length <> 24 Then G_KEIHOUCTL(idx) = temp
        Next
    End Sub
    Public Sub DoSaveKEIHOUControlPercent()
        '////////////////////////////////////////////////////////////////////////////
        Dim FILENAMEINI As String = G_MyPath & "\" & "CONTROL.INI"
        Dim keyname1 As String = "ALARMCTLPERCENT"
        For idx As Integer = 1 To 12
            KSPBAS1.KSPDoSetIniString(keyname1, "PAGE" & idx.ToString("00"), G_KEIHOUCTLPERCENT(idx), FILENAMEINI)
        Next
    End Sub
    Public Sub DoReadKEIHOUControlPercent()
        '////////////////////////////////////////////////////////////////////////////
        Dim FILENAMEINI As String = G_MyPath & "\" & "CONTROL.INI"
        Dim keyname1 As String = "ALARMCTLPERCENT"
        Dim temp As String
        ' Percent pages use a 64-character width, wider than the 24 of ALARMCTL, though both
        ' sections hold 12 pages.
        temp = StrDup(64, "0"c)
        For idx As Integer = 1 To 12
            G_KEIHOUCTLPERCENT(idx) = KSPBAS1.KSPDoGetIniString(keyname1, "PAGE" & idx.ToString("00"), temp, FILENAMEINI)
            If G_KEIHOUCTLPERCENT(idx).Length <> 64 Then G_KEIHOUCTLPERCENT(idx) = temp
        Next
    End Sub

    Public Sub DoSaveKUUCHOUKIControl()
        '////////////////////////////////////////////////////////////////////////////
        Dim FILENAMEINI As String = G_MyPath & "\" & "CONTROL.INI"
        Dim keyname1 As String = "KUUCHOUKICTL"
        For idx As Integer = 1 To 10
            KSPBAS1.KSPDoSetIniString(keyname1, "PAGE" & idx.ToString("00"), G_KUUCHOUKICTL(idx), FILENAMEINI)
        Next
    End Sub
    Public Sub DoReadKUUCHOUKIControl()
        '////////////////////////////////////////////////////////////////////////////
        Dim FILENAMEINI As String = G_MyPath & "\" & "CONTROL.INI"
        Dim keyname1 As String = "KUUCHOUKICTL"
        Dim temp As String 'IF CONTROLLER
        temp = StrDup(8, "0"c)
        For idx As Integer = 1 To 10
            G_KUUCHOUKICTL(idx) = KSPBAS1.KSPDoGetIniString(keyname1, "PAGE" & idx.ToString("00"), temp, FILENAMEINI)
            ' Entries here are 8 characters wide; a value of any other length is reset to eight
            ' zeros.
            If G_KUUCHOUKICTL(idx).Length <> 8 Then G_KUUCHOUKICTL(idx) = temp
        Next
    End Sub
    '■
    Public Sub DoSaveKISETUTAI()
        '////////////////////////////////////////////////////////////////////////////
        Dim FILENAMEINI As String = G_MyPath & "\" & "CONTROL.INI"
        Dim keyname1 As String = "KISETUTAI"
        ' Channel keys use at least two digits, CH01 onward, and channel 100 or more gets three;
        ' with G_NumKOKI at 0 or below the loop writes nothing.
        For idx As Integer = 1 To G_NumKOKI
            KSPBAS1.KSPDoSetIniString(keyname1, "CH" & idx.ToString("00"), G_KISETUTAI(idx), FILENAMEINI)
        Next
    End Sub
    Public Sub DoReadKISETUTAI()
        '////////////////////////////////////////////////////////////////////////////
        Dim FILENAMEINI As String = G_MyPath & "\" & "CONTROL.INI"
        Dim keyname1 As String = "KISETUTAI"
        For idx As Integer = 1 To G_NumKOKI
            ' The same 32-character literal is both the default passed to the read and the
            ' replacement when the stored text is not exactly 32 characters long.
            G_KISETUTAI(idx) = KSPBAS1.KSPDoGetIniString(keyname1, "CH" & idx.ToString("00"), "01010331040106300701093010011231", FILENAMEINI)
            If G_KISETUTAI(idx).Length <> 32 Then G_KISETUTAI(idx) = "01010331040106300701093010011231"
        Next
    End Sub

    Public Sub DoSaveKISETUBETUJIKANTAI()
        '////////////////////////////////////////////////////////////////////////////
        Dim FILENAMEINI As String = G_MyPath & "\" & "CONTROL.INI"
        Dim keyname1 As String = "KISETUBETUJIKANTAI"
        For idx As Integer = 1 To G_NumKOKI
            KSPBAS1.KSPDoSetIniString(keyname1, "CH" & idx.ToString("00"), G_KISETUJIKANTAI(idx), FILENAMEINI)
        Next
    End Sub
    Public Sub DoReadKISETUBETUJIKANTAI()
        '////////////////////////////////////////////////////////////////////////////
        Dim FILENAMEINI As String = G_MyPath & "\" & "CONTROL.INI"
        Dim keyname1 As String = "KISETUBETUJIKANTAI"
        For idx As Integer = 1 To G_NumKOKI
            ' The 128-character literal has the same two roles here: default for the read and
            ' replacement for a value of any other length.
            G_KISETUJIKANTAI(idx) = KSPBAS1.KSPDoGetIniString(keyname1, "CH" & idx.ToString("00"), "00002359000023590000235900002359000023590000235900002359000023590000235900002359000023590000235900002359000023590000235900002359", FILENAMEINI)
            If G_KISETUJIKANTAI(idx).Length <> 128 Then G_KISETUJIKANTAI(idx) = "00002359000023590000235900002359000023590000235900002359000023590000235900002359000023590000235900002359000023590000235900002359"
        Next
    End Sub

    Public Sub DoSaveKISETUBETUControl()
        '////////////////////////////////////////////////////////////////////////////
        Dim FILENAMEINI As String = G_MyPath & "\" & "CONTROL.INI"
        Dim keyname1 As String = "KISETUBETUCTL"
        For idx As Integer = 1 To G_NumKOKI
            ' This section pads channel keys to four digits, so channel 12 is CH0012 rather than
            ' CH12 as in KISETUTAI; DoReadKISETUBETUControl uses the same format, and the two must
            ' stay in step.
            KSPBAS1.KSPDoSetIniString(keyname1, "CH" & idx.ToString("0000"), G_KISETUBETUCTL(idx), FILENAMEINI)
        Next
    End Sub
    Public Sub DoReadKISETUBETUControl()
        '////////////////////////////////////////////////////////////////////////////
        Dim FILENAMEINI As String = G_MyPath & "\" & "CONTROL.INI"
        Dim keyname1 As String = "KISETUBETUCTL"
        Dim temp As String
        temp = StrDup(64, "0"c)
        For idx As Integer = 1 To G_NumKOKI
            G_KISETUBETUCTL(idx) = KSPBAS1.KSPDoGetIniString(keyname1, "CH" & idx.ToString("0000"), temp, FILENAMEINI)
            ' Values must be exactly 64 characters; anything else becomes the 64-zero default.
            If G_KISETUBETUCTL(idx).Length <> 64 Then G_KISETUBETUCTL(idx) = temp
        Next
    End Sub
End Module
