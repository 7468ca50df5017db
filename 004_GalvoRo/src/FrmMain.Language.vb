' Writes a monthly demand data file of fixed filler lines, maps numeric pattern codes to
' two-character status strings, sets the colours for device-status display, and replaces the
' form's Japanese captions and messages with English ones when the language setting is non-zero.
' DoDEBUGKOKIStsRet picks a first character itself and takes the second from DoDEBUGKOKIStsRet2,
' except for patterns 101–104, which return a fixed pair at once. DoSwitchingLanguage calls
' DoLanguageWORD_INIT before the other language helpers. It calls DoDispTitle only after every
' caption and message field has been assigned.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal
Imports System.Text
Imports System.IO
Imports System.IO.Ports


Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    '2014/04/04 一時停止値対応UPD↓-------------------------------------------------------------------------
    '2014/04/04 一時停止値対応UPD↑-------------------------------------------------------------------------


    Private Sub DoSaveDemandData(ByVal intY As Integer, ByVal intM As Integer)
        Dim fullpath As String
        ' The target path comes from the year and month, so each month has its own file.
        fullpath = DoMakeVelmeLinFileFullPathDMD4Write(intY, intM)

        'Shift-JISで書き込む
        Dim sr As New System.IO.StreamWriter( _
            fullpath, False, System.Text.Encoding.GetEncoding("shift_jis"))

        ' The writer is created with append set to False, so an existing file is overwritten. It
        ' is created before the Try, so a failure to open the file reaches the caller and is not
        ' logged; once it is open, Finally closes it even if a write fails.
        Try
            Dim CH As Integer
            ' Exactly 20 lines are written, one for each channel 1 to 20.
            For CH = 1 To 20
                Dim OneLine As String
                ' Each line is 24 characters: the channel as four digits, sixteen zeros, then the
                ' channel again. For CH = 7 this gives "0007" + "0000000000000000" + "0007".
                OneLine = CH.ToString("0000") + New String("0"c, 16) + CH.ToString("0000")
                sr.WriteLine(OneLine)
            Next

        Catch ex As Exception
            ' The error is logged at level 2 and not rethrown, so the caller cannot tell that the
            ' file may be incomplete.
            KSPWrite_Logging(G_MyLOGLevelNow, 2, "ERR:frmDemandRead.DoSaveDemandData:" + ex.Message)
        Finally
            'ファイルを閉じる
            sr.Close()

        End Try
    End Sub

    Private Sub DoDEBUGKOKIStsENTRY(ByVal intCHNo As Integer)
        '稼動状況デバック表示
    End Sub

    ''' <summary>
    ''' Patterns 1–4 set the first character to "0", "1", "3" or "F", and any other pattern falls to
    ''' "1". For patterns 1–4, DoDEBUGKOKIStsRet2 reaches its Case Else and adds "0", so pattern 1
    ''' gives "00" and pattern 4 gives "F0". Pattern 9 gives "1" + "G" = "1G".
    ''' </summary>
    Private Function DoDEBUGKOKIStsRet(ByVal intPattern As Integer) As String
        Dim Tmp1 As String
        Dim Tmp2 As String
        Dim Tmp As String

        Tmp1 = " "
        Select Case intPattern
            Case 1
                Tmp1 = "0"
            Case 2
                Tmp1 = "1"
            Case 3
                Tmp1 = "3"
            Case 4
                Tmp1 = "F"

                '2014/07/22
            Case 101
                ' Patterns 101 and 104 both give "10". These four cases return before
                ' DoDEBUGKOKIStsRet2 is called, so their two characters come only from here.
                Return "10"
            Case 102
                Return "0E"
            Case 103
                Return "**"
            Case 104
                Return "10"
                '2014/07/22
            Case Else
                Tmp1 = "1"
        End Select
        ' This supplies the second character for every pattern outside 101–104.
        Tmp2 = DoDEBUGKOKIStsRet2(intPattern)
        Tmp = Tmp1 & Tmp2
        Return Tmp
    End Function

    ''' <summary>
    ''' Patterns 5–21 each map to one character. Any other value, including 1–4, zero, negatives and
    ''' 101–104, returns "0", because every branch overwrites the initial blank.
    ''' </summary>
    Private Function DoDEBUGKOKIStsRet2(ByVal intPattern As Integer) As String
        Dim Tmp As String

        Tmp = " "
        Select Case intPattern
            Case 5
                Tmp = "0"
            Case 6
                Tmp = "1"
            Case 7
                Tmp = "2"
            Case 8
                Tmp = "3"
            Case 9
                Tmp = "G"
            Case 10
                Tmp = "H"
            Case 11
                Tmp = "4"
            Case 12
                Tmp = "5"
            Case 13
                Tmp = "6"
            Case 14
                Tmp = "7"
            Case 15
                Tmp = "8"
            Case 16
                Tmp = "9"
            Case 17
                Tmp = "A"
            Case 18
                Tmp = "E"
            Case 19
                Tmp = "T"
            Case 20
                Tmp = "*"
            Case 21
                Tmp = "F"

            Case Else
                Tmp = "0"
        End Select
        Return Tmp
    End Function

    ''' <summary>
    ''' The ETC colours are copied from the NORMAL colours at the moment they are assigned. Color is
    ''' a structure, so a later change to a NORMAL field does not carry over to the matching ETC
    ''' field.
    ''' </summary>
    Private Sub DoSetKOKIStsCOLOR()
        Loc_ALARM1COL_FORE = Color.FromArgb(120, 120, 120)
        Loc_ALARM2COL_FORE = Color.FromArgb(120, 120, 0)
        Loc_ALARM3COL_FORE = Color.FromArgb(160, 0, 0)
        Loc_KOKISTS_BACKCOLOR_NORMAL = Color.FromArgb(128, 255, 255)
        Loc_KOKISTS_BACKCOLOR_ETC = Loc_KOKISTS_BACKCOLOR_NORMAL
        Loc_KOKISTS_BACKCOLOR_ERROR1 = Color.FromArgb(192, 102, 0)
        Loc_KOKISTS_BACKCOLOR_NOKOKI = Color.Gray
        Loc_KOKISTS_FORECOLOR_NORMAL = Color.Black
        Loc_KOKISTS_FORECOLOR_ETC = Loc_KOKISTS_FORECOLOR_NORMAL
        Loc_KOKISTS_FORECOLOR_ERROR1 = Color.Red
        Loc_KOKISTS_FORECOLOR_NOKOKI = Color.Red

        Loc_KOKISTS_FORECOLOR_ALARMC = Color.Yellow
    End Sub
    Private Sub DoSwitchingLanguage()

        ' A value of 0 leaves the Japanese text set at design time untouched, and any other value
        ' switches everything below to English.
        If G_Language = 0 Then
            '日本語
            Exit Sub
        End If

        '2012/05/25
        Call DoLanguageWORD_INIT()
        Call DoLanguageWORD_FrmMain()
        Call DoMakeCNTable_English()

        'ボタン類はまとめて表示
        BtnRSOpen.Font = pf9
        BtnRSClose.Font = pf9

        ' These two trial-version strings are assigned before DoDispTitle is called at the end.
        G_TrialVer_Msg = "【TrialVersion】"
        G_TrialVer_Msg2 = "【TrialVersion】expired"


        With Me
            BtnRSOpen.Text = "Connect"
            BtnRSClose.Text = "DisConn"
            BtnExit.Text = "Exit"

            ' The toolbar repeats the connect, disconnect and exit actions of the buttons above,
            ' so both sets get matching English captions.
            ToolStripButton4.Text = "Send Test Mail"
            ToolStripButton2.Text = "Connect"
            ToolStripButton3.Text = "DisConnect"
            ToolStripButton1.Text = "Exit"
            lblTitle01.Text = "RealDemand"
            lblTitle02.Text = "Prediction"
            lblTitle03.Text = "Alarm Grp"
            lblTitle04.Text = "LeftTime"
            lblTitle05.Text = "Status" '2012/08/20追加
            lblKOKITstTtl00.Text = "SlaveDevice Status"
            lblTitle11.Text = "Saving/Day"
            lblTitle12.Text = "PowerIncome/Day"
            lblTitle13.Text = "MaxDemand/Day"
            lblACPowerUsed.Text = "AC Power Used"

            lblAlm1.Text = "Caution"
            lblAlm2.Text = "Warning"
            lblAlm3.Text = "Limit"


            'メニュー
            ToolStripButton5.Text = "Control(On/Off)"
            ToolStripButton6.Text = "Control(Rate)"
            ToolStripButton7.Text = "AlarmControl(On/Off)"
            ToolStripButton8.Text = "AlarmControl(Rate)"

            ToolStripSplitButton3.Text = "Data"
            ToolStripSplitButton4.Text = "Chart"
            ToolStripButton9.Text = "Analyze"

            ToolStripSplitButton2.Text = "Settings" '2014/10/09
            ToolStripSplitButton1.Text = "Config"


            デマンドデータ取得ToolStripMenuItem.Text = "DataAcquisition(Demand)"
            エコデータ取得既存スキップToolStripMenuItem.Text = "DataAcquisition(AC/SkipOnExist)"
            エコデータ取得ToolStripMenuItem.Text = "DataAcquisition(AC)"
            生データ表示デマンドToolStripMenuItem.Text = "RawDataDisp(Demand)"
            生データ表示空調機ToolStripMenuItem.Text = "RawDataDisp(AC)"
            温度データ取得ToolStripMenuItem.Text = "DataAcquisition(Temperature)" '2013/02/18
            エコデータ取得ToolStripMenuItem1.Text = "DataAcquisition(AC,EquiptDirectly)"
            生データ表示温度ToolStripMenuItem.Text = "RawDataDisp(Temperature)"

            履歴ToolStripMenuItem.Text = "History"
            電源履歴ToolStripMenuItem.Text = "PowerHistory"
            デマンド履歴ToolStripMenuItem.Text = "DemandHistory"
            通信履歴ToolStripMenuItem.Text = "CommHistory"
            変更設定履歴ToolStripMenuItem.Text = "ChangeSetting"

            CH毎比較グラフToolStripMenuItem.Text = "CH Comparison Graph"

            受電電力日報ToolStripMenuItem.Text = "ReceivedPower DailyReport"  '2012/08/24 追加
            アナライズToolStripMenuItem.Text = "Analyze"  '2013/05/29追加

            親機時刻設定ToolStripMenuItem.Text = "Set Time to MasterDevice"
            空調機制御ONOFF設定ToolStripMenuItem.Text = "Set ON/OFF Control(AC)"

            季節別制御設定ToolStripMenuItem.Text = "Set Seasonal Control"
            季節別制御設定簡易版ToolStripMenuItem.Text = "Set Seasonal Control(Simple)"

            警報制御ONOFF設定ToolStripMenuItem.Text = "Set ON/OFF Control(Alarm)"
            警報制御率設定ToolStripMenuItem.Text = "Set Control Rate(Alarm)"
            警報条件設定ToolStripMenuItem.Text = "Set Option(Alarm)"


            順序制御設定ToolStripMenuItem.Text = "Set Order Control"


            季節帯設定ToolStripMenuItem.Text = "Set Seasonal zone" '2012/07/03 追加
            季節別時間帯設定ToolStripMenuItem.Text = "Set Seasonal time zone" '2012/07/03 追加
            季節別時間帯設定簡易版ToolStripMenuItem.Text = "Set Seasonal time zone(Simple)" '2012/12/17 追加
            子機設定ToolStripMenuItem.Text = "Set SlaveDevice" '2012/07/03 追加
            曜日制御実行設定ToolStripMenuItem.Text = "Set Weekly Control Execution"  '2012/07/03 追加
            曜日制御データ設定ToolStripMenuItem.Text = "Set Weekly ControlData" '2012/07/03 追加
            季節別制御温度範囲設定ToolStripMenuItem.Text = "Set Control byTemperatureRange" '2013/02/18 追加

            子機数設定ToolStripMenuItem.Text = "Configuration" '2012/08/09 追加
            通信選択ToolStripMenuItem.Text = "Select Comm/Lan" '2010/10/12 追加
            ' The serial-port and TCP/IP entries sit beside the comm/LAN selection item, and each
            ' gets its own caption.
            COM設定ToolStripMenuItem.Text = "Set Comm Port"
            TCPIP設定ToolStripMenuItem.Text = "Set TCP/IP(Lan)" '2010/10/12追加
            メール基本設定ToolStripMenuItem.Text = "e-Mail Config(OptFunc)" '2013/02/18
            メール宛先設定ToolStripMenuItem.Text = "Set e-Mail Destination(OptFunc)" '2010/12/10
            通信基本設定ToolStripMenuItem.Text = "Comm Configuration"
            表示基本設定ToolStripMenuItem.Text = "Disp Configuration"

            マスタデータ登録ToolStripMenuItem.Text = "Regist master data" '2012/08/23
            ロケーションマスタ登録ToolStripMenuItem.Text = "Regist Location master" '2012/08/23
            グループマスタ登録ToolStripMenuItem.Text = "Regist Group master" '2010/12/02追加
            CHマスタ登録ToolStripMenuItem.Text = "Regist CH master"
            FTPToolStripMenuItem.Text = "Set FTP BaseInf" '2013/02/20
            ライセンス登録ToolStripMenuItem.Text = "Regist Licence"

            各種子機ＣＨ数設定ToolStripMenuItem.Text = "EachEquipt NumberOf CH Set"

            親機各種設定ToolStripMenuItem.Text = "Main Unit EachSet" '2011/11/08追加
            親機設定の初期化ToolStripMenuItem1.Text = "Initialize MainUnit Set"
            親機ログクリアToolStripMenuItem.Text = "Clear MainUnit Log" '2011/11/08追加
            'マルチグループ用設定
            パルス定数設定ToolStripMenuItem.Text = "Set Pulse Constant"  '2011/11/14 追加

            マルチＧＲＰ設定ToolStripMenuItem.Text = "MultiGRP Configuration" '2014/09/01追加

            ' These connection-state texts are stored in fields rather than written to a control.
            ' They take effect wherever the fields are read after this method has run.
            Loc_Connecting_Msg = "Connected"
            Loc_NotConnect_Msg = "NotConnect"


            '2013/12/05
            G_MSG_EXIS_MSG = "Enable"
            ' The yes/no, enable/none and data-check wording is held in shared fields, so only
            ' text displayed after this point uses English.
            G_MSG_NONE_MSG = "None"
            G_MSG_EXIS = "Yes"
            G_MSG_NONE = "No"
            G_MSG_DATACHECK_NO = "No Check"
            G_MSG_DATACHECK_YES = "Check"
            G_MSG_DATACHECK_YESDETAIL = "CheckDetail"

            ' DoDispTitle is called last, after the trial messages and all other strings have been
            ' switched.
            Call DoDispTitle()

        End With

    End Sub

    '2012/05/25作成
    Private Sub DoSwitchingLanguageNOUSE()

    End Sub

End Class
