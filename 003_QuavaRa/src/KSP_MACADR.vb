Option Compare Text
Option Strict Off
Option Explicit On
''' <summary>
''' This PC's MAC addresses, read from its network interfaces. JALDETRO_MACADRESS(1..JALDETRO_MACADRESS_Cnt)
''' is the list ModLicense compares the licensed address with; entries are "XX-XX-XX-XX-XX-XX".
''' </summary>
Module KSP_MACADR
    Public Const GC_MACADRESS_MAX As Integer = 16
    Public JALDETRO_MACADRESS(GC_MACADRESS_MAX) As String
    Public JALDETRO_MACADRESS_Cnt As Integer = 0

    ''' <summary>
    ''' Fills the list with every interface that has a 6-byte physical address (loopback and tunnels
    ''' have none) and returns the first, or "" when there is none.
    ''' </summary>
    Public Function KSPGetMacAddr() As String
        Dim sMac As String
        JALDETRO_MACADRESS_Cnt = 0
        Try
            For Each nic As System.Net.NetworkInformation.NetworkInterface In System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
                If nic.NetworkInterfaceType = System.Net.NetworkInformation.NetworkInterfaceType.Loopback Then Continue For
                Dim b() As Byte = nic.GetPhysicalAddress().GetAddressBytes()
                If b.Length <> 6 OrElse Array.TrueForAll(b, Function(x) x = 0) Then Continue For
                sMac = BitConverter.ToString(b)
                If Array.IndexOf(JALDETRO_MACADRESS, sMac, 1, JALDETRO_MACADRESS_Cnt) > 0 Then Continue For
                If JALDETRO_MACADRESS_Cnt >= GC_MACADRESS_MAX Then Exit For
                JALDETRO_MACADRESS_Cnt += 1
                JALDETRO_MACADRESS(JALDETRO_MACADRESS_Cnt) = sMac
            Next
        Catch ex As Exception
        End Try
        If JALDETRO_MACADRESS_Cnt < 1 Then Return ""
        Return JALDETRO_MACADRESS(1)
    End Function

    ''' <summary>
    ''' The idx-th address (0 = first) of the list, read first when still empty; "" when there is none.
    ''' </summary>
    Public Function KSPDoRetSelectedMACADR(ByVal idx As Integer) As String
        If JALDETRO_MACADRESS_Cnt < 1 Then KSPGetMacAddr()
        If idx < 0 OrElse idx >= JALDETRO_MACADRESS_Cnt Then Return ""
        Return JALDETRO_MACADRESS(idx + 1)
    End Function

    ''' <summary>
    ''' Writes this PC's address to LIC.INI [MAC] ADR01 in sDir, where FrmLicense shows it.
    ''' </summary>
    Public Sub KSPSaveMacAddress(ByVal sDir As String)
        KSPBAS1.KSPDoSetIniString("MAC", "ADR01", KSPDoRetSelectedMACADR(0), sDir & "\" & GC_LIC_INIFILE)
    End Sub

    ''' <summary>
    ''' Writes the encrypted address text to MAC.TXT in sDir.
    ''' </summary>
    Public Sub KSPSaveCryptHexMacAddress(ByVal sDir As String, ByVal sHex As String)
        Try
            System.IO.File.WriteAllText(sDir & "\" & GC_AESMAC_FILENAME, sHex)
        Catch ex As Exception
        End Try
    End Sub
End Module
