Imports System.Windows.Forms
Imports DupChecker

''' <summary>
''' Jobs 12-20 on the main window: manual search (and its phonetic option), the trial limit, the
''' threshold buttons, the cleaning rules, settings saved and cleared; Select Columns' filter and
''' Advanced Options.
''' </summary>
Public Class MatchingTests

    ''' <summary>Types the search values into step 3's boxes, presses MANUAL SEARCH, returns the result grid's table.</summary>
    Private Shared Function ManualSearch(ByVal form As Global.DupChecker.DupChecker, ByVal ParamArray values() As String) As DataTable
        ' Boxes are named "<n>TBselect" from 1. values(0) goes to 1TBselect, values(1) to
        ' 2TBselect, in the order of the search columns.
        For i = 0 To values.Length - 1
            form.TLPselect.Controls.Item((i + 1).ToString & "TBselect").Text = values(i)
        Next
        ' Result windows left from an earlier search are closed first, so the wait below can only
        ' find the one this click opens.
        For Each open In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Text.StartsWith("Show layout for")).ToList()
            open.Close()
        Next
        Click(form, "GBmanualsearch")
        Dim result As Form = Nothing
        ' The search runs on the form's BackgroundWorker1, so the result window appears later.
        ' WaitFor polls until a "Show layout for" window exists.
        WaitFor(Function()
                    result = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Text.StartsWith("Show layout for"))
                    Return result IsNot Nothing
                End Function)
        ' Find with searchAllChildren False needs the grid to be a direct child of the window.
        ' Here the data is always behind a BindingSource.
        Dim grid = CType(result.Controls.Find("DGodbc", False)(0), DataGridView)
        Dim table = CType(CType(grid.DataSource, BindingSource).DataSource, DataTable)
        result.Close()
        Return table
    End Function

    Private Shared Function Names(ByVal table As DataTable) As String()
        Return table.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("name"))).ToArray()
    End Function

    <Fact>
    Public Sub ManualSearch_FindsNearDuplicatesWithApproximation()
        ClearRegistry()
        Dim form = StartMainWindow()
        Try
            UsePeople(form, NewFolder())
            form.vl_connection.trackball_field = 25
            Dim table = ManualSearch(form, "John Smith", "12 Oak Street")
            Assert.Equal({"John Smith", "Jon Smyth"}, Names(table))
            ' Column 0 is the approximation: 0 for the exact "John Smith" and 19 for "Jon Smyth",
            ' compared as strings.
            Assert.Equal({"0", "19"}, table.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToArray())
        Finally
            CloseMainWindow(form)
        End Try
    End Sub

    <Fact>
    Public Sub ManualSearch_CancelledInPrePass_NextSearchReloads_ClickWhileRunningIgnored()
        ClearRegistry()
        Dim form = StartMainWindow()
        Try
            UsePeople(form, NewFolder())
            form.vl_connection.trackball_field = 25
            form.vl_connection.reporting_interval = 1
            form.TLPselect.Controls.Item("1TBselect").Text = "John Smith"
            form.TLPselect.Controls.Item("2TBselect").Text = "12 Oak Street"
            Click(form, "GBmanualsearch")
            Click(form, "GBcancel")
            ' The next click must come after the cancelled worker has stopped; otherwise it would
            ' land on the busy worker.
            WaitFor(Function() Not form.BackgroundWorker1.IsBusy)
            ' The search clicked again before the first one ends keeps that one's results.
            Click(form, "GBmanualsearch")
            ' ManualSearch clicks again while the search started just above still runs. That click
            ' must have no effect, and the window it waits for comes from the running search.
            Assert.Equal({"John Smith", "Jon Smyth"}, Names(ManualSearch(form, "John Smith", "12 Oak Street")))
        Finally
            CloseMainWindow(form)
        End Try
    End Sub

    <Fact>
    Public Sub ManualSearch_PhoneticColumn_MatchesSoundAlike()
        ClearRegistry()
        Dim form = StartMainWindow()
        Try
            UsePeople(form, NewFolder())
            ' Dropping address leaves name as the only search column, with phonetic matching on.
            ' reset_columns_description rebuilds step 3 for the changed list.
            form.vl_columns.RemoveAt(1)
            form.vl_columns(0).use_phonetic = True
            form.reset_columns_description()
            ' At threshold 0 the pairs are found only because their phonetic forms agree: "Jon
            ' Smyth" finds "John Smith" and "Kathryn Miller" finds "Catherine Miller".
            form.vl_connection.trackball_field = 0
            Assert.Equal({"John Smith", "Jon Smyth"}, Names(ManualSearch(form, "Jon Smyth")))
            Assert.Equal({"Catherine Miller", "Kathryn Miller"}, Names(ManualSearch(form, "Kathryn Miller")))
        Finally
            CloseMainWindow(form)
        End Try
    End Sub

    <Fact>
    Public Sub ManualSearch_Trial_ShowsFiveRows()
        ClearRegistry()
        Dim form = StartMainWindow()
        Try
            UsePeople(form, NewFolder())
            ' At threshold 100 more rows match, but the trial shows five.
            form.vl_connection.trackball_field = 100
            Assert.Equal(5, ManualSearch(form, "John Smith", "12 Oak Street").Rows.Count)
        Finally
            CloseMainWindow(form)
        End Try
    End Sub

    <Fact>
    Public Sub ManualSearch_FilterOnlyColumnBeforeSearchColumn_KeepsItsValue()
        ClearRegistry()
        Dim form = StartMainWindow()
        Try
            UsePeople(form, NewFolder())
            Dim city = SearchColumn(3, "city")
            city.filter_only = True
            city.filter_value = "B*"
            ' Inserted at index 0, the filter-only city column precedes the search columns. The
            ' typed values must still go to name and address, as the search_value check below
            ' shows.
            form.vl_columns.Insert(0, city)
            form.reset_columns_description()
            form.vl_connection.trackball_field = 25
            Assert.Equal({"John Smith", "Jon Smyth"}, Names(ManualSearch(form, "John Smith", "12 Oak Street")))
            Assert.Equal("John Smith", form.vl_columns(1).search_value)
        Finally
            CloseMainWindow(form)
        End Try
    End Sub

    <Fact>
    Public Sub ThresholdButtons_MoveTheSearchThreshold()
        ClearRegistry()
        Dim form = StartMainWindow()
        Try
            UsePeople(form, NewFolder())
            ' The default threshold is 15. Plus ten gives 25, and minus ten twice gives 5. A third
            ' minus ten stays at 5, the lowest the buttons go.
            Assert.Equal(15, form.vl_connection.trackball_field)
            Click(form, "GNBplusten")
            Assert.Equal(25, form.vl_connection.trackball_field)
            Click(form, "GNBminus10")
            Click(form, "GNBminus10")
            Assert.Equal(5, form.vl_connection.trackball_field)
            Click(form, "GNBminus10")
            Assert.Equal(5, form.vl_connection.trackball_field)
        Finally
            CloseMainWindow(form)
        End Try
    End Sub

    <Fact>
    Public Sub FixValue_AppliesEachCleaningOption()
        Dim f As New fuzzysearch
        Dim m3 As New Metaphone3
        ' These util values are Shared, so they hold for every fix_value call in the process.
        ' createregex_synonyms builds its pattern from nickname and fullname, which is how "Bob"
        ' becomes "robert".
        util.regex_shared_honorific = util.createregex({"mr", "dr"})
        util.regex_shared_custom = util.createregex({"inc"})
        util.regex_shared_articles = util.createregex({"the"})
        util.nickname = New List(Of String) From {"bob,robert"}
        util.fullname = New List(Of String) From {"robert"}
        util.createregex_synonyms()
        ' Each call uses a fresh columns with one option set, so each assert checks that option
        ' alone.
        Dim clean = Function(value As String, setup As Action(Of columns)) As String
                        Dim c As New columns
                        setup(c)
                        Return f.fix_value(value, c, True, m3)
                    End Function
        ' Punctuation becomes a space: "O'Neil-Smith" gives "O Neil Smith".
        Assert.Equal("O Neil Smith", clean("O'Neil-Smith", Sub(c) c.remove_punctuation = True))
        Assert.Equal("John", clean("Dr John", Sub(c) c.remove_honorific_prefixes = True))
        Assert.Equal("Acme", clean("Acme Inc", Sub(c) c.remove_custom = True))
        Assert.Equal("Oak", clean("The Oak", Sub(c) c.remove_articles = True))
        Assert.Equal("robert Smith", clean("Bob Smith", Sub(c) c.remove_synonyms = True))
        Assert.Equal("a b", clean("a    b", Sub(c) c.remove_consecutive_blanks = True))
        Assert.Equal("abc", clean("a b c", Sub(c) c.remove_blanks = True))
        ' Removed digits leave spaces, and the trailing one is trimmed: "A1B2" gives "A B".
        ' Removing letters gives "1 2" the same way.
        Assert.Equal("A B", clean("A1B2", Sub(c) c.remove_digits = True))
        Assert.Equal("1 2", clean("A1B2", Sub(c) c.remove_letters = True))
        Assert.Equal("ABC", clean("abc", Sub(c) c.ignore_case = True))
        ' The phonetic key is compared between two spellings rather than against a fixed value.
        Assert.Equal(clean("Smith", Sub(c) c.use_phonetic = True), clean("Smyth", Sub(c) c.use_phonetic = True))
        Assert.Equal("", clean("", Sub(c) c.ignore_case = True))
    End Sub

    <Fact>
    Public Sub Settings_SavedRestoredAndCleared()
        ClearRegistry()
        Dim form = StartMainWindow()
        Dim file As String
        Try
            UsePeople(form, NewFolder())
            file = form.vl_connection.file_name
            form.vl_connection.trackball_field = 35
            ' save_settings stores the current settings, and the second StartMainWindow reads them
            ' back: file name, flat file choice, columns and threshold 35.
            form.save_settings()
        Finally
            CloseMainWindow(form)
        End Try
        form = StartMainWindow()
        Try
            Assert.Equal(file, form.vl_connection.file_name)
            Assert.True(form.RBLflatfile.Checked)
            Assert.Equal({"name", "address"}, form.vl_columns.Select(Function(c) c.col_name).ToArray())
            Assert.Equal(35, form.TrBtrackbar.Value)
            ' Clear empties the columns and file name and puts the threshold back to its default
            ' of 15.
            Click(form, "GNBclear")
            Assert.Empty(form.vl_columns)
            Assert.True(String.IsNullOrEmpty(form.vl_connection.file_name))
            Assert.Equal(15, form.vl_connection.trackball_field)
        Finally
            CloseMainWindow(form)
        End Try
        ' A first segment not yet under HKEY_CURRENT_USER, as SOFTWARE on a new machine, is made.
        Dim top = "DupCheckerTest" & Guid.NewGuid().ToString("N")
        Assert.Equal("", New registry().write_registry_valye(top & "\settings", "_key", "value"))
        Assert.Equal("value", New registry().read_registry_value(top & "\settings", "_key", "none"))
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(top)
    End Sub

    ''' <summary>Ticks a box of the Select Columns window as a click does: Checked turns, then Click runs.</summary>
    Private Shared Sub Tick(ByVal columns As SelectColumns, ByVal name As String)
        ' Setting Checked in code does not raise the Click handler, so CBcolumnchecked is called
        ' directly after the flip.
        Dim box = CType(columns.TLPselect.Controls(name), CheckBox)
        box.Checked = Not box.Checked
        columns.CBcolumnchecked(box, EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub SelectColumns_FilterColumn_KeepsScoresAndLimitsRows_UntilCleared()
        ClearRegistry()
        Dim form = StartMainWindow()
        Try
            UsePeople(form, NewFolder())
            form.vl_columns.Clear()
            form.vl_connection.trackball_field = 25
            Dim columns As New SelectColumns(form)
            columns.Show()
            ' Controls are named by column number and name: ":" for the column's check box, "+"
            ' for its filter text, "|" for its match-only box.
            Tick(columns, "1:name")
            Tick(columns, "2:address")
            columns.TLPselect.Controls("3+city").Text = "Boston*"
            columns.GNBsavesettings.PerformClick()
            Dim table = ManualSearch(form, "John Smith", "12 Oak Street")
            Assert.Equal({"John Smith", "Jon Smyth"}, Names(table))
            Assert.Equal("0", table.Rows(0)(0).ToString)
            ' Mary Jones lives in Denver, so the "Boston*" filter leaves her search empty.
            ' Clearing the filter brings her pair back, as the next block shows.
            Assert.Empty(ManualSearch(form, "Mary Jones", "4 Elm Road").Rows)

            columns = New SelectColumns(form)
            columns.Show()
            columns.TLPselect.Controls("3+city").Text = ""
            columns.GNBsavesettings.PerformClick()
            Assert.Equal({"Mary Jones", "Mary Jonas"}, Names(ManualSearch(form, "Mary Jones", "4 Elm Road")))

            ' Match only on a filtered column clears its pattern with the box.
            columns = New SelectColumns(form)
            columns.Show()
            columns.TLPselect.Controls("3+city").Text = "Boston*"
            Dim match_only = CType(columns.TLPselect.Controls("3|city"), CheckBox)
            ' Checking match only on a filtered column runs the handler, which clears that
            ' column's filter_value.
            match_only.Checked = True
            columns.CBdisp_match_only_columnchecked(match_only, EventArgs.Empty)
            Assert.Equal("", form.vl_columns.Single(Function(c) c.col_name = "city").filter_value)
            columns.Close()
        Finally
            CloseMainWindow(form)
        End Try
    End Sub

    <Fact>
    Public Sub AdvancedOptions_PresetsSetEveryColumn_TypedReportingIntervalIsStored()
        ClearRegistry()
        Dim form = StartMainWindow()
        Try
            UsePeople(form, NewFolder())
            Click(form, "GNBadvancedoptions")
            Dim options = Application.OpenForms.OfType(Of AdvancedOptions).Single()
            For Each preset In {"GNBname", "GNBgeneral"}
                ' remove_synonyms is reset before each preset, so the assert shows the preset
                ' itself sets it on every column.
                form.vl_columns.ForEach(Sub(c) c.remove_synonyms = False)
                Click(options, preset)
                Assert.All(form.vl_columns, Sub(c) Assert.True(c.remove_honorific_prefixes AndAlso c.remove_blanks AndAlso c.remove_synonyms AndAlso Not c.remove_consecutive_blanks))
            Next
            ' Typing the interval updates vl_connection at once, with no save button pressed.
            options.TBreportinginterval.Text = "5"
            Assert.Equal(5, form.vl_connection.reporting_interval)
            options.Close()
        Finally
            CloseMainWindow(form)
        End Try
    End Sub

End Class
