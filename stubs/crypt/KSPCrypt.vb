Option Strict Off
Option Explicit On
''' <summary>
''' STAND-IN for the outside KSPCrypt library (licence text cryptography), which is not part of this
''' project. It encrypts and decrypts nothing: both calls return "", so no licence and no option
''' licence is ever decoded and the licence check of ModLicense stays in force.
''' </summary>
Module KSPCrypt
    Public Function KSPDoCryptHex(ByVal intKeyNo As Integer, ByVal sPlain As String) As String
        Return ""
    End Function

    Public Function KSPDoDeCryptHex(ByVal intKeyNo As Integer, ByVal sHex As String) As String
        Return ""
    End Function
End Module
