' Lets the user choose seven display colors (form background, form text, graph background, two bar
' colors, reference line and graph text) that are held in shared global variables. On load the
' form paints itself and seven swatch labels from those globals, then swaps in translated
' captions. Each pick button opens the one shared ColorDialog preset to the current value; on OK
' it writes the global, repaints the matching swatch and saves the red, green and blue parts
' through DoSetIniColoer under a fixed key. Text comparisons in this file are case-insensitive
' because of Option Compare Text.
Option Compare Text

' FileName : FrmGlaphSetting.vb
' Created  : 2013/01/07
' Update   : 2015/02/20
'                Modify Align By Tool
' contents : module for Eco Data viewer for window.

Imports System.Windows.Forms

Public Class FrmGlaphSetting

    ' Description: Loadメソッド
    '               フォーム起動時処理
    ' Argument   : なし
    ' Return     : なし
    ' Created    : 2012.12.10
    Private Sub FrmGlaphSetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form's own background and label text colors are read from the globals only here, so
        ' a new form or text color reaches this form's labels the next time it is opened.
        Me.Icon = G_MyIcon
        Me.BackColor = G_bBackColoer
        Me.Label1.ForeColor = G_bForeColor
        Me.Label2.ForeColor = G_bForeColor
        Me.Label3.ForeColor = G_bForeColor
        Me.Label4.ForeColor = G_bForeColor
        Me.Label5.ForeColor = G_bForeColor
        Me.Label6.ForeColor = G_bForeColor
        Me.Label7.ForeColor = G_bForeColor
        Me.lblColoer7.ForeColor = G_bForeColor
        Me.Label9.ForeColor = G_bForeColor

        ' Each swatch shows the global its button edits: Button1 to Button6 pair with lblColoer1
        ' to lblColoer6, and Button8 pairs with lblColoer7.
        Me.lblColoer1.BackColor = G_bBackColoer
        Me.lblColoer2.BackColor = G_bGlaphBackColoer
        Me.lblColoer3.BackColor = G_bBarColoer
        Me.lblColoer4.BackColor = G_bBarColoer2
        Me.lblColoer5.BackColor = G_bKijunBarColoer
        Me.lblColoer6.BackColor = G_bStringColoer
        Me.lblColoer7.BackColor = G_bForeColor

        ' Runs after the colors are set and changes only texts, so the two steps can be reordered
        ' without effect.
        DoSwitchingLanguage()

    End Sub

    ' Description: フォーム背景色
    '               ボタン処理
    ' Argument   : なし
    ' Return     : なし
    ' Created    : 2012.12.10
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Presetting the dialog makes it open on the current color; Cancel leaves the global, the
        ' swatch and the saved value all unchanged.
        Me.ColorDialog1.Color = G_bBackColoer
        If Me.ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            G_bBackColoer = Me.ColorDialog1.Color
            Me.lblColoer1.BackColor = G_bBackColoer

            ' Only R, G and B are saved, so any alpha is dropped; a color with R=255, G=128, B=0
            ' is stored as those three numbers under the key BackColoer.
            DoSetIniColoer("BackColoer", G_bBackColoer.R, G_bBackColoer.G, G_bBackColoer.B)

        End If
    End Sub

    ' Description: グラフ背景色
    '               ボタン処理
    ' Argument   : なし
    ' Return     : なし
    ' Created    : 2012.12.10
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Same pattern as the form background, but for the graph area, saved under
        ' GlaphBackColoer.
        Me.ColorDialog1.Color = G_bGlaphBackColoer
        If Me.ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            G_bGlaphBackColoer = Me.ColorDialog1.Color
            Me.lblColoer2.BackColor = G_bGlaphBackColoer

            DoSetIniColoer("GlaphBackColoer", G_bGlaphBackColoer.R, G_bGlaphBackColoer.G, G_bGlaphBackColoer.B)

        End If

    End Sub

    ' Description: グラフバー色１
    '               ボタン処理
    ' Argument   : なし
    ' Return     : なし
    ' Created    : 2012.12.10
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' First bar color, saved under BarColoer.
        Me.ColorDialog1.Color = G_bBarColoer
        If Me.ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            G_bBarColoer = Me.ColorDialog1.Color
            Me.lblColoer3.BackColor = G_bBarColoer

            DoSetIniColoer("BarColoer", G_bBarColoer.R, G_bBarColoer.G, G_bBarColoer.B)

        End If

    End Sub

    ' Description: グラフバー色２
    '               ボタン処理
    ' Argument   : なし
    ' Return     : なし
    ' Created    : 2012.12.10
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Second bar color, kept separately in G_bBarColoer2 and saved under BarColoer2.
        Me.ColorDialog1.Color = G_bBarColoer2
        If Me.ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            G_bBarColoer2 = Me.ColorDialog1.Color
            Me.lblColoer4.BackColor = G_bBarColoer2

            DoSetIniColoer("BarColoer2", G_bBarColoer2.R, G_bBarColoer2.G, G_bBarColoer2.B)

        End If
    End Sub

    ' Description: グラフ基準線
    '               ボタン処理
    ' Argument   : なし
    ' Return     : なし
    ' Created    : 2012.12.10
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Reference line color, saved under KijunBarColoer.
        Me.ColorDialog1.Color = G_bKijunBarColoer
        If Me.ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            G_bKijunBarColoer = Me.ColorDialog1.Color
            Me.lblColoer5.BackColor = G_bKijunBarColoer

            DoSetIniColoer("KijunBarColoer", G_bKijunBarColoer.R, G_bKijunBarColoer.G, G_bKijunBarColoer.B)

        End If

    End Sub

    ' Description: グラフ文字色
    '               ボタン処理
    ' Argument   : なし
    ' Return     : なし
    ' Created    : 2012.12.10
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Graph text color, saved under StringColoer.
        Me.ColorDialog1.Color = G_bStringColoer
        If Me.ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            G_bStringColoer = Me.ColorDialog1.Color
            Me.lblColoer6.BackColor = G_bStringColoer

            DoSetIniColoer("StringColoer", G_bStringColoer.R, G_bStringColoer.G, G_bStringColoer.B)

        End If

    End Sub
    ' Description: フォーム文字色
    '               ボタン処理
    ' Argument   : なし
    ' Return     : なし
    ' Created    : 2012.12.10
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' Form text color; its swatch is lblColoer7, the one label whose ForeColor is also set
        ' from this global on load.
        Me.ColorDialog1.Color = G_bForeColor
        If Me.ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            G_bForeColor = Me.ColorDialog1.Color
            Me.lblColoer7.BackColor = G_bForeColor

            DoSetIniColoer("ForeColor", G_bForeColor.R, G_bForeColor.G, G_bForeColor.B)

        End If

    End Sub
    ' Description: 戻る
    '               ボタン処理
    ' Argument   : なし
    ' Return     : なし
    ' Created    : 2012.12.10
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Every pick is stored as soon as it is chosen, so closing needs no save step and undoes
        ' nothing.
        Me.Close()

    End Sub

    ' Description: ラベル等の言語を切り替える
    ' Argument   : なし
    ' Return     : なし
    ' Created    : 2012/04/03
    Private Sub DoSwitchingLanguage()

        ' A value of 0 keeps the captions set in the designer; any other value loads them from the
        ' G_FRMGRAPHSETTING and G_COMMON tables.
        If G_Language = 0 Then
            Exit Sub
        End If

        ' The title bar and Label7 share entry 0.
        Me.Text = G_FRMGRAPHSETTING(0)

        Me.Label7.Text = G_FRMGRAPHSETTING(0)
        Me.Button7.Text = G_COMMON(0)

        ' All seven pick buttons share one caption, G_COMMON(10).
        Me.Button1.Text = G_COMMON(10)
        Me.Button8.Text = G_COMMON(10)
        Me.Button2.Text = G_COMMON(10)
        Me.Button3.Text = G_COMMON(10)
        Me.Button4.Text = G_COMMON(10)
        Me.Button5.Text = G_COMMON(10)
        Me.Button6.Text = G_COMMON(10)

        ' Entries 1 to 7 map to labels in this order, so a new label needs a new entry in
        ' G_FRMGRAPHSETTING.
        Me.Label1.Text = G_FRMGRAPHSETTING(1)
        Me.Label9.Text = G_FRMGRAPHSETTING(2)
        Me.Label2.Text = G_FRMGRAPHSETTING(3)
        Me.Label3.Text = G_FRMGRAPHSETTING(4)
        Me.Label4.Text = G_FRMGRAPHSETTING(5)
        Me.Label5.Text = G_FRMGRAPHSETTING(6)
        Me.Label6.Text = G_FRMGRAPHSETTING(7)

    End Sub

End Class
