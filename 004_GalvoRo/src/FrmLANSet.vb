' Dialog for editing the LAN target address and port, test-pinging that address, and opening a
' command prompt. Load resets G_IF_SUBFORMRESULT to 0, centres the form, gathers this PC's
' addresses for the title, applies the language, and fills the text boxes from G_IP00 and
' G_PORT00. DoGetScreenData fills Loc_IP and Loc_PortNo, which btnOK_Click and btnPING_Click then
' read. OK also checks the port range, writes the globals, saves them and sets the result to 1;
' Ping enlarges the form and logs to lstDISP through DoDisp1.
Imports System.Windows.Forms

Public Class FrmLANSet

    Dim Loc_IP As String
    Dim Loc_PortNo As Integer

    ''' <summary>
    ''' Load uses the small height; btnPING_Click switches to the large one, and nothing here
    ''' shrinks it back.
    ''' </summary>
    Const C_ME_HEIGHT As Integer = 250
    Const C_ME_HEIGHT_BIG As Integer = 409

    Dim Loc_MSG_ERR1 As String = "正しいIPアドレスを入れてください。"

    Private Sub DoInitScreen()

        txtIPADR.Text = G_IP00
        txtPortNo.Text = G_PORT00.ToString

    End Sub
    Private Sub DoDispTitle()
        If G_MYIP_Cnt < 1 Then Exit Sub

        Dim Loc_I1 As Integer = 1

        ' G_MYIP is read from index 1, so this shows the first address.
        Me.Text = Me.Text & Space(7) & "[" & G_MYHOSTNAME & "][" & G_MYIP_Cnt.ToString & "](" & G_MYIP(Loc_I1) & ") "
    End Sub
    Private Sub DoDispMyIPList()
        If G_MYIP_Cnt < 1 Then
            DoDisp1("IP Address of this PC.....None.")
            Exit Sub
        End If
        DoDisp1("IP Address of this PC:")
        For LoopI = 1 To G_MYIP_Cnt
            DoDisp1(G_MYIP(LoopI))
        Next
        DoDisp1("")
    End Sub

    ''' <summary>
    ''' Returns -1 when the trimmed address is empty or the port number does not fit in Integer; the address format is not checked.
    ''' </summary>
    Private Function DoGetScreenData() As Integer

        Loc_IP = txtIPADR.Text.Trim
        If Loc_IP = "" Then
            MsgBox(Loc_MSG_ERR1, MsgBoxStyle.Exclamation, Me.Text)
            txtIPADR.Focus()
            Return -1
        End If

        ' Val reads only the leading digits, so "abc" gives 0 and "50000x" gives 50000. There is
        ' no port range check; a value that does not fit in Integer is rejected.
        Dim Loc_PortVal As Double = Math.Round(Val(txtPortNo.Text))
        ' Comparing as Double before CInt keeps an oversized value from raising an overflow
        ' exception.
        If Loc_PortVal > Integer.MaxValue OrElse Loc_PortVal < Integer.MinValue Then
            txtPortNo.Focus()
            Return -1
        End If
        Loc_PortNo = CInt(Loc_PortVal)

        Return 0

    End Function

    Private Sub FrmLANSet_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub FrmLANSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = G_MyIcon
        Me.Height = C_ME_HEIGHT

        ' Stays 0 unless btnOK_Click completes, so Cancel or closing the window leaves 0.
        G_IF_SUBFORMRESULT = 0
        Dim ResultI As Integer

        DoCenterForm(Me)

        ' Runs before DoDispTitle, which reads G_MYIP_Cnt and G_MYIP.
        ResultI = DoGetMyIP2()
        DoDispTitle()

        ' When G_Language is not 0 this replaces Me.Text, dropping the suffix DoDispTitle added.
        DoSwitchingLanguage()


        DoInitScreen()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        If DoGetScreenData() <> 0 Then Exit Sub
        ' The 1 to 65535 range is checked only here, so Ping accepts any port. A value such as 0
        ' or 70000 keeps the dialog open with focus on the port box and shows no message.
        If Loc_PortNo < 1 Or Loc_PortNo > 65535 Then
            txtPortNo.Focus()
            Exit Sub
        End If

        ' The globals change only after both checks pass.
        G_IP00 = Loc_IP
        G_PORT00 = Loc_PortNo
        ' DoSaveLANSet saves the address under 003's names
        G_SendIP = G_IP00
        G_SendPortNo = G_PORT00

        DoSaveLANSet()

        G_IF_SUBFORMRESULT = 1

        Me.Close()
    End Sub

    Private Sub btnPING_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPING.Click
        Dim ResultI As Integer

        If DoGetScreenData() <> 0 Then Exit Sub

        btnPING.Enabled = False

        Me.Height = C_ME_HEIGHT_BIG

        ' Repaints the enlarged form before the ping loop, which runs inside this click handler.
        Me.Refresh()

        DoDispMyIPList()

        DoDisp1("Ping Start....." & Loc_IP)

        ' Four attempts. G_PingMsg is logged whether DoPing returns 0 or not.
        For LoopI = 1 To 4

            ResultI = DoPing(Loc_IP)
            If ResultI = 0 Then
                DoDisp1(G_PingMsg)
            Else
                DoDisp1(G_PingMsg)
            End If
        Next

        DoDisp1("Ping End.")

        btnPING.Enabled = True

    End Sub

    Private Sub btnCMDPrompt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCMDPrompt.Click

        DoCMDPrompt()

    End Sub

    Sub DoDisp1(ByVal sMsg As String)

        ' With G_MaxLine_Listbox = 100, the list grows to 101 items, and the next call clears it
        ' before adding, leaving 1.
        If lstDISP.Items.Count > G_MaxLine_Listbox Then
            lstDISP.Items.Clear()
        End If
        lstDISP.Items.Add(sMsg)
        ' Selecting the newest item scrolls it into view.
        lstDISP.SetSelected(lstDISP.Items.Count - 1, True)
    End Sub

    Private Sub DoSwitchingLanguage()

        ' 0 keeps the designer texts; any other value switches to English.
        If G_Language = 0 Then
        Else
            Me.Text = "LAN/Ether setting"
            lbl01.Text = "IP Address"
            lbl02.Text = "Port No"
            btnCMDPrompt.Text = "CommandPrompt"
            btnCancel.Text = "Exit"
            btnOK.Text = "Submit"
        End If

    End Sub


End Class
