Imports System.ComponentModel
Imports DupChecker
Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>Job 17: Find Duplicates through the form's own worker, into a text file or a workbook.</summary>
Public Class FindDuplicatesTests

    ''' <summary>Opens Find Duplicates from the main window and runs START SEARCH's worker to its end.</summary>
    Private Shared Sub RunFindDuplicates(ByVal form As Global.DupChecker.DupChecker, ByVal outputTo As Char, ByVal output As String)
        form.vl_connection.output_to = outputTo
        form.vl_connection.output_file_name = output
        form.vl_connection.trackball_field = 25
        Dim find As New FindDuplicates(form)
        find.RBcomma.Checked = True
        Dim worker As New BackgroundWorker With {.WorkerReportsProgress = True, .WorkerSupportsCancellation = True}
        GetType(FindDuplicates).GetMethod("BackgroundWorker1_DoWork", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(find, {worker, New DoWorkEventArgs(Nothing)})
        find.Dispose()
    End Sub

    ''' <summary>The data rows of the output: Group#, Approximation and the source's columns.</summary>
    Private Shared Function Groups(ByVal lines As IEnumerable(Of String)) As Dictionary(Of String, String)
        Return lines.Select(Function(l) l.Split(","c)).Where(Function(f) f.Length = 6 AndAlso IsNumeric(f(0))) _
                    .ToDictionary(Function(f) f(3), Function(f) f(0))
    End Function

    <Fact>
    Public Sub TextOutput_WritesGroupsThenTrialNotice()
        ClearRegistry()
        Dim form = StartMainWindow()
        Try
            Dim folder = NewFolder()
            UsePeople(form, folder)
            ' A stored delimiter of its own opens under Other and stays.
            form.vl_connection.output_delimiter = "|"c
            Using find As New FindDuplicates(form)
                Assert.True(find.RBother.Checked)
            End Using
            Assert.Equal("|"c, form.vl_connection.output_delimiter)
            Dim output = Path.Combine(folder, "out.txt")
            RunFindDuplicates(form, "F"c, output)
            Dim lines = File.ReadAllLines(output)
            Assert.Equal("Method 2", lines(0))
            Assert.Contains("Group#,Approximation,id,name,address,city", lines)
            Dim found = Groups(lines)
            Assert.Equal(5, found.Count)
            ' The trial cuts the sixth row, of whichever group the workers wrote last: two whole
            ' groups are left, and no group joins names that are not near-duplicates.
            Dim pairs = {"John Smith|Jon Smyth", "Mary Jonas|Mary Jones", "Catherine Miller|Kathryn Miller"}
            Dim grouped = found.GroupBy(Function(p) p.Value, Function(p) p.Key).Select(Function(g) String.Join("|", g.OrderBy(Function(n) n))).ToList()
            Assert.Equal(2, grouped.Where(Function(g) pairs.Contains(g)).Count())
            Assert.All(grouped, Sub(g) Assert.Contains(pairs, Function(p) ("|" & p & "|").Contains("|" & g & "|")))
            Assert.StartsWith("This is an unregistered product, only first 5of 6 results", lines.Last())
            ' A column the file no longer has fails the workers: the run ends with their error and
            ' writes nothing.
            form.vl_columns(1).col_number = 9
            RunFindDuplicates(form, "F"c, Path.Combine(folder, "broken.txt"))
            Assert.False(File.Exists(Path.Combine(folder, "broken.txt")))
            Assert.Contains("Index was outside the bounds of the array.", Global.DupChecker.DupChecker.error_log)
        Finally
            CloseMainWindow(form)
        End Try
    End Sub

    <Fact>
    Public Sub ExcelOutput_WritesGroupsToWorkbook()
        ClearRegistry()
        Dim form = StartMainWindow()
        Try
            Dim folder = NewFolder()
            UsePeople(form, folder)
            Dim output = Path.Combine(folder, "out.xls")
            RunFindDuplicates(form, "E"c, output)
            Dim book = New Excel.ApplicationClass().Workbooks.Open(output)
            Dim sheet = CType(book.Worksheets(1), Excel.Worksheet)
            Dim rows = Enumerable.Range(1, sheet.UsedRange.Rows.Count).Select(Function(r) String.Join(",", Enumerable.Range(1, 6).Select(Function(c) CType(sheet.Cells(r, c), Excel.Range).Value)))
            Assert.Contains("Group#,Approximation,id,name,address,city", rows)
            Assert.Equal(5, Groups(rows).Count)
        Finally
            CloseMainWindow(form)
        End Try
    End Sub

End Class
