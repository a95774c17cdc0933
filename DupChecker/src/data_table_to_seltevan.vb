' Dispatches a connection record to a loader chosen by its one-letter type code. get_data returns
' the data as a DataTable and get_data_array as a String(,). The background wrappers run a loader
' or schema query through a delegate's BeginInvoke. Meanwhile the calling thread blocks and
' animates a ToolStripProgressBar, and the result is handed back through a ByRef argument.
' Separate helpers serialize a table to XML text, replace nonprintable characters with spaces, and
' gzip a cleaned string.
Imports System.Data
Imports System.IO
Imports System.Runtime.InteropServices


Public Class data_table_to_seltevan

    ' ***************************************************************************************************************
    ' *** Used to return a flat file, an Excel file, an ACL file, an XML file, or a table from an ODBC database.
    ' ***************************************************************************************************************
    Shared Function get_data(ByVal seltevan_con As exisf040, ByVal number_of_records As Integer,
                             Optional step_number As Integer = 2,
                             Optional testonly As Boolean = True) As DataTable

        Dim resp_data As New DataTable

        ' Codes O, A and P all go to return_odbc_data, and S goes to return_sql_server. B, D, Q, R
        ' and any unknown code leave resp_data as a new DataTable with no columns or rows.
        Select Case seltevan_con.type
            Case "E" ' *** Excel File
                resp_data = seltevan_excel.return_excel_data(seltevan_con.file_name, seltevan_con.worksheet,
                                                     seltevan_con.worksheet_columns,
                                                     seltevan_con.skip_first_record, number_of_records)

            Case "F" ' *** Flat File
                resp_data = flatfile.return_ff_data(seltevan_con.file_name, seltevan_con.skip_first_record,
                                        seltevan_con.delimiter_type, seltevan_con.text_qualifier, number_of_records, seltevan_con.firstLineNumberInATextFile)

            Case "O" ' *** ODBC
                resp_data = seltevan_odbc.return_odbc_data(seltevan_con, number_of_records, testonly)
            Case "A" ' *** Access
                resp_data = seltevan_odbc.return_odbc_data(seltevan_con, number_of_records, testonly)
            Case "S" ' *** SQL Server
                resp_data = seltevan_odbc.return_sql_server(seltevan_con, number_of_records, testonly)
            Case "P" ' *** POSTGRES
                resp_data = seltevan_odbc.return_odbc_data(seltevan_con, number_of_records, testonly)
            Case "X" ' *** XML FILE
                resp_data = flatfile.return_xml_data(seltevan_con.file_name, number_of_records)
            Case "C" ' *** ACL FILE
                ' The connection's table_name is passed as the .fil name that return_acl_data
                ' looks up among the dictionary's FORMAT entries.
                resp_data = acl.return_acl_data(seltevan_con.file_name, seltevan_con.table_name, seltevan_con.acl_dictionary_file_name, number_of_records)
            Case "B" ' *** Oracle ??
            Case "D" 'DB2
            Case "Q" 'Quick Books
            Case "R" 'Peachtree
        End Select

        Return resp_data

    End Function

    ''' <summary>
    ''' Uses the same dispatch as get_data, except that B, D, Q, R and unknown codes reach Case Else
    ''' and return Nothing, so callers must test for Nothing.
    ''' </summary>
    Shared Function get_data_array(ByVal seltevan_con As exisf040, ByVal number_of_records As Integer,
                             Optional step_number As Integer = 2,
                             Optional testonly As Boolean = True) As String(,)

        Select Case seltevan_con.type
            Case "E" ' *** Excel File
                Return seltevan_excel.return_excel_data_array(seltevan_con.file_name, seltevan_con.worksheet,
                                                     seltevan_con.worksheet_columns,
                                                     seltevan_con.skip_first_record, number_of_records)

            Case "F" ' *** Flat File
                Return flatfile.return_ff_data_array(seltevan_con.file_name, seltevan_con.skip_first_record,
                                        seltevan_con.delimiter_type, seltevan_con.text_qualifier, number_of_records, seltevan_con.firstLineNumberInATextFile)

            Case "O" ' *** ODBC
                Return seltevan_odbc.return_odbc_data_array(seltevan_con, number_of_records, testonly)
            Case "A" ' *** Access
                Return seltevan_odbc.return_odbc_data_array(seltevan_con, number_of_records, testonly)
            Case "S" ' *** SQL Server
                Return seltevan_odbc.return_sql_server_array(seltevan_con, number_of_records, testonly)
            Case "P" ' *** POSTGRES
                Return seltevan_odbc.return_odbc_data_array(seltevan_con, number_of_records, testonly)
            Case "X" ' *** XML FILE
                Return flatfile.return_xml_data_array(seltevan_con.file_name, number_of_records)
            Case "C" ' *** ACL FILE
                Return acl.return_acl_data_array(seltevan_con.file_name, seltevan_con.table_name, seltevan_con.acl_dictionary_file_name, number_of_records)
            Case Else
                Return Nothing

        End Select

    End Function

    Private Delegate Function get_data_background(ByVal seltevan_con As exisf040, ByVal number_of_records As Integer,
                                                  ByVal step_number As Integer, ByVal testonly As Boolean) As DataTable

    ''' <summary>
    ''' Runs get_data asynchronously while the calling thread polls every 120 ms and advances TSP by
    ''' 10, wrapping at 100. Minimum and Maximum are not set here, so the bar's range must already
    ''' reach 100, or setting Value throws. The result reaches dt only once the call has completed.
    ''' </summary>
    Public Shared Sub get_data_backgroundp(ByVal seltevan_con As exisf040, ByRef TSP As Windows.Forms.ToolStripProgressBar,
                                          ByRef dt As DataTable, ByVal number_of_records As Integer, Optional step_num As Integer = 2,
                                          Optional testonly As Boolean = True)

        ' *** These will start new iterators and return a data table.

        Dim dd As New get_data_background(AddressOf data_table_to_seltevan.get_data)
        Dim ar As IAsyncResult = dd.BeginInvoke(seltevan_con, number_of_records, step_num, testonly, Nothing, Nothing)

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

        TSP.Value = 0
        Try

            ' An exception from get_data comes back as an ERROR table, as the loaders report theirs.
            dt = dd.EndInvoke(ar)
        Catch ex As Exception
            dt = acl.return_error_table(ex.Message)
        End Try

        ar.AsyncWaitHandle.Close()

    End Sub

    Public Delegate Function async_get_database_tables(ByVal seltevan_con As exisf040) As DataTable
    ''' <summary>
    ''' One delegate type serves both schema wrappers below, because both schema functions match
    ''' this signature.
    ''' </summary>
    Public Delegate Function async_return_odbc_schema_tables(ByVal seltevan_con As exisf040, ByVal tabletype As String) As DataTable

    ''' <summary>
    ''' Uses the same busy-wait as get_data_backgroundp, but sets the bar's range to 0–100 itself.
    ''' It has no Try around EndInvoke, so an exception from the schema call reaches the caller.
    ''' </summary>
    Public Shared Sub background_return_odbc_schema_tables(seltevan_con As exisf040, ByRef TSP As Windows.Forms.ToolStripProgressBar,
                                           ByRef dt As DataTable, tabletype As String)

        Dim dd As New async_return_odbc_schema_tables(AddressOf seltevan_odbc.return_odbc_schema_tables)
        Dim ar As IAsyncResult = dd.BeginInvoke(seltevan_con, tabletype, Nothing, Nothing)

        TSP.Value = 0
        TSP.Minimum = 0
        TSP.Maximum = 100

        While ar.IsCompleted = False
            System.Threading.Thread.Sleep(120)

            If TSP.Value = 100 Then
                TSP.Value = 0
            End If

            TSP.Value = TSP.Value + 10
            TSP.ProgressBar.Update()

        End While

        TSP.Value = 0
        dt = dd.EndInvoke(ar)
        ar.AsyncWaitHandle.Close()

    End Sub

    ''' <summary>
    ''' SQL Server counterpart of background_return_odbc_schema_tables, with the same progress and
    ''' exception behaviour.
    ''' </summary>
    Public Shared Sub background_return_ss_schema_tables(seltevan_con As exisf040, ByRef TSP As Windows.Forms.ToolStripProgressBar,
                                           ByRef dt As DataTable, tabletype As String)

        Dim dd As New async_return_odbc_schema_tables(AddressOf seltevan_odbc.return_ss_schema_tables)
        Dim ar As IAsyncResult = dd.BeginInvoke(seltevan_con, tabletype, Nothing, Nothing)

        TSP.Value = 0
        TSP.Minimum = 0
        TSP.Maximum = 100

        While ar.IsCompleted = False
            System.Threading.Thread.Sleep(120)

            If TSP.Value = 100 Then
                TSP.Value = 0
            End If

            TSP.Value = TSP.Value + 10
            TSP.ProgressBar.Update()

        End While

        TSP.Value = 0
        dt = dd.EndInvoke(ar)
        ar.AsyncWaitHandle.Close()

    End Sub

    ''' <summary>
    ''' WriteSchema writes the schema ahead of the rows, so column names and types survive a round
    ''' trip. On any exception, such as a table with no TableName, which WriteXml refuses, the empty
    ''' Catch leaves the result as Nothing.
    ''' </summary>
    Public Shared Function table_to_stringxml(ByVal dt As DataTable) As String

        Try
            Dim sw As New System.IO.StringWriter
            dt.WriteXml(sw, XmlWriteMode.WriteSchema)
            table_to_stringxml = sw.ToString()
        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Trims spaces first. If NonPrints is set, it then turns each CrLf pair, and each character
    ''' with code 0–31 or 127–255, into a space. The result is not trimmed again: " x" &amp; vbTab
    ''' gives "x ", and "a" &amp; vbCrLf &amp; "b" gives "a b".
    ''' </summary>
    Public Shared Function TrimALL(ByVal TextIN As String, ByVal NonPrints As Boolean) As String
        Dim Hold As String, i As Integer
        Hold = Trim$(TextIN)
        If NonPrints Then
            ' **** Strip CrLf...
            Do While InStr(Hold, vbCrLf) > 0
                Hold = Replace(Hold, vbCrLf, " ")
            Loop
            ' **** Strip Tabs
            Do While InStr(Hold, Chr(9)) > 0
                Hold = Replace(Hold, Chr(9), " ")
            Loop
            ' **** Strip nonprintable characters
            For i = 0 To 31
                Do While InStr(Hold, Chr(i)) > 0
                    Hold = Replace(Hold, Chr(i), " ")
                Loop
            Next i
            For i = 127 To 255
                Do While InStr(Hold, Chr(i)) > 0
                    Hold = Replace(Hold, Chr(i), " ")
                Loop
            Next i
        End If
        TrimALL = Hold
    End Function

    Public Shared Function compress_string(ByVal instr As String) As Byte()

        Try
            ' A Nothing input makes instr.Trim throw. The empty Catch swallows that exception, and
            ' any other, and the function returns Nothing.
            instr = TrimALL(instr.Trim, True)

            Dim binary_string() As Byte = System.Text.Encoding.UTF8.GetBytes(instr)
            Dim buffer() As Byte

            Dim return_data As New System.IO.MemoryStream
            Dim gzipstream As IO.Compression.GZipStream = New IO.Compression.GZipStream(return_data, IO.Compression.CompressionMode.Compress, False)
            gzipstream.Write(binary_string, 0, binary_string.Length)
            ' Closing writes the final compressed block and footer before the bytes are read; it
            ' also closes return_data, whose ToArray still works afterwards.
            gzipstream.Close()

            buffer = return_data.ToArray
            Return buffer

        Catch ex As Exception

        End Try

    End Function


End Class
