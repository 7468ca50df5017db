' Holds the application version number as one string constant.
Option Strict On
Option Explicit On
Module ModVersion

    Public Const GC_VerNo As String = "1.5.0"

End Module
