Option Strict On
Option Explicit On

Module ModEcoDataSave
    ''' <summary>
    ''' Builds one tab-separated save line from a 17-character field string. Characters 1 to 16 hold
    ''' four 4-character values, read as P0, P1, T0 and T1, and character 0 is skipped. Any other
    ''' length returns "", so callers must check for an empty result.
    ''' </summary>
    Public Function DoMakeEcoDataToSave(intD As Integer, intJIGENNo As Integer, s17Chars As String) As String

        If (s17Chars.Length <> 17) Then Return ""
        ' Val reads leading digits and stops at other characters, so "12ab" parses as 12 and a
        ' non-numeric field becomes 0 instead of throwing.
        Dim iP0 As Integer = Convert.ToInt32(Val(s17Chars.Substring(1, 4)))
        Dim iP1 As Integer = Convert.ToInt32(Val(s17Chars.Substring(5, 4)))
        Dim iT0 As Integer = Convert.ToInt32(Val(s17Chars.Substring(9, 4)))
        Dim iT1 As Integer = Convert.ToInt32(Val(s17Chars.Substring(13, 4)))

        ' The global filter mode chooses how readings are clamped. Mode 99 passes the values
        ' through unchanged, and any unlisted mode, including 0, takes Case Else.
        Select Case ModMain.G_UseEcoDataFilter
            Case 1
                '圧基注１
                If (iP0 < iP1) Then iP1 = iP0

                ' P1 has just been capped at P0 so it never exceeds it. A P0 below 10 then zeroes
                ' both pressures and resets T0 to 0 and T1 to 1800.
                If (iP0 < 10) Then
                    iP0 = 0 : iP1 = 0 : iT0 = 0 : iT1 = 1800
                End If

                ' The order of these tests matters. A T0 above 3000 becomes 0 here, before the
                ' 1750 test runs, so 3200 ends as 0 while 2000 ends as 1800.
                If iT0 > 3000 Then
                    iT0 = 0
                End If
                If iT0 > 1750 Then
                    iT0 = 1800
                End If
                If iT1 > 1750 Then
                    iT1 = 1800
                End If

                ' Mode 1 adds this check on P1, which Case Else lacks. For example, P0=50 and P1=5
                ' resets all four values here, while Case Else would keep them.
                If (iP1 < 10) Then
                    iP0 = 0 : iP1 = 0 : iT0 = 0 : iT1 = 1800
                End If

                ' Whenever both pressures end at zero, T0 and T1 are forced to 0 and 1800 whatever
                ' was read.
                If (iP0 = 0 And iP1 = 0) Then
                    iT0 = 0 : iT1 = 1800
                End If

            ' Mode 2 zeroes each pressure below 100 on its own and does not clamp T0 or T1. For
            ' example, P0=80 and P1=150 gives P0=0 and P1=150, with T0 and T1 kept.
            Case 2
                '減少5-3（温度T0, T1の計測結果の扱い）　項番　68

                If (iP0 < 100) Then
                    iP0 = 0
                End If
                If (iP1 < 100) Then
                    iP1 = 0
                End If

                If (iP0 = 0 And iP1 = 0) Then
                    iT0 = 0 : iT1 = 1800
                End If

            Case 99
                'no filter

            Case Else
                '圧基注１
                If (iP0 < iP1) Then iP1 = iP0

                ' The default mode matches mode 1 except that it has no separate reset for P1
                ' below 10.
                If (iP0 < 10) Then
                    iP0 = 0 : iP1 = 0 : iT0 = 0 : iT1 = 1800
                End If

                If iT0 > 3000 Then
                    iT0 = 0
                End If
                If iT0 > 1750 Then
                    iT0 = 1800
                End If
                If iT1 > 1750 Then
                    iT1 = 1800
                End If

                If (iP0 = 0 And iP1 = 0) Then
                    iT0 = 0 : iT1 = 1800
                End If

        End Select

        Dim s9 As String

        ' Output fields are intD as two digits, the DoMakeJIGEN text, and the four values
        ' zero-padded to four digits. For example, intD=3 and P0=120 give "03", then the JIGEN
        ' text, then "0120". The "0000" format sets a minimum width, so values above 9999 print
        ' more digits.
        s9 = intD.ToString("00") & ControlChars.Tab & ModVelmeLinProtocol.DoMakeJIGEN(intJIGENNo) & ControlChars.Tab _
            & iP0.ToString("0000") & ControlChars.Tab & iP1.ToString("0000") & ControlChars.Tab _
            & iT0.ToString("0000") & ControlChars.Tab & iT1.ToString("0000")

        Return s9
    End Function

End Module
