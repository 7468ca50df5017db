Option Strict Off
Option Explicit On
Partial Module ModGalvoRoEvent
    ''' <summary>
    ''' Marks the monthly run as not done since the built-in date, so that it runs in the next month
    ''' check (FrmBaseInfSet, when the monthly mail is switched on).
    ''' </summary>
    Public Sub DoSaveEventInf1_LastMonthCLEAR()
        G_LastMonthExecYYYYMMDD = 20170101
        G_LastMonthExecYYYYMM = G_LastMonthExecYYYYMMDD \ 100
        KSPDoSetIniString("AUTOUPDATE", "LASTMONTHEXECDATE", G_LastMonthExecYYYYMMDD.ToString, G_MyPath & "\" & C_EVENTFILE)
    End Sub
End Module
