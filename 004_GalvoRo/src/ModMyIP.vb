' Looks up this machine's host name and addresses through System.Net.Dns and publishes them in
' module globals: G_MYHOSTNAME, the array G_MYIP filled from index 1, and the count G_MYIP_Cnt,
' which each function also returns. DoGetMyIP collects up to GC_MYIP_MAX addresses of any family.
' DoGetMyIP2 keeps only the first IPv4 address.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic
Imports System
Imports System.Net
Module ModMyIP
    Public G_MYHOSTNAME As String
    Public GC_MYIP_MAX As Integer = 20
    ''' <summary>
    ''' The array is declared with upper bound 20, giving slots 0 to 20; addresses go into slots 1
    ''' upward and slot 0 stays unused.
    ''' </summary>
    Public G_MYIP(GC_MYIP_MAX) As String
    Public G_MYIP_Cnt As Integer

    Public Function DoGetMyIP() As Integer
        Dim sName As String
        Dim MyIPs As System.Net.IPAddress()
        Dim adrs As System.Net.IPAddress

        ' The count and name are reset, but old entries in G_MYIP are not cleared, so only the
        ' first G_MYIP_Cnt slots are current.
        G_MYIP_Cnt = 0 : G_MYHOSTNAME = ""
        Try
            sName = System.Net.Dns.GetHostName()
            G_MYHOSTNAME = sName
            MyIPs = System.Net.Dns.GetHostAddresses(sName)

            For Each adrs In MyIPs
                If G_MYIP_Cnt < GC_MYIP_MAX Then
                    G_MYIP_Cnt = G_MYIP_Cnt + 1
                    G_MYIP(G_MYIP_Cnt) = adrs.ToString()
                End If
            Next
        Catch ex As Exception
            ' After a lookup failure the count is 0, though the host name may already be set.
            G_MYIP_Cnt = 0
        End Try

        DoGetMyIP = G_MYIP_Cnt

    End Function

    Public Function DoGetMyIP2() As Integer
        Dim sName As String
        Dim MyIPs As System.Net.IPHostEntry
        Dim adrs As System.Net.IPAddress

        G_MYIP_Cnt = 0 : G_MYHOSTNAME = ""
        Try
            sName = System.Net.Dns.GetHostName()
            G_MYHOSTNAME = sName
            MyIPs = System.Net.Dns.GetHostEntry(sName)

            For Each adrs In MyIPs.AddressList
                If (adrs.AddressFamily = _
                  System.Net.Sockets.AddressFamily.InterNetwork) Then
                    If G_MYIP_Cnt < GC_MYIP_MAX Then
                        G_MYIP_Cnt = G_MYIP_Cnt + 1
                        G_MYIP(G_MYIP_Cnt) = adrs.ToString()
                        ' The loop leaves at the first IPv4 match, so this function returns only 0
                        ' or 1.
                        Exit For
                    Else
                        Exit For
                    End If
                End If
            Next
        Catch ex As Exception
            G_MYIP_Cnt = 0
        End Try

        DoGetMyIP2 = G_MYIP_Cnt

    End Function

End Module
