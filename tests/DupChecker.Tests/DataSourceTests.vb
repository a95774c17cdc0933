Imports System.Windows.Forms
Imports DupChecker
Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>
''' Jobs 2-11: each source loads through data_table_to_seltevan as the main window's Test does, with
''' an exisf040 filled as the form fills it; then the loaders' error paths; Select Table and Enter SQL
''' as the main window opens them.
''' </summary>
Public Class DataSourceTests

    ''' <summary>
    ''' Each row becomes its ItemArray joined by "|". A two-column row of "Smith; John" and "Boston"
    ''' gives "Smith; John|Boston", so a whole table compares to a string array.
    ''' </summary>
    Private Shared Function Rows(ByVal table As DataTable) As String()
        Return table.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToArray()
    End Function

    <Fact>
    Public Sub FlatFile_WithTitlesAndQualifier_LoadsRows()
        Dim file = Path.Combine(NewFolder(), "people.csv")
        ' The first line is the title line. The quoted name holds the delimiter ";" inside the
        ' qualifier, so it must stay one field.
        IO.File.WriteAllText(file, "name;city" & vbCrLf & """Smith; John"";Boston" & vbCrLf & "Jones;Denver" & vbCrLf)
        ' With skip_first_record and firstLineNumberInATextFile "1", the first line gives the
        ' column names rather than a data row, as the next asserts show.
        Dim con As New exisf040 With {.type = "F"c, .file_name = file, .delimiter_type = ";"c, .text_qualifier = """"c, .skip_first_record = True, .firstLineNumberInATextFile = "1"}
        Dim table = data_table_to_seltevan.get_data(con, 20)
        Assert.Equal({"name", "city"}, table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToArray())
        Assert.Equal({"Smith; John|Boston", "Jones|Denver"}, Rows(table))
        ' In the array, row 0 holds column names and data starts at row 1. (2, 0) is the second
        ' data row's first field, "Jones". With 0 every row of this file comes back.
        Dim arr = data_table_to_seltevan.get_data_array(con, 0)
        Assert.Equal("Jones", arr(2, 0))
    End Sub

    <Fact>
    Public Sub XmlFile_LoadsRows()
        Dim file = Path.Combine(NewFolder(), "people.xml")
        IO.File.WriteAllText(file, "<people><person><name>John Smith</name><city>Boston</city></person><person><name>Mary Jones</name><city>Denver</city></person></people>")
        Dim con As New exisf040 With {.type = "X"c, .file_name = file}
        ' Each person element becomes a row and its child elements the columns, in document order.
        Assert.Equal({"John Smith|Boston", "Mary Jones|Denver"}, Rows(data_table_to_seltevan.get_data(con, 20)))
        ' The array that Find Duplicates and ZenvaTo64 read: names, then rows, one column a field.
        Dim arr = data_table_to_seltevan.get_data_array(con, 0)
        ' Upper bounds {2, 1}: row 0 for names, rows 1–2 for the two people, columns 0–1 for name
        ' and city.
        Assert.Equal({2, 1}, {arr.GetUpperBound(0), arr.GetUpperBound(1)})
        Assert.Equal("Denver", arr(2, 1))
        ' A row limit gives that many rows, each filled.
        Assert.Equal(1, data_table_to_seltevan.get_data(con, 1).Rows.Count)
        ' With a limit of 2 the array still reaches row 2, so the limit counts data rows and not
        ' the names row.
        Assert.Equal("Denver", data_table_to_seltevan.get_data_array(con, 2)(2, 1))
    End Sub

    <Fact>
    Public Sub AclFile_CutsRecordsByDictionary()
        Dim folder = NewFolder()
        Dim dictionary = Path.Combine(folder, "people.acl")
        ' The layout gives a 16-character record: NAME from position 1 for 10 characters and CITY
        ' from 11 for 6. "John Smith" is 10 characters and "Boston" 6, so the .fil holds two
        ' records with no separators.
        IO.File.WriteAllText(dictionary, "^FORMAT People People x people.fil" & vbCrLf & "^LAYOUT People 16" & vbCrLf & "NAME ASCII 1 10" & vbCrLf & "CITY ASCII 11 6" & vbCrLf & "^REPORT end" & vbCrLf)
        IO.File.WriteAllText(Path.Combine(folder, "people.fil"), "John SmithBostonMary JonesDenver")
        ' table_name matches the file named on the ^FORMAT line, which ties this file to the
        ' People layout.
        Dim con As New exisf040 With {.type = "C"c, .file_name = Path.Combine(folder, "people.fil"), .table_name = "people.fil", .acl_dictionary_file_name = dictionary}
        Dim table = data_table_to_seltevan.get_data(con, 20)
        Assert.Equal({"NAME", "CITY"}, table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToArray())
        Assert.Equal({"John Smith|Boston", "Mary Jones|Denver"}, Rows(table))
        ' A table whose layout lists no columns reads no records, and the read ends.
        IO.File.WriteAllText(dictionary, "^FORMAT People People x people.fil" & vbCrLf & "^LAYOUT Other 16" & vbCrLf & "NAME ASCII 1 10" & vbCrLf)
        ' Run on a task with a 5-second wait, so a read that never ends fails the test instead of
        ' hanging it. GetUpperBound(1) + 1 is the column count, which must be 0.
        Dim load = Threading.Tasks.Task.Run(Function() data_table_to_seltevan.get_data_array(con, 0))
        Assert.True(load.Wait(5000))
        Assert.Equal(0, load.Result.GetUpperBound(1) + 1)
    End Sub

    <Fact>
    Public Sub Odbc_Dsn_ListedAndLoadsTableViewAndSql()
        ' The DSN must already exist among the machine's user or system DSNs.
        Assert.Contains("dupcheck_maria", seltevan_odbc.GetUserSystemDSN())
        ' ODBC_type_selection picks what is read: "T" the table_name table, "V" the table_name
        ' view, "S" the sql_text statement. The people table holds five rows and people_view two
        ' columns.
        Dim con As New exisf040 With {.type = "O"c, .dsn = "dupcheck_maria", .user_id = "", .password = "", .sql_text = "", .ODBC_type_selection = "T"c, .table_name = "people"}
        Assert.Equal(5, data_table_to_seltevan.get_data(con, 20).Rows.Count)
        con.ODBC_type_selection = "V"c
        con.table_name = "people_view"
        Assert.Equal(2, data_table_to_seltevan.get_data(con, 20).Columns.Count)
        con.ODBC_type_selection = "S"c
        con.sql_text = "SELECT name FROM people WHERE id = '3'"
        Assert.Equal({"Mary Jones"}, Rows(data_table_to_seltevan.get_data(con, 20)))
        ' The array that Find Duplicates reads keeps a one-column result.
        Assert.Equal("Mary Jones", data_table_to_seltevan.get_data_array(con, 0)(1, 0))
        ' A statement without a result set runs; a table selection with no name runs nothing.
        con.sql_text = "UPDATE people SET name = name WHERE id = '3'"
        ' A statement with no result set still yields a one-row table with a message. In the array
        ' form the same run puts "SUCCESS!" at (0, 0).
        Assert.Equal({"Your command ran successfully!"}, Rows(data_table_to_seltevan.get_data(con, 20)))
        Assert.Equal("SUCCESS!", data_table_to_seltevan.get_data_array(con, 0)(0, 0))
        con.ODBC_type_selection = "T"c
        con.table_name = ""
        con.sql_text = ""
        ' "T" with an empty table name and empty SQL also reports "SUCCESS!", the same as a
        ' statement without results.
        Assert.Equal("SUCCESS!", data_table_to_seltevan.get_data_array(con, 0)(0, 0))
    End Sub

    <Fact>
    Public Sub PostgreSql_LoadsTableThroughNamedDriver()
        ' The table name carries its own double quotes and is passed on as written.
        Dim con As New exisf040 With {.type = "P"c, .server = "127.0.0.1", .port = "5432", .database = "dupcheck", .user_id = "dupcheck", .password = "dupcheck", .sql_text = "",
                                      .ODBC_type_selection = "T"c, .table_name = """people"""}
        ' Row 0 holds column names, so "name" at (0, 1) is the second column. An upper bound of 5
        ' in dimension 0 means rows 1–5 hold five records.
        Dim arr = data_table_to_seltevan.get_data_array(con, 0, 2, False)
        Assert.Equal("name", arr(0, 1))
        Assert.Equal(5, arr.GetUpperBound(0))
    End Sub

    ''' <summary>
    ''' Builds a workbook with one sheet, "People": a title row and two people. It saves to the
    ''' given path and quits the Excel instance it started.
    ''' </summary>
    Private Shared Function WriteWorkbook(ByVal file As String) As String
        Dim app As New Excel.ApplicationClass
        Dim book = app.Workbooks.Add("")
        Dim sheet = CType(book.ActiveSheet, Excel.Worksheet)
        sheet.Name = "People"
        Dim cells = {{"name", "city"}, {"John Smith", "Boston"}, {"Mary Jones", "Denver"}}
        For r = 0 To 2
            For c = 0 To 1
                ' Cells is 1-based while the array is 0-based, hence r + 1 and c + 1.
                sheet.Cells(r + 1, c + 1) = cells(r, c)
            Next
        Next
        book.SaveAs(file)
        app.Quit()
        Return file
    End Function

    <Fact>
    Public Sub Excel_WorkbookWithAndWithoutTitles_LoadsSheet()
        Dim file = WriteWorkbook(Path.Combine(NewFolder(), "people.xlsx"))
        ' return_excel_workbooks returns the sheet names of the file, here only "People".
        Assert.Equal({"People"}, seltevan_excel.return_excel_workbooks(file))
        Dim con As New exisf040 With {.type = "E"c, .file_name = file, .worksheet = "People", .skip_first_record = True,
                                      .worksheet_columns = seltevan_excel.return_excel_columns(file, "People")}
        Dim table = data_table_to_seltevan.get_data(con, 20)
        Assert.Equal("name", table.Columns(0).ColumnName)
        Assert.Equal({"John Smith|Boston", "Mary Jones|Denver"}, Rows(table))
        Dim arr = data_table_to_seltevan.get_data_array(con, 0)
        Assert.Equal("Mary Jones", arr(2, 0))

        ' Without titles the title row is data: three rows. The array's row 0 then holds "1" as
        ' the first column's name, and "name" and "Mary Jones" move down to rows 1 and 3.
        con.skip_first_record = False
        Assert.Equal(3, data_table_to_seltevan.get_data(con, 20).Rows.Count)
        arr = data_table_to_seltevan.get_data_array(con, 0)
        Assert.Equal("1", arr(0, 0))
        Assert.Equal("name", arr(1, 0))
        Assert.Equal("Mary Jones", arr(3, 0))
    End Sub

    <Fact>
    Public Sub Loaders_ReportTheirErrors()
        Dim folder = NewFolder()
        ' A missing worksheet.
        Dim book = WriteWorkbook(Path.Combine(folder, "people.xlsx"))
        Dim excel As New exisf040 With {.type = "E"c, .file_name = book, .worksheet = "Nope", .worksheet_columns = "1:2", .skip_first_record = True}
        ' A missing worksheet does not throw. get_data returns a table named "ERROR", and
        ' get_data_array puts "Error" at (0, 0).
        Assert.Equal("ERROR", data_table_to_seltevan.get_data(excel, 20).TableName)
        Assert.Equal("Error", data_table_to_seltevan.get_data_array(excel, 0)(0, 0))
        ' A missing flat file.
        Dim flat As New exisf040 With {.type = "F"c, .file_name = Path.Combine(folder, "none.csv"), .delimiter_type = ","c, .skip_first_record = True, .firstLineNumberInATextFile = "1"}
        ' A missing flat file, unlike the other sources, throws FileNotFoundException out of
        ' get_data_array.
        Assert.Throws(Of FileNotFoundException)(Function() data_table_to_seltevan.get_data_array(flat, 0))
        ' A line with too few fields is left out.
        flat.file_name = Path.Combine(folder, "short.csv")
        ' The title line sets three fields. "4,5" has two, so only the rows of 1 and 6 load.
        IO.File.WriteAllText(flat.file_name, "a,b,c" & vbCrLf & "1,2,3" & vbCrLf & "4,5" & vbCrLf & "6,7,8" & vbCrLf)
        Assert.Equal({"1|2|3", "6|7|8"}, Rows(data_table_to_seltevan.get_data(flat, 20)))
        ' A DSN that does not exist.
        Dim odbc As New exisf040 With {.type = "O"c, .dsn = "no_such_dsn", .user_id = "", .password = "", .sql_text = "", .ODBC_type_selection = "T"c, .table_name = "people"}
        ' A DSN that does not exist gives "ERROR" at (0, 0) rather than an exception.
        Assert.Equal("ERROR", data_table_to_seltevan.get_data_array(odbc, 0)(0, 0))
    End Sub

    ''' <summary>The window with this title that the last click opened, and the rows of its grid's table.</summary>
    Private Shared Function OpenedGrid(ByVal title As String) As String()
        ' Last takes the newest window with that title. The grid and its table stay readable after
        ' Close.
        Dim shown = Application.OpenForms.Cast(Of Form).Last(Function(f) f.Text = title)
        Dim grid = CType(shown.Controls.Find("DGodbc", True)(0), DataGridView)
        shown.Close()
        ' The grid may be bound through a BindingSource or straight to a DataTable; both unwrap to
        ' the table.
        Dim source = If(TypeOf grid.DataSource Is BindingSource, CType(grid.DataSource, BindingSource).DataSource, grid.DataSource)
        Return Rows(CType(source, DataTable))
    End Function

    <Fact>
    Public Sub SelectTable_OnOdbcDsn_ListsTablesAndViews_StoresTheChosenTable()
        ClearRegistry()
        Dim form = StartMainWindow()
        Try
            form.RBodbc.Checked = True
            form.CMBdsn.SelectedItem = "dupcheck_sqlite"
            Click(form, "GNBselectodbcview")
            Dim views = Application.OpenForms.OfType(Of SelectTable).Single()
            ' In SelectTable's grid, cell 2 of each row holds the object name. The view button
            ' lists only the view and the table button only the table.
            Assert.Equal({"people_view"}, views.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(2).Value).ToArray())
            views.Close()
            Click(form, "GNBselecttable")
            Dim tables = Application.OpenForms.OfType(Of SelectTable).Single()
            Assert.Equal({"people"}, tables.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(2).Value).ToArray())
            ' Selecting the row and saving writes the choice back to the main window's label as
            ' "Table: [people]".
            tables.DataGridView1.Rows(0).Selected = True
            tables.GNBsavesettings.PerformClick()
            Assert.Equal("Table: [people]", form.LBtablename.Text)
            Click(form, "GNBtestodbc")
            ' The test button opens a window titled with the DSN, and its grid holds the five
            ' people.
            Assert.Equal(5, OpenedGrid("ODBC connection for: dupcheck_sqlite").Length)
            ' A Postgres page not filled in yet: an empty list, and the program goes on.
            form.RBpostgres.Checked = True
            ' With Postgres chosen but no connection details entered, Select Table still opens
            ' with no rows.
            Click(form, "GNBpgselecttable")
            tables = Application.OpenForms.OfType(Of SelectTable).Single()
            Assert.Equal(0, tables.DataGridView1.Rows.Count)
            tables.Close()
        Finally
            CloseMainWindow(form)
        End Try
    End Sub

    <Fact>
    Public Sub Access_SelectTable_StoresTheChosenTable_TestShowsItsRows()
        ClearRegistry()
        Dim form = StartMainWindow()
        Try
            form.RBaccess.Checked = True
            Using New AnswerDialogs("/var/lib/dupcheck/fruit.mdb")
                Click(form, "GNBselectaccessdatabase")
            End Using
            Click(form, "GNBselectaccesstable")
            Dim tables = Application.OpenForms.OfType(Of SelectTable).Single()
            Dim names = tables.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(2).Value)).ToList()
            Assert.Contains("Fruit Salad", names)
            ' Both "Fruit" and "Fruit Salad" are listed. IndexOf matches the whole name, so the
            ' row for "Fruit" is chosen.
            tables.DataGridView1.Rows(names.IndexOf("Fruit")).Selected = True
            tables.GNBsavesettings.PerformClick()
            Assert.Equal("Table: [Fruit]", form.LBaccesstablename.Text)
            Click(form, "GNBaccesstest")
            ' The Access test window has an empty title. Its first row starts with Apple.
            Dim fruit = OpenedGrid("")
            Assert.Equal(20, fruit.Length)
            Assert.StartsWith("Apple|", fruit(0))
        Finally
            CloseMainWindow(form)
        End Try
    End Sub

    <Fact>
    Public Sub EnterSql_OnOdbcDsn_LoadsRows_ShowsTheDriversError()
        ClearRegistry()
        Dim form = StartMainWindow()
        Try
            form.RBodbc.Checked = True
            form.CMBdsn.SelectedItem = "dupcheck_maria"
            Click(form, "BTselectbefore")
            Dim sql = Application.OpenForms.OfType(Of EnterSQL).Single()
            sql.TBsql.Text = "SELECT name FROM people WHERE id IN ('1', '3')"
            sql.GNBtestodbc.PerformClick()
            Assert.Equal({"John Smith", "Mary Jones"}, OpenedGrid("Show layout for SQL"))
            sql.TBsql.Text = "SELECT nothing FROM people"
            sql.GNBtestodbc.PerformClick()
            ' A failing statement shows the driver's message as the single row of the same grid,
            ' not a message box.
            Assert.Contains("Unknown column 'nothing'", OpenedGrid("Show layout for SQL").Single())
            ' Saving stores the SQL text as typed, even the statement that just failed.
            sql.GNBsavesettings.PerformClick()
            Assert.Equal("SELECT nothing FROM people", form.vl_connection.sql_text)
        Finally
            CloseMainWindow(form)
        End Try
    End Sub

End Class
