''' <summary>
''' Japanese defaults. English mode overwrites only the common-message fields; the analysis texts
''' are never changed by DoInitLanguage_CommonMSG.
''' </summary>
Module ModMessage

#Region "コモンメッセージ"
    'Language情報を取得時に表示

    Private Const C_READING_MSG As String = "読込中です、暫くお待ちください．．．"
    ''' <summary>
    ''' These private constants repeat the literals that start the G_MSG_*_MSG fields below, but the
    ''' fields take their own copies of the text, so editing a constant leaves the fields' starting
    ''' values unchanged.
    ''' </summary>
    Private Const C_WRITING_MSG As String = "書込中です、暫くお待ちください．．．"
    Private Const C_DELETING_MSG As String = "削除中です、暫くお待ちください．．．"
    Private Const C_PROCESSING_MSG As String = "処理中です、しばらくお待ちください。"

    ''' <summary>
    ''' Starts equal to C_READING_MSG; holds whatever language was last assigned.
    ''' </summary>
    Public G_MSG_READING_MSG As String = "読込中です、暫くお待ちください．．．"
    ''' <summary>
    ''' Like every G_MSG field in this module, this is a public, writable module-level variable, so
    ''' any code can reassign it and readers get the last text written.
    ''' </summary>
    Public G_MSG_WRITING_MSG As String = "書込中です、暫くお待ちください．．．"
    Public G_MSG_DELETING_MSG As String = "削除中です、暫くお待ちください．．．"
    Public G_MSG_PROCESSING_MSG As String = "処理中です、しばらくお待ちください。"

    ''' <summary>
    ''' The trailing underscore separates this group label from whatever is appended to it, while
    ''' ZANMIN and ZANSEC are the minute and second unit words.
    ''' </summary>
    Public G_MSG_MAIN_ALRMGRP As String = "警報グループ_"
    Public G_MSG_MAIN_ZANMIN As String = "分"
    Public G_MSG_MAIN_ZANSEC As String = "秒"

    ''' <summary>
    ''' Index 00 is normal operation, and 01 to 03 follow the same caution, warning and limit order
    ''' as G_MSG_ALARM_01 to 03.
    ''' </summary>
    Public G_MSG_MAIN_EXECALM00 As String = "通常動作"
    Public G_MSG_MAIN_EXECALM01 As String = "注意警報実行中"
    Public G_MSG_MAIN_EXECALM02 As String = "警戒警報実行中"
    Public G_MSG_MAIN_EXECALM03 As String = "限界警報実行中"

    Public G_MSG_ALARM_01 As String = "注意"
    Public G_MSG_ALARM_02 As String = "警戒"
    Public G_MSG_ALARM_03 As String = "限界"

    ''' <summary>
    ''' The _MSG pair holds the two-character words for present and absent, and the other pair holds
    ''' single-character forms of the same meanings.
    ''' </summary>
    Public G_MSG_EXIS_MSG As String = "あり"
    Public G_MSG_NONE_MSG As String = "なし"
    Public G_MSG_EXIS As String = "有"
    Public G_MSG_NONE As String = "無"

    Public G_MSG_DATACHECK_NO As String = "チェック無"
    Public G_MSG_DATACHECK_YES As String = "チェック有"
    Public G_MSG_DATACHECK_YESDETAIL As String = "チェック有(詳細)"

    Public G_MSG_ERR01_NODATA As String = "該当データはありません。"

#End Region

#Region "アナライズ関連"
    Public G_MSG_ANALY_01 As String = "デマンドファイルのチェック"
    ''' <summary>
    ''' Leading spaces indent these lines under the G_MSG_ANALY_01 heading.
    ''' </summary>
    Public G_MSG_ANALY_02 As String = "     (行数NG)"
    Public G_MSG_ANALY_03 As String = "     (行の長さエラー)"
    Public G_MSG_ANALY_04 As String = "     (構成文字チェックエラー)"
    Public G_MSG_ANALY_05 As String = "     (日、時、分(時限)NG)"
    ''' <summary>
    ''' This legend is identical to G_MSG_ANALY_15, so the demand and eco data checks share one set
    ''' of marks.
    ''' </summary>
    Public G_MSG_ANALY_06 As String = "○=OK/×=ファイルなし/△=ファイル破損/内容不正"
    Public G_MSG_ANALY_07 As String = "Minデマンド"
    ''' <summary>
    ''' The Min labels 08/09 and the Max labels 11/12 are pairwise identical, and each leading space
    ''' separates a label from the text before it.
    ''' </summary>
    Public G_MSG_ANALY_08 As String = " デマンド="
    Public G_MSG_ANALY_09 As String = " 予測デマンド="
    Public G_MSG_ANALY_10 As String = "Maxデマンド"
    Public G_MSG_ANALY_11 As String = " デマンド="
    Public G_MSG_ANALY_12 As String = " 予測デマンド="

    ''' <summary>
    ''' In Japanese it says no Min/Max summary exists because the demand file is missing or damaged.
    ''' </summary>
    Public G_MSG_ANALY_13 As String = "デマンドファイルがないまたは破損のため、Min/Maxの集計はありません。"

    Public G_MSG_ANALY_14 As String = "エコデータファイルのチェック"
    Public G_MSG_ANALY_15 As String = "○=OK/×=ファイルなし/△=ファイル破損/内容不正"
    Public G_MSG_ANALY_16 As String = "使用電力・制御電力の合計によるCHランキング"
    Public G_MSG_ANALY_17 As String = "制御電力の値によるCHランキング"
    Public G_MSG_ANALY_18 As String = "ランキング情報はありません。"
    Public G_MSG_ANALY_19 As String = "使用"
    Public G_MSG_ANALY_20 As String = "制御電力"

    Public G_MSG_ANALY_21 As String = "エコデータ破損／内容不正ファイルは次の通り"
    Public G_MSG_ANALY_22 As String = "日 :"
    Public G_MSG_ANALY_23 As String = "エコデータ破損／内容不正ファイルはありません。"

    ''' <summary>
    ''' The circled numbers tell apart the △ (damaged or invalid) cases in the ○/×/△ legends above.
    ''' </summary>
    Public G_MSG_ANALY_24 As String = "△①=行数エラー/△②=行の長さエラー/△③=構成文字チェックエラー/△④=内容不正"

    Public G_MSG_ANALY_25 As String = "アナライズその５．．．工事中"

    Public G_MSG_ANALY_30 As String = "使用状況"
    Public G_MSG_ANALY_31 As String = "使用変化(前月比)"
    Public G_MSG_ANALY_32 As String = "使用変化(前年比)"

    Public G_MSG_ANALY_36 As String = "使用状況：無=全く使用しない/下=少な目/＿=ノーマル/上=多目/満=フル稼働/×=ファイルなし"
    ''' <summary>
    ''' Here △ means usage increased, which differs from the damaged-file meaning of △ in
    ''' G_MSG_ANALY_06, 15 and 24.
    ''' </summary>
    Public G_MSG_ANALY_37 As String = "使用変化：＿=ほぼ同じ/▽=少なくなった/△=多くなった/×=ファイルなし"

    ''' <summary>
    ''' Marks for G_MSG_ANALY_36; its "＿" (normal) and "×" have no field here.
    ''' </summary>
    Public G_MSG_ANALY_91 As String = "無"
    Public G_MSG_ANALY_92 As String = "下"
    Public G_MSG_ANALY_93 As String = "上"
    Public G_MSG_ANALY_94 As String = "満"
#End Region

End Module
