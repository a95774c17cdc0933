Imports DupChecker

''' <summary>Job 1: the first start on a clean machine, and ZenvaTo64's start without an .ini.</summary>
Public Class StartTests

    <Fact>
    Public Sub MainWindow_OnEmptyRegistry_StartsAsTrial()
        ClearRegistry()
        Dim form = StartMainWindow()
        Try
            Assert.Contains("TRIAL", form.LBwelcome.Text)
            Assert.True(form.RBLflatfile.Visible)
            Assert.Equal(0, Global.DupChecker.DupChecker.PGregistrationid)
            ' The trial's expiry is written 14 days out.
            Dim expiry = CDate(New registry().read_registry_value(Global.DupChecker.DupChecker.CNSTregistryhive, "_seltevan3", "NONE", True))
            Assert.InRange(expiry, Date.Now.AddDays(13), Date.Now.AddDays(14))
        Finally
            CloseMainWindow(form)
        End Try
    End Sub

    <Fact>
    Public Sub ZenvaTo_WithoutIni_ReportsErrorAndLogs()
        Dim folder = NewFolder()
        Dim output = RunZenvaTo(folder, "")
        Assert.Contains("TRIAL", output)
        Assert.Contains("Error:  please see log file", output)
        Assert.Contains("Completed run on:", File.ReadAllText(Path.Combine(folder, "exisecholog.txt")))
    End Sub

End Class
