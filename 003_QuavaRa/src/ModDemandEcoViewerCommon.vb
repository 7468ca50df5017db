Option Compare Text
Module ModDemandEcoViewerCommon
    ''' <summary>
    ''' These are public fields rather than constants, so they can be reassigned at run time.
    ''' </summary>
    Public G_IP00 As String = "192.168.1.200"
    Public G_PORT00 As Integer = 50000


End Module
