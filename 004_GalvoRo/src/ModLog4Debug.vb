Option Explicit On
Imports GalvoRo.Logging

Module ModLog4Debug

    ''' <summary>
    ''' Sends sMsg to KSPWrite_Logging only while G_Debug1 is nonzero.
    ''' </summary>
    Public Sub DoLogForDebug(ByVal sMsg As String)
        ' Zero switches debug logging off.
        If G_Debug1 = 0 Then
            Exit Sub
        End If

        ' Prefixes DBG: and logs at the current G_MyLOGLevelNow.
        KSPWrite_Logging(G_MyLOGLevelNow, 5, "DBG:" & sMsg)

    End Sub

End Module
