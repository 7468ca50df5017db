Option Strict Off
Option Explicit On
''' <summary>
''' Main module of GalvoRo: shared constants and settings, the real-time demand and sub-unit
''' state, the screen colours, the control-value tables, the masters (Eco.ini) and the form helpers.
''' </summary>
Module ModDemandWatch

#Region "定数"
    Public Const C_NIL As Integer = 0
    Public Const C_FALSE As Integer = 0
    Public Const C_TRUE As Integer = 1
    Public Const C_DISABLE As Integer = 0
    Public Const C_ENABLE As Integer = 1
    Public Const C_LANG_JPN As Integer = 0
    Public Const C_CALENDARLOCMODE_0 As Integer = 0
    Public Const C_CALENDARLOCMODE_1 As Integer = 1
    Public Const C_CalendarShow_0 As Integer = 0
    Public Const C_DispKOKISts_0 As Integer = 0
    Public Const C_GAMENTYPENEW_1 As Integer = 1
    Public Const C_TCPOPENFLAG_0 As Integer = 0
    Public Const C_TCPOPEN_REQUESTFlag_0 As Integer = 0
    ''' <summary>
    ''' Upper index of G_KokiSts and G_KokiStsSTR2; DoInitDemandWath clears slots 1 to this value.
    ''' </summary>
    Public Const GC_KOKISTS_MAX As Integer = 90
    Public GC_PROTOCOL_INIFILE As String = "PROTOCOL.INI"

    Public Enum ENUM_LANGUAGE
        JAPANESE = 0
    End Enum
#End Region

#Region "基本設定"
    Public G_MyIcon As Icon
    Public G_NumKOKI As Integer = 10
    ''' <summary>
    ''' DoMultiGRP_KOKISUU returns this value as the sub-unit count of the current group.
    ''' </summary>
    Public G_KOKISUU00 As Integer = 10
    Public G_RIKIRITU As Integer = 92
    Public G_PowerRate As Double = 0.92
    Public G_RS485BaudRate As Integer = 19200
    Public G_DemandMax As Double = 1000
    Public G_Graph1Scale As Integer = 150
    Public G_UseDemand4Check As Integer = 0
    Public G_LANModeOnOff As Integer = 0
    Public G_UseMail_force As Integer = 0
    Public G_UseAutoCollect_force As Integer = 0

    Public G_LastDayAutoRecv As Integer = 1
    Public G_LastDayAutoHOUR As Integer = 0
    Public G_LastDayAutoMINU As Integer = 15
    Public G_LastMonthAutoRecv As Integer = 1
    Public G_AutoConnect As Integer = 0
    Public G_AutoConnectHOUR As Integer = 0
    Public G_AutoConnectMINU As Integer = 0
    Public G_AutoDisConnHOUR As Integer = 0
    Public G_AutoDisConnMINU As Integer = 0
    Public G_TIMESPECIFIED_HOURTO As Integer = 23
    Public G_TIMESPECIFIED_MINUTO As Integer = 59

    'メール
    Public Const GC_SENDTO_MAX As Integer = 8
    ''' <summary>
    ''' Slots 1 to GC_SENDTO_MAX are used. DoReadMailBaseInf fills them, and a missing address
    ''' becomes "".
    ''' </summary>
    Public G_SendTo(GC_SENDTO_MAX) As String
    Public G_MonthlyMail As Integer = 0
    Public G_AlarmMail As Integer = 0
    Public G_MailSendOption As Integer = 0
    Public G_SendFrSMTP As String = ""
    ''' <summary>
    ''' Used until DoReadMailBaseInf finds an SMTPPort key in MAILINF.INI.
    ''' </summary>
    Public G_SendFrSMTPPort As Integer = 587
    Public G_FromUser As String = ""
    Public G_FromPassword As String = ""
    Public G_FromMailAdr As String = ""
    ''' <summary>
    ''' Both DoReadMailBaseInf and DoSaveMailBaseInf use this file, which sits in G_MyPath.
    ''' </summary>
    Private Const C_MAILINF_INIFILE As String = "MAILINF.INI"

    ''' <summary>
    ''' 003's screens read G_Debug: here it is [DEBUG] DEBUG (G_Debug1).
    ''' </summary>
    Public ReadOnly Property G_Debug As Integer
        Get
            ' The property is read-only, so code that changes the debug level must set G_Debug1
            ' itself.
            Return G_Debug1
        End Get
    End Property

    ''' <summary>
    ''' Texts of 003's screens for another language than Japanese; GalvoRo keeps its own
    ''' (ModLanguage), so these stay empty.
    ''' </summary>
    Public G_FRMLICENSE(10) As String
    Public G_FRMCALENDERSELECT(15) As String
    Public G_FRMMASCHANNEL(10) As String
    Public G_FRMMASCLIENT(5) As String
#End Region

#Region "子機・デマンド"
    Public G_KOKI_ExistFlag(GC_ALLCH_MAX) As Integer
    Public G_ONDOKOKI_ExistFlag(GC_ALLCH_MAX) As Integer
    Public G_KokiSts(GC_KOKISTS_MAX) As Integer
    Public G_KokiStsSTR2(GC_KOKISTS_MAX) As String

    ''' <summary>
    ''' The reading shown on the main screen.
    ''' </summary>
    Public Structure T_DMDisp
        Public DmVal As Double
        Public YsVal As Double
        Public DmShoEne As Double
        Public DmMax As Double
        Public DmTotal As Double
        Public dmDate As String
        Public dmTime As String
        Public TimZan As String
        Public ALMGRP As String
        Public ALMSTS As String
    End Structure
    Public G_DMDisp As T_DMDisp

    ''' <summary>
    ''' One point of the 30-minute graph: time "hhmmss", demand and forecast.
    ''' </summary>
    Public Structure T_DMData
        ''' <summary>
        ''' "hhmmss" without colons; its first two characters are compared to detect a new hour.
        ''' </summary>
        Public dmTime6 As String
        Public DmVal As Double
        Public YsVal As Double
    End Structure
    ''' <summary>
    ''' Upper index of G_DMData. Only slots 1 to G_DMDataCount hold current points, and slot 0 is
    ''' never written.
    ''' </summary>
    Public Const GC_DMDATA_MAX As Integer = 3600
    Public G_DMData(GC_DMDATA_MAX) As T_DMData
    ''' <summary>
    ''' Index of the last stored point; 0 means the graph is empty.
    ''' </summary>
    Public G_DMDataCount As Integer = 0

    ''' <summary>
    ''' Last status of the master unit: alarm code (zz, A1-A3, E1-E3), alarm level and its clock.
    ''' </summary>
    Public Class ClsDmWatch
        Public strALM As String = "zz"
        Public strALF As String = ""
        Public strYYYYMMDD As String = ""
        Public strHHMMSS As String = ""
        Public Function DoRetDmWatchYYYYMMDD() As String
            Return strYYYYMMDD
        End Function
        Public Function DoRetDmWatchHHMMSS() As String
            Return strHHMMSS
        End Function
    End Class
    ''' <summary>
    ''' DoInitDemandWath replaces this instance, so any other reference to the old object keeps the
    ''' old values.
    ''' </summary>
    Public G_DMWatch As New ClsDmWatch

    ''' <summary>
    ''' Adds the reading (dmTime "hh:mm:ss") to the graph, which spans one hour; a new hour starts
    ''' it again.
    ''' </summary>
    Public Sub DoSetDMData_ForGraphDisp(ByVal d As T_DMDisp)
        ' Concatenating with "" turns a Nothing time into "" before Replace runs. For example,
        ' "09:15:30" becomes "091530".
        Dim sTime6 As String = ("" & d.dmTime).Replace(":", "")
        ' Times that are too short are skipped. For example, "9:15:30" gives "91530", which has
        ' only 5 characters.
        If sTime6.Length < 6 Then Exit Sub
        ' Example: the last stored point is "095959" and the new one is "100000". Since "10"
        ' differs from "09", the count drops to 0 and the point goes into slot 1. Older slots are
        ' not cleared; the count alone marks them stale.
        If G_DMDataCount > 0 AndAlso Left(sTime6, 2) <> Left(G_DMData(G_DMDataCount).dmTime6, 2) Then G_DMDataCount = 0
        ' When the buffer is full, the remaining readings of that hour are dropped. Only the next
        ' hour change starts the buffer again.
        If G_DMDataCount >= GC_DMDATA_MAX Then Exit Sub
        G_DMDataCount += 1
        G_DMData(G_DMDataCount).dmTime6 = sTime6
        G_DMData(G_DMDataCount).DmVal = d.DmVal
        G_DMData(G_DMDataCount).YsVal = d.YsVal
    End Sub

    ''' <summary>
    ''' Text of a half-hour's alarm status for the daily report: 1-3 the alarm levels.
    ''' </summary>
    Public Function DoRetDemandSTS(ByVal intFlag As Integer) As String
        ' Any other value, 0 included, gives empty text.
        Select Case intFlag
            Case 1 : Return "注意"
            Case 2 : Return "警戒"
            Case 3 : Return "限界"
            Case Else : Return ""
        End Select
    End Function
#End Region

#Region "画面"
    Public G_GamenType As Integer = 0
    Public G_GamenTypeNew As Integer = 0
    Public G_CalendarShow As Integer = 0
    Public G_GamenBackJpg As String = ""
    Public G_GamenBackPicJpg_Month(12) As String
    Public G_CompanyEtc As String = ""
    Public G_CompanyEtcColorS As String = "255,255,255"
    Public G_CompanyEtcCOL As Color = Color.White
    Public G_SCREENTYPE1_WAKUWIDTH As Integer = 1
    Public G_WIDTH_DMPen As Integer = 2
    Public G_WIDTH_YSPen As Integer = 2
    Public G_SCREENTYPE1_DEFPENCOL As Color = Color.Black
    Public G_SCREENTYPE1_DEFPENCOLNew As Color = Color.Blue
    Public G_SCREENTYPE1_COL_AREAWAKUPEN As Color = Color.Black
    Public G_SCREENTYPE1_COL_WAKUPEN As Color = Color.Black
    Public G_SCREENTYPE1_COL_HASENPEN As Color = Color.Black
    Public G_SCREENTYPE1_COL_DRAWLINEPEN As Color = Color.Black
    Public G_SCREENTYPE1_COL_DRAWCHARPEN As Color = Color.Black
    Public G_COL_DMPen As Color = Color.FromArgb(210, 210, 0)
    Public G_COL_YSPen As Color = Color.FromArgb(0, 0, 210)
    Public G_bBackColoer As Color = Color.FromArgb(64, 64, 90)
    Public G_bForeColor As Color = Color.FromArgb(200, 200, 200)

    Public Sub DoCenterForm(ByRef Fm As Form)
        ' Integer division centres the form. For example, a working height of 1040 and a form
        ' height of 400 give Top 320.
        Fm.Top = (SystemInformation.WorkingArea.Height - Fm.Height) \ 2
        Fm.Left = (SystemInformation.WorkingArea.Width - Fm.Width) \ 2
    End Sub

    ''' <summary>
    ''' Maximises the form and centres the panel in the working area, moved by half the title
    ''' height less half the bottom height.
    ''' </summary>
    Public Sub DoAdjustForm(ByRef Fm As Form, ByRef Pn As Panel, ByVal intTitleHeight As Integer, ByVal intBottomHeight As Integer)
        Fm.WindowState = FormWindowState.Maximized
        ' Example: working height 1040, panel height 800, title 60 and bottom 40 give 240\2 + 30 -
        ' 20 = 130.
        Pn.Top = (SystemInformation.WorkingArea.Height - Pn.Height) \ 2 + intTitleHeight \ 2 - intBottomHeight \ 2
        Pn.Left = (SystemInformation.WorkingArea.Width - Pn.Width) \ 2
    End Sub

    ''' <summary>
    ''' Save dialog: the chosen path, or "" on cancel. The current folder is kept.
    ''' </summary>
    Public Function DoShowSaveDialog(ByVal sDefaultDir As String, ByVal sDefaultFileName As String, ByVal sExtName As String, ByVal sDefaultFilter As String) As String
        ' The current folder is saved because a file dialog can change it; it is restored whether
        ' the user confirms or cancels.
        Dim sOldCurrentDir As String = KSPGetCurrentDir()
        Dim sRtn As String = ""
        Using dlg As New SaveFileDialog()
            ' The extension is appended to the name. For example, "report" and ".csv" give
            ' "report.csv".
            dlg.FileName = sDefaultFileName & sExtName
            dlg.InitialDirectory = sDefaultDir
            dlg.Filter = sDefaultFilter
            dlg.Title = "保存先のファイルを選択してください"
            dlg.RestoreDirectory = True
            dlg.OverwritePrompt = True
            If dlg.ShowDialog() = DialogResult.OK Then sRtn = dlg.FileName
        End Using
        KSpSetCurrentDir(sOldCurrentDir)
        Return sRtn
    End Function

    ''' <summary>
    ''' Same dialog under 003's name.
    ''' </summary>
    Public Function KSPShowSaveDialog(ByVal sDefaultDir As String, ByVal sDefaultFileName As String, ByVal sExtName As String, ByVal sDefaultFilter As String) As String
        Return DoShowSaveDialog(sDefaultDir, sDefaultFileName, sExtName, sDefaultFilter)
    End Function

    ''' <summary>
    ''' Open dialog (003's KSPShowOpenDialog): the chosen path, or "" on cancel.
    ''' </summary>
    Public Function DoShowOpenDialog(ByVal sDefaultDir As String, ByVal sDefaultFileName As String, ByVal sTitle As String, ByVal sDefaultFilter As String) As String
        Return KSPShowOpenDialog(sDefaultDir, sDefaultFileName, "", sDefaultFilter)
    End Function
#End Region

#Region "制御率テーブル"
    ''' <summary>
    ''' Tables are 1-based. Only slots 1 to G_CNTbl_ItemCnt are valid, so at most 99 entries fit.
    ''' </summary>
    Public Const GC_CNTBL_MAX As Integer = 99
    Public G_CNTbl_ItemCnt As Integer = 0
    Public G_CNTbl_VAL(GC_CNTBL_MAX) As Integer
    Public G_CNTbl_DSP(GC_CNTBL_MAX) As String
    Public G_CNTbl_DSP2(GC_CNTBL_MAX) As String

    ''' <summary>
    ''' The Japanese table: the same codes as the English one, with Japanese texts.
    ''' </summary>
    Public Sub DoMakeCNTable()
        ' The English table supplies the codes and texts. Only the words in G_CNTbl_DSP are
        ' replaced, so G_CNTbl_VAL keeps the same codes.
        DoMakeCNTable_English()
        For i As Integer = 1 To G_CNTbl_ItemCnt
            G_CNTbl_DSP(i) = G_CNTbl_DSP(i).Replace("Pause", "停止").Replace("Cont", "連続").Replace("Sec", "秒")
        Next
    End Sub

    ''' <summary>
    ''' Texts of the weekday-control list: the code, then the text ("10:10%").
    ''' </summary>
    Public Sub DoMakeCNTable2()
        For i As Integer = 1 To G_CNTbl_ItemCnt
            ' This reads G_CNTbl_DSP, so it must run after a table has been built. A single-digit
            ' code is padded, so 5 gives "05:".
            G_CNTbl_DSP2(i) = G_CNTbl_VAL(i).ToString("00") & ":" & G_CNTbl_DSP(i)
        Next
    End Sub

    ''' <summary>
    ''' 1-based table index of a code, 0 when it is not in the table.
    ''' </summary>
    Public Function DoConvCNNo2Index(ByVal intCode As Integer) As Integer
        ' The search covers slots 1 to G_CNTbl_ItemCnt and returns the first match. A miss, or an
        ' empty table, gives -1, which Math.Max turns into 0.
        Return Math.Max(0, Array.IndexOf(G_CNTbl_VAL, intCode, 1, G_CNTbl_ItemCnt))
    End Function

    Public Function DoConvIndex2CNNo(ByVal intIndex As Integer) As Integer
        ' Out-of-range indexes give 0, including the 0 that DoConvCNNo2Index returns for an
        ' unknown code.
        If intIndex < 1 Or intIndex > G_CNTbl_ItemCnt Then Return 0
        Return G_CNTbl_VAL(intIndex)
    End Function

    Public Function DoConvVal2CNDSP2(ByVal intCode As Integer) As String
        Dim i As Integer = DoConvCNNo2Index(intCode)
        ' A code missing from the table gives empty text.
        If i < 1 Then Return ""
        Return G_CNTbl_DSP2(i)
    End Function

    Public Function DoConvCNDSP2Val2(ByVal sText As String) As Integer
        ' The text must match a G_CNTbl_DSP2 entry exactly, for example "10:10%" gives code 10.
        ' Otherwise IndexOf returns -1, which the range check turns into 0.
        Return DoConvIndex2CNNo(Array.IndexOf(G_CNTbl_DSP2, sText, 1, G_CNTbl_ItemCnt))
    End Function
#End Region

#Region "マスタ (Eco.ini)"
    ''' <summary>
    ''' G_ClientName therefore has slots 0 and 1.
    ''' </summary>
    Public Const GC_Client_Max As Integer = 1
    Public G_ClientName(GC_Client_Max) As String
    Public G_GroupName(GC_ALLCH_MAX) As String
    ''' <summary>
    ''' G_GroupCh(group, slot) holds the channel number in that slot of that group.
    ''' </summary>
    Public G_GroupCh(GC_ALLCH_MAX, GC_ALLCH_MAX) As Integer
    Public G_GroupChCount(GC_ALLCH_MAX) As Integer
    Public G_ChName(GC_ALLCH_MAX) As String
    Public G_ChGroup(GC_ALLCH_MAX) As Integer
    Public G_ChClient(GC_ALLCH_MAX) As Integer
    Public G_ChBunrui(GC_ALLCH_MAX) As Integer
    Public G_ChNameCnt As Integer = 0

    Private Function DoRetMasIniPath() As String
        ' With the default sub-folder "\GRP01" and a parent of "C:", the path is "C:\GRP01\"
        ' followed by GC_EcoIniName.
        Return DoRetParentPath() & G_VelmeLinFileECO_ParentSubFolder & "\" & GC_EcoIniName
    End Function

    Public Sub DoInitMasGroup()
        Dim sFILE As String = DoRetMasIniPath()
        For gi As Integer = 1 To GC_ALLCH_MAX
            G_GroupName(gi) = KSPDoGetIniString2("Group", "Name" & gi.ToString("00"), "", sFILE)
            ' The count and all slots are cleared before reading, so a shorter list leaves nothing
            ' from an earlier load.
            G_GroupChCount(gi) = 0
            For gci As Integer = 1 To GC_ALLCH_MAX
                G_GroupCh(gi, gci) = 0
            Next
            For gci As Integer = 1 To GC_ALLCH_MAX
                ' The key is the group number then the slot number, two digits each. For example,
                ' group 3, slot 12 reads "ch0312"; a missing key gives Val("") = 0.
                Dim wChNo As Integer = Val(KSPDoGetIniString2("Group", "ch" & gi.ToString("00") & gci.ToString("00"), "", sFILE))
                ' The first 0 ends the group's list. If ch0301 and ch0302 are set, ch0303 is empty
                ' and ch0304 is set, the count is 2.
                If wChNo = 0 Then Exit For
                G_GroupChCount(gi) += 1
                G_GroupCh(gi, gci) = wChNo
            Next
        Next
    End Sub

    Public Sub DoInitMasCh()
        Dim sFILE As String = DoRetMasIniPath()
        G_ChNameCnt = 0
        For ii As Integer = 1 To GC_ALLCH_MAX
            G_ChClient(ii) = Val(KSPDoGetIniString2("Ch", "ClientNo" & ii.ToString("00"), "", sFILE))
            G_ChGroup(ii) = Val(KSPDoGetIniString2("Ch", "GroupNo" & ii.ToString("00"), "", sFILE))
            G_ChBunrui(ii) = Val(KSPDoGetIniString2("Ch", "BunruiNo" & ii.ToString("00"), "", sFILE))
            G_ChName(ii) = KSPDoGetIniString2("Ch", "Name" & ii.ToString("00"), "", sFILE)
            ' Every non-empty name counts, gaps included. Names 1, 2 and 4 give 3 here, while
            ' DoCountNumKOKI_ByCHName gives 2.
            If G_ChName(ii) <> "" Then G_ChNameCnt += 1
        Next
    End Sub

    Public Sub DoSetClient(ByVal iNo As Integer)
        ' Each setter writes one key from the current global array, so the caller fills the array
        ' before calling it.
        KSPDoSetIniString("Client", "Name" & iNo.ToString("00"), G_ClientName(iNo), DoRetMasIniPath())
    End Sub

    Public Sub DoSetGroupName(ByVal iNo As Integer)
        KSPDoSetIniString("Group", "Name" & iNo.ToString("00"), G_GroupName(iNo), DoRetMasIniPath())
    End Sub

    Public Sub DoSetGroupCh(ByVal iNo As Integer, ByVal iChNo As Integer)
        ' Same key pattern that DoInitMasGroup reads, so a stored 0 ends that group's list on the
        ' next read.
        KSPDoSetIniString("Group", "ch" & iNo.ToString("00") & iChNo.ToString("00"), G_GroupCh(iNo, iChNo).ToString, DoRetMasIniPath())
    End Sub

    Public Sub DoSetCh(ByVal iNo As Integer)
        Dim sFILE As String = DoRetMasIniPath()
        KSPDoSetIniString("Ch", "Name" & iNo.ToString("00"), G_ChName(iNo), sFILE)
        KSPDoSetIniString("Ch", "ClientNo" & iNo.ToString("00"), G_ChClient(iNo).ToString, sFILE)
        KSPDoSetIniString("Ch", "GroupNo" & iNo.ToString("00"), G_ChGroup(iNo).ToString, sFILE)
        KSPDoSetIniString("Ch", "BunruiNo" & iNo.ToString("00"), G_ChBunrui(iNo).ToString, sFILE)
    End Sub

    ''' <summary>
    ''' G_NumKOKI becomes the number of channel names before the first empty one.
    ''' </summary>
    Public Sub DoCountNumKOKI_ByCHName()
        ' If every name is filled, the loop finds no empty name and G_NumKOKI keeps its previous
        ' value.
        For ii As Integer = 1 To GC_ALLCH_MAX
            If G_ChName(ii) = "" Then
                G_NumKOKI = ii - 1
                Exit For
            End If
        Next
    End Sub
#End Region

#Region "初期化"
    ''' <summary>
    ''' Clears the real-time state (after ModMain.Init).
    ''' </summary>
    Public Sub DoInitDemandWath()
        ' A new structure sets every number to 0 and every string to Nothing.
        G_DMDisp = New T_DMDisp
        ' With the count at 0, the next graph point goes into slot 1 and the hour check is
        ' skipped.
        G_DMDataCount = 0
        G_DMWatch = New ClsDmWatch
        DoReadMailBaseInf()
        DoInitALARMOPTIONDefault()
        DoReadEventInf1()
        For i As Integer = 1 To GC_KOKISTS_MAX
            G_KokiSts(i) = 0
            G_KokiStsSTR2(i) = ""
        Next
    End Sub

    ''' <summary>
    ''' The data of the current location: its data folder and its masters.
    ''' </summary>
    Public Sub DoDemandEcoViewerInit()
        ' The parent folder comes first because both master readers build their INI path from
        ' DoRetParentPath. Reversing the order would read the previous location's masters.
        DoDataPath_SetParentFolder()
        DoInitMasCh()
        DoInitMasGroup()
    End Sub

    ''' <summary>
    ''' Mail recipients (EcoViewer_System.ini [SENDTO], where 003's DoSaveMailSendToInf writes them)
    ''' and the mail account of SendMail.exe (MAILINF.INI [MAIL]).
    ''' </summary>
    Public Sub DoReadMailBaseInf()
        ' Recipients come from the base-settings file; the SMTP account comes from MAILINF.INI.
        ' Both files sit in G_MyPath.
        Dim sFILE As String = G_MyPath & "\" & C_MAILINF_INIFILE
        For i As Integer = 1 To GC_SENDTO_MAX
            G_SendTo(i) = KSPDoGetIniString2("SENDTO", "ADDRESS" & i.ToString("00"), "", G_MyPath & "\" & GC_INIFILE_BASEINF)
        Next
        ' The current value is the default, so a missing key keeps what is in memory rather than
        ' clearing it.
        G_SendFrSMTP = KSPDoGetIniString2("MAIL", "SMTPServer", G_SendFrSMTP, sFILE)
        G_FromUser = KSPDoGetIniString2("MAIL", "User", G_FromUser, sFILE)
        G_FromPassword = KSPDoGetIniString2("MAIL", "PassWord", G_FromPassword, sFILE)
        G_FromMailAdr = KSPDoGetIniString2("MAIL", "MailAdr", G_FromMailAdr, sFILE)
        ' A missing key keeps the current port; non-numeric text gives 0.
        G_SendFrSMTPPort = Val(KSPDoGetIniString2("MAIL", "SMTPPort", G_SendFrSMTPPort.ToString, sFILE))
    End Sub

    Public Sub DoSaveMailBaseInf()
        Dim sFILE As String = G_MyPath & "\" & C_MAILINF_INIFILE
        KSPDoSetIniString("MAIL", "SMTPServer", G_SendFrSMTP, sFILE)
        KSPDoSetIniString("MAIL", "User", G_FromUser, sFILE)
        KSPDoSetIniString("MAIL", "PassWord", G_FromPassword, sFILE)
        KSPDoSetIniString("MAIL", "MailAdr", G_FromMailAdr, sFILE)
        KSPDoSetIniString("MAIL", "SMTPPort", G_SendFrSMTPPort.ToString, sFILE)
        ' The mail option goes to the base-settings file, not MAILINF.INI. Recipients are saved
        ' elsewhere, by DoSaveMailSendToInf.
        KSPDoSetIniString("BASEINF", "MAILSENDOPTION", G_MailSendOption.ToString, G_MyPath & "\" & GC_INIFILE_BASEINF)
    End Sub

    ''' <summary>
    ''' Alarm limits and times from ALARMOPTION.INI, with the keys 003's DoSaveAlarmOptionInf writes.
    ''' </summary>
    Public Sub DoInitALARMOPTIONDefault()
        Dim sFILE As String = G_MyPath & "\ALARMOPTION.INI"
        Const sAPP As String = "ALARMOPTION"
        ' Each limit uses its current value as the default, and kW limits are formatted with one
        ' decimal. For example, 80 becomes "80.0" and reads back as 80 when the key is missing.
        G_CHUUIKW = Val(KSPDoGetIniString2(sAPP, "G_CHUUIKW", G_CHUUIKW.ToString("0.0"), sFILE))
        G_KEIKAIKW = Val(KSPDoGetIniString2(sAPP, "KEIKAIKW", G_KEIKAIKW.ToString("0.0"), sFILE))
        G_GENKAIKW = Val(KSPDoGetIniString2(sAPP, "GENKAIKW", G_GENKAIKW.ToString("0.0"), sFILE))
        G_CHUUIEXEMM = Val(KSPDoGetIniString2(sAPP, "CHUUIEXEMM", G_CHUUIEXEMM.ToString, sFILE))
        G_KEIKAIEXEMM = Val(KSPDoGetIniString2(sAPP, "KEIKAIEXEMM", G_KEIKAIEXEMM.ToString, sFILE))
        G_GENKAISTOPMM = Val(KSPDoGetIniString2(sAPP, "GENKAISTOPMM", G_GENKAISTOPMM.ToString, sFILE))
        G_KEIHOUENDMM = Val(KSPDoGetIniString2(sAPP, "KEIHOUENDMM", G_KEIHOUENDMM.ToString, sFILE))
    End Sub
#End Region

End Module

''' <summary>
''' 003's ModLicense and ModBeOne reach the program folder and DoEvents under this name.
''' </summary>
Public NotInheritable Class ModGalvoRoDemandEcoViewer
    ''' <summary>
    ''' The value is read from ModMain on every access, so it is never stale.
    ''' </summary>
    Public Shared ReadOnly Property G_MyPath As String
        Get
            Return ModMain.G_MyPath
        End Get
    End Property

    ''' <summary>
    ''' Processes the window messages that are waiting, so the screen stays responsive during long
    ''' loops.
    ''' </summary>
    Public Shared Sub DoDoEvents()
        Application.DoEvents()
    End Sub
End Class
