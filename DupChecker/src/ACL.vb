' Reads an ACL field dictionary and a fixed-width data file, and turns the file's records into
' either a DataTable or a two-dimensional string array. return_acl_table_names pairs table names
' with .fil names, and return_acl_columns reads the column layout of one table. The two data
' readers chain these calls: they find the table whose .fil name matches, build columns from its
' layout, then cut each record out of the file by character offsets. Failures come back in the
' normal return type, with "ERROR" as the first cell or column.
Imports System.Data
Imports System.Threading
Imports System.Collections.Generic
Imports Microsoft.Office.Interop

Public Class acl

    ' ******************************************************************************************
    ' *** Given a table name and a dictionary file, return a list of acl_column_class().
    ' ******************************************************************************************
    Shared Function return_acl_columns(tablename As String, dictionary As String) As List(Of acl_column_class)

        ' Column lines are collected only after the ^ LAYOUT line whose second token equals
        ' tablename. Collection stops at the next line starting with ^ or with fewer than four
        ' tokens. A line whose third and fourth tokens are not both numeric is skipped, and the
        ' scan goes on. If no layout matches, the list is empty.
        Dim mylist As New List(Of acl_column_class)

        Dim dicreader As New IO.StreamReader(dictionary)
        Dim line As String
        Dim table_flag As Boolean = False
        Dim linenumber As Integer = 0

        While dicreader.EndOfStream = False
            line = dicreader.ReadLine()

            If String.IsNullOrEmpty(line) = False Then
                linenumber += 1

                ' This check runs before the LAYOUT test below, so the line that sets table_flag
                ' is not itself parsed as a column.
                If table_flag = True Then

                    line = util.remove_consecutive_blanks(line)
                    Dim enteries() As String = Split(line, " ")

                    If enteries.Count < 4 Then
                        Exit While
                    End If

                    ' Token 0 is the column name. The value stored in acl_ending_position is what
                    ' the data readers use as the column's width in characters.
                    If IsNumeric(enteries(2)) = True And IsNumeric(enteries(3)) = True Then
                        Dim col As New acl_column_class
                        col.acl_column_name = enteries(0)
                        col.acl_starting_position = CInt(enteries(2))
                        col.acl_ending_position = CInt(enteries(3))
                        mylist.Add(col)
                    End If

                End If

                ' String.IsNullOrEmpty above keeps empty lines out, so Substring(0, 1) has a
                ' character to read.
                If line.Substring(0, 1) = "^" Then
                    If table_flag = True Then
                        Exit While
                    End If
                End If

                If line.Contains("LAYOUT") = True Then
                    If line.Substring(0, 1) = "^" Then
                        If table_flag = True Then
                            Exit While
                        End If
                        line = util.remove_consecutive_blanks(line)
                        Dim names() As String = util.mySplit(line, " ", Chr(34), True)

                        ' This is an exact comparison, so the caller's table name must match the
                        ' dictionary's case and spacing. Only the first matching layout is read,
                        ' because a later ^ LAYOUT line ends the scan.
                        If names(1).Trim = tablename Then
                            table_flag = True
                        End If

                    End If
                End If

            End If

        End While

        dicreader.Close()

        Return mylist

    End Function

    ' *****************************************************************************************************
    ' *** This will look for the ^FORMAT line in the ACL field dictionary.
    ' *** These lines have the table name and the .FIL file.
    ' *****************************************************************************************************
    Shared Function return_acl_table_names(ByVal acl_dict_file_name As String) As List(Of acl_class)

        ' Token 2 of a qualifying line becomes table_name and token 4 becomes table_file_name;
        ' lines that give fewer than five tokens are dropped. Duplicates are kept in file order,
        ' and the data readers use the first one whose file name matches.
        Dim dict_stream As New IO.StreamReader(acl_dict_file_name)
        Dim mylist As New List(Of acl_class)

        While Not dict_stream.EndOfStream
            Dim line As String = dict_stream.ReadLine()

            If String.IsNullOrEmpty(line) Then
                Continue While
            End If

            line = util.remove_consecutive_blanks(line)

            If Not line.Contains("FORMAT") Then
                Continue While
            End If

            If line.Substring(0, 1) <> "^" Then
                Continue While
            End If

            Dim enteries() As String = util.mySplit(line, " ", Chr(34), True)

            If enteries.Count > 4 Then
                Dim acl As New acl_class
                acl.table_name = enteries(2)
                acl.table_file_name = enteries(4)
                mylist.Add(acl)
            End If

        End While

        dict_stream.Close()
        Return mylist

    End Function

    ''' <summary>
    ''' Gives return_acl_table_names a delegate type so that BeginInvoke and EndInvoke can run it
    ''' asynchronously.
    ''' </summary>
    Private Delegate Function return_acl_table_names_delegate(ByVal acl_dict_file_name As String) _
                                                    As List(Of acl_class)

    ''' <summary>
    ''' The calling thread blocks while it moves TSP in steps of 10 every 120 ms, going 10, 20 …
    ''' 100, then back to 10. The bar shows activity, not real progress, so call this on the thread
    ''' that owns the bar. With no Try here, EndInvoke rethrows any exception from the reader to the
    ''' caller.
    ''' </summary>
    Public Shared Sub return_acl_table_names_background(ByVal acl_dict_file_name As String,
                                          ByRef acl_table_names As List(Of acl_class),
                                                ByRef TSP As ToolStripProgressBar)

        Dim dd As New return_acl_table_names_delegate(AddressOf acl.return_acl_table_names)
        Dim ar As IAsyncResult = dd.BeginInvoke(acl_dict_file_name, Nothing, Nothing)

        TSP.Minimum = 0
        TSP.Maximum = 100
        TSP.Value = 0
        Dim unique_list As New List(Of String)

        While ar.IsCompleted = False
            Thread.Sleep(120)
            If TSP.Value = 100 Then
                TSP.Value = 0
            End If
            TSP.Value = TSP.Value + 10
            ' This thread pumps no messages while it waits, so the bar is painted here.
            TSP.ProgressBar.Update()
        End While

        TSP.Value = 0
        acl_table_names = dd.EndInvoke(ar)
        ar.AsyncWaitHandle.Close()

    End Sub

    ''' <summary>
    ''' Returns one row per fixed-width record, using the layout of the dictionary table whose
    ''' trimmed .fil name equals filename. All columns are untyped strings. A number_of_records of 0
    ''' reads to the end of the file. Any exception, including a missing file, yields a one-column
    ''' ERROR table.
    ''' </summary>
    Shared Function return_acl_data(ByVal filname_with_dir As String,
                                    ByVal filename As String,
                                    ByVal acl_dictionary As String,
                                    ByVal number_of_records As Integer) As DataTable

        Dim mytable As New DataTable

        Try
            Dim table_names As List(Of acl_class) = return_acl_table_names(acl_dictionary)
            If Not table_names.Any(Function(X) X.table_file_name.Trim = filename.Trim) Then
                mytable = return_error_table("ERROR: This .fil - " & filename.Trim & " is not defined in the ACL dictionary")
                Return mytable
            End If

            Dim recno As Integer = 1
            Dim recstring As String
            ' FirstOrDefault finds a match here because the Any check above already succeeded.
            Dim columns As List(Of acl_column_class) = return_acl_columns(table_names.FirstOrDefault(Function(X) X.table_file_name.Trim = filename.Trim).table_name.Trim, acl_dictionary)
            Dim start_position As Integer = 0

            For Each col As acl_column_class In columns
                Dim dtcol As New DataColumn(col.acl_column_name)
                mytable.Columns.Add(dtcol)
                ' start_position ends as the record length, the sum of all widths: widths 10, 5
                ' and 8 give 23.
                start_position += col.acl_ending_position
            Next

            Dim fstream As New IO.StreamReader(filname_with_dir)

            ' VB array bounds are upper bounds, so this holds start_position + 1 characters, of
            ' which Read fills the first start_position.
            Dim buffer(start_position) As Char
            Dim bytes_read As Integer = 0
            Dim lines() As String
            Dim linecount As Integer = 0

            While fstream.EndOfStream <> True
                ' Positions count characters decoded by the StreamReader, not raw bytes. A layout
                ' without columns, or a short last record, ends the reading.
                If start_position = 0 OrElse fstream.Read(buffer, 0, start_position) < start_position Then Exit While
                Dim a_string As String = New String(buffer)
                Dim encoded As String = System.Text.Encoding.ASCII.GetString(System.Text.Encoding.Unicode.GetBytes(buffer))
                Dim row As New List(Of String)
                Dim col_collecting_Asc_value As String
                Dim ending_position As Integer
                recno = 1

                For Each col As acl_column_class In columns
                    col_collecting_Asc_value = ""
                    ' With widths 10 and 5, the first column reads buffer(0) to buffer(9), then
                    ' recno becomes 11 and the second column reads buffer(10) to buffer(14).
                    ' Characters whose Asc value is 0 are dropped, and the text is trimmed.
                    For cp As Integer = recno - 1 To recno - 1 + col.acl_ending_position - 1
                        If Asc(buffer(cp)) > 0 Then
                            col_collecting_Asc_value = col_collecting_Asc_value & CStr(buffer(cp))
                        End If
                    Next

                    row.Add(col_collecting_Asc_value.Trim)
                    recno += col.acl_ending_position

                Next

                mytable.Rows.Add(row.ToArray)

                bytes_read += 1

                row.Clear()
                row = Nothing

                If bytes_read Mod 10000 = 0 Then
                    GC.Collect()
                    GC.WaitForPendingFinalizers()
                End If

                ' With number_of_records = 0 this test never holds, so reading stops only at the
                ' end of the file or at a short record.
                If bytes_read = number_of_records And number_of_records <> 0 Then
                    Exit While
                End If

            End While
            fstream.Close()

        Catch ex As Exception
            mytable = return_error_table(ex.Message)
        End Try

        Return mytable
    End Function

    ''' <summary>
    ''' Reads the records the same way as return_acl_data, but into a String(,) whose row 0 holds
    ''' the column names and each later row one record. A .fil missing from the dictionary, or any
    ''' exception, gives a 1 by 2 array holding "ERROR" and the message.
    ''' </summary>
    Shared Function return_acl_data_array(ByVal filname_with_dir As String,
                                    ByVal filename As String,
                                    ByVal acl_dictionary As String,
                                    ByVal number_of_records As Integer) As String(,)

        Dim mydata(,) As String
        Dim resp_lists As New List(Of List(Of String))

        Try
            Dim table_names As List(Of acl_class) = return_acl_table_names(acl_dictionary)
            Dim unique_columns As New List(Of String)

            If Not table_names.Any(Function(X) X.table_file_name.Trim = filename.Trim) Then
                ReDim mydata(0, 1)
                mydata(0, 0) = "ERROR"
                mydata(0, 1) = "ERROR: This .fil - " & filename.Trim & " is not defined in the ACL dictionary"
                Return mydata
            End If

            Dim recno As Integer = 1
            Dim dim_number As Integer = 1
            Dim recstring As String
            Dim columns As List(Of acl_column_class) = return_acl_columns(table_names.FirstOrDefault(Function(X) X.table_file_name.Trim = filename.Trim).table_name.Trim, acl_dictionary)
            Dim start_position As Integer = 0
            Dim number_of_columns As Integer = 0

            For Each col As acl_column_class In columns
                unique_columns.Add(col.acl_column_name)
                number_of_columns += 1
                start_position += col.acl_ending_position
            Next

            ' The header goes in first, so the data rows start at index 1.
            resp_lists.Add(unique_columns)

            Dim fstream As New IO.StreamReader(filname_with_dir)

            Dim buffer(start_position) As Char
            Dim bytes_read As Integer = 0
            Dim lines() As String
            Dim linecount As Integer = 0
            number_of_columns = 1
            Dim recs_read As Integer = 0
            Dim ending_position As Integer = 0

            While fstream.EndOfStream <> True
                If start_position = 0 OrElse fstream.Read(buffer, 0, start_position) < start_position Then Exit While

                recno = 1
                dim_number = 0
                Dim row As New List(Of String)

                Dim col_collecting_Asc_value As String

                For Each col As acl_column_class In columns
                    col_collecting_Asc_value = ""
                    For cp As Integer = recno - 1 To recno - 1 + col.acl_ending_position - 1
                        If Asc(buffer(cp)) > 0 Then
                            col_collecting_Asc_value = col_collecting_Asc_value & CStr(buffer(cp))
                        End If
                    Next

                    row.Add(col_collecting_Asc_value.Trim)
                    recno = recno + col.acl_ending_position
                    dim_number += 1

                Next

                resp_lists.Add(row)
                recs_read += 1

                If recs_read Mod 10000 = 0 Then
                    GC.Collect()
                    GC.WaitForPendingFinalizers()
                End If

                If recs_read = number_of_records And number_of_records <> 0 Then
                    Exit While
                End If

                number_of_columns += 1

            End While

            If resp_lists.Count = 0 Then
                ReDim mydata(0, 0)
                mydata(0, 0) = "EMPTY"
                Return mydata
            End If

            ' With 3 columns and 2 records, resp_lists holds 3 lists and this gives a 3 by 3
            ' array. In the copy below, number_of_columns serves as the row index and
            ' ending_position as the column index.
            ReDim mydata(resp_lists.Count - 1, resp_lists.FirstOrDefault.Count - 1)
            number_of_columns = 0

            For Each nl As List(Of String) In resp_lists
                ending_position = 0
                For Each s In nl
                    If String.IsNullOrEmpty(s) Then
                        s = ""
                    End If
                    mydata(number_of_columns, ending_position) = s
                    ending_position += 1
                Next

                number_of_columns += 1

            Next

            resp_lists.Clear()
            resp_lists = Nothing

            fstream.Close()


        Catch ex As Exception
            mydata = return_error_array(ex.Message)
        End Try

        Return mydata
    End Function

    ''' <summary>
    ''' Error shape for array results: cell (0, 0) holds "ERROR" and cell (0, 1) holds the message.
    ''' </summary>
    Shared Function return_error_array(ByVal errorstring As String) As String(,)
        Dim mydata(,) As String
        mydata = New String(0, 1) {{"ERROR", errorstring}}
        Return mydata
    End Function

    ''' <summary>
    ''' Error shape for DataTable results: a single column named ERROR with one row holding the
    ''' message. get_data_backgroundp also uses it for exceptions.
    ''' </summary>
    Shared Function return_error_table(ByVal errorstring As String) As DataTable
        Dim mydt As New DataTable
        mydt.Columns.Add("ERROR")
        Dim lst As New List(Of String)
        lst.Add(errorstring)
        mydt.Rows.Add(lst.ToArray)
        Return mydt
    End Function

End Class
