Imports System.Net
Imports System.Net.Sockets
Imports System.Text

''' <summary>
''' STAND-IN for the demand / eco measuring unit, which is hardware outside this project.
''' Usage: Device.exe PORT  (listens on 127.0.0.1 only)
''' It answers the commands ModBeOne builds, each framed STX(0x02) + ASCII + ETX(0x03); a 0xFF before
''' STX is ignored. Replies are framed the same way and made from values computed from the requested
''' date, slot and channel (no stored data):
'''   DMD&lt;leap&gt;YYMMDD        48 x "MDD" + demand(6) + predicted(6) + flag(1) + "0", then "DK"
'''   E101GL/E101TL&lt;ch&gt;MMDD..YY, RM/TM MMDD..YY   "Y" + ch, 48 x "M" + four 4-digit values, then "OK"
'''   anything else          "R1" (error)
''' </summary>
Module Device

    Sub Main(ByVal args() As String)
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Console.WriteLine("Device stand-in listening on 127.0.0.1:" & args(0))
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim t As New Threading.Thread(Sub() DoServe(client))
            t.IsBackground = True
            t.Start()
        Loop
    End Sub

    Private Sub DoServe(ByVal client As TcpClient)
        Dim st As NetworkStream = client.GetStream()
        Dim cmd As StringBuilder = Nothing
        Dim b As Integer
        Try
            Do
                b = st.ReadByte()
                If b < 0 Then Exit Do
                If b = 2 Then
                    cmd = New StringBuilder()
                ElseIf b = 3 AndAlso cmd IsNot Nothing Then
                    Dim reply As Byte() = Encoding.ASCII.GetBytes(DoAnswer(cmd.ToString()))
                    st.Write(reply, 0, reply.Length)
                    cmd = Nothing
                ElseIf cmd IsNot Nothing Then
                    cmd.Append(ChrW(b))
                End If
            Loop
        Catch ex As Exception
        End Try
        client.Close()
    End Sub

    Private Function Frame(ByVal s As String) As String
        Return ChrW(2) & s & ChrW(3)
    End Function

    ''' <summary>
    ''' The reply frames for one command.
    ''' </summary>
    Public Function DoAnswer(ByVal cmd As String) As String
        Dim sb As New StringBuilder()
        Dim d As Date
        Dim ch As Integer = 1
        Dim kind As String
        Dim ymd As String   'MMDD..YY
        Dim s004 As String = MasterUnit.DoAnswer(cmd)   'GalvoRo's commands (MasterUnit.vb)
        If s004 IsNot Nothing Then Return s004

        If cmd Like "DMD[01]######" Then
            If Not Date.TryParseExact("20" & Mid(cmd, 5, 6), "yyyyMMdd", Nothing, Globalization.DateTimeStyles.None, d) Then Return Frame("R1")
            For slot As Integer = 1 To 48
                Dim kw As Integer = Demand(d, slot)
                If slot Mod 2 = 0 Then kw = (Demand(d, slot - 1) + kw) \ 2   ':30 は1時間の平均
                Dim pred As Integer = kw + 50 + (slot Mod 7) * 10
                Dim flag As Integer = If(pred > 5200, 4, If(pred > 4800, 3, If(pred > 4400, 2, 0)))
                sb.Append(Frame("MDD" & kw.ToString("000000") & pred.ToString("000000") & flag.ToString() & "0"))
            Next
            Return sb.Append(Frame("DK")).ToString()
        End If

        If cmd Like "E101GL######BB##" OrElse cmd Like "E101TL######[AB][ABC]##" Then
            kind = Mid(cmd, 5, 2)
            ch = CInt(Mid(cmd, 7, 2))
            ymd = Mid(cmd, 9)
        ElseIf cmd Like "RM####BB##" OrElse cmd Like "TM####BB##" Then
            kind = Left(cmd, 2)
            ymd = Mid(cmd, 3)
        Else
            Return Frame("R1")
        End If
        If ch < 1 OrElse Not Date.TryParseExact("20" & Right(ymd, 2) & Left(ymd, 4), "yyyyMMdd", Nothing, Globalization.DateTimeStyles.None, d) Then Return Frame("R1")

        sb.Append(Frame("Y" & ch.ToString("00")))
        For slot As Integer = 1 To 48
            Dim v As Integer = Demand(d, slot) \ 10 + ch * 7
            If kind = "TL" OrElse kind = "TM" Then
                '温度: (値-1000)/10 ℃
                Dim t As Integer = 1150 + v Mod 150
                sb.Append(Frame("M" & t.ToString("0000") & (t + 10).ToString("0000") & (t + 20).ToString("0000") & (t + 30).ToString("0000")))
            Else
                '使用電力, 制御電力, 制御秒, 停止秒
                Dim ctl As Integer = v \ 5
                sb.Append(Frame("M" & v.ToString("0000") & ctl.ToString("0000") & (ctl Mod 1800).ToString("0000") & (slot * 13 Mod 600).ToString("0000")))
            End If
        Next
        Return sb.Append(Frame("OK")).ToString()
    End Function

    ''' <summary>
    ''' Half-hour demand in tenths of kW: low at night, high in the afternoon, varying by date.
    ''' </summary>
    Public Function Demand(ByVal d As Date, ByVal slot As Integer) As Integer
        Dim dayPart As Double = Math.Sin(Math.PI * Math.Max(0, Math.Min(1, (slot - 14) / 28.0)))
        Return 1500 + CInt(3000 * dayPart) + (d.DayOfYear * 37 + slot * 11) Mod 300 - If(d.DayOfWeek = DayOfWeek.Sunday, 800, 0)
    End Function
End Module
