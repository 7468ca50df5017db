' Wraps System.IO.Compression to build and unpack ZIP archives, setting G_ZIPErrMsg and returning
' -1 on failure. One archive at a time is held in Loc_arcZIP; DoARC_OpenZIP opens it in Update
' mode and DoARC_CloseZIP disposes it, which is when pending changes are written. The add
' functions that take no path work on the open archive and leave it open. Those that take a path
' open it themselves, and of these DoAddFileWithDIR2ZIP and DoARC_AddFile2ZIP__ also close it.
' DoMakeZip_byDIR and DoExtractZip work on whole folders and do not touch the shared archive.
Option Strict On
Option Explicit On
Imports System
Imports System.IO.Compression
Module ModZIP
    Public G_ZIPErrMsg As String = ""
    Private Loc_arcZIP As ZipArchive = Nothing
    Private Loc_arcZIPFile As String = ""

    ''' <summary>
    ''' Adds a directory entry and then a file entry in one open-and-close cycle. A return of 1
    ''' means the archive was already open; the Finally still closes it, so later calls that take no
    ''' path need a fresh DoARC_OpenZIP.
    ''' </summary>
    Public Function DoAddFileWithDIR2ZIP(sZIPFullPath As String, sDIRinZIP As String,
                                         sFileinZIP As String, sFile As String) As Integer
        Dim Ret_val As Integer
        Ret_val = 0
        G_ZIPErrMsg = ""
        Try
            Ret_val = DoARC_OpenZIP(sZIPFullPath)
            If (Ret_val < 0) Then
                Return (Ret_val)
            End If

            Try
                Loc_arcZIP.CreateEntry(sDIRinZIP)
                Loc_arcZIP.CreateEntryFromFile(sFile, sFileinZIP)

            Finally
                DoARC_CloseZIP()
            End Try

        Catch ex As Exception
            G_ZIPErrMsg = ex.Message
            Ret_val = (-1)

        End Try
        Return (Ret_val)
    End Function

    ''' <summary>
    ''' Returns 0 after opening, 1 when the same path is already open and the existing archive is
    ''' reused, or -1 on failure. A different path closes the current archive first.
    ''' </summary>
    Public Function DoARC_OpenZIP(sZIPFullPath As String) As Integer
        Dim Ret_val As Integer
        Ret_val = 0
        Try
            If Loc_arcZIP Is Nothing Then
                Loc_arcZIP = ZipFile.Open(sZIPFullPath, ZipArchiveMode.Update)
                Loc_arcZIPFile = sZIPFullPath
            Else
                If Loc_arcZIPFile = sZIPFullPath Then
                    Return (1) 'Again call the ZIP opened
                End If
                DoARC_CloseZIP()
                Loc_arcZIP = ZipFile.Open(sZIPFullPath, ZipArchiveMode.Update)
                Loc_arcZIPFile = sZIPFullPath

            End If
        Catch ex As Exception
            ' This path returns -1 and sets G_ZIPErrMsg.
            G_ZIPErrMsg = ex.Message
            Ret_val = (-1)

        End Try
        Return (Ret_val)
    End Function
    ''' <summary>
    ''' Call this only while an archive is open; the stored path is cleared first, so a later
    ''' DoARC_OpenZIP opens afresh.
    ''' </summary>
    Public Sub DoARC_CloseZIP()
        Loc_arcZIPFile = ""
        Loc_arcZIP.Dispose()
        Loc_arcZIP = Nothing
    End Sub
    ''' <summary>
    ''' A name ending in '/', such as those DoRetEcoFolderFullpathInZIP builds, gives an empty
    ''' directory entry in the open archive.
    ''' </summary>
    Public Function DoARC_AddBlankDIR2ZIP(sBlankDIR As String) As Integer
        Dim Ret_val As Integer
        Ret_val = 0
        G_ZIPErrMsg = ""

        Try
            Loc_arcZIP.CreateEntry(sBlankDIR)
        Catch ex As Exception
            G_ZIPErrMsg = ex.Message
            Ret_val = (-1)
        End Try
        Return (Ret_val)
    End Function

    Public Function DoARC_AddFile2ZIP(sAddNameinZIP As String, sExistedFile As String) As Integer
        Dim Ret_val As Integer
        Ret_val = 0
        G_ZIPErrMsg = ""
        Try
            Loc_arcZIP.CreateEntryFromFile(sExistedFile, sAddNameinZIP)
        Catch ex As Exception
            G_ZIPErrMsg = ex.Message
            Ret_val = (-1)
        End Try
        Return (Ret_val)
    End Function
    ''' <summary>
    ''' Writes sContents as UTF-8 into a new entry of the open archive, and closing the writer ends
    ''' that entry's stream.
    ''' </summary>
    Public Function DoARC_AddOwnNewFile2ZIP(sAddNameinZIP As String, sContents As String) As Integer
        Dim Ret_val As Integer

        Ret_val = 0
        G_ZIPErrMsg = ""
        Try
            Dim entry As ZipArchiveEntry = Loc_arcZIP.CreateEntry(sAddNameinZIP)
            ' Add some lines to text file stream in entry
            Dim sw As New System.IO.StreamWriter(entry.Open, System.Text.Encoding.GetEncoding("utf-8"))
            sw.Write(sContents)
            sw.Close()
            sw.Dispose()
        Catch ex As Exception
            G_ZIPErrMsg = ex.Message
            Ret_val = (-1)
        End Try
        Return (Ret_val)
    End Function
    Public Function DoARC_AddBlankDIR2ZIP__(sZIPFullPath As String, sBlankDIR As String) As Integer
        Dim Ret_val As Integer
        Ret_val = 0
        G_ZIPErrMsg = ""

        Try
            Ret_val = DoARC_OpenZIP(sZIPFullPath)
            If (Ret_val < 0) Then
                Return (Ret_val)
            End If

            Loc_arcZIP.CreateEntry(sBlankDIR)
        Catch ex As Exception
            G_ZIPErrMsg = ex.Message
            Ret_val = (-1)
        End Try
        Return (Ret_val)
    End Function
    Public Function DoARC_AddFile2ZIP1__(sZIPFullPath As String, sExistedFile As String) As Integer
        ' Only the file name is kept for the entry, so C:\a\b.txt is stored as b.txt at the
        ' archive root.
        Dim sName As String = IO.Path.GetFileName(sExistedFile)
        Return DoARC_AddFile2ZIP__(sZIPFullPath, sName, sExistedFile)
    End Function

    Public Function DoARC_AddFile2ZIP__(sZIPFullPath As String, sAddNameinZIP As String, sExistedFile As String) As Integer
        Dim Ret_val As Integer
        Ret_val = 0
        G_ZIPErrMsg = ""
        Try
            Ret_val = DoARC_OpenZIP(sZIPFullPath)
            If (Ret_val < 0) Then
                Return (Ret_val)
            End If
            Loc_arcZIP.CreateEntryFromFile(sExistedFile, sAddNameinZIP)
            ' The archive is closed here on success, and in the Catch after a failed add.
            DoARC_CloseZIP()

        Catch ex As Exception
            G_ZIPErrMsg = ex.Message
            Ret_val = (-1)
            DoARC_CloseZIP()
        End Try
        Return (Ret_val)
    End Function

    Public Function DoARC_AddOwnNewFile2ZIP__(sZIPFullPath As String, sAddNameinZIP As String, sContents As String) As Integer
        Dim Ret_val As Integer
        Ret_val = 0
        G_ZIPErrMsg = ""
        Try
            Ret_val = DoARC_OpenZIP(sZIPFullPath)
            If (Ret_val < 0) Then
                Return (Ret_val)
            End If
            Dim entry As ZipArchiveEntry = Loc_arcZIP.CreateEntry(sAddNameinZIP)
            ' Add some lines to text file stream in entry
            Dim sw As New System.IO.StreamWriter(entry.Open, System.Text.Encoding.GetEncoding("shift_jis"))
            sw.Write(sContents)

            sw.Close()
            sw.Dispose()
        Catch ex As Exception
            G_ZIPErrMsg = ex.Message
            Ret_val = (-1)
        End Try
        Return (Ret_val)
    End Function

    Public Function DoMakeZip_byDIR(sSRCFolder As String, sZIPFullPath As String) As Integer
        Dim Ret_val As Integer
        Ret_val = 0
        G_ZIPErrMsg = ""
        Try
            ' With includeBaseDirectory False the folder's contents go to the archive root. Entry
            ' names are encoded as Shift_JIS, and the call fails if a file already exists at
            ' sZIPFullPath.
            ZipFile.CreateFromDirectory(sSRCFolder, sZIPFullPath, CompressionLevel.Optimal, False, System.Text.Encoding.GetEncoding("shift_jis"))
            'CreateFromDirectory; Optimal

        Catch ex As Exception
            G_ZIPErrMsg = ex.Message
            Ret_val = (-1)
        End Try
        Return (Ret_val)
    End Function

    Public Function DoExtractZip(sZIPFullPath As String, sParentFolder As String) As Integer
        Dim Ret_val As Integer
        Ret_val = 0
        G_ZIPErrMsg = ""
        Try
            ' Entry names are decoded as Shift_JIS, matching DoMakeZip_byDIR; extraction fails
            ' with -1 if a target file already exists.
            ZipFile.ExtractToDirectory(sZIPFullPath, sParentFolder, System.Text.Encoding.GetEncoding("shift_jis"))
        Catch ex As Exception
            G_ZIPErrMsg = ex.Message
            Ret_val = (-1)
        End Try
        Return (Ret_val)
    End Function

End Module
