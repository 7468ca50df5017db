Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Net
''' <summary>
''' FTP: the settings (DemandWatch.ini [FTP]) and the daily upload, at the set time, of the data
''' collected for the day before (the month's demand file and each channel's eco day file).
''' </summary>
Module ModFTP
    Public G_FTPHost As String = ""
    Public G_FTPPort As Integer = 21
    Public G_FTPUser As String = ""
    Public G_FTPPassword As String = ""
    Public G_FTPDir As String = ""
    Public G_FTPHour As Integer = 1
    Public G_FTPMinute As Integer = 0

    Public Sub DoInitFTP()
        Dim sFILE As String = G_MyPath & "\" & GC_INIFILE
        G_FTPHost = KSPDoGetIniString2("FTP", "HOST", G_FTPHost, sFILE)
        G_FTPPort = Val(KSPDoGetIniString2("FTP", "PORT", G_FTPPort.ToString, sFILE))
        G_FTPUser = KSPDoGetIniString2("FTP", "USER", G_FTPUser, sFILE)
        G_FTPPassword = KSPDoGetIniString2("FTP", "PASSWORD", G_FTPPassword, sFILE)
        G_FTPDir = KSPDoGetIniString2("FTP", "DIR", G_FTPDir, sFILE)
        G_FTPHour = Val(KSPDoGetIniString2("FTP", "HOUR", G_FTPHour.ToString, sFILE))
        G_FTPMinute = Val(KSPDoGetIniString2("FTP", "MINUTE", G_FTPMinute.ToString, sFILE))
    End Sub

    Public Sub DoSaveFTP()
        Dim sFILE As String = G_MyPath & "\" & GC_INIFILE
        KSPDoSetIniString("FTP", "HOST", G_FTPHost, sFILE)
        KSPDoSetIniString("FTP", "PORT", G_FTPPort.ToString, sFILE)
        KSPDoSetIniString("FTP", "USER", G_FTPUser, sFILE)
        KSPDoSetIniString("FTP", "PASSWORD", G_FTPPassword, sFILE)
        KSPDoSetIniString("FTP", "DIR", G_FTPDir, sFILE)
        KSPDoSetIniString("FTP", "HOUR", G_FTPHour.ToString, sFILE)
        KSPDoSetIniString("FTP", "MINUTE", G_FTPMinute.ToString, sFILE)
    End Sub

    ''' <summary>
    ''' Uploads the data of day dt that exist: DMDyymm.TXT, and CHnn_mMMdDD.TXT for each channel's
    ''' eco day file, into the server's folder G_FTPDir. Returns the number uploaded, or -1 after the
    ''' first failure (logged).
    ''' </summary>
    Public Function DoFTPUploadCollectedData(ByVal dt As Date) As Integer
        Dim files As New List(Of String())
        files.Add({DoMakeVelmeLinFileFullPathDMD(dt.Year, dt.Month), ""})
        For intCH As Integer = 1 To G_NumKOKI
            files.Add({DoMakeVelmeLinFileFullPathECO(dt.Year, dt.Month, dt.Day, intCH), "CH" & intCH.ToString("00") & "_"})
        Next
        Dim intCnt As Integer = 0
        For Each f As String() In files
            If KSPFileIsExist(f(0)) <> 0 Then Continue For
            Dim sFullPath As String = Path.GetFullPath(f(0))
            Dim sURI As String = "ftp://" & G_FTPHost & ":" & G_FTPPort & "/" & If(G_FTPDir.Trim("/"c) = "", "", G_FTPDir.Trim("/"c) & "/") & f(1) & Path.GetFileName(sFullPath)
            Try
                Dim req As FtpWebRequest = CType(WebRequest.Create(sURI), FtpWebRequest)
                req.Method = WebRequestMethods.Ftp.UploadFile
                req.Credentials = New NetworkCredential(G_FTPUser, G_FTPPassword)
                Dim b As Byte() = File.ReadAllBytes(sFullPath)
                Using s As Stream = req.GetRequestStream()
                    s.Write(b, 0, b.Length)
                End Using
                req.GetResponse().Close()
                intCnt += 1
            Catch ex As Exception
                KSPLogging("FTP upload " & sURI & ": " & ex.Message)
                Return -1
            End Try
        Next
        KSPLogging("FTP upload " & dt.ToString("yyyy/MM/dd") & ": " & intCnt & " files")
        Return intCnt
    End Function
End Module
