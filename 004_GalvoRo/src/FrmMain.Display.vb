' Builds the main form's display: the title bar, the folder status line, the demand readouts and
' graph, a label grid of up to 90 status cells, alarm blink selection, and the screen layout and
' colours for the normal and alternate screen styles. DoInitScreen is the entry point and runs the
' other set-up routines in a fixed order: colour palettes first, then control layout, then default
' texts, and last the alternate-style overrides, which overwrite colours set earlier. After
' start-up, DoDmDisp and DoDispKOKISTs refresh the screen from the shared G_DMDisp and
' G_KokiStsSTR2 data. DoCHECKAndDispALARM and ALARM_STOP keep Loc_BlinkSelect, the shared alarm
' blink state.
Option Strict Off
Option Explicit On
Imports System.IO.MemoryMappedFiles
Imports System
Imports System.Runtime.InteropServices
Imports System.IO.Ports
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form
#Region "初期設定"
    ''' <summary>
    ''' 処ｎ通常モード時にタイトルバーに現在のMACアドレスを表示する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DoDispTitle()
        Dim sTitle As String
        Dim sAdrMAC As String
        Dim locCompanYFOLDER As String
        ' Index 0 of the selected MAC list is read every time. It is only shown when G_LicensedMAC
        ' is empty.
        sAdrMAC = KSP_MACADR.KSPDoRetSelectedMACADR(0)
        ' An empty G_SpecialVersion picks the fixed version text. Any other value is shown as the
        ' version after the "(SP)" marker.
        If G_SpecialVersion = "" Then
            sTitle = "GalvoRo Ver.2" & "." & "18" & "." & "0" & Space(3)
        Else
            sTitle = "GalvoRo (SP)" & "Ver." & G_SpecialVersion & Space(3)
        End If
        If G_HaveLicense = 0 Then
            sTitle &= G_TrialVer_Msg
        End If
        If G_HaveMailLicense > 0 Then
            sTitle &= "【M】"
        End If
        ' A licensed MAC takes priority over the adapter's MAC. The adapter form gets four leading
        ' spaces, so the two cases differ in spacing as well as source.
        If G_LicensedMAC.Length > 0 Then
            sTitle &= ("MAC【" & G_LicensedMAC & "】")
        Else
            sTitle &= ("    MAC【" & sAdrMAC & "】")
        End If
        ' The connection summary follows the same G_TCP flag that DoInitScreen uses to choose the
        ' combo index. For example, TCP gives "[IP=<address>,PORT#=<n>]" and serial gives
        ' "[PORT=<port>,BAUDRATE=<rate>]".
        If G_TCP = True Then
            sTitle &= (Space(3) & "[IP=" & DoMultiGRP_RetIP() & ",PORT#=" & DoMultiGRP_RetPORT().ToString() & "]")
        Else
            sTitle &= (Space(3) & "[PORT=" & G_ConnectRS232C_Port & ",BAUDRATE=" & G_RS232CBaudRate.ToString & "]")
        End If
        ' The location name for the current folder is added in 【】 only when it is not empty.
        ' Otherwise the title ends after the connection block.
        locCompanYFOLDER = DoMultiGRP_RetLocName(G_CurrentFolderNo)
        If locCompanYFOLDER.Length > 0 Then
            Me.Text = sTitle & "【" & locCompanYFOLDER & "】"
        Else
            Me.Text = sTitle
        End If
        ' The status bar is refreshed together with the title, so a folder change only needs this
        ' one call.
        DoDispFolderStatus()
    End Sub
    ''' <summary>
    ''' 通常モード時のステータスバーに現在フォルダ名を表示する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DoDispFolderStatus()
        ' The "00" format pads the folder number to two digits, so folder 3 is shown as "03" and
        ' folder 12 as "12".
        Me.lblStsLeft.Text = "CURRENTFOLDER#=" & CStr(G_CurrentFolderNo.ToString("00") & Space(2) & DoDataPath_RetStatus())
    End Sub
    ''' <summary>
    ''' デマンド値表示
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DoDmDisp()
        ' Any exception in the formatting or graph steps is logged at level 2 and then swallowed.
        ' Text boxes set before the failure keep their new values, and the graph is not redrawn.
        Try
            'デマンド値
            txtDMVal.Text = G_DMDisp.DmVal.ToString("###0.0") & " " & "kw"
            '予測値
            txtYSVal.Text = G_DMDisp.YsVal.ToString("###0.0") & " " & "kw"
            '日付
            lblDate.Text = G_DMDisp.dmDate
            '時間
            lblTime.Text = G_DMDisp.dmTime
            '残時間
            txtZan.Text = G_DMDisp.TimZan
            'アラームグルーブ
            txtAlmGrp.Text = G_DMDisp.ALMGRP
            'アラームの状態
            txtAlmSts.Text = G_DMDisp.ALMSTS
            '省エネ電力量
            txtShoEne.Text = G_DMDisp.DmShoEne.ToString("###0.0") & " " & "kw"
            'デマンドポインタ
            txtMaxDm.Text = G_DMDisp.DmMax.ToString("###0.0") & " " & "kw"
            'デマンド累計
            txtTotalVal.Text = G_DMDisp.DmTotal.ToString("###0.0") & " " & "kwh"
            ' The graph data is updated from the same G_DMDisp snapshot before drawing, so the
            ' graph and the text boxes show one reading.
            Call DoSetDMData_ForGraphDisp(G_DMDisp)
            DoDrawGraph()
        Catch ex As Exception
            Call KSPWrite_Logging(G_MyLOGLevelNow, 2, "ERR:" & "FrmMain.DoDmDisp:" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Chooses Loc_BlinkSelect (0 to 3) from the watch data, but only when G_OYAKIALARMMAILONOFF is
    ''' non-zero. When that flag is zero, the previous value is kept.
    ''' </summary>
    Private Sub DoCHECKAndDispALARM()
        Dim sXXXX1 As String
        Dim sXXXX2 As String
        If G_OYAKIALARMMAILONOFF = 0 Then
            Exit Sub
        End If
        sXXXX1 = G_DMWatch.strALM
        ' The strALM codes set a level directly ("A1" to "A3") or toggle bits in the current value
        ' with Xor ("E" codes). For example, a current value of 3 with "E1" gives 2.
        Select Case sXXXX1
            Case "zz"
                Loc_BlinkSelect = 0
            Case "A1"
                Loc_BlinkSelect = 1
            Case "A2"
                Loc_BlinkSelect = 2
            Case "A3"
                Loc_BlinkSelect = 3
            Case "E1"
                Loc_BlinkSelect = Loc_BlinkSelect Xor 1
            Case "E2"
                Loc_BlinkSelect = Loc_BlinkSelect Xor 2
            Case "E3"
                Loc_BlinkSelect = Loc_BlinkSelect Xor 2
        End Select
        ' Every branch of this second Select assigns Loc_BlinkSelect, including Case Else (0). So
        ' the value this routine leaves is always decided by strALF: for example, "2" gives 2, and
        ' "" or "X" gives 0.
        sXXXX2 = G_DMWatch.strALF
        Select Case sXXXX2
            Case "1"
                Loc_BlinkSelect = 1
            Case "2"
                Loc_BlinkSelect = 2
            Case "3"
                Loc_BlinkSelect = 3
            Case Else
                Loc_BlinkSelect = 0
        End Select
    End Sub
    ''' <summary>
    ''' Resets the alarm checker and clears Loc_BlinkSelect. The three alarm labels then go back to
    ''' the normal background, so no label stays in a blinking colour after a stop.
    ''' </summary>
    Private Sub ALARM_STOP()
        G_AlarmCheck.DoAlarmCheck_Init()
        Loc_BlinkSelect = 0
        lblAlm1.BackColor = Loc_ALARMCOL_BACKNORMAL
        lblAlm2.BackColor = Loc_ALARMCOL_BACKNORMAL
        lblAlm3.BackColor = Loc_ALARMCOL_BACKNORMAL
    End Sub
    ''' <summary>
    ''' DisplayKokiStatus
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DoDispKOKISTs()
        ' Each label's text and colours come from a two-character code. The first character sets a
        ' base state, and the second character can then override it. Codes of any other length
        ' blank the label.
        Dim i As Integer
        Dim sXXXX1 As String
        Dim sXXXX2 As String
        ' The loop always covers all 90 label slots, but only slots up to G_NumKOKI are touched.
        ' Labels above that count keep the "no unit" colours set in DoDispKOKISTs_ColorInit.
        For i = 1 To 90
            If i <= G_NumKOKI Then
                ' DoDEBUGKOKIStsENTRY(i) runs before the code is read, so whatever it does to
                ' G_KokiStsSTR2(i) is reflected in this refresh.
                Call DoDEBUGKOKIStsENTRY(i)
                If G_KokiStsSTR2(i).Length <> 2 Then
                    Loc_lblKOKISts(i).Text = ""
                    Loc_lblKOKISts(i).ForeColor = Loc_KOKISTS_FORECOLOR_NORMAL
                    Loc_lblKOKISts(i).BackColor = Loc_KOKISTS_BACKCOLOR_NORMAL
                Else
                    sXXXX1 = (G_KokiStsSTR2(i).Substring(0, 1))
                    ' First character: "0" gives "off", "1" gives "ON", "3" gives "Cnt", and
                    ' anything else blanks the label with normal colours.
                    Select Case sXXXX1
                        Case "0"
                            Loc_lblKOKISts(i).Text = "off"
                            Loc_lblKOKISts(i).ForeColor = Loc_KOKISTS_FORECOLOR_ETC
                            Loc_lblKOKISts(i).BackColor = Loc_KOKISTS_BACKCOLOR_NORMAL
                        Case "1" '"ON"
                            Loc_lblKOKISts(i).Text = "ON"
                            Loc_lblKOKISts(i).ForeColor = Loc_KOKISTS_FORECOLOR_NORMAL
                            Loc_lblKOKISts(i).BackColor = Loc_KOKISTS_BACKCOLOR_NORMAL
                        Case "3" '"Cnt"
                            Loc_lblKOKISts(i).Text = "Cnt"
                            Loc_lblKOKISts(i).ForeColor = Loc_KOKISTS_FORECOLOR_ETC
                            Loc_lblKOKISts(i).BackColor = Loc_KOKISTS_BACKCOLOR_NORMAL
                        Case "F" '"通信しない"
                            Loc_lblKOKISts(i).Text = ""
                            Loc_lblKOKISts(i).ForeColor = Loc_KOKISTS_FORECOLOR_NORMAL
                            Loc_lblKOKISts(i).BackColor = Loc_KOKISTS_BACKCOLOR_NORMAL
                        Case Else
                            Loc_lblKOKISts(i).Text = ""
                            Loc_lblKOKISts(i).ForeColor = Loc_KOKISTS_FORECOLOR_NORMAL
                            Loc_lblKOKISts(i).BackColor = Loc_KOKISTS_BACKCOLOR_NORMAL
                    End Select
                    sXXXX2 = (G_KokiStsSTR2(i).Substring(1, 1))
                    ' Visual Basic Case blocks do not fall through. The empty cases "0", "1", "2",
                    ' "3" and "5" therefore leave the first-character result in place. For
                    ' example, "11" stays "ON" and "15" does not become "Def". By contrast, "1G"
                    ' ends as "AL1" with the alarm foreground colour.
                    Select Case sXXXX2
                        Case "0"
                        Case "1"
                        Case "2"
                        Case "3"
                        Case "G"
                            Loc_lblKOKISts(i).Text = "AL1"
                            Loc_lblKOKISts(i).ForeColor = Loc_KOKISTS_FORECOLOR_ALARMC
                            Loc_lblKOKISts(i).BackColor = Loc_KOKISTS_BACKCOLOR_NORMAL
                        Case "H"
                            Loc_lblKOKISts(i).Text = "AL2"
                            Loc_lblKOKISts(i).ForeColor = Loc_KOKISTS_FORECOLOR_ALARMC
                            Loc_lblKOKISts(i).BackColor = Loc_KOKISTS_BACKCOLOR_NORMAL
                        Case "4"
                            Loc_lblKOKISts(i).Text = "Cut"
                            Loc_lblKOKISts(i).ForeColor = Loc_KOKISTS_FORECOLOR_ETC
                            Loc_lblKOKISts(i).BackColor = Loc_KOKISTS_BACKCOLOR_NORMAL
                        Case "5"
                        Case "6"
                            Loc_lblKOKISts(i).Text = "Def"
                            Loc_lblKOKISts(i).ForeColor = Loc_KOKISTS_FORECOLOR_NORMAL
                            Loc_lblKOKISts(i).BackColor = Loc_KOKISTS_BACKCOLOR_NORMAL
                        Case "7"
                            Loc_lblKOKISts(i).Text = "Cnt"
                            Loc_lblKOKISts(i).ForeColor = Loc_KOKISTS_FORECOLOR_ETC
                            Loc_lblKOKISts(i).BackColor = Loc_KOKISTS_BACKCOLOR_NORMAL
                        Case "8"
                            Loc_lblKOKISts(i).Text = "Out"
                            Loc_lblKOKISts(i).ForeColor = Loc_KOKISTS_FORECOLOR_NORMAL
                            Loc_lblKOKISts(i).BackColor = Loc_KOKISTS_BACKCOLOR_NORMAL
                        Case "9"
                            Loc_lblKOKISts(i).Text = "Ker"
                            Loc_lblKOKISts(i).ForeColor = Loc_KOKISTS_FORECOLOR_ERROR1
                            Loc_lblKOKISts(i).BackColor = Loc_KOKISTS_BACKCOLOR_ERROR1
                        Case "A"
                            Loc_lblKOKISts(i).Text = "off"
                            Loc_lblKOKISts(i).ForeColor = Loc_KOKISTS_FORECOLOR_ETC
                            Loc_lblKOKISts(i).BackColor = Loc_KOKISTS_BACKCOLOR_NORMAL
                        Case "E"
                            Loc_lblKOKISts(i).Text = "Cer"
                            Loc_lblKOKISts(i).ForeColor = Loc_KOKISTS_FORECOLOR_ERROR1
                            Loc_lblKOKISts(i).BackColor = Loc_KOKISTS_BACKCOLOR_ERROR1
                        Case "T"
                            Loc_lblKOKISts(i).Text = ""
                            Loc_lblKOKISts(i).ForeColor = Loc_KOKISTS_FORECOLOR_NORMAL
                            Loc_lblKOKISts(i).BackColor = Loc_KOKISTS_BACKCOLOR_NORMAL
                        ' "*" is the only second character that uses the "no unit" colour pair.
                        ' "9" and "E" are the two that use the error background.
                        Case "*"
                            Loc_lblKOKISts(i).Text = "**"
                            Loc_lblKOKISts(i).ForeColor = Loc_KOKISTS_FORECOLOR_NOKOKI
                            Loc_lblKOKISts(i).BackColor = Loc_KOKISTS_BACKCOLOR_NOKOKI
                        Case "F" '"通信しない"
                            Loc_lblKOKISts(i).Text = ""
                            Loc_lblKOKISts(i).ForeColor = Loc_KOKISTS_FORECOLOR_NORMAL
                            Loc_lblKOKISts(i).BackColor = Loc_KOKISTS_BACKCOLOR_NORMAL
                        Case Else
                            Loc_lblKOKISts(i).Text = ""
                            Loc_lblKOKISts(i).ForeColor = Loc_KOKISTS_FORECOLOR_NORMAL
                            Loc_lblKOKISts(i).BackColor = Loc_KOKISTS_BACKCOLOR_NORMAL
                    End Select
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Fills the status-label palette before layout. The new screen type uses a fixed green, red,
    ''' gray and white set, and every other type uses DoSetKOKIStsCOLOR. The green branch does not
    ''' assign Loc_KOKISTS_FORECOLOR_ALARMC, so that colour comes from elsewhere.
    ''' </summary>
    Private Sub DoInitScreenPREP()
        '20121114
        If G_GamenTypeNew = 1 Then
            'Green
            Loc_KOKISTS_BACKCOLOR_NORMAL = System.Drawing.Color.Green
            ' ETC shares the NORMAL colours in the green scheme, so "off", "Cnt" and "Cut" look
            ' the same as normal states there.
            Loc_KOKISTS_BACKCOLOR_ETC = Loc_KOKISTS_BACKCOLOR_NORMAL
            Loc_KOKISTS_BACKCOLOR_ERROR1 = System.Drawing.Color.Red
            Loc_KOKISTS_BACKCOLOR_NOKOKI = System.Drawing.Color.Gray
            Loc_KOKISTS_FORECOLOR_NORMAL = System.Drawing.Color.White
            Loc_KOKISTS_FORECOLOR_ETC = Loc_KOKISTS_FORECOLOR_NORMAL
            Loc_KOKISTS_FORECOLOR_ERROR1 = System.Drawing.Color.White
            Loc_KOKISTS_FORECOLOR_NOKOKI = System.Drawing.Color.White
        Else
            Call DoSetKOKIStsCOLOR()
        End If
    End Sub
    ''' <summary>
    ''' Runs last in DoInitScreen, so these gray foregrounds override the new-style text colour that
    ''' DoMakeupScreen2 gave the same boxes.
    ''' </summary>
    Private Sub DoInitScreenNEWAfter()
        '20121114
        If G_GamenTypeNew = 1 Then
            txtAlmGrp.ForeColor = System.Drawing.Color.Gray
            txtZan.ForeColor = txtAlmGrp.ForeColor
            txtAlmSts.ForeColor = txtAlmGrp.ForeColor
        Else
        End If
    End Sub
    Private Sub DoInitScreenNEW()
        '20121119 G_GamenTypeNew
        Dim clr_Title_Back As System.Drawing.Color = System.Drawing.Color.Green
        Dim clr_Title_Fore As System.Drawing.Color = System.Drawing.Color.White
        ' Nothing changes on the plain standard screen. The special screen type always continues
        ' and takes its title background from G_MAIN_FORMTITLEBack, including the extra
        ' lblKOKITstTtl00 header. The new screen type continues with the default green background.
        If G_SpecialScreenType = 0 Then
            If G_GamenTypeNew = 1 Then
            Else
                Exit Sub
            End If
        Else
            clr_Title_Back = G_MAIN_FORMTITLEBack
            lblKOKITstTtl00.BackColor = clr_Title_Back
        End If
        ' These gray foregrounds replace the new-style text colour set earlier by DoMakeupScreen2,
        ' because this routine runs after it in DoInitScreen.
        txtLimitCHUUI.ForeColor = System.Drawing.Color.Gray
        txtLimitKEIKAI.ForeColor = System.Drawing.Color.Gray
        txtLimitGENKAI.ForeColor = System.Drawing.Color.Gray
        ' From here on the connection status texts become "ONLINE" and "OFFLINE", for both the
        ' special and the new screen types.
        Loc_Connecting_Msg = "ONLINE"
        Loc_NotConnect_Msg = "OFFLINE"
        'Green
        lblKOKITstTtl01.BackColor = clr_Title_Back
        lblKOKITstTtl02.BackColor = clr_Title_Back
        lblKOKITstTtl03.BackColor = clr_Title_Back
        lblKOKITstTtl04.BackColor = clr_Title_Back
        lblKOKITstTtl05.BackColor = clr_Title_Back
        lblKOKITstTtl06.BackColor = clr_Title_Back
        lblKOKITstTtl07.BackColor = clr_Title_Back
        lblKOKITstTtl08.BackColor = clr_Title_Back
        lblKOKITstTtl09.BackColor = clr_Title_Back
        'White
        lblKOKITstTtl01.ForeColor = clr_Title_Fore
        lblKOKITstTtl02.ForeColor = clr_Title_Fore
        lblKOKITstTtl03.ForeColor = clr_Title_Fore
        lblKOKITstTtl04.ForeColor = clr_Title_Fore
        lblKOKITstTtl05.ForeColor = clr_Title_Fore
        lblKOKITstTtl06.ForeColor = clr_Title_Fore
        lblKOKITstTtl07.ForeColor = clr_Title_Fore
        lblKOKITstTtl08.ForeColor = clr_Title_Fore
        lblKOKITstTtl09.ForeColor = clr_Title_Fore
    End Sub
    ''' <summary>
    ''' Sizes pnlMain and picGraph by working-area height in three bands: 800 or less, 801 to 1024,
    ''' and above 1024. It also checks whether the status panel is shown, then positions the header
    ''' items and fits the form around pnlMain.
    ''' </summary>
    Private Sub DoMakeupScreen()
        Dim iDispWidth As Integer
        Dim iDispHeigh As Integer
        ' DoMakeupScreen2 runs first, so text-box borders and colours are set before sizes are
        ' worked out.
        Call DoMakeupScreen2()
        iDispWidth = System.Windows.Forms.SystemInformation.WorkingArea.Width
        iDispHeigh = System.Windows.Forms.SystemInformation.WorkingArea.Height
        ' The working-area size is stored for use outside this routine.
        Loc_ScreenWidth = iDispWidth
        Loc_ScreenHeigh = iDispHeigh
        If G_DispKOKISts = 0 Then
            If iDispHeigh <= 800 Then
                pnlMain.Width = Panel_X
                pnlMain.Height = 620
                'グラフ表示場所・大きさ調整
                picGraph.Width = 792
                picGraph.Height = 548
            Else
                ' Without the status panel, a height of 900 gives 1208×780 with a 992×708 graph. A
                ' height of 1100 gives 1500×932 with a 1284×860 graph. In both cases the graph is
                ' 216 narrower and 72 shorter than pnlMain.
                If iDispHeigh > 1024 Then
                    pnlMain.Width = 1500
                    pnlMain.Height = 932
                    picGraph.Width = pnlMain.Width - 216
                    picGraph.Height = pnlMain.Height - 72
                Else
                    pnlMain.Width = 1208
                    pnlMain.Height = 780
                    picGraph.Width = pnlMain.Width - 216
                    picGraph.Height = pnlMain.Height - 72
                End If
            End If
        Else
            ' With the status panel on a short screen, the panel is pinned 10 pixels from
            ' pnlMain's right edge, and the operation panel is placed directly below it. The graph
            ' takes the width left after the panel, the 10-pixel gap and 212 more.
            If iDispHeigh <= 800 Then
                pnlMain.Width = 1208
                pnlMain.Height = 620
                pnlKOKIsts.Left = pnlMain.Width - pnlKOKIsts.Width - 10
                pnlOpePanel.Top = pnlKOKIsts.Top + pnlKOKIsts.Height
                pnlOpePanel.Left = pnlKOKIsts.Left
                'グラフ表示場所・大きさ調整
                picGraph.Height = 548
                picGraph.Width = pnlMain.Width - pnlKOKIsts.Width - 10 - 212

                ' This replaces the 548 set just above with 620 − 72, which is also 548. Changing
                ' pnlMain's height changes this result.
                picGraph.Height = pnlMain.Height - 72
                ' At 600 or less, the main panel and graph shrink again to 570 and 500.
                If iDispHeigh <= 600 Then
                    pnlMain.Height = 570
                    picGraph.Height = 500
                End If
            Else
                If iDispHeigh > 1024 Then
                    pnlMain.Width = 1500
                    pnlMain.Height = 932
                    pnlKOKIsts.Left = pnlMain.Left + pnlMain.Width - pnlKOKIsts.Width - 5
                    pnlOpePanel.Top = pnlKOKIsts.Top + pnlKOKIsts.Height
                    pnlOpePanel.Left = pnlMain.Left + 2
                    ' On taller screens the graph sits between the operation panel on the left and
                    ' the status panel on the right, with 15 pixels left over. For example, at
                    ' 1260 wide it is 1245 minus both panel widths.
                    picGraph.Width = pnlMain.Width - pnlOpePanel.Width - pnlKOKIsts.Width - 15
                    picGraph.Height = pnlMain.Height - 120
                    pnl10Sec.Left = picGraph.Left
                    pnl10Sec.Width = picGraph.Width
                Else
                    pnlMain.Width = 1260
                    pnlMain.Height = 740
                    pnlKOKIsts.Left = pnlMain.Left + pnlMain.Width - pnlKOKIsts.Width - 5
                    pnlOpePanel.Top = pnlKOKIsts.Top + pnlKOKIsts.Height
                    pnlOpePanel.Left = pnlMain.Left + 2
                    picGraph.Width = pnlMain.Width - pnlOpePanel.Width - pnlKOKIsts.Width - 15
                    picGraph.Height = pnlMain.Height - 120
                    pnl10Sec.Left = pnlOpePanel.Left
                    pnl10Sec.Width = pnlOpePanel.Width + picGraph.Width + 5
                End If
            End If
        End If
        ' The connection box, time and date are placed right to left against pnl10Sec's width, so
        ' they must follow the pnl10Sec sizing above.
        txtCONNECTSTS.Left = pnl10Sec.Width - txtCONNECTSTS.Width - 15

        lblTime.Left = pnl10Sec.Width - lblTime.Width - 15
        lblDate.Left = lblTime.Left - lblDate.Width - 15
        ' The form is fitted around pnlMain only after every size above is final.
        Call DoAdjustForm(Me, pnlMain, 0, 10)
        lblCompany.Left = pnlKOKIsts.Left
        lblCompany.Top = pnlKOKIsts.Top + pnlKOKIsts.Height + 2
        ' The company label is made visible only for a name longer than two characters. Its
        ' Visible property is not changed otherwise.
        If G_CompanyName.Length > 2 Then
            lblCompany.Text = G_CompanyName
            lblCompany.Visible = True
        End If
    End Sub
    Private Sub DoMakeupScreen2()
        Call DoMakeupScreen2SUB1Style()
        '20121117
        If G_GamenType <> 0 Then
            Exit Sub
        End If
        If G_GamenTypeNew = 1 Then
            txtShoEne.BackColor = Loc_COLOR_TEXTBACKNEW
            txtShoEne.ForeColor = Loc_COLOR_TEXTFORENEW
            txtTotalVal.BackColor = Loc_COLOR_TEXTBACKNEW
            txtTotalVal.ForeColor = Loc_COLOR_TEXTFORENEW
            txtMaxDm.BackColor = Loc_COLOR_TEXTBACKNEW
            txtMaxDm.ForeColor = Loc_COLOR_TEXTFORENEW
            txtLimitCHUUI.BackColor = Loc_COLOR_TEXTBACKNEW
            txtLimitCHUUI.ForeColor = Loc_COLOR_TEXTFORENEW
            txtLimitKEIKAI.BackColor = Loc_COLOR_TEXTBACKNEW
            txtLimitKEIKAI.ForeColor = Loc_COLOR_TEXTFORENEW
            txtLimitGENKAI.BackColor = Loc_COLOR_TEXTBACKNEW
            txtLimitGENKAI.ForeColor = Loc_COLOR_TEXTFORENEW
            txtKokiPow.BackColor = Loc_COLOR_TEXTBACKNEW
            txtKokiPow.ForeColor = Loc_COLOR_TEXTFORENEW
            txtDMVal.BackColor = Loc_COLOR_TEXTBACKNEW
            txtDMVal.ForeColor = Loc_COLOR_TEXTFORENEW
            txtAlmGrp.BackColor = Loc_COLOR_TEXTBACKNEW
            txtAlmGrp.ForeColor = Loc_COLOR_TEXTFORENEW
            txtYSVal.BackColor = Loc_COLOR_TEXTBACKNEW
            txtYSVal.ForeColor = Loc_COLOR_TEXTFORENEW
            txtZan.BackColor = Loc_COLOR_TEXTBACKNEW
            txtZan.ForeColor = Loc_COLOR_TEXTFORENEW
            txtAlmSts.BackColor = Loc_COLOR_TEXTBACKNEW
            txtAlmSts.ForeColor = Loc_COLOR_TEXTFORENEW
            txtAlmSts.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Else
        End If
    End Sub
    Private Sub DoMakeupScreen2SUB1Style()
        txtDMVal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtAlmGrp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtYSVal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtZan.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtAlmSts.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtCONNECTSTS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    End Sub
    ''' <summary>
    ''' Screen set-up order matters. PREP fills the status palette, and DoLabelWARIATE runs before
    ''' any loop that indexes Loc_lblKOKISts. Layout is done before colours, defaults are set next,
    ''' and the new-style overrides run last.
    ''' </summary>
    Private Sub DoInitScreen()
        Dim i As Integer
        '--------------------------------------------------------------------------------
        'ＥＣＯモニタリング処理：通常モード：初期画面調整(COLORは色名による設定)。
        '--------------------------------------------------------------------------------
        Call DoInitScreenPREP()
        ' The alarm test panel appears only in debug mode, and its test mode always starts off.
        If G_Debug1 > 0 Then
            pnlKEIHOUTEST.Left = 0
            pnlKEIHOUTEST.Top = 45
            G_DBG_ALARMDBGMode = False
            chkALARMMAILTEST.Checked = G_DBG_ALARMDBGMode
            pnlKEIHOUTEST.Visible = True
        End If
        Call DoLabelWARIATE()
        Call DoMakeupScreen()
        Call DoInitScreenBaseColor()
        Call DoSetupColor()
        ' The graph view is created after the base colours are set, so it takes the form's
        ' background colour as it is at this point.
        clGlaph = New clsGraphView
        clGlaph.SetBackColor(MyBase.BackColor)
        Call DoInitScreenBaseColorSPECIAL()
        ToolStripStatusLblSND.ForeColor = Loc_PILOT_COLOR_SND_OF
        ToolStripStatusLblRCV.ForeColor = Loc_PILOT_COLOR_RCV_OF
        lblDate.Text = ""
        lblTime.Text = ""
        txtAlmGrp.Text = ""
        txtZan.Text = ""
        txtAlmSts.Text = ""
        txtDMVal.Text = ""
        txtYSVal.Text = ""
        txtShoEne.Text = ""
        txtTotalVal.Text = ""
        txtMaxDm.Text = ""
        Call DoDispDemandAlarmLimit()
        ' All 90 status labels start blank, whatever the configured count.
        For i = 1 To 90
            Loc_lblKOKISts(i).Text = ""
        Next
        ' Item order sets the index mapping: 0 is RS232C and 1 is TCP/IP. The index set below
        ' depends on this order.
        cmbTCPRS232C.Items.Clear()
        Call cmbTCPRS232C.Items.Add("RS232C")
        Call cmbTCPRS232C.Items.Add("TCP/IP")
        If G_TCP = False Then
            cmbTCPRS232C.SelectedIndex = 0
        Else
            cmbTCPRS232C.SelectedIndex = 1
        End If
        ' ColorInit runs after DoSetupColor, so its special-type palette and per-slot colours take
        ' priority over earlier colour set-up for the status labels.
        Call DoDispKOKISTs_ColorInit()
        txtIPAdr.Text = DoMultiGRP_RetIP()
        txtPortNo.Text = DoMultiGRP_RetPORT().ToString
        ' The title is built only after the connection fields are filled, using the same IP and
        ' port getters.
        Call DoDispTitle()
        Call DoInitScreenNEW()
        Call DoInitScreenNEWAfter()
    End Sub
    ''' <summary>
    ''' Loads the status palette from the G_ globals for the special screen type only. It then
    ''' blanks all 90 labels and gives slots beyond G_NumKOKI the "no unit" colours. DoDispKOKISTs
    ''' never repaints those slots, so they keep these colours.
    ''' </summary>
    Private Sub DoDispKOKISTs_ColorInit()
        Dim i As Integer
        If G_SpecialScreenType = 0 Then
        Else
            Loc_KOKISTS_BACKCOLOR_NORMAL = G_KOKISTS_BACKCOLOR_NORMAL
            Loc_KOKISTS_BACKCOLOR_ETC = G_KOKISTS_BACKCOLOR_ETC
            Loc_KOKISTS_BACKCOLOR_ERROR1 = G_KOKISTS_BACKCOLOR_ERROR1
            Loc_KOKISTS_BACKCOLOR_NOKOKI = G_KOKISTS_BACKCOLOR_NOKOKI
            Loc_KOKISTS_FORECOLOR_NORMAL = G_KOKISTS_FORECOLOR_NORMAL
            Loc_KOKISTS_FORECOLOR_ETC = G_KOKISTS_FORECOLOR_ETC
            Loc_KOKISTS_FORECOLOR_ERROR1 = G_KOKISTS_FORECOLOR_ERROR1
            Loc_KOKISTS_FORECOLOR_NOKOKI = G_KOKISTS_FORECOLOR_NOKOKI
            Loc_KOKISTS_FORECOLOR_ALARMC = G_KOKISTS_FORECOLOR_ALARMC
        End If

        For i = 1 To 90
            Loc_lblKOKISts(i).Text = ""
            If i <= G_NumKOKI Then
                Loc_lblKOKISts(i).ForeColor = Loc_KOKISTS_FORECOLOR_NORMAL
                Loc_lblKOKISts(i).BackColor = Loc_KOKISTS_BACKCOLOR_NORMAL
            Else
                Loc_lblKOKISts(i).ForeColor = Loc_KOKISTS_FORECOLOR_NOKOKI
                Loc_lblKOKISts(i).BackColor = Loc_KOKISTS_BACKCOLOR_NOKOKI
            End If
        Next
    End Sub
#End Region

End Class
