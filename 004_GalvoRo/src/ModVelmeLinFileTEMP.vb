Option Strict On
Option Explicit On

Imports System

Module ModVelmeLinFileTEMP
    ''' <summary>
    ''' The expected count of non-comment, non-blank lines in a valid day file: the date line plus
    ''' 48 data lines. DoTempCheckDataFile returns -2 when the count differs.
    ''' </summary>
    Private Const C_TEMPFILE_NUMLINE As Integer = 49

    ''' <summary>
    ''' Used only for CSV output. Both readers in this module use System.Text.Encoding.Default
    ''' instead.
    ''' </summary>
    Private Const C_ENCODING As String = "shift_jis"
    Private Const C_TEMPERATURECSVOUT_DEFAULTFILENAME As String = "TEMP"
    Private Const C_FILEEXT As String = ".CSV"
    Private Const C_FILTER As String = "CSVファイル(*.CSV)|*.CSV"

    ''' <summary>
    ''' Loads every non-empty line not starting with "#" into the shared ModVelmeLinFileECO buffer,
    ''' starting at index 1, and returns how many were stored. Index 0 is never written. It returns
    ''' -2 on any exception, including a missing file. The shared count is reset first, so the
    ''' buffer's old contents become unreachable by count even though they are not erased.
    ''' </summary>
    Public Function DoReadVelmeLinFileTEMP(sFullPath As String) As Integer
        '  1行をArrayに設定（ModVelmeLinFileECO.G_VelmeLinFileBuf)、格納数をカウント（ModVelmeLinFileECO.G_VelmeLinFileBufCnt）

        Dim objFileReader As IO.StreamReader
        Dim sLine As String
        Dim iFileNumLine As Integer = 0

        ModVelmeLinFileECO.G_VelmeLinFileBufCnt = 0

        objFileReader = Nothing
        ' The value stays -2 if the StreamReader constructor throws. Once the file opens it
        ' becomes 0, so an empty file returns 0.
        iFileNumLine = -2
        Try
            objFileReader = New IO.StreamReader(sFullPath, System.Text.Encoding.Default)
            iFileNumLine = 0

            Do While objFileReader.Peek() >= 0
                sLine = objFileReader.ReadLine()
                ' Blank lines are skipped before the comment test and are not counted.
                If (sLine.Length >= 1) Then
                    If ((sLine.Length > 0) AndAlso (sLine.Substring(0, 1) = "#")) Then Continue Do

                    iFileNumLine += 1
                    ModVelmeLinFileECO.G_VelmeLinFileBuf(iFileNumLine) = sLine
                    ' The shared count is updated on every stored line, so it is correct even if
                    ' reading stops early.
                    ModVelmeLinFileECO.G_VelmeLinFileBufCnt = iFileNumLine
                End If
            Loop
        Catch myException As Exception
            Logging.KSPWrite_Logging(Logging.G_MyLOGLevelNow, 2, "ERR:ModVelmeLinFileTEMP.DoReadVelmeLinFileTEMP:" & myException.Message)
            ' After an error the shared count is forced to 0, so callers see an empty buffer
            ' although lines read before the failure remain in the array.
            iFileNumLine = -2
            ModVelmeLinFileECO.G_VelmeLinFileBufCnt = 0
        Finally
            If (objFileReader IsNot Nothing) Then objFileReader.Close()
        End Try

        Return iFileNumLine

    End Function

    ''' <summary>
    ''' Builds the same path as DoMakeVelmeLinFileFullPathTEMP, then has
    ''' KSPDoMakeCascadeDir2MakeFile2 prepare it for writing. The result code of that call is stored
    ''' but not checked, and an invalid date passes "" to it.
    ''' </summary>
    Public Function DoMakeVelmeLinFileFullPathTEMP4Write(intYear As Integer, intMonth As Integer, intDay As Integer, intCHNo As Integer) As String
        Dim sTempFullPath As String
        Dim retCODE As Integer

        sTempFullPath = DoMakeVelmeLinFileFullPathTEMP(intYear, intMonth, intDay, intCHNo)
        retCODE = KSPBAS1.KSPDoMakeCascadeDir2MakeFile2(sTempFullPath)
        DoMakeVelmeLinFileFullPathTEMP4Write = sTempFullPath

    End Function
    Public Function DoMakeVelmeLinFileFullPathTEMP(intYear As Integer, intMonth As Integer, intDay As Integer, intCHNo As Integer) As String

        Dim sFullPath As String = ""

        ' Years before 2000, months outside 1 to 12 and days outside 1 to 31 return "". The day is
        ' not checked against the month's length, so day 31 passes for any month.
        If (intYear < 2000) Then Return sFullPath
        If (intMonth < 1 Or intMonth > 12) Then Return sFullPath
        If (intDay < 1 Or intDay > 31) Then Return sFullPath

        ' For example, channel 3, month 1 and day 9 give a path ending in \Y followed by the
        ' four-digit year, then \DAY\CH03\m01d09.TXT.
        sFullPath = ModDataPath.DoRetParentPath() & "\" & ModDataPath.G_VelmeLinFileTEMP_ParentSubFolder & "\" _
                     & ModDataPath.G_VelmeLinFileTEMP_ParentSubFolder2 _
                      & "\Y" & intYear.ToString("0000") & "\DAY\CH" & intCHNo.ToString("00") & "\m" _
                     & intMonth.ToString("00") & "d" & intDay.ToString("00") & ".TXT"

        Return sFullPath
    End Function

    ''' <summary>
    ''' Return codes: -99 for check mode 0, -1 when the file is missing, and 0 when the file exists
    ''' and the mode is 1 or less, negatives included. Any other mode runs the full check. That
    ''' returns 0 for a valid file, -2 for a wrong line count, or the first nonzero code from
    ''' DoTempCheckDataFile1LineDetail.
    ''' </summary>
    Public Function DoTempCheckDataFile(intCheckNo As Integer, sFullPath As String) As Integer
        'intCheckNo:0:何もしない..-99
        '           1:ファイルがあればOK..戻り値は0でリターン
        '           2:ファイルがあればチェック
        '           ファイルがなければ..-1
        If (intCheckNo = 0) Then Return -99

        Dim s1Line As String
        Dim ObjStreamReaderx As IO.StreamReader
        Dim intBefore As Integer
        Dim intNow As Integer
        Dim retCODE As Integer

        retCODE = KSPBAS1.KSPFileIsExist(sFullPath)
        If (retCODE = 0) Then
            If (intCheckNo <= 1) Then
                Return 0
            End If
        Else
            retCODE = -1
            Return retCODE
        End If

        '--ファイルがあるので
        intNow = 0
        ObjStreamReaderx = Nothing
        ' intBefore serves as an opened flag. It stays -2 if the constructor throws, so Finally
        ' never calls Close on Nothing.
        intBefore = -2
        retCODE = 0

        Try
            ObjStreamReaderx = New IO.StreamReader(sFullPath, System.Text.Encoding.Default)
            intBefore = 0

            Do While ObjStreamReaderx.Peek() >= 0
                s1Line = ObjStreamReaderx.ReadLine()

                If (s1Line.Length >= 1) Then
                    If (s1Line.Length > 0) AndAlso (s1Line.Substring(0, 1) = "#") Then Continue Do

                    ' intNow is the 0-based index of the counted line, so the first non-comment
                    ' line is checked as the date line.
                    retCODE = DoTempCheckDataFile1LineDetail(intNow, s1Line)
                    ' Stops at the first bad line and keeps its code. Lines after it are not
                    ' checked.
                    If (retCODE <> 0) Then Exit Do

                    intNow += 1
                End If
            Loop

        Catch ex As Exception
            ' An exception is only logged. retCODE keeps its last value, usually 0, so the
            ' line-count test below decides the result.
            Logging.KSPWrite_Logging(Logging.G_MyLOGLevelNow, 2, "ERR:ModVelmeLinFileTEMP.DoTempCheckDataFile:" & ex.Message)
        Finally
            If (intBefore >= 0) Then
                ObjStreamReaderx.Close()
            End If
        End Try

        ' Only when every line passed must the count also equal exactly 49. For example, 48 valid
        ' lines returns -2.
        If (retCODE = 0) Then
            If (intNow <> C_TEMPFILE_NUMLINE) Then
                retCODE = -2
                Return retCODE
            End If
        End If

        Return retCODE

    End Function

    Public Function DoTempCheckDataFile1LineDetail(intLineNo As Integer, s1Line As String) As Integer

        Try
            If (intLineNo < 0 Or intLineNo >= C_TEMPFILE_NUMLINE) Then Return -2
            '例(1行目)="16/01/19" の形式
            '例(2行目以降)="NN<TAB>HH:MM<TAB>NNNN<TAB>NNNN<TAB>NNNN<TAB>NNNN" の形式

            Dim result As Integer = 0
            '1行目の場合、文字数チェック
            If (intLineNo = 0) Then
                If (s1Line.Length <> 8) Then Return -3
            Else
                '2行目以降の場合、文字数チェック
                If (s1Line.Length <> 28) Then Return -3
            End If

            '1行目：3,6文字目に"/"があればOK
            '2行目以降：6文字目に":"、3,9,14,19,24文字目にTABがあればOK
            '他はすべて数字
            Dim i As Integer

            ' Positions are 1-based and map to Substring(i - 1, 1), so position 3 is index 2. In a
            ' data line, tabs sit at positions 3, 9, 14, 19 and 24, and the colon sits at 6.
            For i = 1 To s1Line.Length
                If (intLineNo = 0) Then
                    Select Case i
                        Case 3, 6
                            If (s1Line.Substring(i - 1, 1) = "/") Then
                            Else
                                Return -4
                            End If
                        Case Else
                            result = DoIsNumeric(Asc(s1Line.Substring(i - 1, 1)))
                            If (result <> 0) Then Return result
                    End Select
                Else
                    ' ::時分	+00分	+07分	+15分	+22分格納
                    Select Case i
                        Case 6
                            If (s1Line.Substring(i - 1, 1) = ":") Then
                            Else
                                Return -4
                            End If
                        Case 3, 9, 14, 19, 24
                            If (s1Line.Substring(i - 1, 1) = ControlChars.Tab) Then
                            Else
                                Return -4
                            End If
                        Case Else
                            result = DoIsNumeric(Asc(s1Line.Substring(i - 1, 1)))
                            If (result <> 0) Then Return result
                    End Select

                End If
            Next

            ' The date line's digits are checked only for being digits, not for valid ranges.
            If (intLineNo = 0) Then Return 0

            '  Timeは0～23有効
            Dim iHOUR As Integer
            ' Substring(3, 2) is the HH field at positions 4 and 5. The digit check above
            ' guarantees 00 to 99, so only the upper limit needs testing.
            iHOUR = Convert.ToInt32(Val(s1Line.Substring(3, 2)))
            If (iHOUR > 23) Then Return -5

            Dim iFunPun As Integer
            '  分は0か30
            iFunPun = Convert.ToInt32(Val(s1Line.Substring(6, 2)))
            ' For example, "07:30" passes, while "07:15" or "24:00" returns -5.
            If (iFunPun = 0 Or iFunPun = 30) Then
                '  OK
            Else
                Return -5
            End If

            Return 0

        Catch ex As Exception
            Logging.KSPWrite_Logging(Logging.G_MyLOGLevelNow, 2, "ERR:ModVelmeLinFileTEMP.DoTempCheckDataFile1LineDetail:" & ex.Message)
            Return -6
        End Try

    End Function

    ''' <summary>
    ''' Accepts only character codes 48 to 57, the ASCII digits 0 to 9. Any other code returns -4,
    ''' the same code as a bad separator.
    ''' </summary>
    Private Function DoIsNumeric(int1MOJI As Integer) As Integer
        If (int1MOJI < 48 Or int1MOJI > 57) Then Return -4
        Return 0

    End Function

    ''' <summary>
    ''' Splits a data line on tabs. Fields 0 and 1 are copied raw, and fields 2 to 5 go through
    ''' DoConvert2Temp, showing "_" when it returns "". Extra fields are ignored. If the line has
    ''' fewer fields, the remaining ByRef arguments keep their incoming values.
    ''' </summary>
    Public Sub DoGetPartsOfTEMPLine2Disp(ByRef sHead As String, ByRef sItem00 As String, ByRef sItem01 As String, ByRef sItem02 As String, ByRef sItem03 As String, ByRef sItem04 As String, sLine As String)
        '0,1は文字列のまま、2,3,4,5を温度の文字列にする

        Dim matchCollection As String = sLine
        Dim i As Integer = 0
        For Each nextMatch As String In matchCollection.Split(Convert.ToChar(ControlChars.Tab))

            Dim ans As String = DoConvert2Temp(nextMatch)
            If (ans = "") Then ans = "_"
            Select Case i
                Case 0 : sHead = nextMatch
                Case 1 : sItem00 = nextMatch
                Case 2 : sItem01 = ans
                Case 3 : sItem02 = ans
                Case 4 : sItem03 = ans
                Case 5 : sItem04 = ans
            End Select
            i += 1
        Next

    End Sub

    ''' <summary>
    ''' The CSV variant discards field 0, keeps field 1 (HH:MM) raw and leaves "" for unconvertible
    ''' values instead of "_".
    ''' </summary>
    Public Sub DoGetPartsOfTEMPLine2CSV(ByRef sItem00 As String, ByRef sItem01 As String, ByRef sItem02 As String, ByRef sItem03 As String, ByRef sItem04 As String, sLine As String)
        '1は文字列のまま、2,3,4,5を温度の文字列にする

        Dim matchCollection As String = sLine
        Dim i As Integer = 0
        For Each nextMatch As String In matchCollection.Split(Convert.ToChar(ControlChars.Tab))

            Dim ans As String = DoConvert2Temp(nextMatch)
            Select Case i
                Case 0
                Case 1 '時分"HH:MM"
                    sItem00 = nextMatch
                Case 2 : sItem01 = ans
                Case 3 : sItem02 = ans
                Case 4 : sItem03 = ans
                Case 5 : sItem04 = ans
            End Select
            i += 1
        Next

    End Sub

    ''' <summary>
    ''' Returns "" for input that is not 4 characters long, for a value of 0, and for values at or
    ''' beyond 500 or 1500. Otherwise it returns (v - 1000) / 10 with one decimal: "1235" gives
    ''' "23.5", "0950" gives "-5.0", and "1000" gives "0" with no decimal.
    ''' </summary>
    Public Function DoConvert2Temp(sNAMATEMP As String) As String
        '   4桁、1000を引く(ex 1000＝0℃）
        '   10で除す
        '   4桁でなければ空文字

        Dim ans As String = ""
        Dim f As Double
        Dim iLEN As Integer

        iLEN = sNAMATEMP.Length

        If (iLEN <> 4) Then
            Return ans
        End If
        ' Val ignores non-digit tails, so a 4-character field such as "12ab" is read as 12 and
        ' falls outside the accepted range.
        f = Val(sNAMATEMP)
        If (f = 0) Then
            Return ans
        End If

        If (f = 1000) Then
            Return "0"
        End If

        If (f > 500 And f < 1500) Then
            f -= 1000
            f /= 10
            '   小数点以下一桁
            Return f.ToString("0.0")
        End If

        '必ず何かreturn したい
        Return ans
    End Function

    ''' <summary>
    ''' Opens a save dialog in the application folder with a suggested name. A cancelled or empty
    ''' result returns -1. Otherwise it writes the file through DoSaveTEMPCSV_Sub and reports the
    ''' outcome in a message box, returning 0 on success or -1 on failure. The process's current
    ''' directory is restored before each return.
    ''' </summary>
    Public Function DoSaveTEMPCSV(sDefaultName As String) As Integer
        Dim sDir As String
        Dim sFilter As String
        Dim retSTR As String
        Dim sEXT As String
        Dim sMyFullName As String
        Dim ans As Integer = -1

        Dim sCurrentDir As String = System.IO.Directory.GetCurrentDirectory
        '   プログラムが入っているフォルダ
        sDir = KSPBAS1.KSPMyAppDir()
        sEXT = C_FILEEXT
        sFilter = C_FILTER

        sMyFullName = sDefaultName
        sMyFullName = ModDemandWatch.DoShowSaveDialog(sDir, sMyFullName, sEXT, sFilter)
        retSTR = sMyFullName

        If (retSTR.Length < 1) Then

            System.Environment.CurrentDirectory = sCurrentDir
            Return ans
        End If

        '   OK押されたの
        ans = DoSaveTEMPCSV_Sub(sMyFullName)
        ' DoSaveTEMPCSV_Sub returns the number of data rows written. A buffer holding only the
        ' date line (count below 2) writes the header alone, returns 0 and is reported as a
        ' failure.
        If (ans > 0) Then
            '   保存成功
            retSTR += ControlChars.CrLf & "の保存が完了しました。"
            MsgBox(retSTR, MsgBoxStyle.OkOnly, "TXTファイルの保存")
            ans = 0
        Else
            retSTR = "ファイル(" & retSTR & ")への保存が失敗しました。"
            MsgBox(retSTR, MsgBoxStyle.Critical, "TXTファイルの保存")
            ans = -1
        End If

        System.Environment.CurrentDirectory = sCurrentDir
        Return ans

    End Function

    ''' <summary>
    ''' Writes a header row, then one row for each buffer entry from index 2, because index 1 holds
    ''' the date line as DoReadVelmeLinFileTEMP stores it. Any existing file is overwritten in
    ''' shift_jis.
    ''' </summary>
    Private Function DoSaveTEMPCSV_Sub(sMyFullName As String) As Integer

        Dim iTotalCnt As Integer = 0
        Dim objStreamWriter As IO.StreamWriter
        Dim iFileMade As Integer = 0

        objStreamWriter = Nothing
        Try
            objStreamWriter = New IO.StreamWriter(sMyFullName, False, System.Text.Encoding.GetEncoding(C_ENCODING))
            iFileMade = 1
            Dim sr, s00 As String
            Dim i As Integer

            '項目名
            s00 = """時分"",""(+00分)"",""(+07分)"",""(+15分)"",""(+22分)"""
            objStreamWriter.Write(s00 & objStreamWriter.NewLine)

            '   データ
            For i = 2 To ModVelmeLinFileECO.G_VelmeLinFileBufCnt
                sr = ModVelmeLinFileECO.G_VelmeLinFileBuf(i)
                Dim s0, s1, s2, s3, s4 As String
                s0 = "" : s1 = "" : s2 = "" : s3 = "" : s4 = ""
                DoGetPartsOfTEMPLine2CSV(s0, s1, s2, s3, s4, sr)
                ' Every field is wrapped in double quotes, for example
                ' "07:30","23.5","","24.0","-5.0".
                s00 = """" & s0 & """,""" & s1 & """,""" & s2 & """,""" & s3 & """,""" & s4 & """"

                objStreamWriter.Write(s00 & objStreamWriter.NewLine)
                iTotalCnt += 1
            Next
            objStreamWriter.Close()

        Catch myException As Exception
            Dim s9 As String = myException.Message
            Logging.KSPWrite_Logging(Logging.G_MyLOGLevelNow, 2, "ERR:ModCSVOut.DoSaveCSVFile_Sub:" & s9)
            ' If writing fails, the writer is closed when it was opened, and the rows counted
            ' before the error are still returned. The caller treats any count above 0 as success.
            If (iFileMade > 0) Then
                objStreamWriter.Close()
            End If
        End Try

        Return iTotalCnt

    End Function

    ''' <summary>
    ''' Concatenates TEMP, the zero-padded year, month and day, then CH and a two-digit channel, for
    ''' example ending in CH03 for channel 3. The .CSV extension is supplied separately to the save
    ''' dialog.
    ''' </summary>
    Public Function DoMakeDefaultNameTEMPCSV(ByVal intYYYY As Integer, ByVal intMM As Integer, ByVal intDD As Integer, ByVal intCHNo As Integer) As String
        Dim ans As String
        ans = C_TEMPERATURECSVOUT_DEFAULTFILENAME & intYYYY.ToString("0000") & intMM.ToString("00") & intDD.ToString("00") & "CH" & intCHNo.ToString("00")

        Return ans
    End Function

End Module
