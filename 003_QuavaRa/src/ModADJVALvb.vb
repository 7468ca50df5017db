''' <summary>
''' Keeps one offset per channel, stores them as CH01..CH99 keys of one INI section at G_MyIniPath,
''' and applies a channel's offset to a 1800-second split of times passed by reference. DoAdjVal
''' first normalises the split with DoAdjValSUB. It then shifts SecSeig and recomputes SecTeis and
''' SecSiyo2, so the total stays 1800 while SecSiyo is kept. DoAdjVal_OLD shifts SecSeig before
''' normalising and also adds the offset to both usage values.
''' </summary>
Module ModADJVALvb
    ''' <summary>
    ''' Control-time offset in seconds per channel (1..99, -1800..1800), kept in the location's
    ''' Eco.ini [SEIGYOTIMEADJUST] CHnn.
    ''' </summary>
    Public G_EcoSeigyoTimeADJUST(99) As Integer
    Private Const C_ADJUST_SECTION As String = "SEIGYOTIMEADJUST"

    Public Sub DoSaveSeigyoTimeADJUST()
        For i As Integer = 1 To 99
            ' All 99 keys are written, including channels past the last named one.
            KSPBAS1.KSPDoSetIniString(C_ADJUST_SECTION, "CH" & i.ToString("00"), G_EcoSeigyoTimeADJUST(i).ToString, G_MyIniPath)
        Next
    End Sub

    Public Sub DoReadSeigyoTimeADJUST()
        For i As Integer = 1 To 99
            ' A missing key reads as "0", and Val turns non-numeric text into 0.
            G_EcoSeigyoTimeADJUST(i) = CInt(Val(KSPBAS1.KSPDoGetIniString2(C_ADJUST_SECTION, "CH" & i.ToString("00"), "0", G_MyIniPath)))
        Next
    End Sub

    ''' <summary>
    ''' "1" when any channel has an offset, else "0".
    ''' </summary>
    Public Function DoRetSeigyoTimeADJFLAG() As String
        For i As Integer = 1 To 99
            If G_EcoSeigyoTimeADJUST(i) <> 0 Then Return "1"
        Next
        Return "0"
    End Function

    Public Sub DoAdjVal(ByRef SecSeig As Integer, ByRef SecTeis As Integer, ByRef SecSiyo As Integer, ByRef SecSiyo2 As Integer, ByVal intCHNo As Integer)
        Call DoAdjValSUB(SecSeig, SecTeis, SecSiyo, SecSiyo2, intCHNo)

        '制御時間は加減する、B変更　July,21,2010
        If SecSeig >= 100 Then
            ' Example: SecSeig 600 and SecTeis 300 give SecSiyo 900. An offset of +400 makes 1000,
            ' which is capped to 900, leaving SecTeis 0 and SecSiyo2 900. An offset of -700 clamps
            ' to 0, giving SecTeis 900 and SecSiyo2 1800.
            SecSeig = SecSeig + G_EcoSeigyoTimeADJUST(intCHNo)
            ' Caps control at 1800 minus the usage time before the recompute below.
            If SecSeig > (1800 - SecSiyo) Then
                SecSeig = (1800 - SecSiyo)
            End If
            ' Matters when the inputs sum past 1800: SecSeig 1200 and SecTeis 900 leave SecSiyo at
            ' -300, so the cap above would allow 2100.
            If SecSeig > 1800 Then
                SecSeig = 1800
            End If
            If SecSeig < 0 Then
                SecSeig = 0
            End If

            SecTeis = 1800 - SecSeig - SecSiyo
            SecSiyo2 = 1800 - SecSeig
        End If
        '制御時間は加減する、E変更　July,21,2010
    End Sub
    Private Sub DoAdjValSUB(ByRef SecSeig As Integer, ByRef SecTeis As Integer, ByRef SecSiyo As Integer, ByRef SecSiyo2 As Integer, ByVal intCHNo As Integer)

        ' Values under 100 count as zero, and SecSiyo takes whatever remains of 1800.
        If SecSeig < 100 Then
            SecSeig = 0
        End If
        If SecTeis < 100 Then
            SecTeis = 0
        End If

        SecSiyo = 1800 - SecSeig - SecTeis
        SecSiyo2 = 1800 - SecSeig
    End Sub
    Public Sub DoAdjVal_OLD(ByRef SecSeig As Integer, ByRef SecTeis As Integer, ByRef SecSiyo As Integer, ByRef SecSiyo2 As Integer, ByVal intCHNo As Integer)
        '制御時間は加減する、B変更	Aug,10,2010
        If SecSeig >= 100 Then
            SecSeig = SecSeig + G_EcoSeigyoTimeADJUST(intCHNo)
            If SecSeig > (1800 - SecTeis) Then
                SecSeig = (1800 - SecTeis)
            End If
            If SecSeig > 1800 Then
                SecSeig = 1800
            End If
            If SecSeig < 0 Then
                SecSeig = 0
            End If
        End If
        '制御時間は加減する、E変更	Aug,10,2010

        If SecSeig < 100 Then
            SecSeig = 0
        End If
        If SecTeis < 100 Then
            SecTeis = 0
        End If

        SecSiyo = 1800 - SecSeig - SecTeis
        SecSiyo2 = 1800 - SecSeig

        '使用時間は加減する、B変更	Aug,18,2010
        SecSiyo = SecSiyo + G_EcoSeigyoTimeADJUST(intCHNo)
        SecSiyo2 = SecSiyo2 + G_EcoSeigyoTimeADJUST(intCHNo)

        If SecSiyo > 1800 Then
            SecSiyo = 1800
        End If
        If SecSiyo < 0 Then
            SecSiyo = 0
        End If
        If SecSiyo2 > 1800 Then
            SecSiyo2 = 1800
        End If
        If SecSiyo2 < 0 Then
            SecSiyo2 = 0
        End If
        '使用時間は加減する、E変更	Aug,18,2010

    End Sub
End Module
