' Stand-in for Microsoft Excel automation (COM ProgId "Excel.Application", Microsoft.Office.Interop.Excel) where there is no COM (Mono).
' Only the members src/Fun_Excel.vb and src/frmInvoceC.vb use. Workbooks.Open reads a CSV file into cells as text;
' the members that only style cells keep the values they are given.
Imports System.Collections.Generic
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text
Imports Microsoft.VisualBasic.FileIO

Namespace Microsoft.Office.Interop.Excel

    Public Enum XlBordersIndex
        xlEdgeLeft = 7
        xlEdgeTop = 8
        xlEdgeBottom = 9
        xlEdgeRight = 10
    End Enum

    <ProgId("Excel.Application")>
    Public Class Application
        Public Property Visible As Boolean
        Public ReadOnly Property Workbooks As New Workbooks(Me)
        ' Nothing when no workbook is open, as in Excel.
        Public Property ActiveWorkbook As Workbook

        Public ReadOnly Property ActiveSheet As Worksheet
            Get
                If ActiveWorkbook Is Nothing Then Throw New InvalidOperationException("Excel stand-in: no workbook is open.")
                Return ActiveWorkbook.Sheet
            End Get
        End Property

        Public ReadOnly Property Worksheets As Sheets
            Get
                Return New Sheets(ActiveSheet)
            End Get
        End Property

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(ActiveSheet, 1, 1, 1048576, 16384)
            End Get
        End Property

        ' address in A1 form: "B2" or "E3:G3".
        Public ReadOnly Property Range(address As String) As Range
            Get
                Dim corners() As String = address.Split(":"c)
                Dim first As Range = CellAt(corners(0)), last As Range = CellAt(corners(corners.Length - 1))
                Return New Range(ActiveSheet, first.Row, first.Column, last.Row, last.Column)
            End Get
        End Property

        Private Function CellAt(a1 As String) As Range
            Dim letters As String = a1.TrimEnd("0123456789".ToCharArray())
            Dim col As Integer = 0
            For Each ch As Char In letters.ToUpperInvariant()
                col = col * 26 + AscW(ch) - 64
            Next
            Return New Range(ActiveSheet, CInt(a1.Substring(letters.Length)), col, 0, 0)
        End Function

        Public Sub Quit()
            ActiveWorkbook = Nothing
        End Sub
    End Class

    Public Class Workbooks
        Private ReadOnly _app As Application

        Friend Sub New(app As Application)
            _app = app
        End Sub

        ' Reads a CSV file into the first worksheet, one row per record, one cell per field, all as text.
        ' A UTF-8 byte order mark or valid UTF-8 is read as UTF-8, anything else as Big5 (code page 950).
        Public Function Open(fileName As String) As Workbook
            Dim bytes() As Byte = File.ReadAllBytes(fileName)
            Dim text As String
            Try
                text = New UTF8Encoding(False, True).GetString(bytes).TrimStart(ChrW(&HFEFF))
            Catch ex As DecoderFallbackException
                text = Encoding.GetEncoding(950).GetString(bytes)
            End Try
            Dim sheet As New Worksheet
            Using parser As New TextFieldParser(New StringReader(text)) With {.TextFieldType = FieldType.Delimited, .Delimiters = {","}, .HasFieldsEnclosedInQuotes = True, .TrimWhiteSpace = False}
                While Not parser.EndOfData
                    sheet.Rows.Add(parser.ReadFields())
                End While
            End Using
            _app.ActiveWorkbook = New Workbook(_app, sheet)
            Return _app.ActiveWorkbook
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly _app As Application
        Friend ReadOnly Sheet As Worksheet

        Friend Sub New(app As Application, sheet As Worksheet)
            _app = app
            Me.Sheet = sheet
        End Sub

        ' Closes without saving.
        Public Sub Close()
            If _app.ActiveWorkbook Is Me Then _app.ActiveWorkbook = Nothing
        End Sub
    End Class

    Public Class Sheets
        Private ReadOnly _sheet As Worksheet

        Friend Sub New(sheet As Worksheet)
            _sheet = sheet
        End Sub

        ' 1-based, as in Excel; a CSV file has one sheet.
        Default Public ReadOnly Property Item(index As Integer) As Worksheet
            Get
                If index <> 1 Then Throw New ArgumentOutOfRangeException(NameOf(index))
                Return _sheet
            End Get
        End Property
    End Class

    Public Class Worksheet
        Friend ReadOnly Rows As New List(Of String())

        Public Sub Activate()
        End Sub

        ' From A1 to the last row and column holding a field.
        Public ReadOnly Property UsedRange As Range
            Get
                Return New Range(Me, 1, 1, Math.Max(Rows.Count, 1), Math.Max(1, Rows.Select(Function(r) r.Length).DefaultIfEmpty(1).Max()))
            End Get
        End Property

        Friend Property Cell(row As Integer, col As Integer) As Object
            Get
                If row > Rows.Count OrElse col > Rows(row - 1).Length OrElse Rows(row - 1)(col - 1) = "" Then Return Nothing
                Return Rows(row - 1)(col - 1)
            End Get
            Set(value As Object)
                While Rows.Count < row
                    Rows.Add(New String() {})
                End While
                Dim fields() As String = Rows(row - 1)
                If fields.Length < col Then ReDim Preserve fields(col - 1)
                fields(col - 1) = value & ""
                Rows(row - 1) = fields
            End Set
        End Property
    End Class

    Public Class Range
        Private ReadOnly _sheet As Worksheet
        Friend ReadOnly Row, Column, LastRow, LastColumn As Integer

        Friend Sub New(sheet As Worksheet, r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer)
            _sheet = sheet
            Row = r1 : Column = c1 : LastRow = r2 : LastColumn = c2
        End Sub

        ' Cell at (row, col) counted from the range's top-left cell, 1-based.
        Default Public ReadOnly Property Item(r As Integer, c As Integer) As Range
            Get
                Return New Range(_sheet, Row + r - 1, Column + c - 1, Row + r - 1, Column + c - 1)
            End Get
        End Property

        ' The top-left cell's text, Nothing when empty; setting writes the top-left cell, as on a merged range.
        Public Property Value As Object
            Get
                Return _sheet.Cell(Row, Column)
            End Get
            Set(v As Object)
                _sheet.Cell(Row, Column) = v
            End Set
        End Property

        Public ReadOnly Property Rows As Range
            Get
                Return Me
            End Get
        End Property

        ' The number of rows (only Rows.Count is used).
        Public ReadOnly Property Count As Integer
            Get
                Return LastRow - Row + 1
            End Get
        End Property

        Public Sub [Select]()
        End Sub

        Public Property MergeCells As Object
        Public Property HorizontalAlignment As Object
        Public Property VerticalAlignment As Object
        Public Property RowHeight As Object
        Public Property WrapText As Object
        Public ReadOnly Property Interior As New Interior
        Public ReadOnly Property Font As New Font
        Public ReadOnly Property Borders As New Borders
    End Class

    Public Class Interior
        Public Property ColorIndex As Object
    End Class

    Public Class Font
        Public Property Name As Object
        Public Property Size As Object
        Public Property Bold As Object
        Public Property Underline As Object
    End Class

    Public Class Borders
        Private ReadOnly _edges As New Dictionary(Of XlBordersIndex, Border)

        Default Public ReadOnly Property Item(index As XlBordersIndex) As Border
            Get
                If Not _edges.ContainsKey(index) Then _edges(index) = New Border
                Return _edges(index)
            End Get
        End Property
    End Class

    Public Class Border
        Public Property Weight As Object
    End Class

End Namespace
