''' <summary>
''' Lets the user pick two sets of year, month, day and channel, one on the left and one on the
''' right, and load the file for each set into its own list so the two can be compared. On Load,
''' both sets are copied from the G_IF_* globals, and each side's day count is computed before the
''' combos are filled. A one-shot timer then loads G_IF_FullPath into both lists. After that, the
''' Prev/Next and Reload buttons validate a side's controls with DoGetScreen1 or DoGetScreen2 and
''' step its day or channel. They then read through DoReadAndDisp, which fills the shared
''' G_VelmeLinFileBuf that both lists copy from. A blink timer flashes the wait message while a read
''' runs.
''' </summary>
Public Class FrmDispDataECO

    Private C_MSG1 As String = "データ読込中です、しばらくお待ちください．．．"

    ''' <summary>
    ''' Defaults only; FrmDispData2_Load overwrites all four from the G_IF_* globals before any
    ''' control shows them.
    ''' </summary>
    Private Loc_YYYY As Integer = 2017
    Private Loc_MM As Integer = 1
    Private Loc_DD As Integer = 1
    Private Loc_CHNO As Integer = 1

    Private Loc_YYYY2 As Integer = 2017
    Private Loc_MM2 As Integer = 1
    Private Loc_DD2 As Integer = 1
    Private Loc_CHNO2 As Integer = 1

    ''' <summary>
    ''' Number of items DoRefillComboDD puts in cmbDD, and the day past which Next rolls the left
    ''' side into the following month. It is recomputed with KSPRetNumberOfDate whenever the left
    ''' year or month changes.
    ''' </summary>
    Private Loc_NumDayPerMonth As Integer = 31
    Private Loc_NumDayPerMonth2 As Integer = 31
    ''' <summary>
    ''' While 0, the year TextChanged handlers return at once, so assigning txtYYYY.Text during
    ''' setup has no side effects. DoInitScreen sets it to 1 as its last step.
    ''' </summary>
    Private Loc_EnableTextChangedProc As Integer = 0

    ''' <summary>
    ''' Fills the month, day and channel combos with two-digit items, so item N sits at index N-1,
    ''' which the Prev/Next handlers rely on. It then writes the Loc_* values into the controls. If
    ''' setting cmbMM.Text selects an item, the month handler finds Loc_MM already equal and
    ''' returns.
    ''' </summary>
    Private Sub DoInitScreen()
        txtBlinkMSG.Text = ""
        lblMSG.Text = ""
        cmbMM.Items.Clear()
        Dim i As Integer
        For i = 1 To 12
            cmbMM.Items.Add(i.ToString("00"))
            cmbMM2.Items.Add(i.ToString("00"))
        Next
        Call DoRefillComboDD()
        Call DoRefillComboDD2()
        cmbCHNO.Items.Clear()
        For i = 1 To G_NumKOKI
            cmbCHNO.Items.Add(i.ToString("00"))
            cmbCHNO2.Items.Add(i.ToString("00"))
        Next
        txtYYYY.Text = Loc_YYYY.ToString("0000")
        cmbMM.Text = Loc_MM.ToString("00")
        cmbDD.Text = Loc_DD.ToString("00")
        cmbCHNO.Text = Loc_CHNO.ToString("00")
        txtYYYY2.Text = Loc_YYYY2.ToString("0000")
        cmbMM2.Text = Loc_MM2.ToString("00")
        cmbDD2.Text = Loc_DD2.ToString("00")
        cmbCHNO2.Text = Loc_CHNO2.ToString("00")
        Loc_EnableTextChangedProc = 1
    End Sub


    ''' <summary>
    ''' Parses the left controls and returns 0 on success, or -1 for a year below 2000, -2 for a bad
    ''' month, -3 for a day outside 1..31 and -4 for a channel outside 1..G_NumKOKI. Text that Val
    ''' cannot read becomes 0 and fails the first applicable check. The Loc_* fields are written
    ''' only when every check passes, so a failure leaves the last valid values in place. The day is
    ''' checked against 31, not against the selected month's length.
    ''' </summary>
    Private Function DoGetScreen1() As Integer
        Dim vValue As Integer
        Dim wYYYY As Integer = Convert.ToInt32(Val(txtYYYY.Text.Trim))
        Dim wMM As Integer = Convert.ToInt32(Val(cmbMM.Text.Trim))
        Dim wDD As Integer = Convert.ToInt32(Val(cmbDD.Text.Trim))
        Dim wCHNO As Integer = Convert.ToInt32(Val(cmbCHNO.Text.Trim()))
        If wYYYY < 2000 Then
            vValue = -1
            Return vValue
        End If
        '----------------------------------------------------------------------------------------------
        If wMM < 1 Or wMM > 12 Then
            vValue = -2
            Return vValue
        End If
        '----------------------------------------------------------------------------------------------
        If wDD < 1 Or wDD > 31 Then
            vValue = -3
            Return vValue
        End If
        '----------------------------------------------------------------------------------------------
        If wCHNO < 1 Or wCHNO > G_NumKOKI Then
            vValue = -4
            Return vValue
        End If
        '----------------------------------------------------------------------------------------------
        Loc_YYYY = wYYYY
        Loc_MM = wMM
        Loc_DD = wDD
        Loc_CHNO = wCHNO
        Return 0
    End Function

    ''' <summary>
    ''' Same checks and return codes as DoGetScreen1, applied to the right-hand controls and the
    ''' Loc_*2 fields.
    ''' </summary>
    Private Function DoGetScreen2() As Integer
        Dim vValue As Integer
        Dim wYYYY As Integer = Convert.ToInt32(Val(txtYYYY2.Text.Trim))
        Dim wMM As Integer = Convert.ToInt32(Val(cmbMM2.Text.Trim))
        Dim wDD As Integer = Convert.ToInt32(Val(cmbDD2.Text.Trim))
        Dim wCHNO As Integer = Convert.ToInt32(Val(cmbCHNO2.Text.Trim()))
        If wYYYY < 2000 Then
            vValue = -1
            Return vValue
        End If
        '----------------------------------------------------------------------------------------------
        If wMM < 1 Or wMM > 12 Then
            vValue = -2
            Return vValue
        End If
        '----------------------------------------------------------------------------------------------
        If wDD < 1 Or wDD > 31 Then
            vValue = -3
            Return vValue
        End If
        '----------------------------------------------------------------------------------------------
        If wCHNO < 1 Or wCHNO > G_NumKOKI Then
            vValue = -4
            Return vValue
        End If
        '----------------------------------------------------------------------------------------------
        Loc_YYYY2 = wYYYY
        Loc_MM2 = wMM
        Loc_DD2 = wDD
        Loc_CHNO2 = wCHNO
        Return 0
    End Function


    ''' <summary>
    ''' Clearing and refilling keeps one item per day of the current left month, so
    ''' cmbDD.SelectedIndex = day - 1 stays valid up to Loc_NumDayPerMonth.
    ''' </summary>
    Private Sub DoRefillComboDD()
        cmbDD.Items.Clear()
        Dim i As Integer
        For i = 1 To Loc_NumDayPerMonth
            cmbDD.Items.Add(i.ToString("00"))
        Next

    End Sub

    Private Sub DoRefillComboDD2()
        cmbDD2.Items.Clear()
        Dim i As Integer
        For i = 1 To Loc_NumDayPerMonth2
            cmbDD2.Items.Add(i.ToString("00"))
        Next

    End Sub

    ''' <summary>
    ''' Acts only once the trimmed text is exactly four characters, so a partly typed year such as
    ''' "201" changes nothing. The new year is stored without the 2000 check, which is left to
    ''' DoGetScreen1.
    ''' </summary>
    Private Sub txtYYYY_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtYYYY.TextChanged
        If Loc_EnableTextChangedProc = 0 Then
            Exit Sub
        End If
        txtYYYY.Text = txtYYYY.Text.Trim
        Try
            Dim YLen As Integer = txtYYYY.Text.Length
            If YLen <> 4 Then
                Exit Sub
            End If

            Dim YYYY As Integer = Convert.ToInt32(Val(txtYYYY.Text.Trim))
            Loc_YYYY = YYYY
            ' Uses the month already held in Loc_MM, so a year change such as a move into or out
            ' of a leap year resizes the February day list.
            Loc_NumDayPerMonth = KSPRetNumberOfDate(Loc_YYYY, Loc_MM)
            Call DoRefillComboDD()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Right-hand twin of txtYYYY_TextChanged, updating Loc_YYYY2 and cmbDD2.
    ''' </summary>
    Private Sub txtYYYY2_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtYYYY2.TextChanged

        If Loc_EnableTextChangedProc = 0 Then
            Exit Sub
        End If
        txtYYYY2.Text = txtYYYY2.Text.Trim
        Try
            Dim YLen As Integer = txtYYYY2.Text.Length
            If YLen <> 4 Then
                Exit Sub
            End If

            Dim YYYY As Integer = Convert.ToInt32(Val(txtYYYY2.Text.Trim))
            Loc_YYYY2 = YYYY
            Loc_NumDayPerMonth2 = KSPRetNumberOfDate(Loc_YYYY2, Loc_MM2)
            Call DoRefillComboDD2()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub FrmDispData2_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub FrmDispData2_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Icon = G_MyIcon
        Call DoCenterForm(Me)
        Loc_YYYY = G_IF_YYYY
        Loc_MM = G_IF_MM
        Loc_DD = G_IF_DD
        Loc_CHNO = G_IF_CHNO

        Loc_YYYY2 = G_IF_YYYY
        Loc_MM2 = G_IF_MM
        Loc_DD2 = G_IF_DD
        Loc_CHNO2 = G_IF_CHNO
        ' Day counts must exist before DoInitScreen so the day combos get the right number of
        ' items.
        Loc_NumDayPerMonth = KSPRetNumberOfDate(Loc_YYYY, Loc_MM)
        Loc_NumDayPerMonth2 = KSPRetNumberOfDate(Loc_YYYY2, Loc_MM2)
        ' Suppresses the year handlers while DoSwitchingLanguage and DoInitScreen set control
        ' text.
        Loc_EnableTextChangedProc = 0
        Call DoSwitchingLanguage()
        Call DoInitScreen()
        ' The first read waits for this one-second tick, which lets the form appear before the
        ' file is loaded.
        tmrOneTIme.Interval = 1000
        tmrOneTIme.Enabled = True
        tmrBlink.Interval = 700
        tmrBlink.Enabled = False
    End Sub

    ''' <summary>
    ''' Steps the left side back one channel when chkCH is checked, otherwise back one day, then
    ''' reloads the left list if btnReRead is enabled.
    ''' </summary>
    Private Sub btnLeftFormer_Click(sender As System.Object, e As System.EventArgs) Handles btnLeftFormer.Click
        If DoGetScreen1() <> 0 Then
            Exit Sub
        End If
        If chkCH.Checked Then
            ' Channel 1 is the lower bound, so Prev does nothing there and no reload happens.
            If Loc_CHNO <= 1 Then
                Exit Sub
            End If
            Loc_CHNO = Loc_CHNO - 1
            Try
                cmbCHNO.SelectedIndex = (Loc_CHNO - 1)
            Catch ex As Exception

            End Try
        Else
            Loc_DD = Loc_DD - 1
            ' Crossing below day 1 moves to the last day of the previous month. For example,
            ' 2017-01-01 gives day 0 and month 0, which becomes month 12 of 2016. The day is then
            ' set to KSPRetNumberOfDate(2016, 12) and cmbDD is refilled to that length.
            If Loc_DD < 1 Then
                Loc_MM = Loc_MM - 1
                If Loc_MM < 1 Then
                    Loc_MM = 12
                    Loc_YYYY = Loc_YYYY - 1
                End If
                Loc_NumDayPerMonth = KSPRetNumberOfDate(Loc_YYYY, Loc_MM)
                Loc_DD = Loc_NumDayPerMonth
                Call DoRefillComboDD()
            End If
            ' Setting the year text runs txtYYYY_TextChanged, which recomputes the day count and
            ' refills cmbDD. The month selection that follows finds Loc_MM already updated and
            ' does not refill again.
            txtYYYY.Text = Loc_YYYY.ToString("0000")
            Try
                cmbMM.SelectedIndex = Loc_MM - 1
                cmbDD.SelectedIndex = Loc_DD - 1
            Catch ex As Exception

            End Try
        End If
        If btnReRead.Enabled Then
            btnReRead.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Mirror of btnLeftFormer_Click stepping forward. For example, 2017-12-31 gives day 32, which
    ''' exceeds the month's count, so the month becomes 13, wraps to 1 and the year becomes 2018,
    ''' with day 1.
    ''' </summary>
    Private Sub btnLeftNext_Click(sender As System.Object, e As System.EventArgs) Handles btnLeftNext.Click
        If DoGetScreen1() <> 0 Then
            Exit Sub
        End If
        If chkCH.Checked Then
            ' G_NumKOKI is the upper bound, matching the number of items in cmbCHNO.
            If Loc_CHNO >= G_NumKOKI Then
                Exit Sub
            End If
            Loc_CHNO = Loc_CHNO + 1
            Try
                cmbCHNO.SelectedIndex = Loc_CHNO - 1
            Catch ex As Exception

            End Try
        Else
            Loc_DD = Loc_DD + 1
            If Loc_DD > Loc_NumDayPerMonth Then
                Loc_MM = Loc_MM + 1
                If Loc_MM > 12 Then
                    Loc_MM = 1
                    Loc_YYYY = Loc_YYYY + 1
                End If
                Loc_NumDayPerMonth = KSPRetNumberOfDate(Loc_YYYY, Loc_MM)
                Loc_DD = 1
                Call DoRefillComboDD()
            End If
            txtYYYY.Text = Loc_YYYY.ToString("0000")
            Try
                cmbMM.SelectedIndex = Loc_MM - 1
                cmbDD.SelectedIndex = Loc_DD - 1
            Catch ex As Exception

            End Try
        End If
        If btnReRead.Enabled Then
            btnReRead.PerformClick()
        End If

    End Sub

    ''' <summary>
    ''' Right-hand twin of btnLeftFormer_Click, working on the Loc_*2 fields, chkCH2 and btnReRead2.
    ''' </summary>
    Private Sub btnRightFormer_Click(sender As System.Object, e As System.EventArgs) Handles btnRightFormer.Click
        If DoGetScreen2() <> 0 Then
            Exit Sub
        End If
        If chkCH2.Checked Then
            If Loc_CHNO2 <= 1 Then
                Exit Sub
            End If
            Loc_CHNO2 = Loc_CHNO2 - 1
            Try
                cmbCHNO2.SelectedIndex = Loc_CHNO2 - 1
            Catch ex As Exception

            End Try
        Else
            Loc_DD2 = Loc_DD2 - 1
            If Loc_DD2 < 1 Then
                Loc_MM2 = Loc_MM2 - 1
                If Loc_MM2 < 1 Then
                    Loc_MM2 = 12
                    Loc_YYYY2 = Loc_YYYY2 - 1
                End If
                Loc_NumDayPerMonth2 = KSPRetNumberOfDate(Loc_YYYY2, Loc_MM2)
                Loc_DD2 = Loc_NumDayPerMonth2
                Call DoRefillComboDD2()
            End If
            txtYYYY2.Text = Loc_YYYY2.ToString("0000")
            Try
                cmbMM2.SelectedIndex = Loc_MM2 - 1
                cmbDD2.SelectedIndex = Loc_DD2 - 1
            Catch ex As Exception

            End Try
        End If
        If btnReRead2.Enabled Then
            btnReRead2.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Right-hand twin of btnLeftNext_Click, using Loc_NumDayPerMonth2 for the month rollover.
    ''' </summary>
    Private Sub btnRightNext_Click(sender As System.Object, e As System.EventArgs) Handles btnRightNext.Click
        If DoGetScreen2() <> 0 Then
            Exit Sub
        End If
        If chkCH2.Checked Then
            If Loc_CHNO2 >= G_NumKOKI Then
                Exit Sub
            End If
            Loc_CHNO2 = Loc_CHNO2 + 1
            Try
                cmbCHNO2.SelectedIndex = Loc_CHNO2 - 1
            Catch ex As Exception

            End Try
        Else
            Loc_DD2 = Loc_DD2 + 1
            If Loc_DD2 > Loc_NumDayPerMonth2 Then
                Loc_MM2 = Loc_MM2 + 1
                If Loc_MM2 > 12 Then
                    Loc_MM2 = 1
                    Loc_YYYY2 = Loc_YYYY2 + 1
                End If
                Loc_NumDayPerMonth2 = KSPRetNumberOfDate(Loc_YYYY2, Loc_MM2)
                Loc_DD2 = 1
                Call DoRefillComboDD2()
            End If
            txtYYYY2.Text = Loc_YYYY2.ToString("0000")
            Try
                cmbMM2.SelectedIndex = Loc_MM2 - 1
                cmbDD2.SelectedIndex = Loc_DD2 - 1
            Catch ex As Exception

            End Try
        End If
        If btnReRead2.Enabled Then
            btnReRead2.PerformClick()
        End If
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds the file path from the validated left selection and reads it into the left list only,
    ''' because DispSelect is 1.
    ''' </summary>
    Private Sub btnReRead_Click(sender As System.Object, e As System.EventArgs) Handles btnReRead.Click
        If DoGetScreen1() <> 0 Then
            Exit Sub
        End If
        Dim sFullPath As String = DoMakeVelmeLinFileFullPathECO(Loc_YYYY, Loc_MM, Loc_DD, Loc_CHNO)
        Dim DispSelect As Integer = 1
        Call DoReadAndDisp(DispSelect, sFullPath)
    End Sub

    ''' <summary>
    ''' Same as btnReRead_Click for the right selection, with DispSelect 2 filling only lstDisp2.
    ''' </summary>
    Private Sub btnReRead2_Click(sender As System.Object, e As System.EventArgs) Handles btnReRead2.Click
        If DoGetScreen2() <> 0 Then
            Exit Sub
        End If
        Dim sFullPath As String = DoMakeVelmeLinFileFullPathECO(Loc_YYYY2, Loc_MM2, Loc_DD2, Loc_CHNO2)
        Dim DispSelect As Integer = 2
        Call DoReadAndDisp(DispSelect, sFullPath)
    End Sub


    ''' <summary>
    ''' Selected index 0 is month 1. The early return keeps a selection made by code that matches
    ''' Loc_MM from clearing and refilling cmbDD a second time.
    ''' </summary>
    Private Sub cmbMM_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbMM.SelectedIndexChanged
        Dim wMM As Integer = cmbMM.SelectedIndex + 1
        If Loc_MM = wMM Then
            Exit Sub
        End If
        Loc_MM = wMM
        Loc_NumDayPerMonth = KSPRetNumberOfDate(Loc_YYYY, Loc_MM)
        Call DoRefillComboDD()
    End Sub


    Private Sub cmbMM2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbMM2.SelectedIndexChanged
        Dim wMM As Integer = cmbMM2.SelectedIndex + 1
        If Loc_MM2 = wMM Then
            Exit Sub
        End If
        Loc_MM2 = wMM
        Loc_NumDayPerMonth2 = KSPRetNumberOfDate(Loc_YYYY2, Loc_MM2)
        Call DoRefillComboDD2()
    End Sub


    ''' <summary>
    ''' Disabling the timer first makes this a single tick. DispSelect 3 falls into Case Else of
    ''' DoReadAndDisp, so the initial file fills both lists.
    ''' </summary>
    Private Sub tmrOneTIme_Tick(sender As System.Object, e As System.EventArgs) Handles tmrOneTIme.Tick
        tmrOneTIme.Enabled = False
        Dim DispSelect As Integer = 3
        Call DoReadAndDisp(DispSelect, G_IF_FullPath)
    End Sub

    ''' <summary>
    ''' Toggles the wait message every 700 ms while enabled. An empty message text forces it hidden,
    ''' which is the state DoDispWaitOF leaves.
    ''' </summary>
    Private Sub tmrBlink_Tick(sender As System.Object, e As System.EventArgs) Handles tmrBlink.Tick

        If txtBlinkMSG.Text = "" Then
            txtBlinkMSG.Visible = False
            Exit Sub
        End If

        If txtBlinkMSG.Visible = True Then
            txtBlinkMSG.Visible = False
        Else
            txtBlinkMSG.Visible = True
        End If

    End Sub
    ''' <summary>
    ''' Reads one file into the shared G_VelmeLinFileBuf. Select 1 fills the left list, 2 the right
    ''' list and any other value both lists. Each list shows whatever the buffer holds after this
    ''' read.
    ''' </summary>
    Private Sub DoReadAndDisp(intDispSelect As Integer, sFullPath As String)
        ' With G_Debug1 nonzero, the label shows the path being read and is left showing it after
        ' the read.
        If G_Debug1 = 0 Then
            lblMSG.Text = G_MSG_PROCESSING_MSG
        Else
            lblMSG.Text = sFullPath
        End If
        Call DoDispWaitON()
        Dim iSTS As Integer
        iSTS = DoReadVelmeLinFileECO(sFullPath)
        Select Case intDispSelect
            Case 1
                Call DoDispData()
            Case 2
                Call DoDispData2()

            Case Else
                Call DoDispData()
                Call DoDispData2()

        End Select
        Call DoDispWaitOF()
        If G_Debug1 = 0 Then
            lblMSG.Text = ""
        End If

    End Sub

    Private Sub DoDispData()
        lstDisp.Items.Clear()
        Dim i As Integer
        ' The buffer is read from index 1 up to G_VelmeLinFileBufCnt. A count of 0 leaves the list
        ' empty.
        For i = 1 To G_VelmeLinFileBufCnt
            lstDisp.Items.Add(G_VelmeLinFileBuf(i))
        Next
        ' Clears the wait message as soon as the left list is filled, so in the both-lists case it
        ' is already off before DoDispData2 runs.
        Call DoDispWaitOF()
    End Sub

    Private Sub DoDispData2()
        lstDisp2.Items.Clear()
        Dim i As Integer
        For i = 1 To G_VelmeLinFileBufCnt
            lstDisp2.Items.Add(G_VelmeLinFileBuf(i))
        Next
    End Sub

    ''' <summary>
    ''' Shows C_MSG1 and starts tmrBlink. DoDispWaitOF reverses all three settings.
    ''' </summary>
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

    ''' <summary>
    ''' With G_Language 0, the designer texts are kept. Any other value replaces the title and every
    ''' label and button caption with English text.
    ''' </summary>
    Private Sub DoSwitchingLanguage()
        If G_Language = 0 Then
            Exit Sub
        End If
        Text = "Disp Raw Eco Data"
        lblTitle.Text = "For Compare"
        lbl01.Text = "Y"
        lbl02.Text = "M"
        lbl03.Text = "D"
        lbl04.Text = "CH#"
        lbl05.Text = "Y"
        lbl06.Text = "M"
        lbl07.Text = "D"
        lbl08.Text = "CH#"
        chkCH.Text = "CH Ope"
        chkCH2.Text = "CH Ope"
        btnLeftFormer.Text = "Prev"
        btnLeftNext.Text = "Next"
        btnRightFormer.Text = "Prev"
        btnRightNext.Text = "Next"
        btnReRead.Text = "Reload"
        btnReRead2.Text = "Reload"

        btnOK.Text = "Exit"


    End Sub

End Class
