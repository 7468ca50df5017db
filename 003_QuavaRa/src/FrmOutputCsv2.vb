''' <summary>
''' Collects a source file path and three identifiers from the user, then passes them to
''' DoReadWeb1DayEcoDataFileToUpCsv, which writes a CSV and returns a count. Load colours the form
''' from shared globals and fills every field with a default. The file button can replace the source
''' path with a chosen .TXT file. The make button reads the fields, locks both buttons during the
''' write, and reports the outcome by the sign of the returned count.
''' </summary>
Public Class FrmOutputCsv2
    Dim Loc_CsvFileName

    Private Sub FrmOutputCsv_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub FrmOutputCsv_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Me.Icon = G_MyIcon
        Me.BackColor = G_bBackColoer

        Label1.ForeColor = G_bForeColor
        Label2.ForeColor = G_bForeColor
        Label5.ForeColor = G_bForeColor
        Label6.ForeColor = G_bForeColor
        Label14.ForeColor = G_bForeColor
        lblMessage.Text = ""

        ' The default source is ECDAYDAT.csv inside the folder that DoRetDMDParentFolder returns,
        ' which is also where the file dialog opens.
        txtFileName.Text = DoRetDMDParentFolder() & "\" & "ECDAYDAT.csv"

        txtCLNo.Text = "100"
        txtEQNo.Text = "12"
        txtPrNo.Text = "1301"


        DoSwitchingLanguage()
    End Sub

    Private Sub BtnExit_Click(sender As System.Object, e As System.EventArgs) Handles BtnExit.Click
        Me.Close()

    End Sub

    Private Sub BtnMakeCsv_Click(sender As System.Object, e As System.EventArgs) Handles BtnMakeCsv.Click
        Dim LocCsvFileName As String = My.Application.Info.DirectoryPath & "\OutPut\UploadB"
        Dim F_Ext As String = ".csv"
        Dim RetCount As Integer
        Dim AppCurReg_CLNo As String
        Dim AppCurReg_SBNo1 As String
        Dim AppCurReg_PrNo As String
        ' This local shadows the text box of the same name, so the control must be reached through
        ' Me.
        Dim txtFileName As String


        AppCurReg_CLNo = Me.txtCLNo.Text
        AppCurReg_SBNo1 = Me.txtEQNo.Text

        txtFileName = Me.txtFileName.Text

        AppCurReg_PrNo = Me.txtPrNo.Text

        RetCount = 0

        ' Both buttons stay disabled while the write runs, which blocks a second run or closing
        ' the form; every branch below enables them again.
        Me.BtnMakeCsv.Enabled = False
        Me.BtnExit.Enabled = False


        ' The output path is therefore always the application folder plus \OutPut\UploadB.csv.
        LocCsvFileName = LocCsvFileName & F_Ext

        'CSVに書く

        System.IO.Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\OutPut")    '出力フォルダがなければ作る
        ' The OutPut folder is created first so the write cannot fail on a missing directory. A
        ' positive result is the number of records written, zero means no records were found, and
        ' a negative value means the write failed.
        RetCount = DoReadWeb1DayEcoDataFileToUpCsv(LocCsvFileName, AppCurReg_CLNo, AppCurReg_SBNo1, AppCurReg_PrNo, txtFileName)

        If RetCount > 0 Then
            MsgBox(RetCount.ToString & "件のレコードを書き込みました", MsgBoxStyle.OkOnly Or MsgBoxStyle.OkOnly, Me.Text)
            Me.BtnMakeCsv.Enabled = True
            Me.BtnExit.Enabled = True
        ElseIf RetCount = 0 Then
            MsgBox("Err" & RetCount.ToString & ":レコードが見つかりませんでした", MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, Me.Text)
            Me.BtnMakeCsv.Enabled = True
            Me.BtnExit.Enabled = True
            Exit Sub

        Else
            MsgBox("Err" & RetCount.ToString & ":書込み失敗しました", MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, Me.Text)
            Me.BtnMakeCsv.Enabled = True
            Me.BtnExit.Enabled = True
            Exit Sub

        End If
    End Sub

    Private Sub Label14_Click(sender As System.Object, e As System.EventArgs) Handles Label14.Click

    End Sub

    Private Sub BtnFileSelect_Click(sender As System.Object, e As System.EventArgs) Handles BtnFileSelect.Click

        With OpenFileDialog1
            .Title = "外部バックアップデータの選択"
            .FileName = ""
            .FilterIndex = 1
            .Filter = "テキストファイル(*.TXT)|*.TXT"
            .InitialDirectory = DoRetDMDParentFolder()
            ' The path changes only on OK; cancelling keeps the previous path.
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtFileName.Text = .FileName
            End If
        End With

    End Sub


    Private Sub DoSwitchingLanguage()
        If G_Language = 0 Then
            Exit Sub
        End If

    End Sub

End Class
