Imports System.IO
Imports System.IO.Compression
Imports System.Reflection
Imports Xunit
Imports ZIPOPE
Imports Tests.Common

Namespace ZipopeTests
    Public Class ZipopeTests
        ''' <summary>
        ''' Passed as the first command-line argument. WrongOrMissingPassphrase shows that a run
        ''' with a different value, or with none, writes nothing and creates no archive.
        ''' </summary>
        Private Const C_WORD As String = "-PYOUR_ZIP_PASSWORD2021"

        ''' <summary>
        ''' Returns the entry names sorted, so the expected arrays do not depend on the order the
        ''' entries were written. The archive is disposed before returning, so the next add to the
        ''' same file is not blocked.
        ''' </summary>
        Private Shared Function Entries(sZip As String) As String()
            Using z = ZipFile.OpenRead(sZip)
                Return z.Entries.Select(Function(e) e.FullName).OrderBy(Function(s) s).ToArray()
            End Using
        End Function

        ''' <summary>
        ''' Fills a private instance field by reflection, giving the form its parameters without a
        ''' command line. A misspelled name makes GetField return Nothing and the call fail.
        ''' </summary>
        Private Shared Sub SetField(o As Object, sName As String, v As Object)
            o.GetType().GetField(sName, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(o, v)
        End Sub

        <Fact>
        Public Sub EcoMonthZip_AddsEveryChannelsDayFiles_CountsMissingOnes()
            Dim sDir = EnterTempDir()
            MakeFile("C:/GRP01/EC1/Y2021/DAY/CH01/m06d01.TXT", "1")
            MakeFile("C:/GRP01/EC1/Y2021/DAY/CH02/m06d30.TXT", "2")
            MakeFile("C:/ECDMLOG/DMD2106.TXT", "d")
            Dim sZip = Path.Combine(sDir, "Eco.zip")
            Using fr As New FrmZIPOpe
                ' Two channels in June gives 2 x 30 = 60 expected day files. Only two of them
                ' exist, so the result reports 58 missing.
                SetField(fr, "Loc_ParCH", 2) : SetField(fr, "Loc_ParYYYY", 2021) : SetField(fr, "Loc_ParMM", 6)
                SetField(fr, "Loc_Zarg", sZip)
                Invoke(fr, "DoProcEcoDataZIP")
                ' day bar: a day count against the 30 days of June
                Assert.Equal("(30/0)", fr.lblProgress2.Text)
            End Using
            ' The month's demand log is stored directly under GRP01, and a Readme is added beside
            ' the channel files.
            Assert.Equal({"GRP01/DMD2106.TXT", "GRP01/EC1/Y2021/DAY/CH01/m06d01.TXT", "GRP01/EC1/Y2021/DAY/CH02/",
                          "GRP01/EC1/Y2021/DAY/CH02/m06d30.TXT", "GRP01/Readme.TXT"}, Entries(sZip))
            Assert.Contains("全Ecoファイル数60", G_ResultDisp)
            Assert.Contains("存在しないファイル数＝58", G_ResultDisp)
        End Sub

        <Fact>
        Public Sub FolderZip_KeepsTheCaseOfThePaths()
            Dim sDir = EnterTempDir()
            MakeFile("Data/Sub/a.txt", "a")
            ' Entry names are relative to the -F folder, so "Data" is not part of them. Empty
            ' output means the run printed nothing.
            Dim sOut = RunProgram("ZIPOPE.exe", C_WORD & " -Z" & sDir & "/Out.zip -F" & sDir & "/Data", 60000)
            Assert.Equal("", sOut)
            Assert.Equal({"Sub/a.txt"}, Entries(Path.Combine(sDir, "Out.zip")))
        End Sub

        <Fact>
        Public Sub AddFile_AddsOne_AndAFailedAddLeavesAValidArchive()
            Dim sDir = EnterTempDir()
            MakeFile("a.txt", "a")
            Assert.Equal(0, DoARC_AddFile2ZIP1__("One.zip", Path.Combine(sDir, "a.txt")))
            Assert.Equal({"a.txt"}, Entries("One.zip"))
            ' The add returns 0 on success and -1 when the file to add cannot be read.
            Assert.Equal(-1, DoARC_AddFile2ZIP1__("One.zip", "missing.txt"))
            ' the archive was closed after the failure, so the next add works and keeps the first entry
            Assert.Equal(0, DoARC_AddFile2ZIP1__("One.zip", Path.Combine(sDir, "a.txt")))
            Assert.Equal(2, Entries("One.zip").Length)
        End Sub

        <Fact>
        Public Sub PassphraseAlone_OpensTheTestScreen_WhoseButtonZipsAndExtracts()
            EnterTempDir()
            Dim prc As Process = Nothing
            ' Null output means the program was still running when the 5000 ms wait ended, so it
            ' is killed here.
            Assert.Null(RunProgram("ZIPOPE.exe", C_WORD, 5000, prc))
            prc.Kill()
            MakeFile("C:/GRP01/EC1/Y2021/x.txt", "x")
            Directory.CreateDirectory("C:/TEMP")
            Using fr As New FrmZIPOpe
                Invoke(fr, "btnMakeZip_Click", fr, EventArgs.Empty)
                ' The source is deleted between zipping and extracting, so the file checked below
                ' can only come from the archive.
                Directory.Delete("C:/GRP01", True)
                Invoke(fr, "btnExtractZIP_Click", fr, EventArgs.Empty)
            End Using
            Assert.Equal("x", File.ReadAllText("C:/TEMP/Y2021/x.txt"))
        End Sub

        <Fact>
        Public Sub WrongOrMissingPassphrase_EndsWithoutOutput()
            Dim sDir = EnterTempDir()
            MakeFile("a.txt", "a")
            Assert.Equal("", RunProgram("ZIPOPE.exe", "-PWRONG -Z" & sDir & "/W.zip -A" & sDir & "/a.txt", 60000))
            Assert.Equal("", RunProgram("ZIPOPE.exe", "-Z" & sDir & "/W.zip -A" & sDir & "/a.txt", 60000))
            ' Neither run, wrong passphrase or none, may leave the archive named by -Z behind.
            Assert.False(File.Exists("W.zip"))
        End Sub
    End Class
End Namespace
