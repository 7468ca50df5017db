Imports System.Net.Sockets

''' <summary>
''' デマンドビューア メイン画面: デマンドグラフ表示、各画面へのメニュー、デマンド装置との通信。
''' </summary>
Public Class FrmVelmelinDemandViewer

    ''' <summary>
    ''' The client is created on the first TCP send and set back to Nothing by DoTCPClose, so the
    ''' next send opens a new connection.
    ''' </summary>
    Private objTcpClient As TcpClient

    ''' <summary>
    ''' The steps run in this order. The receive timer is enabled inside DoCOM_Init, before the
    ''' first data load.
    ''' </summary>
    Private Sub FrmVelmelinDemandViewer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        G_MyPath = KSPMyAppDir()
        DoDataPath_ReadInf_CurrentGRP()
        DoMainPreInit()  '初期設定
        ' 設定ファイル(Eco.ini)はエコ側と同じフォルダ
        G_EcoDirName = DoRetECOParentFolder()
        DoMainInitDmd(Me.Icon)
        DoInitInv()   '運用設定
        DoCOM_Init()

        Me.Text = "DemandViewer" & G_DEM_Version
        ' The screen opens on graph type 2. The View menu items change it later through their Tag
        ' values.
        clGlaph.DoSetGraphType(2)  '当月のグラフ
        DoDyspDataDmd()    'データの読み込みと集計表示
    End Sub

    ''' <summary>
    ''' Activated and PictureBox1.Resize both reapply the global colours and repaint. Closing one of
    ''' the modal dialogs therefore shows any colour change.
    ''' </summary>
    Private Sub FrmVelmelinDemandViewer_Activated(sender As Object, e As EventArgs) Handles Me.Activated, PictureBox1.Resize
        Me.BackColor = G_bBackColoer
        Me.ForeColor = G_bForeColor
        Me.PictureBox1.Invalidate()
    End Sub

    Private Sub PictureBox1_Paint(sender As Object, e As PaintEventArgs) Handles PictureBox1.Paint
        ' G_LineBar 0 selects the line graph, and any other value selects the bar graph.
        If G_LineBar = 0 Then
            clGlaph.DrowGlaphDmdLine(1, True, PictureBox1, e)
        Else
            clGlaph.DrowGlaphDmd(1, PictureBox1, e)
        End If
    End Sub

    ''' <summary>
    ''' Year, month and day are stored as zero-padded strings, so month 3 becomes "03". Readers
    ''' convert them back with Val.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged
        G_SelectY = DateTimePicker1.Value.ToString("yyyy")
        G_SelectM = DateTimePicker1.Value.ToString("MM")
        G_SelectD = DateTimePicker1.Value.ToString("dd")
        DoDyspDataDmd()
        Me.PictureBox1.Invalidate()
    End Sub

    ''' <summary>
    ''' 選択中の月を読み込み、月の集計(DoMakeDyspData)をラベルに、日毎の一覧をグリッドに表示する。
    ''' </summary>
    Private Sub DoDyspDataDmd()
        ' The return value of DoDMRead is not checked here. The Excel export does check it.
        DoDMRead()
        Me.lblMaxDemandVal.Text = "最大デマンド(kW): " & G_DmdDyspMaxDemandVal & "  " & G_DmdDyspMaxDemandDayTime
        Me.lblSeigyoVal.Text = "実績合計(kWh): " & G_DmdDyspSeigyoVal
        Me.lblYosokuVal.Text = "予測合計(kWh): " & G_DmdDyspYosokuVal
        Me.lblSyoueneVal.Text = "削減量(kWh): " & G_DmdDyspSyoueneVal

        Me.grDmdData.Rows.Clear()
        ' Days run from 1 to the length of the selected month. A day whose first column is empty
        ' gets no grid row, and later days are still listed.
        For i As Integer = 1 To KSPRetNumberOfDate(Val(G_SelectY), Val(G_SelectM))
            If G_DmdDyspgrDemand(i, 1) = "" Then Continue For
            Me.grDmdData.Rows.Add(G_DmdDyspgrDemand(i, 1), G_DmdDyspgrDemand(i, 2), G_DmdDyspgrDemand(i, 3), G_DmdDyspgrDemand(i, 4),
                                  G_DmdDyspgrDemand(i, 5), G_DmdDyspgrDemand(i, 6), G_DmdDyspgrDemand(i, 7), G_DmdDyspgrDemand(i, 8))
        Next
    End Sub

    Private Sub ViewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewDateToolStripMenuItem.Click, ViewWeekToolStripMenuItem.Click, ViewMonthToolStripMenuItem.Click, ViewYearToolStripMenuItem.Click, ViewHikakuToolStripMenuItem.Click
        ' Each View menu item must carry a numeric Tag, because CInt is applied to it.
        clGlaph.DoSetGraphType(CInt(CType(sender, ToolStripMenuItem).Tag))
        Me.PictureBox1.Invalidate()
    End Sub

    Private Sub GetDmdDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GetDmdDataToolStripMenuItem.Click
        FrmGetDmdData.ShowDialog()
        '取得した月(G_SelectY/G_SelectM)へ日付も移す
        DateTimePicker1.Value = DateTimePicker1.Value.AddMonths((Val(G_SelectY) - DateTimePicker1.Value.Year) * 12 + Val(G_SelectM) - DateTimePicker1.Value.Month)
        ' When the month changes, ValueChanged has already reloaded. This call covers a dialog
        ' that left the month unchanged.
        DoDyspDataDmd()
    End Sub

    Private Sub DmdContToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DmdContToolStripMenuItem.Click
        FrmDmdCont.ShowDialog()
    End Sub

    Private Sub InvToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InvToolStripMenuItem.Click
        FrmMasInv.ShowDialog()
    End Sub

    Private Sub SetGlaphToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetGlaphToolStripMenuItem.Click
        FrmGlaphSetting.ShowDialog()
    End Sub

    ''' <summary>
    ''' 選択中の月のデマンド一覧を Template\Template.xls から OutPut フォルダへ出力する。
    ''' </summary>
    Private Sub OutExcelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OutExcelToolStripMenuItem.Click
        sTemplateDir = My.Application.Info.DirectoryPath & "\Template"
        sOutputDir = My.Application.Info.DirectoryPath & "\OutPut"
        ' CreateDirectory does nothing when OutPut already exists.
        System.IO.Directory.CreateDirectory(sOutputDir)
        DoExcelFileNameInit2()
        G_ShiteiType = 1 '指定月のデータ
        G_ShiteiNo = 1
        ' A negative result from DoDMRead means the month has no data, and nothing is exported.
        If DoDMRead() < 0 Then
            MsgBox("指定のデータは見つかりません")
            Exit Sub
        End If
        ReadExcel2()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

#Region "デマンド装置との通信"
    ''' <summary>
    ''' 通信設定: PROTOCOL.INI [COMSELECT] COM_TCP=1 で TCP/IP、それ以外は RS232C。
    ''' </summary>
    Private Sub DoCOM_Init()
        DoReadCommSelect()
        G_SendIP = G_TCP_IPADR
        G_SendPortNo = G_TCP_PORTNO
        Me.tmrComm.Enabled = True
    End Sub

    ''' <summary>
    ''' コマンドを STX+コマンド+ETX で送る。送れないときは応答待ちがタイムアウトになる。
    ''' </summary>
    Sub DoSendBeOneCommand(ByVal strCmd As String)
        ' Sending and receiving both use Encoding.Default, so the bytes match on both sides.
        Dim byteSend() As Byte = System.Text.Encoding.Default.GetBytes(Chr(2) & strCmd & Chr(3))

        ' Receive state is cleared before the frame goes out, so the reply is not mixed with
        ' earlier data.
        ModBeOne.DoResetFlagEtc()
        Try
            If G_TCP Then
                If objTcpClient Is Nothing Then
                    ' A refused connection throws here, and the Catch block logs it.
                    objTcpClient = New TcpClient(G_SendIP, G_SendPortNo)
                End If
                objTcpClient.GetStream().Write(byteSend, 0, byteSend.Length)
            Else
                If Not SerialPort1.IsOpen Then
                    SerialPort1.PortName = G_RS_Com
                    ' The baud rate is the first field of G_RS_Disc. A non-numeric field gives 0.
                    SerialPort1.BaudRate = Val(KspGetField(1, G_RS_Disc))
                    SerialPort1.Open()
                End If
                SerialPort1.Write(byteSend, 0, byteSend.Length)
            End If
            KSPWrite_Logging(G_MyLOGLevelNow, 4, "SEND:" & strCmd)
        Catch ex As Exception
            ' Any send error drops the TCP client. An open serial port is left open.
            DoTCPClose()
            KSPWrite_Logging(G_MyLOGLevelNow, 5, "SEND:" & strCmd & ":" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' 受信ポーリング: 届いた文字を1文字ずつ ModBeOne.DoRcv1Proc に渡す。
    ''' </summary>
    Private Sub tmrComm_Tick(sender As Object, e As EventArgs) Handles tmrComm.Tick
        ' Each read takes at most 256 bytes.
        Dim RecvByte(255) As Byte
        Dim intRead As Integer

        Try
            Do
                ' intRead is reset on every pass, so a pass that reads nothing decodes an empty
                ' string and ends the loop.
                intRead = 0
                If G_TCP Then
                    If objTcpClient IsNot Nothing AndAlso objTcpClient.GetStream().DataAvailable Then
                        intRead = objTcpClient.GetStream().Read(RecvByte, 0, RecvByte.Length)
                    End If
                ElseIf SerialPort1.IsOpen AndAlso SerialPort1.BytesToRead > 0 Then
                    intRead = SerialPort1.Read(RecvByte, 0, RecvByte.Length)
                End If
                For Each c As Char In System.Text.Encoding.Default.GetString(RecvByte, 0, intRead)
                    ModBeOne.DoRcv1Proc(c)
                Next
            Loop While intRead > 0
        Catch ex As Exception
            ' A read error closes the TCP client, so the next send reconnects.
            DoTCPClose()
            KSPWrite_Logging(G_MyLOGLevelNow, 5, ex.Message)
        End Try
    End Sub

    Private Sub DoTCPClose()
        If objTcpClient IsNot Nothing Then
            objTcpClient.Close()
            objTcpClient = Nothing
        End If
    End Sub

    Private Sub FrmVelmelinDemandViewer_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The timer is stopped first, so no tick can read from the client while it is being
        ' closed.
        Me.tmrComm.Enabled = False
        DoTCPClose()
        If SerialPort1.IsOpen Then SerialPort1.Close()
    End Sub
#End Region

End Class
