''' <summary>
''' Reads delimited flat files and XML files into either a string grid or a DataTable, and
''' filecheck_ok checks that a delimited file has consistent field counts. The three flat file
''' methods share getIntegerFirstLineOfFF to find the 1-based line where reading starts. The two
''' readers take the field count of that line as the row width, skip lines of other widths, drop
''' repeated header lines through CompareStrings, and stop at an optional row limit. The XML readers
''' try DataSet.ReadXml first and fall back to treating each child of the root element as a row.
''' Failures come back in the result itself: the grid versions return a one-row array starting with
''' "ERROR" or "EMPTY", and the table versions return a table named "ERROR".
''' </summary>
Public Class flatfile

    ''' <summary>
    ''' Turns the start-line setting into a 1-based line number; any text that IsNumeric rejects,
    ''' such as an empty setting or "abc", gives 1, so reading starts at the top of the file.
    ''' </summary>
    Private Shared Function getIntegerFirstLineOfFF(ByVal instring As String) As Integer
        If IsNumeric(instring) Then
            Return CType(instring, Integer)
        Else
            Return 1
        End If
    End Function

    ''' <summary>
    ''' Returns True when, from the start line on, no line has fewer fields than the first line
    ''' read; longer lines pass. Example: widths 5, 6, 5 pass, but widths 5, 4 return False at the
    ''' second line, closing the reader first.
    ''' </summary>
    Public Shared Function filecheck_ok(ByVal filename As String, delimiter As String, textqualifier As Char, firstLineOfflatFileStartsAt As String) As Boolean

        If String.IsNullOrEmpty(filename) Then Return False

        ' Zero means no width has been recorded yet; the first line with at least one field sets
        ' it, and it then never changes.
        Dim startNumberofFieldsOK As Integer = 0
        Dim numberofFields As Integer
        Dim arrayOfDelimitedFields() As String
        Dim r As System.IO.StreamReader
        Dim data As String
        r = New System.IO.StreamReader(filename)

        ' Lines are numbered from 1, so a start of 3 skips the first two lines.
        Dim firstlineoffile = getIntegerFirstLineOfFF(firstLineOfflatFileStartsAt)
        Dim currentline = 0
        While Not r.EndOfStream
            data = r.ReadLine
            currentline += 1
            If currentline >= firstlineoffile Then
                ' The qualifier is used only when it is a real character; NUL, empty or a space
                ' means plain splitting on the delimiter, which takes no account of quoted fields.
                If textqualifier <> ChrW(0) AndAlso textqualifier <> "" AndAlso textqualifier <> " " Then
                    arrayOfDelimitedFields = util.mySplit(data, delimiter, CType(textqualifier, String), True)
                Else
                    arrayOfDelimitedFields = Split(data, delimiter)
                End If

                numberofFields = arrayOfDelimitedFields.Count
                If numberofFields > 0 Then
                    If startNumberofFieldsOK = 0 Then
                        startNumberofFieldsOK = numberofFields
                    End If
                    ' Only shorter lines fail; extra fields are accepted.
                    If startNumberofFieldsOK <= numberofFields Then
                        'continue
                    Else
                        r.Close()
                        Return False
                    End If
                Else
                    ' A line with no fields passes only while no width is recorded; after that
                    ' zero can never equal the recorded width, so the check fails.
                    If numberofFields <> startNumberofFieldsOK Then
                        r.Close()
                        Return False
                    End If
                End If
            End If
        End While
        r.Close()
        Return True
    End Function
    ''' <summary>
    ''' Builds a list of string rows and converts it with util.listToArray. When any line is
    ''' accepted, the first row is the header: the trimmed titles, or the column numbers "1", "2",
    ''' ... when hdrhastitles is False. records = 0 reads every line.
    ''' </summary>
    Public Shared Function return_ff_data_array(filename As String, hdrhastitles As Boolean, delimiter As String, ByVal textqualifier As Char,
                                                records As Integer, firstLineOfflatFileStartsAt As String) As String(,)

        Dim filedata As New List(Of List(Of String))
        Dim r As New System.IO.StreamReader(filename)
        Dim data As String
        Dim arrayOfDelimitedFields() As String
        Dim firstLineOfData As Integer
        Dim s As Integer
        Dim introwcount = getIntegerFirstLineOfFF(firstLineOfflatFileStartsAt)
        Dim currentline = 0
        Dim numberofFields As Integer = 0
        Dim hdrtitles As List(Of String) = Nothing
        Try
            While Not r.EndOfStream
                data = r.ReadLine
                currentline += 1
                If currentline >= introwcount Then
                    If Not String.IsNullOrEmpty(CType(textqualifier, String)) Then
                        arrayOfDelimitedFields = util.mySplit(data, delimiter, CType(textqualifier, String), True)
                    Else
                        arrayOfDelimitedFields = Split(data, delimiter)
                    End If
                    ' The width is fixed by the line at the start position; later lines of a
                    ' different width are skipped without error. Example: if the start line has 4
                    ' fields, a later 5-field line is dropped and firstLineOfData does not
                    ' advance.
                    If currentline = introwcount Then numberofFields = arrayOfDelimitedFields.Count
                    If arrayOfDelimitedFields.Count = numberofFields Then
                        ' Counts accepted lines, header included; it drives the header branch, the
                        ' row limit and the periodic collection.
                        firstLineOfData += 1
                        Dim temparray As List(Of String)
                        Dim icol As Integer
                        If firstLineOfData = 1 Then
                            'add the column headings of headings are in use or add a new list
                            temparray = New List(Of String)
                            For icol = 0 To UBound(arrayOfDelimitedFields)
                                If hdrhastitles Then
                                    If String.IsNullOrEmpty(CStr(arrayOfDelimitedFields(icol))) Then
                                        arrayOfDelimitedFields(icol) = ""
                                    End If
                                    ' Titles are stored trimmed, with null fields as empty
                                    ' strings, so CompareStrings can later match them against
                                    ' trimmed data lines.
                                    temparray.Add(arrayOfDelimitedFields(icol).Trim)
                                Else
                                    ' Without titles the headings are the 1-based column
                                    ' positions, and the same first line is then also written as
                                    ' data below.
                                    temparray.Add((icol + 1).ToString.Trim)
                                End If
                            Next
                            If hdrhastitles Then hdrtitles = temparray
                            filedata.Add(temparray)

                        End If
                        If hdrhastitles And firstLineOfData = 1 Then
                            'The hdr fields are in place so skip the data writing
                        ElseIf firstLineOfData = 1 And Not hdrhastitles Then
                            'going to write the data in the first line
                            For s = 0 To arrayOfDelimitedFields.Count - 1
                                If String.IsNullOrEmpty(CStr(arrayOfDelimitedFields(s))) = False Then
                                    arrayOfDelimitedFields(s) = arrayOfDelimitedFields(s).Trim
                                Else
                                    arrayOfDelimitedFields(s) = ""
                                End If
                            Next
                            filedata.Add(arrayOfDelimitedFields.ToList)
                        ElseIf firstLineOfData > 1 Then
                            'write the data for lines greater than the first data line

                            For s = 0 To arrayOfDelimitedFields.Count - 1
                                If String.IsNullOrEmpty(CStr(arrayOfDelimitedFields(s))) = False Then
                                    arrayOfDelimitedFields(s) = arrayOfDelimitedFields(s).Trim
                                Else
                                    arrayOfDelimitedFields(s) = ""
                                End If
                            Next
                            If hdrhastitles Then
                                ' A later line whose trimmed fields equal the titles is a repeated
                                ' header and is dropped; it still counts in firstLineOfData, but
                                ' Continue While skips the limit check for that line.
                                If CompareStrings(hdrtitles, arrayOfDelimitedFields) Then
                                    Continue While
                                Else
                                    filedata.Add(arrayOfDelimitedFields.ToList)
                                End If
                            Else
                                filedata.Add(arrayOfDelimitedFields.ToList)
                            End If

                        End If
                        ' records = 0 means no limit. The count includes the header line, so with
                        ' titles and records = 100 reading stops after the 101st accepted line,
                        ' and without titles after the 100th: at most 100 data rows.
                        If Not records = 0 And firstLineOfData - If(hdrhastitles, 1, 0) >= records Then
                            Exit While
                        End If

                        arrayOfDelimitedFields = Nothing
                        data = Nothing
                        ' Every 10000 accepted lines a full collection runs and waits for
                        ' finalizers, pausing the read.
                        If firstLineOfData Mod 10000 = 0 Then
                            GC.Collect()
                            GC.WaitForPendingFinalizers()
                        End If
                    End If
                End If
            End While
            r.Close()
            ' Assigning to the function name sets the value returned when the method ends after
            ' the Try.
            return_ff_data_array = util.listToArray(filedata)
            filedata.Clear()
            filedata = Nothing
        Catch ex As Exception
            r.Close()
            ' Upper bounds (0, 2) give one row of three cells: "ERROR", the message with an
            ' "ERROR: " prefix, and a third cell left as Nothing.
            Dim outerror(0, 2) As String
            outerror(0, 0) = "ERROR"
            outerror(0, 1) = "ERROR: " & ex.Message
            Return outerror
        End Try

    End Function
    ''' <summary>
    ''' True when each entry of v1 equals the entry at the same index of v2, with both sides
    ''' trimmed; the loop runs over v1's count, and the readers call it only with lines whose field
    ''' count equals the header's. Either argument being Nothing gives False.
    ''' </summary>
    Public Shared Function CompareStrings(v1 As List(Of String), v2() As String) As Boolean
        If v1 Is Nothing Then Return False
        If v2 Is Nothing Then Return False
        For i As Integer = 0 To v1.Count - 1
            If v1(i).Trim <> v2(i).Trim Then Return False
        Next
        Return True
    End Function
    ''' <summary>
    ''' Same reading rules as return_ff_data_array, but the result is a DataTable named "flatfile"
    ''' whose columns are the titles or the numbers "1", "2", ...; records = 0 reads every accepted
    ''' line.
    ''' </summary>
    Public Shared Function return_ff_data(filename As String, ByVal hdrhastitles As Boolean, delimiter As String, ByVal textqualifier As Char,
                                          records As Integer, firstLineOfflatFileStartsAt As String) As System.Data.DataTable

        Dim filedata As New DataTable
        filedata.TableName = "flatfile"
        Dim r As New System.IO.StreamReader(filename)
        Dim data As String
        Dim arrayOfDelimitedFields() As String
        Dim firstLineOfData As Integer
        Dim s As Integer
        Dim introwcount = getIntegerFirstLineOfFF(firstLineOfflatFileStartsAt)
        Dim currentline = 0
        Dim hdrtitles As New List(Of String)
        Dim numberofFields As Integer = 0
        Try
            While Not r.EndOfStream
                data = r.ReadLine
                currentline += 1
                If currentline >= introwcount Then
                    If Not String.IsNullOrEmpty(CType(textqualifier, String)) Then
                        arrayOfDelimitedFields = util.mySplit(data, delimiter, CType(textqualifier, String), True)
                    Else
                        arrayOfDelimitedFields = Split(data, delimiter)
                    End If
                    If currentline = introwcount Then numberofFields = arrayOfDelimitedFields.Count
                    If arrayOfDelimitedFields.Count = numberofFields Then
                        firstLineOfData += 1
                        If firstLineOfData = 1 Then
                            'add the column headings of headings are in use or add a new list
                            For icol = 0 To UBound(arrayOfDelimitedFields)
                                If hdrhastitles Then
                                    ' Titles become column names untrimmed; a repeated title makes
                                    ' Columns.Add throw a DuplicateNameException, which the Catch
                                    ' turns into the error table. hdrtitles keeps the raw titles,
                                    ' which still match because CompareStrings trims both sides.
                                    Dim names As New DataColumn(arrayOfDelimitedFields(icol))
                                    filedata.Columns.Add(names)
                                    hdrtitles.Add(arrayOfDelimitedFields(icol))
                                Else
                                    Dim names As New DataColumn((icol + 1).ToString.Trim)
                                    filedata.Columns.Add(names)
                                End If
                            Next
                        End If
                        If hdrhastitles And firstLineOfData = 1 Then
                            'The hdr fields are in place so skip the data writing
                        ElseIf firstLineOfData = 1 And Not hdrhastitles Then
                            'going to write the data in the first line
                            For s = 0 To arrayOfDelimitedFields.Count - 1
                                arrayOfDelimitedFields(s) = arrayOfDelimitedFields(s).Trim
                            Next
                            ' Each field becomes the value of the column at the same position; the
                            ' width check above ensures the array length equals the column count.
                            filedata.Rows.Add(CType(arrayOfDelimitedFields, Object()))
                        ElseIf firstLineOfData > 1 Then
                            'add the data for lines greater than the first data line
                            For s = 0 To arrayOfDelimitedFields.Count - 1
                                arrayOfDelimitedFields(s) = arrayOfDelimitedFields(s).Trim
                            Next
                            If hdrhastitles Then
                                If CompareStrings(hdrtitles, arrayOfDelimitedFields) Then
                                    Continue While
                                Else
                                    filedata.Rows.Add(CType(arrayOfDelimitedFields, Object()))
                                End If
                            Else
                                filedata.Rows.Add(CType(arrayOfDelimitedFields, Object()))
                            End If

                        End If
                        If Not records = 0 And firstLineOfData - If(hdrhastitles, 1, 0) >= records Then
                            Exit While
                        End If

                        arrayOfDelimitedFields = Nothing
                        data = Nothing
                        If firstLineOfData Mod 10000 = 0 Then
                            GC.Collect()
                            GC.WaitForPendingFinalizers()
                        End If
                    End If
                End If
            End While
            r.Close()
        Catch ex As Exception
            r.Close()
            ' Errors come back as a table named "ERROR" with one "ERROR" column and one row
            ' holding the prefixed message, so callers can tell them apart by TableName.
            Dim errordt As New DataTable("ERROR")
            errordt.Columns.Add("ERROR")
            Dim err As New List(Of String)
            err.Add("ERROR: " & ex.Message)
            errordt.Rows.Add(err.ToArray)
            Return errordt
        End Try
        Return filedata
    End Function
    ''' <summary>
    ''' Returns a grid whose row 0 holds column names and whose later rows hold the values as
    ''' strings; numberofrows = 0 means all rows, otherwise at most that many. Missing files, parse
    ''' failures and tables without rows come back as one-row marker arrays.
    ''' </summary>
    Public Shared Function return_xml_data_array(filename As String, numberofrows As Integer) As String(,)
        If IO.File.Exists(filename) Then
            Dim rxml As New IO.StreamReader(filename)
            Dim data As String = rxml.ReadToEnd
            rxml.Close()
            Dim sr As New System.IO.StringReader(data)
            Dim rowCount As Integer = -1
            Dim allData As New List(Of List(Of String))
            Dim table As New DataTable

            'RELOADING THE XML ALTERS THE ROW SEQUENCE SO TRY OTHER METHOD FIRST
            Try
                Dim ds As New DataSet()
                Dim settings As New Xml.XmlReaderSettings()
                ' DTDs are parsed, but with XmlResolver set to Nothing, no external DTD or entity
                ' is fetched.
                settings.DtdProcessing = Xml.DtdProcessing.Parse
                settings.XmlResolver = Nothing
                ds.ReadXml(Xml.XmlReader.Create(sr, settings))
                ' If ReadXml yields no table, Tables(0) throws and the fallback parser runs; table
                ' is still the new empty table, because the assignment is the last step.
                table = ds.Tables(0)
            Catch ex As Exception
                Try
                    Dim doc As New Xml.XmlDocument()
                    doc.XmlResolver = Nothing
                    doc.LoadXml(data)
                    Dim rowcount2 As Integer = 0
                    ' Each child of the root element is one row, and the column names come from
                    ' the element names of the first child's children. A later row with more
                    ' children than that makes Rows.Add throw, which ends in the error array.
                    For Each node As Xml.XmlNode In doc.DocumentElement.ChildNodes
                        If rowcount2 = 0 Then
                            For Each element As Xml.XmlNode In node
                                table.Columns.Add(element.Name)
                            Next
                        End If
                        Dim list As New List(Of String)()
                        For Each element As Xml.XmlNode In node
                            list.Add(element.InnerText)
                        Next
                        table.Rows.Add(list.ToArray())
                        rowcount2 += 1
                    Next
                Catch ex2 As Exception
                    ' Two cells here: "ERROR" and the bare message, unlike the three-cell array of
                    ' the flat file reader.
                    Dim outerror(0, 1) As String
                    outerror(0, 0) = "ERROR"
                    outerror(0, 1) = ex2.Message
                    Return outerror
                End Try
            End Try

            If table IsNot Nothing AndAlso table.Rows.Count > 0 Then
                Dim xmlArray(,) As String
                ' Bounds are upper indexes, so the grid has one extra row for the names and one
                ' column for each of the table's columns.
                If numberofrows = 0 Then
                    xmlArray = New String(table.Rows.Count, table.Columns.Count - 1) {}
                Else
                    ' Example: numberofrows = 3 makes rows 0 to 3, the names plus three data rows;
                    ' a table with fewer rows leaves the extra rows as Nothing.
                    xmlArray = New String(numberofrows, table.Columns.Count - 1) {}
                End If
                ' The array is assigned as the result before it is filled; arrays are references,
                ' so the filling below shows in the returned value.
                return_xml_data_array = xmlArray
                Dim icnt = 0
                For Each dc As DataColumn In table.Columns
                    xmlArray(0, icnt) = dc.ColumnName
                    icnt += 1
                Next
                rowCount = 1
                For Each row As DataRow In table.Rows
                    For iCol As Integer = 0 To table.Columns.Count - 1
                        xmlArray(rowCount, iCol) = row(iCol).ToString
                    Next
                    rowCount += 1
                    ' rowCount is the next row to write; with numberofrows = 3 the loop exits
                    ' after writing row 3, when rowCount becomes 4.
                    If numberofrows > 0 AndAlso rowCount > numberofrows Then Exit For
                Next
                table = Nothing
            Else
                ' A parsed document with no rows returns a single "EMPTY" cell rather than a
                ' header-only grid.
                Dim outerror(0, 0) As String
                outerror(0, 0) = "EMPTY"
                Return outerror
            End If

        Else
            Dim outerror(0, 1) As String
            outerror(0, 0) = "ERROR"
            outerror(0, 1) = "File does not exist or can not be opened"
            Return outerror
        End If

    End Function
    ''' <summary>
    ''' Uses the same two parse attempts as return_xml_data_array but returns the table itself;
    ''' numberofrows = 0 returns every row, otherwise a copy with at most that many rows. A document
    ''' with no rows returns an empty table, not a marker.
    ''' </summary>
    Public Shared Function return_xml_data(filename As String, numberofrows As Integer) As DataTable
        Dim rowCount As Integer
        If IO.File.Exists(filename) Then
            Dim rxml As New IO.StreamReader(filename)
            Dim data As String = rxml.ReadToEnd
            rxml.Close()
            Dim sr As New System.IO.StringReader(data)
            Dim table As New DataTable

            'RELOADING THE XML ALTERS THE ROW SEQUENCE SO TRY OTHER METHOD FIRST
            Try
                Dim ds As New DataSet()
                Dim settings As New Xml.XmlReaderSettings()
                settings.DtdProcessing = Xml.DtdProcessing.Parse
                settings.XmlResolver = Nothing
                ds.ReadXml(Xml.XmlReader.Create(sr, settings))
                table = ds.Tables(0)
            Catch ex As Exception
                Try
                    Dim doc As New Xml.XmlDocument()
                    doc.XmlResolver = Nothing
                    doc.LoadXml(data)
                    ' rowCount is used here only to pick out the first row, whose child names
                    ' become the columns.
                    rowCount = 0
                    For Each node As Xml.XmlNode In doc.DocumentElement.ChildNodes
                        If rowCount = 0 Then
                            For Each element As Xml.XmlNode In node
                                table.Columns.Add(element.Name)
                            Next
                        End If
                        Dim list As New List(Of String)()
                        For Each element As Xml.XmlNode In node
                            list.Add(element.InnerText)
                        Next
                        table.Rows.Add(list.ToArray())
                        rowCount += 1
                    Next
                Catch ex2 As Exception
                    ' Parse failures give a table named "ERROR" with the bare message in its one
                    ' row.
                    Dim errordt As New DataTable("ERROR")
                    errordt.Columns.Add("ERROR")
                    Dim err As New List(Of String)
                    err.Add(ex2.Message.ToString)
                    errordt.Rows.Add(err.ToArray)
                    Return errordt
                End Try
            End Try

            If numberofrows <> 0 Then
                ' Only column names and types are copied, so constraints and the source table name
                ' are not carried over. rowCount counts the copied rows from here.
                Dim datatable_to_output As New DataTable
                rowCount = 0
                For Each col As DataColumn In table.Columns
                    Dim newcol As New DataColumn
                    newcol.ColumnName = col.ColumnName
                    newcol.DataType = col.DataType
                    datatable_to_output.Columns.Add(newcol)
                Next
                For Each row As DataRow In table.Rows
                    ' ImportRow copies the row's values into the matching columns of the new
                    ' table; the check after the increment stops the copy once numberofrows rows
                    ' are in, so 5 stops after the fifth row.
                    datatable_to_output.ImportRow(row)
                    rowCount += 1
                    If rowCount >= numberofrows Then Exit For
                Next
                Return datatable_to_output
            Else
                Return table
            End If

        Else
            ' A missing file gives the same one-row "ERROR" table with a fixed message.
            Dim errordt As New DataTable("ERROR")
            errordt.Columns.Add("ERROR")
            Dim err As New List(Of String)
            err.Add("File Does Not Exist!")
            errordt.Rows.Add(err.ToArray)
            Return errordt
        End If

    End Function

End Class
