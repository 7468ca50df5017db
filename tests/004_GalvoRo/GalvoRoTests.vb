Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports GalvoRo
Imports Tests.Common

Namespace GalvoRoTests
    ''' <summary>
    ''' The start of 004 (FrmMain as My.Application starts it), run in a scratch folder that stands
    ''' for the program folder (G_MyPath) and the working folder of its "C:\..." data.
    ''' </summary>
    Public Class GalvoRoTests
        ''' <summary>An assembly that only says where it lies: the program folder of the run.</summary>
        Private Class FolderAssembly
            Inherits Assembly
            Private ReadOnly Loc_Location As String
            Public Sub New(sDir As String)
                Loc_Location = Path.Combine(sDir, "GalvoRo.exe")
            End Sub
            Public Overrides ReadOnly Property Location As String
                Get
                    Return Loc_Location
                End Get
            End Property
        End Class

        ''' <summary>
        ''' A scratch folder, taken as the folder GalvoRo.exe runs from (My.Application.Info) and
        ''' as the working folder.
        ''' </summary>
        Friend Shared Function Setup() As String
            Dim sDir = EnterTempDir()
            Dim app As Object = Global.GalvoRo.My.MyProject.Application
            Dim fInfo = GetType(ApplicationServices.ApplicationBase).GetFields(BindingFlags.NonPublic Or BindingFlags.Instance).
                First(Function(f) f.FieldType Is GetType(ApplicationServices.AssemblyInfo))
            fInfo.SetValue(app, New ApplicationServices.AssemblyInfo(New FolderAssembly(sDir)))
            ' this month's collection and mail are done: the start asks nothing (FrmConfirm)
            Dim sToday As String = Today.ToString("yyyyMMdd")
            File.WriteAllText(Path.Combine(sDir, "EVENT.ini"), "[AUTOUPDATE]" & vbCrLf & "LASTMONTHEXECDATE=" & sToday & vbCrLf & "MONTHLYMAILEXECDATE=" & sToday & vbCrLf)
            Return sDir
        End Function

        ''' <summary>
        ''' Answers the dialogs that open while the test thread waits in them: each tick hands every
        ''' open form but the main one to the answer, which records it and closes it or fills it in.
        ''' </summary>
        Private Shared Function StartAnswering(main As Form, seen As List(Of String), Optional answer As Action(Of Form) = Nothing) As Timer
            Dim tmr As New Timer With {.Interval = 150}
            AddHandler tmr.Tick, Sub()
                                     For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                         If f Is main OrElse f.IsDisposed OrElse Not f.Visible Then Continue For
                                         seen.Add(f.GetType().Name & ":" & f.Text)
                                         If answer IsNot Nothing AndAlso TypeOf f Is FrmIDPASS Then main.BeginInvoke(answer, f) Else f.Close()
                                     Next
                                 End Sub
            tmr.Start()
            Return tmr
        End Function

        <Fact>
        Public Sub StartUp_ReadsSettingsKeepsTrialAndAsksForIDPassword()
            Dim sDir = Setup()
            File.WriteAllText(Path.Combine(sDir, "ID.INI"), "[IDPASS]" & vbCrLf & "ID=user" & vbCrLf & "ID2=ID" & vbCrLf & "PASSWORD=pass" & vbCrLf)
            Dim seen As New List(Of String)
            Dim iTry As Integer = 0
            Using fr As New FrmMain
                Dim tmr = StartAnswering(fr, seen, Sub(f)
                                                       Dim fid = CType(f, FrmIDPASS)
                                                       iTry += 1
                                                       fid.txtUserID.Text = "user"
                                                       fid.txtPassword.Text = If(iTry = 1, "wrong", "pass")
                                                       fid.btnOK.PerformClick()
                                                   End Sub)
                Try
                    fr.Show()
                Finally
                    tmr.Stop()
                End Try
                ' the wrong password is refused with a message and asked again; the right one passes
                Assert.Contains("MessageBoxForm:認証", seen)
                Assert.Equal(2, iTry)
                Assert.Equal(1, ModIF.G_IF_SUBFORMRESULT)
                Assert.Equal(0, G_HaveLicense)
                Assert.StartsWith("GalvoRo Ver.2.18.0   【試用版】", fr.Text)
                Assert.Contains("LogLevel=5", File.ReadAllText(Path.Combine(sDir, GC_INIFILE)))
            End Using
        End Sub

        <Fact>
        Public Sub AutoConnect_StartedBeforeTheTrialsEndConnects_AfterItNothingConnects()
            ' GalvoRo.exe as its own process in a program folder of its own, under faketime, with
            ' [BASEINF] AUTOCONNECT=1 and the link to a listener of the test
            Dim runs As New List(Of Tuple(Of Net.Sockets.TcpListener, Process))
            Try
                For Each sDate In {"@2026-12-30 10:00:00", "@2027-01-05 10:00:00"}
                    Dim sDir = EnterTempDir()
                    For Each f In {"GalvoRo.exe", "GalvoRo.exe.config"}
                        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, f), Path.Combine(sDir, f))
                    Next
                    Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
                    l.Start()
                    File.WriteAllText(Path.Combine(sDir, GC_INIFILE_BASEINF), "[BASEINF]" & vbCrLf & "AUTOCONNECT=1" & vbCrLf)
                    File.WriteAllText(Path.Combine(sDir, "PROTOCOL.INI"), "[COMSELECT]" & vbCrLf & "COM_TCP=1" & vbCrLf & "[TCPIP]" & vbCrLf & "IPADR=127.0.0.1" & vbCrLf &
                                      "PORTNO=" & CType(l.LocalEndpoint, Net.IPEndPoint).Port & vbCrLf)
                    Dim prc As Process = Nothing
                    RunProgram(Path.Combine(sDir, "GalvoRo.exe"), "", 0, prc, sDate)
                    runs.Add(Tuple.Create(l, prc))
                Next
                ' both started together: once the first has connected, the second has had its time
                Assert.True(PumpUntil(Function() runs(0).Item1.Pending(), 60000))
                Threading.Thread.Sleep(5000)
                Assert.False(runs(1).Item1.Pending())
            Finally
                For Each r In runs
                    Process.Start("pkill", "-KILL -P " & r.Item2.Id).WaitForExit()   ' mono, the child of faketime
                    r.Item1.Stop()
                Next
            End Try
        End Sub

        <Fact>
        Public Sub MainWindow_ShowsToolbarAndPanels_EachMenuOpensItsScreen_ExitCloses()
            Setup()
            Dim seen As New List(Of String)
            Dim fr As New FrmMain
            fr.Show()
            PumpUntil(Function() Not fr.tmrOneTime.Enabled, 5000)
            Assert.True(fr.ToolStrip1.Visible AndAlso fr.ToolStrip1.Enabled AndAlso fr.pnl10Sec.Visible AndAlso fr.pnlKOKIsts.Visible AndAlso fr.picGraph.Visible)
            Assert.Same(fr.ContextMenuStrip1, fr.ContextMenuStrip)

            Dim items As New List(Of ToolStripItem)
            Dim addLeaves As Action(Of ToolStripItemCollection) = Nothing
            addLeaves = Sub(c)
                            For Each it As ToolStripItem In c
                                Dim dd = TryCast(it, ToolStripDropDownItem)
                                If Not it.Available OrElse TypeOf it Is ToolStripSeparator Then Continue For
                                If dd IsNot Nothing AndAlso dd.HasDropDownItems Then addLeaves(dd.DropDownItems) Else items.Add(it)
                            Next
                        End Sub
            addLeaves(fr.ToolStrip1.Items)
            addLeaves(fr.ContextMenuStrip1.Items)
            ' CH毎比較グラフ opens FrmEcoGraph, whose Chart Mono's DataVisualization does not implement
            Dim tmr = StartAnswering(fr, seen)
            Dim opensNothing As New List(Of String)
            Try
                For Each it In items.Where(Function(x) x IsNot fr.ToolStripButton1 AndAlso x IsNot fr.ToolStripButton2 AndAlso
                                               x IsNot fr.ToolStripButton3 AndAlso x IsNot fr.CH毎比較グラフToolStripMenuItem)
                    Dim n = seen.Count
                    it.PerformClick()
                    PumpUntil(Function() seen.Count > n, 1000)
                    If seen.Count = n Then opensNothing.Add(it.Text)
                Next
            Finally
                tmr.Stop()
            End Try
            Assert.Empty(opensNothing)
            Assert.True(items.Count > 40, items.Count.ToString)
            Assert.Contains(seen, Function(x) x.StartsWith("FrmMaintenance:"))

            fr.BtnExit.PerformClick()
            Assert.True(fr.IsDisposed OrElse Not fr.Visible)
        End Sub

        <Fact>
        Public Sub IDPassword_FirstTimeRegisters_MismatchRefused()
            Dim sDir = Setup()
            G_MyPath = sDir
            File.WriteAllText(Path.Combine(sDir, "ID.INI"), "[IDPASS]" & vbCrLf & "ID2=" & vbCrLf)
            Assert.Equal(1, ModIDPASS.DoIsNeedIDPASS())
            Dim seen As New List(Of String)
            Using fid As New FrmIDPASS
                Dim tmr = StartAnswering(fid, seen)
                fid.Show()
                fid.txtUserID.Text = "user"
                fid.txtPassword.Text = "pass"
                fid.txtPasswordConfirm.Text = "other"
                fid.btnOK.PerformClick()
                Assert.Equal({"MessageBoxForm:" & fid.Text}, seen)
                fid.txtPasswordConfirm.Text = "pass"
                fid.btnOK.PerformClick()
                tmr.Stop()
                Assert.True(fid.IsDisposed OrElse Not fid.Visible)
            End Using
            Assert.Equal(1, ModIF.G_IF_SUBFORMRESULT)
            Assert.Equal(1, ModIDPASS.DoIsNeedIDPASS())
            Assert.Equal({"user", "ID", "pass"}, {ModIDPASS.G_ID, ModIDPASS.G_ID2, ModIDPASS.G_Password})
        End Sub
    End Class
End Namespace
