' Reads a tab-delimited month file into the shared array G_Dat and then passes it to DoSave1MEco
' for saving. On load the form fills default year, month and channel fields. The start button
' reads those fields and calls ReadMonthText to parse the file row by row into G_Dat, then calls
' the save. While it works, it reports progress in lblMessage and locks both buttons. G_Dat is
' shared state, so ReadMonthText has to run before the save call.
Option Compare Text
Imports Microsoft.VisualBasic.FileIO

Public Class FrmDataSepalate
    Private Sub FrmDataSepalate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = G_MyIcon
        Me.BackColor = G_bBackColoer
        lblMessage.Text = ""
        txtCh.Text = "01"
        txtYYYY.Text = "2011"
        txtMM.Text = "05"
    End Sub

    ''' <summary>
    ''' The chosen path reaches txtFilePath only when the dialog is confirmed, so cancelling keeps
    ''' the previous path.
    ''' </summary>
    Private Sub OpenFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        txtFilePath.Text = OpenFileDialog1.FileName
    End Sub
    Private Sub BtnFileSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFileSelect.Click
        OpenFileDialog1.ShowDialog()
    End Sub
    Private Sub BtnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStart.Click
        Dim YY As Integer
        Dim MM As Integer
        Dim Ch As Integer
        Dim dataType As Integer = 1  'データ種類　1:電気

        ' Val reads the leading number of each field, so blank or non-numeric text gives 0 rather
        ' than raising an error.
        Ch = Val(txtCh.Text)
        YY = Val(txtYYYY.Text)
        MM = Val(txtMM.Text)

        ' Both buttons stay disabled until the work ends or fails, so a second run cannot start
        ' while G_Dat is being filled.
        BtnStart.Enabled = False
        BtnFileSelect.Enabled = False
        lblMessage.Text = ""
        lblMessage.Text += YY.ToString("0000") + "年"
        lblMessage.Text += MM.ToString("00") + "月"
        lblMessage.Text += Ch.ToString("00") + "CH"
        lblMessage.Text += "開始"
        KSPBAS1.KSPDoEvents()

        ' G_Dat must be filled before DoSave1MEco saves it. A file that cannot be read or split
        ' saves nothing: its error is shown and both buttons come back.
        Try
            ReadMonthText(txtFilePath.Text)
            DoSave1MEco(dataType, YY, MM, Ch)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
            BtnStart.Enabled = True
            BtnFileSelect.Enabled = True
            Exit Sub
        End Try

        lblMessage.Text = ""
        lblMessage.Text += YY.ToString("0000") + "年"
        lblMessage.Text += MM.ToString("00") + "月"
        lblMessage.Text += Ch.ToString("00") + "CH"
        lblMessage.Text += "完了"
        BtnStart.Enabled = True
        BtnFileSelect.Enabled = True
    End Sub

    Public Sub ReadMonthText(ByVal Fname As String)

        Dim Tmp() As String
        Dim DayNo As Integer            '日データ番号(日番号)
        Dim DayWk As Object             '日付
        Dim TimeData As Integer
        Dim Vs As Integer
        Dim hs As Integer
        Dim Kw As Integer
        Dim Kvar As Integer
        Dim Ch As Integer
        Dim Mon As Integer

        ' The file is decoded as Shift_JIS and split on tabs, and Using closes it even when a row
        ' throws.
        Using MyReader As New FileIO.TextFieldParser(Fname, System.Text.Encoding.GetEncoding("Shift_JIS"))
            MyReader.TextFieldType = FileIO.FieldType.Delimited
            MyReader.SetDelimiters(vbTab) 'データの区切り文字の設定

            Do While (Not MyReader.EndOfData)
                Tmp = MyReader.ReadFields()
                ' Rows with fewer than six fields are skipped without notice.
                If Tmp.Length >= 6 Then
                    DayWk = Tmp(0).ToString                         '1列目(日付)
                    ' DayNo is taken before the comment check, and a row whose first field starts
                    ' with "#" is skipped.
                    DayNo = Val(DayWk)
                    If DayWk.length > 0 Then
                        If DayWk.Substring(0, 1) = "#" Then
                            Continue Do
                        End If
                    End If
                    ' The second field is read by position: characters 1–2 give the month and 4–5
                    ' the channel, so "05-01" gives Mon 5 and Ch 1. A field shorter than five
                    ' characters throws, which stops the whole read.
                    Mon = Val(Tmp(1).substring(0, 2))              '月番号
                    Ch = Val(Tmp(1).substring(3, 2))               '回路番号
                    TimeData = Val(Tmp(2).ToString)                '時刻
                    hs = Val(Tmp(3).ToString)                      '休日
                    Kw = Val(Tmp(4).ToString)                      '抽出Ｋｗ値
                    Kvar = Val(Tmp(5).ToString)

                    ' A channel above zero selects column Mon*2+1 and any other value selects
                    ' Mon*2+2, so month 5 gives column 11 for channel 1 and column 12 for channel
                    ' 0.
                    If Ch > 0 Then
                        Vs = Mon * 2 + 1
                    Else
                        Vs = Mon * 2 + 2
                    End If

                    ' Four values, each padded to four digits, are joined: time 30, holiday 0, kW
                    ' 125 and kvar 7 give "0030000001250007". A value above 9999 widens its part.
                    Dim Wk As String
                    Wk = ""
                    Wk = Wk + Format(TimeData, "0000")
                    Wk = Wk + Format(hs, "0000")
                    Wk = Wk + Format(Kw, "0000")
                    Wk = Wk + Format(Kvar, "0000")
                    ' A later row with the same day and column overwrites the earlier one.
                    G_Dat(DayNo, Vs) = Wk
                End If
            Loop
        End Using
    End Sub
End Class
