''' <summary>
''' Shows two lists of demand records side by side, each for a day picked with its own year text box
''' and month and day combos, so two days can be compared. Each side keeps its date in its own Loc_
''' fields. Load seeds both dates from G_IF_YYYY, G_IF_MM and G_IF_DD and builds the combos while
''' year-change handling is switched off. A one-shot timer then reads the seeded month and fills
''' both lists. The Prev and Next buttons validate the shown date, step it by one day with month and
''' year carry, and click that side's Reload if it is enabled; Reload reads the month through
''' DoReadAndDisp into a shared buffer and lists the chosen day while a blinking wait message shows.
''' </summary>
Public Class FrmDispDataDMD
    ''' <summary>
    ''' Wait message that DoDispWaitON puts in txtBlinkMSG and tmrBlink blinks while a month is
    ''' read.
    ''' </summary>
    Dim C_MSG1 As String = "データ読込中です、しばらくお待ちください．．．"
    ''' <summary>
    ''' Left-side date. Load replaces it with the G_IF values before any read, so these starting
    ''' values only hold until Load runs.
    ''' </summary>
    Dim Loc_YYYY As Integer = 2017
    Dim Loc_MM As Integer = 1
    Dim Loc_DD As Integer = 1
    ''' <summary>
    ''' Right-side date, kept apart from the left so each side can step on its own.
    ''' </summary>
    Dim Loc_YYYY2 As Integer = 2017
    Dim Loc_MM2 As Integer = 1
    Dim Loc_DD2 As Integer = 1
    ''' <summary>
    ''' Last day offered in cmbDD, taken from KSPRetNumberOfDate for the left year and month;
    ''' btnLeftNext rolls into the next month once the day passes it.
    ''' </summary>
    Dim Loc_NumDayPerMonth As Integer = 31
    Dim Loc_NumDayPerMonth2 As Integer = 31
    ''' <summary>
    ''' Gate for the year TextChanged handlers. It is 0 while Load and DoInitScreen fill the screen,
    ''' so writing txtYYYY does not refill the day lists; DoInitScreen sets it to 1 at its end.
    ''' </summary>
    Dim Loc_EnableTextChangedProc As Integer = 0

    '-------------------------------------------------------------------------------
    '　処理
    '-------------------------------------------------------------------------------
    Private Sub DoInitScreen()

        ' Starts empty, so if tmrBlink ticks it only hides the label.
        txtBlinkMSG.Text = ""

        ' ----- 画面月設定
        cmbMM.Items.Clear()
        ' Items run "01" to "12", so SelectedIndex is always month minus one; the Prev and Next
        ' handlers and the month handlers rely on this.
        For i As Integer = 1 To 12
            cmbMM.Items.Add(i.ToString("00"))
            cmbMM2.Items.Add(i.ToString("00"))
        Next

        ' ----- 画面日設定
        DoRefillComboDD()
        DoRefillComboDD2()

        ' ----- 画面設定
        txtYYYY.Text = Loc_YYYY.ToString("0000")
        ' Setting Text can select the matching item and raise SelectedIndexChanged; that handler
        ' exits at once because Loc_MM already holds this month.
        cmbMM.Text = Loc_MM.ToString("00")
        cmbDD.Text = Loc_DD.ToString("00")

        ' ----- 画面設定ここまで
        txtYYYY2.Text = Loc_YYYY2.ToString("0000")
        cmbMM2.Text = Loc_MM2.ToString("00")
        cmbDD2.Text = Loc_DD2.ToString("00")

        ' Turned on only after every field is written, so the year handlers run for user edits
        ' only.
        Loc_EnableTextChangedProc = 1
    End Sub
    ''' <summary>
    ''' Reads the left date from the screen. It returns -1 for a year below 2000, -2 for a month
    ''' outside 1 to 12 and -3 for a day outside 1 to 31. Val turns empty or non-numeric text into
    ''' 0, so an empty year fails with -1. Loc_ fields change only when it returns 0.
    ''' </summary>
    Private Function DoGetScreen1() As Integer
        Dim intYYYY As Integer = Convert.ToInt32(Val(txtYYYY.Text.Trim))
        Dim intMM As Integer = Convert.ToInt32(Val(cmbMM.Text.Trim))
        Dim intDD As Integer = Convert.ToInt32(Val(cmbDD.Text.Trim))

        ' ----- NULL CHECK機能が入っていないので、面倒なエラーチェックはこの時点で行う
        If (intYYYY < 2000) Then
            '   ERROR ON YYYY
            Return -1
        End If

        If ((intMM < 1) Or (intMM > 12)) Then
            ' -----   ERROR ON MM
            Return -2
        End If

        If ((intDD < 1) Or (intDD > 31)) Then
            '   ERROR ON DD
            Return -3
        End If

        ' Written only after all checks pass, so a failed read keeps the previous date for the
        ' Prev and Next buttons.
        Loc_YYYY = intYYYY
        Loc_MM = intMM
        Loc_DD = intDD

        '   ALL RIGHT
        Return 0

    End Function
    ''' <summary>
    ''' Same checks and return codes as DoGetScreen1, applied to the right-side controls and fields.
    ''' </summary>
    Private Function DoGetScreen2() As Integer
        Dim intYYYY As Integer = Convert.ToInt32(Val(txtYYYY2.Text.Trim))
        Dim intMM As Integer = Convert.ToInt32(Val(cmbMM2.Text.Trim))
        Dim intDD As Integer = Convert.ToInt32(Val(cmbDD2.Text.Trim))

        ' ----- NULL CHECK機能が入っていないので、面倒なエラーチェックはこの時点で行う
        If (intYYYY < 2000) Then
            '   ERROR ON YYYY
            Return -1
        End If

        If ((intMM < 1) Or (intMM > 12)) Then
            ' -----   ERROR ON MM
            Return -2
        End If

        If ((intDD < 1) Or (intDD > 31)) Then
            '   ERROR ON DD
            Return -3
        End If

        Loc_YYYY2 = intYYYY
        Loc_MM2 = intMM
        Loc_DD2 = intDD

        '   ALL RIGHT
        Return 0

    End Function
    ''' <summary>
    ''' Rebuilds the day list from 01 to Loc_NumDayPerMonth; clearing the items also drops the
    ''' current selection.
    ''' </summary>
    Private Sub DoRefillComboDD()
        cmbDD.Items.Clear()
        For i As Integer = 1 To Loc_NumDayPerMonth
            cmbDD.Items.Add(i.ToString("00"))
        Next
    End Sub
    Private Sub DoRefillComboDD2()
        cmbDD2.Items.Clear()
        For i As Integer = 1 To Loc_NumDayPerMonth2
            cmbDD2.Items.Add(i.ToString("00"))
        Next
    End Sub
    ''' <summary>
    ''' Acts only when the trimmed text is exactly four characters, so typing "2018" refills the
    ''' days when the fourth digit lands. Exceptions are swallowed.
    ''' </summary>
    Private Sub txtYYYY_TextChanged(sender As Object, e As EventArgs) Handles txtYYYY.TextChanged
        If Loc_EnableTextChangedProc = 0 Then
            Exit Sub
        End If

        txtYYYY.Text = txtYYYY.Text.Trim
        Try
            If txtYYYY.Text.Length <> 4 Then
                Exit Sub
            End If
            ' The year is stored here without the 2000 check; DoGetScreen1 applies that check
            ' before stepping or reading.
            Loc_YYYY = Convert.ToInt32(Val(txtYYYY.Text.Trim))
            Loc_NumDayPerMonth = KSPRetNumberOfDate(Loc_YYYY, Loc_MM)

            DoRefillComboDD()

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Right-side copy of the year handler, using Loc_YYYY2, Loc_MM2 and cmbDD2.
    ''' </summary>
    Private Sub txtYYYY2_TextChanged(sender As Object, e As EventArgs) Handles txtYYYY2.TextChanged
        If Loc_EnableTextChangedProc = 0 Then
            Exit Sub
        End If

        txtYYYY2.Text = txtYYYY2.Text.Trim
        Try
            If txtYYYY2.Text.Length <> 4 Then
                Exit Sub
            End If
            Loc_YYYY2 = Convert.ToInt32(Val(txtYYYY2.Text.Trim))
            Loc_NumDayPerMonth2 = KSPRetNumberOfDate(Loc_YYYY2, Loc_MM2)

            DoRefillComboDD2()

        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmDispDataDMD_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

    End Sub
    Private Sub FrmDispDataDMD_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = G_MyIcon
        DoCenterForm(Me)


        ' Both sides start from the same G_IF date, so the first read fills both lists from one
        ' month.
        Loc_YYYY = G_IF_YYYY
        Loc_MM = G_IF_MM
        Loc_DD = G_IF_DD

        Loc_YYYY2 = G_IF_YYYY
        Loc_MM2 = G_IF_MM
        Loc_DD2 = G_IF_DD
        Loc_NumDayPerMonth = KSPRetNumberOfDate(Loc_YYYY, Loc_MM)
        Loc_NumDayPerMonth2 = KSPRetNumberOfDate(Loc_YYYY2, Loc_MM2)

        ' Keeps the year handlers off while DoInitScreen writes the year boxes.
        Loc_EnableTextChangedProc = 0

        '　言語切替
        DoSwitchingLanguage()

        '   画面初期化
        DoInitScreen()

        ' Fires once, one second after Load, to make the first read.
        tmrOneTime.Interval = 1000
        tmrOneTime.Enabled = True

        ' Blink period; only DoDispWaitON turns the timer on.
        tmrBlink.Interval = 700
        tmrBlink.Enabled = False
    End Sub
    ''' <summary>
    ''' Steps the left date back one day. For example, 2017/03/01 gives day 0, so the month becomes
    ''' 2 and the day becomes KSPRetNumberOfDate(2017, 2). From 2017/01/01 the month wraps to 12 and
    ''' the year becomes 2016. An invalid screen date does nothing.
    ''' </summary>
    Private Sub btnLeftFormer_Click(sender As Object, e As EventArgs) Handles btnLeftFormer.Click
        If DoGetScreen1() <> 0 Then
            Exit Sub
        End If

        Loc_DD -= 1

        If Loc_DD < 1 Then

            Loc_MM -= 1

            '   判定してエラーがあるかも
            If Loc_MM < 1 Then '1であれば

                Loc_MM = 12
                Loc_YYYY -= 1

            End If

            ' ----- 新しく作る
            Loc_NumDayPerMonth = KSPRetNumberOfDate(Loc_YYYY, Loc_MM)
            Loc_DD = Loc_NumDayPerMonth

            DoRefillComboDD()

        End If

        ' ----- 画面設定
        txtYYYY.Text = Loc_YYYY.ToString("0000")

        ' A SelectedIndex out of range throws, and the exception is ignored here.
        Try
            cmbMM.SelectedIndex = Loc_MM - 1
            cmbDD.SelectedIndex = Loc_DD - 1
        Catch ex As Exception

        End Try

        ' PerformClick runs btnReRead_Click, which reads the month again for the new date.
        If btnReRead.Enabled Then
            btnReRead.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' Steps the left date forward one day. For example, 2017/12/31 with a count of 31 gives day
    ''' 32, so the month becomes 13, wraps to 1 with year 2018, and the day is set to 1.
    ''' </summary>
    Private Sub btnLeftNext_Click(sender As Object, e As EventArgs) Handles btnLeftNext.Click
        If DoGetScreen1() <> 0 Then
            Exit Sub
        End If

        Loc_DD += 1

        If Loc_DD > Loc_NumDayPerMonth Then '月末以上

            Loc_MM += 1

            If Loc_MM > 12 Then '12であれば
                '   判定してエラーがあるかも
                Loc_MM = 1
                Loc_YYYY += 1
            End If
            ' ----- 新しく作る
            Loc_NumDayPerMonth = KSPRetNumberOfDate(Loc_YYYY, Loc_MM)

            Loc_DD = 1

            DoRefillComboDD()

        End If

        ' ----- 画面設定
        txtYYYY.Text = Loc_YYYY.ToString("0000")

        Try
            cmbMM.SelectedIndex = Loc_MM - 1
            cmbDD.SelectedIndex = Loc_DD - 1
        Catch ex As Exception

        End Try
        If btnReRead.Enabled Then
            btnReRead.PerformClick()
        End If

    End Sub
    ''' <summary>
    ''' Right-side Prev, same steps as btnLeftFormer_Click on the Loc_*2 fields.
    ''' </summary>
    Private Sub btnRightFormer_Click(sender As Object, e As EventArgs) Handles btnRightFormer.Click
        If DoGetScreen2() <> 0 Then
            Exit Sub
        End If

        Loc_DD2 -= 1

        If Loc_DD2 < 1 Then

            Loc_MM2 -= 1

            '   判定してエラーがあるかも
            If Loc_MM2 < 1 Then '1であれば

                Loc_MM2 = 12
                Loc_YYYY2 -= 1

            End If

            ' ----- 新しく作る
            Loc_NumDayPerMonth2 = KSPRetNumberOfDate(Loc_YYYY2, Loc_MM2)
            Loc_DD2 = Loc_NumDayPerMonth2

            DoRefillComboDD2()

        End If

        ' ----- 画面設定
        txtYYYY2.Text = Loc_YYYY2.ToString("0000")

        Try
            cmbMM2.SelectedIndex = Loc_MM2 - 1
            cmbDD2.SelectedIndex = Loc_DD2 - 1
        Catch ex As Exception

        End Try
        If btnReRead2.Enabled Then
            btnReRead2.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' Right-side Next, same steps as btnLeftNext_Click on the Loc_*2 fields.
    ''' </summary>
    Private Sub btnRightNext_Click(sender As Object, e As EventArgs) Handles btnRightNext.Click
        If DoGetScreen2() <> 0 Then
            Exit Sub
        End If

        Loc_DD2 += 1

        If Loc_DD2 > Loc_NumDayPerMonth2 Then '月末以上

            Loc_MM2 += 1

            If Loc_MM2 > 12 Then '12であれば
                '   判定してエラーがあるかも
                Loc_MM2 = 1
                Loc_YYYY2 += 1
            End If
            ' ----- 新しく作る
            Loc_NumDayPerMonth2 = KSPRetNumberOfDate(Loc_YYYY2, Loc_MM2)

            Loc_DD2 = 1

            DoRefillComboDD2()

        End If

        ' ----- 画面設定
        txtYYYY2.Text = Loc_YYYY2.ToString("0000")

        Try
            cmbMM2.SelectedIndex = Loc_MM2 - 1
            cmbDD2.SelectedIndex = Loc_DD2 - 1
        Catch ex As Exception

        End Try
        If btnReRead2.Enabled Then
            btnReRead2.PerformClick()
        End If

    End Sub
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
    Private Sub btnReRead_Click(sender As Object, e As EventArgs) Handles btnReRead.Click
        If DoGetScreen1() <> 0 Then
            Exit Sub
        End If
        ' Choice 1 refreshes only the left list.
        Dim intDispChoice As Integer = 1

        DoReadAndDisp(intDispChoice, Loc_YYYY, Loc_MM)
    End Sub
    Private Sub btnReRead2_Click(sender As Object, e As EventArgs) Handles btnReRead2.Click
        If DoGetScreen2() <> 0 Then
            Exit Sub
        End If
        Dim intDispChoice As Integer = 2

        DoReadAndDisp(intDispChoice, Loc_YYYY2, Loc_MM2)
    End Sub
    ''' <summary>
    ''' With no selection, SelectedIndex is -1 and the month becomes 0. The handler exits when the
    ''' month is unchanged, which is the case after Prev, Next or init have already set Loc_MM.
    ''' Otherwise it recomputes the day count and refills the list.
    ''' </summary>
    Private Sub cmbMM_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbMM.SelectedIndexChanged
        Dim intTmpMM As Integer = cmbMM.SelectedIndex + 1

        If Loc_MM = intTmpMM Then
            Exit Sub
        End If

        Loc_MM = intTmpMM

        Loc_NumDayPerMonth = KSPRetNumberOfDate(Loc_YYYY, Loc_MM)

        DoRefillComboDD()
    End Sub
    Private Sub cmbMM2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbMM2.SelectedIndexChanged
        Dim intTmpMM2 As Integer = cmbMM2.SelectedIndex + 1

        If Loc_MM2 = intTmpMM2 Then
            Exit Sub
        End If

        Loc_MM2 = intTmpMM2

        Loc_NumDayPerMonth2 = KSPRetNumberOfDate(Loc_YYYY2, Loc_MM2)

        DoRefillComboDD2()
    End Sub
    ''' <summary>
    ''' Disables itself first so it runs once. It resets the left date to the G_IF values and reads
    ''' with choice 3, which fills both lists.
    ''' </summary>
    Private Sub tmrOneTime_Tick(sender As Object, e As EventArgs) Handles tmrOneTime.Tick
        tmrOneTime.Enabled = False

        Dim intDispChoice As Integer = 3

        Loc_YYYY = G_IF_YYYY
        Loc_MM = G_IF_MM
        Loc_DD = G_IF_DD


        DoReadAndDisp(intDispChoice, Loc_YYYY, Loc_MM)
    End Sub
    ''' <summary>
    ''' Toggles the label every 700 ms and keeps it hidden once its text is empty.
    ''' </summary>
    Private Sub tmrBlink_Tick(sender As Object, e As EventArgs) Handles tmrBlink.Tick
        If txtBlinkMSG.Text = "" Then
            txtBlinkMSG.Visible = False
            Exit Sub
        End If

        If txtBlinkMSG.Visible Then
            txtBlinkMSG.Visible = False
        Else
            txtBlinkMSG.Visible = True
        End If

    End Sub
    ''' <summary>
    ''' Reads the whole month for intYYYY/intMM into the shared G_VelmeLinDMDBuf, then shows only the
    ''' chosen side's day. Both sides use the same buffer, so a read for one side replaces the month
    ''' the other side was read from. The other list keeps the items it already shows.
    ''' </summary>
    Private Sub DoReadAndDisp(intDispSelect As Integer, intYYYY As Integer, intMM As Integer)

        ' When G_Debug1 is non-zero, the label shows the data file path instead of the processing
        ' message, and the path stays after the read.
        If G_Debug1 = 0 Then
            lblMSG.Text = G_MSG_PROCESSING_MSG

        Else
            lblMSG.Text = DoMakeVelmeLinFileFullPathDMD(intYYYY, intMM)
        End If

        DoDispWaitON()

        Dim intRet As Integer = DoReadVelmeLinFileDMD(intYYYY, intMM)

        ' 1 fills the left list, 2 fills the right list, and any other value fills both.
        Select Case intDispSelect
            Case Is = 1
                '   表示する
                DoDispData()

            Case Is = 2
                '   表示する
                DoDispData2()
            Case Else
                '   表示する
                DoDispData()

                '   表示する
                DoDispData2()

        End Select
        DoDispWaitOF()
        If G_Debug1 = 0 Then
            lblMSG.Text = ""
        End If


    End Sub
    Private Sub DoDispData()
        lstDisp.Items.Clear()
        ' G_VelmeLinDMDBufCnt holds the entry count for each day, and entries are indexed from 1.
        ' A count of 0 leaves the list empty.
        For i As Integer = 1 To G_VelmeLinDMDBufCnt(Loc_DD)
            lstDisp.Items.Add(G_VelmeLinDMDBuf(Loc_DD, i))
        Next
        DoDispWaitOF()
    End Sub
    Private Sub DoDispData2()
        lstDisp2.Items.Clear()
        For i As Integer = 1 To G_VelmeLinDMDBufCnt(Loc_DD2)
            lstDisp2.Items.Add(G_VelmeLinDMDBuf(Loc_DD2, i))
        Next
    End Sub
    Private Sub DoDispWaitON()
        txtBlinkMSG.Text = C_MSG1
        txtBlinkMSG.Visible = True
        tmrBlink.Enabled = True
    End Sub
    Private Sub DoDispWaitOF()

        txtBlinkMSG.Text = ""
        txtBlinkMSG.Visible = False
        tmrBlink.Enabled = False

    End Sub

    Private Sub DoSwitchingLanguage()
        If G_Language = 0 Then
            Exit Sub
        End If

        Me.Text = "Disp Demand Raw Data"

        lblTitle.Text = "(For comparison)"

        lbl01.Text = "Y"
        lbl02.Text = "M"
        lbl03.Text = "D"

        lbl04.Text = "Y"
        lbl05.Text = "M"
        lbl06.Text = "D"

        btnReRead.Text = "Reload"
        btnReRead2.Text = "Reload"

        btnLeftFormer.Text = "Prev"
        btnLeftNext.Text = "Next"

        btnRightFormer.Text = "Prev"
        btnRightNext.Text = "Next"
        btnOK.Text = "Exit"
    End Sub
End Class
