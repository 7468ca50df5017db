Imports System.IO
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
        ''' Starts bin/sExe under Mono in the current directory; returns its standard output once it
        ''' ends, or Nothing when it is still running after iWaitMsec (it is then left running in prc).
        ''' </summary>
        Public Function RunProgram(sExe As String, sArgs As String, iWaitMsec As Integer, Optional ByRef prc As Process = Nothing) As String
            Dim psi As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, sExe) & """ " & sArgs)
            psi.UseShellExecute = False
            psi.RedirectStandardOutput = True
            psi.WorkingDirectory = Environment.CurrentDirectory
            prc = Process.Start(psi)
            Dim tOut = prc.StandardOutput.ReadToEndAsync()
            If Not prc.WaitForExit(iWaitMsec) Then Return Nothing
            Return tOut.Result
        End Function
    End Module
End Namespace
