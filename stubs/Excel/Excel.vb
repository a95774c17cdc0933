' Stand-in for Microsoft Excel's COM object model (Microsoft.Office.Interop.Excel). There is no
' Excel and no COM here: workbooks live in memory, Workbooks.Open reads a real .xlsx file and
' Workbook.SaveAs writes one, both through the MiniExcel package. Only the types and members that
' seltevan_excel.vb, FindDuplicates.vb and Module1.vb call are here.
Imports System.Collections.Generic
Imports System.IO
Imports System.Linq
Imports MiniExcelLibs

''' <summary>
''' Range, Interior, Areas and ColumnsOrRows hold only a Worksheet and bounds, so every read or
''' write goes straight to that sheet's value and colour dictionaries, and a sheet's extent is
''' whatever its largest stored key gives. Application owns one Workbooks list that Open and Add
''' append to and Quit empties.
''' </summary>
Public Enum XlCellType
    xlCellTypeLastCell = 11
End Enum

Public Enum XlSaveAsAccessMode
    xlNoChange = 1
End Enum

Public Class Application
    Public Property ScreenUpdating As Boolean = True
    Public Property DefaultFilePath As String = ""
    Public ReadOnly Property Workbooks As Workbooks

    Public Sub New()
        Workbooks = New Workbooks()
    End Sub

    Public ReadOnly Property Path As String
        Get
            ' Real Excel gives its own install folder here; this stub gives the running program's
            ' base directory.
            Return AppDomain.CurrentDomain.BaseDirectory
        End Get
    End Property

    ''' <summary>The cells of the active sheet of the last workbook opened or added.</summary>
    Public ReadOnly Property Cells As Range
        Get
            Return CType(Workbooks.Item(Workbooks.Count).ActiveSheet, Worksheet).Cells
        End Get
    End Property

    Public Sub Quit()
        Workbooks.Close()
    End Sub
End Class

Public Class ApplicationClass
    Inherits Application
End Class

Public Class Workbooks
    Private ReadOnly m_books As New List(Of Workbook)

    Public ReadOnly Property Count As Integer
        Get
            Return m_books.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal Index As Integer) As Workbook
        Get
            Return m_books(Index - 1)
        End Get
    End Property

    ''' <summary>Reads every worksheet of an .xlsx file (whatever its name ends with).</summary>
    Public Function Open(ByVal Filename As String, Optional ByVal UpdateLinks As Object = Nothing, Optional ByVal [ReadOnly] As Object = Nothing,
                         Optional ByVal Format As Object = Nothing, Optional ByVal Password As Object = Nothing, Optional ByVal WriteResPassword As Object = Nothing,
                         Optional ByVal IgnoreReadOnlyRecommended As Object = Nothing, Optional ByVal Origin As Object = Nothing, Optional ByVal Delimiter As Object = Nothing,
                         Optional ByVal Editable As Object = Nothing, Optional ByVal Notify As Object = Nothing, Optional ByVal Converter As Object = Nothing,
                         Optional ByVal AddToMru As Object = Nothing, Optional ByVal Local As Object = Nothing, Optional ByVal CorruptLoad As Object = Nothing) As Workbook
        Dim book As New Workbook()
        ' Every optional argument, ReadOnly and Password included, is ignored, and the file is
        ' read as .xlsx content whatever its extension, unlike Excel.
        Using fs As FileStream = File.OpenRead(Filename)
            For Each sheetName As String In fs.GetSheetNames()
                Dim sheet As New Worksheet(sheetName)
                fs.Position = 0
                Dim row As Integer = 0
                For Each cells As IDictionary(Of String, Object) In fs.Query(False, sheetName, ExcelType.XLSX)
                    row += 1
                    For Each cell In cells
                        If cell.Value IsNot Nothing Then sheet.SetValue(row, Worksheet.ColumnNumber(cell.Key), cell.Value)
                    Next
                Next
                book.Worksheets.Add(sheet)
                fs.Position = 0
            Next
        End Using
        m_books.Add(book)
        Return book
    End Function

    ''' <summary>A new workbook with one empty sheet.</summary>
    Public Function Add(Optional ByVal Template As Object = Nothing) As Workbook
        Dim book As New Workbook()
        book.Worksheets.Add(New Worksheet("Sheet1"))
        m_books.Add(book)
        Return book
    End Function

    Public Sub Close()
        m_books.Clear()
    End Sub
End Class

Public Class Workbook
    Public ReadOnly Property Worksheets As New Sheets()

    Public ReadOnly Property ActiveSheet As Object
        Get
            ' Always the first sheet, whereas Excel returns whichever sheet is active.
            Return Worksheets.Item(1)
        End Get
    End Property

    ''' <summary>Writes the workbook as .xlsx content, under whatever name it is given.</summary>
    Public Sub SaveAs(ByVal Filename As Object, Optional ByVal FileFormat As Object = Nothing, Optional ByVal Password As Object = Nothing,
                      Optional ByVal WriteResPassword As Object = Nothing, Optional ByVal ReadOnlyRecommended As Object = Nothing, Optional ByVal CreateBackup As Object = Nothing,
                      Optional ByVal AccessMode As XlSaveAsAccessMode = XlSaveAsAccessMode.xlNoChange, Optional ByVal ConflictResolution As Object = Nothing,
                      Optional ByVal AddToMru As Object = Nothing, Optional ByVal TextCodepage As Object = Nothing, Optional ByVal TextVisualLayout As Object = Nothing,
                      Optional ByVal Local As Object = Nothing)
        Dim sheets As New Dictionary(Of String, Object)
        For Each sheet As Worksheet In Worksheets
            sheets.Add(sheet.Name, sheet.ToRows())
        Next
        ' FileFormat and the password arguments are ignored and the output is always .xlsx; cell
        ' colours and number formats are not written.
        MiniExcel.SaveAs(CStr(Filename), sheets, False, "Sheet1", ExcelType.XLSX, Nothing, True)
    End Sub

    ''' <summary>
    ''' An empty body: unlike Excel, the workbook stays in Workbooks, and SaveChanges and Filename
    ''' are ignored.
    ''' </summary>
    Public Sub Close(Optional ByVal SaveChanges As Object = Nothing, Optional ByVal Filename As Object = Nothing, Optional ByVal RouteWorkbook As Object = Nothing)
    End Sub
End Class

Public Class Sheets
    Implements IEnumerable
    Private ReadOnly m_sheets As New List(Of Worksheet)

    Public ReadOnly Property Count As Integer
        Get
            Return m_sheets.Count
        End Get
    End Property

    ''' <summary>A sheet by its 1-based number or by its name; an unknown name throws.</summary>
    Default Public ReadOnly Property Item(ByVal Index As Object) As Object
        Get
            If TypeOf Index Is String Then
                Dim found As Worksheet = m_sheets.FirstOrDefault(Function(s) s.Name = CStr(Index))
                If found Is Nothing Then Throw New ArgumentException("No worksheet named " & CStr(Index))
                Return found
            End If
            Return m_sheets(CInt(Index) - 1)
        End Get
    End Property

    Friend Sub Add(ByVal sheet As Worksheet)
        m_sheets.Add(sheet)
    End Sub

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return m_sheets.GetEnumerator()
    End Function
End Class

Public Class Worksheet
    Private ReadOnly m_values As New Dictionary(Of Long, Object)
    Private ReadOnly m_colors As New Dictionary(Of Long, Object)
    Public Property Name As String

    Public Sub New(ByVal sheetName As String)
        Name = sheetName
    End Sub

    Public ReadOnly Property Cells As Range
        Get
            Return New Range(Me, 1, 1, 1048576, 16384)
        End Get
    End Property

    ''' <summary>From A1 to the last row and column that hold a value.</summary>
    Public ReadOnly Property UsedRange As Range
        Get
            ' Always starts at A1, whereas Excel's UsedRange starts at the first used cell.
            Return New Range(Me, 1, 1, Math.Max(LastRow, 1), Math.Max(LastColumn, 1))
        End Get
    End Property

    ''' <summary>A range from addresses such as "A1" and "C20".</summary>
    Public ReadOnly Property Range(ByVal Cell1 As Object, Optional ByVal Cell2 As Object = Nothing) As Range
        Get
            Dim first = Address(CStr(Cell1))
            Dim last = If(Cell2 Is Nothing, first, Address(CStr(Cell2)))
            Return New Range(Me, first.Item1, first.Item2, last.Item1, last.Item2)
        End Get
    End Property

    Friend ReadOnly Property LastRow As Integer
        Get
            Return If(m_values.Count = 0, 0, CInt(m_values.Keys.Max(Function(k) k \ 100000)))
        End Get
    End Property

    Friend ReadOnly Property LastColumn As Integer
        Get
            Return If(m_values.Count = 0, 0, CInt(m_values.Keys.Max(Function(k) k Mod 100000)))
        End Get
    End Property

    ''' <summary>One number a cell: row * 100000 + column (columns stop at 16384).</summary>
    Private Shared Function CellKey(ByVal row As Integer, ByVal col As Integer) As Long
        Return CLng(row) * 100000 + col
    End Function

    Friend Function GetValue(ByVal row As Integer, ByVal col As Integer) As Object
        Dim v As Object = Nothing
        m_values.TryGetValue(CellKey(row, col), v)
        Return v
    End Function

    Friend Sub SetValue(ByVal row As Integer, ByVal col As Integer, ByVal value As Object)
        If value Is Nothing Then
            m_values.Remove(CellKey(row, col))
        Else
            m_values(CellKey(row, col)) = value
        End If
    End Sub

    Friend Function GetColor(ByVal row As Integer, ByVal col As Integer) As Object
        Dim v As Object = Nothing
        m_colors.TryGetValue(CellKey(row, col), v)
        Return v
    End Function

    Friend Sub SetColor(ByVal row As Integer, ByVal col As Integer, ByVal value As Object)
        m_colors(CellKey(row, col)) = value
    End Sub

    ''' <summary>The rows for MiniExcel: one dictionary a row, keyed by column letters.</summary>
    Friend Function ToRows() As List(Of Dictionary(Of String, Object))
        Dim rows As New List(Of Dictionary(Of String, Object))
        For r = 1 To Math.Max(LastRow, 1)
            Dim cells As New Dictionary(Of String, Object)
            For c = 1 To Math.Max(LastColumn, 1)
                cells.Add(ColumnLetters(c), GetValue(r, c))
            Next
            rows.Add(cells)
        Next
        Return rows
    End Function

    Friend Shared Function ColumnLetters(ByVal col As Integer) As String
        Dim letters As String = ""
        While col > 0
            letters = Chr(65 + (col - 1) Mod 26) & letters
            col = (col - 1) \ 26
        End While
        Return letters
    End Function

    Friend Shared Function ColumnNumber(ByVal letters As String) As Integer
        Dim col As Integer = 0
        For Each ch As Char In letters.ToUpperInvariant()
            col = col * 26 + (Asc(ch) - 64)
        Next
        Return col
    End Function

    Private Shared Function Address(ByVal cell As String) As Tuple(Of Integer, Integer)
        Dim letters As String = New String(cell.TakeWhile(Function(ch) Char.IsLetter(ch)).ToArray())
        Return Tuple.Create(CInt(cell.Substring(letters.Length)), ColumnNumber(letters))
    End Function
End Class

Public Class Range
    Private ReadOnly m_sheet As Worksheet
    Private ReadOnly m_row1 As Integer, m_col1 As Integer, m_row2 As Integer, m_col2 As Integer

    Friend Sub New(ByVal sheet As Worksheet, ByVal row1 As Integer, ByVal col1 As Integer, ByVal row2 As Integer, ByVal col2 As Integer)
        m_sheet = sheet
        m_row1 = row1 : m_col1 = col1 : m_row2 = row2 : m_col2 = col2
    End Sub

    ''' <summary>The cell at a 1-based position inside this range; setting it sets the cell's value.</summary>
    Default Public Property Item(ByVal RowIndex As Object, Optional ByVal ColumnIndex As Object = Nothing) As Object
        Get
            Dim r = m_row1 + CInt(RowIndex) - 1, c = m_col1 + CInt(If(ColumnIndex, 1)) - 1
            Return New Range(m_sheet, r, c, r, c)
        End Get
        Set(ByVal value As Object)
            CType(Item(RowIndex, ColumnIndex), Range).Value = value
        End Set
    End Property

    ''' <summary>One cell: its value. Several: a 1-based two-dimensional array of their values.</summary>
    Public Property Value As Object
        Get
            If m_row1 = m_row2 AndAlso m_col1 = m_col2 Then Return m_sheet.GetValue(m_row1, m_col1)
            Dim values = Array.CreateInstance(GetType(Object), New Integer() {m_row2 - m_row1 + 1, m_col2 - m_col1 + 1}, New Integer() {1, 1})
            For r = m_row1 To m_row2
                For c = m_col1 To m_col2
                    values.SetValue(m_sheet.GetValue(r, c), r - m_row1 + 1, c - m_col1 + 1)
                Next
            Next
            Return values
        End Get
        Set(ByVal value As Object)
            For r = m_row1 To m_row2
                For c = m_col1 To m_col2
                    ' Unlike Excel, an array assigned to a range of several cells is not spread
                    ' over them; each cell gets the same value.
                    m_sheet.SetValue(r, c, value)
                Next
            Next
        End Set
    End Property

    ''' <summary>
    ''' Kept on this Range object only: it changes neither stored values nor the saved file, unlike
    ''' Excel.
    ''' </summary>
    Public Property NumberFormat As Object

    Public ReadOnly Property Column As Integer
        Get
            Return m_col1
        End Get
    End Property

    ''' <summary>The columns of this range; their Count is the range's width.</summary>
    Public ReadOnly Property Columns As ColumnsOrRows
        Get
            Return New ColumnsOrRows(m_col2 - m_col1 + 1)
        End Get
    End Property

    Public ReadOnly Property Rows As ColumnsOrRows
        Get
            Return New ColumnsOrRows(m_row2 - m_row1 + 1)
        End Get
    End Property

    ''' <summary>A range made here is always one block: one area, itself.</summary>
    Public ReadOnly Property Areas As Areas
        Get
            Return New Areas(Me)
        End Get
    End Property

    Public ReadOnly Property Interior As Interior
        Get
            ' Only the range's top-left cell is coloured, whereas Excel's Interior applies to
            ' every cell of the range.
            Return New Interior(m_sheet, m_row1, m_col1)
        End Get
    End Property

    ''' <summary>xlCellTypeLastCell: the cell at the last used row and column of the sheet.</summary>
    Public Function SpecialCells(ByVal Type As XlCellType, Optional ByVal Value As Object = Nothing) As Range
        Dim r = Math.Max(m_sheet.LastRow, 1), c = Math.Max(m_sheet.LastColumn, 1)
        Return New Range(m_sheet, r, c, r, c)
    End Function
End Class

Public Class ColumnsOrRows
    Public ReadOnly Property Count As Integer

    Friend Sub New(ByVal number As Integer)
        Count = number
    End Sub
End Class

Public Class Areas
    Private ReadOnly m_range As Range

    Friend Sub New(ByVal range As Range)
        m_range = range
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return 1
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal Index As Integer) As Range
        Get
            Return m_range
        End Get
    End Property
End Class

Public Class Interior
    Private ReadOnly m_sheet As Worksheet
    Private ReadOnly m_row As Integer, m_col As Integer

    Friend Sub New(ByVal sheet As Worksheet, ByVal row As Integer, ByVal col As Integer)
        m_sheet = sheet
        m_row = row : m_col = col
    End Sub

    Public Property ColorIndex As Object
        Get
            Return m_sheet.GetColor(m_row, m_col)
        End Get
        Set(ByVal value As Object)
            m_sheet.SetColor(m_row, m_col, value)
        End Set
    End Property
End Class
