' Declares the application's version string as one public constant.
Option Strict On
Option Explicit On

Module ModVersion
    Public Const GC_VerNo As String = "2.18.0"
End Module
