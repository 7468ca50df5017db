Option Strict Off
Option Explicit On
''' <summary>
''' Shared VelmeLin connection and tag settings, readable from any form in the program.
''' </summary>
Module ModVelmeLin

    Public G_BLU_GRPIP As String           '//VelmeLin GRPIPアドレス
    Public G_BLU_GRPUserInfo As String     '//VelmeLinログイン情報（ユーザ名称/タグ名称)
    Public G_BLU_TAGIP As String           '//VelmeLin グループタグIP(表示しない))
    Public G_BLU_Str_TagName As String     '//VelmeLin タグ名称
    Public G_BLU_Tag_DecPnt As Short       '//VelmeLin タグ少数点位置
    Public G_BLU_TagDataSU As Short        '//VelmeLin パラメータ数
    Public G_BLU_TagCPUNum As Short        '//VelmeLin パラメータCPU番号
    Public G_BLU_TagPelNum As Short        '//VelmeLin パラメータPEl番号
    Public G_BLU_MainDmd As Double         '//VelmeLin メイン目標デマンド
    ''' <summary>
    ''' VB array bounds are inclusive, so this holds ten entries, indices 0 to 9.
    ''' </summary>
    Public G_BLU_TagParam(9) As BLU_TAG_Param_Str        'VelmeLin TAG PARAM

End Module
