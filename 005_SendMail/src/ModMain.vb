''' <summary>
''' Holds the application's shared settings and its helpers for window handling and keystroke
''' filtering. Init must run first. It records the application folder, starts logging, and then
''' loads SYSTEM.INI from that folder into the public G_ variables, pulling out-of-range values back
''' into range. The form helpers hide, show, close and dispose forms, and place a form and its inner
''' panel on screen, with G_TopMost deciding whether the form stays on top. Each fncCheckChr
''' function takes one typed character and returns it unchanged when it suits a kind of field, so a
''' KeyPress handler can screen input.
''' </summary>
Module ModMain
    Public Const GC_MAXLINE_LISTBOX = 1000
    Public Const GC_MAX_QUEUE = 1024
    Public Const GC_MAX_QUEUE_UDP = 4
    Public G_MyPath As String
    Public Const GC_SYSTEMTIMERINTERVAL = 1000
    '計測データ取得サイクル（デフォルト）
    Public Const GC_MEASYSTEMTIMERINTERVAL = 1000
    ''' <summary>
    ''' Default interval count; it is also the lower limit for the listbox line count and the
    ''' fallback for both interval settings.
    ''' </summary>
    Public Const GC_MEAINTERVALCNT_DEFAULT = 10
    Public Const GC_SIMTIMERINTERVAL = 1000
    Public GC_INIFILE As String = "SYSTEM.INI"
    Public G_Debug As Integer = 0
    Public G_Debug2 As Integer = 0

    Public G_MaxLine_Listbox As Integer = 1000
    Public G_WinMaximizeFlag As Integer = 0
    Public G_TopMost As Integer = 0
    Public G_PosX_Adjust As Integer = 0
    Public G_PosY_Adjust As Integer = 0
    Public G_Preview As Integer = 1
    '計測データ取得サイクル
    Public G_MeaDataIntervalCnt As Integer = GC_MEAINTERVALCNT_DEFAULT

    Public G_SimulationMode As Integer = 0
    'シュミレーションデータ取得サイクル（デフォルト）
    Public GC_SIMULINTERVALCNT_DEFAULT As Integer = GC_MEAINTERVALCNT_DEFAULT

    Public G_SimulDataInterval As Integer = GC_SIMULINTERVALCNT_DEFAULT
    'スクリーンタイプ
    '1：7inch(800*480)、2：12inch(1280*720)
    Public G_MYSCREENTYPE As Integer = 1
    Public G_FileCodeType As String = "shift-jis"

    Public Const GC_START_MSG As String = "Start."
    Public Const GC_END_MSG As String = "End."
    Public Const GC_PROGRAM_TITLE As String = "地下タンク管理システム"

    ''' <summary>
    ''' Order matters here: InitDefault builds the INI path from G_MyPath, so G_MyPath must be set
    ''' before InitDefault runs.
    ''' </summary>
    Public Sub Init(strLogName As String)

        G_MyPath = KSPMyAppDir()

        'LOGの初期化
        Call KSPLoggingInit_WithMainName(strLogName)

        Call InitDefault()

    End Sub


    ''' <summary>
    ''' Each setting is read with the current value, or a fixed text, as its fallback; Val turns
    ''' non-numeric text into 0, which the range checks below then catch for the limited settings.
    ''' </summary>
    Private Sub InitDefault()

        Dim strTmp As String
        Dim secname As String

        strTmp = G_MyPath & "\" & GC_INIFILE

        'LOGレベルをファイルから取得
        secname = "SYSTEM"
        G_MyLOGLevelNow = Val(KSPDoGetIniString(secname, "LogLevel", "5", strTmp))

        '最大化フラグ
        G_WinMaximizeFlag = Val(KSPDoGetIniString(secname, "DISPMAX", "1", strTmp))
        'リストボックス内データ件数
        G_MaxLine_Listbox = Val(KSPDoGetIniString(secname, "MAXLINE_LISTBOX", 1000.ToString, strTmp))
        ' Keeps the listbox line limit between 10 and 5000: a stored 3 becomes 10 and 8000 becomes
        ' 5000.
        If G_MaxLine_Listbox < GC_MEAINTERVALCNT_DEFAULT Then
            G_MaxLine_Listbox = GC_MEAINTERVALCNT_DEFAULT
        End If
        If G_MaxLine_Listbox > 5000 Then
            G_MaxLine_Listbox = 5000
        End If


        'SCREEN
        G_MYSCREENTYPE = Val(KSPDoGetIniString("SCREEN", "SCREEN", G_MYSCREENTYPE.ToString, strTmp))

        'MEASURE
        G_MeaDataIntervalCnt = Val(KSPDoGetIniString("MEASURE", "INTERVAL", G_MeaDataIntervalCnt.ToString, strTmp))
        ' An interval under 2 falls back to the default count of 10, including the 0 that Val
        ' gives for empty or non-numeric text.
        If G_MeaDataIntervalCnt < 2 Then
            G_MeaDataIntervalCnt = GC_MEAINTERVALCNT_DEFAULT
        End If

        'SIMUL
        secname = "SIMULATION"
        G_SimulationMode = Val(KSPDoGetIniString(secname, "MODE", G_SimulationMode.ToString, strTmp))

        G_SimulDataInterval = Val(KSPDoGetIniString(secname, "INTERVAL", G_SimulDataInterval.ToString, strTmp))
        ' Same guard as the measurement interval: values under 2 go back to the default of 10.
        If G_SimulDataInterval < 2 Then
            G_SimulDataInterval = GC_SIMULINTERVALCNT_DEFAULT
        End If

        'debug
        secname = "DEBUG"
        G_Debug = Val(KSPDoGetIniString(secname, "DEBUG", G_Debug.ToString, strTmp))

        G_Debug2 = Val(KSPDoGetIniString(secname, "DEBUG2", G_Debug2.ToString, strTmp))

    End Sub

    ''' <summary>
    ''' Hides the current form and shows the next one without blocking, so the caller goes on at
    ''' once and the hidden form stays alive to be shown again later; the result is the 0 from
    ''' DoFormModeless.
    ''' </summary>
    Function DoNextForm(fromFORM As System.Windows.Forms.Form, toFORM As System.Windows.Forms.Form) As Integer
        Dim r As Integer
        fromFORM.Hide()

        r = DoFormModeless(toFORM)

        Return r

    End Function


    'TOP MENU
    Function DoRetToMenuForm(myFORM As Form) As Integer
        ' Closes and disposes the given form, so whatever form is still open takes over; the
        ' result is always 0.
        Dim r As Integer = 0

        myFORM.Close()
        myFORM.Dispose()

        Return r

    End Function

    Function DoShowSubForm(frm1 As Form) As Integer
        Return DoFormModal(frm1)
    End Function

    ''' <summary>
    ''' ShowDialog blocks until the form closes, and a form shown modally is not disposed when it
    ''' closes, so it is disposed here and the caller must not reuse it; the result is always 0.
    ''' </summary>
    Function DoFormModal(frm1 As Form) As Integer
        Dim r As Integer = 0

        frm1.ShowDialog()
        frm1.Dispose()

        Return r
    End Function

    Function DoFormModeless(frm1 As Form) As Integer
        Dim r As Integer = 0
        frm1.Show()

        Return r
    End Function

    Sub DoAdjustFormLocation(ByRef Fm As System.Windows.Forms.Form, ByRef Pn As System.Windows.Forms.Panel)
        DoSetCenterForm2(Fm, Pn)
    End Sub
    '右下に表示する場合
    Sub DoAdjustFormLocation2(ByRef Fm As System.Windows.Forms.Form, ByRef Pn As System.Windows.Forms.Panel)
        ' Places the form flush with the bottom-right corner of the working area, which is the
        ' screen minus the taskbar.
        Dim sw = System.Windows.Forms.SystemInformation.WorkingArea.Width
        Dim sh = System.Windows.Forms.SystemInformation.WorkingArea.Height

        Fm.Location = New Point(sw - Fm.Width, sh - Fm.Height)

        ' Centers the panel across and puts its top at a quarter of the spare height: form height
        ' 480 and panel 200 give 280 / 2 = 140, then 70.
        Pn.Top = (Fm.Height - Pn.Height) / 2
        Pn.Left = (Fm.Width - Pn.Width) / 2
        Pn.Top = Pn.Top / 2

        If (G_TopMost <> 0) Then
            Fm.TopMost = True
        Else
            Fm.TopMost = False
        End If

    End Sub

    Private Sub DoSetCenterForm2(ByRef Fm As System.Windows.Forms.Form, ByRef Pn As System.Windows.Forms.Panel)
        Dim w = System.Windows.Forms.SystemInformation.WorkingArea.Width
        Dim h = System.Windows.Forms.SystemInformation.WorkingArea.Height
        ' Centers the form in the working area using integer division: a working width of 1280 and
        ' a form width of 800 give X = 240.
        Fm.Location = New Point((w - Fm.Width) \ 2, (h - Fm.Height) \ 2)

        Pn.Top = (Fm.Height - Pn.Height) / 2
        Pn.Left = (Fm.Width - Pn.Width) / 2
        Pn.Top = Pn.Top / 2

        If (G_TopMost <> 0) Then
            Fm.TopMost = True
        Else
            Fm.TopMost = False
        End If

    End Sub

    ''' <summary>
    ''' Offsets the form by the two adjust values, fills the primary screen's width and its height
    ''' less G_PosY_Adjust, and fixes the border so the user cannot resize it; the panel is then
    ''' placed as in the other helpers.
    ''' </summary>
    Private Sub DoSetCenterForm(ByRef Fm As System.Windows.Forms.Form, ByRef Pn As System.Windows.Forms.Panel)

        Fm.FormBorderStyle = FormBorderStyle.FixedSingle

        Fm.Top = G_PosX_Adjust
        Fm.Left = G_PosY_Adjust

        Fm.Width = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width
        Fm.Height = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - G_PosY_Adjust

        Pn.Top = (Fm.Height - Pn.Height) / 2
        Pn.Left = (Fm.Width - Pn.Width) / 2
        Pn.Top = Pn.Top / 2

        If (G_TopMost <> 0) Then
            Fm.TopMost = True
        Else
            Fm.TopMost = False
        End If

    End Sub


    ''' <summary>
    ''' Returns the character unchanged only for digits, Backspace, Ctrl+C and Ctrl+V; every other
    ''' character takes the empty-string branch, which marks it as not allowed.
    ''' </summary>
    Function fncCheckChrInt(c As Char) As Char
        Dim ret As Char

        Select Case c
            Case "0"c To "9"c       '数字
                ret = c
            Case ChrW(&H8)        '（Backspace キー）
                ret = c
            Case ChrW(&H3)        'Ctrl+cキー
                ret = c
            Case ChrW(&H16)       'Ctrl+vキー
                ret = c
            Case Else
                ret = ""
        End Select

        Return ret

    End Function

    Function fncCheckChrToolTipText(c As Char, pstrToolTipText As String) As Char
        Dim ret As Char

        Select Case c
            Case "0"c To "9"c       '数字
                ' Full-width spaces become normal spaces before the split, so the tooltip may use
                ' either kind; a digit passes only if some word in the tooltip starts with it, so
                ' with tooltip "1:ON 2:OFF" the keys '1' and '2' pass and '3' does not.
                Dim s() = pstrToolTipText.Replace("　", " ").Split(" ")
                For i = 0 To s.Length - 1
                    If s(i).Length > 0 = True Then
                        If s(i).Substring(0, 1) = c.ToString Then
                            '入力されてよいデータ
                            ret = c
                            Return ret
                        End If
                    End If
                Next
                ret = ""
            Case ChrW(&H8)        '（Backspace キー）
                ret = c
            Case ChrW(&H3)        'Ctrl+cキー
                ret = c
            Case ChrW(&H16)       'Ctrl+vキー
                ret = c
            Case Else
                ret = ""
        End Select

        Return ret

    End Function

    ''' <summary>
    ''' Works like fncCheckChrInt, with the decimal point also allowed.
    ''' </summary>
    Function fncCheckChrSng(c As Char) As Char
        Dim ret As Char

        Select Case c
            Case "0"c To "9"c       '数字
                ret = c
            Case "."c
                ret = c
            Case ChrW(&H8)        '（Backspace キー）
                ret = c
            Case ChrW(&H3)        'Ctrl+cキー
                ret = c
            Case ChrW(&H16)       'Ctrl+vキー
                ret = c
            Case Else
                ret = ""
        End Select

        Return ret
    End Function

    ''' <summary>
    ''' Works like fncCheckChrInt, with the slash date separator also allowed.
    ''' </summary>
    Function fncCheckChrDay(c As Char) As Char
        Dim ret As Char

        Select Case c
            Case "0"c To "9"c       '数字
                ret = c
            Case "/"c
                ret = c
            Case ChrW(&H8)        '（Backspace キー）
                ret = c
            Case ChrW(&H3)        'Ctrl+cキー
                ret = c
            Case ChrW(&H16)       'Ctrl+vキー
                ret = c
            Case Else
                ret = ""
        End Select

        Return ret
    End Function

    Function fncCheckChrHankaku(c As Char) As Char
        Dim ret As Char

        Select Case c
            Case "0"c To "9"c       '数字
                ret = c
            ' Select Case takes the first case that matches, so these marks must be listed before
            ' the printable ASCII range below, which would otherwise accept them.
            Case """"c, "&"c, "'"c, "<"c, ">"c, "?"c
                ret = ""
            ' Accepts printable ASCII from space to tilde, the half-width katakana, and the
            ' half-width punctuation from FF61 to FF63.
            Case " "c To "~"c, ChrW(&HFF66) To ChrW(&HFF9F), ChrW(&HFF61), ChrW(&HFF62), ChrW(&HFF63)
                ret = c
            Case ChrW(&H8)        '（Backspace キー）
                ret = c
            Case ChrW(&H3)        'Ctrl+cキー
                ret = c
            Case ChrW(&H16)       'Ctrl+vキー
                ret = c
            Case Else
                ret = ""
        End Select

        Return ret
    End Function

    Function fncCheckChrZenkaku(c As Char) As Char
        Dim ret As Char

        Select Case c
            ' Allows any character except the marks blocked in half-width fields and carriage
            ' return, so pressing Enter cannot add a line break.
            Case """"c, "&"c, "'"c, "<"c, ">"c, "?"c, ChrW(&HD)
                ret = ""
            Case Else
                ret = c
        End Select

        Return ret

    End Function


End Module
