Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports Xunit

' Every test changes the process-wide current directory or starts programs: run them one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Namespace Common
    ''' <summary>
    ''' What the tests of every part share: a scratch working folder (the programs resolve their
    ''' "C:\..." data paths against the current directory) and starting a program of bin/ as its
    ''' callers do.
    ''' </summary>
    Public Module TestRun
        ''' <summary>Makes a new empty folder, makes it the current directory and returns it.</summary>
        Public Function EnterTempDir() As String
            Dim sDir As String = Path.Combine(Path.GetTempPath(), "galvoro-tests", Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(sDir)
            Environment.CurrentDirectory = sDir
            Return sDir
        End Function

        ''' <summary>Writes a file below the current directory, making its folders.</summary>
        Public Sub MakeFile(sRelPath As String, sText As String)
            Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(sRelPath)))
            File.WriteAllText(sRelPath, sText)
        End Sub

        ''' <summary>
        ''' Starts bin/sExe (or sExe given with its full path) under Mono in the current directory,
        ''' under faketime -f sFakeTime when given ("@<date> <time>": the clock starts there and runs,
        ''' also where the tests run under faketime); returns its standard output once it ends, or
        ''' Nothing when it is still running after iWaitMsec (it is then left running in prc).
        ''' </summary>
        Public Function RunProgram(sExe As String, sArgs As String, iWaitMsec As Integer, Optional ByRef prc As Process = Nothing, Optional sFakeTime As String = Nothing) As String
            Dim psi As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, sExe) & """ " & sArgs)
            If sFakeTime IsNot Nothing Then psi = New ProcessStartInfo("faketime", $"-f ""{sFakeTime}"" mono {psi.Arguments}")
            psi.UseShellExecute = False
            psi.RedirectStandardOutput = True
            psi.WorkingDirectory = Environment.CurrentDirectory
            prc = Process.Start(psi)
            Dim tOut = prc.StandardOutput.ReadToEndAsync()
            If Not prc.WaitForExit(iWaitMsec) Then Return Nothing
            Return tOut.Result
        End Function

        ''' <summary> Starts the unit stand-in (bin/Device.exe) on a free loopback port and returns the port.</summary>
        Public Function StartUnit(ByRef prc As Process) As Integer
            StartUnit = SmtpStandIn.FreePort()
            RunProgram("Device.exe", StartUnit.ToString, 1000, prc)
        End Function

        ''' <summary> A unit on a free port of this machine that refuses every command ("R1"); returns the port.</summary>
        Public Function StartRefusingUnit() As Integer
            Dim l As New TcpListener(IPAddress.Loopback, 0)
            l.Start()
            Dim t As New Threading.Thread(Sub()
                                              Try
                                                  Dim st = l.AcceptTcpClient().GetStream()
                                                  Do
                                                      Dim b As Integer = st.ReadByte()
                                                      If b < 0 Then Exit Do
                                                      If b = 3 Then st.Write(New Byte() {2, AscW("R"c), AscW("1"c), 3}, 0, 4)
                                                  Loop
                                              Catch ex As Exception
                                              End Try
                                          End Sub) With {.IsBackground = True}
            t.Start()
            Return CType(l.LocalEndpoint, IPEndPoint).Port
        End Function

        ''' <summary> Calls a method of o by name, private ones included (event handlers, steps of a screen).</summary>
        Public Function Invoke(o As Object, sName As String, ParamArray args As Object()) As Object
            Return o.GetType().GetMethod(sName, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public).Invoke(o, args)
        End Function

        ''' <summary> Lets the windows work until cond holds or iMsec has passed; returns cond.</summary>
        Public Function PumpUntil(cond As Func(Of Boolean), iMsec As Integer) As Boolean
            Dim tEnd = Now.AddMilliseconds(iMsec)
            Do Until cond() OrElse Now > tEnd
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Loop
            Return cond()
        End Function
    End Module

    ''' <summary>The SMTP stand-in (stubs/smtp/smtpd.py) on a free loopback port, for the tests of SendMail and GalvoRo.</summary>
    Public Class SmtpStandIn
        Implements IDisposable
        Public ReadOnly Port As Integer = FreePort()
        Public ReadOnly MailDir As String = Path.Combine(Path.GetTempPath(), "galvoro-tests", Guid.NewGuid().ToString("N"))
        Private ReadOnly prc As Process

        Public Sub New()
            Dim sPy = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "stubs", "smtp", "smtpd.py")
            Directory.CreateDirectory(Path.GetDirectoryName(MailDir))   ' the stand-in makes only the last folder
            Dim psi As New ProcessStartInfo("/usr/bin/python3", $"""{sPy}"" {Port} ""{MailDir}""")
            psi.UseShellExecute = False
            psi.RedirectStandardOutput = True
            prc = Process.Start(psi)
            prc.StandardOutput.ReadLine()   ' "ready"
        End Sub

        Public Shared Function FreePort() As Integer
            Dim l As New TcpListener(IPAddress.Loopback, 0)
            l.Start()
            FreePort = CType(l.LocalEndpoint, IPEndPoint).Port
            l.Stop()
        End Function

        ''' <summary>The messages stored since the last call, with LF line ends.</summary>
        Public Function Take() As String()
            Dim files = Directory.GetFiles(Path.Combine(MailDir, "new"))
            Dim s = files.Select(Function(f) File.ReadAllText(f).Replace(vbCr, "")).ToArray()
            For Each f In files : File.Delete(f) : Next
            Return s
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            prc.Kill()
            Directory.Delete(MailDir, True)
        End Sub
    End Class
End Namespace
