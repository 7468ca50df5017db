' Shows a CH comparison chart for one month, lets the user step between months and saves the chart
' as a JPEG. LocYear, LocMonth and LocDay hold the selected date, and the select, previous and
' next handlers all share them. On load the picker is set to the first day of the previous month,
' and a one-shot timer then clicks the select button. That handler disables the controls, shows a
' blinking message and redraws Chart1 through DoDispGraph. Both the month buttons and the timer
' redraw through that click, and only while the select button is enabled.
Imports System.IO

Public Class FrmEcoGraph

    Private Loc_bBackColor As Color = System.Drawing.Color.FromArgb(64, 64, 90)

    ''' <summary>
    ''' The previous and next arithmetic works from these fields rather than from the picker, so the
    ''' select handler copies the picker back into them.
    ''' </summary>
    Private LocYear As Integer
    Private LocMonth As Integer
    Private LocDay As Integer

    Private Sub DoInitScreen()

        LocYear = Today.Year
        LocMonth = Today.Month
        ' Wraps across the year: in January of year Y, LocMonth becomes 0, so the form opens on
        ' December of year Y-1.
        LocMonth = LocMonth - 1
        If LocMonth < 1 Then
            LocMonth = 12
            LocYear = LocYear - 1
        End If

        LocDay = 1

        ' Builds a "yyyy/MM/dd" string and parses it; for example, year 5 and month 3 give
        ' "0005/03/01".
        Dim myDate As String = LocYear.ToString("0000") & "/" & LocMonth.ToString("00") & "/" & LocDay.ToString("00")
        DateTimePicker1.Value = Convert.ToDateTime(myDate)

        DoChartClear(Chart1)

    End Sub

    Private Sub FrmEcoGraph_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed


    End Sub

    Private Sub FrmEcoGraph_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Me.Icon = G_MyIcon

        Me.BackColor = Loc_bBackColor
        DoCenterForm(Me)

        DoSwitchingLanguage()

        DoInitScreen()

        ' The blink timer stays off until a draw starts. The 800 ms one-shot timer draws the first
        ' graph after Load has finished rather than during it.
        tmrBlink.Interval = 600
        tmrBlink.Enabled = False

        tmrOneTime.Interval = 800
        tmrOneTime.Enabled = True

    End Sub

    Private Sub btnSaveGraphPicture_Click(sender As Object, e As EventArgs) Handles btnSaveGraphPicture.Click
        DoSavePICFile()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub BtnDateSelect_Click(sender As Object, e As EventArgs) Handles BtnDateSelect.Click

        DoControlEnableDisable(False)
        DoDispONWaitMessage()

        ' Formatting each part and parsing it back gives the same integers the picker holds.
        LocYear = Convert.ToInt32(DateTimePicker1.Value.Year.ToString("0000"))
        LocMonth = Convert.ToInt32(DateTimePicker1.Value.Month.ToString("00"))
        LocDay = Convert.ToInt32(DateTimePicker1.Value.Day.ToString("00"))

        Dim myDate As String = LocYear.ToString("0000") & "/" & LocMonth.ToString("00") & "/" & LocDay.ToString("00")
        DateTimePicker1.Value = Convert.ToDateTime(myDate)

        ' Only the year and month reach the graph, so the chosen day does not affect what is
        ' drawn.
        DoDispGraph(Me.LocYear, Me.LocMonth)

        DoControlEnableDisable(True)
        DoDispOFWaitMessage()
    End Sub

    Private Sub btnFormer_Click(sender As Object, e As EventArgs) Handles btnFormer.Click

        LocMonth = LocMonth - 1
        If LocMonth < 1 Then
            LocMonth = 12
            LocYear = LocYear - 1
        End If

        LocDay = 1
        Dim myDate As String = LocYear.ToString("0000") & "/" & LocMonth.ToString("00") & "/" & LocDay.ToString("00")
        DateTimePicker1.Value = Convert.ToDateTime(myDate)

        ' The controls are disabled during a draw, so this check avoids starting a second draw
        ' while one is running.
        If BtnDateSelect.Enabled = True Then
            BtnDateSelect.PerformClick()
        End If

    End Sub

    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click

        LocMonth = LocMonth + 1
        If LocMonth > 12 Then
            LocMonth = 1
            LocYear = LocYear + 1
        End If

        LocDay = 1
        Dim myDate As String = LocYear.ToString("0000") & "/" & LocMonth.ToString("00") & "/" & LocDay.ToString("00")
        DateTimePicker1.Value = Convert.ToDateTime(myDate)

        If BtnDateSelect.Enabled = True Then
            BtnDateSelect.PerformClick()
        End If

    End Sub

    Private Sub tmrOneTime_Tick(sender As Object, e As EventArgs) Handles tmrOneTime.Tick

        ' Disabled first so the tick fires only once.
        tmrOneTime.Enabled = False

        If BtnDateSelect.Enabled = True Then
            BtnDateSelect.PerformClick()
        End If

    End Sub

    Private Sub tmrBlink_Tick(sender As Object, e As EventArgs) Handles tmrBlink.Tick

        If txtBlinkMessage.Visible = True Then
            txtBlinkMessage.Visible = False
        Else
            txtBlinkMessage.Visible = True
        End If
    End Sub

    Private Sub DoDispGraph(intYear As Integer, intMonth As Integer)
        Dim strGraphTitle As String = ""
        If G_Language = 0 Then
            strGraphTitle = "CH比較グラフ(" & intYear.ToString("000") & "年" & intMonth.ToString("00") & "月)"
        Else
            strGraphTitle = "CH Comparison Graph(" & intYear.ToString("000") & "/" & intMonth.ToString("00") & ")"
        End If

        ' Order matters: the data is built, sorted with argument 1 and saved before G_GRAPHCSV is
        ' read for the chart.
        Call DoMakeEcoGraphDataMonthCompare(intYear, intMonth)

        Call DoMakeEcoGraphDataMonthCompare_Sort(1)

        Call DoSaveValForGraph()

        Dim strGraphData As String = G_GRAPHCSV
        DoChartSetData(strGraphData)

        DoChartDisp(Chart1, strGraphTitle)

    End Sub

    Private Sub DoControlEnableDisable(bOnOff As Boolean)

        btnCancel.Enabled = bOnOff
        DateTimePicker1.Enabled = bOnOff
        BtnDateSelect.Enabled = bOnOff

        btnFormer.Enabled = bOnOff
        btnNext.Enabled = bOnOff


    End Sub

    Private Sub DoDispONWaitMessage()
        txtBlinkMessage.Visible = True
        tmrBlink.Enabled = True
        ' Refresh paints the message at once, because the draw that follows runs synchronously on
        ' the UI thread.
        txtBlinkMessage.Refresh()
    End Sub

    Private Sub DoDispOFWaitMessage()
        tmrBlink.Enabled = False
        txtBlinkMessage.Visible = False
    End Sub

    ' ＪＰＧファイルの保存処理
    Private Const C_FILEEXT As String = ".JPG"
    Private Const C_FILTER = "JPGファイル(*.JPG)|*.JPG"
    Private Const C_PIC_DEFAULTFILENAME As String = "GRAPHCHCMP"
    ''' <summary>
    ''' DoSwitchingLanguage replaces these with English. MSG2 is appended after the file name, so it
    ''' carries the closing parenthesis.
    ''' </summary>
    Private Loc_MSG1 As String = "の保存が完了しました。"
    Private Loc_MSG2 As String = ")への保存が失敗しました。"
    ''' <summary>
    ''' Returns 0 on success and -1 on cancel or failure. Both paths restore the working directory
    ''' saved at entry, in case the dialog changed it.
    ''' </summary>
    Public Function DoSavePICFile() As Integer
        Dim strDefaultFolder As String = Directory.GetCurrentDirectory()

        Dim strDefaultDirectory As String
        strDefaultDirectory = KspMyAppDir()

        Dim strDefaultFileName As String = C_PIC_DEFAULTFILENAME
        Dim strFileExt As String = C_FILEEXT
        Dim strFilter As String = C_FILTER

        Dim strOutFileName As String
        Dim iRet As Integer = -1

        strOutFileName = DoShowSaveDialog(strDefaultDirectory, strDefaultFileName, strFileExt, strFilter)
        ' An empty name from the dialog is treated as a cancel.
        If strOutFileName.Length < 1 Then
            System.Environment.CurrentDirectory = strDefaultFolder
            Return (iRet)
        End If

        Dim strMsg As String
        Try

            Chart1.SaveImage(strOutFileName, System.Drawing.Imaging.ImageFormat.Jpeg)

            strMsg = strOutFileName & vbCrLf & Loc_MSG1
            MsgBox(strMsg, MsgBoxStyle.OkOnly, "JPGファイルの保存")
            iRet = 0

        Catch ex As Exception

            ' Any exception from SaveImage shows a critical message instead of being passed to the
            ' caller.
            strMsg = "ファイル(" & strOutFileName & Loc_MSG2
            MsgBox(strMsg, MsgBoxStyle.Critical, "JPGファイルの保存")
            iRet = -1
        End Try

        System.Environment.CurrentDirectory = strDefaultFolder
        Return (iRet)

    End Function
    '#######################################################################################
    '#######################################################################################
    Private Sub DoSwitchingLanguage()

        ' The designer texts are in Japanese, so only other languages overwrite the captions and
        ' messages.
        If G_Language = ENUM_LANGUAGE.JAPANESE Then
            Exit Sub
        End If

        Me.Text = "Disp Graph"

        BtnDateSelect.Text = "Select"
        btnFormer.Text = "Prev"
        btnNext.Text = "Next"

        btnSaveGraphPicture.Text = "SaveGraphScreen"
        btnCancel.Text = "Exit"

        Loc_MSG1 = "Saving has been completed."
        Loc_MSG2 = ")Failed to save to."

        txtBlinkMessage.Text = G_MSG_PROCESSING_MSG

        Exit Sub
    End Sub
End Class
