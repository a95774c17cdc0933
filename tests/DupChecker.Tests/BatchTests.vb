Imports System.Xml.Serialization
Imports DupChecker
Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>Job 23: ZenvaTo64 runs a batch .ini as the .bat runs it, and its licence state.</summary>
Public Class BatchTests

    ''' <summary>
    ''' The .ini as BATCH MODE writes it: the main window's connection, columns and displayed
    ''' columns, each serialized and flattened to one line.
    ''' </summary>
    Private Shared Function WriteIni(ByVal folder As String, ByVal outputTo As Char) As String
        Dim con As New exisf040 With {.type = "F"c, .file_name = WritePeople(folder), .delimiter_type = ","c, .skip_first_record = True,
                                      .firstLineNumberInATextFile = "1", .trigram = True, .trackball_field = 25, .number_of_threads = 2,
                                      .reporting_interval = 100, .batch_output_to = outputTo, .batch_output_delimiter = ","c, .batch_output_text_qualifier = """"c}
        Dim lines As New List(Of String)
        For Each item In New Object() {con, New List(Of columns) From {SearchColumn(1, "name"), SearchColumn(2, "address")}, New List(Of columns)}
            Dim writer As New StringWriter
            Call New XmlSerializer(item.GetType()).Serialize(writer, item)
            lines.Add(writer.ToString().Replace(vbCr, "").Replace(vbLf, ""))
        Next
        File.WriteAllLines(Path.Combine(folder, "run.ini"), lines)
        Return Path.Combine(folder, "run.ini")
    End Function

    <Fact>
    Public Sub Batch_TextOutput_WritesGroupsToResults()
        Dim folder = NewFolder()
        WriteIni(folder, "F"c)
        Directory.CreateDirectory(Path.Combine(folder, "results"))
        Dim output = RunZenvaTo(folder, "-i run.ini -o True -n ALL")
        Assert.Contains("TRIAL", output)
        Dim result = Directory.GetFiles(Path.Combine(folder, "results")).Single()
        Assert.EndsWith("_0.txt", result)
        Dim lines = File.ReadAllLines(result)
        Assert.Equal("Method 2", lines(0))
        Dim rows = lines.Where(Function(l) l.Split(","c).Length = 6 AndAlso IsNumeric(l.Split(","c)(0))).ToList()
        Assert.Equal(5, rows.Count)
        Assert.StartsWith("This is an unregistered product, only first 5of 6 results", lines.Last())
    End Sub

    <Fact>
    Public Sub Batch_ExcelOutput_WritesWorkbookNamedByF()
        Dim folder = NewFolder()
        WriteIni(folder, "E"c)
        RunZenvaTo(folder, "-i run.ini -o False -n ALL -f out.xls")
        Dim sheet = CType(New Excel.ApplicationClass().Workbooks.Open(Path.Combine(folder, "out.xls")).Worksheets(1), Excel.Worksheet)
        Assert.Equal("Group#", CType(sheet.Cells(1, 1), Excel.Range).Value)
        Assert.Equal("name", CType(sheet.Cells(1, 4), Excel.Range).Value)
        Dim groups = Enumerable.Range(1, sheet.UsedRange.Rows.Count).Where(Function(r) IsNumeric(CType(sheet.Cells(r, 1), Excel.Range).Value))
        Assert.Equal(5, groups.Count)
    End Sub

    <Fact>
    Public Sub Batch_IniWithEmptyColumnsLine_Stops()
        Dim folder = NewFolder()
        Dim ini = WriteIni(folder, "F"c)
        Dim lines = File.ReadAllLines(ini)
        File.WriteAllLines(ini, {lines(0), "", lines(2)})
        Assert.Contains("Error in ini file columns.", RunZenvaTo(folder, "-i run.ini"))
        Assert.Contains("Error in ini file columns.", File.ReadAllText(Path.Combine(folder, "exisecholog.txt")))
    End Sub

    ''' <summary>A stored registration, written as the registration form writes it.</summary>
    Private Shared Sub StoreRegistration(ByVal attempts As Integer)
        ClearRegistry()
        Dim reg As New registry
        Dim hive = Global.DupChecker.DupChecker.CNSTregistryhive
        reg.write_registry_valye(hive, "_seltevan1", "7", True)
        reg.write_registry_valye(hive, "_seltevan2", "SOME-KEY", True)
        reg.write_registry_valye(hive, "_seltevan3", Date.Now.AddDays(30).ToString, True)
        reg.write_registry_valye(hive, "_seltevan4", attempts.ToString, True)
    End Sub

    <Fact>
    Public Sub Licence_RefusedVerification_CountsAttempts()
        StoreRegistration(3)
        Dim output = RunZenvaTo(NewFolder(), "")
        Assert.Contains("VERIFICATION FAILURE", output)
        Assert.Contains("You have: 16 tries remaining", output)
        Assert.Equal("4", New registry().read_registry_value(Global.DupChecker.DupChecker.CNSTregistryhive, "_seltevan4", "0", True))
        ClearRegistry()
    End Sub

    <Fact>
    Public Sub Licence_PastTwentyAttempts_EndsAsTrial()
        StoreRegistration(20)
        Dim output = RunZenvaTo(NewFolder(), "")
        Assert.Contains("Unable to verify software.  Please connect to the internet", output)
        Assert.Contains("This product has expired.", output)
        Assert.Contains("This is a TRIAL version", output)
        ClearRegistry()
    End Sub

End Class
