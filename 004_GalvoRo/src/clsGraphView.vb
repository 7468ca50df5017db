' Draws a minute-based time graph into a PictureBox during its Paint event. The graph has a framed
' plot area, six dashed horizontal gridlines labelled in kw, six vertical gridlines labelled 10 to
' 60 minutes, and two polylines for demand and predicted values. DrawGraphDmdWatch takes the
' vertical scale from a global, then calls DrawGraphDmdWatchInit, which clears the area, draws the
' axes and computes the geometry fields. DrawGraphDmdWatch then uses those fields to map each
' sample to pixels. Colours, pen widths and backgrounds come from screen-type globals, and the
' init routine also writes some of those globals back.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.ControlPaint

Public Class clsGraphView

    Const MOD_NAME As String = "clsGraphView"

    Dim BackColor As System.Drawing.Color = Color.White    '常にBlackにすることなかった　2017/05
    ''' <summary>
    ''' Set to True at the end of each completed DrawGraphDmdWatchInit, and can also be set through
    ''' SetInitFlag.
    ''' </summary>
    Dim InitFlag As Boolean = False
    ''' <summary>
    ''' These are only defaults; every init call overwrites them with the PictureBox size.
    ''' </summary>
    Dim PicHeight As Integer = 326
    Dim PicWidth As Integer = 570
    ''' <summary>
    ''' Margins inset the plot area inside the control; the 80 px left margin leaves room for the kw
    ''' labels.
    ''' </summary>
    Dim PicMarginT As Integer = 10
    Dim PicMarginB As Integer = 30
    Dim PicMarginL As Integer = 80      'マージン　左
    Dim PicMarginR As Integer = 60
    Dim StrLeft As Integer = 5          '文字 軸から
    ''' <summary>
    ''' Init overwrites this with PicHeight - 25, so it becomes the absolute y of the minute labels
    ''' rather than a distance from the axis.
    ''' </summary>
    Dim StrBotom As Integer = 5         '文字 軸から
    ''' <summary>
    ''' The kw value of one gridline step; DrawGraphDmdWatch replaces it with G_Graph1Scale before
    ''' each redraw. With 150 the labels read 150, 300 … 900.
    ''' </summary>
    Dim MemoriScale As Integer = 150    '軸のメモリ

    ''' <summary>
    ''' Plot area size, and one sixth of it as the pixel distance between gridlines.
    ''' </summary>
    Dim GSizeX As Integer = 0
    Dim GSizeY As Integer = 0
    Dim MeMoriSizeX As Integer = 0
    Dim MeMoriSizeY As Integer = 0

    ''' <summary>
    ''' Plot area corners in pixels. GAreaY2 is the bottom axis, so larger values on screen mean
    ''' smaller kw.
    ''' </summary>
    Dim GAreaX1 As Integer = 0
    Dim GAreaX2 As Integer = 0
    Dim GAreaY1 As Integer = 0
    Dim GAreaY2 As Integer = 0

    Public G_FONT_GRAPH As String = "MSゴシック"
    Public G_FONT_POINTGRAPH As Integer = 12     'Font Point
    Public G_COL_GRAPHBACK As Color = Color.Black       'グラフ背景    'デフォルト（黒）
    Public G_COL_WAKUPEN As Color = Color.LightCyan     'グラフ枠
    Public G_COL_HASENPEN As Color = Color.LightSlateGray       'グラフ目盛線
    Public G_COL_DRAWLINEPEN As Color = Color.Blue      'データ　メーター線
    ''' <summary>
    ''' Init can overwrite this public colour depending on screen type, and the change persists into
    ''' later calls.
    ''' </summary>
    Public G_COL_DRAWCHARPEN As Color = Color.FromArgb(0, 180, 0)     'データ　文字線

    '============================================
    Public Sub SetBackColor(ByVal col As Color)
        BackColor = col
    End Sub
    Public Sub SetInitFlag(ByVal flag As Boolean)
        InitFlag = flag
    End Sub
    '============================================
    ' グラフ初期化
    '============================================
    Public Sub DrawGraphDmdWatchInit(ByRef pict As PictureBox, ByRef e As System.Windows.Forms.PaintEventArgs)

        Dim sMemoriString As String = "Sample Text"
        Dim aFont As New Font(G_FONT_GRAPH, G_FONT_POINTGRAPH)  'フォントとサイズを指定

        Dim iAreatStr As Integer = 1
        Dim iAreatX As Integer = 1
        Dim iAreatY As Integer = 1

        Dim aDmBrush As SolidBrush
        Dim aCharBrush As SolidBrush

        ' Geometry is recomputed from the control size on every paint, so a resized PictureBox is
        ' drawn to fit.
        PicHeight = pict.Height 'グラフ　高さ
        PicWidth = pict.Width
        '目盛りサイズ
        GSizeX = PicWidth - PicMarginL - PicMarginR
        ' Example with the defaults: GSizeY = 326-10-30 = 286 and GSizeX = 570-80-60 = 430.
        GSizeY = PicHeight - PicMarginT - PicMarginB
        StrBotom = PicHeight - 25

        ' The / operator gives a Double, which is rounded when stored in an Integer. So 286/6 =
        ' 47.67 becomes 48 and 430/6 = 71.67 becomes 72, and six steps (288) can reach slightly
        ' past the plot area.
        MeMoriSizeY = GSizeY / 6            '14% --> 6
        MeMoriSizeX = GSizeX / 6            '14% --> 6

        GAreaX1 = PicMarginL
        GAreaX2 = PicMarginL + GSizeX
        GAreaY1 = PicMarginT
        GAreaY2 = PicMarginT + GSizeY


        ' Label colour: a special screen uses G_GRAPH_DRAWCHARPen, and new types 1 and 2 on screen
        ' type 0 use grey or near-black. Any other case keeps the field's current value.
        If G_SpecialScreenType = 0 Then
            If G_GamenType = 0 Then
                Select Case G_GamenTypeNew
                    Case 1      'New Type 1
                        G_COL_DRAWCHARPEN = Color.FromArgb(100, 100, 100)     'データ　文字線
                    Case 2      'New Type 2
                        G_COL_DRAWCHARPEN = Color.FromArgb(10, 10, 10)     'データ　文字線
                End Select
            End If
        Else
            G_COL_DRAWCHARPEN = G_GRAPH_DRAWCHARPen
        End If

        ''Pen作成   見えない　　＊＊＊　Pen は　SolidBrush にすることで　透明にならない 20170323
        aDmBrush = New SolidBrush(G_COL_DRAWLINEPEN)
        ' Brushes are built before the background branch; in the non-zero G_GamenType case they
        ' are disposed and rebuilt with the SCREENTYPE1 colours.
        aCharBrush = New SolidBrush(G_COL_DRAWCHARPEN)    'グラフ　文字

        ' Forces a black frame on special screens, and the public field keeps that colour
        ' afterwards.
        If G_SpecialScreenType <> 0 Then G_COL_WAKUPEN = Color.Black

        Dim aGWakuPen As New Pen(G_COL_WAKUPEN, 1)   'Pen作成
        Dim aHasenPen As New Pen(G_COL_HASENPEN, 1)

        ' Built from the current global before the branch below may reset that global, so a reset
        ' only shows on the next paint.
        Dim aAreaWakuPen As New Pen(G_SCREENTYPE1_COL_AREAWAKUPEN, 4)

        'Draw Clear
        If G_SpecialScreenType = 0 Then
            ' There are three background paths. Screen type 0 clears to a colour chosen by the new
            ' type. A non-zero G_GamenType does not clear, but draws a 4 px border. A special
            ' screen resets the SCREENTYPE1 colours and clears to G_GraphBack.
            If G_GamenType = 0 Then
                Select Case G_GamenTypeNew
                    Case 1      'New Type 1
                        ' These pen widths are the ones DrawGraphDmdWatch uses for the demand and
                        ' prediction lines.
                        G_WIDTH_DMPen = 1
                        G_WIDTH_YSPen = 1
                        G_SCREENTYPE1_COL_AREAWAKUPEN = G_SCREENTYPE1_DEFPENCOLNew       'デフォルト　要素
                        G_SCREENTYPE1_COL_WAKUPEN = G_SCREENTYPE1_DEFPENCOLNew           'デフォルト　要素
                        G_SCREENTYPE1_COL_HASENPEN = G_SCREENTYPE1_DEFPENCOLNew          'デフォルト　要素
                        G_SCREENTYPE1_COL_DRAWLINEPEN = G_SCREENTYPE1_DEFPENCOLNew       'デフォルト　要素
                        G_SCREENTYPE1_COL_DRAWCHARPEN = G_SCREENTYPE1_DEFPENCOLNew       'デフォルト　要素
                        G_COL_GRAPHBACK = Color.LightGreen

                        e.Graphics.Clear(G_COL_GRAPHBACK)    'とりあえずクリア

                    Case 2      'New Type 2
                        '2017/07/31 Change
                        G_COL_GRAPHBACK = Color.Gray
                        e.Graphics.Clear(G_COL_GRAPHBACK)    'とりあえずクリア
                    Case Else
                        e.Graphics.Clear(G_COL_GRAPHBACK)    'とりあえずクリア
                End Select
            Else

                'Transparent
                G_COL_GRAPHBACK = Color.Transparent

                'Graph消し
                aDmBrush.Dispose()
                ' The old objects are disposed before the variables are reassigned, so their GDI
                ' handles are released.
                aCharBrush.Dispose()

                aGWakuPen.Dispose()
                aHasenPen.Dispose()

                aDmBrush = New SolidBrush(G_SCREENTYPE1_COL_DRAWLINEPEN)
                aCharBrush = New SolidBrush(G_SCREENTYPE1_COL_DRAWCHARPEN)
                aGWakuPen = New Pen(G_SCREENTYPE1_COL_WAKUPEN, 1)
                aHasenPen = New Pen(G_SCREENTYPE1_COL_HASENPEN, 1)

                ' The border rectangle starts at x = 0 and is inset vertically by
                ' G_SCREENTYPE1_WAKUWIDTH at top and bottom.
                e.Graphics.DrawRectangle(aAreaWakuPen,
                                         0, 0 + G_SCREENTYPE1_WAKUWIDTH,
                                         PicWidth - G_SCREENTYPE1_WAKUWIDTH - 1, PicHeight - G_SCREENTYPE1_WAKUWIDTH - G_SCREENTYPE1_WAKUWIDTH - 1)
            End If
        Else
            G_SCREENTYPE1_COL_AREAWAKUPEN = G_SCREENTYPE1_DEFPENCOLNew       'デフォルト　要素
            G_SCREENTYPE1_COL_WAKUPEN = G_SCREENTYPE1_DEFPENCOLNew           'デフォルト　要素
            G_SCREENTYPE1_COL_HASENPEN = G_SCREENTYPE1_DEFPENCOLNew          'デフォルト　要素
            G_SCREENTYPE1_COL_DRAWLINEPEN = G_SCREENTYPE1_DEFPENCOLNew       'デフォルト　要素
            G_SCREENTYPE1_COL_DRAWCHARPEN = G_SCREENTYPE1_DEFPENCOLNew       'デフォルト　要素
            G_COL_GRAPHBACK = G_GraphBack

            e.Graphics.Clear(G_COL_GRAPHBACK)    'とりあえずクリア
        End If

        '横にひく線
        aHasenPen.DashStyle = Drawing2D.DashStyle.Dash

        '枠を書く
        e.Graphics.DrawLine(aGWakuPen, GAreaX1, GAreaY1 - 5, GAreaX1, GAreaY2)    'タテ線
        ' The vertical axis overshoots the plot top by 5 px, and the horizontal axis extends 10 px
        ' past the right edge.
        e.Graphics.DrawLine(aGWakuPen, GAreaX1, GAreaY2, GAreaX2 + 10, GAreaY2)  'ヨコ線

        '縦軸の目盛り
        For iAreatStr = 1 To 6

            ' Example: step 3 with scale 150 gives "450", which is padded to five characters as "
            ' 450 kw". A label longer than five characters would give Space a negative count, and
            ' that raises an exception.
            sMemoriString = (MemoriScale * iAreatStr).ToString()    '目盛り% へんかん
            ' With the defaults GAreaY2 = 296, so step 3 lies at y = 296 - 48*3 = 152.
            iAreatY = GAreaY2 - (MeMoriSizeY * iAreatStr)        '目盛り　座標%
            sMemoriString = Space(5 - Len(sMemoriString)) & sMemoriString & " kw"

            e.Graphics.DrawString(sMemoriString, aFont, aCharBrush, StrLeft, iAreatY)    'キャラクタ描画（目盛り% 座標  StrLeft, iAreatY
            e.Graphics.DrawLine(aHasenPen, GAreaX1, iAreatY, GAreaX2, iAreatY)     '水平 目盛り %線

        Next iAreatStr

        '横軸の目盛
        For iAreatX = 1 To 6

            sMemoriString = (10 * iAreatX).ToString() & "_min"    '目盛り% へんかん
            ' iAreatStr is reused here as an x pixel; step 1 gives 80 + 72 = 152. The label is
            ' shifted 20 px left so it sits roughly under its line.
            iAreatStr = PicMarginL + (MeMoriSizeX * iAreatX)        '目盛り　座標%

            e.Graphics.DrawString(sMemoriString, aFont, aCharBrush, iAreatStr - 20, StrBotom)    'キャラクタ描画（目盛り% 座標
            e.Graphics.DrawLine(aHasenPen, iAreatStr, GAreaY1, iAreatStr, GAreaY2)     '垂直　目盛り%線

        Next iAreatX

        'Pen ClEAR
        aFont.Dispose()

        aDmBrush.Dispose()
        aCharBrush.Dispose()

        aGWakuPen.Dispose()
        aHasenPen.Dispose()

        aAreaWakuPen.Dispose()

        ' Marks the axes as drawn for the current paint.
        InitFlag = True

        Exit Sub

    End Sub


    ''============================================
    '' グラフ描画
    ''============================================
    Public Sub DrawGraphDmdWatch(ByRef pict As PictureBox, ByRef e As System.Windows.Forms.PaintEventArgs)

        Dim DmColor As Color
        Dim YsColor As Color

        Dim aDmPen As Pen = Nothing
        Dim aYsPen As Pen = Nothing

        Dim iXAt1 As Integer = 0            '今秒
        Dim iXAt0 As Integer = 0            '今秒前
        Dim iYAt1 As Integer = 0            '今分
        Dim iYAt0 As Integer = 0            '今分前
        Dim igMoji As Integer = 0           '今秒 時間表示

        Dim dDM As Double
        Dim iDmSec As Integer
        Dim dYS As Double

        Dim iDmXAt1 As Integer = 0            '今秒
        Dim iDmXAt0 As Integer = 0            '今秒前
        Dim iDmYAt1 As Integer = 0            '今分
        Dim iDmYAt0 As Integer = 0            '今分前

        Try
            iXAt1 = 0
            iXAt0 = 0
            iYAt1 = 0
            iYAt0 = 0
            iDmXAt1 = 0
            iDmXAt0 = 0
            iDmYAt1 = 0
            iDmYAt0 = 0

            ' The scale is set before init, so the axis labels and the data scaling below use the
            ' same value.
            MemoriScale = G_Graph1Scale
            '描画初期化
            DrawGraphDmdWatchInit(pict, e)

            '色指定
            If G_SpecialScreenType = 0 Then
                If G_GamenType = 0 Then
                    DmColor = Color.ForestGreen     'デフォルト　デマンド
                    YsColor = Color.Blue            'デフォルト　予測
                Else
                    DmColor = G_COL_DMPen
                    YsColor = G_COL_YSPen
                End If
            Else
                DmColor = G_GRAPH_colDMPen
                YsColor = G_GRAPH_colYSPen
            End If

            'Pen作成
            aDmPen = New Pen(DmColor, G_WIDTH_DMPen)
            aYsPen = New Pen(YsColor, G_WIDTH_YSPen)

            '計測データ
            For igMoji = 1 To G_DMDataCount
                ' Characters 3–4 are taken as minutes and 5–6 as seconds, giving seconds within
                ' the hour: "143025" gives 30*60+25 = 1825. Shorter strings plot at the left axis,
                ' and non-numeric text raises an exception that the Catch below handles.
                If G_DMData(igMoji).dmTime6.Length < 6 Then
                    iDmSec = 0
                Else
                    iDmSec = CInt(Mid(G_DMData(igMoji).dmTime6, 3, 2)) * 60        '分
                    iDmSec = iDmSec + CInt(Mid(G_DMData(igMoji).dmTime6, 5, 2))    '秒
                End If

                dDM = G_DMData(igMoji).DmVal    '30分平均デマンド値
                dYS = G_DMData(igMoji).YsVal    '予測値

                ' Values are clamped to 0 through G_DemandMax before scaling.
                If dDM < 0.0 Then dDM = 0.0
                If dYS < 0.0 Then dYS = 0.0

                If dDM > G_DemandMax Then dDM = G_DemandMax
                If dYS > G_DemandMax Then dYS = G_DemandMax

                'デマンドの個別座標
                iXAt1 = PicMarginL + CInt(MeMoriSizeX / 600 * iDmSec)       'X座標
                iDmXAt1 = iXAt1

                'デマンドの個別座標
                iYAt1 = GAreaY2 - CInt(MeMoriSizeY / MemoriScale * dDM)     'Y座標
                ' Despite the Dm prefix, the iDm coordinates hold the predicted value, which is
                ' drawn with the YS pen.
                iDmYAt1 = GAreaY2 - CInt(MeMoriSizeY / MemoriScale * dYS)   'Y座標

                ' The first sample has no predecessor, so it is joined to itself, giving a
                ' zero-length segment.
                If igMoji = 1 Then
                    iXAt0 = iXAt1
                    iYAt0 = iYAt1
                    iDmXAt0 = iDmXAt1
                    iDmYAt0 = iDmYAt1
                End If

                'デマンドの線引き
                e.Graphics.DrawLine(aDmPen, iXAt1, iYAt1, iXAt0, iYAt0)     '線引き
                e.Graphics.DrawLine(aYsPen, iDmXAt1, iDmYAt1, iDmXAt0, iDmYAt0)     '線引き

                iXAt0 = iXAt1      '現在座標(X)
                iYAt0 = iYAt1      '現在座標(Y)

                iDmXAt0 = iDmXAt1      '現在座標(X)
                iDmYAt0 = iDmYAt1      '現在座標(Y)

            Next igMoji

            'Pen ClEAR
            aDmPen.Dispose()
            aYsPen.Dispose()

            Exit Sub

        Catch ex As Exception
            ' On failure the pens are released and the message is logged at error level 2 instead
            ' of being rethrown into the Paint handler.
            If aDmPen IsNot Nothing Then aDmPen.Dispose()
            If aYsPen IsNot Nothing Then aYsPen.Dispose()
            Logging.KSPWrite_Logging(Logging.G_MyLOGLevelNow, 2, "ERR:" & MOD_NAME & ".DrawGraphDMDWatch:" & ex.Message)
        End Try

    End Sub


End Class
