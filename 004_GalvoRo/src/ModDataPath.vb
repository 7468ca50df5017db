Option Strict Off
Option Explicit On
''' <summary>
''' Where the data of the current location (group) lives. 003's ModMultiGRP keeps the group number
''' and FOLDER.INI; here the parent folder of group 0 can be moved (FrmMaintenance), and the
''' sub-folders of demand, eco, temperature and history files hang below it.
''' </summary>
Module ModDataPath
    Public G_VelmeLinFileDMD_ParentSubFolder As String = "ECDMLOG"
    Public G_VelmeLinFileECO_ParentSubFolder As String = "\GRP01"
    Public G_VelmeLinFileECO_ParentSubFolder2 As String = "EC1"
    Public G_VelmeLinFileTEMP_ParentSubFolder As String = "ECDAT"
    Public G_VelmeLinFileTEMP_ParentSubFolder2 As String = "TEMP"
    Private Const C_RIREKI_SubFolder As String = "\RIREKI\"
    Private Const C_PARENTFOLDER_DEFAULT As String = "C:"
    Private Loc_ParentFolder00 As String = C_PARENTFOLDER_DEFAULT
    Private Loc_ParentFolder As String = C_PARENTFOLDER_DEFAULT

    ''' <summary>
    ''' 004's name for 003's G_CurrentGRPNo: one number for both.
    ''' </summary>
    Public Property G_CurrentFolderNo As Integer
        Get
            Return G_CurrentGRPNo
        End Get
        Set(ByVal value As Integer)
            G_CurrentGRPNo = value
        End Set
    End Property

    Public ReadOnly Property GC_FOLDERNO_MAX As Integer
        Get
            Return GC_GRPNO_MAX
        End Get
    End Property

    ''' <summary>
    ''' Reads the current group and the group list (FOLDER.INI), and the parent folder of group 0
    ''' (FOLDER.INI [SYSTEM] PARENTFOLDER).
    ''' </summary>
    Public Sub DoDataPath_Init()
        DoDataPath_ReadInf_CurrentGRP()
        Loc_ParentFolder00 = KSPDoGetIniString("SYSTEM", "PARENTFOLDER", C_PARENTFOLDER_DEFAULT, DoRetFOLDERNOINIFILEfullpath())
        DoDataPath_SetParentFolder()
    End Sub

    ''' <summary>
    ''' With a folder: it becomes (and is saved as) the parent folder of group 0. Then the parent
    ''' folder of the current group is taken: group 0 that folder, group n C:\GRPMULTI\nn.
    ''' </summary>
    Public Sub DoDataPath_SetParentFolder(Optional ByVal sDir As String = "")
        If sDir <> "" Then
            Loc_ParentFolder00 = sDir
            KSPDoSetIniString("SYSTEM", "PARENTFOLDER", sDir, DoRetFOLDERNOINIFILEfullpath())
        End If
        If G_CurrentGRPNo = 0 Then
            Loc_ParentFolder = Loc_ParentFolder00
        Else
            Loc_ParentFolder = System.IO.Path.GetDirectoryName(DoRetECOParentFolder())
        End If
    End Sub

    Public Function DoDataPath_RetParentFolder() As String
        Return Loc_ParentFolder
    End Function

    Public Function DoRetParentPath() As String
        Return DoDataPath_RetParentFolder()
    End Function

    Public Function DoDataPath_RetStatus() As String
        Return "DATA=" & DoRetParentPath()
    End Function

    Public Function DoRetPath_DMDRIREKI() As String
        Return DoRetParentPath() & C_RIREKI_SubFolder
    End Function
    Public Function DoRetPath_COMRIREKI() As String
        Return DoRetParentPath() & C_RIREKI_SubFolder
    End Function
    Public Function DoRetPath_UPDRIREKI() As String
        Return DoRetParentPath() & C_RIREKI_SubFolder
    End Function
    Public Function DoRetPath_PWRRIREKI() As String
        Return DoRetParentPath() & C_RIREKI_SubFolder
    End Function

    ''' <summary>
    ''' Folders of one channel's eco and temperature day files (used by 003's ModBeOne).
    ''' </summary>
    Public Function DoGetEcoDataDir(ByVal intGrp As Integer, ByVal sYear As String, ByVal intCH As Integer) As String
        Return DoRetParentPath() & G_VelmeLinFileECO_ParentSubFolder & "\" & G_VelmeLinFileECO_ParentSubFolder2 & "\Y" & sYear & "\DAY\CH" & intCH.ToString("00")
    End Function
    Public Function DoGetEcoTempDir(ByVal sYear As String, ByVal intCH As Integer) As String
        Return DoRetParentPath() & "\" & G_VelmeLinFileTEMP_ParentSubFolder & "\" & G_VelmeLinFileTEMP_ParentSubFolder2 & "\Y" & sYear & "\DAY\CH" & intCH.ToString("00")
    End Function

    ''' <summary>
    ''' Number of sub-units of the current group: the count typed in the base settings.
    ''' </summary>
    Public Function DoMultiGRP_KOKISUU() As Integer
        Return G_KOKISUU00
    End Function
End Module
