Option Compare Text

''' <summary>
''' Shared global storage: fixed-size String arrays, each paired with constants for its page count,
''' channels per page and expected string length, plus Double and Integer values that start at zero.
''' Page-indexed arrays get one slot more than their page count. Per-channel arrays use GC_ALLCH_MAX
''' as their upper bound, giving 100 slots (0..99).
''' </summary>
Module ModVelmeLinCONTROL
    '順序制御
    Public Const GC_ALLCH_MAX As Integer = 99
    ''' <summary>
    ''' There are 11 elements (0..10) for 10 pages.
    ''' </summary>
    Public G_JUNJOCTL(10) As String
    Public Const GC_JUNJOCTL_PAGECNT As Integer = 10
    Public Const GC_JUNJOCTL_NUMCHPERPAGE As Integer = 8
    Public Const GC_JUNJOCTL_DANKAILEN As Integer = 48
    '空調機制御
    Public G_KUUCHOUKICTL(10) As String
    Public Const GC_KUUCHOUKICTL_PAGECNT As Integer = 10
    Public Const GC_KUUCHOUKICTL_NUMCHPERPAGE As Integer = 8
    Public Const GC_KUUCHOUKICTL_LENPERPAGE As Integer = 8
    '期設定値データ
    'オプション無し
    Public G_KISETUTAI(GC_ALLCH_MAX) As String
    ''' <summary>
    ''' With 100 channel slots at 32 characters each, the full G_KISETUTAI set totals 3200
    ''' characters.
    ''' </summary>
    Public Const GC_KISETUTAI_LENPERCH As Integer = 32
    ''' <summary>
    ''' The default is exactly GC_KISETUTAI_LENPERCH (32) characters. Per-channel strings must keep
    ''' this length.
    ''' </summary>
    Public Const GC_KISETUTAI_DEFAULT As String = "01010331040106300701093010011231"
    '期設定時間帯
    Public G_KISETUJIKANTAI(GC_ALLCH_MAX) As String
    Public Const GC_KISETUJIKANTAI_LENPERCH As Integer = 128
    ''' <summary>
    ''' The default is exactly GC_KISETUJIKANTAI_LENPERCH (128) characters.
    ''' </summary>
    Public Const GC_KISETUJIKANTAI_DEFAULT As String = _
     "00002359000023590000235900002359000023590000235900002359000023590000235900002359000023590000235900002359000023590000235900002359"
    '期間別制御
    Public G_KISETUBETUCTL(GC_ALLCH_MAX) As String
    ''' <summary>
    ''' At 64 characters for each of 100 channel slots, G_KISETUBETUCTL holds 6400 characters in
    ''' all.
    ''' </summary>
    Public Const GC_KISETUBETUCTL_LENPERCH As Integer = 64
    ''' <summary>
    ''' The default is GC_KISETUBETUCTL_LENPERCH (64) zeros.
    ''' </summary>
    Public Const GC_KISETUBETUCTL_DEFAULT As String = "0000000000000000000000000000000000000000000000000000000000000000"
    '警報設定
    Public G_KEIHOUCTL(12) As String
    Public Const GC_KEIHOUCTL_PAGECNT As Integer = 12
    Public Const GC_KEIHOUCTL_NUMCHPERPAGE As Integer = 8
    ''' <summary>
    ''' Twelve pages of 24 characters give 288 characters; the percent variant below uses 64 per
    ''' page, 768 in all.
    ''' </summary>
    Public Const GC_KEIHOUCTL_LENPERPAGE As Integer = 24
    Public G_KEIHOUCTLPERCENT(12) As String
    Public Const GC_KEIHOUCTLPERCENT_PAGECNT As Integer = 12
    Public Const GC_KEIHOUCTLPERCENT_NUMCHPERPAGE As Integer = 8
    Public Const GC_KEIHOUCTLPERCENT_LENPERPAGE As Integer = 64

    'VelmeLinデマンドデータ構造
    Public G_CHUUIKW As Double = 0
    ''' <summary>
    ''' Like G_CHUUIKW, this value and the five below start at zero, so any read before assignment
    ''' returns 0.
    ''' </summary>
    Public G_KEIKAIKW As Double = 0
    Public G_GENKAIKW As Double = 0
    Public G_CHUUIEXEMM As Integer = 0
    Public G_KEIKAIEXEMM As Integer = 0
    Public G_GENKAISTOPMM As Integer = 0
    Public G_KEIHOUENDMM As Integer = 0
End Module
