' Stands in for Microsoft.Office.Interop.Excel, the Excel host program reached by COM interop: the
' members that the program calls. Cells are held in memory. A workbook file is this stand-in's own
' plain format: UTF-8 text, one line per row, the cells of a row separated by tabs; a backslash,
' tab or line break inside a value is written \\, \t, \n or \r. A file holds one sheet. Merging,
' alignment, borders and page setup are taken and not written to the file. A visible Application
' shows each open workbook in a window.
Imports System.Globalization
Imports System.IO
Imports System.Linq
Imports System.Text

Namespace Microsoft.Office.Interop.Excel

    Public Enum XlPageOrientation
        xlPortrait = 1
    End Enum

    Public Enum XlSaveAsAccessMode
        xlNoChange = 1
        xlExclusive = 3
    End Enum

    Public Enum XlHAlign
        xlHAlignCenter = -4108
    End Enum

    Public Enum XlLineStyle
        xlContinuous = 1
    End Enum

    Public Enum XlBorderWeight
        xlThin = 2
    End Enum

    Public Class Application
        Private _visible As Boolean

        Public Sub New()
            Workbooks = New Workbooks(Me)
        End Sub

        Public ReadOnly Property Workbooks As Workbooks

        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property

        ''' <summary>The stand-in's own version.</summary>
        Public ReadOnly Property Version As String
            Get
                Return GetType(Application).Assembly.GetName().Version.ToString(2)
            End Get
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                If value Then
                    For Each book As Workbook In Workbooks.Books
                        book.Show()
                    Next
                End If
            End Set
        End Property

        ''' <summary>Closes every workbook unsaved, as a hidden Excel does.</summary>
        Public Sub Quit()
            For Each book As Workbook In Workbooks.Books.ToArray()
                book.Close()
            Next
        End Sub
    End Class

    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Class Workbooks
        Private ReadOnly _app As Application
        Private _added As Integer
        Friend ReadOnly Books As New List(Of Workbook)

        Friend Sub New(app As Application)
            _app = app
        End Sub

        ''' <summary>A new empty workbook of one sheet, named Book1.xls, Book2.xls, ... until saved under another name.</summary>
        Public Function Add() As Workbook
            _added += 1
            Return Opened(New Workbook(Me, "Book" & _added & ".xls"))
        End Function

        Public Function Open(Filename As String) As Workbook
            Dim book As New Workbook(Me, Filename)
            book.Sheet.Read(Filename)
            Return Opened(book)
        End Function

        Private Function Opened(book As Workbook) As Workbook
            Books.Add(book)
            If _app.Visible Then book.Show()
            Return book
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly _books As Workbooks
        Private _path As String
        Private _window As Form
        Friend ReadOnly Sheet As New Worksheet

        Friend Sub New(books As Workbooks, path As String)
            _books = books
            _path = path
            Sheets = New Sheets(Sheet)
        End Sub

        Public ReadOnly Property Sheets As Sheets

        Public Sub Save()
            Sheet.Write(_path)
        End Sub

        ''' <summary>The file takes the stand-in's format whatever FileFormat says; AccessMode concerns shared use, which it has not.</summary>
        Public Sub SaveAs(Filename As Object, Optional FileFormat As Object = Nothing, Optional Password As Object = Nothing,
                          Optional WriteResPassword As Object = Nothing, Optional ReadOnlyRecommended As Object = Nothing,
                          Optional CreateBackup As Object = Nothing,
                          Optional AccessMode As XlSaveAsAccessMode = XlSaveAsAccessMode.xlNoChange)
            _path = CStr(Filename)
            Save()
        End Sub

        ''' <summary>Saves only when SaveChanges is True, and closes the window if the workbook is shown.</summary>
        Public Sub Close(Optional SaveChanges As Object = Nothing)
            If SaveChanges IsNot Nothing AndAlso CBool(SaveChanges) Then Save()
            _books.Books.Remove(Me)
            If _window IsNot Nothing Then _window.Close()
            _window = Nothing
        End Sub

        ''' <summary>Shows the sheet as it is now in a grid, columns named A, B, ... and rows numbered from 1.</summary>
        Friend Sub Show()
            If _window IsNot Nothing Then Exit Sub
            Dim grid As New DataGridView With {.Dock = DockStyle.Fill, .VirtualMode = True, .ReadOnly = True,
                .AllowUserToAddRows = False, .RowHeadersWidth = 70}
            For c As Integer = 1 To Math.Max(1, Sheet.LastColumn)
                grid.Columns.Add(Worksheet.ColumnName(c), Worksheet.ColumnName(c))
            Next
            grid.RowCount = Math.Max(1, Sheet.LastRow)
            AddHandler grid.CellValueNeeded, Sub(sender, e) e.Value = Worksheet.Text(Sheet.GetValue(e.RowIndex + 1, e.ColumnIndex + 1))
            AddHandler grid.RowPostPaint, Sub(sender, e) TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(),
                grid.Font, New Point(e.RowBounds.Left + 20, e.RowBounds.Top + 4), grid.RowHeadersDefaultCellStyle.ForeColor)
            _window = New Form With {.Text = Path.GetFileName(_path), .Size = New Size(800, 600)}
            _window.Controls.Add(grid)
            _window.Show()
        End Sub
    End Class

    Public Class Sheets
        Private ReadOnly _sheet As Worksheet

        Friend Sub New(sheet As Worksheet)
            _sheet = sheet
        End Sub

        ''' <summary>Sheets are numbered from 1; a workbook here has one.</summary>
        Default Public ReadOnly Property Item(Index As Object) As Object
            Get
                If CInt(Index) <> 1 Then Throw New ArgumentOutOfRangeException(NameOf(Index))
                Return _sheet
            End Get
        End Property
    End Class

    Public Class Worksheet
        ' The bounds of a sheet of an .xls workbook.
        Friend Const RowLimit As Integer = 65536
        Friend Const ColumnLimit As Integer = 256
        ' Key: (row - 1) * ColumnLimit + column - 1.
        Private ReadOnly _cells As New Dictionary(Of Integer, Object)

        Public ReadOnly Property PageSetup As New PageSetup

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1, RowLimit, ColumnLimit, False)
            End Get
        End Property

        Public ReadOnly Property Rows As Range
            Get
                Return New Range(Me, 1, 1, RowLimit, ColumnLimit, True)
            End Get
        End Property

        ''' <summary>Cell1 and Cell2 are addresses ("A1", "A1:O3") or ranges; the result spans both.</summary>
        Public ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
            Get
                Dim a() As Integer = Area(Cell1)
                If Cell2 IsNot Nothing Then
                    Dim b() As Integer = Area(Cell2)
                    a = {Math.Min(a(0), b(0)), Math.Min(a(1), b(1)), Math.Max(a(2), b(2)), Math.Max(a(3), b(3))}
                End If
                Return New Range(Me, a(0), a(1), a(2), a(3), False)
            End Get
        End Property

        ' {first row, first column, last row, last column}
        Private Function Area(cell As Object) As Integer()
            If TypeOf cell Is Range Then Return DirectCast(cell, Range).Bounds
            Dim parts() As String = CStr(cell).Split(":"c)
            Dim first() As Integer = CellAt(parts(0))
            Dim last() As Integer = CellAt(parts(parts.Length - 1))
            Return {first(0), first(1), last(0), last(1)}
        End Function

        ' "B12" -> {12, 2}
        Private Shared Function CellAt(address As String) As Integer()
            Dim column As Integer = 0
            Dim i As Integer = 0
            address = address.Trim().ToUpperInvariant()
            While i < address.Length AndAlso address(i) >= "A"c AndAlso address(i) <= "Z"c
                column = column * 26 + AscW(address(i)) - AscW("A"c) + 1
                i += 1
            End While
            Return {Integer.Parse(address.Substring(i), CultureInfo.InvariantCulture), column}
        End Function

        Friend Shared Function ColumnName(column As Integer) As String
            Dim name As String = ""
            While column > 0
                name = ChrW(AscW("A"c) + (column - 1) Mod 26) & name
                column = (column - 1) \ 26
            End While
            Return name
        End Function

        Friend Function GetValue(row As Integer, column As Integer) As Object
            Dim value As Object = Nothing
            _cells.TryGetValue((row - 1) * ColumnLimit + column - 1, value)
            Return value
        End Function

        Friend Sub SetValue(row As Integer, column As Integer, value As Object)
            If row < 1 OrElse row > RowLimit OrElse column < 1 OrElse column > ColumnLimit Then Throw New ArgumentOutOfRangeException(NameOf(row))
            Dim key As Integer = (row - 1) * ColumnLimit + column - 1
            If value Is Nothing Then
                _cells.Remove(key)
            Else
                _cells(key) = value
            End If
        End Sub

        Friend Sub Clear(row1 As Integer, column1 As Integer, row2 As Integer, column2 As Integer)
            For Each key As Integer In _cells.Keys.ToArray()
                Dim row As Integer = key \ ColumnLimit + 1, column As Integer = key Mod ColumnLimit + 1
                If row >= row1 AndAlso row <= row2 AndAlso column >= column1 AndAlso column <= column2 Then _cells.Remove(key)
            Next
        End Sub

        Friend ReadOnly Property LastRow As Integer
            Get
                Return If(_cells.Count = 0, 0, _cells.Keys.Max() \ ColumnLimit + 1)
            End Get
        End Property

        Friend ReadOnly Property LastColumn As Integer
            Get
                Return If(_cells.Count = 0, 0, _cells.Keys.Max(Function(k) k Mod ColumnLimit) + 1)
            End Get
        End Property

        ''' <summary>A value as the file and the window show it: numbers and dates in the invariant culture.</summary>
        Friend Shared Function Text(value As Object) As String
            Return Convert.ToString(value, CultureInfo.InvariantCulture)
        End Function

        Friend Sub Write(path As String)
            Dim file As New StringBuilder()
            Dim columns As Integer = LastColumn
            For row As Integer = 1 To LastRow
                Dim line As New StringBuilder()
                For column As Integer = 1 To columns
                    If column > 1 Then line.Append(vbTab)
                    line.Append(Text(GetValue(row, column)).Replace("\", "\\").Replace(vbTab, "\t").Replace(vbLf, "\n").Replace(vbCr, "\r"))
                Next
                file.Append(line.ToString().TrimEnd(CChar(vbTab))).Append(vbLf)
            Next
            IO.File.WriteAllText(path, file.ToString(), New UTF8Encoding(False))
        End Sub

        ''' <summary>Every value comes back as text.</summary>
        Friend Sub Read(path As String)
            _cells.Clear()
            Dim lines() As String = IO.File.ReadAllLines(path, Encoding.UTF8)
            For row As Integer = 1 To lines.Length
                Dim fields() As String = lines(row - 1).Split(CChar(vbTab))
                For column As Integer = 1 To fields.Length
                    If fields(column - 1) <> "" Then SetValue(row, column, Unescape(fields(column - 1)))
                Next
            Next
        End Sub

        Private Shared Function Unescape(field As String) As String
            Dim value As New StringBuilder()
            Dim i As Integer = 0
            While i < field.Length
                If field(i) = "\"c AndAlso i + 1 < field.Length Then
                    i += 1
                    Select Case field(i)
                        Case "t"c : value.Append(vbTab)
                        Case "n"c : value.Append(vbLf)
                        Case "r"c : value.Append(vbCr)
                        Case Else : value.Append(field(i))
                    End Select
                Else
                    value.Append(field(i))
                End If
                i += 1
            End While
            Return value.ToString()
        End Function
    End Class

    Public Class PageSetup
        Public Property Orientation As XlPageOrientation = XlPageOrientation.xlPortrait
    End Class

    ''' <summary>A block of cells of one sheet.</summary>
    Public Class Range
        Private ReadOnly _sheet As Worksheet
        Private ReadOnly _row1, _column1, _row2, _column2 As Integer
        Private ReadOnly _wholeRows As Boolean

        Friend Sub New(sheet As Worksheet, row1 As Integer, column1 As Integer, row2 As Integer, column2 As Integer, wholeRows As Boolean)
            _sheet = sheet
            _row1 = row1
            _column1 = column1
            _row2 = row2
            _column2 = column2
            _wholeRows = wholeRows
        End Sub

        Friend ReadOnly Property Bounds As Integer()
            Get
                Return {_row1, _column1, _row2, _column2}
            End Get
        End Property

        ''' <summary>The cell at (RowIndex, ColumnIndex) counted from this range's top left cell, both from 1; setting it sets that cell's value.</summary>
        Default Public Property Item(RowIndex As Object, ColumnIndex As Object) As Object
            Get
                Dim row As Integer = _row1 + CInt(RowIndex) - 1, column As Integer = _column1 + CInt(ColumnIndex) - 1
                Return New Range(_sheet, row, column, row, column, False)
            End Get
            Set(value As Object)
                _sheet.SetValue(_row1 + CInt(RowIndex) - 1, _column1 + CInt(ColumnIndex) - 1, value)
            End Set
        End Property

        ''' <summary>Reads the top left cell; setting it sets every cell of the range.</summary>
        Public Property Value As Object
            Get
                Return _sheet.GetValue(_row1, _column1)
            End Get
            Set(value As Object)
                For row As Integer = _row1 To _row2
                    For column As Integer = _column1 To _column2
                        _sheet.SetValue(row, column, value)
                    Next
                Next
            End Set
        End Property

        ''' <summary>Rows counts rows; any other range counts cells.</summary>
        Public ReadOnly Property Count As Integer
            Get
                Return If(_wholeRows, _row2 - _row1 + 1, (_row2 - _row1 + 1) * (_column2 - _column1 + 1))
            End Get
        End Property

        Public Sub Clear()
            _sheet.Clear(_row1, _column1, _row2, _column2)
        End Sub

        ''' <summary>The cells keep their values: the plain format has no merged cells.</summary>
        Public Sub Merge()
        End Sub

        Public Property HorizontalAlignment As Object
        Public Property VerticalAlignment As Object
        Public ReadOnly Property Borders As New Borders
    End Class

    Public Class Borders
        Public Property LineStyle As Object
        Public Property Weight As Object
        Public Property Color As Object
    End Class

End Namespace

Namespace Microsoft.Office.Core

    ''' <summary>Named by an Imports line only.</summary>
    Public Enum MsoControlType
        msoControlButton = 1
    End Enum

End Namespace
