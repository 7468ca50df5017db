''' <summary>
''' Edits seven alarm settings that live in G_ globals: Load copies them into the Loc_ fields and
''' shows them, and OK validates the text boxes back into those fields. OK then copies them to the
''' globals, saves them and, if the license check passes, queues a write command, while Get Current
''' Val queues a read command. Both requests store the mode in Loc_VelmeLinReadWriteFlg, disable the
''' three buttons and start a one-second timer with a countdown of 8. When tmrWaitTimeOut ends the
''' wait, a read reloads the fields from the globals and a write closes the form.
''' </summary>
Public Class FrmAlarmOptionSet

    ''' <summary>
    ''' Working copies of the global settings; the three Double values and four Integer values are
    ''' what the text boxes show and what OK sends.
    ''' </summary>
    Private Loc_CHUUIKW As Double
    Private Loc_KEIKAIKW As Double
    Private Loc_GENKAIKW As Double

    Private Loc_CHUUIEXEMM As Integer
    Private Loc_KEIKAIEXEMM As Integer
    Private Loc_GENKAISTOPMM As Integer
    Private Loc_KEIHOUENDMM As Integer

    Private Loc_VelmeLinReadWriteFlg As Integer = 0 '0=None 1=Read 2=Write
    ''' <summary>
    ''' Counts down once per tmrWaitTimeOut tick; it is set to 8 before each request.
    ''' </summary>
    Private Loc_WaitRcvorTimeoutCNT As Integer = 0

    ''' <summary>
    ''' Font applied to the labels only when the English texts are used.
    ''' </summary>
    Private pf18 As Font = New System.Drawing.Font("MS GOTHIC", 18)

    Private Sub DoInitScreen()

        ToolStripStatusLblMsg.Text = ""
        txtBlinkMsg.Text = ""

        Call DoDispData()

    End Sub

    Private Sub DoDispData()
        ' A value of zero or below shows as a blank box, and DoGetScreenData refuses a blank box,
        ' so OK fails until a value is typed.
        txtCHUUIKW.Text = DoRetValForDisp_DBL(Loc_CHUUIKW)
        txtKEIKAIKW.Text = DoRetValForDisp_DBL(Loc_KEIKAIKW)
        txtGENKAIKW.Text = DoRetValForDisp_DBL(Loc_GENKAIKW)

        txtCHUUIEXEMM.Text = DoRetValForDisp_INT(Loc_CHUUIEXEMM)
        txtKEIKAIEXEMM.Text = DoRetValForDisp_INT(Loc_KEIKAIEXEMM)
        txtGENKAISTOPMM.Text = DoRetValForDisp_INT(Loc_GENKAISTOPMM)
        txtKEIHOUENDMM.Text = DoRetValForDisp_INT(Loc_KEIHOUENDMM)
        '------------------------------------------------------------
    End Sub


    ''' <summary>
    ''' Checks the boxes in screen order and stops at the first blank one, focusing it and returning
    ''' -1. It returns 0 once all seven have been parsed into the Loc_ fields.
    ''' </summary>
    Private Function DoGetScreenData() As Integer

        If txtCHUUIKW.Text.Trim() = "" Then
            Call DoDispErrBox1()
            txtCHUUIKW.Focus()
            Return -1
        End If
        If txtKEIKAIKW.Text.Trim() = "" Then
            Call DoDispErrBox1()
            txtKEIKAIKW.Focus()
            Return -1
        End If
        If txtGENKAIKW.Text.Trim() = "" Then
            Call DoDispErrBox1()
            txtGENKAIKW.Focus()
            Return -1
        End If

        If txtCHUUIEXEMM.Text.Trim() = "" Then
            Call DoDispErrBox1()
            txtCHUUIEXEMM.Focus()
            Return -1
        End If
        If txtKEIKAIEXEMM.Text.Trim() = "" Then
            Call DoDispErrBox1()
            txtKEIKAIEXEMM.Focus()
            Return -1
        End If
        If txtGENKAISTOPMM.Text.Trim() = "" Then
            Call DoDispErrBox1()
            txtGENKAISTOPMM.Focus()
            Return -1
        End If
        If txtKEIHOUENDMM.Text.Trim() = "" Then
            Call DoDispErrBox1()
            txtKEIHOUENDMM.Focus()
            Return -1
        End If
        '------------------------------------------------------

        Loc_CHUUIKW = Val(txtCHUUIKW.Text.Trim())
        Loc_KEIKAIKW = Val(txtKEIKAIKW.Text.Trim())
        Loc_GENKAIKW = Val(txtGENKAIKW.Text.Trim())

        ' Val reads only the leading number, so "12abc" gives 12 (a blank box is refused above).
        ' CInt then rounds to even, so 2.5 gives 2; a value past the Integer range is refused.
        Try
            ' If one of these conversions overflows, the three Double fields and any earlier
            ' Integer fields have already been overwritten, while the globals stay unchanged.
            Loc_CHUUIEXEMM = CInt(Val(txtCHUUIEXEMM.Text.Trim()))
            Loc_KEIKAIEXEMM = CInt(Val(txtKEIKAIEXEMM.Text.Trim()))
            Loc_GENKAISTOPMM = CInt(Val(txtGENKAISTOPMM.Text.Trim()))
            Loc_KEIHOUENDMM = CInt(Val(txtKEIHOUENDMM.Text.Trim()))
        Catch ex As OverflowException
            Call DoDispErrBox1()
            Return -1
        End Try

        Return 0
    End Function

    Private Sub DoDispErrBox1()
        ' Shows a fixed exclamation message titled with the form's caption; the caller chooses
        ' which box gets focus.
        MsgBox("正しい値を入れてください。", MsgBoxStyle.Exclamation, Me.Text)
    End Sub


    Private Sub FrmAlarmOptionSet_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub FrmAlarmOptionSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = G_MyIcon

        ' Starting at 0 means a timeout tick before any request only clears the blink text and
        ' enables the buttons again.
        Loc_VelmeLinReadWriteFlg = 0

        Call DoCenterForm(Me)

        Loc_CHUUIKW = G_CHUUIKW
        Loc_KEIKAIKW = G_KEIKAIKW
        Loc_GENKAIKW = G_GENKAIKW

        Loc_CHUUIEXEMM = G_CHUUIEXEMM
        Loc_KEIKAIEXEMM = G_KEIKAIEXEMM
        Loc_GENKAISTOPMM = G_GENKAISTOPMM
        Loc_KEIHOUENDMM = G_KEIHOUENDMM

        ' Runs before DoInitScreen, so the form's caption and labels are set before the values
        ' appear.
        Call DoSwitchingLanguage()

        Call DoInitScreen()

        ' The blink timer runs for the whole life of the form; tmrBlink_Tick hides txtBlinkMsg
        ' whenever it is empty.
        tmrBlink.Interval = 700
        tmrBlink.Enabled = True

    End Sub

    Private Sub btnGetNewVal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetNewVal.Click

        Dim nret As Integer = 0
        '------------------------------------------------------------
        nret = DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1)
        ' A nonzero result leaves the form untouched, with no request queued and the buttons still
        ' enabled.
        If nret <> 0 Then
            'Nothing Can Do
            Exit Sub
        End If
        '----------------------------------------------------------

        btnGetNewVal.Enabled = False
        btnOK.Enabled = False
        btnCancel.Enabled = False

        txtBlinkMsg.Text = G_MSG_READING_MSG

        Dim CMD As String = ""
        CMD = DoMakeCMD_MPR()
        Call DoSetQueueVelmeLinCMDREQ_CheckMax(CMD)

        Loc_VelmeLinReadWriteFlg = 1
        ' With the one-second interval below, this allows about eight ticks before the wait ends.
        Loc_WaitRcvorTimeoutCNT = 8

        tmrWaitTimeOut.Interval = 1000
        tmrWaitTimeOut.Enabled = True

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.Close()

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        '-------------------------------------------------
        Dim nret As Integer = DoGetScreenData()
        ' A validation failure has already shown the message box, so nothing else changes.
        If nret <> 0 Then
            Exit Sub
        End If
        '------------------------------------------------------------
        btnOK.Enabled = False
        btnCancel.Enabled = False
        btnGetNewVal.Enabled = False
        txtBlinkMsg.Text = G_MSG_WRITING_MSG

        ' The globals and the saved settings are updated before the license check, so they keep
        ' the new values even if no write command is queued.
        G_CHUUIKW = Loc_CHUUIKW
        G_KEIKAIKW = Loc_KEIKAIKW
        G_GENKAIKW = Loc_GENKAIKW
        '------------------------------------------
        G_CHUUIEXEMM = Loc_CHUUIEXEMM
        G_KEIKAIEXEMM = Loc_KEIKAIEXEMM
        G_GENKAISTOPMM = Loc_GENKAISTOPMM
        G_KEIHOUENDMM = Loc_KEIHOUENDMM
        '------------------------------------------------------

        Call DoSaveAlarmOptionInf()

        '-------------------------------------------------
        nret = DoLicenseCANDOFUNC(GC_LICENSE_BUNRUI1)
        If nret <> 0 Then
            'Nothing Can Do
            Exit Sub
        End If
        '----------------------------------------------------------


        Dim CMD As String = ""
        CMD = DoMakeCMD_MPW(G_CHUUIKW, G_KEIKAIKW, G_GENKAIKW, _
            G_CHUUIEXEMM, G_KEIKAIEXEMM, G_GENKAISTOPMM, G_KEIHOUENDMM)
        Call DoSetQueueVelmeLinCMDREQ_CheckMax(CMD)

        Loc_VelmeLinReadWriteFlg = 2
        Loc_WaitRcvorTimeoutCNT = 8

        tmrWaitTimeOut.Interval = 1000
        tmrWaitTimeOut.Enabled = True


    End Sub

    Private Sub tmrBlink_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrBlink.Tick

        ' Toggling the visibility every 700 ms makes a message blink, and clearing the text hides
        ' it on the next tick.
        If txtBlinkMsg.Text = "" Then
            txtBlinkMsg.Visible = False

        Else

            If txtBlinkMsg.Visible = True Then
                txtBlinkMsg.Visible = False

            Else
                txtBlinkMsg.Visible = True

            End If

        End If
    End Sub

    Private Sub tmrWaitTimeOut_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrWaitTimeOut.Tick

        ' Keeps waiting only while DoGetVelmeLinTimeOut() is positive and the countdown is still
        ' above zero. When the countdown starts at 8, the eighth tick brings it to 0 and ends the
        ' wait; if the call returns zero or less, the first tick ends it.
        Loc_WaitRcvorTimeoutCNT = Loc_WaitRcvorTimeoutCNT - 1

        If G_ProtocolResult.DoGetVelmeLinTimeOut() > 0 Then
            If Loc_WaitRcvorTimeoutCNT > 0 Then
                'ReTry Wait Resp
                Exit Sub
            End If

        End If

        tmrWaitTimeOut.Enabled = False
        txtBlinkMsg.Text = ""


        Dim BkVelmeLinReadWriteFlg As Integer
        BkVelmeLinReadWriteFlg = Loc_VelmeLinReadWriteFlg
        ' Mode 1 (read) copies whatever the globals hold at this moment, then shows and saves
        ' those values. Mode 2 (write) closes the form and skips enabling the buttons again. Mode
        ' 0 only enables the buttons again.
        Select Case BkVelmeLinReadWriteFlg
            Case 1
                'Read

                Loc_CHUUIKW = G_CHUUIKW
                Loc_KEIKAIKW = G_KEIKAIKW
                Loc_GENKAIKW = G_GENKAIKW

                Loc_CHUUIEXEMM = G_CHUUIEXEMM
                Loc_KEIKAIEXEMM = G_KEIKAIEXEMM
                Loc_GENKAISTOPMM = G_GENKAISTOPMM
                Loc_KEIHOUENDMM = G_KEIHOUENDMM

                Call DoDispData()

                Call DoSaveAlarmOptionInf()

            Case 2
                'Write
                Me.Close()
                Exit Sub
            Case Else
                '--------------------
        End Select

        btnGetNewVal.Enabled = True
        btnOK.Enabled = True
        btnCancel.Enabled = True

    End Sub

    Private Function DoRetValForDisp_DBL(ByVal intVal As Double) As String

        ' Treats zero and negative values as unset. The "0" format rounds to a whole number, so
        ' 12.6 shows as "13".
        If intVal <= 0 Then
            Return ""
        End If

        Dim RetStr As String = intVal.ToString("0")

        Return RetStr
    End Function

    ''' <summary>
    ''' Integer version of the same rule, so 0 and -5 both show as a blank box.
    ''' </summary>
    Private Function DoRetValForDisp_INT(ByVal intVal As Integer) As String

        If intVal <= 0 Then
            Return ""
        End If

        Dim RetStr As String = intVal.ToString("0")

        Return RetStr
    End Function

    Private Sub DoSwitchingLanguage()

        ' Language 0 keeps the designer's texts and fonts. Any other value switches the caption,
        ' labels and buttons to English and uses the 18-point font.
        If G_Language = 0 Then
            Exit Sub
        End If

        Me.Text = "Alarm Option Setting"

        lbl01.Font = pf18
        lbl02.Font = pf18
        lbl03.Font = pf18
        lbl04.Font = pf18
        lbl05.Font = pf18
        lbl06.Font = pf18
        lbl07.Font = pf18

        ' lbl11 to lbl13 get the larger font but keep their designer text; only lbl14 to lbl17 get
        ' new text.
        lbl11.Font = pf18
        lbl12.Font = pf18
        lbl13.Font = pf18
        lbl14.Font = pf18
        lbl15.Font = pf18
        lbl16.Font = pf18
        lbl17.Font = pf18
        '-------------------------------------------

        lbl01.Text = "Caution target val"
        lbl02.Text = "Warning target val"
        lbl03.Text = "Limit target val"

        lbl04.Text = "Caution start time"
        lbl05.Text = "Warning start time"
        lbl06.Text = "Limit start time"
        lbl07.Text = "Alarm end time"

        lbl14.Text = "Min"
        lbl15.Text = "Min"
        lbl16.Text = "Min"
        lbl17.Text = "Min"

        btnGetNewVal.Text = "Get Current Val"
        btnOK.Text = "Submit"
        btnCancel.Text = "Exit"

    End Sub

End Class
