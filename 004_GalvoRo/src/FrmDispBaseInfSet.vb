''' <summary>
''' Lets the user view and change chart display settings that live in shared G_ variables: the
''' demand graph scale, 2D/3D mode, bar style, bar width, border colour, value labels, rotation
''' angles and depths. On load the form sets its icon, centres itself, switches captions to English
''' if needed, and then DoDispScreen fills every control from the globals, resetting any
''' out-of-range global to a fixed fallback. OK copies the controls back into the globals through
''' DoGetScreenData, calls the two save routines and closes. Initial writes default values straight
''' into the globals and redisplays them. Exit only closes the form.
''' </summary>
Public Class FrmDispBaseInfSet
    '----------------------------------------------------------------------------------
    '   定数
    '----------------------------------------------------------------------------------
    Private Const C_ERR_MSG1 As String = "正しい値を入れてください。"
    ''' <summary>
    ''' Step between graph scale choices. The combo lists 50, 100, … 500 (ten entries), and a
    ''' selected index i maps back to the scale 50 + i*50.
    ''' </summary>
    Private Const C_SCALEINTERVAL As Integer = 50

    '----------------------------------------------------------------------------------
    '   変数
    '----------------------------------------------------------------------------------
    Private Loc_COLOR_BLACK As String = "BLACK"
    ''' <summary>
    ''' The order in which these names are added makes them indexes 0 to 7 in the border combo, and
    ''' G_PointBorder stores that index. For example, the fallback 4 is GREEN.
    ''' </summary>
    Private Loc_COLOR_BLUE As String = "BLUE"
    Private Loc_COLOR_RED As String = "RED"
    Private Loc_COLOR_MAGENDA As String = "MAG"
    Private Loc_COLOR_GREEN As String = "GREEN"
    Private Loc_COLOR_CYAN As String = "CYAN"
    Private Loc_COLOR_YELLOW As String = "YELLOW"
    Private Loc_COLOR_WHITE As String = "WHITE"


    '--------------------------------------------------------------------------------
    '   [I]画面を初期化
    '   [O]なし
    '--------------------------------------------------------------------------------
    Private Sub DoInitScreen()
        DoDispScreen()
    End Sub

    '--------------------------------------------------------------------------------
    '   画面再表示
    '--------------------------------------------------------------------------------
    Private Sub DoDispScreen()
        Dim Loc_intWk As Integer
        Dim Loc_intWk2 As Integer
        Dim Loc_intWk1 As Integer

        'デマンドグラフ1スケール
        Loc_intWk1 = C_SCALEINTERVAL
        cmbDMDGraph1Scale.Items.Clear()
        Loc_intWk2 = -1
        Loc_intWk = 0
        ' Picks the first entry that is greater than or equal to the stored scale. For example,
        ' G_Graph1Scale = 120 passes 50 (index 0) and 100 (index 1), then stops at 150 (index 2),
        ' so the scale is shown rounded up to 150.
        Do While Loc_intWk1 <= 500
            If Loc_intWk2 < 0 And Loc_intWk1 >= G_Graph1Scale Then
                Loc_intWk2 = Loc_intWk
            End If
            cmbDMDGraph1Scale.Items.Add(Loc_intWk1.ToString)
            Loc_intWk1 = Loc_intWk1 + C_SCALEINTERVAL
            Loc_intWk = Loc_intWk + 1
        Loop

        ' If the stored scale is above 500, no entry qualified, so the first entry (50) is
        ' selected.
        If Loc_intWk2 < 0 Then
            Loc_intWk2 = 0
        End If
        cmbDMDGraph1Scale.SelectedIndex = Loc_intWk2


        '2D/3D
        'バースタイル(3D) 
        'バーの幅
        'バーの枠色
        '棒に値表示の有無
        '回転角度(水平軸)
        '回転角度(垂直軸)
        '系列間の距離
        'データポイントの深度

        cmb2D3D.Items.Clear()
        cmb2D3D.Items.Add("2D")
        cmb2D3D.Items.Add("3D")
        ' Any nonzero value counts as 3D, so the value can be used directly as an index: 0 is "2D"
        ' and 1 is "3D".
        If G_3D <> 0 Then
            G_3D = 1
        End If
        cmb2D3D.SelectedIndex = G_3D


        cmbBarStyle.Items.Clear()
        cmbBarStyle.Items.Add("Default")
        cmbBarStyle.Items.Add("Cylinder")
        cmbBarStyle.Items.Add("Emboss")
        cmbBarStyle.Items.Add("LightToDark")
        cmbBarStyle.Items.Add("Wedge")
        ' The value is an index into the five style names above. Anything outside 0 to 4 falls
        ' back to 1 (Cylinder).
        If G_BarStyle < 0 Or G_BarStyle > 4 Then
            G_BarStyle = 1
        End If
        cmbBarStyle.SelectedIndex = G_BarStyle

        If G_PointWidth < 0.1 Or G_PointWidth > 9.9 Then
            G_PointWidth = 0.3
        End If
        ' The width is displayed with one decimal, so any further digits are rounded in the text
        ' box.
        txtPointWidth.Text = G_PointWidth.ToString("0.0")

        cmbPointBorder.Items.Clear()
        cmbPointBorder.Items.Add(Loc_COLOR_BLACK)
        cmbPointBorder.Items.Add(Loc_COLOR_BLUE)
        cmbPointBorder.Items.Add(Loc_COLOR_RED)
        cmbPointBorder.Items.Add(Loc_COLOR_MAGENDA)
        cmbPointBorder.Items.Add(Loc_COLOR_GREEN)
        cmbPointBorder.Items.Add(Loc_COLOR_CYAN)
        cmbPointBorder.Items.Add(Loc_COLOR_YELLOW)
        cmbPointBorder.Items.Add(Loc_COLOR_WHITE)
        If G_PointBorder < 0 Or G_PointBorder > 7 Then
            G_PointBorder = 4
        End If
        cmbPointBorder.SelectedIndex = G_PointBorder

        cmbPointValDisp.Items.Clear()
        cmbPointValDisp.Items.Add(G_MSG_NONE)
        cmbPointValDisp.Items.Add(G_MSG_EXIS)
        ' Index 0 means no value labels and 1 means labels are shown. Any other nonzero value is
        ' forced to 1.
        If G_PointValDisp <> 0 Then
            G_PointValDisp = 1
        End If
        cmbPointValDisp.SelectedIndex = G_PointValDisp

        ' Both rotation angles are limited to 0 to 360 degrees and fall back to 30.
        If G_3D_Inclination < 0 Or G_3D_Inclination > 360 Then
            G_3D_Inclination = 30
        End If
        txt3DInclination.Text = G_3D_Inclination.ToString("0")

        If G_3D_Rotation < 0 Or G_3D_Rotation > 360 Then
            G_3D_Rotation = 30
        End If
        txt3DRotation.Text = G_3D_Rotation.ToString("0")

        ' Both depths are limited to 0 to 1000. The fallbacks are 100 for the gap and 300 for the
        ' point depth.
        If G_3D_PointGapDepth < 0 Or G_3D_PointGapDepth > 1000 Then
            G_3D_PointGapDepth = 100
        End If
        txt3DPointGapDepth.Text = G_3D_PointGapDepth.ToString()

        If G_3D_PointDepth < 0 Or G_3D_PointDepth > 1000 Then
            G_3D_PointDepth = 300
        End If
        txt3DPointDepth.Text = G_3D_PointDepth.ToString()
    End Sub

    '--------------------------------------------------------------------------------
    '   入力値を変数に反映
    '   [O]  0:正常 1:エラー
    '--------------------------------------------------------------------------------
    Private Function DoGetScreenData() As Integer
        Dim Loc_WkIndex As Integer

        Loc_WkIndex = cmbDMDGraph1Scale.SelectedIndex

        ' Converts the selected index back into a scale. For example, index 2 gives 50 + 2*50 =
        ' 150.
        G_Graph1Scale = C_SCALEINTERVAL + Loc_WkIndex * C_SCALEINTERVAL
        G_3D = cmb2D3D.SelectedIndex
        G_BarStyle = cmbBarStyle.SelectedIndex
        ' Val reads only the leading number, so "2.5mm" gives 2.5, while "abc" gives 0, which is
        ' out of range and is replaced by 0.3.
        G_PointWidth = CSng(Val(txtPointWidth.Text))
        If G_PointWidth < 0.1 Or G_PointWidth > 9.9 Then
            G_PointWidth = 0.3
        End If
        G_PointBorder = cmbPointBorder.SelectedIndex
        G_PointValDisp = cmbPointValDisp.SelectedIndex

        ' CInt rounds the parsed value, so "45.6" becomes 46. Values outside 0 to 360 become 30.
        G_3D_Inclination = CInt(Val(txt3DInclination.Text))
        If G_3D_Inclination < 0 Or G_3D_Inclination > 360 Then
            G_3D_Inclination = 30
        End If

        G_3D_Rotation = CInt(Val(txt3DRotation.Text))
        If G_3D_Rotation < 0 Or G_3D_Rotation > 360 Then
            G_3D_Rotation = 30
        End If

        G_3D_PointGapDepth = CInt(Val((txt3DPointGapDepth.Text)))
        If G_3D_PointGapDepth < 0 Or G_3D_PointGapDepth > 1000 Then
            G_3D_PointGapDepth = 100
        End If

        G_3D_PointDepth = CInt(Val((txt3DPointDepth.Text)))
        If G_3D_PointDepth < 0 Or G_3D_PointDepth > 1000 Then
            G_3D_PointDepth = 300
        End If

        ' Redisplays the form so that the controls show any replaced values.
        DoDispScreen()

        ' Always returns 0 here, because bad entries are replaced with fallback values instead of
        ' being reported.
        DoGetScreenData = 0
    End Function


    '--------------------------------------------------------------------------------
    '   [I]エラーメッセージの表示
    '   [O]なし
    '--------------------------------------------------------------------------------
    Private Sub DoDispErr1()
        ' Shows the fixed error text, using the form caption as the dialog title.
        MsgBox(C_ERR_MSG1, MsgBoxStyle.Exclamation, Text)
    End Sub

    Private Sub FrmDispBaseInfSet_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub FrmDispBaseInfSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '-----------------------------------------------------------------
        '   フォームの初期化
        '-----------------------------------------------------------------
        'フォームにアイコンを設定する
        Me.Icon = G_MyIcon

        'フォームを画面の中央に表示する
        DoCenterForm(Me)


        '言語切換
        Call DoSwitchingLanguage()

        '画面の初期化
        Call DoInitScreen()

    End Sub

    ''' <summary>
    ''' These defaults are written into the globals at once, so they remain in effect even if the
    ''' form is then closed with Exit instead of OK.
    ''' </summary>
    Private Sub btnSetDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetDefault.Click
        G_Graph1Scale = 150
        G_3D = 1
        G_BarStyle = 1
        G_PointWidth = 0.3
        G_PointBorder = 4
        G_PointValDisp = 0
        G_3D_Inclination = 30
        G_3D_Rotation = 30
        G_3D_PointGapDepth = 100
        G_3D_PointDepth = 300

        DoDispScreen()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim Loc_intRtn As Integer

        ' Copies the controls into the globals before saving. A nonzero result keeps the form open
        ' and skips both save calls.
        Loc_intRtn = DoGetScreenData()
        If Loc_intRtn <> 0 Then Exit Sub

        'デマンド監視パラメータ登録
        Call DoSaveGraphParameter()
        Call DoSaveChartIni()

        Me.Close()
    End Sub

    Private Sub DoSwitchingLanguage()

        ' A language value of 0 keeps the designer captions. Any other value replaces them with
        ' the English text below.
        If G_Language = 0 Then
            Exit Sub
        End If

        ' フォーム：タイトル
        Me.Text = "Display related basic setting"

        lbl01.Text = "Dmd graph 1scale"
        lbl02.Text = "Select 2D/3D"
        lbl03.Text = "Bar style (3D)"
        lbl04.Text = "Width of bar"
        lbl05.Text = "Border color"
        lbl06.Text = "Presence bar value"
        lbl07.Text = "Rot angle (horiz)"
        lbl08.Text = "Rot angle (vert)"
        lbl09.Text = "Distance b/w data"
        lbl10.Text = "Data point depth"

        btnCancel.Text = "Exit"
        btnSetDefault.Text = "Initial"
        btnOK.Text = "OK"

    End Sub

End Class
