Option Strict Off
Option Explicit On
''' <summary>
''' Command builders for the master unit. Each command is its name, then its page or channel in two
''' digits, then its data; the sender frames it STX ... ETX, as for 003's builders (ModBeOne), whose
''' day-read formats DoMakeGLCommand / DoMakeRMCommand / DoMakeTLCommand are taken as they are.
''' A write (..W) is answered AK; a read (..R) with its data, "E101" + the table's two letters + the
''' page or channel + the data as the write sends it (MPR: "MP" + data), then OK; R&lt;n&gt; refuses.
''' </summary>
Module ModMakeVelmeLinCMD

    Private Function DoCMDNo(ByVal sCMD As String, ByVal intNo As Integer, Optional ByVal sData As String = "") As String
        Return sCMD & intNo.ToString("00") & sData
    End Function

    '--- 順序制御 / 空調機制御ON/OFF / 警報制御 / 警報制御率 / 季節別制御 -----------------------
    Public Function DoMakeCMD_AGR(ByVal intPage As Integer) As String
        Return DoCMDNo("AGR", intPage)
    End Function
    Public Function DoMakeCMD_AGW(ByVal intPage As Integer, ByVal sData As String) As String
        Return DoCMDNo("AGW", intPage, sData)
    End Function
    Public Function DoMakeCMD_E101ONR(ByVal intPage As Integer) As String
        Return DoCMDNo("E101ONR", intPage)
    End Function
    Public Function DoMakeCMD_E101ONW(ByVal intPage As Integer, ByVal sData As String) As String
        Return DoCMDNo("E101ONW", intPage, sData)
    End Function
    Public Function DoMakeCMD_E101AFR(ByVal intPage As Integer) As String
        Return DoCMDNo("E101AFR", intPage)
    End Function
    Public Function DoMakeCMD_E101AFW2(ByVal intPage As Integer, ByVal sData As String) As String
        Return DoCMDNo("E101AFW", intPage, sData)
    End Function
    Public Function DoMakeCMD_E101ACR(ByVal intPage As Integer) As String
        Return DoCMDNo("E101ACR", intPage)
    End Function
    Public Function DoMakeCMD_E101ACW(ByVal intPage As Integer, ByVal sData As String) As String
        Return DoCMDNo("E101ACW", intPage, sData)
    End Function
    Public Function DoMakeCMD_CNR(ByVal intNo As Integer) As String
        Return DoCMDNo("CNR", intNo)
    End Function
    Public Function DoMakeCMD_CNW(ByVal intNo As Integer, ByVal sData As String) As String
        Return DoCMDNo("CNW", intNo, sData)
    End Function

    '--- 季節帯 / 季節別時間帯 / 温度範囲 / 曜日制御 / 子機設定 ------------------------------------
    Public Function DoMakeCMD_SNR(ByVal intCH As Integer) As String
        Return DoCMDNo("SNR", intCH)
    End Function
    Public Function DoMakeCMD_SNW(ByVal intCH As Integer, ByVal sData As String) As String
        Return DoCMDNo("SNW", intCH, sData)
    End Function
    Public Function DoMakeCMD_ZNR(ByVal intCH As Integer) As String
        Return DoCMDNo("ZNR", intCH)
    End Function
    Public Function DoMakeCMD_ZNW(ByVal intCH As Integer, ByVal sData As String) As String
        Return DoCMDNo("ZNW", intCH, sData)
    End Function
    Public Function DoMakeCMD_TMR(ByVal intCH As Integer) As String
        Return DoCMDNo("TMR", intCH)
    End Function
    Public Function DoMakeCMD_TMW(ByVal intCH As Integer, ByVal sData As String) As String
        Return DoCMDNo("TMW", intCH, sData)
    End Function
    Public Function DoMakeCMD_E101HSR(ByVal intCH As Integer) As String
        Return DoCMDNo("E101HSR", intCH)
    End Function
    Public Function DoMakeCMD_E101HSW(ByVal intCH As Integer, ByVal sData As String) As String
        Return DoCMDNo("E101HSW", intCH, sData)
    End Function
    Public Function DoMakeCMD_E101HCR(ByVal intPage As Integer) As String
        Return DoCMDNo("E101HCR", intPage)
    End Function
    Public Function DoMakeCMD_E101HCW(ByVal intPage As Integer, ByVal sData As String) As String
        Return DoCMDNo("E101HCW", intPage, sData)
    End Function
    Public Function DoMakeCMD_E101XA7(ByVal intCH As Integer) As String
        Return DoCMDNo("E101XA7", intCH)
    End Function
    ''' <summary>
    ''' One item of a sub-unit's settings: item number in two digits, then the value in four.
    ''' </summary>
    Public Function DoMakeCMD_E101XAn(ByVal intCH As Integer, ByVal intItem As Integer, ByVal intVal As Integer) As String
        Return DoCMDNo("E101XA", intCH, intItem.ToString("00") & intVal.ToString("0000"))
    End Function

    '--- 親機 -----------------------------------------------------------------------------------
    Public Function DoMakeCMD_E101CHR() As String
        Return "E101CHR"
    End Function
    Public Function DoMakeCMD_E101CHW(ByVal intNum1 As Integer, ByVal intNum2 As Integer, ByVal intNum3 As Integer, ByVal intNum4 As Integer, ByVal intNum5 As Integer) As String
        Return "E101CHW" & intNum1.ToString("00") & intNum2.ToString("00") & intNum3.ToString("00") & intNum4.ToString("00") & intNum5.ToString("00")
    End Function
    Public Function DoMakeCMD_PCTR() As String
        Return "PCTR"
    End Function
    Public Function DoMakeCMD_PCTW(ByVal intPT As Integer, ByVal intCT As Integer, ByVal intPULSECONST As Integer, ByVal intCYCLETIME As Integer, ByVal intMAXGRP As Integer, ByVal intACTIONMODE As Integer, ByVal intCLOCKMODE As Integer) As String
        Return "PCTW" & intPT.ToString("0000") & intCT.ToString("0000") & intPULSECONST.ToString("0000") & intCYCLETIME.ToString("0000") _
                       & intMAXGRP.ToString("0000") & intACTIONMODE.ToString("0000") & intCLOCKMODE.ToString("0000")
    End Function
    Public Function DoMakeCMD_MPR() As String
        Return "MPR"
    End Function
    ''' <summary>
    ''' Alarm limits in tenths of a kW (six digits each), then the four minute values (two digits).
    ''' </summary>
    Public Function DoMakeCMD_MPW(ByVal dCHUUIKW As Double, ByVal dKEIKAIKW As Double, ByVal dGENKAIKW As Double, ByVal intCHUUIEXEMM As Integer, ByVal intKEIKAIEXEMM As Integer, ByVal intGENKAISTOPMM As Integer, ByVal intKEIHOUENDMM As Integer) As String
        Return "MPW" & CInt(dCHUUIKW * 10).ToString("000000") & CInt(dKEIKAIKW * 10).ToString("000000") & CInt(dGENKAIKW * 10).ToString("000000") _
                       & intCHUUIEXEMM.ToString("00") & intKEIKAIEXEMM.ToString("00") & intGENKAISTOPMM.ToString("00") & intKEIHOUENDMM.ToString("00")
    End Function
    ''' <summary>
    ''' Sets the master unit's clock to this PC's time (yyMMddHHmmss).
    ''' </summary>
    Public Function DoMakeCMD_JGOY() As String
        Return "JGOY" & Now.ToString("yyMMddHHmmss")
    End Function
    Public Function DoMakeCMD_EP() As String
        Return "EP"
    End Function
    Public Function DoMakeCMD_CL() As String
        Return "CL"
    End Function
    Public Function DoMakeCMD_GETRIREKI(ByVal intJobNo As Integer, ByVal intPageNo As Integer) As String
        Return DoCMDNo("GETRIREKI" & intJobNo.ToString("0"), intPageNo)
    End Function
    Public Function DoMakeCMD_CLRRIREKI(ByVal intJobNo As Integer, ByVal intPageNo As Integer) As String
        Return DoCMDNo("CLRRIREKI" & intJobNo.ToString("0"), intPageNo)
    End Function

    ''' <summary>
    ''' One page (1..9) of the periodic status of the unit (reply: ModVelmeLinProtocol).
    ''' </summary>
    Public Function DoMakeCMD_DMW(ByVal intPage As Integer) As String
        Return DoCMDNo(GC_DMWATCH_CMD, intPage)
    End Function

    '--- データ取得 -----------------------------------------------------------------------------
    ''' <summary>
    ''' One month of half-hour demand records (yyMM).
    ''' </summary>
    Public Function DoMakeCMD_DMM(ByVal intY As Integer, ByVal intM As Integer) As String
        Return "DMM" & (intY Mod 100).ToString("00") & intM.ToString("00")
    End Function
    Public Function DoMakeCMD_GL_New2(ByVal intY As Integer, ByVal intM As Integer, ByVal intD As Integer, ByVal intCH As Integer) As String
        Return DoMakeGLCommand(intCH, intY, intM, intD)
    End Function
    Public Function DoMakeRMCommand_CONNECTKOKISTRIGHT(ByVal intY As Integer, ByVal intM As Integer, ByVal intD As Integer) As String
        Return DoMakeRMCommand(G_CONNECTSTRIGHT_CHNO, intY, intM, intD)
    End Function
End Module
