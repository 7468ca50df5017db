''' <summary>
''' Collects a channel range, a year and month range, and three further numbers as text, with the
''' period defaulting to the globally selected year and month. On a click it builds a CSV path under
''' the application's OutPut folder and passes every value unchanged to DoMakeCsvFile. The count
''' that DoMakeCsvFile returns picks the message: above zero means records were written, zero means
''' none were found, and below zero means the write failed. Both buttons are disabled while the file
''' is being made.
''' </summary>
Public Class FrmOutputCsv
    Dim Loc_CsvFileName

    Private Sub FrmOutputCsv_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub FrmOutputCsv_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = G_MyIcon
        '言語切替（コントロール名や、その他もろもろお任せ、DoEvents()はしない）
        DoSwitchingLanguage()
        '背景色
        Me.BackColor = G_bBackColoer
        '文字色
        Label1.ForeColor = G_bForeColor
        Label2.ForeColor = G_bForeColor
        Label5.ForeColor = G_bForeColor
        Label6.ForeColor = G_bForeColor
        Label14.ForeColor = G_bForeColor


        '表示の初期化
        lblMessage.Text = ""

        ' The defaults cover channels 01 to 99 for the selected month.
        txtChNo.Text = "01"
        txtChNoTo.Text = "99"
        txtYYYYFrom.Text = G_SelectY
        txtYYYYTo.Text = G_SelectY
        txtMMFrom.Text = G_SelectM
        txtMMTo.Text = G_SelectM
        txtCLNo.Text = "100"
        txtEQNo.Text = "12"
        txtPrNo.Text = "1301"
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    Private Sub BtnMakeCsv_Click(sender As Object, e As EventArgs) Handles BtnMakeCsv.Click

        Dim FName As String = My.Application.Info.DirectoryPath & "\OutPut\Upload"
        Dim Ext As String = ".csv"

        Dim sLocNo As String
        Dim sEqNo As String
        Dim sPrNo As String
        Dim sChNo1 As String
        Dim sChNo2 As String
        Dim sYY1 As String
        Dim sYY2 As String
        Dim sMM1 As String
        Dim sMM2 As String
        Dim lRecNo As Integer

        sLocNo = txtCLNo.Text
        sEqNo = txtEQNo.Text
        sChNo1 = txtChNo.Text
        sChNo2 = txtChNoTo.Text
        sYY1 = txtYYYYFrom.Text
        sYY2 = txtYYYYTo.Text
        sMM1 = txtMMFrom.Text
        sMM2 = txtMMTo.Text
        sPrNo = txtPrNo.Text
        lRecNo = 0

        BtnMakeCsv.Enabled = False
        BtnExit.Enabled = False

        ' Val compares the numbers, not the text, so "01" and "1" count as one channel. A single
        ' channel, such as 01 to 01, gives Upload_01Ch.csv, using the channel text as typed. Any
        ' range gives Upload.csv, which is overwritten or reused on each run.
        If Val(sChNo1) = Val(sChNo2) Then
            FName &= "_" & sChNo1 & "Ch"
        End If
        FName &= Ext

        ' CreateDirectory does nothing if the folder already exists.
        System.IO.Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\OutPut")    '出力フォルダがなければ作る
        lRecNo = DoMakeCsvFile(FName, sLocNo, sEqNo, sPrNo, sChNo1, sChNo2, sYY1, sYY2, sMM1, sMM2)
        If lRecNo > 0 Then
            MsgBox(lRecNo.ToString & "件のレコードを書き込みました", , Me.Text)
        ElseIf lRecNo = 0 Then
            MsgBox("Err" & lRecNo.ToString & ":レコードが見つかりませんでした", MsgBoxStyle.Exclamation, Me.Text)
        Else
            MsgBox("Err" & lRecNo.ToString & ":書込み失敗しました", MsgBoxStyle.Exclamation, Me.Text)
        End If

        ' The buttons are enabled again only after the message box is closed.
        BtnMakeCsv.Enabled = True
        BtnExit.Enabled = True

    End Sub

    Private Sub DoSwitchingLanguage()
        '言語切り替え
        If G_Language = 0 Then
            Exit Sub
        End If

        Exit Sub
    End Sub

End Class
