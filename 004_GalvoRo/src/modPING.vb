''' <summary>
''' Sends one ICMP echo to the given host and reports the result both as a return code and as a
''' readable line in G_PingMsg, which callers read after the call returns.
''' </summary>
Module ModPING
    '///////////////////////////////////////////////////////
    '/// pingを実行
    '/// 戻り値   0:正常   ０以外：ping応答なし
    '///////////////////////////////////////////////////////
    Public G_PingMsg As String = ""
    ''' <summary>
    ''' Returns 0 only on Success and -1 otherwise; the text goes to the shared G_PingMsg, which
    ''' each call overwrites.
    ''' </summary>
    Public Function DoPing(ByVal sIP As String) As Integer
        Dim RetVal As Integer
        Dim strResult As String
        Dim strResponse As String
        '戻り値を0で初期化
        RetVal = 0
        ' 送信エラー結果をクリア
        G_PingMsg = ""
        ' pingクラスのインスタンスを作成する
        Using p As New System.Net.NetworkInformation.Ping()
            ' pingを実行する
            Dim reply As System.Net.NetworkInformation.PingReply = p.Send(sIP)
            ' 結果を取得する
            If reply.Status = System.Net.NetworkInformation.IPStatus.Success Then
                RetVal = 0  ' 正常end
                strResult = reply.Address.ToString()
                ' localhostの場合、結果は'::1'となる
                If strResult = "::1" Then
                    ' The IPv6 loopback reply address is replaced by the caller's own text, so
                    ' pinging localhost reports localhost.
                    strResult = sIP
                End If
                ' TTLを取得する
                If Not reply.Options Is Nothing Then
                    ' Options may be Nothing, so TTL is appended only when it is present.
                    strResponse = strResult & " :bytes=" & reply.Buffer.Length.ToString() & " time=" & reply.RoundtripTime.ToString() & "ms " & "TTL=" & reply.Options.Ttl.ToString()
                Else
                    strResponse = strResult & " :bytes=" & reply.Buffer.Length.ToString() & " time=" & reply.RoundtripTime.ToString() & "ms"
                End If
                G_PingMsg = ("Reply from " & strResponse)
            Else
                RetVal = -1 ' エラーend
                ' The status name follows the prefix, for example Ping Failure.TimedOut.
                G_PingMsg = ("Ping Failure." & reply.Status.ToString())
            End If
        End Using
        ' An exception from Send leaves before this return, with G_PingMsg already cleared.
        Return RetVal
    End Function

End Module
