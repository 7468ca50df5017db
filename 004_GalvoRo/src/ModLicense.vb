Option Strict Off
Option Explicit On
''' <summary>
''' GalvoRo's multi-location option, beside 003's ModLicense (linked).
''' </summary>
Partial Module ModLicense
    Public G_MultiGRP_Licence As Integer = 0

    ''' <summary>
    ''' The multi-location option is option 3 of LIC.INI [ITEM] ITEM3, checked as options 1 and 2 are.
    ''' </summary>
    Public Sub DoInit_MultiGRP_License()
        Dim sOpt3 As String = KSPDoGetIniString("ITEM", "ITEM3", "", G_MyPath & "\" & GC_LIC_INIFILE)
        If sOpt3 = "" Then
            G_MultiGRP_Licence = 0
        Else
            G_MultiGRP_Licence = DoRetOptionLicense(3, sOpt3)
        End If
    End Sub
End Module
