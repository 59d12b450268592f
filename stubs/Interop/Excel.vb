' Stand-in for Microsoft Excel automation (COM ProgId "Excel.Application", Microsoft.Office.Interop.Excel) where there is no COM (Mono).
' Only the members src/Fun_Excel.vb and src/frmInvoceC.vb use. Workbooks.Open reads a CSV file into cells as text;
' the members that only style cells keep the values they are given.
Imports System.Collections.Generic
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

Namespace Microsoft.Office.Interop.Excel

    Public Enum XlBordersIndex
        xlEdgeLeft = 7
        xlEdgeTop = 8
        xlEdgeBottom = 9
        xlEdgeRight = 10
    End Enum

    <ProgId("Excel.Application")>
    Public Class Application
        Private ReadOnly _workbooks As Workbooks
        Friend ActiveBook As Workbook

        Public Sub New()
            _workbooks = New Workbooks(Me)
        End Sub

        Public Property Visible As Boolean

        Public ReadOnly Property Workbooks As Workbooks
            Get
                Return _workbooks
            End Get
        End Property

        ' Nothing when no workbook is open, as in Excel.
        Public ReadOnly Property ActiveWorkbook As Workbook
            Get
                Return ActiveBook
            End Get
        End Property

        Public ReadOnly Property ActiveSheet As Worksheet
            Get
                Return OpenBook().ActiveSheet
            End Get
        End Property

        Public ReadOnly Property Worksheets As Sheets
            Get
                Return OpenBook().Worksheets
            End Get
        End Property

        Public ReadOnly Property Cells As Range
            Get
                Return ActiveSheet.Cells
            End Get
        End Property

        ' address in A1 form: "B2" or "E3:G3".
        Public ReadOnly Property Range(address As String) As Range
            Get
                Return ActiveSheet.Range(address)
            End Get
        End Property

        Public Sub Quit()
            _workbooks.CloseAll()
        End Sub

        Private Function OpenBook() As Workbook
            If ActiveBook Is Nothing Then Throw New InvalidOperationException("Excel stand-in: no workbook is open.")
            Return ActiveBook
        End Function
    End Class

    Public Class Workbooks
        Private ReadOnly _app As Application
        Private ReadOnly _list As New List(Of Workbook)

        Friend Sub New(app As Application)
            _app = app
        End Sub

        ' Reads a CSV (or .txt) file: first worksheet, one row per record, one cell per field, all values as text.
        Public Function Open(fileName As String) As Workbook
            Dim ext As String = Path.GetExtension(fileName).ToLowerInvariant()
            If ext <> ".csv" AndAlso ext <> ".txt" Then
                Throw New NotSupportedException("Excel stand-in opens only CSV files: " & fileName)
            End If
            Dim sheet As New Worksheet(Path.GetFileNameWithoutExtension(fileName))
            Dim rows As List(Of List(Of String)) = CsvText.Parse(CsvText.Decode(File.ReadAllBytes(fileName)))
            For r As Integer = 0 To rows.Count - 1
                For c As Integer = 0 To rows(r).Count - 1
                    If rows(r)(c) <> "" Then sheet.SetValue(r + 1, c + 1, rows(r)(c))
                Next
            Next
            Dim book As New Workbook(_app, Me, sheet)
            _list.Add(book)
            _app.ActiveBook = book
            Return book
        End Function

        Friend Sub Remove(book As Workbook)
            _list.Remove(book)
            If _app.ActiveBook Is book Then
                _app.ActiveBook = If(_list.Count > 0, _list(_list.Count - 1), Nothing)
            End If
        End Sub

        Friend Sub CloseAll()
            For Each b As Workbook In _list.ToArray()
                b.Close()
            Next
        End Sub
    End Class

    Public Class Workbook
        Private ReadOnly _app As Application
        Private ReadOnly _owner As Workbooks
        Private ReadOnly _sheets As Sheets
        Friend ActiveSheet As Worksheet

        Friend Sub New(app As Application, owner As Workbooks, sheet As Worksheet)
            _app = app
            _owner = owner
            _sheets = New Sheets()
            sheet.Book = Me
            _sheets.Add(sheet)
            ActiveSheet = sheet
        End Sub

        Friend ReadOnly Property Application As Application
            Get
                Return _app
            End Get
        End Property

        Friend ReadOnly Property Worksheets As Sheets
            Get
                Return _sheets
            End Get
        End Property

        ' Closes without saving.
        Public Sub Close()
            _owner.Remove(Me)
        End Sub
    End Class

    Public Class Sheets
        Private ReadOnly _list As New List(Of Worksheet)

        Friend Sub Add(sheet As Worksheet)
            _list.Add(sheet)
        End Sub

        ' 1-based, as in Excel.
        Default Public ReadOnly Property Item(index As Integer) As Worksheet
            Get
                Return _list(index - 1)
            End Get
        End Property
    End Class

    Public Class Worksheet
        Friend Book As Workbook
        Friend ReadOnly Name As String
        Private ReadOnly _values As New Dictionary(Of String, Object)
        Friend ReadOnly Formats As New Dictionary(Of String, Object)
        Private _minRow, _minCol, _maxRow, _maxCol As Integer

        Friend Sub New(name As String)
            Me.Name = name
        End Sub

        Public Sub Activate()
            Book.ActiveSheet = Me
            Book.Application.ActiveBook = Book
        End Sub

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1, 1048576, 16384)
            End Get
        End Property

        ' The block from the first to the last cell holding a value; A1 on an empty sheet.
        Public ReadOnly Property UsedRange As Range
            Get
                If _maxRow = 0 Then Return New Range(Me, 1, 1, 1, 1)
                Return New Range(Me, _minRow, _minCol, _maxRow, _maxCol)
            End Get
        End Property

        Friend Function Range(address As String) As Range
            Dim parts() As String = address.Replace("$", "").Split(":"c)
            Dim r1, c1, r2, c2 As Integer
            ParseA1(parts(0), r1, c1)
            If parts.Length > 1 Then ParseA1(parts(1), r2, c2) Else r2 = r1 : c2 = c1
            Return New Range(Me, Math.Min(r1, r2), Math.Min(c1, c2), Math.Max(r1, r2), Math.Max(c1, c2))
        End Function

        Private Shared Sub ParseA1(text As String, ByRef row As Integer, ByRef col As Integer)
            Dim s As String = text.Trim().ToUpperInvariant()
            Dim i As Integer = 0
            col = 0
            While i < s.Length AndAlso s(i) >= "A"c AndAlso s(i) <= "Z"c
                col = col * 26 + (AscW(s(i)) - 64)
                i += 1
            End While
            If col = 0 OrElse i = s.Length OrElse Not Integer.TryParse(s.Substring(i), row) OrElse row < 1 Then
                Throw New ArgumentException("Excel stand-in: bad cell address '" & text & "'.")
            End If
        End Sub

        Friend Function GetValue(row As Integer, col As Integer) As Object
            Dim v As Object = Nothing
            _values.TryGetValue(row & "," & col, v)
            Return v
        End Function

        Friend Sub SetValue(row As Integer, col As Integer, value As Object)
            Dim key As String = row & "," & col
            If value Is Nothing OrElse (TypeOf value Is String AndAlso CStr(value) = "") Then
                _values.Remove(key)
                RecountBounds()
                Return
            End If
            _values(key) = value
            If _maxRow = 0 Then
                _minRow = row : _maxRow = row : _minCol = col : _maxCol = col
            Else
                _minRow = Math.Min(_minRow, row) : _maxRow = Math.Max(_maxRow, row)
                _minCol = Math.Min(_minCol, col) : _maxCol = Math.Max(_maxCol, col)
            End If
        End Sub

        Private Sub RecountBounds()
            _minRow = 0 : _minCol = 0 : _maxRow = 0 : _maxCol = 0
            For Each key As String In _values.Keys
                Dim rc() As String = key.Split(","c)
                Dim r As Integer = CInt(rc(0)), c As Integer = CInt(rc(1))
                If _maxRow = 0 Then
                    _minRow = r : _maxRow = r : _minCol = c : _maxCol = c
                Else
                    _minRow = Math.Min(_minRow, r) : _maxRow = Math.Max(_maxRow, r)
                    _minCol = Math.Min(_minCol, c) : _maxCol = Math.Max(_maxCol, c)
                End If
            Next
        End Sub
    End Class

    Public Class Range
        Private ReadOnly _sheet As Worksheet
        Private ReadOnly _r1, _c1, _r2, _c2 As Integer
        Private ReadOnly _rowsView As Boolean

        Friend Sub New(sheet As Worksheet, r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer, Optional rowsView As Boolean = False)
            _sheet = sheet
            _r1 = r1 : _c1 = c1 : _r2 = r2 : _c2 = c2
            _rowsView = rowsView
        End Sub

        ' Cell at (row, col) counted from the range's top-left cell, 1-based.
        Default Public ReadOnly Property Item(row As Integer, col As Integer) As Range
            Get
                Dim r As Integer = _r1 + row - 1, c As Integer = _c1 + col - 1
                Return New Range(_sheet, r, c, r, c)
            End Get
        End Property

        ' The value of the top-left cell: the CSV text, or Nothing for an empty cell. Setting writes every
        ' cell of the range, or only the top-left one once the range is merged.
        Public Property Value As Object
            Get
                Return _sheet.GetValue(_r1, _c1)
            End Get
            Set(v As Object)
                If IsTrue(GetFormat("MergeCells")) Then
                    _sheet.SetValue(_r1, _c1, v)
                    Return
                End If
                For r As Integer = _r1 To _r2
                    For c As Integer = _c1 To _c2
                        _sheet.SetValue(r, c, v)
                    Next
                Next
            End Set
        End Property

        Public ReadOnly Property Rows As Range
            Get
                Return New Range(_sheet, _r1, _c1, _r2, _c2, True)
            End Get
        End Property

        ' Number of rows for a Rows range, else number of cells.
        Public ReadOnly Property Count As Integer
            Get
                If _rowsView Then Return _r2 - _r1 + 1
                Return CInt(Math.Min(CLng(_r2 - _r1 + 1) * (_c2 - _c1 + 1), Integer.MaxValue))
            End Get
        End Property

        Public Sub [Select]()
        End Sub

        Public Property MergeCells As Object
            Get
                Return GetFormat("MergeCells")
            End Get
            Set(v As Object)
                SetFormat("MergeCells", v)
            End Set
        End Property

        Public Property HorizontalAlignment As Object
            Get
                Return GetFormat("HorizontalAlignment")
            End Get
            Set(v As Object)
                SetFormat("HorizontalAlignment", v)
            End Set
        End Property

        Public Property VerticalAlignment As Object
            Get
                Return GetFormat("VerticalAlignment")
            End Get
            Set(v As Object)
                SetFormat("VerticalAlignment", v)
            End Set
        End Property

        Public Property RowHeight As Object
            Get
                Return GetFormat("RowHeight")
            End Get
            Set(v As Object)
                SetFormat("RowHeight", v)
            End Set
        End Property

        Public Property WrapText As Object
            Get
                Return GetFormat("WrapText")
            End Get
            Set(v As Object)
                SetFormat("WrapText", v)
            End Set
        End Property

        Public ReadOnly Property Interior As Interior
            Get
                Return New Interior(Me)
            End Get
        End Property

        Public ReadOnly Property Font As Font
            Get
                Return New Font(Me)
            End Get
        End Property

        Public ReadOnly Property Borders As Borders
            Get
                Return New Borders(Me)
            End Get
        End Property

        ' Formats are kept per range address and name in the sheet.
        Friend Function GetFormat(name As String) As Object
            Dim v As Object = Nothing
            _sheet.Formats.TryGetValue(_r1 & "," & _c1 & ":" & _r2 & "," & _c2 & "|" & name, v)
            Return v
        End Function

        Friend Sub SetFormat(name As String, v As Object)
            _sheet.Formats(_r1 & "," & _c1 & ":" & _r2 & "," & _c2 & "|" & name) = v
        End Sub

        Private Shared Function IsTrue(v As Object) As Boolean
            Return v IsNot Nothing AndAlso TypeOf v Is Boolean AndAlso CBool(v)
        End Function
    End Class

    Public Class Interior
        Private ReadOnly _range As Range

        Friend Sub New(range As Range)
            _range = range
        End Sub

        Public Property ColorIndex As Object
            Get
                Return _range.GetFormat("Interior.ColorIndex")
            End Get
            Set(v As Object)
                _range.SetFormat("Interior.ColorIndex", v)
            End Set
        End Property
    End Class

    Public Class Font
        Private ReadOnly _range As Range

        Friend Sub New(range As Range)
            _range = range
        End Sub

        Public Property Name As Object
            Get
                Return _range.GetFormat("Font.Name")
            End Get
            Set(v As Object)
                _range.SetFormat("Font.Name", v)
            End Set
        End Property

        Public Property Size As Object
            Get
                Return _range.GetFormat("Font.Size")
            End Get
            Set(v As Object)
                _range.SetFormat("Font.Size", v)
            End Set
        End Property

        Public Property Bold As Object
            Get
                Return _range.GetFormat("Font.Bold")
            End Get
            Set(v As Object)
                _range.SetFormat("Font.Bold", v)
            End Set
        End Property

        Public Property Underline As Object
            Get
                Return _range.GetFormat("Font.Underline")
            End Get
            Set(v As Object)
                _range.SetFormat("Font.Underline", v)
            End Set
        End Property
    End Class

    Public Class Borders
        Private ReadOnly _range As Range

        Friend Sub New(range As Range)
            _range = range
        End Sub

        Default Public ReadOnly Property Item(index As XlBordersIndex) As Border
            Get
                Return New Border(_range, index)
            End Get
        End Property
    End Class

    Public Class Border
        Private ReadOnly _range As Range
        Private ReadOnly _index As XlBordersIndex

        Friend Sub New(range As Range, index As XlBordersIndex)
            _range = range
            _index = index
        End Sub

        Public Property Weight As Object
            Get
                Return _range.GetFormat("Borders." & _index.ToString() & ".Weight")
            End Get
            Set(v As Object)
                _range.SetFormat("Borders." & _index.ToString() & ".Weight", v)
            End Set
        End Property
    End Class

    ' Decoding and splitting of CSV text (not part of Excel's object model).
    Friend Module CsvText
        ' A byte order mark decides (UTF-8, UTF-16); without one the bytes are read as UTF-8 when they are
        ' valid UTF-8, else as Big5 (code page 950, the ANSI code page of Traditional Chinese Windows).
        Function Decode(bytes() As Byte) As String
            If bytes.Length >= 3 AndAlso bytes(0) = &HEF AndAlso bytes(1) = &HBB AndAlso bytes(2) = &HBF Then
                Return Encoding.UTF8.GetString(bytes, 3, bytes.Length - 3)
            End If
            If bytes.Length >= 2 AndAlso bytes(0) = &HFF AndAlso bytes(1) = &HFE Then
                Return Encoding.Unicode.GetString(bytes, 2, bytes.Length - 2)
            End If
            If bytes.Length >= 2 AndAlso bytes(0) = &HFE AndAlso bytes(1) = &HFF Then
                Return Encoding.BigEndianUnicode.GetString(bytes, 2, bytes.Length - 2)
            End If
            Try
                Return New UTF8Encoding(False, True).GetString(bytes)
            Catch ex As DecoderFallbackException
                Return Encoding.GetEncoding(950).GetString(bytes)
            End Try
        End Function

        ' Comma-separated records; a field in double quotes may hold commas, line breaks and doubled quotes ("").
        ' A line break ends a record (CRLF, LF or CR). A last empty line does not make a record.
        Function Parse(text As String) As List(Of List(Of String))
            Dim rows As New List(Of List(Of String))
            Dim row As New List(Of String)
            Dim field As New StringBuilder()
            Dim inQuotes As Boolean = False
            Dim i As Integer = 0
            While i < text.Length
                Dim ch As Char = text(i)
                If inQuotes Then
                    If ch = """"c Then
                        If i + 1 < text.Length AndAlso text(i + 1) = """"c Then
                            field.Append(""""c)
                            i += 1
                        Else
                            inQuotes = False
                        End If
                    Else
                        field.Append(ch)
                    End If
                ElseIf ch = """"c Then
                    inQuotes = True
                ElseIf ch = ","c Then
                    row.Add(field.ToString())
                    field.Clear()
                ElseIf ch = vbCr OrElse ch = vbLf Then
                    If ch = vbCr AndAlso i + 1 < text.Length AndAlso text(i + 1) = vbLf Then i += 1
                    row.Add(field.ToString())
                    field.Clear()
                    rows.Add(row)
                    row = New List(Of String)
                Else
                    field.Append(ch)
                End If
                i += 1
            End While
            If field.Length > 0 OrElse row.Count > 0 Then
                row.Add(field.ToString())
                rows.Add(row)
            End If
            Return rows
        End Function
    End Module

End Namespace
