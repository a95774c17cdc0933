Imports System.Windows.Forms
Imports DupChecker
Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>Jobs 18 and 23: BATCH MODE writes the .bat and .ini, ZenvaTo64 runs them as the .bat does.</summary>
Public Class BatchTests

    ''' <summary>
    ''' Opens BATCH MODE from the main window on the people file, lets setup change the form, writes
    ''' folder\run.bat and run.ini through the Save As dialog, and returns ZenvaTo64's arguments from
    ''' the .bat's last line. setup sees the form as it opened.
    ''' </summary>
    Private Shared Function WriteBatch(ByVal folder As String, ByVal setup As Action(Of FindDuplicatesBatch)) As String
        ClearRegistry()
        Dim form = StartMainWindow()
        Try
            UsePeople(form, folder)
            ' Set before GNBBatchMode is clicked so the batch form opens with this threshold, the
            ' same 25 that the Find Duplicates and manual search tests use for the people file.
            form.vl_connection.trackball_field = 25
            Click(form, "GNBBatchMode")
            ' Single both finds the batch form and fails the test if the click opened none or more
            ' than one.
            Dim batch = Application.OpenForms.OfType(Of FindDuplicatesBatch).Single()
            ' setup runs on the form as it opened and before anything is written. Its asserts see
            ' the opening state, and its changes reach the .ini and .bat.
            setup(batch)
            ' GNBbatchmode raises a Save As dialog, answered with folder\run.bat. The Using scope
            ' limits that answer to this one click.
            Using New AnswerDialogs(Path.Combine(folder, "run.bat"))
                batch.GNBbatchmode.PerformClick()
            End Using
            ' Closed inside the Try, so the Finally still closes the main window if any step above
            ' throws.
            batch.Close()
        Finally
            CloseMainWindow(form)
        End Try
        ' The .bat's last line is the ZenvaTo64 command. The next lines check that it names
        ' run.ini and carries -o, then cut "ZenvaTo64.exe ". The returned text therefore starts at
        ' "-i", e.g. "-i run.ini -o False -n ALL…" in Batch_ExcelOutput.
        Dim command = File.ReadAllLines(Path.Combine(folder, "run.bat")).Last()
        Assert.StartsWith("ZenvaTo64.exe -i run.ini -o ", command)
        Return command.Substring("ZenvaTo64.exe ".Length)
    End Function

    <Fact>
    Public Sub Batch_AsShownOnOpening_TextOutput_NextRunWritesNextFile()
        Dim folder = NewFolder()
        ' Excel and tab are the opening choices. Switching to flat file leaves the tab delimiter
        ' in place, so results are tab-separated text.
        Dim arguments = WriteBatch(folder, Sub(batch)
                                               ' What the form shows on opening is what the .ini gets.
                                               Assert.True(batch.RBexcel.Checked)
                                               Assert.True(batch.RBtab.Checked)
                                               batch.RBflatfile.Checked = True
                                           End Sub)
        Dim output = RunZenvaTo(folder, arguments)
        Assert.Contains("TRIAL", output)
        ' A second run with the same arguments must add a file rather than replace one. The runs'
        ' files end _0 and _1, and sorting by name puts _0 first.
        RunZenvaTo(folder, arguments)
        Dim results = Directory.GetFiles(Path.Combine(folder, "results")).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToArray()
        Assert.Equal(2, results.Length)
        Assert.EndsWith("_0.txt", results(0))
        Assert.EndsWith("_1.txt", results(1))
        Dim lines = File.ReadAllLines(Path.Combine(folder, "results", results(0)))
        Assert.Equal("Method 2", lines(0))
        ' A data row has six tab-separated fields whose first is numeric: Group#, Approximation,
        ' then id, name, address and city. The "Method 2" line and the trial notice fail one of
        ' these tests.
        Dim rows = lines.Where(Function(l) l.Split(ControlChars.Tab).Length = 6 AndAlso IsNumeric(l.Split(ControlChars.Tab)(0))).ToList()
        Assert.Equal(5, rows.Count)
        Assert.StartsWith("This is an unregistered product, only first 5of 6 results", lines.Last())
    End Sub

    <Fact>
    Public Sub Batch_OnlyBatchThreadCount_NoResultsFolder_ValueStartingWithDelimiterQualified()
        Dim folder = NewFolder()
        Dim arguments = WriteBatch(folder, Sub(batch)
                                               batch.RBflatfile.Checked = True
                                               batch.RBsemicolon.Checked = True
                                           End Sub)
        ' An .ini that gives only the batch thread count.
        Dim ini = Path.Combine(folder, "run.ini")
        ' The form wrote 2 as the thread count. Replacing it with 0 leaves only the batch thread
        ' count for the run. Replace changes nothing unless the tag holds exactly 2.
        File.WriteAllText(ini, File.ReadAllText(ini).Replace("<number_of_threads>2</number_of_threads>", "<number_of_threads>0</number_of_threads>"))
        Dim people = Path.Combine(folder, "people.csv")
        ' Each data line starting with id 1 gets a leading ";". That value now begins with the
        ' semicolon chosen as output delimiter.
        File.WriteAllText(people, File.ReadAllText(people).Replace(vbLf & "1,", vbLf & ";1,"))
        ' With results removed, the run must create the folder itself. Single then requires
        ' exactly one file in it.
        Directory.Delete(Path.Combine(folder, "results"))
        RunZenvaTo(folder, arguments)
        Dim lines = File.ReadAllLines(Directory.GetFiles(Path.Combine(folder, "results")).Single())
        Assert.Contains(lines, Function(l) l.Contains(";"";1"";John Smith;"))
    End Sub

    <Fact>
    Public Sub Batch_ExcelOutput_WritesWorkbookNamedByF()
        Dim folder = NewFolder()
        ' The file chosen on the form, in a folder whose name has a space.
        Dim workbook = Path.Combine(folder, "my results", "out.xls")
        Directory.CreateDirectory(Path.GetDirectoryName(workbook))
        Dim arguments = WriteBatch(folder, Sub(batch)
                                               batch.RBexcel.Checked = True
                                               batch.CBoptions.Checked = False
                                               batch.CBoverridefileinbatchmode.Checked = True
                                               Using New AnswerDialogs(workbook)
                                                   ' While setup still runs, this inner AnswerDialogs
                                                   ' answers the output-file dialog with the workbook
                                                   ' path. The outer one in WriteBatch answers only the
                                                   ' later Save As for run.bat.
                                                   batch.GNBselectoutputfile.PerformClick()
                                               End Using
                                           End Sub)
        Assert.StartsWith("-i run.ini -o False -n ALL", arguments)
        RunZenvaTo(folder, arguments)
        Dim sheet = CType(New Excel.ApplicationClass().Workbooks.Open(workbook).Worksheets(1), Excel.Worksheet)
        Assert.Equal("Group#", CType(sheet.Cells(1, 1), Excel.Range).Value)
        Assert.Equal("name", CType(sheet.Cells(1, 4), Excel.Range).Value)
        Assert.Equal("city", CType(sheet.Cells(1, 6), Excel.Range).Value)
        ' Six used columns: Group#, Approximation, id, name, address, city. That puts name in
        ' column 4 and city in column 6.
        Assert.Equal(6, sheet.UsedRange.Columns.Count)
        ' Rows counted are those whose column-1 value is numeric; the "Group#" header is not.
        Dim groups = Enumerable.Range(1, sheet.UsedRange.Rows.Count).Where(Function(r) IsNumeric(CType(sheet.Cells(r, 1), Excel.Range).Value))
        Assert.Equal(5, groups.Count)
    End Sub

    <Fact>
    Public Sub Batch_IniWithEmptyColumnsLine_Stops()
        Dim folder = NewFolder()
        Dim arguments = WriteBatch(folder, Sub(batch)
                                           End Sub)
        Dim ini = Path.Combine(folder, "run.ini")
        Dim lines = File.ReadAllLines(ini)
        ' The first and third lines are kept and the second is emptied; the second half shows the
        ' column entries (<col_number>) live on that line. The error must reach both the console
        ' output and exisecholog.txt.
        File.WriteAllLines(ini, {lines(0), "", lines(2)})
        Assert.Contains("Error in ini file columns.", RunZenvaTo(folder, arguments))
        Assert.Contains("Error in ini file columns.", File.ReadAllText(Path.Combine(folder, "exisecholog.txt")))
        ' A column the file does not have fails the workers: the run ends with their error.
        File.WriteAllLines(ini, {lines(0), lines(1).Replace("<col_number>2</col_number>", "<col_number>9</col_number>"), lines(2)})
        Assert.Contains("Error: please see log file", RunZenvaTo(folder, arguments))
        Assert.Contains("Index was outside the bounds of the array.", File.ReadAllText(Path.Combine(folder, "exisecholog.txt")))
    End Sub

End Class
