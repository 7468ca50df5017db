' Shows a dialog of up to ten black buttons, one for each configured location group, and records
' the one the user clicks. On load it resets the shared current group to zero and binds the ten
' designer buttons into an array. It then hides all of them, shows as many as the shared folder
' count allows and sizes the form to fit. A click turns its button number into a zero-based group
' index, stores it in the shared current group, saves it and closes the form.
Option Compare Text

Public Class FrmSelectGRP
    Inherits System.Windows.Forms.Form

    Const C_MAX_NUM_BUTTON = 10

    Private Loc_BtnSelectGRP() As Button
    ''' <summary>
    ''' Form heights by visible button count: index n-1 holds the height for n buttons, rising by 60
    ''' from 120. Slot 10 is never set.
    ''' </summary>
    Private Loc_YHeight(C_MAX_NUM_BUTTON) As Integer

    Private Sub DoInitScreen()
        ' The array must be filled first, because coloring, clearing and captioning all index into
        ' it.
        DoButtonWARIATE()
        DoButtonColor()

        Loc_YHeight(0) = 120
        Loc_YHeight(1) = 180
        Loc_YHeight(2) = 240
        Loc_YHeight(3) = 300
        Loc_YHeight(4) = 360
        Loc_YHeight(5) = 420
        Loc_YHeight(6) = 480
        Loc_YHeight(7) = 540
        Loc_YHeight(8) = 600
        Loc_YHeight(9) = 660

        ToolStripStatusLblMsg.Text = ""
        DoClearButtonTitle()
        DoDispButtonTitle()

        ' A count outside 1 to 10 keeps the designer height.
        If G_FolderInfNum < 1 Or G_FolderInfNum > C_MAX_NUM_BUTTON Then
            Exit Sub
        End If

        ' For example, three groups give Loc_YHeight(2), which is 240.
        Me.Height = Loc_YHeight(G_FolderInfNum - 1)
    End Sub

    Private Sub DoDispButtonTitle()
        ' The first button is shown even when the folder count is below 1. Its caption comes from
        ' its own routine rather than G_FolderLocName(0).
        Loc_BtnSelectGRP(0).Text = DoMultiGRP_RetLocName0()
        Loc_BtnSelectGRP(0).Visible = True

        ' Capping the count at 10 means groups past the tenth get no button. With a count of 4,
        ' buttons 1 to 3 are filled.
        For ii = 1 To Math.Min(G_FolderInfNum, C_MAX_NUM_BUTTON) - 1
            Loc_BtnSelectGRP(ii).Text = G_FolderLocName(ii)
            Loc_BtnSelectGRP(ii).Visible = True
        Next
    End Sub

    Private Sub DoClearButtonTitle()
        For ii = 1 To C_MAX_NUM_BUTTON
            Loc_BtnSelectGRP(ii - 1).Text = ""
            Loc_BtnSelectGRP(ii - 1).Visible = False
        Next
    End Sub

    Private Sub DoButtonWARIATE()
        ' ReDim to 10 creates 11 slots, and the extra slot stays Nothing. No loop reaches it.
        ReDim Loc_BtnSelectGRP(C_MAX_NUM_BUTTON)

        Loc_BtnSelectGRP(0) = btnLocation01
        Loc_BtnSelectGRP(1) = btnLocation02
        Loc_BtnSelectGRP(2) = btnLocation03
        Loc_BtnSelectGRP(3) = btnLocation04
        Loc_BtnSelectGRP(4) = btnLocation05
        Loc_BtnSelectGRP(5) = btnLocation06
        Loc_BtnSelectGRP(6) = btnLocation07
        Loc_BtnSelectGRP(7) = btnLocation08
        Loc_BtnSelectGRP(8) = btnLocation09
        Loc_BtnSelectGRP(9) = btnLocation10

    End Sub

    Private Sub DoButtonColor()
        For ii = 1 To C_MAX_NUM_BUTTON
            Loc_BtnSelectGRP(ii - 1).BackColor = Color.Black
            Loc_BtnSelectGRP(ii - 1).ForeColor = Color.White
        Next
    End Sub


    Private Sub FrmSelectGRP_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = G_MyIcon
        Me.BackColor = G_bBackColoer
        Me.ForeColor = G_bForeColor

        ' The reset happens before the buttons are built, so closing the form without a click
        ' leaves group 0 selected.
        G_CurrentGRPNo = 0

        Call DoSwitchingLanguage()
        Call DoInitScreen()

        Call DoCenterForm(Me)

    End Sub

    Private Sub DoButtonProc(ByVal intNo As Integer)

        Dim intIdxGRP As Integer

        intIdxGRP = intNo - 1

        ' A button number beyond GC_GRPNO_MAX is ignored and leaves the form open.
        If intIdxGRP < 0 Or intIdxGRP >= GC_GRPNO_MAX Then
            Exit Sub
        End If

        G_CurrentGRPNo = intIdxGRP

        ' The choice is saved before the form closes, so it persists past the dialog.
        Call DoDataPath_SaveInf_CurrentGRP()
        Me.Close()
    End Sub


    Private Sub btnLocation01_Click(sender As Object, e As EventArgs) Handles btnLocation01.Click
        Dim intNo As Integer

        intNo = 1
        Call DoButtonProc(intNo)
    End Sub

    Private Sub btnLocation02_Click(sender As Object, e As EventArgs) Handles btnLocation02.Click
        Dim intNo As Integer

        intNo = 2
        Call DoButtonProc(intNo)
    End Sub

    Private Sub btnLocation03_Click(sender As Object, e As EventArgs) Handles btnLocation03.Click
        Dim intNo As Integer

        intNo = 3
        Call DoButtonProc(intNo)
    End Sub

    Private Sub btnLocation04_Click(sender As Object, e As EventArgs) Handles btnLocation04.Click
        Dim intNo As Integer

        intNo = 4
        Call DoButtonProc(intNo)
    End Sub
    Private Sub btnLocation05_Click(sender As Object, e As EventArgs) Handles btnLocation05.Click
        Dim intNo As Integer

        intNo = 5
        Call DoButtonProc(intNo)
    End Sub
    Private Sub btnLocation06_Click(sender As Object, e As EventArgs) Handles btnLocation06.Click
        Dim intNo As Integer

        intNo = 6
        Call DoButtonProc(intNo)
    End Sub
    Private Sub btnLocation07_Click(sender As Object, e As EventArgs) Handles btnLocation07.Click
        Dim intNo As Integer

        intNo = 7
        Call DoButtonProc(intNo)
    End Sub
    Private Sub btnLocation08_Click(sender As Object, e As EventArgs) Handles btnLocation08.Click
        Dim intNo As Integer

        intNo = 8
        Call DoButtonProc(intNo)
    End Sub
    Private Sub btnLocation09_Click(sender As Object, e As EventArgs) Handles btnLocation09.Click
        Dim intNo As Integer

        intNo = 9
        Call DoButtonProc(intNo)
    End Sub
    Private Sub btnLocation10_Click(sender As Object, e As EventArgs) Handles btnLocation10.Click
        Dim intNo As Integer

        ' C_MAX_NUM_BUTTON is 10 here, the same as the literal numbers used by the other handlers.
        intNo = C_MAX_NUM_BUTTON
        Call DoButtonProc(intNo)
    End Sub

    Private Sub DoSwitchingLanguage()
        ' Both branches end the routine without changing the form, whatever the language setting.
        If G_Language = 0 Then
            Exit Sub
        End If
    End Sub

End Class
