' Lets the user set batch-mode output options (Excel or delimited flat file, delimiter, text
' qualifier, thread count, optional override output file), then writes a .bat launcher and a
' matching .ini for a command-line run. The constructor seeds the batch settings from the
' interactive ones and sets the controls while initial_load is True, so the change handlers, which
' write straight into dup_checker.vl_connection, stay quiet until loading ends. GNBbatchmode_Click
' saves settings, creates data and results folders beside the .bat, serializes the connection and
' column lists into the .ini, and can start the .bat at once. process_chunk_one lets several
' callers split one DataTable round-robin for row fixing and trigram building, and errors collect
' in the shared DupChecker.error_log shown through the status button.
Imports System.IO
Imports System.IO.Directory
Imports System.Data.OleDb
Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.Serialization

Public Class FindDuplicatesBatch

    ''' <summary>
    ''' Takes the owning DupChecker, whose vl_connection holds every setting this form reads and
    ''' writes; initial_load stays True until the end so control changes made here are not written
    ''' back.
    ''' </summary>
    Public Sub New(ByVal dc As DupChecker) 'file_name list would be output of a file search, e.g. dir *.txt
        MyBase.New()
        dup_checker = dc

        initial_load = True

        InitializeComponent()

        LBfileselected.Text = ""
        ' Setting Checked here raises CBoverridefileinbatchmode_CheckedChanged when the value
        ' changes, which applies the same enabled and visible state.
        If dup_checker.vl_connection.override_file_in_batch_mode Then
            CBoverridefileinbatchmode.Checked = True
            GNBselectoutputfile.Enabled = True
            LBfileselected.Visible = True

        Else
            CBoverridefileinbatchmode.Checked = False
            GNBselectoutputfile.Enabled = False
            LBfileselected.Visible = False
        End If

        ' Batch settings still at their default inherit the interactive settings before the
        ' controls are set from them, so the form shows what the .ini gets. With no delimiter on
        ' either side, Tab, which the form shows then.
        If dup_checker.vl_connection.batch_output_to = Nothing Then
            dup_checker.vl_connection.batch_output_to = dup_checker.vl_connection.output_to
        End If
        If dup_checker.vl_connection.batch_number_of_threads = Nothing Then
            dup_checker.vl_connection.batch_number_of_threads = dup_checker.vl_connection.number_of_threads
        End If
        If dup_checker.vl_connection.batch_output_delimiter = Nothing Then
            dup_checker.vl_connection.batch_output_delimiter = dup_checker.vl_connection.output_delimiter
        End If
        If dup_checker.vl_connection.batch_output_delimiter = Nothing Then
            dup_checker.vl_connection.batch_output_delimiter = ControlChars.Tab
        End If
        If dup_checker.vl_connection.batch_output_text_qualifier = Nothing Then
            dup_checker.vl_connection.batch_output_text_qualifier = dup_checker.vl_connection.output_text_qualifier
        End If

        ' Any value other than "E", including "F" or empty, is shown as flat file with its options
        ' group visible.
        If dup_checker.vl_connection.batch_output_to = "E" Then
            GBflatfileoptions.Visible = False
            RBflatfile.Checked = False
            RBexcel.Checked = True
        Else
            RBexcel.Checked = False
            RBflatfile.Checked = True
            GBflatfileoptions.Visible = True
        End If
        ' Maps the stored delimiter onto a radio button; an unlisted one leaves Tab checked and is
        ' shown in TBother, and the text box receives the delimiter in every case.
        Select Case dup_checker.vl_connection.batch_output_delimiter
            Case ControlChars.Tab
                RBtab.Checked = True
            Case ","c
                RBcomma.Checked = True
            Case " "c
                RBspace.Checked = True
            Case ";"c
                RBsemicolon.Checked = True
            Case Else
                RBtab.Checked = True
                TBother.Text = dup_checker.vl_connection.batch_output_delimiter
        End Select
        TBother.Text = dup_checker.vl_connection.batch_output_delimiter
        ' Still empty after inheriting from output_text_qualifier, the qualifier falls back to a
        ' double quote, Chr(34).
        If dup_checker.vl_connection.batch_output_text_qualifier = Nothing Then
            dup_checker.vl_connection.batch_output_text_qualifier = Chr(34)
        End If

        ' Zero after inheriting, and any negative count, become 2 threads; e.g. -1 fails the < 1
        ' test and is stored as 2.
        If dup_checker.vl_connection.batch_number_of_threads = Nothing Then
            dup_checker.vl_connection.batch_number_of_threads = 2
        End If
        If dup_checker.vl_connection.batch_number_of_threads < 1 Then
            dup_checker.vl_connection.batch_number_of_threads = 2
        End If
        TBthreads.Text = dup_checker.vl_connection.batch_number_of_threads.ToString

        dup_checker = dc

        ' From here on, each radio button and text box handler writes its change into
        ' vl_connection.
        initial_load = False


    End Sub

    Private initial_load As Boolean
    Private output_list As New List(Of List(Of reporting_rec))
    ''' <summary>
    ''' Count of rows finished by process_chunk_one across all threads, raised through
    ''' Interlocked.Increment.
    ''' </summary>
    Private records_processed As Integer
    Private thread_list As New List(Of mythreads)
    ''' <summary>
    ''' Read by process_chunk_one after each row it handles; setting it True makes every running
    ''' chunk stop at its next owned row.
    ''' </summary>
    Public cancel_threads As Boolean
    Private dup_checker As DupChecker
    Private color_columns As New List(Of Integer)
    ''' <summary>
    ''' Path confirmed in SaveFileDialog1; passed as -f in the .bat only while the override box is
    ''' checked, and cleared when the output type changes or after a batch-mode click.
    ''' </summary>
    Private batch_output_filename As String = ""

    ''' <summary>
    ''' Enables the file picker only while overriding; unchecking hides the label but keeps
    ''' batch_output_filename, which GNBbatchmode_Click ignores unless the box is checked.
    ''' </summary>
    Private Sub CBoverridefileinbatchmode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBoverridefileinbatchmode.CheckedChanged
        If CBoverridefileinbatchmode.Checked Then
            GNBselectoutputfile.Enabled = True
            LBfileselected.Visible = True
        Else
            GNBselectoutputfile.Enabled = False
            LBfileselected.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' The initial_load guard keeps the constructor's radio setup from overwriting the stored
    ''' delimiter.
    ''' </summary>
    Private Sub RBtab_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBtab.CheckedChanged
        If Not initial_load Then
            dup_checker.vl_connection.batch_output_delimiter = ControlChars.Tab
        End If
    End Sub

    Private Sub RBcomma_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBcomma.CheckedChanged
        If Not initial_load Then
            dup_checker.vl_connection.batch_output_delimiter = ","c
        End If
    End Sub

    ''' <summary>
    ''' CChar keeps only the first character of the trimmed text, so "||" stores "|".
    ''' </summary>
    Private Sub RBother_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBother.CheckedChanged
        If Not initial_load Then
            dup_checker.vl_connection.batch_output_delimiter = CChar(TBother.Text.Trim)
        End If
    End Sub

    Private Sub RBsemicolon_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBsemicolon.CheckedChanged
        If Not initial_load Then
            dup_checker.vl_connection.batch_output_delimiter = ";"c
        End If
    End Sub

    Private Sub RBspace_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBspace.CheckedChanged
        If Not initial_load Then
            dup_checker.vl_connection.batch_output_delimiter = " "c
        End If
    End Sub

    ''' <summary>
    ''' Typing a custom delimiter also selects RBother, whose handler stores the same first
    ''' character.
    ''' </summary>
    Private Sub TBother_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBother.TextChanged
        If Not initial_load Then
            dup_checker.vl_connection.batch_output_delimiter = CChar(TBother.Text.Trim)
            RBother.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Not trimmed, so the first character typed, even a space, becomes the qualifier.
    ''' </summary>
    Private Sub TBtextqualifier_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBtextqualifier.TextChanged
        If Not initial_load Then
            dup_checker.vl_connection.batch_output_text_qualifier = CChar(TBtextqualifier.Text)
        End If
    End Sub

    ''' <summary>
    ''' Only sets the suggested extension from the current output type; the chosen path is taken in
    ''' SaveFileDialog1_FileOk, which runs only when the user confirms.
    ''' </summary>
    Private Sub GNBselectoutputfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBselectoutputfile.Click
        If dup_checker.vl_connection.batch_output_to = "E" Then
            SaveFileDialog1.DefaultExt = "xls"
        Else
            SaveFileDialog1.DefaultExt = "txt"
        End If

        SaveFileDialog1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Keeps the confirmed path for the -f argument and highlights the label to show a file is set.
    ''' </summary>
    Private Sub SaveFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog1.FileOk
        LBfileselected.Text = SaveFileDialog1.FileName
        LBfileselected.BackColor = Color.AliceBlue
        batch_output_filename = LBfileselected.Text

    End Sub

    ''' <summary>
    ''' No initial_load guard, so the assignment in the constructor writes the value straight back.
    ''' Text that is not numeric, including empty, stores 2. The mask allows at most two digits, 0
    ''' to 99. A stored 0 is raised to 2 the next time the form opens. Mono's Text keeps the prompt
    ''' characters of the empty places, so they are removed first.
    ''' </summary>
    Private Sub TBthreads_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBthreads.TextChanged
        Dim mytextbox As MaskedTextBox = DirectCast(sender, MaskedTextBox)
        If IsNumeric(mytextbox.Text.Replace(mytextbox.PromptChar, "")) Then
            dup_checker.vl_connection.batch_number_of_threads = CInt(mytextbox.Text.Replace(mytextbox.PromptChar, ""))
        Else
            dup_checker.vl_connection.batch_number_of_threads = 2
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        dup_checker.save_settings()
    End Sub

    Private Delegate Sub UpdateProgressDelegate(ByVal Message As String)
    ''' <summary>
    ''' Called off the UI thread, it re-invokes itself on the form's thread through Invoke, which
    ''' waits until the status label is set.
    ''' </summary>
    Private Sub UpdateProgress(ByVal Message As String)
        If Me.InvokeRequired = True Then
            Dim d As New UpdateProgressDelegate(AddressOf UpdateProgress)
            Me.Invoke(d, New Object() {Message})
        Else
            ToolStripStatusLabel1.Text = Message
        End If
    End Sub

    Private Delegate Sub process_chunk_handler_one(ByRef src As DataTable, ByVal vl_columns_copy As List(Of columns), ByVal thread_number As Integer, ByVal total_threads As Integer, ByVal sGUID As String, ByVal trigGUID As String, ByVal trigram_rec As DataTable, ByVal max_trigrams As Long)
    ''' <summary>
    ''' Handles every total_threads-th row starting at index thread_number - 1, so callers run it
    ''' once per thread numbered 1 to total_threads; e.g. with 3 threads, thread 2 takes rows 1, 4,
    ''' 7 and so on.
    ''' </summary>
    Public Sub process_chunk_one(ByRef src As DataTable, ByVal vl_columns_copy As List(Of columns), ByVal thread_number As Integer, ByVal total_threads As Integer, ByVal sGUID As String, ByVal trigGUID As String, ByVal trigram_rec As DataTable, ByVal max_trigrams As Long, ByVal m3 As Metaphone3)
        Dim i As Integer
        Dim thread_number_local As Integer = thread_number
        Dim trigram As Boolean
        Dim concat_string As String = ""
        Dim trigramList As List(Of String) = New List(Of String)
        ' An empty trigGUID tells fix_row that no trigram column is in use.
        If String.IsNullOrEmpty(trigGUID) = True Then
            trigram = False
        Else
            trigram = True
        End If

        i = 0
        Dim fuzzy As New fuzzysearch
        ' i counts every row while thread_number_local steps to the next row index this thread
        ' owns.
        For Each dr As DataRow In src.Rows
            If i = (thread_number_local - 1) Then 'split the workload between threads
                concat_string = ""
                ' The lock object is the delegate's Type, one object shared by all threads, so
                ' fix_row and trigram building run one row at a time across threads.
                SyncLock GetType(process_chunk_handler_one)
                    fuzzy.fix_row(dr, vl_columns_copy, trigram, m3) 'this takes time - depending on whether the whole row is used
                    ' Concatenates the row's values for each column in vl_columns_copy in list
                    ' order, strips apostrophes, and stores the list from fuzzysearch.trigram with
                    ' length 3 in the column named by trigGUID.
                    If dup_checker.vl_connection.trigram Then 'this takes time - depending on whether trigram is being done
                        For Each column As columns In vl_columns_copy
                            concat_string = concat_string & dr.ItemArray(column.col_number).ToString
                        Next
                        trigramList = fuzzysearch.trigram(Replace(concat_string, "'", ""), 3)
                        dr(trigGUID) = trigramList
                    End If
                End SyncLock
                ' Advanced before the cancel test, so a cancelled chunk leaves its current row
                ' processed but not counted.
                thread_number_local = thread_number_local + total_threads
                If cancel_threads Then
                    Exit For
                End If
                ' Interlocked keeps the shared count exact when several chunks finish rows at
                ' once.
                System.Threading.Interlocked.Increment(records_processed)
                If records_processed > src.Rows.Count Then
                    records_processed = records_processed
                End If

            End If
            i = i + 1
        Next
    End Sub

    ''' <summary>
    ''' Refuses to close while BackgroundWorker1 runs, so the user must cancel the main operation
    ''' first.
    ''' </summary>
    Private Sub FindDuplicates_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If BackgroundWorker1.IsBusy Then
            MsgBox("Please CANCEL main operation before closing this window")
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' Writes &lt;name&gt;.bat and &lt;name&gt;.ini into the chosen folder and can start the .bat;
    ''' any exception ends the run, is added to error_log and turns the status button red.
    ''' </summary>
    Private Sub GNBbatchmode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBbatchmode.Click

        DupChecker.error_log.Clear()
        Try

            ' The thread count goes into number_of_threads before save_settings; if CInt throws, 1
            ' is stored, and non-numeric text leaves the old value.
            If IsNumeric(TBthreads.Text.Replace(TBthreads.PromptChar, "").Trim) = True Then
                Try
                    dup_checker.vl_connection.number_of_threads = CInt(TBthreads.Text.Replace(TBthreads.PromptChar, "").Trim)
                Catch ex As Exception
                    dup_checker.vl_connection.number_of_threads = 1
                End Try
            End If
            dup_checker.save_settings()
            SaveFileDialog2.FileName = ""
            SaveFileDialog2.Filter = "Bat files (*.bat)|*.bat"
            SaveFileDialog2.AddExtension = True
            SaveFileDialog2.SupportMultiDottedExtensions = True
            SaveFileDialog2.ValidateNames = True
            Dim filename As String
            If SaveFileDialog2.ShowDialog() = DialogResult.OK Then
                filename = IO.Path.GetFileName(SaveFileDialog2.FileName)
                ' Spaces become underscores because the .ini name is passed unquoted on the
                ' command line; e.g. "my run.bat" becomes "my_run.bat" with settings in
                ' "my_run.ini".
                filename = Replace(filename, " ", "_")
                SaveFileDialog2.FileName = IO.Path.GetDirectoryName(SaveFileDialog2.FileName) & "\" & filename
                Dim vl_path As String

                vl_path = IO.Path.GetDirectoryName(SaveFileDialog2.FileName)
                ' data\ and results\ are created beside the .bat when absent.
                Dim datapath As String = vl_path & "\data\"
                Dim resultspath As String = vl_path & "\results\"
                If Not System.IO.Directory.Exists(datapath) Then
                    System.IO.Directory.CreateDirectory(datapath)
                End If
                If Not System.IO.Directory.Exists(resultspath) Then
                    System.IO.Directory.CreateDirectory(resultspath)
                End If
                Dim my_path As String
                Dim vl_filename As String
                my_path = util.get_my_path("")
                vl_filename = util.get_my_path("\data")

                Try
                    ' Each word list is copied from the program's data folder only if missing, so
                    ' edited copies are kept; a failed copy is logged, skips the remaining copies,
                    ' and the .bat is still written.
                    If IO.File.Exists(datapath & "articles.txt") = False Then
                        IO.File.Copy(vl_filename & "\articles.txt", datapath & "articles.txt", True)
                    End If
                    If IO.File.Exists(datapath & "custom.txt") = False Then
                        IO.File.Copy(vl_filename & "\custom.txt", datapath & "custom.txt", True)
                    End If
                    If IO.File.Exists(datapath & "honorific.txt") = False Then
                        IO.File.Copy(vl_filename & "\honorific.txt", datapath & "honorific.txt", True)
                    End If
                    If IO.File.Exists(datapath & "synonyms.txt") = False Then
                        IO.File.Copy(vl_filename & "\synonyms.txt", datapath & "synonyms.txt", True)
                    End If

                Catch ex As Exception
                    DupChecker.error_log.Add(ex.Message)
                End Try

                Dim sw As New IO.StreamWriter(SaveFileDialog2.FileName, False)
                Dim vl_override_output_file As String = ""
                If CBoverridefileinbatchmode.Checked Then
                    If String.IsNullOrEmpty(batch_output_filename) = False Then
                        ' Quoted, so a folder with spaces stays one argument.
                        vl_override_output_file = " -f """ & batch_output_filename & """"
                    End If
                End If
                ' CD /D also switches drive, so the relative .ini name resolves beside the .bat,
                ' and the program's data folder is appended to PATH for finding the executable.
                sw.WriteLine("CD /D " & vl_path)
                sw.WriteLine("SET PATH=%PATH%;" & vl_filename)
                ' -o carries CBoptions as True or False and -n the TBmaxrecs text as typed.
                sw.WriteLine("ZenvaTo64.exe -i " & IO.Path.GetFileNameWithoutExtension(SaveFileDialog2.FileName) & ".ini -o " & CBoptions.Checked.ToString & " -n " & TBmaxrecs.Text.Trim & vl_override_output_file)

                sw.Close()

                ' The .ini holds three XML documents, one per line: the connection settings
                ' serialized as exisf040, then vl_columns, then vl_displayed_columns.
                Dim sw1 As New IO.StreamWriter(vl_path & "\" & IO.Path.GetFileNameWithoutExtension(SaveFileDialog2.FileName) & ".ini", False)

                Dim sw2 As New IO.StringWriter
                Dim serializer As New System.Xml.Serialization.XmlSerializer(GetType(exisf040))
                serializer.Serialize(sw2, dup_checker.vl_connection)

                ' vbCrLf is replaced before vbCr and vbLf so each CRLF pair becomes one space
                ' rather than two.
                sw1.WriteLine(Replace(Replace(Replace(sw2.ToString, vbCrLf, " "), vbCr, " "), vbLf, " "))

                Dim serializer1 As New System.Xml.Serialization.XmlSerializer(GetType(List(Of columns)))
                Dim sw3 As New IO.StringWriter
                serializer1.Serialize(sw3, dup_checker.vl_columns)

                ' In the column lists, CRLF and LF line breaks are removed outright instead of
                ' becoming spaces.
                sw1.WriteLine(Replace(Replace(sw3.ToString, vbCrLf, ""), vbLf, ""))

                Dim serializer2 As New System.Xml.Serialization.XmlSerializer(GetType(List(Of columns)))
                Dim sw4 As New IO.StringWriter
                serializer1.Serialize(sw4, dup_checker.vl_displayed_columns)

                sw1.WriteLine(Replace(Replace(sw4.ToString, vbCrLf, ""), vbLf, ""))

                sw1.Close()

                Dim some_return As MsgBoxResult = MsgBox("Do you want to execute your .bat command now?", MsgBoxStyle.YesNo)
                If some_return = MsgBoxResult.Yes Then
                    'make sure the file is closed as batch file is executed.

                    Dim p As System.Diagnostics.Process = New System.Diagnostics.Process()
                    ' Starting the .bat path itself hands it to the shell; this form does not wait
                    ' for the run to end.
                    p.StartInfo.FileName = SaveFileDialog2.FileName
                    p.Start()
                End If

            End If
            ' Reached after a cancelled dialog too; the override is cleared so the next .bat omits
            ' -f unless a file is chosen again, and unchecking disables the file button through
            ' its handler.
            batch_output_filename = ""
            CBoverridefileinbatchmode.Checked = False
        Catch ex As Exception
            DupChecker.error_log.Add(ex.Message)
        End Try
        reset_status_button()

    End Sub

    ''' <summary>
    ''' Red while the shared error_log holds any entry, white otherwise.
    ''' </summary>
    Private Sub reset_status_button()
        If DupChecker.error_log.Count > 0 Then
            GNBstatus.BackColor = Color.Red
        Else
            GNBstatus.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Opens the batch-mode help topic through the owner's HelpProvider1.
    ''' </summary>
    Private Sub GNBhelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBhelp.Click
        dup_checker.showhelp(dup_checker.HelpProvider1, "FindDuplicatesBatchMode.htm")

    End Sub

    ''' <summary>
    ''' Only the button becoming checked stores its code, "E" or "F"; either change clears the
    ''' chosen override file, since its extension followed the old type.
    ''' </summary>
    Private Sub RBexcel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBexcel.CheckedChanged
        If initial_load = False Then
            If RBexcel.Checked Then
                GBflatfileoptions.Visible = False
                dup_checker.vl_connection.batch_output_to = "E"c
            Else
                GBflatfileoptions.Visible = True
            End If
            LBfileselected.Text = ""
            batch_output_filename = ""
        End If
    End Sub

    Private Sub RBflatfile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBflatfile.CheckedChanged
        If initial_load = False Then
            If RBflatfile.Checked Then
                GBflatfileoptions.Visible = True
                dup_checker.vl_connection.batch_output_to = "F"c
            Else
                GBflatfileoptions.Visible = False

            End If
            LBfileselected.Text = ""
            batch_output_filename = ""
        End If
    End Sub


    Private Sub GNBstatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim vl_error_string As String = ""
        Dim vl_app_path As String = IO.Path.GetDirectoryName(Application.ExecutablePath)

        vl_error_string = "Current Path: " & util.get_my_path("\data\") & vbCrLf
        vl_error_string = vl_error_string & "App Path: " & vl_app_path & vbCrLf
        For Each item As String In DupChecker.error_log
            vl_error_string = vl_error_string & vbCrLf & item
        Next
        If DupChecker.error_log.Count < 1 Then
            vl_error_string = vl_error_string & "No errors detected."
        End If
        MsgBox(vl_error_string)
    End Sub

    ''' <summary>
    ''' Lists the data path and executable folder, then each logged error on its own line, or "No
    ''' errors detected." when the log is empty.
    ''' </summary>
    Private Sub GNBstatus_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBstatus.Click
        Dim vl_error_string As String = ""
        Dim vl_app_path As String = IO.Path.GetDirectoryName(Application.ExecutablePath)

        vl_error_string = "Current Path: " & util.get_my_path("\data\") & vbCrLf
        vl_error_string = vl_error_string & "App Path: " & vl_app_path & vbCrLf
        For Each item As String In DupChecker.error_log
            vl_error_string = vl_error_string & vbCrLf & item
        Next
        If DupChecker.error_log.Count < 1 Then
            vl_error_string = vl_error_string & "No errors detected."
        End If
        MsgBox(vl_error_string)
    End Sub

    Private Sub GNBoverridefilehelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBoverridefilehelp.Click
        dup_checker.showhelp(dup_checker.HelpProvider1, "FindDuplicatesBatchModeOverrideFile.htm")
    End Sub
End Class
