' Handles communication, navigation and export for the eco data viewer form. Commands are framed
' and sent over TCP or RS-232C, chosen by ModBeOne.G_TCP. Replies reach ModBeOne.DoRcv1Proc one
' character at a time: serial bytes arrive through the DataReceived event, and TCP data is polled
' through a timer-and-textbox handshake. The tree view writes the selected level, name and number
' into ModVelmeLin globals and then re-runs the date selection. G_ReadTimeFlag is 2 while
' DoReadEcoFile runs, and DoCheckReadHaita refuses other work during that time. Option Compare
' Text makes string comparisons case-insensitive, so the "ECDAT" file-name check also accepts
' "ecdat".
Option Compare Text

Partial Public Class FrmVelmelinEcoDataViewer
    Inherits System.Windows.Forms.Form

    Private Sub メンテナンスToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles メンテナンスToolStripMenuItem.Click

        ' A read in progress (G_ReadTimeFlag = 2) blocks the maintenance dialog, because
        ' DoCheckReadHaita returns -1 then.
        If DoCheckReadHaita() < 0 Then
            Exit Sub
        End If

        ' ShowDialog does not dispose the form when it closes, so it is disposed here and each
        ' later opening starts from a fresh form.
        FrmMente.ShowDialog()

        FrmMente.Dispose()

    End Sub

    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged

    End Sub

    Private Sub TreeView1_Click(sender As Object, e As EventArgs) Handles TreeView1.Click

    End Sub

    ''' <summary>
    ''' Node text is built by DoInitTreeView as a two-digit number, a colon, then the name. For
    ''' example, "05:Pump" gives the name "Pump" (Substring(3) skips the "05:" prefix) and the
    ''' number 5 (Val of the first two characters).
    ''' </summary>
    Private Sub TreeView1_AfterSelect(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Dim Loc_selectTreeview As TreeNode
        Dim Loc_Val As Double

        Loc_selectTreeview = Me.TreeView1.SelectedNode
        ModVelmeLin.G_SelectLevel = Loc_selectTreeview.Level
        ' G_SelectNo stays 0 only for a node deeper than level 2, which reaches the debug message
        ' branch.
        ModVelmeLin.G_SelectNo = 0
        If ModVelmeLin.G_SelectLevel = 0 Then
            ModVelmeLin.G_SelectName = Loc_selectTreeview.Text
            ' The root node has no number prefix, so its whole text is the name and its number is
            ' fixed at 1.
            ModVelmeLin.G_SelectNo = 1
        ElseIf Loc_selectTreeview.Level = 1 Then
            ModVelmeLin.G_SelectName = Loc_selectTreeview.Text.Substring(3)
            Loc_Val = Val(Loc_selectTreeview.Text.Substring(0, 2))
            ' At level 1 the number is the group index that DoInitTreeView put in the prefix.
            ModVelmeLin.G_SelectNo = Loc_Val
        ElseIf Loc_selectTreeview.Level = 2 Then
            ModVelmeLin.G_SelectName = Loc_selectTreeview.Text.Substring(3)
            Loc_Val = Val(Loc_selectTreeview.Text.Substring(0, 2))
            ' At level 2 the number is the channel number taken from G_GroupCh, not the child's
            ' position under its group.
            ModVelmeLin.G_SelectNo = Loc_Val
        Else
            MsgBox("選択されているノード[" + Loc_selectTreeview.Text + "] Lv[" + _
                    Loc_selectTreeview.Level.ToString + "]", MsgBoxStyle.OkOnly, "KFDEBUG")
        End If

        ' A new selection redraws the data only while the date button is enabled; otherwise just
        ' the globals change.
        If Me.BtnDateSelect.Enabled = True Then
            Me.BtnDateSelect.PerformClick()
        End If


    End Sub

    ''' <summary>
    ''' Rebuilds the tree from ModVelmeLin globals and resets the selection to the root, as if the
    ''' root had been clicked.
    ''' </summary>
    Private Sub DoInitTreeView()
        Dim i As Integer
        Dim strRootName As String
        Dim strChname As String

        Dim Loc_NodeRoot As TreeNode
        Dim Loc_NodeGrp As TreeNode
        Dim igNo As Integer
        Dim Loc_Line As String
        Dim Loc_LineNo As String

        Loc_LineNo = ""
        Loc_Line = ""

        TreeView1.BackColor = ModVelmeLin.G_bBackColorTreeView
        TreeView1.Nodes.Clear()

        i = 1
        ' The single root node is named after the location of the current multi-group number.
        strRootName = ModMultiGRP.DoMultiGRP_RetLocName(ModMultiGRP.G_CurrentGRPNo)
        Loc_Line = strRootName
        TreeView1.Nodes.Add(Loc_Line)

        ModVelmeLin.G_SelectLevel = 0
        ModVelmeLin.G_SelectName = strRootName
        ModVelmeLin.G_SelectNo = 1

        Loc_NodeRoot = TreeView1.Nodes(i - 1)

        ' Groups are read from index 1 upward, and the first empty group name ends the list, so
        ' later entries are never shown.
        For igNo = 1 To 99
            If ModVelmeLin.G_GroupName(igNo) = "" Then
                Exit For
            End If
            Loc_LineNo = igNo.ToString("00") + ":"
            Loc_Line = Loc_LineNo + ModVelmeLin.G_GroupName(igNo)
            Loc_NodeRoot.Nodes.Add(Loc_Line)

            ' The group node is fetched by position igNo - 1, which matches because groups are
            ' added in order with no gaps.
            Loc_NodeGrp = TreeView1.Nodes(i - 1).Nodes(igNo - 1)
            For j As Integer = 1 To 99

                ' Each group's channel list in G_GroupCh holds channel numbers, and the name is
                ' looked up through that number. The first channel whose name is empty ends that
                ' group.
                strChname = ModVelmeLin.G_ChName(ModVelmeLin.G_GroupCh(igNo, j))

                If strChname = "" Then
                    Exit For
                End If
                Loc_LineNo = ModVelmeLin.G_GroupCh(igNo, j).ToString("00") + ":"
                Loc_Line = Loc_LineNo + ModVelmeLin.G_ChName(ModVelmeLin.G_GroupCh(igNo, j))
                Loc_NodeGrp.Nodes.Add(Loc_Line)

            Next
        Next


        TreeView1.Refresh()


    End Sub

    ''' <summary>
    ''' Every 500 ms the timer writes a marker into txtEventComm, and its TextChanged handler then
    ''' runs the TCP receive on the UI thread. If the text is still non-empty, the previous round
    ''' has not finished and this tick is skipped.
    ''' </summary>
    Private Sub tmrComm_Tick(sender As Object, e As EventArgs) Handles tmrComm.Tick
        If Me.txtEventComm.Text <> "" Then
            Exit Sub
        End If
        Me.txtEventComm.Text = "#COMMEVENT#"
        Exit Sub

    End Sub

    ''' <summary>
    ''' Clearing the text at the end raises TextChanged again with "", which returns at once. Any
    ''' text other than the marker is wiped without receiving.
    ''' </summary>
    Private Sub txtEventComm_TextChanged(sender As Object, e As EventArgs) Handles txtEventComm.TextChanged
        If Me.txtEventComm.Text = "" Then
            Exit Sub
        End If

        If Me.txtEventComm.Text <> "#COMMEVENT#" Then
            Me.txtEventComm.Text = ""
            Exit Sub
        End If

        DoTCP_DataReceive()

        Me.txtEventComm.Text = ""


    End Sub

    ''' <summary>
    ''' Resets the TCP state and loads the protocol settings before the first send. The connection
    ''' itself opens lazily in DoSendTCP.
    ''' </summary>
    Private Sub DoCOM_Init()
        ModBeOne.G_TCPOpenFlag = 0
        DoReadProtocolComSetting()
        ModBeOne.G_SendIP = ModVelmeLin.G_TCP_IPADR
        ModBeOne.G_SendPortNo = ModVelmeLin.G_TCP_PORTNO
        ' The 500 ms interval sets how often incoming TCP data is polled.
        Me.tmrComm.Interval = 500
        Me.tmrComm.Enabled = True
    End Sub

    Sub DoSendBeOneCommand(ByVal strCmd As String)
        ' Frames the command between STX (Chr(2)) and ETX (Chr(3)). For example, "ABC" becomes
        ' <2>ABC<3>.
        DoSendBeOneCommandCommon(Chr(2) + strCmd + Chr(3))
    End Sub
    Sub DoSendBeOneCommandFF(ByVal strCmd As String)
        ' Same framing, with a 0xFF character put before the STX.
        DoSendBeOneCommandCommon(Chr(&HFF) + Chr(2) + strCmd + Chr(3))
    End Sub

    Private Sub DoSendBeOneCommandCommon(ByVal strCmd As String)
        Dim COMOPEN_FLAG As Integer
        Dim Loc_retry As Integer

        DoDispSendRecvText(strCmd)
        ' Receive flags are reset before sending, so a reply is matched to this command.
        ModBeOne.DoResetFlagEtc()

        ' With a retry count of 1, the loop runs once, so a failed TCP send is not repeated here.
        Loc_retry = 1

        If ModBeOne.G_TCP = True Then
            COMOPEN_FLAG = -1

            Do While (COMOPEN_FLAG <> 0) And (Loc_retry > 0)
                COMOPEN_FLAG = DoSendTCP(strCmd)
                Loc_retry = Loc_retry - 1
            Loop
        Else
            DoSendRS232C(strCmd)
        End If

    End Sub

    ''' <summary>
    ''' Every byte read is handled on its own. It goes into Loc_lByte, is copied out, the list is
    ''' cleared, and the byte is converted from G_encSjis to G_encUni and decoded. Only then is the
    ''' result passed to DoRcv1Proc, so Loc_lByte never holds more than one byte between iterations.
    ''' </summary>
    Private Sub SerialPort1_DataReceived(sender As Object, e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived
        Dim intLen As Integer
        Dim k As Integer
        Dim m As Integer
        Dim Loc_buff() As Byte
        Dim Loc_SendBuff() As Byte
        Dim Loc_bySend() As Byte

        intLen = SerialPort1.BytesToRead

        ' BytesToRead gives the count waiting at this moment, and exactly that many bytes are
        ' read.
        ReDim Loc_buff(0 To intLen - 1)

        SerialPort1.Read(Loc_buff, 0, intLen)
        For k = 0 To Loc_buff.Length - 1
            Loc_lByte.Add(Loc_buff(k))

            ReDim Loc_bySend(0 To Loc_lByte.Count - 1)

            For m = 0 To Loc_lByte.Count - 1
                Loc_bySend(m) = Loc_lByte(m)
            Next
            Loc_lByte.Clear()

            ' 送られてきた場合に読み取れない文字がある場合
            ' 原因は送られてきたデータが2バイトコード(UNICODE)のため
            ' かならず、シリアルポート設定時に取得したencUNIを使用する
            Loc_SendBuff = System.Text.Encoding.Convert(G_encSjis, G_encUni, Loc_bySend)
            Loc_Rcv = G_encUni.GetString(Loc_SendBuff)

            ModBeOne.DoRcv1Proc(Loc_Rcv)
        Next k
    End Sub

    ''' <summary>
    ''' Opens the serial port with the port name from G_RS_Com and the baud rate from the first
    ''' field of G_RS_Disc, fixed at 8 data bits, parity 0 and 1 stop bit. Open failures are logged,
    ''' not raised.
    ''' </summary>
    Private Sub DoRSOpen()
        Dim Index As Integer
        Dim oneBaud As String
        Dim Loc_BPS As Long

        ' A port name needs at least four characters, such as "COM1". A shorter one is logged and
        ' the open is skipped.
        If ModVelmeLin.G_RS_Com.Length < 4 Then
            Logging.KSPWrite_Logging(Logging.G_MyLOGLevelNow, 2, _
                "Can't open RS: COMMDESC[" + ModVelmeLin.G_RS_Com + "]")
            Exit Sub
        End If

        Index = 1

        oneBaud = KspGetField(Index, ModVelmeLin.G_RS_Disc)
        ' Val gives 0 when the first field is not numeric.
        Loc_BPS = Val(oneBaud)

        G_ConnectRS232C_Port = ModVelmeLin.G_RS_Com
        G_RS232CBaudRate = Loc_BPS
        G_RS232CDataBits = 8
        G_RS232CParity = 0
        G_RS232CStopBits = 1
        Try
            Me.SerialPort1.PortName = G_ConnectRS232C_Port
            Me.SerialPort1.BaudRate = G_RS232CBaudRate
            Me.SerialPort1.DataBits = G_RS232CDataBits
            Me.SerialPort1.Parity = G_RS232CParity
            Me.SerialPort1.StopBits = G_RS232CStopBits
            ' The settings are assigned before this check; an already open port is left open and
            ' only a warning is logged.
            If Me.SerialPort1.IsOpen = True Then
                Logging.KSPWrite_Logging(Logging.G_MyLOGLevelNow, 2, _
                    "Warning:RS has been opened: COMMDESC[" + ModVelmeLin.G_RS_Com + "]")
                Exit Sub
            End If
            Me.SerialPort1.Open()
        Catch ex As Exception
            Logging.KSPWrite_Logging(Logging.G_MyLOGLevelNow, 2, _
                "Open err RS: COMMDESC[" + ModVelmeLin.G_RS_Com + "]:" + ex.Message)
            Exit Sub
        End Try

    End Sub
    Private Sub DoRSClose()
        If Me.SerialPort1.IsOpen = False Then
            Exit Sub
        End If

        Me.SerialPort1.Close()

    End Sub
    ''' <summary>
    ''' シリアル通信データ送信
    ''' </summary>
    ''' <param name="buff">
    '''  送信データ
    ''' </param>
    ''' <remarks></remarks>
    Private Sub DoSendRS232C(buff As String)
        Dim byteSend() As Byte
        Dim Loc_StBuff As String

        ' The port is opened on first use, so callers need not call DoRSOpen first.
        If Me.SerialPort1.IsOpen = False Then
            Call DoRSOpen()
        End If

        ' Loc_Rcv is cleared before each send, so text left from a previous exchange is dropped.
        Loc_Rcv = ""
        Logging.KSPWrite_Logging(Logging.G_MyLOGLevelNow, 4, "SEND(RS232C):" + buff)

        Try
            ' The command is encoded with G_encSjis, the same encoding the receive handler
            ' converts from.
            byteSend = G_encSjis.GetBytes(buff)

            Me.SerialPort1.Write(byteSend, 0, byteSend.Length)
        Catch ex As Exception
            Loc_StBuff = "DoSendRS232C:Err:" + ex.Message
            Call DoDispText(Loc_StBuff)

            Exit Sub
        End Try

        Exit Sub

    End Sub


    ''' <summary>
    ''' A new TcpClient is created on every call. G_TCPOpenFlag becomes 1 only after Connect
    ''' succeeds, and a failure leaves it at 0 without any message.
    ''' </summary>
    Private Sub DoTCPOpen()

        Try
            objTcpClient = New System.Net.Sockets.TcpClient
            objTcpClient.Connect(ModBeOne.G_SendIP, ModBeOne.G_SendPortNo)
            ModBeOne.G_TCPOpenFlag = 1
            Me.tmrComm.Enabled = True
        Catch ex As Exception
            ModBeOne.G_TCPOpenFlag = 0
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Stops the polling timer before closing, so no tick runs a receive on a closed client.
    ''' </summary>
    Private Sub DoTCPClose()
        Me.tmrComm.Enabled = False
        objTcpClient.Close()
        ModBeOne.G_TCPOpenFlag = 0

    End Sub

    ''' <summary>
    ''' Reads in 256-byte chunks while data is waiting, decoding with Encoding.Default, then feeds
    ''' the text to DoRcv1Proc one character at a time, as the serial path does.
    ''' </summary>
    Private Sub DoTCP_DataReceive()
        Dim RecvByte() As Byte = New [Byte](255) {}

        Dim intLoop As Integer
        Dim intRead As Integer

        Dim strRecvData As String = Nothing

        ' The flag is set only in DoTCPOpen, which DoSendTCP calls just before assigning
        ' objNetStream. Receiving therefore relies on a send having opened the stream first.
        If G_TCPOpenFlag = 0 Then
            Exit Sub
        End If

        Try
            Do While True
                If objNetStream.DataAvailable Then
                    intRead = objNetStream.Read(RecvByte, 0, RecvByte.Length)
                    strRecvData += System.Text.Encoding.Default.GetString( _
                                    RecvByte, 0, intRead)
                Else
                    ' When the stream's read timeout is non-zero, the loop ends as soon as nothing
                    ' more is waiting. When it is 0, the loop keeps polling with DoDoEvents until
                    ' at least some data has arrived.
                    If (objNetStream.ReadTimeout = 0) Then
                        If Not strRecvData Is Nothing Then
                            Call DoDispText("Recv:[" + strRecvData + "]")
                            Exit Do
                        End If
                    Else
                        Exit Do
                    End If
                End If
                Call DoDoEvents()
            Loop
        Catch ex As Exception
            ' Any stream error closes the connection, which also stops the timer, and is logged.
            ' Text already gathered is still processed below.
            Call DoTCPClose()
            Logging.KSPWrite_Logging(Logging.G_MyLOGLevelNow, 5, ex.Message)
        End Try

        If Not strRecvData = "" Then
            For intLoop = 1 To (strRecvData.Length)
                ModBeOne.DoRcv1Proc(Mid(strRecvData, intLoop, 1))
            Next
        End If

        Exit Sub

    End Sub

    ''' <summary>
    ''' Returns 0 when the write succeeds and -1 when it fails. A closed connection is opened first.
    ''' If that open failed, GetStream throws and the failure path below is taken.
    ''' </summary>
    Private Function DoSendTCP(buff As String) As Integer
        Dim RetFlag As Integer

        If G_TCPOpenFlag = 0 Then
            Call DoTCPOpen()
            Call DoDoEvents()
        End If
        Dim writeBytes As Byte()

        RetFlag = 0

        Logging.KSPWrite_Logging(Logging.G_MyLOGLevelNow, 4, "SEND(TCP):" + buff)

        Try
            ' objNetStream is refreshed on every send, and DoTCP_DataReceive reads from this
            ' stream.
            objNetStream = objTcpClient.GetStream
            writeBytes = System.Text.Encoding.Default.GetBytes(buff)
            Call DoDispText("Send:[" + buff + "]")
            objNetStream.Write(writeBytes, 0, writeBytes.Length)
        Catch ex As Exception
            MsgBox(ex.Message)
            ' After a failure the connection is closed, so the next send opens a new one.
            Call DoTCPClose()
            Logging.KSPWrite_Logging(Logging.G_MyLOGLevelNow, 5, ex.Message)
            RetFlag = -1
        End Try

        DoSendTCP = RetFlag

    End Function

    Sub DoDispText(ByVal sMsg As String)
    End Sub

    ''' <summary>
    ''' Makes control characters visible before display and logging. Each character below 32 becomes
    ''' its hex code in angle brackets, with no leading zero. For example, Chr(2) + "ABC" + Chr(3)
    ''' shows as &lt;2&gt;ABC&lt;3&gt;, while the 0xFF prefix (255) is kept as is.
    ''' </summary>
    Public Sub DoDispSendRecvText(sMsg1 As String)
        Dim strDisp As String
        Dim i As Long
        Dim chAscii As Integer
        Dim Loc_sMsg As String

        strDisp = ""

        For i = 1 To sMsg1.Length
            chAscii = AscW(Mid(sMsg1, i, 1))
            If chAscii < 32 Then
                strDisp = strDisp + "<" + Hex(chAscii) + ">"
            Else
                strDisp = strDisp + Mid(sMsg1, i, 1)
            End If
        Next i

        Loc_sMsg = strDisp
        Call DoDispText(Loc_sMsg)
        Logging.KSPWrite_Logging(Logging.G_MyLOGLevelNow, 4, strDisp)

    End Sub


    ''' <summary>
    ''' Clears the summary labels and grid first. It then rebuilds the G_EcoDysp globals through
    ''' DoEcDataInit and DoMakeEcDyspData and copies them to the screen.
    ''' </summary>
    Private Sub DoDyspDataEco()
        Dim Loc_dgRow As DataGridViewRow
        Dim i As Integer

        Me.lblShouhiVal.Text = ""
        Me.lblSeigyoVal.Text = ""
        Me.lblSeigyoRitu.Text = ""
        Me.lblKadouTime.Text = ""
        Me.lblSeigyoTime.Text = ""
        Me.lblTeishiTime.Text = ""
        Me.grEcoData.Rows.Clear()

        DoEcDataInit()
        Call DoMakeEcDyspData()

        ' Only the two value labels go through Val and DoCalcRound; the rate and time labels show
        ' the global strings unchanged.
        Me.lblShouhiVal.Text = DoCalcRound(Val(G_EcoDyspShouhiVal))
        Me.lblSeigyoVal.Text = DoCalcRound(Val(G_EcoDyspSeigyoVal))
        Me.lblSeigyoRitu.Text = G_EcoDyspSeigyoRitu
        Me.lblKadouTime.Text = G_EcoDyspKadouTime
        Me.lblSeigyoTime.Text = G_EcoDyspSeigyoTime
        Me.lblTeishiTime.Text = G_EcoDyspTeishiTime

        Try

            ' Rows 1 to 99 are scanned. An empty first column skips that row with Continue For, so
            ' gaps are allowed. Each row fills seven cells, and an error is logged while the rows
            ' already added stay.
            For i = 1 To 99
                If G_EcoDyspgrEcoData(i, 1) = "" Then
                    Continue For
                End If

                Loc_dgRow = New DataGridViewRow()
                Loc_dgRow.CreateCells(Me.grEcoData)

                With Loc_dgRow
                    .Cells(0).Value = G_EcoDyspgrEcoData(i, 1)
                    .Cells(1).Value = G_EcoDyspgrEcoData(i, 2)
                    .Cells(2).Value = G_EcoDyspgrEcoData(i, 3)
                    .Cells(3).Value = G_EcoDyspgrEcoData(i, 4)
                    .Cells(4).Value = G_EcoDyspgrEcoData(i, 5)
                    .Cells(5).Value = G_EcoDyspgrEcoData(i, 6)
                    .Cells(6).Value = G_EcoDyspgrEcoData(i, 7)
                End With

                Me.grEcoData.Rows.Add(Loc_dgRow)
            Next


        Catch ex As Exception
            Logging.KSPWrite_Logging(1, 2, "DoDyspDataEco:" + ex.Message)
        End Try


    End Sub
    ''' <summary>
    ''' The graph type from clGlaph selects which data to build, and the status label names the data
    ''' being read. DoDoEvents lets the label repaint before the long build starts.
    ''' </summary>
    Private Sub DoReadEcoFile()
        Dim Loc_GraphType As Integer
        Loc_GraphType = clGlaph.DoGetGraphType

        ' Flag 2 marks the read as in progress for DoCheckReadHaita, and 3 marks it as finished.
        G_ReadTimeFlag = 2

        If Loc_GraphType = 1 Then
            Me.Stlbl1.Text = "週データ読込中"
            DoDoEvents()
            clGlaph.DoMakeEcoGlaphDataWeek()
        ElseIf Loc_GraphType = 2 Then
            Me.Stlbl1.Text = "月データ読込中"
            DoDoEvents()
            clGlaph.DoMakeEcoGlaphDataMonth()
        ElseIf Loc_GraphType = 3 Then
            Me.Stlbl1.Text = "年データ読込中"
            DoDoEvents()
            clGlaph.DoMakeEcoGlaphDataYear()
        ElseIf Loc_GraphType = 4 Then
            Me.Stlbl1.Text = "比較データ読込中"
            DoDoEvents()
            ' The comparison view builds both this month's data and the same month of the previous
            ' year.
            clGlaph.DoMakeEcoGlaphDataMonth()
            clGlaph.DoMakeEcoGlaphDataLastYearMonth()
        ElseIf Loc_GraphType = 5 Then
            Me.Stlbl1.Text = "温度データ読込中"
            ' Temperature data is read again only when the selected year differs from the year
            ' last read, G_ReadTempY.
            If Val(ModVelmeLin.G_SelectY) <> G_ReadTempY Then
                Call ModVelmeLin.DoTempRead()
            End If
            DoDoEvents()

            Call clGlaph.DoMakeEcoGlaphDataTemp()
        ElseIf Loc_GraphType = 6 Then
            Me.Stlbl1.Text = "月比較データ読込中"
            DoDoEvents()

            Call clGlaph.DoMakeEcoGraphDataMonthCompare(G_SelectY, G_SelectM)
        Else
            Me.Stlbl1.Text = "一日データ読込中"
            DoDoEvents()
            ' For the one-day view, G_Use30 = 1 picks DoMakeEcoGraphData2 instead of
            ' DoMakeEcoGraphData.
            If G_Use30 = 1 Then
                clGlaph.DoMakeEcoGraphData2()
            Else
                clGlaph.DoMakeEcoGraphData()
            End If
        End If
        Me.Stlbl1.Text = ""
        G_ReadTimeFlag = 3

    End Sub

    Private Sub DoReadWebFile()
        Dim myOf As OpenFileDialog

        myOf = Me.OpenFileDialog1

        With myOf
            .Title = "外部データの選択"
            .FileName = ""
            .FilterIndex = 1
            .Filter = _
                "テキストファイル(*.TXT)|*.TXT"
            .InitialDirectory = DoRetDMDParentFolder()
            'ダイアログを表示する
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Only files whose names start with ECDAT, in any letter case, are imported. For
                ' example, "ecdat01.txt" passes.
                If System.IO.Path.GetFileName(.FileName).Substring(0, 5) = "ECDAT" Then
                    Me.Stlbl1.Text = .FileName
                    Call FrmPopUp.Show()

                    Call DoReadWebEcoDataFile(.FileName)
                    ' The imported file is loaded first, then ModVelmeLin.DoECRead runs, and only
                    ' then is the display rebuilt.
                    ModVelmeLin.DoECRead()

                    Call FrmPopUp.Close()

                Else
                    MsgBox("ECDATファイルを選択してください。")
                    Exit Sub
                End If
            End If
        End With

        Me.PictureBox1.Refresh()
        DoDyspDataEco()
    End Sub

    ''' <summary>
    ''' 画面の内容をJPGファイルに保存する
    ''' </summary>
    ''' <remarks></remarks>
    Private Function DoSaveMyScreen() As Integer
        Dim RetFlag As Integer
        Dim AppPathName As String

        RetFlag = -1

        AppPathName = System.IO.Directory.GetCurrentDirectory()

        Dim Loc_AppDir As String
        Dim Loc_FileName As String
        Dim Loc_FileExt As String
        Dim Loc_Filter As String
        Dim Loc_SavePath As String

        Dim Loc_img As Bitmap
        Dim Loc_msg As String

        Loc_AppDir = KSPMyAppDir()
        Loc_FileName = KSPToday2() + KSPTime() + C_PIC_DEFAULTFILENAME
        Loc_FileExt = C_FILEEXT
        Loc_Filter = C_FILTER
        Loc_SavePath = DoShowSaveDialog(Loc_AppDir, Loc_FileName, Loc_FileExt, Loc_Filter)
        ' An empty path from the save dialog means the user cancelled.
        If Loc_SavePath.Length < 1 Then
            ' The working directory is restored on every exit path, so a change made while
            ' choosing the file does not last.
            System.Environment.CurrentDirectory = AppPathName
            Return RetFlag
        End If

        Try
            'Bitmapオブジェクトを作成する
            Loc_img = New System.Drawing.Bitmap(Me.Width, Me.Height)
            Me.DrawToBitmap(Loc_img, New System.Drawing.Rectangle(0, 0, Me.Width, Me.Height))
            Loc_img.Save(Loc_SavePath, System.Drawing.Imaging.ImageFormat.Jpeg)
            Loc_img.Dispose()
            Loc_msg = Loc_SavePath + _
                     vbNewLine + "の保存が完了しました。"
            MsgBox(Loc_msg, MsgBoxStyle.OkOnly, "JPGファイルの保存")
            RetFlag = 0
        Catch ex As Exception
            If Loc_img IsNot Nothing Then Loc_img.Dispose()
            Loc_msg = "ファイル(" + Loc_SavePath + ")への保存が失敗しました。" + _
                      vbNewLine + _
                      ex.Message
            MsgBox(Loc_msg, MsgBoxStyle.Critical, "JPGファイルの保存")
            RetFlag = -1
        End Try

        System.Environment.CurrentDirectory = AppPathName
        Return RetFlag


    End Function
    ''' <summary>
    ''' プライマリ画面全体をJPGファイルに保存する
    ''' </summary>
    ''' <remarks></remarks>
    Private Function DoSaveScreen() As Integer
        Dim RetFlag As Integer
        Dim AppPathName As String

        RetFlag = -1

        AppPathName = System.IO.Directory.GetCurrentDirectory()

        Dim Loc_AppDir As String
        Dim Loc_FileName As String
        Dim Loc_FileExt As String
        Dim Loc_Filter As String

        Dim Loc_SavePath As String

        Dim Loc_img As Bitmap
        Dim Loc_gr As Graphics
        Dim Loc_msg As String

        Loc_AppDir = KSPMyAppDir()
        Loc_FileName = KSPToday2() + KSPTime() + C_PIC_DEFAULTFILENAME
        Loc_FileExt = C_FILEEXT
        Loc_Filter = C_FILTER
        Loc_SavePath = DoShowSaveDialog(Loc_AppDir, Loc_FileName, Loc_FileExt, Loc_Filter)
        If Loc_SavePath.Length < 1 Then
            System.Environment.CurrentDirectory = AppPathName
            Return RetFlag
        End If

        Try

            Loc_img = New System.Drawing.Bitmap(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width, _
            System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height)
            Loc_gr = System.Drawing.Graphics.FromImage(Loc_img)
            Loc_gr.CopyFromScreen(New System.Drawing.Point(0, 0), New System.Drawing.Point(0, 0), Loc_img.Size)
            Loc_gr.Dispose()
            Loc_img.Save(Loc_SavePath, System.Drawing.Imaging.ImageFormat.Jpeg)
            Loc_img.Dispose()

            Loc_msg = Loc_SavePath + _
                     vbNewLine + "の保存が完了しました。"
            MsgBox(Loc_msg, MsgBoxStyle.OkOnly, "JPGファイルの保存")
            RetFlag = 0
        Catch ex As Exception
            If Loc_gr IsNot Nothing Then Loc_gr.Dispose()
            If Loc_img IsNot Nothing Then Loc_img.Dispose()
            Loc_msg = "ファイル(" + Loc_SavePath + ")への保存が失敗しました。" + _
                      vbNewLine + _
                      ex.Message
            MsgBox(Loc_msg, MsgBoxStyle.Critical, "JPGファイルの保存")
            RetFlag = -1
        End Try


        System.Environment.CurrentDirectory = AppPathName

        Return RetFlag


    End Function

    ''' <summary>
    ''' 表示中のグラフをJPEGファイルに保存する
    ''' </summary>
    ''' <remarks></remarks>
    Public Function DoSavePICFile() As Integer
        Dim Loc_Retval As Integer
        Dim AppPathName As String

        Loc_Retval = -1

        AppPathName = System.IO.Directory.GetCurrentDirectory()

        Dim Loc_AppDir As String
        Dim Loc_FileName As String
        Dim Loc_FileExt As String
        Dim Loc_Filter As String
        Dim Loc_SavePath As String
        Loc_AppDir = KSPMyAppDir()
        Loc_FileName = KSPToday2() + KSPTime() + C_PIC_DEFAULTFILENAME
        Loc_FileExt = C_FILEEXT
        Loc_Filter = C_FILTER

        Dim Loc_msg As String
        Loc_SavePath = DoShowSaveDialog(Loc_AppDir, Loc_FileName, Loc_FileExt, Loc_Filter)
        If Loc_SavePath.Length < 1 Then
            System.Environment.CurrentDirectory = AppPathName
            Return Loc_Retval
        End If

        Try
            'ピクチャボックスの画像をファイルに保存する
            Using Loc_bmp As New Bitmap(PictureBox1.Width, PictureBox1.Height)
                PictureBox1.DrawToBitmap(Loc_bmp, PictureBox1.ClientRectangle)
                Loc_bmp.Save(Loc_SavePath, System.Drawing.Imaging.ImageFormat.Jpeg)
            End Using
            Loc_msg = Loc_SavePath + _
                     vbNewLine + "の保存が完了しました。"
            MsgBox(Loc_msg, MsgBoxStyle.OkOnly, "JPGファイルの保存")
            Loc_Retval = 0
        Catch ex As Exception
            Loc_msg = "ファイル(" + Loc_SavePath + ")への保存が失敗しました。" + _
                      vbNewLine + _
                      ex.Message
            MsgBox(Loc_msg, MsgBoxStyle.Critical, "JPGファイルの保存")
            Loc_Retval = -1
        End Try

        System.Environment.CurrentDirectory = AppPathName

        Return Loc_Retval

    End Function

    ''' <summary>
    ''' The previous and next buttons are shown for types 0, 2 and 6 and hidden for all others.
    ''' Visibility is chosen from Loc_MyDispGraphType, while the argument is passed on to clGlaph.
    ''' </summary>
    Private Sub DoSetGraphType(intMyDispGraphType As Integer)
        Select Case Loc_MyDispGraphType
            Case 0
                Me.btnFormer.Visible = True
                Me.btnNext.Visible = True

            Case 2
                Me.btnFormer.Visible = True
                Me.btnNext.Visible = True
            Case 6
                Me.btnFormer.Visible = True
                Me.btnNext.Visible = True
            Case 1, 3, 5
                Me.btnFormer.Visible = False
                Me.btnNext.Visible = False
            Case Else
                Me.btnFormer.Visible = False
                Me.btnNext.Visible = False

        End Select

        Call clGlaph.DoSetGraphType(intMyDispGraphType)


    End Sub

    ''' <summary>
    ''' Builds the selected date from G_SelectY, G_SelectM and G_SelectD joined with "/". If they do
    ''' not form a valid date, the current date and time is returned instead.
    ''' </summary>
    Private Function DoGetMyDate() As Date

        Try
            DoGetMyDate = CDate(G_SelectY + "/" + G_SelectM + "/" + G_SelectD)
        Catch ex As Exception
            DoGetMyDate = Now
        End Try
    End Function

    ''' <summary>
    ''' Returns -1 and tells the user to wait while G_ReadTimeFlag is 2; returns 0 in every other
    ''' state, including before any read.
    ''' </summary>
    Private Function DoCheckReadHaita() As Integer
        If G_ReadTimeFlag <> 2 Then
            Return 0
        End If

        MsgBox("データ読込中です。しばらくお待ちください。")
        Return -1
    End Function

End Class
