' Holds shared colours for forms, buttons and graphs. DoSetColorVARforSPECIAL replaces only the
' form background and foreground, taking them from G_bBackColoer and G_bForeColor, so every other
' colour keeps its initial value.
Option Strict On
Option Explicit On
Module ModSPECIAL
    'α版
    Public G_SpecialScreenType As Integer '0:α版 1:α版ではない

    Public G_GraphBrush1Col As Color = Color.FromArgb(0, 180, 0)
    Public G_GraphBrush2Col As Color = Color.FromArgb(0, 120, 0)

    Public G_FormBack As Color = Color.FromArgb(224, 224, 224)
    Public G_FormForeColor As Color = Color.Black
    Public G_MAIN_FORMTITLEBack As Color = Color.FromArgb(78, 167, 46)
    Public G_LabelColor As Color = Color.Black
    Public G_EXITCancelEtcBackCol As Color = Color.FromArgb(241, 160, 119)
    Public G_CSVOutetcBackCol As Color = Color.FromArgb(168, 212, 202)
    Public G_SavePicBackCol As Color = Color.FromArgb(168, 212, 202)
    Public G_ButtonColor As Color = Color.Black

    Public Sub DoSetColorVARforSPECIAL()

        DoSetColorVARforSPECIALsub()

    End Sub
    Public Sub DoSetColorVARforSPECIALsub()

        ' Calling this again simply copies the same two sources once more.
        G_FormBack = G_bBackColoer
        G_FormForeColor = G_bForeColor

    End Sub
End Module
