' Handles the duplicate-checker form's buttons, checkbox and link, mostly by passing work to
' shared helpers or by writing the user's choice into the vl_connection settings object. The
' integrated-security checkbox and the two step buttons keep the on-screen controls and
' vl_connection in step. Batch mode saves settings before it reuses or opens a batch window.
' Dispose releases the designer component list before the base form cleans up.
Imports SeltevanFile040.exisf040
Partial Public Class DupChecker

    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

#Region " internal Query functions "

    Private Sub GNBaccesshelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBaccesshelp.Click
        showhelp(HelpProvider1, "Data Sources Microsoft Access Database.htm")
    End Sub

    Private Sub GNBaccesstest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBaccesstest.Click
        test_connection(vl_connection.type)
    End Sub

    ''' <summary>
    ''' Hides the SQL login group while integrated security is checked; the setting is stored only
    ''' when initial_load is False, so filling the checkbox from loaded values does not write them
    ''' back.
    ''' </summary>
    Private Sub CBintegrated_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBintegrated.CheckedChanged
        If CBintegrated.Checked Then
            Me.GBmssecurity.Visible = False
        Else
            Me.GBmssecurity.Visible = True
        End If
        If initial_load = False Then
            vl_connection.integrated = CBintegrated.Checked
        End If
    End Sub

    Private Sub GNBexitapp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBexitapp.Click
        Application.Exit()
    End Sub

    Private Sub LLacl_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LLacl.LinkClicked
        gotoexisecho(sender, e)
    End Sub

    Private Sub GNBplusten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBplusten.Click

        ' A step that would pass 100 is ignored, not clamped: at 95, 95 + 10 = 105 fails the test
        ' and the value stays 95, with the text box and vl_connection left untouched.
        If TrBtrackbar.Value + 10 <= 100 Then
            TrBtrackbar.Value = TrBtrackbar.Value + 10
            TBvalue.Text = TrBtrackbar.Value.ToString
            vl_connection.trackball_field = TrBtrackbar.Value
        End If

    End Sub

    Private Sub GNBminus10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBminus10.Click

        ' Mirrors the plus button: at 5, 5 - 10 = -5 is below 0, so nothing changes.
        If TrBtrackbar.Value - 10 >= 0 Then

            TrBtrackbar.Value = TrBtrackbar.Value - 10
            TBvalue.Text = TrBtrackbar.Value.ToString
            vl_connection.trackball_field = TrBtrackbar.Value

        End If

    End Sub

    Private Sub GNBBatchMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBBatchMode.Click
        ' Settings are saved first, and a new FindDuplicatesBatch, given this form, is built only
        ' when activate_form returns False for that name.
        save_settings()

        If activate_form("FindDuplicatesBatch") = False Then
            Dim finddupbatch As New FindDuplicatesBatch(Me)
            finddupbatch.Show()

        End If
    End Sub

    Private Sub GNBbatchmodehelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GNBbatchmodehelp.Click
        showhelp(HelpProvider1, "FindDuplicatesBatchMode.htm")
    End Sub
#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components can be Nothing when the designer added none; the Finally block runs the
            ' base Dispose even if this call throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
