''' <summary>
''' A time-setting form that shows two clocks side by side: the date and time returned by G_DMWatch,
''' and the PC's own date and time. On load it sets the icon, centres the form, applies the language
''' and fills both clocks. It then starts tmrSystem, which drives repeated refreshes through the
''' hidden txtEvent box. OK builds a command with DoMakeCMD_JGOY, queues it and closes the form,
''' while Cancel just closes it.
''' </summary>
Public Class FrmTimeSet

    ''' <summary>
    ''' Marker text the timer writes into txtEvent; only this exact value makes txtEvent_TextChanged
    ''' refresh the clocks.
    ''' </summary>
    Private Const C_EVENT As String = "###EVENT###"
    ''' <summary>
    ''' Applied only to the two title labels, and only when G_Language is nonzero.
    ''' </summary>
    Dim pf14 As New Font("MS GOTHIC", 14)


    Private Sub DoInitScreen()

        '1.画面初期化----------------------------------------------------------
        '################################################################


        '################################################################
        '1-1.基本表示
        Me.txtYYYYMMDD.Text = ""
        Me.txtHHMMSS.Text = ""
        Me.txtPCYYYYMMDD.Text = ""
        Me.txtPCHHMMSS.Text = ""

        '################################################################
        '時刻の再表示
        Call DoDispOYAKICurrentYYYYMMDDHHMISS()
        '時刻の再表示
        Call DoDispPCCurrentYYYYMMDDHHMISS()


    End Sub
    Private Sub DoDispPCCurrentYYYYMMDDHHMISS()

        '現表示PCのYYMMDDとHHMMSS
        Me.txtPCYYYYMMDD.Text = KSPToday3()
        Me.txtPCHHMMSS.Text = KSPTime2()


    End Sub
    Private Sub DoDispOYAKICurrentYYYYMMDDHHMISS()

        '------------------------------------------------
        'virtualDM 現時刻を取得
        '0文字列の場合を排除
        Try
            ' A value shorter than four characters, including empty, blanks both boxes so half a
            ' reading is never shown; e.g. a date of "202" clears both. Or evaluates both sides,
            ' so both getters run here and again below.
            If G_DMWatch.DoRetDmWatchYYYYMMDD.Length < 4 Or _
                G_DMWatch.DoRetDmWatchHHMMSS.Length < 4 Then
                Me.txtYYYYMMDD.Text = ""
                Me.txtHHMMSS.Text = ""
                Exit Sub
            End If

            Me.txtYYYYMMDD.Text = G_DMWatch.DoRetDmWatchYYYYMMDD
            Me.txtHHMMSS.Text = G_DMWatch.DoRetDmWatchHHMMSS

        Catch ex As Exception
            ' An exception from either getter also blanks both boxes instead of escaping into the
            ' timer-driven refresh.
            Me.txtYYYYMMDD.Text = ""
            Me.txtHHMMSS.Text = ""
        End Try

    End Sub

    Private Sub FrmTimeSet_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub FrmTimeSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        '************************************************************************************************
        'フォームの初期設定関連を行います。(見出し/コンポーネントの使用可不可/移動/Etc)
        Me.Icon = G_MyIcon
        '表示位置調整
        Call DoCenterForm(Me)

        '言語切り替え
        Call DoSwitchingLanguage()

        '画面初期化
        Call DoInitScreen()

        ' With a 500 ms tick, both clocks refresh about twice a second while the form stays open.
        Me.tmrSystem.Interval = 500
        Me.tmrSystem.Enabled = True

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        '---
        Me.Close()

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click


        '2重起動禁止
        Me.btnOK.Enabled = False
        Me.btnCancel.Enabled = False


        Dim wkCMD As String = ""
        '---CMD設定
        wkCMD = DoMakeCMD_JGOY()
        '---CMD QUEUEに設定
        Call DoSetQueueVelmeLinCMDREQ_CheckMax(wkCMD)

        '---
        Me.Close()

    End Sub

    Private Sub tmrSystem_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSystem.Tick

        ' Writing only on a difference avoids raising TextChanged when the box already holds the
        ' marker.
        If Me.txtEvent.Text <> C_EVENT Then
            Me.txtEvent.Text = C_EVENT
        End If

    End Sub

    Private Sub txtEvent_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEvent.TextChanged

        '################################################################################################
        '
        '################################################################################################
        'event.textは2度来るので排除
        If Me.txtEvent.Text <> C_EVENT Then
            '---一旦クリア
            Me.txtEvent.Text = ""
            ' Clearing the box raises TextChanged again with empty text; this exit ignores that
            ' second event, and the clear lets the next tick change the text again.
            Exit Sub
        End If

        '端末(子機/中継器)からのメッセージ受信/送信/での表示
        Call DoDispOYAKICurrentYYYYMMDDHHMISS()

        Call DoDispPCCurrentYYYYMMDDHHMISS()

        '---一旦クリア
        Me.txtEvent.Text = ""
        '################################################################################################


    End Sub

    Private Sub DoSwitchingLanguage()

        ' Zero keeps the form's built-in texts; any other value switches to the English captions
        ' below.
        If G_Language = 0 Then
            Exit Sub
        End If

        Me.lblTtl01.Font = Me.pf14
        Me.lblTitle02.Font = Me.pf14

        Me.Text = "Time Setting"
        Me.lblTtl01.Text = "Master Dev/Repeater Current date, time"
        Me.lblTitle02.Text = "Current time on PC"
        Me.btnCancel.Text = "Exit"
        Me.btnOK.Text = "Submit"

    End Sub
 
End Class
