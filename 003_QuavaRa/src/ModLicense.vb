' Decides whether the program runs as licensed or as a time-limited trial. DoLicenceInit reads the
' LIC value from LIC.INI, decrypts it through an external crypt program and splits the result into
' G_LicensedMAC and G_LicensedNo. DoLicenseCheck then requires that MAC to appear in
' JALDETRO_MACADRESS and G_LicensedNo to carry the requested product bit, and sets G_HaveLicense
' and G_HaveMailLicense from the outcome. The DoLicenseDOFUNCCHECK family reads G_HaveLicense, so
' init and check must run before it. DoLicenceInitOption separately validates the ITEM1 and ITEM2
' option codes against the selected MAC.
Option Compare Text
Option Strict Off
Option Explicit On
Module ModLicense

    Public Const C_LIMIT_FOR_TRIALVER As Integer = 20261231
    Public Const GC_LIC_INIFILE As String = "LIC.INI"
    Public Const GC_LIC_INIFILE_ForCHECK As String = "MAC.INI"
    Private Const C_CRYPT_PROCESS As String = "CryptDeCrypt32.exe"
    Private Const C_CRYPT_PROCESS_New As String = "Crypt.exe"

    Public Const C_LIC_OK As Integer = 0
    Public G_HaveLicense As Integer = 0
    Public G_HaveMailLicense As Integer = 0
    Public GC_NOLICENSE_MSG As String = "試用期限が過ぎているため実行できません。"
    Public G_TrialVer_Msg As String = "【試用版】"
    Public G_TrialVer_Msg2 As String = "【試用版】期限切れです。"
    Public G_TrialVer_Msg3 As String = "【試用版】この機能は実行できません。"

    ''' <summary>
    ''' Each is 1 when its ITEM code in LIC.INI matches the selected MAC, else 0.
    ''' </summary>
    Public G_LastDayAutoRecvOPTION1 As Integer = 0
    Public G_LastMonAutoRecvOPTION2 As Integer = 0

    Public G_Lic As String = ""
    Public G_LicensedMAC As String = ""
    Public G_LicensedMAC_BACKUP As String = ""
    Public G_LicensedNo As Integer = 0

    Public Const GC_LICENSEMINLEN = 17
    Public Const GC_AESMAC_FILENAME As String = "MAC.TXT"

    Public GC_LICENSE_BUNRUI1 As Integer = 1
    Public GC_LICENSE_BUNRUI5 As Integer = 5   '//帳票検索のときは５に
    Public GC_LICENSE_BUNRUI9 As Integer = 9

    Public GC_APPLI_LICENSE_BASENO As Integer = 5000

    ''' <summary>
    ''' Each product number is 5000 plus one bit: 5001 is bit 1, 5004 is bit 4, and 9096 is bit 4096
    ''' for mail. 5000 itself means all products. A licensed number of 9097 carries bits 4096 and 1,
    ''' so it unlocks mail and 5001.
    ''' </summary>
    Public GC_APPLI_LICENSE_AL As Integer = 5000
    Public GC_APPLI_LICENSE_01ECS As Integer = 5001
    Public GC_APPLI_LICENSE_02DMV As Integer = 5002
    Public GC_APPLI_LICENSE_03ECV As Integer = 5004
    Public GC_APPLI_LICENSE_04ARD As Integer = 5008
    Public GC_APPLI_LICENSE_05NTM As Integer = 5016
    Public GC_APPLI_LICENSE_06PLS As Integer = 5032
    Public GC_APPLI_LICENSE_07ESM As Integer = 5064
    Public GC_APPLI_LICENSE_08ESE As Integer = 5128
    Public GC_APPLI_LICENSE_09EKP As Integer = 5256
    Public GC_APPLI_LICENSE_10Resv04 As Integer = 5512
    Public GC_APPLI_LICENSE_11Resv05 As Integer = 6024
    Public GC_APPLI_LICENSE_13MAIL As Integer = 9096

    Public GC_LICENSE_NONMSGBOX As Integer = 0
    Public GC_LICENSE_USEMSGBOX As Integer = 1
    Public G_License_UseMsgBox_FLag As Integer = GC_LICENSE_USEMSGBOX

    ''' <summary>
    ''' Rebuilds G_LicensedMAC and G_LicensedNo from the decrypted LIC value. G_HaveLicense stays 0
    ''' here; only the check functions set it.
    ''' </summary>
    Public Sub DoLicenceInit()

        DoLicenceInitDefault()

        G_License_UseMsgBox_FLag = GC_LICENSE_USEMSGBOX
        G_LicensedMAC = ""
        G_LicensedMAC_BACKUP = ""
        G_HaveLicense = 0

        Dim sDecryptMAC As String

        sDecryptMAC = DoDecryptMAC(G_Lic)

        DoDEBUGSaveLicIniMAC(sDecryptMAC)

        '--------------------------------
        If sDecryptMAC.Length < GC_LICENSEMINLEN Then
            G_LicensedMAC = ""
        ElseIf sDecryptMAC.Length = GC_LICENSEMINLEN Then
            G_LicensedMAC = sDecryptMAC
        Else
            ' The first 17 characters become the MAC. When the whole text is at most 21
            ' characters, Val reads the remainder as the license number, so a 21-character result
            ' ending in 5001 gives 5001. A 22-character result gives 0.
            G_LicensedMAC = sDecryptMAC.Substring(0, GC_LICENSEMINLEN)
            If sDecryptMAC.Length <= 21 Then
                G_LicensedNo = Val(sDecryptMAC.Substring(GC_LICENSEMINLEN, sDecryptMAC.Length - GC_LICENSEMINLEN))
            Else
                G_LicensedNo = 0  'MACアドレスが正しく読めない
            End If
        End If
        G_LicensedMAC_BACKUP = G_LicensedMAC

    End Sub
    Private Sub DoLicenceInitDefault()
        Dim L_inifilename As String
        Dim sSection As String

        L_inifilename = G_MyPath & "\" & GC_LIC_INIFILE

        sSection = "SYSTEM"

        G_Lic = KSPDoGetIniString(sSection, "LIC", G_Lic, L_inifilename)

    End Sub


	Public Sub DoLicenceInitOption()
		Dim L_inifilename As String
		Dim sSection As String
		Dim sOpt1 As String
		Dim sOpt2 As String
		Dim sWork As String
		Dim sWork2 As String
		Dim intINT1 As Integer

		L_inifilename = ModGalvoRoDemandEcoViewer.G_MyPath & "\LIC.INI"

		sSection = "ITEM"
		sWork = ""
		sOpt1 = KSPDoGetIniString(sSection, "ITEM1", sWork, L_inifilename)
		sOpt2 = KSPDoGetIniString(sSection, "ITEM2", sWork, L_inifilename)
		sWork2 = KSPDoGetIniString(sSection, "ITEM3", sWork, L_inifilename)

		If sOpt1 = "" Then
			G_LastDayAutoRecvOPTION1 = 0
		Else
			intINT1 = 1
			G_LastDayAutoRecvOPTION1 = DoRetOptionLicense(intINT1, sOpt1)
		End If
		If sOpt2 = "" Then
			G_LastMonAutoRecvOPTION2 = 0
		Else
			intINT1 = 2
			G_LastMonAutoRecvOPTION2 = DoRetOptionLicense(intINT1, sOpt2)
		End If


	End Sub
	''' <summary>
	''' Returns 1 only when the code decrypts (KSPCrypt mode 1) to text equal to the MAC from
	''' KSPDoRetSelectedMACADR(0) followed by ITEM and the two-digit option number, e.g. ITEM02 for
	''' option 2. A decrypt exception or text shorter than 23 characters returns 0.
	''' </summary>
	Private Function DoRetOptionLicense(ByVal intOptionNo As Integer, ByVal sWork As String) As Integer
		Const C_OPTWORKLENGTH As Integer = 23

		Dim intRET_FAIL As Integer
		Dim sDecWork As String
		Dim sChk1 As String
		Dim sChk2 As String
		Dim intINT1 As Integer

		sDecWork = ""
		Try
			sDecWork = KSPCrypt.KSPDoDeCryptHex(1, sWork)
		Catch ex As Exception
			intRET_FAIL = 0
			GoTo EXITPROC
		End Try

		If sDecWork.Length < C_OPTWORKLENGTH Then
			Return 0
		End If

		sChk1 = KSP_MACADR.KSPDoRetSelectedMACADR(0)
		sChk2 = sChk1 & "ITEM" & intOptionNo.ToString("00")
		If sDecWork = sChk2 Then
			intINT1 = 1
		Else
			intINT1 = 0
		End If

		Return intINT1
EXITPROC:
		Return intRET_FAIL
	End Function

	Public Sub DoLicenseMSGBOX3()
		MsgBox(G_TrialVer_Msg3, MsgBoxStyle.Information)

	End Sub
	''' <summary>
	''' On trial runs, blocks any target month later than today's YYYYMM, taken from the first six
	''' characters of KSPToday2. The month after the current one shows the message and returns -1.
	''' Licensed runs return 0 at once.
	''' </summary>
	Public Function DoLicenseDOFUNCCHECK3(ByVal intGetYYYY As Integer, ByVal intGetMM As Integer) As Integer
		Dim llIntGetYYYYMM As Integer
		Dim llIntToday As Integer
		Dim sToday As String

		'///////////////////////////////////////////////
		If G_HaveLicense Then
			Return 0
		End If


		sToday = KSPToday2()
		llIntToday = Val(sToday.Substring(0, 6))

		'///////////////////////////////////////////////
		llIntGetYYYYMM = Val(intGetYYYY.ToString("0000") & intGetMM.ToString("00"))
		If llIntGetYYYYMM > llIntToday Then
			DoLicenseMSGBOX3()
			Return -1
		End If

		Return 0

	End Function
	''' <summary>
	''' Trial runs pass while today's YYYYMMDD is below C_LIMIT_FOR_TRIALVER. From then on, VB
	''' Select Case does not fall through, so categories 1 and 5 leave the Select and reach -1. Only
	''' 9 returns 0.
	''' </summary>
	Public Function DoLicenseDOFUNCCHECK(ByVal intBUNRUI As Integer, ByVal intMSGBOXOnOff As Integer) As Integer
		Dim llIntToday As Integer

		'///////////////////////////////////////////////
		If G_HaveLicense Then
			Return 0
		End If


		llIntToday = Val(KSPToday2())
		If llIntToday < C_LIMIT_FOR_TRIALVER Then
			Return 0
		End If
		If intMSGBOXOnOff <> GC_LICENSE_NONMSGBOX Then
			MsgBox(G_TrialVer_Msg2, MsgBoxStyle.Information)
		End If

		Select Case intBUNRUI
			Case GC_LICENSE_BUNRUI1
			Case GC_LICENSE_BUNRUI5
			Case GC_LICENSE_BUNRUI9
				Return 0
		End Select

		Return -1

	End Function
	''' <summary>
	''' Same rule as DoLicenseDOFUNCCHECK, but the expiry message is always shown once the limit is
	''' reached.
	''' </summary>
	Public Function DoLicenseCANDOFUNC(ByVal intBUNRUI As Integer) As Integer
		Dim llIntToday As Integer

		'///////////////////////////////////////////////
		If G_HaveLicense Then
			Return 0
		End If


		llIntToday = Val(KSPToday2())
		If llIntToday < C_LIMIT_FOR_TRIALVER Then
			Return 0
		End If
		MsgBox(G_TrialVer_Msg2, MsgBoxStyle.Information)

		Select Case intBUNRUI
			Case GC_LICENSE_BUNRUI1
			Case GC_LICENSE_BUNRUI5
			Case GC_LICENSE_BUNRUI9
				Return 0
		End Select

		Return -1

	End Function

	''' <summary>
	''' Returns -1 unless the licensed MAC is found and G_LicensedNo covers intAppliLicenseNo. Any
	''' failure clears G_LicensedMAC, so the title bar falls back to the caller's MAC.
	''' G_LicensedMAC_BACKUP keeps the value.
	''' </summary>
	Public Function DoLicenseCheck(ByVal intAppliLicenseNo As Integer) As Integer

		Dim intRET_FAIL As Integer

		intRET_FAIL = -1

		G_HaveLicense = 0

		DoLicenseCheck_CheckMAC()

		If G_HaveLicense = 0 Then
			'ライセンスMACでない
			G_LicensedMAC = ""
			Return intRET_FAIL
		End If

		intRET_FAIL = DoLicenseCheck_RetLicenceExistFlag(intAppliLicenseNo)
		If intRET_FAIL = 0 Then
			Return 0
		End If

		G_LicensedMAC = ""
		Return intRET_FAIL

	End Function
	''' <summary>
	''' Stops at the first match among entries 1 to JALDETRO_MACADRESS_Cnt. Option Compare Text
	''' makes the match case-insensitive. An empty MAC or a zero count returns -1.
	''' </summary>
	Public Function DoLicenseCheck_CheckMAC() As Integer
		Const C_FALSE As Integer = -1

		Dim i As Integer
		Dim intRET_FAIL As Integer

		G_HaveLicense = 0
		intRET_FAIL = C_FALSE

		Try
			If G_LicensedMAC.Length < 1 Then
				Return intRET_FAIL
			End If
			' JALDETRO_MACADRESS is read from 1 to JALDETRO_MACADRESS_Cnt. Exceptions are
			' swallowed and leave G_HaveLicense as last set.
			If JALDETRO_MACADRESS_Cnt < 1 Then
				Return intRET_FAIL
			End If


			For i = 1 To JALDETRO_MACADRESS_Cnt
				If G_LicensedMAC = JALDETRO_MACADRESS(i) Then
					G_HaveLicense = 1
					Exit For
				End If
			Next
		Catch ex As Exception
		End Try

		If G_HaveLicense = 0 Then
			Return C_FALSE
		Else
			Return 0
		End If

	End Function
	''' <summary>
	''' A number below 5000 fails and exactly 5000 licenses everything; otherwise the offsets from
	''' 5000 are ANDed. For 5005 (bits 1 and 4), a request for 5004 gives 5 And 4 = 4 and passes,
	''' while 5002 gives 5 And 2 = 0 and fails. The mail flag is only ever set to 1 here.
	''' </summary>
	Public Function DoLicenseCheck_RetLicenceExistFlag(ByVal intAppliLicenseNo As Integer) As Integer
		Dim intWork As Integer

		DoLicenseCheck_RetLicenceExistFlag = 0

		If G_LicensedNo < GC_APPLI_LICENSE_BASENO Then
			G_HaveLicense = 0
			DoLicenseCheck_RetLicenceExistFlag = -1
		ElseIf G_LicensedNo = GC_APPLI_LICENSE_AL Then
			G_HaveLicense = 1
			DoLicenseCheck_RetLicenceExistFlag = 0
		Else
			intWork = (G_LicensedNo - GC_APPLI_LICENSE_BASENO) And (GC_APPLI_LICENSE_13MAIL - GC_APPLI_LICENSE_BASENO)
			If intWork Then
				G_HaveMailLicense = 1
			End If

			intWork = (G_LicensedNo - GC_APPLI_LICENSE_BASENO) And (intAppliLicenseNo - GC_APPLI_LICENSE_BASENO)
			If intWork Then
				G_HaveLicense = 1
				Return 0
			Else
				G_HaveLicense = 0
				Return -1
			End If
		End If

	End Function

	''' <summary>
	''' Passes a fixed key argument, switches (-C2 here, -C1 in DoCryptMAC) and the input to the
	''' crypt program, and returns its redirected output trimmed. Crypt.exe is tried first. If
	''' KSPFileIsExist returns non-zero, CryptDeCrypt32.exe is tried, and non-zero again returns an
	''' empty string.
	''' </summary>
	Public Function DoDecryptMAC(ByVal sAESMAC As String) As String

		Dim intYYYY As Integer
		Dim sWork As String
		Dim sSPACE1 As String
		Dim sKEY1 As String
		Dim sKEY2 As String
		Dim sKEY As String
		Dim sNONE As String
		Dim sINT As String
		Dim sProcessName As String

		sNONE = ""
		DoDecryptMAC = sNONE


		sSPACE1 = Microsoft.VisualBasic.Space(1)

		intYYYY = 2017
		sKEY1 = "-ACRYPTKEY" & intYYYY.ToString("0000") & ""
		sKEY2 = "-V0" & sSPACE1 & "-C2" & sSPACE1 & "-S6"
		If sAESMAC.Length < 1 Then
			Return sNONE   'ファイルがない
		End If

		sINT = "" & sAESMAC & ""
		sKEY = sKEY1 & sSPACE1 & sKEY2 & sSPACE1 & sINT
		Dim intRet As Integer

		sProcessName = G_MyPath & "\" & C_CRYPT_PROCESS_New

		intRet = KSPFileIsExist(sProcessName)
		If intRet Then
			sProcessName = G_MyPath & "\" & C_CRYPT_PROCESS
			intRet = KSPFileIsExist(sProcessName)
			If intRet Then
				Return sNONE
			End If
		End If

		sWork = ModProcess.DoExecProc5MULTIRedirect(sProcessName, sKEY)

		Return sWork.Trim
	End Function
	''' <summary>
	''' Builds the same command line with -C1 and always runs CryptDeCrypt32.exe, without an
	''' existence check.
	''' </summary>
	Public Function DoCryptMAC(ByVal sMAC As String) As String
		Dim intYYYY As Integer
		Dim sWorkResult As String
		Dim sSPACE1 As String
		Dim sKEY1 As String
		Dim sKEY2 As String
		Dim sKEY As String
		Dim sNONE As String
		Dim sINT As String
		Dim sProcessName As String

		sNONE = ""
		DoCryptMAC = sNONE


		sSPACE1 = Microsoft.VisualBasic.Space(1)

		intYYYY = 2017
		sKEY1 = "-ACRYPTKEY" & intYYYY.ToString("0000") & ""
		sKEY2 = "-V0" & sSPACE1 & "-C1" & sSPACE1 & "-S6"
		If sMAC.Length < 1 Then
			Return sNONE   'ファイルがない
		End If

		sINT = "" & sMAC & ""
		sKEY = sKEY1 & sSPACE1 & sKEY2 & sSPACE1 & sINT
		sProcessName = G_MyPath & "\" & C_CRYPT_PROCESS

		sWorkResult = ModProcess.DoExecProc5MULTIRedirect(sProcessName, sKEY)

		Return sWorkResult.Trim
	End Function

	''' <summary>
	''' Produces the code DoRetOptionLicense accepts: the MAC, ITEM and the two-digit option number,
	''' hex-encrypted with KSPCrypt mode 1.
	''' </summary>
	Public Function DoCryptMACOption(ByVal sMAC As String, ByVal intOptionNo As Integer) As String
		Dim sWork As String
		Dim sWorkResult As String

		sWorkResult = ""
		If sMAC.Length < 1 Then
			Return sWorkResult  'ファイルがない
		End If

		sWork = sMAC & "ITEM" & intOptionNo.ToString("00")
		sWorkResult = KSPCrypt.KSPDoCryptHex(1, sWork)
		Return sWorkResult.Trim
	End Function



	''' <summary>
	''' Appends the trial mark when unlicensed and 【M】 with a mail license. It then shows the
	''' licensed MAC, or the given one when that is empty. Last comes IP and port when
	''' ModBeOne.G_TCP is true, else COM port and baud rate.
	''' </summary>
	Public Function DoMakeLicenseInfForTitleBar(ByVal sMe As String, ByVal sVerNo As String, ByVal sMacAdr As String, ByVal sIP As String,
	ByVal intPortNo As Integer, ByVal sCOMPort As String, ByVal intBaudRate As Integer) As String
		Dim sLicense_Inf As String
		Dim sOutWork As String

		sLicense_Inf = sMe & " Ver." & sVerNo & Space(3)
		If G_HaveLicense = 0 Then
			sLicense_Inf = sLicense_Inf & G_TrialVer_Msg
		End If
		If G_HaveMailLicense > 0 Then
			sLicense_Inf = sLicense_Inf & "【M】"
		End If

		If G_LicensedMAC.Length > 0 Then
			sLicense_Inf = sLicense_Inf & "MAC【" & G_LicensedMAC & "】"
		Else
			sLicense_Inf = sLicense_Inf & "    MAC【" & sMacAdr & "】"
		End If

		If ModBeOne.G_TCP Then
			sLicense_Inf = sLicense_Inf & Space(3) & "[IP=" & sIP &
				",PORT#=" & intPortNo.ToString & "]"
		Else
			sLicense_Inf = sLicense_Inf & Space(3) & "[PORT=" & sCOMPort &
			",BAUDRATE=" & intBaudRate.ToString & "]"
		End If

		sOutWork = sLicense_Inf

		Return sOutWork

	End Function


	Public Sub DoDEBUGSaveLicIniMAC(ByVal sDecryptMAC As String)

		Dim L_inifilename As String
		Dim sSection As String

		' Runs on every init, overwriting key MACnn in MAC.INI with the decrypted text before any
		' validation.
		L_inifilename = ModGalvoRoDemandEcoViewer.G_MyPath & "\" & GC_LIC_INIFILE_ForCHECK

		sSection = "MAC"

		KSPDoSetIniString(sSection, "MACnn", sDecryptMAC, L_inifilename)

	End Sub
End Module
