' Connects to SQL Server through SqlClient and to ODBC sources (a named data source, a PostgreSQL
' driver or an Access file), and returns data source lists, table lists and query results as
' DataTables or string grids. get_ss_connection and get_odbc_connection turn an exisf040's fields
' into connection strings, and every method that connects calls one of them first. The query
' methods open a connection, begin a transaction, and run a table, view or free SQL selection.
' They copy at most number_of_rows rows as strings, then roll back when testonly is set and commit
' otherwise. Table listing uses GetSchema or INFORMATION_SCHEMA, with direct ODBC32.DLL calls as
' the fallback; those calls also enumerate data source names.
Imports System.Data.SqlClient

''' <summary>
''' All members are Shared, so the class keeps no instance state between calls.
''' </summary>
Public Class seltevan_odbc
    ''' <summary>
    ''' Raw ODBC driver-manager calls. brirera_test and GetUserSystemDSN use them to enumerate data
    ''' sources, and return_sqltables uses them to list tables without the managed Odbc classes.
    ''' </summary>
    Private Declare Function SQLAllocEnv Lib "ODBC32.DLL" (ByRef env As IntPtr) As Short
    Private Declare Function SQLDataSources Lib "ODBC32.DLL" Alias "SQLDataSources" (ByVal henv As IntPtr, ByVal fDirection As Int16, ByVal szDSN As String, ByVal cbDSNMax As Short, ByRef pcbDSN As Short, ByVal szDescription As String, ByVal cbDescriptionMax As Short, ByRef pcbDescription As Short) As Short
    Private Declare Function SQLAllocConnect Lib "ODBC32.DLL" (ByVal henv As IntPtr, ByRef hdbc As IntPtr) As Short
    Private Declare Function SQLDriverConnect Lib "ODBC32.DLL" (ByVal hdbc As IntPtr, ByVal hwnd As IntPtr, ByVal szConnStrIn As String, ByVal cbConnStrIn As Short, ByVal szConnStrOut As IntPtr, ByVal cbConnStrOutMax As Short, ByRef pcbConnStrOut As Short, ByVal fDriverCompletion As Short) As Short
    Private Declare Function SQLAllocStmt Lib "ODBC32.DLL" (ByVal hdbc As IntPtr, ByRef hstmt As IntPtr) As Short
    Private Declare Function SQLTables Lib "ODBC32.DLL" (ByVal hstmt As IntPtr, ByVal szCatalogName As IntPtr, ByVal cbCatalogName As Short, ByVal szSchemaName As IntPtr, ByVal cbSchemaName As Short, ByVal szTableName As IntPtr, ByVal cbTableName As Short, ByVal szTableType As String, ByVal cbTableType As Short) As Short
    Private Declare Function SQLFetch Lib "ODBC32.DLL" (ByVal hstmt As IntPtr) As Short
    Private Declare Function SQLGetData Lib "ODBC32.DLL" (ByVal hstmt As IntPtr, ByVal icol As Short, ByVal fCType As Short, ByVal rgbValue As String, ByVal cbValueMax As IntPtr, ByRef pcbValue As IntPtr) As Short
    Private Declare Function SQLDisconnect Lib "ODBC32.DLL" (ByVal hdbc As IntPtr) As Short
    Private Declare Function SQLFreeHandle Lib "ODBC32.DLL" (ByVal fHandleType As Short, ByVal handle As IntPtr) As Short
    ''' <summary>
    ''' ODBC return code for plain success. The loops below stop on any other code, including
    ''' success with information (1) and the end of the data.
    ''' </summary>
    Private Const SQL_SUCCESS As Integer = 0
    ''' <summary>
    ''' Direction for SQLDataSources: each call returns the entry after the one the previous call
    ''' returned.
    ''' </summary>
    Private Const SQL_FETCH_NEXT As Integer = 1
    ''' <summary>
    ''' Length marker telling ODBC that the string ends at its terminator, not at a given count.
    ''' </summary>
    Private Const SQL_NTS As Short = -3
    ''' <summary>
    ''' Asks SQLGetData to return the column as character data, whatever its SQL type.
    ''' </summary>
    Private Const SQL_C_CHAR As Short = 1


    ''' <summary>
    ''' Prints the name and description of each data source whose description starts with a fixed
    ''' nine-character prefix, then a blank line; it returns nothing.
    ''' </summary>
    Public Shared Sub brirera_test()

        Dim i As IntPtr
        Dim DSN As String
        Dim driver As String
        Dim lnDSN As Int16
        Dim lnDriver As Int16
        Dim ret As Short

        ' An allocation failure (-1) skips the listing. Because ret starts at 0, the loop always
        ' makes at least one call.
        If SQLAllocEnv(i) <> -1 Then
            While ret = SQL_SUCCESS
                ' Fresh 1024-space buffers on each pass match the maximum lengths passed in, so no
                ' text from the previous entry remains.
                DSN = Space(1024)
                driver = Space(1024)
                ret = SQLDataSources(i, SQL_FETCH_NEXT, DSN, 1024, lnDSN, driver, 1024, lnDriver)
                ' The reported lengths cut off the padding; for example, a 6-character name keeps
                ' the first 6 of the 1024 characters.
                DSN = Left(DSN, lnDSN)
                driver = Left(driver, lnDriver)
                ' The final call that returns no entry leaves the buffer blank, so DSN equals
                ' Space(lnDSN) and is skipped instead of printed as an empty entry.
                If DSN <> Space(lnDSN) Then
                    If Left(driver, 9) = "Pervasive" Then
                        Call Console.WriteLine("DSN Name: " & DSN)
                        Call Console.WriteLine("Driver Name: " & driver)
                        Call Console.WriteLine("")
                    End If
                End If
            End While
            ' Releases the environment handle from SQLAllocEnv once the enumeration ends.
            SQLFreeHandle(1, i)
            Call Console.WriteLine()
        End If
    End Sub

    ''' <summary>
    ''' Returns each data source name the ODBC driver manager reports, once, in the order reported.
    ''' The list is empty when the environment cannot be allocated or no source exists.
    ''' </summary>
    Public Shared Function GetUserSystemDSN() As List(Of String)
        Dim DSN_LIST As New List(Of String)
        Dim i As IntPtr
        Dim DSN As String
        Dim driver As String
        Dim lnDSN As Int16
        Dim lnDriver As Int16
        Dim ret As Short

        If SQLAllocEnv(i) <> -1 Then
            While ret = SQL_SUCCESS
                DSN = Space(1024)
                driver = Space(1024)
                ret = SQLDataSources(i, SQL_FETCH_NEXT, DSN, 1024, lnDSN, driver, 1024, lnDriver)
                DSN = Left(DSN, lnDSN)
                driver = Left(driver, lnDriver)
                If DSN <> Space(lnDSN) Then
                    ' Skips a name already in the list. Stored entries are compared after
                    ' trimming, so a name the driver manager returns twice is kept once.
                    If Not DSN_LIST.Any(Function(x) x.Trim = DSN) Then
                        DSN_LIST.Add(DSN)
                    End If
                End If
            End While
            ' Handle type 1 is the environment.
            SQLFreeHandle(1, i)
        End If

        Return DSN_LIST
    End Function

    ''' <summary>
    ''' Builds one key=value piece, or nothing when the value is Nothing or empty. For example,
    ''' (";uid=", " u1 ") gives ";uid=u1" and (";uid=", Nothing) gives "". A value of only spaces is
    ''' not empty, so it yields the key with no value.
    ''' </summary>
    Private Shared Function CheckIfConnectionValuePairIsNull(ByVal inType As String, ByVal inVal As String) As String
        If String.IsNullOrEmpty(inVal) Then
            Return ""
        Else
            Return inType & inVal.Trim
        End If
    End Function

    ''' <summary>
    ''' Builds, but does not open, a SqlConnection from exis_connection. It uses a SQL login when
    ''' integrated is False and Windows authentication otherwise, each with a 10-second connect
    ''' timeout.
    ''' </summary>
    Public Shared Function get_ss_connection(ByVal exis_connection As exisf040, Optional ByVal ignore_database As Boolean = False) As SqlClient.SqlConnection
        Dim output_connection As New SqlClient.SqlConnection()

        ' Example: server "srv", user_id "u1" and an empty password give "Data
        ' Source=srv;uid=u1;Connect Timeout=10". An empty server leaves the string starting with
        ' ";uid=".
        If exis_connection.integrated = False Then
            output_connection.ConnectionString = CheckIfConnectionValuePairIsNull("Data Source=", exis_connection.server) &
                                                 CheckIfConnectionValuePairIsNull(";uid=", exis_connection.user_id) &
                                                 CheckIfConnectionValuePairIsNull(";pwd=", exis_connection.password) &
                                                 ";Connect Timeout=10"
        Else

            ' Integrated mode never reads user_id or password.
            output_connection.ConnectionString = CheckIfConnectionValuePairIsNull("Data Source=", exis_connection.server) &
                                                 ";Persist Security Info=False" &
                                                 ";Integrated Security=true" &
                                                ";Connect Timeout=10"
        End If

        ' ignore_database lets return_sql_server_database_names connect to the server without
        ' naming a catalog. Otherwise a non-empty database adds ";Initial Catalog=..." at the end.
        If ignore_database = False Then

            output_connection.ConnectionString = output_connection.ConnectionString.Trim & CheckIfConnectionValuePairIsNull(";Initial Catalog=", exis_connection.database)
        End If


        Return output_connection
    End Function

    ''' <summary>
    ''' Builds, but does not open, an OdbcConnection for type "O" (a named data source), "P" (the
    ''' PostgreSQL Unicode x64 driver) or "A" (an Access file). Any other type returns the
    ''' connection made at the start, with an empty connection string.
    ''' </summary>
    Public Shared Function get_odbc_connection(ByVal exis_connection As exisf040) As Odbc.OdbcConnection
        Dim output_connection As New Odbc.OdbcConnection

        If exis_connection.type = "O" Then
            output_connection = New Odbc.OdbcConnection("dsn=" & exis_connection.dsn.Trim)
            ' Uid and Pwd are appended only when both password and user_id are non-blank. A
            ' Nothing field throws on Trim, and return_sqltables catches that throw.
            If Not String.IsNullOrEmpty(exis_connection.password.Trim) AndAlso Not String.IsNullOrEmpty(exis_connection.user_id.Trim) Then
                output_connection.ConnectionString = output_connection.ConnectionString.Trim & ";Uid=" & exis_connection.user_id.Trim & ";Pwd=" & exis_connection.password.Trim
            End If
        ElseIf exis_connection.type = "P" Then
            ' Every field is trimmed, so a Nothing server, port, database, user_id or password
            ' throws NullReferenceException instead of returning a connection.
            output_connection = New Odbc.OdbcConnection("Driver={PostgreSQL Unicode(x64)};Server=" & exis_connection.server.Trim &
                                                                                   ";Port=" & exis_connection.port.Trim &
                                                                                    ";Database=" & exis_connection.database.Trim &
                                                                                    ";uid=" & exis_connection.user_id.Trim &
                                                                                    ";Pwd=" & exis_connection.password.Trim)
            ' ssl appends driver options that require an encrypted connection.
            If exis_connection.ssl Then
                output_connection.ConnectionString = output_connection.ConnectionString.Trim & ";SSL=true;sslmode=require;"
            End If
        ElseIf exis_connection.type = "A" Then
            ' DBQ takes the database field as the file path. The user is always Admin, and only
            ' the password comes from exis_connection.
            output_connection = New Odbc.OdbcConnection("Driver={Microsoft Access Driver (*.mdb, *.accdb)};DBQ=" & exis_connection.database.Trim & "; Uid=Admin;Pwd=" & exis_connection.password.Trim & ";")
            If exis_connection.ssl Then
                output_connection.ConnectionString = output_connection.ConnectionString.Trim & ";SSL=true;sslmode=require;"
            End If

        End If

        Return output_connection
    End Function

    ''' <summary>
    ''' The tables ("tables") or views ("views") of the connection from ODBC's own catalog call,
    ''' SQLTables: catalog, schema, name and type, the first four columns that GetSchema gives. The
    ''' table stays empty when the connection fails.
    ''' </summary>
    Private Shared Function return_sqltables(ByVal exis_connection As exisf040, ByVal tabletype As String) As DataTable
        ' The columns are created up front so that every exit, including the early one, returns
        ' the same four-column shape.
        Dim output_datatable As New DataTable
        For Each column_name As String In {"TABLE_CAT", "TABLE_SCHEM", "TABLE_NAME", "TABLE_TYPE"}
            output_datatable.Columns.Add(column_name)
        Next
        Dim env, dbc, stmt As IntPtr
        Dim value As String
        Dim length As IntPtr
        Dim out_length As Short
        Dim connection_string As String
        Try
            connection_string = get_odbc_connection(exis_connection).ConnectionString
        Catch ex As Exception
            ' A page not filled in yet (a server or port still Nothing) gives no connection.
            Return output_datatable
        End Try
        ' Handles are allocated in the order environment, connection, statement, and are freed
        ' below in reverse order.
        SQLAllocEnv(env)
        SQLAllocConnect(env, dbc)
        ' Returns 0 and 1 are success and success with information. The last argument 0 never
        ' prompts.
        If SQLDriverConnect(dbc, IntPtr.Zero, connection_string, SQL_NTS, IntPtr.Zero, 0, out_length, 0) >= 0 Then
            SQLAllocStmt(dbc, stmt)
            ' Null catalog, schema and name pointers with length 0 match every table. "views" in
            ' any case asks for VIEW; every other tabletype, such as "Tables", asks for TABLE.
            SQLTables(stmt, IntPtr.Zero, 0, IntPtr.Zero, 0, IntPtr.Zero, 0, If(tabletype.ToLower = "views", "VIEW", "TABLE"), SQL_NTS)
            ' Stops at the end of the result set, or at the first fetch that does not plainly
            ' succeed.
            While SQLFetch(stmt) = SQL_SUCCESS
                Dim values As New List(Of String)
                ' Columns 1 to 4 are read in order, each into a fresh 1024-space buffer. A
                ' reported length of 8, for example, keeps characters 1 to 8 of that buffer.
                For i As Short = 1 To 4
                    value = Space(1024)
                    SQLGetData(stmt, i, SQL_C_CHAR, value, New IntPtr(1024), length)
                    ' A NULL value reports the length -1 and becomes an empty string.
                    values.Add(Left(value, Math.Max(0, length.ToInt32)))
                Next
                ' The four strings fill TABLE_CAT through TABLE_TYPE by position.
                output_datatable.Rows.Add(values.ToArray)
            End While
            ' Handle types: 3 statement, 2 connection, 1 environment.
            SQLFreeHandle(3, stmt)
            ' Disconnect happens only after a successful connect; the connection and environment
            ' handles below are freed on both paths.
            SQLDisconnect(dbc)
        End If
        SQLFreeHandle(2, dbc)
        SQLFreeHandle(1, env)
        Return output_datatable
    End Function

    ''' <summary>
    ''' Lists tables or views over ODBC with the managed GetSchema and a 999-second connect timeout,
    ''' and falls back on return_sqltables on any failure. Example: for a type "P" connection whose
    ''' port is still Nothing, get_odbc_connection throws and connection_db stays Nothing.
    ''' return_sqltables then catches the same throw and returns its empty four-column table.
    ''' </summary>
    Public Shared Function return_odbc_schema_tables(ByVal exis_connection As exisf040, ByVal tabletype As String) As DataTable
        Dim output_datatable As New DataTable
        Dim connection_db As Odbc.OdbcConnection = Nothing
        Try
            connection_db = get_odbc_connection(exis_connection)
            connection_db.ConnectionTimeout = 999
            connection_db.Open()

            ' tabletype is an ODBC schema collection name such as Tables or Views. Where this
            ' fails (Mono's System.Data.Odbc has no schema metadata), SQLTables gives the list, or
            ' an empty table.
            output_datatable = connection_db.GetSchema(tabletype)

            connection_db.Close()
        Catch ex As Exception
            ' The connection is closed before the fallback, which makes its own separate
            ' connection.
            If connection_db IsNot Nothing Then connection_db.Close()
            output_datatable = return_sqltables(exis_connection, tabletype)
        End Try
        Return output_datatable
    End Function

    ''' <summary>
    ''' Lists SQL Server tables or views from INFORMATION_SCHEMA.TABLES. On any failure the result
    ''' is an empty table with no columns.
    ''' </summary>
    Public Shared Function return_ss_schema_tables(ByVal exis_connection As exisf040, ByVal tabletype As String) As DataTable
        Dim output_datatable As New DataTable
        Dim db_connection As SqlClient.SqlConnection
        Try
            db_connection = get_ss_connection(exis_connection)

            ' Only the exact lowercase words are mapped: "tables" becomes BASE TABLE and "views"
            ' becomes VIEW. Any other value, such as "Tables", is sent upper-cased as "TABLES" and
            ' matches no rows.
            If tabletype = "tables" Then
                tabletype = "BASE TABLE"
            End If
            If tabletype = "views" Then
                tabletype = "VIEW"
            End If
            db_connection.Open()

            ' The table type goes in as a parameter. NOLOCK reads without waiting on locks held by
            ' other sessions, and CommandTimeout 0 lets the query run with no time limit.
            Dim adapter As New SqlClient.SqlDataAdapter("select  * from    INFORMATION_SCHEMA.TABLES   WITH (NOLOCK)  WHERE TABLE_TYPE = @table_type", db_connection)
            adapter.SelectCommand.Parameters.AddWithValue("@table_type", tabletype.ToUpper)
            adapter.SelectCommand.CommandTimeout = 0
            adapter.Fill(output_datatable)

            db_connection.Close()
            db_connection = Nothing
        Catch ex As Exception
            If db_connection IsNot Nothing Then db_connection.Close()
            db_connection = Nothing
        End Try
        Return output_datatable
    End Function

    ''' <summary>
    ''' Follows the same path as return_odbc_schema_tables: GetSchema on the connection from
    ''' get_odbc_connection, and return_sqltables when that fails.
    ''' </summary>
    Public Shared Function return_access_schema_tables(ByVal exis_connection As exisf040, ByVal tabletype As String) As DataTable
        Dim output_datatable As New DataTable
        Dim connection_db As Odbc.OdbcConnection = Nothing
        Try
            connection_db = get_odbc_connection(exis_connection)
            connection_db.ConnectionTimeout = 999
            connection_db.Open()

            ' tabletype is an ODBC schema collection name. Where this fails, SQLTables gives the
            ' list, or an empty table.
            output_datatable = connection_db.GetSchema(tabletype)

            connection_db.Close()
        Catch ex As Exception
            If connection_db IsNot Nothing Then connection_db.Close()
            output_datatable = return_sqltables(exis_connection, tabletype)
        End Try
        Return output_datatable
    End Function

    ''' <summary>
    ''' Runs the selected table, view or SQL text on SQL Server inside a transaction, and returns
    ''' every value as a string in a DataTable named "odbc". When anything in the run throws, it
    ''' returns a one-cell ERROR table instead. number_of_rows caps the rows copied (0 means all),
    ''' and testonly chooses rollback or commit after the rows are read.
    ''' </summary>
    Public Shared Function return_sql_server(ByVal exis_connection As exisf040, ByVal number_of_rows As Integer, ByVal testonly As Boolean) As DataTable
        Dim output_datatable As New DataTable("odbc")

        Dim tran As SqlTransaction

        Dim db_connection As SqlClient.SqlConnection
        Try
            db_connection = get_ss_connection(exis_connection)
            db_connection.Open()
            ' The transaction spans the command, so under testonly the rollback below can undo
            ' what the SQL text changes.
            tran = db_connection.BeginTransaction


            ' Nothing runs for a table selection with no table name and no SQL text. And evaluates
            ' every operand, so sql_text.Trim runs for every selection, and a Nothing sql_text
            ' goes to the error table.
            If String.IsNullOrEmpty(exis_connection.table_name) And exis_connection.ODBC_type_selection = "T" And (String.IsNullOrEmpty(exis_connection.sql_text.Trim) And exis_connection.ODBC_type_selection = "T") Then
            Else
                Dim ss_command As New SqlClient.SqlCommand
                ss_command.CommandTimeout = 0
                ' "T" reads a whole table with the NOLOCK hint, "S" runs sql_text as written, and
                ' "V" reads a view without the hint. Any other selection leaves the command empty,
                ' and nothing runs.
                Select Case exis_connection.ODBC_type_selection
                    Case "T"
                        ss_command.Connection = db_connection
                        ss_command.CommandText = "SELECT * from " & exis_connection.table_name.Trim & " WITH (NOLOCK)"  'WITH (NOLOCK) is added for performance issues
                    Case "S"
                        ss_command.Connection = db_connection
                        ss_command.CommandText = exis_connection.sql_text
                    Case "V"
                        ss_command.Connection = db_connection
                        ss_command.CommandText = "SELECT * from " & exis_connection.table_name.Trim
                End Select
                If Not String.IsNullOrEmpty(ss_command.CommandText.Trim) Then
                    ' SqlClient requires a command on a connection with a pending local
                    ' transaction to be enlisted in it, so this is set before executing.
                    ss_command.Transaction = tran

                    Dim reader As SqlClient.SqlDataReader = ss_command.ExecuteReader
                    Dim my_schema As New DataTable
                    ' A statement without a result set, such as an update, has no schema table.
                    my_schema = If(reader.GetSchemaTable, my_schema)

                    Dim tmp As String
                    Dim original_name As String
                    ' The first field of each schema row is the column name. Repeated names get
                    ' suffixes built on the last attempt: three columns named id become id, id-1
                    ' and id-1-2, because the third tries id, then id-1, then id-1-2.
                    For i As Integer = 0 To my_schema.Rows.Count - 1
                        original_name = my_schema.Rows(i)(0).ToString
                        tmp = original_name
                        Dim x As Integer = 1
                        Do While Not output_datatable.Columns(tmp) Is Nothing
                            tmp = tmp.Trim & "-" & x.ToString.Trim
                            x = x + 1
                        Loop
                        Dim myColumn As New DataColumn(tmp)
                        output_datatable.Columns.Add(myColumn)
                    Next

                    ' counter is the number of rows added plus one. With number_of_rows 3, rows 1
                    ' to 3 are copied and the loop exits when counter reaches 4.
                    Dim counter As Integer = 1
                    While reader.Read
                        If (number_of_rows <> 0 And counter > number_of_rows) Then
                            Exit While
                        End If
                        Dim values As New List(Of String)
                        ' Values are stored as text and database nulls as "N/A", so the array
                        ' fills the columns by position.
                        For i As Integer = 0 To reader.FieldCount - 1
                            If Not IsDBNull(reader.GetValue(i)) Then
                                values.Add(reader.GetValue(i).ToString)

                            Else
                                values.Add("N/A")
                            End If
                        Next
                        output_datatable.Rows.Add(values.ToArray)
                        counter = counter + 1
                    End While

                    ' With a row cap, the command is cancelled before the reader closes, so
                    ' closing need not read the rows that were left.
                    If Not number_of_rows = 0 Then
                        ss_command.Cancel()
                    End If

                    ' The reader has to be closed before the transaction on this connection is
                    ' committed or rolled back below.
                    reader.Close()
                End If
            End If


        Catch ex As Exception
            ' Closing the connection also ends its transaction and reader.
            If db_connection IsNot Nothing Then db_connection.Close()
            ' Error result: one ERROR column holding the exception message, with nothing
            ' committed.
            Dim er_dt As New DataTable("ERROR")
            er_dt.Columns.Add("ERROR")

            Dim values As New List(Of String)
            values.Add(ex.Message.ToString)
            er_dt.Rows.Add(values.ToArray)
            Return er_dt
        End Try

        ' A run with no columns, from a statement without a result set or from no statement at
        ' all, is reported as a one-row Success! table.
        If output_datatable Is Nothing Then
            output_datatable.Columns.Add("Success!")
            Dim values As New List(Of String)
            values.Add("Your command ran successfully!".ToString)
            output_datatable.Rows.Add(values.ToArray)
        ElseIf output_datatable.Columns.Count = 0 Then
            output_datatable.Columns.Add("Success!")
            Dim values As New List(Of String)
            values.Add("Your command ran successfully!".ToString)
            output_datatable.Rows.Add(values.ToArray)
        End If


        ' testonly rolls back, so updates or inserts in sql_text run and are then undone;
        ' otherwise they are committed. A failure here only shows a message box, and the rows are
        ' still returned.
        If testonly = True Then
            Try
                tran.Rollback()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Else
            Try
                tran.Commit()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If

        db_connection.Close()
        db_connection = Nothing

        Return output_datatable
    End Function

    ''' <summary>
    ''' The ODBC counterpart of return_sql_server, using get_odbc_connection with a 99-second
    ''' connect timeout. The table selection has no NOLOCK hint, there is no empty-table-name check,
    ''' and the command runs whenever its text is non-empty.
    ''' </summary>
    Public Shared Function return_odbc_data(ByVal exis_connection As exisf040, ByVal number_of_rows As Integer, ByVal testonly As Boolean) As DataTable
        Dim output_datatable As New DataTable("odbc")

        Dim tran As Odbc.OdbcTransaction

        Dim odbc_connection As Odbc.OdbcConnection
        Try
            odbc_connection = get_odbc_connection(exis_connection)
            odbc_connection.ConnectionTimeout = 99
            odbc_connection.Open()
            tran = odbc_connection.BeginTransaction
            Dim odbc_command As New Odbc.OdbcCommand


            If Not String.IsNullOrEmpty(exis_connection.ODBC_type_selection) Then
                Select Case exis_connection.ODBC_type_selection
                    Case "T"
                        odbc_command.Connection = odbc_connection
                        odbc_command.CommandText = "SELECT * from " & exis_connection.table_name.Trim
                    Case "S"
                        odbc_command.Connection = odbc_connection
                        odbc_command.CommandText = exis_connection.sql_text
                    Case "V"
                        odbc_command.Connection = odbc_connection
                        odbc_command.CommandText = "SELECT * from " & exis_connection.table_name.Trim

                End Select

            End If

            If Not String.IsNullOrEmpty(odbc_command.CommandText) Then

                ' The command is attached to the transaction so that the rollback or commit below
                ' covers what it runs.
                odbc_command.Transaction = tran

                Dim reader As Odbc.OdbcDataReader = odbc_command.ExecuteReader
                Dim x As Integer = 1

                Dim my_schema As New DataTable
                ' A statement without a result set, such as an update, has no schema table.
                my_schema = If(reader.GetSchemaTable, my_schema)

                Dim tmp As String
                Dim original_name As String
                ' Same renaming as in return_sql_server: repeated names gain -1, -2 suffixes
                ' appended to the last try, so every column name in the table is distinct.
                For i As Integer = 0 To my_schema.Rows.Count - 1
                    original_name = my_schema.Rows(i)(0).ToString
                    tmp = original_name
                    Dim z As Integer = 1
                    Do While Not output_datatable.Columns(tmp) Is Nothing
                        tmp = tmp.Trim & "-" & z.ToString.Trim
                        z = z + 1
                    Loop
                    Dim myColumn As New DataColumn(tmp)
                    output_datatable.Columns.Add(myColumn)
                Next

                ' x is the row counter; number_of_rows 0 copies every row.
                While reader.Read
                    If number_of_rows <> 0 And x > number_of_rows Then
                        Exit While
                    End If
                    Dim values As New List(Of String)
                    For i As Integer = 0 To reader.FieldCount - 1
                        If Not IsDBNull(reader.GetValue(i)) Then
                            values.Add(reader.GetValue(i).ToString)

                        Else
                            values.Add("N/A")
                        End If
                    Next
                    output_datatable.Rows.Add(values.ToArray)
                    x = x + 1
                End While
                ' Cancel comes before Close so that a capped read does not drain the rest of the
                ' result.
                If Not number_of_rows = 0 Then
                    odbc_command.Cancel()
                End If

                reader.Close()
            End If


        Catch ex As Exception
            If odbc_connection IsNot Nothing Then odbc_connection.Close()

            Dim er_dt As New DataTable("ERROR")
            er_dt.Columns.Add("ERROR")

            Dim values As New List(Of String)
            values.Add(ex.Message.ToString)
            er_dt.Rows.Add(values.ToArray)
            Return er_dt
        End Try

        ' A selection that ran nothing, or a statement without a result set, leaves no columns and
        ' is reported as Success!.
        If output_datatable.Columns.Count = 0 Then
            output_datatable.Columns.Add("Success!")
            Dim values As New List(Of String)
            values.Add("Your command ran successfully!".ToString)
            output_datatable.Rows.Add(values.ToArray)
        End If


        ' A rollback under testonly undoes whatever the statement changed. A failure of either
        ' call is shown in a message box, and the table is still returned.
        If testonly = True Then
            Try
                tran.Rollback()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Else
            Try
                tran.Commit()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If

        odbc_connection.Close()
        odbc_connection = Nothing

        Return output_datatable
    End Function

    ''' <summary>
    ''' Like return_sql_server, but returns a two-dimensional string array whose first row holds the
    ''' column names and each following row one data row. On failure the array is one row, "ERROR"
    ''' and the message. When the run is skipped or the command is empty, the result is Nothing.
    ''' </summary>
    Public Shared Function return_sql_server_array(ByVal exis_connection As exisf040, ByVal number_of_rows As Integer, ByVal testonly As Boolean) As String(,)
        Dim output_array(,) As String

        Dim tran As SqlTransaction

        Dim master_list As New List(Of List(Of String))

        Dim db_connection As SqlClient.SqlConnection
        Try
            db_connection = get_ss_connection(exis_connection)
            db_connection.Open()
            tran = db_connection.BeginTransaction

            ' Same skip rule as return_sql_server, including the Trim on sql_text for every
            ' selection.
            If String.IsNullOrEmpty(exis_connection.table_name) And exis_connection.ODBC_type_selection = "T" And (String.IsNullOrEmpty(exis_connection.sql_text.Trim) And exis_connection.ODBC_type_selection = "T") Then
            Else
                Dim ss_command As New SqlClient.SqlCommand
                ss_command.CommandTimeout = 0
                Select Case exis_connection.ODBC_type_selection
                    Case "T"
                        ss_command.Connection = db_connection
                        ss_command.CommandText = "SELECT * from " & exis_connection.table_name.Trim & " WITH (NOLOCK)" 'WITH (NOLOCK) is added for performance issues
                    Case "S"
                        ss_command.Connection = db_connection
                        ss_command.CommandText = exis_connection.sql_text
                    Case "V"
                        ss_command.Connection = db_connection
                        ss_command.CommandText = "SELECT * from " & exis_connection.table_name.Trim
                End Select
                If Not String.IsNullOrEmpty(ss_command.CommandText.Trim) Then
                    ss_command.Transaction = tran

                    Dim reader As SqlClient.SqlDataReader = ss_command.ExecuteReader
                    Dim my_schema As New DataTable
                    ' A statement without a result set, such as an update, has no schema table.
                    my_schema = If(reader.GetSchemaTable, my_schema)

                    Dim tmp As String

                    ' master_list is built row by row: first the header of column names as the
                    ' reader gives them, with no renaming, then one list per data row. Example:
                    ' two columns and three rows give four lists of two strings.
                    Dim schema_line As New List(Of String)
                    ReDim output_array(0 To 0, 0 To my_schema.Rows.Count - 1)
                    For i As Integer = 0 To my_schema.Rows.Count - 1
                        tmp = my_schema.Rows(i)(0).ToString
                        schema_line.Add(tmp)
                    Next
                    master_list.Add(schema_line)

                    Dim counter As Integer = 1
                    While reader.Read
                        If (number_of_rows <> 0 And counter > number_of_rows) Then
                            Exit While
                        End If
                        Dim values As New List(Of String)
                        For i As Integer = 0 To reader.FieldCount - 1
                            If Not IsDBNull(reader.GetValue(i)) Then
                                output_array(output_array.GetUpperBound(0), i) = reader.GetValue(i).ToString
                                values.Add(reader.GetValue(i).ToString)

                            Else
                                values.Add("N/A")

                            End If

                        Next
                        master_list.Add(values)
                        counter = counter + 1
                    End While

                    If Not number_of_rows = 0 Then
                        ss_command.Cancel()
                    End If

                    reader.Close()

                    ' The collected rows are passed to util.listToArray, and its result becomes
                    ' the returned grid.
                    output_array = util.listToArray(master_list)

                    master_list.Clear()
                    master_list = Nothing
                End If
            End If

        Catch ex As Exception
            If db_connection IsNot Nothing Then db_connection.Close()
            ' Error result: a one-row array of two cells, "ERROR" and then the message.
            ReDim output_array(0, 1)
            output_array(0, 0) = "ERROR"
            output_array(0, 1) = ex.Message
            Return output_array
        End Try

        ' Runs after the reader is closed; a failure of either call only shows a message box.
        If testonly = True Then
            Try
                tran.Rollback()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Else
            Try
                tran.Commit()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If

        db_connection.Close()
        db_connection = Nothing

        Return output_array
    End Function

    ''' <summary>
    ''' The ODBC counterpart of return_sql_server_array, with a 99-second connect timeout and the
    ''' same header-then-rows layout.
    ''' </summary>
    Public Shared Function return_odbc_data_array(ByVal exis_connection As exisf040, ByVal number_of_rows As Integer, ByVal testonly As Boolean) As String(,)
        Dim output_array(,) As String

        Dim tran As Odbc.OdbcTransaction

        Dim master_list As New List(Of List(Of String))

        Dim odbc_connection As Odbc.OdbcConnection
        Try
            odbc_connection = get_odbc_connection(exis_connection)
            odbc_connection.ConnectionTimeout = 99
            odbc_connection.Open()
            tran = odbc_connection.BeginTransaction
            ' Same skip rule. For any selection other than T, S or V the command text stays empty,
            ' ExecuteReader throws, and the caller gets the ERROR array.
            If String.IsNullOrEmpty(exis_connection.table_name) And exis_connection.ODBC_type_selection = "T" And (String.IsNullOrEmpty(exis_connection.sql_text.Trim) And exis_connection.ODBC_type_selection = "T") Then
            Else
                Dim odbc_command As New Odbc.OdbcCommand
                Select Case exis_connection.ODBC_type_selection
                    Case "T"
                        odbc_command.Connection = odbc_connection
                        odbc_command.CommandText = "SELECT * from " & exis_connection.table_name.Trim
                    Case "S"
                        odbc_command.Connection = odbc_connection
                        odbc_command.CommandText = exis_connection.sql_text
                    Case "V"
                        odbc_command.Connection = odbc_connection
                        odbc_command.CommandText = "SELECT * from " & exis_connection.table_name.Trim
                End Select
                odbc_command.Transaction = tran

                Dim reader As Odbc.OdbcDataReader = odbc_command.ExecuteReader
                Dim x As Integer = 1


                Dim my_schema As New DataTable
                ' A statement without a result set, such as an update, has no schema table.
                my_schema = If(reader.GetSchemaTable, my_schema)

                Dim tmp As String

                Dim schema_line As New List(Of String)
                ReDim output_array(0 To 0, 0 To my_schema.Rows.Count - 1)
                For i As Integer = 0 To my_schema.Rows.Count - 1
                    tmp = my_schema.Rows(i)(0).ToString
                    schema_line.Add(tmp)
                Next
                master_list.Add(schema_line)

                ' x is the number of rows taken plus one. With number_of_rows 2, the loop exits on
                ' its third pass without adding that row.
                While reader.Read
                    If number_of_rows <> 0 And x > number_of_rows Then
                        Exit While
                    End If
                    Dim values As New List(Of String)
                    For i As Integer = 0 To reader.FieldCount - 1
                        If Not IsDBNull(reader.GetValue(i)) Then
                            output_array(output_array.GetUpperBound(0), i) = reader.GetValue(i).ToString
                            values.Add(reader.GetValue(i).ToString)

                        Else
                            values.Add("N/A")
                        End If
                    Next
                    master_list.Add(values)
                    x = x + 1
                End While
                ' Cancelling before Close keeps a capped read from draining the remaining rows.
                If Not number_of_rows = 0 Then
                    odbc_command.Cancel()
                End If

                reader.Close()

                output_array = util.listToArray(master_list)

                master_list.Clear()
                master_list = Nothing
            End If


        Catch ex As Exception
            If odbc_connection IsNot Nothing Then odbc_connection.Close()
            ReDim output_array(0, 1)
            output_array(0, 0) = "ERROR"
            output_array(0, 1) = ex.Message
            Return output_array
        End Try

        ' Nothing run, or a statement that returns no columns, is reported as SUCCESS!.
        If output_array Is Nothing OrElse output_array.GetUpperBound(1) < 0 Then

            ReDim output_array(0, 0)
            output_array(0, 0) = "SUCCESS!"

        End If


        ' The rollback or commit comes after the reader is closed; a failure only shows a message
        ' box.
        If testonly = True Then
            Try
                tran.Rollback()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Else
            Try
                tran.Commit()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If

        odbc_connection.Close()
        odbc_connection = Nothing

        Return output_array
    End Function

    ''' <summary>
    ''' Its signature matches return_sql_server_database_names, so BeginInvoke can run that function
    ''' on a thread-pool thread.
    ''' </summary>
    Private Delegate Function delegate_return_sql_server_database_names(ByVal exis_connection As exisf040) As DataTable
    ''' <summary>
    ''' Runs return_sql_server_database_names off the calling thread and hands its result back
    ''' through dt. While waiting, it advances TSP by 10 every 120 ms, and it blocks its caller
    ''' until the lookup ends.
    ''' </summary>
    Public Shared Sub background_return_sql_server_database_names(ByVal exis_con As exisf040, ByRef TSP As ToolStripProgressBar, ByRef dt As DataTable)
        Dim db_names_delgate As New delegate_return_sql_server_database_names(AddressOf return_sql_server_database_names)
        Dim async_call As IAsyncResult = db_names_delgate.BeginInvoke(exis_con, Nothing, Nothing)
        TSP.Value = 0
        TSP.Minimum = 0
        TSP.Maximum = 100
        While async_call.IsCompleted = False
            System.Threading.Thread.Sleep(120)
            ' The bar wraps: at 100 it resets before adding 10, so it cycles 10, 20 ... 100, 10,
            ' about every 1.2 seconds.
            If TSP.Value = 100 Then
                TSP.Value = 0
            End If
            TSP.Value = TSP.Value + 10
            ' This thread pumps no messages while it waits, so the bar is painted here.
            TSP.ProgressBar.Update()
        End While
        TSP.Value = 0
        ' EndInvoke returns the table once the call has completed; the wait handle is then closed
        ' to release it.
        dt = db_names_delgate.EndInvoke(async_call)
        async_call.AsyncWaitHandle.Close()
    End Sub

    ''' <summary>
    ''' Lists the user databases on the server named in exis_connection, without selecting a
    ''' catalog.
    ''' </summary>
    Public Shared Function return_sql_server_database_names(ByVal exis_connection As exisf040) As DataTable
        Dim output_dt As New DataTable("names")
        Dim ss_conn As SqlConnection = Nothing

        Try
            ss_conn = get_ss_connection(exis_connection, True)
            ss_conn.Open()
            ' database_id above 4 leaves out the system databases master, tempdb, model and msdb,
            ' which hold ids 1 to 4.
            Dim ss_adapter As New SqlDataAdapter("SELECT [name] FROM sys.databases where database_id > 4", ss_conn)
            ss_adapter.Fill(output_dt)
            ss_conn.Close()
            Return output_dt
        Catch ex As Exception
            ' On failure the message is shown, and a one-row table with the same name column is
            ' returned, so callers that read the name column still get a row.
            If ss_conn IsNot Nothing Then ss_conn.Close()
            MsgBox(ex.Message)
            output_dt.Columns.Add("name")
            Dim values As New List(Of String)
            values.Add("ERROR: check server name")
            output_dt.Rows.Add(values.ToArray)
            Return output_dt
        End Try

    End Function

End Class
