' Lets the user choose the PC serial port and the RS-232C and RS-485 baud rates, starting from the
' shared global settings. On load the form centres itself, may switch its labels to English, and
' then fills the three combo boxes. OK reads and checks the choices, copies them back to the
' globals and calls DoSaveCOMSet. It then sets G_IF_SUBFORMRESULT to 1, so the caller can tell a
' submit from a cancel.
Option Strict Off
Option Explicit On

Imports System.Drawing.Image
Imports System.Data.OleDb
Public Class FrmCOMMPORTSet
    Dim Loc_PCCOMPORT As String
    Dim Loc_PCBAUD As Integer
    Dim Loc_RS485BAUD As Integer
    Private Sub DoInitScreen()
        Dim LOC_str As String
        ' Slot 0 is left unused, so the six rates sit in slots 1 to 6 and the loops below can
        ' count from 1.
        Dim Loc_Baud(6) As String
        Dim Loc_Counter As Integer
        Dim Loc_CbIndex As Integer

        Loc_PCCOMPORT = G_ConnectRS232C_Port
        Loc_PCBAUD = G_RS232CBaudRate
        Loc_RS485BAUD = G_RS485BaudRate

        Dim Loc_PCCOMS() As String = IO.Ports.SerialPort.GetPortNames()

        Loc_Baud(1) = "4800"
        Loc_Baud(2) = "9600"
        Loc_Baud(3) = "19200"
        Loc_Baud(4) = "38400"
        Loc_Baud(5) = "57600"
        Loc_Baud(6) = "115200"

        ''PCポート

        cmbCOMPORT.Items.Clear()

        For Each LOC_str In Loc_PCCOMS
            cmbCOMPORT.Items.Add(LOC_str)
        Next

        ' Setting Text rather than SelectedIndex shows the stored port even when it is not among
        ' the ports found now.
        cmbCOMPORT.Text = Loc_PCCOMPORT

        ''RS232C

        Loc_CbIndex = 0

        cmbOYAKIBAUD.Items.Clear()

        For Loc_Counter = 1 To 6
            cmbOYAKIBAUD.Items.Add(Loc_Baud(Loc_Counter))
            If Loc_PCBAUD = CInt(Loc_Baud(Loc_Counter)) Then
                ' The combo index is one less than the array slot, so a stored 19200 in slot 3
                ' selects index 2. If no rate matches, index 0 (4800) stays selected.
                Loc_CbIndex = Loc_Counter - 1
            End If
        Next
        cmbOYAKIBAUD.SelectedIndex = Loc_CbIndex


        ''RS485
        Loc_CbIndex = 0

        cmbRS485BAUD.Items.Clear()

        ' Only the first five rates are offered here, so a stored RS-485 rate of 115200 is not
        ' listed and falls back to 4800.
        For Loc_Counter = 1 To 5
            cmbRS485BAUD.Items.Add(Loc_Baud(Loc_Counter))
            If Loc_RS485BAUD = CInt(Loc_Baud(Loc_Counter)) Then
                Loc_CbIndex = Loc_Counter - 1
            End If
        Next
        cmbRS485BAUD.SelectedIndex = Loc_CbIndex


        ToolStripStatusLblMsg.Text = ""

    End Sub

    Private Function DoGetScreenData() As Integer

        Loc_PCCOMPORT = cmbCOMPORT.Text
        ' Val reads only a leading number, so text without one gives 0.
        Loc_PCBAUD = CInt(Val(cmbOYAKIBAUD.Text))
        Loc_RS485BAUD = CInt(Val(cmbRS485BAUD.Text))


        If Loc_PCCOMPORT = "" Then
            MsgBox("", MsgBoxStyle.Exclamation, Me.Text)
            cmbCOMPORT.Focus()
            Return -1
        End If

        Return 0
    End Function

    Private Sub FrmCOMMPORTSet_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub FrmCOMMPORTSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = G_MyIcon
        ' The result starts at 0, so closing the form any way other than OK reports no change.
        G_IF_SUBFORMRESULT = 0

        DoCenterForm(Me)
        DoSwitchingLanguage()
        DoInitScreen()

    End Sub


    Private Sub btnGetNewVal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetNewVal.Click

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Dim Loc_Result As Integer

        Loc_Result = DoGetScreenData()
        ' A nonzero result keeps the form open and leaves the globals untouched.
        If Loc_Result <> 0 Then Exit Sub

        G_ConnectRS232C_Port = Loc_PCCOMPORT
        G_RS232CBaudRate = Loc_PCBAUD
        G_RS485BaudRate = Loc_RS485BAUD


        Call DoSaveCOMSet()
        G_IF_SUBFORMRESULT = 1

        Me.Close()
    End Sub


    Private Sub DoSwitchingLanguage()

        If G_Language = 0 Then Exit Sub

        Me.Text = "Comm Port Setting"
        lbl01.Text = "PC COM Port"
        lbl02.Text = "PC COM Speed"
        lbl03.Text = "RS485 Com Speed"
        btnGetNewVal.Text = "Get Current Val"
        btnCancel.Text = "Exit"
        btnOK.Text = "Submit"

    End Sub
End Class
