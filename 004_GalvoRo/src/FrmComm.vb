''' <summary>
''' Shows communication messages in two list boxes, lstDisp through DoDisp1 and lstDisp2 through
''' DoDisp2. The form starts minimized and switches its labels to English when G_Language is not 0.
''' Each display method clears its list once it holds more than G_MaxLine_Listbox entries and then
''' adds the new message. With a limit of 100, the list grows to 101 lines and the next call leaves
''' just 1. Selecting the last item keeps the newest message in view.
''' </summary>
Public Class FrmComm

    '********************************************************
    '* プロシージャ名 ： フォームクローズ時処理
    '********************************************************
    Private Sub FrmComm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    '********************************************************
    '* プロシージャ名 ： フォームロード時処理
    '********************************************************
    Private Sub FrmComm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = G_MyIcon

        Me.WindowState = FormWindowState.Minimized

        Call DoSwitchingLanguage()
    End Sub

    '********************************************************
    '* プロシージャ名 ： 通信メッセージの表示
    '********************************************************
    Public Sub DoDisp1(ByVal sMsg As String)

        If lstDisp.Items.Count > G_MaxLine_Listbox Then
            lstDisp.Items.Clear()
        End If

        lstDisp.Items.Add(sMsg)

        lstDisp.SetSelected(lstDisp.Items.Count - 1, True)

    End Sub

    Public Sub DoDisp2(ByVal sMsg As String)

        If lstDisp2.Items.Count > G_MaxLine_Listbox Then
            lstDisp2.Items.Clear()
        End If

        lstDisp2.Items.Add(sMsg)

        lstDisp2.SetSelected(lstDisp2.Items.Count - 1, True)

    End Sub

    'Add Ver2.7.0 Start ENGLISH
    ''' <summary>
    ''' ENGLISH
    ''' ラベル・タイトル名などの表示を切り替える
    ''' </summary>
    Private Sub DoSwitchingLanguage()

        If G_Language = 0 Then Exit Sub

        Me.Text = "PC-MasterDevice Communication"

        'Label
        lblTitle01.Text = "Communication Log"
        lblTitle02.Text = "Analyze Comm Log"

    End Sub
    'Add Ver2.7.0 End ENGLISH

End Class
