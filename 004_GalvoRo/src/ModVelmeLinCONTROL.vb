''' <summary>
''' Declares the size constants, default strings and shared public arrays that hold controller
''' settings as fixed-width strings, either one per channel or one per page, plus scalar counts and
''' kW/minute thresholds. Nothing here fills them; other modules read and write them directly. Code
''' that slices these strings must therefore use the matching LENPERCH or LENPERPAGE constant, and
''' per-page code must use the page constants to find a channel's position.
''' </summary>
Module ModVelmeLinCONTROL

#Region "定数"
    ''' <summary>
    ''' Used as an upper bound, so each per-channel array has 100 elements, indices 0 through 99.
    ''' </summary>
    Public Const GC_ALLCH_MAX As Integer = 99
    Public Const GC_KOKISET_LENPERCH As Integer = 36
    Public Const GC_KOKISET_LENPERCH_CORE As Integer = 34
    Public Const GC_KOKISET_LENPERCH_PLUSONE As Integer = 37
    Public Const GC_KOKISet_DEFAULT As String = "0090054001800015001500100003000000000"
    Public Const GC_JUNJOCTL_PAGECNT As Integer = 10
    ''' <summary>
    ''' Ten pages of eight channels cover 80 channels; the KEIHOU and YOUBI page constants give 12 ×
    ''' 8 = 96.
    ''' </summary>
    Public Const GC_JUNJOCTL_NUMCHPERPAGE As Integer = 8
    Public Const GC_JUNJOCTL_DANKAILEN As Integer = 48
    Public Const GC_KUUCHOUKICTL_PAGECNT As Integer = 10
    Public Const GC_KUUCHOUKICTL_NUMCHPERPAGE As Integer = 8
    Public Const GC_KUUCHOUKICTL_LENPERPAGE As Integer = 8
    Public Const GC_KISETUTAI_LENPERCH As Integer = 32
    Public Const GC_KISETUTAI_DEFAULT As String = "01010331040106300701093010011231"
    Public Const GC_KISETUJIKANTAI_LENPERCH As Integer = 128
    ''' <summary>
    ''' One eight-character group repeated 16 times, which fills the 128-character per-channel
    ''' length.
    ''' </summary>
    Public Const GC_KISETUJIKANTAI_DEFAULT As String = "00002359000023590000235900002359000023590000235900002359000023590000235900002359000023590000235900002359000023590000235900002359"
    Public Const GC_KISETUBETUCTL_LENPERCH As Integer = 64
    Public Const GC_KISETUBETUCTL_DEFAULT As String = "0000000000000000000000000000000000000000000000000000000000000000"
    Public Const GC_KISETUBETUONDO_LENPERCH As Integer = 32
    Public Const GC_KISETUBETUONDO_DEFAULT1 As String = "-000"
    Public Const GC_KISETUBETUONDO_DEFAULT2 As String = "-00.0"
    ''' <summary>
    ''' DEFAULT1 repeated eight times, 8 × 4 = 32 characters, matching GC_KISETUBETUONDO_LENPERCH.
    ''' </summary>
    Public Const GC_KISETUBETUONDO_DEFAULT As String = "-000-000-000-000-000-000-000-000"
    Public Const GC_KEIHOUCTL_PAGECNT As Integer = 12
    Public Const GC_KEIHOUCTL_NUMCHPERPAGE As Integer = 8
    Public Const GC_KEIHOUCTL_LENPERPAGE As Integer = 24
    Public Const GC_KEIHOUCTLPERCENT_PAGECNT As Integer = 12
    Public Const GC_KEIHOUCTLPERCENT_NUMCHPERPAGE As Integer = 8
    Public Const GC_KEIHOUCTLPERCENT_LENPERPAGE As Integer = 64
    Public Const GC_YOUBICTLEXE_NUMPERCH As Integer = 7
    Public Const GC_YOUBICTLDATA_PAGECNT As Integer = 12
    Public Const GC_YOUBICTLDATA_NUMCHPERPAGE As Integer = 8
    Public Const GC_YOUBICTLDATA_CTLPERPAGE As Integer = 24
    Public Const GC_YOUBICTLDATA_LENPERPAGE As Integer = 48

    ''' <summary>
    ''' These counts start at zero and stay zero until other code assigns them.
    ''' </summary>
    Public G_OYAKINumKOKI As Integer = 0
    Public G_ONDOTUKIKOKI As Integer = 0
    Public G_POWERKOKI As Integer = 0
    Public G_IPPANFUKAKOKI As Integer = 0
    Public G_FUNSHAKOKI As Integer = 0

    Public G_PCT_PT As Integer = 0
    Public G_PCT_CT As Integer = 0
    Public G_PCT_PULSECONST As Integer = 0
    Public G_PCT_CYCLETIME As Integer = 0
    Public G_PCT_MAXGRP As Integer = 0
    Public G_PCT_ACTIONMODE As Integer = 0
    Public G_PCT_CLOCKMODE As Integer = 0


#End Region ' 定数
#Region "public領域"

    ''' <summary>
    ''' Elements start as Nothing, so code that reads them before they are loaded gets Nothing
    ''' rather than a default string.
    ''' </summary>
    Public G_KOKISet(GC_ALLCH_MAX) As String                                             '機器設定

    ''' <summary>
    ''' Sized by the page count, so it has 11 elements, 0 through 10, with one string per page.
    ''' </summary>
    Public G_JUNJOCTL(GC_JUNJOCTL_PAGECNT) As String                                     '順序制御

    Public G_KUUCHOUKICTL(GC_KUUCHOUKICTL_PAGECNT) As String

    Public G_KISETUTAI(GC_ALLCH_MAX) As String

    Public G_KISETUJIKANTAI(GC_ALLCH_MAX) As String

    Public G_KISETUBETUCTL(GC_ALLCH_MAX) As String

    Public G_KISETUBETUONDO(GC_ALLCH_MAX) As String

    Public G_KEIHOUCTL(GC_KEIHOUCTL_PAGECNT) As String                               '警報制御

    Public G_KEIHOUCTLPERCENT(GC_KEIHOUCTLPERCENT_PAGECNT) As String                    '警報制御%

    Public G_YOUBICTLEXE(GC_ALLCH_MAX) As String

    Public G_YOUBICTLDATA(GC_YOUBICTLDATA_PAGECNT) As String

#End Region ' public領域


    ''' <summary>
    ''' The single-precision literal widens to a Double of 0; the thresholds keep that value until
    ''' assigned elsewhere.
    ''' </summary>
    Public G_CHUUIKW As Double = 0.0F                                                             '注意KW
    Public G_KEIKAIKW As Double = 0.0F                                                             '警戒KW
    Public G_GENKAIKW As Double = 0.0F                                                             '限界KW
    Public G_CHUUIEXEMM As Integer = 0                                                                '注意EXEMM
    Public G_KEIKAIEXEMM As Integer = 0                                                                '警戒EXEMM
    Public G_GENKAISTOPMM As Integer = 0                                                                '限界STOPMM
    Public G_KEIHOUENDMM As Integer = 0                                                                '警報END MM

End Module
