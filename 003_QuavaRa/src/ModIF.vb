Option Compare Text
Option Strict Off
Option Explicit On
''' <summary>
''' Shared option values with no logic of their own. The integer flags start at 0, except the screen
''' type, read type and silent mode, which start at 1.
''' </summary>
Module ModIF

    Public G_IF_ConfirmAuto As Integer = 0

    Public G_IF_FullPath As String

    Public G_IF_LastMonthAutoRecv As Integer = 0
    Public G_IF_LastDayAutoRecv As Integer = 0


    Public G_IF_MONTHLYMAIL As Integer = 0
    Public G_IF_ECOREAD_SCREENTYPE As Integer = 1  '// 0:集計のみ    1:帳票イメージ表示
    Public G_IF_ECOREAD_TYPE As Integer = 1
    Public G_IF_SILENTMODE As Integer = 1 '// 1:サイレントモード（不能時、行を飛ばして連続運転 　0: 不能時、中止メッセージ表示

    Public G_IF_YYYY As Integer = 0 '//　対象年月(集計と帳票イメージ表示のみ）
    Public G_IF_MM As Integer = 0

    Public G_IF_DD As Integer = 0 '//　対象日(CSV保存のみ）

    Public G_IF_CHNO As Integer = 0 '//　集計表示のCH No(集計と帳票画面=0,集計CSV保存=1のみ）
    Public G_IF_OKCANCEL As Integer = 0 '//  起動時メッセージの OK_CANCEL の値 1=OK 0=CANCEL  2 = E,集計CSV保存時 （C まで） というイメージ
    Public G_IF_MACADR As String = "" '//  流用　プロダクトNO と MACアドレス、得意先IP-PORTセットファイル名時同じ
    Public G_IF_KEY As String = ""
    Public G_IF_LIC As String = ""
    Public G_IF_SUBFORMRESULT As Integer = 0 '// 1=OK 0=CANCEL of a settings form
    Public G_IF_TCP As Boolean = False '// FrmCommSelect: True=TCP/IP False=RS-232C

End Module
