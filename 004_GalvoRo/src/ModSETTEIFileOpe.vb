Option Strict Off
Option Explicit On
''' <summary>
''' GalvoRo's settings files beside 003's ModSETTEIFileOpe (linked): sub-unit presence and
''' settings, master-unit counts and pulse constants, temperature ranges and weekday control, all
''' in CONTROL.INI as 003 keeps the other control tables; the sub-unit count in EcoViewer_System.ini
''' where 003's DoSaveNumKOKI writes it.
''' </summary>
Partial Module ModSETTEIFileOpe
    ''' <summary>
    ''' Moves settings tables, flags and counts between shared globals and INI files through
    ''' KSPDoGetIniString and KSPDoSetIniString. Tables and per-channel flags use keys made of a
    ''' prefix and a two-digit index from 1, handled by DoReadTable, DoSaveTable and DoReadFlags.
    ''' Master-unit counts and pulse constants use one key each, and a missing key keeps the
    ''' global's current value. DoAnalyzeTable in ModVelmeLinProtocol fills these same globals from
    ''' the unit's replies, so a save that follows a read-back writes the unit's values to the file.
    ''' </summary>
    Private Const C_CONTROL_INIFILE As String = "CONTROL.INI"

    ''' <summary>
    ''' The path is rebuilt on every call, so a change to G_MyPath applies to the next read or save.
    ''' </summary>
    Private Function DoRetControlIni() As String
        Return G_MyPath & "\" & C_CONTROL_INIFILE
    End Function

    ''' <summary>
    ''' Reads entries 1..intMax of a table (keys sKeyHead + two digits); an entry shorter than the
    ''' default takes the default.
    ''' </summary>
    Private Sub DoReadTable(ByVal sSection As String, ByVal sKeyHead As String, ByVal sTable() As String, ByVal intMax As Integer, ByVal sDefault As String)
        ' Tables are indexed from 1 and index 0 is never touched, so sTable needs at least intMax
        ' + 1 elements. With sKeyHead "CH", index 7 reads the key "CH07".
        For idx As Integer = 1 To intMax
            sTable(idx) = KSPDoGetIniString(sSection, sKeyHead & idx.ToString("00"), sDefault, DoRetControlIni())
            ' The default's length acts as a minimum. For the weekday pages the default is a
            ' string of zeros, so a missing, empty or short entry becomes all zeros. Longer
            ' entries are kept as they are, and their content is not checked.
            If sTable(idx).Length < sDefault.Length Then sTable(idx) = sDefault
        Next
    End Sub

    ''' <summary>
    ''' The parameter is an Array so that String tables and Integer flag arrays can share this
    ''' method. Each element is written with ToString, so flag 1 is stored as "1".
    ''' </summary>
    Private Sub DoSaveTable(ByVal sSection As String, ByVal sKeyHead As String, ByVal oTable As Array, ByVal intMax As Integer)
        For idx As Integer = 1 To intMax
            KSPDoSetIniString(sSection, sKeyHead & idx.ToString("00"), oTable.GetValue(idx).ToString, DoRetControlIni())
        Next
    End Sub

    Private Sub DoReadFlags(ByVal sSection As String, ByVal intFlags() As Integer, ByVal intDefault As Integer)
        For idx As Integer = 1 To GC_ALLCH_MAX
            ' Every key is "CH" plus two digits over 1..GC_ALLCH_MAX, which matches what
            ' DoSaveTable writes. Val turns text that is not a number into 0.
            intFlags(idx) = Val(KSPDoGetIniString(sSection, "CH" & idx.ToString("00"), intDefault.ToString, DoRetControlIni()))
        Next
    End Sub

    Public Sub DoReadKOKIExistFlag()
        ' With default 1, a channel missing from the file counts as present.
        DoReadFlags("KOKIEXIST", G_KOKI_ExistFlag, 1)
    End Sub
    Public Sub DoSaveKOKIExistFlag()
        DoSaveTable("KOKIEXIST", "CH", G_KOKI_ExistFlag, GC_ALLCH_MAX)
    End Sub
    Public Sub DoReadONDOKOKIExistFlag()
        ' With default 0, a channel missing from the file counts as having no temperature unit.
        DoReadFlags("ONDOKOKIEXIST", G_ONDOKOKI_ExistFlag, 0)
    End Sub
    Public Sub DoSaveONDOKOKIExistFlag()
        DoSaveTable("ONDOKOKIEXIST", "CH", G_ONDOKOKI_ExistFlag, GC_ALLCH_MAX)
    End Sub

    Public Sub DoReadKOKISet()
        DoReadTable("KOKISET", "CH", G_KOKISet, GC_ALLCH_MAX, GC_KOKISet_DEFAULT)
    End Sub
    Public Sub DoSaveKOKISet()
        DoSaveTable("KOKISET", "CH", G_KOKISet, GC_ALLCH_MAX)
    End Sub

    Public Sub DoReadKISETUBETUONDO()
        DoReadTable("KISETUBETUONDO", "CH", G_KISETUBETUONDO, GC_ALLCH_MAX, GC_KISETUBETUONDO_DEFAULT)
    End Sub
    Public Sub DoSaveKISETUBETUONDO()
        DoSaveTable("KISETUBETUONDO", "CH", G_KISETUBETUONDO, GC_ALLCH_MAX)
    End Sub

    Public Sub DoReadYOUBIControlDataSet()
        ' Each page defaults to GC_YOUBICTLDATA_LENPERPAGE zeros, which is also the minimum length
        ' DoReadTable accepts.
        DoReadTable("YOUBICTLDATA", "PAGE", G_YOUBICTLDATA, GC_YOUBICTLDATA_PAGECNT, StrDup(GC_YOUBICTLDATA_LENPERPAGE, "0"c))
    End Sub
    Public Sub DoSaveYOUBIControlDataSet()
        DoSaveTable("YOUBICTLDATA", "PAGE", G_YOUBICTLDATA, GC_YOUBICTLDATA_PAGECNT)
    End Sub

    Public Sub DoReadYOUBIControlExeSet()
        ' Each channel defaults to GC_YOUBICTLEXE_NUMPERCH zeros.
        DoReadTable("YOUBICTLEXE", "CH", G_YOUBICTLEXE, GC_ALLCH_MAX, StrDup(GC_YOUBICTLEXE_NUMPERCH, "0"c))
    End Sub
    Public Sub DoSaveYOUBIControlExeSet()
        DoSaveTable("YOUBICTLEXE", "CH", G_YOUBICTLEXE, GC_ALLCH_MAX)
    End Sub

    Public Sub DoReadNumKOKIinOYAKI()
        Dim sFILE As String = DoRetControlIni()
        ' The current value of each global is its own default, so a missing key leaves it
        ' unchanged. These five counts are the same ones DoAnalyzeTable's "CH" case fills.
        G_OYAKINumKOKI = Val(KSPDoGetIniString("OYAKINUMKOKI", "OYAKINUMKOKI", G_OYAKINumKOKI.ToString, sFILE))
        G_ONDOTUKIKOKI = Val(KSPDoGetIniString("OYAKINUMKOKI", "ONDOTUKIKOKI", G_ONDOTUKIKOKI.ToString, sFILE))
        G_POWERKOKI = Val(KSPDoGetIniString("OYAKINUMKOKI", "POWERKOKI", G_POWERKOKI.ToString, sFILE))
        G_IPPANFUKAKOKI = Val(KSPDoGetIniString("OYAKINUMKOKI", "IPPANFUKAKOKI", G_IPPANFUKAKOKI.ToString, sFILE))
        G_FUNSHAKOKI = Val(KSPDoGetIniString("OYAKINUMKOKI", "FUNSHAKOKI", G_FUNSHAKOKI.ToString, sFILE))
    End Sub
    Public Sub DoSaveNumKOKIinOYAKI()
        Dim sFILE As String = DoRetControlIni()
        KSPDoSetIniString("OYAKINUMKOKI", "OYAKINUMKOKI", G_OYAKINumKOKI.ToString, sFILE)
        KSPDoSetIniString("OYAKINUMKOKI", "ONDOTUKIKOKI", G_ONDOTUKIKOKI.ToString, sFILE)
        KSPDoSetIniString("OYAKINUMKOKI", "POWERKOKI", G_POWERKOKI.ToString, sFILE)
        KSPDoSetIniString("OYAKINUMKOKI", "IPPANFUKAKOKI", G_IPPANFUKAKOKI.ToString, sFILE)
        KSPDoSetIniString("OYAKINUMKOKI", "FUNSHAKOKI", G_FUNSHAKOKI.ToString, sFILE)
    End Sub

    Public Sub DoReadOYAKIPULSECONST()
        Dim sFILE As String = DoRetControlIni()
        ' These seven values are the ones DoMakeCMD_PCTW formats as four digits each and
        ' DoAnalyzeTable's "PC" case reads back.
        G_PCT_PT = Val(KSPDoGetIniString("OYAKIPULSECONST", "PT", G_PCT_PT.ToString, sFILE))
        G_PCT_CT = Val(KSPDoGetIniString("OYAKIPULSECONST", "CT", G_PCT_CT.ToString, sFILE))
        G_PCT_PULSECONST = Val(KSPDoGetIniString("OYAKIPULSECONST", "PULSECONST", G_PCT_PULSECONST.ToString, sFILE))
        G_PCT_CYCLETIME = Val(KSPDoGetIniString("OYAKIPULSECONST", "CYCLETIME", G_PCT_CYCLETIME.ToString, sFILE))
        G_PCT_MAXGRP = Val(KSPDoGetIniString("OYAKIPULSECONST", "MAXGRP", G_PCT_MAXGRP.ToString, sFILE))
        G_PCT_ACTIONMODE = Val(KSPDoGetIniString("OYAKIPULSECONST", "ACTIONMODE", G_PCT_ACTIONMODE.ToString, sFILE))
        G_PCT_CLOCKMODE = Val(KSPDoGetIniString("OYAKIPULSECONST", "CLOCKMODE", G_PCT_CLOCKMODE.ToString, sFILE))
    End Sub
    Public Sub DoSaveOYAKIPULSECONST()
        Dim sFILE As String = DoRetControlIni()
        KSPDoSetIniString("OYAKIPULSECONST", "PT", G_PCT_PT.ToString, sFILE)
        KSPDoSetIniString("OYAKIPULSECONST", "CT", G_PCT_CT.ToString, sFILE)
        KSPDoSetIniString("OYAKIPULSECONST", "PULSECONST", G_PCT_PULSECONST.ToString, sFILE)
        KSPDoSetIniString("OYAKIPULSECONST", "CYCLETIME", G_PCT_CYCLETIME.ToString, sFILE)
        KSPDoSetIniString("OYAKIPULSECONST", "MAXGRP", G_PCT_MAXGRP.ToString, sFILE)
        KSPDoSetIniString("OYAKIPULSECONST", "ACTIONMODE", G_PCT_ACTIONMODE.ToString, sFILE)
        KSPDoSetIniString("OYAKIPULSECONST", "CLOCKMODE", G_PCT_CLOCKMODE.ToString, sFILE)
    End Sub

    ''' <summary>
    ''' The sub-unit count typed in the base settings, where DoSaveNumKOKI keeps it.
    ''' </summary>
    Public Sub DoReadNumKOKI()
        ' This value comes from GC_INIFILE_BASEINF, not from CONTROL.INI.
        G_KOKISUU00 = Val(KSPDoGetIniString("BASEINF", "NUMBER_AC", G_KOKISUU00.ToString, G_MyPath & "\" & GC_INIFILE_BASEINF))
        ' G_NumKOKI follows the file, and DoFTPUploadCollectedData uploads channels 1..G_NumKOKI.
        G_NumKOKI = G_KOKISUU00
    End Sub
End Module
