' Draws a one-page daily report of received power and opens it in a print preview without user
' action. Load attaches pd_PrintPage to the PrintDocument and starts a 300 ms one-shot timer that
' clicks the print button. That click shows the preview dialog, whose Load handler binds the
' document, swaps the toolbar's first button for one that prints through a printer dialog, and
' prints at once when G_Preview is 0. Each page request runs DoApplicationEachJob, which runs
' DoPrintJUDENDENRYOKUDaily. Every layout routine first sets the shared margin fields and
' prContext, which the PrString helpers then read.
Option Explicit On

Imports Microsoft.VisualBasic.ControlChars
Imports Microsoft.VisualBasic.Interaction
Imports Microsoft.VisualBasic

Imports System
Imports System.Text
Imports System.ComponentModel.Design
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Printing

Public Class Frm93Print

    ''' <summary>
    ''' Layout offsets in the page graphics' units. The X/Y in the names does not always match the
    ''' axis: C_Y_MARGIN_MOJI0 indents LocStartX, and C_Y_INTERVAL_MOJI1 is also added to the right
    ''' margin.
    ''' </summary>
    Const C_Y_INTERVALHEADER As Integer = 4
    Const C_Y_MARGIN_MOJI0 As Integer = 18
    Const C_Y_INTERVAL_MOJI00 As Integer = 25
    Const C_Y_INTERVAL_MOJI0 As Integer = 50
    Const C_Y_INTERVAL_MOJI1 As Integer = 20

    Const C_X_MARGIN_SUBTTL As Integer = 580
    Const C_X_MARGIN_MOJI0 As Integer = 10
    Const C_X_INTERVAL_MOJI1 As Integer = 0
    Const C_X_INTERVAL_MOJI2 As Integer = 85
    Const C_X_INTERVAL_MOJI3 As Integer = 135

    '印刷中関連イベント
    Private LocFirstTime As Integer

    '================================
    '印刷処理 宣言部
    '================================
    Dim pd As New PrintDocument
    ''' <summary>
    ''' In the preview's Load handler this dialog is given pd as its Document, so a printer chosen
    ''' in print_start is applied to pd's settings before pd.Print runs.
    ''' </summary>
    Dim prtDialog As New PrintDialog

    '印刷フォント
    '　　iFont手動指定（事前に決めたフォントを利用する場合)
    Dim pf As New Font("ＭＳ 明朝", 20)
    ''' <summary>
    ''' pf is drawn by PrString/PrStringCenter, pf1 by PrString1/PrStringCenter1, pf2 by
    ''' PrString2/PrStringCenter2, and pf3 by PrString3/PrStringCenter3. Titles use pf, and table
    ''' text uses pf1.
    ''' </summary>
    Dim pf1 As New Font("MS GOTHIC", 14)
    Dim pf2 As New Font("MS GOTHIC", 10)
    Dim pf3 As New Font("MS GOTHIC", 9)

    ''' <summary>
    ''' Each layout routine takes this from e.Graphics before drawing. Every PrString helper draws
    ''' through it, so it must be set inside the current PrintPage event before any helper runs.
    ''' </summary>
    Dim prContext As Graphics '印刷オブジェクト
    ''' <summary>
    ''' Each layout routine recomputes these four values from e.MarginBounds with its own offsets.
    ''' Nothing is carried over from an earlier page or layout.
    ''' </summary>
    Dim topMargin As Integer '印刷開始上位置
    Dim leftMargin As Integer '印刷開始左位置
    Dim bottomMargin As Integer '印刷最終下位置
    Dim rightMargin As Integer '印刷最終右位置


    Dim DateTime As DateTime '印刷作成日時
    ''' <summary>
    ''' Drawing cursor for the daily report. The title step places it below the subtitle, and each
    ''' body row adds C_Y_INTERVAL_MOJI1 (20) to LocStartY.
    ''' </summary>
    Dim LocStartX As Integer, LocStartY As Integer


    ''' <summary>
    ''' Passes the print button as sender, so the menu item and the button take the same path.
    ''' </summary>
    Private Sub 印刷開始_MenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 印刷開始_MenuItem.Click
        印刷_Click(印刷, e)
    End Sub


    ''' <summary>
    ''' Disabling the button first prevents a second preview from opening. ShowDialog blocks until
    ''' the preview is dismissed, and then the form closes whether or not the preview opened.
    ''' </summary>
    Private Sub 印刷_Click(sender As System.Object, e As System.EventArgs) Handles 印刷.Click

        印刷.Enabled = False
        Try
            印刷プレビューダイアログ.ClientSize = New System.Drawing.Size(C_X_MARGIN_SUBTTL, 728)
            印刷プレビューダイアログ.ShowDialog()
        Catch ex As Exception
            ' Any exception while showing the preview ends up here, with a message asking the user
            ' to check the default printer setting.
            MsgBox("通常使うプリンタの設定をチェックしてください。", MsgBoxStyle.OkOnly, "プリントアウト処理")
        End Try

        Close()

    End Sub

    Private Sub Frm93Print_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        If LocFirstTime = 0 Then
            Exit Sub
        End If
        LocFirstTime = 0

    End Sub

    ''' <summary>
    ''' The PrintPage handler is attached here, before the timer can trigger the preview that
    ''' renders pages. Each Load adds one more handler to pd.
    ''' </summary>
    Private Sub Frm93Print_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        '画面起動時
        '-----------------------------------------
        LocFirstTime = 1

        ' Calls the MouseLeave handler directly to show the idle status text. The handler ignores
        ' its Nothing arguments.
        Call 印刷_MouseLeave(Nothing, Nothing)

        AddHandler pd.PrintPage, AddressOf pd_PrintPage '印刷イベント指定

        ' The tick comes after Load has returned, so the automatic click happens once the form is
        ' running, not during its construction.
        tmrOneTime.Interval = 300
        tmrOneTime.Enabled = True
    End Sub

    Private Sub tmrOneTime_Tick(sender As Object, e As System.EventArgs) Handles tmrOneTime.Tick
        ' Turning the timer off before clicking makes the automatic click happen once.
        tmrOneTime.Enabled = False
        印刷.PerformClick()
    End Sub

    Private Sub 印刷_MouseEnter(sender As Object, e As System.EventArgs) Handles 印刷.MouseEnter
        ステータス.Text = "クリックして下さい"
    End Sub

    Private Sub 印刷_MouseLeave(sender As Object, e As System.EventArgs) Handles 印刷.MouseLeave
        ステータス.Text = "印刷処理サンプルです"
    End Sub

    ''' <summary>
    ''' Runs each time the preview dialog loads. Pages can render only after pd is assigned as the
    ''' Document.
    ''' </summary>
    Private Sub 印刷プレビューダイアログ_Load(sender As System.Object, e As System.EventArgs) Handles 印刷プレビューダイアログ.Load

        '------------------------
        '印刷プレビュー
        '------------------------
        Dim img As System.Drawing.Image
        Dim ts As ToolStrip
        Dim tsBtn As ToolStripButton
        印刷プレビューダイアログ.DesktopLocation = New Point(0, 0)
        '印刷ドキュメント設定
        印刷プレビューダイアログ.Document = pd
        '印刷ボタン変更
        ts = 印刷プレビューダイアログ.Controls.OfType(Of ToolStrip)().FirstOrDefault()
        ' The first ToolStrip item is taken to be the preview's direct-print button. It is
        ' replaced in place by a button that reuses its image, so a click goes through print_start
        ' and the printer dialog instead of printing straight away.
        If ts IsNot Nothing Then
            img = ts.Items(0).Image
            tsBtn = New ToolStripButton()
            tsBtn.DisplayStyle = ToolStripItemDisplayStyle.Image
            tsBtn.Image = img
            tsBtn.ImageTransparentColor = Color.Magenta
            tsBtn.Name = "ToolStripButton1"
            tsBtn.Size = New System.Drawing.Size(23, 22)
            tsBtn.Text = "プリンタ選択"
            ' Removing and then inserting at index 0 keeps the new button in the same toolbar
            ' position.
            ts.Items.RemoveAt(0)
            ts.Items.Insert(0, tsBtn)
            AddHandler tsBtn.Click, AddressOf print_start
        Else
            ' Mono's preview has a ToolBar, whose first button (print) prints nothing: it opens the
            ' printer choice here.
            Dim tb As ToolBar = 印刷プレビューダイアログ.Controls.OfType(Of ToolBar)().First()
            ' The preview may instead have a ToolBar. In that case only a click on its button at
            ' index 0 is routed to print_start, and other buttons keep their own behaviour.
            AddHandler tb.ButtonClick, Sub(s As Object, ev As ToolBarButtonClickEventArgs)
                                           If tb.Buttons.IndexOf(ev.Button) = 0 Then print_start(s, ev)
                                       End Sub
        End If


        ' A fresh PrinterSettings is set first, but assigning Document afterwards makes the dialog
        ' edit pd's own settings.
        With prtDialog
            .PrinterSettings = New PrinterSettings
            .Document = pd 'PrintDialogと印刷ドキュメント指定
        End With

        ' When G_Preview is 0, the report goes straight to pd's printer, and the preview closes
        ' during its own Load.
        If G_Preview = 0 Then
            pd.Print()
            印刷プレビューダイアログ.Close()
        End If

    End Sub

    ''' <summary>
    ''' Prints only when the dialog returns OK. Cancelling leaves the preview open and prints
    ''' nothing.
    ''' </summary>
    Private Sub print_start(sender As System.Object, e As System.EventArgs)
        If prtDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Mono's preview leaves its own controller on the document: print to the printer.
            pd.PrintController = New StandardPrintController
            pd.Print()
        End If
    End Sub

    ''' <summary>
    ''' Row 0 is the header, and rows 1 to 48 are half-hour slots. The title step must run first
    ''' because it sets prContext, the margins and the LocStartX/LocStartY cursor that the body rows
    ''' read.
    ''' </summary>
    Private Sub DoPrintJUDENDENRYOKUDaily(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim vCount As Integer

        '見出し処理
        Call DoPrintJUDENDENRYOKUDaily_TitleAndPrepare(e)

        For vCount = 0 To 48
            ' A negative flag ends the table. With no negative flag, all 49 rows print, and the
            ' body ends 49 × 20 = 980 units below its first row.
            If G_IF_DMD1DAY_FLG(vCount) < 0 Then Exit For

            Call DoPrintJUDENDENRYOKUDaily_Body(e, vCount)

            LocStartY += C_Y_INTERVAL_MOJI1
        Next

        ' Reached with LocStartY one row below the last printed row.
        Call DoPrintJUDENDENRYOKUDaily_Footer(e)

    End Sub

    ''' <summary>
    ''' Fills the margin fields, cursor and prContext used by the body, draws the title and the
    ''' totals line, and leaves the cursor where the header row goes.
    ''' </summary>
    Private Sub DoPrintJUDENDENRYOKUDaily_TitleAndPrepare(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim vCount As Integer
        Dim vWidth As Integer
        Dim vWk1 As Integer
        Dim vWk2 As Integer
        Dim vWkDaihyo As String
        Dim vWkString As String
        Dim vDMDMax As Single
        Dim vDenryokuGoukei As Single
        Dim vWk_DEN As Single
        Dim vWk_DMD As Single
        Dim vWk_DEN2 As Single

        '余白位置決定
        '-----------------------------------------
        topMargin = e.MarginBounds.Top - 40 '印刷開始上位置
        ' Worked example: a MarginBounds of Top 100 and Left 100 gives topMargin 60 and leftMargin
        ' 55.
        leftMargin = e.MarginBounds.Left - 45  '印刷開始左位置
        LocStartX = leftMargin
        LocStartY = topMargin
        bottomMargin = e.MarginBounds.Bottom + 30 '印刷最終下位置
        rightMargin = e.MarginBounds.Right + C_Y_INTERVAL_MOJI1 '印刷最終右位置
        prContext = e.Graphics

        '印刷日付け
        '-----------------------------------------
        vWkString = "受電電力日報　　" & G_IF_YYYY.ToString & "年" & G_IF_MM.ToString & "月" & G_IF_DD.ToString & "日"
        ' PrString takes the vertical position first and the horizontal one second.
        Call PrString(topMargin, leftMargin + 160, vWkString)

        '集計値の取得
        '-----------------------------------------
        vDenryokuGoukei = 0
        ' The running maximum starts at -99, so any reading above -99 replaces it.
        vDMDMax = -99

        ' Odd slots count as demand values as they are. For an even slot the demand is 2 × the
        ' slot's value − the previous slot's value, and only even-slot values add to the total.
        ' Example: DMD(1)=50 and DMD(2)=120 give candidates 50 and 190, a total of 120, and a
        ' maximum of 190. These are the same figures the body prints in its demand column.
        For vCount = 1 To 48
            vWk_DMD = G_IF_DMD1DAY_DMD(vCount)
            vWk_DEN = vWk_DMD

            If vCount Mod 2 = 0 Then
                vWk_DEN2 = G_IF_DMD1DAY_DMD(vCount - 1)
                vWk_DEN = vWk_DEN * 2 - vWk_DEN2
                vDenryokuGoukei += vWk_DMD
            End If

            If vWk_DEN > vDMDMax Then vDMDMax = vWk_DEN
        Next

        'サブタイトルの作成
        '-----------------------------------------
        vWkDaihyo = "当日受電電力量：" & vDenryokuGoukei.ToString("0.0") & " kwh" & _
                    "   最大デマンド値:" & vDMDMax.ToString("0.0") & " kw"

        ' The subtitle sits 50 units below the title and is indented 10. The table then starts 25
        ' below the subtitle, indented 18 from leftMargin.
        vWk1 = LocStartY + C_Y_INTERVAL_MOJI0
        vWk2 = leftMargin + C_X_MARGIN_MOJI0
        Call PrString1(vWk1, vWk2, vWkDaihyo)

        LocStartX = leftMargin + C_Y_MARGIN_MOJI0
        LocStartY = vWk1 + C_Y_INTERVAL_MOJI00

    End Sub

    ''' <summary>
    ''' Builds four column texts for row intNo and draws them at the current LocStartY. Slot 0 of
    ''' vWork is never filled, because the columns are indexed from 1 to 4.
    ''' </summary>
    Private Sub DoPrintJUDENDENRYOKUDaily_Body(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal intNo As Integer)
        Dim int1 As Integer
        Dim int11 As Integer = LocStartX
        Dim int2 As Integer
        Dim int22 As Integer = LocStartY

        Dim vWork(4) As String
        Dim vWkDenryoku As Single
        Dim vWkDMD As Single
        Dim vWkPointY As Integer

        If intNo = 0 Then
            vWork(1) = "時刻"
            vWork(2) = "受電電力値"
            vWork(3) = "デマンド値"
            vWork(4) = "動作"
        Else

            ' Two slots make one hour. Example: intNo 5 gives (4)\2 = 2, so "02:00"; intNo 6 gives
            ' 5\2 = 2, so "02:30".
            vWkPointY = (intNo - 1) \ 2
            If intNo Mod 2 <> 0 Then
                vWork(1) = vWkPointY.ToString("00") & ":00"
                vWork(2) = ""
                ' PadLeft(6) right-aligns the number within six characters, so the fixed-pitch
                ' font lines up the decimal points.
                vWork(3) = G_IF_DMD1DAY_DMD(intNo).ToString("0.0").PadLeft(6) & " kw"
            Else
                vWork(1) = vWkPointY.ToString("00") & ":30"
                vWork(2) = G_IF_DMD1DAY_DMD(intNo).ToString("0.0").PadLeft(6) & " kwh"

                ' Same derivation as the title step: 2 × this slot − the previous slot. Example:
                ' 120 and 50 give 190.0 kw.
                vWkDMD = G_IF_DMD1DAY_DMD(intNo) * 2 - G_IF_DMD1DAY_DMD(intNo - 1)
                vWork(3) = vWkDMD.ToString("0.0").PadLeft(6) & " kw"
            End If
            ' The fourth column shows whatever DoRetDemandSTS returns for the row's flag.
            vWork(4) = DoRetDemandSTS(G_IF_DMD1DAY_FLG(intNo))
        End If


        int1 = int11
        ' Columns are placed cumulatively: the first at LocStartX, the second 85 to the right, and
        ' the third and fourth 135 further each. That puts them at offsets 0, 85, 220 and 355.
        For int2 = 1 To 4
            If int2 = 1 Then
                int1 = int1 + 0
            ElseIf int2 = 2 Then
                int1 = int1 + C_X_INTERVAL_MOJI2
            Else
                int1 = int1 + C_X_INTERVAL_MOJI3
            End If
            Call PrString1(int22, int1, vWork(int2))
            int11 = int1
        Next

    End Sub


    ''' <summary>
    ''' Called after the last body row, with LocStartY already one row below it.
    ''' </summary>
    Private Sub DoPrintJUDENDENRYOKUDaily_Footer(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim vCount As Integer
        Dim vWidth As Integer
        Dim vWk1 As Integer
        Dim vWk2 As Integer
    End Sub


    ''' <summary>
    ''' Order matters here: the title step sets the margins and prContext that both halves draw
    ''' with.
    ''' </summary>
    Private Sub DoPrintSampleORG1(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Call DoPrintSample_TitleAndPrepareORG1(e)

        Call DoPrintSample_TopHalfORG1(e)

        Call DoPrintSample_BottomHalfORG1(e)


    End Sub

    ''' <summary>
    ''' The margins differ from the daily report: top is not shifted and left is 15 inside
    ''' MarginBounds. The date and time are printed 40 units above topMargin.
    ''' </summary>
    Private Sub DoPrintSample_TitleAndPrepareORG1(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim vWkString As String

        '余白位置決定
        '-----------------------------------------
        topMargin = e.MarginBounds.Top - 0 '印刷開始上位置
        bottomMargin = e.MarginBounds.Bottom + 30 '印刷最終下位置
        leftMargin = e.MarginBounds.Left - 15  '印刷開始左位置
        rightMargin = e.MarginBounds.Right + C_Y_INTERVAL_MOJI1 '印刷最終右位置

        prContext = e.Graphics
        '印刷日付け
        '-----------------------------------------
        vWkString = DateString
        ' DateString uses hyphens as separators; replacing them gives a slash-separated date.
        vWkString = vWkString.Replace("-", "/")

        Call PrString(topMargin - 40, leftMargin - 30, _
                          "　" & Space(2) & vWkString & " " & _
                          TimeString)

    End Sub

    ''' <summary>
    ''' Draws a 420-high outer box and three sections: basic settings, management numbers and print
    ''' settings. In the grid loops vIntX holds the vertical position and vIntY the horizontal one,
    ''' because PrString1 takes the row first.
    ''' </summary>
    Private Sub DoPrintSample_TopHalfORG1(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim vDMD As Integer
        Dim vSyori(,) As String
        Dim vKanri(,) As String

        Dim vIntX As Integer
        Dim vIntY As Integer
        Dim vIntXInterval As Integer
        Dim vIntYInterval As Integer

        Dim vDelstr As String

        Dim vWidth As Integer
        Dim vWk1 As Integer
        Dim vWk2 As Integer

        Dim vCount1 As Integer
        Dim vCount2 As Integer

        ''============================
        '基本設定BOX
        ''============================
        '基本設定箱
        '----------------------------
        e.Graphics.DrawRectangle(New System.Drawing.Pen(Color.Black), leftMargin, topMargin, _
                                 (rightMargin - leftMargin + 1), 420)

        Call PrString1(topMargin + C_X_MARGIN_MOJI0, leftMargin + C_X_MARGIN_MOJI0, "基本設定")

        e.Graphics.DrawRectangle(New System.Drawing.Pen(Color.Black), leftMargin + C_X_MARGIN_MOJI0, _
                                 topMargin + 37, _
                                 rightMargin - leftMargin - C_Y_INTERVAL_MOJI1, 85)
        '-------------------丁合------------------------------
        ReDim vSyori(3, 3)
        ReDim vKanri(3, 3)

        vIntXInterval = 4
        vIntYInterval = 5

        vIntY = leftMargin + C_Y_INTERVAL_MOJI00
        vIntX = topMargin + 40

        vDMD = 15000

        vSyori(0, 0) = "面付け左右"
        vSyori(0, 1) = "面付け天地"
        vSyori(0, 2) = "面付け合計"

        vSyori(1, 0) = "面付け方式"
        vSyori(1, 1) = "番号転換方式"
        vSyori(1, 2) = "初期面付け位置"

        vSyori(2, 0) = "大判枚数" '大判枚数
        vSyori(2, 1) = "転換単位" '転換単位
        vSyori(2, 2) = "基準番号"


        vWidth = 1
        vCount2 = 1


        ' Format with "#" gives the plain number, so the grid shows "4列", "5段" and, from 4 × 5,
        ' "20個".
        vKanri(0, 0) = Format(vIntXInterval, "#") & "列"
        vKanri(0, 1) = Format(vIntYInterval, "#") & "段"
        vKanri(0, 2) = Format(vIntXInterval * vIntYInterval, "##") & "個"

        vKanri(1, 0) = "前進"
        vKanri(1, 1) = "前進"
        vKanri(1, 2) = "左下"

        vKanri(2, 0) = "" '大判枚数
        vKanri(2, 1) = Format(vWidth, "#") '転換単位
        vKanri(2, 2) = "" '基準番号

        ' Label columns start at leftMargin+25 and are 200 apart (C_Y_INTERVAL_MOJI0 × 4). Rows
        ' are 30 apart from topMargin+40. The second column's label is therefore at
        ' leftMargin+225.
        For vCount1 = 0 To 2
            For vCount2 = 0 To 2
                Call PrString1(vIntX, vIntY, vSyori(vCount1, vCount2))
                vIntY += C_Y_INTERVAL_MOJI0 * 4
            Next
            vIntY = leftMargin + C_Y_INTERVAL_MOJI00
            vIntX += 30
        Next

        vIntY = leftMargin + 140
        vIntX = topMargin + 40

        ' Values use their own column origin and spacing, leftMargin+140 with a step of 220, so
        ' the second column's value lands at leftMargin+360.
        For vCount1 = 0 To 2
            For vCount2 = 0 To 2
                Call PrString1(vIntX, vIntY, vKanri(vCount1, vCount2))
                vIntY += 220
            Next
            vIntY = leftMargin + 140
            vIntX += 30
        Next

        Call PrString1(topMargin + C_Y_INTERVAL_MOJI1 * 7, leftMargin + C_X_MARGIN_MOJI0, _
                        "管理番号")


        e.Graphics.DrawRectangle(New System.Drawing.Pen(Color.Black), leftMargin + C_X_MARGIN_MOJI0, _
                                 topMargin + 167, _
                                 leftMargin + 225, 85)
        '値保留
        vIntY = leftMargin + C_Y_INTERVAL_MOJI00
        ' The management-number labels go at 170, 200 and 230 below topMargin, just inside the box
        ' drawn at +167.
        vIntX = topMargin + 170


        PrString1(vIntX, vIntY, "正紙")
        vIntX += 30

        PrString1(vIntX, vIntY, "損紙")
        vIntX += 30

        PrString1(vIntX, vIntY, "校正紙")

        vIntY = leftMargin + 140
        vIntX = topMargin + 170

        PrString1(vIntX, vIntY, Space(8) & "")
        vIntX += 30

        PrString1(vIntX, vIntY, Space(8) & "")
        vIntX += 30

        PrString1(vIntX, vIntY, Space(8) & "")

        Call PrString1(topMargin + 270, leftMargin + C_X_MARGIN_MOJI0, _
                        "印刷設定")

        e.Graphics.DrawRectangle(New System.Drawing.Pen(Color.Black), leftMargin + C_X_MARGIN_MOJI0, _
                                 topMargin + 297, _
                                 leftMargin + 225, 85)

        vIntY = leftMargin + C_Y_INTERVAL_MOJI00
        ' The print-setting labels follow the same 30-unit spacing from topMargin+300. Their
        ' values sit further right, at leftMargin+180.
        vIntX = topMargin + 300

        PrString1(vIntX, vIntY, "開始番号")
        vIntX += 30

        PrString1(vIntX, vIntY, "番号割付方式")
        vIntX += 30

        PrString1(vIntX, vIntY, "印刷枚数")

        vDelstr = ""

        vIntY = leftMargin + 180
        vIntX = topMargin + 300

        PrString1(vIntX, vIntY, "")
        vIntX += 30

        PrString1(vIntX, vIntY, vDelstr)
        vIntX += 30

        PrString1(vIntX, vIntY, "    枚")


    End Sub

    ''' <summary>
    ''' Draws a 668 × 500 grid that starts 480 below topMargin, with a caption 40 above it.
    ''' </summary>
    Private Sub DoPrintSample_BottomHalfORG1(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim vDsp As UInteger
        Dim vDspLeft As Integer = leftMargin
        Dim vDspTop As Integer = topMargin + 480

        Dim vFrameStartx As Integer
        Dim vFrameStarty As Integer

        Dim vDraw As Integer
        Dim vWidthPage As Integer
        Dim vHeightPage As Integer

        Call PrString(vDspTop - 40, leftMargin - 30, _
                              "　 枚目を表示中")


        e.Graphics.DrawRectangle(New System.Drawing.Pen(Color.Black), leftMargin, _
                            vDspTop, _
                            (167 * 4), 500)

        For vCount2 As Integer = 1 To 3
            e.Graphics.DrawLine(New System.Drawing.Pen(Color.Black), _
                            vDspLeft + 167 * vCount2, vDspTop, _
                            vDspLeft + 167 * vCount2, vDspTop + 500)
        Next

        For vCount2 As Integer = 1 To 4
            e.Graphics.DrawLine(New System.Drawing.Pen(Color.Black), _
                            vDspLeft, vDspTop + 100 * vCount2, _
                            vDspLeft + 167 * 4, vDspTop + 100 * vCount2)
        Next


        vDsp = 1

        vFrameStartx = vDspLeft + 5

        vDsp = 1

        vFrameStarty = 0
        vDraw = 1

        vWidthPage = 166
        vHeightPage = 42

    End Sub


    ''' <summary>
    ''' Self-contained layout that sets its own margins and prContext. It repeats the settings boxes
    ''' with filled values and adds a grid of numbered cells below.
    ''' </summary>
    Private Sub DoPrintSampleORG2(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim vDsp As UInteger

        Dim vStr As String
        Dim vFrameStartx As Integer
        Dim vStrY As Integer

        Dim vDraw As UInteger
        Dim vX As Integer
        Dim vY As Integer

        Dim vIntX As Integer
        Dim vIntY As Integer
        Dim vIntXInterval As Integer
        Dim vIntYInterval As Integer
        Dim vDMD As Integer
        Dim vWidth As Integer
        Dim vKijun As Integer
        Dim vString As String
        Dim vDelstr As String
        Dim vTokumei As Integer

        Dim vCount1 As Integer
        Dim vCount2 As Integer

        Dim vSyori(,) As String
        Dim vKanri(,) As String

        '余白位置決定
        '-----------------------------------------
        topMargin = e.MarginBounds.Top - 40 '印刷開始上位置
        bottomMargin = e.MarginBounds.Bottom + 30 '印刷最終下位置
        leftMargin = e.MarginBounds.Left - 21  '印刷開始左位置
        rightMargin = e.MarginBounds.Right + C_Y_INTERVAL_MOJI1 '印刷最終右位置
        prContext = e.Graphics
        e.Graphics.DrawRectangle(New System.Drawing.Pen(Color.Black), leftMargin, _
                                topMargin, _
                                (rightMargin - leftMargin + 1), 420)

        '印刷日付け
        '-----------------------------------------
        vString = DateString
        vString = vString.Replace("-", "/")

        Call PrString(topMargin - 40, leftMargin - 30, _
                                        "通常割付 " & vString & " " & _
                                        TimeString)



        ''============================
        '基本設定BOX
        ''============================
        '基本設定箱
        '----------------------------
        Call PrString1(topMargin + C_X_MARGIN_MOJI0, leftMargin + C_X_MARGIN_MOJI0, "基本設定")

        e.Graphics.DrawRectangle(New System.Drawing.Pen(Color.Black), leftMargin + C_X_MARGIN_MOJI0, _
                                 topMargin + 37, _
                                 rightMargin - leftMargin - C_Y_INTERVAL_MOJI1, 85)
        '-------------------丁合------------------------------
        ReDim vSyori(3, 3)
        ReDim vKanri(3, 3)

        vIntXInterval = 4
        vIntYInterval = 5

        vIntY = leftMargin + C_Y_INTERVAL_MOJI00
        vIntX = topMargin + 40
        vDMD = 15000
        vWidth = 1
        vKijun = 1

        vSyori(0, 0) = "面付け左右"
        vSyori(0, 1) = "面付け天地"
        vSyori(0, 2) = "面付け合計"

        vSyori(1, 0) = "面付け方式"
        vSyori(1, 1) = "番号転換方式"
        vSyori(1, 2) = "初期面付け位置"

        vSyori(2, 0) = "大判枚数" '大判枚数
        vSyori(2, 1) = "転換単位" '転換単位
        vSyori(2, 2) = "基準番号"

        vKanri(0, 0) = Format(vIntXInterval, "#") & "列"
        vKanri(0, 1) = Format(vIntYInterval, "#") & "段"
        vKanri(0, 2) = Format(vIntXInterval * vIntYInterval, "##") & "個"

        vKanri(1, 0) = "前進"
        vKanri(1, 1) = "前進"
        vKanri(1, 2) = "左下"

        ' Format(15000, "#####") gives "15000". Format(1, "00000#") pads to six digits, "000001".
        vKanri(2, 0) = Format(vDMD, "#####") '大判枚数
        vKanri(2, 1) = Format(vWidth, "#") '転換単位
        vKanri(2, 2) = Format(vKijun, "00000#") '基準番号

        For vCount1 = 0 To 2
            For vCount2 = 0 To 2
                Call PrString1(vIntX, vIntY, vSyori(vCount1, vCount2))
                vIntY += C_Y_INTERVAL_MOJI0 * 4
            Next
            vIntY = leftMargin + C_Y_INTERVAL_MOJI00
            vIntX += 30
        Next

        vIntY = leftMargin + 140
        vIntX = topMargin + 40

        For vCount1 = 0 To 2
            For vCount2 = 0 To 2
                Call PrString1(vIntX, vIntY, vKanri(vCount1, vCount2))
                vIntY += 220
            Next
            vIntY = leftMargin + 140
            vIntX += 30
        Next

        Call PrString1(topMargin + C_Y_INTERVAL_MOJI1 * 7, leftMargin + C_X_MARGIN_MOJI0, _
                        "管理番号")


        e.Graphics.DrawRectangle(New System.Drawing.Pen(Color.Black), leftMargin + C_X_MARGIN_MOJI0, _
                                 topMargin + 167, _
                                 leftMargin + 225, 85)
        '値保留
        vIntY = leftMargin + C_Y_INTERVAL_MOJI00
        vIntX = topMargin + 170


        PrString1(vIntX, vIntY, "正紙")
        vIntX += 30

        PrString1(vIntX, vIntY, "損紙")
        vIntX += 30

        PrString1(vIntX, vIntY, "校正紙")

        vIntY = leftMargin + 140
        vIntX = topMargin + 170

        PrString1(vIntX, vIntY, "")
        vIntX += 30

        PrString1(vIntX, vIntY, "")
        vIntX += 30

        PrString1(vIntX, vIntY, "")

        Call PrString1(topMargin + 270, leftMargin + C_X_MARGIN_MOJI0, _
                        "印刷設定")

        e.Graphics.DrawRectangle(New System.Drawing.Pen(Color.Black), leftMargin + C_X_MARGIN_MOJI0, _
                                 topMargin + 297, _
                                 leftMargin + 225, 85)

        ''値保留
        vIntY = leftMargin + C_Y_INTERVAL_MOJI00
        vIntX = topMargin + 300

        PrString1(vIntX, vIntY, "開始番号")
        vIntX += 30

        PrString1(vIntX, vIntY, "番号割付方式")
        vIntX += 30

        PrString1(vIntX, vIntY, "印刷枚数")

        vDelstr = ""
        vString = ""

        vIntY = leftMargin + 180
        vIntX = topMargin + 300

        PrString1(vIntX, vIntY, vDelstr)
        vIntX += 30

        PrString1(vIntX, vIntY, vString)
        vIntX += 30

        PrString1(vIntX, vIntY, "    枚")

        vDsp = 1

        vX = leftMargin
        vY = topMargin + 540

        Call PrString(topMargin + 500, leftMargin - 30, "    サンプル表示 枚目を表示中")

        ' The grid box spans the margin width, while the lines drawn below span 668 units from
        ' leftMargin.
        e.Graphics.DrawRectangle(New System.Drawing.Pen(Color.Black), leftMargin, _
                            topMargin + 540, _
                            (rightMargin - leftMargin + 1), 500)

        '縦と横のラインを描く
        For vCount1 = 1 To 3
            For vCount2 = 1 To 4
                e.Graphics.DrawLine(New System.Drawing.Pen(Color.Black), vX, vY + 100 * vCount2, _
                                vX + 668, vY + 100 * vCount2)
            Next

            e.Graphics.DrawLine(New System.Drawing.Pen(Color.Black), _
                                vX + 167 * vCount1, vY, _
                                vX + 167 * vCount1, vY + 500)
        Next

        vDraw = 1
        vFrameStartx = vX + 5
        vDraw = 1
        vTokumei = 0

        ' Fills cells from the bottom row upward, because vStrY starts at vY+505 and drops by 100
        ' before each draw. vTokumei grows by 5 per column minus 1 back, so column c, row r
        ' (counted from the bottom) prints 1 + 15000 × (5c + r). Examples: "AB000001C" in the
        ' bottom-left cell, "AB075001C" at the bottom of column 1, and "AB285001C" at the top of
        ' column 3.
        For vCount1 = 0 To 3
            vStrY = vY + 505
            For vCount2 = 0 To 4
                vStrY -= 100
                vStr = "AB" & Format(vDraw + 15000 * (vCount1 + vTokumei), "000000") & "C"
                ' Each label is drawn four times per cell, at horizontal offsets 5 and 102 and
                ' vertical offsets 0 and 82.
                Call PrString2(vStrY, vFrameStartx + 167 * vCount1, vStr)
                Call PrString2(vStrY + 82, vFrameStartx + 167 * vCount1, vStr)
                Call PrString2(vStrY, vFrameStartx + 97 + 167 * vCount1, vStr)
                Call PrString2(vStrY + 82, vFrameStartx + 97 + 167 * vCount1, vStr)
                vTokumei += 1
            Next
            vTokumei -= 1
        Next

    End Sub

    ''' <summary>
    ''' The four lines form a box inset from the page edges by the margins on all sides. Example: a
    ''' page of 850 × 1100 with margins of 100 gives corners (100,100) and (750,1000).
    ''' </summary>
    Private Sub DoPrintSampleORG(ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        leftMargin = e.MarginBounds.Left  '印刷開始左位置
        topMargin = e.MarginBounds.Top     '印刷開始上位置
        prContext = e.Graphics  '印刷オブジェクト

        '指定された Pen オブジェクトを使用して、直線を描画します
        '(Pen オブジェクトの指定をしないとエラー発生）

        prContext.DrawLine(Pens.Black, leftMargin, topMargin, leftMargin + _
                           (e.PageBounds.Width - 2 * leftMargin), Me.topMargin)
        prContext.DrawLine(Pens.Black, leftMargin, topMargin, leftMargin, _
                           topMargin + (e.PageBounds.Height - 2 * Me.topMargin))
        prContext.DrawLine(Pens.Black, leftMargin + (e.PageBounds.Width - 2 * _
                        leftMargin), topMargin, leftMargin + (e.PageBounds.Width - _
                        2 * leftMargin), topMargin + (e.PageBounds.Height - _
                        2 * topMargin))
        prContext.DrawLine(Pens.Black, leftMargin, topMargin + _
                           (e.PageBounds.Height - 2 * topMargin), leftMargin + _
                           (e.PageBounds.Width - 2 * leftMargin), topMargin + _
                           (e.PageBounds.Height - 2 * topMargin))


        Call PrString(0 + C_X_MARGIN_MOJI0, 100, "日本語表示")

        Call PrString(1, 0, "日本語表示")
    End Sub

    ''' <summary>
    ''' Every job is a single page, because HasMorePages is cleared after each drawing.
    ''' </summary>
    Private Sub pd_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Call DoApplicationEachJob(e)
        e.HasMorePages = False
    End Sub

    ''' <summary>
    ''' Chooses the layout for a page; here it is always the daily report.
    ''' </summary>
    Private Sub DoApplicationEachJob(ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        '
        '指定形式に基づき印刷処理をしてください
        '
        Call DoPrintJUDENDENRYOKUDaily(e)
    End Sub

    Private Sub DoMOJILine(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal intX As Integer, ByVal intY As Integer)

        Dim intCount As Integer
        Dim cpPen = New Pen(Color.Red, 1)
        cpPen.DashStyle = Drawing2D.DashStyle.Dash

        ' Step 5 up to 16 draws four dashed red lines, at offsets 0, 5, 10 and 15, each 112 long.
        ' The pen is disposed afterwards because it is created for each call.
        For intCount = 0 To 16 Step 5
            e.Graphics.DrawLine(cpPen, intX, intY + intCount, intX + 112, intY + intCount)
        Next

        cpPen.Dispose()
    End Sub


    ''' <summary>
    ''' Centres str within intWidth from x. The text is measured in pf with wrapping at intWidth,
    ''' and the left edge is x + (intWidth − width) \ 2. Example: intWidth 200 and a measured width
    ''' of 120.4 give ToInt32(79.6) = 80, and 80 \ 2 = 40, so the text is drawn at x+40.
    ''' </summary>
    Private Sub PrStringCenter(ByVal row As Integer, ByVal x As Integer, ByVal str As String, ByVal intWidth As Integer)
        Dim r As Integer = System.Convert.ToInt32(row)
        Dim sf As System.Drawing.StringFormat = New System.Drawing.StringFormat()
        Dim ss As System.Drawing.SizeF = prContext.MeasureString(str, pf, intWidth, sf)

        prContext.DrawString(str, pf, System.Drawing.Brushes.Black, _
                                x + Convert.ToInt32(intWidth - ss.Width) \ 2, r)

    End Sub

    ''' <summary>
    ''' Same centring as PrStringCenter, measured and drawn with pf1.
    ''' </summary>
    Private Sub PrStringCenter1(ByVal row As Integer, ByVal x As Integer, ByVal str As String, ByVal intWidth As Integer)
        Dim r As Integer = System.Convert.ToInt32(row)
        Dim sf As System.Drawing.StringFormat = New System.Drawing.StringFormat()
        Dim ss As System.Drawing.SizeF = prContext.MeasureString(str, pf1, intWidth, sf)

        prContext.DrawString(str, pf1, System.Drawing.Brushes.Black, _
                                x + Convert.ToInt32(intWidth - ss.Width) \ 2, r)
    End Sub

    ''' <summary>
    ''' Same centring, with pf2. The left edge is held in c before drawing.
    ''' </summary>
    Private Sub PrStringCenter2(ByVal row As Integer, ByVal x As Integer, ByVal str As String, ByVal intWidth As Integer)
        Dim r As Integer = System.Convert.ToInt32(row)
        Dim c As Integer
        Dim sf As System.Drawing.StringFormat = New System.Drawing.StringFormat()
        Dim ss As System.Drawing.SizeF = prContext.MeasureString(str, pf2, intWidth, sf)

        c = x + Convert.ToInt32(intWidth - ss.Width) \ 2
        prContext.DrawString(str, pf2, System.Drawing.Brushes.Black, c, r)
    End Sub

    ''' <summary>
    ''' Same centring, with pf3.
    ''' </summary>
    Private Sub PrStringCenter3(ByVal row As Integer, ByVal x As Integer, ByVal str As String, ByVal intWidth As Integer)
        Dim r As Integer = System.Convert.ToInt32(row)
        Dim sf As System.Drawing.StringFormat = New System.Drawing.StringFormat()
        Dim ss As System.Drawing.SizeF = prContext.MeasureString(str, pf3, intWidth, sf)

        prContext.DrawString(str, pf3, System.Drawing.Brushes.Black, _
                                x + Convert.ToInt32(intWidth - ss.Width) \ 2, r)
    End Sub

    ''' <summary>
    ''' Draws with pf, with its top-left corner at (x, row); row is the vertical coordinate.
    ''' </summary>
    Private Sub PrString(ByVal row As Integer, ByVal x As Integer, ByVal str As String)
        Dim r As Integer = 0

        r = System.Convert.ToInt32(row)
        prContext.DrawString(str, pf, System.Drawing.Brushes.Black, x, r)
    End Sub

    ''' <summary>
    ''' Same as PrString, with pf1. The table rows and settings boxes use this one.
    ''' </summary>
    Private Sub PrString1(ByVal row As Integer, ByVal x As Integer, ByVal str As String)
        Dim r As Integer = 0

        r = System.Convert.ToInt32(row)
        prContext.DrawString(str, pf1, System.Drawing.Brushes.Black, x, r)
    End Sub
    ''' <summary>
    ''' Same as PrString, with pf2. The sample grid's cell labels use this one.
    ''' </summary>
    Private Sub PrString2(ByVal row As Integer, ByVal x As Integer, ByVal str As String)
        Dim r As Integer = 0
        r = System.Convert.ToInt32(row)

        prContext.DrawString(str, pf2, System.Drawing.Brushes.Black, x, r)
    End Sub

    ''' <summary>
    ''' Same as PrString, with pf3.
    ''' </summary>
    Private Sub PrString3(ByVal row As Integer, ByVal x As Integer, ByVal str As String)
        Dim r As Integer = 0
        r = System.Convert.ToInt32(row)

        prContext.DrawString(str, pf3, System.Drawing.Brushes.Black, x, r)
    End Sub

    ''' <summary>
    ''' Maps 1–20 onto 1–23 and skips 6, 12 and 18, which equals n + (n − 1) \ 5. Examples: 6 → 7,
    ''' 11 → 13, 20 → 23. Any other input, including 0 or a negative, returns 1.
    ''' </summary>
    Private Function DoRet24LocNo(ByVal int20LocNo As Integer) As Integer
        Select Case int20LocNo
            Case 1 : DoRet24LocNo = 1
            Case 2 : DoRet24LocNo = 2
            Case 3 : DoRet24LocNo = 3
            Case 4 : DoRet24LocNo = 4
            Case 5 : DoRet24LocNo = 5
            Case 6 : DoRet24LocNo = 7
            Case 7 : DoRet24LocNo = 8
            Case 8 : DoRet24LocNo = 9
            Case 9 : DoRet24LocNo = 10
            Case 10 : DoRet24LocNo = 11
            Case 11 : DoRet24LocNo = 13
            Case 12 : DoRet24LocNo = 14
            Case 13 : DoRet24LocNo = 15
            Case 14 : DoRet24LocNo = 16
            Case 15 : DoRet24LocNo = 17
            Case 16 : DoRet24LocNo = 19
            Case 17 : DoRet24LocNo = 20
            Case 18 : DoRet24LocNo = 21
            Case 19 : DoRet24LocNo = 22
            Case 20 : DoRet24LocNo = 23
            Case Else
                DoRet24LocNo = 1
        End Select
    End Function

End Class
