' Lets the user choose a year and month and produce the demand Excel output for it. On load it
' applies the colours, sets the template and output folders, and fills the boxes with today's year
' and month. The print button swaps the shared G_SelectY/G_SelectM for the chosen month, reads
' that month's demand data and writes Excel. It then clears the demand data and rereads the saved
' month, so the previous data is loaded again.
Option Compare Text
Public Class FrmPrintDmdExcel
    Dim SelRadio As Integer
    Private Sub DoInit()

        Dim Dt As Date
        Dt = Now

        Me.Icon = G_MyIcon

        Me.BackColor = G_bBackColoer
        Me.Label1.ForeColor = G_bForeColor
        Me.Label2.ForeColor = G_bForeColor
        Me.Label3.ForeColor = G_bForeColor
        Me.Label4.ForeColor = G_bForeColor
        Me.Label5.ForeColor = G_bForeColor

        G_TemplateDir = My.Application.Info.DirectoryPath + "\Template"
        G_OutputDir = My.Application.Info.DirectoryPath + "\OutPut"
        ' The output folder is created on first use so the Excel writer has a place to save.
        If Not System.IO.Directory.Exists(G_OutputDir) Then
            System.IO.Directory.CreateDirectory(G_OutputDir)
        End If

        DoExcelFileNameInit2()

        ' Written unpadded, e.g. month 3 shows "3"; the print button pads later.
        txtYYYY.Text = Dt.Year
        txtMM.Text = Dt.Month

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        DoInit()
        DoSwitchingLanguage()

    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        G_ShiteiType = 1
        G_ShiteiNo = 0
        Dim Y As Integer
        Dim m As Integer
        Dim RetInt As Integer
        Button5.Enabled = False
        ' Saves the current shared selection so the not-found path and the normal path can restore
        ' it.
        Y = G_SelectY
        m = G_SelectM
        ' Val gives 0 for blank or non-numeric text, so those fail the < 1 test. A month of "13"
        ' is rejected by the > 12 test.
        If Val(txtYYYY.Text) < 1 Or Val(txtMM.Text) < 1 Or Val(txtMM.Text) > 12 Then
            MsgBox("指定年月を正しく入力してください")
            Button5.Enabled = True
            Exit Sub
        End If
        ' Format pads the values, e.g. 3 becomes "03", before they are stored where DoDMRead reads
        ' them.
        G_SelectY = Format(Val(txtYYYY.Text), "0000")
        G_SelectM = Format(Val(txtMM.Text), "00")
        G_ShiteiType = 1 '指定月のデータとりあえず
        G_ShiteiNo = 1
        RetInt = DoDMRead()
        ' A negative result from DoDMRead means no data for that month. The saved selection is put
        ' back before leaving.
        If RetInt < 0 Then
            MsgBox("指定のデータは見つかりません")
            G_SelectY = Y
            G_SelectM = m
            Button5.Enabled = True
            Exit Sub
        End If
        ReadExcel2()
        DoDmDataInit() 'デマンドデータ初期化
        G_SelectY = Y
        G_SelectM = m
        DoDMRead()
        KSPDelay(3)
        Button5.Enabled = True
        Me.Close()
        Exit Sub

    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RadioSelect(1)
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RadioSelect(2)
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RadioSelect(3)
    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RadioSelect(4)
    End Sub
    Private Sub RadioSelect(ByVal rIndex As Integer)

    End Sub


    Private Sub DoSwitchingLanguage()

        If G_Language = 0 Then
            Exit Sub
        End If

    End Sub
End Class
