' Runs a command-line batch that groups related rows of a tabular source and writes the groups to
' a delimited text file or an Excel sheet. Main reads the flags and a three-line XML settings file
' into module-level state, calls set_version to work out licence state, and then calls DoWork.
' DoWork loads a string array whose row 0 holds headers and drops rows that fail the column
' filters. It then runs three worker passes on async delegates, each dealing rows round-robin and
' polled to completion before the next pass starts: per-row trigram lists, an inverted
' trigram-to-rows table, then fuzzysearch result groups collected into Output_list under a lock.
' Groups contained in a larger group are skipped, and output is capped when the run is
' unregistered.
Imports System.Xml.Serialization
Imports System.IO.StringWriter
Imports System.IO
Imports System.Threading
Module Module1
    Public vl_columns As New List(Of columns)

    Public vl_displayed_columns As New List(Of columns)
    Public PGexiskey As String = ""
    ''' <summary>
    ''' PGexiskey, PGregistrationid, PGexpirationDate and PGattempts are filled by set_version from
    ''' the registry. A PGregistrationid below 1 makes DoWork cap the number of result rows it
    ''' writes.
    ''' </summary>
    Public PGregistrationid As Integer = 0
    Public PGexpirationDate As String = ""
    Public PGattempts As Integer = 0
    Public vl_connection As New exisf040
    Public initial_load As Boolean = True
    Public m3global As New Metaphone3
    Public global_res As New List(Of List(Of reporting_rec))
    Public Const CNSTkey As String = "<ENCRYPTION_KEY>"
    Public Const CNSTregistryhive As String = "SOFTWARE\exisone.com\dupchecker2\outlook\"
    ''' <summary>
    ''' Number of failed online checks that set_version tolerates before it marks the registration
    ''' id as -1.
    ''' </summary>
    Public Const CNSTattemtsAllowed As Integer = 20
    Public background_wait As Boolean
    ''' <summary>
    ''' Number of result rows written when PGregistrationid is below 1. The row that reaches this
    ''' count is written, and the notice follows it.
    ''' </summary>
    Public number_of_unregistered_results As Integer = 5
    Public number_of_tables As Integer
    Public registration As New SeltevanRegistration.seltevan_product_registration
    ''' <summary>
    ''' Opened in append mode, relative to the current directory, when the module is first used.
    ''' Main closes it as its last step.
    ''' </summary>
    Public logfile As New System.IO.StreamWriter("exisecholog.txt", True)
    ''' <summary>
    ''' Read by all three worker passes, which leave their row loops when it is True. DoWork resets
    ''' it to False before any pass starts.
    ''' </summary>
    Public cancel_threads As Boolean
    ''' <summary>
    ''' Messages of the word-list loaders (articles, custom, honorific_prefix, synonyms).
    ''' </summary>
    Public error_log As New List(Of String)
    ''' <summary>
    ''' Shared progress counter. Workers raise it with Interlocked.Increment, and DoWork resets it
    ''' to 0 before each pass. Only the third pass turns it into progress and time estimates.
    ''' </summary>
    Private records_processed As Integer

    Private src As New DataTable
    Private src2 As New DataTable
    Private trigGUID As String = ""
    Private sGUID As String = ""
    ''' <summary>
    ''' One list per searched row that returned more than one record. Workers add to it under
    ''' SyncLock on the list itself, and DoWork reads it only after every worker has finished.
    ''' </summary>
    Private Output_list As New List(Of List(Of reporting_rec))
    ''' <summary>
    ''' Holds one entry per worker of the current pass. It is cleared after each pass, so the
    ''' polling loop of each pass sees only that pass's workers.
    ''' </summary>
    Private thread_list As New List(Of mythreads)
    ''' <summary>
    ''' 1-based output column positions that Excel mode shades. Group# is column 1 and Approximation
    ''' is column 2. The list is filled after the options block is written, so the options lines are
    ''' never shaded.
    ''' </summary>
    Dim color_columns As New List(Of Integer)
    ''' <summary>
    ''' Set by the -o flag. When True, the settings block and the timing lines come before the
    ''' header row.
    ''' </summary>
    Dim displayoptions As Boolean = True
    ''' <summary>
    ''' Processes one run: it reads the flags and the settings, applies the fallbacks for batch
    ''' settings, picks the output file and hands over to DoWork. Errors from the ini file or from
    ''' DoWork's setup end in the outer Catch, which logs the chain of inner exception messages.
    ''' </summary>
    Public Sub Main(ByVal arrargs() As String)
        Dim counter As Integer = 0
        Dim paramfile As String = ""
        Dim maxrecs As String = "ALL"
        Dim displayo As String = "True"
        Dim outputfile As String = ""
        m3global.SetEncodeVowels(False)
        m3global.SetEncodeExact(True)
        logfile.WriteLine("=============================================================================================")
        logfile.WriteLine("Begin run on: " & DateTime.Now.ToString & " SeltevanEcho 64 bit Version: v4.4.1.2")
        logfile.WriteLine("Current directory is: " & Environment.CurrentDirectory)
        Console.WriteLine("Current directory is: " & Environment.CurrentDirectory)
        Dim dir As New DirectoryInfo(".")

        logfile.WriteLine("Directory info: " & dir.FullName)
        Try
            ' Flags are read in pairs: the token after -n, -i, -o or -f is its value, and any
            ' other token falls through the Select. A flag given as the last argument reads past
            ' the array; the exception is caught, its message is printed, and the run goes on with
            ' the values already set.
            For Each item As String In arrargs
                Select Case (item.Trim)
                    Case "-n"
                        maxrecs = arrargs(counter + 1).Trim
                        Console.WriteLine("Maximum records: " & maxrecs)
                        logfile.WriteLine("Maximum records: " & maxrecs)
                    Case "-i"
                        paramfile = arrargs(counter + 1).Trim
                        Console.WriteLine("ini file: " & paramfile)
                    Case "-o"
                        displayo = arrargs(counter + 1).Trim
                        ' The test is case-insensitive, so "t", "Tr" and "TRUE" give True, while
                        ' "yes" or "1" give False.
                        If displayo.ToUpper = "TRUE" Or displayo.ToUpper = "TRU" Or displayo.ToUpper = "TR" Or displayo.ToUpper = "T" Then
                            displayoptions = True
                        Else
                            displayoptions = False

                        End If
                        Console.WriteLine("Display options: " & displayo)
                        logfile.WriteLine("Display options: " & displayo)
                    Case "-f"
                        outputfile = arrargs(counter + 1).Trim

                End Select
                counter += 1
            Next
        Catch ex As Exception
            Console.WriteLine("Error in parameter list: " & ex.Message)
            Exit Try
        End Try

        Try

            ' Licence state is settled before the ini file is read, so DoWork can rely on
            ' PGregistrationid.
            set_version(New registry)
            ' The ini file must hold three lines, each a single-line XML document: the connection
            ' settings, the match columns and the displayed columns. An empty or missing line
            ' prints an error, and Exit Try leaves the Try, which disposes the reader and skips
            ' DoWork. Without -i, paramfile is empty and the StreamReader constructor throws into
            ' the outer Catch.
            Using objread As New StreamReader(paramfile)
            Dim astring As String = objread.ReadLine
            If Not String.IsNullOrEmpty(astring) Then
                Console.WriteLine(astring)
                Dim sr As New StringReader(astring)
                Dim serializer As New XmlSerializer(GetType(exisf040))
                vl_connection = CType(serializer.Deserialize(sr), exisf040)
            Else
                Console.WriteLine("Error in ini file connections.")
                logfile.WriteLine("Error in ini file connections.")
                Exit Try

            End If
            'get the column list
            astring = objread.ReadLine
            If Not String.IsNullOrEmpty(astring) Then

                Dim sr As New StringReader(astring)
                Dim serializer As New XmlSerializer(GetType(System.Collections.Generic.List(Of columns)))
                vl_columns = CType(serializer.Deserialize(sr), System.Collections.Generic.List(Of columns))
            Else
                Console.WriteLine("Error in ini file columns.")
                logfile.WriteLine("Error in ini file columns.")
                Exit Try
            End If

            astring = objread.ReadLine
            If Not String.IsNullOrEmpty(astring) Then
                Dim sr As New StringReader(astring)
                Dim serializer As New XmlSerializer(GetType(System.Collections.Generic.List(Of columns)))
                vl_displayed_columns = CType(serializer.Deserialize(sr), System.Collections.Generic.List(Of columns))
            Else
                Console.WriteLine("Error in ini file display columns.")
                logfile.WriteLine("Error in ini file display columns.")
                Exit Try
            End If
            End Using
            ' Each batch_* setting falls back to its non-batch counterpart when unset. In VB a
            ' String compared with = Nothing also matches "", and an Integer equals Nothing when
            ' it is 0, so an empty string or a zero counts as unset.
            If vl_connection.batch_output_to = Nothing Then
                vl_connection.batch_output_to = vl_connection.output_to
                Console.WriteLine("Overriding batch output to because it is not defined")
                logfile.WriteLine("Overriding batch output to because it is not defined")
            End If
            If vl_connection.batch_number_of_threads = Nothing Then
                vl_connection.batch_number_of_threads = vl_connection.number_of_threads
                logfile.WriteLine("Overriding number of threads because it is not defined")
            End If
            If vl_connection.batch_output_delimiter = Nothing Then
                vl_connection.batch_output_delimiter = vl_connection.output_delimiter

                logfile.WriteLine("Overriding batch output delimiter because it is not defined")
            End If
            If vl_connection.batch_output_text_qualifier = Nothing Then
                vl_connection.batch_output_text_qualifier = vl_connection.output_text_qualifier

                logfile.WriteLine("Overriding batch output text qualifier output to because it is not defined")
            End If

            Console.WriteLine("Start")
            Console.WriteLine(util.get_my_path("test"))

            ' This is the second fallback. If both thread counts are 0, every pass uses 8 workers,
            ' and a zero reporting interval becomes 100.
            If vl_connection.batch_number_of_threads = Nothing Then
                vl_connection.batch_number_of_threads = 8
            End If
            If vl_connection.reporting_interval = Nothing Then
                vl_connection.reporting_interval = 100
            End If
            ' Any value other than "F" selects Excel output in DoWork and an .xls extension in
            ' get_next_file_name.
            If vl_connection.batch_output_to = Nothing Then vl_connection.batch_output_to = "F"
            ' Without -f, output goes into the results folder under the current directory, using
            ' the next free name. With -f, an existing file is deleted first; a failed delete is
            ' only logged. Text output later opens the file with append False, so the file is
            ' overwritten either way.
            If String.IsNullOrEmpty(outputfile) Then
                vl_connection.output_file_name = System.IO.Directory.GetCurrentDirectory & "\" & get_next_file_name(vl_connection.batch_output_to)
            Else
                vl_connection.output_file_name = outputfile
                Try
                    logfile.WriteLine("Removing: " & vl_connection.output_file_name)

                    If File.Exists(vl_connection.output_file_name) Then
                        File.Delete(vl_connection.output_file_name)
                        logfile.WriteLine("Removed file: " & vl_connection.output_file_name)
                    End If
                Catch ex As Exception
                    logfile.WriteLine("Could not remove result filename: " & vl_connection.output_file_name)
                End Try
            End If
            logfile.WriteLine("Will write output to: " & vl_connection.output_file_name)
            DoWork(maxrecs)
        Catch ex As Exception
            Console.WriteLine("Error:  please see log file for more information.")
            Console.WriteLine(ex.Message)
            logfile.WriteLine(ex.Message)
            ' The inner exception messages are joined, one per line, into a single log entry after
            ' the outer message.
            Dim errmess As String = " "
            Dim thisex As Exception = ex.InnerException
            While Not thisex Is Nothing
                errmess = errmess & ControlChars.CrLf & thisex.Message
                thisex = thisex.InnerException
            End While
            logfile.WriteLine(errmess)

        End Try
        logfile.WriteLine("Completed run on: " & DateTime.Now.ToString)
        logfile.WriteLine("=============================================================================================")
        logfile.Close()

    End Sub
    ''' <summary>
    ''' Works out the licence state in the PG* fields. It reads four registry values through
    ''' registry and, when a stored id is non-zero and the stored expiry is still ahead, checks
    ''' against the registration object fetched from the web service. The final PGregistrationid is
    ''' positive for an activated product, 0 for trial and -1 for unverified, and DoWork caps output
    ''' for anything below 1.
    ''' </summary>
    Public Sub set_version(ByVal pg As registry)

        logfile.WriteLine("Registration id: {0}", PGregistrationid)
        logfile.WriteLine("Expiration Date: {0}", PGexpirationDate)
        PGregistrationid = Convert.ToInt32(pg.read_registry_value(CNSTregistryhive, "_seltevan1", "0", True))
        PGexiskey = pg.read_registry_value(CNSTregistryhive, "_seltevan2", "", True)
        ' A missing expiry defaults to today's short date, which parses to midnight. Because
        ' DateTime.Now is later than midnight, the online check below is skipped for that value.
        PGexpirationDate = pg.read_registry_value(CNSTregistryhive, "_seltevan3", DateTime.Now.ToShortDateString, True)
        PGattempts = Convert.ToInt32(pg.read_registry_value(CNSTregistryhive, "_seltevan4", "0", True))
        ' The online check runs only when an id is stored and its stored expiry is later than now.
        If PGregistrationid <> 0 And Date.Compare(CDate(PGexpirationDate), DateTime.Now) > 0 Then

            Dim tstring As String = ""
            Try
                ' Any exception here is only reported. registration keeps its previous object, and
                ' the Nothing test on date_expires below decides the outcome.
                SeltevanWCFclass.test_and_reset_proxy()
                tstring = SeltevanWCFclass.proxy.SeltevanWS_get_product_registration(pg.serialize_encrypt_class(PGexiskey, CNSTkey), PGregistrationid)
                registration = pg.deserialize_decrypt_class(Of SeltevanRegistration.seltevan_product_registration)(tstring, CNSTkey)

                logfile.WriteLine("======VERIFICATION SUCCESS=======")
            Catch ex As Exception
                Console.WriteLine("======VERIFICATION FAILURE=======")
                Console.WriteLine(ex.Message)
                logfile.WriteLine("======VERIFICATION FAILURE=======")
                logfile.WriteLine(ex.Message)

            End Try
            '' -----verify (partial) product registration
            If (registration.date_expires Is Nothing) Then
                ' Trace of a failed check: a stored count of 19 becomes 20, which is within the
                ' limit, so "0 tries remaining" is shown and 20 is written back. On the next
                ' failure, 20 becomes 21 and is not written back, so the registry stays at 20 and
                ' every later failed run sets the id to -1 with an expiry one day earlier.
                PGattempts = PGattempts + 1
                If PGattempts <= CNSTattemtsAllowed Then
                    Console.WriteLine("Unable to verify software: please make sure you have a valid internet connection.  You have: " & (CNSTattemtsAllowed - PGattempts).ToString & " tries remaining of 20.  This software will be deactivated after that.")
                    logfile.WriteLine("Unable to verify software: please make sure you have a valid internet connection.  You have: " & (CNSTattemtsAllowed - PGattempts).ToString & " tries remaining of 20.  This software will be deactivated after that.")
                    pg.write_registry_valye(CNSTregistryhive, "_seltevan4", PGattempts.ToString, True)

                End If
                If PGattempts > CNSTattemtsAllowed Then
                    PGregistrationid = -1
                    PGexpirationDate = DateTime.Now.AddDays(-1).ToString
                    Console.WriteLine("Unable to verify software.  Please connect to the internet and try again.  Contact Seltevan for help at www.vendor-support.example")
                    logfile.WriteLine("Unable to verify software.  Please connect to the internet and try again.  Contact Seltevan for help at www.vendor-support.example")


                End If

            Else
                ' On the verified path, an expiry from the server that has already passed resets
                ' the stored id to 0 and stores that expiry. In both branches the attempt counter
                ' is reset to 0 in the registry.
                If registration.date_expires < DateTime.Now Then
                    Console.WriteLine("This product key has been expired by Seltevan.  Please contact us at www.vendor-support.example for help")
                    logfile.WriteLine("This product key has been expired by Seltevan.  Please contact us at www.vendor-support.example for help")
                    PGregistrationid = 0
                    PGexpirationDate = registration.date_expires.ToString
                    pg.write_registry_valye(CNSTregistryhive, "_seltevan1", "0", True)
                    pg.write_registry_valye(CNSTregistryhive, "_seltevan3", PGexpirationDate, True)
                End If
                PGattempts = 0
                pg.write_registry_valye(CNSTregistryhive, "_seltevan4", PGattempts.ToString, True)


            End If

        End If
        ' This applies to any non-zero id, -1 included: a local expiry earlier than now turns it
        ' into 0.
        If PGregistrationid <> 0 Then
            If DateTime.Now() > CDate(PGexpirationDate) Then
                Console.WriteLine("This product has expired.")
                logfile.WriteLine("This product has expired.")
                PGregistrationid = 0
            End If
        End If
        ' The id left after all the steps above picks one of three console and log messages.
        If PGregistrationid = -1 Then
            Console.WriteLine("SeltevanEcho 64 bit UNVERIFIED.  Please connect to internet and re-run batch.")
            logfile.WriteLine("SeltevanEcho 64 bit UNVERIFIED.  Please connect to internet and re-run batch")
        ElseIf PGregistrationid = 0 Then
            Console.WriteLine("Welcome to SeltevanEcho64. This is a TRIAL version, to purchase go to: www.product-site.example")
            logfile.WriteLine("Welcome to SeltevanEcho64. This is a TRIAL version, to purchase go to: www.product-site.example")
        Else
            Console.WriteLine("This is an activated version. For more info see: www.product-site.example")
            logfile.WriteLine("This is an activated version. For more info see: www.product-site.example")
        End If
    End Sub

    ''' <summary>
    ''' Returns the first name results\dataMMddyyyy_N, with N counting from 0, that does not exist
    ''' yet; for example data&lt;date&gt;_2.txt when _0 and _1 exist. "F" gives .txt and any other
    ''' type gives .xls. The results folder is created when it is missing.
    ''' </summary>
    Private Function get_next_file_name(ByVal filetype As Char) As String

        Dim counter As Integer = 0
        System.IO.Directory.CreateDirectory(System.IO.Directory.GetCurrentDirectory & "\results")
        logfile.WriteLine("Searching for available file name in: " & System.IO.Directory.GetCurrentDirectory())
        Dim filesuffix As String
        If filetype = "F" Then
            filesuffix = ".txt"
        Else
            filesuffix = ".xls"
        End If
        While System.IO.File.Exists(System.IO.Directory.GetCurrentDirectory & "\results\data" & DateTime.Now.ToString("MMddyyyy").Trim & "_" & counter.ToString.Trim & filesuffix)

            counter = counter + 1
            ' After 1,000,000,000 names are found to be taken, the process exits with code 1 and
            ' the function never returns.
            If counter > 1000000000 Then
                Console.WriteLine("Maximum number of files reached.  Application will exit.")
                Environment.Exit(1)

            End If
        End While
        Console.WriteLine("Creating file: results\data" & DateTime.Now.ToString("MMddyyyy").Trim & "_" & counter.ToString.Trim & filesuffix)
        logfile.WriteLine("Creating file: results\data" & DateTime.Now.ToString("MMddyyyy").Trim & "_" & counter.ToString.Trim & filesuffix)
        ' The returned path is relative, and Main prefixes it with the current directory.
        Return "results\data" & DateTime.Now.ToString("MMddyyyy").Trim & "_" & counter.ToString.Trim & filesuffix
    End Function

    ''' <summary>
    ''' Runs the three worker passes and writes the report, using the module state that Main
    ''' prepared. Rows are numbered from 1 to the array's upper bound, and row 0 holds the headers.
    ''' srcArray, trigArray and newSrcArray must keep the same index for the same record, which is
    ''' why the sort step below reorders all three together.
    ''' </summary>
    Private Sub DoWork(ByVal inmaxrecs As String)


        Dim rowindex As Integer = 1
        Dim sw As StreamWriter
        Dim excel As Microsoft.Office.Interop.Excel.ApplicationClass
        Dim wb As Microsoft.Office.Interop.Excel.Workbook
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet
        Try
            Dim countrows As Integer
            Dim starttime As Date = Date.Now
            Dim maxrecs As Integer = 1

            If IsNumeric(inmaxrecs) Then
                maxrecs = CInt(inmaxrecs)

            End If
            Dim seconds As Integer
            Dim minutes As Integer
            Dim histseconds As Integer
            Dim histminutes As Integer
            Dim thread_num_tot As Integer = vl_connection.batch_number_of_threads
            Dim still_active As Boolean = False
            Dim trigram_rec As New DataTable
            Dim thread_num As Integer
            Dim loopsreporting As Integer

            ' Inverted index built by the second pass. tgram is the primary key, and CaseSensitive
            ' makes Rows.Find tell keys apart by case. tArray holds the numbers of the rows in
            ' which the key occurs.
            trigram_rec.CaseSensitive = True
            Dim tgram_col As New DataColumn
            tgram_col.DataType = GetType(String)
            tgram_col.ColumnName = "tgram"
            Dim tarray_col As New DataColumn
            tarray_col.DataType = GetType(Integer())
            tarray_col.ColumnName = "tArray"
            Dim tmax_col As New DataColumn
            tmax_col.DataType = GetType(Integer)
            tmax_col.ColumnName = "tmax"
            trigram_rec.Columns.Add(tgram_col)
            trigram_rec.Columns.Add(tarray_col)
            trigram_rec.Columns.Add(tmax_col)
            Dim keys = New DataColumn(0) {}
            keys(0) = tgram_col
            trigram_rec.PrimaryKey = keys
            Dim vl_columns_copy As New List(Of columns)
            ' A filter-only column with no filter value plays no part, so it is removed from
            ' vl_columns itself, which also affects get_options and the header shading later. The
            ' matches are copied out first, because removing items from a list while a LINQ query
            ' enumerates that same list throws.
            For Each tcs1 In From t1 In vl_columns Where t1.filter_only = True And String.IsNullOrEmpty(t1.filter_value)
                vl_columns_copy.Add(tcs1)
            Next

            For Each tc In vl_columns_copy
                vl_columns.Remove(tc)

            Next
            Dim cnt As Integer = 0

            Dim cnt1 As Integer = 0
            Dim Output As Integer = 0
            Dim vl_columns_output As New List(Of columns)
            Dim total_rows_found As Integer = 0

            If thread_list IsNot Nothing Then thread_list.Clear()
            ' The passes work on this separate list from deepcopy, while vl_columns stays in use
            ' for the options lines and the shading.
            vl_columns_output = my_generic(Of columns).deepcopy(vl_columns)

            Output_list.Clear()

            records_processed = 0

            cancel_threads = False

            Dim srcArray As String(,)
            ' The result is treated as row 0 headers plus data rows. A first cell of "ERROR" or
            ' "EMPTY" signals failure, and the text in cell (0,1) becomes the exception message.
            srcArray = data_table_to_seltevan.get_data_array(vl_connection, 0, 2, False)
            If srcArray Is Nothing Or (srcArray(0, 0) = "ERROR") Or (srcArray(0, 0) = "EMPTY") Then
                Throw New ArgumentException(srcArray(0, 1))
            End If
            Dim adjustedrows As New List(Of Integer)

            ' A row is dropped when any filter column holds a non-empty cell that fails VB Like
            ' against the filter value. Both sides are trimmed and upper-cased, so the test
            ' ignores case, and empty cells always pass. With a filter of "SM*", "smith" and an
            ' empty cell are kept while "Jones" is dropped. Exit For adds each row to the list at
            ' most once.
            For thisrow As Integer = 1 To srcArray.GetUpperBound(0)
                For Each tvl_col In vl_columns_output
                    If Not String.IsNullOrEmpty(tvl_col.filter_value) Then
                        If Not String.IsNullOrEmpty(srcArray(thisrow, tvl_col.col_number)) Then
                            If srcArray(thisrow, tvl_col.col_number).ToString.Trim.ToUpper Like tvl_col.filter_value.Trim.ToUpper Then
                            Else
                                adjustedrows.Add(thisrow)
                                Exit For

                            End If
                        End If
                    End If
                Next
            Next
            ' Trace of the compaction: with upper bound 4 and rows 2 and 4 dropped, the new upper
            ' bound is 2, and rows 0, 1 and 3 move to 0, 1 and 2. Array.Copy walks a 2-D array in
            ' row-major order, so copying between arrays of the same shape copies cell for cell.
            If adjustedrows.Count > 0 Then
                Dim adjustedArray(srcArray.GetUpperBound(0) - adjustedrows.Count, srcArray.GetUpperBound(1)) As String
                Dim newarraycount As Integer = -1

                For thisrow As Integer = 0 To srcArray.GetUpperBound(0)

                    If adjustedrows.IndexOf(thisrow) < 0 Then
                        newarraycount += 1
                        For thisrowcol As Integer = 0 To srcArray.GetUpperBound(1)
                            adjustedArray(newarraycount, thisrowcol) = srcArray(thisrow, thisrowcol)
                        Next

                    End If
                Next
                ReDim srcArray(adjustedArray.GetUpperBound(0), adjustedArray.GetUpperBound(1))
                Array.Copy(adjustedArray, srcArray, adjustedArray.Length)
                Erase adjustedArray
                adjustedrows.Clear()
                adjustedrows = Nothing
            End If
            ' trigArray has one slot per row, filled by the first pass only when trigrams are on.
            ' newSrcArray is copied before the first pass writes into srcArray, and the report
            ' reads from this copy.
            Dim trigArray(srcArray.GetUpperBound(0))() As String
            Dim newSrcArray(srcArray.GetUpperBound(0), srcArray.GetUpperBound(1)) As String
            Array.Copy(srcArray, newSrcArray, srcArray.Length)


            ' Number of data rows, since row 0 is the header. The third pass uses it for the time
            ' estimate.
            Dim maxr As Integer = srcArray.GetUpperBound(0)

            Dim maxtrigrams As Integer


            'give trigram object for honorific_prefix,custom,articles,synonyms,  and nickname
            util.shared_honorific = New honorific_prefix().honorific_prefix_arr
            util.shared_custom = New custom().custom_arr
            util.shared_articles = New articles().articles_arr
            Dim synon As New synonyms()
            util.nickname = synon.nickname
            util.fullname = synon.fullname
            util.createregex_synonyms()
            util.regex_shared_articles = util.createregex(util.shared_articles)
            util.regex_shared_custom = util.createregex(util.shared_custom)
            util.regex_shared_honorific = util.createregex(util.shared_honorific)

            countrows = 0
            still_active = False
            starttime = Date.Now()
            records_processed = 0
            ' Rows are dealt round-robin: with N threads, thread i handles rows i, i+N, i+2N and
            ' so on. With 4 threads, thread 2 takes rows 2, 6 and 10. Each worker still walks
            ' every row and acts only on its next due row. N is the batch thread count, which Main
            ' sets to 8 when the .ini gives none.
            For i As Integer = 1 To vl_connection.batch_number_of_threads
                ' Each worker gets its own Metaphone3 object, configured like m3global, so no
                ' instance is shared between threads.
                Dim m3ob As New Metaphone3
                m3ob.SetEncodeVowels(False)
                m3ob.SetEncodeExact(True)
                Dim deleg As New process_first_pass_delegate(AddressOf process_first_pass)
                ' BeginInvoke runs process_first_pass on a thread-pool thread. The two trailing
                ' Nothings are the callback and the state object, so completion is found only by
                ' the polling loop below.
                Dim thearesult As IAsyncResult = deleg.BeginInvoke(srcArray, trigArray, i, vl_connection.batch_number_of_threads, vl_columns_output, m3ob, Nothing, Nothing)

                Dim hmt As New mythreads
                hmt.myIasyncresult = thearesult
                hmt.caller = deleg
                hmt.closedByMe = False
                thread_list.Add(hmt)
            Next

            still_active = False
            starttime = Date.Now()
            ' The loop polls every 30 ms and ends once every IAsyncResult reports completed; at
            ' that point still_active is True. closedByMe ensures that EndInvoke and closing the
            ' wait handle happen only once per worker. thread_num_tot counts the workers still
            ' running and is shown only in the third pass's progress lines.
            While Not (still_active)
                Thread.Sleep(30)
                still_active = True
                For Each tt1 In thread_list
                    If Not tt1.myIasyncresult.IsCompleted Then
                        still_active = False
                    End If
                    If tt1.myIasyncresult.IsCompleted And tt1.closedByMe = False Then
                        ' EndInvoke rethrows a worker's exception, which ends the run.
                        CType(tt1.caller, process_first_pass_delegate).EndInvoke(srcArray, trigArray, tt1.myIasyncresult)
                        Try
                            tt1.myIasyncresult.AsyncWaitHandle.Close()
                            tt1.closedByMe = True
                            thread_num_tot = thread_num_tot - 1
                        Catch
                        End Try
                    End If
                Next
                ' In this pass, countrows only follows the counter; nothing is printed.
                If records_processed - countrows > vl_connection.reporting_interval Then
                    countrows = records_processed
                End If
                If still_active Then Exit While
            End While

            thread_list.Clear()
            util.ReleaseMemory()
            ' The first column with a positive number_of_matching_caracters sets the row order
            ' used by the later passes. sortOrder starts as 1..n and is sorted by
            ' rectangularComparer on that column. Sorted position j then takes old row
            ' sortOrder(j-1) in all three arrays, so a record keeps the same index everywhere.
            For Each t1 In vl_columns_output
                If t1.number_of_matching_caracters > 0 Then
                    Dim arrCompare As New rectangularComparer(srcArray, t1.col_number)
                    Dim sortOrder(srcArray.GetUpperBound(0) - 1) As Integer

                    For j As Integer = 1 To srcArray.GetUpperBound(0)
                        sortOrder(j - 1) = j
                    Next

                    ' Sort them
                    Array.Sort(sortOrder, arrCompare)

                    Dim newTrigArray(srcArray.GetUpperBound(0))() As String
                    Dim sortedSrcArray(srcArray.GetUpperBound(0), srcArray.GetUpperBound(1)) As String
                    Dim newSrcArray2(srcArray.GetUpperBound(0), srcArray.GetUpperBound(1)) As String
                    For j As Integer = 0 To srcArray.GetUpperBound(0)
                        ' Row 0, the header, stays in place, and slot 0 of newTrigArray is left
                        ' empty.
                        If j = 0 Then
                            thread_num = 0
                        Else
                            thread_num = sortOrder(j - 1)
                            newTrigArray(j) = trigArray(thread_num)
                        End If
                        For ssc2 As Integer = 0 To srcArray.GetUpperBound(1)

                            sortedSrcArray(j, ssc2) = srcArray(thread_num, ssc2)
                            newSrcArray2(j, ssc2) = newSrcArray(thread_num, ssc2)
                        Next

                    Next
                    'resort srcArray
                    Array.Copy(sortedSrcArray, srcArray, sortedSrcArray.Length)
                    Array.Copy(newTrigArray, trigArray, newTrigArray.Length)
                    Array.Copy(newSrcArray2, newSrcArray, newSrcArray2.Length)

                    ' Only one column is used for sorting, even when several qualify.
                    Exit For
                End If
            Next
            thread_num_tot = vl_connection.batch_number_of_threads
            still_active = False
            starttime = Date.Now()
            records_processed = 0
            countrows = 0

            For i As Integer = 1 To vl_connection.batch_number_of_threads
                Dim deleg As New process_second_pass_delegate(AddressOf process_second_pass)
                ' trigram_rec is one table shared by every worker of this pass. Rows are split
                ' round-robin as in the first pass.
                Dim thearesult As IAsyncResult = deleg.BeginInvoke(trigram_rec, maxtrigrams, trigArray, srcArray, i, vl_connection.batch_number_of_threads, Nothing, Nothing)

                Dim hmt As New mythreads
                hmt.myIasyncresult = thearesult
                hmt.caller = deleg
                hmt.closedByMe = False
                thread_list.Add(hmt)
            Next

            still_active = False
            starttime = Date.Now()
            While Not (still_active)
                Thread.Sleep(40)
                still_active = True
                For Each tt1 In thread_list
                    If Not tt1.myIasyncresult.IsCompleted Then
                        still_active = False
                    End If
                    If tt1.myIasyncresult.IsCompleted AndAlso tt1.closedByMe = False Then
                        ' The ByRef parameters of process_second_pass come back through EndInvoke,
                        ' so trigram_rec and maxtrigrams are passed again here.
                        CType(tt1.caller, process_second_pass_delegate).EndInvoke(trigram_rec, maxtrigrams, tt1.myIasyncresult)
                        Try
                            tt1.myIasyncresult.AsyncWaitHandle.Close()
                            tt1.closedByMe = True
                            thread_num_tot = thread_num_tot - 1
                        Catch
                        End Try
                    End If
                Next
                If records_processed - countrows > vl_connection.reporting_interval Then
                    countrows = records_processed
                End If
                If still_active Then Exit While
            End While

            thread_list.Clear()
            util.ReleaseMemory()
            ' Workers append row numbers in whatever order they run, so each list is sorted
            ' ascending in place. For example, {7, 3, 5} becomes {3, 5, 7}.
            For Each td1 As DataRow In trigram_rec.Rows
                Array.Sort(Of Integer)(td1.Item(1))
            Next
            thread_num = 0

            still_active = False
            thread_num_tot = vl_connection.batch_number_of_threads
            countrows = 0
            ' The first progress line appears once more than 10 rows are done, or at the very
            ' first row. After that the gap between lines is 100 rows.
            Dim updatetimings As Integer = 10
            starttime = Date.Now()
            records_processed = 0

            For i As Integer = 1 To vl_connection.batch_number_of_threads

                Dim deleg As New process_chunk_handler(AddressOf process_chunk)
                ' vl_connection.trigram is passed as trigMethod, which tells process_chunk whether
                ' to pass each row's trigram list to the search.
                Dim thearesult As IAsyncResult = deleg.BeginInvoke(srcArray, vl_columns_output, i, vl_connection.batch_number_of_threads, trigArray, trigram_rec, maxtrigrams, vl_connection.trigram, Nothing, Nothing)

                Dim hmt As New mythreads
                hmt.myIasyncresult = thearesult
                hmt.caller = deleg
                hmt.closedByMe = False
                thread_list.Add(hmt)

            Next
            still_active = False
            starttime = Date.Now()
            While Not (still_active)
                Thread.Sleep(30)
                still_active = True
                For Each tt1 In thread_list
                    If Not tt1.myIasyncresult.IsCompleted Then
                        still_active = False
                    End If
                    If tt1.myIasyncresult.IsCompleted AndAlso tt1.closedByMe = False Then
                        CType(tt1.caller, process_chunk_handler).EndInvoke(tt1.myIasyncresult)
                        Try
                            tt1.myIasyncresult.AsyncWaitHandle.Close()
                            tt1.closedByMe = True
                            thread_num_tot = thread_num_tot - 1
                        Catch
                        End Try
                    End If

                Next
                ' Trace: with 1000 rows, 200 done and 50 seconds elapsed, the estimate is (800 /
                ' 200) × 50 = 200 seconds, shown as 3 min 20 sec. The arrival time adds only the
                ' whole minutes.
                If ((records_processed - countrows > updatetimings) And records_processed <> 0) Or (records_processed = 1) Then
                    countrows = records_processed
                    updatetimings = 100
                    seconds = DateDiff(DateInterval.Second, starttime, DateTime.Now)

                    histseconds = CInt(((maxr - records_processed) / records_processed) * seconds)
                    minutes = seconds \ 60


                    seconds = seconds Mod 60
                    histminutes = histseconds \ 60

                    histseconds = histseconds Mod 60

                    logfile.WriteLine("Recs: " & records_processed.ToString & " of " & maxr.ToString & _
                                      "Remaining: " & histminutes.ToString & " min " & histseconds.ToString & " sec on:" & _
                                      thread_num_tot.ToString & " threads." & ControlChars.CrLf & _
                                      "Start: " & starttime.ToShortTimeString & " elapsed: " & minutes.ToString & " min " & _
                                      seconds.ToString & " sec. " & ControlChars.CrLf & _
                                      "Estimated arrival: " & DateAdd(DateInterval.Minute, histminutes, DateTime.Now()).ToString)
                    Console.WriteLine("Recs: " & records_processed.ToString & " of " & maxr.ToString & _
                                     "Remaining: " & histminutes.ToString & " min " & histseconds.ToString & " sec on:" & _
                                     thread_num_tot.ToString & " threads." & ControlChars.CrLf & _
                                     "Start: " & starttime.ToShortTimeString & " elapsed: " & minutes.ToString & " min " & _
                                     seconds.ToString & " sec. " & ControlChars.CrLf & _
                                     "Estimated arrival: " & DateAdd(DateInterval.Minute, histminutes, DateTime.Now()).ToString)


                End If
                If still_active Then Exit While
            End While

            thread_list.Clear()
            util.ReleaseMemory()
            ' The index and the trigram lists are no longer needed, so they are released before
            ' the output is built.
            trigram_rec = Nothing
            trigArray = Nothing
            util.ReleaseMemory()
            Dim tstring As String = ""

            cnt1 = 0

            total_rows_found = 0

            color_columns.Clear()
            Output = 1

            ' Text mode keeps sw and leaves excel as Nothing. Excel mode leaves sw as Nothing, and
            ' write_a_line_to_output tests sw to choose the target.
            If vl_connection.batch_output_to = "F" Then
                sw = New StreamWriter(vl_connection.output_file_name, False)

            Else
                excel = New Microsoft.Office.Interop.Excel.ApplicationClass
                If excel Is Nothing Then
                    Throw New ArgumentException("Excel is not installed or could not be initialized")
                End If
                Dim mypath As String = excel.Path
                logfile.WriteLine("Current path for excel: " & mypath)
                logfile.WriteLine("Current directory is: " & Environment.CurrentDirectory)

                excel.DefaultFilePath = Environment.CurrentDirectory

                wb = excel.Workbooks.Add("")
                ws = CType(wb.ActiveSheet, Microsoft.Office.Interop.Excel.Worksheet)
                ' The "@" number format makes every cell text, so Excel keeps values such as
                ' leading zeros exactly as written.
                ws.Cells.NumberFormat = "@"

            End If
            logfile.WriteLine("Output file create successfully")


            If displayoptions Then
                get_options(sw, excel, rowindex)
                write_a_line_to_output("Approximation used:" & vl_connection.trackball_field.ToString, sw, excel, rowindex)
                ' minutes and seconds here still hold the values from the third pass's last
                ' progress line, and are 0 if no line was printed.
                write_a_line_to_output("Completed in:" & minutes.ToString & " min " & seconds.ToString & " sec", sw, excel, rowindex)
                write_a_line_to_output("", sw, excel, rowindex)

            End If
            tstring = "Group#"
            tstring = add_to_resval(tstring, "Approximation")
            If vl_displayed_columns.Count > 0 Then


                For Each trev1 In vl_displayed_columns
                    tstring = add_to_resval(tstring, trev1.col_name)
                    If vl_columns.Any(Function(x) x.col_number = trev1.col_number) Then
                        ' The shaded position is Output + 2 because Group# and Approximation come
                        ' first. The first displayed column is position 3 when Output is 1.
                        color_columns.Add(Output + 2)
                    End If
                    Output = Output + 1

                Next
            Else
                For thisrevcol As Integer = 0 To newSrcArray.GetUpperBound(1)
                    tstring = add_to_resval(tstring, newSrcArray(0, thisrevcol))
                    If vl_columns.Any(Function(p) p.col_number = thisrevcol) Then
                        color_columns.Add(Output + 2)

                    End If
                    Output = Output + 1
                Next

            End If
            ' The header is written after color_columns is filled, so in Excel mode the header
            ' cells of matched columns are shaded too.
            write_a_line_to_output(tstring, sw, excel, rowindex)
            Dim afound As Boolean = True
            Dim resultnumber As Integer = 0

            If Output_list.Count > 0 Then
                Console.WriteLine("Generating Display: " & Output_list.Count.ToString)
                loopsreporting = 0
                ' Total number of records across all groups, used only in the notice for
                ' unregistered runs.
                For Each tp In Output_list
                    loopsreporting = loopsreporting + tp.Count
                Next

                ' A group is skipped when some strictly larger group contains all of its records.
                ' Given {3,7} and {3,7,9}, only the second is printed. Groups of equal size are
                ' never compared, so two groups with the same records are both printed.
                For Each t1 In Output_list
                    Dim thisresultcount As Integer = 0

                    resultnumber = 0

                    For Each tu In Output_list

                        ' resultnumber follows the index of tu and cnt1 follows the index of t1,
                        ' so this test excludes t1 itself, as the size test already does.
                        If tu.Count > t1.Count And resultnumber <> cnt1 Then
                            afound = True
                            For Each t4 In t1
                                If Not tu.Any(Function(p) p.record = t4.record) Then
                                    afound = False
                                    Exit For

                                End If

                            Next
                            If afound Then  'the rest of this record has already been handled
                                GoTo skiprecord
                            End If
                        End If
                        resultnumber = resultnumber + 1
                    Next
                    ' cnt numbers the printed groups 1, 2, 3 and so on; skipped groups use no
                    ' number.
                    cnt = cnt + 1

                    For Each t3 As reporting_rec In t1


                        ' A blank line goes before the first row of each group. In Excel mode it
                        ' only advances the row, leaving an empty row.
                        If thisresultcount = 0 Then write_a_line_to_output("", sw, excel, rowindex)
                        'start of rec
                        tstring = ""
                        'record num
                        tstring = add_to_resval(tstring, cnt.ToString)
                        tstring = add_to_resval(tstring, t3.approximation.ToString)
                        If vl_displayed_columns.Count > 0 Then
                            For Each tcol In vl_displayed_columns
                                tstring = add_to_resval(tstring, newSrcArray(t3.record, tcol.col_number))

                            Next
                        Else

                            For thisrevcol As Integer = 0 To newSrcArray.GetUpperBound(1)
                                If Not String.IsNullOrEmpty(newSrcArray(t3.record, thisrevcol)) Then
                                    tstring = add_to_resval(tstring, newSrcArray(t3.record, thisrevcol))
                                Else
                                    tstring = add_to_resval(tstring, " ")
                                End If
                            Next

                        End If
                        thisresultcount = thisresultcount + 1
                        write_a_line_to_output(tstring, sw, excel, rowindex)
                        total_rows_found = total_rows_found + 1
                        ' Trace with a limit of 5: result rows 1 to 5 are written, then the
                        ' notice, and GoTo unregistered skips the remaining groups and the closing
                        ' blank line. The Excel workbook is still saved, and the text file is
                        ' still closed.
                        If PGregistrationid < 1 Then
                            If total_rows_found >= number_of_unregistered_results Then
                                write_a_line_to_output("This is an unregistered product, only first " & _
                                                       number_of_unregistered_results.ToString & _
                                                       "of " & loopsreporting.ToString & " results will be shown. Go to http://www.product-site.example to purchase", sw, excel, rowindex)
                                GoTo unregistered
                            End If
                        End If
                    Next
                    write_a_line_to_output("", sw, excel, rowindex)
skiprecord:
                    cnt1 = cnt1 + 1

                Next

            End If 'checkiflist>0

unregistered:
            seconds = DateDiff(DateInterval.Second, starttime, DateTime.Now)

            minutes = seconds \ 60

            seconds = seconds Mod 60

            If vl_connection.batch_output_to <> "F" Then
                Console.WriteLine("Saving excel to: " & vl_connection.output_file_name)
                ' Only the file name and the access mode are given; every other SaveAs argument is
                ' Missing.Value, which leaves it to Excel's defaults.
                wb.SaveAs(vl_connection.output_file_name, System.Reflection.Missing.Value, _
                            System.Reflection.Missing.Value, System.Reflection.Missing.Value, System.Reflection.Missing.Value, System.Reflection.Missing.Value, _
                            Microsoft.Office.Interop.Excel.XlSaveAsAccessMode.xlNoChange, System.Reflection.Missing.Value, _
                            System.Reflection.Missing.Value, System.Reflection.Missing.Value, System.Reflection.Missing.Value, System.Reflection.Missing.Value)

            End If
            Console.WriteLine("Completed. Total elapsed time: " & minutes.ToString & " min " & seconds.ToString & " sec")
            If vl_connection.batch_output_to = "F" Then sw.Close()
        Catch exc As Exception

            Console.WriteLine("Error: please see log file for more information.")
            logfile.WriteLine(exc.Message)
            Dim errmess As String = " "
            Dim thisex As Exception = exc.InnerException
            While Not thisex Is Nothing
                errmess = errmess & ControlChars.CrLf & thisex.Message
                thisex = thisex.InnerException
            End While
            logfile.WriteLine(errmess)

        Finally
            ' Cleanup runs on success and on failure. Excel mode releases the sheet, closes the
            ' workbook without saving (SaveAs already ran on success), quits Excel, releases the
            ' COM objects and forces a collection. Any exception here is swallowed.
            Try
                If vl_connection.batch_output_to = "F" Then
                    sw.Close()
                Else
                    seltevan_excel.releaseObject(ws)

                    wb.Close(False)
                    seltevan_excel.releaseObject(wb)

                    excel.Workbooks.Close()
                    excel.Quit()

                    seltevan_excel.releaseObject(excel)
                    GC.Collect()
                End If
            Catch

            End Try

        End Try

    End Sub

    ''' <summary>
    ''' The delegate signatures match the worker Subs, so BeginInvoke starts each pass
    ''' asynchronously and EndInvoke collects it. ByRef parameters appear again in EndInvoke.
    ''' </summary>
    Private Delegate Sub process_chunk_handler(ByVal srcArr As String(,), ByVal vl_columns_copy As List(Of columns), ByVal thread_number As Integer, ByVal total_threads As Integer, ByVal trigArray As String()(), ByVal trigram_rec As DataTable, ByVal max_trigrams As Long, ByVal trigMethod As Boolean)

    Private Delegate Sub process_first_pass_delegate(ByRef srcArray As String(,), ByRef trigArray As String()(), ByVal threadNumber As Integer, ByVal numberOFThreads As Integer, ByVal vl_columns_copy As List(Of columns), ByVal m3 As Metaphone3)
    Private Delegate Sub process_second_pass_delegate(ByRef trigram_rec2 As DataTable, ByRef max_trigrams As Integer, ByVal trigArray As String()(), _
                                              ByVal srcArray As String(,), ByVal threadNumber As Integer, ByVal numberOFThreads As Integer)

    ''' <summary>
    ''' Third pass: for each row due to this thread, it loads the row's values into the columns'
    ''' search_value and asks fuzzysearch for the related records, using the row's trigram list and
    ''' the inverted index. Groups with more than one record go to Output_list, and
    ''' records_processed drives DoWork's progress lines.
    ''' </summary>
    Public Sub process_chunk(ByVal srcArr As String(,), ByVal vl_columns As List(Of columns), ByVal thread_number As Integer, ByVal total_threads As Integer, _
                               ByVal trigArray As String()(), ByVal trigram_rec As DataTable, ByVal max_trigrams As Long, ByVal trigMethod As Boolean)

        Dim zz As Integer
        Dim r As Integer
        Dim threadnum As Integer = thread_number
        Dim vl_columns_copy As New List(Of columns)
        ' Each thread writes search_value into its own deep copy of the columns, so threads do not
        ' overwrite each other's search values.
        vl_columns_copy = my_generic(Of columns).deepcopy(vl_columns)


        zz = 0
        Dim f As New fuzzysearch

        Dim trigram_m3_array As String()
        ' Scratch buffer with one slot per row, cleared before every search and reused for every
        ' row of this thread.
        Dim thistrigram_arr_tcount = New Integer(srcArr.GetUpperBound(0)) {}

        For zz = 1 To srcArr.GetUpperBound(0)
            ' Same round-robin split as the other passes: threadnum starts at this thread's number
            ' and moves on by total_threads after each row it handles.
            If zz = threadnum Then

                For Each t1 In From tt1 In vl_columns_copy Where tt1.filter_only = False
                    t1.search_value = srcArr(zz, t1.col_number).Trim

                Next
                If Not trigArray(zz) Is Nothing Then
                    If trigMethod Then

                        ' trigram_m3_array is set only when trigMethod is True; otherwise it keeps
                        ' its previous value, which starts as Nothing.
                        trigram_m3_array = trigArray(zz).ToArray

                    End If
                    Dim rowout As New List(Of reporting_rec)
                    r = zz
                    Array.Clear(thistrigram_arr_tcount, 0, thistrigram_arr_tcount.GetUpperBound(0) + 1)
                    rowout = f.returnldresult_trigram_new(srcArr, vl_connection.trackball_field, vl_columns_copy, _
                                      zz, trigArray, trigram_m3_array, trigram_rec, thistrigram_arr_tcount, cancel_threads, r)
                    ' A result of one record, or Nothing, is not kept.
                    If Not rowout Is Nothing AndAlso rowout.Count > 1 Then
                        SyncLock Output_list
                            Output_list.Add(rowout)
                        End SyncLock
                    End If
                    System.Threading.Interlocked.Increment(records_processed)

                    threadnum += total_threads
                    If cancel_threads Then Exit For
                    rowout = Nothing
                End If
            End If
        Next


    End Sub

    ''' <summary>
    ''' Second pass: for each row due to this thread, it adds the row number to the tArray of every
    ''' trigram in that row's list. A trigram not yet in the table gets a new row.
    ''' </summary>
    Public Sub process_second_pass(ByRef trigram_rec2 As DataTable, ByRef max_trigrams As Integer, ByVal trigArray As String()(), _
                                       ByVal srcArray As String(,), ByVal threadNumber As Integer, ByVal numberOFThreads As Integer)


        Dim trigarr As String()
        Dim thisrowval As Integer()


        Dim thread_num As Integer = threadNumber
        For zk As Integer = 1 To srcArray.GetUpperBound(0)
            If cancel_threads Then Exit For
            If zk = thread_num Then

                trigarr = trigArray(zk)
                For ssc2 As Integer = 0 To trigarr.GetUpperBound(0)
                    ' All workers write to one DataTable, so the find-or-add step runs under a
                    ' lock on Rows.SyncRoot.
                    SyncLock trigram_rec2.Rows.SyncRoot
                        Dim trigramrow As DataRow = trigram_rec2.Rows.Find(trigarr(ssc2))
                        ' Trace: if row 3 has {"abc","bcd"} and row 7 has {"abc"}, the table ends
                        ' with "abc" → {3,7} and "bcd" → {3}.
                        If trigramrow Is Nothing Then       'i.e. we have not seen this trigram yet...
                            Dim thisrow As DataRow = trigram_rec2.NewRow
                            thisrow(0) = (trigarr(ssc2))
                            thisrow(1) = New Integer() {zk}
                            trigram_rec2.Rows.Add(thisrow)

                        Else
                            thisrowval = trigramrow(1)
                            ' The array grows by one slot per hit. A trigram that occurs twice in
                            ' one row's list adds that row number twice.
                            ReDim Preserve thisrowval(thisrowval.GetUpperBound(0) + 1)
                            thisrowval(thisrowval.GetUpperBound(0)) = zk
                            trigramrow(1) = thisrowval
                        End If
                    End SyncLock
                Next
                thread_num = thread_num + numberOFThreads
                System.Threading.Interlocked.Increment(records_processed)
            End If

        Next
    End Sub
    ''' <summary>
    ''' First pass: for each row due to this thread, it prepares the row in place in the shared
    ''' srcArray through fuzzysearch and, when trigrams are on, stores the row's trigram list in
    ''' trigArray. Each thread writes only its own rows.
    ''' </summary>
    Public Sub process_first_pass(ByRef srcArray As String(,), ByRef trigArray As String()(), ByVal threadNumber As Integer, ByVal numberOFThreads As Integer, ByVal vl_columns_copy As List(Of columns), ByVal m3 As Metaphone3)

        Dim newrowc As String
        Dim f As New fuzzysearch
        Dim thread_num As Integer = threadNumber

        Dim trigarr_m3 As List(Of String)

        For rowtracker As Integer = 1 To srcArray.GetUpperBound(0)
            If cancel_threads Then Exit For
            If rowtracker = thread_num Then
                newrowc = ""

                f.fix_row_arr(srcArray, rowtracker, vl_columns_copy, vl_connection.trigram, m3)

                If vl_connection.trigram Then

                    ' Values of the columns that are not match_only are joined with no separator,
                    ' and apostrophes are removed before the text is split into trigrams. For
                    ' example, "Ann" and "O'Lee" become "AnnOLee".
                    For Each qtb1 In From tt1 In vl_columns_copy Where tt1.match_only = False
                        newrowc = newrowc & srcArray(rowtracker, qtb1.col_number)

                    Next

                    trigarr_m3 = fuzzysearch.trigram(Replace(newrowc, "'", ""), 3)
                    trigArray(rowtracker) = trigarr_m3.ToArray

                End If

                System.Threading.Interlocked.Increment(records_processed)

                thread_num = thread_num + numberOFThreads
            End If

        Next

    End Sub
    ''' <summary>
    ''' Writes "Method 2" when trigrams are on and "Method 1" otherwise, then one line per match
    ''' column listing its settings, joined by add_to_resval for the current output mode.
    ''' </summary>
    Public Sub get_options(ByRef ffwriter As StreamWriter, ByRef excel As Microsoft.Office.Interop.Excel.ApplicationClass, ByRef rowindex As Integer)
        Dim oline As String = ""
        If vl_connection.trigram Then
            oline = "Method 2"
        Else
            oline = "Method 1"
        End If
        write_a_line_to_output(oline, ffwriter, excel, rowindex)
        For Each vl_column In vl_columns
            oline = ""
            oline = vl_column.col_name.Trim
            If vl_column.number_of_matching_caracters >= 0 Then oline = add_to_resval(oline, "Match: " & vl_column.number_of_matching_caracters.ToString)
            ' A negative count is printed as its absolute value, so -3 shows as "NOT Matching: 3".
            If vl_column.number_of_matching_caracters < 0 Then oline = add_to_resval(oline, "NOT Matching: " & Math.Abs(vl_column.number_of_matching_caracters).ToString)
            If Not String.IsNullOrEmpty(vl_column.filter_value) Then oline = add_to_resval(oline, "Match Value: " & vl_column.filter_value)
            With vl_column
                oline = add_to_resval(oline, "Remove honorifics: " & .remove_honorific_prefixes.ToString)
                oline = add_to_resval(oline, "Remove Articles: " & .remove_articles.ToString)
                oline = add_to_resval(oline, "Remove Custom: " & .remove_custom.ToString)
                oline = add_to_resval(oline, "Use Phonetic: " & .use_phonetic.ToString)
                oline = add_to_resval(oline, "Remove Blanks: " & .remove_blanks.ToString)
                oline = add_to_resval(oline, "Remove Punctuation: " & .remove_punctuation.ToString)
                oline = add_to_resval(oline, "Remove Consecutive Blanks: " & .remove_consecutive_blanks.ToString)
                oline = add_to_resval(oline, "Remove Digits: " & .remove_digits.ToString)
                oline = add_to_resval(oline, "Remove Letters: " & .remove_letters.ToString)
                oline = add_to_resval(oline, "Remove Synonyms: " & .remove_synonyms.ToString)
                ' The printed value is the inverse of ignore_case.
                oline = add_to_resval(oline, "Case Sensitive: " & (.ignore_case = False).ToString)
            End With

            write_a_line_to_output(oline, ffwriter, excel, rowindex)

        Next
    End Sub

    ''' <summary>
    ''' Writes one line as a text line, or as cells split on "&lt;SEP!&gt;" starting at column 1 of
    ''' row rowindex. rowindex is ByRef, so the caller's counter moves on one row per call.
    ''' </summary>
    Private Sub write_a_line_to_output(ByVal outline As String, ByRef ffwriter As StreamWriter, ByRef excel As Microsoft.Office.Interop.Excel.ApplicationClass, Optional ByRef rowindex As Integer = 0)


        If ffwriter IsNot Nothing Then
            ffwriter.WriteLine(outline)
        Else
            ' In Excel mode a blank or whitespace-only line writes no cells but still uses up a
            ' row.
            If Not String.IsNullOrEmpty(outline.Trim) Then
                Dim colcnt As Integer = 0

                Dim temparray() As String = Split(outline, "<SEP!>")
                For Each tb In temparray
                    colcnt = colcnt + 1

                    ' Any cell whose column number is in color_columns gets ColorIndex 4.
                    excel.Cells(rowindex, colcnt) = tb
                    If color_columns.Any(Function(p) p = colcnt) Then

                        excel.Cells(rowindex, colcnt).Interior.ColorIndex = 4

                    End If

                Next
            End If
        End If
        ' This increment happens in both modes, so rowindex counts every line written.
        rowindex = rowindex + 1

    End Sub
    ''' <summary>
    ''' Text mode joins with batch_output_delimiter and wraps a value in the text qualifier when
    ''' that delimiter occurs anywhere in it. Excel mode joins with
    ''' "&lt;SEP!&gt;", so a value containing that text splits into extra cells. An empty
    ''' accumulator returns the value alone, without a leading delimiter.
    ''' </summary>
    Public Function add_to_resval(ByVal inresval As String, ByVal thisresval As String) As String
        Dim tstring As String = inresval
        If vl_connection.batch_output_to = "F" Then

            If (Not DBNull.Value.Equals(thisresval) AndAlso Not thisresval Is Nothing AndAlso thisresval.IndexOf(vl_connection.batch_output_delimiter) >= 0) Then
                ' With delimiter "," and qualifier '"', the value Smith, J is written as "Smith,
                ' J", with the quotes included.
                thisresval = vl_connection.batch_output_text_qualifier & thisresval & vl_connection.batch_output_text_qualifier
            End If
            If String.IsNullOrEmpty(tstring) Then
                tstring = thisresval
            Else
                tstring = tstring & vl_connection.batch_output_delimiter & thisresval
            End If
        Else
            If String.IsNullOrEmpty(tstring) Then
                tstring = thisresval
            Else
                tstring = tstring & "<SEP!>" & thisresval
            End If

        End If
        Return tstring
    End Function



End Module
