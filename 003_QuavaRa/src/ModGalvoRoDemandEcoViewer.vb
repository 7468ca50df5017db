Option Strict Off
Option Explicit On
Module ModGalvoRoDemandEcoViewer
    Public G_MyPath As String                                  'My パス名称
    Public G_RunPath As String                                 '実行パス名称

    Public G_VelmelinAPIDLLName As String                       'VelmeLinAPIDLL名称
    Public G_VelmelinAPIPath As String                          '//VelmeLinAPI格納パス名称
    Public G_Velmelin_UserName As String                      'VelmeLin ユーザ名称
    Public G_Velmelin_Tag_Name As String                      'VelmeLin TAG 名称
    Public G_Velmelin_DecPnt As Short                           'VelmeLin タグ少数点位置
    Public G_Velmelin_DataSU As Short                           'VelmeLin パラメータ数
    Public G_Velmelin_CPUNum As Short                           'VelmeLin CPU番号
    Public G_Velmelin_PELNum As Short                           'VelmeLin PEL番号

    Public G_idxForm As Short

    ''' <summary>
    ''' Seven entries, indices 0 to 6, one per weekday; with p_DayYoubi, 0 means Sunday.
    ''' </summary>
    Public P_YoubiName(6) As String              '曜日名称
    Public P_YoubiColor(6) As Integer            '曜日色
    Public p_HdayFlag As Boolean                 '休日フラグ
    Public p_SYukuHoliday As Boolean             '祝日フラグ
    Public p_HolidayName As String               '祝日名称
    ''' <summary>
    ''' Bounds are inclusive, giving 31 slots, enough for one entry per day of the longest month.
    ''' </summary>
    Public P_HolidayAry(30) As String            '1ヶ月祝日データ
    Public p_DayYoubi As Integer                 '1日曜日０＝日曜　
    Public P_HolidayNum As Short                 '祝日数
    Public G_SeigyoTimeNum As Short              '制御時間数
    Public G_WorkDayMax As Integer               '作業最大日数
    Public G_WorkHourMax As Integer              '作業時間数[H]×INTV/60
    Public P_WorkDayMax As Integer               '対象期間の最大日数
    Public G_OBJChange As Boolean                 'OBJECT CHANGE　のイベント発行を禁止

    Public P_GaikiDispFlag As Boolean            '外気温表示フラグ
    Public P_YukukaKyusouFlag As Boolean         '夕方休相希望フラグ

    ''' <summary>
    ''' Each array is 21 by 7: index 0 of the first dimension is the common entry, and the second
    ''' dimension has seven slots, indices 0 to 6.
    ''' </summary>
    Public P_SeigyoStartTime(20, 6) As String         '//制御開始時刻  多次元（０＝共通）
    Public P_SeigyoOffTime(20, 6) As String           '//OFF通知時刻
    Public P_SeigyoOnTime(20, 6) As String            '//ON通知時刻
    Public P_SeigyoEndTime(20, 6) As String           '//制御終了時刻
    Public P_WorkYoteiSu(6) As String            '//作業予定数
    Public G_DmdLimit As Integer                 ' デマンド目標デフォルト限界値

    Public G_CBMONTHPtn As Short         'CBMONTh DROPDOWM PattenNum 0=Under 1=All

    Public G_f_ECOListHozon As Boolean   'ECO_LISTの保存をした@
    Public G_f_UsedECOGet As Boolean '使われたeco@@=True
    Public G_ECONoHyoji As Boolean '使われたeco@@=True
    Public G_SeigyoNo2 As Integer
    Public G_SeigyoNo2CbIdx As Integer

    ''' <summary>
    ''' Processes pending window messages so the screen can repaint during long work. Event handlers
    ''' may run inside this call, so shared state can change before it returns.
    ''' </summary>
    Public Sub DoDoEvents()

        System.Windows.Forms.Application.DoEvents()

    End Sub

End Module
