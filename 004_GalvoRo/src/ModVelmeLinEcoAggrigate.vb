' Turns each channel's daily eco text files into half-hour kWh figures and builds a month-long
' per-channel comparison for a graph. DoMakeEcoGraphDataMonthCompare walks channels 1..G_NumKOKI
' and every day of the month, calling DoReadEcoText to refill the private 24×2 arrays for one
' channel and day. It sums those arrays into the public ataiY (use), ataiY2 (control) and ataiY3
' (channel number) arrays and then writes graph.csv. DoMakeEcoGraphDataMonthCompare_Sort reorders
' the three arrays together; for the file to show the new order it must run after the build and be
' followed by another DoSaveValForGraph call. The power and rounding helpers share G_VoH,
' GC_SQRT3, G_AdjustValue and G_PowerRate.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO

Module ModVelmeLinEcoAggrigate
    Public G_VoH As Double = 210.0F                                            '電圧
    Public G_RoundOff As Integer = 1                                               '四捨五入
    Public G_AdjustValue As Double = 0.5F                                              '使用量係数 0.5
    Public GC_SQRT3 As Double = 1.732 ' √3
    ''' <summary>
    ''' Threshold in seconds: any use or control time below 100 in an eco row is treated as 0.
    ''' </summary>
    Public Const GC_CTLSEC_STPSEC_MIN As Integer = 100

#Region "使用量"
    ''' <summary>
    ''' The first index is the hour, 0..23, and the second is 1 for the :00 slot and 2 for the :30
    ''' slot; column 0 is never written. DoReadEcoText resets all five arrays on every call.
    ''' </summary>
    Private Loc_EcoShiyouDenryokuVal(23, 2) As Double                '使用量
    Private Loc_EcoSeigyoDenryokuVal(23, 2) As Double                '制御量
    Private Loc_EcoShiyouTimeSec(23, 2) As Integer                   '使用時間
    Private Loc_EcoSeigyoTimeSec(23, 2) As Integer                   '制御時間
    Private Loc_EcoTeishiTimeSec(23, 2) As Integer                   '停止時間

#End Region
    Private Const C_NUMGRAPHPOINT As Integer = 30
    Public Const C_ATAIMax As Integer = 99
    Private Const C_HOURMAX As Integer = 23
    Private Const C_30MINFLGMAX As Integer = 2

    ''' <summary>
    ''' These arrays are 1-based, and element 0 is never used. After a sort, position no longer
    ''' equals channel, which is why ataiY3 carries the channel number.
    ''' </summary>
    Public ataiY(99) As Double
    Public ataiY2(99) As Double
    Public ataiY3(99) As Integer

    Public Const GC_SORTTYPE1 As Integer = 1
    Public Const GC_SORTTYPE2 As Integer = 2
    '----OK
    Public Sub DoMakeEcoGraphDataMonthCompare(ByVal intYear As Integer, ByVal intMonth As Integer)
        Dim dateB As DateTime
        Dim intDaysInMonth As Integer
        ' Only dateB.Year is read later, and it equals intYear.
        dateB = DateTime.Parse(intYear & "/" & intMonth & "/" & "01")
        intDaysInMonth = DateTime.DaysInMonth(intYear, intMonth)
        ' Clearing all 99 slots leaves channels above G_NumKOKI at zero with channel number 0,
        ' which DoSaveValForGraph prints with a blank label.
        For intI As Integer = 1 To C_ATAIMax
            ataiY(intI) = 0.0F
            ataiY2(intI) = 0.0F
            ataiY3(intI) = 0
        Next
        For intI As Integer = 1 To G_NumKOKI
            Dim SumCain As Double = 0.0F                 '積算
            Dim SumCainC As Double = 0.0F                 '積算C
            Dim strDate As String
            If G_Debug1 > 0 Then
                KSPWrite_Logging(G_MyLOGLevelNow, 4, "DoMakeEcoGraphDataMonthCompare " & intYear.ToString & "/" & intMonth.ToString & " CH[" & intI.ToString("00") & "]")

            End If
            ' DaysInMonth gives 28 or 29 for February, so each channel's total spans the whole
            ' calendar month; a day with no file adds zero.
            For intJ As Integer = 1 To intDaysInMonth
                strDate = dateB.Year.ToString & "/" & intMonth.ToString("00") & "/" & intJ.ToString("00")
                dateB = DateTime.Parse(strDate)
                '1日を読込(2xCH)
                DoReadEcoText(intI, intYear, intMonth, intJ)
                '積算
                For intJ1 As Integer = 0 To C_HOURMAX
                    ' Starting at 1 skips column 0, which is never written, leaving 24 hours × 2
                    ' slots = 48 values per day.
                    For intJ2 As Integer = 1 To 2
                        SumCain += Loc_EcoShiyouDenryokuVal(intJ1, intJ2)
                        SumCainC += Loc_EcoSeigyoDenryokuVal(intJ1, intJ2)
                    Next
                Next


                ' Debug only: recomputes the day's totals separately from the running month sums
                ' and logs them.
                If G_Debug1 > 0 Then
                    Dim SumTotal1 As Double = 0.0F                 '積算
                    Dim SumTotal2 As Double = 0.0F                 '積算
                    '１日分をDebug
                    For intK1 As Integer = 0 To C_HOURMAX
                        For intK2 As Integer = 1 To 2
                            SumTotal1 += Loc_EcoShiyouDenryokuVal(intK1, intK2)
                            SumTotal2 += Loc_EcoSeigyoDenryokuVal(intK1, intK2)
                        Next
                    Next
                    KSPWrite_Logging(G_MyLOGLevelNow, 4, "DAY=" & intJ.ToString("00") & ",使用電力=," & SumTotal1.ToString("0.00") & ",制御電力=," & SumTotal2.ToString("0.00"))
                End If
            Next


            ataiY(intI) = SumCain
            ataiY2(intI) = SumCainC
            ' Stored so the channel number follows its values through the sort.
            ataiY3(intI) = intI
            If G_Debug1 > 0 Then
                KSPWrite_Logging(G_MyLOGLevelNow, 4, "DoMakeEcoGraphDataMonthCompare " & intYear.ToString & "/" & intMonth.ToString & " CH[" & ataiY3(intI).ToString("00") & "],使用電力=," & ataiY(intI).ToString("0.00") & ",制御電力=," & ataiY2(intI).ToString("0.00"))
            End If
        Next
        DoSaveValForGraph()
    End Sub
    ''' <summary>
    ''' Exchange sort, descending: slot intI is compared with every later slot and swapped when the
    ''' later one is larger, and all three arrays swap together. Type 1 ranks by use plus control;
    ''' any other type ranks by control alone. Example: channel 1 has 5.0 and 1.0 and channel 2 has
    ''' 3.0 and 4.0. Type 1 compares 6.0 with 7.0 and type 2 compares 1.0 with 4.0, so both move
    ''' channel 2 first. Ties are not swapped, so the earlier slot stays first.
    ''' </summary>
    Public Sub DoMakeEcoGraphDataMonthCompare_Sort(ByVal intType As Integer)
        Dim dDeb1 As Double
        Dim dDeb2 As Double
        For intI As Integer = 1 To G_NumKOKI - 1
            For intI2 As Integer = intI + 1 To G_NumKOKI
                If intType = 1 Then
                    dDeb1 = ataiY(intI) + ataiY2(intI)
                    dDeb2 = ataiY(intI2) + ataiY2(intI2)
                Else
                    dDeb1 = ataiY2(intI)
                    dDeb2 = ataiY2(intI2)
                End If

                If dDeb1 < dDeb2 Then
                    Dim temp As Double
                    temp = ataiY(intI)
                    ataiY(intI) = ataiY(intI2)
                    ataiY(intI2) = temp
                    temp = ataiY2(intI)
                    ataiY2(intI) = ataiY2(intI2)
                    ataiY2(intI2) = temp
                    Dim temp2 As Integer
                    temp2 = ataiY3(intI)
                    ataiY3(intI) = ataiY3(intI2)
                    ataiY3(intI2) = temp2
                End If
            Next
        Next

    End Sub
    Public G_GRAPHCSV As String = "graph.csv"
    Public Sub DoSaveValForGraph()
        Dim strFilePath As String = G_MyPath & "\" & G_GRAPHCSV
        Dim strHEAD As String = ",使用,制御"
        Dim strLine As String
        ' The writer is created before Try, so a failure to open the file is not caught here.
        ' Failures while writing are logged at level 2, and Finally still closes the file. Passing
        ' False overwrites any existing graph.csv.
        Dim objWriter As New StreamWriter(strFilePath, False, System.Text.Encoding.GetEncoding("shift-jis"))
        Try
            objWriter.WriteLine(strHEAD)
            ' Writes exactly 30 rows, slots 1..30, whatever G_NumKOKI is.
            For intI As Integer = 1 To C_NUMGRAPHPOINT
                strLine = ""
                ' A slot with channel number 0 gets an empty first column, giving a line such as
                ' ",0.0,0.0".
                If ataiY3(intI) > 0 Then
                    strLine &= ataiY3(intI).ToString("00")
                End If
                strLine = strLine & "," & ataiY(intI).ToString("0.0") & "," & ataiY2(intI).ToString("0.0")
                objWriter.WriteLine(strLine)

            Next
        Catch ex As Exception
            KSPWrite_Logging(G_MyLOGLevelNow, 2, "ERR:frmDemandRead.DoSaveDemandData:" & ex.Message)
        Finally
            objWriter.Close()
        End Try
    End Sub
    '-----OK
    Public Sub DoReadEcoText(ByVal intCHNo As Integer, ByVal intYear As Integer, ByVal intMonth As Integer, ByVal intDay As Integer)
        Dim ShiyouDenryokuVal As Double
        Dim SeigyoDenryokuVal As Double
        Dim intTimeHour As Integer

        Dim strPathA As String
        Dim currentRow As String()
        Dim currentField As String

        Dim dValueU As Double                               '使用量
        Dim dValueC As Double                               '制御量
        Dim intValueU As Integer                            '使用時間
        Dim intValueC As Integer                            '制御時間
        Dim intValueS As Integer                            '停止時間
        Dim intArrayHalf As Integer                         '分：半時間配列
        Dim ts As TimeSpan
        Dim tc As TimeSpan
        Dim ts2 As TimeSpan

        Dim intTimeSec As Integer                         '時間秒数
        ' Zeroing first means a missing file, or a half hour with no row, yields 0 rather than the
        ' values from the previous call.
        For intI As Integer = 0 To C_HOURMAX
            For intI2 As Integer = 1 To 2
                Loc_EcoShiyouDenryokuVal(intI, intI2) = 0.0F                '使用量
                Loc_EcoSeigyoDenryokuVal(intI, intI2) = 0.0F                '制御量
                Loc_EcoShiyouTimeSec(intI, intI2) = 0                   '使用時間
                Loc_EcoSeigyoTimeSec(intI, intI2) = 0                   '制御時間
                Loc_EcoTeishiTimeSec(intI, intI2) = 0                   '停止時間
            Next
        Next
        strPathA = DoMakeVelmeLinFileFullPathECO(intYear, intMonth, intDay, intCHNo)
        If G_Debug1 > 0 Then
            ModLog4Debug.DoLogForDebug("DoReadEcoText:EcoFile[" & strPathA & "]")
            ModLog4Debug.DoLogForDebug("DoReadEcoText:" & intYear.ToString & "/" & intMonth.ToString & "/" & intDay.ToString & " CH[" & intCHNo.ToString("00"))
        End If

        ' Reads only when KSPFileIsExist returns 0; otherwise the arrays stay zero.
        If KSPFileIsExist(strPathA) = 0 Then
            Using portReader As New TextFieldParser(strPathA, System.Text.Encoding.GetEncoding("Shift_JIS"))

                portReader.TextFieldType = FieldType.Delimited
                portReader.SetDelimiters(vbTab)

                While Not portReader.EndOfData
                    currentRow = portReader.ReadFields()
                    ' Each row needs at least six tab-separated fields: index 1 is the time and
                    ' indices 2 through 5 are the four values.
                    If currentRow.Length < 6 Then
                        Continue While
                    End If
                    currentField = currentRow(0).ToString

                    If currentField.Length > 0 Then
                        If currentField.Substring(0, 1) = "#" Then
                            Continue While
                        End If
                    End If

                    ' Field 1 must be at least five characters in HH:MM form, with HH from 0 to 23
                    ' to fit the arrays. Characters 0-1 give the hour and characters 3-4 give the
                    ' minute.
                    intTimeHour = Convert.ToInt32(Val(currentRow(1).Substring(0, 2)))
                    ' Raw current values are in tenths, so a raw value of 250 becomes 25.0.
                    dValueU = (Val(currentRow(2).ToString())) / 10                                      '使用量
                    dValueC = (Val(currentRow(3).ToString())) / 10                                      '制御量

                    intValueU = Convert.ToInt32((Val(currentRow(4).ToString())))                              '使用時間
                    intValueC = Convert.ToInt32((Val(currentRow(5).ToString())))                              '制御時間
                    If intValueU < GC_CTLSEC_STPSEC_MIN Then
                        intValueU = 0
                    End If
                    If intValueC < GC_CTLSEC_STPSEC_MIN Then
                        intValueC = 0
                    End If

                    ' Example: use 600 s and control 50 s. Control drops to 0 because it is under
                    ' the 100 s threshold, so intValueS = 1800 − 600 − 0 = 1200 and intTimeSec =
                    ' 1200.
                    intValueS = 1800 - intValueU - intValueC
                    intTimeSec = 1800 - intValueU

                    ' Continuing the example with use 25.0 and control 10.0: DoCalcPowerUA(25, 10,
                    ' 1200, 600) gives (25×1200 + 10×600)/1800/1000 = 0.02. With the defaults,
                    ' 1.732 × 210 × 0.5 = 181.86, so the result is 3.6372 × G_PowerRate.
                    ' DoCalcPowerCA(25, 10, 600) gives (15×600/1800)/1000 = 0.005, so the result
                    ' is 0.9093 × G_PowerRate.
                    ShiyouDenryokuVal = DoCalcPowerUA(dValueU, dValueC, intTimeSec, intValueU)                                   '使用量kWh
                    SeigyoDenryokuVal = DoCalcPowerCA(dValueU, dValueC, intValueU)                                   '制御量kWh
                    ts = New TimeSpan(0, 0, intValueU)
                    tc = New TimeSpan(0, 0, intValueC)
                    ts2 = New TimeSpan(0, 0, intValueS)
                    ' Only minutes 00 and 30 are stored; any other minute is dropped, and a later
                    ' row for the same slot overwrites an earlier one.
                    If currentRow(1).Substring(3, 2) = "00" Then
                        intArrayHalf = 1
                        Loc_EcoShiyouDenryokuVal(intTimeHour, intArrayHalf) = ShiyouDenryokuVal
                        Loc_EcoSeigyoDenryokuVal(intTimeHour, intArrayHalf) = SeigyoDenryokuVal
                        Loc_EcoShiyouTimeSec(intTimeHour, intArrayHalf) = intValueS
                        Loc_EcoSeigyoTimeSec(intTimeHour, intArrayHalf) = intValueU
                        Loc_EcoTeishiTimeSec(intTimeHour, intArrayHalf) = intValueC
                    ElseIf currentRow(1).Substring(3, 2) = "30" Then
                        intArrayHalf = 2
                        Loc_EcoShiyouDenryokuVal(intTimeHour, intArrayHalf) = ShiyouDenryokuVal
                        Loc_EcoSeigyoDenryokuVal(intTimeHour, intArrayHalf) = SeigyoDenryokuVal
                        Loc_EcoShiyouTimeSec(intTimeHour, intArrayHalf) = intValueS
                        Loc_EcoSeigyoTimeSec(intTimeHour, intArrayHalf) = intValueU
                        Loc_EcoTeishiTimeSec(intTimeHour, intArrayHalf) = intValueC
                    End If
                End While
            End Using
        End If
    End Sub
#Region "共通"
    '----OK
    Public Function DoCalcPowerCA(ByVal wUA As Double, ByVal wCA As Double, ByVal wCsec As Double) As Double
        ' A negative result, where control exceeds use, is clamped to 0 before scaling.
        Dim dRet11 As Double
        dRet11 = (wUA - wCA) * wCsec / 1800
        dRet11 = dRet11 / 1000
        If dRet11 < 0.0# Then dRet11 = 0.0#
        Dim dRet13 As Double
        dRet13 = dRet11 * GC_SQRT3 * G_VoH * G_PowerRate * G_AdjustValue
        Return dRet13
    End Function
    '----OK
    Public Function DoCalcPowerUA(ByVal wUA As Double, ByVal wCA As Double, ByVal wUsec As Double, ByVal wCsec As Double) As Double
        Dim dRet12 As Double

        ' Weights each current by its seconds out of the 1800 in a half hour, divides by 1000,
        ' then applies the same scale factor as DoCalcPowerCA.
        dRet12 = wUA * wUsec / 1800
        dRet12 = dRet12 + wCA * wCsec / 1800
        dRet12 = dRet12 / 1000
        Dim dRet13 As Double
        dRet13 = dRet12 * GC_SQRT3 * G_VoH * G_PowerRate * G_AdjustValue

        Return dRet13
    End Function

    '----OK
    Public Function DoCalcPower(ByVal wA As Double, ByVal wS As Double) As Double
        Dim dRet55 As Double
        Dim dRet5 As Double
        Dim dRet54 As Double

        ' Converts seconds to hours. With wA=10, wS=1800 and G_VoH 210, the result is 10 × 210 ×
        ' 0.5 / 1000 = 1.05 × G_PowerRate.
        dRet54 = wS / 3600
        dRet5 = wA * G_VoH * G_PowerRate * dRet54
        dRet55 = dRet5 / 1000.0F
        Return dRet55

    End Function
    '----OK
    Public Function DoCalcRound(ByVal wA As Double) As Double
        Dim d1000000 As Double
        Dim dRet81 As Double

        ' Keeps two decimals. Math.Round rounds halves away from zero: 0.125 → 12.5 → 13 → 0.13. Any
        ' G_RoundOff other than 1 floors, so negatives move down: -0.125 → -0.13.
        d1000000 = wA * 100
        If G_RoundOff = 1 Then
            '四捨五入
            dRet81 = Math.Round(d1000000, MidpointRounding.AwayFromZero) / 100
        Else
            '切り捨て
            dRet81 = Math.Floor(d1000000) / 100
        End If
        Return dRet81
    End Function
    '----OK
    Public Function DoCalcRoundToStr(ByVal wA As Double) As String
        Dim str8 As String
        Dim dRet81 As Double
        ' Rounds according to G_RoundOff through DoCalcRound, then always shows two decimals, so
        ' 3.6372 becomes "3.64".
        dRet81 = DoCalcRound(wA)
        str8 = dRet81.ToString("0.00")
        Return str8
    End Function
    '----OK
    Public Function DoCalcRoundToStr2(ByVal wA As Double) As String
        Dim str8 As String
        ' Only an exact zero becomes an empty string; 0.001 rounds to 0 but still prints "0.00".
        If wA = 0.0F Then
            str8 = ""
        Else
            Dim dRet81 As Double
            dRet81 = DoCalcRound(wA)
            str8 = dRet81.ToString("0.00")
        End If
        Return str8
    End Function
#End Region

End Module
