Option Strict Off
Option Explicit On
''' <summary>
''' The commands waiting to be sent to the master unit, and the data records received from it.
''' </summary>
Module ModQueueVelmeLinCMDREQ
    Private Loc_QueueCMDREQ As New Queue(Of String)
    Private Loc_QueueMDD As New Queue(Of String)

    Public Sub DoClearQueueVelmeLinCMDREQ()
        SyncLock Loc_QueueCMDREQ
            Loc_QueueCMDREQ.Clear()
        End SyncLock
    End Sub

    ''' <summary>
    ''' Queues a command unless GC_MAX_QUEUE commands are already waiting.
    ''' </summary>
    Public Sub DoSetQueueVelmeLinCMDREQ_CheckMax(ByVal sCMD As String)
        SyncLock Loc_QueueCMDREQ
            If Loc_QueueCMDREQ.Count < GC_MAX_QUEUE Then Loc_QueueCMDREQ.Enqueue(sCMD)
        End SyncLock
    End Sub

    ''' <summary>
    ''' Queues a command unless the same command is already waiting.
    ''' </summary>
    Public Sub DoSetQueueVelmeLinCMDREQ_OnlyOne(ByVal sCMD As String)
        SyncLock Loc_QueueCMDREQ
            If Not Loc_QueueCMDREQ.Contains(sCMD) Then DoSetQueueVelmeLinCMDREQ_CheckMax(sCMD)
        End SyncLock
    End Sub

    ''' <summary>
    ''' Commands not yet done: those waiting, and the one sent while its reply is still awaited.
    ''' </summary>
    Public Function DoRetQueueCntVelmeLinCMDREQ() As Integer
        SyncLock Loc_QueueCMDREQ
            Return Loc_QueueCMDREQ.Count + If(G_ProtocolResult.DoIsVelmeLinReplyPending(), 1, 0)
        End SyncLock
    End Function

    ''' <summary>
    ''' The next command to send; "" when none waits.
    ''' </summary>
    Public Function DoGetQueueVelmeLinCMDREQ() As String
        SyncLock Loc_QueueCMDREQ
            If Loc_QueueCMDREQ.Count = 0 Then Return ""
            Return Loc_QueueCMDREQ.Dequeue()
        End SyncLock
    End Function

    Public Sub DoClearQueueVelmeLinMDD()
        SyncLock Loc_QueueMDD
            Loc_QueueMDD.Clear()
        End SyncLock
    End Sub

    Public Sub DoSetQueueVelmeLinMDD(ByVal sRecord As String)
        SyncLock Loc_QueueMDD
            If Loc_QueueMDD.Count < GC_MAX_QUEUE * 8 Then Loc_QueueMDD.Enqueue(sRecord)
        End SyncLock
    End Sub

    Public Function DoRetQueueCntVelmeLinMDD() As Integer
        SyncLock Loc_QueueMDD
            Return Loc_QueueMDD.Count
        End SyncLock
    End Function

    Public Function DoGetQueueVelmeLinMDD() As String
        SyncLock Loc_QueueMDD
            If Loc_QueueMDD.Count = 0 Then Return ""
            Return Loc_QueueMDD.Dequeue()
        End SyncLock
    End Function
End Module
