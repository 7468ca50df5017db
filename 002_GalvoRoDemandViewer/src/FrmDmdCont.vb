''' <summary>
''' Shows the shared contract demand value for editing, applying the shared icon and colours on
''' load. Submitting parses the text, stores it in G_DmdCont, passes it to DoSetDmdCont and closes.
''' Exiting closes without saving.
''' </summary>
Public Class FrmDmdCont

    ''' <summary>
    ''' フォームロード
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FrmMasClient_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The "0" format rounds to a whole number, so 250.6 appears as 251.
        txtDmdCont.Text = Format(G_DmdCont, "0")
        Me.Icon = G_MyIcon
        Me.BackColor = G_bBackColoer

        Label1.ForeColor = G_bForeColor
        Label2.ForeColor = G_bForeColor
    End Sub
    ''' <summary>
    ''' 登録ボタン：契約デマンドデータ登録
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSubmit.Click
        Dim sDmdCont As String
        '   ---------------------------------------------------------------------------------
        '   - 契約デマンド値を設定する
        '   ---------------------------------------------------------------------------------
        sDmdCont = Val(txtDmdCont.Text)
        ' Val reads only the leading number and yields 0 for text without one, so "120kW" becomes
        ' 120.
        G_DmdCont = CDbl(sDmdCont)
        DoSetDmdCont(CDbl(sDmdCont))

        Me.Close()
    End Sub
    ''' <summary>
    ''' 戻るボタン：終了
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExit.Click

        ' Closes without touching G_DmdCont.
        Me.Close()
    End Sub

End Class
