' Keeps the day's maximum demand, mirrored between G_DMDisp.DmMax, G_MyMaxDemandVALU and the
' TODAYMAXDEMAND section (keys DATE and VALUE) of the program's ini file. DoReadTodayMaxDemand
' loads the stored value and zeroes it when its date differs from today's KSPToday2 text.
' DoSetMaxDemandVal raises the maximum as readings arrive, and DoSaveTodayMaxDemand writes the
' maximum back under today's date.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Module ModRealTimeDEMAND
    Private C_SEC As String = "TODAYMAXDEMAND"
    Private C_DEF_DATE As String = "00000101"

    Public G_MyMaxDemandDATE As String = C_DEF_DATE
    Public G_MyMaxDemandVALU As Double = 0

    Public Sub DoSetMaxDemandVal_Init()
        ' リアルタイムデマンド情報(G_DMDValue)の情報をセット(初期値)
        G_DMDisp.DmMax = G_MyMaxDemandVALU

    End Sub

    Public Sub DoSetMaxDemandVal()
        ' リアルタイムデマンド情報(G_DMDValue)の情報をセット
        ' アクティブデマンドが当日最大値より大きい時に更新
        If G_DMDisp.DmMax < G_DMDisp.DmVal Then
            G_DMDisp.DmMax = G_DMDisp.DmVal
        End If
        G_MyMaxDemandVALU = G_DMDisp.DmMax
    End Sub

    Public Sub DoSetNewMaxDemandVal()
        ' リアルタイムデマンド情報(G_DMDValue)の情報をセット NEW MAX
        G_MyMaxDemandVALU = G_DMDisp.DmMax
    End Sub

    Public Sub DoReadTodayMaxDemand()
        Dim s10Today As String

        Dim sINIpath As String
        sINIpath = G_MyPath & "\" & GC_INIFILE

        Dim sec As String
        s10Today = KSPToday2()
        sec = C_SEC

        G_MyMaxDemandDATE = KSPDoGetIniString(sec, "DATE", G_MyMaxDemandDATE, sINIpath)
        ' Val turns a non-numeric stored value into 0. If the key is absent, the current value is
        ' used as the default.
        G_MyMaxDemandVALU = Val(KSPDoGetIniString(sec, "VALUE", G_MyMaxDemandVALU.ToString, sINIpath))

        ' A value saved on another day is discarded, so the maximum restarts at 0 each new day.
        If G_MyMaxDemandDATE <> s10Today Then
            G_MyMaxDemandDATE = s10Today
            G_MyMaxDemandVALU = 0
        End If
        G_DMDisp.DmMax = G_MyMaxDemandVALU

    End Sub

    Public Sub DoSaveTodayMaxDemand()
        Dim sINIpath As String
        sINIpath = G_MyPath & "\" & GC_INIFILE

        G_MyMaxDemandDATE = KSPToday2()
        G_MyMaxDemandVALU = G_DMDisp.DmMax

        Dim sec As String
        sec = C_SEC
        KSPDoSetIniString(sec, "DATE", G_MyMaxDemandDATE, sINIpath)
        KSPDoSetIniString(sec, "VALUE", G_MyMaxDemandVALU.ToString, sINIpath)

    End Sub

End Module
