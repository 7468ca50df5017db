' Holds the application-wide colour settings as public module fields, grouped into background,
' text, grid, button, border and graph colours. Each field starts from a fixed value or from
' another field declared above it. Because the fields are public and not constant, any code can
' read or replace them at run time.
Option Strict On
Option Explicit On

Imports System.Drawing
Imports System.Drawing.Color

Module ModSPECIAL
    Public G_SpecialScreenType As Integer = 1 '通常画面

    '背景色関連
    Public G_FormBack As Color = Color.FromArgb(224, 224, 224)
    Public G_pnlMainBack As Color = Color.FromArgb(224, 224, 224)
    Public G_pnl10SecBack As Color = Color.FromArgb(215, 215, 215)
    ''' <summary>
    ''' Color is a structure, so this field and the next two get a copy of G_pnl10SecBack when the
    ''' module initialises. Assigning G_pnl10SecBack later does not change them. Module field
    ''' initialisers run in declaration order, so the source field must stay above them.
    ''' </summary>
    Public G_pnl30MinXBack As Color = G_pnl10SecBack
    Public G_pnl3SecXBack As Color = G_pnl10SecBack
    Public G_pnlKOKIstsBack As Color = G_pnl10SecBack
    Public G_GraphBack As Color = Color.FromArgb(250, 250, 250)
    Public G_ItemBack As Color = Color.White
    Public G_KOKISTS_BACKCOLOR_NORMAL As Color = Color.FromArgb(220, 220, 220)
    ''' <summary>
    ''' The same copy rule applies: ETC starts equal to the NORMAL status background and is an
    ''' independent value afterwards.
    ''' </summary>
    Public G_KOKISTS_BACKCOLOR_ETC As Color = G_KOKISTS_BACKCOLOR_NORMAL
    Public G_KOKISTS_BACKCOLOR_ERROR1 As Color = Color.FromArgb(192, 102, 0)
    Public G_KOKISTS_BACKCOLOR_NOKOKI As Color = Color.FromArgb(100, 100, 100)

    '文字色関連
    Public G_LabelColor As Color = Color.Black
    ''' <summary>
    ''' The status text colours chain by copy: NORMAL copies G_LabelColor and ETC copies NORMAL.
    ''' Moving a line above its source would copy a field that has not been set yet, which holds
    ''' Color.Empty.
    ''' </summary>
    Public G_KOKISTS_FORECOLOR_NORMAL As Color = G_LabelColor
    Public G_KOKISTS_FORECOLOR_ETC As Color = G_KOKISTS_FORECOLOR_NORMAL
    Public G_KOKISTS_FORECOLOR_ERROR1 As Color = Color.Yellow
    Public G_KOKISTS_FORECOLOR_NOKOKI As Color = Color.Yellow
    Public G_KOKISTS_FORECOLOR_ALARMC As Color = Color.Red
    Public G_FormForeColor As Color = Color.Black

    Public G_GridBack As Color = Color.FromArgb(224, 224, 224)
    Public G_GridForeColor As Color = Color.Black
    Public G_MAINBack As Color = Color.FromArgb(245, 245, 245)      '黒レイヤー状態は背景を見えなくしてるので
    Public G_MAIN_TTLPanelBack As Color = Color.FromArgb(255, 255, 255)
    ''' <summary>
    ''' FromArgb with three arguments sets alpha to 255, so this colour and the ones below are fully
    ''' opaque.
    ''' </summary>
    Public G_MAIN_SEARCHbtnBack As Color = Color.FromArgb(0, 0, 0)      'ボタンコントロール版
    Public G_MAIN_CTLBUTTONBack As Color = Color.FromArgb(241, 160, 119) 'シャーベットオレンジ
    Public G_MAIN_PRCBUTTONBack As Color = Color.FromArgb(168, 212, 202) 'ミントグリーン
    Public G_MAIN_FORMTITLEBack As Color = Color.FromArgb(78, 167, 46)  '若葉グリーン

    '2016/02/05
    Public G_GRAPH_colDMPen As Color = Color.ForestGreen
    Public G_GRAPH_colYSPen As Color = Color.Blue
    Public G_GRAPH_DRAWCHARPen As Color = Color.FromArgb(100, 100, 100)


    Public G_PanelBorderCol As Color = Color.FromArgb(127, 127, 127)    '2014/06/25 Panelの境界線の色を変出来る様にした。

    '★00006★2013/05/27
    Public G_PICPLusCol As Color = Color.FromArgb(127, 127, 127)     '2013/05/27
    Public G_PICMOJICol As Color = Color.FromArgb(127, 127, 127)     '2013/05/27
    '★00007★2013/05/27----------------------------------------------------------------------------
    Public G_MsgAreaBorderCol As Color = Color.FromArgb(127, 127, 127)
    Public G_MsgAreaBackCol As Color = Color.FromArgb(217, 217, 217)
    '$00016
    Public G_EXITCancelEtcBackCol As Color = Color.FromArgb(241, 160, 119)   '2013/07/16
    Public G_CSVOutetcBackCol As Color = Color.FromArgb(168, 212, 202)   'mint green
    Public G_SavePicBackCol As Color = Color.FromArgb(168, 212, 202)   'mint green
    Public G_ButtonColor As Color = Color.Black      '2016/02/05

    '2016/03/11
    Public G_Graph_IrLineCol As Color = Color.FromArgb(46, 125, 50)
    Public G_Graph_IrTitleValCol As Color = Color.FromArgb(46, 125, 50)
    Public G_Graph_HorizCol As Color = Color.FromArgb(0, 32, 96)    '<--Blue
    Public G_Graph_CurrentCol As Color = Color.FromArgb(0, 112, 192) 'Blue
    '----------------------------------------------------------------------------------------------


End Module
