Imports System.Windows.Forms
Imports DupChecker

''' <summary>
''' Job 1: the first start on a clean machine, and ZenvaTo64's start without an .ini; job 21: the
''' registration window against the licence-server stand-in.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub MainWindow_OnEmptyRegistry_StartsAsTrial()
        ' Deleting the HKCU subtree before the window loads means Load finds no licence values, as
        ' on a clean machine.
        ClearRegistry()
        Dim form = StartMainWindow()
        Try
            Assert.Contains("TRIAL", form.LBwelcome.Text)
            Assert.True(form.RBLflatfile.Visible)
            Assert.Equal(0, Global.DupChecker.DupChecker.PGregistrationid)
            ' The trial's expiry is written 14 days out.
            Dim expiry = CDate(New registry().read_registry_value(Global.DupChecker.DupChecker.CNSTregistryhive, "_seltevan3", "NONE", True))
            ' Load writes the expiry before this line reads Date.Now, so it falls just under 14
            ' days ahead; the 13-day lower bound allows for that.
            Assert.InRange(expiry, Date.Now.AddDays(13), Date.Now.AddDays(14))
        Finally
            ' CloseMainWindow also clears My.Forms.DupChecker, so the next test builds a new
            ' window instead of reusing this one.
            CloseMainWindow(form)
        End Try
    End Sub

    <Fact>
    Public Sub ZenvaTo_WithoutIni_ReportsErrorAndLogs()
        Dim folder = NewFolder()
        ' An empty argument string and a new, empty working folder mean ZenvaTo64 starts with no
        ' .ini beside it.
        Dim output = RunZenvaTo(folder, "")
        Assert.Contains("TRIAL", output)
        Assert.Contains("Error:  please see log file", output)
        Assert.Contains("Completed run on:", File.ReadAllText(Path.Combine(folder, "exisecholog.txt")))
    End Sub

    <Fact>
    Public Sub Registration_ConnectIsRefused_StaysTrial_WindowCloses()
        ClearRegistry()
        Dim form = StartMainWindow()
        Dim status = ""
        Dim closes = 0
        ' This timer ticks on the UI thread, so it keeps running inside the modal loop that the
        ' activate click starts.
        Dim steps As New Timer With {.Interval = 200}
        AddHandler steps.Tick, Sub()
                                   Dim registration = Application.OpenForms.OfType(Of Registration).SingleOrDefault()
                                   ' The timer acts only when Registration is the last open form,
                                   ' so nothing such as a message box is open above it.
                                   If registration Is Nothing OrElse Application.OpenForms.Cast(Of Form).Last() IsNot registration Then Return
                                   If status = "" Then
                                       status = "connecting"
                                       ' BeginInvoke runs the click after this tick returns; until
                                       ' then status stays "connecting", so the ticks in between
                                       ' do nothing.
                                       registration.BeginInvoke(New Action(Sub()
                                                                               Click(registration, "GNBselectflatfile")
                                                                               status = registration.ToolStripStatusLabel1.Text
                                                                           End Sub))
                                   ElseIf status <> "connecting" Then
                                       ' Closing the window as a user does; past ten tries it is thrown away.
                                       closes += 1
                                       If closes > 10 Then registration.Dispose() Else registration.Close()
                                   End If
                               End Sub
        Try
            ' AnswerDialogs("") answers each message box with No or OK, and the Using block stops
            ' both timers once the click returns.
            Using answers As New AnswerDialogs(""), running As Timer = steps
                steps.Start()
                Click(form, "GNBactivate")
            End Using
            Assert.StartsWith("Error", status)
            ' A count of exactly 1 shows that the first ordinary Close closed the window.
            Assert.Equal(1, closes)
            Assert.Equal(0, Global.DupChecker.DupChecker.PGregistrationid)
            Assert.Contains("TRIAL", form.LBwelcome.Text)
        Finally
            CloseMainWindow(form)
        End Try
    End Sub

End Class
