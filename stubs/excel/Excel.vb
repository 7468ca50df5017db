' Stand-in for the Office Excel interop, working on .xls files through NPOI (HSSF).
' Only the types and members the programs call. No Excel process is started and nothing is shown:
' workbooks are read from and written to the files themselves.
Imports System.Globalization
Imports System.IO
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util

Public Enum XlSaveAsAccessMode
    xlNoChange = 1
End Enum

Public Class Application
    Public Property Visible As Boolean
    Public Property DisplayAlerts As Boolean = True
    Public ReadOnly Property Workbooks As New Workbooks

    ' No Excel process runs, so there is nothing to end.
    Public Sub Quit()
    End Sub
End Class

Public Class Workbooks
    Public Function Open(ByVal Filename As String) As Workbook
        Using fs As New FileStream(Filename, FileMode.Open, FileAccess.Read)
            Return New Workbook(New HSSFWorkbook(fs))
        End Using
    End Function

    Public Function Add() As Workbook
        Dim book As New HSSFWorkbook
        book.CreateSheet("Sheet1")
        Return New Workbook(book)
    End Function
End Class

Public Class Workbook
    Friend ReadOnly Book As HSSFWorkbook

    Friend Sub New(ByVal book As HSSFWorkbook)
        Me.Book = book
    End Sub

    Public ReadOnly Property Worksheets As Sheets
        Get
            Return New Sheets With {.Book = Me}
        End Get
    End Property

    ' Overwrites an existing file, as Excel does with DisplayAlerts off.
    Public Sub SaveAs(ByVal Filename As String, Optional ByVal AccessMode As XlSaveAsAccessMode = XlSaveAsAccessMode.xlNoChange)
        Using fs As New FileStream(Filename, FileMode.Create, FileAccess.Write)
            Book.Write(fs)
        End Using
    End Sub

    Public Sub Close(Optional ByVal SaveChanges As Boolean = False)
        Book.Close()
    End Sub
End Class

Public Class Sheets
    Friend Book As Workbook

    ' 1-based, as in Excel.
    Default Public ReadOnly Property Item(ByVal Index As Integer) As Worksheet
        Get
            Return New Worksheet(Book, Book.Book.GetSheetAt(Index - 1))
        End Get
    End Property
End Class

Public Class Worksheet
    Friend ReadOnly Parent As Workbook
    Friend ReadOnly Sheet As ISheet

    Friend Sub New(ByVal parent As Workbook, ByVal sheet As ISheet)
        Me.Parent = parent
        Me.Sheet = sheet
    End Sub

    ' NPOI refuses the names Excel refuses (over 31 characters, : / ? * [ ]).
    Public Property Name As String
        Get
            Return Sheet.SheetName
        End Get
        Set(ByVal value As String)
            Parent.Book.SetSheetName(Parent.Book.GetSheetIndex(Sheet), value)
        End Set
    End Property

    ' An A1 reference: "B2" or "B5:C95".
    Public ReadOnly Property Range(ByVal Cell1 As String) As Range
        Get
            Dim a As CellRangeAddress = CellRangeAddress.ValueOf(Cell1)
            Return New Range(Me, a.FirstRow, a.FirstColumn, a.LastRow, a.LastColumn)
        End Get
    End Property

    Public ReadOnly Property Cells As Range
        Get
            Return New Range(Me, 0, 0, 65535, 255)
        End Get
    End Property

    Public ReadOnly Property Shapes As Shapes
        Get
            Return New Shapes With {.Sheet = Me}
        End Get
    End Property

    ' Saves the whole workbook.
    Public Sub SaveAs(ByVal Filename As String)
        Parent.SaveAs(Filename)
    End Sub
End Class

Public Class Range
    Private ReadOnly _ws As Worksheet
    Private ReadOnly _r1, _c1, _r2, _c2 As Integer

    Friend Sub New(ByVal ws As Worksheet, ByVal r1 As Integer, ByVal c1 As Integer, ByVal r2 As Integer, ByVal c2 As Integer)
        _ws = ws : _r1 = r1 : _c1 = c1 : _r2 = r2 : _c2 = c2
    End Sub

    ' The cell at a 1-based row and column inside this range.
    Default Public ReadOnly Property Item(ByVal RowIndex As Integer, ByVal ColumnIndex As Integer) As Range
        Get
            Return New Range(_ws, _r1 + RowIndex - 1, _c1 + ColumnIndex - 1, _r1 + RowIndex - 1, _c1 + ColumnIndex - 1)
        End Get
    End Property

    ' Get: the value of one cell, or a 1-based 2-D array of the values (formulas evaluated).
    ' Set: a scalar goes to every cell; a 2-D array is laid from the top-left cell and what
    ' lies outside the range is dropped.
    Public Property Value As Object
        Get
            Return ReadCells(False)
        End Get
        Set(ByVal v As Object)
            Dim a As Array = TryCast(v, Array)
            For r As Integer = _r1 To _r2
                For c As Integer = _c1 To _c2
                    If a Is Nothing Then
                        WriteCell(r, c, v)
                    ElseIf r - _r1 < a.GetLength(0) AndAlso c - _c1 < a.GetLength(1) Then
                        WriteCell(r, c, a.GetValue(a.GetLowerBound(0) + r - _r1, a.GetLowerBound(1) + c - _c1))
                    End If
                Next
            Next
        End Set
    End Property

    ' Like Value, but a formula cell gives its formula ("=...") and every cell gives text.
    Public ReadOnly Property Formula As Object
        Get
            Return ReadCells(True)
        End Get
    End Property

    Private Function ReadCells(ByVal asFormula As Boolean) As Object
        Dim ev As New HSSFFormulaEvaluator(_ws.Parent.Book)
        If _r1 = _r2 AndAlso _c1 = _c2 Then Return ReadCell(ev, _r1, _c1, asFormula)
        Dim a As Array = Array.CreateInstance(GetType(Object), New Integer() {_r2 - _r1 + 1, _c2 - _c1 + 1}, New Integer() {1, 1})
        For r As Integer = _r1 To _r2
            For c As Integer = _c1 To _c2
                a.SetValue(ReadCell(ev, r, c, asFormula), r - _r1 + 1, c - _c1 + 1)
            Next
        Next
        Return a
    End Function

    Private Function ReadCell(ByVal ev As HSSFFormulaEvaluator, ByVal r As Integer, ByVal c As Integer, ByVal asFormula As Boolean) As Object
        Dim row As IRow = _ws.Sheet.GetRow(r)
        Dim cell As ICell = If(row Is Nothing, Nothing, row.GetCell(c))
        Dim result As Object = Nothing
        If cell IsNot Nothing Then
            If asFormula AndAlso cell.CellType = CellType.Formula Then Return "=" & cell.CellFormula
            Dim cv As CellValue = ev.Evaluate(cell)
            If cv IsNot Nothing Then
                Select Case cv.CellType
                    Case CellType.Numeric : result = cv.NumberValue
                    Case CellType.String : result = cv.StringValue
                    Case CellType.Boolean : result = cv.BooleanValue
                End Select
            End If
        End If
        If asFormula Then Return If(result Is Nothing, "", CStr(result))
        Return result
    End Function

    ' As Excel takes typed input: Nothing or "" empties the cell, "=..." is a formula, a leading
    ' apostrophe keeps the rest as text, and a string that reads as a number becomes a number.
    Private Sub WriteCell(ByVal r As Integer, ByVal c As Integer, ByVal v As Object)
        Dim row As IRow = If(_ws.Sheet.GetRow(r), _ws.Sheet.CreateRow(r))
        Dim cell As ICell = row.GetCell(c)
        If v Is Nothing OrElse (TypeOf v Is String AndAlso CStr(v) = "") Then
            If cell IsNot Nothing Then row.RemoveCell(cell)
            Return
        End If
        If cell Is Nothing Then cell = row.CreateCell(c)
        Dim d As Double
        If TypeOf v Is String Then
            Dim s As String = CStr(v)
            If s.StartsWith("=") Then
                cell.SetCellFormula(s.Substring(1))
                _ws.Sheet.ForceFormulaRecalculation = True
            ElseIf s.StartsWith("'") Then
                cell.SetCellValue(s.Substring(1))
            ElseIf Double.TryParse(s, NumberStyles.Float, CultureInfo.CurrentCulture, d) Then
                cell.SetCellValue(d)
            Else
                cell.SetCellValue(s)
            End If
        ElseIf TypeOf v Is Boolean Then
            cell.SetCellValue(CBool(v))
        ElseIf IsNumeric(v) Then
            cell.SetCellValue(CDbl(v))
        Else
            cell.SetCellValue(v.ToString())
        End If
    End Sub
End Class

Public Class Shapes
    Friend Sheet As Worksheet

    ' The drawing object of that name on the sheet (names are stored ending in NUL); an error
    ' when there is none.
    Public Function Item(ByVal Index As String) As Shape
        Dim drawing As HSSFPatriarch = CType(Sheet.Sheet, HSSFSheet).DrawingPatriarch
        If drawing IsNot Nothing Then
            For Each s As HSSFShape In drawing.Children
                If TypeOf s Is HSSFSimpleShape AndAlso (s.Name & "").TrimEnd(ChrW(0)) = Index Then Return New Shape With {.Shape = s}
            Next
        End If
        Throw New ArgumentException("The shape " & Index & " was not found.")
    End Function
End Class

Public Class Shape
    Friend Shape As HSSFSimpleShape

    Public ReadOnly Property TextFrame As TextFrame
        Get
            Return New TextFrame With {.Shape = Shape}
        End Get
    End Property
End Class

Public Class TextFrame
    Friend Shape As HSSFSimpleShape

    Public Function Characters() As Characters
        Return New Characters With {.Shape = Shape}
    End Function
End Class

Public Class Characters
    Friend Shape As HSSFSimpleShape

    Public Property Text As String
        Get
            Return Shape.String.String
        End Get
        Set(ByVal value As String)
            Shape.String = New HSSFRichTextString(value)
        End Set
    End Property
End Class
