Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' The main window is the form's default instance, the one SelectColumns and
        ''' AdvancedOptions reach through My.Forms.DupChecker.
        ''' </summary>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.DupChecker.DupChecker
        End Sub

    End Class

End Namespace
