' Runs a manual duplicate search and wires the form's data-source settings to the shared
' connection object. A background worker drops unused filter-only columns, then reloads and
' filters the source only when a column setting changed or nothing is loaded. On a reload it tags
' each row with an integer id and, optionally, a trigram list, and normalises the row values. It
' then normalises the search values the same way, checks every row and adds the list of matches to
' global_res. Progress and cancellation go through ReportProgress to the status strip. On
' completion the matches are rebuilt from src2, the unnormalised copy, and shown in a new window;
' the remaining handlers copy control edits into vl_connection when initial_load is False, or open
' SQL, registration and help windows.
Option Explicit On


Option Strict Off
#Region " Imports "

Imports System.IO
Imports System.Xml
Imports System.Management
Imports System.ComponentModel
Imports System.Data.Odbc
Imports System.Drawing.Imaging
Imports System.Drawing
Imports System.IO.StringReader

#End Region

Partial Public Class DupChecker
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on the worker thread, so it reports to the form only through ReportProgress and
    ''' otherwise works on the shared fields src, src2, vl_columns, global_res, sGUID and trigGUID.
    ''' Every exit path either adds one result list to global_res or leaves it cleared.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Try
            ' Filter-only columns with an empty filter_value neither filter nor match, so they are
            ' collected here. They are removed in a second loop because removing them while the
            ' Where query still enumerates vl_columns would invalidate the enumerator. They are
            ' removed from vl_columns itself, so they stay gone after the run.
            Dim lst_deleted_columns As New List(Of columns)
            Dim fuzzysearch1 As New fuzzysearch
            Dim start_time As DateTime = DateTime.Now
            Dim cancelme As Boolean = False
            Dim counter As Integer = 0

            Dim lst_filtered_out_rows As New List(Of DataRow)
            Dim honorific_prefix1 As New honorific_prefix
            Dim custom1 As New custom
            Dim dc_global_id As New DataColumn
            Dim lst_deleted_filtered_columns As New List(Of columns)
            Dim dc_global_trig As New DataColumn
            Dim articles1 As New articles
            Dim synonyms1 As New synonyms
            ' Starts as the size of the table kept from the previous run; it is recounted after
            ' filtering on a reload, and it feeds the progress text and the time estimate.
            Dim tot_rows As Integer = src.Rows.Count
            Dim searchvalue = ""
            Dim trig_searchvalue = ""
            Dim metaphone3_encoder As Metaphone3
            Dim originaldatasource As DataView

            Dim searchtrigrams As List(Of String)
            Dim lst_result As List(Of reporting_rec)
            Dim seconds As Integer
            Dim minutes As Integer
            Dim remainingminutes As Integer
            Dim remainingseconds As Integer

            ''''''''''''''''''''''''''''''''''
            ' delete filtered_only columns
            ''''''''''''''''''''''''''''''''''
            For Each c In vl_columns.Where(Function(t) t.filter_only = True And String.IsNullOrEmpty(t.filter_value))
                lst_deleted_columns.Add(c)
            Next
            For Each Col In lst_deleted_columns
                vl_columns.Remove(Col)
            Next

            ''''''''''''''''''''''''''''''''''
            ' load data 
            ''''''''''''''''''''''''''''''''''
            BackgroundWorker1.ReportProgress(0, "Initializing - loading data into memory")
            ' clear result grid
            global_res.Clear()

            ' clone columns as changes need to be applied at table level
            lst_deleted_filtered_columns = my_generic(Of columns).deepcopy(vl_columns)


            ' Data is reloaded, refiltered and renormalised only when a column setting changed or
            ' nothing is loaded. Otherwise the src from the previous run is reused, with its id
            ' and trigram columns already in place. The flags are cleared first so the next run
            ' can reuse this table; a cancel in the pre pass or an error sets them again.
            If (vl_columns.Exists(Function(p) p.changed = True)) Or (src.Rows.Count = 0) Then
                For Each col In vl_columns
                    col.changed = False
                Next

                ' flag gui must reload data
                src.Clear()
                ' Columns are cleared as well because a previous run added the GUID-named id and
                ' trigram columns to this table.
                src.Columns.Clear()
                src2.Clear()
                src2.Columns.Clear()

                ' src is replaced by a freshly loaded table, so every column added below starts
                ' from the raw source layout.
                src = data_table_to_seltevan.get_data(vl_connection, 0, 2, True)

                ' Each row is tested against every column that has a filter_value, using VB Like
                ' after trimming and upper-casing both sides, so filters are case-insensitive
                ' wildcard patterns. For example, filter "SM*" keeps " smith " (as "SMITH") and
                ' drops "JONES". The first failing filter ends the inner loop, so a row is listed
                ' once. Rows are removed only after the scan, because removing by index while
                ' counting up would skip the row that moves into the freed slot.
                For counter = 0 To src.Rows.Count - 1
                    '' for each row, check filters
                    For Each filter As columns In lst_deleted_filtered_columns
                        If String.IsNullOrEmpty(filter.filter_value) = False AndAlso _
                        Not (CStr(src.Rows(counter)(filter.col_number)).Trim.ToUpper Like filter.filter_value.ToUpper) Then
                            '' delete that row
                            lst_filtered_out_rows.Add(src.Rows(counter))
                            Exit For
                        End If
                    Next
                Next

                ' delete rows not matching filter
                For Each deleted_row In lst_filtered_out_rows
                    src.Rows.Remove(deleted_row)
                Next
                ' Recounted after filtering, so progress and estimates refer only to the rows that
                ' will be searched.
                tot_rows = src.Rows.Count
                ' prime original table with GUID - this will allow to rebuilt it at the end
                src2 = src.Copy
                ' src2 is copied before the id column is added and before fix_row changes any
                ' value, so row i of src2 holds the original values of the row tagged with id i. A
                ' fresh GUID is used as the id column's name so it cannot clash with a source
                ' column name.
                sGUID = Guid.NewGuid.ToString

                dc_global_id.ColumnName = sGUID
                dc_global_id.DataType = GetType(Integer)
                src.Columns.Add(dc_global_id)
                ' Ids are 0 to n-1 in table order and are written before any sort, so they still
                ' identify the original position after the DefaultView is sorted below.
                For i = 0 To src.Rows.Count - 1
                    src.Rows(i)(sGUID) = i
                Next

                ' A new trigram column name is drawn only when trigrams are on; the column below
                ' is added under whatever trigGUID holds.
                If vl_connection.trigram = True Then
                    trigGUID = Guid.NewGuid.ToString
                End If
                dc_global_trig.ColumnName = trigGUID
                ' Typed as List(Of String) so each row can hold its whole trigram list in one
                ' cell.
                dc_global_trig.DataType = GetType(List(Of String))
                src.Columns.Add(dc_global_trig)
                BackgroundWorker1.ReportProgress(0, "Loading honorifics, etc")

                counter = 0

                ' The shared word lists and their compiled patterns are filled here, before the
                ' per-row pass and only on a reload; a run that reuses the table keeps those from
                ' the load that built it.
                util.shared_honorific = honorific_prefix1.honorific_prefix_arr
                util.shared_custom = custom1.custom_arr
                util.shared_articles = articles1.articles_arr

                util.nickname = synonyms1.nickname
                util.fullname = synonyms1.fullname
                util.createregex_synonyms()

                util.regex_shared_articles = util.createregex(util.shared_articles)
                util.regex_shared_custom = util.createregex(util.shared_custom)
                util.regex_shared_honorific = util.createregex(util.shared_honorific)

                Dim increase_in_percentage As Decimal
                If src.Rows.Count <> 0 Then
                    increase_in_percentage = 100 / src.Rows.Count
                Else
                    increase_in_percentage = 100
                End If
                ' The row count is sent in place of a percentage: ProgressChanged recognises this
                ' exact message and makes the count the progress bar's Maximum, so later reports
                ' pass raw row counts.
                BackgroundWorker1.ReportProgress(src.Rows.Count, "File loaded, performing substitutions.")
                For Each rows As DataRow In src.Rows
                    ' Each row is normalised in place with the shared m3global encoder; the search
                    ' values are later normalised with a separate encoder set up below.
                    fuzzysearch1.fix_row(rows, vl_columns, vl_connection.trigram, m3global)
                    '' create trigrams; concatenate all fields used to match, space delimited
                    ' The same columns as the search string below: filter-only and match-only
                    ' columns are left out.
                    If vl_connection.trigram = True Then
                        trig_searchvalue = ""
                        For Each ix In lst_deleted_filtered_columns.Where(Function(t) t.filter_only = False And t.match_only = False)
                            ' Values are appended in column order, so columns holding "ANN" and
                            ' "LEE" give "ANNLEE", and apostrophes are stripped before the string
                            ' is split into trigrams of length 3.
                            trig_searchvalue += (rows.ItemArray(ix.col_number).ToString)
                        Next
                        If vl_connection.trigram = True Then rows(trigGUID) = fuzzysearch.trigram(Replace(trig_searchvalue, "'", ""), 3)
                    End If

                    counter += 1
                    ' Progress and the cancel flag are checked only every reporting_interval rows,
                    ' so a cancel can take up to that many rows to be noticed.
                    If counter Mod vl_connection.reporting_interval = 0 Then
                        BackgroundWorker1.ReportProgress(counter, "Pre pass: " & counter.ToString & " of " & tot_rows.ToString)
                        If BackgroundWorker1.CancellationPending = True Then
                            BackgroundWorker1.ReportProgress(0, "Operation cancelled")
                            ' The table is only part normalised, so the next run reloads it.
                            vl_columns.ForEach(Sub(c) c.changed = True)
                            Exit Sub
                        End If
                    End If
                Next
            End If
            trig_searchvalue = ""
            ' A fresh encoder with vowel encoding off and exact encoding on is used for the search
            ' values; both options are set before the first fix_value call.
            metaphone3_encoder = New Metaphone3()
            metaphone3_encoder.SetEncodeVowels(False)
            metaphone3_encoder.SetEncodeExact(True)

            ' The search values are normalised on the deep copy, not on vl_columns, so the user's
            ' typed values are kept. They are concatenated over the same columns in the same order
            ' as the row trigram strings, so both trigram sets are built from matching input.
            For Each i In lst_deleted_filtered_columns.Where(Function(t) t.filter_only = False And t.match_only = False)
                i.search_value = fuzzysearch1.fix_value(i.search_value, i, vl_connection.trigram, metaphone3_encoder)
                trig_searchvalue += i.search_value
            Next

            searchvalue = trig_searchvalue

            ''''''''''''''''''''''''''''''''''
            ' loop through each record and compare
            ''''''''''''''''''''''''''''''''''
            '' order dataview for efficient search to find duplicates if columns to match against were chosen
            originaldatasource = New DataView(src)
            ' Starts as an empty list, so check_row gets a list even when trigrams are off.
            searchtrigrams = New List(Of String)
            ' Only a column with number_of_matching_caracters above zero triggers sorting; with
            ' none, rows are visited in table order through the unsorted view.
            For Each c In vl_columns
                If c.number_of_matching_caracters > 0 Then
                    BackgroundWorker1.ReportProgress(0, "Sorting")

                    ' Brackets let column names containing spaces or symbols parse in the Sort
                    ' expression. The first qualifying column decides the order, the one whose
                    ' prefix check_row's early stop relies on.
                    src.DefaultView.Sort = "[" & src.Columns(c.col_number).ColumnName & "]"
                    originaldatasource = src.DefaultView
                    Exit For
                End If
            Next
            If vl_connection.trigram = True Then searchtrigrams = fuzzysearch.trigram(searchvalue, 3)
            lst_result = New List(Of reporting_rec)
            counter = 0
            ' The view's order can differ from table order, so the row's sGUID value is passed to
            ' identify its original position. If check_row returns with cancelme True, the loop
            ' stops and the matches found so far are still added to global_res.
            For Each Row As DataRowView In originaldatasource
                fuzzysearch1.check_row(lst_result, Row.Row, src.Columns.Count - 1, vl_connection.trackball_field, lst_deleted_filtered_columns, Row.Row(sGUID), cancelme, trigGUID, searchtrigrams)
                If cancelme = True Then Exit For
                counter += 1
                If counter Mod vl_connection.reporting_interval = 0 Then
                    ' The estimate scales elapsed time by the share of rows left. For example,
                    ' 1000 of 4000 rows after 30 s gives (3000 / 1000) * 30 = 90 s, shown as 1 min
                    ' 30 sec. counter is at least reporting_interval here, so the division is by a
                    ' positive count.
                    seconds = DateDiff(DateInterval.Second, start_time, DateTime.Now())
                    remainingseconds = CType(((tot_rows - counter) / counter) * seconds, Integer)
                    minutes = CType(seconds \ 60, Integer)
                    seconds = seconds Mod 60
                    remainingminutes = CType(remainingseconds \ 60, Integer)
                    remainingseconds = remainingseconds Mod 60

                    BackgroundWorker1.ReportProgress(counter, "Records processed: " & counter.ToString & " of " & tot_rows.ToString & " started: " & start_time.ToString & " elapsed: " & minutes.ToString & " min " & seconds.ToString & " sec. Estimated completion in " & remainingminutes.ToString & " min " & remainingseconds.ToString & " sec")

                    ' A cancel here returns before global_res.Add, so the partial matches are
                    ' discarded and RunWorkerCompleted, seeing CancellationPending, shows nothing.
                    ' The changed flags are left cleared because the table is fully normalised by
                    ' now and can be reused.
                    If BackgroundWorker1.CancellationPending = True Then
                        BackgroundWorker1.ReportProgress(0, "Operation cancelled")
                        Exit Sub
                    End If


                End If

            Next
            ' global_res holds one list per run; show_manual_result walks every list it contains.
            global_res.Add(lst_result)
            seconds = CType(DateDiff(DateInterval.Second, start_time, DateTime.Now()), Integer)
            minutes = CType(seconds \ 60, Integer)
            seconds = seconds Mod 60
            BackgroundWorker1.ReportProgress(0, "Completed. Total elapsed time: " & minutes.ToString & " min " & seconds.ToString & " sec")

        Catch ex As Exception
            ' The exception is caught here, so RunWorkerCompleted still runs and shows whatever
            ' global_res holds. global_res was cleared at the start of the run. The table may be
            ' only part loaded, so the next run reloads it.
            vl_columns.ForEach(Sub(c) c.changed = True)
            BackgroundWorker1.ReportProgress(0, "Error")
            MessageBox.Show("Error: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Runs on the UI thread. The reported value is a row count, not a percentage, so it is capped
    ''' at Maximum because ProgressBar.Value rejects values above Maximum. For example, with Maximum
    ''' 500, a report of 600 shows 500. On a run that reuses the table, the loading message is not
    ''' sent, so the Maximum from the earlier load stays in place.
    ''' </summary>
    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        If e.UserState.ToString = "File loaded, performing substitutions." Then
            ToolStripProgressBar1.Maximum = e.ProgressPercentage
            ' Moves the bar off zero once rows are known; an empty source leaves it at zero.
            If e.ProgressPercentage > 0 Then ToolStripProgressBar1.Value = 1

        Else
            If e.ProgressPercentage > ToolStripProgressBar1.Maximum Then
                ToolStripProgressBar1.Value = ToolStripProgressBar1.Maximum
            Else
                ToolStripProgressBar1.Value = e.ProgressPercentage
            End If

        End If
        ToolStripStatusLabel1.Text = e.UserState.ToString
    End Sub
    ''' <summary>
    ''' Builds a new non-modal window with a read-only grid of the matches from every list in
    ''' global_res. Each row shows its approximation score first, followed by the values from src2,
    ''' the copy taken before normalisation.
    ''' </summary>
    Private Sub show_manual_result()

        ' copies datasource and adds as datasource to show_resultsform

        util.shared_honorific = (New honorific_prefix).honorific_prefix_arr

        ' re-set search fields
        fill_selected_search_values()

        Dim frm4query As New Form
        Dim Label125 As New Label
        Label125.Location = New Point(30, 5)
        Label125.AutoSize = True

        ' Totals the matches over all result lists; the number appears in the unregistered notice.
        Dim counter As Integer = 0
        For Each res In global_res
            counter += res.Count
        Next


        '' evaluate whether product is licensed
        If PGregistrationid = 0 Then
            Label125.BackColor = Color.Salmon

            Dim unregistered As New Label
            unregistered.AutoSize = True
            unregistered.Text = "This is an unregistered product, it will only show first " & number_of_unregistered_results.ToString & " of avaiable " & counter.ToString & " results."
            unregistered.Location = New Point(30, 25)
            unregistered.BackColor = Color.Salmon

            Dim license As New Label
            license.AutoSize = True
            license.Location = New Point(30, 45)
            license.Text = "To purchase, goto: "
            license.BackColor = Color.Salmon

            ' The link's text is the address that gotoexisecho opens.
            Dim SeltevanEchoLink As New LinkLabel
            SeltevanEchoLink.Location = New Point(140, 45)
            SeltevanEchoLink.AutoSize = True
            SeltevanEchoLink.Text = "http://www.product-vendor.example"
            AddHandler SeltevanEchoLink.LinkClicked, AddressOf gotoexisecho

            frm4query.Controls.Add(unregistered)
            frm4query.Controls.Add(license)
            frm4query.Controls.Add(SeltevanEchoLink)

        Else
            Label125.BackColor = Color.AliceBlue
        End If


        ' show result grid
        Dim res1 As New DataGridView
        res1.Location = New Point(20, 70)
        res1.AllowUserToAddRows = False
        Dim Source1 As New BindingSource

        ' Only these four connection types set a caption; for any other type the label stays
        ' empty.
        Select Case vl_connection.type
            Case "O"c
                Label125.Text = "ODBC connection for: " & vl_connection.dsn.Trim
            Case "X"c
                Label125.Text = "XML"
            Case "F"c
                Label125.Text = "Flat FIle"
            Case "E"c
                Label125.Text = "EXCEL" & vl_connection.file_name.Trim
        End Select
        frm4query.Controls.Add(Label125)


        ''''''''''''''''''''''''''
        '' filter columns not needo
        Dim displayed_datasource As New DataTable

        Dim fuzzysearch1 As New fuzzysearch
        ' The copy loop below writes the score into column 0 and src2's column i into column i +
        ' 1, so it relies on copy_columns producing that layout.
        fuzzysearch1.copy_columns(src, displayed_datasource)
        Dim rowcount As Integer = 0

        '' copy all rows
        For Each res In global_res
            ' Exit For leaves only the inner loop, but rowcount keeps rising, so later lists add
            ' nothing either. For example, with a cap of 10 and 25 matches, 10 rows are shown.
            For Each match In res
                rowcount += 1
                If PGregistrationid = 0 And rowcount > number_of_unregistered_results Then
                    Exit For
                Else
                    ' add approximation score, as first column
                    Dim newrow As DataRow = displayed_datasource.NewRow
                    For i = 0 To src2.Columns.Count - 1
                        ' match.record is used as a row index into src2, the unnormalised copy, so
                        ' the user sees original values, not the normalised ones the search
                        ' compared.
                        newrow(i + 1) = src2.Rows(match.record)(i)
                    Next
                    ' add first column with record score
                    newrow(0) = match.approximation
                    displayed_datasource.Rows.Add(newrow)
                End If
            Next
        Next

        '' delete columns not to be displayed
        '' if no columns have been selected to se, show all
        If vl_displayed_columns.Count > 0 Then
            Dim list_deleted_columns As New List(Of DataColumn)
            For rowcount = 1 To displayed_datasource.Columns.Count - 1
                If vl_displayed_columns.Any(Function(p) p.col_name = displayed_datasource.Columns(rowcount).Caption) = False Then
                    list_deleted_columns.Add(displayed_datasource.Columns(rowcount))
                End If
            Next
            For Each col In list_deleted_columns
                displayed_datasource.Columns.Remove(col)
            Next

        Else
            '' otherwise delete pseudo column 'record_id' for far right
            displayed_datasource.Columns.Remove(displayed_datasource.Columns(displayed_datasource.Columns.Count - 1))
        End If

        ' Resets the bar left by the worker's last report.
        ToolStripProgressBar1.Value = 0

        Source1.DataSource = displayed_datasource
        res1.DataSource = Source1
        res1.ReadOnly = True
        res1.AutoSize = True

        res1.Invalidate()
        res1.Name = "DGodbc"
        ' Anchoring on all four sides makes the grid resize with the window.
        res1.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top

        res1.AutoResizeColumns()
        res1.AutoResizeRows()
        frm4query.Text = "Show layout for: " & vl_connection.file_name
        frm4query.Icon = Me.Icon

        frm4query.Controls.Add(res1)
        frm4query.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowOnly
        frm4query.Width = 800
        frm4query.Height = 400
        frm4query.AutoScroll = True
        frm4query.AutoSize = True
        ' Show is non-modal, so each completed run opens a separate result window.
        frm4query.Show()

    End Sub
    ''' <summary>
    ''' After a cancel, CancellationPending stays True and no result is shown. After an error or an
    ''' early stop by check_row, it is False and show_manual_result displays whatever global_res
    ''' holds.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        If Me.BackgroundWorker1.CancellationPending = False Then show_manual_result()
        GBcancel.Visible = False
    End Sub

#Region "ODBCONFIGURATION"


    ''' <summary>
    ''' Choosing a DSN records it and shows the credential and table groups. Outside the initial
    ''' load it also clears the column lists and resets to table selection, since the new source has
    ''' its own columns.
    ''' </summary>
    Private Sub CMBdsn_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMBdsn.SelectedIndexChanged
        If CMBdsn.SelectedIndex > -1 Then

            GBcredentials.Visible = True
            GBtableorsql.Visible = True
            vl_connection.dsn = CMBdsn.Items(CMBdsn.SelectedIndex)
            If initial_load = False Then
                ' reset fields
                vl_columns.Clear()
                vl_displayed_columns.Clear()
                vl_connection.ODBC_type_selection = "T"c
                vl_connection.table_name = ""
                reset_columns_description()
            End If

        Else
            GBcredentials.Visible = False
            GBtableorsql.Visible = False
        End If

    End Sub

#End Region


    Sub UpdateProgress(ByVal Message As String)
        ToolStripStatusLabel1.Text = Message
    End Sub



#Region "Button Clicked Events"
    ''' <summary>
    ''' Each combo box is cleared in its own Try, so a failure on one does not stop the reset. A
    ''' blank connection replaces vl_connection, the trackball field is set on it, the blank state
    ''' is saved, then the settings are reinitialised and open forms closed.
    ''' </summary>
    Private Sub BTclearallsettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBclear.Click
        Dim vl_blank_connection As New exisf040

        Try
            CMBdatabasenames.Items.Clear()
            CMBdatabasenames.Text = ""
        Catch ex As Exception
        End Try

        Try
            CMBworkbook.Items.Clear()
            CMBworkbook.Text = ""
        Catch ex As Exception
        End Try
        vl_connection = vl_blank_connection

        vl_connection.trackball_field = CNSTinitTrackball

        vl_columns.Clear()
        vl_displayed_columns.Clear()

        save_settings()
        initialize_settings()
        close_forms()

    End Sub

    ''' <summary>
    ''' Opens a new non-modal EnterSQL window given this form; the other SQL buttons below do the
    ''' same.
    ''' </summary>
    Private Sub BTselectbefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTselectbefore.Click
        Dim EnterSQLform As New EnterSQL(Me)
        EnterSQLform.Show()

    End Sub

    ''' <summary>
    ''' initial_load guards these handlers because TextChanged and CheckedChanged also fire when the
    ''' form fills its controls from saved settings; only user edits are written into vl_connection.
    ''' </summary>
    Private Sub TBuserid_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBuserid.TextChanged
        If initial_load = False Then
            vl_connection.user_id = TBuserid.Text
        End If
    End Sub

    Private Sub TBpassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBpassword.TextChanged
        If initial_load = False Then
            vl_connection.password = TBpassword.Text
        End If
    End Sub


    Private Sub GBcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GBcancel.Click
        Me.BackgroundWorker1.CancelAsync()
        GBcancel.Visible = False
    End Sub

    ''' <summary>
    ''' Text boxes for different source types write to the same connection fields, so the last one
    ''' edited wins.
    ''' </summary>
    Private Sub TBusername_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBusername.TextChanged
        If initial_load = False Then
            vl_connection.user_id = TBusername.Text
        End If
    End Sub

    Private Sub TBpgpassword_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBpgpassword.TextChanged
        If initial_load = False Then
            vl_connection.password = TBpgpassword.Text
        End If

    End Sub

    Private Sub TBserver_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBserver.TextChanged
        If initial_load = False Then
            vl_connection.server = TBserver.Text
        End If
    End Sub

    Private Sub TBdatabase_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBdatabase.TextChanged
        If initial_load = False Then
            vl_connection.database = TBdatabase.Text
        End If
    End Sub

    Private Sub TBport_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBport.TextChanged
        If initial_load = False Then
            vl_connection.port = TBport.Text
        End If
    End Sub

    ''' <summary>
    ''' Stores the SSL checkbox state on the connection.
    ''' </summary>
    Private Sub CBpgssl_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBpgssl.CheckedChanged
        If initial_load = False Then
            vl_connection.ssl = CBpgssl.Checked
        End If
    End Sub

    ''' <summary>
    ''' Both test buttons test the connection type currently stored in vl_connection.
    ''' </summary>
    Private Sub GNBtestpostgresconnection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBtestpostgresconnection.Click
        test_connection(vl_connection.type)
    End Sub

    Private Sub GNBpgselecttable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBpgselecttable.Click
        selecttable_Click(sender, e)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim EnterSQLform As New EnterSQL(Me)
        EnterSQLform.Show()
    End Sub

    Private Sub BTsssql_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTsssql.Click
        Dim EnterSQLform As New EnterSQL(Me)
        EnterSQLform.Show()
    End Sub

    Private Sub BTaccesssql_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTaccesssql.Click
        Dim EnterSQLform As New EnterSQL(Me)
        EnterSQLform.Show()
    End Sub

    Private Sub GNBsstestconnection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBsstestconnection.Click
        test_connection(vl_connection.type)
    End Sub

    Private Sub TBssserver_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBssserver.TextChanged
        If initial_load = False Then
            vl_connection.server = TBssserver.Text
        End If
    End Sub

    Private Sub TBssusername_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBssusername.TextChanged
        If initial_load = False Then
            vl_connection.user_id = TBssusername.Text
        End If
    End Sub

    Private Sub TBsspassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBsspassword.TextChanged
        If initial_load = False Then
            vl_connection.password = TBsspassword.Text
        End If
    End Sub

    ''' <summary>
    ''' Refills the database list each time it drops down, passing the stored database name.
    ''' </summary>
    Private Sub CMBdatabasenames_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMBdatabasenames.DropDown
        update_cmb_database_names(vl_connection.database)
    End Sub

    ''' <summary>
    ''' A database picked from the list or typed into the box. TextUpdate is raised by typing
    ''' only, so the prompts that update_cmb_database_names writes into the box are not stored.
    ''' </summary>
    Private Sub CMBdatabasenames_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMBdatabasenames.SelectedIndexChanged, CMBdatabasenames.TextUpdate
        If initial_load = False Then
            vl_connection.database = CMBdatabasenames.Text
        End If
    End Sub

    ''' <summary>
    ''' Each delimiter option overwrites the single delimiter_type field; the last one checked is
    ''' kept.
    ''' </summary>
    Private Sub RBtab_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBtab.CheckedChanged
        If initial_load = False Then
            vl_connection.delimiter_type = ControlChars.Tab
        End If
    End Sub

    Private Sub RBsemicolon_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBsemicolon.CheckedChanged
        If initial_load = False Then
            vl_connection.delimiter_type = ";"c
        End If
    End Sub

    Private Sub RBcomma_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBcomma.CheckedChanged
        If initial_load = False Then
            vl_connection.delimiter_type = ","c
        End If
    End Sub

    Private Sub RBspace_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBspace.CheckedChanged
        If initial_load = False Then
            vl_connection.delimiter_type = " "c
        End If
    End Sub

    ''' <summary>
    ''' CChar keeps only the first character of the text box, so typing "||" stores "|".
    ''' </summary>
    Private Sub TBother_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBother.TextChanged
        If initial_load = False Then
            vl_connection.delimiter_type = CChar(TBother.Text)
        End If
    End Sub

    Private Sub RBother_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBother.CheckedChanged
        If initial_load = False Then
            vl_connection.delimiter_type = CChar(TBother.Text)
        End If
    End Sub

    ''' <summary>
    ''' Changing whether the first record is skipped changes which record counts as data, so both
    ''' column lists are cleared and the column descriptions reset.
    ''' </summary>
    Private Sub CBexceltitles_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBexceltitles.CheckedChanged
        If initial_load = False Then
            vl_connection.skip_first_record = CBexceltitles.Checked
            vl_columns.Clear()
            vl_displayed_columns.Clear()
            reset_columns_description()
        End If
    End Sub

    Private Sub CBflatfiletitles_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBflatfiletitles.CheckedChanged
        If initial_load = False Then
            vl_connection.skip_first_record = CBflatfiletitles.Checked
            ' reset fields
            vl_columns.Clear()
            vl_displayed_columns.Clear()
            reset_columns_description()
        End If
    End Sub

    ''' <summary>
    ''' As with the delimiter, only the first character of the text is stored as the qualifier.
    ''' </summary>
    Private Sub TBtextqualifier_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBtextqualifier.TextChanged
        If initial_load = False Then
            vl_connection.text_qualifier = CChar(TBtextqualifier.Text)
        End If
    End Sub

    ''' <summary>
    ''' Numeric or empty text is stored as typed. Any other text is replaced by "1", which raises
    ''' TextChanged again and stores "1". For example, typing "x" leaves the box showing "1".
    ''' </summary>
    Private Sub FileStartsAtLineNumberTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBflatfilestartsatline.TextChanged
        If initial_load = False Then
            If (IsNumeric(TBflatfilestartsatline.Text)) Or (String.IsNullOrEmpty(TBflatfilestartsatline.Text)) Then
                vl_connection.firstLineNumberInATextFile = TBflatfilestartsatline.Text
            Else
                TBflatfilestartsatline.Text = "1"
            End If

        End If
    End Sub

    Private Sub TBaccess_password_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBaccess_password.TextChanged
        If initial_load = False Then
            vl_connection.password = TBaccess_password.Text
        End If
    End Sub

    ''' <summary>
    ''' The button's caption picks the action: "Verify" checks the registration through set_version
    ''' with a new registry object, and any other caption opens the Registration dialog modally.
    ''' </summary>
    Private Sub GNBactivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBactivate.Click

        If CType(sender, Button).Text = "Verify" Then
            Dim new_required_registry_key_located As New registry
            set_version(new_required_registry_key_located)
        Else
            Dim reg_frm As New Registration(Me)
            reg_frm.ShowDialog()
        End If
    End Sub


    ''' <summary>
    ''' Attached only to the link created for the unregistered notice in show_manual_result.
    ''' </summary>
    Private Sub gotoexisecho(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ' The link's displayed text is the address that Process.Start opens; on Unix xdg-open opens it.
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            System.Diagnostics.Process.Start("xdg-open", CType(sender, LinkLabel).Text)
        Else
            System.Diagnostics.Process.Start(CType(sender, LinkLabel).Text)
        End If
    End Sub

#End Region
    ''' <summary>
    ''' Help is located relative to the current directory, not the executable. "\Debug", "\bin" and
    ''' "\Release" are stripped so that runs from bin\Debug or bin\Release find the help folder
    ''' above them. For example, "C:\app\bin\Debug" becomes "C:\app\help\SeltevanEchoHelp.chm".
    ''' </summary>
    Sub showhelp(ByVal helpprovider1 As HelpProvider, ByVal topic As String)
        Dim helpfileloc As String = Path.GetFullPath(".")
        helpfileloc = Replace(helpfileloc, "\Debug", "")
        helpfileloc = Replace(helpfileloc, "\bin", "")
        helpfileloc = Replace(helpfileloc, "\Release", "")
        helpfileloc = helpfileloc & "\help\SeltevanEchoHelp.chm"

        If Not String.IsNullOrEmpty(topic) Then

            ' The keyword is also registered on the form, so F1 leads to the same topic; ShowHelp
            ' then opens the topic at once.
            helpprovider1.SetHelpNavigator(CType(Me, Control), HelpNavigator.KeywordIndex)
            helpprovider1.SetHelpKeyword(CType(Me, Control), topic)


            Help.ShowHelp(CType(Me, Control), helpfileloc, HelpNavigator.Topic, topic)
        Else
            ' With no topic, the help file opens at its table of contents.
            Help.ShowHelp(CType(Me, Control), helpfileloc, HelpNavigator.TableOfContents)
        End If
    End Sub

    ''' <summary>
    ''' Each help button passes the name of its page as the topic.
    ''' </summary>
    Private Sub GNBexcelhelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBexcelhelp.Click
        showhelp(HelpProvider1, "Excel Data Souce.htm")
    End Sub

    Private Sub GNBflatfilehelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBflatfilehelp.Click
        showhelp(HelpProvider1, "Data Sources Delimited Flat file.htm")
    End Sub

    Private Sub GNBodbchelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBodbchelp.Click
        showhelp(HelpProvider1, "ODBC.htm")
    End Sub

    Private Sub GNBhelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBhelp.Click
        showhelp(HelpProvider1, "Data Sources XML.htm")
    End Sub

    Private Sub GNBpostgreshelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBpostgreshelp.Click
        showhelp(HelpProvider1, "Postgres ODBC.htm")
    End Sub

    Private Sub GNBsqlserverhelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBsqlserverhelp.Click
        showhelp(HelpProvider1, "Data Sources Microsoft SQL Server.htm")
    End Sub

    Private Sub GNBgettingstartedhelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBgettingstartedhelp.Click
        showhelp(HelpProvider1, "Getting Started With SeltevanEcho.htm")
    End Sub

    Private Sub GNBselectcolumnshelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBselectcolumnshelp.Click
        showhelp(HelpProvider1, "Select Columns.htm")
    End Sub

    Private Sub GNBadvancedoptionshelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBadvancedoptionshelp.Click
        showhelp(HelpProvider1, "Advanced Options.htm")
    End Sub

    Private Sub GNBfindduplicateshelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBfindduplicateshelp.Click
        showhelp(HelpProvider1, "Find Duplicates.htm")
    End Sub

    Private Sub GNBmanualsearchhelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBmanualsearchhelp.Click
        showhelp(HelpProvider1, "Manual Search.htm")
    End Sub

    Private Sub GNBactivatehelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBactivatehelp.Click
        showhelp(HelpProvider1, "Activating and Deactivating.htm")
    End Sub

    ''' <summary>
    ''' The credentials group is shown only while password protection is ticked.
    ''' </summary>
    Private Sub CBaccess_passwordprotected_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBaccess_passwordprotected.CheckedChanged
        If CBaccess_passwordprotected.Checked Then
            GBaccess_credentials.Visible = True
        Else
            GBaccess_credentials.Visible = False
        End If
    End Sub

    Private Sub GNBaclhelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBaclhelp.Click
        showhelp(HelpProvider1, "Data Sources ACL (audit exchange).htm")
    End Sub
End Class
