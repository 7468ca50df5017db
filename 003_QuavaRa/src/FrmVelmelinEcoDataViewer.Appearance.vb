' Applies an alternative color scheme to the viewer form, owner-draws its tab headers, builds the
' window caption and saves the screen when btnSaveGraph is clicked. DoInitScreen_ColorSPECIAL
' reads shared G_ color globals and also writes several graph color globals, so it must run before
' graph drawing for those colors to take effect. It switches TabControl1 to owner-draw mode, which
' is what causes TabControl1_DrawItem to paint the tabs. DoDispTitle combines the license check
' result, a MAC address, an adjustment flag, a folder and a group location name into Me.Text.
Option Compare Text

#Region "　前画面設定等"
Imports System.Threading
#End Region

Partial Public Class FrmVelmelinEcoDataViewer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns at once when G_SpecialScreenType is 0, leaving every control as it was; any other
    ''' value recolors the form, menus, buttons, tree, tabs and labels.
    ''' </summary>
    Private Sub DoInitScreen_ColorSPECIAL()
        Dim tmpColor As System.Drawing.Color
        Dim TBpg As TabPage
        Dim TR As TreeView

        If G_SpecialScreenType = 0 Then
            Exit Sub
        End If

        ' The company name is shown only when it is longer than two characters: a 3-character name
        ' appears, while a 2-character name leaves the text box untouched.
        If G_CompanyName.Length > 2 Then
            ToolStripTextBoxCompanyName.Text = G_CompanyName
            ToolStripTextBoxCompanyName.BackColor = G_MAIN_FORMTITLEBack
            ToolStripTextBoxCompanyName.ForeColor = G_ButtonColor

            ToolStripTextBoxCompanyName.Visible = True
        End If

        Me.BackColor = G_FormBack
        MenuStrip1.BackColor = G_MAIN_FORMTITLEBack
        ToolStrip1.BackColor = G_MAIN_FORMTITLEBack

        BtnDateSelect.BackColor = G_EXITCancelEtcBackCol
        btnFormer.BackColor = G_EXITCancelEtcBackCol
        btnNext.BackColor = G_EXITCancelEtcBackCol
        btnSaveGraph.BackColor = G_EXITCancelEtcBackCol

        BtnDateSelect.ForeColor = G_ButtonColor
        btnFormer.ForeColor = G_ButtonColor
        btnNext.ForeColor = G_ButtonColor
        btnSaveGraph.ForeColor = G_ButtonColor

        ' Both graph brush globals are set to black, and the following graph background, baseline
        ' and text colors are overwritten for later drawing code.
        G_GraphBrush1Col = Color.FromArgb(0, 0, 0)
        G_GraphBrush2Col = Color.FromArgb(0, 0, 0)

        'Velmelinグラフ描画のカラー
        '=背景色
        G_bBackColoer = G_FormBack

        'グラフの背景色
        G_bGlaphBackColoer = Color.FromArgb(255, 255, 255)

        '基準ライン
        G_bKijunBarColoer = Color.FromArgb(40, 40, 40)

        '文字色
        G_bStringColoer = Color.Black

        '2015/04/20 SPECIALここから==============
        TR = TreeView1
        TR.BackColor = G_FormBack
        TR.ForeColor = G_FormForeColor
        TR.LineColor = Color.DimGray        '2015/04/13 カラー共通化

        TR.ShowLines = True
        TR.ShowPlusMinus = True            'おそらく[+] [-]　表示
        TR.ShowRootLines = True            'おそらく　分岐
        TR.FullRowSelect = False
        TR.HotTracking = True

        ' OwnerDrawFixed makes TabControl1 raise DrawItem, so the tab headers are painted by
        ' TabControl1_DrawItem; without this line that handler never runs.
        TabControl1.DrawMode = TabDrawMode.OwnerDrawFixed
        For Each TBpg In TabControl1.TabPages
            TBpg.BackColor = G_FormBack
            TBpg.ForeColor = G_FormForeColor
        Next

        Panel2.BackColor = G_FormBack

        Label1.ForeColor = G_FormForeColor
        Label2.ForeColor = G_FormForeColor
        Label3.ForeColor = G_FormForeColor
        Label4.ForeColor = G_FormForeColor
        Label5.ForeColor = G_FormForeColor
        Label12.ForeColor = G_FormForeColor
        lblTitle01.ForeColor = G_FormForeColor
        Label6.ForeColor = G_FormForeColor
        Label7.ForeColor = G_FormForeColor
        Label8.ForeColor = G_FormForeColor
        Label9.ForeColor = G_FormForeColor
        Label10.ForeColor = G_FormForeColor

        ' The six value labels share a white background, while their text uses the form foreground
        ' color.
        tmpColor = Color.White
        lblShouhiVal.BackColor = tmpColor
        lblSeigyoVal.BackColor = tmpColor
        lblSeigyoRitu.BackColor = tmpColor
        lblKadouTime.BackColor = tmpColor
        lblSeigyoTime.BackColor = tmpColor
        lblTeishiTime.BackColor = tmpColor

        lblShouhiVal.ForeColor = G_FormForeColor
        lblSeigyoVal.ForeColor = G_FormForeColor
        lblSeigyoRitu.ForeColor = G_FormForeColor
        lblKadouTime.ForeColor = G_FormForeColor
        lblSeigyoTime.ForeColor = G_FormForeColor
        lblTeishiTime.ForeColor = G_FormForeColor

    End Sub


    ''' <summary>
    ''' The selected tab is filled with SystemColors.Control and the others with ControlDark. The
    ''' tab text is then drawn in black, centered horizontally and vertically within e.Bounds. Using
    ''' blocks dispose the brushes and the StringFormat.
    ''' </summary>
    Private Sub TabControl1_DrawItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs) Handles TabControl1.DrawItem

        Dim tc As TabControl = DirectCast(sender, TabControl)
        Dim bc, fc As Color
        Dim tp As TabPage = tc.TabPages(e.Index)

        '選択されているか調べ、色を決定する
        If e.Index = tc.SelectedIndex Then
            bc = SystemColors.Control
        Else
            bc = SystemColors.ControlDark
        End If
        'TabItemの背景を塗りつぶす
        Using b As New SolidBrush(bc)
            e.Graphics.FillRectangle(b, e.Bounds)
        End Using

        fc = Color.Black   '文字色

        'e.Bound: 描画を制限する範囲を表すRectangle を取得する。TabItemの範囲内に収まる
        '文字列の描画
        Using b As New SolidBrush(fc)
            'TabItemの枠の中央に文字を描画する
            Using sf As New StringFormat()
                sf.Alignment = StringAlignment.Center
                sf.LineAlignment = StringAlignment.Center
                e.Graphics.DrawString(tp.Text, e.Font, b, e.Bounds, sf)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Builds the caption in this order: fixed product text, a trial marker when DoLicenseCheck
    ''' returns nonzero, the MAC address, the adjustment flag in brackets, the parent folder, and
    ''' the current group's location name.
    ''' </summary>
    Private Sub DoDispTitle()
        Dim curMACAdr As String        '20150413 ポータブル対応
        Dim tmp As String
        Dim stTrial As String
        Dim Rtn As Integer

        ' Takes the MAC from the first selected entry, index 0.
        curMACAdr = KSP_MACADR.KSPDoRetSelectedMACADR(0)

        '能動のLocationに番号を含めるようにES導入
        tmp = "[GalvoRo]EcoDataViewer Ver.1.5.0" & Space(3)


        '2019/01/11 ADD
        '体験版表示
        stTrial = ""
        Rtn = DoLicenseCheck(GC_APPLI_LICENSE_03ECV)
        If Rtn <> 0 Then
            '試用版
            stTrial = Loc_Trial         '体験版
            tmp = tmp & stTrial
        End If

        ' A non-empty licensed MAC is shown in place of the current machine's MAC.
        If G_LicensedMAC.Length > 0 Then
            tmp = tmp & "    MAC【" & G_LicensedMAC & "】"
        Else
            tmp = tmp & "    MAC【" & curMACAdr & "】"           '2015/04/13
        End If
        tmp = tmp & Loc_AdjMsg & "[" & DoRetSeigyoTimeADJFLAG() & "]"

        '20170106 UP
        Me.Text = tmp & Space(3) & DoRetECOParentFolder() & Space(1) & "【" & DoMultiGRP_RetLocName(G_CurrentGRPNo) & "】"
    End Sub

    ''' <summary>
    ''' Saving is delegated entirely to DoSaveMyScreen.
    ''' </summary>
    Private Sub btnSaveGraph_Click(sender As System.Object, e As System.EventArgs) Handles btnSaveGraph.Click
        DoSaveMyScreen()
    End Sub

End Class
