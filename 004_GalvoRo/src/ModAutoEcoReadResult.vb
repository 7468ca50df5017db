''' <summary>
''' Keeps the start time, end time, incomplete flag and read, error and RN counts for two automatic
''' read jobs, the eco read and the temp-data read, in module-level variables that are mirrored to
''' AUTOREADRESULT.ini under G_MyPath. Section RESULT holds the eco job and section TEMPRESULT holds
''' the temp-data job. A run begins with a WriteStartTime call, which resets the variables through
''' Clear, stamps the start time and writes every key. A later WriteResult call stamps the end time,
''' stores the caller's counts and rewrites the result keys through the matching _Sub routine.
''' DoAutoEcoRead_ReadResult loads the RESULT section back into the same variables and returns its
''' error count.
''' </summary>
Module ModAutoEcoReadResult
    '自動読込結果格納Module
    Public GC_AUTOREADRESULT_INIFILE As String = "AUTOREADRESULT.ini"
    'エコ自動読込
    Public G_AUTOREAD_StaTime As String = ""
    Public G_AUTOREAD_EndTime As String = ""
    Public G_AUTOREAD_InComplete As Integer = 0
    Public G_AUTOREAD_NumRead As Integer = 0
    ''' <summary>
    ''' Clear sets this to -1 and WriteStartTime persists it, so ReadResult on a run that has
    ''' started but not yet reported returns -1 rather than 0.
    ''' </summary>
    Public G_AUTOREAD_NumErr As Integer = 0
    Public G_AUTOREAD_NumRn As Integer = 0
    'Tempdata自動読込
    Public G_AUTOREADTEMP_StaTime As String = ""
    Public G_AUTOREADTEMP_EndTime As String = ""
    Public G_AUTOREADTEMP_InComplete As Integer = 0
    Public G_AUTOREADTEMP_NumRead As Integer = 0
    Public G_AUTOREADTEMP_NumErr As Integer = 0
    Public G_AUTOREADTEMP_NumRn As Integer = 0

    '---OK
    Public Sub DoAutoEcoRead_Clear()
        ' Resets memory only; nothing reaches the INI file until a write routine runs. While a run
        ' is open, InComplete becomes 1 and NumErr becomes -1.
        G_AUTOREAD_StaTime = ""

        G_AUTOREAD_EndTime = ""
        G_AUTOREAD_InComplete = 1
        G_AUTOREAD_NumRead = 0
        G_AUTOREAD_NumErr = -1
        G_AUTOREAD_NumRn = 0
    End Sub

    '---OK
    Public Function DoAutoEcoRead_ReadResult() As Integer
        ' Each key is read with the current variable as its default argument, so values fall back
        ' to what is already in memory; STARTTIME is not read back. Val turns unparsable text into
        ' numbers: "12x" gives 12 and "abc" gives 0.
        Dim strFilePath As String = G_MyPath & "\" & GC_AUTOREADRESULT_INIFILE
        Dim strSecname As String

        'エコ自動読込
        strSecname = "RESULT"
        G_AUTOREAD_EndTime = KSPDoGetIniString(strSecname, "ENDTIME", G_AUTOREAD_EndTime, strFilePath)
        G_AUTOREAD_InComplete = Convert.ToInt32(Val(KSPDoGetIniString(strSecname, "INCOMPLETE", G_AUTOREAD_InComplete.ToString, strFilePath)))
        G_AUTOREAD_NumRead = Convert.ToInt32(Val(KSPDoGetIniString(strSecname, "NUMREAD", G_AUTOREAD_NumRead.ToString, strFilePath)))
        G_AUTOREAD_NumErr = Convert.ToInt32(Val(KSPDoGetIniString(strSecname, "NUMERROR", G_AUTOREAD_NumErr.ToString, strFilePath)))
        G_AUTOREAD_NumRn = Convert.ToInt32(Val(KSPDoGetIniString(strSecname, "NUMRN", G_AUTOREAD_NumRn.ToString, strFilePath)))
        Return G_AUTOREAD_NumErr
    End Function
    '---OK
    Public Sub DoAutoEcoRead_WriteStartTime()
        Dim strFilePath As String = G_MyPath & "\" & GC_AUTOREADRESULT_INIFILE
        Dim strSecname As String

        ' Clearing first means the ENDTIME, NUMREAD, NUMERROR and NUMRN written below are the
        ' reset values, which overwrite figures left by the previous run.
        DoAutoEcoRead_Clear()
        G_AUTOREAD_StaTime = KSPToday2() & " " & KSPTime()

        'エコ自動読込
        strSecname = "RESULT"
        KSPDoSetIniString(strSecname, "STARTTIME", G_AUTOREAD_StaTime, strFilePath)
        KSPDoSetIniString(strSecname, "INCOMPLETE", G_AUTOREAD_InComplete.ToString, strFilePath)
        DoAutoEcoRead_WriteResult_Sub()
    End Sub
    '---OK
    Public Sub DoAutoEcoRead_WriteResult(ByVal intNumRead As Integer, ByVal intNumErr As Integer, ByVal intNumRn As Integer, ByVal intInComplete As Integer)
        ' STARTTIME keeps the value written by WriteStartTime. Each call replaces the end time, so
        ' repeated calls record the latest report.
        G_AUTOREAD_EndTime = KSPToday2() & " " & KSPTime()
        G_AUTOREAD_NumRead = intNumRead
        G_AUTOREAD_NumErr = intNumErr
        G_AUTOREAD_NumRn = intNumRn
        G_AUTOREAD_InComplete = intInComplete
        DoAutoEcoRead_WriteResult_Sub()
    End Sub
    '---OK
    Public Sub DoAutoEcoRead_WriteResult_Sub()
        Dim strFilePath As String = G_MyPath & "\" & GC_AUTOREADRESULT_INIFILE
        Dim strSecname As String

        'エコ自動読込
        strSecname = "RESULT"
        ' Writes every key except STARTTIME from the variables as they stand, so callers must
        ' update the variables before calling it directly.
        KSPDoSetIniString(strSecname, "ENDTIME", G_AUTOREAD_EndTime, strFilePath)
        KSPDoSetIniString(strSecname, "INCOMPLETE", G_AUTOREAD_InComplete.ToString, strFilePath)
        KSPDoSetIniString(strSecname, "NUMREAD", G_AUTOREAD_NumRead.ToString, strFilePath)
        KSPDoSetIniString(strSecname, "NUMERROR", G_AUTOREAD_NumErr.ToString, strFilePath)
        KSPDoSetIniString(strSecname, "NUMRN", G_AUTOREAD_NumRn.ToString, strFilePath)

    End Sub

    '---OK
    Public Sub DoAutoTempRead_Clear()
        G_AUTOREADTEMP_StaTime = ""

        G_AUTOREADTEMP_EndTime = ""
        G_AUTOREADTEMP_InComplete = 1
        G_AUTOREADTEMP_NumRead = 0
        G_AUTOREADTEMP_NumErr = -1
        G_AUTOREADTEMP_NumRn = 0
    End Sub


    '---OK
    Public Sub DoAutoTempRead_WriteStartTime()
        Dim strFilePath As String = G_MyPath & "\" & GC_AUTOREADRESULT_INIFILE
        Dim strSecname As String

        ' Follows the same reset-then-write order as the eco routine, against the TEMPRESULT
        ' section of the same file, so the two jobs keep separate keys.
        DoAutoTempRead_Clear()
        G_AUTOREADTEMP_StaTime = KSPToday2() & " " & KSPTime()

        'Tempdata自動読込
        strSecname = "TEMPRESULT"
        KSPDoSetIniString(strSecname, "STARTTIME", G_AUTOREADTEMP_StaTime, strFilePath)
        KSPDoSetIniString(strSecname, "INCOMPLETE", G_AUTOREADTEMP_InComplete.ToString, strFilePath)
        DoAutoTempRead_WriteResult_Sub()
    End Sub

    '---OK
    Public Sub DoAutoTempRead_WriteResult(ByVal intNumRead As Integer, ByVal intNumErr As Integer, ByVal intNumRn As Integer, ByVal intInComplete As Integer)
        ' Mirrors DoAutoEcoRead_WriteResult for the temp-data variables and section.
        G_AUTOREADTEMP_EndTime = KSPToday2() & " " & KSPTime()
        G_AUTOREADTEMP_NumRead = intNumRead
        G_AUTOREADTEMP_NumErr = intNumErr
        G_AUTOREADTEMP_NumRn = intNumRn
        G_AUTOREADTEMP_InComplete = intInComplete
        DoAutoTempRead_WriteResult_Sub()
    End Sub

    '---OK
    Public Sub DoAutoTempRead_WriteResult_Sub()
        Dim strFilePath As String = G_MyPath & "\" & GC_AUTOREADRESULT_INIFILE
        Dim strSecname As String

        'Tempdata自動読込
        strSecname = "TEMPRESULT"
        KSPDoSetIniString(strSecname, "ENDTIME", G_AUTOREADTEMP_EndTime, strFilePath)
        KSPDoSetIniString(strSecname, "INCOMPLETE", G_AUTOREADTEMP_InComplete.ToString, strFilePath)
        KSPDoSetIniString(strSecname, "NUMREAD", G_AUTOREADTEMP_NumRead.ToString, strFilePath)
        KSPDoSetIniString(strSecname, "NUMERROR", G_AUTOREADTEMP_NumErr.ToString, strFilePath)
        KSPDoSetIniString(strSecname, "NUMRN", G_AUTOREADTEMP_NumRn.ToString, strFilePath)

    End Sub

End Module
