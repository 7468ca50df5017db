' Relabels the viewer form for a non-zero language setting. InitLANG is called first. After that,
' captions for buttons, menu items, toolbar buttons, tabs, labels and grid column headers are read
' by index from the G_COMMON and G_FRMVELMELINECODATAVIEWER string tables. The routine also sets
' button fonts, stores the trial-version texts in globals, shifts six labels left and ends by
' calling DoDispTitle.
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Net.Mail


Partial Public Class FrmVelmelinEcoDataViewer
    Inherits System.Windows.Forms.Form

    Private Sub DoSwitchingLanguage()

        ' InitLANG sits above the language check, so it is called on every switch, including when
        ' G_Language is 0.
        Call InitLANG()

        ' With G_Language at 0 nothing below runs, so fonts, texts, label positions and the
        ' DoDispTitle call are all left as they were.
        If G_Language = 0 Then Exit Sub

        btnFormer.Font = pf11
        btnNext.Font = pf11
        BtnDateSelect.Font = pf11

        ' Entries 22 and 23 of G_COMMON go into globals here. Entry 22 is also copied into
        ' Loc_Trial, so G_TrialVer_Msg and Loc_Trial hold the same text afterwards.
        G_TrialVer_Msg = G_COMMON(22)
        G_TrialVer_Msg2 = G_COMMON(23)

        Loc_Trial = G_COMMON(22)
        txtWAIT.Text = G_COMMON(12)

        btnFormer.Text = G_COMMON(7)
        btnNext.Text = G_COMMON(8)
        btnSaveGraph.Text = G_FRMVELMELINECODATAVIEWER(1)
        BtnDateSelect.Text = G_COMMON(9)

        ' Entries 8 and 9 of G_FRMVELMELINECODATAVIEWER are not read in this routine.
        FileToolStripMenuItem.Text = G_FRMVELMELINECODATAVIEWER(2)
        InputDataToolStripMenuItem.Text = G_FRMVELMELINECODATAVIEWER(3)
        OutPutExcelToolStripMenuItem.Text = G_FRMVELMELINECODATAVIEWER(4)
        MasMenuToolStripMenuItem.Text = G_FRMVELMELINECODATAVIEWER(5)
        GraphToolStripMenuItem.Text = G_FRMVELMELINECODATAVIEWER(6)
        ViewListToolStripMenuItem.Text = G_FRMVELMELINECODATAVIEWER(7)
        ExitToolStripMenuItem.Text = G_FRMVELMELINECODATAVIEWER(10)
        DataInputToolStripMenuItem.Text = G_FRMVELMELINECODATAVIEWER(11)  'ﾃﾞｰﾀｲﾝﾎﾟｰﾄ
        WebDataInputToolStripMenuItem.Text = G_FRMVELMELINECODATAVIEWER(12)  'WEBからの取り込み
        OutExcelToolStripMenuItem.Text = G_FRMVELMELINECODATAVIEWER(13)
        Excelへ出力温度データToolStripMenuItem.Text = G_FRMVELMELINECODATAVIEWER(14)
        MasClientToolStripMenuItem.Text = G_FRMVELMELINECODATAVIEWER(15)
        MasGroupToolStripMenuItem.Text = G_FRMVELMELINECODATAVIEWER(16)
        MasBunruiToolStripMenuItem.Text = G_FRMVELMELINECODATAVIEWER(17)
        MasChToolStripMenuItem.Text = G_FRMVELMELINECODATAVIEWER(18)

        SetGlaphToolStripMenuItem.Text = G_FRMVELMELINECODATAVIEWER(19)
        通信選択ToolStripMenuItem.Text = G_FRMVELMELINECODATAVIEWER(20)  '通信選択
        ComSettingToolStripMenuItem.Text = G_FRMVELMELINECODATAVIEWER(21)


        InvToolStripMenuItem.Text = G_FRMVELMELINECODATAVIEWER(22)
        ライセンス登録ToolStripMenuItem.Text = G_FRMVELMELINECODATAVIEWER(23)  'ライセンス登録

        ViewDateToolStripMenuItem.Text = G_FRMVELMELINECODATAVIEWER(24)
        ViewMonthToolStripMenuItem.Text = G_FRMVELMELINECODATAVIEWER(25)
        ViewYearToolStripMenuItem.Text = G_FRMVELMELINECODATAVIEWER(26)
        ViewWeekToolStripMenuItem.Text = G_FRMVELMELINECODATAVIEWER(27)
        ViewHikakuToolStripMenuItem.Text = G_FRMVELMELINECODATAVIEWER(28)
        CH別月比較ToolStripMenuItem.Text = G_FRMVELMELINECODATAVIEWER(29)
        ViewTempToolStripMenuItem.Text = G_FRMVELMELINECODATAVIEWER(30)
        ViewListDayToolStripMenuItem.Text = G_FRMVELMELINECODATAVIEWER(31)
        ViewListWeekToolStripMenuItem.Text = G_FRMVELMELINECODATAVIEWER(32)
        ViewListMonthToolStripMenuItem.Text = G_FRMVELMELINECODATAVIEWER(33)
        温度表示ToolStripMenuItem.Text = G_FRMVELMELINECODATAVIEWER(34) '温度表示

        ToolStripButton2.Text = G_FRMVELMELINECODATAVIEWER(35)
        ToolStripButton1.Text = G_FRMVELMELINECODATAVIEWER(36)
        ToolStripButton5.Text = G_FRMVELMELINECODATAVIEWER(37)
        ToolStripButton3.Text = G_FRMVELMELINECODATAVIEWER(38)
        ' This toolbar caption is the only one taken from G_COMMON, at index 0, rather than from
        ' the form's own table.
        ToolStripButton4.Text = G_COMMON(0)

        TabPage1.Text = G_FRMVELMELINECODATAVIEWER(39)
        TabPage2.Text = G_FRMVELMELINECODATAVIEWER(40)

        ' Each label's new position is computed from its current Left, not from a fixed value.
        ' Every call with a non-zero language therefore moves these six labels another 30 pixels,
        ' so a label at 120 ends at 90 after one call and at 60 after two.
        Label1.Left = Label1.Left - 30
        Label2.Left = Label2.Left - 30
        Label3.Left = Label3.Left - 30
        Label4.Left = Label4.Left - 30
        Label5.Left = Label5.Left - 30
        Label12.Left = Label12.Left - 30

        Label1.Text = G_FRMVELMELINECODATAVIEWER(41)
        Label2.Text = G_FRMVELMELINECODATAVIEWER(42)
        Label3.Text = G_FRMVELMELINECODATAVIEWER(43)
        Label4.Text = G_FRMVELMELINECODATAVIEWER(44)
        Label5.Text = G_FRMVELMELINECODATAVIEWER(45)
        Label12.Text = G_FRMVELMELINECODATAVIEWER(46)
        Label8.Text = G_FRMVELMELINECODATAVIEWER(47)
        Label9.Text = G_FRMVELMELINECODATAVIEWER(48)
        Label10.Text = G_FRMVELMELINECODATAVIEWER(49)

        ' Grid columns 0 to 6 take table entries 50 to 56, a fixed offset of 50. The grid needs at
        ' least seven columns, or Columns(6) throws.
        grEcoData.Columns(0).HeaderText = G_FRMVELMELINECODATAVIEWER(50)
        grEcoData.Columns(1).HeaderText = G_FRMVELMELINECODATAVIEWER(51)
        grEcoData.Columns(2).HeaderText = G_FRMVELMELINECODATAVIEWER(52)
        grEcoData.Columns(3).HeaderText = G_FRMVELMELINECODATAVIEWER(53)
        grEcoData.Columns(4).HeaderText = G_FRMVELMELINECODATAVIEWER(54)
        grEcoData.Columns(5).HeaderText = G_FRMVELMELINECODATAVIEWER(55)
        grEcoData.Columns(6).HeaderText = G_FRMVELMELINECODATAVIEWER(56)

        ' The title is refreshed only on the non-zero language path, after every caption above has
        ' been set.
        DoDispTitle()

    End Sub


    Private Sub DoSwitchingLanguageOLD()
    End Sub

End Class
