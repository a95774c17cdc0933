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
        Dim exe = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "002_ZenvaTo", "src", "bin",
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
