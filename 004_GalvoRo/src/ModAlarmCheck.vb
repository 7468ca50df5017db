' Grades each new reading against G_CHUUIKW, G_KEIKAIKW and G_GENKAIKW and tracks its trend in an
' eight-deep history kept in the shared G_AlarmCheck structure. DoAlarmCheck_SetAndCheckVal shifts
' the history, stores the graded value in the DM slots and returns a level from 0 to 3. It also
' updates the raise state: a non-rising run over five readings clears the active level, while a
' fresh rise over four readings can raise it. DoAlarmCheck_RetAlarmFlag then reports each newly
' reached higher level once, added to GC_BASE_ALARMVAL_BYOWNCALC, and DoAlarmCheck_Init clears
' both the history and the reported level.
Option Explicit On
Option Strict On

Module ModAlarmCheck

    Public G_AlarmCheck As T_AlarmCheck

    Public G_DBG_YSVal As Double = 0
    Public G_DBG_ALARMDBGMode As Boolean = False

    ''' <summary>
    ''' Offset added to every DoAlarmCheck_RetAlarmFlag result; DoSendMail_ByAlarm splits it back
    ''' out with \ and Mod, so levels must stay below 1000.
    ''' </summary>
    Public Const GC_BASE_ALARMVAL_BYOWNCALC As Integer = 1000

    Private Const C_RET_ALARMCHUUI As Integer = 1
    Private Const C_RET_ALARMKEIKAI As Integer = 2
    Private Const C_RET_ALARMGENKAI As Integer = 3
    Private Const C_RETTYPE_ALARMCHUUI As String = "【注意】"
    Private Const C_RETTYPE_ALARMKEIKAI As String = "【警戒】"
    Private Const C_RETTYPE_ALARMGENKAI As String = "【限界】"

    ''' <summary>
    ''' Numbers 1 to 3 map to the bracketed label constants; any other number, including 0, appears
    ''' as itself in the same brackets, for example 5 gives '【5】'.
    ''' </summary>
    Public Function DoRetAlarmTypeFromNo(intAlarmNo As Integer) As String
        Dim sRetAlarmType As String

        sRetAlarmType = ""
        Select Case intAlarmNo

            Case C_RET_ALARMCHUUI
                sRetAlarmType = C_RETTYPE_ALARMCHUUI
            Case C_RET_ALARMKEIKAI
                sRetAlarmType = C_RETTYPE_ALARMKEIKAI
            Case C_RET_ALARMGENKAI
                sRetAlarmType = C_RETTYPE_ALARMGENKAI
            Case Else
                sRetAlarmType = "【" & intAlarmNo.ToString & "】"
        End Select

        Return sRetAlarmType
    End Function

    ''' <summary>
    ''' DM and YS slots 01 to 08 run newest to oldest; intAlarmFlag is the active level,
    ''' intAlarmRaiseFlagSaveNew a level waiting to be reported, and intAlarmRaiseFlagSaveOld the
    ''' highest level already reported.
    ''' </summary>
    Public Structure T_AlarmCheck

        Dim dblDMval01 As Double
        Dim dblYSval01 As Double
        Dim dblDMval02 As Double
        Dim dblYSval02 As Double
        Dim dblDMval03 As Double
        Dim dblYSval03 As Double
        Dim dblDMval04 As Double
        Dim dblYSval04 As Double
        Dim dblDMval05 As Double
        Dim dblYSval05 As Double
        Dim dblDMval06 As Double
        Dim dblYSval06 As Double
        Dim dblDMval07 As Double
        Dim dblYSval07 As Double
        Dim dblDMval08 As Double
        Dim dblYSval08 As Double

        Dim intAlarmRaiseFlagSaveOld As Integer
        Dim intAlarmRaiseFlagSaveNew As Integer

        Dim intAlarmFlag As Integer

        Public Sub DoAlarmCheck_Init()

            dblDMval08 = 0
            dblYSval08 = 0
            dblDMval07 = 0
            dblYSval07 = 0
            dblDMval06 = 0
            dblYSval06 = 0
            dblDMval05 = 0
            dblYSval05 = 0
            dblDMval04 = 0
            dblYSval04 = 0
            dblDMval03 = 0
            dblYSval03 = 0
            dblDMval02 = 0
            dblYSval02 = 0
            dblDMval01 = 0
            dblYSval01 = 0

            intAlarmFlag = 0

            intAlarmRaiseFlagSaveNew = 0
            intAlarmRaiseFlagSaveOld = 0

        End Sub

        Public Function DoAlarmCheck_SetAndCheckVal(ByVal dblInNewDMVal As Double, dblInNewYSVal As Double) As Integer
            Dim intRetAlarmFlag As Integer
            Dim intRes As Integer
            Dim dblBasDMVal As Double

            intRetAlarmFlag = 0

            ' The oldest pair, 08, drops out and each pair moves one step older before the new
            ' values go into 01.
            dblDMval08 = dblDMval07
            dblYSval08 = dblYSval07

            dblDMval07 = dblDMval06
            dblYSval07 = dblYSval06

            dblDMval06 = dblDMval05
            dblYSval06 = dblYSval05

            dblDMval05 = dblDMval04
            dblYSval05 = dblYSval04

            dblDMval04 = dblDMval03
            dblYSval04 = dblYSval03

            dblDMval03 = dblDMval02
            dblYSval03 = dblYSval02

            dblDMval02 = dblDMval01
            dblYSval02 = dblYSval01

            dblBasDMVal = dblInNewDMVal
            ' When G_UseDemand4Check is 0 the inputs are swapped, so the DM history, the trend
            ' checks and DoRetAlarmHistVal always follow the value being graded.
            If G_UseDemand4Check = 0 Then
                dblDMval01 = dblInNewYSVal
                dblYSval01 = dblInNewDMVal
                dblBasDMVal = dblInNewYSVal

            Else
                dblDMval01 = dblInNewDMVal
                dblYSval01 = dblInNewYSVal
                dblBasDMVal = dblInNewDMVal

            End If

            ' Thresholds are tested from the highest down, so the highest one reached wins; with
            ' limits of 100, 200 and 300, a value of 250 gives 2 and 99 gives 0.
            If dblBasDMVal >= G_GENKAIKW Then
                intRetAlarmFlag = 3
            ElseIf dblBasDMVal >= G_KEIKAIKW Then
                intRetAlarmFlag = 2
            ElseIf dblBasDMVal >= G_CHUUIKW Then
                intRetAlarmFlag = 1
            End If

            ' A non-rising run skips the raise step, but the graded level is still returned.
            intRes = DoResetAlarmRaiseFlag()
            If intRes = 1 Then
                Return intRetAlarmFlag
            End If
            Call DoSetAlarmRaiseFlag(intRetAlarmFlag)


            Return intRetAlarmFlag

        End Function

        Private Sub DoSetAlarmRaiseFlag(ByVal intALARM As Integer)

            ' Acts only when the newest value rose strictly and the three before it did not fall,
            ' as in 10, 20, 20, 30 from oldest to newest; otherwise nothing changes.
            If ((dblDMval01 > dblDMval02) And
                (dblDMval02 >= dblDMval03) And (dblDMval03 >= dblDMval04)) Then

                ' A level above the active one raises intAlarmFlag and queues it in SaveNew if it
                ' is higher than what is queued; a level not above it, or 0, clears the queue
                ' instead.
                If intALARM <> 0 Then
                    If intALARM > intAlarmFlag Then
                        intAlarmFlag = intALARM
                        If intAlarmFlag > intAlarmRaiseFlagSaveNew Then
                            intAlarmRaiseFlagSaveNew = intAlarmFlag
                        End If
                    Else
                        intAlarmRaiseFlagSaveNew = 0
                    End If
                Else
                    intAlarmRaiseFlagSaveNew = 0
                End If
            End If

        End Sub

        Private Function DoResetAlarmRaiseFlag() As Integer
            Dim intLocalReturnVal As Integer

            intLocalReturnVal = 0

            ' True when the last five readings, listed newest first, never decrease, as in 200,
            ' 250, 280, 280, 300; five equal values, including the all-zero start, also count.
            If (dblDMval01 <= dblDMval02) And (dblDMval02 <= dblDMval03) And
                (dblDMval03 <= dblDMval04) And (dblDMval04 <= dblDMval05) Then
                intAlarmFlag = 0
                intLocalReturnVal = 1
            End If

            Return intLocalReturnVal
        End Function

        ''' <summary>
        ''' Reports a queued level only when it is above the highest already reported, then moves it
        ''' to SaveOld and empties the queue; otherwise only the base is returned. For example a
        ''' queued 2 after nothing gives 1002, a later 2 gives 1000, and a 3 gives 1003; SaveOld is
        ''' only reset by DoAlarmCheck_Init.
        ''' </summary>
        Public Function DoAlarmCheck_RetAlarmFlag() As Integer
            Dim intLocalReturn As Integer

            intLocalReturn = intAlarmRaiseFlagSaveNew

            If intAlarmRaiseFlagSaveNew > intAlarmRaiseFlagSaveOld Then
                intAlarmRaiseFlagSaveOld = intAlarmRaiseFlagSaveNew
                intAlarmRaiseFlagSaveNew = 0
            Else
                intLocalReturn = 0
            End If

            Return (intLocalReturn + GC_BASE_ALARMVAL_BYOWNCALC)
        End Function

        Public Function DoRetAlarmHistVal() As String
            Dim sRetString As String

            ' Lists the DM history newest first with one decimal place, for example '250.0<-
            ' 120.0<- ...'.
            sRetString = "デマンド値履歴(01-08) = " & _
                dblDMval01.ToString("0.0") & "<- " & _
                dblDMval02.ToString("0.0") & "<- " & _
                dblDMval03.ToString("0.0") & "<- " & _
                dblDMval04.ToString("0.0") & "<- " & _
                dblDMval05.ToString("0.0") & "<- " & _
                dblDMval06.ToString("0.0") & "<- " & _
                dblDMval07.ToString("0.0") & "<- " & _
                dblDMval08.ToString("0.0")

            Return sRetString
        End Function


    End Structure

End Module
