''' <summary>
''' Converts measured current and durations into energy amounts, and formats numbers and second
''' counts for display. The three power functions scale current by time and the shared values G_VoH
''' and G_PowerRate, then divide by 1000. DoCalcRound and its string wrappers cut results to two
''' decimals as G_RoundOff selects. The remaining functions turn second counts into hour and minute
''' text, or blank out zero values.
''' </summary>
Module ModVelmeLinCALC
    '----------------------------
    Public Const GC_CTLSEC_STPSEC_MIN = 100 '20170720
    ''----------------------------
    '------------------------------------------
    '▲▲▲２５人以上の事業所の場合▲▲▲
    '------------------------------------------
    Public Function DoCalcPowerCA(ByVal wUA As Double, ByVal wCA As Double, ByVal wCsec As Double) As Double
        Dim RtnD As Double
        ' Worked example: wUA=10, wCA=4 and wCsec=1800 give 6 here, then 0.006 after the division
        ' below.
        RtnD = (wUA - wCA) * wCsec / 1800
        RtnD = RtnD / 1000 '補正前単位変換
        ' Negative values are clamped to zero, so a wCA larger than wUA yields no energy.
        If RtnD < 0 Then RtnD = 0 '0以下
        RtnD = RtnD * GC_SQRT3 * G_VoH * G_PowerRate * G_AdjustValue '電力量＝電流×線間電圧×力率×時間
        DoCalcPowerCA = RtnD
    End Function
    Public Function DoCalcPowerUA(ByVal wUA As Double, ByVal wCA As Double, ByVal wUsec As Double, ByVal wCsec As Double) As Double
        Dim RtnD As Double
        RtnD = wUA * wUsec / 1800
        ' Unlike DoCalcPowerCA, the two terms are added with no clamp, so negative currents pass
        ' through.
        RtnD = RtnD + wCA * wCsec / 1800
        RtnD = RtnD / 1000 '単位変換
        RtnD = RtnD * GC_SQRT3 * G_VoH * G_PowerRate * G_AdjustValue '補正後電力再計算('電力量＝電流×線間電圧×力率×時間（修正後）
        DoCalcPowerUA = RtnD
    End Function
    Public Function DoCalcPower(ByVal wA As Double, ByVal wS As Double) As Double
        ' (引数:補正値[A],時間[sec])
        Dim RtnD As Double
        Dim wC As Double
        Dim wW As Double '20170720
        ' Seconds become hours, so 1800 gives 0.5.
        wC = wS / 3600 '標準値

        ' GC_SQRT3 and G_AdjustValue are not applied here, unlike the other two power functions.
        wW = wA * G_VoH * G_PowerRate * wC '20170720
        RtnD = wW / 1000 '20170720 単位変換

        DoCalcPower = RtnD
    End Function
    Public Function DoCalcRound(ByVal wA As Double) As Double
        Dim RtnD As Double
        Dim wA2 As Double
        wA2 = wA * 100
        ' Any G_RoundOff other than 1 truncates toward negative infinity: 1.239 gives 1.23, and
        ' -1.231 gives -1.24.
        If Not G_RoundOff = 1 Then
            RtnD = Math.Floor(wA2) / 100
        Else
            ' Halves round away from zero, so 12.5 becomes 13 and 0.125 gives 0.13.
            RtnD = Math.Round(wA2, MidpointRounding.AwayFromZero) / 100
        End If
        DoCalcRound = RtnD
    End Function
    Public Function DoCngSecToMin(ByVal iSec As Integer) As String

        Dim [iS] As Integer '秒
        Dim iM As Integer '分
        Dim iH As Integer '時
        Dim sH As String
        Dim RtnStr As String

        ' Seconds are computed but dropped from the result, so 3725 gives "1:02".
        [iS] = iSec Mod 60
        iM = iSec \ 60
        iH = iM \ 60
        iM = iM Mod 60
        sH = iH.ToString()

        RtnStr = sH & ":" & iM.ToString("00")
        Return RtnStr
    End Function
    Public Function DoCngSecToMinOLD(ByVal iSec As Integer) As String
        Dim Tim As TimeSpan
        Dim RtnStr As String
        Tim = New TimeSpan(0, 0, iSec)
        ' Under an hour only the minutes are returned, so 125 gives "2".
        If Tim.Hours > 0 Then
            RtnStr = Tim.Hours.ToString() & ":" & Tim.Minutes.ToString("00")
        Else
            RtnStr = Tim.Minutes.ToString("0")
        End If
        Return RtnStr
    End Function
    Public Function DoCalcRoundToStr(ByVal wA As Double) As String
        Dim RtnS As String
        RtnS = DoCalcRound(wA).ToString("0.00")
        DoCalcRoundToStr = RtnS
    End Function
    Public Function DoCalcRoundToStr2(ByVal wA As Double) As String
        Dim RtnS As String
        ' Zero shows as an empty string rather than "0.00".
        If wA = 0 Then
            RtnS = ""
        Else
            RtnS = DoCalcRound(wA).ToString("0.00")
        End If
        DoCalcRoundToStr2 = RtnS
    End Function

    Public Function DoIfZeroSp(ByVal wA As Double, ByVal RetStr As String) As String
        Dim RtnS As String
        If wA = 0 Then
            RtnS = ""
        Else
            RtnS = RetStr
        End If
        Return RtnS
    End Function
    Public Function DoGetTimeFormatForSec(ByVal iSec As Long) As String
        'Secを フォーマットする 2012/11/19

        Dim [iS] As Long '秒
        Dim iM As Long '分
        Dim iH As Long '時
        Dim RtnStr As String
        iH = 0
        iM = 0
        [iS] = (iSec Mod 60)
        iSec = iSec - [iS]

        ' iSec is already a multiple of 60 here, so the division is exact.
        iSec = CInt(iSec / 60)
        iM = (iSec Mod 60)
        iSec = iSec - iM

        iH = CInt(iSec / 60)

        ' Zero gives an empty string and under an hour omits hours: 125 gives "02:05", while 3725
        ' gives "1:02:05".
        If iH = 0 And iM = 0 And [iS] = 0 Then
            RtnStr = ""
        ElseIf iH = 0 Then
            RtnStr = Format(iM, "00") & ":" & Format([iS], "00")
        Else
            RtnStr = Format(iH, "0") & ":" & Format(iM, "00") & ":" & Format([iS], "00")
        End If
        Return RtnStr
    End Function
End Module
