''' <summary>
''' Name of the eco settings file, read by ModMultiGRP (taken from QuavaRa).
''' </summary>
Module ModVelmeLinFileECO
    Public GC_EcoIniName As String = "Eco.ini"
End Module
