' Keeps three last-run dates for automatic jobs (daily, monthly and monthly mail) in the
' AUTOUPDATE section of EVENT.ini under G_MyPath. DoReadEventInf1 loads all three, using the
' current field values as defaults. Each DoSaveEventInf1_* routine stamps one date with today's
' value from KSPToday2 and writes it back. Every read and save also refreshes the matching YYYYMM
' field, so callers can compare whole months without reparsing.
Option Compare Text
Option Strict Off
Option Explicit On
Module ModGalvoRoEvent

	Private C_EVENTFILE As String = "EVENT.ini"

	''' <summary>
	''' Held as YYYYMMDD integers; these defaults stand until DoReadEventInf1 runs.
	''' </summary>
	Public G_LastDayExecYYYYMMDD As Integer = 20170101
	Public G_LastMonthExecYYYYMMDD As Integer = 20170101
	Public G_MonthlyMailExecYYYYMMDD As Integer = 20170101

	''' <summary>
	''' Derived by integer division by 100, e.g. 20170101 \ 100 = 201701. Each read and save here
	''' keeps them in step with the YYYYMMDD fields.
	''' </summary>
	Public G_LastDayExecYYYYMM As Integer = 201701
	Public G_LastMonthExecYYYYMM As Integer = 201701
	Public G_MonthlyMailExecYYYYMM As Integer = 201701

	Public Sub DoReadEventInf1()
		Dim L_inifilename As String
		Dim sSection As String

		L_inifilename = G_MyPath & "\" & C_EVENTFILE

		sSection = "AUTOUPDATE"

		' The current value is passed as the ini default, so a missing key leaves the field
		' unchanged.
		G_LastDayExecYYYYMMDD = Val(KSPDoGetIniString(sSection, "LASTDAYEXECDATE", G_LastDayExecYYYYMMDD.ToString, L_inifilename))
		G_LastMonthExecYYYYMMDD = Val(KSPDoGetIniString(sSection, "LASTMONTHEXECDATE", G_LastMonthExecYYYYMMDD.ToString, L_inifilename))
		G_MonthlyMailExecYYYYMMDD = Val(KSPDoGetIniString(sSection, "MONTHLYMAILEXECDATE", G_MonthlyMailExecYYYYMMDD.ToString, L_inifilename))

		G_LastDayExecYYYYMM = G_LastDayExecYYYYMMDD \ 100
		G_LastMonthExecYYYYMM = G_LastMonthExecYYYYMMDD \ 100
		G_MonthlyMailExecYYYYMM = G_MonthlyMailExecYYYYMMDD \ 100
	End Sub

	Public Sub DoSaveEventInf1_LastDay()
		Dim L_inifilename As String
		Dim sSection As String
		Dim sMemo As String

		L_inifilename = G_MyPath & "\" & C_EVENTFILE

		sSection = "AUTOUPDATE"

		' Writes the date key and then a LASTDAYEXECMEMO key holding KSPTime3's text; the mail
		' save below writes no memo.
		G_LastDayExecYYYYMMDD = Val(KSPToday2())

		KSPDoSetIniString(sSection, "LASTDAYEXECDATE", G_LastDayExecYYYYMMDD.ToString, L_inifilename)
		sMemo = KSPTime3()
		KSPDoSetIniString(sSection, "LASTDAYEXECMEMO", sMemo, L_inifilename)
		G_LastDayExecYYYYMM = G_LastDayExecYYYYMMDD \ 100
	End Sub

	Public Sub DoSaveEventInf1_LastMonth()
		Dim L_inifilename As String
		Dim sSection As String
		Dim sMemo As String

		L_inifilename = G_MyPath & "\" & C_EVENTFILE

		sSection = "AUTOUPDATE"

		G_LastMonthExecYYYYMMDD = Val(KSPToday2())

		KSPDoSetIniString(sSection, "LASTMONTHEXECDATE", G_LastMonthExecYYYYMMDD.ToString, L_inifilename)
		sMemo = KSPTime3()
		KSPDoSetIniString(sSection, "LASTMONTHEXECMEMO", sMemo, L_inifilename)
		G_LastMonthExecYYYYMM = G_LastMonthExecYYYYMMDD \ 100
	End Sub

	Public Sub DoSaveEventInf1_MonthlyMail()
		Dim L_inifilename As String
		Dim sSection As String

		L_inifilename = G_MyPath & "\" & C_EVENTFILE

		sSection = "AUTOUPDATE"

		G_MonthlyMailExecYYYYMMDD = Val(KSPToday2())

		KSPDoSetIniString(sSection, "MONTHLYMAILEXECDATE", G_MonthlyMailExecYYYYMMDD.ToString, L_inifilename)
		G_MonthlyMailExecYYYYMM = G_MonthlyMailExecYYYYMMDD \ 100
	End Sub


End Module
