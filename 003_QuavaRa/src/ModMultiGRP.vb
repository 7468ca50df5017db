' Resolves which location group is current and where its data, settings and connection live. Group
' 0 is the main location directly under C:, and groups 1 to GC_GRPNO_MAX sit under C:\GRPMULTI\nn,
' each with an IP, port and name from the FOLDER section of FOLDER.INI.
' DoDataPath_ReadInf_CurrentGRP must run first: it locates FOLDER.INI, loads the group table and
' the main client name, then drops an unusable current group to 0. The Ret functions derive paths,
' IP, port and names from G_CurrentGRPNo.
Option Compare Text
Option Strict Off
Option Explicit On
Imports System.IO.Directory
Module ModMultiGRP

    '//    C:\GalvoRo/FOLDER.INI
    Public G_CurrentGRPNo As Integer = 0    ' GRP01
    Public GC_GRPNO_MAX As Integer = 10
    ''' <summary>
    ''' Only indexes 1 to 10 are filled; group 0 takes its values elsewhere.
    ''' </summary>
    Public G_FolderIPADR(10) As String '/// フォルダ番号は１スタート
    Public G_FolderPORT(10) As Integer
    Public G_FolderLocName(10) As String
    ''' <summary>
    ''' Configured groups plus one for group 0.
    ''' </summary>
    Public G_FolderInfNum As Integer = 0  '//設定されているフォルダ種類数
    Public Const GC_FolderLocName0 As String = "メインロケーション"

    Private Const C_FOLDERNO_INIFILE As String = "FOLDER.INI"
    Private Const C_FOLDERNO_INIPATH As String = "C:\GalvoRo"
    Private G_FOLDERNO_INIPATH As String = C_FOLDERNO_INIPATH
    Private Const C_MUILTIGRP_PARENT As String = "C:\GRPMULTI\"
    Private Const C_MUILTIGRP_PARENT00 As String = "C:"

    Private Const C_DM_Dir As String = "\ECDMLOG"
    Private Const C_ECO_Dir As String = "\GRP01"
    Private Const C_ECO_IniFileDir As String = "Eco.ini"

    Public G_EcoDirName As String = C_MUILTIGRP_PARENT00

    Public Sub DoDataPath_ReadInf_CurrentGRP()

        Dim sFILENAME As String

        sFILENAME = G_MyPath & "\EcoViewer_System.ini"
        ' Must precede the loads below, because DoRetFOLDERNOINIFILEfullpath builds the FOLDER.INI
        ' path from this value.
        G_FOLDERNO_INIPATH = KSPDoGetIniString("SYSTEM", "GALVOROFOLDER", G_FOLDERNO_INIPATH, sFILENAME)

        DoDataPath_InitDefault()
        DoDataPath_InitDefault2()

        DoNormalizeCurrentGRPNo()
    End Sub
    Public Sub DoNormalizeCurrentGRPNo()
        Dim sName As String

        ' Only 0 to GC_GRPNO_MAX is kept. A group whose name lookup comes back empty falls
        ' back to 0.
        If G_CurrentGRPNo < 0 Or G_CurrentGRPNo > GC_GRPNO_MAX Then
            G_CurrentGRPNo = 0
        End If

        ' The lookup itself resets G_CurrentGRPNo to 0 when the number exceeds G_FolderInfNum.
        sName = DoMultiGRP_RetLocName(G_CurrentGRPNo)
        If sName Is Nothing Then
            G_CurrentGRPNo = 0
        ElseIf sName.Length < 1 Then
            G_CurrentGRPNo = 0
        End If

    End Sub

    Public Sub DoDataPath_SaveInf_CurrentGRP()

        Dim L_inifilename As String
        Dim sSection As String

        L_inifilename = DoRetFOLDERNOINIFILEfullpath()

        sSection = "SYSTEM"
        KSPDoSetIniString(sSection, "CURRENTFOLDERNO", G_CurrentGRPNo.ToString, L_inifilename)

    End Sub
    Public Sub DoDataPath_InitDefault()
        Dim L_inifilename As String
        Dim sSection As String
        Dim iINT As Integer

        L_inifilename = DoRetFOLDERNOINIFILEfullpath()

        sSection = "SYSTEM"
        G_CurrentGRPNo = Val(KSPDoGetIniString(sSection, "CURRENTFOLDERNO", G_CurrentGRPNo.ToString, L_inifilename))


        G_FolderInfNum = 0
        '//----------------------
        sSection = "FOLDER"

        ' Stops at the first slot lacking a name or IP, so later slots go uncounted. With three
        ' filled slots, the loop counts 3 and breaks at slot 4, and the +1 makes G_FolderInfNum 4.
        For iINT = 1 To GC_GRPNO_MAX
            G_FolderIPADR(iINT) = KSPDoGetIniString(sSection, "IP" & iINT.ToString("00"), G_FolderIPADR(iINT), L_inifilename)
            G_FolderPORT(iINT) = Val(KSPDoGetIniString(sSection, "PORT" & iINT.ToString("00"), G_FolderPORT(iINT).ToString, L_inifilename))
            G_FolderLocName(iINT) = KSPDoGetIniString(sSection, "NAME" & iINT.ToString("00"), G_FolderLocName(iINT), L_inifilename)
            If G_FolderLocName(iINT) = "" Or G_FolderIPADR(iINT) = "" Then
                Exit For
            End If
            G_FolderInfNum = G_FolderInfNum + 1
        Next
        G_FolderInfNum = G_FolderInfNum + 1

    End Sub

    Public Sub DoDataPath_InitDefault2()
        Dim L_inifilename As String

        ' Always reads the main group's Eco.ini under C:\GRP01, whatever the current group.
        L_inifilename = C_MUILTIGRP_PARENT00 & C_ECO_Dir & "\" & C_ECO_IniFileDir

        '//----------------------
        G_ClientName(1) = GC_FolderLocName0
        G_ClientName(1) = KSPDoGetIniString2("Client", "Name01", G_ClientName(1), L_inifilename)

    End Sub

    Public Sub DoDataPath_SaveInf()
        Dim iINT As Integer
        Dim L_inifilename As String
        Dim sSection As String

        L_inifilename = DoRetFOLDERNOINIFILEfullpath()
        Call DoDataPath_SaveInf_CurrentGRP()


        '//----------------------
        sSection = "FOLDER"

        ' Writes all ten slots, blanks included, so a blank slot ends the table on the next load.
        For iINT = 1 To GC_GRPNO_MAX
            KSPDoSetIniString(sSection, "IP" & iINT.ToString("00"), G_FolderIPADR(iINT), L_inifilename)
            KSPDoSetIniString(sSection, "PORT" & iINT.ToString("00"), G_FolderPORT(iINT).ToString, L_inifilename)
            KSPDoSetIniString(sSection, "NAME" & iINT.ToString("00"), G_FolderLocName(iINT), L_inifilename)
        Next


    End Sub

    Public Function DoRetECOIniname() As String
        Return DoRetECOIniname_inECOParentFolder()
    End Function
    Public Function DoRetECOIniname_inEXEFolder() As String
        Return My.Application.Info.DirectoryPath & "\" & ModVelmeLinFileECO.GC_EcoIniName
    End Function
    Public Function DoRetECOIniname_inECOParentFolder() As String
        Return DoRetECOParentFolder() & "\" & ModVelmeLinFileECO.GC_EcoIniName
    End Function

    Public Function DoRetDMDParentFolder() As String
        Dim sECOPARENT As String

        ' Group 0 gives C:\ECDMLOG; group 3 gives C:\GRPMULTI\03\ECDMLOG.
        If G_CurrentGRPNo = 0 Then
            sECOPARENT = "C:" & C_DM_Dir
        Else
            sECOPARENT = C_MUILTIGRP_PARENT & G_CurrentGRPNo.ToString("00") & C_DM_Dir   '$"C:\GRPMULTI\01(0y_GRPNo)"
        End If

        ' As a full path: Mono maps the "\" of a relative path in opens only, not in Exists.
        Return System.IO.Path.GetFullPath(sECOPARENT)
    End Function
    Public Function DoRetECOParentFolder() As String
        Dim sECOPARENT As String

        ' Same layout ending in GRP01, e.g. C:\GRPMULTI\03\GRP01, but returned without
        ' GetFullPath.
        If G_CurrentGRPNo = 0 Then
            sECOPARENT = "C:" & C_ECO_Dir
        Else
            sECOPARENT = C_MUILTIGRP_PARENT & G_CurrentGRPNo.ToString("00") & C_ECO_Dir   '$"C:\GRPMULTI\01(0y_GRPNo)"
        End If

        Return sECOPARENT
    End Function


    ''' <summary>
    ''' Uses the configured folder when it exists. Otherwise, or if the check throws, it uses
    ''' FOLDER.INI in G_MyPath.
    ''' </summary>
    Public Function DoRetFOLDERNOINIFILEfullpath() As String
        Dim sFOLDERNOINIPATH As String
        Dim sCheckDir As String

        sCheckDir = G_FOLDERNO_INIPATH & "\"

        Try
            Dim adirectormayExist = Exists(sCheckDir)
            If adirectormayExist Then
                sFOLDERNOINIPATH = sCheckDir & C_FOLDERNO_INIFILE
            Else
                sFOLDERNOINIPATH = G_MyPath & "\FOLDER.INI"   '//コアドライブだけ配置
            End If
        Catch ex As Exception
            sFOLDERNOINIPATH = G_MyPath & "\FOLDER.INI"       '//コアドライブだけ配置
        End Try

        Return sFOLDERNOINIPATH
    End Function

    Public Function DoMultiGRP_RetIP() As String

        ' Groups 0, negative numbers and numbers above GC_GRPNO_MAX leave the Select and get
        ' G_IP00. So does a slot with an empty IP and a port below 1. An empty IP with a set port
        ' returns the empty IP.
        Select Case G_CurrentGRPNo
            Case 0  'EW
            Case Is < 1
            Case Is > GC_GRPNO_MAX
            Case Else
                If G_FolderIPADR(G_CurrentGRPNo).Length < 1 And G_FolderPORT(G_CurrentGRPNo) < 1 Then
                Else
                    Return G_FolderIPADR(G_CurrentGRPNo)
                End If
        End Select

        Return G_IP00
    End Function
    Public Function DoMultiGRP_RetPORT() As Integer

        ' Any slot from 1 to GC_GRPNO_MAX returns its stored port, even 0; other numbers get
        ' G_PORT00.
        Select Case G_CurrentGRPNo
            Case 0  'EW
            Case Is < 1
            Case Is > GC_GRPNO_MAX
            Case Else
                Return G_FolderPORT(G_CurrentGRPNo)
        End Select

        Return G_PORT00

    End Function

    ''' <summary>
    ''' A number above G_FolderInfNum is treated as 0 and also resets the global G_CurrentGRPNo.
    ''' Slots 1 to 10 return their name unless the name and port are both empty. Everything else
    ''' gets G_ClientName(1), or GC_FolderLocName0 when that is missing or empty.
    ''' </summary>
    Public Function DoMultiGRP_RetLocName(ByVal intFolderNo As Integer) As String
        Dim sWork As String


        If intFolderNo > G_FolderInfNum Then
            G_CurrentGRPNo = 0
            intFolderNo = G_CurrentGRPNo
        End If

        Select Case intFolderNo
            Case 0  'EW
            Case Is < 1
            Case Is > GC_GRPNO_MAX
            Case Else
                If G_FolderLocName(intFolderNo).Length < 1 And G_FolderPORT(intFolderNo) < 1 Then
                Else
                    Return G_FolderLocName(intFolderNo)
                End If
        End Select

        sWork = G_ClientName(1)
        If sWork Is Nothing Then
            sWork = GC_FolderLocName0
        ElseIf sWork.Length < 1 Then
            sWork = GC_FolderLocName0
        End If

        Return sWork
    End Function

    Public Function DoMultiGRP_RetLocName0() As String
        Return DoMultiGRP_RetLocName(0)

    End Function
End Module
