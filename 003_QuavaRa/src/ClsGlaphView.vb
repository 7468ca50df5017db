' Computes the series behind energy ("eco"), demand and temperature graphs, draws them onto a
' PictureBox during its Paint event, and fills a DataGridView with half-hour detail rows. The four
' shared arrays ataiY to ataiY4 link the two halves: a DoMake* loader fills them from the global
' reading tables, then a Draw* routine scales and plots them. Call DoSetGraphType first, because
' loaders, the layout routines DoMakeTitleEtc/DoMakeTitleEtc2 and the drawing code all branch on
' the same GraphType value. The Loc_* fields hold the layout the title routines compute, and
' DrawGraphEco/DrawGraphEco2 read it right away. The list path builds ListData in a
' DoMakeListData* routine and then copies it into grid rows. Option Compare Text makes string
' comparisons in this file, such as G_SelectY <> G_ReadY, case-insensitive.
Option Compare Text
Option Explicit On

''' <summary>
''' グラフ描画クラス
''' </summary>
''' <remarks></remarks>
''' 
Public Class ClsGlaphView

    '棒グラフ幅定数
    Private Const C_BAR_HABA_MAX As Integer = 15

    ''' <summary>
    ''' VB array bounds are inclusive, so every series array below has 100 slots, 0 to 99. Hour
    ''' graphs use 0..23, day graphs 1..31, month graphs 1..12 and channel graphs 1..G_NumKOKI, so a
    ''' channel count above 99 would index past the end.
    ''' </summary>
    Private Const C_ATAIMax As Integer = 99

    ''' <summary>
    ''' First series. Its meaning depends on the loader: summed usage for eco graphs, peak or hourly
    ''' demand for demand graphs, the first temperature column, or channel usage after ranking.
    ''' </summary>
    Private ataiY(C_ATAIMax) As Double
    ''' <summary>
    ''' Second series, paired with ataiY. Eco bar graphs stack it on top of ataiY. For demand data
    ''' it holds the forecast value matched to the actual in ataiY.
    ''' </summary>
    Private ataiY2(C_ATAIMax) As Double
    ''' <summary>
    ''' Third series. Depending on the loader it holds previous-year values (type 4), the :30
    ''' half-hour values (DoMakeEcoGraphData2, DoMakeDmdGlaphDataDay2), the third temperature
    ''' column, or the channel number after the ranking sort in DoMakeEcoGraphDataMonthCompare.
    ''' </summary>
    Private ataiY3(C_ATAIMax) As Double
    ''' <summary>
    ''' Fourth series, the partner of ataiY3: previous-year or :30 second values, or the fourth
    ''' temperature column.
    ''' </summary>
    Private ataiY4(C_ATAIMax) As Double
    ''' <summary>
    ''' The code also uses 4 (comparison with the previous year), 5 (temperature graph) and 6
    ''' (per-channel monthly ranking). Only DoSetGraphType writes it. Every loader and drawer here
    ''' branches on it, so the value must be set before either runs.
    ''' </summary>
    Private GraphType As Integer = 0    '0:デマンド 1:日計週間 2:日計月間 3:日計年間

    ''エコグラフ用
    Private ListData(1500, 100) As String

    '//////////////////////////////////////////////////////////////////////////////
    'グラフ作成用
    '//////////////////////////////////////////////////////////////////////////////
    'タイトル
    Private Loc_StrMemori As String = ""
    ''' <summary>
    ''' DoMakeTitleEtc or DoMakeTitleEtc2 writes the title and the X-axis unit text (Loc_StrMemori)
    ''' on each call, and DrawGraphEco/DrawGraphEco2 then draw them.
    ''' </summary>
    Private Loc_StrTitle As String = ""
    '縦軸倍率 0:手動 1:自動
    Private Loc_BairituFlag As Integer = 1  '縦軸倍率 0:手動 1:自動
    ''' <summary>
    ''' Used only when Loc_BairituFlag is 0. The flag starts at 1 and nothing in this class changes
    ''' it, so the auto-scale branch in the title routines always replaces this value.
    ''' </summary>
    Private Loc_MaxVal As Integer = 100     '手動時最大値
    '横軸
    Private Loc_StartXval As Integer = 0
    ''' <summary>
    ''' Loc_StartXval..Loc_TaniMax is the inclusive range of array indexes the eco drawers plot:
    ''' hours 0..23, weekdays 0..6, days 1..n, months 1..12 or channels 1..30.
    ''' </summary>
    Private Loc_TaniMax As Integer = 23
    Private Loc_dSelectDate As DateTime
    ''' <summary>
    ''' One year before Loc_dSelectDate. The type-4 layout uses it to size the axis for the longer
    ''' of the two months.
    ''' </summary>
    Private Loc_dSelectDate2 As DateTime
    ''' <summary>
    ''' Number of X slots: Loc_TaniMax - Loc_StartXval + 1, for example 24 for hours 0..23.
    ''' </summary>
    Private Loc_PointNum As Integer
    '全体枠(外枠)
    Private Loc_CanbasX As Integer
    ''' <summary>
    ''' Canvas is the picture size minus a margin on each side. The frame, gridlines and bars are
    ''' all placed relative to it.
    ''' </summary>
    Private Loc_CanbasY As Integer
    '内枠
    Private Loc_DrowX As Integer
    Private Loc_DrowY As Integer
    ''' <summary>
    ''' Bottom-left origin of the plot. GDI Y grows downward, so a bar of height h is drawn from Y =
    ''' baseline - h.
    ''' </summary>
    Private Loc_GlaphStartPointX As Integer
    Private Loc_GlaphStartPointY As Integer
    '定数
    Private Loc_GlaphCatting As Integer = 5
    ''' <summary>
    ''' These values are reset on every DoMakeTitleEtc/DoMakeTitleEtc2 call. DrawGraphEco2 uses its
    ''' own local copies of 50 and 20, so changing these values alone would misalign its frame with
    ''' its bars.
    ''' </summary>
    Private Loc_marginX As Integer = 50
    Private Loc_marginY As Integer = 20
    Private Loc_PaddingX As Integer = 5
    Private Loc_PaddingY As Integer = 0
    'グラフ表示用
    Private Loc_GlaphKankakuX As Integer
    ''' <summary>
    ''' Pixels per data unit, DrowY / Loc_MaxVal. It is kept as Double so that large maxima still
    ''' give a fractional scale instead of truncating to 0.
    ''' </summary>
    Private Loc_GlaphKankakuY As Double
    Private Loc_GlaphPadding As Integer = 4
    ''' <summary>
    ''' Bar width in pixels: slot width minus padding, passed through DoAdjustBARHABA, and halved
    ''' again for type 0 in DoMakeTitleEtc2.
    ''' </summary>
    Private Loc_GlaphHaba As Integer
    '//////////////////////////////////////////////////////////////////////////////
    'グラフ作成用　END
    '//////////////////////////////////////////////////////////////////////////////


    ''' <summary>
    ''' デマンドグラフ枠書く
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub DrawGraphEco(ByVal MyDeviceNo As Integer, _
                          ByRef pict As PictureBox, _
                          ByRef e As System.Windows.Forms.PaintEventArgs)
        ' Draws the eco bar graph. Type 5 is handed to DrowGlaphEcoTemp. For other types,
        ' DoMakeTitleEtc computes the layout from the data already loaded. The method then draws
        ' the frame, labels and gridlines, and for each X slot stacks an ataiY2 bar on top of an
        ' ataiY bar. Type 4 also draws two polylines from ataiY3/ataiY4.
        Dim SizeX As Integer = pict.Width
        Dim SizeY As Integer = pict.Height
        Dim OffsetX As Integer = 0
        Dim OffsetY As Integer = 0


        ' Every GDI object created here is released through DoDisposeAll on both exit paths, so
        ' any new brush or pen added to this method must be added to both calls.
        Dim MojiFont As New Font("MSゴシック", 8)
        Dim CanvasBrush As New SolidBrush(G_bBackColoer) '背景
        Dim GlaphCanvasBrush As New SolidBrush(G_bGlaphBackColoer) '背景

        Dim i, k, j, y As Integer
        Dim MojiRetu As String
        Dim x1, y1 As Integer
        Dim x As Integer
        Dim y2 As Integer

        Dim myPoint1 As New Point(0, 0)
        Dim myPoint2 As New Point(0, pict.Height)
        Dim myBrush As New Drawing2D.LinearGradientBrush(myPoint1, myPoint2, G_GraphBrush1Col, G_GraphBrush2Col)

        Dim GlaphBarBrush1 As New SolidBrush(G_bBarColoer)
        Dim GlaphBarBrush2 As New SolidBrush(G_bBarColoer2)
        Dim KijunPen As New Pen(G_bKijunBarColoer)
        Dim MojiBrush As New SolidBrush(G_bStringColoer)
        Dim sf As New StringFormat

        Dim y12, y22 As Integer
        Dim PenW1 As New Pen(G_bBarColoer)
        Dim PenW2 As New Pen(G_bBarColoer2)


        ' These variables carry the previous point from one loop pass to the next, so each type-4
        ' line segment joins slot k-1 to slot k.
        Dim OldY3, OldY4, OldX1 As Integer
        OldY4 = 0
        OldY3 = 0
        OldX1 = 0

        '描画タイプ
        If GraphType = 5 Then
            ' The temperature graph does all its own layout and drawing. The objects created above
            ' still have to be released before the early exit.
            DrowGlaphEcoTemp(MyDeviceNo, pict, e)
            DoDisposeAll(MojiFont, CanvasBrush, GlaphCanvasBrush, myBrush, GlaphBarBrush1, GlaphBarBrush2, KijunPen, MojiBrush, sf, PenW1, PenW2)
            Exit Sub
        End If


        ' Must run before any drawing. It fills the Loc_* layout fields used below and scans
        ' ataiY..ataiY4 for the auto maximum, so the loader for the current GraphType has to have
        ' run already.
        DoMakeTitleEtc(MyDeviceNo, SizeX, SizeY)

        ' The whole picture is filled with the background first. Then the graph area is filled,
        ' offset by the margins and sized to the canvas.
        e.Graphics.FillRectangle(CanvasBrush, OffsetX, OffsetY, SizeX, SizeY)
        e.Graphics.FillRectangle(GlaphCanvasBrush, OffsetX + Loc_marginX, OffsetY + Loc_marginY, Loc_CanbasX, Loc_CanbasY)

        '*************単位****************
        MojiRetu = Loc_StrMemori
        ' With a default StringFormat the text's top-left corner is placed at the given point, so
        ' the X unit label sits just outside the bottom-right corner of the graph area.
        e.Graphics.DrawString(MojiRetu, MojiFont, MojiBrush, OffsetX + Loc_marginX + Loc_CanbasX, OffsetY + Loc_marginY + Loc_CanbasY, sf)

        '*************単位（KWH）****************
        MojiRetu = "（kwh）"
        Dim sz As SizeF = e.Graphics.MeasureString(MojiRetu, MojiFont)
        ' Subtracting the measured text height from the top margin lifts the "(kwh)" label so its
        ' bottom edge rests on the top of the frame.
        e.Graphics.DrawString(MojiRetu, MojiFont, MojiBrush, OffsetX + Loc_marginX, OffsetY + Loc_marginY - sz.Height, sf)

        '*************タイトル****************
        MojiRetu = Loc_StrTitle
        sz = e.Graphics.MeasureString(MojiRetu, MojiFont)
        ' Centres the title horizontally. For example, a 600 px picture and a 120 px wide title
        ' give x = 300 - 60 = 240.
        e.Graphics.DrawString(MojiRetu, MojiFont, MojiBrush, SizeX / 2 - sz.Width / 2, OffsetY + Loc_marginY - sz.Height, sf)

        'デマンド目盛値
        For i = 0 To Loc_GlaphCatting Step 1
            ' With Loc_GlaphCatting 5 and Loc_MaxVal 4000, i = 0..5 gives gridline values 0, 800,
            ' 1600, 2400, 3200 and 4000.
            y = CInt(Loc_MaxVal / Loc_GlaphCatting * i)
            MojiRetu = y.ToString

            Dim sz2 As SizeF = e.Graphics.MeasureString(MojiRetu, MojiFont)

            x1 = CInt((Loc_marginX - sz2.Width))
            ' Converts a value to a screen Y. With baseline 280 and scale 0.065 px per unit, value
            ' 1600 gives 280 - Floor(104) = 176.
            y1 = CInt(Loc_GlaphStartPointY - Math.Floor(y * Loc_GlaphKankakuY))

            e.Graphics.DrawString(MojiRetu, MojiFont, MojiBrush, x1, y1 - sz2.Height / 2, sf)
            ' KijunPen is shared with the bar outlines, so it is switched to dashed only for the
            ' gridline and set back to solid straight after.
            KijunPen.DashStyle = Drawing2D.DashStyle.Dash '破線
            e.Graphics.DrawLine(KijunPen, Loc_marginX, y1, Loc_marginX + Loc_CanbasX, y1)
            KijunPen.DashStyle = Drawing2D.DashStyle.Solid '実線
        Next i


        ' X positions use (k - Loc_StartXval), so the first slot always sits at the left edge
        ' whether the axis starts at 0 or 1. For example, start 55, slot 20, padding 4, k = 3 with
        ' start 1 gives x1 = 55 + 40 + 4 = 99.
        For k = Loc_StartXval To Loc_TaniMax
            'X計算

            x1 = Loc_GlaphStartPointX + Loc_GlaphKankakuX * (k - Loc_StartXval) + Loc_GlaphPadding

            ' Heights are floored to whole pixels. A value below 1/Loc_GlaphKankakuY gives height
            ' 0, and a negative value gives a negative height.
            y12 = CInt(Math.Floor(ataiY(k) * Loc_GlaphKankakuY))
            y22 = CInt(Math.Floor(ataiY2(k) * Loc_GlaphKankakuY))

            MojiRetu = ""

            '日計週間
            If GraphType = 1 Then
                ' Week labels are the day of the month of (week start + k). For example, a week
                ' starting on the 29th of a 30-day month labels k = 2 as "01".
                Dim wd As DateTime = DoGetWeekHeadDate(Loc_dSelectDate) '1特定週の開始日
                MojiRetu = wd.AddDays(k).Day.ToString("00") '特定週の指定曜日の日付

                'CH別月比較
            ElseIf GraphType = 6 Then
                ' For the channel ranking, the label comes from the channel number stored in
                ' ataiY3 after sorting, not from the slot index.
                MojiRetu = DoMakeXJIKUMOJI_ForGraph6(k, ataiY(k), ataiY2(k), ataiY3(k))

                '日計年間
            ElseIf GraphType = 3 Then
                MojiRetu = Format(k, "")

            Else
                MojiRetu = Format(k, "")
            End If

            ' The ataiY2 segment sits directly on top of the ataiY segment. With baseline 280, y12
            ' = 40 and y22 = 10, it spans 230..240 and the ataiY part spans 240..280.
            e.Graphics.FillRectangle(GlaphBarBrush2, x1, Loc_GlaphStartPointY - y22 - y12, Loc_GlaphHaba, y22)
            e.Graphics.DrawRectangle(KijunPen, x1, Loc_GlaphStartPointY - y22 - y12, Loc_GlaphHaba, y22)

            ' The lower segment is drawn second, so where the two rectangles share an edge, its
            ' outline is the one left on top.
            e.Graphics.FillRectangle(GlaphBarBrush1, x1, Loc_GlaphStartPointY - y12, Loc_GlaphHaba, y12)
            e.Graphics.DrawRectangle(KijunPen, x1, Loc_GlaphStartPointY - y12, Loc_GlaphHaba, y12)

            ' In type 4, ataiY3 is drawn with PenW2 and ataiY4 with PenW1, as lines over the bars.
            ' The Old* values are updated on every pass, but a segment is drawn only from the
            ' second slot on, because the first slot has no previous point.
            If GraphType = 4 Then
                Dim y13 As Integer
                Dim y23 As Integer
                y13 = CInt(Math.Floor(ataiY3(k) * Loc_GlaphKankakuY))
                y23 = CInt(Math.Floor(ataiY4(k) * Loc_GlaphKankakuY))
                If Loc_StartXval <> k Then
                    e.Graphics.DrawLine(PenW2, x1, Loc_GlaphStartPointY - y13, OldX1, Loc_GlaphStartPointY - OldY3)
                    e.Graphics.DrawLine(PenW1, x1, Loc_GlaphStartPointY - y23, OldX1, Loc_GlaphStartPointY - OldY4)
                End If
                OldX1 = x1
                OldY3 = y13
                OldY4 = y23
            End If

            ' Slot labels hang just below the baseline, shifted 2 px left of the bar's left edge.
            e.Graphics.DrawString(MojiRetu, MojiFont, MojiBrush, x1 - 2, Loc_GlaphStartPointY, sf)
        Next k

        ' Releases the same objects as the type-5 exit path above.
        DoDisposeAll(MojiFont, CanvasBrush, GlaphCanvasBrush, myBrush, GlaphBarBrush1, GlaphBarBrush2, KijunPen, MojiBrush, sf, PenW1, PenW2)
    End Sub


    ''' <summary>
    ''' デマンドグラフ枠書く
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub DrawGraphEco2(ByVal MyDeviceNo As Integer, _
                          ByRef pict As PictureBox, _
                          ByRef e As System.Windows.Forms.PaintEventArgs)
        ' Variant of DrawGraphEco that uses DoMakeTitleEtc2 (Japanese titles only). For type 0 it
        ' draws a second stacked bar from ataiY3/ataiY4 beside the first, which pairs with the
        ' :00/:30 split made by DoMakeEcoGraphData2.
        Dim SizeX As Integer = pict.Width
        Dim SizeY As Integer = pict.Height
        Dim OffsetX As Integer = 0
        Dim OffsetY As Integer = 0


        Dim MojiFont As New Font("MSゴシック", 8)
        Dim CanvasBrush As New SolidBrush(G_bBackColoer) '背景
        Dim GlaphCanvasBrush As New SolidBrush(G_bGlaphBackColoer) '背景

        Dim i, k, j, y As Integer
        Dim MojiRetu As String
        Dim x1, y1 As Integer
        Dim x As Integer
        Dim y2 As Integer

        Dim GlaphBarBrush1 As New SolidBrush(G_bBarColoer)
        Dim GlaphBarBrush2 As New SolidBrush(G_bBarColoer2)
        Dim KijunPen As New Pen(G_bKijunBarColoer)
        Dim MojiBrush As New SolidBrush(G_bStringColoer)
        Dim sf As New StringFormat

        Dim tmpdate, tmpdate2 As DateTime
        ' Built from the selected year, month and day strings. DateTime.Parse uses the current
        ' culture and throws FormatException if they do not form a valid date. Here the date is
        ' used only for the week labels.
        tmpdate = DateTime.Parse(G_SelectY & "/" & G_SelectM & "/" & G_SelectD)
        tmpdate2 = tmpdate.AddYears(-1)

        ' Local copies of the margins and padding. They must stay equal to
        ' Loc_marginX/Loc_marginY, because the bars below are positioned from
        ' Loc_GlaphStartPointX/Y, which come from those fields.
        Dim margX As Integer = 50
        Dim margY As Integer = 20
        Dim PadX As Integer = 5
        Dim PadY As Integer = 0

        Dim PenW1 As New Pen(G_bBarColoer)
        Dim PenW2 As New Pen(G_bBarColoer2)

        Dim y12, y22 As Integer
        Dim OldY3, OldY4, OldX1 As Integer
        OldY4 = 0
        OldY3 = 0
        OldX1 = 0

        '描画タイプ
        If GraphType = 5 Then
            ' Same temperature hand-off as in DrawGraphEco. Both exit paths must release the same
            ' objects.
            DrowGlaphEcoTemp(MyDeviceNo, pict, e)
            DoDisposeAll(MojiFont, CanvasBrush, GlaphCanvasBrush, GlaphBarBrush1, GlaphBarBrush2, KijunPen, MojiBrush, sf, PenW1, PenW2)
            Exit Sub
        End If

        ' DoMakeTitleEtc2 includes ataiY3+ataiY4 in the auto maximum for type 0 and halves
        ' Loc_GlaphHaba, so two bars fit in one slot.
        DoMakeTitleEtc2(MyDeviceNo, SizeX, SizeY)

        e.Graphics.FillRectangle(CanvasBrush, OffsetX, OffsetY, SizeX, SizeY)
        ' The frame uses the local margX/margY while the bars use Loc_* values; both are 50/20
        ' here.
        e.Graphics.FillRectangle(GlaphCanvasBrush, OffsetX + margX, OffsetY + margY, Loc_CanbasX, Loc_CanbasY)

        '*************単位****************
        MojiRetu = Loc_StrMemori
        e.Graphics.DrawString(MojiRetu, MojiFont, MojiBrush, OffsetX + margX + Loc_CanbasX, OffsetY + margY + Loc_CanbasY, sf)

        '*************単位（KWH）****************
        MojiRetu = "（kwh）"
        Dim sz As SizeF = e.Graphics.MeasureString(MojiRetu, MojiFont)
        e.Graphics.DrawString(MojiRetu, MojiFont, MojiBrush, OffsetX + margX, OffsetY + margY - sz.Height, sf)

        '*************タイトル****************
        MojiRetu = Loc_StrTitle
        sz = e.Graphics.MeasureString(MojiRetu, MojiFont)
        e.Graphics.DrawString(MojiRetu, MojiFont, MojiBrush, SizeX / 2 - sz.Width / 2, OffsetY + margY - sz.Height, sf)

        'デマンド目盛値
        For i = 0 To Loc_GlaphCatting Step 1
            y = CInt(Loc_MaxVal / Loc_GlaphCatting * i)
            MojiRetu = y.ToString

            Dim sz2 As SizeF = e.Graphics.MeasureString(MojiRetu, MojiFont)

            x1 = CInt((margX - sz2.Width))
            y1 = CInt(Loc_GlaphStartPointY - Math.Floor(y * Loc_GlaphKankakuY))

            e.Graphics.DrawString(MojiRetu, MojiFont, MojiBrush, x1, y1 - sz2.Height / 2, sf)
            KijunPen.DashStyle = Drawing2D.DashStyle.Dash '破線
            e.Graphics.DrawLine(KijunPen, margX, y1, margX + Loc_CanbasX, y1)
            KijunPen.DashStyle = Drawing2D.DashStyle.Solid '実線
        Next i


        ' X slots are computed as in DrawGraphEco. For type 0 the first bar occupies x1..x1+Haba
        ' and the second x1+Haba..x1+2*Haba.
        For k = Loc_StartXval To Loc_TaniMax
            'X計算

            x1 = Loc_GlaphStartPointX + Loc_GlaphKankakuX * (k - Loc_StartXval) + Loc_GlaphPadding

            y12 = CInt(Math.Floor(ataiY(k) * Loc_GlaphKankakuY))
            y22 = CInt(Math.Floor(ataiY2(k) * Loc_GlaphKankakuY))

            MojiRetu = ""

            '日計週間
            If GraphType = 1 Then
                ' The week start comes from the locally parsed date, not from Loc_dSelectDate,
                ' though both are parsed from the same globals.
                Dim wd As DateTime = DoGetWeekHeadDate(tmpdate) '1特定週の開始日
                MojiRetu = wd.AddDays(k).Day.ToString("00") '特定週の指定曜日の日付

                'CH別月比較
            ElseIf GraphType = 6 Then
                MojiRetu = DoMakeXJIKUMOJI_ForGraph6(k, ataiY(k), ataiY2(k), ataiY3(k))

                '日計年間
            ElseIf GraphType = 3 Then
                MojiRetu = Format(k, "")

            Else
                MojiRetu = Format(k, "")
            End If

            e.Graphics.FillRectangle(GlaphBarBrush2, x1, Loc_GlaphStartPointY - y22 - y12, Loc_GlaphHaba, y22)
            e.Graphics.DrawRectangle(KijunPen, x1, Loc_GlaphStartPointY - y22 - y12, Loc_GlaphHaba, y22)

            e.Graphics.FillRectangle(GlaphBarBrush1, x1, Loc_GlaphStartPointY - y12, Loc_GlaphHaba, y12)
            e.Graphics.DrawRectangle(KijunPen, x1, Loc_GlaphStartPointY - y12, Loc_GlaphHaba, y12)

            ' After the common ataiY/ataiY2 stack, type 0 adds a neighbouring stack and type 4
            ' adds the two comparison lines. Other types draw only the common stack.
            Select Case GraphType
                Case 0

                    Dim y13 As Integer
                    Dim y23 As Integer
                    y13 = CInt(Math.Floor(ataiY3(k) * Loc_GlaphKankakuY))
                    y23 = CInt(Math.Floor(ataiY4(k) * Loc_GlaphKankakuY))
                    ' The second stack is built the same way from ataiY3 (lower) and ataiY4
                    ' (upper), offset right by one bar width. With a halved width of 6, it starts
                    ' 6 px right of x1.
                    e.Graphics.FillRectangle(GlaphBarBrush2, x1 + Loc_GlaphHaba, Loc_GlaphStartPointY - y23 - y13, Loc_GlaphHaba, y23)
                    e.Graphics.DrawRectangle(KijunPen, x1 + Loc_GlaphHaba, Loc_GlaphStartPointY - y23 - y13, Loc_GlaphHaba, y23)

                    e.Graphics.FillRectangle(GlaphBarBrush1, x1 + Loc_GlaphHaba, Loc_GlaphStartPointY - y13, Loc_GlaphHaba, y13)
                    e.Graphics.DrawRectangle(KijunPen, x1 + Loc_GlaphHaba, Loc_GlaphStartPointY - y13, Loc_GlaphHaba, y13)

                Case 4

                    Dim y13 As Integer
                    Dim y23 As Integer
                    y13 = CInt(Math.Floor(ataiY3(k) * Loc_GlaphKankakuY))
                    y23 = CInt(Math.Floor(ataiY4(k) * Loc_GlaphKankakuY))
                    ' Identical to the type-4 line logic in DrawGraphEco: no segment is drawn for
                    ' the first slot, and the previous point is updated on every slot.
                    If Loc_StartXval <> k Then
                        e.Graphics.DrawLine(PenW2, x1, Loc_GlaphStartPointY - y13, OldX1, Loc_GlaphStartPointY - OldY3)
                        e.Graphics.DrawLine(PenW1, x1, Loc_GlaphStartPointY - y23, OldX1, Loc_GlaphStartPointY - OldY4)
                    End If
                    OldX1 = x1
                    OldY3 = y13
                    OldY4 = y23


            End Select

            ' The label is drawn after the bars so that bars reaching the baseline do not cover
            ' it.
            e.Graphics.DrawString(MojiRetu, MojiFont, MojiBrush, x1 - 2, Loc_GlaphStartPointY, sf)


        Next k

        ' Releases every object created above. This method creates no gradient brush.
        DoDisposeAll(MojiFont, CanvasBrush, GlaphCanvasBrush, GlaphBarBrush1, GlaphBarBrush2, KijunPen, MojiBrush, sf, PenW1, PenW2)
    End Sub

    ''' <summary>
    ''' Builds the X label for the channel ranking from the channel number passed in dblATAI3. A
    ''' number below 1 (an unused slot zeroed before ranking) gives an empty label. An index up to
    ''' 30 or up to G_NumKOKI gives the number padded to two digits, for example 7 gives "07".
    ''' Beyond both limits, the number is shown only when the slot's combined usage is above zero.
    ''' </summary>
    Private Function DoMakeXJIKUMOJI_ForGraph6(ByVal intXJIKUNo As Integer, _
                                                ByVal dblATAI1 As Double, _
                                                ByVal dblATAI2 As Double, _
                                                ByVal dblATAI3 As Double) As String

        ' Slots above G_NumKOKI keep the 0 written in DoMakeEcoGraphDataMonthCompare, so this test
        ' leaves them unlabelled.
        If dblATAI3 < 1 Then
            Return ""
        End If
        ' The drawers pass k only up to Loc_TaniMax = 30, so during drawing this first test holds
        ' for every k. The else branch is reached only for larger indexes.
        If (intXJIKUNo <= 30) Or (intXJIKUNo <= G_NumKOKI) Then
            Return dblATAI3.ToString("00")
        Else
            If (dblATAI1 + dblATAI2) <= 0 Then
                Return ""
            Else
                Return dblATAI3.ToString("00")
            End If
        End If
    End Function

    ''' <summary>
    ''' 軸計算とタイトル設定
    ''' </summary>
    ''' <param name="MyDeviceNo"></param>
    ''' <param name="SizeX">グラフのサイズ（枠）</param>
    ''' <param name="SizeY">グラフのサイズ（枠）</param>
    ''' <remarks></remarks>
    Private Sub DoMakeTitleEtc(ByVal MyDeviceNo As Integer, _
                               ByVal SizeX As Integer, _
                               ByVal SizeY As Integer)
        '日付
        Loc_dSelectDate = DateTime.Parse(G_SelectY & "/" & G_SelectM & "/" & G_SelectD)
        ' Parses the selected date and sets the title, axis range and pixel layout for
        ' DrawGraphEco. It must run after the data loader, because the auto maximum reads the
        ' series arrays. AddYears(-1) on 29 February gives 28 February of the previous year.
        Loc_dSelectDate2 = Loc_dSelectDate.AddYears(-1)

        '縦軸マージン
        Loc_marginX = 50
        ' The margins are restored on every call, so the layout does not depend on anything else
        ' that wrote these fields.
        Loc_marginY = 20
        Loc_PaddingX = 5
        Loc_PaddingY = 0
        Dim i, j, k, l As Integer

        ' Per type: 1 is a week (slots 0..6), 2 is the month's days, 3 is months 1..12, 4 is the
        ' longer of this and last year's month, 5 returns at once (temperature does its own
        ' layout), 6 is channels 1..30, and any other value is hours 0..23.
        If GraphType = 1 Then
            '日計週間（対象年月の最初の1週間）
            If G_Language = 0 Then
                ' G_Language 0 selects the Japanese title. Any other value selects the English
                ' form with an ordinal week number.
                Loc_StrTitle = "エコグラフ(週)（" & G_SelectY & "年" & G_SelectM & "月　第" & DoGetWeekNum(Loc_dSelectDate).ToString & "週目）(" & G_SelectName & ")"
                Loc_StrMemori = "（日）"
            Else
                Dim WKTO As Integer '当月の何週目
                Dim WKTOSTR As String '
                WKTO = DoGetWeekNum(Loc_dSelectDate)
                WKTOSTR = ""
                ' Weeks 1 to 5 get English ordinals. Any other number, such as a sixth week, falls
                ' back to the plain digit, for example "6".
                Select Case WKTO
                    Case 1
                        WKTOSTR = "1st"
                    Case 2
                        WKTOSTR = "2nd"
                    Case 3
                        WKTOSTR = "3rd"
                    Case 4
                        WKTOSTR = "4th"
                    Case 5
                        WKTOSTR = "5th"
                    Case Else
                        WKTOSTR = WKTO.ToString
                End Select
                Loc_StrTitle = "EcoGraph(Weekly)（" & G_SelectM & "/" & G_SelectY & "　" & WKTOSTR & " Week）(" & G_SelectName & ")"
                Loc_StrMemori = "（Day）"
            End If
            ' Seven slots, 0..6, are added to the week's start date for the labels, so a week may
            ' run into the next month.
            Loc_TaniMax = 6
            Loc_StartXval = 0

            '日計月間（対象年月の1ヶ月間）
        ElseIf GraphType = 2 Then
            If G_Language = 0 Then
                Loc_StrTitle = "エコグラフ(月)（" & G_SelectY & "年" & G_SelectM & "月）(" & G_SelectName & ")"
                Loc_StrMemori = "（日）"
            Else
                Loc_StrTitle = "EcoGraph(Monthly)（" & G_SelectM & "/" & G_SelectY & "）(" & G_SelectName & ")"
                Loc_StrMemori = "（Day）"
            End If
            Loc_StartXval = 1
            ' The axis ends at the month's real length, for example 29 for February in a leap
            ' year, so no empty day 30 or 31 is drawn.
            Loc_TaniMax = DateTime.DaysInMonth(Loc_dSelectDate.Year, Loc_dSelectDate.Month)
            '日計年間（対象年間）
        ElseIf GraphType = 3 Then
            If G_Language = 0 Then
                Loc_StrTitle = "エコグラフ(年)（" & G_SelectY & "年）(" & G_SelectName & ")"
                Loc_StrMemori = "（月）"
            Else
                Loc_StrTitle = "EcoGraph(Yearly)（" & G_SelectY & "）(" & G_SelectName & ")"
                Loc_StrMemori = "（Month）"
            End If
            Loc_StartXval = 1
            Loc_TaniMax = 12
        ElseIf GraphType = 4 Then
            '対象年月　対象年月前年月比較（対象年月の比較）
            If G_Language = 0 Then
                Loc_StrTitle = "エコグラフ(比較)（" & G_SelectY & "年" & G_SelectM & "月）(" & G_SelectName & ")"
                Loc_StrMemori = "（日）"
            Else
                Loc_StrTitle = "EcoGraph(Comparison)（" & G_SelectM & "/" & G_SelectY & "）(" & G_SelectName & ")"
                Loc_StrMemori = "（Day）"
            End If
            Loc_StartXval = 1
            ' The comparison axis has to cover both months. Selecting February 2025 (28 days)
            ' against February 2024 (29 days) gives 29 slots, so the previous year's leap day is
            ' plotted.
            Loc_TaniMax = DateTime.DaysInMonth(Loc_dSelectDate.Year, Loc_dSelectDate.Month)
            '対象年月と前年月の月日数の多い方を採用
            If Loc_TaniMax < DateTime.DaysInMonth(Loc_dSelectDate2.Year, Loc_dSelectDate2.Month) Then
                ' Only raises the end, never lowers it, so the result is the larger of the two
                ' month lengths.
                Loc_TaniMax = DateTime.DaysInMonth(Loc_dSelectDate2.Year, Loc_dSelectDate2.Month)
            End If


        ElseIf GraphType = 5 Then
            '対象年月の月平均
            Exit Sub

        ElseIf GraphType = 6 Then
            ' The Japanese type-6 title has no selected-name suffix. The unit text "（CH）" is
            ' shared by both languages.
            If G_Language = 0 Then
                Loc_StrTitle = "エコグラフ(ＣＨ月比較)（" & G_SelectY & "年" & G_SelectM & "月)"
            Else
                Loc_StrTitle = "EcoGraph(MonthlybyCH)（" & G_SelectM & "/" & G_SelectY & "）(" & G_SelectName & ")"
            End If
            Loc_StrMemori = "（CH）"
            ' The channel axis has a fixed length of 30, whatever G_NumKOKI is. Empty slots are
            ' blanked by DoMakeXJIKUMOJI_ForGraph6.
            Loc_TaniMax = 30

            Loc_StartXval = 1
            '日計日間
        Else
            If G_Language = 0 Then
                ' The daily graph uses hours 0..23 as slots.
                Loc_StrTitle = "エコグラフ(日)（" & G_SelectY & "年" & G_SelectM & "月" & G_SelectD & "日）(" & G_SelectName & ")"
                Loc_StrMemori = "（時）"
            Else
                Loc_StrTitle = "EcoGraph(Dally)（" & G_SelectM & "/" & G_SelectD & "/" & G_SelectY & "）(" & G_SelectName & ")"
                Loc_StrMemori = "（Hour）"
            End If
            Loc_TaniMax = 23
            Loc_StartXval = 0
        End If

        ' The inclusive slot count, for example 31 for days 1..31 or 7 for weekdays 0..6. The
        ' per-slot width below is divided by it.
        Loc_PointNum = Loc_TaniMax - Loc_StartXval + 1


        ' For a 600×300 picture, the canvas is 600 - 100 = 500 wide and 300 - 40 = 260 high.
        Loc_CanbasX = SizeX - Loc_marginX * 2
        Loc_CanbasY = SizeY - Loc_marginY * 2
        ' 内枠、枠内部
        Loc_DrowX = Loc_CanbasX - Loc_PaddingX * 2
        ' The plot width removes 5 px of padding on each side, so the example gives DrowX 490 and
        ' DrowY 260.
        Loc_DrowY = Loc_CanbasY - Loc_PaddingY * 2

        'グラフ描画開始位置（左下）
        Loc_GlaphStartPointX = Loc_marginX + Loc_PaddingX
        ' The baseline is the bottom of the plot: 20 + 0 + 260 = 280 in the example. It is
        ' computed before the clamps below.
        Loc_GlaphStartPointY = Loc_marginY + Loc_PaddingY + Loc_DrowY


        ' The clamps keep the sizes and later divisors at least 1 when the picture box is smaller
        ' than the margins.
        If Loc_CanbasX < 1 Then Loc_CanbasX = 1
        If Loc_CanbasY < 1 Then Loc_CanbasY = 1
        If Loc_DrowX < 1 Then Loc_DrowX = 1
        If Loc_DrowY < 1 Then Loc_DrowY = 1

        'グラフ目安  自動倍率時は5割に設定だけど基本なので固定ね
        Loc_GlaphCatting = 5

        'グラフ目安最大値設定
        If Loc_BairituFlag = 1 Then
            ' Auto maximum: starts at 1, so all-zero data still gives a non-zero divisor, then
            ' takes the largest stacked total ataiY + ataiY2 (and ataiY3 + ataiY4 for type 4).
            ' CInt rounds to nearest, with ties going to the even number.
            Loc_MaxVal = 1

            For j = Loc_StartXval To Loc_TaniMax
                ' The test uses the unrounded double, but the stored value is CInt of it. For
                ' example, a total of 250.5 becomes 250.
                If Loc_MaxVal < ataiY(j) + ataiY2(j) Then Loc_MaxVal = CInt(ataiY(j) + ataiY2(j))
                If GraphType = 4 Then
                    If Loc_MaxVal < ataiY3(j) + ataiY4(j) Then Loc_MaxVal = CInt(ataiY3(j) + ataiY4(j))
                End If
            Next j
            ' Rounds up to the next step chosen by size, using Int, which floors. For example,
            ' 3420 falls in the >1000 band and becomes (3 + 1) × 1000 = 4000. An exact 500 falls
            ' in the >100 band and becomes 600. 80 becomes (0 + 1) × 100 = 100.
            If Loc_MaxVal > 10000 Then   '
                Loc_MaxVal = CInt(Int((Loc_MaxVal / 10000)) + 1) * 10000
            ElseIf Loc_MaxVal > 5000 Then   '
                Loc_MaxVal = CInt(Int((Loc_MaxVal / 5000)) + 1) * 5000
            ElseIf Loc_MaxVal > 1000 Then   '
                Loc_MaxVal = CInt(Int((Loc_MaxVal / 1000)) + 1) * 1000
            ElseIf Loc_MaxVal > 500 Then   '
                Loc_MaxVal = CInt(Int((Loc_MaxVal / 500)) + 1) * 500
            ElseIf Loc_MaxVal > 100 Then   '
                Loc_MaxVal = CInt(Int((Loc_MaxVal / 100)) + 1) * 100
            Else
                Loc_MaxVal = CInt(Int((Loc_MaxVal / 100)) + 1) * 100
            End If
        End If

        '１件あたりの幅と倍率の取得
        Loc_GlaphKankakuX = CInt(Math.Floor(Loc_DrowX / Loc_PointNum))
        ' Pixels per unit: 260 / 4000 = 0.065 in the example, so a value of 1000 is 65 px tall.
        Loc_GlaphKankakuY = Loc_DrowY / Loc_MaxVal

        Loc_GlaphPadding = 4
        ' The slot width is Floor(490 / 24) = 20 for hours, and removing 4 px of padding on each
        ' side leaves a bar 12 px wide.
        Loc_GlaphHaba = Loc_GlaphKankakuX - (Loc_GlaphPadding * 2)

        ' DoAdjustBARHABA's last branch returns Loc_GlaphHaba, which at this point equals the
        ' argument just assigned. So 12 stays 12, 20 is capped at 15, and 37 is halved to 18.
        Loc_GlaphHaba = DoAdjustBARHABA(Loc_GlaphHaba)

    End Sub

    ''' <summary>
    ''' 軸計算
    ''' </summary>
    ''' <param name="MyDeviceNo"></param>
    ''' <param name="SizeX">グラフのサイズ（枠）</param>
    ''' <param name="SizeY">グラフのサイズ（枠）</param>
    ''' <remarks></remarks>
    Private Sub DoMakeTitleEtc2(ByVal MyDeviceNo As Integer, _
                                ByVal SizeX As Integer, _
                                ByVal SizeY As Integer)
        '日付
        Loc_dSelectDate = DateTime.Parse(G_SelectY & "/" & G_SelectM & "/" & G_SelectD)
        ' Same layout logic as DoMakeTitleEtc, with Japanese titles only. For type 0 it also
        ' includes ataiY3 + ataiY4 in the maximum and halves the bar width for the side-by-side
        ' stacks in DrawGraphEco2.
        Loc_dSelectDate2 = Loc_dSelectDate.AddYears(-1)

        '縦軸マージン
        Loc_marginX = 50
        Loc_marginY = 20
        Loc_PaddingX = 5
        Loc_PaddingY = 0
        Dim i, j, k, l As Integer

        ' The branch ranges match DoMakeTitleEtc, so both drawers plot the same slots for a given
        ' type.
        If GraphType = 1 Then
            '日計週間（対象年月の最初の1週間）

            Loc_StrTitle = "エコグラフ(週)（" & G_SelectY & "年" & G_SelectM & "月　第" & DoGetWeekNum(Loc_dSelectDate).ToString & "週目）(" & G_SelectName & ")"
            Loc_StrMemori = "（日）"


            Loc_TaniMax = 6
            Loc_StartXval = 0

            '日計月間（対象年月の1ヶ月間）
        ElseIf GraphType = 2 Then
            Loc_StrTitle = "エコグラフ(月)（" & G_SelectY & "年" & G_SelectM & "月）(" & G_SelectName & ")"
            Loc_StrMemori = "（日）"
            Loc_StartXval = 1
            Loc_TaniMax = DateTime.DaysInMonth(Loc_dSelectDate.Year, Loc_dSelectDate.Month)
            '日計年間（対象年間）
        ElseIf GraphType = 3 Then
            Loc_StrTitle = "エコグラフ(年)（" & G_SelectY & "年）(" & G_SelectName & ")"
            Loc_StrMemori = "（月）"
            Loc_StartXval = 1
            Loc_TaniMax = 12
        ElseIf GraphType = 4 Then
            '対象年月　対象年月前年月比較（対象年月の比較）
            Loc_StrTitle = "エコグラフ(比較)（" & G_SelectY & "年" & G_SelectM & "月）(" & G_SelectName & ")"
            Loc_StrMemori = "（日）"
            Loc_StartXval = 1
            Loc_TaniMax = DateTime.DaysInMonth(Loc_dSelectDate.Year, Loc_dSelectDate.Month)
            '対象年月と前年月の月日数の多い方を採用
            If Loc_TaniMax < DateTime.DaysInMonth(Loc_dSelectDate2.Year, Loc_dSelectDate2.Month) Then
                Loc_TaniMax = DateTime.DaysInMonth(Loc_dSelectDate2.Year, Loc_dSelectDate2.Month)
            End If


        ElseIf GraphType = 5 Then
            '対象年月の月平均
            Exit Sub

        ElseIf GraphType = 6 Then
            ' The channel ranking uses the same fixed 30 slots as DoMakeTitleEtc.
            Loc_StrTitle = "エコグラフ(ＣＨ別月比較)（" & G_SelectY & "年" & G_SelectM & "月)"
            Loc_StrMemori = "（CH）"
            Loc_TaniMax = 30

            Loc_StartXval = 1
            '日計日間
        Else
            Loc_StrTitle = "エコグラフ(日)（" & G_SelectY & "年" & G_SelectM & "月" & G_SelectD & "日）(" & G_SelectName & ")"
            Loc_StrMemori = "（時）"
            Loc_TaniMax = 23
            Loc_StartXval = 0
        End If
        ' The slot count is computed the same way as in DoMakeTitleEtc.
        Loc_PointNum = Loc_TaniMax - Loc_StartXval + 1

        Loc_CanbasX = SizeX - Loc_marginX * 2
        Loc_CanbasY = SizeY - Loc_marginY * 2
        ' 内枠、枠内部
        Loc_DrowX = Loc_CanbasX - Loc_PaddingX * 2
        Loc_DrowY = Loc_CanbasY - Loc_PaddingY * 2

        'グラフ描画開始位置（左下）
        Loc_GlaphStartPointX = Loc_marginX + Loc_PaddingX
        Loc_GlaphStartPointY = Loc_marginY + Loc_PaddingY + Loc_DrowY


        If Loc_CanbasX < 1 Then Loc_CanbasX = 1
        If Loc_CanbasY < 1 Then Loc_CanbasY = 1
        If Loc_DrowX < 1 Then Loc_DrowX = 1
        If Loc_DrowY < 1 Then Loc_DrowY = 1

        'グラフ目安  自動倍率時は5割に設定
        Dim Catting As Integer = 5

        'グラフ目安最大値設定
        If Loc_BairituFlag = 1 Then
            Loc_MaxVal = 1

            For j = Loc_StartXval To Loc_TaniMax
                If Loc_MaxVal < ataiY(j) + ataiY2(j) Then Loc_MaxVal = CInt(ataiY(j) + ataiY2(j))
                ' Type 0 is included here because DrawGraphEco2 stacks ataiY3 + ataiY4 in the
                ' second bar, and that bar must fit under the top gridline too.
                If GraphType = 4 Or GraphType = 0 Then
                    If Loc_MaxVal < ataiY3(j) + ataiY4(j) Then Loc_MaxVal = CInt(ataiY3(j) + ataiY4(j))
                End If
            Next j
            If Loc_MaxVal > 10000 Then   '
                Loc_MaxVal = CInt(Int((Loc_MaxVal / 10000)) + 1) * 10000
            ElseIf Loc_MaxVal > 5000 Then   '
                Loc_MaxVal = CInt(Int((Loc_MaxVal / 5000)) + 1) * 5000
            ElseIf Loc_MaxVal > 1000 Then   '
                Loc_MaxVal = CInt(Int((Loc_MaxVal / 1000)) + 1) * 1000
            ElseIf Loc_MaxVal > 500 Then   '
                Loc_MaxVal = CInt(Int((Loc_MaxVal / 500)) + 1) * 500
            ElseIf Loc_MaxVal > 100 Then   '
                Loc_MaxVal = CInt(Int((Loc_MaxVal / 100)) + 1) * 100
            Else
                Loc_MaxVal = CInt(Int((Loc_MaxVal / 100)) + 1) * 100
            End If
        End If

        '１件あたりの幅と倍率の取得
        Loc_GlaphKankakuX = CInt(Math.Floor(Loc_DrowX / Loc_PointNum))
        Loc_GlaphKankakuY = Loc_DrowY / Loc_MaxVal

        Loc_GlaphPadding = 4
        Loc_GlaphHaba = Loc_GlaphKankakuX - (Loc_GlaphPadding * 2)

        Loc_GlaphHaba = DoAdjustBARHABA(Loc_GlaphHaba)
        ' CInt rounds halves to even. A 13 px width gives 6.5, which becomes 6, so two bars take
        ' 12 px of the slot.
        If GraphType = 0 Then Loc_GlaphHaba = CInt(Loc_GlaphHaba / 2)

    End Sub

    ''' <summary>
    ''' Limits bar width: over 30 is halved with integer division (37 gives 18), 16 to 30 is capped
    ''' at C_BAR_HABA_MAX, which is 15, and anything else returns the current Loc_GlaphHaba field.
    ''' </summary>
    Private Function DoAdjustBARHABA(ByVal intHABA As Integer) As Integer
        ' Integer division \ drops the remainder, so an odd width such as 31 gives 15.
        If intHABA > 30 Then
            Return intHABA \ 2
        ElseIf intHABA > C_BAR_HABA_MAX Then
            Return C_BAR_HABA_MAX
        Else
            Return Loc_GlaphHaba
        End If
    End Function

    ''' <summary>
    ''' ParamArray lets each drawer pass any number of GDI objects in one call. Nothing entries are
    ''' skipped, so a partly built list can be passed.
    ''' </summary>
    Private Sub DoDisposeAll(ByVal ParamArray items() As IDisposable)
        For Each item As IDisposable In items
            ' Each object is disposed in the order given. A Dispose call that throws stops
            ' disposal of the objects after it.
            If item IsNot Nothing Then item.Dispose()
        Next
    End Sub


    ''' <summary>
    ''' 温度グラフ
    ''' </summary>
    ''' <param name="MyDeviceNo"></param>
    ''' <param name="pict">表示対象のPictureBox</param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Sub DrowGlaphEcoTemp(ByVal MyDeviceNo As Integer, _
                                ByRef pict As PictureBox, _
                                ByRef e As System.Windows.Forms.PaintEventArgs)
        ' Draws the hourly temperature graph: four narrow bars per hour from ataiY..ataiY4 (filled
        ' by DoMakeEcoGlaphDataTemp), on an axis that can go below zero. All layout is held in
        ' locals, so it neither reads nor changes the Loc_* fields used by the eco drawers.
        Dim i, k, j, y As Integer
        Dim MojiRetu As String
        Dim x1, y1 As Integer
        Dim y12, y22, y32, y42 As Integer
        Dim y12m, y22m, y32m, y42m As Integer

        '------------------------------------------------------------
        '追加５月１０日
        Dim MaxVal As Integer = 10           '目盛最大 (上)
        ' The minimum starts at 0, so it drops below zero only when some series value is negative
        ' before rounding.
        Dim GlaphTempMinNum As Integer = 0   'マイナスの時の目盛最小 (下）
        ' Total span from the lowest to the highest tick. The Y scale is DrowY divided by this
        ' span.
        Dim GlaphTempMaxNum As Integer = 0   '目盛全体の幅
        '------------------------------------------------------------

        'X座標設定
        Dim TaniMax As Integer = 23
        Dim StartXval As Integer = 0

        Dim SizeX As Integer = pict.Width
        Dim SizeY As Integer = pict.Height
        Dim OffsetX As Integer = 0
        Dim OffsetY As Integer = 0

        '軸サイズ計算
        Dim TOUTAL_margX As Integer = 50
        Dim TOUTAL_margY As Integer = 20
        Dim TOUTAL_PadX As Integer = 5
        Dim TOUTAL_PadY As Integer = 0

        ' 全体枠(外枠)
        Dim CanbasX As Integer = SizeX - (TOUTAL_margX * 2)
        Dim CanbasY As Integer = SizeY - (TOUTAL_margY * 2)
        ' 内枠、枠内部
        Dim DrowX As Integer = CanbasX - (TOUTAL_PadX * 2)
        Dim DrowY As Integer = CanbasY - (TOUTAL_PadY * 2)

        'グラフ描画開始位置（左下）
        Dim GlaphStartPointX As Integer = TOUTAL_margX + TOUTAL_PadX
        ' The baseline starts at the plot bottom and is moved up later by the size of the negative
        ' range.
        Dim GlaphStartPointY As Integer = TOUTAL_margY + TOUTAL_PadY + DrowY
        ' Keeps the plot bottom for the hour labels, so they stay under the frame after the zero
        ' line is moved up.
        Dim GlaphStartPointY_M As Integer = TOUTAL_margY + TOUTAL_PadY + DrowY

        Dim PointNum As Integer = TaniMax - StartXval + 1
        Dim BairituFlag As Integer = 1    '1なら自動計算

        Dim MojiFont As New Font("MSゴシック", 8)
        Dim CanvasBrush As New SolidBrush(G_bBackColoer) '背景
        Dim GlaphCanvasBrush As New SolidBrush(G_bGlaphBackColoer) '背景

        Dim GlaphBarBrush1 As New SolidBrush(G_bBarColoer)
        Dim GlaphBarBrush2 As New SolidBrush(G_bBarColoer2)
        Dim KijunPen As New Pen(G_bKijunBarColoer)
        Dim MojiBrush As New SolidBrush(G_bStringColoer)
        Dim sf As New StringFormat

        Dim tmpStr As String = ""
        Dim TitleStr As String = ""
        Dim tmpdate As DateTime

        '以下タイトル設定
        tmpdate = DateTime.Parse(G_SelectY & "/" & G_SelectM & "/" & G_SelectD)

        ' The title and the hour unit are fixed Japanese text. G_Language is not consulted here.
        TitleStr = "温度グラフ（" & G_SelectY & "年" & G_SelectM & "月" & G_SelectD & "日）(" & G_SelectName & ")"
        tmpStr = "（時）"
        TaniMax = 23
        StartXval = 0
        PointNum = TaniMax - StartXval + 1

        ' The clamps keep the plot sizes at least 1 before they are used as divisors.
        If CanbasX < 1 Then CanbasX = 1
        If CanbasY < 1 Then CanbasY = 1
        If DrowX < 1 Then DrowX = 1
        If DrowY < 1 Then DrowY = 1

        'グラフ目安  自動倍率時は5割に設定だけど基本なので固定ね
        Dim Catting As Integer = 5

        'グラフ目安最大値設定
        If BairituFlag = 1 Then
            ' Scans all four series for the highest value, starting from 1. Negative values take
            ' part only in the minimum scan below.
            MaxVal = 1

            For j = StartXval To TaniMax

                ' CInt rounds to nearest with ties to even, so 22.5 stores 22.
                If MaxVal < ataiY(j) Then MaxVal = CInt(ataiY(j))
                If MaxVal < ataiY2(j) Then MaxVal = CInt(ataiY2(j))
                If MaxVal < ataiY3(j) Then MaxVal = CInt(ataiY3(j))
                If MaxVal < ataiY4(j) Then MaxVal = CInt(ataiY4(j))

                'マイナス
                If GlaphTempMinNum > ataiY(j) Then GlaphTempMinNum = CInt(ataiY(j))
                ' Each series lowers the minimum only when it is below the current minimum, which
                ' starts at 0.
                If GlaphTempMinNum > ataiY2(j) Then GlaphTempMinNum = CInt(ataiY2(j))
                If GlaphTempMinNum > ataiY3(j) Then GlaphTempMinNum = CInt(ataiY3(j))
                If GlaphTempMinNum > ataiY4(j) Then GlaphTempMinNum = CInt(ataiY4(j))

            Next j

            ' Rounds the maximum up by size band. For example, 23 becomes (Int(2.3) + 1) × 10 =
            ' 30, 37 becomes 40, and 620 becomes (1 + 1) × 500 = 1000.
            If MaxVal > 1000 Then   '
                MaxVal = CInt(Int((MaxVal / 1000)) + 1) * 1000
            ElseIf MaxVal > 500 Then   '
                MaxVal = CInt(Int((MaxVal / 500)) + 1) * 500
            ElseIf MaxVal > 100 Then   '
                MaxVal = CInt(Int((MaxVal / 100)) + 1) * 100
            ElseIf MaxVal > 50 Then   '
                MaxVal = CInt(Int((MaxVal / 50)) + 1) * 50
            Else
                MaxVal = CInt(Int((MaxVal / 10)) + 1) * 10
            End If

            '下
            If GlaphTempMinNum > 0 Then
                ' Only reachable if the minimum were above 0. The scan above starts it at 0, so
                ' auto mode never takes this branch.
                GlaphTempMinNum = 0
            ElseIf GlaphTempMinNum < -1000 Then   '
                GlaphTempMinNum = CInt(Int((GlaphTempMinNum / 1000)) - 1) * 1000
            ElseIf GlaphTempMinNum < -500 Then   '
                GlaphTempMinNum = CInt(Int((GlaphTempMinNum / 500)) - 1) * 500
            ElseIf GlaphTempMinNum < -100 Then   '
                GlaphTempMinNum = CInt(Int((GlaphTempMinNum / 100)) - 1) * 100
            ElseIf GlaphTempMinNum < -50 Then   '
                GlaphTempMinNum = CInt(Int((GlaphTempMinNum / 100)) - 1) * 50
            Else
                ' Int floors toward negative infinity. -3 becomes (Int(-0.3) - 1) × 10 = -20. With
                ' no negative data the minimum is 0, which becomes (0 - 1) × 10 = -10, so the axis
                ' always extends at least 10 below zero.
                GlaphTempMinNum = CInt(Int((GlaphTempMinNum / 10)) - 1) * 10
            End If

        End If

        ' The span counts both sides of zero. For example, a max of 30 and a min of -20 give 50
        ' units.
        GlaphTempMaxNum = MaxVal + Math.Abs(GlaphTempMinNum)

        Dim GlaphKankakuX As Integer, GlaphKankakuY As Double
        '１件あたりの幅と倍率の取得
        GlaphKankakuX = CInt(Math.Floor(DrowX / PointNum))
        ' Pixels per degree. With DrowY 260 and a span of 50 this is 5.2.
        GlaphKankakuY = DrowY / GlaphTempMaxNum


        Dim GlaphPadding As Integer = 4
        ' Each of the four bars gets a quarter of the padded slot: a 20 px slot gives (20 - 8) / 4
        ' = 3 px. After this, the zero line is raised by |min| × scale, for example 280 - 20 × 5.2
        ' = 176.
        Dim GlaphHaba1 As Integer = CInt((GlaphKankakuX - (GlaphPadding * 2)) / 4)

        'マイナス分だけ基準線を上げる
        GlaphStartPointY = CInt(GlaphStartPointY + GlaphKankakuY * GlaphTempMinNum)

        'グラフ用枠作成開始
        e.Graphics.FillRectangle(CanvasBrush, OffsetX, OffsetY, SizeX, SizeY)
        ' The frame still covers the whole canvas. Only the zero line and the bars shift for
        ' negative values.
        e.Graphics.FillRectangle(GlaphCanvasBrush, OffsetX + TOUTAL_margX, OffsetY + TOUTAL_margY, CanbasX, CanbasY)

        '*************単位****************
        MojiRetu = tmpStr
        ' The X unit text sits at the canvas corner, as in the eco drawers.
        e.Graphics.DrawString(MojiRetu, MojiFont, MojiBrush, OffsetX + TOUTAL_margX + CanbasX, OffsetY + TOUTAL_margY + CanbasY, sf)

        '*************単位（℃）****************
        MojiRetu = "（℃）"
        Dim sz As SizeF = e.Graphics.MeasureString(MojiRetu, MojiFont)
        e.Graphics.DrawString(MojiRetu, MojiFont, MojiBrush, OffsetX + TOUTAL_margX, OffsetY + TOUTAL_margY - sz.Height, sf)

        '*************タイトル****************
        MojiRetu = TitleStr
        sz = e.Graphics.MeasureString(MojiRetu, MojiFont)
        e.Graphics.DrawString(MojiRetu, MojiFont, MojiBrush, SizeX / 2 - sz.Width / 2, OffsetY + TOUTAL_margY - sz.Height, sf)



        '温度目盛値
        For i = 0 To Catting Step 1
            ' Positive ticks divide the maximum into five steps. A max of 30 gives 0, 6, 12, 18,
            ' 24 and 30, measured up from the raised zero line.
            y = CInt(MaxVal / Catting * i)
            MojiRetu = y.ToString

            Dim sz2 As SizeF = e.Graphics.MeasureString(MojiRetu, MojiFont)

            x1 = CInt((TOUTAL_margX - sz2.Width))
            y1 = CInt(GlaphStartPointY - Math.Floor(y * GlaphKankakuY))

            e.Graphics.DrawString(MojiRetu, MojiFont, MojiBrush, x1, y1 - sz2.Height / 2, sf)
            ' These gridlines use the pen's default solid style. This method never sets it to
            ' dashed.
            e.Graphics.DrawLine(KijunPen, TOUTAL_margX, y1, TOUTAL_margX + CanbasX, y1)
        Next i

        'マイナス用目盛　下
        If GlaphTempMinNum < 0 Then
            For i = 0 To 4 Step 1
                ' Negative ticks divide the minimum into four steps. -20 gives 0, -5, -10, -15 and
                ' -20. A negative tick value makes Floor(y × scale) negative, which places the
                ' line below the zero line.
                y = CInt(GlaphTempMinNum / 4 * i)
                MojiRetu = y.ToString

                Dim sz2 As SizeF = e.Graphics.MeasureString(MojiRetu, MojiFont)

                x1 = CInt((TOUTAL_margX - sz2.Width))
                ' The zero tick is drawn by both loops at the same Y, so it shows twice on the
                ' same line.
                y1 = CInt(GlaphStartPointY - Math.Floor(y * GlaphKankakuY))

                e.Graphics.DrawString(MojiRetu, MojiFont, MojiBrush, x1, y1 - sz2.Height / 2, sf)
                e.Graphics.DrawLine(KijunPen, TOUTAL_margX, y1, TOUTAL_margX + CanbasX, y1)
            Next i
        End If

        ' Always 24 hourly slots, 0..23, from the locals set above.
        For k = StartXval To TaniMax
            'X計算
            x1 = GlaphStartPointX + GlaphKankakuX * (k - StartXval) + GlaphPadding

            ' Heights keep their sign. Negative temperatures give negative pixel heights, which
            ' the code below turns into downward bars.
            y12 = CInt(Math.Floor(ataiY(k) * GlaphKankakuY))
            y22 = CInt(Math.Floor(ataiY2(k) * GlaphKankakuY))

            y32 = CInt(Math.Floor(ataiY3(k) * GlaphKankakuY))
            y42 = CInt(Math.Floor(ataiY4(k) * GlaphKankakuY))
            MojiRetu = ""
            MojiRetu = Format(k, "")

            'マイナスは基準線から下に描く
            If y12 < 0 Then
                ' A negative bar's top edge is placed on the zero line and Math.Abs gives its
                ' height, so it extends downward. For example, h = -15 draws from the zero line to
                ' 15 px below it.
                y12m = 0
            Else
                y12m = y12
            End If
            If y22 < 0 Then
                y22m = 0
            Else
                y22m = y22
            End If
            If y32 < 0 Then
                y32m = 0
            Else
                y32m = y32
            End If
            If y42 < 0 Then
                y42m = 0
            Else
                y42m = y42
            End If


            ' The four series sit side by side at x1, x1+w, x1+2w and x1+3w, all filled with
            ' GlaphBarBrush1, so they are told apart only by position.
            e.Graphics.FillRectangle(GlaphBarBrush1, x1 + GlaphHaba1 * 0, GlaphStartPointY - y12m, GlaphHaba1, Math.Abs(y12))
            e.Graphics.DrawRectangle(KijunPen, x1 + GlaphHaba1 * 0, GlaphStartPointY - y12m, GlaphHaba1, Math.Abs(y12))

            e.Graphics.FillRectangle(GlaphBarBrush1, x1 + GlaphHaba1 * 1, GlaphStartPointY - y22m, GlaphHaba1, Math.Abs(y22))
            e.Graphics.DrawRectangle(KijunPen, x1 + GlaphHaba1 * 1, GlaphStartPointY - y22m, GlaphHaba1, Math.Abs(y22))

            e.Graphics.FillRectangle(GlaphBarBrush1, x1 + GlaphHaba1 * 2, GlaphStartPointY - y32m, GlaphHaba1, Math.Abs(y32))
            e.Graphics.DrawRectangle(KijunPen, x1 + GlaphHaba1 * 2, GlaphStartPointY - y32m, GlaphHaba1, Math.Abs(y32))

            e.Graphics.FillRectangle(GlaphBarBrush1, x1 + GlaphHaba1 * 3, GlaphStartPointY - y42m, GlaphHaba1, Math.Abs(y42))
            e.Graphics.DrawRectangle(KijunPen, x1 + GlaphHaba1 * 3, GlaphStartPointY - y42m, GlaphHaba1, Math.Abs(y42))

            ' Hour labels use the unshifted plot bottom, not the raised zero line.
            e.Graphics.DrawString(MojiRetu, MojiFont, MojiBrush, x1 - 2, GlaphStartPointY_M, sf)
        Next k

        ' GlaphBarBrush2 is created and released here, though the bars use only GlaphBarBrush1.
        DoDisposeAll(MojiFont, CanvasBrush, GlaphCanvasBrush, GlaphBarBrush1, GlaphBarBrush2, KijunPen, MojiBrush, sf)
    End Sub

    Public Sub DoMakeEcoGraphData()
        ' Fills ataiY/ataiY2 with hourly totals (slots 0..23) for the selected day, adding
        ' together both half-hours of each hour from the two global per-channel tables.
        Dim tmpdate As DateTime
        Dim iWork1, iWork2 As Double
        Dim k As Integer
        Dim j As Integer
        Dim i As Integer

        ' The date is parsed from the selected strings and then passed to DoECReadDate.
        tmpdate = DateTime.Parse(G_SelectY & "/" & G_SelectM & "/" & G_SelectD)

        ' DoECReadDate runs before the loops, so the tables below are read after it has been
        ' called for the selected day.
        DoECReadDate(tmpdate)
        'エコグラフの計算

        For k = 0 To 23 '時間（0時スタート)
            iWork1 = 0
            iWork2 = 0

            For j = 1 To 2 '30分単位(0,30）

                ' The selection level decides which channels are added: 0 sums channels 1..99, 1
                ' sums the group members, 2 uses one channel. Any other level leaves both totals
                ' at 0.
                If G_SelectLevel = 0 Then
                    For i = 1 To C_ATAIMax '0の時は合計
                        ' Month and day come from Val of the selected strings. Val returns 0 when
                        ' a string has no leading number, which would index month or day 0.
                        iWork1 = iWork1 + G_EcoShiyouDenryokuVal(i, CInt(Val(G_SelectM)), CInt(Val(G_SelectD)), k, j)
                        iWork2 = iWork2 + G_EcoSeigyoDenryokuVal(i, CInt(Val(G_SelectM)), CInt(Val(G_SelectD)), k, j)
                    Next i

                ElseIf G_SelectLevel = 1 Then
                    'グループの時は現在のグループ合計
                    For i = 1 To G_GroupChCount(G_SelectNo)
                        ' Group members are looked up through G_GroupCh, so a channel listed twice
                        ' in the group is counted twice.
                        iWork1 = iWork1 + G_EcoShiyouDenryokuVal(G_GroupCh(G_SelectNo, i), CInt(Val(G_SelectM)), CInt(Val(G_SelectD)), k, j)
                        iWork2 = iWork2 + G_EcoSeigyoDenryokuVal(G_GroupCh(G_SelectNo, i), CInt(Val(G_SelectM)), CInt(Val(G_SelectD)), k, j)
                    Next i

                ElseIf G_SelectLevel = 2 Then
                    'CHの時は現在のCH
                    iWork1 = iWork1 + G_EcoShiyouDenryokuVal(G_SelectNo, CInt(Val(G_SelectM)), CInt(Val(G_SelectD)), k, j)
                    ' Level 2 reads one channel per half-hour, giving two readings per hour.
                    iWork2 = iWork2 + G_EcoSeigyoDenryokuVal(G_SelectNo, CInt(Val(G_SelectM)), CInt(Val(G_SelectD)), k, j)
                End If
            Next j

            ' Slot k is the hour. Both half-hours have been added into it.
            ataiY(k) = iWork1
            ataiY2(k) = iWork2
        Next k
    End Sub

    Public Sub DoMakeEcoGraphData2()
        ' Like DoMakeEcoGraphData, but keeps the half-hours apart: the :00 half goes to
        ' ataiY/ataiY2 and the :30 half to ataiY3/ataiY4, for the type-0 side-by-side stacks.
        Dim tmpdate As DateTime
        Dim iWork1, iWork2 As Double
        Dim k, j, i As Integer
        tmpdate = DateTime.Parse(G_SelectY & "/" & G_SelectM & "/" & G_SelectD)
        DoECReadDate(tmpdate)
        'エコグラフの計算
        For k = 0 To 23 '時間（0時スタート)
            For j = 1 To 2 '30分単位(0,30）
                ' The totals are reset inside the half-hour loop, so each half is stored on its
                ' own instead of adding up into the hour.
                iWork1 = 0
                iWork2 = 0

                If G_SelectLevel = 0 Then
                    For i = 1 To C_ATAIMax '0の時は合計
                        iWork1 = iWork1 + G_EcoShiyouDenryokuVal(i, CInt(Val(G_SelectM)), CInt(Val(G_SelectD)), k, j)
                        iWork2 = iWork2 + G_EcoSeigyoDenryokuVal(i, CInt(Val(G_SelectM)), CInt(Val(G_SelectD)), k, j)
                    Next i
                ElseIf G_SelectLevel = 1 Then
                    'グループの時は現在のグループ合計
                    For i = 1 To G_GroupChCount(G_SelectNo)
                        iWork1 = iWork1 + G_EcoShiyouDenryokuVal(G_GroupCh(G_SelectNo, i), CInt(Val(G_SelectM)), CInt(Val(G_SelectD)), k, j)
                        iWork2 = iWork2 + G_EcoSeigyoDenryokuVal(G_GroupCh(G_SelectNo, i), CInt(Val(G_SelectM)), CInt(Val(G_SelectD)), k, j)
                    Next i

                ElseIf G_SelectLevel = 2 Then
                    'CHの時は現在のCH
                    iWork1 = iWork1 + G_EcoShiyouDenryokuVal(G_SelectNo, CInt(Val(G_SelectM)), CInt(Val(G_SelectD)), k, j)
                    iWork2 = iWork2 + G_EcoSeigyoDenryokuVal(G_SelectNo, CInt(Val(G_SelectM)), CInt(Val(G_SelectD)), k, j)
                End If

                ' j is always 1 or 2 here. The :00 totals go to the first pair and the :30 totals
                ' to the second.
                If j = 1 Then
                    ataiY(k) = iWork1
                    ataiY2(k) = iWork2
                ElseIf j = 2 Then
                    ataiY3(k) = iWork1
                    ataiY4(k) = iWork2
                End If
            Next j
        Next k
    End Sub

    '日計週間（対象年月の最初の1週間）
    Public Sub DoMakeEcoGlaphDataWeek()
        ' Weekly eco totals: slot k (0..6) holds the whole-day sum for the week's start date plus
        ' k days.
        Dim tmpdate As DateTime
        Dim tmpdate2 As DateTime
        Dim iWork1, iWork2 As Double
        Dim k, j, i, m As Integer

        tmpdate = DateTime.Parse(G_SelectY & "/" & G_SelectM & "/" & G_SelectD)
        ' DoGetWeekHeadDate gives the first day of the week holding the selected date. The seven
        ' days can cross into the next month or year.
        tmpdate2 = DoGetWeekHeadDate(tmpdate)

        'エコグラフの計算
        For k = 0 To 6 '0から一週間
            ' Month and day for the table lookups come from this date, not from the selected
            ' strings, so days in a neighbouring month are indexed correctly.
            tmpdate = tmpdate2.AddDays(k)
            iWork1 = 0
            iWork2 = 0

            ' DoECReadDate is called once for each of the seven dates before that date's values
            ' are read.
            DoECReadDate(tmpdate)
            For j = 0 To 23 '時間（0時スタート)
                For i = 1 To 2 '30分単位(0,30）
                    If G_SelectLevel = 0 Then
                        For m = 1 To C_ATAIMax '0の時は合計
                            iWork1 = iWork1 + G_EcoShiyouDenryokuVal(m, tmpdate.Month, tmpdate.Day, j, i)
                            iWork2 = iWork2 + G_EcoSeigyoDenryokuVal(m, tmpdate.Month, tmpdate.Day, j, i)
                        Next m

                    ElseIf G_SelectLevel = 1 Then
                        'グループの時は現在のグループ合計
                        For m = 1 To G_GroupChCount(G_SelectNo)
                            iWork1 = iWork1 + G_EcoShiyouDenryokuVal(G_GroupCh(G_SelectNo, m), tmpdate.Month, tmpdate.Day, j, i)
                            iWork2 = iWork2 + G_EcoSeigyoDenryokuVal(G_GroupCh(G_SelectNo, m), tmpdate.Month, tmpdate.Day, j, i)
                        Next m

                    ElseIf G_SelectLevel = 2 Then
                        'CHの時は現在のCH
                        iWork1 = iWork1 + G_EcoShiyouDenryokuVal(G_SelectNo, tmpdate.Month, tmpdate.Day, j, i)
                        iWork2 = iWork2 + G_EcoSeigyoDenryokuVal(G_SelectNo, tmpdate.Month, tmpdate.Day, j, i)
                    End If
                Next i
            Next j
            ' Each slot holds the sum of 48 half-hours across the selected channels.
            ataiY(k) = iWork1
            ataiY2(k) = iWork2

        Next k


    End Sub

    '日計月間（対象年月の1ヶ月間）
    Public Sub DoMakeEcoGlaphDataMonth()
        ' Monthly eco totals: ataiY(d)/ataiY2(d) hold the whole-day sums for day d of the selected
        ' month, indexed by day of the month with slot 0 unused.
        Dim NumOfMonth As Integer '指定月の日数
        Dim iWork1, iWork2 As Double
        Dim k, j, i, m As Integer
        Dim tmpdate1 As DateTime
        Dim tmpdate2 As DateTime

        tmpdate1 = DateTime.Parse(G_SelectY & "/" & G_SelectM & "/" & G_SelectD)
        ' The loop ends at the real month length, so slots above it keep whatever an earlier
        ' loader left there.
        NumOfMonth = DateTime.DaysInMonth(tmpdate1.Year, tmpdate1.Month)

        For k = 1 To NumOfMonth
            ' The date is rebuilt with a two-digit day for each day of the month and passed to
            ' DoECReadDate before its values are read.
            tmpdate2 = DateTime.Parse(tmpdate1.Year.ToString & "/" & tmpdate1.Month.ToString & "/" & Format(k, "00"))
            DoECReadDate(tmpdate2)
            iWork1 = 0
            iWork2 = 0

            For j = 0 To 23 '時間（0時スタート)
                For i = 1 To 2 '30分単位(0,30）
                    If G_SelectLevel = 0 Then

                        For m = 1 To C_ATAIMax '0の時は合計
                            iWork1 = iWork1 + G_EcoShiyouDenryokuVal(m, tmpdate2.Month, tmpdate2.Day, j, i)
                            iWork2 = iWork2 + G_EcoSeigyoDenryokuVal(m, tmpdate2.Month, tmpdate2.Day, j, i)
                        Next m
                    ElseIf G_SelectLevel = 1 Then
                        'グループの時は現在のグループ合計
                        For m = 1 To G_GroupChCount(G_SelectNo)
                            iWork1 = iWork1 + G_EcoShiyouDenryokuVal(G_GroupCh(G_SelectNo, m), tmpdate2.Month, tmpdate2.Day, j, i)
                            iWork2 = iWork2 + G_EcoSeigyoDenryokuVal(G_GroupCh(G_SelectNo, m), tmpdate2.Month, tmpdate2.Day, j, i)
                        Next m
                    ElseIf G_SelectLevel = 2 Then
                        'CHの時は現在のCH
                        iWork1 = iWork1 + G_EcoShiyouDenryokuVal(G_SelectNo, tmpdate2.Month, tmpdate2.Day, j, i)
                        iWork2 = iWork2 + G_EcoSeigyoDenryokuVal(G_SelectNo, tmpdate2.Month, tmpdate2.Day, j, i)
                    End If
                Next i
            Next j

            ' Slot k is the day of the month. DoMakeTitleEtc's type-2 range 1..DaysInMonth matches
            ' it.
            ataiY(k) = iWork1
            ataiY2(k) = iWork2
        Next k
    End Sub

    '日計年間（対象年間月単位）
    Public Sub DoMakeEcoGlaphDataYear()
        ' Yearly eco totals: ataiY(m)/ataiY2(m) sum every half-hour of every day of month m in the
        ' selected year.
        Dim NumOfMonth As Integer
        Dim iWork1, iWork2 As Double
        Dim k, j, i, m, n As Integer

        Dim tmpdate1 As DateTime
        Dim tmpdate2 As DateTime


        tmpdate1 = DateTime.Parse(G_SelectY & "/" & G_SelectM & "/" & G_SelectD)

        For k = 1 To 12
            ' Each month's own length is used, so February gets 28 or 29 days.
            NumOfMonth = DateTime.DaysInMonth(tmpdate1.Year, k)
            iWork1 = 0
            iWork2 = 0
            For i = 1 To NumOfMonth
                ' The date is built with two-digit month and day. A selected year that does not
                ' parse throws here.
                tmpdate2 = DateTime.Parse(tmpdate1.Year.ToString & "/" & k.ToString("00") & "/" & i.ToString("00"))


                ' The read call depends on the level: level 0 uses DoECReadDate, level 1 calls
                ' DoECReadDateCh once per group member, and level 2 calls it for the one selected
                ' channel.
                If G_SelectLevel = 0 Then
                    DoECReadDate(tmpdate2)
                ElseIf G_SelectLevel = 1 Then
                    'グループの時は現在のグループ合計
                    For m = 1 To G_GroupChCount(G_SelectNo)
                        DoECReadDateCh(tmpdate2, G_GroupCh(G_SelectNo, m))
                    Next m
                ElseIf G_SelectLevel = 2 Then
                    'CHの時は現在のCH
                    DoECReadDateCh(tmpdate2, G_SelectNo)
                End If


                ' The summing rules match the daily loaders, applied to every day of the month.
                For j = 0 To 23 '時間（0時スタート)
                    For n = 1 To 2 '30分単位(0,30）
                        If G_SelectLevel = 0 Then
                            For m = 1 To C_ATAIMax '0の時は合計
                                iWork1 = iWork1 + G_EcoShiyouDenryokuVal(m, tmpdate2.Month, tmpdate2.Day, j, n)
                                iWork2 = iWork2 + G_EcoSeigyoDenryokuVal(m, tmpdate2.Month, tmpdate2.Day, j, n)
                            Next m
                        ElseIf G_SelectLevel = 1 Then
                            'グループの時は現在のグループ合計
                            For m = 1 To G_GroupChCount(G_SelectNo)
                                iWork1 = iWork1 + G_EcoShiyouDenryokuVal(G_GroupCh(G_SelectNo, m), tmpdate2.Month, tmpdate2.Day, j, n)
                                iWork2 = iWork2 + G_EcoSeigyoDenryokuVal(G_GroupCh(G_SelectNo, m), tmpdate2.Month, tmpdate2.Day, j, n)
                            Next m
                        ElseIf G_SelectLevel = 2 Then
                            'CHの時は現在のCH
                            iWork1 = iWork1 + G_EcoShiyouDenryokuVal(G_SelectNo, tmpdate2.Month, tmpdate2.Day, j, n)
                            iWork2 = iWork2 + G_EcoSeigyoDenryokuVal(G_SelectNo, tmpdate2.Month, tmpdate2.Day, j, n)
                        End If
                    Next n
                Next j

            Next i
            ' The totals were reset per month, not per day, so each slot holds the whole month.
            ataiY(k) = iWork1
            ataiY2(k) = iWork2

        Next k

    End Sub

    '日計月間比較（対象年月の比較）
    Public Sub DoMakeEcoGraphDataMonthCompare(ByVal intYear As Integer, ByVal intMonth As Integer)
        ' Ranks channels by monthly usage: each channel's totals for the given month go into
        ' ataiY/ataiY2, its number goes into ataiY3, and the slots are then sorted so the largest
        ' combined usage comes first.
        Dim tmpdate As Date
        Dim tmpdate2 As Date
        Dim HiAtaiY3, HiAtaiY4 As Double
        Dim NumOfMonth As Integer '指定月の日数
        Dim iWork1, iWork2 As Double
        Dim k, j, i, m, n As Integer


        ' Uses the year and month passed in, not the selected globals.
        tmpdate = DateTime.Parse(intYear & "/" & intMonth & "/01")
        NumOfMonth = DateTime.DaysInMonth(intYear, intMonth)


        'ソートする為に余分に初期化
        For k = 1 To C_ATAIMax

            ' Slots 1..99 are cleared first, so slots above G_NumKOKI read as 0 and get blank
            ' labels. Slot 0 is not cleared.
            ataiY(k) = 0
            ataiY2(k) = 0
            ataiY3(k) = 0
        Next k

        ' One pass per channel 1..G_NumKOKI. The slot index is the channel number until the sort
        ' below.
        For k = 1 To G_NumKOKI
            'k = 指定ch

            iWork1 = 0
            iWork2 = 0
            For i = 1 To NumOfMonth
                tmpdate2 = DateTime.Parse(tmpdate.Year.ToString & "/" & intMonth.ToString("00") & "/" & i.ToString("00"))
                ' DoECReadDateCh is called for this channel and day before its half-hours are
                ' added.
                DoECReadDateCh(tmpdate2, k)


                For j = 0 To 23 '時間（0時スタート)
                    For n = 1 To 2 '30分単位(0,30）
                        iWork1 = iWork1 + G_EcoShiyouDenryokuVal(k, tmpdate2.Month, tmpdate2.Day, j, n)
                        iWork2 = iWork2 + G_EcoSeigyoDenryokuVal(k, tmpdate2.Month, tmpdate2.Day, j, n)
                    Next n
                Next j

            Next i

            ataiY(k) = iWork1
            ataiY2(k) = iWork2
            ' Storing the channel number next to its values lets the sort carry the number along,
            ' so labels still name the right channel after reordering.
            ataiY3(k) = k
        Next k


        'ソート
        For k = 1 To G_NumKOKI - 1
            ' Exchange sort in descending order: each later slot whose total beats slot k is
            ' swapped into k. For example, totals ch1 = 5 and ch2 = 9 are swapped, giving
            ' ataiY3(1) = 2.
            For m = k + 1 To G_NumKOKI
                ' Compares combined usage ataiY + ataiY2. All three arrays are swapped together so
                ' each slot's values stay with their channel number.
                If ataiY(k) + ataiY2(k) < ataiY(m) + ataiY2(m) Then
                    HiAtaiY3 = ataiY(k)
                    ataiY(k) = ataiY(m)
                    ataiY(m) = HiAtaiY3

                    HiAtaiY4 = ataiY2(k)
                    ataiY2(k) = ataiY2(m)
                    ataiY2(m) = HiAtaiY4

                    HiAtaiY4 = ataiY3(k)
                    ataiY3(k) = ataiY3(m)
                    ataiY3(m) = HiAtaiY4

                End If
            Next m
        Next k

    End Sub

    '日計月間前年比較（対象前年月の対象月比較）
    Public Sub DoMakeEcoGlaphDataLastYearMonth()
        ' Fills ataiY3/ataiY4 with daily totals for the same month one year earlier, using the *LY
        ' tables. With DoMakeEcoGlaphDataMonth this gives the type-4 comparison.
        Dim NumOfMonth As Integer '指定月の日数
        Dim iWork1, iWork2 As Double
        Dim k, j, i, m As Integer
        Dim tmpdate1 As DateTime
        Dim tmpdate2 As DateTime
        Dim tmpdate3 As DateTime

        tmpdate2 = DateTime.Parse(G_SelectY & "/" & G_SelectM & "/" & G_SelectD)
        ' AddYears(-1) keeps the month. Its length may differ from this year's, which is why
        ' DoMakeTitleEtc takes the longer of the two.
        tmpdate1 = tmpdate2.AddYears(-1)

        NumOfMonth = DateTime.DaysInMonth(tmpdate1.Year, tmpdate1.Month)

        For k = 1 To NumOfMonth
            ' One date is built for each day of last year's month and passed to DoECReadDateLY
            ' before reading.
            tmpdate3 = DateTime.Parse(tmpdate1.Year.ToString & "/" & tmpdate1.Month.ToString & "/" & Format(k, "00"))

            ' The *LY tables are read after DoECReadDateLY has been called for that date.
            DoECReadDateLY(tmpdate3)


            iWork1 = 0
            iWork2 = 0

            For j = 0 To 23 '時間（0時スタート)
                For i = 1 To 2 '30分単位(0,30)
                    If G_SelectLevel = 0 Then
                        For m = 1 To C_ATAIMax '0の時は合計
                            iWork1 = iWork1 + G_EcoShiyouDenryokuValLY(m, tmpdate3.Month, tmpdate3.Day, j, i)
                            iWork2 = iWork2 + G_EcoSeigyoDenryokuValLY(m, tmpdate3.Month, tmpdate3.Day, j, i)
                        Next m

                    ElseIf G_SelectLevel = 1 Then
                        'グループの時は現在のグループ合計
                        For m = 1 To G_GroupChCount(G_SelectNo)
                            iWork1 = iWork1 + G_EcoShiyouDenryokuValLY(G_GroupCh(G_SelectNo, m), tmpdate3.Month, tmpdate3.Day, j, i)
                            iWork2 = iWork2 + G_EcoSeigyoDenryokuValLY(G_GroupCh(G_SelectNo, m), tmpdate3.Month, tmpdate3.Day, j, i)
                        Next m

                    ElseIf G_SelectLevel = 2 Then
                        'CHの時は現在のCH
                        iWork1 = iWork1 + G_EcoShiyouDenryokuValLY(G_SelectNo, tmpdate3.Month, tmpdate3.Day, j, i)
                        iWork2 = iWork2 + G_EcoSeigyoDenryokuValLY(G_SelectNo, tmpdate3.Month, tmpdate3.Day, j, i)
                    End If
                Next i

            Next j

            ' Slot k is the day of last year's month. Slots above its length keep earlier
            ' contents.
            ataiY3(k) = iWork1
            ataiY4(k) = iWork2
        Next k
    End Sub

    ''' <summary>
    ''' Fills ataiY..ataiY4 with hourly averages of the four temperature columns of G_EcoTempData
    ''' for the selected channels. No read routine is called here, so the table is used as it
    ''' stands.
    ''' </summary>
    Public Sub DoMakeEcoGlaphDataTemp()

        Dim i, k, j, t As Integer
        Dim iWork1, iWork2, iWork3, iWork4 As Double
        Dim DataNum As Integer = 0
        Dim tmpdate As DateTime


        iWork1 = 0
        iWork2 = 0
        iWork3 = 0
        iWork4 = 0

        ' Only the date's month and day are used for indexing.
        tmpdate = DateTime.Parse(G_SelectY & "/" & G_SelectM & "/" & G_SelectD)

        'エコグラフの計算
        For k = 0 To 23 '時間（0時スタート)
            iWork1 = 0
            iWork2 = 0
            iWork3 = 0
            iWork4 = 0
            ' DataNum counts the readings added for this hour, so the average divides by the real
            ' count: level 0 gives 99 × 2 = 198, level 2 gives 2, and an empty group gives 0.
            DataNum = 0

            For j = 1 To 2 '30分単位(0,30）

                If G_SelectLevel = 0 Then
                    For i = 1 To C_ATAIMax '0の時は合計
                        ' Every channel slot 1..99 is counted for level 0, including ones whose
                        ' readings are 0, so zeros lower the average.
                        DataNum = DataNum + 1

                        iWork1 = iWork1 + G_EcoTempData(i, tmpdate.Month, tmpdate.Day, k, j, 1)
                        iWork2 = iWork2 + G_EcoTempData(i, tmpdate.Month, tmpdate.Day, k, j, 2)
                        iWork3 = iWork3 + G_EcoTempData(i, tmpdate.Month, tmpdate.Day, k, j, 3)
                        iWork4 = iWork4 + G_EcoTempData(i, tmpdate.Month, tmpdate.Day, k, j, 4)
                    Next i
                ElseIf G_SelectLevel = 1 Then
                    'グループの時は現在のグループ合計
                    For i = 1 To G_GroupChCount(G_SelectNo)
                        DataNum = DataNum + 1

                        iWork1 = iWork1 + G_EcoTempData(G_GroupCh(G_SelectNo, i), tmpdate.Month, tmpdate.Day, k, j, 1)
                        iWork2 = iWork2 + G_EcoTempData(G_GroupCh(G_SelectNo, i), tmpdate.Month, tmpdate.Day, k, j, 2)
                        iWork3 = iWork3 + G_EcoTempData(G_GroupCh(G_SelectNo, i), tmpdate.Month, tmpdate.Day, k, j, 3)
                        iWork4 = iWork4 + G_EcoTempData(G_GroupCh(G_SelectNo, i), tmpdate.Month, tmpdate.Day, k, j, 4)

                    Next i
                ElseIf G_SelectLevel = 2 Then
                    'CHの時は現在のCH
                    DataNum = DataNum + 1

                    iWork1 = iWork1 + G_EcoTempData(G_SelectNo, tmpdate.Month, tmpdate.Day, k, j, 1)
                    iWork2 = iWork2 + G_EcoTempData(G_SelectNo, tmpdate.Month, tmpdate.Day, k, j, 2)
                    iWork3 = iWork3 + G_EcoTempData(G_SelectNo, tmpdate.Month, tmpdate.Day, k, j, 3)
                    iWork4 = iWork4 + G_EcoTempData(G_SelectNo, tmpdate.Month, tmpdate.Day, k, j, 4)
                End If
            Next j

            'データ数が複数の場合平均を求める
            If DataNum > 1 Then
                ' For example, level 2 readings of 20.0 and 21.0 average to 20.5.
                ataiY(k) = iWork1 / DataNum
                ataiY2(k) = iWork2 / DataNum
                ataiY3(k) = iWork3 / DataNum
                ataiY4(k) = iWork4 / DataNum
            Else
                ' Reached only when DataNum is 0 or 1. With 0, the sums are 0, so the slot becomes
                ' 0.
                ataiY(k) = iWork1
                ataiY2(k) = iWork2
                ataiY3(k) = iWork3
                ataiY4(k) = iWork4
            End If
        Next k

    End Sub

    ''' <summary>
    ''' Set this before calling a loader or drawer. The title routines, drawers and label logic all
    ''' read GraphType.
    ''' </summary>
    Public Sub DoSetGraphType(ByVal iGType As Integer)
        GraphType = iGType
    End Sub

    ''' <summary>
    ''' Returns the type last set by DoSetGraphType, or 0 if it was never called.
    ''' </summary>
    Public Function DoGetGraphType() As Integer
        Return GraphType
    End Function

    ''' <summary>
    ''' Writes the global list type that DoVeiwListEco branches on.
    ''' </summary>
    Public Sub DoSetListType(ByVal iGType As Integer)
        G_ListType = iGType
    End Sub

#Region "壊れたら作ればいい"
    ''' <summary>
    ''' デマンドグラフ
    ''' </summary>
    ''' <param name="MyDeviceNo"></param>
    ''' <param name="pict">表示対象のPictureBox</param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Sub DrowGlaphDmd(ByVal MyDeviceNo As Integer, _
                            ByRef pict As PictureBox, _
                            ByRef e As System.Windows.Forms.PaintEventArgs)
        ' Draws the demand bar graph in kW. Unlike the eco drawers, it calls its own loader for
        ' the current type, then auto-scales to the largest single series value, draws gridlines
        ' and bars, and for type 4 a previous-year line from ataiY3.
        Dim MojiFont As New Font("MSゴシック", 8)
        Dim CanvasBrush As New SolidBrush(G_bBackColoer) '背景
        Dim GlaphCanvasBrush As New SolidBrush(G_bGlaphBackColoer) '背景

        Dim GlaphBarBrush1 As New SolidBrush(G_bBarColoer)
        Dim GlaphBarBrush2 As New SolidBrush(G_bBarColoer2)
        Dim KijunPen As New Pen(G_bKijunBarColoer)
        Dim MojiBrush As New SolidBrush(G_bStringColoer)
        Dim sf As New StringFormat

        Dim i, k, j, y As Integer
        Dim MojiRetu As String
        Dim x1, y1 As Integer
        Dim y12, y22, y32, y42 As Integer

        Dim TOUTAL_margX As Integer
        Dim TOUTAL_margY As Integer
        Dim TOUTAL_PadX As Integer
        Dim TOUTAL_PadY As Integer

        TOUTAL_margX = 50
        TOUTAL_margY = 20
        TOUTAL_PadX = 5
        TOUTAL_PadY = 0

        'X座標設定
        ' StartXval、TaniMax、PointNumの設定
        Dim SizeX As Integer = pict.Width
        Dim SizeY As Integer = pict.Height
        Dim OffsetX As Integer = 0
        Dim OffsetY As Integer = 0


        '軸

        ' 全体枠(外枠)
        Dim CanbasX As Integer = SizeX - (TOUTAL_margX * 2)
        Dim CanbasY As Integer = SizeY - (TOUTAL_margY * 2)
        ' 内枠、枠内部
        Dim DrowX As Integer = CanbasX - (TOUTAL_PadX * 2)
        Dim DrowY As Integer = CanbasY - (TOUTAL_PadY * 2)

        'グラフ描画開始位置（左下）
        Dim GlaphStartPointX As Integer = TOUTAL_margX + TOUTAL_PadX
        Dim GlaphStartPointY As Integer = TOUTAL_margY + TOUTAL_PadY + DrowY

        Dim PointNum As Integer
        ' The initial slot range 1..31 is replaced by every branch below before it is used.
        Dim TaniMax As Integer = 31

        Dim StartXval As Integer = 1

        Dim BairituFlag As Integer = 1    '1なら自動計算
        ' Replaced in auto mode, since BairituFlag is fixed at 1 just above.
        Dim MaxVal As Integer = 100        '自動計算でないとき

        PointNum = TaniMax - StartXval + 1

        Dim w_date As DateTime
        Dim MojiRetuX As String
        Dim y3, y4 As Integer
        Dim GlaphHaba2 As Integer
        Dim OLDx, OLDy2, OLDy4 As Integer

        Dim tmpdate, tmpdate2 As DateTime
        Dim tmpStr As String = ""
        Dim TitleStr As String = ""

        tmpdate = DateTime.Parse(G_SelectY & "/" & G_SelectM & "/" & G_SelectD)
        tmpdate2 = tmpdate.AddYears(-1)

        Dim PenW1 As New Pen(G_bBarColoer)
        Dim PenW2 As New Pen(G_bBarColoer2)
        OLDy2 = 0
        OLDy4 = 0
        OLDx = 0

        '以下タイトル設定
        If GraphType = 1 Then
            ' Each branch sets the title, the axis range and calls the loader that fills the
            ' arrays. Types 5 and 6 have no branch of their own and fall into the hourly Else
            ' branch.
            TitleStr = "デマンドグラフ（" & G_SelectY & "年" & G_SelectM & "月　第" & DoGetWeekNum(tmpdate).ToString & "週目）"
            tmpStr = "（日）"
            TaniMax = 6
            StartXval = 0
            ' The week loader reloads monthly data day by day, so a week crossing a month boundary
            ' gets each day from its own month.
            DoMakeDmdGlaphDataWeekMax()
        ElseIf GraphType = 2 Then
            TitleStr = "デマンドグラフ（" & G_SelectY & "年" & G_SelectM & "月）"
            tmpStr = "（日）"
            StartXval = 1
            TaniMax = DateTime.DaysInMonth(tmpdate.Year, tmpdate.Month)
            DoMakeDmdGlaphDataMax()
        ElseIf GraphType = 3 Then
            TitleStr = "デマンドグラフ（" & G_SelectY & "年）"
            tmpStr = "（月）"
            StartXval = 1
            TaniMax = 12
            DoMakeDmdGlaphDataYearMax()
        ElseIf GraphType = 4 Then
            TitleStr = "デマンドグラフ（" & G_SelectY & "年" & G_SelectM & "月）"
            tmpStr = "（日）"
            StartXval = 1
            TaniMax = DateTime.DaysInMonth(tmpdate.Year, tmpdate.Month)
            '対象年月と前年月の月日数の多い方を採用
            If TaniMax < DateTime.DaysInMonth(tmpdate2.Year, tmpdate2.Month) Then
                TaniMax = DateTime.DaysInMonth(tmpdate2.Year, tmpdate2.Month)
            End If
            DoMakeDmdGlaphDataMax()
            ' Loads this month's daily peaks into ataiY/ataiY2, then last year's into
            ' ataiY3/ataiY4.
            DoMakeDmdGlaphDataLastYearMax()
        Else
            TitleStr = "デマンドグラフ（" & G_SelectY & "年" & G_SelectM & "月" & G_SelectD & "日）"
            TaniMax = 23
            StartXval = 0
            ' The hourly view loads :00 and :30 values separately, so type 0 can draw two
            ' half-bars per hour.
            DoMakeDmdGlaphDataDay2()
        End If

        ' Recomputed here because the branch above changed the slot range.
        PointNum = TaniMax - StartXval + 1

        If CanbasX < 1 Then CanbasX = 1
        If CanbasY < 1 Then CanbasY = 1
        If DrowX < 1 Then DrowX = 1
        If DrowY < 1 Then DrowY = 1

        '１件あたりの幅と倍率の取得

        'グラフ目安  自動倍率時は5割に設定だけど基本なので固定ね
        Dim Catting As Integer = 5

        'グラフ目安最大値設定
        If BairituFlag = 1 Then
            ' The maximum compares single series values, not stacked totals, because demand bars
            ' are not stacked.
            MaxVal = 1

            For j = StartXval To TaniMax

                If MaxVal < ataiY(j) Then MaxVal = CInt(ataiY(j))
                If MaxVal < ataiY2(j) Then MaxVal = CInt(ataiY2(j))
                ' Type 4 considers only ataiY3 for the maximum, matching the single previous-year
                ' line drawn below.
                If GraphType = 4 AndAlso MaxVal < ataiY3(j) Then MaxVal = CInt(ataiY3(j))
                If GraphType = 0 Then
                    If MaxVal < ataiY3(j) Then MaxVal = CInt(ataiY3(j))
                    If MaxVal < ataiY4(j) Then MaxVal = CInt(ataiY4(j))
                End If
            Next j

            '桁に合わせて上に一つ上げる感じ
            Dim CHO As Integer = 0
            ' The step size follows the magnitude: above 100000 it is 100000, down to 10 for
            ' values up to 100.
            If MaxVal > 100000 Then
                CHO = 100000
            ElseIf MaxVal > 10000 Then
                CHO = 10000
            ElseIf MaxVal > 1000 Then
                CHO = 1000
            ElseIf MaxVal > 100 Then
                CHO = 100
            Else
                CHO = 10
            End If
            ' Rounds up to the next multiple of the step. For example, 3420 becomes (3 + 1) × 1000
            ' = 4000, and 80 becomes (8 + 1) × 10 = 90.
            MaxVal = CInt((Int(MaxVal / CHO) + 1) * CHO)

            ' One gridline per step, so 4000 with step 1000 gives 4 divisions.
            Catting = MaxVal \ CHO
            ' Small counts are doubled to give finer grids. 4000 is below 5000, so it gets 8
            ' divisions of 500. 90 is below 50? No, 90 is not below 50, so it keeps 9 divisions of
            ' 10.
            If MaxVal < (CHO * 5) Then Catting = Catting * 2

        End If

        Dim GlaphKankakuX As Integer, GlaphKankakuY As Double
        '１件あたりの幅と倍率の取得
        GlaphKankakuX = CInt(Math.Floor(DrowX / PointNum))
        ' Pixels per kW. With DrowY 260 and max 4000 this is 0.065.
        GlaphKankakuY = DrowY / MaxVal

        Dim GlaphPadding As Integer = 4
        ' Demand bars are not passed through DoAdjustBARHABA, so wide pictures give wide bars.
        Dim GlaphHaba1 As Integer = GlaphKankakuX - (GlaphPadding * 2)

        'グラフ用枠作成開始
        e.Graphics.FillRectangle(CanvasBrush, OffsetX, OffsetY, SizeX, SizeY)
        e.Graphics.FillRectangle(GlaphCanvasBrush, OffsetX + TOUTAL_margX, OffsetY + TOUTAL_margY, CanbasX, CanbasY)

        '*************単位****************
        MojiRetu = tmpStr
        e.Graphics.DrawString(MojiRetu, MojiFont, MojiBrush, OffsetX + TOUTAL_margX + CanbasX, OffsetY + TOUTAL_margY + CanbasY, sf)

        '*************単位（KW）****************
        MojiRetu = "（kw）"
        Dim sz As SizeF = e.Graphics.MeasureString(MojiRetu, MojiFont)
        e.Graphics.DrawString(MojiRetu, MojiFont, MojiBrush, OffsetX + TOUTAL_margX, OffsetY + TOUTAL_margY - sz.Height, sf)

        '*************タイトル****************
        MojiRetu = TitleStr
        sz = e.Graphics.MeasureString(MojiRetu, MojiFont)
        e.Graphics.DrawString(MojiRetu, MojiFont, MojiBrush, SizeX / 2 - sz.Width / 2, OffsetY + TOUTAL_margY - sz.Height, sf)

        'デマンド目盛値
        For i = 0 To Catting Step 1
            ' Tick values step evenly. 4000 with 8 divisions gives 0, 500, ..., 4000. CInt rounds
            ' any fractional step.
            y = CInt(MaxVal / Catting * i)
            MojiRetu = y.ToString

            Dim sz2 As SizeF = e.Graphics.MeasureString(MojiRetu, MojiFont)

            x1 = CInt((TOUTAL_margX - sz2.Width))
            y1 = CInt(GlaphStartPointY - Math.Floor(y * GlaphKankakuY))

            e.Graphics.DrawString(MojiRetu, MojiFont, MojiBrush, x1, y1 - sz2.Height / 2, sf)
            e.Graphics.DrawLine(KijunPen, TOUTAL_margX, y1, TOUTAL_margX + CanbasX, y1)

        Next i

        For k = StartXval To TaniMax

            'X計算
            x1 = GlaphStartPointX + GlaphKankakuX * (k - StartXval) + GlaphPadding

            y12 = CInt(Math.Floor(ataiY(k) * GlaphKankakuY))
            y22 = CInt(Math.Floor(ataiY2(k) * GlaphKankakuY))

            MojiRetuX = ""

            If GraphType = 1 Then
                w_date = DoGetWeekHeadDate(tmpdate) '1特定週の開始日
                MojiRetuX = w_date.AddDays(k).Day.ToString("00") '特定週の指定曜日の日付
            Else
                MojiRetuX = Format(k, "")
            End If

            ' Type 0 splits each hour slot into two half-width bars: the :00 value (ataiY) on the
            ' left and the :30 value (ataiY3) on the right.
            If GraphType = 0 Then
                ' CInt rounds halves to even, so a 13 px bar width gives 6.
                GlaphHaba2 = CInt(GlaphHaba1 / 2)
                y32 = CInt(Math.Floor(ataiY3(k) * GlaphKankakuY))
                y42 = CInt(Math.Floor(ataiY4(k) * GlaphKankakuY))

                e.Graphics.FillRectangle(GlaphBarBrush1, x1, GlaphStartPointY - y12, GlaphHaba2, y12)
                e.Graphics.DrawRectangle(KijunPen, x1, GlaphStartPointY - y12, GlaphHaba2, y12)


                e.Graphics.FillRectangle(GlaphBarBrush1, x1 + GlaphHaba2, GlaphStartPointY - y32, GlaphHaba2, y32)
                e.Graphics.DrawRectangle(KijunPen, x1 + GlaphHaba2, GlaphStartPointY - y32, GlaphHaba2, y32)

            Else

                e.Graphics.FillRectangle(GlaphBarBrush1, x1, GlaphStartPointY - y12, GlaphHaba1, y12)
                e.Graphics.DrawRectangle(KijunPen, x1, GlaphStartPointY - y12, GlaphHaba1, y12)


            End If

            ' In type 4, the previous-year values from ataiY3 are joined slot to slot with PenW2.
            ' ataiY4 is scaled and kept but not drawn.
            If GraphType = 4 Then
                y3 = CInt(Math.Floor(ataiY3(k) * GlaphKankakuY))
                y4 = CInt(Math.Floor(ataiY4(k) * GlaphKankakuY))


                ' The first slot only records its point. Each later slot draws a segment back to
                ' the point before it.
                If StartXval <> k Then
                    e.Graphics.DrawLine(PenW2, x1, GlaphStartPointY - y3, OLDx, GlaphStartPointY - OLDy2)
                End If
                OLDx = x1
                OLDy2 = y3
                OLDy4 = y4


            End If


            ' Labels are drawn at the bar's left edge, just under the baseline.
            e.Graphics.DrawString(MojiRetuX, MojiFont, MojiBrush, x1 - 2, GlaphStartPointY, sf)
        Next k
        DoDisposeAll(MojiFont, CanvasBrush, GlaphCanvasBrush, GlaphBarBrush1, GlaphBarBrush2, KijunPen, MojiBrush, sf, PenW1, PenW2)
    End Sub
#End Region

#Region "折れ線グラフ"
    ''' <summary>
    ''' デマンドグラフ
    ''' </summary>
    ''' <param name="MyDeviceNo"></param>
    ''' <param name="pict">表示対象のPictureBox</param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Sub DrowGlaphDmdLine(ByVal MyDeviceNo As Integer, _
                                ByRef pict As PictureBox, _
                                ByRef e As System.Windows.Forms.PaintEventArgs)
        ' Draws the demand graph as markers joined by lines, with the same loaders and
        ' auto-scaling as DrowGlaphDmd. Type 0 chains the :00 and :30 points into one continuous
        ' line of 48 points. Type 4 adds two previous-year lines.
        Dim MojiFont As New Font("MSゴシック", 8)
        Dim CanvasBrush As New SolidBrush(G_bBackColoer) '背景
        Dim GlaphCanvasBrush As New SolidBrush(G_bGlaphBackColoer) '背景

        Dim GlaphBarBrush1 As New SolidBrush(G_bBarColoer)
        Dim GlaphBarBrush2 As New SolidBrush(G_bBarColoer2)
        Dim KijunPen As New Pen(G_bKijunBarColoer)
        Dim MojiBrush As New SolidBrush(G_bStringColoer)
        Dim sf As New StringFormat

        Dim i, k, j, y As Integer
        Dim MojiRetu As String
        Dim x1, y1 As Integer
        Dim y12, y22, y32, y42 As Integer

        Dim TOUTAL_margX As Integer
        Dim TOUTAL_margY As Integer
        Dim TOUTAL_PadX As Integer
        Dim TOUTAL_PadY As Integer

        TOUTAL_margX = 50
        TOUTAL_margY = 20
        TOUTAL_PadX = 5
        TOUTAL_PadY = 0

        'X座標設定
        ' StartXval、TaniMax、PointNumの設定
        Dim SizeX As Integer = pict.Width
        Dim SizeY As Integer = pict.Height
        Dim OffsetX As Integer = 0
        Dim OffsetY As Integer = 0


        '軸

        ' 全体枠(外枠)
        Dim CanbasX As Integer = SizeX - (TOUTAL_margX * 2)
        Dim CanbasY As Integer = SizeY - (TOUTAL_margY * 2)
        ' 内枠、枠内部
        Dim DrowX As Integer = CanbasX - (TOUTAL_PadX * 2)
        Dim DrowY As Integer = CanbasY - (TOUTAL_PadY * 2)

        'グラフ描画開始位置（左下）
        Dim GlaphStartPointX As Integer = TOUTAL_margX + TOUTAL_PadX
        Dim GlaphStartPointY As Integer = TOUTAL_margY + TOUTAL_PadY + DrowY

        Dim PointNum As Integer
        Dim TaniMax As Integer = 31

        Dim StartXval As Integer = 1

        Dim BairituFlag As Integer = 1    '1なら自動計算
        Dim MaxVal As Integer = 100        '自動計算でないとき

        PointNum = TaniMax - StartXval + 1

        Dim w_date As DateTime
        Dim MojiRetuX As String
        Dim y3, y4 As Integer
        Dim GlaphHaba2 As Integer
        ' OLDx and OLDy1 hold the last point of the main line. OLDy3 and OLDy4 are reused for the
        ' type-0 midpoint and the type-4 previous-year lines.
        Dim OLDx, OLDy1, OLDy2, OLDy3, OLDy4 As Integer

        Dim tmpdate, tmpdate2 As DateTime
        Dim tmpStr As String = ""
        Dim TitleStr As String = ""

        tmpdate = DateTime.Parse(G_SelectY & "/" & G_SelectM & "/" & G_SelectD)
        tmpdate2 = tmpdate.AddYears(-1)

        Dim PenW1 As New Pen(G_bBarColoer)
        Dim PenW2 As New Pen(G_bBarColoer2)
        OLDy1 = 0
        OLDy2 = 0
        OLDy3 = 0
        OLDy4 = 0
        OLDx = 0
        ' Marker side length in pixels.
        Dim PointR As Integer = 10 ' 点の大きさ
        ' Half of the marker side, used to centre the 10 px square on the data point: it spans x -
        ' 5 to x + 5.
        Dim PointR2 As Integer = CInt(PointR / 2)

        '以下タイトル設定
        If GraphType = 1 Then
            TitleStr = "デマンドグラフ（" & G_SelectY & "年" & G_SelectM & "月　第" & DoGetWeekNum(tmpdate).ToString & "週目）"
            tmpStr = "（日）"
            TaniMax = 6
            StartXval = 0
            DoMakeDmdGlaphDataWeekMax()
        ElseIf GraphType = 2 Then
            TitleStr = "デマンドグラフ（" & G_SelectY & "年" & G_SelectM & "月）"
            tmpStr = "（日）"
            StartXval = 1
            TaniMax = DateTime.DaysInMonth(tmpdate.Year, tmpdate.Month)
            DoMakeDmdGlaphDataMax()
        ElseIf GraphType = 3 Then
            TitleStr = "デマンドグラフ（" & G_SelectY & "年）"
            tmpStr = "（月）"
            StartXval = 1
            TaniMax = 12
            DoMakeDmdGlaphDataYearMax()
        ElseIf GraphType = 4 Then
            TitleStr = "デマンドグラフ（" & G_SelectY & "年" & G_SelectM & "月）"
            tmpStr = "（日）"
            StartXval = 1
            TaniMax = DateTime.DaysInMonth(tmpdate.Year, tmpdate.Month)
            '対象年月と前年月の月日数の多い方を採用
            If TaniMax < DateTime.DaysInMonth(tmpdate2.Year, tmpdate2.Month) Then
                TaniMax = DateTime.DaysInMonth(tmpdate2.Year, tmpdate2.Month)
            End If
            DoMakeDmdGlaphDataMax()
            DoMakeDmdGlaphDataLastYearMax()
        Else
            TitleStr = "デマンドグラフ（" & G_SelectY & "年" & G_SelectM & "月" & G_SelectD & "日）"
            TaniMax = 23
            StartXval = 0
            DoMakeDmdGlaphDataDay2()
        End If

        PointNum = TaniMax - StartXval + 1

        If CanbasX < 1 Then CanbasX = 1
        If CanbasY < 1 Then CanbasY = 1
        If DrowX < 1 Then DrowX = 1
        If DrowY < 1 Then DrowY = 1

        '１件あたりの幅と倍率の取得

        'グラフ目安  自動倍率時は5割に設定だけど基本なので固定ね
        Dim Catting As Integer = 5

        'グラフ目安最大値設定
        If BairituFlag = 1 Then
            MaxVal = 1

            For j = StartXval To TaniMax

                If MaxVal < ataiY(j) Then MaxVal = CInt(ataiY(j))
                If MaxVal < ataiY2(j) Then MaxVal = CInt(ataiY2(j))
                ' Types 0 and 4 both draw ataiY3/ataiY4, so both are included in the maximum.
                If GraphType = 0 Or GraphType = 4 Then
                    If MaxVal < ataiY3(j) Then MaxVal = CInt(ataiY3(j))
                    If MaxVal < ataiY4(j) Then MaxVal = CInt(ataiY4(j))
                End If
            Next j

            '桁に合わせて上に一つ上げる感じ
            Dim CHO As Integer = 0
            If MaxVal > 100000 Then
                CHO = 100000
            ElseIf MaxVal > 10000 Then
                CHO = 10000
            ElseIf MaxVal > 1000 Then
                CHO = 1000
            ElseIf MaxVal > 100 Then
                CHO = 100
            Else
                CHO = 10
            End If
            MaxVal = CInt((Int(MaxVal / CHO) + 1) * CHO)

            Catting = MaxVal \ CHO
            If MaxVal < (CHO * 5) Then Catting = Catting * 2

        End If

        Dim GlaphKankakuX As Integer, GlaphKankakuY As Double
        '１件あたりの幅と倍率の取得
        GlaphKankakuX = CInt(Math.Floor(DrowX / PointNum))
        GlaphKankakuY = DrowY / MaxVal

        Dim GlaphPadding As Integer = 4
        Dim GlaphHaba1 As Integer = GlaphKankakuX - (GlaphPadding * 2)

        'グラフ用枠作成開始
        e.Graphics.FillRectangle(CanvasBrush, OffsetX, OffsetY, SizeX, SizeY)
        e.Graphics.FillRectangle(GlaphCanvasBrush, OffsetX + TOUTAL_margX, OffsetY + TOUTAL_margY, CanbasX, CanbasY)

        '*************単位****************
        MojiRetu = tmpStr
        e.Graphics.DrawString(MojiRetu, MojiFont, MojiBrush, OffsetX + TOUTAL_margX + CanbasX, OffsetY + TOUTAL_margY + CanbasY, sf)

        '*************単位（KW）****************
        MojiRetu = "（kw）"
        Dim sz As SizeF = e.Graphics.MeasureString(MojiRetu, MojiFont)
        e.Graphics.DrawString(MojiRetu, MojiFont, MojiBrush, OffsetX + TOUTAL_margX, OffsetY + TOUTAL_margY - sz.Height, sf)

        '*************タイトル****************
        MojiRetu = TitleStr
        sz = e.Graphics.MeasureString(MojiRetu, MojiFont)
        e.Graphics.DrawString(MojiRetu, MojiFont, MojiBrush, SizeX / 2 - sz.Width / 2, OffsetY + TOUTAL_margY - sz.Height, sf)

        'デマンド目盛値
        For i = 0 To Catting Step 1
            y = CInt(MaxVal / Catting * i)
            MojiRetu = y.ToString

            Dim sz2 As SizeF = e.Graphics.MeasureString(MojiRetu, MojiFont)

            x1 = CInt((TOUTAL_margX - sz2.Width))
            y1 = CInt(GlaphStartPointY - Math.Floor(y * GlaphKankakuY))

            e.Graphics.DrawString(MojiRetu, MojiFont, MojiBrush, x1, y1 - sz2.Height / 2, sf)
            e.Graphics.DrawLine(KijunPen, TOUTAL_margX, y1, TOUTAL_margX + CanbasX, y1)

        Next i

        For k = StartXval To TaniMax

            'X計算
            x1 = GlaphStartPointX + GlaphKankakuX * (k - StartXval) + GlaphPadding

            y12 = CInt(Math.Floor(ataiY(k) * GlaphKankakuY))
            y22 = CInt(Math.Floor(ataiY2(k) * GlaphKankakuY))

            MojiRetuX = ""

            If GraphType = 1 Then
                w_date = DoGetWeekHeadDate(tmpdate) '1特定週の開始日
                MojiRetuX = w_date.AddDays(k).Day.ToString("00") '特定週の指定曜日の日付
            Else
                MojiRetuX = Format(k, "")
            End If


            ' In type 0 each hour has two points: :00 at x1 and :30 at x1 + half the bar width.
            If GraphType = 0 Then
                GlaphHaba2 = CInt(GlaphHaba1 / 2)
                y32 = CInt(Math.Floor(ataiY3(k) * GlaphKankakuY))
                y42 = CInt(Math.Floor(ataiY4(k) * GlaphKankakuY))

                ' The :00 marker is centred on (x1, baseline - y12).
                e.Graphics.FillRectangle(GlaphBarBrush1, x1 - PointR2, GlaphStartPointY - y12 - PointR2, PointR, PointR)
                e.Graphics.DrawRectangle(KijunPen, x1 - PointR2, GlaphStartPointY - y12 - PointR2, PointR, PointR)

                ' The :30 marker is centred half a bar width to the right, at ataiY3's height.
                e.Graphics.FillRectangle(GlaphBarBrush1, x1 + GlaphHaba2 - PointR2, GlaphStartPointY - y32 - PointR2, PointR, PointR)
                e.Graphics.DrawRectangle(KijunPen, x1 + GlaphHaba2 - PointR2, GlaphStartPointY - y32 - PointR2, PointR, PointR)
                ' Joins the previous hour's :30 point to this hour's :00 point. The first hour has
                ' no previous point.
                If StartXval <> k Then
                    e.Graphics.DrawLine(PenW2, x1, GlaphStartPointY - y12, OLDx, GlaphStartPointY - OLDy1)
                End If
                OLDx = x1
                ' x1 moves to the :30 position. Afterwards OLDx and the slot label both use that
                ' position, so the next hour's line starts from the :30 point.
                x1 = x1 + GlaphHaba2
                OLDy3 = y12
                OLDy4 = y22
                ' Joins this hour's :00 point (held in OLDy3) to its :30 point, on every hour
                ' including the first.
                e.Graphics.DrawLine(PenW2, x1, GlaphStartPointY - y32, OLDx, GlaphStartPointY - OLDy3)
                OLDx = x1
                OLDy1 = y32
                OLDy2 = y42
            Else

                ' Outside type 0, one marker is drawn per slot and the main line joins consecutive
                ' slots.
                e.Graphics.FillRectangle(GlaphBarBrush1, x1 - PointR2, GlaphStartPointY - y12 - PointR2, PointR, PointR)
                e.Graphics.DrawRectangle(KijunPen, x1 - PointR2, GlaphStartPointY - y12 - PointR2, PointR, PointR)
                If StartXval <> k Then
                    e.Graphics.DrawLine(PenW2, x1, GlaphStartPointY - y12, OLDx, GlaphStartPointY - OLDy1)
                End If
                OLDx = x1
                OLDy1 = y12
                OLDy2 = y22

            End If


            ' In type 4, previous-year lines for ataiY3 (PenW2) and ataiY4 (PenW1) go back one
            ' slot width to the previous slot's values.
            If GraphType = 4 Then
                y3 = CInt(Math.Floor(ataiY3(k) * GlaphKankakuY))
                y4 = CInt(Math.Floor(ataiY4(k) * GlaphKankakuY))

                If StartXval <> k Then
                    ' x1 - GlaphKankakuX is the previous slot's X, because outside type 0 x1 is
                    ' not shifted.
                    e.Graphics.DrawLine(PenW2, x1, GlaphStartPointY - y3, x1 - GlaphKankakuX, GlaphStartPointY - OLDy3)
                    e.Graphics.DrawLine(PenW1, x1, GlaphStartPointY - y4, x1 - GlaphKankakuX, GlaphStartPointY - OLDy4)
                End If
                OLDx = x1
                OLDy3 = y3
                OLDy4 = y4


            End If


            ' In type 0 the label sits under the :30 point, because x1 was shifted above.
            e.Graphics.DrawString(MojiRetuX, MojiFont, MojiBrush, x1 - 2, GlaphStartPointY, sf)
        Next k
        DoDisposeAll(MojiFont, CanvasBrush, GlaphCanvasBrush, GlaphBarBrush1, GlaphBarBrush2, KijunPen, MojiBrush, sf, PenW1, PenW2)
    End Sub
#End Region

#Region "縦棒グラフ"

    ''' <summary>
    ''' Daily demand totals: DoDMRead is called, then for days 1..31 all 48 half-hour actuals and
    ''' forecasts are added into ataiY/ataiY2.
    ''' </summary>
    Public Sub DoMakeDmdGlaphData()
        Dim k, j, i As Integer
        Dim iWork1, iWork2 As Double

        DoDMRead()
        For i = 1 To 31
            iWork1 = 0
            iWork2 = 0

            For k = 0 To 23 '時間（0時スタート)
                For j = 1 To 2 '30分単位(0,30）
                    ' Val turns each stored string into a number. A string with no leading number
                    ' counts as 0.
                    iWork1 = iWork1 + Val(G_DMData(i, k, j))

                    iWork2 = iWork2 + Val(G_DMYosokuData(i, k, j))

                Next j
            Next k

            ataiY(i) = iWork1
            ataiY2(i) = iWork2
        Next i
    End Sub

    ''' <summary>
    ''' Daily peaks: for each day, ataiY gets the highest half-hour actual and ataiY2 the forecast
    ''' from that same half-hour, not the highest forecast.
    ''' </summary>
    Public Sub DoMakeDmdGlaphDataMax()
        Dim k, j, i As Integer
        Dim iWork1, iWork2 As Double

        DoDMRead()
        For i = 1 To 31
            iWork1 = 0
            iWork2 = 0

            For k = 0 To 23 '時間（0時スタート)
                For j = 1 To 2 '30分単位(0,30）
                    ' The strict < keeps the first half-hour on a tie. If no actual exceeds 0,
                    ' both slots stay 0.
                    If iWork1 < Val(G_DMData(i, k, j)) Then
                        iWork1 = Val(G_DMData(i, k, j))
                        iWork2 = Val(G_DMYosokuData(i, k, j))
                    End If

                Next j
            Next k

            ataiY(i) = iWork1
            ataiY2(i) = iWork2
        Next i
    End Sub


    ''' <summary>
    ''' Hourly demand totals for the selected day: the two half-hours are added into slots 0..23.
    ''' </summary>
    Public Sub DoMakeDmdGlaphDataDay()
        Dim k, j, i As Integer
        Dim iWork1, iWork2 As Double

        DoDMRead()

        For k = 0 To 23 '時間（0時スタート)
            iWork1 = 0
            iWork2 = 0
            For j = 1 To 2 '30分単位(0,30）
                ' The day index comes from Val of the selected day string.
                iWork1 = iWork1 + Val(G_DMData(CInt(Val(G_SelectD)), k, j))

                iWork2 = iWork2 + Val(G_DMYosokuData(CInt(Val(G_SelectD)), k, j))

            Next j

            ataiY(k) = iWork1
            ataiY2(k) = iWork2
        Next k
    End Sub

    ''' <summary>
    ''' Hourly demand for the selected day without adding halves: :00 values go to ataiY/ataiY2 and
    ''' :30 values to ataiY3/ataiY4.
    ''' </summary>
    Public Sub DoMakeDmdGlaphDataDay2()
        Dim i As Integer

        DoDMRead()

        For i = 0 To 23 '時間（0時スタート)
            ' Index 1 of the last dimension is the :00 half-hour, going by the loops elsewhere.
            ataiY(i) = Val(G_DMData(CInt(Val(G_SelectD)), i, 1))

            ataiY2(i) = Val(G_DMYosokuData(CInt(Val(G_SelectD)), i, 1))

            ' Index 2 is the :30 half-hour. The drawers use it for the right-hand point or bar in
            ' type 0.
            ataiY3(i) = Val(G_DMData(CInt(Val(G_SelectD)), i, 2))

            ataiY4(i) = Val(G_DMYosokuData(CInt(Val(G_SelectD)), i, 2))
        Next i
    End Sub


    ''' <summary>
    ''' Weekly demand totals for the seven days from the week start. Each day is read from its own
    ''' month's data, so weeks crossing a month boundary are handled.
    ''' </summary>
    Public Sub DoMakeDmdGlaphDataWeek()
        Dim iWork1, iWork2 As Double
        Dim tmpdate1, tmpdate2, tmpdate As DateTime
        Dim iYear, iMonth As Integer

        Dim i, j, k As Integer

        tmpdate1 = DateTime.Parse(G_SelectY & "/" & G_SelectM & "/" & G_SelectD)
        tmpdate2 = DoGetWeekHeadDate(tmpdate1)

        iYear = 0
        iMonth = 0

        For k = 0 To 6 '0から一週間
            tmpdate = tmpdate2.AddDays(k)
            iWork1 = 0
            iWork2 = 0

            ' iYear and iMonth are not reassigned in this loop, so the reload with DoDmDataInit
            ' and DoDMRead2 runs for each of the seven days.
            If iYear <> tmpdate.Year Or iMonth <> tmpdate.Month Then
                DoDmDataInit()
                DoDMRead2(tmpdate.Year, tmpdate.Month)
            End If

            For i = 0 To 23 '時間（0時スタート)
                For j = 1 To 2 '30分単位(0,30）
                    iWork1 = iWork1 + Val(G_DMData(tmpdate.Day, i, j))

                    iWork2 = iWork2 + Val(G_DMYosokuData(tmpdate.Day, i, j))

                Next j

            Next i

            ataiY(k) = iWork1
            ataiY2(k) = iWork2
        Next k

        ' Ends by calling DoDMRead, as the year and last-year loaders also do after using
        ' DoDMRead2.
        DoDMRead()
    End Sub

    ''' <summary>
    ''' Weekly peaks: like DoMakeDmdGlaphDataWeek, but each day keeps its highest half-hour actual
    ''' and the forecast from that half-hour.
    ''' </summary>
    Public Sub DoMakeDmdGlaphDataWeekMax()
        Dim iWork1, iWork2 As Double
        Dim tmpdate1, tmpdate2, tmpdate As DateTime
        Dim iYear, iMonth As Integer

        Dim i, j, k As Integer

        tmpdate1 = DateTime.Parse(G_SelectY & "/" & G_SelectM & "/" & G_SelectD)
        tmpdate2 = DoGetWeekHeadDate(tmpdate1)

        iYear = 0
        iMonth = 0

        For k = 0 To 6 '0から一週間
            tmpdate = tmpdate2.AddDays(k)
            iWork1 = 0
            iWork2 = 0

            If iYear <> tmpdate.Year Or iMonth <> tmpdate.Month Then
                DoDmDataInit()
                DoDMRead2(tmpdate.Year, tmpdate.Month)
            End If

            For i = 0 To 23 '時間（0時スタート)
                For j = 1 To 2 '30分単位(0,30）
                    If iWork1 < Val(G_DMData(tmpdate.Day, i, j)) Then
                        iWork1 = Val(G_DMData(tmpdate.Day, i, j))
                        iWork2 = Val(G_DMYosokuData(tmpdate.Day, i, j))
                    End If
                Next j

            Next i

            ataiY(k) = iWork1
            ataiY2(k) = iWork2
        Next k

        DoDMRead()
    End Sub


    ''' <summary>
    ''' Yearly demand totals: for each month 1..12 of the selected year, the data is reinitialised
    ''' and that month is read with DoDMRead2, then all its day and half-hour values are added.
    ''' </summary>
    Public Sub DoMakeDmdGlaphDataYear()

        Dim iWork1, iWork2 As Double
        Dim k, j, i, m As Integer

        For k = 1 To 12
            iWork1 = 0
            iWork2 = 0
            ' DoDmDataInit comes before each month's read, so day slots not filled by DoDMRead2
            ' keep whatever DoDmDataInit leaves in them.
            DoDmDataInit()
            DoDMRead2(CInt(Val(G_SelectY)), k)

            ' All 31 day slots are added, whatever the month's length.
            For i = 1 To 31
                For j = 0 To 23 '時間（0時スタート)
                    For m = 1 To 2 '30分単位(0,30）
                        iWork1 = iWork1 + Val(G_DMData(i, j, m))
                        iWork2 = iWork2 + Val(G_DMYosokuData(i, j, m))
                    Next m
                Next j
            Next i
            ataiY(k) = iWork1
            ataiY2(k) = iWork2

        Next k

        DoDMRead()

    End Sub

    ''' <summary>
    ''' Yearly peaks: each month's highest half-hour actual and its forecast, with the same
    ''' month-by-month reload as DoMakeDmdGlaphDataYear.
    ''' </summary>
    Public Sub DoMakeDmdGlaphDataYearMax()

        Dim iWork1, iWork2 As Double
        Dim k, j, i, m As Integer

        ' The peak and forecast are reset per month, so each slot holds only that month's peak.
        For k = 1 To 12
            iWork1 = 0
            iWork2 = 0
            DoDmDataInit()
            DoDMRead2(CInt(Val(G_SelectY)), k)

            For i = 1 To 31
                For j = 0 To 23 '時間（0時スタート)
                    For m = 1 To 2 '30分単位(0,30）
                        If iWork1 < Val(G_DMData(i, j, m)) Then
                            iWork1 = Val(G_DMData(i, j, m))
                            iWork2 = Val(G_DMYosokuData(i, j, m))
                        End If

                    Next m
                Next j
            Next i
            ataiY(k) = iWork1
            ataiY2(k) = iWork2

        Next k

        DoDMRead()

    End Sub


    ''' <summary>
    ''' Daily demand totals for the same month one year earlier, written to ataiY3/ataiY4 so they
    ''' sit beside this year's values in ataiY/ataiY2.
    ''' </summary>
    Public Sub DoMakeDmdGlaphDataLastYear()
        DoDmDataInit()

        ' The year is Val(G_SelectY) - 1 and the month is the selected month, read into the same
        ' G_DMData tables that other loaders use.
        DoDMRead2(CInt(Val(G_SelectY) - 1), CInt(Val(G_SelectM)))

        Dim iWork1, iWork2 As Double
        Dim k, j, i As Integer

        For k = 1 To 31 '日
            iWork1 = 0
            iWork2 = 0
            For j = 0 To 23 '時間（0時スタート)
                For i = 1 To 2 '30分単位(0,30）
                    iWork1 = iWork1 + Val(G_DMData(k, j, i))
                    iWork2 = iWork2 + Val(G_DMYosokuData(k, j, i))

                Next i
            Next j
            ataiY3(k) = iWork1
            ataiY4(k) = iWork2

        Next k

        DoDMRead()

    End Sub
    ''' <summary>
    ''' Previous-year daily peaks into ataiY3/ataiY4, using the same peak rule as
    ''' DoMakeDmdGlaphDataMax. DrowGlaphDmd and DrowGlaphDmdLine call it for type 4.
    ''' </summary>
    Public Sub DoMakeDmdGlaphDataLastYearMax()
        DoDmDataInit()

        DoDMRead2(CInt(Val(G_SelectY) - 1), CInt(Val(G_SelectM)))

        Dim iWork1, iWork2 As Double
        Dim k, j, i As Integer

        For k = 1 To 31 '日
            iWork1 = 0
            iWork2 = 0
            For j = 0 To 23 '時間（0時スタート)
                For i = 1 To 2 '30分単位(0,30）
                    If iWork1 < Val(G_DMData(k, j, i)) Then
                        iWork1 = Val(G_DMData(k, j, i))
                        iWork2 = Val(G_DMYosokuData(k, j, i))
                    End If

                Next i
            Next j
            ataiY3(k) = iWork1
            ataiY4(k) = iWork2

        Next k

        DoDMRead()


    End Sub


#End Region

    ''' <summary>
    ''' Listを表示
    ''' </summary>
    ''' <param name="dgv">表示先のDataGridView</param>
    ''' <remarks></remarks>
    Public Sub DoVeiwListEco(ByRef dgv As DataGridView)
        ' Rebuilds the grid's columns on every call. The row header is widened to 150 px to fit
        ' "yyyy/MM/dd HH:mm" headers.
        dgv.Columns.Clear()
        dgv.RowHeadersWidth = 150

        ' G_ListType chooses the layout: 1 is a week, 2 is a month, 3 is temperature (four columns
        ' titled by entries 6..9), and any other value is a single day. Each branch builds
        ' ListData and then copies it into rows.
        If G_ListType = 1 Then
            '日計週間（対象年月の最初の1週間）
            dgv.Columns.Add("c1", G_Lang_ListTitle(1))
            dgv.Columns.Add("c2", G_Lang_ListTitle(2))
            dgv.Columns.Add("c3", G_Lang_ListTitle(3))
            dgv.Columns.Add("c4", G_Lang_ListTitle(4))
            dgv.Columns.Add("c5", G_Lang_ListTitle(5))

            DoMakeListDataEcoWeek()
            DoVeiwListEcoWeek(dgv)

        ElseIf G_ListType = 2 Then
            '日計月間（対象年月の1ヶ月間）
            dgv.Columns.Add("c1", G_Lang_ListTitle(1))
            dgv.Columns.Add("c2", G_Lang_ListTitle(2))
            dgv.Columns.Add("c3", G_Lang_ListTitle(3))
            dgv.Columns.Add("c4", G_Lang_ListTitle(4))
            dgv.Columns.Add("c5", G_Lang_ListTitle(5))


            DoMakeListDataEcoMonth()
            DoVeiwListEcoMonth(dgv)

            '温度リスト
        ElseIf G_ListType = 3 Then
            ' The temperature list has four columns, matching the four values DoVeiwListEcoTemp
            ' copies per row.
            dgv.Columns.Add("c1", G_Lang_ListTitle(6))
            dgv.Columns.Add("c2", G_Lang_ListTitle(7))
            dgv.Columns.Add("c3", G_Lang_ListTitle(8))
            dgv.Columns.Add("c4", G_Lang_ListTitle(9))


            DoMakeListDataEcoTemp()
            DoVeiwListEcoTemp(dgv)

        Else
            ' The default single-day list uses the same five column titles as the week and month
            ' lists.
            dgv.Columns.Add("c1", G_Lang_ListTitle(1))
            dgv.Columns.Add("c2", G_Lang_ListTitle(2))
            dgv.Columns.Add("c3", G_Lang_ListTitle(3))
            dgv.Columns.Add("c4", G_Lang_ListTitle(4))
            dgv.Columns.Add("c5", G_Lang_ListTitle(5))
            DoMakeListDataEcoDay()
            DoVeiwListEcoDay(dgv)

        End If

    End Sub

    ''' <summary>
    ''' 温度リストを表示
    ''' </summary>
    ''' <param name="dgv"></param>
    ''' <remarks></remarks>
    Public Sub DoVeiwListEcoTemp(ByRef dgv As DataGridView)
        ' Adds 48 half-hour rows and copies ListData(r, 1..4) into each one.
        Dim c As Integer = 0
        Dim r As Integer
        Dim i As Integer
        Dim Moji As String

        ' r covers 0..47, one row per half-hour. Even r is :00 and odd r is :30 of hour r \ 2. For
        ' example, r = 15 gives "07:30".
        For r = 0 To (2 * 24) - 1

            Dim dgr As New DataGridViewRow
            dgr.CreateCells(dgv)

            '30 Minutes interval

            If r Mod 2 = 0 Then
                Moji = (r \ 2).ToString("00") & ":00"
            Else
                Moji = (r \ 2).ToString("00") & ":30"
            End If
            dgr.HeaderCell.Value = Moji

            ' The cell index starts at 0 while ListData columns start at 1, so ListData column i
            ' goes to cell i - 1.
            c = 0
            For i = 1 To 4
                '値設定
                dgr.Cells(c).Value = ListData(r, i)
                c += 1

            Next i

            dgv.Rows.Add(dgr)
        Next r
    End Sub

    ''' <summary>
    ''' Adds 48 half-hour rows for one day, with five values each from ListData rows 0..47.
    ''' </summary>
    Public Sub DoVeiwListEcoDay(ByRef dgv As DataGridView)
        Dim c As Integer = 0
        Dim r As Integer
        Dim i As Integer
        Dim Moji As String

        ' Row r matches the order DoMakeListDataEcoDay writes in: hour r \ 2, half r Mod 2.
        For r = 0 To (2 * 24) - 1

            Dim dgr As New DataGridViewRow
            dgr.CreateCells(dgv)


            '30 Minutes interval

            If r Mod 2 = 0 Then
                Moji = (r \ 2).ToString("00") & ":00"
            Else
                Moji = (r \ 2).ToString("00") & ":30"

            End If
            dgr.HeaderCell.Value = Moji

            c = 0
            For i = 1 To 5
                '値設定
                dgr.Cells(c).Value = ListData(r, i)
                c += 1
            Next i

            dgv.Rows.Add(dgr)
        Next r
    End Sub

    ''' <summary>
    ''' エコ日データ
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DoMakeListDataEcoDay()
        ' Fills ListData rows 0..47 with the selected channel's raw values and second counts for
        ' each half-hour of the selected day. c grows by one per half-hour, so 13:30 lands in row
        ' 27.
        Dim i, j As Integer
        Dim c As Integer = 0

        ' DoECRead is called only when the selected year string differs from G_ReadY. With Option
        ' Compare Text this comparison ignores case.
        If G_SelectY <> G_ReadY Then
            DoECRead()
        End If
        Dim d1, d2 As Double
        Dim s1, s2, s3 As Integer

        For j = 0 To 23
            For i = 1 To 2

                d1 = 0 '使用量有効分
                d2 = 0 '制御量有効分

                s1 = 0 '利用時間
                s2 = 0
                s3 = 0 '停止時間
                ' These are the "Nama" tables for one channel, G_SelectCh, not the summed views
                ' used by the graphs.
                d1 = G_EcoShiyouDenryokuNamaVal(G_SelectCh, CInt(Val(G_SelectM)), CInt(Val(G_SelectD)), j, i)
                d2 = G_EcoSeigyoDenryokuNamaVal(G_SelectCh, CInt(Val(G_SelectM)), CInt(Val(G_SelectD)), j, i)
                s1 = G_EcoShiyouTimeSec(G_SelectCh, CInt(Val(G_SelectM)), CInt(Val(G_SelectD)), j, i)
                s2 = G_EcoSeigyoTimeSec(G_SelectCh, CInt(Val(G_SelectM)), CInt(Val(G_SelectD)), j, i)
                s3 = G_EcoTeishiTimeSec(G_SelectCh, CInt(Val(G_SelectM)), CInt(Val(G_SelectD)), j, i)

                ' Numbers are stored as strings because ListData is a String array and the grid
                ' shows them as given.
                ListData(c, 1) = d1.ToString
                ListData(c, 2) = d2.ToString
                ListData(c, 3) = s1.ToString
                ListData(c, 4) = s2.ToString
                ListData(c, 5) = s3.ToString

                ' Counts one row per half-hour, giving 48 rows per day.
                c = c + 1 '30分分
            Next i
        Next j
    End Sub

    ''' <summary>
    ''' 日計週間（対象年月の最初の1週間）をListに表示
    ''' </summary>
    ''' <param name="dgv">表示先のDataGridView</param>
    ''' <remarks></remarks>
    Public Sub DoVeiwListEcoWeek(ByRef dgv As DataGridView)
        ' Adds 7 × 48 = 336 rows, one per half-hour from the week's start date. Each header
        ' combines the date and the time.
        Dim c As Integer = 0
        Dim r As Integer
        Dim tmpdate1, tmpdate2 As DateTime
        Dim hiduke, jikan As String


        Dim tmpdate As DateTime

        ' The week start is recomputed here the same way as in DoMakeListDataEcoWeek, so the rows
        ' match the stored order.
        tmpdate = DateTime.Parse(G_SelectY & "/" & G_SelectM & "/" & G_SelectD)
        tmpdate2 = DoGetWeekHeadDate(tmpdate)
        Dim k As Integer
        Dim i As Integer
        ' Day k of the week uses rows k × 48 .. k × 48 + 47 of ListData. For example, day 2 at r =
        ' 5 reads row 101.
        For k = 0 To 6 '0から一週間
            tmpdate1 = tmpdate2.AddDays(k)
            hiduke = tmpdate1.ToString("yyyy/MM/dd")

            For r = 0 To (2 * 24) - 1

                Dim dgr As New DataGridViewRow
                dgr.CreateCells(dgv)


                '30 Minutes interval

                If r Mod 2 = 0 Then
                    jikan = (r \ 2).ToString("00") & ":00"
                Else
                    jikan = (r \ 2).ToString("00") & ":30"


                End If
                ' The date is formatted "yyyy/MM/dd", so headers sort and compare as text.
                dgr.HeaderCell.Value = hiduke & " " & jikan
                ' Cells are filled from ListData row k × 48 + r, columns 1..5.
                c = 0
                For i = 1 To 5
                    '値設定（1日48行）
                    dgr.Cells(c).Value = ListData(k * 48 + r, i)
                    c += 1

                Next i

                dgv.Rows.Add(dgr)
            Next r
        Next k


    End Sub

    ''' <summary>
    ''' エコ週データ
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DoMakeListDataEcoWeek()
        ' Fills ListData with 336 half-hour rows for the week holding the selected date, reading
        ' the selected channel's raw values per day.
        Dim i, j, k, m As Integer
        Dim dt1, dt2, dt3 As DateTime
        Dim c As Integer = 0

        Dim d1, d2 As Double
        Dim s1, s2, s3 As Integer

        dt1 = DateTime.Parse(G_SelectY & "/" & G_SelectM & "/" & G_SelectD)
        i = DateTime.DaysInMonth(dt1.Year, dt1.Month)
        dt2 = DoGetWeekHeadDate(dt1)

        ' The selected year is checked before the loop. The loop then checks each day's year
        ' again.
        If G_SelectY <> G_ReadY Then
            DoECRead()
        End If

        For j = 0 To 6
            dt3 = dt2.AddDays(j)
            ' G_SelectY is temporarily set to each day's four-digit year, so a week crossing New
            ' Year calls DoECRead for the new year before its days are read.
            G_SelectY = dt3.Year.ToString("0000")
            If G_SelectY <> G_ReadY Then
                DoECRead()
            End If
            For k = 0 To 23
                For m = 1 To 2

                    d1 = 0 '使用量有効分
                    d2 = 0 '制御量有効分

                    s1 = 0 '利用時間
                    s2 = 0
                    s3 = 0 '停止時間
                    ' Month and day come from the week date, so days in the next month are indexed
                    ' correctly.
                    d1 = G_EcoShiyouDenryokuNamaVal(G_SelectCh, dt3.Month, dt3.Day, k, m)
                    d2 = G_EcoSeigyoDenryokuNamaVal(G_SelectCh, dt3.Month, dt3.Day, k, m)
                    s1 = G_EcoShiyouTimeSec(G_SelectCh, dt3.Month, dt3.Day, k, m)
                    s2 = G_EcoSeigyoTimeSec(G_SelectCh, dt3.Month, dt3.Day, k, m)
                    s3 = G_EcoTeishiTimeSec(G_SelectCh, dt3.Month, dt3.Day, k, m)

                    ListData(c, 1) = d1.ToString
                    ListData(c, 2) = d2.ToString
                    ListData(c, 3) = s1.ToString
                    ListData(c, 4) = s2.ToString
                    ListData(c, 5) = s3.ToString

                    c = c + 1 '30分分
                Next m
            Next k


        Next j

        ' Afterwards G_SelectY is set back to the selected date's year and DoECRead is called
        ' again if the loaded year differs.
        G_SelectY = dt1.Year.ToString("0000")
        If G_SelectY <> G_ReadY Then
            DoECRead()
        End If
    End Sub

    ''' <summary>
    ''' 日計月間（対象年月の1ヶ月間）をListに表示
    ''' </summary>
    ''' <param name="dgv">表示先のDataGridView</param>
    ''' <remarks></remarks>
    Public Sub DoVeiwListEcoMonth(ByRef dgv As DataGridView)
        ' Adds one row per half-hour for every day of the selected month: up to 31 × 48 = 1488
        ' rows.
        Dim c As Integer = 0
        Dim r As Integer
        Dim k As Integer
        Dim tmpdate2 As DateTime

        Dim tmpdate As DateTime

        Dim jikan, hiduke As String
        Dim NumOfMonth As Integer '指定月の日数

        tmpdate = DateTime.Parse(G_SelectY & "/" & G_SelectM & "/" & G_SelectD)
        NumOfMonth = DateTime.DaysInMonth(tmpdate.Year, tmpdate.Month)

        ' Day k (1-based) uses ListData rows (k - 1) × 48 .. (k - 1) × 48 + 47.
        For k = 1 To NumOfMonth

            ' The date for the header is rebuilt from the year, month and day number.
            tmpdate2 = DateTime.Parse((tmpdate.Year.ToString) & "/" & (tmpdate.Month.ToString) & "/" & (k.ToString))
            hiduke = tmpdate2.ToString("yyyy/MM/dd")

            For r = 0 To (2 * 24) - 1

                Dim dgr As New DataGridViewRow
                dgr.CreateCells(dgv)


                '30 Minutes interval

                If r Mod 2 = 0 Then
                    jikan = (r \ 2).ToString("00") & ":00"
                Else
                    jikan = (r \ 2).ToString("00") & ":30"


                End If
                dgr.HeaderCell.Value = hiduke & " " & jikan

                Dim i As Integer

                ' For example, day 3 at r = 0 reads row 96. The highest row used, 1487, is still
                ' inside ListData's first dimension (0..1500).
                c = 0
                For i = 1 To 5
                    '値設定（1日48行）
                    dgr.Cells(c).Value = ListData((k - 1) * 48 + r, i)
                    c += 1

                Next i

                dgv.Rows.Add(dgr)
            Next r

        Next k

    End Sub

    ''' <summary>
    ''' エコ月データ
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DoMakeListDataEcoMonth()
        ' Fills ListData with 48 rows per day for every day of the selected month, for the
        ' selected channel.
        Dim i, j, k, m As Integer
        Dim tmpdate1, tmpdate2 As DateTime

        Dim c As Integer = 0

        Dim d1, d2 As Double
        Dim s1, s2, s3 As Integer
        Dim NumOfMonth As Integer


        ' The month length comes from the parsed date, so the loop matches the rows
        ' DoVeiwListEcoMonth later reads.
        tmpdate1 = DateTime.Parse(G_SelectY & "/" & G_SelectM & "/" & G_SelectD)
        NumOfMonth = DateTime.DaysInMonth(tmpdate1.Year, tmpdate1.Month)

        ' The year is checked once. Every day read belongs to the selected month, so no reload
        ' happens inside the loop.
        If G_SelectY <> G_ReadY Then
            DoECRead()
        End If

        For j = 1 To NumOfMonth
            ' The date is rebuilt for each day. Only its Day is used for indexing.
            tmpdate2 = DateTime.Parse(tmpdate1.Year.ToString & "/" & tmpdate1.Month.ToString & "/" & j.ToString)

            For k = 0 To 23 '根本的に言えば日付リスト用
                For m = 1 To 2

                    d1 = 0 '使用量有効分
                    d2 = 0 '制御量有効分

                    s1 = 0 '利用時間
                    s2 = 0
                    s3 = 0 '停止時間
                    ' The month index comes from Val of the selected month string and the day from
                    ' the rebuilt date.
                    d1 = G_EcoShiyouDenryokuNamaVal(G_SelectCh, CInt(Val(G_SelectM)), tmpdate2.Day, k, m)
                    d2 = G_EcoSeigyoDenryokuNamaVal(G_SelectCh, CInt(Val(G_SelectM)), tmpdate2.Day, k, m)
                    s1 = G_EcoShiyouTimeSec(G_SelectCh, CInt(Val(G_SelectM)), tmpdate2.Day, k, m)
                    s2 = G_EcoSeigyoTimeSec(G_SelectCh, CInt(Val(G_SelectM)), tmpdate2.Day, k, m)
                    s3 = G_EcoTeishiTimeSec(G_SelectCh, CInt(Val(G_SelectM)), tmpdate2.Day, k, m)

                    ListData(c, 1) = d1.ToString
                    ListData(c, 2) = d2.ToString
                    ListData(c, 3) = s1.ToString
                    ListData(c, 4) = s2.ToString
                    ListData(c, 5) = s3.ToString

                    c = c + 1 '30分分
                Next m
            Next k
        Next j
    End Sub

End Class
