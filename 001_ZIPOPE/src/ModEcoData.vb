''' <summary>
''' Builds the paths of per-day data text files, both on disk under G_EcoData_TopDir and as
''' '/'-separated entry names inside a ZIP, plus the name of the monthly DMD file. The ZIP variants
''' share DoRetEcoFolderFullpathInZIP, so each file entry sits under the directory entry that
''' function returns.
''' </summary>
Module ModEcoData
    Public G_EcoData_TopDir As String = "C:\GRP01\EC1\Y"
    Public G_EcoData_TopDirInZIP As String = "GRP01/EC1/Y"
    Public G_EcoData_TopMostDirInZIP As String = "GRP01/"

    Public Function DoRetEcoFileFullpath(intYYYY As Integer, intMM As Integer, intDD As Integer, intCH As Integer) As String
        Dim Ret_val As String
        Ret_val = ""

        ' Any argument out of range returns an empty string, and the day is checked only against
        ' 1–31. Example: 7, 4, 5, 3 gives C:\GRP01\EC1\Y0007\DAY\CH03\m04d05.TXT.
        If intYYYY < 0 Or intYYYY > 9999 Then Return (Ret_val)
        If intMM < 1 Or intMM > 12 Then Return (Ret_val)
        If intDD < 1 Or intDD > 31 Then Return (Ret_val)
        If intCH < 1 Or intCH > 99 Then Return (Ret_val)

        Ret_val = G_EcoData_TopDir & intYYYY.ToString("0000") & "\DAY\CH" & intCH.ToString("00") & "\m" & intMM.ToString("00") & "d" & intDD.ToString("00") & ".TXT"
        Return (Ret_val)
    End Function
    Public Function DoRetEcoFileFullpathInZIP(intYYYY As Integer, intMM As Integer, intDD As Integer, intCH As Integer) As String
        Dim Ret_val As String
        Ret_val = ""

        If intYYYY < 0 Or intYYYY > 9999 Then Return (Ret_val)
        If intMM < 1 Or intMM > 12 Then Return (Ret_val)
        If intDD < 1 Or intDD > 31 Then Return (Ret_val)
        If intCH < 1 Or intCH > 99 Then Return (Ret_val)

        Ret_val = DoRetEcoFolderFullpathInZIP(intYYYY, intCH) & "m" & intMM.ToString("00") & "d" & intDD.ToString("00") & ".TXT"
        Return (Ret_val)

    End Function
    Public Function DoRetEcoFolderFullpathInZIP(intYYYY As Integer, intCH As Integer) As String
        Dim Ret_val As String
        Ret_val = ""

        If intYYYY < 0 Or intYYYY > 9999 Then Return (Ret_val)
        If intCH < 1 Or intCH > 99 Then Return (Ret_val)

        ' The result ends in '/', so it works both as a directory entry name and as the prefix for
        ' file entries.
        Ret_val = G_EcoData_TopDirInZIP & intYYYY.ToString("0000") & "/DAY/CH" & intCH.ToString("00") & "/"
        Return (Ret_val)
    End Function
    'C:\ECDMLOG\
    Public Function DoRetDMDFileFullpath(intYYYY As Integer, intMM As Integer) As String
        Return ("C:\ECDMLOG\" & DoRetDMDFileName(intYYYY, intMM))
    End Function

    Public Function DoRetDMDFileName(intYYYY As Integer, intMM As Integer) As String
        'DMDyymm.TXT
        Dim yystr As String

        ' Months are clamped into 1–12 instead of rejected, and only the last two digits of the
        ' four-digit year are kept: year 7 with month 13 gives DMD0712.TXT.
        If intMM < 1 Then
            intMM = 1
        End If
        If intMM > 12 Then
            intMM = 12
        End If
        yystr = intYYYY.ToString("0000")
        Return ("DMD" & yystr.Substring(yystr.Length - 2, 2) & intMM.ToString("00") & ".TXT")
    End Function

End Module
