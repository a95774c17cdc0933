' Reads Excel files through Excel COM automation: it lists a workbook's sheet names, finds how
' many columns a sheet uses, and loads a span of columns into a DataTable or a two-dimensional
' string array. Each reader starts its own Excel instance with screen updating off and opens the
' file. It pulls the cell values, then closes the workbook, quits Excel and releases the COM
' references through releaseObject. Failures inside their Try blocks come back as values rather
' than exceptions: Nothing, an empty string, or an error table or array. return_excel_columns
' yields a "1:N" span that the two data readers parse as first and last column numbers. The
' background wrappers run the sheet and column lookups off the calling thread while stepping a
' progress bar.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.Odbc
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports System.IO
Public Class seltevan_excel

    Private Declare Ansi Function SQLAllocEnv Lib "ODBC32.DLL" (ByRef env As Integer) As Short

    ''' <summary>
    ''' Delegate types whose signatures match return_excel_workbooks and return_excel_columns, so
    ''' BeginInvoke can run those methods on a thread-pool thread and EndInvoke can collect their
    ''' results.
    ''' </summary>
    Private Delegate Function return_excel_workbooks_del(ByVal excel_filename As String) As List(Of String)
    Private Delegate Function return_excel_columns_del(ByVal excel_filename As String, ByVal workbook As String) As String

    ''' <summary>
    ''' Runs return_excel_workbooks on a thread-pool thread while the bar steps, as
    ''' data_table_to_seltevan.get_data_backgroundp does. worksheets gets the sheet names, or
    ''' Nothing when the workbook cannot be read.
    ''' </summary>
    Public Shared Sub return_excel_workbooks_background(ByVal excel_filename As String, ByRef worksheets As List(Of String), ByRef TSP As Windows.Forms.ToolStripProgressBar)
        Dim dd As New return_excel_workbooks_del(AddressOf return_excel_workbooks)
        ' No callback or state is passed; the calling thread polls the result in wait_with_bar
        ' instead, so this sub returns only after the lookup has finished.
        Dim ar As IAsyncResult = dd.BeginInvoke(excel_filename, Nothing, Nothing)
        wait_with_bar(ar, TSP)
        ' EndInvoke hands back the worker's list; because return_excel_workbooks catches its own
        ' exceptions, a failure arrives here as Nothing rather than as a thrown exception.
        worksheets = dd.EndInvoke(ar)
        ' The wait handle is closed only after EndInvoke, once nothing reads it any more.
        ar.AsyncWaitHandle.Close()
    End Sub

    ''' <summary>
    ''' Runs return_excel_columns in the background the same way; columns gets "1:N" or "".
    ''' </summary>
    Public Shared Sub return_excel_columns_background(ByVal excel_filename As String, ByVal workbook As String, ByVal hdrhastitles As Boolean, ByRef columns As String, ByRef TSP As Windows.Forms.ToolStripProgressBar)
        Dim dd As New return_excel_columns_del(AddressOf return_excel_columns)
        ' hdrhastitles is not passed on: the delegate takes only the file and the sheet, so the
        ' returned span is the same whether or not the first row holds titles.
        Dim ar As IAsyncResult = dd.BeginInvoke(excel_filename, workbook, Nothing, Nothing)
        wait_with_bar(ar, TSP)
        columns = dd.EndInvoke(ar)
        ar.AsyncWaitHandle.Close()
    End Sub

    ''' <summary>
    ''' Runs on the calling thread, not the worker, and polls IsCompleted every 120 ms. The bar
    ''' climbs by 10 per poll and wraps before the add, so after ten polls it reads 100, and the
    ''' eleventh resets it to 0 and then sets 10. The value therefore stays within 10 to 100, inside
    ''' a bar left at the default maximum of 100.
    ''' </summary>
    Private Shared Sub wait_with_bar(ByVal ar As IAsyncResult, ByVal TSP As Windows.Forms.ToolStripProgressBar)
        TSP.Value = 0
        While ar.IsCompleted = False
            System.Threading.Thread.Sleep(120)
            If TSP.Value = 100 Then
                TSP.Value = 0
            End If
            TSP.Value = TSP.Value + 10
            ' This thread pumps no messages while it waits, so the bar is painted here.
            TSP.ProgressBar.Update()
        End While
        ' Leaves the bar empty once the work is done, as it was before the wait.
        TSP.Value = 0
    End Sub


    ''' <summary>
    ''' Builds an OLE DB connection string from the file extension alone. .xls gets the Jet 4.0
    ''' template and .xlsx the ACE 12.0 template, each with the path put in place of the XLS
    ''' placeholder. HDR is flipped to No when headerHasTitles is False; the two templates spell it
    ''' Yes and YES, so each branch replaces its own casing. Example: book.xlsx with False yields
    ''' Data Source=book.xlsx and HDR=NO. Any other extension, including none, returns an empty
    ''' string.
    ''' </summary>
    Public Shared Function getExcelOledbConString(ByVal excelFilename As String, Optional ByVal headerHasTitles As Boolean = False) As String
        Const constr2003 As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=XLS;Extended Properties=""Excel 8.0;HDR=Yes;IMEX=1"""
        Const constr2012 As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=XLS;Extended Properties=""Excel 12.0 Xml;HDR=YES;IMEX=1"""

        Dim excelConnectionString As String = Nothing

        Dim fileToCheck As String = Nothing
        fileToCheck = excelFilename

        ' The extension is lower-cased first, so .XLS and .Xlsx match as well.
        Select Case Path.GetExtension(fileToCheck).ToLower


            Case ".xls" 'Excel 97-03
                excelConnectionString = constr2003.Replace("XLS", fileToCheck)

                If Not headerHasTitles Then _
                    excelConnectionString = excelConnectionString.Replace("Yes", "No")

            Case ".xlsx" 'Excel 07
                excelConnectionString = constr2012.Replace("XLS", fileToCheck)

                If Not headerHasTitles Then _
                    excelConnectionString = excelConnectionString.Replace("YES", "NO")
            Case Else
                excelConnectionString = ""
        End Select

        Return excelConnectionString
    End Function

    ''' <summary>
    ''' Returns the worksheet names in tab order, read from the 1-based Worksheets collection, which
    ''' holds no chart sheets. Any exception, such as a missing or unreadable file, gives Nothing
    ''' instead of a list.
    ''' </summary>
    Public Shared Function return_excel_workbooks(excel_filename As String) As List(Of String)
        Dim ExcelReader As Excel.Application = Nothing
        Try


            Dim my_workbooks = New List(Of String)

            'Open Excel

            ExcelReader = New Excel.Application
            ExcelReader.ScreenUpdating = False
            Dim WorkBook As Excel.Workbook

            Dim [readonly] As Object = True
            Dim ignorereadonly As Object = True
            ' ReadOnly and IgnoreReadOnlyRecommended are the third and seventh Workbooks.Open
            ' arguments, so the file opens read-only without the read-only-recommended prompt;
            ' every other argument is left at Missing.Value.
            WorkBook = ExcelReader.Workbooks.Open(excel_filename, Missing.Value, [readonly], _
                        Missing.Value, Missing.Value, Missing.Value, _
                       ignorereadonly, Missing.Value, Missing.Value, Missing.Value, _
                       Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value)
            Dim sheet_cnt = WorkBook.Worksheets.Count
            For looper = 1 To sheet_cnt
                my_workbooks.Add(DirectCast(WorkBook.Worksheets(looper), Excel.Worksheet).Name)
            Next
            ' Cleanup order: the workbook is closed without saving and released before Excel
            ' quits, and the application reference is released last.
            WorkBook.Close(False)
            releaseObject(WorkBook)
            ExcelReader.Quit()
            releaseObject(ExcelReader)
            Return my_workbooks
        Catch ex As Exception
            ' Excel started before the failure is quit, with the workbook it opened.
            If ExcelReader IsNot Nothing Then ExcelReader.Quit() : releaseObject(ExcelReader)
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Returns "1:" followed by the column number of the sheet's last used cell, e.g. a last cell
    ''' of G12 gives "1:7", the span form that return_excel_data and return_excel_data_array parse.
    ''' The sheet name is trimmed before the Try, so a Nothing name raises to the caller. An unknown
    ''' sheet or an unreadable file gives an empty string instead.
    ''' </summary>
    Public Shared Function return_excel_columns(excel_filename As String, workbook As String) As String
        workbook = workbook.Trim()
        Dim ExcelReader As Excel.ApplicationClass = Nothing
        Try

            ExcelReader = New Excel.ApplicationClass
            ExcelReader.ScreenUpdating = False
            Dim xlWorkbook As Excel.Workbook

            ' Unlike the other readers, this open passes no read-only arguments.
            xlWorkbook = ExcelReader.Workbooks.Open(excel_filename)

            Dim ws = DirectCast(xlWorkbook.Worksheets(workbook), Excel.Worksheet)
            ' xlCellTypeLastCell is the bottom-right cell of the sheet's used area, so its Column
            ' is the widest column in use, whichever row reaches it.
            Dim xlRange As Excel.Range = ws.Cells.SpecialCells(Excel.XlCellType.xlCellTypeLastCell)
            Dim my_range = "1" + ":" + xlRange.Column.ToString().Trim


            xlWorkbook.Close(False)
            releaseObject(xlRange)
            releaseObject(xlWorkbook)
            ExcelReader.Quit()
            releaseObject(ExcelReader)
            Return my_range
        Catch ex As Exception
            If ExcelReader IsNot Nothing Then ExcelReader.Quit() : releaseObject(ExcelReader)
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Finds a column by name, ignoring leading and trailing blanks on both sides, so "Name "
    ''' matches "Name"; it returns the first match or Nothing and is used to detect title
    ''' collisions.
    ''' </summary>
    Private Shared Function get_column(ds As DataTable, colname As String) As DataColumn
        For Each col As DataColumn In ds.Columns
            If col.ColumnName.Trim() = colname.Trim() Then
                Return col
            End If
        Next
        Return Nothing

    End Function
    ''' <summary>
    ''' Reads the columns named by range, given as "first:last" numbers, row by row into a table
    ''' named EXCEL, with every value stored as a trimmed string. number_of_rows caps the data rows
    ''' read, and "0" means no cap. With hdrhastitles the first sheet row supplies the column names
    ''' and is not added as data. Rows pass through Excel in blocks, and rangecnt counts sheet rows
    ''' across blocks and areas, driving both the title skip and the stop.
    ''' </summary>
    Public Shared Function return_excel_data(excel_filename As String, workbook As String, range As String, hdrhastitles As Boolean, Optional number_of_rows As String = "20") As DataTable
        workbook = workbook.Trim()

        Dim x_start As Integer = 0
        Dim y_start As Integer = 0
        Dim y_duplicate As Integer = 0
        Dim r As String() = Split(range.Trim(), ":")
        Dim rangecnt As Integer = 1
        Dim mytable = New DataTable
        mytable.TableName = "EXCEL"
        ' A range without two numeric parts leaves both bounds at 0; "2:5", for example, reads
        ' columns B through E.
        If r.Count > 1 AndAlso IsNumeric(r(0)) AndAlso IsNumeric(r(1)) Then
            x_start = r(0)
            y_start = r(1)
        End If


        Dim xlApp As Excel.ApplicationClass = Nothing
        Try
            Dim xlWorkbook As Excel.Workbook
            xlApp = New Excel.ApplicationClass
            Dim xlAppCellSearch As Excel.Range

            xlApp.ScreenUpdating = False

            Dim [readonly] As Object = True
            Dim ignorereadonly As Object = True

            xlWorkbook = xlApp.Workbooks.Open(excel_filename, _
                                Missing.Value, [readonly], _
                                Missing.Value, _
                                Missing.Value, _
                                Missing.Value, _
                                ignorereadonly, Missing.Value, _
                                Missing.Value, _
                                Missing.Value, _
                                Missing.Value, _
                                Missing.Value, _
                                Missing.Value, _
                                Missing.Value, _
                                Missing.Value)
            Dim pos = DirectCast(xlWorkbook.Worksheets(workbook), Excel.Worksheet)
            ' UsedRange.Rows.Count sizes the read: 500 used rows with number_of_rows "20" and
            ' titles shrink to 21, while "0" keeps all 500. A non-numeric number_of_rows makes
            ' CInt throw, which lands in the error table.
            Dim EffectiveMaxRows As Integer = pos.UsedRange.Rows.Count
            ' With a row limit only the rows it takes are read, titles included.
            If CInt(number_of_rows) <> 0 AndAlso EffectiveMaxRows > CInt(number_of_rows) + If(hdrhastitles, 1, 0) Then EffectiveMaxRows = CInt(number_of_rows) + If(hdrhastitles, 1, 0)


            Dim group = 200000 'it was heap over flowing at 100,000. It could refine the size over time based on column sizes but needed for xls future.
            ' Blocks hold at most 200000 rows, and a smaller sheet is read in one block. With
            ' 450000 rows the loop starts blocks at 1, 200001 and 400001, and the last block's
            ' range runs past the used rows.
            If EffectiveMaxRows < group Then group = EffectiveMaxRows

            For x = 1 To EffectiveMaxRows Step group
                Dim pos_temp = xlWorkbook.Worksheets(workbook)
                Dim Alphabet As String = Converttoletter(x_start)
                Dim cell As String = Alphabet & x.ToString()
                ' Each block is one rectangle; columns 1 to 3 with x = 1 and group = 21 give A1 to
                ' C21.
                Dim cell2 As String = Converttoletter(y_start) & (x + group - 1).ToString()
                Dim my_range As Excel.Range
                xlAppCellSearch = DirectCast(pos_temp, Excel.Worksheet).Range(cell, cell2)
                Dim per_formatt_areas_count = xlAppCellSearch.Areas.Count
                Dim myDataArray(,) As [Object]

                Dim startdeclared = False

                'set values area by area.
                For area = 1 To per_formatt_areas_count


                    'for each area ( stacked keeps it to one area)
                    my_range = xlAppCellSearch.Areas(area)
                    'get column names
                    If my_range.Value() IsNot Nothing Then

                        ' A multi-cell range returns a 1-based two-dimensional Object array, while
                        ' a single cell returns its bare value. A lone string is therefore wrapped
                        ' in a 2 by 2 array whose element (1, 1) holds it, so the indexing below
                        ' works unchanged.
                        If TypeOf my_range.Value() Is System.Array Then
                            myDataArray = my_range.Value()
                        ElseIf TypeOf my_range.Value() Is String Then
                            myDataArray = New String(1, 1) {{" ", my_range.Value()}, {" ", my_range.Value()}}
                        End If
                        ' Columns are added from the first area that has values: the title cells
                        ' when hdrhastitles is set, otherwise 1, 2, 3 and so on.
                        If Not startdeclared Then
                            For headerrow = 1 To my_range.Columns.Count
                                Dim newcolumn = New DataColumn
                                If hdrhastitles Then
                                    newcolumn.ColumnName = myDataArray(1, headerrow)
                                Else
                                    newcolumn.ColumnName = headerrow.ToString()
                                End If
                                ' Duplicate names get the smallest free numeric suffix: titles
                                ' Name, Name, Name become Name, Name1, Name2, since the third
                                ' finds Name1 taken and moves on to 2.
                                If get_column(mytable, newcolumn.ColumnName) IsNot Nothing Then
                                    y_duplicate = 1
                                    While get_column(mytable, newcolumn.ColumnName.Trim() & y_duplicate.ToString().Trim()) IsNot Nothing
                                        y_duplicate = y_duplicate + 1
                                    End While
                                    newcolumn.ColumnName = newcolumn.ColumnName.Trim() & y_duplicate.ToString().Trim()
                                End If
                                mytable.Columns.Add(newcolumn)
                            Next
                            startdeclared = True
                        End If

                        ' The upper bound of the 1-based array equals the column count, so row_values
                        ' holds exactly one row.
                        Dim row_values(myDataArray.GetUpperBound(1) - 1) As String

                        ' rangecnt 1 is the first sheet row, skipped as data when it holds titles.
                        ' Each kept row is copied into row_values as strings, trimmed, and added
                        ' only when its width matches the table's column count.
                        For row = 1 To myDataArray.GetUpperBound(0)
                            If rangecnt > 1 Or (rangecnt = 1 And Not hdrhastitles) Then
                                For col = 1 To myDataArray.GetUpperBound(1)
                                    row_values(col - 1) = myDataArray(row, col)
                                Next
                                For c = 0 To row_values.GetUpperBound(0)
                                    ' Empty cells arrive as Nothing and are passed over by the
                                    ' trim, so they stay Nothing in the values given to Rows.Add.
                                    If Not String.IsNullOrEmpty(row_values(c)) Then row_values(c) = row_values(c).Trim()
                                Next
                                If mytable.Columns.Count = row_values.Count Then
                                    mytable.Rows.Add(row_values.ToArray())
                                End If

                            End If

                            ' Stops once the cap is reached: with number_of_rows "20" and titles,
                            ' rangecnt 21 is the last row read, giving the title plus 20 data
                            ' rows; without titles it stops at 20. Exit For leaves only the row
                            ' loop.
                            If ((rangecnt = CInt(number_of_rows) And Not hdrhastitles) Or (rangecnt = CInt(number_of_rows) + 1 And hdrhastitles)) And CInt(number_of_rows) <> 0 Then
                                releaseObject(my_range)
                                Exit For
                            Else
                                ' With no cap hit, the row loop ends when rangecnt reaches
                                ' EffectiveMaxRows, so blank rows beyond that count in a block's
                                ' range are not added.
                                If rangecnt = EffectiveMaxRows Then
                                    Exit For
                                Else
                                    rangecnt = rangecnt + 1
                                End If
                            End If

                        Next row
                        myDataArray = Nothing
                        myDataArray = Nothing
                    End If
                    releaseObject(my_range)
                Next 'per area
            Next 'cell'row Step

            ' Cleanup follows the same order as the other readers: close without saving, release
            ' the range and the workbook, then quit and release Excel.
            xlWorkbook.Close(False)
            releaseObject(xlAppCellSearch)
            releaseObject(xlWorkbook)
            xlApp.Quit()
            releaseObject(xlApp)
            Return mytable

        Catch ex As Exception
            If xlApp IsNot Nothing Then xlApp.Quit() : releaseObject(xlApp)
            ' The error result is a one-column table named ERROR, told apart from a normal result
            ' by its TableName; its message ends with rangecnt, the number of sheet rows reached
            ' before the failure.
            Dim mytable1 = New DataTable()
            mytable1.TableName = "ERROR"
            Dim newcolumn = New DataColumn
            newcolumn.ColumnName = "ERROR"
            mytable1.Columns.Add(newcolumn)
            Dim row1 = New List(Of String)()
            row1.Add("There was an error loading your EXCEL spreadsheet. If this is 2003 saved format (xls) make sure it does not exceed maximum limit of approximately 60000 rows. I was able to load: " + rangecnt.ToString())
            mytable1.Rows.Add(row1.ToArray())
            Return mytable1
        End Try
    End Function
    ''' <summary>
    ''' Reads the same rows and columns as return_excel_data into a zero-based String(,), with
    ''' headers written into row 0 and data rows placed after it. Rows pass through Excel in blocks
    ''' of up to 50000. A failure inside the Try returns a one-row array holding "Error" and a
    ''' message.
    ''' </summary>
    Public Shared Function return_excel_data_array(excel_filename As String, workbook As String, range As String, hdrhastitles As Boolean, Optional number_of_rows As String = "20") As String(,)
        workbook = workbook.Trim()

        Dim x_start As Integer = 0
        Dim y_start As Integer = 0
        Dim r As String() = Split(range.Trim(), ":")
        Dim rangecnt As Integer = 1

        If r.Count > 1 AndAlso IsNumeric(r(0)) AndAlso IsNumeric(r(1)) Then
            x_start = r(0)
            y_start = r(1)
        End If
        Dim xlApp As Excel.ApplicationClass = Nothing
        Try

            xlApp = New Excel.ApplicationClass
            Dim xlWorkbook As Excel.Workbook
            Dim xlAppCellSearch As Excel.Range
            xlApp.ScreenUpdating = False
            Dim [readonly] As Object = True
            Dim ignorereadonly As Object = True
            Dim group = 1
            ' hdrhastitles_decval is 1 when the first sheet row holds titles; it shifts the data
            ' rows so that the title row takes no data slot.
            Dim hdrhastitles_decval = 0
            If hdrhastitles Then
                hdrhastitles_decval = 1
            End If
            xlWorkbook = xlApp.Workbooks.Open(excel_filename, _
                    Missing.Value, [readonly], _
                    Missing.Value, _
                    Missing.Value, _
                    Missing.Value, _
                    ignorereadonly, Missing.Value, _
                    Missing.Value, _
                    Missing.Value, _
                    Missing.Value, _
                    Missing.Value, _
                    Missing.Value, _
                    Missing.Value, _
                    Missing.Value)
            Dim EffectiveMaxRows As Integer = DirectCast(xlWorkbook.Worksheets(workbook), Excel.Worksheet).UsedRange.Rows.Count
            ' With a row limit only the rows it takes are read, titles included.
            If CInt(number_of_rows) <> 0 AndAlso EffectiveMaxRows > CInt(number_of_rows) + hdrhastitles_decval Then EffectiveMaxRows = CInt(number_of_rows) + hdrhastitles_decval
            ' Sized for the rows to be read: with titles, 21 rows give indices 0 to 20, row 0 for
            ' the titles and 1 to 20 for the data. The column dimension starts with one slot and
            ' is widened once values are seen.
            Dim mydata_array(EffectiveMaxRows - hdrhastitles_decval, 0) As String




            Dim data_max = 50000
            If EffectiveMaxRows < data_max Then data_max = EffectiveMaxRows
            For x = 1 To EffectiveMaxRows Step data_max
                Dim pos = xlWorkbook.Worksheets(workbook)
                Dim Alphabet As String = Converttoletter(x_start)
                Dim cell As String = Alphabet & x.ToString()
                Dim cell2 As String = Converttoletter(y_start) & (x + data_max - 1).ToString()
                Dim my_range As Excel.Range
                xlAppCellSearch = DirectCast(pos, Excel.Worksheet).Range(cell, cell2)
                Dim per_formatt_areas_count = xlAppCellSearch.Areas.Count
                Dim myDataArray(,) As [Object]
                'set values area by area.
                For area = 1 To per_formatt_areas_count


                    'for each area ( stacked keeps it to one area)
                    my_range = xlAppCellSearch.Areas(area)
                    'get column names
                    If my_range.Value() IsNot Nothing Then
                        If TypeOf my_range.Value() Is System.Array Then
                            myDataArray = my_range.Value()
                        ElseIf TypeOf my_range.Value() Is String Then
                            myDataArray = New String(1, 1) {{" ", my_range.Value()}, {" ", my_range.Value()}}
                        End If

                        ' ReDim Preserve may change only the last dimension, which is why columns
                        ' sit there; the width becomes the area's column count while the row count
                        ' stays the same.
                        ReDim Preserve mydata_array(mydata_array.GetUpperBound(0), myDataArray.GetUpperBound(1) - 1)

                        ' Row 0 gets the title cells when hdrhastitles is set, otherwise the
                        ' numbers 1, 2, 3 and so on.
                        For col = 1 To my_range.Columns.Count
                            If hdrhastitles Then
                                mydata_array(0, col - 1) = myDataArray(1, col)
                            Else
                                mydata_array(0, col - 1) = col.ToString()
                            End If
                        Next

                        releaseObject(my_range)
                        For row = 1 To myDataArray.GetUpperBound(0)
                            If rangecnt > 1 Or (rangecnt = 1 And Not hdrhastitles) Then
                                For col = 1 To myDataArray.GetUpperBound(1)
                                    ' Sheet row row of the block starting at x lands at index row
                                    ' - hdrhastitles_decval + x - 1; with titles in the first
                                    ' block, sheet row 2 goes to index 1, right under the titles.
                                    mydata_array(row - hdrhastitles_decval + x - 1, col - 1) = myDataArray(row, col)
                                Next
                            End If

                            ' Same stop rule as return_excel_data: the capped count plus the title
                            ' row, or EffectiveMaxRows when no cap is hit.
                            If ((rangecnt = CInt(number_of_rows) And Not hdrhastitles) Or (rangecnt = CInt(number_of_rows) + 1 And hdrhastitles)) And CInt(number_of_rows) <> 0 Then
                                Exit For
                            Else
                                If rangecnt = EffectiveMaxRows Then
                                    Exit For
                                Else
                                    rangecnt = rangecnt + 1
                                End If
                            End If

                        Next row
                        myDataArray = Nothing
                        myDataArray = Nothing
                    End If
                    releaseObject(my_range)
                Next 'per area

            Next 'cell'row Step
            xlWorkbook.Close(False)
            releaseObject(xlAppCellSearch)
            releaseObject(xlWorkbook)
            xlApp.Quit()
            releaseObject(xlApp)
            Return mydata_array
        Catch ex As Exception
            If xlApp IsNot Nothing Then xlApp.Quit() : releaseObject(xlApp)
            ' A failure returns a 1 by 2 array, "Error" followed by the message with the number of
            ' rows reached, in place of data.
            Dim errors = New String(,) {{"Error", "There was an error loading your EXCEL spreadsheet. If this is 2003 saved format (xls) make sure it does not exceed maximum limit of approximately 60000 rows. I was able to load: " + rangecnt.ToString()}}
            Return errors
        End Try
    End Function


    ''' <summary>
    ''' Turns a 1-based column number into its letter name: 1 to 26 give A to Z, and 27 to 702 give
    ''' two letters from the quotient and remainder of n - 1 by 26. Example: for 28, Int(27 / 26) =
    ''' 1 gives A and 27 Mod 26 = 1 gives B, making AB.
    ''' </summary>
    Private Shared Function Converttoletter(ByVal ColumnNumber As Integer) As String
        If ColumnNumber > 26 Then
            Return (Chr(Int((ColumnNumber - 1) / 26) + 64) & Chr(((ColumnNumber - 1) Mod 26) + 65))
        Else
            Return Chr(ColumnNumber + 64)
        End If
    End Function



    ''' <summary>
    ''' Calls ReleaseComObject until the runtime wrapper's reference count reaches 0, then forces a
    ''' collection. Any exception, for example from a Nothing or non-COM argument, is swallowed.
    ''' Assigning Nothing clears only this ByVal copy, so callers' variables still hold the released
    ''' wrapper and must not be used afterwards.
    ''' </summary>
    Shared Sub releaseObject(ByVal obj As Object)
        Try
            While (Marshal.ReleaseComObject(obj) > 0)
            End While

            GC.Collect()

        Catch
            obj = Nothing
        Finally
            obj = Nothing
        End Try

    End Sub

End Class
