Imports System.Diagnostics
Imports System.Windows.Forms

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: an empty registry, a scratch folder, the main window built through the
''' program's own start, and ZenvaTo64 run as a user runs it.
''' </summary>
Public Module TestHelpers

    ''' <summary>Removes every value the programs keep under HKCU, as on a clean machine.</summary>
    Public Sub ClearRegistry()
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("SOFTWARE\exisone.com", False)
    End Sub

    Public Function NewFolder() As String
        Dim folder = Path.Combine(Path.GetTempPath(), "dupchecker-tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' The main window as the program makes it: MyApplication.OnCreateMainForm, then shown, so its
    ''' Load reads the settings and the licence state.
    ''' </summary>
    Public Function StartMainWindow() As Global.DupChecker.DupChecker
        Dim app As New Global.DupChecker.My.MyApplication()
        Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        GetType(Global.DupChecker.My.MyApplication).GetMethod("OnCreateMainForm", flags).Invoke(app, Nothing)
        Dim form = CType(GetType(Global.DupChecker.My.MyApplication).GetProperty("MainForm", flags).GetValue(app), Global.DupChecker.DupChecker)
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Public Sub CloseMainWindow(ByVal form As Global.DupChecker.DupChecker)
        form.Hide()
        form.Dispose()
        Global.DupChecker.My.MyProject.Forms.DupChecker = Nothing
    End Sub

    ''' <summary>Runs ZenvaTo64.exe in folder with these arguments; returns what it printed.</summary>
    Public Function RunZenvaTo(ByVal folder As String, ByVal arguments As String) As String
        Dim exe = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "ZenvaTo", "src", "bin",
                                               Path.GetFileName(Path.GetDirectoryName(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c))), "net48", "ZenvaTo64.exe"))
        Dim info As New ProcessStartInfo("mono", """" & exe & """ " & arguments)
        info.WorkingDirectory = folder
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        Using p = Process.Start(info)
            Dim output = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return output
        End Using
    End Function

End Module

''' <summary>The people of the user's flat file: near-duplicate names and addresses.</summary>
Public Module PeopleFile

    Public Function WritePeople(ByVal folder As String) As String
        Dim file = Path.Combine(folder, "people.csv")
        IO.File.WriteAllText(file, String.Join(vbLf, {"id,name,address,city", "1,John Smith,12 Oak Street,Boston", "2,Jon Smyth,12 Oak St,Boston",
            "3,Mary Jones,4 Elm Road,Denver", "4,Peter Brown,9 Pine Lane,Austin", "5,Mary Jonas,4 Elm Rd,Denver",
            "6,Catherine Miller,77 Lake Ave,Chicago", "7,Kathryn Miller,77 Lake Avenue,Chicago", "8,Robert King,1 Hill Rd,Seattle"}) & vbLf)
        Return file
    End Function

    Public Function SearchColumn(ByVal number As Integer, ByVal name As String) As Global.DupChecker.columns
        Return New Global.DupChecker.columns With {.col_number = number, .col_name = name, .ignore_case = True, .remove_punctuation = True,
                                                   .remove_consecutive_blanks = True, .changed = True}
    End Function

    ''' <summary>
    ''' What the user sets on the main window: the flat file as source, name and address as the
    ''' search columns, then the search boxes that step 3 builds for them.
    ''' </summary>
    Public Sub UsePeople(ByVal form As Global.DupChecker.DupChecker, ByVal folder As String)
        form.vl_connection.type = "F"c
        form.vl_connection.file_name = WritePeople(folder)
        form.vl_connection.delimiter_type = ","c
        form.vl_connection.skip_first_record = True
        form.vl_connection.firstLineNumberInATextFile = "1"
        form.vl_columns.Clear()
        form.vl_columns.Add(SearchColumn(1, "name"))
        form.vl_columns.Add(SearchColumn(2, "address"))
        form.reset_columns_description()
    End Sub

    ''' <summary>Clicks one of the window's own (private) buttons.</summary>
    Public Sub Click(ByVal form As Form, ByVal button As String)
        CType(form.GetType().GetField("_" & button, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(form), Button).PerformClick()
    End Sub

    ''' <summary>Lets the window's message loop run until the condition holds (at most 60 s).</summary>
    Public Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim until = Date.Now.AddSeconds(60)
        While Not condition() AndAlso Date.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Assert.True(condition())
    End Sub

End Module

''' <summary>
''' Answers the program's modal dialogs as a user does while it is in use: the Save As dialog gets
''' the file name and Save, an Open dialog the file name and Open; a message box No where it
''' asks, else OK.
''' </summary>
Public Class AnswerDialogs
    Implements IDisposable

    Private ReadOnly timer As New Timer With {.Interval = 200}

    Public Sub New(ByVal file_name As String)
        AddHandler timer.Tick, Sub()
                                   For Each dialog In Application.OpenForms.Cast(Of Form).ToList()
                                       Dim buttons = dialog.Controls.OfType(Of Button)()
                                       If dialog.Text = "Save As" OrElse buttons.Any(Function(b) b.Text = "Open") Then
                                           dialog.Controls.OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = file_name
                                           buttons.First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
                                       ElseIf dialog.GetType().Name = "MessageBoxForm" Then
                                           If buttons.Any(Function(b) b.Text = "No") Then buttons.First(Function(b) b.Text = "No").PerformClick() Else buttons.First(Function(b) b.Text = "OK").PerformClick()
                                       End If
                                   Next
                               End Sub
        timer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub

End Class
