''' <summary>
''' Holds the application's version string as a single public constant.
''' </summary>
Module ModVER
    Public Const GC_Ver As String = "1.2.0"
End Module
