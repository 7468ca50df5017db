Option Strict Off
Option Explicit On
''' <summary>
''' Values handed between GalvoRo's forms, beside those of 003's ModIF (linked).
''' </summary>
Partial Module ModIF
    ''' <summary>
    ''' Integer constants for the 0/1 choices and the history job numbers, plus shared variables
    ''' whose defaults of 0 and "" match the first value of each group. Nothing here resets these
    ''' variables, so a form reads whatever value was last set.
    ''' </summary>
    Public Const C_IF_ECOREAD_CONNECTTYPE_0 As Integer = 0      '親機経由
    Public Const C_IF_ECOREAD_CONNECTTYPE_1 As Integer = 1      '子機直接
    Public Const C_IF_ECOREAD_SCREENTYPE_0 As Integer = 0
    Public Const C_IF_ECOREAD_SCREENTYPE_1 As Integer = 1
    Public Const C_IF_ECOREAD_TYPE_0 As Integer = 0
    Public Const C_IF_ECOREAD_TYPE_1 As Integer = 1
    Public Const C_IF_MONTHLYMAIL_0 As Integer = 0
    Public Const C_IF_SILENTMODE_1 As Integer = 1
    Public Const C_IF_SimpleRegScreen_0 As Integer = 0
    Public Const C_IF_SimpleRegScreen_1 As Integer = 1
    Public Const C_IF_SimpleRegScreenRet_0 As Integer = 0
    Public Const C_IF_TIMESPECIFIED_0 As Integer = 0

    ''' <summary>
    ''' DoMakeCMD_GETRIREKI and DoMakeCMD_CLRRIREKI write the job number as a single digit. Job 3,
    ''' for example, gives "GETRIREKI3" and then the page.
    ''' </summary>
    Public Const GC_IF_RIREKI_JOB1 As Integer = 1      'デマンド警報履歴
    Public Const GC_IF_RIREKI_JOB2 As Integer = 2      '通信エラー履歴
    Public Const GC_IF_RIREKI_JOB3 As Integer = 3      '変更設定履歴
    Public Const GC_IF_RIREKI_JOB4 As Integer = 4      '電源履歴

    Public G_IF_ECOREAD_CONNECTTYPE As Integer = 0
    Public G_IF_TIMESPECIFIED As Integer = 0
    Public G_IF_SimpleRegScreen As Integer = 0
    Public G_IF_SimpleRegScreenRet As Integer = 0
    Public G_IF_RIREKIJobNo As Integer = 0
    Public G_IF_ONDOKOKI_Flag As Integer = 0
    Public G_IF_LastMonthUntilDayAutoRecv As Integer = 0
    Public G_IF_Msg As String = ""
    Public G_IF_Msg2 As String = ""

    '1日分のデマンド（日報）: 1..48
    Public G_IF_DMD1DAY_DMD(48) As Double
    ''' <summary>
    ''' Each array is declared with upper bound 48, so it has indices 0..48. Slots 1..48 follow
    ''' DoMakeJIGEN's half-hour numbering (1 is 00:00, 48 is 23:30), and index 0 is left unused.
    ''' </summary>
    Public G_IF_DMD1DAY_YDM(48) As Double
    Public G_IF_DMD1DAY_FLG(48) As Integer
End Module
