' Reads one channel's temperature readings for one day and writes them into a copy of an Excel
' template. MakeTemperatureExcel checks the date and calls DoReadTemperatureFile. That function
' clears G_EcoTempData1CH, finds the day file through DoGetEcoTempDir and passes it to
' DoReadTemperature1, which fills the array from tab-separated records. MakeTemperatureExcel then
' turns the array into 48 rows of date, time label and four temperatures, and saves the result
' under G_OutputDir. G_ShiteiNo chooses the channel throughout, and G_outPutLastFlag decides
' whether Excel is closed at the end.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.IO
Module ModExcel2

    ''' <summary>
    ''' Rows 0-48 are filled in file order; this module writes only columns 1-4, the four
    ''' temperatures, and the workbook shows only rows 0-47.
    ''' </summary>
    Public G_EcoTempData1CH(48, 4) As Double '0:TIME 1-4:TEMP1-4
    Public G_ExcelTemperatureMakeCnt As Integer '帳票空白用エクセル作成数（出力ファイル数）
    ''' <summary>
    ''' Of the three base names, MakeTemperatureExcel uses only element 1, as both the template name
    ''' and the output file prefix.
    ''' </summary>
    Public G_ExlFileTemperature(2) As String '温度グラフの帳票

    ''' <summary>
    ''' 温度データExcel帳票作成用
    ''' </summary>
    ''' <param name="isDATE">対象日付</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function MakeTemperatureExcel(ByVal isDATE As String) As Integer
        Dim xx As Integer
        Dim i As Integer
        Dim s As String
        Dim j As Integer
        Dim str1 As String
        Dim str2 As String

        Dim yy As Integer, mm As Integer, dd As Integer

        ' isDATE is read by position: characters 1-4 are the year, 6-7 the month and 9-10 the day.
        ' The separators are never checked.
        ' Returns -1 if the date is not 10 characters or the day file cannot be read, and 0 once
        ' the workbook is built.
        MakeTemperatureExcel = -1

        If isDATE.Length <> 10 Then Exit Function
        If Not Integer.TryParse(Mid(isDATE, 1, 4), yy) OrElse Not Integer.TryParse(Mid(isDATE, 6, 2), mm) _
            OrElse Not Integer.TryParse(Mid(isDATE, 9, 2), dd) Then Exit Function

        ' A nonzero return means the directory or the day file was missing, so no Excel instance
        ' is started.
        i = DoReadTemperatureFile(G_ShiteiNo, yy, mm, dd)
        If i <> 0 Then Exit Function

        ' From here the function returns 0; an Excel failure is rethrown from the Catch rather
        ' than reported as -1.
        MakeTemperatureExcel = 0

        Dim obook As Excel.Workbook
        Dim app As Excel.Application = Nothing
        Dim mySheets As Excel.Sheets
        Dim myRange As Excel.Range
        Dim sheet As Excel.Worksheet = Nothing
        Dim books As Excel.Workbooks
        Dim ScreenID As Integer = 1
        Dim filePath As String
        Dim Fname As String

        filePath = G_TemplateDir & G_ExlFileTemperature(ScreenID) & ".xls"

        Try
            app = New Excel.Application()
            app.Visible = False
            app.DisplayAlerts = False
            books = app.Workbooks
            obook = books.Open(filePath)
            mySheets = obook.Worksheets
            sheet = mySheets(1)
            sheet.Name = "温度一覧"

            ' The output name is the base name plus yyyymmdd and the channel number, e.g. channel
            ' 3 gives the suffix _CH03.xls.
            Fname = G_OutputDir & G_ExlFileTemperature(ScreenID) & ( _
                           yy.ToString("0000") & mm.ToString("00") & dd.ToString("00") & "_CH" & G_ShiteiNo.ToString("00") & ".xls")

            ' 48 rows by 6 columns match A3:F50: date, time label, then temperatures 1-4.
            Dim Data(47, 5) As Object
            ' A leading apostrophe makes Excel keep the date and time labels as text instead of
            ' converting them.
            str2 = "'"
            Dim tMin As Integer = 0
            Dim tSec As Integer = 0
            str1 = Format(yy, "0000") & "/" & Format(mm, "00") & "/" & Format(dd, "00")
            For j = 0 To 47
                s = Format(tMin, "00") & ":" & Format(tSec, "00")
                ' Labels advance by 30 per row, so row 0 reads 00:00, row 1 00:30, row 2 01:00 and
                ' row 47 23:30.
                If tSec = 0 Then
                    tSec = 30
                Else
                    tSec = 0
                    tMin += 1
                End If
                i = 0
                Data(j, i) = str2 & str1
                i += 1
                Data(j, i) = str2 & s
                i += 1
                For xx = 1 To 4
                    Data(j, i) = Format(G_EcoTempData1CH(j, xx), "")
                    i += 1
                Next
            Next j

            myRange = sheet.Range("A3:F50")
            myRange.Value = Data
            MRComObject(myRange)
            'CH00
            myRange = sheet.Range("F1")
            myRange.Value = "CH" & G_ShiteiNo.ToString("00")
            MRComObject(myRange)

            obook.SaveAs(Fname)
        Catch
            ' The Catch releases every COM object obtained so far and quits Excel, so no hidden
            ' instance is left behind, then rethrows.
            If obook IsNot Nothing Then obook.Close(False)
            If sheet IsNot Nothing Then MRComObject(sheet)
            If mySheets IsNot Nothing Then MRComObject(mySheets)
            If obook IsNot Nothing Then MRComObject(obook)
            If books IsNot Nothing Then MRComObject(books)
            If app IsNot Nothing Then
                app.Quit()
                MRComObject(app)
            End If
            Throw
        End Try
        MRComObject(sheet)
        MRComObject(mySheets)
        ' When G_outPutLastFlag is nonzero, the saved workbook stays open and Excel is not quit;
        ' only the COM references are released.
        If G_outPutLastFlag = 0 Then
            obook.Close(False)
        End If
        MRComObject(obook)
        MRComObject(books)
        If G_outPutLastFlag = 0 Then
            app.Quit()
            KSPDoEvents()
            System.Threading.Thread.Sleep(1000)
        End If
        MRComObject(app)
        app = Nothing
    End Function

    ''' <summary>
    ''' 温度データファイル読込
    ''' </summary>
    ''' <param name="intCHNo">チャンネルNo.</param>
    ''' <param name="intYear"></param>
    ''' <param name="intMonth"></param>
    ''' <param name="intDay"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DoReadTemperatureFile(ByVal intCHNo As Integer, _
                ByVal intYear As Integer, ByVal intMonth As Integer, ByVal intDay As Integer) As Integer
        Dim intX As Integer
        Dim t As Integer
        Dim Fname As String
        Dim strDir As String
        Dim s As String

        DoReadTemperatureFile = 0

        s = Format(intYear, "0000")
        'ゼロクリア
        For t = 0 To 48
            For intX = 1 To 4
                G_EcoTempData1CH(t, intX) = 0
            Next
        Next

        ' The directory comes from the four-digit year and the channel.
        strDir = DoGetEcoTempDir(s, intCHNo)

        If Directory.Exists(strDir) = False Then
            DoReadTemperatureFile = -1
            Exit Function
        End If

        ' For example, month 5 and day 7 give m05d07.TXT inside that directory.
        Fname = strDir & "\m" & Format(intMonth, "00") & "d" & Format(intDay, "00") & ".TXT"
        If File.Exists(Fname) Then
            DoReadTemperature1(Fname)
            DoDoEvents()
        Else
            DoReadTemperatureFile = -1
        End If
    End Function

    Public Sub DoReadTemperature1(ByVal Fname As String)
        Dim strTemp1 As Double
        Dim strTemp2 As Double
        Dim strTemp3 As Double
        Dim strTemp4 As Double
        Dim strTempAbe As Double
        Dim i2 As Integer
        Dim str1 As String()
        Dim strBuf As String

        i2 = 0
        strTempAbe = 0
        strTemp1 = 0
        strTemp2 = 0
        strTemp3 = 0
        strTemp4 = 0
        ' The file is read as Shift_JIS text split on tabs, and fields 2-5 are converted by
        ' DoCalcTempStr into temperatures 1-4.
        Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser( _
                        Fname, System.Text.Encoding.GetEncoding("Shift_JIS"))
            MyReader.TextFieldType = FileIO.FieldType.Delimited
            MyReader.SetDelimiters(vbTab)
            While Not MyReader.EndOfData
                'タブ区切りファイルの内容を読み込む
                str1 = MyReader.ReadFields
                If str1.Length < 6 Then GoTo G3 '6列以上ない場合GOTO次レコード
                strBuf = str1(0).ToString
                If strBuf.Length > 0 AndAlso strBuf.Substring(0, 1) = "#" Then GoTo G3
                strTempAbe = DoCalcTempStrAbe(str1(2).ToString, str1(3).ToString _
                , str1(4).ToString, str1(5).ToString)
                strTemp1 = DoCalcTempStr(str1(2).ToString)
                strTemp2 = DoCalcTempStr(str1(3).ToString)
                strTemp3 = DoCalcTempStr(str1(4).ToString)
                strTemp4 = DoCalcTempStr(str1(5).ToString)
                ' Rows are filled in file order, one per accepted record, whatever time the record
                ' carries. Accepted records beyond row 48 are not stored.
                If i2 > G_EcoTempData1CH.GetUpperBound(0) Then GoTo G3
                G_EcoTempData1CH(i2, 1) = strTemp1
                G_EcoTempData1CH(i2, 2) = strTemp2
                G_EcoTempData1CH(i2, 3) = strTemp3
                G_EcoTempData1CH(i2, 4) = strTemp4
                i2 += 1
G3:
            End While
        End Using

    End Sub


End Module
