Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>
''' STAND-IN for the commands GalvoRo (004) sends to the master unit (its ModMakeVelmeLinCMD), which
''' is hardware outside this project. Device.DoAnswer asks here first. The unit's state is kept for
''' as long as the program runs, shared by all connections:
'''   ..W&lt;NN&gt;&lt;data&gt;  (AGW E101ONW E101AFW E101ACW CNW SNW ZNW TMW E101HSW E101HCW)  store, "AK";
'''                  a page or channel out of range or data of another length: "R2"
'''   ..R&lt;NN&gt;        "E101" + table letters + NN + data, then "OK"
'''   E101XA7&lt;ch&gt; / E101XA&lt;ch&gt;&lt;item(2)&gt;&lt;value(4)&gt;   a slave's setting record (37 characters) /
'''                  one item of it: 1-6, 8, 9 the 4-digit fields, 11 and 13 the 2-digit ones, 14 the flag
'''   E101CHR / E101CHW&lt;5 x 2&gt;   slave counts;  PCTR / PCTW&lt;7 x 4&gt;   pulse constants
'''   MPR / MPW&lt;3 x 6&gt;&lt;4 x 2&gt;   alarm limits (0.1 kW) and times; the status judges the alarm by them
'''   JGOY&lt;yyMMddHHmmss&gt;  sets the unit's clock;  EP  back to factory settings;  CL  clears the logs
'''   DMM&lt;yyMM&gt;      every half hour of the month: "MDD" + demand + prediction (6 digits, 0.1 kW)
'''                  + alarm level + "0", then "DK"
'''   GETRIREKI&lt;job&gt;&lt;NN&gt;  the lines of history page NN (job 1 demand alarms, 2 comm errors,
'''                  3 setting changes, 4 power), then "OK"; a cleared page "NG"
'''   CLRRIREKI&lt;job&gt;&lt;NN&gt;  clears that page, "AK"
'''   DMW&lt;NN&gt;        page NN (1..9) of the periodic status, as 004's ModVelmeLinProtocol describes it:
'''                  DMW01 yyyyMMdd HHmmss demand prediction(6) seconds-left(4) group(2) alarm(2)
'''                  level(1) saving(7) received(7) + 20 status characters; DMWnn + 20 characters.
''' Demand of a half hour comes from Device.Demand; the running half hour grows with the seconds
''' gone. Slave n is ON (1) or off (0) after the A/C ON/OFF table (E101ON, 8 slaves a page), "4"
''' (cut) when the alarm level is 2 or more and n is a multiple of 5; slaves beyond the first count
''' of E101CH show "F*".
''' </summary>
Module MasterUnit
    Private ReadOnly Loc_Lock As New Object
    Private ReadOnly Loc_Table As New Dictionary(Of String, String)
    Private ReadOnly Loc_Cleared As New HashSet(Of String)
    Private Loc_ClockOffset As TimeSpan = TimeSpan.Zero

    ''' <summary>Table letters of a command, its number of pages or channels and its data length.</summary>
    Private ReadOnly Loc_Kind As New Dictionary(Of String, Tuple(Of String, Integer, Integer)) From {
        {"AG", Tuple.Create("AG", 10, 48)}, {"E101ON", Tuple.Create("ON", 10, 8)}, {"E101AF", Tuple.Create("AF", 12, 24)},
        {"E101AC", Tuple.Create("AC", 12, 64)}, {"CN", Tuple.Create("CN", 99, 64)}, {"SN", Tuple.Create("SN", 99, 32)},
        {"ZN", Tuple.Create("ZN", 99, 128)}, {"TM", Tuple.Create("TM", 99, 32)}, {"E101HS", Tuple.Create("HS", 99, 7)},
        {"E101HC", Tuple.Create("HC", 12, 48)}}

    Private Function Frame(ByVal s As String) As String
        Return ChrW(2) & s & ChrW(3)
    End Function

    ''' <summary>
    ''' Data of a table page never written: the factory setting.
    ''' </summary>
    Private Function DoDefault(ByVal sXX As String, ByVal intLen As Integer) As String
        Select Case sXX
            Case "ON" : Return New String("1"c, intLen)
            Case "SN" : Return "01010331040106300701093010011231"
            Case "ZN" : Return String.Concat(Enumerable.Repeat("00002359", 16))
            Case "TM" : Return String.Concat(Enumerable.Repeat("-000", 8))
            Case "XA" : Return "0090054001800015001500100003000000000"
            Case "CH" : Return "1000000000"
            Case "PC" : Return "6600010010000030000100000000"
            Case "MP" : Return "00350000400000450005101505"
            Case Else : Return New String("0"c, intLen)
        End Select
    End Function

    Private Function DoGet(ByVal sKey As String, ByVal sXX As String, ByVal intLen As Integer) As String
        Dim s As String = Nothing
        If Not Loc_Table.TryGetValue(sKey, s) Then s = DoDefault(sXX, intLen)
        Return s
    End Function

    ''' <summary>
    ''' The reply frames to one of 004's commands; Nothing for a command of another program.
    ''' </summary>
    Public Function DoAnswer(ByVal cmd As String) As String
        SyncLock Loc_Lock
            Dim m As Match = Regex.Match(cmd, "^(AG|E101ON|E101AF|E101AC|CN|SN|ZN|TM|E101HS|E101HC)([RW])(\d\d)(.*)$")
            If m.Success Then
                Dim k = Loc_Kind(m.Groups(1).Value)
                Dim intNo As Integer = CInt(m.Groups(3).Value)
                Dim sKey As String = k.Item1 & m.Groups(3).Value
                If intNo < 1 OrElse intNo > k.Item2 Then Return Frame("R2")
                If m.Groups(2).Value = "W" Then
                    Dim sData As String = m.Groups(4).Value
                    ' temperature ranges are written as 8 x "+NN.N" and kept and read as 8 x "+NNN"
                    If k.Item1 = "TM" AndAlso sData.Length = 40 Then sData = sData.Replace(".", "")
                    If sData.Length <> k.Item3 Then Return Frame("R2")
                    Loc_Table(sKey) = sData
                    Return Frame("AK")
                End If
                If m.Groups(4).Value.Length > 0 Then Return Frame("R1")
                Return Frame("E101" & sKey & DoGet(sKey, k.Item1, k.Item3)) & Frame("OK")
            End If

            m = Regex.Match(cmd, "^E101XA(?:7(\d\d)|(\d\d)(\d\d)(\d{4}))$")
            If m.Success Then
                Dim sKey As String = "XA" & m.Groups(1).Value & m.Groups(2).Value
                Dim s As String = DoGet(sKey, "XA", 37)
                If m.Groups(1).Success Then Return Frame("E101" & sKey & s) & Frame("OK")
                Dim intItem As Integer = CInt(m.Groups(3).Value)
                Dim intVal As Integer = CInt(m.Groups(4).Value)
                Select Case intItem
                    Case 1 To 6 : s = s.Remove((intItem - 1) * 4, 4).Insert((intItem - 1) * 4, intVal.ToString("0000"))
                    Case 8, 9 : s = s.Remove((intItem - 2) * 4, 4).Insert((intItem - 2) * 4, intVal.ToString("0000"))
                    Case 11, 13 : s = s.Remove(32 + (intItem - 11), 2).Insert(32 + (intItem - 11), (intVal Mod 100).ToString("00"))
                    Case 14 : s = s.Remove(36, 1).Insert(36, (intVal Mod 10).ToString())
                    Case Else : Return Frame("R2")
                End Select
                Loc_Table(sKey) = s
                Return Frame("AK")
            End If

            If cmd = "E101CHR" Then Return Frame("E101CH" & DoGet("CH", "CH", 10)) & Frame("OK")
            If cmd = "PCTR" Then Return Frame("E101PC" & DoGet("PC", "PC", 28)) & Frame("OK")
            If cmd = "MPR" Then Return Frame("MP" & DoGet("MP", "MP", 26)) & Frame("OK")
            m = Regex.Match(cmd, "^(E101CHW|PCTW|MPW)(\d+)$")
            If m.Success Then
                Dim sXX As String = If(m.Groups(1).Value = "E101CHW", "CH", If(m.Groups(1).Value = "PCTW", "PC", "MP"))
                If m.Groups(2).Value.Length <> DoDefault(sXX, 0).Length Then Return Frame("R2")
                Loc_Table(sXX) = m.Groups(2).Value
                Return Frame("AK")
            End If

            Dim d As Date
            If cmd Like "JGOY############" AndAlso Date.TryParseExact(Mid(cmd, 5), "yyMMddHHmmss", Nothing, Globalization.DateTimeStyles.None, d) Then
                Loc_ClockOffset = d - Now
                Return Frame("AK")
            End If
            If cmd = "EP" Then
                Loc_Table.Clear()
                Return Frame("AK")
            End If
            If cmd = "CL" Then
                For j As Integer = 1 To 4
                    For p As Integer = 1 To 16
                        Loc_Cleared.Add(j.ToString() & p.ToString("00"))
                    Next
                Next
                Return Frame("AK")
            End If

            If cmd Like "DMM####" AndAlso Date.TryParseExact("20" & Mid(cmd, 4, 4) & "01", "yyyyMMdd", Nothing, Globalization.DateTimeStyles.None, d) Then
                Dim sb As New StringBuilder()
                Do While d.Month = CInt(Mid(cmd, 6, 2))
                    For slot As Integer = 1 To 48
                        Dim kw As Integer = Device.Demand(d, slot)
                        Dim pred As Integer = kw + (slot Mod 7) * 10
                        sb.Append(Frame("MDD" & kw.ToString("000000") & pred.ToString("000000") & DoAlarmLevel(pred).ToString() & "0"))
                    Next
                    d = d.AddDays(1)
                Loop
                Return sb.Append(Frame("DK")).ToString()
            End If

            m = Regex.Match(cmd, "^(GET|CLR)RIREKI([1-4])(\d\d)$")
            If m.Success Then
                Dim sPage As String = m.Groups(2).Value & m.Groups(3).Value
                Dim intPage As Integer = CInt(m.Groups(3).Value)
                If intPage < 1 OrElse intPage > 16 Then Return Frame("R2")
                If m.Groups(1).Value = "CLR" Then
                    Loc_Cleared.Add(sPage)
                    Return Frame("AK")
                End If
                If Loc_Cleared.Contains(sPage) Then Return Frame("NG")
                Return DoHistoryPage(CInt(m.Groups(2).Value), intPage) & Frame("OK")
            End If

            m = Regex.Match(cmd, "^DMW(\d\d)$")
            If m.Success Then
                Dim intPage As Integer = CInt(m.Groups(1).Value)
                If intPage < 1 OrElse intPage > 9 Then Return Frame("R2")
                Return Frame(DoStatusPage(intPage))
            End If
            Return Nothing
        End SyncLock
    End Function

    ''' <summary>Alarm level 0..3 of a prediction (0.1 kW) against the limits of MP.</summary>
    Private Function DoAlarmLevel(ByVal intPred As Integer) As Integer
        Dim sMP As String = DoGet("MP", "MP", 26)
        If intPred >= CInt(Mid(sMP, 13, 6)) Then Return 3
        If intPred >= CInt(Mid(sMP, 7, 6)) Then Return 2
        If intPred >= CInt(Mid(sMP, 1, 6)) Then Return 1
        Return 0
    End Function

    Private Function DoStatusPage(ByVal intPage As Integer) As String
        Dim tNow As Date = Now + Loc_ClockOffset
        Dim intSlot As Integer = tNow.Hour * 2 + tNow.Minute \ 30 + 1
        Dim intSec As Integer = (tNow.Minute Mod 30) * 60 + tNow.Second
        Dim intTarget As Integer = Device.Demand(tNow.Date, intSlot)
        Dim intPred As Integer = intTarget + (intSlot Mod 7) * 10
        Dim intLevel As Integer = DoAlarmLevel(intPred)
        Dim sb As New StringBuilder("DMW" & intPage.ToString("00"))
        If intPage = 1 Then
            Dim dblTotal As Double = 0
            For s As Integer = 1 To intSlot - 1
                dblTotal += Device.Demand(tNow.Date, s) / 2.0
            Next
            dblTotal += intTarget * intSec / 3600.0
            sb.Append(tNow.ToString("yyyyMMddHHmmss"))
            sb.Append((intTarget * intSec \ 1800).ToString("000000")).Append(intPred.ToString("000000"))
            sb.Append((1800 - intSec).ToString("0000")).Append((intLevel * 3).ToString("00"))
            sb.Append(If(intLevel = 0, "zz", "A" & intLevel.ToString())).Append(intLevel.ToString())
            sb.Append(CInt(dblTotal * 0.05).ToString("0000000")).Append(CInt(dblTotal).ToString("0000000"))
        End If
        Dim intCount As Integer = CInt(Left(DoGet("CH", "CH", 10), 2))
        For n As Integer = (intPage - 1) * 10 + 1 To intPage * 10
            If n > intCount Then
                sb.Append("F*")
            Else
                Dim sON As String = DoGet("ON" & ((n - 1) \ 8 + 1).ToString("00"), "ON", 8)
                sb.Append(sON((n - 1) Mod 8)).Append(If(intLevel >= 2 AndAlso n Mod 5 = 0, "4", "0"))
            End If
        Next
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Eight lines of a history page, one a day going back from today, in the layout of the job.
    ''' </summary>
    Private Function DoHistoryPage(ByVal intJob As Integer, ByVal intPage As Integer) As String
        Dim sb As New StringBuilder()
        For k As Integer = 0 To 7
            Dim d As Date = Now.Date.AddDays(-((intPage - 1) * 8 + k)).AddHours(8 + k).AddMinutes(k * 7)
            Dim sYMD As String = d.ToString("yyMMdd")
            Select Case intJob
                Case 1 : sb.Append(Frame("2" & sYMD & d.ToString("HHmm") & "A" & (k Mod 3 + 1).ToString() & "0000"))
                Case 2 : sb.Append(Frame("5" & sYMD & d.ToString("HHmm") & (k + 1).ToString("00") & (k + 9).ToString("00")))
                Case 3 : sb.Append(Frame("4" & sYMD & (k + 1).ToString("00") & "A" & "BCDEF"))
                Case Else : sb.Append(Frame("1" & sYMD & d.ToString("HHmm") & "ON"))
            End Select
        Next
        Return sb.ToString()
    End Function
End Module
