' Lets the user choose where duplicate groups go (a delimited text file or an Excel workbook), how
' many worker threads to use, and then runs the duplicate search on BackgroundWorker1 so the
' window stays responsive. DoWork loads the rows, drops those that fail a column filter, and runs
' three passes. Each pass is split across N asynchronous delegate calls that share srcArray,
' trigArray, records_processed, cancel_threads and output_list. wait_for_threads polls those
' calls, reports progress and ends them before the next pass starts. The groups found are then
' written through add_to_resval and write_a_line_to_output. Every option control writes straight
' into dup_checker.vl_connection, and initial_load keeps the handlers quiet while the constructor
' fills the controls.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Linq
Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop

Public Class FindDuplicates
    ''' <summary>
    ''' Signature used by UpdateProgress to send a status message back to the UI thread through
    ''' Invoke.
    ''' </summary>
    Private Delegate Sub UpdateProgressDelegate(Message As String)

    ''' <summary>
    ''' True only while the constructor is setting controls, so the CheckedChanged and TextChanged
    ''' handlers that test it do not overwrite the stored settings with designer defaults.
    ''' </summary>
    Private initial_load As Boolean
    ''' <summary>
    ''' One inner list per group of matching records found by a third-pass worker; it is filled
    ''' under SyncLock from several threads and cleared at the start of every run.
    ''' </summary>
    Private output_list As New List(Of List(Of reporting_rec))
    ''' <summary>
    ''' Shared progress counter: workers raise it with Interlocked.Increment, DoWork resets it to 0
    ''' before each pass, and wait_for_threads reads it to report progress.
    ''' </summary>
    Dim records_processed As Integer
    Dim records_in_error As Integer

    ''' <summary>
    ''' Pending asynchronous calls of the pass now running; add_thread appends to it and
    ''' wait_for_threads empties it once every call has been ended.
    ''' </summary>
    Private thread_list As New List(Of mythreads)
    ''' <summary>
    ''' Set by wait_for_threads when the user cancels; each worker checks it between rows and leaves
    ''' its loop, so a pass stops at row granularity rather than immediately.
    ''' </summary>
    Public cancel_threads As Boolean

    Dim dup_checker As DupChecker
    ''' <summary>
    ''' Copies the stored settings into the controls; the handlers see initial_load as True
    ''' throughout, so none of these assignments writes back into vl_connection.
    ''' </summary>
    Public Sub New(ByVal dc As DupChecker)

        dup_checker = dc
        ' This call is required by the designer.
        initial_load = True
        InitializeComponent()
        LBfileselected.Text = ""
        ' output_to "E" selects Excel output and hides the flat-file options; any other value is
        ' treated as flat-file output.
        If dup_checker.vl_connection.output_to = "E" Then
            GBflatfileoptions.Visible = False
            RBflatfile.Checked = False
            RBexcel.Checked = True
        Else
            RBexcel.Checked = False
            RBflatfile.Checked = True
            GBflatfileoptions.Visible = True
        End If
        ' Each known delimiter checks its radio button. Only the tab handler tests initial_load,
        ' so the comma, space and semicolon handlers that fire here store the same value they were
        ' given.
        Select Case dup_checker.vl_connection.output_delimiter
            Case Chr(9)
                RBtab.Checked = True
            Case ","c
                RBcomma.Checked = True
            Case " "c
                RBspace.Checked = True
            Case ";"c
                RBsemicolon.Checked = True
            Case Else
                ' A delimiter of its own shows under Other; none stored yet is a tab.
                TBother.Text = dup_checker.vl_connection.output_delimiter
                If dup_checker.vl_connection.output_delimiter = Nothing Then dup_checker.vl_connection.output_delimiter = Chr(9) Else RBother.Checked = True
        End Select
        ' Set again after the Select, so the Other box also shows the tab stored as the default
        ' above; TBother_TextChanged ignores this because initial_load is still True.
        TBother.Text = dup_checker.vl_connection.output_delimiter

        ' A missing qualifier defaults to a double quote, which add_to_resval places around
        ' flat-file values that contain the delimiter.
        If dup_checker.vl_connection.output_text_qualifier = Nothing Then
            dup_checker.vl_connection.output_text_qualifier = """"c
        End If
        ' The output group boxes stay hidden until an output file name is known, either from the
        ' saved settings here or from the save dialog.
        If Not String.IsNullOrEmpty(dup_checker.vl_connection.output_file_name) Then
            LBfileselected.Text = dup_checker.vl_connection.output_file_name
            GBthree.Visible = True
            GBfive.Visible = True
        End If
        TBthreads.Text = dup_checker.vl_connection.number_of_threads.ToString
        LBtimings.Text = ""
        initial_load = False
        ' DoWork is attached here with AddHandler, while the progress and completion events are
        ' bound with Handles clauses.
        AddHandler BackgroundWorker1.DoWork, AddressOf BackgroundWorker1_DoWork
    End Sub


    Private Sub RBtab_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBtab.CheckedChanged
        ' The designer checks this button while the form opens, before the stored delimiter is read.
        If Not initial_load Then dup_checker.vl_connection.output_delimiter = Chr(9)
    End Sub

    Private Sub RBcomma_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBcomma.CheckedChanged
        dup_checker.vl_connection.output_delimiter = ","c
    End Sub

    ''' <summary>
    ''' Stores the Other text with surrounding whitespace removed.
    ''' </summary>
    Private Sub RBother_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBother.CheckedChanged
        dup_checker.vl_connection.output_delimiter = TBother.Text.Trim
    End Sub

    Private Sub RBsemicolon_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBsemicolon.CheckedChanged
        dup_checker.vl_connection.output_delimiter = ";"c
    End Sub

    Private Sub RBspace_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBspace.CheckedChanged
        dup_checker.vl_connection.output_delimiter = " "c
    End Sub

    ''' <summary>
    ''' Typing in the Other box also checks the Other button, whose handler stores the same trimmed
    ''' text again.
    ''' </summary>
    Private Sub TBother_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBother.TextChanged
        If Not initial_load Then
            If Me.TBother.Text IsNot Nothing Then
                dup_checker.vl_connection.output_delimiter = Me.TBother.Text.Trim
                RBother.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only the first character of the box becomes the qualifier; clearing the box leaves the
    ''' previous qualifier in place.
    ''' </summary>
    Private Sub TBtextqualifier_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBtextqualifier.TextChanged
        If Not initial_load Then
            If Not String.IsNullOrEmpty(Me.TBtextqualifier.Text) Then
                dup_checker.vl_connection.output_text_qualifier = Me.TBtextqualifier.Text.Substring(0, 1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The default extension follows the output type; the chosen name is stored only when the
    ''' dialog's FileOk fires.
    ''' </summary>
    Private Sub GNBselectoutputfile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GNBselectoutputfile.Click
        If dup_checker.vl_connection.output_to = "E" Then
            SaveFileDialog1.DefaultExt = "xls"
        Else
            SaveFileDialog1.DefaultExt = "txt"
        End If
        SaveFileDialog1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Accepting a file stores its name in the settings and reveals the group boxes that were
    ''' hidden until a file was picked.
    ''' </summary>
    Private Sub SaveFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog1.FileOk
        LBfileselected.Text = SaveFileDialog1.FileName
        LBfileselected.BackColor = Color.AliceBlue
        dup_checker.vl_connection.output_file_name = LBfileselected.Text
        GBthree.Visible = True
        GBfive.Visible = True
    End Sub

    ''' <summary>
    ''' CancelAsync only sets CancellationPending; wait_for_threads turns that into cancel_threads,
    ''' which the worker loops then observe.
    ''' </summary>
    Private Sub BTcancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GNBcancel.Click
        BackgroundWorker1.CancelAsync()
        GNBcancel.Visible = False
    End Sub

    ''' <summary>
    ''' Mask "00" allows 0 to 99. Empty or non-numeric text falls back to 2 threads. Mono's Text
    ''' keeps the prompt characters of the empty places, so they are removed first.
    ''' </summary>
    Private Sub TBthreads_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBthreads.TextChanged
        ' For example, with '_' as the prompt, "4_" becomes "4" and four threads are stored, while
        ' "__" becomes empty and falls back to 2.
        Dim textbox As MaskedTextBox
        textbox = CType(sender, MaskedTextBox)
        If IsNumeric(textbox.Text.Replace(textbox.PromptChar, "")) Then
            dup_checker.vl_connection.number_of_threads = CInt(textbox.Text.Replace(textbox.PromptChar, ""))
        Else
            dup_checker.vl_connection.number_of_threads = 2
        End If
    End Sub

    ''' <summary>
    ''' Persists vl_connection and the column settings that the controls on this form have changed.
    ''' </summary>
    Private Sub GNBsavesettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBsavesettings.Click
        dup_checker.save_settings()
    End Sub


    ''' <summary>
    ''' The status button turns red while error_log holds any message and white when it is empty;
    ''' GNBfindduplicates_Click calls it after clearing the log.
    ''' </summary>
    Private Sub reset_status_button()
        If DupChecker.error_log.Count > 0 Then
            GNBstatus.BackColor = Color.Red
        Else
            GNBstatus.BackColor = Color.White
        End If

    End Sub

    ''' <summary>
    ''' Safe to call from a worker thread: off the UI thread it re-invokes itself through Invoke,
    ''' which then takes the Else branch.
    ''' </summary>
    Private Sub UpdateProgress(ByVal Message As String)
        If Me.InvokeRequired Then
            Me.Invoke(New UpdateProgressDelegate(AddressOf UpdateProgress), Message)
        Else
            Me.ToolStripStatusLabel1.Text = Message
        End If
    End Sub


    ''' <summary>
    ''' Runs on the UI thread. The two phase-start messages carry a row or group count rather than a
    ''' percentage, and that count becomes the bar's new maximum with the bar reset to 0.
    ''' </summary>
    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        If e.UserState.ToString = "File loaded, performing substitutions." Or e.UserState.ToString = "Generating Display." Then
            Me.ToolStripProgressBar1.Maximum = e.ProgressPercentage
            Me.ToolStripProgressBar1.Value = 0
        Else
            ' Every other report is treated as a position and clamped, so a count beyond the
            ' current maximum fills the bar instead of raising an exception.
            If e.ProgressPercentage <= Me.ToolStripProgressBar1.Maximum Then
                Me.ToolStripProgressBar1.Value = e.ProgressPercentage
            Else
                Me.ToolStripProgressBar1.Value = Me.ToolStripProgressBar1.Maximum
            End If
        End If
        ' A message such as "Matching: 500 of 1000 Remaining: 2 min 5 sec" is split: the status
        ' label gets "Matching: 500 of 1000 " and LBtimings gets "Remaining: 2 min 5 sec".
        If e.UserState.ToString.IndexOf("Remaining") < 0 Then
            Me.LBtimings.Text = ""
            Me.ToolStripStatusLabel1.Text = e.UserState.ToString
        Else
            Me.ToolStripStatusLabel1.Text = Mid(e.UserState.ToString, 1, e.UserState.ToString.IndexOf("Remaining"))
            Me.LBtimings.Text = Mid(e.UserState.ToString, e.UserState.ToString.IndexOf("Remaining") + 1)
        End If
    End Sub

    ''' <summary>
    ''' The interactive twin of ZenvaTo's Module1.DoWork: loads and filters the main window's rows,
    ''' runs the three threaded passes, then writes the duplicate groups to the chosen text file or
    ''' Excel workbook. Cancel stops the passes and writes nothing.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        ' Runs on a thread-pool thread; it reports to the UI only through worker.ReportProgress.
        Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)
        ' The same settings object the form's controls edit, read here for the whole run.
        Dim vl_connection As exisf040 = dup_checker.vl_connection
        Dim displayoptions As Boolean = CBoptions.Checked
        ' The next Excel row to fill, starting at 1; write_a_line_to_output advances it by
        ' reference.
        Dim rowindex As Integer = 1
        Dim sw As StreamWriter = Nothing
        Dim excel As Microsoft.Office.Interop.Excel.ApplicationClass = Nothing
        Dim wb As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Try
            Dim starttime As Date = Date.Now
            Dim loopsreporting As Integer
            ' Clears state left by an earlier run, since the form and its lists outlive a single
            ' search.
            cancel_threads = False
            output_list.Clear()
            thread_list.Clear()

            ' The trigram index: each trigram (a case-sensitive key) with the rows that hold it.
            Dim trigram_rec As New DataTable
            trigram_rec.CaseSensitive = True
            trigram_rec.Columns.Add("tgram", GetType(String))
            trigram_rec.Columns.Add("tArray", GetType(Integer()))
            trigram_rec.Columns.Add("tmax", GetType(Integer))
            ' The primary key lets process_second_pass find a trigram's row with Rows.Find instead
            ' of scanning the table.
            trigram_rec.PrimaryKey = New DataColumn() {trigram_rec.Columns(0)}

            ' filter_only columns without a filter_value take no part in the run.
            Dim vl_columns_output As List(Of columns) = my_generic(Of columns).deepcopy( _
                (From t In dup_checker.vl_columns Where Not (t.filter_only And String.IsNullOrEmpty(t.filter_value))).ToList)

            worker.ReportProgress(0, "Loading data.")
            ' Row 0 of the returned array holds the column headers, which are printed as the
            ' header when no displayed columns are chosen. The loops below start at 1 for data
            ' rows.
            Dim srcArray As String(,) = data_table_to_seltevan.get_data_array(vl_connection, 0, 2, False)
            ' On failure, cell (0,0) holds "ERROR" or "EMPTY" and cell (0,1) holds the message,
            ' which is thrown so that the Catch below logs and reports it.
            If srcArray Is Nothing OrElse srcArray(0, 0) = "ERROR" OrElse srcArray(0, 0) = "EMPTY" Then
                Throw New ArgumentException(srcArray(0, 1))
            End If

            ' A row is dropped when a column with a filter_value has a non-empty cell that fails
            ' the Like pattern, both sides trimmed and upper-cased.
            Dim adjustedrows As New List(Of Integer)
            ' Starts at row 1, so the header is never filtered. With filter_value "A*", the value
            ' "abc" is kept because "ABC" Like "A*" is true, "Bob" is dropped, and an empty cell
            ' is always kept.
            For thisrow As Integer = 1 To srcArray.GetUpperBound(0)
                For Each tvl_col In vl_columns_output
                    If Not String.IsNullOrEmpty(tvl_col.filter_value) AndAlso Not String.IsNullOrEmpty(srcArray(thisrow, tvl_col.col_number)) _
                       AndAlso Not (srcArray(thisrow, tvl_col.col_number).Trim.ToUpper Like tvl_col.filter_value.Trim.ToUpper) Then
                        adjustedrows.Add(thisrow)
                        Exit For
                    End If
                Next
            Next
            If adjustedrows.Count > 0 Then
                ' The new upper bound is the old one minus the dropped rows; for example, rows
                ' 0..10 with 3 dropped become rows 0..7, with order and the header row kept.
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
                srcArray = adjustedArray
            End If

            ' One trigram array per row; slot 0, the header, is never filled.
            Dim trigArray(srcArray.GetUpperBound(0))() As String
            ' Output values come from this copy, taken before the passes clean srcArray.
            Dim newSrcArray(srcArray.GetUpperBound(0), srcArray.GetUpperBound(1)) As String
            ' Both arrays have the same shape, so Array.Copy copies every cell in row-major order
            ' and the copy lines up cell for cell with srcArray.
            Array.Copy(srcArray, newSrcArray, srcArray.Length)
            ' The number of data rows, since row 0 is the header; it is used as the progress total
            ' for each pass.
            Dim maxr As Integer = srcArray.GetUpperBound(0)
            Dim maxtrigrams As Integer

            ' The word lists and their expressions, shared by the workers.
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

            ' First pass: clean the rows and cut their trigrams, rows dealt round-robin.
            worker.ReportProgress(maxr, "File loaded, performing substitutions.")
            records_processed = 0
            ' Call i of N handles rows i, i+N, i+2N and so on; for example, with N=3 the second
            ' call cleans rows 2, 5, 8 and so on. Each call gets its own Metaphone3 encoder, and
            ' each writes only its own rows of srcArray and trigArray.
            For i As Integer = 1 To vl_connection.number_of_threads
                Dim m3ob As New Metaphone3
                m3ob.SetEncodeVowels(False)
                m3ob.SetEncodeExact(True)
                Dim deleg As New process_first_pass_delegate(AddressOf process_first_pass)
                add_thread(deleg, deleg.BeginInvoke(srcArray, trigArray, i, vl_connection.number_of_threads, vl_columns_output, m3ob, Nothing, Nothing))
            Next
            ' Blocks until every first-pass call has finished, so the sort and the second pass see
            ' fully cleaned rows.
            wait_for_threads(worker, "Substitutions: ", maxr)

            ' The first column with a number of matching characters sets the row order; the three
            ' arrays are reordered alike so a record number points at the same row in each.
            For Each t1 In vl_columns_output
                If t1.number_of_matching_caracters > 0 Then
                    Dim arrCompare As New rectangularComparer(srcArray, t1.col_number)
                    ' sortOrder holds the data row numbers 1..maxr and is sorted by the cleaned
                    ' value in the chosen column; the header row is left out of the sort.
                    Dim sortOrder(srcArray.GetUpperBound(0) - 1) As Integer
                    For j As Integer = 1 To srcArray.GetUpperBound(0)
                        sortOrder(j - 1) = j
                    Next
                    Array.Sort(sortOrder, arrCompare)
                    Dim newTrigArray(srcArray.GetUpperBound(0))() As String
                    Dim sortedSrcArray(srcArray.GetUpperBound(0), srcArray.GetUpperBound(1)) As String
                    Dim newSrcArray2(srcArray.GetUpperBound(0), srcArray.GetUpperBound(1)) As String
                    ' Row j of the new arrays takes old row sortOrder(j-1), and row 0 keeps the
                    ' header. For example, sortOrder {3,1,2} makes new row 1 the old row 3. The
                    ' cleaned array, the trigram array and the copy of the original values are
                    ' moved together.
                    For j As Integer = 0 To srcArray.GetUpperBound(0)
                        Dim thread_num As Integer = 0
                        If j > 0 Then
                            thread_num = sortOrder(j - 1)
                            newTrigArray(j) = trigArray(thread_num)
                        End If
                        For ssc2 As Integer = 0 To srcArray.GetUpperBound(1)
                            sortedSrcArray(j, ssc2) = srcArray(thread_num, ssc2)
                            newSrcArray2(j, ssc2) = newSrcArray(thread_num, ssc2)
                        Next
                    Next
                    srcArray = sortedSrcArray
                    trigArray = newTrigArray
                    newSrcArray = newSrcArray2
                    Exit For
                End If
            Next

            ' Second pass: index every trigram to the rows that hold it.
            records_processed = 0
            ' The second pass uses the same round-robin split of rows as the first, adding each
            ' row's trigrams to the shared trigram_rec table.
            For i As Integer = 1 To vl_connection.number_of_threads
                Dim deleg As New process_second_pass_delegate(AddressOf process_second_pass)
                add_thread(deleg, deleg.BeginInvoke(trigram_rec, maxtrigrams, trigArray, srcArray, i, vl_connection.number_of_threads, Nothing, Nothing))
            Next
            wait_for_threads(worker, "Indexing: ", maxr)
            ' Workers append row numbers in whatever order they run, so each trigram's row list is
            ' sorted ascending in place once all of them have finished.
            For Each td1 As DataRow In trigram_rec.Rows
                Array.Sort(Of Integer)(td1.Item(1))
            Next

            ' Third pass: match every row against the index.
            records_processed = 0
            ' Reset so that both the time-remaining estimate and the reported elapsed times
            ' measure from the start of matching.
            starttime = Date.Now
            For i As Integer = 1 To vl_connection.number_of_threads
                Dim deleg As New process_chunk_handler(AddressOf process_chunk)
                ' Each third-pass call receives the trigram setting as trigMethod, together with
                ' the index and row trigrams built by the earlier passes.
                add_thread(deleg, deleg.BeginInvoke(srcArray, vl_columns_output, i, vl_connection.number_of_threads, trigArray, trigram_rec, maxtrigrams, vl_connection.trigram, Nothing, Nothing))
            Next
            wait_for_threads(worker, "Matching: ", maxr, starttime)
            ' The index and trigram arrays are not needed for output, so their references are
            ' dropped before the report is built.
            trigram_rec = Nothing
            trigArray = Nothing
            util.ReleaseMemory()
            ' Cancellation is checked only after all matching calls have returned; no output file
            ' or workbook has been opened yet at this point.
            If cancel_threads Then
                e.Cancel = True
                worker.ReportProgress(0, "Cancelled.")
                Exit Sub
            End If

            Dim seconds As Integer = CInt(DateDiff(DateInterval.Second, starttime, DateTime.Now))
            Dim tstring As String = ""
            Dim cnt As Integer = 0
            Dim cnt1 As Integer = 0
            Dim total_rows_found As Integer = 0
            Dim Output As Integer = 1
            color_columns.Clear()

            ' The flat file is opened with append set to False, so an existing file is
            ' overwritten. For Excel, every cell is formatted as text ("@") so values are stored
            ' as they appear in the data.
            If vl_connection.output_to = "F" Then
                sw = New StreamWriter(vl_connection.output_file_name, False)
            Else
                excel = New Microsoft.Office.Interop.Excel.ApplicationClass
                wb = excel.Workbooks.Add("")
                CType(wb.ActiveSheet, Microsoft.Office.Interop.Excel.Worksheet).Cells.NumberFormat = "@"
            End If
            ' When the options box is ticked, the column settings, the approximation value and the
            ' matching time are written above the results.
            If displayoptions Then
                get_options(sw, excel, rowindex)
                write_a_line_to_output("Approximation used:" & vl_connection.trackball_field.ToString, sw, excel, rowindex)
                write_a_line_to_output("Completed in:" & (seconds \ 60).ToString & " min " & (seconds Mod 60).ToString & " sec", sw, excel, rowindex)
                write_a_line_to_output("", sw, excel, rowindex)
            End If

            ' The header: Group#, Approximation, then the displayed columns or every column.
            tstring = add_to_resval("Group#", "Approximation")
            ' color_columns records Excel columns offset by 2, because Group# and Approximation
            ' fill columns 1 and 2; the third displayed column therefore lands in column 5. Only
            ' columns that take part in the run are shaded.
            If dup_checker.vl_displayed_columns.Count > 0 Then
                For Each t11 In dup_checker.vl_displayed_columns
                    tstring = add_to_resval(tstring, t11.col_name)
                    If vl_columns_output.Any(Function(x) x.col_number = t11.col_number) Then color_columns.Add(Output + 2)
                    Output = Output + 1
                Next
            Else
                ' Without displayed columns, the header repeats row 0 of the original data for
                ' every column.
                For thisrevcol As Integer = 0 To newSrcArray.GetUpperBound(1)
                    tstring = add_to_resval(tstring, newSrcArray(0, thisrevcol))
                    If vl_columns_output.Any(Function(p) p.col_number = thisrevcol) Then color_columns.Add(Output + 2)
                    Output = Output + 1
                Next
            End If
            write_a_line_to_output(tstring, sw, excel, rowindex)

            If output_list.Count > 0 Then
                worker.ReportProgress(output_list.Count, "Generating Display.")
                ' loopsreporting totals the records over all groups and is quoted in the trial
                ' notice.
                For Each tp In output_list
                    loopsreporting = loopsreporting + tp.Count
                Next
                ' A group is skipped when a larger group holds every one of its records.
                For Each t1 In output_list
                    Dim thisresultcount As Integer = 0
                    Dim resultnumber As Integer = 0
                    For Each tu In output_list
                        ' resultnumber is tu's position and cnt1 is t1's, so a group is never
                        ' compared with itself. Only strictly larger groups are checked: {1,4} is
                        ' skipped when {1,4,7} exists, but two identical groups are both printed.
                        If tu.Count > t1.Count And resultnumber <> cnt1 Then
                            Dim afound As Boolean = True
                            For Each t4 In t1
                                If Not tu.Any(Function(p) p.record = t4.record) Then
                                    afound = False
                                    Exit For
                                End If
                            Next
                            If afound Then GoTo skiprecord
                        End If
                        resultnumber = resultnumber + 1
                    Next
                    ' cnt counts only printed groups, so the group numbers in the output run 1, 2,
                    ' 3 with no gaps for skipped groups.
                    cnt = cnt + 1
                    For Each t3 As reporting_rec In t1
                        ' A blank line precedes each group's first record, and another follows its
                        ' last record.
                        If thisresultcount = 0 Then write_a_line_to_output("", sw, excel, rowindex)
                        tstring = add_to_resval("", cnt.ToString)
                        tstring = add_to_resval(tstring, t3.approximation.ToString)
                        If dup_checker.vl_displayed_columns.Count > 0 Then
                            For Each tcol In dup_checker.vl_displayed_columns
                                ' Values are taken from newSrcArray, so the report shows the
                                ' original data rather than the cleaned values used for matching.
                                tstring = add_to_resval(tstring, newSrcArray(t3.record, tcol.col_number))
                            Next
                        Else
                            For thisrevcol As Integer = 0 To newSrcArray.GetUpperBound(1)
                                ' Empty cells are written as a single space.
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
                        ' A trial stops after number_of_unregistered_results rows, with the notice.
                        If DupChecker.PGregistrationid < 1 AndAlso total_rows_found >= DupChecker.number_of_unregistered_results Then
                            write_a_line_to_output("This is an unregistered product, only first " & _
                                                   DupChecker.number_of_unregistered_results.ToString & _
                                                   "of " & loopsreporting.ToString & " results will be shown. Go to http://www.product-site.example to purchase", sw, excel, rowindex)
                            ' Jumps past all remaining groups straight to saving, so a trial run
                            ' still produces a saved file.
                            GoTo unregistered
                        End If
                    Next
                    write_a_line_to_output("", sw, excel, rowindex)
skiprecord:
                    cnt1 = cnt1 + 1
                Next
            End If
unregistered:
            ' The flat file needs no save here, because the Finally block closes its writer.
            If vl_connection.output_to <> "F" Then wb.SaveAs(vl_connection.output_file_name)
            seconds = CInt(DateDiff(DateInterval.Second, starttime, DateTime.Now))
            ' The reported elapsed time is measured from the start of matching, because starttime
            ' was reset there.
            worker.ReportProgress(0, "Completed: " & cnt.ToString & " groups. Total elapsed time: " & (seconds \ 60).ToString & " min " & (seconds Mod 60).ToString & " sec")
        Catch exc As Exception
            ' Any failure, including a worker exception rethrown by wait_for_threads, is logged in
            ' error_log, which GNBstatus lists, and is shown in the status bar.
            DupChecker.error_log.Add(exc.Message)
            worker.ReportProgress(0, "Error: " & exc.Message)
        Finally
            ' Runs on every exit path, including cancellation and errors; sw and excel are still
            ' Nothing if the run ended before output was opened.
            If sw IsNot Nothing Then sw.Close()
            If excel IsNot Nothing Then excel.Quit()
        End Try
    End Sub

    ''' <summary>
    ''' The delegate is kept alongside its IAsyncResult because its EndInvoke must be called later,
    ''' and wait_for_threads finds that method by reflection.
    ''' </summary>
    Private Sub add_thread(ByVal deleg As Object, ByVal thearesult As IAsyncResult)
        Dim hmt As New mythreads
        hmt.myIasyncresult = thearesult
        hmt.caller = deleg
        hmt.closedByMe = False
        thread_list.Add(hmt)
    End Sub

    ''' <summary>
    ''' Waits for every call in thread_list, reporting progress at the reporting interval (with the
    ''' time remaining when a start time is given) and turning Cancel into cancel_threads.
    ''' </summary>
    Private Sub wait_for_threads(ByVal worker As BackgroundWorker, ByVal pass As String, ByVal maxr As Integer, Optional ByVal starttime As Date = Nothing)
        ' countrows holds records_processed as of the last report; a new report is sent only after
        ' more than reporting_interval further rows are done.
        Dim countrows As Integer = 0
        Do
            ' Polls every 30 ms instead of blocking on the wait handles, so cancellation and
            ' progress are noticed while workers run.
            System.Threading.Thread.Sleep(30)
            If worker.CancellationPending Then cancel_threads = True
            If records_processed - countrows > dup_checker.vl_connection.reporting_interval Then
                countrows = records_processed
                Dim message As String = pass & records_processed.ToString & " of " & maxr.ToString
                ' A Date parameter given Nothing holds Date.MinValue, so the time estimate is
                ' added only when a caller passes a real start time, as the matching pass does.
                If starttime <> Nothing Then
                    Dim seconds As Integer = CInt(DateDiff(DateInterval.Second, starttime, DateTime.Now))
                    ' Remaining time scales elapsed time by rows left over rows done; for example,
                    ' with 1000 rows, 250 done and 60 s elapsed, (750/250)*60 = 180 s is shown as
                    ' "3 min 0 sec".
                    Dim histseconds As Integer = CInt(((maxr - records_processed) / records_processed) * seconds)
                    message = message & " Remaining: " & (histseconds \ 60).ToString & " min " & (histseconds Mod 60).ToString & " sec"
                End If
                worker.ReportProgress(records_processed, message)
            End If
        Loop Until thread_list.All(Function(t) t.myIasyncresult.IsCompleted)
        For Each tt1 In thread_list
            ' EndInvoke, whose last argument is the call's result, rethrows a worker's exception,
            ' which ends the run with its message.
            Dim end_invoke As Reflection.MethodInfo = tt1.caller.GetType().GetMethod("EndInvoke")
            ' EndInvoke takes one argument per ByRef parameter of the delegate, followed by the
            ' IAsyncResult. For example, the first-pass delegate has two ByRef parameters, so its
            ' EndInvoke takes three arguments, and only the last one is filled in.
            Dim end_arguments(end_invoke.GetParameters().Length - 1) As Object
            end_arguments(end_arguments.Length - 1) = tt1.myIasyncresult
            Try
                end_invoke.Invoke(tt1.caller, end_arguments)
            Catch ex As Reflection.TargetInvocationException
                Throw ex.InnerException
            End Try
            ' Closes each call's wait handle once its result has been collected.
            tt1.myIasyncresult.AsyncWaitHandle.Close()
            tt1.closedByMe = True
        Next
        ' Cleared so that the next pass waits only for its own calls.
        thread_list.Clear()
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork returns, whether the run completed, was cancelled or
    ''' failed, and re-enables starting a new run.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        GNBcancel.Visible = False
        Me.GNBfindduplicates.Enabled = True
    End Sub


    Private Delegate Sub process_second_pass_delegate(ByRef trigram_rec2 As DataTable, ByRef max_trigrams As Integer, _
                                             ByVal trigArray As String()(), ByVal srcArray As String(,), _
                                             ByVal threadNumber As Integer, ByVal numberOFThreads As Integer)

    ''' <summary>
    ''' Row lists grow by one slot per hit, so {2,5} becomes {2,5,8}. The Find, add or append
    ''' sequence runs under a lock on the table's rows, so two workers never create the same trigram
    ''' twice or lose an append.
    ''' </summary>
    Public Sub process_second_pass(ByRef trigram_rec2 As DataTable, ByRef max_trigrams As Integer, _
                                   ByVal trigArray As String()(), ByVal srcArray As String(,), _
                                   ByVal threadNumber As Integer, ByVal numberOFThreads As Integer)
        ' Every worker walks all rows but acts only when ii equals rowtr, which then advances by
        ' the thread count; this gives the same i, i+N, ... split as the first pass.
        Dim rowtr As Integer = threadNumber
        Dim tr_array As String()
        Dim uppercount As Integer = srcArray.GetUpperBound(0)
        For ii As Integer = 1 To uppercount
            If cancel_threads Then Exit For
            If ii = rowtr Then
                tr_array = trigArray(ii)
                Dim tr_as_ray As Integer()
                Dim trigrow As DataRow
                For i As Integer = 0 To tr_array.GetUpperBound(0)
                    SyncLock trigram_rec2.Rows.SyncRoot
                        trigrow = trigram_rec2.Rows.Find(tr_array(i))
                        If trigrow Is Nothing Then
                            Dim new_tr_row As DataRow = trigram_rec2.NewRow
                            new_tr_row(0) = tr_array(i)
                            new_tr_row(1) = New Integer() {ii}
                            trigram_rec2.Rows.Add(new_tr_row)
                        Else
                            tr_as_ray = trigrow.Item(1)
                            ReDim Preserve tr_as_ray(tr_as_ray.GetUpperBound(0) + 1)
                            tr_as_ray(tr_as_ray.GetUpperBound(0)) = ii
                            trigrow.Item(1) = tr_as_ray
                        End If
                    End SyncLock
                Next
                ' The counter is raised atomically because all second-pass workers update it
                ' concurrently.
                rowtr = rowtr + numberOFThreads
                System.Threading.Interlocked.Increment(records_processed)
            End If

        Next

    End Sub

    Private Delegate Sub process_first_pass_delegate(ByRef srcArray As String(,), ByRef trigArray As String()(), _
                                             ByVal threadNumber As Integer, ByVal numberOFThreads As Integer, _
                              ByVal vl_columns_copy As List(Of columns), ByVal m3 As Metaphone3)

    ''' <summary>
    ''' Cleans one row at a time in place through fix_row_arr. In trigram mode it then concatenates
    ''' the cleaned non-match_only columns, removes apostrophes and cuts the result into 3-character
    ''' trigrams stored at the row's slot in trigArray.
    ''' </summary>
    Public Sub process_first_pass(ByRef srcArray As String(,), ByRef trigArray As String()(), _
                                  ByVal threadNumber As Integer, ByVal numberOFThreads As Integer, _
                                  ByVal vl_columns_copy As List(Of columns), ByVal m3 As Metaphone3)
        Dim l_fuzzysearch As New fuzzysearch
        Dim search_value As String
        Dim rowindex As Integer = 0
        Dim tr_list As List(Of String)
        Dim rowtr As Integer = threadNumber

        ' The row loop ends early once cancel_threads is set, leaving the remaining rows of this
        ' worker uncleaned.
        For rowindex = 1 To srcArray.GetUpperBound(0)
            If cancel_threads Then Exit For
            If rowindex = rowtr Then
                search_value = ""
                l_fuzzysearch.fix_row_arr(srcArray, rowindex, vl_columns_copy, dup_checker.vl_connection.trigram, m3)
                If dup_checker.vl_connection.trigram Then
                    For Each v In (From t In vl_columns_copy Where t.match_only = False)
                        search_value = search_value & srcArray(rowindex, v.col_number)
                    Next
                    tr_list = fuzzysearch.trigram(Replace(search_value, "'", ""), 3)
                    trigArray(rowindex) = tr_list.ToArray
                End If

                System.Threading.Interlocked.Increment(records_processed)
                rowtr = rowtr + numberOFThreads

            End If

        Next

    End Sub


    Private Function get_new_array_one(ByVal size As Integer) As Integer()
        Return New Integer(size) {}
    End Function

    Private Function get_new_array_two(ByVal size1 As Integer, ByVal size2 As Integer) As Integer(,)
        Return New Integer(size1, size2) {}
    End Function

    Private Delegate Sub process_chunk_handler(ByVal srcArr As String(,), ByVal vl_columns_copy As List(Of columns) _
                                      , ByVal thread_number As Integer, ByVal total_threads As Integer, ByVal trigArray As String()(), ByVal trigram_rec As DataTable, ByVal max_trigrams As Long _
                                      , ByVal trigMethod As Boolean)
    ''' <summary>
    ''' The third pass works from a deep copy of the column list, because search_value is set on the
    ''' column objects for every row; if workers shared those objects they would overwrite each
    ''' other's values.
    ''' </summary>
    Public Sub process_chunk(ByVal srcArr As String(,), ByVal vl_columns As List(Of columns) _
                                     , ByVal thread_number As Integer, ByVal total_threads As Integer, ByVal trigArray As String()(), ByVal trigram_rec As DataTable, ByVal max_trigrams As Long _
                                     , ByVal trigMethod As Boolean)
        Dim i As Integer
        Dim j As Integer
        Dim rowindex As Integer

        Dim rowtr As Integer = thread_number
        Dim vl_columns_copy As New List(Of columns)
        vl_columns_copy = my_generic(Of columns).deepcopy(dup_checker.vl_columns)
        i = 0
        Dim l_fuzzysearch As New fuzzysearch
        Dim lresults As New List(Of trigram_class)

        Dim lresult() As String = Nothing

        ' One slot per row, reused for every row this worker handles and cleared before each call
        ' to returnldresult_trigram_new.
        Dim result_array() As Integer = New Integer(srcArr.GetUpperBound(0)) {}

        For rowindex = 1 To srcArr.GetUpperBound(0)
            If rowindex = rowtr Then
                For Each v In (From t In vl_columns_copy Where t.filter_only = False)
                    v.search_value = srcArr(rowindex, v.col_number).Trim
                Next
                ' Rows without a trigram array are skipped, are not matched, and are not counted
                ' in records_processed.
                If trigArray(rowindex) IsNot Nothing Then
                    If trigMethod Then
                        ' lresult is refreshed only in trigram mode; otherwise it keeps its
                        ' previous value, which starts as Nothing.
                        lresult = trigArray(rowindex).ToArray
                    End If
                    Dim results As New List(Of reporting_rec)
                    j = rowindex

                    Array.Clear(result_array, 0, result_array.GetUpperBound(0) + 1)
                    results = l_fuzzysearch.returnldresult_trigram_new(srcArr, dup_checker.vl_connection.trackball_field, vl_columns_copy, rowindex, trigArray, lresult _
                                                                       , trigram_rec, result_array, cancel_threads, j)
                    ' A result containing only one record means the row has no duplicate, so only
                    ' lists with two or more records become groups.
                    If results IsNot Nothing AndAlso results.Count > 1 Then
                        ' output_list is shared by all third-pass workers, as in ZenvaTo's Module1.
                        SyncLock output_list
                            output_list.Add(results)
                        End SyncLock
                    End If
                    System.Threading.Interlocked.Increment(records_processed)
                    rowtr = rowtr + total_threads
                    ' The cancel flag is checked after each processed row, so a worker finishes
                    ' its current row before stopping.
                    If cancel_threads = True Then
                        Exit For
                    End If

                    results = Nothing
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Closing is refused while a run is active, because the workers still use this form's fields.
    ''' </summary>
    Private Sub FindDuplicates_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If BackgroundWorker1.IsBusy = True Then
            MsgBox("Please CANCEL main operation before closing this window")
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Appends one field to a line being built. For a flat file, a value containing the delimiter
    ''' is wrapped in the qualifier, so with delimiter "," the value Smith, J is written between
    ''' qualifiers. For Excel, fields are joined with the marker that write_a_line_to_output splits
    ''' into cells. An empty line takes the value without a leading separator.
    ''' </summary>
    Public Function add_to_resval(ByVal inresval As String, ByVal thisresval As String) As String
        Dim local_resval As String
        local_resval = inresval
        If dup_checker.vl_connection.output_to = "F" Then
            If (Not DBNull.Value.Equals(thisresval) AndAlso (thisresval IsNot Nothing)) AndAlso thisresval.IndexOf(dup_checker.vl_connection.output_delimiter) >= 0 Then
                thisresval = dup_checker.vl_connection.output_text_qualifier & thisresval & dup_checker.vl_connection.output_text_qualifier
            End If
            If String.IsNullOrEmpty(local_resval) Then
                local_resval = thisresval
            Else
                local_resval = local_resval & dup_checker.vl_connection.output_delimiter & thisresval
            End If
        Else
            If String.IsNullOrEmpty(local_resval) Then
                local_resval = thisresval
            Else
                local_resval = local_resval + "<BRIRERA!>" + thisresval
            End If
        End If

        Return local_resval
    End Function

    Private Sub GNBfindduplicates_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GNBfindduplicates.Click

        ' The log is cleared and the status button reset before each run, so the button reflects
        ' only this run's errors.
        DupChecker.error_log.Clear()
        reset_status_button()
        If File.Exists(dup_checker.vl_connection.output_file_name) = True Then
            If MessageBox.Show("This file already exists. Overwrite?", "Overwrite", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            Try
                ' A failed delete is ignored here.
                File.Delete(dup_checker.vl_connection.output_file_name)
            Catch ex As Exception

            End Try
        End If
        Me.GNBcancel.Visible = True
        Me.GNBfindduplicates.Enabled = False
        ' Settings are saved before the worker starts, so the stored settings match the run being
        ' made.
        dup_checker.save_settings()
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    Private Sub GNBhelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GNBhelp.Click
        dup_checker.showhelp(Me.dup_checker.HelpProvider1, "Find Duplicates.htm")
    End Sub

    ''' <summary>
    ''' Changing the output type clears the chosen file, whose extension depended on the old type,
    ''' and hides the output groups until a new file is picked. Both radio handlers fire on a
    ''' switch, and only the one whose button becomes checked sets output_to.
    ''' </summary>
    Private Sub RBexcel_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBexcel.CheckedChanged
        If Not Me.initial_load Then
            If Me.RBexcel.Checked = True Then
                GBflatfileoptions.Visible = False
                dup_checker.vl_connection.output_to = "E"c
            Else
                GBflatfileoptions.Visible = True
            End If
            LBfileselected.Text = ""
            dup_checker.vl_connection.output_file_name = ""
            Me.GBthree.Visible = False
            Me.GBfive.Visible = False
        End If
    End Sub

    Private Sub RBflatfile_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBflatfile.CheckedChanged
        If Not initial_load Then
            If RBflatfile.Checked = True Then
                GBflatfileoptions.Visible = True
                dup_checker.vl_connection.output_to = "F"c
            Else
                GBflatfileoptions.Visible = False
            End If
            LBfileselected.Text = ""
            dup_checker.vl_connection.output_file_name = ""
            Me.GBthree.Visible = False
            Me.GBfive.Visible = False
        End If
    End Sub
    'gets the options for the run
    Public Sub get_options(ByRef ffwriter As System.IO.StreamWriter, _
                           ByRef excel As Microsoft.Office.Interop.Excel.ApplicationClass, ByRef rowindex As Integer)
        ' Trigram mode is labelled "Method 2" and the other mode "Method 1". Every entry in
        ' vl_columns is listed, including filter-only columns left out of the run.
        Dim col_string As String = ""
        Dim outline As String

        If dup_checker.vl_connection.trigram Then col_string = "Method 2" Else col_string = "Method 1"
        write_a_line_to_output(col_string, ffwriter, excel, rowindex)
        For Each v In dup_checker.vl_columns
            With v
                outline = ""
                outline = .col_name.Trim
                If .number_of_matching_caracters >= 0 Then outline = add_to_resval(outline, "Match: " + .number_of_matching_caracters.ToString)
                ' A negative count is shown as its absolute value, so -3 is printed as "NOT
                ' Matching: 3".
                If .number_of_matching_caracters < 0 Then outline = add_to_resval(outline, "NOT Matching: " + Math.Abs(.number_of_matching_caracters).ToString)
                If Not String.IsNullOrEmpty(.filter_value) Then outline = add_to_resval(outline, "Match Value: " + .filter_value)
                outline = add_to_resval(outline, "Remove honorifics: " & .remove_honorific_prefixes.ToString)
                outline = add_to_resval(outline, "Remove Articles: " & .remove_articles.ToString)
                outline = add_to_resval(outline, "Remove Custom: " & .remove_custom.ToString)
                outline = add_to_resval(outline, "Use Phonetic: " & .use_phonetic.ToString)
                outline = add_to_resval(outline, "Remove Blanks: " & .remove_blanks.ToString)
                outline = add_to_resval(outline, "Remove Punctuation: " & .remove_punctuation.ToString)
                outline = add_to_resval(outline, "Remove Consecutive Blanks: " & .remove_consecutive_blanks.ToString)
                outline = add_to_resval(outline, "Remove Digits: " & .remove_digits.ToString)
                outline = add_to_resval(outline, "Remove Letters: " & .remove_letters.ToString)
                outline = add_to_resval(outline, "Remove Synonyms: " & .remove_synonyms.ToString)
                ' The stored flag means ignore case, so its negation is printed as "Case
                ' Sensitive".
                outline = add_to_resval(outline, "Case Sensitive: " & (Not .ignore_case).ToString)
                write_a_line_to_output(outline, ffwriter, excel, rowindex)
            End With
        Next
    End Sub

    ''' <summary>
    ''' A flat file receives the line unchanged. For Excel, the line is split on the marker into
    ''' cells of row rowindex starting at column 1, and cells in color_columns get fill ColorIndex
    ''' 4. A blank line writes no cells but still advances the row, while the flat-file path never
    ''' changes rowindex.
    ''' </summary>
    Private Sub write_a_line_to_output(ByVal outline As String, ByRef ffwriter As System.IO.StreamWriter, _
                                       ByRef excel As Microsoft.Office.Interop.Excel.ApplicationClass, Optional ByRef rowindex As Integer = 0)
        Dim columnindex As Integer

        If ffwriter IsNot Nothing Then
            ffwriter.WriteLine(outline)
        Else
            If Not String.IsNullOrEmpty(outline.Trim) Then
                columnindex = 0
                For Each txt In Split(outline, "<BRIRERA!>")
                    columnindex += 1
                    excel.Cells(rowindex, columnindex) = txt
                    If (color_columns.Any(Function(p) p = columnindex)) Then
                        CType(excel.Cells(rowindex, columnindex), Microsoft.Office.Interop.Excel.Range).Interior.ColorIndex = 4
                    End If

                Next
            End If
            rowindex += 1
        End If

    End Sub

    ''' <summary>
    ''' Shows the data path, the application path and every logged error, or "No errors detected."
    ''' when the log is empty.
    ''' </summary>
    Private Sub GNBstatus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GNBstatus.Click
        Dim this_message As String = ""
        Dim apppath As String = Path.GetDirectoryName(Application.ExecutablePath)
        this_message = "Current Path: " + util.get_my_path("\data\") + vbCrLf
        this_message = this_message + "App Path: " + apppath + vbCrLf
        For Each estring As String In DupChecker.error_log
            this_message = this_message + vbCrLf + estring
        Next
        If DupChecker.error_log.Count < 1 Then
            this_message = this_message + "No errors detected."
        End If
        MsgBox(this_message)
    End Sub

    ''' <summary>
    ''' Excel column numbers to shade; filled while the header is built in DoWork and read by
    ''' write_a_line_to_output for every row written after it.
    ''' </summary>
    Dim color_columns As New List(Of Integer)
End Class
