''' <summary>
''' Holds the program's version string as a constant.
''' </summary>
Module ModVER
    Public Const GC_Ver As String = "1.0.0"
End Module
