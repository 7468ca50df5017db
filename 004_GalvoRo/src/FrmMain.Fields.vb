' Holds the form-wide state of FrmMain: colour palettes for panels, alarms, status cells,
' connection labels and send/receive pilot lamps, plus counters and flags that the rest of the
' class steps and reads. Field initializers run in declaration order before the constructor body,
' so a later field can copy an earlier one. The constructor builds the designer controls, and
' Dispose releases the designer's component container before handing off to the base form.
Imports System
Imports System.DateTime
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Data.SqlClient
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class FrmMain
    Inherits Form

    'Windows フォーム デザイナで必要です。

    Private Loc_lByte As New Generic.List(Of Byte)

    Private Loc_CALENDARLOCMODENow As Integer = -1
    Private Loc_COLOR_BACKNEW As Color = Color.FromArgb(80, 178, 80)
    Private Loc_COLOR_BACKNEW2 As Color = Color.FromArgb(40, 150, 40)
    Private Loc_COLOR_BACKNEW3 As Color = Color.FromArgb(40, 150, 40)
    Private Loc_COLOR_BACKNEW4 As Color = Color.FromArgb(40, 150, 40)
    Private Loc_COLOR_TEXTBACKNEW As Color = Color.FromArgb(80, 240, 80)
    Private Loc_COLOR_TEXTFORENEW As Color = Color.FromArgb(0, 0, 0)
    Private Loc_FORMCOL_BACK As Color = Color.FromArgb(64, 64, 64)
    Private Loc_PNLMAINCOL_BACK As Color = Color.Gray
    Private Loc_PNLCONTROL_BACK As Color = Color.Gray
    ''' <summary>
    ''' Color is a structure, so these four fields take a copy of the value at construction;
    ''' assigning Loc_PNLCONTROL_BACK later does not change them, so each must be set on its own.
    ''' </summary>
    Private Loc_PNL30MIN_BACK As Color = Loc_PNLCONTROL_BACK
    Private Loc_PNL3SEC_BACK As Color = Loc_PNLCONTROL_BACK
    Private Loc_PNL10SEC_BACK As Color = Loc_PNLCONTROL_BACK
    Private Loc_PNLKOKISTS_BACK As Color = Loc_PNLCONTROL_BACK

    ''' <summary>
    ''' A second set of form and panel backgrounds in dark blues that mirrors the grey set above
    ''' field for field; the 30MIN, 3SEC, 10SEC and KOKISTS entries again copy the control-panel
    ''' colour.
    ''' </summary>
    Private Loc_FORMCOL_BACK2 As Color = Color.FromArgb(14, 14, 44)
    Private Loc_PNLMAINCOL_BACK2 As Color = Color.FromArgb(14, 14, 64)
    Private Loc_PNLCONTROL_BACK2 As Color = Color.FromArgb(15, 15, 120)
    Private Loc_PNL30MIN_BACK2 As Color = Loc_PNLCONTROL_BACK2
    Private Loc_PNL3SEC_BACK2 As Color = Loc_PNLCONTROL_BACK2
    Private Loc_PNL10SEC_BACK2 As Color = Loc_PNLCONTROL_BACK2
    Private Loc_PNLKOKISTS_BACK2 As Color = Loc_PNLCONTROL_BACK2

    Private Loc_ALARMCOL_BACKNORMAL As Color = Color.FromArgb(40, 40, 40)
    Private Loc_ALARMCOL_BACKALARM As Color = Color.Yellow
    Private Loc_ALARMCOL_BACKALARM_GK As Color = Color.Yellow
    Private Loc_ALARM1COL_FORE As Color = Color.FromArgb(190, 190, 190)
    Private Loc_ALARM2COL_FORE As Color = Color.FromArgb(190, 190, 0)
    Private Loc_ALARM3COL_FORE As Color = Color.FromArgb(250, 0, 0)


    Private Loc_KOKISTS_BACKCOLOR_NORMAL As Color = Color.FromArgb(0, 255, 0)
    ''' <summary>
    ''' ETC starts as a value copy of the NORMAL green, so the two states look alike until one of
    ''' them is reassigned.
    ''' </summary>
    Private Loc_KOKISTS_BACKCOLOR_ETC As Color = Loc_KOKISTS_BACKCOLOR_NORMAL
    Private Loc_KOKISTS_BACKCOLOR_ERROR1 As Color = Color.FromArgb(192, 102, 0)
    Private Loc_KOKISTS_BACKCOLOR_NOKOKI As Color = Color.Red

    Private Loc_KOKISTS_FORECOLOR_NORMAL As Color = Color.White
    Private Loc_KOKISTS_FORECOLOR_ETC As Color = Loc_KOKISTS_FORECOLOR_NORMAL
    Private Loc_KOKISTS_FORECOLOR_ERROR1 As Color = Color.Yellow
    Private Loc_KOKISTS_FORECOLOR_NOKOKI As Color = Color.Yellow
    Private Loc_KOKISTS_FORECOLOR_ALARMC As Color = Color.Red

    Private Loc_CONNECTCOL_BACKNORMAL As Color = Color.LightGreen
    Private Loc_CONNECTCOL_FORENORMAL As Color = Color.Black
    Private Loc_CONNECTCOL_BACKOF As Color = Color.Black
    Private Loc_CONNECTCOL_FOREOF As Color = Color.White
    Private Loc_CONNECTCOL_BACKON As Color = Color.Yellow
    Private Loc_CONNECTCOL_FOREON As Color = Color.Red

    Private Loc_BlinkSelect As Integer = 0
    Private Loc_BlinkSelectLast As Integer = 0
    Private Loc_SystemCnt As Integer = 0
    Private Loc_SystemAutoUpdateCnt As Integer = 0
    Private Loc_VelmeLinSendCycleCnt As Integer = 0
    Private Loc_VelmeLinReqPage As Integer = 1
    Private Loc_VelmeLinReqPageMax As Integer = 9
    Private Loc_SystemAutoConDisConCnt As Integer = 0
    Private Loc_VelmeLinSendTimerCNT As Integer = 0
    Private Loc_TCPOPEN_REQUESTFlag As Integer = 0
    Private Loc_Connecting_Msg As String = "接続"
    Private Loc_NotConnect_Msg As String = "未接続"


    Private pf9 As New Font("MS GOTHIC", 9)

    ''' <summary>
    ''' Each pilot lamp has an active colour and a shared DimGray idle colour, for both send and
    ''' receive.
    ''' </summary>
    Private Loc_PILOT_COLOR_SND_ON As Color = Color.LimeGreen
    Private Loc_PILOT_COLOR_SND_OF As Color = Color.DimGray
    Private Loc_PILOT_COLOR_RCV_ON As Color = Color.Yellow
    Private Loc_PILOT_COLOR_RCV_OF As Color = Color.DimGray

    Private Loc_PILOT_Receiving As Integer = 0
    Private Loc_PILOT_Sending As Integer = 0
    Private Loc_PILOT_SND_BLINKCNT As Integer = 0
    Private Loc_PILOT_RCV_BLINKCNT As Integer = 0
    Private LoctmrVelmeLinRECVCnt As Integer = 0

    ''' <summary>
    ''' InitializeComponent creates and lays out the designer controls, so any code that touches
    ''' those controls must run after it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if releasing the components
        ' throws.
        Try
            ' components stays Nothing when the designer added no components. When disposing is
            ' False, the call comes from finalization, and other managed objects must not be
            ' touched then.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
