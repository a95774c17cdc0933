Imports System.ServiceModel

''' <summary>
''' Holds the one client of the registration web service. Its endpoint is the client endpoint of
''' the exe's .config (contract SeltevanRegistration.ISeltevanRegistration).
''' </summary>
Public Class SeltevanWCFclass
    Public Shared proxy As SeltevanRegistration.SeltevanRegistrationClient

    ''' <summary>
    ''' A faulted or closed channel cannot be used again, so it is aborted and a new client made.
    ''' </summary>
    Public Shared Sub test_and_reset_proxy()
        If proxy Is Nothing OrElse proxy.State = CommunicationState.Faulted OrElse proxy.State = CommunicationState.Closed Then
            If proxy IsNot Nothing Then proxy.Abort()
            proxy = New SeltevanRegistration.SeltevanRegistrationClient()
        End If
    End Sub

    ''' <summary>
    ''' The same as test_and_reset_proxy, with the progress bar set back to 0 for the call that
    ''' follows.
    ''' </summary>
    Public Shared Sub test_and_reset_background(ByRef bar As ToolStripProgressBar)
        test_and_reset_proxy()
        bar.Value = 0
    End Sub

    ''' <summary>
    ''' Sends this machine, the product and its version to the service and returns the machine's
    ''' usage record (its expiration date among others). Returns Nothing when the service cannot
    ''' be reached or refuses.
    ''' </summary>
    Public Shared Function test_and_reset_proxy_and_get_latest_version_with_machine(ByVal fingerprint As String, ByVal progname As String, ByVal key As String, ByVal version As String, ByVal reg As registry) As SeltevanRegistration.MachineProductUsage
        Try
            test_and_reset_proxy()
            Dim usage As New SeltevanRegistration.MachineProductUsage
            usage.machineID = fingerprint
            usage.seltevan_product = progname
            usage.excelDBTCurrnetVersion = version
            Return proxy.SeltevanWS_placeholderForMachine(reg.serialize_encrypt_class(usage, key))
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
End Class
