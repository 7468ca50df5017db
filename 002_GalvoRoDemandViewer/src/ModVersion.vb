''' <summary>
''' Holds the application version number as one string constant.
''' </summary>
Module ModVersion

    Public Const GC_VerNo As String = "1.4.1"
End Module
